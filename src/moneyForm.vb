''' <summary>
''' Closes and disposes the form when its close button is clicked.
''' </summary>
Public Class moneyForm

    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
