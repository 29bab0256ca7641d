Namespace HCC
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblDesigner = New System.Windows.Forms.Label()
        Me.LinkLabel_Mail = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_Web = New System.Windows.Forms.LinkLabel()
        Me.lblMailLeft = New System.Windows.Forms.Label()
        Me.lblWebLeft = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_Ok = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblCooperate = New System.Windows.Forms.Label()
        Me.AsLinkLabel_Mail = New System.Windows.Forms.LinkLabel()
        Me.AsLinkLabel_Web = New System.Windows.Forms.LinkLabel()
        Me.lblMailRight = New System.Windows.Forms.Label()
        Me.lblWebRight = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BtnInfo = New System.Windows.Forms.Button()
        Me.BtnLog = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Version.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Version.Location = New System.Drawing.Point(10, 8)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(111, 22)
        Me.lbl_Version.TabIndex = 3
        Me.lbl_Version.Text = "HCC Version "
        Me.lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblDesigner)
        Me.Panel1.Controls.Add(Me.LinkLabel_Mail)
        Me.Panel1.Controls.Add(Me.LinkLabel_Web)
        Me.Panel1.Controls.Add(Me.lblMailLeft)
        Me.Panel1.Controls.Add(Me.lblWebLeft)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(272, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(168, 232)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(42, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 65)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblDesigner
        '
        Me.lblDesigner.BackColor = System.Drawing.Color.White
        Me.lblDesigner.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDesigner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesigner.Location = New System.Drawing.Point(0, 0)
        Me.lblDesigner.Name = "lblDesigner"
        Me.lblDesigner.Size = New System.Drawing.Size(164, 40)
        Me.lblDesigner.TabIndex = 10
        Me.lblDesigner.Text = "Ersteller des Programms :"
        Me.lblDesigner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel_Mail
        '
        Me.LinkLabel_Mail.AutoSize = True
        Me.LinkLabel_Mail.Location = New System.Drawing.Point(19, 208)
        Me.LinkLabel_Mail.Name = "LinkLabel_Mail"
        Me.LinkLabel_Mail.Size = New System.Drawing.Size(147, 16)
        Me.LinkLabel_Mail.TabIndex = 1
        Me.LinkLabel_Mail.TabStop = True
        Me.LinkLabel_Mail.Text = "info@vendor.example"
        Me.LinkLabel_Mail.Visible = False
        '
        'LinkLabel_Web
        '
        Me.LinkLabel_Web.AutoSize = True
        Me.LinkLabel_Web.Location = New System.Drawing.Point(19, 180)
        Me.LinkLabel_Web.Name = "LinkLabel_Web"
        Me.LinkLabel_Web.Size = New System.Drawing.Size(79, 16)
        Me.LinkLabel_Web.TabIndex = 0
        Me.LinkLabel_Web.TabStop = True
        Me.LinkLabel_Web.Text = "www.vendor.example"
        '
        'lblMailLeft
        '
        Me.lblMailLeft.AutoSize = True
        Me.lblMailLeft.Location = New System.Drawing.Point(8, 194)
        Me.lblMailLeft.Name = "lblMailLeft"
        Me.lblMailLeft.Size = New System.Drawing.Size(43, 16)
        Me.lblMailLeft.TabIndex = 8
        Me.lblMailLeft.Text = "E-Mail :"
        Me.lblMailLeft.Visible = False
        '
        'lblWebLeft
        '
        Me.lblWebLeft.AutoSize = True
        Me.lblWebLeft.Location = New System.Drawing.Point(8, 166)
        Me.lblWebLeft.Name = "lblWebLeft"
        Me.lblWebLeft.Size = New System.Drawing.Size(46, 16)
        Me.lblWebLeft.TabIndex = 7
        Me.lblWebLeft.Text = "Internet:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Fax.: +49-(0) 1234/ 567 - 891"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Tel.: +49-(0) 1234/ 567 - 890"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "D 00 000 Musterstadt"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Musterstr. 1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Vendor GmbH && Co. KG"
        '
        'Btn_Ok
        '
        Me.Btn_Ok.BackColor = System.Drawing.SystemColors.Control
        Me.Btn_Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Btn_Ok.Location = New System.Drawing.Point(8, 256)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(96, 29)
        Me.Btn_Ok.TabIndex = 0
        Me.Btn_Ok.Text = "OK"
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Location = New System.Drawing.Point(8, 64)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(250, 184)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblCooperate)
        Me.Panel2.Controls.Add(Me.AsLinkLabel_Mail)
        Me.Panel2.Controls.Add(Me.AsLinkLabel_Web)
        Me.Panel2.Controls.Add(Me.lblMailRight)
        Me.Panel2.Controls.Add(Me.lblWebRight)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Location = New System.Drawing.Point(448, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(168, 232)
        Me.Panel2.TabIndex = 7
        '
        'lblCooperate
        '
        Me.lblCooperate.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCooperate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCooperate.Location = New System.Drawing.Point(0, 0)
        Me.lblCooperate.Name = "lblCooperate"
        Me.lblCooperate.Size = New System.Drawing.Size(164, 40)
        Me.lblCooperate.TabIndex = 9
        Me.lblCooperate.Text = "in Zusammenarbeit mit :"
        Me.lblCooperate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AsLinkLabel_Mail
        '
        Me.AsLinkLabel_Mail.AutoSize = True
        Me.AsLinkLabel_Mail.Location = New System.Drawing.Point(41, 208)
        Me.AsLinkLabel_Mail.Name = "AsLinkLabel_Mail"
        Me.AsLinkLabel_Mail.Size = New System.Drawing.Size(120, 16)
        Me.AsLinkLabel_Mail.TabIndex = 1
        Me.AsLinkLabel_Mail.TabStop = True
        Me.AsLinkLabel_Mail.Text = "info@partner.example"
        '
        'AsLinkLabel_Web
        '
        Me.AsLinkLabel_Web.AutoSize = True
        Me.AsLinkLabel_Web.Location = New System.Drawing.Point(41, 180)
        Me.AsLinkLabel_Web.Name = "AsLinkLabel_Web"
        Me.AsLinkLabel_Web.Size = New System.Drawing.Size(105, 16)
        Me.AsLinkLabel_Web.TabIndex = 0
        Me.AsLinkLabel_Web.TabStop = True
        Me.AsLinkLabel_Web.Text = "www.partner.example"
        '
        'lblMailRight
        '
        Me.lblMailRight.AutoSize = True
        Me.lblMailRight.Location = New System.Drawing.Point(8, 194)
        Me.lblMailRight.Name = "lblMailRight"
        Me.lblMailRight.Size = New System.Drawing.Size(43, 16)
        Me.lblMailRight.TabIndex = 8
        Me.lblMailRight.Text = "E-Mail :"
        '
        'lblWebRight
        '
        Me.lblWebRight.AutoSize = True
        Me.lblWebRight.Location = New System.Drawing.Point(8, 166)
        Me.lblWebRight.Name = "lblWebRight"
        Me.lblWebRight.Size = New System.Drawing.Size(46, 16)
        Me.lblWebRight.TabIndex = 7
        Me.lblWebRight.Text = "Internet:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(154, 16)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Fax.: +49-(0) 98765 / 432 101"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 16)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Tel.: +49-(0) 98765 / 432 100"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 124)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(121, 16)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "D-00000 Beispielstadt"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 16)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Beispielweg 2"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 68)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(65, 36)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(64, 79)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 28)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Partner"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "I N G E N I E U R B Ü R O"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(232, 16)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Release 09.09.2008"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnInfo
        '
        Me.BtnInfo.Location = New System.Drawing.Point(541, 261)
        Me.BtnInfo.Name = "BtnInfo"
        Me.BtnInfo.TabIndex = 9
        Me.BtnInfo.Text = "Info"
        '
        'BtnLog
        '
        Me.BtnLog.Location = New System.Drawing.Point(448, 261)
        Me.BtnLog.Name = "BtnLog"
        Me.BtnLog.TabIndex = 10
        Me.BtnLog.Text = "Log"
        Me.BtnLog.Visible = False
        '
        'frmAbout
        '
        Me.AcceptButton = Me.Btn_Ok
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(626, 290)
        Me.Controls.Add(Me.BtnLog)
        Me.Controls.Add(Me.BtnInfo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Version)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Web As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Mail As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents AsLinkLabel_Mail As System.Windows.Forms.LinkLabel
    Friend WithEvents AsLinkLabel_Web As System.Windows.Forms.LinkLabel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BtnInfo As System.Windows.Forms.Button
    Friend WithEvents BtnLog As System.Windows.Forms.Button
    Friend WithEvents lblDesigner As System.Windows.Forms.Label
    Friend WithEvents lblMailLeft As System.Windows.Forms.Label
    Friend WithEvents lblWebLeft As System.Windows.Forms.Label
    Friend WithEvents lblCooperate As System.Windows.Forms.Label
    Friend WithEvents lblMailRight As System.Windows.Forms.Label
    Friend WithEvents lblWebRight As System.Windows.Forms.Label
End Class
End Namespace
