' Composes a labelled drawing of one stirrup: a clone of the given shape with dimension lines, a
' numbered circle and text giving count and diameter. The original shape is not moved, and the
' four-argument overload passes nFactor = 1.
Imports ViewGraphic


Namespace LORRALOR
Public Class vp_PosReinforcement
	Inherits vp_PartPicture
	Public Sub SetValue(ByVal Reinforcement As vp_StirrupReinforcementRectangle, ByVal Pos As Integer, ByVal ds As Single, ByVal n As Integer)
		SetValue(Reinforcement, Pos, ds, n, 1)
	End Sub
	Public Sub SetValue(ByVal Reinforcement As vp_StirrupReinforcementRectangle, ByVal Pos As Integer, ByVal ds As Single, ByVal n As Integer, ByVal nFactor As Integer)
		Dim r As vp_StirrupReinforcementRectangle = CType(Reinforcement.Clone(), vp_StirrupReinforcementRectangle)
		Me.Add(r)
		' Puts the clone's left edge at x = 400, clear of the marker circle spanning x = 0 to 150.
		r.Move(-r.Bounds.X + 400, 0)
		'maße
		Dim DimLine As vp_Dimensional_Line
		' Exact type test: only the plain rectangle gets width and height dimensions; the circular
		' subclass gets width only.
		If r.GetType() Is GetType(vp_StirrupReinforcementRectangle) Then
			DimLine = New vp_Dimensional_Line(MyBase.Viewport)
			Me.Add(DimLine)
			DimLine.SetValue(r.Bounds.Left, r.Bounds.Top, r.Bounds.Left + r.Bounds.Width, r.Bounds.Top, "")
			DimLine = New vp_Dimensional_Line(MyBase.Viewport)
			Me.Add(DimLine)
			DimLine.SetValue(r.Bounds.Right, r.Bounds.Top, r.Bounds.Right, r.Bounds.Top + r.Bounds.Height, "")
		Else
			DimLine = New vp_Dimensional_Line(MyBase.Viewport)
			Me.Add(DimLine)
			DimLine.SetValue(r.Bounds.Left, r.Bounds.Top, r.Bounds.Left + r.Bounds.Width, r.Bounds.Top, "")
		End If

		Dim Radius As Single = 75
		Dim c As New vp_Circle
		Me.Add(c)
		c.SetValue(Radius, 0, Radius)
		Dim Cap As New vp_Text
		Me.Add(Cap)
		Cap.SetValue(c.MPoint.X, c.MPoint.Y, Pos.ToString.PadLeft(2))
		Cap.VerticalAlignment = StringAlignment.Center
		Cap.HorizontalAlignment = StringAlignment.Center
		Dim ReinParam As New vp_Text
		Me.Add(ReinParam)
		' With n = 4, ds = 12, nFactor = 2 the label reads "2 x 4 Ø 12", shifted left by 2·Radius
		' for the prefix; ds is rounded to whole units.
		If nFactor = 1 Then
			ReinParam.SetValue(0, -3 * Radius, n.ToString + " Ø " + ds.ToString("0"))
		Else
			ReinParam.SetValue(-2 * Radius, -3 * Radius, nFactor.ToString + " x " + n.ToString + " Ø " + ds.ToString("0"))
		End If
		ReinParam.VerticalAlignment = StringAlignment.Far
	End Sub
End Class
End Namespace
