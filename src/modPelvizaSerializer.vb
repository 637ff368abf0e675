Imports System.IO
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Module modPelvizaSerializer

    ' -- データ構造定義 --
    Private Structure cryptKey
        ''' <summary>
        ''' Key and IV are taken one after the other from the same derived byte stream in
        ''' GetCryptKey.
        ''' </summary>
        Dim Key() As Byte
        Dim IV() As Byte
    End Structure

    ''' <summary>
    ''' Rijndael means BinaryFormatter output passed through RijndaelManaged encryption; the other
    ''' three write the object unencrypted.
    ''' </summary>
    Public Enum SerializerType
        XML
        Soap
        Binary
        Rijndael
    End Enum

    ''' <summary>
    ''' Raised in place of any error during deserialization; a missing file fails earlier, where the
    ''' stream is opened outside the Try, with the usual I/O exception.
    ''' </summary>
    Public Class IgnoreFormatException
        Inherits ApplicationException
        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    ' -- 共通変数宣言 --
    Private mPreFixKey As String = "!PELVIZA#"
    Private mSaltKey As String = "modPelvizaSerializer salt key"

    Public Sub InitCryptSerializer(PreFixKey As String, SaltKey As String)
        mPreFixKey = PreFixKey
        mSaltKey = SaltKey
    End Sub

    ''' <summary>
    ''' PBKDF2 via Rfc2898DeriveBytes with 1000 iterations. With RijndaelManaged defaults of KeySize
    ''' 256 and BlockSize 128, the first 32 bytes become the key and the next 16 the IV. The same
    ''' password therefore always yields the same pair, and swapping the two GetBytes calls would
    ''' change both.
    ''' </summary>
    Private Function GetCryptKey(Password As String, KeySize As Integer, BlockSize As Integer) As cryptKey
        Dim SaltBin() As Byte = System.Text.Encoding.UTF8.GetBytes(mSaltKey)
        Dim kg As New Rfc2898DeriveBytes(mPreFixKey & Password, SaltBin)
        kg.IterationCount = 1000

        Dim ret As New cryptKey
        ret.Key = kg.GetBytes(KeySize \ 8)
        ret.IV = kg.GetBytes(BlockSize \ 8)
        Return ret
    End Function


    'シリアライズデータの保存
    Public Sub SaveSerializer(Mode As SerializerType, FileName As String, ByRef TargetVar As Object, Optional Password As String = "")
        ' GetDirectoryName returns an empty string for a bare file name, which is then written in
        ' the current directory without creating anything.
        Dim pathNameStr As String = Path.GetDirectoryName(FileName)
        If pathNameStr <> "" AndAlso Directory.Exists(pathNameStr) = False Then Directory.CreateDirectory(pathNameStr)

        ' A Mode outside the enum matches no case and writes nothing.
        Select Case Mode
            Case SerializerType.XML : SaveXMLSerializer(FileName, TargetVar)
            Case SerializerType.Soap : SaveSoapSerializer(FileName, TargetVar)
            Case SerializerType.Binary : SaveBinarySerializer(FileName, TargetVar)
            Case SerializerType.Rijndael : SaveCryptSerializer(FileName, TargetVar, Password)
        End Select
    End Sub

    'シリアライズデータの読込
    Public Sub ReadDeserializer(Mode As SerializerType, FileName As String, ByRef TargetVar As Object, Optional Password As String = "")
        ' Unlike saving, no directory is created; XML mode also needs TargetVar to hold an
        ' instance of the expected type.
        Select Case Mode
            Case SerializerType.XML : ReadXMLDeserializer(FileName, TargetVar)
            Case SerializerType.Soap : ReadSoapDeserializer(FileName, TargetVar)
            Case SerializerType.Binary : ReadBinaryDeserializer(FileName, TargetVar)
            Case SerializerType.Rijndael : ReadCryptDeserializer(FileName, TargetVar, Password)
        End Select
    End Sub


    'シリアライズデータの保存(暗号化)
    Public Sub SaveCryptSerializer(FileName As String, ByRef TargetVar As Object, Password As String)

        Dim Formatter As New BinaryFormatter
        ' FileMode.Create truncates an existing file before anything is serialized.
        Dim innerFs As New FileStream(FileName, FileMode.Create)

        'CryptKeyを取得する
        Dim rijndael As New RijndaelManaged()
        Dim ck As cryptKey = GetCryptKey(Password, rijndael.KeySize, rijndael.BlockSize)
        rijndael.Key = ck.Key
        rijndael.IV = ck.IV
        Dim Encryptor As ICryptoTransform = rijndael.CreateEncryptor()

        Dim cStream As New CryptoStream(innerFs, Encryptor, CryptoStreamMode.Write)
        Try
            Formatter.Serialize(cStream, TargetVar)
        Finally
            ' Closing the CryptoStream writes the final padded block and also closes innerFs, so
            ' it must come before the file is closed.
            cStream.Close()
            Encryptor.Dispose()
            innerFs.Close()
        End Try

    End Sub

    'シリアライズデータの読込(暗号化)
    Public Sub ReadCryptDeserializer(FileName As String, ByRef TargetVar As Object, Password As String)
        Dim Formatter As New BinaryFormatter
        Dim innerFs As New FileStream(FileName, FileMode.Open)
        Try
            'CryptKeyを取得する
            Dim rijndael As New RijndaelManaged()
            Dim ck As cryptKey = GetCryptKey(Password, rijndael.KeySize, rijndael.BlockSize)
            rijndael.Key = ck.Key
            rijndael.IV = ck.IV
            Dim Decryptor As ICryptoTransform = rijndael.CreateDecryptor()
            Dim cStream As New CryptoStream(innerFs, Decryptor, CryptoStreamMode.Read)

            ' A wrong password usually surfaces here as a padding or deserialization error, which
            ' the Catch reports as IgnoreFormatException.
            TargetVar = Formatter.Deserialize(cStream)
            cStream.Close()
            Decryptor.Dispose()

        Catch ex As Exception
            innerFs.Close()
            Throw New IgnoreFormatException("フォーマットかパスワードが異なります.")
        End Try
        innerFs.Close()
    End Sub

    'シリアライズデータの保存(SOAP)
    Public Sub SaveSoapSerializer(FileName As String, ByRef TargetVar As Object)
        Dim Formatter As New SoapFormatter
        Dim innerFs As New FileStream(FileName, FileMode.Create)

        Try
            Formatter.Serialize(innerFs, TargetVar)
        Finally
            innerFs.Close()
        End Try
    End Sub

    'シリアライズデータの読込(SOAP)
    Public Sub ReadSoapDeserializer(FileName As String, ByRef TargetVar As Object)
        Dim Formatter As New SoapFormatter
        Dim innerFs As New FileStream(FileName, FileMode.Open)
        Try
            TargetVar = Formatter.Deserialize(innerFs)
        Catch ex As Exception
            innerFs.Close()
            Throw New IgnoreFormatException("フォーマットが異なります.")
        End Try
        innerFs.Close()
    End Sub

    'シリアライズデータの保存
    Public Sub SaveBinarySerializer(FileName As String, ByRef TargetVar As Object)
        Dim Formatter As New BinaryFormatter
        Dim innerFs As New FileStream(FileName, FileMode.Create)

        Try
            Formatter.Serialize(innerFs, TargetVar)
        Finally
            innerFs.Close()
        End Try
    End Sub

    'シリアライズデータの読込
    Public Sub ReadBinaryDeserializer(FileName As String, ByRef TargetVar As Object)
        Dim Formatter As New BinaryFormatter
        Dim innerFs As New FileStream(FileName, FileMode.Open)
        Try
            TargetVar = Formatter.Deserialize(innerFs)
        Catch ex As Exception
            innerFs.Close()
            Throw New IgnoreFormatException("フォーマットが異なります.")
        End Try
        innerFs.Close()
    End Sub

    'シリアライズデータの保存
    Public Sub SaveXMLSerializer(FileName As String, ByRef TargetVar As Object)
        ' The serializer is built from the object's runtime type; the file is overwritten as UTF-8
        ' without a byte order mark.
        Dim Serializer As New XmlSerializer(TargetVar.GetType)
        Dim SW As New StreamWriter(FileName, False, New UTF8Encoding(False))

        Serializer.Serialize(SW, TargetVar)
        SW.Close()
    End Sub
    'シリアライズデータの読込
    Public Sub ReadXMLDeserializer(FileName As String, ByRef TargetVar As Object)
        ' The current TargetVar's type picks the serializer, so Nothing fails with
        ' NullReferenceException before the Try; the deserialized object replaces it.
        Dim Serializer As New XmlSerializer(TargetVar.GetType)
        Dim SR As New StreamReader(FileName, New UTF8Encoding(False))
        Try
            Dim Settings As New XmlReaderSettings
            ' DTDs are rejected and no external resources are resolved, so a file containing a DTD
            ' ends in IgnoreFormatException.
            Settings.DtdProcessing = DtdProcessing.Prohibit
            Settings.XmlResolver = Nothing
            Using XR As XmlReader = XmlReader.Create(SR, Settings)
                TargetVar = Serializer.Deserialize(XR)
            End Using
        Catch ex As Exception
            SR.Close()
            Throw New IgnoreFormatException("フォーマットが異なります.")
        End Try
        SR.Close()
    End Sub

End Module
