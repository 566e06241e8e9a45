Imports WordPerfect
Imports System.Text


''' <summary>
''' Searches the chosen case files page by page and lists each hit with up to WordsBeforeAndAfter
''' words of context, carrying context across page breaks.
''' </summary>
Public Class SearchResultsForm

#Region "Class Variables"
    'to receive the search word in within this form....
    Public WordsBeforeAndAfter As Integer = 1
    ''' <summary>
    ''' Callers set WordToFind, CaseSensitive, WordsBeforeAndAfter and CaseFiles before the form is
    ''' shown; Shown starts the search.
    ''' </summary>
    Public WordToFind As String = ""
    Public CaseSensitive As Boolean = False
    Public CaseFiles As New List(Of IO.FileInfo)
    Private PrintForm As New EmptyForm
    Dim MenuPanelHeight As Integer
    Dim IsFirstResult As Boolean = True
    Private WpwinUnreleased As Boolean = False
    Private AcrobatUnreleased As Boolean = False
    Dim PreviousPageContent As String = Nothing

    Dim DocPageCount As Integer = 0
    ''' <summary>
    ''' HoldOn, OldWordsToGetFromNextPage, OldMatchValue and HoldPage carry a match from the end of
    ''' one page to the next. They are class-level, so they persist across files.
    ''' </summary>
    Dim HoldOn As Boolean = False
    Dim OldWordsToGetFromNextPage As Integer = 0
    Dim OldMatchValue As String
    Dim OldCatPreWords As String
    Dim HoldPage As Integer = 0
#End Region
    Function FindNthSpace(ByVal BeforeOrAfter As Integer, ByVal InputString As String, ByVal index As Integer)
        'BeforeOrAfter: 0 = Before 1 = After
        'index: Is the point at which to begin looking for a space... going either forward or backwards
        'InputString: is just that....
        'this function will return a 0 (before) or the remaining length (after) if the nth space in the
        'particular direction specified by the BeforeOrAfter parameter does not exist. 
        Dim pointer As Integer = index
        Dim temp As Integer = index
        Dim StartPos As Integer
        Dim Counter As Integer
        Dim NumWordsAdjusted As Integer
        NumWordsAdjusted = WordsBeforeAndAfter + 1 'the loop will re execute as long
        'as the counter is less than NumWordsAdjusted which means effectively this function will find the Nth 
        '(plus one)
        'we will start at the index
        'this is chopping off whatever comes in the string after the begining of the WordToFind 
        'as we are looking for words before the word, including the word.
        If BeforeOrAfter = FindWhat.Before Then
            ' Cutting the string at index keeps LastIndexOf from finding spaces at or after the
            ' match.
            InputString = InputString.Substring(0, index)
        End If
        'this chop insures that whatever we find with the indexOf Function will be before or at the 
        'begining of the word to be found only.

        Counter = 0
        Do While Counter < NumWordsAdjusted 'this works sort of like a for loop. NumWordsAdjusted is equal 2 
            'because in this case, we are looking for 1 more word than WordsBeforeAndAfter.....

            If BeforeOrAfter = FindWhat.After Then
                Try
                    ' Chars throws once pointer + 1 passes the end of the string; the Catch treats
                    ' that as "no further space".
                    Do While InputString.Chars(pointer + 1) = " "
                        pointer = pointer + 1
                    Loop
                    pointer = InputString.IndexOf(" ", pointer + 1)
                    Counter = Counter + 1 'counter for the number of spaces found
                Catch
                    pointer = -1
                    'if we travelled to the end of the document and didnt find the required number
                    'of spaces....
                End Try

                If Not pointer = -1 Then
                    'if we found a space then....
                    temp = pointer 'then save where we found the space....
                Else
                    'return the length-1 of the string - the index of where the match was
                    Return InputString.Length - 1 - index
                End If

            Else
                'IndexOf searches forward so LastIndexOf searches backwards....
                pointer = InputString.LastIndexOf(" ", temp - 1)
                If Not pointer = -1 Then
                    'if the space is found then....
                    InputString = InputString.Substring(0, pointer + 1)
                    ' Trimming trailing spaces makes a run of spaces count as one word gap.
                    InputString = InputString.TrimEnd(" ")
                    temp = pointer
                    Counter = Counter + 1
                Else
                    Return 0
                End If
            End If
        Loop
        Return temp 'temp will point to the index value at which the last space was found....

    End Function

    Private Sub ClearAllOldTempFiles()

    End Sub
    ''' <summary>
    ''' Any exception, including a negative length, yields an empty context rather than stopping the
    ''' search.
    ''' </summary>
    Function GetContext(ByVal InputString As String, ByVal index As Integer) As String
        Dim BeforePos As Object
        Dim AfterPos As Object
        Try
            BeforePos = FindNthSpace(FindWhat.Before, InputString, index)
            AfterPos = FindNthSpace(FindWhat.After, InputString, index)
            Debug.Print(CStr(BeforePos))
            Debug.Print(CStr(AfterPos))
            Return InputString.Substring(BeforePos, AfterPos - BeforePos)

        Catch
            'some formating issues make it better to just skip this instance beacuse it's already
            'been found on more than one page....
            Return ""
        End Try
    End Function

    Private Sub SearchResultsGrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles SearchResultsGrid.EditingControlShowing
        ' Every column is a DataGridViewTextBoxColumn, so the editing control is always a TextBox.
        Dim EditBox As TextBox = CType(e.Control, TextBox)
        EditBox.Multiline = True
        EditBox.WordWrap = True
    End Sub
    ''' <summary>
    ''' Buttons stay disabled while the search runs on the UI thread. Only Print, Save and Print
    ''' Preview are re-enabled afterwards; Save To Excel stays disabled.
    ''' </summary>
    Public Sub PopulateGrid(ByRef FileList As List(Of IO.FileInfo))
        'we need a step that sets the "defaults" for both this form and the EmptyForm...
        SearchResultsGrid.DefaultCellStyle.Font = New Font(SearchResultsGrid.DefaultCellStyle.Font.FontFamily.Name, My.Settings.SearchResultsFontSize, SearchResultsGrid.DefaultCellStyle.Font.Style)

        Me.Text = "SearchResults (Searching)"
        PrintResults.Enabled = False
        SaveResults.Enabled = False
        PrintPreviewButton.Enabled = False
        SaveToExcelButton.Enabled = False

        Dim IsPage1 As Boolean = True
        For Each File In FileList 'FileList is a List Of System.IO.FIleInfo's...
            ' File names appear only on the first row for each file; later rows leave the name
            ' blank.
            IsFirstResult = True
            If File.Extension.ToLower = ".doc" Or
                File.Extension.ToLower = ".docx" Or
                File.Extension.ToLower = ".wpd" Or
                File.Extension.ToLower = ".rtf" Then
                Dim PerfectScriptObject As WordPerfect.PerfectScript
                Try
                    'Creating an instance of the wordperfect(dialog box) object; BUT dont FORCE it to the front...
                    PerfectScriptObject = New WordPerfect.PerfectScript
                    PerfectScriptObject.FileOpen(File.FullName)
                    PerfectScriptObject.PosDocBottom()
                    'we need to know the number of pages in the doc, so......
                    PerfectScriptObject.PosDocVeryTop() 'move to the VERY top of the doc
                    ' DocPageCount is the last zero-based page index; it tells the match loop
                    ' whether a later page exists to borrow words from.
                    DocPageCount = PerfectScriptObject.TotalPages - 1
                    For counter = 0 To PerfectScriptObject.TotalPages - 1 'increment by one until TotalPages is reached
                        'select the page
                        PerfectScriptObject.SelectPage()
                        'copy the page
                        PerfectScriptObject.CopyAndPaste()
                        'do the addcontentsfrompage thing
                        Dim PageText As String
                        'get text from the clipboard
                        PageText = Clipboard.GetText(TextDataFormat.Text)
                        NewAddContentsFromPage(PageText, File.Name, counter)
                        PreviousPageContent = PageText
                        'go to the next page
                        PerfectScriptObject.PageNumberIncrement()
                    Next
                    PerfectScriptObject.CloseNoSave()
                Catch
                    Debug.Print("Error on doc: " & File.FullName)
                Finally
                    If Not IsNothing(PerfectScriptObject) Then
                        My.Application.ReleaseCom(PerfectScriptObject)
                        PerfectScriptObject = Nothing
                    End If
                End Try

            ElseIf File.Extension.ToLower = ".pdf" Then
                'declare the Acrobat Object as this so that if it's null
                'we can send it to the next Finally Statement....
                Dim AcrobatObject As Acrobat.AcroPDDoc
                'Create new instance of Acrobat App
                AcrobatObject = New Acrobat.AcroPDDoc


                Try
                    AcrobatUnreleased = True
                    Debug.Print(Convert.ToString(AcrobatObject.Open(File.FullName)))
                    ' AcquirePage and CreateTextSelect take zero-based page numbers, so the loop
                    ' runs from 0 to GetNumPages - 1.
                    DocPageCount = AcrobatObject.GetNumPages - 1
                    For fromPage = 0 To AcrobatObject.GetNumPages - 1 'check this page number starts at 1
                        Me.Refresh()
                        'this refresh method is important as it keeps the form from
                        'not responding....
                        Dim pdfPage As Acrobat.AcroPDPage
                        pdfPage = AcrobatObject.AcquirePage(fromPage)

                        Dim pointElem As Acrobat.AcroPoint
                        'after you have acquired the page then get the size of the page with GetSize
                        pointElem = pdfPage.GetSize

                        'Then create the rectangle
                        Dim MyRect As New Acrobat.AcroRect
                        ' The rectangle spans the whole page from the origin to the page size, so
                        ' every text run on the page is selected.
                        MyRect.bottom = 0
                        MyRect.right = pointElem.x
                        MyRect.Top = pointElem.y
                        MyRect.Left = 0

                        Dim TextSelection As Acrobat.AcroPDTextSelect
                        TextSelection = AcrobatObject.CreateTextSelect(fromPage, MyRect)
                        Try

                            Dim PageLine As String = ""
                            If Not IsNothing(TextSelection) Then
                                For X = 0 To TextSelection.GetNumText - 1
                                    ' A space is appended after each run so words from adjacent
                                    ' runs do not fuse; this can leave doubled spaces.
                                    PageLine = PageLine & TextSelection.GetText(X) & " "
                                Next
                                NewAddContentsFromPage(PageLine, File.Name, fromPage)
                                PreviousPageContent = PageLine
                            Else
                                Debug.Print("no text on page")
                            End If

                        Catch ex As Exception
                            'something wrong with this form....
                            Debug.Print("Something wrong with text on page!")
                        End Try


                    Next
                    AcrobatUnreleased = False
                    My.Application.ReleaseCom(AcrobatObject)
                    AcrobatObject = Nothing
                Catch
                    My.Application.ReleaseCom(AcrobatObject)
                    AcrobatObject = Nothing
                End Try

            End If
        Next
        Me.Text = "SearchResults (Finished)"
        PrintResults.Enabled = True
        SaveResults.Enabled = True
        PrintPreviewButton.Enabled = True
    End Sub
    Private Sub AddContentsFromPage(ByRef content As String, ByVal FileName As String, ByVal PageNum As Integer)
        Dim Pointer As Integer = -1


        Do While True 'this loop will iterate until IndexOf returns a -1.
            'at which point an exit sub statement is executed.
            If CaseSensitive Then
                Pointer = content.IndexOf(WordToFind, Pointer + 1)
            Else
                Pointer = content.ToLower.IndexOf(WordToFind.ToLower, Pointer + 1)
            End If

            If Pointer = -1 Then
                Exit Sub
            End If


            'context is the before and after words as well as the word (or set of words) found....
            Dim Context As String
            Context = GetContext(content, Pointer + 1).Replace(vbCrLf, " ")
            If IsFirstResult Then
                IsFirstResult = False
                ' PageNum is zero-based, so one is added for display.
                SearchResultsGrid.Rows.Add(FileName, "Page " & Convert.ToString(PageNum + 1), Context)
            Else
                SearchResultsGrid.Rows.Add("", "Page " & Convert.ToString(PageNum + 1), Context)
            End If

        Loop
    End Sub

    Private Sub NewAddContentsFromPage(ByRef content As String, ByVal FileName As String, ByVal PageNum As Integer)
        'get the match collection 1 page at a time,
        Dim BeginWordCount As Integer = 0
        Dim EndWordCount As Integer = 0
        ' Operate on if Whole Word(s)/Phrase is Checked.
        Dim WholeWord As Boolean = False
        Dim pattern As String = Nothing
        ' content is ByRef, so the caller's page text loses its hyphens too, and
        ' PreviousPageContent later stores this altered text. Hyphenated words therefore count as
        ' separate words here and on the next page.
        content = content.Replace("-", " ")
        ' Check If Searching for whole Words. Only.
        If My.Forms.FormTranscriptSearchSystem.CheckBoxWholeWordsOnly.Checked = True Then
            WholeWord = True
        End If
        ' Determine Pattern to Apply.
        If WholeWord = False Then

            pattern = "(?:[a-zA-Z'-]+[^a-zA-Z'-]+){0,5}(\S*)the(\S*)(?:[^a-zA-Z'-]+[a-zA-Z'-]+){0,5}"
        Else
            pattern = "(?:[a-zA-Z'-]+[^a-zA-Z'-]+){0,5}\bthe\b(\S*)(?:[^a-zA-Z'-]+[a-zA-Z'-]+){0,5}"
        End If
        ' The digit must be substituted before the search word so that a "5" typed in the word is
        ' left alone. With WordsBeforeAndAfter = 2 both "{0,5}" become "{0,2}", allowing up to two
        ' context words on each side.
        pattern = pattern.Replace("5", WordsBeforeAndAfter.ToString)
        pattern = pattern.Replace("the", System.Text.RegularExpressions.Regex.Escape(WordToFind.Trim))

        Dim Matches As System.Text.RegularExpressions.MatchCollection
        Dim MyRegEx As System.Text.RegularExpressions.Regex

        Dim iCurrentPageMatch As Integer
        'get the matchs....
        'instead we provide the options

        If CaseSensitive Then
            MyRegEx = New System.Text.RegularExpressions.Regex(pattern)
        Else
            MyRegEx = New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        End If
        Matches = MyRegEx.Matches(content, 0)

        'the parameters are basically the string to search supplied by the ByRef content string....
        'and the counting/index start of zero (i.e. the first position)
        'After a match is found, the number of words in front of the match will be counted using the number of words
        'before and after global variable

        iCurrentPageMatch = 1

        For Each MatchObject As System.Text.RegularExpressions.Match In Matches
            Dim Startpos As Integer
            Dim AfterPos As Integer
            Dim NumAfterWords As Integer
            Dim NumWordsToGetFromPreviousPage As Integer

            'IF THERE ARE PREVIOUS PAGE WORDS TO ADD TO THE DATAGRID....
            If iCurrentPageMatch = 1 And PageNum > 0 Then 'this is the catch which add words from 
                'the previous page...
                'GET THE INDEX OF THE 1st MATCH 
                Startpos = MatchObject.Index
                'get the number of words in the text that comes BEFORE (to the left, i.e. the Left function) the match....
                BeginWordCount = CountWords(Microsoft.VisualBasic.Left(content, Startpos))
                ' MatchObject.Index is where the leading context words start, not the search word.
                ' Example: N = 3 with one counted word before the first match takes 2 words from
                ' the end of PreviousPageContent.
                NumWordsToGetFromPreviousPage = WordsBeforeAndAfter - BeginWordCount

            End If

            ' Only the last match on a page that is not the document's last page may borrow words
            ' from the next page. Example: N = 2 with 1 word counted after it gives NumAfterWords
            ' = 3.
            If iCurrentPageMatch = Matches.Count And PageNum < DocPageCount Then
                'GET THE INDEX OF THE LAST MATCH 
                AfterPos = MatchObject.Index
                'FIND THE NUMBER OF AFTER WORDS.... and store them as a variable....
                EndWordCount = CountWords(Microsoft.VisualBasic.Right(content, 1 + Len(content) - (AfterPos + Len(WordToFind))))
                NumAfterWords = (2 * WordsBeforeAndAfter) - EndWordCount

            End If

            iCurrentPageMatch = iCurrentPageMatch + 1

            'Figure out the catpreword, matchvalues and catafterwords first....
            Dim CatPreMatchWords As String = ""
            Dim CatPostMatchWords As String = ""
            ' A match held back from the previous page is completed with the first words of this
            ' page before this page's own matches are handled.
            If HoldOn = True And Not OldWordsToGetFromNextPage = 0 Then
                'then this is the first match on the next page....

                'FIRST GET THE FIRST (number of words to get from next page) WORDS AND PUT THEM IN A NewCatAfterMatchWords SO THAT WE CAN ADD THEM TO ThE CatAfterMatchWords.
                CatPostMatchWords = GetNWordsFromStringStartEnd(content, OldWordsToGetFromNextPage, True)
                ' PageNum without +1 is the held match's own page in one-based numbering, because
                ' the match belongs to the previous zero-based page.
                SearchResultsGrid.Rows.Add(If(IsFirstResult, FileName, ""), "Page " & Convert.ToString(PageNum), OldMatchValue & CatPostMatchWords)
                IsFirstResult = False
                OldWordsToGetFromNextPage = 0
                HoldOn = False
                ' Assigning Nothing to an Integer stores 0.
                HoldPage = Nothing
                CatPreMatchWords = ""
                CatPostMatchWords = ""
                OldMatchValue = ""
                OldCatPreWords = ""
            End If


            ' A positive count holds the row back: HoldOn stops the Rows.Add below, and the row is
            ' written once the next page supplies the trailing words.
            If NumAfterWords > 0 Then '
                HoldOn = True
                'KEEP TRACK OF THE NUMBER OF AFTER WORDS IN OLDNUMAFTERWORDS....
                OldWordsToGetFromNextPage = NumAfterWords
                'STORE THE MATCH IN OLD MATCH....
                OldMatchValue = MatchObject.Value
                'STORE THE NUMBER OF WORDS BEFORE THE MATCH.
                Dim NumCatPre As Integer
                NumCatPre = (2 * WordsBeforeAndAfter) - OldWordsToGetFromNextPage - CountWords(WordToFind)
                OldCatPreWords = GetNWordsFromStringStartEnd(content, NumCatPre, False)
                'reset NumAfterWords....
                NumCatPre = 0
                ' Same reason as below: NumAfterWords keeps its value between iterations, so it
                ' must be reset once the match has been held.
                NumAfterWords = 0
                'SET THE HOLDPAGE VARIABLE SO THAT WE CAN MAKE SURE THAT THE MATCH IS ADDED AFTER THE END OF THE PAGE
                'AND CATCHES AND EOF LIKE CONDITION....
                HoldPage = PageNum
            End If
            If NumWordsToGetFromPreviousPage > 0 Then
                'NOW GET THE NUMBER OF WORDS (VALUE STORED IN NumWordsToGetFromPreviousPage) FROM THE END OF THE PREVIOUS PAGE
                CatPreMatchWords = GetNWordsFromStringStartEnd(PreviousPageContent, NumWordsToGetFromPreviousPage, False)

                ' VB does not re-initialise a Dim without an initializer on each loop pass, so
                ' this value would carry into the next match unless zeroed here.
                NumWordsToGetFromPreviousPage = 0
            End If

            If HoldOn = False Then
                If IsFirstResult Then
                    IsFirstResult = False
                    SearchResultsGrid.Rows.Add(FileName, "Page " & Convert.ToString(PageNum + 1), CatPreMatchWords & MatchObject.Value & CatPostMatchWords)
                Else
                    SearchResultsGrid.Rows.Add("", "Page " & Convert.ToString(PageNum + 1), CatPreMatchWords & MatchObject.Value & CatPostMatchWords)
                End If
                OldWordsToGetFromNextPage = 0
                HoldOn = False
                HoldPage = Nothing
                CatPostMatchWords = ""
                CatPreMatchWords = ""
                OldMatchValue = ""
                OldCatPreWords = ""
            End If
        Next

        'only on the second page will this function ACTIVATE
        If HoldOn = True And PageNum = (HoldPage) + 1 And Matches.Count = 0 And Not OldWordsToGetFromNextPage = 0 Then
            'then this is the first page after the held match....

            'FIRST GET THE FIRST (number of words to get from next page) WORDS AND PUT THEM IN A NewCatAfterMatchWords SO THAT WE CAN ADD THEM TO ThE CatAfterMatchWords.
            Dim CatPreMatchWords As String = ""
            Dim CatPostMatchWords As String = ""
            CatPostMatchWords = GetNWordsFromStringStartEnd(content, OldWordsToGetFromNextPage, True)
            SearchResultsGrid.Rows.Add(If(IsFirstResult, FileName, ""), "Page " & Convert.ToString(PageNum), OldMatchValue & CatPostMatchWords)
            IsFirstResult = False
            OldWordsToGetFromNextPage = 0
            HoldOn = False
            HoldPage = Nothing
            CatPostMatchWords = ""
            CatPreMatchWords = ""
            OldMatchValue = ""
            OldCatPreWords = ""
        End If
    End Sub
    ''' <summary>
    ''' FromStart True takes the first NumWords words and False the last NumWords. Each token carries
    ''' its leading separator, so joining them keeps the spacing. When NumWords exceeds the number of
    ''' tokens all of them are taken, and when it is 0 or less the result is Nothing.
    ''' </summary>
    Private Function GetNWordsFromStringStartEnd(ByVal InputString As String, ByVal NumWords As Integer, ByVal FromStart As Boolean) As String
        Dim Words As System.Text.RegularExpressions.MatchCollection
        Words = SplitWords(InputString)
        Dim i As Integer
        Dim CharsToGet As String = Nothing
        If FromStart = True Then
            For i = 0 To Math.Min(NumWords, Words.Count) - 1
                CharsToGet = CharsToGet & Words.Item(i).Value
            Next
        Else
            For i = Math.Max(Words.Count - NumWords, 0) To Words.Count - 1
                CharsToGet = CharsToGet & Words.Item(i).Value
            Next
        End If
        Return CharsToGet
    End Function
    ''' <summary>
    ''' Uses the same token pattern as CountWords, so counts and extracted words line up.
    ''' </summary>
    Private Function SplitWords(ByVal MyInputString As String) As System.Text.RegularExpressions.MatchCollection
        Dim ProperPattern As String = "(?:[^a-zA-Z'-]+[a-zA-Z'-]+)"
        Dim WordReg As System.Text.RegularExpressions.Regex
        Dim WordMatches As System.Text.RegularExpressions.MatchCollection

        WordReg = New System.Text.RegularExpressions.Regex(ProperPattern, System.Text.RegularExpressions.RegexOptions.None)
        WordMatches = WordReg.Matches(MyInputString, 0) 'text to search, starting position in text.
        Return WordMatches
    End Function
    ''' <summary>
    ''' A word counts only when a non-letter precedes it. Example: "cat" gives 0, " cat dog" gives
    ''' 2.
    ''' </summary>
    Public Function CountWords(ByVal MyInputString As String) As Integer
        Dim ProperPattern As String = "(?:[^a-zA-Z'-]+[a-zA-Z'-]+)"
        Dim WordReg As System.Text.RegularExpressions.Regex
        Dim WordMatches As System.Text.RegularExpressions.MatchCollection

        WordReg = New System.Text.RegularExpressions.Regex(ProperPattern, System.Text.RegularExpressions.RegexOptions.None)
        WordMatches = WordReg.Matches(MyInputString, 0) 'text to search, starting position in text.
        Return WordMatches.Count
    End Function
    Private Sub GeneratePrintResultsForm()
        ' The one PrintForm instance is reused, so it is cleared first to keep repeated prints
        ' from duplicating rows.
        PrintForm.DataGrid.Rows.Clear()
        For i = 0 To SearchResultsGrid.Rows.Count - 1
            PrintForm.DataGrid.Rows.Add(SearchResultsGrid.Rows(i).Cells(0).Value, SearchResultsGrid.Rows(i).Cells(1).Value, SearchResultsGrid.Rows(i).Cells(2).Value)
        Next
        'set the font for EmptyForm
        Dim PrintFont As Font
        PrintFont = New Font(PrintForm.DataGrid.DefaultCellStyle.Font.FontFamily.Name, My.Settings.PrintResultsFontSize, PrintForm.DataGrid.DefaultCellStyle.Font.Style)
        PrintForm.DataGrid.DefaultCellStyle.Font = PrintFont
        PrintForm.DataGrid.AutoResizeColumns()
        PrintForm.DataGrid.AutoResizeRows()
    End Sub
    Private Sub PrintResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintResults.Click
        'clear all rows from PrintForm.Datagrid
        GeneratePrintResultsForm()
        'set the PRintForm's Datagrid.Visible to true
        PrintForm.DataGrid.Visible = True
        PrintForm.PrintForm()
    End Sub

    Private Sub SaveResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveResults.Click

        Dim RTFString As String = ""
        Dim Row As DataGridViewRow
        For Each Row In SearchResultsGrid.Rows
            ' A Nothing cell compares equal to "" in VB, so continuation rows with blank names get
            ' no banner.
            If Not Row.Cells(0).Value = "" Then
                ' The banner is one character shorter than the name. Example: "a.pdf" (5
                ' characters) gives "****".
                RTFString = RTFString & "*".PadLeft(Row.Cells(0).Value.length - 1, "*") & vbLf
                RTFString += Row.Cells(0).Value + vbLf
                RTFString = RTFString & "*".PadLeft(Row.Cells(0).Value.length - 1, "*") & vbLf
            End If
            RTFString += Row.Cells(1).Value + "   |   " + Row.Cells(2).Value + vbLf
        Next
        ' An empty CurrentPassword saves a plain file; any other value saves a password-protected
        ' zip.
        If My.Settings.CurrentPassword = "" Then
            'save as RTF
            SaveResultsDialog.Filter = "Rich Text File|*.rtf"
            If SaveResultsDialog.ShowDialog() = DialogResult.OK Then
                Dim sw As IO.StreamWriter
                sw = New IO.StreamWriter(SaveResultsDialog.FileName)
                sw.Write(RTFString)
                sw.Close()
            End If
        Else
            'save results with password
            SaveResultsDialog.Filter = "Zip File|*.zip"
            If SaveResultsDialog.ShowDialog() = DialogResult.OK Then
                ' DotNetZip's filename constructor reads an existing archive when the file exists,
                ' so new entries are added beside the old ones.
                Using zip1 As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(SaveResultsDialog.FileName)
                    ' The password and encryption must be set before AddEntry so the entry added
                    ' afterwards is encrypted with them.
                    zip1.Password = My.Settings.CurrentPassword
                    zip1.Encryption = Ionic.Zip.EncryptionAlgorithm.WinZipAes256
                    ' Example: a new archive gives "_results_-1.rtf", and an archive already
                    ' holding 3 entries gives "_results_2.rtf".
                    zip1.AddEntry(My.Settings.CurrentCaseJustName.Replace(".zip", "") & "_results_" & Convert.ToString(zip1.Entries.Count - 1) & ".rtf", RTFString)
                    zip1.Save()
                End Using
            End If
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub SearchResultsForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ReleaseComObjects()
    End Sub
    Private Sub SearchResultsForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' This keeps the button panel at the height measured at Load so the grid takes all resize
        ' growth. It is skipped when the container is shorter than that height.
        If Not (SplitContainer1.Height - MenuPanelHeight) < 0 Then SplitContainer1.SplitterDistance = (SplitContainer1.Height - MenuPanelHeight)
    End Sub
    Private Sub SearchResultsForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'populate the grid
        SearchResultsGrid.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders)
        PopulateGrid(CaseFiles)
    End Sub

    Private Sub PrintPreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewButton.Click
        'clear all rows from PrintForm.Datagrid
        GeneratePrintResultsForm()
        'set the PRintForm's Datagrid.Visible to true
        PrintForm.DataGrid.Visible = True
        PrintForm.DataGrid.Location = New Point(PrintDocument1.DefaultPageSettings.Margins.Left, PrintDocument1.DefaultPageSettings.Margins.Top)
        PrintForm.PreviewPrint()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim graphic As Graphics = e.Graphics
        Dim brush As Drawing2D.LinearGradientBrush
        brush = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(0, Me.Height), Color.AliceBlue, Color.PowderBlue)
        graphic.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()
    End Sub

    Private Sub SearchResultsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Measured here, before any user resize, so it reflects the designer layout.
        MenuPanelHeight = SplitContainer1.Panel2.Height
    End Sub


    Public Sub ReleaseComObjects()
    End Sub
End Class
