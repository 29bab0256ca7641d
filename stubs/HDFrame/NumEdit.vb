' Stand-in for the maker's HDFrame library (not available): NumEdit, the numeric edit box of the input forms.
' Value is the text. Text the user changed is accepted on leaving only as a number (current culture, as the
' callers read it with CDbl/CInt) between Min and Max, a whole number for RangeValue.Anzahl; other input is
' refused and the text the box had on entering is put back. Values set by the program are not checked, and a
' box whose value is no number takes any text.
Imports System.ComponentModel
Imports System.Globalization

Namespace HDFrame

  Public Class NumEdit
    Inherits TextBox

    Public Enum RangeValue
      Anzahl
      [Decimal]
      Distance
      Force
      Prozent
      XYZ
    End Enum

    Private _Min As Integer = 0
    Private _Max As Integer = 100
    Private _Range As RangeValue = RangeValue.Decimal
    Private _LastGood As String = "0"

    ' A new box holds "0": frmInput's designer code reads b_NumEdit.Value (Convert.ToDouble) before it sets it.
    Public Sub New()
      Text = "0"
    End Sub

    <DefaultValue(0)> Public Property Min() As Integer
      Get
        Return _Min
      End Get
      Set(ByVal value As Integer)
        _Min = value
      End Set
    End Property

    <DefaultValue(100)> Public Property Max() As Integer
      Get
        Return _Max
      End Get
      Set(ByVal value As Integer)
        _Max = value
      End Set
    End Property

    Public Property RangeOfValue() As RangeValue
      Get
        Return _Range
      End Get
      Set(ByVal value As RangeValue)
        _Range = value
      End Set
    End Property

    Public Property Value() As String
      Get
        Return Text
      End Get
      Set(ByVal value As String)
        ' The designers write decimals with a comma ("0,3"): a number is shown in this culture's format.
        Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim d As Double
        If value IsNot Nothing AndAlso _Range <> RangeValue.Anzahl AndAlso Double.TryParse(value.Replace(",", sep).Replace(".", sep), NumberStyles.Float, CultureInfo.CurrentCulture, d) Then value = value.Replace(",", sep).Replace(".", sep)
        Text = value
        _LastGood = Text
      End Set
    End Property

    ''' <summary>True when s is a number of the box's kind within Min..Max.</summary>
    Public Function IsValid(ByVal s As String) As Boolean
      Dim d As Double
      If _Range = RangeValue.Anzahl Then
        Dim n As Integer
        If Not Integer.TryParse(s.Trim, NumberStyles.Integer, CultureInfo.CurrentCulture, n) Then Return False
        d = n
      ElseIf Not Double.TryParse(s.Trim, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then
        Return False
      End If
      Return d >= _Min AndAlso d <= _Max
    End Function

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
      _LastGood = Text
      MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
      ' A box whose value is no number (the position's name and comment) takes any text.
      If Text <> _LastGood AndAlso IsValid(_LastGood) Then
        If IsValid(Text) Then
          _LastGood = Text
        Else
          Text = _LastGood
        End If
      End If
      MyBase.OnValidating(e)
    End Sub

  End Class

End Namespace
