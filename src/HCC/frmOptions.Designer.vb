Namespace HCC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TP_General As System.Windows.Forms.TabPage
    Friend WithEvents TP_User As System.Windows.Forms.TabPage
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents TP_Options As System.Windows.Forms.TabControl
    Friend WithEvents Designer_1 As System.Windows.Forms.TextBox
    Friend WithEvents Designer_2 As System.Windows.Forms.TextBox
    Friend WithEvents TP_Calculation As System.Windows.Forms.TabPage
    Friend WithEvents TSF_NumEdit As HDFrame.NumEdit
    Friend WithEvents lblFun_crackedConcrete As System.Windows.Forms.Label
    Friend WithEvents CB_crackedConcrete As System.Windows.Forms.ComboBox
    Friend WithEvents ImageComboLanguage As System.Windows.Forms.ImageCombo
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmdLine1 As HDFrame.CommentLine
    Friend WithEvents ImageListLanguage As System.Windows.Forms.ImageList
    Friend WithEvents cmdLine2 As HDFrame.CommentLine
    Friend WithEvents lblTSF As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.TP_Options = New System.Windows.Forms.TabControl
        Me.TP_General = New System.Windows.Forms.TabPage
        Me.ImageComboLanguage = New System.Windows.Forms.ImageCombo
        Me.ImageListLanguage = New System.Windows.Forms.ImageList(Me.components)
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.cmdLine1 = New HDFrame.CommentLine
        Me.TP_User = New System.Windows.Forms.TabPage
        Me.cmdLine2 = New HDFrame.CommentLine
        Me.Designer_2 = New System.Windows.Forms.TextBox
        Me.Designer_1 = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.TP_Calculation = New System.Windows.Forms.TabPage
        Me.lblFun_crackedConcrete = New System.Windows.Forms.Label
        Me.CB_crackedConcrete = New System.Windows.Forms.ComboBox
        Me.TSF_NumEdit = New HDFrame.NumEdit
        Me.lblTSF = New System.Windows.Forms.Label
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.TP_Options.SuspendLayout()
        Me.TP_General.SuspendLayout()
        Me.TP_User.SuspendLayout()
        Me.TP_Calculation.SuspendLayout()
        Me.SuspendLayout()
        '
        'TP_Options
        '
        Me.TP_Options.Controls.Add(Me.TP_General)
        Me.TP_Options.Controls.Add(Me.TP_User)
        Me.TP_Options.Controls.Add(Me.TP_Calculation)
        Me.TP_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.TP_Options.Location = New System.Drawing.Point(0, 0)
        Me.TP_Options.Name = "TP_Options"
        Me.TP_Options.SelectedIndex = 0
        Me.TP_Options.Size = New System.Drawing.Size(566, 292)
        Me.TP_Options.TabIndex = 0
        '
        'TP_General
        '
        Me.TP_General.Controls.Add(Me.ImageComboLanguage)
        Me.TP_General.Controls.Add(Me.lblLanguage)
        Me.TP_General.Controls.Add(Me.cmdLine1)
        Me.TP_General.Location = New System.Drawing.Point(4, 22)
        Me.TP_General.Name = "TP_General"
        Me.TP_General.Size = New System.Drawing.Size(558, 266)
        Me.TP_General.TabIndex = 0
        Me.TP_General.Text = "Allgemein"
        '
        'ImageComboLanguage
        '
        Me.ImageComboLanguage.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ImageComboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ImageComboLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageComboLanguage.ImageList = Me.ImageListLanguage
        Me.ImageComboLanguage.Location = New System.Drawing.Point(151, 39)
        Me.ImageComboLanguage.Name = "ImageComboLanguage"
        Me.ImageComboLanguage.Size = New System.Drawing.Size(120, 23)
        Me.ImageComboLanguage.TabIndex = 10
        '
        'ImageListLanguage
        '
        Me.ImageListLanguage.ImageSize = New System.Drawing.Size(16, 12)
        Me.ImageListLanguage.ImageStream = CType(resources.GetObject("ImageListLanguage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLanguage.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblLanguage
        '
        Me.lblLanguage.Location = New System.Drawing.Point(15, 39)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(120, 24)
        Me.lblLanguage.TabIndex = 9
        Me.lblLanguage.Text = "Sprache"
        Me.lblLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdLine1
        '
        Me.cmdLine1.Color1 = System.Drawing.Color.Gray
        Me.cmdLine1.Color2 = System.Drawing.Color.White
        Me.cmdLine1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLine1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLine1.Text = "Programmeinstellungen"
        Me.cmdLine1.Location = New System.Drawing.Point(15, 15)
        Me.cmdLine1.Name = "cmdLine1"
        Me.cmdLine1.Size = New System.Drawing.Size(528, 16)
        Me.cmdLine1.TabIndex = 8
        '
        'TP_User
        '
        Me.TP_User.Controls.Add(Me.cmdLine2)
        Me.TP_User.Controls.Add(Me.Designer_2)
        Me.TP_User.Controls.Add(Me.Designer_1)
        Me.TP_User.Controls.Add(Me.lblAddress)
        Me.TP_User.Location = New System.Drawing.Point(4, 22)
        Me.TP_User.Name = "TP_User"
        Me.TP_User.Size = New System.Drawing.Size(558, 266)
        Me.TP_User.TabIndex = 1
        Me.TP_User.Text = "Ersteller"
        '
        'cmdLine2
        '
        Me.cmdLine2.Color1 = System.Drawing.Color.Gray
        Me.cmdLine2.Color2 = System.Drawing.Color.White
        Me.cmdLine2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLine2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLine2.Text = "Benutzerinformationen"
        Me.cmdLine2.Location = New System.Drawing.Point(15, 15)
        Me.cmdLine2.Name = "cmdLine2"
        Me.cmdLine2.Size = New System.Drawing.Size(528, 16)
        Me.cmdLine2.TabIndex = 18
        '
        'Designer_2
        '
        Me.Designer_2.Location = New System.Drawing.Point(17, 82)
        Me.Designer_2.Name = "Designer_2"
        Me.Designer_2.Size = New System.Drawing.Size(525, 20)
        Me.Designer_2.TabIndex = 15
        Me.Designer_2.Text = ""
        '
        'Designer_1
        '
        Me.Designer_1.Location = New System.Drawing.Point(17, 58)
        Me.Designer_1.Name = "Designer_1"
        Me.Designer_1.Size = New System.Drawing.Size(525, 20)
        Me.Designer_1.TabIndex = 14
        Me.Designer_1.Text = ""
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(17, 39)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(46, 16)
        Me.lblAddress.TabIndex = 13
        Me.lblAddress.Text = "Adresse"
        '
        'TP_Calculation
        '
        Me.TP_Calculation.Controls.Add(Me.lblFun_crackedConcrete)
        Me.TP_Calculation.Controls.Add(Me.CB_crackedConcrete)
        Me.TP_Calculation.Controls.Add(Me.TSF_NumEdit)
        Me.TP_Calculation.Controls.Add(Me.lblTSF)
        Me.TP_Calculation.Location = New System.Drawing.Point(4, 22)
        Me.TP_Calculation.Name = "TP_Calculation"
        Me.TP_Calculation.Size = New System.Drawing.Size(558, 266)
        Me.TP_Calculation.TabIndex = 2
        Me.TP_Calculation.Text = "Berechnung"
        '
        'lblFun_crackedConcrete
        '
        Me.lblFun_crackedConcrete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFun_crackedConcrete.Location = New System.Drawing.Point(80, 90)
        Me.lblFun_crackedConcrete.Name = "lblFun_crackedConcrete"
        Me.lblFun_crackedConcrete.Size = New System.Drawing.Size(125, 15)
        Me.lblFun_crackedConcrete.TabIndex = 37
        Me.lblFun_crackedConcrete.Text = "Beton ="
        Me.lblFun_crackedConcrete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_crackedConcrete
        '
        Me.CB_crackedConcrete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_crackedConcrete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CB_crackedConcrete.Location = New System.Drawing.Point(216, 88)
        Me.CB_crackedConcrete.Name = "CB_crackedConcrete"
        Me.CB_crackedConcrete.Size = New System.Drawing.Size(100, 21)
        Me.CB_crackedConcrete.TabIndex = 36
        '
        'TSF_NumEdit
        '
        Me.TSF_NumEdit.AccessibleDescription = ""
        Me.TSF_NumEdit.AccessibleName = ""
        Me.TSF_NumEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSF_NumEdit.Location = New System.Drawing.Point(216, 40)
        Me.TSF_NumEdit.Max = 5
        Me.TSF_NumEdit.Min = 0
        Me.TSF_NumEdit.Name = "TSF_NumEdit"
        Me.TSF_NumEdit.RangeOfValue = HDFrame.NumEdit.RangeValue.Decimal
        Me.TSF_NumEdit.Size = New System.Drawing.Size(75, 20)
        Me.TSF_NumEdit.TabIndex = 1
        Me.TSF_NumEdit.Value = "0"
        '
        'lblTSF
        '
        Me.lblTSF.Location = New System.Drawing.Point(24, 24)
        Me.lblTSF.Name = "lblTSF"
        Me.lblTSF.Size = New System.Drawing.Size(176, 56)
        Me.lblTSF.TabIndex = 0
        Me.lblTSF.Text = "Teilsicherheitsbeiwert für die Umrechnung von Designlasten auf charakterische Las" & _
            "ten"
        Me.lblTSF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_OK
        '
        Me.Btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Btn_OK.Location = New System.Drawing.Point(337, 304)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(98, 28)
        Me.Btn_OK.TabIndex = 1
        Me.Btn_OK.Text = "OK"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Btn_Cancel.Location = New System.Drawing.Point(455, 304)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(98, 28)
        Me.Btn_Cancel.TabIndex = 2
        Me.Btn_Cancel.Text = "Abbrechen"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.Btn_OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(566, 341)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.TP_Options)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen"
        Me.TP_Options.ResumeLayout(False)
        Me.TP_General.ResumeLayout(False)
        Me.TP_User.ResumeLayout(False)
        Me.TP_Calculation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
