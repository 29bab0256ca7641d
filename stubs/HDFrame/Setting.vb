' Stand-in for the maker's HDFrame library (not available): Setting.
' Keeps the program's settings as section/key/value strings in an XML file in the user's profile
' (default: <ApplicationData>/HCC/HCC.settings), inside the profile element named at Load.
Imports System.Linq
Imports System.Xml

Namespace HDFrame

  Public Class Setting

    Private Shared _File As String = Nothing
    Private Shared _Profile As String = "Default"
    Private Shared _Values As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    Public Shared ReadOnly Property DefaultFile() As String
      Get
        Return IO.Path.Combine(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "HCC"), "HCC.settings")
      End Get
    End Property

    ''' <summary>Reads the settings of profile <paramref name="section"/> from <paramref name="path"/> ("" = default file).</summary>
    Public Shared Sub Load(ByVal path As String, ByVal section As String)
      _File = If(String.IsNullOrEmpty(path), DefaultFile, Language.LocalPath(path))
      _Profile = If(String.IsNullOrEmpty(section), "Default", section)
      _Values.Clear()
      If Not IO.File.Exists(_File) Then Return
      Dim doc As New XmlDocument
      Try
        doc.Load(_File)
      Catch ex As XmlException
        Return
      End Try
      For Each p As XmlElement In doc.DocumentElement.SelectNodes("Profile")
        If p.GetAttribute("name") <> _Profile Then Continue For
        For Each s As XmlElement In p.SelectNodes("Section")
          For Each k As XmlElement In s.SelectNodes("Value")
            Put(s.GetAttribute("name"), k.GetAttribute("key"), k.InnerText)
          Next
        Next
      Next
    End Sub

    Private Shared Sub EnsureLoaded()
      If _File Is Nothing Then Load("", "Default")
    End Sub

    Private Shared Sub Put(ByVal section As String, ByVal key As String, ByVal value As String)
      Dim sec As Dictionary(Of String, String) = Nothing
      If Not _Values.TryGetValue(section, sec) Then
        sec = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        _Values(section) = sec
      End If
      sec(key) = value
    End Sub

    ''' <summary>The stored String, or <paramref name="default"/> when the key is not stored.</summary>
    Public Shared Function GetValue(ByVal section As String, ByVal key As String, ByVal [default] As Object) As Object
      EnsureLoaded()
      Dim sec As Dictionary(Of String, String) = Nothing
      Dim s As String = Nothing
      If _Values.TryGetValue(section, sec) AndAlso sec.TryGetValue(key, s) Then Return s
      Return [default]
    End Function

    Public Shared Sub SetValue(ByVal section As String, ByVal key As String, ByVal value As String)
      EnsureLoaded()
      Put(section, key, If(value, ""))
    End Sub

    ''' <summary>Writes the profile back to the file; other profiles in the file are kept.</summary>
    Public Shared Sub Save()
      EnsureLoaded()
      Dim doc As New XmlDocument
      If IO.File.Exists(_File) Then
        Try
          doc.Load(_File)
        Catch ex As XmlException
          doc = New XmlDocument
        End Try
      End If
      If doc.DocumentElement Is Nothing Then doc.AppendChild(doc.CreateElement("Settings"))
      For Each p As XmlElement In New List(Of XmlNode)(doc.DocumentElement.SelectNodes("Profile").Cast(Of XmlNode))
        If p.GetAttribute("name") = _Profile Then doc.DocumentElement.RemoveChild(p)
      Next
      Dim prof As XmlElement = doc.CreateElement("Profile")
      prof.SetAttribute("name", _Profile)
      doc.DocumentElement.AppendChild(prof)
      For Each sec As KeyValuePair(Of String, Dictionary(Of String, String)) In _Values
        Dim s As XmlElement = doc.CreateElement("Section")
        s.SetAttribute("name", sec.Key)
        prof.AppendChild(s)
        For Each kv As KeyValuePair(Of String, String) In sec.Value
          Dim v As XmlElement = doc.CreateElement("Value")
          v.SetAttribute("key", kv.Key)
          v.InnerText = kv.Value
          s.AppendChild(v)
        Next
      Next
      IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(_File))
      doc.Save(_File)
    End Sub

  End Class

End Namespace
