' Stand-in for the maker's ViewGraphic library (not available): dimension lines and angle dimensions.
' A dimension line measures from the start to the end point and lies Height drawing units to the right
' of that direction (below a chain drawn left to right, right of a chain drawn upwards). Its text is
' centred, or with DL_TextAlign Left/Right flush with the start/end of the line.
Imports System.Drawing.Drawing2D

Namespace ViewGraphic
  Public MustInherit Class vp_DimensionalObject
    Inherits vp_ViewBase

    Public Enum DL_TextAlign
      Left
      Center
      Right
    End Enum

    Friend Property Text As String = ""

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      CType(Target, vp_DimensionalObject).Text = Text
    End Sub
  End Class

  Public Class vp_Dimensional_Line
    Inherits vp_DimensionalObject
    Private _P1 As New vp_Point, _P2 As New vp_Point
    ''' <summary>Distance of the dimension line from the measured points (drawing units).</summary>
    Public Property Height As Double = 50
    Friend Property TextAlign As DL_TextAlign = DL_TextAlign.Center

    Private Sub New()
    End Sub

    Public Sub New(ByVal Viewport As vp_Viewport)
      Me.Viewport = Viewport
    End Sub

    Public Sub SetValue(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Text As String, _
                        Optional ByVal Align As DL_TextAlign = DL_TextAlign.Center)
      _P1.X = x1 : _P1.Y = y1
      _P2.X = x2 : _P2.Y = y2
      Me.Text = Text
      TextAlign = Align
    End Sub

    Friend ReadOnly Property Length As Double
      Get
        Return Geo.Distance(_P1, _P2)
      End Get
    End Property

    ''' <summary>"Text = length" (length alone without a text), in mm.</summary>
    Friend ReadOnly Property Caption As String
      Get
        Dim v As String = Length.ToString("0")
        Return If(String.IsNullOrEmpty(Text), v, Text & " = " & v)
      End Get
    End Property

    ''' <summary>Unit direction and right-hand normal; False when both points coincide.</summary>
    Private Function Frame(ByRef ux As Double, ByRef uy As Double, ByRef nx As Double, ByRef ny As Double) As Boolean
      Dim l As Double = Length
      If l < 0.000001 Then Return False
      ux = (_P2.X - _P1.X) / l : uy = (_P2.Y - _P1.Y) / l
      nx = uy : ny = -ux
      Return True
    End Function

    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Dim ux, uy, nx, ny As Double
        If Not Frame(ux, uy, nx, ny) Then Return BoundsOf({_P1, _P2})
        Return BoundsOf({_P1, _P2, New vp_Point(_P1.X + nx * Height, _P1.Y + ny * Height), New vp_Point(_P2.X + nx * Height, _P2.Y + ny * Height)})
      End Get
    End Property

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      Geo.Move(_P1, dx, dy)
      Geo.Move(_P2, dx, dy)
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(DrivePoint.X, DrivePoint.Y)
      Geo.DrivePoint_DEG(_P1, c, Angle)
      Geo.DrivePoint_DEG(_P2, c, Angle)
    End Sub

    ''' <summary>Mirrors the points and swaps them, so the dimension stays on the mirrored side.</summary>
    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(BasisPoint.X, BasisPoint.Y)
      Geo.Mirror(_P1, c, Angle)
      Geo.Mirror(_P2, c, Angle)
      Dim t As vp_Point = _P1 : _P1 = _P2 : _P2 = t
      If TextAlign <> DL_TextAlign.Center Then TextAlign = If(TextAlign = DL_TextAlign.Left, DL_TextAlign.Right, DL_TextAlign.Left)
    End Sub

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      Dim t As vp_Dimensional_Line = CType(Target, vp_Dimensional_Line)
      t.SetValue(_P1.X, _P1.Y, _P2.X, _P2.Y, Text, TextAlign)
      t.Height = Height
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      Dim ux, uy, nx, ny As Double
      If Not Frame(ux, uy, nx, ny) Then Exit Sub
      Dim h As Double = Height
      Using p As Pen = dc.MakePen(Me)
        p.DashStyle = DashStyle.Solid
        ' extension lines, dimension line
        dc.G.DrawLine(p, dc.Pt(_P1.X + nx * h * 0.1, _P1.Y + ny * h * 0.1), dc.Pt(_P1.X + nx * h * 1.15, _P1.Y + ny * h * 1.15))
        dc.G.DrawLine(p, dc.Pt(_P2.X + nx * h * 0.1, _P2.Y + ny * h * 0.1), dc.Pt(_P2.X + nx * h * 1.15, _P2.Y + ny * h * 1.15))
        Dim a As PointF = dc.Pt(_P1.X + nx * h, _P1.Y + ny * h), b As PointF = dc.Pt(_P2.X + nx * h, _P2.Y + ny * h)
        dc.G.DrawLine(p, a, b)
        ' oblique ticks (45 degrees to the line)
        Dim t As Single = dc.Units(4, 1.2F)
        Dim tx As Single = CSng((ux + nx) / Math.Sqrt(2) * t), ty As Single = CSng(-(uy + ny) / Math.Sqrt(2) * t)
        dc.G.DrawLine(p, a.X - tx, a.Y - ty, a.X + tx, a.Y + ty)
        dc.G.DrawLine(p, b.X - tx, b.Y - ty, b.X + tx, b.Y + ty)
      End Using
      ' text along the line, readable, on the outer side
      Dim ang As Double, flip As Boolean, vA As StringAlignment
      TextFrame(ux, uy, nx, ny, ang, flip, vA)
      Dim gap As Double = dc.Units(2, 0.7F) / dc.Scale
      Dim px, py As Double, hA As StringAlignment = StringAlignment.Center
      Select Case TextAlign
        Case DL_TextAlign.Left
          px = _P1.X + nx * h + ux * gap : py = _P1.Y + ny * h + uy * gap
          hA = If(flip, StringAlignment.Far, StringAlignment.Near)
        Case DL_TextAlign.Right
          px = _P2.X + nx * h - ux * gap : py = _P2.Y + ny * h - uy * gap
          hA = If(flip, StringAlignment.Near, StringAlignment.Far)
        Case Else
          px = (_P1.X + _P2.X) / 2 + nx * h : py = (_P1.Y + _P2.Y) / 2 + ny * h
      End Select
      px += nx * gap : py += ny * gap
      vp_Text.DrawString(dc, Caption, dc.DefaultFont(), dc.Pt(px, py), CSng(ang), hA, vA)
    End Sub

    ''' <summary>Text angle (degrees, -90 to 90), whether it runs against the line, and the vertical alignment putting it outside.</summary>
    Private Shared Sub TextFrame(ByVal ux As Double, ByVal uy As Double, ByVal nx As Double, ByVal ny As Double, _
                                 ByRef ang As Double, ByRef flip As Boolean, ByRef vA As StringAlignment)
      ang = Math.Atan2(uy, ux) * 180 / Math.PI
      flip = ang > 90.001 OrElse ang <= -89.999
      If flip Then ang -= 180 * Math.Sign(ang)
      Dim lx As Double = If(flip, uy, -uy), ly As Double = If(flip, -ux, ux)   ' "up" of the text
      vA = If(lx * nx + ly * ny > 0, StringAlignment.Far, StringAlignment.Near)
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      Dim ux, uy, nx, ny As Double
      If Not Frame(ux, uy, nx, ny) Then Exit Sub
      Dim h As Double = Height
      w.Line(_P1.X + nx * h * 0.1, _P1.Y + ny * h * 0.1, _P1.X + nx * h * 1.15, _P1.Y + ny * h * 1.15)
      w.Line(_P2.X + nx * h * 0.1, _P2.Y + ny * h * 0.1, _P2.X + nx * h * 1.15, _P2.Y + ny * h * 1.15)
      w.Line(_P1.X + nx * h, _P1.Y + ny * h, _P2.X + nx * h, _P2.Y + ny * h)
      Dim t As Double = w.TextHeight / 2 / Math.Sqrt(2)
      For Each e As vp_Point In {New vp_Point(_P1.X + nx * h, _P1.Y + ny * h), New vp_Point(_P2.X + nx * h, _P2.Y + ny * h)}
        w.Line(e.X - (ux + nx) * t, e.Y - (uy + ny) * t, e.X + (ux + nx) * t, e.Y + (uy + ny) * t)
      Next
      Dim ang As Double, flip As Boolean, vA As StringAlignment
      TextFrame(ux, uy, nx, ny, ang, flip, vA)
      Dim g As Double = w.TextHeight * 0.3
      Dim t0 As Double = If(TextAlign = DL_TextAlign.Left, g, If(TextAlign = DL_TextAlign.Right, Length - g, Length / 2))
      Dim hA As StringAlignment = If(TextAlign = DL_TextAlign.Center, StringAlignment.Center, _
                                     If((TextAlign = DL_TextAlign.Left) Xor flip, StringAlignment.Near, StringAlignment.Far))
      w.Text(_P1.X + ux * t0 + nx * (h + g), _P1.Y + uy * t0 + ny * (h + g), Caption, ang, hA, vA)
    End Sub
  End Class

  ''' <summary>Arc of the given radius about the centre from the direction of P1 to that of P2 (counter-clockwise).</summary>
  Public Class vp_DimensionalAngle
    Inherits vp_DimensionalObject
    Private _C As New vp_Point, _P1 As New vp_Point, _P2 As New vp_Point
    Friend Property Radius As Double
    ''' <summary>Above 1 the text reads "Multiplier x angle" (one of several equal angles).</summary>
    Public Property Multiplier As Integer = 1

    Private Sub New()
    End Sub

    Public Sub New(ByVal Viewport As vp_Viewport)
      Me.Viewport = Viewport
    End Sub

    Public Sub SetValue(ByVal Center As vp_Point, ByVal P1 As vp_Point, ByVal P2 As vp_Point, ByVal Radius As Double, ByVal Text As String)
      _C = New vp_Point(Center.X, Center.Y)
      _P1 = New vp_Point(P1.X, P1.Y)
      _P2 = New vp_Point(P2.X, P2.Y)
      Me.Radius = Radius
      Me.Text = Text
    End Sub

    Friend ReadOnly Property StartAngle As Double
      Get
        Return Math.Atan2(_P1.Y - _C.Y, _P1.X - _C.X) * 180 / Math.PI
      End Get
    End Property

    ''' <summary>Angle from P1 to P2 in degrees, 0 to below 360.</summary>
    Friend ReadOnly Property Angle As Double
      Get
        Dim a As Double = Math.Atan2(_P2.Y - _C.Y, _P2.X - _C.X) * 180 / Math.PI - StartAngle
        While a < 0 : a += 360 : End While
        While a >= 360 : a -= 360 : End While
        Return a
      End Get
    End Property

    Friend ReadOnly Property Caption As String
      Get
        Dim v As String = Angle.ToString("0.#") & "°"
        Return If(Multiplier > 1, Multiplier.ToString & " x " & v, v)
      End Get
    End Property

    Private Function ArcPoint(ByVal Deg As Double, ByVal r As Double) As vp_Point
      Return New vp_Point(_C.X + r * Math.Cos(Deg * Math.PI / 180), _C.Y + r * Math.Sin(Deg * Math.PI / 180))
    End Function

    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Dim pts As New List(Of vp_Point)
        For i As Integer = 0 To 8
          pts.Add(ArcPoint(StartAngle + Angle * i / 8, Radius))
        Next
        Return BoundsOf(pts)
      End Get
    End Property

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      For Each p As vp_Point In {_C, _P1, _P2}
        Geo.Move(p, dx, dy)
      Next
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(DrivePoint.X, DrivePoint.Y)
      For Each p As vp_Point In {_C, _P1, _P2}
        Geo.DrivePoint_DEG(p, c, Angle)
      Next
    End Sub

    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(BasisPoint.X, BasisPoint.Y)
      For Each p As vp_Point In {_C, _P1, _P2}
        Geo.Mirror(p, c, Angle)
      Next
      Dim t As vp_Point = _P1 : _P1 = _P2 : _P2 = t
    End Sub

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      Dim t As vp_DimensionalAngle = CType(Target, vp_DimensionalAngle)
      t.SetValue(_C, _P1, _P2, Radius, Text)
      t.Multiplier = Multiplier
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      If Angle < 0.01 OrElse Radius <= 0 Then Exit Sub
      Dim c As PointF = dc.Pt(_C)
      Dim r As Single = CSng(Radius * dc.Scale)
      Dim t As Single = dc.Units(4, 1.2F)
      Using p As Pen = dc.MakePen(Me)
        p.DashStyle = DashStyle.Solid
        dc.G.DrawArc(p, c.X - r, c.Y - r, 2 * r, 2 * r, CSng(-StartAngle), CSng(-Angle))
        For Each a As Double In {StartAngle, StartAngle + Angle}
          Dim e As PointF = dc.Pt(ArcPoint(a, Radius))
          Dim dx As Single = CSng(Math.Cos(a * Math.PI / 180) * t), dy As Single = CSng(-Math.Sin(a * Math.PI / 180) * t)
          dc.G.DrawLine(p, e.X - dx, e.Y - dy, e.X + dx, e.Y + dy)
        Next
      End Using
      Dim m As Double = StartAngle + Angle / 2
      Dim tp As PointF = dc.Pt(ArcPoint(m, Radius + dc.Units(3, 1) / dc.Scale))
      Dim cm As Double = Math.Cos(m * Math.PI / 180), sm As Double = Math.Sin(m * Math.PI / 180)
      vp_Text.DrawString(dc, Caption, dc.DefaultFont(), tp, 0, _
                         If(cm > 0.3, StringAlignment.Near, If(cm < -0.3, StringAlignment.Far, StringAlignment.Center)), _
                         If(sm > 0.3, StringAlignment.Far, If(sm < -0.3, StringAlignment.Near, StringAlignment.Center)))
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      If Angle < 0.01 OrElse Radius <= 0 Then Exit Sub
      w.Arc(_C.X, _C.Y, Radius, StartAngle, StartAngle + Angle)
      Dim p As vp_Point = ArcPoint(StartAngle + Angle / 2, Radius + w.TextHeight)
      w.Text(p.X, p.Y, Caption, 0, StringAlignment.Center, StringAlignment.Center)
    End Sub
  End Class
End Namespace
