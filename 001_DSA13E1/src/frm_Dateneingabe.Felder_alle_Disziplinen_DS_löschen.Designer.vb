Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents MaggelanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rdb_DLV_Kinder_Wertungskarte As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_AnzeigeTabelle As System.Windows.Forms.Label
    Friend WithEvents chk_Mehrfachauswahl As System.Windows.Forms.CheckBox
    Friend WithEvents AbgelegteDisziplinenPrüfenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterneBemerkungenLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk_Duplexdruck As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Abzeichen_bestellen As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Abzeichen_Ja As System.Windows.Forms.Label
    Friend WithEvents lbl_Abzeichen_Nein As System.Windows.Forms.Label
    Friend WithEvents lbl_Anzahl_Serienbrief As System.Windows.Forms.Label
    Friend WithEvents btn_Reset_Serienbrief As System.Windows.Forms.Button
    Friend WithEvents lbl_Paar_Urkunde As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents grp_löschen_DS As System.Windows.Forms.GroupBox
    Friend WithEvents btn_grp_Löschen_beenden As System.Windows.Forms.Button
    Friend WithEvents btn_löschen_aktuellen_DS As System.Windows.Forms.Button
    Friend WithEvents btn_löschen_alle_DS As System.Windows.Forms.Button
    Friend WithEvents tb_Text_für_Laufzettel As System.Windows.Forms.TextBox
    Friend WithEvents chk_Text_auf_Laufzettel As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Klasse As System.Windows.Forms.GroupBox
    Friend WithEvents tb_Klasse As System.Windows.Forms.TextBox
    Friend WithEvents DaGr_alleDisziplinen As System.Windows.Forms.DataGridView
    Friend WithEvents rdb_alle_Disziplinen As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_aktuelle_besten_Disziplinen As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_alle_abgelegten_Leistungen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_Bezeichnung_kopieren As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Bezeichnung_verschieben As System.Windows.Forms.RadioButton
End Class
