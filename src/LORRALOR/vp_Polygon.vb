' Builds the outline of a stirrup bar as a polygon and finds where a ray crosses it. SetValue
' appends points through NewPoint, NewPointDelta and CreateCurve, each continuing from the
' previous point, so the call order fixes the shape; the circular subclass overrides it.
' SetPosPoint reads the finished points, so it must run after SetValue.
Imports System.Drawing.Drawing2D
Imports ViewGraphic

Namespace LORRALOR
<Serializable()> Public Class vp_StirrupReinforcementRectangle
	Inherits vp_Polygon
	Protected _PosAnchorPoint As vp_Point = Nothing
	ReadOnly Property PosAnchorPoint() As vp_Point
		Get
			Return _PosAnchorPoint
		End Get
	End Property
	''' <summary>
	''' Traces one face from the hook around four +90° corners, steps across by ds, then traces back
	''' around the other face with -90° corners; with ds = 10, dy = 30, so each straight run is
	''' Width - 60 and the hook leg is 5·ds = 50.
	''' </summary>
	Public Overridable Sub SetValue(ByVal BasisPoint As vp_Point, ByVal Width As Single, ByVal Height As Single, ByVal ds As Single)
		Dim n As Integer = 5
		Dim c As Single = 2 * ds
		Dim dy As Single = 3 * ds
		NewPoint(CType(BasisPoint.X, Single), CType(BasisPoint.Y + dy + 5 * ds, Single))
		NewPointDelta(ds, 0)
		NewPointDelta(0, -5 * ds)
		CreateCurve(c, 0, 90, n)
		NewPointDelta(Width - 2 * dy, 0)
		CreateCurve(0, c, 90, n)
		NewPointDelta(0, Height - 2 * dy)
		CreateCurve(-c, 0, 90, n)
		NewPointDelta(-Width + 2 * dy, 0)
		CreateCurve(0, -c, 90, n)
		NewPointDelta(0, -Height + 2 * dy + 5 * ds)
		NewPointDelta(-ds, 0)
		NewPointDelta(0, Height - 2 * dy - 5 * ds)
		CreateCurve(dy, 0, -90, n)
		NewPointDelta(Width - 2 * dy, 0)
		CreateCurve(0, -dy, -90, n)
		NewPointDelta(0, -Height + 2 * dy)
		CreateCurve(-dy, 0, -90, n)
		NewPointDelta(-Width + 2 * dy, 0)
		CreateCurve(0, dy, -90, n)
	End Sub
	Public Sub SetPosPoint(ByVal Alfa As Single)
		'Suche nach Schnittpunkte
		Dim l1 As vp_Point
		Dim l As New ArrayList
		Dim l2 As New vp_Point(0, 0)
		' The ray starts at (0, 0) and is twice the bounding diagonal long, so after
		' DrivePoint_DEG turns it by Alfa it crosses the whole outline when the origin lies inside
		' its bounds.
		l1 = New vp_Point(2 * Math.Sqrt(Math.Pow(Me.Bounds.Width, 2) + Math.Pow(Me.Bounds.Height, 2)), 0)
		Geo.DrivePoint_DEG(l1, l2, Alfa)
		Dim sp As vp_Point
		For i As Integer = 0 To Me.Count - 2
			sp = Geo.CutLines(l2, l1, Me.Point(i), Me.Point(i + 1))
			If Not sp Is Nothing Then
				l.Add(sp)
			End If
		Next
		' The closing edge from the last point back to the first is tested separately.
		sp = Geo.CutLines(l2, l1, Me.Point(Me.Count - 1), Me.Point(0))
		If Not sp Is Nothing Then
			l.Add(sp)
		End If
		' The crossing farthest from the origin is kept; with none, the anchor falls back to (0,
		' 0).
		If l.Count > 0 Then
			sp = CType(l(0), vp_Point)
			Dim ls As Double = Geo.Distance(l2, sp)
			Dim ls2 As Double
			For i As Integer = 1 To l.Count - 1
				ls2 = Geo.Distance(l2, CType(l(i), vp_Point))
				If ls2 > ls Then
					ls = ls2
					sp = CType(l(i), vp_Point)
				End If
			Next
			_PosAnchorPoint = sp
		Else
			_PosAnchorPoint = New vp_Point(0, 0)
		End If
	End Sub
End Class
<Serializable()> Public Class vp_StirrupReinforcementCircle
	Inherits vp_StirrupReinforcementRectangle
	Public Overrides Sub SetValue(ByVal BasisPoint As vp_Point, ByVal Width As Single, ByVal Height As Single, ByVal ds As Single)
		Dim nPoints As Integer = 72
		' Overlap angle in degrees for loop radius Width / 2; Width = 600 gives 54000 / (π·300) ≈
		' 57.3°.
		Dim alfa As Single = 54000 / (Math.PI * Width / 2)
		Dim m As New Matrix
		Dim dy As Single = 5 * ds
		Dim dx As Single = 2 * ds

		NewPoint(CType(BasisPoint.X, Single), CType(BasisPoint.Y, Single))
		' A full turn plus the overlap, so the loop laps past its own start.
		CreateCurve(Width / 2, 0, -360 - alfa, nPoints)

		' The hook is drawn in a frame moved to the current end and turned by alfa; Reset is
		' needed before each new Translate because Matrix transforms accumulate.
		m.Translate(CType(LastPoint.X, Single), CType(LastPoint.Y, Single))
		m.Rotate(alfa)
		CreateCurve(dx + ds, 0, -90, CType(nPoints / 4, Integer), m)

		m.Reset()
		m.Translate(CType(LastPoint.X, Single), CType(LastPoint.Y, Single))
		m.Rotate(alfa)

		NewPointDelta(dy, 0, m)
		NewPointDelta(0, -ds, m)
		NewPointDelta(-dy, 0, m)

		m.Reset()
		m.Translate(CType(LastPoint.X, Single), CType(LastPoint.Y, Single))
		m.Rotate(alfa)
		CreateCurve(0, -dx, 90, CType(nPoints / 4, Integer), m)

		' Winds back by the full turn plus overlap from the offset to the start's reference, then
		' adds the second hook without a matrix.
		CreateCurve(BasisPoint.X + Width / 2 - LastPoint.X, BasisPoint.Y - LastPoint.Y, 360 + alfa, nPoints)

		CreateCurve(dx, 0, 90, CType(nPoints / 4, Integer))
		NewPointDelta(dy, 0)
		NewPointDelta(0, -ds)
		NewPointDelta(-dy, 0)
		CreateCurve(0, dx + ds, -90, CType(nPoints / 4, Integer))
		m.Dispose()
	End Sub
End Class
End Namespace
