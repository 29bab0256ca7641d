Namespace HCC
  ''' <summary>
  ''' A window with a PropertyGrid that shows the properties of SelectedObject.
  ''' </summary>
  Public Class frmPropertyGrid
    Inherits Form

    Public ReadOnly PropertyGrid1 As New PropertyGrid

    Public Sub New()
      Name = "frmPropertyGrid"
      PropertyGrid1.Dock = DockStyle.Fill
      Controls.Add(PropertyGrid1)
    End Sub
  End Class
End Namespace
