Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program the way Sub Main does, behind its licence check: the licence stand-in
''' refuses, so the splash keeps Start hidden and shows its registration panel; the test presses
''' Start itself. Message boxes and other modal dialogs are answered by a timer, and their texts are
''' kept in Shown. All of it runs on one UI thread of its own: the tests hand their bodies to OnUi.
''' </summary>
Friend Module AppHost
  Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
  ''' <summary>Texts of the message boxes shown since the last Reset, in order.</summary>
  Public ReadOnly Shown As New List(Of String)
  ''' <summary>The answers the next message boxes get; OK (or the first button) when empty.</summary>
  Public ReadOnly Answers As New Queue(Of DialogResult)
  ''' <summary>Called with each other modal form while it is shown; closes it when it returns True.</summary>
  Public OnDialog As Func(Of Form, Boolean)

  ''' <summary>Where the printer's stand-in (README) writes each job as a PDF: ~/PDF, read before HOME is changed.</summary>
  Public ReadOnly PdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

  Private WithEvents _Watch As Timer
  ''' <summary>The dialogs answered already: each gets one answer, even before its answer has run.</summary>
  Private ReadOnly _Answered As New HashSet(Of Form)
  Private _Main As frmMain
  Private ReadOnly _Work As New Concurrent.BlockingCollection(Of Action)
  Private _Stuck As Boolean
  Private _Stop As Boolean

  Sub New()
    Dim home As String = IO.Path.Combine(IO.Path.GetTempPath, "hcc-tests-" & Process.GetCurrentProcess.Id)
    Environment.SetEnvironmentVariable("HOME", home)
    Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(home, ".config"))
    [Global].StartupPath = Folder.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar
    Dim ui As New Threading.Thread(AddressOf UiLoop) With {.IsBackground = True}
    ui.SetApartmentState(Threading.ApartmentState.STA)
    ui.Start()
    ' The loop stops before the runtime or the runner's test domain goes down, so no paint is cut
    ' off inside the graphics library and the domain can unload.
    Dim halt As EventHandler = Sub()
                                 _Stop = True
                                 ui.Join(5000)
                               End Sub
    AddHandler AppDomain.CurrentDomain.ProcessExit, halt
    AddHandler AppDomain.CurrentDomain.DomainUnload, halt
  End Sub

  Private Sub UiLoop()
    _Watch = New Timer With {.Interval = 100}
    _Watch.Start()
    Do
      Dim work As Action = Nothing
      If _Work.TryTake(work, 10) Then work() Else Application.DoEvents()
    Loop Until _Stop
  End Sub

  ''' <summary>Runs a test's body on the UI thread and hands its failure back.</summary>
  Public Sub OnUi(ByVal body As Action)
    If _Stuck Then Throw New TimeoutException("The UI thread is still stuck in an earlier test.")
    Dim failure As Exception = Nothing
    Dim done As New Threading.ManualResetEventSlim
    _Work.Add(Sub()
                Try
                  body()
                Catch ex As Exception
                  failure = ex
                End Try
                done.Set()
              End Sub)
    _Stuck = Not done.Wait(TimeSpan.FromMinutes(3))
    If _Stuck Then Throw New TimeoutException("The UI thread did not finish the test. Open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).Select(Function(x) x.GetType.Name & " """ & x.Text & """")))
    If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
  End Sub

  ''' <summary>The main window, opened once and shared by the tests, as the program has one.</summary>
  Public Function MainWindow() As frmMain
    If _Main Is Nothing OrElse _Main.IsDisposed Then
      _Main = New frmMain
      _Main.Show()
      Pump()
    End If
    Reset()
    Return _Main
  End Function

  Public Sub Reset()
    Shown.Clear()
    Answers.Clear()
    OnDialog = Nothing
  End Sub

  ''' <summary>Lets the message loop run for the given time.</summary>
  Public Sub Pump(Optional ByVal ms As Integer = 300)
    Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
    Do
      Application.DoEvents()
      Threading.Thread.Sleep(10)
    Loop While DateTime.Now < until
  End Sub

  ''' <summary>Reads a field of an object, private ones and WithEvents ones too.</summary>
  Public Function Field(Of T)(ByVal o As Object, ByVal name As String) As T
    Const all As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Dim fld As FieldInfo = If(o.GetType.GetField(name, all), o.GetType.GetField("_" & name, all))
    Return CType(fld.GetValue(o), T)
  End Function

  ''' <summary>Calls a method of an object, private ones too, e.g. a button's Click handler.</summary>
  Public Function Invoke(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
    Return o.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
  End Function

  ''' <summary>Clicks a menu item through its Click handlers, as the user does.</summary>
  Public Sub Click(ByVal item As MenuItem)
    item.PerformClick()
    Pump()
  End Sub

  ''' <summary>Presses a toolbar button, as the user does.</summary>
  Public Sub Press(ByVal bar As ToolBar, ByVal button As ToolBarButton)
    Invoke(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
  End Sub

  ''' <summary>Presses the print button (tagged 0) of a print preview dialog.</summary>
  Public Sub PressPrint(ByVal preview As Form)
    Dim bar As ToolBar = preview.Controls.OfType(Of ToolBar).Single
    Press(bar, bar.Buttons.Cast(Of ToolBarButton).First(Function(b) Equals(b.Tag, 0)))
  End Sub

  ''' <summary>Waits for the first PDF the printer writes after the given time and gives its text.</summary>
  Public Function PrintedText(ByVal since As DateTime) As String
    Dim pdf As IO.FileInfo = Nothing, size As Long = -1
    For i As Integer = 1 To 120
      Pump(500)
      If Not IO.Directory.Exists(PdfFolder) Then Continue For
      pdf = New IO.DirectoryInfo(PdfFolder).GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= since).OrderBy(Function(x) x.LastWriteTime).FirstOrDefault
      If pdf IsNot Nothing AndAlso pdf.Length > 0 AndAlso pdf.Length = size Then Exit For
      If pdf IsNot Nothing Then size = pdf.Length
    Next
    Assert.NotNull(pdf)
    Using p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
      Return p.StandardOutput.ReadToEnd
    End Using
  End Function

  Private Sub _Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Watch.Tick
    _Answered.RemoveWhere(Function(x) Not x.Visible)
    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
      If Not f.Visible OrElse Not _Answered.Add(f) Then Continue For
      If TypeOf f Is frmSplash Then
        ' The licence stand-in refuses, so Start is hidden: the test presses it itself. Each answer
        ' is posted, so that a dialog it opens does not stop this timer.
        f.BeginInvoke(New Action(Sub() Invoke(f, "Button1_Click", f, EventArgs.Empty)))
      ElseIf f.GetType.Name = "MessageBoxForm" Then
        Shown.Add(MessageText(f))
        Dim answer As DialogResult = If(Answers.Count > 0, Answers.Dequeue, DialogResult.OK)
        ' Mono's buttons are known by their text ("No" there carries DialogResult Cancel)
        Dim button As Button = If(f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = answer.ToString), f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = answer))
        If button Is Nothing Then button = f.Controls.OfType(Of Button).First
        f.BeginInvoke(New Action(Sub() If f.Visible Then button.PerformClick()))
      ElseIf f.Modal AndAlso OnDialog IsNot Nothing Then
        Dim handler As Func(Of Form, Boolean) = OnDialog
        f.BeginInvoke(New Action(Sub()
                                   If Not f.Visible Then Return
                                   If handler(f) Then f.Close() Else _Answered.Remove(f)
                                 End Sub))
      Else
        _Answered.Remove(f)
      End If
    Next
  End Sub

  Private Function MessageText(ByVal f As Form) As String
    Dim fld As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
    Return If(fld Is Nothing, f.Text, CStr(fld.GetValue(f)))
  End Function
End Module
