''' <summary>
''' Options dialog that shows two flags from the shared gSetting store in checkboxes. Only Save
''' writes them back and closes with OK. Cancel, or any other close, leaves gSetting unchanged and
''' reports Cancel.
''' </summary>
Public Class frmOption

    Private Sub frmOption_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' A value other than "1", such as "0" or an empty one, leaves the box unticked.
        chkAlwaysTop.Checked = (gSetting("AlwaysTop") = "1")
        chkInfoNotice.Checked = (gSetting("InfoNotice") = "1")
    End Sub

    Private Sub frmOption_Closed(sender As System.Object, e As System.EventArgs) Handles Me.Closed
        If Me.DialogResult = System.Windows.Forms.DialogResult.None Then Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Writes 1 or 0, which Load reads back by comparing with "1".
        gSetting("AlwaysTop") = IIf(chkAlwaysTop.Checked, 1, 0)
        gSetting("InfoNotice") = IIf(chkInfoNotice.Checked, 1, 0)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
