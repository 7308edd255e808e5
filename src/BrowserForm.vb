Imports System.IO
Imports System.Text
Imports System.Web
Imports LanlezaCore.modGlobal
Imports System.Runtime.InteropServices

Partial Friend NotInheritable Class BrowserForm

    ''' <summary>
    ''' Hosts an embedded browser that starts at gx and, after each completed load from that site,
    ''' polls the page with a timer until it recognises a listing page, then swaps the advice text
    ''' for name and page-range inputs and blinks the add button. On add, the inputs are validated,
    ''' a bitmap of the whole page is written under a timestamped folder beside the executable, and
    ''' the address, body HTML, page range and gr's count are left in the public fields before the
    ''' form hides itself. ResetResult clears those fields on every show and on cancel, so an empty
    ''' CurrentUrl means nothing was chosen. Proxy settings come from shared module state and only
    ''' change the window title and how addresses are navigated. SyncRoot serialises writes to the
    ''' status label.
    ''' </summary>
    Public SyncRoot As New Object
    ''' <summary>
    ''' Signature SetStatusText uses to call itself again on the UI thread.
    ''' </summary>
    Private Delegate Sub StatusCallback(ByVal szText As String)

    Private WithEvents m_wbActivex As SHDocVw.WebBrowser
    Public CurrentUrl As String
    ''' <summary>
    ''' -1 means no result; AddButton_Click fills it through gr's second argument.
    ''' </summary>
    Public MatchCount As Integer = -1
    Public PageHtml As String = String.Empty
    ''' <summary>
    ''' Holds the timestamped folder path first, then the full snapshot file path once
    ''' AddButton_Click finishes, or an empty string when the snapshot could not be written.
    ''' </summary>
    Public SaveFolder As String = String.Empty
    Public PageStart As String = String.Empty
    ''' <summary>
    ''' Either a number or the fixed placeholder text that stands for no end page.
    ''' </summary>
    Public PageEnd As String = String.Empty

    ''' <summary>
    ''' Normal add-button background, restored after blinking; first taken from cmdCancel in Load,
    ''' then re-taken from AddButton when a blink run starts.
    ''' </summary>
    Private m_AddButtonColor As System.Drawing.Color

    Private Declare Function CreateCompatibleBitmap Lib "gdi32" (ByVal hdc As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Private Declare Function DeleteDC Lib "gdi32" (ByVal hdc As Integer) As Integer
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
    Private Declare Function SelectObject Lib "gdi32" (ByVal hdc As Integer, ByVal hObject As Integer) As Integer

    Private Declare Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function OleDraw Lib "ole32" (ByVal pUnk As IntPtr, ByVal dwAspect As Integer, ByVal hdcDraw As Integer, ByRef lprcBounds As System.Drawing.Rectangle) As Integer

    Private Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer
    Private Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hdc As Integer) As Integer

    Public Sub New()
        InitializeComponent()
        ' Goes through NavigatePage so any proxy credentials are applied to the first page as
        ' well.
        Me.NavigatePage(gx)
    End Sub

    ''' <summary>
    ''' Splits the proxy address on colons; from four fields up (fewer navigate plainly) it
    ''' joins fields 2 and 3 with a colon, Base64-encodes them as ASCII and passes the result as the
    ''' extra-headers argument. For example, fields c and d give "c:d", which encodes to "Yzpk".
    ''' </summary>
    Private Sub NavigateWithProxyHeader(ByVal url As String)
        Dim szParts() As String
        Dim szHeader As String

        szParts = m_szProxyInUseAddress.Split(":"c)
        If szParts.Length > 3 Then
            szHeader = szParts(2) & ":" & szParts(3)
            szHeader = Convert.ToBase64String(Encoding.ASCII.GetBytes(szHeader))
            szHeader = "" & szHeader & ""
            Me.MainBrowser.Navigate(url, String.Empty, Nothing, szHeader)
        Else
            Me.MainBrowser.Navigate(url)
        End If
    End Sub

    Private Sub NavigatePage(ByVal url As String)
        If m_szProxyInUseAddress <> String.Empty Then
            Dim szParts() As String = m_szProxyInUseAddress.Split(":"c)

            If szParts.Length > 3 Then
                szParts(2) = HttpUtility.UrlEncode(szParts(2))
                szParts(3) = HttpUtility.UrlEncode(szParts(3))
                Me.MainBrowser.Navigate("http://" & szParts(2) & ":" & szParts(3) & "" & url.Replace("http://", String.Empty))
            Else
                Me.MainBrowser.Navigate(url)
            End If
        Else
            Me.MainBrowser.Navigate(url)
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Replaces the inherited class style with a fixed value instead of combining with it.
            cp.ClassStyle = &H208
            Return cp
        End Get
    End Property

    Private Sub BrowserForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For Secondary and Primary, the title shows only the first two colon fields; if the
        ' address has no colon after its first character, the title is left as designed.
        Select Case m_eProxyOption
            Case EProxyOption.NoProxy
                Me.Text = "ȭ - " & rn() & " (ֻ࿡ ã Ͻ IP )"

            Case EProxyOption.Secondary
                If m_szProxyInUseAddress.IndexOf(":") > 0 Then
                    Dim szParts() As String = m_szProxyInUseAddress.Split(":"c)
                    Me.Text = "ȭ - " & rn() & " (ֻ࿡ ã Ͻ IP - " & szParts(0) & ":" & szParts(1) & ")"
                End If

            Case EProxyOption.Primary
                If m_szPrimaryProxyAddress.IndexOf(":") > 0 Then
                    Dim szParts() As String = m_szPrimaryProxyAddress.Split(":"c)
                    Me.Text = "ȭ - " & rn() & " ( ϴ  IP - " & szParts(0) & ":" & szParts(1) & ")"
                End If
        End Select

        Me.MainBrowser.Top = Me.MainGroup.Bottom + 5
        ' Same height formula as the hidden-toolbar branch of BrowserForm_Resize, so the first
        ' layout matches later resizes.
        Me.MainBrowser.Height = Me.Height - Me.MainGroup.Height - Me.FooterStrip.Height - 40
        Me.BrowserToolGroup.Visible = False
        Me.BrowserToolCheck.Checked = False
        ' Captured before any blinking, so it holds the plain button colour.
        Me.m_AddButtonColor = Me.cmdCancel.BackColor
        Me.ShowAddControls(False)
    End Sub

    ''' <summary>
    ''' Switches between the advice label and the input controls. When showing, it prefills the name
    ''' from ro and the start page from gr of the current address, and copies the address into the
    ''' address box. DoEvents at the end repaints at once.
    ''' </summary>
    Private Sub ShowAddControls(ByVal bShow As Boolean)
        Me.AdviseLabel.Visible = Not bShow
        Me.NameLabel.Visible = bShow
        Me.NameBox.Visible = bShow
        Me.PageStartCheck.Visible = bShow
        Me.PageStartBox.Visible = bShow
        Me.chkPageEnd.Visible = bShow
        Me.PageEndBox.Visible = bShow
        Me.AdviseRppLabel.Visible = bShow

        If bShow = True Then
            Me.NameBox.Text = ro(Me.MainBrowser.Url.OriginalString)
            Me.PageStartBox.Text = gr(Me.MainBrowser.Url.OriginalString)
            Me.PageEndBox.Text = String.Empty
            Me.NavigateAddressBox.Text = Me.MainBrowser.Url.AbsoluteUri
        Else
            Me.NameBox.Clear()
            Me.PageStartBox.Clear()
            Me.PageEndBox.Clear()
        End If

        ' Unchecked boxes stay read-only, so the prefilled values are used as they are.
        Me.PageStartBox.ReadOnly = Not Me.PageStartCheck.Checked
        Me.PageEndBox.ReadOnly = Not Me.chkPageEnd.Checked

        ' Overrides the PageEndBox text set above: while unchecked it always holds the
        ' placeholder, which AddButton_Click treats as no end page.
        If Me.chkPageEnd.Checked Then
            Me.PageEndBox.Text = String.Empty
        Else
            Me.PageEndBox.Text = "Ȱ "
        End If

        If bShow Then
            ' The add button stays disabled until the first tick of this timer enables it.
            Me.tmrReadyAnimation.Start()
        Else
            ' Restores the colour in case the controls are hidden in the middle of a blink.
            Me.AddButton.BackColor = Me.m_AddButtonColor
            Me.tmrReadyAnimation.Stop()
        End If

        Application.DoEvents()
    End Sub

    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' Checks run in order and stop at the first failure, focusing the offending box.
        If Me.NameBox.Text.Trim = String.Empty Or Me.NameBox.Text.StartsWith("------") Then
            MsgBox("  ȵǾ ֽϴ.", MsgBoxStyle.OkOnly)
            Me.NameBox.Focus()
            Exit Sub
        End If

        ' Start page must be numeric and above zero; MaxLength 6 caps it at 999999, so
        ' Convert.ToInt32 cannot overflow.
        If IsNumeric(Me.PageStartBox.Text) = False Then
            MsgBox("  ȵǾ ֽϴ.", MsgBoxStyle.OkOnly)
            Me.PageStartBox.Focus()
            Exit Sub
        Else
            If Convert.ToInt32(Me.PageStartBox.Text) <= 0 Then
                MsgBox("  ȵǾ ֽϴ.", MsgBoxStyle.OkOnly)
                Me.PageStartBox.Focus()
                Exit Sub
            End If
        End If

        ' The end page is only validated when the lowercased, trimmed text differs from the
        ' placeholder, lowercased and trimmed alike.
        If Me.PageEndBox.Text.ToLower.Trim <> "ȱ" Then
            If IsNumeric(Me.PageEndBox.Text) = False Then
                MsgBox("   ȵǾ ֽϴ.", MsgBoxStyle.OkOnly)
                Me.PageEndBox.Focus()
                Exit Sub
            Else
                If Convert.ToInt32(Me.PageEndBox.Text) <= 0 Then
                    MsgBox("   ȵǾ ֽϴ.", MsgBoxStyle.OkOnly)
                    Me.PageEndBox.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Only applies when both are numbers. For example, start 5 and end 3 is rejected, while
        ' start 5 and end 5 passes.
        If IsNumeric(Me.PageStartBox.Text) = True AndAlso IsNumeric(Me.PageEndBox.Text) = True Then
            If Convert.ToInt32(Me.PageEndBox.Text) < Convert.ToInt32(Me.PageStartBox.Text) Then
                MsgBox("     ȵǾ ֽϴ.", MsgBoxStyle.OkOnly)
                Me.PageEndBox.Focus()
                Exit Sub
            End If
        End If

        ' The folder is named to the minute, so two adds within the same minute share one folder.
        Me.SaveFolder = Application.StartupPath & "\" & Now.ToString("yy_MM_dd_HHmm")
        If Directory.Exists(Me.SaveFolder) = False Then
            Directory.CreateDirectory(Me.SaveFolder)
        End If

        ' The file name is the trimmed name, an underscore, gr of the address and ".htm";
        ' SavePageImage deletes any existing file with that name first.
        Me.SaveFolder = Me.SaveFolder & "\" & Me.NameBox.Text.Trim & "_" & gr(Me.MainBrowser.Url.OriginalString) & ".htm"
        Me.SavePageImage(Me.SaveFolder)

        ' gr gets the lowercased body, but PageHtml keeps the original casing.
        gr(Me.MainBrowser.Document.Body.InnerHtml.ToLower, Me.MatchCount)
        Me.PageHtml = Me.MainBrowser.Document.Body.InnerHtml
        Me.PageStart = Me.PageStartBox.Text.Trim
        Me.PageEnd = Me.PageEndBox.Text.Trim
        Me.CurrentUrl = Me.MainBrowser.Url.OriginalString
        ' Sends the browser back to gx before hiding, so the next show starts from there.
        Me.NavigatePage(gx)

        ' Hide rather than Close keeps the form and its result fields readable afterwards.
        Me.Hide()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.MainBrowser.Stop()
        ' Clears results first, so a cancel always reports nothing chosen even if navigation fails
        ' below.
        Me.ResetResult()

        Try

            ' Skips navigation when already at gx, with or without a trailing slash; any
            ' exception, such as a missing Url, is ignored.
            If Me.MainBrowser.Url.OriginalString <> gx() And Me.MainBrowser.Url.OriginalString <> (gx() & "/") Then
                Me.NavigatePage(gx)
            End If

        Catch ex As Exception

        End Try

        Me.Hide()
    End Sub

    ''' <summary>
    ''' True when rp accepts the lowercased body and gr reports a positive value through its second
    ''' argument. If there is no document, body or HTML it returns True, but MainTimer_Tick only
    ''' calls it after checking the body exists.
    ''' </summary>
    Private Function IsResultPage() As Boolean
        If Me.MainBrowser.Document IsNot Nothing AndAlso Me.MainBrowser.Document.Body IsNot Nothing AndAlso Me.MainBrowser.Document.Body.InnerHtml IsNot Nothing Then
            Dim nLastPageNumber As Integer = 0

            gr(Me.MainBrowser.Document.Body.InnerHtml.ToLower, nLastPageNumber)

            If rp(Me.MainBrowser.Document.Body.InnerHtml.ToLower) = True AndAlso nLastPageNumber > 0 Then
                Return True
            Else
                Return False
            End If

        Else
            Return True
        End If
    End Function

    Private Sub MainTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainTimer.Tick
        Try
            ' Stopped on entry so a slow tick cannot overlap the next. It is restarted at the end
            ' only if no listing page was found; an exception also leaves it stopped until the
            ' next DocumentCompleted.
            Me.MainTimer.Stop()

            If Me.MainBrowser.ReadyState = WebBrowserReadyState.Complete Then

                If Me.MainBrowser.Document IsNot Nothing Then

                    If Me.MainBrowser.Document.Body IsNot Nothing AndAlso Me.MainBrowser.Document.Body.InnerHtml IsNot Nothing Then

                        ' The body must contain he before IsResultPage is consulted.
                        If (Me.MainBrowser.Document.Body.InnerHtml.ToLower.IndexOf(he) >= 0) Then

                            If Me.IsResultPage() = True Then
                                Me.ShowAddControls(True)
                                Exit Sub
                            Else
                                Me.ShowAddControls(False)
                            End If
                        Else
                            Me.ShowAddControls(False)
                        End If
                    End If
                End If

            Else
                ' While the page is still loading, if the body already contains he, loading is
                ' stopped and the page is checked without waiting for completion.
                If Me.MainBrowser.Document IsNot Nothing AndAlso Me.MainBrowser.Document.Body IsNot Nothing AndAlso Me.MainBrowser.Document.Body.InnerHtml IsNot Nothing AndAlso Me.MainBrowser.Document.Body.InnerHtml.ToLower.IndexOf(he) >= 0 Then
                    Me.MainBrowser.Stop()

                    If Me.IsResultPage() = True Then
                        Me.ShowAddControls(True)
                        Application.DoEvents()
                        Exit Sub
                    End If

                End If
            End If

            ' Keeps polling at the designer interval of 300 ms.
            Me.MainTimer.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BrowserForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.MainBrowser.Width = Me.Width - 15

        If Me.BrowserToolCheck.Checked = True Then
            Me.BrowserToolGroup.Visible = True
            ' With the toolbar visible, the browser sits below it and loses the toolbar's height;
            ' the margin is 35 instead of 40.
            Me.MainBrowser.Top = Me.BrowserToolGroup.Bottom + 5
            Me.MainBrowser.Height = Me.Height - Me.MainGroup.Height - Me.FooterStrip.Height - Me.BrowserToolGroup.Height - 35
        Else
            Me.BrowserToolGroup.Visible = False
            Me.MainBrowser.Top = Me.MainGroup.Bottom + 5
            Me.MainBrowser.Height = Me.Height - Me.MainGroup.Height - Me.FooterStrip.Height - 40
        End If
    End Sub

    Private Sub BrowserForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Runs on each show. Unchecking the boxes fires their CheckedChanged handlers only if they
        ' were checked, and those handlers refill the page boxes.
        Me.AddButton.BackColor = Me.m_AddButtonColor
        Me.PageStartCheck.Checked = False
        Me.chkPageEnd.Checked = False
        Me.AddButton.Enabled = False
        Me.ResetResult()
    End Sub

    Private Sub ResetResult()
        Me.CurrentUrl = String.Empty
        Me.MatchCount = -1
        Me.PageHtml = String.Empty
        Me.PageStart = String.Empty
        Me.PageEnd = String.Empty
    End Sub

    Private Sub MainBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles MainBrowser.DocumentCompleted
        If e.Url.OriginalString.ToLower.IndexOf(gx.Replace("http://", String.Empty) & "/") >= 0 Then
            Me.MainTimer.Enabled = True
            Me.SetStatusText(String.Empty)
            Application.DoEvents()
        End If
    End Sub

    Private Sub MainBrowser_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles MainBrowser.Navigating

        ' Both branches hide the inputs when the browser heads to a site page; once the button is
        ' enabled, they are hidden only if a name has been filled in.
        If Me.AddButton.Enabled = False Then
            If e.Url.OriginalString.StartsWith(gx() & "/") Then
                Me.SetStatusText(" ...")
                Me.AddButton.Enabled = False
                Me.ShowAddControls(False)
            End If

        Else
            If Me.NameBox.Text <> String.Empty AndAlso e.Url.OriginalString.StartsWith(gx() & "/") Then
                Me.SetStatusText(" ...")
                Me.AddButton.Enabled = False
                Me.ShowAddControls(False)
            End If
        End If
    End Sub

    Public Sub SetStatusText(ByVal szText As String)

        ' Invoke blocks the calling thread until the label is updated on the UI thread.
        If Me.FooterStrip.InvokeRequired = True Then
            Dim d As New StatusCallback(AddressOf Me.SetStatusText)
            Me.Invoke(d, New Object() {szText})
        Else
            SyncLock Me.SyncRoot
                ' Text is clipped to 255 characters; a 300-character message shows its first 255.
                If szText.Length >= 255 Then
                    Me.MainStatusLabel.Text = szText.Substring(0, 255)
                Else
                    Me.MainStatusLabel.Text = szText
                End If

            End SyncLock
        End If
    End Sub

    Private Sub PageStartCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageStartCheck.CheckedChanged
        Me.PageStartBox.ReadOnly = Not Me.PageStartCheck.Checked
        ' Checking clears the box for typing; unchecking puts back gr of the current address.
        If Me.PageStartCheck.Checked = True Then
            Me.PageStartBox.Text = String.Empty
            Me.PageStartBox.Focus()
        Else
            Me.PageStartBox.Text = gr(Me.MainBrowser.Url.OriginalString)
        End If
    End Sub

    Private Sub chkPageEnd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPageEnd.CheckedChanged
        Me.PageEndBox.ReadOnly = Not Me.chkPageEnd.Checked
        ' Unchecking puts back the placeholder, meaning no end page.
        If Me.chkPageEnd.Checked = True Then
            Me.PageEndBox.Text = String.Empty
            Me.PageEndBox.Focus()
        Else
            Me.PageEndBox.Text = "Ȱ "
        End If
    End Sub

    ''' <summary>
    ''' Lets through top-row and numpad digits, Backspace, Delete, Left, Right, Home and End; every
    ''' other key press is suppressed.
    ''' </summary>
    Private Sub PageBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PageEndBox.KeyDown, PageStartBox.KeyDown

        If e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9 Then
            Exit Sub
        End If

        If e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then
            Exit Sub
        End If

        e.SuppressKeyPress = True
    End Sub

    Private Sub tmrReadyAnimation_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReadyAnimation.Tick
        ' Static, so the count survives between ticks.
        Static nBlinkCount As Integer

        ' The first tick only enables the button and switches to fast blinking; later ticks do the
        ' blinking.
        If Me.AddButton.Enabled = False Then
            Me.AddButton.Enabled = True
            ' Disabling and re-enabling restarts the countdown with the new 200 ms interval.
            Me.tmrReadyAnimation.Enabled = False
            Me.tmrReadyAnimation.Interval = 200
            Me.m_AddButtonColor = Me.AddButton.BackColor
            nBlinkCount = 0
            Me.tmrReadyAnimation.Enabled = True
        Else
            nBlinkCount += 1
            ' Odd ticks are yellow and even ticks the saved colour. After 10 ticks (five flashes,
            ' about two seconds) the count is even, so the button ends in its normal colour.
            If nBlinkCount Mod 2 = 1 Then
                Me.AddButton.BackColor = System.Drawing.Color.Yellow
            Else
                Me.AddButton.BackColor = Me.m_AddButtonColor
            End If

            If nBlinkCount >= 10 Then
                Me.tmrReadyAnimation.Enabled = False
                ' Restores the slower interval for the next start from ShowAddControls.
                Me.tmrReadyAnimation.Interval = 2000
            End If

        End If
    End Sub

    Private Sub OnActivexEvent(ByVal sender As Object, ByRef arg1 As Object, ByRef arg2 As Object, ByRef arg3 As Object, ByRef bCancel As Boolean)
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        Me.MainBrowser.Refresh()
    End Sub

    Private Sub BrowserToolCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowserToolCheck.CheckedChanged
        ' Runs the resize layout again to show or hide the toolbar.
        Me.BrowserForm_Resize(Nothing, Nothing)
    End Sub

    Private Sub NavBackButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavBackButton.Click
        Me.MainBrowser.GoBack()
    End Sub

    Private Sub NavForwardButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavForwardButton.Click
        Me.MainBrowser.GoForward()
    End Sub

    Private Sub UrlGoButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UrlGoButton.Click
        If Me.NavigateAddressBox.Text.Trim <> String.Empty Then
            If Me.NavigateAddressBox.Text.ToLower.StartsWith("http://") = False Then
                Me.NavigateAddressBox.Text = "http://" & Me.NavigateAddressBox.Text.Trim
            End If
            Me.NavigatePage(Me.NavigateAddressBox.Text.Trim)
        End If
    End Sub

    Private Sub NavigateAddressBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NavigateAddressBox.KeyDown
        ' Enter in the address box acts like the go button.
        If e.KeyCode = Keys.Return Then
            Me.UrlGoButton_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub UrlHomeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UrlHomeButton.Click
        Me.NavigatePage(gx)
    End Sub

    ''' <summary>
    ''' Sizes the browser to the body's full scroll area, plus the two system metric values, so the
    ''' whole page is laid out. OleDraw then paints the control into a bitmap the size of that area,
    ''' and the bitmap is saved. Any exception is swallowed and empties SaveFolder, as no file was
    ''' written. Either way the bitmap is released and the browser goes back to its place and size.
    ''' </summary>
    Private Sub SavePageImage(ByVal fileName As String)
        Dim browserBounds As System.Drawing.Rectangle = Me.MainBrowser.Bounds
        Dim capBitmap As System.Drawing.Bitmap = Nothing
        Dim g As Drawing.Graphics = Nothing

        Try
            If IO.File.Exists(fileName) = True Then
                IO.File.Delete(fileName)
            End If

            Dim scrollWidth As Integer = GetSystemMetrics(2)
            Dim scrollHeight As Integer = GetSystemMetrics(10)

            Me.MainBrowser.Left = 0
            Me.MainBrowser.Top = 0

            Me.MainBrowser.Width = Me.MainBrowser.Document.Body.ScrollRectangle.Width + scrollWidth
            Me.MainBrowser.Height = Me.MainBrowser.Document.Body.ScrollRectangle.Height + scrollHeight
            Dim pageRect As New System.Drawing.Rectangle(0, 0, Me.MainBrowser.Document.Body.ScrollRectangle.Width, Me.MainBrowser.Document.Body.ScrollRectangle.Height)

            capBitmap = New System.Drawing.Bitmap(Me.MainBrowser.Document.Body.ScrollRectangle.Width, Me.MainBrowser.Document.Body.ScrollRectangle.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            g = Drawing.Graphics.FromImage(capBitmap)
            Dim wbHdc As IntPtr = g.GetHdc()
            ' GetIUnknownForObject adds a reference, which the Release call below balances.
            Dim browserUnknown As IntPtr = System.Runtime.InteropServices.Marshal.GetIUnknownForObject(Me.MainBrowser.ActiveXInstance)

            OleDraw(browserUnknown, 1, CInt(wbHdc), pageRect)
            System.Runtime.InteropServices.Marshal.Release(browserUnknown)

            ' The HDC must go back to the Graphics before it is disposed and the bitmap saved, so
            ' the drawing lands in the bitmap.
            g.ReleaseHdc(wbHdc)
            g.Dispose()

            capBitmap.Save(fileName)
        Catch ex As Exception
            Me.SaveFolder = String.Empty
        Finally
            ' Disposing the Graphics also hands back a device context still taken from it.
            If g IsNot Nothing Then g.Dispose()
            If capBitmap IsNot Nothing Then capBitmap.Dispose()
            Me.MainBrowser.Bounds = browserBounds
        End Try

    End Sub

End Class
