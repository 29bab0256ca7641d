Imports HDFrame.Data

''' <summary>The project jobs: new, save/open, explorer, project data, components, positions, closing.</summary>
Public Class ProjectTests
  ''' <summary>
  ''' Scratch folder under the system temp path that holds the saved project files; Fresh creates it
  ''' before every test, and CreateDirectory does nothing when it already exists.
  ''' </summary>
  Private Shared ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath, "hcc-project-tests")

  ''' <summary>
  ''' Reads the main window's private _Data member, which gives the tests the solution data behind
  ''' the window.
  ''' </summary>
  Private Shared Function Data(ByVal f As frmMain) As SolutionData
    Return Field(Of SolutionData)(f, "_Data")
  End Function

  ''' <summary>The main window with a new project (changed data discarded).</summary>
  Private Shared Function Fresh() As frmMain
    Dim f As frmMain = MainWindow()
    ' A New on changed data is expected to ask about saving first, so a No is queued in Answers
    ' before the click and the old project is discarded unsaved.
    If Data(f).Changed Then Answers.Enqueue(DialogResult.No)
    Click(f.mnuNew)
    Reset()
    IO.Directory.CreateDirectory(Dir)
    Return f
  End Function

  ''' <summary>
  ''' The tree is two levels down: first the window's wProjectExplorer form, then that form's
  ''' TreeView1 control.
  ''' </summary>
  Private Shared Function Tree(ByVal f As frmMain) As TreeView
    Return Field(Of TreeView)(Field(Of frmProjectExplorer)(f, "wProjectExplorer"), "TreeView1")
  End Function

  ''' <summary>Selects the explorer node of the element, as a click on it does.</summary>
  Private Shared Sub SelectNode(ByVal f As frmMain, ByVal element As StructureElement)
    Dim found As TreeNode = Nothing
    ' Walks every node depth first and never stops early, so if several nodes carry the element
    ' the last one visited wins; if none does, found stays Nothing and the selection is cleared.
    Dim walk As Action(Of TreeNodeCollection) = Sub(ns)
                                                  For Each n As TreeNode In ns
                                                    ' Is compares references, so only a node whose Tag
                                                    ' is this very element object matches, not an equal
                                                    ' copy.
                                                    If n.Tag Is element Then found = n
                                                    walk(n.Nodes)
                                                  Next
                                                End Sub
    walk(Tree(f).Nodes)
    Tree(f).SelectedNode = found
    ' Setting SelectedNode is not relied on alone: the AfterSelect handler is called directly with
    ' ByMouse so the explorer responds as it does to a user click.
    Invoke(Field(Of frmProjectExplorer)(f, "wProjectExplorer"), "TreeView1_AfterSelect", Tree(f), New TreeViewEventArgs(found, TreeViewAction.ByMouse))
    Pump()
  End Sub

  ''' <summary>
  ''' Stores a position the way a user does, through the input form's name box, its a value and the
  ''' Insert button; the tests then find it in the first component's list.
  ''' </summary>
  Private Shared Sub InsertPosition(ByVal f As frmMain, ByVal name As String, ByVal a As String)
    Dim wi As frmInput = Field(Of frmInput)(f, "wInput")
    wi.TextPosition.Value = name
    wi.a_NumEdit.Value = a
    wi.btnPosInsert.PerformClick()
    Pump()
  End Sub

  ''' <summary>Answers the Mono file dialog (a form) with the given path.</summary>
  Private Shared Function FileDialog(ByVal path As String) As Func(Of Form, Boolean)
    ' done limits the returned handler to the first dialog it is handed; later calls return False
    ' without touching the dialog, and the first call returns False too.
    Dim done As Boolean = False
    Return Function(dlg As Form)
             If done Then Return False
             done = True
             ' The exact-type check skips controls derived from ComboBox, and the "*" check skips
             ' the filter box, which leaves the path box to receive the file name.
             dlg.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso Not c.Text.Contains("*")).Text = path
             ' Accepts with whichever of Save or Open is present, so one answer serves both the
             ' save dialog and the open dialog.
             dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
             Return False
           End Function
  End Function

  ''' <summary>Each component's caption with the XML of its positions.</summary>
  Private Shared Function Snapshot(ByVal d As SolutionData) As String
    ' One line per component with caption and comment joined by "|", then each position's XML
    ' values in list order; two equal snapshots mean the same components, order and position
    ' contents.
    Dim s As New Text.StringBuilder
    For Each c As StructureComponent In d.RootComponent.List
      s.AppendLine(c.Text & "|" & c.Comment)
      For Each p As Data_Element In c.List
        s.AppendLine(p.GetXMLValues)
      Next
    Next
    Return s.ToString
  End Function

  <Fact>
  Public Sub NewAsksToSaveThenStartsAnEmptyProjectWithTheUserAddress()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim wi As frmInput = Field(Of frmInput)(f, "wInput")
           ' The user address settings written here are expected to reappear as the new project's
           ' first two address lines after New.
           HDFrame.Setting.SetValue("Options", "User_1", "Ing.-Büro Muster")
           HDFrame.Setting.SetValue("Options", "User_2", "Ulm")
           InsertPosition(f, "P1", "0.55")
           ' Cancel on the save prompt is expected to stop New: one prompt shown and the single
           ' position still in the first component.
           Answers.Enqueue(DialogResult.Cancel)
           ' The toolbar New button goes through its own handler and is expected to ask just as
           ' the menu item does.
           Invoke(f, "MainToolBar_ButtonClick", f.MainToolBar, New ToolBarButtonClickEventArgs(f.TBB_New))
           Assert.Equal(1, Shown.Count)
           Assert.Single(CType(d.RootComponent.List(0), StructureComponent).List)

           ' No on the second prompt discards the position; the input form is then back at "1" and
           ' "0.3", and the project is unchanged with an empty file name.
           Answers.Enqueue(DialogResult.No)
           Click(f.mnuNew)
           Assert.Equal(2, Shown.Count)
           Assert.Empty(CType(d.RootComponent.List(0), StructureComponent).List)
           Assert.Equal({"Ing.-Büro Muster", "Ulm"}, {d.Project.Adr(0), d.Project.Adr(1)})
           Assert.Equal({"1", "0.3"}, {wi.TextPosition.Value, wi.a_NumEdit.Value})
           Assert.False(d.Changed)
           Assert.Equal("", d.FileName)
         End Sub)
  End Sub

  <Fact>
  Public Sub SavedProjectComesBackWithEveryValueThroughTheRecentFilesEntry()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim wi As frmInput = Field(Of frmInput)(f, "wInput")
           Dim file As String = IO.Path.Combine(Dir, "two.HCC")
           ' The file is deleted first, so Exists afterwards shows that this run wrote it.
           IO.File.Delete(file)
           wi.b_NumEdit.Value = "0.5" : wi.h_NumEdit.Value = "4" : wi.MonN_NumEdit.Value = "5"
           wi.cb_a1.Checked = True : wi.a1_NumEdit.Value = "0.2"
           Dim table As Object = Field(Of Object)(wi, "wTableInput")
           ' The table form's insert-row handler adds a second load row, so Loads(1) exists for
           ' the values set on the next line.
           Invoke(table, "Btn_InsertRow_Click", Field(Of Button)(table, "Btn_AddRow"), EventArgs.Empty)
           wi.LocalData.Loads(0).Commend = "LF 1" : wi.LocalData.Loads(0).N = 500 : wi.LocalData.Loads(0).Mx = 120
           wi.LocalData.Loads(1).N = 300.5 : wi.LocalData.Loads(1).Vx = 10
           InsertPosition(f, "P1", "0.4")
           InsertPosition(f, "P2", "0.45")
           Dim ex As frmProjectExplorer = Field(Of frmProjectExplorer)(f, "wProjectExplorer")
           ' TBB_Add on the explorer toolbar is expected to add a second component; the asserts
           ' below count two components with P3 in the second.
           Invoke(ex, "ToolBar1_ButtonClick", Field(Of ToolBar)(ex, "ToolBar1"), New ToolBarButtonClickEventArgs(Field(Of ToolBarButton)(ex, "TBB_Add")))
           ' Going by the project-data test, this menu item shows and hides the project form, so
           ' two clicks leave its visibility as it was.
           Click(f.mnuProjectEdit) : Click(f.mnuProjectEdit)
           InsertPosition(f, "P3", "0.6")
           ' The snapshot is taken before saving; after reopening the file the whole project must
           ' match it line for line.
           Dim before As String = Snapshot(d)
           Assert.Equal(2, d.RootComponent.List.Count)
           Assert.Single(CType(d.RootComponent.List(1), StructureComponent).List)

           OnDialog = FileDialog(file)
           Click(f.mnuSaveAs)
           Pump(1000)
           Assert.True(IO.File.Exists(file))
           Assert.EndsWith(", two.HCC", f.Text)
           ' d is the same object before and after Fresh and the reload, so the window keeps one
           ' SolutionData instance and refills it rather than replacing it.
           Fresh()
           Assert.Equal(1, d.RootComponent.List.Count)

           ' Reopens through the File menu entry whose Tag equals the saved path, which is the
           ' recent-files entry.
           Click(f.mnuFile.MenuItems.Cast(Of MenuItem).First(Function(m) file.Equals(m.Tag)))
           Assert.Equal(before, Snapshot(d))
           Dim p1 As Data_Element = CType(CType(d.RootComponent.List(0), StructureComponent).List(0), Data_Element)
           ' The array literal mixes an integer with doubles, so every element compares as Double.
           Assert.Equal({2, 0.4, 0.5}, {p1.Loads.Count, p1.Stu_a, p1.Stu_b})
           Assert.Equal("LF 1", p1.Loads(0).Commend)
           Assert.Equal({500, 120, 300.5, 10}, {p1.Loads(0).N, p1.Loads(0).Mx, p1.Loads(1).N, p1.Loads(1).Vx})
           Assert.EndsWith(", two.HCC", f.Text)

           d.Project.PrNr = "2024-17"
           ' The project now has a file name, so Save writes to it without a dialog, clears
           ' Changed and stores the number as a PrNr attribute.
           Click(f.mnuSave)
           Assert.False(d.Changed)
           Assert.Contains("PrNr=""2024-17""", IO.File.ReadAllText(file))
         End Sub)
  End Sub

  <Fact>
  Public Sub ExplorerShowsTheFormOfTheSelectedElementAndDocksHidesAndFloats()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim wi As frmInput = Field(Of frmInput)(f, "wInput")
           InsertPosition(f, "P1", "0.4")
           InsertPosition(f, "P2", "0.5")
           Dim comp As StructureComponent = CType(d.RootComponent.List(0), StructureComponent)
           ' Each selection is expected to bring up the matching form: the project form, the
           ' component form, then the input form filled from the chosen position.
           SelectNode(f, d.Project)
           Assert.True(Field(Of frmProject)(f, "wProject").Visible)
           SelectNode(f, comp)
           Assert.True(Field(Of frmComponent)(f, "wComponent").Visible)
           SelectNode(f, comp.List(0))
           Assert.True(wi.Visible)
           Assert.Equal({"P1", "0.4"}, {wi.TextPosition.Value, wi.a_NumEdit.Value})
           SelectNode(f, comp.List(1))
           Assert.Equal({"P2", "0.5"}, {wi.TextPosition.Value, wi.a_NumEdit.Value})

           Dim ex As frmProjectExplorer = Field(Of frmProjectExplorer)(f, "wProjectExplorer")
           ' MyState is read again at each call, so every assert sees the state at that moment.
           Dim state As Func(Of String) = Function() Field(Of Object)(f, "MyState").ToString
           Assert.Equal("Dock", state())
           ' One F5 through the program's message filter steps once (the menu shortcut does not follow).
           Dim m As Message = Message.Create(f.Handle, &H100, New IntPtr(Keys.F5), IntPtr.Zero)
           Assert.True(frmMain.MainMessageFilter.PreFilterMessage(m))
           Assert.Equal("Hide", state())
           Assert.False(f.PanelManagement.Visible)
           ' From Hide, the explorer menu item is expected to float the explorer as a top-level
           ' window, and a second click docks it back into PanelProjektView.
           Click(f.mnuProject_Explorer)
           Assert.Equal("Free", state())
           Assert.True(ex.TopLevel AndAlso ex.Visible)
           Click(f.mnuProject_Explorer)
           Assert.Equal("Dock", state())
           Assert.Same(f.PanelProjektView, ex.Parent)
           ' The close label on the management panel is expected to hide the explorer, and two
           ' menu clicks then lead through Free back to Dock.
           Invoke(f, "ProjectManagementCloseLabel_CloseClicked", f.ProjectManagementCloseLabel, EventArgs.Empty)
           Assert.Equal("Hide", state())
           Click(f.mnuProject_Explorer) : Click(f.mnuProject_Explorer)
           Assert.Equal("Dock", state())
           ' the panes beside the input hide and show again after floating left no room for messages
           wi.TabControl1.SelectedIndex = 2 : Pump()
           wi.TabControl1.SelectedIndex = 0 : Pump()
           Assert.True(f.PanelMessage.Visible AndAlso f.PanelMessage.Height > 0)
         End Sub)
  End Sub

  <Fact>
  Public Sub ProjectDataIsKeptAndTheNormReachesInputAndStatusBar()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim wp As frmProject = Field(Of frmProject)(f, "wProject")
           ' If the project form is already visible, one click hides it and the next shows it, so
           ' it ends visible either way.
           If wp.Visible Then Click(f.mnuProjectEdit)
           Click(f.mnuProjectEdit)
           Assert.True(wp.Visible)
           wp.Project_1.Text = "Halle Nord" : wp.Designer_1.Text = "Büro A" : wp.Designer_2.Text = "Ulm" : wp.Project_Num.Text = "17"
           ' Index 2 is expected to set the input form's norm to EC2_ITA and the status bar text;
           ' index 0 gives the DIN text.
           wp.Norm_ImageCombo.SelectedIndex = 2
           Assert.Equal(Data_Element.eNorm.EC2_ITA, Field(Of frmInput)(f, "wInput").Norm)
           Assert.Equal("EC 2 - ITA", f.StatusBarPanel_NORM.Text)
           wp.Norm_ImageCombo.SelectedIndex = 0
           Assert.Equal("DIN 1045-1", f.StatusBarPanel_NORM.Text)
           ' The project values are checked only after another node is selected, which is when the
           ' project form's texts are expected to reach d.Project and the tree's root caption.
           SelectNode(f, d.RootComponent.List(0))
           Assert.Equal({"Halle Nord", "Büro A", "Ulm", "17"}, {d.Project.BP(0), d.Project.Adr(0), d.Project.Adr(1), d.Project.PrNr})
           Assert.Equal("Halle Nord", Tree(f).Nodes(0).Text)
         End Sub)
  End Sub

  <Fact>
  Public Sub ComponentCaptionAndCommentAreKept()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim wc As frmComponent = Field(Of frmComponent)(f, "wComponent")
           Dim comp As StructureElement = d.RootComponent.List(0)
           ' Selecting the project afterwards is expected to store the caption and description in
           ' the component's Text and Comment.
           SelectNode(f, comp)
           wc.txtCaption.Text = "Achse A" : wc.txtDescription.Text = "Innenstützen"
           Dim project As String = d.Project.Text
           SelectNode(f, d.Project)
           Assert.Equal({"Achse A", "Innenstützen"}, {comp.Text, CType(comp, StructureComponent).Comment})
           ' The caption box left after another element was selected does not rename that one.
           Invoke(wc, "txtCaption_LostFocus", wc.txtCaption, EventArgs.Empty)
           Assert.Equal(project, d.Project.Text)
           Assert.Equal("Achse A", Tree(f).Nodes(0).Nodes(0).Text)
           ' The boxes are emptied while the project is selected; selecting the component again
           ' refills them from the stored values.
           wc.txtCaption.Text = "" : wc.txtDescription.Text = ""
           SelectNode(f, comp)
           Assert.Equal({"Achse A", "Innenstützen"}, {wc.txtCaption.Text, wc.txtDescription.Text})
         End Sub)
  End Sub

  <Fact>
  Public Sub PosInsertStoresThePositionOrReplacesOneOfTheSameNameAfterAsking()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim list As List(Of StructureElement) = CType(Data(f).RootComponent.List(0), StructureComponent).List
           ' A new name is stored without any prompt; a repeated name is expected to ask each
           ' time.
           InsertPosition(f, "P7", "0.4")
           Assert.Empty(Shown)
           ' No keeps the stored 0.4 position; Yes then replaces it, so one position with 0.6
           ' remains and the data is changed.
           Answers.Enqueue(DialogResult.No)
           InsertPosition(f, "P7", "0.5")
           Answers.Enqueue(DialogResult.Yes)
           InsertPosition(f, "P7", "0.6")
           Assert.Equal(2, Shown.Count)
           Assert.Single(list)
           Assert.Equal(0.6, CType(list(0), Data_Element).Stu_a)
           Assert.True(Data(f).Changed)
         End Sub)
  End Sub

  <Fact>
  Public Sub ClosingWithChangedDataAsksAndCancelKeepsTheProgramOpen()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           InsertPosition(f, "P1", "0.4")
           ' Cancel on the close prompt is expected to keep the window open and undisposed, with
           ' the data still changed.
           Answers.Enqueue(DialogResult.Cancel)
           f.Close()
           Pump()
           Assert.Single(Shown)
           Assert.True(f.Visible AndAlso Not f.IsDisposed)
           Assert.True(Data(f).Changed)
         End Sub)
  End Sub

  <Fact>
  Public Sub TextsWithMarkupCharactersSurviveSaveAndLoad()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim wi As frmInput = Field(Of frmInput)(f, "wInput")
           ' Holds the XML special characters & < > " ' and a non-ASCII letter, so every text
           ' field must be escaped and unescaped correctly.
           Const odd As String = "A&B <x> ""q"" 'ä'"
           Dim file As String = IO.Path.Combine(Dir, "odd.HCC")
           wi.TextPosBem.Value = odd
           wi.LocalData.Loads(0).Commend = odd
           InsertPosition(f, "P<1>&2", "0.4")
           d.Project.BP(0) = odd
           d.RootComponent.List(0).Text = odd
           CType(d.RootComponent.List(0), StructureComponent).Comment = odd
           ' With FileName set, Save writes straight to this path without a dialog.
           d.FileName = file
           Click(f.mnuSave)
           Fresh()
           ' LoadFile is invoked by name, bypassing the open dialog.
           Invoke(f, "LoadFile", file)
           Dim c As StructureComponent = CType(d.RootComponent.List(0), StructureComponent)
           Dim p As Data_Element = CType(c.List(0), Data_Element)
           Assert.Equal({odd, odd, odd, "P<1>&2", odd, odd}, {d.Project.BP(0), c.Text, c.Comment, p.Position, p.PosBem, p.Loads(0).Commend})
         End Sub)
  End Sub

  <Fact>
  Public Sub MissingValuesInAProjectFileLoadAsTheirDefaults()
    OnUi(Sub()
           Dim f As frmMain = Fresh()
           Dim d As SolutionData = Data(f)
           Dim file As String = IO.Path.Combine(Dir, "sparse.HCC")
           InsertPosition(f, "P1", "0.4")
           d.FileName = file
           Click(f.mnuSave)
           Dim doc As New Xml.XmlDocument
           doc.Load(file)
           ' SelectSingleNode takes only the first match of each path; attribute matches are
           ' removed from their owner element, element matches from their parent.
           For Each path As String In {"//Stu_deltaCover", "//CharacteristicFactor", "//CalWithDesignValues", "//Results", "//Project/@PrNr", "//Component/@Comment", "//Wind/@w"}
             Dim n As Xml.XmlNode = doc.SelectSingleNode(path)
             If TypeOf n Is Xml.XmlAttribute Then CType(n, Xml.XmlAttribute).OwnerElement.Attributes.Remove(CType(n, Xml.XmlAttribute)) Else n.ParentNode.RemoveChild(n)
           Next
           doc.Save(file)
           Invoke(f, "LoadFile", file)
           Dim c As StructureComponent = CType(d.RootComponent.List(0), StructureComponent)
           Dim p As Data_Element = CType(c.List(0), Data_Element)
           Assert.Equal({"", ""}, {d.Project.PrNr, c.Comment})
           ' The removed values are expected to load as 0, 1.4 and 0.65, and CalWithDesignValues
           ' as True.
           Assert.Equal({0, 1.4, 0.65}, {CDbl(p.deltaCover), p.CharacteristicFactor, p.WindLast})
           Assert.True(p.CalWithDesignValues)
           Assert.Equal("", p.SelectedBolt_Caption)
           ' The a value, which was left in the file, must still load unchanged.
           Assert.Equal(0.4, p.Stu_a)
         End Sub)
  End Sub
End Class
