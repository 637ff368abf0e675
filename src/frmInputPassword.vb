''' <summary>
''' Modal password prompt. Open closes with OK only when the text box is not empty, and otherwise
''' shows a message and stays open. Cancel or any other close yields Cancel.
''' </summary>
Public Class frmInputPassword
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOpen_Click(sender As System.Object, e As System.EventArgs) Handles btnOpen.Click
        If txtPassword.Text = "" Then
            MsgAdvBox(Me, "パスワードが空です.", MsgAdvBoxStyle.OkOnly Or MsgAdvBoxStyle.Information, "エラー", "")
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub frmInputPassword_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' A close with no result set is reported as Cancel.
        If DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
