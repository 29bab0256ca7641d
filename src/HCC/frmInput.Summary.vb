Imports HDFrame
Imports HDFrame.Data
Imports HDFrame.Language
Imports System.Data.SqlClient
Namespace HCC
''' -----------------------------------------------------------------------------
''' Project	 : HCC
''' Class	 : frmInput
''' 
''' -----------------------------------------------------------------------------
''' <summary>
'''  パラメータ入力
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Partial Public Class frmInput
    Inherits System.Windows.Forms.Form
    Implements IDataSelectedElementHandling

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    '修正には Windows フォーム デザイナを使用してください。  

#End Region

End Class
End Namespace
