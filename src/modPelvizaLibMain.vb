Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Collections.ObjectModel

''' <summary>
''' Arguments starting with / become upper-cased keys. The next plain argument is stored under that
''' key, and later plain arguments go back to the NULL key, which collects everything not after a
''' switch. Repeated values are joined with tabs, so /OUT a b /out c gives OUT = a&lt;tab&gt;c and
''' NULL = b. An empty argument also resets to NULL.
''' </summary>
Module modPelvizaLibMain

    ' -- 共通変数宣言 --
    Private Const Base32List As String = "abcdefghijklmnopqrstuvwxyz234567"

    ' -- 共通定数宣言 --
    Public ReadOnly UnixEpoch As New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)

    ' -- 共通列挙型宣言 --
    Public Enum glCharType
        AlphabetLowerCase = 1   'a-z
        AlphabetUpperCase = 2   'A-Z
        Number = 4              '0-9
        Symbol = 8              '!@#$%^&*()_-+=[{]};:<>|./?
        ExceptLikeChars = 1024  'ln1hbdqopLNIHBDQOP[{]}()<>|
    End Enum

    'コマンドライン解析
    Public Function ReadCommandLine(CommandLineArgs As ReadOnlyCollection(Of String)) As Dictionary(Of String, String)
        Dim Result As New Dictionary(Of String, String)
        Dim MainKey As String = "NULL"
        Result.Add(MainKey, "")

        For Each Argument As String In CommandLineArgs
            If Argument <> "" Then
                If Argument.Substring(0, 1) = "/" Then
                    MainKey = Argument.Substring(1).ToUpper
                    If Not Result.ContainsKey(MainKey) Then Result.Add(MainKey, "")
                Else
                    Result(MainKey) &= IIf(Result(MainKey) = "", "", vbTab) & Argument
                    MainKey = "NULL"
                End If
            Else
                MainKey = "NULL"
            End If
        Next
        Return Result
    End Function

    'UnixTimeの取得
    Public Function ToUnixTime(TargetTime As DateTime) As Long
        Dim diff As TimeSpan

        TargetTime = TargetTime.ToUniversalTime
        diff = TargetTime.Subtract(UnixEpoch)
        Return CType(Math.Floor(diff.TotalSeconds), Long)
    End Function
    Public Function FromUnixTime(TargetTime As Long) As DateTime
        Return UnixEpoch.AddSeconds(TargetTime)
    End Function

    'BASE32をバイナリデコードします.
    Public Function FromBase32(Base32Str As String) As Byte()
        Dim BinSource As String = ""
        For pos As Integer = 0 To Base32Str.Length - 1
            Dim Letter As String = Base32Str.Substring(pos, 1)
            Dim Code As Integer = Base32List.IndexOf(Letter.ToLower)
            If Code < 0 Then
                Throw New IgnoreCodeException("キーにBASE32で取り扱えない文字があります.")
            End If
            ' Convert.ToString gives binary digits, CInt reads them as a decimal number and the
            ' format pads back to five digits: index 2 gives 10, then 00010.
            BinSource &= String.Format("{0:00000}", CInt(Convert.ToString(Code, 2)))
        Next
        If BinSource.Length Mod 8 > 0 Then
            BinSource &= StrDup(8 - (BinSource.Length Mod 8), "0")
        End If

        Dim Result((BinSource.Length / 8) - 1) As Byte
        For pos As Integer = 0 To BinSource.Length - 1 Step 8
            Result(pos / 8) = Convert.ToInt16(BinSource.Substring(pos, 8), 2)
        Next
        Return Result
    End Function

    'プログラムの場所パスを取得する
    Public Function GetExecutePath() As String
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\"
    End Function

    'ユーザーのアプリケーションデータのパスを取得する
    Public Function GetAppDataPath() As String
        Dim PName As String = My.Application.Info.AssemblyName
        Dim CompName As String = My.Application.Info.CompanyName
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & CompName & "\" & PName & "\"
    End Function

    'ランダム文字列の作成
    Public Function GetRandomString(Optional Length As Integer = 8, Optional CharType As glCharType = glCharType.AlphabetLowerCase Or glCharType.AlphabetUpperCase Or glCharType.Number Or glCharType.ExceptLikeChars) As String
        Dim CandidateSource As String = ""
        If (CharType And glCharType.AlphabetLowerCase) = glCharType.AlphabetLowerCase Then CandidateSource &= "abcdefghijklmnopqrstuvwxyz"
        If (CharType And glCharType.AlphabetUpperCase) = glCharType.AlphabetUpperCase Then CandidateSource &= "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If (CharType And glCharType.Number) = glCharType.Number Then CandidateSource &= "0123456789"
        If (CharType And glCharType.Symbol) = glCharType.Symbol Then CandidateSource &= "!@#$%^&*()_-+=[{]};:<>|./?"

        If (CharType And glCharType.ExceptLikeChars) = glCharType.ExceptLikeChars Then
            ' With Symbol also set, this leaves only @#$%^&*_-+=./? from the symbols.
            For Each ExceptChar As Char In "0OijlI1!|[{]};:(<)>".ToCharArray
                CandidateSource = CandidateSource.Replace(ExceptChar, "")
            Next
        End If

        'ランダムな文字列に置換
        Dim sb As New StringBuilder(Length)
        Using rng As New RNGCryptoServiceProvider()
            Dim buf(3) As Byte
            For i As Integer = 1 To Length
                rng.GetBytes(buf)
                Dim n As Integer = CInt(BitConverter.ToUInt32(buf, 0) Mod CUInt(CandidateSource.Length))
                sb.Append(CandidateSource.Chars(n))
            Next
        End Using
        Return sb.ToString
    End Function

    Public Class IgnoreCodeException
        Inherits ApplicationException
        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

End Module
