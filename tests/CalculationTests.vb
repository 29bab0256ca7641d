''' <summary>The calculation from the input form and every result view.</summary>
Public Class CalculationTests

  ''' <summary>The example in the input form: a = b = 0.40, h = 5.00, wind 1.00 and
  ''' self weight on, s0 = 1.35, Z row N = 5; one design row N = -500, Mx = 60, Vx = 10; layout 1,
  ''' HAB H, Auto.</summary>
  Private Shared Function Example(ByVal f As frmMain) As frmInput
    ' Example reuses the one input form held by the shared main window, so every test that calls
    ' it gets the same frmInput object back, with the example values written over whatever an
    ' earlier test left there.
    Dim w As frmInput = Field(Of frmInput)(f, "wInput")
    ' Defaults go in first so that options and edits from an earlier test cannot leak into the
    ' example; the fields set below then override only what the example needs.
    w.SetDefaultValues()
    w.a_NumEdit.Value = "0.4" : w.b_NumEdit.Value = "0.4" : w.h_NumEdit.Value = "5"
    w.MonW_NumEdit.Value = "1" : w.MonS_NumEdit.Value = "1.35" : w.MonN_NumEdit.Value = "5"
    w.RadioButton1.Checked = True : w.RadioButton9.Checked = True
    With w.LocalData.Loads
      ' Remove(1) drops the second row each time, so the loop ends with just the first row, which
      ' the next line then overwrites.
      While .Count > 1 : .Remove(1) : End While
      .Item(0).N = -500 : .Item(0).Mx = 60 : .Item(0).My = 0 : .Item(0).Vx = 10 : .Item(0).Vy = 0
    End With
    Return w
  End Function

  ''' <summary>"neu berechnen !"</summary>
  Private Shared Function Calc(ByVal w As frmInput) As CalHCC
    ' The private click handler is called by reflection with the button as sender, as a real click
    ' would. The result is read afterwards from the form's _Calculation field, or from Calculation
    ' if that name exists.
    Invoke(w, "Btn_Cal_Click", w.Btn_Cal, EventArgs.Empty)
    Return Field(Of CalHCC)(w, "_Calculation")
  End Function

  Private Shared Function SolverFile(ByVal name As String) As String
    ' StartupPath is set by AppHost with a trailing separator, so the file name is appended
    ' directly.
    Return [Global].StartupPath & name
  End Function

  Private Shared Function IDs(ByVal f As frmMain) As String
    ' Each message row gives its second column, or "-" when it has only one, so two input errors
    ' read as "1001 1002".
    Dim lv As ListView = Field(Of frmMessage)(f, "wMessage").ListView1
    Return String.Join(" ", lv.Items.Cast(Of ListViewItem).Select(Function(i) If(i.SubItems.Count > 1, i.SubItems(1).Text, "-")))
  End Function

  Private Shared Function Node(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
    ' This is a depth-first search in pre-order. It returns the first node whose text matches
    ' exactly, and Nothing when no node matches.
    For Each n As TreeNode In nodes
      If n.Text = text Then Return n
      Dim found As TreeNode = Node(n.Nodes, text)
      If found IsNot Nothing Then Return found
    Next
    Return Nothing
  End Function

  <Fact>
  Public Sub NeuBerechnenCalculatesAndEnablesPrinting()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim w As frmInput = Example(f)
           ' Deleting the solver's input first means the file read below can only have been
           ' written by this run.
           IO.File.Delete(SolverFile("input"))
           Calc(w)
           ' EG = 27.00 kN; M1 N 22.00, My 6.75, Vx 2.70; M2 swaps Mx/My and Vx/Vy.
           Dim input() As String = IO.File.ReadAllLines(SolverFile("input"))
           ' Whole lines are compared, so the column widths and the number format are checked as
           ' well. Each of the two forms, with Mx/My and Vx/Vy swapped, must occur exactly five
           ' times.
           Assert.Equal(5, input.Count(Function(l) l = "    2    22000.        0.  6750000.     2700.        0.        0.        0.      1.40"))
           Assert.Equal(5, input.Count(Function(l) l = "    2    22000.  6750000.        0.        0.     2700.        0.        0.      1.40"))
           Assert.Equal("HAB H16", Field(Of CalHCC)(f, "_Calculation").SelectedBolt.Caption)
           ' And rather than AndAlso evaluates all four flags, and the check passes only if every
           ' one is enabled.
           Assert.True(f.mnuPrint.Enabled And f.mnuPageView.Enabled And f.TBB_Print.Enabled And f.TBB_Preview.Enabled)
           ' An edit clears the result.
           w.h_NumEdit.Value = "6"
           ' Changing h is enough to drop the result, and printing is switched off again with it.
           Assert.False(f.mnuPrint.Enabled)
         End Sub)
  End Sub

  <Fact>
  Public Sub ResultPaneShowsLightsDecisiveCasesTableAndPlan()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim c As CalHCC = Calc(Example(f))
           Dim r As frmResult = Field(Of frmResult)(f, "wResult")
           With c.SelectedBolt
             ' The labels show one-based numbers, while the result holds zero-based indices, hence
             ' the +1.
             Assert.Equal((.MONTAGE.Definitive_LoadCase + 1).ToString, r.lbl_DefLoadCase_MON.Text)
             Assert.Equal((.MONTAGE.Definitive_FailureMode + 1).ToString, r.lbl_Failure_MON.Text)
             Assert.Equal((.END_CONDITION.Definitive_LoadCase + 1).ToString, r.lbl_DefLoadCase_END.Text)
             Assert.Equal((.END_CONDITION.Definitive_FailureMode + 1).ToString, r.lbl_Failure_END.Text)
             Assert.EndsWith(" " & .END_CONDITION.Status_LoadCase(0).ToString & " %", r.ToolTip1.GetToolTip(r.e_PictureBox01))
           End With
           ' The status table has a row per load case: 1 design row, 2 erection rows.
           Dim h As Integer = r.PictureBox1.Image.Height
           r.RBtn_MON.Checked = True
           ' The erection view has one load-case row more than the design view, and the status
           ' image grows by 35 pixels for it.
           Assert.Equal(h + 35, r.PictureBox1.Image.Height)
           Assert.True(Field(Of Graphic_Geom)(r, "_Graphic").Graphic.Count > 0)
         End Sub)
  End Sub

  <Fact>
  Public Sub MessagePaneListsInputErrorsAndMissingSolverResults()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim w As frmInput = Example(f)
           ' With both radio buttons cleared the input is rejected: one message box is shown, and
           ' the pane lists errors 1001 and 1002.
           w.RadioButton1.Checked = False : w.RadioButton9.Checked = False
           Calc(w)
           Assert.Equal(1, Shown.Count)
           Assert.Equal("1001 1002", IDs(f))
           ' Without the end-state solver its files are missing: no bolt passes, even after a passing run.
           Calc(Example(f))
           ' The solver is renamed away for one run. Finally restores it even when Calc throws, so
           ' later tests still find it.
           IO.File.Move(SolverFile("dblw-end.exe"), SolverFile("dblw-end.off"))
           Try
             Calc(w)
           Finally
             IO.File.Move(SolverFile("dblw-end.off"), SolverFile("dblw-end.exe"))
           End Try
           Assert.Equal("1003 2001", IDs(f))
           Assert.False(f.mnuPrint.Enabled)
         End Sub)
  End Sub

  <Fact>
  Public Sub ColumnTooNarrowForItsShoesIsAnError()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim w As frmInput = Example(f)
           ' A side of 0.2 m is too narrow for the shoes of HAB H16. The reduced loads keep that
           ' bolt selected, so only the geometry errors remain.
           w.a_NumEdit.Value = "0.2"
           w.LocalData.Loads(0).N = -100 : w.LocalData.Loads(0).Mx = 10
           Dim c As CalHCC = Calc(w)
           ' 200 < 2 x 112 + 10 for the shoes of HAB H16; the summary comes first.
           Assert.Equal("HAB H16", c.SelectedBolt.Caption)
           ' Both the text and the order of the errors are checked; the summary line must come
           ' before the detail.
           Assert.Equal({"Geometrie nicht zulässig, bitte Eingabe prüfen: a ", "Stützenseite a ist zu schmal für die Stützenschuhe (k)."},
                        c.msgList.Errors.Cast(Of MessageID).Select(Function(m) m.Text))
           Assert.False(f.mnuPrint.Enabled)
         End Sub)
  End Sub

  <Fact>
  Public Sub GeometryChecksOfRoundColumnsAndTheLargestBolt()
    OnUi(Sub()
           Dim c As CalHCC = Field(Of CalHCC)(AppHost.MainWindow(), "_Calculation")
           ' The calculation's fields are set directly, with no form in between. Clear first
           ' removes any state left over from earlier tests.
           c.Clear()
           c.Stu_a = 0.4 : c.Stu_b = 0 : c.Art_Bef = 9 : c.KoSta = 1 : c.Fu_d = 0.8 : c.deltaCover = 0
           c.l_ja = 0 : c.r_ja = 0 : c.o_ja = 0 : c.u_ja = 0
           ' At most 12 shoes of HAB H16 fit on a round column of 0.40.
           c.CircleColumn_ReinCount = 12
           Assert.True(c.check_ab_ar("HAB H16"))
           Assert.Equal(0, c.msgList.Errors.Count)
           c.CircleColumn_ReinCount = 13
           ' check_ab_ar still returns True with 13 shoes, so the test reads the error list to see
           ' the rejection.
           Assert.True(c.check_ab_ar("HAB H16"))
           Assert.Equal("Zu viele Stützenschuhe für den runden Stützenquerschnitt (r).", c.msgList.Errors(0).Text)
           ' HAB H39 sits 60 from the faces (as in input): edge 165 + 60 >= c min 220.
           c.msgList.Clear()
           c.Stu_b = 0.4 : c.Art_Bef = 1 : c.Stu_a = 0.6 : c.Stu_b = 0.6 : c.l_ja = 1 : c.Fu_l = 0.165
           Assert.True(c.check_ab_ar("HAB H39"))
           ' With 155 the edge comes to 155 + 60 = 215, which is below 220, so the check fails and
           ' names a1.
           c.Fu_l = 0.155
           Assert.False(c.check_ab_ar("HAB H39"))
           Assert.Contains(c.msgList.Errors.Cast(Of MessageID), Function(m) m.Text.Contains("a1"))
         End Sub)
  End Sub

  ''' <summary>Decisive case, bolt name and anchor forces on solver files written by hand.</summary>
  <Fact>
  Public Sub DecisiveCaseBoltNameAndAnchorForcesFromTheSolverFiles()
    OnUi(Sub()
           Dim c As CalHCC = Field(Of CalHCC)(AppHost.MainWindow(), "_Calculation")
           ' Each row gives the bolt written to the erection files, the bolt written to the
           ' end-state files, the expected selected caption and the expected HCC caption. The same
           ' checks run for two bolt families.
           For Each t As String() In {New String() {"HAB H16", "HAB H20", "HAB H20", "HCC 20"},
                                      New String() {"HAB MS36", "HAB MS36", "HAB MS36", "HCC M36"}}
             c.Clear()
             c.Status_MON.SelectBolt = "Auto" : c.Status_END.SelectBolt = "Auto"
             Dim enc As Text.Encoding = Text.Encoding.Default
             ' The solver files are written by hand: LF line ends, the system default encoding,
             ' and bolt names padded to 10 columns.
             IO.File.WriteAllText(SolverFile("status-mon"), t(0).PadRight(10) & vbLf & "X" & vbLf & "1 30 x" & vbLf, enc)
             IO.File.WriteAllText(SolverFile("status-end"), t(1).PadRight(10) & vbLf & "X" & vbLf & "1 45 x" & vbLf & "3 80 x" & vbLf &
                                  "X" & vbLf & "1 60 x" & vbLf & "3 95 x" & vbLf, enc)
             ' This template is one load-case section with two anchor forces. Geom_end appends it
             ' twice, so it holds two load cases.
             Dim G As String = "[Lastfall]" & vbLf & "Lastfall" & vbLf & "[Kräfte in den Ankern]" & vbLf & "1: {0}" & vbLf & "2: {1}" & vbLf
             ' A blank line before the first section is skipped.
             IO.File.WriteAllText(SolverFile("Geom_mon"), vbLf & "[Ankerbezeichnung]" & vbLf & t(0).PadRight(10) & vbLf & String.Format(G, -12000, 8000), enc)
             IO.File.WriteAllText(SolverFile("Geom_end"), "[Ankerbezeichnung]" & vbLf & t(1).PadRight(10) & vbLf & String.Format(G, 1000, 2000) & String.Format(G, 15000, -3000), enc)
             IO.File.WriteAllText(SolverFile("Out_mon"), "Bolt " & t(0) & vbLf & "LoadCase 1" & vbLf, enc)
             IO.File.WriteAllText(SolverFile("Out_end"), "Bolt " & t(1) & vbLf & "LoadCase 1" & vbLf & "LoadCase 2" & vbLf, enc)
             ' GetResult is private. Calling it reads the hand-written files without running a
             ' solver.
             Invoke(c, "GetResult")
             With c.SelectedBolt
               Assert.Equal(t(2), .Caption)
               ' Index 1 is the second X block of status-end, whose values 60 and 95 are above the
               ' first block's 45 and 80.
               Assert.Equal(1, .END_CONDITION.Definitive_LoadCase)
               Assert.Equal(eFailureMode.Concrete_Failure, .END_CONDITION.Definitive_FailureMode)
               Assert.Equal("Steel_Failure Concrete_Failure", String.Join(" ", .END_CONDITION.FailureList.ToArray))
             End With
             Assert.Equal(t(3), c.SelectedHCC_Caption)
             ' Anchor forces in N come out in kN: -12000 as -12 from Geom_mon and 15000 as 15 from
             ' the second load case of Geom_end.
             Assert.Equal("-12 M 1 15 E 2", String.Join(" ", c.MinAnchorFores.Value, c.MinAnchorFores.Caption, c.MaxAnchorFores.Value, c.MaxAnchorFores.Caption))
             Assert.Equal(2001, c.msgList.Warning(0).ID)
           Next
           ' A check whose value ends its line fails the bolt too.
           IO.File.WriteAllText(SolverFile("status-end"), "HAB H16".PadRight(10) & vbLf & "X" & vbLf & "1 150" & vbLf & "0 Betonquerschnitt = JA" & vbLf, Text.Encoding.Default)
           c.Status_END.Load(SolverFile("status-end"))
           Assert.False(c.Status_END(0).SumStatus)
         End Sub)
  End Sub

  <Fact>
  Public Sub ViewStatusShowsBoltsLoadCasesAndChecks()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Calc(Example(f))
           Click(f.mnuStatus)
           Dim s As frmStatus = Field(Of frmStatus)(f, "wStatus")
           Assert.True(s.Visible)
           Dim root As TreeNode = s.TreeView_END.Nodes(0)
           Assert.Equal("Status (HAB H16)", root.Text)
           ' All five bolts of the family are listed in this order under the root, which names the
           ' selected bolt.
           Assert.Equal({"HAB H16", "HAB H20", "HAB H24", "HAB H30", "HAB H39"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
           Assert.Equal(2, s.TreeView_MON.Nodes(0).Nodes(0).Nodes.Count)
           Dim checks As TreeNode = root.Nodes(0).Nodes(0)
           ' This is the first check of the first load case of the first bolt. The node text must
           ' start with it, right-aligned to four columns and followed by "% ".
           Dim v As Integer = Field(Of CalHCC)(f, "_Calculation").Status_END(0)(0)(0)
           Assert.Contains(checks.Nodes.Cast(Of TreeNode), Function(n) n.Text.StartsWith(v.ToString.PadLeft(4) & "% "))
           s.Close()
         End Sub)
  End Sub

  <Fact>
  Public Sub ResultOverviewShowsTheChecksOfAChosenLoadCase()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim c As CalHCC = Calc(Example(f))
           Click(f.mnuResultView)
           Dim v As frmResultView = Field(Of frmResultView)(f, "wResultView")
           v.TabControl1.SelectedTab = v.TabPage_END
           ' Setting SelectedNode triggers the view's own selection handling, which fills
           ' RichTextBox1 with the checks of that load case.
           v.TreeView_END.SelectedNode = Node(v.TreeView_END.Nodes, "HAB H16").Nodes(0)
           Dim steel As PartResults_OutResult = c.OutResult_END(0)(0).PULL_SteelBreakdown
           Assert.True(steel.Exists)
           Assert.Contains(steel.Action.ToString("0.00") & " kN", v.RichTextBox1.Text)
           Assert.Contains(steel.Capacity.ToString("0.00") & " kN", v.RichTextBox1.Text)
           v.Close()
         End Sub)
  End Sub

  <Fact>
  Public Sub GeoViewShowsForcesStressesAndPlanOfAChosenLoadCase()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim c As CalHCC = Calc(Example(f))
           Click(f.mnuGeoView)
           Dim g As frmGeometry = Field(Of frmGeometry)(f, "wGeoView")
           ' HAB H20 is the second bolt in list order, so this node pairs with Geometry_MON(1)(1),
           ' the second load case of that bolt.
           g.TreeView_MON.SelectedNode = Node(g.TreeView_MON.Nodes, "HAB H20").Nodes(1)
           Dim lc As LoadCase_Geometry = c.Geometry_MON(1)(1)
           Dim text As String = g.RichTextBox1.Text
           Assert.Contains(lc.TensileCompression(0).ToString("0.00") & " kN", text)
           Assert.Contains(lc.TensileCompression(1).ToString("0.00") & " kN", text)
           ' The fourth stress point is labelled d and the fourth anchor is labelled 4; both are
           ' index 3.
           Assert.Contains("d  " & lc.ConcreteStress(3).ToString("0.00") & " N/mm²", text)
           Assert.Contains("4  " & lc.AnchorForce(3).ToString("0.00") & " kN", text)
           Assert.True(Field(Of Graphic_Geom)(g, "_Graphic").Graphic.Count > 0)
           g.Close()
         End Sub)
  End Sub

  <Fact>
  Public Sub SketchPaneListsTheDataOfTheChosenBolt()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim w As frmInput = Example(f)
           ' "HAB MH30(36)" is computed as the HAB MH36 the solver writes.
           w.RadioButton11.Checked = True : w.cb_HCCType.SelectedIndex = 1
           Calc(w)
           Dim items() As String = Field(Of frmSkizze)(f, "wSkizze").ListBox1.Items.Cast(Of String).ToArray
           Assert.Equal(" HAB MH36", items(1))
           Assert.Contains(" hn = 680.0 mm", items)
           Assert.Contains(" N Rk,s = 522.9 kN", items)
         End Sub)
  End Sub

  <Fact>
  Public Sub ListViewShowsTheSolverFilesWithPlus()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           ' Plus is switched on for this test only. Finally switches it off even on failure, so
           ' later tests see the plain menus.
           HCCPlus.Obj.Active = True
           Try
             Assert.True(f.mnuListView.Visible)
             Calc(Example(f))
             Click(f.mnuListView)
             Dim l As frmListView = Field(Of frmListView)(f, "wListView")
             l.TreeView1.SelectedNode = Node(l.TreeView1.Nodes, "status-end")
             Assert.Equal(1, l.TreeView1.SelectedNode.ImageIndex)
             Assert.StartsWith("HAB H16", l.RichTextBox1.Text)
             Assert.Equal(2, Node(l.TreeView1.Nodes, "VT-end").ImageIndex)
             l.Close()
           Finally
             HCCPlus.Obj.Active = False
           End Try
         End Sub)
  End Sub

  <Fact>
  Public Sub OptionsChangeTheNextInputAndClearTheResult()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim w As frmInput = Example(f)
           Calc(w)
           HCCPlus.Obj.Active = True
           Try
             ' The handler fills in the dialog and presses OK itself. Returning False keeps the
             ' watcher from closing the form a second time.
             OnDialog = Function(d As Form)
                          Dim o As frmOptions = CType(d, frmOptions)
                          o.TSF_NumEdit.Value = "1.5" : o.CB_crackedConcrete.SelectedIndex = 1
                          o.Btn_OK.PerformClick()
                          Return False
                        End Function
             Click(f.mnuOptions)
             Assert.False(f.mnuPrint.Enabled)
             ' Accepting the options drops the calculated result along with the print menu.
             Assert.Null(Field(Of CalHCC)(f, "_Calculation").SelectedBolt)
             OnDialog = Function(d As Form)
                          Dim p As frmPlus = CType(d, frmPlus)
                          p.CB_CalWithDesignValues.SelectedIndex = 0 : p.RBtn_PEIKKO.Checked = True
                          p.RBtn_linear.Checked = True : p.CBoxPrintAlwaysAllowed.Checked = True
                          p.Btn_OK.PerformClick()
                          Return False
                        End Function
             Click(f.mnuPlusOptions)
             Assert.Equal("TELRARIA", f.StatusBarPanel_HCCPEIKO.Text)
             Assert.Equal(3, w.cbConcreteST.Items.Count)
             ' uncracked, -, type, -, design values, TELRARIA, linear; factor 1.50 on the rows
             w.LocalData.Loads(0).Mx = 500
             Dim c As CalHCC = Calc(w)
             Dim input() As String = IO.File.ReadAllLines(SolverFile("input"))
             ' Five rows end with the option flags chosen above. Fifteen lines end with the factor
             ' 1.50 taken from TSF.
             Assert.Equal(5, input.Count(Function(l) l.EndsWith("    1    0    1        0.    1    1    1")))
             Assert.Equal(15, input.Count(Function(l) l.EndsWith("      1.50")))
             ' No bolt passes, yet printing is allowed.
             Assert.Null(c.SelectedBolt)
             ' Mx = 500 leaves no bolt passing, yet CBoxPrintAlwaysAllowed still enables printing.
             Assert.True(f.mnuPrint.Enabled)
           Finally
             HCCPlus.Obj.PrintAlwaysAllowed = False
             HCCPlus.Obj.Active = False
             ' Options, Plus and the form's values are reset so that the shared main window is
             ' back in its usual state for the next test.
             w.SetDefaultValues()
           End Try
           ' With Plus off, the status panel shows HCC again.
           Assert.Equal("HCC", f.StatusBarPanel_HCCPEIKO.Text)
         End Sub)
  End Sub
End Class
