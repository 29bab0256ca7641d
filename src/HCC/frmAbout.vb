' About dialog that takes its captions from the shared HDFrame.Language object and refreshes them
' whenever that object raises Changed. On load it also shows the product name and a picture read
' from an embedded resource. Link labels open their own text as a web or mail address, and buttons
' open the linked-assemblies and log windows. Double-clicking the picture while Ctrl and Alt are
' held opens frmPlusFree.
Imports System.Reflection
Imports System.Drawing


Namespace HCC
Public Class frmAbout
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        SetLanguage()
    End Sub

#End Region

#Region " Sprachabfrage "

    ''' <summary>
    ''' WithEvents on the shared Language instance lets _Language_Changed react to its Changed
    ''' event.
    ''' </summary>
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub
    ''' <summary>
    ''' Load(Me.Name) selects the string set for this form before each GetString. The two web labels
    ''' share the "lblWeb" key, and the two mail labels share "lblMail".
    ''' </summary>
    Private Sub SetLanguage()
        With _Language
            .Load(Me.Name)
            Me.Text = .GetString("Caption")
            lblDesigner.Text = .GetString("lblDesigner")
            lblCooperate.Text = .GetString("lblCooperate")
            lblWebLeft.Text = .GetString("lblWeb")
            lblWebRight.Text = .GetString("lblWeb")
            lblMailLeft.Text = .GetString("lblMail")
            lblMailRight.Text = .GetString("lblMail")
            BtnInfo.Text = .GetString("btnInfo")
        End With
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()
        lbl_Version.Text = [Global].ProductName()
        With PictureBox2
            ' The resource name is Application.ProductName plus ".HCC-D.jpg", so it must match a
            ' resource embedded in the executing assembly.
            .Image = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Windows.Forms.Application.ProductName & ".HCC-D.jpg"))
        End With
    End Sub

#End Region

#Region " Steuerelementen "

    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel_Web_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Web.LinkClicked, AsLinkLabel_Web.LinkClicked
        ' Casting sender lets one handler serve both web labels, and each label's shown text is
        ' passed to the shell.
        System.Diagnostics.Process.Start(CType(sender, LinkLabel).Text)
    End Sub

    Private Sub LinkLabel_Mail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Mail.LinkClicked, AsLinkLabel_Mail.LinkClicked
        ' The "mailto:" prefix makes the shell open the label text in the default mail program.
        System.Diagnostics.Process.Start("mailto:" & CType(sender, LinkLabel).Text)
    End Sub

    Private Sub BtnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInfo.Click
        ' Using disposes the dialog once ShowDialog returns.
        Using fmr As New HDFrame.frmLinkedAssemblies
            fmr.ShowDialog()
        End Using
    End Sub

#End Region

#Region " Geheimdrücken"
    ''' <summary>
    ''' True only after a key press made with Ctrl and Alt both held. Any key release clears it.
    ''' </summary>
    Private Key_ShiftAlt_Press As Boolean = False

    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        If Key_ShiftAlt_Press Then
            ' Clearing the flag first means a second double-click needs a fresh key press.
            Key_ShiftAlt_Press = False
            Dim fmr As frmPlusFree = New frmPlusFree
            If fmr.ShowDialog = DialogResult.OK Then

            End If
        End If
    End Sub

    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Key_ShiftAlt_Press = e.Control And e.Alt
    End Sub

    Private Sub frmAbout_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Key_ShiftAlt_Press = False
    End Sub
#End Region

    Private Sub BtnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLog.Click
        Dim fmr As New HDFrame.frmLog
        ' StartupPath is joined directly to "Log\Log-HCC" with no separator added, so it must
        ' already end with one.
        fmr.Display([Global].StartupPath & "Log\Log-HCC" & _
                    HDFrame.Language.Obj.FileExtension)

    End Sub
End Class
End Namespace
