' Builds a plan drawing of a column with its shoes, dimensions and stirrup links. One shoe figure
' is placed several times around the column outline: along the edges and corners when Cal.Art_Bef
' is below 9 (rectangular types), or evenly on a circle when it is 9 or above. SetValue is the
' entry point. It calls the base SetValue, places the shoes, then calls SetDimensional_Line, then
' SetStirrupReinforcement, which hands round columns on to SetCirclColumnStirrupReinforcement.
' _PosNr numbers the stirrup marks across the stirrup methods. _RoundColumnShoesList passes the
' circle shoes from SetValue to SetDimensional_Line.
Imports ViewGraphic

Namespace HCC
''' <summary>
''' Reads Viewport, _Column, _ColumMin and _ColumMax, which are not declared here. The mirrors and
''' turns about the origin give a symmetric layout only when the column outline is centred on (0,
''' 0).
''' </summary>
Public Class RGraphicPLAN_Shoes
    Inherits RGraphicPLAN_Geo

    ''' <summary>
    ''' Running stirrup position number. SetStirrupReinforcement resets it to 0, and it goes up by
    ''' one for each new mark. Links that share an existing mark through AddRef do not advance it.
    ''' </summary>
    Private _PosNr As Int32 = 0
    ''' <summary>
    ''' Shoes placed on the circle, in angular order starting with the first shoe. It is filled only
    ''' in the round-column branch. SetDimensional_Line reads items 0 and 1 from it.
    ''' </summary>
    Private _RoundColumnShoesList As New ArrayList

    ''' <summary>
    ''' Highest position number issued by the last stirrup pass. This equals the number of distinct
    ''' marks, not the number of links drawn.
    ''' </summary>
    ReadOnly Property CountPos() As Integer
        Get
            Return _PosNr
        End Get
    End Property


    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Every shoe is a Clone of the first shoe or of an earlier clone, so each Move, Drive or
    ''' Mirror done before a Clone carries over into the copy. Drive turns a figure about a point by
    ''' an angle in degrees. Mirror reflects it about an axis through the origin at 0 or 90 degrees.
    ''' Dimensions are added before the stirrups, because the bar sketches are offset from
    ''' Me.Bounds.
    ''' </summary>
    Public Overloads Sub SetValue(ByVal Cal As CalHCC)
        Dim H_Basis, DP As Double
        Dim I As Int32
        ' Factory bound to this drawing's viewport; Create builds one shoe figure from the bolt
        ' caption.
        Dim VPShoe As New RGraphicPLAN_Create_OneShoe(Viewport)
        Dim strBolt As String
        Dim Geo_LC As LoadCase_Geometry
        Dim Art_Bef As Int32

        strBolt = Cal.SelectedBolt.Caption
        Geo_LC = Cal.SelectedBolt.END_CONDITION.Geometry_LoadCase
        Art_Bef = Cal.Art_Bef

        ' Runs before any shoe is placed; the column extents are read only after this call.
        Call MyBase.SetValue(strBolt, Geo_LC)

        ' Statische füllen mit Daten
        _RoundColumnShoesList.Clear()

        ' Template shoe. It stays in the drawing as the first shoe of every layout.
        Dim VPFirstShoe As RGraphicPLAN_OneShoe = VPShoe.Create(strBolt)
        Add(VPFirstShoe)


        Dim Faktor As Double
        Dim VPOneShoe As RGraphicPLAN_OneShoe

        ' 5 and 6 give two opposite shoes; 1 to 4, 7, 8 and any other value below 9 start from
        ' four corner shoes; 9 and above go to the circle branch.
        If Art_Bef < 9 Then
            Select Case Art_Bef

                Case 5
                    ' dann soll eine Gruppe Gleitschuhen fürt jede 
                    ' Biegerichtung erstellt werden
                    ' Beide Übereinander
                    VPFirstShoe.Drive(VPFirstShoe.Item(0), 45)
                    ' Moves only in Y so that point 1 ends deltaCover inside the ColumMin.Y edge.
                    ' Example: ColumMin.Y = -300, point 1 at Y = -40, deltaCover 20 gives a shift
                    ' of -240, so point 1 lands at -280.
                    VPFirstShoe.Move(0, _ColumMin.Y - VPFirstShoe.Item(1).Y + Cal.DataElement.deltaCover)

                    ' Mirroring at 0 degrees pairs with the Y shift above and puts the copy at the
                    ' opposite Y edge.
                    VPOneShoe = VPFirstShoe.Clone
                    Add(VPOneShoe)
                    VPOneShoe.Mirror(New vp_Point(0, 0), 0)

                Case 6
                    ' Nebeneinander
                    VPFirstShoe.Drive(VPFirstShoe.Item(0), -45)
                    ' Same as type 5 but in X: after a -45 degree turn, point 1 ends deltaCover
                    ' inside the ColumMin.X edge, and the 90 degree mirror puts the copy at the
                    ' opposite X edge.
                    VPFirstShoe.Move(_ColumMin.X - VPFirstShoe.Item(1).X + Cal.DataElement.deltaCover, 0)

                    VPOneShoe = VPFirstShoe.Clone
                    Add(VPOneShoe)
                    VPOneShoe.Mirror(New vp_Point(0, 0), 90)
                Case Else
                    ' er hat es immer richtig gerichtet 
                    ' darum muss nur der ViewPort mit den Gleitschuhen gedreht werden
                    VPFirstShoe.Move(_ColumMin.X + Cal.DataElement.deltaCover, _ColumMin.Y + Cal.DataElement.deltaCover)

                    ' The three copies give four corners: the first shoe, its 90 degree mirror,
                    ' that copy mirrored at 0, and the first shoe mirrored at 0.
                    VPOneShoe = VPFirstShoe.Clone
                    Add(VPOneShoe)
                    VPOneShoe.Mirror(New vp_Point(0, 0), 90)
                    VPOneShoe = VPOneShoe.Clone
                    Add(VPOneShoe)
                    VPOneShoe.Mirror(New vp_Point(0, 0), 0)

                    VPOneShoe = VPFirstShoe.Clone
                    Add(VPOneShoe)
                    VPOneShoe.Mirror(New vp_Point(0, 0), 0)

                    ' Type 1 keeps only the four corners. Type 2 adds the first pair below, type 3
                    ' the second pair, and type 4 both pairs.
                    Select Case Art_Bef
                        Case 1
                        Case 2, 3, 4
                            If Art_Bef <> 3 Then
                                VPOneShoe = VPFirstShoe.Clone
                                Add(VPOneShoe)
                                ' Moves the copy by the vector from point 1 to point 0, plus an
                                ' extra -(ColumMin.Y + deltaCover) in Y. Example: ColumMin.Y =
                                ' -300 and deltaCover 20 add +280. The copy is then turned -45
                                ' degrees about its point 1 and mirrored at 90 degrees to form the
                                ' opposite one.
                                VPOneShoe.Move(VPOneShoe(0).X - VPOneShoe(1).X, VPOneShoe(0).Y - VPOneShoe(1).Y - _ColumMin.Y - Cal.DataElement.deltaCover)
                                VPOneShoe.Drive(VPOneShoe(1), -45)
                                VPOneShoe = VPOneShoe.Clone
                                Add(VPOneShoe)
                                VPOneShoe.Mirror(New vp_Point(0, 0), 90)

                            End If

                            If Art_Bef <> 2 Then
                                VPOneShoe = VPFirstShoe.Clone
                                Add(VPOneShoe)
                                ' Same as the block above with the axes swapped: an extra
                                ' -(ColumMin.X + deltaCover) in X, a +45 degree turn, and a mirror
                                ' at 0 degrees.
                                VPOneShoe.Move(VPOneShoe(0).X - VPOneShoe(1).X - _ColumMin.X - Cal.DataElement.deltaCover, VPOneShoe(0).Y - VPOneShoe(1).Y)
                                VPOneShoe.Drive(VPOneShoe(1), 45)
                                VPOneShoe = VPOneShoe.Clone
                                Add(VPOneShoe)
                                VPOneShoe.Mirror(New vp_Point(0, 0), 0)
                            End If

                        ' Adds the pair that type 3 also adds, then four shoes at the third points
                        ' of the Y span.
                        Case 7
                            VPOneShoe = VPFirstShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Move(VPOneShoe.Item(0).X - VPOneShoe.Item(1).X - _ColumMin.X - Cal.DataElement.deltaCover, VPOneShoe.Item(0).Y - VPOneShoe.Item(1).Y)
                            VPOneShoe.Drive(VPOneShoe.Item(1), 45)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 0)

                            VPOneShoe = VPFirstShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Drive(VPOneShoe.Item(0), -45)
                            ' The Y shift is a third of the span left after the two xd margins,
                            ' plus xd, less the cover. Example: span 600, xd 60, deltaCover 20
                            ' gives (600 - 120) / 3 + 60 - 20 = 200.
                            VPOneShoe.Move(VPOneShoe.Item(0).X - VPOneShoe.Item(1).X, CSng((_ColumMax.Y - _ColumMin.Y - 2 * ShoesGeoData.Obj.xd) / 3 + ShoesGeoData.Obj.xd - Cal.DataElement.deltaCover))
                            ' Mirrors at 0, 90 and 0 on successive clones give four copies
                            ' symmetric to both axes.
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 0)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 90)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 0)

                        ' Mirror of type 7: adds the pair that type 2 also adds, then four shoes
                        ' at the third points of the X span.
                        Case 8
                            VPOneShoe = VPFirstShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Move(VPOneShoe(0).X - VPOneShoe(1).X, VPOneShoe(0).Y - VPOneShoe(1).Y - _ColumMin.Y - Cal.DataElement.deltaCover)
                            VPOneShoe.Drive(VPOneShoe(1), -45)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 90)

                            VPOneShoe = VPFirstShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Drive(VPOneShoe.Item(0), 45)
                            ' Same third-point shift as type 7, taken along the X span and after a
                            ' +45 degree turn.
                            VPOneShoe.Move(CSng((_ColumMax.X - _ColumMin.X - 2 * ShoesGeoData.Obj.xd) / 3 + ShoesGeoData.Obj.xd - Cal.DataElement.deltaCover), VPOneShoe(0).Y - VPOneShoe(1).Y)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 90)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 0)
                            VPOneShoe = VPOneShoe.Clone
                            Add(VPOneShoe)
                            VPOneShoe.Mirror(New vp_Point(0, 0), 90)


                    End Select

            End Select
        Else
            ' runde Stütze: Gleitschuhe im Kreis verteilen
            _RoundColumnShoesList.Add(VPFirstShoe)
            ' The first shoe is turned 135 degrees about its point 0 before it is placed at the
            ' rim.
            VPFirstShoe.Drive(VPFirstShoe.Item(0), 135)
            ' Central angle, in radians, that a chord of length lengthBasis spans on a circle of
            ' radius ColumMax.X. A chord longer than the diameter makes Asin return NaN.
            H_Basis = 2 * Math.Asin(VPFirstShoe.lengthBasis / (2 * _ColumMax.X))
            ' Arc height of that chord, (c/2)·tan(angle/4). Example: radius 200 and chord 100 give
            ' an angle of 0.5054 rad and a height of 50·tan(0.1264) = 6.35, which matches 200 -
            ' sqrt(200² - 50²).
            DP = 0.5 * VPFirstShoe.lengthBasis * Math.Tan(H_Basis / 4)
            ' Even angular spacing. Example: 4 shoes give 90 degrees.
            Faktor = 360 / Cal.DataElement.CircleColumn_ReinCount
            ' Puts point 1 on the +X axis at the radius less the arc height and the cover, so the
            ' shoe's base sits inside the curved face.
            VPFirstShoe.Move(_ColumMax.X - VPFirstShoe.Item(1).X - DP - Cal.DataElement.deltaCover, 0)
            ' Start angles within 0.001 degrees of zero skip the turn.
            If Math.Abs(Cal.DataElement.CircleColumn_StartAngle) > 0.001 Then VPFirstShoe.Drive(New vp_Point(0, 0), Cal.DataElement.CircleColumn_StartAngle)

            ' The loop starts at 2 because the first shoe is number 1. Each copy is cloned from
            ' the first shoe, which already has the start angle, and is turned by (I-1)·Faktor.
            ' Example: 4 shoes get 90, 180 and 270 degrees. A count below 2 adds no copies.
            For I = 2 To Cal.DataElement.CircleColumn_ReinCount
                VPOneShoe = VPFirstShoe.Clone
                Add(VPOneShoe)
                VPOneShoe.Drive(New vp_Point(0, 0), (I - 1) * Faktor)
                _RoundColumnShoesList.Add(VPOneShoe)
            Next
        End If

        ' Reads _RoundColumnShoesList, so it must run after the shoes above are placed.
        Call SetDimensional_Line(Cal)

        '#### Alle Stegbewehrungen erzeugen
        Call SetStirrupReinforcement(Cal)
    End Sub

    ''' <summary>
    ''' Each stirrup mark has three parts: a link shape in the plan, a position circle, and a bar
    ''' sketch (vp_PosReinforcement) to the right of the drawing. The label circle is put at X =
    ''' ColumMin.X + r·(3·_PosNr - 2), above ColumMax.Y. Example: mark 1 sits at ColumMin.X + r and
    ''' mark 2 at ColumMin.X + 4r. The first sketch fixes DeltaH, and sketch k is moved down by
    ''' (k-1)·DeltaH.
    ''' </summary>
    Private Sub SetStirrupReinforcement(ByVal Cal As CalHCC)
        Dim dL As Single
        Dim Art_Bef As Int32
        Dim strBolt As String
        ' Number of rows passed to every bar sketch; 1 unless the bolt size below raises it.
        Dim nReihen As Byte = 1

        strBolt = Cal.SelectedBolt.Caption
        Art_Bef = Cal.Art_Bef

        _PosNr = 0

        '##################################

        Select Case strBolt.Substring(strBolt.Length - 2)
            Case "16"
                dL = 8
            Case "20", "24"
                dL = 10
            Case "30"
                ' For a "30" ending, captions that contain "M30" get dL 10 with two rows; other
                ' "30" endings get dL 12 with one row.
                If strBolt.IndexOf("M30") >= 0 Then
                    dL = 10
                    nReihen = 2
                Else
                    dL = 12
                End If
            Case "45", "52"
                dL = 12
                nReihen = 3
            Case Else
                'M36
                dL = 12
                nReihen = 2
        End Select

        ' The column extents are read only after this call.
        Call SetMinMax()

        '###################

        Select Case Art_Bef

            Case Is < 9
                ' Pos 1
                Dim D1 As Single = 30 + Cal.DataElement.deltaCover

                Dim Reinf As New vp_StirrupReinforcementRectangle()
                Add(Reinf)
                ' Outer link inset by D1 = 30 + deltaCover on each side. Example: a 400 × 600
                ' column with deltaCover 20 gives D1 = 50 and a 300 × 500 link.
                Reinf.SetValue(New vp_Point(_ColumMin.X + D1, _ColumMin.Y + D1), _Column.Bounds.Width - 2 * D1, _Column.Bounds.Height - 2 * D1, dL)

                _PosNr += 1

                Dim PosC As New vp_PositionCircle()
                Add(PosC)
                ' Reset is called before Bounds is read in every block that follows.
                Reinf.Reset()

                PosC.SetValue(_PosNr, _
                              New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 4, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                              New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))


                '###################
                Dim LineHit As New vp_PosReinforcement()
                Add(LineHit)

                Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)

                ' The sketch's X offset is the drawing's right edge plus 800. The first sketch
                ' gets no vertical shift.
                LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, 0)

                LineHit.Reset()
                ' Height of the first sketch, used as the vertical step for every later sketch of
                ' this pass.
                Dim DeltaH As Single = LineHit.Bounds.Height

                ' Types 5 and 6 have no second perimeter link.
                If Not (Art_Bef = 5 Or Art_Bef = 6) Then

                    Reinf = New vp_StirrupReinforcementRectangle()
                    Add(Reinf)
                    Dim D6a As Double = (ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2)) / Math.Sqrt(2) - dL
                    D6a = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR - 2 * dL + Cal.DataElement.deltaCover

                    ' Second perimeter link, inset by K - dsR - 2·dL + deltaCover. Example: K 100,
                    ' dsR 10, dL 10, deltaCover 20 give an inset of 90.
                    Reinf.SetValue(New vp_Point(_ColumMin.X + D6a, _ColumMin.Y + D6a), _Column.Bounds.Width - 2 * D6a, _Column.Bounds.Height - 2 * D6a, dL)


                    '##################################
                    _PosNr += 1

                    PosC = New vp_PositionCircle()
                    Add(PosC)
                    Reinf.Reset()

                    PosC.SetValue(_PosNr, _
                                  New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 3, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))


                    '###################
                    LineHit = New vp_PosReinforcement()
                    Add(LineHit)

                    Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)

                    ' This is always mark 2 here, so -DeltaH equals the -(_PosNr - 1)·DeltaH used
                    ' by later marks.
                    LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -DeltaH)

                End If

                ' Inner links. Types 2 and 6 get one across the width, 3 and 5 one along the
                ' height, 4 both, 7 two across plus one along, and 8 one across plus two along.
                Select Case Art_Bef
                    Case 2, 6

                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)

                        Dim D4a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        ' Built upright, centred on the origin, with length Width - 2·D4a, so the
                        ' 90 degree turn about the origin lays it across the width. Example: W
                        ' 400, H 600, D4a 80 give Y from -120 to 120 before the turn.
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, CSng(_ColumMin.Y + (_Column.Bounds.Height - _Column.Bounds.Width + 2 * D4a) / 2)), CSng(6 * dL), CSng(_Column.Bounds.Width - 2 * D4a), dL)
                        Reinf.Drive(New vp_Point(0, 0), 90)

                        ' Erste Eintragung in den PosVerweis
                        '##################################
                        _PosNr += 1

                        PosC = New vp_PositionCircle()
                        Add(PosC)
                        Reinf.Reset()

                        PosC.SetValue(_PosNr, _
                                  New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                        '###################

                        LineHit = New vp_PosReinforcement()
                        Add(LineHit)

                        Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)

                        ' Stacks this sketch below the earlier ones.
                        LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                    Case 3, 5
                        ' Pos 6
                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)

                        Dim D5 As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        ' Upright link 6·dL wide, centred in X, running from D5 above ColumMin.Y
                        ' to D5 below ColumMax.Y.
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, _ColumMin.Y + D5), 6 * dL, _Column.Bounds.Height - 2 * D5, dL)

                        '##################################
                        ' Erste Eintragung in den PosVerweis
                        _PosNr += 1

                        PosC = New vp_PositionCircle()
                        Add(PosC)
                        Reinf.Reset()

                        PosC.SetValue(_PosNr, _
                                  New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                        '###################
                        LineHit = New vp_PosReinforcement()
                        Add(LineHit)

                        Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)

                        LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                    Case 4
                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)

                        Dim D4a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        ' Same link across the width as types 2 and 6. The label anchor sits at
                        ' 2/3 of the width so it does not share a spot with the upright link's
                        ' label.
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, CSng(_ColumMin.Y + (_Column.Bounds.Height - _Column.Bounds.Width + 2 * D4a) / 2)), CSng(6 * dL), CSng(_Column.Bounds.Width - 2 * D4a), dL)
                        Reinf.Drive(New vp_Point(0, 0), 90)

                        ' Erste Eintragung in den PosVerweis
                        '##################################
                        _PosNr += 1

                        PosC = New vp_PositionCircle()
                        Add(PosC)
                        Reinf.Reset()

                        PosC.SetValue(_PosNr, _
                                  New vp_Point(Reinf.Bounds.X + 2 * Reinf.Bounds.Width / 3, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                        '###################

                        LineHit = New vp_PosReinforcement()
                        Add(LineHit)
                        ' In a square column, the link along the height below has the same length
                        ' as this one. The sketch then counts 2 links under this mark, and the
                        ' upright link only adds a reference to it.
                        If Math.Abs(_Column.Bounds.Height - _Column.Bounds.Width) > 0.1 Then
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)
                        Else
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen, 2)
                        End If
                        LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                        ' Pos 4
                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)
                        Dim D6a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        ' D6a uses the same formula as D4a, so this link's length H - 2·D6a equals
                        ' the crossing link's W - 2·D4a exactly when H equals W.
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, _ColumMin.Y + D6a), 6 * dL, _Column.Bounds.Height - 2 * D6a, dL)

                        ' Erste Eintragung in den PosVerweis
                        If Math.Abs(_Column.Bounds.Height - _Column.Bounds.Width) > 0.1 Then
                            '##################################
                            _PosNr += 1

                            PosC = New vp_PositionCircle()
                            Add(PosC)
                            Reinf.Reset()

                            PosC.SetValue(_PosNr, _
                                      New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                      New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                            '###################
                            LineHit = New vp_PosReinforcement()
                            Add(LineHit)

                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)

                            LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)
                        Else
                            ' Square column: PosC is still the crossing link's circle, so this
                            ' link joins that mark without a new number or sketch.
                            Call PosC.AddRef(New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height))
                        End If
                    Case 7
                        Dim D4_Y1 As Single = ShoesGeoData.Obj.xd
                        ' A third of the span between the xd margins. Example: H 600 and xd 60
                        ' give 160.
                        Dim D4_Y2 As Single = (_ColumMax.Y - _ColumMin.Y - 2 * D4_Y1) / 3

                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)

                        Dim D4a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, CSng(_ColumMin.Y + (_Column.Bounds.Height - _Column.Bounds.Width + 2 * D4a) / 2)), CSng(6 * dL), CSng(_Column.Bounds.Width - 2 * D4a), dL)
                        ' After the turn, this link is moved by -D4_Y2/2 in Y, and its clone below
                        ' is moved by +D4_Y2. The pair then sits at ±D4_Y2/2 about the centre, for
                        ' example ±80.
                        Reinf.Drive(New vp_Point(0, 0), 90)


                        ' Ergänzung um dritte Reinf mit Angabe
                        Call Reinf.Move(0, -D4_Y2 / 2)

                        ' Erste Eintragung in den PosVerweis
                        '##################################
                        _PosNr += 1

                        PosC = New vp_PositionCircle()
                        Add(PosC)
                        Reinf.Reset()

                        PosC.SetValue(_PosNr, _
                                  New vp_Point(Reinf.Bounds.X + 3 * Reinf.Bounds.Width / 5, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                        '###################

                        LineHit = New vp_PosReinforcement()
                        Add(LineHit)
                        ' The fifth argument equals the number of links under this mark: the two
                        ' crossing links, plus the upright one when the column is square.
                        If Math.Abs(_Column.Bounds.Height - _Column.Bounds.Width) > 0.1 Then
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen, 2)
                        Else
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen, 3)
                        End If
                        LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                        ' Ergänzung um dritte Reinf mit Angabe
                        Reinf = CType(Reinf.Clone, vp_StirrupReinforcementRectangle)
                        Add(Reinf)
                        Call Reinf.Move(0, D4_Y2)

                        Call PosC.AddRef(New vp_Point(Reinf.Bounds.X + 4 * Reinf.Bounds.Width / 5, Reinf.Bounds.Y + Reinf.Bounds.Height))

                        ' Pos 4
                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)
                        ' Upright link handled as in type 4: its own mark when the column is not
                        ' square, otherwise a reference to the crossing links' mark.
                        Dim D6a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, _ColumMin.Y + D6a), 6 * dL, _Column.Bounds.Height - 2 * D6a, dL)

                        ' Erste Eintragung in den PosVerweis
                        If Math.Abs(_Column.Bounds.Height - _Column.Bounds.Width) > 0.1 Then
                            '##################################
                            _PosNr += 1

                            PosC = New vp_PositionCircle()
                            Add(PosC)
                            Reinf.Reset()

                            PosC.SetValue(_PosNr, _
                                      New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                      New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                            '###################
                            LineHit = New vp_PosReinforcement()
                            Add(LineHit)

                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)

                            LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)
                        Else
                            Call PosC.AddRef(New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height))
                        End If
                    Case 8
                        ' Pos 4
                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)
                        Dim D6a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        ' Single crossing link, built and turned as in types 2 and 6.
                        Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * dL) / 2, CSng(_ColumMin.Y + (_Column.Bounds.Height - _Column.Bounds.Width + 2 * D6a) / 2)), CSng(6 * dL), CSng(_Column.Bounds.Width - 2 * D6a), dL)
                        Reinf.Drive(New vp_Point(0, 0), 90)

                        ' Erste Eintragung in den PosVerweis
                        '##################################
                        _PosNr += 1

                        PosC = New vp_PositionCircle()
                        Add(PosC)
                        Reinf.Reset()

                        PosC.SetValue(_PosNr, _
                                  New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                        '###################
                        LineHit = New vp_PosReinforcement()
                        Add(LineHit)
                        ' Square columns count 3 links under this mark: this one plus the two
                        ' upright links below, which then join it.
                        If Math.Abs(_Column.Bounds.Height - _Column.Bounds.Width) > 0.1 Then
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen)
                        Else
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen, 3)
                        End If
                        LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                        Dim P4 As Single = ShoesGeoData.Obj.xd
                        ' Spacing of the upright links. Example: W 600 and xd 60 give 160.
                        Dim D4_X2 As Single = (_ColumMax.X - _ColumMin.X - 2 * P4) / 3

                        Reinf = New vp_StirrupReinforcementRectangle()
                        Add(Reinf)

                        Dim D4a As Double = ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - dL + Cal.DataElement.deltaCover
                        ' The first upright link is centred at ColumMin.X + xd + D4_X2; the clone
                        ' is moved one more D4_X2. Example: W 600 with ColumMin.X = -300 centres
                        ' them at -80 and +80.
                        Reinf.SetValue(New vp_Point(_ColumMin.X + D4_X2 + P4 - 3 * dL, _ColumMin.Y + D4a), CSng(6 * dL), CSng(_Column.Bounds.Height - 2 * D4a), dL)

                        ' Erste Eintragung in den PosVerweis
                        If Math.Abs(_Column.Bounds.Height - _Column.Bounds.Width) > 0.1 Then
                            '##################################
                            _PosNr += 1

                            PosC = New vp_PositionCircle()
                            Add(PosC)
                            Reinf.Reset()

                            PosC.SetValue(_PosNr, _
                                      New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height), _
                                      New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                            '###################
                            LineHit = New vp_PosReinforcement()
                            Add(LineHit)

                            ' Count 2 covers this link and the clone added below.
                            Call LineHit.SetValue(Reinf, _PosNr, dL, nReihen, 2)

                            LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)
                        Else
                            Call PosC.AddRef(New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height))
                        End If

                        ' Ergänzung weitere Reinf
                        Reinf = CType(Reinf.Clone, vp_StirrupReinforcementRectangle)
                        Add(Reinf)
                        Call Reinf.Move(D4_X2, 0)


                        ' Joins whichever PosC is current: the new upright mark, or, in a square
                        ' column, the crossing link's mark.
                        Call PosC.AddRef(New vp_Point(Reinf.Bounds.X + Reinf.Bounds.Width / 2, Reinf.Bounds.Y + Reinf.Bounds.Height))

                End Select

            Case Else
                ' Round columns use circle-specific links but share _PosNr, dL and the row count
                ' with this method.
                Call SetCirclColumnStirrupReinforcement(Cal, dL, nReihen)
        End Select
    End Sub

    ''' <summary>
    ''' Adds the links for a round column. _PosNr continues from the caller's value. ds is the bar
    ''' diameter and n the row count chosen by the caller. Four shoes get square links, two shoes
    ''' get a hoop plus a straight link, and any other count gets two concentric hoops.
    ''' </summary>
    Private Sub SetCirclColumnStirrupReinforcement(ByVal Cal As CalHCC, ByVal ds As Single, ByVal n As Byte)
        Dim a As Single
        Dim w As Double
        Dim NR As Int32
        Dim PosC As vp_PositionCircle
        Dim CollVP2 As ArrayList
        Dim CollVP As ArrayList
        Dim LineHit As vp_PosReinforcement
        Dim DeltaH As Single


        Select Case Cal.DataElement.CircleColumn_ReinCount
            Case 4

                CollVP = New ArrayList
                ' With ReinCount 4, NR is 0, so the copy loops below do not run and each square
                ' set has one link.
                NR = CInt(Cal.DataElement.CircleColumn_ReinCount / 4) - 1

                Dim Reinf As New vp_StirrupReinforcementRectangle()

                ' Side of the outer square link. Example: W 400, deltaCover 20, ds 10 give 282.84
                ' - 2·(35.36 - 8.79) = 229.7.
                a = _Column.Bounds.Width / Math.Sqrt(2) - 2 * ((30 + Cal.DataElement.deltaCover) / Math.Sqrt(2) - 3 * ds * (1 - 1 / Math.Sqrt(2)))
                Add(Reinf)
                ' Centred using Width for both axes, since the column is round.
                Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - a) / 2, _ColumMin.Y + (_Column.Bounds.Width - a) / 2), a, a, ds)
                CollVP.Add(Reinf)

                _PosNr += 1
                PosC = New vp_PositionCircle()
                Add(PosC)
                Reinf.Reset()

                LineHit = New vp_PosReinforcement()
                Add(LineHit)
                ' The fifth argument is NR + 1, the number of links in this set.
                LineHit.SetValue(Reinf, _PosNr, ds, n, NR + 1)
                LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, 0)
                LineHit.Reset()
                DeltaH = LineHit.Bounds.Height

                Dim VP As ViewGraphic.vp_ViewBase

                ' sinnvoll verteilen
                Dim i As Int32
                For i = 1 To NR
                    VP = Reinf.Clone
                    Add(VP)
                    CollVP.Add(VP)
                Next

                ' Mittelstäbe einfügen
                Dim sngFaktor As Double = 90 / (NR + 1)
                Dim VP_E As vp_StirrupReinforcementRectangle

                For i = 0 To CollVP.Count - 1
                    VP_E = CType(CollVP(i), vp_StirrupReinforcementRectangle)
                    ' The -45 degrees turns the square's corners from 45 degrees onto 0 and 90
                    ' degrees. Adding the start angle lines the corners up with the shoes, which
                    ' sit at the start angle plus multiples of 90 degrees.
                    VP_E.Drive(New vp_Point(0, 0), sngFaktor * i + Cal.DataElement.CircleColumn_StartAngle - 45)
                    VP_E.SetPosPoint(120 - i * 10)
                    ' The first link sets the label; any further links add reference lines to the
                    ' same circle.
                    If i = 0 Then
                        PosC.SetValue(_PosNr, VP_E.PosAnchorPoint, _
                                      New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))
                    Else
                        PosC.AddRef(VP_E.PosAnchorPoint)
                    End If
                Next


                CollVP2 = New ArrayList

                ' obere Reinforcement leicht nach innen schieben
                Reinf = New vp_StirrupReinforcementRectangle()
                Add(Reinf)
                ' Inner square link, derived from the shoe geometry values K, x(1) and dsR and
                ' from ds. Its sketch is stacked one DeltaH step below.
                a = (_Column.Bounds.Width - 2 * Cal.DataElement.deltaCover) / Math.Sqrt(2) - 2 * (ShoesGeoData.Obj.K - ShoesGeoData.Obj.x(1) / 2 - 3 * ds * (1 - 1 / Math.Sqrt(2)) - (ShoesGeoData.Obj.dsR + ds + 5) / Math.Sqrt(2))
                Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - a) / 2, _ColumMin.Y + (_Column.Bounds.Width - a) / 2), a, a, ds)
                CollVP2.Add(Reinf)

                _PosNr += 1
                PosC = New vp_PositionCircle()
                Add(PosC)
                Reinf.Reset()

                LineHit = New vp_PosReinforcement()
                Add(LineHit)
                LineHit.SetValue(Reinf, _PosNr, ds, n, NR + 1)
                LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                ' sinnvoll verteilen
                For i = 1 To NR
                    VP = Reinf.Clone
                    Add(VP)
                    CollVP2.Add(VP)
                Next

                For i = 0 To CollVP2.Count - 1
                    VP_E = CType(CollVP2(i), vp_StirrupReinforcementRectangle)
                    VP_E.Drive(New vp_Point(0, 0), sngFaktor * i + Cal.DataElement.CircleColumn_StartAngle - 45)
                    VP_E.SetPosPoint(90 - i * 10)
                    If i = 0 Then
                        PosC.SetValue(_PosNr, VP_E.PosAnchorPoint, _
                                      New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))
                    Else
                        PosC.AddRef(VP_E.PosAnchorPoint)
                    End If
                Next

            ' Hoop case for every shoe count other than 4.
            Case Else

                Dim ReinfO As New vp_StirrupReinforcementCircle()
                Add(ReinfO)
                ' Outer hoop starting at the left point of the centre line, with diameter W -
                ' 2·(30 + deltaCover). Example: W 400 and deltaCover 20 give 300.
                ReinfO.SetValue(New vp_Point(_ColumMin.X + 30 + Cal.DataElement.deltaCover, (_ColumMax.Y + _ColumMin.Y) / 2), _Column.Bounds.Width - 60 - (2 * Cal.DataElement.deltaCover), 0, ds)


                ' Positionen: es wird nur immer das nächste Bild ausgerichtet
                _PosNr += 1
                PosC = New vp_PositionCircle()
                Add(PosC)
                ReinfO.Reset()

                LineHit = New vp_PosReinforcement()
                Add(LineHit)

                LineHit.SetValue(ReinfO, _PosNr, ds, n)

                LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, 0)

                LineHit.Reset()
                ' Height of the first sketch; it is the stacking step for the second mark.
                DeltaH = LineHit.Bounds.Height
                ReinfO.SetPosPoint(120)
                PosC.SetValue(_PosNr, ReinfO.PosAnchorPoint, _
                              New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))
                '###################

                If Cal.DataElement.CircleColumn_ReinCount <> 2 Then
                    ReinfO = New vp_StirrupReinforcementCircle()
                    Add(ReinfO)
                    ' Inset of the inner hoop from each side, derived from K, dsR, x(1), ds and
                    ' deltaCover.
                    w = (ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR) * Math.Sqrt(2) - ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - ds + Cal.DataElement.deltaCover
                    ReinfO.SetValue(New vp_Point(_ColumMin.X + w, (_ColumMax.Y + _ColumMin.Y) / 2), _Column.Bounds.Width - (2 * w), 0, ds)

                    ' Positionen: es wird nur immer das nächste Bild ausgerichtet
                    _PosNr += 1
                    PosC = New vp_PositionCircle()
                    Add(PosC)
                    ReinfO.Reset()

                    LineHit = New vp_PosReinforcement()
                    Add(LineHit)

                    LineHit.SetValue(ReinfO, _PosNr, ds, n)

                    LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                    ReinfO.SetPosPoint(90)
                    PosC.SetValue(_PosNr, ReinfO.PosAnchorPoint, _
                                  New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))

                Else
                    ' 2 reinforcement

                    Dim Reinf As New vp_StirrupReinforcementRectangle()
                    Add(Reinf)
                    Dim w2 As Double

                    w2 = (ShoesGeoData.Obj.K - ShoesGeoData.Obj.dsR + ShoesGeoData.Obj.x(1) / 2 * Math.Sqrt(2) - ds + Cal.DataElement.deltaCover)
                    ' Built upright and centred on the origin, as in rectangular types 2 and 6,
                    ' with length W - 2·w2. The 90 degree turn lays it along the X axis.
                    Reinf.SetValue(New vp_Point(_ColumMin.X + (_Column.Bounds.Width - 6 * ds) / 2, CSng(_ColumMin.Y + (_Column.Bounds.Height - _Column.Bounds.Width + 2 * w2) / 2)), CSng(6 * ds), CSng(_Column.Bounds.Width - 2 * w2), ds)
                    Reinf.Drive(New vp_Point(0, 0), 90)

                    ' Erste Eintragung in den PosVerweis
                    '##################################
                    _PosNr += 1

                    PosC = New vp_PositionCircle()
                    Add(PosC)
                    Reinf.Reset()

                    LineHit = New vp_PosReinforcement()
                    Add(LineHit)

                    Call LineHit.SetValue(Reinf, _PosNr, ds, n)


                    LineHit.Move(Me.Bounds.Width + Me.Bounds.X + 800, -(_PosNr - 1) * DeltaH)

                    ' The start-angle turn lines the link up with the diameter through the two
                    ' shoes, which sit at the start angle and 180 degrees from it.
                    Reinf.Drive(New vp_Point(0, 0), Cal.DataElement.CircleColumn_StartAngle)
                    Reinf.SetPosPoint(90)
                    PosC.SetValue(_PosNr, Reinf.PosAnchorPoint, _
                              New vp_Point(_ColumMin.X + PosC.r * (3 * _PosNr - 2), _ColumMax.Y + 100 + PosC.r))


                End If
        End Select
    End Sub

    ''' <summary>
    ''' Dimension chains for rectangular types, or axis lines, edge distance and angles for round
    ''' columns, followed by the overall width "a".
    ''' </summary>
    Private Sub SetDimensional_Line(ByVal Cal As CalHCC)
        Dim Art_Bef As Int32
        Dim Bemassung_Line As vp_Dimensional_Line
        Dim ModH, D2 As Single
        Dim D1 As Double
        Dim D4y2 As Single
        Dim VP_Line1, VP_Line2 As vp_Line
        Dim Bemassungs_Winkel As vp_DimensionalAngle
        Dim PosFaktor As Double

        ' The horizontal chain runs along ColumMin.Y, and the vertical chain stands at X =
        ' ColumMax.X.
        Art_Bef = Cal.Art_Bef

        PosFaktor = _ColumMin.Y
        D1 = _ColumMax.X
        ModH = ShoesGeoData.Obj.xd
        ' Edge dimension used by types 5 and 6.
        D2 = Math.Sqrt(2) * (ModH - ShoesGeoData.Obj.x(1) / 2)

        Select Case Art_Bef

            Case Is < 9
                ' For rectangular types, every edge piece of a chain is xd + deltaCover.
                ModH += Cal.DataElement.deltaCover

                If Not (Art_Bef = 5 Or Art_Bef = 6) Then
                    Bemassung_Line = New vp_Dimensional_Line(Viewport)
                    Add(Bemassung_Line)
                    ' Types 5 and 6 have no hL, hR, vB or vT pieces; their own chains start and
                    ' end at the column edges.
                    Bemassung_Line.SetValue(_ColumMin.X, PosFaktor, _ColumMin.X + ModH, PosFaktor, "hL", vp_DimensionalObject.DL_TextAlign.Left)

                End If

                ' Inner pieces of the horizontal chain. Types 1 and 2 use one span; 3, 4 and 7
                ' split it at the centre; 5 uses edge-to-centre halves; 6 uses D2-based edge
                ' pieces; 8 uses thirds.
                Select Case Art_Bef
                    Case 1, 2
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X + ModH, PosFaktor, _ColumMax.X - ModH, PosFaktor, "h1")
                    Case 3, 4, 7
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X + ModH, PosFaktor, (_ColumMax.X + _ColumMin.X) / 2, PosFaktor, "h1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue((_ColumMax.X + _ColumMin.X) / 2, PosFaktor, _ColumMax.X - ModH, PosFaktor, "h2")
                    Case 5
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X, PosFaktor, (_ColumMax.X + _ColumMin.X) / 2, PosFaktor, "h1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue((_ColumMax.X + _ColumMin.X) / 2, PosFaktor, _ColumMax.X, PosFaktor, "h2")
                    Case 6
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X, PosFaktor, _ColumMin.X + D2 + Cal.DataElement.deltaCover, PosFaktor, "hL", vp_DimensionalObject.DL_TextAlign.Left)
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X + D2 + Cal.DataElement.deltaCover, PosFaktor, _ColumMax.X - D2 - Cal.DataElement.deltaCover, PosFaktor, "h1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMax.X - D2 - Cal.DataElement.deltaCover, PosFaktor, _ColumMax.X, PosFaktor, "hR", vp_DimensionalObject.DL_TextAlign.Right)
                    Case 8
                        ' Example: W 600, xd 60, deltaCover 20 give ModH 80 and thirds of 146.67,
                        ' so the chain reads 80 + 3·146.67 + 80 = 600.
                        D4y2 = (_ColumMax.X - _ColumMin.X - 2 * ModH) / 3
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X + ModH, PosFaktor, _ColumMin.X + ModH + D4y2, PosFaktor, "h1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X + ModH + D4y2, PosFaktor, _ColumMin.X + ModH + 2 * D4y2, PosFaktor, "h2")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(_ColumMin.X + ModH + 2 * D4y2, PosFaktor, _ColumMax.X - ModH, PosFaktor, "h3")
                End Select

                If Not (Art_Bef = 5 Or Art_Bef = 6) Then
                    Bemassung_Line = New vp_Dimensional_Line(Viewport)
                    Add(Bemassung_Line)
                    Bemassung_Line.SetValue(_ColumMax.X - ModH, PosFaktor, _ColumMax.X, PosFaktor, "hR", vp_DimensionalObject.DL_TextAlign.Right)
                End If

                If Not (Art_Bef = 5 Or Art_Bef = 6) Then
                    Bemassung_Line = New vp_Dimensional_Line(Viewport)
                    Add(Bemassung_Line)
                    Bemassung_Line.SetValue(D1, _ColumMin.Y, D1, _ColumMin.Y + ModH, "vB", vp_DimensionalObject.DL_TextAlign.Left)
                End If


                ' Inner pieces of the vertical chain, with the axes swapped: 2, 4 and 8 are
                ' halved, 5 uses D2-based edge pieces, 6 uses halves to the edges, and 7 uses
                ' thirds.
                Select Case Art_Bef
                    Case 1, 3
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y + ModH, D1, _ColumMax.Y - ModH, "v1")
                    Case 2, 4, 8
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y + ModH, D1, (_ColumMax.Y + _ColumMin.Y) / 2, "v1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, (_ColumMax.Y + _ColumMin.Y) / 2, D1, _ColumMax.Y - ModH, "v2")
                    Case 5
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y, D1, _ColumMin.Y + D2 + Cal.DataElement.deltaCover, "v1", vp_DimensionalObject.DL_TextAlign.Left)
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y + D2 + Cal.DataElement.deltaCover, D1, _ColumMax.Y - D2 - Cal.DataElement.deltaCover, "v2")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMax.Y - D2 - Cal.DataElement.deltaCover, D1, _ColumMax.Y, "v3", vp_DimensionalObject.DL_TextAlign.Right)

                    Case 6
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y, D1, (_ColumMax.Y + _ColumMin.Y) / 2, "v1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, (_ColumMax.Y + _ColumMin.Y) / 2, D1, _ColumMax.Y, "v2")

                    Case 7
                        D4y2 = (_ColumMax.Y - _ColumMin.Y - 2 * ModH) / 3
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y + ModH, D1, _ColumMin.Y + ModH + D4y2, "v1")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y + ModH + D4y2, D1, _ColumMin.Y + ModH + 2 * D4y2, "v2")
                        Bemassung_Line = New vp_Dimensional_Line(Viewport)
                        Add(Bemassung_Line)
                        Bemassung_Line.SetValue(D1, _ColumMin.Y + ModH + 2 * D4y2, D1, _ColumMax.Y - ModH, "v3")
                End Select

                If Not (Art_Bef = 5 Or Art_Bef = 6) Then
                    Bemassung_Line = New vp_Dimensional_Line(Viewport)
                    Add(Bemassung_Line)
                    Bemassung_Line.SetValue(D1, _ColumMax.Y - ModH, D1, _ColumMax.Y, "vT", vp_DimensionalObject.DL_TextAlign.Right)
                End If

                ' The overall "b" dimension is pushed out by the height of the last chain line
                ' drawn: "vT", or the last line from the type switch for types 5 and 6.
                D1 += Bemassung_Line.Height


                Bemassung_Line = New vp_Dimensional_Line(Viewport)
                Add(Bemassung_Line)
                ' The overall height dimension, drawn outside the vertical chain.
                Bemassung_Line.SetValue(D1, _ColumMin.Y, D1, _ColumMax.Y, "b")

            Case Else
                VP_Line1 = New vp_Line()
                VP_Line2 = New vp_Line()

                Add(VP_Line1)
                Add(VP_Line2)

                VP_Line1.LineStyle = Drawing2D.DashStyle.Dot
                VP_Line2.LineStyle = Drawing2D.DashStyle.Dot

                ' Dotted X and Y axes through the origin, each reaching 50 beyond the column.
                VP_Line1.SetValue(_ColumMin.X - 50, 0, _ColumMax.X + 50, 0)
                VP_Line2.SetValue(0, _ColumMin.Y - 50, 0, _ColumMax.Y + 50)

                Bemassung_Line = New vp_Dimensional_Line(Viewport)
                Add(Bemassung_Line)
                ' Edge distance "e" from the rim inward by xd + deltaCover along the +X axis, then
                ' turned by the start angle to match the first shoe.
                Bemassung_Line.SetValue(_ColumMax.X - ModH - Cal.DataElement.deltaCover, 0, _ColumMax.X, 0, "e", vp_DimensionalObject.DL_TextAlign.Right)
                Call Bemassung_Line.Drive(New vp_Point(0, 0), Cal.DataElement.CircleColumn_StartAngle)

                Bemassungs_Winkel = New vp_DimensionalAngle(Viewport)
                Add(Bemassungs_Winkel)
                ' Angle from the +X axis to the first shoe's point 0, drawn at radius ColumMax.X +
                ' 50.
                Bemassungs_Winkel.SetValue(New vp_Point(0, 0), New vp_Point(_ColumMax.X, 0), CType(_RoundColumnShoesList(0), RGraphicPLAN_OneShoe).Item(0), _ColumMax.X + 50, "Angle 1")

                Dim i As Int32
                ' Draws one angle, between the first two shoes, with Multiplier set to the shoe
                ' count. At least two shoes must be in _RoundColumnShoesList, or the index (i + 1)
                ' is out of range.
                For i = 0 To 0
                    Bemassungs_Winkel = New vp_DimensionalAngle(Viewport)
                    Add(Bemassungs_Winkel)
                    If i = 0 Then Bemassungs_Winkel.Multiplier = _RoundColumnShoesList.Count
                    Bemassungs_Winkel.SetValue(New vp_Point(0, 0), CType(_RoundColumnShoesList(i), RGraphicPLAN_OneShoe).Item(0), CType(_RoundColumnShoesList(i + 1), RGraphicPLAN_OneShoe).Item(0), _ColumMax.X + 50, "Angle W" & i.ToString)
                Next

        End Select


        If Art_Bef < 9 Then
            ' For rectangular columns "a" is pushed below the chain by the height of the "b" line.
            ' Round columns draw "a" directly on ColumMin.Y.
            PosFaktor -= Bemassung_Line.Height
        End If

        Bemassung_Line = New vp_Dimensional_Line(Viewport)
        Add(Bemassung_Line)
        ' Overall width, drawn below everything else for rectangular types and on ColumMin.Y for
        ' round columns.
        Bemassung_Line.SetValue(_ColumMin.X, PosFaktor, _ColumMax.X, PosFaktor, "a")
    End Sub
End Class
End Namespace
