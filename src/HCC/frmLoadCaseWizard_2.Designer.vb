Namespace HCC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadCaseWizard_2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid_LoadTable As System.Windows.Forms.DataGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Btn_Help As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Delete As System.Windows.Forms.Button
    Friend WithEvents Btn_BeforeInsert As System.Windows.Forms.Button
    Friend WithEvents Btn_Edit As System.Windows.Forms.Button
    Friend WithEvents TextBox_Combi As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Insert As System.Windows.Forms.Button
    Friend WithEvents Btn_DelRow As System.Windows.Forms.Button
    Friend WithEvents Btn_AddRow As System.Windows.Forms.Button
    Friend WithEvents Btn_InsertRow As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLoadCaseWizard_2))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGrid_LoadTable = New System.Windows.Forms.DataGrid()
        Me.Btn_AddRow = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Btn_InsertRow = New System.Windows.Forms.Button()
        Me.Btn_DelRow = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_Help = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.Btn_Delete = New System.Windows.Forms.Button()
        Me.Btn_BeforeInsert = New System.Windows.Forms.Button()
        Me.Btn_Edit = New System.Windows.Forms.Button()
        Me.Btn_Insert = New System.Windows.Forms.Button()
        Me.TextBox_Combi = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGrid_LoadTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGrid_LoadTable)
        Me.Panel1.Controls.Add(Me.Btn_AddRow)
        Me.Panel1.Controls.Add(Me.Btn_InsertRow)
        Me.Panel1.Controls.Add(Me.Btn_DelRow)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(544, 160)
        Me.Panel1.TabIndex = 11
        '
        'DataGrid_LoadTable
        '
        Me.DataGrid_LoadTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGrid_LoadTable.BackgroundColor = System.Drawing.Color.Lavender
        Me.DataGrid_LoadTable.CaptionVisible = False
        Me.DataGrid_LoadTable.DataMember = ""
        Me.DataGrid_LoadTable.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid_LoadTable.Location = New System.Drawing.Point(12, 8)
        Me.DataGrid_LoadTable.Name = "DataGrid_LoadTable"
        Me.DataGrid_LoadTable.Size = New System.Drawing.Size(480, 150)
        Me.DataGrid_LoadTable.TabIndex = 2
        '
        'Btn_AddRow
        '
        Me.Btn_AddRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_AddRow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_AddRow.ImageIndex = 1
        Me.Btn_AddRow.ImageList = Me.ImageList1
        Me.Btn_AddRow.Location = New System.Drawing.Point(504, 8)
        Me.Btn_AddRow.Name = "Btn_AddRow"
        Me.Btn_AddRow.Size = New System.Drawing.Size(28, 28)
        Me.Btn_AddRow.TabIndex = 20
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Btn_InsertRow
        '
        Me.Btn_InsertRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_InsertRow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_InsertRow.ImageIndex = 0
        Me.Btn_InsertRow.ImageList = Me.ImageList1
        Me.Btn_InsertRow.Location = New System.Drawing.Point(504, 43)
        Me.Btn_InsertRow.Name = "Btn_InsertRow"
        Me.Btn_InsertRow.Size = New System.Drawing.Size(28, 28)
        Me.Btn_InsertRow.TabIndex = 21
        '
        'Btn_DelRow
        '
        Me.Btn_DelRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_DelRow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_DelRow.ImageIndex = 2
        Me.Btn_DelRow.ImageList = Me.ImageList1
        Me.Btn_DelRow.Location = New System.Drawing.Point(504, 78)
        Me.Btn_DelRow.Name = "Btn_DelRow"
        Me.Btn_DelRow.Size = New System.Drawing.Size(28, 28)
        Me.Btn_DelRow.TabIndex = 22
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btn_Help)
        Me.Panel2.Controls.Add(Me.Btn_Cancel)
        Me.Panel2.Controls.Add(Me.Btn_OK)
        Me.Panel2.Controls.Add(Me.Btn_Delete)
        Me.Panel2.Controls.Add(Me.Btn_BeforeInsert)
        Me.Panel2.Controls.Add(Me.Btn_Edit)
        Me.Panel2.Controls.Add(Me.Btn_Insert)
        Me.Panel2.Controls.Add(Me.TextBox_Combi)
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 160)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(544, 297)
        Me.Panel2.TabIndex = 12
        '
        'Btn_Help
        '
        Me.Btn_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Help.Location = New System.Drawing.Point(456, 264)
        Me.Btn_Help.Name = "Btn_Help"
        Me.Btn_Help.Size = New System.Drawing.Size(76, 28)
        Me.Btn_Help.TabIndex = 19
        Me.Btn_Help.Text = "Hilfe"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Location = New System.Drawing.Point(368, 264)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(76, 28)
        Me.Btn_Cancel.TabIndex = 18
        Me.Btn_Cancel.Text = "Abbrechen"
        '
        'Btn_OK
        '
        Me.Btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_OK.Location = New System.Drawing.Point(280, 264)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(76, 28)
        Me.Btn_OK.TabIndex = 17
        Me.Btn_OK.Text = "OK"
        '
        'Btn_Delete
        '
        Me.Btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Delete.Location = New System.Drawing.Point(280, 223)
        Me.Btn_Delete.Name = "Btn_Delete"
        Me.Btn_Delete.Size = New System.Drawing.Size(252, 28)
        Me.Btn_Delete.TabIndex = 16
        Me.Btn_Delete.Text = "Ausgewählte Kombination löschen"
        '
        'Btn_BeforeInsert
        '
        Me.Btn_BeforeInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_BeforeInsert.Location = New System.Drawing.Point(12, 223)
        Me.Btn_BeforeInsert.Name = "Btn_BeforeInsert"
        Me.Btn_BeforeInsert.Size = New System.Drawing.Size(252, 28)
        Me.Btn_BeforeInsert.TabIndex = 15
        Me.Btn_BeforeInsert.Text = "Vorausgewählter Kombination einfügen"
        '
        'Btn_Edit
        '
        Me.Btn_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Edit.Location = New System.Drawing.Point(280, 187)
        Me.Btn_Edit.Name = "Btn_Edit"
        Me.Btn_Edit.Size = New System.Drawing.Size(252, 28)
        Me.Btn_Edit.TabIndex = 14
        Me.Btn_Edit.Text = "Ausgewählte Kombination überschreiben"
        '
        'Btn_Insert
        '
        Me.Btn_Insert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Insert.Location = New System.Drawing.Point(12, 187)
        Me.Btn_Insert.Name = "Btn_Insert"
        Me.Btn_Insert.Size = New System.Drawing.Size(252, 28)
        Me.Btn_Insert.TabIndex = 13
        Me.Btn_Insert.Text = "Definition in Liste übernehmen"
        '
        'TextBox_Combi
        '
        Me.TextBox_Combi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Combi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Combi.Location = New System.Drawing.Point(12, 155)
        Me.TextBox_Combi.Name = "TextBox_Combi"
        Me.TextBox_Combi.Size = New System.Drawing.Size(520, 22)
        Me.TextBox_Combi.TabIndex = 12
        Me.TextBox_Combi.Text = ""
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(12, 6)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(520, 142)
        Me.ListBox1.TabIndex = 11
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 160)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(544, 5)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'frmLoadCaseWizard_2
        '
        Me.AcceptButton = Me.Btn_OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(544, 457)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(550, 0)
        Me.Name = "frmLoadCaseWizard_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assistent - Lastfallkombinationen"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGrid_LoadTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
