Imports LORRALOR

''' <summary>The input form, its load table and wizards, the options, PLUS, help and info dialogs, the crash dialog.</summary>
Public Class InputTests
  ''' <summary>File > New; the input form with one zeroed load row and no wizard (New keeps the old table).</summary>
  Private Shared Function NewInput(ByVal f As frmMain) As frmInput
    ' Marking the data unchanged keeps File > New from raising its save question, so no answer has
    ' to be queued for it here.
    Field(Of SolutionData)(f, "_Data").Changed = False
    Click(f.mnuNew)
    Dim inp As frmInput = Field(Of frmInput)(f, "wInput")
    ' The input form holds its own table form; tests that then write loads(0) and loads(1) rely on
    ' starting from exactly this one zeroed row.
    Field(Of frmTableInput)(inp, "wTableInput").ClearLoadTable()
    Return inp
  End Function

  ''' <summary>
  ''' Chooses the first layout radio and RadioButton9, moves to tab index 4 and presses the
  ''' calculate button. Each Pump lets the handlers queued by the tab change and by the click run
  ''' before the caller reads the results.
  ''' </summary>
  Private Shared Sub Calculate(ByVal inp As frmInput)
    inp.RadioButton1.Checked = True
    inp.RadioButton9.Checked = True
    inp.TabControl1.SelectedIndex = 4
    Pump()
    inp.Btn_Cal.PerformClick()
    Pump()
  End Sub

  <Fact>
  Public Sub InputTabsShowSketchAndHintTakeARoundColumnAndRefuseAnOutOfRangeValue()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim inp As frmInput = NewInput(f)
           Dim sk As frmSkizze = Field(Of frmSkizze)(f, "wSkizze")
           ' as after the start: the result pane's empty plan lies on the sketch pane
           Field(Of Graphic_Geom)(Field(Of frmResult)(f, "wResult"), "_Graphic").SetCover(sk.PBox_Skizze)
           inp.h_NumEdit.Focus() : Pump()
           ' Focusing a box puts its hint into the first status panel; for the h box that is entry
           ' 9 of the form's hint array.
           Assert.Equal(Field(Of String())(inp, "_Stbtxt")(9), f.StatusBar1.Panels(0).Text)
           ' The rendered pane is read rather than a property, so the check only passes if the
           ' sketch is really painted over the plan laid on it just before. A point 50 px above
           ' the centre must come out dark gray.
           Using bm As New Bitmap(sk.PBox_Skizze.Width, sk.PBox_Skizze.Height)
             sk.PBox_Skizze.DrawToBitmap(bm, New Rectangle(Point.Empty, bm.Size))
             Assert.Equal(Color.DarkGray.ToArgb, bm.GetPixel(bm.Width \ 2, bm.Height \ 2 - 50).ToArgb)
           End Using
           ' a = 7 m is above the box's maximum: refused on leaving, the default 0.3 kept
           inp.a_NumEdit.Focus() : Pump()
           inp.a_NumEdit.Text = "7"
           inp.h_NumEdit.Focus() : Pump()
           ' CStr formats with the current culture, so the expected text has the same decimal
           ' separator the box shows.
           Assert.Equal(CStr(0.3), inp.a_NumEdit.Text)
           ' OnClick is raised through reflection, which toggles the check box and runs its Click
           ' handlers as a mouse click would; with a round column the b box must be disabled.
           Invoke(inp.cbCircleColumn, "OnClick", EventArgs.Empty)
           Assert.False(inp.b_NumEdit.Enabled)
           ' Each continue button moves the form one tab on; after all three the form must sit on
           ' tab index 3, with the sketch panel and the round-column group both shown.
           For Each b As Button In {inp.btnContinue_BT, inp.btnContinue_LastM, inp.btnContinue_LastE}
             b.PerformClick() : Pump()
           Next
           Assert.Equal(3, inp.TabControl1.SelectedIndex)
           Assert.True(f.PanelSkizze.Visible AndAlso inp.GbCircleColumn.Visible)
           inp.ReinCount_NumEdit.Focus() : Pump()
           ' Entering the bar count box switches the sketch to picture 8.
           Assert.Equal(8, Field(Of Integer)(inp, "_CurrentPictureNumber"))
           inp.ReinCount_NumEdit.Text = "6"
           ' A typed value only takes effect when focus leaves its box, so each entry is followed
           ' by a focus change before the column control is checked.
           inp.StartAngle_NumEdit.Focus() : Pump()
           inp.StartAngle_NumEdit.Text = "30"
           inp.deltaCover_NumEdit.Focus() : Pump()
           Assert.Equal(6, inp.TransparencyColumn1.Count)
           Assert.Equal(30.0F, inp.TransparencyColumn1.StartAngle)
           ' Going back to tab 2 must hide the sketch panel again.
           inp.btnBack_HCC.PerformClick() : Pump()
           Assert.Equal(2, inp.TabControl1.SelectedIndex)
           Assert.False(f.PanelSkizze.Visible)
           inp.RefreshValues()
           ' RefreshValues copies the form into LocalData, which must then hold b as 0 with the
           ' count of 6 and the angle of 30 typed above.
           Assert.Equal(Tuple.Create(0.0, 6, 30.0F), Tuple.Create(inp.LocalData.Stu_b, inp.LocalData.CircleColumn_ReinCount, inp.LocalData.CircleColumn_StartAngle))
         End Sub)
  End Sub

  <Fact>
  Public Sub LoadTableRowsAreAddedInsertedDeletedCopiedAndPastedAndReachTheCalculation()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim inp As frmInput = NewInput(f)
           Dim tab As frmTableInput = Field(Of frmTableInput)(inp, "wTableInput")
           Dim loads As DataLoadTable = inp.LocalData.Loads
           ' The load table lives on tab index 2.
           inp.TabControl1.SelectedIndex = 2 : Pump()
           tab.Btn_AddRow.PerformClick()
           loads(0).N = 500 : loads(1).N = 300
           ' The insert goes in at the current row: 500 and 300 become 500, 0, 300.
           tab.DataGrid_LoadTable.CurrentCell = New DataGridCell(1, 1)
           tab.Btn_InsertRow.PerformClick()
           ' Answering No to the delete question must leave all three rows in place; the Yes below
           ' removes the inserted zero row, leaving 500 and 300.
           Answers.Enqueue(DialogResult.No)
           tab.Btn_DelRow.PerformClick()
           Assert.Equal(3, tab.DataGrid_LoadTable.VisibleRowCount)
           Answers.Enqueue(DialogResult.Yes)
           tab.Btn_DelRow.PerformClick()
           Assert.Equal(2, tab.DataGrid_LoadTable.VisibleRowCount)
           ' Copy takes the rows; the InsertAdd entry appends them, so the table doubles to 500,
           ' 300, 500, 300.
           Invoke(tab, "mnuCopy_Click", tab.mnuCopy, EventArgs.Empty)
           Invoke(tab, "mnuInsert_Click", tab.mnuInsertAdd, EventArgs.Empty)
           Assert.Equal({500.0, 300.0, 500.0, 300.0}, Enumerable.Range(0, loads.Count).Select(Function(i) loads(i).N))
           Calculate(inp)
           Dim cal As CalHCC = Field(Of CalHCC)(f, "_Calculation")
           ' The calculation works on its own table, which must have five rows after the four
           ' input rows; index 3 must still hold 300.
           Assert.Equal(5, cal.DataLoadTable.Count)
           Assert.Equal(300.0, cal.DataLoadTable(3).N)
           ' A pasted header row is skipped; the rows below it replace the table.
           Clipboard.SetDataObject("LF" & vbTab & "N" & vbCrLf & "1" & vbTab & "200" & vbCrLf, True)
           ' The plain Insert entry replaces the table rather than appending, so only the 200 row
           ' remains.
           Invoke(tab, "mnuInsert_Click", tab.mnuInsert, EventArgs.Empty)
           Assert.Equal({200.0}, Enumerable.Range(0, loads.Count).Select(Function(i) loads(i).N))
         End Sub)
  End Sub

  <Fact>
  Public Sub ACellInEditShowsItsRowAfterRowsAreInsertedDeletedAndPastedAndWhatIsTypedThereIsCalculated()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim inp As frmInput = NewInput(f)
           Dim tab As frmTableInput = Field(Of frmTableInput)(inp, "wTableInput")
           Dim grid As DataGrid = tab.DataGrid_LoadTable
           Dim loads As DataLoadTable = inp.LocalData.Loads
           ' the edit box the user sees on a cell, if any
           Dim box As Func(Of Integer, Integer, Control) = Function(r, c) grid.GetChildAtPoint(grid.GetCellBounds(r, c).Location + New Size(3, 3), GetChildAtPointSkip.Invisible)
           ' in the column that was in edit (NewInput's own reset, which the program never calls, can leave one in the first)
           Dim showsRows As Action = Sub()
                                       For r As Integer = 0 To loads.Count - 1
                                         ' Each visible edit box must show its own row's value
                                         ' with two decimals, so a box left on a row that shifted
                                         ' under it would fail.
                                         If box(r, 1) IsNot Nothing Then Assert.Equal(String.Format("{0:0.00}", grid(r, 1)), box(r, 1).Text)
                                       Next
                                     End Sub
           inp.TabControl1.SelectedIndex = 2 : Pump()
           tab.Btn_AddRow.PerformClick()
           loads(0).N = 500 : loads(1).N = 300
           grid.CurrentCell = New DataGridCell(1, 1)
           tab.Btn_InsertRow.PerformClick()
           showsRows()
           Answers.Enqueue(DialogResult.Yes)
           tab.Btn_DelRow.PerformClick()
           showsRows()
           ' Two pasted rows, labelled a and b in the first column, replace the table, giving 100
           ' and 250.
           Clipboard.SetDataObject("a" & vbTab & "100" & vbCrLf & "b" & vbTab & "250" & vbCrLf)
           Click(tab.mnuInsert)
           showsRows()
           ' Nd of row 2 typed over and left
           grid.CurrentCell = New DataGridCell(1, 1)
           box(1, 1).Text = "777"
           ' Moving the current cell commits what was typed, so row 2 must now hold 777 in place
           ' of 250.
           grid.CurrentCell = New DataGridCell(0, 1)
           Assert.Equal({100.0, 777.0}, {loads(0).N, loads(1).N})
           ' Deleting the file first means the check below can only pass on what this calculation
           ' writes.
           IO.File.Delete([Global].StartupPath & "input")
           Calculate(inp)
           ' The typed 777 must reach the file written by the calculation as -777000.
           Assert.Contains("    1  -777000.", IO.File.ReadAllText([Global].StartupPath & "input"))
         End Sub)
  End Sub

  <Fact>
  Public Sub LoadCaseWizardsBuildTheTableRowsAndAWrongFormulaGivesItsErrorText()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim inp As frmInput = NewInput(f)
           Dim tab As frmTableInput = Field(Of frmTableInput)(inp, "wTableInput")
           inp.TabControl1.SelectedIndex = 2 : Pump()
           ' OnDialog is asked about the same dialog more than once; the list makes each wizard be
           ' filled and confirmed only on its first call.
           Dim handled As New List(Of Form)
           OnDialog = Function(d)
                        If handled.Contains(d) Then Return False
                        handled.Add(d)
                        Dim w1 As frmLoadCaseWizard_1 = TryCast(d, frmLoadCaseWizard_1)
                        If w1 IsNot Nothing Then
                          w1.EndNg_NumEdit.Value = "100" : w1.EndNq_NumEdit.Value = "40"
                          w1.NumEdit_G.Value = "1.35" : w1.NumEdit_Q.Value = "1.5"
                          w1.Btn_AddCombi.PerformClick()
                          w1.Btn_OK.PerformClick()
                        End If
                        Return False
                      End Function
           ' Wizard index 1 opens the first wizard, which builds rows from the two axial values
           ' and their factors.
           tab.cbLoadCombiWizard.SelectedIndex = 1
           tab.Btn_Wizard.PerformClick()
           Dim loads As DataLoadTable = inp.LocalData.Loads
           ' With 100 and 40 and the factors 1.35 and 1.5 the rows are 1.35·100 + 1.5·40 = 195,
           ' 100 + 1.5·40 = 160 and 1.35·100 = 135.
           Assert.Equal({195.0, 160.0, 135.0}, Enumerable.Range(0, loads.Count).Select(Function(i) loads(i).N))
           ' The first wizard run must record exactly one message.
           Assert.Equal(1, Shown.Count)
           OnDialog = Function(d)
                        Dim w2 As frmLoadCaseWizard_2 = TryCast(d, frmLoadCaseWizard_2)
                        If handled.Contains(d) OrElse w2 Is Nothing Then Return False
                        handled.Add(d)
                        Dim wz As LoadCombi_Wizard_2 = Field(Of LoadCombi_Wizard_2)(w2, "_Wizard")
                        w2.Btn_AddRow.PerformClick()
                        ' The added row gives two loads, L1 = 10 and L2 = 4.
                        wz.Loads.Item(0).N = 10 : wz.Loads.Item(1).N = 4
                        For Each formula As String In {"1.35*L1+1.5*L2", "L1+L3", "L1/L2"}
                          w2.TextBox_Combi.Text = formula
                          w2.Btn_Insert.PerformClick()
                        Next
                        w2.Btn_OK.PerformClick()
                        ' After the first OK, the entry at list index 1 is removed and OK is
                        ' pressed again.
                        w2.ListBox1.SelectedIndex = 1
                        w2.Btn_Delete.PerformClick()
                        w2.Btn_OK.PerformClick()
                        Return False
                      End Function
           ' One Yes is queued for the question box this wizard run raises.
           Answers.Enqueue(DialogResult.Yes)
           tab.cbLoadCombiWizard.SelectedIndex = 2
           tab.Btn_Wizard.PerformClick()
           ' L1+L3 names no row; L1/L2 divides the zero shear forces by zero
           Assert.Contains(Shown, Function(s) s.EndsWith("""L1+L3"""))
           Assert.Contains(Shown, Function(s) s.EndsWith("""0/0"""))
           Assert.Contains(Shown, Function(s) s.EndsWith("""L1/L2"""))
           Assert.Equal(1, loads.Count)
           ' The single row is 1.35·10 + 1.5·4 = 13.5 + 6 = 19.5.
           Assert.Equal(19.5, loads(0).N, 6)
           ' Reopened with ten rows: "L12" names none, "L10" is the tenth and not "L1" and "0", a
           ' space may stand in a label, and the stored formula is dragged below the new ones.
           OnDialog = Function(d)
                        Dim w2 As frmLoadCaseWizard_2 = TryCast(d, frmLoadCaseWizard_2)
                        If handled.Contains(d) OrElse w2 Is Nothing Then Return False
                        handled.Add(d)
                        Dim wz As LoadCombi_Wizard_2 = Field(Of LoadCombi_Wizard_2)(w2, "_Wizard")
                        ' Eight more rows on top of the two already there make ten, so row index 9
                        ' is L10 with N = 7.
                        For i As Integer = 3 To 10 : w2.Btn_AddRow.PerformClick() : Next
                        wz.Loads.Item(9).N = 7
                        For Each formula As String In {"L12", "L10", "L 2"}
                          w2.TextBox_Combi.Text = formula
                          w2.Btn_Insert.PerformClick()
                        Next
                        ' The drag source index is set directly, as the mouse-down that starts a
                        ' drag would set it.
                        GetType(frmLoadCaseWizard_2).GetField("_SelectedIndex", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(w2, 0)
                        ' DragEventArgs carries screen coordinates, so a point 2 px inside item
                        ' 2's rectangle is converted with PointToScreen.
                        Dim p As Point = w2.ListBox1.PointToScreen(w2.ListBox1.GetItemRectangle(2).Location + New Size(2, 2))
                        Invoke(w2, "ListBox1_DragDrop", w2.ListBox1, New DragEventArgs(New DataObject(w2.ListBox1.Items(0)), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move))
                        w2.Btn_OK.PerformClick()
                        ' Cancel only runs if OK left the dialog open, so no modal dialog stays up
                        ' and blocks the test.
                        If w2.Visible Then w2.Btn_Cancel.PerformClick()
                        Return False
                      End Function
           tab.Btn_Wizard.PerformClick()
           ' The message for L12 must be the L1+L3 message with only the formula swapped.
           Assert.Contains(Shown.First(Function(s) s.EndsWith("""L1+L3""")).Replace("L1+L3", "L12"), Shown)
           ' L10 gives 7 and L 2 gives 4, with the stored 19.5 between them.
           Assert.Equal({7.0, 19.5, 4.0}, Enumerable.Range(0, loads.Count).Select(Function(i) loads(i).N))
         End Sub)
  End Sub

  <Fact>
  Public Sub OptionsKeepTheirValuesAndClearTheOldResult()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim inp As frmInput = NewInput(f)
           Dim cal As CalHCC = Field(Of CalHCC)(f, "_Calculation")
           Calculate(inp)
           ' A finished calculation leaves a chosen bolt, which changing the options must clear.
           Assert.NotNull(cal.SelectedBolt)
           Dim refused As String = Nothing
           OnDialog = Function(d)
                        Dim o As frmOptions = TryCast(d, frmOptions)
                        ' refused is set on the first pass, so later calls for the same dialog
                        ' leave it alone.
                        If o Is Nothing OrElse refused IsNot Nothing Then Return False
                        o.Designer_1.Text = "Ing. Test"
                        o.Designer_2.Text = "Weg 1, Ort"
                        o.TP_Options.SelectedTab = o.TP_Calculation
                        o.TSF_NumEdit.Focus()
                        o.TSF_NumEdit.Text = "7"
                        o.TP_Options.SelectedTab = o.TP_User
                        o.Designer_1.Focus()
                        ' Switching tabs and focusing another box leaves TSF, so the 7 is checked
                        ' and refused before the text is read back.
                        refused = o.TSF_NumEdit.Text
                        o.TSF_NumEdit.Value = "1.5"
                        o.Btn_OK.PerformClick()
                        Return False
                      End Function
           Click(f.mnuOptions)
           ' The refused entry reverts to the old factor, which is shown with two decimals.
           Assert.Equal("1.40", refused)
           ' The first designer line goes into the project's address and the second into the
           ' settings under Options/User_2.
           Assert.Equal({"Ing. Test", "Weg 1, Ort"}, {Field(Of SolutionData)(f, "_Data").Project.Adr(0), CStr(HDFrame.Setting.GetValue("Options", "User_2", ""))})
           Assert.Equal(1.5, cal.CharacteristicFactor)
           Assert.Equal("1.50", f.StatusBarPanel_TSF.Text)
           Assert.Null(cal.SelectedBolt)
           ' Changing the factor throws the old result away, so nothing is left to print.
           Assert.False(f.mnuPrint.Enabled)
         End Sub)
  End Sub

  <Fact>
  Public Sub PlusStaysLockedBehindAWrongKeyAndItsOptionsAndViewsWorkOnceActive()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim inp As frmInput = NewInput(f)
           Dim cal As CalHCC = Field(Of CalHCC)(f, "_Calculation")
           Dim open As New List(Of Form)
           OnDialog = Function(d)
                        If open.Contains(d) Then Return False
                        open.Add(d)
                        If TypeOf d Is frmAbout Then
                          ' The About dialog is given a Ctrl+Alt key-down and a double click on
                          ' its second picture; the PLUS dialogs that follow are answered by the
                          ' branches below before True closes About.
                          Invoke(d, "frmAbout_KeyDown", d, New KeyEventArgs(Keys.Control Or Keys.Alt))
                          Invoke(d, "PictureBox2_DoubleClick", d, EventArgs.Empty)
                          Return True
                        ElseIf TypeOf d Is frmPlusFree Then
                          ' A key built from the user name and a fixed number is refused, so
                          ' frmPlus is never reached.
                          CType(d, frmPlusFree).TextBox1.Text = Environment.UserName & "-1234567"
                          CType(d, frmPlusFree).Rbt_free.Checked = True
                          CType(d, frmPlusFree).Btn_OK.PerformClick()
                        ElseIf TypeOf d Is frmPlus Then
                          CType(d, frmPlus).RBtn_PEIKKO.Checked = True
                          CType(d, frmPlus).Btn_OK.PerformClick()
                        End If
                        Return False
                      End Function
           Click(f.mnuInfo)
           ' Only About and the key dialog were opened.
           Assert.Equal(2, open.Count)
           Assert.False(HCCPlus.Obj.Active Or f.mnuPlus.Visible)
           Try
             ' PLUS is switched on through its object instead of a key; the Finally below undoes
             ' it so later tests run without PLUS.
             HCCPlus.Obj.Active = True
             Assert.True(f.mnuPlus.Visible And f.mnuListView.Visible And f.TBB_ListView.Visible)
             ' The PLUS options dialog is answered by the frmPlus branch above, whose PEIKKO
             ' choice must set HCC_TELRARIA to 1, name it in the status bar and give the concrete
             ' combo three entries.
             Click(f.mnuPlusOptions)
             Assert.Equal(1, cal.HCC_TELRARIA)
             Assert.Equal("TELRARIA", f.StatusBarPanel_HCCPEIKO.Text)
             Assert.Equal(3, inp.cbConcreteST.Items.Count)
           Finally
             HCCPlus.Obj.Active = False
             cal.HCC_TELRARIA = 0
           End Try
         End Sub)
  End Sub

  <Fact>
  Public Sub InfoContactAndHelpShowTheirTextsAndAMissingHelpViewerIsReported()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim texts As New List(Of String)
           OnDialog = Function(d)
                        If TypeOf d Is frmAbout Then texts.Add(CType(d, frmAbout).lbl_Version.Text)
                        If TypeOf d Is frmContact Then texts.Add(d.Text)
                        ' True closes each dialog as soon as its text has been read.
                        Return True
                      End Function
           Click(f.mnuInfo)
           Click(f.mnuContact)
           Assert.Equal([Global].ProductName(), texts(0))
           ' The contact dialog's caption must be filled in rather than left as its placeholder.
           Assert.NotEqual("Caption", texts(1))
           Dim viewer As String = Environment.GetEnvironmentVariable("MONO_HELP_VIEWER")
           Try
             ' A viewer name that is no program makes starting the help fail; restoring the saved
             ' value in Finally also removes the variable again if it was unset, since a null
             ' value deletes it.
             Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "no-help-viewer")
             Click(f.mnuHelp)
           Finally
             Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
           End Try
           Assert.True(IO.File.Exists(HDFrame.Language.Obj.HelpFile))
           ' The help file exists, and the single message shown must name its path.
           Assert.Contains(HDFrame.Language.Obj.HelpFile, Assert.Single(Shown))
         End Sub)
  End Sub

  <Fact>
  Public Sub AnExceptionOnTheUiThreadShowsTheCrashDialogAndTheProgramGoesOn()
    OnUi(Sub()
           Dim f As frmMain = MainWindow()
           Dim folder As String = [Global].StartupPath
           Dim err As Exception = Nothing
           Try
             ' The menu click is expected to throw with this folder; catching it gives a real
             ' exception whose stack trace names the click handler.
             [Global].StartupPath = IO.Path.Combine(IO.Path.GetTempPath, "hcc-no-documents") & IO.Path.DirectorySeparatorChar
             f.mnuTYP01.PerformClick()
           Catch ex As Exception
             err = ex
           Finally
             ' Restored in Finally so later tests see the real folder even if the click does not
             ' throw.
             [Global].StartupPath = folder
           End Try
           Dim shown As String = Nothing
           OnDialog = Function(d)
                        ' CType rather than TryCast: any other dialog turning up here fails the
                        ' cast.
                        Dim x As ExceptionHandling.frmExceptionInfo = CType(d, ExceptionHandling.frmExceptionInfo)
                        shown = x.TitleText & " | " & x.ShowAppRestartCheckBox & " | " & x.DetailsText
                        Return True
                      End Function
           ' The handler is called directly with the exception, as Application.ThreadException
           ' would call it.
           [Global].GlobalExceptionHandler(f, New Threading.ThreadExceptionEventArgs(err))
           Assert.Contains("hat ein Problem festgestellt", shown)
           ' The dialog must offer its restart check box.
           Assert.Contains(" | True | ", shown)
           Assert.Contains("mnuTYP01_Click", shown)
           Assert.True(f.Visible)
         End Sub)
  End Sub
End Class
