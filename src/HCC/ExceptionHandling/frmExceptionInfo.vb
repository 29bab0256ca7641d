Namespace HCC.ExceptionHandling
  ''' <summary>
  ''' The crash dialog: the title text and the exception's message; "Erweitert" opens the details.
  ''' The restart box, the label that copies the report and the debug button show only when asked.
  ''' Closing it returns to the program, or restarts it when the box is checked.
  ''' </summary>
  Public Class frmExceptionInfo
    Inherits Form

    Private _Info As ExceptionInfo
    Private lblTitle As New Label
    Private lblMessage As New Label
    Private txtDetails As New TextBox
    Private WithEvents btnDetails As New Button
    Private WithEvents btnClose As New Button
    Private WithEvents btnDebug As New Button
    Private WithEvents lnkReport As New LinkLabel
    Private chkRestart As New CheckBox

    Public UnhandledException As Boolean

    Public Sub New(ByVal info As ExceptionInfo)
      _Info = info
      Text = Application.ProductName
      FormBorderStyle = FormBorderStyle.FixedDialog
      MaximizeBox = False : MinimizeBox = False
      StartPosition = FormStartPosition.CenterScreen
      ' The 170 px height ends exactly where txtDetails begins (y = 170), so the details box
      ' starts out of view; btnDetails_Click toggles the height to 400, which shows its 220 px
      ' plus a 10 px margin.
      ClientSize = New Size(520, 170)
      lblTitle.SetBounds(12, 12, 496, 48)
      lblMessage.SetBounds(12, 64, 496, 36)
      lblMessage.Text = info.Message
      chkRestart.SetBounds(12, 104, 300, 22)
      chkRestart.Text = "Programm neu starten"
      lnkReport.SetBounds(12, 136, 200, 22)
      lnkReport.Text = "Fehlerbericht kopieren"
      btnDebug.SetBounds(220, 132, 90, 26) : btnDebug.Text = "Debug"
      btnDetails.SetBounds(316, 132, 90, 26) : btnDetails.Text = "Erweitert"
      btnClose.SetBounds(418, 132, 90, 26) : btnClose.Text = "OK"
      txtDetails.SetBounds(12, 170, 496, 220)
      txtDetails.Multiline = True : txtDetails.ReadOnly = True
      txtDetails.ScrollBars = ScrollBars.Both : txtDetails.WordWrap = False
      txtDetails.Text = info.Details
      ' These three start hidden and stay so unless a caller sets ShowAppRestartCheckBox,
      ' ShowReportErrorLabel or ShowDebugButton, normally before showing the dialog.
      chkRestart.Visible = False : lnkReport.Visible = False : btnDebug.Visible = False
      Controls.AddRange(New Control() {lblTitle, lblMessage, chkRestart, lnkReport, btnDebug, btnDetails, btnClose, txtDetails})
      ' Enter therefore runs btnClose_Click, so the restart check applies to it as well.
      AcceptButton = btnClose
    End Sub

    Public Property TitleText() As String
      Get
        Return lblTitle.Text
      End Get
      Set(ByVal Value As String)
        lblTitle.Text = Value
      End Set
    End Property

    Public Property ShowAppRestartCheckBox() As Boolean
      Get
        Return chkRestart.Visible
      End Get
      Set(ByVal Value As Boolean)
        chkRestart.Visible = Value
      End Set
    End Property

    Public Property ShowReportErrorLabel() As Boolean
      Get
        Return lnkReport.Visible
      End Get
      Set(ByVal Value As Boolean)
        lnkReport.Visible = Value
      End Set
    End Property

    Public Property ShowDebugButton() As Boolean
      Get
        Return btnDebug.Visible
      End Get
      Set(ByVal Value As Boolean)
        btnDebug.Visible = Value
      End Set
    End Property

    ''' <summary>
    ''' The text box is read-only and filled once in the constructor, so this returns the same text
    ''' that info.Details gave at that moment.
    ''' </summary>
    Public ReadOnly Property DetailsText() As String
      Get
        Return txtDetails.Text
      End Get
    End Property

    Private Sub btnDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDetails.Click
      ' A height above 170 means the details are open, so this collapses them; any other height
      ' expands to 400. Each click flips between the two sizes.
      ClientSize = New Size(520, If(ClientSize.Height > 170, 170, 400))
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
      ' The dialog closes before any restart. The restart happens only if the box is ticked, and
      ' while it stays hidden nothing ticks it.
      Close()
      If chkRestart.Checked Then Application.Restart()
    End Sub

    Private Sub btnDebug_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDebug.Click
      ' This breaks inside this click handler, so an attached debugger stops on the dialog's
      ' stack, not where the exception was thrown.
      Debugger.Break()
    End Sub

    Private Sub lnkReport_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkReport.LinkClicked
      ' Details is rebuilt on each call, but Time was fixed at construction, so the copied report
      ' matches the text shown in txtDetails.
      Clipboard.SetText(_Info.Details)
    End Sub
  End Class
End Namespace
