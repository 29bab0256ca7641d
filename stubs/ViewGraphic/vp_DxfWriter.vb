' Stand-in for the maker's ViewGraphic library (not available): writer of a minimal ASCII DXF (R12:
' HEADER with $ACADVER, ENTITIES with LINE, POLYLINE/VERTEX/SEQEND, CIRCLE, ARC, TEXT on layer 0).
Imports System.Globalization
Imports System.IO

Namespace ViewGraphic
  Friend Class vp_DxfWriter
    Implements IDisposable
    Private _w As StreamWriter
    ''' <summary>Height of texts in drawing units.</summary>
    Public ReadOnly TextHeight As Double

    Public Sub New(ByVal FileName As String, ByVal TextHeight As Double)
      Me.TextHeight = TextHeight
      _w = New StreamWriter(FileName, False, System.Text.Encoding.GetEncoding(1252))
      _w.NewLine = vbCrLf
      Pair(0, "SECTION") : Pair(2, "HEADER")
      Pair(9, "$ACADVER") : Pair(1, "AC1009")
      Pair(0, "ENDSEC")
      Pair(0, "SECTION") : Pair(2, "ENTITIES")
    End Sub

    Private Sub Pair(ByVal Code As Integer, ByVal Value As String)
      _w.WriteLine(Code.ToString.PadLeft(3))
      _w.WriteLine(Value)
    End Sub

    Private Sub Pair(ByVal Code As Integer, ByVal Value As Double)
      Pair(Code, Value.ToString("0.######", CultureInfo.InvariantCulture))
    End Sub

    Private Sub Entity(ByVal Name As String)
      Pair(0, Name)
      Pair(8, "0")
    End Sub

    Private Sub XY(ByVal x As Double, ByVal y As Double, Optional ByVal Code As Integer = 10)
      Pair(Code, x) : Pair(Code + 10, y) : Pair(Code + 20, 0.0)
    End Sub

    Public Sub Line(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
      Entity("LINE")
      XY(x1, y1)
      XY(x2, y2, 11)
    End Sub

    Public Sub Polyline(ByVal Points As IEnumerable(Of vp_Point), ByVal Closed As Boolean)
      Entity("POLYLINE")
      Pair(66, "1")
      XY(0, 0)
      Pair(70, If(Closed, "1", "0"))
      For Each p As vp_Point In Points
        Entity("VERTEX")
        XY(p.X, p.Y)
      Next
      Entity("SEQEND")
    End Sub

    Public Sub Circle(ByVal x As Double, ByVal y As Double, ByVal r As Double)
      Entity("CIRCLE")
      XY(x, y)
      Pair(40, r)
    End Sub

    ''' <summary>Arc counter-clockwise from angle a1 to a2 (degrees).</summary>
    Public Sub Arc(ByVal x As Double, ByVal y As Double, ByVal r As Double, ByVal a1 As Double, ByVal a2 As Double)
      Entity("ARC")
      XY(x, y)
      Pair(40, r)
      Pair(50, a1)
      Pair(51, a2)
    End Sub

    ''' <summary>Text at (x, y) aligned like a StringFormat (vertical Near = top), turned by Angle degrees.</summary>
    Public Sub Text(ByVal x As Double, ByVal y As Double, ByVal s As String, ByVal Angle As Double, _
                    ByVal hAlign As StringAlignment, ByVal vAlign As StringAlignment)
      If String.IsNullOrEmpty(s) Then Exit Sub
      Entity("TEXT")
      XY(x, y)
      Pair(40, TextHeight)
      Pair(1, s.Replace("°", "%%d").Replace("Ø", "%%c"))
      If Angle <> 0 Then Pair(50, Angle)
      Dim h As Integer = If(hAlign = StringAlignment.Near, 0, If(hAlign = StringAlignment.Center, 1, 2))
      Dim v As Integer = If(vAlign = StringAlignment.Near, 3, If(vAlign = StringAlignment.Center, 2, 1))
      Pair(72, h.ToString)
      XY(x, y, 11)
      Pair(73, v.ToString)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
      Pair(0, "ENDSEC")
      Pair(0, "EOF")
      _w.Close()
    End Sub
  End Class
End Namespace
