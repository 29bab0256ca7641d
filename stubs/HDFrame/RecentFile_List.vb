' Stand-in for the maker's HDFrame library (not available): RecentFile_List, the last opened files in the File menu.
' The entries ("&1 <file>" ...) and a separator are put into fileMenu right after the given item (frmMain passes
' mnuPrint, so they sit between Print and the separator above Close). The list is kept in the settings,
' section <section>, keys File1..File<count>.

Namespace HDFrame

  Public Class RecentFile_List

    Public Event Click(ByVal FileName As String)

    Private ReadOnly _Menu As MenuItem
    Private ReadOnly _After As MenuItem
    Private ReadOnly _Count As Integer
    Private ReadOnly _Section As String
    Private ReadOnly _Files As New List(Of String)
    Private ReadOnly _Items As New List(Of MenuItem)

    Public Sub New(ByVal fileMenu As MenuItem, ByVal afterItem As MenuItem, ByVal count As Integer, ByVal section As String)
      _Menu = fileMenu
      _After = afterItem
      _Count = count
      _Section = section
      For i As Integer = 1 To count
        Dim f As String = CStr(Setting.GetValue(section, "File" & i.ToString, ""))
        If f <> "" Then _Files.Add(f)
      Next
      Rebuild()
    End Sub

    ''' <summary>Puts the file on top of the list.</summary>
    Public Sub Add(ByVal file As String)
      If String.IsNullOrEmpty(file) Then Return
      _Files.RemoveAll(Function(f) String.Equals(f, file, StringComparison.OrdinalIgnoreCase))
      _Files.Insert(0, file)
      If _Files.Count > _Count Then _Files.RemoveRange(_Count, _Files.Count - _Count)
      Rebuild()
    End Sub

    ''' <summary>Writes the list to the settings (Setting.Save writes the file).</summary>
    Public Sub Save()
      For i As Integer = 1 To _Count
        Setting.SetValue(_Section, "File" & i.ToString, If(i <= _Files.Count, _Files(i - 1), ""))
      Next
    End Sub

    Private Sub Rebuild()
      For Each m As MenuItem In _Items
        _Menu.MenuItems.Remove(m)
      Next
      _Items.Clear()
      If _Files.Count = 0 Then Return
      _Items.Add(New MenuItem("-"))
      For i As Integer = 0 To _Files.Count - 1
        Dim m As New MenuItem("&" & (i + 1).ToString & " " & _Files(i), AddressOf Item_Click)
        m.Tag = _Files(i)
        _Items.Add(m)
      Next
      Dim index As Integer = _Menu.MenuItems.IndexOf(_After) + 1
      If index <= 0 Then index = _Menu.MenuItems.Count
      For Each m As MenuItem In _Items
        _Menu.MenuItems.Add(index, m)
        index += 1
      Next
    End Sub

    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
      RaiseEvent Click(CStr(CType(sender, MenuItem).Tag))
    End Sub

  End Class

End Namespace
