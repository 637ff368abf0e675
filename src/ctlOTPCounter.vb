''' <summary>
''' Draws a ring-shaped countdown. Each property setter and each resize rebuilds a bitmap. On it, a
''' pie covering Value/Period of a full turn is painted in PieColor, and its centre is then covered
''' by a back-colour ellipse sized by PieRatio. The bitmap replaces the picture box image, and Value
''' is written to a label on top of it. Value is clamped to 0 to Period and PieRatio to 0 to 100, so
''' the sweep never exceeds 360 degrees.
''' </summary>
Public Class ctlOTPCounter
    Public Enum otpcPeriod As Integer
        Period30s = 30
        Period60s = 60
    End Enum

    Public Enum otpcDirection As Integer
        Clockwise = 0
        CounterClockwise = 1
    End Enum

    Dim _Period As otpcPeriod = otpcPeriod.Period30s
    Dim _Direction As otpcDirection = otpcDirection.Clockwise
    Dim _Value As Integer = 0
    Dim _PieColor As Color = Color.Gray
    Dim _PieRatio As Integer = 20

    Public Sub New()
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        picCounter.Controls.Add(lblCount)

        DrawImage()

    End Sub

    Public Property Period() As otpcPeriod
        Get
            Return _Period
        End Get
        Set(ByVal value As otpcPeriod)
            _Period = value
            DrawImage()
        End Set
    End Property

    Public Property Direction() As otpcDirection
        Get
            Return _Direction
        End Get
        Set(ByVal value As otpcDirection)
            _Direction = value
            DrawImage()
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            ' The upper bound is the current Period, so a later Period change does not re-clamp a
            ' stored Value.
            If value > _Period Then value = _Period
            If value < 0 Then value = 0
            _Value = value
            DrawImage()
        End Set
    End Property

    Public Property PieColor() As Color
        Get
            Return _PieColor
        End Get
        Set(ByVal value As Color)
            _PieColor = value
            DrawImage()
        End Set
    End Property

    Public Property PieRatio() As Integer
        Get
            Return _PieRatio
        End Get
        Set(ByVal value As Integer)
            If value > 100 Then value = 100
            If value < 0 Then value = 0
            _PieRatio = value
            DrawImage()
        End Set
    End Property

    Private Sub DrawImage()
        Dim _Image As New Bitmap(picCounter.Width, picCounter.Height)
        Dim _Graphics As Graphics = Graphics.FromImage(_Image)
        Dim DrawBrush As New SolidBrush(_PieColor)
        Dim InsideBrush As New SolidBrush(Me.BackColor)
        Dim CounterWidth As Integer = picCounter.Width - 1
        Dim CounterHeight As Integer = picCounter.Height - 1
        ' The hole keeps (100 - PieRatio) percent of the size. For a width of 100 and PieRatio 20,
        ' CounterWidth is 99 and CenterWidth is Int(79.2) = 79. InsideX is then Int(20 / 2) = 10,
        ' leaving a 10-pixel ring on each side.
        Dim CenterWidth As Integer = Int(CounterWidth / 100 * (100 - _PieRatio))
        Dim CenterHeight As Integer = Int(CounterHeight / 100 * (100 - _PieRatio))
        Dim InsideX As Integer = Int((CounterWidth - CenterWidth) / 2)
        Dim InsideY As Integer = Int((CounterHeight - CenterHeight) / 2)
        Select Case _Direction
            Case otpcDirection.Clockwise
                ' The sector ends at 12 o'clock. For Period 30 and Value 10, the sweep is 120 and
                ' the start is -210. As Value falls, the start edge moves clockwise toward the
                ' top.
                _Graphics.FillPie(DrawBrush, 0, 0, CounterWidth, CounterHeight, -90 - CSng(360 / _Period * _Value), CSng(360 / _Period * _Value))
            Case otpcDirection.CounterClockwise
                ' The sector starts at 12 o'clock and sweeps clockwise. As Value falls, its far
                ' edge moves back counterclockwise.
                _Graphics.FillPie(DrawBrush, 0, 0, CounterWidth, CounterHeight, -90, CSng(360 / _Period * _Value))
        End Select
        ' With PieRatio 0 the hole covers the whole pie, and with 100 it has zero size, leaving a
        ' solid pie.
        _Graphics.FillPie(InsideBrush, InsideX, InsideY, CenterWidth, CenterHeight, 0, 360)
        _Graphics.Dispose()
        DrawBrush.Dispose()
        InsideBrush.Dispose()
        ' The replaced image is released here, since the picture box does not dispose it.
        Dim OldImage As Image = Me.picCounter.Image
        Me.picCounter.Image = _Image
        If OldImage IsNot Nothing Then OldImage.Dispose()
        lblCount.Text = CStr(_Value)
    End Sub

    Private Sub ctlOTPCounter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        DrawImage()
    End Sub
End Class
