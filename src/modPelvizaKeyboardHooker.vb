''' <summary>
''' Reports each key-down message passing through the program's own message loop as a virtual-key
''' code on the KeyDown event, and formats a key with its modifiers for display. StartHook registers
''' the hooker as an application message filter and StopHook removes it; in between,
''' PreFilterMessage sees each message first, raises the event and lets the message go on.
''' BuildKeyName stands apart and only formats.
''' </summary>
Module modPelvizaKeyboardHooker

    ' -- 共通定数宣言 --
    Private Const WM_KEYDOWN As Integer = &H100
    ''' <summary>
    ''' Windows sends this instead of WM_KEYDOWN for F10 or for a key pressed with Alt held, so both
    ''' must be caught.
    ''' </summary>
    Private Const WM_SYSKEYDOWN As Integer = &H104

    ' -- 共通列挙型宣言 --
    Public Enum kbhModifiers
        ''' <summary>
        ''' Each value equals the matching Keys modifier bit, so a Keys modifier value casts
        ''' straight across.
        ''' </summary>
        Shift = Keys.Shift
        Control = Keys.Control
        Alt = Keys.Alt
    End Enum

    Public Class KeyBoardHookerEventArgs
        Inherits EventArgs
        Public ReadOnly vkCode As Integer
        Public Sub New(vkCode As Integer)
            Me.vkCode = vkCode
        End Sub
    End Class

    ''' <summary>
    ''' In-app keyboard hook: a message filter that raises KeyDown for every key-down message the
    ''' program receives.
    ''' </summary>
    Public Class clsPelvizaKeyboardHooker
        Implements IMessageFilter

        Public Event KeyDown(sender As Object, e As KeyBoardHookerEventArgs)

        Public ReadOnly Property Enabled As Boolean = False

        'フック開始(開始済みなら何もしない)
        Public Sub StartHook()
            If Enabled Then Exit Sub
            Application.AddMessageFilter(Me)
            _Enabled = True
        End Sub

        'フック停止(停止済みなら何もしない)
        Public Sub StopHook()
            If Not Enabled Then Exit Sub
            Application.RemoveMessageFilter(Me)
            _Enabled = False
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg = WM_KEYDOWN Or m.Msg = WM_SYSKEYDOWN Then
                RaiseEvent KeyDown(Me, New KeyBoardHookerEventArgs(m.WParam.ToInt32))
            End If
            ' The message always goes on to its control.
            Return False
        End Function
    End Class

    'キーの組合せを表示用文字列にする (例: "Ctrl + Shift + F5")
    Public Function BuildKeyName(KeyCode As Keys, Modifiers As kbhModifiers) As String
        Dim Result As String = ""
        If (Modifiers And kbhModifiers.Control) = kbhModifiers.Control Then Result &= "Ctrl + "
        If (Modifiers And kbhModifiers.Shift) = kbhModifiers.Shift Then Result &= "Shift + "
        If (Modifiers And kbhModifiers.Alt) = kbhModifiers.Alt Then Result &= "Alt + "
        ' The order is fixed as Ctrl, Shift, Alt whatever the bits: Keys.A with all three gives
        ' "Ctrl + Shift + Alt + A", and no modifiers gives just the key name.
        Return Result & KeyCode.ToString
    End Function

End Module
