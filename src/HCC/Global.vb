Imports HCCLib
Imports HCC.ExceptionHandling
Imports HDFrame

Namespace HCC
Public Class [Global]
  Public Shared Version As String = "1.35"
#If Not (TotalSim) Then
  ''' <summary>
  ''' Ends with the path separator so a file name can be appended directly.
  ''' </summary>
  Public Shared StartupPath As String = Application.StartupPath & IO.Path.DirectorySeparatorChar
#End If

  ' The main entry point for the application.
  <STAThread()> _
  Public Shared Sub Main()
    Application.EnableVisualStyles()
#If Not (TotalSim) Then
    Application.DoEvents()
#End If

    ' Installed before Application.Run so exceptions raised on the UI thread during the message
    ' loop reach the error dialog instead of ending the process.
    AddHandler Application.ThreadException, AddressOf GlobalExceptionHandler
    Application.AddMessageFilter(frmMain.MainMessageFilter)
    Application.Run(New HCC.frmMain)
  End Sub

  ''' <summary>
  ''' Behandelt nicht abgefangene exceptions auf der Oberfläche
  ''' </summary>
  Public Shared Sub GlobalExceptionHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
    Dim exceptionInfo As New ExceptionHandling.ExceptionInfo(e.Exception)
    Dim exceptionDialog As New ExceptionHandling.frmExceptionInfo(exceptionInfo)
    exceptionDialog.TitleText = String.Format("{0} hat ein Problem festgestellt und muss beendet werden. Klicken Sie auf 'Erweitert', um sich detaillierte Informationen anzeigen zu lassen!", Application.ProductName)
    exceptionDialog.UnhandledException = True
    exceptionDialog.ShowAppRestartCheckBox = True
    exceptionDialog.ShowReportErrorLabel = True
    ShowDebugButton(exceptionDialog)
    exceptionDialog.ShowDialog()
  End Sub

  ''' <summary>
  ''' Mono's print preview only writes a line to the console when its print button (the toolbar
  ''' button tagged 0) is pressed: this prints the previewed document there. The preview leaves its
  ''' own controller on the document, so the printer's is set first. .NET's preview has no ToolBar.
  ''' </summary>
  Public Shared Sub ConnectPrintButton(ByVal preview As PrintPreviewDialog)
    For Each bar As ToolBar In preview.Controls.OfType(Of ToolBar)()
      AddHandler bar.ButtonClick, Sub(sender As Object, e As ToolBarButtonClickEventArgs)
                                    If Not Equals(e.Button.Tag, 0) Then Return
                                    preview.Document.PrintController = New Printing.StandardPrintController
                                    preview.Document.Print()
                                  End Sub
    Next
  End Sub

  ''' <summary>
  ''' Calls to this method are dropped from builds without DEBUG, so the debug button appears only
  ''' in debug builds.
  ''' </summary>
  <System.Diagnostics.Conditional("DEBUG")> _
  Private Shared Sub ShowDebugButton(ByVal exceptionDialog As ExceptionHandling.frmExceptionInfo)
    exceptionDialog.ShowDebugButton = True
  End Sub

  ''' <summary>
  ''' Example: Version "1.35" gives "HCC Version 1.35".
  ''' </summary>
  Public Shared Function ProductName() As String
    Return "HCC Version " & [Global].Version
  End Function

End Class

End Namespace
