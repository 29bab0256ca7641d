' Holds a vp_Picture whose viewport uses millimetres, and fills it with a single shoe plan built
' by RGraphicPLAN_Create_OneShoe. A caller constructs Graphic_Shoes, optionally bound to a
' PictureBox, then calls Init with a caption, which clears the picture, adds the new plan and
' zooms to fit it. RGraphicPLAN_OneShoe is a picture part carrying two insert points and a base
' length, and it transforms the points together with its geometry.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports ViewGraphic
Imports LORRALORLib

Namespace LORRALOR
Public Class Graphic_Shoes
    Private _Graphic As vp_Picture
    Private _BkBitmap As Bitmap
    Public ReadOnly Property Graphic() As vp_Picture
        Get
            Return _Graphic
        End Get
    End Property
    ''' <summary>
    ''' Without a PictureBox no background bitmap is created, so _BkBitmap stays Nothing and
    ''' SetCover passes Nothing.
    ''' </summary>
    Public Sub New()
        _Graphic = New vp_Picture(New vp_Viewport)
        _Graphic.Viewport.SetMargin(1, 1)
        _Graphic.Viewport.PrinterMeasure = vp_Viewport.eLongMeasure.mm
        _Graphic.Viewport.SecondaryLMeasure = vp_Viewport.eLongMeasure.mm
    End Sub
    Public Sub New(ByVal CoverPictureBox As PictureBox)
        _Graphic = New vp_Picture(New vp_Viewport)
        ' The buffer is sized to the primary screen's bounds, not to the PictureBox.
        _BkBitmap = New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        _Graphic.Viewport.SetPictureControls(CoverPictureBox, _BkBitmap)
        _Graphic.Viewport.SetMargin(20, 20)
        _Graphic.Viewport.PrinterMeasure = vp_Viewport.eLongMeasure.mm
        _Graphic.Viewport.SecondaryLMeasure = vp_Viewport.eLongMeasure.mm
        _Graphic.Viewport.Size(0, 0, CoverPictureBox.Width, CoverPictureBox.Height, False)
    End Sub
    Public Sub Clear()
        _Graphic.Clear()
    End Sub
    Public Sub SetCover(ByVal CoverPictureBox As PictureBox)
        _Graphic.Viewport.SetPictureControls(CoverPictureBox, _BkBitmap)
    End Sub
    Public Sub SetCoverFree()
        _Graphic.Viewport.SetCoverFree()
    End Sub
    ''' <summary>
    ''' Clear runs first so repeated calls replace the plan instead of stacking plans, and ZoomAll
    ''' runs last so the view fits the new content.
    ''' </summary>
    Public Sub Init(ByVal Caption As String)
        Clear()
        Dim GraphicPlanCreate As New RGraphicPLAN_Create_OneShoe(_Graphic.Viewport)
        Dim GraphicPLAN_OneShoe As RGraphicPLAN_OneShoe = GraphicPlanCreate.Create(Caption)
        _Graphic.Add(GraphicPLAN_OneShoe)
        _Graphic.Viewport.ZoomAll()
    End Sub
End Class
Public Class RGraphicPLAN_OneShoe
    Inherits vp_PartPicture

    ''' <summary>
    ''' New vp_Point(1) {} allocates two slots, indices 0 and 1, which the constructor fills.
    ''' </summary>
    Private _InsertPoint() As vp_Point = New vp_Point(1) {}
    ''' <summary>
    ''' Default property, so obj(0) returns an insert point; an Index above 1 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property InsertPoint(ByVal Index As Byte) As vp_Point
        Get
            Return _InsertPoint(Index)
        End Get
    End Property
    Private _lengthBasis As Double = 0
    Public Property lengthBasis() As Double
        Get
            Return _lengthBasis
        End Get
        Set(ByVal Value As Double)
            _lengthBasis = Value
        End Set
    End Property

    Public Sub New()
        _InsertPoint(0) = New vp_Point
        _InsertPoint(1) = New vp_Point
    End Sub
    ''' <summary>
    ''' Each override calls the base first, then applies the same transformation to both insert
    ''' points, so they stay aligned with the drawn geometry.
    ''' </summary>
    Public Overrides Sub Drive(ByVal DrivePoint As vp_Point, ByVal Angle As Double)
        MyBase.Drive(DrivePoint, Angle)
        Geo.DrivePoint_DEG(_InsertPoint(0), DrivePoint, Angle)
        Geo.DrivePoint_DEG(_InsertPoint(1), DrivePoint, Angle)
    End Sub
    Public Overrides Sub Move(ByVal dx As Double, ByVal dy As Double)
        MyBase.Move(dx, dy)
        Geo.Move(_InsertPoint(0), dx, dy)
        Geo.Move(_InsertPoint(1), dx, dy)
    End Sub
    Public Overrides Sub Mirror(ByVal BasisPoint As vp_Point, ByVal Angle As Double)
        MyBase.Mirror(BasisPoint, Angle)
        Geo.Mirror(_InsertPoint(0), BasisPoint, Angle)
        Geo.Mirror(_InsertPoint(1), BasisPoint, Angle)
    End Sub
    Public Overrides Function Clone() As vp_ViewBase
        ' CType throws if the base clone is not an RGraphicPLAN_OneShoe; the point coordinates and
        ' lengthBasis are then written into the clone.
        Dim newObj As RGraphicPLAN_OneShoe = CType(MyBase.Clone, RGraphicPLAN_OneShoe)
        newObj(0).X = _InsertPoint(0).X
        newObj(0).Y = _InsertPoint(0).Y
        newObj(1).X = _InsertPoint(1).X
        newObj(1).Y = _InsertPoint(1).Y
        newObj.lengthBasis = _lengthBasis
        Return newObj
    End Function
End Class
End Namespace
