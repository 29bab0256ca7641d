' Declares the fields, events and construction/disposal logic of a Windows Forms input form. Most
' fields are designer controls (labels, NumEdit inputs, radio buttons, picture boxes, tab pages),
' declared WithEvents so that Handles clauses can bind to their events. A few private fields hold
' working state, and three of them are created or set when the form is constructed: a
' Data_Element, a frmTableInput and the shared language object. The constructor runs these field
' initializers before InitializeComponent. Dispose releases the components container before
' handing off to the base form.
Option Strict Off
Option Explicit On 
Imports HDFrame.Language
Imports HDFrame.CommonVariable
Imports HCC

Namespace HCC
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling

#Region "Variablen"
    ''' <summary>
    ''' WithEvents lets any method in this class use Handles to receive this control's events, and
    ''' reassigning the field moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents lblHCCTyp As System.Windows.Forms.Label
    Friend WithEvents lblSecurity As System.Windows.Forms.Label
    Friend WithEvents lblN_Mon As System.Windows.Forms.Label
    Friend WithEvents lblVx_Mon As System.Windows.Forms.Label
    Friend WithEvents lblVy_Mon As System.Windows.Forms.Label
    Friend WithEvents lblMx_Mon As System.Windows.Forms.Label
    Friend WithEvents lblMy_Mon As System.Windows.Forms.Label
    Friend WithEvents lblLoadCase_E As System.Windows.Forms.Label
    Friend WithEvents lblWind As System.Windows.Forms.Label
    Friend WithEvents lblDeadLoad As System.Windows.Forms.Label
    Friend WithEvents lblLoadCase_M As System.Windows.Forms.Label
    Friend WithEvents lblFun_Margin_a1 As System.Windows.Forms.Label
    Friend WithEvents lblFun_Margin_a2 As System.Windows.Forms.Label
    Friend WithEvents lblFun_Margin_a3 As System.Windows.Forms.Label
    Friend WithEvents lblFun_Margin_a4 As System.Windows.Forms.Label
    Friend WithEvents lblReinf_Shear As System.Windows.Forms.Label
    Friend WithEvents MonW_NumEdit As HDFrame.NumEdit
    Friend WithEvents lblFun_crackedConcrete As System.Windows.Forms.Label
    Friend WithEvents CB_crackedConcrete As System.Windows.Forms.ComboBox
    Friend WithEvents PanelTableInput As System.Windows.Forms.Panel
    Friend WithEvents lblOrderEngineer As System.Windows.Forms.Label
    Friend WithEvents lblOrderPerm As System.Windows.Forms.Label
    Friend WithEvents GbCircleColumn As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents StartAngle_NumEdit As HDFrame.NumEdit
    Friend WithEvents ReinCount_NumEdit As HDFrame.NumEdit
    Friend WithEvents lblStartAngle As System.Windows.Forms.Label
    Friend WithEvents lblReinCount As System.Windows.Forms.Label
    Friend WithEvents deltaCover_NumEdit As HDFrame.NumEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblOrderEngineerCircleColumn As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents deltaCoverRetangleColumn_NumEdit As HDFrame.NumEdit
    Friend WithEvents ShowPictureProvider1 As HCCLib.ShowPictureProvider
    Friend WithEvents lblDeltaCover2 As System.Windows.Forms.Label
    Friend WithEvents lbldeltaCover1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the neighbouring controls, this field is not declared WithEvents, so Handles clauses
    ''' cannot bind to its events; listening to it requires AddHandler.
    ''' </summary>
    Friend TransparencyColumn1 As HCCLib.TransparencyColumn
    ''' <summary>
    ''' Callers subscribe to these public events with AddHandler or a WithEvents reference; the form
    ''' notifies them only by raising the events with RaiseEvent.
    ''' </summary>
    Public Event ChangedVisible As ChangedVisibleEventHandler
    Public Event NormChanged As NormChangedEventHandler
    ''' <summary>
    ''' The Data_Element is created at field initialization, so it already exists when the
    ''' constructor reaches InitializeComponent and is never Nothing unless reassigned.
    ''' </summary>
    Private _DataElement As Data_Element = New Data_Element()

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public Event AddPos As AddPosEventHandler
    ''' <summary>
    ''' Starts as False, the Boolean default, for every new instance.
    ''' </summary>
    Private OK As Boolean = False
    ''' <summary>
    ''' Neither companion form has an initializer, so both references are Nothing until assigned;
    ''' code using them must assign them first or test for Nothing.
    ''' </summary>
    Private _frmSkizze As frmSkizze
    Private _frmResult As frmResult
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each frmInput builds its own frmTableInput during construction, after MyBase.New and before
    ''' InitializeComponent, so this second form exists even if it is never shown.
    ''' </summary>
    Private wTableInput As New frmTableInput
    Public Event statusbarmessage As statusbarmessageEventHandler
    Private _MLine_Outstand As Integer = 5
    ''' <summary>
    ''' The starting value -1 lies below any zero-based index, so it cannot be mistaken for a real
    ''' array position until a non-negative number is stored.
    ''' </summary>
    Private _CurrentPictureNumber As Integer = -1
    ''' <summary>
    ''' VB array declarations give the upper bound, so _spv(3) and _msgText(3) each hold four
    ''' entries (indexes 0 to 3), all Nothing at first.
    ''' </summary>
    Private _spv(3) As String
    Private _msgText(3) As String
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Btn_Cal As System.Windows.Forms.Button
    Private _txtNewCal As String
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The field is initialized from the shared HDFrame.Language.Obj at construction. Because it is
    ''' WithEvents, events raised by that shared object reach Handles methods in this form.
    ''' </summary>
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents a_NumEdit As HDFrame.NumEdit
    Friend WithEvents b_NumEdit As HDFrame.NumEdit
    Friend WithEvents k_NumEdit As HDFrame.NumEdit
    Friend WithEvents h_NumEdit As HDFrame.NumEdit
    Friend WithEvents hd_NumEdit As HDFrame.NumEdit
    Friend WithEvents c_NumEdit As HDFrame.NumEdit
    Friend WithEvents a1_NumEdit As HDFrame.NumEdit
    Friend WithEvents a2_NumEdit As HDFrame.NumEdit
    Friend WithEvents a3_NumEdit As HDFrame.NumEdit
    Friend WithEvents a4_NumEdit As HDFrame.NumEdit
    Friend WithEvents MonN_NumEdit As HDFrame.NumEdit
    Friend WithEvents MonVx_NumEdit As HDFrame.NumEdit
    Friend WithEvents MonVy_NumEdit As HDFrame.NumEdit
    Friend WithEvents MonMx_NumEdit As HDFrame.NumEdit
    Friend WithEvents MonMy_NumEdit As HDFrame.NumEdit
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents PBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox0 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    Friend WithEvents lblReinf_Tension As System.Windows.Forms.Label

    ''' <summary>
    ''' Container for components that need disposal; Dispose releases it only when it was actually
    ''' created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The bound 31 gives 32 string slots, indexes 0 to 31, each Nothing until filled.
    ''' </summary>
    Private _Stbtxt(31) As String
#End Region

    ''' <summary>
    ''' MyBase.New runs first, then the field initializers above (including creation of Data_Element
    ''' and frmTableInput), and only then InitializeComponent. Controls created by
    ''' InitializeComponent therefore do not exist yet while those initializers run.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Standard dispose pattern: disposing is True when called through Dispose(), which allows
    ''' managed objects to be released. When it is False (the finalizer path), other managed objects
    ''' may already be finalized and are left alone.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when nothing was placed in the container, so the check
            ' avoids a NullReferenceException on disposal.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call sits outside both If blocks, so the Form's own cleanup runs on both the
        ' disposing and the finalizer paths.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
