' Lists shoe types in a tree, draws the chosen shoe into PictureBox1 through a Graphic_Shoes
' object, and binds DataGrid1 to the data view held by the shared ShoesGeoData object. Window
' bounds and the two splitter sizes are read from HDFrame.Setting on Load and written back on
' Closing. Selecting a tree node clears the drawing and either draws one named shoe or switches to
' a mode where the selected grid row is drawn. Two fields, _AllShoesVisible and _CurrentRow,
' decide which row the grid and table handlers redraw. _Graphic exists only after Load, and every
' redraw, copy, export, zoom and print handler goes through it.
Imports HCC
Imports ViewGraphic
Imports HCCLib
Imports HCCmen
Imports HCCitem

Namespace HCC
Partial Public Class frmViewShoes

  Public Sub New()
    MyBase.New()

    ' The table is captured before the controls are built, and because the field is WithEvents its
    ' ColumnChanged handler is wired from this assignment on.
    _DataTable = ShoesGeoData.Obj.ShoesDataTable

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
  End Sub

  ''' <summary>
  ''' WithEvents makes _DataTable_ColumnChanged run for every column edit in this table.
  ''' </summary>
  Private WithEvents _DataTable As System.Data.DataTable

  ''' <summary>
  ''' Created in Load on PictureBox1; the menu, print and redraw handlers below assume Load has
  ''' already run.
  ''' </summary>
  Private _Graphic As Graphic_Shoes

#Region " Menu-Klassen "
  ''' <summary>
  ''' graphicMenu1 decorates ContextMenu_ViewBox and graphicMenuTreeView decorates
  ''' ContextMenu_TreeView, both using icons from ImageList2.
  ''' </summary>
  Private graphicMenu1 As New HDFrame.MsdnMag.GraphicMenu
  Private graphicMenuTreeView As New HDFrame.MsdnMag.GraphicMenu
#End Region
  Private _Printer As New HDFrame.Print_PHYSICAL
  ''' <summary>
  ''' Margins captured when Printer is assigned; Show_ScaleWindow applies them to PrintDocument1
  ''' before each print.
  ''' </summary>
  Private _PrinterMargins As Printing.Margins

  Public Property Printer() As HDFrame.Print_PHYSICAL
    Get
      Return _Printer
    End Get
    Set(ByVal Value As HDFrame.Print_PHYSICAL)
      ' Besides storing the printer, the setter records its margins and enables the print item
      ' only when the printer does not report InvalidPrinterException.
      _Printer = Value
      _PrinterMargins = Value.Margins
      If Not _Printer Is Nothing Then mnuPicPrint.Enabled = Not _Printer.InvalidPrinterException
    End Set
  End Property

  Private Sub frmViewShoes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Each setting falls back to the current value when none is stored; Closing stores them as
    ' strings, hence the CInt conversions.
    Me.Left = CInt(HDFrame.Setting.GetValue(Me.Name, "Left", Me.Left))
    Me.Top = CInt(HDFrame.Setting.GetValue(Me.Name, "Top", Me.Top))
    Me.Height = CInt(HDFrame.Setting.GetValue(Me.Name, "Height", Me.Size.Height))
    Me.Width = CInt(HDFrame.Setting.GetValue(Me.Name, "Width", Me.Size.Width))

    _Graphic = New Graphic_Shoes(PictureBox1)
    Me.DataGrid1.Width = CInt(HDFrame.Setting.GetValue(Me.Name, "Splitter_V", DataGrid1.Width))
    ' With no stored value the picture box starts 10 pixels taller than its designer height.
    Me.PictureBox1.Height = CInt(HDFrame.Setting.GetValue(Me.Name, "Splitter_H", PictureBox1.Height + 10))

    '++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' ContextMenu_ViewBox initialisieren !!!!
    '++++++++++++++++++++++++++++++++++++++++++++++++++++
    graphicMenu1.Init(ContextMenu_ViewBox)
    ' Each number is an index into ImageList2, which both menus share, so index 1 is the icon for
    ' both mnuPicSave and mnuDataSave.
    graphicMenu1.ImageList = ImageList2
    graphicMenu1.AddIcon(Me.mnuCopy, 4)
    graphicMenu1.AddIcon(Me.mnuDXF, 3)
    graphicMenu1.AddIcon(Me.mnuPicPrint, 2)
    graphicMenu1.AddIcon(Me.mnuPicSave, 1)
    graphicMenu1.AddIcon(Me.mnuZoom, 5)
    graphicMenu1.AddIcon(Me.mnuZoomALL, 6)
    graphicMenu1.AddIcon(Me.mnuZoomPLUS, 7)
    graphicMenu1.AddIcon(Me.mnuZoomMINUS, 8)
    '++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' ContextMenu_TreeView initialisieren !!!!!
    '++++++++++++++++++++++++++++++++++++++++++++++++++++
    graphicMenuTreeView.Init(ContextMenu_TreeView)
    graphicMenuTreeView.ImageList = ImageList2
    graphicMenuTreeView.AddIcon(Me.mnuDataEdit, 9)
    graphicMenuTreeView.AddIcon(Me.mnuDataLoad, 0)
    graphicMenuTreeView.AddIcon(Me.mnuDataSave, 1)

    ' The data edit, load and save menu is attached only when HCCPlus is active, the same
    ' condition that adds the ALL node in RefreshTreeView.
    If HCCPlus.Obj.Active Then
      Me.TreeView1.ContextMenu = ContextMenu_TreeView
    End If

    RefreshTreeView()

  End Sub

  Private Sub frmViewShoes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    ' Rebinding on every activation makes the grid show whatever view ShoesGeoData.Obj.Dv holds at
    ' that moment.
    DataGrid1.DataSource = ShoesGeoData.Obj.Dv
  End Sub

  Private Sub frmViewShoes_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    ' Bounds are saved only in the Normal state, so minimized or maximized sizes never end up in
    ' the settings.
    If Me.WindowState = FormWindowState.Normal Then
      'Save current size and position
      HDFrame.Setting.SetValue(Me.Name, "Left", Me.Left.ToString())
      HDFrame.Setting.SetValue(Me.Name, "Top", Me.Top.ToString())
      HDFrame.Setting.SetValue(Me.Name, "Height", Me.Height.ToString())
      HDFrame.Setting.SetValue(Me.Name, "Width", Me.Width.ToString())

      ' The vertical splitter is stored as the grid width and the horizontal one as the picture
      ' box height, the same two values Load applies.
      HDFrame.Setting.SetValue(Me.Name, "Splitter_V", Me.DataGrid1.Size.Width.ToString())
      HDFrame.Setting.SetValue(Me.Name, "Splitter_H", Me.PictureBox1.Size.Height.ToString())
    End If
  End Sub

  '**************************************************************************************************
  'Sub TreeView1_AfterSelect
  '
  'Beschreibung:
  ' Nach der Auswahl eines Schuh-Typen wird die Übersicht aktualisiert
  '
  'Parameter:
  ' sender As Object,e As System.Windows.Forms.TreeViewEventArgs
  '**************************************************************************************************
  Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
    ClearViews()
    _AllShoesVisible = False
    ' _AllShoesVisible is cleared first so that resetting the current cell to row 0, column 0
    ' cannot trigger a redraw through DataGrid1_CurrentCellChanged. Mono's DataGrid throws on an
    ' unbound or empty grid, hence the check.
    If DataGrid1.DataSource IsNot Nothing AndAlso ShoesGeoData.Obj.Dv.Count > 0 Then DataGrid1.CurrentCell = New DataGridCell()

    ' The Tag picks the branch: "Bolt" leaves, the "ALL" node, and everything else, where the root
    ' and the folders have no Tag and Convert.ToString turns Nothing into an empty string.
    If Convert.ToString(e.Node.Tag) = "Bolt" Then
      Dim xyz As Integer = e.Node.Parent.Index
      xyz = e.Node.Index
      ' The node text, for example "HAB S24", is the caption handed to Graphic_Shoes.Init.
      RefreshView(e.Node.Text)
      ' The view now holds this shoe alone, so an edit in the grid redraws row 0.
      _CurrentRow = 0
    ElseIf Convert.ToString(e.Node.Tag) = "ALL" Then
      ' After this Init call, and with _AllShoesVisible set, DataGrid1_CurrentCellChanged redraws
      ' whichever row the user moves to.
      ShoesGeoData.Obj.Init("")
      _AllShoesVisible = True

      _CurrentRow = 0
      ' WithDataViewRefresh is switched off only for the redraw and on again afterwards, the same
      ' bracket used in DataGrid1_CurrentCellChanged and _DataTable_ColumnChanged.
      ShoesGeoData.Obj.WithDataViewRefresh = False
      RefreshView(ShoesGeoData.Obj(_CurrentRow))
      ShoesGeoData.Obj.WithDataViewRefresh = True
    Else
      ' The root and the folder nodes all pass "-" to Init, and the view stays cleared.
      ShoesGeoData.Obj.Init("-")
    End If
  End Sub

  '**************************************************************************************************
  'Sub ContextMenu_ViewBox_Popup
  '
  'Beschreibung:
  ' Versteckt Menüpunkte, wenn kein Schuh angezeigt wird
  '
  'Parameter:
  ' sender As Object,e As System.EventArgs
  '**************************************************************************************************
  Private Sub ContextMenu_ViewBox_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu_ViewBox.Popup
    ' ++ Versteckt Menüpunkte, wenn kein Schuh angezeigt wird
    Dim booEnabled As Boolean = Not (_Graphic.Graphic.Count = 0)

    ' All items are enabled or disabled together, depending on whether the graphic holds any
    ' elements.
    Dim m As MenuItem
    For Each m In Me.ContextMenu_ViewBox.MenuItems
      m.Enabled = booEnabled
    Next

    ' The print item's state is then set again from the printer check alone, replacing the value
    ' the loop gave it.
    If Not _Printer Is Nothing Then mnuPicPrint.Enabled = Not _Printer.InvalidPrinterException
  End Sub

  '**************************************************************************************************
  'Sub mnuDataEdit_Click
  '
  'Beschreibung:
  ' Ein- und Ausschaltung der Möglichkeit die Daten in Datagrid zu bearbeiten (ändern)
  '
  'Parameter:
  ' sender As Object, e As System.EventArgs
  '**************************************************************************************************
  Private Sub mnuDataEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataEdit.Click
    ' The cast assumes the grid is bound to a DataView, which holds because every assignment of
    ' DataSource in this form uses ShoesGeoData.Obj.Dv.
    mnuDataEdit.Checked = Not mnuDataEdit.Checked
    CType(DataGrid1.DataSource, System.Data.DataView).AllowEdit = mnuDataEdit.Checked
  End Sub

  '**************************************************************************************************
  'Sub mnuDataLoad_Click
  '
  'Beschreibung:
  ' Laden der Objektdaten aus einer XML-Datei
  '
  'Parameter:
  ' sender As Object, e As System.EventArgs
  '**************************************************************************************************
  Private Sub mnuDataLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataLoad.Click
    Dim fDlg As New System.Windows.Forms.OpenFileDialog()

    fDlg.Filter = "XML - Files (*.XML)|*.XML"
    fDlg.DefaultExt = "XML"
    If fDlg.ShowDialog() = DialogResult.OK Then

      ' After loading, the grid is rebound and the root node selected. When the selection changes,
      ' AfterSelect clears the view and takes the "-" branch. AllowEdit is then set again because
      ' it belongs to the DataView, not to the grid.
      ShoesGeoData.Obj.Load(fDlg.FileName)

      DataGrid1.DataSource = ShoesGeoData.Obj.Dv

      Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0)
      CType(DataGrid1.DataSource, System.Data.DataView).AllowEdit = mnuDataEdit.Checked
    End If
  End Sub

  '**************************************************************************************************
  'Sub mnuDataSave_Click
  '
  'Beschreibung:
  ' Speichern der Objektdaten aus in einer XML-Datei
  '
  'Parameter:
  ' sender As Object, e As System.EventArgs
  '**************************************************************************************************
  Private Sub mnuDataSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDataSave.Click
    Dim fDlg As New System.Windows.Forms.SaveFileDialog()

    fDlg.Filter = "XML - Files (*.XML)|*.XML"
    fDlg.DefaultExt = "XML"
    If fDlg.ShowDialog() = DialogResult.OK Then
      ' A wait cursor is shown while Save writes the file.
      Me.Cursor = Cursors.WaitCursor
      ShoesGeoData.Obj.Save(fDlg.FileName)
      Me.Cursor = Cursors.Default
    End If
  End Sub

  '**************************************************************************************************
  'Sub mnuData_Default_Click
  '
  'Beschreibung:
  ' Laden ds Default-Datensatzes
  '
  'Parameter:
  ' sender As Object, e As System.EventArgs
  '**************************************************************************************************
  Private Sub mnuData_Default_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuData_Default.Click
    ' Loads the set that "-" names and then repeats the rebinding steps of mnuDataLoad_Click.
    ShoesGeoData.Obj.Load("-")

    DataGrid1.DataSource = ShoesGeoData.Obj.Dv
    Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0)
    CType(DataGrid1.DataSource, System.Data.DataView).AllowEdit = mnuDataEdit.Checked
  End Sub

  '**************************************************************************************************
  'Sub RefreshTreeView
  '
  'Beschreibung:
  ' Darstellung der verfügbaren Schuh-Typen im TreeView
  '**************************************************************************************************
  Private Sub RefreshTreeView()
    ' Size suffixes for the leaf labels: H and S get one leaf per HA4 entry and MH and MS one per
    ' HAM6 entry, so HA4(0) = 16 yields "HAB H16" and "HAB S16". AfterSelect passes a leaf's text
    ' to RefreshView unchanged.
    Dim HA4 As Byte() = {16, 20, 24, 30, 39}
    Dim HAM6 As Byte() = {30, 36, 39, 45, 52}
    Dim TvNode As TreeNode, FolderNode As TreeNode, ChildNode As TreeNode
    Dim index As Integer
    With Me.TreeView1
      ' BeginUpdate and EndUpdate suppress repainting while the whole tree is rebuilt.
      .BeginUpdate()
      .Nodes.Clear()
      ' ++ Arbeitsmappe
      ChildNode = .Nodes.Add("HCC-Shoes")
      ' Image index 0 marks the root, 1 the folders and 2 the shoe leaves.
      ChildNode.ImageIndex = 0
      ChildNode.SelectedImageIndex = 0
      FolderNode = ChildNode.Nodes.Add("H")
      FolderNode.ImageIndex = 1
      FolderNode.SelectedImageIndex = 1
      For index = 0 To HA4.GetUpperBound(0)
        TvNode = FolderNode.Nodes.Add("HAB H" & HA4(index).ToString)
        TvNode.Tag = "Bolt"
        TvNode.ImageIndex = 2
        TvNode.SelectedImageIndex = 2
      Next
      FolderNode = ChildNode.Nodes.Add("S")
      FolderNode.ImageIndex = 1
      FolderNode.SelectedImageIndex = 1
      For index = 0 To HA4.GetUpperBound(0)
        TvNode = FolderNode.Nodes.Add("HAB S" & HA4(index).ToString)
        TvNode.Tag = "Bolt"
        TvNode.ImageIndex = 2
        TvNode.SelectedImageIndex = 2
      Next
      FolderNode = ChildNode.Nodes.Add("MH")
      FolderNode.ImageIndex = 1
      FolderNode.SelectedImageIndex = 1
      For index = 0 To HAM6.GetUpperBound(0)
        TvNode = FolderNode.Nodes.Add("HAB MH" & HAM6(index).ToString)
        TvNode.Tag = "Bolt"
        TvNode.ImageIndex = 2
        TvNode.SelectedImageIndex = 2
      Next
      FolderNode = ChildNode.Nodes.Add("MS")
      FolderNode.ImageIndex = 1
      FolderNode.SelectedImageIndex = 1
      For index = 0 To HAM6.GetUpperBound(0)
        TvNode = FolderNode.Nodes.Add("HAB MS" & HAM6(index).ToString)
        TvNode.Tag = "Bolt"
        TvNode.ImageIndex = 2
        TvNode.SelectedImageIndex = 2
      Next
      If HCCPlus.Obj.Active Then
        ' The ALL node looks like a folder, but its "ALL" Tag routes AfterSelect to the all-rows
        ' mode.
        FolderNode = ChildNode.Nodes.Add("ALL (PLUS)")
        FolderNode.ImageIndex = 1
        FolderNode.SelectedImageIndex = 1
        FolderNode.Tag = "ALL"
      End If


      .ExpandAll()
      ChildNode.EnsureVisible()
      .EndUpdate()
    End With
  End Sub

  '**************************************************************************************************
  'Sub ClearViews
  '
  'Beschreibung:
  ' Löscht das aktuell angezeigte Bild im Ansichtsfenster.
  '**************************************************************************************************
  Private Sub ClearViews()
    ' The check is needed because _Graphic stays Nothing until Load has run.
    If Not _Graphic Is Nothing Then
      _Graphic.Clear()
    End If
  End Sub

  '**************************************************************************************************
  'Sub RefreshView
  '
  'Beschreibung:
  ' Zeigt den Bezeichnung Caption im Ansichtsfenster an.
  '
  'Parameter:
  ' Caption As String
  '**************************************************************************************************
  Private Sub RefreshView(ByVal Caption As String)
    ' Any exception from Init is discarded, so the form keeps running and the picture box keeps
    ' whatever it last showed.
    Try
      _Graphic.Init(Caption)
    Catch
    End Try
  End Sub

  ''' <summary>
  ''' True only after the ALL node is selected; AfterSelect clears it on every other selection.
  ''' </summary>
  Private _AllShoesVisible As Boolean = False
  ''' <summary>
  ''' Starts at -1 and is set to 0 whenever a leaf or the ALL node is selected.
  ''' </summary>
  Private _CurrentRow As Integer = -1

  Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
    ' Outside the ALL mode, moving through the grid never changes the drawing.
    If Not _AllShoesVisible Then
      Exit Sub
    End If
    ' A redraw happens only when the row changes, so moving between columns of the same row does
    ' nothing.
    If CType(sender, DataGrid).CurrentCell.RowNumber <> _CurrentRow Then
      _CurrentRow = CType(sender, DataGrid).CurrentCell.RowNumber
      ShoesGeoData.Obj.WithDataViewRefresh = False

      RefreshView(ShoesGeoData.Obj(_CurrentRow))

      ShoesGeoData.Obj.WithDataViewRefresh = True
    End If
  End Sub

  Private Sub _DataTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles _DataTable.ColumnChanged
    ' Any edit redraws the row in _CurrentRow: 0 after a leaf is selected, or the last row visited
    ' in the ALL mode.
    ShoesGeoData.Obj.WithDataViewRefresh = False
    RefreshView(ShoesGeoData.Obj(_CurrentRow))
    ShoesGeoData.Obj.WithDataViewRefresh = True
  End Sub

#Region " GraphicMenu "
  Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
    ' These handlers work on _Graphic.Graphic; the popup disables them while it holds no elements.
    _Graphic.Graphic.CopyToClipboard()
  End Sub

  Private Sub mnuDXF_Click(sender As Object, e As System.EventArgs) Handles mnuDXF.Click
    Dim fDlg As New SaveFileDialog()

    fDlg.Filter = "DXF-Format (*.DXF)|*.DXF"
    fDlg.FileName = ""
    If fDlg.ShowDialog() = DialogResult.OK Then
      _Graphic.Graphic.DXF(fDlg.FileName)
    End If
  End Sub

  Private Sub mnuPicSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicSave.Click
    Dim fDlg As New System.Windows.Forms.SaveFileDialog()
    fDlg.Filter = "GIF-(Graphics Interchange Format) (*.gif)|*.gif"
    fDlg.FileName = ""
    If fDlg.ShowDialog() = DialogResult.OK Then
      _Graphic.Graphic.Save(fDlg.FileName, System.Drawing.Imaging.ImageFormat.Gif)
    End If
  End Sub

  Private Sub mnuZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom.Click
    ' This handler only sets the viewport's ZoomWindow flag.
    _Graphic.Graphic.Viewport.ZoomWindow = True
  End Sub

  Private Sub mnuZoomALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomALL.Click
    _Graphic.Graphic.Viewport.ZoomAll()
  End Sub

  Private Sub mnuZoomPLUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomPLUS.Click
    _Graphic.Graphic.Viewport.ZoomPlus()
  End Sub

  Private Sub mnuZoomMINUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomMINUS.Click
    _Graphic.Graphic.Viewport.ZoomMinus()
  End Sub
#End Region

  Private Sub mnuPicPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicPrint.Click
    ' The preview opens only when the scale dialog returns OK, and the dialog is disposed after it
    ' closes.
    If Me.Show_ScaleWindow Then
      Dim printPreviewDlg As New PrintPreviewDialog
      printPreviewDlg.Document = PrintDocument1
      [Global].ConnectPrintButton(printPreviewDlg)
      printPreviewDlg.ShowDialog()
      printPreviewDlg.Dispose()
    End If
  End Sub

  Private Function Show_ScaleWindow() As Boolean

    Dim fPrtScale As New ViewGraphic.frmPrintScale
    ' The stored margins are reapplied before the scale dialog, so each print starts from the
    ' margins captured when Printer was set.
    _Printer.SetMarginBounds(PrintDocument1, _PrinterMargins.Left, _PrinterMargins.Right, _PrinterMargins.Top, _PrinterMargins.Bottom)
    Return fPrtScale.Display(_Graphic.Graphic, _Printer) = DialogResult.OK
  End Function

  Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    ' The print job always gets this fixed name.
    PrintDocument1.DocumentName = "HCC (DALNONO-LANLADEX)"
  End Sub

  Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
    ' The whole graphic is drawn through _Printer onto the page's Graphics. HasMorePages is never
    ' set, so it stays False and each job is one page.
    _Graphic.Graphic.Print(_Printer, e.Graphics)
  End Sub
End Class
End Namespace
