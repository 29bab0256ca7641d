' Options dialog that edits settings of a calculation object: two designer address lines, a
' characteristic factor and a cracked/uncracked concrete choice. It also lets the user switch the
' interface language. Display stores the calculation and solution data and then shows the form
' modally. The Load handler fills the controls from stored settings and from the calculation, and
' OK writes the values back. Display must be used to open the form, because Load reads
' _Calculation. Control captions come from the language object and are reapplied whenever it
' raises Changed.
Option Strict On

Imports HDFrame

Namespace HCC
Public Class frmOptions
    'Language Selection
    'Language Settings
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj


    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub
    ''' <summary>
    ''' Walks the control tree recursively. Check boxes, labels and radio buttons get the string
    ''' keyed by their own control name, and every control, containers included, is then searched
    ''' for children.
    ''' </summary>
    Private Sub SetLanguageControls(ByVal MainCon As Control)
        Dim TmpControl As Control
        For Each TmpControl In MainCon.Controls
            If TypeOf TmpControl Is CheckBox Then
                CType(TmpControl, CheckBox).Text = _Language.GetString(TmpControl.Name)
            ElseIf TypeOf TmpControl Is Label Then
                CType(TmpControl, Label).Text = _Language.GetString(TmpControl.Name)
            ElseIf TypeOf TmpControl Is RadioButton Then
                CType(TmpControl, RadioButton).Text = _Language.GetString(TmpControl.Name)
            End If
            SetLanguageControls(TmpControl)
        Next
    End Sub

    Private Sub SetLanguage()
        Dim i As Integer
        Dim iSel As Integer
        With _Language
            .Load(Name)
            Text = .GetString("Caption")
            SetLanguageControls(Me)
            cmdLine1.Text = .GetString("cmdLine1")
            cmdLine2.Text = .GetString("cmdLine2")
            'Tab Page
            For i = 0 To TP_Options.TabCount - 1
                ' Tab captions are keyed by one-based position, so the first tab reads "Tab_1".
                TP_Options.TabPages.Item(i).Text = .GetString("Tab_" & (i + 1).ToString)
            Next
            'CB_crackedConcrete 
            iSel = CB_crackedConcrete.SelectedIndex
            ' Clearing the items drops the selection, so the index saved just before is restored
            ' afterwards. On the first call it is -1 and is taken from the calculation instead,
            ' with index 1 meaning uncracked.
            CB_crackedConcrete.Items.Clear()
            CB_crackedConcrete.Items.Add(.GetString("CB_crackedConcrete_1"))
            CB_crackedConcrete.Items.Add(.GetString("CB_crackedConcrete_2"))
            If iSel < 0 Then
                If _Calculation.UnCrackedConcrete = False Then
                    CB_crackedConcrete.SelectedIndex = 0
                Else
                    CB_crackedConcrete.SelectedIndex = 1
                End If
            Else
                CB_crackedConcrete.SelectedIndex = iSel
            End If
            ' The form's own strings are cleared before the shared "General" section is loaded for
            ' the OK and Cancel captions.
            .Clear()
            .Load("General")
            Btn_OK.Text = .GetString("OK")
            Btn_Cancel.Text = .GetString("Cancel")
            .Clear()
        End With
    End Sub

    'Calculations 
    Private _Calculation As CalHCC
    Private _Data As SolutionData

    Public Function Display(ByVal Calculation As CalHCC, ByVal Data As SolutionData) As System.Windows.Forms.DialogResult
        _Calculation = Calculation
        _Data = Data
        Me.ShowDialog()
        Return DialogResult
    End Function

    Private Sub Btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        ' The designer lines are copied into the project and saved as the User_1 and User_2
        ' settings only when either one differs.
        If (Designer_1.Text <> _Data.Project.Adr(0)) Or (Designer_2.Text <> _Data.Project.Adr(1)) Then
            _Data.Project.Adr(0) = Designer_1.Text
            _Data.Project.Adr(1) = Designer_2.Text
            HDFrame.Setting.SetValue("Options", "User_1", Designer_1.Text)
            HDFrame.Setting.SetValue("Options", "User_2", Designer_2.Text)
        End If
        _Calculation.CharacteristicFactor = CDbl(TSF_NumEdit.Value)
        ' Index 1 means uncracked, the same mapping SetLanguage uses.
        _Calculation.UnCrackedConcrete = (CB_crackedConcrete.SelectedIndex = 1)

        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' Setting DialogResult on a modal form closes it without applying any edits.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        SetLanguage()
        'Fill the Language Combobox
        With GetType(Language.eLanguage)
            ' The loop stops one short of the last enum name. Position i stands for enum value i +
            ' 1, as the NationalLanguage comparison shows.
            For i = 0 To .GetEnumNames.GetUpperBound(0) - 1
                If Language.Obj.IsAvailabl(i) Then
                    ImageComboLanguage.Items.Add(New System.Windows.Forms.ImageComboItem(Language.Obj.GetLanguageName(i), i, i + 1))
                    If CType(Language.Obj.NationalLanguage, Integer) = i + 1 Then
                        ImageComboLanguage.SelectedIndex = ImageComboLanguage.Items.Count - 1
                    End If
                End If
            Next
        End With
        'User 
        Designer_1.Text = CStr(HDFrame.Setting.GetValue("Options", "User_1", ""))
        Designer_2.Text = CStr(HDFrame.Setting.GetValue("Options", "User_2", ""))
        TP_Options.SelectedTab = TP_General
        ' Shown with two decimals, for example 1.5 appears as "1.50".
        TSF_NumEdit.Value = _Calculation.CharacteristicFactor.ToString("N2")

        ' The concrete choice is offered only when HCCPlus is active. Otherwise it is hidden and
        ' set to the first item's text.
        If HCCPlus.Obj.Active Then
            lblFun_crackedConcrete.Visible = True
            CB_crackedConcrete.Visible = True
            If _Calculation.UnCrackedConcrete = False Then
                CB_crackedConcrete.Text = CB_crackedConcrete.Items(0).ToString
            Else
                CB_crackedConcrete.Text = CB_crackedConcrete.Items(1).ToString
            End If
        Else
            lblFun_crackedConcrete.Visible = False
            CB_crackedConcrete.Visible = False
            CB_crackedConcrete.Text = CB_crackedConcrete.Items(0).ToString
        End If
    End Sub

    Private Sub ImageComboLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageComboLanguage.SelectedIndexChanged
        ' The selected item's Tag is cast to the language enum and applied through the language
        ' object.
        Language.Obj.SetLanguage(CType(CType((CType(ImageComboLanguage.SelectedItem, System.Windows.Forms.ImageComboItem)).Tag, Integer), Language.eLanguage), True)
    End Sub
End Class
End Namespace
