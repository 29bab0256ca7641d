' Shows a modal dialog with three read-only grids over a parts list's Positions, Sum_HAB and
' Sum_HCC tables, and lets the user pick a selection type and then print or preview. Display binds
' the grids, keeps the PartsList and print document, then calls ShowDialog. The Load handler then
' restores the saved layout and selection and calls SetLanguage, which fills the header text
' arrays before rebuilding the table styles. Print and Preview write the radio choice back into
' the PartsList, and the caller reads DoPrint and the dialog result to learn how the dialog ended.
Imports System.Data.SqlClient
Imports System.Resources
Imports HDFrame

Namespace HCC
Partial Class frmPartsList

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#Region "Deklarationen"

  ''' <summary>
  ''' Declared WithEvents so EndPrint of the document passed to Display can close the dialog after
  ''' printing.
  ''' </summary>
  Private WithEvents _PrintDocument As Drawing.Printing.PrintDocument
  ''' <summary>
  ''' Shared language object; its Changed event re-runs SetLanguage so captions and grid headers
  ''' follow a language switch while the form is open.
  ''' </summary>
  Private WithEvents _Language As Language = Language.Obj

#End Region

#Region "Eigenschaften"
  Private _DoPrint As Boolean
  ''' <summary>
  ''' True only when the Print button (or toolbar print) ended the dialog; Preview leaves it False,
  ''' so the caller can tell the two OK results apart.
  ''' </summary>
  Public ReadOnly Property DoPrint() As Boolean
    Get
      DoPrint = _DoPrint
    End Get
  End Property


#End Region

#Region "Language"
  Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
    SetLanguage()
  End Sub

  ''' <summary>
  ''' Loads this form's strings by form name, fills the header arrays, clears the loaded strings,
  ''' and only then rebuilds the three table styles, because the styles copy header text from the
  ''' arrays at build time.
  ''' </summary>
  Private Sub SetLanguage()
    With _Language
      .Load(Me.Name)
      Me.Text = .GetString("Caption")

      Btn_Print.Text = .GetString("Btn_Print")
      Btn_PreView.Text = .GetString("Btn_PreView")
      Btn_Cancel.Text = .Btn_Cancel

      '*** DataGridPos ***
      DataGrid_Pos.CaptionText = .GetString("GridPos_Caption")
      Dim i As Integer
      ' The array has upper bound 5, so i runs 1 to 6 and reads keys GridPos_Col1 to GridPos_Col6
      ' into slots 0 to 5.
      For i = 1 To _GridPos_ColText.GetUpperBound(0) + 1
        _GridPos_ColText(i - 1) = .GetString("GridPos_Col" & i.ToString)
      Next

      '*** DataGridPos_HABSum ***
      DataGrid_HABSum.CaptionText = .GetString("GridSumHAB_Caption")
      Dim j As Integer
      For j = 1 To _GridSumHAB_ColText.GetUpperBound(0)
        _GridSumHAB_ColText(j - 1) = .GetString("GridSumHAB_Col" & j.ToString)
      Next

      '*** DataGridPos_HCCSum ***
      DataGrid_HCCSum.CaptionText = .GetString("GridSumHCC_Caption")
      Dim k As Integer
      For k = 1 To _GridSumHAB_ColText.GetUpperBound(0)
        _GridSumHCC_ColText(k - 1) = .GetString("GridSumHCC_Col" & k.ToString)
      Next

      lbl_Select.Text = .GetString("lbl_Select")
      RBtn_HAB_HCC.Text = .GetString("RBtn_HAB_HCC")
      RBtn_HAB.Text = .GetString("RBtn_HAB")
      RBtn_HCC.Text = .GetString("RBtn_HCC")

      .Clear()
    End With

    DataCreateTableStyle_Pos()
    DataCreateTableStyle_HABSum()
    DataCreateTableStyle_HCCSum()

  End Sub

  ''' <summary>
  ''' Header texts per grid, indexed in the same order the table style builders add their columns.
  ''' </summary>
  Private _GridPos_ColText(5) As String
  Private _GridSumHAB_ColText(2) As String
  Private _GridSumHCC_ColText(2) As String

#End Region

#Region "Display"
  Private _PList As PartsList
  ''' <summary>
  ''' Must be the way the form is shown, because the Load handler reads and writes _PList and would
  ''' fail if it were never set.
  ''' </summary>
  Public Function Display(ByVal PList As PartsList, ByVal PrintDoc As Drawing.Printing.PrintDocument) As DialogResult
    Dim DataView As New DataView(PList.Ds.Tables("Positions"))
    DataView.AllowEdit = False
    DataView.AllowNew = False
    DataGrid_Pos.DataSource = DataView

    Dim DataView_HABSum As New DataView(PList.Ds.Tables("Sum_HAB"))
    DataView_HABSum.AllowEdit = False
    DataView_HABSum.AllowNew = False
    DataGrid_HABSum.DataSource = DataView_HABSum

    Dim DataView_HCCSum As New DataView(PList.Ds.Tables("Sum_HCC"))
    DataView_HCCSum.AllowEdit = False
    DataView_HCCSum.AllowNew = False
    DataGrid_HCCSum.DataSource = DataView_HCCSum

    ' Print and Preview are enabled only when the Positions view has at least one row.
    Btn_Print.Enabled = DataView.Count > 0
    Btn_PreView.Enabled = DataView.Count > 0

    _PList = PList
    PrintPreviewControl1.Document = PrintDoc
    _PrintDocument = PrintDoc

    ' Returns whatever DialogResult the Cancel, Print/EndPrint or Preview paths set before
    ' closing.
    Display = ShowDialog()

  End Function

  ''' <summary>
  ''' MappingName must equal the DataTable name for the grid to apply this style; the final loop
  ''' finds the style again by that same name.
  ''' </summary>
  Private Sub DataCreateTableStyle_Pos()
    Dim ts As New DataGridTableStyle
    ts.MappingName = "Positions"
    ts.RowHeadersVisible = False
    ts.GridLineColor = Color.RoyalBlue
    ts.HeaderBackColor = Color.RoyalBlue
    ts.HeaderForeColor = Color.White

    Dim tc As DataGridTextBoxColumn

    'Pos
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "Pos"
      .HeaderText = _GridPos_ColText(0)
    End With
    ts.GridColumnStyles.Add(tc)

    'Anz
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "Anz"
      .HeaderText = _GridPos_ColText(1)
    End With
    ts.GridColumnStyles.Add(tc)

    'HABTyp
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "HABTyp"
      .HeaderText = _GridPos_ColText(2)
    End With
    ts.GridColumnStyles.Add(tc)

    'HCCTyp
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "HCCTyp"
      .HeaderText = _GridPos_ColText(3)
    End With
    ts.GridColumnStyles.Add(tc)

    'Count
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "Count"
      .HeaderText = _GridPos_ColText(4)
    End With
    ts.GridColumnStyles.Add(tc)

    'Sum
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "Sum"
      .HeaderText = _GridPos_ColText(5)
    End With
    ts.GridColumnStyles.Add(tc)

    ' Clearing first lets a language change replace the style instead of adding a second one with
    ' the same mapping name.
    DataGrid_Pos.TableStyles.Clear()
    DataGrid_Pos.TableStyles.Add(ts)

    'change cætera
    Dim Col As DataGridColumnStyle
    ' Centres every column and gives each a fixed width of 100 after all columns are added.
    For Each Col In DataGrid_Pos.TableStyles("Positions").GridColumnStyles
      With Col
        .Alignment = HorizontalAlignment.Center
        .Width = 100
      End With
    Next
  End Sub

  ''' <summary>
  ''' Same pattern as the Positions style, but only the Count and HABTyp columns are shown.
  ''' </summary>
  Private Sub DataCreateTableStyle_HABSum()
    Dim ts As New DataGridTableStyle
    ts.MappingName = "Sum_HAB"
    ts.RowHeadersVisible = False
    ts.GridLineColor = Color.RoyalBlue
    ts.HeaderBackColor = Color.RoyalBlue
    ts.HeaderForeColor = Color.White

    Dim tc As DataGridTextBoxColumn

    'Count
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "Count"
      .HeaderText = _GridSumHAB_ColText(0)
    End With
    ts.GridColumnStyles.Add(tc)

    'HABTyp
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "HABTyp"
      .HeaderText = _GridSumHAB_ColText(1)
    End With
    ts.GridColumnStyles.Add(tc)


    DataGrid_HABSum.TableStyles.Clear()
    DataGrid_HABSum.TableStyles.Add(ts)

    'change cætera
    Dim Col As DataGridColumnStyle
    For Each Col In DataGrid_HABSum.TableStyles("Sum_HAB").GridColumnStyles
      With Col
        .Alignment = HorizontalAlignment.Center
        .Width = 100
      End With
    Next
  End Sub
  ''' <summary>
  ''' Same pattern for the HCC sums, showing Count and HCCTyp.
  ''' </summary>
  Private Sub DataCreateTableStyle_HCCSum()
    Dim ts As New DataGridTableStyle
    ts.MappingName = "Sum_HCC"
    ts.RowHeadersVisible = False
    ts.GridLineColor = Color.RoyalBlue
    ts.HeaderBackColor = Color.RoyalBlue
    ts.HeaderForeColor = Color.White

    Dim tc As DataGridTextBoxColumn

    'Count
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "Count"
      .HeaderText = _GridSumHCC_ColText(0)
    End With
    ts.GridColumnStyles.Add(tc)

    'HCCTyp
    tc = New DataGridTextBoxColumn
    With tc
      .MappingName = "HCCTyp"
      .HeaderText = _GridSumHCC_ColText(1)
    End With
    ts.GridColumnStyles.Add(tc)


    DataGrid_HCCSum.TableStyles.Clear()
    DataGrid_HCCSum.TableStyles.Add(ts)

    'change cætera
    Dim Col As DataGridColumnStyle
    For Each Col In DataGrid_HCCSum.TableStyles("Sum_HCC").GridColumnStyles
      With Col
        .Alignment = HorizontalAlignment.Center
        .Width = 100
      End With
    Next
  End Sub

  Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
    Me.Close()
    Me.DialogResult = DialogResult.Cancel
  End Sub

  Private Sub frmPartsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '*** Position ***
    Left = Setting.GetValue(Name, "Left", Left)
    Top = Setting.GetValue(Name, "Top", Top)
    Height = Setting.GetValue(Name, "Height", Size.Height)
    Width = Setting.GetValue(Name, "Width", Size.Width)

    DataGrid_Pos.Height = CInt(Setting.GetValue(Name, "Splitter_H", DataGrid_Pos.Height))
    DataGrid_HABSum.Height = CInt(Setting.GetValue(Name, "Splitter_H2", DataGrid_HABSum.Height))

    ' The stored name is parsed case-insensitively back into the enum, defaulting to HAB_HCC; a
    ' stored string that is not an enum name makes Parse throw.
    _PList.SelectTyp = CInt([Enum].Parse(GetType(PartsList.eSelectTyp), CType(Setting.GetValue(Name, "SelectTyp", PartsList.eSelectTyp.HAB_HCC.ToString), String), True))
    Select Case _PList.SelectTyp
      Case PartsList.eSelectTyp.HAB_HCC
        RBtn_HAB_HCC.Checked = True
      Case PartsList.eSelectTyp.HCC
        RBtn_HCC.Checked = True
      Case PartsList.eSelectTyp.HAB
        RBtn_HAB.Checked = True
    End Select

    ' Runs after the selection is restored so the grid styles and captions are built once the form
    ' is loading.
    Call SetLanguage()
  End Sub

  Private Sub frmPartsList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' Layout is saved only in the normal window state, so maximised or minimised bounds never
    ' overwrite the saved ones.
    If WindowState = FormWindowState.Normal Then
      '*** Position ***
      Setting.SetValue(Name, "Left", Left.ToString)
      Setting.SetValue(Name, "Top", Top.ToString)
      Setting.SetValue(Name, "Height", Height.ToString)
      Setting.SetValue(Name, "Width", Width.ToString)

      Setting.SetValue(Name, "Splitter_H", DataGrid_Pos.Size.Height.ToString)
      Setting.SetValue(Name, "Splitter_H2", DataGrid_HABSum.Size.Height.ToString)
      Setting.SetValue(Name, "SelectTyp", _PList.SelectTyp.ToString)
    End If
  End Sub

  ''' <summary>
  ''' Handles both buttons; the sender decides the path, which is why the toolbar passes the
  ''' matching button object.
  ''' </summary>
  Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click, Btn_PreView.Click
    If RBtn_HAB_HCC.Checked Then
      _PList.SelectTyp = PartsList.eSelectTyp.HAB_HCC
    ElseIf RBtn_HAB.Checked Then
      _PList.SelectTyp = PartsList.eSelectTyp.HAB
    ElseIf RBtn_HCC.Checked Then
      _PList.SelectTyp = PartsList.eSelectTyp.HCC
    End If

    ' On Print, invalidating the preview control makes it render the print document again; its
    ' EndPrint handler then restores the cursor and closes with OK.
    _DoPrint = sender Is Btn_Print
    If _DoPrint Then
      Cursor.Current = Cursors.WaitCursor
      PrintPreviewControl1.Visible = True
      PrintPreviewControl1.InvalidatePreview()
    Else
      ' Preview does no rendering here and closes at once with OK and DoPrint False.
      Me.DialogResult = DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub _PrintDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _PrintDocument.EndPrint
    Cursor.Current = Cursors.Default

    DialogResult = DialogResult.OK
    Close()
  End Sub

  Private Sub frmPartsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        ' F1 opens the help file named by the current language.
        Help.ShowHelp(Me, _Language.HelpFile, CType(15, HelpNavigator), 4000)
    End Select
  End Sub

#End Region

#Region "Toolbar Printcutom"
  Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
    ' Buttons are told apart by their Tag text; an unknown tag does nothing, and a button with no
    ' Tag would throw on ToString.
    Select Case e.Button.Tag.ToString
      Case "TBB_Back"
        Btn_Cancel_Click(Btn_Cancel, e)
      Case "TBB_Print"
        Btn_Print_Click(Btn_Print, e)
      Case "TBB_PreView"
        Btn_Print_Click(Btn_PreView, e)
    End Select
  End Sub

#End Region


End Class
End Namespace
