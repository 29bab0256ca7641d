' A modal dialog that turns characteristic permanent (G) and variable (Q) forces and moments into
' combined load cases, one for each pair of partial safety factors. Display attaches a
' LoadCombi_Wizard_1 to the element's loads, creating one with three default factor pairs if none
' is present. The Load handler then copies that object's forces and pairs into the editors and
' list. The OK handler writes the edited values back and fills Loads with one LoadCase per pair.
' The wizard object stays on the element, so values confirmed with OK are shown again next time.
' Display must run before the form is shown because the Load handler reads _Wizard.
Namespace HCC
Public Class frmLoadCaseWizard_1
    Inherits System.Windows.Forms.Form
    Dim _Calculation As CalHCC
    Dim _Wizard As LoadCombi_Wizard_1
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
    Private _Loads As New DataLoadTable
    ''' <summary>
    ''' Declared with upper bound 2 (three slots), but SetLanguage fills only slots 0 and 1, which
    ''' are the duplicate-pair error and the delete confirmation.
    ''' </summary>
    Private _msgtxt(2) As String

    ReadOnly Property Loads() As DataLoadTable
        Get
            Return _Loads
        End Get
    End Property

    ''' <summary>
    ''' Re-applies every text when the language changes while the dialog is open.
    ''' </summary>
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Recurses into every child so group boxes and radio buttons nested in containers also get
    ''' their text, looked up by control name; other control types are only searched for children.
    ''' </summary>
    Private Sub SetLanguageControls(ByVal MainCon As Control)
        Dim C As Control
        For Each C In MainCon.Controls
            If TypeOf C Is GroupBox Then
                CType(C, GroupBox).Text = _Language.GetString(C.Name)
            ElseIf TypeOf C Is RadioButton Then
                CType(C, RadioButton).Text = _Language.GetString(C.Name)
            End If
            SetLanguageControls(C)
        Next
    End Sub

    Private Sub SetLanguage()
        With _Language
            Dim i As Integer
            ' Form texts come from the section named after the form; Clear and Load("General")
            ' then switch to the shared section for the three buttons.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            SetLanguageControls(Me)

            ' GetUpperBound is 2, so with the -1 the loop reads msgText_1 and msgText_2 into slots
            ' 0 and 1.
            For i = 0 To _msgtxt.GetUpperBound(0) - 1
                _msgtxt(i) = .GetString("msgText_" & (i + 1).ToString)
            Next

            ' The localized word is followed by a fixed symbol text, for example the lblN string
            ' plus " N G,k =".
            lblNg.Text = .GetString("lblN") + " N G,k ="
            lblNq.Text = .GetString("lblN") + " N Q,k ="
            lblVxg.Text = .GetString("lblV") + " Vx G,k ="
            lblVxq.Text = .GetString("lblV") + " Vx Q,k ="
            lblVyg.Text = .GetString("lblV") + " Vy G,k ="
            lblVyq.Text = .GetString("lblV") + " Vy Q,k ="
            lblMxg.Text = .GetString("lblM") + " Mx G,k ="
            lblMxq.Text = .GetString("lblM") + " Mx Q,k ="
            lblMyg.Text = .GetString("lblM") + " My G,k ="
            lblMyq.Text = .GetString("lblM") + " My Q,k ="

            .Clear()
            .Load("General")
            Btn_OK.Text = .GetString("OK")
            Btn_Cancel.Text = .GetString("Cancel")
            Btn_Help.Text = .GetString("Help")

            .Clear()
        End With
    End Sub

    Public Function Display(ByVal Calculation As CalHCC, ByRef DataElement As Data_Element) As DialogResult
        _Calculation = Calculation
        ' Results start empty on every call; only the OK handler adds load cases.
        _Loads.Clear()

        ' A wizard of any other type on the element is dropped so the next check replaces it with
        ' a fresh one with default factors.
        If Not TypeOf CType(DataElement.Loads, LoadBasis).LoadCombiWizard Is LoadCombi_Wizard_1 Then
            CType(DataElement.Loads, LoadBasis).LoadCombiWizard = Nothing
        End If

        If CType(DataElement.Loads, LoadBasis).LoadCombiWizard Is Nothing Then
            'zum Rechnen eine Instanz erzeugen
            CType(DataElement.Loads, LoadBasis).LoadCombiWizard = New LoadCombi_Wizard_1
            _Wizard = CType(DataElement.Loads, LoadBasis).LoadCombiWizard
            'Default-Werte
            Dim GQ As TSF_GQ
            GQ = New TSF_GQ
            ' Default pairs (G, Q) are (1.35, 1.5), (1, 1.5) and (1.35, 0); for EC2_ITA the G
            ' factor of the first and third pair is 1.4 instead.
            Select Case DataElement.Norm
                Case Data_Element.eNorm.EC2_ITA
                    GQ.TSF_G = 1.4
                Case Else
                    GQ.TSF_G = 1.35
            End Select
            GQ.TSF_Q = 1.5
            _Wizard.TSF.Add(GQ)
            GQ = New TSF_GQ
            GQ.TSF_G = 1
            GQ.TSF_Q = 1.5
            _Wizard.TSF.Add(GQ)
            GQ = New TSF_GQ
            Select Case DataElement.Norm
                Case Data_Element.eNorm.EC2_ITA
                    GQ.TSF_G = 1.4
                Case Else
                    GQ.TSF_G = 1.35
            End Select
            GQ.TSF_Q = 0
            _Wizard.TSF.Add(GQ)

        Else
            'wieder die Instanz holen als Zeiger, daher bleiben die Änderungen erhalten
            _Wizard = CType(DataElement.Loads, LoadBasis).LoadCombiWizard
        End If
        Return MyBase.ShowDialog()

    End Function

    Private Sub frmLoadCaseWizard_1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()

        'Texte
        EndNg_NumEdit.Value = _Wizard.Load_G.N.ToString
        EndNq_NumEdit.Value = _Wizard.Load_Q.N.ToString

        EndVxg_NumEdit.Value = _Wizard.Load_G.Vx.ToString
        EndVxq_NumEdit.Value = _Wizard.Load_Q.Vx.ToString
        EndVyg_NumEdit.Value = _Wizard.Load_G.Vy.ToString
        EndVyq_NumEdit.Value = _Wizard.Load_Q.Vy.ToString
        EndMxg_NumEdit.Value = _Wizard.Load_G.Mx.ToString
        EndMxq_NumEdit.Value = _Wizard.Load_Q.Mx.ToString
        EndMyg_NumEdit.Value = _Wizard.Load_G.My.ToString
        EndMyq_NumEdit.Value = _Wizard.Load_Q.My.ToString

        ' The list holds the TSF_GQ objects themselves and shows their ToString text.
        For i As Integer = 0 To _Wizard.TSF.Count - 1
            ListBox_Combi.Items.Add(_Wizard.TSF(i))
        Next

    End Sub

    Private Sub Btn_AddCombi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddCombi.Click
        Dim gq As New TSF_GQ()
        gq.TSF_G = NumEdit_G.Value
        gq.TSF_Q = NumEdit_Q.Value

        ' Duplicates are found by comparing display text, so two pairs that format the same are
        ' rejected with message 0 even if their values differ in digits the text does not show.
        If gq.ToString.Length = 0 Then Exit Sub
        For i As Integer = 0 To ListBox_Combi.Items.Count - 1
            If CType(ListBox_Combi.Items(i), TSF_GQ).ToString = gq.ToString Then
                MessageBox.Show(_msgtxt(0), _Language.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        ListBox_Combi.Items.Add(gq)
    End Sub

    Private Sub Btn_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Del.Click
        If ListBox_Combi.SelectedItem Is Nothing Then Exit Sub
        If MessageBox.Show(_msgtxt(1), _Language.Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ListBox_Combi.Items.Remove(ListBox_Combi.SelectedItem)
    End Sub

    Private Sub Btn_MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_MoveUp.Click
        If ListBox_Combi.SelectedItem Is Nothing Then Exit Sub
        ' The first item cannot move up.
        If ListBox_Combi.SelectedIndex <= 0 Then Exit Sub

        ' The starting index is saved because the insert and remove change the list around the
        ' selection.
        Dim i As Integer = ListBox_Combi.SelectedIndex
        ListBox_Combi.Items.Insert(ListBox_Combi.SelectedIndex - 1, ListBox_Combi.SelectedItem)
        ListBox_Combi.Items.RemoveAt(ListBox_Combi.SelectedIndex)
        ListBox_Combi.SelectedIndex = i - 1

    End Sub

    Private Sub Btn_MoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_MoveDown.Click
        If ListBox_Combi.SelectedItem Is Nothing Then Exit Sub
        If ListBox_Combi.SelectedIndex >= ListBox_Combi.Items.Count - 1 Then Exit Sub

        Dim i As Integer = ListBox_Combi.SelectedIndex
        ' Inserting at index+2 puts the copy after the next item. Example: with A,B,C and B
        ' selected at 1, inserting at 3 gives A,B,C,B. Removing the original at 1 gives A,C,B, and
        ' the selection moves to 2.
        ListBox_Combi.Items.Insert(ListBox_Combi.SelectedIndex + 2, ListBox_Combi.SelectedItem)
        ListBox_Combi.Items.RemoveAt(ListBox_Combi.SelectedIndex)
        ListBox_Combi.SelectedIndex = i + 1
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        'Ergebnisse abholen
        _Wizard.TSF.Clear()
        For i As Integer = 0 To ListBox_Combi.Items.Count - 1
            _Wizard.TSF.Add(ListBox_Combi.Items.Item(i))
        Next

        'Kombies ausrechnen

        _Wizard.Load_G.N = EndNg_NumEdit.Value
        _Wizard.Load_Q.N = EndNq_NumEdit.Value

        _Wizard.Load_G.Vx = EndVxg_NumEdit.Value
        _Wizard.Load_Q.Vx = EndVxq_NumEdit.Value
        _Wizard.Load_G.Vy = EndVyg_NumEdit.Value
        _Wizard.Load_Q.Vy = EndVyq_NumEdit.Value
        _Wizard.Load_G.Mx = EndMxg_NumEdit.Value
        _Wizard.Load_Q.Mx = EndMxq_NumEdit.Value
        _Wizard.Load_G.My = EndMyg_NumEdit.Value
        _Wizard.Load_Q.My = EndMyq_NumEdit.Value

        Dim L As LoadCase
        ' Each component is G factor × G value + Q factor × Q value. Example: pair (1.35, 1.5)
        ' with N G = 100 and N Q = 40 gives 135 + 60 = 195.
        For i As Integer = 0 To _Wizard.TSF.Count - 1
            L = New LoadCase
            _Loads.Add(L)
            ' The pair's display text becomes the load case label.
            L.Commend = _Wizard.TSF(i).ToString
            L.N = _Wizard.TSF(i).TSF_G * _Wizard.Load_G.N + _Wizard.TSF(i).TSF_Q * _Wizard.Load_Q.N
            L.Vx = _Wizard.TSF(i).TSF_G * _Wizard.Load_G.Vx + _Wizard.TSF(i).TSF_Q * _Wizard.Load_Q.Vx
            L.Vy = _Wizard.TSF(i).TSF_G * _Wizard.Load_G.Vy + _Wizard.TSF(i).TSF_Q * _Wizard.Load_Q.Vy
            L.Mx = _Wizard.TSF(i).TSF_G * _Wizard.Load_G.Mx + _Wizard.TSF(i).TSF_Q * _Wizard.Load_Q.Mx
            L.My = _Wizard.TSF(i).TSF_G * _Wizard.Load_G.My + _Wizard.TSF(i).TSF_Q * _Wizard.Load_Q.My
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub ListBox_Combi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Combi.DoubleClick
        If ListBox_Combi.SelectedItem Is Nothing Then Exit Sub
        Dim GQ As TSF_GQ
        GQ = ListBox_Combi.SelectedItem
        ' Copies the chosen pair into the editors so it can be adjusted and added again. The
        ' format shows at least one and at most four decimals.
        NumEdit_G.Value = GQ.TSF_G.ToString("0.0###")
        NumEdit_Q.Value = GQ.TSF_Q.ToString("0.0###")
    End Sub

    Private Sub Btn_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Help.Click
        ' Opens a fixed topic ID in the help file supplied by the language object.
        System.Windows.Forms.Help.ShowHelp(Me, _Language.HelpFile, HelpNavigator.TopicId, 1333)
    End Sub

    Private Sub frmLoadCaseWizard_1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 reuses the Help button so both paths open the same topic.
        If e.KeyCode = Keys.F1 Then Btn_Help.PerformClick()
    End Sub

End Class
End Namespace
