' Handles the input form's tab navigation, its clickable pictures and its response to the shared
' data list's selection. TabControl1_SelectedIndexChanged is the central step: it decides for the
' current tab whether frmSkizze.ListBox1 shows, raises ChangedVisible and picks the picture
' through zeig_Bild, and frmInput_VisibleChanged replays it when the form reappears. Picture boxes
' and ShowPictureProvider1 map control names or numbers to radio buttons or pictures. Selection
' changes on _DataList arrive through IDataSelectedElementHandling: RefreshValues runs while the
' old element is still selected, and the new StructurePosition is then restored and recalculated.
Option Strict Off
Option Explicit On
Imports HCC.Basis
Imports HCC.CalcCommon
Imports HCCLib
Imports HCC.HCCGlobal
Imports HDFrame.Data
Imports HDFrame.Windows
Imports HDFrame.Language
Imports HDFrame.SoftReg
Imports HDFrame


Namespace HCC
    Partial Public Class frmInput
        Inherits System.Windows.Forms.Form
        Implements IDataSelectedElementHandling


        ''' <summary>
        ''' Signatures for the form's events; ChangedVisible is raised from
        ''' TabControl1_SelectedIndexChanged with True or False depending on the tab.
        ''' </summary>
        Public Delegate Sub AddPosEventHandler(ByVal PosName As String)
        Public Delegate Sub ChangedVisibleEventHandler(ByVal sender As Object, ByVal Visible As Boolean)
        Public Delegate Sub NormChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub statusbarmessageEventHandler(ByVal text As String)


        ''' <summary>
        ''' When the form is shown again, the tab logic is rerun so the sketch list box and picture
        ''' match the tab that is already open; nothing happens while frmSkizze is Nothing.
        ''' </summary>
        Private Sub frmInput_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
            If Me.Visible Then
                If Not frmSkizze Is Nothing Then
                    TabControl1_SelectedIndexChanged(Me, EventArgs.Empty)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns early without frmSkizze because every branch below touches it.
        ''' </summary>
        Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
            If frmSkizze Is Nothing Then Exit Sub
            ' On tab 3 the list box always shows; on any other tab it shows only while
            ' _Calculation has a selected bolt.
            If TabControl1.SelectedIndex = 3 Then
                frmSkizze.ListBox1.Visible = True
            Else
                frmSkizze.ListBox1.Visible = (Not _Calculation.SelectedBolt Is Nothing)
            End If
            Select Case TabControl1.SelectedIndex
                Case 0, 1, 4
                    RaiseEvent ChangedVisible(Me, True)
                    zeig_Bild(0)
                ' On tab 2 zeig_Bild(0) runs before ChangedVisible(False) is raised, the reverse
                ' of the other tabs.
                Case 2
                    zeig_Bild(0)
                    RaiseEvent ChangedVisible(Me, False)
                ' Tab 3 picks the picture from whichever of RadioButton9 to RadioButton12 is
                ' checked, giving pictures 1 to 4; with none checked the picture is left
                ' unchanged.
                Case 3
                    RaiseEvent ChangedVisible(Me, True)
                    frmSkizze.ListBox1.Visible = True
                    If RadioButton9.Checked = True Then zeig_Bild(1)
                    If RadioButton10.Checked = True Then zeig_Bild(2)
                    If RadioButton11.Checked = True Then zeig_Bild(3)
                    If RadioButton12.Checked = True Then zeig_Bild(4)
            End Select

        End Sub

        ''' <summary>
        ''' Looks up an element of the current component by the text in TextPosition; if one exists
        ''' the user must confirm replacing it, and answering No stores nothing.
        ''' </summary>
        Private Sub btnPosInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosInsert.Click

            Dim d As StructureElement = _DataList.CurrentComponentContains(TextPosition.Text)
            If Not d Is Nothing Then
                If MessageBox.Show(_msgText(2), _Language.CommentStr, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                    ' RefreshValues runs before _DataElement is stored, in both branches, so the
                    ' stored element reflects the form at the time of the click.
                    RefreshValues()
                    _DataList.ReplaceElement(d, _DataElement)
                End If
            Else
                RefreshValues()
                _DataList.AddElement(_DataElement)
            End If
        End Sub


        ''' <summary>
        ''' All eight navigation buttons share this handler; a Tag of "continue" moves one tab
        ''' forward, and any other Tag, or none, moves one tab back.
        ''' </summary>
        Private Sub btnContinue_BT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContinue_BT.Click, btnContinue_LastM.Click, btnContinue_LastE.Click, btnContinue_HCC.Click, btnBack_LastM.Click, btnBack_LastE.Click, btnBack_HCC.Click, btnBack_Bew.Click
            If Convert.ToString(DirectCast(sender, System.Windows.Forms.Button).Tag) = "continue" Then
                TabControl1.SelectedIndex = TabControl1.SelectedIndex + 1
            Else
                TabControl1.SelectedIndex = TabControl1.SelectedIndex - 1
            End If
        End Sub

        Private Sub PBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBox1.Click, PBox7.Click, PBox6.Click, PBox5.Click, PBox4.Click, PBox3.Click, PBox2.Click, PBox8.Click, PBox13.Click
            ' The number is taken from the control's name, so a picture box handled here must be
            ' named "PBox" plus digits or Convert.ToInt32 throws; PBox13 maps to RadioButton25,
            ' not RadioButton13.
            Select Case Convert.ToInt32(DirectCast(sender, System.Windows.Forms.PictureBox).Name.Replace("PBox", ""))
                Case 1 'PBox1.Click
                    RadioButton1.Checked = True
                Case 2 'PBox2.Click
                    RadioButton2.Checked = True
                Case 3 'PBox3.Click
                    RadioButton3.Checked = True
                Case 4 'PBox4.Click
                    RadioButton4.Checked = True
                Case 5 'PBox5.Click
                    RadioButton5.Checked = True
                Case 6 'PBox6.Click
                    RadioButton6.Checked = True
                Case 7 'PBox7.Click
                    RadioButton7.Checked = True
                Case 8 'PBox8.Click
                    RadioButton8.Checked = True
                Case 13 'PBox13.Click
                    RadioButton25.Checked = True
                Case Else
            End Select

        End Sub

        ''' <summary>
        ''' Same name-to-number scheme as PBox1_Click, for the four pictures whose radio buttons tab
        ''' 3 reads.
        ''' </summary>
        Private Sub PBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBox9.Click, PBox10.Click, PBox11.Click, PBox12.Click
            Select Case Convert.ToInt32(DirectCast(sender, System.Windows.Forms.PictureBox).Name.Replace("PBox", ""))
                Case 9 'PBox9.Click
                    RadioButton9.Checked = True
                Case 10 'PBox10.Click
                    RadioButton10.Checked = True
                Case 11 'PBox11.Click
                    RadioButton11.Checked = True
                Case 12 'PBox12.Click
                    RadioButton12.Checked = True
                Case Else
            End Select
        End Sub


        Private Sub frmInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

            Dim Index As Integer
            If e.KeyCode = Keys.F1 Then
                ' The help topic index follows the tab: tab 0 gives 1310, tab 2 gives 1300 + 3 *
                ' 10 = 1330.
                Index = 1300 + (TabControl1.SelectedIndex + 1) * 10
                Help.ShowHelp(Me, _Language.HelpFile, CType(15, HelpNavigator), Index)
            End If

        End Sub

        Private Sub ReinCount_NumEdit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReinCount_NumEdit.Validated
            RefreshTransparencyColumn(ReinCount_NumEdit)
        End Sub

        ''' <summary>
        ''' While the field has focus the text changes on each keystroke, so the refresh waits for
        ''' Validated; changes made without focus, such as by code, refresh at once.
        ''' </summary>
        Private Sub ReinCount_NumEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReinCount_NumEdit.TextChanged
            If Not Me.ReinCount_NumEdit.Focused Then RefreshTransparencyColumn(ReinCount_NumEdit)
        End Sub

        Private Sub StartAngle_NumEdit_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartAngle_NumEdit.Validated
            RefreshTransparencyColumn(StartAngle_NumEdit)
        End Sub

        Private Sub StartAngle_NumEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartAngle_NumEdit.TextChanged
            If Not Me.StartAngle_NumEdit.Focused Then RefreshTransparencyColumn(StartAngle_NumEdit)
        End Sub


        Private Sub deltaCover_NumEdit_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deltaCover_NumEdit.Validated
            RefreshTransparencyColumn(deltaCover_NumEdit)
        End Sub

        Private Sub deltaCover_NumEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deltaCover_NumEdit.TextChanged
            If Not Me.deltaCover_NumEdit.Focused Then RefreshTransparencyColumn(deltaCover_NumEdit)
        End Sub


        Private Sub ShowPictureProvider1_ShowPicture(ByVal sender As Object, ByVal e As EventArgs) Handles ShowPictureProvider1.ShowPicture
            Try
                ' Any failure here, including a number that cannot be converted, is caught and
                ' ignored below, leaving the picture unchanged.
                Dim ShowPictureNumber As Integer = Convert.ToInt32(ShowPictureProvider1.GetShowPictureNumber(sender))

                Select Case ShowPictureNumber

                    ' Ranges are checked in order: below 100 goes to zeig_Bild as is, and 100 to
                    ' 199 has 100 subtracted, so 105 calls zeig_last(5).
                    Case Is < 100
                        zeig_Bild(ShowPictureNumber)

                    Case Is < 200
                        zeig_last(ShowPictureNumber - 100)

                    ' In the 200 range the picture follows which rd_Qb radio button is checked,
                    ' not the number itself.
                    Case Is < 300 'Querbewehrung
                        If rd_Qb_VariA.Checked Then zeig_Bild(6)
                        If rd_Qb_VariB.Checked Then zeig_Bild(7)

                    ' In the 300 range rd_Qb_none wins; otherwise the sender decides between
                    ' pictures 6 and 7. Numbers of 400 and above do nothing.
                    Case Is < 400 'Schubbewehrung
                        If rd_Qb_none.Checked Then
                            zeig_Bild(0)
                        ElseIf sender Is Me.rd_Qb_VariA Then
                            zeig_Bild(6)
                        ElseIf sender Is Me.rd_Qb_VariB Then
                            zeig_Bild(7)
                        End If
                End Select

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Only a StructurePosition is handled; weg_alt runs first, then the element is restored
        ''' into the form and Btn_Cal_Click is invoked as if the button were pressed, so the results
        ''' match the new selection.
        ''' </summary>
        Public Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanged
            If Not TypeOf _DataList.SelectedElement Is StructurePosition Then Exit Sub
            weg_alt()

            RestoreData(DirectCast(_DataList.SelectedElement, Data_Element))
            Btn_Cal_Click(Btn_Cal, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Runs before the selection moves, so RefreshValues still acts while the previously
        ''' selected element is current.
        ''' </summary>
        Public Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As System.EventArgs) Implements HDFrame.Data.IDataSelectedElementHandling.DataSelectedElementChanging
            RefreshValues()
        End Sub

    End Class

End Namespace
