Namespace HCC
  ''' <summary>
  ''' The choices of frmPrintOptions: which parts of the report PageResult prints and how.
  ''' </summary>
  Public Class PrintOption
    Public Input As Boolean = True
    Public Statics As Boolean = True
    ''' <summary>Details of the decisive load case only (else of all load cases).</summary>
    Public DeterminantLoadCase As Boolean = True
    Public AllLoadCases As Boolean = False
    Public Graphic As Boolean = True
    Public RegularDrawing As Boolean = False
    Public OptimizedForFax As Boolean = False
    Public ColorBlackWhite As Boolean = False
  End Class
End Namespace
