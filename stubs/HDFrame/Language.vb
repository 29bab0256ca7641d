' Stand-in for the maker's HDFrame library (not available): Language.
' Reads the program's language files <folder><prefix>.<ext> (UTF-8, "[Section]" headers, "Key=Value" lines,
' "\n" in a value is a line break, ";" comment lines) and hands out the texts of the loaded sections.
Imports System.IO
Imports System.Text

Namespace HDFrame

  Public Class Language

    Public Enum eLanguage
      ger = 1
      eng = 2
      cz = 3
      i = 4
      pl = 5
      DEU = 1
    End Enum

    Private Shared _Obj As New Language

    Public Shared ReadOnly Property Obj() As Language
      Get
        Return _Obj
      End Get
    End Property

    Public Event Changed As EventHandler

    Private _Folder As String = ""
    Private _Prefix As String = ""
    Private _HelpFolder As String = ""
    Private _HelpName As String = ""
    Private _Lng As eLanguage = eLanguage.ger
    ' section (lower case) -> key -> text, of the current language
    Private _Sections As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
    ' sections made available by Load, the last loaded is searched first
    Private _Loaded As New List(Of Dictionary(Of String, String))

    Private Shared Function Ext(ByVal lng As eLanguage) As String
      Select Case lng
        Case eLanguage.eng : Return "eng"
        Case eLanguage.cz : Return "cz"
        Case eLanguage.i : Return "i"
        Case eLanguage.pl : Return "pl"
        Case Else : Return "ger"
      End Select
    End Function

    Friend Shared Function LocalPath(ByVal path As String) As String
      If path Is Nothing Then Return ""
      Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Private Function FileOf(ByVal lng As eLanguage) As String
      Return _Folder & _Prefix & "." & Ext(lng)
    End Function

    ''' <summary>Folder of the language files and their name prefix (e.g. "Language-HCC").</summary>
    Public Sub Init(ByVal folder As String, ByVal prefix As String)
      _Folder = LocalPath(folder)
      _Prefix = prefix
      _Sections = ReadFile(FileOf(_Lng))
      _Loaded.Clear()
    End Sub

    Public Sub InitHelp(ByVal folder As String, ByVal name As String)
      _HelpFolder = LocalPath(folder)
      _HelpName = name
    End Sub

    Private Shared Function ReadFile(ByVal file As String) As Dictionary(Of String, Dictionary(Of String, String))
      Dim result As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
      If Not IO.File.Exists(file) Then Return result
      Dim sec As Dictionary(Of String, String) = Nothing
      For Each raw As String In IO.File.ReadAllLines(file, Encoding.UTF8)
        Dim line As String = raw.TrimEnd(ControlChars.Cr)
        Dim t As String = line.Trim
        If t = "" OrElse t.StartsWith(";") Then Continue For
        If t.StartsWith("[") AndAlso t.EndsWith("]") Then
          Dim name As String = t.Substring(1, t.Length - 2).Trim
          If Not result.TryGetValue(name, sec) Then
            sec = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            result(name) = sec
          End If
          Continue For
        End If
        Dim p As Integer = line.IndexOf("="c)
        If p < 0 OrElse sec Is Nothing Then Continue For
        sec(line.Substring(0, p).Trim) = line.Substring(p + 1).Replace("\n", vbCrLf)
      Next
      Return result
    End Function

    ''' <summary>Switches the language; final = True tells every form (Changed) to relabel itself.</summary>
    Public Sub SetLanguage(ByVal lng As eLanguage, ByVal final As Boolean)
      If _Folder = "" OrElse IO.File.Exists(FileOf(lng)) Then
        _Lng = lng
        If _Folder <> "" Then _Sections = ReadFile(FileOf(lng))
        _Loaded.Clear()
      End If
      If final Then RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    Public Sub Load(ByVal section As String)
      Dim sec As Dictionary(Of String, String) = Nothing
      If _Sections.TryGetValue(section, sec) Then _Loaded.Insert(0, sec)
    End Sub

    Public Sub Clear()
      _Loaded.Clear()
    End Sub

    Public Function GetString(ByVal key As String) As String
      Return GetString(key, key)
    End Function

    Public Function GetString(ByVal key As String, ByVal [default] As String) As String
      Dim s As String = Nothing
      For Each sec As Dictionary(Of String, String) In _Loaded
        If sec.TryGetValue(key, s) Then Return s
      Next
      Return [default]
    End Function

    Private Function General(ByVal key As String) As String
      Dim sec As Dictionary(Of String, String) = Nothing
      Dim s As String = Nothing
      If _Sections.TryGetValue("General", sec) AndAlso sec.TryGetValue(key, s) Then Return s
      Return key
    End Function

    ''' <summary>Index i (0-based) stands for the language value i + 1: True when its file exists.</summary>
    Public Function IsAvailabl(ByVal i As Integer) As Boolean
      Return IO.File.Exists(FileOf(CType(i + 1, eLanguage)))
    End Function

    ''' <summary>Name of language i + 1 from its file (section Language, key Name).</summary>
    Public Function GetLanguageName(ByVal i As Integer) As String
      Dim lng As eLanguage = CType(i + 1, eLanguage)
      Dim sec As Dictionary(Of String, String) = Nothing
      Dim s As String = Nothing
      If ReadFile(FileOf(lng)).TryGetValue("Language", sec) AndAlso sec.TryGetValue("Name", s) Then Return s
      Return Ext(lng)
    End Function

    Public ReadOnly Property NationalLanguage() As Integer
      Get
        Return CInt(_Lng)
      End Get
    End Property

    Public ReadOnly Property FileExtension() As String
      Get
        Return "." & Ext(_Lng)
      End Get
    End Property

    Public ReadOnly Property HelpFile() As String
      Get
        Return _HelpFolder & _HelpName & FileExtension & ".html"
      End Get
    End Property

    Public ReadOnly Property ErrorStr() As String
      Get
        Return General("ErrorStr")
      End Get
    End Property

    Public ReadOnly Property Warning() As String
      Get
        Return General("Warning")
      End Get
    End Property

    Public ReadOnly Property CommentStr() As String
      Get
        Return General("CommentStr")
      End Get
    End Property

    Public ReadOnly Property Btn_Cancel() As String
      Get
        Return General("Btn_Cancel")
      End Get
    End Property

  End Class

End Namespace
