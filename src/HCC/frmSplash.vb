' A startup splash form lets the user pick the interface language, shows a localized splash image
' with a logo on top, and holds back the Start button until the software registration check
' passes. Load runs the registration check: on failure a registration form is docked into a panel,
' and Start stays hidden until that form raises UnLock. The caller waits in close_Form, which
' pumps messages until Start or Closing sets _warten. Closing without Start leaves IsCanceled
' True, which ends the application, and the shared Exiting flag keeps that from starting twice.
Imports HDFrame
Imports HDFrame.SoftReg

Namespace HCC
Public Class frmSplash
	Private _ticks As Integer
	''' <summary>
	''' Handshake with close_Form: 0 while the splash waits, set to 1 by Start or by Closing.
	''' </summary>
	Private _warten As Integer
	Private _Msg1 As String
	Private _Msg2 As String
	Private _Limit As String
    Private _SoftReg As IHDSoftReg = SRFactory.SoftReg("1C1", "SOFTREG_KEY_PLACEHOLDER")
    ''' <summary>
    ''' Stays True unless Start is clicked; Closing reads it to decide whether to exit the
    ''' application.
    ''' </summary>
    Private _IsCanceled As Boolean = True
    ''' <summary>
    ''' Set when an exit is under way: by the registration's Abbrechen, or by the Closing below.
    ''' </summary>
    Friend Shared Exiting As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs before Load, so the labels and messages are set before the form is shown; _SoftReg
        ' is already initialized here.
        Me.SetLanguage()
    End Sub

#Region "property"
    Public ReadOnly Property IsCanceled() As Boolean
        Get
            Return Me._IsCanceled
        End Get
    End Property

#End Region

    Private Sub Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs)
        Me.SetLanguage()
    End Sub

    ''' <summary>
    ''' Loads the strings of the form's own section and clears them, then loads the Registration
    ''' section for the expiry label. Each section must be cleared before the next one is loaded.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mLanguage As Language
        mLanguage = HDFrame.Language.Obj
        mLanguage.Load(Me.Name)
        Me._Msg1 = mLanguage.GetString("Msg1")
        Me._Msg2 = mLanguage.GetString("Msg2")
        Me._Limit = mLanguage.GetString("Limit")
        mLanguage.Clear()
        mLanguage.Load("Registration")
        ' The localized text is a format string: with a RemainingTerm of 12, its {0} becomes "12".
        Me.lblInfoExpiryDate.Text = String.Format(mLanguage.GetString("lblInfoExpiryDate"), Me._SoftReg.RemainingTerm.ToString)
        mLanguage.Clear()

        ' Passes the change on only while the registration form is docked; UnLock clears the
        ' reference.
        If Not Me.SplashRegistration Is Nothing Then
            Me.SplashRegistration.SetLanguage()
        End If


        mLanguage = Nothing
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Me._ticks += 1
	End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on each load so the form starts as canceled until Start is clicked.
        Me._IsCanceled = True
        Me.Text = [Global].ProductName()
        Me._warten = 0
        Me._ticks = 0
        Me.Timer1.Enabled = True
        With Me.PBox
            Dim Assm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' Resource names are built from the product name plus the file name; this one is the
            ' default image until a combo selection replaces it.
            Dim inStream As IO.Stream = Assm.GetManifestResourceStream(Application.ProductName & ".HCC-D.jpg")
            .Image = New System.Drawing.Bitmap(inStream)
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height
        End With

        'Versionsbegrenzung berücksichtigen
        CheckVersionLimit()

        Dim mCount, i As Integer
        mCount = [Enum].GetNames(GetType(Language.eLanguage)).GetUpperBound(0)
        For i = 0 To mCount - 1
            If Language.Obj.IsAvailabl(i) Then
                Me.ImageCombo1.Items.Add(New ImageComboItem(Language.Obj.GetLanguageName(i), i, i + 1))
                ' The national language value is one higher than the loop index i, so the matching
                ' item becomes the selected one.
                If Language.Obj.NationalLanguage = i + 1 Then
                    Me.ImageCombo1.SelectedIndex = Me.ImageCombo1.Items.Count - 1
                End If
            End If
        Next
        Me.Button1.Text = "Start"
        Me.Button1.Invalidate()
    End Sub


#Region " SoftReg "
    ''' <summary>
    ''' Turns a form into a child control; a Form can only be added to another control's Controls
    ''' after TopLevel is False.
    ''' </summary>
    Private Sub DockWinInControl(ByVal wForm As Form, ByVal Cont As Control)
        wForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        wForm.TopLevel = False
        wForm.Dock = DockStyle.Fill
        Cont.Controls.Add(wForm)
    End Sub

    Private SplashRegistration As frmSplashRegistration = Nothing

    Private Sub CheckVersionLimit()
        ' Checks the answer key stored in the settings, with an empty default. On failure, Start
        ' is hidden and registration is the only way forward.
        If Me._SoftReg.Check(HDFrame.Setting.GetValue("ProductKey", "AnswerKey", "").ToString()) = False Then
            Me.Button1.Visible = False
            Me.SplashRegistration = New frmSplashRegistration()
            DockWinInControl(Me.SplashRegistration, Me.RegistrationPanel)
            AddHandler Me.SplashRegistration.UnLock, AddressOf Me.wSplashRegistration_UnLock
            Me.SplashRegistration.Show()
            Me.RegistrationPanel.Visible = True
        Else
            ' With a valid registration, the expiry label appears only below 30: a term of 29
            ' shows it, 30 hides it.
            Me.lblInfoExpiryDate.Visible = (Me._SoftReg.RemainingTerm < 30)
        End If
    End Sub

    ''' <summary>
    ''' Brings Start back and drops the reference, so SetLanguage stops forwarding to the
    ''' registration form.
    ''' </summary>
    Private Sub wSplashRegistration_UnLock(ByVal sender As Object, ByVal e As EventArgs)
        Me.RegistrationPanel.Visible = False
        Me.Button1.Visible = True
        Me.SplashRegistration = Nothing
        Me.Invalidate()
    End Sub

#End Region

    ''' <summary>
    ''' Blocks the caller with a DoEvents loop until Start or Closing sets _warten to 1. Because
    ''' _warten is already 1 by then, the Closing raised by Close skips its language commit.
    ''' </summary>
    Public Sub close_Form()
        While _warten = 0
            Application.DoEvents()
        End While
        Me.Timer1.Enabled = False
        Me.Close()

    End Sub
	
	Private Sub frmSplash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
		Using mPen As New System.Drawing.Pen(System.Drawing.Color.Black, 2)
			' A width-2 pen drawn at offset 1 keeps the whole border inside the form.
			e.Graphics.DrawRectangle(mPen, 1, 1, Me.Width - 2, Me.Height - 2)
		End Using
	End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		' Cleared before anything else so the later Closing does not exit the application.
		Me._IsCanceled = False
        Me._warten = 1
        If Me.ImageCombo1.SelectedItem IsNot Nothing Then
            ' Commits the language with True, while the combo preview passes False.
            Language.Obj.SetLanguage(CType(CType(Me.ImageCombo1.SelectedItem, ImageComboItem).Tag, Language.eLanguage), True)
        End If
    End Sub
	
	Private Sub ImageCombo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageCombo1.SelectedIndexChanged
        Dim mBitMap As System.Drawing.Bitmap
        Dim mGraphic As System.Drawing.Graphics

        Dim mDrawAttribut As System.Drawing.Imaging.ImageAttributes
        Dim bm2 As Bitmap
        Dim r1 As Rectangle
        Dim Scale As Double

        Dim lng As Language.eLanguage

        ' The item's Tag holds the language value that the loop in Load assigned.
        lng = CType(CType(Me.ImageCombo1.SelectedItem, ImageComboItem).Tag, Language.eLanguage)
        Language.Obj.SetLanguage(lng, False)
        Me.SetLanguage()

        With Me.PBox
            Select Case lng
                Case HDFrame.Language.eLanguage.ger
                    mBitMap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".HCC-D.jpg"))
                Case HDFrame.Language.eLanguage.eng
                    mBitMap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".HCC-Engl.jpg"))
                Case HDFrame.Language.eLanguage.cz
                    mBitMap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".HCC-CZ.jpg"))
                Case HDFrame.Language.eLanguage.i
                    mBitMap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".HCC-I.jpg"))
                Case HDFrame.Language.eLanguage.pl
                    mBitMap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".HCC-PL.jpg"))
                ' Any language without its own image falls back to the English one.
                Case Else
                    mBitMap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".HCC-Engl.jpg"))
            End Select

            bm2 = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(Application.ProductName & ".DALNONO logo.bmp"))
            mGraphic = System.Drawing.Graphics.FromImage(mBitMap)
            mDrawAttribut = New System.Drawing.Imaging.ImageAttributes
            ' Example: a 200x100 logo becomes 128x64, drawn 20 px from the left with its bottom
            ' edge 40 px above the image's bottom edge.
            Scale = 0.64
            ' The logo's top-left pixel color is drawn as transparent.
            mDrawAttribut.SetColorKey(bm2.GetPixel(0, 0), bm2.GetPixel(0, 0))

            r1 = New Rectangle(20, CInt(mBitMap.Height - bm2.Height * Scale - 40), CInt(bm2.Width * Scale), CInt(bm2.Height * Scale))
            mGraphic.DrawImage(bm2, r1, 0, 0, bm2.Width, bm2.Height, GraphicsUnit.Pixel, mDrawAttribut)
            mGraphic.Dispose()
            mDrawAttribut.Dispose()
            bm2.Dispose()

            ' The old image is disposed only after the new one is assigned, so the PictureBox
            ' never holds a disposed image.
            Dim mOldImage As System.Drawing.Image = .Image
            .Image = mBitMap
            If mOldImage IsNot Nothing Then
                mOldImage.Dispose()
            End If
            .Top = 0
            .Left = 0
            .Width = Me.Width
            .Height = Me.Height
        End With
    End Sub

    Private Sub Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Logo.Click
        Dim wAbout As New frmAbout()
        wAbout.ShowDialog()
    End Sub

    Private Sub HCCLinkLabel_Web_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HCCLinkLabel_Web.LinkClicked
        Dim mLinkLabel As System.Windows.Forms.LinkLabel = DirectCast(sender, System.Windows.Forms.LinkLabel)
        ' Opens the label's own text through the shell.
        System.Diagnostics.Process.Start(mLinkLabel.Text)
    End Sub

    Private Sub frmSplash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' A close without Start still commits the selected language, as Start would.
        If Me._warten <> 1 Then
            Me._warten = 1
            Language.Obj.SetLanguage(CType(CType(Me.ImageCombo1.SelectedItem, ImageComboItem).Tag, Language.eLanguage), True)
        End If

        ' Application.Exit raises Closing (Mono: again, inside its own loop over the open forms),
        ' so a Closing during an exit starts no second one; the exit's starter ends the process.
        If Me._IsCanceled And Not Exiting Then
            Exiting = True
            Application.Exit()
            System.Environment.Exit(0)
        End If
    End Sub

End Class
End Namespace
