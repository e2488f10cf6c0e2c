''' <summary>
''' Checks that ActikeyForm shows an image on QuitterButton and that clicking it disposes the form.
''' </summary>
Public Class ActikeyFormTests

    <Fact>
    Public Sub OpensWithItsImageAndQuitterClosesIt()
        Dim form As New BrivaVan.ActikeyForm()
        form.Show()
        ' DoEvents lets the pending show and close messages run before the asserts.
        Application.DoEvents()
        Dim quitter As Button = CType(form.Controls("QuitterButton"), Button)
        Assert.NotNull(quitter.Image)

        quitter.PerformClick()
        Application.DoEvents()

        Assert.True(form.IsDisposed)
    End Sub

End Class
