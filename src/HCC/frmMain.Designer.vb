Namespace HCC
Partial Class frmMain
  Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

  Public Sub New()
    MyBase.New()

    'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()
  End Sub

  'Form überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Wird vom Windows Form Designer benötigt
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
  Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
  Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
  Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
  Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
  Friend WithEvents mnuSaveAs As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuPageSetting As System.Windows.Forms.MenuItem
  Friend WithEvents mnuPageView As System.Windows.Forms.MenuItem
  Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuClose As System.Windows.Forms.MenuItem
  Friend WithEvents mnuShow As System.Windows.Forms.MenuItem
  Friend WithEvents mnuProject_Explorer As System.Windows.Forms.MenuItem
  Friend WithEvents mnuViewEdit As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuStatus As System.Windows.Forms.MenuItem
  Friend WithEvents mnuGeoView As System.Windows.Forms.MenuItem
  Friend WithEvents mnuResultView As System.Windows.Forms.MenuItem
  Friend WithEvents mnuListView As System.Windows.Forms.MenuItem
  Friend WithEvents mnuShoesView As System.Windows.Forms.MenuItem
  Friend WithEvents mnuProject As System.Windows.Forms.MenuItem
  Friend WithEvents mnuProjectEdit As System.Windows.Forms.MenuItem
  Friend WithEvents mnuSListe As System.Windows.Forms.MenuItem
  Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
  Friend WithEvents mnuTYP01 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuZUL01 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuZUL02 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
  Friend WithEvents mnuQuestionMark As System.Windows.Forms.MenuItem
  Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
  Friend WithEvents mnuContact As System.Windows.Forms.MenuItem
  Friend WithEvents mnuEMail As System.Windows.Forms.MenuItem
  Friend WithEvents mnuWeb As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuInfo As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
  Friend WithEvents mnuHCCLog As System.Windows.Forms.MenuItem
  Friend WithEvents mnuPlus As System.Windows.Forms.MenuItem
  Friend WithEvents mnuPlusOptions As System.Windows.Forms.MenuItem
  Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
  Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
  Friend WithEvents ImgMnuList As System.Windows.Forms.ImageList
  Friend WithEvents MainToolBar As System.Windows.Forms.ToolBar
  Friend WithEvents TBB_New As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_open As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_save As System.Windows.Forms.ToolBarButton
  Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_Print As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_Preview As System.Windows.Forms.ToolBarButton
  Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_PExpl As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_ViewEdit As System.Windows.Forms.ToolBarButton
  Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_Status As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_GeoView As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_ResultView As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_PartsList As System.Windows.Forms.ToolBarButton
  Friend WithEvents TBB_ListView As System.Windows.Forms.ToolBarButton
  Friend WithEvents ImgToolBarList As System.Windows.Forms.ImageList
  Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
  Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel_NORM As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel_Date As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel_TSF As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel_HCCPEIKO As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel_CalWithDesignValues As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel_CalLinear As System.Windows.Forms.StatusBarPanel
  Friend WithEvents PanelManagement As System.Windows.Forms.Panel
  Friend WithEvents PanelProjektView As System.Windows.Forms.Panel
  Friend WithEvents ProjectManagementCloseLabel As HDFrame.Windows.CloseLabel
  Friend WithEvents Splitter_V As System.Windows.Forms.Splitter
  Friend WithEvents PanelInput As System.Windows.Forms.Panel
  Friend WithEvents PanelSkizze As System.Windows.Forms.Panel
  Friend WithEvents Splitter_H As System.Windows.Forms.Splitter
  Friend WithEvents PanelOutput As System.Windows.Forms.Panel
  Friend WithEvents Splitter_H2 As System.Windows.Forms.Splitter
  Friend WithEvents PanelMessage As System.Windows.Forms.Panel
  Friend WithEvents ProjectToolBarImageList As System.Windows.Forms.ImageList
  Public WithEvents ProjectTreeViewImageList As System.Windows.Forms.ImageList
  Friend WithEvents mnuRegistration As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem

  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
    Me.MainMenu1 = New System.Windows.Forms.MainMenu
    Me.mnuFile = New System.Windows.Forms.MenuItem
    Me.mnuNew = New System.Windows.Forms.MenuItem
    Me.mnuOpen = New System.Windows.Forms.MenuItem
    Me.mnuSave = New System.Windows.Forms.MenuItem
    Me.mnuSaveAs = New System.Windows.Forms.MenuItem
    Me.MenuItem1 = New System.Windows.Forms.MenuItem
    Me.mnuPageSetting = New System.Windows.Forms.MenuItem
    Me.mnuPageView = New System.Windows.Forms.MenuItem
    Me.mnuPrint = New System.Windows.Forms.MenuItem
    Me.MenuItem2 = New System.Windows.Forms.MenuItem
    Me.mnuClose = New System.Windows.Forms.MenuItem
    Me.mnuShow = New System.Windows.Forms.MenuItem
    Me.mnuProject_Explorer = New System.Windows.Forms.MenuItem
    Me.mnuViewEdit = New System.Windows.Forms.MenuItem
    Me.MenuItem5 = New System.Windows.Forms.MenuItem
    Me.mnuStatus = New System.Windows.Forms.MenuItem
    Me.mnuGeoView = New System.Windows.Forms.MenuItem
    Me.mnuResultView = New System.Windows.Forms.MenuItem
    Me.mnuListView = New System.Windows.Forms.MenuItem
    Me.mnuShoesView = New System.Windows.Forms.MenuItem
    Me.mnuProject = New System.Windows.Forms.MenuItem
    Me.mnuProjectEdit = New System.Windows.Forms.MenuItem
    Me.mnuSListe = New System.Windows.Forms.MenuItem
    Me.mnuExtras = New System.Windows.Forms.MenuItem
    Me.mnuTYP01 = New System.Windows.Forms.MenuItem
    Me.mnuZUL01 = New System.Windows.Forms.MenuItem
    Me.mnuZUL02 = New System.Windows.Forms.MenuItem
    Me.MenuItem4 = New System.Windows.Forms.MenuItem
    Me.mnuOptions = New System.Windows.Forms.MenuItem
    Me.mnuQuestionMark = New System.Windows.Forms.MenuItem
    Me.mnuHelp = New System.Windows.Forms.MenuItem
    Me.mnuContact = New System.Windows.Forms.MenuItem
    Me.mnuEMail = New System.Windows.Forms.MenuItem
    Me.mnuWeb = New System.Windows.Forms.MenuItem
    Me.MenuItem3 = New System.Windows.Forms.MenuItem
    Me.mnuInfo = New System.Windows.Forms.MenuItem
    Me.MenuItem6 = New System.Windows.Forms.MenuItem
    Me.mnuHCCLog = New System.Windows.Forms.MenuItem
    Me.mnuPlus = New System.Windows.Forms.MenuItem
    Me.mnuPlusOptions = New System.Windows.Forms.MenuItem
    Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
    Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
    Me.ImgMnuList = New System.Windows.Forms.ImageList(Me.components)
    Me.MainToolBar = New System.Windows.Forms.ToolBar
    Me.TBB_New = New System.Windows.Forms.ToolBarButton
    Me.TBB_open = New System.Windows.Forms.ToolBarButton
    Me.TBB_save = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
    Me.TBB_Print = New System.Windows.Forms.ToolBarButton
    Me.TBB_Preview = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
    Me.TBB_PExpl = New System.Windows.Forms.ToolBarButton
    Me.TBB_ViewEdit = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
    Me.TBB_Status = New System.Windows.Forms.ToolBarButton
    Me.TBB_GeoView = New System.Windows.Forms.ToolBarButton
    Me.TBB_ResultView = New System.Windows.Forms.ToolBarButton
    Me.TBB_PartsList = New System.Windows.Forms.ToolBarButton
    Me.TBB_ListView = New System.Windows.Forms.ToolBarButton
    Me.ImgToolBarList = New System.Windows.Forms.ImageList(Me.components)
    Me.StatusBar1 = New System.Windows.Forms.StatusBar
    Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel_NORM = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel_Date = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel_TSF = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel_HCCPEIKO = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel_CalWithDesignValues = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel_CalLinear = New System.Windows.Forms.StatusBarPanel
    Me.PanelManagement = New System.Windows.Forms.Panel
    Me.PanelProjektView = New System.Windows.Forms.Panel
    Me.ProjectManagementCloseLabel = New HDFrame.Windows.CloseLabel(Me.components)
    Me.Splitter_V = New System.Windows.Forms.Splitter
    Me.PanelInput = New System.Windows.Forms.Panel
    Me.PanelSkizze = New System.Windows.Forms.Panel
    Me.Splitter_H = New System.Windows.Forms.Splitter
    Me.PanelOutput = New System.Windows.Forms.Panel
    Me.Splitter_H2 = New System.Windows.Forms.Splitter
    Me.PanelMessage = New System.Windows.Forms.Panel
    Me.ProjectToolBarImageList = New System.Windows.Forms.ImageList(Me.components)
    Me.ProjectTreeViewImageList = New System.Windows.Forms.ImageList(Me.components)
    Me.mnuRegistration = New System.Windows.Forms.MenuItem
    Me.MenuItem8 = New System.Windows.Forms.MenuItem
    CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel_NORM, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel_Date, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel_TSF, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel_HCCPEIKO, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel_CalWithDesignValues, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel_CalLinear, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelManagement.SuspendLayout()
    Me.SuspendLayout()
    '
    'MainMenu1
    '
    Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuShow, Me.mnuProject, Me.mnuExtras, Me.mnuQuestionMark, Me.mnuPlus})
    '
    'mnuFile
    '
    Me.mnuFile.Index = 0
    Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.MenuItem1, Me.mnuPageSetting, Me.mnuPageView, Me.mnuPrint, Me.MenuItem2, Me.mnuClose})
    Me.mnuFile.Text = "&Datei"
    '
    'mnuNew
    '
    Me.mnuNew.Index = 0
    Me.mnuNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
    Me.mnuNew.Text = "&Neu"
    '
    'mnuOpen
    '
    Me.mnuOpen.Index = 1
    Me.mnuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
    Me.mnuOpen.Text = "Ö&ffnen"
    '
    'mnuSave
    '
    Me.mnuSave.Index = 2
    Me.mnuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
    Me.mnuSave.Text = "Speichern"
    '
    'mnuSaveAs
    '
    Me.mnuSaveAs.Index = 3
    Me.mnuSaveAs.Shortcut = System.Windows.Forms.Shortcut.F12
    Me.mnuSaveAs.Text = "Speichern &unter..."
    '
    'MenuItem1
    '
    Me.MenuItem1.Index = 4
    Me.MenuItem1.Text = "-"
    '
    'mnuPageSetting
    '
    Me.mnuPageSetting.Index = 5
    Me.mnuPageSetting.Text = "Seite ein&richten"
    '
    'mnuPageView
    '
    Me.mnuPageView.Index = 6
    Me.mnuPageView.Text = "Seiten&ansicht"
    '
    'mnuPrint
    '
    Me.mnuPrint.Index = 7
    Me.mnuPrint.Text = "&Drucken"
    '
    'MenuItem2
    '
    Me.MenuItem2.Index = 8
    Me.MenuItem2.Text = "-"
    '
    'mnuClose
    '
    Me.mnuClose.Index = 9
    Me.mnuClose.Text = "&Beenden"
    '
    'mnuShow
    '
    Me.mnuShow.Index = 1
    Me.mnuShow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProject_Explorer, Me.mnuViewEdit, Me.MenuItem5, Me.mnuStatus, Me.mnuGeoView, Me.mnuResultView, Me.mnuListView, Me.mnuShoesView})
    Me.mnuShow.Text = "&Ansicht"
    '
    'mnuProject_Explorer
    '
    Me.mnuProject_Explorer.Index = 0
    Me.mnuProject_Explorer.Shortcut = System.Windows.Forms.Shortcut.F5
    Me.mnuProject_Explorer.Text = "&Projekt-Explorer"
    '
    'mnuViewEdit
    '
    Me.mnuViewEdit.Index = 1
    Me.mnuViewEdit.Text = "ViewEdit"
    '
    'MenuItem5
    '
    Me.MenuItem5.Index = 2
    Me.MenuItem5.Text = "-"
    '
    'mnuStatus
    '
    Me.mnuStatus.Index = 3
    Me.mnuStatus.Text = "Status"
    '
    'mnuGeoView
    '
    Me.mnuGeoView.Index = 4
    Me.mnuGeoView.Text = "GeoView"
    '
    'mnuResultView
    '
    Me.mnuResultView.Index = 5
    Me.mnuResultView.Text = "Ergebnisübersicht"
    '
    'mnuListView
    '
    Me.mnuListView.Index = 6
    Me.mnuListView.Text = "ListView"
    '
    'mnuShoesView
    '
    Me.mnuShoesView.Index = 7
    Me.mnuShoesView.Text = "ShoesView"
    '
    'mnuProject
    '
    Me.mnuProject.Index = 2
    Me.mnuProject.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuProjectEdit, Me.mnuSListe})
    Me.mnuProject.Text = "&Projekt"
    '
    'mnuProjectEdit
    '
    Me.mnuProjectEdit.Index = 0
    Me.mnuProjectEdit.Text = "Projektdaten &bearbeiten"
    '
    'mnuSListe
    '
    Me.mnuSListe.Index = 1
    Me.mnuSListe.Text = "Stückliste"
    '
    'mnuExtras
    '
    Me.mnuExtras.Index = 3
    Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTYP01, Me.mnuZUL01, Me.mnuZUL02, Me.MenuItem4, Me.mnuRegistration, Me.MenuItem8, Me.mnuOptions})
    Me.mnuExtras.Text = "&Extras"
    '
    'mnuTYP01
    '
    Me.mnuTYP01.Index = 0
    Me.mnuTYP01.Text = "Typenprüfung HCC"
    '
    'mnuZUL01
    '
    Me.mnuZUL01.Index = 1
    Me.mnuZUL01.Text = "Zulassung HAB H"
    '
    'mnuZUL02
    '
    Me.mnuZUL02.Index = 2
    Me.mnuZUL02.Text = "Zulassung HAB HM"
    '
    'MenuItem4
    '
    Me.MenuItem4.Index = 3
    Me.MenuItem4.Text = "-"
    '
    'mnuOptions
    '
    Me.mnuOptions.Index = 6
    Me.mnuOptions.Text = "&Optionen"
    '
    'mnuQuestionMark
    '
    Me.mnuQuestionMark.Index = 4
    Me.mnuQuestionMark.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelp, Me.mnuContact, Me.mnuEMail, Me.mnuWeb, Me.MenuItem3, Me.mnuInfo, Me.MenuItem6, Me.mnuHCCLog})
    Me.mnuQuestionMark.Text = "&?"
    '
    'mnuHelp
    '
    Me.mnuHelp.Index = 0
    Me.mnuHelp.Text = "&Hilfe"
    '
    'mnuContact
    '
    Me.mnuContact.Index = 1
    Me.mnuContact.Text = "&Ansprechpartner"
    '
    'mnuEMail
    '
    Me.mnuEMail.Index = 2
    Me.mnuEMail.Text = "E-&Mail"
    '
    'mnuWeb
    '
    Me.mnuWeb.Index = 3
    Me.mnuWeb.Text = "&Web"
    '
    'MenuItem3
    '
    Me.MenuItem3.Index = 4
    Me.MenuItem3.Text = "-"
    '
    'mnuInfo
    '
    Me.mnuInfo.Index = 5
    Me.mnuInfo.Text = "&Info"
    '
    'MenuItem6
    '
    Me.MenuItem6.Index = 6
    Me.MenuItem6.Text = "-"
    '
    'mnuHCCLog
    '
    Me.mnuHCCLog.Index = 7
    Me.mnuHCCLog.Text = "HCC-Log"
    '
    'mnuPlus
    '
    Me.mnuPlus.Index = 5
    Me.mnuPlus.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlusOptions})
    Me.mnuPlus.Text = "PLUS"
    Me.mnuPlus.Visible = False
    '
    'mnuPlusOptions
    '
    Me.mnuPlusOptions.Index = 0
    Me.mnuPlusOptions.Text = "Options"
    '
    'PrintPreviewDialog1
    '
    Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
    Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
    Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(800, 600)
    Me.PrintPreviewDialog1.Document = Me.PrintDocument1
    Me.PrintPreviewDialog1.Enabled = True
    Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
    Me.PrintPreviewDialog1.Location = New System.Drawing.Point(256, 17)
    Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
    Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
    Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
    Me.PrintPreviewDialog1.Visible = False
    '
    'ImgMnuList
    '
    Me.ImgMnuList.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
    Me.ImgMnuList.ImageSize = New System.Drawing.Size(16, 16)
    Me.ImgMnuList.ImageStream = CType(resources.GetObject("ImgMnuList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgMnuList.TransparentColor = System.Drawing.Color.Silver
    '
    'MainToolBar
    '
    Me.MainToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
    Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBB_New, Me.TBB_open, Me.TBB_save, Me.ToolBarButton1, Me.TBB_Print, Me.TBB_Preview, Me.ToolBarButton2, Me.TBB_PExpl, Me.TBB_ViewEdit, Me.ToolBarButton3, Me.TBB_Status, Me.TBB_GeoView, Me.TBB_ResultView, Me.TBB_PartsList, Me.TBB_ListView})
    Me.MainToolBar.ButtonSize = New System.Drawing.Size(23, 22)
    Me.MainToolBar.DropDownArrows = True
    Me.MainToolBar.ImageList = Me.ImgToolBarList
    Me.MainToolBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.MainToolBar.Location = New System.Drawing.Point(0, 0)
    Me.MainToolBar.Name = "MainToolBar"
    Me.MainToolBar.ShowToolTips = True
    Me.MainToolBar.Size = New System.Drawing.Size(942, 28)
    Me.MainToolBar.TabIndex = 4
    Me.MainToolBar.TabStop = True
    '
    'TBB_New
    '
    Me.TBB_New.ImageIndex = 0
    Me.TBB_New.Tag = "New"
    '
    'TBB_open
    '
    Me.TBB_open.ImageIndex = 1
    Me.TBB_open.Tag = "Open"
    '
    'TBB_save
    '
    Me.TBB_save.ImageIndex = 2
    Me.TBB_save.Tag = "Save"
    '
    'ToolBarButton1
    '
    Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBB_Print
    '
    Me.TBB_Print.ImageIndex = 3
    Me.TBB_Print.Tag = "Print"
    Me.TBB_Print.ToolTipText = "Ausdruck LF : Endzustand"
    '
    'TBB_Preview
    '
    Me.TBB_Preview.ImageIndex = 4
    Me.TBB_Preview.Tag = "Preview"
    Me.TBB_Preview.ToolTipText = "Voransicht LF : Endzustand"
    '
    'ToolBarButton2
    '
    Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBB_PExpl
    '
    Me.TBB_PExpl.ImageIndex = 5
    Me.TBB_PExpl.Tag = "PExplorer"
    Me.TBB_PExpl.ToolTipText = "Project-Explorer"
    '
    'TBB_ViewEdit
    '
    Me.TBB_ViewEdit.ImageIndex = 11
    Me.TBB_ViewEdit.Tag = "ViewEdit"
    '
    'ToolBarButton3
    '
    Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBB_Status
    '
    Me.TBB_Status.ImageIndex = 6
    Me.TBB_Status.Tag = "Status"
    Me.TBB_Status.ToolTipText = "Status"
    '
    'TBB_GeoView
    '
    Me.TBB_GeoView.ImageIndex = 8
    Me.TBB_GeoView.Tag = "GeoView"
    Me.TBB_GeoView.ToolTipText = "GeoView"
    '
    'TBB_ResultView
    '
    Me.TBB_ResultView.ImageIndex = 9
    Me.TBB_ResultView.Tag = "ResultView"
    '
    'TBB_PartsList
    '
    Me.TBB_PartsList.ImageIndex = 12
    Me.TBB_PartsList.Tag = "PartsList"
    '
    'TBB_ListView
    '
    Me.TBB_ListView.ImageIndex = 7
    Me.TBB_ListView.Tag = "ListView"
    Me.TBB_ListView.ToolTipText = "ListView"
    '
    'ImgToolBarList
    '
    Me.ImgToolBarList.ImageSize = New System.Drawing.Size(16, 16)
    Me.ImgToolBarList.ImageStream = CType(resources.GetObject("ImgToolBarList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgToolBarList.TransparentColor = System.Drawing.Color.Transparent
    '
    'StatusBar1
    '
    Me.StatusBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.StatusBar1.Location = New System.Drawing.Point(0, 571)
    Me.StatusBar1.Name = "StatusBar1"
    Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel_NORM, Me.StatusBarPanel_Date, Me.StatusBarPanel_TSF, Me.StatusBarPanel_HCCPEIKO, Me.StatusBarPanel_CalWithDesignValues, Me.StatusBarPanel_CalLinear})
    Me.StatusBar1.ShowPanels = True
    Me.StatusBar1.Size = New System.Drawing.Size(942, 24)
    Me.StatusBar1.TabIndex = 5
    Me.StatusBar1.Text = "StatusBar1"
    '
    'StatusBarPanel1
    '
    Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
    Me.StatusBarPanel1.Width = 546
    '
    'StatusBarPanel_NORM
    '
    Me.StatusBarPanel_NORM.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    '
    'StatusBarPanel_Date
    '
    Me.StatusBarPanel_Date.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel_Date.Width = 80
    '
    'StatusBarPanel_TSF
    '
    Me.StatusBarPanel_TSF.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel_TSF.Width = 50
    '
    'StatusBarPanel_HCCPEIKO
    '
    Me.StatusBarPanel_HCCPEIKO.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel_HCCPEIKO.Width = 50
    '
    'StatusBarPanel_CalWithDesignValues
    '
    Me.StatusBarPanel_CalWithDesignValues.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel_CalWithDesignValues.Width = 50
    '
    'StatusBarPanel_CalLinear
    '
    Me.StatusBarPanel_CalLinear.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel_CalLinear.Width = 50
    '
    'PanelManagement
    '
    Me.PanelManagement.Controls.Add(Me.PanelProjektView)
    Me.PanelManagement.Controls.Add(Me.ProjectManagementCloseLabel)
    Me.PanelManagement.Dock = System.Windows.Forms.DockStyle.Left
    Me.PanelManagement.Location = New System.Drawing.Point(0, 28)
    Me.PanelManagement.Name = "PanelManagement"
    Me.PanelManagement.Size = New System.Drawing.Size(150, 543)
    Me.PanelManagement.TabIndex = 6
    '
    'PanelProjektView
    '
    Me.PanelProjektView.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelProjektView.Location = New System.Drawing.Point(0, 20)
    Me.PanelProjektView.Name = "PanelProjektView"
    Me.PanelProjektView.Size = New System.Drawing.Size(150, 523)
    Me.PanelProjektView.TabIndex = 2
    '
    'ProjectManagementCloseLabel
    '
    Me.ProjectManagementCloseLabel.Active = False
    Me.ProjectManagementCloseLabel.BackColor = System.Drawing.SystemColors.InactiveBorder
    Me.ProjectManagementCloseLabel.CloseButtonCrossSize = New System.Drawing.Size(6, 6)
    Me.ProjectManagementCloseLabel.CloseButtonSize = New System.Drawing.Size(12, 12)
    Me.ProjectManagementCloseLabel.Dock = System.Windows.Forms.DockStyle.Top
    Me.ProjectManagementCloseLabel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ProjectManagementCloseLabel.Location = New System.Drawing.Point(0, 0)
    Me.ProjectManagementCloseLabel.Name = "ProjectManagementCloseLabel"
    Me.ProjectManagementCloseLabel.Size = New System.Drawing.Size(150, 20)
    Me.ProjectManagementCloseLabel.TabIndex = 0
    Me.ProjectManagementCloseLabel.Text = "Projektverwaltung"
    Me.ProjectManagementCloseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Splitter_V
    '
    Me.Splitter_V.Location = New System.Drawing.Point(150, 28)
    Me.Splitter_V.Name = "Splitter_V"
    Me.Splitter_V.Size = New System.Drawing.Size(4, 543)
    Me.Splitter_V.TabIndex = 11
    Me.Splitter_V.TabStop = False
    '
    'PanelInput
    '
    Me.PanelInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelInput.Dock = System.Windows.Forms.DockStyle.Left
    Me.PanelInput.Location = New System.Drawing.Point(154, 28)
    Me.PanelInput.Name = "PanelInput"
    Me.PanelInput.Size = New System.Drawing.Size(300, 543)
    Me.PanelInput.TabIndex = 12
    '
    'PanelSkizze
    '
    Me.PanelSkizze.BackColor = System.Drawing.SystemColors.Control
    Me.PanelSkizze.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelSkizze.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelSkizze.Location = New System.Drawing.Point(454, 28)
    Me.PanelSkizze.Name = "PanelSkizze"
    Me.PanelSkizze.Size = New System.Drawing.Size(488, 248)
    Me.PanelSkizze.TabIndex = 13
    '
    'Splitter_H
    '
    Me.Splitter_H.Dock = System.Windows.Forms.DockStyle.Top
    Me.Splitter_H.Location = New System.Drawing.Point(454, 276)
    Me.Splitter_H.Name = "Splitter_H"
    Me.Splitter_H.Size = New System.Drawing.Size(488, 4)
    Me.Splitter_H.TabIndex = 14
    Me.Splitter_H.TabStop = False
    '
    'PanelOutput
    '
    Me.PanelOutput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelOutput.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelOutput.Location = New System.Drawing.Point(454, 280)
    Me.PanelOutput.Name = "PanelOutput"
    Me.PanelOutput.Size = New System.Drawing.Size(488, 200)
    Me.PanelOutput.TabIndex = 15
    '
    'Splitter_H2
    '
    Me.Splitter_H2.Dock = System.Windows.Forms.DockStyle.Top
    Me.Splitter_H2.Location = New System.Drawing.Point(454, 480)
    Me.Splitter_H2.MinExtra = 100
    Me.Splitter_H2.MinSize = 200
    Me.Splitter_H2.Name = "Splitter_H2"
    Me.Splitter_H2.Size = New System.Drawing.Size(488, 4)
    Me.Splitter_H2.TabIndex = 16
    Me.Splitter_H2.TabStop = False
    '
    'PanelMessage
    '
    Me.PanelMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelMessage.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelMessage.Location = New System.Drawing.Point(454, 484)
    Me.PanelMessage.Name = "PanelMessage"
    Me.PanelMessage.Size = New System.Drawing.Size(488, 87)
    Me.PanelMessage.TabIndex = 17
    '
    'ProjectToolBarImageList
    '
    Me.ProjectToolBarImageList.ImageSize = New System.Drawing.Size(16, 16)
    Me.ProjectToolBarImageList.ImageStream = CType(resources.GetObject("ProjectToolBarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ProjectToolBarImageList.TransparentColor = System.Drawing.Color.Transparent
    '
    'ProjectTreeViewImageList
    '
    Me.ProjectTreeViewImageList.ImageSize = New System.Drawing.Size(16, 16)
    Me.ProjectTreeViewImageList.ImageStream = CType(resources.GetObject("ProjectTreeViewImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ProjectTreeViewImageList.TransparentColor = System.Drawing.Color.Transparent
    '
    'mnuRegistration
    '
    Me.mnuRegistration.Index = 4
    Me.mnuRegistration.Text = "Registrierung"
    '
    'MenuItem8
    '
    Me.MenuItem8.Index = 5
    Me.MenuItem8.Text = "-"
    '
    'frmMain
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(942, 595)
    Me.Controls.Add(Me.PanelMessage)
    Me.Controls.Add(Me.Splitter_H2)
    Me.Controls.Add(Me.PanelOutput)
    Me.Controls.Add(Me.Splitter_H)
    Me.Controls.Add(Me.PanelSkizze)
    Me.Controls.Add(Me.PanelInput)
    Me.Controls.Add(Me.Splitter_V)
    Me.Controls.Add(Me.PanelManagement)
    Me.Controls.Add(Me.StatusBar1)
    Me.Controls.Add(Me.MainToolBar)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Menu = Me.MainMenu1
    Me.Name = "frmMain"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Main-Window"
    CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel_NORM, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel_Date, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel_TSF, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel_HCCPEIKO, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel_CalWithDesignValues, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel_CalLinear, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelManagement.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
End Namespace
