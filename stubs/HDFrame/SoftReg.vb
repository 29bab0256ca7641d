' Stand-in for the maker's HDFrame library (not available): HDFrame.SoftReg, the licence check.
' This stand-in has no valid key at all: it refuses every answer key. It only shows the request key
' made from this machine and the product.
Imports System.Security.Cryptography
Imports System.Text

Namespace HDFrame.SoftReg

  Public Interface IHDSoftReg
    Function Check(ByVal key As String) As Boolean
    ReadOnly Property IsKeysOk() As Boolean
    ReadOnly Property RemainingTerm() As Integer
    ReadOnly Property Requestkey() As String
    ReadOnly Property Answerkey() As String
  End Interface

  Public Class SRFactory

    Private Shared _Instance As IHDSoftReg

    ''' <summary>The licence check of the product; later calls without arguments return the same one.</summary>
    Public Shared Function SoftReg(ByVal product As String, ByVal key As String) As IHDSoftReg
      _Instance = New RefusingSoftReg(product)
      Return _Instance
    End Function

    Public Shared Function SoftReg() As IHDSoftReg
      If _Instance Is Nothing Then _Instance = New RefusingSoftReg("")
      Return _Instance
    End Function

  End Class

  Friend Class RefusingSoftReg
    Implements IHDSoftReg

    Private ReadOnly _Requestkey As String
    Private _Answerkey As String = ""

    Public Sub New(ByVal product As String)
      Dim hash As Byte()
      Using md5 As MD5 = MD5.Create()
        hash = md5.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "|" & product))
      End Using
      Dim sb As New StringBuilder
      For i As Integer = 0 To 7
        If i > 0 AndAlso i Mod 2 = 0 Then sb.Append("-"c)
        sb.Append(hash(i).ToString("X2"))
      Next
      _Requestkey = sb.ToString
    End Sub

    ''' <summary>Always False: no key unlocks this stand-in.</summary>
    Public Function Check(ByVal key As String) As Boolean Implements IHDSoftReg.Check
      _Answerkey = If(key, "")
      Return False
    End Function

    Public ReadOnly Property IsKeysOk() As Boolean Implements IHDSoftReg.IsKeysOk
      Get
        Return False
      End Get
    End Property

    Public ReadOnly Property RemainingTerm() As Integer Implements IHDSoftReg.RemainingTerm
      Get
        Return 0
      End Get
    End Property

    Public ReadOnly Property Requestkey() As String Implements IHDSoftReg.Requestkey
      Get
        Return _Requestkey
      End Get
    End Property

    Public ReadOnly Property Answerkey() As String Implements IHDSoftReg.Answerkey
      Get
        Return _Answerkey
      End Get
    End Property

  End Class

End Namespace
