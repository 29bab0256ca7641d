' Edits the header fields of a SolutionData project (three project lines, two designer lines and a
' project number) and lets the user pick a design norm. Display must run first, because every read
' and write goes through the bound _Data. Restore_Values fills the text boxes from the project,
' and Save_Values writes them back. Each text box also writes its own field as soon as it loses
' focus. Through IDataSelectedElementHandling, edits are saved before the selection changes and
' reloaded after it. The Norm property and the combo index are kept in step, and NormChanged is
' raised on each index change.
Option Strict Off
Option Explicit On 
Imports HDFrame.Data
Imports HDFrame.Windows


Namespace HCC
Public Class frmProject
    Inherits System.Windows.Forms.Form
    Implements IDataSelectedElementHandling
    Dim WithEvents _Data As SolutionData
    ''' <summary>
    ''' Shared language object; its Changed event re-runs SetLanguage so the captions follow a
    ''' language switch.
    ''' </summary>
    Dim WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Runs after InitializeComponent because it writes to the labels that call creates.
        SetLanguage()
    End Sub
    Public Event NormChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private _Norm As Data_Element.eNorm
    Public Property Norm() As Data_Element.eNorm
        Get
            Return _Norm
        End Get
        Set(ByVal Value As Data_Element.eNorm)
            _Norm = Value
            ' Setting SelectedIndex fires Norm_ImageCombo_SelectedIndexChanged when the index
            ' actually moves, which re-stores _Norm and raises NormChanged; a value outside these
            ' three cases leaves the combo as it is.
            Select Case _Norm
                Case Data_Element.eNorm.DIN
                    Norm_ImageCombo.SelectedIndex = 0
                Case Data_Element.eNorm.EC2_GER
                    Norm_ImageCombo.SelectedIndex = 1
                Case Data_Element.eNorm.EC2_ITA
                    Norm_ImageCombo.SelectedIndex = 2
            End Select
        End Set
    End Property

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Looks up each label's text by its control name, e.g. a label named Label1 gets
    ''' GetString("Label1"); only direct children of the form are visited, not labels inside
    ''' containers.
    ''' </summary>
    Private Sub SetLanguage()
        With _Language
            .Load(Me.Name)
            Me.Text = .GetString("Caption")
            Dim con As Control
            For Each con In Me.Controls
                If TypeOf (con) Is Label Then
                    CType(con, Label).Text = .GetString(con.Name)
                End If
            Next
            .Clear()
        End With

    End Sub

#Region " Public-Methoden "
    ''' <summary>
    ''' Stores a reference to the caller's data; nothing is loaded into the boxes until
    ''' Restore_Values runs.
    ''' </summary>
    Public Sub Display(ByRef Data As SolutionData)
        _Data = Data
        Me.Show()
    End Sub

    Public Sub Restore_Values()
        With _Data.Project
            Project_1.Text = .BP(0)
            Project_2.Text = .BP(1)
            Project_3.Text = .BP(2)
            Designer_1.Text = .Adr(0)
            Designer_2.Text = .Adr(1)
            Project_Num.Text = .PrNr
        End With
    End Sub

    Public Sub Save_Values()
        With _Data.Project
            .BP(0) = Project_1.Text
            .BP(1) = Project_2.Text
            .BP(2) = Project_3.Text
            .Adr(0) = Designer_1.Text
            .Adr(1) = Designer_2.Text
            .PrNr = Project_Num.Text
        End With
    End Sub
#End Region

#Region " EventHandling "
    Private Sub frmProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Help.ShowHelp(Me, _Language.HelpFile, CType(15, HelpNavigator), 1130)
            ' Turns Enter into Tab so focus moves to the next field.
            Case Keys.Enter
                SendKeys.Send("{TAB}")
        End Select
    End Sub

    Private Sub frmProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctrl As Control
        ' Every top-level TextBox shares one LostFocus handler, which tells the boxes apart by
        ' name.
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is TextBox Then
                AddHandler ctrl.LostFocus, AddressOf Text_LostFocus
            End If
        Next
        'Load Normitems
        Me.Norm_ImageCombo.Items.Add(New System.Windows.Forms.ImageComboItem("DIN 1045-1", 0))
        Me.Norm_ImageCombo.Items.Add(New System.Windows.Forms.ImageComboItem("EC2 - D", 0))
        Me.Norm_ImageCombo.Items.Add(New System.Windows.Forms.ImageComboItem("EC2 - ITA", 1))

    End Sub

    Private Sub Norm_ImageCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Norm_ImageCombo.SelectedIndexChanged
        ' With no selection (index -1), _Norm keeps its old value, but NormChanged is still
        ' raised.
        Select Case Norm_ImageCombo.SelectedIndex
            Case 0
                _Norm = Data_Element.eNorm.DIN
            Case 1
                _Norm = Data_Element.eNorm.EC2_GER
            Case 2
                _Norm = Data_Element.eNorm.EC2_ITA
        End Select
        RaiseEvent NormChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub Text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        ' A box whose name is not listed here is ignored; without a prior Display call, _Data is
        ' Nothing and the access throws.
        Select Case tb.Name
            Case "Project_1"
                _Data.Project.BP(0) = Project_1.Text
            Case "Project_2"
                _Data.Project.BP(1) = Project_2.Text
            Case "Project_3"
                _Data.Project.BP(2) = Project_3.Text
            Case "Designer_1"
                _Data.Project.Adr(0) = Designer_1.Text
            Case "Designer_2"
                _Data.Project.Adr(1) = Designer_2.Text
            Case "Project_Num"
                _Data.Project.PrNr = Project_Num.Text
        End Select
    End Sub

    Public Event ChangedVisible(ByVal sender As Object, ByVal Visible As Boolean)
    Private Sub frmProject_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Always passes True, whether the form has just become visible or hidden.
        RaiseEvent ChangedVisible(Me, True)
    End Sub

#End Region

#Region " Funktionen TreeView (IDataSelectedElementHandling) "
    Public Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanged
        Restore_Values()
    End Sub

    Public Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanging
        ' Called before the selection moves, so edits reach the current project before
        ' DataSelectedElementChanged reloads the boxes.
        Save_Values()
    End Sub

#End Region

End Class
End Namespace
