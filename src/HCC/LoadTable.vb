' Holds load combination data. TSF_GQ is a pair of factors for G and Q, TSFList is a serializable
' list of them, and LoadCombi_Wizard is an abstract base whose subclasses write themselves to XML
' and read themselves back. LoadCombi_Wizard_1 keeps a G load case, a Q load case and a list of
' factor pairs. Its XML puts G first, Q second and the pairs after, which is the child order its
' Load relies on. Clone on the list and on the wizard makes deep copies through binary
' serialization.
Imports System.Xml

Namespace HCC

	<Serializable()> _
	Public Class TSF_GQ

		Private _TSF_G As Double
		Property TSF_G() As Double
			Get
				Return _TSF_G
			End Get
			Set(ByVal Value As Double)
				_TSF_G = Value
			End Set
		End Property

		Private _TSF_Q As Double
		Property TSF_Q() As Double
			Get
				Return _TSF_Q
			End Get
			Set(ByVal Value As Double)
				_TSF_Q = Value
			End Set
		End Property

		Function GetXML() As String
			' Numbers are written in the current culture, and single quotes become double quotes.
			Dim Result As String = String.Format("<TSF G='{0}' Q='{1}'/>", _TSF_G, _TSF_Q)
			Return Result.Replace("'", System.Convert.ToChar(34).ToString)
		End Function

		Sub Load(ByRef XmlNode As XmlNode)
			' "0" is passed to GetAttributes as the default for each attribute.
			_TSF_G = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode, "G", "0"))
			_TSF_Q = CDbl(HDFrame.Data.DataElement.GetAttributes(XmlNode, "Q", "0"))
		End Sub

		'Für die Testanzeige
		Public Overrides Function ToString() As String
			' Factors within 0.001 of zero are left out: G 1.35 and Q 1.5 give "1.35 x G + 1.5 x
			' Q", G 0 and Q 1.5 give "1.5 x Q", and both zero give an empty string.
			ToString = String.Empty
			If Math.Abs(_TSF_G) > 0.001 Then ToString += _TSF_G.ToString("0.0###") + " x G"
			If Math.Abs(_TSF_Q) > 0.001 Then
				If ToString.Length > 0 Then ToString += " + "
				ToString += _TSF_Q.ToString("0.0###") + " x Q"
			End If
		End Function
	End Class


	'TSF_GQ
	<Serializable()> _
	Public Class TSFList
		Inherits CollectionBase

		'Zugriffsfunktion
		Default Public Property Item(ByVal index As Integer) As TSF_GQ
			Get
				Return CType(List(index), TSF_GQ)
			End Get
			Set(ByVal Value As TSF_GQ)
				List(index) = Value
			End Set
		End Property

		' add an item to the collection
		Public Sub Add(ByVal objViewBase As TSF_GQ)
			List.Add(objViewBase)
		End Sub

		'Insert an item to the collection
		Public Sub Insert(ByVal Index As Integer, ByVal Obj As TSF_GQ)
			List.Insert(Index, Obj)
		End Sub

		Public Sub Remove(ByVal Index As Integer)
			' An invalid index is ignored.
			Try
				List.RemoveAt(Index)
			Catch ex As Exception
			End Try
		End Sub

		'Kopiert die Liste 
		Public Function Clone() As TSFList
			Dim Stream As New System.IO.MemoryStream
			Dim Bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
			Bf.Serialize(Stream, Me)
			Stream.Seek(0, IO.SeekOrigin.Begin)

			Clone = CType(Bf.Deserialize(Stream), TSFList)
			Stream.Close()
		End Function

	End Class

	<Serializable()> _
	Public MustInherit Class LoadCombi_Wizard
		MustOverride Function GetXML() As String
		MustOverride Sub Load(ByRef XmlNode As XmlNode)

		'Kopiert die Liste 
		Public Function Clone() As LoadCombi_Wizard
			' Every field of a subclass must be serializable; LoadCombi_Wizard_1 holds LoadCase
			' and TSFList, both marked so.
			Dim Stream As New System.IO.MemoryStream
			Dim Bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
			Bf.Serialize(Stream, Me)
			Stream.Seek(0, IO.SeekOrigin.Begin)

			Clone = CType(Bf.Deserialize(Stream), LoadCombi_Wizard)
			Stream.Close()
		End Function

	End Class

	<Serializable()> _
	Public Class LoadCombi_Wizard_1
		Inherits LoadCombi_Wizard

		Private _Load_G As New LoadCase
		ReadOnly Property Load_G() As LoadCase
			Get
				Return _Load_G
			End Get
		End Property

		Private _Load_Q As New LoadCase
		ReadOnly Property Load_Q() As LoadCase
			Get
				Return _Load_Q
			End Get
		End Property

		Private _TSF As New TSFList
		ReadOnly Property TSF() As TSFList
			Get
				Return _TSF
			End Get
		End Property

		Public Overrides Function GetXML() As String
			' Typ='1' marks this subclass in the XML; the children follow in the order G case, Q
			' case, then one TSF element per factor pair.
			Dim Result As String = "<Wizard Typ='1'>"

			Result &= _Load_G.GetXML
			Result &= _Load_Q.GetXML
			For i As Integer = 0 To _TSF.Count - 1
				Result &= _TSF(i).GetXML
			Next
			Result &= "</Wizard>"
			Return Result.Replace("'", System.Convert.ToChar(34).ToString)
		End Function

		Public Overrides Sub Load(ByRef XmlNode As XmlNode)
			Try
				' Children are read by position, so the order written by GetXML must be kept.
				' Errors are swallowed, leaving whatever was read before them, and _TSF is not
				' emptied first, so each Load appends to the existing pairs.
				_Load_G.Load(XmlNode.ChildNodes(0))
				_Load_Q.Load(XmlNode.ChildNodes(1))
				Dim TSF As TSF_GQ
				For i As Integer = 2 To XmlNode.ChildNodes.Count - 1
					TSF = New TSF_GQ
					TSF.Load(XmlNode.ChildNodes(i))
					_TSF.Add(TSF)
				Next
			Catch
			End Try
		End Sub

	End Class

End Namespace
