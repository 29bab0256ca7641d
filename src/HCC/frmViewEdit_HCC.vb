' Localizes the form's caption and toolbar tooltips from the shared language object, and reloads
' them whenever that object raises Changed. The view-elements toolbar works as a one-of-several
' selector: a click unpushes the other buttons, hides the result graphic and then shows the plan
' layer that matches the button's Tag. On load, the saved pushed state of each toggle button is
' replayed through that click handler, falling back to the Geo button. On closing, when DoClose is
' set, the pushed states are written back under the form name.
Imports HDFrame
Imports HDFrame.Windows
Imports ViewGraphic

Namespace HCC
Partial Public Class frmViewEdit_HCC
    ''' <summary>
    ''' WithEvents wires the shared object's Changed event to the handler below, so an open form
    ''' relabels itself without being reopened.
    ''' </summary>
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub
    Private Sub SetLanguageControls(ByVal MainCon As Control)
        Dim CTemp As Control
        For Each CTemp In MainCon.Controls
            If TypeOf (CTemp) Is CheckBox Then
                CType(CTemp, CheckBox).Text = _Language.GetString(CType(CTemp, CheckBox).Name)
            ElseIf TypeOf (CTemp) Is RadioButton Then
                CType(CTemp, RadioButton).Text = _Language.GetString(CType(CTemp, RadioButton).Name)
            End If
            SetLanguageControls(CTemp)
        Next
    End Sub
    Private Sub SetLanguage()
        With _Language
            ' Strings are loaded for this form's name before any GetString call and cleared once
            ' every label is set.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            ToolBar1.Buttons(0).ToolTipText = .GetString("TBar1_TTT_1")
            ToolBar1.Buttons(1).ToolTipText = .GetString("TBar1_TTT_2")
            ToolBar1.Buttons(2).ToolTipText = .GetString("TBar1_TTT_3")
            ToolBar1.Buttons(3).ToolTipText = .GetString("TBar1_TTT_4")
            ToolBar1.Buttons(5).ToolTipText = .GetString("TBar1_TTT_5")
            ToolBar1.Buttons(6).ToolTipText = .GetString("TBar1_TTT_6")
            ToolBar1.Buttons(7).ToolTipText = .GetString("TBar1_TTT_7")
            ToolBar1.Buttons(8).ToolTipText = .GetString("TBar1_TTT_8")

            ToolBar_ViewElements.Buttons(0).ToolTipText = .GetString("TBar2_TTT_1")
            ToolBar_ViewElements.Buttons(1).ToolTipText = .GetString("TBar2_TTT_2")
            ToolBar_ViewElements.Buttons(2).ToolTipText = .GetString("TBar2_TTT_3")
            .Clear()
        End With
    End Sub

    Private _ResultGraphic As ResultGraphic
    Public Property ResultGraphic() As ResultGraphic
        Get
            Return _ResultGraphic
        End Get
        Set(ByVal Value As ResultGraphic)
            _ResultGraphic = Value
        End Set
    End Property

    Private Sub ToolBar_ViewElements_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar_ViewElements.ButtonClick
        For i As Integer = 0 To ToolBar_ViewElements.Buttons.Count - 1
            ' Is and = have equal precedence and evaluate left to right, so this reads (button Is
            ' clicked) = False and leaves the clicked button's own state untouched.
            If ToolBar_ViewElements.Buttons(i) Is e.Button = False Then
                ToolBar_ViewElements.Buttons(i).Pushed = False
            End If
        Next

        ' Hide runs before the one matching layer is made visible and Reset runs after it. A Tag
        ' other than Geo, NL or Shoe makes no layer visible.
        _ResultGraphic.Hide()

        Select Case e.Button.Tag
            Case "Geo"
                _ResultGraphic.RGraphicPLAN_GEO.Visible = True
            Case "NL"
                _ResultGraphic.RGraphicPLAN_NL.Visible = True
            Case "Shoe"
                _ResultGraphic.RGraphicPLAN_Shoes.Visible = True
        End Select

        _ResultGraphic.Reset()
    End Sub

    Private Sub frmViewEdit_HCC_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' When DoClose is False, nothing is saved and the previous settings stay.
        If DoClose = False Then Exit Sub

        Dim TBBC As ToolBar.ToolBarButtonCollection = ToolBar_ViewElements.Buttons
        For i As Integer = 0 To TBBC.Count - 1
            If TBBC(i).Style = ToolBarButtonStyle.ToggleButton Then
                ' The key is the button's Tag and the value is the text True or False. Load reads
                ' the same key back.
                Setting.SetValue(Me.Name, Convert.ToString(TBBC(i).Tag), TBBC(i).Pushed.ToString)
            End If
        Next
        TBBC = Nothing
    End Sub

    Private Sub frmViewEdit_HCC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()


        'Rotate ViewBox on top
        For Each C As Control In Me.Controls
            If C.Name.ToString = "ViewBox" Then
                ' Index 0 puts the control at the front of the z-order, so it draws over its
                ' siblings.
                Me.Controls.SetChildIndex(C, 0)
            End If
        Next


        Dim DefaultChecked As Boolean = False
        Dim TBBC As ToolBar.ToolBarButtonCollection = ToolBar_ViewElements.Buttons
        For i As Integer = 0 To TBBC.Count - 1
            If TBBC(i).Style = ToolBarButtonStyle.ToggleButton Then
                ' A missing setting defaults to False. If several buttons were saved as pushed,
                ' each replayed click unpushes the others, so the last one in button order wins.
                If Setting.GetValue(Me.Name, Convert.ToString(TBBC(i).Tag), False) Then
                    TBBC(i).Pushed = True
                    ToolBar_ViewElements_ButtonClick(ToolBar_ViewElements, New ToolBarButtonClickEventArgs(TBBC(i)))
                    DefaultChecked = True
                End If
            End If
        Next

        ' With no saved pushed button, for example on first use, the Geo view is selected.
        If DefaultChecked = False Then
            TBB_Geo.Pushed = True
            ToolBar_ViewElements_ButtonClick(ToolBar_ViewElements, New ToolBarButtonClickEventArgs(TBB_Geo))
        End If

        TBBC = Nothing

    End Sub
End Class
End Namespace
