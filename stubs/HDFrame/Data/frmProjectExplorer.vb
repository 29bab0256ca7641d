' Stand-in for the maker's HDFrame.Data library (not available): the project explorer, a tree
' project > components > positions with a toolbar (add component, delete the selected element).
Namespace HDFrame.Data

  Public Class frmProjectExplorer
    Inherits Form

    Private WithEvents ToolBar1 As New ToolBar
    Private WithEvents TBB_Add As New ToolBarButton
    Private WithEvents TBB_Delete As New ToolBarButton
    Private WithEvents TreeView1 As New TreeView
    Private WithEvents _Language As Language
    Private _Data As StructureData
    ''' <summary>True while the tree is built, so node selection does not reach the data.</summary>
    Private _Filling As Boolean

    ' Image indexes in TreeViewImageList and ToolBarImageList
    Private Const ImgProject As Integer = 0, ImgComponent As Integer = 1, ImgPosition As Integer = 2
    Private Const ImgAdd As Integer = 0, ImgDelete As Integer = 1

    Public Sub New()
      Me.Text = "Projekt-Explorer"
      Me.ShowInTaskbar = False
      TBB_Add.ImageIndex = ImgAdd
      TBB_Delete.ImageIndex = ImgDelete
      ToolBar1.Appearance = ToolBarAppearance.Flat
      ToolBar1.ShowToolTips = True
      ToolBar1.Buttons.AddRange(New ToolBarButton() {TBB_Add, TBB_Delete})
      TreeView1.Dock = DockStyle.Fill
      TreeView1.HideSelection = False
      Me.Controls.Add(TreeView1)
      Me.Controls.Add(ToolBar1)
      SetLanguage()
    End Sub

#Region "Properties"
    Public Property Language() As Language
      Get
        Return _Language
      End Get
      Set(ByVal Value As Language)
        _Language = Value
        SetLanguage()
      End Set
    End Property

    Public Property ToolBarImageList() As ImageList
      Get
        Return ToolBar1.ImageList
      End Get
      Set(ByVal Value As ImageList)
        ToolBar1.ImageList = Value
      End Set
    End Property

    Public Property TreeViewImageList() As ImageList
      Get
        Return TreeView1.ImageList
      End Get
      Set(ByVal Value As ImageList)
        TreeView1.ImageList = Value
      End Set
    End Property
#End Region

#Region "Language"
    Private Sub _Language_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _Language.Changed
      SetLanguage()
    End Sub

    ''' <summary>Section frmProjectExplorer: Caption, TBB_Add_TTT, TBB_Delete_TTT, Project, NewComponent.</summary>
    Private Sub SetLanguage()
      If _Language Is Nothing Then
        TBB_Add.ToolTipText = "Bauteil hinzufügen"
        TBB_Delete.ToolTipText = "Löschen"
        Return
      End If
      _Language.Load("frmProjectExplorer")
      Me.Text = _Language.GetString("Caption", "Projekt-Explorer")
      TBB_Add.ToolTipText = _Language.GetString("TBB_Add_TTT", "Bauteil hinzufügen")
      TBB_Delete.ToolTipText = _Language.GetString("TBB_Delete_TTT", "Löschen")
      StructureData.NewComponentText = _Language.GetString("NewComponent", "Bauteil")
      _ProjectText = _Language.GetString("Project", "Projekt")
      _Language.Clear()
      If TreeView1.Nodes.Count > 0 Then TreeView1.Nodes(0).Text = NodeText(_Data.Project)
    End Sub

    Private _ProjectText As String = "Projekt"
#End Region

#Region "Public"
    ''' <summary>Shows Data in the tree and shows the form.</summary>
    Public Sub Display(ByVal Data As StructureData)
      If Not Data Is _Data Then
        If Not _Data Is Nothing Then
          RemoveHandler _Data.ListChanged, AddressOf Data_ListChanged
          RemoveHandler _Data.ElementTextChanged, AddressOf Data_ElementTextChanged
        End If
        _Data = Data
        AddHandler _Data.ListChanged, AddressOf Data_ListChanged
        AddHandler _Data.ElementTextChanged, AddressOf Data_ElementTextChanged
      End If
      FillTree()
      ' Made top-level again after it was docked, the window still sits in the old parent under
      ' Mono; a new handle makes it a window of its own.
      If Me.TopLevel AndAlso Me.IsHandleCreated Then Me.RecreateHandle()
      Me.Show()
    End Sub

    ''' <summary>Selects the project node, which makes the project the selected element.</summary>
    Public Sub SetSelectedNode_Project()
      If TreeView1.Nodes.Count = 0 Then Return
      TreeView1.SelectedNode = TreeView1.Nodes(0)
      _Data.SelectedElement = _Data.Project
    End Sub
#End Region

#Region "Tree"
    Private Function NodeText(ByVal Element As StructureElement) As String
      If TypeOf Element Is StructureProject AndAlso Element.Text = "" Then Return _ProjectText
      Return Element.Text
    End Function

    Private Sub FillTree()
      If _Data Is Nothing Then Return
      _Filling = True
      TreeView1.BeginUpdate()
      TreeView1.Nodes.Clear()
      Dim n As New TreeNode(NodeText(_Data.Project), ImgProject, ImgProject)
      n.Tag = _Data.Project
      TreeView1.Nodes.Add(n)
      AddNodes(n, _Data.RootComponent)
      n.ExpandAll()
      If _Data.SelectedElement Is _Data.Project Then TreeView1.SelectedNode = n
      TreeView1.EndUpdate()
      _Filling = False
    End Sub

    Private Sub AddNodes(ByVal Parent As TreeNode, ByVal Component As StructureComponent)
      For Each e As StructureElement In Component.List
        Dim img As Integer = CInt(IIf(TypeOf e Is StructureComponent, ImgComponent, ImgPosition))
        Dim n As New TreeNode(NodeText(e), img, img)
        n.Tag = e
        Parent.Nodes.Add(n)
        If e Is _Data.SelectedElement Then TreeView1.SelectedNode = n
        If TypeOf e Is StructureComponent Then AddNodes(n, CType(e, StructureComponent))
      Next
    End Sub

    Private Function FindNode(ByVal Nodes As TreeNodeCollection, ByVal Element As StructureElement) As TreeNode
      For Each n As TreeNode In Nodes
        If n.Tag Is Element Then Return n
        Dim f As TreeNode = FindNode(n.Nodes, Element)
        If Not f Is Nothing Then Return f
      Next
      Return Nothing
    End Function

    Private Sub Data_ListChanged(ByVal sender As Object, ByVal e As EventArgs)
      FillTree()
    End Sub

    Private Sub Data_ElementTextChanged(ByVal Element As StructureElement)
      Dim n As TreeNode = FindNode(TreeView1.Nodes, Element)
      If Not n Is Nothing Then n.Text = NodeText(Element)
    End Sub

    ''' <summary>
    ''' A node chosen by the user (mouse or keyboard) becomes the data's selected element; the tree's
    ''' own choice of a first node when it gets the focus does not.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
      If _Filling OrElse _Data Is Nothing OrElse e.Action = TreeViewAction.Unknown Then Return
      _Data.SelectedElement = CType(e.Node.Tag, StructureElement)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
      If _Data Is Nothing Then Return
      If e.Button Is TBB_Add Then
        Dim c As StructureComponent = _Data.AddComponent(_Data.RootComponent)
        TreeView1.SelectedNode = FindNode(TreeView1.Nodes, c)
        _Data.SelectedElement = c
      ElseIf e.Button Is TBB_Delete Then
        If TreeView1.SelectedNode Is Nothing Then Return
        Dim el As StructureElement = CType(TreeView1.SelectedNode.Tag, StructureElement)
        If TypeOf el Is StructureProject Then Return
        _Data.RemoveElement(el)
      End If
    End Sub
#End Region

    ''' <summary>Closing the floating explorer only hides it; F5 or the menu bring it back.</summary>
    Private Sub frmProjectExplorer_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
      If e.CloseReason = CloseReason.UserClosing Then
        e.Cancel = True
        Me.Hide()
      End If
    End Sub

  End Class

End Namespace
