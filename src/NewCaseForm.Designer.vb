<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewCaseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewCaseForm))
        Me.SaveCaseDialog = New System.Windows.Forms.SaveFileDialog()
        Me.LabelNameOfCase = New System.Windows.Forms.Label()
        Me.TextBoxNameOfCase = New System.Windows.Forms.TextBox()
        Me.GroupBoxPasswordProtect = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelConfirmPassword = New System.Windows.Forms.Label()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.TextBoxNewCasePassword = New System.Windows.Forms.TextBox()
        Me.TextBoxConfirmNewCasePassword = New System.Windows.Forms.TextBox()
        Me.RadioButtonNoPassword = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPassword = New System.Windows.Forms.RadioButton()
        Me.ButtonCreateCase = New System.Windows.Forms.Button()
        Me.ButtonCancelNewCase = New System.Windows.Forms.Button()
        Me.GroupBoxPasswordProtect.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveCaseDialog
        '
        Me.SaveCaseDialog.DefaultExt = "txt"
        '
        'LabelNameOfCase
        '
        Me.LabelNameOfCase.AutoSize = True
        Me.LabelNameOfCase.Location = New System.Drawing.Point(12, 19)
        Me.LabelNameOfCase.Name = "LabelNameOfCase"
        Me.LabelNameOfCase.Size = New System.Drawing.Size(62, 13)
        Me.LabelNameOfCase.TabIndex = 0
        Me.LabelNameOfCase.Text = "Case Name"
        '
        'TextBoxNameOfCase
        '
        Me.TextBoxNameOfCase.Location = New System.Drawing.Point(80, 16)
        Me.TextBoxNameOfCase.Name = "TextBoxNameOfCase"
        Me.TextBoxNameOfCase.Size = New System.Drawing.Size(302, 20)
        Me.TextBoxNameOfCase.TabIndex = 1
        '
        'GroupBoxPasswordProtect
        '
        Me.GroupBoxPasswordProtect.Controls.Add(Me.Panel1)
        Me.GroupBoxPasswordProtect.Controls.Add(Me.RadioButtonNoPassword)
        Me.GroupBoxPasswordProtect.Controls.Add(Me.RadioButtonPassword)
        Me.GroupBoxPasswordProtect.Location = New System.Drawing.Point(12, 47)
        Me.GroupBoxPasswordProtect.Name = "GroupBoxPasswordProtect"
        Me.GroupBoxPasswordProtect.Size = New System.Drawing.Size(386, 130)
        Me.GroupBoxPasswordProtect.TabIndex = 2
        Me.GroupBoxPasswordProtect.TabStop = False
        Me.GroupBoxPasswordProtect.Text = "Password Protect"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelConfirmPassword)
        Me.Panel1.Controls.Add(Me.LabelPassword)
        Me.Panel1.Controls.Add(Me.TextBoxNewCasePassword)
        Me.Panel1.Controls.Add(Me.TextBoxConfirmNewCasePassword)
        Me.Panel1.Location = New System.Drawing.Point(6, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(364, 76)
        Me.Panel1.TabIndex = 4
        '
        'LabelConfirmPassword
        '
        Me.LabelConfirmPassword.AutoSize = True
        Me.LabelConfirmPassword.Location = New System.Drawing.Point(4, 49)
        Me.LabelConfirmPassword.Name = "LabelConfirmPassword"
        Me.LabelConfirmPassword.Size = New System.Drawing.Size(91, 13)
        Me.LabelConfirmPassword.TabIndex = 3
        Me.LabelConfirmPassword.Text = "Confirm Password"
        '
        'LabelPassword
        '
        Me.LabelPassword.AutoSize = True
        Me.LabelPassword.Location = New System.Drawing.Point(3, 20)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(53, 13)
        Me.LabelPassword.TabIndex = 3
        Me.LabelPassword.Text = "Password"
        '
        'TextBoxNewCasePassword
        '
        Me.TextBoxNewCasePassword.Location = New System.Drawing.Point(109, 17)
        Me.TextBoxNewCasePassword.Name = "TextBoxNewCasePassword"
        Me.TextBoxNewCasePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxNewCasePassword.Size = New System.Drawing.Size(242, 20)
        Me.TextBoxNewCasePassword.TabIndex = 2
        '
        'TextBoxConfirmNewCasePassword
        '
        Me.TextBoxConfirmNewCasePassword.Location = New System.Drawing.Point(109, 46)
        Me.TextBoxConfirmNewCasePassword.Name = "TextBoxConfirmNewCasePassword"
        Me.TextBoxConfirmNewCasePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxConfirmNewCasePassword.Size = New System.Drawing.Size(242, 20)
        Me.TextBoxConfirmNewCasePassword.TabIndex = 2
        '
        'RadioButtonNoPassword
        '
        Me.RadioButtonNoPassword.AutoSize = True
        Me.RadioButtonNoPassword.Checked = True
        Me.RadioButtonNoPassword.Location = New System.Drawing.Point(253, 22)
        Me.RadioButtonNoPassword.Name = "RadioButtonNoPassword"
        Me.RadioButtonNoPassword.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonNoPassword.TabIndex = 1
        Me.RadioButtonNoPassword.TabStop = True
        Me.RadioButtonNoPassword.Text = "No"
        Me.RadioButtonNoPassword.UseVisualStyleBackColor = True
        '
        'RadioButtonPassword
        '
        Me.RadioButtonPassword.AutoSize = True
        Me.RadioButtonPassword.Location = New System.Drawing.Point(145, 22)
        Me.RadioButtonPassword.Name = "RadioButtonPassword"
        Me.RadioButtonPassword.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonPassword.TabIndex = 0
        Me.RadioButtonPassword.TabStop = True
        Me.RadioButtonPassword.Text = "Yes"
        Me.RadioButtonPassword.UseVisualStyleBackColor = True
        '
        'ButtonCreateCase
        '
        Me.ButtonCreateCase.Location = New System.Drawing.Point(12, 183)
        Me.ButtonCreateCase.Name = "ButtonCreateCase"
        Me.ButtonCreateCase.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCreateCase.TabIndex = 3
        Me.ButtonCreateCase.Text = "Create Case"
        Me.ButtonCreateCase.UseVisualStyleBackColor = True
        '
        'ButtonCancelNewCase
        '
        Me.ButtonCancelNewCase.Location = New System.Drawing.Point(93, 183)
        Me.ButtonCancelNewCase.Name = "ButtonCancelNewCase"
        Me.ButtonCancelNewCase.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancelNewCase.TabIndex = 3
        Me.ButtonCancelNewCase.Text = "Cancel"
        Me.ButtonCancelNewCase.UseVisualStyleBackColor = True
        '
        'NewCaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(434, 216)
        Me.Controls.Add(Me.ButtonCancelNewCase)
        Me.Controls.Add(Me.GroupBoxPasswordProtect)
        Me.Controls.Add(Me.ButtonCreateCase)
        Me.Controls.Add(Me.LabelNameOfCase)
        Me.Controls.Add(Me.TextBoxNameOfCase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "NewCaseForm"
        Me.Text = "New Case"
        Me.GroupBoxPasswordProtect.ResumeLayout(False)
        Me.GroupBoxPasswordProtect.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveCaseDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LabelNameOfCase As System.Windows.Forms.Label
    Friend WithEvents TextBoxNameOfCase As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxPasswordProtect As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxNewCasePassword As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxConfirmNewCasePassword As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonNoPassword As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPassword As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonCreateCase As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelNewCase As System.Windows.Forms.Button
End Class
