' Generates time-based one-time codes and converts between otpauth URIs and an otpParam record.
' DecodeOtpAuth builds a record from a "totp" URI, CreateOtpURI writes one back out, and
' GetOTPCode turns a record plus a time into a code and the seconds left in its window. GetOTPCode
' decodes the Base32 secret, takes the key and the 8-byte window counter through hex strings and
' hexStr2Bytes, HMACs the counter with the chosen hash, and truncates the result with DigitsPower.
' The record constructor falls back to gDefaultLabel.
Imports System.Numerics
Imports System.Security.Cryptography
Imports System.Web
Imports System.Windows.Forms

Public Module modOTP
#Region "共通テーブル"

    ''' <summary>
    ''' 10の乗数テーブル
    ''' </summary>
    Private DigitsPower As Long() = New Long(8) {1, 10, 100, 1000, 10000, 100000, 1000000, 10000000, 100000000}

    ''' <summary>
    ''' デフォルトの表示ラベル
    ''' </summary>
    Public Const gDefaultLabel As String = "NewIssuer: NewAccount"
#End Region

#Region "OTP取得"
    ''' <summary>
    ''' URIレコードの定義
    ''' </summary>
    <Serializable> _
    Public Structure otpParam
        ''' <summary>
        ''' アプリ内での登録ID
        ''' </summary>
        Public ID As String

        ''' <summary>
        ''' URIに記録されたユーザ表示
        ''' </summary>
        Public Label As String

        ''' <summary>
        ''' アプリ内での表示ユーザ名(=発行者)
        ''' </summary>
        Public Account As String

        ''' <summary>
        ''' 任意jのSecret(Base32)
        ''' </summary>
        Public Secret As String

        ''' <summary>
        ''' 発行者(Google,Yahoo,Facebookなど)
        ''' </summary>
        Public Issuer As String

        ''' <summary>
        ''' 有効期間
        ''' </summary>
        Public Period As Integer

        ''' <summary>
        ''' 発行桁数
        ''' </summary>
        Public Digits As Integer

        ''' <summary>
        ''' HOTP用カウンタ
        ''' </summary>
        Public Counter As Integer

        ''' <summary>
        ''' 暗号アルゴリズム
        ''' </summary>
        Public Algorithm As totpAlgorithm

        ''' <summary>
        ''' 発行者アイコン
        ''' </summary>
        Public Icon As String

        ''' <summary>
        ''' 時刻補正(秒)
        ''' </summary>
        Public TimeOffset As Integer

        ''' <summary>
        ''' アプリ内ホットキー(修飾キー)
        ''' </summary>
        Public ModifierKeys As Keys

        ''' <summary>
        ''' アプリ内ホットキー(キー)
        ''' </summary>
        Public ShortcutKey As Keys

        ''' <summary>
        ''' メニュー表示の可否
        ''' </summary>
        Public ViewList As Boolean

        ''' <summary>
        ''' デフォルト値をセット
        ''' </summary>
        ''' <param name="Label">ユーザラベル</param>
        Public Sub New(Label As String)
            ' An empty or Nothing label becomes gDefaultLabel, which SetLabel splits into issuer
            ' "NewIssuer" and account "NewAccount".
            If Label = "" Then Label = gDefaultLabel
            Me.SetLabel(Label)
            ' Each new record gets a fresh GUID as its ID; the hotkey fields and ViewList keep
            ' their zero and False values.
            ID = Guid.NewGuid.ToString
            Secret = ""
            Period = 30
            Digits = 6
            Counter = 0
            Algorithm = totpAlgorithm.SHA1
            Icon = ""
            TimeOffset = 0
        End Sub

        ''' <summary>
        ''' Label名からAccount,Issuerを設定
        ''' </summary>
        ''' <param name="Label"></param>
        Public Sub SetLabel(Label As String)
            Me.Label = Label
            ' Splits at the first colon, so "Example: alice" gives Issuer "Example" and Account
            ' "alice" after trimming; a label without a colon is copied untrimmed into both.
            Dim iPos As Integer = Label.IndexOf(":")
            If iPos < 0 Then
                Me.Issuer = Label
                Me.Account = Label
                Return
            End If
            Me.Issuer = Label.Substring(0, iPos).Trim
            Me.Account = Label.Substring(iPos + 1).Trim
        End Sub
    End Structure

    ''' <summary>
    ''' アルゴリズム定義
    ''' </summary>
    Public Enum totpAlgorithm
        SHA1
        SHA256
        SHA512
    End Enum

    ''' <summary>
    ''' OTPコード情報
    ''' </summary>
    Public Structure otpResult
        ''' <summary>発行されたコード</summary>
        Dim OTP As String
        ''' <summary>対象日時(基本は現在)</summary>
        Dim TargetTime As Date
        ''' <summary>残秒数</summary>
        Dim RemainingSeconds As Integer
    End Structure

    ''' <summary>
    ''' OTPコードを生成する(指定日時)
    ''' </summary>
    ''' <param name="TargetOTP">OTP定義</param>
    ''' <param name="TargetTime">対象日時</param>
    Public Function GetOTPCode(TargetOTP As otpParam, TargetTime As Date) As otpResult
        ' Converts the date to Unix seconds with ToUnixTime and hands off to the overload that
        ' does the work.
        Return GetOTPCode(TargetOTP, ToUnixTime(TargetTime))
    End Function

    ''' <summary>
    ''' OTPコードを生成する(現在時刻)
    ''' </summary>
    ''' <param name="TargetOTP">OTP定義</param>
    ''' <param name="TargetUnixTime">対象Unix時刻(省略時は現在日時)</param>
    ''' <remarks>TotpAuthenticator for iPhone 2.93 初期状態で鍵:0 で検証</remarks>
    Public Function GetOTPCode(TargetOTP As otpParam, Optional TargetUnixTime As Long = 0) As otpResult
        Dim Result As otpResult = Nothing
        ' A Unix time of 0 means "now", so the epoch itself cannot be asked for.
        If TargetUnixTime = 0 Then TargetUnixTime = ToUnixTime(Now)
        Result.TargetTime = FromUnixTime(TargetUnixTime)
        Dim hmac_count As Long = CLng(Int((TargetUnixTime - TargetOTP.TimeOffset) / TargetOTP.Period))
        Result.RemainingSeconds = TargetOTP.Period - ((TargetUnixTime - TargetOTP.TimeOffset) Mod TargetOTP.Period)

        ' The counter is written as 16 hex digits, left-padded with zeros, so it becomes 8
        ' big-endian bytes; 33 gives "0000000000000021".
        Dim hmac_t As String = Convert.ToString(hmac_count, 16)
        While hmac_t.Length < 16
            hmac_t = "0" & hmac_t
        End While
        Dim hmac_k As String = ""

        '秘密鍵16をBase32キーから取得
        Dim sec As Byte() = FromBase32(TargetOTP.Secret)
        ' Each secret byte adds exactly two hex digits, so byte 5 gives "05" and the key keeps its
        ' full length.
        For i = 0 To sec.Length - 1
            Dim s As String = "00" & Convert.ToString(sec(i), 16)
            hmac_k &= s.Substring(s.Length - 2, 2) 'VBでは上位ゼロ切り捨てなのでごまかし
        Next

        ' Both hex strings become byte arrays, the key holding the decoded secret and the count
        ' holding 8 bytes.
        Dim key As Byte() = hexStr2Bytes(hmac_k)
        Dim count As Byte() = hexStr2Bytes(hmac_t)
        Dim hash As Byte()
        ' Any Algorithm value other than SHA256 or SHA512 falls to HMAC-SHA1; each HMAC object
        ' computes one hash and is then cleared.
        Select Case TargetOTP.Algorithm
            Case totpAlgorithm.SHA256
                Dim crypto As New HMACSHA256(key)
                hash = crypto.ComputeHash(count)
                crypto.Clear()
            Case totpAlgorithm.SHA512
                Dim crypto As New HMACSHA512(key)
                hash = crypto.ComputeHash(count)
                crypto.Clear()
            Case Else   'TotpAlgorithm.SHA1
                Dim crypto As New HMACSHA1(key)
                hash = crypto.ComputeHash(count)
                crypto.Clear()
        End Select

        ' The low 4 bits of the last hash byte pick an offset from 0 to 15. Every hash here is at
        ' least 20 bytes, so offset + 3 stays inside it.
        Dim offset As Integer = hash(hash.Length - 1) And &HF
        ' The four bytes from the offset form a big-endian integer with the top bit masked off,
        ' then the remainder by 10^Digits keeps the last digits. 1234567890 with 6 digits gives
        ' 567890. Digits must be 0 to 8 to index DigitsPower.
        Result.OTP = (((((hash(offset) And &H7F) << 24) Or
                    ((hash(offset + 1) And &HFF) << 16) Or
                    ((hash(offset + 2) And &HFF) << 8) Or
                    (hash(offset + 3) And &HFF)) Mod DigitsPower(TargetOTP.Digits))).ToString
        ' Left-pads short codes with zeros, so 4321 at 6 digits becomes "004321".
        While Result.OTP.Length < TargetOTP.Digits
            Result.OTP = "0" & Result.OTP
        End While

        Return Result
    End Function

    ''' <summary>
    ''' URI文字列をパラメータ展開する
    ''' </summary>
    ''' <param name="UriString"></param>
    ''' <returns></returns>
    Public Function DecodeOtpAuth(UriString As String) As otpParam
        Dim OtpUri As Uri
        Try
            ' A string that Uri cannot parse is reported as IgnoreCodeException instead of the
            ' parser's own exception.
            OtpUri = New Uri(UriString)
        Catch Ex As Exception
            Throw New IgnoreCodeException("URIを展開できませんでした.")
        End Try
        If OtpUri.Host.ToLower = "totp" Then
            '暗号手段:type
            Dim r As New otpParam(OtpUri.LocalPath.Substring(1)) '/から先をLabelとする
            ' Missing query keys come back as Nothing, which equals "" in these tests, so those
            ' fields keep the constructor defaults.
            Dim nvc As Specialized.NameValueCollection = HttpUtility.ParseQueryString(OtpUri.Query)
            If nvc("secret") <> "" Then r.Secret = nvc("secret")
            ' A non-empty issuer parameter replaces the issuer taken from the label, while Account
            ' stays as parsed from the label.
            If nvc("issuer") <> "" Then r.Issuer = nvc("issuer")
            ' Algorithm and digits match exact, case-sensitive values only; anything else leaves
            ' SHA1 and 6 digits.
            Select Case nvc("algorithm")
                Case "SHA1"
                    r.Algorithm = totpAlgorithm.SHA1
                Case "SHA256"
                    r.Algorithm = totpAlgorithm.SHA256
                Case "SHA512"
                    r.Algorithm = totpAlgorithm.SHA512
            End Select
            Select Case nvc("digits") '体裁違反
                Case "6"
                    r.Digits = 6
                Case "8"
                    r.Digits = 8
            End Select
            ' A period that is not a whole number above zero keeps the default 30.
            Dim Period As Integer
            If Integer.TryParse(nvc("period"), Period) AndAlso Period > 0 Then r.Period = Period
            If nvc("icon") <> "" Then r.Icon = nvc("icon")
            ' The secret is required, and it is checked only after every other parameter has been
            ' read.
            If r.Secret = "" Then
                Throw New IgnoreCodeException("シークレットキーがありません.")
            End If
            Return r

        ElseIf OtpUri.Host.ToLower = "hotp" Then
            Throw New IgnoreCodeException("HOTPは対応していません.")
        Else
            Throw New IgnoreCodeException("形式が不明です.(" & OtpUri.Host & ")")
        End If
    End Function

    ''' <summary>
    ''' OTP-URIに展開
    ''' </summary>
    ''' <param name="OTPData"></param>
    ''' <returns></returns>
    Public Function CreateOtpURI(OTPData As otpParam) As String
        ' The label is escaped as a single path segment, and secret and issuer are always written,
        ' even when empty.
        Dim r As String = "otpauth://totp/"
        r &= Uri.EscapeDataString(OTPData.Label)
        r &= "?secret=" & Uri.EscapeDataString(OTPData.Secret)
        r &= "&issuer=" & Uri.EscapeDataString(OTPData.Issuer)
        ' SHA1 and 6 digits are left out because they are the reader's defaults.
        Select Case OTPData.Algorithm
            Case totpAlgorithm.SHA256
                r &= "&algorithm=SHA256"
            Case totpAlgorithm.SHA512
                r &= "&algorithm=SHA512"
        End Select
        Select Case OTPData.Digits
            Case 8
                r &= "&digits=8"
        End Select
        ' Period is written only when it is 60; any other value leaves the parameter out, so a
        ' reader falls back to its default.
        Select Case OTPData.Period
            Case 60
                r &= "&period=60"
        End Select
        If OTPData.Icon <> "" Then r &= "&icon=" & Uri.EscapeDataString(OTPData.Icon)
        Return r
    End Function

    ''' <summary>
    ''' Hex文字列をバイト列に変換
    ''' </summary>
    ''' <param name="Hex">変換対象のHex文字列</param>
    ''' <returns></returns>
    Private Function hexStr2Bytes(Hex As String) As Byte()
        ' Prefixing "10" keeps the number positive and keeps leading zero bytes. ToByteArray is
        ' little-endian with the marker 0x10 last, so the loop reverses the bytes and drops the
        ' marker: "00AB" gives "1000AB", bytes AB 00 10, result 00 AB. An empty string gives an
        ' empty array.
        Dim bigint As BigInteger = BigInteger.Parse("10" & Hex, System.Globalization.NumberStyles.HexNumber)
        Dim bytes As Byte() = bigint.ToByteArray()
        Dim result() As Byte = New Byte(bytes.Length - 2) {}
        For i As Integer = 0 To bytes.Length - 2
            result(i) = bytes(bytes.Length - 2 - i)
        Next
        Return result
    End Function
#End Region

End Module
