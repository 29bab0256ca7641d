' Flattens a structure tree of positions into a parts list with one row per position that has a
' selected bolt, then totals those rows per bolt caption and per HCC caption. Status reads a text
' file into a three-level tree (Status, Bolt_Status, LoadCase_Status) and rolls pass/fail up it,
' from single load-case values to one choice of bolt. Selected_Bolt and Selected_Bolt_Results hold
' per-bolt result objects for two conditions. ClipboardTable moves tab-separated text between a
' TextBox, a DataGrid and the clipboard.
Imports System.Data
Imports HDFrame.Language

Namespace HCC
''' <summary>
''' Owns a DataSet of three tables built in the constructor; Init fills them and Dispose releases
''' the DataSet.
''' </summary>
Public Class PartsList
    Implements IDisposable

    Private _Ds As New System.Data.DataSet

    Private _SelectTyp As eSelectTyp = eSelectTyp.HAB_HCC

    Public ReadOnly Property Ds() As DataSet
        Get
            Ds = _Ds
        End Get
    End Property

    Public Property SelectTyp() As eSelectTyp
        Get
            SelectTyp = _SelectTyp
        End Get
        Set(ByVal Value As eSelectTyp)
            _SelectTyp = Value
        End Set
    End Property

    Public Enum eSelectTyp
        HAB_HCC
        HAB
        HCC
    End Enum

    Public Sub New()

        ' Aufbauen der Tabellen 

        _Ds.Tables.Clear()

        ' The column names here are the ones Init filters and sums on, so renaming one means
        ' changing the filter strings too.
        With _Ds.Tables.Add("Positions")

            .Columns.Add("Pos", System.Type.GetType("System.String"))
            .Columns.Add("Anz", System.Type.GetType("System.Int32"))
            .Columns.Add("HABTyp", System.Type.GetType("System.String"))
            .Columns.Add("HCCTyp", System.Type.GetType("System.String"))
            .Columns.Add("Count", System.Type.GetType("System.Int32"))
            .Columns.Add("Sum", System.Type.GetType("System.Int32"))

        End With

        ' Sum is a computed column, so it updates itself from Anz and Count and is never written
        ' by AddRow; for example Anz 3 and Count 4 give Sum 12.
        _Ds.Tables("Positions").Columns("Sum").Expression = "Anz * Count"

        ' Sum_HAB and Sum_HCC hold one row per caption that occurs in Positions, written only by
        ' Init.
        With _Ds.Tables.Add("Sum_HAB")

            .Columns.Add("Count", System.Type.GetType("System.Int32"))
            .Columns.Add("HABTyp", System.Type.GetType("System.String"))

        End With

        With _Ds.Tables.Add("Sum_HCC")

            .Columns.Add("Count", System.Type.GetType("System.Int32"))
            .Columns.Add("HCCTyp", System.Type.GetType("System.String"))

        End With

    End Sub


    ''' <summary>
    ''' Walks the tree depth-first: components recurse into their children in list order, positions
    ''' add a row, and any other element type adds nothing.
    ''' </summary>
    Private Sub AddRow(ByVal Element As HDFrame.Data.StructureElement)

        Dim newRow As System.Data.DataRow
        Dim El As Data_Element

        If TypeOf Element Is HDFrame.Data.StructureComponent Then


            Dim SC As HDFrame.Data.StructureComponent = CType(Element, HDFrame.Data.StructureComponent)

            For Each SE As HDFrame.Data.StructureElement In SC.List
                AddRow(SE)
            Next SE

        ElseIf TypeOf Element Is HDFrame.Data.StructurePosition Then

            ' A StructurePosition is cast to Data_Element, so every position in the tree must be a
            ' Data_Element or the cast throws.
            El = CType(Element, Data_Element)

            ' Positions with no selected bolt (count zero or less) are left out of the parts list
            ' and so out of both totals.
            If El.SelectedBolt_Count > 0 Then

                newRow = _Ds.Tables("Positions").NewRow()

                newRow("Pos") = El.Position
                newRow("Anz") = El.Anzahl
                newRow("HABTyp") = El.SelectedBolt_Caption
                newRow("HCCTyp") = El.SelectedHCC_Caption
                newRow("Count") = El.SelectedBolt_Count

                _Ds.Tables("Positions").Rows.Add(newRow)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds all three tables from scratch, so calling it again with new data replaces rather
    ''' than duplicates rows.
    ''' </summary>
    Public Sub Init(ByVal DataList As SolutionData)
        Dim i As Integer

        ' Clear removes rows but keeps the columns and the Sum expression built in the
        ' constructor.
        For i = 0 To _Ds.Tables.Count - 1
            _Ds.Tables(i).Clear()
        Next

        ' Positions must be filled before the totals below, since they are computed by selecting
        ' from it.
        AddRow(DataList.RootComponent)

        Dim Selectfilter As String
        Dim SelectValue As String

        Dim newRowHAB As System.Data.DataRow
        Dim newRowHCC As System.Data.DataRow
        Dim Sum As Integer

        Dim Rows As DataRow()
        Dim k As Integer, l As Integer, m As Integer, n As Integer

        ' Only these twenty captions are totalled; a position whose HABTyp matches none of them
        ' stays in Positions but gets no Sum_HAB row.
        For n = 0 To 19
            Select Case n
                Case 0
                    SelectValue = "HAB H16"
                Case 1
                    SelectValue = "HAB H20"
                Case 2
                    SelectValue = "HAB H24"
                Case 3
                    SelectValue = "HAB H30"
                Case 4
                    SelectValue = "HAB H39"
                Case 5
                    SelectValue = "HAB S16"
                Case 6
                    SelectValue = "HAB S20"
                Case 7
                    SelectValue = "HAB S24"
                Case 8
                    SelectValue = "HAB S30"
                Case 9
                    SelectValue = "HAB S39"
                Case 10
                    SelectValue = "HAB MH30"
                Case 11
                    SelectValue = "HAB MH36"
                Case 12
                    SelectValue = "HAB MH39"
                Case 13
                    SelectValue = "HAB MH45"
                Case 14
                    SelectValue = "HAB MH52"
                Case 15
                    SelectValue = "HAB MS30"
                Case 16
                    SelectValue = "HAB MS36"
                Case 17
                    SelectValue = "HAB MS39"
                Case 18
                    SelectValue = "HAB MS45"
                Case 19
                    SelectValue = "HAB MS52"
            End Select

            ' The caption is placed inside single quotes of a DataTable filter expression, so it
            ' must not itself contain a quote.
            Selectfilter = String.Format("HABTyp = '{0}'", SelectValue)

            Rows = _Ds.Tables("Positions").Select(Selectfilter)

            ' A caption with no matching positions gets no row, so Sum_HAB lists only captions
            ' actually used, in the order of the cases above.
            If Rows.Length > 0 Then

                Sum = 0

                For l = 0 To Rows.Length - 1
                    Sum += CType(Rows(l)("Sum"), Integer)
                Next

                newRowHAB = _Ds.Tables("Sum_HAB").NewRow()

                newRowHAB("Count") = Sum.ToString
                newRowHAB("HABTyp") = SelectValue

                _Ds.Tables("Sum_HAB").Rows.Add(newRowHAB)

            End If

        Next

        ' Same totalling as above for the ten HCC captions; for example two matching rows with Sum
        ' 12 and 6 give one Sum_HCC row with Count 18.
        For m = 0 To 9
            Select Case m
                Case 0
                    SelectValue = "HCC 16"
                Case 1
                    SelectValue = "HCC 20"
                Case 2
                    SelectValue = "HCC 24"
                Case 3
                    SelectValue = "HCC 30"
                Case 4
                    SelectValue = "HCC 39"
                Case 5
                    SelectValue = "HCC M30"
                Case 6
                    SelectValue = "HCC M36"
                Case 7
                    SelectValue = "HCC M39"
                Case 8
                    SelectValue = "HCC M45"
                Case 9
                    SelectValue = "HCC M52"
            End Select

            Selectfilter = String.Format("HCCTyp = '{0}'", SelectValue)

            Rows = _Ds.Tables("Positions").Select(Selectfilter)

            If Rows.Length > 0 Then

                Sum = 0

                For k = 0 To Rows.Length - 1
                    Sum += CType(Rows(k)("Sum"), Integer)
                Next

                newRowHCC = _Ds.Tables("Sum_HCC").NewRow()

                newRowHCC("Count") = Sum.ToString
                newRowHCC("HCCTyp") = SelectValue

                _Ds.Tables("Sum_HCC").Rows.Add(newRowHCC)
            End If

        Next

    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose

        _Ds.Dispose()

    End Sub
End Class


''' <summary>
''' Keeps one caption and two result sets, MONTAGE and END_CONDITION.
''' </summary>
Public Class Selected_Bolt

    Dim _Caption As String
    ''' <summary>
    ''' Both result objects are created with the instance and exposed read-only, so callers fill
    ''' them in place rather than replacing them.
    ''' </summary>
    Dim _Mon As New Selected_Bolt_Results
    Dim _End As New Selected_Bolt_Results

    Public Sub New()
        _Caption = String.Empty
    End Sub

    Public Property Caption() As String
        Get
            Caption = _Caption
        End Get
        Set(ByVal Value As String)
            _Caption = Value
        End Set
    End Property

    Public ReadOnly Property MONTAGE() As Selected_Bolt_Results
        Get
            MONTAGE = _Mon
        End Get
    End Property
    Public ReadOnly Property END_CONDITION() As Selected_Bolt_Results
        Get
            END_CONDITION = _End
        End Get
    End Property

End Class

''' <summary>
''' Plain holder of bolt and load-case results; only the failure list is created up front, the other
''' objects stay Nothing until set.
''' </summary>
Public Class Selected_Bolt_Results

    Private _Geometrie As Bolt_Geometry
    Private _Status As Bolt_Status
    Private _Result As Bolt_OutResult
    Private _LoadCase_Geometrie As LoadCase_Geometry
    Private _LoadCase_Status As LoadCase_Status
    Private _LoadCase_Result As LoadCase_OutResult
    Private _DefinitiveFailureMode As eFailureMode = eFailureMode.NONE
    Private _FailureList As New ArrayList
    ''' <summary>
    ''' Starts at -1 and at failure mode NONE until a caller sets a definitive load case and mode.
    ''' </summary>
    Private _DefinitiveLoadCase As Integer = -1

    Public Property Geometry() As Bolt_Geometry
        Get
            Geometry = _Geometrie
        End Get
        Set(ByVal Value As Bolt_Geometry)
            _Geometrie = Value
        End Set
    End Property

    Public Property Status() As Bolt_Status
        Get
            Status = _Status
        End Get
        Set(ByVal Value As Bolt_Status)
            _Status = Value
        End Set
    End Property

    Public Property Result() As Bolt_OutResult
        Get
            Result = _Result
        End Get
        Set(ByVal Value As Bolt_OutResult)
            _Result = Value
        End Set
    End Property

    Public Property Geometry_LoadCase() As LoadCase_Geometry
        Get
            Geometry_LoadCase = _LoadCase_Geometrie
        End Get
        Set(ByVal Value As LoadCase_Geometry)
            _LoadCase_Geometrie = Value
        End Set
    End Property

    Public Property Status_LoadCase() As LoadCase_Status
        Get
            Status_LoadCase = _LoadCase_Status
        End Get
        Set(ByVal Value As LoadCase_Status)
            _LoadCase_Status = Value
        End Set
    End Property

    Public Property Result_LoadCase() As LoadCase_OutResult
        Get
            Result_LoadCase = _LoadCase_Result
        End Get
        Set(ByVal Value As LoadCase_OutResult)
            _LoadCase_Result = Value
        End Set
    End Property


    Public Property Definitive_FailureMode() As eFailureMode
        Get
            Definitive_FailureMode = _DefinitiveFailureMode
        End Get
        Set(ByVal Value As eFailureMode)
            _DefinitiveFailureMode = Value
        End Set
    End Property

    Public ReadOnly Property FailureList() As ArrayList
        Get
            FailureList = _FailureList
        End Get
    End Property


    Public Property Definitive_LoadCase() As Integer
        Get
            Definitive_LoadCase = _DefinitiveLoadCase
        End Get
        Set(ByVal Value As Integer)
            _DefinitiveLoadCase = Value
        End Set
    End Property
End Class

Public Class LoadCase_Status

    ''' <summary>
    ''' Declared with upper bound 12, so there are 13 slots, indices 0 to 12; the indexer throws for
    ''' any other index.
    ''' </summary>
    Dim _Status(12) As Integer
    Dim _SumStatus As Boolean
    Dim _ConcreteSection As Boolean = True

    Public Sub New()

    End Sub

    Public ReadOnly Property SumStatus() As Boolean
        Get
            SumStatus = _SumStatus
        End Get
    End Property

    Default Public Property Status(ByVal Index As Integer) As Integer
        Get
            Return _Status(Index)
        End Get
        Set(ByVal Value As Integer)
            _Status(Index) = Value
        End Set
    End Property

    Public Property ConcreteSection() As Boolean
        Get
            ConcreteSection = _ConcreteSection
        End Get
        Set(ByVal Value As Boolean)
            _ConcreteSection = Value
        End Set
    End Property

    ''' <summary>
    ''' Passes only if each of slots 0 to 11 is at most 100 and the concrete section is accepted;
    ''' slot 12 is stored but not checked here. For example a value of 101 in slot 3 fails, 100
    ''' passes.
    ''' </summary>
    Friend Sub GetSumStatus()

        _SumStatus = True

        For i As Integer = 0 To 11
            If _Status(i) > 100 Then
                _SumStatus = False
                Exit For
            End If
        Next

        ' A rejected concrete section fails the load case even when every value is within range.
        If _ConcreteSection = False Then _SumStatus = False

    End Sub

End Class

''' <summary>
''' Collection of LoadCase_Status objects for one bolt caption, with a rolled-up pass flag.
''' </summary>
Public Class Bolt_Status
    Inherits CollectionBase

    Dim _Caption As String = String.Empty
    Dim _SumStatus As Boolean

    Public Sub New()

    End Sub

    Public ReadOnly Property SumStatus() As Boolean
        Get
            SumStatus = _SumStatus
        End Get
    End Property

    Public Property Caption() As String
        Get
            Caption = _Caption
        End Get
        Set(ByVal Value As String)
            _Caption = Value
        End Set
    End Property


    Default Public Property Item(ByVal index As Integer) As LoadCase_Status
        Get
            Return CType(List.Item(index), LoadCase_Status)
        End Get
        Set(ByVal Value As LoadCase_Status)
            List.Item(index) = Value
        End Set
    End Property


    Public Sub Add(ByVal objLoadCase_Status As HCC.LoadCase_Status)

        List.Add(CType(objLoadCase_Status, LoadCase_Status))

    End Sub

    Friend Sub GetSumStatus()

        ' An empty bolt counts as failed.
        If List.Count = 0 Then _SumStatus = False : Exit Sub

        _SumStatus = True

        ' The loop does not stop at the first failure, so every load case has its own SumStatus
        ' recomputed; the bolt passes only if all of them pass.
        For i As Integer = 0 To List.Count - 1

            CType(Item(i), LoadCase_Status).GetSumStatus()

            If CType(Item(i), LoadCase_Status).SumStatus = False Then

                _SumStatus = False

            End If

        Next

    End Sub

End Class

''' <summary>
''' Top of the status tree: holds one Bolt_Status per bolt read by Load and decides which bolt is
''' chosen.
''' </summary>
Public Class Status
    Inherits CollectionBase
    Public Event Change(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' "AUTO" (compared case-insensitively) means the first passing bolt is chosen; any other value
    ''' names the bolt the user wants.
    ''' </summary>
    Private _SelectBolt As String = "AUTO"
    Private _SumStatus As Boolean
    Private _MinBolt As String = String.Empty

    Public ReadOnly Property SumStatus() As Boolean
        Get
            SumStatus = _SumStatus
        End Get
    End Property

    Public Property SelectBolt() As String
        Get
            SelectBolt = _SelectBolt
        End Get
        Set(ByVal Value As String)
            _SelectBolt = Value
        End Set
    End Property

    Public ReadOnly Property MinBolt() As String
        Get
            MinBolt = _MinBolt
        End Get
    End Property

    Default Public Property Item(ByVal index As Integer) As Bolt_Status
        Get
            Return CType(List.Item(index), Bolt_Status)
        End Get
        Set(ByVal Value As Bolt_Status)
            List.Item(index) = Value
        End Set
    End Property


    Public Sub Add(ByVal objBolt_Status As HCC.Bolt_Status)

        List.Add(CType(objBolt_Status, Bolt_Status))

    End Sub

    ''' <summary>
    ''' Recomputes every bolt first, then sets SumStatus and MinBolt from the bolts in list order,
    ''' so file order decides which bolt counts as the smallest passing one.
    ''' </summary>
    Private Sub GetSumStatus()

        Dim i As Integer, j As Integer, k As Integer

        For i = 0 To List.Count - 1

            CType(Item(i), Bolt_Status).GetSumStatus()

        Next

        _SumStatus = False
        _MinBolt = String.Empty

        If _SelectBolt.ToUpper = "AUTO" Then

            For k = 0 To List.Count - 1

                If CType(Item(k), Bolt_Status).SumStatus = True Then
                    _SumStatus = True
                    _MinBolt = CType(Item(k), Bolt_Status).Caption
                    ' In AUTO mode the found caption replaces SelectBolt, so later evaluations
                    ' treat that bolt as an explicit choice rather than searching again.
                    _SelectBolt = CType(Item(k), Bolt_Status).Caption
                    Exit Sub
                End If

            Next

        Else

            ' An explicit choice passes only if a bolt with the same caption, ignoring case,
            ' passes; MinBolt then stays empty.
            For j = 0 To List.Count - 1

                If CType(Item(j), Bolt_Status).SumStatus = True And CType(Item(j), Bolt_Status).Caption.ToUpper = _SelectBolt.ToUpper Then
                    _SumStatus = True
                    Exit Sub
                End If

            Next

            ' When the chosen bolt fails or is absent, SumStatus stays False and MinBolt offers
            ' the first passing bolt instead, or stays empty if none passes.
            For k = 0 To List.Count - 1

                If CType(Item(k), Bolt_Status).SumStatus = True Then
                    _MinBolt = CType(Item(k), Bolt_Status).Caption
                    Exit For
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Reads the status file, rebuilds the tree, evaluates it and then raises Change.
    ''' </summary>
    Public Sub Load(ByVal FileName As String)

        ' The list is cleared first, so a missing file leaves it empty and failed. In that case
        ' GetSumStatus and Change are not run.
        Me.Clear()

        If System.IO.File.Exists(FileName) = False Then _SumStatus = False : Exit Sub

        Dim pFile As System.IO.StreamReader
        Dim Bolt_Status As Bolt_Status
        Dim LoadCase_Status As LoadCase_Status
        Dim LoadCase_nr As Integer
        Dim LineString As String
        Dim SingleLine As String
        ' The Finally below closes the reader even when parsing throws, so the file is not left
        ' open.
        pFile = New System.IO.StreamReader(FileName, System.Text.Encoding.Default)
        Try

        Do

            LineString = pFile.ReadLine

            If LineString Is Nothing Then Exit Do

            ' An empty line ends the read, so lines after a blank separator are ignored.
            If LineString.Length = 0 Then Exit Do

            ' The first character sets the line kind: "H" starts a new bolt, "X" starts a new load
            ' case in the current bolt, and anything else is a value line for the current load
            ' case.
            Select Case LineString.Substring(0, 1)

                Case "H"
                    Bolt_Status = New Bolt_Status
                    ' The caption is the first ten characters, trimmed, so an "H" line must be at
                    ' least ten characters long.
                    Bolt_Status.Caption = LineString.Substring(0, 10).Trim
                    Add(Bolt_Status)
                Case "X"
                    LoadCase_Status = New LoadCase_Status
                    Bolt_Status.Add(LoadCase_Status)
                Case Else
                    SingleLine = LineString.Trim
                    ' A line of only spaces also ends the read.
                    If SingleLine.Length = 0 Then Exit Do
                    Try

                        ' The number before the first space, minus one, is the slot index; a line
                        ' without a space or with text there throws and the inner Catch skips that
                        ' line.
                        LoadCase_nr = Convert.ToInt32(SingleLine.Substring(0, SingleLine.IndexOf(" "c))) - 1

                        If LoadCase_nr >= 0 Then
                            ' A first token above 13 means the number and value ran together; the
                            ' line is then read as two fixed five-character fields, e.g. "
                            ' 312345" gives slot 2 with value 12345.
                            If LoadCase_nr > 12 Then
                                LoadCase_nr = Convert.ToInt32(LineString.Substring(0, 5)) - 1
                                LoadCase_Status.Status(LoadCase_nr) = Convert.ToInt32(LineString.Substring(5, 5))
                            Else
                                ' Otherwise the value is the next space-separated token, e.g. "3
                                ' 85" gives slot 2 with value 85.
                                SingleLine = SingleLine.Substring(SingleLine.IndexOf(" "c)).Trim
                                LoadCase_Status.Status(LoadCase_nr) = Convert.ToInt32(SingleLine.Split(" "c)(0))
                            End If
                        ElseIf LoadCase_nr = -1 Then
                            ' Number 0 marks the concrete-section line: the text after '=' is
                            ' trimmed and accepted only if it equals "JA" ignoring case.
                            SingleLine = CType(SingleLine.Substring(SingleLine.IndexOf("="c) + 1), String).Trim
                            LoadCase_Status.ConcreteSection = SingleLine.ToUpper = "JA"
                        End If

                    Catch
                    End Try

            End Select

        Loop

        Finally
            pFile.Close()
        End Try

        ' Evaluation and the Change event come only after the whole file is read, so listeners see
        ' the finished tree.
        GetSumStatus()

        RaiseEvent Change(Me, EventArgs.Empty)

    End Sub

    Private Sub CheckSection()

        Dim FileName As String = String.Concat([Global].StartupPath, "")

        If System.IO.File.Exists(FileName) = False Then Exit Sub

        Dim LineString As String
        Dim pFile As System.IO.StreamReader

        pFile = New System.IO.StreamReader(FileName, System.Text.Encoding.Default)

        Do

            LineString = pFile.ReadLine

            If LineString Is Nothing Then Exit Do

        Loop

    End Sub

End Class

''' <summary>
''' Collection of string arrays, one per row of split text.
''' </summary>
<Serializable()> _
Public Class StringArrayList
    Inherits CollectionBase

    Public Sub Add(ByVal objStringArray() As String)

        List.Add(objStringArray)

    End Sub

    Public Sub Insert(ByVal Index As Integer, ByVal Obj() As String)

        List.Insert(Index, Obj)

    End Sub

    ''' <summary>
    ''' An index out of range is ignored instead of throwing.
    ''' </summary>
    Public Sub Remove(ByVal Index As Integer)

        Try
            List.RemoveAt(Index)
        Catch
        End Try

    End Sub

    Default Public Property Item(ByVal index As Integer) As String()
        Get
            Return CType(List.Item(index), String())
        End Get
        Set(ByVal Value As String())
            List.Item(index) = Value
        End Set
    End Property
End Class

''' <summary>
''' Bridges a TextBox holding tab-separated text and a DataGrid, in both directions.
''' </summary>
Public Class ClipboardTable

    Private _TextBox As TextBox
    Private _DataGrid As DataGrid
    ''' <summary>
    ''' Character code 9 is the tab used to split cells.
    ''' </summary>
    Private _SplitChar As Char = Convert.ToChar(9)
    Private _ErrorCode As Integer = 0
    Private _StringList As StringArrayList = New StringArrayList

    Public Property StringList() As StringArrayList
        Get
            StringList = _StringList
        End Get
        Set(ByVal Value As StringArrayList)
            _StringList = Value
        End Set
    End Property

    Public Property TextBox() As TextBox
        Get
            TextBox = _TextBox
        End Get
        Set(ByVal Value As TextBox)
            _TextBox = Value
        End Set
    End Property

    Public Sub New(ByVal Text_Box As TextBox, ByVal Data_Grid As DataGrid)

        _TextBox = Text_Box
        _DataGrid = Data_Grid

    End Sub

    ''' <summary>
    ''' Rebuilds StringList from the TextBox, one array per line, cells split on tab.
    ''' </summary>
    Public Sub Parse()

        Dim Splited() As String
        Dim SLineChar(0) As Char

        _ErrorCode = 0

        _StringList.Clear()

        Dim Lines() As String = _TextBox.Lines

        For Each Line As String In Lines

            SLineChar(0) = _SplitChar
            Splited = Line.Split(SLineChar)

            ' Only a completely empty line is skipped; "a<tab>b" gives two cells and a line of
            ' just a tab gives two empty cells, which are kept.
            If Splited.GetUpperBound(0) = 0 And Splited(0).Length = 0 Then Continue For
            _StringList.Add(Splited)

        Next

    End Sub

    Public Sub CopyToClipboard()

        ' The grid's DataSource must be a CollectionBase, because the row count comes from it and
        ' the cast throws otherwise.
        Dim RowCount As Integer = CType(_DataGrid.DataSource, CollectionBase).Count
        Dim Line As String

        _TextBox.Clear()
        For row As Integer = 0 To RowCount - 1

            Line = ""

            ' Only visible columns are copied. Cells are separated by tabs, and each row ends with
            ' a line break (a carriage return alone is no line of TextBox.Lines under Mono, so the
            ' program's own paste read it as one row).
            For col As Integer = 0 To _DataGrid.VisibleColumnCount - 1

                Line &= _DataGrid.Item(row, col).ToString

                If col < _DataGrid.VisibleColumnCount - 1 Then

                    Line &= Convert.ToChar(9)

                Else

                    Line &= vbCrLf

                End If

            Next

            ' The TextBox is rebuilt from the grid on each call, so the text put on the clipboard
            ' matches what Parse would read back.
            _TextBox.Text &= Line

        Next

        ' Puts the whole text on the clipboard as one string, so tabs and line breaks carry the
        ' table layout to other programs.
        System.Windows.Forms.Clipboard.SetDataObject(TextBox.Text)

    End Sub

End Class
End Namespace
