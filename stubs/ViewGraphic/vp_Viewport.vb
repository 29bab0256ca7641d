' Stand-in for the maker's ViewGraphic library (not available): vp_Viewport maps the drawing (mm, Y up)
' into a target rectangle (a picture box, a bitmap or an area of a printed page) with margins and zoom.
' The "cover" is the picture box / bitmap the viewport draws on (SetPictureControls); SetCoverFree
' lets go of it.
Imports System.Drawing.Drawing2D

Namespace ViewGraphic
  ''' <summary>The surface a viewport draws on; Font is the one texts of the picture use.</summary>
  Public Class vp_Cover
    Public ReadOnly Property Control As Control
    Public ReadOnly Property Bitmap As Bitmap
    Public Property Font As Font

    Public Sub New(ByVal Control As Control, ByVal Bitmap As Bitmap)
      Me.Control = Control
      Me.Bitmap = Bitmap
      Font = If(Control Is Nothing, New Font("Arial", 8), Control.Font)
    End Sub
  End Class

  Public Class vp_Viewport
    Public Enum eLongMeasure
      MilliMeter = 1
      mm = 1
    End Enum

    Private _Target As RectangleF
    Private _MarginX As Single, _MarginY As Single
    Private _Window As RectangleF                 ' world area shown; Empty = fit the content
    Private _Cover As vp_Cover
    Private _ZoomWindow As Boolean
    Private _DragStart As Point, _DragRect As Rectangle, _Dragging As Boolean
    Friend Picture As vp_Picture

    Public Property PrinterMeasure As eLongMeasure = eLongMeasure.MilliMeter
    Public Property SecondaryLMeasure As eLongMeasure = eLongMeasure.MilliMeter
    ''' <summary>Fills in grey (lines and texts are black anyway).</summary>
    Public Property ColorBlackWhite As Boolean
    ''' <summary>No fills.</summary>
    Public Property OptimizedForFax As Boolean
    ''' <summary>Print scale 1:PrintScale used by vp_Picture.Print(printer, g); 0 = fit the page (set by frmPrintScale).</summary>
    Friend Property PrintScale As Double

    Public ReadOnly Property Cover As vp_Cover
      Get
        Return _Cover
      End Get
    End Property

    ''' <summary>When set, the next rectangle dragged with the mouse on the cover control becomes the view.</summary>
    Public Property ZoomWindow As Boolean
      Get
        Return _ZoomWindow
      End Get
      Set(ByVal Value As Boolean)
        _ZoomWindow = Value
        If _Cover IsNot Nothing AndAlso _Cover.Control IsNot Nothing Then
          _Cover.Control.Cursor = If(Value, Cursors.Cross, Cursors.Default)
        End If
      End Set
    End Property

    Public Sub SetMargin(ByVal x As Single, ByVal y As Single)
      _MarginX = x
      _MarginY = y
    End Sub

    ''' <summary>Target rectangle in the units of the Graphics printed on (pixels, page mm).</summary>
    Public Sub Size(ByVal x As Single, ByVal y As Single, ByVal Width As Single, ByVal Height As Single, ByVal Redraw As Boolean)
      _Target = New RectangleF(x, y, Width, Height)
      If Redraw Then Refresh()
    End Sub

    Public Sub SetPictureControls(ByVal Bitmap As Bitmap)
      SetPictureControls(Nothing, Bitmap)
    End Sub

    ''' <summary>Draws the picture on Box (through Bitmap as buffer when it is large enough).</summary>
    Public Sub SetPictureControls(ByVal Box As Control, ByVal Bitmap As Bitmap)
      SetCoverFree()
      _Cover = New vp_Cover(Box, Bitmap)
      If Box IsNot Nothing Then
        AddHandler Box.Paint, AddressOf Cover_Paint
        AddHandler Box.Resize, AddressOf Cover_Resize
        AddHandler Box.MouseDown, AddressOf Cover_MouseDown
        AddHandler Box.MouseMove, AddressOf Cover_MouseMove
        AddHandler Box.MouseUp, AddressOf Cover_MouseUp
      End If
      Refresh()
    End Sub

    Public Sub SetCoverFree()
      If _Cover Is Nothing Then Exit Sub
      Dim Box As Control = _Cover.Control
      If Box IsNot Nothing Then
        RemoveHandler Box.Paint, AddressOf Cover_Paint
        RemoveHandler Box.Resize, AddressOf Cover_Resize
        RemoveHandler Box.MouseDown, AddressOf Cover_MouseDown
        RemoveHandler Box.MouseMove, AddressOf Cover_MouseMove
        RemoveHandler Box.MouseUp, AddressOf Cover_MouseUp
        Box.Cursor = Cursors.Default
      End If
      _Cover = Nothing
    End Sub

    ''' <summary>Back to the whole content (the next drawing fits what it draws).</summary>
    Public Sub Reset()
      _Window = RectangleF.Empty
      ZoomWindow = False
      Refresh()
    End Sub

    Public Sub ZoomAll()
      Reset()
    End Sub

    Public Sub ZoomPlus()
      Zoom(1 / 1.5)
    End Sub

    Public Sub ZoomMinus()
      Zoom(1.5)
    End Sub

    Private Sub Zoom(ByVal f As Double)
      Dim w As RectangleF = VisibleWindow()
      If w.IsEmpty Then Exit Sub
      Dim cx As Single = w.X + w.Width / 2, cy As Single = w.Y + w.Height / 2
      _Window = New RectangleF(CSng(cx - w.Width * f / 2), CSng(cy - w.Height * f / 2), CSng(w.Width * f), CSng(w.Height * f))
      Refresh()
    End Sub

    ''' <summary>Target of screen output: the cover control, the cover bitmap or Size.</summary>
    Friend Function ScreenTarget() As RectangleF
      If _Cover IsNot Nothing Then
        If _Cover.Control IsNot Nothing Then Return _Cover.Control.ClientRectangle
        If _Cover.Bitmap IsNot Nothing Then Return New RectangleF(0, 0, _Cover.Bitmap.Width, _Cover.Bitmap.Height)
      End If
      Return _Target
    End Function

    ''' <summary>World area the screen shows at the moment.</summary>
    Private Function VisibleWindow() As RectangleF
      Dim content As RectangleF = If(Picture Is Nothing, RectangleF.Empty, Picture.CalcBounds())
      Dim dc As vp_DrawContext = CreateContext(Nothing, ScreenTarget(), content, True, 0)
      If dc Is Nothing Then Return RectangleF.Empty
      Dim r As RectangleF = InnerRect(ScreenTarget())
      Dim a As vp_Point = dc.ToWorld(r.Left, r.Bottom), b As vp_Point = dc.ToWorld(r.Right, r.Top)
      Return New RectangleF(CSng(a.X), CSng(a.Y), CSng(b.X - a.X), CSng(b.Y - a.Y))
    End Function

    Private Function InnerRect(ByVal Target As RectangleF) As RectangleF
      Return New RectangleF(Target.X + _MarginX, Target.Y + _MarginY, Math.Max(1, Target.Width - 2 * _MarginX), Math.Max(1, Target.Height - 2 * _MarginY))
    End Function

    ''' <summary>
    ''' Mapping of the drawing into Target: with Scale &gt; 0 at 1:Scale (Target in mm), else the zoom
    ''' window (or Content when there is none) fitted in and centred. Nothing when there is nothing to map.
    ''' </summary>
    Friend Function CreateContext(ByVal g As Graphics, ByVal Target As RectangleF, ByVal Content As RectangleF, ByVal Screen As Boolean, ByVal Scale As Double) As vp_DrawContext
      Dim win As RectangleF = If(_Window.IsEmpty OrElse Scale > 0, Content, _Window)
      If Target.Width <= 0 OrElse Target.Height <= 0 Then Return Nothing
      If win.Width <= 0 AndAlso win.Height <= 0 AndAlso win.X = 0 AndAlso win.Y = 0 Then Return Nothing
      If win.Width <= 0 Then win.Inflate(Math.Max(1, win.Height / 2), 0)
      If win.Height <= 0 Then win.Inflate(0, Math.Max(1, win.Width / 2))
      Dim r As RectangleF = InnerRect(Target)
      Dim s As Double
      If Scale > 0 Then
        s = 1 / Scale
      Else
        s = Math.Min(r.Width / win.Width, r.Height / win.Height)
      End If
      Dim dc As New vp_DrawContext
      dc.G = g
      dc.Viewport = Me
      dc.Scale = s
      dc.Screen = Screen
      dc.OffX = r.X + r.Width / 2 - (win.X + win.Width / 2) * s
      dc.OffY = r.Y + r.Height / 2 + (win.Y + win.Height / 2) * s
      Return dc
    End Function

    ''' <summary>Shows the picture again: repaints the cover control or redraws the cover bitmap.</summary>
    Friend Sub Refresh()
      If _Cover Is Nothing Then Exit Sub
      If _Cover.Control IsNot Nothing Then
        _Cover.Control.Invalidate()
      ElseIf _Cover.Bitmap IsNot Nothing AndAlso Picture IsNot Nothing Then
        Using g As Graphics = Graphics.FromImage(_Cover.Bitmap)
          g.Clear(Color.White)
          Picture.Render(g, ScreenTarget(), True, 0)
        End Using
      End If
    End Sub

    Private Sub Cover_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
      ' An empty picture leaves the box as its owner painted it (the sketch pane shows the input
      ' sketches until frmResult draws a result there).
      If Picture Is Nothing OrElse Picture.Count = 0 Then Exit Sub
      Dim Box As Control = CType(sender, Control)
      Dim bmp As Bitmap = _Cover.Bitmap
      If bmp IsNot Nothing AndAlso bmp.Width >= Box.ClientSize.Width AndAlso bmp.Height >= Box.ClientSize.Height Then
        Using g As Graphics = Graphics.FromImage(bmp)
          g.SetClip(Box.ClientRectangle)
          DrawCover(g, Box)
        End Using
        e.Graphics.DrawImage(bmp, Box.ClientRectangle, Box.ClientRectangle, GraphicsUnit.Pixel)
      Else
        DrawCover(e.Graphics, Box)
      End If
      If _Dragging Then
        Using p As New Pen(Color.Gray)
          p.DashStyle = DashStyle.Dash
          e.Graphics.DrawRectangle(p, _DragRect)
        End Using
      End If
    End Sub

    Private Sub DrawCover(ByVal g As Graphics, ByVal Box As Control)
      g.Clear(Color.White)
      g.SmoothingMode = SmoothingMode.AntiAlias
      If Picture IsNot Nothing Then Picture.Render(g, Box.ClientRectangle, True, 0)
    End Sub

    Private Sub Cover_Resize(ByVal sender As Object, ByVal e As EventArgs)
      CType(sender, Control).Invalidate()
    End Sub

    Private Sub Cover_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
      If Not _ZoomWindow OrElse e.Button <> MouseButtons.Left Then Exit Sub
      _Dragging = True
      _DragStart = e.Location
      _DragRect = New Rectangle(e.Location, Drawing.Size.Empty)
    End Sub

    Private Sub Cover_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
      If Not _Dragging Then Exit Sub
      _DragRect = Rectangle.FromLTRB(Math.Min(_DragStart.X, e.X), Math.Min(_DragStart.Y, e.Y), Math.Max(_DragStart.X, e.X), Math.Max(_DragStart.Y, e.Y))
      CType(sender, Control).Invalidate()
    End Sub

    Private Sub Cover_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
      If Not _Dragging Then Exit Sub
      _Dragging = False
      ZoomWindow = False
      If _DragRect.Width > 3 AndAlso _DragRect.Height > 3 AndAlso Picture IsNot Nothing Then
        Dim dc As vp_DrawContext = CreateContext(Nothing, ScreenTarget(), Picture.CalcBounds(), True, 0)
        If dc IsNot Nothing Then
          Dim a As vp_Point = dc.ToWorld(_DragRect.Left, _DragRect.Bottom), b As vp_Point = dc.ToWorld(_DragRect.Right, _DragRect.Top)
          _Window = New RectangleF(CSng(a.X), CSng(a.Y), CSng(b.X - a.X), CSng(b.Y - a.Y))
        End If
      End If
      Refresh()
    End Sub
  End Class

  ''' <summary>One drawing pass: Graphics, the mapping world -> target, and screen or print units.</summary>
  Friend Class vp_DrawContext
    Public G As Graphics
    Public Viewport As vp_Viewport
    Public Scale As Double            ' target units per drawing unit
    Public OffX As Double, OffY As Double
    Public Screen As Boolean          ' True: line widths in pixels; False: in mm of the page

    Public Function Pt(ByVal x As Double, ByVal y As Double) As PointF
      Return New PointF(CSng(OffX + x * Scale), CSng(OffY - y * Scale))
    End Function

    Public Function Pt(ByVal p As vp_Point) As PointF
      Return Pt(p.X, p.Y)
    End Function

    Public Function ToWorld(ByVal x As Single, ByVal y As Single) As vp_Point
      Return New vp_Point((x - OffX) / Scale, (OffY - y) / Scale)
    End Function

    ''' <summary>Length given in mm on paper (or pixels on screen) in target units.</summary>
    Public Function Units(ByVal Pixels As Single, ByVal Millimeter As Single) As Single
      If Screen Then Return Pixels
      Select Case G.PageUnit
        Case GraphicsUnit.Millimeter : Return Millimeter
        Case GraphicsUnit.Inch : Return Millimeter / 25.4F
        Case GraphicsUnit.Point : Return Millimeter * 72 / 25.4F
        Case GraphicsUnit.Document : Return Millimeter * 300 / 25.4F
        Case GraphicsUnit.Display : Return Millimeter / 0.254F
        Case Else : Return Millimeter * G.DpiX / 25.4F
      End Select
    End Function

    ''' <summary>Fill colour after the colour mode; Color.Empty = no fill.</summary>
    Public Function FillColor(ByVal c As Color) As Color
      If c.IsEmpty OrElse c.A = 0 OrElse Viewport.OptimizedForFax Then Return Color.Empty
      If Viewport.ColorBlackWhite Then
        Dim l As Integer = CInt(0.299 * c.R + 0.587 * c.G + 0.114 * c.B)
        Return Color.FromArgb(l, l, l)
      End If
      Return c
    End Function

    Public Function MakePen(ByVal Item As vp_ViewBase) As Pen
      Dim p As New Pen(Color.Black, Units(Item.LineWidth, Item.PrintLineWidth))
      p.DashStyle = Item.LineStyle
      Return p
    End Function

    Public Function DefaultFont() As Font
      If Viewport.Cover IsNot Nothing AndAlso Viewport.Cover.Font IsNot Nothing Then Return Viewport.Cover.Font
      Return _Font
    End Function
    Private Shared _Font As New Font("Arial", 8)
  End Class
End Namespace
