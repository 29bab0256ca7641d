' Holds one set of design inputs (Stu_ and Fu_ dimensions, concrete grades, anchor and
' reinforcement choices, load values, design options) plus the last selected results, and
' round-trips them through XML. SetXMLValues reads a node with Position, PosBem, Anzahl,
' Parameter, Geometry, Loads and an optional Results child, and GetXMLValues writes the same
' element names back as a fragment. The load table in _Loads and its LoadCombiWizard are shared
' state: the Norm setter and SetXMLValues both replace the table with a norm-specific type. The
' CircleColumn values are read and written only when Art_Bef is 9.
Imports CrystalDecisions.CrystalReports.Engine
Imports HDFrame.Common.Controls
Imports HDFrame.Common.DesignPattern
Imports HDFrame.Common.Forms
Imports HDFrame.Common.Layout
Imports HDFrame.Common.MathTools
Imports HDFrame.Common.Strings
Imports HDRaster.Statistic
Imports HDRaster.Draw.Vektor
Imports HDRaster.Element
Imports HDRaster.Forms
Imports HDRaster.Geometry
Imports HDFrame.Data
Imports HDFrame.XML


Namespace HCC

<Serializable()> Public Class Data_Element : Inherits StructurePosition : Implements IDisposable

  ''' <summary>
  ''' Built once per application domain from the product name, so a product called "X" gets the tag
  ''' "X_CALCULATION".
  ''' </summary>
  Private Shared _Data_TAG As String = System.Windows.Forms.Application.ProductName & "_CALCULATION"

  Public Shared ReadOnly Property Data_TAG() As String
    Get
      Return _Data_TAG
    End Get
  End Property

#Region "Parameter Position/PosBem/Norm"

#Region "Deklaration"

  ''' <summary>
  ''' These initializers are the values a new instance starts with. SetXMLValues overwrites almost
  ''' all of them, and most of its fallbacks are "-", not these defaults.
  ''' </summary>
  Private _Anzahl As Integer = 1
  Private _Stu_a As Double = 0.3
  Private _Stu_b As Double = 0.3
  Private _Stu_k As Double = 15
  Private _Stu_h As Double = 3
  Private _Stu_Beton As String = "C30/37"
  Private _Fu_d As Double = 0.8
  Private _Fu_c As Double = 25
  Private _CircleColumn_ReinCount As Integer = 4    ' Bew.583 Anzahl der Längseisen
  ''' <summary>
  ''' Together with the reinforcement count, this is persisted only when Art_Bef = 9. For any other
  ''' Art_Bef it keeps its current value, 45 on a fresh instance.
  ''' </summary>
  Private _CircleColumn_StartAngle As Single = 45
  ''' <summary>
  ''' Read under the element name Stu_deltaCover with a fallback of 0, so files without that element
  ''' load as 0.
  ''' </summary>
  Private _deltaCover As Single = 0
  ''' <summary>
  ''' These values and the four *_ja flags below have no initializer and start at 0 until they are
  ''' set or loaded.
  ''' </summary>
  Private _Fu_l As Double
  Private _Fu_r As Double
  Private _Fu_o As Double
  Private _Fu_u As Double
  Private _l_ja As Integer
  Private _r_ja As Integer
  Private _o_ja As Integer
  Private _u_ja As Integer
  Private _Fu_Beton As String = "C20/25"
  ''' <summary>
  ''' Wind defaults to 1, the only value for which the Wind setter keeps WindLast.
  ''' </summary>
  Private _Wind As Integer = 1
  Private _WindLast As Double
  Private _EgGewicht As Integer = 1
  Private _Mon_N As Double
  Private _Mon_Vx As Double
  Private _Mon_Vy As Double
  Private _Mon_Mx As Double
  Private _Mon_My As Double
  ''' <summary>
  ''' Defaults to 1, unlike the other Mon_ values, which start at 0.
  ''' </summary>
  Private _Mon_Sav As Double = 1
  Private _End_Ng As Double
  Private _End_Nq As Double
  Private _End_Vxg As Double
  Private _End_Vxq As Double
  Private _End_Vyg As Double
  Private _End_Vyq As Double
  Private _End_Mxg As Double
  Private _End_Mxq As Double
  Private _End_Myg As Double
  Private _End_Myq As Double
  Private _KoSta As Integer = 1
  Private _Bolzen_Typ As Integer = 0
  Private _Bolzen_Name As String = String.Empty
  Private _Bew_Zug As Integer = 0
  Private _Bew_Quer As Integer = 0
  Private _Bew_Typ As Integer = 0
  ''' <summary>
  ''' Art_Bef = 9 switches on reading and writing of the CircleColumn values in both XML methods.
  ''' </summary>
  Private _Art_Bef As Integer = 1

  ''' <summary>
  ''' Persisted by name through ToString and parsed back with Enum.Parse ignoring case, so "ec2_ita"
  ''' loads as EC2_ITA. Renaming a member breaks older files.
  ''' </summary>
  Public Enum eNorm
    DIN
    EC2_GER
    EC2_ITA
  End Enum

  ''' <summary>
  ''' Assigning this field directly does not create a load table. _Loads stays Nothing until the
  ''' Norm property is set or SetXMLValues runs.
  ''' </summary>
  Private _Norm As eNorm = eNorm.DIN

  Private _reOK As Integer
  Private _PosBem As String = String.Empty
  Private _Loads As DataLoadTable = Nothing

  Private _UnCrackedConcrete As Boolean = False
  ''' <summary>
  ''' Also used as the XML fallback "1.4" when CharacteristicFactor is absent.
  ''' </summary>
  Private _CharacteristicFactor As Double = 1.4
  Private _CalWithDesignValues As Boolean = True

  ''' <summary>
  ''' Stored in XML under the element name HCC, not under the field name.
  ''' </summary>
  Private _HCC_TELRARIA As Byte = 0
  ''' <summary>
  ''' Stored in XML under the element name Linear.
  ''' </summary>
  Private _CalLinear As Byte = 0

  ''' <summary>
  ''' These three values come only from the optional Results element. A file without Results leaves
  ''' them at their current values.
  ''' </summary>
  Private _SelectedBolt_Caption As String = String.Empty
  Private _SelectedBolt_Count As Integer = 0
  Private _SelectedHCC_Caption As String = String.Empty

#End Region

#Region "Properties"

  Public Property Anzahl() As Integer
    Get
      Return _Anzahl
    End Get
    Set(ByVal Value As Integer)
      _Anzahl = Value
    End Set
  End Property

  Public Property PosBem() As String
    Get
      Return _PosBem
    End Get
    Set(ByVal Value As String)
      _PosBem = Value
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

  Property CircleColumn_ReinCount() As Integer
    Get
      Return _CircleColumn_ReinCount
    End Get
    Set(ByVal Value As Integer)
      _CircleColumn_ReinCount = Value
    End Set
  End Property

  Property CircleColumn_StartAngle() As Single
    Get
      Return _CircleColumn_StartAngle
    End Get
    Set(ByVal Value As Single)
      _CircleColumn_StartAngle = Value
    End Set
  End Property

  Property deltaCover() As Single
    Get
      Return _deltaCover
    End Get
    Set(ByVal Value As Single)
      _deltaCover = Value
    End Set
  End Property

  Public Property Loads() As DataLoadTable
    Get
      Return _Loads
    End Get
    Set(ByVal Value As DataLoadTable)
      _Loads = Value
    End Set
  End Property

  Public Property Wind() As Integer
    Get
      Return _Wind
    End Get
    Set(ByVal Value As Integer)
      _Wind = Value
      ' Any Wind other than 1 clears WindLast. For example, setting Wind = 0 after WindLast = 0.65
      ' leaves WindLast at 0. SetXMLValues writes the fields directly, so this rule is not applied
      ' on load.
      If Not _Wind = 1 Then _WindLast = 0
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

  Public Property Mon_N() As Double
    Get
      Return _Mon_N
    End Get
    Set(ByVal Value As Double)
      _Mon_N = Value
    End Set
  End Property

  Public Property Mon_Vx() As Double
    Get
      Return _Mon_Vx
    End Get
    Set(ByVal Value As Double)
      _Mon_Vx = Value
    End Set
  End Property

  Public Property Mon_Vy() As Double
    Get
      Return _Mon_Vy
    End Get
    Set(ByVal Value As Double)
      _Mon_Vy = Value
    End Set
  End Property

  Public Property Mon_Mx() As Double
    Get
      Return _Mon_Mx
    End Get
    Set(ByVal Value As Double)
      _Mon_Mx = Value
    End Set
  End Property

  Public Property Mon_My() As Double
    Get
      Return _Mon_My
    End Get
    Set(ByVal Value As Double)
      _Mon_My = Value
    End Set
  End Property

  Public Property Mon_Sav() As Double
    Get
      Return _Mon_Sav
    End Get
    Set(ByVal Value As Double)
      _Mon_Sav = Value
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

  Public Property Fu_Beton() As String
    Get
      Return _Fu_Beton
    End Get
    Set(ByVal Value As String)
      _Fu_Beton = Value
    End Set
  End Property

  Public Property KoSta() As Integer
    Get
      Return _KoSta
    End Get
    Set(ByVal Value As Integer)
      _KoSta = Value
    End Set
  End Property

  Public Property Bolzen_Typ() As Integer
    Get
      Return _Bolzen_Typ
    End Get
    Set(ByVal Value As Integer)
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

  Public Property Bew_Zug() As Integer
    Get
      Return _Bew_Zug
    End Get
    Set(ByVal Value As Integer)
      _Bew_Zug = Value
    End Set
  End Property

  Public Property Bew_Quer() As Integer
    Get
      Return _Bew_Quer
    End Get
    Set(ByVal Value As Integer)
      _Bew_Quer = Value
    End Set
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

  ''' <summary>
  ''' Changing the norm changes the concrete table class behind Loads. DIN and EC2_GER both map to
  ''' Loads_GER, and EC2_ITA maps to Loads_ITA.
  ''' </summary>
  Public Property Norm() As eNorm
    Get
      Return _Norm
    End Get
    Set(ByVal Value As eNorm)
      Dim tmpLoads As LoadBasis = Nothing
      ' Loads carry over whenever a table already exists. Without one the Select below installs a
      ' fresh table.
      If Not _Loads Is Nothing Then tmpLoads = CType(_Loads, LoadBasis)
      _Norm = Value
      ' A new table is built on every assignment, even when the value equals the current norm.
      Select Case _Norm
        Case eNorm.DIN : _Loads = New Loads_GER(1)
        Case eNorm.EC2_GER : _Loads = New Loads_GER(1)
        Case eNorm.EC2_ITA : _Loads = New Loads_ITA(1)
      End Select
      ' Clear runs first so that only the old entries end up in the new table, in their old order.
      ' The wizard reference is moved across before the old table is disposed.
      If Not tmpLoads Is Nothing Then
        _Loads.Clear()
        For i As Integer = 0 To tmpLoads.Count - 1
          _Loads.Add(tmpLoads(i))
        Next i
        CType(_Loads, LoadBasis).LoadCombiWizard = tmpLoads.LoadCombiWizard
        ' Dispose runs only after every entry and the wizard have been handed to the new table.
        ' Moving this call above the loop would read from a disposed table.
        tmpLoads.Dispose()
        tmpLoads = Nothing
      End If
    End Set
  End Property

  Public Property reOK() As Integer
    Get
      Return _reOK
    End Get
    Set(ByVal Value As Integer)
      _reOK = Value
    End Set
  End Property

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
    End Set
  End Property

  Public Property CalWithDesignValues() As Boolean
    Get
      Return _CalWithDesignValues
    End Get
    Set(ByVal Value As Boolean)
      _CalWithDesignValues = Value
    End Set
  End Property

  Public Property HCC_TELRARIA() As Byte
    Get
      Return _HCC_TELRARIA
    End Get
    Set(ByVal Value As Byte)
      _HCC_TELRARIA = Value
    End Set
  End Property

  Public Property CalLinear() As Byte
    Get
      Return _CalLinear
    End Get
    Set(ByVal Value As Byte)
      _CalLinear = Value
    End Set
  End Property

  Property SelectedBolt_Caption() As String
    Get
      Return _SelectedBolt_Caption
    End Get
    Set(ByVal Value As String)
      _SelectedBolt_Caption = Value
    End Set
  End Property

  Property SelectedHCC_Caption() As String
    Get
      Return _SelectedHCC_Caption
    End Get
    Set(ByVal Value As String)
      _SelectedHCC_Caption = Value
    End Set
  End Property

  Property SelectedBolt_Count() As Integer
    Get
      Return _SelectedBolt_Count
    End Get
    Set(ByVal Value As Integer)
      _SelectedBolt_Count = Value
    End Set
  End Property

#End Region

#End Region

#Region "Methodes"

  ''' <summary>
  ''' Fills this instance from the node that GetXMLValues produced. A Nothing node leaves every
  ''' field unchanged. Values come back from DataElement.GetAttributes and are converted implicitly
  ''' to each field's type, with the third argument as the fallback.
  ''' </summary>
  Public Overrides Sub SetXMLValues(ByVal xmlNode As System.Xml.XmlNode)
    If Not xmlNode Is Nothing Then
      ' Sets the inherited Position through the base property. "Pos" is used when the element is
      ' missing.
      Position = DataElement.GetAttributes(xmlNode.SelectSingleNode("Position"), "value", "Pos")
      _PosBem = DataElement.GetAttributes(xmlNode.SelectSingleNode("PosBem"), "value", "-/-")
      _Anzahl = DataElement.GetAttributes(xmlNode.SelectSingleNode("Anzahl"), "value", "-")

      ' Parameter, Geometry, Loads and Loads_List are selected without a null check, so each must
      ' exist. A missing one raises a NullReferenceException on the next SelectSingleNode.
      Dim n As Xml.XmlNode = xmlNode.SelectSingleNode("Parameter")
      ' The concrete grades are trimmed, so " C30/37 " loads as "C30/37".
      _Stu_Beton = CStr(DataElement.GetAttributes(n.SelectSingleNode("Stu_Beton"), "value", "C30/37")).Trim
      _Fu_Beton = CStr(DataElement.GetAttributes(n.SelectSingleNode("Fu_Beton"), "value", "C20/25")).Trim
      _KoSta = DataElement.GetAttributes(n.SelectSingleNode("KoSta"), "value", "-")
      _Bolzen_Typ = DataElement.GetAttributes(n.SelectSingleNode("Bolzen_Typ"), "value", "-")
      _Bolzen_Name = DataElement.GetAttributes(n.SelectSingleNode("Bolzen_Name"), "value", "-")
      _Bew_Zug = DataElement.GetAttributes(n.SelectSingleNode("Bew_Zug"), "value", "-")
      _Bew_Quer = DataElement.GetAttributes(n.SelectSingleNode("Bew_Quer"), "value", "-")
      _Bew_Typ = DataElement.GetAttributes(n.SelectSingleNode("Bew_Typ"), "value", "-")
      _Art_Bef = DataElement.GetAttributes(n.SelectSingleNode("Art_Bef"), "value", "-")
      ' The norm is parsed before the load table is built further down, because that table's type
      ' depends on it. An unknown name makes Enum.Parse throw.
      _Norm = System.Enum.Parse(GetType(eNorm), CStr(DataElement.GetAttributes(n.SelectSingleNode("Norm"), "value", "DIN")), True)
      _reOK = DataElement.GetAttributes(n.SelectSingleNode("reOK"), "value", "-")
      _CharacteristicFactor = DataElement.GetAttributes(n.SelectSingleNode("CharacteristicFactor"), "value", "1.4")
      _UnCrackedConcrete = DataElement.GetAttributes(n.SelectSingleNode("UnCrackedConcrete"), "value", False.ToString)
      _CalWithDesignValues = DataElement.GetAttributes(n.SelectSingleNode("CalWithDesignValues"), "value", True.ToString)

      ' These element names (HCC, Linear) must match the ones GetXMLValues writes.
      _HCC_TELRARIA = DataElement.GetAttributes(n.SelectSingleNode("HCC"), "value", "0")
      _CalLinear = DataElement.GetAttributes(n.SelectSingleNode("Linear"), "value", "0")

      n = xmlNode.SelectSingleNode("Geometry")
      _Stu_a = DataElement.GetAttributes(n.SelectSingleNode("Stu_a"), "value", "-")
      _Stu_b = DataElement.GetAttributes(n.SelectSingleNode("Stu_b"), "value", "-")
      _Stu_k = DataElement.GetAttributes(n.SelectSingleNode("Stu_k"), "value", "-")
      _Stu_h = DataElement.GetAttributes(n.SelectSingleNode("Stu_h"), "value", "-")
      _deltaCover = DataElement.GetAttributes(n.SelectSingleNode("Stu_deltaCover"), "value", 0)

      ' Same gate as in GetXMLValues. For other Art_Bef values the two CircleColumn fields keep
      ' whatever they held before.
      If _Art_Bef = 9 Then
        _CircleColumn_ReinCount = DataElement.GetAttributes(n.SelectSingleNode("CircleColumn_ReinCount"), "value", 4)
        _CircleColumn_StartAngle = DataElement.GetAttributes(n.SelectSingleNode("CircleColumn_StartAngle"), "value", 45)
      End If

      _Fu_d = DataElement.GetAttributes(n.SelectSingleNode("Fu_d"), "value", "-")
      _Fu_c = DataElement.GetAttributes(n.SelectSingleNode("Fu_c"), "value", "-")
      _Fu_l = DataElement.GetAttributes(n.SelectSingleNode("Fu_l"), "value", "-")
      _Fu_r = DataElement.GetAttributes(n.SelectSingleNode("Fu_r"), "value", "-")
      _Fu_o = DataElement.GetAttributes(n.SelectSingleNode("Fu_o"), "value", "-")
      _Fu_u = DataElement.GetAttributes(n.SelectSingleNode("Fu_u"), "value", "-")
      _l_ja = DataElement.GetAttributes(n.SelectSingleNode("l_ja"), "value", "-")
      _r_ja = DataElement.GetAttributes(n.SelectSingleNode("r_ja"), "value", "-")
      _o_ja = DataElement.GetAttributes(n.SelectSingleNode("o_ja"), "value", "-")
      _u_ja = DataElement.GetAttributes(n.SelectSingleNode("u_ja"), "value", "-")

      n = xmlNode.SelectSingleNode("Loads")
      _Wind = DataElement.GetAttributes(n.SelectSingleNode("Wind"), "value", "-")
      ' WindLast comes from the w attribute of the same Wind element. Its fallback is 0.65
      ' formatted in the current culture, which gives "0,65" where the comma is the decimal
      ' separator.
      _WindLast = DataElement.GetAttributes(n.SelectSingleNode("Wind"), "w", (0.65).ToString)

      _EgGewicht = DataElement.GetAttributes(n.SelectSingleNode("EgGewicht"), "value", "-")
      _Mon_N = DataElement.GetAttributes(n.SelectSingleNode("Mon_N"), "value", "-")
      _Mon_Vx = DataElement.GetAttributes(n.SelectSingleNode("Mon_Vx"), "value", "-")
      _Mon_Vy = DataElement.GetAttributes(n.SelectSingleNode("Mon_Vy"), "value", "-")
      _Mon_Mx = DataElement.GetAttributes(n.SelectSingleNode("Mon_Mx"), "value", "-")
      _Mon_My = DataElement.GetAttributes(n.SelectSingleNode("Mon_My"), "value", "-")
      _Mon_Sav = DataElement.GetAttributes(n.SelectSingleNode("Mon_Sav"), "value", "-")
      ' xn keeps the Loads node, because n moves into Loads_List and the Wizard child is then
      ' looked up from Loads again.
      Dim xn As Xml.XmlNode = n
      n = n.SelectSingleNode("Loads_List")
      Dim lt As DataLoadTable
      ' A new, norm-specific table is filled by calling Load once per child of Loads_List, in
      ' document order. It replaces _Loads outright instead of carrying entries over as the Norm
      ' setter does.
      Select Case _Norm
        Case eNorm.DIN : lt = New Loads_GER(0)
        Case eNorm.EC2_GER : lt = New Loads_GER(0)
        Case eNorm.EC2_ITA : lt = New Loads_ITA(0)
      End Select
      For i As Integer = 0 To n.ChildNodes.Count - 1
        lt.Load(n.ChildNodes(i))
      Next i
      _Loads = lt
      n = xn
      ' Wizard is optional. Typ 1 or 2 selects the wizard class, which then loads itself from the
      ' same node. A missing node or any other Typ leaves the wizard as the new table's
      ' constructor set it.
      n = n.SelectSingleNode("Wizard")
      If Not n Is Nothing Then
        Select Case CInt(DataElement.GetAttributes(n, "Typ", "0"))
          ' lt is already the object in _Loads, so setting its wizard here also sets it on the
          ' stored table.
          Case 1 : CType(lt, LoadBasis).LoadCombiWizard = New LoadCombi_Wizard_1 : CType(lt, LoadBasis).LoadCombiWizard.Load(n)
          Case 2 : CType(lt, LoadBasis).LoadCombiWizard = New LoadCombi_Wizard_2 : CType(lt, LoadBasis).LoadCombiWizard.Load(n)
        End Select
      End If

      'Results ( optional)
      n = xmlNode.SelectSingleNode("Results")
      ' xn now keeps the Results node so the HCC child can be looked up after n has moved to HAB.
      xn = n
      If Not n Is Nothing Then
        ' The HAB element supplies the selected bolt caption (attribute Typ) and count (attribute
        ' Count). The HCC element supplies the HCC caption.
        n = n.SelectSingleNode("HAB")
        _SelectedBolt_Caption = DataElement.GetAttributes(n, "Typ", String.Empty)
        _SelectedBolt_Count = DataElement.GetAttributes(n, "Count", "0")
        n = xn
        n = n.SelectSingleNode("HCC")
        _SelectedHCC_Caption = DataElement.GetAttributes(n, "Typ", String.Empty)
      End If
    End If
  End Sub

  ''' <summary>
  ''' This returns a fragment with no enclosing element. Every element name here has to match the
  ''' one read in SetXMLValues, including HCC for HCC_TELRARIA and Linear for CalLinear.
  ''' </summary>
  Public Overrides Function GetXMLValues() As String
    ' The fragment is built by string concatenation. Only Position and PosBem pass through
    ' RemoveNotAllowXMLChars, and every other value is inserted as its ToString text.
    Dim Temp As String = String.Empty
    ' Bemerkung einfügen
    Temp &= "<Position value=" & Chr(34) & _
    RemoveNotAllowXMLChars(myBase.Position.ToString) & _
    Chr(34) & " />"
    Temp &= "<PosBem value=" & Chr(34) & _
    RemoveNotAllowXMLChars(_PosBem.ToString) & _
    Chr(34) & " />"
    Temp &= "<Anzahl value=" & Chr(34) & _
    _Anzahl.ToString & _
    Chr(34) & " />"
    ' The groups Parameter, Geometry, Loads and Results must stay in this nesting, because
    ' SetXMLValues looks each child up under its group.
    Temp &= "<Parameter>"
    Temp &= "<Stu_Beton value=" & Chr(34) & _
    _Stu_Beton & _
    Chr(34) & " />"
    Temp &= "<Fu_Beton value=" & Chr(34) & _
    _Fu_Beton.ToString & _
    Chr(34) & " />"
    Temp &= "<KoSta value=" & Chr(34) & _
    _KoSta.ToString & _
    Chr(34) & " />"
    Temp &= "<Bolzen_Typ value=" & Chr(34) & _
    _Bolzen_Typ.ToString & _
    Chr(34) & " />"
    Temp &= "<Bolzen_Name value=" & Chr(34) & _
    _Bolzen_Name.ToString & _
    Chr(34) & " />"
    Temp &= "<Bew_Zug value=" & Chr(34) & _
    _Bew_Zug.ToString & _
    Chr(34) & " />"
    Temp &= "<Bew_Quer value=" & Chr(34) & _
    _Bew_Quer.ToString & _
    Chr(34) & " />"
    Temp &= "<Bew_Typ value=" & Chr(34) & _
    _Bew_Typ.ToString & _
    Chr(34) & " />"
    Temp &= "<Art_Bef value=" & Chr(34) & _
    _Art_Bef.ToString & _
    Chr(34) & " />"
    Temp &= "<Norm value=" & Chr(34) & _
    _Norm.ToString & _
    Chr(34) & " />"
    Temp &= "<reOK value=" & Chr(34) & _
    _reOK.ToString & _
    Chr(34) & " />"
    Temp &= "<CharacteristicFactor value=" & Chr(34) & _
    _CharacteristicFactor.ToString & _
    Chr(34) & " />"
    Temp &= "<UnCrackedConcrete value=" & Chr(34) & _
    _UnCrackedConcrete.ToString & _
    Chr(34) & " />"
    Temp &= "<CalWithDesignValues value=" & Chr(34) & _
    _CalWithDesignValues.ToString & _
    Chr(34) & " />"
    Temp &= "<HCC value=" & Chr(34) & _
    _HCC_TELRARIA.ToString & _
    Chr(34) & " />"
    Temp &= "<Linear value=" & Chr(34) & _
    _CalLinear.ToString & _
    Chr(34) & " />"
    Temp &= "</Parameter>"

    Temp &= "<Geometry>"
    Temp &= "<Stu_a value=" & Chr(34) & _
    _Stu_a.ToString & _
    Chr(34) & " />"
    Temp &= "<Stu_b value=" & Chr(34) & _
    _Stu_b.ToString & _
    Chr(34) & " />"
    Temp &= "<Stu_k value=" & Chr(34) & _
    _Stu_k.ToString & _
    Chr(34) & " />"
    Temp &= "<Stu_h value=" & Chr(34) & _
    _Stu_h.ToString & _
    Chr(34) & " />"
    ' Chr(34) fills {0} twice to quote the value. A deltaCover of 0 gives <Stu_deltaCover
    ' value="0" />.
    Temp &= String.Format("<Stu_deltaCover value={0}{1}{0} />", Chr(34), _deltaCover.ToString)
    ' Written only under the same Art_Bef = 9 condition that SetXMLValues uses to read these
    ' values back.
    If _Art_Bef = 9 Then
      Temp &= String.Format("<CircleColumn_ReinCount value={0}{1}{0} />", Chr(34), _CircleColumn_ReinCount.ToString)
      Temp &= String.Format("<CircleColumn_StartAngle value={0}{1}{0} />", Chr(34), _CircleColumn_StartAngle.ToString)
    End If
    Temp &= "<Fu_d value=" & Chr(34) & _
    _Fu_d.ToString & _
    Chr(34) & " />"
    Temp &= "<Fu_c value=" & Chr(34) & _
    _Fu_c.ToString & _
    Chr(34) & " />"
    Temp &= "<Fu_l value=" & Chr(34) & _
    _Fu_l.ToString & _
    Chr(34) & " />"
    Temp &= "<Fu_r value=" & Chr(34) & _
    _Fu_r.ToString & _
    Chr(34) & " />"
    Temp &= "<Fu_o value=" & Chr(34) & _
    _Fu_o.ToString & _
    Chr(34) & " />"
    Temp &= "<Fu_u value=" & Chr(34) & _
    _Fu_u.ToString & _
    Chr(34) & " />"
    Temp &= "<l_ja value=" & Chr(34) & _
    _l_ja.ToString & _
    Chr(34) & " />"
    Temp &= "<r_ja value=" & Chr(34) & _
    _r_ja.ToString & _
    Chr(34) & " />"
    Temp &= "<o_ja value=" & Chr(34) & _
    _o_ja.ToString & _
    Chr(34) & " />"
    Temp &= "<u_ja value=" & Chr(34) & _
    _u_ja.ToString & _
    Chr(34) & " />"
    Temp &= "</Geometry>"

    Temp &= "<Loads>"
    ' One element carries both values. With Wind = 1 and WindLast = 0.65 in a culture that uses a
    ' dot, it yields <Wind value="1" w= "0.65" />, and SetXMLValues reads both attributes back
    ' from it.
    Temp &= "<Wind value=" & Chr(34) & _
      _Wind.ToString & Chr(34) & " w= " & System.Convert.ToChar(34).ToString & _WindLast.ToString & System.Convert.ToChar(34).ToString & _
      " />"
    Temp &= "<EgGewicht value=" & Chr(34) & _
    _EgGewicht.ToString & _
    Chr(34) & " />"
    Temp &= "<Mon_N value=" & Chr(34) & _
    _Mon_N.ToString & _
    Chr(34) & " />"
    Temp &= "<Mon_Vx value=" & Chr(34) & _
    _Mon_Vx.ToString & _
    Chr(34) & " />"
    Temp &= "<Mon_Vy value=" & Chr(34) & _
    _Mon_Vy.ToString & _
    Chr(34) & " />"
    Temp &= "<Mon_Mx value=" & Chr(34) & _
    _Mon_Mx.ToString & _
    Chr(34) & " />"
    Temp &= "<Mon_My value=" & Chr(34) & _
    _Mon_My.ToString & _
    Chr(34) & " />"
    Temp &= "<Mon_Sav value=" & Chr(34) & _
    _Mon_Sav.ToString & _
    Chr(34) & " />"
    ' Each entry serializes itself. The list order here is the order in which SetXMLValues calls
    ' Load when rebuilding the table. This loop reads _Loads.Count, so a table must exist before
    ' saving.
    Temp &= "<Loads_List>"
    For i As Integer = 0 To _Loads.Count - 1
      Temp &= _Loads(i).GetXML()
    Next i
    Temp &= "</Loads_List>"
    ' The wizard is written inside Loads after Loads_List, which is where SetXMLValues looks for
    ' the Wizard child. The cast requires the table to be a LoadBasis.
    Dim wiz As LoadCombi_Wizard = CType(_Loads, LoadBasis).LoadCombiWizard
    If Not wiz Is Nothing Then
      Temp &= wiz.GetXML
    End If
    Temp &= "</Loads>"

    ' Results is always written, even with empty captions and a count of 0, so files saved here
    ' always carry it, although the reader treats it as optional.
    Temp &= "<Results>"
    Temp &= "<HAB Typ=" & Chr(34) & SelectedBolt_Caption & Chr(34) & " Count=" & Chr(34) & SelectedBolt_Count.ToString & Chr(34) & " />"
    Temp &= "<HCC Typ=" & Chr(34) & _SelectedHCC_Caption & Chr(34) & " />"
    Temp &= "</Results>"
    Return Temp
  End Function

#End Region

#Region "IDisposable Support"
  ' IDisposable
  Public Sub Dispose() Implements IDisposable.Dispose
  End Sub
#End Region
End Class

End Namespace
