Partial Class frm_Hauptmenü
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label22 As Label
    Friend WithEvents tb_Rechnung_Name As TextBox
    Friend WithEvents btn_Hilfe_Vereinsdaten As Button
    Friend WithEvents btn_MK_löschen As Button
    Friend WithEvents lbl_MK_info As Label
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lbl_SSV As Label
    Friend WithEvents cbo_NRW_SSV As ComboBox
    Friend WithEvents tb_EMail_KSB As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lbl_Ausdrucke_Info_schließen As Label
    Friend WithEvents btn_Hilfe As Button
    Friend WithEvents grp_DK_Punktewertung As GroupBox
    Friend WithEvents rdb_DK_PunkteWertung_ohne_Ak As RadioButton
    Friend WithEvents rdb_DK_PunkteWertung_mit_Ak As RadioButton
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents chk_Sportfest_Modus_Riegen As CheckBox
    Friend WithEvents lbl_Info_Programmmodus As Label
    Friend WithEvents chk_MK_mit_Behinderte As CheckBox
    Friend WithEvents lbl_info_Behinderte As Label
    Friend WithEvents btn_Upload As Button
    Friend WithEvents chk_Zip_Archive As CheckBox
    Friend WithEvents chk_ZippDatei_suchen As CheckBox
    Friend WithEvents lbl_Info_Modus As Label
    Friend WithEvents chk_Sportfest_Modus_SN As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents lbl_Datum_BJS As Label
    Friend WithEvents lbl_Programm_Info As Label
    Friend WithEvents lbl_info_Sportifest As Label
    Friend WithEvents btn_Hilfe_anzeigen As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents tb_Weg_Verein As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents tb_Ort_Verein As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tb_PLZ_Verein As TextBox
    Friend WithEvents grp_Datensicherungen As GroupBox
    Friend WithEvents DaGr_Datensicherungen As DataGridView
    Friend WithEvents xvom As DataGridViewTextBoxColumn
    Friend WithEvents xDateiname As DataGridViewTextBoxColumn
    Friend WithEvents MonthCalendar1 As MonthCalendar
End Class
