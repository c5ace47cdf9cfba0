Partial Class frm_Status
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form Designer generierter Code"

    Friend WithEvents btn_Schließen As Button
    Friend WithEvents DaGr_Erwerber As DataGridView
    Friend WithEvents btn_Reset_Grid_Erwerber As Button
    Friend WithEvents lbl_Anzahl_DS_im_Grid As Label
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents rdb_Urkundeninhaber_ohne_SNachw As RadioButton
    Friend WithEvents rdb_DS_ohne_SNachw As RadioButton
    Friend WithEvents rdb_fehlendeGruppen As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_Info_Bedienung_Grid As Label
    Friend WithEvents btn_Hilfe As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_GesperrteDS As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents rdb_Urkundeninhaber_mit_SNachw As RadioButton
    Friend WithEvents rdb_DS_mit_SNachw As RadioButton
    Friend WithEvents rdb_Urkundeninhaber As RadioButton
    Friend WithEvents btn_Flags_löschen As Button
    Friend WithEvents lbl_Moment As Label
    Friend WithEvents chk_Bicolor As CheckBox
    Friend WithEvents lbl_Spalte_Sortierung As Label
    Friend WithEvents tb_Suchen As TextBox
    Friend WithEvents rdb_Urkunden_bestellen As RadioButton
    Friend WithEvents lbl_disziplinen As Label
    Friend WithEvents DaGr_BJS As DataGridView
    Friend WithEvents grp_Filter_DSA As GroupBox
    Friend WithEvents grp_Filter_BJS As GroupBox
    Friend WithEvents rdb_BJS_Urkundeninhaber As RadioButton
    Friend WithEvents btn_BJS_Urkunde_Serie_drucken As Button
    Friend WithEvents btn_BJS_Laufzettel_drucken As Button
    Friend WithEvents btn_BJS_Bericht_drucken As Button
    Friend WithEvents rdb_BJS_ohneLeistungen As RadioButton
    Friend WithEvents rdb_BJS_mitLeistungen As RadioButton
    Friend WithEvents lbl_Aktivierte_Disziplin As Label
    Friend WithEvents chk_Gruppe2_anzeigen As CheckBox
    Friend WithEvents rdb_DS_ohne_Leistungen As RadioButton
    Friend WithEvents rdb_DS_mit_Leistungen As RadioButton
    Friend WithEvents rdb_alle_DS As RadioButton
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region

End Class
