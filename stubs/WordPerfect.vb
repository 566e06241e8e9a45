' Stand-in for WordPerfect's PerfectScript automation object (namespace WordPerfect), a host program
' that this machine does not have. Only the members that SearchResultsForm.PopulateGrid calls. The
' document is read as plain text with a form feed (Chr(12)) between pages; CopyAndPaste puts the
' selected page's text on the clipboard, where PopulateGrid reads it.

Namespace WordPerfect

    Public Class PerfectScript
        Private Pages As String() = {}
        Private CurrentPage As Integer
        Private Selection As String = ""

        Public Sub FileOpen(ByVal Path As String)
            Pages = IO.File.ReadAllText(Path).Split(Chr(12))
            CurrentPage = 0
        End Sub

        Public Sub PosDocBottom()
            CurrentPage = Pages.Length - 1
        End Sub

        Public Sub PosDocVeryTop()
            CurrentPage = 0
        End Sub

        Public ReadOnly Property TotalPages() As Integer
            Get
                Return Pages.Length
            End Get
        End Property

        Public Sub SelectPage()
            Selection = Pages(CurrentPage)
        End Sub

        Public Sub CopyAndPaste()
            If Selection = "" Then
                Clipboard.Clear()
            Else
                Clipboard.SetText(Selection)
            End If
        End Sub

        Public Sub PageNumberIncrement()
            If CurrentPage < Pages.Length - 1 Then CurrentPage += 1
        End Sub

        Public Sub CloseNoSave()
            Pages = {}
            Selection = ""
        End Sub
    End Class

End Namespace
