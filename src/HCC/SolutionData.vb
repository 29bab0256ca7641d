' Passes the assembly containing SolutionData to the StructureData base constructor.
Imports HDFrame.Data

Namespace HCC
Public Class SolutionData
    Inherits StructureData

    Public Sub New()
        MyBase.New(GetType(SolutionData).Assembly, "")
    End Sub

End Class
End Namespace
