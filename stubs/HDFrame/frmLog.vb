' Stand-in for the maker's HDFrame library (not available): frmLog, shows a text file (the program's log) read-only.

Namespace HDFrame

  Public Class frmLog
    Inherits Form

    Public WithEvents TextBoxLog As TextBox
    Public WithEvents BtnClose As Button

    Public Sub New()
      TextBoxLog = New TextBox
      BtnClose = New Button
      SuspendLayout()
      TextBoxLog.Multiline = True
      TextBoxLog.ReadOnly = True
      TextBoxLog.ScrollBars = ScrollBars.Both
      TextBoxLog.WordWrap = False
      TextBoxLog.Font = New Font(FontFamily.GenericMonospace, 9)
      TextBoxLog.Dock = DockStyle.Fill
      BtnClose.Text = "OK"
      BtnClose.Dock = DockStyle.Bottom
      BtnClose.DialogResult = DialogResult.OK
      Controls.Add(TextBoxLog)
      Controls.Add(BtnClose)
      AcceptButton = BtnClose
      CancelButton = BtnClose
      ClientSize = New Size(640, 480)
      StartPosition = FormStartPosition.CenterParent
      ShowInTaskbar = False
      MinimizeBox = False
      ResumeLayout(False)
    End Sub

    ''' <summary>Shows the file in a dialog, or says that it is missing.</summary>
    Public Sub Display(ByVal file As String)
      Dim path As String = Language.LocalPath(file)
      If Not IO.File.Exists(path) Then
        If Language.Obj.NationalLanguage = Language.eLanguage.ger Then
          MessageBox.Show("Die Datei wurde nicht gefunden:" & vbCrLf & path, Language.Obj.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
          MessageBox.Show("The file was not found:" & vbCrLf & path, Language.Obj.ErrorStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return
      End If
      Text = IO.Path.GetFileName(path)
      TextBoxLog.Text = IO.File.ReadAllText(path, System.Text.Encoding.UTF8).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
      TextBoxLog.Select(0, 0)
      ShowDialog()
    End Sub

  End Class

End Namespace
