''' <summary>
''' Shows the main form with QuoteWerks not running, then checks its title, icon size and picture
''' sizes, and that the settings and refresh buttons have background images.
''' </summary>
Public Class StartTest
    <Fact>
    Public Sub MainFormOpensWithTitleIconAndImages()
        CloseQuoteWerks()
        WithMainForm(Sub(form)
                         Assert.True(form.Visible)
                         Assert.Equal("QuoteWerks|CynoNex Pricing", form.Text)
                         Assert.Equal(New Size(32, 32), form.Icon.Size)
                         Assert.Equal(New Size(60, 19), form.picQuoteWerks.Image.Size)
                         Assert.Equal(New Size(338, 46), form.picCynoNex.BackgroundImage.Size)
                         Assert.NotNull(form.cmdSettings.BackgroundImage)
                         Assert.NotNull(form.cmdRefreshCynoNex.BackgroundImage)
                     End Sub)
    End Sub
End Class
