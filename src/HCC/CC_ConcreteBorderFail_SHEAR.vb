' Collects the inputs and intermediate values of one concrete edge-failure shear check: an
' orientation string, dimensions in mm, strength in N/mm2, areas, psi factors and three forces.
' Each force is stored in newtons in a public backing field and read through a property that
' divides by 1000, so writing 12500 reads back as 12.5.
Namespace HCC
Public Class CC_ConcreteBorderFail_SHEAR
    Public Exists As Boolean = False
    Public Orientation As String

    Public l_f As Double        '[mm]
    Public d_nom As Double      '[mm]
    Public c_1 As Double        '[mm]
    Public f_cc As Double       '[N/mm2]
    ''' <summary>
    ''' The public backing field exposes the raw newton value, and the property below is the scaled
    ''' view of the same number.
    ''' </summary>
    Public _V_Rk_c0 As Double   '[N]
    Public Property V_Rk_c0() As Double
        Get
            'Betonausbruch bei randnaher Mehrfachverankerung - Querzug
            Return _V_Rk_c0 / 1000
        End Get
        Set(ByVal Value As Double)
            _V_Rk_c0 = Value
        End Set
    End Property

    Public A_c_V As Double      '[mm2]
    Public A_c_V0 As Double     '[mm2]
    Public psi_s_V As Double
    Public psi_h_V As Double
    Public psi_a_V As Double
    Public psi_ec_V As Double
    Public psi_ucr_V As Double
    Public gamma_M_c As Double

    'Betonausbruch Querbeanspruchung
    Public _V_R_ch As Double
    Public Property V_R_ch() As Double
        Get
            'Nachweis Betonventil - Querbeanspruchung
            Return _V_R_ch / 1000
        End Get
        Set(ByVal Value As Double)
            _V_R_ch = Value
        End Set
    End Property
    Public _V_S_dh As Double
    Public Property V_S_dh() As Double
        Get
            'Nachweis Betonventil - Querbeanspruchung
            Return _V_S_dh / 1000
        End Get
        Set(ByVal Value As Double)
            _V_S_dh = Value
        End Set
    End Property
End Class
End Namespace
