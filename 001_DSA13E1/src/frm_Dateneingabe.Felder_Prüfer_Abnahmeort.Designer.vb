Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents opt_Urkunde_Bronze_Behindert As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Urkunde_ohne_Behindert As System.Windows.Forms.RadioButton
    Friend WithEvents cmd_Hilfe_behindert As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk_nurUrkundenInhaber As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Reset_Grid_Erwerber As System.Windows.Forms.Button
    Friend WithEvents lbl_Anzahl_DS_im_Grid As System.Windows.Forms.Label
    Friend WithEvents DatenImportExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchülerdatenImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenüberprüfungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_Info_Bedienung_Grid As System.Windows.Forms.Label
    Friend WithEvents lbl_letzteUrkundeJahr As System.Windows.Forms.Label
    Friend WithEvents lbl_UrkNraktuell As System.Windows.Forms.Label
    Friend WithEvents tb_UrkNr As System.Windows.Forms.TextBox
    Friend WithEvents btn_Startlisteneingabe As System.Windows.Forms.Button
    Friend WithEvents lbl_Prüfer4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Prüfer3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Prüfer2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Prüfer1 As System.Windows.Forms.Label
    Friend WithEvents btn_Historie As System.Windows.Forms.Button
    Friend WithEvents ProgBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DatenImportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_Info_Schwimmnachwesi As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents recSmiley As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents btn_Bestellungen As System.Windows.Forms.Button
    Friend WithEvents lbl_Abnahmeort4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Abnahmeort3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Abnahmeort2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Abnahmeort1 As System.Windows.Forms.Label
    Friend WithEvents lst_Abnahmeorte_Dateneingabe As System.Windows.Forms.ListBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents grp_Adresselemente_einfügen As GroupBox
    Friend WithEvents btn_Adresselemente_setzen_schließen As Button
    Friend WithEvents btn_Adressenelemente_setzen_OK As Button
    Friend WithEvents chk_Adresse_Nachname As CheckBox
End Class
