Partial Class frm_Bestellungen
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_Schließen As System.Windows.Forms.Button
    Friend WithEvents DaGr_Bestellungen As System.Windows.Forms.DataGridView
    Friend WithEvents grp_Bestellungen As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Summe As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk_Urkunde_Jug As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Urkunde_Erw As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Bezahlt As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Bestellt As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Jugendkostenfrei As System.Windows.Forms.Label
    Friend WithEvents grp_StatusBestellungen As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents mtb_bestellt_am As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mtb_Bezahltam As System.Windows.Forms.MaskedTextBox

    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btn_Drucken_Artikelliste As System.Windows.Forms.Button
    Friend WithEvents btn_Drucken_Kostennote As System.Windows.Forms.Button
    Friend WithEvents lbl_Vereinspauschale As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Mitglieder_kostenfrei As System.Windows.Forms.Label
    Friend WithEvents lbl_KostenPauschale_Gäste As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rdb_nur_Jugendliche As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_nur_Erwachsene As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_alle_Erwerber As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Abzeichen_vorhanden As System.Windows.Forms.Label
    Friend WithEvents btn_Belegdrucken As System.Windows.Forms.Button
    Friend WithEvents grpAbzeichen_Erw As System.Windows.Forms.GroupBox
    Friend WithEvents chk_BandschnalleGold As System.Windows.Forms.CheckBox
    Friend WithEvents chk_BandschnalleSilber As System.Windows.Forms.CheckBox
    Friend WithEvents chk_BandschnalleBronze As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor80 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor75 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor70 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor65 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor60 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor55 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor50 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor45 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor40 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor35 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor30 As System.Windows.Forms.CheckBox
End Class
