' Builds the plan drawing of one shoe from the shared ShoesGeoData object, which is initialised
' from the caption before any value is read. The body is a six-point polygon that is symmetric
' across y = x. The bisector line, the side plate with its anchor hole, their mirrored copies and
' the anchor symbol are all placed from that polygon's points, so the point order matters to every
' later step. Everything draws on the viewport given to the constructor.
Imports ViewGraphic
Imports HDFrame

Namespace HCC
	Public Class RGraphicPLAN_Create_OneShoe
		Private _ViewPort As ViewGraphic.vp_Viewport
		Private GeoData As ShoesGeoData = ShoesGeoData.Obj

		Public Sub New(ByVal ViewPort As ViewGraphic.vp_Viewport)
			_ViewPort = ViewPort
		End Sub

		Public Function Create(ByVal Caption As String) As RGraphicPLAN_OneShoe
			Dim Result As New RGraphicPLAN_OneShoe()
			Result.Viewport = _ViewPort
			Dim Circle As ViewGraphic.vp_Circle
			Dim CircleC As ViewGraphic.vp_Circle
			Dim Line As ViewGraphic.vp_Line
			Dim vp_PartPicture As ViewGraphic.vp_PartPicture
			Dim Polygon As ViewGraphic.vp_Polygon
			Dim AnchorHole As ViewGraphic.vp_Circle

			GeoData.Init(Caption)

			'Draw the Shoes Body
			Polygon = New ViewGraphic.vp_Polygon
			Result.Add(Polygon)

			Result(1).X = GeoData.x(1) / 2
			Result(1).Y = Result(1).X

			' Example: x(1)=10, x(2)=20, x(3)=30, x(4)=5 gives (10,0), (30,0), (60,5), (5,60),
			' (0,30), (0,10). Swapping X and Y maps the outline onto itself.
			Polygon.NewPoint(GeoData.x(1), 0)
			Polygon.NewPoint(GeoData.x(1) + GeoData.x(2), 0)
			Polygon.NewPoint(GeoData.x(1) + GeoData.x(2) + GeoData.x(3), GeoData.x(4))
			Polygon.NewPoint(GeoData.x(4), GeoData.x(1) + GeoData.x(2) + GeoData.x(3))
			Polygon.NewPoint(0, GeoData.x(1) + GeoData.x(2))
			Polygon.NewPoint(0, GeoData.x(1))

			' Distance between the two cut-corner points, which is x(1) times the square root of
			' 2, about 14.14 for x(1)=10.
			Result.lengthBasis = ViewGraphic.Geo.Distance(Polygon.Point(0), Polygon.Point(5))

			'Draw 1 Auricolare Shoes( bisettrice )
			Dim Angle As Double = System.Math.Atan2(GeoData.x(4), GeoData.x(3))

			' Angle is the slope of edge Point(1)-Point(2), about 9.46 degrees in the example. The
			' bisector starts f/sin(Angle) left of Point(1) and runs along Angle until it meets
			' edge Point(2)-Point(3). It is drawn only when f exceeds 0.01.
			If GeoData.f > 0.01 Then
				Dim PointIntersection As ViewGraphic.vp_Point
				Dim StartX As Double = Polygon.Point(1).X - (GeoData.f / System.Math.Sin(Angle))
				Line = New ViewGraphic.vp_Line
				Result.Add(Line)
				PointIntersection = ViewGraphic.Geo.CutLines(StartX, 0, StartX + 100.0 * System.Math.Cos(Angle), 100.0 * System.Math.Sin(Angle), _
				   Polygon.Point(2).X, Polygon.Point(2).Y, Polygon.Point(3).X, Polygon.Point(3).Y)
				' If the lines do not cut, SetValue is skipped, but the line is still added and
				' cloned.
				If Not PointIntersection Is Nothing Then
					Line.SetValue(StartX, 0, PointIntersection.X, PointIntersection.Y)
				End If
				Line = Line.Clone
				Result.Add(Line)
				Line.Mirror(New ViewGraphic.vp_Point(0, 0), 45)
			End If

			'Draw The Column with anchor
			Circle = New ViewGraphic.vp_Circle
			Result.Add(Circle)
			Circle.SetValue(GeoData.xd, GeoData.xd, GeoData.d / 2)
			Circle.FillColor = RGraphicPLAN_Geo.ColumnColor

			'Draw Line 
			vp_PartPicture = New ViewGraphic.vp_PartPicture()
			Result.Add(vp_PartPicture)

			Dim Rectangle As ViewGraphic.vp_Polygon = New ViewGraphic.vp_Polygon()
			vp_PartPicture.Add(Rectangle)
			Rectangle.NewPoint(0, 0)
			Rectangle.NewPoint(GeoData.SL, 0)
			Rectangle.NewPoint(GeoData.SL, GeoData.SB)
			Rectangle.NewPoint(0, GeoData.SB)

			Line = New ViewGraphic.vp_Line
			vp_PartPicture.Add(Line)
			Line.SetValue(GeoData.s(2), 0, GeoData.s(2), GeoData.SB)

			Line = New ViewGraphic.vp_Line
			vp_PartPicture.Add(Line)
			Line.SetValue(GeoData.s(2) + GeoData.s(3), 0, GeoData.s(2) + GeoData.s(3), GeoData.SB)

			If GeoData.s(4) > 0.01 Then
				Line = New ViewGraphic.vp_Line
				vp_PartPicture.Add(Line)
				Line.SetValue(GeoData.s(2) + GeoData.s(3) + GeoData.s(4), 0, GeoData.s(2) + GeoData.s(3) + GeoData.s(4), GeoData.SB)
			End If

			AnchorHole = New ViewGraphic.vp_Circle()
			vp_PartPicture.Add(AnchorHole)
			If GeoData.s(4) > 0.01 Then
				AnchorHole.SetValue(GeoData.s(2) + GeoData.s(3) + GeoData.s(4) / 2, GeoData.SB / 2, GeoData.Sds / 2)
			Else
				AnchorHole.SetValue(GeoData.s(2) + GeoData.s(3) + GeoData.Sds / 2, GeoData.SB / 2, GeoData.Sds / 2)
			End If

			' Moves the plate past Point(1) by s(1) along X. When f is below 0.01 it also drops
			' the plate by SB. Drive then gets Point(1) and Angle converted to degrees.
			vp_PartPicture.Move(Polygon.Point(1).X + GeoData.s(1), 0)
			If GeoData.f < 0.01 Then vp_PartPicture.Move(0, -GeoData.SB)
			vp_PartPicture.Drive(Polygon.Point(1), Angle * 180 / System.Math.PI)

			vp_PartPicture = vp_PartPicture.Clone
			Result.Add(vp_PartPicture)
			vp_PartPicture.Mirror(New ViewGraphic.vp_Point(0, 0), 45)

			'Ankhor a 18 Punte (this = vp_PartPicture)
			vp_PartPicture = New ViewGraphic.vp_PartPicture
			Result.Add(vp_PartPicture)

			Line = New ViewGraphic.vp_Line
			vp_PartPicture.Add(Line)
			Line.SetValue(0, -GeoData.dsR / 2, GeoData.lds - GeoData.dsR / 2, -GeoData.dsR / 2)
			Line = Line.Clone
			vp_PartPicture.Add(Line)
			Line.Mirror(New ViewGraphic.vp_Point(0, 0), 0)

			CircleC = New ViewGraphic.vp_Circle
			vp_PartPicture.Add(CircleC)
			CircleC.SetValue(GeoData.lds - GeoData.dsR / 2, 0, GeoData.dsR / 2)

			' The anchor is built along the X axis and ends in a circle of radius dsR/2 at lds -
			' dsR/2. It is turned 45 degrees and then moved to the midpoint of edge
			' Point(2)-Point(3), which is (32.5, 32.5) in the example.
			vp_PartPicture.Drive(New ViewGraphic.vp_Point(0, 0), 45)

			vp_PartPicture.Move((Polygon.Point(2).X + Polygon.Point(3).X) / 2, (Polygon.Point(2).Y + Polygon.Point(3).Y) / 2)
			Return Result
		End Function
	End Class
End Namespace
