' Collects errors, warnings, information and tips for display, each category as a MessageIDList of
' id and text pairs. Texts for numbered messages come from a language resource: SetLanguage reads
' keys 1001, 1002 and so on for each category until a key is missing, and it runs again whenever
' the language changes. The Set methods add messages by number or as free text. Update works out
' success from the error count and Clear resets the lists, and both raise RefreshList for
' listeners.
Imports HDFrame

Namespace HCC
Public Class MessageID
    Private _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal Value As Integer)
            _ID = Value
        End Set
    End Property

    Private _Text As String
    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property

    Public Sub New(ByVal ID As Integer, ByVal Text As String)
        _ID = ID
        _Text = Text
    End Sub
End Class

Public Class MessageIDList
    Inherits CollectionBase

    Default Public Property Item(ByVal index As Integer) As MessageID
        Get
            Return CType(List(index), MessageID)
        End Get
        Set(ByVal Value As MessageID)
            List(index) = Value
        End Set
    End Property

    Public Sub Add(ByVal objMessageID As MessageID)
        List.Add(objMessageID)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal objMessageID As MessageID)
        List.Insert(index, objMessageID)
    End Sub
End Class

Public Class MessageLIST
    ''' <summary>
    ''' Raised only by Update, and by Clear when it has something to reset; the Set methods add
    ''' messages without raising it, so callers must call Update to notify listeners.
    ''' </summary>
    Public Event RefreshList(ByVal Sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' WithEvents on the shared language object lets _Language_Changed reload all texts when the
    ''' language switches.
    ''' </summary>
    Private WithEvents _Language As Language = Language.Obj

    'Anzahl der ID´s pro MessageTyp
    Private Const _OffSet_Error As Integer = 1000
    Private Const _OffSet_Warning As Integer = 2000
    Private Const _OffSet_Information As Integer = 3000
    Private Const _OffSet_Tip As Integer = 4000

    Private _Error As New MessageIDList
    Private _Warning As New MessageIDList
    Private _Information As New MessageIDList
    Private _Tip As New MessageIDList

    Public ReadOnly Property Errors() As MessageIDList
        Get
            Return _Error
        End Get
    End Property
    Public ReadOnly Property Warning() As MessageIDList
        Get
            Return _Warning
        End Get
    End Property
    Public ReadOnly Property Information() As MessageIDList
        Get
            Return _Information
        End Get
    End Property
    Public ReadOnly Property Tip() As MessageIDList
        Get
            Return _Tip
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return _Error.Count + _Warning.Count + _Information.Count + _Tip.Count
        End Get
    End Property

    ''' <summary>
    ''' Texts indexed by position and filled by SetLanguage; the numbered Set methods look up ID
    ''' minus offset minus 1 here.
    ''' </summary>
    Private _ErrorText As New System.Collections.Specialized.StringCollection
    Private _WarningText As New System.Collections.Specialized.StringCollection
    Private _InformationText As New System.Collections.Specialized.StringCollection
    Private _TipText As New System.Collections.Specialized.StringCollection

    ''' <summary>
    ''' Stays False until Update finds no errors; any SetError or Clear sets it back to False.
    ''' </summary>
    Private _IsSuccessful As Boolean
    Private _SuccessText As String
    Public ReadOnly Property SuccessText() As String
        Get
            Return _SuccessText
        End Get
    End Property

    Public ReadOnly Property IsSuccessful() As Boolean
        Get
            Return _IsSuccessful
        End Get
    End Property

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    Private Sub SetLanguage()
        Dim i As Integer
        Dim Text As String
        With _Language
            .Load("Message")

            ' The lists are emptied first, so a language switch replaces the texts instead of
            ' appending a second copy.
            _ErrorText.Clear()
            _WarningText.Clear()
            _InformationText.Clear()
            _TipText.Clear()

            _SuccessText = .GetString("SuccessText")

            'Errors
            i = 0
            ' Reads consecutive keys with "NULL" as the default, and the first missing key ends
            ' the loop, so a gap in the numbering hides every later text of that category.
            Do
                i = i + 1
                Text = .GetString((_OffSet_Error + i).ToString, "NULL")
                If Text <> "NULL" Then
                    _ErrorText.Add(Text)
                End If
            Loop Until Text = "NULL"

            'Warnings
            i = 0
            Do
                i = i + 1
                Text = .GetString((_OffSet_Warning + i).ToString, "NULL")
                If Text <> "NULL" Then
                    _WarningText.Add(Text)
                End If
            Loop Until Text = "NULL"

            'Informations
            i = 0
            Do
                i = i + 1
                Text = .GetString((_OffSet_Information + i).ToString, "NULL")
                If Text <> "NULL" Then
                    _InformationText.Add(Text)
                End If
            Loop Until Text = "NULL"

            'Tips
            i = 0
            Do
                i = i + 1
                Text = .GetString((_OffSet_Tip + i).ToString, "NULL")
                If Text <> "NULL" Then
                    _TipText.Add(Text)
                End If
            Loop Until Text = "NULL"

            .Clear()
        End With
    End Sub

    Public Sub Clear()
        ' Skips the reset and the event when there is nothing to clear, which avoids needless list
        ' refreshes.
        If Count = 0 And _IsSuccessful = False Then
            Exit Sub
        End If

        _Error.Clear()
        _Warning.Clear()
        _Information.Clear()
        _Tip.Clear()

        _IsSuccessful = False
        Refresh()
    End Sub

    Public Sub Update()
        ' Success means zero errors; warnings, information and tips have no effect on it.
        _IsSuccessful = _Error.Count = 0
        Refresh()
    End Sub

    Private Sub Refresh()
        RaiseEvent RefreshList(Me, System.EventArgs.Empty)
    End Sub

    Public Sub SetError(ByVal ID As Integer)
        ' Looks up the text by position, so ID 1002 gives _ErrorText(1); an ID outside the loaded
        ' range throws from the StringCollection indexer.
        Dim objMessageID As New MessageID(ID, _ErrorText(ID - _OffSet_Error - 1))
        _Error.Add(objMessageID)
        _IsSuccessful = False
    End Sub

    Public Sub SetError(ByVal MsgText As String)
        ' Free-text messages get ID -1, which sets them apart from numbered resource messages.
        Dim objMessageID As New MessageID(-1, MsgText)
        _Error.Add(objMessageID)
        _IsSuccessful = False
    End Sub

    Public Sub SetError(ByVal InsertIndex As Integer, ByVal ID As Integer)
        Dim objMessageID As New MessageID(ID, _ErrorText(ID - _OffSet_Error - 1))
        ' Inserts at InsertIndex so this error can come before earlier ones; the index must lie
        ' between 0 and the current Count.
        _Error.Insert(InsertIndex, objMessageID)
        _IsSuccessful = False
    End Sub

    Public Sub SetError(ByVal InsertIndex As Integer, ByVal MsgText As String)
        Dim objMessageID As New MessageID(-1, MsgText)
        _Error.Insert(InsertIndex, objMessageID)
        _IsSuccessful = False
    End Sub

    Public Sub SetWarning(ByVal ID As Integer)
        ' Warnings and the later categories never touch _IsSuccessful; only errors clear it.
        Dim objMessageID As New MessageID(ID, _WarningText(ID - _OffSet_Warning - 1))
        _Warning.Add(objMessageID)
    End Sub

    Public Sub SetWarning(ByVal MsgText As String)
        Dim objMessageID As New MessageID(-1, MsgText)
        _Warning.Add(objMessageID)
    End Sub

    Public Sub SetInformation(ByVal ID As Integer)
        Dim objMessageID As New MessageID(ID, _InformationText(ID - _OffSet_Information - 1))
        _Information.Add(objMessageID)
    End Sub

    Public Sub SetInformation(ByVal MsgText As String)
        Dim objMessageID As New MessageID(-1, MsgText)
        _Information.Add(objMessageID)
    End Sub

    Public Sub SetTip(ByVal ID As Integer)
        Dim objMessageID As New MessageID(ID, _TipText(ID - _OffSet_Tip - 1))
        _Tip.Add(objMessageID)
    End Sub

    Public Sub SetTip(ByVal MsgText As String)
        Dim objMessageID As New MessageID(-1, MsgText)
        _Tip.Add(objMessageID)
    End Sub

    Public Sub New()
        ' Texts are loaded at construction, so numbered Set calls work right away.
        SetLanguage()
    End Sub
End Class
End Namespace
