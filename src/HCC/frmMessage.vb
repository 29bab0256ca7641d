' Shows the message list of a calculation in a two-column list view: message text and ID.
' Assigning Calculation binds the form to that calculation's message list, whose RefreshList event
' rebuilds the view. The list's Changed event re-applies the caption and first column header. The
' view is built on load, so Calculation must be set before the form is shown.
Imports HDFrame

Namespace HCC
Partial Public Class frmMessage
  Inherits System.Windows.Forms.Form

  Private WithEvents _msgList As MessageLIST
  Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj

  Public Sub New()
    MyBase.New()

    'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

  End Sub

  Private _Calculation As CalHCC
  Public Property Calculation() As CalHCC
    Get
      Return _Calculation
    End Get
    Set(ByVal Value As CalHCC)
      _Calculation = Value
      ' Rebinding here moves the WithEvents subscription, so RefreshList events come only from the
      ' new calculation's list.
      _msgList = _Calculation.msgList
    End Set
  End Property

  Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
    SetLanguage()
  End Sub
  Private Sub SetLanguage()
    With _Language
      .Load(Me.Name)
      Me.Text = .GetString("Caption")
      If ListView1.Columns.Count > 0 Then _
      ListView1.Columns(0).Text = .GetString("Col_1")

      .Clear()
    End With
  End Sub

  Private Sub frmMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' SetLanguage relabels column 0, so it must run after these columns exist.
    ListView1.Columns.Add("", 1000, HorizontalAlignment.Left)
    ListView1.Columns.Add("ID", 50, HorizontalAlignment.Center)
    SetLanguage()

    RefreshListView()
  End Sub
  Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

  End Sub
  Private Sub _msgList_RefreshList(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _msgList.RefreshList
    RefreshListView()
  End Sub
  Private Sub RefreshListView()
    With ListView1
      Dim i As Integer
      Dim lvi As ListViewItem
      .Items.Clear()
      ' The image index marks the category: 0 success, 1 error, 2 warning, 3 information, 4 tip.
      If _msgList.IsSuccessful Then
        lvi = New ListViewItem(_msgList.SuccessText, 0)
        lvi.SubItems.Add("1")
        .Items.Add(lvi)
      End If
      For i = 0 To _msgList.Errors.Count - 1
        lvi = New ListViewItem(_msgList.Errors(i).Text, 1)
        ' IDs of zero or below leave the ID column empty for that row.
        If _msgList.Errors(i).ID > 0 Then _
        lvi.SubItems.Add(_msgList.Errors(i).ID.ToString)
        .Items.Add(lvi)
      Next
      For i = 0 To _msgList.Warning.Count - 1
        lvi = New ListViewItem(_msgList.Warning(i).Text, 2)
        If _msgList.Warning(i).ID > 0 Then _
        lvi.SubItems.Add(_msgList.Warning(i).ID.ToString)
        .Items.Add(lvi)
      Next
      ' Information and tips are listed only for a successful result; otherwise only errors and
      ' warnings appear.
      If _msgList.IsSuccessful = False Then Exit Sub
      For i = 0 To _msgList.Information.Count - 1
        lvi = New ListViewItem(_msgList.Information(i).Text, 3)
        If _msgList.Information(i).ID > 0 Then _
        lvi.SubItems.Add(_msgList.Information(i).ID.ToString)
        .Items.Add(lvi)
      Next
      For i = 0 To _msgList.Tip.Count - 1
        lvi = New ListViewItem(_msgList.Tip(i).Text, 4)
        If _msgList.Tip(i).ID > 0 Then _
        lvi.SubItems.Add(_msgList.Tip(i).ID.ToString)
        .Items.Add(lvi)
      Next

    End With
  End Sub
End Class
End Namespace
