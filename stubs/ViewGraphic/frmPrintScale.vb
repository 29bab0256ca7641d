' Stand-in for the maker's ViewGraphic library (not available): frmPrintScale asks the scale before a
' picture is printed. Display turns the printer's page to landscape when the drawing is wider than high,
' proposes the smallest usual scale at which the drawing fits the page and, on OK, stores the scale in
' the picture's viewport (vp_Viewport.PrintScale) that vp_Picture.Print(printer, g) uses.
' Texts: language section [frmPrintScale] (Caption, lblScale, lblSize), German defaults.
Imports System.Globalization

Namespace ViewGraphic
  Public Class frmPrintScale
    Inherits Form
    Private Shared ReadOnly Scales() As Integer = {1, 2, 5, 10, 20, 25, 50, 100, 200, 500, 1000}
    Private WithEvents cboScale As New ComboBox
    Private lblScale As New Label, lblSize As New Label
    Private WithEvents btnOK As New Button, btnCancel As New Button
    Private _Size As SizeF, _Area As RectangleF, _SizeFormat As String

    Public Sub New()
      FormBorderStyle = FormBorderStyle.FixedDialog
      MaximizeBox = False
      MinimizeBox = False
      ShowInTaskbar = False
      StartPosition = FormStartPosition.CenterParent
      ClientSize = New Size(300, 110)
      lblScale.SetBounds(10, 14, 110, 20)
      cboScale.SetBounds(125, 10, 90, 21)
      lblSize.SetBounds(10, 42, 280, 20)
      btnOK.SetBounds(130, 75, 75, 25)
      btnCancel.SetBounds(215, 75, 75, 25)
      btnOK.DialogResult = DialogResult.OK
      btnCancel.DialogResult = DialogResult.Cancel
      AcceptButton = btnOK
      CancelButton = btnCancel
      For Each s As Integer In Scales
        cboScale.Items.Add(s.ToString)
      Next
      Controls.AddRange(New Control() {lblScale, cboScale, lblSize, btnOK, btnCancel})
      With HDFrame.Language.Obj
        .Load("frmPrintScale")
        Text = .GetString("Caption", "Druckmaßstab")
        lblScale.Text = .GetString("lblScale", "Maßstab  1 :")
        btnOK.Text = "OK"
        btnCancel.Text = If(.Btn_Cancel = "Btn_Cancel", "Abbrechen", .Btn_Cancel)
        _SizeFormat = .GetString("lblSize", "Zeichnung {0:0} x {1:0} mm, Seite {2:0} x {3:0} mm")
        .Clear()
      End With
    End Sub

    ''' <summary>Scale 1:n entered, 0 when it is no positive number.</summary>
    Private ReadOnly Property PrintScale As Double
      Get
        Dim v As Double
        If Double.TryParse(cboScale.Text.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, v) AndAlso v > 0 Then Return v
        Return 0
      End Get
    End Property

    Public Function Display(ByVal Picture As vp_Picture, ByVal Printer As HDFrame.Print_PHYSICAL) As DialogResult
      Dim b As RectangleF = Picture.CalcBounds()
      _Size = b.Size
      If Printer IsNot Nothing AndAlso Not Printer.InvalidPrinterException AndAlso Printer.PrintDocument IsNot Nothing Then
        Printer.PrintDocument.DefaultPageSettings.Landscape = b.Width > b.Height
        Printer.SetMarginBounds(Printer.PrintDocument)
      End If
      _Area = vp_Picture.PageArea(Printer)
      Dim fit As Double = Math.Max(b.Width / _Area.Width, b.Height / _Area.Height)
      Dim n As Integer = Scales(Scales.Length - 1)
      For Each s As Integer In Scales
        If s >= fit Then n = s : Exit For
      Next
      cboScale.Text = If(Picture.Viewport.PrintScale > 0, Picture.Viewport.PrintScale.ToString(CultureInfo.InvariantCulture), n.ToString)
      ShowSize()
      Dim r As DialogResult = ShowDialog()
      If r = DialogResult.OK Then
        If PrintScale <= 0 Then Return DialogResult.Cancel
        Picture.Viewport.PrintScale = PrintScale
      End If
      Return r
    End Function

    Private Sub ShowSize()
      Dim s As Double = Math.Max(PrintScale, 0.000001)
      lblSize.Text = String.Format(_SizeFormat, _
                                   _Size.Width / s, _Size.Height / s, _Area.Width, _Area.Height)
    End Sub

    Private Sub cboScale_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboScale.TextChanged
      ShowSize()
    End Sub
  End Class
End Namespace
