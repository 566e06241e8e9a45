Imports Ionic.Zip

''' <summary>Jobs 6, 7 and 8: saving, printing and previewing the results.</summary>
Public Class ResultsOutputTests
    Private Folder As String
    Private Results As SearchResultsForm

    ''' <summary>
    ''' Searches "car" with one word either side in a one-page PDF and a two-page word-processor
    ''' file, which gives three result rows.
    ''' </summary>
    <SetUp> Public Sub SearchTwoFiles()
        Folder = NewCaseFolder()
        ' MainWindow is shared, and another test leaves case sensitivity on.
        MainWindow.CheckBoxCaseSensitive.Checked = False
        Results = Search("car", 1, False,
                         MakePdf(IO.Path.Combine(Folder, "a.pdf"), "The witness saw the blue car parked outside"),
                         MakeWpd(IO.Path.Combine(Folder, "b.wpd"), "He said the red car was", "Much later that day the car left"))
    End Sub

    ''' <summary>
    ''' Closing each results window keeps later lookups of the newest SearchResultsForm from finding
    ''' a stale one.
    ''' </summary>
    <TearDown> Public Sub CloseResults()
        Results.Close()
    End Sub

    ''' <summary>
    ''' The expected saved text: for each file, its name between "****" lines, then one "Page n   |
    ''' context" line per hit, every line ending with LF.
    ''' </summary>
    Private Const Saved As String = "****" & vbLf & "a.pdf" & vbLf & "****" & vbLf & "Page 1   |   blue car parked" & vbLf &
                                    "****" & vbLf & "b.wpd" & vbLf & "****" & vbLf & "Page 1   |   red car was" & vbLf & "Page 2   |   the car left" & vbLf

    <Test> Public Sub PlainCaseSavesTheRowsAsText()
        ' An empty password selects plain saving, even though the dialog's filter and the file
        ' name are .rtf.
        Settings.CurrentPassword = ""
        Results.SaveResultsDialog.FileName = IO.Path.Combine(Folder, "results.rtf")
        Answering(Sub() Results.SaveResults.PerformClick())
        Assert.That(Results.SaveResultsDialog.Filter, Iz.EqualTo("Rich Text File|*.rtf"))
        Assert.That(IO.File.ReadAllText(IO.Path.Combine(Folder, "results.rtf")), Iz.EqualTo(Saved))
    End Sub

    <Test> Public Sub PasswordCaseAddsEncryptedEntriesToTheChosenZip()
        Settings.CurrentPassword = "secret"
        ' The zip entry names are built from this case name without ".zip", so "Brown" starts each
        ' of them.
        Settings.CurrentCaseJustName = "Brown.zip"
        Dim ZipPath = IO.Path.Combine(Folder, "results.zip")
        Results.SaveResultsDialog.FileName = ZipPath
        Answering(Sub() Results.SaveResults.PerformClick())
        ' A second save adds a new entry to the same zip. The two saves are expected to give the
        ' entries ending "-1" and "0".
        Answering(Sub() Results.SaveResults.PerformClick())
        Using Zip = ZipFile.Read(ZipPath)
            Assert.That(Zip.EntryFileNames, Iz.EquivalentTo({"Brown_results_-1.rtf", "Brown_results_0.rtf"}))
            Assert.That(Zip("Brown_results_0.rtf").Encryption, Iz.EqualTo(EncryptionAlgorithm.WinZipAes256))
            Using Reader As New IO.StreamReader(Zip("Brown_results_0.rtf").OpenReader("secret"))
                Assert.That(Reader.ReadToEnd(), Iz.EqualTo(Saved))
            End Using
        End Using
        ' Reset, so later tests save as plain text.
        Settings.CurrentPassword = ""
    End Sub

    ''' <summary>Clicks Print and returns the text of the PDF that the CUPS-PDF printer writes.</summary>
    Private Function PrintedText() As String
        ' The printer writes its PDFs into ~/PDF. Files that were there before the click are left
        ' out, so only the new job is read.
        Dim Output = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim Before = If(IO.Directory.Exists(Output), IO.Directory.GetFiles(Output), {})
        Results.PrintResults.PerformClick()
        Dim Text As String = ""
        WaitFor(Function()
                    Dim Printed = If(IO.Directory.Exists(Output), IO.Directory.GetFiles(Output).Except(Before).ToList(), New List(Of String))
                    If Printed.Count = 0 Then Return False
                    ' The pause gives the printer time to finish writing the file before pdftotext
                    ' reads it.
                    Threading.Thread.Sleep(500)
                    Using Convert = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Printed.Single & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                        Text = Convert.StandardOutput.ReadToEnd()
                        Convert.WaitForExit()
                    End Using
                    ' False until the header "Results" appears, so a PDF that is only partly
                    ' written is read again within WaitFor's 20 seconds.
                    Return Text.Contains("Results")
                End Function)
        Return Text
    End Function

    <Test> Public Sub PrintPutsEveryRowOnThePrinterOnce()
        ' The first print is thrown away. The second shows that BeginPrint resets the printer's
        ' row counter, so the rows print again from the start.
        PrintedText()
        Dim Text = PrintedText()
        For Each Expected In {"File Name", "Position", "Results", "a.pdf", "b.wpd", "Page 1", "Page 2", "blue car parked", "red car was", "the car left"}
            Assert.That(Text, Does.Contain(Expected))
        Next
        ' Two parts after the split means exactly one occurrence, so no row is printed twice on
        ' the second run.
        Assert.That(Text.Split({"blue car parked"}, StringSplitOptions.None).Length, Iz.EqualTo(2))
    End Sub

    <Test> Public Sub LongResultsPrintAndPreviewOnTwoPages()
        Results.Close()
        ' 80 lines, each with one hit, give 80 rows. These overflow one page, so PrintPage sets
        ' HasMorePages and the rest go on a second page.
        Results = Search("car", 1, False, MakeWpd(IO.Path.Combine(Folder, "long.wpd"), String.Join(vbCrLf, Enumerable.Repeat("a car went by", 80))))
        ' pdftotext separates pages with a form feed, so counting the parts that contain a row
        ' counts the printed pages.
        Assert.That(PrintedText().Split(Chr(12)).Count(Function(Page) Page.Contains("car went")), Iz.EqualTo(2))

        Dim PreviewPages As Integer = 0
        ' Answering passes the preview window to this callback. The callback swaps in a
        ' PreviewPrintController and prints, so the number of pages generated can be counted
        ' before the window is closed.
        Answering(Sub() Results.PrintPreviewButton.PerformClick(),
                  Sub(Preview)
                      Dim Controller As New Drawing.Printing.PreviewPrintController
                      CType(Preview, PrintPreviewDialog).Document.PrintController = Controller
                      CType(Preview, PrintPreviewDialog).Document.Print()
                      PreviewPages = Controller.GetPreviewPageInfo().Length
                  End Sub)
        Assert.That(PreviewPages, Iz.EqualTo(2))
    End Sub
End Class
