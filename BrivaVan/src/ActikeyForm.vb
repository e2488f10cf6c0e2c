''' <summary>
''' Closes this window when the quit button is clicked.
''' </summary>
Public Class ActikeyForm

    Private Sub QuitterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterButton.Click
        Me.Close()
    End Sub
End Class
