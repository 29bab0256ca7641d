' Shows the results of the selected bolt's calculation for its two states, the MONTAGE and the
' END_CONDITION result sets. Display stores the calculation and shows the form. Load then builds
' the sketch graphic on the frmSkizze picture box, so frmSkizze must be set before the first
' Display. When the calculation raises IsCalculated, each load-case status becomes a coloured
' picture with a tooltip. The radio buttons pick a state, which redraws the sketch and renders a
' status table as a bitmap into PictureBox1. DoClear resets the sketch, and localized texts reload
' whenever the shared Language object raises Changed.
Imports HCCLib
Imports HDFrame
Imports SellaVia

Namespace HCC
Partial Public Class frmResult
    Public Status_m(12, 3) As Integer
    Public Status_e(12, 3) As Integer
    Private _frmSkizze As frmSkizze
    Private ToolTipTextIsVisible As Boolean = False
    Private _MsgText As String = String.Empty

    Private _Graphic As Graphic_Geom

    Private WithEvents _Calculation As CalHCC
    Private WithEvents _Language As Language = Language.Obj
    ''' <summary>
    ''' Filled by SetLanguage in slots 0 to 27: 0 to 10 are the mounting boxes, 11 to 21 the end
    ''' boxes, 22 and 23 the status phrases, and 24 to 27 the label tooltips.
    ''' </summary>
    Private _txtStatus(28) As String
    ''' <summary>
    ''' Filled in slots 0 to 12 with the table column headers, read by NewTable by column index.
    ''' </summary>
    Private _TabStatus(13) As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Properties"
    Public Property frmSkizze() As frmSkizze
        Get
            Return _frmSkizze
        End Get
        Set(ByVal Value As frmSkizze)
            _frmSkizze = Value
        End Set
    End Property

#End Region

#Region "Sprache laden"
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    Private Sub SetLanguage()
        With _Language
            ' Loads the texts for this form's name, and Clear at the end discards them once every
            ' string has been copied.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")
            RBtn_MON.Text = .GetString("btn_MON")
            RBtn_END.Text = .GetString("btn_END")
            Dim Index As Integer
            For Index = 1 To _txtStatus.GetUpperBound(0)
                ' Key txtStatus_1 goes into slot 0, so each key number is one higher than its
                ' slot.
                _txtStatus(Index - 1) = .GetString("txtStatus_" & Index.ToString)
            Next

            For Index = 1 To _TabStatus.GetUpperBound(0)
                _TabStatus(Index - 1) = .GetString("TabStatus_" & Index.ToString)
            Next
            ToolTip1.SetToolTip(lbl_DefLoadCase_MON, _txtStatus(24))
            ToolTip1.SetToolTip(lbl_DefLoadCase_END, _txtStatus(25))
            ToolTip1.SetToolTip(lbl_Failure_MON, _txtStatus(26))
            ToolTip1.SetToolTip(lbl_Failure_END, _txtStatus(27))

            .Clear()
        End With
    End Sub
#End Region

    Public Overloads Sub Display(ByVal Calculation As CalculationBasis)
        ' Assigning the WithEvents field hooks the DoClear and IsCalculated handlers to this
        ' calculation before the form is shown.
        _Calculation = Calculation
        Me.Show()
    End Sub

    Private Sub frmResult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs on the first Show, so _frmSkizze must already be assigned or this line throws.
        _Graphic = New Graphic_Geom(_frmSkizze.PBox_Skizze)

        PictureBox1.Visible = False
        Label1.Visible = True

        ' Starts with blank status pictures and "-/-" labels, and the radio buttons stay disabled
        ' until results arrive.
        Call del_stat()

        RBtn_MON.Enabled = False
        RBtn_END.Enabled = False
    End Sub

#Region "Schadensdarstellung"
    ''' <summary>
    ''' Zero picks image 2, the same image del_stat uses to reset. Values up to 100, negatives
    ''' included, pick image 0, and anything above 100 picks image 1.
    ''' </summary>
    Private Sub SetStatusPicture(ByVal PicBox As PictureBox, ByVal StatusValue As Integer)
        Select Case StatusValue
            Case 0
                PicBox.Image = Me.ImageList1.Images.Item(2)
            Case Is <= 100
                PicBox.Image = Me.ImageList1.Images.Item(0)
            Case Is > 100
                PicBox.Image = Me.ImageList1.Images.Item(1)
        End Select

        ' The tooltip slot comes from the last two characters of the control name. For example,
        ' e_PictureBox03 gives 3 - 1 = 2, plus 11 for the "e_" prefix, so slot 13. m_PictureBox03
        ' stays at 2.
        Dim Index As Int32 = Convert.ToInt32(PicBox.Name.Substring(PicBox.Name.Length - 2)) - 1
        Dim Added As Byte = 0
        If PicBox.Name.IndexOf("e_") >= 0 Then Added = 11


        If StatusValue = 0 Then
            Me.ToolTip1.SetToolTip(PicBox, _txtStatus(Index + Added) & RTFText.cCrLf & _txtStatus(22))
        Else
            ' A value of 85 shows the box text, a line break, phrase 23, then " 85 %".
            Me.ToolTip1.SetToolTip(PicBox, _txtStatus(Index + Added) & RTFText.cCrLf & _txtStatus(23) & StatusValue.ToString(" 0") & " %")
        End If
    End Sub

    Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
        ' _Graphic exists only after Load, so a clear before then is ignored.
        If Not _Graphic Is Nothing Then
            _Graphic.Clear()
            _Graphic.SetCoverFree()
            _frmSkizze.PBox_Skizze.Invalidate()
        End If
    End Sub

    Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
        Try

            ' With no selected bolt, nothing on the form changes.
            If _Calculation.SelectedBolt Is Nothing Then Exit Try

            Label1.Visible = False
            PictureBox1.Visible = True

            _Graphic.SetCover(_frmSkizze.PBox_Skizze)

            'Montage
            With _Calculation.SelectedBolt.MONTAGE

                SetStatusPicture(Me.m_PictureBox01, .Status_LoadCase(0))
                SetStatusPicture(Me.m_PictureBox02, .Status_LoadCase(1))
                SetStatusPicture(Me.m_PictureBox03, .Status_LoadCase(2))
                SetStatusPicture(Me.m_PictureBox04, .Status_LoadCase(3))
                SetStatusPicture(Me.m_PictureBox05, .Status_LoadCase(4))
                SetStatusPicture(Me.m_PictureBox06, .Status_LoadCase(5))
                SetStatusPicture(Me.m_PictureBox07, .Status_LoadCase(6))
                SetStatusPicture(Me.m_PictureBox08, .Status_LoadCase(7))
                ' Load case index 8 has no picture box, so boxes 09 to 11 show load cases 9 to 11.
                ' NewTable skips the same index.
                SetStatusPicture(Me.m_PictureBox09, .Status_LoadCase(9))
                SetStatusPicture(Me.m_PictureBox10, .Status_LoadCase(10))
                SetStatusPicture(Me.m_PictureBox11, .Status_LoadCase(11))

                ' The failure mode and load case are stored zero-based and shown one-based.
                lbl_Failure_MON.Text = (.Definitive_FailureMode + 1).ToString
                lbl_DefLoadCase_MON.Text = (.Definitive_LoadCase + 1).ToString
            End With
            'Endzustand
            With _Calculation.SelectedBolt.END_CONDITION


                SetStatusPicture(Me.e_PictureBox01, .Status_LoadCase(0))
                SetStatusPicture(Me.e_PictureBox02, .Status_LoadCase(1))
                SetStatusPicture(Me.e_PictureBox03, .Status_LoadCase(2))
                SetStatusPicture(Me.e_PictureBox04, .Status_LoadCase(3))
                SetStatusPicture(Me.e_PictureBox05, .Status_LoadCase(4))
                SetStatusPicture(Me.e_PictureBox06, .Status_LoadCase(5))
                SetStatusPicture(Me.e_PictureBox07, .Status_LoadCase(6))
                SetStatusPicture(Me.e_PictureBox08, .Status_LoadCase(7))
                SetStatusPicture(Me.e_PictureBox09, .Status_LoadCase(9))
                SetStatusPicture(Me.e_PictureBox10, .Status_LoadCase(10))
                SetStatusPicture(Me.e_PictureBox11, .Status_LoadCase(11))

                lbl_Failure_END.Text = (.Definitive_FailureMode + 1).ToString
                lbl_DefLoadCase_END.Text = (.Definitive_LoadCase + 1).ToString

            End With
            RBtn_MON.Enabled = True
            RBtn_END.Enabled = True

            ' Setting Checked to a value it already has raises no CheckedChanged, so when END is
            ' already selected its handler is called directly to redraw with the new results.
            If RBtn_END.Checked Then
                RBtn_END_CheckedChanged(Me, System.EventArgs.Empty)
            Else
                RBtn_END.Checked = True
            End If

        Catch

        End Try

    End Sub

    Public Sub del_stat()
        Dim ctrl As System.Windows.Forms.Control
        ' Only picture boxes placed directly in Panel1 are reset, not ones nested deeper.
        For Each ctrl In Me.Panel1.Controls
            If TypeOf ctrl Is System.Windows.Forms.PictureBox Then
                CType(ctrl, System.Windows.Forms.PictureBox).Image = Me.ImageList1.Images.Item(2)
                Me.ToolTip1.SetToolTip(ctrl, "")
            End If
        Next

        Me.lbl_DefLoadCase_MON.Text = "-/-"
        Me.lbl_DefLoadCase_END.Text = "-/-"
        Me.lbl_Failure_MON.Text = "-/-"
        Me.lbl_Failure_END.Text = "-/-"
    End Sub

    Private Sub NewTable(ByVal SelectedBoltResults As Selected_Bolt_Results)
        Dim Table As New Table
        Table.Font = TabPanel.Font
        ' The row argument is Result.Count + 1, one header row plus one row per result. The row
        ' loop relies on this when it reads Result.Item(r - 1).
        Table.Init(0, 0, HCC.Table_Width, (SelectedBoltResults.Result.Count + 1) * 35, 13, SelectedBoltResults.Result.Count + 1)
        Table.FixedCols = 0
        Table.RowHeight(0) = 130
        Table.ColorFixed = Color.FromArgb(192, 192, 255)
        ' The bitmap is 10 pixels larger than the table in each direction, and the grid is drawn
        ' before any text is written into it.
        Dim bm As Bitmap = New Bitmap(CInt(Table.Width + 10), CInt(Table.Height + 10))
        Dim g As Graphics
        g = Graphics.FromImage(bm)
        g.Clear(Color.White)
        Table.Draw(g)
        Dim c As Integer
        Table.AlignText = Table.eAlignText.CenterBottom
        Table.StrFormat.Alignment = StringAlignment.Near

        For c = 0 To Table.Cols - 1
            Table.TextMatrix(g, 0, c, _TabStatus(c))
        Next
        Dim r As Integer
        Dim col As Int32
        Table.AlignText = Table.eAlignText.CenterCenter
        Table.StrFormat.Alignment = StringAlignment.Center
        For r = 1 To Table.Rows - 1
            Table.TextMatrix(g, r, 0, r.ToString)
            ' Definitive_LoadCase is zero-based, so the highlighted row is r = Definitive_LoadCase
            ' + 1.
            If (r - 1) = SelectedBoltResults.Definitive_LoadCase Then Table.SelectRow(g, r)
            ' A reference comparison decides the state: the mounting set shows "-" instead of a
            ' reinforcement exploitation.
            If SelectedBoltResults Is _Calculation.SelectedBolt.MONTAGE Then
                Table.TextMatrix(g, r, 1, "-")
            Else
                Table.TextMatrix(g, r, 1, SelectedBoltResults.Result.Item(r - 1).Reinforcement.Exploitation.ToString("0") & " %")
            End If
            For col = 1 To 8
                Table.TextMatrix(g, r, col + 1, SelectedBoltResults.Status.Item(r - 1)(col - 1).ToString("0") & " %")
            Next col
            ' Status index 8 is skipped here. Table columns 10 onward take status values 9 onward,
            ' so with 13 columns, columns 10 to 12 show values 9 to 11.
            For col = 9 To Table.Cols - 2
                Table.TextMatrix(g, r, col + 1, SelectedBoltResults.Status.Item(r - 1)(col).ToString("0") & " %")
            Next col
        Next r

        Dim OldImage As Image = PictureBox1.Image
        PictureBox1.Image = bm
        ' The new bitmap is assigned before the old one is disposed, so the picture box never
        ' holds a disposed image.
        If Not OldImage Is Nothing Then OldImage.Dispose()

        g.Dispose()
        PictureBox1.Height = bm.Height
        PictureBox1.Width = bm.Width

    End Sub

#End Region

    Private Sub RBtn_MON_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_MON.CheckedChanged
        ' CheckedChanged also fires when the button is unchecked, so only the newly selected state
        ' redraws.
        If RBtn_MON.Checked = True Then
            If Not _Graphic Is Nothing Then _Graphic.Clear()
            ' The sketch is rebuilt from the bolt caption and the mounting geometry before the
            ' table is rendered.
            _Graphic.Init(_Calculation.SelectedBolt.Caption, _Calculation.SelectedBolt.MONTAGE.Geometry_LoadCase, False)
            NewTable(_Calculation.SelectedBolt.MONTAGE)
        End If
    End Sub

    Private Sub RBtn_END_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_END.CheckedChanged
        If RBtn_END.Checked = True Then
            If Not _Graphic Is Nothing Then _Graphic.Clear()
            ' This follows the same path as the mounting handler but uses the end-condition
            ' geometry and results.
            _Graphic.Init(_Calculation.SelectedBolt.Caption, _Calculation.SelectedBolt.END_CONDITION.Geometry_LoadCase, False)
            NewTable(_Calculation.SelectedBolt.END_CONDITION)
        End If
    End Sub

End Class
End Namespace
