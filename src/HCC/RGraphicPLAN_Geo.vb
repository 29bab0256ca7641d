Imports ViewGraphic

Namespace HCC
Public Class RGraphicPLAN_Geo
	Inherits ViewGraphic.vp_PartPicture

    ''' <summary>
    ''' Shared, so a change applies to every column filled after it is made.
    ''' </summary>
    Public Shared ColumnColor As Color = Color.WhiteSmoke

	Protected _ColumMin As New ViewGraphic.vp_Point
	Protected _ColumMax As New ViewGraphic.vp_Point
	Protected _Column As vp_AreaBasis

    Public Overridable Sub SetValue(ByVal Caption As String, ByVal LC As LoadCase_Geometry)

		'Column
		If LC.ColumnPoint.Count = 16 Then
			' A column outline of exactly 16 points is drawn as a circle, and any other count is
			' drawn as a polygon through the points.
			_Column = New vp_Circle
		Else
			_Column = New vp_Polygon
		End If
		Me.Add(_Column)
		_Column.SetLineWidth(2, 0.5)
		_Column.FillColor = ColumnColor

		Dim h As Double
		Dim i As Int32

		If TypeOf _Column Is vp_Polygon Then
			For i = 0 To LC.ColumnPoint.Count - 1
				CType(_Column, vp_Polygon).NewPoint(LC.ColumnPoint(i).X, LC.ColumnPoint(i).Y)
			Next
		Else
			' The circle is centred on the origin, with its radius taken as the distance from the
			' origin to the first point, e.g. (3, 4) gives 5.
			CType(_Column, vp_Circle).SetValue(0, 0, System.Math.Sqrt(System.Math.Pow(LC.ColumnPoint(0).X, 2) + System.Math.Pow(LC.ColumnPoint(0).Y, 2)))
		End If
        ' Bounds are cached here; subclasses place offset lines and dimensions from them.
        _ColumMin.X = _Column.Bounds.X
        _ColumMin.Y = _Column.Bounds.Y

        ' The max corner is the bounds origin plus its size.
        _ColumMax.X = _Column.Bounds.X + _Column.Bounds.Width
        _ColumMax.Y = _Column.Bounds.Y + _Column.Bounds.Height

	End Sub

End Class
End Namespace
