Namespace HCC
  ''' <summary>
  ''' Values that the forms and the calculation name unqualified or through Imports HCC.HCCGlobal.
  ''' </summary>
  Public Module HCCGlobal
    ''' <summary>
    ''' Width in pixels of the status table in the result pane (frmResult.NewTable): 13 columns.
    ''' </summary>
    Public Const Table_Width As Integer = 13 * 40

    ''' <summary>
    ''' The program folder, ending with the path separator (see [Global].StartupPath).
    ''' </summary>
    Public ReadOnly Property StartupPath() As String
      Get
        Return [Global].StartupPath
      End Get
    End Property
  End Module
End Namespace
