' Draws a numbered position circle with a leader line from an insert point to its rim; further
' leaders from other points can be added afterwards.
Imports ViewGraphic
Namespace LORRALOR
Public Class vp_PositionCircle
	Inherits vp_PartPicture
	Private _r As Single = 75
	Private _FirstLine As vp_Line

	Public Property r() As Single
		Get
			Return _r
		End Get
		Set(ByVal Value As Single)
			_r = Value
		End Set
	End Property
	Public Sub SetValue(ByVal Pos As Integer, ByVal InsertPoint As vp_Point, ByVal PosPoint As vp_Point)
		'Kreis + Nummerierung
		Dim c As New vp_Circle
		Me.Add(c)
		c.SetValue(PosPoint.X, PosPoint.Y, r)
		Dim Cap As New vp_Text
		Me.Add(Cap)
		Cap.SetValue(c.MPoint.X, c.MPoint.Y, Pos.ToString.PadLeft(2))
		Cap.VerticalAlignment = StringAlignment.Center
		Cap.HorizontalAlignment = StringAlignment.Center

		'Bemassung Linie
		Dim l As New vp_Line
		Me.Add(l)

		Dim Distance As Double = ViewGraphic.Geo.Distance(InsertPoint, PosPoint)
		' Fraction of the way to the centre where the rim lies: InsertPoint (0,0), PosPoint
		' (300,400), r = 75 give Distance = 500, dy = 0.85 and an end at (255,340).
		Dim dy As Double = (Distance - r) / Distance

		l.SetValue(InsertPoint.X, InsertPoint.Y, InsertPoint.X + (dy * (PosPoint.X - InsertPoint.X)), InsertPoint.Y + (dy * (PosPoint.Y - InsertPoint.Y)))
		Me._FirstLine = l
	End Sub
	''' <summary>
	''' Needs SetValue first, since the new line ends where the first leader ends.
	''' </summary>
	Public Sub AddRef(ByVal InsertPoint As vp_Point)
		Dim l As New vp_Line
		Me.Add(l)
		l.SetValue(InsertPoint.X, InsertPoint.Y, Me._FirstLine.EndPoint.X, Me._FirstLine.EndPoint.Y)
	End Sub
End Class
End Namespace
