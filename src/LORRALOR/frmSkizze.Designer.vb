Namespace LORRALOR
	Partial Public Class frmSkizze
		Inherits System.Windows.Forms.Form

		'Form overrides dispose to clean up the component list.
		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
			MyBase.Dispose(disposing)
		End Sub

		'Required by the Windows Form Designer
		Private components As System.ComponentModel.IContainer

		Friend WithEvents Panel_Text As System.Windows.Forms.Panel
		Friend WithEvents Panel_Skizze As System.Windows.Forms.Panel
		Friend WithEvents PBox_Skizze As System.Windows.Forms.PictureBox
		Friend WithEvents ImageList_Toolbar As System.Windows.Forms.ImageList
		Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
		'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
		'Sie kann mit dem Windows Form-Designer modifiziert werden.  Die Verwendung
		'des Code-Editors zur Bearbeitung ist nicht möglich.
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container
			Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSkizze))
			Me.Panel_Text = New System.Windows.Forms.Panel
			Me.ListBox1 = New System.Windows.Forms.ListBox
			Me.Panel_Skizze = New System.Windows.Forms.Panel
			Me.PBox_Skizze = New System.Windows.Forms.PictureBox
			Me.ImageList_Toolbar = New System.Windows.Forms.ImageList(Me.components)
			Me.Panel_Text.SuspendLayout()
			Me.Panel_Skizze.SuspendLayout()
			Me.SuspendLayout()
			'
			'Panel_Text
			'
			Me.Panel_Text.BackColor = System.Drawing.Color.White
			Me.Panel_Text.Controls.Add(Me.ListBox1)
			Me.Panel_Text.Dock = System.Windows.Forms.DockStyle.Left
			Me.Panel_Text.Location = New System.Drawing.Point(0, 0)
			Me.Panel_Text.Name = "Panel_Text"
			Me.Panel_Text.Size = New System.Drawing.Size(150, 509)
			Me.Panel_Text.TabIndex = 0
			'
			'ListBox1
			'
			Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
			Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
			Me.ListBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.ListBox1.IntegralHeight = False
			Me.ListBox1.ItemHeight = 15
			Me.ListBox1.Location = New System.Drawing.Point(0, 0)
			Me.ListBox1.Name = "ListBox1"
			Me.ListBox1.Size = New System.Drawing.Size(150, 509)
			Me.ListBox1.TabIndex = 0
			Me.ListBox1.Visible = False
			'
			'Panel_Skizze
			'
			Me.Panel_Skizze.BackColor = System.Drawing.Color.White
			Me.Panel_Skizze.Controls.Add(Me.PBox_Skizze)
			Me.Panel_Skizze.Dock = System.Windows.Forms.DockStyle.Fill
			Me.Panel_Skizze.Location = New System.Drawing.Point(150, 0)
			Me.Panel_Skizze.Name = "Panel_Skizze"
			Me.Panel_Skizze.Size = New System.Drawing.Size(506, 509)
			Me.Panel_Skizze.TabIndex = 1
			'
			'PBox_Skizze
			'
			Me.PBox_Skizze.BackColor = System.Drawing.SystemColors.Menu
			Me.PBox_Skizze.Location = New System.Drawing.Point(0, 0)
			Me.PBox_Skizze.Name = "PBox_Skizze"
			Me.PBox_Skizze.Size = New System.Drawing.Size(338, 248)
			Me.PBox_Skizze.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
			Me.PBox_Skizze.TabIndex = 0
			Me.PBox_Skizze.TabStop = False
			'
			'ImageList_Toolbar
			'
			Me.ImageList_Toolbar.ImageSize = New System.Drawing.Size(16, 16)
			Me.ImageList_Toolbar.ImageStream = CType(resources.GetObject("ImageList_Toolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.ImageList_Toolbar.TransparentColor = System.Drawing.Color.Transparent
			'
			'frmSkizze
			'
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.BackColor = System.Drawing.SystemColors.Menu
			Me.ClientSize = New System.Drawing.Size(656, 509)
			Me.Controls.Add(Me.Panel_Skizze)
			Me.Controls.Add(Me.Panel_Text)
			Me.KeyPreview = True
			Me.Name = "frmSkizze"
			Me.Text = "frmSkizze"
			Me.Panel_Text.ResumeLayout(False)
			Me.Panel_Skizze.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub
	End Class
End Namespace
