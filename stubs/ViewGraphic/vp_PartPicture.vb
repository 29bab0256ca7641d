' Stand-in for the maker's ViewGraphic library (not available): vp_PartPicture (a group of parts) and
' vp_Picture (the whole drawing of a viewport: screen, page, bitmap, clipboard, DXF).
Imports System.Drawing.Imaging

Namespace ViewGraphic
  ''' <summary>
  ''' A group of parts. Its Bounds are kept from the last SetMinMax/Reset (Move shifts them), so a
  ''' caller can place further parts next to what was there at that moment.
  ''' </summary>
  Public Class vp_PartPicture
    Inherits vp_ViewBase
    Private _Collection As New List(Of vp_ViewBase)
    Private _Bounds As RectangleF

    Public ReadOnly Property Collection As List(Of vp_ViewBase)
      Get
        Return _Collection
      End Get
    End Property

    ''' <summary>The Viewport goes down to all parts of the group.</summary>
    Public Overrides Property Viewport As vp_Viewport
      Get
        Return MyBase.Viewport
      End Get
      Set(ByVal Value As vp_Viewport)
        MyBase.Viewport = Value
        For Each v As vp_ViewBase In _Collection
          v.Viewport = Value
        Next
      End Set
    End Property

    ''' <summary>
    ''' Insert point Index of the derived part: reads the default indexed property of the actual type
    ''' (e.g. RGraphicPLAN_OneShoe.InsertPoint), the reference points of a group.
    ''' </summary>
    Public ReadOnly Property Item(ByVal Index As Integer) As vp_Point
      Get
        Return CType(CObj(Me)(Index), vp_Point)
      End Get
    End Property

    Public Sub Add(ByVal Part As vp_ViewBase)
      If Viewport IsNot Nothing Then Part.Viewport = Viewport
      _Collection.Add(Part)
    End Sub

    Public Sub Clear()
      _Collection.Clear()
      _Bounds = RectangleF.Empty
    End Sub

    ''' <summary>Bounds of the visible parts, taken at the last SetMinMax/Reset.</summary>
    Public Overrides ReadOnly Property Bounds As RectangleF
      Get
        Return _Bounds
      End Get
    End Property

    Public Sub SetMinMax()
      _Bounds = CalcBounds()
    End Sub

    Public Overrides Sub Reset()
      For Each v As vp_ViewBase In _Collection
        v.Reset()
      Next
      SetMinMax()
    End Sub

    Friend Overrides Function CalcBounds() As RectangleF
      Dim r As RectangleF = RectangleF.Empty
      For Each v As vp_ViewBase In _Collection
        If v.Visible Then r = Union(r, v.CalcBounds())
      Next
      Return r
    End Function

    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
      For Each v As vp_ViewBase In _Collection
        v.Move(dx, dy)
      Next
      If Not IsNone(_Bounds) Then _Bounds.Offset(CSng(dx), CSng(dy))
    End Sub

    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(DrivePoint.X, DrivePoint.Y)
      For Each v As vp_ViewBase In _Collection
        v.Drive(c, Angle)
      Next
    End Sub

    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
      Dim c As New vp_Point(BasisPoint.X, BasisPoint.Y)
      For Each v As vp_ViewBase In _Collection
        v.Mirror(c, Angle)
      Next
    End Sub

    Protected Overrides Sub CopyTo(ByVal Target As vp_ViewBase)
      MyBase.CopyTo(Target)
      Dim t As vp_PartPicture = CType(Target, vp_PartPicture)
      t._Collection.Clear()
      For Each v As vp_ViewBase In _Collection
        t._Collection.Add(v.Clone())
      Next
      t._Bounds = _Bounds
    End Sub

    ''' <summary>Draws the group alone into the viewport's target (Size), fitted to the group.</summary>
    Public Sub Print(ByVal g As Graphics)
      If Viewport Is Nothing OrElse Not Visible Then Exit Sub
      Dim dc As vp_DrawContext = Viewport.CreateContext(g, Viewport.ScreenTarget(), CalcBounds(), False, 0)
      If dc IsNot Nothing Then Draw(dc)
    End Sub

    Friend Overrides Sub Draw(ByVal dc As vp_DrawContext)
      For Each v As vp_ViewBase In _Collection
        If v.Visible Then v.Draw(dc)
      Next
    End Sub

    Friend Overrides Sub WriteDXF(ByVal w As vp_DxfWriter)
      For Each v As vp_ViewBase In _Collection
        If v.Visible Then v.WriteDXF(w)
      Next
    End Sub
  End Class

  ''' <summary>The drawing of one viewport.</summary>
  Public Class vp_Picture
    Private _Viewport As vp_Viewport
    Private _Parts As New List(Of vp_ViewBase)

    Public Sub New(ByVal Viewport As vp_Viewport)
      _Viewport = Viewport
      _Viewport.Picture = Me
    End Sub

    Public ReadOnly Property Viewport As vp_Viewport
      Get
        Return _Viewport
      End Get
    End Property

    Public ReadOnly Property Count As Integer
      Get
        Return _Parts.Count
      End Get
    End Property

    Public Sub Add(ByVal Part As vp_ViewBase)
      Part.Viewport = _Viewport
      _Parts.Add(Part)
      _Viewport.Refresh()
    End Sub

    Public Sub Clear()
      _Parts.Clear()
      _Viewport.Refresh()
    End Sub

    Public Sub Reset()
      For Each v As vp_ViewBase In _Parts
        v.Reset()
      Next
    End Sub

    Public Sub Size(ByVal x As Single, ByVal y As Single, ByVal Width As Single, ByVal Height As Single, ByVal Redraw As Boolean)
      _Viewport.Size(x, y, Width, Height, Redraw)
    End Sub

    Friend Function CalcBounds() As RectangleF
      Dim r As RectangleF = RectangleF.Empty
      For Each v As vp_ViewBase In _Parts
        If v.Visible Then r = vp_ViewBase.Union(r, v.CalcBounds())
      Next
      Return r
    End Function

    Friend Sub Render(ByVal g As Graphics, ByVal Target As RectangleF, ByVal Screen As Boolean, ByVal Scale As Double)
      Dim dc As vp_DrawContext = _Viewport.CreateContext(g, Target, CalcBounds(), Screen, Scale)
      If dc Is Nothing Then Exit Sub
      For Each v As vp_ViewBase In _Parts
        If v.Visible Then v.Draw(dc)
      Next
    End Sub

    ''' <summary>Draws the picture into the viewport's target rectangle (Size) in the units of g; line widths in mm.</summary>
    Public Sub Print(ByVal g As Graphics)
      Render(g, _Viewport.ScreenTarget(), False, 0)
    End Sub

    ''' <summary>
    ''' Prints on a page of the printer's document (PrintPage): in mm, inside the page margins, at
    ''' 1:Viewport.PrintScale (0 = fitted), centred.
    ''' </summary>
    Public Sub Print(ByVal Printer As HDFrame.Print_PHYSICAL, ByVal g As Graphics)
      g.PageUnit = GraphicsUnit.Millimeter
      Render(g, PageArea(Printer), False, _Viewport.PrintScale)
    End Sub

    ''' <summary>Area inside the margins of the printer's page in mm (landscape aware).</summary>
    Friend Shared Function PageArea(ByVal Printer As HDFrame.Print_PHYSICAL) As RectangleF
      If Printer IsNot Nothing AndAlso Printer.PrintDocument IsNot Nothing AndAlso Not Printer.InvalidPrinterException Then
        Dim ps As Printing.PageSettings = Printer.PrintDocument.DefaultPageSettings
        ' From the paper, as Mono's PageSettings.Bounds leaves out the margins already.
        Dim w As Integer = ps.PaperSize.Width, h As Integer = ps.PaperSize.Height
        If ps.Landscape Then w = ps.PaperSize.Height : h = ps.PaperSize.Width
        Dim m As Printing.Margins = ps.Margins
        Return New RectangleF(m.Left * 0.254F, m.Top * 0.254F, (w - m.Left - m.Right) * 0.254F, (h - m.Top - m.Bottom) * 0.254F)
      End If
      If Printer IsNot Nothing Then Return Printer.ClientBound
      Return New RectangleF(20, 20, 170, 257)
    End Function

    ''' <summary>The picture as the screen shows it (cover control size, else Size, else 800 x 600 pixels).</summary>
    Friend Function ToBitmap() As Bitmap
      Dim t As RectangleF = _Viewport.ScreenTarget()
      Dim w As Integer = CInt(t.Width), h As Integer = CInt(t.Height)
      If w < 1 OrElse h < 1 Then w = 800 : h = 600
      Dim bmp As New Bitmap(w, h)
      Using g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Render(g, New RectangleF(0, 0, w, h), True, 0)
      End Using
      Return bmp
    End Function

    Public Sub Save(ByVal FileName As String, ByVal Format As ImageFormat)
      Using bmp As Bitmap = ToBitmap()
        bmp.Save(FileName, Format)
      End Using
    End Sub

    Public Sub CopyToClipboard()
      Clipboard.SetImage(ToBitmap())
    End Sub

    ''' <summary>Writes the visible parts as an ASCII DXF (R12 entities: LINE, POLYLINE, CIRCLE, ARC, TEXT) in mm.</summary>
    Public Sub DXF(ByVal FileName As String)
      Dim b As RectangleF = CalcBounds()
      ' Texts get 2.5 mm on a sheet of about 270 x 180 mm that the drawing fills.
      Dim th As Double = 2.5 * Math.Max(Math.Max(b.Width / 270, b.Height / 180), 0.04)
      Using w As New vp_DxfWriter(FileName, th)
        For Each v As vp_ViewBase In _Parts
          If v.Visible Then v.WriteDXF(w)
        Next
      End Using
    End Sub
  End Class
End Namespace
