' Shows the results of a CalHCC calculation in two tabs, each with a tree view that lists every
' geometry and its load cases; choosing a load case writes a formatted report into RichTextBox1
' through an HDFrame.RTFText writer. The calculation drives the form through events: DoClear
' empties both trees and the text, and IsCalculated rebuilds both trees from OutResult_MON and
' OutResult_END. Node positions double as indexes, so a load-case node's parent index and own
' index select Geometry_x(G) and OutResult_x(G)(LC). Display strings come from the shared
' HDFrame.Language object and are reloaded into arrays whenever it raises Changed. Window bounds
' are kept in HDFrame.Setting between sessions.
Namespace HCC
Public Class frmResultView
    Inherits System.Windows.Forms.Form

#Region " Von Visual-Basic-Designer generierter Code "

    ''' <summary>
    ''' Shared language object, declared WithEvents so that _Language_Changed refills every text
    ''' array when the language switches.
    ''' </summary>
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj

#End Region

#Region "Member"
    ''' <summary>
    ''' Width that result labels are padded to, so the " : " separators line up in the report; a
    ''' 7-character label gets 13 trailing spaces.
    ''' </summary>
    Private Const _Space As Byte = 20
    ''' <summary>
    ''' While False, closing only hides the form so the same instance can be shown again; the owner
    ''' sets DoClose to True before a real close, and only that path saves the window bounds.
    ''' </summary>
    Private _DoClose As Boolean = False
    ''' <summary>
    ''' Declared WithEvents: assigning a new CalHCC through Calculation moves the DoClear and
    ''' IsCalculated handlers to that object.
    ''' </summary>
    Private WithEvents _Calculation As CalHCC
    ''' <summary>
    ''' Writes plain and marked-up lines into RichTextBox1 once frmResultView_Load has bound RTFBox.
    ''' </summary>
    Private _RTF As New HDFrame.RTFText
    ''' <summary>
    ''' Tree labels: index 0 names the root node and index 1 prefixes each load-case node.
    ''' </summary>
    Private _spv(2) As String
    ''' <summary>
    ''' Localized label arrays filled by SetLanguage; the report code reads them by fixed position,
    ''' e.g. _txt(3) is the status label and _txtStatus(0) and _txtStatus(1) are the texts shown for
    ''' Status True and False.
    ''' </summary>
    Private _txtMainSec(8 - 1) As String
    Private _txtSec(14 - 1) As String
    Private _txt(20 - 1) As String
    Private _txtStatus(3 - 1) As String
#End Region

#Region "Properties"
    Public Property DoClose() As Boolean
        Get
            Return _DoClose
        End Get
        Set(ByVal Value As Boolean)
            _DoClose = Value
        End Set
    End Property

    ''' <summary>
    ''' Tree building and every report lookup read from this object, so load-case nodes exist only
    ''' after it has raised IsCalculated.
    ''' </summary>
    Public Property Calculation() As CalHCC
        Get
            Return _Calculation
        End Get
        Set(ByVal Value As CalHCC)
            _Calculation = Value
        End Set
    End Property
#End Region

#Region "Sprache"
    ''' <summary>
    ''' Re-reads all texts when the shared language changes; tree labels and report text already on
    ''' screen keep the old language until they are rebuilt.
    ''' </summary>
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        Me.SetLanguage()
    End Sub

    ''' <summary>
    ''' Fills the caption, tab titles, tree labels and the four text arrays from this form's string
    ''' table; all lookups run between Load(Me.Name) and Clear.
    ''' </summary>
    Private Sub SetLanguage()
        Dim i As Integer

        _spv(0) = "Lastfall"

        With _Language
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            Me.TabPage_END.Text = .GetString("TabPage_END")
            Me.TabPage_MON.Text = .GetString("TabPage_MON")

            _spv(0) = .GetString("TVNode_Geo")
            _spv(1) = .GetString("TVNode_LoadCase")

            ' Key number i goes to index i-1 and each loop stops at the array's upper bound, so
            ' txtMainSec_1 to txtMainSec_7 fill indexes 0 to 6, and txt_1 to txt_19 fill _txt(0)
            ' to _txt(18), the highest index the report reads.
            For i = 1 To _txtMainSec.GetUpperBound(0)
                _txtMainSec(i - 1) = .GetString("txtMainSec_" & i.ToString)
            Next

            For i = 1 To _txtSec.GetUpperBound(0)
                _txtSec(i - 1) = .GetString("txtSec_" & i.ToString)
            Next

            For i = 1 To _txt.GetUpperBound(0)
                _txt(i - 1) = .GetString("txt_" & i.ToString)
            Next

            For i = 1 To _txtStatus.GetUpperBound(0)
                _txtStatus(i - 1) = .GetString("txtStatus_" & i.ToString)
            Next

            .Clear()
        End With
    End Sub
#End Region

#Region "Allgemein"
    ''' <summary>
    ''' Restores the saved position, size and tab control width, passing the designer values as
    ''' defaults, then binds the RTF writer to the text box so later report output reaches
    ''' RichTextBox1.
    ''' </summary>
    Private Sub frmResultView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = HDFrame.Setting.GetValue(Me.Name, "Left", Me.Left)
        Me.Top = HDFrame.Setting.GetValue(Me.Name, "Top", Me.Top)
        Me.Height = HDFrame.Setting.GetValue(Me.Name, "Height", Me.Size.Height)
        Me.Width = HDFrame.Setting.GetValue(Me.Name, "Width", Me.Size.Width)

        ' The width of TabControl1 is stored under Splitter_V, the same key the Closing handler
        ' writes.
        Me.TabControl1.Width = HDFrame.Setting.GetValue(Me.Name, "Splitter_V", Me.TabControl1.Width)

        _RTF.RTFBox = Me.RichTextBox1
    End Sub

    ''' <summary>
    ''' Unless DoClose is set, cancels the close and hides the form, so the instance and its trees
    ''' survive for reuse.
    ''' </summary>
    Private Sub frmResultView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If _DoClose = False Then
            e.Cancel = True
            Me.Hide()
        Else
            ' Bounds are saved only in the Normal state, so a minimized or maximized window does
            ' not overwrite the size restored on the next load.
            If Me.WindowState = FormWindowState.Normal Then
                HDFrame.Setting.SetValue(Me.Name, "Left", Me.Left.ToString)
                HDFrame.Setting.SetValue(Me.Name, "Top", Me.Top.ToString)
                HDFrame.Setting.SetValue(Me.Name, "Height", Me.Height.ToString)
                HDFrame.Setting.SetValue(Me.Name, "Width", Me.Width.ToString)

                HDFrame.Setting.SetValue(Me.Name, _
                    "Splitter_V", Me.TabControl1.Size.Width.ToString)
            End If
        End If
    End Sub

#End Region

#Region "Calculation Events"
    Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
        Me.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds both trees after each calculation; rebuilding does not touch the report text.
    ''' </summary>
    Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
        Me.RefreshALLTreeView()
    End Sub
#End Region

#Region "Eigene"
    ''' <summary>
    ''' Keeps the report in step with the visible tab: index 0 uses TreeView_MON and any other index
    ''' TreeView_END, then the report is redrawn for that tree's selected node, or cleared when
    ''' nothing or a non-load-case node is selected.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim aTrV As System.Windows.Forms.TreeView

        If Me.TabControl1.SelectedIndex = 0 Then
            aTrV = Me.TreeView_MON
        Else
            aTrV = Me.TreeView_END
        End If

        If aTrV.SelectedNode Is Nothing Then
            _RTF.Clear()
        Else
            ' Convert.ToString turns a Nothing tag into an empty string, so the root and geometry
            ' nodes, which carry no tag, fall to the Clear branch.
            If Convert.ToString(aTrV.SelectedNode.Tag) = "LoadCase" Then
                ' Parent.Index is the geometry's position under the root and Index is the load
                ' case's position, matching the X and Y loops in RefreshTreeView; e.g. the third
                ' load case of the second geometry gives G = 1 and LC = 2.
                Dim G As Integer = aTrV.SelectedNode.Parent.Index
                Dim LC As Integer = aTrV.SelectedNode.Index

                If aTrV Is Me.TreeView_MON Then
                    Me.RefreshView(_Calculation.Geometry_MON(G).Caption, _
                                        _Calculation.OutResult_MON(G)(LC))
                Else
                    Me.RefreshView(_Calculation.Geometry_END(G).Caption, _
                                        _Calculation.OutResult_END(G)(LC))
                End If
            Else
                _RTF.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the report and both trees; runs when the calculation raises DoClear.
    ''' </summary>
    Private Sub Clear()
        Me.RichTextBox1.Clear()
        Me.TreeView_MON.Nodes.Clear()
        Me.TreeView_END.Nodes.Clear()
    End Sub

    Private Sub RefreshALLTreeView()
        Me.RefreshTreeView(Me.TreeView_MON, _Calculation.OutResult_MON)
        Me.RefreshTreeView(Me.TreeView_END, _Calculation.OutResult_END)
    End Sub

    ''' <summary>
    ''' Builds a three-level tree: a root labelled _spv(0), one node per entry of St labelled with
    ''' its Caption, and under each of these one node per load case. Only load-case nodes get the
    ''' LoadCase tag that both selection handlers test; image indexes 0, 1 and 2 mark the three
    ''' levels.
    ''' </summary>
    Private Sub RefreshTreeView(ByVal TrV As System.Windows.Forms.TreeView, ByVal St As OutResult)
        With TrV
            'Aktuellen Baum löschen
            .BeginUpdate()
            .Nodes.Clear()

            Dim aNode As System.Windows.Forms.TreeNode
            Dim bNode As System.Windows.Forms.TreeNode
            Dim cNode As System.Windows.Forms.TreeNode
            Dim X As Integer
            Dim Y As Integer

            cNode = .Nodes.Add(_spv(0))
            cNode.ImageIndex = 0
            cNode.SelectedImageIndex = 0

            ' X and Y walk St in order, so node positions equal result indexes, which the
            ' selection handlers rely on.
            For X = 0 To St.Count - 1
                aNode = cNode.Nodes.Add(St(X).Caption)
                aNode.ImageIndex = 1
                aNode.SelectedImageIndex = 1

                For Y = 0 To St(X).Count - 1
                    ' Y is zero-based, so the second load case is labelled _spv(1) followed by "
                    ' 2".
                    bNode = aNode.Nodes.Add(_spv(1) & " " & (Y + 1).ToString)
                    bNode.Tag = "LoadCase"
                    bNode.ImageIndex = 2
                    bNode.SelectedImageIndex = 2
                Next
            Next

            .ExpandAll()            'Alles aufklappen
            cNode.EnsureVisible()
            ' Pairs with BeginUpdate above; repainting was suspended while all nodes were
            ' replaced.
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' Writes the four-line block shared by the partial checks: action and capacity in kN to two
    ''' decimals, exploitation rounded to a whole number, and the status text chosen by Status.
    ''' Callers that append their own lines pass CrLf False and write the blank separator
    ''' themselves.
    ''' </summary>
    Private Sub OutText_PartResults(ByVal PartResult As PartResults_OutResult, Optional ByVal CrLf As Boolean = True)
        With PartResult
            ' Each label is padded to _Space so the colons align; an action of 12.3456 prints as
            ' 12.35 kN.
            _RTF.OutText("     " & _txt(0).PadRight(_Space) & " : " & .Action.ToString("0.00") & " kN", True)
            _RTF.OutText("     " & _txt(1).PadRight(_Space) & " : " & .Capacity.ToString("0.00") & " kN", True)
            _RTF.OutText("     " & _txt(2).PadRight(_Space) & " : " & .Exploitation.ToString("0"), True)

            If .Status = True Then
                _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(0), True)
            Else
                _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(1), True)
            End If
        End With

        If CrLf = True Then
            _RTF.OutText("", True)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole report for one load case in a fixed order: pull checks and their CC
    ''' detail, shear checks and their CC detail, bending, pull-shear interaction, then overall
    ''' status. A block appears only when its part's Exists is True, while the pull, shear and
    ''' overall headings are always written. fOutText lines carry &lt;/bold/.../&gt; or
    ''' &lt;/ita/.../&gt; markup for RTFText; OutText lines are plain.
    ''' </summary>
    Private Sub RefreshView(ByVal Caption As String, ByVal LC As LoadCase_OutResult)

        ' An exception anywhere ends the report at that point; lines already written stay in the
        ' box and nothing else is shown.
        Try
            _RTF.Clear()

            'Zugkraft
            If LC.Reinforcement.Exists = True Then
                _RTF.fOutText("</bold/" & _txtMainSec(0) & "/>", True)            'Hauptüberschrift
                _RTF.fOutText("</ita/" & _txtSec(0) & "/>", True)
                Me.OutText_PartResults(LC.Reinforcement)
            End If

            _RTF.fOutText("</bold/" & _txtMainSec(1) & "/>", True)            'Hauptüberschrift

            If LC.PULL_SteelBreakdown.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(1) & "/>", True)
                Me.OutText_PartResults(LC.PULL_SteelBreakdown)
            End If

            If LC.PULL_PullOut.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(2) & "/>", True)
                Me.OutText_PartResults(LC.PULL_PullOut)
            End If
            'Local concrete failure, edge-near anchorage
            If LC.PULL_localConcreteFail_edgenear_anchorage.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(6) & "/>", True)
                ' The part's Orientation follows label _txt(11) on its own line, ahead of the
                ' standard block.
                _RTF.OutText(String.Format("{0} {1}", _txt(11), LC.PULL_localConcreteFail_edgenear_anchorage.Orientation), True)
                Me.OutText_PartResults(LC.PULL_localConcreteFail_edgenear_anchorage)
            End If

            If LC.PULL_AnchorageLength.Exists = True Then
                ' Lengths print right-aligned in columns 11 wide; the existing length is followed
                ' either by end-anchorage and lap lengths or, for a hook, by hook lengths, each as
                ' a good / bad pair.
                With LC.PULL_AnchorageLength
                    _RTF.fOutText("</ita/" & _txtSec(5) & "/>", True)
                    _RTF.OutText(_txt(4), True)
                    _RTF.OutText("      " & _txt(5) & .ExistingLength.ToString("0.0").PadLeft(11), True)

                    If .IsHook = False Then
                        _RTF.OutText(_txt(6), True)
                        _RTF.OutText("      " & _txt(7) & .EndAnchorage_Good.ToString("0.0").PadLeft(11) & " /" & .EndAnchorage_Bad.ToString("0.0").PadLeft(11), True)
                        _RTF.OutText(_txt(8), True)
                        _RTF.OutText("      " & _txt(9) & .LappedReinforcementBars_Good.ToString("0.0").PadLeft(11) & " /" & .LappedReinforcementBars_Bad.ToString("0.0").PadLeft(11), True)
                    Else
                        _RTF.OutText(_txt(17), True)
                        _RTF.OutText("      " & _txt(18) & .HookReinforcementBars_Good.ToString("0.0").PadLeft(11) & " /" & .HookReinforcementBars_Bad.ToString("0.0").PadLeft(11), True)
                    End If

                    _RTF.OutText("      " & _txt(10) & .Exploitation.ToString("0.0").PadLeft(11), True)

                    ' This status line is written without the five-space indent and _Space padding
                    ' used by the other blocks.
                    If .Status = True Then
                        _RTF.OutText(_txt(3) & " : " & _txtStatus(0), True)
                    Else
                        _RTF.OutText(_txt(3) & " : " & _txtStatus(1), True)
                    End If
                End With

                _RTF.OutText("", True)
            End If

            If LC.PULL_ConcreteFail_WITHOUT_Reinforcement.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(9) & "/>", True)
                Me.OutText_PartResults(LC.PULL_ConcreteFail_WITHOUT_Reinforcement)
            End If

            If LC.PULL_ConcreteFail_WITH_Reinforcement.Exists = True Then
                With LC.PULL_ConcreteFail_WITH_Reinforcement
                    _RTF.fOutText("</ita/" & _txtSec(10) & "/>", True)
                    ' CrLf False keeps bar count, diameter and length directly under the standard
                    ' block, and the blank line is written after them.
                    Me.OutText_PartResults(LC.PULL_ConcreteFail_WITH_Reinforcement, False)
                    _RTF.OutText(String.Format("     {0} : {1}", _txt(12), .Count), True)
                    _RTF.OutText(String.Format("     {0} : Ø{1} mm", _txt(13), .Diameter), True)
                    _RTF.OutText(String.Format("     {0} : {1} mm", _txt(14), .Length), True)
                End With

                _RTF.OutText("", True)
            End If
            If LC.PULL_Concrete.Exists = True Then
                'Part Concrete
                _RTF.fOutText("</ita/" & _txtSec(11) & "/>", True)
                Me.OutText_PartResults(LC.PULL_Concrete)
            End If

            If LC.PULL_CC_ConcreteFail_PULL.Exists = True Then
                With LC.PULL_CC_ConcreteFail_PULL
                    ' The _txtMainSec(2) heading appears only when CC detail exists, here and
                    ' again in the shear CC block.
                    _RTF.fOutText("</bold/" & _txtMainSec(2) & "/>", True)
                    _RTF.fOutText("</ita/" & _txtSec(3) & "/>", True)
                    ' Two name = value columns per line, each value to two decimals and padded
                    ' left to 16 characters, so 123.4 prints as ten spaces followed by 123.40.
                    _RTF.OutText("     h_ef       [mm] =" & .h_ef.ToString("0.00").PadLeft(16) & _
                                    "    f_cc     [N/mm²] =" & .f_cc.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     N_Rk,c^0   [kN] =" & .N_Rk_c0.ToString("0.00").PadLeft(16) & _
                                    "    A_c,N      [mm²] =" & .A_c_N.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     A_c,N^0   [mm²] =" & .A_c_N0.ToString("0.00").PadLeft(16) & _
                                    "    c           [mm] =" & .c.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     c_cr,N     [mm] =" & .c_cr_N.ToString("0.00").PadLeft(16) & _
                                    "    S_cr,N      [mm] =" & .S_cr_N.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_s,N         =" & .psi_s_N.ToString("0.00").PadLeft(16) & _
                                    "    psi_ec1,N        =" & .psi_ec1_N.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_ec2,N       =" & .psi_ec2_N.ToString("0.00").PadLeft(16) & _
                                    "    psi_re,N         =" & .psi_re_N.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_ucr,N       =" & .psi_ucr_N.ToString("0.00").PadLeft(16) & _
                                    "    gamma_M,c        =" & .gamma_M_c.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     N_R,c^g    [kN] =" & .N_R_cg.ToString("0.00").PadLeft(16) & _
                                    "    N_S,d^g     [kN] =" & .N_S_dg.ToString("0.00").PadLeft(16), True)
                End With

                _RTF.OutText("", True)
            End If

            If LC.PULL_CC_localConcreteFail_edgenear_anchorage.Exists = True Then
                With LC.PULL_CC_localConcreteFail_edgenear_anchorage
                    ' The orientation is appended inside the italic markup, so it is part of the
                    ' subheading.
                    _RTF.fOutText("</ita/" & _txtSec(8) & " " & .Orientation & "/>", True)
                    _RTF.OutText("     h_ef       [mm] =" & .h_ef.ToString("0.00").PadLeft(16) & _
                                    "    f_cc     [N/mm²] =" & .f_cc.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     A_c,Nb    [mm²] =" & .A_c_Nb.ToString("0.00").PadLeft(16) & _
                                    "    A_c,Nb^0   [mm²] =" & .A_c_Nb0.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     c_1        [mm] =" & .c_1.ToString("0.00").PadLeft(16) & _
                                    "    d_1         [mm] =" & .d_1.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_s,Nb        =" & .psi_s_Nb.ToString("0.00").PadLeft(16) & _
                                    "    psi_ec1,Nb       =" & .psi_ec1_Nb.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_ec2,Nb      =" & .psi_ec2_Nb.ToString("0.00").PadLeft(16) & _
                                    "    gamma_M,c        =" & .gamma_M_c.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     N_R,cb     [kN] =" & .N_R_cb.ToString("0.00").PadLeft(16) & _
                                    "    N_S,d^g     [kN] =" & .N_S_dg.ToString("0.00").PadLeft(16), True)
                End With

                _RTF.OutText("", True)
            End If

            'Querkraft
            _RTF.fOutText("</bold/" & _txtMainSec(3) & "/>", True)            'Hauptüberschrift

            If LC.SHEAR_SteelBreakdown.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(1) & "/>", True)
                Me.OutText_PartResults(LC.SHEAR_SteelBreakdown)
            End If

            If LC.SHEAR_ConcreteFail_TurnedAwaySide.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(4) & "/>", True)
                Me.OutText_PartResults(LC.SHEAR_ConcreteFail_TurnedAwaySide)
            End If

            If LC.SHEAR_BackingReinforcement.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(12) & "/>", True)
                ' Writes the backing bar's orientation, then the subheading also used for the
                ' steel checks, then the standard block followed by diameter and length.
                _RTF.OutText(String.Format("{0} {1}", _txt(15), LC.SHEAR_BackingReinforcement.Orientation), True)
                _RTF.fOutText("</ita/" & _txtSec(1) & "/>", True)

                Me.OutText_PartResults(LC.SHEAR_BackingReinforcement, False)
                _RTF.OutText(String.Format("     {0} : Ø{1} mm", _txt(13), LC.SHEAR_BackingReinforcement.Diameter), True)
                _RTF.OutText(String.Format("     {0} : {1} mm", _txt(14), LC.SHEAR_BackingReinforcement.Length), True)
                ' _txt(16) is a format string whose {0} receives the orientation with its sign
                ' flipped: if any "-" is present each becomes "+", otherwise each "+" becomes "-";
                ' e.g. "+x" gives "-x" and "-y" gives "+y".
                If LC.SHEAR_BackingReinforcement.Orientation.IndexOf("-"c) >= 0 Then
                    _RTF.OutText(String.Format(_txt(16), LC.SHEAR_BackingReinforcement.Orientation.Replace("-"c, "+"c)), True)
                Else
                    _RTF.OutText(String.Format(_txt(16), LC.SHEAR_BackingReinforcement.Orientation.Replace("+"c, "-"c)), True)
                End If

                _RTF.OutText("", True)
            End If

            If LC.SHEAR_ConcreteBorderFail.Exists = True Then
                _RTF.fOutText("</ita/" & _txtSec(7) & " " & LC.SHEAR_ConcreteBorderFail.Orientation & "/>", True)
                Me.OutText_PartResults(LC.SHEAR_ConcreteBorderFail)
            End If

            If LC.SHEAR_CC_ConcreteFail.Exists = True Then
                With LC.SHEAR_CC_ConcreteFail
                    _RTF.fOutText("</bold/" & _txtMainSec(2) & "/>", True)
                    _RTF.fOutText("</ita/" & _txtSec(4) & "/>", True)
                    _RTF.OutText("     h_ef       [mm] =" & .h_ef.ToString("0.00").PadLeft(16) & _
                                    "    f_cc     [N/mm²] =" & .f_cc.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     A_c,N     [mm²] =" & .A_c_N.ToString("0.00").PadLeft(16) & _
                                    "    A_c,N^0    [mm²] =" & .A_c_N0.ToString("0.00").PadLeft(16), True)

                    ' A negative c leaves out the c line and pairs the remaining values
                    ' differently; with c zero or positive, c is printed first and V_S,d^h ends up
                    ' alone on the last line.
                    If .c < 0 Then
                        _RTF.OutText("     c_cr,N     [mm] =" & .c_cr_N.ToString("0.00").PadLeft(16) & _
                                        "    S_cr,N      [mm] =" & .S_cr_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     psi_s,N         =" & .psi_s_N.ToString("0.00").PadLeft(16) & _
                                        "    psi_ec1,N        =" & .psi_ec1_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     psi_ec2,N       =" & .psi_ec2_N.ToString("0.00").PadLeft(16) & _
                                        "    psi_re,N         =" & .psi_re_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     psi_ucr,N       =" & .psi_ucr_N.ToString("0.00").PadLeft(16) & _
                                        "    gamma_M,c        =" & .gamma_M_c.ToString("0.00").PadLeft(16), True)

                        _RTF.OutText("     V_R,c1^h   [kN] =" & .V_R_c1h.ToString("0.00").PadLeft(16) & _
                                        "    V_S,d^h     [kN] =" & .V_S_dh.ToString("0.00").PadLeft(16), True)
                    Else
                        _RTF.OutText("     c          [mm] =" & .c.ToString("0.00").PadLeft(16) & _
                                        "    c_cr,N      [mm] =" & .c_cr_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     S_cr,N     [mm] =" & .S_cr_N.ToString("0.00").PadLeft(16) & _
                                        "    psi_s,N          =" & .psi_s_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     psi_ec1,N       =" & .psi_ec1_N.ToString("0.00").PadLeft(16) & _
                                        "    psi_ec2,N        =" & .psi_ec2_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     psi_re,N        =" & .psi_re_N.ToString("0.00").PadLeft(16) & _
                                        "    psi_ucr,N        =" & .psi_ucr_N.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     gamma_M,c       =" & .gamma_M_c.ToString("0.00").PadLeft(16) & _
                                        "    V_R,c1^h    [kN] =" & .V_R_c1h.ToString("0.00").PadLeft(16), True)
                        _RTF.OutText("     V_S,d^h    [kN] =" & .V_S_dh.ToString("0.00").PadLeft(16), True)
                    End If
                End With

                _RTF.OutText("", True)
            End If

            If LC.SHEAR_CC_ConcreteBorderFail.Exists = True Then
                With LC.SHEAR_CC_ConcreteBorderFail
                    _RTF.fOutText("</ita/" & _txtSec(7) & " " & .Orientation & "/>", True)
                    ' Same two-column layout as the other CC blocks, with values for the edge
                    ' check.
                    _RTF.OutText("     l_f        [mm] =" & .l_f.ToString("0.00").PadLeft(16) & _
                                    "    d_nom       [mm] =" & .d_nom.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     c_1        [mm] =" & .c_1.ToString("0.00").PadLeft(16) & _
                                    "    f_cc     [N/mm²] =" & .f_cc.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     V_Rk,c^0   [kN] =" & .V_Rk_c0.ToString("0.00").PadLeft(16) & _
                                    "    A_c,V      [mm²] =" & .A_c_V.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     A_c,V^0   [mm²] =" & .A_c_V0.ToString("0.00").PadLeft(16) & _
                                    "    psi_s,V          =" & .psi_s_V.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_h,V         =" & .psi_h_V.ToString("0.00").PadLeft(16) & _
                                    "    psi_a,V          =" & .psi_a_V.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     psi_ec,V        =" & .psi_ec_V.ToString("0.00").PadLeft(16) & _
                                    "    psi_ucr,V        =" & .psi_ucr_V.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     gamma_M,c       =" & .gamma_M_c.ToString("0.00").PadLeft(16) & _
                                    "    V_R,c^h          =" & .V_R_ch.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     V_S,d^h    [kN] =" & .V_S_dh.ToString("0.00").PadLeft(16), True)
                End With

                _RTF.OutText("", True)
            End If

            'Bending
            If LC.Bending.Exists = True Then
                With LC.Bending
                    Dim F As Char

                    _RTF.fOutText("</bold/" & _txtMainSec(4) & "/>", True)            'Hauptüberschrift
                    _RTF.OutText("     N_Sd/N_Rd,S                 = " & .N_Sd__N_Rd_S.ToString("0.00"), True)
                    _RTF.OutText("     M_Sd/M_Rd,S                 = " & .M_Sd__M_Rd_S.ToString("0.00"), True)

                    ' F compares the unrounded sum with 1 to print the relation, e.g. 0.85 prints
                    ' "0.85 < 1.00" and 1.2 prints "1.20 > 1.00"; since the comparison uses the
                    ' full value, 0.999 prints "1.00 < 1.00".
                    If .N_M_S_D < 1 Then
                        F = "<"c
                    ElseIf .N_M_S_D > 1 Then
                        F = ">"c
                    Else
                        F = "="c
                    End If

                    _RTF.OutText("     (N_Sd/N_Rd,S)+(M_Sd/M_Rd,S) = " & .N_M_S_D.ToString("0.00") & " " & F & " " & Format(1, "0.00"), True)

                    _RTF.OutText("     " & _txt(2).PadRight(_Space) & " : " & .Exploitation.ToString("0"), True)

                    If .Status = True Then
                        _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(0), True)
                    Else
                        _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(1), True)
                    End If
                End With

                _RTF.OutText("", True)
            End If

            'Pull_ShearPull_Interaction
            If LC.Pull_ShearPull_Interaction.Exists = True Then
                With LC.Pull_ShearPull_Interaction
                    Dim F As Char

                    _RTF.fOutText("</bold/" & _txtMainSec(5) & "/>", True)            'Hauptüberschrift
                    _RTF.OutText("     N_Sd^h/N_Rd^h= " & .N_Sdh.ToString("0.00").PadLeft(16) & " / " & .N_Rdh.ToString("0.00").PadLeft(16) & " =" & .N_S_D.ToString("0.00").PadLeft(16), True)
                    _RTF.OutText("     V_Sd^h/V_Rd^h= " & .V_Sdh.ToString("0.00").PadLeft(16) & " / " & .V_Rdh.ToString("0.00").PadLeft(16) & " =" & .V_S_D.ToString("0.00").PadLeft(16), True)

                    ' Same relation-sign logic as the bending block, applied to N_V_S_D; the ^1.5
                    ' formula is label text only, and the value arrives already computed in the
                    ' result.
                    If .N_V_S_D < 1 Then
                        F = "<"c
                    ElseIf .N_V_S_D > 1 Then
                        F = ">"c
                    Else
                        F = "="c
                    End If

                    _RTF.OutText("     (N_Sd^h/N_Rd^h)^1.5+(V_Sd^h/V_Rd^h)^1.5 =           " & .N_V_S_D.ToString("0.00") & " " & F & " " & Format(1, "0.00"), True)
                    _RTF.OutText("     " & _txt(2).PadRight(_Space) & " : " & .Exploitation.ToString("0"), True)

                    If .Status = True Then
                        _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(0), True)
                    Else
                        _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(1), True)
                    End If
                End With

                _RTF.OutText("", True)
            End If

            'Gesamtstatus
            _RTF.fOutText("</bold/" & _txtMainSec(6) & "/>", True)            'Hauptüberschrift

            ' The overall verdict is read directly from LC.Status; this form does not combine the
            ' part statuses printed above.
            If LC.Status = True Then
                _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(0), True)
            Else
                _RTF.OutText("     " & _txt(3).PadRight(_Space) & " : " & _txtStatus(1), True)
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Handles AfterSelect for both trees; sender picks the MON or END result set. The G and LC
    ''' lookup is the same as in TabControl1_SelectedIndexChanged, so both must change together if
    ''' the tree layout changes.
    ''' </summary>
    Private Sub TreeView_MON_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_MON.AfterSelect, TreeView_END.AfterSelect
        If Convert.ToString(e.Node.Tag) = "LoadCase" Then
            Dim G As Integer = e.Node.Parent.Index
            Dim LC As Integer = e.Node.Index

            If sender Is Me.TreeView_MON Then
                Me.RefreshView(_Calculation.Geometry_MON(G).Caption, _
                                    _Calculation.OutResult_MON(G)(LC))
            Else
                Me.RefreshView(_Calculation.Geometry_END(G).Caption, _
                                    _Calculation.OutResult_END(G)(LC))
            End If
        Else
            _RTF.Clear()
        End If
    End Sub

#End Region

End Class
End Namespace
