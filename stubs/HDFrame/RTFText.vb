' Stand-in for the maker's HDFrame library (not available): RTFText, writes report lines into a RichTextBox.
' fOutText understands the markup "</bold/text/>", "</ita/text/>" and "</UNL/text/>" (any case); other tags
' write their text plainly.
Imports System.Text.RegularExpressions

Namespace HDFrame

  ''' <summary>
  ''' Appends report text to the attached RichTextBox, giving each appended piece a regular, bold,
  ''' italic or underlined style, and does nothing while no box is set.
  ''' </summary>
  Public Class RTFText

    Public Shared ReadOnly cCrLf As String = vbCrLf

    Private _Box As RichTextBox

    Public Property RTFBox() As RichTextBox
      Get
        Return _Box
      End Get
      Set(ByVal value As RichTextBox)
        _Box = value
      End Set
    End Property

    Public Sub Clear()
      If _Box IsNot Nothing Then _Box.Clear()
    End Sub

    Public Sub OutText(ByVal text As String, ByVal newLine As Boolean)
      Write(text, FontStyle.Regular)
      If newLine Then Write(vbLf, FontStyle.Regular)
    End Sub

    Public Sub fOutText(ByVal markup As String, ByVal newLine As Boolean)
      Dim pos As Integer = 0
      For Each m As Match In Regex.Matches(markup, "</(\w+)/(.*?)/>")
        Write(markup.Substring(pos, m.Index - pos), FontStyle.Regular)
        Dim style As FontStyle = FontStyle.Regular
        Select Case m.Groups(1).Value.ToLowerInvariant
          Case "bold" : style = FontStyle.Bold
          Case "ita" : style = FontStyle.Italic
          Case "unl" : style = FontStyle.Underline
        End Select
        Write(m.Groups(2).Value, style)
        pos = m.Index + m.Length
      Next
      Write(markup.Substring(pos), FontStyle.Regular)
      If newLine Then Write(vbLf, FontStyle.Regular)
    End Sub

    Private Sub Write(ByVal text As String, ByVal style As FontStyle)
      If _Box Is Nothing OrElse text = "" Then Return
      Dim start As Integer = _Box.TextLength
      _Box.AppendText(text)
      _Box.Select(start, _Box.TextLength - start)
      _Box.SelectionFont = New Font(_Box.Font, style)
      _Box.Select(_Box.TextLength, 0)
    End Sub

  End Class

End Namespace
