' Plain data holder for a bending check's ratios, exploitation and pass status.
Namespace HCC
Public Class BendingValues
    Public Exists As Boolean = False
    Public N_Sd__N_Rd_S As Double
    Public M_Sd__M_Rd_S As Double
    Public N_M_S_D As Double
    Public Exploitation As Double
    Public Status As Boolean
End Class
End Namespace
