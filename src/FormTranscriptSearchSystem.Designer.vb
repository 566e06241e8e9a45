<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTranscriptSearchSystem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTranscriptSearchSystem))
        Me.ButtonNewCase = New System.Windows.Forms.Button()
        Me.ButtonOpenCase = New System.Windows.Forms.Button()
        Me.PanelCase = New System.Windows.Forms.Panel()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.NumericUpDownWordsBeforeAndAfter = New System.Windows.Forms.NumericUpDown()
        Me.LabelWordsBeforeAndAfter = New System.Windows.Forms.Label()
        Me.CheckBoxWholeWordsOnly = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCaseSensitive = New System.Windows.Forms.CheckBox()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.LabelSearch = New System.Windows.Forms.Label()
        Me.ButtonSaveCase = New System.Windows.Forms.Button()
        Me.ButtonAddFiles = New System.Windows.Forms.Button()
        Me.ListBoxCaseFiles = New System.Windows.Forms.ListBox()
        Me.OpenCaseDialog = New System.Windows.Forms.OpenFileDialog()
        Me.AddFilesDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PanelCase.SuspendLayout()
        CType(Me.NumericUpDownWordsBeforeAndAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonNewCase
        '
        Me.ButtonNewCase.Location = New System.Drawing.Point(12, 12)
        Me.ButtonNewCase.Name = "ButtonNewCase"
        Me.ButtonNewCase.Size = New System.Drawing.Size(88, 23)
        Me.ButtonNewCase.TabIndex = 0
        Me.ButtonNewCase.Text = "New Case"
        Me.ButtonNewCase.UseVisualStyleBackColor = True
        '
        'ButtonOpenCase
        '
        Me.ButtonOpenCase.Location = New System.Drawing.Point(106, 12)
        Me.ButtonOpenCase.Name = "ButtonOpenCase"
        Me.ButtonOpenCase.Size = New System.Drawing.Size(88, 23)
        Me.ButtonOpenCase.TabIndex = 1
        Me.ButtonOpenCase.Text = "Open Case"
        Me.ButtonOpenCase.UseVisualStyleBackColor = True
        '
        'PanelCase
        '
        Me.PanelCase.Controls.Add(Me.ButtonSearch)
        Me.PanelCase.Controls.Add(Me.NumericUpDownWordsBeforeAndAfter)
        Me.PanelCase.Controls.Add(Me.LabelWordsBeforeAndAfter)
        Me.PanelCase.Controls.Add(Me.CheckBoxWholeWordsOnly)
        Me.PanelCase.Controls.Add(Me.CheckBoxCaseSensitive)
        Me.PanelCase.Controls.Add(Me.TextBoxSearch)
        Me.PanelCase.Controls.Add(Me.LabelSearch)
        Me.PanelCase.Controls.Add(Me.ButtonSaveCase)
        Me.PanelCase.Controls.Add(Me.ButtonAddFiles)
        Me.PanelCase.Controls.Add(Me.ListBoxCaseFiles)
        Me.PanelCase.Enabled = False
        Me.PanelCase.Location = New System.Drawing.Point(12, 41)
        Me.PanelCase.Name = "PanelCase"
        Me.PanelCase.Size = New System.Drawing.Size(560, 310)
        Me.PanelCase.TabIndex = 2
        '
        'ListBoxCaseFiles
        '
        Me.ListBoxCaseFiles.FormattingEnabled = True
        Me.ListBoxCaseFiles.HorizontalScrollbar = True
        Me.ListBoxCaseFiles.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxCaseFiles.Name = "ListBoxCaseFiles"
        Me.ListBoxCaseFiles.Size = New System.Drawing.Size(560, 186)
        Me.ListBoxCaseFiles.TabIndex = 0
        '
        'ButtonAddFiles
        '
        Me.ButtonAddFiles.Location = New System.Drawing.Point(0, 192)
        Me.ButtonAddFiles.Name = "ButtonAddFiles"
        Me.ButtonAddFiles.Size = New System.Drawing.Size(88, 23)
        Me.ButtonAddFiles.TabIndex = 1
        Me.ButtonAddFiles.Text = "Add Files"
        Me.ButtonAddFiles.UseVisualStyleBackColor = True
        '
        'ButtonSaveCase
        '
        Me.ButtonSaveCase.Location = New System.Drawing.Point(94, 192)
        Me.ButtonSaveCase.Name = "ButtonSaveCase"
        Me.ButtonSaveCase.Size = New System.Drawing.Size(88, 23)
        Me.ButtonSaveCase.TabIndex = 2
        Me.ButtonSaveCase.Text = "Save Case"
        Me.ButtonSaveCase.UseVisualStyleBackColor = True
        '
        'LabelSearch
        '
        Me.LabelSearch.AutoSize = True
        Me.LabelSearch.Location = New System.Drawing.Point(0, 231)
        Me.LabelSearch.Name = "LabelSearch"
        Me.LabelSearch.Size = New System.Drawing.Size(59, 13)
        Me.LabelSearch.TabIndex = 3
        Me.LabelSearch.Text = "Search For"
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Location = New System.Drawing.Point(80, 228)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(386, 20)
        Me.TextBoxSearch.TabIndex = 4
        '
        'CheckBoxCaseSensitive
        '
        Me.CheckBoxCaseSensitive.AutoSize = True
        Me.CheckBoxCaseSensitive.Location = New System.Drawing.Point(0, 256)
        Me.CheckBoxCaseSensitive.Name = "CheckBoxCaseSensitive"
        Me.CheckBoxCaseSensitive.Size = New System.Drawing.Size(96, 17)
        Me.CheckBoxCaseSensitive.TabIndex = 5
        Me.CheckBoxCaseSensitive.Text = "Case Sensitive"
        Me.CheckBoxCaseSensitive.UseVisualStyleBackColor = True
        '
        'CheckBoxWholeWordsOnly
        '
        Me.CheckBoxWholeWordsOnly.AutoSize = True
        Me.CheckBoxWholeWordsOnly.Location = New System.Drawing.Point(120, 256)
        Me.CheckBoxWholeWordsOnly.Name = "CheckBoxWholeWordsOnly"
        Me.CheckBoxWholeWordsOnly.Size = New System.Drawing.Size(112, 17)
        Me.CheckBoxWholeWordsOnly.TabIndex = 6
        Me.CheckBoxWholeWordsOnly.Text = "Whole Words Only"
        Me.CheckBoxWholeWordsOnly.UseVisualStyleBackColor = True
        '
        'LabelWordsBeforeAndAfter
        '
        Me.LabelWordsBeforeAndAfter.AutoSize = True
        Me.LabelWordsBeforeAndAfter.Location = New System.Drawing.Point(0, 286)
        Me.LabelWordsBeforeAndAfter.Name = "LabelWordsBeforeAndAfter"
        Me.LabelWordsBeforeAndAfter.Size = New System.Drawing.Size(121, 13)
        Me.LabelWordsBeforeAndAfter.TabIndex = 7
        Me.LabelWordsBeforeAndAfter.Text = "Words Before And After"
        '
        'NumericUpDownWordsBeforeAndAfter
        '
        Me.NumericUpDownWordsBeforeAndAfter.Location = New System.Drawing.Point(140, 284)
        Me.NumericUpDownWordsBeforeAndAfter.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownWordsBeforeAndAfter.Name = "NumericUpDownWordsBeforeAndAfter"
        Me.NumericUpDownWordsBeforeAndAfter.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownWordsBeforeAndAfter.TabIndex = 8
        Me.NumericUpDownWordsBeforeAndAfter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(472, 226)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(88, 23)
        Me.ButtonSearch.TabIndex = 9
        Me.ButtonSearch.Text = "Search"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'OpenCaseDialog
        '
        Me.OpenCaseDialog.Filter = "Case Files|*.txt;*.zip"
        '
        'AddFilesDialog
        '
        Me.AddFilesDialog.Filter = "Transcripts|*.pdf;*.doc;*.docx;*.wpd;*.rtf"
        Me.AddFilesDialog.Multiselect = True
        '
        'FormTranscriptSearchSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.PanelCase)
        Me.Controls.Add(Me.ButtonOpenCase)
        Me.Controls.Add(Me.ButtonNewCase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormTranscriptSearchSystem"
        Me.Text = "Transcript Search System"
        Me.PanelCase.ResumeLayout(False)
        Me.PanelCase.PerformLayout()
        CType(Me.NumericUpDownWordsBeforeAndAfter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonNewCase As System.Windows.Forms.Button
    Friend WithEvents ButtonOpenCase As System.Windows.Forms.Button
    Friend WithEvents PanelCase As System.Windows.Forms.Panel
    Friend WithEvents ListBoxCaseFiles As System.Windows.Forms.ListBox
    Friend WithEvents ButtonAddFiles As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveCase As System.Windows.Forms.Button
    Friend WithEvents LabelSearch As System.Windows.Forms.Label
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxCaseSensitive As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxWholeWordsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents LabelWordsBeforeAndAfter As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownWordsBeforeAndAfter As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents OpenCaseDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AddFilesDialog As System.Windows.Forms.OpenFileDialog
End Class
