' Stand-in for the maker's HDFrame library (not available): Line3D (an etched separator line drawn in
' Color1 with Color2 below it) and CommentLine (its text followed by such a line).

Namespace HDFrame

  Public Class Line3D
    Inherits Control

    Private _Color1 As Color = SystemColors.ControlDark
    Private _Color2 As Color = SystemColors.ControlLightLight

    Public Sub New()
      SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
      TabStop = False
    End Sub

    Public Property Color1() As Color
      Get
        Return _Color1
      End Get
      Set(ByVal value As Color)
        _Color1 = value
        Invalidate()
      End Set
    End Property

    Public Property Color2() As Color
      Get
        Return _Color2
      End Get
      Set(ByVal value As Color)
        _Color2 = value
        Invalidate()
      End Set
    End Property

    ''' <summary>Draws the line from x1 to the right edge, vertically centred.</summary>
    Protected Sub DrawLine(ByVal g As Graphics, ByVal x1 As Integer)
      Dim y As Integer = Height \ 2
      Using p1 As New Pen(_Color1), p2 As New Pen(_Color2)
        g.DrawLine(p1, x1, y - 1, Width - 1, y - 1)
        g.DrawLine(p2, x1, y, Width - 1, y)
      End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      DrawLine(e.Graphics, 0)
      MyBase.OnPaint(e)
    End Sub

  End Class

  Public Class CommentLine
    Inherits Line3D

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
      Invalidate()
      MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      Dim w As Integer = 0
      If Text <> "" Then
        Dim sz As SizeF = e.Graphics.MeasureString(Text, Font)
        Using b As New SolidBrush(ForeColor)
          e.Graphics.DrawString(Text, Font, b, 0, (Height - sz.Height) / 2)
        End Using
        w = CInt(sz.Width) + 4
      End If
      DrawLine(e.Graphics, w)
    End Sub

  End Class

End Namespace
