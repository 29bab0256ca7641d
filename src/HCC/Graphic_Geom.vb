' Wraps one vp_Picture that has its own viewport and prepares it to show a geometry plan for a
' load case. Each constructor picks an output target: none, a PictureBox backed by a screen-sized
' bitmap, or a given bitmap. It then sets margins and millimetre measures. Init clears the
' picture, adds one plan graphic, fills it and zooms to fit.
Imports ViewGraphic

Namespace HCC
Public Class Graphic_Geom
	Private _Graphic As vp_Picture
	''' <summary>
	''' Assigned only by the PictureBox constructor; SetCover hands this same bitmap to the viewport
	''' again.
	''' </summary>
	Private _BkBitmap As System.Drawing.Bitmap

	Public ReadOnly Property Graphic() As vp_Picture
		Get
			Return _Graphic
		End Get
	End Property

#Region " Constructors "
	Public Sub New()
		_Graphic = New vp_Picture(New ViewGraphic.vp_Viewport)
		_Graphic.Viewport.SetMargin(1, 1)

		_Graphic.Viewport.PrinterMeasure = vp_Viewport.eLongMeasure.MilliMeter
		_Graphic.Viewport.SecondaryLMeasure = vp_Viewport.eLongMeasure.MilliMeter
	End Sub

	Public Sub New(ByVal CoverPictureBox As System.Windows.Forms.PictureBox)
        _Graphic = New vp_Picture(New ViewGraphic.vp_Viewport)
        ' Sized to the primary screen's bounds, not to the PictureBox.
        _BkBitmap = New System.Drawing.Bitmap(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
        _Graphic.Viewport.SetPictureControls(CoverPictureBox, _BkBitmap)
		_Graphic.Viewport.SetMargin(20, 20)

        _Graphic.Viewport.PrinterMeasure = vp_Viewport.eLongMeasure.MilliMeter
        _Graphic.Viewport.SecondaryLMeasure = vp_Viewport.eLongMeasure.MilliMeter

		' The viewport covers the whole control, starting at 0,0.
		_Graphic.Viewport.Size(0, 0, CoverPictureBox.Width, CoverPictureBox.Height, False)
	End Sub

	Public Sub New(ByVal CoverBitmap As System.Drawing.Bitmap)
		_Graphic = New vp_Picture(New ViewGraphic.vp_Viewport)
		_Graphic.Viewport.SetPictureControls(CoverBitmap)
		_Graphic.Viewport.SetMargin(20, 20)

		_Graphic.Viewport.PrinterMeasure = vp_Viewport.eLongMeasure.MilliMeter
		_Graphic.Viewport.SecondaryLMeasure = vp_Viewport.eLongMeasure.MilliMeter

		_Graphic.Viewport.Size(0, 0, CoverBitmap.Width, CoverBitmap.Height, False)
	End Sub
#End Region

    Public Sub Clear()
		_Graphic.Clear()
	End Sub

	Public Sub SetCover(ByVal CoverPictureBox As System.Windows.Forms.PictureBox)
		_Graphic.Viewport.SetPictureControls(CoverPictureBox, _BkBitmap)
	End Sub

	Public Sub SetCoverFree()
		_Graphic.Viewport.SetCoverFree()
	End Sub

	Public Sub Init(ByVal Caption As String, ByVal LC As LoadCase_Geometry, Optional ByVal GeoOnly As Boolean = False)
		Clear()

		Dim Graph As RGraphicPLAN_Geo

		If Not GeoOnly Then
			Graph = New RGraphicPLAN_ABCD
		Else
			Graph = New RGraphicPLAN_Anchor
		End If

		' The plan is added before SetValue fills it. ZoomAll comes last so that the fit covers
		' what SetValue drew. GeoOnly chooses the anchor plan instead of the ABCD plan.
		_Graphic.Add(Graph)
		Graph.SetValue(Caption, LC)

		_Graphic.Viewport.ZoomAll()

	End Sub
End Class
End Namespace
