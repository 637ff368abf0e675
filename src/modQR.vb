''' <summary>
''' Writes and reads QR codes with the ZXing library. SetQRCode draws a string into a bitmap of the
''' caller's size. FindQRCode reads a code either from an image file picked in a dialog or from a
''' capture of each screen in turn. Both routes end in FindQRProc, whose RaiseError flag decides
''' whether a missing code throws or yields an empty string.
''' </summary>
Module modQR
    Public Enum QRFindMode
        FromFile
        FromScreen
    End Enum
    ''' <summary>QRコードを生成します.</summary>
    ''' <param name="TargetString">QR化する文字列</param>
    ''' <param name="TargetImage">出力先Bitmap</param>
    Public Sub SetQRCode(TargetString As String, ByRef TargetImage As Bitmap)
        Dim QR As New ZXing.BarcodeWriter
        QR.Format = ZXing.BarcodeFormat.QR_CODE
        QR.Options.Height = TargetImage.Height
        QR.Options.Width = TargetImage.Width
        ' Level L is the lowest error correction and gives the least dense symbol for a given
        ' string.
        QR.Options.Hints(ZXing.EncodeHintType.ERROR_CORRECTION) = ZXing.QrCode.Internal.ErrorCorrectionLevel.L
        ' Only the size of the given bitmap is used; it is released and replaced by the code.
        TargetImage.Dispose()
        TargetImage = QR.Write(TargetString)
    End Sub
    ''' <summary>QRコードを検索します.</summary>
    ''' <param name="FindMode">検索対象とする媒体を指定します.</param>
    ''' <returns>参照先文字列が返ります. QRコードが見つからない場合は空文字列が返ります.</returns>
    Public Function FindQRCode(FindMode As QRFindMode) As String
        ' From a file, an image without a code throws inside FindQRProc, and only a cancelled
        ' dialog yields an empty string. On the screen route, a code found on no screen raises
        ' ArgumentException here.
        Dim rtnCode As String = ""
        Select Case FindMode
            Case QRFindMode.FromFile
                rtnCode = FindQRCodeFile()
            Case QRFindMode.FromScreen
                ' The first screen that gives a nonempty text wins, and later screens are not
                ' captured.
                For Each crrScreen In Screen.AllScreens
                    rtnCode = FindQRCodeScreen(crrScreen)
                    If rtnCode = "" Then
                    Else
                        Exit For
                    End If
                Next
                If rtnCode = "" Then
                    Throw New ArgumentException("QRコードが見つかりませんでした.")
                End If
        End Select
        Return rtnCode
    End Function
    Private Function FindQRCodeFile() As String
        Dim ofd As New OpenFileDialog

        ofd.Title = "画像ファイル選択"
        ofd.Filter = "画像ファイル(*.jpg;*.jpeg;*.png;*.gif;*bmp)|*.jpg;*.jpeg;*.png;*.gif;*bmp|全てのファイル(*.*)|*.*"
        ofd.RestoreDirectory = True
        If ofd.ShowDialog(Form.ActiveForm) = DialogResult.OK Then
            ' Using releases the bitmap, and with it the lock Image.FromFile holds on the file,
            ' even when FindQRProc throws.
            Using TestBitmap As Bitmap = System.Drawing.Image.FromFile(ofd.FileName)
                Return FindQRProc(TestBitmap, True)
            End Using
        Else
            Return ""
        End If
    End Function

    Private Function FindQRCodeScreen(TargetScreen As Screen) As String
        Dim ScreenBMP As New Bitmap(TargetScreen.Bounds.Width, TargetScreen.Bounds.Height)
        Dim ScreenGrp As Graphics = Graphics.FromImage(ScreenBMP)

        ' Bounds are in virtual desktop coordinates. A monitor left of the primary at Left -1920,
        ' width 1920, is copied from (-1920, 0) into the bitmap at (0, 0).
        ScreenGrp.CopyFromScreen(New Point(TargetScreen.Bounds.Left, TargetScreen.Bounds.Top), New Point(0, 0), ScreenBMP.Size)
        ScreenGrp.Dispose()

        Dim QrCodeData As String = FindQRProc(ScreenBMP, False)
        ScreenBMP.Dispose()
        Return QrCodeData

    End Function
    Private Function FindQRProc(ByRef Image As Bitmap, RaiseError As Boolean) As String
        Dim reader = New ZXing.BarcodeReader()
        Dim result = reader.Decode(Image)
        If result Is Nothing Then
            If RaiseError Then
                Throw New ArgumentException("QRコードが見つかりませんでした.")
            Else
                Return ""
            End If
        Else
            Return result.Text
        End If
    End Function
End Module
