' Shows the status of an HCC calculation as two tree views, one for the MON status object and one
' for the END status object. Assigning Calculation binds both status objects. Each status Change
' event rebuilds its own tree, and the calculation's DoClear event empties both trees. Captions
' come from the Language object and are reloaded whenever it raises Changed. Window bounds are
' restored on load, and closing only hides the form until DoClose is set.
Option Strict Off
Option Explicit On 
Imports HDFrame
Namespace HCC
Partial Class frmStatus

	Public Sub New()
		MyBase.New()

		' Assigning the WithEvents field hooks _Language_Changed, so captions are filled only when
		' that object raises Changed; the constructor does not call SetLanguage itself.
		_Language = Language.Obj

		'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()

	End Sub

	''' <summary>
	''' Label k names the percentage value St(i)(j)(k) shown by RefreshTreeView, which reads indices
	''' 0 to 12.
	''' </summary>
	Private _StrStatus(12) As String

	Private WithEvents _Status_MON As Status
	Private WithEvents _Status_END As Status
	Private WithEvents _Language As Language
#Region "_Language_Changed: Sprache übertragen"
	Private Sub _Language_Changed(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles _Language.Changed
		SetLanguage()
	End Sub
	''' <summary>
	''' Index 0 is the prefix for numbered load-case nodes and index 1 the concrete-stress label;
	''' index 2 is not filled here.
	''' </summary>
	Private _spv(2) As String
	Private Sub SetLanguage()
		_spv(0) = "Lastfall"

		Dim i As Integer
		With _Language
			.Load(Name)

			Text = .GetString("Caption")

			TabPage_END.Text = .GetString("TabPage_END")
			TabPage_MON.Text = .GetString("TabPage_MON")
			_spv(0) = .GetString("TVNode_LoadCase")
			_spv(1) = .GetString("StrStatus_C")
			' Key "StrStatus_1" fills index 0, so index i - 1 holds key i. The loop runs to the
			' upper bound plus one, so every index up to 12 is filled here.
			For i = 1 To _StrStatus.GetUpperBound(0) + 1
				_StrStatus(i - 1) = .GetString("StrStatus_" & i.ToString)
			Next
			.Clear()
		End With

	End Sub

#End Region

	Private Sub Clear()
		TreeView_MON.Nodes.Clear()
		TreeView_END.Nodes.Clear()
	End Sub
#Region "   _Calculation Clear Event"
	Private WithEvents _Calculation As CalHCC

	Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
		Clear()
	End Sub
#End Region

	Private _NodeExpandLevel As Integer
	''' <summary>
	''' Rebuilds the whole tree on each call in four levels: overall status, one node per entry of
	''' St, numbered load cases, then checks. Image 1 marks a passed check and image 2 a failed one.
	''' BeginUpdate and EndUpdate stop repainting while the nodes are added.
	''' </summary>
	Private Sub RefreshTreeView(ByVal TrV As TreeView, ByVal St As Status)
		Dim lng As Integer
		With TrV
			.BeginUpdate()
			.Nodes.Clear()

			Dim NdSt As TreeNode
			NdSt = .Nodes.Add("Status (" & St.SelectBolt & ")")
			If St.SumStatus = True Then
				NdSt.ImageIndex = 1
				NdSt.SelectedImageIndex = 1
			Else
				NdSt.ImageIndex = 2
				NdSt.SelectedImageIndex = 2
			End If
			Dim i As Integer
			Dim Nd As TreeNode
			Dim NdC As TreeNode
			' Aufruf aller Lastfälle
			For i = 0 To St.Count - 1
				Nd = NdSt.Nodes.Add(St(i).Caption)
				If St(i).SumStatus = True Then
					Nd.ImageIndex = 1
					Nd.SelectedImageIndex = 1
				Else
					Nd.ImageIndex = 2
					Nd.SelectedImageIndex = 2
				End If
				Dim j As Integer
				' Aufruf aller Knoten
				For j = 0 To St(i).Count - 1
					Dim NdN As TreeNode
					' Numbering starts at 1, so j = 0 gives the prefix followed by " 1".
					NdN = Nd.Nodes.Add(_spv(0) & " " & (j + 1).ToString)
					If St(i)(j).SumStatus = True Then
						NdN.ImageIndex = 1
						NdN.SelectedImageIndex = 1
					Else
						NdN.ImageIndex = 2
						NdN.SelectedImageIndex = 2
					End If
					'=================================================
					' Betonspannungn
					NdC = NdN.Nodes.Add(_spv(1))
					If St(i)(j).ConcreteSection = True Then
						NdC.ImageIndex = 1
						NdC.SelectedImageIndex = 1
					Else
						' Image 3 is used only here, for a load case whose ConcreteSection is
						' False.
						NdC.ImageIndex = 3
						NdC.SelectedImageIndex = 3
					End If
					'=================================================
					' Alle restlichen Eigenschaften
					For lng = 0 To (UBound(_StrStatus))
						' Zero or negative values add no node. A value of 85 gives "  85% " plus
						' its label with image 1, while 120 gets image 2 because it exceeds 100.
						If St(i)(j)(lng) > 0 Then
							NdC = NdN.Nodes.Add(St(i)(j)(lng).ToString.PadLeft(4, " ") _
							& "% " & _StrStatus(lng))
							If St(i)(j)(lng) <= 100 Then
								NdC.ImageIndex = 1
								NdC.SelectedImageIndex = 1
							Else
								NdC.ImageIndex = 2
								NdC.SelectedImageIndex = 2
							End If
						End If
					Next


				Next
			Next
			.ExpandAll()
			' This resets the value to the top of the 0 to 3 range that KeyDown keeps.
			_NodeExpandLevel = 3

			NdSt.EnsureVisible()

			.EndUpdate()
		End With


	End Sub

#Region "Status_Change Event"
	Private Sub _Status_END_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Status_END.Change
		RefreshTreeView(TreeView_END, _Status_END)
	End Sub
	Private Sub _Status_MON_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Status_MON.Change
		RefreshTreeView(TreeView_MON, _Status_MON)
	End Sub
#End Region

	Private _DoClose As Boolean = False
	Public Property DoClose() As Boolean
		Get
			Return _DoClose
		End Get
		Set(ByVal Value As Boolean)
			_DoClose = Value
		End Set
	End Property
	Public Property Calculation() As CalHCC
		Get
			Return _Calculation
		End Get
		Set(ByVal Value As CalHCC)
			_Calculation = Value
			' Rebinding the WithEvents fields routes the new calculation's Change events to the
			' trees. Value must not be Nothing, because its members are read.
			_Status_MON = _Calculation.Status_MON
			_Status_END = _Calculation.Status_END

		End Set
	End Property

#Region "Form frmStatus"
	Private Sub frmStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Stored values are used when present; otherwise the designer's current bounds are the
		' fallback.
		Left = CType(Setting.GetValue(Name, "Left", Left), Integer)
		Top = CType(Setting.GetValue(Name, "Top", Top), Integer)
		Height = CType(Setting.GetValue(Name, "Height", Size.Height), Integer)
		Width = CType(Setting.GetValue(Name, "Width", Size.Width), Integer)
	End Sub

	Private Sub frmStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Select Case e.KeyValue
			Case System.Windows.Forms.Keys.Add 'mit Numkey+
				' Numpad plus and minus step the level by one, clamped between 0 and 3.
				If _NodeExpandLevel < 3 Then
					_NodeExpandLevel = _NodeExpandLevel + 1
				End If
			Case System.Windows.Forms.Keys.Subtract 'mit Numkey-
				If _NodeExpandLevel > 0 Then
					_NodeExpandLevel = _NodeExpandLevel - 1
				End If
		End Select
	End Sub

	Private Sub frmStatus_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' With DoClose False, closing is cancelled and the form is hidden, so the same instance
		' and its trees stay alive for later display.
		If _DoClose = False Then
			e.Cancel = True
			Me.Hide()

		Else
			' Bounds are saved only in the Normal state, so a minimized or maximized size is not
			' restored at the next Load.
			If Me.WindowState = FormWindowState.Normal Then
				Setting.SetValue(Name, "Left", Left.ToString)
				Setting.SetValue(Name, "Top", Top.ToString)
				Setting.SetValue(Name, "Height", Height.ToString)
				Setting.SetValue(Name, "Width", Width.ToString)
			End If
		End If

	End Sub
#End Region

End Class

End Namespace
