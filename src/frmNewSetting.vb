''' <summary>
''' Dialog for creating a new setting that may be password protected, and it reports the user's
''' choice to its caller through DialogResult. Saving with the password box ticked needs a non-empty
''' password that matches its confirmation; otherwise an error box appears and the form stays open.
''' Unticking the box disables the password group and skips both checks.
''' </summary>
Public Class frmNewSetting

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If chkUsePassword.Checked = True Then
            If txtPassword.Text = "" Then
                MsgAdvBox(Me, "パスワードが空です.", MsgAdvBoxStyle.Critical, "エラー", "")
                Exit Sub
            End If
            If txtPasswordConfirm.Text <> txtPassword.Text Then
                MsgAdvBox(Me, "パスワードとパスワード確認が異なります.", MsgAdvBoxStyle.Critical, "エラー", "")
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmNewSetting_Closed(sender As System.Object, e As System.EventArgs) Handles Me.Closed
        ' Any close that no button gave a result reports Cancel, so the caller never sees None.
        If Me.DialogResult = System.Windows.Forms.DialogResult.None Then Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub chkUsePassword_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUsePassword.CheckedChanged
        grpPassword.Enabled = chkUsePassword.Checked
    End Sub

End Class
