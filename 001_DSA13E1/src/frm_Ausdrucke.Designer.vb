Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Ausdrucke))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_Schließen = New System.Windows.Forms.Button()
        Me.btn_Bedingungen_drucken = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.grp_Filter = New System.Windows.Forms.GroupBox()
        Me.Grp_Bestenliste_anzeigen = New System.Windows.Forms.GroupBox()
        Me.DaGr_Bestenliste = New System.Windows.Forms.DataGridView()
        Me.xPlatz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xLeistung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xDatensatz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xNachname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xRiege = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGruppe1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGruppe2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKlasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tb_Riege_Bestenliste = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btn_Export_csv = New System.Windows.Forms.Button()
        Me.btn_Hilfe_Bestenliste = New System.Windows.Forms.Button()
        Me.tb_drucken_bis_Platz = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_Reset_Grid_Erwerber = New System.Windows.Forms.Button()
        Me.lbl_Anzahl_DS_im_Grid = New System.Windows.Forms.Label()
        Me.btn_Bestenliste_schließen = New System.Windows.Forms.Button()
        Me.btn_Bestenliste_Drucken = New System.Windows.Forms.Button()
        Me.grp_Bestenliste = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tb_Auswertung_Bestenlisten_bisPLatz = New System.Windows.Forms.TextBox()
        Me.btn_Auswertung_Bestleistungen = New System.Windows.Forms.Button()
        Me.lst_Disziplinen_Bestenliste = New System.Windows.Forms.ListBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rdb_Ordnung_Klassen = New System.Windows.Forms.RadioButton()
        Me.rdb_Ordnung_Riegen = New System.Windows.Forms.RadioButton()
        Me.rdb_Ordnung_Alter = New System.Windows.Forms.RadioButton()
        Me.rdb_Ordnung_StartNr = New System.Windows.Forms.RadioButton()
        Me.rdb_Ordnung_Leistung = New System.Windows.Forms.RadioButton()
        Me.rdb_Ordnung_alpha = New System.Windows.Forms.RadioButton()
        Me.grp_EinstellungenStartlisten = New System.Windows.Forms.GroupBox()
        Me.lbl_Anzahl_Verbessern = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grp_Sammellaufzettel_DSA = New System.Windows.Forms.GroupBox()
        Me.chk_Druckvorschau_Laufzettel = New System.Windows.Forms.CheckBox()
        Me.chk_GruppenPK_als_Laufzettel = New System.Windows.Forms.CheckBox()
        Me.grp_Sammellaufzettel_DIN4 = New System.Windows.Forms.GroupBox()
        Me.rdb_SamLfz_erw_LK = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_SprungWurf = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_Stoss = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_Turnen = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_Laufen = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_Schwimmen = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdb_Sammelliste_ohneUrkunde = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammelliste_AlleErwerber = New System.Windows.Forms.RadioButton()
        Me.grp_Filter_Startlisten = New System.Windows.Forms.GroupBox()
        Me.rdb_SL_alle_Erwerber = New System.Windows.Forms.RadioButton()
        Me.rdb_SL_ohne_Gold = New System.Windows.Forms.RadioButton()
        Me.rdb_SL_ohne_Gruppe = New System.Windows.Forms.RadioButton()
        Me.lbl_Modus = New System.Windows.Forms.Label()
        Me.grp_Sammellaufzettel_BJS = New System.Windows.Forms.GroupBox()
        Me.chk_Druckvorschau_BJS = New System.Windows.Forms.CheckBox()
        Me.rdb_SamLfz_BJS_alle_Disziplinen = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_BJS_Sprung = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_BJS_Kugel = New System.Windows.Forms.RadioButton()
        Me.rdb_SamLfz_BJS_Laufen = New System.Windows.Forms.RadioButton()
        Me.btn_DaGr_Anzeige_reset = New System.Windows.Forms.Button()
        Me.grp_Riegeneinteilung = New System.Windows.Forms.GroupBox()
        Me.rdb_Riege_integrieren = New System.Windows.Forms.RadioButton()
        Me.rdb_neueRiege = New System.Windows.Forms.RadioButton()
        Me.tb_Riege = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grp_Filter_Sparte_Gruppe = New System.Windows.Forms.GroupBox()
        Me.rdb_Filter_Riegen = New System.Windows.Forms.RadioButton()
        Me.rdb_Filter_Gruppe2 = New System.Windows.Forms.RadioButton()
        Me.lbl_Mehrfachauswahl_möglich = New System.Windows.Forms.Label()
        Me.rdb_Filter_Gruppe1 = New System.Windows.Forms.RadioButton()
        Me.rdb_Filter_Sparten = New System.Windows.Forms.RadioButton()
        Me.grp_Behinderten = New System.Windows.Forms.GroupBox()
        Me.rdb_behinderteDS = New System.Windows.Forms.RadioButton()
        Me.rdb_nicht_behinderteDS = New System.Windows.Forms.RadioButton()
        Me.rdb_alle_DS = New System.Windows.Forms.RadioButton()
        Me.DaGr_Anzeige = New System.Windows.Forms.DataGridView()
        Me.Gesamtzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Anzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vereine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp_AKs = New System.Windows.Forms.GroupBox()
        Me.chk_AK25 = New System.Windows.Forms.CheckBox()
        Me.chk_AK24 = New System.Windows.Forms.CheckBox()
        Me.chk_AK23 = New System.Windows.Forms.CheckBox()
        Me.lbl_Anzahl = New System.Windows.Forms.Label()
        Me.chk_AK22 = New System.Windows.Forms.CheckBox()
        Me.chk_AK21 = New System.Windows.Forms.CheckBox()
        Me.chk_AK20 = New System.Windows.Forms.CheckBox()
        Me.chk_AK19 = New System.Windows.Forms.CheckBox()
        Me.chk_AK18 = New System.Windows.Forms.CheckBox()
        Me.chk_AK17 = New System.Windows.Forms.CheckBox()
        Me.chk_AK16 = New System.Windows.Forms.CheckBox()
        Me.chk_AK15 = New System.Windows.Forms.CheckBox()
        Me.chk_AK14 = New System.Windows.Forms.CheckBox()
        Me.chk_AK13 = New System.Windows.Forms.CheckBox()
        Me.chk_AK12 = New System.Windows.Forms.CheckBox()
        Me.chk_AK11 = New System.Windows.Forms.CheckBox()
        Me.chk_AK10 = New System.Windows.Forms.CheckBox()
        Me.chk_AK9 = New System.Windows.Forms.CheckBox()
        Me.chk_AK8 = New System.Windows.Forms.CheckBox()
        Me.chk_AK7 = New System.Windows.Forms.CheckBox()
        Me.chk_AK6 = New System.Windows.Forms.CheckBox()
        Me.chk_AK5 = New System.Windows.Forms.CheckBox()
        Me.chk_AK4 = New System.Windows.Forms.CheckBox()
        Me.chk_AK3 = New System.Windows.Forms.CheckBox()
        Me.chk_AK2 = New System.Windows.Forms.CheckBox()
        Me.chk_AK1 = New System.Windows.Forms.CheckBox()
        Me.rdb_alleAKs = New System.Windows.Forms.RadioButton()
        Me.btn_Listenwählen = New System.Windows.Forms.Button()
        Me.grp_Filter_Geschlecht = New System.Windows.Forms.GroupBox()
        Me.rdb_GS_M = New System.Windows.Forms.RadioButton()
        Me.rdb_GS_W = New System.Windows.Forms.RadioButton()
        Me.rdb_GS_alle = New System.Windows.Forms.RadioButton()
        Me.btn_Filter_schließen = New System.Windows.Forms.Button()
        Me.grp_Serie_Datensatz = New System.Windows.Forms.GroupBox()
        Me.rdb_Disziplinen_nächstes_Jahr = New System.Windows.Forms.RadioButton()
        Me.rdb_Disziplinen_akt_Jahr = New System.Windows.Forms.RadioButton()
        Me.grp_Startlisten = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl_Info_aktivierte_Disziplinen = New System.Windows.Forms.Label()
        Me.chk_Analyse_aktive_Disziplinen = New System.Windows.Forms.CheckBox()
        Me.lbl_Moment_bitte = New System.Windows.Forms.Label()
        Me.chk_Startliste_bei_Druckvorschau_erstellen = New System.Windows.Forms.CheckBox()
        Me.lbl_Auswahl = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rdb_SL_Kopie2 = New System.Windows.Forms.RadioButton()
        Me.rdb_SL_Kopie1 = New System.Windows.Forms.RadioButton()
        Me.btn_Hilfe_Startlisten = New System.Windows.Forms.Button()
        Me.btn_Startlisten_markieren = New System.Windows.Forms.Button()
        Me.chk_Kurzstrecke_Laufen_zweimal = New System.Windows.Forms.CheckBox()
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
        Me.lbl_gewählteDisziplin = New System.Windows.Forms.Label()
        Me.btn_Startlisten_Druckvorschau = New System.Windows.Forms.Button()
        Me.btn_Startlisten_Drucken = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdb_50mBahn = New System.Windows.Forms.RadioButton()
        Me.rdb_25mBahn = New System.Windows.Forms.RadioButton()
        Me.lbl_SL_drucken_überschrift = New System.Windows.Forms.Label()
        Me.btn_Schließen_Startlisten = New System.Windows.Forms.Button()
        Me.btn_alleDatensätze = New System.Windows.Forms.Button()
        Me.DaGr_Vereine = New System.Windows.Forms.DataGridView()
        Me.Ver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp_Auswahllisten = New System.Windows.Forms.GroupBox()
        Me.btn_KiLa_Liste = New System.Windows.Forms.Button()
        Me.rdb_LF_erw_LK = New System.Windows.Forms.RadioButton()
        Me.rdb_LF_normal = New System.Windows.Forms.RadioButton()
        Me.lbl_StartNr_Einzug = New System.Windows.Forms.Label()
        Me.grp_Startnummern_drucken = New System.Windows.Forms.GroupBox()
        Me.btn_StartNr_ok = New System.Windows.Forms.Button()
        Me.tb_Startnummer_bis = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tb_Startnummer_von = New System.Windows.Forms.TextBox()
        Me.btn_Serie_Startnummern = New System.Windows.Forms.Button()
        Me.btn_Serie_SN = New System.Windows.Forms.Button()
        Me.chk_Ergebnislisten_mit_Prüferdaten = New System.Windows.Forms.CheckBox()
        Me.chk_Mögliche_Disziplinen_mit_Urkunden = New System.Windows.Forms.CheckBox()
        Me.chk_Duplexdruck = New System.Windows.Forms.CheckBox()
        Me.btn_Serie_Kinder_Wertungskarte = New System.Windows.Forms.Button()
        Me.btn_Riegenliste = New System.Windows.Forms.Button()
        Me.btn_Startnummerliste = New System.Windows.Forms.Button()
        Me.grp_Urkunden_Spezial = New System.Windows.Forms.GroupBox()
        Me.tb_spezial_Datum_Sp_Werte = New System.Windows.Forms.TextBox()
        Me.chk_speziell_Datum_Sportwerte = New System.Windows.Forms.CheckBox()
        Me.btn_Serie_Teilnehmerurkunden = New System.Windows.Forms.Button()
        Me.btn_Serie_Urkunden = New System.Windows.Forms.Button()
        Me.btn_Serie_Datenschutzerklärung = New System.Windows.Forms.Button()
        Me.btn_Serie_MK_prüfkarte = New System.Windows.Forms.Button()
        Me.chk_Unterschrift_Prüfer = New System.Windows.Forms.CheckBox()
        Me.DaGr_Serie = New System.Windows.Forms.DataGridView()
        Me.DSaa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nachnamen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_alle_gemachten_Disziplinen = New System.Windows.Forms.Button()
        Me.btn_möglicheDisziplinen = New System.Windows.Forms.Button()
        Me.btn_Serie_Laufzettel_A4_hoch = New System.Windows.Forms.Button()
        Me.grp_Prüfkarten = New System.Windows.Forms.GroupBox()
        Me.rdb_PK_erstellen = New System.Windows.Forms.RadioButton()
        Me.rdb_PK_Orginal_drucken = New System.Windows.Forms.RadioButton()
        Me.chk_PK_ohne_Tel_und_Mail_drucken = New System.Windows.Forms.CheckBox()
        Me.chk_PK_als_Laufzettel = New System.Windows.Forms.CheckBox()
        Me.btn_Serie_Datensätze = New System.Windows.Forms.Button()
        Me.btn_Serie_Leistungsnachweis = New System.Windows.Forms.Button()
        Me.btn_Serie_Prüfkarten = New System.Windows.Forms.Button()
        Me.btn_Serie_Laufzettel_A4_quer = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_Ergebnisliste = New System.Windows.Forms.Button()
        Me.btn_Schließen_Auswahllisten = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.btn_nurUrkunden = New System.Windows.Forms.Button()
        Me.btn_ohneUrkunde = New System.Windows.Forms.Button()
        Me.btn_Startlisten = New System.Windows.Forms.Button()
        Me.btn_Bestenliste = New System.Windows.Forms.Button()
        Me.DaGr_Namen = New System.Windows.Forms.DataGridView()
        Me.xxDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xNamen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxStartNR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxRiege = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxKlassen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxBehKlasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_Hilfe = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.btn_Laufzettel_Satz_drucken = New System.Windows.Forms.Button()
        Me.btn_Sammellaufzettel = New System.Windows.Forms.Button()
        Me.btn_Bericht_Urkunden = New System.Windows.Forms.Button()
        Me.rdb_Familienmitglieder_alle = New System.Windows.Forms.RadioButton()
        Me.grp_Bedingungen = New System.Windows.Forms.GroupBox()
        Me.btn_BedingungenDrucken_Erw = New System.Windows.Forms.Button()
        Me.btn_BedingungenDrucken_Jugend = New System.Windows.Forms.Button()
        Me.btn_Bedingungen_drucken_schließen = New System.Windows.Forms.Button()
        Me.chk_Druckvorschau = New System.Windows.Forms.CheckBox()
        Me.rdb_Bedingungen_M = New System.Windows.Forms.RadioButton()
        Me.rdb_Bedingungen_W = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl_GesperrteDS = New System.Windows.Forms.Label()
        Me.btn_Bericht_bicolor = New System.Windows.Forms.Button()
        Me.btn_Bericht_Familien = New System.Windows.Forms.Button()
        Me.DaGr_DisziplinDrucken = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xWert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xStartNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.rdb_Familien_mit_Urkunden = New System.Windows.Forms.RadioButton()
        Me.chk_Familienmitglieder_mitUrkunde = New System.Windows.Forms.CheckBox()
        Me.grp_Bedingen_Beh = New System.Windows.Forms.GroupBox()
        Me.rdb_M_K = New System.Windows.Forms.RadioButton()
        Me.rdb_M_J = New System.Windows.Forms.RadioButton()
        Me.rdb_M_I = New System.Windows.Forms.RadioButton()
        Me.rdb_M_HIV = New System.Windows.Forms.RadioButton()
        Me.rdb_M_HIII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_HII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_HI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_GIV = New System.Windows.Forms.RadioButton()
        Me.rdb_M_GIII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_GII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_GI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_FIII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_FII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_FI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_EII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_EI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_DII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_DI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_CII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_CI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_BII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_K = New System.Windows.Forms.RadioButton()
        Me.rdb_W_J = New System.Windows.Forms.RadioButton()
        Me.rdb_W_I = New System.Windows.Forms.RadioButton()
        Me.rdb_W_HIV = New System.Windows.Forms.RadioButton()
        Me.rdb_W_HIII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_HII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_HI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_GIV = New System.Windows.Forms.RadioButton()
        Me.rdb_W_GIII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_GII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_GI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_FIII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_FII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_FI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_EII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_EI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_DII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_DI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_CII = New System.Windows.Forms.RadioButton()
        Me.rdb_W_CI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_BII = New System.Windows.Forms.RadioButton()
        Me.rdb_M_BI = New System.Windows.Forms.RadioButton()
        Me.rdb_W_BI = New System.Windows.Forms.RadioButton()
        Me.rdb_M_A = New System.Windows.Forms.RadioButton()
        Me.rdb_W_A = New System.Windows.Forms.RadioButton()
        Me.btn_Beh_Erw_drucken = New System.Windows.Forms.Button()
        Me.btn_Beh_Jugend_drucken = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdb_SL_Klasse = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rdb_SL_Grp2 = New System.Windows.Forms.RadioButton()
        Me.rdb_SL_Grp1 = New System.Windows.Forms.RadioButton()
        Me.rdb_SL_Sparte = New System.Windows.Forms.RadioButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btn_Prüfdatum = New System.Windows.Forms.Button()
        Me.btn_Prüfdatum_drucken = New System.Windows.Forms.Button()
        Me.grp_Prüfdatum = New System.Windows.Forms.GroupBox()
        Me.DaGr_Prüfdatum = New System.Windows.Forms.DataGridView()
        Me.xPrüfdatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAnzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Prüfdatum_schließen = New System.Windows.Forms.Button()
        Me.grp_Laufzettel_drucken = New System.Windows.Forms.GroupBox()
        Me.chk_nur_erwLK_Drucken = New System.Windows.Forms.CheckBox()
        Me.lst_Laufzettel_AK_W = New System.Windows.Forms.ListBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btn_Blanko_Laufzettel_schließen = New System.Windows.Forms.Button()
        Me.tb_Anzahl_Ausdrucke_Laufzettel = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rdb_Sammellaufzettel_7 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammellaufzettel_6 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammellaufzettel_5 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammellaufzettel_4 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammellaufzettel_3 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammellaufzettel_2 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sammellaufzettel_1 = New System.Windows.Forms.RadioButton()
        Me.rdb_Laufzettel_M = New System.Windows.Forms.RadioButton()
        Me.rdb_Laufzettel_W = New System.Windows.Forms.RadioButton()
        Me.btn_Blanko_Laufzettel_drucken = New System.Windows.Forms.Button()
        Me.btn_Laufzettel_blanko_hoch_drucken = New System.Windows.Forms.Button()
        Me.btn_Laufzettel_Blanko_quer_drucken = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lst_Laufzettel_AK_M = New System.Windows.Forms.ListBox()
        Me.grp_Filter.SuspendLayout()
        Me.Grp_Bestenliste_anzeigen.SuspendLayout()
        CType(Me.DaGr_Bestenliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Bestenliste.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.grp_EinstellungenStartlisten.SuspendLayout()
        Me.grp_Sammellaufzettel_DSA.SuspendLayout()
        Me.grp_Sammellaufzettel_DIN4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grp_Filter_Startlisten.SuspendLayout()
        Me.grp_Sammellaufzettel_BJS.SuspendLayout()
        Me.grp_Riegeneinteilung.SuspendLayout()
        Me.grp_Filter_Sparte_Gruppe.SuspendLayout()
        Me.grp_Behinderten.SuspendLayout()
        CType(Me.DaGr_Anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AKs.SuspendLayout()
        Me.grp_Filter_Geschlecht.SuspendLayout()
        Me.grp_Serie_Datensatz.SuspendLayout()
        Me.grp_Startlisten.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DaGr_Gruppe4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DaGr_Vereine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Auswahllisten.SuspendLayout()
        Me.grp_Startnummern_drucken.SuspendLayout()
        Me.grp_Urkunden_Spezial.SuspendLayout()
        CType(Me.DaGr_Serie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Prüfkarten.SuspendLayout()
        CType(Me.DaGr_Namen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Bedingungen.SuspendLayout()
        CType(Me.DaGr_DisziplinDrucken, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Bedingen_Beh.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grp_Prüfdatum.SuspendLayout()
        CType(Me.DaGr_Prüfdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Laufzettel_drucken.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Schließen
        '
        Me.btn_Schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Schließen.Image = CType(resources.GetObject("btn_Schließen.Image"), System.Drawing.Image)
        Me.btn_Schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Schließen.Location = New System.Drawing.Point(11, 96)
        Me.btn_Schließen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Schließen.Name = "btn_Schließen"
        Me.btn_Schließen.Size = New System.Drawing.Size(151, 64)
        Me.btn_Schließen.TabIndex = 0
        Me.btn_Schließen.Text = "schließen"
        Me.btn_Schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Schließen.UseVisualStyleBackColor = False
        '
        'btn_Bedingungen_drucken
        '
        Me.btn_Bedingungen_drucken.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bedingungen_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bedingungen_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bedingungen_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bedingungen_drucken.Image = CType(resources.GetObject("btn_Bedingungen_drucken.Image"), System.Drawing.Image)
        Me.btn_Bedingungen_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Bedingungen_drucken.Location = New System.Drawing.Point(11, 246)
        Me.btn_Bedingungen_drucken.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bedingungen_drucken.Name = "btn_Bedingungen_drucken"
        Me.btn_Bedingungen_drucken.Size = New System.Drawing.Size(151, 68)
        Me.btn_Bedingungen_drucken.TabIndex = 1
        Me.btn_Bedingungen_drucken.Text = "Bedingungen drucken"
        Me.btn_Bedingungen_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Bedingungen_drucken.UseVisualStyleBackColor = False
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
        'grp_Filter
        '
        Me.grp_Filter.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Filter.Controls.Add(Me.Grp_Bestenliste_anzeigen)
        Me.grp_Filter.Controls.Add(Me.grp_Bestenliste)
        Me.grp_Filter.Controls.Add(Me.GroupBox7)
        Me.grp_Filter.Controls.Add(Me.grp_EinstellungenStartlisten)
        Me.grp_Filter.Controls.Add(Me.lbl_Modus)
        Me.grp_Filter.Controls.Add(Me.grp_Sammellaufzettel_BJS)
        Me.grp_Filter.Controls.Add(Me.btn_DaGr_Anzeige_reset)
        Me.grp_Filter.Controls.Add(Me.grp_Riegeneinteilung)
        Me.grp_Filter.Controls.Add(Me.grp_Filter_Sparte_Gruppe)
        Me.grp_Filter.Controls.Add(Me.grp_Behinderten)
        Me.grp_Filter.Controls.Add(Me.DaGr_Anzeige)
        Me.grp_Filter.Controls.Add(Me.grp_AKs)
        Me.grp_Filter.Controls.Add(Me.btn_Listenwählen)
        Me.grp_Filter.Controls.Add(Me.grp_Filter_Geschlecht)
        Me.grp_Filter.Controls.Add(Me.btn_Filter_schließen)
        Me.grp_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grp_Filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Filter.Location = New System.Drawing.Point(343, 39)
        Me.grp_Filter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Filter.Name = "grp_Filter"
        Me.grp_Filter.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Filter.Size = New System.Drawing.Size(322, 874)
        Me.grp_Filter.TabIndex = 4
        Me.grp_Filter.TabStop = False
        Me.grp_Filter.Text = "Filter"
        Me.grp_Filter.Visible = False
        '
        'Grp_Bestenliste_anzeigen
        '
        Me.Grp_Bestenliste_anzeigen.BackColor = System.Drawing.Color.Beige
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.DaGr_Bestenliste)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.tb_Riege_Bestenliste)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.Label17)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.btn_Export_csv)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.btn_Hilfe_Bestenliste)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.tb_drucken_bis_Platz)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.Label6)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.btn_Reset_Grid_Erwerber)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.lbl_Anzahl_DS_im_Grid)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.btn_Bestenliste_schließen)
        Me.Grp_Bestenliste_anzeigen.Controls.Add(Me.btn_Bestenliste_Drucken)
        Me.Grp_Bestenliste_anzeigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grp_Bestenliste_anzeigen.Location = New System.Drawing.Point(415, 262)
        Me.Grp_Bestenliste_anzeigen.Name = "Grp_Bestenliste_anzeigen"
        Me.Grp_Bestenliste_anzeigen.Size = New System.Drawing.Size(627, 145)
        Me.Grp_Bestenliste_anzeigen.TabIndex = 23
        Me.Grp_Bestenliste_anzeigen.TabStop = False
        Me.Grp_Bestenliste_anzeigen.Text = " Bestenliste "
        Me.Grp_Bestenliste_anzeigen.Visible = False
        '
        'DaGr_Bestenliste
        '
        Me.DaGr_Bestenliste.AllowUserToAddRows = False
        Me.DaGr_Bestenliste.AllowUserToDeleteRows = False
        Me.DaGr_Bestenliste.AllowUserToOrderColumns = True
        Me.DaGr_Bestenliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Bestenliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xPlatz, Me.xLeistung, Me.xDatensatz, Me.xAK, Me.xAlter, Me.xNachname, Me.xRiege, Me.xSparte, Me.xGruppe1, Me.xGruppe2, Me.xKlasse})
        Me.DaGr_Bestenliste.Location = New System.Drawing.Point(75, 228)
        Me.DaGr_Bestenliste.MultiSelect = False
        Me.DaGr_Bestenliste.Name = "DaGr_Bestenliste"
        Me.DaGr_Bestenliste.RowHeadersVisible = False
        Me.DaGr_Bestenliste.RowHeadersWidth = 51
        Me.DaGr_Bestenliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Bestenliste.Size = New System.Drawing.Size(331, 80)
        Me.DaGr_Bestenliste.TabIndex = 137
        '
        'xPlatz
        '
        Me.xPlatz.HeaderText = "Pl."
        Me.xPlatz.MinimumWidth = 6
        Me.xPlatz.Name = "xPlatz"
        Me.xPlatz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xPlatz.Width = 40
        '
        'xLeistung
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xLeistung.DefaultCellStyle = DataGridViewCellStyle11
        Me.xLeistung.HeaderText = "Leistung"
        Me.xLeistung.MinimumWidth = 6
        Me.xLeistung.Name = "xLeistung"
        Me.xLeistung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xLeistung.Width = 125
        '
        'xDatensatz
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xDatensatz.DefaultCellStyle = DataGridViewCellStyle12
        Me.xDatensatz.HeaderText = "DS"
        Me.xDatensatz.MinimumWidth = 6
        Me.xDatensatz.Name = "xDatensatz"
        Me.xDatensatz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xDatensatz.Width = 45
        '
        'xAK
        '
        Me.xAK.HeaderText = "AK"
        Me.xAK.MinimumWidth = 6
        Me.xAK.Name = "xAK"
        Me.xAK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xAK.Width = 65
        '
        'xAlter
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xAlter.DefaultCellStyle = DataGridViewCellStyle13
        Me.xAlter.HeaderText = "Alter"
        Me.xAlter.MinimumWidth = 6
        Me.xAlter.Name = "xAlter"
        Me.xAlter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xAlter.Width = 42
        '
        'xNachname
        '
        Me.xNachname.HeaderText = "Name"
        Me.xNachname.MinimumWidth = 6
        Me.xNachname.Name = "xNachname"
        Me.xNachname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xNachname.Width = 190
        '
        'xRiege
        '
        Me.xRiege.HeaderText = "Riege"
        Me.xRiege.MinimumWidth = 6
        Me.xRiege.Name = "xRiege"
        Me.xRiege.Width = 50
        '
        'xSparte
        '
        Me.xSparte.HeaderText = "Sparte"
        Me.xSparte.MinimumWidth = 6
        Me.xSparte.Name = "xSparte"
        Me.xSparte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xSparte.Width = 160
        '
        'xGruppe1
        '
        Me.xGruppe1.HeaderText = "Gruppe 1"
        Me.xGruppe1.MinimumWidth = 6
        Me.xGruppe1.Name = "xGruppe1"
        Me.xGruppe1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xGruppe1.Width = 160
        '
        'xGruppe2
        '
        Me.xGruppe2.HeaderText = "Gruppe 2"
        Me.xGruppe2.MinimumWidth = 6
        Me.xGruppe2.Name = "xGruppe2"
        Me.xGruppe2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xGruppe2.Width = 160
        '
        'xKlasse
        '
        Me.xKlasse.HeaderText = "Klasse"
        Me.xKlasse.MinimumWidth = 6
        Me.xKlasse.Name = "xKlasse"
        Me.xKlasse.Width = 70
        '
        'tb_Riege_Bestenliste
        '
        Me.tb_Riege_Bestenliste.Enabled = False
        Me.tb_Riege_Bestenliste.Location = New System.Drawing.Point(712, 47)
        Me.tb_Riege_Bestenliste.Name = "tb_Riege_Bestenliste"
        Me.tb_Riege_Bestenliste.Size = New System.Drawing.Size(31, 22)
        Me.tb_Riege_Bestenliste.TabIndex = 145
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(663, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(154, 32)
        Me.Label17.TabIndex = 144
        Me.Label17.Text = "markierten Datensatz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "setzen in Riege:"
        '
        'btn_Export_csv
        '
        Me.btn_Export_csv.BackColor = System.Drawing.Color.Beige
        Me.btn_Export_csv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Export_csv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Export_csv.Image = CType(resources.GetObject("btn_Export_csv.Image"), System.Drawing.Image)
        Me.btn_Export_csv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Export_csv.Location = New System.Drawing.Point(282, 19)
        Me.btn_Export_csv.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_Export_csv.Name = "btn_Export_csv"
        Me.btn_Export_csv.Size = New System.Drawing.Size(121, 60)
        Me.btn_Export_csv.TabIndex = 143
        Me.btn_Export_csv.Text = "Export" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach .csv"
        Me.btn_Export_csv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Export_csv.UseVisualStyleBackColor = False
        '
        'btn_Hilfe_Bestenliste
        '
        Me.btn_Hilfe_Bestenliste.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_Bestenliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Hilfe_Bestenliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_Bestenliste.Image = CType(resources.GetObject("btn_Hilfe_Bestenliste.Image"), System.Drawing.Image)
        Me.btn_Hilfe_Bestenliste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_Bestenliste.Location = New System.Drawing.Point(68, 19)
        Me.btn_Hilfe_Bestenliste.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Hilfe_Bestenliste.Name = "btn_Hilfe_Bestenliste"
        Me.btn_Hilfe_Bestenliste.Size = New System.Drawing.Size(68, 58)
        Me.btn_Hilfe_Bestenliste.TabIndex = 142
        Me.btn_Hilfe_Bestenliste.Text = "Hilfe"
        Me.btn_Hilfe_Bestenliste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_Bestenliste.UseVisualStyleBackColor = False
        '
        'tb_drucken_bis_Platz
        '
        Me.tb_drucken_bis_Platz.Location = New System.Drawing.Point(556, 50)
        Me.tb_drucken_bis_Platz.Name = "tb_drucken_bis_Platz"
        Me.tb_drucken_bis_Platz.Size = New System.Drawing.Size(31, 22)
        Me.tb_drucken_bis_Platz.TabIndex = 141
        Me.tb_drucken_bis_Platz.Text = "3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(409, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 16)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "Ausdruck bis Platz:"
        '
        'btn_Reset_Grid_Erwerber
        '
        Me.btn_Reset_Grid_Erwerber.BackColor = System.Drawing.Color.Coral
        Me.btn_Reset_Grid_Erwerber.Location = New System.Drawing.Point(141, 20)
        Me.btn_Reset_Grid_Erwerber.Name = "btn_Reset_Grid_Erwerber"
        Me.btn_Reset_Grid_Erwerber.Size = New System.Drawing.Size(68, 58)
        Me.btn_Reset_Grid_Erwerber.TabIndex = 139
        Me.btn_Reset_Grid_Erwerber.Text = "Tabelle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reset"
        Me.btn_Reset_Grid_Erwerber.UseVisualStyleBackColor = False
        '
        'lbl_Anzahl_DS_im_Grid
        '
        Me.lbl_Anzahl_DS_im_Grid.AutoSize = True
        Me.lbl_Anzahl_DS_im_Grid.Location = New System.Drawing.Point(426, 25)
        Me.lbl_Anzahl_DS_im_Grid.Name = "lbl_Anzahl_DS_im_Grid"
        Me.lbl_Anzahl_DS_im_Grid.Size = New System.Drawing.Size(55, 16)
        Me.lbl_Anzahl_DS_im_Grid.TabIndex = 138
        Me.lbl_Anzahl_DS_im_Grid.Text = "Label6"
        '
        'btn_Bestenliste_schließen
        '
        Me.btn_Bestenliste_schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Bestenliste_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bestenliste_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bestenliste_schließen.Image = CType(resources.GetObject("btn_Bestenliste_schließen.Image"), System.Drawing.Image)
        Me.btn_Bestenliste_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Bestenliste_schließen.Location = New System.Drawing.Point(7, 19)
        Me.btn_Bestenliste_schließen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bestenliste_schließen.Name = "btn_Bestenliste_schließen"
        Me.btn_Bestenliste_schließen.Size = New System.Drawing.Size(57, 58)
        Me.btn_Bestenliste_schließen.TabIndex = 136
        Me.btn_Bestenliste_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Bestenliste_schließen.UseVisualStyleBackColor = False
        '
        'btn_Bestenliste_Drucken
        '
        Me.btn_Bestenliste_Drucken.BackColor = System.Drawing.Color.Beige
        Me.btn_Bestenliste_Drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bestenliste_Drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bestenliste_Drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bestenliste_Drucken.Image = CType(resources.GetObject("btn_Bestenliste_Drucken.Image"), System.Drawing.Image)
        Me.btn_Bestenliste_Drucken.Location = New System.Drawing.Point(217, 20)
        Me.btn_Bestenliste_Drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Bestenliste_Drucken.Name = "btn_Bestenliste_Drucken"
        Me.btn_Bestenliste_Drucken.Size = New System.Drawing.Size(57, 58)
        Me.btn_Bestenliste_Drucken.TabIndex = 135
        Me.btn_Bestenliste_Drucken.UseVisualStyleBackColor = False
        '
        'grp_Bestenliste
        '
        Me.grp_Bestenliste.BackColor = System.Drawing.Color.Beige
        Me.grp_Bestenliste.Controls.Add(Me.Label16)
        Me.grp_Bestenliste.Controls.Add(Me.tb_Auswertung_Bestenlisten_bisPLatz)
        Me.grp_Bestenliste.Controls.Add(Me.btn_Auswertung_Bestleistungen)
        Me.grp_Bestenliste.Controls.Add(Me.lst_Disziplinen_Bestenliste)
        Me.grp_Bestenliste.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Bestenliste.Location = New System.Drawing.Point(392, 90)
        Me.grp_Bestenliste.Name = "grp_Bestenliste"
        Me.grp_Bestenliste.Size = New System.Drawing.Size(333, 58)
        Me.grp_Bestenliste.TabIndex = 52
        Me.grp_Bestenliste.TabStop = False
        Me.grp_Bestenliste.Text = " Bestenliste Disziplinen"
        Me.grp_Bestenliste.Visible = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(214, 13)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 17)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "bis Platz:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tb_Auswertung_Bestenlisten_bisPLatz
        '
        Me.tb_Auswertung_Bestenlisten_bisPLatz.Enabled = False
        Me.tb_Auswertung_Bestenlisten_bisPLatz.Location = New System.Drawing.Point(241, 34)
        Me.tb_Auswertung_Bestenlisten_bisPLatz.MaxLength = 2
        Me.tb_Auswertung_Bestenlisten_bisPLatz.Name = "tb_Auswertung_Bestenlisten_bisPLatz"
        Me.tb_Auswertung_Bestenlisten_bisPLatz.Size = New System.Drawing.Size(26, 26)
        Me.tb_Auswertung_Bestenlisten_bisPLatz.TabIndex = 61
        Me.tb_Auswertung_Bestenlisten_bisPLatz.Text = "3"
        '
        'btn_Auswertung_Bestleistungen
        '
        Me.btn_Auswertung_Bestleistungen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Auswertung_Bestleistungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Auswertung_Bestleistungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Auswertung_Bestleistungen.Location = New System.Drawing.Point(6, 27)
        Me.btn_Auswertung_Bestleistungen.Name = "btn_Auswertung_Bestleistungen"
        Me.btn_Auswertung_Bestleistungen.Size = New System.Drawing.Size(201, 27)
        Me.btn_Auswertung_Bestleistungen.TabIndex = 60
        Me.btn_Auswertung_Bestleistungen.Text = "komplette Auswertung drucken"
        Me.btn_Auswertung_Bestleistungen.UseVisualStyleBackColor = False
        '
        'lst_Disziplinen_Bestenliste
        '
        Me.lst_Disziplinen_Bestenliste.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_Disziplinen_Bestenliste.FormattingEnabled = True
        Me.lst_Disziplinen_Bestenliste.ItemHeight = 15
        Me.lst_Disziplinen_Bestenliste.Location = New System.Drawing.Point(6, 72)
        Me.lst_Disziplinen_Bestenliste.Name = "lst_Disziplinen_Bestenliste"
        Me.lst_Disziplinen_Bestenliste.Size = New System.Drawing.Size(275, 544)
        Me.lst_Disziplinen_Bestenliste.Sorted = True
        Me.lst_Disziplinen_Bestenliste.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rdb_Ordnung_Klassen)
        Me.GroupBox7.Controls.Add(Me.rdb_Ordnung_Riegen)
        Me.GroupBox7.Controls.Add(Me.rdb_Ordnung_Alter)
        Me.GroupBox7.Controls.Add(Me.rdb_Ordnung_StartNr)
        Me.GroupBox7.Controls.Add(Me.rdb_Ordnung_Leistung)
        Me.GroupBox7.Controls.Add(Me.rdb_Ordnung_alpha)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(17, 551)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox7.Size = New System.Drawing.Size(235, 88)
        Me.GroupBox7.TabIndex = 62
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ordnung nach:"
        '
        'rdb_Ordnung_Klassen
        '
        Me.rdb_Ordnung_Klassen.AutoSize = True
        Me.rdb_Ordnung_Klassen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Ordnung_Klassen.Location = New System.Drawing.Point(145, 61)
        Me.rdb_Ordnung_Klassen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Ordnung_Klassen.Name = "rdb_Ordnung_Klassen"
        Me.rdb_Ordnung_Klassen.Size = New System.Drawing.Size(69, 17)
        Me.rdb_Ordnung_Klassen.TabIndex = 7
        Me.rdb_Ordnung_Klassen.Text = "Klassen"
        Me.rdb_Ordnung_Klassen.UseVisualStyleBackColor = True
        '
        'rdb_Ordnung_Riegen
        '
        Me.rdb_Ordnung_Riegen.AutoSize = True
        Me.rdb_Ordnung_Riegen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Ordnung_Riegen.Location = New System.Drawing.Point(145, 38)
        Me.rdb_Ordnung_Riegen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Ordnung_Riegen.Name = "rdb_Ordnung_Riegen"
        Me.rdb_Ordnung_Riegen.Size = New System.Drawing.Size(65, 17)
        Me.rdb_Ordnung_Riegen.TabIndex = 6
        Me.rdb_Ordnung_Riegen.Text = "Riegen"
        Me.rdb_Ordnung_Riegen.UseVisualStyleBackColor = True
        '
        'rdb_Ordnung_Alter
        '
        Me.rdb_Ordnung_Alter.AutoSize = True
        Me.rdb_Ordnung_Alter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Ordnung_Alter.Location = New System.Drawing.Point(3, 61)
        Me.rdb_Ordnung_Alter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Ordnung_Alter.Name = "rdb_Ordnung_Alter"
        Me.rdb_Ordnung_Alter.Size = New System.Drawing.Size(51, 17)
        Me.rdb_Ordnung_Alter.TabIndex = 5
        Me.rdb_Ordnung_Alter.Text = "Alter"
        Me.rdb_Ordnung_Alter.UseVisualStyleBackColor = True
        '
        'rdb_Ordnung_StartNr
        '
        Me.rdb_Ordnung_StartNr.AutoSize = True
        Me.rdb_Ordnung_StartNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Ordnung_StartNr.Location = New System.Drawing.Point(3, 38)
        Me.rdb_Ordnung_StartNr.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Ordnung_StartNr.Name = "rdb_Ordnung_StartNr"
        Me.rdb_Ordnung_StartNr.Size = New System.Drawing.Size(102, 17)
        Me.rdb_Ordnung_StartNr.TabIndex = 3
        Me.rdb_Ordnung_StartNr.Text = "Startnummern"
        Me.rdb_Ordnung_StartNr.UseVisualStyleBackColor = True
        '
        'rdb_Ordnung_Leistung
        '
        Me.rdb_Ordnung_Leistung.AutoSize = True
        Me.rdb_Ordnung_Leistung.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Ordnung_Leistung.Location = New System.Drawing.Point(145, 15)
        Me.rdb_Ordnung_Leistung.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Ordnung_Leistung.Name = "rdb_Ordnung_Leistung"
        Me.rdb_Ordnung_Leistung.Size = New System.Drawing.Size(73, 17)
        Me.rdb_Ordnung_Leistung.TabIndex = 2
        Me.rdb_Ordnung_Leistung.Text = "Leistung"
        Me.rdb_Ordnung_Leistung.UseVisualStyleBackColor = True
        '
        'rdb_Ordnung_alpha
        '
        Me.rdb_Ordnung_alpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Ordnung_alpha.Location = New System.Drawing.Point(4, 15)
        Me.rdb_Ordnung_alpha.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Ordnung_alpha.Name = "rdb_Ordnung_alpha"
        Me.rdb_Ordnung_alpha.Size = New System.Drawing.Size(130, 21)
        Me.rdb_Ordnung_alpha.TabIndex = 0
        Me.rdb_Ordnung_alpha.Text = "alphabetisch"
        Me.rdb_Ordnung_alpha.UseVisualStyleBackColor = True
        '
        'grp_EinstellungenStartlisten
        '
        Me.grp_EinstellungenStartlisten.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.grp_EinstellungenStartlisten.Controls.Add(Me.lbl_Anzahl_Verbessern)
        Me.grp_EinstellungenStartlisten.Controls.Add(Me.Label4)
        Me.grp_EinstellungenStartlisten.Controls.Add(Me.grp_Sammellaufzettel_DSA)
        Me.grp_EinstellungenStartlisten.Controls.Add(Me.grp_Filter_Startlisten)
        Me.grp_EinstellungenStartlisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_EinstellungenStartlisten.Location = New System.Drawing.Point(349, 145)
        Me.grp_EinstellungenStartlisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_EinstellungenStartlisten.Name = "grp_EinstellungenStartlisten"
        Me.grp_EinstellungenStartlisten.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_EinstellungenStartlisten.Size = New System.Drawing.Size(348, 469)
        Me.grp_EinstellungenStartlisten.TabIndex = 54
        Me.grp_EinstellungenStartlisten.TabStop = False
        Me.grp_EinstellungenStartlisten.Text = "Einstellungen   "
        Me.grp_EinstellungenStartlisten.Visible = False
        '
        'lbl_Anzahl_Verbessern
        '
        Me.lbl_Anzahl_Verbessern.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Anzahl_Verbessern.Location = New System.Drawing.Point(11, 92)
        Me.lbl_Anzahl_Verbessern.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Anzahl_Verbessern.Name = "lbl_Anzahl_Verbessern"
        Me.lbl_Anzahl_Verbessern.Size = New System.Drawing.Size(133, 63)
        Me.lbl_Anzahl_Verbessern.TabIndex = 50
        Me.lbl_Anzahl_Verbessern.Text = "verbessern"
        Me.lbl_Anzahl_Verbessern.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(11, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 76)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Nur Erwerber/innen mit " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will sich noch ver-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bessern ""JA"" werden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "berücksichtigt"
        '
        'grp_Sammellaufzettel_DSA
        '
        Me.grp_Sammellaufzettel_DSA.Controls.Add(Me.chk_Druckvorschau_Laufzettel)
        Me.grp_Sammellaufzettel_DSA.Controls.Add(Me.chk_GruppenPK_als_Laufzettel)
        Me.grp_Sammellaufzettel_DSA.Controls.Add(Me.grp_Sammellaufzettel_DIN4)
        Me.grp_Sammellaufzettel_DSA.Controls.Add(Me.GroupBox2)
        Me.grp_Sammellaufzettel_DSA.Location = New System.Drawing.Point(187, 26)
        Me.grp_Sammellaufzettel_DSA.Name = "grp_Sammellaufzettel_DSA"
        Me.grp_Sammellaufzettel_DSA.Size = New System.Drawing.Size(225, 485)
        Me.grp_Sammellaufzettel_DSA.TabIndex = 21
        Me.grp_Sammellaufzettel_DSA.TabStop = False
        Me.grp_Sammellaufzettel_DSA.Text = "Sammellaufzettel für: "
        '
        'chk_Druckvorschau_Laufzettel
        '
        Me.chk_Druckvorschau_Laufzettel.AutoSize = True
        Me.chk_Druckvorschau_Laufzettel.Checked = True
        Me.chk_Druckvorschau_Laufzettel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Druckvorschau_Laufzettel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Druckvorschau_Laufzettel.Location = New System.Drawing.Point(25, 206)
        Me.chk_Druckvorschau_Laufzettel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_Druckvorschau_Laufzettel.Name = "chk_Druckvorschau_Laufzettel"
        Me.chk_Druckvorschau_Laufzettel.Size = New System.Drawing.Size(111, 19)
        Me.chk_Druckvorschau_Laufzettel.TabIndex = 69
        Me.chk_Druckvorschau_Laufzettel.Text = "Druckvorschau"
        Me.chk_Druckvorschau_Laufzettel.UseVisualStyleBackColor = True
        '
        'chk_GruppenPK_als_Laufzettel
        '
        Me.chk_GruppenPK_als_Laufzettel.AutoSize = True
        Me.chk_GruppenPK_als_Laufzettel.Location = New System.Drawing.Point(6, 172)
        Me.chk_GruppenPK_als_Laufzettel.Name = "chk_GruppenPK_als_Laufzettel"
        Me.chk_GruppenPK_als_Laufzettel.Size = New System.Drawing.Size(172, 36)
        Me.chk_GruppenPK_als_Laufzettel.TabIndex = 8
        Me.chk_GruppenPK_als_Laufzettel.Text = "Gruppenprüfkarte als" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Laufzettel nutzen"
        Me.chk_GruppenPK_als_Laufzettel.UseVisualStyleBackColor = True
        '
        'grp_Sammellaufzettel_DIN4
        '
        Me.grp_Sammellaufzettel_DIN4.Controls.Add(Me.rdb_SamLfz_erw_LK)
        Me.grp_Sammellaufzettel_DIN4.Controls.Add(Me.rdb_SamLfz_SprungWurf)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
