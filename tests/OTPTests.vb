''' <summary>Codes by RFC 6238.</summary>
Public Class OTPTests

    ''' <summary>
    ''' 32 Base32 characters carry 160 bits, 20 bytes; the longer seeds carry at least 32 and 64
    ''' bytes for SHA256 and SHA512.
    ''' </summary>
    Private Const Seed20 As String = "GEZDGNBVGY3TQOJQGEZDGNBVGY3TQOJQ"
    Private Const Seed32 As String = Seed20 & "GEZDGNBVGY3TQOJQGEZA"
    Private Const Seed64 As String = Seed20 & Seed20 & Seed20 & "GEZDGNA"

    <Theory>
    <InlineData(totpAlgorithm.SHA1, Seed20, 30, 8, 0, 1111111109L, "07081804", 1)>
    <InlineData(totpAlgorithm.SHA256, Seed32, 30, 8, 0, 59L, "46119246", 1)>
    <InlineData(totpAlgorithm.SHA512, Seed64, 30, 8, 0, 59L, "90693936", 1)>
    <InlineData(totpAlgorithm.SHA1, Seed20, 60, 6, 30, 1111111139L, "360094", 31)>
    Public Sub CodesFollowRfc6238(algorithm As totpAlgorithm, secret As String, period As Integer, digits As Integer, offset As Integer, time As Long, code As String, left As Integer)
        Dim target As New otpParam("")
        target.Secret = secret
        target.Algorithm = algorithm
        target.Period = period
        target.Digits = digits
        target.TimeOffset = offset
        ' Time minus offset gives the position in the step: 1111111109 is 29 seconds into a
        ' 30-second step, leaving 1; in the last case 1111111139 − 30 is 29 seconds into a
        ' 60-second step, leaving 31.
        Dim result As otpResult = GetOTPCode(target, time)
        Assert.Equal(code, result.OTP)
        Assert.Equal(left, result.RemainingSeconds)
    End Sub

End Class
