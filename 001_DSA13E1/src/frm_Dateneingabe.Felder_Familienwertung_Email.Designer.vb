Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents AlleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NurBestimmteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Adresse_setzen As System.Windows.Forms.Button
    Friend WithEvents btn_Persdaten_Reset As System.Windows.Forms.Button
    Friend WithEvents btn_Sportwerte_Reset As System.Windows.Forms.Button
    Friend WithEvents SystembemerkungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xFamilienwertung As System.Windows.Forms.TabPage
    Friend WithEvents lst_Familien As System.Windows.Forms.ListBox
    Friend WithEvents chk_Familienvertreter As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btn_Urkundendatei As System.Windows.Forms.Button
    Friend WithEvents lbl_Hilfe_familienwertung As System.Windows.Forms.Label
    Friend WithEvents btn_Tabelle_löschen As System.Windows.Forms.Button
    Friend WithEvents SchildNRWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErstbefüllungKSBSSbToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_ID_DOSB As System.Windows.Forms.TextBox
    Friend WithEvents BLSVOnlineVerfahrenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_Info_Aktion As System.Windows.Forms.Label
    Friend WithEvents EXCELDateiBefüllenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp_DSA_Stufen As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Ergebnis1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Ergebnis4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Ergebnis3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Ergebnis2 As System.Windows.Forms.Label
    Friend WithEvents cbo_Prüfer As ComboBox
    Friend WithEvents ReOrganisierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_Gruppe1_add As Label
    Friend WithEvents lbl_Sparte_add As Label
    Friend WithEvents lbl_Ort_add As Label
    Friend WithEvents btn_Prüfer_Schwimmnachweis As Button
    Friend WithEvents lbl_Prüfer_Schwimmnachweis As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents grp_Email As GroupBox
    Friend WithEvents btn_Email_schließen As Button
    Friend WithEvents btn_Email_ok As Button
    Friend WithEvents chk_Mail_fehlende_Disziplinen As CheckBox
    Friend WithEvents chk_Mail_Signatur As CheckBox
    Friend WithEvents lbl_Prüfer_Unterschrift_löschen As Label
    Friend WithEvents grp_Verbandsabzeichen As GroupBox
    Friend WithEvents btn_Verbandsabzeichen_Schließen As Button
    Friend WithEvents DaGr_Verbandsabzeichen As DataGridView
End Class
