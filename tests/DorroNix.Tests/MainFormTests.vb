' Tests of the main window that work through the browser window as a user would. InBrowser
' arranges for the steps to run once the dialog opened by the add-keywords button is idle, then
' presses that button. Meanwhile it counts and closes every other window that comes up. Afterwards
' the main grid must hold one row per accepted choice, and each refused entry must leave it
' unchanged and raise one message.
Imports System.Runtime.ExceptionServices
Imports LanlezaCore.modGlobal

Public Class MainFormTests

    ''' <summary>
    ''' Opens the browser window with the add button, as a user would, and runs the steps inside it;
    ''' closes every message box that comes up meanwhile and says how many did. A window that the
    ''' steps leave open is closed, and a failed step fails the test.
    ''' </summary>
    Private Shared Function InBrowser(ByVal main As frmMain, ByVal steps As Action(Of BrowserForm)) As Integer
        Dim messages As Integer = 0
        Dim failure As ExceptionDispatchInfo = Nothing
        ' On each Idle, every open form other than the browser and main windows is taken for a
        ' message box. ToList takes a snapshot first, because Close changes Application.OpenForms
        ' during the loop.
        Dim closer As EventHandler = Sub()
                                         For Each box As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) Not TypeOf f Is BrowserForm AndAlso Not TypeOf f Is frmMain).ToList()
                                             messages += 1
                                             box.Close()
                                         Next
                                     End Sub

        ' Registered before the closer, so on the dialog's first idle the steps run first. The
        ' handler removes itself, so idle events from message boxes shown during the steps reach
        ' only the closer.
        WhenIdle(Sub()
                     Dim form As BrowserForm = Application.OpenForms.OfType(Of BrowserForm)().Single()
                     ' Catching keeps a failed assertion from escaping into the dialog's message
                     ' loop. It is rethrown below with its original stack once the dialog has
                     ' closed.
                     Try
                         steps(form)
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     ' Hiding the dialog ends its modal loop, so the click below returns even when
                     ' the steps leave the window open.
                     form.Hide()
                 End Sub)
        AddHandler Application.Idle, closer
        ' The click returns only when the dialog's loop ends, so the steps above and the closer
        ' all run inside this call.
        main.cmdKeywordsAdd.PerformClick()
        ' Removed so that windows shown by later tests are not counted or closed.
        RemoveHandler Application.Idle, closer
        failure?.Throw()
        Return messages
    End Function

    <Fact>
    Public Sub StartsWithTitleGridAndSiteAddress()
        Using main As New frmMain()
            main.Show()
            Assert.Equal(rn(), main.Text)
            ' Six columns, one for each of the six values that every added row is checked for
            ' below.
            Assert.Equal(6, main.dgvMain.Columns.Count)
            Assert.Equal(gx(), main.slbMain.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddPutsOneRowPerChoiceAndCloseNone()
        ' Read inside the steps, because the browser window is hidden once InBrowser returns.
        Dim placeholder As String = Nothing

        Using main As New frmMain()
            main.Show()
            InBrowser(main, Sub(form)
                                Choose(form, gx() & "/search/plumbers/2.html")
                                placeholder = form.PageEndBox.Text.Trim
                                form.AddButton.PerformClick()
                            End Sub)
            InBrowser(main, Sub(form)
                                Choose(form, gx() & "/search/bakeries/1.html")
                                form.AddButton.PerformClick()
                            End Sub)
            ' A third visit cancels, so exactly the two added choices must remain.
            InBrowser(main, Sub(form) form.cmdCancel.PerformClick())

            Assert.Equal(2, main.dgvMain.Rows.Count)
            ' Cells are compared in column order: the row number from 1 in the order added, the
            ' decoded name, the full address, the start page from the address, the unchecked end
            ' box's text, and then a last value, which is 3 here and 1 for the bakeries row.
            Assert.Equal({1, "plumbers", gx() & "/search/plumbers/2.html", "2", placeholder, 3},
                         main.dgvMain.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))
            Assert.Equal({2, "bakeries", gx() & "/search/bakeries/1.html", "1", placeholder, 1},
                         main.dgvMain.Rows(1).Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))
        End Using
    End Sub

    <Fact>
    Public Sub AddRefusesBadNameAndPagesWithAMessage()
        ' Once the add button is ready, makes the edit and presses add. Mono's browser control reloads
        ' the page whenever a message box disables and enables the window, so the page is offered and
        ' the boxes are filled afresh before each edit.
        Dim refused As Action(Of BrowserForm, Action) = Sub(form, edit)
                                                             ' Waits each time, because a message box makes the
                                                             ' page reload and the add button is offered again
                                                             ' only after that.
                                                             Assert.True(Within(10, Function() form.AddButton.Enabled))
                                                             edit()
                                                             form.AddButton.PerformClick()
                                                             ' A refused add leaves the browser window open.
                                                             Assert.True(form.Visible)
                                                         End Sub

        Using main As New frmMain()
            main.Show()
            Dim messages As Integer = InBrowser(main, Sub(form)
                                                          Visit(form, gx() & "/search/plumbers/2.html")
                                                          refused(form, Sub() form.NameBox.Text = " ")
                                                          refused(form, Sub()
                                                                            form.PageStartCheck.Checked = True
                                                                            form.PageStartBox.Text = "0"
                                                                        End Sub)
                                                          refused(form, Sub()
                                                                            form.PageStartBox.Text = "3"
                                                                            form.chkPageEnd.Checked = True
                                                                            form.PageEndBox.Text = "2"
                                                                        End Sub)
                                                          form.cmdCancel.PerformClick()
                                                      End Sub)

            ' Three refusals give exactly three message boxes and no row in the grid.
            Assert.Equal(3, messages)
            Assert.Equal(0, main.dgvMain.Rows.Count)
        End Using
    End Sub

End Class
