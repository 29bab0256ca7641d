' Stand-in for the maker's HDFrame library (not available): PageFrame, the frame of each printed page
' (logo, firm, project, position, date, page, file, designer, AddInfo) and the row cursor of the page
' body. All lengths are in mm, in portrait terms (Print_PHYSICAL turns a landscape page).
' Rows are counted through the whole report: row r lies on page PageOfRow(r); the layout runs from row 1
' for every page, and text is drawn only when it falls on the page being printed (Page).
' Current.Y is the lower edge of the current row; text of the row is written above it.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Namespace HDFrame
  Public Class PageFrame
    Const _HeadHeight As Single = 22.0F
    Const _FootHeight As Single = 6.0F
    Const _Gap As Single = 2.0F

    Private _Printer As Print_PHYSICAL
    Private _Font As New Font("Arial", 9)
    Private _Row As Integer = 1
    Private _X As Single
    Private _Page As Integer = 1

    Public LogoBitmap As Bitmap
    Public Data_Project As HDFrame.Data.StructureProject
    Public FileName As String = ""
    Public AddInfo As String = ""
    Public TextDALNONO_LANLADEX As String = ""
    Public ColorBlackWhite As Boolean
    Public Project_Heading As String = "Projekt"
    Public ProNr_Heading As String = "Projekt-Nr."
    Public Side_Heading As String = "Seite"
    Public Pos_Heading As String = "Position"
    Public Date_Heading As String = "Datum"

    Public Sub Init(ByVal Printer As Print_PHYSICAL, Optional ByVal Font As Font = Nothing)
      _Printer = Printer
      If Not Font Is Nothing Then _Font = Font
      _Row = 1
      _X = ClientBound.Left
    End Sub

    Public ReadOnly Property Font() As Font
      Get
        Return _Font
      End Get
    End Property

    ''' <summary>The page being drawn (1-based).</summary>
    Public Property Page() As Integer
      Get
        Return _Page
      End Get
      Set(ByVal Value As Integer)
        _Page = Value
      End Set
    End Property

    ''' <summary>Row cursor, counted through all pages from 1 (setting it keeps Current.X).</summary>
    Public Property Row() As Integer
      Get
        Return _Row
      End Get
      Set(ByVal Value As Integer)
        _Row = Value
      End Set
    End Property

    Public ReadOnly Property HeightRow() As Single
      Get
        Return _Font.SizeInPoints * 25.4F / 72.0F * 1.4F
      End Get
    End Property

    ''' <summary>The page body inside the frame, in mm.</summary>
    Public ReadOnly Property ClientBound() As RectangleF
      Get
        Dim m As RectangleF = If(_Printer Is Nothing, New RectangleF(25, 10, 175, 267), _Printer.ClientBound)
        Return New RectangleF(m.Left + _Gap, m.Top + _HeadHeight + _Gap, m.Width - 2 * _Gap, m.Height - _HeadHeight - _FootHeight - 2 * _Gap)
      End Get
    End Property

    Private ReadOnly Property RowsPerPage() As Integer
      Get
        Return Math.Max(1, CInt(Math.Floor(ClientBound.Height / HeightRow)))
      End Get
    End Property

    Public Function PageOfRow(ByVal Row As Integer) As Integer
      Return CInt(Math.Floor((Row - 1) / RowsPerPage)) + 1
    End Function

    Private ReadOnly Property RowOnPage() As Integer
      Get
        Return _Row - 1 - (PageOfRow(_Row) - 1) * RowsPerPage
      End Get
    End Property

    ''' <summary>X: the writing position in the row; Y: the lower edge of the current row.</summary>
    Public ReadOnly Property Current() As PointF
      Get
        Return New PointF(_X, ClientBound.Top + (RowOnPage + 1) * HeightRow)
      End Get
    End Property

    ''' <summary>Rows left on the page, the current one included.</summary>
    Public ReadOnly Property RowDistanceToPageEnd() As Integer
      Get
        Return RowsPerPage - RowOnPage
      End Get
    End Property

    ''' <summary>Goes to the first row of the next page, also from the top of a page (what was drawn there does not move the cursor).</summary>
    Public Sub NewPage()
      _Row = PageOfRow(_Row) * RowsPerPage + 1
      _X = ClientBound.Left
    End Sub

    ''' <summary>Puts the cursor on the first row (counted on the current page) that lies wholly below y.</summary>
    Public Sub SetRowAtCurrentY(ByVal y As Single)
      Dim i As Integer = CInt(Math.Ceiling((y - ClientBound.Top) / HeightRow - 0.001))
      _Row = (PageOfRow(_Row) - 1) * RowsPerPage + Math.Max(0, i) + 1
      _X = ClientBound.Left
    End Sub

    ''' <summary>Line feed: next row, at the left.</summary>
    Public Sub OutTextRow()
      OutTextRow(1)
    End Sub

    Public Sub OutTextRow(ByVal Rows As Integer)
      _Row += Rows
      _X = ClientBound.Left
    End Sub

    Public Sub OutTextRow(ByVal g As Graphics, ByVal Text As String, Optional ByVal CrLf As Boolean = True)
      OutTextRowf(g, (Text & "").Replace("</", "<" & ChrW(1) & "/"), CrLf)
    End Sub

    ''' <summary>Writes at x (mm from the page edge) in the given row.</summary>
    Public Sub OutTextRow(ByVal g As Graphics, ByVal x As Single, ByVal Row As Integer, ByVal Text As String, Optional ByVal CrLf As Boolean = True)
      _Row = Row
      _X = x
      OutTextRow(g, Text, CrLf)
    End Sub

    ''' <summary>
    ''' Writes markup at the cursor: &lt;/bold/…/&gt;, &lt;/ita/…/&gt;, &lt;/UNL/…/&gt; (underlined),
    ''' &lt;/BOT/…/&gt; (subscript), &lt;/sym/…/&gt; (Greek letters), &lt;/TAB[x]/&gt; (go to x mm from the body's left).
    ''' </summary>
    Public Sub OutTextRowf(ByVal g As Graphics, ByVal Text As String, Optional ByVal CrLf As Boolean = True)
      Dim y As Single = Current.Y - HeightRow + (HeightRow - _Font.GetHeight(g)) / 2
      _X = DrawMarkup(g, Text & "", _Font, Brushes.Black, _X, y, ClientBound.Left, _Page = PageOfRow(_Row))
      If CrLf Then OutTextRow()
    End Sub

    Private Shared ReadOnly _Markup As New Regex("</TAB\[([-0-9.,]+)\]/>|</(\w+)/(.*?)/>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Const _Latin As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Private Const _Greek As String = "αβχδεφγηιϕκλμνοπθρστυϖωξψζΑΒΧΔΕΦΓΗΙϑΚΛΜΝΟΠΘΡΣΤΥςΩΞΨΖ"

    ''' <summary>
    ''' Writes (Draw) or only measures markup text starting at x with its top at y; TAB positions count
    ''' from TabOrigin. Returns the x after the text. Also used by HCC.Table.fTextMatrix.
    ''' </summary>
    Public Shared Function DrawMarkup(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Brush As Brush, _
                                      ByVal x As Single, ByVal y As Single, ByVal TabOrigin As Single, ByVal Draw As Boolean) As Single
      Dim pos As Integer = 0
      For Each m As Match In _Markup.Matches(Text)
        x = DrawPart(g, Text.Substring(pos, m.Index - pos), Font, Brush, x, y, Draw)
        If m.Groups(1).Success Then
          x = TabOrigin + Single.Parse(m.Groups(1).Value.Replace(",", "."), Globalization.CultureInfo.InvariantCulture)
        Else
          Dim s As String = m.Groups(3).Value
          Dim f As Font = Font, dy As Single = 0
          Select Case m.Groups(2).Value.ToLower
            Case "bold" : f = New Font(Font, Font.Style Or FontStyle.Bold)
            Case "ita" : f = New Font(Font, Font.Style Or FontStyle.Italic)
            Case "unl" : f = New Font(Font, Font.Style Or FontStyle.Underline)
            Case "bot"
              f = New Font(Font.FontFamily, Font.SizeInPoints * 0.7F, Font.Style, GraphicsUnit.Point)
              dy = Font.GetHeight(g) * 0.4F
            Case "sym"
              Dim c() As Char = s.ToCharArray
              For i As Integer = 0 To c.Length - 1
                If _Latin.IndexOf(c(i)) >= 0 Then c(i) = _Greek(_Latin.IndexOf(c(i)))
              Next
              s = New String(c)
          End Select
          x = DrawPart(g, s, f, Brush, x, y + dy, Draw)
        End If
        pos = m.Index + m.Length
      Next
      Return DrawPart(g, Text.Substring(pos), Font, Brush, x, y, Draw)
    End Function

    Private Shared Function DrawPart(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal Brush As Brush, _
                                     ByVal x As Single, ByVal y As Single, ByVal Draw As Boolean) As Single
      s = s.Replace("<" & ChrW(1) & "/", "</")
      If s.Length = 0 Then Return x
      Dim sf As StringFormat = CType(StringFormat.GenericTypographic.Clone, StringFormat)
      sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap
      If Draw Then DrawText(g, s, f, Brush, New RectangleF(x, y, 0, 0), sf)
      Return x + MeasureText(g, s, f, sf).Width
    End Function

    ''' <summary>
    ''' libgdiplus (Mono) places, lays out and measures text in device units whatever the PageUnit, and
    ''' sizes fonts for 96 dpi; its printer Graphics has 1 pt as device unit and, until clipped, empty
    ''' VisibleClipBounds (remembered, as PageResult clips the page body).
    ''' Returns the font to draw with and sets k = device units per page unit there; else f and k = 1.
    ''' </summary>
    Private Shared _PrintGraphics As WeakReference

    Private Shared Function TextFix(ByVal g As Graphics, ByVal f As Font, ByRef k As Single) As Font
      k = 1
      Dim perInch As Single
      Select Case g.PageUnit
        Case GraphicsUnit.Millimeter : perInch = 25.4F
        Case GraphicsUnit.Point : perInch = 72.0F
        Case GraphicsUnit.Inch : perInch = 1.0F
        Case GraphicsUnit.Document : perInch = 300.0F
        Case Else : Return f
      End Select
      If g.MeasureString("Xg", f).Height <= f.GetHeight(g) * 1.5F Then Return f
      Dim dpi As Single = g.DpiX
      If g.VisibleClipBounds.Width = 0 Then _PrintGraphics = New WeakReference(g)
      If Not _PrintGraphics Is Nothing AndAlso _PrintGraphics.Target Is g Then dpi = 72.0F
      k = dpi / perInch * g.PageScale
      Dim u As GraphicsUnit = g.PageUnit
      g.PageUnit = GraphicsUnit.Pixel
      Dim fontDpi As Single = f.GetHeight(g) / f.GetHeight(1.0F)
      g.PageUnit = u
      If Math.Abs(dpi / fontDpi - 1) < 0.02 Then Return f
      Return New Font(f.FontFamily, f.SizeInPoints * dpi / fontDpi, f.Style, GraphicsUnit.Point)
    End Function

    ''' <summary>
    ''' g.DrawString in page units, also on Mono (see TextFix): the text is placed through the
    ''' transform. A layout of size 0 writes at its corner. Also for HCC.Table and ViewGraphic.
    ''' </summary>
    Public Shared Sub DrawText(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Brush As Brush, ByVal Layout As RectangleF, ByVal Format As StringFormat)
      If String.IsNullOrEmpty(Text) Then Exit Sub
      Dim k As Single
      Dim f As Font = TextFix(g, Font, k)
      Dim st As Drawing2D.GraphicsState = g.Save
      g.TranslateTransform(Layout.X, Layout.Y)
      If Layout.Width = 0 AndAlso Layout.Height = 0 Then
        g.DrawString(Text, f, Brush, 0, 0, Format)
      Else
        g.DrawString(Text, f, Brush, New RectangleF(0, 0, Layout.Width * k, Layout.Height * k), Format)
      End If
      g.Restore(st)
    End Sub

    ''' <summary>g.MeasureString in page units (see DrawText).</summary>
    Public Shared Function MeasureText(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Format As StringFormat) As SizeF
      Dim k As Single
      Dim sz As SizeF = g.MeasureString(Text, TextFix(g, Font, k), New PointF(0, 0), Format)
      Return New SizeF(sz.Width / k, sz.Height / k)
    End Function

    ''' <summary>Draws the frame of a page; resets the row cursor, so the body layout starts at row 1.</summary>
    Public Sub Draw(ByVal g As Graphics, ByVal Page As String, ByVal Caption As String)
      _Row = 1
      _X = ClientBound.Left
      ' Mono hands the same printer Graphics to every page: the body clip of the page before must not cut this frame.
      g.ResetClip()
      Dim state As Drawing2D.GraphicsState = g.Save
      g.PageUnit = GraphicsUnit.Millimeter
      g.PageScale = 1
      _Printer.Drive270(g)

      Dim m As RectangleF = _Printer.ClientBound
      Dim pen As New Pen(Color.Black, 0.3F)
      Dim thin As New Pen(Color.Black, 0.1F)
      Dim small As New Font(_Font.FontFamily, _Font.SizeInPoints * 0.8F, GraphicsUnit.Point)
      Dim bold As New Font(_Font, FontStyle.Bold)
      Dim wLogo As Single = 45.0F, wRight As Single = 55.0F
      Dim xMid As Single = m.Left + wLogo, xRight As Single = m.Right - wRight
      Dim yHead As Single = m.Top + _HeadHeight, yFoot As Single = m.Bottom - _FootHeight
      Dim lh As Single = _HeadHeight / 5

      If Not ColorBlackWhite Then g.FillRectangle(New SolidBrush(Color.FromArgb(235, 240, 255)), m.Left, m.Top, m.Width, _HeadHeight)
      g.DrawRectangle(pen, m.Left, m.Top, m.Width, m.Height)
      g.DrawLine(pen, m.Left, yHead, m.Right, yHead)
      g.DrawLine(pen, m.Left, yFoot, m.Right, yFoot)
      g.DrawLine(pen, xMid, m.Top, xMid, yHead)
      g.DrawLine(pen, xRight, m.Top, xRight, yHead)

      ' logo and firm
      If Not LogoBitmap Is Nothing Then
        Dim r As New RectangleF(m.Left + 2, m.Top + 2, wLogo - 4, _HeadHeight - 9)
        Dim s As Single = Math.Min(r.Width / LogoBitmap.Width, r.Height / LogoBitmap.Height)
        Dim w As Single = LogoBitmap.Width * s, h As Single = LogoBitmap.Height * s
        Dim p0 As New PointF(r.Left + (r.Width - w) / 2, r.Top)
        Dim img As Image = LogoBitmap
        If ColorBlackWhite Then
          ' grey copy first: Mono draws only DrawImage(img, x, y, w, h) right on a turned page
          Dim ia As New ImageAttributes
          ia.SetColorMatrix(New ColorMatrix(New Single()() {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.59F, 0.59F, 0.59F, 0, 0}, _
                                                              New Single() {0.11F, 0.11F, 0.11F, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}}))
          img = New Bitmap(LogoBitmap.Width, LogoBitmap.Height)
          Using gi As Graphics = Graphics.FromImage(img)
            gi.DrawImage(LogoBitmap, New Rectangle(0, 0, img.Width, img.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
          End Using
        End If
        g.DrawImage(img, p0.X, p0.Y, w, h)
      End If
      Dim cf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
      DrawText(g, TextDALNONO_LANLADEX, small, Brushes.Black, New RectangleF(m.Left + 1, yHead - 7, wLogo - 2, 7), cf)

      ' project
      Dim nf As New StringFormat With {.FormatFlags = StringFormatFlags.NoWrap, .Trimming = StringTrimming.EllipsisCharacter}
      Dim wMid As Single = xRight - xMid - 2
      DrawText(g, Project_Heading & ":", small, Brushes.Black, New RectangleF(xMid + 1, m.Top + 0.5F, wMid, lh), nf)
      If Not Data_Project Is Nothing Then
        For i As Integer = 0 To 2
          DrawText(g, Data_Project.BP(i) & "", If(i = 0, bold, _Font), Brushes.Black, New RectangleF(xMid + 1, m.Top + 0.5F + (i + 1) * lh, wMid, lh), nf)
        Next
        DrawText(g, ProNr_Heading & ": " & Data_Project.PrNr, _Font, Brushes.Black, New RectangleF(xMid + 1, m.Top + 0.5F + 4 * lh, wMid, lh), nf)
      End If

      ' page, position, date
      Dim rh As Single = _HeadHeight / 3
      Dim lab() As String = {Side_Heading, Pos_Heading, Date_Heading}
      Dim val() As String = {Page, Caption, DateTime.Today.ToShortDateString}
      For i As Integer = 0 To 2
        If i > 0 Then g.DrawLine(thin, xRight, m.Top + i * rh, m.Right, m.Top + i * rh)
        DrawText(g, lab(i) & ":", small, Brushes.Black, New RectangleF(xRight + 1, m.Top + i * rh + 0.5F, 18, rh), nf)
        DrawText(g, val(i), bold, Brushes.Black, New RectangleF(xRight + 19, m.Top + i * rh, wRight - 20, rh), New StringFormat(nf) With {.LineAlignment = StringAlignment.Center})
      Next

      ' foot: file, designer, additional info
      Dim ff As New StringFormat(nf) With {.LineAlignment = StringAlignment.Center}
      Dim wf As Single = m.Width / 3
      DrawText(g, FileName, small, Brushes.Black, New RectangleF(m.Left + 1, yFoot, wf - 2, _FootHeight), ff)
      If Not Data_Project Is Nothing Then
        ff.Alignment = StringAlignment.Center
        DrawText(g, String.Join(", ", New String() {Data_Project.Adr(0), Data_Project.Adr(1)}).Trim(","c, " "c), small, Brushes.Black, New RectangleF(m.Left + wf, yFoot, wf, _FootHeight), ff)
      End If
      ff.Alignment = StringAlignment.Far
      DrawText(g, AddInfo, small, Brushes.Black, New RectangleF(m.Right - wf + 1, yFoot, wf - 2, _FootHeight), ff)
      g.Restore(state)
    End Sub
  End Class
End Namespace
