' Shows the entries of gOTPList in a list view with ID, Label and Issuer columns, and lets the
' user reorder, delete, edit or add entries. Each handler treats row i of the view and gOTPList(i)
' as the same entry, so every change is made to both at the same position. Every change is then
' persisted with SaveSetting(SaveMode.OTPList).
Option Explicit On


Imports System.Windows.Forms
Imports GenOTP.modMain
Public Class frmOTPList
    Private Sub frmOTPList_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ListUpdate()
    End Sub
    Private Sub ListUpdate()
        lsvOTPList.Items.Clear()
        ' Rows are added in list order, which creates the row-to-entry alignment the other
        ' handlers depend on.
        For Each OTP In gOTPList
            Dim lst = lsvOTPList.Items.Add(OTP.ID)
            lst.SubItems.Add(OTP.Label)
            lst.SubItems.Add(OTP.Issuer)
        Next
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        If lsvOTPList.SelectedItems.Count <> 0 Then
            Dim index = lsvOTPList.SelectedItems(0).Index
            ' Row 0 is already at the top, so nothing moves and nothing is saved.
            If index >= 1 Then

                Dim OTP = gOTPList(index)

                ' Moves the entry up one place in the list, for example from index 2 to 1, and
                ' then does the same to the view row.
                gOTPList.Remove(OTP)
                gOTPList.Insert(index - 1, OTP)

                ' The row is kept in a variable before it is removed, so the same item can be
                ' inserted one place higher.
                Dim Item = lsvOTPList.Items(index)

                lsvOTPList.Items(index).Remove()
                lsvOTPList.Items.Insert(index - 1, Item)
                ' Reselecting the moved row lets repeated clicks keep moving the same entry.
                lsvOTPList.Items(index - 1).Selected = True

                SaveSetting(SaveMode.OTPList)
            End If
        End If
    End Sub

    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click
        If lsvOTPList.SelectedItems.Count <> 0 Then
            Dim index = lsvOTPList.SelectedItems(0).Index
            ' The last row cannot move down, so it is left where it is.
            If index < lsvOTPList.Items.Count - 1 Then

                Dim OTP = gOTPList(index)

                gOTPList.Remove(OTP)
                gOTPList.Insert(index + 1, OTP)

                Dim Item = lsvOTPList.Items(index)

                lsvOTPList.Items(index).Remove()
                lsvOTPList.Items.Insert(index + 1, Item)
                lsvOTPList.Items(index + 1).Selected = True

                SaveSetting(SaveMode.OTPList)
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        If lsvOTPList.SelectedItems.Count <> 0 Then
            Dim index = lsvOTPList.SelectedItems(0).Index

            Dim code As String
            Dim labelText As String

            ' Rnd returns a value from 0 up to but not including 1, so the number is 0 to 9999.
            ' The "0000" format pads it, so 42 becomes "0042".
            code = Int(Rnd() * 10000).ToString("0000")
            ' SubItems(1) is the Label column.
            labelText = lsvOTPList.Items(index).SubItems(1).Text
            ' This is the first confirmation, with the second button (Cancel) as the default.
            If MsgAdvBox(Me, labelText & "を削除してもよろしいですか?", vbOKCancel Or vbExclamation Or vbDefaultButton2, "削除確認", "") = vbOK Then
                Dim inputCode As String = ""
                MsgAdvBox(Me, labelText & "を削除するにはボックスに" & code & "と入力して下さい.", MsgAdvBoxStyle.StyleInputBox Or vbExclamation, "最終確認", inputCode)
                ' Any other text, including empty text, takes the cancel branch.
                If inputCode = code Then
                    gOTPList.Remove(gOTPList(index))
                    lsvOTPList.Items(index).Remove()
                    SaveSetting(SaveMode.OTPList)
                    MsgAdvBox(Me, labelText & "を削除しました.", vbInformation, "削除完了", "")
                Else
                    MsgAdvBox(Me, "削除をキャンセルしました.", vbInformation, "削除キャンセル", "")
                End If
            End If
        End If

    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click
        Call StartEdit()
    End Sub
    Private Sub lsvOTPList_DoubleClick(sender As Object, e As System.EventArgs) Handles lsvOTPList.DoubleClick
        Call StartEdit()
    End Sub
    Private Sub StartEdit()
        If lsvOTPList.SelectedItems.Count <> 0 Then
            Dim index = lsvOTPList.SelectedItems(0).Index

            ' The editor is given the selected entry, and its result is written back only when it
            ' closes with OK.
            With New frmOTPEdit
                .gEditOTP = gOTPList(index)
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    gOTPList(index) = .gEditOTP
                End If
                .Dispose()
            End With
            ' The view is rebuilt, the row reselected and the list saved even when the edit was
            ' cancelled.
            ListUpdate()

            lsvOTPList.Items(index).Selected = True
            SaveSetting(SaveMode.OTPList)
        End If
    End Sub

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        With New frmOTPNew
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The view is rebuilt from gOTPList, and then the last row is selected.
                ListUpdate()

                If Me.lsvOTPList.Items.Count > 0 Then
                    Me.lsvOTPList.Items(lsvOTPList.Items.Count - 1).Selected = True
                End If
            End If

            .Dispose()
        End With

    End Sub
End Class
