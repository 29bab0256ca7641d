' Stand-in for the maker's HDFrame.Data library (not available): the project data (project,
' component tree, positions), the selected element and the project file (one XML document).
Imports System.Xml

Namespace HDFrame.Data

  ''' <summary>Forms that show the selected element: Changing before it leaves, Changed after it arrived.</summary>
  Public Interface IDataSelectedElementHandling
    Sub DataSelectedElementChanging(ByVal sender As Object, ByVal e As EventArgs)
    Sub DataSelectedElementChanged(ByVal sender As Object, ByVal e As EventArgs)
  End Interface

  Public Class StructureData
    Private _Assembly As System.Reflection.Assembly
    Private _PositionTypeName As String
    Private _Project As New StructureProject
    Private _RootComponent As New StructureComponent
    Private _SelectedElement As StructureElement
    Private _ActiveForm As Form
    ''' <summary>The component last selected itself or through one of its positions.</summary>
    Private _LastComponent As StructureComponent
    Private _FileName As String = ""
    Private _Changed As Boolean

    ''' <summary>Caption of a new component (the explorer sets it from the language file).</summary>
    Friend Shared NewComponentText As String = "Bauteil"

    ''' <summary>Raised when the selected element is of another type than before (frmMain then calls ActivateForm).</summary>
    Public Event SelectedElementTypeChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>The tree changed (elements added, replaced, removed, loaded, cleared).</summary>
    Friend Event ListChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>The Text of an element changed (the explorer renames its node).</summary>
    Friend Event ElementTextChanged(ByVal Element As StructureElement)

    Friend Sub OnElementTextChanged(ByVal Element As StructureElement)
      RaiseEvent ElementTextChanged(Element)
    End Sub

    ''' <summary>
    ''' Assembly and name give the type of the positions made by Load; with an empty name the first
    ''' public StructurePosition class of the assembly is taken.
    ''' </summary>
    Public Sub New(ByVal PositionAssembly As System.Reflection.Assembly, ByVal PositionTypeName As String)
      _Assembly = PositionAssembly
      _PositionTypeName = PositionTypeName
      _Project.Owner = Me
      _RootComponent.Owner = Me
      Clear()
      _Changed = False
    End Sub

#Region "Properties"
    Public Property FileName() As String
      Get
        Return _FileName
      End Get
      Set(ByVal Value As String)
        _FileName = Value
      End Set
    End Property

    Public Property Changed() As Boolean
      Get
        Return _Changed
      End Get
      Set(ByVal Value As Boolean)
        _Changed = Value
      End Set
    End Property

    ''' <summary>Always the same object (the page frame keeps it); Clear and Load only reset its values.</summary>
    Public ReadOnly Property Project() As StructureProject
      Get
        Return _Project
      End Get
    End Property

    ''' <summary>The top of the component tree; its List holds the components.</summary>
    Public ReadOnly Property RootComponent() As StructureComponent
      Get
        Return _RootComponent
      End Get
    End Property

    ''' <summary>
    ''' Calls DataSelectedElementChanging on the active form while the old element is still selected,
    ''' then raises SelectedElementTypeChanged when the type changes (its handler activates the
    ''' matching form), else calls DataSelectedElementChanged on the active form.
    ''' </summary>
    Public Property SelectedElement() As StructureElement
      Get
        Return _SelectedElement
      End Get
      Set(ByVal Value As StructureElement)
        If Value Is _SelectedElement Then Exit Property
        If TypeOf _ActiveForm Is IDataSelectedElementHandling Then
          CType(_ActiveForm, IDataSelectedElementHandling).DataSelectedElementChanging(Me, EventArgs.Empty)
        End If
        Dim TypeChanged As Boolean = _SelectedElement Is Nothing OrElse Value Is Nothing OrElse _
          Not _SelectedElement.GetType Is Value.GetType
        _SelectedElement = Value
        If TypeOf Value Is StructureComponent Then _LastComponent = CType(Value, StructureComponent)
        If TypeOf Value Is StructurePosition Then _LastComponent = ParentOf(Value)
        If TypeChanged Then
          RaiseEvent SelectedElementTypeChanged(Me, EventArgs.Empty)
        ElseIf TypeOf _ActiveForm Is IDataSelectedElementHandling Then
          CType(_ActiveForm, IDataSelectedElementHandling).DataSelectedElementChanged(Me, EventArgs.Empty)
        End If
      End Set
    End Property
#End Region

#Region "Forms"
    ''' <summary>
    ''' Makes Form the one that shows the selected element: hides the previous one and the other forms
    ''' docked beside it, shows Form and calls its DataSelectedElementChanged.
    ''' </summary>
    Public Sub ActivateForm(ByVal Form As Form)
      If Not _ActiveForm Is Nothing AndAlso Not _ActiveForm Is Form Then _ActiveForm.Hide()
      If Not Form.Parent Is Nothing Then
        For Each c As Control In Form.Parent.Controls
          If TypeOf c Is Form AndAlso Not c Is Form Then c.Hide()
        Next
      End If
      _ActiveForm = Form
      Form.Show()
      If TypeOf Form Is IDataSelectedElementHandling Then
        CType(Form, IDataSelectedElementHandling).DataSelectedElementChanged(Me, EventArgs.Empty)
      End If
    End Sub
#End Region

#Region "Elements"
    ''' <summary>
    ''' The component last selected (itself or through one of its positions) while it is still in the
    ''' tree, else the first one (made if none). Selecting the project keeps it.
    ''' </summary>
    Friend Function CurrentComponent() As StructureComponent
      If Not _LastComponent Is Nothing AndAlso Not ParentOf(_LastComponent) Is Nothing Then Return _LastComponent
      For Each e As StructureElement In _RootComponent.List
        If TypeOf e Is StructureComponent Then Return CType(e, StructureComponent)
      Next
      Return AddComponent(_RootComponent)
    End Function

    ''' <summary>The component whose List holds Element (searched from the root), or Nothing.</summary>
    Friend Function ParentOf(ByVal Element As StructureElement, Optional ByVal Start As StructureComponent = Nothing) As StructureComponent
      If Start Is Nothing Then Start = _RootComponent
      For Each e As StructureElement In Start.List
        If e Is Element Then Return Start
        If TypeOf e Is StructureComponent Then
          Dim p As StructureComponent = ParentOf(Element, CType(e, StructureComponent))
          If Not p Is Nothing Then Return p
        End If
      Next
      Return Nothing
    End Function

    ''' <summary>A new component "Bauteil n" at the end of Parent's list.</summary>
    Friend Function AddComponent(ByVal Parent As StructureComponent) As StructureComponent
      Dim c As New StructureComponent
      c.Text = NewComponentText & " " & (Parent.List.Count + 1).ToString
      c.Owner = Me
      Parent.List.Add(c)
      _Changed = True
      RaiseEvent ListChanged(Me, EventArgs.Empty)
      Return c
    End Function

    ''' <summary>Stores a copy of the position (or the element itself otherwise) in the current component.</summary>
    Public Sub AddElement(ByVal Element As StructureElement)
      Dim c As StructureComponent = CurrentComponent()
      Dim e As StructureElement = Stored(Element)
      c.List.Add(e)
      _Changed = True
      RaiseEvent ListChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Puts a copy of NewElement where OldElement was; the selection follows.</summary>
    Public Sub ReplaceElement(ByVal OldElement As StructureElement, ByVal NewElement As StructureElement)
      Dim p As StructureComponent = ParentOf(OldElement)
      If p Is Nothing Then
        AddElement(NewElement)
        Return
      End If
      Dim e As StructureElement = Stored(NewElement)
      p.List(p.List.IndexOf(OldElement)) = e
      If _SelectedElement Is OldElement Then _SelectedElement = e
      _Changed = True
      RaiseEvent ListChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Removes Element (with what it holds) from its component; a removed selection becomes Nothing.</summary>
    Friend Sub RemoveElement(ByVal Element As StructureElement)
      Dim p As StructureComponent = ParentOf(Element)
      If p Is Nothing Then Return
      If _SelectedElement Is Element OrElse _
        (TypeOf Element Is StructureComponent AndAlso Not ParentOf(_SelectedElement, CType(Element, StructureComponent)) Is Nothing) Then
        SelectedElement = Nothing
      End If
      p.List.Remove(Element)
      _Changed = True
      RaiseEvent ListChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>The element of the current component whose Text (a position's name) is Text, or Nothing.</summary>
    Public Function CurrentComponentContains(ByVal Text As String) As StructureElement
      For Each e As StructureElement In CurrentComponent().List
        If e.Text = Text Then Return e
      Next
      Return Nothing
    End Function

    Private Function Stored(ByVal Element As StructureElement) As StructureElement
      If TypeOf Element Is StructurePosition Then Element = CType(CType(Element, StructurePosition).Clone, StructureElement)
      Element.Owner = Me
      Return Element
    End Function
#End Region

#Region "Clear / Load / Save"
    ''' <summary>
    ''' Empties project and tree and leaves one default component; FileName stays (Load is called
    ''' after it). Nothing is selected afterwards; SelectedElementTypeChanged tells the program.
    ''' </summary>
    Public Sub Clear()
      _Project.Clear()
      _RootComponent.List.Clear()
      AddComponent(_RootComponent)
      _Changed = False
      If Not _SelectedElement Is Nothing Then
        _SelectedElement = Nothing
        RaiseEvent SelectedElementTypeChanged(Me, EventArgs.Empty)
      End If
      RaiseEvent ListChanged(Me, EventArgs.Empty)
    End Sub

    Private Function FilePath() As String
      Return _FileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Writes FileName: project data, component tree and each position's GetXMLValues. The active
    ''' form first writes its open edits back (DataSelectedElementChanging).
    ''' </summary>
    Public Sub Save()
      If TypeOf _ActiveForm Is IDataSelectedElementHandling Then
        CType(_ActiveForm, IDataSelectedElementHandling).DataSelectedElementChanging(Me, EventArgs.Empty)
      End If
      Dim doc As New XmlDocument
      doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
      Dim root As XmlElement = doc.CreateElement("StructureData")
      doc.AppendChild(root)
      Dim p As XmlElement = doc.CreateElement("Project")
      p.SetAttribute("PrNr", _Project.PrNr)
      For i As Integer = 0 To 2
        p.SetAttribute("BP" & i.ToString, _Project.BP(i))
      Next
      For i As Integer = 0 To 1
        p.SetAttribute("Adr" & i.ToString, _Project.Adr(i))
      Next
      root.AppendChild(p)
      SaveComponent(doc, root, _RootComponent)
      doc.Save(FilePath())
      _Changed = False
    End Sub

    Private Sub SaveComponent(ByVal doc As XmlDocument, ByVal Parent As XmlElement, ByVal Component As StructureComponent)
      For Each e As StructureElement In Component.List
        If TypeOf e Is StructureComponent Then
          Dim n As XmlElement = doc.CreateElement("Component")
          n.SetAttribute("Text", e.Text)
          n.SetAttribute("Comment", CType(e, StructureComponent).Comment)
          Parent.AppendChild(n)
          SaveComponent(doc, n, CType(e, StructureComponent))
        ElseIf TypeOf e Is StructurePosition Then
          Dim n As XmlElement = doc.CreateElement("Element")
          n.SetAttribute("Type", e.GetType.FullName)
          n.InnerXml = CType(e, StructurePosition).GetXMLValues()
          Parent.AppendChild(n)
        End If
      Next
    End Sub

    ''' <summary>Reads FileName (call Clear first); positions are made of the type found in the assembly.</summary>
    Public Sub Load()
      Dim doc As New XmlDocument
      doc.Load(FilePath())
      Dim root As XmlElement = doc.DocumentElement
      Dim p As XmlNode = root.SelectSingleNode("Project")
      _Project.PrNr = CStr(DataElement.GetAttributes(p, "PrNr", ""))
      For i As Integer = 0 To 2
        _Project.BP(i) = CStr(DataElement.GetAttributes(p, "BP" & i.ToString, ""))
      Next
      For i As Integer = 0 To 1
        _Project.Adr(i) = CStr(DataElement.GetAttributes(p, "Adr" & i.ToString, ""))
      Next
      _RootComponent.List.Clear()
      LoadComponent(root, _RootComponent)
      If _RootComponent.List.Count = 0 Then AddComponent(_RootComponent)
      _Changed = False
      RaiseEvent ListChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub LoadComponent(ByVal Node As XmlNode, ByVal Component As StructureComponent)
      For Each n As XmlNode In Node.ChildNodes
        Select Case n.Name
          Case "Component"
            Dim c As New StructureComponent
            c.Text = CStr(DataElement.GetAttributes(n, "Text", ""))
            c.Comment = CStr(DataElement.GetAttributes(n, "Comment", ""))
            c.Owner = Me
            Component.List.Add(c)
            LoadComponent(n, c)
          Case "Element"
            Dim e As StructurePosition = NewPosition(CStr(DataElement.GetAttributes(n, "Type", "")))
            e.SetXMLValues(n)
            e.Owner = Me
            Component.List.Add(e)
        End Select
      Next
    End Sub

    ''' <summary>A position of the type named in the file, else of the type named in New, else the assembly's first StructurePosition class.</summary>
    Private Function NewPosition(ByVal TypeName As String) As StructurePosition
      Dim t As Type = Nothing
      If TypeName <> "" Then t = _Assembly.GetType(TypeName)
      If t Is Nothing AndAlso _PositionTypeName <> "" Then t = _Assembly.GetType(_PositionTypeName)
      If t Is Nothing Then
        For Each x As Type In _Assembly.GetTypes
          If x.IsSubclassOf(GetType(StructurePosition)) AndAlso Not x.IsAbstract AndAlso x.IsPublic Then t = x : Exit For
        Next
      End If
      Return CType(Activator.CreateInstance(t), StructurePosition)
    End Function
#End Region

  End Class

End Namespace
