' The main window shows one-time codes for the stored accounts, either one chosen account or every
' account marked for the list, and copies codes to the clipboard from a menu or a global hotkey. A
' combo box and a tray submenu hold the same choice: combo index 0 is the list view, and index n
' is gOTPList(n-1). UpdateCombo rebuilds both of these from gOTPList and registers hotkeys in
' WaitKeys. SetOTP replaces the code controls that are shown. Shown restores the saved choice,
' then sets ShowFlag, and only after that are window and settings changes saved.
Imports GenOTP.modPelvizaKeyboardHooker
Imports GenOTP.modMain

Public Class frmMain

    '=================================================================== 変数定義

    Private WithEvents KeyboardHooker1 As clsPelvizaKeyboardHooker = New clsPelvizaKeyboardHooker()

    ''' <summary>
    ''' While this is True, SetOTP does nothing. The SelectedIndexChanged events raised while the
    ''' combo is cleared and refilled therefore neither save the choice nor rebuild the display.
    ''' </summary>
    Private ComboUpdateFlag As Boolean = False                          'コンボ更新中フラグ
    ''' <summary>
    ''' Resize, Move and FormClosing save state only once this is set. Layout events fired during
    ''' startup can then not overwrite stored values before LoadWindowState has applied them.
    ''' </summary>
    Private ShowFlag As Boolean = False                                 '表示済フラグ

    ''' <summary>
    ''' Holds a combo index, not a list index. It is -1 until Shown sets it, and SetOTP treats -1 as
    ''' nothing to show.
    ''' </summary>
    Private CurrentOTP As Integer = -1

    ''' <summary>
    ''' One registered hotkey. Index is the position in gOTPList, not the combo index. ModifiersData
    ''' is compared with the flags summed in KeyboardHooker1_KeyDown.
    ''' </summary>
    Private Structure CheckKeys
        Dim Index As Integer
        Dim KeyCodeData As Keys
        Dim ModifiersData As Integer
    End Structure

    Private WaitKeys As New List(Of CheckKeys)

    '=================================================================== 変数定義 END

    '=================================================================== フォーム イベント

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        InitApp()

    End Sub

    ''' <summary>
    ''' キー押下処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub KeyboardHooker1_KeyDown(ByVal sender As Object, ByVal e As KeyBoardHookerEventArgs) Handles KeyboardHooker1.KeyDown

        ' Each pressed modifier adds its kbhModifiers value once. For Shift+Control the result is
        ' kbhModifiers.Shift + kbhModifiers.Control, so stored ModifierKeys must use the same
        ' values to match.
        Dim vksModifiers As kbhModifiers = 0
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            vksModifiers = vksModifiers + kbhModifiers.Shift
        End If
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            vksModifiers = vksModifiers + kbhModifiers.Control
        End If
        If (Control.ModifierKeys And Keys.Alt) = Keys.Alt Then
            vksModifiers = vksModifiers + kbhModifiers.Alt
        End If

        Dim Key As Keys = CType(e.vkCode, Keys)

        ' Every matching entry copies its code, so with two accounts on one combination the later
        ' one ends up on the clipboard. The code is computed for Now, whatever the window is
        ' showing.
        For Each w As CheckKeys In WaitKeys
            If w.KeyCodeData = Key And w.ModifiersData = vksModifiers Then
                Copy2Code(gOTPList(w.Index).Label, modOTP.GetOTPCode(gOTPList(w.Index), Now).OTP)
            End If
        Next

    End Sub

    ''' <summary>
    ''' キーフック開始ボタン イベントハンドラー
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub btnHook_Click(sender As System.Object, e As System.EventArgs)

        ' Enabled tells which way to toggle. The same hook is also started or stopped by
        ' UpdateCombo.
        If KeyboardHooker1.Enabled Then
            KeyboardHooker1.StopHook()
        Else
            KeyboardHooker1.StartHook()
        End If

    End Sub

    Private Sub mnuiOTPList_Click(sender As System.Object, e As System.EventArgs) Handles mnuiOTPList.Click, cmsiOTPList.Click

        Dim WinOTPList As New frmOTPList()
        WinOTPList.ShowDialog(Me)
        WinOTPList.Dispose()

        ' The dialog may have changed the accounts, so the combo, submenu and hotkeys are rebuilt.
        ' UpdateCombo ends on index 0, which returns the view to the list.
        UpdateCombo()

    End Sub

    ''' <summary>
    ''' 終了メニュー クリック処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub mnuiExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuiExit.Click, cmsiExit.Click

        Application.Exit()

    End Sub

    ''' <summary>
    ''' オプション設定メニュークリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub mnuiOption_Click(sender As System.Object, e As System.EventArgs) Handles mnuiOption.Click, cmsiOption.Click

        Dim WinOption As New frmOption()
        If WinOption.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Only OK saves settings. ChangeWindowMode runs either way, so an AlwaysTop change
            ' takes effect at once.
            SaveSetting(SaveMode.Setting)
        End If
        WinOption.Dispose()

        ChangeWindowMode()

    End Sub

    ''' <summary>
    ''' バージョン情報メニュークリック
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub mnuiAbout_Click(sender As System.Object, e As System.EventArgs) Handles mnuiAbout.Click

        Dim WinAbout As New frmPelvizaAbout()
        WinAbout.ShowDialog(Me)
        WinAbout.Dispose()

    End Sub

    ''' <summary>
    ''' 表示時
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub frmMain_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

        LoadWindowState(Me)

        ChangeWindowMode()

        If gSetting.ContainsKey("CurrentOTP") Then
            CurrentOTP = CInt(gSetting("CurrentOTP"))

            ' CurrentOTP equal to Count is still valid, since it selects the last account. With 3
            ' accounts, a saved 4 falls back to the list view.
            If gOTPList.Count < CurrentOTP Then
                CurrentOTP = 0
            End If

        Else
            CurrentOTP = 0
        End If

        Dim SavedOTP As Integer = CurrentOTP
        UpdateCombo()

        ' UpdateCombo has just selected index 0, which also set CurrentOTP to 0; this restores the
        ' saved choice.
        cmbOTPList.SelectedIndex = SavedOTP
        SetOTP()

        ' From here on, moves, resizes and closing save state.
        ShowFlag = True

    End Sub

    Private Sub cmsiOTP_Click(sender As System.Object, e As System.EventArgs)

        For Each mi As ToolStripMenuItem In cmsiOTPSelect.DropDownItems
            mi.Checked = False
        Next

        Dim cms As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        cms.Checked = True

        ' "cmsiOTP" is seven characters, so Substring(7) yields the index that UpdateCombo gave
        ' the item. For example, cmsiOTP2 becomes combo index 3. Setting the combo raises
        ' SelectedIndexChanged, and SetOTP there redoes the check marks.
        cmbOTPList.SelectedIndex = CInt(cms.Name.Substring(7)) + 1

    End Sub


    Private Sub UpdateCombo()

        ' Set before clearing, because Clear makes the combo raise SelectedIndexChanged with index
        ' -1.
        ComboUpdateFlag = True

        cmsiOTPSelect.DropDownItems.Clear()
        cmbOTPList.Items.Clear()
        WaitKeys.Clear()

        ' This entry at index 0 keeps every combo index one above its gOTPList index.
        cmbOTPList.Items.Add("リスト表示")

        Dim OTPIndex As Integer = 0

        For Each OTP As modOTP.otpParam In gOTPList
            cmbOTPList.Items.Add(OTP.Label)

            Dim cmsi As ToolStripMenuItem = New ToolStripMenuItem()
            cmsi.Text = OTP.Label
            cmsi.Name = "cmsiOTP" & OTPIndex
            ' When CurrentOTP is 0 (list view), no submenu item gets checked.
            If OTPIndex = CurrentOTP - 1 Then
                cmsi.Checked = True
            End If
            AddHandler cmsi.Click, AddressOf cmsiOTP_Click
            cmsiOTPSelect.DropDownItems.Add(cmsi)

            ' A ShortcutKey of 0 means the account has no hotkey.
            If OTP.ShortcutKey > 0 Then
                Dim CheckKey As CheckKeys = New CheckKeys()
                CheckKey.Index = OTPIndex
                CheckKey.KeyCodeData = OTP.ShortcutKey
                CheckKey.ModifiersData = CInt(OTP.ModifierKeys)
                WaitKeys.Add(CheckKey)
            End If

            OTPIndex = OTPIndex + 1
        Next

        ' The global hook runs only while at least one hotkey is registered.
        If WaitKeys.Count > 0 Then
            KeyboardHooker1.StartHook()
        Else
            KeyboardHooker1.StopHook()
        End If

        ComboUpdateFlag = False

        ' This runs after the flag is cleared, so the change event reaches SetOTP. That rebuilds
        ' the list view and stores 0 as CurrentOTP.
        cmbOTPList.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' コンボ変更時処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub cmbOTPList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbOTPList.SelectedIndexChanged

        CurrentOTP = cmbOTPList.SelectedIndex
        SetOTP()

    End Sub

    Private Sub SetOTP()

        ' -1 comes from a cleared combo during UpdateCombo.
        If CurrentOTP < 0 Then
            Exit Sub
        End If

        If Not ComboUpdateFlag Then

            gSetting("CurrentOTP") = CurrentOTP

            For Each mi As ToolStripMenuItem In cmsiOTPSelect.DropDownItems
                ' This uses the same name scheme as cmsiOTP_Click. With CurrentOTP 0, every item
                ' ends up unchecked.
                If CInt(mi.Name.Substring(7)) = CurrentOTP - 1 Then
                    mi.Checked = True
                Else
                    mi.Checked = False
                End If
            Next

            ' The codes shown before are stopped and released, so their timers do not run on.
            For Each OldOTP As ctlOTPBase In flpMain.Controls.Cast(Of ctlOTPBase).ToArray
                OldOTP.StopOTP()
                OldOTP.Dispose()
            Next
            flpMain.Controls.Clear()
            ' Layout is suspended after clearing, so all added controls are laid out once at
            ' ResumeLayout.
            flpMain.SuspendLayout()

            If CurrentOTP = 0 Then
                ' The list view has no control named MainOTP, so copying is disabled there.
                cmsiCopyCode.Enabled = False

                For Each Item As modOTP.otpParam In gOTPList
                    If Item.ViewList Then
                        Dim ctlOTP As ctlOTPBase = New ctlOTPBase()
                        ctlOTP.SetOTP(Item)
                        ctlOTP.StartOTP()
                        flpMain.Controls.Add(ctlOTP)
                    End If
                Next
            Else
                cmsiCopyCode.Enabled = True

                Dim ctlOTP As New ctlOTPBase()
                ' cmsiCopyCode_Click finds the shown code by this name.
                ctlOTP.Name = "MainOTP"
                ctlOTP.SetOTP(gOTPList(CurrentOTP - 1))
                ctlOTP.StartOTP()
                flpMain.Controls.Add(ctlOTP)
            End If

            flpMain.ResumeLayout()

        End If

    End Sub

    Private Sub cmsiDisplay_Click(sender As System.Object, e As System.EventArgs) Handles cmsiDisplay.Click

        WindowState = FormWindowState.Normal

    End Sub

    ''' <summary>
    ''' ウィンドウのサイズ変更
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    Private Sub frmMain_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        ' Minimizing moves the window to the tray, and restoring brings back the taskbar button.
        If ShowFlag Then
            ChangeWindowMode()
            SaveWindowState(Me)
        End If

    End Sub

    Private Sub niconMain_DoubleClick(sender As System.Object, e As System.EventArgs) Handles niconMain.DoubleClick

        ' Restoring raises Resize, and ChangeWindowMode then hides the tray icon again.
        WindowState = FormWindowState.Normal

    End Sub

    Private Sub frmMain_Move(sender As System.Object, e As System.EventArgs) Handles Me.Move

        If ShowFlag Then
            SaveWindowState(Me)
        End If

    End Sub

    Private Sub ChangeWindowMode()

        Select Case WindowState
            Case FormWindowState.Minimized
                ShowInTaskbar = False
                niconMain.Visible = True
            Case Else
                ShowInTaskbar = True
                ' TopMost is only reapplied while the window is not minimized. AlwaysTop 1 turns
                ' it on.
                TopMost = (gSetting("AlwaysTop") = 1)
                niconMain.Visible = False

        End Select

    End Sub

    Private Sub cmsiCopyCode_Click(sender As System.Object, e As System.EventArgs) Handles cmsiCopyCode.Click

        ' The lookup returns Nothing while the list view is shown.
        Dim OTP As ctlOTPBase = CType(flpMain.Controls("MainOTP"), ctlOTPBase)
        If OTP IsNot Nothing Then
            Copy2Code(OTP.Label, OTP.Code)
        End If

    End Sub

    Private Sub Copy2Code(ByVal Label As String, ByVal Code As String)

        Clipboard.SetText(Code)
        ' The balloon appears only when InfoNotice is 1. The 5000 ms value is only a timeout hint
        ' to the shell.
        If gSetting("InfoNotice") = 1 Then
            niconMain.BalloonTipTitle = "GenOTP"
            niconMain.BalloonTipText = "クリップボードにキーをコピーしました." & vbCrLf & "[" & Label & "]"
            niconMain.BalloonTipIcon = ToolTipIcon.Info
            niconMain.ShowBalloonTip(5000)
        End If

    End Sub

    Private Sub frmMain_Closed(sender As System.Object, e As System.EventArgs) Handles MyBase.Closed

        ' Releases the global keyboard hook when the window closes.
        KeyboardHooker1.StopHook()

    End Sub

    Private Sub frmMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Keeps the window place and the chosen account for the next start. FormClosing also comes
        ' with Application.Exit, where Mono raises no Closed. A start that ended before the window
        ' was shown has no settings to keep.
        If ShowFlag Then SaveSetting(SaveMode.Setting)

    End Sub

    Private Sub mnuiOnlineHelp_Click(sender As System.Object, e As System.EventArgs) Handles mnuiOnlineHelp.Click

        Call ViewNavigateURL(modPelvizaServiceSite.ServiceLinkType.OnlineManual)

    End Sub

    Private Sub mnuiDonate_Click(sender As System.Object, e As System.EventArgs) Handles mnuiDonate.Click

        ' The site opens only if the user answers OK.
        Dim Ans As MsgBoxResult = MsgAdvBox(Me, "寄付についてのサイトを開きます.", vbOKCancel + vbInformation, "確認", "")

        If Ans = MsgBoxResult.Ok Then
            Call ViewNavigateURL(modPelvizaServiceSite.ServiceLinkType.Donate)
        End If

    End Sub

    '=================================================================== フォーム イベント END

End Class
