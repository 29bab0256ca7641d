''' <summary>The program's own start, in a process of its own: Sub Main, the splash, the licence check.</summary>
Public Class StartTests
  ''' <summary>
  ''' The child process (mono HCC.Tests.exe): starts the program as its Sub Main does and, once the
  ''' splash shows (the licence stand-in refuses, so its registration panel is up), presses Abbrechen.
  ''' </summary>
  <STAThread()>
  Public Shared Sub Main()
    Dim t As New Timer With {.Interval = 200, .Enabled = True}
    AddHandler t.Tick, Sub()
                         Dim s As frmSplash = Application.OpenForms.OfType(Of frmSplash).FirstOrDefault
                         If s Is Nothing OrElse Not s.Visible Then Return
                         t.Stop()
                         CType(s.Controls.Find("CancelBtn", True)(0), Button).PerformClick()
                       End Sub
    [Global].Main()
  End Sub

  <Fact>
  Public Sub AbbrechenOnTheSplashEndsTheProgramCleanly()
    Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HCC.Tests.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True}
    ' settings of its own: a first start
    psi.EnvironmentVariables("HOME") = IO.Path.Combine(IO.Path.GetTempPath, "hcc-start-" & Process.GetCurrentProcess.Id)
    psi.EnvironmentVariables("XDG_CONFIG_HOME") = IO.Path.Combine(psi.EnvironmentVariables("HOME"), ".config")
    Using p As Process = Process.Start(psi)
      Dim err As Threading.Tasks.Task(Of String) = p.StandardError.ReadToEndAsync
      Dim ended As Boolean = p.WaitForExit(60000)
      If Not ended Then p.Kill()
      Assert.True(ended)
      Assert.DoesNotContain("overflow", err.Result)
      Assert.DoesNotContain("Exception", err.Result)
      Assert.Equal(0, p.ExitCode)
    End Using
  End Sub
End Class
