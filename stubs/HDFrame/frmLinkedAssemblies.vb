' Stand-in for the maker's HDFrame library (not available): frmLinkedAssemblies, lists the assemblies loaded
' into the program with their versions.

Namespace HDFrame

  Public Class frmLinkedAssemblies
    Inherits Form

    Public WithEvents ListViewAssemblies As ListView
    Public WithEvents BtnClose As Button

    Public Sub New()
      ListViewAssemblies = New ListView
      BtnClose = New Button
      SuspendLayout()
      ListViewAssemblies.View = View.Details
      ListViewAssemblies.FullRowSelect = True
      ListViewAssemblies.Dock = DockStyle.Fill
      ListViewAssemblies.Columns.Add("Assembly", 260)
      ListViewAssemblies.Columns.Add("Version", 110)
      BtnClose.Text = "OK"
      BtnClose.Dock = DockStyle.Bottom
      BtnClose.DialogResult = DialogResult.OK
      Controls.Add(ListViewAssemblies)
      Controls.Add(BtnClose)
      AcceptButton = BtnClose
      CancelButton = BtnClose
      Text = "Assemblies"
      ClientSize = New Size(400, 360)
      StartPosition = FormStartPosition.CenterParent
      ShowInTaskbar = False
      MinimizeBox = False
      ResumeLayout(False)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
      Dim names As New List(Of Reflection.AssemblyName)
      For Each a As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
        names.Add(a.GetName)
      Next
      names.Sort(Function(x, y) String.Compare(x.Name, y.Name, StringComparison.OrdinalIgnoreCase))
      ListViewAssemblies.BeginUpdate()
      For Each n As Reflection.AssemblyName In names
        ListViewAssemblies.Items.Add(New ListViewItem(New String() {n.Name, n.Version.ToString}))
      Next
      ListViewAssemblies.EndUpdate()
      MyBase.OnLoad(e)
    End Sub

  End Class

End Namespace
