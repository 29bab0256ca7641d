Public Class MainWindowTests
  <Fact>
  Public Sub MainWindowOpensBehindTheLicenceCheckWithItsPanesDocked()
    ' On the UI thread: Mono routes a window's events to the thread that made it.
    OnUi(Sub()
           Dim f As frmMain = AppHost.MainWindow()
           Assert.True(f.Visible)
           Assert.Same(f.PanelInput, Field(Of frmInput)(f, "wInput").Parent)
           Assert.Same(f.PanelSkizze, Field(Of frmSkizze)(f, "wSkizze").Parent)
           Assert.Same(f.PanelOutput, Field(Of frmResult)(f, "wResult").Parent)
           Assert.Same(f.PanelMessage, Field(Of frmMessage)(f, "wMessage").Parent)
         End Sub)
  End Sub
End Class
