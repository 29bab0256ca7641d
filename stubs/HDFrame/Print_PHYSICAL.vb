' Stand-in for the maker's HDFrame library (not available): Print_PHYSICAL, the printer of the program.
' Margins are kept in mm and in portrait terms; SetMarginBounds hands them to a PrintDocument.
' InvalidPrinterException is True when no (valid) printer is installed.
Imports System.Drawing.Printing

Namespace HDFrame
  Public Class Print_PHYSICAL
    Private _Margins As New Margins(25, 10, 10, 20)
    Private _PrintDocument As PrintDocument
    Private _Printing As PrintDocument
    Private _Hooked As New List(Of PrintDocument)
    Private _InvalidPrinterException As Boolean
    Private _ExceptionMessage As String = ""

    Public Sub New()
      Try
        Dim ps As New PrinterSettings
        If PrinterSettings.InstalledPrinters.Count = 0 OrElse Not ps.IsValid Then Throw New InvalidPrinterException(ps)
      Catch ex As Exception
        _InvalidPrinterException = True
        _ExceptionMessage = ex.Message
      End Try
    End Sub

    ''' <summary>Margins in mm, portrait terms (Left is the binding edge).</summary>
    Public Property Margins() As Margins
      Get
        Return _Margins
      End Get
      Set(ByVal Value As Margins)
        _Margins = Value
      End Set
    End Property

    Public ReadOnly Property InvalidPrinterException() As Boolean
      Get
        Return _InvalidPrinterException
      End Get
    End Property

    Public ReadOnly Property ExceptionMessage() As String
      Get
        Return _ExceptionMessage
      End Get
    End Property

    ''' <summary>
    ''' The document being printed or previewed, else the one last given to SetMarginBounds (frmMain's
    ''' report and frmGeometry's picture share this printer: each must see its own orientation).
    ''' </summary>
    Public Property PrintDocument() As PrintDocument
      Get
        Return If(_Printing, _PrintDocument)
      End Get
      Set(ByVal Value As PrintDocument)
        _PrintDocument = Value
      End Set
    End Property

    Public Sub SetMarginBounds(ByVal Doc As PrintDocument)
      SetMarginBounds(Doc, _Margins.Left, _Margins.Right, _Margins.Top, _Margins.Bottom)
    End Sub

    ''' <summary>Sets the document's margins (1/100 inch) from mm given in portrait terms; turned for landscape.</summary>
    Public Sub SetMarginBounds(ByVal Doc As PrintDocument, ByVal Left As Integer, ByVal Right As Integer, ByVal Top As Integer, ByVal Bottom As Integer)
      _PrintDocument = Doc
      If Not _Hooked.Contains(Doc) Then
        _Hooked.Add(Doc)
        AddHandler Doc.BeginPrint, Sub(sender As Object, e As PrintEventArgs) _Printing = CType(sender, PrintDocument)
        AddHandler Doc.EndPrint, Sub(sender As Object, e As PrintEventArgs) _Printing = Nothing
      End If
      If _InvalidPrinterException Then Exit Sub
      If Doc.DefaultPageSettings.Landscape Then
        Doc.DefaultPageSettings.Margins = New Margins(Inch(Top), Inch(Bottom), Inch(Right), Inch(Left))
      Else
        Doc.DefaultPageSettings.Margins = New Margins(Inch(Left), Inch(Right), Inch(Top), Inch(Bottom))
      End If
    End Sub

    Private Shared Function Inch(ByVal mm As Integer) As Integer
      Return CInt(Math.Round(mm / 0.254))
    End Function

    ''' <summary>Paper size in mm, portrait terms (A4 without a printer).</summary>
    Public ReadOnly Property PaperSize() As SizeF
      Get
        If _InvalidPrinterException OrElse PrintDocument Is Nothing Then Return New SizeF(210, 297)
        Dim p As PaperSize = PrintDocument.DefaultPageSettings.PaperSize
        Dim w As Single = p.Width * 0.254F, h As Single = p.Height * 0.254F
        Return New SizeF(Math.Min(w, h), Math.Max(w, h))
      End Get
    End Property

    ''' <summary>Area inside the margins in mm, portrait terms.</summary>
    Public ReadOnly Property ClientBound() As RectangleF
      Get
        Dim s As SizeF = PaperSize
        Return New RectangleF(_Margins.Left, _Margins.Top, s.Width - _Margins.Left - _Margins.Right, s.Height - _Margins.Top - _Margins.Bottom)
      End Get
    End Property

    ''' <summary>
    ''' Turns a landscape page by 270 degrees so that drawing in portrait mm lands on it (the portrait
    ''' top at the page's left edge). Sets the transform absolutely, so calling it twice does no harm;
    ''' a page that is not wider than high is left unturned (Mono's printer Graphics has empty bounds:
    ''' then the document says). Expects PageUnit = Millimeter.
    ''' </summary>
    Public Sub Drive270(ByVal g As Graphics)
      g.ResetTransform()
      Dim b As RectangleF = g.VisibleClipBounds
      If b.Width > 0 AndAlso b.Width <= b.Height Then Exit Sub
      If b.Width = 0 AndAlso Not (PrintDocument IsNot Nothing AndAlso PrintDocument.DefaultPageSettings.Landscape) Then Exit Sub
      g.TranslateTransform(0, PaperSize.Width)
      g.RotateTransform(270)
    End Sub
  End Class
End Namespace
