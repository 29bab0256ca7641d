Namespace HCC
Partial Class frmComponent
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

    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblMarking As System.Windows.Forms.Label
    Friend WithEvents lblComponent As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblComment = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblMarking = New System.Windows.Forms.Label
        Me.txtCaption = New System.Windows.Forms.TextBox
        Me.lblComponent = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(26, 87)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(74, 16)
        Me.lblComment.TabIndex = 5
        Me.lblComment.Text = "Beschreibung"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(26, 111)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(525, 209)
        Me.txtDescription.TabIndex = 4
        Me.txtDescription.Text = ""
        '
        'lblMarking
        '
        Me.lblMarking.AutoSize = True
        Me.lblMarking.Location = New System.Drawing.Point(26, 50)
        Me.lblMarking.Name = "lblMarking"
        Me.lblMarking.Size = New System.Drawing.Size(70, 16)
        Me.lblMarking.TabIndex = 6
        Me.lblMarking.Text = "Bezeichnung"
        '
        'txtCaption
        '
        Me.txtCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.Location = New System.Drawing.Point(109, 46)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(442, 20)
        Me.txtCaption.TabIndex = 7
        Me.txtCaption.Text = ""
        '
        'lblComponent
        '
        Me.lblComponent.AutoSize = True
        Me.lblComponent.BackColor = System.Drawing.SystemColors.Control
        Me.lblComponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponent.ForeColor = System.Drawing.Color.Black
        Me.lblComponent.Location = New System.Drawing.Point(26, 16)
        Me.lblComponent.Name = "lblComponent"
        Me.lblComponent.Size = New System.Drawing.Size(49, 19)
        Me.lblComponent.TabIndex = 9
        Me.lblComponent.Text = "Bauteil"
        '
        'frmComponent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(574, 389)
        Me.Controls.Add(Me.lblComponent)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.lblMarking)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.txtDescription)
        Me.Name = "frmComponent"
        Me.Text = "frmComponent"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
