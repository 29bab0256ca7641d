' Sets HCCPlus.Obj.Active to Rbt_free's checked state only when TextBox1 matches the Windows user
' name, a hyphen and the ASCII text of HCCPlus.Obj.Key, ignoring case. Either button closes the
' form.
Imports System.Windows.Forms

Namespace LORRALOR
Public Class frmPlusFree
    Inherits System.Windows.Forms.Form

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Dim encoding As System.Text.ASCIIEncoding
        Dim username As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name
        username = username.Substring(username.IndexOf("\") + 1)
        encoding = New System.Text.ASCIIEncoding()
        If TextBox1.Text.ToUpper = username.ToUpper + "-" + encoding.GetString(HCCPlus.Obj.Key).ToUpper Then
            HCCPlus.Obj.Active = Rbt_free.Checked
        End If
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
