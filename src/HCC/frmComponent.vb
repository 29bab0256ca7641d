' Partial form for editing the caption and comment of the structure component selected in a shared
' StructureData. Display stores the data object and shows the form. The data's selection
' notifications then drive the text boxes: just before the selection moves, their text is written
' back to the outgoing component, and just after, they are refilled from the new one. Labels and
' caption are taken from the shared Language object at construction and again whenever it raises
' Changed.
Option Strict Off
Option Explicit On 
Imports HDFrame
Imports HDFrame.Data


Namespace HCC
Public Class frmComponent
    Implements HDFrame.Data.IDataSelectedElementHandling

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetLanguage()

    End Sub

#Region " Language "

    ''' <summary>
    ''' Shared language instance; WithEvents lets its Changed event relabel this form while it is
    ''' open.
    ''' </summary>
    Private WithEvents _Language As Language = Language.Obj

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    Private Sub SetLanguage()
        With _Language
            Me.HelpProvider1.HelpNamespace = _Language.HelpFile
            ' Strings are looked up under this form's Name, so Load must come before every
            ' GetString below and Clear after the last one.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            lblComponent.Text = .GetString("lblComponent")
            lblMarking.Text = .GetString("lblMarking")
            lblComment.Text = .GetString("lblComment")

            .Clear()
        End With
    End Sub

#End Region

#Region "Display"
    ''' <summary>
    ''' Set by Display; each handler below reads its SelectedElement.
    ''' </summary>
    Private _Data As StructureData
    Public Overloads Sub Display(ByVal Data As StructureData)
        _Data = Data

        MyBase.Show()
    End Sub
#End Region

#Region "Data"
    Private Sub txtCaption_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaption.LostFocus
        ' Only the caption is stored on leaving the box; the comment is stored only when the
        ' selection changes.
        If TypeOf _Data.SelectedElement Is StructureComponent Then _Data.SelectedElement.Text = txtCaption.Text
    End Sub
#End Region

#Region "IDataSelectedElementHandling Member"

    Public Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanging
        ' Saves typed text into the component about to be deselected, so switching elements does
        ' not lose edits.
        If TypeOf _Data.SelectedElement Is StructureComponent Then
            ' Option Strict Off allows this implicit narrowing; the TypeOf test above keeps it
            ' valid.
            Dim Component As StructureComponent = _Data.SelectedElement
            Component.Text = txtCaption.Text
            Component.Comment = txtDescription.Text
        End If
    End Sub

    Public Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanged
        ' When the new selection is not a component, the boxes keep their previous text.
        If TypeOf _Data.SelectedElement Is StructureComponent Then
            Dim Component As StructureComponent = _Data.SelectedElement
            txtCaption.Text = Component.Text
            txtDescription.Text = Component.Comment
        End If
    End Sub

#End Region
End Class
End Namespace
