''' <summary>
''' Prints a string on one page: PrintText stores it in a field and starts printing, and the
''' PrintPage handler draws it from that field.
''' </summary>
Public Class ReportPrinter

    ''' <summary>
    ''' Must be set before Print runs, since printPage reads it.
    ''' </summary>
    Friend _textToPrint As String

    Public Sub PrintText(ByVal contenido As String, ByVal impresora As String)
        Me._textToPrint = contenido
        Dim pd As New System.Drawing.Printing.PrintDocument()
        ' An empty printer name leaves the default printer.
        If impresora <> "" Then pd.PrinterSettings.PrinterName = impresora
        Using pd
            AddHandler pd.PrintPage, AddressOf Me.printPage
            pd.Print()
            RemoveHandler pd.PrintPage, AddressOf Me.printPage
        End Using
    End Sub

    Private Sub printPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim printFont As System.Drawing.Font
        printFont = New System.Drawing.Font("NombreFuente", 9)
        Dim regularFont As New Font(printFont, FontStyle.Regular)
        ' No layout rectangle is given, so long lines are not wrapped.
        e.Graphics.DrawString(_textToPrint, regularFont, System.Drawing.Brushes.Black, 50, 50)
        regularFont.Dispose()
        printFont.Dispose()
    End Sub

End Class
