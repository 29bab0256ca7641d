Namespace HCC
  ''' <summary>
  ''' Values and helpers that the forms and the calculation name unqualified or through Imports HCC.HCCGlobal.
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

    ''' <summary>
    ''' Called before a grid's table style is replaced: Mono's grid keeps the replaced style's edit
    ''' box on it, showing the old text over the rows read again (ending the edit does not hide a
    ''' box opened while the form was hidden).
    ''' </summary>
    Public Sub HideEditBox(ByVal Grid As DataGrid)
      If Grid.TableStyles.Count > 0 Then CType(Grid.TableStyles(0).GridColumnStyles(Grid.CurrentCell.ColumnNumber), DataGridTextBoxColumn).TextBox.Hide()
    End Sub
  End Module
End Namespace
