' Stand-in for the maker's ViewGraphic library (not available): the drawable parts vp_ViewBase,
' vp_AreaBasis, vp_Circle, vp_Polygon, vp_Line and vp_Text.
' Parts live in drawing units (mm, Y up). Drive turns by degrees, Mirror reflects at a line given by a
' point and an angle in degrees. Bounds of these simple parts always follow their points.
Imports System.Drawing.Drawing2D

Namespace ViewGraphic
  Public MustInherit Class vp_ViewBase
    Private _Viewport As vp_Viewport
    Public Property Visible As Boolean = True
    Public Property LineStyle As DashStyle = DashStyle.Solid
    ''' <summary>Line width on screen in pixels.</summary>
    Friend Property LineWidth As Single = 1
    ''' <summary>Line width on paper in mm.</summary>
    Friend Property PrintLineWidth As Single = 0.2F

    Public Overridable Property Viewport As vp_Viewport
      Get
        Return _Viewport
      End Get
      Set(ByVal Value As vp_Viewport)
        _Viewport = Value
      End Set
    End Property

    Public Sub SetLineWidth(ByVal Width As Single, ByVal PrintWidth As Single)
      LineWidth = Width
      PrintLineWidth = PrintWidth
    End Sub

    Public MustOverride ReadOnly Property Bounds As RectangleF
    Public MustOverride Sub Move(ByVal dx As Double, ByVal dy As Double)
    Public MustOverride Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
    Public MustOverride Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)

    ''' <summary>Recomputes what the part derives from its data (group bounds); nothing to do for simple parts.</summary>
    Public Overridable Sub Reset()
    End Sub

    ''' <summary>A deep copy of the same type (made with the type's parameterless constructor).</summary>
    Public Overridable Function Clone() As vp_ViewBase
      Dim c As vp_ViewBase = CType(Activator.CreateInstance(Me.GetType(), True), vp_ViewBase)
      CopyTo(c)
      Return c
    End Function

    Protected Overridable Sub CopyTo(ByVal Target As vp_ViewBase)
      Target._Viewport = _Viewport
      Target.Visible = Visible
      Target.LineStyle = LineStyle
      Target.LineWidth = LineWidth
      Target.PrintLineWidth = PrintLineWidth
    End Sub

    ''' <summary>Bounds as they are now (groups: recomputed from the visible children).</summary>
    Friend Overridable Function CalcBounds() As RectangleF
      Return Bounds
    End Function

    Friend MustOverride Sub Draw(ByVal dc As vp_DrawContext)
    Friend MustOverride Sub WriteDXF(ByVal w As vp_DxfWriter)

    Friend Shared Function BoundsOf(ByVal Points As IEnumerable(Of vp_Point)) As RectangleF
      Dim first As Boolean = True
      Dim x1, y1, x2, y2 As Double
      For Each p As vp_Point In Points
        If first Then
          x1 = p.X : x2 = p.X : y1 = p.Y : y2 = p.Y
          first = False
        Else
          x1 = Math.Min(x1, p.X) : x2 = Math.Max(x2, p.X)
          y1 = Math.Min(y1, p.Y) : y2 = Math.Max(y2, p.Y)
        End If
      Next
      If first Then Return RectangleF.Empty
      Return New RectangleF(CSng(x1), CSng(y1), CSng(x2 - x1), CSng(y2 - y1))
    End Function

    ''' <summary>Union of bounds that ignores empty ones.</summary>
    Friend Shared Function Union(ByVal a As RectangleF, ByVal b As RectangleF) As RectangleF
      If IsNone(a) Then Return b
      If IsNone(b) Then Return a
      Return RectangleF.Union(a, b)
    End Function

    Friend Shared Function IsNone(ByVal r As RectangleF) As Boolean
      Return r.X = 0 AndAlso r.Y = 0 AndAlso r.Width = 0 AndAlso r.Height = 0
    End Function
  End Class

  Public MustInherit Class vp_AreaBasis
    Inherits vp_ViewBase
    ''' <summary>Color.Empty (the default) = not filled.</summary>
    Public Property FillColor As Color = Color.Empty

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      CType(Target, vp_AreaBasis).FillColor = FillColor
    End Sub
  End Class

  Public Class vp_Circle
    Inherits vp_AreaBasis
    Private _MPoint As New vp_Point
    Friend Property Radius As Double

    Public ReadOnly Property MPoint As vp_Point
      Get
        Return _MPoint
      End Get
    End Property

    Public Sub SetValue(ByVal x As Double, ByVal y As Double, ByVal r As Double)
      _MPoint.X = x
      _MPoint.Y = y
      Radius = r
    End Sub

    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Return New RectangleF(CSng(_MPoint.X - Radius), CSng(_MPoint.Y - Radius), CSng(2 * Radius), CSng(2 * Radius))
      End Get
    End Property

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      Geo.Move(_MPoint, dx, dy)
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Geo.DrivePoint_DEG(_MPoint, DrivePoint, Angle)
    End Sub

    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Geo.Mirror(_MPoint, BasisPoint, Angle)
    End Sub

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      CType(Target, vp_Circle).SetValue(_MPoint.X, _MPoint.Y, Radius)
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      Dim c As PointF = dc.Pt(_MPoint)
      Dim r As Single = CSng(Radius * dc.Scale)
      Dim f As Color = dc.FillColor(FillColor)
      If Not f.IsEmpty Then
        Using b As New SolidBrush(f)
          dc.G.FillEllipse(b, c.X - r, c.Y - r, 2 * r, 2 * r)
        End Using
      End If
      Using p As Pen = dc.MakePen(Me)
        dc.G.DrawEllipse(p, c.X - r, c.Y - r, 2 * r, 2 * r)
      End Using
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      w.Circle(_MPoint.X, _MPoint.Y, Radius)
    End Sub
  End Class

  ''' <summary>A closed polygon; NewPointDelta and CreateCurve continue from the last point.</summary>
  Public Class vp_Polygon
    Inherits vp_AreaBasis
    Private _Points As New List(Of vp_Point)

    Public ReadOnly Property Count As Integer
      Get
        Return _Points.Count
      End Get
    End Property

    Public ReadOnly Property Point(ByVal Index As Integer) As vp_Point
      Get
        Return _Points(Index)
      End Get
    End Property

    Public ReadOnly Property LastPoint As vp_Point
      Get
        Return _Points(_Points.Count - 1)
      End Get
    End Property

    Public Sub NewPoint(ByVal x As Double, ByVal y As Double)
      _Points.Add(New vp_Point(x, y))
    End Sub

    ''' <summary>
    ''' Adds LastPoint + (dx, dy). With m the step is taken in m's frame (m maps that frame to the
    ''' drawing; its translation does not matter for a step).
    ''' </summary>
    Public Sub NewPointDelta(ByVal dx As Double, ByVal dy As Double, Optional ByVal m As Matrix = Nothing)
      Dim v() As PointF = {New PointF(CSng(dx), CSng(dy))}
      If m IsNot Nothing Then m.TransformVectors(v)
      NewPoint(LastPoint.X + v(0).X, LastPoint.Y + v(0).Y)
    End Sub

    ''' <summary>
    ''' Arc from LastPoint about the centre LastPoint + (cx, cy) through Angle degrees (positive =
    ''' counter-clockwise), adding n points, the last one the end of the arc. With m the offset and
    ''' the turning are taken in m's frame.
    ''' </summary>
    Public Sub CreateCurve(ByVal cx As Double, ByVal cy As Double, ByVal Angle As Double, ByVal n As Integer, Optional ByVal m As Matrix = Nothing)
      If n < 1 Then n = 1
      Dim start() As PointF = {New PointF(CSng(LastPoint.X), CSng(LastPoint.Y))}
      If m IsNot Nothing Then
        Dim inv As Matrix = m.Clone()
        inv.Invert()
        inv.TransformPoints(start)
      End If
      Dim centre As New vp_Point(start(0).X + cx, start(0).Y + cy)
      For i As Integer = 1 To n
        Dim p As New vp_Point(start(0).X, start(0).Y)
        Geo.DrivePoint_DEG(p, centre, Angle * i / n)
        If m IsNot Nothing Then
          Dim q() As PointF = {New PointF(CSng(p.X), CSng(p.Y))}
          m.TransformPoints(q)
          p.X = q(0).X : p.Y = q(0).Y
        End If
        _Points.Add(p)
      Next
    End Sub

    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Return BoundsOf(_Points)
      End Get
    End Property

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      For Each p As vp_Point In _Points
        Geo.Move(p, dx, dy)
      Next
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(DrivePoint.X, DrivePoint.Y)
      For Each p As vp_Point In _Points
        Geo.DrivePoint_DEG(p, c, Angle)
      Next
    End Sub

    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(BasisPoint.X, BasisPoint.Y)
      For Each p As vp_Point In _Points
        Geo.Mirror(p, c, Angle)
      Next
    End Sub

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      Dim t As vp_Polygon = CType(Target, vp_Polygon)
      t._Points.Clear()
      For Each p As vp_Point In _Points
        t._Points.Add(New vp_Point(p.X, p.Y))
      Next
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      If _Points.Count < 2 Then Exit Sub
      Dim pts(_Points.Count - 1) As PointF
      For i As Integer = 0 To _Points.Count - 1
        pts(i) = dc.Pt(_Points(i))
      Next
      Dim f As Color = dc.FillColor(FillColor)
      If Not f.IsEmpty AndAlso pts.Length > 2 Then
        Using b As New SolidBrush(f)
          dc.G.FillPolygon(b, pts)
        End Using
      End If
      Using p As Pen = dc.MakePen(Me)
        dc.G.DrawPolygon(p, pts)
      End Using
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      If _Points.Count > 1 Then w.Polyline(_Points, True)
    End Sub
  End Class

  Public Class vp_Line
    Inherits vp_ViewBase
    Private _StartPoint As New vp_Point, _EndPoint As New vp_Point

    Public ReadOnly Property StartPoint As vp_Point
      Get
        Return _StartPoint
      End Get
    End Property

    Public ReadOnly Property EndPoint As vp_Point
      Get
        Return _EndPoint
      End Get
    End Property

    Public Sub SetValue(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
      _StartPoint.X = x1 : _StartPoint.Y = y1
      _EndPoint.X = x2 : _EndPoint.Y = y2
    End Sub

    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Return BoundsOf({_StartPoint, _EndPoint})
      End Get
    End Property

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      Geo.Move(_StartPoint, dx, dy)
      Geo.Move(_EndPoint, dx, dy)
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(DrivePoint.X, DrivePoint.Y)
      Geo.DrivePoint_DEG(_StartPoint, c, Angle)
      Geo.DrivePoint_DEG(_EndPoint, c, Angle)
    End Sub

    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(BasisPoint.X, BasisPoint.Y)
      Geo.Mirror(_StartPoint, c, Angle)
      Geo.Mirror(_EndPoint, c, Angle)
    End Sub

    Public Shadows Function Clone() As vp_Line
      Return CType(MyBase.Clone(), vp_Line)
    End Function

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      CType(Target, vp_Line).SetValue(_StartPoint.X, _StartPoint.Y, _EndPoint.X, _EndPoint.Y)
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      Using p As Pen = dc.MakePen(Me)
        dc.G.DrawLine(p, dc.Pt(_StartPoint), dc.Pt(_EndPoint))
      End Using
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      w.Line(_StartPoint.X, _StartPoint.Y, _EndPoint.X, _EndPoint.Y)
    End Sub
  End Class

  ''' <summary>A text at InsertPoint; its size is the font's (points on paper / screen), it stays upright.</summary>
  Public Class vp_Text
    Inherits vp_ViewBase
    Private _InsertPoint As New vp_Point
    Friend Property Text As String = ""
    ''' <summary>Nothing = the font of the viewport's cover, else Arial 8.</summary>
    Friend Property Font As Font
    Public Property HorizontalAlignment As StringAlignment = StringAlignment.Near
    Public Property VerticalAlignment As StringAlignment = StringAlignment.Near

    Public ReadOnly Property InsertPoint As vp_Point
      Get
        Return _InsertPoint
      End Get
    End Property

    Public Sub SetValue(ByVal x As Double, ByVal y As Double, ByVal Text As String, Optional ByVal Font As Font = Nothing)
      _InsertPoint.X = x
      _InsertPoint.Y = y
      Me.Text = Text
      If Font IsNot Nothing Then Me.Font = Font
    End Sub

    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Return New RectangleF(CSng(_InsertPoint.X), CSng(_InsertPoint.Y), 0, 0)
      End Get
    End Property

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      Geo.Move(_InsertPoint, dx, dy)
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Geo.DrivePoint_DEG(_InsertPoint, DrivePoint, Angle)
    End Sub

    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Geo.Mirror(_InsertPoint, BasisPoint, Angle)
    End Sub

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      Dim t As vp_Text = CType(Target, vp_Text)
      t.SetValue(_InsertPoint.X, _InsertPoint.Y, Text, Font)
      t.HorizontalAlignment = HorizontalAlignment
      t.VerticalAlignment = VerticalAlignment
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      DrawString(dc, Text, If(Font, dc.DefaultFont()), dc.Pt(_InsertPoint), 0, HorizontalAlignment, VerticalAlignment)
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      w.Text(_InsertPoint.X, _InsertPoint.Y, Text, 0, HorizontalAlignment, VerticalAlignment)
    End Sub

    ''' <summary>Draws s at p (target units), turned by Angle degrees counter-clockwise.</summary>
    Friend Shared Sub DrawString(ByVal dc As vp_DrawContext, ByVal s As String, ByVal f As Font, ByVal p As PointF, ByVal Angle As Single, _
                                 ByVal hAlign As StringAlignment, ByVal vAlign As StringAlignment)
      If String.IsNullOrEmpty(s) Then Exit Sub
      Dim state As GraphicsState = dc.G.Save()
      dc.G.TranslateTransform(p.X, p.Y)
      If Angle <> 0 Then dc.G.RotateTransform(-Angle)
      Using sf As New StringFormat, b As New SolidBrush(Color.Black)
        sf.Alignment = hAlign
        sf.LineAlignment = vAlign
        HDFrame.PageFrame.DrawText(dc.G, s, f, b, RectangleF.Empty, sf)   ' right size and place on Mono's printer pages too
      End Using
      dc.G.Restore(state)
    End Sub
  End Class
End Namespace
