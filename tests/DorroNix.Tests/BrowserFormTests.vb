Imports LanlezaCore.modGlobal

Public Class BrowserFormTests

    <Fact>
    Public Sub OffersTheAddControlsOnListingPagesOnly()
        Using form As New BrowserForm()
            form.Show()
            Assert.Equal(gx() & "/", form.MainBrowser.Url.OriginalString)

            ' Typed without the scheme, which the go button adds.
            Visit(form, gx().Replace("http://", String.Empty) & "/search/plumbers/2.html")
            Assert.True(Within(10, Function() form.AddButton.Enabled))
            Assert.True(form.NameBox.Visible)
            Assert.Equal("plumbers", form.NameBox.Text)
            Assert.Equal("2", form.PageStartBox.Text)

            Visit(form, gx() & "/search/nothing/1.html")
            Assert.False(Within(3, Function() form.NameBox.Visible OrElse form.AddButton.Enabled))
            Assert.True(form.AdviseLabel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ToolbarWalksBackForwardAndHome()
        Using form As New BrowserForm()
            form.Show()
            Visit(form, gx() & "/search/plumbers/1.html")
            Visit(form, gx() & "/search/plumbers/2.html")

            form.NavBackButton.PerformClick()
            Assert.Equal(gx() & "/search/plumbers/1.html", form.MainBrowser.Url.OriginalString)
            form.NavForwardButton.PerformClick()
            Assert.Equal(gx() & "/search/plumbers/2.html", form.MainBrowser.Url.OriginalString)
            form.UrlHomeButton.PerformClick()
            Assert.Equal(gx() & "/", form.MainBrowser.Url.OriginalString)
        End Using
    End Sub

    <Fact>
    Public Sub TitleShowsThePrimaryProxyUnderThePrimaryOption()
        m_eProxyOption = EProxyOption.Primary
        m_szPrimaryProxyAddress = "localhost:3128:user:secret"
        Try
            Using form As New BrowserForm()
                form.Show()
                Assert.Contains(rn(), form.Text)
                Assert.Contains("localhost:3128)", form.Text)
            End Using
        Finally
            m_eProxyOption = EProxyOption.NoProxy
            m_szPrimaryProxyAddress = String.Empty
        End Try
    End Sub

End Class
