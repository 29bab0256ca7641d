' Stand-in for the maker's ViewGraphic library (not available): frmViewEdit, the viewer window of a
' vp_Picture. ViewBox shows Picture; ToolBar1 buttons: 0 zoom all, 1 zoom +, 2 zoom -, 3 zoom window,
' 4 separator, 5 print (scale dialog, then to the printer of Printer), 6 copy, 7 save as GIF, 8 save as DXF.
' Closing only hides the window unless DoClose is set.
Imports System.Drawing.Printing

Namespace ViewGraphic
  Public Class frmViewEdit
    Inherits Form
    Protected Friend WithEvents ViewBox As New PictureBox
    Protected Friend WithEvents ToolBar1 As New ToolBar
    Private WithEvents PrintDocument1 As New PrintDocument
    Private _Picture As vp_Picture
    Private _Printer As HDFrame.Print_PHYSICAL
    Private _Buffer As Bitmap

    Public Property DoClose As Boolean

    Public Sub New()
      ViewBox.Name = "ViewBox"
      ViewBox.BackColor = Color.White
      ViewBox.Dock = DockStyle.Fill
      ToolBar1.Name = "ToolBar1"
      ToolBar1.Dock = DockStyle.Top
      ToolBar1.ShowToolTips = True
      ToolBar1.Appearance = ToolBarAppearance.Flat
      For Each t As String In {"All", "+", "-", "Zoom", "", "Print", "Copy", "GIF", "DXF"}
        Dim b As New ToolBarButton(t)
        If t = "" Then b.Style = ToolBarButtonStyle.Separator
        ToolBar1.Buttons.Add(b)
      Next
      Controls.Add(ViewBox)
      Controls.Add(ToolBar1)
      Name = "frmViewEdit"
    End Sub

    Public Property Printer As HDFrame.Print_PHYSICAL
      Get
        Return _Printer
      End Get
      Set(ByVal Value As HDFrame.Print_PHYSICAL)
        _Printer = Value
        ToolBar1.Buttons(5).Enabled = Value IsNot Nothing AndAlso Not Value.InvalidPrinterException
      End Set
    End Property

    Public Property Picture As vp_Picture
      Get
        Return _Picture
      End Get
      Set(ByVal Value As vp_Picture)
        If _Picture IsNot Nothing Then _Picture.Viewport.SetCoverFree()
        _Picture = Value
        If Value Is Nothing Then Exit Property
        If _Buffer Is Nothing Then _Buffer = New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Value.Viewport.SetPictureControls(ViewBox, _Buffer)
        Value.Viewport.SetMargin(20, 20)
      End Set
    End Property

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
      If _Picture Is Nothing Then Exit Sub
      Select Case ToolBar1.Buttons.IndexOf(e.Button)
        Case 0 : _Picture.Viewport.ZoomAll()
        Case 1 : _Picture.Viewport.ZoomPlus()
        Case 2 : _Picture.Viewport.ZoomMinus()
        Case 3 : _Picture.Viewport.ZoomWindow = True
        Case 5 : PrintPicture()
        Case 6 : _Picture.CopyToClipboard()
        Case 7 : SaveAs("GIF-(Graphics Interchange Format) (*.gif)|*.gif", False)
        Case 8 : SaveAs("DXF-Format (*.DXF)|*.DXF", True)
      End Select
    End Sub

    Private Sub SaveAs(ByVal Filter As String, ByVal AsDXF As Boolean)
      Using fDlg As New SaveFileDialog
        fDlg.Filter = Filter
        If fDlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If AsDXF Then
          _Picture.DXF(fDlg.FileName)
        Else
          _Picture.Save(fDlg.FileName, Imaging.ImageFormat.Gif)
        End If
      End Using
    End Sub

    Private Sub PrintPicture()
      If _Printer Is Nothing OrElse _Printer.InvalidPrinterException Then Exit Sub
      _Printer.SetMarginBounds(PrintDocument1)
      If New frmPrintScale().Display(_Picture, _Printer) <> DialogResult.OK Then Exit Sub
      PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
      _Picture.Print(_Printer, e.Graphics)
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
      If Not DoClose Then
        e.Cancel = True
        Hide()
      End If
      MyBase.OnClosing(e)
    End Sub
  End Class
End Namespace
