' Shows the geometry results of a calculation in a window with two tabs, each holding a tree (one
' from Geometry_MON, one from Geometry_END). Picking a load-case leaf writes its forces and
' stresses as rich text and draws it in a picture box through the graphic helper. The
' calculation's IsCalculated event rebuilds both trees and its DoClear event empties everything.
' Closing only hides the form unless DoClose is set, and a real close saves its bounds and
' splitter sizes. A context menu on the graphic copies, exports, zooms and prints it.
Imports HDFrame.Language
Imports ViewGraphic
Imports HDFrame
Namespace HCC
Public Class frmGeometry

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '### InstanceVARs
#Region "InstanceVARs"
    ''' <summary>
    ''' Source of both result sets; WithEvents lets IsCalculated and DoClear drive tree rebuilding
    ''' and clearing, and it must be set before the form loads because Load builds the trees from
    ''' it.
    ''' </summary>
    Private WithEvents _Calculation As CalHCC
    '### Property DoClose
    Private _DoClose As Boolean = False
    '### Property Graphic
    Private _Graphic As Graphic_Geom
    ''' <summary>
    ''' Set up in Load to attach icons from ImgMnuList to the picture context menu items.
    ''' </summary>
    Private graphicMenu1 As New HDFrame.MsdnMag.GraphicMenu
    '##Printing-Member
    Private _Printer As New HDFrame.Print_PHYSICAL
    ''' <summary>
    ''' Kept from the Printer setter so Show_ScaleWindow can apply them to PrintDocument1 before
    ''' each print.
    ''' </summary>
    Private _PrinterMargins As Printing.Margins '## Druckerränder
    ''' <summary>
    ''' Only works after Load assigns RichTextBox1 as its target box.
    ''' </summary>
    Private _RTF As New RTFText
    ''' <summary>
    ''' Shared language object; its Changed event reapplies all captions and cached texts at
    ''' runtime.
    ''' </summary>
    Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj
    ''' <summary>
    ''' Index 0 holds the tree root caption and index 1 the prefix for load-case node labels.
    ''' </summary>
    Private _spv(2) As String ' Array  für die KnotenNamen
    ''' <summary>
    ''' SetLanguage fills indices 0 to 6, which RefreshView uses as headings and labels.
    ''' </summary>
    Private _txt(7) As String ' Array  für die Textausgabe
#End Region

    '### Property Calculation
    Public Property Calculation() As CalHCC
        Get
            Return _Calculation
        End Get
        Set(ByVal Value As CalHCC)
            _Calculation = Value
        End Set
    End Property
    '### Property Printer
    Public Property Printer() As HDFrame.Print_PHYSICAL
        Get
            Return _Printer
        End Get
        Set(ByVal Value As HDFrame.Print_PHYSICAL)
            _Printer = Value
            ' Margins are copied here, so a printer assigned later keeps its own margins for the
            ' scale dialog.
            _PrinterMargins = Value.Margins
            ' The print item is enabled only when the printer object reports no invalid-printer
            ' condition.
            If Not _Printer Is Nothing Then mnuPicPrint.Enabled = Not _Printer.InvalidPrinterException
        End Set
    End Property
    '### Property DoClose
    Public Property DoClose() As Boolean
        Get
            Return _DoClose
        End Get
        Set(ByVal Value As Boolean)
            _DoClose = Value
        End Set
    End Property
#Region "private Language-Methods"
    ''' <summary>
    ''' Reapplies texts when the language changes; the tree labels already built keep their old text
    ''' until the trees are rebuilt.
    ''' </summary>
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub
    '### Language ändern
    Private Sub SetLanguage()

        _spv(0) = "Lastfall"
        With _Language
            ' Load must come before the GetString calls and Clear after them, because the strings
            ' are read from the set loaded for this form's name.
            .Load(Me.Name)
            Me.Text = .GetString("Caption")

            TabPage_END.Text = .GetString("TabPage_END")
            TabPage_MON.Text = .GetString("TabPage_MON")

            _spv(0) = .GetString("TVNode_Geo")
            _spv(1) = .GetString("TVNode_LoadCase")

            ' Key txt_i goes into slot i-1, so txt_1 through txt_7 fill indices 0 to 6.
            For i As Integer = 1 To _txt.GetUpperBound(0)
                _txt(i - 1) = .GetString("txt_" & i.ToString)
            Next

            .Clear()
        End With

    End Sub
#End Region

#Region "private Calculation-Events"
    ''' <summary>
    ''' A finished calculation replaces both trees' contents, which also drops any current
    ''' selection.
    ''' </summary>
    Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
        RefreshALLTreeView()
    End Sub
    Private Sub RefreshALLTreeView()
        RefreshTreeView(TreeView_MON, _Calculation.Geometry_MON)
        RefreshTreeView(TreeView_END, _Calculation.Geometry_END)
    End Sub
    ''' <summary>
    ''' Builds three levels: a root, one node per geometry item in collection order, and under each
    ''' one leaf per load case. The selection handlers turn a leaf's parent index and own index
    ''' straight back into St.Item(parent).Item(index), so node order must match collection order.
    ''' </summary>
    Private Sub RefreshTreeView(ByVal TrV As TreeView, ByVal St As Geometry)
        Dim NodeFF As TreeNode
        Dim Node As TreeNode
        Dim NodeLF As TreeNode
        Dim iFF As Integer
        Dim [iF] As Integer
        With TrV
            ' BeginUpdate and EndUpdate stop the tree from redrawing once for every node added.
            .BeginUpdate()
            .Nodes.Clear()
            '### Add MasterNode
            NodeLF = .Nodes.Add(_spv(0))
            With NodeLF
                .ImageIndex = 0
                .SelectedImageIndex = 0
            End With
            For iFF = 0 To St.Count - 1
                Node = NodeLF.Nodes.Add(St.Item(iFF).Caption)
                With Node
                    .ImageIndex = 1
                    .SelectedImageIndex = 1
                End With
                For [iF] = 0 To St.Item(iFF).Count - 1
                    ' Labels are numbered from 1 while the index is 0-based, so the third load
                    ' case is shown as "prefix 3" but has Index 2.
                    With Node.Nodes.Add(_spv(1) & " " & ([iF] + 1).ToString)
                        ' This tag is the only mark the selection handlers use to tell a load case
                        ' from a root or geometry node.
                        .Tag = "LoadCase"
                        .ImageIndex = 2
                        .SelectedImageIndex = 2
                    End With
                Next
            Next
            .ExpandAll()
            NodeLF.EnsureVisible()

            .EndUpdate()
        End With

    End Sub
#End Region

#Region "Private Views.."
    ''' <summary>
    ''' Draws the load case first, then writes text in three blocks: two tensile/compression values,
    ''' concrete stresses and anchor forces. The empty Catch ends output quietly, leaving whatever
    ''' was already written.
    ''' </summary>
    Private Sub RefreshView(ByVal Caption As String, ByVal LC As LoadCase_Geometry)

        With LC
            Try
                _Graphic.Init(Caption, LC, False)

                '### TEXT
                Dim [iF] As Integer
                Dim iFF As Integer
                Dim chF As Char

                '### Output
                _RTF.OutText(_txt(0), True)
                _RTF.OutText("     " & _txt(1) & " : " & .TensileCompression(0).ToString("0.00") & " kN", True)
                _RTF.OutText("     " & _txt(2) & " : " & .TensileCompression(1).ToString("0.00") & " kN", True)

                _RTF.OutText("", True)
                _RTF.OutText(_txt(3), True)
                For [iF] = 0 To .ConcreteStress.Count - 1
                    ' Code 97 is 'a', so stress points are lettered a, b, c; index 2 gives 'c',
                    ' padded to "  c".
                    chF = Convert.ToChar(97 + [iF])
                    _RTF.OutText("     " & _txt(4) & " : " & chF.ToString.PadLeft(3) & "  " & .ConcreteStress.Item([iF]).ToString("0.00") & " N/mm²", True)
                Next

                _RTF.OutText("", True)
                _RTF.OutText(_txt(5), True)
                For iFF = 0 To .AnchorForce.Count - 1
                    ' Anchors are numbered from 1, right-aligned in three characters.
                    _RTF.OutText("     " & _txt(6) & " : " & (iFF + 1).ToString.PadLeft(3) & "  " & .AnchorForce.Item(iFF).ToString("0.00") & " kN", True)
                Next

            Catch
            End Try
        End With

    End Sub
    Private Sub ClearViews()
        RichTextBox1.Clear()
        ' _Graphic is created only in Load, so a DoClear event before the form has loaded must not
        ' touch it.
        If Not _Graphic Is Nothing Then _Graphic.Clear()
    End Sub
#End Region

    Private Sub Clear()
        ClearViews()
        TreeView_MON.Nodes.Clear()
        TreeView_END.Nodes.Clear()
    End Sub

    '###>>>>>> Form
    Private Sub frmGeometry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '### Settings
        With Me
            ' Each stored value falls back to the current size or position when no setting exists
            ' yet.
            .Left = Setting.GetValue(Me.Name, "Left", .Left)
            .Top = Setting.GetValue(Me.Name, "Top", .Top)
            .Height = Setting.GetValue(Me.Name, "Height", Me.Size.Height)
            .Width = Setting.GetValue(Me.Name, "Width", Me.Size.Width)
        End With


        _RTF.RTFBox = RichTextBox1
        ' Views can work only from here on, because RefreshView and the picture menu depend on
        ' this graphic object.
        _Graphic = New Graphic_Geom(PictureBox1)

        TabControl1.Width = Setting.GetValue(Me.Name, "Splitter_V", TabControl1.Width)
        ' With no stored value the picture height becomes its designer height plus 10; a stored
        ' value is the height saved at close.
        PictureBox1.Height = Setting.GetValue(Me.Name, "Splitter_H", PictureBox1.Height + 10)

        With graphicMenu1
            .Init(ContextMenu_ViewBox)
            .ImageList = ImgMnuList
            .AddIcon(mnuCopy, 0)
            .AddIcon(mnuDXF, 1)
            .AddIcon(mnuPicPrint, 2)
            .AddIcon(mnuPicSave, 3)
            .AddIcon(mnuZoom, 6)
            .AddIcon(mnuZoomALL, 7)
            .AddIcon(mnuZoomPLUS, 8)
            .AddIcon(mnuZoomMINUS, 9)
        End With

        ' Must run before RefreshALLTreeView so the root and load-case labels have their captions.
        SetLanguage()

        RefreshALLTreeView()

    End Sub

    '### Treenode
    Private Sub TreeView_MON_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_MON.AfterSelect, TreeView_END.AfterSelect

        ' Cleared first, so choosing a root or geometry node leaves the text and graphic empty.
        ClearViews()
        If Convert.ToString(e.Node.Tag) = "LoadCase" Then
            Dim [iF] As Integer = e.Node.Parent.Index
            Dim iFF As Integer = e.Node.Index
            If sender Is TreeView_MON Then
                RefreshView(_Calculation.Geometry_MON.Item([iF]).Caption, _Calculation.Geometry_MON.Item([iF]).Item(iFF))
            Else
                RefreshView(_Calculation.Geometry_END.Item([iF]).Caption, _Calculation.Geometry_END.Item([iF]).Item(iFF))
            End If

        End If

    End Sub


    Private Sub frmGeometry_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '### Close with Ablagen
        If Not _DoClose Then
            '### unload canceln
            e.Cancel = True
            ' Hiding keeps the instance and its state for reuse; only with DoClose set does the
            ' form really close.
            Me.Hide()
        Else
            '### Settings
            If Me.WindowState = FormWindowState.Normal Then
                With Me
                    Setting.SetValue(Me.Name, "Left", Left.ToString)
                    Setting.SetValue(Me.Name, "Top", Top.ToString)
                    Setting.SetValue(Me.Name, "Height", Height.ToString)
                    Setting.SetValue(Me.Name, "Width", Width.ToString)
                    Setting.SetValue(Me.Name, "Splitter_V", TabControl1.Size.Width.ToString)
                    Setting.SetValue(Me.Name, "Splitter_H", PictureBox1.Size.Height.ToString)
                End With
            End If


        End If
    End Sub

    '#Menü
    Private Sub ContextMenu_ViewBox_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu_ViewBox.Popup
        ' Every picture menu item is enabled only while the text box has content, which happens
        ' once a load case has been shown.
        Dim [iF] As Boolean = Not (RichTextBox1.Text.Length = 0)
        Dim Mnu As MenuItem
        For Each Mnu In ContextMenu_ViewBox.MenuItems
            Mnu.Enabled = [iF]
        Next
        ' Runs after the loop so the print item also depends on the printer state.
        If Not _Printer Is Nothing Then mnuPicPrint.Enabled = Not _Printer.InvalidPrinterException

    End Sub
    ''' <summary>
    ''' Tab 0 holds the MON tree and any other tab the END tree; the views are cleared and filled
    ''' again from that tree's current selection.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged


        '### RTF und Graphic löschen
        ClearViews()

        Dim Tv As TreeView
        If TabControl1.SelectedIndex = 0 Then
            Tv = TreeView_MON
        Else
            Tv = TreeView_END
        End If

        If Tv.SelectedNode Is Nothing Then Exit Sub
        If Convert.ToString(Tv.SelectedNode.Tag) = "LoadCase" Then
            Dim [iF] As Integer = Tv.SelectedNode.Parent.Index
            Dim iFF As Integer = Tv.SelectedNode.Index
            If Tv Is TreeView_MON Then
                RefreshView(_Calculation.Geometry_MON.Item([iF]).Caption, _Calculation.Geometry_MON.Item([iF]).Item(iFF))
            Else
                RefreshView(_Calculation.Geometry_END.Item([iF]).Caption, _Calculation.Geometry_END.Item([iF]).Item(iFF))
            End If

        End If
    End Sub


#Region "+++ Picture-Menu"
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        _Graphic.Graphic.CopyToClipboard()
    End Sub

    Private Sub mnuDXF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDXF.Click
        Dim fDlg As New SaveFileDialog()
        fDlg.Filter = "DXF-Format (*.DXF)|*.DXF"
        fDlg.FileName = ""
        If fDlg.ShowDialog() = DialogResult.OK Then
            _Graphic.Graphic.DXF(fDlg.FileName)
        End If
    End Sub

    Private Sub mnuPicSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicSave.Click

        Dim fDlg As New SaveFileDialog()
        fDlg.Filter = "GIF-(Graphics Interchange Format) (*.gif)|*.gif"
        fDlg.FileName = ""
        If fDlg.ShowDialog = DialogResult.OK Then
            _Graphic.Graphic.Save(fDlg.FileName, Drawing.Imaging.ImageFormat.Gif)
        End If

    End Sub

    Private Sub mnuZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom.Click
        _Graphic.Graphic.Viewport.ZoomWindow = True
    End Sub

    '### Zoom ALL
    Private Sub mnuZoomALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomALL.Click
        _Graphic.Graphic.Viewport.ZoomAll()
    End Sub

    '### zoomPLUS
    Private Sub mnuZoomPLUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomPLUS.Click
        _Graphic.Graphic.Viewport.ZoomPlus()
    End Sub

    '### zoomMINUS
    Private Sub mnuZoomMINUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomMINUS.Click
        _Graphic.Graphic.Viewport.ZoomMinus()
    End Sub

    '##Druckeranbindung
    '###* Print
    Private Sub mnuPicPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicPrint.Click

        ' Cancelling the scale dialog stops printing before any preview opens.
        If Not Show_ScaleWindow() Then Exit Sub

        Dim prev As New PrintPreviewDialog
        prev.Document = PrintDocument1
        [Global].ConnectPrintButton(prev)
        prev.ShowDialog()
        ' The preview is modal, so it is disposed only after the user closes it.
        prev.Dispose()

    End Sub
    ''' <summary>
    ''' Applies the stored margins to PrintDocument1 first, then shows the scale dialog for the
    ''' current picture; it returns True only when the dialog ends with OK.
    ''' </summary>
    Private Function Show_ScaleWindow() As Boolean
        Dim SDlg As New ViewGraphic.frmPrintScale
        Dim v As vp_Picture
        With _PrinterMargins
            _Printer.SetMarginBounds(PrintDocument1, .Left, .Right, .Top, .Bottom)
        End With
        '## Dialog und Orientation-Check
        v = _Graphic.Graphic
        Return SDlg.Display(v, _Printer) = System.Windows.Forms.DialogResult.OK
    End Function
    '### BeginPrintEventHandler 
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintDocument1.DocumentName = "HCC (DALNONO-LANLADEX)"
    End Sub
    '### PrintPageEventHandler 
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' HasMorePages is never set, so the whole graphic prints on a single page.
        _Graphic.Graphic.Print(_Printer, e.Graphics)
    End Sub
#End Region

    ''' <summary>
    ''' Empties both trees and both views, for example when the calculation discards its results.
    ''' </summary>
    Private Sub _Calculation_DoClear(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear

        Clear()

    End Sub

End Class
End Namespace
