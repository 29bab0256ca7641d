Imports System.Drawing.Printing

''' <summary>
''' Printing: File > Seitenansicht, Drucken, Seite einrichten, Projekt > Stückliste, the result pane's
''' status table, and the rules the report rests on (sections by option, rows and pages, head cells).
''' </summary>
Public Class PrintTests
  ''' <summary>File > New, one design row, then "neu berechnen !" on a 0.30 m column with layout 1 and HAB H.</summary>
  Private Shared Function Calculated(Optional ByVal rows As Integer = 1) As frmMain
    Dim f As frmMain = AppHost.MainWindow()
    ' File > New asks to save changed data; No discards them.
    If Field(Of SolutionData)(f, "_Data").Changed Then Answers.Enqueue(DialogResult.No)
    Click(f.mnuNew)
    Dim inp As frmInput = Field(Of frmInput)(f, "wInput")
    inp.a_NumEdit.Value = "0.3" : inp.b_NumEdit.Value = "0.3"
    With inp.LocalData.Loads
      ' Removing index 1 repeatedly leaves only the first row, whose values are then overwritten.
      While .Count > 1 : .Remove(1) : End While
      .Item(0).N = 50 : .Item(0).Mx = 2 : .Item(0).My = 0 : .Item(0).Vx = 1 : .Item(0).Vy = 0
      ' Extra rows get N = 50 + i: with rows = 3 they are 52 and 53.
      For i As Integer = 2 To rows
        .Add(New LoadCase With {.N = 50 + i, .Mx = 2, .Vx = 1})
      Next
    End With
    ' Calculated but not taken into the project.
    AddPosition(inp, "1", 1, inp.RadioButton1, 0, False)
    Return f
  End Function

  ''' <summary>Calculates the input form's position with a layout and a HAB H type (combo index), and takes it into the project.</summary>
  Private Shared Sub AddPosition(ByVal inp As frmInput, ByVal name As String, ByVal count As Integer, ByVal layout As RadioButton, ByVal boltType As Integer, Optional ByVal take As Boolean = True)
    inp.TextPosition.Text = name
    inp.Anz_NumEdit.Value = count.ToString
    layout.Checked = True
    inp.RadioButton9.Checked = True
    inp.cb_HCCType.SelectedIndex = boltType
    ' The handlers are invoked directly because PerformClick does nothing on a button that cannot
    ' be selected, such as one on a tab that is not showing.
    Invoke(inp, "Btn_Cal_Click", inp.Btn_Cal, EventArgs.Empty)
    If take Then Invoke(inp, "btnPosInsert_Click", inp.btnPosInsert, EventArgs.Empty)
  End Sub

  ''' <summary>Runs the program's document through a preview controller, as the preview does, and gives the pages.</summary>
  Private Shared Function Render(ByVal doc As PrintDocument) As Bitmap()
    ' A preview controller collects the pages as images instead of sending them to a printer; the
    ' old controller is put back in Finally so the program's own printing is unchanged.
    Dim old As PrintController = doc.PrintController
    Dim c As New PreviewPrintController
    doc.PrintController = c
    Try
      doc.Print()
    Finally
      doc.PrintController = old
    End Try
    Return c.GetPreviewPageInfo.Select(Function(p) CType(p.Image, Bitmap)).ToArray
  End Function

  ''' <summary>True when the page image has a frame: vertical lines at its outermost dark pixels, at the margins 25 mm and 210 - 10 mm.</summary>
  Private Shared Function Framed(ByVal page As Bitmap) As Boolean
    ' Pixels with brightness under 0.4 count as dark.
    Dim dark As Func(Of Integer, Integer, Boolean) = Function(x, y) page.GetPixel(x, y).GetBrightness < 0.4
    Dim xs() As Integer = Enumerable.Range(0, page.Width).Where(Function(x) dark(x, page.Height \ 2)).ToArray
    ' The outermost dark pixels on the middle row must also be dark at a quarter and three
    ' quarters of the height, so they belong to vertical lines rather than text.
    Dim lines As Boolean = {xs.First, xs.Last}.All(Function(x) dark(x, page.Height \ 4) AndAlso dark(x, page.Height * 3 \ 4))
    ' The ratio does not depend on resolution: at 4 px per mm the lines lie at 100 and 800 px, and
    ' 100 / 800 = 0.125 = 25 / 200.
    Return lines AndAlso Math.Abs(xs.First / xs.Last - 25 / 200) < 0.005
  End Function

  ''' <summary>Answers the print options with OK (after Set) and the preview dialog with closing once it has rendered.</summary>
  Private Shared Function PreviewAnswer(Optional ByVal [Set] As Action(Of frmPrintOptions) = Nothing) As Func(Of Form, Boolean)
    ' One counter per returned function, shared by every dialog it answers.
    Dim ticks As Integer = 0
    Return Function(d As Form)
             If TypeOf d Is frmPrintOptions Then
               If [Set] IsNot Nothing Then [Set](CType(d, frmPrintOptions))
               CType(d, frmPrintOptions).OkBtn.PerformClick()
               Return False
             End If
             ticks += 1
             ' Any other dialog is left open for five calls and closed on the sixth, giving the
             ' preview time to render.
             Return ticks > 5
           End Function
  End Function

  ''' <summary>Answers the print options with OK and Mono's print dialog with the page range (all pages when from = 0).</summary>
  Private Shared Function PrintAnswer(ByVal from As Integer, ByVal upTo As Integer) As Func(Of Form, Boolean)
    Return Function(d As Form)
             If TypeOf d Is frmPrintOptions Then
               CType(d, frmPrintOptions).OkBtn.PerformClick()
               Return False
             End If
             ' Mono's print dialog is found by its English captions; the mnemonic ampersand is
             ' part of "Pa&ges".
             Dim range As GroupBox = d.Controls.OfType(Of GroupBox).First(Function(b) b.Text = "Print range")
             If from > 0 Then
               range.Controls.OfType(Of RadioButton).First(Function(r) r.Text = "Pa&ges").Checked = True
               ' The first text box takes the first page and the second the last.
               Dim boxes() As TextBox = range.Controls.OfType(Of TextBox).ToArray
               boxes(0).Text = from.ToString
               boxes(1).Text = upTo.ToString
             End If
             d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
             Return False
           End Function
  End Function

  ''' <summary>Answers Mono's page setup dialog: orientation and margins in mm (left, right, top, bottom); notes what it showed.</summary>
  Private Shared Function SetupAnswer(ByVal shown As List(Of String), ByVal landscape As Boolean, ByVal ParamArray mm() As Integer) As Func(Of Form, Boolean)
    Return Function(d As Form)
             ' The list is stored in Tag on the first call, so later calls for the same dialog do
             ' nothing.
             If d.Tag IsNot Nothing Then Return False
             d.Tag = shown
             Dim g As Control = d.Controls("groupbox_margin")
             Dim boxes() As String = {"textbox_left", "textbox_right", "textbox_top", "textbox_bottom"}
             ' Records the margins the dialog showed before anything is changed, as left, right,
             ' top and bottom joined by spaces.
             shown.Add(String.Join(" ", boxes.Select(Function(b) g.Controls(b).Text)))
             CType(d.Controls.Find(If(landscape, "radio_landscape", "radio_portrait"), True)(0), RadioButton).Checked = True
             For i As Integer = 0 To 3
               g.Controls(boxes(i)).Text = mm(i).ToString
             Next
             CType(d.Controls("button_ok"), Button).PerformClick()
             Return False
           End Function
  End Function

  <Fact>
  Public Sub PageViewShowsTheReportPagesEachInItsFrame()
    OnUi(Sub()
           Dim f As frmMain = Calculated()
           Dim previewed As Integer = 0
           Dim count As PrintPageEventHandler = Sub(o, e) previewed += 1
           ' Counts every PrintPage raised while the preview runs; Pump(500) gives the preview
           ' time to render before the handler is removed.
           AddHandler f.PrintDocument1.PrintPage, count
           AppHost.OnDialog = PreviewAnswer()
           Click(f.mnuPageView)
           Pump(500)
           RemoveHandler f.PrintDocument1.PrintPage, count
           ' input 1-2, statics 2-6 (status tables, decisive M and E cases, min/max), graphics 7
           Assert.Equal(7, previewed)
           Assert.Equal(7, Field(Of PageResult)(f, "_PageResult").Count)
           ' The document is rendered again so that each page image can be checked for its frame.
           For Each page As Bitmap In Render(f.PrintDocument1)
             Assert.True(Framed(page))
           Next
         End Sub)
  End Sub

  <Fact>
  Public Sub PreviewPrintsTheReportWhosePlansLabelTheirOwnSides()
    OnUi(Sub()
           Dim f As frmMain = Calculated()
           Dim inp As frmInput = Field(Of frmInput)(f, "wInput")
           ' Different sides make it visible which dimension each plan labels.
           inp.a_NumEdit.Value = "0.5" : inp.b_NumEdit.Value = "0.4"
           AddPosition(inp, "1", 1, inp.RadioButton1, 0, False)
           Dim preview As Func(Of Form, Boolean) = PreviewAnswer()
           AppHost.OnDialog = Function(d As Form)
                                If Not preview(d) Then Return False
                                PressPrint(d)
                                Return True
                              End Function
           Dim since As DateTime = DateTime.Now
           Click(f.mnuPageView)
           ' Collects what was printed from the moment the page view was opened.
           Dim text As String = PrintedText(since)
           ' the shoe plan and the anchor plan
           Assert.Contains("a = 500", text)
           Assert.DoesNotContain("a = 400", text)
           Assert.DoesNotContain("b = 500", text)
         End Sub)
  End Sub

  <Fact>
  Public Sub PrintSendsTheChosenPagesToThePrinter()
    OnUi(Sub()
           Dim f As frmMain = Calculated()
           Dim frame As HDFrame.PageFrame = Field(Of HDFrame.PageFrame)(f, "_PageFrame")
           Dim printed As New List(Of Integer)
           ' after the program's handler, which counts the page on
           Dim note As PrintPageEventHandler = Sub(o, e) If TypeOf f.PrintDocument1.PrintController Is StandardPrintController Then printed.Add(frame.Page - 1)
           AddHandler f.PrintDocument1.PrintPage, note
           AppHost.OnDialog = PrintAnswer(2, 3)
           Click(f.mnuPrint)
           Pump(500)
           RemoveHandler f.PrintDocument1.PrintPage, note
           ' Only pages 2 and 3 are printed, and the range goes back to all pages afterwards.
           Assert.Equal({2, 3}, printed)
           Assert.Equal(PrintRange.AllPages, f.PrintDocument1.PrinterSettings.PrintRange)
         End Sub)
  End Sub

  <Fact>
  Public Sub PageSetupKeepsTheMarginsInPortraitAndLandscape()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim printer As HDFrame.Print_PHYSICAL = Field(Of HDFrame.Print_PHYSICAL)(f, "_Printer")
           Dim shown As New List(Of String)
           AppHost.OnDialog = SetupAnswer(shown, True, 20, 20, 15, 10)
           Click(f.mnuPageSetting)
           ' kept in portrait terms: the landscape page's left edge is the portrait top
           Assert.Equal({10, 15, 20, 20}, {printer.Margins.Left, printer.Margins.Right, printer.Margins.Top, printer.Margins.Bottom})
           Assert.True(f.PrintDocument1.DefaultPageSettings.Landscape)
           Invoke(f, "Save_Setting")
           ' Reloading the settings shows the stored left margin is the portrait value.
           HDFrame.Setting.Load("", "Default")
           Assert.Equal("10", CStr(HDFrame.Setting.GetValue("Margins", "Left", "")))

           AppHost.OnDialog = SetupAnswer(shown, False, 25, 10, 10, 20)
           Click(f.mnuPageSetting)
           Invoke(f, "Save_Setting")
           ' The first dialog showed the starting margins 25 10 10 20; the second shows the
           ' landscape entry back in landscape terms.
           Assert.Equal({"25 10 10 20", "20 20 15 10"}, {shown.First, shown.Last})
           Assert.Equal({25, 10, 10, 20}, {printer.Margins.Left, printer.Margins.Right, printer.Margins.Top, printer.Margins.Bottom})
           Assert.False(f.PrintDocument1.DefaultPageSettings.Landscape)
         End Sub)
  End Sub

  <Fact>
  Public Sub PartsListSumsThePositionsOfTheProjectAndKeepsItsChoice()
    OnUi(Sub()
           Dim f As frmMain = Calculated()
           Dim inp As frmInput = Field(Of frmInput)(f, "wInput")
           inp.a_NumEdit.Value = "0.6" : inp.b_NumEdit.Value = "0.6"
           ' Both positions use type index 3; the layout chosen for P1 gives 6 bolts per position
           ' and the one for P2 gives 4.
           AddPosition(inp, "P1", 3, inp.RadioButton2, 3)
           AddPosition(inp, "P2", 2, inp.RadioButton1, 3)
           Dim rows As New List(Of String)
           Dim previewed As Integer = 0
           Dim count As PrintPageEventHandler = Sub(o, e) previewed += 1
           Dim preview As Func(Of Form, Boolean) = PreviewAnswer()
           AppHost.OnDialog = Function(d As Form)
                                Dim pl As frmPartsList = TryCast(d, frmPartsList)
                                If pl Is Nothing Then Return preview(d)
                                For Each g As DataGrid In {pl.DataGrid_Pos, pl.DataGrid_HABSum, pl.DataGrid_HCCSum}
                                  ' Each grid row is read from its DataView and joined with
                                  ' spaces.
                                  rows.AddRange(CType(g.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) String.Join(" ", r.Row.ItemArray)))
                                Next
                                pl.RBtn_HAB.Checked = True
                                ' The handler is added only here, so only the parts list's own
                                ' preview pages are counted.
                                AddHandler f.PrintDocument1.PrintPage, count
                                Invoke(pl, "ToolBar1_ButtonClick", pl.ToolBar1, New ToolBarButtonClickEventArgs(pl.TBB_PreView))
                                Return False
                              End Function
           Invoke(f, "MainToolBar_ButtonClick", f.MainToolBar, New ToolBarButtonClickEventArgs(f.TBB_PartsList))
           Pump(500)
           RemoveHandler f.PrintDocument1.PrintPage, count
           ' 3 · 6 = 18 and 2 · 4 = 8 make the sum of 26 in both totals.
           Assert.Equal({"P1 3 HAB H24 HCC 24 6 18", "P2 2 HAB H24 HCC 24 4 8", "26 HAB H24", "26 HCC 24"}, rows)
           ' The chosen HAB view is stored in the settings.
           Assert.Equal("HAB", CStr(HDFrame.Setting.GetValue("frmPartsList", "SelectTyp", "")))
           Assert.Equal(1, previewed)
         End Sub)
  End Sub

  <Fact>
  Public Sub ResultPaneShowsTheStatusTableOfTheChosenState()
    OnUi(Sub()
           Dim f As frmMain = Calculated()
           Dim result As frmResult = Field(Of frmResult)(f, "wResult")
           result.RBtn_MON.Checked = True
           ' head row 130 px, rows M1 and M2 of 35 px; the decisive M1 is tinted
           Dim table As Bitmap = CType(result.PictureBox1.Image, Bitmap)
           ' 130 + 70 + 10 = 210 px.
           Assert.Equal(130 + 2 * 35 + 10, table.Height)
           ' Mid-row points at y = 147 and y = 182: the tinted M1 row has a blue value under 220,
           ' while M2 stays near white.
           Assert.True(table.GetPixel(3, 130 + 17).B < 220 AndAlso table.GetPixel(3, 165 + 17).B > 240)
           result.RBtn_END.Checked = True
           ' The END state has one row: 130 + 35 + 10 = 175 px.
           Assert.Equal(130 + 35 + 10, result.PictureBox1.Image.Height)
         End Sub)
  End Sub

  <Theory>
  <InlineData(True, False, False, False, 2)>
  <InlineData(False, True, False, False, 5)>
  <InlineData(False, True, False, True, 7)>
  <InlineData(False, False, True, False, 1)>
  Public Sub PrintOptionsChooseTheReportSections(ByVal input As Boolean, ByVal statics As Boolean, ByVal graphic As Boolean, ByVal allCases As Boolean, ByVal pages As Integer)
    OnUi(Sub()
           Dim f As frmMain = Calculated()
           AppHost.OnDialog = PreviewAnswer(Sub(o As frmPrintOptions)
                                              o.CBInput.Checked = input : o.CBStatics.Checked = statics : o.CBGraphic.Checked = graphic
                                              o.RBAllLoadCases.Checked = allCases : o.RBDeterminantLoadCase.Checked = Not allCases
                                            End Sub)
           Click(f.mnuPageView)
           Pump(500)
           Dim report As PageResult = Field(Of PageResult)(f, "_PageResult")
           ' The count is taken before the options are reset to the full report, so later tests
           ' again get all sections.
           Dim count As Integer = report.Count
           With report.PrintOptions
             .Input = True : .Statics = True : .Graphic = True : .DeterminantLoadCase = True : .AllLoadCases = False
           End With
           Assert.Equal(pages, count)
         End Sub)
  End Sub

  <Fact>
  Public Sub PageFrameCountsRowsThroughThePages()
    Dim frame As New HDFrame.PageFrame
    frame.Init(New HDFrame.Print_PHYSICAL, New Font("Arial", 9))
    ' Whole rows that fit in the client area of one page.
    Dim perPage As Integer = CInt(Math.Floor(frame.ClientBound.Height / frame.HeightRow))
    ' Rows count from 1, so row perPage is the last on page 1 and the next one starts page 2.
    Assert.Equal({1, 2}, {frame.PageOfRow(perPage), frame.PageOfRow(perPage + 1)})
    frame.Row = perPage
    Assert.Equal(1, frame.RowDistanceToPageEnd)
    frame.NewPage()
    Assert.Equal(perPage + 1, frame.Row)
    ' also from the top of a page: a table drawn there has not moved the cursor
    frame.NewPage()
    ' From the top of a page a new page still moves the row on by a whole page.
    Assert.Equal(2 * perPage + 1, frame.Row)
    ' the first row lying wholly below y, on the same page
    frame.SetRowAtCurrentY(frame.ClientBound.Top + 2.5F * frame.HeightRow)
    ' Rows 1 and 2 lie above y and row 3 is cut by it, so the cursor goes to row 4 of that page:
    ' 2·perPage + 1 + 3.
    Assert.Equal(2 * perPage + 4, frame.Row)
  End Sub

  <Fact>
  Public Sub TableCombinesHeadCellsOverTheirColumns()
    Dim t As New Table With {.OptimizedForFax = True, .HeadColCombineHeight = 6}
    ' The checks place column edges at x = 30, 60 and 90, so the combined columns 1 and 2 span 30
    ' to 90.
    t.Init(0, 0, 120, 60, 4, 3)
    t.AddHeadColCombine(1, 2, "")
    ' Two extra pixels leave room for the right and bottom border lines.
    Using page As New Bitmap(122, 62), g As Graphics = Graphics.FromImage(page)
      g.Clear(Color.White)
      t.Draw(g)
      ' Looking at x-1 to x+1 allows a line to be off by one pixel.
      Dim line As Func(Of Integer, Integer, Boolean) = Function(x, y) Enumerable.Range(x - 1, 3).Any(Function(i) page.GetPixel(i, y).GetBrightness < 0.5)
      ' the line between columns 0 and 1 runs through the band, the one between the combined 1 and 2 starts below it
      Assert.Equal({True, False, True}, {line(30, 3), line(60, 3), line(60, 10)})
      ' the band's lower edge spans the combined columns only
      Assert.Equal({True, False}, {line(45, 6), line(15, 6)})
    End Using
  End Sub
End Class
