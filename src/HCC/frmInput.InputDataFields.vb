Imports System.Data.OleDb
Imports HCCLib
Imports HDFrame.Controls
Imports HDFrame.Language

Namespace HCC

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

	Implements HDFrame.Data.IDataSelectedElementHandling

#Region "Fields - Input Data"

#End Region

End Class

End Namespace
