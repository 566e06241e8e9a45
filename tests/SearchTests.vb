''' <summary>Jobs 5 and 9: searching PDF and word-processor transcripts page by page, and closing the results.</summary>
Public Class SearchTests
    Private Folder As String

    <SetUp> Public Sub UseNewCaseFolder()
        Folder = NewCaseFolder()
        ' MainWindow is shared, and one test here turns case sensitivity on.
        MainWindow.CheckBoxCaseSensitive.Checked = False
    End Sub

    <Test> Public Sub PdfHitsAreListedWithTheirPageAndContext()
        Dim Pdf = MakePdf(IO.Path.Combine(Folder, "a.pdf"), "The witness saw the blue car parked outside", "Much later that day the car drove away")
        Dim Results = Search("car", 1, False, Pdf)
        ' Rows read "file|page|context". The file name appears only on a file's first row, and the
        ' context is one word either side of the hit.
        Assert.That(Rows(Results), Iz.EqualTo({"a.pdf|Page 1|blue car parked", "|Page 2|the car drove"}))
        ' When the search ends, the title shows "Finished", and every output button except Excel
        ' is enabled.
        Assert.That(Results.Text, Iz.EqualTo("SearchResults (Finished)"))
        Assert.That({Results.SaveResults.Enabled, Results.PrintResults.Enabled, Results.PrintPreviewButton.Enabled, Results.SaveToExcelButton.Enabled}, Iz.EqualTo({True, True, True, False}))
        Results.Close()
    End Sub

    <Test> Public Sub PerfectScriptHitsAreListedWithTwoWordsOfContext()
        Dim Wpd = MakeWpd(IO.Path.Combine(Folder, "b.wpd"), "Then she said the blue car was parked near the shop", "Much later that day the car left the street")
        Dim Results = Search("car", 2, False, Wpd)
        ' With two words of context, the page 2 hit takes "day the" before and "left the" after.
        Assert.That(Rows(Results), Iz.EqualTo({"b.wpd|Page 1|the blue car was parked", "|Page 2|day the car left the"}))
        Results.Close()
    End Sub

    <Test> Public Sub ContextIsCarriedAcrossAPageBreakOnTheFilesFirstRow()
        Dim Wpd = MakeWpd(IO.Path.Combine(Folder, "c.wpd"), "He drove the blue car", "into the garage and stopped")
        Dim Results = Search("car", 1, False, Wpd)
        ' The hit ends page 1, so the word after it must come from page 2; \w+ accepts whichever
        ' word that is.
        Assert.That(Rows(Results).Single, Does.Match("^c\.wpd\|Page 1\|blue car \w+$"))
        Results.Close()
    End Sub

    <Test> Public Sub AWordWithBracketsOrDotsIsFoundAsTyped()
        Dim Wpd = MakeWpd(IO.Path.Combine(Folder, "f.wpd"), "Mrs Smith met Mr. Jones under rule (b today")
        ' "." and "(" must match literally, not as pattern characters.
        Assert.That(Rows(Search("Mr.", 1, False, Wpd)), Iz.EqualTo({"f.wpd|Page 1|met Mr. Jones"}))
        Assert.That(Rows(Search("(b", 1, False, Wpd)), Iz.EqualTo({"f.wpd|Page 1|rule (b today"}))
    End Sub

    <Test> Public Sub ANearlyBlankPageDoesNotStopTheRestOfTheFile()
        Dim Wpd = MakeWpd(IO.Path.Combine(Folder, "g.wpd"), "He drove the blue car", "Stop", "Later the car was gone")
        ' A page with too few words for the context must not end the search; page 3 is still
        ' searched.
        Assert.That(Rows(Search("car", 2, False, Wpd)).Last, Iz.EqualTo("|Page 3|Later the car was gone"))
    End Sub

    <Test> Public Sub WholeWordsAndCaseSensitivityNarrowTheHits()
        Dim Wpd = MakeWpd(IO.Path.Combine(Folder, "d.wpd"), "They sold the carpet and the car together")
        ' Without whole words, "carpet" also matches, which gives two rows.
        Assert.That(Rows(Search("car", 1, False, Wpd)).Count, Iz.EqualTo(2))
        Assert.That(Rows(Search("car", 1, True, Wpd)), Iz.EqualTo({"d.wpd|Page 1|the car together"}))
        ' The Search helper does not set case sensitivity, so it is switched on here in the main
        ' window; "Car" then finds nothing.
        MainWindow.CheckBoxCaseSensitive.Checked = True
        Assert.That(Rows(Search("Car", 1, False, Wpd)), Iz.Empty)
    End Sub

    <Test> Public Sub CloseClosesTheResultsWindow()
        Dim Results = Search("car", 1, False, MakeWpd(IO.Path.Combine(Folder, "e.wpd"), "a car"))
        Results.CloseButton.PerformClick()
        ' The Close button disposes the window rather than only hiding it.
        Assert.That(Results.IsDisposed)
    End Sub
End Class
