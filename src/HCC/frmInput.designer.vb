Namespace HCC
Partial Class frmInput
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TextPosition As HDFrame.NumEdit
    Friend WithEvents Anz_NumEdit As HDFrame.NumEdit
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents MonS_NumEdit As HDFrame.NumEdit
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents PBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents TextPosBem As HDFrame.NumEdit
    Friend WithEvents btnPosInsert As System.Windows.Forms.Button
    Friend WithEvents btnContinue_BT As System.Windows.Forms.Button
    Friend WithEvents btnBack_LastM As System.Windows.Forms.Button
    Friend WithEvents btnContinue_LastM As System.Windows.Forms.Button
    Friend WithEvents btnBack_LastE As System.Windows.Forms.Button
    Friend WithEvents btnContinue_LastE As System.Windows.Forms.Button
    Friend WithEvents btnBack_HCC As System.Windows.Forms.Button
    Friend WithEvents btnContinue_HCC As System.Windows.Forms.Button
    Friend WithEvents btnBack_Bew As System.Windows.Forms.Button
    Friend WithEvents cbConcreteFU As System.Windows.Forms.ComboBox
    Friend WithEvents cbConcreteST As System.Windows.Forms.ComboBox
    Friend WithEvents cbCircleColumn As System.Windows.Forms.CheckBox
    Friend WithEvents cb_a1 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_a2 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_a3 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_a4 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_WindDIN1055 As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Eigengew As System.Windows.Forms.CheckBox
    Friend WithEvents cb_HCCType As System.Windows.Forms.ComboBox
    Friend WithEvents rd_Rhb_none As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Rhb_d12 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Rhb_d14 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Rhb_d16 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_none As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_d8 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_d10 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_d12 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_d14 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_d16 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_VariA As System.Windows.Forms.RadioButton
    Friend WithEvents rd_Qb_VariB As System.Windows.Forms.RadioButton
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents lblAxis As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents lblCol_a As System.Windows.Forms.Label
    Friend WithEvents lblCol_bevel As System.Windows.Forms.Label
    Friend WithEvents lblCol_b As System.Windows.Forms.Label
    Friend WithEvents lblCol_h As System.Windows.Forms.Label
    Friend WithEvents lblCol_Concrete As System.Windows.Forms.Label
    Friend WithEvents lblFun_Concrete As System.Windows.Forms.Label
    Friend WithEvents lblFun_Height As System.Windows.Forms.Label
    Friend WithEvents lblFun_nomc As System.Windows.Forms.Label
End Class
End Namespace
