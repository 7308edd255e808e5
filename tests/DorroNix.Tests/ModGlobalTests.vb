' Checks the modGlobal rules for the site's listing pages: the name and page taken from an
' address, the highest page in a pager block, and whether a body lists any business.
Imports LanlezaCore.modGlobal

Public Class ModGlobalTests

    <Fact>
    Public Sub AddressGivesListingNameAndPage()
        Assert.Equal("fish shops", ro("http://localhost:8080/search/fish%20shops/2.html"))
        Assert.Equal("2", gr("http://localhost:8080/search/fish%20shops/2.html"))
        Assert.Equal("------", ro("http://localhost:8080/about.html"))
        Assert.Equal("1", gr("http://localhost:8080/about.html"))
    End Sub

    <Fact>
    Public Sub PagerGivesHighestPage()
        Dim n As Integer = -1

        gr("<div id=""search""><div class=""pager""><a href=""1.html"">1</a> <a href=""12.html"">12</a> <a href=""3.html"">3</a></div></div>", n)
        Assert.Equal(12, n)
        ' A link outside a pager block is ignored: with no pager nothing matches, and n, which
        ' started at -1, becomes 0.
        gr("<div id=""search""><a href=""7.html"">7</a></div>", n)
        Assert.Equal(0, n)
    End Sub

    <Fact>
    Public Sub SearchPageListsBusinesses()
        Assert.True(rp("<div id=""search""><div class=""listing"">ace plumbing</div></div>"))
        Assert.False(rp("<div id=""search""><p>no business matches this search.</p></div>"))
    End Sub

End Class
