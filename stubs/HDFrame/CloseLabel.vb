' Stand-in for the maker's HDFrame library (not available): HDFrame.Windows.CloseLabel, a caption bar with
' a close button at its right end that raises CloseClicked.
Imports System.ComponentModel

Namespace HDFrame.Windows

  Public Class CloseLabel
    Inherits System.Windows.Forms.Control

    Public Event CloseClicked(ByVal sender As Object, ByVal e As EventArgs)

    Private _Active As Boolean
    Private _CrossSize As New Size(6, 6)
    Private _ButtonSize As New Size(12, 12)
    Private _TextAlign As ContentAlignment = ContentAlignment.MiddleLeft

    Public Sub New()
      SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
      TabStop = False
    End Sub

    ' The designer passes the form's components; the label is disposed with the form's controls.
    Public Sub New(ByVal container As IContainer)
      Me.New()
    End Sub

    ''' <summary>Active draws the bar in the active caption colours.</summary>
    Public Property Active() As Boolean
      Get
        Return _Active
      End Get
      Set(ByVal value As Boolean)
        _Active = value
        Invalidate()
      End Set
    End Property

    Public Property CloseButtonCrossSize() As Size
      Get
        Return _CrossSize
      End Get
      Set(ByVal value As Size)
        _CrossSize = value
        Invalidate()
      End Set
    End Property

    Public Property CloseButtonSize() As Size
      Get
        Return _ButtonSize
      End Get
      Set(ByVal value As Size)
        _ButtonSize = value
        Invalidate()
      End Set
    End Property

    Public Property TextAlign() As ContentAlignment
      Get
        Return _TextAlign
      End Get
      Set(ByVal value As ContentAlignment)
        _TextAlign = value
        Invalidate()
      End Set
    End Property

    Private ReadOnly Property ButtonBounds() As Rectangle
      Get
        Return New Rectangle(Width - _ButtonSize.Width - 4, (Height - _ButtonSize.Height) \ 2, _ButtonSize.Width, _ButtonSize.Height)
      End Get
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
      Invalidate()
      MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
      Dim g As Graphics = e.Graphics
      Dim back As Color = If(_Active, SystemColors.ActiveCaption, BackColor)
      Dim fore As Color = If(_Active, SystemColors.ActiveCaptionText, ForeColor)
      Using b As New SolidBrush(back)
        g.FillRectangle(b, ClientRectangle)
      End Using
      Dim btn As Rectangle = ButtonBounds
      Dim sf As New StringFormat
      sf.Trimming = StringTrimming.EllipsisCharacter
      sf.FormatFlags = StringFormatFlags.NoWrap
      Select Case _TextAlign
        Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : sf.Alignment = StringAlignment.Center
        Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : sf.Alignment = StringAlignment.Far
      End Select
      Select Case _TextAlign
        Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : sf.LineAlignment = StringAlignment.Near
        Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : sf.LineAlignment = StringAlignment.Far
        Case Else : sf.LineAlignment = StringAlignment.Center
      End Select
      Using b As New SolidBrush(fore)
        g.DrawString(Text, Font, b, New RectangleF(2, 0, Math.Max(0, btn.Left - 4), Height), sf)
      End Using
      Using p As New Pen(fore)
        g.DrawRectangle(p, btn)
        Dim cx As Integer = btn.Left + btn.Width \ 2, cy As Integer = btn.Top + btn.Height \ 2
        Dim dx As Integer = _CrossSize.Width \ 2, dy As Integer = _CrossSize.Height \ 2
        g.DrawLine(p, cx - dx, cy - dy, cx + dx, cy + dy)
        g.DrawLine(p, cx - dx, cy + dy, cx + dx, cy - dy)
      End Using
      sf.Dispose()
      MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
      MyBase.OnMouseUp(e)
      If e.Button = MouseButtons.Left AndAlso ButtonBounds.Contains(e.Location) Then RaiseEvent CloseClicked(Me, EventArgs.Empty)
    End Sub

  End Class

End Namespace
