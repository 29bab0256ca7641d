' Moves input between the persisted element `_DataElement`, the form's controls and the solver
' object `_Calculation`. On load, `Restore_Values` fills the controls from the element. A
' calculation collects every control into `_Calculation` through `SetCalculationValues`, adds a
' load table and runs the solver. `ControlChanged` is wired to almost every input, so any edit
' clears the previous calculation. The `DoClear` event then puts the result form back into its
' waiting state through `weg_alt`. Focus and click handlers update the status bar, the sketch
' drawings and the displayed limits as the user moves through the fields.
Namespace HCC
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling

    ' Die in der FEN-Datei gesetzten Werte in die Tabelle übertragen
    Public Sub Restore_Values()

        ' This is the inverse of `SetCalculationValues`, so a field added to one usually needs the
        ' other. Load wires `ControlChanged` before calling this, so each assignment here also
        ' triggers `_Calculation.Clear`. Numbers reach the NumEdits as text through `ToString`.
        With _DataElement
            Me.TextPosition.Text = .Position
            Me.TextPosBem.Text = .PosBem
            Me.Anz_NumEdit.Value = .Anzahl.ToString
            Me.a_NumEdit.Value = .Stu_a.ToString
            Me.b_NumEdit.Value = .Stu_b.ToString
            Me.k_NumEdit.Value = .Stu_k.ToString
            Me.h_NumEdit.Value = .Stu_h.ToString
            Me.hd_NumEdit.Value = .Fu_d.ToString
            Me.c_NumEdit.Value = .Fu_c.ToString

            ' The box follows the restored b text: "0" leaves it unchecked and any other text,
            ' e.g. "30", checks it. The branch then picks the cover editor. Unchecked fills the
            ' ReinCount/StartAngle/deltaCover trio; checked fills only
            ' `deltaCoverRetangleColumn_NumEdit`. It must come after `b_NumEdit` is set.
            cbCircleColumn.Checked = (b_NumEdit.Value <> "0")
            If cbCircleColumn.Checked = False Then
                ReinCount_NumEdit.Value = .CircleColumn_ReinCount.ToString
                StartAngle_NumEdit.Value = .CircleColumn_StartAngle.ToString
                deltaCover_NumEdit.Value = .deltaCover.ToString
            Else
                deltaCoverRetangleColumn_NumEdit.Value = .deltaCover.ToString
            End If

            cbConcreteST.Text = .Stu_Beton

            ' Any nonzero flag checks the matching edge box.
            If .l_ja = 0 Then
                Me.cb_a1.Checked = False
            Else
                Me.cb_a1.Checked = True
            End If
            If .r_ja = 0 Then
                Me.cb_a2.Checked = False
            Else
                Me.cb_a2.Checked = True
            End If
            If .o_ja = 0 Then
                Me.cb_a3.Checked = False
            Else
                Me.cb_a3.Checked = True
            End If
            If .u_ja = 0 Then
                Me.cb_a4.Checked = False
            Else
                Me.cb_a4.Checked = True
            End If

            ' A distance is shown only when its flag is exactly 1. For example, `l_ja` = 2 checks
            ' `cb_a1` above but shows "0" here, and 0 also shows "0". `SetCalculationValues` only
            ' ever writes 0 or 1, so values saved from this form round-trip unchanged.
            If .l_ja = 1 Then
                Me.a1_NumEdit.Value = .Fu_l.ToString
            Else
                Me.a1_NumEdit.Value = "0"
            End If
            If .r_ja = 1 Then
                Me.a2_NumEdit.Value = .Fu_r.ToString
            Else
                Me.a2_NumEdit.Value = "0"
            End If
            If .o_ja = 1 Then
                Me.a3_NumEdit.Value = .Fu_o.ToString
            Else
                Me.a3_NumEdit.Value = "0"
            End If
            If .u_ja = 1 Then
                Me.a4_NumEdit.Value = .Fu_u.ToString
            Else
                Me.a4_NumEdit.Value = "0"
            End If

            Me.cbConcreteFU.Text = .Fu_Beton

            ' These options go straight to _Calculation, not to controls. The concrete grades set
            ' above survive a list rebuild, because the HCC_TELRARIA_Changed handler saves and
            ' restores both combo texts.
            _Calculation.UnCrackedConcrete = .UnCrackedConcrete
            _Calculation.CharacteristicFactor = .CharacteristicFactor
            _Calculation.CalWithDesignValues = .CalWithDesignValues
            _Calculation.HCC_TELRARIA = .HCC_TELRARIA
            _Calculation.CalLinear = .CalLinear

            ' Only the exact value 1 checks the wind box; `WindLast` is restored whatever its
            ' state.
            If .Wind = 1 Then
                Me.cb_WindDIN1055.Checked = True
            Else
                Me.cb_WindDIN1055.Checked = False
            End If

            Me.MonW_NumEdit.Value = .WindLast.ToString

            If .EgGewicht = 1 Then
                Me.cb_Eigengew.Checked = True
            Else
                Me.cb_Eigengew.Checked = False
            End If

            '-----------------------------------

            Me.MonN_NumEdit.Value = .Mon_N.ToString
            Me.MonVx_NumEdit.Value = .Mon_Vx.ToString
            Me.MonVy_NumEdit.Value = .Mon_Vy.ToString
            Me.MonMx_NumEdit.Value = .Mon_Mx.ToString
            Me.MonMy_NumEdit.Value = .Mon_My.ToString
            Me.MonS_NumEdit.Value = .Mon_Sav.ToString

            ' Datenfenster z.Bsp. für Einflußzahlen herstellen
            wTableInput.RestoreTable(_DataElement)

            ' Values outside 1–9 leave every radio untouched. Code 9 maps to `RadioButton25`, not
            ' to a ninth button in sequence.
            Select Case .Art_Bef
                Case 1 : Me.RadioButton1.Checked = True
                Case 2 : Me.RadioButton2.Checked = True
                Case 3 : Me.RadioButton3.Checked = True
                Case 4 : Me.RadioButton4.Checked = True
                Case 5 : Me.RadioButton5.Checked = True
                Case 6 : Me.RadioButton6.Checked = True
                Case 7 : Me.RadioButton7.Checked = True
                Case 8 : Me.RadioButton8.Checked = True
                Case 9 : Me.RadioButton25.Checked = True
            End Select

            ' `RadioButton9` to `RadioButton12` also decide the bolt family in
            ' `SetCalculationValues` and the picture shown by `ComboBox3_Enter`.
            Select Case .KoSta
                Case 1 : Me.RadioButton9.Checked = True
                Case 2 : Me.RadioButton10.Checked = True
                Case 3 : Me.RadioButton11.Checked = True
                Case 4 : Me.RadioButton12.Checked = True
            End Select

            ' The stored type is used directly as a list index. `ComboBox.SelectedIndex` throws
            ' `ArgumentOutOfRangeException` for anything beyond the item count or below -1, so the
            ' value must fit the current `cb_HCCType` list. A change here raises
            ' `ComboBox3_SelectedIndexChanged`, which redraws the bolt.
            cb_HCCType.SelectedIndex = .Bolzen_Typ

            ' Both groups are restored independently. Setting `Checked` in code raises no `Click`,
            ' so the mutual reset in `rd_Rhb_Click`/`rd_Qb_Click` does not run here, and a stored
            ' pair with both codes nonzero keeps both.
            Select Case .Bew_Zug
                Case 0 : Me.rd_Rhb_none.Checked = True
                Case 1 : Me.rd_Rhb_d12.Checked = True
                Case 2 : Me.rd_Rhb_d14.Checked = True
                Case 3 : Me.rd_Rhb_d16.Checked = True
            End Select

            Select Case .Bew_Quer
                Case 0 : Me.rd_Qb_none.Checked = True
                Case 1 : Me.rd_Qb_d8.Checked = True
                Case 2 : Me.rd_Qb_d10.Checked = True
                Case 3 : Me.rd_Qb_d12.Checked = True
                Case 4 : Me.rd_Qb_d14.Checked = True
                Case 5 : Me.rd_Qb_d16.Checked = True
            End Select
            ' `VariA` is set first as the default, so any `Bew_Typ` other than 2, including 0,
            ' ends on `VariA`.
            Me.rd_Qb_VariA.Checked = True
            If .Bew_Typ = 2 Then Me.rd_Qb_VariB.Checked = True

            ' `set_Tab` runs last so it reads the fully restored controls.
            If .reOK = 1 Then OK = True Else OK = False
            set_Tab()
        End With

    End Sub


    ''' <summary>
    ''' Reached through the `DoClear` event; it switches the result form into its "calculate again"
    ''' state. That means hiding the picture, showing `_txtNewCal`, clearing the status via
    ''' `del_stat` and disabling the MON/END buttons. Nothing happens when no result form exists,
    ''' and any exception is swallowed so a clear never interrupts editing.
    ''' </summary>
    Private Sub weg_alt()
        Try
            If Not _frmResult Is Nothing Then
                _frmResult.PictureBox1.Visible = False
                _frmResult.Label1.Text = _txtNewCal
                _frmResult.Label1.Visible = True
                _frmResult.del_stat()
                _frmResult.RBtn_MON.Enabled = False
                _frmResult.RBtn_END.Enabled = False
            End If

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Updates the `TransparencyColumn1` preview from whichever of three editors raised the change,
    ''' compared by reference; any other sender has no effect. `CInt` on the text rounds half to
    ''' even, so "2.5" gives a count of 2.
    ''' </summary>
    Private Sub RefreshTransparencyColumn(ByVal sender As Object)
      'Set the table
      If sender Is ReinCount_NumEdit Then
        TransparencyColumn1.Count = CInt(ReinCount_NumEdit.Value)
      ElseIf sender Is StartAngle_NumEdit Then
        TransparencyColumn1.StartAngle = CSng(StartAngle_NumEdit.Value)
      ElseIf sender Is deltaCover_NumEdit Then
        Dim tp As Single = CSng(deltaCover_NumEdit.Value)
        ' Cover takes one of two fixed values. A deltaCover within ±0.001 of zero, e.g. 0.0005,
        ' gives 4; anything else, e.g. 0.5 or -2, gives 8.
        If Math.Abs(tp) < 0.001 Then
          TransparencyColumn1.Cover = 4
        Else
          TransparencyColumn1.Cover = 8
        End If
      End If
    End Sub

    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Attached to nearly every input by `SetControls_ClearEvents`, so any edit discards
        ' earlier results. The Nothing check covers events that fire before `_Calculation` is
        ' assigned.
        If Not _Calculation Is Nothing Then _Calculation.Clear()
    End Sub

    ' Setzt die Event Behandler bei Veränderung eines NumEdits oder TextBoxes
    Private Sub SetControls_ClearEvents(ByVal MainCon As Control)
        ' Walks the control tree recursively. Inputs of the five listed kinds get the handler;
        ' every other control is treated as a container and descended into, which reaches inputs
        ' inside group boxes, tab pages and panels. Children of a matched input are not visited.
        ' `AddHandler` does not skip duplicates, so a second call would run `ControlChanged` twice
        ' per edit.
        For Each Con As Control In MainCon.Controls
            If TypeOf Con Is HDFrame.NumEdit Then
                AddHandler CType(Con, HDFrame.NumEdit).TextChanged, AddressOf ControlChanged
            ElseIf TypeOf Con Is TextBox Then
                AddHandler CType(Con, TextBox).TextChanged, AddressOf ControlChanged
            ElseIf TypeOf Con Is CheckBox Then
                AddHandler CType(Con, CheckBox).CheckedChanged, AddressOf ControlChanged
            ElseIf TypeOf Con Is RadioButton Then
                AddHandler CType(Con, RadioButton).CheckedChanged, AddressOf ControlChanged
            ElseIf TypeOf Con Is ComboBox Then
                AddHandler CType(Con, ComboBox).SelectedIndexChanged, AddressOf ControlChanged
            Else
                Call SetControls_ClearEvents(Con)
            End If
        Next

   End Sub

    ' Setzt die Event Behandler bei Veränderung eines NumEdits oder TextBoxes
    Private Sub SetNumEdit_Leave(ByVal MainCon As Control)
        ' Same recursive walk. Only NumEdits and ComboBoxes get `NumEdit_Leave`, which restores
        ' the default status text, so text boxes, checkboxes and radios keep their last message
        ' after focus leaves.
        For Each Con As Control In MainCon.Controls
            If TypeOf Con Is HDFrame.NumEdit Then
                AddHandler CType(Con, HDFrame.NumEdit).Leave, AddressOf NumEdit_Leave
            ElseIf TypeOf Con Is ComboBox Then
                AddHandler CType(Con, ComboBox).Leave, AddressOf NumEdit_Leave
            Else
                Call SetNumEdit_Leave(Con)
            End If
        Next
    End Sub

#Region "_Calculation behandlung"
    Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
        ' When a calculation reports completion, focus returns to the calculate button.
        Me.Btn_Cal.Focus()
    End Sub


    Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
        ' Keeps the result form in step whenever `_Calculation` announces a clear.
        weg_alt()

    End Sub
#End Region

    Private Sub _Calculation_HCC_TELRARIA_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.HCC_TELRARIA_Changed
        ' Rebuilds both grade lists for the current `HCC_TELRARIA`. A value of 0 gives five ST
        ' grades (C30/37–C50/60) and seven FU grades (C20/25–C50/60); any other value gives three
        ' ST grades and four FU grades. Texts are read before `Items.Clear` and written back after
        ' the refill; an empty text falls back to a default index.
        Dim txtST As String = cbConcreteST.Text
        Dim txtFU As String = cbConcreteFU.Text
        cbConcreteST.Items.Clear()
        cbConcreteFU.Items.Clear()
        If _Calculation.HCC_TELRARIA = 0 Then
            ' 0beta-W concrete-strenght
            cbConcreteST.Items.Add("C30/37")
            cbConcreteST.Items.Add("C35/45")
            cbConcreteST.Items.Add("C40/50")
            cbConcreteST.Items.Add("C45/55")
            cbConcreteST.Items.Add("C50/60")

            cbConcreteFU.Items.Add("C20/25")
            cbConcreteFU.Items.Add("C25/30")
            cbConcreteFU.Items.Add("C30/37")
            cbConcreteFU.Items.Add("C35/45")
            cbConcreteFU.Items.Add("C40/50")
            cbConcreteFU.Items.Add("C45/55")
            cbConcreteFU.Items.Add("C50/60")
            cbConcreteST.Text = txtST
            ' The default for 0 is index 2, "C40/50".
            If cbConcreteST.Text.Length = 0 Then cbConcreteST.SelectedIndex = 2
        Else

            cbConcreteST.Items.Add("C30/37")
            cbConcreteST.Items.Add("C35/45")
            cbConcreteST.Items.Add("C40/50")


            cbConcreteFU.Items.Add("C20/25")
            cbConcreteFU.Items.Add("C30/37")
            cbConcreteFU.Items.Add("C35/45")
            cbConcreteFU.Items.Add("C40/50")
            cbConcreteST.Text = txtST
            ' The default for the shorter list is index 1, "C35/45".
            If cbConcreteST.Text.Length = 0 Then cbConcreteST.SelectedIndex = 1
        End If
        cbConcreteFU.Text = txtFU
        ' The FU default is index 0, "C20/25", in both lists.
        If cbConcreteFU.Text.Length = 0 Then cbConcreteFU.SelectedIndex = 0

    End Sub


    ' Laden des Inputformulars
    Private Sub frmInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Step order matters. Change handlers are wired before the values are restored, and
        ' `wTableInput.Display` runs before `Restore_Values` because that method calls
        ' `wTableInput.RestoreTable`. `SetDefaultValues` follows the restore.
        TabControl1.Left = 0
        TabControl1.Top = 0
        TabControl1.Width = Me.ClientSize.Width
        ' `GbCircleColumn` sits exactly on top of `GroupBox6`, so both panels share one spot on
        ' the page.
        Me.GbCircleColumn.Location = Me.GroupBox6.Location

        ' Die Eventbehandler bei Veränderung eines NumEdits / TextBox, ... setzen
        SetControls_ClearEvents(Me)
        SetNumEdit_Leave(Me)

        ' am Anfang unsichtbar
        Me.PBox5.Visible = False
        Me.PBox6.Visible = False
        ' These two radios start hidden, yet `Restore_Values` can still check them for `Art_Bef` 5
        ' or 6.
        Me.RadioButton5.Visible = False
        Me.RadioButton6.Visible = False


        OK = False

        ' Die Dock-Optionen für das Tabellenblatt setzen
        Me.wTableInput.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' `TopLevel` must be False before the form is added below: WinForms rejects adding a
        ' top-level form to another control's collection with an `ArgumentException`.
        Me.wTableInput.TopLevel = False
        Me.wTableInput.Dock = DockStyle.Fill
        Me.PanelTableInput.Controls.Add(Me.wTableInput)

        'Das Datenblatt initialisieren
        Me.wTableInput.Display(_Calculation, _DataElement)

        Call Restore_Values()   'Daten anzeigen
        Me.SetDefaultValues()   ' Standardwerte anzeigen

        ' Registers this element as the template used for new positions.
        HDFrame.Data.StructureComponent.SpecificationForNewPosition = _DataElement

    End Sub

    Private Sub SetCalculationValues()

        'Stegdreieck:
        With _Calculation
            ' Clearing first drops earlier results before the controls are copied in.
            ' `CInt`/`CDbl` throw `InvalidCastException` on non-numeric text, so every NumEdit
            ' read here must hold a number. The mounting loads N to My are not copied here;
            ' `Calculation` puts them into the load table.
            .Clear()
            .DataElement = _DataElement

            .Position = TextPosition.Text
            .Anzahl = CInt(Anz_NumEdit.Value)
            .Stu_a = CDbl(a_NumEdit.Value)
            .Stu_b = CDbl(b_NumEdit.Value)
            .Stu_k = CDbl(k_NumEdit.Value)
            .Stu_h = CDbl(h_NumEdit.Value)


            ' This mirrors the restore branch. Checked writes only deltaCover from the rectangle
            ' editor, leaving ReinCount and StartAngle as `Clear` left them.
            If Me.cbCircleColumn.Checked = False Then
                .CircleColumn_ReinCount = Convert.ToInt32(Me.ReinCount_NumEdit.Value)
                .CircleColumn_StartAngle = Convert.ToSingle(Me.StartAngle_NumEdit.Value)
                .deltaCover = Convert.ToSingle(Me.deltaCover_NumEdit.Value)
            Else
                .deltaCover = Convert.ToSingle(Me.deltaCoverRetangleColumn_NumEdit.Value)
            End If


            .Stu_Beton = Me.cbConcreteST.Text


            .Fu_d = CDbl(hd_NumEdit.Value)
            .Fu_c = CDbl(c_NumEdit.Value)

            ' An unchecked edge writes flag 0 and distance 0.0, whatever its NumEdit shows; a
            ' checked edge writes 1 and the edit's value.
            If cb_a1.Checked = True Then
                .l_ja = 1
                .Fu_l = CDbl(a1_NumEdit.Value)
            Else
                .l_ja = 0
                .Fu_l = 0.0
            End If
            If cb_a2.Checked = True Then
                .r_ja = 1
                .Fu_r = CDbl(a2_NumEdit.Value)
            Else
                .r_ja = 0
                .Fu_r = 0.0
            End If
            If cb_a3.Checked = True Then
                .o_ja = 1
                .Fu_o = CDbl(a3_NumEdit.Value)
            Else
                .o_ja = 0
                .Fu_o = 0.0
            End If
            If cb_a4.Checked = True Then
                .u_ja = 1
                .Fu_u = CDbl(a4_NumEdit.Value)
            Else
                .u_ja = 0
                .Fu_u = 0.0
            End If

            .Fu_Beton = cbConcreteFU.Text

            ' `WindLast` is assigned only when the box is checked; otherwise it keeps what `Clear`
            ' left.
            If cb_WindDIN1055.Checked = True Then
                .Wind = 1
                .WindLast = CDbl(MonW_NumEdit.Value)
            Else
                .Wind = 0
            End If

            If cb_Eigengew.Checked = True Then
                .EgGewicht = 1
            Else
                .EgGewicht = 0
            End If

            .Mon_Sav = CDbl(MonS_NumEdit.Value)

            ' These are independent Ifs, so the last checked button in this list wins, and with
            ' none checked `Art_Bef` keeps its post-Clear value. `InputError` checks
            ' `GroupBox6`/`GroupBox7` before this runs.
            If Me.RadioButton1.Checked = True Then .Art_Bef = 1
            If Me.RadioButton2.Checked = True Then .Art_Bef = 2
            If Me.RadioButton3.Checked = True Then .Art_Bef = 3
            If Me.RadioButton4.Checked = True Then .Art_Bef = 4
            If Me.RadioButton5.Checked = True Then .Art_Bef = 5
            If Me.RadioButton6.Checked = True Then .Art_Bef = 6
            If Me.RadioButton7.Checked = True Then .Art_Bef = 7
            If Me.RadioButton8.Checked = True Then .Art_Bef = 8
            If Me.RadioButton25.Checked = True Then .Art_Bef = 9

            If Me.RadioButton9.Checked = True Then .KoSta = 1
            If Me.RadioButton10.Checked = True Then .KoSta = 2
            If Me.RadioButton11.Checked = True Then .KoSta = 3
            If Me.RadioButton12.Checked = True Then .KoSta = 4

            ' bolzentyp, z. Bsp. ks12
            If Me.RadioButton9.Checked = True Then
                ' `KoSta` above and `Bolzen_Typ` come from the same four radios. `RadioButton9`
                ' gives 1 and `HAB_H`, `RadioButton10` gives 2 and `HAB_S`, `RadioButton11` gives
                ' 3 and `HAB_MH`, and `RadioButton12` gives 4 and `HAB_MS`.
                .Bolzen_Typ = eBolzenTyp.HAB_H
            ElseIf Me.RadioButton10.Checked = True Then
                .Bolzen_Typ = eBolzenTyp.HAB_S
            ElseIf Me.RadioButton11.Checked = True Then
                .Bolzen_Typ = eBolzenTyp.HAB_MH
            ElseIf Me.RadioButton12.Checked = True Then
                .Bolzen_Typ = eBolzenTyp.HAB_MS
            End If
            ' The same bolt text goes to the name and to both the MON and END status; the solver
            ' computes "HAB MH30(36)" as the HAB MH36 it is written under.
            .Bolzen_Name = cb_HCCType.Text
            .Status_MON.SelectBolt = cb_HCCType.Text.Replace("30(36)", "36")
            .Status_END.SelectBolt = cb_HCCType.Text.Replace("30(36)", "36")

            ' These are the same codes `Restore_Values` reads back: 0–3 for `Bew_Zug` and 0–5 for
            ' `Bew_Quer`.
            If Me.rd_Rhb_none.Checked = True Then .Bew_Zug = 0
            If Me.rd_Rhb_d12.Checked = True Then .Bew_Zug = 1
            If Me.rd_Rhb_d14.Checked = True Then .Bew_Zug = 2
            If Me.rd_Rhb_d16.Checked = True Then .Bew_Zug = 3

            If Me.rd_Qb_none.Checked = True Then .Bew_Quer = 0
            If Me.rd_Qb_d8.Checked = True Then .Bew_Quer = 1
            If Me.rd_Qb_d10.Checked = True Then .Bew_Quer = 2
            If Me.rd_Qb_d12.Checked = True Then .Bew_Quer = 3
            If Me.rd_Qb_d14.Checked = True Then .Bew_Quer = 4
            If Me.rd_Qb_d16.Checked = True Then .Bew_Quer = 5

            ' With neither variant checked, `Bew_Typ` keeps its post-Clear value.
            If Me.rd_Qb_VariA.Checked Then .Bew_Typ = 1
            If Me.rd_Qb_VariB.Checked Then .Bew_Typ = 2

            ' Only the three listed norms are copied; any other value leaves `.Norm` as `Clear`
            ' left it.
            Select Case _DataElement.Norm
                    Case Data_Element.eNorm.DIN
                        .Norm = Data_Element.eNorm.DIN
                    Case Data_Element.eNorm.EC2_GER
                        .Norm = Data_Element.eNorm.EC2_GER
                    Case Data_Element.eNorm.EC2_ITA
                        .Norm = Data_Element.eNorm.EC2_ITA
            End Select

        End With

    End Sub

    ' Test ob alle notwendigen RadioButtons gesetzt
    Private Sub InputError()

        ' Starts from success and clears old messages, then requires a checked radio among the
        ' direct children of each of two group boxes; radios nested deeper are not seen. Both
        ' failures are recorded (1001, 1002), but only the first switches to tab index 3 and shows
        ' a message box, because the second is guarded by OK. For example, both groups empty gives
        ' two errors and one box.
        OK = True
        _Calculation.msgList.Clear()

        Dim Con As Control
        Dim Found As Boolean = False

        For Each Con In GroupBox6.Controls

            If TypeOf Con Is RadioButton Then
                If CType(Con, RadioButton).Checked = True Then
                    Found = True
                    Exit For
                End If
            End If
        Next

        If Found = False Then
            _Calculation.msgList.SetError(1001)
            If OK = True Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show(_msgText(0), _Language.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                OK = False
            End If
        End If

        Found = False
        For Each Con In GroupBox7.Controls

            If TypeOf Con Is RadioButton Then
                If CType(Con, RadioButton).Checked = True Then
                    Found = True
                    Exit For
                End If
            End If
        Next

        If Found = False Then
            _Calculation.msgList.SetError(1002)
            If OK = True Then
                TabControl1.SelectedIndex = 3
                MessageBox.Show(_msgText(1), _Language.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                OK = False
            End If
        End If

        ' The message list is refreshed only when a check failed.
        If OK = False Then _Calculation.msgList.Update()

    End Sub

    Private Sub Calculation()

        ' If the input check fails, the method stops before `SetCalculationValues`, so
        ' `_Calculation` receives no new input.
        RefreshValues()

        InputError()    ' test of input

        If Not OK Then Exit Sub

        Call SetCalculationValues() ' Alle Daten übernehmen

        ' Die Belastungstabelle übernehmen
        Dim LoadData As LoadCase
        ' A new table on every run means rows from a previous run never accumulate.
        Dim MTable As DataLoadTable = New DataLoadTable
        _Calculation.DataLoadTable = MTable

        ' die Lastfälle aus dem Datenobjekt in die Berechnung speichern
        For i As Integer = 0 To _DataElement.Loads.Count - 1
            ' Each stored load case is copied field by field; with no stored loads, the table
            ' holds only the mounting case.
            LoadData = New LoadCase
            LoadData.Commend = _DataElement.Loads(i).Commend
            LoadData.N = _DataElement.Loads(i).N
            LoadData.Vx = _DataElement.Loads(i).Vx
            LoadData.Vy = _DataElement.Loads(i).Vy
            LoadData.Mx = _DataElement.Loads(i).Mx
            LoadData.My = _DataElement.Loads(i).My
            MTable.Add(LoadData)
        Next

        'Monteurlastfall als letzter übernehmen
        LoadData = New LoadCase
        LoadData.N = Convert.ToDouble(MonN_NumEdit.Value)
        LoadData.Vx = Convert.ToDouble(MonVx_NumEdit.Value)
        LoadData.Vy = Convert.ToDouble(MonVy_NumEdit.Value)
        LoadData.Mx = Convert.ToDouble(MonMx_NumEdit.Value)
        LoadData.My = Convert.ToDouble(MonMy_NumEdit.Value)
        MTable.Add(LoadData)

        ' `SetCalculationValues` already set `Mon_Sav` from the same edit; it is written again
        ' here after the table is built.
        _Calculation.Mon_Sav = Convert.ToDouble(MonS_NumEdit.Value)


        _Calculation.Calculation()
        ' OK now reflects the solver's result, not just the input check.
        OK = _Calculation.Ok

    End Sub

    ' Berechnung starten
    Private Sub Btn_Cal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cal.Click
        ' The wait cursor shows while the input check and solver run on the UI thread.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Call Calculation()
        System.Windows.Forms.Cursor.Current = Cursors.Default   ' Mauszeiger zurücksetzen
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, _
                                                                                                                    RadioButton7.CheckedChanged, RadioButton8.CheckedChanged, RadioButton9.CheckedChanged, RadioButton10.CheckedChanged, RadioButton11.CheckedChanged, RadioButton12.CheckedChanged, _
                                                                                                                    rd_Qb_none.CheckedChanged, rd_Qb_d8.CheckedChanged, rd_Qb_d10.CheckedChanged, rd_Qb_d12.CheckedChanged, rd_Qb_d14.CheckedChanged, rd_Qb_d16.CheckedChanged
        ' `CheckedChanged` fires both for the button being unchecked and for the one being
        ' checked, so one switch calls `set_Tab` twice.
        Call set_Tab()  ' Anzeige Grenzwerte

    End Sub

    Private Sub rd_Rhb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd_Rhb_d12.Click, rd_Rhb_d14.Click, rd_Rhb_d16.Click
        ' Only user clicks reach this. Picking an `rd_Rhb` diameter forces `rd_Qb_none`, whose
        ' `CheckedChanged` then refreshes `set_Tab`. `rd_Rhb_none` is not in the list, so choosing
        ' it leaves the other group alone.
        Me.rd_Qb_none.Checked = True
    End Sub

    Private Sub rd_Qb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd_Qb_d8.Click, rd_Qb_d10.Click, rd_Qb_d12.Click, rd_Qb_d14.Click, rd_Qb_d16.Click
        ' This mirrors `rd_Rhb_Click`: picking an `rd_Qb` diameter resets the `rd_Rhb` group to
        ' none.
        Me.rd_Rhb_none.Checked = True
    End Sub

    ' RandNähe
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_a1.CheckedChanged
        ' Each of the four edge boxes refreshes the limits first and then redraws the edges.
        Call set_Tab()  ' Anzeige Grenzwerte
        Call zeig_raender()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_a2.CheckedChanged
        Call set_Tab()  ' Anzeige Grenzwerte
        Call zeig_raender()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_a3.CheckedChanged
        Call set_Tab()  ' Anzeige Grenzwerte
        Call zeig_raender()
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_a4.CheckedChanged
        Call set_Tab()  ' Anzeige Grenzwerte
        Call zeig_raender()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_WindDIN1055.CheckedChanged
        Call set_Tab()
    End Sub

    Private Sub CheckBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_WindDIN1055.Click
        ' Handled on `Click` rather than `CheckedChanged`, so `zeig_last` runs only on a user
        ' click, not when `Restore_Values` sets the box.
        Call zeig_last(16)
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Eigengew.CheckedChanged
        Call set_Tab()  ' Anzeige Grenzwerte

    End Sub

    Private Sub CheckBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Eigengew.Click
        Call zeig_last(15)
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCircleColumn.CheckedChanged
        Call set_Tab()
    End Sub

    Private Sub CheckBox7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCircleColumn.Click
        ' Checking the box also forces `RadioButton1`, which `SetCalculationValues` turns into
        ' `Art_Bef` 1. This is a `Click` handler, so restoring a file does not force it.
        If Me.cbCircleColumn.Checked Then
            Call draw_stu(True, True, False, False, False, False, False)
            Me.RadioButton1.Checked = True
        End If
        If Me.cbCircleColumn.Checked = False Then
            Call draw_stu(True, False, False, False, False, False, True)

        End If
    End Sub

    Private Sub TextPosition_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPosition.Enter, TextPosition.Click
        RaiseEvent statusbarmessage(_Stbtxt(1))
    End Sub

    Private Sub Anz_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anz_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(2))
    End Sub

    Private Sub a_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles a_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(3))
        ' The drawing chosen on focus depends on the column shape the checkbox selects.
        If cbCircleColumn.Checked Then Call draw_stu(True, False, False, False, False, False, False)
        If cbCircleColumn.Checked = False Then Call draw_stu(False, False, False, False, False, False, True)


    End Sub

    Private Sub NumEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent statusbarmessage(_Stbtxt(0))
    End Sub

    Private Sub b_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(4))

        If cbCircleColumn.Checked = True Then Call draw_stu(False, True, False, False, False, False, False)
        If cbCircleColumn.Checked = False Then Call draw_stu(False, False, False, False, False, False, True)
    End Sub

    Private Sub a1_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles a1_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(5))
        ' Both branches pass the same flags, so the a1 highlight does not depend on the column
        ' shape; the same holds for a2–a4.
        If cbCircleColumn.Checked = True Then Call draw_stu(False, False, True, False, False, False, False)
        If cbCircleColumn.Checked = False Then Call draw_stu(False, False, True, False, False, False, False)
    End Sub

    Private Sub a2_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles a2_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(6))
        If cbCircleColumn.Checked = True Then Call draw_stu(False, False, False, True, False, False, False)
        If cbCircleColumn.Checked = False Then Call draw_stu(False, False, False, True, False, False, False)
    End Sub

    Private Sub a3_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles a3_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(7))
        If cbCircleColumn.Checked = True Then Call draw_stu(False, False, False, False, True, False, False)
        If cbCircleColumn.Checked = False Then Call draw_stu(False, False, False, False, True, False, False)
    End Sub

    Private Sub a4_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles a4_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(8))
        If cbCircleColumn.Checked = True Then Call draw_stu(False, False, False, False, False, True, False)
        If cbCircleColumn.Checked = False Then Call draw_stu(False, False, False, False, False, True, False)

    End Sub

    Private Sub h_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles h_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(9))
        ' Each of the three `draw_h` flags marks one of h, hd and c, matching the field that took
        ' focus.
        Call draw_h(True, False, False)
    End Sub

    Private Sub hd_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hd_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(10))
        Call draw_h(False, True, False)
    End Sub

    Private Sub c_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(11))
        Call draw_h(False, False, True)
    End Sub

    Private Sub k_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles k_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(12))
        Call draw_Kante()  ' Stegebene
    End Sub

    Private Sub MonN_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonN_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(13))
    End Sub

    Private Sub MonVx_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonVx_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(14))
    End Sub

    Private Sub MonVy_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonVy_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(15))
    End Sub

    Private Sub MonMx_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonMx_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(16))
    End Sub

    Private Sub MonMy_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonMy_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(17))
    End Sub

    Private Sub MonS_NumEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonS_NumEdit.Enter
        RaiseEvent statusbarmessage(_Stbtxt(18))
    End Sub

    Private Sub TextPosBem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPosBem.Enter, TextPosBem.Click
        RaiseEvent statusbarmessage(_Stbtxt(29))
    End Sub

    Private Sub cbConcreteST_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbConcreteST.Enter, cbConcreteFU.Enter
        RaiseEvent statusbarmessage(_Stbtxt(30))
    End Sub

    Private Sub ComboBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_HCCType.Enter
        RaiseEvent statusbarmessage(_Stbtxt(31))
        ' Shows the sketch form's list and the picture for the family picked by the
        ' `RadioButton9`–`RadioButton12` group; with none checked, no picture is shown.
        _frmSkizze.ListBox1.Visible = True
        If RadioButton9.Checked = True Then zeig_Bild(1)
        If RadioButton10.Checked = True Then zeig_Bild(2)
        If RadioButton11.Checked = True Then zeig_Bild(3)
        If RadioButton12.Checked = True Then zeig_Bild(4)

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_HCCType.SelectedIndexChanged
        ' `SetControls_ClearEvents` also attached `ControlChanged` to this combo, so a bolt change
        ' both redraws and clears the calculation.
        zeig_Bolzen(cb_HCCType.Text)

    End Sub

End Class
End Namespace
