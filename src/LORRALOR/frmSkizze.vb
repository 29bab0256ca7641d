' Shows a sketch area and a list of data for a selected bolt, refreshed from a calculation object.
' Display stores the calculation and shows the form. From then on, the calculation's IsCalculated
' event passes the selected bolt's caption to zeig_Bolzen, which fills ListBox1 from a fixed-width
' data file, and DoClear hides and empties the list. Caption and section headings come from the
' language object, reloaded whenever it raises Changed. The picture box paints a bitmap that is
' recreated on every resize.
Option Strict Off
Option Explicit On 

Imports HDFrame.Language

Namespace LORRALOR
	Partial Public Class frmSkizze

		Public Sub New()
			MyBase.New()

			'This call is required by the Windows Form Designer.
			InitializeComponent()
			' Must follow InitializeComponent, because the caption is set on the constructed form
			' and the headings are read later by zeig_Bolzen.
			SetLanguage()

		End Sub

#Region " Members "
		Private WithEvents _Calculation As CalHCC
		Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
		Private _bkBitmap As Bitmap
		''' <summary>
		''' Seven headings, indices 0 to 6, filled from keys txtData_1 to txtData_7.
		''' </summary>
		Private _txtData(6) As String
#End Region

#Region " Properties "
		Public ReadOnly Property bkBitmap() As Bitmap
			Get
				Return _bkBitmap
			End Get
		End Property
#End Region

#Region " Sprache setzen "
		Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
			SetLanguage()
		End Sub

		Private Sub SetLanguage()
			With _Language
				.Load(Me.Name)

				Me.Text = .GetString("Caption")

				Dim i As Integer
				For i = 0 To _txtData.GetUpperBound(0)
					_txtData(i) = .GetString("txtData_" & (i + 1).ToString)
				Next i

				.Clear()
			End With
		End Sub
#End Region

		Public Sub Display(ByVal Calculation As HDFrame.CalculationBasis)
			' The parameter is typed CalculationBasis, so this assignment depends on Option Strict
			' Off to narrow it at run time to CalHCC and attach its event handlers.
			_Calculation = Calculation
			Me.Show()
		End Sub

		''' <summary>
		''' Looks up BName in dalnono.bib, a fixed-width file. Characters 0-24 hold the bolt name
		''' and 25-34 the type; every record must reach column 249, or Substring throws, listing stops
		''' and the error is shown.
		''' </summary>
		Public Sub zeig_Bolzen(ByVal BName As String)
			Dim i As Integer = 0
			Dim j As Integer = 0
			Dim k As Integer = 0
			Dim hef As Integer
			Dim BW As String
			Dim zeile As String
			Try
				DalnonoBIB.Obj.Load(BName)

				FileOpen(1, [Global].StartupPath & "dalnono.bib", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
				While Not EOF(1)
					Input(1, zeile)
					BW = zeile.Substring(0, 25).Trim
					' Only the first record whose trimmed name equals BName is shown, and i marks
					' that it was found.
					If BW = BName And i = 0 Then
						i = 1
						' The type value in columns 25 to 34 decides which lines are listed; type
						' 2 adds the rows guarded by j = 2.
						j = Val(zeile.Substring(25, 10).Trim)
						k = Val(zeile.Substring(235, 5).Trim)
						ListBox1.Items.Clear()
						ListBox1.Items.Add(_txtData(0))
						ListBox1.Items.Add(" " & zeile.Substring(0, 25).Trim)
						ListBox1.Items.Add(" ")
						ListBox1.Items.Add(_txtData(1))
						ListBox1.Items.Add(" hn = " & zeile.Substring(35, 10).Trim & " mm")
						' For example, hn = 100 and k = 20 give hef = 80; Str puts a leading space
						' on positive numbers, so the line reads " h ef =  80 mm".
						If j = 2 Then hef = (Val(zeile.Substring(35, 10).Trim) - Val(zeile.Substring(45, 10).Trim))
						If j = 2 Then ListBox1.Items.Add(" h ef = " & Str(hef) & " mm")
						If j = 2 Then ListBox1.Items.Add(" k = " & zeile.Substring(45, 10).Trim & " mm")
						ListBox1.Items.Add(" d1 = " & zeile.Substring(55, 10).Trim & " mm")
						If j = 2 Then ListBox1.Items.Add(" d2 = " & zeile.Substring(65, 10).Trim & " mm")
						ListBox1.Items.Add(" d3 = " & zeile.Substring(185, 10).Trim & " mm")
						ListBox1.Items.Add(" ")
						ListBox1.Items.Add(_txtData(2))
						ListBox1.Items.Add(" a = " & zeile.Substring(205, 10).Trim & " mm")
						If j = 2 Then ListBox1.Items.Add(" s min = " & zeile.Substring(75, 10).Trim & " mm")
						If j = 2 Then ListBox1.Items.Add(" c min = " & zeile.Substring(85, 10).Trim & " mm")
						ListBox1.Items.Add(" ")
						ListBox1.Items.Add(_txtData(3))
						ListBox1.Items.Add(" N Rk,s = " & zeile.Substring(95, 10).Trim & " kN")
						If j = 2 Then ListBox1.Items.Add(" N Rk,p = " & zeile.Substring(105, 10).Trim & " kN")
						ListBox1.Items.Add(" V Rk,s = " & zeile.Substring(115, 10).Trim & " kN")
						ListBox1.Items.Add(" M Rk,s = " & zeile.Substring(215, 10).Trim & " Nm")
						ListBox1.Items.Add(" ")
						ListBox1.Items.Add(_txtData(4))
						ListBox1.Items.Add(" gamma mc,N = " & zeile.Substring(125, 10).Trim)
						ListBox1.Items.Add(" gamma mc,V = " & zeile.Substring(135, 10).Trim)
						ListBox1.Items.Add(" gamma ms,N = " & zeile.Substring(145, 10).Trim)
						ListBox1.Items.Add(" gamma ms,V = " & zeile.Substring(155, 10).Trim)
						If j = 2 Then ListBox1.Items.Add(" gamma ms,hN = " & zeile.Substring(165, 10).Trim)
						ListBox1.Items.Add(" gamma s,hV = " & zeile.Substring(175, 10).Trim)
						ListBox1.Items.Add(" ")
						ListBox1.Items.Add(_txtData(5) & " " & zeile.Substring(240, 9).Trim & " mm")
						ListBox1.Items.Add(" n = " & zeile.Substring(235, 5).Trim & " " & _txtData(6))
						Exit While
					End If
				End While
			Catch ex As Exception
				zeile = "Fehler"
				MsgBox(ex.Message, MsgBoxStyle.Exclamation)
			Finally
				' Runs after a match, at end of file, or after an error, so file number 1 is
				' closed before the next call reopens it.
				FileClose(1)
			End Try
		End Sub

		Private Sub frmSkizze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
			Panel_Text.Width = 150
		End Sub

		Private Sub PBox_Skizze_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBox_Skizze.Paint
			' Stretches the bitmap to the current box size, so it depends on Resize having already
			' created _bkBitmap.
			e.Graphics.DrawImage(_bkBitmap, 0, 0, PBox_Skizze.Width, PBox_Skizze.Height)
		End Sub

		Private Sub PBox_Skizze_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBox_Skizze.Resize
			' Releases the previous bitmap before replacing it with one sized to the new box.
			If _bkBitmap Is Nothing = False Then _bkBitmap.Dispose()

			_bkBitmap = New Bitmap(PBox_Skizze.Width, PBox_Skizze.Height)
		End Sub

		Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
			' With no selected bolt, the list keeps whatever it already shows.
			If _Calculation.SelectedBolt Is Nothing = False Then
				ListBox1.Visible = True
				zeig_Bolzen(_Calculation.SelectedBolt.Caption)
			End If
		End Sub

		Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
			ListBox1.Visible = False
			ListBox1.Items.Clear()
		End Sub

		Private Sub frmSkizze_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
			Dim KeyCode As System.Windows.Forms.Keys = e.KeyCode
			Select Case KeyCode
				Case System.Windows.Forms.Keys.F1
					' F1 opens the language object's help file at a fixed topic.
					Help.ShowHelp(Me, _Language.HelpFile, CType(15, System.Windows.Forms.HelpNavigator), 1400)
			End Select
		End Sub
	End Class
End Namespace
