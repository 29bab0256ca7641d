' Shows the loads of one data element in a DataGrid and lets the user edit them directly, paste
' them from the clipboard or replace them with the output of one of two load-combination wizards.
' Display or RestoreTable binds the grid to _DataElement.Loads and must run before any row, paste
' or wizard handler, since those use _DataElement and _DataLoadTable. Every edit path calls Clear
' on the calculation first, and every structural change ends by rebuilding the table style so that
' the grid reads the list again. The combo box switches between free input (index 0) and wizard
' mode, in which the grid is read-only and the row buttons and paste menus are off. Moving to a
' column draws a matching picture into an off-screen bitmap that the picture box paints.
Imports HDFrame
Imports HDFrame.MsdnMag
Imports HDFrame.RTFText
Imports System.Globalization
Imports UtilCSharp
Imports HCCLib.BaseObjects

Namespace HCC
Public Class frmTableInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Display; Clear() forwards to it, and DataCreateTableStyle sets it to Nothing for a
    ''' moment so that Clear does nothing while the grid refreshes.
    ''' </summary>
    Private _Calculation As CalHCC
    Private _DataElement As Data_Element
    ''' <summary>
    ''' The same list as _DataElement.Loads; RestoreTable sets both together, and the paste handler
    ''' adds rows through this field.
    ''' </summary>
    Private _DataLoadTable As DataLoadTable
    ''' <summary>
    ''' Created once in Load at the picture box's size; the column-change handler draws into it and
    ''' Paint copies it to the screen.
    ''' </summary>
    Private _bkBitmap As Bitmap

    Private graphicMenu1 As New GraphicMenu()
    Private ClipTable As ClipboardTable
    ''' <summary>
    ''' Header text of the first column, read from the language resource "Table_Col1" in
    ''' SetLanguage; until then it is empty.
    ''' </summary>
    Dim CommendString As String = String.Empty
    ''' <summary>
    ''' The shared language object; its Changed event reapplies all texts through SetLanguage.
    ''' </summary>
    Private WithEvents _Language As Language = Language.Obj

#Region " Windows Form-Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Reads this form's strings under its Name and sets the caption and every button's text from
    ''' the string named after that button; the wizard button is the exception and always shows
    ''' "...".
    ''' </summary>
    Private Sub SetLanguage()
        Me.SuspendLayout()
        With _Language
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            Dim ctrl As Control
            For Each ctrl In Me.Controls
                If TypeOf (ctrl) Is Button Then
                    If Not ctrl Is Btn_Wizard Then
                        DirectCast(ctrl, Button).Text = .GetString(DirectCast(ctrl, Button).Name)
                    End If
                End If
            Next

            Btn_Wizard.Text = "..."

            With cbLoadCombiWizard
                ' Clearing the items resets the selection, so the old index is kept and restored
                ' after the translated items are added.
                Dim SelIndex As Integer = .SelectedIndex
                .Items.Clear()
                .Items.Add(_Language.GetString("cbLoadCombiWizard_None"))
                .Items.Add(_Language.GetString("cbLoadCombiWizard_1"))
                .Items.Add(_Language.GetString("cbLoadCombiWizard_2"))
                .SelectedIndex = SelIndex
            End With

            ' _msgText has two entries: entry 0 is the warning before switching wizard type, entry
            ' 1 the question before deleting a row.
            For i As Integer = 0 To _msgText.GetUpperBound(0)
                _msgText(i) = .GetString("msgText_" & (i + 1).ToString)
            Next

            CommendString = .GetString("Table_Col1")
            .Clear()
        End With
        ' Rebuilds the style so the first column picks up the new CommendString; before
        ' RestoreTable there is no list to map, so it is skipped.
        If Not _DataLoadTable Is Nothing Then DataCreateTableStyle()
        Me.ResumeLayout(False)
    End Sub

    Private Sub Clear()
        If Not _Calculation Is Nothing Then _Calculation.Clear()
    End Sub

    ''' <summary>
    ''' Binds the data before Show, so Load, which runs on the first Show, already finds
    ''' _DataElement set.
    ''' </summary>
    Public Sub Display(ByVal Calculation As CalHCC, ByRef DataElement As Data_Element)
        _Calculation = Calculation
        RestoreTable(DataElement)
        Me.Show()
    End Sub

    ''' <summary>
    ''' Also called after a paste to rebind the grid and refresh the wizard state.
    ''' </summary>
    Public Sub RestoreTable(ByRef DataElement As Data_Element)
        _DataElement = DataElement
        _DataLoadTable = _DataElement.Loads
        DataGrid_LoadTable.SetDataBinding(_DataElement.Loads, "")

        DataCreateTableStyle()
        SetLoadCombiWizard()
    End Sub

    ''' <summary>
    ''' Maps the stored wizard to the combo index: Nothing gives 0, a LoadCombi_Wizard_1 gives 1,
    ''' any other wizard gives 2. The combo's change handler runs only when the index actually
    ''' changes, so ReadOnly is set here as well.
    ''' </summary>
    Private Sub SetLoadCombiWizard()
        Dim Comb As LoadCombi_Wizard = CType(_DataElement.Loads, LoadBasis).LoadCombiWizard
        If Comb Is Nothing Then
            cbLoadCombiWizard.SelectedIndex = 0
        ElseIf TypeOf (Comb) Is LoadCombi_Wizard_1 Then
            cbLoadCombiWizard.SelectedIndex = 1
        Else
            cbLoadCombiWizard.SelectedIndex = 2
        End If
        DataGrid_LoadTable.ReadOnly = (cbLoadCombiWizard.SelectedIndex <> 0)
    End Sub

    ''' <summary>
    ''' Leaves exactly one zeroed row and no wizard. A row is added first when the list is empty, so
    ''' Item(0) exists below.
    ''' </summary>
    Public Sub ClearLoadTable()
        If _DataElement.Loads.Count = 0 Then _DataElement.Loads.Add(New LoadCase)
        Try
            ' Moves the grid to the first cell before rows are removed; any exception from this is
            ' ignored.
            DataGrid_LoadTable.CurrentCell = New DataGridCell(0, 0)
        Catch
        End Try
        ' Always removes index 1 until only item 0 is left, e.g. four rows need three removals.
        While _DataElement.Loads.Count > 1
            _DataElement.Loads.Remove(1)
        End While
        With _DataElement.Loads.Item(0)
            .Commend = ""
            .N = 0
            .Vx = 0
            .Vy = 0
            .Mx = 0
            .My = 0
        End With

        DataCreateTableStyle()
        ' With the wizard gone, SetLoadCombiWizard returns the combo to index 0 and makes the grid
        ' writable.
        CType(_DataElement.Loads, LoadBasis).LoadCombiWizard = Nothing
        SetLoadCombiWizard()
    End Sub

    ''' <summary>
    ''' Builds a new style on each call. The mapping name is the list's runtime type name with every
    ''' "HCC." removed, so a type HCC.X maps as X.
    ''' </summary>
    Private Sub DataCreateTableStyle()
        Dim TableStyle_1 As New DataGridTableStyle
        TableStyle_1.MappingName = _DataLoadTable.GetType.ToString.Replace("HCC.", "")
        TableStyle_1.RowHeadersVisible = False
        TableStyle_1.GridLineColor = Color.RoyalBlue
        TableStyle_1.HeaderBackColor = Color.RoyalBlue
        TableStyle_1.HeaderForeColor = Color.White

        ' Every column gets the same three handlers: any text change clears the result, KeyPress
        ' fixes the decimal separator, KeyDown handles F1 and F9.
        Dim Col_1 As New DataGridTextBoxColumn()
        Col_1.MappingName = "Commend"
        Col_1.HeaderText = CommendString
        Col_1.Width = 140
        AddHandler Col_1.TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
        AddHandler Col_1.TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
        AddHandler Col_1.TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        Dim Col_2 As New DataGridTextBoxColumn()
        Col_2.MappingName = "N"
        Col_2.HeaderText = "Nd"
        ' Shows two decimals, e.g. 3.14159 as 3.14 and 2 as 2.00, with the current culture's
        ' separator.
        Col_2.Format = "0.00"
        Col_2.Width = 75
        Col_2.Alignment = HorizontalAlignment.Center
        AddHandler Col_2.TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
        AddHandler Col_2.TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
        AddHandler Col_2.TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        Dim Col_3 As New DataGridTextBoxColumn()
        Col_3.MappingName = "Vx"
        Col_3.HeaderText = "Vx,d"
        Col_3.Format = "0.00"
        Col_3.Width = 75
        Col_3.Alignment = HorizontalAlignment.Center
        AddHandler Col_3.TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
        AddHandler Col_3.TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
        AddHandler Col_3.TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        Dim Col_4 As New DataGridTextBoxColumn
        Col_4.MappingName = "Vy"
        Col_4.HeaderText = "Vy,d"
        Col_4.Format = "0.00"
        Col_4.Width = 75
        Col_4.Alignment = HorizontalAlignment.Center
        AddHandler Col_4.TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
        AddHandler Col_4.TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
        AddHandler Col_4.TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        Dim Col_5 As New DataGridTextBoxColumn
        Col_5.MappingName = "Mx"
        Col_5.HeaderText = "Mx,d"
        Col_5.Format = "0.00"
        Col_5.Width = 75
        Col_5.Alignment = HorizontalAlignment.Center
        AddHandler Col_5.TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
        AddHandler Col_5.TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
        AddHandler Col_5.TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        Dim Col_6 As New DataGridTextBoxColumn
        Col_6.MappingName = "My"
        Col_6.HeaderText = "My,d"
        Col_6.Format = "0.00"
        Col_6.Width = 75
        Col_6.Alignment = HorizontalAlignment.Center
        AddHandler Col_6.TextBox.TextChanged, AddressOf ColumnTextBox_TextChanged
        AddHandler Col_6.TextBox.KeyDown, AddressOf ColumnTextBox_KeyDown
        AddHandler Col_6.TextBox.KeyPress, AddressOf ColumnTextBox_KeyPress

        TableStyle_1.GridColumnStyles.Add(Col_1)
        TableStyle_1.GridColumnStyles.Add(Col_2)
        TableStyle_1.GridColumnStyles.Add(Col_3)
        TableStyle_1.GridColumnStyles.Add(Col_4)
        TableStyle_1.GridColumnStyles.Add(Col_5)
        TableStyle_1.GridColumnStyles.Add(Col_6)

        HideEditBox(DataGrid_LoadTable)
        DataGrid_LoadTable.TableStyles.Clear()
        ' Replacing the style also drops the red selection colour that the delete handler may have
        ' set.
        DataGrid_LoadTable.TableStyles.Add(TableStyle_1)
        ' The list does not report added or removed rows; a grid on the screen reads it again here
        ' (under Mono it would keep showing the rows it had). Mono's grid then writes the current
        ' cell's own text back into its edit box, which is no edit: the result is kept meanwhile.
        If DataGrid_LoadTable.IsHandleCreated Then
            Dim Calculation As CalHCC = _Calculation
            _Calculation = Nothing
            CType(BindingContext(DataGrid_LoadTable.DataSource, DataGrid_LoadTable.DataMember), CurrencyManager).Refresh()
            _Calculation = Calculation
        End If
    End Sub

    ''' <summary>
    ''' Any change to any cell's text discards the calculation result.
    ''' </summary>
    Private Sub ColumnTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Clear()
    End Sub

    ''' <summary>
    ''' Taken once, when the form is created, from the culture of that moment; CChar keeps its first
    ''' character.
    ''' </summary>
    Private _NumberDecimalSeparator As Char = CChar(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)

    ''' <summary>
    ''' A typed comma or period that is not the culture's separator is swallowed, and the right
    ''' separator is appended at the end of the text, not at the caret. With a comma culture, typing
    ''' "." after "12" gives "12,".
    ''' </summary>
    Private Sub ColumnTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case Asc(","), Asc(".")
                If e.KeyChar <> _NumberDecimalSeparator Then
                    e.Handled = True
                    CType(sender, TextBox).AppendText(_NumberDecimalSeparator)
                End If
        End Select
    End Sub

    Private Sub ColumnTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.F1
                ' F1 opens the current language's help file with fixed navigator and parameter
                ' values.
                Help.ShowHelp(Me, _Language.HelpFile, CType(15, HelpNavigator), 1330)
            Case Keys.F9
                ' F9 evaluates the cell text with the shared formula parser, replaces it with the
                ' result and puts the caret at the end.
                ADFormularParser.Obj.Formular = CType(sender, TextBox).Text
                CType(sender, TextBox).Text = ADFormularParser.Obj.Result.ToString
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length
        End Select
    End Sub

#Region "Events"

    Private _msgText(1) As String

    ''' <summary>
    ''' One handler for three buttons, told apart by the sender's Name. Insert puts the new row at
    ''' the current row's index and moves the rows below down; Add appends it.
    ''' </summary>
    Private Sub Btn_InsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                Btn_InsertRow.Click, Btn_AddRow.Click, Btn_DelRow.Click

        Clear()
        Select Case CType(sender, Button).Name
            Case "Btn_InsertRow"
                Dim newLoadCase As New LoadCase
                _DataElement.Loads.Insert(DataGrid_LoadTable.CurrentCell.RowNumber, newLoadCase)
            Case "Btn_AddRow"
                Dim newLoadCase As New LoadCase
                _DataElement.Loads.Add(newLoadCase)
            Case "Btn_DelRow"
                ' Deletes only when the current row lies inside the list. The selection colour
                ' turns red to mark the row while the question is open.
                If DataGrid_LoadTable.CurrentCell.RowNumber >= 0 And DataGrid_LoadTable.CurrentCell.RowNumber < _DataElement.Loads.Count Then
                    With DataGrid_LoadTable
                        Dim BGColor As Color = DataGrid_LoadTable.TableStyles.Item(0).SelectionBackColor
                        DataGrid_LoadTable.TableStyles.Item(0).SelectionBackColor = Color.Red
                        DataGrid_LoadTable.Select(DataGrid_LoadTable.CurrentCell.RowNumber)
                        If MessageBox.Show(_msgText(1), _Language.Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' The row is saved first because moving the current cell changes
                            ' RowNumber.
                            Dim Row As Integer = DataGrid_LoadTable.CurrentCell.RowNumber
                            ' When the last row is deleted, the current cell first moves up one
                            ' row so it does not point past the end; with three rows and row 2
                            ' current it moves to row 1, then row 2 is removed.
                            If DataGrid_LoadTable.CurrentCell.RowNumber = _
                                    _DataElement.Loads.Count - 1 Then DataGrid_LoadTable.CurrentCell = _
                                    New DataGridCell(DataGrid_LoadTable.CurrentCell.RowNumber - 1, _
                                    DataGrid_LoadTable.CurrentCell.ColumnNumber)
                            _DataElement.Loads.Remove(Row)
                        Else
                            ' On No the normal colour comes back at once; on Yes the rebuilt style
                            ' below resets it.
                            DataGrid_LoadTable.TableStyles.Item(0).SelectionBackColor = BGColor
                            DataGrid_LoadTable.Select()
                        End If
                    End With
                End If
                ' An empty list always gets a new blank row.
                If _DataElement.Loads.Count = 0 Then
                    Dim newLoadCase As New LoadCase
                    _DataElement.Loads.Add(newLoadCase)
                End If
        End Select
        ' Runs after every button, so the grid reads the changed list again.
        DataCreateTableStyle()
    End Sub

    '--- Skizze '---------------------------
    Private Sub DataGrid_LoadTable_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid_LoadTable.CurrentCellChanged
        ' Columns 1 to 5 each pick an embedded JPEG named with the product name as prefix; column
        ' 0, any other column or a missing resource leaves the bitmap plain white.
        Dim g As Graphics = Graphics.FromImage(_bkBitmap)
        g.Clear(Color.White)
        Dim img As Bitmap = Nothing
        Dim res As System.IO.Stream = Nothing
        Select Case CType(sender, DataGrid).CurrentCell.ColumnNumber
            Case 1
                res = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".N_e.jpg")
            Case 2
                res = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".vx_e.jpg")
            Case 3
                res = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".vy_e.jpg")
            Case 4
                res = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".mx_e.jpg")
            Case 5
                res = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".My2_e.jpg")
        End Select
        If Not res Is Nothing Then img = New Bitmap(res)

        If Not img Is Nothing Then
            ' Scales the picture by its physical size (pixels divided by dpi) to fit the box,
            ' keeping the aspect ratio, and centres it. A 300×200 pixel image at 100 dpi is 3×2;
            ' in a 150×150 box the scale is min(50, 75) = 50, so it is drawn 150×100 at (0, 25).
            Dim size As New SizeF(img.Width / img.HorizontalResolution, img.Height / img.VerticalResolution)

            Dim scale As Single = Math.Min(PBox_Skizze.Width / size.Width, PBox_Skizze.Height / size.Height)
            size.Width = size.Width * scale
            size.Height = size.Height * scale

            g.DrawImage(img, (PBox_Skizze.Width - size.Width) / 2, (PBox_Skizze.Height - size.Height) / 2, size.Width, size.Height)
            img.Dispose()
        End If
        If Not res Is Nothing Then res.Dispose()
        g.Dispose()
        ' Makes the picture box repaint with the new bitmap.
        PBox_Skizze.Invalidate()
    End Sub

    Private Sub PBox_Skizze_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBox_Skizze.Paint
        e.Graphics.DrawImage(_bkBitmap, 0, 0)
    End Sub

    ''' <summary>
    ''' Creates the clipboard helper for the grid, sizes the drawing bitmap to the picture box,
    ''' gives the three menu items icons 0 to 2, then applies language and wizard state.
    ''' </summary>
    Private Sub frmTableInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClipTable = New ClipboardTable(ClipboardTextBox, DataGrid_LoadTable)
        _bkBitmap = New Bitmap(PBox_Skizze.Width, PBox_Skizze.Height)
        graphicMenu1.Init(ContextMenu1)
        graphicMenu1.ImageList = ImgMnuList
        graphicMenu1.AddIcon(mnuCopy, 0)
        graphicMenu1.AddIcon(mnuInsert, 1)
        graphicMenu1.AddIcon(mnuInsertAdd, 2)

        SetLanguage()
        SetLoadCombiWizard()
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        ClipTable.CopyToClipboard()
    End Sub

    Private Sub mnuInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInsert.Click, mnuInsertAdd.Click
        ' Works only when the clipboard holds text. The text goes into ClipboardTextBox, and
        ' ClipTable.Parse splits it into StringList, one array of fields per row.
        If System.Windows.Forms.Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then
            Clear()
            ClipboardTextBox.Text = System.Windows.Forms.Clipboard.GetDataObject().GetData(DataFormats.Text).ToString
            ClipTable.Parse()

            ' Rows with a value that is not a number, such as a header row, are skipped.
            Dim Pasted As New System.Collections.Generic.List(Of LoadCase)
            For r As Integer = 0 To ClipTable.StringList.Count - 1
                Dim newLoadCase As New LoadCase
                Try
                ' At most six fields are read; extra fields are ignored and missing ones keep the
                ' LoadCase defaults, e.g. a row of three fields sets Commend, N and Vx. Numbers
                ' are converted with the current culture.
                For c As Integer = 0 To Math.Min(ClipTable.StringList(r).GetUpperBound(0), 5)
                    Select Case c
                        Case 0
                            newLoadCase.Commend = ClipTable.StringList(r)(0).ToString
                        Case 1
                            newLoadCase.N = Convert.ToDouble(ClipTable.StringList(r)(1))
                        Case 2
                            newLoadCase.Vx = Convert.ToDouble(ClipTable.StringList(r)(2))
                        Case 3
                            newLoadCase.Vy = Convert.ToDouble(ClipTable.StringList(r)(3))
                        Case 4
                            newLoadCase.Mx = Convert.ToDouble(ClipTable.StringList(r)(4))
                        Case 5
                            newLoadCase.My = Convert.ToDouble(ClipTable.StringList(r)(5))
                    End Select
                Next
                ' A row is added only when all its fields converted, so one bad field drops the
                ' whole row.
                Pasted.Add(newLoadCase)
                Catch ex As FormatException
                Catch ex As OverflowException
                End Try
            Next
            ' Insert replaces the rows and Insert-add appends; the table is cleared only when at
            ' least one row parsed, so pasting nothing usable keeps the old rows.
            If sender Is mnuInsert AndAlso Pasted.Count > 0 Then _DataLoadTable.Clear()
            For Each lc As LoadCase In Pasted
                _DataLoadTable.Add(lc)
            Next
            RestoreTable(_DataElement)
        End If
    End Sub

    ''' <summary>
    ''' Index 1 runs the first wizard, index 2 the second, and index 0 does nothing. When a wizard
    ''' of the other type is stored, a warning with No as default must be answered Yes, or nothing
    ''' changes.
    ''' </summary>
    Private Sub Btn_Wizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Wizard.Click
        Dim Comb As LoadCombi_Wizard = CType(_DataElement.Loads, LoadBasis).LoadCombiWizard
        Select Case cbLoadCombiWizard.SelectedIndex
            Case 1
                If Not Comb Is Nothing AndAlso Not TypeOf (Comb) Is LoadCombi_Wizard_1 Then
                    If MessageBox.Show(_msgText(0).Replace("\n", cCrLf), _Language.Warning, _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
                End If

                Dim frmInput As New frmLoadCaseWizard_1
                ' Only on OK is the result cleared and every row replaced by the wizard's loads;
                ' an empty result leaves one blank row.
                If frmInput.Display(_Calculation, _DataElement) = DialogResult.OK Then
                    _Calculation.Clear()
                    _DataElement.Loads.Clear()
                    For i As Integer = 0 To frmInput.Loads.Count - 1
                        _DataElement.Loads.Add(frmInput.Loads.Item(i))
                    Next
                    If _DataElement.Loads.Count = 0 Then
                        Dim newLoadCase As New LoadCase
                        _DataElement.Loads.Add(newLoadCase)
                    End If
                    DataCreateTableStyle()
                End If
            Case 2
                If Not Comb Is Nothing AndAlso Not TypeOf (Comb) Is LoadCombi_Wizard_2 Then
                    If MessageBox.Show(_msgText(0).Replace("\n", cCrLf), _Language.Warning, _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
                End If

                Dim frmInput As New frmLoadCaseWizard_2
                If frmInput.Display(_Calculation, _DataElement) = DialogResult.OK Then
                    _Calculation.Clear()
                    _DataElement.Loads.Clear()
                    For i As Integer = 0 To frmInput.Loads.Count - 1
                        _DataElement.Loads.Add(frmInput.Loads.Item(i))
                    Next
                    If _DataElement.Loads.Count = 0 Then
                        Dim newLoadCase As New LoadCase
                        _DataElement.Loads.Add(newLoadCase)
                    End If
                    DataCreateTableStyle()
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Paste is offered only while the grid is editable, i.e. without a wizard; Copy stays on.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        mnuInsert.Enabled = Not DataGrid_LoadTable.ReadOnly
        mnuInsertAdd.Enabled = mnuInsert.Enabled
    End Sub

#End Region

    ''' <summary>
    ''' Index 0 removes the stored wizard; any other index enables the wizard button, disables the
    ''' row buttons and makes the grid read-only.
    ''' </summary>
    Private Sub cbLoadCombiWizard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLoadCombiWizard.SelectedIndexChanged
        If cbLoadCombiWizard.SelectedIndex = 0 Then CType(_DataElement.Loads, LoadBasis).LoadCombiWizard = Nothing
        Btn_Wizard.Enabled = (cbLoadCombiWizard.SelectedIndex <> 0)
        Btn_AddRow.Enabled = Not Btn_Wizard.Enabled
        Btn_InsertRow.Enabled = Not Btn_Wizard.Enabled
        Btn_DelRow.Enabled = Not Btn_Wizard.Enabled
        DataGrid_LoadTable.ReadOnly = Btn_Wizard.Enabled
    End Sub
End Class
End Namespace
