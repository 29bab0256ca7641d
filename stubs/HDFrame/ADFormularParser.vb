' Stand-in for the maker's HDFrame library (not available): ADFormularParser, the formula evaluator behind
' F9 in the load table and load-case wizard 2. Numbers with a decimal point ("." or ","), + - * / ^,
' parentheses, unary minus. A formula that can't be evaluated sets IsError, Result 0, and shows one of the
' four ErrorExceptionText texts (frmMain fills them from FormularParser/ErrorExceptionText_1..4):
'   0 = syntax error (missing number or operator, empty formula)
'   1 = division by zero (or a result that is not a finite number)
'   2 = unbalanced parentheses
'   3 = invalid character
Imports System.Globalization

Namespace HDFrame

  Public Class ADFormularParser

    Private Shared _Obj As New ADFormularParser

    Public Shared ReadOnly Property Obj() As ADFormularParser
      Get
        Return _Obj
      End Get
    End Property

    Private _Texts() As String = {"Syntax error", "Division by zero", "Unbalanced parentheses", "Invalid character"}
    Private _Formular As String = ""
    Private _Result As Double
    Private _IsError As Boolean
    Private _ErrorText As String = ""
    ' parser state
    Private _s As String
    Private _p As Integer

    Private Class ParseError
      Inherits Exception
      Public ReadOnly Index As Integer
      Public Sub New(ByVal index As Integer)
        Me.Index = index
      End Sub
    End Class

    Public Property ErrorExceptionText(ByVal index As Integer) As String
      Get
        Return _Texts(index)
      End Get
      Set(ByVal value As String)
        _Texts(index) = value
      End Set
    End Property

    ''' <summary>Setting the formula evaluates it.</summary>
    Public Property Formular() As String
      Get
        Return _Formular
      End Get
      Set(ByVal value As String)
        _Formular = If(value, "")
        Evaluate()
      End Set
    End Property

    Public ReadOnly Property Result() As Double
      Get
        Return _Result
      End Get
    End Property

    Public ReadOnly Property IsError() As Boolean
      Get
        Return _IsError
      End Get
    End Property

    ''' <summary>The error text of the last formula ("" when it was evaluated).</summary>
    Public ReadOnly Property ErrorText() As String
      Get
        Return _ErrorText
      End Get
    End Property

    Private Sub Evaluate()
      _IsError = False
      _ErrorText = ""
      Try
        _s = _Formular.Replace(" ", "").Replace(vbTab, "")
        _p = 0
        If _s = "" Then Throw New ParseError(0)
        Dim depth As Integer = 0, minDepth As Integer = 0
        For Each c As Char In _s
          If "0123456789.,+-*/^()".IndexOf(c) < 0 Then Throw New ParseError(3)
          If c = "("c Then depth += 1
          If c = ")"c Then depth -= 1
          minDepth = Math.Min(minDepth, depth)
        Next
        If depth <> 0 OrElse minDepth < 0 Then Throw New ParseError(2)
        Dim v As Double = Expr()
        If _p < _s.Length Then Throw New ParseError(0)
        If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Throw New ParseError(1)
        _Result = v
      Catch ex As ParseError
        _Result = 0
        _IsError = True
        _ErrorText = _Texts(ex.Index)
        MessageBox.Show(_ErrorText & " : """ & _Formular & """", Language.Obj.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End Sub

    Private Function Peek() As Char
      If _p < _s.Length Then Return _s(_p)
      Return ControlChars.NullChar
    End Function

    ' expr := term { (+|-) term }
    Private Function Expr() As Double
      Dim v As Double = Term()
      Do
        Select Case Peek()
          Case "+"c : _p += 1 : v += Term()
          Case "-"c : _p += 1 : v -= Term()
          Case Else : Return v
        End Select
      Loop
    End Function

    ' term := unary { (*|/) unary }
    Private Function Term() As Double
      Dim v As Double = Unary()
      Do
        Select Case Peek()
          Case "*"c : _p += 1 : v *= Unary()
          Case "/"c
            _p += 1
            Dim d As Double = Unary()
            If d = 0 Then Throw New ParseError(1)
            v /= d
          Case Else : Return v
        End Select
      Loop
    End Function

    ' unary := (-|+) unary | power
    Private Function Unary() As Double
      Select Case Peek()
        Case "-"c : _p += 1 : Return -Unary()
        Case "+"c : _p += 1 : Return Unary()
        Case Else : Return Power()
      End Select
    End Function

    ' power := primary [ ^ unary ]   (right associative)
    Private Function Power() As Double
      Dim v As Double = Primary()
      If Peek() = "^"c Then
        _p += 1
        v = Math.Pow(v, Unary())
      End If
      Return v
    End Function

    ' primary := number | ( expr )
    Private Function Primary() As Double
      Dim c As Char = Peek()
      If c = "("c Then
        _p += 1
        Dim v As Double = Expr()
        If Peek() <> ")"c Then Throw New ParseError(0)
        _p += 1
        Return v
      End If
      Dim start As Integer = _p
      Dim points As Integer = 0
      Do While _p < _s.Length AndAlso (Char.IsDigit(_s(_p)) OrElse _s(_p) = "."c OrElse _s(_p) = ","c)
        If Not Char.IsDigit(_s(_p)) Then points += 1
        _p += 1
      Loop
      Dim num As String = _s.Substring(start, _p - start)
      If num.Replace(".", "").Replace(",", "") = "" OrElse points > 1 Then Throw New ParseError(0)
      Return Double.Parse(num.Replace(","c, "."c), NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture)
    End Function

  End Class

End Namespace
