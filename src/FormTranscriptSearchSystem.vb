Imports Ionic.Zip
''' <summary>
''' Main window: creates and opens cases, keeps the case's list of transcript files and starts
''' searches of them. A case file holds one transcript path a line; a password case is a zip
''' holding that list as "&lt;name&gt;.txt", encrypted with the case password.
''' </summary>
Public Class FormTranscriptSearchSystem
    Public NeverSaved As Boolean = False

    Private Sub ButtonNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNewCase.Click
        Dim NewCase As New NewCaseForm
        NewCase.ShowDialog()
    End Sub

    Private Sub ButtonOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenCase.Click
        OpenCaseDialog.InitialDirectory = My.Settings.CaseFolder
        If OpenCaseDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Password As String = ""
        If OpenCaseDialog.FileName.ToLower.EndsWith(".zip") Then
            Password = InputBox("Password for this case:", "Open Case")
        End If
        OpenCase(OpenCaseDialog.FileName, Password)
    End Sub

    ''' <summary>
    ''' Makes CaseFile the current case, as NewCaseForm does for a new one. A wrong password for a
    ''' zip case loads nothing.
    ''' </summary>
    Public Sub OpenCase(ByVal CaseFile As String, ByVal Password As String)
        If CaseFile.ToLower.EndsWith(".zip") AndAlso Not ZipFile.CheckZipPassword(CaseFile, Password) Then
            MessageBox.Show("Wrong password for this case.", "Password error")
            Exit Sub
        End If
        ClearAllData()
        My.Settings.CurrentCase = CaseFile
        My.Settings.CurrentCaseJustName = CaseFile.Substring(CaseFile.LastIndexOfAny({"\"c, "/"c}) + 1)
        My.Settings.CurrentPassword = Password
        My.Settings.Save()
        Me.Text = "Transcript Search System (" & My.Settings.CurrentCaseJustName.Substring(0, My.Settings.CurrentCaseJustName.IndexOf(".")) & ")"
        NeverSaved = False
        CaseLoaded()
    End Sub

    ''' <summary>
    ''' Fills the list of transcript files from the current case file and enables the case's
    ''' controls.
    ''' </summary>
    Public Sub CaseLoaded()
        Dim CaseText As String
        If My.Settings.CurrentCase.ToLower.EndsWith(".zip") Then
            Using zip As ZipFile = ZipFile.Read(My.Settings.CurrentCase)
                Using Reader As New IO.StreamReader(zip(CaseEntryName).OpenReader(My.Settings.CurrentPassword))
                    CaseText = Reader.ReadToEnd()
                End Using
            End Using
        Else
            CaseText = IO.File.ReadAllText(My.Settings.CurrentCase)
        End If
        ListBoxCaseFiles.Items.Clear()
        ListBoxCaseFiles.Items.AddRange(CaseText.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
        PanelCase.Enabled = True
    End Sub

    Public Sub ClearAllData()
        ListBoxCaseFiles.Items.Clear()
        TextBoxSearch.Text = ""
    End Sub

    ''' <summary>The entry of a zip case that holds its list, e.g. "Smith.zip" holds "Smith.txt".</summary>
    Private Function CaseEntryName() As String
        Return My.Settings.CurrentCaseJustName.Replace(".zip", ".txt")
    End Function

    Private Sub ButtonAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddFiles.Click
        If AddFilesDialog.ShowDialog() = DialogResult.OK Then
            ListBoxCaseFiles.Items.AddRange(AddFilesDialog.FileNames)
        End If
    End Sub

    Private Sub ButtonSaveCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveCase.Click
        Dim CaseText As String = String.Join(vbCrLf, ListBoxCaseFiles.Items.Cast(Of String))
        If My.Settings.CurrentCase.ToLower.EndsWith(".zip") Then
            Using zip As ZipFile = ZipFile.Read(My.Settings.CurrentCase)
                zip.Password = My.Settings.CurrentPassword
                zip.Encryption = EncryptionAlgorithm.WinZipAes256
                zip.UpdateEntry(CaseEntryName, CaseText)
                zip.Save()
            End Using
        Else
            IO.File.WriteAllText(My.Settings.CurrentCase, CaseText)
        End If
        NeverSaved = False
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        If TextBoxSearch.Text.Trim = "" Then
            MessageBox.Show("Please enter a word or phrase to search for.", "Search")
            Exit Sub
        End If
        Dim Results As New SearchResultsForm
        Results.WordToFind = TextBoxSearch.Text
        Results.CaseSensitive = CheckBoxCaseSensitive.Checked
        Results.WordsBeforeAndAfter = NumericUpDownWordsBeforeAndAfter.Value
        For Each FileName As String In ListBoxCaseFiles.Items
            Results.CaseFiles.Add(New IO.FileInfo(FileName))
        Next
        Results.Show()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush _
            (New Point(0, 0), New Point(0, Me.Height), Color.AliceBlue, Color.PowderBlue)
        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()
    End Sub

    Private Sub FormTranscriptSearchSystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Transparent backgrounds let the gradient drawn in OnPaint show through.
        PanelCase.BackColor = Color.Transparent
    End Sub
End Class
