''' <summary>The settings folder, the password, options and exit.</summary>
Public Class StartTests

    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub FirstStartRefusesBadPasswordsThenWritesSettingsAndAnEncryptedEmptyList()
        ' With no settings file, InitApp shows the first-start dialog; its first Save has no
        ' password, its second a mismatched confirmation, each raising a message answered by one
        ' PressOK, and the third saves.
        Answering(AddressOf InitApp,
            Sub(f)
                Dim dialog As frmNewSetting = f
                ' The program folder is chosen, so the files land where GetExecutePath points.
                dialog.rdoFolderAppPath.Checked = True
                dialog.btnSave.PerformClick()
                dialog.txtPassword.Text = "pw"
                dialog.txtPasswordConfirm.Text = "px"
                dialog.btnSave.PerformClick()
                dialog.txtPasswordConfirm.Text = "pw"
                dialog.btnSave.PerformClick()
            End Sub,
            AddressOf PressOK, AddressOf PressOK)

        Assert.Contains("パスワードが空です.", Seen(1))
        Assert.Contains("パスワードとパスワード確認が異なります.", Seen(2))
        Assert.True(IO.File.Exists(GetExecutePath() & gSettingFileName))
        Dim list As Object = Nothing
        ' A wrong password fails the decryption with IgnoreFormatException; the right one yields
        ' an empty account list.
        Assert.Throws(Of IgnoreFormatException)(Sub() ReadDeserializer(SerializerType.Rijndael, GetExecutePath() & gOTPListFileName, list, "px"))
        ReadDeserializer(SerializerType.Rijndael, GetExecutePath() & gOTPListFileName, list, "pw")
        Assert.Empty(DirectCast(list, List(Of otpParam)))
    End Sub

    <Fact>
    Public Sub FirstStartEndsOnCancelWithoutSaving()
        Using main As New frmMain
            ' Running the main window brings up the first-start dialog; Cancel leads to the exit
            ' notice, and no settings file is written.
            Answering(Sub() Application.Run(main), Sub(f) DirectCast(f, frmNewSetting).btnCancel.PerformClick(), AddressOf PressOK)
        End Using
        Assert.Contains("プログラムを終了します.", Seen(1))
        Assert.False(IO.File.Exists(GetExecutePath() & gSettingFileName))
    End Sub

    <Fact>
    Public Sub SavingTakesAPlainFileNameAndSaysWhenItFails()
        Dim plain As String = Guid.NewGuid.ToString & ".xml"
        Try
            ' A bare file name with no folder still saves, relative to the current directory.
            SaveSerializer(SerializerType.Soap, plain, gSetting)
            Assert.True(IO.File.Exists(plain))
        Finally
            IO.File.Delete(plain)
        End Try

        ' GetTempFileName creates a file, so a folder path under it cannot be written, and
        ' SaveSetting reports the failure in a dialog.
        gSettingFilePath = IO.Path.GetTempFileName() & "\"
        Answering(Sub() SaveSetting(), AddressOf PressOK)
        Assert.Contains("設定ファイルの保存に失敗しました.", Seen(0))
    End Sub

    <Fact>
    Public Sub LaterStartAsksForThePasswordUntilItIsRightAndKeepsTheSettings()
        gSetting("AlwaysTop") = 1
        gSetting("Window_frmMain_WindowState") = FormWindowState.Maximized
        ' Files are written under password pw and then forgotten in memory, so InitApp must read
        ' them back and ask for the password.
        gSettingPassword = "pw"
        WriteFiles(Account("A"))
        ForgetSettings()

        Answering(AddressOf InitApp,
            Sub(f)
                Dim dialog As frmInputPassword = f
                ' Open with an empty box, then with a wrong password, each raises a message; after
                ' the wrong one a new password dialog appears, taken by the last answer.
                dialog.btnOpen.PerformClick()
                dialog.txtPassword.Text = "bad"
                dialog.btnOpen.PerformClick()
            End Sub,
            AddressOf PressOK, AddressOf PressOK,
            Sub(f)
                Dim dialog As frmInputPassword = f
                dialog.txtPassword.Text = "pw"
                dialog.btnOpen.PerformClick()
            End Sub)

        Assert.Contains("パスワードが空です.", Seen(1))
        Assert.Contains("パスワードが一致しません.", Seen(2))
        Assert.Equal("A", gOTPList.Single.Label)
        ' Values stored before the files were written survive the reload unchanged.
        Assert.Equal(1, gSetting("AlwaysTop"))
        Assert.Equal(FormWindowState.Maximized, gSetting("Window_frmMain_WindowState"))
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndInForceAtTheNextStart()
        Using main As frmMain = StartProgram(Account("A"))
            Answering(AddressOf main.mnuiOption.PerformClick,
                Sub(f)
                    Dim dialog As frmOption = f
                    dialog.chkAlwaysTop.Checked = True
                    dialog.chkInfoNotice.Checked = True
                    dialog.btnSave.PerformClick()
                End Sub)
            ' Saving the options applies always-on-top at once.
            Assert.True(main.TopMost)
        End Using
        ' Settings are cleared from memory, so the second window can only take them from the saved
        ' file.
        ForgetSettings()

        Dim checkedAgain As Boolean = False
        Using main As frmMain = ShowMain()
            Assert.True(main.TopMost)
            Answering(AddressOf main.mnuiOption.PerformClick,
                Sub(f)
                    Dim dialog As frmOption = f
                    ' Both boxes must come back checked, read from the saved settings.
                    checkedAgain = dialog.chkAlwaysTop.Checked And dialog.chkInfoNotice.Checked
                    dialog.btnCancel.PerformClick()
                End Sub)
        End Using
        Assert.True(checkedAgain)
    End Sub

    <Fact>
    Public Sub WindowPlaceAndChosenAccountAreRestoredAtTheNextStart()
        Using main As frmMain = StartProgram(Account("A"), Account("B"))
            main.cmbOTPList.SelectedIndex = 2
            main.Location = New Point(123, 45)
            ' Closing the window stores its position and chosen account for the next window.
            main.Close()
        End Using
        ForgetSettings()

        Using main As frmMain = ShowMain()
            Assert.Equal(New Point(123, 45), main.Location)
            Assert.Equal(2, main.cmbOTPList.SelectedIndex)
            Assert.Equal("B", DirectCast(main.flpMain.Controls("MainOTP"), ctlOTPBase).Label)
        End Using
    End Sub

    <Fact>
    Public Sub ExitFromTheTrayMenuEndsTheProgramAndSavesTheSettings()
        Using main As frmMain = StartProgram(Account("A"))
            main.cmbOTPList.SelectedIndex = 1
            ' The timer fires once inside the running message loop, so Exit is used as from the
            ' tray, and Application.Run returns when the window closes.
            Dim timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    timer.Stop()
                    main.cmsiExit.PerformClick()
                End Sub
            timer.Start()
            Application.Run(main)
            Assert.False(main.Visible)
        End Using
        Dim saved As Object = Nothing
        ReadDeserializer(SerializerType.Soap, GetExecutePath() & gSettingFileName, saved)
        ' The chosen account's index, 1, was written to the settings file on exit.
        Assert.Equal(1, saved("CurrentOTP"))
    End Sub

End Class
