' Prepares, runs and reads back a bolt calculation for a column on a foundation. Column,
' foundation, bolt and load data arrive through the properties. ClassCalculation writes them as
' fixed-width records into an input file, one block for each of five bolt sizes of the chosen
' series, and then runs three external programs in turn. GetResult reads their status, geometry
' and result files, picks the governing size and failure modes, checks that size with check_ab_ar,
' and fills the selected-bolt, caption and anchor-force values. Fields carry state between these
' steps: the load tables, the six result collections, the message list, and _DoClear, which
' ClassCalculation sets so that the next Clear empties everything.
Imports HDFrame
Imports HDFrame.Data

Namespace HCC
    ''' <summary>
    ''' ClassCalculation overrides the base hook. Every file path here is built by plain
    ''' concatenation with StartupPath, so that value must end in a path separator. The
    ''' current-directory comparison near the end of ClassCalculation assumes the same.
    ''' </summary>
    Public Class CalHCC
        Inherits CalculationBasis

#Region "Properties and Events"
#Region "       Properties und Events for Geometry and Loads"
        ' Position
#Region "           Properties und Events for Stuetz"
        Protected _Position As String = "Position"
        ''' <summary>
        ''' Written with Str, which puts a leading space before a non-negative number, so 3 becomes
        ''' " 3".
        ''' </summary>
        Protected _Anzahl As Integer
        Protected _PosText03 As String = "-"
        Protected _PosText04 As String = "-"
        Protected _PosText05 As String = "-"
        Protected _PosText06 As String = "-"
        Protected _PosText07 As String = "-"
        Protected _PosText08 As String = "-"
        Protected _PosText09 As String = "-"
        Protected _PosText10 As String = "-"
        Protected _PosText11 As String = "-"
        Protected _PosText12 As String = "-"
        Protected _PosText13 As String = "-"


#Region "               Geometry for Stuetz"
        ' Geometry for Stuetz
        Protected _Stu_a, _Stu_b, _Stu_k, _Stu_h As Double
        Protected _Stu_Beton As String
        ''' <summary>
        ''' Used only when Art_Bef is 9. It is the bar count written for the circular layout, the
        ''' count tested against the maximum computed at the end of check_ab_ar, and the number of
        ''' positions used for the edge distances of the support line.
        ''' </summary>
        Protected _CircleColumn_ReinCount As Integer = 4
        ''' <summary>
        ''' Start angle in degrees. ClassCalculation turns it into radians with five decimals, so 45
        ''' is written as 0.78540. The same angle offsets the bar positions used for the circular
        ''' edge distances.
        ''' </summary>
        Protected _CircleColumn_StartAngle As Single = 45
        ''' <summary>
        ''' Added to the edge offset (g_min in check_ab_ar, Rand in ClassCalculation). Subtracted
        ''' twice from the column width in the size checks, so it narrows the usable width on both
        ''' sides.
        ''' </summary>
        Protected _deltaCover As Single = 0
#End Region
#End Region

#Region "           Properties und Events for Fundament "
        ' Geometry for Fundament
        Protected _Fu_d, _Fu_c, _Fu_l, _Fu_r, _Fu_o, _Fu_u As Double
        ''' <summary>
        ''' Side flags for the four foundation edges. Only the value 1 makes a side count: it
        ''' enables the edge check for that side and writes a real edge distance. Any other value
        ''' writes the literal "1.0E+04" in the support line.
        ''' </summary>
        Protected _l_ja, _r_ja, _o_ja, _u_ja As Integer
        Protected _Fu_Beton As String
        ''' <summary>
        ''' Only 1 switches the wind terms of the two assembly load cases on. Any other value also
        ''' zeroes WindLast through the Wind setter.
        ''' </summary>
        Protected _Wind As Integer
        ''' <summary>
        ''' Only 1 adds the self weight from EgVM to the axial force of the assembly cases.
        ''' Otherwise that term is multiplied by 0.
        ''' </summary>
        Protected _EgGewicht As Integer
        ''' <summary>
        ''' Holds the value from the most recent EgVM call with was = 0. ClassCalculation makes that
        ''' call four times per size pass with the same arguments.
        ''' </summary>
        Private _EGLoad As Double
        Private _WindLast As Double
        ' Montage
        Private _Mon_Sav As Double
        ' End
        Private _End_Ng, _End_Nq, _End_Vxg, _End_Vxq, _End_Vyg, _End_Vyq, _End_Mxg, _End_Mxq, _End_Myg, _End_Myq As Double
#End Region

        ' Bolzen
        Protected _KoSta As Integer
        Protected _Bolzen_Typ As eBolzenTyp
        Protected _Bolzen_Name As String = "Bolzenname"
        ''' <summary>
        ''' Holds the bolt name as it was when ClassCalculation started. The size loop then
        ''' overwrites Bolzen_Name, and after the loop Bolzen_Name holds the fifth size of the
        ''' series.
        ''' </summary>
        Private _PrimaryBoltTyp As String
        ''' <summary>
        ''' Bew_Zug is an index from 0 to 3 and Bew_Quer an index from 0 to 5. Each maps to a bar
        ''' diameter in ClassCalculation. Bew_Typ from 0 to 2 is written straight through as a
        ''' digit.
        ''' </summary>
        Protected _Bew_Zug, _Bew_Quer, _Bew_Typ As Integer
        ''' <summary>
        ''' Bar diameters derived from Bew_Zug and Bew_Quer. They are set only while
        ''' ClassCalculation runs, so they read 0 before the first run.
        ''' </summary>
        Private _Bew_Zug_ds, _Bew_Quer_ds As Integer
        ''' <summary>
        ''' Bolt layout code from 1 to 9. Codes 1 to 8 place 1 to 4 bolts along each side of a
        ''' rectangular column. Code 9 is the circular column with CircleColumn_ReinCount bars.
        ''' </summary>
        Protected _Art_Bef As Integer
        ' Norm
        Protected _Norm As Data_Element.eNorm
        ' Fuge
        Protected _Fuge As Double
#End Region

#Region "           Properties und Events for Handbuch"
        Public Event TSF_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Private _UnCrackedConcrete As Boolean = False
        ''' <summary>
        ''' Written with two decimals as the last field of every load line, so 1.4 becomes "1.40".
        ''' The setter raises TSF_Changed on every assignment, even when the value does not change.
        ''' </summary>
        Private _CharacteristicFactor As Double = 1.4
        Private _CheckMsgText As String
        Public Event CalWithDesignValues_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Private _CalWithDesignValues As Boolean = 0
        Public Event HCC_TELRARIA_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Backing byte of HCC_TELRARIA. ClassCalculation writes it as Value(10) of the concrete
        ''' line through ToString, so 0 is written as "0".
        ''' </summary>
        Private _HCC_PEIKKO As Byte = 0
        Public Event CalLinear_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Set by check_ab_ar as Fu_d × 1000 − Fu_c. For example, Fu_d = 0.6 and Fu_c = 50 give
        ''' 550. It reads 0 until check_ab_ar has run.
        ''' </summary>
        Private _possibleBondLength As Double
        Private _CalLinear As Byte = 0
#End Region

#Region "           Properties und Events for A_Load"
        Private _DataLoadTable As DataLoadTable
#End Region
        ''' <summary>
        ''' ClassCalculation adds up to two LoadCase entries here, one per wind direction, and
        ''' overwrites them on every size pass. Clear empties it when _DoClear is set.
        ''' </summary>
        Private _MontageLoadTable As New DataLoadTable
        Private _DataElement As Data_Element

        ''' <summary>
        ''' Filled by GetResult from the status, geometry and result files. GetResult reads entry i
        ''' of all six collections for the same size, so the files must list the sizes in the same
        ''' order.
        ''' </summary>
        Private _Status_MON As New Status
        Private _Status_END As New Status
        Private _Geometry_MON As New Geometry
        Private _Geometry_END As New Geometry
        Private _OutResult_MON As New OutResult
        Private _OutResult_END As New OutResult

        ''' <summary>
        ''' Starts True so the first Clear does a full reset. Clear sets it to False after the
        ''' reset, and ClassCalculation sets it to True at its end. Only the first Clear after a run
        ''' therefore empties the tables and raises DoClear.
        ''' </summary>
        Private _DoClear As Boolean = True

        Private _msgList As New MessageLIST
        Private _SelectedBolt As Selected_Bolt
        Private _SelectedHCC_Caption As String
        Private _Ok As Boolean

        ''' <summary>
        ''' Filled by GetMinMaxAnchorForces. Each Caption is "M n" or "E n", where n is the 1-based
        ''' geometry index in the assembly or the final state.
        ''' </summary>
        Private _MinAnchorFores, _MaxAnchorFores As CaptionValue

        Public Event DoClear(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Properties"
        ''' <summary>
        ''' Wird für Isowert und Faktor in A_Stand gesetzt
        ''' </summary>
        Public Property DataElement() As Data_Element
            Get
                Return _DataElement
            End Get
            Set(ByVal Value As Data_Element)
                _DataElement = Value
            End Set
        End Property


        ''' <summary>
        ''' Die im Lager verfügbare freie Bohrlochlänge.
        ''' </summary>
        Public ReadOnly Property possibleBondLength() As Double
            Get
                Return _possibleBondLength
            End Get
        End Property

        Public ReadOnly Property msgList() As MessageLIST
            Get
                Return _msgList
            End Get
        End Property

#Region "               Status"
        Public ReadOnly Property Status_MON() As Status
            Get
                Return _Status_MON
            End Get
        End Property
        Public ReadOnly Property Status_END() As Status
            Get
                Return _Status_END
            End Get
        End Property

#End Region

#Region "               OutResult"
        Public ReadOnly Property OutResult_MON() As OutResult
            Get
                Return _OutResult_MON
            End Get
        End Property
        Public ReadOnly Property OutResult_END() As OutResult
            Get
                Return _OutResult_END
            End Get
        End Property

#End Region

#Region "               Geometry"
        Public ReadOnly Property Geometry_MON() As Geometry
            Get
                Return _Geometry_MON
            End Get
        End Property
        Public ReadOnly Property Geometry_END() As Geometry
            Get
                Return _Geometry_END
            End Get
        End Property

#End Region

#Region "               Loads"
        Public Property DataLoadTable() As DataLoadTable
            Get
                Return _DataLoadTable
            End Get
            Set(ByVal Value As DataLoadTable)
                _DataLoadTable = Value
            End Set
        End Property
        Public ReadOnly Property MontageLoadTable() As DataLoadTable
            Get
                Return _MontageLoadTable
            End Get
        End Property

#End Region

#Region "               Stuetzenloads(Geometry)"

        Public Property Position() As String
            Get
                Return _Position
            End Get
            Set(ByVal Value As String)
                _Position = Value
            End Set
        End Property

        Public Property Anzahl() As Integer
            Get
                Return _Anzahl
            End Get
            Set(ByVal Value As Integer)
                _Anzahl = Value
            End Set
        End Property

        Public Property PosText03() As String
            Get
                Return _PosText03
            End Get
            Set(ByVal Value As String)
                _PosText03 = Value
            End Set
        End Property

        Public Property PosText04() As String
            Get
                Return _PosText04
            End Get
            Set(ByVal Value As String)
                _PosText04 = Value
            End Set
        End Property

        Public Property PosText05() As String
            Get
                Return _PosText05
            End Get
            Set(ByVal Value As String)
                _PosText05 = Value
            End Set
        End Property

        Public Property PosText06() As String
            Get
                Return _PosText06
            End Get
            Set(ByVal Value As String)
                _PosText06 = Value
            End Set
        End Property

        Public Property PosText07() As String
            Get
                Return _PosText07
            End Get
            Set(ByVal Value As String)
                _PosText07 = Value
            End Set
        End Property

        Public Property PosText08() As String
            Get
                Return _PosText08
            End Get
            Set(ByVal Value As String)
                _PosText08 = Value
            End Set
        End Property

        Public Property PosText09() As String
            Get
                Return _PosText09
            End Get
            Set(ByVal Value As String)
                _PosText09 = Value
            End Set
        End Property

        Public Property PosText10() As String
            Get
                Return _PosText10
            End Get
            Set(ByVal Value As String)
                _PosText10 = Value
            End Set
        End Property

        Public Property PosText11() As String
            Get
                Return _PosText11
            End Get
            Set(ByVal Value As String)
                _PosText11 = Value
            End Set
        End Property

        Public Property PosText12() As String
            Get
                Return _PosText12
            End Get
            Set(ByVal Value As String)
                _PosText12 = Value
            End Set
        End Property

        Public Property PosText13() As String
            Get
                Return _PosText13
            End Get
            Set(ByVal Value As String)
                _PosText13 = Value
            End Set
        End Property

        Public Property Stu_a() As Double
            Get
                Return _Stu_a
            End Get
            Set(ByVal Value As Double)
                _Stu_a = Value
            End Set
        End Property

        Public Property Stu_b() As Double
            Get
                Return _Stu_b
            End Get
            Set(ByVal Value As Double)
                _Stu_b = Value
            End Set
        End Property

        Public Property Stu_k() As Double
            Get
                Return _Stu_k
            End Get
            Set(ByVal Value As Double)
                _Stu_k = Value
            End Set
        End Property

        Public Property Stu_h() As Double
            Get
                Return _Stu_h
            End Get
            Set(ByVal Value As Double)
                _Stu_h = Value
            End Set
        End Property

        Public Property Stu_Beton() As String
            Get
                Return _Stu_Beton
            End Get
            Set(ByVal Value As String)
                _Stu_Beton = Value
            End Set
        End Property
#End Region

#Region "               Fundamentloads(Geometry)"
        Public Property Fu_d() As Double
            Get
                Return _Fu_d
            End Get
            Set(ByVal Value As Double)
                _Fu_d = Value
            End Set
        End Property

        Public Property Fu_c() As Double
            Get
                Return _Fu_c
            End Get
            Set(ByVal Value As Double)
                _Fu_c = Value
            End Set
        End Property

        Public Property Fu_l() As Double
            Get
                Return _Fu_l
            End Get
            Set(ByVal Value As Double)
                _Fu_l = Value
            End Set
        End Property

        Public Property Fu_r() As Double
            Get
                Return _Fu_r
            End Get
            Set(ByVal Value As Double)
                _Fu_r = Value
            End Set
        End Property

        Public Property Fu_o() As Double
            Get
                Return _Fu_o
            End Get
            Set(ByVal Value As Double)
                _Fu_o = Value
            End Set
        End Property

        Public Property Fu_u() As Double
            Get
                Return _Fu_u
            End Get
            Set(ByVal Value As Double)
                _Fu_u = Value
            End Set
        End Property

        Public Property l_ja() As Integer
            Get
                Return _l_ja
            End Get
            Set(ByVal Value As Integer)
                _l_ja = Value
            End Set
        End Property

        Public Property r_ja() As Integer
            Get
                Return _r_ja
            End Get
            Set(ByVal Value As Integer)
                _r_ja = Value
            End Set
        End Property

        Public Property o_ja() As Integer
            Get
                Return _o_ja
            End Get
            Set(ByVal Value As Integer)
                _o_ja = Value
            End Set
        End Property


        Public Property u_ja() As Integer
            Get
                Return _u_ja
            End Get
            Set(ByVal Value As Integer)
                _u_ja = Value
            End Set
        End Property

        Public Property Fu_Beton() As String
            Get
                Return _Fu_Beton
            End Get
            Set(ByVal Value As String)
                _Fu_Beton = Value
            End Set
        End Property

        Public Property Wind() As Integer
            Get
                Return _Wind
            End Get
            Set(ByVal Value As Integer)
                _Wind = Value
                ' The order of assignment matters: setting WindLast and then Wind to anything but
                ' 1 leaves WindLast at 0. Set Wind first, then WindLast.
                If _Wind <> 1 Then
                    _WindLast = 0
                End If
            End Set
        End Property

        Public Property WindLast() As Double
            Get
                Return _WindLast
            End Get
            Set(ByVal Value As Double)
                _WindLast = Value
            End Set
        End Property

        Public Property EgGewicht() As Integer
            Get
                Return _EgGewicht
            End Get
            Set(ByVal Value As Integer)
                _EgGewicht = Value
            End Set
        End Property

        Public ReadOnly Property EGLoad() As Double
            Get
                Return _EGLoad
            End Get
        End Property

        Public Property Mon_Sav() As Double
            Get
                Return _Mon_Sav
            End Get
            Set(ByVal Value As Double)
                _Mon_Sav = Value
            End Set
        End Property
#End Region

#Region "               Endauflager"
        ' Endauflager
        Public Property End_Ng() As Double
            Get
                Return _End_Ng
            End Get
            Set(ByVal Value As Double)
                _End_Ng = Value
            End Set
        End Property

        Public Property End_Nq() As Double
            Get
                Return _End_Nq
            End Get
            Set(ByVal Value As Double)
                _End_Nq = Value
            End Set
        End Property

        Public Property End_Vxg() As Double
            Get
                Return _End_Vxg
            End Get
            Set(ByVal Value As Double)
                _End_Vxg = Value
            End Set
        End Property

        Public Property End_Vxq() As Double
            Get
                Return _End_Vxq
            End Get
            Set(ByVal Value As Double)
                _End_Vxq = Value
            End Set
        End Property

        Public Property End_Vyg() As Double
            Get
                Return _End_Vyg
            End Get
            Set(ByVal Value As Double)
                _End_Vyg = Value
            End Set
        End Property

        Public Property End_Vyq() As Double
            Get
                Return _End_Vyq
            End Get
            Set(ByVal Value As Double)
                _End_Vyq = Value
            End Set
        End Property

        Public Property End_Mxg() As Double
            Get
                Return _End_Mxg
            End Get
            Set(ByVal Value As Double)
                _End_Mxg = Value
            End Set
        End Property

        Public Property End_Mxq() As Double
            Get
                Return _End_Mxq
            End Get
            Set(ByVal Value As Double)
                _End_Mxq = Value
            End Set
        End Property

        Public Property End_Myg() As Double
            Get
                Return _End_Myg
            End Get
            Set(ByVal Value As Double)
                _End_Myg = Value
            End Set
        End Property

        Public Property End_Myq() As Double
            Get
                Return _End_Myq
            End Get
            Set(ByVal Value As Double)
                _End_Myq = Value
            End Set
        End Property
#End Region

#Region "               Geo_Bolzen"
        Public Property KoSta() As Integer
            Get
                Return _KoSta
            End Get
            Set(ByVal Value As Integer)
                _KoSta = Value
            End Set
        End Property

        Public Property Bolzen_Typ() As eBolzenTyp
            Get
                Return _Bolzen_Typ
            End Get
            Set(ByVal Value As eBolzenTyp)
                _Bolzen_Typ = Value
            End Set
        End Property

        Public Property Bolzen_Name() As String
            Get
                Return _Bolzen_Name
            End Get
            Set(ByVal Value As String)
                _Bolzen_Name = Value
            End Set
        End Property

        Public ReadOnly Property PrimaryBoltTyp() As String
            Get
                Return _PrimaryBoltTyp
            End Get
        End Property

        Public Property Bew_Zug() As Integer
            Get
                Return _Bew_Zug
            End Get
            Set(ByVal Value As Integer)
                _Bew_Zug = Value
            End Set
        End Property

        Public ReadOnly Property Bew_Zug_ds() As Integer
            Get
                Return _Bew_Zug_ds
            End Get
        End Property

        Public Property Bew_Quer() As Integer
            Get
                Return _Bew_Quer
            End Get
            Set(ByVal Value As Integer)
                _Bew_Quer = Value
            End Set
        End Property

        Public ReadOnly Property Bew_Quer_ds() As Integer
            Get
                Return _Bew_Quer_ds
            End Get
        End Property

        Public Property Bew_Typ() As Integer
            Get
                Return _Bew_Typ
            End Get
            Set(ByVal Value As Integer)
                _Bew_Typ = Value
            End Set
        End Property

        Public Property Art_Bef() As Integer
            Get
                Return _Art_Bef
            End Get
            Set(ByVal Value As Integer)
                _Art_Bef = Value
            End Set
        End Property

        Public Property Norm() As Data_Element.eNorm
            Get
                Return _Norm
            End Get
            Set(ByVal Value As Data_Element.eNorm)
                _Norm = Value
            End Set
        End Property

        Public Property Fuge() As Double
            Get
                Return _Fuge
            End Get
            Set(ByVal Value As Double)
                _Fuge = Value
            End Set
        End Property
#End Region


        Public ReadOnly Property SelectedBolt() As Selected_Bolt
            Get
                Return _SelectedBolt
            End Get
        End Property

        Public ReadOnly Property SelectedHCC_Caption() As String
            Get
                Return _SelectedHCC_Caption
            End Get
        End Property

        ''' <summary>
        ''' Counts match the two numbers written for each layout in ClassCalculation: for code 2, 2
        ''' × 3 = 6, and for code 7, 3 × 4 = 12. Code 9 returns 4 whatever CircleColumn_ReinCount
        ''' is. A code outside 1 to 9 falls through the Select and returns Integer's default 0.
        ''' </summary>
        Public ReadOnly Property SelectedBolt_Count() As Integer
            Get
                Select Case _Art_Bef
                    Case 1, 9
                        Return 4
                    Case 2, 3
                        Return 6
                    Case 4
                        Return 8
                    Case 5, 6
                        Return 2
                    Case 7, 8
                        Return 10
                End Select
            End Get
        End Property

        Public ReadOnly Property Ok() As Boolean
            Get
                Return _Ok
            End Get
        End Property
#Region "           Properties for Handbuch"
        Public Property UnCrackedConcrete() As Boolean
            Get
                Return _UnCrackedConcrete
            End Get
            Set(ByVal Value As Boolean)
                _UnCrackedConcrete = Value
            End Set
        End Property
        Public Property CharacteristicFactor() As Double
            Get
                Return _CharacteristicFactor
            End Get
            Set(ByVal Value As Double)
                _CharacteristicFactor = Value
                RaiseEvent TSF_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property CalWithDesignValues() As Boolean
            Get
                Return _CalWithDesignValues
            End Get
            Set(ByVal Value As Boolean)
                _CalWithDesignValues = Value
                RaiseEvent CalWithDesignValues_Changed(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>
        ''' The Get and Set use the byte that ClassCalculation writes as Value(10) of the concrete
        ''' line. Every assignment raises HCC_TELRARIA_Changed.
        ''' </summary>
        Public Property HCC_TELRARIA() As Byte
            Get
                Return _HCC_PEIKKO
            End Get
            Set(ByVal Value As Byte)
                _HCC_PEIKKO = Value
                RaiseEvent HCC_TELRARIA_Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property CalLinear() As Byte
            Get
                Return _CalLinear
            End Get
            Set(ByVal Value As Byte)
                _CalLinear = Value
                RaiseEvent CalLinear_Changed(Me, EventArgs.Empty)
            End Set
        End Property
#End Region

        Public ReadOnly Property MinAnchorFores() As CaptionValue
            Get
                Return _MinAnchorFores
            End Get
        End Property

        Public ReadOnly Property MaxAnchorFores() As CaptionValue
            Get
                Return _MaxAnchorFores
            End Get
        End Property
        Public Property CircleColumn_ReinCount() As Integer
            Get
                Return _CircleColumn_ReinCount
            End Get
            Set(ByVal Value As Integer)
                _CircleColumn_ReinCount = Value
            End Set
        End Property
        Public Property CircleColumn_StartAngle() As Single
            Get
                Return _CircleColumn_StartAngle
            End Get
            Set(ByVal Value As Single)
                _CircleColumn_StartAngle = Value
            End Set
        End Property

        Public Property deltaCover() As Single
            Get
                Return _deltaCover
            End Get
            Set(ByVal Value As Single)
                _deltaCover = Value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Bound to the shared Language object, so a language switch anywhere reloads the message
        ''' texts through SetLanguage.
        ''' </summary>
        Private WithEvents _Language As Language = Language.Obj
        ''' <summary>
        ''' Eleven slots, 0 to 10. Slot i holds resource key msgText_(i + 1). check_ab_ar uses slots
        ''' 0 to 5 as format strings, with {0} and {1} filled by a side or size name.
        ''' </summary>
        Private _msgText(10) As String
        Private Sub _Language_Changed( _
            ByVal Sender As Object, _
            ByVal e As System.EventArgs) _
            Handles _Language.Changed
            SetLanguage()
        End Sub

        ''' <summary>
        ''' Loads the "Calculation" resource group, copies the eleven message texts, then calls
        ''' Clear on the language object. This class keeps its own copies, so it no longer needs the
        ''' loaded group afterwards.
        ''' </summary>
        Private Sub SetLanguage()
            Dim i As Integer
            With _Language
                .Load("Calculation")
                For i = 0 To _msgText.GetUpperBound(0)
                    _msgText(i) = .GetString("msgText_" & (i + 1).ToString)
                Next
                .Clear()
            End With
        End Sub
#Region "Methods"
        ''' <summary>
        ''' The selection, the captions, the min/max forces, the Ok flag and the message list are
        ''' reset on every call. Tables and result collections are reset only when _DoClear is set.
        ''' </summary>
        Public Sub Clear()
            _SelectedBolt = Nothing
            _SelectedHCC_Caption = String.Empty
            _MinAnchorFores.Clear()
            _MaxAnchorFores.Clear()
            _Ok = False

            _msgList.Clear()
            If _DoClear Then
                ' After this reset DataLoadTable is Nothing. A caller must assign a new table
                ' before the next ClassCalculation, because that method reads DataLoadTable.Count
                ' right away.
                If Not _DataLoadTable Is Nothing Then
                    _DataLoadTable.Clear()
                    _DataLoadTable = Nothing
                End If
                _MontageLoadTable.Clear()

                _Status_MON.Clear()
                _Status_END.Clear()

                _Geometry_MON.Clear()
                _Geometry_END.Clear()

                RaiseEvent DoClear(Me, EventArgs.Empty)
                _DoClear = False
            End If
        End Sub
        ''' <summary>
        ''' Formats a number for the fixed-width input file. The result always uses a dot as decimal
        ''' separator and always has a decimal point. Values too long for a 10-column field are
        ''' switched to exponent form.
        ''' </summary>
        Public Function ToTex(ByVal Wert As Double, ByVal Nako As Integer) As String
            Dim Txt As String
            ' With Nako 0, CLng rounds half to even and Str adds a leading space for non-negative
            ' values. So 28800 becomes " 28800." and -250000 becomes "-250000.".
            If Nako <= 0 Then
                Txt = Str(CLng(Wert))
                Txt = Txt & "."
            Else
                ' With Nako 2, the pattern is "####0.00", so 1.4 gives "1.40". A comma from the
                ' current culture is replaced by a dot.
                Txt = StrDup(Nako, "0")
                Txt = "####0." & Txt
                Txt = Format(Wert, Txt)
                Txt = Replace(Txt, ",", ".")
            End If
            ' Anything over nine characters is reformatted with "E3". For example, " 12500000."
            ' (10 characters) goes through Val to "1.250E+007", and the replacements shorten it to
            ' "1.250E+7". Val reads the dot form correctly.
            If Len(Txt) > 9 Then
                Txt = Val(Txt).ToString("E3")
                Txt = Replace(Txt, ",", ".")
                Txt = Replace(Txt, "+00", "+")
                Txt = Replace(Txt, "-00", "-")
            End If

            ToTex = Txt
        End Function

        ''' <summary>
        ''' Returns one of three values for a column of height l_h, scaled by l_s0. With was = 0 it
        ''' returns self weight, with was = 1 a moment from WindLast, and with was = 2 a shear from
        ''' WindLast. Width l_a is used for a circular column when l_b is not above 0.01. With any
        ''' other was, the result is 0.
        ''' </summary>
        Public Function EgVM(ByVal l_h As Double, ByVal l_a As Double, ByVal l_b As Double, _
                ByVal l_s0 As Double, ByVal was As Integer, _
                ByVal xy As Integer) As Double
            Dim EG, VM As Double
            Dim Mx_Eg, My_Eg As Double
            Dim Mx_W, My_W As Double
            Dim vx_Eg, vy_Eg As Double
            Dim vx_W, vy_W As Double
            ' Mx_W is l_h²/2 × WindLast × l_s0 and My_W is l_h × WindLast × l_s0. Both are
            ' multiplied by a width below. For example, h = 3, WindLast = 0.5, s0 = 1.2 gives 2.7
            ' and 1.8.
            Mx_W = l_h ^ 2 / 2 * _WindLast * l_s0
            My_W = l_h * _WindLast * l_s0
            ' Rectangle: a × b × h × 25 × s0. For example, 0.4 × 0.4 × 3 × 25 × 1.2 = 14.4.
            ' Circle: a²π/4 × h × 25 × s0, so a = 0.4 with the same h and s0 gives about 11.31.
            If l_b > 0.01 Then
                EG = l_a * l_b * l_h * 25 * l_s0
            Else
                EG = l_a * l_a * Math.PI / 4 * l_h * 25 * l_s0
            End If
            Select Case was
                Case 0
                    VM = EG
                    _EGLoad = EG
                Case 1
                    ' For a rectangle, xy = 1 multiplies by l_a for the moment and by l_b for the
                    ' shear. Any other xy swaps the two widths. With the numbers above, was = 1
                    ' and xy = 1 give 2.7 × 0.4 = 1.08.
                    If l_b > 0.01 Then
                        If xy = 1 Then
                            VM = Mx_W * l_a
                        Else
                            VM = Mx_W * l_b
                        End If
                    End If
                    ' For a circle, l_a is always the width. If l_b is exactly 0.01, neither
                    ' branch matches and the result stays 0.
                    If l_b < 0.01 Then
                        VM = Mx_W * l_a
                    End If
                Case 2
                    If l_b > 0.01 Then
                        If xy = 1 Then
                            VM = My_W * l_b
                        Else
                            VM = My_W * l_a
                        End If
                    End If
                    If l_b < 0.01 Then
                        VM = My_W * l_a
                    End If
            End Select

            Return VM
        End Function

        ''' <summary>
        ''' Checks whether bolt size BName fits the column and foundation. Each failed check appends
        ''' a side token to _CheckMsgText and logs an error formatted from _msgText. It returns True
        ''' when no token was appended, and False on a failed library read. GetResult calls it for
        ''' the selected size.
        ''' </summary>
        Public Function check_ab_ar(ByVal BName As String) As Boolean
            Dim f_trag As Single = 10
            Dim f_r As Single = 10
            Dim p_t As Double
            Dim Treat As String
            Dim B, d_B, dr_B, l_B, g_min, r_0 As Double
            Dim rmax, smin As Double
            Dim l_Kolonne, d_Ba, b_Gr, b_Br, d_Bolzen, d_arm As Double
            Dim gn As Double

            Dim i, MSGnr, maxr As Integer
            ' Error count at entry. Both summary errors at the end and for a failed library read
            ' are passed this count as their first argument.
            MSGnr = _msgList.Errors.Count

            _CheckMsgText = ""
            ' Single-line If/Else: g_min is 50 for H and S up to size 30, and 60 otherwise, as the
            ' offset Rand of the coordinates in ClassCalculation.
            If _KoSta <= 2 And Not BName.EndsWith("39") Then g_min = 50 Else g_min = 60
            g_min = g_min + _deltaCover
            r_0 = 0
            ' Circular column: r_0 = a/2 − (a/2 − g_min)/√2 in the column's ×1000 units. For
            ' example, a = 0.5 with g_min = 50 gives 250 − 200/√2 ≈ 108.6. It replaces g_min as
            ' the edge allowance for the foundation checks and as the offset in the code 9 spacing
            ' check.
            If _Stu_b < 0.01 Then
                r_0 = (_Stu_a * 1000) / 2 - ((_Stu_a * 1000) / 2 - g_min) / Math.Sqrt(2)
            End If

            Try
                ' Records are fixed-width lines, with the name in the first 25 characters and
                ' 10-character fields after it. If no record matches, d_B, l_B, dr_B and B stay 0
                ' and the checks below run against zero sizes. A file that cannot be read fails.
                FileOpen(1, StartupPath & "dalnono.bib", OpenMode.Input)
                Do While EOF(1) = False
                    Input(1, Treat)
                    ' Matches the trimmed first 25 characters of each record against BName
                    ' exactly. d_B is read but not used by any later check. l_B is compared
                    ' against bolt spacings, dr_B against edge distances, and B against the bond
                    ' length.
                    If Treat.Substring(0, 25).Trim = BName Then
                        d_B = Convert.ToInt32(Val(Treat.Substring(25, 10).Trim))
                        l_B = Convert.ToInt32(Val(Treat.Substring(75, 10).Trim))
                        dr_B = Convert.ToInt32(Val(Treat.Substring(85, 10).Trim))
                        B = Convert.ToInt32(Val(Treat.Substring(35, 10).Trim))
                        Exit Do
                    End If

                Loop

            Catch a As Exception
                Treat = "Fehler"
                _msgList.SetError(MSGnr, String.Format(_msgText(0), "dalnono.bib"))
                Return False
            Finally
                FileClose(1)
            End Try

            'Abstand b/r und Rand a/r
            _possibleBondLength = _Fu_d * 1000 - _Fu_c
            ' A size that needs more length than is available counts as a failure only for the H
            ' and MH series. For S and MS it is a warning that does not change the return value.
            If B > _possibleBondLength Then
                If _Bolzen_Typ = eBolzenTyp.HAB_H Or _Bolzen_Typ = eBolzenTyp.HAB_MH Then
                    _CheckMsgText = _CheckMsgText & "d "
                    _msgList.SetError(_msgText(1))
                Else
                    _msgList.SetWarning(_msgText(1))
                End If
            End If

            ' For the edge checks, a circular column uses r_0 as the distance from the column face
            ' to the bolt, and a rectangular one uses g_min.
            If _Stu_b < 0.01 Then
                gn = r_0
            Else
                gn = g_min
            End If
            ' Each flagged side fails when the foundation distance plus gn is below dr_B. For
            ' example, Fu_l = 0.1 with gn = 50 gives 150, so a dr_B of 160 appends "a1".
            If _l_ja = 1 Then
                If _Fu_l * 1000 + gn < dr_B Then
                    _CheckMsgText = _CheckMsgText & "a1 "
                    _msgList.SetError(String.Format(_msgText(2), "a1"))
                End If
            End If
            If _r_ja = 1 Then
                If _Fu_r * 1000 + gn < dr_B Then
                    _CheckMsgText = _CheckMsgText & "a2 "
                    _msgList.SetError(String.Format(_msgText(2), "a2"))
                End If
            End If
            If _o_ja = 1 Then
                If _Fu_o * 1000 + gn < dr_B Then
                    _CheckMsgText = _CheckMsgText & "a3 "
                    _msgList.SetError(String.Format(_msgText(2), "a3"))
                End If
            End If
            If _u_ja = 1 Then
                If _Fu_u * 1000 + gn < dr_B Then
                    _CheckMsgText = _CheckMsgText & "a4 "
                    _msgList.SetError(String.Format(_msgText(2), "a4"))
                End If
            End If

            ' Clear spacing between bolts along a side is (width × 1000 − 2 × g_min) divided by
            ' the number of gaps for the layout. For example, code 2 with b = 0.5 and g_min = 50
            ' gives (500 − 100)/2 = 200 on side b, which must be at least l_B. Codes 5 and 6 check
            ' only the side that carries two bolts.
            Select Case _Art_Bef
                Case 1
                    If _Stu_a * 1000 - 2 * g_min < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                    If _Stu_b * 1000 - 2 * g_min < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                Case 2
                    If _Stu_a * 1000 - 2 * g_min < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                    If (_Stu_b * 1000 - 2 * g_min) / 2 < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                Case 3
                    If _Stu_b * 1000 - 2 * g_min < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                    If (_Stu_a * 1000 - 2 * g_min) / 2 < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                Case 4
                    If (_Stu_a * 1000 - 2 * g_min) / 2 < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                    If (_Stu_b * 1000 - 2 * g_min) / 2 < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                Case 5
                    If _Stu_b * 1000 - 2 * g_min < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                Case 6
                    If _Stu_a * 1000 - 2 * g_min < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                Case 7
                    If (_Stu_a * 1000 - 2 * g_min) / 2 < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                    If (_Stu_b * 1000 - 2 * g_min) / 3 < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                Case 8
                    If (_Stu_a * 1000 - 2 * g_min) / 3 < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If
                    If (_Stu_b * 1000 - 2 * g_min) / 2 < l_B Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(3), "b"))
                    End If
                Case 9
                    ' For the circle, the width minus twice r_0 is compared with l_B.
                    If _Stu_a * 1000 - 2 * (r_0) < l_B Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(3), "a"))
                    End If


            End Select

            ' Size data for the second group of checks. A name not listed here leaves all six
            ' values at 0. The checks below then compare only against f_trag, f_r or zero.
            Select Case BName
                Case "HAB H16", "HAB S16"
                    l_Kolonne = 112
                    d_Ba = 136
                    b_Gr = 88
                    b_Br = 78
                    d_Bolzen = 18
                    d_arm = 6
                Case "HAB H20", "HAB S20"
                    l_Kolonne = 117
                    d_Ba = 141
                    b_Gr = 95
                    b_Br = 82
                    d_Bolzen = 20
                    d_arm = 8
                Case "HAB H24", "HAB S24"
                    l_Kolonne = 123
                    d_Ba = 150
                    b_Gr = 106
                    b_Br = 94
                    d_Bolzen = 26
                    d_arm = 12
                Case "HAB H30", "HAB S30"
                    l_Kolonne = 150
                    d_Ba = 188
                    b_Gr = 119
                    b_Br = 129
                    d_Bolzen = 32
                    d_arm = 15
                Case "HAB H39", "HAB S39"
                    l_Kolonne = 195
                    d_Ba = 245
                    b_Gr = 157
                    b_Br = 156
                    d_Bolzen = 36
                    d_arm = 20
                Case "HAB MH30", "HAB MS30"
                    l_Kolonne = 173
                    d_Ba = 220
                    b_Gr = 134
                    b_Br = 140
                    d_Bolzen = 33
                    d_arm = 20
                Case "HAB MH36", "HAB MS36"
                    l_Kolonne = 195
                    d_Ba = 245
                    b_Gr = 157
                    b_Br = 155
                    d_Bolzen = 36
                    d_arm = 20
                Case "HAB MH39", "HAB MS39"
                    l_Kolonne = 209
                    d_Ba = 267
                    b_Gr = 172
                    b_Br = 165
                    d_Bolzen = 36
                    d_arm = 25
                Case "HAB MH45", "HAB MS45"
                    l_Kolonne = 246
                    d_Ba = 317
                    b_Gr = 207
                    b_Br = 190
                    d_Bolzen = 44.5
                    d_arm = 30
                Case "HAB MH52", "HAB MS52"
                    l_Kolonne = 280
                    d_Ba = 366
                    b_Gr = 232
                    b_Br = 221
                    d_Bolzen = 54
                    d_arm = 40
            End Select


            ' The column must hold two l_Kolonne plus f_trag across each side, after deltaCover is
            ' taken off both faces. For example, size 24 needs 2 × 123 + 10 = 256, so a = 0.3
            ' gives 300 and passes. A circular column checks only a.
            If _Stu_a * 1000 - 2 * _deltaCover < (2 * l_Kolonne + f_trag) Then
                _CheckMsgText = _CheckMsgText & "a "
                _msgList.SetError(String.Format(_msgText(4), "a", "k"))
            End If
            If _Stu_b > 0.01 Then
                If _Stu_b * 1000 - 2 * _deltaCover < (2 * l_Kolonne + f_trag) Then
                    _CheckMsgText = _CheckMsgText & "b "
                    _msgList.SetError(String.Format(_msgText(4), "b", "k"))
                End If
            End If

            ' Layouts with three or more bolts along a side also need room for two d_Ba plus f_r.
            ' The side with the middle rows also needs two b_Gr plus b_Br. Four-row sides (b in
            ' code 7, a in code 8) need two b_Br.
            Select Case _Art_Bef
                Case 2
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "D"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * b_Gr + b_Br) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "c + br/2"))
                    End If
                Case 3
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "D"))
                    End If
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * b_Gr + b_Br) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "c + br/2"))
                    End If
                Case 4
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "D"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "D"))
                    End If
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * b_Gr + b_Br) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "c + br/2"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * b_Gr + b_Br) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "c + br/2"))
                    End If
                Case 5
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "D"))
                    End If
                Case 6
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "D"))
                    End If
                Case 7
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "D"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "D"))
                    End If
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * b_Gr + b_Br) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "c + br/2"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * b_Gr + 2 * b_Br) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "c + br/2"))
                    End If
                Case 8
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "D"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "D"))
                    End If
                    If _Stu_b * 1000 - 2 * _deltaCover < (2 * b_Gr + b_Br) Then
                        _CheckMsgText = _CheckMsgText & "b "
                        _msgList.SetError(String.Format(_msgText(4), "b", "c + br/2"))
                    End If
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * b_Gr + 2 * b_Br) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "c + br/2"))
                    End If
                Case 9
                    If _Stu_a * 1000 - 2 * _deltaCover < (2 * d_Ba + f_r) Then
                        _CheckMsgText = _CheckMsgText & "a "
                        _msgList.SetError(String.Format(_msgText(4), "a", "D"))
                    End If
                    ' Largest bar count that fits on the bar circle. Each bar takes an angle of
                    ' 2·atan((b_Br + 2.2·d_arm)/(2·rmax)), and maxr is 2π divided by that angle,
                    ' truncated. For example, size 24 with a = 0.5 and no deltaCover gives rmax =
                    ' 224 and an angle of about 0.525, so maxr = Int(11.97) = 11.
                    rmax = _Stu_a * 1000 / 2 - d_Bolzen - _deltaCover
                    maxr = Int(2 * Math.PI / (2 * Math.Atan((b_Br + 2.2 * d_arm) / (2 * rmax))))
                    If CircleColumn_ReinCount > maxr Then
                        Me.msgList.SetError(String.Format(_msgText(5), "r"))
                    End If
            End Select
            ' Apart from a failed library read, the return value depends only on _CheckMsgText. A
            ' check fails the result only if it appends a token there. The bond-length warning and
            ' the reinforcement count error add messages without changing the return value.
            If _CheckMsgText.Length > 0 Then
                _msgList.SetError(MSGnr, String.Format(_msgText(0), _CheckMsgText))
            End If

            Return (_CheckMsgText.Length = 0)
        End Function
#End Region

#Region "Berechnungs Methoden"
        ''' <summary>
        ''' Writes the input file: the header once, then one block per size of the series, each with
        ''' material, bolt, layout, load, assembly-load and support records. It then runs the three
        ''' external programs and calls GetResult. DataLoadTable must hold at least one row; its
        ''' last row is the base of the assembly cases.
        ''' </summary>
        Protected Overrides Sub ClassCalculation()
            Dim i, j, k, m As Integer, Treat As String, Rand As Double, Auflager As String
            Dim g As Integer
            ' Slot 0 is never used. The header uses slots 1 to 13 and each size block reuses slots
            ' 14 to m, so only the last block's lines stay in the array after the loop.
            Dim Ausgabe_A(50 + _DataLoadTable.Count) As String
            Dim Value(11) As String
            Dim l, dx_Wert, hA_Wert As Double
            Dim Dx, hA As String
            Dim counter As Integer = 0
            Dim MinBolts As Integer = 0
            Dim MaxBolts As Integer = 5
            Dim ListCount As Integer = 0
            Dim EG As Double

            '************* Resultantenvorzeichen drehen ! ************
            For m = ListCount To _DataLoadTable.Count - 1
                _DataLoadTable(m).Mx = -_DataLoadTable(m).Mx
            Next

            'Kopfdaten übertragen
            Ausgabe_A(1) = _Position
            Ausgabe_A(2) = Str(_Anzahl)
            Ausgabe_A(3) = _PosText03
            Ausgabe_A(4) = _PosText04
            Ausgabe_A(5) = _PosText05
            Ausgabe_A(6) = _PosText06
            Ausgabe_A(7) = _PosText07
            Ausgabe_A(8) = _PosText08
            Ausgabe_A(9) = _PosText09
            Ausgabe_A(10) = _PosText10
            Ausgabe_A(11) = _PosText11
            Ausgabe_A(12) = _PosText12
            Ausgabe_A(13) = _PosText13

            'Beginn der Ausgabe in die Datei ("Start.dat" open input)
            Try
                ' Output mode truncates the file, so each run starts a new input. Each size block
                ' later appends to it. Exceptions while writing are caught and ignored.
                FileOpen(1, StartupPath & "input", OpenMode.Output)
                For i = 1 To 13
                    PrintLine(1, Ausgabe_A(i))
                Next

            Catch
            Finally
                FileClose(1)
            End Try


            '********************************************************************************************
            ' Bolzenliste Direkt bis eGewinde

            _PrimaryBoltTyp = _Bolzen_Name
            ' One pass per size. The series comes from Bolzen_Typ, and l gets a length per size
            ' that is used only in the last line of the block (Fuge + l/2).
            For i = 1 To MaxBolts

                Select Case _Bolzen_Typ
                    Case eBolzenTyp.HAB_H
                        Select Case i
                            Case 1
                                _Bolzen_Name = "HAB H16"
                                l = 15
                            Case 2
                                _Bolzen_Name = "HAB H20"
                                l = 20
                            Case 3
                                _Bolzen_Name = "HAB H24"
                                l = 25
                            Case 4
                                _Bolzen_Name = "HAB H30"
                                l = 35
                            Case 5
                                _Bolzen_Name = "HAB H39"
                                l = 45
                        End Select

                    Case eBolzenTyp.HAB_S
                        Select Case i
                            Case 1
                                _Bolzen_Name = "HAB S16"
                                l = 15
                            Case 2
                                _Bolzen_Name = "HAB S20"
                                l = 20
                            Case 3
                                _Bolzen_Name = "HAB S24"
                                l = 25
                            Case 4
                                _Bolzen_Name = "HAB S30"
                                l = 35
                            Case 5
                                _Bolzen_Name = "HAB S39"
                                l = 45
                        End Select

                    Case eBolzenTyp.HAB_MH
                        Select Case i
                            ' In the MH and MS series, passes 1 and 2 choose the same size, so the
                            ' file holds that block twice.
                            Case 1, 2
                                _Bolzen_Name = "HAB MH36"
                                l = 50
                            Case 3
                                _Bolzen_Name = "HAB MH39"
                                l = 55
                            Case 4
                                _Bolzen_Name = "HAB MH45"
                                l = 60
                            Case 5
                                _Bolzen_Name = "HAB MH52"
                                l = 70
                        End Select

                    Case eBolzenTyp.HAB_MS
                        Select Case i
                            Case 1, 2
                                _Bolzen_Name = "HAB MS36"
                                l = 50
                            Case 3
                                _Bolzen_Name = "HAB MS39"
                                l = 55
                            Case 4
                                _Bolzen_Name = "HAB MS45"
                                l = 60
                            Case 5
                                _Bolzen_Name = "HAB MS52"
                                l = 70
                        End Select

                End Select

                ' Section marker lines. Str(1) is " 1", and PadLeft(5) makes it "    1".
                Ausgabe_A(14) = Str(1).PadLeft(5)

                ' KoSta 1 or 3 appends "2" after the padded 25-character name, and 2 or 4 appends
                ' "1". Any other KoSta leaves slot 15 as the previous pass left it.
                If KoSta = 1 Or KoSta = 3 Then Ausgabe_A(15) = _Bolzen_Name.PadRight(25) & "2"
                If KoSta = 2 Or KoSta = 4 Then Ausgabe_A(15) = _Bolzen_Name.PadRight(25) & "1"
                Ausgabe_A(16) = Str(2).PadLeft(5)

                ' Only these seven grade strings set the two foundation values. The column grade
                ' below sets a single value from the same list.
                Select Case _Fu_Beton
                    Case "C20/25"
                        Value(0) = ToTex(28800, 0)
                        Value(1) = ToTex(25, 0)
                    Case "C25/30"
                        Value(0) = ToTex(30500, 0)
                        Value(1) = ToTex(30, 0)
                    Case "C30/37"
                        Value(0) = ToTex(31900, 0)
                        Value(1) = ToTex(37, 0)
                    Case "C35/45"
                        Value(0) = ToTex(33300, 0)
                        Value(1) = ToTex(45, 0)
                    Case "C40/50"
                        Value(0) = ToTex(34500, 0)
                        Value(1) = ToTex(50, 0)
                    Case "C45/55"
                        Value(0) = ToTex(35700, 0)
                        Value(1) = ToTex(55, 0)
                    Case "C50/60"
                        Value(0) = ToTex(36800, 0)
                        Value(1) = ToTex(60, 0)
                End Select

                ' Maps the reinforcement indexes to diameters and keeps them in the _ds fields.
                ' For example, Bew_Quer 3 gives "12." and 12.
                Select Case _Bew_Zug
                    Case 0 : Value(2) = "0." : _Bew_Zug_ds = 0
                    Case 1 : Value(2) = "12." : _Bew_Zug_ds = 12
                    Case 2 : Value(2) = "14." : _Bew_Zug_ds = 14
                    Case 3 : Value(2) = "16." : _Bew_Zug_ds = 16
                End Select

                Select Case _Bew_Quer
                    Case 0 : Value(3) = "0." : _Bew_Quer_ds = 0
                    Case 1 : Value(3) = "8." : _Bew_Quer_ds = 8
                    Case 2 : Value(3) = "10." : _Bew_Quer_ds = 10
                    Case 3 : Value(3) = "12." : _Bew_Quer_ds = 12
                    Case 4 : Value(3) = "14." : _Bew_Quer_ds = 14
                    Case 5 : Value(3) = "16." : _Bew_Quer_ds = 16
                End Select

                Select Case _Stu_Beton
                    Case "C20/25"
                        Value(4) = ToTex(25, 0)
                    Case "C25/30"
                        Value(4) = ToTex(30, 0)
                    Case "C30/37"
                        Value(4) = ToTex(37, 0)
                    Case "C35/45"
                        Value(4) = ToTex(45, 0)
                    Case "C40/50"
                        Value(4) = ToTex(50, 0)
                    Case "C45/55"
                        Value(4) = ToTex(55, 0)
                    Case "C50/60"
                        Value(4) = ToTex(60, 0)
                End Select

                If _UnCrackedConcrete = True Then
                    Value(5) = "1"
                Else
                    Value(5) = "0"
                End If

                Value(6) = "0"

                Select Case _Bew_Typ
                    Case 0
                        Value(7) = "0"
                    Case 1
                        Value(7) = "1"
                    Case 2
                        Value(7) = "2"
                End Select
                Value(8) = "0."
                If _CalWithDesignValues = True Then
                    Value(9) = "1"
                Else
                    Value(9) = "0"
                End If

                Value(10) = _HCC_PEIKKO.ToString
                Value(11) = _CalLinear.ToString

                ' Fixed layout, 90 characters: five 10-wide fields, three 5-wide, one 10-wide,
                ' then three 5-wide.
                Ausgabe_A(17) = Value(0).PadLeft(10) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10) & Value(5).PadLeft(5) + Value(6).PadLeft(5) + Value(7).PadLeft(5) + Value(8).PadLeft(10) & Value(9).PadLeft(5) + Value(10).PadLeft(5) + Value(11).PadLeft(5)

                For j = 0 To 11
                    Value(j) = ""
                Next

                Value(0) = "1"

                Value(1) = "0"
                ' Value(1) becomes "1" if any flagged side has a foundation distance under 0.15.
                ' Otherwise it stays "0".
                If _l_ja = 1 And _Fu_l < 0.15 Then Value(1) = "1"
                If _r_ja = 1 And _Fu_r < 0.15 Then Value(1) = "1"
                If _o_ja = 1 And _Fu_o < 0.15 Then Value(1) = "1"
                If _u_ja = 1 And _Fu_u < 0.15 Then Value(1) = "1"

                Value(2) = "0."
                Value(3) = "0."
                Value(4) = "0."

                Ausgabe_A(18) = Value(0).PadLeft(5) + Value(1).PadLeft(5) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10)

                For j = 0 To 11
                    Value(j) = ""
                Next

                ' First library read for this size: five values from columns 125 to 174, plus Dx
                ' and hA from the fields at 35 and 45. The field at 35 is the one check_ab_ar
                ' reads as B. If no record matches, Dx and hA keep the previous pass's values.
                g = 0
                counter = 0
                Try
                    FileOpen(1, StartupPath & "dalnono.bib", OpenMode.Input)
                    While EOF(1) = False
                        Input(1, Treat)
                        Auflager = Treat.Substring(0, 25).Trim
                        If Auflager = _Bolzen_Name And g = 0 Then
                            g = 1
                            counter = Convert.ToInt32(Treat.Substring(25, 10).Trim)
                            j = Convert.ToInt32(Treat.Substring(235, 5).Trim)
                            Value(0) = Treat.Substring(125, 10).Trim
                            Value(1) = Treat.Substring(135, 10).Trim
                            Value(2) = Treat.Substring(145, 10).Trim
                            Value(3) = Treat.Substring(155, 10).Trim
                            Value(4) = Treat.Substring(165, 10).Trim
                            dx_Wert = Val(Treat.Substring(35, 10).Trim)
                            hA_Wert = Val(Treat.Substring(45, 10).Trim)
                            Dx = ToTex(dx_Wert, 1).Trim
                            hA = ToTex(Val(Treat.Substring(45, 10).Trim), 1)
                            Exit While
                        End If
                    End While

                Catch a As Exception
                    Treat = "Fehler"
                Finally
                    FileClose(1)
                End Try

                Value(5) = "1."

                ' The norm code is 1 for DIN and 2 for either EC2 variant. Any other value leaves
                ' Value(6) empty. The same mapping is repeated in the last line of the block.
                Select Case _Norm
                    Case Data_Element.eNorm.DIN
                        Value(6) = "1"
                    Case Data_Element.eNorm.EC2_ITA, Data_Element.eNorm.EC2_GER
                        Value(6) = "2"
                End Select

                Ausgabe_A(19) = Value(0).PadLeft(10) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10) & Value(5).PadLeft(10) + Value(6).PadLeft(5)

                For j = 0 To 11
                    Value(j) = ""
                Next

                Ausgabe_A(20) = Str(3).PadLeft(5)
                Ausgabe_A(21) = ToTex(210000, 0).PadLeft(10)
                ' The first value of this line is the same for every series. The other two depend
                ' on the series: H and S share one pair, MH and MS another.
                Select Case _Bolzen_Typ
                    Case eBolzenTyp.HAB_H, eBolzenTyp.HAB_S
                        Ausgabe_A(21) &= ToTex(500, 0).PadLeft(10)
                        Ausgabe_A(21) &= ToTex(525, 0).PadLeft(10)
                    Case eBolzenTyp.HAB_MH, eBolzenTyp.HAB_MS
                        Ausgabe_A(21) &= ToTex(640, 0).PadLeft(10)
                        Ausgabe_A(21) &= ToTex(640, 0).PadLeft(10)
                End Select

                Ausgabe_A(22) = Str(5).PadLeft(5)
                Ausgabe_A(23) = ToTex(_Stu_a * 1000, 0).PadLeft(10) & ToTex(_Stu_b * 1000, 0).PadLeft(10)

                Ausgabe_A(24) = Str(6).PadLeft(5)

                ' Rows and columns of the bolt grid for each layout. Their product equals
                ' SelectedBolt_Count. Code 9 writes the bar count and 0.
                If _Art_Bef = 1 Then Ausgabe_A(25) = "2".PadLeft(5) & "2".PadLeft(5)
                If _Art_Bef = 2 Then Ausgabe_A(25) = "2".PadLeft(5) & "3".PadLeft(5)
                If _Art_Bef = 3 Then Ausgabe_A(25) = "3".PadLeft(5) & "2".PadLeft(5)
                If _Art_Bef = 4 Then Ausgabe_A(25) = "3".PadLeft(5) & "3".PadLeft(5)
                If _Art_Bef = 5 Then Ausgabe_A(25) = "1".PadLeft(5) & "2".PadLeft(5)
                If _Art_Bef = 6 Then Ausgabe_A(25) = "2".PadLeft(5) & "1".PadLeft(5)
                If _Art_Bef = 7 Then Ausgabe_A(25) = "3".PadLeft(5) & "4".PadLeft(5)
                If _Art_Bef = 8 Then Ausgabe_A(25) = "4".PadLeft(5) & "3".PadLeft(5)
                If _Art_Bef = 9 Then Ausgabe_A(25) = _CircleColumn_ReinCount.ToString.PadLeft(5) & "0".PadLeft(5)

                ' Second library read for the same size. It also updates _Fuge from the 9
                ' characters at column 240. The four values from columns 95, 105, 115 and 215 are
                ' multiplied by 1000 and written without decimals. For example, 0.025 is written
                ' as " 25.".
                g = 0
                counter = 0
                Try
                    FileOpen(1, StartupPath & "dalnono.bib", OpenMode.Input)
                    While EOF(1) = False
                        Input(1, Treat)
                        Auflager = Treat.Substring(0, 25).Trim
                        If Auflager = _Bolzen_Name And g = 0 Then
                            g = 1
                            counter = Convert.ToInt32(Treat.Substring(25, 10).Trim)
                            j = Convert.ToInt32(Treat.Substring(235, 5).Trim)
                            _Fuge = Val(Treat.Substring(240, 9))
                            Value(0) = Treat.Substring(55, 10).Trim
                            Value(1) = Treat.Substring(65, 10).Trim
                            Value(2) = Treat.Substring(185, 10).Trim
                            Value(3) = Treat.Substring(195, 10).Trim
                            Value(4) = Treat.Substring(235, 5).Trim
                            Value(5) = Treat.Substring(25, 10).Trim
                            Value(6) = Treat.Substring(95, 10).Trim
                            Value(6) = ToTex(Val(Value(6)) * 1000, 0).Trim
                            Value(7) = Treat.Substring(105, 10).Trim
                            Value(7) = ToTex(Val(Value(7)) * 1000, 0).Trim
                            Value(8) = Treat.Substring(115, 10).Trim
                            Value(8) = ToTex(Val(Value(8)) * 1000, 0).Trim
                            Value(9) = Treat.Substring(215, 10).Trim
                            Value(9) = ToTex(Val(Value(9)) * 1000, 0).Trim
                            Exit While
                        End If
                    End While

                Catch a As Exception
                    Treat = "Fehler"
                Finally
                    FileClose(1)
                End Try

                Ausgabe_A(26) = Value(0).PadLeft(10) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(5)
                Ausgabe_A(27) = Value(5).PadLeft(5)
                Ausgabe_A(28) = Value(6).PadLeft(10) & Value(7).PadLeft(10) & Value(8).PadLeft(10) & Value(9).PadLeft(10)

                For j = 0 To 11
                    Value(j) = ""
                Next

                ' As g_min in check_ab_ar, this offset depends on the size: the fifth size always
                ' gets 60, plus deltaCover.
                If _KoSta <= 2 And i < 5 Then Rand = 50 Else Rand = 60
                Rand = Rand + _deltaCover
                ' One coordinate line per bolt, with Rand as the offset from each face. For
                ' example, a = b = 0.4 and Rand = 50 give (50,50), (350,50), (50,350), (350,350),
                ' each written like "50.0". m is left at the next free slot for the load group.
                If _Art_Bef = 1 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(31) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(32) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 33
                End If

                '****Öffnungsart 2****
                If _Art_Bef = 2 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(31) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(32) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(33) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(34) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 35
                End If

                '****Öffnungsart 3****
                If _Art_Bef = 3 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(31) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(32) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(33) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(34) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 35
                End If

                '****Öffnungsart 4****
                If _Art_Bef = 4 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(31) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(32) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(33) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(34) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(35) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(36) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 37
                End If

                '****Öffnungsart 5****
                If _Art_Bef = 5 Then
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 31
                End If

                '****Öffnungsart 6****
                If _Art_Bef = 6 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 31
                End If

                '****Öffnungsart 7****
                If _Art_Bef = 7 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(31) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand + ((_Stu_b * 1000) - 2 * Rand) / 3, 1).Trim
                    Ausgabe_A(32) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand + ((_Stu_b * 1000) - 2 * Rand) / 3, 1).Trim
                    Ausgabe_A(33) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand + ((_Stu_b * 1000) - 2 * Rand) / 3 * 2, 1).Trim
                    Ausgabe_A(34) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand + ((_Stu_b * 1000) - 2 * Rand) / 3 * 2, 1).Trim
                    Ausgabe_A(35) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(36) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a / 2) * 1000, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(37) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(38) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 39
                End If

                '****Öffnungsart 8****
                If _Art_Bef = 8 Then
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand + ((_Stu_a * 1000) - 2 * Rand) / 3, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(30) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand + ((_Stu_a * 1000) - 2 * Rand) / 3 * 2, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(31) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex(Rand, 1).Trim
                    Ausgabe_A(32) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(33) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b / 2) * 1000, 1).Trim
                    Ausgabe_A(34) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(35) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand + ((_Stu_a * 1000) - 2 * Rand) / 3, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(36) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex(Rand + ((_Stu_a * 1000) - 2 * Rand) / 3 * 2, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(37) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    Value(0) = ToTex((_Stu_a * 1000) - Rand, 1).Trim
                    Value(1) = ToTex((_Stu_b * 1000) - Rand, 1).Trim
                    Ausgabe_A(38) = Value(0).PadLeft(10) & Value(1).PadLeft(10)
                    m = 39
                End If

                '****Öffnungsart 9****
                If _Art_Bef = 9 Then
                    Value(0) = ToTex((_Stu_a * 1000) - 2 * Rand, 1).Trim
                    Value(1) = ToTex((_CircleColumn_StartAngle * Math.PI) / 180, 5).Trim
                    Ausgabe_A(29) = Value(0).PadLeft(10) & Value(1).ToString.PadLeft(10)
                    m = 30
                End If
                '****Lastgruppe****
                Ausgabe_A(m) = Str(7).PadLeft(5)

                ' Writes every table row except the last, and at most 50 rows. The last row is
                ' kept as the base of the two assembly cases.
                For k = 0 To System.Math.Min(_DataLoadTable.Count - 2, 49)
                    m = m + 1
                    Value(0) = "1"
                    ' The axial force is negated and scaled by 1000, moments by 1000 × 1000, and
                    ' shears by 1000. Mx already carries the negated sign from the start of the
                    ' method.
                    Value(1) = ToTex(_DataLoadTable(k).N * -1000, 0)
                    Value(2) = ToTex(_DataLoadTable(k).Mx * 1000 * 1000, 0).Trim
                    Value(3) = ToTex(_DataLoadTable(k).My * 1000 * 1000, 0).Trim
                    Value(4) = ToTex(_DataLoadTable(k).Vx * 1000, 0)
                    Value(5) = ToTex(_DataLoadTable(k).Vy * 1000, 0)
                    Value(6) = "0."
                    Value(7) = "0."
                    Value(8) = ToTex(_CharacteristicFactor, 2)
                    Ausgabe_A(m) = Value(0).PadLeft(5) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10) & Value(5).PadLeft(10) & Value(6).PadLeft(10) & Value(7).PadLeft(10) & Value(8).PadLeft(10)

                    For j = 0 To 11
                        Value(j) = ""
                    Next


                Next

                'Montagelasten anfügen
                Dim BetFak, Windfak As Double
                ' Creates the two assembly LoadCase entries on first use. Later passes overwrite
                ' them with the same values.
                If _MontageLoadTable.Count < 1 Then _MontageLoadTable.Add(New LoadCase)
                With _MontageLoadTable(0)
                    'Montagelastfall wird in Differenz gerechnet EG & WindX1
                    m = m + 1
                    'EG Differenz = EG gesamt x cf x Windfaktor - Extreme Last, weil das Komb_F mit EG x cf 
                    '               immer mitgenommen wird, darum entfernen,um richtigen EG zu bekommen.

                    If _Wind = 1 Then
                        Windfak = 1 'EG x cf
                    Else
                        Windfak = 0 'EG x cf
                    End If
                    If _EgGewicht = 1 Then
                        BetFak = 1 'Beton x cf
                    Else
                        BetFak = 0 'Beton x cf
                    End If

                    ' k is reused here as the index of the last load row, so the table must not be
                    ' empty.
                    k = _DataLoadTable.Count - 1

                    Value(0) = "2"
                    ' Caption text: Mon_Sav with two decimals, a middle dot (character 183),
                    ' "(EG+Wx)", then the digit 1 with one decimal and a quoted Z. With Mon_Sav =
                    ' 1.35 and a dot as decimal separator this reads 1.35·(EG+Wx)+1.0·"Z".
                    .Commend = String.Format("{0}{3}(EG+Wx)+{1}{3}{2}Z{2}", _Mon_Sav.ToString("N2"), (1).ToString("N1"), Convert.ToChar(34).ToString, Convert.ToChar(183).ToString)
                    ' Self weight (zero unless EgGewicht is 1) minus the last row's N. Unlike the
                    ' rows above, it is written ×1000 without negation.
                    .N = (EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 0, 0) * BetFak) - _DataLoadTable(k).N
                    Value(1) = ToTex(((EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 0, 0) * BetFak) - _DataLoadTable(k).N) * 1000, 0)
                    .Mx = _DataLoadTable(k).Mx
                    Value(2) = ToTex(_DataLoadTable(k).Mx * 1000 * 1000, 0).Trim
                    ' The X case adds wind to My (was 1, xy 2, so the width is b for a rectangle)
                    ' and to Vx (was 2, xy 1, also b). Mx and Vy are copied from the last row.
                    .My = EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 1, 2) * Windfak + _DataLoadTable(k).My
                    Value(3) = ToTex((EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 1, 2) * Windfak + _DataLoadTable(k).My) * 1000 * 1000, 0).Trim
                    .Vx = EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 2, 1) * Windfak + _DataLoadTable(k).Vx
                    Value(4) = ToTex((EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 2, 1) * Windfak + _DataLoadTable(k).Vx) * 1000, 0)
                    .Vy = _DataLoadTable(k).Vy
                    Value(5) = ToTex(_DataLoadTable(k).Vy * 1000, 0)
                    Value(6) = "0."
                    Value(7) = "0."
                    Value(8) = ToTex(_CharacteristicFactor, 2)
                    Ausgabe_A(m) = Value(0).PadLeft(5) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10) & Value(5).PadLeft(10) & Value(6).PadLeft(10) & Value(7).PadLeft(10) & Value(8).PadLeft(10)

                    For j = 0 To 11
                        Value(j) = ""
                    Next
                End With

                If _MontageLoadTable.Count < 2 Then _MontageLoadTable.Add(New LoadCase)
                With _MontageLoadTable(1)
                    'Montagelastfall wird in Differenz gerechnet EG & WindY1
                    m = m + 1

                    Value(0) = "2"
                    .Commend = String.Format("{0}{3}(EG+Wy)+{1}{3}{2}Z{2}", _Mon_Sav.ToString("N2"), (1).ToString("N1"), Convert.ToChar(34).ToString, Convert.ToChar(183).ToString)
                    .N = (EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 0, 0) * BetFak) - _DataLoadTable(k).N
                    Value(1) = ToTex(((EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 0, 0) * BetFak) - _DataLoadTable(k).N) * 1000, 0)
                    ' The Y case adds wind to Mx and Vy, using width a for a rectangle, and copies
                    ' My and Vx.
                    .Mx = EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 1, 1) * Windfak + _DataLoadTable(k).Mx
                    Value(2) = ToTex((EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 1, 1) * Windfak + _DataLoadTable(k).Mx) * 1000 * 1000, 0).Trim
                    .My = _DataLoadTable(k).My
                    Value(3) = ToTex(_DataLoadTable(k).My * 1000 * 1000, 0).Trim
                    .Vx = _DataLoadTable(k).Vx
                    Value(4) = ToTex(_DataLoadTable(k).Vx * 1000, 0)
                    .Vy = EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 2, 2) * Windfak + _DataLoadTable(k).Vy
                    Value(5) = ToTex((EgVM(_Stu_h, _Stu_a, _Stu_b, _Mon_Sav, 2, 2) * Windfak + _DataLoadTable(k).Vy) * 1000, 0)
                    Value(6) = "0."
                    Value(7) = "0."
                    Value(8) = ToTex(_CharacteristicFactor, 2)
                    Ausgabe_A(m) = Value(0).PadLeft(5) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10) & Value(5).PadLeft(10) & Value(6).PadLeft(10) & Value(7).PadLeft(10) & Value(8).PadLeft(10)

                    For j = 0 To 11
                        Value(j) = ""
                    Next
                End With
                '****Konstruktionsarmierung****
                m = m + 1
                Ausgabe_A(m) = ""

                '**** Konstruktionsregeln ****
                m = m + 1
                ' "1" when any side is flagged, "2" when none is.
                If _l_ja = 1 Or _r_ja = 1 Or _o_ja = 1 Or _u_ja = 1 Then Ausgabe_A(m) = "1".PadLeft(5) Else Ausgabe_A(m) = "2".PadLeft(5)

                m = m + 1
                Ausgabe_A(m) = Str(8).PadLeft(5)

                '**** Auflagerliste ****
                m = m + 1
                Ausgabe_A(m) = Str(12).PadLeft(5)

                ' Support line, with distances in the order left, right, u, o. For codes up to 8,
                ' each distance is the foundation distance plus Rand, the bolt offset from the
                ' column face.
                m = m + 1
                If _Art_Bef < 9 Then
                    If _l_ja = 1 Then Value(0) = ToTex((_Fu_l * 1000) + Rand, 1).Trim Else Value(0) = "1.0E+04"
                    If _r_ja = 1 Then Value(1) = ToTex((_Fu_r * 1000) + Rand, 1).Trim Else Value(1) = "1.0E+04"
                    If _u_ja = 1 Then Value(2) = ToTex((_Fu_u * 1000) + Rand, 1).Trim Else Value(2) = "1.0E+04"
                    If _o_ja = 1 Then Value(3) = ToTex((_Fu_o * 1000) + Rand, 1).Trim Else Value(3) = "1.0E+04"
                    ' With bolts on the centre line (code 5 along a, code 6 along b), the two
                    ' sides across that line measure to the column centre instead.
                    If _Art_Bef = 5 Then
                        If _l_ja = 1 Then Value(0) = ToTex((_Fu_l * 1000) + ((_Stu_a * 1000) / 2), 1).Trim Else Value(0) = "1.0E+04"
                        If _r_ja = 1 Then Value(1) = ToTex((_Fu_r * 1000) + ((_Stu_a * 1000) / 2), 1).Trim Else Value(1) = "1.0E+04"
                    End If
                    If _Art_Bef = 6 Then
                        If _u_ja = 1 Then Value(2) = ToTex((_Fu_u * 1000) + ((_Stu_b * 1000) / 2), 1).Trim Else Value(2) = "1.0E+04"
                        If _o_ja = 1 Then Value(3) = ToTex((_Fu_o * 1000) + ((_Stu_b * 1000) / 2), 1).Trim Else Value(3) = "1.0E+04"
                    End If
                Else
                    Dim MinPoint As PointF = New PointF(0, 0)
                    Dim MaxPoint As PointF = New PointF(0, 0)
                    ' The bar positions on the circle give the extremes in x and y. Min and max
                    ' start at 0, so MinPoint stays at or below 0 and MaxPoint at or above 0.
                    Dim r As Double = (_Stu_a * 1000) / 2 - Rand
                    Dim Winkel As Double = 360 / _CircleColumn_ReinCount
                    Dim Startwink As Double
                    Dim X, Y As Double
                    ' j runs from 0 to ReinCount. j = 0 gives the angle one step before the start,
                    ' which is the same as the last bar modulo 360°. For example, 4 bars from 45°
                    ' give x = ±141.4 for r = 200.
                    For j = 0 To _CircleColumn_ReinCount
                        Startwink = ((_CircleColumn_StartAngle + (Winkel * (j - 1))) * Math.PI) / 180
                        X = r * Math.Cos(Startwink)
                        Y = r * Math.Sin(Startwink)
                        MaxPoint.X = Math.Max(MaxPoint.X, X)
                        MaxPoint.Y = Math.Max(MaxPoint.Y, Y)
                        MinPoint.X = Math.Min(MinPoint.X, X)
                        MinPoint.Y = Math.Min(MinPoint.Y, Y)
                    Next
                    ' Distance from each foundation edge to the outermost bar: the foundation
                    ' distance plus the radius, corrected by the extreme position. For example,
                    ' Fu_l = 0.3 with a = 0.5 and MinPoint.X = −141.4 gives 550 − 141.4 = 408.6.
                    If _l_ja = 1 Then Value(0) = ToTex((_Fu_l + _Stu_a / 2) * 1000 + MinPoint.X, 1).Trim Else Value(0) = "1.0E+04"
                    If _r_ja = 1 Then Value(1) = ToTex((_Fu_r + _Stu_a / 2) * 1000 - MaxPoint.X, 1).Trim Else Value(1) = "1.0E+04"
                    If _u_ja = 1 Then Value(2) = ToTex((_Fu_u + _Stu_a / 2) * 1000 + MinPoint.Y, 1).Trim Else Value(2) = "1.0E+04"
                    If _o_ja = 1 Then Value(3) = ToTex((_Fu_o + _Stu_a / 2) * 1000 - MaxPoint.Y, 1).Trim Else Value(3) = "1.0E+04"
                End If

                Value(4) = Dx
                Value(5) = ToTex(_Fu_d * 1000, 1).Trim
                Value(6) = hA
                Value(7) = "0."

                Ausgabe_A(m) = Value(0).PadLeft(10) & Value(1).PadLeft(10) & Value(2).PadLeft(10) & Value(3).PadLeft(10) & Value(4).PadLeft(10) & Value(5).PadLeft(10) & Value(6).PadLeft(10) & Value(7).PadLeft(10)
                For j = 0 To 11
                    Value(j) = ""
                Next

                '**** Immer ok ****
                m = m + 1
                ' _Fuge comes from the second library read and l from the size choice. For
                ' example, _Fuge = 30 with l = 20 gives "40.0".
                Value(0) = ToTex(_Fuge + (l / 2), 1).Trim
                Select Case _Norm
                    Case Data_Element.eNorm.DIN : Value(1) = "1"
                    Case Data_Element.eNorm.EC2_ITA, Data_Element.eNorm.EC2_GER : Value(1) = "2"
                End Select
                Ausgabe_A(m) = Value(0).PadLeft(10) & Value(1).PadLeft(5)


                '******* Ausgabe auf Datei "Start.dat" dblw ********
                Try
                    FileOpen(1, StartupPath & "input", OpenMode.Append)
                    For j = 14 To m
                        PrintLine(1, Ausgabe_A(j))
                    Next

                    If i = MaxBolts Then
                        PrintLine(1, Str(1).PadLeft(5))
                        PrintLine(1, " ")
                        PrintLine(1, " ")
                    End If

                Catch
                Finally
                    FileClose(1)
                End Try

            Next

            ' Sets the current directory to StartupPath so the external programs start with the
            ' data files in their working directory.
            If System.IO.Directory.GetCurrentDirectory & "\" <> StartupPath Then
                System.IO.Directory.SetCurrentDirectory(StartupPath)
            End If
            ' Runs each program in turn and waits up to 100000 ms for each to finish. A failed
            ' start is ignored, and GetResult then works with whatever files are present.
            Try
                'Programmaufruf Hinzufügen auch zum wiederholten male
                Shell(StartupPath & "dblw-bp.exe", AppWinStyle.MinimizedFocus, True, 100000)
            Catch
            End Try
            Try
                'Montagelast
                Shell(StartupPath & "dblw-mon.exe", AppWinStyle.MinimizedFocus, True, 100000)
            Catch
            End Try
            Try
                'EndZustand
                Shell(StartupPath & "dblw-end.exe", AppWinStyle.MinimizedFocus, True, 100000)
            Catch
            End Try
            ' GetResult fills the results, and _DoClear = True makes the next Clear a full reset.
            GetResult()
            _DoClear = True
            _msgList.Update()
        End Sub

#Region "       Result"
        ''' <summary>
        ''' Loads the six output files. If both status sums hold, it picks the governing size and,
        ''' for each state, its governing load case and failure mode. It then runs check_ab_ar and
        ''' fills the caption and anchor-force range. Otherwise it logs error 1003.
        ''' </summary>
        Private Sub GetResult()
            _Status_MON.Load(StartupPath & "status-mon")
            _Status_END.Load(StartupPath & "status-end")

            _Geometry_MON.Load(StartupPath & "Geom_mon")
            _Geometry_END.Load(StartupPath & "Geom_end")

            _OutResult_MON.Load(StartupPath & "Out_mon")
            _OutResult_END.Load(StartupPath & "Out_end")

            ' Any collection with fewer than five entries logs warning 2001. Evaluation still goes
            ' on with what was loaded.
            If _Status_MON.Count < 5 _
                    Or _Status_END.Count < 5 _
                    Or _Geometry_MON.Count < 5 _
                    Or _Geometry_END.Count < 5 _
                    Or _OutResult_MON.Count < 5 _
                    Or _OutResult_END.Count < 5 _
                    Then
                _msgList.SetWarning(2001)
            End If

            If _Status_MON.SumStatus And _Status_END.SumStatus Then
                Dim i As Integer
                ' Ok depends only on the two status sums. A failed check_ab_ar adds errors but
                ' leaves Ok True.
                _Ok = True
                _SelectedBolt = New Selected_Bolt
                ' Takes the greater of the two SelectBolt values as the selected caption.
                If _Status_MON.SelectBolt > _Status_END.SelectBolt Then
                    _SelectedBolt.Caption = _Status_MON.SelectBolt
                Else
                    _SelectedBolt.Caption = _Status_END.SelectBolt
                End If

                ' Finds the index of the selected size in the final-state results and uses the
                ' same index for all six collections.
                For i = 0 To _OutResult_END.Count - 1

                    If _SelectedBolt.Caption = _OutResult_END(i).Caption Then
                        Dim Val As Double
                        Dim FailureMode As Integer

                        With _SelectedBolt.MONTAGE
                            Val = 0
                            FailureMode = 0
                            .Definitive_LoadCase = 0
                            .Geometry = _Geometry_MON(i)
                            .Status = _Status_MON(i)
                            .Result = _OutResult_MON(i)

                            Dim j, m As Integer
                            ' Scans every load case and the 12 failure modes. The largest status
                            ' value picks the governing load case and mode, and only a strictly
                            ' greater value replaces it, so ties keep the first. If no value is
                            ' above 0, load case 0 and mode 0 remain.
                            For j = 0 To .Status.Count - 1
                                For m = 0 To 11
                                    If .Status(j)(m) > Val Then
                                        Val = .Status(j)(m)
                                        FailureMode = m
                                        .Definitive_LoadCase = j
                                    End If
                                    ' Each mode whose value is above 0.01 in any load case is
                                    ' added to FailureList once.
                                    If .Status(j)(m) > 0.01 And Not .FailureList.Contains(CType(m, eFailureMode)) Then _
                                        .FailureList.Add(CType(m, eFailureMode))
                                Next
                            Next
                            If .Definitive_LoadCase >= 0 Then
                                .Geometry_LoadCase = .Geometry(.Definitive_LoadCase)
                                .Status_LoadCase = .Status(.Definitive_LoadCase)
                                .Result_LoadCase = .Result(.Definitive_LoadCase)
                                .Definitive_FailureMode = CType(FailureMode, eFailureMode)
                            End If
                        End With
                        With _SelectedBolt.END_CONDITION
                            Val = 0
                            FailureMode = 0
                            .Definitive_LoadCase = 0
                            .Geometry = _Geometry_END(i)
                            .Status = _Status_END(i)
                            .Result = _OutResult_END(i)


                            Dim j, m As Integer
                            For j = 0 To .Status.Count - 1
                                For m = 0 To 11
                                    If .Status(j)(m) > Val Then
                                        Val = .Status(j)(m)
                                        FailureMode = m
                                        .Definitive_LoadCase = j
                                    End If
                                    If .Status(j)(m) > 0.01 And Not .FailureList.Contains(CType(m, eFailureMode)) Then _
                                        .FailureList.Add(CType(m, eFailureMode))
                                Next
                            Next
                            If .Definitive_LoadCase >= 0 Then
                                .Geometry_LoadCase = .Geometry(.Definitive_LoadCase)
                                .Status_LoadCase = .Status(.Definitive_LoadCase)
                                .Result_LoadCase = .Result(.Definitive_LoadCase)
                                .Definitive_FailureMode = CType(FailureMode, eFailureMode)
                            End If
                        End With
                        Exit For
                    End If
                Next

                ' For the H and MH series with Bew_Zug 0, if neither state fails by steel,
                ' information 3001 is logged, but only when check_ab_ar passed.
                If Me.check_ab_ar(_SelectedBolt.Caption) Then
                    If (_Bolzen_Typ = eBolzenTyp.HAB_H Or _Bolzen_Typ = eBolzenTyp.HAB_MH) _
                            And _Bew_Zug = 0 _
                            And _SelectedBolt.MONTAGE.Definitive_FailureMode <> eFailureMode.Steel_Failure _
                            And _SelectedBolt.END_CONDITION.Definitive_FailureMode <> eFailureMode.Steel_Failure Then
                        _msgList.SetInformation(3001)
                    End If
                End If
                GetHCCTyp()
                GetMinMaxAnchorForces()
            Else
                _msgList.SetError(1003)
            End If

        End Sub
        ''' <summary>
        ''' Uses the last two characters of the selected caption. A caption with an "M" anywhere
        ''' gets the "HCC M" prefix, so a caption ending in M45 gives "HCC M45" and one ending in
        ''' H24 gives "HCC 24".
        ''' </summary>
        Private Sub GetHCCTyp()
            If _SelectedBolt.Caption.IndexOf("M") >= 0 Then
                _SelectedHCC_Caption = "HCC M" & _SelectedBolt.Caption.Substring(_SelectedBolt.Caption.Length - 2)
            Else
                _SelectedHCC_Caption = "HCC " & _SelectedBolt.Caption.Substring(_SelectedBolt.Caption.Length - 2)
            End If
        End Sub

        ''' <summary>
        ''' Starts both extremes at the first assembly anchor force ("M 1"). It then scans all
        ''' assembly and then all final-state forces with strict comparisons, so the earliest
        ''' occurrence keeps the caption. Any exception stops the scan and leaves the values found
        ''' so far.
        ''' </summary>
        Private Sub GetMinMaxAnchorForces()
            Try
                _MinAnchorFores.Value = _SelectedBolt.MONTAGE.Geometry(0).AnchorForce(0)
                _MinAnchorFores.Caption = "M 1"
                _MaxAnchorFores.Value = _MinAnchorFores.Value
                _MaxAnchorFores.Caption = _MinAnchorFores.Caption
                Dim i, j, m, n As Integer
                For i = 0 To _SelectedBolt.MONTAGE.Geometry.Count - 1
                    For j = 0 To _SelectedBolt.MONTAGE.Geometry(i).AnchorForce.Count - 1
                        If _SelectedBolt.MONTAGE.Geometry(i).AnchorForce(j) < _MinAnchorFores.Value Then
                            _MinAnchorFores.Value = _SelectedBolt.MONTAGE.Geometry(i).AnchorForce(j)
                            _MinAnchorFores.Caption = "M " & (i + 1).ToString
                        End If
                        If _SelectedBolt.MONTAGE.Geometry(i).AnchorForce(j) > _MaxAnchorFores.Value Then
                            _MaxAnchorFores.Value = _SelectedBolt.MONTAGE.Geometry(i).AnchorForce(j)
                            _MaxAnchorFores.Caption = "M " & (i + 1).ToString
                        End If
                    Next
                Next
                For m = 0 To _SelectedBolt.END_CONDITION.Geometry.Count - 1
                    For n = 0 To _SelectedBolt.END_CONDITION.Geometry(m).AnchorForce.Count - 1
                        If _SelectedBolt.END_CONDITION.Geometry(m).AnchorForce(n) < _MinAnchorFores.Value Then
                            _MinAnchorFores.Value = _SelectedBolt.END_CONDITION.Geometry(m).AnchorForce(n)
                            _MinAnchorFores.Caption = "E " + (m + 1).ToString
                        End If
                        If _SelectedBolt.END_CONDITION.Geometry(m).AnchorForce(n) > _MaxAnchorFores.Value Then
                            _MaxAnchorFores.Value = _SelectedBolt.END_CONDITION.Geometry(m).AnchorForce(n)
                            _MaxAnchorFores.Caption = "E " + (m + 1).ToString
                        End If
                    Next
                Next
            Catch ex As Exception

            End Try
        End Sub
#End Region
#End Region

    End Class
End Namespace
