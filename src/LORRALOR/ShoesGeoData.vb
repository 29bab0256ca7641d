' Wraps a typed geometry dataset whose "Bolt" table is read from an embedded XML resource or a
' file, and offers it both as a table and as a read-only DataView. Init picks the current row by
' its Name and can also filter the view to that name; the single-value properties then read fields
' of that row. Load swaps in a new dataset and view, and Save writes the current dataset back out
' as XML.
Imports System.Data
Namespace LORRALOR
	Public Class ShoesGeoData
		Private _Ds As DataSet = New LORRALORGeoData
		''' <summary>
		''' Set only by Init; it stays Nothing until Init finds a matching name.
		''' </summary>
		Private _Row As LORRALORGeoData.BoltRow
		Private _Dv As New DataView
		Private _WithDataViewRefresh As Boolean = True
		''' <summary>
		''' Shared instance built on first use, so the embedded resource is read at that point.
		''' </summary>
		Public Shared Obj As New ShoesGeoData
		Public ReadOnly Property ShoesDataTable() As DataTable
			Get
				Return (_Ds.Tables("Bolt"))
			End Get
		End Property
		Public ReadOnly Property ShoesDataView() As DataView
			Get
				Return (_Dv)
			End Get
		End Property
		Public ReadOnly Property Ds() As DataSet
			Get
				Return (_Ds)
			End Get
		End Property
		Public ReadOnly Property Dv() As DataView
			Get
				Return (_Dv)
			End Get
		End Property
		''' <summary>
		''' Indexes the view as it is filtered now, so after Init with a matching name, index 0 is
		''' that row.
		''' </summary>
		Default Public ReadOnly Property Name(ByVal Row As Integer) As String
			Get
				Dim _DrV As DataRowView
				_DrV = _Dv(Row)
				Return (_DrV("Name").ToString)
			End Get
		End Property
		''' <summary>
		''' When False, Init changes only the current row and leaves the view's filter as it was.
		''' </summary>
		Public Property WithDataViewRefresh() As Boolean
			Get
				Return (_WithDataViewRefresh)
			End Get
			Set(ByVal Value As Boolean)
				_WithDataViewRefresh = Value
			End Set
		End Property
		''' <summary>
		''' Needs a prior Init that found a row. An index outside 1 to 4 matches no case and returns
		''' the Single default of 0.
		''' </summary>
		Public ReadOnly Property x(ByVal Index As Byte) As Single
			Get
				Select Case Index
					Case 1
						Return _Row.x1
					Case 2
						Return _Row.x2
					Case 3
						Return _Row.x3
					Case 4
						Return _Row.x4
				End Select
			End Get
		End Property
		Public ReadOnly Property xd() As Single
			Get
				Return _Row.xd
			End Get
		End Property
		Public ReadOnly Property d() As Single
			Get
				Return _Row.d
			End Get
		End Property
		Public ReadOnly Property f() As Single
			Get
				Return _Row.f
			End Get
		End Property
		''' <summary>
		''' Same pattern as x, over indexes 1 to 5.
		''' </summary>
		Public ReadOnly Property s(ByVal Index As Byte) As Single
			Get
				Select Case Index
					Case 1
						Return _Row.S1
					Case 2
						Return _Row.S2
					Case 3
						Return _Row.S3
					Case 4
						Return _Row.S4
					Case 5
						Return _Row.S5
				End Select
			End Get
		End Property
		Public ReadOnly Property SL() As Single
			Get
				Return _Row.SL
			End Get
		End Property

		Public ReadOnly Property SB() As Single
			Get
				Return _Row.SB
			End Get
		End Property
		Public ReadOnly Property Sds() As Single
			Get
				Return _Row.Sds
			End Get
		End Property
		Public ReadOnly Property dsR() As Single
			Get
				Return _Row.ds
			End Get
		End Property
		Public ReadOnly Property lds() As Single
			Get
				Return _Row.lds
			End Get
		End Property
		Public ReadOnly Property K() As Single
			Get
				Return _Row.K
			End Get
		End Property
		Public Sub New()
			' The resource name is the product name plus ".LORRALORGeoData.xml", so it must match
			' the embedded file's name.
			_Ds.ReadXml(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".LORRALORGeoData.xml"))
			_Dv = _Ds.DefaultViewManager.CreateDataView(_Ds.Tables("Bolt"))
			_Dv.AllowNew = False
			_Dv.AllowEdit = False
		End Sub
		Public Sub Init(ByVal Caption As String)
			Dim _FilteredRows() As DataRow
			' Quotes are doubled for the filter syntax, so a'b becomes a''b; Nothing is treated as
			' an empty name.
			Dim _SafeCaption As String = If(Caption, "").Replace("'", "''")
			_FilteredRows = _Ds.Tables("Bolt").Select(String.Format("Name = '{0}'", _SafeCaption))
			If _FilteredRows.Length > 0 Then
				' With duplicate names, the first row found is used.
				_Row = _FilteredRows(0)
			Else
				_Row = Nothing
			End If
			If _WithDataViewRefresh Then
				If _SafeCaption.Length > 0 Then
					_Dv.RowFilter = String.Format("Name = '{0}'", _SafeCaption)
				Else
					' An empty name clears the filter, so the view shows every row.
					_Dv.RowFilter = ""
				End If
			End If
		End Sub
		Public Sub Load(ByVal FileName As String)
			Try
				' The new dataset replaces the old one before reading. If reading fails, it stays
				' in place while _Dv still views the old table, and _Row is not reset by Load in
				' either case.
				_Ds.Dispose()
				_Ds = New LORRALORGeoData
				' "-" reloads the embedded default data instead of a file.
				If FileName = "-" Then
					_Ds.ReadXml(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".LORRALORGeoData.xml"))
				Else
					_Ds.ReadXml(FileName)
				End If
				_Dv.Dispose()
				_Dv = _Ds.DefaultViewManager.CreateDataView(_Ds.Tables("Bolt"))
				_Dv.AllowNew = False
				_Dv.AllowEdit = False
			Catch ex As Exception
				MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub
		Public Sub Save(ByVal FileName As String)
			Try
				_Ds.WriteXml(FileName)
			Catch ex As Exception
				MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End Sub
	End Class
End Namespace
