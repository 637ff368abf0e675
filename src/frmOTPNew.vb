''' <summary>
''' Offers four ways to start a new OTP entry: a typed secret key, a typed setup URI, a QR code from
''' an image file, or a QR code found on the screens. Each path builds an otpParam, shows any decode
''' error and returns early, then hands the result to CreateNewOTP. CreateNewOTP runs the edit
''' dialog, saves the list and closes this form with OK. Closing any other way leaves the result
''' Cancel.
''' </summary>
Public Class frmOTPNew

    ''' <summary>
    ''' Only an OK from the edit dialog appends the entry to gOTPList, but the list save and the OK
    ''' close below run whatever the edit dialog returned.
    ''' </summary>
    Private Sub CreateNewOTP(TargetOTPData As modOTP.otpParam)
        Dim EditOTP As New frmOTPEdit
        EditOTP.gEditOTP = TargetOTPData
        If EditOTP.ShowDialog(Me) = DialogResult.OK Then
            gOTPList.Add(EditOTP.gEditOTP)
        End If
        EditOTP.Dispose()
        SaveSetting(SaveMode.OTPList)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnInputSecret_Click(sender As System.Object, e As System.EventArgs) Handles btnInputSecret.Click
        Dim SecretText As String = ""
        MsgAdvBox(Me, "シークレットキーを入力して下さい.", MsgAdvBoxStyle.StyleInputBox, "シークレットキー入力", SecretText)
        ' The typed text comes back through SecretText, and an empty entry does nothing.
        If SecretText <> "" Then
            Dim TargetOTPData As New modOTP.otpParam("")
            Try
                ' The decoded bytes are discarded: the call only has to succeed, and the text as
                ' typed is stored as Secret. Only IgnoreCodeException is caught here, so other
                ' exceptions leave the handler.
                modPelvizaLibMain.FromBase32(SecretText)
                TargetOTPData.Secret = SecretText
            Catch ex As IgnoreCodeException
                MsgAdvBox(Me, ex.Message, MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "エラー")
                Exit Sub
            End Try

            CreateNewOTP(TargetOTPData)
        End If
    End Sub

    Private Sub btnInputURI_Click(sender As System.Object, e As System.EventArgs) Handles btnInputURI.Click
        Dim URIText As String = ""
        MsgAdvBox(Me, "設定用URIを入力して下さい.", MsgAdvBoxStyle.StyleInputBox, "設定用URI入力", URIText)
        If URIText <> "" Then
            Dim TargetOTPData As New modOTP.otpParam("")
            Try
                ' The decoded URI replaces the blank otpParam made above, and only
                ' IgnoreCodeException is shown, whereas the QR handlers catch every exception.
                TargetOTPData = modOTP.DecodeOtpAuth(URIText)
            Catch ex As IgnoreCodeException
                MsgAdvBox(Me, ex.Message, MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "エラー")
                Exit Sub
            End Try
            CreateNewOTP(TargetOTPData)
        End If
    End Sub

    Private Sub btnFromImage_Click(sender As System.Object, e As System.EventArgs) Handles btnFromImage.Click
        Dim TargetOTPData As New modOTP.otpParam("")
        Try
            ' All exceptions are caught, including the ArgumentException for no QR code. A
            ' cancelled file dialog passes an empty string on to DecodeOtpAuth.
            TargetOTPData = modOTP.DecodeOtpAuth(modQR.FindQRCode(QRFindMode.FromFile))
        Catch ex As Exception
            MsgAdvBox(Me, ex.Message, MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
        CreateNewOTP(TargetOTPData)

    End Sub

    Private Sub btnFromScreen_Click(sender As System.Object, e As System.EventArgs) Handles btnFromScreen.Click
        Dim TargetOTPData As New modOTP.otpParam("")
        Try
            ' Screens are tried in turn, and a code found on none of them raises
            ' ArgumentException, which this catch shows.
            TargetOTPData = modOTP.DecodeOtpAuth(modQR.FindQRCode(QRFindMode.FromScreen))
        Catch ex As Exception
            MsgAdvBox(Me, ex.Message, MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "エラー")
            Exit Sub
        End Try
        CreateNewOTP(TargetOTPData)
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub frmOTPNew_Closed(sender As System.Object, e As System.EventArgs) Handles Me.Closed
        ' Closing from the title bar leaves DialogResult at None, which is turned into Cancel so
        ' the caller sees the same result as the Cancel button.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
