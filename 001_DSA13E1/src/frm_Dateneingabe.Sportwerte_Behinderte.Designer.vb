Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusSchulzeProgrammToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SportplatzdateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlleDatenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerienbriefdateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportdateiFürDSAdigitalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenübernahmeAusBundesjugendspielenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeFürDieseFunktionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BJS_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LohProgrammToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenintegrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusEinerDatensicherungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusEinerDatensicherungAlszipDateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VomTabletToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FürEinSportfestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuscsvMeldedateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusEinerDatensicherungToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusBJSModusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusMKModusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BLSVObmannToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BLSVObmannzipDateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabelleAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlleDatensätzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NurNichtGesperrteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NurGesperrteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents speziellePrüfungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WertedateienPrüfenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatchBJSGruppenFalschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportUrkundendateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnoymisierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents doppelte_löschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoriePrüfenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenAusAndereErwerberdateiÜbernehmenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BehDateienausJahreverzeichnislöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpezialAktionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeueRegNrErzeugenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SportwerteLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DSausSpeicherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerjüngenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusDatenweg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusDS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusWertedateien As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusNutzer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents grp_Sportwerte As System.Windows.Forms.GroupBox
    Friend WithEvents lst_SN As System.Windows.Forms.ListBox
    Friend WithEvents lbl_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_1 As System.Windows.Forms.Label
    Friend WithEvents btn_Sportwerte_setzen As System.Windows.Forms.Button
    Friend WithEvents btn_Sportwerte_speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Corona_Schwimmen As System.Windows.Forms.Button
    Friend WithEvents lbl_Feststelltaste As System.Windows.Forms.Label
    Friend WithEvents DaGr_Prüfer As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xunterschrift As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents grp_Behinderte As System.Windows.Forms.GroupBox
    Friend WithEvents tb_Beh_Klasse As System.Windows.Forms.TextBox
    Friend WithEvents tb_Beh_GradBedinderung_alt As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents opt_Urkunde_ohne_Behindert4 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Gold_Behindert4 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Silber_Behindert4 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Bronze_Behindert4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents opt_Urkunde_ohne_Behindert3 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Gold_Behindert3 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Silber_Behindert3 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Bronze_Behindert3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents opt_Urkunde_ohne_Behindert2 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Gold_Behindert2 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Silber_Behindert2 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Bronze_Behindert2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents opt_Urkunde_ohne_Behindert1 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Gold_Behindert1 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Silber_Behindert1 As System.Windows.Forms.RadioButton
    Public WithEvents opt_Urkunde_Bronze_Behindert1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Grp_Behinderte_Ausgleichbedingungen As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Info_Ausgleichsdisziplin As System.Windows.Forms.Label
    Friend WithEvents btn_Beh_Ausgleich_setzen As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lbl_Ausgleichsbedingung As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem.Size = New System.Drawing.Size(382, 22)
        Me.RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem.Text = "Rückgabedatei vom KSB/SSB/RSB einlesen"
        Me.AusSchulzeProgrammToolStripMenuItem.Name = "AusSchulzeProgrammToolStripMenuItem"
        Me.AusSchulzeProgrammToolStripMenuItem.Size = New System.Drawing.Size(382, 22)
        Me.AusSchulzeProgrammToolStripMenuItem.Text = "aus Becker Programm"
        Me.DatenExportierenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SportplatzdateiToolStripMenuItem, Me.SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem, Me.AlleDatenToolStripMenuItem, Me.SerienbriefdateiToolStripMenuItem, Me.TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem, Me.ExportdateiFürDSAdigitalToolStripMenuItem})
        Me.DatenExportierenToolStripMenuItem.Name = "DatenExportierenToolStripMenuItem"
        Me.DatenExportierenToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.DatenExportierenToolStripMenuItem.Text = "Daten exportieren"
        Me.SportplatzdateiToolStripMenuItem.Image = My.Resources.Resources.sport_ii_lite_trans
        Me.SportplatzdateiToolStripMenuItem.Name = "SportplatzdateiToolStripMenuItem"
        Me.SportplatzdateiToolStripMenuItem.Size = New System.Drawing.Size(473, 26)
        Me.SportplatzdateiToolStripMenuItem.Text = "Sportplatz-Datei DSA  aus der angezeigten Tabelle >>>"
        Me.SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Image = My.Resources.Resources.sport_ii_lite_trans
        Me.SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Name = "SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem"
        Me.SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Size = New System.Drawing.Size(473, 26)
        Me.SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Text = "Sportplatzdatei BJS aus der angezeigten Tabelle >>>"
        Me.SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Visible = False
        Me.AlleDatenToolStripMenuItem.Name = "AlleDatenToolStripMenuItem"
        Me.AlleDatenToolStripMenuItem.Size = New System.Drawing.Size(473, 26)
        Me.AlleDatenToolStripMenuItem.Text = "alle Daten aus der angezeigten Tabelle in eine .csv Datei >>>"
        Me.SerienbriefdateiToolStripMenuItem.Name = "SerienbriefdateiToolStripMenuItem"
        Me.SerienbriefdateiToolStripMenuItem.Size = New System.Drawing.Size(473, 26)
        Me.SerienbriefdateiToolStripMenuItem.Text = " Serienbriefdatei mit Daten aus der angezeigten Tabelle >>>"
        Me.TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem.Name = "TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem"
        Me.TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem.Size = New System.Drawing.Size(473, 26)
        Me.TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem.Text = "alle DSA Leistungen in eine .csv Datei  >>>"
        Me.ExportdateiFürDSAdigitalToolStripMenuItem.Name = "ExportdateiFürDSAdigitalToolStripMenuItem"
        Me.ExportdateiFürDSAdigitalToolStripMenuItem.Size = New System.Drawing.Size(473, 26)
        Me.ExportdateiFürDSAdigitalToolStripMenuItem.Text = "Exportdatei für DOSB ""DSA-digital"" "
        Me.DatenübernahmeAusBundesjugendspielenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeFürDieseFunktionToolStripMenuItem, Me.Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem, Me.BJS_ToolStripMenuItem, Me.LohProgrammToolStripMenuItem})
        Me.DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Name = "DatenübernahmeAusBundesjugendspielenToolStripMenuItem"
        Me.DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Size = New System.Drawing.Size(274, 24)
        Me.DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Text = "Datenübernahme aus BJS-Programmen"
        Me.HilfeFürDieseFunktionToolStripMenuItem.Name = "HilfeFürDieseFunktionToolStripMenuItem"
        Me.HilfeFürDieseFunktionToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.HilfeFürDieseFunktionToolStripMenuItem.Text = "Hilfe für diese Funktion"
        Me.Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem.Name = "Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem"
        Me.Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem.Text = "aus DSA Programm BJS Modus"
        Me.BJS_ToolStripMenuItem.Name = "BJS_ToolStripMenuItem"
        Me.BJS_ToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.BJS_ToolStripMenuItem.Text = "www.Bundesjugendspiele.de"
        Me.LohProgrammToolStripMenuItem.Name = "LohProgrammToolStripMenuItem"
        Me.LohProgrammToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.LohProgrammToolStripMenuItem.Text = "aus Kranz-Programm"
        Me.DatenintegrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusEinerDatensicherungToolStripMenuItem, Me.AusEinerDatensicherungAlszipDateiToolStripMenuItem, Me.VomTabletToolStripMenuItem, Me.FürEinSportfestToolStripMenuItem, Me.AusBJSModusToolStripMenuItem, Me.AusMKModusToolStripMenuItem, Me.BLSVObmannToolStripMenuItem, Me.BLSVObmannzipDateiToolStripMenuItem})
        Me.DatenintegrationToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatenintegrationToolStripMenuItem.Name = "DatenintegrationToolStripMenuItem"
        Me.DatenintegrationToolStripMenuItem.Size = New System.Drawing.Size(115, 24)
        Me.DatenintegrationToolStripMenuItem.Text = "Datenintegration"
        Me.AusEinerDatensicherungToolStripMenuItem.Name = "AusEinerDatensicherungToolStripMenuItem"
        Me.AusEinerDatensicherungToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.AusEinerDatensicherungToolStripMenuItem.Text = "aus einer Datensicherung"
        Me.AusEinerDatensicherungToolStripMenuItem.Visible = False
        Me.AusEinerDatensicherungAlszipDateiToolStripMenuItem.Name = "AusEinerDatensicherungAlszipDateiToolStripMenuItem"
        Me.AusEinerDatensicherungAlszipDateiToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.AusEinerDatensicherungAlszipDateiToolStripMenuItem.Text = "aus einer Datensicherung als .zip Datei"
        Me.VomTabletToolStripMenuItem.Image = My.Resources.Resources.sport_ii_lite_trans
        Me.VomTabletToolStripMenuItem.Name = "VomTabletToolStripMenuItem"
        Me.VomTabletToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.VomTabletToolStripMenuItem.Text = "vom Android Tablet/Smartphone für DSA"
        Me.FürEinSportfestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuscsvMeldedateiToolStripMenuItem, Me.AusEinerDatensicherungToolStripMenuItem1})
        Me.FürEinSportfestToolStripMenuItem.Name = "FürEinSportfestToolStripMenuItem"
        Me.FürEinSportfestToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.FürEinSportfestToolStripMenuItem.Text = "für ein Sportfest"
        Me.FürEinSportfestToolStripMenuItem.Visible = False
        Me.AuscsvMeldedateiToolStripMenuItem.Name = "AuscsvMeldedateiToolStripMenuItem"
        Me.AuscsvMeldedateiToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AuscsvMeldedateiToolStripMenuItem.Text = "aus .csv Meldedatei"
        Me.AusEinerDatensicherungToolStripMenuItem1.Name = "AusEinerDatensicherungToolStripMenuItem1"
        Me.AusEinerDatensicherungToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.AusEinerDatensicherungToolStripMenuItem1.Text = "aus einer Datensicherung"
        Me.AusBJSModusToolStripMenuItem.Name = "AusBJSModusToolStripMenuItem"
        Me.AusBJSModusToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.AusBJSModusToolStripMenuItem.Text = "aus BJS-Modus"
        Me.AusMKModusToolStripMenuItem.Name = "AusMKModusToolStripMenuItem"
        Me.AusMKModusToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.AusMKModusToolStripMenuItem.Text = "aus MK-Modus"
        Me.BLSVObmannToolStripMenuItem.Name = "BLSVObmannToolStripMenuItem"
        Me.BLSVObmannToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.BLSVObmannToolStripMenuItem.Text = "BLSV Obmann"
        Me.BLSVObmannToolStripMenuItem.Visible = False
        Me.BLSVObmannzipDateiToolStripMenuItem.Name = "BLSVObmannzipDateiToolStripMenuItem"
        Me.BLSVObmannzipDateiToolStripMenuItem.Size = New System.Drawing.Size(308, 26)
        Me.BLSVObmannzipDateiToolStripMenuItem.Text = "BLSV Obmann .zip Datei"
        Me.TabelleAnzeigenToolStripMenuItem.BackColor = System.Drawing.Color.LightGreen
        Me.TabelleAnzeigenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleDatensätzeToolStripMenuItem, Me.NurNichtGesperrteToolStripMenuItem, Me.NurGesperrteToolStripMenuItem})
        Me.TabelleAnzeigenToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabelleAnzeigenToolStripMenuItem.Name = "TabelleAnzeigenToolStripMenuItem"
        Me.TabelleAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(113, 24)
        Me.TabelleAnzeigenToolStripMenuItem.Text = "Tabelle anzeigen"
        Me.AlleDatensätzeToolStripMenuItem.Checked = True
        Me.AlleDatensätzeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AlleDatensätzeToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.AlleDatensätzeToolStripMenuItem.Name = "AlleDatensätzeToolStripMenuItem"
        Me.AlleDatensätzeToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AlleDatensätzeToolStripMenuItem.Text = "alle Datensätze"
        Me.NurNichtGesperrteToolStripMenuItem.Name = "NurNichtGesperrteToolStripMenuItem"
        Me.NurNichtGesperrteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.NurNichtGesperrteToolStripMenuItem.Text = "nur nicht gesperrte"
        Me.NurGesperrteToolStripMenuItem.Name = "NurGesperrteToolStripMenuItem"
        Me.NurGesperrteToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.NurGesperrteToolStripMenuItem.Text = "nur gesperrte"
        Me.speziellePrüfungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WertedateienPrüfenToolStripMenuItem, Me.PatchBJSGruppenFalschToolStripMenuItem, Me.ImportUrkundendateiToolStripMenuItem, Me.AnoymisierenToolStripMenuItem, Me.doppelte_löschenToolStripMenuItem, Me.HistoriePrüfenToolStripMenuItem, Me.DatenAusAndereErwerberdateiÜbernehmenToolStripMenuItem, Me.BehDateienausJahreverzeichnislöschenToolStripMenuItem, Me.SpezialAktionenToolStripMenuItem, Me.NeueRegNrErzeugenToolStripMenuItem, Me.SportwerteLöschenToolStripMenuItem})
        Me.speziellePrüfungenToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.speziellePrüfungenToolStripMenuItem.Name = "speziellePrüfungenToolStripMenuItem"
        Me.speziellePrüfungenToolStripMenuItem.Size = New System.Drawing.Size(157, 24)
        Me.speziellePrüfungenToolStripMenuItem.Text = "spezielle Überprüfungen"
        Me.speziellePrüfungenToolStripMenuItem.Visible = False
        Me.WertedateienPrüfenToolStripMenuItem.Name = "WertedateienPrüfenToolStripMenuItem"
        Me.WertedateienPrüfenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.WertedateienPrüfenToolStripMenuItem.Text = "Wertedateien prüfen "
        Me.PatchBJSGruppenFalschToolStripMenuItem.Enabled = False
        Me.PatchBJSGruppenFalschToolStripMenuItem.Name = "PatchBJSGruppenFalschToolStripMenuItem"
        Me.PatchBJSGruppenFalschToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.PatchBJSGruppenFalschToolStripMenuItem.Text = "Patch BJS Gruppen falsch"
        Me.PatchBJSGruppenFalschToolStripMenuItem.Visible = False
        Me.ImportUrkundendateiToolStripMenuItem.Name = "ImportUrkundendateiToolStripMenuItem"
        Me.ImportUrkundendateiToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.ImportUrkundendateiToolStripMenuItem.Text = "Import Urkundendatei"
        Me.AnoymisierenToolStripMenuItem.Name = "AnoymisierenToolStripMenuItem"
        Me.AnoymisierenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.AnoymisierenToolStripMenuItem.Text = "Anonymisieren"
        Me.doppelte_löschenToolStripMenuItem.Name = "doppelte_löschenToolStripMenuItem"
        Me.doppelte_löschenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.doppelte_löschenToolStripMenuItem.Text = "doppelte DOSB ID löschen"
        Me.HistoriePrüfenToolStripMenuItem.Name = "HistoriePrüfenToolStripMenuItem"
        Me.HistoriePrüfenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.HistoriePrüfenToolStripMenuItem.Text = "Historie prüfen"
        Me.DatenAusAndereErwerberdateiÜbernehmenToolStripMenuItem.Name = "DatenAusAndereErwerberdateiÜbernehmenToolStripMenuItem"
        Me.DatenAusAndereErwerberdateiÜbernehmenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.DatenAusAndereErwerberdateiÜbernehmenToolStripMenuItem.Text = "daten aus andere erwerberdatei übernehmen"
        Me.BehDateienausJahreverzeichnislöschenToolStripMenuItem.Name = "BehDateienausJahreverzeichnislöschenToolStripMenuItem"
        Me.BehDateienausJahreverzeichnislöschenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.BehDateienausJahreverzeichnislöschenToolStripMenuItem.Text = "BehDateienaus Jahreverzeichnis_löschen"
        Me.SpezialAktionenToolStripMenuItem.Name = "SpezialAktionenToolStripMenuItem"
        Me.SpezialAktionenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.SpezialAktionenToolStripMenuItem.Text = "Spezial Aktionen"
        Me.NeueRegNrErzeugenToolStripMenuItem.Name = "NeueRegNrErzeugenToolStripMenuItem"
        Me.NeueRegNrErzeugenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.NeueRegNrErzeugenToolStripMenuItem.Text = "neue Reg. Nr. erzeugen"
        Me.SportwerteLöschenToolStripMenuItem.Name = "SportwerteLöschenToolStripMenuItem"
        Me.SportwerteLöschenToolStripMenuItem.Size = New System.Drawing.Size(332, 22)
        Me.SportwerteLöschenToolStripMenuItem.Text = "Sportwerte löschen"
        Me.DSausSpeicherToolStripMenuItem.AutoToolTip = True
        Me.DSausSpeicherToolStripMenuItem.BackColor = System.Drawing.Color.PeachPuff
        Me.DSausSpeicherToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSausSpeicherToolStripMenuItem.Image = My.Resources.Resources.Filter
        Me.DSausSpeicherToolStripMenuItem.Name = "DSausSpeicherToolStripMenuItem"
        Me.DSausSpeicherToolStripMenuItem.Size = New System.Drawing.Size(340, 24)
        Me.DSausSpeicherToolStripMenuItem.Text = "Tabelle aus Filterung ""Status Sportabzeichen"" setzen"
        Me.VerjüngenToolStripMenuItem.Name = "VerjüngenToolStripMenuItem"
        Me.VerjüngenToolStripMenuItem.Size = New System.Drawing.Size(72, 24)
        Me.VerjüngenToolStripMenuItem.Text = "verjüngen"
        Me.VerjüngenToolStripMenuItem.Visible = False
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(120, 20)
        Me.ToolStripMenuItem1.Text = "weitere Funktionen"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem3.Text = "Daten exportieren"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(75, 20)
        Me.ToolStripMenuItem2.Text = "testmenü2"
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusDatenweg, Me.ToolStripStatusDS, Me.ToolStripStatusWertedateien, Me.ToolStripStatusNutzer})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 756)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1493, 29)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.ToolStripStatusDatenweg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusDatenweg.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusDatenweg.Name = "ToolStripStatusDatenweg"
        Me.ToolStripStatusDatenweg.Size = New System.Drawing.Size(64, 24)
        Me.ToolStripStatusDatenweg.Text = "Datenweg"
        Me.ToolStripStatusDS.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusDS.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusDS.Image = CType(resources.GetObject("ToolStripStatusDS.Image"), System.Drawing.Image)
        Me.ToolStripStatusDS.Name = "ToolStripStatusDS"
        Me.ToolStripStatusDS.Size = New System.Drawing.Size(88, 24)
        Me.ToolStripStatusDS.Text = "Datensätze"
        Me.ToolStripStatusWertedateien.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusWertedateien.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusWertedateien.Name = "ToolStripStatusWertedateien"
        Me.ToolStripStatusWertedateien.Size = New System.Drawing.Size(81, 24)
        Me.ToolStripStatusWertedateien.Text = "Wertedateien"
        Me.ToolStripStatusNutzer.Name = "ToolStripStatusNutzer"
        Me.ToolStripStatusNutzer.Size = New System.Drawing.Size(72, 24)
        Me.ToolStripStatusNutzer.Text = "login Nutzer"
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        Me.grp_Sportwerte.BackColor = System.Drawing.SystemColors.Control
        Me.grp_Sportwerte.Controls.Add(Me.lst_SN)
        Me.grp_Sportwerte.Controls.Add(Me.btn_Gruppe_Löschen)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_4)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_3)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_2)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_1)
        Me.grp_Sportwerte.Controls.Add(Me.btn_Sportwerte_setzen)
        Me.grp_Sportwerte.Controls.Add(Me.btn_Sportwerte_speichern)
        Me.grp_Sportwerte.Controls.Add(Me.btn_Corona_Schwimmen)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Feststelltaste)
        Me.grp_Sportwerte.Controls.Add(Me.DaGr_Prüfer)
        Me.grp_Sportwerte.Controls.Add(Me.grp_Behinderte)
        Me.grp_Sportwerte.Controls.Add(Me.Grp_Behinderte_Ausgleichbedingungen)
        Me.grp_Sportwerte.Controls.Add(Me.btn_beh_Ausgleichsdisziplin)
        Me.grp_Sportwerte.Controls.Add(Me.btn_ESC)
        Me.grp_Sportwerte.Controls.Add(Me.lst_Disziplinen)
        Me.grp_Sportwerte.Controls.Add(Me.grp_Verbessern)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Disziplinen_zeigen)
        Me.grp_Sportwerte.Controls.Add(Me.cbo_Prüfer)
        Me.grp_Sportwerte.Controls.Add(Me.grp_DSA_Stufen)
        Me.grp_Sportwerte.Controls.Add(Me.lst_Abnahmeorte_Dateneingabe)
        Me.grp_Sportwerte.Controls.Add(Me.btn_Sportwerte_Reset)
        Me.grp_Sportwerte.Controls.Add(Me.tb_Letzte_UrkNr)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Abnahmeort4)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Abnahmeort3)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Abnahmeort2)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Abnahmeort1)
        Me.grp_Sportwerte.Controls.Add(Me.ProgBar2)
        Me.grp_Sportwerte.Controls.Add(Me.ProgBar1)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Prüfer4)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Prüfer3)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Prüfer2)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Prüfer1)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_UrkNraktuell)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_letzteUrkundeJahr)
        Me.grp_Sportwerte.Controls.Add(Me.grp_Schwimmnachweis)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_aktuelle_Disziplin)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_AnzahlGold)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_AnzahlSilber)
        Me.grp_Sportwerte.Controls.Add(Me.Label26)
        Me.grp_Sportwerte.Controls.Add(Me.Label25)
        Me.grp_Sportwerte.Controls.Add(Me.Label24)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_AnzahlBronze)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Urkunde)
        Me.grp_Sportwerte.Controls.Add(Me.MaskBox_Nullwert)
        Me.grp_Sportwerte.Controls.Add(Me.mTb_Werte1)
        Me.grp_Sportwerte.Controls.Add(Me.mTB_Abnahmedatum1)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Disziplin1)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Gruppe1)
        Me.grp_Sportwerte.Controls.Add(Me.mTb_Werte4)
        Me.grp_Sportwerte.Controls.Add(Me.mTb_Werte3)
        Me.grp_Sportwerte.Controls.Add(Me.mTb_Werte2)
        Me.grp_Sportwerte.Controls.Add(Me.mTB_Abnahmedatum4)
        Me.grp_Sportwerte.Controls.Add(Me.mTB_Abnahmedatum3)
        Me.grp_Sportwerte.Controls.Add(Me.mTB_Abnahmedatum2)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Disziplin4)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Disziplin3)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Disziplin2)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Gruppe4)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Gruppe3)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Gruppe2)
        Me.grp_Sportwerte.Controls.Add(Me.Label21)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_LetzteUrkunde)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_DSAsErw)
        Me.grp_Sportwerte.Controls.Add(Me.Label20)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_DSAsJug)
        Me.grp_Sportwerte.Controls.Add(Me.Label18)
        Me.grp_Sportwerte.Controls.Add(Me.Label17)
        Me.grp_Sportwerte.Controls.Add(Me.PictureBox1)
        Me.grp_Sportwerte.Controls.Add(Me.tb_UrkNr)
        Me.grp_Sportwerte.Controls.Add(Me.Label14)
        Me.grp_Sportwerte.Controls.Add(Me.ShapeContainer1)
        Me.grp_Sportwerte.Controls.Add(Me.lbl_Info_Aktion)
        Me.grp_Sportwerte.Location = New System.Drawing.Point(85, 419)
        Me.grp_Sportwerte.Name = "grp_Sportwerte"
        Me.grp_Sportwerte.Size = New System.Drawing.Size(179, 366)
        Me.grp_Sportwerte.TabIndex = 19
        Me.grp_Sportwerte.TabStop = False
        Me.grp_Sportwerte.Text = "                                            ESC    = Abbrechen der Sportwerteeingabe ."
        Me.lst_SN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lst_SN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_SN.ItemHeight = 15
        Me.lst_SN.Location = New System.Drawing.Point(535, 260)
        Me.lst_SN.Name = "lst_SN"
        Me.lst_SN.Size = New System.Drawing.Size(107, 4)
        Me.lst_SN.Sorted = True
        Me.lst_SN.TabIndex = 161
        Me.lst_SN.Visible = False
        Me.lbl_4.AutoSize = True
        Me.lbl_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_4.Location = New System.Drawing.Point(136, 106)
        Me.lbl_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(16, 16)
        Me.lbl_4.TabIndex = 160
        Me.lbl_4.Text = "0"
        Me.lbl_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_4.Visible = False
        Me.lbl_3.AutoSize = True
        Me.lbl_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_3.Location = New System.Drawing.Point(136, 84)
        Me.lbl_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(16, 16)
        Me.lbl_3.TabIndex = 159
        Me.lbl_3.Text = "0"
        Me.lbl_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_3.Visible = False
        Me.lbl_2.AutoSize = True
        Me.lbl_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_2.Location = New System.Drawing.Point(136, 59)
        Me.lbl_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(16, 16)
        Me.lbl_2.TabIndex = 158
        Me.lbl_2.Text = "0"
        Me.lbl_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_2.Visible = False
        Me.lbl_1.AutoSize = True
        Me.lbl_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_1.Location = New System.Drawing.Point(136, 34)
        Me.lbl_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(16, 16)
        Me.lbl_1.TabIndex = 157
        Me.lbl_1.Text = "0"
        Me.lbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_1.Visible = False
        Me.btn_Sportwerte_setzen.BackColor = System.Drawing.Color.LightCoral
        Me.btn_Sportwerte_setzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Sportwerte_setzen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Sportwerte_setzen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Sportwerte_setzen.Location = New System.Drawing.Point(782, 190)
        Me.btn_Sportwerte_setzen.Name = "btn_Sportwerte_setzen"
        Me.btn_Sportwerte_setzen.Size = New System.Drawing.Size(90, 24)
        Me.btn_Sportwerte_setzen.TabIndex = 156
        Me.btn_Sportwerte_setzen.Text = "Werte setzen"
        Me.btn_Sportwerte_setzen.UseVisualStyleBackColor = False
        Me.btn_Sportwerte_setzen.Visible = False
        Me.btn_Sportwerte_speichern.BackColor = System.Drawing.Color.LightCoral
        Me.btn_Sportwerte_speichern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Sportwerte_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Sportwerte_speichern.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Sportwerte_speichern.Location = New System.Drawing.Point(774, 162)
        Me.btn_Sportwerte_speichern.Name = "btn_Sportwerte_speichern"
        Me.btn_Sportwerte_speichern.Size = New System.Drawing.Size(106, 24)
        Me.btn_Sportwerte_speichern.TabIndex = 155
        Me.btn_Sportwerte_speichern.Text = "Werte einlesen"
        Me.btn_Sportwerte_speichern.UseVisualStyleBackColor = False
        Me.btn_Sportwerte_speichern.Visible = False
        Me.btn_Corona_Schwimmen.AllowDrop = True
        Me.btn_Corona_Schwimmen.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Corona_Schwimmen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Corona_Schwimmen.Location = New System.Drawing.Point(716, -1)
        Me.btn_Corona_Schwimmen.Name = "btn_Corona_Schwimmen"
        Me.btn_Corona_Schwimmen.Size = New System.Drawing.Size(176, 37)
        Me.btn_Corona_Schwimmen.TabIndex = 153
        Me.btn_Corona_Schwimmen.Text = "Schwimmen nachträglich" & vbCrLf & " (hier klicken)"
        Me.btn_Corona_Schwimmen.UseVisualStyleBackColor = False
        Me.btn_Corona_Schwimmen.Visible = False
        Me.lbl_Feststelltaste.AutoSize = True
        Me.lbl_Feststelltaste.BackColor = System.Drawing.Color.Yellow
        Me.lbl_Feststelltaste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Feststelltaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Feststelltaste.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Feststelltaste.Location = New System.Drawing.Point(487, 205)
        Me.lbl_Feststelltaste.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Feststelltaste.Name = "lbl_Feststelltaste"
        Me.lbl_Feststelltaste.Size = New System.Drawing.Size(155, 15)
        Me.lbl_Feststelltaste.TabIndex = 140
        Me.lbl_Feststelltaste.Text = "Feststelltaste gedrückt!"
        Me.lbl_Feststelltaste.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Feststelltaste.Visible = False
        Me.DaGr_Prüfer.AllowUserToAddRows = False
        Me.DaGr_Prüfer.AllowUserToDeleteRows = False
        Me.DaGr_Prüfer.AllowUserToOrderColumns = True
        Me.DaGr_Prüfer.ColumnHeadersHeight = 21
        Me.DaGr_Prüfer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.xunterschrift})
        Me.DaGr_Prüfer.Location = New System.Drawing.Point(732, 260)
        Me.DaGr_Prüfer.Name = "DaGr_Prüfer"
        Me.DaGr_Prüfer.ReadOnly = True
        Me.DaGr_Prüfer.RowHeadersVisible = False
        Me.DaGr_Prüfer.RowHeadersWidth = 51
        Me.DaGr_Prüfer.Size = New System.Drawing.Size(103, 76)
        Me.DaGr_Prüfer.TabIndex = 82
        Me.DaGr_Prüfer.TabStop = False
        Me.DaGr_Prüfer.Visible = False
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = "Kürzel"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 40
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 70
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.HeaderText = "Verein"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 74
        Me.xunterschrift.HeaderText = "US"
        Me.xunterschrift.MinimumWidth = 6
        Me.xunterschrift.Name = "xunterschrift"
        Me.xunterschrift.ReadOnly = True
        Me.xunterschrift.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xunterschrift.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xunterschrift.Width = 35
        Me.grp_Behinderte.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Behinderte.Controls.Add(Me.tb_Beh_Klasse)
        Me.grp_Behinderte.Controls.Add(Me.tb_Beh_GradBedinderung_alt)
        Me.grp_Behinderte.Controls.Add(Me.Label34)
        Me.grp_Behinderte.Controls.Add(Me.Label35)
        Me.grp_Behinderte.Controls.Add(Me.GroupBox3)
        Me.grp_Behinderte.Controls.Add(Me.GroupBox2)
        Me.grp_Behinderte.Controls.Add(Me.GroupBox1)
        Me.grp_Behinderte.Controls.Add(Me.Button1)
        Me.grp_Behinderte.Controls.Add(Me.GroupBox6)
        Me.grp_Behinderte.Controls.Add(Me.Label32)
        Me.grp_Behinderte.Location = New System.Drawing.Point(895, 260)
        Me.grp_Behinderte.Name = "grp_Behinderte"
        Me.grp_Behinderte.Size = New System.Drawing.Size(197, 29)
        Me.grp_Behinderte.TabIndex = 152
        Me.grp_Behinderte.TabStop = False
        Me.grp_Behinderte.Text = " Daten Behinderte"
        Me.grp_Behinderte.UseCompatibleTextRendering = True
        Me.grp_Behinderte.Visible = False
        Me.tb_Beh_Klasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Beh_Klasse.Location = New System.Drawing.Point(144, 98)
        Me.tb_Beh_Klasse.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Beh_Klasse.MaxLength = 2
        Me.tb_Beh_Klasse.Name = "tb_Beh_Klasse"
        Me.tb_Beh_Klasse.Size = New System.Drawing.Size(40, 22)
        Me.tb_Beh_Klasse.TabIndex = 113
        Me.tb_Beh_GradBedinderung_alt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Beh_GradBedinderung_alt.Location = New System.Drawing.Point(144, 71)
        Me.tb_Beh_GradBedinderung_alt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Beh_GradBedinderung_alt.MaxLength = 3
        Me.tb_Beh_GradBedinderung_alt.Name = "tb_Beh_GradBedinderung_alt"
        Me.tb_Beh_GradBedinderung_alt.Size = New System.Drawing.Size(38, 21)
        Me.tb_Beh_GradBedinderung_alt.TabIndex = 112
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Location = New System.Drawing.Point(21, 101)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(115, 21)
        Me.Label34.TabIndex = 111
        Me.Label34.Text = "Behinderungsklasse"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Location = New System.Drawing.Point(4, 72)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(139, 21)
        Me.Label35.TabIndex = 110
        Me.Label35.Text = "Grad der Behinderung in %"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GroupBox3.Controls.Add(Me.opt_Urkunde_ohne_Behindert4)
        Me.GroupBox3.Controls.Add(Me.opt_Urkunde_Gold_Behindert4)
        Me.GroupBox3.Controls.Add(Me.opt_Urkunde_Silber_Behindert4)
        Me.GroupBox3.Controls.Add(Me.opt_Urkunde_Bronze_Behindert4)
        Me.GroupBox3.Location = New System.Drawing.Point(200, 103)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(232, 32)
        Me.GroupBox3.TabIndex = 108
        Me.GroupBox3.TabStop = False
        Me.opt_Urkunde_ohne_Behindert4.AutoSize = True
        Me.opt_Urkunde_ohne_Behindert4.Checked = True
        Me.opt_Urkunde_ohne_Behindert4.Location = New System.Drawing.Point(144, 11)
        Me.opt_Urkunde_ohne_Behindert4.Name = "opt_Urkunde_ohne_Behindert4"
        Me.opt_Urkunde_ohne_Behindert4.Size = New System.Drawing.Size(87, 20)
        Me.opt_Urkunde_ohne_Behindert4.TabIndex = 3
        Me.opt_Urkunde_ohne_Behindert4.TabStop = True
        Me.opt_Urkunde_ohne_Behindert4.Text = "kein Wert"
        Me.opt_Urkunde_ohne_Behindert4.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Gold_Behindert4.AutoSize = True
        Me.opt_Urkunde_Gold_Behindert4.Location = New System.Drawing.Point(95, 11)
        Me.opt_Urkunde_Gold_Behindert4.Name = "opt_Urkunde_Gold_Behindert4"
        Me.opt_Urkunde_Gold_Behindert4.Size = New System.Drawing.Size(44, 20)
        Me.opt_Urkunde_Gold_Behindert4.TabIndex = 2
        Me.opt_Urkunde_Gold_Behindert4.Text = "Go"
        Me.opt_Urkunde_Gold_Behindert4.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Silber_Behindert4.AutoSize = True
        Me.opt_Urkunde_Silber_Behindert4.Location = New System.Drawing.Point(51, 11)
        Me.opt_Urkunde_Silber_Behindert4.Name = "opt_Urkunde_Silber_Behindert4"
        Me.opt_Urkunde_Silber_Behindert4.Size = New System.Drawing.Size(39, 20)
        Me.opt_Urkunde_Silber_Behindert4.TabIndex = 1
        Me.opt_Urkunde_Silber_Behindert4.Text = "Si"
        Me.opt_Urkunde_Silber_Behindert4.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Bronze_Behindert4.AutoSize = True
        Me.opt_Urkunde_Bronze_Behindert4.Location = New System.Drawing.Point(6, 11)
        Me.opt_Urkunde_Bronze_Behindert4.Name = "opt_Urkunde_Bronze_Behindert4"
        Me.opt_Urkunde_Bronze_Behindert4.Size = New System.Drawing.Size(40, 20)
        Me.opt_Urkunde_Bronze_Behindert4.TabIndex = 0
        Me.opt_Urkunde_Bronze_Behindert4.Text = "Br"
        Me.opt_Urkunde_Bronze_Behindert4.UseVisualStyleBackColor = True
        Me.GroupBox2.Controls.Add(Me.opt_Urkunde_ohne_Behindert3)
        Me.GroupBox2.Controls.Add(Me.opt_Urkunde_Gold_Behindert3)
        Me.GroupBox2.Controls.Add(Me.opt_Urkunde_Silber_Behindert3)
        Me.GroupBox2.Controls.Add(Me.opt_Urkunde_Bronze_Behindert3)
        Me.GroupBox2.Location = New System.Drawing.Point(200, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 32)
        Me.GroupBox2.TabIndex = 107
        Me.GroupBox2.TabStop = False
        Me.opt_Urkunde_ohne_Behindert3.AutoSize = True
        Me.opt_Urkunde_ohne_Behindert3.Checked = True
        Me.opt_Urkunde_ohne_Behindert3.Location = New System.Drawing.Point(144, 11)
        Me.opt_Urkunde_ohne_Behindert3.Name = "opt_Urkunde_ohne_Behindert3"
        Me.opt_Urkunde_ohne_Behindert3.Size = New System.Drawing.Size(87, 20)
        Me.opt_Urkunde_ohne_Behindert3.TabIndex = 3
        Me.opt_Urkunde_ohne_Behindert3.TabStop = True
        Me.opt_Urkunde_ohne_Behindert3.Text = "kein Wert"
        Me.opt_Urkunde_ohne_Behindert3.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Gold_Behindert3.AutoSize = True
        Me.opt_Urkunde_Gold_Behindert3.Location = New System.Drawing.Point(95, 11)
        Me.opt_Urkunde_Gold_Behindert3.Name = "opt_Urkunde_Gold_Behindert3"
        Me.opt_Urkunde_Gold_Behindert3.Size = New System.Drawing.Size(44, 20)
        Me.opt_Urkunde_Gold_Behindert3.TabIndex = 2
        Me.opt_Urkunde_Gold_Behindert3.Text = "Go"
        Me.opt_Urkunde_Gold_Behindert3.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Silber_Behindert3.AutoSize = True
        Me.opt_Urkunde_Silber_Behindert3.Location = New System.Drawing.Point(51, 11)
        Me.opt_Urkunde_Silber_Behindert3.Name = "opt_Urkunde_Silber_Behindert3"
        Me.opt_Urkunde_Silber_Behindert3.Size = New System.Drawing.Size(39, 20)
        Me.opt_Urkunde_Silber_Behindert3.TabIndex = 1
        Me.opt_Urkunde_Silber_Behindert3.Text = "Si"
        Me.opt_Urkunde_Silber_Behindert3.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Bronze_Behindert3.AutoSize = True
        Me.opt_Urkunde_Bronze_Behindert3.Location = New System.Drawing.Point(6, 11)
        Me.opt_Urkunde_Bronze_Behindert3.Name = "opt_Urkunde_Bronze_Behindert3"
        Me.opt_Urkunde_Bronze_Behindert3.Size = New System.Drawing.Size(40, 20)
        Me.opt_Urkunde_Bronze_Behindert3.TabIndex = 0
        Me.opt_Urkunde_Bronze_Behindert3.Text = "Br"
        Me.opt_Urkunde_Bronze_Behindert3.UseVisualStyleBackColor = True
        Me.GroupBox1.Controls.Add(Me.opt_Urkunde_ohne_Behindert2)
        Me.GroupBox1.Controls.Add(Me.opt_Urkunde_Gold_Behindert2)
        Me.GroupBox1.Controls.Add(Me.opt_Urkunde_Silber_Behindert2)
        Me.GroupBox1.Controls.Add(Me.opt_Urkunde_Bronze_Behindert2)
        Me.GroupBox1.Location = New System.Drawing.Point(200, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 32)
        Me.GroupBox1.TabIndex = 106
        Me.GroupBox1.TabStop = False
        Me.opt_Urkunde_ohne_Behindert2.AutoSize = True
        Me.opt_Urkunde_ohne_Behindert2.Checked = True
        Me.opt_Urkunde_ohne_Behindert2.Location = New System.Drawing.Point(146, 9)
        Me.opt_Urkunde_ohne_Behindert2.Name = "opt_Urkunde_ohne_Behindert2"
        Me.opt_Urkunde_ohne_Behindert2.Size = New System.Drawing.Size(87, 20)
        Me.opt_Urkunde_ohne_Behindert2.TabIndex = 3
        Me.opt_Urkunde_ohne_Behindert2.TabStop = True
        Me.opt_Urkunde_ohne_Behindert2.Text = "kein Wert"
        Me.opt_Urkunde_ohne_Behindert2.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Gold_Behindert2.AutoSize = True
        Me.opt_Urkunde_Gold_Behindert2.Location = New System.Drawing.Point(97, 9)
        Me.opt_Urkunde_Gold_Behindert2.Name = "opt_Urkunde_Gold_Behindert2"
        Me.opt_Urkunde_Gold_Behindert2.Size = New System.Drawing.Size(44, 20)
        Me.opt_Urkunde_Gold_Behindert2.TabIndex = 2
        Me.opt_Urkunde_Gold_Behindert2.Text = "Go"
        Me.opt_Urkunde_Gold_Behindert2.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Silber_Behindert2.AutoSize = True
        Me.opt_Urkunde_Silber_Behindert2.Location = New System.Drawing.Point(53, 9)
        Me.opt_Urkunde_Silber_Behindert2.Name = "opt_Urkunde_Silber_Behindert2"
        Me.opt_Urkunde_Silber_Behindert2.Size = New System.Drawing.Size(39, 20)
        Me.opt_Urkunde_Silber_Behindert2.TabIndex = 1
        Me.opt_Urkunde_Silber_Behindert2.Text = "Si"
        Me.opt_Urkunde_Silber_Behindert2.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Bronze_Behindert2.AutoSize = True
        Me.opt_Urkunde_Bronze_Behindert2.Location = New System.Drawing.Point(7, 9)
        Me.opt_Urkunde_Bronze_Behindert2.Name = "opt_Urkunde_Bronze_Behindert2"
        Me.opt_Urkunde_Bronze_Behindert2.Size = New System.Drawing.Size(40, 20)
        Me.opt_Urkunde_Bronze_Behindert2.TabIndex = 0
        Me.opt_Urkunde_Bronze_Behindert2.Text = "Br"
        Me.opt_Urkunde_Bronze_Behindert2.UseVisualStyleBackColor = True
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(659, 153)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(61, 41)
        Me.Button1.TabIndex = 105
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        Me.GroupBox6.Controls.Add(Me.opt_Urkunde_ohne_Behindert1)
        Me.GroupBox6.Controls.Add(Me.opt_Urkunde_Gold_Behindert1)
        Me.GroupBox6.Controls.Add(Me.opt_Urkunde_Silber_Behindert1)
        Me.GroupBox6.Controls.Add(Me.opt_Urkunde_Bronze_Behindert1)
        Me.GroupBox6.Location = New System.Drawing.Point(200, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(232, 32)
        Me.GroupBox6.TabIndex = 59
        Me.GroupBox6.TabStop = False
        Me.opt_Urkunde_ohne_Behindert1.AutoSize = True
        Me.opt_Urkunde_ohne_Behindert1.Checked = True
        Me.opt_Urkunde_ohne_Behindert1.Location = New System.Drawing.Point(146, 10)
        Me.opt_Urkunde_ohne_Behindert1.Name = "opt_Urkunde_ohne_Behindert1"
        Me.opt_Urkunde_ohne_Behindert1.Size = New System.Drawing.Size(87, 20)
        Me.opt_Urkunde_ohne_Behindert1.TabIndex = 3
        Me.opt_Urkunde_ohne_Behindert1.TabStop = True
        Me.opt_Urkunde_ohne_Behindert1.Text = "kein Wert"
        Me.opt_Urkunde_ohne_Behindert1.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Gold_Behindert1.AutoSize = True
        Me.opt_Urkunde_Gold_Behindert1.Location = New System.Drawing.Point(95, 10)
        Me.opt_Urkunde_Gold_Behindert1.Name = "opt_Urkunde_Gold_Behindert1"
        Me.opt_Urkunde_Gold_Behindert1.Size = New System.Drawing.Size(44, 20)
        Me.opt_Urkunde_Gold_Behindert1.TabIndex = 2
        Me.opt_Urkunde_Gold_Behindert1.Text = "Go"
        Me.opt_Urkunde_Gold_Behindert1.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Silber_Behindert1.AutoSize = True
        Me.opt_Urkunde_Silber_Behindert1.Location = New System.Drawing.Point(51, 10)
        Me.opt_Urkunde_Silber_Behindert1.Name = "opt_Urkunde_Silber_Behindert1"
        Me.opt_Urkunde_Silber_Behindert1.Size = New System.Drawing.Size(39, 20)
        Me.opt_Urkunde_Silber_Behindert1.TabIndex = 1
        Me.opt_Urkunde_Silber_Behindert1.Text = "Si"
        Me.opt_Urkunde_Silber_Behindert1.UseVisualStyleBackColor = True
        Me.opt_Urkunde_Bronze_Behindert1.AutoSize = True
        Me.opt_Urkunde_Bronze_Behindert1.Location = New System.Drawing.Point(6, 10)
        Me.opt_Urkunde_Bronze_Behindert1.Name = "opt_Urkunde_Bronze_Behindert1"
        Me.opt_Urkunde_Bronze_Behindert1.Size = New System.Drawing.Size(40, 20)
        Me.opt_Urkunde_Bronze_Behindert1.TabIndex = 0
        Me.opt_Urkunde_Bronze_Behindert1.Text = "Br"
        Me.opt_Urkunde_Bronze_Behindert1.UseVisualStyleBackColor = True
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Location = New System.Drawing.Point(7, 18)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(169, 49)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "keine Sportwerteverarbeitung." & vbCrLf & "Nur Prüfdatum, Prüfer und" & vbCrLf & "Schwimmnachweis" & vbCrLf
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Grp_Behinderte_Ausgleichbedingungen.BackColor = System.Drawing.Color.PeachPuff
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.lbl_Info_Ausgleichsdisziplin)
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.btn_Beh_Ausgleich_setzen)
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.Label33)
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.lbl_Ausgleichsbedingung)
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.tb_Beh_Ausgleichsbedingung)
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.cmd_Hilfe_behindert)
        Me.Grp_Behinderte_Ausgleichbedingungen.Controls.Add(Me.grp_Urkunde_behindert1)
        Me.Grp_Behinderte_Ausgleichbedingungen.Location = New System.Drawing.Point(175, 273)
        Me.Grp_Behinderte_Ausgleichbedingungen.Name = "Grp_Behinderte_Ausgleichbedingungen"
        Me.Grp_Behinderte_Ausgleichbedingungen.Size = New System.Drawing.Size(128, 39)
        Me.Grp_Behinderte_Ausgleichbedingungen.TabIndex = 56
        Me.Grp_Behinderte_Ausgleichbedingungen.TabStop = False
        Me.Grp_Behinderte_Ausgleichbedingungen.UseCompatibleTextRendering = True
        Me.Grp_Behinderte_Ausgleichbedingungen.Visible = False
        Me.lbl_Info_Ausgleichsdisziplin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Ausgleichsdisziplin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_Ausgleichsdisziplin.Image = CType(resources.GetObject("lbl_Info_Ausgleichsdisziplin.Image"), System.Drawing.Image)
        Me.lbl_Info_Ausgleichsdisziplin.Location = New System.Drawing.Point(381, 94)
        Me.lbl_Info_Ausgleichsdisziplin.Name = "lbl_Info_Ausgleichsdisziplin"
        Me.lbl_Info_Ausgleichsdisziplin.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Ausgleichsdisziplin.TabIndex = 110
        Me.btn_Beh_Ausgleich_setzen.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Beh_Ausgleich_setzen.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Beh_Ausgleich_setzen.Image = CType(resources.GetObject("btn_Beh_Ausgleich_setzen.Image"), System.Drawing.Image)
        Me.btn_Beh_Ausgleich_setzen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Beh_Ausgleich_setzen.Location = New System.Drawing.Point(368, 22)
        Me.btn_Beh_Ausgleich_setzen.Name = "btn_Beh_Ausgleich_setzen"
        Me.btn_Beh_Ausgleich_setzen.Size = New System.Drawing.Size(100, 59)
        Me.btn_Beh_Ausgleich_setzen.TabIndex = 109
        Me.btn_Beh_Ausgleich_setzen.Text = "OK"
        Me.btn_Beh_Ausgleich_setzen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Beh_Ausgleich_setzen.UseVisualStyleBackColor = False
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Location = New System.Drawing.Point(105, 75)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(123, 21)
        Me.Label33.TabIndex = 108
        Me.Label33.Text = "Stufe wählen:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Ausgleichsbedingung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Ausgleichsbedingung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
