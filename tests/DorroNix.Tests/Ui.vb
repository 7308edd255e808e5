Imports System.Threading

' The windows share one message loop and the module state of LanlezaCore, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows the way the message loop would.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Pumps the message loop until the condition holds or the seconds run out; says which.
    ''' </summary>
    Public Function Within(ByVal seconds As Double, ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)

        Do
            If condition() Then
                Return True
            End If
            Application.DoEvents()
            Thread.Sleep(20)
        Loop While Now < deadline
        Return False
    End Function

    ''' <summary>
    ''' Runs the action once, when the next message loop to run out of messages is idle: that of a
    ''' dialog about to be shown, once it is up. Application.DoEvents never raises Idle.
    ''' </summary>
    Public Sub WhenIdle(ByVal action As Action)
        Dim handler As EventHandler = Nothing

        handler = Sub()
                      RemoveHandler Application.Idle, handler
                      action()
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    ''' <summary>
    ''' Types the address into the browser window's toolbar and presses its go button.
    ''' </summary>
    Public Sub Visit(ByVal form As BrowserForm, ByVal address As String)
        form.BrowserToolCheck.Checked = True
        form.NavigateAddressBox.Text = address
        form.UrlGoButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Goes to the address and waits until the timers have offered the add controls.
    ''' </summary>
    Public Sub Choose(ByVal form As BrowserForm, ByVal address As String)
        Visit(form, address)
        Assert.True(Within(10, Function() form.AddButton.Enabled))
    End Sub

End Module
