<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchResultsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchResultsForm))
        Me.SearchResultsGrid = New System.Windows.Forms.DataGridView()
        Me.FileNames = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PageLineNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchResults = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveResults = New System.Windows.Forms.Button()
        Me.PrintResults = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveResultsDialog = New System.Windows.Forms.SaveFileDialog()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.PrintPreviewButton = New System.Windows.Forms.Button()
        Me.SaveToExcelButton = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.SearchResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SearchResultsGrid
        '
        Me.SearchResultsGrid.AllowUserToAddRows = False
        Me.SearchResultsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SearchResultsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.SearchResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FileNames, Me.PageLineNumber, Me.SearchResults})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SearchResultsGrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.SearchResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchResultsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.SearchResultsGrid.Location = New System.Drawing.Point(0, 0)
        Me.SearchResultsGrid.Name = "SearchResultsGrid"
        Me.SearchResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.SearchResultsGrid.Size = New System.Drawing.Size(654, 372)
        Me.SearchResultsGrid.TabIndex = 0
        '
        'FileNames
        '
        Me.FileNames.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.FileNames.HeaderText = "File Name"
        Me.FileNames.Name = "FileNames"
        Me.FileNames.Width = 79
        '
        'PageLineNumber
        '
        Me.PageLineNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PageLineNumber.HeaderText = "Position"
        Me.PageLineNumber.Name = "PageLineNumber"
        Me.PageLineNumber.Width = 69
        '
        'SearchResults
        '
        Me.SearchResults.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SearchResults.HeaderText = "Results"
        Me.SearchResults.Name = "SearchResults"
        '
        'SaveResults
        '
        Me.SaveResults.Location = New System.Drawing.Point(4, 1)
        Me.SaveResults.Name = "SaveResults"
        Me.SaveResults.Size = New System.Drawing.Size(88, 23)
        Me.SaveResults.TabIndex = 1
        Me.SaveResults.Text = "Save Results"
        Me.SaveResults.UseVisualStyleBackColor = True
        '
        'PrintResults
        '
        Me.PrintResults.Location = New System.Drawing.Point(98, 0)
        Me.PrintResults.Name = "PrintResults"
        Me.PrintResults.Size = New System.Drawing.Size(88, 23)
        Me.PrintResults.TabIndex = 2
        Me.PrintResults.Text = "Print"
        Me.PrintResults.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'SaveResultsDialog
        '
        Me.SaveResultsDialog.DefaultExt = "xlsx"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(286, 0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(88, 23)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'PrintPreviewButton
        '
        Me.PrintPreviewButton.Location = New System.Drawing.Point(192, 0)
        Me.PrintPreviewButton.Name = "PrintPreviewButton"
        Me.PrintPreviewButton.Size = New System.Drawing.Size(88, 23)
        Me.PrintPreviewButton.TabIndex = 2
        Me.PrintPreviewButton.Text = "Print Preview"
        Me.PrintPreviewButton.UseVisualStyleBackColor = True
        '
        'SaveToExcelButton
        '
        Me.SaveToExcelButton.Location = New System.Drawing.Point(208, 187)
        Me.SaveToExcelButton.Name = "SaveToExcelButton"
        Me.SaveToExcelButton.Size = New System.Drawing.Size(88, 23)
        Me.SaveToExcelButton.TabIndex = 4
        Me.SaveToExcelButton.Text = "Save To Excel"
        Me.SaveToExcelButton.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SearchResultsGrid)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SaveToExcelButton)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PrintPreviewButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CloseButton)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PrintResults)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SaveResults)
        Me.SplitContainer1.Size = New System.Drawing.Size(654, 404)
        Me.SplitContainer1.SplitterDistance = 372
        Me.SplitContainer1.TabIndex = 6
        '
        'SearchResultsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(654, 404)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SearchResultsForm"
        Me.Text = "Search Results"
        CType(Me.SearchResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SearchResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SaveResults As System.Windows.Forms.Button
    Friend WithEvents PrintResults As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveResultsDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewButton As System.Windows.Forms.Button
    Friend WithEvents SaveToExcelButton As System.Windows.Forms.Button
    Friend WithEvents FileNames As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PageLineNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SearchResults As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
