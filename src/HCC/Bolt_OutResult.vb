' Typed collection of per-load-case results built on CollectionBase: items are kept in its untyped
' List and cast back to LoadCase_OutResult when read.
Namespace HCC
Public Class Bolt_OutResult

    Inherits CollectionBase

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so readers need no null check.
    ''' </summary>
    Private _Caption As String = String.Empty
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal Value As String)
            _Caption = Value
        End Set
    End Property

    Default Public Property Item(ByVal index As Integer) As LoadCase_OutResult
        Get
            Return CType(List(index), LoadCase_OutResult)
        End Get
        Set(ByVal Value As LoadCase_OutResult)
            List(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal objLoadCase_OutResult As LoadCase_OutResult)
        List.Add(objLoadCase_OutResult)
    End Sub
End Class
End Namespace
