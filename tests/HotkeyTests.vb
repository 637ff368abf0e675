Imports System.Reflection

''' <summary>Hotkeys.</summary>
Public Class HotkeyTests

    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub KeyDownOfAStoredHotkeyCopiesThatAccountsCurrentCode()
        Dim withKey As otpParam = Account("B")
        ' B gets its own secret, so the copied code is checked against B alone.
        withKey.Secret = "GEZDGNBVGY3TQOJQ"
        withKey.ShortcutKey = Keys.F5
        Using main As frmMain = StartProgram(Account("A"), withKey)
            ' The hooker is taken from the window by reflection and fed built messages, so no real
            ' key press is needed; &H100 is WM_KEYDOWN.
            Dim hooker As IMessageFilter = GetType(frmMain).GetField("_KeyboardHooker1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main)
            Clipboard.SetText("-")
            hooker.PreFilterMessage(Message.Create(main.Handle, &H100, New IntPtr(Keys.F6), IntPtr.Zero))
            ' F6 belongs to no account, so the clipboard keeps its marker.
            Assert.Equal("-", Clipboard.GetText())
            hooker.PreFilterMessage(Message.Create(main.Handle, &H100, New IntPtr(Keys.F5), IntPtr.Zero))
            Assert.Equal(GetOTPCode(withKey, Now).OTP, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub KeyDialogRefusesNoKeyShowsTheCombinationAndClearRemovesTheHotkey()
        Dim withKey As otpParam = Account("A")
        withKey.ShortcutKey = Keys.F5
        withKey.ModifierKeys = Keys.Control
        Dim shown As New List(Of String)
        Using edit As New frmOTPEdit With {.gEditOTP = withKey}
            ' Seen holds the edit window, the key dialog, then the no-key error; the second key
            ' dialog's Clear leaves the field showing the no-key text.
            Answering(AddressOf edit.ShowDialog,
                Sub(f)
                    shown.Add(edit.txtShortcutKey.Text)
                    edit.btnKeySet.PerformClick()
                    shown.Add(edit.txtShortcutKey.Text)
                    edit.btnKeySet.PerformClick()
                    shown.Add(edit.txtShortcutKey.Text)
                    edit.btnSave.PerformClick()
                End Sub,
                Sub(f)
                    Dim dialog As frmKeySelect = f
                    dialog.btnAccept.PerformClick()
                    ' Accept with no key pressed gives the error; after a simulated Ctrl+Shift+F6
                    ' it is accepted and shown as "Ctrl + Shift + F6".
                    Raise(dialog, "OnKeyDown", New KeyEventArgs(Keys.F6 Or Keys.Control Or Keys.Shift))
                    dialog.btnAccept.PerformClick()
                End Sub,
                AddressOf PressOK,
                Sub(f) DirectCast(f, frmKeySelect).btnClear.PerformClick())
            Assert.Contains("キーが入力されていません.", Seen(2))
            Assert.Equal({"Ctrl + F5", "Ctrl + Shift + F6", "(なし)"}, shown)
            Assert.Equal(Keys.None, edit.gEditOTP.ShortcutKey)
        End Using
    End Sub

    <Fact>
    Public Sub HookerRules()
        Assert.Equal("F5", BuildKeyName(Keys.F5, 0))
        ' Modifier order in the text is fixed whatever order the flags are combined in.
        Assert.Equal("Ctrl + Shift + Alt + A", BuildKeyName(Keys.A, kbhModifiers.Alt Or kbhModifiers.Shift Or kbhModifiers.Control))

        Dim hooker As New clsPelvizaKeyboardHooker()
        hooker.StartHook()
        ' Second Start and Stop calls are no-ops, so Enabled only follows the first of each.
        hooker.StartHook()
        Assert.True(hooker.Enabled)
        hooker.StopHook()
        hooker.StopHook()
        Assert.False(hooker.Enabled)
    End Sub

End Class
