' Tests of the browser window, each opening a BrowserForm and driving it with the Ui module's
' Visit and Choose, which type an address and press go, while Within pumps the message loop until
' the window settles. Together they check that the add controls appear on listing pages only, that
' the toolbar walks the history, that the title shows the proxy, that the page boxes filter keys
' and refill from the address, and that status text set on another thread reaches the label.
Imports System.Reflection
Imports System.Threading.Tasks
Imports LanlezaCore.modGlobal

Public Class BrowserFormTests

    <Fact>
    Public Sub OffersTheAddControlsOnListingPagesOnly()
        Using form As New BrowserForm()
            form.Show()
            Assert.Equal(gx() & "/", form.MainBrowser.Url.OriginalString)

            ' Typed without the scheme, which the go button adds.
            Choose(form, gx().Replace("http://", String.Empty) & "/search/plumbers/2.html")
            Assert.True(form.NameBox.Visible)
            ' Both boxes are filled from the address /search/plumbers/2.html: the name segment and
            ' the page number before .html.
            Assert.Equal("plumbers", form.NameBox.Text)
            Assert.Equal("2", form.PageStartBox.Text)

            Visit(form, gx() & "/search/nothing/1.html")
            ' This search is expected to list no business. Within returns True as soon as either
            ' control shows, so False means both stayed hidden for the whole three seconds.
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

            ' History now holds home, page 1 and page 2, so back lands on page 1 and forward
            ' returns to page 2.
            form.NavBackButton.PerformClick()
            Assert.Equal(gx() & "/search/plumbers/1.html", form.MainBrowser.Url.OriginalString)
            form.NavForwardButton.PerformClick()
            Assert.Equal(gx() & "/search/plumbers/2.html", form.MainBrowser.Url.OriginalString)
            form.UrlHomeButton.PerformClick()
            Assert.Equal(gx() & "/", form.MainBrowser.Url.OriginalString)
        End Using
    End Sub

    <Fact>
    Public Sub TitleShowsThePrimaryProxyAndAProxyUserWithoutPasswordOpensHome()
        ' These are shared module fields, so they are set before the window is built. The Finally
        ' block resets them for later tests, which run one at a time.
        m_eProxyOption = EProxyOption.Primary
        m_szPrimaryProxyAddress = "localhost:3128:user:secret"
        m_szProxyInUseAddress = "localhost:3128:user"
        Try
            Using form As New BrowserForm()
                form.Show()
                Assert.Contains(rn(), form.Text)
                ' The in-use address carries a user name but no password. The closing parenthesis
                ' right after the port shows that the title gives only host and port, not the
                ' user.
                Assert.Contains("localhost:3128)", form.Text)
                Assert.Equal(gx() & "/", form.MainBrowser.Url.OriginalString)
            End Using
        Finally
            m_eProxyOption = EProxyOption.NoProxy
            m_szPrimaryProxyAddress = String.Empty
            m_szProxyInUseAddress = String.Empty
        End Try
    End Sub

    <Fact>
    Public Sub PageBoxesTakeDigitsAndEditingKeysAndRefillWhenUnchecked()
        ' OnKeyDown is protected, so it is called through reflection. This runs the box's key
        ' handlers as a real key press would, and SuppressKeyPress then tells whether the box
        ' refused the key.
        Dim onKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim suppressed As Func(Of TextBox, Keys, Boolean) = Function(box, key)
                                                                Dim e As New KeyEventArgs(key)
                                                                onKeyDown.Invoke(box, {e})
                                                                Return e.SuppressKeyPress
                                                            End Function

        Using form As New BrowserForm()
            form.Show()
            Choose(form, gx() & "/search/plumbers/2.html")
            ' Kept so that unchecking the end box can be checked against the text the form first
            ' put there.
            Dim placeholder As String = form.PageEndBox.Text

            For Each box As TextBox In {form.PageStartBox, form.PageEndBox}
                For Each key As Keys In {Keys.D0, Keys.D9, Keys.NumPad0, Keys.NumPad9, Keys.Back, Keys.Delete, Keys.Left, Keys.Right, Keys.Home, Keys.End}
                    Assert.False(suppressed(box, key), key.ToString())
                Next
                For Each key As Keys In {Keys.A, Keys.Space, Keys.Up, Keys.Multiply, Keys.OemMinus}
                    Assert.True(suppressed(box, key), key.ToString())
                Next
            Next

            ' Checking a box clears it for typing. Unchecking makes it read-only again and puts
            ' back the page taken from the address, 2.
            form.PageStartCheck.Checked = True
            Assert.Equal(String.Empty, form.PageStartBox.Text)
            Assert.False(form.PageStartBox.ReadOnly)
            form.PageStartCheck.Checked = False
            Assert.Equal("2", form.PageStartBox.Text)
            Assert.True(form.PageStartBox.ReadOnly)

            form.chkPageEnd.Checked = True
            Assert.Equal(String.Empty, form.PageEndBox.Text)
            Assert.False(form.PageEndBox.ReadOnly)
            form.chkPageEnd.Checked = False
            Assert.Equal(placeholder, form.PageEndBox.Text)
            Assert.True(form.PageEndBox.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub StatusTextFromAnotherThreadShowsItsFirst255Characters()
        ' Builds 300 letters that cycle through the alphabet: i = 0 gives a, 25 gives z and 26
        ' gives a again.
        Dim text As String = String.Concat(Enumerable.Range(0, 300).Select(Function(i) ChrW(AscW("a"c) + i Mod 26)))

        Using form As New BrowserForm()
            Dim fromWorker As Action(Of String) = Sub(value)
                                                      ' The worker runs on a pool thread while Within
                                                      ' keeps pumping the message loop, so a call the form
                                                      ' passes to its own thread can finish. Wait then
                                                      ' rethrows any failure of the worker.
                                                      Dim worker As Task = Task.Run(Sub() form.SetStatusText(value))
                                                      Assert.True(Within(10, Function() worker.IsCompleted))
                                                      worker.Wait()
                                                  End Sub

            form.Show()
            fromWorker("ready")
            Assert.Equal("ready", form.MainStatusLabel.Text)
            fromWorker(text)
            ' Only the first 255 of the 300 characters reach the label.
            Assert.Equal(text.Substring(0, 255), form.MainStatusLabel.Text)
        End Using
    End Sub

End Class
