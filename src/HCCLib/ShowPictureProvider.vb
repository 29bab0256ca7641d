Imports System.ComponentModel

Namespace HCCLib
  ''' <summary>
  ''' Extender that gives each input control a picture number (frmInput's designer sets them).
  ''' When such a control gets the focus or the mouse, ShowPicture is raised with the control as
  ''' sender, so the form can show the picture that belongs to the field.
  ''' </summary>
  <ProvideProperty("ShowPictureNumber", GetType(Control))> _
  Public Class ShowPictureProvider
    Inherits Component
    Implements IExtenderProvider

    Public Event ShowPicture(ByVal sender As Object, ByVal e As EventArgs)

    Private _Numbers As New Hashtable

    Public Sub New(ByVal container As IContainer)
      container.Add(Me)
    End Sub

    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
      Return TypeOf extendee Is Control
    End Function

    Public Function GetShowPictureNumber(ByVal ctrl As Control) As String
      Return CStr(_Numbers(ctrl))
    End Function

    Public Sub SetShowPictureNumber(ByVal ctrl As Control, ByVal number As String)
      If Not _Numbers.ContainsKey(ctrl) Then
        AddHandler ctrl.Enter, AddressOf OnShowPicture
        AddHandler ctrl.MouseEnter, AddressOf OnShowPicture
      End If
      _Numbers(ctrl) = number
    End Sub

    Private Sub OnShowPicture(ByVal sender As Object, ByVal e As EventArgs)
      RaiseEvent ShowPicture(sender, e)
    End Sub
  End Class
End Namespace
