' Plain fields for a combined tension-shear check: tension and shear values, their combination,
' exploitation and status.
Namespace HCC
Public Class Pull_ShearPullInteraction
    Public Exists As Boolean = False

    Public N_Sdh As Double
    Public N_Rdh As Double
    Public N_S_D As Double

    Public V_Sdh As Double
    Public V_Rdh As Double
    Public V_S_D As Double

    Public N_V_S_D As Double

    Public Exploitation As Double
    Public Status As Boolean
End Class
End Namespace
