''' <summary>
''' Edits one OTP entry held in gEditOTP, which must be set before the form is shown because Shown
''' copies it into the controls. Period, digits and algorithm are mapped to combo indices on Shown,
''' and SetOTPData maps them back. SetOTPData runs before Save, View URI and View QR, so those act
''' on what is on screen. The shortcut key skips that path and is written to gEditOTP as soon as it
''' is picked. A close without Save ends as Cancel.
''' </summary>
Public Class frmOTPEdit
    ''' <summary>
    ''' Edits land here before the dialog closes: after View URI, View QR or a key change it already
    ''' holds them, even if the user then cancels.
    ''' </summary>
    Public gEditOTP As New otpParam("")

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        SetOTPData()
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmOTPEdit_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        ' Closing by the title bar leaves DialogResult at None, so it is turned into Cancel, and
        ' only Save yields OK.
        If DialogResult = System.Windows.Forms.DialogResult.None Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmOTPEdit_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtID.Text = gEditOTP.ID

        txtLabel.Text = gEditOTP.Label
        txtAccount.Text = gEditOTP.Account
        txtIssuer.Text = gEditOTP.Issuer
        ' 更新時間設定
        Select Case gEditOTP.Period
            ' Only 60 selects the second item. Any other period, e.g. 45, shows as index 0 and
            ' would be saved back as 30.
            Case 60
                cmbPeriod.SelectedIndex = 1
            Case Else
                cmbPeriod.SelectedIndex = 0
        End Select
        ' ワンタイムパスワード桁数
        Select Case gEditOTP.Digits
            ' Any digit count other than 8, e.g. 7, shows as index 0 and is saved back as 6.
            Case 8
                cmbDigits.SelectedIndex = 1
            Case Else
                cmbDigits.SelectedIndex = 0
        End Select
        ' 暗号方式
        Select Case gEditOTP.Algorithm
            Case totpAlgorithm.SHA256
                cmbAlgorithm.SelectedIndex = 1
            Case totpAlgorithm.SHA512
                cmbAlgorithm.SelectedIndex = 2
            ' An algorithm with no listed item shows as index 0 and is saved back as SHA1.
            Case Else
                cmbAlgorithm.SelectedIndex = 0
        End Select
        ' 時間オフセット
        nudTimeOffset.Value = gEditOTP.TimeOffset
        ' ショートカットキー
        If gEditOTP.ShortcutKey > 0 Then
            txtShortcutKey.Text = BuildKeyName(gEditOTP.ShortcutKey, CType(gEditOTP.ModifierKeys, kbhModifiers))
        Else
            txtShortcutKey.Text = "(なし)"
        End If
        chkViewList.Checked = gEditOTP.ViewList
    End Sub

    Private Sub btnViewSecret_Click(sender As System.Object, e As System.EventArgs) Handles btnViewSecret.Click
        txtSecret.Text = gEditOTP.Secret
    End Sub

    Private Sub btnViewURI_Click(sender As System.Object, e As System.EventArgs) Handles btnViewURI.Click
        ' This commits the on-screen values into gEditOTP first, so the URI matches unsaved edits.
        SetOTPData()
        ' The URI replaces whatever the secret box was showing.
        txtSecret.Text = CreateOtpURI(gEditOTP)
    End Sub

    Private Sub btnErase_Click(sender As System.Object, e As System.EventArgs) Handles btnErase.Click
        txtSecret.Text = ""
    End Sub

    Private Sub btnViewQR_Click(sender As System.Object, e As System.EventArgs) Handles btnViewQR.Click
        SetOTPData()
        Dim fQR As New frmOTPQR()
        Dim imgQR As New Bitmap(300, 300)

        SetQRCode(CreateOtpURI(gEditOTP), imgQR)
        fQR.piOTPQR.Image = imgQR
        fQR.ShowDialog(Me)
        ' ShowDialog does not dispose the form, so both it and the bitmap are released here once
        ' the dialog returns.
        fQR.Dispose()
        imgQR.Dispose()

    End Sub

    Private Sub txtAccount_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAccount.TextChanged
        SetLabel()
    End Sub

    Private Sub txtIssuer_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtIssuer.TextChanged
        SetLabel()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke in either box, so a hand-typed label is overwritten. For example,
    ''' issuer "Mail" and account "bob" give "Mail: bob", and an empty issuer gives just "bob".
    ''' </summary>
    Private Sub SetLabel()
        If txtIssuer.Text = "" Then
            txtLabel.Text = txtAccount.Text
        Else
            txtLabel.Text = txtIssuer.Text & ": " & txtAccount.Text
        End If
    End Sub

    Private Sub SetOTPData()

        gEditOTP.ID = txtID.Text
        gEditOTP.Label = txtLabel.Text
        gEditOTP.Account = txtAccount.Text
        gEditOTP.Issuer = txtIssuer.Text

        ' 更新時間設定
        Select Case cmbPeriod.SelectedIndex
            ' Index 1 becomes 60. Anything else, including -1 for no selection, becomes 30.
            Case 1
                gEditOTP.Period = 60
            Case Else
                gEditOTP.Period = 30
        End Select
        ' ワンタイムパスワード桁数
        Select Case cmbDigits.SelectedIndex
            Case 1
                gEditOTP.Digits = 8
            Case Else
                gEditOTP.Digits = 6
        End Select
        ' 暗号方式
        Select Case cmbAlgorithm.SelectedIndex
            Case 1
                gEditOTP.Algorithm = totpAlgorithm.SHA256
            Case 2
                gEditOTP.Algorithm = totpAlgorithm.SHA512
            Case Else
                gEditOTP.Algorithm = totpAlgorithm.SHA1
        End Select
        ' 時間オフセット
        gEditOTP.TimeOffset = CInt(nudTimeOffset.Value)

        gEditOTP.ViewList = chkViewList.Checked

    End Sub

    ''' <summary>
    ''' The shortcut is written straight into gEditOTP here, not through SetOTPData. Only OK and
    ''' Ignore (the clear button) change it; any other result keeps the old key.
    ''' </summary>
    Private Sub btnKeySet_Click(sender As System.Object, e As System.EventArgs) Handles btnKeySet.Click
        Dim KeySelect As New frmKeySelect

        Select Case KeySelect.ShowDialog(Me)
            Case DialogResult.OK
                gEditOTP.ShortcutKey = KeySelect.KeyCodeData
                gEditOTP.ModifierKeys = CType(KeySelect.ModifiersData, Keys)
                txtShortcutKey.Text = BuildKeyName(gEditOTP.ShortcutKey, CType(gEditOTP.ModifierKeys, kbhModifiers))
            Case DialogResult.Ignore
                gEditOTP.ShortcutKey = Keys.None
                gEditOTP.ModifierKeys = Keys.None
                txtShortcutKey.Text = "(なし)"
        End Select
        ' The picker is disposed whatever its result, after its values have been read.
        KeySelect.Dispose()
    End Sub
End Class
