' Base result for one partial check: an existence flag, an action and a capacity stored in newtons
' but read divided by 1000, an exploitation value and a pass status. Subclasses add an orientation
' or reinforcement bar data. Setting Action to 15000 and reading it back returns 15.
Namespace HCC
Public Class PartResults_OutResult
    Private _Exists As Boolean = False
    Public Property Exists() As Boolean
        Get
            Return _Exists
        End Get
        Set(ByVal Value As Boolean)
            _Exists = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter takes newtons and the getter returns thousandths, so copying a value from the
    ''' getter back into the setter shrinks it by a factor of 1000.
    ''' </summary>
    Private _Action As Double '[N]
    Public Property Action() As Double
        '[kN]
        Get
            Return _Action / 1000
        End Get
        Set(ByVal Value As Double)
            _Action = Value
        End Set
    End Property
    Private _Capacity As Double '[N]
    Public Property Capacity() As Double
        '[kN]
        Get
            Return _Capacity / 1000
        End Get
        Set(ByVal Value As Double)
            _Capacity = Value
        End Set
    End Property
    Private _Exploitation As Double
    Public Property Exploitation() As Double
        Get
            Return _Exploitation
        End Get
        Set(ByVal Value As Double)
            _Exploitation = Value
        End Set
    End Property
    Private _Status As Boolean
    Public Property Status() As Boolean
        Get
            Return _Status
        End Get
        Set(ByVal Value As Boolean)
            _Status = Value
        End Set
    End Property
End Class

Public Class PartResults_WithOrientation
    Inherits PartResults_OutResult
    Public Orientation As String
End Class

Public Class PartResults_OutResult_WITH_Reinforcement
    Inherits PartResults_OutResult
    Public Count As Integer
    Public Diameter As Double
    Public Length As Double
End Class

''' <summary>
''' Inherits orientation through PartResults_WithOrientation, then adds bar diameter and length.
''' </summary>
Public Class PartResults_OutResult_BackingReinforcement
    Inherits PartResults_WithOrientation
    Public Diameter As Double
    Public Length As Double
End Class
End Namespace
