' Stand-in for Adobe Acrobat's automation API (namespace Acrobat), which is a host program that
' this machine does not have. Only the members that SearchResultsForm.PopulateGrid calls; the PDF
' itself is read by the PdfPig package. Page numbers are zero-based.
Imports UglyToad.PdfPig

Namespace Acrobat

    Public Class AcroPDDoc
        Private Document As PdfDocument

        Public Function Open(ByVal Path As String) As Boolean
            Try
                Document = PdfDocument.Open(Path)
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function GetNumPages() As Integer
            Return Document.NumberOfPages
        End Function

        Public Function AcquirePage(ByVal PageNum As Integer) As AcroPDPage
            Dim Page = Document.GetPage(PageNum + 1)
            Return New AcroPDPage With {.Size = New AcroPoint With {.x = Page.Width, .y = Page.Height}}
        End Function

        ''' <summary>
        ''' The words of the page whose centre lies inside Rect, in reading order; Nothing when
        ''' there are none.
        ''' </summary>
        Public Function CreateTextSelect(ByVal PageNum As Integer, ByVal Rect As AcroRect) As AcroPDTextSelect
            Dim Words As New List(Of String)
            For Each Word In Document.GetPage(PageNum + 1).GetWords()
                Dim Box = Word.BoundingBox
                If Box.Centroid.X >= Rect.Left And Box.Centroid.X <= Rect.right And
                    Box.Centroid.Y >= Rect.bottom And Box.Centroid.Y <= Rect.Top Then
                    Words.Add(Word.Text)
                End If
            Next
            If Words.Count = 0 Then Return Nothing
            Return New AcroPDTextSelect With {.Texts = Words}
        End Function
    End Class

    Public Class AcroPDPage
        Friend Size As AcroPoint

        Public Function GetSize() As AcroPoint
            Return Size
        End Function
    End Class

    Public Class AcroPoint
        Public x As Integer
        Public y As Integer
    End Class

    Public Class AcroRect
        Public Left As Integer
        Public Top As Integer
        Public right As Integer
        Public bottom As Integer
    End Class

    Public Class AcroPDTextSelect
        Friend Texts As List(Of String)

        Public Function GetNumText() As Integer
            Return Texts.Count
        End Function

        Public Function GetText(ByVal Index As Integer) As String
            Return Texts(Index)
        End Function
    End Class

End Namespace
