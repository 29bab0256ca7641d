' Loads localized texts into the form's controls, resets all input fields and calculation options
' to starting values, stores the data list and calculation object it works with, and paints sketch
' pictures onto the background bitmap of the sketch form. A Changed event from the language object
' reruns SetLanguage. SetLanguage loads the string set for the form's name, walks the control
' tree, sets labels one by one, caches some texts in arrays and then clears the language object.
' The sketch methods draw into _frmSkizze.bkBitmap. zeig_last and zeig_Bild share
' _CurrentPictureNumber, so neither redraws a picture number that is already recorded.
' SetDefaultValues writes to _Calculation without a check, so the calculation object has to be
' assigned first, for example through Display.
Imports HDFrame.NumEdit

Namespace HCC
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements HDFrame.Data.IDataSelectedElementHandling


#Region " Windows Form Designer generated code "

#End Region
#Region " Language & Calculation "
    ''' <summary>
    ''' Assigned by Display together with _Calculation; declared WithEvents so the form can handle
    ''' its events.
    ''' </summary>
    Private WithEvents _DataList As SolutionData
    ' Die Hauptklasse der Anwendung. Sie enthält die Methoden für den Berechnungsablauf
    Private WithEvents _Calculation As CalHCC
#End Region
#Region " Referenzen auf Forms "
    ' Referenz auf die Form für die Anzeige der Skizzen
    ''' <summary>
    ''' Must be assigned before any sketch method runs. zeig_last, zeig_Bild and draw_h use it
    ''' without a check.
    ''' </summary>
    Public Property frmSkizze() As frmSkizze
        Get
            Return _frmSkizze
        End Get
        Set(ByVal Value As frmSkizze)
            _frmSkizze = Value
        End Set
    End Property
    ' Referenz auf die Form für die Anzeige der Ergebnisse
    ''' <summary>
    ''' Must be assigned before SetLanguage, which writes to its Label1.
    ''' </summary>
    Public Property frmResult() As frmResult
        Get
            Return _frmResult
        End Get
        Set(ByVal Value As frmResult)
            _frmResult = Value
        End Set
    End Property
#End Region
#Region " Globale Variablen "
#End Region
#Region " Properties "
    ''' <summary>
    ''' Reads and writes through to _DataElement, so LocalData sees the same value; a change also
    ''' calls Clear on the calculation object.
    ''' </summary>
    Public Property Norm() As Data_Element.eNorm
        Get
            Return _DataElement.Norm
        End Get
        Set(ByVal Value As Data_Element.eNorm)
            ' Eigenschaft wurde geändert.
            _DataElement.Norm = Value
            ' The null check lets Norm be set before Display has attached a calculation object.
            If Not Me._Calculation Is Nothing Then Me._Calculation.Clear()
        End Set
    End Property
    ' Public Read-Only - Property für Daten
    Public ReadOnly Property LocalData() As Data_Element
        Get
            ' Exposes the same element that Norm reads and writes.
            Return _DataElement
        End Get
    End Property
#End Region
#Region " Language "
    ''' <summary>
    ''' Reruns the complete translation each time the language object signals a change.
    ''' </summary>
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub
    ''' <summary>
    ''' Sets the Text of every Button, GroupBox, RadioButton and TabPage from the resource whose key
    ''' is the control's Name. Labels are not handled here; SetLanguage sets them one by one with
    ''' their symbol suffixes.
    ''' </summary>
    Private Sub SetLanguageControls(ByVal MainCon As Control)
        Dim con As Control
        For Each con In MainCon.Controls
            If TypeOf con Is Windows.Forms.Button Then
                CType(con, Windows.Forms.Button).Text = _Language.GetString(CType(con, Windows.Forms.Button).Name)
            ElseIf TypeOf con Is Windows.Forms.GroupBox Then
                CType(con, Windows.Forms.GroupBox).Text = _Language.GetString(CType(con, Windows.Forms.GroupBox).Name)
            ElseIf TypeOf con Is Windows.Forms.RadioButton Then
                CType(con, Windows.Forms.RadioButton).Text = _Language.GetString(CType(con, Windows.Forms.RadioButton).Name)
            ElseIf TypeOf con Is Windows.Forms.TabPage Then
                CType(con, Windows.Forms.TabPage).Text = _Language.GetString(CType(con, Windows.Forms.TabPage).Name)
            End If
            ' Recursion runs for every child whatever its type, so controls nested in panels, or
            ' TabPages inside a TabControl, are also reached.
            SetLanguageControls(con)
        Next
    End Sub
    ''' <summary>
    ''' The order matters: load first, then the caption, then the generic walk, then the explicit
    ''' labels and caches, and Clear only after the last GetString call.
    ''' </summary>
    Private Sub SetLanguage()

        With _Language
            ' Every GetString below reads from the string set loaded under this form's Name.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")
            SetLanguageControls(Me)

            lblPosition.Text = .GetString("lblPosition") & " ="
            lblAxis.Text = .GetString("lblAxis") & " ="
            lblCount.Text = .GetString("lblCount") & " ="
            lblUnit.Text = .GetString("lblUnit")

            ' _spv caches texts for later use after the language object is cleared: index 0 is the
            ' rectangle label, index 1 the circle label and index 2 the HCC type label. lblCol_a
            ' starts with the rectangle text.
            _spv(0) = .GetString("lblCol_a_Rectangle") & " a ="
            _spv(1) = .GetString("lblCol_a_Circle") & " a ="
            lblCol_a.Text = _spv(0)
            lblCol_b.Text = .GetString("lblCol_b") & " b ="
            lblCol_bevel.Text = .GetString("lblCol_bevel") & " k ="
            lblCol_h.Text = .GetString("lblCol_h") & " h ="

            lblCol_Concrete.Text = .GetString("lbl_Concrete") & " ="

            lblFun_Height.Text = .GetString("lblFun_Height") & " d ="
            lblFun_nomc.Text = .GetString("lblFun_nomc") & " c ="

            ' All four margins share one key and differ only in the appended a1 to a4 symbol.
            lblFun_Margin_a1.Text = .GetString("lblFun_Margin") & " a1 ="
            lblFun_Margin_a2.Text = .GetString("lblFun_Margin") & " a2 ="
            lblFun_Margin_a3.Text = .GetString("lblFun_Margin") & " a3 ="
            lblFun_Margin_a4.Text = .GetString("lblFun_Margin") & " a4 ="

            lblFun_Concrete.Text = .GetString("lbl_Concrete") & " ="
            lblFun_crackedConcrete.Text = .GetString("lblFun_crackedConcrete") & " ="

            ' Clearing before adding keeps the list at exactly two entries when the language
            ' changes again.
            CB_crackedConcrete.Items.Clear()
            CB_crackedConcrete.Items.Add(.GetString("CB_crackedConcrete_1"))
            CB_crackedConcrete.Items.Add(.GetString("CB_crackedConcrete_2"))

            lblLoadCase_M.Text = .GetString("lblLoadCase_M")
            lblWind.Text = .GetString("lblWind") & " :"
            lblDeadLoad.Text = .GetString("lblDeadLoad") & " :"
            lblSecurity.Text = .GetString("lblSecurity") & " v ="

            lblN_Mon.Text = .GetString("lblN") & " N d ="
            lblVx_Mon.Text = .GetString("lblV") & " Vx,d ="
            lblVy_Mon.Text = .GetString("lblV") & " Vy,d ="
            lblMx_Mon.Text = .GetString("lblM") & " Mx,d ="
            lblMy_Mon.Text = .GetString("lblM") & " My,d ="
            lblLoadCase_E.Text = .GetString("lblLoadCase_E")

            _spv(2) = .GetString("lblHCCTyp")
            lblHCCTyp.Text = _spv(2)

            lblOrderPerm.Text = .GetString("lblOrderPerm")
            lblOrderEngineer.Text = .GetString("lblOrderEngineer")

            lbldeltaCover1.Text = .GetString("lbldeltaCover")
            lblDeltaCover2.Text = .GetString("lbldeltaCover")

            lblReinCount.Text = .GetString("lblReinCount")
            lblStartAngle.Text = .GetString("lblStartAngle")

            lblReinf_Tension.Text = .GetString("lblReinf_Tension")
            lblReinf_Shear.Text = .GetString("lblReinf_Shear")

            ' Resource keys are 1-based while the array is 0-based. With an upper bound of 3, keys
            ' Stbtxt_1 to Stbtxt_4 fill indices 0 to 3. The loop follows whatever size the array
            ' has.
            Dim i As Integer
            For i = 0 To _Stbtxt.GetUpperBound(0)
                _Stbtxt(i) = .GetString("Stbtxt_" & (i + 1).ToString)
            Next

            For i = 0 To _msgText.GetUpperBound(0)
                _msgText(i) = .GetString("msgText_" & (i + 1).ToString)
            Next

            ' Copies texts that were already translated, so this must come after the control walk,
            ' which set GroupBox6, and after lblOrderEngineer was set.
            GbCircleColumn.Text = GroupBox6.Text
            lblOrderEngineerCircleColumn.Text = lblOrderEngineer.Text

            _txtNewCal = .GetString("txtNewCal")
            ' _frmResult is used without a check, so it must be assigned before the first language
            ' load.
            _frmResult.Label1.Text = _txtNewCal

            ' Strings needed after this point are kept in _spv, _Stbtxt, _msgText and _txtNewCal.
            .Clear()
        End With
    End Sub
#End Region
#Region " SetDefaultValues "
    ''' <summary>
    ''' Puts the form into its starting state in this order: first tab and position field, geometry,
    ''' concrete, calculation flags, load values, then radio buttons, and finally set_Tab once all
    ''' values are in place.
    ''' </summary>
    Public Sub SetDefaultValues()
        Dim c As Control
        Me.TabControl1.SelectedIndex = 0
        TextPosition.Text = "1"
        TextPosition.Focus()
        TextPosBem.Text = ""
        Anz_NumEdit.Value = "1"
        ' CStr formats with the current culture. Under a German locale, 0.3 becomes "0,3", so the
        ' edit box receives the system's decimal separator.
        a_NumEdit.Value = CStr(0.3)
        b_NumEdit.Value = CStr(0.3)
        k_NumEdit.Value = "15"
        h_NumEdit.Value = "3"
        cbConcreteST.SelectedIndex = 0
        cbCircleColumn.Checked = True
        hd_NumEdit.Value = CStr(0.8)
        c_NumEdit.Value = "25"
        a1_NumEdit.Value = "0"
        a2_NumEdit.Value = "0"
        a3_NumEdit.Value = "0"
        a4_NumEdit.Value = "0"
        cb_a1.Checked = False
        cb_a2.Checked = False
        cb_a3.Checked = False
        cb_a4.Checked = False
        cbConcreteFU.SelectedIndex = 0

        ' Writes straight to _Calculation, which is only assigned in Display; calling this earlier
        ' fails.
        _Calculation.UnCrackedConcrete = False
        _Calculation.CharacteristicFactor = 1.4
        _Calculation.CalWithDesignValues = False
        _Calculation.HCC_TELRARIA = 0
        _Calculation.CalLinear = 0

        cb_WindDIN1055.Checked = True
        ' ToString is culture-dependent like CStr, so 0.8 may be written as "0,8".
        MonW_NumEdit.Value = (0.8).ToString
        cb_Eigengew.Checked = True
        MonS_NumEdit.Value = (1.5).ToString
        MonN_NumEdit.Value = "0"
        MonVx_NumEdit.Value = "0"
        MonVy_NumEdit.Value = "0"
        MonMx_NumEdit.Value = "0"
        MonMy_NumEdit.Value = "0"

        ' Clears only RadioButtons that are direct children of GroupBox6 and GroupBox7; radio
        ' buttons nested deeper are not touched.
        For Each c In Me.GroupBox6.Controls
            If TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = False
            End If
        Next

        For Each c In Me.GroupBox7.Controls
            If TypeOf c Is RadioButton Then
                CType(c, RadioButton).Checked = False
            End If
        Next
        cb_HCCType.SelectedIndex = 0

        ' circle column
        Me.deltaCoverRetangleColumn_NumEdit.Value = "0"
        Me.deltaCover_NumEdit.Value = "0"
        Me.StartAngle_NumEdit.Value = "45"
        Me.ReinCount_NumEdit.Value = "4"

        ' These run after the clearing loops, so they set the final checked state.
        rd_Rhb_none.Checked = True
        rd_Qb_none.Checked = True
        rd_Qb_VariA.Checked = True

        set_Tab()
    End Sub
#End Region
#Region " Display "
    ''' <summary>
    ''' Stores both references and then shows the form non-modally; Show returns at once, and the
    ''' fields are set before any event of the shown form can use them.
    ''' </summary>
    Public Sub Display(ByRef Data As SolutionData, ByRef Calculation As CalHCC)

        Me._DataList = Data
        Me._Calculation = Calculation
        Me.Show()
    End Sub
#End Region
#Region " Stb- Skizzen einzeichnen "
    ''' <summary>
    ''' Any name other than "Auto" goes straight to the sketch form with no null check. For "Auto",
    ''' the sketch list box is replaced by a blank line and " Auto", and any exception from that
    ''' update is swallowed.
    ''' </summary>
    Private Sub zeig_Bolzen(ByVal BName As String)
        '----- zeigt Bolzen im Bild an
        If BName <> "Auto" Then
            _frmSkizze.zeig_Bolzen(BName)
            Return
        End If

        Try
            If Not _frmSkizze Is Nothing Then
                With _frmSkizze.ListBox1.Items
                    .Clear()
                    .Add(" ")
                    .Add(" Auto")
                End With
            End If
        Catch
        End Try

    End Sub
    Private Sub zeig_last(ByVal last As Integer)
        ' Skips the redraw when the number is already recorded. The number is stored before the
        ' negative check, so a call with -1 resets the cache: after drawing 3, calling -1 and then
        ' 3 again draws picture 3 again.
        If _CurrentPictureNumber = last Then Exit Sub
        _CurrentPictureNumber = last
        If _CurrentPictureNumber < 0 Then Exit Sub
        Dim ImageBitmap As Bitmap
        ' Draws into the sketch form's background bitmap; the picture box is refreshed at the end
        ' to show it.
        Dim a As Graphics = Graphics.FromImage(_frmSkizze.bkBitmap)
        ' Each case loads an embedded resource named ProductName & "." & file name, so the lookup
        ' depends on the product name matching the resource prefix. Cases 4 and 11 load the same
        ' file, and so do cases 9 and 13.
        Select Case last
            Case 1
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".N_m.jpg"))
            Case 2
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".vx_m.jpg"))
            Case 3
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".vy_m.jpg"))
            Case 4
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".mx_m.jpg"))
            Case 5
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".My2_m.jpg"))
            Case 6
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".N_e.jpg"))
            Case 7
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".vx_e.jpg"))
            Case 8
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".vy_e.jpg"))
            Case 9
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".mx_e.jpg"))
            Case 10
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".My2_e.jpg"))
            Case 11
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".mx_m.jpg"))
            Case 12
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".my_m.jpg"))
            Case 13
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".mx_e.jpg"))
            Case 14
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".my_e.jpg"))
            Case 15
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".eg.jpg"))
            Case 16
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".wind.jpg"))

        End Select

        ' Every picture is scaled to a fixed 338 by 248 area at the origin, whatever its source
        ' size.
        a.DrawImage(ImageBitmap, 0, 0, 338, 248)
        ' The loaded bitmap and the Graphics are disposed right after drawing; only bkBitmap keeps
        ' the result.
        ImageBitmap.Dispose()

        a.Dispose()
        _frmSkizze.PBox_Skizze.Refresh()
    End Sub
    ''' <summary>
    ''' Uses the same caching as zeig_last through the shared _CurrentPictureNumber, so the two
    ''' number ranges are not told apart: after zeig_last(3), a call to zeig_Bild(3) returns without
    ''' drawing.
    ''' </summary>
    Private Sub zeig_Bild(ByVal nr As Integer)
        If _CurrentPictureNumber = nr Then Exit Sub
        _CurrentPictureNumber = nr
        If _CurrentPictureNumber < 0 Then Exit Sub

        Dim ImageBitmap As Bitmap
        Dim a As Graphics = Graphics.FromImage(_frmSkizze.bkBitmap)
        Select Case nr
            Case 0
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".HCC_Pic2.jpg"))
            Case 1
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".hab_h.jpg"))
            Case 2
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".hab_s.jpg"))
            Case 3
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".hab_hm.jpg"))
            Case 4
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".hab_sm.jpg"))
            Case 5
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".zug_be.jpg"))
            Case 6
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".quer_a.jpg"))
            Case 7
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".quer_b.jpg"))
                ' circle column pictures
            Case 8
                ' Cases 8 to 11 load PNG resources whose names contain spaces; cases 0 to 7 load
                ' JPG files.
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".RoundColumn - count.png"))
            Case 9
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".RoundColumn - Angle.png"))
            Case 10
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".RoundColumn - delta c.png"))
            Case 11
                ImageBitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(Application.ProductName & ".RectangleColumn - delta c.png"))

        End Select
        a.DrawImage(ImageBitmap, 0, 0, 338, 248)
        ImageBitmap.Dispose()
        a.Dispose()

        _frmSkizze.PBox_Skizze.Refresh()
    End Sub
    ''' <summary>
    ''' Copies the four margin checkboxes into flags and calls draw_stu once, with the first two
    ''' flags and the last flag set by the circle column checkbox.
    ''' </summary>
    Private Sub zeig_raender()
        '----- zeichnet die schraffierten Flächen der Ränder ein
        Dim a1, a2, a3, a4 As Boolean
        ' Each line is the same as assigning the Checked value directly.
        If cb_a1.Checked Then : a1 = True : Else : a1 = False : End If
        If cb_a2.Checked Then : a2 = True : Else : a2 = False : End If
        If cb_a3.Checked Then : a3 = True : Else : a3 = False : End If
        If cb_a4.Checked Then : a4 = True : Else : a4 = False : End If
        ' The two conditions are complementary, so exactly one draw_stu call runs.
        If cbCircleColumn.Checked Then
            draw_stu(True, True, a1, a2, a3, a4, False)
        End If
        If Not cbCircleColumn.Checked Then
            draw_stu(False, False, a1, a2, a3, a4, True)
        End If
    End Sub
    ''' <summary>
    ''' Clears the bitmap white, then draws a head block, a joint and a foot block stacked around
    ''' the picture box centre, two bars, and optional red dimension lines for h, d and c. With a
    ''' 338 by 248 box the centre is at 169,124, the head spans y 14 to 164, the joint 164 to 174
    ''' and the foot 174 to 234.
    ''' </summary>
    Private Sub draw_h(ByVal h As Boolean, ByVal d As Boolean, ByVal c As Boolean)
        Dim a As Graphics = Graphics.FromImage(_frmSkizze.bkBitmap)
        ' The / operator divides as floating point, and the assignment to Integer rounds half to
        ' even: a width of 339 gives 169.5, which becomes 170, while 337 gives 168.5, which
        ' becomes 168.
        Dim mitteh As Integer = _frmSkizze.PBox_Skizze.Width / 2
        Dim mitteV As Integer = _frmSkizze.PBox_Skizze.Height / 2
        ' The rectangles meet edge to edge: the head ends at mitteV+40 where the joint starts, and
        ' the joint ends at mitteV+50 where the foot starts.
        Dim BetonKopf As New Rectangle(mitteh - 20, mitteV - 110, 40, 150)
        Dim Fuge As New Rectangle(mitteh - 20, mitteV + 40, 40, 10)
        Dim BetonFuss As New Rectangle(mitteh - 60, mitteV + 50, 120, 60)
        Dim pen3 As New Pen(Color.Black, 3)
        Dim fnt As New Font("Arial", 12)

        a.Clear(Color.White)
        a.FillRectangle(Brushes.DarkGray, BetonKopf)
        a.DrawRectangle(pen3, BetonKopf)
        a.FillRectangle(Brushes.Blue, Fuge)
        a.DrawRectangle(pen3, Fuge)
        a.FillRectangle(Brushes.Gray, BetonFuss)
        a.DrawRectangle(pen3, BetonFuss)

        ' draw Stb
        a.DrawLine(pen3, mitteh - 14, mitteV - 40, mitteh - 14, mitteV + 100)
        a.DrawLine(pen3, mitteh + 14, mitteV - 40, mitteh + 14, mitteV + 100)

        With a
            If h = True Then
                ' The h dimension spans from the head top at mitteV-110 to the joint bottom at
                ' mitteV+50, extended by _MLine_Outstand at both ends, with horizontal extension
                ' lines at both heights.
                .DrawLine(Pens.Red, mitteh + 120, mitteV - 110 - _MLine_Outstand, mitteh + 120, mitteV + 50 + _MLine_Outstand)
                .DrawLine(Pens.Red, mitteh + 25, mitteV - 110, mitteh + 130, mitteV - 110)
                .DrawLine(Pens.Red, mitteh + 65, mitteV + 50, mitteh + 130, mitteV + 50)
                .DrawString("h", fnt, Brushes.Black, mitteh + 100, mitteV - 35)
            End If
            If d = True Then
                ' The d dimension spans the foot's height, from mitteV+50 to mitteV+110, on the
                ' same x line as h.
                .DrawLine(Pens.Red, mitteh + 120, mitteV + 50 - _MLine_Outstand, mitteh + 120, mitteV + 110 + _MLine_Outstand)
                .DrawLine(Pens.Red, mitteh + 65, mitteV + 50, mitteh + 130, mitteV + 50)
                .DrawLine(Pens.Red, mitteh + 65, mitteV + 110, mitteh + 130, mitteV + 110)
                .DrawString("d", fnt, Brushes.Black, mitteh + 100, mitteV + 70)
            End If
            If c = True Then
                ' The c dimension, on the left side, spans the 10-pixel gap between the bar ends
                ' at mitteV+100 and the foot bottom at mitteV+110.
                .DrawLine(Pens.Red, mitteh - 120, mitteV + 100 - _MLine_Outstand, mitteh - 120, mitteV + 110 + _MLine_Outstand)
                .DrawLine(Pens.Red, mitteh - 125, mitteV + 100, mitteh - 19, mitteV + 100)
                .DrawLine(Pens.Red, mitteh - 125, mitteV + 110, mitteh - 65, mitteV + 110)
                .DrawString("c", fnt, Brushes.Black, mitteh - 145, mitteV + 95)
            End If
        End With

        ' Only the pen and font created here are disposed; Pens.Red and the Brushes members are
        ' shared system objects.
        pen3.Dispose()
        fnt.Dispose()
        a.Dispose()
        ' Invalidate queues the repaint, whereas zeig_last and zeig_Bild repaint at once with
        ' Refresh.
        _frmSkizze.PBox_Skizze.Invalidate()

    End Sub
#End Region
End Class
End Namespace
