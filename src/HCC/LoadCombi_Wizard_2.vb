' Load-combination wizard of type 2 holding a LoadBasis of loads and a list of TSF strings. Load
' clears both, then reads each XML child by its upper-cased name: LOAD goes to the load set, TSF
' adds its value attribute, and other names are ignored. GetXML writes the loads and then the TSF
' entries inside a Wizard element.
Namespace HCC
<System.Serializable()> _
Public Class LoadCombi_Wizard_2
    Inherits LoadCombi_Wizard

    Private _Loads As LoadBasis
    Public ReadOnly Property Loads() As LoadBasis
        Get
            Return _Loads
        End Get
    End Property

    Private _TSF As New ArrayList
    Public ReadOnly Property TSF() As ArrayList
        Get
            Return _TSF
        End Get
    End Property

    Public Sub New()
        _Loads = New LoadBasis(1)
        _Loads(0).Commend = "L1"
    End Sub

    Public Sub clear()
        _Loads.Clear()
        _TSF.Clear()
    End Sub

    Public Overrides Sub Load(ByRef XmlNode As System.Xml.XmlNode)
        ' Any exception is swallowed and only what was read before the failure is kept; because
        ' clear() ran first, the earlier data is already gone.
        Try
            Dim i As Integer, Typ As String
            clear()
            For i = 0 To XmlNode.ChildNodes.Count - 1
                Typ = XmlNode.ChildNodes(i).Name.ToUpper

                If Typ = "LOAD" Then
                    _Loads.Load(XmlNode.ChildNodes(i))
                Else
                    If Typ = "TSF" Then
                        _TSF.Add(CStr(HDFrame.Data.DataElement.GetAttributes(XmlNode.ChildNodes(i), "value", "-")))
                    End If
                End If

            Next i

        Catch
        End Try
    End Sub

    Public Overrides Function GetXML() As String
        Dim tmp As String = "<Wizard Typ='" & CStr(2) & "'>"
        Dim i As Integer, ii As Integer
        For i = 0 To _Loads.Count - 1
            tmp = tmp & _Loads(i).GetXML
        Next i
        For ii = 0 To _TSF.Count - 1
            tmp = tmp & String.Format("<TSF value='{0}'/>", _TSF(ii).ToString)
        Next ii
        tmp = tmp & "</Wizard>"
        ' The string is built with single quotes, and each one is then turned into a double quote,
        ' including any apostrophe inside a TSF value.
        Return tmp.Replace("'", Convert.ToChar(34).ToString)
    End Function

End Class
End Namespace
