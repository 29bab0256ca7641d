' Main window that docks the input, project, component, result, sketch, message and
' project-explorer forms into its panels and hands them all the same SolutionData and CalHCC
' objects, so every view works on one document and one calculation. File commands go through
' LoadSecurityQuestion, which may save first, and then LoadFile, SaveFile or SaveAsFile; each
' keeps the window title and the recent-file list current. Load reads the settings and builds the
' docked layout in a set order, and Closing writes the settings back only if closing goes ahead.
' Printing, preview and page setup share PrintDocument1, the printer margins, _PageFrame and
' _PageResult, and the print menu items follow the calculation's events.
Option Explicit On
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports HDFrame
Imports HDFrame.Windows
Imports HDFrame.Data
Imports HCCLib

Namespace HCC
Partial Class frmMain

#Region "Members"
  Private graphicMenu1 As New HDFrame.MsdnMag.GraphicMenu
  Private _Printer As New HDFrame.Print_PHYSICAL

  ''' <summary>
  ''' Open and Save As both use this filter and default extension, so both dialogs offer the same
  ''' file type.
  ''' </summary>
  Private Const _Filter As String = "HCC - Dateien (*.HCC)|*.HCC"
  Private Const _DefaultExt As String = "HCC"

  ''' <summary>
  ''' The document shared by every docked view; its Changed flag decides whether
  ''' LoadSecurityQuestion asks before the data is replaced.
  ''' </summary>
  Private WithEvents _Data As New SolutionData
  Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
  ''' <summary>
  ''' One calculation object is handed to the input, result, sketch, message, status, list, geometry
  ''' and result views, so one recalculation reaches all of them.
  ''' </summary>
  Private WithEvents _Calculation As New CalHCC
  Private WithEvents _HCCPlus As HCCPlus = HCCPlus.Obj

  Private wProjectExplorer As New HDFrame.Data.frmProjectExplorer
  Private WithEvents wInput As New frmInput
  Private wResult As New frmResult
  Private wSkizze As New frmSkizze
  Private wComponent As New frmComponent
  Private WithEvents wProject As New frmProject
  Private wPropertyGrid As New frmPropertyGrid
  Private wStatus As New frmStatus
  Private wListView As New frmListView
  Private wGeoView As New frmGeometry
  Private wMessage As New frmMessage
  Private wResultView As New frmResultView
  ''' <summary>
  ''' Not created here: it stays Nothing until mnuShoesView_Click creates it.
  ''' </summary>
  Private wShoesView As frmViewShoes
  ''' <summary>
  ''' Placeholder only; frmMain_Load overwrites it with the panel's real width, and
  ''' wInput_ChangedVisible restores the panel to that width.
  ''' </summary>
  Private PanelInputDefaultWidth As Integer = 300

  Private wViewEdit As New frmViewEdit_HCC
  ''' <summary>
  ''' Field initializers run in declaration order, so _Calculation already exists when this graphic
  ''' is built from it.
  ''' </summary>
  Private _ResultGraphic As New ResultGraphic(_Calculation)

#End Region

#Region "Lokale Data"
  Private _PageFrame As New HDFrame.PageFrame
  Private _PageResult As New PageResult
  ''' <summary>
  ''' Seven entries, filled from the keys Plist_1 to Plist_7; entry 6 is the page-frame title when
  ''' the parts list is printed.
  ''' </summary>
  Private _txtPlist(6) As String
  ''' <summary>
  ''' Four entries, filled from msgText_1 to msgText_4; entry 1 is appended to the invalid-printer
  ''' warning at load.
  ''' </summary>
  Private _msgText(3) As String
#End Region

#Region "Properties"

  Private WithEvents RecentFileList As HDFrame.RecentFile_List

  ''' <summary>
  ''' Shared filter whose KeyDown event frmMain_Load routes to frmMain_KeyDown, so F5 reaches this
  ''' form.
  ''' </summary>
  Public Shared WithEvents MainMessageFilter As New MessageFilter
#End Region

#Region "Sprachumschaltung"
  ''' <summary>
  ''' Runs whenever the language object reports a change, including the SetLanguage call made during
  ''' Load_Setting.
  ''' </summary>
  Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
    SetLanguage()
  End Sub
  ''' <summary>
  ''' Loads this form's string section first, then one after another the sections for the formula
  ''' parser, the project explorer and general texts, clearing the language object between them so
  ''' lookups only hit the section just loaded.
  ''' </summary>
  Private Sub SetLanguage()
    Call _Language.Load(Me.Name)
    Me.mnuFile.Text = _Language.GetString("mnuFile")
    Me.mnuNew.Text = _Language.GetString("mnuNew")
    Me.mnuOpen.Text = _Language.GetString("mnuOpen")
    Me.mnuSave.Text = _Language.GetString("mnuSave")
    Me.mnuSaveAs.Text = _Language.GetString("mnuSaveAs")
    Me.mnuPageSetting.Text = _Language.GetString("mnuPageSetting")
    Me.mnuPageView.Text = _Language.GetString("mnuPageView")
    Me.mnuPrint.Text = _Language.GetString("mnuPrint")
    Me.mnuClose.Text = _Language.GetString("mnuClose")

    Me.mnuShow.Text = _Language.GetString("mnuShow")
    Me.mnuProject_Explorer.Text = _Language.GetString("mnuProject_Explorer")
    Me.mnuStatus.Text = _Language.GetString("mnuStatus")
    Me.mnuResultView.Text = _Language.GetString("mnuResultView")
    Me.mnuListView.Text = _Language.GetString("mnuListView")
    Me.mnuGeoView.Text = _Language.GetString("mnuGeoView")
    Me.mnuProject.Text = _Language.GetString("mnuProject")
    Me.mnuProjectEdit.Text = _Language.GetString("mnuProjectEdit")
    Me.mnuSListe.Text = _Language.GetString("mnuSListe")
    Me.mnuExtras.Text = _Language.GetString("mnuExtras")
    Me.mnuTYP01.Text = _Language.GetString("mnuTYP01")
    Me.mnuZUL01.Text = _Language.GetString("mnuZUL01")
    Me.mnuZUL02.Text = _Language.GetString("mnuZUL02")
    Me.mnuRegistration.Text = _Language.GetString("mnuRegistration")
    Me.mnuOptions.Text = _Language.GetString("mnuOptions")

    Me.mnuQuestionMark.Text = _Language.GetString("mnuQuestionMark")
    Me.mnuHelp.Text = _Language.GetString("mnuHelp")
    Me.mnuContact.Text = _Language.GetString("mnuContact")
    Me.mnuEMail.Text = _Language.GetString("mnuEMail")
    Me.mnuWeb.Text = _Language.GetString("mnuWeb")
    Me.mnuInfo.Text = _Language.GetString("mnuInfo")

    Me.TBB_New.ToolTipText = _Language.GetString("TBB_New_TTT")
    Me.TBB_open.ToolTipText = _Language.GetString("TBB_open_TTT")
    Me.TBB_save.ToolTipText = _Language.GetString("TBB_save_TTT")
    Me.TBB_Print.ToolTipText = _Language.GetString("TBB_Print_TTT")
    Me.TBB_Preview.ToolTipText = _Language.GetString("TBB_Preview_TTT")
    Me.TBB_PExpl.ToolTipText = _Language.GetString("TBB_PExpl_TTT")
    Me.TBB_ViewEdit.ToolTipText = _Language.GetString("TBB_ViewEdit_TTT")
    Me.TBB_Status.ToolTipText = _Language.GetString("TBB_Status_TTT")
    Me.TBB_ListView.ToolTipText = _Language.GetString("TBB_ListView_TTT")
    Me.TBB_ResultView.ToolTipText = _Language.GetString("TBB_ResultView_TTT")
    Me.TBB_PartsList.ToolTipText = _Language.GetString("TBB_PartsList_TTT")
    Me.TBB_GeoView.ToolTipText = _Language.GetString("TBB_GeoView_TTT")

    ' GetUpperBound gives 6 for _txtPlist, so keys Plist_1 to Plist_7 fill indexes 0 to 6; the key
    ' number is always index plus one.
    For i As Integer = 0 To Me._txtPlist.GetUpperBound(0)
      Me._txtPlist(i) = _Language.GetString("Plist_" & (i + 1).ToString)
    Next

    For i As Integer = 0 To Me._msgText.GetUpperBound(0)
      Me._msgText(i) = _Language.GetString("msgText_" & (i + 1).ToString)
    Next

    _Language.Clear()
    _Language.Load("FormularParser")
    ' Four parser error texts, keys ErrorExceptionText_1 to ErrorExceptionText_4, go into indexes
    ' 0 to 3.
    For k As Integer = 0 To 3
      ADFormularParser.Obj.ErrorExceptionText(k) = _Language.GetString("ErrorExceptionText_" & (k + 1).ToString)
    Next
    _Language.Clear()

    _Language.Load("frmProjectExplorer")
    Me.ProjectManagementCloseLabel.Text = _Language.GetString("Caption")
    _Language.Clear()

    _Language.Load("General")
    _PageFrame.TextDALNONO_LANLADEX = _Language.GetString("Firma")
    _Language.Clear()
  End Sub

#End Region

#Region " private functions "

  Private Sub clear()
    _Data.Clear()
  End Sub

  ''' <summary>
  ''' Does nothing if the user cancels the unsaved-changes prompt or the Save As dialog that Yes may
  ''' open.
  ''' </summary>
  Private Sub New_Project()
    If LoadSecurityQuestion() Then
      clear()
      ' An empty file name makes the next Save go through the Save As dialog.
      _Data.FileName = ""
      SetWindowText()

      wInput.SetDefaultValues()

      ' TEST Ini-File

      _Data.Project.Adr(0) = CType(Setting.GetValue("Options", "User_1", ""), String)
      _Data.Project.Adr(1) = CType(Setting.GetValue("Options", "User_2", ""), String)


      ' Reset last, after the defaults and the two user lines are written, so a fresh project
      ' counts as unmodified.
      _Data.Changed = False
    End If
  End Sub

  ''' <summary>
  ''' The title gets the file name only when the file exists on disk, while the page frame gets the
  ''' name whenever one is set; with no name both show only the product name.
  ''' </summary>
  Private Sub SetWindowText()
    Me.Text = " " & [Global].ProductName()
    _PageFrame.FileName = ""
    If _Data.FileName <> "" Then
      Dim myfile As New System.IO.FileInfo(_Data.FileName)
      If myfile.Exists Then
        Me.Text = Me.Text & ", " & myfile.Name
      End If
      _PageFrame.FileName = myfile.Name
    End If
  End Sub

  ''' <summary>
  ''' Every value falls back to a default when its key is missing: German language, the current
  ''' bounds, and margins of 25, 10, 10 and 20.
  ''' </summary>
  Private Sub Load_Setting()

    Setting.Load("", "Default")


    ' Enum.Parse is called with ignoreCase True, so a stored language name in any letter case is
    ' accepted; a name that matches no member throws.
    Language.Obj.SetLanguage( _
            CType( _
                [Enum].Parse( _
                        GetType(Language.eLanguage), _
                        CType(Setting.GetValue("MainForm", "Language", CType(Language.eLanguage.DEU, System.Enum).ToString), String), _
                        True), _
                     Language.eLanguage), False)

    ' CType of a stored string to Integer throws if the setting is not numeric. The current size
    ' is the default when the key is absent.
    ' A stored position is kept only with Manual: Mono centres the window after Load otherwise.
    If Setting.GetValue("MainForm", "Left", Nothing) IsNot Nothing Then Me.StartPosition = FormStartPosition.Manual
    Me.Left = CType(Setting.GetValue("MainForm", "Left", Me.Left), Integer)
    Me.Top = CType(Setting.GetValue("MainForm", "Top", Me.Top), Integer)
    Me.Height = CType(Setting.GetValue("MainForm", "Height", Me.Size.Height), Integer)
    Me.Width = CType(Setting.GetValue("MainForm", "Width", Me.Size.Width), Integer)
    Me.PanelInput.Height = CType(Setting.GetValue("MainForm", "Splitter_H", Me.PanelInput.Height), Integer)
    Me.PanelOutput.Height = CType(Setting.GetValue("MainForm", "Splitter_H2", Me.PanelOutput.Height), Integer)

    ' The margins are kept in millimetres; mnuPageSetting_Click converts them to and from the
    ' dialog's hundredths of an inch.
    _Printer.Margins.Left = CType(Setting.GetValue("Margins", "Left", 25), Integer)
    _Printer.Margins.Right = CType(Setting.GetValue("Margins", "Right", 10), Integer)
    _Printer.Margins.Top = CType(Setting.GetValue("Margins", "Top", 10), Integer)
    _Printer.Margins.Bottom = CType(Setting.GetValue("Margins", "Bottom", 20), Integer)

    ' TEST Ini-File
    _Data.Project.Adr(0) = CType(Setting.GetValue("Options", "User_1", ""), String)
    _Data.Project.Adr(1) = CType(Setting.GetValue("Options", "User_2", ""), String)
    'Anzeigen Listview
    HCCPlus.Obj.GetSetting()


  End Sub
  ''' <summary>
  ''' Called only from frmMain_Closing once closing is confirmed, so settings are never written for
  ''' a cancelled close.
  ''' </summary>
  Private Sub Save_Setting()
    Setting.SetValue("MainForm", "Language", Language.Obj.NationalLanguage.ToString)
    ' Bounds are kept only in the Normal state, so a maximized or minimized window does not
    ' overwrite the restore size read by Load_Setting.
    If Me.WindowState = FormWindowState.Normal Then
      Setting.SetValue("MainForm", "Left", Me.Left.ToString)
      Setting.SetValue("MainForm", "Top", Me.Top.ToString)
      Setting.SetValue("MainForm", "Height", Me.Height.ToString)
      Setting.SetValue("MainForm", "Width", Me.Width.ToString)
    End If
    ' Read back in frmMain_Load, where only Maximized is restored.
    Setting.SetValue("MainForm", "WindowState", Me.WindowState.ToString)
    ' Stored as the enum name (Free, Dock or Hide), which frmMain_Load parses back with
    ' Enum.Parse.
    Setting.SetValue("MainForm", "Project_Explorer_WindowState", Me.MyState.ToString)

    Setting.SetValue("MainForm", "Splitter_V", Me.PanelManagement.Size.Width.ToString)
    Setting.SetValue("MainForm", "Splitter_H", Me.PanelInput.Size.Height.ToString)
    Setting.SetValue("MainForm", "Splitter_H2", Me.PanelOutput.Size.Height.ToString)

    Setting.SetValue("Margins", "Left", _Printer.Margins.Left.ToString)
    Setting.SetValue("Margins", "Right", _Printer.Margins.Right.ToString)
    Setting.SetValue("Margins", "Top", _Printer.Margins.Top.ToString)
    Setting.SetValue("Margins", "Bottom", _Printer.Margins.Bottom.ToString)

    ' Written as the enum name; frmMain_Load accepts EC2_GER and EC2_ITA and treats any other
    ' value as DIN.
    Setting.SetValue("Options", "HCC_NORM", Me.wInput.Norm.ToString)

    'Save Listview
    HCCPlus.Obj.SetSetting()

    'save MRF
    RecentFileList.Save()

    ' Save Settings
    '========================
    Setting.Save()

  End Sub

  ''' <summary>
  ''' Callers must run LoadSecurityQuestion first: this replaces the current data without asking.
  ''' </summary>
  Private Sub LoadFile(ByVal FileName As String)

    Me.Cursor = Cursors.WaitCursor

    ' Load takes no argument, so the path reaches it only through _Data.FileName, which is set
    ' here before the data is cleared and read.
    _Data.FileName = FileName
    clear()
    _Data.Load()

    ' Liste um den Namen aktualisieren
    RecentFileList.Add(_Data.FileName)


    SetWindowText()
    Me.Cursor = Cursors.Default

  End Sub

  ''' <summary>
  ''' Returns False only when an unnamed document's Save As dialog is cancelled;
  ''' LoadSecurityQuestion uses that result to stop the pending action.
  ''' </summary>
  Private Function SaveFile() As Boolean
    If _Data.FileName = "" Then
      Return SaveAsFile()
    Else
      Me.Cursor = Cursors.WaitCursor
      _Data.Save()
      Me.Cursor = Cursors.Default
      Return True
    End If
  End Function

  ''' <summary>
  ''' Starts the dialog at the current file name when there is one; after OK the new name becomes
  ''' the document's name, is saved to, added to the recent list and shown in the title.
  ''' </summary>
  Private Function SaveAsFile() As Boolean

    Dim MySaveFileDialog As New System.Windows.Forms.SaveFileDialog

    With MySaveFileDialog
      .Filter = _Filter
      .DefaultExt = _DefaultExt

      If _Data.FileName <> "" Then
        .FileName = _Data.FileName
      Else
        .FileName = ""
      End If

      If .ShowDialog() = DialogResult.OK Then

        Me.Cursor = Cursors.WaitCursor

        _Data.FileName = CType(.FileName, String)

        _Data.Save()

        ' Update most recent file list with new name
        RecentFileList.Add(_Data.FileName)

        SetWindowText()
        Me.Cursor = Cursors.Default
        Return True
      Else
        Return False
      End If
    End With

  End Function

  ''' <summary>
  ''' True means the caller may discard the current data: nothing unsaved, No chosen, or Yes chosen
  ''' and the save completed. Cancel, or Yes followed by a cancelled Save As, gives False.
  ''' </summary>
  Private Function LoadSecurityQuestion() As Boolean
    Dim Res As MsgBoxResult

    LoadSecurityQuestion = False

    If _Data.Changed Then
      Res = MsgBox("Möchten Sie die aktuellen Daten speichern?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
      Select Case Res
        Case MsgBoxResult.Yes
          LoadSecurityQuestion = SaveFile()
        Case MsgBoxResult.No
          LoadSecurityQuestion = True
        Case MsgBoxResult.Cancel
          LoadSecurityQuestion = False
      End Select
    Else
      LoadSecurityQuestion = True
    End If
  End Function

  ''' <summary>
  ''' The numbers are positions in ImgMnuList; the three document menus TYP01, ZUL01 and ZUL02 share
  ''' image 20.
  ''' </summary>
  Private Sub Menu_OwnerDraw()
    With graphicMenu1
      .Init(Me.MainMenu1)
      .ImageList = Me.ImgMnuList
      .AddIcon(mnuNew, 0)
      .AddIcon(mnuOpen, 1)
      .AddIcon(mnuSave, 2)
      .AddIcon(mnuPageView, 4)
      .AddIcon(mnuPrint, 3)
      .AddIcon(mnuProject_Explorer, 13)
      .AddIcon(mnuViewEdit, 21)
      .AddIcon(mnuStatus, 14)
      .AddIcon(mnuListView, 15)
      .AddIcon(mnuGeoView, 16)
      .AddIcon(mnuResultView, 17)
      .AddIcon(mnuShoesView, 22)
      .AddIcon(mnuProjectEdit, 12)
      .AddIcon(mnuSListe, 23)
      .AddIcon(mnuTYP01, 20)
      .AddIcon(mnuZUL01, 20)
      .AddIcon(mnuZUL02, 20)
      .AddIcon(mnuHelp, 9)
      .AddIcon(mnuEMail, 10)
      .AddIcon(mnuWeb, 11)
    End With
  End Sub

  ''' <summary>
  ''' A form can only be added to another control's Controls collection once TopLevel is False;
  ''' docking with Fill lets it follow the panel's size.
  ''' </summary>
  Private Sub DockWinInControl(ByVal wForm As Form, ByVal Cont As Control)
    wForm.FormBorderStyle = FormBorderStyle.None
    wForm.TopLevel = False
    wForm.Dock = DockStyle.Fill
    ' The panel keeps one pixel inside its border: Mono loops when a docked form grows again
    ' from zero size (the message pane has none after the explorer floats and docks again).
    Cont.MinimumSize = Cont.Size - Cont.ClientSize + New Size(1, 1)
    Cont.Controls.Add(wForm)
  End Sub

  ''' <summary>
  ''' The states F5 cycles through, in the order Dock, Hide, Free and back to Dock.
  ''' </summary>
  Private Enum EWindowState
    Free
    Dock
    Hide
  End Enum

  ''' <summary>
  ''' Starts as Dock; frmMain_Load overwrites it with the stored value.
  ''' </summary>
  Private MyState As EWindowState = EWindowState.Dock

  ''' <summary>
  ''' Moves the explorer one step further in its cycle and lays the panels out again. The available
  ''' height H is the client height minus toolbar and status bar; the sketch takes the top Int(H/2)
  ''' and the output sits below it, e.g. client 600, toolbar 28, status 22 gives H 550, sketch at 28
  ''' with height 275, output at 303 with height 275.
  ''' </summary>
  Private Sub FreeHideDock()
    Select Case Me.MyState
      Case EWindowState.Hide
        ' Hide to Free: the explorer leaves the panel and becomes its own sizable window, and the
        ' other panels move left to x 0.
        Me.PanelProjektView.Controls.Remove(wProjectExplorer)
        wProjectExplorer.FormBorderStyle = FormBorderStyle.Sizable

        wProjectExplorer.TopLevel = True

        Me.PanelInput.Left = 0
        Me.PanelInput.Top = Me.MainToolBar.Height
        Me.PanelInput.Height = Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height

        Me.PanelOutput.Left = Me.PanelInput.Width
        Me.PanelOutput.Top = CInt((Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2)) + Me.MainToolBar.Height)
        Me.PanelOutput.Height = CInt(Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2))
        Me.PanelOutput.Width = Me.ClientSize.Width - Me.PanelInput.Width

        Me.PanelSkizze.Left = Me.PanelInput.Width
        Me.PanelSkizze.Top = Me.MainToolBar.Height
        Me.PanelSkizze.Height = CInt(Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2))
        Me.PanelSkizze.Width = Me.ClientSize.Width - Me.PanelInput.Width

        wProjectExplorer.Display(_Data)

        Me.PanelManagement.Visible = False
        MyState = EWindowState.Free

      Case EWindowState.Free
        ' Free to Dock: the window grows by the management panel's width, capped at the primary
        ' screen's working width, before the panels move right to make room again.
        Me.Width = Me.Width + System.Math.Min(Me.PanelManagement.Width, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width)
        Me.PanelManagement.Left = 0
        Me.PanelManagement.Top = 0
        Me.PanelManagement.Height = Me.ClientSize.Height
        Me.PanelInput.Left = 151
        Me.PanelInput.Top = Me.MainToolBar.Height
        Me.PanelInput.Height = Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height

        Me.PanelOutput.Left = Me.PanelInput.Width + Me.PanelManagement.Width
        Me.PanelOutput.Top = CInt((Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2)) + Me.MainToolBar.Height)
        Me.PanelOutput.Height = CInt(Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2))
        Me.PanelOutput.Width = Me.ClientSize.Width - Me.PanelInput.Width - Me.PanelManagement.Width

        Me.PanelSkizze.Left = Me.PanelInput.Width + Me.PanelManagement.Width
        Me.PanelSkizze.Top = Me.MainToolBar.Height
        Me.PanelSkizze.Height = CInt(Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2))
        Me.PanelSkizze.Width = Me.ClientSize.Width - Me.PanelInput.Width - Me.PanelManagement.Width

        DockWinInControl(wProjectExplorer, Me.PanelProjektView)
        wProjectExplorer.Display(_Data)

        Me.PanelManagement.Visible = True
        MyState = EWindowState.Dock

      Case EWindowState.Dock
        ' Dock to Hide: the window shrinks by the panel's width and the explorer stays in the now
        ' hidden panel.
        Me.Width = Me.Width - Me.PanelManagement.Width

        Me.PanelInput.Left = 0
        Me.PanelInput.Top = Me.MainToolBar.Height
        Me.PanelInput.Height = Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height

        Me.PanelOutput.Left = Me.PanelInput.Width
        Me.PanelOutput.Top = CInt((Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2)) + Me.MainToolBar.Height)
        Me.PanelOutput.Height = CInt(Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2))
        Me.PanelOutput.Width = Me.ClientSize.Width - Me.PanelInput.Width

        Me.PanelSkizze.Left = Me.PanelInput.Width
        Me.PanelSkizze.Top = Me.MainToolBar.Height
        Me.PanelSkizze.Height = CInt(Int((Me.ClientSize.Height - Me.MainToolBar.Height - Me.StatusBar1.Height) / 2))
        Me.PanelSkizze.Width = Me.ClientSize.Width - Me.PanelInput.Width

        wProjectExplorer.Display(_Data)

        Me.PanelManagement.Visible = False
        MyState = EWindowState.Hide

    End Select
  End Sub

#End Region

#Region " WinForm Behandlung "

  ''' <summary>
  ''' The order matters: the language object is set up before Load_Setting selects a language, the
  ''' recent-file list exists before Save_Setting needs it, and each child form receives its links
  ''' before Display.
  ''' </summary>
  Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Language.Obj.Init([Global].StartupPath & "Language\", "Language-HCC")
    Language.Obj.InitHelp([Global].StartupPath & "Help\", "HLPHCC")
    wProjectExplorer.Language = _Language

    Call Load_Setting()

    ' ... splash Screen ...
    Dim wSplash As New frmSplash
    ' Refresh paints the splash screen at once, since the setup below runs before any message
    ' loop; it is closed once the forms are docked.
    wSplash.Show()
    wSplash.Refresh()

    'Lade Liste
    RecentFileList = New HDFrame.RecentFile_List(Me.mnuFile, Me.mnuPrint, 5, "Recent_File_List")

    ' Initialisiere Printer (dammit PEIKO Standard)

    _Printer.SetMarginBounds(Me.PrintDocument1)
    _PageFrame.Init(_Printer, New System.Drawing.Font("Arial", 9))
    _PageFrame.LogoBitmap = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(Application.ProductName & ".DALNONO logo.bmp"))
    _PageFrame.Data_Project = _Data.Project

    _PageResult.Init(_Printer, _PageFrame)

    _PageResult.Calculation = _Calculation
    [Global].ConnectPrintButton(PrintPreviewDialog1)

    'call menu drawing procedure
    Call Menu_OwnerDraw()

    ' initialisiere statusbar datum
    StatusBarPanel_Date.Text = System.DateTime.Today.ToShortDateString
    Call SetWindowText()

    ' dock windows
    '=============================
    ' Projekt
    Call DockWinInControl(wProject, PanelInput)
    ' The project and component forms share PanelInput with the input form and start hidden, so
    ' the input form is what shows first.
    wProject.Display(_Data)
    wProject.Visible = False
    ' Componente
    Call DockWinInControl(wComponent, PanelInput)
    wComponent.Display(_Data)
    wComponent.Hide()

    ' Input
    Call DockWinInControl(wInput, PanelInput)
    ' Taken after docking, so it is the real panel width that wInput_ChangedVisible later
    ' restores.
    PanelInputDefaultWidth = PanelInput.Width

    ' TEST Ini-File
    Dim myNORM As String
    myNORM = CType(Setting.GetValue("Options", "HCC_NORM", "DIN"), String)
    ' Only EC2_GER and EC2_ITA are recognised; a missing key or any other text selects DIN, and
    ' the status bar text is set to match.
    If myNORM = "EC2_GER" Then
      wInput.Norm = Data_Element.eNorm.EC2_GER
      StatusBarPanel_NORM.Text = "EC 2 - D"
    ElseIf myNORM = "EC2_ITA" Then
      wInput.Norm = Data_Element.eNorm.EC2_ITA
      StatusBarPanel_NORM.Text = "EC 2 - ITA"
    Else
      wInput.Norm = Data_Element.eNorm.DIN
      StatusBarPanel_NORM.Text = "DIN 1045-1"
    End If

    wInput.Display(_Data, _Calculation)

    ' Result
    wResult.frmSkizze = wSkizze
    Call DockWinInControl(wResult, PanelOutput)
    wResult.Display(_Calculation)

    ' Skizzze
    wInput.frmResult = wResult
    Call DockWinInControl(wSkizze, PanelSkizze)
    wSkizze.Display(_Calculation)
    wInput.frmSkizze = wSkizze
    '  Message
    Call DockWinInControl(wMessage, PanelMessage)
    wMessage.Calculation = _Calculation
    wMessage.Show()

    wStatus.Calculation = _Calculation
    wListView.Calculation = _Calculation
    wGeoView.Calculation = _Calculation
    wGeoView.Printer = _Printer

    wResultView.Calculation = _Calculation
    wViewEdit.Printer = _Printer
    wViewEdit.Picture = _ResultGraphic.Picture
    wViewEdit.ResultGraphic = _ResultGraphic

    wSplash.close_Form()

    ' Only Maximized is restored, compared without regard to case; a stored Minimized or Normal
    ' leaves the state as Load_Setting left it.
    If String.Compare(CType(Setting.GetValue("MainForm", "WindowState", Me.WindowState.ToString), Object).ToString, "Maximized", True) = 0 Then
      Me.WindowState = FormWindowState.Maximized
    End If

    wProjectExplorer.TreeViewImageList = ProjectTreeViewImageList
    wProjectExplorer.ToolBarImageList = ProjectToolBarImageList

    ' Hide still docks the explorer and only hides its panel, so the next F5 step into Free can
    ' remove it from the panel; Free leaves it undocked.
    Me.MyState = CType([Enum].Parse(GetType(EWindowState), CType(Setting.GetValue("MainForm", "Project_Explorer_WindowState", "Dock"), String), True), EWindowState)
    Select Case Me.MyState
      Case EWindowState.Hide
        Call DockWinInControl(wProjectExplorer, Me.PanelProjektView)
        Me.PanelManagement.Visible = False
      Case EWindowState.Dock
        Call DockWinInControl(wProjectExplorer, Me.PanelProjektView)
      Case EWindowState.Free
        Me.PanelManagement.Visible = False
    End Select

    wProjectExplorer.Display(_Data)

    ' The explorer panel's width is applied after the explorer has been placed.
    Me.PanelManagement.Width = CType(Setting.GetValue("MainForm", "Splitter_V", Me.PanelManagement.Width), Integer)

    'Cmd Line
    If System.Environment.GetCommandLineArgs.GetUpperBound(0) > 0 Then
      Dim myargs As String() = System.Environment.GetCommandLineArgs()
      If System.IO.File.Exists(myargs(1)) Then
        LoadFile(myargs(1))
      End If
    End If

    AddHandler MainMessageFilter.KeyDown, AddressOf frmMain_KeyDown

    TBB_ListView.Visible = HCCPlus.Obj.Active
    mnuListView.Visible = HCCPlus.Obj.Active

    ' Reset so that the setup above does not count as an unsaved change at the first prompt.
    _Data.Changed = False

    ' Printer prüfen
    If _Printer.InvalidPrinterException Then
      ' The printer's exception text, two carriage returns, then the fourth message text.
      Dim mymsg As String = String.Format("{0}{1}{1}{2}", _Printer.ExceptionMessage, Convert.ToChar(13).ToString, _msgText(1))
      MessageBox.Show(mymsg, [Global].ProductName(), MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End If

  End Sub

  ''' <summary>
  ''' Cancelling the unsaved-changes prompt sets e.Cancel and keeps the window and every tool window
  ''' open; otherwise the tool windows are closed and the settings saved.
  ''' </summary>
  Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    If LoadSecurityQuestion() Then
      wStatus.DoClose = True
      wStatus.Close()
      wListView.FileDelete()
      wListView.DoClose = True
      wListView.Close()
      wGeoView.DoClose = True
      wGeoView.Close()
      wResultView.DoClose = True
      wResultView.Close()
      wViewEdit.DoClose = True
      wViewEdit.Close()
      Save_Setting()
    Else
      e.Cancel = True
    End If
  End Sub

#End Region

#Region "Menu"

  ''' <summary>
  ''' After OK the calculation is cleared, so results computed under the earlier options do not
  ''' remain on screen.
  ''' </summary>
  Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
    Dim Dialog As New frmOptions
    If Dialog.Display(Me._Calculation, Me._Data) = DialogResult.OK Then
      Me._Calculation.Clear()
    End If
  End Sub

#End Region

#Region " Events from Input"

  Private Sub wInput_statusbarmessage(ByVal text As String) Handles wInput.statusbarmessage
    Me.StatusBar1.Panels(0).Text = text
  End Sub
#End Region

  Private Sub mnuTYP01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTYP01.Click
    System.Diagnostics.Process.Start([Global].StartupPath & "T-hcc09.pdf")
  End Sub

  Private Sub mnuZUL01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZUL01.Click
    System.Diagnostics.Process.Start([Global].StartupPath & "Z-hab-h08.pdf")
  End Sub

  Private Sub mnuZUL02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZUL02.Click
    System.Diagnostics.Process.Start([Global].StartupPath & "Z-hab-mh08.pdf")
  End Sub

  ''' <summary>
  ''' The parts list is only the print subject while this runs: the Finally block detaches and
  ''' disposes it and puts the page type back, even if the dialog or printing throws.
  ''' </summary>
  Private Sub mnuSListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSListe.Click
    Dim oldPageTape As PageResult.ePageTape
    Dim ePList As New PartsList
    Dim fPList As New frmPartsList
    Try
      ePList.Init(Me._Data)
      Me._PageResult.PageType = PageResult.ePageTape.PartsList
      Me._PageResult.PartsList = ePList
      ' Optionsfenster aufrufen
      If fPList.Display(ePList, Me.PrintDocument1) = DialogResult.OK Then
        ' Printing and preview reuse the menu handlers, which skip the print-options dialog for
        ' the parts-list page type.
        If fPList.DoPrint Then
          'drucken
          mnuPrint_Click(sender, e)
        Else
          'Preview
          mnuPageView_Click(sender, e)
        End If
      End If

    Finally
      Me._PageResult.PartsList = Nothing
      ePList.Dispose()
      Me._PageResult.PageType = oldPageTape
    End Try

  End Sub

#Region " KeyDown "

  ''' <summary>
  ''' Also reached through MainMessageFilter, so F5 works while a docked child form has the focus.
  ''' </summary>
  Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Select Case e.KeyCode
      Case Keys.F5
        FreeHideDock()

    End Select
  End Sub

#End Region

#Region " Show Forms "


  Private Sub mnuStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStatus.Click
    ShowForm(wStatus)
  End Sub

  Private Sub mnuListView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListView.Click
    ShowForm(wListView)
  End Sub

  Private Sub mnuGeoView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGeoView.Click
    ShowForm(wGeoView)
  End Sub

  Private Sub mnuResultView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultView.Click
    ShowForm(wResultView)
  End Sub


#End Region

#Region " Seitenansicht / Drucken "

  ''' <summary>
  ''' Only result pages show the print-options dialog first, and cancelling it aborts; the parts
  ''' list goes straight to the preview.
  ''' </summary>
  Private Sub mnuPageView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageView.Click
    Dim wOption As New frmPrintOptions
    'Optionen prüfen
    Select Case _PageResult.PageType
      Case PageResult.ePageTape.Result
        If wOption.Display(_PageResult.PrintOptions, Nothing) <> DialogResult.OK Then
          Exit Sub
        End If
      Case PageResult.ePageTape.PartsList

    End Select

    ' Druckoptionen auswerten

    _PageFrame.Page = 1
    ' The preview starts at page 1 with the page count known in advance; PrintPage keeps it up to
    ' date while the pages are drawn.
    PrintDocument1.PrinterSettings.MaximumPage = _PageResult.Count

    PrintPreviewDialog1.ShowDialog()

  End Sub

  ''' <summary>
  ''' Result pages need the options dialog confirmed; the user then picks printer and range, and
  ''' printing starts at FromPage when a range could be chosen.
  ''' </summary>
  Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
    Dim wOption As New frmPrintOptions
    Dim PrintDialog1 As PrintDialog
    Dim oSet As PrinterSettings
    'Optionen prüfen
    Select Case _PageResult.PageType
      Case PageResult.ePageTape.Result
        If wOption.Display(_PageResult.PrintOptions, Me.PrintDocument1) <> DialogResult.OK Then
          Exit Sub
        End If
      Case PageResult.ePageTape.PartsList

    End Select

    PrintDialog1 = New PrintDialog
    PrintDialog1.Document = Me.PrintDocument1

    _PageFrame.Page = 1
    With PrintDialog1.PrinterSettings
      .MinimumPage = 1
      ' The range is offered only when more than one page exists; with one page FromPage and
      ' ToPage are both 1.
      .FromPage = .MinimumPage
      .ToPage = .MaximumPage
      If .MaximumPage > .MinimumPage Then
        PrintDialog1.AllowSomePages = True
      End If
      'Range setzen
    End With

    If PrintDialog1.ShowDialog = DialogResult.OK Then
      If PrintDialog1.AllowSomePages Then
        ' Page tells PrintPage where to start, e.g. FromPage 2 prints from page 2 up to ToPage.
        _PageFrame.Page = PrintDialog1.PrinterSettings.FromPage
      End If
      ' Mono's preview controls leave their preview controller on the document: print to the printer again.
      PrintDocument1.PrintController = New StandardPrintController
      PrintDocument1.Print()
      oSet = PrintDialog1.PrinterSettings
      With oSet
        ' The range is reset after printing, so the next dialog and the preview again show all pages.
        .PrintRange = PrintRange.AllPages
        .FromPage = .MinimumPage
        .ToPage = .MaximumPage
      End With
    End If

  End Sub

#End Region

#Region " Menu File New/Open/Save "

  Private Sub mnuViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewEdit.Click
    ShowForm(Me.wViewEdit)
  End Sub

  ''' <summary>
  ''' Restores a minimized form after showing it, so the chosen window always comes up where the
  ''' user can see it.
  ''' </summary>
  Private Sub ShowForm(ByVal CurrentForm As Form)

    CurrentForm.Show()
    CurrentForm.Activate()
    If CurrentForm.WindowState = FormWindowState.Minimized Then
      CurrentForm.WindowState = FormWindowState.Normal
    End If

  End Sub

  Private Sub mnuPlusOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlusOptions.Click
    Dim oPlus As New frmPlus
    If oPlus.Display(_Calculation) = DialogResult.OK Then
      Me._Calculation.Clear()
    End If
  End Sub

  ''' <summary>
  ''' The plus-options menu, the list-view button and its menu item follow the active state
  ''' together.
  ''' </summary>
  Private Sub _HCCPlus_ActiveChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _HCCPlus.ActiveChanged
    mnuPlus.Visible = HCCPlus.Obj.Active
    TBB_ListView.Visible = HCCPlus.Obj.Active
    mnuListView.Visible = HCCPlus.Obj.Active
  End Sub

  Private Sub mnuShoesView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShoesView.Click
    ' On first use wShoesView is Nothing, so ShowForm throws and the Catch creates the form and
    ' gives it the printer; any other failure of ShowForm also leads to a new form.
    Try
      ShowForm(Me.wShoesView)

    Catch
      Me.wShoesView = New frmViewShoes
      Me.wShoesView.Printer = _Printer
      ShowForm(Me.wShoesView)
    End Try

  End Sub

  Private Sub mnuHCCLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHCCLog.Click
    Dim oLog As New HDFrame.frmLog
    ' The log file name ends in the current language's file extension.
    oLog.Display([Global].StartupPath & "Log\Log-HCC" & Language.Obj.FileExtension)
  End Sub

  Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
    New_Project()
  End Sub

  Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
    Dim MyOpenFileDialog As New System.Windows.Forms.OpenFileDialog

    With MyOpenFileDialog
      .Filter = _Filter
      .DefaultExt = _DefaultExt

      ' The unsaved-changes prompt comes before the file dialog, so cancelling it never shows the
      ' dialog.
      If LoadSecurityQuestion() Then

        If .ShowDialog() = DialogResult.OK Then

          LoadFile(.FileName)

        End If
      End If
    End With
  End Sub

  Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
    SaveFile()
  End Sub

  Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
    SaveAsFile()
  End Sub

  ''' <summary>
  ''' Margins go into the dialog and come back out rotated when the page is landscape, so _Printer
  ''' keeps them in portrait terms whatever the orientation.
  ''' </summary>
  Private Sub mnuPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageSetting.Click
    Dim PageSetupDialog1 As New System.Windows.Forms.PageSetupDialog
    PageSetupDialog1.Document = Me.PrintDocument1
    PageSetupDialog1.EnableMetric = True
    If Not Me.PrintDocument1.DefaultPageSettings.Landscape Then
      With PageSetupDialog1.PageSettings.Margins
        ' Stored margins (mm) go to the dialog in hundredths of an inch, e.g. the default left
        ' margin of 25 is passed as 98; EnableMetric lets the dialog show them in mm.
        .Left = _Printer.Margins.Left / 0.254
        .Right = _Printer.Margins.Right / 0.254
        .Top = _Printer.Margins.Top / 0.254
        .Bottom = _Printer.Margins.Bottom / 0.254
      End With
    Else
      With PageSetupDialog1.PageSettings.Margins
        ' Landscape turns the page a quarter turn: the stored top margin becomes the dialog's
        ' left, bottom becomes right, right becomes top and left becomes bottom.
        .Left = _Printer.Margins.Top / 0.254
        .Right = _Printer.Margins.Bottom / 0.254
        .Top = _Printer.Margins.Right / 0.254
        .Bottom = _Printer.Margins.Left / 0.254
      End With
    End If

    If PageSetupDialog1.ShowDialog = DialogResult.OK Then
      If PageSetupDialog1.PageSettings.Landscape Then
        With PageSetupDialog1.PageSettings.Margins
          ' Hundredths of an inch back to millimetres at about 3.9 per mm, e.g. 98 becomes
          ' Round(25.1), which is 25, the stored value it started from.
          _Printer.Margins.Left = CType(System.Math.Round(.Bottom / 3.9), Integer)
          _Printer.Margins.Right = CType(System.Math.Round(.Top / 3.9), Integer)
          _Printer.Margins.Top = CType(System.Math.Round(.Left / 3.9), Integer)
          _Printer.Margins.Bottom = CType(System.Math.Round(.Right / 3.9), Integer)
        End With
      Else
        With PageSetupDialog1.PageSettings.Margins
          _Printer.Margins.Left = CType(System.Math.Round(.Left / 3.9), Integer)
          _Printer.Margins.Right = CType(System.Math.Round(.Right / 3.9), Integer)
          _Printer.Margins.Top = CType(System.Math.Round(.Top / 3.9), Integer)
          _Printer.Margins.Bottom = CType(System.Math.Round(.Bottom / 3.9), Integer)
        End With
      End If
      ' The new margins are applied to the document and the page frame and result pages are set up
      ' again, so the next print uses them.
      _Printer.SetMarginBounds(Me.PrintDocument1)
      _PageFrame.Init(_Printer)
      _PageResult.Init(_Printer, _PageFrame)
    End If
  End Sub

  ''' <summary>
  ''' Existence is checked before the unsaved-changes prompt, so a missing file never leads to a
  ''' save question.
  ''' </summary>
  Private Sub RecentFileList_Click(ByVal FileName As String) Handles RecentFileList.Click
    ' Load the doc
    '========================
    Dim myfile As New System.IO.FileInfo(FileName)
    If myfile.Exists Then
      If LoadSecurityQuestion() Then
        LoadFile(FileName)
      End If
    Else
      MsgBox("Kann die angegebene Datei nicht finden." & Chr(13) & Chr(10) & "Stellen Sie sicher, dass die Datei existiert.", MsgBoxStyle.Critical)
    End If
  End Sub

  Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
    Me.Close()

  End Sub

  ''' <summary>
  ''' Same as F5: one step in the Dock, Hide, Free cycle.
  ''' </summary>
  Private Sub mnuProject_Explorer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProject_Explorer.Click
    FreeHideDock()
  End Sub

  ''' <summary>
  ''' Switches PanelInput between the project form and the input form and selects the project node
  ''' in the explorer when the project form is shown.
  ''' </summary>
  Private Sub mnuProjectEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProjectEdit.Click
    If wProject.Visible = False Then
      wInput.Visible = False
      wProjectExplorer.SetSelectedNode_Project()

      wProject.Visible = True
      mnuProject.Text = "Eingaben"
      mnuProjectEdit.Text = "bearbeiten"

    Else
      wProject.Visible = False
      wInput.Visible = True

      mnuProject.Text = "Projekt"
      mnuProjectEdit.Text = "bearbeiten"
    End If

  End Sub
#End Region

#Region "Menu Help"

  Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

    Try
      System.Windows.Forms.Help.ShowHelp(Me, Me._Language.HelpFile)
    Catch ex As Exception
      MessageBox.Show(ex.Message, Me._Language.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

#End Region

#Region "Personen Kontaktieren und infos"

  Private Sub mnuContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContact.Click
    Dim Dialog As frmContact
    Dialog = New frmContact
    Dialog.ShowDialog()

  End Sub

  Private Sub mnuEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEMail.Click
    System.Diagnostics.Process.Start("mailto:support@column-software.example?subject=" & System.Windows.Forms.Application.ProductName)

  End Sub

  Private Sub mnuWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeb.Click
    System.Diagnostics.Process.Start("www.column-software.example")
  End Sub


  Private Sub mnuInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfo.Click

    Dim Dialog As frmAbout
    Dialog = New frmAbout
    Dialog.ShowDialog()
  End Sub

#End Region

#Region " Toolbar "

  ''' <summary>
  ''' Tags are compared as strings, and a button whose tag matches none of them does nothing.
  ''' </summary>
  Private Sub MainToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
    Dim tag As Object = e.Button.Tag


    If tag = "New" Then
      Call mnuNew_Click(sender, e)
    ElseIf tag = "Open" Then
      Call mnuOpen_Click(sender, e)
    ElseIf tag = "Save" Then
      Call mnuSave_Click(sender, e)

    ElseIf tag = "Print" Then
      Call mnuPrint_Click(sender, e)
    ElseIf tag = "Preview" Then
      Call mnuPageView_Click(sender, e)

    ElseIf tag = "PExplorer" Then
      Call mnuProject_Explorer_Click(sender, e)
    ElseIf tag = "Status" Then
      Call mnuStatus_Click(sender, e)
    ElseIf tag = "ListView" Then
      Call mnuListView_Click(sender, e)
    ElseIf tag = "GeoView" Then
      Call mnuGeoView_Click(sender, e)

    ElseIf tag = "ResultView" Then
      Call mnuResultView_Click(sender, e)
    ElseIf tag = "ViewEdit" Then
      Call mnuViewEdit_Click(sender, e)
    ElseIf tag = "PartsList" Then
      ' PerformClick raises mnuSListe.Click, so the parts list runs through the same handler as
      ' its menu item.
      Call Me.mnuSListe.PerformClick()

    End If
  End Sub

#End Region

#Region "Printing Custom Procedures"
  ''' <summary>
  ''' Runs once per print or preview job, before any page: it resets the extra header text and sets
  ''' MaximumPage to 1 until PrintPage learns the real count.
  ''' </summary>
  Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    _PageFrame.AddInfo = ""
    _PageFrame.ColorBlackWhite = _PageResult.PrintOptions.ColorBlackWhite
    ' Each active calculation mode adds its tag to the page frame's extra info, e.g. both modes
    ' give "<TELRARIA><Design values>".
    If _Calculation.HCC_TELRARIA = 1 Then _PageFrame.AddInfo &= "<TELRARIA>"
    If _Calculation.CalWithDesignValues = True Then _PageFrame.AddInfo &= "<Design values>"

    PrintDocument1.DocumentName = "HCC (DALNONO-LANLADEX)"
    ' Resultats aktualisieren
    wInput.RefreshValues()
    PrintDocument1.PrinterSettings.MaximumPage = 1

  End Sub

  ''' <summary>
  ''' Draws page _PageFrame.Page and then moves it on. With AllPages and three pages: page 1 sets
  ''' MaximumPage to 3 and 1 &lt; 3 asks for more; page 2 the same; page 3 stops because 3 &lt; 3 is
  ''' false.
  ''' </summary>
  Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
    Dim k As Integer
    Dim kk As System.Drawing.Printing.PrintRange
    Try
      kk = e.PageSettings.PrinterSettings.PrintRange
      Select Case kk
        Case Printing.PrintRange.SomePages
          ' With Selection k stays 0, since no branch sets it.
          k = (_PageFrame.Page)
        Case Printing.PrintRange.AllPages
          k = (_PageFrame.Page)
        Case Printing.PrintRange.Selection
      End Select
      'Ausdruck des Frames
      Select Case _PageResult.PageType
        Case PageResult.ePageTape.Result
          ' Result pages show the current element's position in the header; the parts list shows
          ' its text from _txtPlist.
          _PageFrame.Draw(e.Graphics, k.ToString, CType(wInput.LocalData, HDFrame.Data.DataElement).Position)
        Case PageResult.ePageTape.PartsList
          _PageFrame.Draw(e.Graphics, k.ToString, _txtPlist(6))
      End Select
      'Inhalt drucken
      _PageResult.Draw(e.Graphics, k)
      ' The page count is only known once _PageResult has drawn, so it is refreshed after each
      ' page and the AllPages test below uses it.
      Me.PrintDocument1.PrinterSettings.MaximumPage = _PageResult.Count
      Select Case kk
        Case Printing.PrintRange.SomePages
          e.HasMorePages = k < e.PageSettings.PrinterSettings.ToPage
        Case Printing.PrintRange.AllPages
          e.HasMorePages = _PageFrame.Page < e.PageSettings.PrinterSettings.MaximumPage
        Case Printing.PrintRange.Selection
      End Select
      _PageFrame.Page += 1
    Catch ex As Exception
      MessageBox.Show(ex.Message, _Language.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Try
  End Sub

  ''' <summary>
  ''' Resets the page so the next job starts at page 1.
  ''' </summary>
  Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
    _PageFrame.Page = 1
  End Sub
#End Region
#Region "Project Data"

  ''' <summary>
  ''' Handles both forms: only a change made in the project form is copied into the input form,
  ''' which then recalculates its values; the status bar shows the norm of the input form either
  ''' way.
  ''' </summary>
  Private Sub wProject_NormChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles wProject.NormChanged, wInput.NormChanged
    'input changed from main project form
    If TypeOf (sender) Is frmProject Then
      If wInput.Norm <> wProject.Norm Then
        wInput.Norm = wProject.Norm
        wInput.RefreshValues()
      End If
    End If
    'update statusbar norm icon
    Select Case wInput.Norm
      Case Data_Element.eNorm.DIN
        Me.StatusBarPanel_NORM.Text = "DIN 1045-1"
      Case Data_Element.eNorm.EC2_GER
        Me.StatusBarPanel_NORM.Text = "EC 2 - D"
      Case Data_Element.eNorm.EC2_ITA
        Me.StatusBarPanel_NORM.Text = "EC 2 - ITA"
    End Select
  End Sub
#End Region
#Region "Controls"

  ''' <summary>
  ''' Acts only when the requested state differs from the sketch panel's: hiding gives the input
  ''' panel the full width right of its left edge, showing restores the default width and the output
  ''' and sketch panels.
  ''' </summary>
  Private Sub wInput_ChangedVisible(ByVal sender As Object, ByVal Visible As Boolean) Handles wInput.ChangedVisible, wProject.ChangedVisible
    If Not Me.PanelSkizze.Visible = Visible Then
      If Visible Then
        Me.PanelSkizze.Visible = True
        Me.PanelOutput.Visible = True
        Me.PanelInput.Width = PanelInputDefaultWidth
      Else
        Me.PanelSkizze.Visible = False
        Me.PanelOutput.Visible = False
        Me.PanelInput.Width = Me.ClientSize.Width - Me.PanelInput.Left
      End If
    End If
  End Sub
#End Region

#Region " events from Calculation "
  ''' <summary>
  ''' Printing stays disabled until a calculation succeeds and IsCalculated enables it again.
  ''' </summary>
  Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
    TBB_Print.Enabled = False
    TBB_Preview.Enabled = False
    mnuPageView.Enabled = False
    mnuPrint.Enabled = False
  End Sub

  Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
    ' Printing is allowed after a successful calculation with a clean message list, or always when
    ' the plus features are active and allow it.
    If (_Calculation.Ok And _Calculation.msgList.IsSuccessful) _
      Or (HCCPlus.Obj.Active And HCCPlus.Obj.PrintAlwaysAllowed) Then
      ' Not of a valid printer gives True, CInt gives -1, and 1 And -1 is 1, so enabled; with an
      ' invalid printer CInt(False) is 0 and the control stays disabled.
      TBB_Print.Enabled = (1 And CInt(Not _Printer.InvalidPrinterException))
      TBB_Preview.Enabled = (1 And CInt(Not _Printer.InvalidPrinterException))
      mnuPageView.Enabled = (1 And CInt(Not _Printer.InvalidPrinterException))
      mnuPrint.Enabled = (1 And CInt(Not _Printer.InvalidPrinterException))

    End If

  End Sub

  Private Sub _Calculation_TSF_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.TSF_Changed
    StatusBarPanel_TSF.Text = _Calculation.CharacteristicFactor.ToString("0.00")
  End Sub

  Private Sub _Calculation_HCC_TELRARIA_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.HCC_TELRARIA_Changed
    If _Calculation.HCC_TELRARIA = 0 Then
      StatusBarPanel_HCCPEIKO.Text = "HCC"
    Else
      StatusBarPanel_HCCPEIKO.Text = "TELRARIA"
    End If
  End Sub

  Private Sub _Calculation_CalWithDesignValues_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.CalWithDesignValues_Changed
    If _Calculation.CalWithDesignValues = True Then
      StatusBarPanel_CalWithDesignValues.Text = "Design"
    Else
      StatusBarPanel_CalWithDesignValues.Text = "chara."
    End If
  End Sub

  Private Sub _Calculation_CalLinear_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.CalLinear_Changed
    If _Calculation.CalLinear = 1 Then
      StatusBarPanel_CalLinear.Text = "Lin."
    Else
      StatusBarPanel_CalLinear.Text = "NL"
    End If

  End Sub

#End Region

#Region " events from _Data "

  Private Sub _Data_SelectedElementTypeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Data.SelectedElementTypeChanged
    ' Chooses the form that fills the input panel from the selected element's type: project,
    ' component, or the input form for anything else.
    If TypeOf (_Data.SelectedElement) Is HDFrame.Data.StructureProject Then
      'acitvate Project-View
      wProject.Norm = wInput.Norm
      _Data.ActivateForm(wProject)

    ElseIf TypeOf (_Data.SelectedElement) Is HDFrame.Data.StructureComponent Then
      'activate component view
      _Data.ActivateForm(wComponent)
    Else
      'activate input view
      _Data.ActivateForm(wInput)

    End If

  End Sub

#End Region

  ''' <summary>
  ''' Setting Dock first makes the next FreeHideDock step hide the panel, whatever state the
  ''' explorer was in.
  ''' </summary>
  Private Sub ProjectManagementCloseLabel_CloseClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectManagementCloseLabel.CloseClicked
    Me.MyState = EWindowState.Dock
    FreeHideDock()
  End Sub

  ''' <summary>
  ''' Page setup is offered only while the printer is valid; the check runs each time the File menu
  ''' opens.
  ''' </summary>
  Private Sub mnuFile_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile.Popup
    mnuPageSetting.Enabled = Not _Printer.InvalidPrinterException
  End Sub

  Private Sub mnuRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegistration.Click
    Dim frm As frmSplashRegistration

    frm = New frmSplashRegistration
    frm.SetLanguage()
    frm.ShowDialog()
  End Sub
End Class
End Namespace
