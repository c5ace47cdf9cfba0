Partial Class frm_Dateneingabe
	Inherits System.Windows.Forms.Form

    Friend WithEvents chk_MK_Wertungskarte_als_Laufzettel As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Brief_mit_Infozeile As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_MK_ohneRiege As System.Windows.Forms.Label
    Friend WithEvents AdressdatenLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WegToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TelefonnummerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EMailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_SN_setzen As System.Windows.Forms.Button
    Friend WithEvents grp_DK_Punktewertung As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_DK_PunkteWertung_ohne_Ak As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_DK_PunkteWertung_mit_Ak As System.Windows.Forms.RadioButton
    Friend WithEvents SN_SetzenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MOhneZeitlimitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MIn11MinutenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutenDauerschwimmenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xxPlatz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxDisziplin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxLeistung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxPunkte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxGrp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_Gruppe1_Löschen As System.Windows.Forms.Button
    Friend WithEvents btn_Gruppe2_Löschen As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_BJS_Werteeingabe As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents chk_BJS_Werteeingabeschleife As System.Windows.Forms.CheckBox
    Friend WithEvents chk_MK_Werteeingabe_Schleife As System.Windows.Forms.CheckBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hilfe_DOSB_ID As System.Windows.Forms.Label
    Friend WithEvents DatenweitergabesperresatzsperreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetzenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk_Mail_Anrede_Sportkamerad As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_Teilnehmerurkunde_drucken As System.Windows.Forms.RadioButton
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents grp_Sportfest_Modus As System.Windows.Forms.GroupBox
    Friend WithEvents tb_StartNr As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents tb_Riege As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents rdb_Datenschutzerklärung_beh As System.Windows.Forms.RadioButton
End Class
