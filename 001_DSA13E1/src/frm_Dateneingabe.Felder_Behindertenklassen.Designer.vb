Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_Mail_Text1_speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Mail_Text2_speichern As System.Windows.Forms.Button
    Friend WithEvents lbl_Mail_Text2_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Mail_Text2_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Mail_Text2_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Mail_Text2_1 As System.Windows.Forms.Label
    Friend WithEvents chk_Mail_Textfeld2 As System.Windows.Forms.CheckBox
    Friend WithEvents tb_Mail_Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents chk_Mail_Kosten As System.Windows.Forms.CheckBox
    Friend WithEvents chk_mail_Kontodaten As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Brief_text2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Brief_text1 As System.Windows.Forms.CheckBox
    Friend WithEvents ScolaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_bezahlt As Label
    Friend WithEvents xDatenbehindert As TabPage
    Friend WithEvents lbl_BehinderungsModus As Label
    Friend WithEvents rdb_BehKL_02 As RadioButton
    Friend WithEvents rdb_behKl_01 As RadioButton
    Friend WithEvents rdb_BehKl_05 As RadioButton
    Friend WithEvents rdb_BehKl_04 As RadioButton
    Friend WithEvents rdb_BehKl_03 As RadioButton
    Friend WithEvents rdb_BehKl_12 As RadioButton
    Friend WithEvents rdb_BehKl_11 As RadioButton
    Friend WithEvents rdb_BehKl_10 As RadioButton
    Friend WithEvents rdb_BehKl_09 As RadioButton
    Friend WithEvents rdb_BehKl_08 As RadioButton
    Friend WithEvents rdb_BehKl_07 As RadioButton
    Friend WithEvents rdb_BehKl_06 As RadioButton
    Friend WithEvents rdb_BehKl_16 As RadioButton
    Friend WithEvents rdb_BehKl_15 As RadioButton
    Friend WithEvents rdb_BehKl_14 As RadioButton
    Friend WithEvents rdb_BehKl_13 As RadioButton
    Friend WithEvents rdb_BehKl_20 As RadioButton
    Friend WithEvents rdb_BehKl_19 As RadioButton
    Friend WithEvents rdb_BehKl_18 As RadioButton
    Friend WithEvents rdb_BehKl_17 As RadioButton
    Friend WithEvents rdb_BehKl_23 As RadioButton
    Friend WithEvents rdb_BehKl_22 As RadioButton
    Friend WithEvents rdb_BehKl_21 As RadioButton
End Class
