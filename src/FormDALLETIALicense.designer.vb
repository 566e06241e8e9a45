<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDALLETIALicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDALLETIALicense))
        Me.ButtonValidate = New System.Windows.Forms.Button
        Me.LabelLicenseKey = New System.Windows.Forms.Label
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.TextBoxLicenseKey = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'ButtonValidate
        '
        Me.ButtonValidate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonValidate.Location = New System.Drawing.Point(330, 24)
        Me.ButtonValidate.Name = "ButtonValidate"
        Me.ButtonValidate.Size = New System.Drawing.Size(77, 24)
        Me.ButtonValidate.TabIndex = 1
        Me.ButtonValidate.Text = "Validate"
        Me.ButtonValidate.UseVisualStyleBackColor = True
        '
        'LabelLicenseKey
        '
        Me.LabelLicenseKey.AutoSize = True
        Me.LabelLicenseKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenseKey.Location = New System.Drawing.Point(12, 55)
        Me.LabelLicenseKey.Name = "LabelLicenseKey"
        Me.LabelLicenseKey.Size = New System.Drawing.Size(88, 18)
        Me.LabelLicenseKey.TabIndex = 2
        Me.LabelLicenseKey.Text = "License Key"
        '
        'ButtonExit
        '
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(441, 24)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 3
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'TextBoxLicenseKey
        '
        Me.TextBoxLicenseKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLicenseKey.Location = New System.Drawing.Point(12, 24)
        Me.TextBoxLicenseKey.Name = "TextBoxLicenseKey"
        Me.TextBoxLicenseKey.Size = New System.Drawing.Size(298, 24)
        Me.TextBoxLicenseKey.TabIndex = 0
        '
        'FormDALLETIALicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 82)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.LabelLicenseKey)
        Me.Controls.Add(Me.ButtonValidate)
        Me.Controls.Add(Me.TextBoxLicenseKey)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormDALLETIALicense"
        Me.Text = "DORRIRO Licensing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonValidate As System.Windows.Forms.Button
    Friend WithEvents LabelLicenseKey As System.Windows.Forms.Label
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents TextBoxLicenseKey As System.Windows.Forms.TextBox
End Class
