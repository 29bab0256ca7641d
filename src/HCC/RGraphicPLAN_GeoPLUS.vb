' Extends the base geometry plan with a calculation's four side extensions and their dimension
' lines. SetValue first lets the base class draw the load-case geometry, whose _Column, _ColumMin
' and _ColumMax fields the rest of the method reads. Then, for each side flag equal to 1, it adds
' a thick line offset from the column bounds by that side's Fu value times 1000. Last, it adds
' dimensions a1, a and a2 along a chosen Y, and a4, b and a3 along a chosen X. Dimensions a1, a2,
' a4 and a3 appear only when their side line exists.
Imports ViewGraphic

Namespace HCC
Public Class RGraphicPLAN_GeoPLUS
	Inherits RGraphicPLAN_Geo

	Public Overloads Sub SetValue(ByVal Caption As String, ByVal Calculation As CalHCC)

		Dim i As Int32
		Dim LineL As ViewGraphic.vp_Line = Nothing
		Dim LineR As ViewGraphic.vp_Line = Nothing
		Dim LineU As ViewGraphic.vp_Line = Nothing
		Dim LineO As ViewGraphic.vp_Line = Nothing
		Dim Point As ViewGraphic.vp_Point

		MyBase.SetValue(Caption, Calculation.SelectedBolt.END_CONDITION.Geometry_LoadCase)
		'FlapWash

		With Calculation
			' No side lines are drawn unless the four flags add up to more than zero. Each side
			' also needs its own flag to equal exactly 1.
			If .l_ja + .r_ja + .o_ja + .u_ja > 0 Then
				If .l_ja = 1 Then
                    LineL = New ViewGraphic.vp_Line
                    Me.Add(LineL)
					LineL.SetLineWidth(3, 0.75)

                    ' Vertical line left of the column at X minus Fu_l*1000, spanning the column's
                    ' height.
                    LineL.SetValue(_Column.Bounds.X - (.Fu_l * 1000), _Column.Bounds.Y, _Column.Bounds.X - (.Fu_l * 1000), _Column.Bounds.Y + _Column.Bounds.Height)

					' The Y of the point object returned by EndPoint is shifted by Fu_o*1000 when
					' the top side is on, otherwise by half the column height. StartPoint gets the
					' same treatment using Fu_u. The other three sides repeat this pattern on
					' their own ends.
					If .o_ja = 1 Then
						Point = LineL.EndPoint()
						Point.Y += .Fu_o * 1000
					Else
                        Point = LineL.EndPoint()
                        Point.Y += _Column.Bounds.Height / 2
					End If
					If .u_ja = 1 Then
						Point = LineL.StartPoint()
						Point.Y -= .Fu_u * 1000
					Else
                        Point = LineL.StartPoint()
                        Point.Y -= _Column.Bounds.Height / 2
                    End If
				End If

				If .r_ja = 1 Then
					LineR = New ViewGraphic.vp_Line
					Me.Add(LineR)
                    LineR.SetLineWidth(3, 0.75)

                    LineR.SetValue(_Column.Bounds.X + _Column.Bounds.Width + (.Fu_r * 1000), _Column.Bounds.Y, _Column.Bounds.X + _Column.Bounds.Width + (.Fu_r * 1000), _Column.Bounds.Y + _Column.Bounds.Height)

                    If .o_ja = 1 Then
                        Point = LineR.EndPoint()
                        Point.Y += .Fu_o * 1000
                    Else
                        Point = LineR.EndPoint()
                        Point.Y += _Column.Bounds.Height / 2
                    End If
                    If .u_ja = 1 Then
                        Point = LineR.StartPoint()
                        Point.Y -= .Fu_u * 1000
                    Else
                        Point = LineR.StartPoint()
                        Point.Y -= _Column.Bounds.Height / 2
                    End If
                End If
				
				If .o_ja = 1 Then
					LineO = New ViewGraphic.vp_Line
					Me.Add(LineO)
                    LineO.SetLineWidth(3, 0.75)

                    ' Horizontal line above the column, at its top Y plus Fu_o*1000. Its ends are
                    ' shifted in X by Fu_l or Fu_r times 1000, otherwise by half the column width.
                    LineO.SetValue(_Column.Bounds.X, _Column.Bounds.Y + _Column.Bounds.Height + (.Fu_o * 1000), _Column.Bounds.X + _Column.Bounds.Width, _Column.Bounds.Y + _Column.Bounds.Height + (.Fu_o * 1000))

                    If .l_ja = 1 Then
                        Point = LineO.StartPoint()
                        Point.X -= .Fu_l * 1000
                    Else
                        Point = LineO.StartPoint()
                        Point.X -= _Column.Bounds.Width / 2
                    End If
                    If .r_ja = 1 Then
                        Point = LineO.EndPoint()
                        Point.X += .Fu_r * 1000
                    Else
                        Point = LineO.EndPoint()
                        Point.X += _Column.Bounds.Width / 2
                    End If
				End If

				If .u_ja = 1 Then
					LineU = New ViewGraphic.vp_Line
					Me.Add(LineU)
                    LineU.SetLineWidth(3, 0.75)

                    LineU.SetValue(_Column.Bounds.X, _Column.Bounds.Y - (.Fu_u * 1000), _Column.Bounds.X + _Column.Bounds.Width, _Column.Bounds.Y - (.Fu_u * 1000))

                    If .l_ja = 1 Then
                        Point = LineU.StartPoint()
                        Point.X -= .Fu_l * 1000
                    Else
                        Point = LineU.StartPoint()
                        Point.X -= _Column.Bounds.Width / 2
                    End If
                    If .r_ja = 1 Then
                        Point = LineU.EndPoint()
                        Point.X += .Fu_r * 1000
                    Else
                        Point = LineU.EndPoint()
                        Point.X += _Column.Bounds.Width / 2
                    End If
                End If
			End If

			'A1 Dimension()
            Dim MinY As Double = _ColumMin.Y
			' MinY, the Y for the a1, a and a2 dimensions, comes from the first existing line
			' among left, right and bottom, else from _ColumMin.Y. For example, with only the
			' bottom side on, it is LineU's start Y.
			If Not LineL Is Nothing Then
				MinY = LineL.StartPoint().Y
				Dim D As ViewGraphic.vp_Dimensional_Line = New ViewGraphic.vp_Dimensional_Line(Viewport)
				Me.Add(D)
                ' a1 spans from the left line's X to _ColumMin.X.
                D.SetValue(_ColumMin.X - .Fu_l * 1000, MinY, _ColumMin.X, MinY, "a1")
			Else
				If Not LineR Is Nothing Then
					MinY = LineR.StartPoint().Y
				ElseIf Not LineU Is Nothing Then
					MinY = LineU.StartPoint().Y
				End If
			End If

			'A Dimension()
            Dim D2 As ViewGraphic.vp_Dimensional_Line = New ViewGraphic.vp_Dimensional_Line(Viewport)
			Me.Add(D2)
            D2.SetValue(_ColumMin.X, MinY, _ColumMax.X, MinY, "a")

			If Not LineR Is Nothing Then
				'A2 Dimension()
				Dim D3 As ViewGraphic.vp_Dimensional_Line = New ViewGraphic.vp_Dimensional_Line(Viewport)
				Me.Add(D3)
                D3.SetValue(_ColumMax.X, MinY, _ColumMax.X + .Fu_r * 1000, MinY, "a2")
			End If

            Dim MinX As Double = _ColumMax.X
			' MinX, the X for the a4, b and a3 dimensions, is the bottom line's end X. Failing
			' that it is the top line's end X, then the right line's start X, and otherwise
			' _ColumMax.X.
			If Not LineU Is Nothing Then
				MinX = LineU.EndPoint().X
				Dim D As ViewGraphic.vp_Dimensional_Line = New ViewGraphic.vp_Dimensional_Line(Viewport)
				Me.Add(D)
                D.SetValue(MinX, _ColumMin.Y - .Fu_u * 1000, MinX, _ColumMin.Y, "a4")
			Else
				If Not LineO Is Nothing Then
					MinX = LineO.EndPoint().X
				ElseIf Not LineR Is Nothing Then
					MinX = LineR.StartPoint().X
				End If
			End If

			'B Dimension()
            Dim D6 As ViewGraphic.vp_Dimensional_Line = New ViewGraphic.vp_Dimensional_Line(Viewport)
			Me.Add(D6)
            D6.SetValue(MinX, _ColumMin.Y, MinX, _ColumMax.Y, "b")

			If Not LineO Is Nothing Then
				'A3 Dimension()
				Dim D5 As ViewGraphic.vp_Dimensional_Line = New ViewGraphic.vp_Dimensional_Line(Viewport)
				Me.Add(D5)
                D5.SetValue(MinX, _ColumMax.Y, MinX, _ColumMax.Y + .Fu_o * 1000, "a3")
			End If

		End With

	End Sub


End Class
End Namespace
