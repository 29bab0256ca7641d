Namespace HCC
    Partial Class frmListView

        Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
        Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
        Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
        Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

        'Das Formular überschreibt den Löschvorgang der Basisklasse und bereinigt die Komponentenliste.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Wird vom Windows Form-Designer benötigt.
        Private components As System.ComponentModel.IContainer

        'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
        'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
        'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmListView))
            Me.TreeView1 = New System.Windows.Forms.TreeView()
            Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
            Me.Splitter1 = New System.Windows.Forms.Splitter()
            Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
            Me.SuspendLayout()
            '
            'TreeView1
            '
            Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
            Me.TreeView1.HideSelection = False
            Me.TreeView1.ImageList = Me.ImageList1
            Me.TreeView1.Location = New System.Drawing.Point(0, 0)
            Me.TreeView1.Name = "TreeView1"
            Me.TreeView1.Size = New System.Drawing.Size(144, 273)
            Me.TreeView1.TabIndex = 0
            '
            'ImageList1
            '
            Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
            Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
            '
            'Splitter1
            '
            Me.Splitter1.Location = New System.Drawing.Point(144, 0)
            Me.Splitter1.Name = "Splitter1"
            Me.Splitter1.Size = New System.Drawing.Size(4, 273)
            Me.Splitter1.TabIndex = 1
            Me.Splitter1.TabStop = False
            '
            'RichTextBox1
            '
            Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.RichTextBox1.Location = New System.Drawing.Point(148, 0)
            Me.RichTextBox1.Name = "RichTextBox1"
            Me.RichTextBox1.ReadOnly = True
            Me.RichTextBox1.Size = New System.Drawing.Size(292, 273)
            Me.RichTextBox1.TabIndex = 2
            Me.RichTextBox1.Text = ""
            Me.RichTextBox1.WordWrap = False
            '
            'frmListView
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(440, 273)
            Me.Controls.Add(Me.RichTextBox1)
            Me.Controls.Add(Me.Splitter1)
            Me.Controls.Add(Me.TreeView1)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "frmListView"
            Me.ShowInTaskbar = False
            Me.Text = "ListView"
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
