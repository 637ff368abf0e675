''' <summary>
''' Shows a custom WinForms dialog in the manner of MsgBox, driven by one packed MsgAdvBoxStyle
''' value whose bit groups choose the buttons, icon, default button, topmost state, screen centring
''' and an optional text box. MsgAdvBox builds the form with an icon, a wrapped label, a
''' FlowLayoutPanel of buttons and, for the input style, a TextBox named InputData, then shows it
''' modally. The shared handlers find controls by that name and by the button captions. DialogShown
''' sets focus, and ClickDecision turns the clicked caption into a DialogResult, copies the text box
''' into DialogText and closes the form. MsgAdvBox then reads DialogText back and disposes the form.
''' </summary>
Module modPelvizaMessageBox

    ''' <summary>
    ''' Combine one value per group with Or, e.g. YesNo Or Question Or DefaultButton2 = 4 + 32 + 256
    ''' = 292; MsgAdvBox separates the groups with the masks &amp;HF, &amp;HF0 and &amp;HF00 and
    ''' single-bit tests for the rest.
    ''' </summary>
    Public Enum MsgAdvBoxStyle
        '-----------------------------------------
        'モード      =00000000000000000000000000001111
        'アイコン    =00000000000000000000000011110000
        'デフォルト  =00000000000000000000111100000000
        'フラグメント=00000011000000000000000000000000
        '-----------------------------------------

        'モードセット [0000...] or [1111...]
        OkOnly = 0
        OkCancel = 1
        AbortRetryIgnore = 2
        YesNoCancel = 3
        YesNo = 4
        RetryCancel = 5

        'アイコンセット [....0000...]
        Critical = 1 * 16 ' 0001 0000
        Question = 2 * 16 ' 0010 0000
        Exclamation = 3 * 16 ' 0011 0000
        Information = 4 * 16 ' 0100 0000

        'デフォルトボタンセット [...0000....]
        DefaultButton1 = 0 * 256
        DefaultButton2 = 1 * 256
        DefaultButton3 = 2 * 256

        'モダリティセット [.....0...........]
        ApplicationModal = 0 * 4096
        SystemModal = 1 * 4096

        'オプションセット [......0000........]
        MsgBoxSetForeground = 1 * 65536 ' 0000 0001 0000 0000 0000 0000
        PositionCenterParent = 0 * 16777216
        PositionCenterScreen = 1 * 16777216

        'フラグメントセット [00......000000000000000000000000]
        StyleMessageBox = 0         '標準メッセージボックス
        StyleInputBox = 1 * 2 ^ 25  '入力ボックス用メッセージボックス
    End Enum

    Private Enum IconClass As Integer
        None = 0
        Critical = 1
        Question = 2
        Exclamation = 3
        Information = 4
    End Enum

    Private Class MessageBoxDialog
        Inherits Form

        ''' <summary>
        ''' Receives the input box text from ClickDecision so it outlives ShowDialog; it stays empty
        ''' if the dialog closes without a button click.
        ''' </summary>
        Property DialogText As String = ""

    End Class

    'メッセージボックス
    Private Const mOK As String = "OK"
    ''' <summary>
    ''' The captions double as identifiers: ClickDecision maps a button back to its result by
    ''' comparing its Text with these constants, so each must stay unique.
    ''' </summary>
    Private Const mAbort As String = "中止(&A)"
    Private Const mRetry As String = "再試行(&R)"
    Private Const mIgnore As String = "無視(&I)"
    Private Const mYes As String = "はい(&Y)"
    Private Const mNo As String = "いいえ(&N)"
    Private Const mCancel As String = "キャンセル"
    ''' <summary>
    ''' Passing Nothing as OwnerForm shows the dialog without an owner; InputText only receives text
    ''' when the input style is set and a button closes the dialog.
    ''' </summary>
    Public Function MsgAdvBox(ByRef OwnerForm As Form, Prompt As String, Optional Buttons As MsgAdvBoxStyle = MsgAdvBoxStyle.OkOnly, Optional Title As String = "", Optional ByRef InputText As String = "") As MsgBoxResult

        'オリジナルメッセージフォーム作成
        Dim MessageBoxDialog As New MessageBoxDialog
        MessageBoxDialog.Text = Title
        MessageBoxDialog.FormBorderStyle = FormBorderStyle.FixedDialog
        MessageBoxDialog.MinimizeBox = False
        MessageBoxDialog.MaximizeBox = False
        MessageBoxDialog.Size = New Size(140, 148)
        ' GrowOnly lets the form grow past 140 by 148 to fit its controls but never shrink below
        ' that size.
        MessageBoxDialog.AutoSizeMode = AutoSizeMode.GrowOnly
        MessageBoxDialog.AutoSize = True
        MessageBoxDialog.BackColor = Color.White
        AddHandler MessageBoxDialog.Shown, AddressOf DialogShown
        MessageBoxDialog.TopMost = False
        If (Buttons And MsgAdvBoxStyle.MsgBoxSetForeground) = MsgAdvBoxStyle.MsgBoxSetForeground Then MessageBoxDialog.TopMost = True
        MessageBoxDialog.StartPosition = FormStartPosition.CenterParent
        If (Buttons And MsgAdvBoxStyle.PositionCenterScreen) = MsgAdvBoxStyle.PositionCenterScreen Then MessageBoxDialog.StartPosition = FormStartPosition.CenterScreen

        'アイコン選択
        Dim icon As Icon = Nothing
        ' Only 1 to 4 in the icon nibble choose an icon; with none, the label starts at x = 32
        ' instead of beside the icon.
        If (Buttons And &HF0) = MsgAdvBoxStyle.Critical Then
            icon = SystemIcons.Error
        ElseIf (Buttons And &HF0) = MsgAdvBoxStyle.Question Then
            icon = SystemIcons.Question
        ElseIf (Buttons And &HF0) = MsgAdvBoxStyle.Exclamation Then
            icon = SystemIcons.Exclamation
        ElseIf (Buttons And &HF0) = MsgAdvBoxStyle.Information Then
            icon = SystemIcons.Information
        End If

        Dim ctrlLeft As Integer = 32
        If icon IsNot Nothing Then
            'アイコン
            Dim ImgBox As New PictureBox
            ImgBox.Width = 32
            ImgBox.Height = 32
            ImgBox.Location = New Point(32, 32)
            MessageBoxDialog.Controls.Add(ImgBox)
            Dim bmp As New Bitmap(ImgBox.Width, ImgBox.Height)
            Dim IconGraphics As Graphics = Graphics.FromImage(bmp)
            IconGraphics.DrawIcon(icon, 0, 0)
            IconGraphics.Dispose()
            ImgBox.Image = bmp
            ' The bitmap stays in use as the PictureBox image, so it is released only when the
            ' form is disposed.
            AddHandler MessageBoxDialog.Disposed, Sub() bmp.Dispose()
            ' 32 + 32 + 12 = 76, so the label starts 12 pixels right of the icon.
            ctrlLeft = ImgBox.Left + ImgBox.Width + 12
        End If
        icon = Nothing

        'メッセージ
        Dim MsgLabel As New System.Windows.Forms.Label
        MsgLabel.Text = Prompt
        MsgLabel.AutoSize = True
        MsgLabel.Margin = New Padding(0, 0, 32, 0)
        MsgLabel.MaximumSize = New Size(384, 0)
        MessageBoxDialog.Controls.Add(MsgLabel)
        ' Centres the label on the icon's midline at y = 48 but never above 32: a 15-pixel label
        ' gives 48 - 7.5, stored as 40, while a tall wrapped label stays at 32.
        Dim ctrlTop As Integer = 48 - (MsgLabel.Height / 2)
        If ctrlTop < 32 Then ctrlTop = 32
        MsgLabel.Location = New Point(ctrlLeft, ctrlTop)

        'ボタン追加
        Dim ButtonArray As New List(Of String)
        If (Buttons And &HF) = MsgAdvBoxStyle.OkOnly Then
            ButtonArray.Add(mOK)
        ElseIf (Buttons And &HF) = MsgAdvBoxStyle.OkCancel Then
            ButtonArray.Add(mOK)
            ButtonArray.Add(mCancel)
        ElseIf (Buttons And &HF) = MsgAdvBoxStyle.AbortRetryIgnore Then
            ButtonArray.Add(mAbort)
            ButtonArray.Add(mRetry)
            ButtonArray.Add(mIgnore)
        ElseIf (Buttons And &HF) = MsgAdvBoxStyle.YesNoCancel Then
            ButtonArray.Add(mYes)
            ButtonArray.Add(mNo)
            ButtonArray.Add(mCancel)
        ElseIf (Buttons And &HF) = MsgAdvBoxStyle.YesNo Then
            ButtonArray.Add(mYes)
            ButtonArray.Add(mNo)
        ElseIf (Buttons And &HF) = MsgAdvBoxStyle.RetryCancel Then
            ButtonArray.Add(mRetry)
            ButtonArray.Add(mCancel)
        End If

        '規定ボタン
        Dim DefaultButtonIndex As Integer = 1
        If (Buttons And &HF00) = MsgAdvBoxStyle.DefaultButton1 Then
            DefaultButtonIndex = 1 '1つ目
        ElseIf (Buttons And &HF00) = MsgAdvBoxStyle.DefaultButton2 Then
            DefaultButtonIndex = 2 '2つ目
        ElseIf (Buttons And &HF00) = MsgAdvBoxStyle.DefaultButton3 Then
            DefaultButtonIndex = 3 '3つ目
        End If
        ' Clamps the default to the last button, e.g. OkCancel with DefaultButton3 makes Cancel
        ' the accept button.
        If DefaultButtonIndex > ButtonArray.Count Then DefaultButtonIndex = ButtonArray.Count

        Dim bp As New FlowLayoutPanel()
        bp.WrapContents = False
        bp.Margin = New Padding(0)
        bp.Padding = New Padding(0, 12, 0, 12)
        bp.BackColor = SystemColors.Control
        bp.AutoSize = True
        bp.AutoSizeMode = AutoSizeMode.GrowAndShrink

        Dim defaultButtonCounter As Integer = 0
        ' Buttons are created in this fixed order, not ButtonArray's order, and the counter counts
        ' only those present, so DefaultButtonIndex is a position in this order.
        For Each regButton As String In {mOK, mAbort, mRetry, mIgnore, mYes, mNo, mCancel}
            If ButtonArray.IndexOf(regButton) > -1 Then
                defaultButtonCounter += 1

                Dim Button As New Button
                Button.Width = 86
                If regButton = mCancel Then Button.Margin = New Padding(10, 3, 3, 3)
                Button.Text = regButton
                AddHandler Button.Click, AddressOf ClickDecision

                'デフォルトボタンセット
                If defaultButtonCounter = DefaultButtonIndex Then MessageBoxDialog.AcceptButton = Button
                ' Later matches overwrite earlier ones, so Esc means Cancel for YesNoCancel and
                ' Ignore for AbortRetryIgnore.
                If regButton = mIgnore Or regButton = mNo Or regButton = mCancel Then MessageBoxDialog.CancelButton = Button

                bp.Controls.Add(Button)
            End If
        Next 'regButton
        MessageBoxDialog.Controls.Add(bp)

        'ボタンコントロール配置
        Dim ButtonTop As Integer = 64 + MsgLabel.Height
        ' 64 plus the label height, raised to 96 for short labels.
        If ButtonTop < 96 Then ButtonTop = 96
        ' The spare width beside the button panel, at least 48, becomes left padding less 24,
        ' pushing the buttons toward the right edge.
        Dim ButtonMargin As Integer = MessageBoxDialog.Width - bp.Width
        If ButtonMargin < 48 Then ButtonMargin = 48
        bp.Padding = New Padding(ButtonMargin - 24, 6, 24, 6)

        If (Buttons And MsgAdvBoxStyle.StyleInputBox) = MsgAdvBoxStyle.StyleInputBox Then
            Dim InputBoxData As New TextBox
            MessageBoxDialog.Controls.Add(InputBoxData)
            ' DialogShown and ClickDecision look the box up by this name in the form's own
            ' Controls, so it must keep this name and stay a direct child of the form.
            InputBoxData.Name = "InputData"
            InputBoxData.Location = New Point(12, ButtonTop)
            InputBoxData.Size = New Size(MessageBoxDialog.Width - 20 * 2, 19)
            ' The text box takes the slot where the buttons would go, and the buttons move down by
            ' its height plus 12.
            ButtonTop += InputBoxData.Height + 12
        End If

        'ボタン配置
        bp.Location = New Point(0, ButtonTop)

        'ダイアログ表示
        Dim dr = MessageBoxDialog.ShowDialog(OwnerForm)

        'inputboxのデータを渡して戻す
        InputText = MessageBoxDialog.DialogText

        'Formの破棄
        MessageBoxDialog.Dispose()
        ' DialogResult converts to MsgBoxResult because both enums use the same numbers for OK
        ' through No.
        Return dr

    End Function

    Private Sub DialogShown(sender As Object, e As EventArgs)
        'フォーカスを設定
        Dim DisplayForm As MessageBoxDialog = DirectCast(sender, MessageBoxDialog)
        ' Focuses the accept button first, then the input box when present, so typing goes to the
        ' box while Enter still presses the accept button.
        CType(DisplayForm.AcceptButton, Button).Focus()

        '入力ボックスコントロールが存在するか
        Dim InputBoxData As TextBox = DirectCast(DisplayForm.Controls("InputData"), TextBox)
        If InputBoxData IsNot Nothing Then
            InputBoxData.Focus()
        End If
    End Sub

    Private Sub ClickDecision(sender As Object, e As EventArgs)
        Dim DecisionButton As Button = DirectCast(sender, Button)
        ' Button, then FlowLayoutPanel, then form: every button must sit in the panel added
        ' directly to the dialog.
        Dim DisplayForm As MessageBoxDialog = DirectCast(DecisionButton.Parent.Parent, MessageBoxDialog)

        Select Case DecisionButton.Text
            Case mOK : DisplayForm.DialogResult = Windows.Forms.DialogResult.OK
            Case mAbort : DisplayForm.DialogResult = Windows.Forms.DialogResult.Abort
            Case mRetry : DisplayForm.DialogResult = Windows.Forms.DialogResult.Retry
            Case mIgnore : DisplayForm.DialogResult = Windows.Forms.DialogResult.Ignore
            Case mYes : DisplayForm.DialogResult = Windows.Forms.DialogResult.Yes
            Case mNo : DisplayForm.DialogResult = Windows.Forms.DialogResult.No
            Case mCancel : DisplayForm.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

        '入力ボックスコントロールが存在するか
        Dim InputBoxData As TextBox = DirectCast(DisplayForm.Controls("InputData"), TextBox)
        If InputBoxData IsNot Nothing Then
            'データの障害を受け渡し
            DisplayForm.DialogText = InputBoxData.Text
        End If

        Console.WriteLine(DisplayForm.DialogResult.ToString)
        DisplayForm.Close()
    End Sub


    'オーバーロード
    Public Function MsgAdvBox(Prompt As String, Optional Buttons As MsgAdvBoxStyle = MsgAdvBoxStyle.OkOnly, Optional Title As String = "", Optional ByRef InputText As String = "") As MsgBoxResult
        ' Same dialog with no owner form.
        Return MsgAdvBox(Nothing, Prompt, Buttons, Title, InputText)
    End Function

End Module
