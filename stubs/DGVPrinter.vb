' Replacement for the third-party DGVPrinter grid-printing library (DGVPrinterHelper), which no
' package registry here serves. Written from EmptyForm's calls only: it prints a DataGridView as a
' table on the default printer, or shows the same pages in a print preview window.

Namespace DGVPrinterHelper

    Public Class DGVPrinter

        Public Enum ColumnWidthSetting
            DataWidth
        End Enum

        Public Enum Alignment
            Left
            Center
        End Enum

        Public ColumnWidth As ColumnWidthSetting
        Public TableAlignment As Alignment = Alignment.Left
        ''' <summary>Width of each column by column name, in the page's hundredths of an inch.</summary>
        Public ColumnWidths As New Dictionary(Of String, Single)

        Private WithEvents Document As New PrintDocument
        Private Grid As DataGridView
        Private NextRow As Integer

        ''' <summary>The page the table is laid out on.</summary>
        Public ReadOnly Property PageSettings() As PageSettings
            Get
                Return Document.DefaultPageSettings
            End Get
        End Property

        Public Sub PrintDataGridView(ByVal Grid As DataGridView)
            Me.Grid = Grid
            Document.Print()
        End Sub

        Public Sub PrintPreviewNoDisplay(ByVal Grid As DataGridView)
            Me.Grid = Grid
            Dim Preview As New PrintPreviewDialog
            Preview.Document = Document
            Preview.ShowDialog()
        End Sub

        Private Sub Document_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Document.BeginPrint
            NextRow = 0
        End Sub

        Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles Document.PrintPage
            ' Mono's printer surface places and sizes text as if hundredths of an inch were points, so a
            ' printed page is laid out in points with the font scaled to match; a preview page is not.
            Dim Unit As Single = 1
            Dim CellFont As Font = Grid.DefaultCellStyle.Font
            If Not Document.PrintController.IsPreview Then
                Unit = 0.72
                e.Graphics.PageUnit = GraphicsUnit.Point
                CellFont = New Font(CellFont.FontFamily, CellFont.Size * Unit, CellFont.Style)
            End If
            Dim Columns As New List(Of DataGridViewColumn)
            For Each Column As DataGridViewColumn In Grid.Columns
                If Column.Visible Then Columns.Add(Column)
            Next
            Columns.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))

            Dim Widths As New List(Of Single)
            Dim Headers As New List(Of String)
            For Each Column In Columns
                Widths.Add(Unit * If(ColumnWidths.ContainsKey(Column.Name), ColumnWidths(Column.Name), Column.Width))
                Headers.Add(Column.HeaderText)
            Next

            Dim Left As Single = Unit * e.MarginBounds.Left
            If TableAlignment = Alignment.Center Then Left += Math.Max(0, (Unit * e.MarginBounds.Width - Widths.Sum()) / 2)
            Dim Top As Single = Unit * e.MarginBounds.Top
            Top += DrawRow(e.Graphics, CellFont, Headers, Widths, Left, Top, RowHeight(e.Graphics, CellFont, Headers, Widths))

            Dim RowsOnPage As Integer = 0
            Do While NextRow < Grid.Rows.Count
                Dim Texts As New List(Of String)
                For Each Column In Columns
                    Texts.Add(Convert.ToString(Grid.Rows(NextRow).Cells(Column.Index).Value))
                Next
                ' A row that does not fit goes to the next page, unless it is the page's first.
                Dim Height = RowHeight(e.Graphics, CellFont, Texts, Widths)
                If RowsOnPage > 0 And Top + Height > Unit * e.MarginBounds.Bottom Then Exit Do
                Top += DrawRow(e.Graphics, CellFont, Texts, Widths, Left, Top, Height)
                NextRow += 1
                RowsOnPage += 1
            Loop
            e.HasMorePages = NextRow < Grid.Rows.Count
        End Sub

        Private Function RowHeight(ByVal g As Graphics, ByVal RowFont As Font, ByVal Texts As List(Of String), ByVal Widths As List(Of Single)) As Single
            Dim Height As Single = RowFont.GetHeight(g)
            For i = 0 To Texts.Count - 1
                Height = Math.Max(Height, g.MeasureString(Texts(i), RowFont, CInt(Math.Max(1, Widths(i) - 4))).Height)
            Next
            Return Height + 4
        End Function

        ''' <summary>Draws one row of cells Height high, each text wrapped within its column, and returns its height.</summary>
        Private Function DrawRow(ByVal g As Graphics, ByVal RowFont As Font, ByVal Texts As List(Of String), ByVal Widths As List(Of Single), ByVal Left As Single, ByVal Top As Single, ByVal Height As Single) As Single
            For i = 0 To Texts.Count - 1
                g.DrawRectangle(Pens.Black, Left, Top, Widths(i), Height)
                g.DrawString(Texts(i), RowFont, Brushes.Black, New RectangleF(Left + 2, Top + 2, Widths(i) - 4, Height - 4))
                Left += Widths(i)
            Next
            Return Height
        End Function
    End Class

End Namespace
