<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuiOTPList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuiOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuiOnlineHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbOTPList = New System.Windows.Forms.ComboBox()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsiDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiOTPList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsiOTPSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsiCopyCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsiOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.niconMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.flpMain = New System.Windows.Forms.FlowLayoutPanel()
        Me.mnuiDonate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain.SuspendLayout()
        Me.cmsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.ツールTToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(399, 24)
        Me.mnuMain.TabIndex = 24
        Me.mnuMain.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuiOTPList, Me.ToolStripMenuItem1, Me.mnuiExit})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        'mnuiOTPList
        '
        Me.mnuiOTPList.Name = "mnuiOTPList"
        Me.mnuiOTPList.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuiOTPList.Size = New System.Drawing.Size(182, 22)
        Me.mnuiOTPList.Text = "OTP一覧(&L)..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 6)
        '
        'mnuiExit
        '
        Me.mnuiExit.Name = "mnuiExit"
        Me.mnuiExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuiExit.Size = New System.Drawing.Size(182, 22)
        Me.mnuiExit.Text = "終了(&X)"
        '
        'ツールTToolStripMenuItem
        '
        Me.ツールTToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuiOption})
        Me.ツールTToolStripMenuItem.Name = "ツールTToolStripMenuItem"
        Me.ツールTToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ツールTToolStripMenuItem.Text = "ツール(&T)"
        '
        'mnuiOption
        '
        Me.mnuiOption.Name = "mnuiOption"
        Me.mnuiOption.Size = New System.Drawing.Size(152, 22)
        Me.mnuiOption.Text = "オプション(&O)..."
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuiOnlineHelp, Me.ToolStripMenuItem5, Me.mnuiDonate, Me.ToolStripMenuItem6, Me.mnuiAbout})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnuiOnlineHelp
        '
        Me.mnuiOnlineHelp.Name = "mnuiOnlineHelp"
        Me.mnuiOnlineHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuiOnlineHelp.Size = New System.Drawing.Size(192, 22)
        Me.mnuiOnlineHelp.Text = "オンラインヘルプ(&H)..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(189, 6)
        '
        'mnuiAbout
        '
        Me.mnuiAbout.Name = "mnuiAbout"
        Me.mnuiAbout.Size = New System.Drawing.Size(192, 22)
        Me.mnuiAbout.Text = "バージョン情報(&A)..."
        '
        'cmbOTPList
        '
        Me.cmbOTPList.BackColor = System.Drawing.Color.White
        Me.cmbOTPList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOTPList.FormattingEnabled = True
        Me.cmbOTPList.Location = New System.Drawing.Point(12, 27)
        Me.cmbOTPList.Name = "cmbOTPList"
        Me.cmbOTPList.Size = New System.Drawing.Size(375, 20)
        Me.cmbOTPList.TabIndex = 26
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsiDisplay, Me.cmsiOTPList, Me.ToolStripMenuItem2, Me.cmsiOTPSelect, Me.cmsiCopyCode, Me.ToolStripMenuItem3, Me.cmsiOption, Me.ToolStripMenuItem4, Me.cmsiExit})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.Size = New System.Drawing.Size(146, 154)
        '
        'cmsiDisplay
        '
        Me.cmsiDisplay.Name = "cmsiDisplay"
        Me.cmsiDisplay.Size = New System.Drawing.Size(145, 22)
        Me.cmsiDisplay.Text = "表示(&D)"
        '
        'cmsiOTPList
        '
        Me.cmsiOTPList.Name = "cmsiOTPList"
        Me.cmsiOTPList.Size = New System.Drawing.Size(145, 22)
        Me.cmsiOTPList.Text = "OTP一覧(&L)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(142, 6)
        '
        'cmsiOTPSelect
        '
        Me.cmsiOTPSelect.Name = "cmsiOTPSelect"
        Me.cmsiOTPSelect.Size = New System.Drawing.Size(145, 22)
        Me.cmsiOTPSelect.Text = "OTP選択(&S)"
        '
        'cmsiCopyCode
        '
        Me.cmsiCopyCode.Name = "cmsiCopyCode"
        Me.cmsiCopyCode.Size = New System.Drawing.Size(145, 22)
        Me.cmsiCopyCode.Text = "OTPをコピー(&C)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(142, 6)
        '
        'cmsiOption
        '
        Me.cmsiOption.Name = "cmsiOption"
        Me.cmsiOption.Size = New System.Drawing.Size(145, 22)
        Me.cmsiOption.Text = "オプション(&O)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(142, 6)
        '
        'cmsiExit
        '
        Me.cmsiExit.Name = "cmsiExit"
        Me.cmsiExit.Size = New System.Drawing.Size(145, 22)
        Me.cmsiExit.Text = "終了(&X)"
        '
        'niconMain
        '
        Me.niconMain.ContextMenuStrip = Me.cmsMain
        Me.niconMain.Icon = CType(resources.GetObject("niconMain.Icon"), System.Drawing.Icon)
        Me.niconMain.Text = "G's OTP"
        Me.niconMain.Visible = True
        '
        'flpMain
        '
        Me.flpMain.AutoSize = True
        Me.flpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpMain.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMain.Location = New System.Drawing.Point(12, 53)
        Me.flpMain.Margin = New System.Windows.Forms.Padding(9)
        Me.flpMain.Name = "flpMain"
        Me.flpMain.Size = New System.Drawing.Size(0, 0)
        Me.flpMain.TabIndex = 28
        '
        'mnuiDonate
        '
        Me.mnuiDonate.Name = "mnuiDonate"
        Me.mnuiDonate.Size = New System.Drawing.Size(192, 22)
        Me.mnuiDonate.Text = "寄付について(&D)..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(189, 6)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(399, 174)
        Me.Controls.Add(Me.flpMain)
        Me.Controls.Add(Me.cmbOTPList)
        Me.Controls.Add(Me.mnuMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "GenOTP"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.cmsMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuiOTPList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツールTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuiOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbOTPList As System.Windows.Forms.ComboBox
    Friend WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsiDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiOTPSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiCopyCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsiOTPList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents niconMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents flpMain As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents mnuiOnlineHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuiDonate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator

End Class
