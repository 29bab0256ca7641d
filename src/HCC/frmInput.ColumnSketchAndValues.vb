' Draws a preview sketch into the background bitmap of _frmSkizze and moves values between the
' input controls and _DataElement. draw_stu paints a square or round section with optional edge
' lines and red dimension lines, while draw_Kante paints an octagon with two k dimensions; both
' clear the bitmap first and end by invalidating PBox_Skizze. set_Tab keeps the controls
' consistent: it zeroes and disables unchecked distance editors, switches the offered options on
' cbCircleColumn, swaps the selection images and refills cb_HCCType for the selected type.
' RefreshValues copies the control values into _DataElement, and RestoreData replaces _DataElement
' with a clone of a given element, restores the controls and raises NormChanged.
Imports HDFrame.Foundation
Imports HDFrame.Language
Imports HDFrame.Windows
Imports HDFrame.Data
Imports UBaustatik
Imports System.Math
Imports System.Globalization.CultureInfo
Imports HDFrame.Units


Namespace HCC
Partial Public Class frmInput
	Inherits System.Windows.Forms.Form
	Implements HDFrame.Data.IDataSelectedElementHandling



	Private Sub draw_stu(ByVal a As Boolean, ByVal b As Boolean, ByVal l As Boolean, ByVal r As Boolean, ByVal o As Boolean, ByVal u As Boolean, ByVal rund As Boolean)


		Dim x1 As Integer
		Dim y1 As Integer
		Dim g As Graphics = Graphics.FromImage(_frmSkizze.bkBitmap)
		Dim rec As Rectangle
		Dim pen3 As New Pen(Color.Black, 3)
		Dim fnt As New Font("Arial", 12)

		' Convert.ToInt32 rounds half to even, so a 301 px wide box gives 150.5 and x1 = 150. For
		' a 300 x 200 box the section spans (130,80) to (170,120), 40 px on a side.
		x1 = Convert.ToInt32(_frmSkizze.PBox_Skizze.Width / 2)
		y1 = Convert.ToInt32(_frmSkizze.PBox_Skizze.Height / 2)
		rec = New Rectangle(x1 - 20, y1 - 20, 40, 40)

		' The bitmap is drawn on again on every call, so it is cleared first; without this,
		' earlier sketches would remain underneath.
		g.Clear(Color.White)
		If rund = False Then
			g.FillRectangle(Brushes.DarkGray, rec)
			g.DrawRectangle(pen3, rec)
		Else
			g.FillEllipse(Brushes.DarkGray, rec)
			g.DrawEllipse(pen3, rec)
		End If

		'Ursprung

		g.DrawLine(Pens.Black, 10, y1 + y1 - 10, 50, y1 + y1 - 10)
		' Together with the line above, these strokes form the x arrow at y = 2*y1 - 10, which is
		' 10 px above the bottom edge when the height is even (y = 190 for height 200).
		g.DrawLine(Pens.Black, 40, y1 + y1 - 14, 50, y1 + y1 - 10)
		g.DrawLine(Pens.Black, 40, y1 + y1 - 6, 50, y1 + y1 - 10)
		g.DrawString("x", fnt, Brushes.Black, 60, y1 + y1 - 25)
		' The y axis rises 40 px from the same point, so both arrows share the origin (10, 2*y1 -
		' 10).
		g.DrawLine(Pens.Black, 10, y1 + y1 - 10, 10, y1 + y1 - 50)
		g.DrawLine(Pens.Black, 6, y1 + y1 - 40, 10, y1 + y1 - 50)
		g.DrawLine(Pens.Black, 14, y1 + y1 - 40, 10, y1 + y1 - 50)
		g.DrawString("y", fnt, Brushes.Black, 10, y1 + y1 - 75)

		If a = True Then
			' Dimension a spans the section width 100 px above the centre. Its extension lines
			' start 65 px above the centre, leaving a 45 px gap to the section top.
			g.DrawLine(Pens.Red, x1 - 20 - _MLine_Outstand, y1 - 100, x1 + 20 + _MLine_Outstand, y1 - 100)
			g.DrawLine(Pens.Red, x1 - 20, y1 - 65, x1 - 20, y1 - 110)
			g.DrawLine(Pens.Red, x1 + 20, y1 - 65, x1 + 20, y1 - 110)
			g.DrawString("a", fnt, Brushes.Black, x1 - 8, y1 - 120)
		End If
		If b = True Then
			' Dimension b mirrors a on the right side, 100 px from the centre, and measures the
			' section height.
			g.DrawLine(Pens.Red, x1 + 100, y1 - 20 - _MLine_Outstand, x1 + 100, y1 + 20 + _MLine_Outstand)
			g.DrawLine(Pens.Red, x1 + 65, y1 - 20, x1 + 110, y1 - 20)
			g.DrawLine(Pens.Red, x1 + 65, y1 + 20, x1 + 110, y1 + 20)
			g.DrawString("b", fnt, Brushes.Black, x1 + 105, y1 - 10)
		End If
		If l = True Then
			' The thick line sits 60 px left of the centre, so a1 measures the 40 px gap from it
			' to the section edge at x1 - 20.
			g.DrawLine(pen3, x1 - 60, y1 - 60, x1 - 60, y1 + 60)
			g.DrawLine(Pens.Red, x1 - 60 - _MLine_Outstand, y1 + 100, x1 - 20 + _MLine_Outstand, y1 + 100)
			g.DrawLine(Pens.Red, x1 - 60, y1 + 65, x1 - 60, y1 + 110)
			g.DrawLine(Pens.Red, x1 - 20, y1 + 65, x1 - 20, y1 + 110)
			g.DrawString("a1", fnt, Brushes.Black, x1 - 50, y1 + 80)
		End If
		If r = True Then
			' Same layout as the left side, mirrored to the right for a2.
			g.DrawLine(pen3, x1 + 60, y1 - 60, x1 + 60, y1 + 60)
			g.DrawLine(Pens.Red, x1 + 20 - _MLine_Outstand, y1 + 100, x1 + 60 + _MLine_Outstand, y1 + 100)
			g.DrawLine(Pens.Red, x1 + 20, y1 + 65, x1 + 20, y1 + 110)
			g.DrawLine(Pens.Red, x1 + 60, y1 + 65, x1 + 60, y1 + 110)
			g.DrawString("a2", fnt, Brushes.Black, x1 + 28, y1 + 80)
		End If
		If o = True Then
			' The top line and its a3 dimension are placed like the left ones, rotated so the
			' dimension stands vertically at x1 - 100.
			g.DrawLine(pen3, x1 - 60, y1 - 60, x1 + 60, y1 - 60)
			g.DrawLine(Pens.Red, x1 - 100, y1 - 60 - _MLine_Outstand, x1 - 100, y1 - 20 + _MLine_Outstand)
			g.DrawLine(Pens.Red, x1 - 110, y1 - 60, x1 - 65, y1 - 60)
			g.DrawLine(Pens.Red, x1 - 110, y1 - 20, x1 - 65, y1 - 20)
			g.DrawString("a3", fnt, Brushes.Black, x1 - 126, y1 - 50)
		End If
		If u = True Then
			' The bottom line and a4 mirror the top case, spanning y1 + 20 to y1 + 60.
			g.DrawLine(pen3, x1 - 60, y1 + 60, x1 + 60, y1 + 60)
			g.DrawLine(Pens.Red, x1 - 100, y1 + 20 - _MLine_Outstand, x1 - 100, y1 + 60 + _MLine_Outstand)
			g.DrawLine(Pens.Red, x1 - 110, y1 + 60, x1 - 65, y1 + 60)
			g.DrawLine(Pens.Red, x1 - 110, y1 + 20, x1 - 65, y1 + 20)
			g.DrawString("a4", fnt, Brushes.Black, x1 - 126, y1 + 30)
		End If
		' Pen, font and Graphics are created per call and disposed here; the bitmap belongs to
		' _frmSkizze and is not disposed.
		pen3.Dispose()
		fnt.Dispose()


		g.Dispose()
		' Invalidate requests a repaint of PBox_Skizze so the new drawing can appear.
		_frmSkizze.PBox_Skizze.Invalidate()

	End Sub


	''' <summary>
	''' Takes no parameters and always draws the same figure: an octagon with 20 px chamfers around
	''' a centre shifted 25 px right and 25 px up, plus two dimensions labelled k for the chamfer
	''' size.
	''' </summary>
	Private Sub draw_Kante()
		Dim x1 As Integer
		Dim y1 As Integer
		Dim g As Graphics = Graphics.FromImage(_frmSkizze.bkBitmap)

		x1 = Convert.ToInt32(_frmSkizze.PBox_Skizze.Width / 2) + 25
		y1 = Convert.ToInt32(_frmSkizze.PBox_Skizze.Height / 2) - 25

		' The corners run clockwise on screen from the upper left chamfer. Each chamfer cuts 20 px
		' off both edges of a 160 x 160 square, e.g. (x1-80, y1-60) to (x1-60, y1-80).
		Dim Polygon(7) As Point
		Polygon(0) = New Point(x1 - 80, y1 - 60)
		Polygon(1) = New Point(x1 - 60, y1 - 80)
		Polygon(2) = New Point(x1 + 60, y1 - 80)
		Polygon(3) = New Point(x1 + 80, y1 - 60)
		Polygon(4) = New Point(x1 + 80, y1 + 60)
		Polygon(5) = New Point(x1 + 60, y1 + 80)
		Polygon(6) = New Point(x1 - 60, y1 + 80)
		Polygon(7) = New Point(x1 - 80, y1 + 60)


		Dim pen3 As New Pen(Color.Black, 3)
		Dim fnt As New Font("Arial", 12)
		g.Clear(Color.White)
		g.FillPolygon(Brushes.DarkGray, Polygon)
		g.DrawPolygon(pen3, Polygon)

		' The vertical k dimension at x1 - 120 spans y1 + 60 to y1 + 80, the height of the lower
		' left chamfer.
		g.DrawLine(Pens.Red, x1 - 120, y1 + 60 - _MLine_Outstand, x1 - 120, y1 + 80 + _MLine_Outstand)
		g.DrawLine(Pens.Red, x1 - 130, y1 + 60, x1 - 85, y1 + 60)
		g.DrawLine(Pens.Red, x1 - 130, y1 + 80, x1 - 65, y1 + 80)
		g.DrawString("k", fnt, Brushes.Black, x1 - 140, y1 + 60)

		' The horizontal k dimension at y1 + 120 spans x1 - 80 to x1 - 60, the width of the same
		' chamfer. Its extension lines start just below the two chamfer corners, at y1 + 65 and y1
		' + 85.
		g.DrawLine(Pens.Red, x1 - 80 - _MLine_Outstand, y1 + 120, x1 - 60 + _MLine_Outstand, y1 + 120)
		g.DrawLine(Pens.Red, x1 - 80, y1 + 65, x1 - 80, y1 + 130)
		g.DrawLine(Pens.Red, x1 - 60, y1 + 85, x1 - 60, y1 + 130)
		g.DrawString("k", fnt, Brushes.Black, x1 - 77, y1 + 123)
		pen3.Dispose()
		fnt.Dispose()

		g.Dispose()
		_frmSkizze.PBox_Skizze.Invalidate()


	End Sub

	''' <summary>
	''' Changes values as well as enabled and visible state, so calling it discards what was typed
	''' into editors it disables.
	''' </summary>
	Private Sub set_Tab()

		' An unchecked distance is reset to 0, which matches the 0 that RefreshValues stores for
		' that side.
		If Not cb_a1.Checked Then a1_NumEdit.Value = "0"
		If Not cb_a2.Checked Then a2_NumEdit.Value = "0"
		If Not cb_a3.Checked Then a3_NumEdit.Value = "0"
		If Not cb_a4.Checked Then a4_NumEdit.Value = "0"

		If cb_a1.Checked Then
			a1_NumEdit.Enabled = True
		Else
			a1_NumEdit.Enabled = False
		End If
		If cb_a2.Checked Then
			a2_NumEdit.Enabled = True
		Else
			a2_NumEdit.Enabled = False
		End If
		If cb_a3.Checked Then
			a3_NumEdit.Enabled = True
		Else
			a3_NumEdit.Enabled = False
		End If
		If cb_a4.Checked Then
			a4_NumEdit.Enabled = True
		Else
			a4_NumEdit.Enabled = False
		End If

		If cbCircleColumn.Checked Then
			b_NumEdit.Enabled = True
			' When the editor becomes active, a b below 0.05 is replaced by 0.3; for example, the
			' 0 left by the other branch turns into 0.3.
			If Convert.ToDouble(b_NumEdit.Value) < 0.05 Then b_NumEdit.Value = Convert.ToString(0.3)
			lblCol_a.Text = _spv(0)

			PBox1.Visible = True
			RadioButton1.Visible = True
			PBox2.Visible = True
			RadioButton2.Visible = True
			PBox3.Visible = True
			RadioButton3.Visible = True
			PBox4.Visible = True
			RadioButton4.Visible = True
			PBox5.Visible = True
			RadioButton5.Visible = True
			PBox6.Visible = True
			RadioButton6.Visible = True
			PBox7.Visible = True
			RadioButton7.Visible = True
			PBox8.Visible = True
			RadioButton8.Visible = True
			' In this state radio buttons 1 to 8 are offered and RadioButton25 is hidden. The
			' other branch inverts this and checks RadioButton25, so one option in the group stays
			' selected.
			PBox13.Visible = False
			RadioButton25.Visible = False

			k_NumEdit.Enabled = True
			GroupBox6.Visible = True
			GbCircleColumn.Visible = False
		Else
			lblCol_a.Text = _spv(1)

			' b and k are forced to 0 and disabled, so RefreshValues then stores 0 for Stu_b and
			' Stu_k.
			b_NumEdit.Value = "0"
			b_NumEdit.Enabled = False
			PBox1.Visible = False
			RadioButton1.Visible = False
			PBox2.Visible = False
			RadioButton2.Visible = False
			PBox3.Visible = False
			RadioButton3.Visible = False
			PBox4.Visible = False
			RadioButton4.Visible = False
			PBox5.Visible = False
			RadioButton5.Visible = False
			PBox6.Visible = False
			RadioButton6.Visible = False
			PBox7.Visible = False
			RadioButton7.Visible = False
			PBox8.Visible = False
			RadioButton8.Visible = False
			PBox13.Visible = True
			RadioButton25.Visible = True
			RadioButton25.Checked = True

			k_NumEdit.Value = "0"
			k_NumEdit.Enabled = False
			GbCircleColumn.Visible = True
			GroupBox6.Visible = False
		End If

		' Each picture box first gets the even image 2n-2, so PBox1 gets 0 and PBox13 gets 24. Any
		' exception here is swallowed, and the boxes assigned before it keep their images.
		Try
			PBox1.Image = ImageList1.Images(0)
			PBox2.Image = ImageList1.Images(2)
			PBox3.Image = ImageList1.Images(4)
			PBox4.Image = ImageList1.Images(6)
			PBox5.Image = ImageList1.Images(8)
			PBox6.Image = ImageList1.Images(10)
			PBox7.Image = ImageList1.Images(12)
			PBox8.Image = ImageList1.Images(14)
			PBox9.Image = ImageList1.Images(16)
			PBox10.Image = ImageList1.Images(18)
			PBox11.Image = ImageList1.Images(20)
			PBox12.Image = ImageList1.Images(22)
			PBox13.Image = ImageList1.Images(24)
		Catch
		End Try

		' The checked option then gets the next odd image instead; for example, PBox3 shows image
		' 4 normally and image 5 when RadioButton3 is checked.
		If Me.RadioButton1.Checked Then PBox1.Image = ImageList1.Images(1)
		If Me.RadioButton2.Checked Then PBox2.Image = ImageList1.Images(3)
		If Me.RadioButton3.Checked Then PBox3.Image = ImageList1.Images(5)
		If Me.RadioButton4.Checked Then PBox4.Image = ImageList1.Images(7)
		If Me.RadioButton5.Checked Then PBox5.Image = ImageList1.Images(9)
		If Me.RadioButton6.Checked Then PBox6.Image = ImageList1.Images(11)
		If Me.RadioButton7.Checked Then PBox7.Image = ImageList1.Images(13)
		If Me.RadioButton8.Checked Then PBox8.Image = ImageList1.Images(15)
		If Me.RadioButton9.Checked Then PBox9.Image = ImageList1.Images(17)
		If Me.RadioButton10.Checked Then PBox10.Image = ImageList1.Images(19)
		If Me.RadioButton11.Checked Then PBox11.Image = ImageList1.Images(21)
		If Me.RadioButton12.Checked Then PBox12.Image = ImageList1.Images(23)
		If Me.RadioButton25.Checked Then PBox13.Image = ImageList1.Images(25)


		' This reflects rd_Qb_none as it stands at this point; the type blocks below may still
		' check rd_Qb_none afterwards.
		If rd_Qb_none.Checked Then
			GroupBox10.Visible = False
		Else
			GroupBox10.Visible = True
		End If

		' Items.Clear resets the selection, so the index is saved first and set again. Every list
		' has six entries with Auto at 0, so the same position is kept when the type changes, and
		' -1 stays unselected.
		Dim ss As Integer = cb_HCCType.SelectedIndex
		If Me.RadioButton9.Checked Then
			lblHCCTyp.Text = _spv(2) & " Typ HAB H"
			cb_HCCType.Items.Clear()
			cb_HCCType.Items.Add("Auto")
			cb_HCCType.Items.Add("HAB H16")
			cb_HCCType.Items.Add("HAB H20")
			cb_HCCType.Items.Add("HAB H24")
			cb_HCCType.Items.Add("HAB H30")
			cb_HCCType.Items.Add("HAB H39")
			cb_HCCType.SelectedIndex = ss
			GroupBox8.Enabled = True
			' GroupBox9 follows HCCPlus.Obj.Active for this type and for RadioButton11; the other
			' two types disable it.
			GroupBox9.Enabled = HCCPlus.Obj.Active
		End If
		If Me.RadioButton10.Checked Then
			lblHCCTyp.Text = _spv(2) & " Typ HAB S"
			cb_HCCType.Items.Clear()
			cb_HCCType.Items.Add("Auto")
			cb_HCCType.Items.Add("HAB S16")
			cb_HCCType.Items.Add("HAB S20")
			cb_HCCType.Items.Add("HAB S24")
			cb_HCCType.Items.Add("HAB S30")
			cb_HCCType.Items.Add("HAB S39")
			cb_HCCType.SelectedIndex = ss
			' This type forces both rd_Rhb_none and rd_Qb_none and disables GroupBox8 and
			' GroupBox9, as RadioButton12 does further down.
			rd_Rhb_none.Checked = True			'S
			rd_Qb_none.Checked = True
			GroupBox8.Enabled = False
			GroupBox9.Enabled = False
		End If

		If Me.RadioButton11.Checked Then
			lblHCCTyp.Text = _spv(2) & " Typ HAB MH"
			cb_HCCType.Items.Clear()
			cb_HCCType.Items.Add("Auto")
			cb_HCCType.Items.Add("HAB MH30(36)")
			cb_HCCType.Items.Add("HAB MH36")
			cb_HCCType.Items.Add("HAB MH39")
			cb_HCCType.Items.Add("HAB MH45")
			cb_HCCType.Items.Add("HAB MH52")
			cb_HCCType.SelectedIndex = ss
			rd_Rhb_none.Checked = True
			GroupBox8.Enabled = False
			GroupBox9.Enabled = HCCPlus.Obj.Active
		End If
		If Me.RadioButton12.Checked Then
			lblHCCTyp.Text = _spv(2) & " Typ HAB MS"
			cb_HCCType.Items.Clear()
			cb_HCCType.Items.Add("Auto")
			cb_HCCType.Items.Add("HAB MS30(36)")
			cb_HCCType.Items.Add("HAB MS36")
			cb_HCCType.Items.Add("HAB MS39")
			cb_HCCType.Items.Add("HAB MS45")
			cb_HCCType.Items.Add("HAB MS52")
			cb_HCCType.SelectedIndex = ss
			rd_Rhb_none.Checked = True
			rd_Qb_none.Checked = True
			GroupBox8.Enabled = False
			GroupBox9.Enabled = False
		End If

	End Sub

	''' <summary>
	''' Option groups with no checked radio button leave the previously stored code in _DataElement
	''' unchanged.
	''' </summary>
	Public Sub RefreshValues()

		With _DataElement
			.Position = TextPosition.Text
			.PosBem = TextPosBem.Text
			.Anzahl = Convert.ToInt32(Anz_NumEdit.Value)

			.Stu_a = Convert.ToDouble(a_NumEdit.Value)
			.Stu_b = Convert.ToDouble(b_NumEdit.Value)
			.Stu_k = Convert.ToDouble(k_NumEdit.Value)
			.Stu_h = Convert.ToDouble(h_NumEdit.Value)

			'#4.10 -> Concrete S/T to _DataElement
			.Stu_Beton = Me.cbConcreteST.Text


			' The count and start angle are written only when cbCircleColumn is cleared. When it
			' is checked they keep their earlier values, and deltaCover comes from
			' deltaCoverRetangleColumn_NumEdit instead.
			If Not Me.cbCircleColumn.Checked Then
				.CircleColumn_ReinCount = Convert.ToInt32(Me.ReinCount_NumEdit.Value)
				.CircleColumn_StartAngle = Convert.ToSingle(Me.StartAngle_NumEdit.Value)
				.deltaCover = Convert.ToSingle(Me.deltaCover_NumEdit.Value)

			Else
				.deltaCover = Convert.ToSingle(Me.deltaCoverRetangleColumn_NumEdit.Value)
			End If

			.Fu_d = Convert.ToDouble(hd_NumEdit.Value)
			.Fu_c = Convert.ToDouble(c_NumEdit.Value)

			' Each *_ja flag is 1 or 0 from its check box and gates the distances below: an
			' unchecked side stores Fu = 0 whatever its editor holds.
			If Not cb_a1.Checked Then
				.l_ja = 0
			Else
				.l_ja = 1
			End If

			If Not cb_a2.Checked Then
				.r_ja = 0
			Else
				.r_ja = 1
			End If

			If Not cb_a3.Checked Then
				.o_ja = 0
			Else
				.o_ja = 1
			End If

			If Not cb_a4.Checked Then
				.u_ja = 0
			Else
				.u_ja = 1
			End If

			If .l_ja = 1 Then
				.Fu_l = Convert.ToDouble(a1_NumEdit.Value)
			Else
				.Fu_l = 0
			End If

			If .r_ja = 1 Then
				.Fu_r = Convert.ToDouble(a2_NumEdit.Value)
			Else
				.Fu_r = 0
			End If

			If .o_ja = 1 Then
				.Fu_o = Convert.ToDouble(a3_NumEdit.Value)
			Else
				.Fu_o = 0
			End If

			If .u_ja = 1 Then
				.Fu_u = Convert.ToDouble(a4_NumEdit.Value)
			Else
				.Fu_u = 0
			End If

			.Fu_Beton = cbConcreteFU.Text


			.UnCrackedConcrete = _Calculation.UnCrackedConcrete

			'#4.10
			.CharacteristicFactor = _Calculation.CharacteristicFactor


			.CalWithDesignValues = _Calculation.CalWithDesignValues


			.HCC_TELRARIA = _Calculation.HCC_TELRARIA

			.CalLinear = _Calculation.CalLinear

			' WindLast is written only when the check box is set; otherwise only Wind becomes 0,
			' and the old WindLast remains.
			If Me.cb_WindDIN1055.Checked Then
				.Wind = 1
				.WindLast = Convert.ToDouble(MonW_NumEdit.Value)
			Else
				.Wind = 0
			End If

			If Me.cb_Eigengew.Checked Then
				.EgGewicht = 1
			Else
				.EgGewicht = 0
			End If

			.Mon_N = Convert.ToDouble(MonN_NumEdit.Value)
			.Mon_Vx = Convert.ToDouble(MonVx_NumEdit.Value)
			.Mon_Vy = Convert.ToDouble(MonVy_NumEdit.Value)
			.Mon_Mx = Convert.ToDouble(MonMx_NumEdit.Value)
			.Mon_My = Convert.ToDouble(MonMy_NumEdit.Value)
			.Mon_Sav = Convert.ToDouble(MonS_NumEdit.Value)

			wTableInput.RestoreTable(Me._DataElement)

			' Art_Bef gets 1 to 8 for RadioButton1 to 8 and 9 for RadioButton25. KoSta gets 1 to 4
			' for RadioButton9 to 12.
			If Me.RadioButton1.Checked Then .Art_Bef = 1
			If Me.RadioButton2.Checked Then .Art_Bef = 2
			If Me.RadioButton3.Checked Then .Art_Bef = 3
			If Me.RadioButton4.Checked Then .Art_Bef = 4
			If Me.RadioButton5.Checked Then .Art_Bef = 5
			If Me.RadioButton6.Checked Then .Art_Bef = 6
			If Me.RadioButton7.Checked Then .Art_Bef = 7
			If Me.RadioButton8.Checked Then .Art_Bef = 8
			If Me.RadioButton25.Checked Then .Art_Bef = 9
			If Me.RadioButton9.Checked Then .KoSta = 1
			If Me.RadioButton10.Checked Then .KoSta = 2
			If Me.RadioButton11.Checked Then .KoSta = 3
			If Me.RadioButton12.Checked Then .KoSta = 4
			If Me.rd_Rhb_none.Checked Then .Bew_Zug = 0
			If Me.rd_Rhb_d12.Checked Then .Bew_Zug = 1
			If Me.rd_Rhb_d14.Checked Then .Bew_Zug = 2
			If Me.rd_Rhb_d16.Checked Then .Bew_Zug = 3
			' Bolzen_Typ is the list index, so 0 means Auto and -1 means nothing selected;
			' Bolzen_Name holds the displayed text.
			.Bolzen_Typ = cb_HCCType.SelectedIndex
			.Bolzen_Name = cb_HCCType.Text
			If Me.rd_Qb_none.Checked Then .Bew_Quer = 0
			If Me.rd_Qb_d8.Checked Then .Bew_Quer = 1
			If Me.rd_Qb_d10.Checked Then .Bew_Quer = 2
			If Me.rd_Qb_d12.Checked Then .Bew_Quer = 3
			If Me.rd_Qb_d14.Checked Then .Bew_Quer = 4
			If Me.rd_Qb_d16.Checked Then .Bew_Quer = 5
			' Unlike the groups above, Bew_Typ is always written: 2 for rd_Qb_VariB and 1
			' otherwise.
			If Me.rd_Qb_VariB.Checked Then .Bew_Typ = 2 Else .Bew_Typ = 1

			' Bolt results are copied only when a bolt exists and msgList reports success;
			' otherwise they are cleared, so results from an earlier calculation are not kept.
			If Not Me._Calculation.SelectedBolt Is Nothing And _Calculation.msgList.IsSuccessful Then
				.SelectedBolt_Caption = Me._Calculation.SelectedBolt.Caption
				.SelectedBolt_Count = Me._Calculation.SelectedBolt_Count
				.SelectedHCC_Caption = _Calculation.SelectedHCC_Caption
			Else
				.SelectedBolt_Caption = String.Empty
				.SelectedBolt_Count = 0
				.SelectedHCC_Caption = String.Empty
			End If


			If Me.OK Then
				.reOK = 1
			Else
				.reOK = 0
			End If

		End With
	End Sub


	''' <summary>
	''' Works on a clone of CurrentElement rather than the object passed in, then refreshes the
	''' controls and notifies listeners.
	''' </summary>
	Public Sub RestoreData(ByVal CurrentElement As Data_Element)

		' The previous element is disposed before it is replaced, so _DataElement must not be
		' Nothing on entry.
		Me._DataElement.Dispose()
		Me._DataElement = Nothing
		Me._DataElement = CType(CurrentElement.Clone, Data_Element)

		' The same clone is handed to StructureComponent.SpecificationForNewPosition, so both
		' refer to one object.
		StructureComponent.SpecificationForNewPosition = _DataElement

		' Restore_Values runs only after _DataElement holds the clone.
		Me.Restore_Values()

		' Calling the tab handler directly reruns its logic without the user changing tabs.
		Me.TabControl1_SelectedIndexChanged(Me, System.EventArgs.Empty)

		' NormChanged is raised last, after the controls have been restored.
		RaiseEvent NormChanged(Me, System.EventArgs.Empty)
	End Sub


End Class
End Namespace
