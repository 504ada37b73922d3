Public Class ReportPrinter

    Friend _textToPrint As String

    Public Sub PrintText(ByVal contenido As String, ByVal impresora As String)
        ' Stored in a field because the PrintPage handler reads it, so it must be set before
        ' Print.
        Me._textToPrint = contenido
        Dim pd As New System.Drawing.Printing.PrintDocument()
        Using pd
            AddHandler pd.PrintPage, AddressOf Me.printPage
            pd.Print()
            RemoveHandler pd.PrintPage, AddressOf Me.printPage
        End Using
    End Sub

    ''' <summary>
    ''' Draws all text once at 50,50; HasMorePages stays False, so output is a single page.
    ''' </summary>
    Private Sub printPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim printFont As System.Drawing.Font
        printFont = New System.Drawing.Font("NombreFuente", 9)
        e.Graphics.DrawString(_textToPrint, New Font(printFont, FontStyle.Regular), System.Drawing.Brushes.Black, 50, 50)
    End Sub

End Class
