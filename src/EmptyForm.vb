Public Class EmptyForm
    'prints the datagrid
    Public Sub PrintForm()
        Dim ThePrinter As New DGVPrinterHelper.DGVPrinter

        ThePrinter.ColumnWidth = DGVPrinterHelper.DGVPrinter.ColumnWidthSetting.DataWidth
        ' Printable width is the page width minus the left and right margins.
        Dim sidesWidth As Integer = ThePrinter.PageSettings.Bounds.Width - ThePrinter.PageSettings.Margins.Right - ThePrinter.PageSettings.Margins.Left

        ' The widths were fitted to all cells by AutoResizeColumns in GeneratePrintResultsForm; Mono's
        ' GetPreferredWidth gives only a cell's padding.
        ' Indexes 0 to 2 follow the designer's column order. Reordering the columns there changes
        ' which one fills the page.
        ThePrinter.ColumnWidths(Me.DataGrid.Columns(0).Name) = Me.DataGrid.Columns(0).Width
        ThePrinter.ColumnWidths(Me.DataGrid.Columns(1).Name) = Me.DataGrid.Columns(1).Width
        ' The Results column takes whatever printable width the first two columns leave, less 10.
        ' With 650 printable and columns of 120 and 80, it gets 440.
        ThePrinter.ColumnWidths(Me.DataGrid.Columns(2).Name) = sidesWidth - (ThePrinter.ColumnWidths(Me.DataGrid.Columns(0).Name) + ThePrinter.ColumnWidths(Me.DataGrid.Columns(1).Name)) - 10

        ThePrinter.PrintDataGridView(Me.DataGrid)
    End Sub

    'previews the print
    Public Sub PreviewPrint()
        Dim previewPrinter As New DGVPrinterHelper.DGVPrinter
        previewPrinter.TableAlignment = DGVPrinterHelper.DGVPrinter.Alignment.Center
        DataGrid.Update()
        previewPrinter.ColumnWidth = DGVPrinterHelper.DGVPrinter.ColumnWidthSetting.DataWidth
        Dim sideWidth As Integer = previewPrinter.PageSettings.Bounds.Width - previewPrinter.PageSettings.Margins.Right - previewPrinter.PageSettings.Margins.Left

        previewPrinter.ColumnWidths(Me.DataGrid.Columns(0).Name) = Me.DataGrid.Columns(0).Width
        previewPrinter.ColumnWidths(Me.DataGrid.Columns(1).Name) = Me.DataGrid.Columns(1).Width
        ' This is the same split as in PrintForm, so the preview and the printout lay out alike.
        previewPrinter.ColumnWidths(Me.DataGrid.Columns(2).Name) = sideWidth - (previewPrinter.ColumnWidths(Me.DataGrid.Columns(0).Name) + previewPrinter.ColumnWidths(Me.DataGrid.Columns(1).Name)) - 10
        previewPrinter.PrintPreviewNoDisplay(Me.DataGrid)
    End Sub

    Private Sub EmptyForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
