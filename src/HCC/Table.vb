Namespace HCC
''' <summary>
''' A grid drawn into a Graphics in its own units (mm on the printed page, pixels on screen): the
''' status and load tables of the report (PageResult) and the status table of the result pane
''' (frmResult). Row 0 is the head row, filled with ColorFixed like the first FixedCols columns; a
''' cell higher than wide (head row of the status table) gets its text turned to read upwards.
''' </summary>
Public Class Table
  ''' <summary>Where text sits across its direction: CenterBottom at the lower edge, the others in the middle.</summary>
  Public Enum eAlignText
    CenterBottom
    CenterCenter
    MiddleCenter
    MiddleLeft
  End Enum

  Private _Left, _Top As Single
  Private _RowHeight() As Single
  Private _ColWidth() As Single
  Private _Combine As New List(Of KeyValuePair(Of Point, String))
  Private _AlignText As eAlignText = eAlignText.MiddleCenter

  Public Font As Font = SystemFonts.DefaultFont
  Public LineWidth As Single = 1
  Public FixedCols As Integer = 0
  Public ColorFixed As Color = Color.LightGray
  Public OptimizedForFax As Boolean
  Public ColorBlackWhite As Boolean
  ''' <summary>Height of the band with the combined column headings, at the top of row 0.</summary>
  Public HeadColCombineHeight As Single = 6
  Public StrFormat As New StringFormat With {.LineAlignment = StringAlignment.Center}

  ''' <summary>Place and size; all rows and all columns start equal.</summary>
  Public Sub Init(ByVal x As Single, ByVal y As Single, ByVal Width As Single, ByVal Height As Single, ByVal Cols As Integer, ByVal Rows As Integer)
    _Left = x
    _Top = y
    ReDim _ColWidth(Cols - 1)
    ReDim _RowHeight(Rows - 1)
    For i As Integer = 0 To Cols - 1
      _ColWidth(i) = Width / Cols
    Next
    For i As Integer = 0 To Rows - 1
      _RowHeight(i) = Height / Rows
    Next
    _Combine.Clear()
  End Sub

  Public Property RowHeight(ByVal Row As Integer) As Single
    Get
      Return _RowHeight(Row)
    End Get
    Set(ByVal Value As Single)
      _RowHeight(Row) = Value
    End Set
  End Property

  Public Property ColWidth(ByVal Col As Integer) As Single
    Get
      Return _ColWidth(Col)
    End Get
    Set(ByVal Value As Single)
      _ColWidth(Col) = Value
    End Set
  End Property

  Public ReadOnly Property Top() As Single
    Get
      Return _Top
    End Get
  End Property

  Public ReadOnly Property Height() As Single
    Get
      Dim h As Single = 0
      For Each v As Single In _RowHeight
        h += v
      Next
      Return h
    End Get
  End Property

  Public ReadOnly Property Width() As Single
    Get
      Dim w As Single = 0
      For Each v As Single In _ColWidth
        w += v
      Next
      Return w
    End Get
  End Property

  Public ReadOnly Property Cols() As Integer
    Get
      Return _ColWidth.Length
    End Get
  End Property

  Public ReadOnly Property Rows() As Integer
    Get
      Return _RowHeight.Length
    End Get
  End Property

  Public Property AlignText() As eAlignText
    Get
      Return _AlignText
    End Get
    Set(ByVal Value As eAlignText)
      _AlignText = Value
      StrFormat.LineAlignment = If(Value = eAlignText.CenterBottom, StringAlignment.Far, StringAlignment.Center)
    End Set
  End Property

  ''' <summary>One heading over the columns FromCol to ToCol, in a band at the top of the head row.</summary>
  Public Sub AddHeadColCombine(ByVal FromCol As Integer, ByVal ToCol As Integer, ByVal Text As String)
    _Combine.Add(New KeyValuePair(Of Point, String)(New Point(FromCol, ToCol), Text))
  End Sub

  Private Function Combined(ByVal Col As Integer) As Boolean
    For Each c As KeyValuePair(Of Point, String) In _Combine
      If Col >= c.Key.X AndAlso Col <= c.Key.Y Then Return True
    Next
    Return False
  End Function

  Private Function ColLeft(ByVal Col As Integer) As Single
    Dim x As Single = _Left
    For i As Integer = 0 To Col - 1
      x += _ColWidth(i)
    Next
    Return x
  End Function

  Private Function RowTop(ByVal Row As Integer) As Single
    Dim y As Single = _Top
    For i As Integer = 0 To Row - 1
      y += _RowHeight(i)
    Next
    Return y
  End Function

  Private Function Cell(ByVal Row As Integer, ByVal Col As Integer) As RectangleF
    Dim r As New RectangleF(ColLeft(Col), RowTop(Row), _ColWidth(Col), _RowHeight(Row))
    If Row = 0 AndAlso Combined(Col) Then
      r.Y += HeadColCombineHeight
      r.Height -= HeadColCombineHeight
    End If
    Return r
  End Function

  Private Function Fill(ByVal c As Color) As Color
    If ColorBlackWhite Then
      Dim v As Integer = CInt(c.R * 0.3 + c.G * 0.59 + c.B * 0.11)
      Return Color.FromArgb(c.A, v, v, v)
    End If
    Return c
  End Function

  ''' <summary>Draws the backgrounds and the lines (no text).</summary>
  Public Sub Draw(ByVal g As Graphics)
    Dim pen As New Pen(Color.Black, LineWidth)
    If Not OptimizedForFax Then
      Dim br As New SolidBrush(Fill(ColorFixed))
      g.FillRectangle(br, _Left, _Top, Width, _RowHeight(0))
      For c As Integer = 0 To Math.Min(FixedCols, Cols) - 1
        g.FillRectangle(br, ColLeft(c), _Top, _ColWidth(c), Height)
      Next
    End If
    For r As Integer = 1 To Rows - 1
      g.DrawLine(pen, _Left, RowTop(r), _Left + Width, RowTop(r))
    Next
    For c As Integer = 1 To Cols - 1
      Dim y As Single = _Top
      If Combined(c) AndAlso Combined(c - 1) Then y += HeadColCombineHeight
      g.DrawLine(pen, ColLeft(c), y, ColLeft(c), _Top + Height)
    Next
    For Each cc As KeyValuePair(Of Point, String) In _Combine
      Dim r As New RectangleF(ColLeft(cc.Key.X), _Top, ColLeft(cc.Key.Y + 1) - ColLeft(cc.Key.X), HeadColCombineHeight)
      g.DrawLine(pen, r.Left, r.Bottom, r.Right, r.Bottom)
      HDFrame.PageFrame.DrawText(g, cc.Value, Font, Brushes.Black, r, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
    Next
    g.DrawRectangle(pen, _Left, _Top, Width, Height)
  End Sub

  ''' <summary>Writes text into a cell with StrFormat; turned to read upwards in a cell higher than wide.</summary>
  Public Sub TextMatrix(ByVal g As Graphics, ByVal Row As Integer, ByVal Col As Integer, ByVal Text As String)
    Dim r As RectangleF = Cell(Row, Col)
    r.Inflate(-LineWidth * 2, -LineWidth)
    If r.Height > r.Width Then
      Dim st As Drawing2D.GraphicsState = g.Save
      Dim sf As StringFormat = CType(StrFormat.Clone, StringFormat)
      sf.LineAlignment = StringAlignment.Center
      g.TranslateTransform(r.Left + r.Width / 2, r.Top + r.Height / 2)
      g.RotateTransform(270)
      HDFrame.PageFrame.DrawText(g, Text, Font, Brushes.Black, New RectangleF(-r.Height / 2, -r.Width / 2, r.Height, r.Width), sf)
      g.Restore(st)
    Else
      HDFrame.PageFrame.DrawText(g, Text, Font, Brushes.Black, r, StrFormat)
    End If
  End Sub

  ''' <summary>Writes markup (e.g. "N&lt;/BOT/d/&gt;", see HDFrame.PageFrame.OutTextRowf) in one line into a cell.</summary>
  Public Sub fTextMatrix(ByVal g As Graphics, ByVal Row As Integer, ByVal Col As Integer, ByVal Text As String)
    Dim r As RectangleF = Cell(Row, Col)
    Dim w As Single = HDFrame.PageFrame.DrawMarkup(g, Text, Font, Brushes.Black, 0, 0, 0, False)
    Dim h As Single = Font.GetHeight(g)
    Dim x As Single = r.Left + LineWidth * 2
    If StrFormat.Alignment = StringAlignment.Center Then x = r.Left + (r.Width - w) / 2
    If StrFormat.Alignment = StringAlignment.Far Then x = r.Right - LineWidth * 2 - w
    Dim y As Single = r.Top + (r.Height - h) / 2
    If StrFormat.LineAlignment = StringAlignment.Far Then y = r.Bottom - LineWidth - h
    HDFrame.PageFrame.DrawMarkup(g, Text, Font, Brushes.Black, x, y, r.Left, True)
  End Sub

  ''' <summary>Marks a row (the decisive load case): tinted and framed with a thick line.</summary>
  Public Sub SelectRow(ByVal g As Graphics, ByVal Row As Integer)
    Dim y As Single = RowTop(Row)
    If Not OptimizedForFax Then g.FillRectangle(New SolidBrush(Fill(Color.FromArgb(80, 255, 200, 0))), _Left, y, Width, _RowHeight(Row))
    g.DrawRectangle(New Pen(Color.Black, LineWidth * 3), _Left, y, Width, _RowHeight(Row))
  End Sub
End Class
End Namespace
