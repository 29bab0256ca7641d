' Keeps one picture with three plan graphics (geometry, loads and shoes) and keeps it in step with
' a CalHCC through its events. A DoClear event clears the picture and every plan. An IsCalculated
' event acts only when the calculation is Ok: it adds the three plans to the picture, fills each
' from the selected bolt, then resets the picture and zooms to fit.
Imports ViewGraphic

Namespace HCC
Public Class ResultGraphic

	Public ReadOnly Property Picture() As ViewGraphic.vp_Picture
		Get
			Return _Picture
		End Get
	End Property
    Private _Picture As New ViewGraphic.vp_Picture(New ViewGraphic.vp_Viewport)

    Public ReadOnly Property RGraphicPLAN_GEO() As RGraphicPLAN_Geo
        Get
            Return _RGraphicPLAN_GEO
        End Get
    End Property
    ''' <summary>
    ''' Created as RGraphicPLAN_GeoPLUS so that the calculation-based SetValue overload is
    ''' available, while the property exposes it as its base type.
    ''' </summary>
    Private _RGraphicPLAN_GEO As New RGraphicPLAN_GeoPLUS

    Public ReadOnly Property RGraphicPLAN_NL() As RGraphicPLAN_NL
        Get
            Return _RGraphicPLAN_NL
        End Get
    End Property
    Private _RGraphicPLAN_NL As New RGraphicPLAN_NL

    Public ReadOnly Property RGraphicPLAN_Shoes() As RGraphicPLAN_Shoes
        Get
            Return _RGraphicPLAN_SHOES
        End Get
    End Property
    Private _RGraphicPLAN_SHOES As New RGraphicPLAN_Shoes

    Public Sub Clear()
        If Not _Picture Is Nothing Then
            _Picture.Clear()
            _RGraphicPLAN_GEO.Clear()
            _RGraphicPLAN_NL.Clear()
            _RGraphicPLAN_SHOES.Clear()
        End If
    End Sub

    Public Sub New(ByVal Calculation As CalHCC)
        MyBase.New()
		MyBase.GetType()
		_Calculation = Calculation

        _Picture.Viewport.PrinterMeasure = vp_Viewport.eLongMeasure.MilliMeter
		_Picture.Viewport.SecondaryLMeasure = vp_Viewport.eLongMeasure.MilliMeter
	End Sub

	Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
		Clear()
	End Sub


    Private WithEvents _Calculation As CalHCC

    Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
        If _Calculation.Ok Then
            ' Geometry drawing
            _Picture.Add(_RGraphicPLAN_GEO)
            ' The geometry plan takes the whole calculation, while the load plan takes only the
            ' selected bolt's geometry load case.
            _RGraphicPLAN_GEO.SetValue(_Calculation.SelectedBolt.Caption, _Calculation)
            'Load drawing
            _Picture.Add(_RGraphicPLAN_NL)
            _RGraphicPLAN_NL.SetValue(_Calculation.SelectedBolt.Caption, _Calculation.SelectedBolt.END_CONDITION.Geometry_LoadCase)
            'Shoes drawing
            _Picture.Add(_RGraphicPLAN_SHOES)
            _RGraphicPLAN_SHOES.SetValue(_Calculation)
            'Zoom all
            Reset()
        End If
    End Sub

    Public Sub Hide()

        _RGraphicPLAN_GEO.Visible = False
        _RGraphicPLAN_NL.Visible = False
        _RGraphicPLAN_SHOES.Visible = False

    End Sub


    Public Sub Reset()
        ' Called last by the IsCalculated handler, so the zoom covers all three plans.
        _Picture.Reset()
        _Picture.Viewport.ZoomAll()

    End Sub
End Class
End Namespace
