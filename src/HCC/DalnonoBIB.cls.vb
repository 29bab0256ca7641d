' Holds the parameters of one named entry from the fixed-width catalogue dalnono.bib as read-only
' Single properties, usually reached through the shared instance Obj. Load first calls Clear. It
' then copies values from fixed column offsets of the first matching record into the backing
' fields, and the properties return them until the next Load or Clear. A selector column decides
' whether seven extra fields are read; for other records those stay zero.
Namespace HCC

	Public Class DalnonoBIB

		''' <summary>
		''' One shared instance, so every reader of Obj sees the values of the last Load or Clear
		''' made on it.
		''' </summary>
		Public Shared Obj As New DalnonoBIB

		ReadOnly Property Name() As String
			Get
				Return _Name
			End Get
		End Property

		Private _Name As String
		Private _hn As Single
		Private _hef As Single
		Private _k As Single
		Private _d1 As Single
		Private _d2 As Single
		Private _d3 As Single
		Private _a As Single
		Private _s_min As Single
		Private _c_min As Single
		Private _N_Rks As Single
		Private _N_Rkp As Single
		Private _V_Rks As Single
		Private _M_Rks As Single
		Private _gamma_mcN As Single
		Private _gamma_mcV As Single
		Private _gamma_msN As Single
		Private _gamma_msV As Single
		Private _gamma_mshN As Single
		Private _gamma_shV As Single
		Private _joint As Single
		Private _n As Single
		Private _f As Single

		ReadOnly Property hn() As Single
			Get
				Return _hn
			End Get
		End Property

		ReadOnly Property hef() As Single
			Get
				Return _hef
			End Get
		End Property

		ReadOnly Property k() As Single
			Get
				Return _k
			End Get
		End Property

		ReadOnly Property d1() As Single
			Get
				Return _d1
			End Get
		End Property

		ReadOnly Property d2() As Single
			Get
				Return _d2
			End Get
		End Property

		ReadOnly Property d3() As Single
			Get
				Return _d3
			End Get
		End Property

		ReadOnly Property a() As Single
			Get
				Return _a
			End Get
		End Property

		ReadOnly Property s_min() As Single
			Get
				Return _s_min
			End Get
		End Property

		ReadOnly Property c_min() As Single
			Get
				Return _c_min
			End Get
		End Property

		ReadOnly Property N_Rks() As Single
			Get
				Return _N_Rks
			End Get
		End Property

		ReadOnly Property N_Rkp() As Single
			Get
				Return _N_Rkp
			End Get
		End Property

		ReadOnly Property V_Rks() As Single
			Get
				Return _V_Rks
			End Get
		End Property

		ReadOnly Property M_Rks() As Single
			Get
				Return _M_Rks
			End Get
		End Property

		ReadOnly Property gamma_mcN() As Single
			Get
				Return _gamma_mcN
			End Get
		End Property

		ReadOnly Property gamma_mcV() As Single
			Get
				Return _gamma_mcV
			End Get
		End Property

		ReadOnly Property gamma_msN() As Single
			Get
				Return _gamma_msN
			End Get
		End Property

		ReadOnly Property gamma_msV() As Single
			Get
				Return _gamma_msV
			End Get
		End Property

		ReadOnly Property gamma_mshN() As Single
			Get
				Return _gamma_mshN
			End Get
		End Property

		ReadOnly Property gamma_shV() As Single
			Get
				Return _gamma_shV
			End Get
		End Property

		ReadOnly Property joint() As Single
			Get
				Return _joint
			End Get
		End Property

		ReadOnly Property n() As Single
			Get
				Return _n
			End Get
		End Property

		ReadOnly Property f() As Single
			Get
				Return _f
			End Get
		End Property

		Sub Clear()

			' Load calls this before searching, so an unmatched name or a failed read never leaves
			' values of an earlier entry behind.
			_Name = ""
			_hn = 0.0!
			_hef = 0.0!
			_k = 0.0!
			_d1 = 0.0!
			_d2 = 0.0!
			_d3 = 0.0!
			_a = 0.0!
			_s_min = 0.0!
			_c_min = 0.0!
			_N_Rks = 0.0!
			_N_Rkp = 0.0!
			_V_Rks = 0.0!
			_M_Rks = 0.0!
			_gamma_mcN = 0.0!
			_gamma_mcV = 0.0!
			_gamma_msN = 0.0!
			_gamma_msV = 0.0!
			_gamma_mshN = 0.0!
			_gamma_shV = 0.0!
			_joint = 0.0!
			_n = 0.0!
			_f = 0.0!

		End Sub

		''' <summary>
		''' Looks up BName in the fixed-width catalogue dalnono.bib in the startup path. Only the
		''' first record whose first 25 characters, trimmed, equal BName is used. A missing name
		''' leaves every field at the zero set by Clear. A missing file or any read or parse error
		''' clears all fields and is passed on to the caller.
		''' </summary>
		Sub Load(ByVal BName As String)
			Dim RecordFound As Integer
			' Shadows the hef property inside this method; it holds the selector column, and only
			' the value 2 turns on the extra fields.
			Dim hef As Integer
			Dim RPLAnz As Integer
			Dim RSName As String
			Dim myString As String

			' A decimal separator of '.' makes Convert.ToSingle read "12.5" as 12.5 whatever the
			' machine's culture is; a blank or non-numeric column throws and ends in the Catch.
			Dim nfi As New System.Globalization.NumberFormatInfo
			Dim Ifp As System.IFormatProvider = nfi
			nfi.NumberDecimalSeparator = "."

			Try
				Clear()
				' File number 1 is fixed and freed in Finally, so it must not be open elsewhere
				' while Load runs.
				FileOpen(1, [Global].StartupPath + "dalnono" + ".bib", OpenMode.Input)
				'Lesen der Ankerparameterbein der Eingabedatei
				While Not EOF(1)
					Input(1, myString)
					' Every column is read from a fixed offset, and the last one ends at character
					' 260, so a shorter record makes Substring throw.
					RSName = myString.Substring(0, 25).Trim
					If RSName = BName And RecordFound = 0 Then
						RecordFound = 1
						' Val takes the leading number and gives 0 for a blank column, so a blank
						' selector means the basic field set.
						hef = Val(myString.Substring(25, 10).Trim)
						RPLAnz = Val(myString.Substring(235, 5).Trim)
						_Name = myString.Substring(0, 25).Trim
						_hn = Convert.ToSingle(myString.Substring(35, 10).Trim, nfi)

						Dim HelpSingle As Integer
						' _hef is the column at 35 minus the column at 45, that is hn minus k,
						' rounded to a whole number: 110.0 and 30.5 give 79.5, which
						' Convert.ToInt32 rounds to the even 80.
						If hef = 2 Then HelpSingle = Convert.ToInt32(Val(myString.Substring(35, 10).Trim) - Val(myString.Substring(45, 10).Trim))
						If hef = 2 Then _hef = HelpSingle
						If hef = 2 Then _k = Convert.ToSingle(myString.Substring(45, 10).Trim, nfi)

						_d1 = Convert.ToSingle(myString.Substring(55, 10).Trim, nfi)
						If hef = 2 Then _d2 = Convert.ToSingle(myString.Substring(65, 10).Trim, nfi)
						_d3 = Convert.ToSingle(myString.Substring(185, 10).Trim, nfi)
						_a = Convert.ToSingle(myString.Substring(205, 10).Trim, nfi)
						If hef = 2 Then _s_min = Convert.ToSingle(myString.Substring(75, 10).Trim, nfi)
						If hef = 2 Then _c_min = Convert.ToSingle(myString.Substring(85, 10).Trim, nfi)
						_N_Rks = Convert.ToSingle(myString.Substring(95, 10).Trim, nfi)
						If hef = 2 Then _N_Rkp = Convert.ToSingle(myString.Substring(105, 10).Trim, nfi)
						_V_Rks = Convert.ToSingle(myString.Substring(115, 10).Trim, nfi)
						_M_Rks = Convert.ToSingle(myString.Substring(215, 10).Trim, nfi)
						_gamma_mcN = Convert.ToSingle(myString.Substring(125, 10).Trim, nfi)
						_gamma_mcV = Convert.ToSingle(myString.Substring(135, 10).Trim, nfi)
						_gamma_msN = Convert.ToSingle(myString.Substring(145, 10).Trim, nfi)
						_gamma_msV = Convert.ToSingle(myString.Substring(155, 10).Trim, nfi)
						If hef = 2 Then _gamma_mshN = Convert.ToSingle(myString.Substring(165, 10).Trim, nfi)
						_gamma_shV = Convert.ToSingle(myString.Substring(175, 10).Trim, nfi)
						' joint is nine characters wide at 240, and n is read from the same five
						' columns at 235 as RPLAnz.
						_joint = Convert.ToSingle(myString.Substring(240, 9).Trim, nfi)
						_n = Convert.ToSingle(myString.Substring(235, 5).Trim, nfi)
						_f = Convert.ToSingle(myString.Substring(250, 10).Trim, nfi)
						Exit While
					End If
				End While

			Catch ex As Exception
				' Clearing here drops fields filled before a parse error, so the caller never sees
				' half a record; Throw passes on the original exception.
				myString = "Fehler"
				Clear()
				Throw
			Finally
				' Runs after a match, at the end of the file and after an error, so file number 1
				' is freed on each of these paths.
				FileClose(1)
			End Try

		End Sub

	End Class
End Namespace
