' Dialog where the user enters load rows (N, Vx, Vy, Mx, My, labelled L1, L2, …) in a grid and a
' list of combination formulas over those labels, then evaluates each formula once per load
' component into the Loads table. Display attaches a LoadCombi_Wizard_2 to the data element's
' loads and shows the form modally, and the Load event binds the grid to the wizard's rows and
' fills the list from its stored formulas. Check_Formula tests formulas when they are added and
' again on OK. On OK, CreateLoads puts each row's values in place of its label and runs the shared
' ADFormularParser. Only a successful OK writes a clone of the edited wizard back to the data
' element and returns DialogResult.OK.
Option Strict On
Option Explicit On 

Imports System.Globalization
Imports HCC.CalHCC
Imports HCC.LoadBasis
Imports HDFrame.ADFormularParser
Imports HDFrame.Language
Imports HDFrame.ProjectClass
Namespace HCC
Public Class frmLoadCaseWizard_2
    Inherits System.Windows.Forms.Form

    Private _Calculation As CalHCC
    Private _DataElement As Data_Element
    ''' <summary>
    ''' Index of the list item being dragged, recorded by ListBox1_MouseMove and reset to -1 after
    ''' each drop; -1 means no drag is in progress.
    ''' </summary>
    Private _SelectedIndex As Integer = -1
    ''' <summary>
    ''' Shared language object; its Changed event re-applies all captions through SetLanguage.
    ''' </summary>
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
    ''' <summary>
    ''' Result rows built by CreateLoads, one per formula; the caller reads them through Loads after
    ''' the dialog returns OK.
    ''' </summary>
    Private _Loads As New DataLoadTable
    ''' <summary>
    ''' Read once from the current culture when the form is created; ColumnTextBox_KeyPress puts it
    ''' in place of a typed comma or period.
    ''' </summary>
    Private _NumberDecimalSeparator As Char = CChar(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
    ''' <summary>
    ''' Working wizard holding the grid rows (Loads) and the formula strings (TSF); Display must set
    ''' it before the form loads, since the Load event reads it.
    ''' </summary>
    Private _Wizard As LoadCombi_Wizard_2
    ''' <summary>
    ''' Three message texts, indices 0 to 2: unreadable formula or unknown label, duplicate formula,
    ''' and the delete-row question; SetLanguage fills them from msgText_1 to msgText_3.
    ''' </summary>
    Private _msgtxt(2) As String

#Region "Listbox Drag-And-Drop Helper Class"

    ''' <summary>
    ''' Carries one formula string in ListBox1; because the type is private, ListBox1_DragDrop can
    ''' accept only items dragged from this list.
    ''' </summary>
    Private Class ListBoxItem

        Public Sub New()

        End Sub

        Public Sub New(ByVal Text As String)
            _Text = Text
        End Sub

        Private _Text As String

        ' The ToString method controls how the listbox displays
        ' items.
        Public Overrides Function ToString() As String
            Return _Text

        End Function


    End Class

#End Region
    
#Region "Properties"

    Public ReadOnly Property Loads() As DataLoadTable
        Get
            Return _Loads
        End Get
    End Property

#End Region

#Region "Language"

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed

        SetLanguage()

    End Sub

    ''' <summary>
    ''' Captions come from two string sets in turn: the form's own set, found by the form name, then
    ''' the General set for the common buttons. Each GetString reads the set loaded last, so the
    ''' order of Load and Clear calls matters.
    ''' </summary>
    Private Sub SetLanguage()

        With _Language
            .Load(Me.Name)

            Me.Text = .GetString("Caption")


            Btn_Insert.Text = .GetString("Btn_Insert")
            Btn_BeforeInsert.Text = .GetString("Btn_BeforeInsert")
            Btn_Edit.Text = .GetString("Btn_Edit")
            Btn_Delete.Text = .GetString("Btn_Delete")

            ' Fills every slot of _msgtxt, so message boxes have text once this has run.
            For i As Integer = 0 To _msgtxt.GetUpperBound(0)
                _msgtxt(i) = .GetString("msgText_" & (i + 1).ToString)
            Next

            .Clear()
            .Load("General")
            Btn_OK.Text = .GetString("OK")
            Btn_Cancel.Text = .GetString("Cancel")
            Btn_Help.Text = .GetString("Help")

            .Clear()

        End With
    End Sub

#End Region
    
    ''' <summary>
    ''' Makes sure the data element's loads carry a LoadCombi_Wizard_2 and shows the form modally. A
    ''' wizard of any other type, or none, is replaced by a new one, which _Wizard then refers to
    ''' directly; an existing one of this type is cloned, and _Wizard is the clone. The result is
    ''' DialogResult.OK only when Btn_OK_Click completes, otherwise Cancel.
    ''' </summary>
    Public Overloads Function Display(ByVal Calculation As CalHCC, _
                                      ByRef DataElement As Data_Element) As System.Windows.Forms.DialogResult

        
        _Calculation = Calculation
        _DataElement = DataElement

        If TypeOf CType(DataElement.Loads, LoadBasis).LoadCombiWizard Is LoadCombi_Wizard_2 Then
        Else
            CType(DataElement.Loads, LoadBasis).LoadCombiWizard = Nothing
        End If

        If CType(DataElement.Loads, LoadBasis).LoadCombiWizard Is Nothing Then
            CType(DataElement.Loads, LoadBasis).LoadCombiWizard = New LoadCombi_Wizard_2
            _Wizard = DirectCast(CType(DataElement.Loads, LoadBasis).LoadCombiWizard, HCC.LoadCombi_Wizard_2)
        Else
            _Wizard = DirectCast(CType(DataElement.Loads, LoadBasis).LoadCombiWizard.Clone, LoadCombi_Wizard_2)
        End If

        Return Me.ShowDialog()

    End Function

    ''' <summary>
    ''' Builds the grid's table style: a read-only label column followed by N, Vx, Vy, Mx and My,
    ''' all shown with two decimals and all sharing the same text-box key handlers. It is rebuilt
    ''' after each row change so the grid shows the new rows and labels.
    ''' </summary>
    Private Sub DataCreateTableStyle()
        Dim myBoolColumn As DataGridTextBoxColumn

        Dim ts As New DataGridTableStyle
        ' A DataGrid bound to a list matches a table style by the list's type name, here without
        ' the namespace prefix.
        ts.MappingName = _Wizard.Loads.GetType.ToString.Replace("HCC.", "")
        ts.RowHeadersVisible = False
        ts.GridLineColor = Color.RoyalBlue
        ts.HeaderBackColor = Color.RoyalBlue
        ts.HeaderForeColor = Color.White

        myBoolColumn = New DataGridTextBoxColumn

        With myBoolColumn
            ' Label column (L1, L2, …), written by Btn_AddRow_Click and not editable in the grid.
            .MappingName = "Commend"
            .HeaderText = ""
            .Width = 75
            .Alignment = HorizontalAlignment.Center
            .ReadOnly = True

            AddHandler .TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
            AddHandler .TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
            AddHandler .TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        End With

        
        Dim TB_N As New DataGridTextBoxColumn

        With TB_N
            .MappingName = "N"
            .HeaderText = "Nk"
            .Format = "0.00"
            .Width = 75
            .Alignment = HorizontalAlignment.Center

            AddHandler .TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
            AddHandler .TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
            AddHandler .TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        End With

        Dim TB_Vx As New DataGridTextBoxColumn

        With TB_Vx
            .MappingName = "Vx"
            .HeaderText = "Vx,k"
            .Format = "0.00"
            .Width = 75
            .Alignment = HorizontalAlignment.Center

            AddHandler .TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
            AddHandler .TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
            AddHandler .TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        End With

        Dim TB_Vy As New DataGridTextBoxColumn

        With TB_Vy
            .MappingName = "Vy"
            .HeaderText = "Vy,k"
            .Format = "0.00"
            .Width = 75
            .Alignment = HorizontalAlignment.Center

            AddHandler .TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
            AddHandler .TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
            AddHandler .TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        End With

        Dim TB_Mx As New DataGridTextBoxColumn

        With TB_Mx
            .MappingName = "Mx"
            .HeaderText = "Mx,k"
            .Format = "0.00"
            .Width = 75
            .Alignment = HorizontalAlignment.Center

            AddHandler .TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
            AddHandler .TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
            AddHandler .TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        End With

        Dim TB_My As New DataGridTextBoxColumn

        With TB_My
            .MappingName = "My"
            .HeaderText = "My,k"
            .Format = "0.00"
            .Width = 75
            .Alignment = HorizontalAlignment.Center

            AddHandler .TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
            AddHandler .TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
            AddHandler .TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        End With

        ' Add the new DataGridColumnStyle objects to the new DataGridTableStyle.
        ts.GridColumnStyles.Add(myBoolColumn)
        ts.GridColumnStyles.Add(TB_N)
        ts.GridColumnStyles.Add(TB_Vx)
        ts.GridColumnStyles.Add(TB_Vy)
        ts.GridColumnStyles.Add(TB_Mx)
        ts.GridColumnStyles.Add(TB_My)

        HideEditBox(DataGrid_LoadTable)
        ' The old style is dropped before the new one is added, so only one style matches the
        ' list.
        DataGrid_LoadTable.TableStyles.Clear()
        DataGrid_LoadTable.TableStyles.Add(ts)
        ' The list does not report added or removed rows; a grid on the screen reads it again here
        ' (under Mono it would keep showing the rows it had).
        If DataGrid_LoadTable.IsHandleCreated Then CType(BindingContext(DataGrid_LoadTable.DataSource, DataGrid_LoadTable.DataMember), CurrencyManager).Refresh()

    End Sub


    ''' <summary>
    ''' Returns True when the formula uses only labels of existing rows and the parser accepts it.
    ''' Each label is replaced by 1, so only the form of the expression is tested, not the values:
    ''' "2*L1+L2" becomes "2*1+1". An unknown label shows message 0; a parser error returns False
    ''' without a message.
    ''' </summary>
    Private Function Check_Formula(ByVal Formula As String) As Boolean

        ' Spaces are removed first, as CreateLoads does, so labels are matched the same way in
        ' both places.
        Formula = Formula.Replace(" ", "")

        Dim Help As String = Formula

        For i As Integer = 0 To _Wizard.Loads.Count - 1
            ' Every known label is replaced as a whole (L1 is not taken out of L12), so any "L" left
            ' over refers to a row that does not exist. Example: with 2 rows, "L1+L3" becomes "1+L3"
            ' and is rejected.
            Help = System.Text.RegularExpressions.Regex.Replace(Help, "L" & (i + 1).ToString & "(?!\d)", "1")
        Next

        ' IndexOf is case sensitive, so only an upper-case L counts as a leftover label.
        If Help.IndexOf("L") >= 0 Then
            MessageBox.Show(String.Format(_msgtxt(0) & " : ""{0}""", Formula), _
                                      _Language.ErrorStr, _
                                      MessageBoxButtons.OK, _
                                      MessageBoxIcon.Error)

            Return False
        End If

        Help = Formula

        For i As Integer = 0 To _Wizard.Loads.Count - 1
            Help = System.Text.RegularExpressions.Regex.Replace(Help, "L" & (i + 1).ToString & "(?!\d)", "1")
        Next

        HDFrame.ADFormularParser.Obj.Formular = Help

        Dim X As Double = HDFrame.ADFormularParser.Obj.Result

        If HDFrame.ADFormularParser.Obj.IsError Then
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Fills _Loads with one row per formula in _Wizard.TSF: the label column holds the formula
    ''' text, and each of N, Vx, Vy, Mx and My is the formula evaluated with every Lj replaced by
    ''' that component of row j. Example: with "2*L1+L2", row 1 N = 10 and row 2 N = 4, N becomes
    ''' "2*10+4" = 24. The first parser error is shown in a message box and the method returns
    ''' False, leaving _Loads partly filled.
    ''' </summary>
    Private Function CreateLoads() As Boolean

        Try
            ' Rows of an earlier OK that failed are dropped, so each formula gets its own row.
            _Loads.Clear()
            'Definitions-Variablen herstellen
            For i As Integer = 0 To _Wizard.TSF.Count - 1
                Dim Load As New LoadCase
                _Loads.Add(Load)
                Load.Commend = _Wizard.TSF(i).ToString
            Next

            ' Each of the five components runs the same steps (substitute, evaluate, check) on a
            ' fresh copy of the formula text.
            For i As Integer = 0 To _Wizard.TSF.Count - 1

                Dim Formula As String = _Wizard.TSF(i).ToString.Replace(" ", "")

                For j As Integer = 0 To _Wizard.Loads.Count - 1
                    ' The (?!\d) look-ahead keeps L1 from matching the start of L12; values are
                    ' inserted with ToString, so the current culture's number format reaches the
                    ' parser.
                    Formula = System.Text.RegularExpressions.Regex.Replace(Formula, "L" & (j + 1).ToString & "(?!\d)", _Wizard.Loads(j).N.ToString)
                Next

                HDFrame.ADFormularParser.Obj.Formular = Formula

                _Loads(i).N = HDFrame.ADFormularParser.Obj.Result

                ' Result is assigned before IsError is checked, so a failing formula still leaves
                ' a value in the row before the exception is thrown.
                If HDFrame.ADFormularParser.Obj.IsError Then
                    Throw New ArgumentException(String.Format(_msgtxt(0) & " : ""{0}""", _Wizard.TSF(i).ToString))
                End If

                Formula = _Wizard.TSF(i).ToString.Replace(" ", "")

                For j As Integer = 0 To _Wizard.Loads.Count - 1
                    Formula = System.Text.RegularExpressions.Regex.Replace(Formula, "L" & (j + 1).ToString & "(?!\d)", _Wizard.Loads(j).Vx.ToString)
                Next

                HDFrame.ADFormularParser.Obj.Formular = Formula

                _Loads(i).Vx = HDFrame.ADFormularParser.Obj.Result

                If HDFrame.ADFormularParser.Obj.IsError Then
                    Throw New ArgumentException(String.Format(_msgtxt(0) & " : ""{0}""", _Wizard.TSF(i).ToString))
                End If

                Formula = _Wizard.TSF(i).ToString.Replace(" ", "")

                For j As Integer = 0 To _Wizard.Loads.Count - 1
                    Formula = System.Text.RegularExpressions.Regex.Replace(Formula, "L" & (j + 1).ToString & "(?!\d)", _Wizard.Loads(j).Vy.ToString)
                Next

                HDFrame.ADFormularParser.Obj.Formular = Formula

                _Loads(i).Vy = HDFrame.ADFormularParser.Obj.Result

                If HDFrame.ADFormularParser.Obj.IsError Then
                    Throw New ArgumentException(String.Format(_msgtxt(0) & " : ""{0}""", _Wizard.TSF(i).ToString))
                End If

                Formula = _Wizard.TSF(i).ToString.Replace(" ", "")

                For j As Integer = 0 To _Wizard.Loads.Count - 1
                    Formula = System.Text.RegularExpressions.Regex.Replace(Formula, "L" & (j + 1).ToString & "(?!\d)", _Wizard.Loads(j).Mx.ToString)
                Next

                HDFrame.ADFormularParser.Obj.Formular = Formula

                _Loads(i).Mx = HDFrame.ADFormularParser.Obj.Result

                If HDFrame.ADFormularParser.Obj.IsError Then
                    Throw New ArgumentException(String.Format(_msgtxt(0) & " : ""{0}""", _Wizard.TSF(i).ToString))
                End If

                Formula = _Wizard.TSF(i).ToString.Replace(" ", "")

                For j As Integer = 0 To _Wizard.Loads.Count - 1
                    Formula = System.Text.RegularExpressions.Regex.Replace(Formula, "L" & (j + 1).ToString & "(?!\d)", _Wizard.Loads(j).My.ToString)
                Next

                HDFrame.ADFormularParser.Obj.Formular = Formula

                _Loads(i).My = HDFrame.ADFormularParser.Obj.Result

                If HDFrame.ADFormularParser.Obj.IsError Then
                    Throw New ArgumentException(String.Format(_msgtxt(0) & " : ""{0}""", _Wizard.TSF(i).ToString))
                End If

            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, _Language.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    Private Sub ColumnTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' F1 opens help; F9 replaces the cell text with the parser's result for it and moves the caret
    ''' to the end, so a cell can take an expression such as 2*3.
    ''' </summary>
    Private Sub ColumnTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.F1
                Btn_Help.PerformClick()
            Case Keys.F9
                HDFrame.ADFormularParser.Obj.Formular = DirectCast(sender, TextBox).Text

                DirectCast(sender, TextBox).Text = HDFrame.ADFormularParser.Obj.Result.ToString

                DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length

        End Select

    End Sub
    ''' <summary>
    ''' Example: where the culture's separator is a comma, a typed period is swallowed and a comma
    ''' is appended instead; a typed character that already equals the separator passes through
    ''' unchanged.
    ''' </summary>
    Private Sub ColumnTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        
        Select Case Asc(e.KeyChar)
            Case 44, 46 '< "," aus dem Ziffernblock oder "." aus dem Ziffernblock
                If e.KeyChar <> _NumberDecimalSeparator Then
                    e.Handled = True
                    DirectCast(sender, TextBox).AppendText(_NumberDecimalSeparator)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Checks every formula first and stops at the first bad one, leaving the form open. Then the
    ''' list order is copied into TSF, CreateLoads builds the result rows, and only on success a
    ''' clone of the wizard goes back to the data element and the form closes with OK.
    ''' </summary>
    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click

        For i As Integer = 0 To ListBox1.Items.Count - 1
            If Not Check_Formula(ListBox1.Items(i).ToString) Then
                Exit Sub
            End If
        Next

        CType(_DataElement.Loads, LoadBasis).LoadCombiWizard = Nothing

        ' TSF is rebuilt from the list so the stored order matches the order shown, including
        ' drag-and-drop moves.
        _Wizard.TSF.Clear()

        For i As Integer = 0 To ListBox1.Items.Count - 1
            _Wizard.TSF.Add(ListBox1.Items(i).ToString)
        Next

        If Not CreateLoads() Then
        Else 
            CType(_DataElement.Loads, LoadBasis).LoadCombiWizard = _Wizard.Clone
            _Wizard = Nothing
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler for three buttons, told apart by sender. Empty text is ignored; a formula that
    ''' fails Check_Formula stays in the text box, selected, for correction.
    ''' </summary>
    Private Sub Btn_Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Insert.Click, Btn_BeforeInsert.Click, Btn_Edit.Click

        If TextBox_Combi.Text.Length > 0 Then

            If Not Check_Formula(TextBox_Combi.Text) Then
                TextBox_Combi.Focus()
                TextBox_Combi.Select(0, TextBox_Combi.Text.Length)
                Exit Sub
            End If


            Dim Index1 As Integer
            Dim Index2 As Integer

            With ListBox1
                .BeginUpdate()

                ' FindStringExact ignores case and also finds the selected item itself, so Edit
                ' with unchanged text is refused as a duplicate.
                Index1 = .FindStringExact(TextBox_Combi.Text)
                If Index1 >= 0 Then
                    MessageBox.Show(_msgtxt(1), _
                                    _Language.ErrorStr, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)

                    ' Every exit after BeginUpdate calls EndUpdate first, or the list would stay
                    ' without redrawing.
                    .EndUpdate()
                    Exit Sub

                End If

                ' With nothing selected, all three buttons append at the end.
                If sender Is Btn_Insert Or .SelectedIndex = -1 Then
                    .Items.Add(New ListBoxItem(TextBox_Combi.Text))
                    .SetSelected(.Items.Count - 1, True)

                ElseIf sender Is Btn_BeforeInsert Then
                    .Items.Insert(.SelectedIndex, New ListBoxItem(TextBox_Combi.Text))
                    .SetSelected(.SelectedIndex - 1, True)

                ElseIf sender Is Btn_Edit Then
                    If .SelectedIndex <> -1 Then
                        ' The index is saved first because SelectedIndex no longer points at the
                        ' item once it is removed; removing and inserting at that index replaces
                        ' the item in place.
                        Index2 = .SelectedIndex
                        .Items.RemoveAt(.SelectedIndex)
                        .Items.Insert(Index2, New ListBoxItem(TextBox_Combi.Text))
                        .SetSelected(Index2, True)
                    End If
                End If
                .EndUpdate()
            End With

        End If
    End Sub

    ''' <summary>
    ''' Selecting a formula, by the user or by SetSelected after an insert or edit, copies it into
    ''' the text box for editing.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedItem IsNot Nothing Then
            TextBox_Combi.Text = ListBox1.SelectedItem.ToString
        End If


    End Sub

    ''' <summary>
    ''' Allows a move for any drag over the list; ListBox1_DragDrop checks the data type.
    ''' </summary>
    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter
        e.Effect = DragDropEffects.Move

    End Sub

    ''' <summary>
    ''' Inserts the dragged item at the row under the drop point, then removes its old copy.
    ''' Example: in A, B, C, D, dragging C (index 2) onto A (index 0) gives C, A, B, C, D, and since
    ''' 0 &lt; 2 the old copy at index 3 is removed, giving C, A, B, D. A drop below the last item
    ''' finds no index and changes nothing.
    ''' </summary>
    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop


        If e.Data.GetDataPresent(GetType(ListBoxItem)) Then
            Dim Index As Integer

            With ListBox1
                .BeginUpdate()
                Index = .IndexFromPoint(.PointToClient(New Point(e.X, e.Y)))
                If Index >= 0 Then
                    .Items.Insert(Index, e.Data.GetData(GetType(ListBoxItem)))

                    ' The item now stands at its new location;
                    ' remove it from its old location.

                    If Index < _SelectedIndex Then
                        .Items.RemoveAt(_SelectedIndex + 1)
                    Else
                        .Items.RemoveAt(_SelectedIndex)
                    End If
                End If
                .EndUpdate()
            End With
        End If
        e.Effect = DragDropEffects.None
        _SelectedIndex = -1

    End Sub

    Private Sub Btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Delete.Click
        If ListBox1.SelectedIndex <> -1 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Starts a drag of the selected formula while the left button is held; DoDragDrop returns only
    ''' after the drop, so _SelectedIndex still holds the source index when ListBox1_DragDrop runs.
    ''' </summary>
    Private Sub ListBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseMove

        ' Make sure the left button is down. This is a standard
        ' requirement for initiating drag-drop.
        If e.Button <> MouseButtons.Left Then
            Exit Sub
        End If

        If ListBox1.SelectedIndex <> -1 Then
            _SelectedIndex = ListBox1.SelectedIndex
            ListBox1.DoDragDrop(ListBox1.Items(ListBox1.SelectedIndex), DragDropEffects.Move)
        End If

    End Sub

    ''' <summary>
    ''' Captions and message texts are set first; the grid is bound to the wizard rows before its
    ''' table style is built, since the style's refresh reads the grid's binding.
    ''' </summary>
    Private Sub frmLoadCaseWizard_2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetLanguage()

        DataGrid_LoadTable.SetDataBinding(_Wizard.Loads, "")

        DataCreateTableStyle()

        ' Row 0, column 1 puts the cursor on the first row's N value, past the read-only label
        ' column.
        DataGrid_LoadTable.CurrentCell = New DataGridCell(0, 1)


        For i As Integer = 0 To _Wizard.TSF.Count - 1
            ListBox1.Items.Add(New ListBoxItem(_Wizard.TSF(i).ToString))
        Next

    End Sub

    ''' <summary>
    ''' One handler for the three row buttons, told apart by button name. Every path ends by
    ''' renumbering the labels and rebuilding the grid style.
    ''' </summary>
    Private Sub Btn_AddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DelRow.Click, Btn_AddRow.Click, Btn_InsertRow.Click

        Select Case DirectCast(sender, Button).Name
            Case "Btn_InsertRow"
                Dim Load As New LoadCase
                ' The new row goes above the current row.
                _Wizard.Loads.Insert(DataGrid_LoadTable.CurrentCell.RowNumber, Load)

            Case "Btn_AddRow"
                Dim Load As New LoadCase
                _Wizard.Loads.Add(Load)

            Case "Btn_DelRow"

                If DataGrid_LoadTable.CurrentCell.RowNumber >= 0 And DataGrid_LoadTable.CurrentCell.RowNumber < _Wizard.Loads.Count Then

                    Dim BackColor As Color = DataGrid_LoadTable.TableStyles(0).SelectionBackColor

                    ' The row to delete is shown in red while the question is open; on Yes the
                    ' style rebuilt at the end brings the normal color back, on No it is restored
                    ' here.
                    DataGrid_LoadTable.TableStyles(0).SelectionBackColor = Color.Red

                    DataGrid_LoadTable.Select(DataGrid_LoadTable.CurrentCell.RowNumber)

                    If MessageBox.Show(_msgtxt(2), _
                                          _Language.Warning, _
                                          MessageBoxButtons.YesNo, _
                                          MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


                        Dim Index As Integer = DataGrid_LoadTable.CurrentCell.RowNumber
                        ' When the last row is deleted, the cursor moves up one row first so it
                        ' does not point past the end of the shortened list.
                        If DataGrid_LoadTable.CurrentCell.RowNumber = _Wizard.Loads.Count - 1 Then
                            DataGrid_LoadTable.CurrentCell = _
                                    New DataGridCell( _
                                                    DataGrid_LoadTable.CurrentCell.RowNumber - 1, _
                                                    DataGrid_LoadTable.CurrentCell.ColumnNumber)
                        End If
                        _Wizard.Loads.Remove(Index)
                    Else
                        DataGrid_LoadTable.TableStyles(0).SelectionBackColor = BackColor
                        DataGrid_LoadTable.Select()
                    End If
                End If

                ' The grid keeps at least one row; deleting the only row replaces it with an empty
                ' one.
                If _Wizard.Loads.Count = 0 Then
                    Dim Load As New LoadCase
                    _Wizard.Loads.Add(Load)

                End If
        End Select

        ' Labels follow row position: after an insert or delete every row below is renumbered,
        ' while formula text is not changed, so a label in a formula then names whatever row
        ' stands at that position. Example: inserting above L1 in L1, L2 gives three rows, and the
        ' old L1 becomes L2.
        For i As Integer = 1 To _Wizard.Loads.Count
            _Wizard.Loads(i - 1).Commend = "L" & i.ToString
        Next

        DataCreateTableStyle()

    End Sub

    

    ''' <summary>
    ''' Opens the help file named by the language object.
    ''' </summary>
    Private Sub Btn_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Help.Click
        Help.ShowHelp(Me, _Language.HelpFile, CType(15, HelpNavigator), 1336)
    End Sub

    ''' <summary>
    ''' F1 anywhere on the form opens help; inside a grid cell ColumnTextBox_KeyDown does the same.
    ''' </summary>
    Private Sub frmLoadCaseWizard_2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Btn_Help.PerformClick()


        End Select
    End Sub

End Class
End Namespace
