' A registration form shows the request key from the soft-registration object and takes an answer
' key from the user. SetLanguage fills the label texts and the two message texts, so it has to run
' before the unlock messages are needed. A valid key is stored in the settings, UnLock is raised
' and the form closes. Cancel only closes the form when it is shown modally; otherwise it ends the
' whole application.
Namespace HCC
Public Class frmSplashRegistration

#Region " Fields "

    ''' <summary>
    ''' The factory supplies this object when the form is built, and the form reads the request key,
    ''' key status, remaining term and answer key from it.
    ''' </summary>
    Private _SoftReg As HDFrame.SoftReg.IHDSoftReg = HDFrame.SoftReg.SRFactory.SoftReg
    ''' <summary>
    ''' Holds two texts set by SetLanguage: index 0 for an accepted key and index 1 for a rejected
    ''' key.
    ''' </summary>
    Private _msgText(1) As String

#End Region ' Fields

#Region " Ereignishandler "

    ''' <summary>
    ''' Raised only after the answer key has been checked and saved, just before the form closes.
    ''' </summary>
    Public Event UnLock(ByVal sender As Object, ByVal e As EventArgs)

#End Region ' Ereignishandler

#Region " Konstruktor "

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region ' Konstruktor

#Region " Methods - public "

    Public Sub SetLanguage()
        Dim lang As HDFrame.Language

        lang = HDFrame.Language.Obj
        lang.Load("Registration")

        lblRegKey1.Text = lang.GetString("lblRegKey1")
        lblRegKey2.Text = lang.GetString("lblRegKey2")
        lblRegKey2_1.Text = lang.GetString("lblRegKey2_1")
        lblRegKey2_2.Text = lang.GetString("lblRegKey2_2")
        lblRegKey3.Text = lang.GetString("lblRegKey3")
        lblRegKey3_1.Text = lang.GetString("lblRegKey3_1")
        lblRegKey4.Text = lang.GetString("lblRegKey4")
        lblRegKey5.Text = lang.GetString("lblRegKey5")
        lblRegKey6.Text = lang.GetString("lblRegKey6")
        lblWeb.Text = lang.GetString("lblWeb")
        lblRegDate.Text = lang.GetString("lblRegDate")
        lblPhone.Text = lang.GetString("lblPhone")
        EMailLabel.Text = lang.GetString("EMailLabel")

        UnLockButton.Text = lang.GetString("UnLock")
        CancelBtn.Text = lang.Btn_Cancel

        _msgText(0) = lang.GetString("msg_KeyOK")
        _msgText(1) = lang.GetString("msg_KeyNotOK")

        'Neu setzen
        lblWeb.Left = lblRegKey2_1.Left + lblRegKey2_1.Width

        lang.Clear()
        lang = Nothing
    End Sub ' SetLanguage

#End Region ' Methods - public

#Region " Ereignisbehandlungsroutinen "

    Private Sub frmSplashRegistration_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
     Handles MyBase.Paint

        With e.Graphics
            Dim rect As Rectangle
            Dim pen As Pen

            pen = New Pen(Color.Red, 2)

            ' Draws a two-pixel border inset by one pixel; a 400x300 client area gives a rectangle
            ' at (1,1) of size 398x298.
            rect = New Rectangle(1, 1, ClientSize.Width - 2, ClientSize.Height - 2)

            .DrawRectangle(pen, rect)
        End With
    End Sub ' frmSplashRegistration_Paint

    Private Sub frmSplashRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles MyBase.Load

        RequestKeyTextBox.Text = _SoftReg.Requestkey

        'Setzen der Location des Labels der Hinweis auf den verfallenen Termin
        'anzeigt
        lblRegDate.Location = lblRegKey1.Location

        'Wenn der Key vom Util akzeptiert ist, aber der Termin abgelaufen ist
        'die Labels umschalten
        If (_SoftReg.IsKeysOk = True) And _
         (_SoftReg.RemainingTerm < 1) Then

            'Termin abgelaufen
            lblRegKey1.Visible = False
            ' Both labels share one location, so exactly one is shown: the expiry label only when
            ' the keys pass but RemainingTerm is below 1, for example 0.
            lblRegDate.Visible = True
        Else
            'Key fehlt oder ist verfallen
            lblRegKey1.Visible = True
            lblRegDate.Visible = False
        End If 'If (_SoftReg.IsKeysOK = True) And ...
    End Sub 'frmSplashRegistration_Load

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles CancelBtn.Click
        ' Opened as a dialog from Extras > Registrierung, Cancel only closes it.
        If Me.Modal Then Me.Close() : Return
        ' In the non-modal case, the splash is flagged as exiting before the application and then
        ' the process end with code 0.
        frmSplash.Exiting = True
        Application.Exit()
        Environment.Exit(0)
    End Sub 'CancelButton_Click

    Private Sub UnLockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles UnLockButton.Click
        If _SoftReg.Check(AnswerKeyTextBox.Text) Then
            ' The key is saved before UnLock is raised, so handlers already find the stored answer
            ' key.
            HDFrame.Setting.SetValue("ProductKey", "AnswerKey", _SoftReg.Answerkey)
            HDFrame.Setting.Save()
            OnUnLock()
            Me.Close()
        Else
            ' The form stays open, so the user can correct the key and try again.
            MessageBox.Show(_msgText(1))
        End If
    End Sub ' UnLockButton_Click

#End Region ' Ereignisbehandlungsroutinen

#Region " Methods - protected "

    Protected Sub OnUnLock()
        RaiseEvent UnLock(Me, EventArgs.Empty)
    End Sub ' OnUnLock

#End Region ' Methods - protected

    Private Sub AnswerKeyTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AnswerKeyTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same check as clicking the unlock button.
            Me.UnLockButton.PerformClick()
        End If
    End Sub
End Class
End Namespace
