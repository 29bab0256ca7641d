' Walks a menu tree and a control tree and files each entry as a "name=text" string in a separate
' list per control type. It then writes each non-empty list to a stream as a caption line, its
' sorted entries and a blank line. The lists are fields shared by every pass.
Imports System.Windows.Forms
Imports System.IO

Namespace HCC
Public Class CreateControlList
    ''' <summary>
    ''' No method in this class clears these lists, so walking the same form twice adds every entry
    ''' again.
    ''' </summary>
    Dim MenuItemList As New ArrayList
    Dim ButtonList As New ArrayList
    Dim CheckBoxList As New ArrayList
    Dim ComboBoxList As New ArrayList
    Dim GroupBoxList As New ArrayList
    Dim LabelList As New ArrayList
    Dim RadioButtonList As New ArrayList
    Dim TabPageList As New ArrayList
    Dim OtherList As New ArrayList

    Private Sub GetMenuItems(ByVal Mnu As System.Windows.Forms.MenuItem)
        Dim objItem As System.Windows.Forms.MenuItem

        For Each objItem In Mnu.MenuItems
            ' Index is the item's position within its parent menu, so a "File" item that is first
            ' in its submenu gives "mnu_0=File", and items in different submenus can share a key.
            MenuItemList.Add(String.Format("mnu_{0}={1}", objItem.Index.ToString, objItem.Text))

            GetMenuItems(objItem)
        Next
    End Sub

    Private Sub WriteMenuItems(ByVal Mnu As System.Windows.Forms.Menu)
        Dim iCount As Integer

        For iCount = 0 To Mnu.MenuItems.Count - 1
            ' Each top-level item is passed in as the parent, so only its descendants are
            ' recorded, not the item itself.
            GetMenuItems(Mnu.MenuItems.Item(iCount))
        Next
    End Sub

    Private Sub WriteControls(ByVal MainCon As System.Windows.Forms.Control)
        Dim ctlChild As System.Windows.Forms.Control

        For Each ctlChild In MainCon.Controls
            If TypeOf ctlChild Is System.Windows.Forms.Button Then
                ButtonList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.Button).Text))
            ElseIf TypeOf ctlChild Is System.Windows.Forms.CheckBox Then
                CheckBoxList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.CheckBox).Text))
            ElseIf TypeOf ctlChild Is System.Windows.Forms.ComboBox Then
                ComboBoxList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.ComboBox).Text))
            ElseIf TypeOf ctlChild Is System.Windows.Forms.GroupBox Then
                GroupBoxList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.GroupBox).Text))
            ElseIf TypeOf ctlChild Is System.Windows.Forms.Label Then
                LabelList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.Label).Text))
            ElseIf TypeOf ctlChild Is System.Windows.Forms.RadioButton Then
                RadioButtonList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.RadioButton).Text))
            ElseIf TypeOf ctlChild Is System.Windows.Forms.TabPage Then
                TabPageList.Add(String.Format("{0}={1}", ctlChild.Name.ToString, DirectCast(ctlChild, System.Windows.Forms.TabPage).Text))
            Else
                ' Controls of any other type record their type instead of their text, for example
                ' "panel1 [System.Windows.Forms.Panel]".
                OtherList.Add(String.Format("{0} [{1}]", ctlChild.Name.ToString, CType(ctlChild, Object).GetType.ToString))
            End If

            ' The recursion follows every child, so controls nested inside panels or tab pages are
            ' collected too.
            WriteControls(ctlChild)
        Next
    End Sub

    Private Sub WriteList(ByVal sw As System.IO.StreamWriter, ByVal AList As ArrayList, ByVal Caption As String)
        ' An empty list writes nothing, not even its caption.
        If AList.Count > 0 Then
            sw.WriteLine(String.Format("<{0}>", Caption))

            ' Sorts the caller's list in place, in current-culture string order.
            AList.Sort()

            Dim iCount As Integer

            For iCount = 0 To AList.Count - 1
                sw.WriteLine(AList.Item(iCount))
            Next

            sw.WriteLine()
        End If
    End Sub

    Public Sub Save(ByVal Con As Control, ByVal append As Boolean)
    End Sub
End Class
End Namespace
