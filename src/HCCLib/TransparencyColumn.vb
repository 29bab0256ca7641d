Namespace HCCLib
  ''' <summary>
  ''' Cross-section of a round column for the input form: the outline, and Count bars at the
  ''' distance Cover from the edge, the first at StartAngle (degrees, counter-clockwise from the
  ''' right), the others evenly spaced. The parts of the control outside the circle stay
  ''' transparent: it is drawn on TransparenyColor, which is then made transparent.
  ''' </summary>
  Public Class TransparencyColumn
    Inherits Control

    ''' <summary>
    ''' The default Count 4 and StartAngle 0 give four bars at 0°, 90°, 180° and 270°, and the first
    ''' bar sits at the right.
    ''' </summary>
    Private _Count As Integer = 4
    Private _Cover As Integer = 4
    Private _ReinSize As Integer = 7
    Private _StartAngle As Single
    Private _LineWidth As Single = 1
    Private _FillColor As Color = Color.White
    Private _LineColor As Color = Color.Black
    Private _ReinColor As Color = Color.Black
    ''' <summary>
    ''' Every pixel drawn in exactly this colour becomes transparent in OnPaint, so FillColor,
    ''' LineColor and ReinColor must differ from it, or those parts vanish too.
    ''' </summary>
    Private _TransparenyColor As Color = Color.Green

    Public Sub New()
      ' ResizeRedraw is needed because the circle and bar positions depend on Width and Height.
      ' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer makes the control draw
      ' itself in OnPaint without flicker.
      SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' Each setter stores the value without a range check and calls Invalidate, so the next paint
    ''' uses it. A Count of 0 or less draws no bars, because BarCentres clamps it to 0.
    ''' </summary>
    Public Property Count() As Integer
      Get
        Return _Count
      End Get
      Set(ByVal Value As Integer)
        _Count = Value : Invalidate()
      End Set
    End Property

    Public Property Cover() As Integer
      Get
        Return _Cover
      End Get
      Set(ByVal Value As Integer)
        _Cover = Value : Invalidate()
      End Set
    End Property

    Public Property ReinSize() As Integer
      Get
        Return _ReinSize
      End Get
      Set(ByVal Value As Integer)
        _ReinSize = Value : Invalidate()
      End Set
    End Property

    Public Property StartAngle() As Single
      Get
        Return _StartAngle
      End Get
      Set(ByVal Value As Single)
        _StartAngle = Value : Invalidate()
      End Set
    End Property

    Public Property LineWidth() As Single
      Get
        Return _LineWidth
      End Get
      Set(ByVal Value As Single)
        _LineWidth = Value : Invalidate()
      End Set
    End Property

    Public Property FillColor() As Color
      Get
        Return _FillColor
      End Get
      Set(ByVal Value As Color)
        _FillColor = Value : Invalidate()
      End Set
    End Property

    Public Property LineColor() As Color
      Get
        Return _LineColor
      End Get
      Set(ByVal Value As Color)
        _LineColor = Value : Invalidate()
      End Set
    End Property

    Public Property ReinColor() As Color
      Get
        Return _ReinColor
      End Get
      Set(ByVal Value As Color)
        _ReinColor = Value : Invalidate()
      End Set
    End Property

    Public Property TransparenyColor() As Color
      Get
        Return _TransparenyColor
      End Get
      Set(ByVal Value As Color)
        _TransparenyColor = Value : Invalidate()
      End Set
    End Property

    ''' <summary>
    ''' Centres of the bars in control pixels. Example: Size 52, LineWidth 1, Cover 4, ReinSize 7
    ''' and Count 4 from 0° give the circle radius 51/2 - 4 - 3.5 = 18 around (26, 26):
    ''' (44, 26), (26, 8), (8, 26), (26, 44).
    ''' </summary>
    Public Function BarCentres() As PointF()
      Dim n As Integer = Math.Max(_Count, 0)
      ' With n = 0 this declares pts(-1), an empty array, so the loop is skipped and no bars are
      ' returned.
      Dim pts(n - 1) As PointF
      Dim d As Single = Math.Min(Width, Height) - _LineWidth
      Dim r As Single = d / 2 - _Cover - _ReinSize / 2.0F
      For i As Integer = 0 To n - 1
        ' The bars are spaced 360/n degrees apart from StartAngle. For example, Count 3 and
        ' StartAngle 90 give 90°, 210° and 330°.
        Dim a As Double = (_StartAngle + i * 360.0 / n) * Math.PI / 180
        ' Y is subtracted because screen Y grows downward, so rising angles turn counter-clockwise
        ' on screen.
        pts(i) = New PointF(CSng(Width / 2 + r * Math.Cos(a)), CSng(Height / 2 - r * Math.Sin(a)))
      Next
      Return pts
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      ' Below 2 pixels nothing is drawn, which also avoids creating a Bitmap of width or height 0.
      If Width < 2 OrElse Height < 2 Then Return
      Using bm As New Bitmap(Width, Height), g As Graphics = Graphics.FromImage(bm)
        g.Clear(_TransparenyColor)
        ' LineWidth is taken off the diameter so that the pen, centred on the outline, stays
        ' inside the bitmap. For example, Size 52 and LineWidth 1 give d = 50 and the rectangle
        ' (1, 1, 50, 50).
        Dim d As Single = Math.Min(Width, Height) - _LineWidth - 1
        Dim rc As New RectangleF((Width - d) / 2, (Height - d) / 2, d, d)
        Using b As New SolidBrush(_FillColor), p As New Pen(_LineColor, _LineWidth), rb As New SolidBrush(_ReinColor)
          ' The fill comes first, then the outline over it, and the bars come last so that they
          ' lie on top.
          g.FillEllipse(b, rc)
          g.DrawEllipse(p, rc)
          For Each c As PointF In BarCentres()
            g.FillEllipse(rb, c.X - _ReinSize / 2.0F, c.Y - _ReinSize / 2.0F, _ReinSize, _ReinSize)
          Next
        End Using
        ' Only the corners outside the circle still have the clear colour, so after this they show
        ' whatever was painted behind the bitmap.
        bm.MakeTransparent(_TransparenyColor)
        e.Graphics.DrawImage(bm, 0, 0)
      End Using
    End Sub
  End Class
End Namespace
