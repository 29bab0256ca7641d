Imports System.Data

Namespace LORRALOR
	''' <summary>
	''' Typed DataSet of the shoe geometry (table "Bolt", one row per shoe, lengths in mm), read from
	''' the embedded LORRALORGeoData.xml or from a file the user saved (ShoesGeoData).
	''' </summary>
	Public Class LORRALORGeoData
		Inherits DataSet

		''' <summary>
		''' Each name becomes a Single column after "Name", in this order. BoltRow reads each one by
		''' this exact name, so a column must be added or renamed both here and in its BoltRow
		''' property.
		''' </summary>
		Private Shared ReadOnly SingleColumns() As String = {"x1", "x2", "x3", "x4", "xd", "d", "f", "S1", "S2", "S3", "S4", "S5", "SL", "SB", "Sds", "ds", "lds", "K"}

		Public Sub New()
			DataSetName = "LORRALORGeoData"
			' The table is created before its columns are added, so every row that is made later
			' already comes from BoltDataTable and is a BoltRow.
			Dim t As New BoltDataTable
			t.Columns.Add("Name", GetType(String))
			For Each c As String In SingleColumns
				t.Columns.Add(c, GetType(Single))
			Next
			Tables.Add(t)
		End Sub

		''' <summary>
		''' This class is private, so outside code only sees it as the DataTable in Tables("Bolt").
		''' Its rows can still be cast to BoltRow because of the two overrides below.
		''' </summary>
		Private Class BoltDataTable
			Inherits DataTable

			Public Sub New()
				' DataSet XML uses the table name as the element name of each row, so "Bolt" must
				' match the row elements in the geometry files.
				MyBase.New("Bolt")
			End Sub

			''' <summary>
			''' Overriding both this method and GetRowType makes every row the table creates a
			''' BoltRow, including rows added when data is read.
			''' </summary>
			Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
				Return New BoltRow(builder)
			End Function

			Protected Overrides Function GetRowType() As Type
				Return GetType(BoltRow)
			End Function
		End Class

		Public Class BoltRow
			Inherits DataRow

			Friend Sub New(ByVal builder As DataRowBuilder)
				MyBase.New(builder)
			End Sub

			''' <summary>
			''' A column name that is not in the table throws an ArgumentException. A DBNull cell
			''' throws an InvalidCastException in CSng, so every column a caller reads must be
			''' filled in that row.
			''' </summary>
			Private Function Value(ByVal Column As String) As Single
				Return CSng(Me(Column))
			End Function

			''' <summary>
			''' Every property is read-only and returns the cell converted to Single. Values can
			''' only be changed through the DataRow indexer.
			''' </summary>
			Public ReadOnly Property x1() As Single
				Get
					Return Value("x1")
				End Get
			End Property
			Public ReadOnly Property x2() As Single
				Get
					Return Value("x2")
				End Get
			End Property
			Public ReadOnly Property x3() As Single
				Get
					Return Value("x3")
				End Get
			End Property
			Public ReadOnly Property x4() As Single
				Get
					Return Value("x4")
				End Get
			End Property
			Public ReadOnly Property xd() As Single
				Get
					Return Value("xd")
				End Get
			End Property
			Public ReadOnly Property d() As Single
				Get
					Return Value("d")
				End Get
			End Property
			Public ReadOnly Property f() As Single
				Get
					Return Value("f")
				End Get
			End Property
			Public ReadOnly Property S1() As Single
				Get
					Return Value("S1")
				End Get
			End Property
			Public ReadOnly Property S2() As Single
				Get
					Return Value("S2")
				End Get
			End Property
			Public ReadOnly Property S3() As Single
				Get
					Return Value("S3")
				End Get
			End Property
			Public ReadOnly Property S4() As Single
				Get
					Return Value("S4")
				End Get
			End Property
			Public ReadOnly Property S5() As Single
				Get
					Return Value("S5")
				End Get
			End Property
			Public ReadOnly Property SL() As Single
				Get
					Return Value("SL")
				End Get
			End Property
			Public ReadOnly Property SB() As Single
				Get
					Return Value("SB")
				End Get
			End Property
			Public ReadOnly Property Sds() As Single
				Get
					Return Value("Sds")
				End Get
			End Property
			Public ReadOnly Property ds() As Single
				Get
					Return Value("ds")
				End Get
			End Property
			Public ReadOnly Property lds() As Single
				Get
					Return Value("lds")
				End Get
			End Property
			Public ReadOnly Property K() As Single
				Get
					Return Value("K")
				End Get
			End Property
		End Class
	End Class
End Namespace
