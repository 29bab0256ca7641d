Namespace HCC
''' <summary>
''' The detailed results of one solver run (Out_mon or Out_end): one Bolt_OutResult per bolt
''' block, in file order, each with one LoadCase_OutResult per load case.
''' File layout (plain text, "." decimals, one entry per line):
'''   Bolt HAB H20                      starts a bolt block; the rest of the line is the caption
'''   LoadCase 1                        starts a load case of the latest bolt
'''   Status True                       a member of the LoadCase_OutResult
'''   PULL_SteelBreakdown.Action 15000  a member of one of its parts (forces in N)
''' A member line is "name value": the name of a property or public field, the value converted
''' to that member's type. Empty lines are skipped.
''' </summary>
Public Class OutResult
    Inherits CollectionBase

    Default Public Property Item(ByVal index As Integer) As Bolt_OutResult
        Get
            Return CType(List(index), Bolt_OutResult)
        End Get
        Set(ByVal Value As Bolt_OutResult)
            List(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal objBolt_OutResult As Bolt_OutResult)
        List.Add(objBolt_OutResult)
    End Sub

    ''' <summary>
    ''' Clears first, so a missing file leaves the collection empty.
    ''' </summary>
    Public Sub Load(ByVal FileName As String)
        Clear()
        If System.IO.File.Exists(FileName) = False Then Exit Sub

        Dim Bolt As Bolt_OutResult = Nothing
        Dim LoadCase As LoadCase_OutResult = Nothing
        For Each Line As String In System.IO.File.ReadAllLines(FileName, System.Text.Encoding.Default)
            Line = Line.Trim
            If Line.Length = 0 Then Continue For
            Dim i As Integer = Line.IndexOf(" "c)
            Dim Name As String = Line.Substring(0, i)
            Dim Value As String = Line.Substring(i + 1).Trim
            Select Case Name
                Case "Bolt"
                    Bolt = New Bolt_OutResult
                    Bolt.Caption = Value
                    Add(Bolt)
                Case "LoadCase"
                    LoadCase = New LoadCase_OutResult
                    Bolt.Add(LoadCase)
                Case Else
                    ' "Part.Member": the part is a read-only property of the load case.
                    Dim Target As Object = LoadCase
                    Dim Dot As Integer = Name.IndexOf("."c)
                    If Dot > 0 Then
                        Target = LoadCase.GetType.GetProperty(Name.Substring(0, Dot)).GetValue(LoadCase, Nothing)
                        Name = Name.Substring(Dot + 1)
                    End If
                    SetMember(Target, Name, Value)
            End Select
        Next
    End Sub

    Private Shared Sub SetMember(ByVal Target As Object, ByVal Name As String, ByVal Value As String)
        Dim Inv As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Dim P As System.Reflection.PropertyInfo = Target.GetType.GetProperty(Name)
        If P IsNot Nothing Then
            P.SetValue(Target, Convert.ChangeType(Value, P.PropertyType, Inv), Nothing)
        Else
            Dim F As System.Reflection.FieldInfo = Target.GetType.GetField(Name)
            F.SetValue(Target, Convert.ChangeType(Value, F.FieldType, Inv))
        End If
    End Sub
End Class
End Namespace
