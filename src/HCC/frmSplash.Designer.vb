Namespace HCC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageCombo1 As System.Windows.Forms.ImageCombo
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HCCLinkLabel_Web As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInfoExpiryDate As System.Windows.Forms.Label
    Friend WithEvents RegistrationPanel As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplash))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Logo = New System.Windows.Forms.PictureBox
        Me.PBox = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ImageCombo1 = New System.Windows.Forms.ImageCombo
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HCCLinkLabel_Web = New System.Windows.Forms.LinkLabel
        Me.lblInfoExpiryDate = New System.Windows.Forms.Label
        Me.RegistrationPanel = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2500
        '
        'Logo
        '
        Me.Logo.BackColor = System.Drawing.Color.Transparent
        Me.Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Logo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Logo.Image = CType(resources.GetObject("Logo.Image"), System.Drawing.Image)
        Me.Logo.Location = New System.Drawing.Point(741, 560)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(40, 24)
        Me.Logo.TabIndex = 0
        Me.Logo.TabStop = False
        '
        'PBox
        '
        Me.PBox.Location = New System.Drawing.Point(128, 32)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(328, 224)
        Me.PBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBox.TabIndex = 1
        Me.PBox.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(408, 544)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Start"
        '
        'ImageCombo1
        '
        Me.ImageCombo1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ImageCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ImageCombo1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImageCombo1.ImageList = Me.ImageList1
        Me.ImageCombo1.Location = New System.Drawing.Point(272, 544)
        Me.ImageCombo1.Name = "ImageCombo1"
        Me.ImageCombo1.Size = New System.Drawing.Size(120, 23)
        Me.ImageCombo1.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 12)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'HCCLinkLabel_Web
        '
        Me.HCCLinkLabel_Web.AutoSize = True
        Me.HCCLinkLabel_Web.BackColor = System.Drawing.Color.Transparent
        Me.HCCLinkLabel_Web.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HCCLinkLabel_Web.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HCCLinkLabel_Web.Location = New System.Drawing.Point(22, 560)
        Me.HCCLinkLabel_Web.Name = "HCCLinkLabel_Web"
        Me.HCCLinkLabel_Web.Size = New System.Drawing.Size(130, 21)
        Me.HCCLinkLabel_Web.TabIndex = 7
        Me.HCCLinkLabel_Web.TabStop = True
        Me.HCCLinkLabel_Web.Text = "www.dalnono-hcc.com"
        Me.HCCLinkLabel_Web.Visible = False
        '
        'lblInfoExpiryDate
        '
        Me.lblInfoExpiryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInfoExpiryDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfoExpiryDate.Location = New System.Drawing.Point(128, 480)
        Me.lblInfoExpiryDate.Name = "lblInfoExpiryDate"
        Me.lblInfoExpiryDate.Size = New System.Drawing.Size(544, 40)
        Me.lblInfoExpiryDate.TabIndex = 12
        Me.lblInfoExpiryDate.Text = "Hinweis: Das Ablaufdatum für diese Programmversion ist in ... Tagen erreicht. Ford" & _
            "ern Sie bitte einen neuen Registrierungsschlüssel an."
        Me.lblInfoExpiryDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInfoExpiryDate.Visible = False
        '
        'RegistrationPanel
        '
        Me.RegistrationPanel.Location = New System.Drawing.Point(144, 144)
        Me.RegistrationPanel.Name = "RegistrationPanel"
        Me.RegistrationPanel.Size = New System.Drawing.Size(512, 304)
        Me.RegistrationPanel.TabIndex = 11
        Me.RegistrationPanel.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.lblInfoExpiryDate)
        Me.Controls.Add(Me.RegistrationPanel)
        Me.Controls.Add(Me.HCCLinkLabel_Web)
        Me.Controls.Add(Me.ImageCombo1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Logo)
        Me.Controls.Add(Me.PBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSplash"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
