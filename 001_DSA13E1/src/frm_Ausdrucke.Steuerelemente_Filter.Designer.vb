Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_Schließen As System.Windows.Forms.Button
    Friend WithEvents btn_Bedingungen_drucken As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents grp_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents btn_alleDatensätze As System.Windows.Forms.Button
    Friend WithEvents btn_Filter_schließen As System.Windows.Forms.Button
    Friend WithEvents grp_Filter_Geschlecht As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_GS_alle As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_GS_W As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_GS_M As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Listenwählen As System.Windows.Forms.Button
    Friend WithEvents grp_AKs As System.Windows.Forms.GroupBox
    Friend WithEvents chk_AK1 As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_alleAKs As System.Windows.Forms.RadioButton
    Friend WithEvents chk_AK22 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK21 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK20 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK19 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK18 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK17 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK16 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK15 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK14 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK13 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK12 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AK2 As System.Windows.Forms.CheckBox
    Friend WithEvents DaGr_Anzeige As System.Windows.Forms.DataGridView
    Friend WithEvents DaGr_Vereine As System.Windows.Forms.DataGridView
    Friend WithEvents Ver As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grp_Auswahllisten As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Schließen_Auswahllisten As System.Windows.Forms.Button
    Friend WithEvents btn_Ergebnisliste As System.Windows.Forms.Button
    Friend WithEvents btn_nurUrkunden As System.Windows.Forms.Button
End Class
