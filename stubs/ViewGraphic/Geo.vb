' Stand-in for the maker's ViewGraphic library (not available): vp_Point and the Shared geometry helpers Geo.
' Drawing coordinates are millimetres with Y pointing up; positive angles turn counter-clockwise.

Namespace ViewGraphic
  ''' <summary>A point of the drawing; parts hand out their own points, so changing one changes the part.</summary>
  Public Class vp_Point
    Public Property X As Double
    Public Property Y As Double

    Public Sub New()
    End Sub

    Public Sub New(ByVal X As Double, ByVal Y As Double)
      Me.X = X
      Me.Y = Y
    End Sub
  End Class

  Public Class Geo
    Public Shared Function Distance(ByVal P1 As vp_Point, ByVal P2 As vp_Point) As Double
      Return Math.Sqrt((P2.X - P1.X) ^ 2 + (P2.Y - P1.Y) ^ 2)
    End Function

    ''' <summary>
    ''' Crossing of the ray from A through B (B only gives the direction) with the segment C-D;
    ''' Nothing when they do not meet or are parallel.
    ''' </summary>
    Public Shared Function CutLines(ByVal A As vp_Point, ByVal B As vp_Point, ByVal C As vp_Point, ByVal D As vp_Point) As vp_Point
      Return CutLines(A.X, A.Y, B.X, B.Y, C.X, C.Y, D.X, D.Y)
    End Function

    Public Shared Function CutLines(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, _
                                    ByVal x3 As Double, ByVal y3 As Double, ByVal x4 As Double, ByVal y4 As Double) As vp_Point
      Dim rx As Double = x2 - x1, ry As Double = y2 - y1
      Dim sx As Double = x4 - x3, sy As Double = y4 - y3
      Dim den As Double = rx * sy - ry * sx
      If Math.Abs(den) < 0.000000001 Then Return Nothing
      Dim t As Double = ((x3 - x1) * sy - (y3 - y1) * sx) / den
      Dim u As Double = ((x3 - x1) * ry - (y3 - y1) * rx) / den
      Const eps As Double = 0.000000001
      If t < -eps OrElse u < -eps OrElse u > 1 + eps Then Return Nothing
      Return New vp_Point(x1 + t * rx, y1 + t * ry)
    End Function

    ''' <summary>Turns Point about Center by Angle degrees.</summary>
    Public Shared Sub DrivePoint_DEG(ByVal Point As vp_Point, ByVal Center As vp_Point, ByVal Angle As Double)
      DrivePoint_RAD(Point, Center, Angle * Math.PI / 180)
    End Sub

    ''' <summary>Turns Point about Center by Angle radians.</summary>
    Public Shared Sub DrivePoint_RAD(ByVal Point As vp_Point, ByVal Center As vp_Point, ByVal Angle As Double)
      Dim cx As Double = Center.X, cy As Double = Center.Y
      Dim dx As Double = Point.X - cx, dy As Double = Point.Y - cy
      Dim c As Double = Math.Cos(Angle), s As Double = Math.Sin(Angle)
      Point.X = cx + dx * c - dy * s
      Point.Y = cy + dx * s + dy * c
    End Sub

    ''' <summary>Mirrors Point at the line through BasisPoint with direction Angle (degrees).</summary>
    Public Shared Sub Mirror(ByVal Point As vp_Point, ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Dim a As Double = 2 * Angle * Math.PI / 180
      Dim bx As Double = BasisPoint.X, by As Double = BasisPoint.Y
      Dim dx As Double = Point.X - bx, dy As Double = Point.Y - by
      Point.X = bx + dx * Math.Cos(a) + dy * Math.Sin(a)
      Point.Y = by + dx * Math.Sin(a) - dy * Math.Cos(a)
    End Sub

    Public Shared Sub Move(ByVal Point As vp_Point, ByVal dx As Double, ByVal dy As Double)
      Point.X += dx
      Point.Y += dy
    End Sub
  End Class
End Namespace
