Partial Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Einstellungen))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.btn_zurück = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbl_Drucker_info = New System.Windows.Forms.Label()
        Me.btn_Druckerparameter = New System.Windows.Forms.Button()
        Me.grp_Entwickler = New System.Windows.Forms.GroupBox()
        Me.btn_Datenbestand_verjüngen = New System.Windows.Forms.Button()
        Me.chk_DS_Nr_frei_wählen = New System.Windows.Forms.CheckBox()
        Me.chk_TeilnehmerUrkundendruck_freigeben = New System.Windows.Forms.CheckBox()
        Me.chk_Urkundendruck_freigeben = New System.Windows.Forms.CheckBox()
        Me.chk_Werbung_drucken = New System.Windows.Forms.CheckBox()
        Me.chk_AlteDatensicherungen_einlesen = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.DT_Datum_Ausdrucke = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chk_MK_Überschrift_nutzen = New System.Windows.Forms.CheckBox()
        Me.tb_MK_Überschrift = New System.Windows.Forms.TextBox()
        Me.btn_Urkundenkonfiguration = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_Info_Netzwerk = New System.Windows.Forms.Label()
        Me.chk_Netzwerk = New System.Windows.Forms.CheckBox()
        Me.lbl_Datenverzeichnis = New System.Windows.Forms.Label()
        Me.btn_Datenverzeichnis_wählen = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn_Druckenkalibrierung = New System.Windows.Forms.Button()
        Me.chk_LogIn = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tb_Name_in_Datensicherung = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl_Sicherungspfad = New System.Windows.Forms.Label()
        Me.btn_Sicherungspfad_Wählen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_AnzahlSicherungen = New System.Windows.Forms.Label()
        Me.TrackBarAnzahlSicherungen = New System.Windows.Forms.TrackBar()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grp_MK_Einstellungen = New System.Windows.Forms.GroupBox()
        Me.grp_MaxUrkundendruck = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tb_MK_MaxUrkundenDruck = New System.Windows.Forms.TextBox()
        Me.chk_Minuspunkte_anzeigen = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tb_MK_Addition = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.rdb_Zeitmessung_elektronisch_MK = New System.Windows.Forms.RadioButton()
        Me.rdb_Zeitmessung_Hand_MK = New System.Windows.Forms.RadioButton()
        Me.btn_Hilfe_MK = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tb_MK_minAlter = New System.Windows.Forms.TextBox()
        Me.grp_Schalter_Disziplinen = New System.Windows.Forms.GroupBox()
        Me.btn_Auswahl_Disziplinen_Reset = New System.Windows.Forms.Button()
        Me.btn_Auswahl_Disziplinen_setzen = New System.Windows.Forms.Button()
        Me.lbl_gewählteDisziplin = New System.Windows.Forms.Label()
        Me.btn_Auswahl_Diszipline_Schließen = New System.Windows.Forms.Button()
        Me.grp_Auswahl_Disziplinen = New System.Windows.Forms.GroupBox()
        Me.lbl_info_Disziplinen = New System.Windows.Forms.Label()
        Me.DaGr_Gruppe4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_Gruppe3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_Gruppe2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_Gruppe1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Auswahl_Disziplinen_Überschrift = New System.Windows.Forms.Label()
        Me.grp_BJS_Einstellungen = New System.Windows.Forms.GroupBox()
        Me.chk_Kugel7 = New System.Windows.Forms.CheckBox()
        Me.chk_BJS_Urkunde_mit_Sportwerten = New System.Windows.Forms.CheckBox()
        Me.tb_BJS_maxAlter = New System.Windows.Forms.TextBox()
        Me.grp_Zeitmessung = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.rdb_Zeitmessung_elektronisch_BJS = New System.Windows.Forms.RadioButton()
        Me.rdb_Zeitmessung_Hand_BJS = New System.Windows.Forms.RadioButton()
        Me.chk_BJS_nur1_3_aufUrkunden = New System.Windows.Forms.CheckBox()
        Me.btn_BJS_Datei_löschen = New System.Windows.Forms.Button()
        Me.btn_Hilfe_BJS = New System.Windows.Forms.Button()
        Me.btn_BJS_neueDatei_bilden = New System.Windows.Forms.Button()
        Me.dtp_BJS_Datum = New System.Windows.Forms.DateTimePicker()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tb_BJS_minAlter = New System.Windows.Forms.TextBox()
        Me.chk_Kugel6 = New System.Windows.Forms.CheckBox()
        Me.chk_Kugel5 = New System.Windows.Forms.CheckBox()
        Me.chk_Kugel4 = New System.Windows.Forms.CheckBox()
        Me.chk_Kugel3 = New System.Windows.Forms.CheckBox()
        Me.chk_Wurfball = New System.Windows.Forms.CheckBox()
        Me.chk_Schleuderball = New System.Windows.Forms.CheckBox()
        Me.chk_Schlagball = New System.Windows.Forms.CheckBox()
        Me.chk_Hochsprung = New System.Windows.Forms.CheckBox()
        Me.chk_Weitsprung = New System.Windows.Forms.CheckBox()
        Me.chk_3000 = New System.Windows.Forms.CheckBox()
        Me.chk_2000 = New System.Windows.Forms.CheckBox()
        Me.chk_1000 = New System.Windows.Forms.CheckBox()
        Me.chk_800 = New System.Windows.Forms.CheckBox()
        Me.chk_100m = New System.Windows.Forms.CheckBox()
        Me.chk_75m = New System.Windows.Forms.CheckBox()
        Me.chk_50m = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.tb_KostenPauschale_Gäste_jug = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tb_Kostenpauschale_Mitglieder_jug = New System.Windows.Forms.TextBox()
        Me.chk_Mitglieder_Abzeichen_kostenfrei = New System.Windows.Forms.CheckBox()
        Me.btn_Auswahl_Disziplinen = New System.Windows.Forms.Button()
        Me.grp_Familienwertung = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rdb_Fam_zweiUrkunden = New System.Windows.Forms.RadioButton()
        Me.rdb_Fam_dreiUrkunden = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lbl_Hilfe_Familienwertung = New System.Windows.Forms.Label()
        Me.tb_Alter_Kind = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chk_Abzeichen_bestellen = New System.Windows.Forms.CheckBox()
        Me.tb_Kosten_Urkunde = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ProgBar1 = New System.Windows.Forms.ProgressBar()
        Me.chk_interneID_auf_PK = New System.Windows.Forms.CheckBox()
        Me.chk_Anhang_Gruppenprüfliste = New System.Windows.Forms.CheckBox()
        Me.chk_Mitglieder_kostenfrei = New System.Windows.Forms.CheckBox()
        Me.tb_KostenPauschale_Gäste_erw = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tb_Kostenpauschale_Mitglieder_erw = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_Jugendkostenfrei_LSB = New System.Windows.Forms.CheckBox()
        Me.lbl_Info_Auswahl_Disziplinen = New System.Windows.Forms.Label()
        Me.chk_Datenweitergabesperre_setzen = New System.Windows.Forms.CheckBox()
        Me.grp_Abnahmeorte = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tb_Schwimmort = New System.Windows.Forms.TextBox()
        Me.lbl_Info_Bedienung_Grid = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Abnahmeort_löschen = New System.Windows.Forms.Button()
        Me.btn_Abnahmeort_speichern = New System.Windows.Forms.Button()
        Me.tb_Abnahmeort = New System.Windows.Forms.TextBox()
        Me.lst_Abnahmeorte_Einstellungen = New System.Windows.Forms.ListBox()
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar = New System.Windows.Forms.CheckBox()
        Me.chk_StartNr_Nummer_drucken = New System.Windows.Forms.CheckBox()
        Me.chk_nur_Namen_drucken = New System.Windows.Forms.CheckBox()
        Me.grp_Preise_DOSB = New System.Windows.Forms.GroupBox()
        Me.lbl_Jugend = New System.Windows.Forms.Label()
        Me.lbl_Bandschnalle_bicolor = New System.Windows.Forms.Label()
        Me.lbl_Bandschnalle = New System.Windows.Forms.Label()
        Me.lbl_Abzeichen_bicolor = New System.Windows.Forms.Label()
        Me.lbl_Abzeichen = New System.Windows.Forms.Label()
        Me.lbl_Urkunde = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chk_mit_gesperrten_DS = New System.Windows.Forms.CheckBox()
        Me.lbl_NO_PlusVersion = New System.Windows.Forms.Label()
        Me.grp_PLUSOrg_bearbeiten = New System.Windows.Forms.GroupBox()
        Me.btn_Plus_bearbeiten_Org_DS_umbennen = New System.Windows.Forms.Button()
        Me.btn_Plus_bearbeiten_Org_DS_löschen = New System.Windows.Forms.Button()
        Me.btn_Plus_bearbeiten_Org_alles_löschen = New System.Windows.Forms.Button()
        Me.btn_PLUS_bearbeiten_cancel = New System.Windows.Forms.Button()
        Me.chk_TeilnehmerUrkunde_ohne_werte = New System.Windows.Forms.CheckBox()
        Me.chk_Sportfest = New System.Windows.Forms.CheckBox()
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.lbl_PLUS_Status = New System.Windows.Forms.Label()
        Me.lst_PLUS_byOrgForm = New System.Windows.Forms.ListBox()
        Me.btn_neueingabe_abbrechen = New System.Windows.Forms.Button()
        Me.lbl_Hilfe_Plusversion = New System.Windows.Forms.Label()
        Me.btn_Speichern = New System.Windows.Forms.Button()
        Me.DaGr_PLUS_Vereine = New System.Windows.Forms.DataGridView()
        Me.Nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xVNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xDOSB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xbyOrgForm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xanzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAbkz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBemerkung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xOK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xadresse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xurk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSportwerte = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xDSA = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xMK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xKiLa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xSpielfest = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grp_PLUS_Eingabefelder = New System.Windows.Forms.GroupBox()
        Me.lbl_Summe = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tb_PLUS_OrgAbkz = New System.Windows.Forms.TextBox()
        Me.ProgBar = New System.Windows.Forms.ProgressBar()
        Me.grp_Funktionen = New System.Windows.Forms.GroupBox()
        Me.btn_Datenintegration = New System.Windows.Forms.Button()
        Me.btn_Erstbefüllung = New System.Windows.Forms.Button()
        Me.btn_Urkundendatei_erstellen = New System.Windows.Forms.Button()
        Me.lbl_PLUS_byOrgForm = New System.Windows.Forms.Label()
        Me.tb_PLUS_Adresse = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tb_PLUS_Bemerkung = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tb_PLUS_OrgName = New System.Windows.Forms.TextBox()
        Me.tb_PLUS_DOSB_ID = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb_PLUS_OrgNummer = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_NeuerDatensatz = New System.Windows.Forms.Button()
        Me.btn_PLUS_DatensatzLöschen = New System.Windows.Forms.Button()
        Me.btn_PLUS_Intialisieren = New System.Windows.Forms.Button()
        Me.btn_Drucke = New System.Windows.Forms.Button()
        Me.btn_Adresse_setzen = New System.Windows.Forms.Button()
        Me.btn_Hilfe = New System.Windows.Forms.Button()
        Me.btn_Fernwartung = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lbl_Moment_bitte = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grp_Entwickler.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.TrackBarAnzahlSicherungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grp_MK_Einstellungen.SuspendLayout()
        Me.grp_MaxUrkundendruck.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grp_Schalter_Disziplinen.SuspendLayout()
        Me.grp_Auswahl_Disziplinen.SuspendLayout()
        CType(Me.DaGr_Gruppe4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_BJS_Einstellungen.SuspendLayout()
        Me.grp_Zeitmessung.SuspendLayout()
        Me.grp_Familienwertung.SuspendLayout()
        Me.grp_Abnahmeorte.SuspendLayout()
        Me.grp_Preise_DOSB.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grp_PLUSOrg_bearbeiten.SuspendLayout()
        CType(Me.DaGr_PLUS_Vereine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_PLUS_Eingabefelder.SuspendLayout()
        Me.grp_Funktionen.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_zurück
        '
        Me.btn_zurück.BackColor = System.Drawing.SystemColors.Control
        Me.btn_zurück.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_zurück.Image = My.Resources.Resources.X_48x48
        Me.btn_zurück.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_zurück.Location = New System.Drawing.Point(15, 4)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(59, 60)
        Me.btn_zurück.TabIndex = 76
        Me.btn_zurück.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1279, 669)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gray
        Me.TabPage1.Controls.Add(Me.lbl_Drucker_info)
        Me.TabPage1.Controls.Add(Me.btn_Druckerparameter)
        Me.TabPage1.Controls.Add(Me.grp_Entwickler)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.btn_Urkundenkonfiguration)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.btn_Druckenkalibrierung)
        Me.TabPage1.Controls.Add(Me.chk_LogIn)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1271, 638)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "allgemein"
        '
        'lbl_Drucker_info
        '
        Me.lbl_Drucker_info.AutoSize = True
        Me.lbl_Drucker_info.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lbl_Drucker_info.Location = New System.Drawing.Point(178, 445)
        Me.lbl_Drucker_info.Name = "lbl_Drucker_info"
        Me.lbl_Drucker_info.Size = New System.Drawing.Size(59, 15)
        Me.lbl_Drucker_info.TabIndex = 158
        Me.lbl_Drucker_info.Text = "Label31"
        Me.lbl_Drucker_info.Visible = False
        '
        'btn_Druckerparameter
        '
        Me.btn_Druckerparameter.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_Druckerparameter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Druckerparameter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Druckerparameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Druckerparameter.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Druckerparameter.Location = New System.Drawing.Point(3, 442)
        Me.btn_Druckerparameter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Druckerparameter.Name = "btn_Druckerparameter"
        Me.btn_Druckerparameter.Size = New System.Drawing.Size(161, 40)
        Me.btn_Druckerparameter.TabIndex = 157
        Me.btn_Druckerparameter.TabStop = False
        Me.btn_Druckerparameter.Text = "Druckerparameter"
        Me.btn_Druckerparameter.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Druckerparameter.UseVisualStyleBackColor = False
        Me.btn_Druckerparameter.Visible = False
        '
        'grp_Entwickler
        '
        Me.grp_Entwickler.BackColor = System.Drawing.Color.White
        Me.grp_Entwickler.Controls.Add(Me.btn_Datenbestand_verjüngen)
        Me.grp_Entwickler.Controls.Add(Me.chk_DS_Nr_frei_wählen)
        Me.grp_Entwickler.Controls.Add(Me.chk_TeilnehmerUrkundendruck_freigeben)
        Me.grp_Entwickler.Controls.Add(Me.chk_Urkundendruck_freigeben)
        Me.grp_Entwickler.Controls.Add(Me.chk_Werbung_drucken)
        Me.grp_Entwickler.Controls.Add(Me.chk_AlteDatensicherungen_einlesen)
        Me.grp_Entwickler.Location = New System.Drawing.Point(499, 362)
        Me.grp_Entwickler.Name = "grp_Entwickler"
        Me.grp_Entwickler.Size = New System.Drawing.Size(480, 120)
        Me.grp_Entwickler.TabIndex = 16
        Me.grp_Entwickler.TabStop = False
        Me.grp_Entwickler.Text = "Diese Einstellungen sind nur für Entwickler !!   Nicht verändern"
        Me.grp_Entwickler.Visible = False
        '
        'btn_Datenbestand_verjüngen
        '
        Me.btn_Datenbestand_verjüngen.AutoSize = True
        Me.btn_Datenbestand_verjüngen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Datenbestand_verjüngen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Datenbestand_verjüngen.Location = New System.Drawing.Point(6, 75)
        Me.btn_Datenbestand_verjüngen.Name = "btn_Datenbestand_verjüngen"
        Me.btn_Datenbestand_verjüngen.Size = New System.Drawing.Size(173, 27)
        Me.btn_Datenbestand_verjüngen.TabIndex = 24
        Me.btn_Datenbestand_verjüngen.TabStop = False
        Me.btn_Datenbestand_verjüngen.Text = "Datenbestand verjüngen"
        Me.btn_Datenbestand_verjüngen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Datenbestand_verjüngen.UseVisualStyleBackColor = False
        '
        'chk_DS_Nr_frei_wählen
        '
        Me.chk_DS_Nr_frei_wählen.Location = New System.Drawing.Point(271, 80)
        Me.chk_DS_Nr_frei_wählen.Name = "chk_DS_Nr_frei_wählen"
        Me.chk_DS_Nr_frei_wählen.Size = New System.Drawing.Size(155, 22)
        Me.chk_DS_Nr_frei_wählen.TabIndex = 23
        Me.chk_DS_Nr_frei_wählen.Text = "DS Nr frei wählen"
        Me.chk_DS_Nr_frei_wählen.UseVisualStyleBackColor = True
        '
        'chk_TeilnehmerUrkundendruck_freigeben
        '
        Me.chk_TeilnehmerUrkundendruck_freigeben.Location = New System.Drawing.Point(271, 37)
        Me.chk_TeilnehmerUrkundendruck_freigeben.Name = "chk_TeilnehmerUrkundendruck_freigeben"
        Me.chk_TeilnehmerUrkundendruck_freigeben.Size = New System.Drawing.Size(201, 40)
        Me.chk_TeilnehmerUrkundendruck_freigeben.TabIndex = 21
        Me.chk_TeilnehmerUrkundendruck_freigeben.Text = "Teilnehmer-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "urkundendruck freigeben"
        Me.chk_TeilnehmerUrkundendruck_freigeben.UseVisualStyleBackColor = True
        '
        'chk_Urkundendruck_freigeben
        '
        Me.chk_Urkundendruck_freigeben.Location = New System.Drawing.Point(6, 40)
        Me.chk_Urkundendruck_freigeben.Name = "chk_Urkundendruck_freigeben"
        Me.chk_Urkundendruck_freigeben.Size = New System.Drawing.Size(201, 22)
        Me.chk_Urkundendruck_freigeben.TabIndex = 20
        Me.chk_Urkundendruck_freigeben.Text = "Urkundendruck freigeben"
        Me.chk_Urkundendruck_freigeben.UseVisualStyleBackColor = True
        '
        'chk_Werbung_drucken
        '
        Me.chk_Werbung_drucken.Location = New System.Drawing.Point(290, 20)
        Me.chk_Werbung_drucken.Name = "chk_Werbung_drucken"
        Me.chk_Werbung_drucken.Size = New System.Drawing.Size(155, 22)
        Me.chk_Werbung_drucken.TabIndex = 19
        Me.chk_Werbung_drucken.Text = "Werbung drucken"
        Me.chk_Werbung_drucken.UseVisualStyleBackColor = True
        '
        'chk_AlteDatensicherungen_einlesen
        '
        Me.chk_AlteDatensicherungen_einlesen.Location = New System.Drawing.Point(6, 20)
        Me.chk_AlteDatensicherungen_einlesen.Name = "chk_AlteDatensicherungen_einlesen"
        Me.chk_AlteDatensicherungen_einlesen.Size = New System.Drawing.Size(255, 22)
        Me.chk_AlteDatensicherungen_einlesen.TabIndex = 18
        Me.chk_AlteDatensicherungen_einlesen.Text = "alte Datensicherungen V2 einlesen"
        Me.chk_AlteDatensicherungen_einlesen.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.DT_Datum_Ausdrucke)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.chk_MK_Überschrift_nutzen)
        Me.GroupBox3.Controls.Add(Me.tb_MK_Überschrift)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 247)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(973, 95)
        Me.GroupBox3.TabIndex = 156
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Einstellungen in Ausdrucke "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(171, 15)
        Me.Label34.TabIndex = 160
        Me.Label34.Text = "Überschrift in Ausdrucken"
        '
        'DT_Datum_Ausdrucke
        '
        Me.DT_Datum_Ausdrucke.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DT_Datum_Ausdrucke.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DT_Datum_Ausdrucke.Location = New System.Drawing.Point(521, 48)
        Me.DT_Datum_Ausdrucke.MinDate = New Date(2013, 1, 1, 0, 0, 0, 0)
        Me.DT_Datum_Ausdrucke.Name = "DT_Datum_Ausdrucke"
        Me.DT_Datum_Ausdrucke.Size = New System.Drawing.Size(105, 22)
        Me.DT_Datum_Ausdrucke.TabIndex = 159
        Me.DT_Datum_Ausdrucke.TabStop = False
        Me.DT_Datum_Ausdrucke.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        '
        'Label26
        '
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(512, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(159, 54)
        Me.Label26.TabIndex = 158
        Me.Label26.Text = "Datum für Ausdrucke"
        '
        'chk_MK_Überschrift_nutzen
        '
        Me.chk_MK_Überschrift_nutzen.AutoSize = True
        Me.chk_MK_Überschrift_nutzen.Location = New System.Drawing.Point(9, 70)
        Me.chk_MK_Überschrift_nutzen.Name = "chk_MK_Überschrift_nutzen"
        Me.chk_MK_Überschrift_nutzen.Size = New System.Drawing.Size(229, 19)
        Me.chk_MK_Überschrift_nutzen.TabIndex = 157
        Me.chk_MK_Überschrift_nutzen.TabStop = False
        Me.chk_MK_Überschrift_nutzen.Text = "Überschrift in Ausdrucke nutzen"
        Me.chk_MK_Überschrift_nutzen.UseVisualStyleBackColor = True
        '
        'tb_MK_Überschrift
        '
        Me.tb_MK_Überschrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_MK_Überschrift.Location = New System.Drawing.Point(6, 38)
        Me.tb_MK_Überschrift.Name = "tb_MK_Überschrift"
        Me.tb_MK_Überschrift.Size = New System.Drawing.Size(476, 26)
        Me.tb_MK_Überschrift.TabIndex = 156
        '
        'btn_Urkundenkonfiguration
        '
        Me.btn_Urkundenkonfiguration.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_Urkundenkonfiguration.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Urkundenkonfiguration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Urkundenkonfiguration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Urkundenkonfiguration.Image = My.Resources.Resources.Urkunde32
        Me.btn_Urkundenkonfiguration.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Urkundenkonfiguration.Location = New System.Drawing.Point(174, 362)
        Me.btn_Urkundenkonfiguration.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Urkundenkonfiguration.Name = "btn_Urkundenkonfiguration"
        Me.btn_Urkundenkonfiguration.Size = New System.Drawing.Size(161, 71)
        Me.btn_Urkundenkonfiguration.TabIndex = 15
        Me.btn_Urkundenkonfiguration.TabStop = False
        Me.btn_Urkundenkonfiguration.Text = "Urkundendruck" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DSA konfigurieren"
        Me.btn_Urkundenkonfiguration.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Urkundenkonfiguration.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.lbl_Info_Netzwerk)
        Me.GroupBox2.Controls.Add(Me.chk_Netzwerk)
        Me.GroupBox2.Controls.Add(Me.lbl_Datenverzeichnis)
        Me.GroupBox2.Controls.Add(Me.btn_Datenverzeichnis_wählen)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 134)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(973, 102)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Datenverzeichnis wählen "
        '
        'lbl_Info_Netzwerk
        '
        Me.lbl_Info_Netzwerk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Netzwerk.Image = CType(resources.GetObject("lbl_Info_Netzwerk.Image"), System.Drawing.Image)
        Me.lbl_Info_Netzwerk.Location = New System.Drawing.Point(637, 65)
        Me.lbl_Info_Netzwerk.Name = "lbl_Info_Netzwerk"
        Me.lbl_Info_Netzwerk.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Netzwerk.TabIndex = 107
        '
        'chk_Netzwerk
        '
        Me.chk_Netzwerk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_Netzwerk.Location = New System.Drawing.Point(94, 75)
        Me.chk_Netzwerk.Name = "chk_Netzwerk"
        Me.chk_Netzwerk.Size = New System.Drawing.Size(537, 20)
        Me.chk_Netzwerk.TabIndex = 16
        Me.chk_Netzwerk.Text = "Daten werden im Netzwerk gespeichert und von mehreren Nutzern genutzt"
        Me.chk_Netzwerk.UseVisualStyleBackColor = False
        '
        'lbl_Datenverzeichnis
        '
        Me.lbl_Datenverzeichnis.BackColor = System.Drawing.Color.White
        Me.lbl_Datenverzeichnis.Location = New System.Drawing.Point(91, 45)
        Me.lbl_Datenverzeichnis.Name = "lbl_Datenverzeichnis"
        Me.lbl_Datenverzeichnis.Size = New System.Drawing.Size(876, 17)
        Me.lbl_Datenverzeichnis.TabIndex = 6
        Me.lbl_Datenverzeichnis.Text = "Sicherungspfad"
        '
        'btn_Datenverzeichnis_wählen
        '
        Me.btn_Datenverzeichnis_wählen.AutoSize = True
        Me.btn_Datenverzeichnis_wählen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Datenverzeichnis_wählen.Image = My.Resources.Resources.einlesen_48x48
        Me.btn_Datenverzeichnis_wählen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Datenverzeichnis_wählen.Location = New System.Drawing.Point(9, 21)
        Me.btn_Datenverzeichnis_wählen.Name = "btn_Datenverzeichnis_wählen"
        Me.btn_Datenverzeichnis_wählen.Size = New System.Drawing.Size(77, 75)
        Me.btn_Datenverzeichnis_wählen.TabIndex = 5
        Me.btn_Datenverzeichnis_wählen.TabStop = False
        Me.btn_Datenverzeichnis_wählen.Text = "wählen"
        Me.btn_Datenverzeichnis_wählen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Datenverzeichnis_wählen.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(91, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Datenverzeichnis:"
        '
        'btn_Druckenkalibrierung
        '
        Me.btn_Druckenkalibrierung.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Druckenkalibrierung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Druckenkalibrierung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Druckenkalibrierung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Druckenkalibrierung.Image = My.Resources.Resources.Drucker48
        Me.btn_Druckenkalibrierung.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Druckenkalibrierung.Location = New System.Drawing.Point(2, 362)
        Me.btn_Druckenkalibrierung.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Druckenkalibrierung.Name = "btn_Druckenkalibrierung"
        Me.btn_Druckenkalibrierung.Size = New System.Drawing.Size(164, 71)
        Me.btn_Druckenkalibrierung.TabIndex = 13
        Me.btn_Druckenkalibrierung.TabStop = False
        Me.btn_Druckenkalibrierung.Text = "Druckerkalibrierung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aufrufen"
        Me.btn_Druckenkalibrierung.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Druckenkalibrierung.UseVisualStyleBackColor = False
        '
        'chk_LogIn
        '
        Me.chk_LogIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chk_LogIn.Image = My.Resources.Resources.LoginFunktion
        Me.chk_LogIn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chk_LogIn.Location = New System.Drawing.Point(342, 362)
        Me.chk_LogIn.Name = "chk_LogIn"
        Me.chk_LogIn.Size = New System.Drawing.Size(151, 71)
        Me.chk_LogIn.TabIndex = 5
        Me.chk_LogIn.TabStop = False
        Me.chk_LogIn.Text = "Login Funktion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Passwort"
        Me.chk_LogIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_LogIn.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.tb_Name_in_Datensicherung)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lbl_Sicherungspfad)
        Me.GroupBox1.Controls.Add(Me.btn_Sicherungspfad_Wählen)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbl_AnzahlSicherungen)
        Me.GroupBox1.Controls.Add(Me.TrackBarAnzahlSicherungen)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(973, 102)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "automatische Datensicherungen"
        '
        'Label31
        '
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.Image = CType(resources.GetObject("Label31.Image"), System.Drawing.Image)
        Me.Label31.Location = New System.Drawing.Point(623, 2)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(34, 34)
        Me.Label31.TabIndex = 108
        '
        'tb_Name_in_Datensicherung
        '
        Me.tb_Name_in_Datensicherung.Location = New System.Drawing.Point(771, 64)
        Me.tb_Name_in_Datensicherung.Name = "tb_Name_in_Datensicherung"
        Me.tb_Name_in_Datensicherung.Size = New System.Drawing.Size(194, 22)
        Me.tb_Name_in_Datensicherung.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(237, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(528, 40)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Name für die Dateibezeichnung der Datensicherungen ""Datensicherung-DSA_V3_"" +" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                 (diese Bezeichnun" & 
    "g ""identifiziert"" den PC)"
        '
        'lbl_Sicherungspfad
        '
        Me.lbl_Sicherungspfad.BackColor = System.Drawing.Color.White
        Me.lbl_Sicherungspfad.Location = New System.Drawing.Point(236, 36)
        Me.lbl_Sicherungspfad.Name = "lbl_Sicherungspfad"
        Me.lbl_Sicherungspfad.Size = New System.Drawing.Size(731, 17)
        Me.lbl_Sicherungspfad.TabIndex = 6
        Me.lbl_Sicherungspfad.Text = "Sicherungspfad"
        '
        'btn_Sicherungspfad_Wählen
        '
        Me.btn_Sicherungspfad_Wählen.AutoSize = True
        Me.btn_Sicherungspfad_Wählen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Sicherungspfad_Wählen.Image = My.Resources.Resources.einlesen_48x48
        Me.btn_Sicherungspfad_Wählen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Sicherungspfad_Wählen.Location = New System.Drawing.Point(165, 21)
        Me.btn_Sicherungspfad_Wählen.Name = "btn_Sicherungspfad_Wählen"
        Me.btn_Sicherungspfad_Wählen.Size = New System.Drawing.Size(66, 75)
        Me.btn_Sicherungspfad_Wählen.TabIndex = 5
        Me.btn_Sicherungspfad_Wählen.TabStop = False
        Me.btn_Sicherungspfad_Wählen.Text = "wählen"
        Me.btn_Sicherungspfad_Wählen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Sicherungspfad_Wählen.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(236, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(362, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Sicherungspfad für automatische Datensicherungen"
        '
        'lbl_AnzahlSicherungen
        '
        Me.lbl_AnzahlSicherungen.AutoSize = True
        Me.lbl_AnzahlSicherungen.Location = New System.Drawing.Point(6, 22)
        Me.lbl_AnzahlSicherungen.Name = "lbl_AnzahlSicherungen"
        Me.lbl_AnzahlSicherungen.Size = New System.Drawing.Size(152, 16)
        Me.lbl_AnzahlSicherungen.TabIndex = 1
        Me.lbl_AnzahlSicherungen.Text = "Anzahl Sicherungen: "
        '
        'TrackBarAnzahlSicherungen
        '
        Me.TrackBarAnzahlSicherungen.LargeChange = 1
        Me.TrackBarAnzahlSicherungen.Location = New System.Drawing.Point(0, 41)
        Me.TrackBarAnzahlSicherungen.Maximum = 19
        Me.TrackBarAnzahlSicherungen.Minimum = 3
        Me.TrackBarAnzahlSicherungen.Name = "TrackBarAnzahlSicherungen"
        Me.TrackBarAnzahlSicherungen.Size = New System.Drawing.Size(162, 45)
        Me.TrackBarAnzahlSicherungen.TabIndex = 0
        Me.TrackBarAnzahlSicherungen.Value = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grp_MK_Einstellungen)
        Me.TabPage2.Controls.Add(Me.grp_Schalter_Disziplinen)
        Me.TabPage2.Controls.Add(Me.grp_Auswahl_Disziplinen)
        Me.TabPage2.Controls.Add(Me.grp_BJS_Einstellungen)
        Me.TabPage2.Controls.Add(Me.tb_KostenPauschale_Gäste_jug)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.tb_Kostenpauschale_Mitglieder_jug)
        Me.TabPage2.Controls.Add(Me.chk_Mitglieder_Abzeichen_kostenfrei)
        Me.TabPage2.Controls.Add(Me.btn_Auswahl_Disziplinen)
        Me.TabPage2.Controls.Add(Me.grp_Familienwertung)
        Me.TabPage2.Controls.Add(Me.chk_Abzeichen_bestellen)
        Me.TabPage2.Controls.Add(Me.tb_Kosten_Urkunde)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ProgBar1)
        Me.TabPage2.Controls.Add(Me.chk_interneID_auf_PK)
        Me.TabPage2.Controls.Add(Me.chk_Anhang_Gruppenprüfliste)
        Me.TabPage2.Controls.Add(Me.chk_Mitglieder_kostenfrei)
        Me.TabPage2.Controls.Add(Me.tb_KostenPauschale_Gäste_erw)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.tb_Kostenpauschale_Mitglieder_erw)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.chk_Jugendkostenfrei_LSB)
        Me.TabPage2.Controls.Add(Me.lbl_Info_Auswahl_Disziplinen)
        Me.TabPage2.Controls.Add(Me.chk_Datenweitergabesperre_setzen)
        Me.TabPage2.Controls.Add(Me.grp_Abnahmeorte)
        Me.TabPage2.Controls.Add(Me.chk_Abz_auch_für_Jugendliche_bearbeitbar)
        Me.TabPage2.Controls.Add(Me.chk_StartNr_Nummer_drucken)
        Me.TabPage2.Controls.Add(Me.chk_nur_Namen_drucken)
        Me.TabPage2.Controls.Add(Me.grp_Preise_DOSB)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1271, 638)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Programm Einstellungen"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grp_MK_Einstellungen
        '
        Me.grp_MK_Einstellungen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_MK_Einstellungen.Controls.Add(Me.grp_MaxUrkundendruck)
        Me.grp_MK_Einstellungen.Controls.Add(Me.chk_Minuspunkte_anzeigen)
        Me.grp_MK_Einstellungen.Controls.Add(Me.Label24)
        Me.grp_MK_Einstellungen.Controls.Add(Me.tb_MK_Addition)
        Me.grp_MK_Einstellungen.Controls.Add(Me.GroupBox4)
        Me.grp_MK_Einstellungen.Controls.Add(Me.btn_Hilfe_MK)
        Me.grp_MK_Einstellungen.Controls.Add(Me.Label32)
        Me.grp_MK_Einstellungen.Controls.Add(Me.tb_MK_minAlter)
        Me.grp_MK_Einstellungen.Location = New System.Drawing.Point(875, 77)
        Me.grp_MK_Einstellungen.Name = "grp_MK_Einstellungen"
        Me.grp_MK_Einstellungen.Size = New System.Drawing.Size(302, 277)
        Me.grp_MK_Einstellungen.TabIndex = 146
        Me.grp_MK_Einstellungen.TabStop = False
        Me.grp_MK_Einstellungen.Text = "  Einstellungen MK Modus"
        '
        'grp_MaxUrkundendruck
        '
        Me.grp_MaxUrkundendruck.Controls.Add(Me.Label29)
        Me.grp_MaxUrkundendruck.Controls.Add(Me.Label28)
        Me.grp_MaxUrkundendruck.Controls.Add(Me.tb_MK_MaxUrkundenDruck)
        Me.grp_MaxUrkundendruck.Location = New System.Drawing.Point(31, 324)
        Me.grp_MaxUrkundendruck.Name = "grp_MaxUrkundendruck"
        Me.grp_MaxUrkundendruck.Size = New System.Drawing.Size(535, 44)
        Me.grp_MaxUrkundendruck.TabIndex = 157
        Me.grp_MaxUrkundendruck.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(206, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(141, 15)
        Me.Label29.TabIndex = 159
        Me.Label29.Text = "Urkunden (""0"" = alle)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(10, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 15)
        Me.Label28.TabIndex = 158
        Me.Label28.Text = "Ausdruck bis Platz:"
        '
        'tb_MK_MaxUrkundenDruck
        '
        Me.tb_MK_MaxUrkundenDruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_MK_MaxUrkundenDruck.Location = New System.Drawing.Point(144, 11)
        Me.tb_MK_MaxUrkundenDruck.Name = "tb_MK_MaxUrkundenDruck"
        Me.tb_MK_MaxUrkundenDruck.Size = New System.Drawing.Size(32, 29)
        Me.tb_MK_MaxUrkundenDruck.TabIndex = 157
        Me.tb_MK_MaxUrkundenDruck.Text = "0"
        Me.tb_MK_MaxUrkundenDruck.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk_Minuspunkte_anzeigen
        '
        Me.chk_Minuspunkte_anzeigen.AutoSize = True
        Me.chk_Minuspunkte_anzeigen.Location = New System.Drawing.Point(96, 291)
        Me.chk_Minuspunkte_anzeigen.Name = "chk_Minuspunkte_anzeigen"
        Me.chk_Minuspunkte_anzeigen.Size = New System.Drawing.Size(206, 19)
        Me.chk_Minuspunkte_anzeigen.TabIndex = 150
        Me.chk_Minuspunkte_anzeigen.Text = "auch Minuspunkte anzeigen"
        Me.chk_Minuspunkte_anzeigen.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(100, 223)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(411, 45)
        Me.Label24.TabIndex = 149
        Me.Label24.Text = "Punkteaddition für jede Disziplin," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "um ""0"" Punkte bei Kindern unter 6 Jahre zu verhindern." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Auch be" &
    "i geringen Leistungen sollen Punkte angezeigt werden."
        '
        'tb_MK_Addition
        '
        Me.tb_MK_Addition.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_MK_Addition.Location = New System.Drawing.Point(51, 230)
        Me.tb_MK_Addition.Name = "tb_MK_Addition"
        Me.tb_MK_Addition.Size = New System.Drawing.Size(43, 29)
        Me.tb_MK_Addition.TabIndex = 148
        Me.tb_MK_Addition.Text = "000"
        Me.tb_MK_Addition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.rdb_Zeitmessung_elektronisch_MK)
        Me.GroupBox4.Controls.Add(Me.rdb_Zeitmessung_Hand_MK)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 24)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(346, 89)
        Me.GroupBox4.TabIndex = 147
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Zeitmessung für Punkteberechnung Kurzstrecke"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(174, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(163, 64)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Die Einstellung gilt ab jetzt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Punkte werde nicht nachträglich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "neu berechnet."
        '
        'rdb_Zeitmessung_elektronisch_MK
        '
        Me.rdb_Zeitmessung_elektronisch_MK.AutoSize = True
        Me.rdb_Zeitmessung_elektronisch_MK.Location = New System.Drawing.Point(16, 51)
        Me.rdb_Zeitmessung_elektronisch_MK.Name = "rdb_Zeitmessung_elektronisch_MK"
        Me.rdb_Zeitmessung_elektronisch_MK.Size = New System.Drawing.Size(127, 19)
        Me.rdb_Zeitmessung_elektronisch_MK.TabIndex = 1
        Me.rdb_Zeitmessung_elektronisch_MK.Text = "elektr. Messung"
        Me.rdb_Zeitmessung_elektronisch_MK.UseVisualStyleBackColor = True
        '
        'rdb_Zeitmessung_Hand_MK
        '
        Me.rdb_Zeitmessung_Hand_MK.AutoSize = True
        Me.rdb_Zeitmessung_Hand_MK.Checked = True
        Me.rdb_Zeitmessung_Hand_MK.Location = New System.Drawing.Point(16, 26)
        Me.rdb_Zeitmessung_Hand_MK.Name = "rdb_Zeitmessung_Hand_MK"
        Me.rdb_Zeitmessung_Hand_MK.Size = New System.Drawing.Size(117, 19)
        Me.rdb_Zeitmessung_Hand_MK.TabIndex = 0
        Me.rdb_Zeitmessung_Hand_MK.TabStop = True
        Me.rdb_Zeitmessung_Hand_MK.Text = "Handmessung"
        Me.rdb_Zeitmessung_Hand_MK.UseVisualStyleBackColor = True
        '
        'btn_Hilfe_MK
        '
        Me.btn_Hilfe_MK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_MK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_MK.Image = My.Resources.Resources.Fragezeichen48
        Me.btn_Hilfe_MK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_MK.Location = New System.Drawing.Point(388, 29)
        Me.btn_Hilfe_MK.Name = "btn_Hilfe_MK"
        Me.btn_Hilfe_MK.Size = New System.Drawing.Size(120, 68)
        Me.btn_Hilfe_MK.TabIndex = 143
        Me.btn_Hilfe_MK.TabStop = False
        Me.btn_Hilfe_MK.Text = "Hilfe anzeigen"
        Me.btn_Hilfe_MK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_MK.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(23, 191)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(238, 15)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "Mindestalter der MK Teilnehmer ab:"
        '
        'tb_MK_minAlter
        '
        Me.tb_MK_minAlter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_MK_minAlter.Location = New System.Drawing.Point(267, 186)
        Me.tb_MK_minAlter.Name = "tb_MK_minAlter"
        Me.tb_MK_minAlter.Size = New System.Drawing.Size(32, 29)
        Me.tb_MK_minAlter.TabIndex = 48
        Me.tb_MK_minAlter.Text = "8"
        Me.tb_MK_minAlter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_Schalter_Disziplinen
        '
        Me.grp_Schalter_Disziplinen.Controls.Add(Me.btn_Auswahl_Disziplinen_Reset)
        Me.grp_Schalter_Disziplinen.Controls.Add(Me.btn_Auswahl_Disziplinen_setzen)
        Me.grp_Schalter_Disziplinen.Controls.Add(Me.lbl_gewählteDisziplin)
        Me.grp_Schalter_Disziplinen.Controls.Add(Me.btn_Auswahl_Diszipline_Schließen)
        Me.grp_Schalter_Disziplinen.Location = New System.Drawing.Point(225, 1)
        Me.grp_Schalter_Disziplinen.Name = "grp_Schalter_Disziplinen"
        Me.grp_Schalter_Disziplinen.Size = New System.Drawing.Size(799, 70)
        Me.grp_Schalter_Disziplinen.TabIndex = 148
        Me.grp_Schalter_Disziplinen.TabStop = False
        Me.grp_Schalter_Disziplinen.Visible = False
        '
        'btn_Auswahl_Disziplinen_Reset
        '
        Me.btn_Auswahl_Disziplinen_Reset.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Auswahl_Disziplinen_Reset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Auswahl_Disziplinen_Reset.Location = New System.Drawing.Point(517, 11)
        Me.btn_Auswahl_Disziplinen_Reset.Name = "btn_Auswahl_Disziplinen_Reset"
        Me.btn_Auswahl_Disziplinen_Reset.Size = New System.Drawing.Size(83, 49)
        Me.btn_Auswahl_Disziplinen_Reset.TabIndex = 60
        Me.btn_Auswahl_Disziplinen_Reset.Text = "Auswahl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "löschen"
        Me.btn_Auswahl_Disziplinen_Reset.UseVisualStyleBackColor = False
        '
        'btn_Auswahl_Disziplinen_setzen
        '
        Me.btn_Auswahl_Disziplinen_setzen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Auswahl_Disziplinen_setzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Auswahl_Disziplinen_setzen.Enabled = False
        Me.btn_Auswahl_Disziplinen_setzen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.btn_Auswahl_Disziplinen_setzen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Auswahl_Disziplinen_setzen.Location = New System.Drawing.Point(303, 12)
        Me.btn_Auswahl_Disziplinen_setzen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Auswahl_Disziplinen_setzen.Name = "btn_Auswahl_Disziplinen_setzen"
        Me.btn_Auswahl_Disziplinen_setzen.Size = New System.Drawing.Size(209, 46)
        Me.btn_Auswahl_Disziplinen_setzen.TabIndex = 59
        Me.btn_Auswahl_Disziplinen_setzen.Text = "Auswahl aktivieren"
        Me.btn_Auswahl_Disziplinen_setzen.UseVisualStyleBackColor = False
        '
        'lbl_gewählteDisziplin
        '
        Me.lbl_gewählteDisziplin.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lbl_gewählteDisziplin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_gewählteDisziplin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_gewählteDisziplin.Location = New System.Drawing.Point(84, 11)
        Me.lbl_gewählteDisziplin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_gewählteDisziplin.Name = "lbl_gewählteDisziplin"
        Me.lbl_gewählteDisziplin.Size = New System.Drawing.Size(208, 46)
        Me.lbl_gewählteDisziplin.TabIndex = 36
        Me.lbl_gewählteDisziplin.Text = "aktiveDisziplinen auswählen mit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "STRG + linkem Mausklick wählen," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bz" &
    "w. wieder löschen."
        Me.lbl_gewählteDisziplin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Auswahl_Diszipline_Schließen
        '
        Me.btn_Auswahl_Diszipline_Schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Auswahl_Diszipline_Schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Auswahl_Diszipline_Schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Auswahl_Diszipline_Schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Auswahl_Diszipline_Schließen.Location = New System.Drawing.Point(7, 11)
        Me.btn_Auswahl_Diszipline_Schließen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Auswahl_Diszipline_Schließen.Name = "btn_Auswahl_Diszipline_Schließen"
        Me.btn_Auswahl_Diszipline_Schließen.Size = New System.Drawing.Size(56, 46)
        Me.btn_Auswahl_Diszipline_Schließen.TabIndex = 35
        Me.btn_Auswahl_Diszipline_Schließen.UseVisualStyleBackColor = False
        '
        'grp_Auswahl_Disziplinen
        '
        Me.grp_Auswahl_Disziplinen.BackColor = System.Drawing.Color.Beige
        Me.grp_Auswahl_Disziplinen.Controls.Add(Me.lbl_info_Disziplinen)
        Me.grp_Auswahl_Disziplinen.Controls.Add(Me.DaGr_Gruppe4)
        Me.grp_Auswahl_Disziplinen.Controls.Add(Me.DaGr_Gruppe3)
        Me.grp_Auswahl_Disziplinen.Controls.Add(Me.DaGr_Gruppe2)
        Me.grp_Auswahl_Disziplinen.Controls.Add(Me.DaGr_Gruppe1)
        Me.grp_Auswahl_Disziplinen.Controls.Add(Me.lbl_Auswahl_Disziplinen_Überschrift)
        Me.grp_Auswahl_Disziplinen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Auswahl_Disziplinen.Location = New System.Drawing.Point(1066, 343)
        Me.grp_Auswahl_Disziplinen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Auswahl_Disziplinen.Name = "grp_Auswahl_Disziplinen"
        Me.grp_Auswahl_Disziplinen.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Auswahl_Disziplinen.Size = New System.Drawing.Size(156, 81)
        Me.grp_Auswahl_Disziplinen.TabIndex = 136
        Me.grp_Auswahl_Disziplinen.TabStop = False
        Me.grp_Auswahl_Disziplinen.Text = "Auswahl Disziplinen für den Druck von Einzelstartlisten"
        Me.grp_Auswahl_Disziplinen.Visible = False
        '
        'lbl_info_Disziplinen
        '
        Me.lbl_info_Disziplinen.AutoSize = True
        Me.lbl_info_Disziplinen.Location = New System.Drawing.Point(413, 5)
        Me.lbl_info_Disziplinen.Name = "lbl_info_Disziplinen"
        Me.lbl_info_Disziplinen.Size = New System.Drawing.Size(194, 16)
        Me.lbl_info_Disziplinen.TabIndex = 34
        Me.lbl_info_Disziplinen.Text = "0 von 0 Disziplinen gewählt"
        '
        'DaGr_Gruppe4
        '
        Me.DaGr_Gruppe4.AllowUserToAddRows = False
        Me.DaGr_Gruppe4.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DaGr_Gruppe4.Location = New System.Drawing.Point(696, 46)
        Me.DaGr_Gruppe4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe4.Name = "DaGr_Gruppe4"
        Me.DaGr_Gruppe4.ReadOnly = True
        Me.DaGr_Gruppe4.RowHeadersVisible = False
        Me.DaGr_Gruppe4.RowHeadersWidth = 51
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaGr_Gruppe4.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DaGr_Gruppe4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe4.Size = New System.Drawing.Size(230, 508)
        Me.DaGr_Gruppe4.TabIndex = 33
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 40
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn12.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 180
        '
        'DaGr_Gruppe3
        '
        Me.DaGr_Gruppe3.AllowUserToAddRows = False
        Me.DaGr_Gruppe3.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.DaGr_Gruppe3.Location = New System.Drawing.Point(464, 46)
        Me.DaGr_Gruppe3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe3.Name = "DaGr_Gruppe3"
        Me.DaGr_Gruppe3.ReadOnly = True
        Me.DaGr_Gruppe3.RowHeadersVisible = False
        Me.DaGr_Gruppe3.RowHeadersWidth = 51
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaGr_Gruppe3.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DaGr_Gruppe3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe3.Size = New System.Drawing.Size(228, 508)
        Me.DaGr_Gruppe3.TabIndex = 32
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn9.HeaderText = ""
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 40
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn10.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 180
        '
        'DaGr_Gruppe2
        '
        Me.DaGr_Gruppe2.AllowUserToAddRows = False
        Me.DaGr_Gruppe2.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DaGr_Gruppe2.Location = New System.Drawing.Point(229, 46)
        Me.DaGr_Gruppe2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe2.Name = "DaGr_Gruppe2"
        Me.DaGr_Gruppe2.ReadOnly = True
        Me.DaGr_Gruppe2.RowHeadersVisible = False
        Me.DaGr_Gruppe2.RowHeadersWidth = 51
        Me.DaGr_Gruppe2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe2.Size = New System.Drawing.Size(231, 508)
        Me.DaGr_Gruppe2.TabIndex = 31
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn8.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 180
        '
        'DaGr_Gruppe1
        '
        Me.DaGr_Gruppe1.AllowUserToAddRows = False
        Me.DaGr_Gruppe1.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn6})
        Me.DaGr_Gruppe1.Location = New System.Drawing.Point(14, 46)
        Me.DaGr_Gruppe1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe1.Name = "DaGr_Gruppe1"
        Me.DaGr_Gruppe1.ReadOnly = True
        Me.DaGr_Gruppe1.RowHeadersVisible = False
        Me.DaGr_Gruppe1.RowHeadersWidth = 51
        Me.DaGr_Gruppe1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe1.Size = New System.Drawing.Size(211, 508)
        Me.DaGr_Gruppe1.TabIndex = 30
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn6.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 180
        '
        'lbl_Auswahl_Disziplinen_Überschrift
        '
        Me.lbl_Auswahl_Disziplinen_Überschrift.AutoSize = True
        Me.lbl_Auswahl_Disziplinen_Überschrift.Location = New System.Drawing.Point(11, 28)
        Me.lbl_Auswahl_Disziplinen_Überschrift.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Auswahl_Disziplinen_Überschrift.Name = "lbl_Auswahl_Disziplinen_Überschrift"
        Me.lbl_Auswahl_Disziplinen_Überschrift.Size = New System.Drawing.Size(149, 16)
        Me.lbl_Auswahl_Disziplinen_Überschrift.TabIndex = 3
        Me.lbl_Auswahl_Disziplinen_Überschrift.Text = "Gruppe 1   Ausdauer"
        '
        'grp_BJS_Einstellungen
        '
        Me.grp_BJS_Einstellungen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Kugel7)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_BJS_Urkunde_mit_Sportwerten)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.tb_BJS_maxAlter)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.grp_Zeitmessung)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_BJS_nur1_3_aufUrkunden)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.btn_BJS_Datei_löschen)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.btn_Hilfe_BJS)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.btn_BJS_neueDatei_bilden)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.dtp_BJS_Datum)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.Label62)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.Label16)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.tb_BJS_minAlter)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Kugel6)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Kugel5)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Kugel4)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Kugel3)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Wurfball)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Schleuderball)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Schlagball)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Hochsprung)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_Weitsprung)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_3000)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_2000)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_1000)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_800)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_100m)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_75m)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.chk_50m)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.Label15)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.Label17)
        Me.grp_BJS_Einstellungen.Controls.Add(Me.ShapeContainer1)
        Me.grp_BJS_Einstellungen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_BJS_Einstellungen.Location = New System.Drawing.Point(614, 106)
        Me.grp_BJS_Einstellungen.Name = "grp_BJS_Einstellungen"
        Me.grp_BJS_Einstellungen.Size = New System.Drawing.Size(255, 248)
        Me.grp_BJS_Einstellungen.TabIndex = 132
        Me.grp_BJS_Einstellungen.TabStop = False
        Me.grp_BJS_Einstellungen.Text = "  Einstellungen BJS Modus"
        '
        'chk_Kugel7
        '
        Me.chk_Kugel7.AutoSize = True
        Me.chk_Kugel7.Checked = True
        Me.chk_Kugel7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kugel7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Kugel7.Location = New System.Drawing.Point(709, 259)
        Me.chk_Kugel7.Name = "chk_Kugel7"
        Me.chk_Kugel7.Size = New System.Drawing.Size(131, 19)
        Me.chk_Kugel7.TabIndex = 153
        Me.chk_Kugel7.Text = "Kugelstoss 7,26kg"
        Me.chk_Kugel7.UseVisualStyleBackColor = True
        '
        'chk_BJS_Urkunde_mit_Sportwerten
        '
        Me.chk_BJS_Urkunde_mit_Sportwerten.Checked = True
        Me.chk_BJS_Urkunde_mit_Sportwerten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_BJS_Urkunde_mit_Sportwerten.Location = New System.Drawing.Point(31, 112)
        Me.chk_BJS_Urkunde_mit_Sportwerten.Name = "chk_BJS_Urkunde_mit_Sportwerten"
        Me.chk_BJS_Urkunde_mit_Sportwerten.Size = New System.Drawing.Size(263, 19)
        Me.chk_BJS_Urkunde_mit_Sportwerten.TabIndex = 152
        Me.chk_BJS_Urkunde_mit_Sportwerten.Text = "Urkunde mit Sportwerten"
        Me.chk_BJS_Urkunde_mit_Sportwerten.UseVisualStyleBackColor = True
        '
        'tb_BJS_maxAlter
        '
        Me.tb_BJS_maxAlter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_BJS_maxAlter.Location = New System.Drawing.Point(200, 205)
        Me.tb_BJS_maxAlter.Name = "tb_BJS_maxAlter"
        Me.tb_BJS_maxAlter.Size = New System.Drawing.Size(32, 29)
        Me.tb_BJS_maxAlter.TabIndex = 148
        Me.tb_BJS_maxAlter.Text = "21"
        Me.tb_BJS_maxAlter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_Zeitmessung
        '
        Me.grp_Zeitmessung.Controls.Add(Me.Label25)
        Me.grp_Zeitmessung.Controls.Add(Me.rdb_Zeitmessung_elektronisch_BJS)
        Me.grp_Zeitmessung.Controls.Add(Me.rdb_Zeitmessung_Hand_BJS)
        Me.grp_Zeitmessung.Location = New System.Drawing.Point(15, 24)
        Me.grp_Zeitmessung.Name = "grp_Zeitmessung"
        Me.grp_Zeitmessung.Size = New System.Drawing.Size(346, 89)
        Me.grp_Zeitmessung.TabIndex = 147
        Me.grp_Zeitmessung.TabStop = False
        Me.grp_Zeitmessung.Text = "Zeitmessung für Punkteberechnung Kurzstrecke"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(165, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(163, 64)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Die Einstellung gilt ab jetzt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Punkte werde nicht nachträglich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "neu berechnet."
        '
        'rdb_Zeitmessung_elektronisch_BJS
        '
        Me.rdb_Zeitmessung_elektronisch_BJS.AutoSize = True
        Me.rdb_Zeitmessung_elektronisch_BJS.Location = New System.Drawing.Point(16, 47)
        Me.rdb_Zeitmessung_elektronisch_BJS.Name = "rdb_Zeitmessung_elektronisch_BJS"
        Me.rdb_Zeitmessung_elektronisch_BJS.Size = New System.Drawing.Size(115, 19)
        Me.rdb_Zeitmessung_elektronisch_BJS.TabIndex = 1
        Me.rdb_Zeitmessung_elektronisch_BJS.Text = "elektr. Messung"
        Me.rdb_Zeitmessung_elektronisch_BJS.UseVisualStyleBackColor = True
        '
        'rdb_Zeitmessung_Hand_BJS
        '
        Me.rdb_Zeitmessung_Hand_BJS.AutoSize = True
        Me.rdb_Zeitmessung_Hand_BJS.Checked = True
        Me.rdb_Zeitmessung_Hand_BJS.Location = New System.Drawing.Point(16, 22)
        Me.rdb_Zeitmessung_Hand_BJS.Name = "rdb_Zeitmessung_Hand_BJS"
        Me.rdb_Zeitmessung_Hand_BJS.Size = New System.Drawing.Size(107, 19)
        Me.rdb_Zeitmessung_Hand_BJS.TabIndex = 0
        Me.rdb_Zeitmessung_Hand_BJS.TabStop = True
        Me.rdb_Zeitmessung_Hand_BJS.Text = "Handmessung"
        Me.rdb_Zeitmessung_Hand_BJS.UseVisualStyleBackColor = True
        '
        'chk_BJS_nur1_3_aufUrkunden
        '
        Me.chk_BJS_nur1_3_aufUrkunden.AutoSize = True
        Me.chk_BJS_nur1_3_aufUrkunden.Location = New System.Drawing.Point(49, 137)
        Me.chk_BJS_nur1_3_aufUrkunden.Name = "chk_BJS_nur1_3_aufUrkunden"
        Me.chk_BJS_nur1_3_aufUrkunden.Size = New System.Drawing.Size(232, 19)
        Me.chk_BJS_nur1_3_aufUrkunden.TabIndex = 146
        Me.chk_BJS_nur1_3_aufUrkunden.Text = "nur Platz 1 - 3 auf Urkunden drucken"
        Me.chk_BJS_nur1_3_aufUrkunden.UseVisualStyleBackColor = True
        '
        'btn_BJS_Datei_löschen
        '
        Me.btn_BJS_Datei_löschen.BackColor = System.Drawing.Color.Red
        Me.btn_BJS_Datei_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Datei_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Datei_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Datei_löschen.Image = My.Resources.Resources.Riege1_48x48
        Me.btn_BJS_Datei_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Datei_löschen.Location = New System.Drawing.Point(566, 309)
        Me.btn_BJS_Datei_löschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Datei_löschen.Name = "btn_BJS_Datei_löschen"
        Me.btn_BJS_Datei_löschen.Size = New System.Drawing.Size(138, 53)
        Me.btn_BJS_Datei_löschen.TabIndex = 144
        Me.btn_BJS_Datei_löschen.Text = "BJS Modus " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "löschen"
        Me.btn_BJS_Datei_löschen.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_BJS_Datei_löschen.UseVisualStyleBackColor = False
        '
        'btn_Hilfe_BJS
        '
        Me.btn_Hilfe_BJS.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_BJS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_BJS.Image = My.Resources.Resources.Fragezeichen48
        Me.btn_Hilfe_BJS.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_BJS.Location = New System.Drawing.Point(740, 307)
        Me.btn_Hilfe_BJS.Name = "btn_Hilfe_BJS"
        Me.btn_Hilfe_BJS.Size = New System.Drawing.Size(120, 68)
        Me.btn_Hilfe_BJS.TabIndex = 143
        Me.btn_Hilfe_BJS.TabStop = False
        Me.btn_Hilfe_BJS.Text = "Hilfe anzeigen"
        Me.btn_Hilfe_BJS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_BJS.UseVisualStyleBackColor = False
        '
        'btn_BJS_neueDatei_bilden
        '
        Me.btn_BJS_neueDatei_bilden.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_BJS_neueDatei_bilden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_neueDatei_bilden.Enabled = False
        Me.btn_BJS_neueDatei_bilden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_neueDatei_bilden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_neueDatei_bilden.Image = My.Resources.Resources.Riege1_48x48
        Me.btn_BJS_neueDatei_bilden.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_neueDatei_bilden.Location = New System.Drawing.Point(86, 240)
        Me.btn_BJS_neueDatei_bilden.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_neueDatei_bilden.Name = "btn_BJS_neueDatei_bilden"
        Me.btn_BJS_neueDatei_bilden.Size = New System.Drawing.Size(138, 38)
        Me.btn_BJS_neueDatei_bilden.TabIndex = 142
        Me.btn_BJS_neueDatei_bilden.Text = "neue BJS Datei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bilden"
        Me.btn_BJS_neueDatei_bilden.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_BJS_neueDatei_bilden.UseVisualStyleBackColor = False
        '
        'dtp_BJS_Datum
        '
        Me.dtp_BJS_Datum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtp_BJS_Datum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_BJS_Datum.Location = New System.Drawing.Point(53, 332)
        Me.dtp_BJS_Datum.Name = "dtp_BJS_Datum"
        Me.dtp_BJS_Datum.Size = New System.Drawing.Size(105, 21)
        Me.dtp_BJS_Datum.TabIndex = 141
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(27, 308)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(165, 16)
        Me.Label62.TabIndex = 140
        Me.Label62.Text = "Bundesjugendspiele am:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(51, 185)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(191, 15)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "Alter der BJS Teilnehmer ändern"
        '
        'tb_BJS_minAlter
        '
        Me.tb_BJS_minAlter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_BJS_minAlter.Location = New System.Drawing.Point(86, 205)
        Me.tb_BJS_minAlter.Name = "tb_BJS_minAlter"
        Me.tb_BJS_minAlter.Size = New System.Drawing.Size(32, 29)
        Me.tb_BJS_minAlter.TabIndex = 48
        Me.tb_BJS_minAlter.Text = "8"
        Me.tb_BJS_minAlter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk_Kugel6
        '
        Me.chk_Kugel6.AutoSize = True
        Me.chk_Kugel6.Checked = True
        Me.chk_Kugel6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kugel6.Location = New System.Drawing.Point(709, 232)
        Me.chk_Kugel6.Name = "chk_Kugel6"
        Me.chk_Kugel6.Size = New System.Drawing.Size(114, 19)
        Me.chk_Kugel6.TabIndex = 47
        Me.chk_Kugel6.Text = "Kugelstoss 6kg"
        Me.chk_Kugel6.UseVisualStyleBackColor = True
        '
        'chk_Kugel5
        '
        Me.chk_Kugel5.AutoSize = True
        Me.chk_Kugel5.Checked = True
        Me.chk_Kugel5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kugel5.Location = New System.Drawing.Point(709, 205)
        Me.chk_Kugel5.Name = "chk_Kugel5"
        Me.chk_Kugel5.Size = New System.Drawing.Size(114, 19)
        Me.chk_Kugel5.TabIndex = 46
        Me.chk_Kugel5.Text = "Kugelstoss 5kg"
        Me.chk_Kugel5.UseVisualStyleBackColor = True
        '
        'chk_Kugel4
        '
        Me.chk_Kugel4.AutoSize = True
        Me.chk_Kugel4.Checked = True
        Me.chk_Kugel4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kugel4.Location = New System.Drawing.Point(709, 180)
        Me.chk_Kugel4.Name = "chk_Kugel4"
        Me.chk_Kugel4.Size = New System.Drawing.Size(114, 19)
        Me.chk_Kugel4.TabIndex = 45
        Me.chk_Kugel4.Text = "Kugelstoss 4kg"
        Me.chk_Kugel4.UseVisualStyleBackColor = True
        '
        'chk_Kugel3
        '
        Me.chk_Kugel3.AutoSize = True
        Me.chk_Kugel3.Checked = True
        Me.chk_Kugel3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kugel3.Location = New System.Drawing.Point(709, 155)
        Me.chk_Kugel3.Name = "chk_Kugel3"
        Me.chk_Kugel3.Size = New System.Drawing.Size(114, 19)
        Me.chk_Kugel3.TabIndex = 44
        Me.chk_Kugel3.Text = "Kugelstoss 3kg"
        Me.chk_Kugel3.UseVisualStyleBackColor = True
        '
        'chk_Wurfball
        '
        Me.chk_Wurfball.AutoSize = True
        Me.chk_Wurfball.Checked = True
        Me.chk_Wurfball.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Wurfball.Location = New System.Drawing.Point(709, 127)
        Me.chk_Wurfball.Name = "chk_Wurfball"
        Me.chk_Wurfball.Size = New System.Drawing.Size(110, 19)
        Me.chk_Wurfball.TabIndex = 43
        Me.chk_Wurfball.Text = "Wurfball 200gr"
        Me.chk_Wurfball.UseVisualStyleBackColor = True
        '
        'chk_Schleuderball
        '
        Me.chk_Schleuderball.AutoSize = True
        Me.chk_Schleuderball.Checked = True
        Me.chk_Schleuderball.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Schleuderball.Location = New System.Drawing.Point(709, 94)
        Me.chk_Schleuderball.Name = "chk_Schleuderball"
        Me.chk_Schleuderball.Size = New System.Drawing.Size(128, 19)
        Me.chk_Schleuderball.TabIndex = 42
        Me.chk_Schleuderball.Text = "Schleuderball 1kg"
        Me.chk_Schleuderball.UseVisualStyleBackColor = True
        '
        'chk_Schlagball
        '
        Me.chk_Schlagball.AutoSize = True
        Me.chk_Schlagball.Checked = True
        Me.chk_Schlagball.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Schlagball.Location = New System.Drawing.Point(709, 64)
        Me.chk_Schlagball.Name = "chk_Schlagball"
        Me.chk_Schlagball.Size = New System.Drawing.Size(114, 19)
        Me.chk_Schlagball.TabIndex = 41
        Me.chk_Schlagball.Text = "Schlagball 80gr"
        Me.chk_Schlagball.UseVisualStyleBackColor = True
        '
        'chk_Hochsprung
        '
        Me.chk_Hochsprung.AutoSize = True
        Me.chk_Hochsprung.Checked = True
        Me.chk_Hochsprung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Hochsprung.Location = New System.Drawing.Point(569, 94)
        Me.chk_Hochsprung.Name = "chk_Hochsprung"
        Me.chk_Hochsprung.Size = New System.Drawing.Size(95, 19)
        Me.chk_Hochsprung.TabIndex = 40
        Me.chk_Hochsprung.Text = "Hochsprung"
        Me.chk_Hochsprung.UseVisualStyleBackColor = True
        '
        'chk_Weitsprung
        '
        Me.chk_Weitsprung.AutoSize = True
        Me.chk_Weitsprung.Checked = True
        Me.chk_Weitsprung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Weitsprung.Location = New System.Drawing.Point(569, 64)
        Me.chk_Weitsprung.Name = "chk_Weitsprung"
        Me.chk_Weitsprung.Size = New System.Drawing.Size(92, 19)
        Me.chk_Weitsprung.TabIndex = 39
        Me.chk_Weitsprung.Text = "Weitsprung"
        Me.chk_Weitsprung.UseVisualStyleBackColor = True
        '
        'chk_3000
        '
        Me.chk_3000.AutoSize = True
        Me.chk_3000.Checked = True
        Me.chk_3000.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_3000.Location = New System.Drawing.Point(405, 259)
        Me.chk_3000.Name = "chk_3000"
        Me.chk_3000.Size = New System.Drawing.Size(93, 19)
        Me.chk_3000.TabIndex = 38
        Me.chk_3000.Text = "3000m Lauf"
        Me.chk_3000.UseVisualStyleBackColor = True
        '
        'chk_2000
        '
        Me.chk_2000.AutoSize = True
        Me.chk_2000.Checked = True
        Me.chk_2000.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_2000.Location = New System.Drawing.Point(405, 232)
        Me.chk_2000.Name = "chk_2000"
        Me.chk_2000.Size = New System.Drawing.Size(93, 19)
        Me.chk_2000.TabIndex = 37
        Me.chk_2000.Text = "2000m Lauf"
        Me.chk_2000.UseVisualStyleBackColor = True
        '
        'chk_1000
        '
        Me.chk_1000.AutoSize = True
        Me.chk_1000.Checked = True
        Me.chk_1000.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_1000.Location = New System.Drawing.Point(405, 207)
        Me.chk_1000.Name = "chk_1000"
        Me.chk_1000.Size = New System.Drawing.Size(93, 19)
        Me.chk_1000.TabIndex = 36
        Me.chk_1000.Text = "1000m Lauf"
        Me.chk_1000.UseVisualStyleBackColor = True
        '
        'chk_800
        '
        Me.chk_800.AutoSize = True
        Me.chk_800.Checked = True
        Me.chk_800.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_800.Location = New System.Drawing.Point(405, 182)
        Me.chk_800.Name = "chk_800"
        Me.chk_800.Size = New System.Drawing.Size(86, 19)
        Me.chk_800.TabIndex = 35
        Me.chk_800.Text = "800m Lauf"
        Me.chk_800.UseVisualStyleBackColor = True
        '
        'chk_100m
        '
        Me.chk_100m.AutoSize = True
        Me.chk_100m.Checked = True
        Me.chk_100m.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_100m.Location = New System.Drawing.Point(405, 127)
        Me.chk_100m.Name = "chk_100m"
        Me.chk_100m.Size = New System.Drawing.Size(100, 19)
        Me.chk_100m.TabIndex = 34
        Me.chk_100m.Text = "Laufen 100m"
        Me.chk_100m.UseVisualStyleBackColor = True
        '
        'chk_75m
        '
        Me.chk_75m.AutoSize = True
        Me.chk_75m.Checked = True
        Me.chk_75m.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_75m.Location = New System.Drawing.Point(405, 94)
        Me.chk_75m.Name = "chk_75m"
        Me.chk_75m.Size = New System.Drawing.Size(93, 19)
        Me.chk_75m.TabIndex = 33
        Me.chk_75m.Text = "Laufen 75m"
        Me.chk_75m.UseVisualStyleBackColor = True
        '
        'chk_50m
        '
        Me.chk_50m.AutoSize = True
        Me.chk_50m.Checked = True
        Me.chk_50m.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_50m.Location = New System.Drawing.Point(405, 64)
        Me.chk_50m.Name = "chk_50m"
        Me.chk_50m.Size = New System.Drawing.Size(93, 19)
        Me.chk_50m.TabIndex = 32
        Me.chk_50m.Text = "Laufen 50m"
        Me.chk_50m.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(405, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(141, 15)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "angebotene Disziplinen:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(61, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 15)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "von             Jahre bis  "
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 17)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(249, 228)
        Me.ShapeContainer1.TabIndex = 145
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape4
        '
        Me.RectangleShape4.Location = New System.Drawing.Point(389, 155)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(127, 115)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(693, 35)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(163, 235)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(553, 35)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(124, 75)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(389, 38)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(127, 100)
        '
        'tb_KostenPauschale_Gäste_jug
        '
        Me.tb_KostenPauschale_Gäste_jug.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_KostenPauschale_Gäste_jug.Location = New System.Drawing.Point(135, 478)
        Me.tb_KostenPauschale_Gäste_jug.Name = "tb_KostenPauschale_Gäste_jug"
        Me.tb_KostenPauschale_Gäste_jug.Size = New System.Drawing.Size(54, 26)
        Me.tb_KostenPauschale_Gäste_jug.TabIndex = 145
        Me.tb_KostenPauschale_Gäste_jug.TabStop = False
        Me.tb_KostenPauschale_Gäste_jug.Text = "00,00"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 483)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(103, 15)
        Me.Label23.TabIndex = 144
        Me.Label23.Text = "für Gäste (jug.)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 405)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 15)
        Me.Label30.TabIndex = 141
        Me.Label30.Text = "für Mitglieder (jug.)"
        '
        'tb_Kostenpauschale_Mitglieder_jug
        '
        Me.tb_Kostenpauschale_Mitglieder_jug.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Kostenpauschale_Mitglieder_jug.Location = New System.Drawing.Point(135, 403)
        Me.tb_Kostenpauschale_Mitglieder_jug.Name = "tb_Kostenpauschale_Mitglieder_jug"
        Me.tb_Kostenpauschale_Mitglieder_jug.Size = New System.Drawing.Size(54, 26)
        Me.tb_Kostenpauschale_Mitglieder_jug.TabIndex = 140
        Me.tb_Kostenpauschale_Mitglieder_jug.TabStop = False
        Me.tb_Kostenpauschale_Mitglieder_jug.Text = "00,00"
        '
        'chk_Mitglieder_Abzeichen_kostenfrei
        '
        Me.chk_Mitglieder_Abzeichen_kostenfrei.AutoSize = True
        Me.chk_Mitglieder_Abzeichen_kostenfrei.Location = New System.Drawing.Point(9, 291)
        Me.chk_Mitglieder_Abzeichen_kostenfrei.Name = "chk_Mitglieder_Abzeichen_kostenfrei"
        Me.chk_Mitglieder_Abzeichen_kostenfrei.Size = New System.Drawing.Size(328, 19)
        Me.chk_Mitglieder_Abzeichen_kostenfrei.TabIndex = 139
        Me.chk_Mitglieder_Abzeichen_kostenfrei.TabStop = False
        Me.chk_Mitglieder_Abzeichen_kostenfrei.Text = "DSA Abzeichen für Vereinsmitglieder kostenfrei"
        Me.chk_Mitglieder_Abzeichen_kostenfrei.UseVisualStyleBackColor = True
        '
        'btn_Auswahl_Disziplinen
        '
        Me.btn_Auswahl_Disziplinen.BackColor = System.Drawing.Color.LightGray
        Me.btn_Auswahl_Disziplinen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Auswahl_Disziplinen.Location = New System.Drawing.Point(6, 13)
        Me.btn_Auswahl_Disziplinen.Name = "btn_Auswahl_Disziplinen"
        Me.btn_Auswahl_Disziplinen.Size = New System.Drawing.Size(170, 46)
        Me.btn_Auswahl_Disziplinen.TabIndex = 137
        Me.btn_Auswahl_Disziplinen.Text = "aktive Disziplinen für Einzelstartlisten wählen"
        Me.btn_Auswahl_Disziplinen.UseVisualStyleBackColor = False
        '
        'grp_Familienwertung
        '
        Me.grp_Familienwertung.Controls.Add(Me.Label22)
        Me.grp_Familienwertung.Controls.Add(Me.rdb_Fam_zweiUrkunden)
        Me.grp_Familienwertung.Controls.Add(Me.rdb_Fam_dreiUrkunden)
        Me.grp_Familienwertung.Controls.Add(Me.Label21)
        Me.grp_Familienwertung.Controls.Add(Me.Label20)
        Me.grp_Familienwertung.Controls.Add(Me.lbl_Hilfe_Familienwertung)
        Me.grp_Familienwertung.Controls.Add(Me.tb_Alter_Kind)
        Me.grp_Familienwertung.Controls.Add(Me.Label19)
        Me.grp_Familienwertung.Location = New System.Drawing.Point(361, 86)
        Me.grp_Familienwertung.Name = "grp_Familienwertung"
        Me.grp_Familienwertung.Size = New System.Drawing.Size(247, 265)
        Me.grp_Familienwertung.TabIndex = 134
        Me.grp_Familienwertung.TabStop = False
        Me.grp_Familienwertung.Text = "Familiensportabzeichen ab 2017"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 107)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(176, 30)
        Me.Label22.TabIndex = 77
        Me.Label22.Text = "in einer Familie aus zwei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Generationen erforderlich."
        '
        'rdb_Fam_zweiUrkunden
        '
        Me.rdb_Fam_zweiUrkunden.AutoSize = True
        Me.rdb_Fam_zweiUrkunden.Location = New System.Drawing.Point(77, 85)
        Me.rdb_Fam_zweiUrkunden.Name = "rdb_Fam_zweiUrkunden"
        Me.rdb_Fam_zweiUrkunden.Size = New System.Drawing.Size(99, 19)
        Me.rdb_Fam_zweiUrkunden.TabIndex = 76
        Me.rdb_Fam_zweiUrkunden.Text = "2 Urkunden"
        Me.rdb_Fam_zweiUrkunden.UseVisualStyleBackColor = True
        '
        'rdb_Fam_dreiUrkunden
        '
        Me.rdb_Fam_dreiUrkunden.AutoSize = True
        Me.rdb_Fam_dreiUrkunden.Checked = True
        Me.rdb_Fam_dreiUrkunden.Location = New System.Drawing.Point(77, 60)
        Me.rdb_Fam_dreiUrkunden.Name = "rdb_Fam_dreiUrkunden"
        Me.rdb_Fam_dreiUrkunden.Size = New System.Drawing.Size(99, 19)
        Me.rdb_Fam_dreiUrkunden.TabIndex = 75
        Me.rdb_Fam_dreiUrkunden.TabStop = True
        Me.rdb_Fam_dreiUrkunden.Text = "3 Urkunden"
        Me.rdb_Fam_dreiUrkunden.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(55, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(190, 30)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "Für das Familiensport-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "abzeichen sind mindestens: "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(134, 228)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 19)
        Me.Label20.TabIndex = 73
        Me.Label20.Text = "< "
        '
        'lbl_Hilfe_Familienwertung
        '
        Me.lbl_Hilfe_Familienwertung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Hilfe_Familienwertung.Image = My.Resources.Resources.Info48
        Me.lbl_Hilfe_Familienwertung.Location = New System.Drawing.Point(16, 20)
        Me.lbl_Hilfe_Familienwertung.Name = "lbl_Hilfe_Familienwertung"
        Me.lbl_Hilfe_Familienwertung.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Hilfe_Familienwertung.TabIndex = 72
        '
        'tb_Alter_Kind
        '
        Me.tb_Alter_Kind.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Alter_Kind.Location = New System.Drawing.Point(162, 222)
        Me.tb_Alter_Kind.MaxLength = 2
        Me.tb_Alter_Kind.Name = "tb_Alter_Kind"
        Me.tb_Alter_Kind.Size = New System.Drawing.Size(32, 29)
        Me.tb_Alter_Kind.TabIndex = 20
        Me.tb_Alter_Kind.TabStop = False
        Me.tb_Alter_Kind.Text = "18"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(33, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(191, 60)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Geben Sie hier das Alter ein," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bis zu dem Erwerber/innen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zur Generati" &
    "on ""Kind""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gezählt werden. "
        '
        'chk_Abzeichen_bestellen
        '
        Me.chk_Abzeichen_bestellen.AutoSize = True
        Me.chk_Abzeichen_bestellen.Location = New System.Drawing.Point(9, 122)
        Me.chk_Abzeichen_bestellen.Name = "chk_Abzeichen_bestellen"
        Me.chk_Abzeichen_bestellen.Size = New System.Drawing.Size(290, 34)
        Me.chk_Abzeichen_bestellen.TabIndex = 131
        Me.chk_Abzeichen_bestellen.TabStop = False
        Me.chk_Abzeichen_bestellen.Text = "keine Bronze, Silber und Gold Abzeichen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für a l l e  Erwerber/innen (18+) bestellen"
        Me.chk_Abzeichen_bestellen.UseVisualStyleBackColor = True
        '
        'tb_Kosten_Urkunde
        '
        Me.tb_Kosten_Urkunde.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Kosten_Urkunde.Location = New System.Drawing.Point(301, 525)
        Me.tb_Kosten_Urkunde.Name = "tb_Kosten_Urkunde"
        Me.tb_Kosten_Urkunde.Size = New System.Drawing.Size(54, 26)
        Me.tb_Kosten_Urkunde.TabIndex = 130
        Me.tb_Kosten_Urkunde.TabStop = False
        Me.tb_Kosten_Urkunde.Text = "00,00"
        Me.tb_Kosten_Urkunde.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 516)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(260, 48)
        Me.Label13.TabIndex = 129
        Me.Label13.Text = "Urkunde kostet im LSB/KSB/SSB/RSB:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(nur für Erwachsene, wenn abweichend" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vom DOS" &
    "B-Preis"
        Me.Label13.Visible = False
        '
        'ProgBar1
        '
        Me.ProgBar1.Location = New System.Drawing.Point(9, 612)
        Me.ProgBar1.Name = "ProgBar1"
        Me.ProgBar1.Size = New System.Drawing.Size(951, 10)
        Me.ProgBar1.Step = 1
        Me.ProgBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgBar1.TabIndex = 128
        Me.ProgBar1.UseWaitCursor = True
        Me.ProgBar1.Visible = False
        '
        'chk_interneID_auf_PK
        '
        Me.chk_interneID_auf_PK.AutoSize = True
        Me.chk_interneID_auf_PK.Location = New System.Drawing.Point(8, 60)
        Me.chk_interneID_auf_PK.Name = "chk_interneID_auf_PK"
        Me.chk_interneID_auf_PK.Size = New System.Drawing.Size(182, 34)
        Me.chk_interneID_auf_PK.TabIndex = 26
        Me.chk_interneID_auf_PK.TabStop = False
        Me.chk_interneID_auf_PK.Text = "eine interne ID auf die" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Einzelprüfkarte drucken "
        Me.chk_interneID_auf_PK.UseVisualStyleBackColor = True
        '
        'chk_Anhang_Gruppenprüfliste
        '
        Me.chk_Anhang_Gruppenprüfliste.AutoSize = True
        Me.chk_Anhang_Gruppenprüfliste.Location = New System.Drawing.Point(9, 91)
        Me.chk_Anhang_Gruppenprüfliste.Name = "chk_Anhang_Gruppenprüfliste"
        Me.chk_Anhang_Gruppenprüfliste.Size = New System.Drawing.Size(252, 34)
        Me.chk_Anhang_Gruppenprüfliste.TabIndex = 25
        Me.chk_Anhang_Gruppenprüfliste.TabStop = False
        Me.chk_Anhang_Gruppenprüfliste.Text = "an die Gruppenprüfliste als Anhang" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Liste der beteiligte Prüfer drucken "
        Me.chk_Anhang_Gruppenprüfliste.UseVisualStyleBackColor = True
        '
        'chk_Mitglieder_kostenfrei
        '
        Me.chk_Mitglieder_kostenfrei.AutoSize = True
        Me.chk_Mitglieder_kostenfrei.Location = New System.Drawing.Point(9, 267)
        Me.chk_Mitglieder_kostenfrei.Name = "chk_Mitglieder_kostenfrei"
        Me.chk_Mitglieder_kostenfrei.Size = New System.Drawing.Size(258, 19)
        Me.chk_Mitglieder_kostenfrei.TabIndex = 24
        Me.chk_Mitglieder_kostenfrei.TabStop = False
        Me.chk_Mitglieder_kostenfrei.Text = "DSA für Vereinsmitglieder kostenfrei"
        Me.chk_Mitglieder_kostenfrei.UseVisualStyleBackColor = True
        '
        'tb_KostenPauschale_Gäste_erw
        '
        Me.tb_KostenPauschale_Gäste_erw.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_KostenPauschale_Gäste_erw.Location = New System.Drawing.Point(135, 450)
        Me.tb_KostenPauschale_Gäste_erw.Name = "tb_KostenPauschale_Gäste_erw"
        Me.tb_KostenPauschale_Gäste_erw.Size = New System.Drawing.Size(54, 26)
        Me.tb_KostenPauschale_Gäste_erw.TabIndex = 23
        Me.tb_KostenPauschale_Gäste_erw.TabStop = False
        Me.tb_KostenPauschale_Gäste_erw.Text = "00,00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 455)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "für Gäste (erw.)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 379)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "für Mitglieder (erw.)"
        '
        'tb_Kostenpauschale_Mitglieder_erw
        '
        Me.tb_Kostenpauschale_Mitglieder_erw.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Kostenpauschale_Mitglieder_erw.Location = New System.Drawing.Point(135, 374)
        Me.tb_Kostenpauschale_Mitglieder_erw.Name = "tb_Kostenpauschale_Mitglieder_erw"
        Me.tb_Kostenpauschale_Mitglieder_erw.Size = New System.Drawing.Size(54, 26)
        Me.tb_Kostenpauschale_Mitglieder_erw.TabIndex = 19
        Me.tb_Kostenpauschale_Mitglieder_erw.TabStop = False
        Me.tb_Kostenpauschale_Mitglieder_erw.Text = "00,00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(38, 348)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Kostenpauschalen"
        '
        'chk_Jugendkostenfrei_LSB
        '
        Me.chk_Jugendkostenfrei_LSB.AutoSize = True
        Me.chk_Jugendkostenfrei_LSB.Checked = True
        Me.chk_Jugendkostenfrei_LSB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Jugendkostenfrei_LSB.Location = New System.Drawing.Point(8, 198)
        Me.chk_Jugendkostenfrei_LSB.Name = "chk_Jugendkostenfrei_LSB"
        Me.chk_Jugendkostenfrei_LSB.Size = New System.Drawing.Size(270, 49)
        Me.chk_Jugendkostenfrei_LSB.TabIndex = 17
        Me.chk_Jugendkostenfrei_LSB.TabStop = False
        Me.chk_Jugendkostenfrei_LSB.Text = "Kosten für Urkunde/Abzeichen werden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vom LSB oder KSB/SSB/SK für" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kinder und" &
    " Jugendliche übernommen"
        Me.chk_Jugendkostenfrei_LSB.UseVisualStyleBackColor = True
        '
        'lbl_Info_Auswahl_Disziplinen
        '
        Me.lbl_Info_Auswahl_Disziplinen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Auswahl_Disziplinen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_Auswahl_Disziplinen.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Auswahl_Disziplinen.Image = CType(resources.GetObject("lbl_Info_Auswahl_Disziplinen.Image"), System.Drawing.Image)
        Me.lbl_Info_Auswahl_Disziplinen.Location = New System.Drawing.Point(176, 13)
        Me.lbl_Info_Auswahl_Disziplinen.Name = "lbl_Info_Auswahl_Disziplinen"
        Me.lbl_Info_Auswahl_Disziplinen.Size = New System.Drawing.Size(43, 44)
        Me.lbl_Info_Auswahl_Disziplinen.TabIndex = 138
        '
        'chk_Datenweitergabesperre_setzen
        '
        Me.chk_Datenweitergabesperre_setzen.AutoSize = True
        Me.chk_Datenweitergabesperre_setzen.Location = New System.Drawing.Point(368, 355)
        Me.chk_Datenweitergabesperre_setzen.Name = "chk_Datenweitergabesperre_setzen"
        Me.chk_Datenweitergabesperre_setzen.Size = New System.Drawing.Size(252, 49)
        Me.chk_Datenweitergabesperre_setzen.TabIndex = 142
        Me.chk_Datenweitergabesperre_setzen.TabStop = False
        Me.chk_Datenweitergabesperre_setzen.Text = "Datenweitergabesperre setzen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bei Neueingabe und Datenimporte." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Nur für <=17)"
        Me.chk_Datenweitergabesperre_setzen.UseVisualStyleBackColor = True
        '
        'grp_Abnahmeorte
        '
        Me.grp_Abnahmeorte.BackColor = System.Drawing.Color.NavajoWhite
        Me.grp_Abnahmeorte.Controls.Add(Me.Label14)
        Me.grp_Abnahmeorte.Controls.Add(Me.tb_Schwimmort)
        Me.grp_Abnahmeorte.Controls.Add(Me.lbl_Info_Bedienung_Grid)
        Me.grp_Abnahmeorte.Controls.Add(Me.Label3)
        Me.grp_Abnahmeorte.Controls.Add(Me.btn_Abnahmeort_löschen)
        Me.grp_Abnahmeorte.Controls.Add(Me.btn_Abnahmeort_speichern)
        Me.grp_Abnahmeorte.Controls.Add(Me.tb_Abnahmeort)
        Me.grp_Abnahmeorte.Controls.Add(Me.lst_Abnahmeorte_Einstellungen)
        Me.grp_Abnahmeorte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Abnahmeorte.Location = New System.Drawing.Point(1066, 19)
        Me.grp_Abnahmeorte.Name = "grp_Abnahmeorte"
        Me.grp_Abnahmeorte.Size = New System.Drawing.Size(191, 278)
        Me.grp_Abnahmeorte.TabIndex = 20
        Me.grp_Abnahmeorte.TabStop = False
        Me.grp_Abnahmeorte.Text = "           Abnahmeorte              "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(44, 302)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(233, 16)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "Abnahmeort Schwimmdisziplinen"
        '
        'tb_Schwimmort
        '
        Me.tb_Schwimmort.Location = New System.Drawing.Point(42, 321)
        Me.tb_Schwimmort.Name = "tb_Schwimmort"
        Me.tb_Schwimmort.Size = New System.Drawing.Size(241, 26)
        Me.tb_Schwimmort.TabIndex = 62
        Me.tb_Schwimmort.TabStop = False
        '
        'lbl_Info_Bedienung_Grid
        '
        Me.lbl_Info_Bedienung_Grid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Bedienung_Grid.Image = My.Resources.Resources.Info48
        Me.lbl_Info_Bedienung_Grid.Location = New System.Drawing.Point(6, 189)
        Me.lbl_Info_Bedienung_Grid.Name = "lbl_Info_Bedienung_Grid"
        Me.lbl_Info_Bedienung_Grid.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Bedienung_Grid.TabIndex = 61
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(59, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "neuen Abnahmeort eingeben"
        '
        'btn_Abnahmeort_löschen
        '
        Me.btn_Abnahmeort_löschen.Enabled = False
        Me.btn_Abnahmeort_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Abnahmeort_löschen.Location = New System.Drawing.Point(164, 224)
        Me.btn_Abnahmeort_löschen.Name = "btn_Abnahmeort_löschen"
        Me.btn_Abnahmeort_löschen.Size = New System.Drawing.Size(119, 64)
        Me.btn_Abnahmeort_löschen.TabIndex = 3
        Me.btn_Abnahmeort_löschen.TabStop = False
        Me.btn_Abnahmeort_löschen.Text = "ausgewählten Abnahmeort löschen"
        Me.btn_Abnahmeort_löschen.UseVisualStyleBackColor = True
        '
        'btn_Abnahmeort_speichern
        '
        Me.btn_Abnahmeort_speichern.Enabled = False
        Me.btn_Abnahmeort_speichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Abnahmeort_speichern.Location = New System.Drawing.Point(42, 224)
        Me.btn_Abnahmeort_speichern.Name = "btn_Abnahmeort_speichern"
        Me.btn_Abnahmeort_speichern.Size = New System.Drawing.Size(116, 64)
        Me.btn_Abnahmeort_speichern.TabIndex = 2
        Me.btn_Abnahmeort_speichern.TabStop = False
        Me.btn_Abnahmeort_speichern.Text = "neuen Abnahmeort hinzufügen"
        Me.btn_Abnahmeort_speichern.UseVisualStyleBackColor = True
        '
        'tb_Abnahmeort
        '
        Me.tb_Abnahmeort.Location = New System.Drawing.Point(42, 192)
        Me.tb_Abnahmeort.Name = "tb_Abnahmeort"
        Me.tb_Abnahmeort.Size = New System.Drawing.Size(241, 26)
        Me.tb_Abnahmeort.TabIndex = 1
        Me.tb_Abnahmeort.TabStop = False
        '
        'lst_Abnahmeorte_Einstellungen
        '
        Me.lst_Abnahmeorte_Einstellungen.FormattingEnabled = True
        Me.lst_Abnahmeorte_Einstellungen.ItemHeight = 20
        Me.lst_Abnahmeorte_Einstellungen.Location = New System.Drawing.Point(36, 25)
        Me.lst_Abnahmeorte_Einstellungen.Name = "lst_Abnahmeorte_Einstellungen"
        Me.lst_Abnahmeorte_Einstellungen.Size = New System.Drawing.Size(241, 104)
        Me.lst_Abnahmeorte_Einstellungen.TabIndex = 0
        '
        'chk_Abz_auch_für_Jugendliche_bearbeitbar
        '
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.AutoSize = True
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.Location = New System.Drawing.Point(9, 174)
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.Name = "chk_Abz_auch_für_Jugendliche_bearbeitbar"
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.Size = New System.Drawing.Size(346, 19)
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.TabIndex = 143
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.TabStop = False
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.Text = "Abzeichen auch für Jugendliche (12+) bearbeitbar"
        Me.chk_Abz_auch_für_Jugendliche_bearbeitbar.UseVisualStyleBackColor = True
        '
        'chk_StartNr_Nummer_drucken
        '
        Me.chk_StartNr_Nummer_drucken.Location = New System.Drawing.Point(368, 455)
        Me.chk_StartNr_Nummer_drucken.Name = "chk_StartNr_Nummer_drucken"
        Me.chk_StartNr_Nummer_drucken.Size = New System.Drawing.Size(252, 40)
        Me.chk_StartNr_Nummer_drucken.TabIndex = 149
        Me.chk_StartNr_Nummer_drucken.TabStop = False
        Me.chk_StartNr_Nummer_drucken.Text = "auf eine Startnummer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auch die Nummer selbst drucken"
        Me.chk_StartNr_Nummer_drucken.UseVisualStyleBackColor = True
        '
        'chk_nur_Namen_drucken
        '
        Me.chk_nur_Namen_drucken.AutoSize = True
        Me.chk_nur_Namen_drucken.Location = New System.Drawing.Point(368, 411)
        Me.chk_nur_Namen_drucken.Name = "chk_nur_Namen_drucken"
        Me.chk_nur_Namen_drucken.Size = New System.Drawing.Size(205, 34)
        Me.chk_nur_Namen_drucken.TabIndex = 162
        Me.chk_nur_Namen_drucken.Text = "in Ergebnislisten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nur Name und Alter drucken"
        Me.chk_nur_Namen_drucken.UseVisualStyleBackColor = True
        '
        'grp_Preise_DOSB
        '
        Me.grp_Preise_DOSB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_Preise_DOSB.Controls.Add(Me.lbl_Jugend)
        Me.grp_Preise_DOSB.Controls.Add(Me.lbl_Bandschnalle_bicolor)
        Me.grp_Preise_DOSB.Controls.Add(Me.lbl_Bandschnalle)
        Me.grp_Preise_DOSB.Controls.Add(Me.lbl_Abzeichen_bicolor)
        Me.grp_Preise_DOSB.Controls.Add(Me.lbl_Abzeichen)
        Me.grp_Preise_DOSB.Controls.Add(Me.lbl_Urkunde)
        Me.grp_Preise_DOSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Preise_DOSB.Location = New System.Drawing.Point(195, 321)
        Me.grp_Preise_DOSB.Name = "grp_Preise_DOSB"
        Me.grp_Preise_DOSB.Size = New System.Drawing.Size(160, 183)
        Me.grp_Preise_DOSB.TabIndex = 163
        Me.grp_Preise_DOSB.TabStop = False
        Me.grp_Preise_DOSB.Text = "Preise DOSB ab 2024"
        '
        'lbl_Jugend
        '
        Me.lbl_Jugend.AutoSize = True
        Me.lbl_Jugend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Jugend.Location = New System.Drawing.Point(6, 142)
        Me.lbl_Jugend.Name = "lbl_Jugend"
        Me.lbl_Jugend.Size = New System.Drawing.Size(116, 13)
        Me.lbl_Jugend.TabIndex = 24
        Me.lbl_Jugend.Text = "Jugend Urk. + Abz."
        Me.lbl_Jugend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Bandschnalle_bicolor
        '
        Me.lbl_Bandschnalle_bicolor.AutoSize = True
        Me.lbl_Bandschnalle_bicolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Bandschnalle_bicolor.Location = New System.Drawing.Point(6, 118)
        Me.lbl_Bandschnalle_bicolor.Name = "lbl_Bandschnalle_bicolor"
        Me.lbl_Bandschnalle_bicolor.Size = New System.Drawing.Size(125, 13)
        Me.lbl_Bandschnalle_bicolor.TabIndex = 23
        Me.lbl_Bandschnalle_bicolor.Text = "Bandschnalle bicolor"
        Me.lbl_Bandschnalle_bicolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Bandschnalle
        '
        Me.lbl_Bandschnalle.AutoSize = True
        Me.lbl_Bandschnalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Bandschnalle.Location = New System.Drawing.Point(6, 92)
        Me.lbl_Bandschnalle.Name = "lbl_Bandschnalle"
        Me.lbl_Bandschnalle.Size = New System.Drawing.Size(83, 13)
        Me.lbl_Bandschnalle.TabIndex = 22
        Me.lbl_Bandschnalle.Text = "Bandschnalle"
        Me.lbl_Bandschnalle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Abzeichen_bicolor
        '
        Me.lbl_Abzeichen_bicolor.AutoSize = True
        Me.lbl_Abzeichen_bicolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abzeichen_bicolor.Location = New System.Drawing.Point(6, 65)
        Me.lbl_Abzeichen_bicolor.Name = "lbl_Abzeichen_bicolor"
        Me.lbl_Abzeichen_bicolor.Size = New System.Drawing.Size(108, 13)
        Me.lbl_Abzeichen_bicolor.TabIndex = 21
        Me.lbl_Abzeichen_bicolor.Text = "Abzeichen bicolor"
        Me.lbl_Abzeichen_bicolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Abzeichen
        '
        Me.lbl_Abzeichen.AutoSize = True
        Me.lbl_Abzeichen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abzeichen.Location = New System.Drawing.Point(6, 41)
        Me.lbl_Abzeichen.Name = "lbl_Abzeichen"
        Me.lbl_Abzeichen.Size = New System.Drawing.Size(66, 13)
        Me.lbl_Abzeichen.TabIndex = 20
        Me.lbl_Abzeichen.Text = "Abzeichen"
        Me.lbl_Abzeichen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Urkunde
        '
        Me.lbl_Urkunde.AutoSize = True
        Me.lbl_Urkunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Urkunde.Location = New System.Drawing.Point(6, 20)
        Me.lbl_Urkunde.Name = "lbl_Urkunde"
        Me.lbl_Urkunde.Size = New System.Drawing.Size(55, 13)
        Me.lbl_Urkunde.TabIndex = 19
        Me.lbl_Urkunde.Text = "Urkunde"
        Me.lbl_Urkunde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chk_mit_gesperrten_DS)
        Me.TabPage3.Controls.Add(Me.lbl_NO_PlusVersion)
        Me.TabPage3.Controls.Add(Me.grp_PLUSOrg_bearbeiten)
        Me.TabPage3.Controls.Add(Me.chk_TeilnehmerUrkunde_ohne_werte)
        Me.TabPage3.Controls.Add(Me.chk_Sportfest)
        Me.TabPage3.Controls.Add(Me.lbl_Info)
        Me.TabPage3.Controls.Add(Me.lbl_PLUS_Status)
        Me.TabPage3.Controls.Add(Me.lst_PLUS_byOrgForm)
        Me.TabPage3.Controls.Add(Me.btn_neueingabe_abbrechen)
        Me.TabPage3.Controls.Add(Me.lbl_Hilfe_Plusversion)
        Me.TabPage3.Controls.Add(Me.btn_Speichern)
        Me.TabPage3.Controls.Add(Me.DaGr_PLUS_Vereine)
        Me.TabPage3.Controls.Add(Me.grp_PLUS_Eingabefelder)
        Me.TabPage3.Controls.Add(Me.btn_NeuerDatensatz)
        Me.TabPage3.Controls.Add(Me.btn_PLUS_DatensatzLöschen)
        Me.TabPage3.Controls.Add(Me.btn_PLUS_Intialisieren)
        Me.TabPage3.Controls.Add(Me.btn_Drucke)
        Me.TabPage3.Controls.Add(Me.btn_Adresse_setzen)
        Me.TabPage3.Location = New System.Drawing.Point(4, 27)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1271, 638)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "PLUS-Version"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chk_mit_gesperrten_DS
        '
        Me.chk_mit_gesperrten_DS.AutoSize = True
        Me.chk_mit_gesperrten_DS.Checked = True
        Me.chk_mit_gesperrten_DS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_mit_gesperrten_DS.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_mit_gesperrten_DS.Location = New System.Drawing.Point(951, 124)
        Me.chk_mit_gesperrten_DS.Name = "chk_mit_gesperrten_DS"
        Me.chk_mit_gesperrten_DS.Size = New System.Drawing.Size(281, 22)
        Me.chk_mit_gesperrten_DS.TabIndex = 84
        Me.chk_mit_gesperrten_DS.Text = "Tabelle mit gesperrten Datensätze"
        Me.chk_mit_gesperrten_DS.UseVisualStyleBackColor = True
        '
        'lbl_NO_PlusVersion
        '
        Me.lbl_NO_PlusVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_NO_PlusVersion.Font = New System.Drawing.Font("Arial Rounded MT Bold", 36.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NO_PlusVersion.Location = New System.Drawing.Point(1187, 8)
        Me.lbl_NO_PlusVersion.Name = "lbl_NO_PlusVersion"
        Me.lbl_NO_PlusVersion.Size = New System.Drawing.Size(78, 67)
        Me.lbl_NO_PlusVersion.TabIndex = 29
        Me.lbl_NO_PlusVersion.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dies ist keine PLUS-Version" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Einstellungen nicht ver" &
    "fügbar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_NO_PlusVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grp_PLUSOrg_bearbeiten
        '
        Me.grp_PLUSOrg_bearbeiten.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_PLUSOrg_bearbeiten.Controls.Add(Me.btn_Plus_bearbeiten_Org_DS_umbennen)
        Me.grp_PLUSOrg_bearbeiten.Controls.Add(Me.btn_Plus_bearbeiten_Org_DS_löschen)
        Me.grp_PLUSOrg_bearbeiten.Controls.Add(Me.btn_Plus_bearbeiten_Org_alles_löschen)
        Me.grp_PLUSOrg_bearbeiten.Controls.Add(Me.btn_PLUS_bearbeiten_cancel)
        Me.grp_PLUSOrg_bearbeiten.Location = New System.Drawing.Point(134, 264)
        Me.grp_PLUSOrg_bearbeiten.Name = "grp_PLUSOrg_bearbeiten"
        Me.grp_PLUSOrg_bearbeiten.Size = New System.Drawing.Size(265, 36)
        Me.grp_PLUSOrg_bearbeiten.TabIndex = 81
        Me.grp_PLUSOrg_bearbeiten.TabStop = False
        Me.grp_PLUSOrg_bearbeiten.Text = "PLUS Organisation bearbeiten"
        Me.grp_PLUSOrg_bearbeiten.Visible = False
        '
        'btn_Plus_bearbeiten_Org_DS_umbennen
        '
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Location = New System.Drawing.Point(14, 152)
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Name = "btn_Plus_bearbeiten_Org_DS_umbennen"
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Size = New System.Drawing.Size(246, 60)
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.TabIndex = 67
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.TabStop = False
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.Text = "Datensätze der Organisation auf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """ohne Zuordnung""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "setzen"
        Me.btn_Plus_bearbeiten_Org_DS_umbennen.UseVisualStyleBackColor = False
        '
        'btn_Plus_bearbeiten_Org_DS_löschen
        '
        Me.btn_Plus_bearbeiten_Org_DS_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Plus_bearbeiten_Org_DS_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Plus_bearbeiten_Org_DS_löschen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Location = New System.Drawing.Point(14, 88)
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Name = "btn_Plus_bearbeiten_Org_DS_löschen"
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Size = New System.Drawing.Size(246, 50)
        Me.btn_Plus_bearbeiten_Org_DS_löschen.TabIndex = 66
        Me.btn_Plus_bearbeiten_Org_DS_löschen.TabStop = False
        Me.btn_Plus_bearbeiten_Org_DS_löschen.Text = "Datensätze der Organisation löschen"
        Me.btn_Plus_bearbeiten_Org_DS_löschen.UseVisualStyleBackColor = False
        '
        'btn_Plus_bearbeiten_Org_alles_löschen
        '
        Me.btn_Plus_bearbeiten_Org_alles_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Plus_bearbeiten_Org_alles_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Plus_bearbeiten_Org_alles_löschen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Location = New System.Drawing.Point(14, 37)
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Name = "btn_Plus_bearbeiten_Org_alles_löschen"
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Size = New System.Drawing.Size(246, 27)
        Me.btn_Plus_bearbeiten_Org_alles_löschen.TabIndex = 65
        Me.btn_Plus_bearbeiten_Org_alles_löschen.TabStop = False
        Me.btn_Plus_bearbeiten_Org_alles_löschen.Text = "Organisation komplett löschen"
        Me.btn_Plus_bearbeiten_Org_alles_löschen.UseVisualStyleBackColor = False
        '
        'btn_PLUS_bearbeiten_cancel
        '
        Me.btn_PLUS_bearbeiten_cancel.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_PLUS_bearbeiten_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_PLUS_bearbeiten_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PLUS_bearbeiten_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PLUS_bearbeiten_cancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_PLUS_bearbeiten_cancel.Location = New System.Drawing.Point(76, 231)
        Me.btn_PLUS_bearbeiten_cancel.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_PLUS_bearbeiten_cancel.Name = "btn_PLUS_bearbeiten_cancel"
        Me.btn_PLUS_bearbeiten_cancel.Size = New System.Drawing.Size(96, 27)
        Me.btn_PLUS_bearbeiten_cancel.TabIndex = 64
        Me.btn_PLUS_bearbeiten_cancel.TabStop = False
        Me.btn_PLUS_bearbeiten_cancel.Text = "abbrechen"
        Me.btn_PLUS_bearbeiten_cancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_PLUS_bearbeiten_cancel.UseVisualStyleBackColor = False
        '
        'chk_TeilnehmerUrkunde_ohne_werte
        '
        Me.chk_TeilnehmerUrkunde_ohne_werte.AutoSize = True
        Me.chk_TeilnehmerUrkunde_ohne_werte.Location = New System.Drawing.Point(951, 43)
        Me.chk_TeilnehmerUrkunde_ohne_werte.Name = "chk_TeilnehmerUrkunde_ohne_werte"
        Me.chk_TeilnehmerUrkunde_ohne_werte.Size = New System.Drawing.Size(187, 40)
        Me.chk_TeilnehmerUrkunde_ohne_werte.TabIndex = 80
        Me.chk_TeilnehmerUrkunde_ohne_werte.Text = "Teilnehmer Urkunde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sporti A4 ohne Werte"
        Me.chk_TeilnehmerUrkunde_ohne_werte.UseVisualStyleBackColor = True
        '
        'chk_Sportfest
        '
        Me.chk_Sportfest.AutoSize = True
        Me.chk_Sportfest.Location = New System.Drawing.Point(951, 84)
        Me.chk_Sportfest.Name = "chk_Sportfest"
        Me.chk_Sportfest.Size = New System.Drawing.Size(96, 40)
        Me.chk_Sportfest.TabIndex = 79
        Me.chk_Sportfest.Text = "Modus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sportfest"
        Me.chk_Sportfest.UseVisualStyleBackColor = True
        Me.chk_Sportfest.Visible = False
        '
        'lbl_Info
        '
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info.Location = New System.Drawing.Point(958, 129)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(0, 16)
        Me.lbl_Info.TabIndex = 78
        Me.lbl_Info.Visible = False
        '
        'lbl_PLUS_Status
        '
        Me.lbl_PLUS_Status.AutoSize = True
        Me.lbl_PLUS_Status.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PLUS_Status.Location = New System.Drawing.Point(7, 7)
        Me.lbl_PLUS_Status.Name = "lbl_PLUS_Status"
        Me.lbl_PLUS_Status.Size = New System.Drawing.Size(47, 16)
        Me.lbl_PLUS_Status.TabIndex = 76
        Me.lbl_PLUS_Status.Text = "Status"
        '
        'lst_PLUS_byOrgForm
        '
        Me.lst_PLUS_byOrgForm.BackColor = System.Drawing.Color.PeachPuff
        Me.lst_PLUS_byOrgForm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_PLUS_byOrgForm.FormattingEnabled = True
        Me.lst_PLUS_byOrgForm.ItemHeight = 15
        Me.lst_PLUS_byOrgForm.Location = New System.Drawing.Point(1171, 156)
        Me.lst_PLUS_byOrgForm.Name = "lst_PLUS_byOrgForm"
        Me.lst_PLUS_byOrgForm.Size = New System.Drawing.Size(78, 19)
        Me.lst_PLUS_byOrgForm.TabIndex = 75
        Me.lst_PLUS_byOrgForm.Visible = False
        '
        'btn_neueingabe_abbrechen
        '
        Me.btn_neueingabe_abbrechen.BackColor = System.Drawing.Color.RosyBrown
        Me.btn_neueingabe_abbrechen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_neueingabe_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_neueingabe_abbrechen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_neueingabe_abbrechen.Image = CType(resources.GetObject("btn_neueingabe_abbrechen.Image"), System.Drawing.Image)
        Me.btn_neueingabe_abbrechen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_neueingabe_abbrechen.Location = New System.Drawing.Point(10, 172)
        Me.btn_neueingabe_abbrechen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_neueingabe_abbrechen.Name = "btn_neueingabe_abbrechen"
        Me.btn_neueingabe_abbrechen.Size = New System.Drawing.Size(67, 51)
        Me.btn_neueingabe_abbrechen.TabIndex = 72
        Me.btn_neueingabe_abbrechen.TabStop = False
        Me.btn_neueingabe_abbrechen.Text = "Neu-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eingabe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "abbrechen"
        Me.btn_neueingabe_abbrechen.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn_neueingabe_abbrechen.UseVisualStyleBackColor = False
        Me.btn_neueingabe_abbrechen.Visible = False
        '
        'lbl_Hilfe_Plusversion
        '
        Me.lbl_Hilfe_Plusversion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Hilfe_Plusversion.Image = My.Resources.Resources.Info48
        Me.lbl_Hilfe_Plusversion.Location = New System.Drawing.Point(945, 8)
        Me.lbl_Hilfe_Plusversion.Name = "lbl_Hilfe_Plusversion"
        Me.lbl_Hilfe_Plusversion.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Hilfe_Plusversion.TabIndex = 71
        '
        'btn_Speichern
        '
        Me.btn_Speichern.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Speichern.Enabled = False
        Me.btn_Speichern.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Speichern.Image = CType(resources.GetObject("btn_Speichern.Image"), System.Drawing.Image)
        Me.btn_Speichern.Location = New System.Drawing.Point(10, 115)
        Me.btn_Speichern.Name = "btn_Speichern"
        Me.btn_Speichern.Size = New System.Drawing.Size(96, 77)
        Me.btn_Speichern.TabIndex = 0
        Me.btn_Speichern.TabStop = False
        Me.btn_Speichern.Text = "speichern"
        Me.btn_Speichern.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Speichern.UseVisualStyleBackColor = False
        '
        'DaGr_PLUS_Vereine
        '
        Me.DaGr_PLUS_Vereine.AllowUserToAddRows = False
        Me.DaGr_PLUS_Vereine.AllowUserToDeleteRows = False
        Me.DaGr_PLUS_Vereine.ColumnHeadersHeight = 40
        Me.DaGr_PLUS_Vereine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_PLUS_Vereine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nr, Me.xVNr, Me.xDOSB, Me.xbyOrgForm, Me.xanzahl, Me.xName, Me.xAbkz, Me.xBemerkung, Me.xOK, Me.xadresse, Me.xurk, Me.xSportwerte, Me.xDSA, Me.xMK, Me.xKiLa, Me.xSpielfest})
        Me.DaGr_PLUS_Vereine.Location = New System.Drawing.Point(134, 154)
        Me.DaGr_PLUS_Vereine.Name = "DaGr_PLUS_Vereine"
        Me.DaGr_PLUS_Vereine.ReadOnly = True
        Me.DaGr_PLUS_Vereine.RowHeadersWidth = 51
        Me.DaGr_PLUS_Vereine.Size = New System.Drawing.Size(1019, 89)
        Me.DaGr_PLUS_Vereine.TabIndex = 45
        Me.DaGr_PLUS_Vereine.TabStop = False
        '
        'Nr
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nr.DefaultCellStyle = DataGridViewCellStyle11
        Me.Nr.HeaderText = "Nr."
        Me.Nr.MinimumWidth = 6
        Me.Nr.Name = "Nr"
        Me.Nr.ReadOnly = True
        Me.Nr.Width = 30
        '
        'xVNr
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xVNr.DefaultCellStyle = DataGridViewCellStyle12
        Me.xVNr.HeaderText = "Vereins Nr"
        Me.xVNr.MaxInputLength = 15
        Me.xVNr.MinimumWidth = 6
        Me.xVNr.Name = "xVNr"
        Me.xVNr.ReadOnly = True
        Me.xVNr.Width = 55
        '
        'xDOSB
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xDOSB.DefaultCellStyle = DataGridViewCellStyle13
        Me.xDOSB.HeaderText = "DOSB ID"
        Me.xDOSB.MinimumWidth = 6
        Me.xDOSB.Name = "xDOSB"
        Me.xDOSB.ReadOnly = True
        Me.xDOSB.Width = 55
        '
        'xbyOrgForm
        '
        Me.xbyOrgForm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xbyOrgForm.DefaultCellStyle = DataGridViewCellStyle14
        Me.xbyOrgForm.HeaderText = "Org.Form"
        Me.xbyOrgForm.MinimumWidth = 6
        Me.xbyOrgForm.Name = "xbyOrgForm"
        Me.xbyOrgForm.ReadOnly = True
        Me.xbyOrgForm.Width = 104
        '
        'xanzahl
        '
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xanzahl.DefaultCellStyle = DataGridViewCellStyle15
        Me.xanzahl.FillWeight = 50.0!
        Me.xanzahl.HeaderText = "Anzahl"
        Me.xanzahl.MinimumWidth = 6
        Me.xanzahl.Name = "xanzahl"
        Me.xanzahl.ReadOnly = True
        Me.xanzahl.Width = 50
        '
        'xName
        '
        Me.xName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xName.DefaultCellStyle = DataGridViewCellStyle16
        Me.xName.HeaderText = "Organisation Name"
        Me.xName.MaxInputLength = 50
        Me.xName.MinimumWidth = 6
        Me.xName.Name = "xName"
        Me.xName.ReadOnly = True
        Me.xName.Width = 178
        '
        'xAbkz
        '
        Me.xAbkz.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xAbkz.DefaultCellStyle = DataGridViewCellStyle17
        Me.xAbkz.HeaderText = "Ab- kürzung"
        Me.xAbkz.MinimumWidth = 6
        Me.xAbkz.Name = "xAbkz"
        Me.xAbkz.ReadOnly = True
        Me.xAbkz.Width = 70
        '
        'xBemerkung
        '
        Me.xBemerkung.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xBemerkung.DefaultCellStyle = DataGridViewCellStyle18
        Me.xBemerkung.HeaderText = "Bemerkung"
        Me.xBemerkung.MinimumWidth = 6
        Me.xBemerkung.Name = "xBemerkung"
        Me.xBemerkung.ReadOnly = True
        Me.xBemerkung.Width = 120
        '
        'xOK
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.NullValue = False
        Me.xOK.DefaultCellStyle = DataGridViewCellStyle19
        Me.xOK.HeaderText = "ok"
        Me.xOK.MinimumWidth = 6
        Me.xOK.Name = "xOK"
        Me.xOK.ReadOnly = True
        Me.xOK.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xOK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xOK.Width = 25
        '
        'xadresse
        '
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xadresse.DefaultCellStyle = DataGridViewCellStyle20
        Me.xadresse.HeaderText = "Adresse"
        Me.xadresse.MinimumWidth = 6
        Me.xadresse.Name = "xadresse"
        Me.xadresse.ReadOnly = True
        Me.xadresse.Width = 150
        '
        'xurk
        '
        Me.xurk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xurk.DefaultCellStyle = DataGridViewCellStyle21
        Me.xurk.HeaderText = "Urk."
        Me.xurk.MinimumWidth = 6
        Me.xurk.Name = "xurk"
        Me.xurk.ReadOnly = True
        Me.xurk.Width = 40
        '
        'xSportwerte
        '
        Me.xSportwerte.HeaderText = "Sport- werte"
        Me.xSportwerte.Name = "xSportwerte"
        Me.xSportwerte.ReadOnly = True
        Me.xSportwerte.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xSportwerte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xSportwerte.Width = 50
        '
        'xDSA
        '
        Me.xDSA.HeaderText = "DSA"
        Me.xDSA.Name = "xDSA"
        Me.xDSA.ReadOnly = True
        Me.xDSA.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xDSA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xDSA.Width = 50
        '
        'xMK
        '
        Me.xMK.HeaderText = "MK"
        Me.xMK.Name = "xMK"
        Me.xMK.ReadOnly = True
        Me.xMK.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xMK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xMK.Width = 50
        '
        'xKiLa
        '
        Me.xKiLa.HeaderText = "KiLa"
        Me.xKiLa.Name = "xKiLa"
        Me.xKiLa.ReadOnly = True
        Me.xKiLa.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xKiLa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xKiLa.Width = 50
        '
        'xSpielfest
        '
        Me.xSpielfest.HeaderText = "Spiel"
        Me.xSpielfest.Name = "xSpielfest"
        Me.xSpielfest.ReadOnly = True
        Me.xSpielfest.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xSpielfest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xSpielfest.Width = 50
        '
        'grp_PLUS_Eingabefelder
        '
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.lbl_Summe)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label33)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.tb_PLUS_OrgAbkz)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.ProgBar)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.grp_Funktionen)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.lbl_PLUS_byOrgForm)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.tb_PLUS_Adresse)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label12)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label11)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.tb_PLUS_Bemerkung)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label10)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label9)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.tb_PLUS_OrgName)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.tb_PLUS_DOSB_ID)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label8)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.tb_PLUS_OrgNummer)
        Me.grp_PLUS_Eingabefelder.Controls.Add(Me.Label6)
        Me.grp_PLUS_Eingabefelder.Enabled = False
        Me.grp_PLUS_Eingabefelder.Location = New System.Drawing.Point(114, 8)
        Me.grp_PLUS_Eingabefelder.Name = "grp_PLUS_Eingabefelder"
        Me.grp_PLUS_Eingabefelder.Size = New System.Drawing.Size(825, 148)
        Me.grp_PLUS_Eingabefelder.TabIndex = 62
        Me.grp_PLUS_Eingabefelder.TabStop = False
        '
        'lbl_Summe
        '
        Me.lbl_Summe.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Summe.Location = New System.Drawing.Point(186, 124)
        Me.lbl_Summe.Name = "lbl_Summe"
        Me.lbl_Summe.Size = New System.Drawing.Size(123, 16)
        Me.lbl_Summe.TabIndex = 131
        Me.lbl_Summe.Text = "0"
        Me.lbl_Summe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(397, 39)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 16)
        Me.Label33.TabIndex = 130
        Me.Label33.Text = "Org. Abkz."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_PLUS_OrgAbkz
        '
        Me.tb_PLUS_OrgAbkz.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PLUS_OrgAbkz.Location = New System.Drawing.Point(474, 35)
        Me.tb_PLUS_OrgAbkz.MaxLength = 4
        Me.tb_PLUS_OrgAbkz.Name = "tb_PLUS_OrgAbkz"
        Me.tb_PLUS_OrgAbkz.Size = New System.Drawing.Size(63, 26)
        Me.tb_PLUS_OrgAbkz.TabIndex = 67
        '
        'ProgBar
        '
        Me.ProgBar.Location = New System.Drawing.Point(363, 132)
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(444, 10)
        Me.ProgBar.TabIndex = 128
        Me.ProgBar.Visible = False
        '
        'grp_Funktionen
        '
        Me.grp_Funktionen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Funktionen.Controls.Add(Me.btn_Datenintegration)
        Me.grp_Funktionen.Controls.Add(Me.btn_Erstbefüllung)
        Me.grp_Funktionen.Controls.Add(Me.btn_Urkundendatei_erstellen)
        Me.grp_Funktionen.Location = New System.Drawing.Point(6, 65)
        Me.grp_Funktionen.Name = "grp_Funktionen"
        Me.grp_Funktionen.Size = New System.Drawing.Size(351, 56)
        Me.grp_Funktionen.TabIndex = 76
        Me.grp_Funktionen.TabStop = False
        '
        'btn_Datenintegration
        '
        Me.btn_Datenintegration.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Datenintegration.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Datenintegration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Datenintegration.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Datenintegration.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Datenintegration.Location = New System.Drawing.Point(237, 6)
        Me.btn_Datenintegration.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Datenintegration.Name = "btn_Datenintegration"
        Me.btn_Datenintegration.Size = New System.Drawing.Size(114, 45)
        Me.btn_Datenintegration.TabIndex = 80
        Me.btn_Datenintegration.TabStop = False
        Me.btn_Datenintegration.Text = "Schülerdatei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "einlesen"
        Me.btn_Datenintegration.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Datenintegration.UseVisualStyleBackColor = False
        '
        'btn_Erstbefüllung
        '
        Me.btn_Erstbefüllung.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Erstbefüllung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Erstbefüllung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Erstbefüllung.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Erstbefüllung.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Erstbefüllung.Location = New System.Drawing.Point(4, 6)
        Me.btn_Erstbefüllung.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Erstbefüllung.Name = "btn_Erstbefüllung"
        Me.btn_Erstbefüllung.Size = New System.Drawing.Size(105, 42)
        Me.btn_Erstbefüllung.TabIndex = 79
        Me.btn_Erstbefüllung.TabStop = False
        Me.btn_Erstbefüllung.Text = "Erstbefüllung"
        Me.btn_Erstbefüllung.UseVisualStyleBackColor = False
        Me.btn_Erstbefüllung.Visible = False
        '
        'btn_Urkundendatei_erstellen
        '
        Me.btn_Urkundendatei_erstellen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Urkundendatei_erstellen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Urkundendatei_erstellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Urkundendatei_erstellen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Urkundendatei_erstellen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Urkundendatei_erstellen.Location = New System.Drawing.Point(115, 6)
        Me.btn_Urkundendatei_erstellen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Urkundendatei_erstellen.Name = "btn_Urkundendatei_erstellen"
        Me.btn_Urkundendatei_erstellen.Size = New System.Drawing.Size(114, 42)
        Me.btn_Urkundendatei_erstellen.TabIndex = 76
        Me.btn_Urkundendatei_erstellen.TabStop = False
        Me.btn_Urkundendatei_erstellen.Text = "Urkundendatei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erstellen"
        Me.btn_Urkundendatei_erstellen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Urkundendatei_erstellen.UseVisualStyleBackColor = False
        '
        'lbl_PLUS_byOrgForm
        '
        Me.lbl_PLUS_byOrgForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PLUS_byOrgForm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PLUS_byOrgForm.Location = New System.Drawing.Point(475, 111)
        Me.lbl_PLUS_byOrgForm.Name = "lbl_PLUS_byOrgForm"
        Me.lbl_PLUS_byOrgForm.Size = New System.Drawing.Size(150, 18)
        Me.lbl_PLUS_byOrgForm.TabIndex = 70
        Me.lbl_PLUS_byOrgForm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_PLUS_Adresse
        '
        Me.tb_PLUS_Adresse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PLUS_Adresse.Location = New System.Drawing.Point(476, 60)
        Me.tb_PLUS_Adresse.Name = "tb_PLUS_Adresse"
        Me.tb_PLUS_Adresse.Size = New System.Drawing.Size(332, 26)
        Me.tb_PLUS_Adresse.TabIndex = 68
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(412, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "PLZ Ort"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(401, 111)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 16)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Org.Form"
        '
        'tb_PLUS_Bemerkung
        '
        Me.tb_PLUS_Bemerkung.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PLUS_Bemerkung.Location = New System.Drawing.Point(476, 82)
        Me.tb_PLUS_Bemerkung.Name = "tb_PLUS_Bemerkung"
        Me.tb_PLUS_Bemerkung.Size = New System.Drawing.Size(332, 26)
        Me.tb_PLUS_Bemerkung.TabIndex = 69
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(392, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 16)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "Bemerkung"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(397, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 16)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Org. Name"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_PLUS_OrgName
        '
        Me.tb_PLUS_OrgName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PLUS_OrgName.Location = New System.Drawing.Point(475, 10)
        Me.tb_PLUS_OrgName.Name = "tb_PLUS_OrgName"
        Me.tb_PLUS_OrgName.Size = New System.Drawing.Size(332, 26)
        Me.tb_PLUS_OrgName.TabIndex = 66
        '
        'tb_PLUS_DOSB_ID
        '
        Me.tb_PLUS_DOSB_ID.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PLUS_DOSB_ID.Location = New System.Drawing.Point(127, 35)
        Me.tb_PLUS_DOSB_ID.Name = "tb_PLUS_DOSB_ID"
        Me.tb_PLUS_DOSB_ID.Size = New System.Drawing.Size(105, 26)
        Me.tb_PLUS_DOSB_ID.TabIndex = 65
        Me.tb_PLUS_DOSB_ID.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(124, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 16)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "DOSB ID"
        '
        'tb_PLUS_OrgNummer
        '
        Me.tb_PLUS_OrgNummer.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_PLUS_OrgNummer.Location = New System.Drawing.Point(10, 35)
        Me.tb_PLUS_OrgNummer.Name = "tb_PLUS_OrgNummer"
        Me.tb_PLUS_OrgNummer.Size = New System.Drawing.Size(105, 26)
        Me.tb_PLUS_OrgNummer.TabIndex = 64
        Me.tb_PLUS_OrgNummer.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Vereins Nr."
        '
        'btn_NeuerDatensatz
        '
        Me.btn_NeuerDatensatz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_NeuerDatensatz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_NeuerDatensatz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_NeuerDatensatz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_NeuerDatensatz.Image = CType(resources.GetObject("btn_NeuerDatensatz.Image"), System.Drawing.Image)
        Me.btn_NeuerDatensatz.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_NeuerDatensatz.Location = New System.Drawing.Point(10, 198)
        Me.btn_NeuerDatensatz.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_NeuerDatensatz.Name = "btn_NeuerDatensatz"
        Me.btn_NeuerDatensatz.Size = New System.Drawing.Size(96, 77)
        Me.btn_NeuerDatensatz.TabIndex = 64
        Me.btn_NeuerDatensatz.TabStop = False
        Me.btn_NeuerDatensatz.Text = "neu"
        Me.btn_NeuerDatensatz.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_NeuerDatensatz.UseVisualStyleBackColor = False
        '
        'btn_PLUS_DatensatzLöschen
        '
        Me.btn_PLUS_DatensatzLöschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_PLUS_DatensatzLöschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_PLUS_DatensatzLöschen.Enabled = False
        Me.btn_PLUS_DatensatzLöschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PLUS_DatensatzLöschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PLUS_DatensatzLöschen.Image = CType(resources.GetObject("btn_PLUS_DatensatzLöschen.Image"), System.Drawing.Image)
        Me.btn_PLUS_DatensatzLöschen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_PLUS_DatensatzLöschen.Location = New System.Drawing.Point(10, 281)
        Me.btn_PLUS_DatensatzLöschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_PLUS_DatensatzLöschen.Name = "btn_PLUS_DatensatzLöschen"
        Me.btn_PLUS_DatensatzLöschen.Size = New System.Drawing.Size(96, 77)
        Me.btn_PLUS_DatensatzLöschen.TabIndex = 63
        Me.btn_PLUS_DatensatzLöschen.TabStop = False
        Me.btn_PLUS_DatensatzLöschen.Text = "löschen"
        Me.btn_PLUS_DatensatzLöschen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_PLUS_DatensatzLöschen.UseVisualStyleBackColor = False
        '
        'btn_PLUS_Intialisieren
        '
        Me.btn_PLUS_Intialisieren.BackColor = System.Drawing.Color.Yellow
        Me.btn_PLUS_Intialisieren.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PLUS_Intialisieren.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_PLUS_Intialisieren.Location = New System.Drawing.Point(12, 447)
        Me.btn_PLUS_Intialisieren.Name = "btn_PLUS_Intialisieren"
        Me.btn_PLUS_Intialisieren.Size = New System.Drawing.Size(96, 77)
        Me.btn_PLUS_Intialisieren.TabIndex = 46
        Me.btn_PLUS_Intialisieren.TabStop = False
        Me.btn_PLUS_Intialisieren.Text = "PLUS Version intialisieren"
        Me.btn_PLUS_Intialisieren.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_PLUS_Intialisieren.UseVisualStyleBackColor = False
        '
        'btn_Drucke
        '
        Me.btn_Drucke.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Drucke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucke.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Drucke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucke.Image = My.Resources.Resources.Drucker48
        Me.btn_Drucke.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Drucke.Location = New System.Drawing.Point(10, 32)
        Me.btn_Drucke.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Drucke.Name = "btn_Drucke"
        Me.btn_Drucke.Size = New System.Drawing.Size(96, 77)
        Me.btn_Drucke.TabIndex = 59
        Me.btn_Drucke.TabStop = False
        Me.btn_Drucke.Text = "Liste drucken"
        Me.btn_Drucke.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Drucke.UseVisualStyleBackColor = False
        '
        'btn_Adresse_setzen
        '
        Me.btn_Adresse_setzen.BackColor = System.Drawing.Color.Yellow
        Me.btn_Adresse_setzen.Enabled = False
        Me.btn_Adresse_setzen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Adresse_setzen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Adresse_setzen.Location = New System.Drawing.Point(10, 364)
        Me.btn_Adresse_setzen.Name = "btn_Adresse_setzen"
        Me.btn_Adresse_setzen.Size = New System.Drawing.Size(96, 77)
        Me.btn_Adresse_setzen.TabIndex = 82
        Me.btn_Adresse_setzen.TabStop = False
        Me.btn_Adresse_setzen.Text = "Adresse zu den Datensätzen setzen"
        Me.btn_Adresse_setzen.UseVisualStyleBackColor = False
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe.Image = My.Resources.Resources.Fragezeichen48
        Me.btn_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe.Location = New System.Drawing.Point(92, 4)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(120, 60)
        Me.btn_Hilfe.TabIndex = 8
        Me.btn_Hilfe.TabStop = False
        Me.btn_Hilfe.Text = "Hilfe anzeigen"
        Me.btn_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe.UseVisualStyleBackColor = False
        '
        'btn_Fernwartung
        '
        Me.btn_Fernwartung.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Fernwartung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Fernwartung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Fernwartung.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Fernwartung.Image = My.Resources.Resources.Fernwartung48x48
        Me.btn_Fernwartung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Fernwartung.Location = New System.Drawing.Point(257, 4)
        Me.btn_Fernwartung.Name = "btn_Fernwartung"
        Me.btn_Fernwartung.Size = New System.Drawing.Size(170, 60)
        Me.btn_Fernwartung.TabIndex = 20
        Me.btn_Fernwartung.TabStop = False
        Me.btn_Fernwartung.Text = "Fernwartung"
        Me.btn_Fernwartung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Fernwartung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Fernwartung.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lbl_Moment_bitte
        '
        Me.lbl_Moment_bitte.AutoSize = True
        Me.lbl_Moment_bitte.BackColor = System.Drawing.Color.Salmon
        Me.lbl_Moment_bitte.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moment_bitte.Location = New System.Drawing.Point(449, 6)
        Me.lbl_Moment_bitte.Name = "lbl_Moment_bitte"
        Me.lbl_Moment_bitte.Size = New System.Drawing.Size(210, 58)
        Me.lbl_Moment_bitte.TabIndex = 79
        Me.lbl_Moment_bitte.Text = "Moment bitte....." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Auswertung läuft"
        Me.lbl_Moment_bitte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Moment_bitte.Visible = False
        '
        'frm_Einstellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1449, 784)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Moment_bitte)
        Me.Controls.Add(Me.btn_Fernwartung)
        Me.Controls.Add(Me.btn_Hilfe)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btn_zurück)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(24, 135)
        Me.Name = "frm_Einstellungen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Einstellungen"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grp_Entwickler.ResumeLayout(False)
        Me.grp_Entwickler.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TrackBarAnzahlSicherungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grp_MK_Einstellungen.ResumeLayout(False)
        Me.grp_MK_Einstellungen.PerformLayout()
        Me.grp_MaxUrkundendruck.ResumeLayout(False)
        Me.grp_MaxUrkundendruck.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grp_Schalter_Disziplinen.ResumeLayout(False)
        Me.grp_Auswahl_Disziplinen.ResumeLayout(False)
        Me.grp_Auswahl_Disziplinen.PerformLayout()
        CType(Me.DaGr_Gruppe4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Gruppe3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Gruppe2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Gruppe1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_BJS_Einstellungen.ResumeLayout(False)
        Me.grp_BJS_Einstellungen.PerformLayout()
        Me.grp_Zeitmessung.ResumeLayout(False)
        Me.grp_Zeitmessung.PerformLayout()
        Me.grp_Familienwertung.ResumeLayout(False)
        Me.grp_Familienwertung.PerformLayout()
        Me.grp_Abnahmeorte.ResumeLayout(False)
        Me.grp_Abnahmeorte.PerformLayout()
        Me.grp_Preise_DOSB.ResumeLayout(False)
        Me.grp_Preise_DOSB.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.grp_PLUSOrg_bearbeiten.ResumeLayout(False)
        CType(Me.DaGr_PLUS_Vereine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_PLUS_Eingabefelder.ResumeLayout(False)
        Me.grp_PLUS_Eingabefelder.PerformLayout()
        Me.grp_Funktionen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
