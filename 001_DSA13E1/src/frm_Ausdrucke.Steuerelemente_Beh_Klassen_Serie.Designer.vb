Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdb_M_GI As RadioButton
    Friend WithEvents rdb_M_FIII As RadioButton
    Friend WithEvents rdb_M_FII As RadioButton
    Friend WithEvents rdb_M_FI As RadioButton
    Friend WithEvents rdb_M_EII As RadioButton
    Friend WithEvents rdb_M_EI As RadioButton
    Friend WithEvents rdb_M_DII As RadioButton
    Friend WithEvents rdb_M_DI As RadioButton
    Friend WithEvents rdb_M_CII As RadioButton
    Friend WithEvents rdb_M_CI As RadioButton
    Friend WithEvents rdb_M_BII As RadioButton
    Friend WithEvents rdb_W_K As RadioButton
    Friend WithEvents rdb_W_J As RadioButton
    Friend WithEvents rdb_W_I As RadioButton
    Friend WithEvents rdb_W_HIV As RadioButton
    Friend WithEvents rdb_W_HIII As RadioButton
    Friend WithEvents rdb_W_HII As RadioButton
    Friend WithEvents rdb_W_HI As RadioButton
    Friend WithEvents rdb_W_GIV As RadioButton
    Friend WithEvents btn_Serie_Datenschutzerklärung As Button
    Friend WithEvents btn_Serie_Urkunden As Button
    Friend WithEvents rdb_Filter_Riegen As RadioButton
    Friend WithEvents btn_Hilfe_Bestenliste As Button
    Friend WithEvents btn_DaGr_Anzeige_reset As Button
    Friend WithEvents Gesamtzahl As DataGridViewTextBoxColumn
    Friend WithEvents Anzahl As DataGridViewTextBoxColumn
    Friend WithEvents Vereine As DataGridViewTextBoxColumn
    Friend WithEvents btn_Hilfe_Startlisten As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents rdb_SL_Kopie2 As RadioButton
    Friend WithEvents rdb_SL_Kopie1 As RadioButton
    Friend WithEvents btn_Serie_Teilnehmerurkunden As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents rdb_SL_Grp2 As RadioButton
    Friend WithEvents rdb_SL_Grp1 As RadioButton
    Friend WithEvents rdb_SL_Sparte As RadioButton
    Friend WithEvents grp_Urkunden_Spezial As GroupBox
    Friend WithEvents chk_speziell_Datum_Sportwerte As CheckBox
    Friend WithEvents tb_spezial_Datum_Sp_Werte As TextBox
    Friend WithEvents btn_Export_csv As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents chk_PK_als_Laufzettel As CheckBox
End Class
