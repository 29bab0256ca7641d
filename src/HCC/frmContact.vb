' Partial form that shows a localized caption and closes on its OK button. The caption is read
' from the shared Language object at construction and again whenever that object raises Changed.
Option Strict Off
Option Explicit On 

Imports System.Resources
Imports HDFrame

Namespace HCC
Public Class frmContact

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        SetLanguage()
    End Sub


#Region " Language "

    Private WithEvents _Language As Language = Language.Obj

    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub

    Private Sub SetLanguage()
        With _Language
            ' Load selects this form's strings before GetString; Clear follows once the caption is
            ' set.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            .Clear()
        End With
    End Sub

#End Region

#Region " Eventhandling "

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub

#End Region


End Class
End Namespace
