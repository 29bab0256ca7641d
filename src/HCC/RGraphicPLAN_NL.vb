' Adds number labels for the anchors, a line through the first two NullinePoint entries, and
' (+)/(-) circle markers on top of the Anchor base drawing. Anchors are numbered from 1 in list
' order. Each label is moved by Geo.DrivePoint_RAD using the anchor's direction from the origin.
' Marker size follows the column's larger bound.
Imports ViewGraphic

Namespace HCC
Public Class RGraphicPLAN_NL
    Inherits RGraphicPLAN_Anchor


    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub SetValue(ByVal Caption As String, ByVal LC As LoadCase_Geometry)
        MyBase.SetValue(Caption, LC)


        Dim _Angle As Double

        '@Thiết lập hiển thị của Nhân tố NL
        For i As Integer = 0 To LC.AnchorPoint.Count - 1

            Dim PBO As New vp_Point(LC.AnchorPoint(i).X, LC.AnchorPoint(i).Y)
            Dim TextNl As New vp_Text

            Add(TextNl)
            TextNl.HorizontalAlignment = StringAlignment.Center
            TextNl.VerticalAlignment = StringAlignment.Center
            If Not Viewport.Cover Is Nothing Then
                ' The offset of at least 25 grows with _ds, which the Anchor base sets during
                ' MyBase.SetValue.
                TextNl.SetValue(LC.AnchorPoint(i).X + Math.Max(25, _ds), LC.AnchorPoint(i).Y, (i + 1).ToString, Viewport.Cover.Font)
            Else
                TextNl.SetValue(LC.AnchorPoint(i).X + Math.Max(25, _ds), LC.AnchorPoint(i).Y, (i + 1).ToString)
            End If


            ' The direction rule matches the corner letters: angles in [0, π] pass angle − π,
            ' negative angles pass angle + π, and both give the reverse direction.
            _Angle = Math.Atan2(PBO.Y, PBO.X)

            Select Case _Angle
                Case 0 To Math.PI / 2
                    Geo.DrivePoint_RAD(TextNl.InsertPoint, PBO, _Angle - Math.PI)
                Case Math.PI / 2 To Math.PI
                    Geo.DrivePoint_RAD(TextNl.InsertPoint, PBO, _Angle - Math.PI)
                Case -Math.PI To -Math.PI / 2
                    Geo.DrivePoint_RAD(TextNl.InsertPoint, PBO, Math.PI + _Angle)
                Case Else
                    Geo.DrivePoint_RAD(TextNl.InsertPoint, PBO, Math.PI + _Angle)
            End Select

        Next

        '@Tạo đường đường trung hoà
        Dim _NullLine As New vp_Line
        Add(_NullLine)
        _NullLine.SetLineWidth(1, 0.2)
        ' Needs at least two NullinePoint entries; only the first two are used.
        _NullLine.SetValue(LC.NullinePoint(0).X, LC.NullinePoint(0).Y, LC.NullinePoint(1).X, LC.NullinePoint(1).Y)

        ' The marker radius is 1/50 of the column's larger bound. A 500 × 300 bound gives 10, and
        ' the text then sits 2·_p = 20 to the right of the point.
        Dim _p As Double = Math.Max(_Column.Bounds.Width, _Column.Bounds.Height) / 50

        '@Thiết lập hiển thị của đường bao kéo nén
        For i As Integer = 0 To LC.TenCompPoint.Count - 1

            ' Points whose |X| or |Y| is 9998 or more are skipped and get no marker.
            If Math.Abs(LC.TenCompPoint(i).X) < 9998 And Math.Abs(LC.TenCompPoint(i).Y) < 9998 Then

                Dim _Circle As New vp_Circle
                Add(_Circle)
                _Circle.SetLineWidth(1, 0.2)
                Dim _TextCircle As New vp_Text
                Add(_TextCircle)
                Dim s As String
                ' Index 0 always gets the blue "(+)" marker; every later index gets the red "(-)"
                ' marker.
                If i = 0 Then
                    _Circle.FillColor = Color.Blue
                    s = "(+)"
                Else
                    _Circle.FillColor = Color.Red
                    s = "(-)"
                End If
                If Not Viewport.Cover Is Nothing Then
                    _TextCircle.SetValue(LC.TenCompPoint(i).X + 2 * _p, LC.TenCompPoint(i).Y, s, Viewport.Cover.Font)
                Else
                    _TextCircle.SetValue(LC.TenCompPoint(i).X + 2 * _p, LC.TenCompPoint(i).Y, s)
                End If
                _Circle.SetValue(LC.TenCompPoint(i).X, LC.TenCompPoint(i).Y, _p)
            End If
        Next
    End Sub

End Class
End Namespace
