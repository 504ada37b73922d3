''' <summary>
''' Dialog whose generate button hands the chosen date to MainForm.ShowReport and whose close button
''' simply closes it.
''' </summary>
Public Class ReportForm

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub GenerateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateButton.Click
        MainForm.ShowReport(DatePicker.Value)
    End Sub
End Class
