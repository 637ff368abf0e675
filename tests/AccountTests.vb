''' <summary>The account list, adding an account and editing one.</summary>
Public Class AccountTests

    ''' <summary>
    ''' Carries SHA256, eight digits and a 60-second period, plus %20 spaces that decoding must turn
    ''' into plain spaces.
    ''' </summary>
    Private Const Uri As String = "otpauth://totp/ACME%20Co:john@example.com?secret=JBFHX9CSUMMI2IFV&issuer=ACME%20Co&algorithm=SHA256&digits=8&period=60"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from empty settings and an
    ''' empty list.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    Private Shared Sub TypeTheNumber(dialog As Form)
        ' The delete confirmation names a four-digit number, read here from the last dialog text
        ' recorded, the one now being answered.
        Type(dialog, Text.RegularExpressions.Regex.Match(Seen.Last, "ボックスに(\d{4})と").Groups(1).Value)
    End Sub

    <Fact>
    Public Sub ListMovesAndDeletesOnlyWithTheTypedNumberAndSavesEachChange()
        ' One answer per modal dialog in order: the list itself, then OK, a wrong number and OK
        ' for the cancelled delete, then OK, the right number and OK for the real one.
        WriteFiles(Account("A"), Account("B"), Account("C"))
        Using list As New frmOTPList
            Answering(AddressOf list.ShowDialog,
                Sub(f)
                    ' Item 1 is B, and Up makes the order B, A, C; item 1 is then A, Down moves it
                    ' last, and both deletes act on it.
                    list.lsvOTPList.Items(1).Selected = True
                    list.btnUp.PerformClick()
                    list.lsvOTPList.Items(1).Selected = True
                    list.btnDown.PerformClick()
                    list.btnDelete.PerformClick()
                    list.btnDelete.PerformClick()
                    list.btnClose.PerformClick()
                End Sub,
                AddressOf PressOK, Sub(f) Type(f, "x"), AddressOf PressOK,
                AddressOf PressOK, AddressOf TypeTheNumber, AddressOf PressOK)
            Assert.Contains("削除をキャンセルしました.", Seen(3))
            Assert.Contains("Aを削除しました.", Seen(6))
            Assert.Equal({"B", "C"}, list.lsvOTPList.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        End Using
        Dim saved As Object = Nothing
        ' The list file is read from disk with the empty password Reset leaves, so the deletion
        ' must have been saved and not just shown.
        ReadDeserializer(SerializerType.Rijndael, GetExecutePath() & gOTPListFileName, saved, "")
        Assert.Equal({"B", "C"}, DirectCast(saved, List(Of otpParam)).Select(Function(p) p.Label))
    End Sub

    <Fact>
    Public Sub NewAccountFromATypedSecretRefusesACharacterThatIsNotBase32()
        WriteFiles()
        Using dialog As New frmOTPNew
            Answering(AddressOf dialog.ShowDialog,
                Sub(f)
                    ' Each click opens one input box: the first value holds 1, outside the Base32
                    ' alphabet of A to Z and 2 to 7, so an error follows; the second opens the
                    ' edit window.
                    dialog.btnInputSecret.PerformClick()
                    dialog.btnInputSecret.PerformClick()
                End Sub,
                Sub(f) Type(f, "JBSWY3DP1"), AddressOf PressOK,
                Sub(f) Type(f, "JBFHX9CSUMMI2IFV"), Sub(f) DirectCast(f, frmOTPEdit).btnSave.PerformClick())
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using
        Assert.Contains("キーにBASE32で取り扱えない文字があります.", Seen(2))
        Assert.Equal("JBFHX9CSUMMI2IFV", gOTPList.Single.Secret)
        ' No label was typed, so the account keeps the default one.
        Assert.Equal(gDefaultLabel, gOTPList.Single.Label)
    End Sub

    <Fact>
    Public Sub NewAccountFromAUriReadsItsParametersAndWritesThemBack()
        Dim read As otpParam = DecodeOtpAuth(Uri)
        Assert.Equal("ACME Co", read.Issuer)
        Assert.Equal("john@example.com", read.Account)
        Assert.Equal(totpAlgorithm.SHA256, read.Algorithm)
        Assert.Equal(8, read.Digits)
        Assert.Equal(60, read.Period)
        Dim back As otpParam = DecodeOtpAuth(CreateOtpURI(read))
        ' The ID is copied over so the equality check covers only what travelled through the URI.
        back.ID = read.ID
        Assert.Equal(read, back)
    End Sub

    <Theory>
    <InlineData("otpauth://hotp/A?secret=JBSWY3DP", "HOTPは対応していません.")>
    <InlineData("otpauth://motp/A?secret=JBSWY3DP", "形式が不明です.(motp)")>
    <InlineData("otpauth://totp/A?issuer=A", "シークレットキーがありません.")>
    <InlineData("JBSWY3DP", "URIを展開できませんでした.")>
    Public Sub NewAccountFromAUriRefusesWhatItCannotUse(text As String, message As String)
        ' Each refusal is an IgnoreCodeException whose message says why: an HOTP URI, an unknown
        ' type named in brackets, no secret, or text that is not an otpauth URI.
        Assert.Equal(message, Assert.Throws(Of IgnoreCodeException)(Function() DecodeOtpAuth(text)).Message)
    End Sub

    <Fact>
    Public Sub NewAccountFromAQrCodeOnTheScreen()
        ' Nothing on screen holds a QR code yet, so the scan throws.
        Assert.Equal("QRコードが見つかりませんでした.", Assert.Throws(Of ArgumentException)(Function() FindQRCode(QRFindMode.FromScreen)).Message)
        Using shown As New frmOTPQR
            Dim image As New Bitmap(300, 300)
            SetQRCode(Uri, image)
            shown.piOTPQR.Image = image
            shown.Show()
            ' Pumping lets the window paint the image before the screen is captured.
            Pump()
            Assert.Equal(Uri, FindQRCode(QRFindMode.FromScreen))
        End Using
    End Sub

    <Fact>
    Public Sub EditBuildsTheLabelShowsSecretUriAndQrAndSaves()
        Dim labels As New List(Of String)
        Dim secret As String = "", uri As String = "", qr As String = ""
        Using edit As New frmOTPEdit With {.gEditOTP = Account("A")}
            Answering(AddressOf edit.ShowDialog,
                Sub(f)
                    edit.txtIssuer.Text = "X"
                    edit.txtAccount.Text = "a"
                    ' The label is rebuilt from issuer and account as typed: "X: a" with an
                    ' issuer, just "a" once the issuer is cleared.
                    labels.Add(edit.txtLabel.Text)
                    edit.txtIssuer.Text = ""
                    labels.Add(edit.txtLabel.Text)
                    ' Index 1 of period and digits and index 2 of algorithm mean 60, 8 and SHA512,
                    ' as the URI and saved values confirm.
                    edit.cmbPeriod.SelectedIndex = 1
                    edit.cmbDigits.SelectedIndex = 1
                    edit.cmbAlgorithm.SelectedIndex = 2
                    edit.nudTimeOffset.Value = -5
                    edit.chkViewList.Checked = False
                    edit.btnViewSecret.PerformClick()
                    secret = edit.txtSecret.Text
                    edit.btnViewURI.PerformClick()
                    uri = edit.txtSecret.Text
                    ' Opens the QR window modally; the second answer decodes its image and closes
                    ' it.
                    edit.btnViewQR.PerformClick()
                    edit.btnSave.PerformClick()
                End Sub,
                Sub(f)
                    qr = New ZXing.BarcodeReader().Decode(DirectCast(DirectCast(f, frmOTPQR).piOTPQR.Image, Bitmap)).Text
                    f.Close()
                End Sub)

            Assert.Equal({"X: a", "a"}, labels)
            Assert.Equal("JBFHX9CSUMMI2IFV", secret)
            Assert.Equal("otpauth://totp/a?secret=JBFHX9CSUMMI2IFV&issuer=&algorithm=SHA512&digits=8&period=60", uri)
            Assert.Equal(uri, qr)
            Assert.Equal(DialogResult.OK, edit.DialogResult)
            Dim saved As otpParam = edit.gEditOTP
            Assert.Equal({"a", "a", ""}, {saved.Label, saved.Account, saved.Issuer})
            Assert.Equal({60, 8, -5}, {saved.Period, saved.Digits, saved.TimeOffset})
            Assert.Equal(totpAlgorithm.SHA512, saved.Algorithm)
            Assert.False(saved.ViewList)
        End Using
    End Sub

End Class
