Partial Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DaGr_Gruppe2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DaGr_Gruppe1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents lbl_Auswahl_Disziplinen_Überschrift As System.Windows.Forms.Label
    Friend WithEvents btn_Auswahl_Disziplinen As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_Auswahl_Disziplinen As System.Windows.Forms.Label
    Friend WithEvents chk_Mitglieder_Abzeichen_kostenfrei As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tb_Kostenpauschale_Mitglieder_jug As System.Windows.Forms.TextBox

    Friend WithEvents chk_Datenweitergabesperre_setzen As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Kugel7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_DS_Nr_frei_wählen As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Abz_auch_für_Jugendliche_bearbeitbar As System.Windows.Forms.CheckBox
    Friend WithEvents tb_KostenPauschale_Gäste_jug As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label

    Friend WithEvents grp_MK_Einstellungen As System.Windows.Forms.GroupBox
    Friend WithEvents grp_MaxUrkundendruck As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tb_MK_MaxUrkundenDruck As System.Windows.Forms.TextBox
    Friend WithEvents chk_Minuspunkte_anzeigen As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tb_MK_Addition As System.Windows.Forms.TextBox

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents rdb_Zeitmessung_elektronisch_MK As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Zeitmessung_Hand_MK As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Hilfe_MK As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tb_MK_minAlter As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label

    Friend WithEvents tb_PLUS_OrgAbkz As System.Windows.Forms.TextBox
    Friend WithEvents grp_Schalter_Disziplinen As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Auswahl_Disziplinen_Reset As System.Windows.Forms.Button
    Friend WithEvents btn_Auswahl_Disziplinen_setzen As System.Windows.Forms.Button
    Friend WithEvents lbl_gewählteDisziplin As System.Windows.Forms.Label
    Friend WithEvents btn_Auswahl_Diszipline_Schließen As System.Windows.Forms.Button
    Friend WithEvents chk_StartNr_Nummer_drucken As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chk_nur_Namen_drucken As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Moment_bitte As System.Windows.Forms.Label
    Friend WithEvents chk_TeilnehmerUrkunde_ohne_werte As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_info_Disziplinen As System.Windows.Forms.Label
    Friend WithEvents btn_Datenbestand_verjüngen As System.Windows.Forms.Button
End Class
