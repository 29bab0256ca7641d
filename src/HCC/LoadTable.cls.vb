' Provides typed collections for load data and for result geometry read from a text sheet.
' DataLoadTable and its subclasses keep LoadCase items, each holding forces, moments, a comment
' and a flag, which GetXML writes as an element and Load reads back. LoadBasis starts with a given
' number of blank cases and appends one per Load call. Geometry.Load parses a sectioned text file
' into Bolt_Geometry entries, each holding LoadCase_Geometry entries whose point and value lists
' are filled line by line according to the last section header seen. LoadListkN returns stored
' values divided by 1000.
Imports System.Xml

Namespace HCC

	'Hilfsklasse zum Einlesen des Last"buches", siehe auch
	'DokuHTML\AonLast.htm und DatenFormate.doc
	<Serializable()> _
	Public Class DataLoadTable
		Inherits CollectionBase
		Implements IDisposable

		'Zugriffsfunktion
		Default Public ReadOnly Property Item(ByVal index As Integer) As LoadCase
			Get
				Return CType(List.Item(index), LoadCase)
			End Get
		End Property

		' add an item to the collection
		Public Sub Add(ByVal objViewBase As LoadCase)
			List.Add(objViewBase)
		End Sub

		Public Sub Insert(ByVal Index As Integer, ByVal objViewBase As LoadCase)
			List.Insert(Index, objViewBase)
		End Sub

		Public Sub Remove(ByVal Index As Integer)
			' Errors are swallowed, so an invalid index is ignored and nothing is removed.
			Try
				List.RemoveAt(Index)
			Catch ex As Exception
			End Try
		End Sub

		'Kopiert die Liste
		Public Function Clone() As DataLoadTable
			' Deep copy by binary serialization: every item, and in LoadBasis the wizard held in
			' LoadCombiWizard, is copied, so each must be marked Serializable.
			Dim Stream As New System.IO.MemoryStream
			Dim Bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
			Bf.Serialize(Stream, Me)
			' The stream must be rewound to the start before Deserialize can read what Serialize
			' just wrote.
			Stream.Seek(0, IO.SeekOrigin.Begin)

			Clone = CType(Bf.Deserialize(Stream), DataLoadTable)
			Stream.Close()
		End Function

		Public Sub Dispose() Implements System.IDisposable.Dispose
			Me.Clear()
		End Sub

		''' <summary>
		''' Does nothing here; LoadBasis overrides it to read one load case.
		''' </summary>
		Public Overridable Sub Load(ByVal XmlNode As XmlNode)

		End Sub
	End Class



	<Serializable()> _
	Public Class LoadBasis
		Inherits DataLoadTable

		Private _LoadCombi_Wizard As LoadCombi_Wizard
		Property LoadCombiWizard() As LoadCombi_Wizard
			Get
				Return _LoadCombi_Wizard
			End Get
			Set(ByVal Value As LoadCombi_Wizard)
				_LoadCombi_Wizard = Value
			End Set
		End Property

		''' <summary>
		''' Starts with CountLoads blank cases, with zero forces and moments, an empty comment and
		''' DefaultFactor True; zero or a negative count gives an empty table.
		''' </summary>
		Public Sub New(ByVal CountLoads As Integer)

			For i As Integer = 1 To CountLoads
				Dim NewLoadCase As LoadCase
				NewLoadCase = New LoadCase
				Add(NewLoadCase)
			Next

		End Sub

		Public Overrides Sub Load(ByVal XmlNode As XmlNode)

			' Appends instead of replacing, so a table made with three cases holds four after one
			' Load; the node passed is one Load element as written by LoadCase.GetXML.
			Dim LC As New LoadCase
			LC.Load(XmlNode)
			Add(LC)

		End Sub

	End Class

	<Serializable()> _
	Public Class Loads_GER
		Inherits LoadBasis
		''' <summary>
		''' Adds nothing to LoadBasis; only the type differs from Loads_ITA.
		''' </summary>
		Public Sub New(ByVal CountLoads As Integer)
			MyBase.New(CountLoads)
		End Sub
	End Class

	<Serializable()> _
	Public Class Loads_ITA
		Inherits LoadBasis
		Public Sub New(ByVal CountLoads As Integer)
			MyBase.New(CountLoads)
		End Sub
	End Class

	<Serializable()> _
	Public Class LoadCase

		Sub New()
		End Sub

		'Kommentar
		Private _Commend As String = String.Empty
		Property Commend() As String
			Get
				Return _Commend
			End Get
			Set(ByVal Value As String)
				_Commend = Value
			End Set
		End Property

		'Kräfte
		Private _N As Double = 0.0#
		Property N() As Double
			Get
				Return _N
			End Get
			Set(ByVal Value As Double)
				_N = Value
			End Set
		End Property

		Private _Vx As Double = 0.0#
		Property Vx() As Double
			Get
				Return _Vx
			End Get
			Set(ByVal Value As Double)
				_Vx = Value
			End Set
		End Property

		Private _Vy As Double = 0.0#
		Property Vy() As Double
			Get
				Return _Vy
			End Get
			Set(ByVal Value As Double)
				_Vy = Value
			End Set
		End Property

		'Momente
		Private _Mx As Double = 0.0#
		Property Mx() As Double
			Get
				Return _Mx
			End Get
			Set(ByVal Value As Double)
				_Mx = Value
			End Set
		End Property

		Private _My As Double = 0.0#
		Property My() As Double
			Get
				Return _My
			End Get
			Set(ByVal Value As Double)
				_My = Value
			End Set
		End Property


		Private _DefaultFactor As Boolean = True
		Property DefaultFactor() As Boolean
			Get
				Return _DefaultFactor
			End Get
			Set(ByVal Value As Boolean)
				_DefaultFactor = Value
			End Set
		End Property


		Function GetXML() As String
			' Builds the element with single quotes and swaps them for double quotes at the end;
			' String.Format writes the numbers in the current culture.
			Dim Result As String = "<Load>"
			Result &= String.Format("<Commend value='{0}'/>", HDFrame.Data.StructurePosition.RemoveNotAllowXMLChars(_Commend))
			Result &= String.Format("<N value='{0}'/>", _N)
			Result &= String.Format("<Vx value='{0}'/>", _Vx)
			Result &= String.Format("<Vy value='{0}'/>", _Vy)

			Result &= String.Format("<Mx value='{0}'/>", _Mx)
			Result &= String.Format("<My value='{0}'/>", _My)

			' True is written as 1 and False as 0, the form Load reads back through CByte.
			Result &= String.Format("<DefaultFactor value='{0}'/>", System.Convert.ToByte(_DefaultFactor).ToString)
			Result &= "</Load>"
			Return Result.Replace("'", System.Convert.ToChar(34).ToString)
		End Function

		Sub Load(ByVal XmlNode As XmlNode)
			' Each value comes from the value attribute of the named child; the last argument is
			' the default handed to GetAttributes, "-" for the comment and 0 for the numbers.
			_Commend = CStr(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("Commend"), "value", "-"))

			_N = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("N"), "value", 0))
			_Vx = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("Vx"), "value", 0))
			_Vy = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("Vy"), "value", 0))

			_Mx = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("Mx"), "value", 0))
			_My = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("My"), "value", 0))

			' CBool of the byte gives False for 0 and True for any other value.
			_DefaultFactor = CBool(CByte(HDFrame.Data.DataElement.GetAttributes(XmlNode.SelectSingleNode("DefaultFactor"), "value", 0)))
		End Sub

	End Class

	Public Class PointList
		Inherits CollectionBase

		'Zugriffsfunktion
		Default Public Property Item(ByVal index As Integer) As PointF
			Get
				Return CType(Me.List(index), PointF)
			End Get
			Set(ByVal Value As PointF)
				Me.List(index) = Value
			End Set
		End Property

		' add an item to the collection
		Public Sub Add(ByVal objPoint As PointF)
			List.Add(objPoint)
		End Sub
	End Class

	Public Class DoubleList
		Inherits CollectionBase

		'Zugriffsfunktion
		Default Public Overridable Property Item(ByVal index As Integer) As Double
			Get
				Return CType(Me.List(index), Double)
			End Get
			Set(ByVal Value As Double)
				Me.List(index) = Value
			End Set
		End Property

		' add an item to the collection
		Public Sub Add(ByVal objDouble As Double)
			List.Add(objDouble)
		End Sub
	End Class

	Public Class LoadListkN
		Inherits DoubleList

		'Zugriffsfunktion
		Default Public Overrides Property Item(ByVal index As Integer) As Double
			Get
				' Values are stored as given but read back divided by 1000: add or set 2500 and
				' this returns 2.5.
				Return CType(Me.List(index), Double) / 1000
			End Get
			Set(ByVal Value As Double)
				Me.List(index) = Value
			End Set
		End Property

	End Class

	Public Class LoadCase_Geometry
		Private _ColumnPoint As New PointList
		Public ReadOnly Property ColumnPoint() As PointList
			Get
				Return _ColumnPoint
			End Get
		End Property

		Private _AnchorPoint As New PointList
		Public ReadOnly Property AnchorPoint() As PointList
			Get
				Return _AnchorPoint
			End Get
		End Property

		Private _NullinePoint As New PointList
		Public ReadOnly Property NullinePoint() As PointList
			Get
				Return _NullinePoint
			End Get
		End Property

		Private _TenCompPoint As New PointList
		Public ReadOnly Property TenCompPoint() As PointList
			Get
				Return _TenCompPoint
			End Get
		End Property


		''' <summary>
		''' Tensile/compression and anchor forces use LoadListkN, so their items read back as
		''' thousandths of what the sheet held; ConcreteStress is a plain DoubleList and returns
		''' values unchanged.
		''' </summary>
		Private _TensileCompression As DoubleList = New LoadListkN
		Public ReadOnly Property TensileCompression() As DoubleList
			Get
				Return _TensileCompression
			End Get
		End Property

		Private _ConcreteStress As New DoubleList
		Public ReadOnly Property ConcreteStress() As DoubleList
			Get
				Return _ConcreteStress
			End Get
		End Property

		Private _AnchorForce As DoubleList = New LoadListkN
		Public ReadOnly Property AnchorForce() As DoubleList
			Get
				Return _AnchorForce
			End Get
		End Property
	End Class

	Public Class Bolt_Geometry
		Inherits CollectionBase

		Private _Caption As String = String.Empty
		Property Caption() As String
			Get
				Return _Caption
			End Get
			Set(ByVal Value As String)
				_Caption = Value
			End Set
		End Property

		Default Public Property Item(ByVal index As Integer) As LoadCase_Geometry
			Get
				Return CType(Me.List(index), LoadCase_Geometry)
			End Get
			Set(ByVal Value As LoadCase_Geometry)
				List(index) = Value
			End Set
		End Property

		' add an item to the collection
		Public Sub Add(ByVal objLoadCase_Geometry As LoadCase_Geometry)
			List.Add(objLoadCase_Geometry)
		End Sub

	End Class

	'***************************************************************************************************************
	'* deklariert eine Collection für das Einlesen des XY Maßblatts
	'* FileName: Name des Maßblatts
	'*
	'***************************************************************************************************************
	Public Class Geometry
		Inherits CollectionBase

		'Zugriffsfunktion
		Default Public Property Item(ByVal index As Integer) As Bolt_Geometry
			Get
				Return CType(Me.List(index), Bolt_Geometry)
			End Get
			Set(ByVal Value As Bolt_Geometry)
				List(index) = Value
			End Set
		End Property

		' add an item to the collection
		Public Sub Add(ByVal objBolt_Geometry As Bolt_Geometry)
			List.Add(objBolt_Geometry)
		End Sub

		''' <summary>
		''' Format for parsing sheet numbers; its decimal separator is set to '.' in the
		''' constructor.
		''' </summary>
		Dim nfi As New System.Globalization.NumberFormatInfo
		Dim Ifp As System.IFormatProvider = nfi

		Public Sub New()
			nfi.NumberDecimalSeparator = "."
		End Sub

		Public Sub Load(ByVal FileName As String)
			Dim BoltG As Bolt_Geometry
			Dim LoadCase_G As LoadCase_Geometry
			Dim PL As PointList = Nothing 'Rohrkantenpunkt oder Ankerpunkt oder Nullinienpunkt
			Dim DL As DoubleList = Nothing
			Dim InString As String
			Dim Stream As System.IO.StreamReader

			' Earlier content is dropped first; a missing file leaves the collection empty without
			' an exception.
			Clear()
			If System.IO.File.Exists(FileName) = False Then Exit Sub
			'Read Stream from File
			Stream = New System.IO.StreamReader(FileName, System.Text.Encoding.Default)
			Try
			Do
				InString = Stream.ReadLine
				If InString Is Nothing Then Exit Do
				Select Case InString.Trim
					Case "[Ankerbezeichnung]"
						' The caption is the first ten characters, trimmed, of the line after this
						' header; a shorter line makes Substring throw, and the reader is still
						' closed in Finally.
						BoltG = New Bolt_Geometry
						InString = Stream.ReadLine
						BoltG.Caption = InString.Substring(0, 10).Trim
						Add(BoltG)
					Case "[Lastfall]"
						' Adds to the latest bolt, so a [Lastfall] header needs an earlier
						' [Ankerbezeichnung]; the line after it is read and not used.
						LoadCase_G = New LoadCase_Geometry
						BoltG.Add(LoadCase_G)
						InString = Stream.ReadLine
					Case "[Koordinate der Anker]"
						' Point sections set only PL; DL keeps its old list, but PL is tested
						' first below.
						PL = LoadCase_G.AnchorPoint
					Case "[Koordinaten der Stutzenkanten]"
						PL = LoadCase_G.ColumnPoint
					Case "[Koordinaten der Nullinie]"
						PL = LoadCase_G.NullinePoint
					Case "[Koordinaten des Zug- und Druckpunktes]"
						PL = LoadCase_G.TenCompPoint
					Case "[Zug- und Druckkraft]"
						' Value sections clear PL so the following lines go to DL.
						PL = Nothing : DL = LoadCase_G.TensileCompression
					Case "[Betonspannungen in Stutzenkanten]"
						PL = Nothing : DL = LoadCase_G.ConcreteStress
					Case "[Kräfte in den Ankern]"
						PL = Nothing : DL = LoadCase_G.AnchorForce
					Case Else
						' Lines before any section header have neither list set and are skipped. A
						' blank line inside a section still adds an entry: (0,0) for points and 0
						' for values.
						If PL Is Nothing = False Then
							PL.Add(GetPoint(InString))
						ElseIf Not DL Is Nothing Then
							DL.Add(GetDouble(InString))
						End If
				End Select
			Loop Until InString Is Nothing
			Finally
				Stream.Close()
			End Try
		End Sub

		'Berechnet den Punkt aus dem Substring, der hinter dem Doppelpunkt steht
		Private Function GetPoint(ByVal PointString As String) As PointF
			Dim ResultPoint As New PointF(0, 0)
			Dim m As String
			Dim MFloats() As String
			Dim UpperBound As Integer
			Dim i As Integer

			' Text after the first colon is used, or the whole line when there is none. Splitting
			' on single spaces leaves empty entries between runs of spaces: "P1: 12.5   -3.0"
			' gives 12.5, "", "", -3.0, so Y is -3.0 and the loop steps back past the empty
			' entries to take X as 12.5.
			m = PointString.Substring(PointString.IndexOf(":"c) + 1).Trim
			MFloats = m.Split(New Char() {" "c})
			UpperBound = MFloats.GetUpperBound(0)
			i = UpperBound - 1
			' A parse error keeps whatever was set before it, for example Y with X still 0.
			Try
				' Only lines that split into at least three entries are parsed; others return
				' (0,0).
				If UpperBound > 1 Then
					ResultPoint.Y = Convert.ToSingle(MFloats(UpperBound), nfi)
					Do
						If MFloats(i).Length > 0 Then
							ResultPoint.X = Convert.ToSingle(MFloats(i), nfi)
							Exit Do
						End If
						i = i - 1
					Loop Until i < 0
				End If
			Catch
			End Try
			Return ResultPoint
		End Function

		Private Function GetDouble(ByVal DoubleString As String) As Double
			Dim d As Double
			Dim m As String
			Dim MFloats() As String
			Dim UpperBound As Integer

			' Reads the last space-separated entry after the colon: "N: 1500.0" gives 1500, and a
			' blank or non-numeric entry gives 0.
			m = DoubleString.Substring(DoubleString.IndexOf(":"c) + 1).Trim
			MFloats = m.Split(New Char() {" "c})
			UpperBound = MFloats.GetUpperBound(0)
			Try
				d = Convert.ToDouble(MFloats(UpperBound), nfi)
			Catch
				d = 0.0#
			End Try
			Return d
		End Function

	End Class

	Public Structure CaptionValue
		Private _Value As Double
		Private _Caption As String

		Property Caption() As String
			Get
				Return _Caption
			End Get
			Set(ByVal Value As String)
				_Caption = Value
			End Set
		End Property

		Property Value() As Double
			Get
				Return _Value
			End Get
			Set(ByVal Value As Double)
				_Value = Value
			End Set
		End Property

		''' <summary>
		''' Unlike the default structure value, whose caption is Nothing, this leaves an empty
		''' string.
		''' </summary>
		Public Sub Clear()
			_Value = 0.0#
			_Caption = String.Empty
		End Sub
	End Structure
End Namespace
