''' <summary>
''' Holds the shared state: the OTP list, a settings hashtable, and the folder and password used to
''' store them. InitApp must run first, because it sets the serializer keys. CheckSetting then picks
''' the folder (next to the executable, else AppData, else the user's choice in frmNewSetting) and
''' reads or creates each file. The list uses the Rijndael serializer with gSettingPassword and the
''' settings use SOAP, and a wrong password prompts again until it works or the user quits.
''' </summary>
Module modMain
    Public gOTPList As New List(Of modOTP.otpParam)
    Public gSetting As New Hashtable
    ''' <summary>
    ''' Both file names are appended to this by plain concatenation, so it must end with a path
    ''' separator.
    ''' </summary>
    Public gSettingFilePath As String = ""
    ''' <summary>
    ''' Used only for the list file, and empty means no password. It is not written to either file
    ''' here, so each start reads the list first with whatever value it holds.
    ''' </summary>
    Public gSettingPassword As String = ""

    Public gOTPListFileName As String = "GenOTP_List.dat"
    Public gSettingFileName As String = "GenOTP_Setting.xml"
    ''' <summary>
    ''' Bit flags where Both is 1 Or 2 = 3. The test (flag And OTPList) = OTPList selects the list
    ''' for 1 and 3, and the Setting bit selects the settings for 2 and 3.
    ''' </summary>
    Enum SaveMode
        OTPList = &H1
        Setting = &H2
        Both = (OTPList Or Setting)
    End Enum
    Public Sub InitApp()
        ' The serializer keys are set before CheckSetting, whose reads and saves depend on them.
        InitCryptSerializer("<crypt-key>", "<crypt-salt>")
        CheckSetting()
    End Sub

    Private Sub CheckSetting()
        Dim ExeSettingPath As String = modPelvizaLibMain.GetExecutePath
        Dim AppDataSettingPath As String = modPelvizaLibMain.GetAppDataPath
        ' The executable folder wins when both folders hold a settings file.
        If IO.File.Exists(ExeSettingPath & gSettingFileName) Then
            gSettingFilePath = ExeSettingPath
            ReadSetting(SaveMode.Setting)
        ElseIf IO.File.Exists(AppDataSettingPath & gSettingFileName) Then
            gSettingFilePath = AppDataSettingPath
            ReadSetting(SaveMode.Setting)
        Else
            Dim NewSetting As New frmNewSetting
            If NewSetting.ShowDialog <> DialogResult.OK Then
                MsgAdvBox("プログラムを終了します.", MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Exclamation, "終了")
                ' Application.Exit only asks the message loop to end and then returns, so the Exit
                ' Sub that follows is what stops this method.
                Application.Exit()
                NewSetting.Dispose()
                Exit Sub
            Else
                If NewSetting.chkUsePassword.Checked Then
                    gSettingPassword = NewSetting.txtPassword.Text
                Else
                    gSettingPassword = ""
                End If

                If NewSetting.rdoFolderAppPath.Checked Then
                    gSettingFilePath = ExeSettingPath
                Else
                    gSettingFilePath = AppDataSettingPath
                End If
                SaveSetting(SaveMode.Setting)
            End If
            NewSetting.Dispose()
        End If
        ' A missing list file is created at once, empty, under the chosen password.
        If IO.File.Exists(gSettingFilePath & gOTPListFileName) Then
            ReadSetting(SaveMode.OTPList)
        Else
            SaveSetting(SaveMode.OTPList)
        End If

    End Sub

    Private Sub ReadSetting(Optional SaveModeFlag As SaveMode = SaveMode.Both)
Retry:
        Try
            If (SaveModeFlag And SaveMode.OTPList) = SaveMode.OTPList Then
                modPelvizaSerializer.ReadDeserializer(modPelvizaSerializer.SerializerType.Rijndael, gSettingFilePath & gOTPListFileName, gOTPList, gSettingPassword)
            End If
            If (SaveModeFlag And SaveMode.Setting) = SaveMode.Setting Then
                modPelvizaSerializer.ReadDeserializer(modPelvizaSerializer.SerializerType.Soap, gSettingFilePath & gSettingFileName, gSetting)
            End If
        Catch ex As IgnoreFormatException
            If gSettingPassword <> "" Then
                MsgAdvBox("パスワードが一致しません.", MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "パスワードが違います")
            End If
            Dim InputPassword As New frmInputPassword
            If InputPassword.ShowDialog = DialogResult.OK Then
                gSettingPassword = InputPassword.txtPassword.Text
            Else
                MsgAdvBox("プログラムを終了します.", MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Exclamation, "終了")
                Application.Exit()
                Exit Sub
            End If
            InputPassword.Dispose()
            ' Every file in SaveModeFlag is read again from the top, so the loop ends only on
            ' success, a cancelled prompt or another exception.
            GoTo Retry
        Catch ex As Exception
            MsgAdvBox("設定ファイルの読み込みに失敗しました." & vbCrLf & "プログラムを終了します.", MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "エラー")
            Application.Exit()
            Exit Sub
        End Try
    End Sub
    Public Sub SaveSetting(Optional SaveModeFlag As SaveMode = SaveMode.Both)
        Try
            ' Creates the folder on the first save, and an existing folder is left as it is.
            IO.Directory.CreateDirectory(gSettingFilePath)
            If (SaveModeFlag And SaveMode.OTPList) = SaveMode.OTPList Then
                modPelvizaSerializer.SaveSerializer(modPelvizaSerializer.SerializerType.Rijndael, gSettingFilePath & gOTPListFileName, gOTPList, gSettingPassword)
            End If
            If (SaveModeFlag And SaveMode.Setting) = SaveMode.Setting Then
                modPelvizaSerializer.SaveSerializer(modPelvizaSerializer.SerializerType.Soap, gSettingFilePath & gSettingFileName, gSetting)
            End If
        Catch ex As Exception
            ' Save errors are shown but not rethrown, so callers such as CreateNewOTP carry on.
            MsgAdvBox("設定ファイルの保存に失敗しました." & vbCrLf & ex.Message, MsgAdvBoxStyle.OkOnly + MsgAdvBoxStyle.Critical, "エラー")
        End Try
    End Sub
    Public Sub SaveWindowState(ByRef frmTarget As Form)
        ' Position is stored only in the Normal state, so a minimized or maximized window keeps
        ' the last normal position. Keys include the form name, as in Window_frmMain_Left.
        If frmTarget.WindowState = FormWindowState.Normal Then
            gSetting("Window_" & frmTarget.Name & "_Left") = frmTarget.Left
            gSetting("Window_" & frmTarget.Name & "_Top") = frmTarget.Top
        End If
        gSetting("Window_" & frmTarget.Name & "_WindowState") = frmTarget.WindowState
    End Sub
    ''' <summary>
    ''' Each key is applied only if present, so a form never saved keeps its own position. Values
    ''' come back from the Hashtable as Object and are converted on assignment.
    ''' </summary>
    Public Sub LoadWindowState(ByRef frmTarget As Form)
        If frmTarget.WindowState = FormWindowState.Normal Then
            If gSetting.ContainsKey("Window_" & frmTarget.Name & "_Left") Then
                frmTarget.Left = gSetting("Window_" & frmTarget.Name & "_Left")
            End If
            If gSetting.ContainsKey("Window_" & frmTarget.Name & "_Top") Then
                frmTarget.Top = gSetting("Window_" & frmTarget.Name & "_Top")
            End If
        End If
        If gSetting.ContainsKey("Window_" & frmTarget.Name & "_WindowState") Then
            frmTarget.WindowState = gSetting("Window_" & frmTarget.Name & "_WindowState")
        End If
    End Sub

End Module
