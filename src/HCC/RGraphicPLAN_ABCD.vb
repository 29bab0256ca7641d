' Adds letter labels for the column corners on top of the anchors, anchor numbers, line and
' markers drawn by the inherited SetValue. Each label is placed beside its corner and then moved
' by Geo.DrivePoint_RAD using the corner's direction from the origin.
Imports ViewGraphic

Namespace HCC
Public Class RGraphicPLAN_ABCD
    Inherits RGraphicPLAN_NL


    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub SetValue(ByVal Caption As String, ByVal LC As LoadCase_Geometry)
        MyBase.SetValue(Caption, LC)


        Dim _Angle As Double

        '@Thiết lập hiển thị tên các góc cột
        For i As Integer = 0 To LC.ColumnPoint.Count - 1

            Dim PBO As New vp_Point(LC.ColumnPoint(i).X, LC.ColumnPoint(i).Y)
            Dim TextCorner As New vp_Text

            Add(TextCorner)
            TextCorner.HorizontalAlignment = StringAlignment.Center
            TextCorner.VerticalAlignment = StringAlignment.Center
            If Not Viewport.Cover Is Nothing Then
                ' Convert.ToChar(97 + i) gives "a" for the first corner, "b" for the next and so
                ' on. The _ds set by the Anchor base during MyBase.SetValue can widen the offset
                ' beyond 25.
                TextCorner.SetValue(LC.ColumnPoint(i).X + Math.Max(25, _ds), LC.ColumnPoint(i).Y, Convert.ToChar(97 + i).ToString, Viewport.Cover.Font)
            Else
                TextCorner.SetValue(LC.ColumnPoint(i).X + Math.Max(25, _ds), LC.ColumnPoint(i).Y, Convert.ToChar(97 + i).ToString)
            End If


            _Angle = Math.Atan2(LC.ColumnPoint(i).Y, LC.ColumnPoint(i).X)

            ' The first matching Case wins, so π/2 takes the first branch. Every branch passes the
            ' reverse direction: a corner at (10,10) has angle π/4 and passes -3π/4.
            Select Case _Angle
                Case 0 To Math.PI / 2
                    Geo.DrivePoint_RAD(TextCorner.InsertPoint, PBO, _Angle - Math.PI)
                Case Math.PI / 2 To Math.PI
                    Geo.DrivePoint_RAD(TextCorner.InsertPoint, PBO, _Angle - Math.PI)
                Case -Math.PI To -Math.PI / 2
                    Geo.DrivePoint_RAD(TextCorner.InsertPoint, PBO, Math.PI + _Angle)
                Case Else
                    Geo.DrivePoint_RAD(TextCorner.InsertPoint, PBO, Math.PI + _Angle)
            End Select

        Next
    End Sub

End Class
End Namespace
