Imports System.Drawing.Printing
Imports System.IO
Imports ViewGraphic

''' <summary>The plans: sketch pane, GeoView, ViewEdit, Shoes view, and the rules they rest on.</summary>
Public Class GraphicTests
  ''' <summary>Calculates a rectangular column 0.40 x 0.40 m, layout 1, HAB H, edges a1 and a3, one design load.</summary>
  Private Shared Function Calculate() As frmMain
    Dim f As frmMain = AppHost.MainWindow()
    Dim inp As frmInput = Field(Of frmInput)(f, "wInput")
    ' Defaults come first, so values left by earlier tests cannot change this calculation.
    inp.SetDefaultValues()
    inp.a_NumEdit.Value = "0.4" : inp.b_NumEdit.Value = "0.4" : inp.h_NumEdit.Value = "5"
    inp.cb_a1.Checked = True : inp.a1_NumEdit.Value = "0.3"
    inp.cb_a3.Checked = True : inp.a3_NumEdit.Value = "0.5"
    inp.RadioButton1.Checked = True
    inp.RadioButton9.Checked = True
    ' Cleared so the calculation sees exactly one load case.
    inp.LocalData.Loads.Clear()
    inp.LocalData.Loads.Add(New LoadCase With {.N = 100, .Mx = 30, .Vx = 5})
    Invoke(inp, "Btn_Cal_Click", inp.Btn_Cal, EventArgs.Empty)
    ' Pumping lets the results and graphics update before Ok is checked.
    Pump()
    Assert.True(Field(Of CalHCC)(f, "_Calculation").Ok)
    Return f
  End Function

  Private Shared Function Parts(ByVal p As vp_Picture) As List(Of vp_ViewBase)
    ' Reads the picture's private list of parts.
    Return Field(Of List(Of vp_ViewBase))(p, "_Parts")
  End Function

  Private Shared Function Texts(ByVal p As vp_PartPicture) As String()
    ' Collects the private Text field of every text element of a part.
    Return p.Collection.OfType(Of vp_Text).Select(Function(t) Field(Of String)(t, "Text")).ToArray
  End Function

  ''' <summary>Answers the save dialog with the given file.</summary>
  Private Shared Function SaveAs(ByVal file As String) As Func(Of Form, Boolean)
    Return Function(d As Form)
             ' Writes the path into the first empty combo box and presses Save or Open. Returning
             ' False leaves the rest to the dialog, so the same helper serves saving and loading.
             d.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = file
             d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
             Return False
           End Function
  End Function

  ''' <summary>Dark pixels of a picture box as it paints itself now.</summary>
  Private Shared Function Ink(ByVal box As Control) As Integer
    Using bmp As New Bitmap(box.Width, box.Height)
      ' Only every second pixel in each direction is sampled, and any pixel with brightness below
      ' 0.5 counts. The number matters only when two drawings are compared.
      box.DrawToBitmap(bmp, box.ClientRectangle)
      Dim n As Integer
      For x As Integer = 0 To bmp.Width - 1 Step 2
        For y As Integer = 0 To bmp.Height - 1 Step 2
          If bmp.GetPixel(x, y).GetBrightness < 0.5 Then n += 1
        Next
      Next
      Return n
    End Using
  End Function

  ''' <summary>The picture menu of GeoView and the Shoes view: copy, DXF, GIF, print after the scale dialog from the preview (a PDF holding the given text), zoom +.</summary>
  Private Shared Sub UsePictureMenu(ByVal copy As MenuItem, ByVal dxf As MenuItem, ByVal gif As MenuItem, ByVal print As MenuItem, _
                                    ByVal zoomPlus As MenuItem, ByVal box As Control, ByVal doc As PrintDocument, ByVal printed As String)
    ' Clearing first means ContainsImage can only pass through the copy.
    Clipboard.Clear()
    Click(copy)
    Assert.True(Clipboard.ContainsImage())
    ' The process id keeps parallel test processes from writing the same files.
    Dim file As String = Path.Combine(Path.GetTempPath, "hcc-graphic-" & Process.GetCurrentProcess.Id)
    OnDialog = SaveAs(file & ".dxf")
    Click(dxf)
    OnDialog = SaveAs(file & ".gif")
    Click(gif)
    Assert.Contains("ENTITIES", IO.File.ReadAllText(file & ".dxf"))
    ' A GIF file starts with the signature "GIF8".
    Assert.Equal("GIF8", IO.File.ReadAllText(file & ".gif").Substring(0, 4))
    IO.File.Delete(file & ".dxf")
    IO.File.Delete(file & ".gif")

    Dim dialogs As New List(Of String), pages As Integer
    ' Counts the pages printed. The handler is removed afterwards, so it cannot pile up across the
    ' two callers.
    Dim page As PrintPageEventHandler = Sub(o, e) pages += 1
    AddHandler doc.PrintPage, page
    ' Records each dialog's type. The scale dialog is closed with OK; the print preview then gets
    ' its print button pressed.
    OnDialog = Function(d As Form)
                 dialogs.Add(d.GetType.Name)
                 If TypeOf d Is frmPrintScale Then
                   d.DialogResult = DialogResult.OK
                   Return False
                 End If
                 PressPrint(d)
                 Return True
               End Function
    ' The time before printing goes to PrintedText, so the search concerns this print.
    Dim since As DateTime = DateTime.Now
    Click(print)
    Pump()
    RemoveHandler doc.PrintPage, page
    OnDialog = Nothing
    Assert.Equal({"frmPrintScale", "PrintPreviewDialog"}, dialogs)
    Assert.True(pages > 0)
    Assert.Contains(printed, PrintedText(since))

    ' Zoom + must change what the picture box paints, measured as a different count of dark
    ' pixels.
    Dim before As Integer = Ink(box)
    Click(zoomPlus)
    Assert.NotEqual(before, Ink(box))
  End Sub

  <Fact>
  Public Sub SketchPaneShowsThePlanOfTheGoverningLoadCase()
    OnUi(Sub()
           Dim f As frmMain = Calculate()
           ' The geometry of the load case chosen for the selected bolt is the one the sketch must
           ' show.
           Dim lc As LoadCase_Geometry = Field(Of CalHCC)(f, "_Calculation").SelectedBolt.END_CONDITION.Geometry_LoadCase
           Dim pic As vp_Picture = Field(Of Graphic_Geom)(Field(Of frmResult)(f, "wResult"), "_Graphic").Graphic
           ' The result graphic's viewport is drawn on the sketch pane's picture box.
           Assert.Same(Field(Of frmSkizze)(f, "wSkizze").PBox_Skizze, pic.Viewport.Cover.Control)
           Dim plan As RGraphicPLAN_ABCD = Parts(pic).OfType(Of RGraphicPLAN_ABCD).Single
           ' The column is one polygon with four points.
           Assert.Equal(4, plan.Collection.OfType(Of vp_Polygon).Single.Count)
           For i As Integer = 0 To lc.AnchorPoint.Count - 1
             Dim p As PointF = lc.AnchorPoint(i)
             ' Each anchor point needs a circle centred exactly on it.
             Assert.Contains(plan.Collection.OfType(Of vp_Circle), Function(c) c.MPoint.X = p.X AndAlso c.MPoint.Y = p.Y)
           Next
           Dim nl As vp_Line = plan.Collection.OfType(Of vp_Line).Single
           ' The plan's only line is the neutral line, and its end heights match the null line
           ' points.
           Assert.Equal({lc.NullinePoint(0).Y, lc.NullinePoint(1).Y}, {CSng(nl.StartPoint.Y), CSng(nl.EndPoint.Y)})
           ' A superset check, so the plan may hold other texts besides the corner numbers and
           ' letters.
           Assert.Superset(New HashSet(Of String)({"1", "2", "3", "4", "a", "b", "c", "d"}), New HashSet(Of String)(Texts(plan)))
         End Sub)
  End Sub

  <Fact>
  Public Sub GeoViewShowsTheChosenLoadCaseAndItsMenuCopiesSavesPrintsAndZooms()
    OnUi(Sub()
           Dim f As frmMain = Calculate()
           Click(f.mnuGeoView)
           Dim g As frmGeometry = Field(Of frmGeometry)(f, "wGeoView")
           g.TabControl1.SelectedIndex = 1
           ' Picks a node on the second tab; pumping lets the view redraw for it before the check.
           g.TreeView_END.SelectedNode = g.TreeView_END.Nodes(0).Nodes(1).Nodes(0)
           Pump()
           Assert.Single(Parts(Field(Of Graphic_Geom)(g, "_Graphic").Graphic).OfType(Of RGraphicPLAN_ABCD))
           Assert.Contains(" kN", g.RichTextBox1.Text)
           ' The printed document of GeoView must contain "(-)".
           UsePictureMenu(g.mnuCopy, g.mnuDXF, g.mnuPicSave, g.mnuPicPrint, g.mnuZoomPLUS, g.PictureBox1, g.PrintDocument1, "(-)")
           g.Hide()
         End Sub)
  End Sub

  <Fact>
  Public Sub ViewEditShowsOneLayerAtATime()
    OnUi(Sub()
           Dim f As frmMain = Calculate()
           Click(f.mnuViewEdit)
           Dim v As frmViewEdit_HCC = Field(Of frmViewEdit_HCC)(f, "wViewEdit")
           Dim rg As ResultGraphic = Field(Of ResultGraphic)(f, "_ResultGraphic")
           ' The edit window draws the same picture object as the result graphic, so showing or
           ' hiding a layer there changes the result's layers.
           Assert.Same(rg.Picture, v.Picture)
           Dim layers() As vp_PartPicture = {rg.RGraphicPLAN_GEO, rg.RGraphicPLAN_NL, rg.RGraphicPLAN_Shoes}
           Dim buttons() As ToolBarButton = {v.TBB_Geo, v.TBB_NL, v.TBB_Shoe}
           For i As Integer = 0 To 2
             Invoke(v, "ToolBar_ViewElements_ButtonClick", v.ToolBar_ViewElements, New ToolBarButtonClickEventArgs(buttons(i)))
             ' After button i only layer i is visible, for example i = 1 gives {False, True,
             ' False}.
             Assert.Equal({i = 0, i = 1, i = 2}, layers.Select(Function(l) l.Visible).ToArray)
           Next
           ' Geo: column, the edges a1 and a3, dimensions; NL: anchors and neutral line; Shoes: 4 shoes, 2 stirrup positions, chains
           Assert.Equal(2, rg.RGraphicPLAN_GEO.Collection.OfType(Of vp_Line).Count)
           Assert.Contains(rg.RGraphicPLAN_GEO.Collection, Function(p) TypeOf p Is vp_Dimensional_Line)
           Assert.Single(rg.RGraphicPLAN_NL.Collection.OfType(Of vp_Line))
           Assert.Equal(4, rg.RGraphicPLAN_Shoes.Collection.OfType(Of RGraphicPLAN_OneShoe).Count)
           ' The shoes layer has two stirrup positions.
           Assert.Equal(2, rg.RGraphicPLAN_Shoes.CountPos)
           Assert.Contains(rg.RGraphicPLAN_Shoes.Collection, Function(p) TypeOf p Is vp_Dimensional_Line)
           ' each zoom button does what its tooltip names
           Dim vp As vp_Viewport = v.Picture.Viewport
           ' Reads the width of the viewport's private visible window, which each zoom step
           ' changes.
           Dim width As Func(Of Single) = Function() CType(Invoke(vp, "VisibleWindow"), RectangleF).Width
           Dim bar As ToolBar = CType(Invoke(v, "get_ToolBar1"), ToolBar)
           vp.ZoomPlus()
           For Each b As ToolBarButton In bar.Buttons.Cast(Of ToolBarButton).Take(4)
             Dim before As Single = width()
             Press(bar, b)
             ' Zoom Fenster only switches on window zoom; Zoom + must narrow the visible width;
             ' each other of the first four buttons must widen it.
             Assert.True(If(b.ToolTipText = "Zoom Fenster", vp.ZoomWindow, If(b.ToolTipText = "Zoom +", width() < before, width() > before)), b.ToolTipText)
           Next
           ' Window zoom is switched off so it does not carry into the next test.
           vp.ZoomWindow = False
           v.Hide()
         End Sub)
  End Sub

  <Fact>
  Public Sub ViewEditKeepsTheLayerChoiceForTheNextStart()
    OnUi(Sub()
           Dim rg As ResultGraphic = Field(Of ResultGraphic)(AppHost.MainWindow(), "_ResultGraphic")
           For Each layer As String In {"Geo", "NL", "Shoe"}
             ' With all three layers stored as False, the window still opens with Geo pushed and
             ' visible.
             HDFrame.Setting.SetValue("frmViewEdit_HCC", layer, "False")
           Next
           Dim v As New frmViewEdit_HCC With {.ResultGraphic = rg}
           v.Show()
           Assert.True(v.TBB_Geo.Pushed AndAlso rg.RGraphicPLAN_GEO.Visible)
           v.TBB_NL.Pushed = True
           ' The click handler is called by hand after pushing NL. Closing then stores the choice,
           ' and the second window opens with NL alone.
           Invoke(v, "ToolBar_ViewElements_ButtonClick", v.ToolBar_ViewElements, New ToolBarButtonClickEventArgs(v.TBB_NL))
           v.DoClose = True
           v.Close()
           v = New frmViewEdit_HCC With {.ResultGraphic = rg}
           v.Show()
           Assert.Equal({False, True}, {v.TBB_Geo.Pushed, v.TBB_NL.Pushed})
           Assert.Equal({False, True, False}, {rg.RGraphicPLAN_GEO.Visible, rg.RGraphicPLAN_NL.Visible, rg.RGraphicPLAN_Shoes.Visible})
           v.DoClose = True
           v.Close()
         End Sub)
  End Sub

  <Fact>
  Public Sub ShoesViewDrawsTheChosenShoeAndWithPlusEditsSavesLoadsAndRestoresItsData()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim old As frmViewShoes = Field(Of frmViewShoes)(f, "wShoesView")
           If old IsNot Nothing Then old.Close()
           ' Plus mode is switched on for the data menus and off again in Finally.
           HCCPlus.Obj.Active = True
           Dim sv As frmViewShoes = Nothing
           Dim xml As String = Path.Combine(Path.GetTempPath, "hcc-shoes-" & Process.GetCurrentProcess.Id & ".xml")
           Try
             Click(f.mnuShoesView)
             sv = Field(Of frmViewShoes)(f, "wShoesView")
             Invoke(sv, "frmViewShoes_Activated", sv, EventArgs.Empty)
             ' This node is the shoe HAB H24, which is the only row left in the shoe data view.
             sv.TreeView1.SelectedNode = sv.TreeView1.Nodes(0).Nodes(0).Nodes(2)
             Pump()
             Dim shoe As RGraphicPLAN_OneShoe = Parts(Field(Of Graphic_Shoes)(sv, "_Graphic").Graphic).OfType(Of RGraphicPLAN_OneShoe).Single
             Assert.Equal({"HAB H24"}, ShoesGeoData.Obj.Dv.Cast(Of DataRowView).Select(Function(r) r("Name").ToString))
             ' The first polygon point's X is the shoe's x1, 44 by default.
             Assert.Equal(44, shoe.Collection.OfType(Of vp_Polygon).First.Point(0).X)
             UsePictureMenu(sv.mnuCopy, sv.mnuDXF, sv.mnuPicSave, sv.mnuPicPrint, sv.mnuZoomPLUS, sv.PictureBox1, sv.PrintDocument1, "")

             Click(sv.mnuDataEdit)
             ' Column 1 of the grid is x1; the redrawn shoe must take the new value 80.
             sv.DataGrid1(0, 1) = 80
             shoe = Parts(Field(Of Graphic_Shoes)(sv, "_Graphic").Graphic).OfType(Of RGraphicPLAN_OneShoe).Single
             Assert.Equal(80, shoe.Collection.OfType(Of vp_Polygon).First.Point(0).X)
             OnDialog = SaveAs(xml)
             Click(sv.mnuDataSave)
             Assert.Contains("<x1>80</x1>", IO.File.ReadAllText(xml))
             ' Defaults set x1 back to 44, and loading the saved file brings 80 back.
             Click(sv.mnuData_Default)
             Assert.Equal(44.0F, ShoesGeoData.Obj.ShoesDataTable.Select("Name = 'HAB H24'")(0)("x1"))
             OnDialog = SaveAs(xml)
             Click(sv.mnuDataLoad)
             Assert.Equal(80.0F, ShoesGeoData.Obj.ShoesDataTable.Select("Name = 'HAB H24'")(0)("x1"))
           Finally
             ' Puts the shared state back: dialog hook, shoe data, temporary file, Plus mode and
             ' the view.
             OnDialog = Nothing
             ShoesGeoData.Obj.Load("-")
             IO.File.Delete(xml)
             HCCPlus.Obj.Active = False
             If sv IsNot Nothing Then sv.Close()
           End Try
         End Sub)
  End Sub

  <Fact>
  Public Sub ShoeDataHasOneRowForEachShoeOfTheTree()
    OnUi(Sub()
           Dim sv As New frmViewShoes
           Invoke(sv, "RefreshTreeView")
           ' The shoes are the grandchildren of the root: every child of each second-level node.
           Dim shoes As List(Of TreeNode) = sv.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).ToList
           Assert.Equal(20, shoes.Count)
           For Each n As TreeNode In shoes
             ' Init with a name narrows the view to that shoe's row; an unknown name leaves no
             ' rows and an empty name shows all 20.
             ShoesGeoData.Obj.Init(n.Text)
             Assert.Equal(1, ShoesGeoData.Obj.Dv.Count)
             Assert.True(ShoesGeoData.Obj.x(1) > 0 AndAlso ShoesGeoData.Obj.lds > 0)
           Next
           ShoesGeoData.Obj.Init("HAB X99")
           Assert.Equal(0, ShoesGeoData.Obj.Dv.Count)
           ShoesGeoData.Obj.Init("")
           Assert.Equal(20, ShoesGeoData.Obj.Dv.Count)
           sv.Dispose()
         End Sub)
  End Sub

  <Fact>
  Public Sub PlanAsDxfHoldsColumnAnchorsNumbersCornersNeutralLineAndOnlyTheMarkersInside()
    Dim lc As New LoadCase_Geometry
    ' A 400 by 400 column around the origin, with anchors at 0.75 of each corner, that is at ±150.
    For Each p As PointF In {New PointF(-200, -200), New PointF(200, -200), New PointF(200, 200), New PointF(-200, 200)}
      lc.ColumnPoint.Add(p)
      lc.AnchorPoint.Add(New PointF(p.X * 0.75F, p.Y * 0.75F))
    Next
    ' The null line is horizontal at y = -100.
    lc.NullinePoint.Add(New PointF(-200, -100))
    lc.NullinePoint.Add(New PointF(200, -100))
    ' One marker point lies inside the column and one far outside; the single "(+)" text expected
    ' below shows that only the inside one is drawn.
    lc.TenCompPoint.Add(New PointF(0, 150))
    lc.TenCompPoint.Add(New PointF(10000, 10000))
    Dim pic As New vp_Picture(New vp_Viewport)
    Dim plan As New RGraphicPLAN_ABCD
    pic.Add(plan)
    plan.SetValue("HAB H20", lc)
    Dim file As String = Path.GetTempFileName
    pic.DXF(file)
    Dim t() As String = IO.File.ReadAllLines(file).Select(Function(l) l.Trim).ToArray
    IO.File.Delete(file)
    ' A DXF file alternates a group-code line and a value line; values(code) collects the value
    ' after every pair whose code matches.
    Dim values = Function(code As String) Enumerable.Range(0, t.Length \ 2).Where(Function(i) t(2 * i) = code).Select(Function(i) t(2 * i + 1)).ToList
    Dim entities As List(Of String) = values("0")
    ' The column is written as one polyline with four vertices.
    Assert.Equal(1, entities.Where(Function(e) e = "POLYLINE").Count)
    Assert.Equal(4, entities.Where(Function(e) e = "VERTEX").Count)
    Assert.Equal(5, entities.Where(Function(e) e = "CIRCLE").Count)
    Dim at As Integer = Array.IndexOf(t, "LINE")
    ' In the file as written here, offsets 4, 6, 10 and 12 after the first LINE entry hold start
    ' X, start Y, end X and end Y. They must be the null line, (-200,-100) to (200,-100).
    Assert.Equal({"LINE", "-200", "-100", "200", "-100"}, {entities.Single(Function(e) e = "LINE"), t(at + 4), t(at + 6), t(at + 10), t(at + 12)})
    ' Apart from the first group-1 value, the texts come in this order: corner numbers, the
    ' marker, then the letters.
    Assert.Equal({"1", "2", "3", "4", "(+)", "a", "b", "c", "d"}, values("1").Skip(1))
    Assert.Equal(4, values("40").Where(Function(r) r = "10").Count)
  End Sub

  <Fact>
  Public Sub CutLinesMeetsTheSegmentOnlyAheadOfTheRayAndWithinTheSegment()
    ' The ray from (0,0) through (1,1) meets the segment (0,10)-(10,0) at (5,5).
    Dim hit As vp_Point = Geo.CutLines(0, 0, 1, 1, 0, 10, 10, 0)
    Assert.Equal({5.0, 5.0}, {hit.X, hit.Y})
    ' The ray's line y = x meets x + y = 20 at (10,10), outside the segment, which runs from x =
    ' 20 to 30.
    Assert.Null(Geo.CutLines(0, 0, 1, 1, 20, 0, 30, -10))
    ' The crossing at (-5,-5) lies behind the ray's start, so there is no hit.
    Assert.Null(Geo.CutLines(0, 0, 1, 1, -10, 0, 0, -10))
    ' The segment lies on y = x + 1, parallel to the ray, so there is no crossing.
    Assert.Null(Geo.CutLines(0, 0, 1, 1, 0, 1, 5, 6))
  End Sub
End Class
