' Aggregates every partial check result for one load case. The tension side covers steel,
' pull-out, edge breakout, concrete with and without reinforcement, and anchorage length. The
' shear side covers steel, the turned-away side, the concrete edge and backing reinforcement,
' followed by bending, the tension-shear interaction and an overall status. Each part is created
' with the object and exposed read-only, so callers fill it in place instead of replacing it, and
' every part starts with Exists False. Bolt_OutResult collects one of these per load case.
Namespace HCC
Public Class LoadCase_OutResult

    ''' <summary>
    ''' Created with the object, so the getter never returns Nothing and repeated reads give the
    ''' same instance.
    ''' </summary>
    Private _Reinforcement As New PartResults_OutResult
    Public ReadOnly Property Reinforcement() As PartResults_OutResult
        Get
            Return _Reinforcement
        End Get
    End Property

    Private _PULL_SteelBreakdown As New PartResults_OutResult
    Public ReadOnly Property PULL_SteelBreakdown() As PartResults_OutResult
        Get
            Return _PULL_SteelBreakdown
        End Get
    End Property

    Private _PULL_PullOut As New PartResults_OutResult
    Public ReadOnly Property PULL_PullOut() As PartResults_OutResult
        Get
            Return _PULL_PullOut
        End Get
    End Property

    ''' <summary>
    ''' Uses the orientation-carrying result type; the CC_ object that follows holds the detailed
    ''' values for the same edge check.
    ''' </summary>
    Private _PULL_localConcreteFail_edgenear_anchorage As New PartResults_WithOrientation
    Public ReadOnly Property PULL_localConcreteFail_edgenear_anchorage() As PartResults_WithOrientation
        Get
            Return _PULL_localConcreteFail_edgenear_anchorage
        End Get
    End Property

    Private _PULL_CC_localConcreteFail_edgenear_anchorage As New CC_localConcreteFail_edgenear_anchorage_PULL
    Public ReadOnly Property PULL_CC_localConcreteFail_edgenear_anchorage() As CC_localConcreteFail_edgenear_anchorage_PULL
        Get
            Return _PULL_CC_localConcreteFail_edgenear_anchorage
        End Get
    End Property

    Private _PULL_ConcreteFail_WITHOUT_Reinforcement As New PartResults_OutResult
    Public ReadOnly Property PULL_ConcreteFail_WITHOUT_Reinforcement() As PartResults_OutResult
        Get
            Return _PULL_ConcreteFail_WITHOUT_Reinforcement
        End Get
    End Property

    ''' <summary>
    ''' Uses the reinforcement-aware result type, which adds bar count, diameter and length to the
    ''' usual action and capacity.
    ''' </summary>
    Private _PULL_ConcreteFail_WITH_Reinforcement As New PartResults_OutResult_WITH_Reinforcement
    Public ReadOnly Property PULL_ConcreteFail_WITH_Reinforcement() As PartResults_OutResult_WITH_Reinforcement
        Get
            Return _PULL_ConcreteFail_WITH_Reinforcement
        End Get
    End Property

    Private _PULL_Concrete As New PartResults_OutResult
    Public ReadOnly Property PULL_Concrete() As PartResults_OutResult
        Get
            Return _PULL_Concrete
        End Get
    End Property

    Private _PULL_CC_ConcreteFail_PULL As New CC_ConcreteFail_PULL
    Public ReadOnly Property PULL_CC_ConcreteFail_PULL() As CC_ConcreteFail_PULL
        Get
            Return _PULL_CC_ConcreteFail_PULL
        End Get
    End Property

    ''' <summary>
    ''' Anchorage-length values are raw public fields with no divide-by-1000 getter, unlike the
    ''' PartResults parts.
    ''' </summary>
    Private _PULL_AnchorageLength As New AnchorageLength
    Public ReadOnly Property PULL_AnchorageLength() As AnchorageLength
        Get
            Return _PULL_AnchorageLength
        End Get
    End Property


    Private _SHEAR_SteelBreakdown As New PartResults_OutResult
    Public ReadOnly Property SHEAR_SteelBreakdown() As PartResults_OutResult
        Get
            Return _SHEAR_SteelBreakdown
        End Get
    End Property

    Private _SHEAR_ConcreteFail_TurnedAwaySide As New PartResults_OutResult
    Public ReadOnly Property SHEAR_ConcreteFail_TurnedAwaySide() As PartResults_OutResult
        Get
            Return _SHEAR_ConcreteFail_TurnedAwaySide
        End Get
    End Property

    Private _SHEAR_CC_ConcreteFail As New CC_ConcreteFail_SHEAR
    Public ReadOnly Property SHEAR_CC_ConcreteFail() As CC_ConcreteFail_SHEAR
        Get
            Return _SHEAR_CC_ConcreteFail
        End Get
    End Property

    ''' <summary>
    ''' The backing-reinforcement type inherits orientation and adds bar diameter and length.
    ''' </summary>
    Private _SHEAR_BackingReinforcement As New PartResults_OutResult_BackingReinforcement
    Public ReadOnly Property SHEAR_BackingReinforcement() As PartResults_OutResult_BackingReinforcement
        Get
            Return _SHEAR_BackingReinforcement
        End Get
    End Property

    Private _SHEAR_ConcreteBorderFail As New PartResults_WithOrientation
    Public ReadOnly Property SHEAR_ConcreteBorderFail() As PartResults_WithOrientation
        Get
            Return _SHEAR_ConcreteBorderFail
        End Get
    End Property

    Private _SHEAR_CC_ConcreteBorderFail As New CC_ConcreteBorderFail_SHEAR
    Public ReadOnly Property SHEAR_CC_ConcreteBorderFail() As CC_ConcreteBorderFail_SHEAR
        Get
            Return _SHEAR_CC_ConcreteBorderFail
        End Get
    End Property

    ''' <summary>
    ''' Bending ratios live in a plain field-based type rather than PartResults_OutResult, so no
    ''' unit scaling applies to them.
    ''' </summary>
    Private _Bending As New BendingValues
    Public ReadOnly Property Bending() As BendingValues
        Get
            Return _Bending
        End Get
    End Property

    'Kombinations-Nachweis N/V unter Berücksichtigung der Hebelarme
    Private _Pull_ShearPull_Interaction As New Pull_ShearPullInteraction
    ''' <summary>
    ''' Combined tension-shear check; it carries its own Exploitation and Status next to those of
    ''' the other parts.
    ''' </summary>
    Public ReadOnly Property Pull_ShearPull_Interaction() As Pull_ShearPullInteraction
        Get
            Return _Pull_ShearPull_Interaction
        End Get
    End Property

    ''' <summary>
    ''' Overall load-case verdict set by callers; nothing here derives it from the parts' Status
    ''' values.
    ''' </summary>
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
End Namespace
