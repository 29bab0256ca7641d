' Holds the inputs and results of a tension check on a single anchor near an edge: an orientation
' string, dimensions in mm, areas and psi factors. Its two forces are stored in newtons and read
' in thousands, so 4200 stored reads back as 4.2.
Namespace HCC
Public Class CC_localConcreteFail_edgenear_anchorage_PULL
    Public Exists As Boolean = False
    Public Orientation As String

    Public h_ef As Double       '[mm]
    Public f_cc As Double       '[N/mm2]
    Public A_c_Nb As Double     '[mm2]
    Public A_c_Nb0 As Double    '[mm2]
    Public c_1 As Double        'Kantenabstand
    Public d_1 As Double        'Dübeldurchmesser
    Public psi_s_Nb As Double
    Public psi_ec1_Nb As Double
    Public psi_ec2_Nb As Double
    Public gamma_M_c As Double

    'Betonausbruch Zug
    Public _N_R_cb As Double    '[N]
    Public Property N_R_cb() As Double
        Get
            'Betonausbruch bei randnahem Einzeldübel - Zug
            Return _N_R_cb / 1000
        End Get
        Set(ByVal Value As Double)
            _N_R_cb = Value
        End Set
    End Property
    Public _N_S_dg As Double    '[N]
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
End Namespace
