' A modal dialog that edits a few options of a CalHCC calculation and one print setting held by
' HCCPlus.Obj. Display stores the calculation before showing the form, because the Load handler
' reads it to fill the controls. The OK handler writes the controls back and returns OK. Cancel
' closes without writing, so nothing changes.
Imports System.Windows.Forms

Imports HDFrame.Windows
Imports HCCLib.Calculation

Namespace HCC
Public Class frmPlus
    Inherits System.Windows.Forms.Form
    Private _Calculation As CalHCC

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Public Overloads Function Display(ByVal Calculation As CalHCC) As DialogResult
        _Calculation = Calculation

        Me.ShowDialog()
        ' Closing without OK, by Cancel or the window, leaves the result as Cancel.
        Return Me.DialogResult
    End Function

    Private Sub frmPlus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _Calculation.CalWithDesignValues Then

            ' Item 0 stands for true and item 1 for false, matching the SelectedIndex test in
            ' Btn_OK_Click.
            CB_CalWithDesignValues.Text = CB_CalWithDesignValues.Items.Item(0).ToString

        Else
            CB_CalWithDesignValues.Text = CB_CalWithDesignValues.Items.Item(1).ToString
        End If

        ' Any nonzero value selects PEIKKO, and OK writes back only 0 or 1, so a stored 2 is saved
        ' as 1.
        If _Calculation.HCC_TELRARIA = 0 Then
            RBtn_HCC.Checked = True
        Else
            RBtn_PEIKKO.Checked = True
        End If

        ' Only exactly 1 counts as linear; any other value is shown as not linear and saved back
        ' as 0.
        If _Calculation.CalLinear = 1 Then
            RBtn_linear.Checked = True
        Else
            RBtn_NotLinear.Checked = True
        End If
        CBoxPrintAlwaysAllowed.Checked = HCCPlus.Obj.PrintAlwaysAllowed
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        _Calculation.CalWithDesignValues = (CB_CalWithDesignValues.SelectedIndex = 0)

        If RBtn_PEIKKO.Checked Then
            _Calculation.HCC_TELRARIA = 1
        Else
            _Calculation.HCC_TELRARIA = 0
        End If

        If RBtn_linear.Checked Then
            _Calculation.CalLinear = 1
        Else
            _Calculation.CalLinear = 0
        End If
        HCCPlus.Obj.PrintAlwaysAllowed = CBoxPrintAlwaysAllowed.Checked

        Me.DialogResult = DialogResult.OK
        Me.Close()
   
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub

End Class
End Namespace
