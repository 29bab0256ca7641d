' Draws each anchor point as a silver-filled circle sized from the caption. It also keeps the
' anchor points in a list, which subclasses use to dimension them.
Imports ViewGraphic

Namespace HCC
Public Class RGraphicPLAN_Anchor
    Inherits RGraphicPLAN_Geo

    Protected _ds As Double
    Protected _RoundColumnAnchorList As ArrayList
    Public Sub New()

        MyBase.New()
        _RoundColumnAnchorList = New ArrayList

    End Sub

    Public Overrides Sub SetValue(ByVal Caption As String, ByVal LC As LoadCase_Geometry)

        ' The last two characters of Caption must parse as a number; a Caption shorter than two
        ' characters, or ending in non-digits, throws here.
        _ds = Convert.ToDouble(Caption.Substring(Caption.Length - 2)) '@* Lấy giá trị ở 2 kí tự cuối cùng của Caption
        ' Cleared first so that repeated SetValue calls do not keep anchors from an earlier load
        ' case.
        _RoundColumnAnchorList.Clear()

        MyBase.SetValue(Caption, LC)
        Dim RoundColumn As vp_Circle
        For i As Integer = 0 To LC.AnchorPoint.Count - 1
            RoundColumn = New vp_Circle
            Add(RoundColumn)

            _RoundColumnAnchorList.Add(LC.AnchorPoint(i))

            RoundColumn.SetLineWidth(1, 0.2)
            RoundColumn.FillColor = Color.Silver
            ' _ds is used as the diameter: a caption ending in "20" gives radius 10.
            RoundColumn.SetValue(LC.AnchorPoint(i).X, LC.AnchorPoint(i).Y, _ds / 2)
        Next

    End Sub
End Class
End Namespace
