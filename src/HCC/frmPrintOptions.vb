' A modal dialog for choosing what a printout contains and how it looks: it copies a PrintOption
' object's flags into check boxes and radio buttons and writes them back on OK. Display picks the
' mode. Without a print document, OK saves the options and closes. With one, OK renders it in the
' embedded preview, and the dialog closes with OK when that document's EndPrint fires. Captions
' come from the shared Language object on load and whenever it raises Changed.
Imports HDFrame
Namespace HCC
Public Class frmPrintOptions
    Private WithEvents _Language As Language = Language.Obj
    Private _PrintOptions As PrintOption
    Private WithEvents _PrintDocument As System.Drawing.Printing.PrintDocument
    Private Sub _Language_Changed(ByVal Sender As Object, ByVal e As EventArgs) Handles _Language.Changed
        SetLanguage()
    End Sub
    Private _ShowPreView As Boolean = False
    ''' <summary>
    ''' Recurses into every child container, so boxes nested in group panels are labeled too; each
    ''' control's Name is its string key.
    ''' </summary>
    Private Sub SetLanguageControls(ByVal MainCon As Control)
        Dim con As Control
        For Each con In MainCon.Controls
            If TypeOf con Is CheckBox Then
                CType(con, CheckBox).Text = _Language.GetString(con.Name)
            ElseIf TypeOf con Is RadioButton Then
                CType(con, RadioButton).Text = _Language.GetString(con.Name)
            End If
            SetLanguageControls(con)
        Next
    End Sub
    ''' <summary>
    ''' Reads the form's own table, clears it, then loads "General" for the button captions, leaving
    ''' the Language object cleared afterwards.
    ''' </summary>
    Private Sub SetLanguage()
        With _Language
            .Load(Me.Name)
            If _ShowPreView Then
                Me.Text = .GetString("Caption2")
            Else
                Me.Text = .GetString("Caption")
            End If
            SetLanguageControls(Me)
            .Clear()
            .Load("General")
            OkBtn.Text = .GetString("OK")
            CancelBtn.Text = .GetString("Cancel")
            .Clear()
        End With
    End Sub
    ''' <summary>
    ''' _ShowPreView must be set before ShowDialog, because the Load handler reads it when choosing
    ''' the caption.
    ''' </summary>
    Public Shadows Function Display(ByVal PrintOptions As PrintOption, ByVal PrintDoc As System.Drawing.Printing.PrintDocument) As DialogResult
        If (PrintDoc Is Nothing) Then
            _ShowPreView = True
        Else
            _ShowPreView = False
        End If
        _PrintOptions = PrintOptions
        PrintPreviewControl1.Document = PrintDoc
        ' Assigning the WithEvents field attaches EndPrint to this document; with Nothing no
        ' handler fires.
        _PrintDocument = PrintDoc
        With _PrintOptions
            CBInput.Checked = .Input
            CBStatics.Checked = .Statics
            RBDeterminantLoadCase.Checked = .DeterminantLoadCase
            RBAllLoadCases.Checked = .AllLoadCases
            ' Mirrors CBStatics_CheckedChanged, which does not run if Checked keeps its current
            ' value.
            RBDeterminantLoadCase.Enabled = CBStatics.Checked
            RBAllLoadCases.Enabled = CBStatics.Checked
            CBGraphic.Checked = .Graphic
            CBRegularDrawing.Checked = .RegularDrawing
            cbOptimizedForFax.Checked = .OptimizedForFax
            cbColorBlackWhite.Checked = .ColorBlackWhite
        End With

        Return Me.ShowDialog()
    End Function
    ''' <summary>
    ''' Cancel leaves _PrintOptions untouched, since values are only copied back in OkBtn_Click.
    ''' </summary>
    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub OkBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        With _PrintOptions
            .Input = CBInput.Checked
            .Statics = CBStatics.Checked
            .DeterminantLoadCase = RBDeterminantLoadCase.Checked
            .AllLoadCases = RBAllLoadCases.Checked
            .Graphic = CBGraphic.Checked
            .RegularDrawing = CBRegularDrawing.Checked
            .OptimizedForFax = cbOptimizedForFax.Checked
            .ColorBlackWhite = cbColorBlackWhite.Checked
        End With
        ' With a document the dialog stays open: invalidating the preview regenerates its pages,
        ' and _PrintDocument_EndPrint then restores the cursor and closes with OK.
        If Not PrintPreviewControl1.Document Is Nothing Then
            Cursor.Current = Cursors.WaitCursor
            PrintPreviewControl1.Visible = True
            PrintPreviewControl1.InvalidatePreview()
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub CBStatics_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBStatics.CheckedChanged
        RBDeterminantLoadCase.Enabled = CBStatics.Checked
        RBAllLoadCases.Enabled = CBStatics.Checked
    End Sub
    Private Sub _PrintDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _PrintDocument.EndPrint
        Cursor.Current = Cursors.Default
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub frmPrintOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()
    End Sub
End Class
End Namespace
