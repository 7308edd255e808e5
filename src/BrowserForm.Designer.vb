Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrowserForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrowserForm))
        Me.AdviseLabel = New System.Windows.Forms.Label
        Me.AddButton = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.MainTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FooterStrip = New System.Windows.Forms.StatusStrip
        Me.MainStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainGroup = New System.Windows.Forms.GroupBox
        Me.AdviseRppLabel = New System.Windows.Forms.Label
        Me.HiddenCheck = New System.Windows.Forms.CheckBox
        Me.BrowserToolCheck = New System.Windows.Forms.CheckBox
        Me.PageEndBox = New System.Windows.Forms.TextBox
        Me.PageStartBox = New System.Windows.Forms.TextBox
        Me.chkPageEnd = New System.Windows.Forms.CheckBox
        Me.PageStartCheck = New System.Windows.Forms.CheckBox
        Me.NameBox = New System.Windows.Forms.TextBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.NavForwardButton = New System.Windows.Forms.Button
        Me.NavBackButton = New System.Windows.Forms.Button
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.tmrReadyAnimation = New System.Windows.Forms.Timer(Me.components)
        Me.BrowserToolGroup = New System.Windows.Forms.GroupBox
        Me.UrlHomeButton = New System.Windows.Forms.Button
        Me.UrlGoButton = New System.Windows.Forms.Button
        Me.NavigateAddressBox = New System.Windows.Forms.TextBox
        Me.HintLabel = New System.Windows.Forms.Label
        Me.MainBrowser = New System.Windows.Forms.WebBrowser
        Me.FooterStrip.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        Me.BrowserToolGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAdvise
        '
        Me.AdviseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdviseLabel.ForeColor = System.Drawing.Color.Blue
        Me.AdviseLabel.Location = New System.Drawing.Point(9, 24)
        Me.AdviseLabel.Name = "lblAdvise"
        Me.AdviseLabel.Size = New System.Drawing.Size(636, 44)
        Me.AdviseLabel.TabIndex = 0
        Me.AdviseLabel.Text = "   ߰Ϸ     ̵ ϴ. Ͻ  Ǵ иŷũ  ɷ   д븦 ̵Ͻñ ٶϴ. "
        '
        'cmdAdd
        '
        Me.AddButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(725, 17)
        Me.AddButton.Name = "cmdAdd"
        Me.AddButton.Size = New System.Drawing.Size(90, 63)
        Me.AddButton.TabIndex = 61
        Me.AddButton.Text = "߰"
        Me.AddButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.Location = New System.Drawing.Point(821, 17)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(115, 63)
        Me.cmdCancel.TabIndex = 63
        Me.cmdCancel.Text = "ݱ"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'tmrMain
        '
        Me.MainTimer.Interval = 300
        '
        'stsMain
        '
        Me.FooterStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainStatusLabel, Me.ToolStripStatusLabel1})
        Me.FooterStrip.Location = New System.Drawing.Point(0, 532)
        Me.FooterStrip.Name = "stsMain"
        Me.FooterStrip.Size = New System.Drawing.Size(989, 22)
        Me.FooterStrip.SizingGrip = False
        Me.FooterStrip.Stretch = False
        Me.FooterStrip.TabIndex = 64
        Me.FooterStrip.Text = "StatusStrip1"
        '
        'slbMain
        '
        Me.MainStatusLabel.Name = "slbMain"
        Me.MainStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'gpMain
        '
        Me.MainGroup.Controls.Add(Me.AdviseRppLabel)
        Me.MainGroup.Controls.Add(Me.HiddenCheck)
        Me.MainGroup.Controls.Add(Me.BrowserToolCheck)
        Me.MainGroup.Controls.Add(Me.PageEndBox)
        Me.MainGroup.Controls.Add(Me.PageStartBox)
        Me.MainGroup.Controls.Add(Me.chkPageEnd)
        Me.MainGroup.Controls.Add(Me.PageStartCheck)
        Me.MainGroup.Controls.Add(Me.NameBox)
        Me.MainGroup.Controls.Add(Me.NameLabel)
        Me.MainGroup.Controls.Add(Me.AdviseLabel)
        Me.MainGroup.Controls.Add(Me.cmdCancel)
        Me.MainGroup.Controls.Add(Me.AddButton)
        Me.MainGroup.Location = New System.Drawing.Point(4, 1)
        Me.MainGroup.Name = "gpMain"
        Me.MainGroup.Size = New System.Drawing.Size(980, 87)
        Me.MainGroup.TabIndex = 65
        Me.MainGroup.TabStop = False
        '
        'lblAdviseRPP
        '
        Me.AdviseRppLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdviseRppLabel.ForeColor = System.Drawing.Color.Blue
        Me.AdviseRppLabel.Location = New System.Drawing.Point(7, 59)
        Me.AdviseRppLabel.Name = "lblAdviseRPP"
        Me.AdviseRppLabel.Size = New System.Drawing.Size(450, 22)
        Me.AdviseRppLabel.TabIndex = 74
        Me.AdviseRppLabel.Text = "     Ϸ , ׹   ִ  ̶ ϴ. "
        '
        'CheckBox1
        '
        Me.HiddenCheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.HiddenCheck.Image = CType(resources.GetObject("CheckBox1.Image"), System.Drawing.Image)
        Me.HiddenCheck.Location = New System.Drawing.Point(942, 51)
        Me.HiddenCheck.Name = "CheckBox1"
        Me.HiddenCheck.Size = New System.Drawing.Size(31, 29)
        Me.HiddenCheck.TabIndex = 73
        Me.HiddenCheck.UseVisualStyleBackColor = True
        Me.HiddenCheck.Visible = False
        '
        'chkBrowserTool
        '
        Me.BrowserToolCheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.BrowserToolCheck.Image = CType(resources.GetObject("chkBrowserTool.Image"), System.Drawing.Image)
        Me.BrowserToolCheck.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BrowserToolCheck.Location = New System.Drawing.Point(942, 17)
        Me.BrowserToolCheck.Name = "chkBrowserTool"
        Me.BrowserToolCheck.Size = New System.Drawing.Size(31, 29)
        Me.BrowserToolCheck.TabIndex = 72
        Me.BrowserToolCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BrowserToolCheck.UseVisualStyleBackColor = True
        '
        'txtPageEnd
        '
        Me.PageEndBox.Location = New System.Drawing.Point(652, 30)
        Me.PageEndBox.MaxLength = 6
        Me.PageEndBox.Name = "txtPageEnd"
        Me.PageEndBox.Size = New System.Drawing.Size(60, 26)
        Me.PageEndBox.TabIndex = 69
        '
        'txtPageStart
        '
        Me.PageStartBox.Location = New System.Drawing.Point(449, 30)
        Me.PageStartBox.MaxLength = 6
        Me.PageStartBox.Name = "txtPageStart"
        Me.PageStartBox.Size = New System.Drawing.Size(60, 26)
        Me.PageStartBox.TabIndex = 67
        '
        'chkPageEnd
        '
        Me.chkPageEnd.AutoSize = True
        Me.chkPageEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPageEnd.ForeColor = System.Drawing.Color.Blue
        Me.chkPageEnd.Location = New System.Drawing.Point(538, 30)
        Me.chkPageEnd.Name = "chkPageEnd"
        Me.chkPageEnd.Size = New System.Drawing.Size(111, 26)
        Me.chkPageEnd.TabIndex = 71
        Me.chkPageEnd.Text = "  Ȱ ù?"
        Me.chkPageEnd.UseVisualStyleBackColor = True
        '
        'chkPageStart
        '
        Me.PageStartCheck.AutoSize = True
        Me.PageStartCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageStartCheck.ForeColor = System.Drawing.Color.Blue
        Me.PageStartCheck.Location = New System.Drawing.Point(327, 30)
        Me.PageStartCheck.Name = "chkPageStart"
        Me.PageStartCheck.Size = New System.Drawing.Size(116, 26)
        Me.PageStartCheck.TabIndex = 70
        Me.PageStartCheck.Text = "  ׹° ?"
        Me.PageStartCheck.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.NameBox.Location = New System.Drawing.Point(67, 30)
        Me.NameBox.MaxLength = 64
        Me.NameBox.Name = "txtName"
        Me.NameBox.Size = New System.Drawing.Size(241, 26)
        Me.NameBox.TabIndex = 65
        '
        'lblName
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.ForeColor = System.Drawing.Color.Blue
        Me.NameLabel.Location = New System.Drawing.Point(5, 30)
        Me.NameLabel.Name = "lblName"
        Me.NameLabel.Size = New System.Drawing.Size(60, 22)
        Me.NameLabel.TabIndex = 64
        Me.NameLabel.Text = "Ը : "
        '
        'cmdNavForward
        '
        Me.NavForwardButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavForwardButton.Image = CType(resources.GetObject("cmdNavForward.Image"), System.Drawing.Image)
        Me.NavForwardButton.Location = New System.Drawing.Point(898, 15)
        Me.NavForwardButton.Name = "cmdNavForward"
        Me.NavForwardButton.Size = New System.Drawing.Size(74, 28)
        Me.NavForwardButton.TabIndex = 74
        Me.NavForwardButton.UseVisualStyleBackColor = True
        '
        'cmdNavBack
        '
        Me.NavBackButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavBackButton.Image = CType(resources.GetObject("cmdNavBack.Image"), System.Drawing.Image)
        Me.NavBackButton.Location = New System.Drawing.Point(756, 15)
        Me.NavBackButton.Name = "cmdNavBack"
        Me.NavBackButton.Size = New System.Drawing.Size(74, 28)
        Me.NavBackButton.TabIndex = 73
        Me.NavBackButton.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.RefreshButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.RefreshButton.Location = New System.Drawing.Point(836, 15)
        Me.RefreshButton.Name = "Button1"
        Me.RefreshButton.Size = New System.Drawing.Size(56, 28)
        Me.RefreshButton.TabIndex = 72
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'tmrReadyAnimation
        '
        Me.tmrReadyAnimation.Interval = 2000
        '
        'gpBrowserTool
        '
        Me.BrowserToolGroup.Controls.Add(Me.UrlHomeButton)
        Me.BrowserToolGroup.Controls.Add(Me.UrlGoButton)
        Me.BrowserToolGroup.Controls.Add(Me.NavigateAddressBox)
        Me.BrowserToolGroup.Controls.Add(Me.HintLabel)
        Me.BrowserToolGroup.Controls.Add(Me.NavForwardButton)
        Me.BrowserToolGroup.Controls.Add(Me.RefreshButton)
        Me.BrowserToolGroup.Controls.Add(Me.NavBackButton)
        Me.BrowserToolGroup.Location = New System.Drawing.Point(5, 82)
        Me.BrowserToolGroup.Name = "gpBrowserTool"
        Me.BrowserToolGroup.Size = New System.Drawing.Size(980, 49)
        Me.BrowserToolGroup.TabIndex = 75
        Me.BrowserToolGroup.TabStop = False
        '
        'cmdUrlHome
        '
        Me.UrlHomeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UrlHomeButton.Image = CType(resources.GetObject("cmdUrlHome.Image"), System.Drawing.Image)
        Me.UrlHomeButton.Location = New System.Drawing.Point(694, 15)
        Me.UrlHomeButton.Name = "cmdUrlHome"
        Me.UrlHomeButton.Size = New System.Drawing.Size(56, 28)
        Me.UrlHomeButton.TabIndex = 78
        Me.UrlHomeButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.UrlHomeButton.UseVisualStyleBackColor = True
        '
        'cmdUrlGo
        '
        Me.UrlGoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UrlGoButton.Image = CType(resources.GetObject("cmdUrlGo.Image"), System.Drawing.Image)
        Me.UrlGoButton.Location = New System.Drawing.Point(632, 15)
        Me.UrlGoButton.Name = "cmdUrlGo"
        Me.UrlGoButton.Size = New System.Drawing.Size(56, 28)
        Me.UrlGoButton.TabIndex = 77
        Me.UrlGoButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.UrlGoButton.UseVisualStyleBackColor = True
        '
        'txtNavigateAddress
        '
        Me.NavigateAddressBox.Location = New System.Drawing.Point(86, 16)
        Me.NavigateAddressBox.MaxLength = 2048
        Me.NavigateAddressBox.Name = "txtNavigateAddress"
        Me.NavigateAddressBox.Size = New System.Drawing.Size(540, 26)
        Me.NavigateAddressBox.TabIndex = 76
        '
        'Label1
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Blue
        Me.HintLabel.Location = New System.Drawing.Point(6, 16)
        Me.HintLabel.Name = "Label1"
        Me.HintLabel.Size = New System.Drawing.Size(82, 22)
        Me.HintLabel.TabIndex = 75
        Me.HintLabel.Text = " ּ : "
        '
        'wbMain
        '
        Me.MainBrowser.AllowWebBrowserDrop = False
        Me.MainBrowser.Location = New System.Drawing.Point(5, 137)
        Me.MainBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.MainBrowser.Name = "wbMain"
        Me.MainBrowser.ScriptErrorsSuppressed = True
        Me.MainBrowser.Size = New System.Drawing.Size(979, 385)
        Me.MainBrowser.TabIndex = 62
        Me.MainBrowser.WebBrowserShortcutsEnabled = False
        '
        'i
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(989, 554)
        Me.Controls.Add(Me.MainGroup)
        Me.Controls.Add(Me.BrowserToolGroup)
        Me.Controls.Add(Me.FooterStrip)
        Me.Controls.Add(Me.MainBrowser)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "i"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FooterStrip.ResumeLayout(False)
        Me.FooterStrip.PerformLayout()
        Me.MainGroup.ResumeLayout(False)
        Me.MainGroup.PerformLayout()
        Me.BrowserToolGroup.ResumeLayout(False)
        Me.BrowserToolGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AdviseLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents MainBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents MainTimer As System.Windows.Forms.Timer
    Friend WithEvents FooterStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MainStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PageEndBox As System.Windows.Forms.TextBox
    Friend WithEvents PageStartBox As System.Windows.Forms.TextBox
    Friend WithEvents NameBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents PageStartCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkPageEnd As System.Windows.Forms.CheckBox
    Friend WithEvents tmrReadyAnimation As System.Windows.Forms.Timer
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents NavForwardButton As System.Windows.Forms.Button
    Friend WithEvents NavBackButton As System.Windows.Forms.Button
    Friend WithEvents BrowserToolGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UrlGoButton As System.Windows.Forms.Button
    Friend WithEvents NavigateAddressBox As System.Windows.Forms.TextBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents BrowserToolCheck As System.Windows.Forms.CheckBox
    Friend WithEvents HiddenCheck As System.Windows.Forms.CheckBox
    Friend WithEvents UrlHomeButton As System.Windows.Forms.Button
    Friend WithEvents AdviseRppLabel As System.Windows.Forms.Label
End Class
