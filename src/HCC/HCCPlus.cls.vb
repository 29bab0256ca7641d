' Keeps an on/off flag stored in the program settings under section Plus, key active, and tied to
' the Windows user name. SetSetting saves the ASCII bytes of the user name, with the bytes of Key
' appended when the flag is on, as hyphen-joined numbers. GetSetting sets the flag only when those
' bytes equal the current user name followed by Key.
Namespace HCC
	Public Class HCCPlus
		Public Shared Obj As New HCCPlus

		Private _active As Boolean = False
		Event ActiveChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		Private _PrintAlwaysAllowed As Boolean = False

		Private _Key() As Byte = {0, 0, 0, 0, 0, 0, 0}

#Region "SourceHidden"
		ReadOnly Property Key() As Byte()
			Get
				Return _Key
			End Get
		End Property

		Property Active() As Boolean
			Get
				Return _active
			End Get
			Set(ByVal Value As Boolean)
				_active = Value
				' Raised on every assignment, even with an unchanged value, including each one
				' made by GetSetting.
				RaiseEvent ActiveChanged(Me, System.EventArgs.Empty)
			End Set
		End Property

		Property PrintAlwaysAllowed() As Boolean
			Get
				Return _PrintAlwaysAllowed
			End Get
			Set(ByVal Value As Boolean)
				_PrintAlwaysAllowed = Value
			End Set
		End Property

		Sub GetSetting()

			Try
				Dim Username As String
				Dim ModString As String() 'Array für das encodierte Array der FreG aus  dem Ini
				Username = System.Security.Principal.WindowsIdentity.GetCurrent.Name
				' Drops a domain part before the backslash; without one IndexOf gives -1 and the
				' whole name is kept.
				Username = Username.Substring(Username.IndexOf("\") + 1)

				Dim encoding As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
				Dim s As String = HDFrame.Setting.GetValue("Plus", "active", "")

				If s.Length > 0 Then
					ModString = s.Split("-")
					Dim b(ModString.GetLength(0) - 1) As Byte
					For i As Integer = 0 To b.GetLength(0) - 1
						' A part that is not a number from 0 to 255 throws, and the Catch leaves
						' the flag off.
						b(i) = Convert.ToByte(ModString(i))
					Next
					Active = encoding.GetString(b) = Username + encoding.GetString(_Key)
				Else
					Active = False
				End If
			Catch
				Active = False
			End Try
		End Sub

		Sub SetSetting()
			Try
				Dim Username As String
				Dim bFreG As Byte()

				Username = System.Security.Principal.WindowsIdentity.GetCurrent.Name
				Username = Username.Substring(Username.IndexOf("\") + 1)

				Dim encoding As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
				If _active Then Username += encoding.GetString(_Key)
				bFreG = encoding.GetBytes(Username)
				Username = ""
				' A user ab with the flag off is stored as 97-98.
				For i As Integer = 0 To bFreG.GetLength(0) - 1
					Username += bFreG(i).ToString + "-"
				Next
				' Removes the trailing hyphen; for an empty user name Substring throws, the Catch
				' swallows it and nothing is written.
				HDFrame.Setting.SetValue("Plus", "active", Username.Substring(0, Username.Length - 1))
			Catch
			End Try

		End Sub
#End Region
	End Class

End Namespace
