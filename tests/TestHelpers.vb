Imports UglyToad.PdfPig.Writer
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Fonts.Standard14Fonts

''' <summary>
''' Drives the program's forms as a user would under Xvfb: answers the modal dialogs an action
''' opens, and makes cases and transcripts in a fresh folder.
''' </summary>
Friend Module TestHelpers

    Friend ReadOnly Property Settings As WindowsApplication1.My.MySettings
        Get
            Return WindowsApplication1.My.MySettingsProperty.Settings
        End Get
    End Property

    Friend ReadOnly Property MainWindow As FormTranscriptSearchSystem
        Get
            Return WindowsApplication1.My.MyProject.Forms.FormTranscriptSearchSystem
        End Get
    End Property

    ''' <summary>
    ''' Runs Act. Each message box it opens is answered Yes (its text is returned), a file dialog
    ''' is accepted with the file name set on it, and any other modal form is handed to OnForm,
    ''' or closed.
    ''' </summary>
    Friend Function Answering(ByVal Act As Action, Optional ByVal OnForm As Action(Of Form) = Nothing) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Handled As New HashSet(Of Form)
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick,
            Sub()
                For Each Shown As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not Shown.Modal Or Not Shown.Visible Or Handled.Contains(Shown) Then Continue For
                    Handled.Add(Shown)
                    Select Case Shown.GetType.Name
                        Case "MessageBoxForm"
                            Messages.Add(Shown.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Shown))
                            Shown.DialogResult = DialogResult.Yes
                        Case "DialogForm"
                            ' Clicked after this tick returns, so that a prompt it opens gets ticks too.
                            Dim Accept = AllControls(Shown).OfType(Of Button).First(Function(b) b.Text = "Save" Or b.Text = "Open")
                            Shown.BeginInvoke(New MethodInvoker(AddressOf Accept.PerformClick))
                        Case Else
                            If OnForm IsNot Nothing Then OnForm(Shown)
                            Shown.Close()
                    End Select
                Next
            End Sub
        Ticker.Start()
        Try
            Act()
        Finally
            Ticker.Stop()
            Ticker.Dispose()
        End Try
        Return Messages
    End Function

    Friend Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim Found As New List(Of Control)
        For Each Child As Control In Parent.Controls
            Found.Add(Child)
            Found.AddRange(AllControls(Child))
        Next
        Return Found
    End Function

    ''' <summary>Lets the forms handle their pending events until Done or 20 seconds pass.</summary>
    Friend Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Deadline = Now.AddSeconds(20)
        Do Until Done() Or Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Points the case folder at a new empty folder, ending in "\" as the program's does.</summary>
    Friend Function NewCaseFolder() As String
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "tss-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Settings.CaseFolder = Folder & "\"
        Return Folder
    End Function

    ''' <summary>Creates a case through the New Case dialog, with a password unless it is "".</summary>
    Friend Function CreateCase(ByVal Name As String, ByVal Password As String, Optional ByVal Confirm As String = Nothing) As List(Of String)
        MainWindow.Show()
        Dim Dialog As New NewCaseForm
        Dialog.Show()
        Dialog.TextBoxNameOfCase.Text = Name
        Dialog.RadioButtonPassword.Checked = Password <> ""
        Dialog.TextBoxNewCasePassword.Text = Password
        Dialog.TextBoxConfirmNewCasePassword.Text = If(Confirm, Password)
        Dim Messages = Answering(Sub() Dialog.ButtonCreateCase.PerformClick())
        Dialog.Dispose()
        Return Messages
    End Function

    ''' <summary>Writes a PDF with one page for each of Pages.</summary>
    Friend Function MakePdf(ByVal Path As String, ByVal ParamArray Pages As String()) As IO.FileInfo
        Dim Builder As New PdfDocumentBuilder
        Dim Font = Builder.AddStandard14Font(Standard14Font.Helvetica)
        For Each PageText In Pages
            Builder.AddPage(UglyToad.PdfPig.Content.PageSize.A4).AddText(PageText, 12, New PdfPoint(40, 700), Font)
        Next
        IO.File.WriteAllBytes(Path, Builder.Build())
        Return New IO.FileInfo(Path)
    End Function

    ''' <summary>Writes a word-processor transcript as the PerfectScript stand-in reads it.</summary>
    Friend Function MakeWpd(ByVal Path As String, ByVal ParamArray Pages As String()) As IO.FileInfo
        IO.File.WriteAllText(Path, String.Join(Chr(12), Pages))
        Return New IO.FileInfo(Path)
    End Function

    ''' <summary>Opens a results window searching Files as the main window's Search does, and waits for it to finish.</summary>
    Friend Function Search(ByVal Word As String, ByVal Before As Integer, ByVal WholeWords As Boolean, ByVal ParamArray Files As IO.FileInfo()) As SearchResultsForm
        MainWindow.Show()
        MainWindow.ListBoxCaseFiles.Items.Clear()
        MainWindow.ListBoxCaseFiles.Items.AddRange(Files.Select(Function(f) f.FullName).ToArray())
        MainWindow.PanelCase.Enabled = True
        MainWindow.TextBoxSearch.Text = Word
        MainWindow.NumericUpDownWordsBeforeAndAfter.Value = Before
        MainWindow.CheckBoxWholeWordsOnly.Checked = WholeWords
        MainWindow.ButtonSearch.PerformClick()
        Dim Results = Application.OpenForms.OfType(Of SearchResultsForm).Last()
        WaitFor(Function() Results.Text = "SearchResults (Finished)")
        Return Results
    End Function

    Friend Function Rows(ByVal Results As SearchResultsForm) As List(Of String)
        Return Results.SearchResultsGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & "|" & r.Cells(1).Value & "|" & r.Cells(2).Value)).ToList()
    End Function
End Module
