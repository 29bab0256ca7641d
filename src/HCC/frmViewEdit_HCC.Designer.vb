Namespace HCC
Partial Class frmViewEdit_HCC
    Inherits ViewGraphic.frmViewEdit

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ImageList_Toolbar As System.Windows.Forms.ImageList
    Friend WithEvents TBB_Geo As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_NL As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBB_Shoe As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar_ViewElements As System.Windows.Forms.ToolBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmViewEdit_HCC))
        Me.ImageList_Toolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar_ViewElements = New System.Windows.Forms.ToolBar
        Me.TBB_Geo = New System.Windows.Forms.ToolBarButton
        Me.TBB_NL = New System.Windows.Forms.ToolBarButton
        Me.TBB_Shoe = New System.Windows.Forms.ToolBarButton
        Me.SuspendLayout()
        '
        'ImageList_Toolbar
        '
        Me.ImageList_Toolbar.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList_Toolbar.ImageStream = CType(resources.GetObject("ImageList_Toolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Toolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar_ViewElements
        '
        Me.ToolBar_ViewElements.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBB_Geo, Me.TBB_NL, Me.TBB_Shoe})
        Me.ToolBar_ViewElements.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolBar_ViewElements.DropDownArrows = True
        Me.ToolBar_ViewElements.ImageList = Me.ImageList_Toolbar
        Me.ToolBar_ViewElements.Location = New System.Drawing.Point(552, 28)
        Me.ToolBar_ViewElements.Name = "ToolBar_ViewElements"
        Me.ToolBar_ViewElements.ShowToolTips = True
        Me.ToolBar_ViewElements.Size = New System.Drawing.Size(24, 247)
        Me.ToolBar_ViewElements.TabIndex = 6
        '
        'TBB_Geo
        '
        Me.TBB_Geo.ImageIndex = 0
        Me.TBB_Geo.Pushed = True
        Me.TBB_Geo.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_Geo.Tag = "Geo"
        '
        'TBB_NL
        '
        Me.TBB_NL.ImageIndex = 1
        Me.TBB_NL.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_NL.Tag = "NL"
        '
        'TBB_Shoe
        '
        Me.TBB_Shoe.ImageIndex = 2
        Me.TBB_Shoe.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBB_Shoe.Tag = "Shoe"
        '
        'frmViewEdit_HCC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(576, 297)
        Me.Controls.Add(Me.ToolBar_ViewElements)
        Me.Name = "frmViewEdit_HCC"
        Me.Controls.SetChildIndex(Me.ToolBar_ViewElements, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
