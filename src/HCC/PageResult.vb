' Prints the report for one CalHCC calculation: either a result report (input data, statics with
' per-load-case details, overview drawings) or a parts list, chosen by PageType. Draw is the entry
' point. It sets millimetre units, rotates for landscape, clips to the frame's client area and
' then runs the sections in a fixed order. Every helper writes through the shared PageFrame and
' moves its row cursor forward, so each section starts where the previous one stopped. Tables and
' pictures are painted only when the frame's Page equals PageOfRow of the current row. Init must
' supply the printer and frame before Draw or a language change, and SetLanguage fills the
' localized string arrays that every section indexes into.
Imports HDFrame
Imports ViewGraphic
Imports System.Drawing.Imaging

Namespace HCC
''' <summary>
''' Holds no calculation of its own: Calculation, PartsList and PrintOptions are read during Draw,
''' and Count is meaningful only after a Draw has laid out the pages.
''' </summary>
Public Class PageResult
  ''' <summary>
  ''' Common signature of the M and E heading routines, so that OutResult can print a load-case
  ''' heading without knowing which state it is rendering.
  ''' </summary>
  Private Delegate Sub HeadingDetailResultsHandler(ByVal g As Graphics, ByVal Text As String)
  ''' <summary>
  ''' Declared WithEvents so that the shared Language.Obj instance's Changed event reloads every
  ''' text array through SetLanguage.
  ''' </summary>
  Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj

  Const _Space As Integer = 70
  Private _ClientBounds As New RectangleF
  Private _Printer As Print_PHYSICAL
  ''' <summary>
  ''' Starts at 1 and, after each Draw, holds the page number of the frame's final row.
  ''' </summary>
  Private _Count As Integer = 1 'Seitenzahl
  Private _Calculation As CalHCC
  Private _PartsList As PartsList
  Private _PrintOptions As New PrintOption
  Private _PageFrame As PageFrame
  ''' <summary>
  ''' Stays Nothing until Draw_Statics assigns the M or E routine. OutResult invokes it, so
  ''' OutResult must only run after that assignment.
  ''' </summary>
  Private HeadingDetailResults As HeadingDetailResultsHandler
  ''' <summary>
  ''' Row height in millimetres, because Draw sets PageUnit to Millimeter. Table heights are this
  ''' value times their row count, and the rows-per-page estimates divide the remaining height by
  ''' it.
  ''' </summary>
  Const _h_Row As Single = 6.0F

  Public Enum ePageTape
    Result = 0
    PartsList = 1
  End Enum
  ''' <summary>
  ''' Result draws the input, statics and graphics sections; PartsList draws only the parts list.
  ''' </summary>
  Private _PageType As ePageTape = ePageTape.Result

  Public ReadOnly Property Count() As Integer
    Get
      Return _Count
    End Get
  End Property
  Public Property Calculation() As CalHCC
    Get
      Return _Calculation
    End Get
    Set(ByVal Value As CalHCC)
      _Calculation = Value
    End Set
  End Property
  Public Property PartsList() As PartsList
    Get
      Return _PartsList
    End Get
    Set(ByVal Value As PartsList)
      _PartsList = Value
    End Set
  End Property
  ''' <summary>
  ''' Read-only reference: callers change the flags on the returned object, and Draw and every
  ''' section read them on each pass.
  ''' </summary>
  Public ReadOnly Property PrintOptions() As PrintOption
    Get
      Return _PrintOptions
    End Get
  End Property
  Public Property PageType() As ePageTape
    Get
      Return _PageType
    End Get
    Set(ByVal Value As ePageTape)
      _PageType = Value
    End Set
  End Property

  ''' <summary>
  ''' Shared by both images in Draw_Input. It is set to grayscale or identity just before the system
  ''' picture, and the coordinate-system picture later reuses whatever value it holds at that point.
  ''' </summary>
  Private _ColorMatrix As New ColorMatrix
  ''' <summary>
  ''' The declared sizes decide how many keys SetLanguage reads, since its loops run to each array's
  ''' upper bound.
  ''' </summary>
  Private _Caption(2) As String
  Private _txt(60) As String
  Private _TabStatus(13) As String
  Private _txtMainSec(7) As String
  Private _txtSec(13) As String
  Private _txtRes(19) As String
  Private _txtStatus(2) As String
  Private _txtGraphic(4) As String
  Private _txtTopic(3) As String
  Private _txtPartsList(1) As String
  Private _txtPartsList_Pos_Caption As String
  Private _txtPartsList_Pos_Col(6) As String
  Private _txtPartsList_SumHAB_Caption As String
  Private _txtPartsList_SumHAB_Col(2) As String
  Private _txtPartsList_SumHCC_Caption As String
  Private _txtPartsList_SumHCC_Col(2) As String

  ''' <summary>
  ''' Every language change refills all cached strings, so the next Draw prints in the new language.
  ''' </summary>
  Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
    SetLanguage()
  End Sub
  ''' <summary>
  ''' Loads four resource sections one after another (Result, frmResult, frmResultView, PageFrame)
  ''' and copies numbered keys into the arrays. Clear runs after each section, so the next Load
  ''' starts empty and the last Clear leaves nothing loaded.
  ''' </summary>
  Private Sub SetLanguage()
    With _Language
      .Load("Result")
      ' i runs from 1 to the upper bound and writes slot i-1. An array declared (2) therefore gets
      ' Caption_1 and Caption_2 in slots 0 and 1, and slot 2 is not assigned here. Every loop in
      ' this method follows that pattern except the _txtTopic loop.
      For i As Integer = 1 To _Caption.GetUpperBound(0)
        _Caption(i - 1) = .GetString("Caption_" & i.ToString)
      Next
      For i As Integer = 1 To _txt.GetUpperBound(0)
        _txt(i - 1) = .GetString("txt_" & i.ToString)
      Next
      For i As Integer = 1 To _txtGraphic.GetUpperBound(0)
        _txtGraphic(i - 1) = .GetString("txtGraphic_" & i.ToString)
      Next
      ' This loop starts at 0, so all four slots 0..3 receive txtTopic_1..txtTopic_4.
      For i As Integer = 0 To _txtTopic.GetUpperBound(0)
        _txtTopic(i) = .GetString("txtTopic_" & (i + 1).ToString)
      Next
      For i As Integer = 1 To _txtPartsList.GetUpperBound(0)
        _txtPartsList(i - 1) = .GetString("txtPartsList_" & i.ToString)
      Next
      _txtPartsList_Pos_Caption = .GetString("txtPartsList_Pos_Caption")
      For i As Integer = 1 To _txtPartsList_Pos_Col.GetUpperBound(0)
        ' These keys have no underscore before the number (txtPartsList_Pos_Col1 and so on),
        ' unlike the Caption_ and txt_ keys above.
        _txtPartsList_Pos_Col(i - 1) = .GetString("txtPartsList_Pos_Col" & i.ToString)
      Next
      _txtPartsList_SumHAB_Caption = .GetString("txtPartsList_SumHAB_Caption")
      For i As Integer = 1 To _txtPartsList_SumHAB_Col.GetUpperBound(0)
        _txtPartsList_SumHAB_Col(i - 1) = .GetString("txtPartsList_SumHAB_Col" & i.ToString)
      Next
      _txtPartsList_SumHCC_Caption = .GetString("txtPartsList_SumHCC_Caption")
      For i As Integer = 1 To _txtPartsList_SumHCC_Col.GetUpperBound(0)
        _txtPartsList_SumHCC_Col(i - 1) = .GetString("txtPartsList_SumHCC_Col" & i.ToString)
      Next

      .Clear()
      .Load("frmResult")
      ' Slots 0..12 are filled. NewTable uses them as the 13 column headers of the status table.
      For i As Integer = 1 To _TabStatus.GetUpperBound(0)
        _TabStatus(i - 1) = .GetString("TabStatus_" & i.ToString)
      Next

      .Clear()
      .Load("frmResultView")
      For i As Integer = 1 To _txtMainSec.GetUpperBound(0)
        _txtMainSec(i - 1) = .GetString("txtMainSec_" & i.ToString)
      Next
      For i As Integer = 1 To _txtSec.GetUpperBound(0)
        _txtSec(i - 1) = .GetString("txtSec_" & i.ToString)
      Next
      For i As Integer = 1 To _txtRes.GetUpperBound(0)
        ' Uses the same txt_ prefix as _txt, but reads from the frmResultView section, so
        ' _txtRes(n) and _txt(n) can hold different texts.
        _txtRes(i - 1) = .GetString("txt_" & i.ToString)
      Next
      For i As Integer = 1 To _txtStatus.GetUpperBound(0)
        _txtStatus(i - 1) = .GetString("txtStatus_" & i.ToString)
      Next

      .Clear()
      .Load("PageFrame")
      ' Writes into _PageFrame, so Init must have run before Changed is raised or these
      ' assignments fail on Nothing.
      _PageFrame.Project_Heading = .GetString("Project")
      _PageFrame.ProNr_Heading = .GetString("ProNr")
      _PageFrame.Side_Heading = .GetString("Side")
      _PageFrame.Pos_Heading = .GetString("Pos")
      _PageFrame.Date_Heading = .GetString("Date")

      .Clear()
    End With
  End Sub


  ''' <summary>
  ''' Stores the printer and frame that Draw and SetLanguage rely on. Must be called before either
  ''' of them runs.
  ''' </summary>
  Public Sub Init(ByRef Printer As Print_PHYSICAL, _
                  ByVal PFrame As PageFrame)
    _Printer = Printer
    _PageFrame = PFrame
  End Sub
  ''' <summary>
  ''' Lays out one page request. The whole section sequence runs every time, and the frame decides
  ''' which rows belong to Page. Exceptions from the sections reach the caller unchanged.
  ''' </summary>
  Public Sub Draw(ByVal g As Graphics, ByVal Page As Integer)
    ' From here on, every coordinate, including _h_Row, the ClientBound values, tab positions and
    ' image rectangles, is in millimetres at scale 1.
    g.PageUnit = GraphicsUnit.Millimeter
    g.PageScale = 1
    ' For landscape paper the printer's Drive270 is applied to g before anything is drawn.
    If _Printer.PrintDocument.DefaultPageSettings.Landscape Then _Printer.Drive270(g)
    ' Output outside the frame's client rectangle is cut off, so oversized tables or pictures
    ' cannot spill into the page frame.
    g.SetClip(_PageFrame.ClientBound)
    Try
      Select Case _PageType
        Case ePageTape.Result
          Draw_Input(g, Page)
          Draw_Statics(g, Page)
          Draw_Graphics(g, Page)
        Case ePageTape.PartsList
          Draw_PartsList(g, Page)
      End Select
    Catch ex As Exception
      Throw
    End Try
    ' Count becomes the page on which the row cursor ended after this layout pass.
    _Count = _PageFrame.PageOfRow(_PageFrame.Row)
  End Sub

  ''' <summary>
  ''' Prints the per-load-case utilisation table for one bolt state and splits it across pages. Row
  ''' labels are prefixed with MorE, and the definitive load case is highlighted.
  ''' </summary>
  Private Sub NewTable(ByVal g As Graphics, _
                       ByVal SelectedBoltResults As Selected_Bolt_Results, _
                       ByVal MorE As String)
    With _PageFrame
      Dim Table As New Table

      Table.Font = _PageFrame.Font
      Table.LineWidth = 0.25
      Table.FixedCols = 0
      Table.ColorFixed = Color.FromArgb(192, 192, 255)
      Table.OptimizedForFax = _PrintOptions.OptimizedForFax
      Table.ColorBlackWhite = _PrintOptions.ColorBlackWhite

      Dim Row_von As Integer = 0
      Dim Row_bis As Integer
      Dim Row As Integer

      ' Rows that fit are estimated from the remaining client height less the header band, then 5
      ' rows are kept back. Example: top 20, height 250, cursor at 100, header band 10 gives
      ' Int(160/6) = 26, minus 5 = 21. If the estimate is below 1, a new page is started and it is
      ' recomputed.
      Dim RowCountPerPage As Integer
        'Create Table
        RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y - Table.HeadColCombineHeight) / _h_Row) - 5

        'new Page
        If RowCountPerPage < 1 Then
          .NewPage()
          RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y - Table.HeadColCombineHeight) / _h_Row) - 5
        End If

        ' Each pass prints one chunk, from Row_von to Row_bis. The loop ends once Row_von passes
        ' the last result index.
        Do Until Row_von > SelectedBoltResults.Result.Count - 1
          Row_bis = Math.Min(RowCountPerPage, SelectedBoltResults.Result.Count - 1 - Row_von)
          ' The If decides Row_bis, overriding the Math.Min above. Example with 30 results and 21
          ' rows per page: the first chunk is 0..20, and the second is 21..29 because only 8
          ' indexes remain beyond Row_von.
          If RowCountPerPage <= SelectedBoltResults.Result.Count - 1 - Row_von Then
            Row_bis = RowCountPerPage + Row_von - 1
          Else
            Row_bis = SelectedBoltResults.Result.Count - 1
          End If

          ' 13 columns. The row count is the chunk length plus one header row, e.g. 0..20 gives 22
          ' rows and a height of 22 × 6 mm.
          Table.Init(.ClientBound.Left + 1, _
                     .Current.Y, _
                     .ClientBound.Width - 2, _
                     _h_Row * (Row_bis + 2 - Row_von), _
                     13, _
                     Row_bis + 2 - Row_von)
          ' The header row is taller than data rows so it can hold the combined header band above
          ' the column titles.
          Table.RowHeight(0) = 30 + Table.HeadColCombineHeight
          ' Column 1 gets a band labelled A, and columns 2 to 12 share one band labelled B.
          Table.AddHeadColCombine(1, 1, "A")
          Table.AddHeadColCombine(2, 12, "B")
          ' The table is only painted when the cursor row lies on the page being drawn. The cursor
          ' still moves forward on other pages.
          If .Page = .PageOfRow(.Row) Then
            Table.Draw(g)

            Table.AlignText = Table.eAlignText.MiddleCenter
            Table.StrFormat.Alignment = StringAlignment.Near
            For Col As Integer = 0 To Table.Cols - 1
              Table.TextMatrix(g, 0, Col, _TabStatus(Col))
            Next

            Table.AlignText = Table.eAlignText.MiddleLeft
            Table.StrFormat.Alignment = StringAlignment.Center
            For Row_index As Integer = Row_von To Row_bis
              Row = Row_index + 1 - Row_von
              ' Labels are 1-based and carry the state prefix, e.g. index 0 with MorE "M" prints
              ' M1.
              Table.TextMatrix(g, Row, 0, String.Format("{0}{1}", MorE, (Row_index + 1).ToString))
              ' Highlights the row whose absolute index equals Definitive_LoadCase, so it still
              ' matches correctly on continuation chunks.
              If Row_index = SelectedBoltResults.Definitive_LoadCase Then Table.SelectRow(g, Row)

              ' Compared by reference: only the MONTAGE object prints a dash instead of the
              ' reinforcement utilisation.
              If (SelectedBoltResults Is _Calculation.SelectedBolt.MONTAGE) Then
                Table.TextMatrix(g, Row, 1, "-")
              Else
                Table.TextMatrix(g, Row, 1, SelectedBoltResults.Result(Row_index).Reinforcement.Exploitation.ToString("0") & " %")
              End If

              ' Status entries 0..7 go to table columns 2..9, and entries 9..11 go to columns
              ' 10..12, so status entry 8 is not printed.
              For col As Integer = 1 To 8
                Table.TextMatrix(g, Row, col + 1, SelectedBoltResults.Status(Row_index)(col - 1).ToString("0") & " %")
              Next
              For col As Integer = 9 To Table.Cols - 2
                Table.TextMatrix(g, Row, col + 1, SelectedBoltResults.Status(Row_index)(col).ToString("0") & " %")
              Next
            Next
          End If
          ' If results remain, a new page is started, the rows-per-page estimate is recomputed,
          ' and the next chunk starts right after this one.
          If Row_bis < SelectedBoltResults.Result.Count - 1 Then
            .NewPage()
            ' Continuation pages are measured from the new cursor less the header band height.
            RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y - Table.HeadColCombineHeight) / _h_Row) - 5
            Row_von = Row_bis + 1
          Else
            Row_von = _Calculation.DataLoadTable.Count + 1
            Exit Do
          End If
        Loop
      ' Moves the frame's cursor below the last chunk drawn, so the following text does not
      ' overlap it.
      .SetRowAtCurrentY(Table.Top + Table.Height)
    End With
  End Sub
  ''' <summary>
  ''' Prints the four standard lines of a part check: action, capacity, utilisation and status. CrLf
  ''' adds a blank row afterwards; callers pass False when they append more lines first.
  ''' </summary>
  Private Sub OutText_PartResults(ByVal g As Graphics, ByVal PartResult As PartResults_OutResult, Optional ByVal CrLf As Boolean = True)
    With PartResult
      ' The label is written without advancing, and the value is then placed at x = 70 mm on the
      ' same row, giving a two-column layout.
      _PageFrame.OutTextRow(g, "     " & _txtRes(0), False) '"empirischer Auslastungsgrad :"
      _PageFrame.OutTextRow(g, 70, _PageFrame.Row, " : " & .Action.ToString("0.00") & " kN")

      _PageFrame.OutTextRow(g, "     " & _txtRes(1), False) '"Tragfähigkeit              :"
      _PageFrame.OutTextRow(g, 70, _PageFrame.Row, " : " & .Capacity.ToString("0.00") & " kN")

      _PageFrame.OutTextRow(g, "     " & _txtRes(2), False) '"Auslastungsgrad            :"
      _PageFrame.OutTextRow(g, 70, _PageFrame.Row, " : " & .Exploitation.ToString("0") & " %")

      _PageFrame.OutTextRow(g, "     " & _txtRes(3), False) '"Status                     :"
      ' Status True prints the first status text, anything else prints the second.
      If .Status = True Then
        _PageFrame.OutTextRow(g, 70, _PageFrame.Row, " : " & _txtStatus(0)) ' "erfüllt"
      Else
        _PageFrame.OutTextRow(g, 70, _PageFrame.Row, " : " & _txtStatus(1)) ';"nicht erfüllt"
      End If

    End With

    If CrLf = True Then _PageFrame.OutTextRow()
  End Sub
  ''' <summary>
  ''' Maps the calculation's norm to its short label. For any norm not listed, the function returns
  ''' Nothing, and the callers then print an empty label.
  ''' </summary>
  Private Function GetNormText() As String
    Select Case _Calculation.Norm
      Case Data_Element.eNorm.DIN
        Return "DIN 1045-1"
      Case Data_Element.eNorm.EC2_GER
        Return "EC2-D"
      Case Data_Element.eNorm.EC2_ITA
        Return "EC2-ITA"
    End Select
  End Function
  ''' <summary>
  ''' Writes the detailed check blocks for the load cases of one bolt state. Each block is printed
  ''' only when its Exists flag is set, and each load case ends with its zero-line graphic.
  ''' </summary>
  Private Sub OutResult(ByVal g As Graphics, ByVal Page As Integer, _
                         ByVal SelectedBoltResults As Selected_Bolt_Results, _
                         ByVal MorE As String)
    Dim n1 As Integer, n2 As Integer
    ' With DeterminantLoadCase only the definitive case is printed, e.g. Definitive_LoadCase 3
    ' prints just case 4. Otherwise every result, from 0 to Count-1, is printed.
    If _PrintOptions.DeterminantLoadCase Then
      n1 = SelectedBoltResults.Definitive_LoadCase
      n2 = SelectedBoltResults.Definitive_LoadCase
    Else
      n1 = 0
      n2 = SelectedBoltResults.Result.Count - 1
    End If

    With _PageFrame
      For j As Integer = n1 To n2

        ' Each load case has its own Try. An exception stops the remaining output of that case,
        ' and the loop continues with the next one. The heading goes through the delegate set by
        ' Draw_Statics.
        Try
          'Ergebnisse der einzelnen Lastfälle
          HeadingDetailResults.Invoke(g, String.Format(" - {0} {1}{2}", _TabStatus(0), MorE, (j + 1).ToString))

          Dim LoadCaseResult As LoadCase_OutResult = SelectedBoltResults.Result(j)
          If LoadCaseResult.Reinforcement.Exists = True Then
            ' Texts wrapped in the /bold/ and /ita/ tags are passed to OutTextRowf, which takes
            ' inline formatting. OutTextRow receives plain text.
            .OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(0)) & "/>")  'Begleitbewehrung --> bold
            .OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(0)) & "/>")  '"EC2" --> ita

            Dim Norm_Text As String = GetNormText()
            Dim Status_Text As String
            If LoadCaseResult.Reinforcement.Status = True Then
              Status_Text = String.Format(": {0} {1}", _txtRes(3), _txtStatus(0))
            Else
              Status_Text = String.Format(": {0} {1}", _txtRes(3), _txtStatus(1))
            End If
            ' One line combines the localized lead text, the norm label and the reinforcement
            ' status.
            .OutTextRowf(g, String.Format("{0} {1} {2}", _txt(52), Norm_Text, Status_Text))
            .OutTextRow()
          End If

          .OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(1)) & "/>")  'Zugkraftbeanspruchung --> bold
          'Stahlversagen
          If LoadCaseResult.PULL_SteelBreakdown.Exists = True Then
            .OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(1)) & "/>")  '"Stahlversagen" --> ita
            OutText_PartResults(g, LoadCaseResult.PULL_SteelBreakdown)
          End If

          'Auszug
          If LoadCaseResult.PULL_PullOut.Exists = True Then
            .OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(2)) & "/>")  '"Auszug" --> ita
            OutText_PartResults(g, LoadCaseResult.PULL_PullOut)
          End If

          'lokales Betonversagen aus Randnaheverankerung
          If LoadCaseResult.PULL_localConcreteFail_edgenear_anchorage.Exists = True Then
            .OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(6)) & "/>")  '"lokales Betonversagen aus Randnaheverankerung" --> ita
            ' Orientation is printed as text right after the localized label.
            .OutTextRow(g, String.Format("{0} {1}", _txt(11), LoadCaseResult.PULL_localConcreteFail_edgenear_anchorage.Orientation))
            OutText_PartResults(g, LoadCaseResult.PULL_localConcreteFail_edgenear_anchorage)
          End If

          'Verankerungslänge
          If LoadCaseResult.PULL_AnchorageLength.Exists = True Then
            ' Lengths are printed as good/bad bond pairs. Straight anchorage and hook anchorage
            ' get different required-length lines.
            With LoadCaseResult.PULL_AnchorageLength
              _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(5)) & "/>")  '"Verankerungslänge" --> ita
              _PageFrame.OutTextRow(g, _txtRes(4)) ' & "erf. lv"
              ' PadLeft(11) right-aligns each number in 11 characters, e.g. 245.0 becomes six
              ' spaces plus "245.0", so values line up in the monospaced layout.
              _PageFrame.OutTextRow(g, String.Format("      {0}{1}", _txtRes(5), .ExistingLength.ToString("0.0").PadLeft(11))) 'vorhanden
              If .IsHook = False Then
                _PageFrame.OutTextRow(g, _txtRes(6)) '"  Verankerung mit gerader Stabverlängerung"
                _PageFrame.OutTextRow(g, String.Format("      {0}{1} /{2}", _txtRes(7), .EndAnchorage_Good.ToString("0.0").PadLeft(11), .EndAnchorage_Bad.ToString("0.0").PadLeft(11))) 'erforderlich
                ' Lap lengths are printed only when both values are non-negative.
                If .LappedReinforcementBars_Good >= 0 And .LappedReinforcementBars_Bad >= 0 Then
                  _PageFrame.OutTextRow(g, _txtRes(8)) '"  Übergreifen bei aussenliegenden Deckstäben"
                  _PageFrame.OutTextRow(g, String.Format("      {0}{1} /{2}", _txtRes(9), .LappedReinforcementBars_Good.ToString("0.0").PadLeft(11), .LappedReinforcementBars_Bad.ToString("0.0").PadLeft(11))) 'erforderlich
                End If
              Else
                _PageFrame.OutTextRow(g, _txtRes(17)) '"  erforderlich bei Verankerung durch Haken"
                _PageFrame.OutTextRow(g, String.Format("      {0}{1} /{2}", _txtRes(18), .HookReinforcementBars_Good.ToString("0.0").PadLeft(11), .HookReinforcementBars_Bad.ToString("0.0").PadLeft(11))) 'erforderlich
              End If

              _PageFrame.OutTextRow(g, String.Format("      {0}{1} %", _txtRes(10), .Exploitation.ToString("0.0").PadLeft(11))) '"Auslastungsgrad            : "
              If .Status = True Then
                _PageFrame.OutTextRow(g, _txtRes(3) & " : " & _txtStatus(0)) '"Status                     : "erfüllt"
              Else
                _PageFrame.OutTextRow(g, _txtRes(3) & " : " & _txtStatus(1)) '"Status                     : "nicht erfüllt"
              End If
              ' Footnotes are printed when the required good-bond length exceeds the possible bond
              ' length. If that is not the case, they are printed when the existing length does.
              ' Both branches share texts 37 and 38.
              If .EndAnchorage_Good > _Calculation.possibleBondLength Then
                _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txt(26)) & "/>")  '--> ita"* Verbundlänge halbe System-Breite"
                _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txt(37)) & "/>")
                _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txt(38)) & "/>")
              ElseIf .ExistingLength > _Calculation.possibleBondLength Then
                _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txt(27)) & "/>")  '--> ita"* volle Verbundlänge"
                _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txt(37)) & "/>")
                _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txt(38)) & "/>")
              End If
            End With 'PULL_AnchorageLength()
            _PageFrame.OutTextRow()
          End If

          'Bruch des Betongrundkörpers ohne Randbewehrung
          If LoadCaseResult.PULL_ConcreteFail_WITHOUT_Reinforcement.Exists = True Then
            .OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(9)) & "/>")  '"Bruch des Betongrundkörpers ohne Randbewehrung"--> ita
            OutText_PartResults(g, LoadCaseResult.PULL_ConcreteFail_WITHOUT_Reinforcement)
          End If

          'Bruch des Betongrundkörpers mit Randbewehrung
          If LoadCaseResult.PULL_ConcreteFail_WITH_Reinforcement.Exists = True Then
            With LoadCaseResult.PULL_ConcreteFail_WITH_Reinforcement
              _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(10)) & "/>")  '"Bruch des Betongrundkörpers mit Rand-bewehrung"--> ita
              ' False suppresses the blank row, so that bar count, diameter and length follow
              ' directly before the single blank row below.
              OutText_PartResults(g, LoadCaseResult.PULL_ConcreteFail_WITH_Reinforcement, False)
              _PageFrame.OutTextRow(g, String.Format("     {0} : {1}", _txtRes(12), .Count))
              _PageFrame.OutTextRow(g, String.Format("     {0} : Ø{1} mm", _txtRes(13), .Diameter))
              _PageFrame.OutTextRow(g, String.Format("     {0} : {1} mm", _txtRes(14), .Length))
            End With
            _PageFrame.OutTextRow()
          End If
          If LoadCaseResult.PULL_Concrete.Exists = True Then
            .OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(11)) & "/>")  '"Beton" --> ita
            OutText_PartResults(g, LoadCaseResult.PULL_Concrete)
          End If

          ' The parameter lines are laid out as two label/value pairs per row, using tab tags at
          ' 30, 60 and 85 mm.
          If LoadCaseResult.PULL_CC_ConcreteFail_PULL.Exists = True Then
            With LoadCaseResult.PULL_CC_ConcreteFail_PULL
              _PageFrame.OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(2)) & "/>")  '--> bold
              _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(3)) & "/>")  't & "CC-Rechenverfahren"
              _PageFrame.OutTextRowf(g, String.Format("     h_ef [mm] </tab[30]/>= {0} </tab[60]/>f_cc [N/mm²] </tab[85]/>= {1}", .h_ef.ToString("0.00"), .f_cc.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     N_Rk,c^0 [kN] </tab[30]/>= {0} </tab[60]/>A_c,N [mm²] </tab[85]/>= {1}", .N_Rk_c0.ToString("0.00"), .A_c_N.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     A_c,N^0 [mm²] </tab[30]/>= {0} </tab[60]/>c [mm] </tab[85]/>= {1}", .A_c_N0.ToString("0.00"), .c.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     c_cr,N [mm] </tab[30]/>= {0} </tab[60]/>S_cr,N [mm] </tab[85]/>= {1}", .c_cr_N.ToString("0.00"), .S_cr_N.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_s,N </tab[30]/>= {0} </tab[60]/>psi_ec1,N </tab[85]/>= {1}", .psi_s_N.ToString("0.00"), .psi_ec1_N.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_ec2,N </tab[30]/>= {0} </tab[60]/>psi_re,N </tab[85]/>= {1}", .psi_ec2_N.ToString("0.00"), .psi_re_N.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_ucr,N </tab[30]/>= {0} </tab[60]/>gamma_M,c </tab[85]/>= {1}", .psi_ucr_N.ToString("0.00"), .gamma_M_c.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     N_R,c^g [kN] </tab[30]/>= {0} </tab[60]/>N_S,d^g [kN] </tab[85]/>= {1}", .N_R_cg.ToString("0.00"), .N_S_dg.ToString("0.00")))
            End With
            _PageFrame.OutTextRow()
          End If

          'Bruch des Betongrundkörpers des Randnahenbereichen
          If LoadCaseResult.PULL_CC_localConcreteFail_edgenear_anchorage.Exists = True Then
            ' The orientation is appended inside the italic tag, so it is printed in italics with
            ' the heading.
            With LoadCaseResult.PULL_CC_localConcreteFail_edgenear_anchorage
              _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0} {1}", _txtSec(8), .Orientation) & "/>")  'Bruch der Betongrundkörpers des Randnahenbereichen
              _PageFrame.OutTextRowf(g, String.Format("     h_ef [mm] </tab[30]/>= {0} </tab[60]/>f_cc [N/mm²] </tab[85]/>= {1}", .h_ef.ToString("0.00"), .f_cc.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     A_c,Nb [mm²] </tab[30]/>= {0} </tab[60]/>A_c,Nb^0   [mm²] </tab[85]/>= {1}", .A_c_Nb.ToString("0.00"), .A_c_Nb0.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     c_1 [mm] </tab[30]/>= {0} </tab[60]/>d_1 [mm] </tab[85]/>= {1}", .c_1.ToString("0.00"), .d_1.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_s,Nb </tab[30]/>= {0} </tab[60]/>psi_ec1,Nb </tab[85]/>= {1}", .psi_s_Nb.ToString("0.00"), .psi_ec1_Nb.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_ec2,Nb </tab[30]/>= {0} </tab[60]/>gamma_M,c </tab[85]/>= {1}", .psi_ec2_Nb.ToString("0.00"), .gamma_M_c.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     N_R,cb [kN] </tab[30]/>= {0} </tab[60]/>N_S,d^g [kN] </tab[85]/>= {1}", .N_R_cb.ToString("0.00"), .N_S_dg.ToString("0.00")))
            End With
            _PageFrame.OutTextRow()
          End If

          'Querkraftbeanspruchung
          'Stahlversagen
          _PageFrame.OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(3)) & "/>")  '--> bold
          ' The shear heading is always printed, even when none of the shear checks below exists.
          If LoadCaseResult.SHEAR_SteelBreakdown.Exists = True Then
            _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(1)) & "/>")  '"Stahlversagen" --> ita
            OutText_PartResults(g, LoadCaseResult.SHEAR_SteelBreakdown)
          End If

          'Betonausbruch auf der lastabgewandten Seite
          If LoadCaseResult.SHEAR_ConcreteFail_TurnedAwaySide.Exists = True Then
            _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(4)) & "/>")  '"Betonausbruch auf der lastabgewandten Seite" --> ita
            OutText_PartResults(g, LoadCaseResult.SHEAR_ConcreteFail_TurnedAwaySide)
          End If

          'Rückhängebewehrung
          If LoadCaseResult.SHEAR_BackingReinforcement.Exists = True Then
            _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(12)) & "/>")  '"Rückhängebewehrung" --> ita
            ' Orientation is printed beside the localized label before the steel part result.
            _PageFrame.OutTextRow(g, String.Format("{0} {1}", _txtRes(15), LoadCaseResult.SHEAR_BackingReinforcement.Orientation))
            _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(1)) & "/>")  '"Stahlversagen" --> ita
            OutText_PartResults(g, LoadCaseResult.SHEAR_BackingReinforcement, False)
            _PageFrame.OutTextRow(g, String.Format("     {0} : Ø{1} mm", _txtRes(13), LoadCaseResult.SHEAR_BackingReinforcement.Diameter))
            _PageFrame.OutTextRow(g, String.Format("     {0} : {1} mm", _txtRes(14), LoadCaseResult.SHEAR_BackingReinforcement.Length))

            'text Längsbew
            If LoadCaseResult.SHEAR_BackingReinforcement.Orientation.IndexOf("-"c) >= 0 Then
              ' _txtRes(16) is used as a format string with the mirrored orientation. A '-'
              ' becomes '+', otherwise every '+' becomes '-', e.g. "-x" becomes "+x" and "+y"
              ' becomes "-y".
              _PageFrame.OutTextRow(g, String.Format(_txtRes(16), LoadCaseResult.SHEAR_BackingReinforcement.Orientation.Replace("-"c, "+"c)))
            Else
              _PageFrame.OutTextRow(g, String.Format(_txtRes(16), LoadCaseResult.SHEAR_BackingReinforcement.Orientation.Replace("+"c, "-"c)))
            End If
            _PageFrame.OutTextRow()
          End If


          If LoadCaseResult.SHEAR_ConcreteBorderFail.Exists = True Then
            _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0} {1}", _txtSec(7), LoadCaseResult.SHEAR_ConcreteBorderFail.Orientation) & "/>")  '"Betonausbruch der Betonkante" --> ita
            OutText_PartResults(g, LoadCaseResult.SHEAR_ConcreteBorderFail)
          End If

          'Betonausbruch der lastzugewandeten Seite
          If LoadCaseResult.SHEAR_CC_ConcreteFail.Exists = True Then
            With LoadCaseResult.SHEAR_CC_ConcreteFail
              _PageFrame.OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(2)) & "/>")  '"CC-Rechenverfahren" --> bold
              _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0}", _txtSec(4)) & "/>")  '"Betonausbruch der lastabgewandten Seite" --> ita
              _PageFrame.OutTextRowf(g, String.Format("     h_ef [mm] </tab[30]/>= {0} </tab[60]/>f_cc [N/mm²] </tab[85]/>= {1}", .h_ef.ToString("0.00"), .f_cc.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     A_c,N [mm²] </tab[30]/>= {0} </tab[60]/>A_c,N^0 [mm²] </tab[85]/>= {1}", .A_c_N.ToString("0.00"), .A_c_N0.ToString("0.00")))
              ' A negative c selects the layout without a c line. Otherwise c is printed first and
              ' the remaining values shift one pair along.
              If .c < 0 Then
                _PageFrame.OutTextRowf(g, String.Format("     c_cr,N [mm] </tab[30]/>= {0} </tab[60]/>S_cr,N [mm] </tab[85]/>= {1}", .c_cr_N.ToString("0.00"), .S_cr_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     psi_s,N </tab[30]/>= {0} </tab[60]/>psi_ec1,N  </tab[85]/>= {1}", .psi_s_N.ToString("0.00"), .psi_ec1_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     psi_ec2,N </tab[30]/>= {0} </tab[60]/>psi_re,N </tab[85]/>= {1}", .psi_ec2_N.ToString("0.00"), .psi_re_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     psi_ucr,N </tab[30]/>= {0} </tab[60]/>gamma_M,c </tab[85]/>= {1}", .psi_ucr_N.ToString("0.00"), .gamma_M_c.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     V_R,c1^h [kN] </tab[30]/>= {0} </tab[60]/>V_S,d^h [kN] </tab[85]/>= {1}", .V_R_c1h.ToString("0.00"), .V_S_dh.ToString("0.00")))

              Else
                _PageFrame.OutTextRowf(g, String.Format("     c [mm] </tab[30]/>= {0} </tab[60]/>c_cr,N [mm] </tab[85]/>= {1}", .c.ToString("0.00"), .c_cr_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     S_cr,N [mm] </tab[30]/>= {0} </tab[60]/>psi_s,N </tab[85]/>= {1}", .S_cr_N.ToString("0.00"), .psi_s_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     psi_ec1,N </tab[30]/>= {0} </tab[60]/>psi_ec2,N </tab[85]/>= {1}", .psi_ec1_N.ToString("0.00"), .psi_ec2_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     psi_re,N </tab[30]/>= {0} </tab[60]/>psi_ucr,N </tab[85]/>= {1}", .psi_re_N.ToString("0.00"), .psi_ucr_N.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     gamma_M,c </tab[30]/>= {0} </tab[60]/>V_R,c1^h [kN] </tab[85]/>= {1}", .gamma_M_c.ToString("0.00"), .V_R_c1h.ToString("0.00")))
                _PageFrame.OutTextRowf(g, String.Format("     V_S,d^h [kN] </tab[30]/>= {0}", .V_S_dh.ToString("0.00")))
              End If
            End With
            _PageFrame.OutTextRow()
          End If

          'Betonausbruch der Kante
          If LoadCaseResult.SHEAR_CC_ConcreteBorderFail.Exists = True Then
            With LoadCaseResult.SHEAR_CC_ConcreteBorderFail
              _PageFrame.OutTextRowf(g, "</ita/" & String.Format("{0} {1}", _txtSec(7), .Orientation) & "/>")
              _PageFrame.OutTextRowf(g, String.Format("     l_f [mm] </tab[30]/>= {0} </tab[60]/>d_nom [mm] </tab[85]/>= {1}", .l_f.ToString("0.00"), .d_nom.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     c_1 [mm] </tab[30]/>= {0} </tab[60]/>f_cc [N/mm²] </tab[85]/>= {1}", .c_1.ToString("0.00"), .f_cc.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     V_Rk,c^0 [kN] </tab[30]/>= {0} </tab[60]/>A_c,V [mm²] </tab[85]/>= {1}", .V_Rk_c0.ToString("0.00"), .A_c_V.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     A_c,V^0 [mm²] </tab[30]/>= {0} </tab[60]/>psi_s,V </tab[85]/>= {1}", .A_c_V0.ToString("0.00"), .psi_s_V.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_h,V </tab[30]/>= {0} </tab[60]/>psi_a,V </tab[85]/>= {1}", .psi_h_V.ToString("0.00"), .psi_a_V.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     psi_ec,V </tab[30]/>= {0} </tab[60]/>psi_ucr,V </tab[85]/>= {1}", .psi_ec_V.ToString("0.00"), .psi_ucr_V.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     gamma_M,c </tab[30]/>= {0} </tab[60]/> V_R,c^h </tab[85]/>= {1}", .gamma_M_c.ToString("0.00"), .V_R_ch.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     V_S,d^h [kN] </tab[30]/>= {0}", .V_S_dh.ToString("0.00")))
            End With
            _PageFrame.OutTextRow()
          End If

          'Interaktionskurve
          'Biegebeanspruchung
          If LoadCaseResult.Bending.Exists = True Then
            With LoadCaseResult.Bending
              _PageFrame.OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(4)) & "/>") ' --> bold
              _PageFrame.OutTextRowf(g, String.Format("     N_Sd/N_Rd,S </tab[30]/>= {0}", .N_Sd__N_Rd_S.ToString("0.00")))
              _PageFrame.OutTextRowf(g, String.Format("     M_Sd/M_Rd,S </tab[30]/>= {0}", .M_Sd__M_Rd_S.ToString("0.00")))
              Dim vgl As Char
              ' The comparison sign is chosen from the unrounded sum, while the value is printed
              ' with two decimals. For example, 0.87 prints "0.87 < 1.00", and 0.999 prints "1.00
              ' < 1.00".
              If .N_M_S_D < 1 Then
                vgl = "<"c
              ElseIf .N_M_S_D > 1 Then
                vgl = ">"c
              Else
                vgl = "="c
              End If
              _PageFrame.OutTextRow(g, String.Format("     (N_Sd/N_Rd,S)+(M_Sd/M_Rd,S) = {0} {1} {2}", .N_M_S_D.ToString("0.00"), vgl, Format(1, "0.00")))
              _PageFrame.OutTextRowf(g, "     " & _txtRes(2) & "</tab[40]/> : " & .Exploitation.ToString("0") & " %")
              If .Status = True Then
                _PageFrame.OutTextRowf(g, "     " & _txtRes(3) & "</tab[40]/> : " & _txtStatus(0)) '"Status                     :    erfüllt" --> bold doesn't work
              Else
                _PageFrame.OutTextRowf(g, "     " & _txtRes(3) & "</tab[40]/> : " & _txtStatus(1)) '"Status                     :    nicht erfüllt" --> bold doesn't work
              End If
            End With
            _PageFrame.OutTextRow()
          End If

          If LoadCaseResult.Pull_ShearPull_Interaction.Exists = True Then
            With LoadCaseResult.Pull_ShearPull_Interaction
              _PageFrame.OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(5)) & "/>") ' --> bold
              ' Each ratio line shows action, resistance and their quotient, all with two
              ' decimals.
              _PageFrame.OutTextRow(g, String.Format("     N_Sd^h/N_Rd^h= {0} / {1} ={2}", .N_Sdh.ToString("0.00"), .N_Rdh.ToString("0.00"), .N_S_D.ToString("0.00")))
              _PageFrame.OutTextRow(g, String.Format("     V_Sd^h/V_Rd^h= {0} / {1} ={2}", .V_Sdh.ToString("0.00"), .V_Rdh.ToString("0.00"), .V_S_D.ToString("0.00")))
              Dim vgl As Char
              ' Same sign choice as for bending, applied to the interaction sum.
              If .N_V_S_D < 1 Then
                vgl = "<"c
              ElseIf .N_V_S_D > 1 Then
                vgl = ">"c
              Else
                vgl = "="c
              End If
              _PageFrame.OutTextRow(g, String.Format("     (N_Sd^h/N_Rd^h)^1.5+(V_Sd^h/V_Rd^h)^1.5 = {0} {1} {2}", .N_V_S_D.ToString("0.00"), vgl, Format(1, "0.00")))

              _PageFrame.OutTextRowf(g, "     " & _txtRes(2) & "</tab[40]/> : " & .Exploitation.ToString("0") & " %")
              If .Status = True Then
                _PageFrame.OutTextRowf(g, "     " & _txtRes(3) & "</tab[40]/> : " & _txtStatus(0)) '"Status                     :  erfüllt" --> bold doesn't work
              Else
                _PageFrame.OutTextRowf(g, "     " & _txtRes(3) & "</tab[40]/> : " & _txtStatus(1)) '"Status                     :  nicht erfüllt" --> bold doesn't work
              End If
            End With
            _PageFrame.OutTextRow()
          End If

          ' The overall status of the load case, with its value placed at x = 70 mm like the part
          ' results.
          .OutTextRowf(g, "</bold/" & String.Format("{0}", _txtMainSec(6)) & "/>") '--> bold
          .OutTextRow(g, "     " & _txtRes(3), False) '"Status                            "

          If LoadCaseResult.Status = True Then
            .OutTextRow(g, 70, .Row, " : " & _txtStatus(0))  ' erfüllt --> bold doesn't work
          Else
            .OutTextRow(g, 70, .Row, " : " & _txtStatus(1))  'nicht erfüllt --> bold doesn't work
          End If
          ' A blank row is written before the zero-line graphic, which gets the geometry of the
          ' same load case j.
          .OutTextRow()

          'Nullinie zeichnen
          Draw_Zeroline(g, Page, SelectedBoltResults.Geometry(j))
        Catch ex As Exception
        End Try
      Next
    End With
  End Sub
  ''' <summary>
  ''' Prints a shaded, outlined band with bold text, used as a section heading. The band is drawn
  ''' one row above the cursor, so that it sits behind the text row written afterwards.
  ''' </summary>
  Private Sub Draw_HeadingFrame(ByVal g As Graphics, _
                                ByVal text As String)
    With _PageFrame
      Dim x_HF As Single
      Dim y_HF As Single
      x_HF = .ClientBound.X
      ' Example: cursor at 100 mm with 6 mm rows puts the band top at 94 mm.
      y_HF = .Current.Y - .HeightRow
      ' The band is painted only when the row is on the current page; the text and the blank row
      ' below are written either way.
      If (.Page = .PageOfRow(.Row)) Then
        Using br_HF As New SolidBrush(Color.WhiteSmoke), pen_HF As New Pen(Color.Black, 0.2)
          ' The band is inset 0.2 mm on each side, so its outline stays inside the clip rectangle
          ' set in Draw.
          g.FillRectangle(br_HF, x_HF + 0.2!, y_HF, .ClientBound.Width - 0.4!, .HeightRow)
          g.DrawRectangle(pen_HF, x_HF + 0.2!, y_HF, .ClientBound.Width - 0.4!, .HeightRow)
        End Using
      End If
      .OutTextRowf(g, " </BOLD/" & text & "/>  ")
      .OutTextRow()
    End With
  End Sub
  ''' <summary>
  ''' Heading for the assembly state; it differs from the E variant only in using _txt(12) instead
  ''' of _txt(13).
  ''' </summary>
  Private Sub Draw_HeadingDetailResults_M(ByVal g As Graphics, _
                                          ByVal Text As String)
    With _PageFrame
      Draw_HeadingFrame(g, String.Format(" {0} : {1} {2}  ", _txtTopic(2), _txt(12), Text))
      'Assembly
    End With
  End Sub
  Private Sub Draw_HeadingDetailResults_E(ByVal g As Graphics, _
                                          ByVal Text As String)
    With _PageFrame
      Draw_HeadingFrame(g, String.Format(" {0} : {1} {2}  ", _txtTopic(2), _txt(13), Text))
      'Endzustand
    End With
  End Sub
  ''' <summary>
  ''' Statics section: the bolt caption, the status tables for both states, a norm note, and the
  ''' detailed results for M and then E. It ends with the minimum and maximum anchor forces. Runs
  ''' only when the Statics option is set.
  ''' </summary>
  Private Sub Draw_Statics(ByVal g As Graphics, ByVal Page As Integer)
    With _PageFrame
      If _PrintOptions.Statics Then
        ' Adds 4 rows of spacing after the input section.
        .Row += 4

        Draw_HeadingFrame(g, String.Format(" {0}  ", _txtTopic(1)))
        .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(24)) & "/> :     " & _Calculation.SelectedBolt.Caption)
        .OutTextRow()

        .OutTextRow(g, _txt(12))
        ' MONTAGE results are labelled M, END_CONDITION results are labelled E.
        NewTable(g, _Calculation.SelectedBolt.MONTAGE, "M")
        .OutTextRow()
        .OutTextRow()

        .OutTextRow(g, _txt(13))
        NewTable(g, _Calculation.SelectedBolt.END_CONDITION, "E")
        .OutTextRow()

        'Kommentaar DIN oder EC2
        .OutTextRow(g, String.Format(_txt(53), GetNormText))
        .OutTextRow(g, _txt(54))
        ' Four blank rows before the detailed results.
        .OutTextRow(4)
        ' The delegate is switched before each OutResult call, so each state's load-case headings
        ' use that state's text.
        HeadingDetailResults = AddressOf Draw_HeadingDetailResults_M
        OutResult(g, Page, _Calculation.SelectedBolt.MONTAGE, "M")
        HeadingDetailResults = AddressOf Draw_HeadingDetailResults_E
        OutResult(g, Page, _Calculation.SelectedBolt.END_CONDITION, "E")

        'Maximale und minimale Ankerkräfte
        If .RowDistanceToPageEnd < 6 Then .NewPage()

        ' When fewer than 6 rows remain, a new page is started before this heading, so that the
        ' heading is not separated from its lines.
        Draw_HeadingFrame(g, String.Format(" {0} : {1}", _txtTopic(2), _txt(55)))

        .OutTextRow(g, _txt(56)) '"Ermittlung der minimalen und maximalen Ankerkraft für alle HABs am Ende des Montagezustand:"
        .OutTextRow()
        ' Both anchor forces are aligned with a tab at 50 mm and printed in N1 format, e.g. 12.345
        ' prints 12.3.
        .OutTextRowf(g, String.Format("{0} {1}: </TAB[{2}]/>min N</BOT/d/> = {3} kN", _txt(57), _Calculation.MinAnchorFores.Caption, 50, _Calculation.MinAnchorFores.Value.ToString("N1"))) '"relevant für Auszug :  zugkraftkomponente aus " --> xchar [50]
        .OutTextRowf(g, String.Format("{0} {1}: </TAB[{2}]/>max N</BOT/d/> = {3} kN", _txt(57), _Calculation.MaxAnchorFores.Caption, 50, _Calculation.MaxAnchorFores.Value.ToString("N1"))) '"relevant für mögliche unzulässige Randnaheverankerung: " --> xchar[50]
      End If
    End With
  End Sub
  ''' <summary>
  ''' Draws the load plan of one load case in the left half and lists its tension, compression and
  ''' anchor forces in the right half. Afterwards the cursor has moved at least 16 rows from where
  ''' the plan started.
  ''' </summary>
  Private Sub Draw_Zeroline(ByVal g As Graphics, ByVal Page As Integer, ByVal LCGeometry As LoadCase_Geometry)
    With _PageFrame
      Dim x_ As Single
      Dim y_ As Single
      Dim Row_DrawAnfang As Integer

      Try
        Dim BreiteRowGap As Single = 20.0!
        ' The plan is 12 rows high, and in the painted case its width is half the client width
        ' less a 20 mm gap.
        Dim EinzelObjektGap As Single = 12 * .HeightRow
        Dim ObjektBreite As Single = .ClientBound.Width / 2.0F

        ' Starts a new page unless at least 14 rows remain, and at least 11 plus half the anchor
        ' count. With 10 anchors it needs CInt(16) = 16 rows. With 7 anchors CInt(14.5) rounds to
        ' 14, because CInt rounds halves to even.
        If ((.RowDistanceToPageEnd < 14) Or (.RowDistanceToPageEnd < CInt(11 + LCGeometry.AnchorForce.Count / 2))) Then
          .NewPage()
        End If
        ' The start row is remembered, so that the padding at the end can be measured from it.
        Row_DrawAnfang = .Row

        If (.Page = .PageOfRow(.Row)) Then
          Dim vp As New vp_Viewport
          vp.OptimizedForFax = _PrintOptions.OptimizedForFax
          vp.ColorBlackWhite = _PrintOptions.ColorBlackWhite

          vp.SetMargin(1, 1)
          vp.PrinterMeasure = vp_Viewport.eLongMeasure.Millimeter
          vp.SecondaryLMeasure = vp_Viewport.eLongMeasure.Millimeter

          ObjektBreite = .ClientBound.Width / 2.0F - BreiteRowGap
          x_ = .ClientBound.Left
          ' The plan starts 2 rows below the cursor, leaving room for the headings written next to
          ' it.
          y_ = .Current.Y + (2.0F * .HeightRow)

          'Plan with Load
          Dim Graphic_NL As New RGraphicPLAN_NL
          Graphic_NL.Viewport = vp
          Graphic_NL.SetValue(_Calculation.SelectedBolt.Caption, LCGeometry)
          Graphic_NL.Viewport.Size(x_, y_, ObjektBreite, EinzelObjektGap, False)
          Graphic_NL.Viewport.Reset()
          Graphic_NL.Reset()
          Graphic_NL.Print(g)
        End If

        ' The text column position follows from ObjektBreite. When the plan was painted, x_ is
        ' half the client width. Otherwise ObjektBreite kept its first value and x_ is half the
        ' width plus 20 mm.
        x_ = ObjektBreite + BreiteRowGap

        ' Realigns the row cursor to the current Y position before the data text starts.
        .SetRowAtCurrentY(.Current.Y)
        'Daten:
        .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(33)) & "/>", False)     '--> unl"Schnittgrößen:"
        .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/>" & String.Format("{0} :", _txtGraphic(3))) '"N + V :"
        ' The first tension and compression entries print as Z and the second as D, each with its
        ' x/y point indented 20 mm further.
        .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/>" & _txtGraphic(0) & "</TAB[" & (x_ + 20.0F).ToString("0") & "]/>" & "Z = " & LCGeometry.TensileCompression(0).ToString("0.00") & " kN")
        .OutTextRowf(g, "</TAB[" & (x_ + 20.0F).ToString("0") & "]/>" & "x = " & LCGeometry.TenCompPoint(0).X.ToString("0") & " mm")
        .OutTextRowf(g, "</TAB[" & (x_ + 20.0F).ToString("0") & "]/>" & "y = " & LCGeometry.TenCompPoint(0).Y.ToString("0") & " mm")
        .OutTextRow()
        .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/>" & _txtGraphic(1) & "</TAB[" & (x_ + 20.0F).ToString("0") & "]/>" & "D = " & LCGeometry.TensileCompression(1).ToString("0.00") & " kN")
        .OutTextRowf(g, "</TAB[" & (x_ + 20.0F).ToString("0") & "]/>" & "x = " & LCGeometry.TenCompPoint(1).X.ToString("0") & " mm")
        .OutTextRowf(g, "</TAB[" & (x_ + 20.0F).ToString("0") & "]/>" & "y = " & LCGeometry.TenCompPoint(1).Y.ToString("0") & " mm")
        .OutTextRow()

        .OutTextRow()
        .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/>" & String.Format("{0} :", _txtGraphic(2))) '"Anschlusskraft :"
        For i As Integer = 0 To LCGeometry.AnchorForce.Count - 1
          ' The test is true for even i, so forces alternate between a column at x_ (no line
          ' advance) and one 40 mm further right. For example, 1. and 2. share a row, and 3.
          ' starts the next.
          If Math.Abs(i / 2 - Int(i / 2)) < 0.001 Then
            .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/>" & String.Format("{0}. {1} kN", (i + 1).ToString, LCGeometry.AnchorForce(i).ToString("N1")), False)
          Else
            .OutTextRowf(g, "</TAB[" & (x_ + 40.0F).ToString("0") & "]/>" & String.Format("{0}. {1} kN", (i + 1).ToString, LCGeometry.AnchorForce(i).ToString("N1")))
          End If

        Next

      Catch ex As Exception

      End Try

      ' Pads to at least 16 rows from the start row. For example, 5 rows used adds 16 - 5 + 1 = 12
      ' blank rows. If 16 or more were used, 2 rows are added.
      If .Row - Row_DrawAnfang < 16 Then
        .OutTextRow(16 - (.Row - Row_DrawAnfang) + 1)
      Else
        .OutTextRow(2)
      End If
    End With
  End Sub
  ''' <summary>Draws img into r with the colours of ia. Mono places DrawImage with ImageAttributes in device units, whatever the PageUnit: a recoloured copy is drawn instead.</summary>
  Private Sub DrawImage(ByVal g As Graphics, ByVal img As Image, ByVal r As Rectangle, ByVal ia As ImageAttributes)
    ' The copy has the source's pixel size. Drawing into it with the full source rectangle applies
    ' ia in pixel units, and the final call then scales the recoloured copy into r in g's page
    ' unit.
    Dim copy As New Bitmap(img.Width, img.Height)
    Using gc As Graphics = Graphics.FromImage(copy)
      gc.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
    End Using
    g.DrawImage(copy, r.X, r.Y, r.Width, r.Height)
  End Sub
  ''' <summary>
  ''' Input section: title lines, the system picture, and geometry, loads, load tables, bolt
  ''' position and type, reinforcement, and finally the assembly and final-state load tables. Runs
  ''' only when the Input option is set.
  ''' </summary>
  Private Sub Draw_Input(ByVal g As Graphics, ByVal Page As Integer)
    With _PageFrame
      If _PrintOptions.Input Then
        Dim b As String = "{0} = {1} {2}"
        Dim b1 As String = "{0} = {1}"
        .OutTextRow(g, String.Format("{0} - {1}", _Caption(0), GetNormText))
        .OutTextRow(g, _Caption(1) & " HCC, Version " & [Global].Version)
        .OutTextRow()

        ' The picture and the colour setup happen only on the page that holds the current row.
        If (.Page = .PageOfRow(.Row)) Then
          .OutTextRow()

          ' The image is read from a manifest resource whose name is Application.ProductName
          ' followed by the file name.
          Dim img As New Bitmap(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".Systemubersicht.jpg"))
          ' A 60 × 60 mm box at the right edge of the client area, inset 1 mm from the edge and
          ' the cursor.
          Dim ZiTextFenster As New Rectangle(CInt(.ClientBound.Left + .ClientBound.Width - 61), CInt(.Current.Y + 1), 60, 60)

          If _PrintOptions.ColorBlackWhite = True Then
            ' Every output channel becomes 0.3 R + 0.59 G + 0.11 B, so a pure red pixel comes out
            ' as grey (0.3, 0.3, 0.3). Alpha passes through unchanged.
            _ColorMatrix = New ColorMatrix(New Single()() _
                                                {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, _
                                                 New Single() {0.59F, 0.59F, 0.59F, 0, 0}, _
                                                 New Single() {0.11F, 0.11F, 0.11F, 0, 0}, _
                                                 New Single() {0, 0, 0, 1, 0}, _
                                                 New Single() {0, 0, 0, 0, 1}})

          Else
            ' The identity matrix keeps the original colours.
            _ColorMatrix = New ColorMatrix
          End If

          Dim _ImageAttrib As New ImageAttributes
          _ImageAttrib.SetColorMatrix(_ColorMatrix)
          DrawImage(g, img, ZiTextFenster, _ImageAttrib)
          img.Dispose()

          ' Moves the cursor back one row, so that the heading starts next to the picture instead
          ' of below the extra blank row.
          .Row -= 1
        End If
        Draw_HeadingFrame(g, String.Format(" {0}  ", _txtTopic(0)))

        .OutTextRowf(g, String.Format("{0} : {1} ", _txt(36), _Calculation.DataElement.PosBem))
        .OutTextRow()
        .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(0)) & "/>")
        .OutTextRow()
        .OutTextRow(g, _txt(1))
        ' A b below 0.01 is treated as absent: only a is printed, while otherwise a, b and the
        ' value formatted as k are printed.
        If _Calculation.Stu_b < 0.01 Then
          .OutTextRow(g, String.Format(b, "a", _Calculation.Stu_a.ToString("0.00"), "m"))
        Else
          .OutTextRow(g, String.Format(b, "a", _Calculation.Stu_a.ToString("0.00"), "m"))
          .OutTextRow(g, String.Format(b, "b", _Calculation.Stu_b.ToString("0.00"), "m"))
          .OutTextRow(g, String.Format(b, _txt(5), _Calculation.Stu_k.ToString("0"), "mm"))
        End If
        .OutTextRow(g, String.Format(b, "h", _Calculation.Stu_h.ToString("0.00"), "m"))
        .OutTextRow(g, String.Format(b1, _txt(7), _Calculation.Stu_Beton))
        .OutTextRow()
        .OutTextRow(g, _txt(8))
        .OutTextRow(g, String.Format(b, "d", _Calculation.Fu_d.ToString("0.00"), "m"))
        .OutTextRow(g, String.Format(b, _txt(9), _Calculation.Fu_c.ToString("0"), "mm"))

        ' Each edge distance is printed only when its flag equals 1. The l, r, o and u flags map
        ' to a1, a2, a3 and a4.
        If (_Calculation.o_ja = 1) Or (_Calculation.u_ja = 1) Or (_Calculation.l_ja = 1) Or (_Calculation.r_ja = 1) Then
          If _Calculation.l_ja = 1 Then .OutTextRow(g, String.Format(b, _txt(10) & " a1", _Calculation.Fu_l.ToString("0.00"), "m"))
          If _Calculation.r_ja = 1 Then .OutTextRow(g, String.Format(b, _txt(10) & " a2", _Calculation.Fu_r.ToString("0.00"), "m"))
          If _Calculation.o_ja = 1 Then .OutTextRow(g, String.Format(b, _txt(10) & " a3", _Calculation.Fu_o.ToString("0.00"), "m"))
          If _Calculation.u_ja = 1 Then .OutTextRow(g, String.Format(b, _txt(10) & " a4", _Calculation.Fu_u.ToString("0.00"), "m"))
        End If

        ' The suffix switches between _txt(29) and _txt(28) depending on whether the concrete is
        ' uncracked.
        If _Calculation.UnCrackedConcrete Then
          .OutTextRow(g, String.Format(b1 & " ({2})", _txt(7), _Calculation.Fu_Beton, _txt(29)))
        Else
          .OutTextRow(g, String.Format(b1 & " ({2})", _txt(7), _Calculation.Fu_Beton, _txt(28)))
        End If

        .OutTextRow()

        .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(11)) & "/>")
        .OutTextRow()

        .OutTextRowf(g, "</ITA/" & String.Format("{0}", _txt(12)) & "/>")
        If _Calculation.Wind = 1 Then .OutTextRow(g, String.Format(b, _txt(14) & " : w", _Calculation.WindLast.ToString("0.00"), "kN/m²"))
        If _Calculation.EgGewicht = 1 Then .OutTextRow(g, String.Format("{0} : {1} : EG = {2} kN", _txt(47), _txt(15), (_Calculation.EGLoad / _Calculation.Mon_Sav).ToString("N1")))
        If (_Calculation.Wind = 1) Or (_Calculation.EgGewicht = 1) Then .OutTextRowf(g, String.Format("{0} : {1} : </sym/g/></bot/F/> = {2}", _txt(48), _txt(41), _Calculation.Mon_Sav.ToString("N1")))

        ' The last entry of DataLoadTable is printed here as the Z load case. Draw_EndValues
        ' leaves this entry out of its table.
        Dim load_ As LoadCase = _Calculation.DataLoadTable(_Calculation.DataLoadTable.Count - 1)
        ' Convert.ToChar(34) is the double-quote character, so Z appears in quotes.
        .OutTextRowf(g, String.Format("{0} {1}Z{1}:", _txt(42), Convert.ToChar(34).ToString))
        ' Mx is printed with its sign inverted, as in the final-state and assembly tables.
        .OutTextRowf(g, String.Format("N</BOT/d/> = {0} kN, V</BOT/x,d/> = {1} kN, V</BOT/y,d/> = {2} kN, M</BOT/x,d/> = {3} kN, M</BOT/y,d/> = {4} kN", _
                                      load_.N.ToString("0.00"), load_.Vx.ToString("0.00"), load_.Vy.ToString("0.00"), (-load_.Mx).ToString("0.00"), load_.My.ToString("0.00")))

        .OutTextRow()
        .OutTextRowf(g, "</ITA/" & String.Format("{0}", _txt(13)) & "/>")

        'Table
        Dim Table As New Table
        Table.Font = _PageFrame.Font
        Table.LineWidth = 0.25
        Table.FixedCols = 0
        Table.ColorFixed = Color.FromArgb(192, 192, 255)
        Table.OptimizedForFax = _PrintOptions.OptimizedForFax
        Table.ColorBlackWhite = _PrintOptions.ColorBlackWhite


        Dim LoadBasis As LoadBasis = _Calculation.DataElement.Loads
        ' Without a load-combination wizard, the design values table follows directly. With a
        ' wizard, its characteristic loads are printed through the matching routine, and other
        ' wizard types print only the lead line.
        If LoadBasis.LoadCombiWizard Is Nothing Then
          .OutTextRowf(g, String.Format("{0} : {1} S</bot/ d/>", _txt(44), _txt(45)))
          Draw_EndValues(g, Page, Table)
        Else
          .OutTextRowf(g, String.Format("{0} : {1} S</bot/ k/>", _txt(44), _txt(46)))

          If TypeOf LoadBasis.LoadCombiWizard Is LoadCombi_Wizard_1 Then
            Draw_LoadCombiWizard_1(g, Page, Table, CType(LoadBasis.LoadCombiWizard, LoadCombi_Wizard_1))
          ElseIf TypeOf LoadBasis.LoadCombiWizard Is LoadCombi_Wizard_2 Then
            Draw_LoadCombiWizard_2(g, Page, Table, CType(LoadBasis.LoadCombiWizard, LoadCombi_Wizard_2))
          End If
          .OutTextRow()
        End If
        ' Moves the cursor below whichever table was printed last.
        .SetRowAtCurrentY(Table.Top + Table.Height)

        'Stahllage
        If (.RowDistanceToPageEnd < 10) Then .NewPage()
        .OutTextRow()
        .OutTextRow()
        .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(17)) & "/>")
        .OutTextRow()
        .OutTextRow(g, _txt(18), False)
        If .Page = .PageOfRow(.Row) Then
          ' The bolt-position graphic is drawn three rows above the cursor, level with the lines
          ' just written, and the cursor is then restored.
          .Row -= 3
          Dim GraphicGeom As New Graphic_Geom
          GraphicGeom.Init(_Calculation.SelectedBolt.Caption, _Calculation.SelectedBolt.END_CONDITION.Geometry_LoadCase, True)
          GraphicGeom.Graphic.Size(.Current.X, .Current.Y, 30, 25, False)
          GraphicGeom.Graphic.Print(g)
          .Row += 3

          Dim img As New Bitmap(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".CoordSys.png"))
          ' The picture size in mm is pixels divided by dpi times 25.4. For example, 300 px at 300
          ' dpi gives 25.4 mm, and CInt makes it 25.
          Dim zT As New Rectangle(CInt(.Current.X - 15), CInt(.Current.Y), CInt(img.Width / img.HorizontalResolution * 25.4), CInt(img.Height / img.VerticalResolution * 25.4))

          Dim _ImageAttrib As New ImageAttributes
          ' Reuses _ColorMatrix as set for the system picture on this page, or as left by an
          ' earlier Draw when that block did not run.
          _ImageAttrib.SetColorMatrix(_ColorMatrix)
          DrawImage(g, img, zT, _ImageAttrib)
          img.Dispose()
        End If

        ' The bolt-type label is placed at x = 102 mm on the current row. Its value follows at the
        ' frame's current X.
        .OutTextRow(g, 102, .Row, _txt(19), False)
        ' ToUpper makes the AUTO test case-insensitive. In AUTO mode the computed bolt type is
        ' printed with "(Auto)"; otherwise the stored type text is printed as is.
        If _Calculation.PrimaryBoltTyp.ToUpper = "AUTO" Then
          Select Case _Calculation.Bolzen_Typ
            Case eBolzenTyp.HAB_H
              .OutTextRow(g, .Current.X, .Row, " HAB H (Auto)")
            Case eBolzenTyp.HAB_MH
              .OutTextRow(g, .Current.X, .Row, " HAB MH (Auto)")
            Case eBolzenTyp.HAB_MS
              .OutTextRow(g, .Current.X, .Row, " HAB MS (Auto)")
            Case eBolzenTyp.HAB_S
              .OutTextRow(g, .Current.X, .Row, " HAB S (Auto)")
          End Select
        Else
          .OutTextRow(g, .Current.X, .Row, " " & _Calculation.PrimaryBoltTyp)
        End If

        If .Page = .PageOfRow(.Row) Then
          ' The bolt picture (50 × 37 mm) is drawn five rows higher so it sits beside the type
          ' line. The row is then restored, and the next five rows are skipped so later text
          ' clears it.
          .Row -= 5
          Select Case _Calculation.Bolzen_Typ
            Case eBolzenTyp.HAB_H
              DrawResourceImage(g, ".hab_h.jpg", .Current.X, .Current.Y, 50, 37)
            Case eBolzenTyp.HAB_MH
              DrawResourceImage(g, ".hab_hm.jpg", .Current.X, .Current.Y, 50, 37)
            Case eBolzenTyp.HAB_MS
              DrawResourceImage(g, ".hab_sm.jpg", .Current.X, .Current.Y, 50, 37)
            Case eBolzenTyp.HAB_S
              DrawResourceImage(g, ".hab_s.jpg", .Current.X, .Current.Y, 50, 37)
          End Select
          .Row += 5
        End If
        .Row += 5

        ' An extra note is printed when Art_Bef is greater than 4.
        If _Calculation.Art_Bef > 4 Then
          .OutTextRow(g, _txt(30))
          .OutTextRow()
        End If

        ' Starts a new page when fewer than 3 rows remain, so the reinforcement heading is not
        ' left alone at the bottom.
        If .RowDistanceToPageEnd < 3 Then .NewPage()

        .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(20)) & "/>")
        .OutTextRow()

        ' A diameter of 0 means no reinforcement, and _txt(23) is printed instead of a size.
        If _Calculation.Bew_Zug_ds = 0 Then
          .OutTextRow(g, String.Format("{0} : {1}", _txt(21), _txt(23)))
        Else
          .OutTextRow(g, String.Format("{0} : {1} {2} mm", _txt(21), "Ø", _Calculation.Bew_Zug_ds.ToString))
        End If

        If _Calculation.Bew_Quer_ds = 0 Then
          .OutTextRow(g, String.Format("{0} : {1}", _txt(22), _txt(23)))
        Else
          ' Bew_Typ 1 marks the cross reinforcement with (A), and any other value with (B).
          If _Calculation.Bew_Typ = 1 Then
            .OutTextRow(g, String.Format("{0} : {1} {2} mm (A)", _txt(22), "Ø", _Calculation.Bew_Quer_ds.ToString))
          Else
            .OutTextRow(g, String.Format("{0} : {1} {2} mm (B)", _txt(22), "Ø", _Calculation.Bew_Quer_ds.ToString))
          End If
        End If

        .OutTextRow()
        .OutTextRow()


        'Draw Tables
        If (.RowDistanceToPageEnd < 8) Then .NewPage()
        ' Load tables section; a new page is started first when fewer than 8 rows remain.
        Draw_HeadingFrame(g, String.Format(" {0}  ", _txtTopic(3)))
        ' The same Table object is reused for each table, and each routine re-initialises it with
        ' its own size.
        Draw_MontageValues(g, Page, Table)

        .OutTextRow()
        .OutTextRowf(g, _txt(13))
        Draw_EndValues(g, Page, Table)
        ' Takes back one row after the final-state table.
        .Row -= 1
      End If
    End With
  End Sub
  ''' <summary>
  ''' Prints the final-state load cases from DataLoadTable (except its last entry) as a paged
  ''' six-column table labelled E1, E2 and so on.
  ''' </summary>
  Private Sub Draw_EndValues(ByVal g As Graphics, ByVal Page As Integer, ByVal Table As Table)
    With _PageFrame
      Dim Row_von As Integer = 0
      Dim Row_bis As Integer
      Dim Row As Integer

      ' Rows per page is the remaining height divided by 6 mm, minus 1 for the header row; no
      ' header band is subtracted here.
      Dim RowCountPerPage As Integer = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y) / _h_Row) - 1
      ' Index of the last row printed. With 5 load entries it is 3, so E1..E4 are listed and entry
      ' 5 is left to the Z line in Draw_Input.
      Dim RowEndsHCC_Cuts As Integer = _Calculation.DataLoadTable.Count - 2

      If RowCountPerPage < 1 Then
        .NewPage()
        RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y) / _h_Row) - 1
      End If

      Do Until Row_von > RowEndsHCC_Cuts
        ' Same chunking as in NewTable: the If overrides Math.Min and decides where this page's
        ' chunk ends.
        Row_bis = Math.Min(RowCountPerPage, RowEndsHCC_Cuts - Row_von)
        If RowCountPerPage <= RowEndsHCC_Cuts - Row_von Then
          Row_bis = RowCountPerPage + Row_von - 1
        Else
          Row_bis = RowEndsHCC_Cuts
        End If

        Table.Init(.ClientBound.Left + 1, .Current.Y, _
                   .ClientBound.Width - 2, _h_Row * (Row_bis + 2 - Row_von), 6, Row_bis + 2 - Row_von)
        If .Page = .PageOfRow(.Row) Then
          Table.ColWidth(0) = 45
          ' Column 0 is 45 mm wide and the other five share the rest equally. For example, a 180
          ' mm client width gives (180 - 2 - 45) / 5 = 26.6 mm.
          Table.ColWidth(1) = (_PageFrame.ClientBound.Width - 2 - Table.ColWidth(0)) / 5
          For col As Byte = 2 To 5
            Table.ColWidth(col) = Table.ColWidth(1)
          Next

          Table.Draw(g)

          ' Header labels go through fTextMatrix so the subscript tags are rendered; body cells
          ' use plain TextMatrix.
          Table.fTextMatrix(g, 0, 1, "N</BOT/d/>")
          Table.fTextMatrix(g, 0, 2, "V</BOT/x,d/>")
          Table.fTextMatrix(g, 0, 3, "V</BOT/y,d/>")
          Table.fTextMatrix(g, 0, 4, "M</BOT/x,d/>")
          Table.fTextMatrix(g, 0, 5, "M</BOT/y,d/>")
          For Row_index As Integer = Row_von To Row_bis
            Row = Row_index + 1 - Row_von
            Table.TextMatrix(g, Row, 1, _Calculation.DataLoadTable(Row_index).N.ToString("0.00") & " kN")
            Table.TextMatrix(g, Row, 2, _Calculation.DataLoadTable(Row_index).Vx.ToString("0.00") & " kN")
            Table.TextMatrix(g, Row, 3, _Calculation.DataLoadTable(Row_index).Vy.ToString("0.00") & " kN")
            Table.TextMatrix(g, Row, 4, (-_Calculation.DataLoadTable(Row_index).Mx).ToString("0.00") & " kNm")
            Table.TextMatrix(g, Row, 5, _Calculation.DataLoadTable(Row_index).My.ToString("0.00") & " kNm")
          Next
          ' Near alignment is set only for the label column, which is written after the numeric
          ' columns.
          Table.StrFormat.Alignment = StringAlignment.Near
          Table.TextMatrix(g, 0, 0, _txt(16))
          For Row_index As Integer = Row_von To Row_bis
            Table.TextMatrix(g, Row_index + 1 - Row_von, 0, String.Format("E{0}: {1}", (Row_index + 1).ToString, _Calculation.DataLoadTable(Row_index).Commend))
          Next
        End If

        ' The next chunk starts on a new page with a recomputed row count, until the last index
        ' has been printed.
        If Row_bis < RowEndsHCC_Cuts Then
          .NewPage()
          RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y) / _h_Row) - 1
          Row_von = Row_bis + 1
        Else
          Row_von = _Calculation.DataLoadTable.Count + 1
          Exit Do
        End If
      Loop
      .SetRowAtCurrentY(Table.Top + Table.Height)
    End With
  End Sub
  ''' <summary>
  ''' Prints the two assembly load cases (M1, M2) as a fixed three-row table, 18 mm high, starting a
  ''' new page first when fewer than 6 rows remain.
  ''' </summary>
  Private Sub Draw_MontageValues(ByVal g As Graphics, ByVal Page As Integer, ByVal Table As Table)
    With _PageFrame
      If .RowDistanceToPageEnd < 6 Then .NewPage()
      .OutTextRowf(g, _txt(12))

      Dim Row_von As Integer = 0
      ' Exactly entries 0 and 1 of MontageLoadTable are printed.
      Dim Row_bis As Integer = 1
      Dim Row As Integer

      Table.Init(.ClientBound.Left + 1, .Current.Y, _
                   .ClientBound.Width - 2, 18, 6, 3)
      If .Page = .PageOfRow(.Row) Then
        Table.ColWidth(0) = 45
        Table.ColWidth(1) = (_PageFrame.ClientBound.Width - 2 - Table.ColWidth(0)) / 5
        For col As Byte = 2 To 5
          Table.ColWidth(col) = Table.ColWidth(1)
        Next
        Table.Draw(g)
        Table.fTextMatrix(g, 0, 1, "N</BOT/d/>")
        Table.fTextMatrix(g, 0, 2, "V</BOT/x,d/>")
        Table.fTextMatrix(g, 0, 3, "V</BOT/y,d/>")
        Table.fTextMatrix(g, 0, 4, "M</BOT/x,d/>")
        Table.fTextMatrix(g, 0, 5, "M</BOT/y,d/>")
        For Row_index As Integer = Row_von To Row_bis
          Row = Row_index + 1 - Row_von
          ' Both N and Mx are printed with their signs inverted, while the final-state table
          ' inverts only Mx.
          Table.TextMatrix(g, Row, 1, (-_Calculation.MontageLoadTable(Row_index).N).ToString("0.00") & " kN")
          Table.TextMatrix(g, Row, 2, _Calculation.MontageLoadTable(Row_index).Vx.ToString("0.00") & " kN")
          Table.TextMatrix(g, Row, 3, _Calculation.MontageLoadTable(Row_index).Vy.ToString("0.00") & " kN")
          Table.TextMatrix(g, Row, 4, (-_Calculation.MontageLoadTable(Row_index).Mx).ToString("0.00") & " kNm")
          Table.TextMatrix(g, Row, 5, _Calculation.MontageLoadTable(Row_index).My.ToString("0.00") & " kNm")
        Next
        Table.StrFormat.Alignment = StringAlignment.Near
        Table.TextMatrix(g, 0, 0, _txt(16))
        For Row_index As Integer = Row_von To Row_bis
          Table.TextMatrix(g, Row_index + 1 - Row_von, 0, String.Format("M{0}: {1}", (Row_index + 1).ToString, _Calculation.MontageLoadTable(Row_index).Commend))
        Next
      End If

      .SetRowAtCurrentY(Table.Top + Table.Height)
      .OutTextRow()
    End With
  End Sub
  ''' <summary>
  ''' Prints the wizard's permanent (Gk) and variable (Qk) loads as a fixed three-row table, with
  ''' values printed exactly as stored.
  ''' </summary>
  Private Sub Draw_LoadCombiWizard_1(ByVal g As Graphics, ByVal Page As Integer, _
                                     ByVal Table As Table, ByVal LCW1 As LoadCombi_Wizard_1)
    With _PageFrame
      If .RowDistanceToPageEnd < 5 Then .NewPage()
      Table.Init(.ClientBound.Left + 1, .Current.Y, _
                   .ClientBound.Width - 2, 18, 6, 3)
      If .Page = .PageOfRow(.Row) Then
        Table.ColWidth(0) = 45
        Table.ColWidth(1) = (_PageFrame.ClientBound.Width - 2 - Table.ColWidth(0)) / 5
        For col As Byte = 2 To 5
          Table.ColWidth(col) = Table.ColWidth(1)
        Next
        Table.Draw(g)
        Table.fTextMatrix(g, 0, 1, "N</BOT/k/>")
        Table.fTextMatrix(g, 0, 2, "V</BOT/x,k/>")
        Table.fTextMatrix(g, 0, 3, "V</BOT/y,k/>")
        Table.fTextMatrix(g, 0, 4, "M</BOT/x,k/>")
        Table.fTextMatrix(g, 0, 5, "M</BOT/y,k/>")
        Dim load As LoadCase
        Dim Row As Integer
        ' Row 1 shows Load_G and row 2 shows Load_Q.
        For Row_index As Integer = 0 To 1
          If Row_index = 0 Then
            load = LCW1.Load_G
          Else
            load = LCW1.Load_Q
          End If
          Row = Row_index + 1
          Table.TextMatrix(g, Row, 1, load.N.ToString("0.00") & " kN")
          Table.TextMatrix(g, Row, 2, load.Vx.ToString("0.00") & " kN")
          Table.TextMatrix(g, Row, 3, load.Vy.ToString("0.00") & " kN")
          Table.TextMatrix(g, Row, 4, load.Mx.ToString("0.00") & " kNm")
          Table.TextMatrix(g, Row, 5, load.My.ToString("0.00") & " kNm")

        Next
        Table.StrFormat.Alignment = StringAlignment.Near
        Table.TextMatrix(g, 0, 0, _txt(46))
        Table.TextMatrix(g, 1, 0, String.Format("{0} {1} ", _txt(50), "Gk"))  ' Ständig
        Table.TextMatrix(g, 2, 0, String.Format("{0} {1} ", _txt(51), "Qk"))  ' Nutz/verkehr
      End If
      .SetRowAtCurrentY(Table.Top + Table.Height)
      .OutTextRow()
    End With
  End Sub
  ''' <summary>
  ''' Prints every load of the second wizard type in a paged table, using the same chunking as
  ''' Draw_EndValues. Spalten_bis marks the last row of the current chunk.
  ''' </summary>
  Private Sub Draw_LoadCombiWizard_2(ByVal g As Graphics, ByVal Page As Integer, _
                                     ByVal Table As Table, ByVal LCW2 As LoadCombi_Wizard_2)
    With _PageFrame
      Dim Row_von As Integer = 0
      ' Row_bis here is the last index of the whole list; the per-page end is kept in Spalten_bis.
      Dim Row_bis As Integer = LCW2.Loads.Count - 1
      Dim Row As Integer
      Dim Spalten_bis As Integer = 0

      Dim RowCountPerPage As Integer = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y) / _h_Row) - 1
      If RowCountPerPage < 1 Then
        .NewPage()
        RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y) / _h_Row) - 1
      End If

      Do Until Row_von > Row_bis
        Spalten_bis = Math.Min(RowCountPerPage, Row_bis - Row_von)
        If RowCountPerPage <= Row_bis - Row_von Then
          Spalten_bis = RowCountPerPage + Row_von - 1
        Else
          Spalten_bis = Row_bis
        End If

        Table.Init(.ClientBound.Left + 1, .Current.Y, _
                   .ClientBound.Width - 2, _h_Row * (Spalten_bis + 2 - Row_von), 6, Spalten_bis + 2 - Row_von)
        If .Page = .PageOfRow(.Row) Then
          Table.ColWidth(0) = 45
          Table.ColWidth(1) = (_PageFrame.ClientBound.Width - 2 - Table.ColWidth(0)) / 5
          For col As Byte = 2 To 5
            Table.ColWidth(col) = Table.ColWidth(1)
          Next
          Table.Draw(g)
          Table.fTextMatrix(g, 0, 1, "N</BOT/k/>")
          Table.fTextMatrix(g, 0, 2, "V</BOT/x,k/>")
          Table.fTextMatrix(g, 0, 3, "V</BOT/y,k/>")
          Table.fTextMatrix(g, 0, 4, "M</BOT/x,k/>")
          Table.fTextMatrix(g, 0, 5, "M</BOT/y,k/>")
          For Row_index As Integer = Row_von To Spalten_bis
            Row = Row_index + 1 - Row_von
            Table.TextMatrix(g, Row, 1, LCW2.Loads(Row_index).N.ToString("0.00") & " kN")
            Table.TextMatrix(g, Row, 2, LCW2.Loads(Row_index).Vx.ToString("0.00") & " kN")
            Table.TextMatrix(g, Row, 3, LCW2.Loads(Row_index).Vy.ToString("0.00") & " kN")
            Table.TextMatrix(g, Row, 4, LCW2.Loads(Row_index).Mx.ToString("0.00") & " kNm")
            Table.TextMatrix(g, Row, 5, LCW2.Loads(Row_index).My.ToString("0.00") & " kNm")
          Next
          Table.StrFormat.Alignment = StringAlignment.Near
          Table.TextMatrix(g, 0, 0, _txt(46))
          For Row_index As Integer = Row_von To Spalten_bis
            Table.TextMatrix(g, Row_index + 1 - Row_von, 0, LCW2.Loads(Row_index).Commend)
          Next
        End If

        ' If loads remain, a new page is started, the row count is recomputed, and the next chunk
        ' begins.
        If Spalten_bis < Row_bis Then
          .NewPage()
          RowCountPerPage = Int((.ClientBound.Top + .ClientBound.Height - .Current.Y) / _h_Row) - 1
          Row_von = Spalten_bis + 1
        Else
          Row_von = _Calculation.DataLoadTable.Count + 1
          Exit Do
        End If
      Loop
      .SetRowAtCurrentY(Table.Top + Table.Height)
      .OutTextRow()
    End With
  End Sub
  ''' <summary>
  ''' Graphics section: the shoe plan with its side numbering, then the bolt plan with load beside
  ''' the bolt picture, its dimensions, the reinforcement and the bond-length notes. Runs only when
  ''' the Graphic option is set.
  ''' </summary>
  Private Sub Draw_Graphics(ByVal g As Graphics, ByVal Page As Integer)
    If _PrintOptions.Graphic Then
      With _PageFrame
        ' Starts a new page unless this is the very first row of page 1, i.e. unless nothing was
        ' printed before this section.
        If Not (Page = 1 And .Row = 1) Then .NewPage()
        If (.Page = .PageOfRow(.Row)) Then

          Dim vp As New vp_Viewport
          vp.OptimizedForFax = _PrintOptions.OptimizedForFax
          vp.ColorBlackWhite = _PrintOptions.ColorBlackWhite

          vp.SetMargin(1, 1)
          vp.PrinterMeasure = vp_Viewport.eLongMeasure.Millimeter
          vp.SecondaryLMeasure = vp_Viewport.eLongMeasure.Millimeter

          Dim x_ As Single
          Dim y_ As Single
          Dim GapValueH As Single
          Dim GapValueV As Single

          GapValueH = 20.0F

          .OutTextRowf(g, "</UNL/" & String.Format("{0} BSt 500", _txt(31)) & "/>", False)

          'Plan
          x_ = .ClientBound.Width / 2.0F + 10.0F
          .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/></UNL/" & String.Format("{0}", _txt(24)) & "/> :     " & _Calculation.SelectedHCC_Caption)
          ' The upper plan gets half of the remaining height after a 20 mm reserve. For example,
          ' top 20, height 250 and cursor at 40 give (210 + 20 - 20) / 2 = 105 mm.
          GapValueV = ((.ClientBound.Height - .Current.Y) + .ClientBound.Top - (1.0F * GapValueH)) / 2.0F
          x_ = .ClientBound.Left
          y_ = .Current.Y
          Dim graphic_HCC As New RGraphicPLAN_Shoes
          graphic_HCC.Viewport = vp
          graphic_HCC.SetValue(_Calculation)
          ' The plan starts 5 mm in from the left edge.
          graphic_HCC.Viewport.Size(x_ + 5.0F, y_, .ClientBound.Width - 5.0F, GapValueV, False)
          graphic_HCC.Viewport.Reset()
          graphic_HCC.Reset()
          graphic_HCC.Print(g)

          x_ = .ClientBound.Left
          ' Moves the cursor below the first plan.
          .SetRowAtCurrentY(y_ + GapValueV)

          .OutTextRow()
          Dim Sides As String = String.Empty
          ' Builds the list of side numbers from 2 to CountPos, e.g. CountPos 4 gives "2, 3, 4".
          ' For CountPos below 2 the list stays empty.
          For i As Integer = 2 To graphic_HCC.CountPos
            If i > 2 Then
              Sides += ", "
            End If
            Sides += i.ToString
          Next
          .OutTextRowf(g, String.Format(_txt(34), Sides).ToString)
          .OutTextRow(g, _txt(35))
          ' A thin grey separator across the full client width at the cursor height.
          g.DrawLine(New Pen(Color.Gray, 0.1!), x_, .Current.Y, x_ + .ClientBound.Width, .Current.Y)


          .Row += 2

          'plan with bolts
          .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txt(32)) & "/>", False)

          'Plan with Load
          x_ = .ClientBound.Width / 2.0F + 10.0F
          .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/></UNL/" & String.Format("{0}", _txt(24)) & "/> :     " & _Calculation.SelectedBolt.Caption)
          x_ = .ClientBound.Left
          y_ = .Current.Y
          ' The second plan gets all the height that remains down to the bottom of the client
          ' area, but only half the width.
          GapValueV = (.ClientBound.Top + .ClientBound.Height) - y_
          Dim graphic_NL As New RGraphicPLAN_DL
          graphic_NL.Viewport = vp
          graphic_NL.SetValue(_Calculation)
          graphic_NL.Viewport.Size(x_ + 5.0F, y_, .ClientBound.Width / 2.0F, GapValueV, False)
          graphic_NL.Viewport.Reset()
          graphic_NL.Reset()
          graphic_NL.Print(g)

          ' The picture and the text beside it share a column that starts 10 mm to the right of
          ' the middle of the client width.
          x_ = .ClientBound.Width / 2.0F + 10.0F
          Select Case _Calculation.Bolzen_Typ
            Case eBolzenTyp.HAB_H
              DrawResourceImage(g, ".Hab_hFU.jpg", .ClientBound.Left + x_, .Current.Y, 75.0!, 56.0!)
            Case eBolzenTyp.HAB_MH
              DrawResourceImage(g, ".Hab_hmFU.jpg", .ClientBound.Left + x_, .Current.Y, 75.0!, 56.0!)
            Case eBolzenTyp.HAB_MS
              DrawResourceImage(g, ".Hab_smFU.jpg", .ClientBound.Left + x_, .Current.Y, 75.0!, 56.0!)
            Case eBolzenTyp.HAB_S
              DrawResourceImage(g, ".Hab_sFU.jpg", .ClientBound.Left + x_, .Current.Y, 75.0!, 56.0!)
          End Select
          ' The cursor is placed directly below the 56 mm high bolt picture.
          y_ += 56.0F
          .SetRowAtCurrentY(y_)


          ' The dimensions are read from DalnonoBIB.Obj and printed as whole millimetres.
          .OutTextRowf(g, String.Format("</TAB[{0}]/> hn = {1} mm ; a = {2} mm; f = {3} mm", _
                      x_.ToString("0"), DalnonoBIB.Obj.hn.ToString("0"), DalnonoBIB.Obj.joint.ToString("0"), DalnonoBIB.Obj.f.ToString("0")))
          .OutTextRow()

          .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & _txt(20) & " BSt 500 :")
          If _Calculation.Bew_Zug_ds = 0 Then
            .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & String.Format("{0} : {1}", _txt(21), _txt(23)))
          Else
            .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & String.Format("{0} : {1} {2} mm", _txt(21), "Ø", _Calculation.Bew_Zug_ds.ToString))
          End If
          If _Calculation.Bew_Quer_ds = 0 Then
            .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & String.Format("{0} : {1}", _txt(22), _txt(23)))
          Else
            If _Calculation.Bew_Typ = 1 Then
              .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & String.Format("{0} : {1} {2} mm (A)", _txt(22), "Ø", _Calculation.Bew_Quer_ds.ToString))
            Else
              .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & String.Format("{0} : {1} {2} mm (B)", _txt(22), "Ø", _Calculation.Bew_Quer_ds.ToString))
            End If
          End If

          ' These results come from the definitive load case of each state, so a definitive index
          ' must exist in both result lists.
          Dim MontageAnchorageLength As AnchorageLength = _Calculation.SelectedBolt.MONTAGE.Result(_Calculation.SelectedBolt.MONTAGE.Definitive_LoadCase).PULL_AnchorageLength
          Dim EndConditionAnchorageLength As AnchorageLength = _Calculation.SelectedBolt.END_CONDITION.Result(_Calculation.SelectedBolt.END_CONDITION.Definitive_LoadCase).PULL_AnchorageLength

          ' The two notes are printed once if any of the four lengths (good-bond end anchorage or
          ' existing length, in either state) exceeds the possible bond length.
          If MontageAnchorageLength.EndAnchorage_Good > _Calculation.possibleBondLength Or _
             EndConditionAnchorageLength.EndAnchorage_Good > _Calculation.possibleBondLength Or _
             MontageAnchorageLength.ExistingLength > _Calculation.possibleBondLength Or _
             EndConditionAnchorageLength.ExistingLength > _Calculation.possibleBondLength Then
            .OutTextRow()
            .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & _txt(39))
            .OutTextRowf(g, "</TAB[" & x_.ToString("0") & "]/> " & _txt(40))
          End If
        End If

      End With
    End If

  End Sub
  ''' <summary>
  ''' Loads a picture from the manifest resource named Application.ProductName plus Name and draws
  ''' it into the given millimetre box. The stream and bitmap are released when the call returns.
  ''' </summary>
  Private Sub DrawResourceImage(ByVal g As Graphics, ByVal Name As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
    Using s As System.IO.Stream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & Name)
      Using bmp As New Bitmap(s)
        g.DrawImage(bmp, x, y, w, h)
      End Using
    End Using
  End Sub
  ''' <summary>
  ''' Parts list: title lines, then the Positions rows, then the HAB or HCC totals (or both),
  ''' depending on SelectTyp. Each row is a line of tab-separated columns.
  ''' </summary>
  Private Sub Draw_PartsList(ByVal g As Graphics, ByVal Page As Integer)
    With _PageFrame
      Dim Table As DataTable
      .OutTextRow(g, _Caption(0))
      .OutTextRow(g, _Caption(1) & " HCC, Version " & [Global].Version)
      .OutTextRow()

      .OutTextRowf(g, "</UNL/" & String.Format("{0}", _txtPartsList(0)) & "/>")
      .OutTextRow()

      .OutTextRow(g, String.Format("{0} :", _txtPartsList_Pos_Caption))
      ' The columns are placed with tab tags at 20, 40, 60, 80 and 100 mm, and the header and data
      ' rows use the same tab positions.
      .OutTextRowf(g, String.Format("{0}</TAB[{1}]/>{2}</TAB[{3}]/>{4}</TAB[{5}]/>{6}</TAB[{7}]/>{8}</TAB[{9}]/>{10}", _
                   _txtPartsList_Pos_Col(0), 20.ToString, _txtPartsList_Pos_Col(1), 40.ToString, _txtPartsList_Pos_Col(2), 60.ToString, _
                   _txtPartsList_Pos_Col(3), 80.ToString, _txtPartsList_Pos_Col(4), 100.ToString, _txtPartsList_Pos_Col(5)))
      ' The Positions table supplies the Pos, Anz, HABTyp, HCCTyp, Count and Sum columns.
      Table = _PartsList.Ds.Tables("Positions")
      For Row_index As Integer = 0 To Table.Rows.Count - 1
        .OutTextRowf(g, String.Format("{0}</TAB[{1}]/>{2}</TAB[{3}]/>{4}</TAB[{5}]/>{6}</TAB[{7}]/>{8}</TAB[{9}]/>{10}", _
                     Table.Rows(Row_index).Item("Pos"), 20.ToString, Table.Rows(Row_index).Item("Anz"), 40.ToString, Table.Rows(Row_index).Item("HABTyp"), 60.ToString, _
                     Table.Rows(Row_index).Item("HCCTyp"), 80.ToString, Table.Rows(Row_index).Item("Count"), 100.ToString, Table.Rows(Row_index).Item("Sum")))
      Next

      'HCC Zusammenstellung
      If _PartsList.SelectTyp = PartsList.eSelectTyp.HAB Or _PartsList.SelectTyp = PartsList.eSelectTyp.HAB_HCC Then
        ' The HAB totals are printed for the HAB and HAB_HCC selections.
        .OutTextRow()
        .OutTextRow(g, String.Format("{0} :", _txtPartsList_SumHAB_Caption))
        .OutTextRowf(g, String.Format("{0}</TAB[{1}]/>{2}", _txtPartsList_SumHAB_Col(0), 20.ToString, _txtPartsList_SumHAB_Col(1)))
        Table = _PartsList.Ds.Tables("Sum_HAB")
        For Row_index As Integer = 0 To Table.Rows.Count - 1
          .OutTextRowf(g, String.Format("{0}</TAB[{1}]/>{2}", Table.Rows(Row_index).Item("Count"), 20.ToString, Table.Rows(Row_index).Item("HABTyp")))
        Next
      End If

      ' The HCC totals are printed for the HCC and HAB_HCC selections, so HAB_HCC gets both
      ' blocks.
      If _PartsList.SelectTyp = PartsList.eSelectTyp.HCC Or _PartsList.SelectTyp = PartsList.eSelectTyp.HAB_HCC Then
        .OutTextRow()
        .OutTextRow(g, String.Format("{0} :", _txtPartsList_SumHCC_Caption))
        .OutTextRowf(g, String.Format("{0}</TAB[{1}]/>{2}", _txtPartsList_SumHCC_Col(0), 20.ToString, _txtPartsList_SumHCC_Col(1)))
        Table = _PartsList.Ds.Tables("Sum_HCC")
        For Row_index As Integer = 0 To Table.Rows.Count - 1
          .OutTextRowf(g, String.Format("{0}</TAB[{1}]/>{2}", Table.Rows(Row_index).Item("Count"), 20.ToString, Table.Rows(Row_index).Item("HCCTyp")))
        Next
      End If
    End With
  End Sub

End Class
End Namespace
