Imports System.ComponentModel
Imports HDFrame

''' <summary>The jobs of the HDFrame stand-in, part 1: languages, settings, licence, menus, formulas.</summary>
Public Class FrameworkTests

  ''' <summary>
  ''' Restores German, with True as the second argument. Tests that switch the language call this in
  ''' Finally, so later tests can compare against German texts.
  ''' </summary>
  Private Shared Sub German()
    Language.Obj.SetLanguage(Language.eLanguage.ger, True)
  End Sub

  <Fact>
  Public Sub SplashOffersTheLanguagesWithFilesAndTheChosenOneLabelsTheMainWindow()
    ' The splash dialog's language combo decides the language of the main window, which is already
    ' open. The Finally block makes sure a failed assert cannot leave English behind.
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Try
             Dim s As New frmSplash
             s.Show()
             ' The items come in this order, so index 1 is English.
             Assert.Equal({"Deutsch", "English"}, s.ImageCombo1.Items.Cast(Of Object).Select(Function(i) i.ToString))
             s.ImageCombo1.SelectedIndex = 1
             s.close_Form()   ' returns once Start is pressed (the host presses it)
             ' The main window was not recreated, so its English File menu shows that the choice
             ' reaches forms that are already open.
             Assert.Equal("&File", f.mnuFile.Text)
           Finally
             German()
           End Try
           ' Checked after Finally to prove that German() relabels the same menu again.
           Assert.Equal("&Datei", f.mnuFile.Text)
         End Sub)
  End Sub

  <Fact>
  Public Sub OptionsSwitchesTheLanguageAtOnceInEveryOpenForm()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim caption As String = Nothing
           ' The handler acts only on the first options dialog; the caption guard lets any later
           ' dialog through. The caption is read after the language is switched, so "Options"
           ' shows that the dialog relabels itself at once.
           OnDialog = Function(d As Form)
                        If TypeOf d IsNot frmOptions OrElse caption IsNot Nothing Then Return False
                        CType(d, frmOptions).ImageComboLanguage.SelectedIndex = 1
                        caption = d.Text
                        Return True
                      End Function
           Try
             Click(f.mnuOptions)
             Assert.Equal("Options", caption)
             ' Both the main menu and the private messages window are in English, which covers
             ' more than the form that made the change.
             Assert.Equal("&File", f.mnuFile.Text)
             Assert.Equal("Messages", Field(Of frmMessage)(f, "wMessage").Text)
           Finally
             German()
           End Try
         End Sub)
  End Sub

  <Fact>
  Public Sub RefusedLicenceKeepsTheSplashPanelAndTheMenuDialogRefusesToo()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           German()
           ' The same refusal text is expected from the splash panel and from the menu dialog.
           Const refused As String = "Der Registrierungsschlüssel ist ungültig."
           Dim s As New frmSplash
           s.Show()
           Dim r As frmSplashRegistration = Field(Of frmSplashRegistration)(s, "SplashRegistration")
           ' The request key is four groups of four uppercase hex digits joined by hyphens.
           Assert.Matches("^[0-9A-F]{4}(-[0-9A-F]{4}){3}$", r.RequestKeyTextBox.Text)
           ' The key is well formed but not accepted, so exactly one refusal message must be
           ' recorded.
           r.AnswerKeyTextBox.Text = "1234-5678-9ABC-DEF0"
           r.UnLockButton.PerformClick()
           Assert.Equal({refused}, Shown)
           ' After a refusal the registration panel stays visible and Button1 stays hidden, so the
           ' program cannot be started.
           Assert.True(s.RegistrationPanel.Visible)
           Assert.False(s.Button1.Visible)
           s.close_Form()

           ' Cleared so the menu part below counts only its own messages.
           Shown.Clear()
           Dim done As Boolean = False
           OnDialog = Function(d As Form)
                        ' Handles only the first registration dialog; done keeps a later one from
                        ' being filled again.
                        If TypeOf d IsNot frmSplashRegistration OrElse done Then Return False
                        done = True
                        Dim m As frmSplashRegistration = CType(d, frmSplashRegistration)
                        ' This key has only two groups, yet the message expected below is the same
                        ' refusal text.
                        m.AnswerKeyTextBox.Text = "AAAA-BBBB"
                        m.UnLockButton.PerformClick()
                        m.CancelBtn.PerformClick()   ' as a dialog, Cancel closes only the dialog
                        Return False
                      End Function
           Click(f.mnuRegistration)
           Assert.True(done)
           Assert.Equal({refused}, Shown)
           ' The main window stays visible after the dialog's Cancel.
           Assert.True(f.Visible)
           ' Neither refusal stored an answer key in the settings.
           Assert.Equal("", CStr(Setting.GetValue("ProductKey", "AnswerKey", "")))
         End Sub)
  End Sub

  <Fact>
  Public Sub RecentFileEntryOpensItsFile()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim data As SolutionData = Field(Of SolutionData)(f, "_Data")
           ' A GUID in the name keeps repeated runs from sharing a file.
           Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "recent-" & Guid.NewGuid.ToString("N") & ".HCC")
           data.FileName = file
           data.Save()
           ' The saved project number is remembered, then the file name is cleared and the number
           ' changed, so both must come back from the file when it is reopened.
           Dim saved As String = data.Project.PrNr
           Field(Of RecentFile_List)(f, "RecentFileList").Add(file)
           data.FileName = ""
           data.Project.PrNr = saved & "-changed"
           Answers.Enqueue(DialogResult.No)   ' do not save the changed data
           ' The newest entry of the recent list carries the mnemonic "&1 " before the full path.
           Click(f.mnuFile.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = "&1 " & file))
           Assert.Equal(file, data.FileName)
           Assert.Equal(saved, data.Project.PrNr)
           ' The window title ends with a comma, a space and the bare file name.
           Assert.EndsWith(", " & IO.Path.GetFileName(file), f.Text)
         End Sub)
  End Sub

  <Fact>
  Public Sub MainWindowBoundsAndLanguageComeBackFromTheSettingsFile()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Try
             ' Normal state makes the assigned bounds the window's actual bounds.
             f.WindowState = FormWindowState.Normal
             f.Bounds = New Rectangle(70, 50, 990, 710)
             Language.Obj.SetLanguage(Language.eLanguage.eng, False)
             Invoke(f, "Save_Setting")
             Assert.True(IO.File.Exists(Setting.DefaultFile))
             ' Bounds and language are changed after saving, so the asserts after Load_Setting can
             ' only pass if both are read back from the settings file.
             f.Bounds = New Rectangle(0, 0, 900, 650)
             Language.Obj.SetLanguage(Language.eLanguage.ger, False)
             Setting.SetValue("MainForm", "Width", "1")   ' not saved: Load_Setting reads the file
             Invoke(f, "Load_Setting")
             Assert.Equal(New Rectangle(70, 50, 990, 710), f.Bounds)
             Assert.Equal(Language.eLanguage.eng, CType(Language.Obj.NationalLanguage, Language.eLanguage))
           Finally
             German()
           End Try
         End Sub)
  End Sub

  <Fact>
  Public Sub HccLogShowsTheLogFileAndAboutListsTheLinkedAssemblies()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           ' German is set so the log shown is the German one, Log-HCC.ger.
           German()
           Dim log As String = Nothing
           Dim assemblies As New List(Of String)
           OnDialog = Function(d As Form)
                        ' Each branch handles its dialog type once. The About dialog is marked
                        ' through its Tag, and its BtnInfo opens the linked-assemblies dialog from
                        ' inside it.
                        If TypeOf d Is frmLog AndAlso log Is Nothing Then
                          log = CType(d, frmLog).TextBoxLog.Text
                          Return True
                        ElseIf TypeOf d Is frmAbout AndAlso d.Tag Is Nothing Then
                          d.Tag = True
                          CType(d, frmAbout).BtnInfo.PerformClick()
                          Return True
                        ElseIf TypeOf d Is frmLinkedAssemblies AndAlso assemblies.Count = 0 Then
                          assemblies.AddRange(CType(d, frmLinkedAssemblies).ListViewAssemblies.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                          Return True
                        End If
                        Return False
                      End Function
           Click(f.mnuHCCLog)
           ' Carriage returns are removed on both sides, so the text box and the file compare
           ' equal whatever line endings either uses.
           Dim expected As String = IO.File.ReadAllText(IO.Path.Combine(Folder, "Log", "Log-HCC.ger"))
           Assert.Equal(expected.Replace(vbCr, ""), log.Replace(vbCr, ""))
           Click(f.mnuInfo)
           Assert.Contains("HCC", assemblies)
           Assert.Contains("HDFrame", assemblies)
         End Sub)
  End Sub

  <Fact>
  Public Sub F9InTheLoadTableEvaluatesTheCellFormulaOrShowsItsError()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           German()
           Dim inp As frmInput = Field(Of frmInput)(f, "wInput")
           ' Opens the input window through Project Edit if an earlier test left it hidden.
           If Not inp.Visible Then Click(f.mnuProjectEdit)
           inp.TabControl1.SelectedTab = inp.TabPage3   ' "Last E"
           Dim grid As DataGrid = Field(Of frmTableInput)(inp, "wTableInput").DataGrid_LoadTable
           grid.CurrentCell = New DataGridCell(0, 1)   ' N of the first load case
           ' Pumping messages lets the grid set up its edit box for the chosen cell before text is
           ' typed into it.
           Pump()
           Dim cell As TextBox = CType(grid.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn).TextBox
           cell.Text = "2*(3+4)"
           ' F9 goes straight to the column's edit box and replaces the formula with its value:
           ' 2*(3+4) = 14.
           Invoke(cell, "OnKeyDown", New KeyEventArgs(Keys.F9))
           Assert.Equal("14", cell.Text)
           ' Leaving the cell commits the edit, so the first load case now holds N = 14.
           grid.CurrentCell = New DataGridCell(0, 2)
           Assert.Equal(14.0, Field(Of Data_Element)(inp, "_DataElement").Loads.Item(0).N)
           grid.CurrentCell = New DataGridCell(0, 1)
           ' The closing bracket is missing, so the message is the error text, " : " and the
           ' formula in quotes.
           cell.Text = "2*(3+4"
           Invoke(cell, "OnKeyDown", New KeyEventArgs(Keys.F9))
           Assert.Equal({"Klammern stimmen nicht überein : ""2*(3+4"""}, Shown)
         End Sub)
  End Sub

  <Fact>
  Public Sub FormulaParserComputesByPrecedenceAndNamesEachErrorKind()
    OnUi(Sub()
           AppHost.MainWindow()
           German()
           Dim p As ADFormularParser = ADFormularParser.Obj
           ' Traced with a German decimal comma: 1,5 = 1.5; 3^2 = 9; 2*9 = 18; 18/(4-1) = 6; 1.5 +
           ' 6 = 7.5; minus -2 adds 2, giving 9.5. This shows ^ binding before * and /, and the
           ' unary minus.
           p.Formular = "1,5 + 2*3^2/(4-1) - -2"
           Assert.False(p.IsError)
           Assert.Equal(9.5, p.Result, 9)
           ' The bad formulas are ordered so that bad(k) raises the message ErrorExceptionText(k),
           ' shown as that text, " : " and the formula in quotes.
           Dim bad() As String = {"3+", "1/(2-2)", "(1+2))", "2a"}
           For k As Integer = 0 To 3
             Shown.Clear()
             p.Formular = bad(k)
             Assert.True(p.IsError, bad(k))
             Assert.Equal(p.ErrorExceptionText(k) & " : """ & bad(k) & """", Shown.Single)
           Next
           Assert.Equal("Ungültiges Zeichen in der Formel", p.ErrorExceptionText(3))
           ' A valid formula after the errors clears IsError, so an error does not stick to the
           ' parser.
           p.Formular = "2^3"
           Assert.False(p.IsError)
           Assert.Equal(8.0, p.Result)
         End Sub)
  End Sub

  <Fact>
  Public Sub NumEditRefusesOutOfRangeAndNonNumericInputAndKeepsTheLastGoodValue()
    OnUi(Sub()
           Dim inp As frmInput = Field(Of frmInput)(AppHost.MainWindow(), "wInput")
           ' Imitates a user: enter the box, type, then validate, which is where input is refused
           ' or accepted.
           Dim typeIn = Sub(box As NumEdit, text As String)
                          Invoke(box, "OnEnter", EventArgs.Empty)
                          box.Text = text
                          Invoke(box, "OnValidating", New CancelEventArgs)
                        End Sub
           inp.a_NumEdit.Value = "0,4"   ' Distance 0..5 m
           ' These inputs are not a number, above the 5 m limit, below 0 and empty; each is
           ' refused and 0.4 stays.
           For Each bad As String In {"abc", "7", "-0.1", ""}
             typeIn(inp.a_NumEdit, bad)
             Assert.Equal("0.4", inp.a_NumEdit.Value)
           Next
           typeIn(inp.a_NumEdit, "0.45")
           ' After a good entry, that entry (0.45) becomes the value kept on refusal.
           typeIn(inp.a_NumEdit, "x")
           Assert.Equal("0.45", inp.a_NumEdit.Value)
           inp.Anz_NumEdit.Value = "2"    ' Anzahl, whole numbers 0..5000
           ' 2.5 is refused because this box takes whole numbers only.
           typeIn(inp.Anz_NumEdit, "2.5")
           Assert.Equal("2", inp.Anz_NumEdit.Value)
           typeIn(inp.Anz_NumEdit, "3")
           Assert.Equal("3", inp.Anz_NumEdit.Value)
         End Sub)
  End Sub

  <Fact>
  Public Sub RecentFileListKeepsFiveNewestFirstWithoutDuplicatesAcrossARestart()
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Dim list As RecentFile_List = Field(Of RecentFile_List)(f, "RecentFileList")
           ' Six paths with room for five push p1 out. Adding p4 again moves it to the front
           ' instead of listing it twice.
           For i As Integer = 1 To 6
             list.Add("/tmp/p" & i & ".HCC")
           Next
           list.Add("/tmp/p4.HCC")
           Dim expected() As String = {"&1 /tmp/p4.HCC", "&2 /tmp/p6.HCC", "&3 /tmp/p5.HCC", "&4 /tmp/p3.HCC", "&5 /tmp/p2.HCC"}
           ' Only entries that start with "&" and hold " /tmp/p" are compared, so the other File
           ' items do not count.
           Dim entries = Function(m As MenuItem) m.MenuItems.Cast(Of MenuItem).Select(Function(i) i.Text).Where(Function(t) t.StartsWith("&") AndAlso t.Contains(" /tmp/p")).ToArray
           Assert.Equal(expected, entries(f.mnuFile))
           ' The list is written into the settings, saved, then reloaded from the file, so the new
           ' list below reads only what was stored.
           list.Save()
           Setting.Save()
           Setting.Load("", "Default")
           Dim menu As New MenuItem("File", {New MenuItem("Print"), New MenuItem("-"), New MenuItem("Close")})
           ' A fresh list on a separate menu, anchored after its first item, with room for five
           ' entries under the key Recent_File_List.
           Dim again As New RecentFile_List(menu, menu.MenuItems(0), 5, "Recent_File_List")
           Assert.Equal(expected, entries(menu))
           ' The entries go between Print and Close; the menu's first and last items stay where
           ' they were.
           Assert.Equal("Print", menu.MenuItems(0).Text)
           Assert.Equal("Close", menu.MenuItems(menu.MenuItems.Count - 1).Text)
         End Sub)
  End Sub

  <Fact>
  Public Sub SettingKeepsSpecialCharactersAndADamagedFileGivesTheDefaults()
    OnUi(Sub()
           AppHost.MainWindow()
           ' The current user and, once saved, the whole file are kept so Finally can put both
           ' back.
           Dim user As String = CStr(Setting.GetValue("Options", "User_1", ""))
           Dim good As String = Nothing
           Try
             ' Ampersand, angle brackets and umlauts must survive writing to and reading from the
             ' settings file.
             Setting.SetValue("Options", "User_1", "Müller & Söhne <Ing.>")
             Setting.Save()
             good = IO.File.ReadAllText(Setting.DefaultFile)
             Setting.Load("", "Default")
             Assert.Equal("Müller & Söhne <Ing.>", Setting.GetValue("Options", "User_1", ""))
             ' A missing key returns the given default.
             Assert.Equal(7, Setting.GetValue("Options", "NoSuchKey", 7))
             ' The elements are left unclosed; loading this damaged file must fall back to
             ' defaults, so User_1 reads empty.
             IO.File.WriteAllText(Setting.DefaultFile, "<Settings><Profile name=""Default"">")
             Setting.Load("", "Default")
             Assert.Equal("", Setting.GetValue("Options", "User_1", ""))
           Finally
             ' The file is restored before reloading so the original settings come back, and then
             ' the user value is saved again.
             If good IsNot Nothing Then IO.File.WriteAllText(Setting.DefaultFile, good)
             Setting.Load("", "Default")
             Setting.SetValue("Options", "User_1", user)
             Setting.Save()
           End Try
         End Sub)
  End Sub

End Class
