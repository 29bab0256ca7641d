' Plain data holder for one anchorage-length check: good and bad values for end anchorage, lapped
' bars and hooks, plus exploitation and pass status.
Namespace HCC
Public Class AnchorageLength
    Public Exists As Boolean = False

    Public ExistingLength As Double
    Public EndAnchorage_Good As Double
    Public EndAnchorage_Bad As Double

    Public LappedReinforcementBars_Good As Double
    Public LappedReinforcementBars_Bad As Double

    Public IsHook As Boolean = False
    Public HookReinforcementBars_Good As Double
    Public HookReinforcementBars_Bad As Double

    Public Exploitation As Double
    Public Status As Boolean
End Class
End Namespace
