Imports Ionic.Zip

''' <summary>Jobs 3 and 4: new cases, and the main window's case list, its save and open, and its search.</summary>
Public Class CaseTests

    ''' <summary>
    ''' Runs before each test, so every test gets a new empty case folder and case names made by
    ''' earlier tests cannot clash with its own.
    ''' </summary>
    <SetUp> Public Sub UseNewCaseFolder()
        NewCaseFolder()
    End Sub

    ''' <summary>
    ''' Each CreateCase returns the texts of the message boxes the dialog showed, and an empty list
    ''' means the case was made. The order matters: the sixth call creates "Jones" without a
    ''' password, so the seventh, with a password, is expected to be refused as a duplicate.
    ''' </summary>
    <Test> Public Sub NewCaseRefusesBadNamesMismatchedPasswordsAndDuplicates()
        Assert.That(CreateCase("", ""), Iz.EqualTo({"Not a valid file name."}))
        Assert.That(CreateCase("a.b", ""), Iz.EqualTo({"Not a valid file name."}))
        Assert.That(CreateCase("a/b", ""), Iz.EqualTo({"Not a valid file name."}))
        Assert.That(CreateCase("a\b", ""), Iz.EqualTo({"Not a valid file name."}))
        ' The third argument replaces the confirmation text, so only the password mismatch is
        ' wrong here; the name itself is valid.
        Assert.That(CreateCase("Jones", "secret", "other"), Iz.EqualTo({"Password confirmation does not match password"}))
        Assert.That(CreateCase("Jones", ""), Iz.Empty)
        Assert.That(CreateCase("Jones", "secret"), Iz.EqualTo({"Already case with same the same name."}))
    End Sub

    <Test> Public Sub NewCaseWithoutPasswordMakesATextCase()
        CreateCase("Smith", "")
        ' CaseFolder ends in "\" (set by NewCaseFolder), so the file name is appended to it
        ' directly.
        Assert.That(IO.File.Exists(Settings.CaseFolder & "Smith.txt"))
        Assert.That(Settings.CurrentCase, Iz.EqualTo(Settings.CaseFolder & "Smith.txt"))
        ' The title is expected to hold the case name without its extension, the same form that
        ' OpenCase builds from the file name.
        Assert.That(MainWindow.Text, Iz.EqualTo("Transcript Search System (Smith)"))
        ' A case that has just been created counts as never saved, and its panel must be enabled;
        ' And evaluates both sides.
        Assert.That(MainWindow.NeverSaved And MainWindow.PanelCase.Enabled)
    End Sub

    <Test> Public Sub NewCaseWithPasswordMakesAnEncryptedZip()
        ' A unique password, so the scan of settings files below cannot match text left there by
        ' another test or run.
        Dim Password = "pw" & Guid.NewGuid.ToString("N")
        CreateCase("Brown", Password)
        Using Zip = ZipFile.Read(Settings.CaseFolder & "Brown.zip")
            ' The zip is expected to hold exactly one entry, named as CaseEntryName derives it,
            ' with the same AES-256 encryption that saving uses.
            Assert.That(Zip.EntryFileNames, Iz.EqualTo({"Brown.txt"}))
            Assert.That(Zip("Brown.txt").Encryption, Iz.EqualTo(EncryptionAlgorithm.WinZipAes256))
        End Using
        Assert.That(ZipFile.CheckZipPassword(Settings.CaseFolder & "Brown.zip", Password))
        Assert.That(MainWindow.Text, Iz.EqualTo("Transcript Search System (Brown)"))
        Assert.That(Settings.CurrentPassword, Iz.EqualTo(Password))
        ' The password stays out of the settings file that Save writes.
        For Each SettingsFile In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories)
            ' Every user.config under local application data is read, so a copy of the password
            ' written for any program would fail the test.
            Assert.That(IO.File.ReadAllText(SettingsFile), Does.Not.Contain(Password))
        Next
    End Sub

    ''' <summary>
    ''' The dialog is shown modeless, so PerformClick returns and Visible can be checked afterwards.
    ''' </summary>
    <Test> Public Sub CancelClosesTheNewCaseDialog()
        Dim Dialog As New NewCaseForm
        Dialog.Show()
        Dialog.ButtonCancelNewCase.PerformClick()
        Assert.That(Dialog.Visible, Iz.False)
    End Sub

    ''' <summary>
    ''' The same steps run once for a plain text case and once for a password zip case.
    ''' </summary>
    <TestCase("")>
    <TestCase("secret")>
    Public Sub SavedCaseOpensWithTheSameFiles(ByVal Password As String)
        Dim Folder = IO.Path.GetDirectoryName(Settings.CaseFolder)
        Dim First = MakeWpd(IO.Path.Combine(Folder, "one.wpd"), "a")
        Dim Second = MakePdf(IO.Path.Combine(Folder, "two.pdf"), "b")
        CreateCase("Case", Password)
        For Each Transcript In {First, Second}
            ' Setting FileName before the click lets Answering accept the file dialog with this
            ' path, so each click adds one transcript.
            MainWindow.AddFilesDialog.FileName = Transcript.FullName
            Answering(Sub() MainWindow.ButtonAddFiles.PerformClick())
        Next
        MainWindow.ButtonSaveCase.PerformClick()
        Assert.That(MainWindow.NeverSaved, Iz.False)
        ' For a password case, saving rewrites the list entry through UpdateEntry, and the entry
        ' must keep its AES-256 encryption.
        If Password <> "" Then
            Using Zip = ZipFile.Read(Settings.CurrentCase)
                Assert.That(Zip("Case.txt").Encryption, Iz.EqualTo(EncryptionAlgorithm.WinZipAes256))
            End Using
        End If
        Dim CaseFile = Settings.CurrentCase
        ' Emptying the list first means the assertion after OpenCase can only pass if the files
        ' are read back from the case file.
        MainWindow.ClearAllData()

        ' OpenCase is called directly, so no password prompt appears. An empty password only
        ' reaches the zip check when the path ends ".zip", and a case created without a password
        ' is a .txt file.
        MainWindow.OpenCase(CaseFile, Password)
        ' Order is kept: the list is saved joined with CRLF and reloaded by splitting on CRLF or
        ' LF, with empty entries dropped.
        Assert.That(MainWindow.ListBoxCaseFiles.Items, Iz.EqualTo({First.FullName, Second.FullName}))
        Assert.That(MainWindow.Text, Iz.EqualTo("Transcript Search System (Case)"))
    End Sub

    <Test> Public Sub WrongPasswordLoadsNothing()
        CreateCase("Locked", "secret")
        Dim CaseFile = Settings.CurrentCase
        CreateCase("Other", "")
        ' OpenCase checks the zip password before it clears anything or changes the settings. A
        ' wrong one therefore only shows the message, and "Other" stays the current case.
        Assert.That(Answering(Sub() MainWindow.OpenCase(CaseFile, "guess")), Iz.EqualTo({"Wrong password for this case."}))
        Assert.That(Settings.CurrentCase, Iz.EqualTo(Settings.CaseFolder & "Other.txt"))
    End Sub

    <Test> Public Sub SearchOpensResultsWithTheChosenOptions()
        CreateCase("Opts", "")
        MainWindow.TextBoxSearch.Text = ""
        ' Blank search text is refused with a message before any results window is created.
        Assert.That(Answering(Sub() MainWindow.ButtonSearch.PerformClick()), Iz.EqualTo({"Please enter a word or phrase to search for."}))
        Dim Transcript = MakeWpd(IO.Path.Combine(IO.Path.GetDirectoryName(Settings.CaseFolder), "t.wpd"), "Some text")
        MainWindow.ListBoxCaseFiles.Items.Add(Transcript.FullName)
        MainWindow.TextBoxSearch.Text = "Text"
        MainWindow.CheckBoxCaseSensitive.Checked = True
        MainWindow.NumericUpDownWordsBeforeAndAfter.Value = 3
        MainWindow.ButtonSearch.PerformClick()
        ' The results window is shown modeless, so it is found among the open forms; Last takes
        ' the newest in case others are still open.
        Dim Results = Application.OpenForms.OfType(Of SearchResultsForm).Last()
        Assert.That({Results.WordToFind, Results.CaseSensitive, Results.WordsBeforeAndAfter}, Iz.EqualTo({"Text", True, 3}))
        Assert.That(Results.CaseFiles.Single.FullName, Iz.EqualTo(Transcript.FullName))
        Results.Close()
        ' MainWindow is the shared default instance used by later tests, so the checkbox is reset.
        MainWindow.CheckBoxCaseSensitive.Checked = False
    End Sub
End Class
