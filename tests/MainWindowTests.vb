''' <summary>Codes in the main window, copying, the tray and help.</summary>
Public Class MainWindowTests

    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub ListShowsTheMarkedAccountsAndAChoiceShowsItsCodeAlone()
        Dim hidden As otpParam = Account("Hidden", False)
        hidden.Algorithm = totpAlgorithm.SHA256
        Using main As frmMain = StartProgram(Account("Shown"), hidden)
            ' Every account is offered in the combo after the list entry, but only those marked to
            ' show in the list get a panel.
            Assert.Equal({"リスト表示", "Shown", "Hidden"}, main.cmbOTPList.Items.Cast(Of String))
            Assert.Equal({"Shown"}, main.flpMain.Controls.Cast(Of ctlOTPBase).Select(Function(c) c.Label))

            ' Choosing an account, even a hidden one, replaces the panels with that account alone,
            ' its code matching one computed for now.
            main.cmbOTPList.SelectedIndex = 2
            Pump()
            Dim alone As ctlOTPBase = main.flpMain.Controls.Cast(Of ctlOTPBase).Single
            Assert.Equal("Hidden", alone.Label)
            Assert.Equal(GetOTPCode(hidden, Now).OTP, alone.Code)
        End Using
    End Sub

    <Fact>
    Public Sub CounterTurnsRedAtFiveSecondsAndASecretThatIsNotBase32ShowsOtpError()
        Using code As New ctlOTPBase
            Dim shown As otpParam = Account("A")
            ' Offsets that leave 3 and then 13 seconds of the period.
            shown.TimeOffset = CInt(ToUnixTime(Now) Mod 30) - 27
            code.SetOTP(shown)
            code.DrawOTP()
            Assert.Equal(Color.Red, code.otpcCounter.PieColor)
            ' Each redraw releases the ring image it replaces.
            Dim replaced As Image = code.otpcCounter.picCounter.Image
            shown.TimeOffset += 10
            code.SetOTP(shown)
            code.DrawOTP()
            Assert.Equal(Color.Gray, code.otpcCounter.PieColor)
            Assert.Throws(Of ArgumentException)(Function() replaced.Width)

            ' 1 is not Base32, so no code can be made.
            shown.Secret = "JBSWY3DP1"
            code.SetOTP(shown)
            code.DrawOTP()
            Assert.Equal("OTP Error", code.lblIssuer.Text)
            Assert.Equal("--------", code.Code)
        End Using
    End Sub

    <Fact>
    Public Sub ClickAndTrayMenuCopyTheShownCodeWithANotice()
        ' InfoNotice 1 turns on the balloon notice, whose text names the account copied.
        gSetting("InfoNotice") = 1
        Using main As frmMain = StartProgram(Account("A"))
            main.cmbOTPList.SelectedIndex = 1
            Pump()
            Dim shown As ctlOTPBase = main.flpMain.Controls("MainOTP")

            Clipboard.SetText("-")
            main.cmsiCopyCode.PerformClick()
            Assert.Equal(shown.Code, Clipboard.GetText())
            Assert.Contains("[A]", main.niconMain.BalloonTipText)

            Clipboard.SetText("-")
            ' Labels have no PerformClick, so the protected OnClick is invoked; the code turns red
            ' after the copy.
            Raise(shown.lblOTP, "OnClick", EventArgs.Empty)
            Assert.Equal(shown.Code, Clipboard.GetText())
            Assert.Equal(Color.Red, shown.lblOTP.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub TrayMenuSelectsAnAccountAndOpensTheList()
        Using main As frmMain = StartProgram(Account("A"), Account("B"))
            ' The tray icon stays hidden while the window is shown.
            Assert.False(main.niconMain.Visible)
            ' Item 1 of the tray's account menu is B; choosing it shows B and checks that item.
            main.cmsiOTPSelect.DropDownItems(1).PerformClick()
            Assert.Equal("B", DirectCast(main.flpMain.Controls("MainOTP"), ctlOTPBase).Label)
            Assert.True(DirectCast(main.cmsiOTPSelect.DropDownItems(1), ToolStripMenuItem).Checked)

            ' The list entry opens the OTP list dialog modally; its Close button ends it.
            Answering(AddressOf main.cmsiOTPList.PerformClick, Sub(f) DirectCast(f, frmOTPList).btnClose.PerformClick())
            Assert.StartsWith("OTP一覧", Seen(0))
        End Using
    End Sub

    <Fact>
    Public Sub HelpMenuShowsTheVersionAndPointsAtTheServiceSite()
        Using main As frmMain = StartProgram()
            ' About names the program and shows the assembly version; Donate asks first, and
            ' Cancel keeps any browser from opening.
            Answering(AddressOf main.mnuiAbout.PerformClick, AddressOf PressOK)
            Assert.Contains("GenOTP", Seen(0))
            Assert.Contains(GetType(frmMain).Assembly.GetName.Version.ToString, Seen(0))

            Answering(AddressOf main.mnuiDonate.PerformClick, Sub(f) Press(f, "キャンセル"))
            Assert.Contains("寄付についてのサイトを開きます.", Seen(0))
        End Using
        ' Both links share one jump address; the manual one adds the program name, the donate one
        ' does not.
        Assert.Equal("https://www.service-site.example/jump/GenOTP/manual", GetNavigateURL(ServiceLinkType.OnlineManual))
        Assert.Equal("https://www.service-site.example/jump/_donate", GetNavigateURL(ServiceLinkType.Donate))
    End Sub

End Class
