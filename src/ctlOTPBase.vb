''' <summary>
''' Shows one OTP entry. SetOTP stores the parameters, fills the issuer and account labels and
''' passes the period to the embedded counter. StartOTP enables a 50 ms timer whose Tick calls
''' DrawOTP. DrawOTP gets the code and remaining seconds from GetOTPCode at Now and shows them on
''' the label and counter, which turns red at 5 seconds or fewer. On an exception it clears the
''' stored parameters, stops the timer and shows the message, so no more timed redraws happen until
''' StartOTP is called again.
''' </summary>
Public Class ctlOTPBase
    Public Enum otpcPeriod
        Period30s = ctlOTPCounter.otpcPeriod.Period30s
        Period60s = ctlOTPCounter.otpcPeriod.Period60s
    End Enum

    Dim DispOTPData As New otpParam
    Dim WithEvents _OTPTimer As New Timer
    Dim LastDraw As DateTime

    Public Sub New()
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _OTPTimer.Interval = 50
        LastDraw = Now
    End Sub

    Public ReadOnly Property Code() As String
        Get
            Return lblOTP.Text
        End Get
    End Property

    Public ReadOnly Property Label() As String
        Get
            Return DispOTPData.Label
        End Get
    End Property

    Public ReadOnly Property Issuer() As String
        Get
            Return DispOTPData.Issuer
        End Get
    End Property

    Public ReadOnly Property Account() As String
        Get
            Return DispOTPData.Account
        End Get
    End Property

    Public Sub SetOTP(ByVal OTPData As otpParam)
        DispOTPData = OTPData
        lblIssuer.Text = OTPData.Issuer
        lblAccount.Text = OTPData.Account
        otpcCounter.Period = OTPData.Period
        ' The new code is drawn at once only while running, so a stopped control keeps showing the
        ' previous code until it is started.
        If _OTPTimer.Enabled = True Then DrawOTP()
    End Sub

    Public Sub StartOTP()
        _OTPTimer.Enabled = True
    End Sub

    Public Sub StopOTP()
        _OTPTimer.Enabled = False
    End Sub

    Public Sub DrawOTP()
        If Not DispOTPData.Secret = "" Then
            ' Resets the red mark set by a click, so the mark lasts only until the next redraw.
            lblOTP.ForeColor = Color.Black
            Try
                Dim WorkOTPResult As otpResult
                WorkOTPResult = GetOTPCode(DispOTPData, Now)
                lblOTP.Text = WorkOTPResult.OTP
                otpcCounter.Value = WorkOTPResult.RemainingSeconds
                If WorkOTPResult.RemainingSeconds <= 5 Then
                    otpcCounter.ForeColor = Color.Red
                    otpcCounter.PieColor = Color.Red
                Else
                    otpcCounter.ForeColor = Color.Gray
                    otpcCounter.PieColor = Color.Gray
                End If
            Catch ex As Exception
                DispOTPData = New otpParam
                _OTPTimer.Enabled = False
                lblIssuer.Text = "OTP Error"
                lblAccount.Text = ex.Message
                lblOTP.Text = "--------"
                ' Setting the counter to its full period shows a full pie in the error state.
                otpcCounter.Value = otpcCounter.Period
                otpcCounter.ForeColor = Color.Red
                otpcCounter.PieColor = Color.Red
            End Try
        End If
    End Sub

    Private Sub _OTPTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _OTPTimer.Tick
        ' A draw is skipped when Now equals the time of the previous draw.
        If Not LastDraw = Now Then
            DrawOTP()
            LastDraw = Now
        End If
    End Sub

    Private Sub lblOTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOTP.Click
        If Not DispOTPData.Secret = "" Then
            Clipboard.SetText(lblOTP.Text)
            ' Turns the code red to show it was copied, until DrawOTP sets it back to black.
            lblOTP.ForeColor = Color.Red
        End If
    End Sub
End Class
