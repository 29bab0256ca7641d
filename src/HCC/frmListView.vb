' Shows a fixed set of calculation files from StartupPath as a tree, marking each with an icon for
' whether it exists, and displays the selected file's text. _Calculation drives it: IsCalculated
' refreshes the icons, and DoClear empties the text box, deletes the files and refreshes. The
' window hides instead of closing until DoClose is set, and its position and size go to Setting on
' the final close and come back on load.
Imports HCC.Basis
Imports HCC.HCCGlobal
Imports HDFrame.Language
Imports HDFrame.SoftReg
Imports HDFrame

Namespace HCC
    Public Class frmListView
        Inherits System.Windows.Forms.Form

        Public Sub New()
            MyBase.New()

            'Dieser Aufruf ist fuer den Windows Form-Designer erforderlich.
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' Assigned from outside through Calculation; its events are handled only while it is set.
        ''' </summary>
        Private WithEvents _Calculation As CalHCC
        Private WithEvents _Language As HDFrame.Language = HDFrame.Language.Obj


        ''' <summary>
        ''' False makes closing only hide the form so the same instance can be shown again; set it
        ''' to True before the final close.
        ''' </summary>
        Private _DoClose As Boolean = False

        Property DoClose() As Boolean
            Get
                Return _DoClose
            End Get
            Set(ByVal Value As Boolean)
                _DoClose = Value
            End Set
        End Property


        Property Calculation() As CalHCC
            Get
                Return _Calculation
            End Get
            Set(ByVal Value As CalHCC)
                _Calculation = Value
            End Set
        End Property


        Private Sub _Calculation_IsCalculated() Handles _Calculation.IsCalculated
            RefreshImage()
        End Sub

        Private Sub _Calculation_DoClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Calculation.DoClear
            Clear()
        End Sub


        Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As EventArgs) Handles _Language.Changed
            SetLanguage()
        End Sub

        ''' <summary>
        ''' Reloads this form's texts by its Name and sets the caption from the "Caption" entry.
        ''' </summary>
        Private Sub SetLanguage()
            With _Language
                .Load(Me.Name)
                Me.Text = .GetString("Caption")
                .Clear()
            End With
        End Sub


        ''' <summary>
        ''' File names are appended to StartupPath with no separator added, and the list must stay
        ''' in step with the node texts in RefreshTreeView because those texts are used as file
        ''' names. File.Delete does not throw when a file is absent.
        ''' </summary>
        Sub FileDelete()
            IO.File.Delete(StartupPath & "control-mon.jgb")
            IO.File.Delete(StartupPath & "control-end.jgb")
            IO.File.Delete(StartupPath & "control-bp.jgb")
            IO.File.Delete(StartupPath & "Geom_mon")
            IO.File.Delete(StartupPath & "Geom_end")
            IO.File.Delete(StartupPath & "input")
            IO.File.Delete(StartupPath & "message-mon")
            IO.File.Delete(StartupPath & "message-end")
            IO.File.Delete(StartupPath & "Out_mon")
            IO.File.Delete(StartupPath & "Out_end")
            IO.File.Delete(StartupPath & "Print-mon")
            IO.File.Delete(StartupPath & "Print-end")
            IO.File.Delete(StartupPath & "section-bp")
            IO.File.Delete(StartupPath & "status-bp")
            IO.File.Delete(StartupPath & "status-mon")
            IO.File.Delete(StartupPath & "status-end")
            IO.File.Delete(StartupPath & "sucess-mon")
            IO.File.Delete(StartupPath & "sucess-end")
            IO.File.Delete(StartupPath & "VT-mon")
            IO.File.Delete(StartupPath & "VT-end")

        End Sub

        ''' <summary>
        ''' Order matters: files are deleted before RefreshImage so every node then shows the
        ''' missing-file icon.
        ''' </summary>
        Private Sub Clear()
            RichTextBox1.Clear()

            FileDelete()
            RefreshImage()
        End Sub


        ''' <summary>
        ''' Builds the tree on first use; each child's icon is 1 if its file exists and 2 if not,
        ''' while the root keeps 0.
        ''' </summary>
        Private Sub RefreshImage()
            If TreeView1.Nodes.Count = 0 Then RefreshTreeView()

            Dim Node1 As TreeNode = TreeView1.Nodes(0)

            Dim i As Integer
            For i = 0 To Node1.Nodes.Count - 1
                If IO.File.Exists(StartupPath & Node1.Nodes(i).Text) Then
                    Node1.Nodes(i).ImageIndex = 1
                    Node1.Nodes(i).SelectedImageIndex = 1
                Else
                    Node1.Nodes(i).ImageIndex = 2
                    Node1.Nodes(i).SelectedImageIndex = 2
                End If
            Next

            ' Moving the selection to the root clears the text box and resets the caption through
            ' TreeView1_AfterSelect.
            TreeView1.SelectedNode = Node1


        End Sub


        ''' <summary>
        ''' Rebuilds the tree from scratch: one root "HCC" with one child per file name, in the
        ''' order FileDelete lists them.
        ''' </summary>
        Private Sub RefreshTreeView()
            With TreeView1

                Dim Node1 As TreeNode
                Dim Node2 As TreeNode
                .Nodes.Clear()

                Node1 = .Nodes.Add("HCC")
                Node1.ImageIndex = 0
                Node1.SelectedImageIndex = 0

                Node2 = Node1.Nodes.Add("control-mon.jgb")

                Node2 = Node1.Nodes.Add("control-end.jgb")

                Node2 = Node1.Nodes.Add("control-bp.jgb")

                Node2 = Node1.Nodes.Add("Geom_mon")

                Node2 = Node1.Nodes.Add("Geom_end")

                Node2 = Node1.Nodes.Add("input")

                Node2 = Node1.Nodes.Add("message-mon")

                Node2 = Node1.Nodes.Add("message-end")

                Node2 = Node1.Nodes.Add("Out_mon")

                Node2 = Node1.Nodes.Add("Out_end")

                Node2 = Node1.Nodes.Add("Print-mon")

                Node2 = Node1.Nodes.Add("Print-end")

                Node2 = Node1.Nodes.Add("section-bp")

                Node2 = Node1.Nodes.Add("status-bp")

                Node2 = Node1.Nodes.Add("status-mon")

                Node2 = Node1.Nodes.Add("status-end")

                Node2 = Node1.Nodes.Add("sucess-mon")

                Node2 = Node1.Nodes.Add("sucess-end")

                Node2 = Node1.Nodes.Add("VT-mon")

                Node2 = Node1.Nodes.Add("VT-end")

                .ExpandAll()
            End With
        End Sub

        Private Sub frmListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Stored values are used when present, otherwise the current bounds serve as defaults.
            Left = CInt(Setting.GetValue(Name, "Left", Left))
            Top = CInt(Setting.GetValue(Name, "Top", Top))
            Height = CInt(Setting.GetValue(Name, "Height", Size.Height))
            Width = CInt(Setting.GetValue(Name, "Width", Size.Width))
            RefreshImage()
            ' SetLanguage runs after RefreshImage so the translated caption replaces the
            ' "ListView" caption set when the root is selected.
            SetLanguage()

        End Sub

        ''' <summary>
        ''' Selecting any child loads its file; selecting the root clears the view.
        ''' </summary>
        Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
            If Not TreeView1.Nodes(0) Is e.Node Then
                RefreshText()
            Else
                RichTextBox1.Clear()
                Text = "ListView"
            End If
        End Sub

        Private Sub RefreshText()
            RichTextBox1.Clear()
            If IO.File.Exists(StartupPath & TreeView1.SelectedNode.Text) Then
                ' Loaded as plain text, and the caption names the file; a missing file leaves the
                ' box empty and the plain caption.
                RichTextBox1.LoadFile(StartupPath & TreeView1.SelectedNode.Text, RichTextBoxStreamType.PlainText)
                Me.Text = "ListView - " & TreeView1.SelectedNode.Text
            Else
                Me.Text = "ListView"
            End If
        End Sub

        Private Sub frmListView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
            If Not _DoClose Then
                e.Cancel = True
                Me.Hide()
            Else
                ' Bounds are saved only in the normal window state, so a minimized or maximized
                ' size never overwrites the stored one.
                If WindowState = FormWindowState.Normal Then
                    Setting.SetValue(Name, "Left", Left.ToString)
                    Setting.SetValue(Name, "Top", Top.ToString)
                    Setting.SetValue(Name, "Height", Height.ToString)
                    Setting.SetValue(Name, "Width", Width.ToString)
                End If
            End If

        End Sub

        Private Sub RichTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
            ' Alt+E opens the selected file in Notepad when it exists; disposing the Process
            ' object releases only the handle, and Notepad keeps running.
            If e.Alt And e.KeyCode = Keys.E Then
                If IO.File.Exists(StartupPath & TreeView1.SelectedNode.Text) Then
                    Dim MyProcess As New System.Diagnostics.Process
                    MyProcess.StartInfo.Arguments = StartupPath & TreeView1.SelectedNode.Text
                    MyProcess.StartInfo.FileName = "notepad.exe"
                    MyProcess.Start()
                    MyProcess.Dispose()
                End If
            End If
        End Sub

    End Class
End Namespace
