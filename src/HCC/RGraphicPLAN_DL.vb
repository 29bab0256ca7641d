' Builds the dimensioned plan view for a CalHCC calculation. The Anchor base draws the geometry
' and anchor circles for the selected bolt, every polygon is then switched to dash-dot, and
' SetDimensional_Line adds dimension lines chosen by the layout code Cal.Art_Bef. Codes below 9
' get a horizontal chain along the column's top edge and a vertical chain along its right edge,
' followed by overall b and a lines shifted outward. Codes 9 and above get dotted axes through the
' origin plus angle and radius dimensions to the anchors. The dimension step reads _ColumMin,
' _ColumMax and _RoundColumnAnchorList, so it must run after the base SetValue call.
Imports ViewGraphic

Namespace HCC
Public Class RGraphicPLAN_DL
    Inherits RGraphicPLAN_Anchor

    Public Sub New()
        MyBase.New()

    End Sub
    ''' <summary>
    ''' Overloads rather than overrides. It forwards the selected bolt's caption and end-condition
    ''' geometry to the inherited SetValue(Caption, LC), then decorates the result.
    ''' </summary>
    Public Overloads Sub SetValue(ByVal Cal As CalHCC)
        MyBase.SetValue(Cal.SelectedBolt.Caption, Cal.SelectedBolt.END_CONDITION.Geometry_LoadCase)
        ' Only polygons are restyled, and no dimension lines exist yet at this point, so those
        ' keep their own style.
        For Each _ViewBase As vp_ViewBase In Collection
            If TypeOf _ViewBase Is vp_Polygon Then
                CType(_ViewBase, vp_Polygon).LineStyle = Drawing2D.DashStyle.DashDot
            End If
        Next
        SetDimensional_Line(Cal)

    End Sub

    Private Sub SetDimensional_Line(ByVal Cal As CalHCC)


        '@*Thiết lập hiển thị của tất cả các đường kích thước của hình VKC
        Dim b As Integer = Cal.Art_Bef
        ' _DimensionalLine always holds the line added last; its Height is read later to offset
        ' the overall b and a lines.
        Dim _DimensionalLine As vp_Dimensional_Line = Nothing

        Dim TopHorisLine As Double = _ColumMin.Y 'Ghi nhớ giá trị trên að để tính từ dưới mép dầm lên của tiết diện BL
        Dim Right As Double = _ColumMax.X 'Ghi nhớ giá trị bên phải để vẽ KD các đường vuông góc với tiết diện

        Dim _h As Single 'Chiều dài tôn ngoài cùng bên trái
        Dim Deltah As Single 'Chiều dài đoạn đệm

        ' _h starts as xd from ShoesGeoData. Deltah is √2·(xd − x(1)/2): with xd = 30 and x(1) =
        ' 20 it is about 28.28.
        _h = ShoesGeoData.Obj.xd
        Deltah = CSng(Math.Sqrt(2) * (_h - ShoesGeoData.Obj.x(1) / 2)) '@Hệ số đệm góc

        ' Every value below 9, including 0 or negatives, takes the chain branch. For codes outside
        ' 1–8 the inner Select Cases match nothing, so only the end pieces and the overall lines
        ' are drawn.
        Select Case b
            Case Is < 9 ' Kích thước đoạn thẳng
                ' From here on _h includes the cover allowance. Every end piece (hL, hR, vB, vT),
                ' and every inner chain that starts at _h, uses xd + deltaCover.
                _h += Cal.DataElement.deltaCover()

                ' Codes 5 and 6 draw their own end pieces or none, so the generic hL, hR, vB and
                ' vT lines are skipped for them.
                If Not (b = 5) And Not (b = 6) Then
                    _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                    Add(_DimensionalLine)
                    _DimensionalLine.SetValue(_ColumMin.X, TopHorisLine, _ColumMin.X + _h, TopHorisLine, "hL", vp_Dimensional_Line.DL_TextAlign.Center)
                End If

                Select Case b
                    Case 1, 2
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        ' Codes 1 and 2 dimension the whole span between the two end pieces as a
                        ' single h1.
                        _DimensionalLine.SetValue(_ColumMin.X + _h, TopHorisLine, _ColumMax.X - _h, TopHorisLine, "h1")
                    Case 3, 4, 7
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        ' Codes 3, 4 and 7 split the inner span at the column's horizontal
                        ' midpoint into h1 and h2.
                        _DimensionalLine.SetValue(_ColumMin.X + _h, TopHorisLine, (_ColumMax.X + _ColumMin.X) / 2, TopHorisLine, "h1")

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue((_ColumMax.X + _ColumMin.X) / 2, TopHorisLine, _ColumMax.X - _h, TopHorisLine, "h2")

                    Case 5
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        ' Code 5 has no horizontal end pieces: the full width is split at the
                        ' midpoint. Its vertical chain uses Deltah instead.
                        _DimensionalLine.SetValue(_ColumMin.X, TopHorisLine, (_ColumMax.X + _ColumMin.X) / 2, TopHorisLine, "h1")

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue((_ColumMax.X + _ColumMin.X) / 2, TopHorisLine, _ColumMax.X, TopHorisLine, "h2")
                    Case 6
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        ' Code 6 uses Deltah + deltaCover instead of _h for its horizontal end
                        ' pieces, giving hL, h1 and hR. Its vertical chain is split at the
                        ' midpoint instead.
                        _DimensionalLine.SetValue(_ColumMin.X, TopHorisLine, _ColumMin.X + Deltah + Cal.DataElement.deltaCover(), TopHorisLine, "hL", vp_Dimensional_Line.DL_TextAlign.Center)

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(_ColumMin.X + Deltah + Cal.DataElement.deltaCover(), TopHorisLine, _ColumMax.X - Deltah - Cal.DataElement.deltaCover(), TopHorisLine, "h1")
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(_ColumMax.X - Deltah - Cal.DataElement.deltaCover(), TopHorisLine, _ColumMax.X, TopHorisLine, "hR", vp_Dimensional_Line.DL_TextAlign.Left)

                    Case 8 '@* RG
                        Dim dX As Single
                        ' Code 8 divides the inner span into three equal parts. A width of 400
                        ' with _h = 50 gives dX = 100, so the marks fall at _ColumMin.X + 50,
                        ' +150, +250 and +350.
                        dX = (_ColumMax.X - _ColumMin.X - 2 * _h) / 3

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(_ColumMin.X + _h, TopHorisLine, _ColumMin.X + _h + dX, TopHorisLine, "h1")
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(_ColumMin.X + _h + dX, TopHorisLine, _ColumMin.X + _h + 2 * dX, TopHorisLine, "h2")

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(_ColumMin.X + _h + 2 * dX, TopHorisLine, _ColumMax.X - _h, TopHorisLine, "h3")

                End Select

                If Not (b = 5) And Not (b = 6) Then
                    _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                    Add(_DimensionalLine)
                    _DimensionalLine.SetValue(_ColumMax.X - _h, TopHorisLine, _ColumMax.X, TopHorisLine, "hR", vp_Dimensional_Line.DL_TextAlign.Left)
                End If
                If Not (b = 5) And Not (b = 6) Then
                    _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                    Add(_DimensionalLine)
                    _DimensionalLine.SetValue(Right, _ColumMin.Y, Right, _ColumMin.Y + _h, "vB", vp_Dimensional_Line.DL_TextAlign.Center)
                End If

                ' The vertical chain along x = Right mirrors the horizontal one. Codes 1 and 3
                ' give one v1, codes 2, 4 and 8 split at the midpoint, and code 7 uses thirds.
                Select Case b
                    Case 1, 3
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMin.Y + _h, Right, _ColumMax.Y - _h, "v1")
                    Case 2, 4, 8
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMin.Y + _h, Right, (_ColumMax.Y + _ColumMin.Y) / 2, "v1")
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, (_ColumMax.Y + _ColumMin.Y) / 2, Right, _ColumMax.Y - _h, "v2")
                    Case 5
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        ' Code 5 uses Deltah + deltaCover for its vertical end pieces, labelled v1
                        ' and v3 rather than vB and vT.
                        _DimensionalLine.SetValue(Right, _ColumMin.Y, Right, _ColumMin.Y + Deltah + Cal.DataElement.deltaCover(), "v1", vp_Dimensional_Line.DL_TextAlign.Center)
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMin.Y + Deltah + Cal.DataElement.deltaCover(), Right, _ColumMax.Y - Deltah - Cal.DataElement.deltaCover(), "v2")
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMax.Y - Deltah - Cal.DataElement.deltaCover(), Right, _ColumMax.Y, "v3", vp_Dimensional_Line.DL_TextAlign.Left)

                    Case 6
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        ' Code 6 splits the full column height, with no end pieces, at the
                        ' vertical midpoint.
                        _DimensionalLine.SetValue(Right, _ColumMin.Y, Right, (_ColumMax.Y + _ColumMin.Y) / 2, "v1")
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, (_ColumMax.Y + _ColumMin.Y) / 2, Right, _ColumMax.Y, "v2")
                    Case 7
                        Dim dY As Single
                        ' Code 7 applies the thirds rule to the height: a height of 400 with _h =
                        ' 50 gives dY = 100.
                        dY = (_ColumMax.Y - _ColumMin.Y - 2 * _h) / 3

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMin.Y + _h, Right, _ColumMin.Y + _h + dY, "v1")
                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMin.Y + _h + dY, Right, _ColumMin.Y + _h + 2 * dY, "v2")

                        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                        Add(_DimensionalLine)
                        _DimensionalLine.SetValue(Right, _ColumMin.Y + _h + 2 * dY, Right, _ColumMax.Y - _h, "v3")
                End Select

                If Not (b = 5) And Not (b = 6) Then
                    _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                    Add(_DimensionalLine)
                    _DimensionalLine.SetValue(Right, _ColumMax.Y - _h, Right, _ColumMax.Y, "vT", vp_Dimensional_Line.DL_TextAlign.Left)
                End If
                'Thêm một đường thẳng đứng để lấy chiều dài liên kết nhằm lấy đúng với giá trị của điểm lại
                Right += _DimensionalLine.Height

                ' Right has just moved outward by the height of the last chain line: vT, or v3 for
                ' code 5 and v2 for code 6. So b spans the full column height one line further
                ' out.
                _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                Add(_DimensionalLine)
                _DimensionalLine.SetValue(Right, _ColumMin.Y, Right, _ColumMax.Y, "b")

            ' For layouts 9 and above, both dotted axes pass through the origin and extend 50
            ' units past the column bounds on each side.
            Case Else 'Trường hợp là nút khớp, ta vẽ thêm đường gióng tâm cột
                Dim LineVertical As vp_Line
                Dim LineHorizontal As vp_Line
                LineHorizontal = New vp_Line
                LineVertical = New vp_Line
                Add(LineHorizontal)
                Add(LineVertical)
                LineHorizontal.LineStyle = Drawing2D.DashStyle.Dot
                LineVertical.LineStyle = Drawing2D.DashStyle.Dot

                LineHorizontal.SetValue(_ColumMin.X - 50, 0, _ColumMax.X + 50, 0)
                LineVertical.SetValue(0, _ColumMin.Y - 50, 0, _ColumMax.Y + 50)

                Dim KDAngleA As vp_DimensionalAngle
                KDAngleA = New vp_DimensionalAngle(Me.Viewport)
                Add(KDAngleA)
                ' Angle 1 runs from the positive x axis, taken as the point (_ColumMax.X, 0), to
                ' the first anchor. The list entries are unboxed with CType to PointF.
                KDAngleA.SetValue(New vp_Point(0, 0), New vp_Point(_ColumMax.X, 0), New vp_Point(CType(_RoundColumnAnchorList(0), PointF).X, CType(_RoundColumnAnchorList(0), PointF).Y), _ColumMax.X + 50, "Angle 1")


                'Đặt kích thước góc cho các bu lông _RoundColumnAnchorList(0) là toạ độ neo đầu tiên
                'Lưu ý neo là đối xứng nên ta chỉ lấy kiểu như 1 nửa thôi
                For _c As Integer = 0 To 0
                    ' The loop runs exactly once, with _c = 0. It dimensions the angle between the
                    ' first two anchors and sets Multiplier to the anchor count. With fewer than
                    ' two anchors, the _c + 1 index throws.
                    Dim KDAngle As vp_DimensionalAngle
                    KDAngle = New vp_DimensionalAngle(Me.Viewport)
                    Add(KDAngle)
                    If _c = 0 Then
                        KDAngle.Multiplier = _RoundColumnAnchorList.Count
                    End If
                    KDAngle.SetValue(New vp_Point(0, 0), New vp_Point(CType(_RoundColumnAnchorList(_c), PointF).X, CType(_RoundColumnAnchorList(_c), PointF).Y), New vp_Point(CType(_RoundColumnAnchorList(_c + 1), PointF).X, CType(_RoundColumnAnchorList(_c + 1), PointF).Y), _ColumMax.X + 50, "Angle W" & _c.ToString)
                Next


                _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
                Add(_DimensionalLine)
                ' R runs from the origin to the first anchor.
                _DimensionalLine.SetValue(0, 0, CType(_RoundColumnAnchorList(0), PointF).X, CType(_RoundColumnAnchorList(0), PointF).Y, "R")


        End Select


        'Đặt kích thước tiết diện hình chữ nhật (tạm thời cll)
        If b < 9 Then
            ' Below 9, the overall "a" line is offset by one line height from the chain. For
            ' layouts 9 and above it sits at _ColumMin.Y.
            TopHorisLine -= _DimensionalLine.Height
        End If
        ' In the chain branch, the shift just applied used the height of the b line, the last line
        ' added. The a line itself always spans the full column width, from _ColumMin.X to
        ' _ColumMax.X.
        _DimensionalLine = New vp_Dimensional_Line(Me.Viewport)
        Add(_DimensionalLine)
        _DimensionalLine.SetValue(_ColumMin.X, TopHorisLine, _ColumMax.X, TopHorisLine, "a") 'Chiều dài tôn dọc cột

    End Sub

End Class
End Namespace
