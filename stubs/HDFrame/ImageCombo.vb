' Stand-in for the maker's HDFrame library (not available): ImageCombo and ImageComboItem, which the program
' names in System.Windows.Forms: an owner-drawn combo box whose items show an image of its ImageList and a text.

Namespace System.Windows.Forms

  Public Class ImageComboItem

    Private _Text As String
    Private _ImageIndex As Integer
    Private _Tag As Object

    Public Sub New(ByVal text As String, ByVal imageIndex As Integer)
      Me.New(text, imageIndex, Nothing)
    End Sub

    Public Sub New(ByVal text As String, ByVal imageIndex As Integer, ByVal tag As Object)
      _Text = text
      _ImageIndex = imageIndex
      _Tag = tag
    End Sub

    Public Property Text() As String
      Get
        Return _Text
      End Get
      Set(ByVal value As String)
        _Text = value
      End Set
    End Property

    Public Property ImageIndex() As Integer
      Get
        Return _ImageIndex
      End Get
      Set(ByVal value As Integer)
        _ImageIndex = value
      End Set
    End Property

    Public Property Tag() As Object
      Get
        Return _Tag
      End Get
      Set(ByVal value As Object)
        _Tag = value
      End Set
    End Property

    Public Overrides Function ToString() As String
      Return _Text
    End Function

  End Class

  Public Class ImageCombo
    Inherits ComboBox

    Private _ImageList As ImageList

    Public Sub New()
      DrawMode = DrawMode.OwnerDrawFixed
    End Sub

    Public Property ImageList() As ImageList
      Get
        Return _ImageList
      End Get
      Set(ByVal value As ImageList)
        _ImageList = value
        If value IsNot Nothing Then ItemHeight = Math.Max(ItemHeight, value.ImageSize.Height + 2)
      End Set
    End Property

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
      e.DrawBackground()
      If e.Index >= 0 AndAlso e.Index < Items.Count Then
        Dim item As Object = Items(e.Index)
        Dim x As Integer = e.Bounds.Left + 2
        Dim ci As ImageComboItem = TryCast(item, ImageComboItem)
        If ci IsNot Nothing AndAlso _ImageList IsNot Nothing Then
          If ci.ImageIndex >= 0 AndAlso ci.ImageIndex < _ImageList.Images.Count Then
            _ImageList.Draw(e.Graphics, x, e.Bounds.Top + (e.Bounds.Height - _ImageList.ImageSize.Height) \ 2, ci.ImageIndex)
          End If
          x += _ImageList.ImageSize.Width + 4
        End If
        Dim sf As New StringFormat
        sf.LineAlignment = StringAlignment.Center
        Using b As New SolidBrush(e.ForeColor)
          e.Graphics.DrawString(item.ToString, e.Font, b, New RectangleF(x, e.Bounds.Top, e.Bounds.Right - x, e.Bounds.Height), sf)
        End Using
        sf.Dispose()
      End If
      e.DrawFocusRectangle()
      MyBase.OnDrawItem(e)
    End Sub

  End Class

End Namespace
