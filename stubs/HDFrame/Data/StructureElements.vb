' Stand-in for the maker's HDFrame.Data library (not available): the elements of a project,
' i.e. the project itself, its components and the positions (Data_Element derives from StructurePosition).
Imports System.Xml

Namespace HDFrame.Data

  ''' <summary>Base of every element; Position is the name of a position.</summary>
  <Serializable()> Public Class DataElement
    ''' <summary>The data that holds this element; its Changed flag is set when the element changes.</summary>
    <NonSerialized()> Friend Owner As StructureData
    Private _Position As String = ""

    Public Property Position() As String
      Get
        Return _Position
      End Get
      Set(ByVal Value As String)
        _Position = Value
      End Set
    End Property

    Protected Sub SetChanged()
      If Not Owner Is Nothing Then Owner.Changed = True
    End Sub

    ''' <summary>
    ''' The attribute's text, or Default when the node or the attribute is missing. Callers convert
    ''' the result (CDbl, CInt, CBool ...), so the value comes back as the string stored in the file.
    ''' </summary>
    Public Shared Function GetAttributes(ByVal Node As XmlNode, ByVal Attribute As String, ByVal [Default] As Object) As Object
      If Node Is Nothing OrElse Node.Attributes Is Nothing Then Return [Default]
      Dim a As XmlAttribute = Node.Attributes(Attribute)
      If a Is Nothing Then Return [Default]
      Return a.Value
    End Function
  End Class

  <Serializable()> Public Class StructureElement
    Inherits DataElement
    Private _Text As String = ""

    Public Overridable Property Text() As String
      Get
        Return _Text
      End Get
      Set(ByVal Value As String)
        If Value <> _Text Then SetChanged()
        _Text = Value
        If Not Owner Is Nothing Then Owner.OnElementTextChanged(Me)
      End Set
    End Property
  End Class

  ''' <summary>A position; its Text is its Position name.</summary>
  <Serializable()> Public Class StructurePosition
    Inherits StructureElement

    Public Overrides Property Text() As String
      Get
        Return Position
      End Get
      Set(ByVal Value As String)
        Position = Value
      End Set
    End Property

    ''' <summary>Reads the values from the node that holds the fragment GetXMLValues wrote.</summary>
    Public Overridable Sub SetXMLValues(ByVal xmlNode As XmlNode)
      Position = CStr(GetAttributes(xmlNode.SelectSingleNode("Position"), "value", ""))
    End Sub

    ''' <summary>An XML fragment without enclosing element (SetXMLValues gets it wrapped in one).</summary>
    Public Overridable Function GetXMLValues() As String
      Return "<Position value=""" & RemoveNotAllowXMLChars(Position) & """ />"
    End Function

    ''' <summary>A deep copy of the same type made through GetXMLValues / SetXMLValues.</summary>
    Public Function Clone() As Object
      Dim Copy As StructurePosition = CType(Activator.CreateInstance(Me.GetType), StructurePosition)
      Dim doc As New XmlDocument
      doc.LoadXml("<Element>" & GetXMLValues() & "</Element>")
      Copy.SetXMLValues(doc.DocumentElement)
      Return Copy
    End Function

    ''' <summary>Escapes the XML markup characters and drops the characters XML does not allow.</summary>
    Public Shared Function RemoveNotAllowXMLChars(ByVal Text As String) As String
      If Text Is Nothing Then Return ""
      Dim sb As New System.Text.StringBuilder
      For Each c As Char In Text
        Select Case c
          Case "&"c : sb.Append("&amp;")
          Case "<"c : sb.Append("&lt;")
          Case ">"c : sb.Append("&gt;")
          Case """"c : sb.Append("&quot;")
          Case "'"c : sb.Append("&apos;")
          Case Else
            If AscW(c) >= 32 OrElse c = vbTab OrElse c = vbCr OrElse c = vbLf Then sb.Append(c)
        End Select
      Next
      Return sb.ToString
    End Function
  End Class

  ''' <summary>A component: holds positions and further components in List.</summary>
  Public Class StructureComponent
    Inherits StructureElement
    Private _Comment As String = ""
    Private _List As New List(Of StructureElement)

    ''' <summary>Template the input form sets for new positions (the element it currently shows).</summary>
    Public Shared Property SpecificationForNewPosition() As StructurePosition

    Public Property Comment() As String
      Get
        Return _Comment
      End Get
      Set(ByVal Value As String)
        If Value <> _Comment Then SetChanged()
        _Comment = Value
      End Set
    End Property

    Public ReadOnly Property List() As List(Of StructureElement)
      Get
        Return _List
      End Get
    End Property
  End Class

  ''' <summary>The project data: address lines Adr(0..1), project lines BP(0..2), project number.</summary>
  Public Class StructureProject
    Inherits StructureElement
    Private _Adr(1) As String
    Private _BP(2) As String
    Private _PrNr As String = ""

    Public Sub New()
      Clear()
    End Sub

    Friend Sub Clear()
      For i As Integer = 0 To _Adr.Length - 1 : _Adr(i) = "" : Next
      For i As Integer = 0 To _BP.Length - 1 : _BP(i) = "" : Next
      _PrNr = ""
    End Sub

    ''' <summary>The project's name is its first project line BP(0).</summary>
    Public Overrides Property Text() As String
      Get
        Return BP(0)
      End Get
      Set(ByVal Value As String)
        BP(0) = Value
      End Set
    End Property

    Public Property Adr(ByVal i As Integer) As String
      Get
        Return _Adr(i)
      End Get
      Set(ByVal Value As String)
        If Value <> _Adr(i) Then SetChanged()
        _Adr(i) = Value
      End Set
    End Property

    Public Property BP(ByVal i As Integer) As String
      Get
        Return _BP(i)
      End Get
      Set(ByVal Value As String)
        If Value <> _BP(i) Then SetChanged()
        _BP(i) = Value
        If i = 0 AndAlso Not Owner Is Nothing Then Owner.OnElementTextChanged(Me)
      End Set
    End Property

    Public Property PrNr() As String
      Get
        Return _PrNr
      End Get
      Set(ByVal Value As String)
        If Value <> _PrNr Then SetChanged()
        _PrNr = Value
      End Set
    End Property
  End Class

End Namespace
