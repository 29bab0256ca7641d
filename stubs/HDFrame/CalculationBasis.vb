' Stand-in for the maker's HDFrame library (not available): CalculationBasis, the base of
' HCC.CalHCC. Calculation() runs the derived class's ClassCalculation and then tells the
' views through IsCalculated that new results are there.
Namespace HDFrame
  Public Class CalculationBasis

    Public Event IsCalculated()

    Public Sub Calculation()
      ClassCalculation()
      RaiseEvent IsCalculated()
    End Sub

    Protected Overridable Sub ClassCalculation()
    End Sub

  End Class
End Namespace
