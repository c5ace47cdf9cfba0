Partial Class frm_Hauptmenü
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdb_Verein As RadioButton
    Friend WithEvents tb_Tastaurcodes As TextBox
    Friend WithEvents ToolStripStatusLogIN As ToolStripStatusLabel
    Friend WithEvents btn_Prüfer As Button
    Friend WithEvents btn_Ausdrucke As Button
    Friend WithEvents tb_VereinsNr As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents grp_Jahr_wählen As GroupBox
    Friend WithEvents btn_neues_Jahr As Button
    Friend WithEvents btn_Jahr_löschen As Button
    Friend WithEvents Lst_Jahre As ListBox
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lb_EMail As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents rdb_Ausland As RadioButton
    Friend WithEvents rdb_Zoll As RadioButton
    Friend WithEvents rdb_Bundespolizei As RadioButton
    Friend WithEvents rdb_Polizei As RadioButton
    Friend WithEvents rdb_FW As RadioButton
    Friend WithEvents tb_AuswertungSEIT As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents btn_Status As Button
    Friend WithEvents lbl_KSB As Label
    Friend WithEvents tb_SonstigebyOrgForm As TextBox
    Friend WithEvents tb_IdentNr As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents DaGr_Backup As DataGridView
    Friend WithEvents intDSNr As DataGridViewTextBoxColumn
    Friend WithEvents Urkunde As DataGridViewTextBoxColumn
    Friend WithEvents DaGr_Backup_PC As DataGridView
    Friend WithEvents lst_Volumes As ListBox
    Friend WithEvents btn_Protokolle_suchen As Button
    Friend WithEvents btn_Auswertungen As Button
    Friend WithEvents btn_Bestellungen As Button
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label11 As Label
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents lbl_Plusversion As Label
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents picBox_Logo_Kunde As PictureBox
End Class
