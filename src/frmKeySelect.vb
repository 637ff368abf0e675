' Captures one key combination for the caller: a non-modifier key press stores its key code and
' Shift/Control/Alt flags in public fields and shows its name, and the caller reads those fields
' after the dialog closes. Accept returns OK only after a key was captured, Clear returns Ignore,
' and a close with no result set ends as Cancel.
Option Explicit On
Option Infer Off

Public Class frmKeySelect

    Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Set only by a captured key press; Accept refuses to close while it is False.
    ''' </summary>
    Public InputtedFlag As Boolean = False

    Public KeyCodeData As System.Windows.Forms.Keys

    Public ModifiersData As Integer

    Private Sub frmKeySelect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            ' Lone modifier keys (Menu is Alt) are skipped, so holding them keeps the dialog
            ' waiting for the main key.
            Case Keys.None
            Case Keys.ShiftKey
            Case Keys.ControlKey
            Case Keys.Menu

            Case Else
                KeyCodeData = e.KeyCode
                ' Ctrl+Shift+A stores Keys.A with the Shift and Control flags combined by Or.
                ModifiersData = IIf(e.Shift, kbhModifiers.Shift, 0) Or IIf(e.Control, kbhModifiers.Control, 0) Or IIf(e.Alt, kbhModifiers.Alt, 0)
                lblNowKey.Text = BuildKeyName(KeyCodeData, CType(ModifiersData, kbhModifiers))
                InputtedFlag = True

        End Select

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnAccept_Click(sender As System.Object, e As System.EventArgs) Handles btnAccept.Click

        If InputtedFlag = False Then
            MsgAdvBox(Me, "キーが入力されていません.", vbExclamation, "エラー", "")
            Exit Sub
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    Private Sub frmKeySelect_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed

        ' Lets callers treat a close without a result the same as Cancel.
        If DialogResult = Windows.Forms.DialogResult.None Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click

        DialogResult = Windows.Forms.DialogResult.Ignore
        Me.Close()

    End Sub
End Class
