' Stand-in for the maker's solver programs dblw-bp.exe, dblw-mon.exe and dblw-end.exe (not
' available). It replaces them with simplified statics and is a sample calculation, not a design
' tool. The one program is copied next to HCC.exe under the three names and picks its job from
' its own file name:
'   dblw-mon  erection rows (kind 2) of every bolt block: the anchors alone carry the loads
'             (column standing on the nuts, joint not yet grouted);
'   dblw-end  design rows (kind 1): anchors plus the grouted joint under the column, the
'             concrete taking compression only;
'   dblw-bp   the maker's pre-run; nothing it writes is read by the program, so it only reads
'             "input" and ends.
' It reads "input" from the working folder (HCC's CalHCC.ClassCalculation writes it) and writes
' status-mon/-end (read by Status.Load), Geom_mon/_end (Geometry.Load) and Out_mon/_end
' (OutResult.Load). Units: N, mm. Signs: N compression positive (as CalHCC writes the rows),
' anchor forces compression positive, tension negative.
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Module Solver

  Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
  Private Const Free As Double = 9999         ' an edge distance of 1.0E+04 means "no edge"
  Private Const fyd As Double = 500 / 1.15    ' reinforcing bars B500, N/mm2

  ''' <summary>One bolt block of "input".</summary>
  Private Class Block
    Public Name As String
    Public Headed As Boolean                  ' catalogue type 2: headed anchor (h_ef = hn - k)
    Public Ecm, fcF, fcS, dsZ, dsQ As Double  ' E_cm, cube strengths foundation/column, bar sizes
    Public Uncracked, DesignValues, EdgeNear As Boolean
    Public gMcN, gMcV, gMsN, gMsV, Es As Double
    Public a, b As Double
    Public Round As Boolean
    Public X As New List(Of Double), Y As New List(Of Double)  ' anchors, mm from the column centre
    Public d1, d2, d3, Asb, nBars As Double   ' diameters, stress area, bars of the shoe
    Public NRks, NRkp, VRks, MRks As Double   ' N, N, N, Nmm
    Public Rows As New List(Of Double())      ' kind, N, Mx, My, Vx, Vy, -, -, factor
    Public Edge(3) As Double                  ' l, r, u, o: foundation edge to the nearest bolt line
    Public hn, FuD, k, Lever As Double
    Public CX As New List(Of Double), CY As New List(Of Double), dA As Double  ' concrete cells
    Public Function hef() As Double
      Return If(Headed, hn - k, hn)
    End Function
  End Class

  Function Main() As Integer
    Dim Job As String = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location).ToLowerInvariant
    If Not File.Exists("input") Then Return 1
    Dim Blocks As List(Of Block) = ReadInput("input")
    Dim Mon As Boolean
    If Job.EndsWith("mon") Then
      Mon = True
    ElseIf Not Job.EndsWith("end") Then
      Return 0
    End If
    Dim Suffix As String = If(Mon, "mon", "end")
    Dim S As New StringBuilder, G As New StringBuilder, O As New StringBuilder
    ' Each file lists the bolt blocks in input order; Status.Load takes a caption from the first
    ' 10 characters of a line starting with "H" (all names start with "HAB").
    For Each B As Block In Blocks
      S.AppendLine(B.Name.PadRight(10))
      G.AppendLine("[Ankerbezeichnung]").AppendLine(B.Name.PadRight(25))
      O.AppendLine("Bolt " & B.Name)
      Dim i As Integer = 0
      For Each Row As Double() In B.Rows
        If Row(0) = If(Mon, 2, 1) Then
          i += 1
          Calculate(B, Row, i, Mon, S, G, O)
        End If
      Next
    Next
    ' In the encoding the readers use (Encoding.Default), without a byte order mark.
    File.WriteAllBytes("status-" & Suffix, Encoding.Default.GetBytes(S.ToString))
    File.WriteAllBytes("Geom_" & Suffix, Encoding.Default.GetBytes(G.ToString))
    File.WriteAllBytes("Out_" & Suffix, Encoding.Default.GetBytes(O.ToString))
    Return 0
  End Function

#Region "input"
  ''' <summary>Fixed-width fields of one line; an empty field is 0.</summary>
  Private Function Fields(ByVal Line As String, ByVal ParamArray Widths() As Integer) As Double()
    Dim V(Widths.Length - 1) As Double, p As Integer
    For i As Integer = 0 To Widths.Length - 1
      If p < Line.Length Then
        Dim Txt As String = Line.Substring(p, Math.Min(Widths(i), Line.Length - p)).Trim
        If Txt.Length > 0 Then V(i) = Double.Parse(Txt, NumberStyles.Float, Inv)
      End If
      p += Widths(i)
    Next
    Return V
  End Function

  ''' <summary>
  ''' 13 header lines, then per bolt block: "1", name (+ type), "2", concrete record, edge flag,
  ''' partial factors, "3", steel, "5", section a b, "6", bolts per side, d1 d2 d3 A_s n, type,
  ''' N_Rk,s N_Rk,p V_Rk,s M_Rk,s, coordinates, "7", load rows, blank, rule, "8", "12", edges,
  ''' joint lever. The closing "1" is followed by a blank line.
  ''' </summary>
  Private Function ReadInput(ByVal FileName As String) As List(Of Block)
    Dim L() As String = File.ReadAllLines(FileName, Encoding.Default)
    Dim Blocks As New List(Of Block)
    Dim p As Integer = 13
    Dim v() As Double
    While p + 1 < L.Length AndAlso L(p).Trim = "1" AndAlso L(p + 1).Trim.Length > 0
      Dim B As New Block
      B.Name = L(p + 1).Substring(0, Math.Min(25, L(p + 1).Length)).Trim
      v = Fields(L(p + 3), 10, 10, 10, 10, 10, 5, 5, 5, 10, 5, 5, 5)
      B.Ecm = v(0) : B.fcF = v(1) : B.dsZ = v(2) : B.dsQ = v(3) : B.fcS = v(4)
      B.Uncracked = v(5) = 1 : B.DesignValues = v(9) = 1
      B.EdgeNear = Fields(L(p + 4), 5, 5)(1) = 1
      v = Fields(L(p + 5), 10, 10, 10, 10)
      B.gMcN = v(0) : B.gMcV = v(1) : B.gMsN = v(2) : B.gMsV = v(3)
      B.Es = Fields(L(p + 7), 10)(0)
      v = Fields(L(p + 9), 10, 10)
      B.a = v(0) : B.b = v(1)
      v = Fields(L(p + 11), 5, 5)
      Dim nA As Integer = CInt(v(0)), nB As Integer = CInt(v(1))
      v = Fields(L(p + 12), 10, 10, 10, 10, 5)
      B.d1 = v(0) : B.d2 = v(1) : B.d3 = v(2) : B.Asb = v(3) : B.nBars = v(4)
      B.Headed = Fields(L(p + 13), 5)(0) = 2
      v = Fields(L(p + 14), 10, 10, 10, 10)
      B.NRks = v(0) : B.NRkp = v(1) : B.VRks = v(2) : B.MRks = v(3)
      p += 15
      If nB = 0 Then
        ' Round layout: bolt circle diameter and start angle [rad], nA bolts.
        B.Round = True : B.b = B.a
        v = Fields(L(p), 10, 10)
        For j As Integer = 0 To nA - 1
          B.X.Add(v(0) / 2 * Math.Cos(v(1) + j * 2 * Math.PI / nA))
          B.Y.Add(v(0) / 2 * Math.Sin(v(1) + j * 2 * Math.PI / nA))
        Next
        p += 1
      Else
        ' Coordinates from the column corner, up to the load group "7".
        While L(p).Trim <> "7"
          v = Fields(L(p), 10, 10)
          B.X.Add(v(0) - B.a / 2) : B.Y.Add(v(1) - B.b / 2)
          p += 1
        End While
      End If
      p += 1
      While L(p).Trim.Length > 0
        B.Rows.Add(Fields(L(p), 5, 10, 10, 10, 10, 10, 10, 10, 10))
        p += 1
      End While
      ' blank line, construction rule, "8", "12", edges, joint lever
      v = Fields(L(p + 4), 10, 10, 10, 10, 10, 10, 10, 10)
      For j As Integer = 0 To 3
        B.Edge(j) = v(j)
      Next
      B.hn = v(4) : B.FuD = v(5) : B.k = v(6)
      B.Lever = Fields(L(p + 5), 10)(0)
      p += 6
      ' The joint under the column as 40 x 40 cells (round column: the cells inside the circle).
      Const n As Integer = 40
      B.dA = (B.a / n) * (B.b / n)
      For ix As Integer = 0 To n - 1
        For iy As Integer = 0 To n - 1
          Dim cx As Double = (ix + 0.5) * B.a / n - B.a / 2, cy As Double = (iy + 0.5) * B.b / n - B.b / 2
          If Not B.Round OrElse cx * cx + cy * cy <= B.a * B.a / 4 Then B.CX.Add(cx) : B.CY.Add(cy)
        Next
      Next
      Blocks.Add(B)
    End While
    Return Blocks
  End Function
#End Region

#Region "statics"
  ''' <summary>
  ''' Rigid base plate: a plane of shortening eps(x, y) = u0 + u1 x + u2 y. Anchors: F = Es A_s eps
  ''' (tension and compression); with Concrete, the cells of the joint: sigma = E_cm eps where
  ''' eps > 0, else 0. Equilibrium: sum F = N, sum F x = My, sum F y = Mx (a moment shifts the
  ''' compression resultant along +x resp. +y). The compressed cells are found by repeating the
  ''' linear solve with the cells compressed in the last result. Ok is False when no equilibrium
  ''' is found (e.g. a moment about the line of two anchors in erection).
  ''' </summary>
  Private Function Solve(ByVal B As Block, ByVal N As Double, ByVal Mx As Double, ByVal My As Double, _
                         ByVal Concrete As Boolean, ByRef Ok As Boolean) As Double()
    Dim u() As Double = Nothing
    Dim Active(B.CX.Count - 1) As Boolean
    For c As Integer = 0 To Active.Length - 1
      Active(c) = Concrete
    Next
    For Iteration As Integer = 1 To 50
      Dim K(2, 2) As Double
      For i As Integer = 0 To B.X.Count - 1
        AddStiffness(K, B.Es * B.Asb, B.X(i), B.Y(i))
      Next
      For c As Integer = 0 To Active.Length - 1
        If Active(c) Then AddStiffness(K, B.Ecm * B.dA, B.CX(c), B.CY(c))
      Next
      u = Solve3(K, New Double() {N, My, Mx})
      If Not Concrete Then Exit For
      Dim Changed As Boolean = False
      For c As Integer = 0 To Active.Length - 1
        Dim IsOn As Boolean = Eps(u, B.CX(c), B.CY(c)) > 0
        If IsOn <> Active(c) Then Changed = True : Active(c) = IsOn
      Next
      If Not Changed Then Exit For
    Next
    ' Check the equilibrium of the final state.
    Dim R(2) As Double
    For i As Integer = 0 To B.X.Count - 1
      AddForce(R, B.Es * B.Asb * Eps(u, B.X(i), B.Y(i)), B.X(i), B.Y(i))
    Next
    If Concrete Then
      For c As Integer = 0 To B.CX.Count - 1
        AddForce(R, B.Ecm * B.dA * Math.Max(0, Eps(u, B.CX(c), B.CY(c))), B.CX(c), B.CY(c))
      Next
    End If
    Dim Arm As Double = Math.Max(B.a, B.b) / 2
    Dim Err As Double = Math.Abs(R(0) - N) + (Math.Abs(R(1) - My) + Math.Abs(R(2) - Mx)) / Arm
    Ok = Err <= 0.001 * (Math.Abs(N) + (Math.Abs(My) + Math.Abs(Mx)) / Arm) + 1
    Return u
  End Function

  Private Function Eps(ByVal u() As Double, ByVal x As Double, ByVal y As Double) As Double
    Return u(0) + u(1) * x + u(2) * y
  End Function

  Private Sub AddStiffness(ByVal K(,) As Double, ByVal s As Double, ByVal x As Double, ByVal y As Double)
    Dim r() As Double = {1, x, y}
    For i As Integer = 0 To 2
      For j As Integer = 0 To 2
        K(i, j) += s * r(i) * r(j)
      Next
    Next
  End Sub

  Private Sub AddForce(ByVal R() As Double, ByVal F As Double, ByVal x As Double, ByVal y As Double)
    R(0) += F : R(1) += F * x : R(2) += F * y
  End Sub

  ''' <summary>3 x 3 linear system (Gauss, partial pivoting); a tiny diagonal term keeps a
  ''' mechanism solvable, the equilibrium check then reports it.</summary>
  Private Function Solve3(ByVal K(,) As Double, ByVal R() As Double) As Double()
    Dim Ridge As Double = 0.000000000001 * (K(0, 0) + K(1, 1) + K(2, 2))
    Dim M(2, 3) As Double
    For i As Integer = 0 To 2
      For j As Integer = 0 To 2
        M(i, j) = K(i, j)
      Next
      M(i, i) += Ridge : M(i, 3) = R(i)
    Next
    For c As Integer = 0 To 2
      Dim P As Integer = c
      For i As Integer = c + 1 To 2
        If Math.Abs(M(i, c)) > Math.Abs(M(P, c)) Then P = i
      Next
      For j As Integer = 0 To 3
        Dim t As Double = M(c, j) : M(c, j) = M(P, j) : M(P, j) = t
      Next
      For i As Integer = c + 1 To 2
        Dim f As Double = M(i, c) / M(c, c)
        For j As Integer = c To 3
          M(i, j) -= f * M(c, j)
        Next
      Next
    Next
    Dim u(2) As Double
    For i As Integer = 2 To 0 Step -1
      Dim s As Double = M(i, 3)
      For j As Integer = i + 1 To 2
        s -= M(i, j) * u(j)
      Next
      u(i) = s / M(i, i)
    Next
    Return u
  End Function
#End Region

#Region "checks"
  ''' <summary>Utilisation in whole percent (capped at 9999).</summary>
  Private Function Util(ByVal Action As Double, ByVal Capacity As Double) As Double
    If Action <= 0 Then Return 0
    If Capacity <= 0 Then Return 9999
    Return Math.Min(9999, Math.Round(100 * Action / Capacity, MidpointRounding.AwayFromZero))
  End Function

  ''' <summary>Distance of anchor i to edge j (l, r, u, o); Free when that edge is inactive.</summary>
  Private Function EdgeDist(ByVal B As Block, ByVal i As Integer, ByVal j As Integer) As Double
    If B.Edge(j) >= Free Then Return 1.0E+9
    Select Case j
      Case 0 : Return B.Edge(0) + B.X(i) - B.X.Min
      Case 1 : Return B.Edge(1) + B.X.Max - B.X(i)
      Case 2 : Return B.Edge(2) + B.Y(i) - B.Y.Min
      Case Else : Return B.Edge(3) + B.Y.Max - B.Y(i)
    End Select
  End Function

  Private ReadOnly EdgeName() As String = {"-x", "+x", "-y", "+y"}

  ''' <summary>Bond strength for good bond (EC2 form), f_ck taken as 0.8 x cube strength.</summary>
  Private Function fbd(ByVal B As Block) As Double
    Return 2.25 * 0.7 * 0.3 * Math.Pow(0.8 * B.fcF, 2 / 3) / 1.5
  End Function

  ''' <summary>
  ''' Concrete cone of the anchors Idx (CC method, simplified): projected area as a rectangle
  ''' around the anchors, spans capped at s_cr per gap, edges cut at c_cr; psi_ec from the
  ''' offset (ex, ey) of the load resultant; k = 7.2 (psi_ucr = 1.4 for uncracked concrete).
  ''' Writes the CC values under Prefix and returns N_R,c in N.
  ''' </summary>
  Private Function Cone(ByVal B As Block, ByVal Idx As List(Of Integer), ByVal ex As Double, ByVal ey As Double, _
                        ByVal Gamma As Double, ByVal O As StringBuilder, ByVal Prefix As String, ByRef cmin As Double) As Double
    Dim hef As Double = Math.Max(B.hef, 1), scr As Double = 3 * hef, ccr As Double = 1.5 * hef
    Dim c(3) As Double
    For Each j As Integer In {0, 1, 2, 3}
      c(j) = Idx.Min(Function(i) EdgeDist(B, i, j))
    Next
    Dim Gaps As Double = scr * (Idx.Count - 1)
    Dim Lx As Double = Math.Min(c(0), ccr) + Math.Min(Idx.Max(Function(i) B.X(i)) - Idx.Min(Function(i) B.X(i)), Gaps) + Math.Min(c(1), ccr)
    Dim Ly As Double = Math.Min(c(2), ccr) + Math.Min(Idx.Max(Function(i) B.Y(i)) - Idx.Min(Function(i) B.Y(i)), Gaps) + Math.Min(c(3), ccr)
    Dim A0 As Double = scr * scr, A As Double = Math.Min(Lx * Ly, Idx.Count * A0)
    cmin = Math.Min(c.Min, 10000)
    Dim psi_s As Double = Math.Min(1, 0.7 + 0.3 * cmin / ccr)
    Dim psi_ec1 As Double = 1 / (1 + 2 * Math.Abs(ex) / scr), psi_ec2 As Double = 1 / (1 + 2 * Math.Abs(ey) / scr)
    Dim psi_re As Double = Math.Min(1, 0.5 + hef / 200)
    Dim psi_ucr As Double = If(B.Uncracked, 1.4, 1.0)
    Dim NRkc0 As Double = 7.2 * Math.Sqrt(B.fcF) * Math.Pow(hef, 1.5)
    Dim NRc As Double = NRkc0 * A / A0 * psi_s * psi_ec1 * psi_ec2 * psi_re * psi_ucr / Gamma
    Put(O, Prefix & ".Exists", True)
    Put(O, Prefix & ".h_ef", hef) : Put(O, Prefix & ".f_cc", B.fcF)
    Put(O, Prefix & ".A_c_N", A) : Put(O, Prefix & ".A_c_N0", A0)
    Put(O, Prefix & ".c_cr_N", ccr) : Put(O, Prefix & ".S_cr_N", scr)
    Put(O, Prefix & ".psi_s_N", psi_s) : Put(O, Prefix & ".psi_ec1_N", psi_ec1) : Put(O, Prefix & ".psi_ec2_N", psi_ec2)
    Put(O, Prefix & ".psi_re_N", psi_re) : Put(O, Prefix & ".psi_ucr_N", psi_ucr) : Put(O, Prefix & ".gamma_M_c", Gamma)
    Return NRc
  End Function

  ''' <summary>Design compressive strength from a cube strength: 0.85 x 0.8 f_c,cube / 1.5.</summary>
  Private Function fcd(ByVal fcube As Double) As Double
    Return 0.85 * 0.8 * fcube / 1.5
  End Function

  ''' <summary>Writes one summary check (forces in N) and returns its utilisation.</summary>
  Private Function Part(ByVal O As StringBuilder, ByVal Name As String, ByVal Action As Double, ByVal Capacity As Double) As Double
    Dim U As Double = Util(Action, Capacity)
    Put(O, Name & ".Exists", True)
    Put(O, Name & ".Action", Action) : Put(O, Name & ".Capacity", Capacity)
    Put(O, Name & ".Exploitation", U) : Put(O, Name & ".Status", U <= 100)
    Return U
  End Function

  Private Sub Put(ByVal O As StringBuilder, ByVal Name As String, ByVal Value As Object)
    If TypeOf Value Is Double Then
      O.AppendLine(Name & " " & CDbl(Value).ToString("0.0###", Inv))
    Else
      O.AppendLine(Name & " " & Convert.ToString(Value, Inv))
    End If
  End Sub

  Private Function Pt(ByVal Label As String, ByVal x As Double, ByVal y As Double) As String
    ' Geometry.GetPoint needs three or more space-separated fields after the colon: the fixed
    ' columns leave at least two spaces before each value.
    Return String.Format(Inv, "{0,4}:{1,12:0.00}{2,12:0.00}", Label, x, y)
  End Function

  ''' <summary>
  ''' One load row: statics, geometry, and the checks of the twelve failure modes
  ''' (LORRALOR.eFailureMode; status file numbers them from 1):
  '''  0 steel (tension)        max anchor tension / (N_Rk,s / gamma_Ms,N)
  '''  1 pull-out               headed: max tension / (N_Rk,p / gamma_Mc,N); bar anchor: bond
  '''                           length needed for the max tension / embedment hn
  '''  2 concrete cone          tension resultant / cone of the tensioned anchors (not with
  '''                           tension bars, which take it over, mode 6)
  '''  3 local edge break-out   headed anchor nearer than h_ef/2 to an edge: 8 c1 sqrt(A_h) sqrt(f_cc)
  '''  4 steel (shear)          shear per anchor / (V_Rk,s / gamma_Ms,V)
  '''  5 pry-out                shear / (k x cone of all anchors)
  '''  6 anchor reinforcement   tension resultant / (2 bars per tensioned anchor x A_s f_yd)
  '''  7 concrete edge (shear)  shear towards an edge / edge resistance (CC form), or with shear
  '''                           bars / (2 bars per anchor on that edge x A_s f_yd)
  '''  8 -
  '''  9 most loaded side       end: max joint stress / f_cd (column; foundation x 2 as partial
  '''                           area); erection: max anchor compression
  '''                           / (N_Rk,s / gamma_Ms,N)
  ''' 10 N-V interaction        (beta_N)^1.5 + (beta_V)^1.5 from the largest of 0-3, 6 and 4, 5, 7
  ''' 11 bending (erection)     N/N_Rd,s + V l / M_Rd,s, l = last line of the block (joint +
  '''                           half the bolt length)
  ''' End state only: the shoe's n bars d3 take the max anchor tension ("Reinforcement"); this
  ''' enters the load case status of Out_end, not the status file.
  ''' Design rows are multiplied by their factor unless they are design values; erection rows
  ''' carry the erection factor already. Shear is shared equally by all anchors.
  ''' </summary>
  Private Sub Calculate(ByVal B As Block, ByVal Row() As Double, ByVal Index As Integer, ByVal Mon As Boolean, _
                        ByVal S As StringBuilder, ByVal G As StringBuilder, ByVal O As StringBuilder)
    Dim Fac As Double = If(Row(0) = 1 AndAlso Not B.DesignValues, Row(8), 1.0)
    Dim N As Double = Row(1) * Fac, Mx As Double = Row(2) * Fac, My As Double = Row(3) * Fac
    Dim Vx As Double = Row(4) * Fac, Vy As Double = Row(5) * Fac
    Dim Ok As Boolean
    Dim u() As Double = Solve(B, N, Mx, My, Not Mon, Ok)
    Dim nb As Integer = B.X.Count
    Dim Ec As Double = If(Mon, 0, B.Ecm)

    ' Forces, resultants and their points
    Dim F(nb - 1) As Double
    Dim Z, Zx, Zy, D, Dx, Dy As Double
    Dim Tension As New List(Of Integer)
    For i As Integer = 0 To nb - 1
      F(i) = B.Es * B.Asb * Eps(u, B.X(i), B.Y(i))
      If F(i) < 0 Then
        Z += F(i) : Zx += F(i) * B.X(i) : Zy += F(i) * B.Y(i) : Tension.Add(i)
      Else
        D += F(i) : Dx += F(i) * B.X(i) : Dy += F(i) * B.Y(i)
      End If
    Next
    For c As Integer = 0 To B.CX.Count - 1
      Dim Fc As Double = Ec * B.dA * Math.Max(0, Eps(u, B.CX(c), B.CY(c)))
      D += Fc : Dx += Fc * B.CX(c) : Dy += Fc * B.CY(c)
    Next
    If Z < 0 Then Zx /= Z : Zy /= Z Else Zx = 10000 : Zy = 10000
    If D > 0 Then Dx /= D : Dy /= D Else Dx = 10000 : Dy = 10000

    ' Column edge points: 4 corners, or 16 points for the round column.
    Dim PX As New List(Of Double), PY As New List(Of Double)
    If B.Round Then
      For j As Integer = 0 To 15
        PX.Add(B.a / 2 * Math.Cos(j * Math.PI / 8)) : PY.Add(B.a / 2 * Math.Sin(j * Math.PI / 8))
      Next
    Else
      PX.AddRange({-B.a / 2, B.a / 2, B.a / 2, -B.a / 2}) : PY.AddRange({-B.b / 2, -B.b / 2, B.b / 2, B.b / 2})
    End If
    Dim Sigma As New List(Of Double)
    For j As Integer = 0 To PX.Count - 1
      Sigma.Add(Ec * Math.Max(0, Eps(u, PX(j), PY(j))))
    Next

    ' Neutral line eps = 0, clipped to the column (nothing drawn when it misses it).
    Dim NL() As Double = {0, 0, 0, 0}
    Dim g2 As Double = u(1) * u(1) + u(2) * u(2)
    If g2 > 0 Then
      Dim p0x As Double = -u(0) * u(1) / g2, p0y As Double = -u(0) * u(2) / g2
      Dim ux As Double = -u(2) / Math.Sqrt(g2), uy As Double = u(1) / Math.Sqrt(g2)
      Dim t0 As Double = -1.0E+30, t1 As Double = 1.0E+30
      If B.Round Then
        Dim q As Double = B.a * B.a / 4 - (p0x * p0x + p0y * p0y)
        If q > 0 Then t0 = -Math.Sqrt(q) : t1 = Math.Sqrt(q) Else t0 = 1 : t1 = 0
      Else
        For Each Axis As Double() In {New Double() {p0x, ux, B.a / 2}, New Double() {p0y, uy, B.b / 2}}
          If Math.Abs(Axis(1)) < 0.000000000001 Then
            If Math.Abs(Axis(0)) > Axis(2) Then t0 = 1 : t1 = 0
          Else
            Dim ta As Double = (-Axis(2) - Axis(0)) / Axis(1), tb As Double = (Axis(2) - Axis(0)) / Axis(1)
            t0 = Math.Max(t0, Math.Min(ta, tb)) : t1 = Math.Min(t1, Math.Max(ta, tb))
          End If
        Next
      End If
      If t0 < t1 Then NL = New Double() {p0x + t0 * ux, p0y + t0 * uy, p0x + t1 * ux, p0y + t1 * uy}
    End If

    G.AppendLine("[Lastfall]").AppendLine("Lastfall " & Index.ToString)
    G.AppendLine("[Koordinate der Anker]")
    For i As Integer = 0 To nb - 1
      G.AppendLine(Pt((i + 1).ToString, B.X(i), B.Y(i)))
    Next
    G.AppendLine("[Koordinaten der Stutzenkanten]")
    For j As Integer = 0 To PX.Count - 1
      G.AppendLine(Pt(ChrW(97 + j), PX(j), PY(j)))
    Next
    G.AppendLine("[Koordinaten der Nullinie]").AppendLine(Pt("1", NL(0), NL(1))).AppendLine(Pt("2", NL(2), NL(3)))
    G.AppendLine("[Koordinaten des Zug- und Druckpunktes]").AppendLine(Pt("Z", Zx, Zy)).AppendLine(Pt("D", Dx, Dy))
    G.AppendLine("[Zug- und Druckkraft]")
    G.AppendLine(String.Format(Inv, "   Z:{0,14:0.0}", Z)).AppendLine(String.Format(Inv, "   D:{0,14:0.0}", D))
    G.AppendLine("[Betonspannungen in Stutzenkanten]")
    For j As Integer = 0 To PX.Count - 1
      G.AppendLine(String.Format(Inv, "{0,4}:{1,12:0.00}", ChrW(97 + j), Sigma(j)))
    Next
    G.AppendLine("[Kr" & ChrW(228) & "fte in den Ankern]")
    For i As Integer = 0 To nb - 1
      G.AppendLine(String.Format(Inv, "{0,4}:{1,14:0.0}", i + 1, F(i)))
    Next

    ' Checks
    O.AppendLine("LoadCase " & Index.ToString)
    Dim U_(11) As Double
    Dim Tmax As Double = Math.Max(0, -F.Min), Cmax As Double = Math.Max(0, F.Max), T As Double = -Z
    Dim V As Double = Math.Sqrt(Vx * Vx + Vy * Vy), Vb As Double = V / nb
    Dim hef As Double = B.hef
    Dim NRds As Double = B.NRks / B.gMsN
    Dim Reinforcement As Double = 0

    If Tmax > 0 Then
      U_(0) = Part(O, "PULL_SteelBreakdown", Tmax, NRds)
      If B.Headed Then
        U_(1) = Part(O, "PULL_PullOut", Tmax, B.NRkp / B.gMcN)
      Else
        Dim lb As Double = B.d1 / 4 * (Tmax / (Math.PI * B.d1 * B.d1 / 4)) / fbd(B)
        U_(1) = Util(lb, B.hn)
        Put(O, "PULL_AnchorageLength.Exists", True) : Put(O, "PULL_AnchorageLength.ExistingLength", B.hn)
        Put(O, "PULL_AnchorageLength.EndAnchorage_Good", lb) : Put(O, "PULL_AnchorageLength.EndAnchorage_Bad", lb / 0.7)
        Put(O, "PULL_AnchorageLength.LappedReinforcementBars_Good", 1.5 * lb)
        Put(O, "PULL_AnchorageLength.LappedReinforcementBars_Bad", 1.5 * lb / 0.7)
        Put(O, "PULL_AnchorageLength.Exploitation", U_(1)) : Put(O, "PULL_AnchorageLength.Status", U_(1) <= 100)
      End If

      ' Cone of the tensioned anchors, eccentricity of the tension resultant to their centroid.
      Dim ex As Double = Zx - Tension.Average(Function(i) B.X(i)), ey As Double = Zy - Tension.Average(Function(i) B.Y(i))
      Dim cmin As Double
      Dim NRc As Double = Cone(B, Tension, ex, ey, B.gMcN, O, "PULL_CC_ConcreteFail_PULL", cmin)
      Put(O, "PULL_CC_ConcreteFail_PULL.c", cmin)
      Put(O, "PULL_CC_ConcreteFail_PULL.N_Rk_c0", 7.2 * Math.Sqrt(B.fcF) * Math.Pow(Math.Max(hef, 1), 1.5))
      Put(O, "PULL_CC_ConcreteFail_PULL.N_R_cg", NRc) : Put(O, "PULL_CC_ConcreteFail_PULL.N_S_dg", T)
      If B.dsZ > 0 Then
        Dim Bars As Integer = 2 * Tension.Count
        U_(6) = Part(O, "PULL_ConcreteFail_WITH_Reinforcement", T, Bars * Math.PI * B.dsZ * B.dsZ / 4 * fyd)
        Put(O, "PULL_ConcreteFail_WITH_Reinforcement.Count", Bars)
        Put(O, "PULL_ConcreteFail_WITH_Reinforcement.Diameter", B.dsZ)
        Put(O, "PULL_ConcreteFail_WITH_Reinforcement.Length", Math.Ceiling(hef + B.dsZ / 4 * fyd / fbd(B)))
      Else
        U_(2) = Part(O, "PULL_ConcreteFail_WITHOUT_Reinforcement", T, NRc)
      End If

      ' Local break-out of a headed anchor near an edge
      If B.Headed AndAlso B.EdgeNear Then
        Dim Ah As Double = Math.PI / 4 * (B.d2 * B.d2 - B.d1 * B.d1)
        Dim Best As Double = -1, c1b, Fb, Rb As Double, Side As String = ""
        For Each i As Integer In Tension
          For j As Integer = 0 To 3
            Dim c1 As Double = EdgeDist(B, i, j)
            If c1 < 0.5 * hef Then
              Dim R As Double = 8 * c1 * Math.Sqrt(Math.Max(Ah, 0)) * Math.Sqrt(B.fcF) / B.gMcN
              If Util(-F(i), R) > Best Then Best = Util(-F(i), R) : c1b = c1 : Fb = -F(i) : Rb = R : Side = EdgeName(j)
            End If
          Next
        Next
        If Best >= 0 Then
          U_(3) = Part(O, "PULL_localConcreteFail_edgenear_anchorage", Fb, Rb)
          Put(O, "PULL_localConcreteFail_edgenear_anchorage.Orientation", Side)
          Const P As String = "PULL_CC_localConcreteFail_edgenear_anchorage"
          Put(O, P & ".Exists", True) : Put(O, P & ".Orientation", Side)
          Put(O, P & ".h_ef", hef) : Put(O, P & ".f_cc", B.fcF)
          Put(O, P & ".A_c_Nb", 16 * c1b * c1b) : Put(O, P & ".A_c_Nb0", 16 * c1b * c1b)
          Put(O, P & ".c_1", c1b) : Put(O, P & ".d_1", B.d1)
          Put(O, P & ".psi_s_Nb", 1.0) : Put(O, P & ".psi_ec1_Nb", 1.0) : Put(O, P & ".psi_ec2_Nb", 1.0)
          Put(O, P & ".gamma_M_c", B.gMcN) : Put(O, P & ".N_R_cb", Rb) : Put(O, P & ".N_S_dg", Fb)
        End If
      End If
    End If

    If V > 0 Then
      U_(4) = Part(O, "SHEAR_SteelBreakdown", Vb, B.VRks / B.gMsV)

      ' Pry-out: k x cone of all anchors
      Dim All As New List(Of Integer)(Enumerable.Range(0, nb))
      Dim VRcp As Double = If(hef >= 60, 2, 1) * Cone(B, All, 0, 0, B.gMcV, O, "SHEAR_CC_ConcreteFail", 0)
      Put(O, "SHEAR_CC_ConcreteFail.V_R_c1h", VRcp) : Put(O, "SHEAR_CC_ConcreteFail.V_S_dh", V)
      U_(5) = Part(O, "SHEAR_ConcreteFail_TurnedAwaySide", V, VRcp)

      ' Edge failure: every active edge the shear points to; the worst one is reported.
      Dim Best As Double = -1, Bj As Integer, BV, BR, Bc1, BV0, BAv, BAv0, Bpsih As Double
      Dim Toward() As Double = {-Vx, Vx, -Vy, Vy}
      For Each j As Integer In {0, 1, 2, 3}
        Dim Vj As Double = Toward(j)
        If B.Edge(j) < Free AndAlso Vj > 0 Then
          Dim c1 As Double = B.Edge(j), dn As Double = B.d1, lf As Double = Math.Max(hef, 1)
          Dim OnEdge As List(Of Integer) = Enumerable.Range(0, nb).Where(Function(i) EdgeDist(B, i, j) < c1 + 1).ToList
          Dim Along As List(Of Double) = OnEdge.Select(Function(i) If(j < 2, B.Y(i), B.X(i))).ToList
          Dim V0 As Double = If(B.Uncracked, 2.4, 1.7) * Math.Pow(dn, 0.1 * Math.Sqrt(lf / c1)) * Math.Pow(lf, 0.1 * Math.Pow(dn / c1, 0.2)) _
                             * Math.Sqrt(B.fcF) * Math.Pow(c1, 1.5)
          Dim Av0 As Double = 4.5 * c1 * c1
          Dim Av As Double = Math.Min(1.5 * c1, B.FuD) * (3 * c1 + Math.Min(Along.Max - Along.Min, 3 * c1 * (OnEdge.Count - 1)))
          Dim psih As Double = Math.Max(1, Math.Sqrt(1.5 * c1 / B.FuD))
          Dim R As Double = V0 * Av / Av0 * psih / B.gMcV
          If B.dsQ > 0 Then R = 2 * OnEdge.Count * Math.PI * B.dsQ * B.dsQ / 4 * fyd
          If Util(Vj, R) > Best Then
            Best = Util(Vj, R) : Bj = j : BV = Vj : BR = R : Bc1 = c1 : BV0 = V0 : BAv = Av : BAv0 = Av0 : Bpsih = psih
          End If
        End If
      Next
      If Best >= 0 Then
        If B.dsQ > 0 Then
          U_(7) = Part(O, "SHEAR_BackingReinforcement", BV, BR)
          Put(O, "SHEAR_BackingReinforcement.Orientation", EdgeName(Bj))
          Put(O, "SHEAR_BackingReinforcement.Diameter", B.dsQ)
          Put(O, "SHEAR_BackingReinforcement.Length", Math.Ceiling(Bc1 + B.dsQ / 4 * fyd / fbd(B)))
        Else
          U_(7) = Part(O, "SHEAR_ConcreteBorderFail", BV, BR)
          Put(O, "SHEAR_ConcreteBorderFail.Orientation", EdgeName(Bj))
          Const P As String = "SHEAR_CC_ConcreteBorderFail"
          Put(O, P & ".Exists", True) : Put(O, P & ".Orientation", EdgeName(Bj))
          Put(O, P & ".l_f", Math.Max(hef, 1)) : Put(O, P & ".d_nom", B.d1) : Put(O, P & ".c_1", Bc1) : Put(O, P & ".f_cc", B.fcF)
          Put(O, P & ".V_Rk_c0", BV0) : Put(O, P & ".A_c_V", BAv) : Put(O, P & ".A_c_V0", BAv0)
          Put(O, P & ".psi_s_V", 1.0) : Put(O, P & ".psi_h_V", Bpsih) : Put(O, P & ".psi_a_V", 1.0)
          Put(O, P & ".psi_ec_V", 1.0) : Put(O, P & ".psi_ucr_V", 1.0) : Put(O, P & ".gamma_M_c", B.gMcV)
          Put(O, P & ".V_R_ch", BR) : Put(O, P & ".V_S_dh", BV)
        End If
      End If
    End If

    ' Most loaded side
    If Mon Then
      U_(9) = Util(Cmax, NRds)
    Else
      ' The joint bears on the column and, as a partial area, on the foundation (x 2).
      U_(9) = Util(Sigma.Max, Math.Min(If(B.fcS > 0, fcd(B.fcS), 1.0E+9), 2 * fcd(B.fcF)))
    End If

    ' N-V interaction
    If Tmax > 0 AndAlso V > 0 Then
      Dim bN As Double = Math.Max(Math.Max(U_(0), U_(1)), Math.Max(Math.Max(U_(2), U_(3)), U_(6))) / 100
      Dim bV As Double = Math.Max(U_(4), Math.Max(U_(5), U_(7))) / 100
      Dim NV As Double = Math.Pow(bN, 1.5) + Math.Pow(bV, 1.5)
      U_(10) = Math.Min(9999, Math.Round(100 * NV, MidpointRounding.AwayFromZero))
      Const P As String = "Pull_ShearPull_Interaction"
      Put(O, P & ".Exists", True)
      Put(O, P & ".N_Sdh", Tmax / 1000) : Put(O, P & ".N_Rdh", If(bN > 0, Tmax / bN / 1000, 0)) : Put(O, P & ".N_S_D", bN)
      Put(O, P & ".V_Sdh", Vb / 1000) : Put(O, P & ".V_Rdh", If(bV > 0, Vb / bV / 1000, 0)) : Put(O, P & ".V_S_D", bV)
      Put(O, P & ".N_V_S_D", NV) : Put(O, P & ".Exploitation", U_(10)) : Put(O, P & ".Status", U_(10) <= 100)
    End If

    ' Bending of the anchors over the open joint (erection only)
    If Mon AndAlso V > 0 AndAlso B.Lever > 0 Then
      Dim nr As Double = Math.Max(Tmax, Cmax) / NRds, mr As Double = Vb * B.Lever / (B.MRks / B.gMsV)
      U_(11) = Math.Min(9999, Math.Round(100 * (nr + mr), MidpointRounding.AwayFromZero))
      Put(O, "Bending.Exists", True)
      Put(O, "Bending.N_Sd__N_Rd_S", nr) : Put(O, "Bending.M_Sd__M_Rd_S", mr) : Put(O, "Bending.N_M_S_D", nr + mr)
      Put(O, "Bending.Exploitation", U_(11)) : Put(O, "Bending.Status", U_(11) <= 100)
    End If

    ' End state: the shoe's bars (n x d3) carry the largest anchor tension into the column.
    If Not Mon AndAlso B.nBars > 0 Then
      Reinforcement = Part(O, "Reinforcement", Tmax, B.nBars * Math.PI * B.d3 * B.d3 / 4 * fyd)
    End If

    Put(O, "Status", Ok AndAlso Reinforcement <= 100 AndAlso U_.Max <= 100)

    S.AppendLine("X Lastfall " & Index.ToString)
    For m As Integer = 0 To 11
      S.AppendLine(String.Format(Inv, "{0,5}{1,6} %", m + 1, U_(m)))
    Next
    S.AppendLine("    0 Betonquerschnitt = " & If(Ok, "JA", "NEIN"))
  End Sub
#End Region

End Module
