' Stand-in for the maker's HDFrame library (not available): HDFrame.MsdnMag.GraphicMenu, owner-drawn menu
' items with an icon from its ImageList. Init makes the popup items of a MainMenu or ContextMenu owner-drawn
' (the items of a menu bar stay as they are); AddIcon gives an item its icon.
Imports System.ComponentModel

Namespace HDFrame.MsdnMag

  Public Class GraphicMenu
    Inherits Component

    Private Const IconArea As Integer = 22
    Private _ImageList As ImageList
    Private ReadOnly _Icons As New Dictionary(Of MenuItem, Integer)
    Private ReadOnly _Hooked As New HashSet(Of MenuItem)

    Public Property ImageList() As ImageList
      Get
        Return _ImageList
      End Get
      Set(ByVal value As ImageList)
        _ImageList = value
      End Set
    End Property

    Public Sub Init(ByVal menu As Menu)
      For Each item As MenuItem In menu.MenuItems
        If Not TypeOf menu Is MainMenu Then Hook(item)
        Init(item)
      Next
    End Sub

    Public Sub AddIcon(ByVal item As MenuItem, ByVal index As Integer)
      _Icons(item) = index
      If Not (TypeOf item.Parent Is MainMenu) Then Hook(item)
    End Sub

    Private Sub Hook(ByVal item As MenuItem)
      If Not _Hooked.Add(item) Then Return
      item.OwnerDraw = True
      AddHandler item.MeasureItem, AddressOf Item_MeasureItem
      AddHandler item.DrawItem, AddressOf Item_DrawItem
    End Sub

    Private Shared Function ShortcutText(ByVal item As MenuItem) As String
      If Not item.ShowShortcut OrElse item.Shortcut = Shortcut.None Then Return ""
      Return TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(CType(item.Shortcut, Keys))
    End Function

    Private Sub Item_MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs)
      Dim item As MenuItem = CType(sender, MenuItem)
      If item.Text = "-" Then
        e.ItemHeight = 5
        e.ItemWidth = 10
        Return
      End If
      Dim font As Font = SystemInformation.MenuFont
      Dim t As SizeF = e.Graphics.MeasureString(item.Text & "     " & ShortcutText(item), font)
      e.ItemHeight = Math.Max(20, CInt(t.Height) + 4)
      e.ItemWidth = IconArea + 8 + CInt(t.Width) + 12
    End Sub

    Private Sub Item_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
      Dim item As MenuItem = CType(sender, MenuItem)
      Dim g As Graphics = e.Graphics
      Dim r As Rectangle = e.Bounds
      Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected AndAlso item.Enabled
      Using b As New SolidBrush(If(selected, SystemColors.Highlight, SystemColors.Menu))
        g.FillRectangle(b, r)
      End Using
      If item.Text = "-" Then
        Dim y As Integer = r.Top + r.Height \ 2
        g.DrawLine(SystemPens.ControlDark, r.Left + IconArea, y, r.Right - 2, y)
        g.DrawLine(SystemPens.ControlLightLight, r.Left + IconArea, y + 1, r.Right - 2, y + 1)
        Return
      End If
      Dim index As Integer = -1
      If _Icons.TryGetValue(item, index) AndAlso _ImageList IsNot Nothing AndAlso index >= 0 AndAlso index < _ImageList.Images.Count Then
        Dim img As Image = _ImageList.Images(index)
        Dim x As Integer = r.Left + (IconArea - img.Width) \ 2
        Dim y As Integer = r.Top + (r.Height - img.Height) \ 2
        If item.Enabled Then
          g.DrawImage(img, x, y, img.Width, img.Height)
        Else
          ControlPaint.DrawImageDisabled(g, img, x, y, SystemColors.Menu)
        End If
        If item.Checked Then g.DrawRectangle(SystemPens.Highlight, x - 1, y - 1, img.Width + 1, img.Height + 1)
      ElseIf item.Checked Then
        ControlPaint.DrawMenuGlyph(g, New Rectangle(r.Left + 3, r.Top + (r.Height - 16) \ 2, 16, 16), If(item.RadioCheck, MenuGlyph.Bullet, MenuGlyph.Checkmark))
      End If
      Dim fore As Color = If(Not item.Enabled, SystemColors.GrayText, If(selected, SystemColors.HighlightText, SystemColors.MenuText))
      Dim textRect As New RectangleF(r.Left + IconArea + 6, r.Top, r.Width - IconArea - 12, r.Height)
      Using sf As New StringFormat, b As New SolidBrush(fore)
        sf.LineAlignment = StringAlignment.Center
        sf.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        g.DrawString(item.Text, SystemInformation.MenuFont, b, textRect, sf)
        sf.Alignment = StringAlignment.Far
        g.DrawString(ShortcutText(item), SystemInformation.MenuFont, b, textRect, sf)
      End Using
    End Sub

  End Class

End Namespace
