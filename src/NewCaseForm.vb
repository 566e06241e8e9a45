' Creates a new empty case file from the dialog's name and optional password, then passes it to
' the main transcript form. The create handler first validates the input. It then clears the main
' form's data and stores the case path, bare file name and password in the application settings.
' Next it writes either an empty .txt file or an encrypted .zip, saves the settings and updates
' the main form. The radio handlers enable the password boxes only while protection is chosen.
Imports Ionic.Zip
Public Class NewCaseForm
    Private Sub ButtonCreateCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCreateCase.Click
        'check folder exists
        If Not (System.IO.Directory.Exists(My.Settings.CaseFolder)) Then
            System.IO.Directory.CreateDirectory(My.Settings.CaseFolder)
        End If

        'catch invalid file name
        If (TextBoxNameOfCase.Text = "" Or TextBoxNameOfCase.Text.Contains(".") Or TextBoxNameOfCase.Text.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Or TextBoxNameOfCase.Text.Contains("\")) Then
            MessageBox.Show("Not a valid file name.", "Save Error")
            Exit Sub
        End If

        'catch password error
        If (Not (TextBoxNewCasePassword.Text = TextBoxConfirmNewCasePassword.Text) And (RadioButtonPassword.Checked)) Then
            MessageBox.Show("Password confirmation does not match password", "Password error")
            Exit Sub
        End If

        'catch file name exists error
        If (System.IO.File.Exists(My.Settings.CaseFolder & TextBoxNameOfCase.Text & ".txt") Or System.IO.File.Exists(My.Settings.CaseFolder & TextBoxNameOfCase.Text & ".zip")) Then
            MessageBox.Show("Already case with same the same name.", "Case Name Error")
            Exit Sub
        End If

        'if no error create case
        FormTranscriptSearchSystem.ClearAllData()

        'setup currentCase
        My.Settings.CurrentCase = My.Settings.CaseFolder & TextBoxNameOfCase.Text
        ' For example, folder "C:\Cases\" and name "Smith" give "C:\Cases\Smith" and "Smith"; each
        ' branch then appends the extension to both.
        My.Settings.CurrentCaseJustName = My.Settings.CurrentCase.Substring(My.Settings.CurrentCase.LastIndexOf("\") + 1)

        If (RadioButtonPassword.Checked) Then
            My.Settings.CurrentPassword = TextBoxNewCasePassword.Text
            My.Settings.CurrentCase = My.Settings.CurrentCase + ".zip"
            My.Settings.CurrentCaseJustName = My.Settings.CurrentCaseJustName + ".zip"

            ' The archive holds one empty entry, e.g. Smith.txt inside Smith.zip, encrypted with
            ' AES-256 under the entered password.
            Using zip As New ZipFile(My.Settings.CurrentCase)
                zip.Password = My.Settings.CurrentPassword
                zip.Encryption = EncryptionAlgorithm.WinZipAes256
                zip.AddEntry(My.Settings.CurrentCaseJustName.Replace(".zip", ".txt"), "")
                zip.Save(My.Settings.CurrentCase)
            End Using
            ' Settings are saved only after the file exists, so the stored current case names a
            ' real file.
            My.Settings.Save()
            ' The title shows the name without its extension, e.g. "Transcript Search System
            ' (Smith)".
            FormTranscriptSearchSystem.Text = "Transcript Search System (" & My.Settings.CurrentCaseJustName.Substring(0, My.Settings.CurrentCaseJustName.IndexOf(".")) & ")"
            FormTranscriptSearchSystem.NeverSaved = True
            FormTranscriptSearchSystem.CaseLoaded()

        Else

            My.Settings.CurrentPassword = ""
            My.Settings.CurrentCase = My.Settings.CurrentCase + ".txt"
            My.Settings.CurrentCaseJustName = My.Settings.CurrentCaseJustName + ".txt"

            Dim saver As System.IO.FileStream
            ' File.Create returns an open stream; closing it at once leaves an empty file and
            ' releases the handle.
            saver = System.IO.File.Create(My.Settings.CurrentCase)
            saver.Close()

            My.Settings.Save()

            FormTranscriptSearchSystem.Text = "Transcript Search System (" & My.Settings.CurrentCaseJustName.Substring(0, My.Settings.CurrentCaseJustName.IndexOf(".")) & ")"
            FormTranscriptSearchSystem.NeverSaved = True

            FormTranscriptSearchSystem.CaseLoaded()

        End If
        Me.Close()

    End Sub

    Private Sub RadioButtonPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonPassword.CheckedChanged
        ' Both radio handlers test the no-password button, so whichever one fires, the result is
        ' the same.
        If RadioButtonNoPassword.Checked Then
            TextBoxConfirmNewCasePassword.Enabled = False
            TextBoxNewCasePassword.Enabled = False
        Else
            TextBoxConfirmNewCasePassword.Enabled = True
            TextBoxNewCasePassword.Enabled = True
        End If
    End Sub

    Private Sub RadioButtonNoPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNoPassword.CheckedChanged
        If RadioButtonNoPassword.Checked Then
            TextBoxConfirmNewCasePassword.Enabled = False
            TextBoxNewCasePassword.Enabled = False
        Else
            TextBoxConfirmNewCasePassword.Enabled = True
            TextBoxNewCasePassword.Enabled = True
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush _
            (New Point(0, 0), New Point(0, Me.Height), Color.AliceBlue, Color.PowderBlue)


        ' The gradient runs top to bottom over the form's height, from AliceBlue to PowderBlue.
        g.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()

    End Sub

    Private Sub NewCaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Transparent backgrounds let the painted gradient show behind these controls.
        Panel1.BackColor = Color.Transparent
        LabelNameOfCase.BackColor = Color.Transparent
        GroupBoxPasswordProtect.BackColor = Color.Transparent
        FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
    End Sub

    Private Sub ButtonCancelNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelNewCase.Click
        Me.Close()
    End Sub
End Class
