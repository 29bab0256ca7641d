' Defines a shared set of concrete-failure inputs (depth, strength, areas, spacings, psi factors,
' safety factor) and two subclasses that each add their own forces. Each force is kept in newtons
' in a public backing field and read through a property that divides by 1000. LoadCase_OutResult
' holds one tension instance and one shear instance, and both start with Exists False.
Namespace HCC
Public Class CC_ConcreteFail
    Public Exists As Boolean = False
    Public h_ef As Double       '[mm]
    Public f_cc As Double       '[N/mm2]
    Public A_c_N As Double      '[mm2]
    Public A_c_N0 As Double     '[mm2]
    Public c_cr_N As Double     '[mm]
    Public S_cr_N As Double     '[mm]
    Public psi_s_N As Double
    Public psi_ec1_N As Double
    Public psi_ec2_N As Double
    Public psi_re_N As Double
    Public psi_ucr_N As Double
    Public gamma_M_c As Double
End Class

''' <summary>
''' Adds the edge distance c and three tension forces; each is read back in thousands, so 8000
''' stored reads as 8.
''' </summary>
Public Class CC_ConcreteFail_PULL
    Inherits CC_ConcreteFail

    Public c As Double                  '[mm]
    Public _N_Rk_c0 As Double           '[N]
    Public Property N_Rk_c0() As Double
        Get
            'Einfluss der Betongüte
            Return _N_Rk_c0 / 1000
        End Get
        Set(ByVal Value As Double)
            _N_Rk_c0 = Value
        End Set
    End Property
    Public _N_R_cg As Double            '[N]
    Public Property N_R_cg() As Double
        Get
            'Betonversagen bei zentrischer Zugbeanspruchung
            Return _N_R_cg / 1000
        End Get
        Set(ByVal Value As Double)
            _N_R_cg = Value
        End Set
    End Property
    Public _N_S_dg As Double            '[N]
    Public Property N_S_dg() As Double
        Get
            'Nachweis Betonkegelversagen bei Zugbeanspruchung
            Return _N_S_dg / 1000
        End Get
        Set(ByVal Value As Double)
            _N_S_dg = Value
        End Set
    End Property
End Class

Public Class CC_ConcreteFail_SHEAR
    Inherits CC_ConcreteFail

    Public _V_R_c1h As Double
    Public Property V_R_c1h() As Double
        Get
            'Abgeworfener Seitenteil bei Querbeanspruchung
            Return _V_R_c1h / 1000
        End Get
        Set(ByVal Value As Double)
            _V_R_c1h = Value
        End Set
    End Property
    Public _V_S_dh As Double
    Public Property V_S_dh() As Double
        Get
            'Abgeworfener Seitenteil bei Querbeanspruchung
            Return _V_S_dh / 1000
        End Get
        Set(ByVal Value As Double)
            _V_S_dh = Value
        End Set
    End Property
    'Nachweis Betonkegelversagen bei Querbeanspruchung
    Public c As Double = -1
End Class
End Namespace
