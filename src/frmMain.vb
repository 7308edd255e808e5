<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is False when the runtime finalizer calls this, and then no other
            ' managed object may be touched, so the container is released only on an explicit
            ' Dispose; components stays Nothing when no component ever needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally means the base Form still frees its window handle and event hooks
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' Owns the non-visual components added through the designer, so disposing it in Dispose
    ''' releases all of them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents slbMain As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents slbExtractMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdResetAll As System.Windows.Forms.Button
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents cmdOptions As System.Windows.Forms.Button
    Friend WithEvents txtYPIndexPageURL As System.Windows.Forms.TextBox
    Friend WithEvents cmdKeywordsAdd As System.Windows.Forms.Button
    Friend WithEvents cmdKeywordsClear As System.Windows.Forms.Button
    Friend WithEvents lblYPIndexPageURL As System.Windows.Forms.Label
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdLicense As System.Windows.Forms.Button
    Friend WithEvents cmdOpenExportFolder As System.Windows.Forms.Button
    Friend WithEvents colFirstIndexPage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpgInfoView As System.Windows.Forms.TabPage
    Friend WithEvents tpgGridView As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisplay As System.Windows.Forms.DataGridView
    Friend WithEvents tpgProxyList As System.Windows.Forms.TabPage
    Friend WithEvents dgvProxyList As System.Windows.Forms.DataGridView
    Friend WithEvents txtProxyListDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProxyOffline As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtProxyOnline As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents slbProxy As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtProxyTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdKeywordsFileAdd As System.Windows.Forms.Button
    Friend WithEvents cmdProxyListRefillProxies As System.Windows.Forms.Button
    Friend WithEvents cmdProxyListRemoveOffline As System.Windows.Forms.Button
    Friend WithEvents cmdProxyListUpdate As System.Windows.Forms.Button
    Friend WithEvents ofdRefillProxyList As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtProxyListFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents slbYPFreeRunner As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUrlBase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPageStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPageEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStartTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalRecords As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRecordsExtracted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRecordsExtractedUnique As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIndexPage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProxy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastAccessWorker As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastAccessTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSuccessCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFailCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSuccessRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProxyStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdProxyListRemoveSelectedProxy As System.Windows.Forms.Button
    Friend WithEvents colBusinessName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFullAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStreetAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLocality As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProvince As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPostalCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTelephone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebsite As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYPLink As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCategories As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServices As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLanguages As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHours As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLatitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLongitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRating As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReview As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUrlMap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebMobileFriendly As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUrlMobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebFlashBased As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebMetaKeywords As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWebMetaDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUrlFacebook As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWhoIsRegistrant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWhoIsRegistrantContact As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Each lock is its own private object created in a field initializer, which runs before the
    ''' constructor body, so a SyncLock on it can never meet Nothing (SyncLock on Nothing throws);
    ''' separate objects let unrelated critical sections run without blocking each other.
    ''' </summary>
    Private lockObject1 As Object = New Object()
    Private lockObject2 As Object = New Object()
    Private lockObject3 As Object = New Object()
    Private lockObject4 As Object = New Object()
    Private lockObject5 As Object = New Object()
    ''' <summary>
    ''' These form references are declared without New, so each stays Nothing until code assigns it
    ''' and must be checked or created before use.
    ''' </summary>
    Private objFrmLicense As LanlezaCore.frmLicense
    Private objFrmOptions As LanlezaCore.frmOptions
    Private objBrowserForm As BrowserForm
    Private objFrmAddKeywordsFile As LanlezaCore.frmAddkeywordsFile
    Private objFrmTrialEdition As LanlezaCore.frmTrialEdition
    ''' <summary>
    ''' ArrayList does no locking of its own, so any access from more than one thread has to be
    ''' wrapped in a SyncLock to keep adds and reads from interleaving.
    ''' </summary>
    Private itemList As System.Collections.ArrayList = New System.Collections.ArrayList()
    ''' <summary>
    ''' Both state objects are built with the form, so they exist from the start and are never
    ''' Nothing when the worker code first reads them.
    ''' </summary>
    Private objWorkerState As WorkerState = New WorkerState()
    Private objExtractState As ExtractState = New ExtractState()
    ''' <summary>
    ''' Thread fields stay Nothing until a Thread is created and assigned, so code that calls Join,
    ''' Abort or IsAlive on one has to handle the case where it was never started.
    ''' </summary>
    Private thread1 As System.Threading.Thread
    Private thread2 As System.Threading.Thread
    Private thread3 As System.Threading.Thread
    ''' <summary>
    ''' This array and the worker arrays below are declared without a size, so they are Nothing
    ''' until sized; nothing may index them before then.
    ''' </summary>
    Private workerThreads As System.Threading.Thread()
    Private thread4 As System.Threading.Thread
    Private thread5 As System.Threading.Thread
    Private thread6 As System.Threading.Thread
    ''' <summary>
    ''' An AutoResetEvent turns itself back to unsignalled after releasing a single waiter, so each
    ''' Set wakes exactly one WaitOne; two Sets with nobody waiting still count as one signal.
    ''' </summary>
    Private workerSignals As System.Threading.AutoResetEvent()
    ''' <summary>
    ''' Strings and statuses are kept in separate arrays of the same element types, so a slot in one
    ''' has to be written before the matching signal is set if a waiter is to read both
    ''' consistently.
    ''' </summary>
    Private workerResults As String()
    Private workerStatuses As LanlezaCore.modGlobal.HTTPINET_STATUS()
    ''' <summary>
    ''' Nothing until an AutoResetEvent is created and assigned; calling Set or WaitOne before that
    ''' throws a NullReferenceException.
    ''' </summary>
    Private httpSignal1 As System.Threading.AutoResetEvent
    ''' <summary>
    ''' Starting at String.Empty instead of Nothing means a read before any result is stored gives
    ''' an empty string, not a null reference.
    ''' </summary>
    Private httpResult1 As String = String.Empty
    Private httpStatus1 As LanlezaCore.modGlobal.HTTPINET_STATUS
    Private httpSignal2 As System.Threading.AutoResetEvent
    Private httpResult2 As String = String.Empty
    Private httpStatus2 As LanlezaCore.modGlobal.HTTPINET_STATUS
    ''' <summary>
    ''' A sixth lock object, kept apart from the other five so its critical section never waits on
    ''' theirs.
    ''' </summary>
    Private lockObject6 As Object = New Object()
    Private copyData As LanlezaCore.modGlobal.COPYDATASTRUCT
    ''' <summary>
    ''' Set to False explicitly, which is also the Boolean default.
    ''' </summary>
    Private blnFlag As Boolean = False

    ''' <summary>
    ''' Declare without Auto or Unicode marshals strings as ANSI, and the handle parameters here are
    ''' Integer rather than IntPtr; GetParent returns 0 when the window has no parent or owner.
    ''' </summary>
    Private Declare Function GetParent Lib "user32" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' The process id is written back through the ByRef argument, while the return value is the id
    ''' of the thread that created the window.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    ''' <summary>
    ''' wCmd picks the relation (next, previous, owner, child and so on) using the Win32 GW_
    ''' constants, and 0 comes back when no such window exists.
    ''' </summary>
    Private Declare Function GetWindow Lib "user32" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    ''' <summary>
    ''' A non-zero return is an open process handle that must be released with CloseHandle, or it
    ''' leaks for the life of the program; 0 means the open failed.
    ''' </summary>
    Private Declare Function OpenProcess Lib "KERNEL32.dll" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    ''' <summary>
    ''' Aliased to the ANSI entry point, which matches how Declare marshals the String arguments;
    ''' passing Nothing for either argument makes it a wildcard, and 0 comes back when no window
    ''' matches.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' The lpBuffer and dwBufferLength pair describes the option data; with IntPtr.Zero as
    ''' hInternet, WinINet applies the option to the process-wide settings rather than to one
    ''' session, and False signals failure.
    ''' </summary>
    Private Declare Function InternetSetOption Lib "wininet.dll" Alias "InternetSetOptionA" (ByVal hInternet As IntPtr, ByVal dwOption As Integer, ByVal lpBuffer As IntPtr, ByVal dwBufferLength As Integer) As Boolean

    ''' <summary>
    ''' InitializeComponent has to run first, because it creates every WithEvents control and the components
    ''' container; any code added after it can then safely reach those fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the controls that the code uses: the grid of chosen listing pages, the button that
    ''' opens the browser window and the status strip.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cmdKeywordsAdd = New System.Windows.Forms.Button()
        Me.dgvMain = New System.Windows.Forms.DataGridView()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUrlBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPageStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPageEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIndexPage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.slbMain = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdKeywordsAdd
        '
        Me.cmdKeywordsAdd.Location = New System.Drawing.Point(12, 12)
        Me.cmdKeywordsAdd.Name = "cmdKeywordsAdd"
        Me.cmdKeywordsAdd.Size = New System.Drawing.Size(100, 30)
        Me.cmdKeywordsAdd.TabIndex = 0
        Me.cmdKeywordsAdd.Text = "Add"
        Me.cmdKeywordsAdd.UseVisualStyleBackColor = True
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colName, Me.colUrlBase, Me.colPageStart, Me.colPageEnd, Me.colIndexPage})
        Me.dgvMain.Location = New System.Drawing.Point(12, 50)
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.Size = New System.Drawing.Size(776, 366)
        Me.dgvMain.TabIndex = 1
        Me.colId.HeaderText = "Id"
        Me.colId.Name = "colId"
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colUrlBase.HeaderText = "UrlBase"
        Me.colUrlBase.Name = "colUrlBase"
        Me.colPageStart.HeaderText = "PageStart"
        Me.colPageStart.Name = "colPageStart"
        Me.colPageEnd.HeaderText = "PageEnd"
        Me.colPageEnd.Name = "colPageEnd"
        Me.colIndexPage.HeaderText = "IndexPage"
        Me.colIndexPage.Name = "colIndexPage"
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slbMain})
        Me.stsMain.Name = "stsMain"
        Me.slbMain.Name = "slbMain"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.cmdKeywordsAdd)
        Me.Controls.Add(Me.dgvMain)
        Me.Controls.Add(Me.stsMain)
        Me.Name = "frmMain"
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = LanlezaCore.modGlobal.rn()
        objBrowserForm = New BrowserForm()
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.slbMain.Text = LanlezaCore.modGlobal.gx()
    End Sub

    ''' <summary>
    ''' Lets the user pick a listing page in the browser window; an empty CurrentUrl afterwards means
    ''' the window was closed without a choice.
    ''' </summary>
    Private Sub cmdKeywordsAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeywordsAdd.Click
        objBrowserForm.ShowDialog(Me)
        ' Mono leaves this window disabled when a dialog ends by hiding itself, as the browser window does.
        Me.Enabled = True

        If objBrowserForm.CurrentUrl <> String.Empty Then
            Me.dgvMain.Rows.Add(Me.dgvMain.Rows.Count + 1, LanlezaCore.modGlobal.ro(objBrowserForm.CurrentUrl), objBrowserForm.CurrentUrl, objBrowserForm.PageStart, objBrowserForm.PageEnd, objBrowserForm.MatchCount)
        End If
    End Sub
End Class
