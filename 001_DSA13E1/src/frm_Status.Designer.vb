Partial Class frm_Status
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle147 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle148 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle149 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle150 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle151 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle152 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle153 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle154 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle155 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle156 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle157 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle158 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle159 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle160 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle161 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle162 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle163 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle164 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Status))
        Dim DataGridViewCellStyle165 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle166 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle167 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle168 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle169 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle170 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle171 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle172 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle173 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle174 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle175 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle176 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle177 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle178 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle179 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle180 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle181 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle182 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle183 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle184 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle185 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle186 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle187 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle188 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle189 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle190 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle191 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle192 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle193 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle194 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle195 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle196 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle197 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle198 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle199 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle200 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle201 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_Schließen = New System.Windows.Forms.Button()
        Me.DaGr_Erwerber = New System.Windows.Forms.DataGridView()
        Me.lfdNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xDSNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xStNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.beh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBehKl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gast = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xDWsperre = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xFotosperre = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dsaRiege = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xNachname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vorname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGeschlecht = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gruppe1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGruppe2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxKlasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xDSAs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSchwimmnachweis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAuswahl = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Urkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGrp1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGrp2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGrp3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGrp4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xLaufzettelgedruckt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xPrüfkartegedruckt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUrkundendatei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUrkundegedruckt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xVerbessern = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xAbz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xAbzeichen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBiColor = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xBiColorAbzeichen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAdresse = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btn_Reset_Grid_Erwerber = New System.Windows.Forms.Button()
        Me.lbl_Anzahl_DS_im_Grid = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.rdb_Urkundeninhaber_ohne_SNachw = New System.Windows.Forms.RadioButton()
        Me.rdb_DS_ohne_SNachw = New System.Windows.Forms.RadioButton()
        Me.rdb_fehlendeGruppen = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Info_Bedienung_Grid = New System.Windows.Forms.Label()
        Me.btn_Hilfe = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_GesperrteDS = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdb_Urkundeninhaber_mit_SNachw = New System.Windows.Forms.RadioButton()
        Me.rdb_DS_mit_SNachw = New System.Windows.Forms.RadioButton()
        Me.rdb_Urkundeninhaber = New System.Windows.Forms.RadioButton()
        Me.btn_Flags_löschen = New System.Windows.Forms.Button()
        Me.lbl_Moment = New System.Windows.Forms.Label()
        Me.chk_Bicolor = New System.Windows.Forms.CheckBox()
        Me.lbl_Spalte_Sortierung = New System.Windows.Forms.Label()
        Me.tb_Suchen = New System.Windows.Forms.TextBox()
        Me.rdb_Urkunden_bestellen = New System.Windows.Forms.RadioButton()
        Me.lbl_disziplinen = New System.Windows.Forms.Label()
        Me.DaGr_BJS = New System.Windows.Forms.DataGridView()
        Me.xNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bjsDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bjsStartNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBeh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBehKls = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xRiege = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSNachname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xgs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKlasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGruppe1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSGruppe2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xPkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJS_Urkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x800 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x1000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x2000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x3000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xWeit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xhoch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xschlagball = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xschleuderball = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xwurfball = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xkugel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xLFZ = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.xUrk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grp_Filter_DSA = New System.Windows.Forms.GroupBox()
        Me.grp_Urkunden_bestellen = New System.Windows.Forms.GroupBox()
        Me.btn_Urkundendatei_erstellen = New System.Windows.Forms.Button()
        Me.btn_Gruppenprüfkarte_drucken = New System.Windows.Forms.Button()
        Me.rdb_Wettkampfmatrix_anzeigen = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.grp_Sportfest_DSA = New System.Windows.Forms.GroupBox()
        Me.lbl_Riege_Nr = New System.Windows.Forms.Label()
        Me.tb_Riegen_Eingabe_DSA = New System.Windows.Forms.TextBox()
        Me.btn_Startnummern = New System.Windows.Forms.Button()
        Me.btn_Riegenverwaltung_DSA = New System.Windows.Forms.Button()
        Me.btn_Riegen_löschen_DSA = New System.Windows.Forms.Button()
        Me.btn_Filter_Dateneingabe_DSA_setzen = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rdb_DS_ohne_Leistungen = New System.Windows.Forms.RadioButton()
        Me.rdb_DS_mit_Leistungen = New System.Windows.Forms.RadioButton()
        Me.rdb_alle_DS = New System.Windows.Forms.RadioButton()
        Me.chk_Gruppe2_anzeigen = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.grp_Filter_BJS = New System.Windows.Forms.GroupBox()
        Me.chk_Ausdruck_A4_zentriert = New System.Windows.Forms.CheckBox()
        Me.chk_BJS_Bericht_Jungen = New System.Windows.Forms.CheckBox()
        Me.btn_BJS_Wettkampfmatrix = New System.Windows.Forms.Button()
        Me.grp_Sportfest_BJS = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb_Riegen_Eingabe_BJS = New System.Windows.Forms.TextBox()
        Me.btn_Riegenverwaltung_BJS = New System.Windows.Forms.Button()
        Me.btn_Riegen_löschen_BJS = New System.Windows.Forms.Button()
        Me.chk_Prüferunterschriften_nutzen = New System.Windows.Forms.CheckBox()
        Me.chk_mit_Urk_drucken = New System.Windows.Forms.CheckBox()
        Me.btn_Drucken_Ergebnisliste_MK = New System.Windows.Forms.Button()
        Me.btn_Filter_Dateneingabe_BJS_setzen = New System.Windows.Forms.Button()
        Me.lbl_Aktivierte_Disziplin = New System.Windows.Forms.Label()
        Me.rdb_BJS_mitLeistungen = New System.Windows.Forms.RadioButton()
        Me.rdb_BJS_ohneLeistungen = New System.Windows.Forms.RadioButton()
        Me.btn_BJS_Bericht_drucken = New System.Windows.Forms.Button()
        Me.btn_BJS_Laufzettel_drucken = New System.Windows.Forms.Button()
        Me.btn_BJS_Urkunde_Serie_drucken = New System.Windows.Forms.Button()
        Me.rdb_BJS_Urkundeninhaber = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_Drucke = New System.Windows.Forms.Label()
        Me.btn_Sperre = New System.Windows.Forms.Button()
        Me.lbl_CSV = New System.Windows.Forms.Label()
        Me.btn_Startnummer_löschen = New System.Windows.Forms.Button()
        Me.DaGr_MK = New System.Windows.Forms.DataGridView()
        Me.xMKlfdNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mkStartNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKBeh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKNachname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKVorname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKAK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxRiege = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKGruppe1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKGruppe2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxxKlasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKPkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xMKUrkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Punkte_anzeigen = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.grp_Startnummern = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tb_Startnummer_Start = New System.Windows.Forms.TextBox()
        Me.btn_Startnummern_schließen = New System.Windows.Forms.Button()
        Me.DaGr_Druck_MK = New System.Windows.Forms.DataGridView()
        Me.druckDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DruckAK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DruckPlatz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DruckName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DruckSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DruckPkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DruckUrkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdb_MK_als_Ergebnisliste = New System.Windows.Forms.RadioButton()
        Me.rdb_MK_als_Startliste = New System.Windows.Forms.RadioButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.rdb_KiLa_Liste = New System.Windows.Forms.RadioButton()
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_BJS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Filter_DSA.SuspendLayout()
        Me.grp_Urkunden_bestellen.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Sportfest_DSA.SuspendLayout()
        Me.grp_Filter_BJS.SuspendLayout()
        Me.grp_Sportfest_BJS.SuspendLayout()
        CType(Me.DaGr_MK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Startnummern.SuspendLayout()
        CType(Me.DaGr_Druck_MK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Schließen
        '
        Me.btn_Schließen.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Schließen.Location = New System.Drawing.Point(8, 2)
        Me.btn_Schließen.Name = "btn_Schließen"
        Me.btn_Schließen.Size = New System.Drawing.Size(62, 56)
        Me.btn_Schließen.TabIndex = 2
        Me.btn_Schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Schließen.UseVisualStyleBackColor = False
        '
        'DaGr_Erwerber
        '
        Me.DaGr_Erwerber.AllowUserToAddRows = False
        Me.DaGr_Erwerber.AllowUserToDeleteRows = False
        Me.DaGr_Erwerber.AllowUserToResizeRows = False
        Me.DaGr_Erwerber.CausesValidation = False
        DataGridViewCellStyle147.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle147.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle147.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle147.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle147.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle147.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle147.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_Erwerber.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle147
        Me.DaGr_Erwerber.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Erwerber.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.lfdNr, Me.xDSNr, Me.xStNr, Me.beh, Me.xBehKl, Me.Gast, Me.xDWsperre, Me.xFotosperre, Me.dsaRiege, Me.xNachname, Me.Vorname, Me.xAlter, Me.AK, Me.xGeschlecht, Me.EJ, Me.xSparte, Me.Gruppe1, Me.xGruppe2, Me.xxKlasse, Me.xDSAs, Me.xSchwimmnachweis, Me.xAuswahl, Me.Urkunde, Me.xGrp1, Me.xGrp2, Me.xGrp3, Me.xGrp4, Me.xLaufzettelgedruckt, Me.xPrüfkartegedruckt, Me.xUrkundendatei, Me.xUrkundegedruckt, Me.xVerbessern, Me.xAbz, Me.xAbzeichen, Me.xBiColor, Me.xBiColorAbzeichen, Me.xAdresse})
        DataGridViewCellStyle148.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle148.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle148.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle148.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle148.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle148.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_Erwerber.DefaultCellStyle = DataGridViewCellStyle148
        Me.DaGr_Erwerber.Location = New System.Drawing.Point(8, 157)
        Me.DaGr_Erwerber.MultiSelect = False
        Me.DaGr_Erwerber.Name = "DaGr_Erwerber"
        Me.DaGr_Erwerber.ReadOnly = True
        DataGridViewCellStyle149.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle149.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle149.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle149.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle149.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle149.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_Erwerber.RowHeadersDefaultCellStyle = DataGridViewCellStyle149
        Me.DaGr_Erwerber.RowHeadersVisible = False
        Me.DaGr_Erwerber.RowHeadersWidth = 51
        Me.DaGr_Erwerber.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Erwerber.Size = New System.Drawing.Size(1323, 76)
        Me.DaGr_Erwerber.TabIndex = 43
        Me.DaGr_Erwerber.TabStop = False
        '
        'lfdNr
        '
        DataGridViewCellStyle150.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle150.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfdNr.DefaultCellStyle = DataGridViewCellStyle150
        Me.lfdNr.HeaderText = "lfd. Nr."
        Me.lfdNr.MinimumWidth = 6
        Me.lfdNr.Name = "lfdNr"
        Me.lfdNr.ReadOnly = True
        Me.lfdNr.Width = 30
        '
        'xDSNr
        '
        Me.xDSNr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle151.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xDSNr.DefaultCellStyle = DataGridViewCellStyle151
        Me.xDSNr.HeaderText = "DS Nr"
        Me.xDSNr.MaxInputLength = 4
        Me.xDSNr.MinimumWidth = 6
        Me.xDSNr.Name = "xDSNr"
        Me.xDSNr.ReadOnly = True
        Me.xDSNr.Width = 32
        '
        'xStNr
        '
        Me.xStNr.HeaderText = "Start Nr"
        Me.xStNr.MinimumWidth = 6
        Me.xStNr.Name = "xStNr"
        Me.xStNr.ReadOnly = True
        Me.xStNr.Visible = False
        Me.xStNr.Width = 40
        '
        'beh
        '
        DataGridViewCellStyle152.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.beh.DefaultCellStyle = DataGridViewCellStyle152
        Me.beh.HeaderText = "Beh."
        Me.beh.MinimumWidth = 6
        Me.beh.Name = "beh"
        Me.beh.ReadOnly = True
        Me.beh.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.beh.Width = 32
        '
        'xBehKl
        '
        DataGridViewCellStyle153.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xBehKl.DefaultCellStyle = DataGridViewCellStyle153
        Me.xBehKl.HeaderText = "Beh. Kl."
        Me.xBehKl.MinimumWidth = 6
        Me.xBehKl.Name = "xBehKl"
        Me.xBehKl.ReadOnly = True
        Me.xBehKl.Width = 32
        '
        'Gast
        '
        Me.Gast.FalseValue = "FALSE"
        Me.Gast.HeaderText = "Gast"
        Me.Gast.MinimumWidth = 6
        Me.Gast.Name = "Gast"
        Me.Gast.ReadOnly = True
        Me.Gast.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gast.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Gast.TrueValue = "TRUE"
        Me.Gast.Width = 33
        '
        'xDWsperre
        '
        DataGridViewCellStyle154.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle154.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle154.NullValue = False
        Me.xDWsperre.DefaultCellStyle = DataGridViewCellStyle154
        Me.xDWsperre.FalseValue = "FALSE"
        Me.xDWsperre.HeaderText = "Weiter- gabe Sperre"
        Me.xDWsperre.MinimumWidth = 6
        Me.xDWsperre.Name = "xDWsperre"
        Me.xDWsperre.ReadOnly = True
        Me.xDWsperre.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xDWsperre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xDWsperre.TrueValue = "TRUE"
        Me.xDWsperre.Width = 43
        '
        'xFotosperre
        '
        Me.xFotosperre.FalseValue = "FALSE"
        Me.xFotosperre.HeaderText = "Foto- sperre"
        Me.xFotosperre.MinimumWidth = 6
        Me.xFotosperre.Name = "xFotosperre"
        Me.xFotosperre.ReadOnly = True
        Me.xFotosperre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xFotosperre.TrueValue = "TRUE"
        Me.xFotosperre.Width = 43
        '
        'dsaRiege
        '
        Me.dsaRiege.HeaderText = "Riege"
        Me.dsaRiege.MinimumWidth = 6
        Me.dsaRiege.Name = "dsaRiege"
        Me.dsaRiege.ReadOnly = True
        Me.dsaRiege.Visible = False
        Me.dsaRiege.Width = 40
        '
        'xNachname
        '
        Me.xNachname.HeaderText = "Nachname"
        Me.xNachname.MinimumWidth = 6
        Me.xNachname.Name = "xNachname"
        Me.xNachname.ReadOnly = True
        Me.xNachname.Width = 101
        '
        'Vorname
        '
        Me.Vorname.HeaderText = "Vorname"
        Me.Vorname.MinimumWidth = 6
        Me.Vorname.Name = "Vorname"
        Me.Vorname.ReadOnly = True
        Me.Vorname.Width = 89
        '
        'xAlter
        '
        DataGridViewCellStyle155.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xAlter.DefaultCellStyle = DataGridViewCellStyle155
        Me.xAlter.HeaderText = "Alter"
        Me.xAlter.MinimumWidth = 6
        Me.xAlter.Name = "xAlter"
        Me.xAlter.ReadOnly = True
        Me.xAlter.Width = 35
        '
        'AK
        '
        Me.AK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AK.HeaderText = "AK"
        Me.AK.MinimumWidth = 6
        Me.AK.Name = "AK"
        Me.AK.ReadOnly = True
        Me.AK.Width = 46
        '
        'xGeschlecht
        '
        Me.xGeschlecht.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle156.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xGeschlecht.DefaultCellStyle = DataGridViewCellStyle156
        Me.xGeschlecht.HeaderText = "GS"
        Me.xGeschlecht.MinimumWidth = 6
        Me.xGeschlecht.Name = "xGeschlecht"
        Me.xGeschlecht.ReadOnly = True
        Me.xGeschlecht.Width = 25
        '
        'EJ
        '
        Me.EJ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle157.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.EJ.DefaultCellStyle = DataGridViewCellStyle157
        Me.EJ.HeaderText = "Ju. Er."
        Me.EJ.MinimumWidth = 6
        Me.EJ.Name = "EJ"
        Me.EJ.ReadOnly = True
        Me.EJ.Width = 24
        '
        'xSparte
        '
        Me.xSparte.HeaderText = "Sparte"
        Me.xSparte.MinimumWidth = 6
        Me.xSparte.Name = "xSparte"
        Me.xSparte.ReadOnly = True
        Me.xSparte.Width = 125
        '
        'Gruppe1
        '
        Me.Gruppe1.HeaderText = "Gruppe1"
        Me.Gruppe1.MinimumWidth = 6
        Me.Gruppe1.Name = "Gruppe1"
        Me.Gruppe1.ReadOnly = True
        Me.Gruppe1.Width = 90
        '
        'xGruppe2
        '
        Me.xGruppe2.HeaderText = "Gruppe 2"
        Me.xGruppe2.MinimumWidth = 6
        Me.xGruppe2.Name = "xGruppe2"
        Me.xGruppe2.ReadOnly = True
        Me.xGruppe2.Width = 90
        '
        'xxKlasse
        '
        Me.xxKlasse.HeaderText = "Klasse"
        Me.xxKlasse.MinimumWidth = 6
        Me.xxKlasse.Name = "xxKlasse"
        Me.xxKlasse.ReadOnly = True
        Me.xxKlasse.Width = 50
        '
        'xDSAs
        '
        DataGridViewCellStyle158.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xDSAs.DefaultCellStyle = DataGridViewCellStyle158
        Me.xDSAs.HeaderText = "DSAs"
        Me.xDSAs.MinimumWidth = 6
        Me.xDSAs.Name = "xDSAs"
        Me.xDSAs.ReadOnly = True
        Me.xDSAs.Width = 40
        '
        'xSchwimmnachweis
        '
        DataGridViewCellStyle159.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xSchwimmnachweis.DefaultCellStyle = DataGridViewCellStyle159
        Me.xSchwimmnachweis.HeaderText = "Schw. nachw. bis"
        Me.xSchwimmnachweis.MinimumWidth = 6
        Me.xSchwimmnachweis.Name = "xSchwimmnachweis"
        Me.xSchwimmnachweis.ReadOnly = True
        Me.xSchwimmnachweis.Width = 50
        '
        'xAuswahl
        '
        Me.xAuswahl.HeaderText = "Einzel- aus- wahl"
        Me.xAuswahl.MinimumWidth = 6
        Me.xAuswahl.Name = "xAuswahl"
        Me.xAuswahl.ReadOnly = True
        Me.xAuswahl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xAuswahl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xAuswahl.Visible = False
        Me.xAuswahl.Width = 43
        '
        'Urkunde
        '
        DataGridViewCellStyle160.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Urkunde.DefaultCellStyle = DataGridViewCellStyle160
        Me.Urkunde.HeaderText = "Urk."
        Me.Urkunde.MinimumWidth = 6
        Me.Urkunde.Name = "Urkunde"
        Me.Urkunde.ReadOnly = True
        Me.Urkunde.Width = 42
        '
        'xGrp1
        '
        Me.xGrp1.HeaderText = "Grp. 1"
        Me.xGrp1.MinimumWidth = 6
        Me.xGrp1.Name = "xGrp1"
        Me.xGrp1.ReadOnly = True
        Me.xGrp1.Width = 35
        '
        'xGrp2
        '
        Me.xGrp2.HeaderText = "Grp. 2"
        Me.xGrp2.MinimumWidth = 6
        Me.xGrp2.Name = "xGrp2"
        Me.xGrp2.ReadOnly = True
        Me.xGrp2.Width = 35
        '
        'xGrp3
        '
        Me.xGrp3.HeaderText = "Grp. 3"
        Me.xGrp3.MinimumWidth = 6
        Me.xGrp3.Name = "xGrp3"
        Me.xGrp3.ReadOnly = True
        Me.xGrp3.Width = 35
        '
        'xGrp4
        '
        Me.xGrp4.HeaderText = "Grp. 4"
        Me.xGrp4.MinimumWidth = 6
        Me.xGrp4.Name = "xGrp4"
        Me.xGrp4.ReadOnly = True
        Me.xGrp4.Width = 35
        '
        'xLaufzettelgedruckt
        '
        Me.xLaufzettelgedruckt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle161.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xLaufzettelgedruckt.DefaultCellStyle = DataGridViewCellStyle161
        Me.xLaufzettelgedruckt.HeaderText = "Laufzettel gedruckt"
        Me.xLaufzettelgedruckt.MinimumWidth = 6
        Me.xLaufzettelgedruckt.Name = "xLaufzettelgedruckt"
        Me.xLaufzettelgedruckt.ReadOnly = True
        Me.xLaufzettelgedruckt.Width = 62
        '
        'xPrüfkartegedruckt
        '
        Me.xPrüfkartegedruckt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle162.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xPrüfkartegedruckt.DefaultCellStyle = DataGridViewCellStyle162
        Me.xPrüfkartegedruckt.HeaderText = "Prüfkarte gedruckt"
        Me.xPrüfkartegedruckt.MinimumWidth = 6
        Me.xPrüfkartegedruckt.Name = "xPrüfkartegedruckt"
        Me.xPrüfkartegedruckt.ReadOnly = True
        Me.xPrüfkartegedruckt.Width = 62
        '
        'xUrkundendatei
        '
        Me.xUrkundendatei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle163.Format = "d"
        DataGridViewCellStyle163.NullValue = Nothing
        Me.xUrkundendatei.DefaultCellStyle = DataGridViewCellStyle163
        Me.xUrkundendatei.HeaderText = "Urkunden- datei"
        Me.xUrkundendatei.MinimumWidth = 6
        Me.xUrkundendatei.Name = "xUrkundendatei"
        Me.xUrkundendatei.ReadOnly = True
        Me.xUrkundendatei.Width = 62
        '
        'xUrkundegedruckt
        '
        Me.xUrkundegedruckt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle164.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle164.Format = "d"
        DataGridViewCellStyle164.NullValue = Nothing
        Me.xUrkundegedruckt.DefaultCellStyle = DataGridViewCellStyle164
        Me.xUrkundegedruckt.HeaderText = "Urkunde beurkundet"
        Me.xUrkundegedruckt.MinimumWidth = 6
        Me.xUrkundegedruckt.Name = "xUrkundegedruckt"
        Me.xUrkundegedruckt.ReadOnly = True
        Me.xUrkundegedruckt.Width = 62
        '
        'xVerbessern
        '
        Me.xVerbessern.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xVerbessern.FalseValue = "FALSE"
        Me.xVerbessern.HeaderText = "DSA fertig"
        Me.xVerbessern.MinimumWidth = 6
        Me.xVerbessern.Name = "xVerbessern"
        Me.xVerbessern.ReadOnly = True
        Me.xVerbessern.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xVerbessern.TrueValue = "TRUE"
        Me.xVerbessern.Width = 38
        '
        'xAbz
        '
        Me.xAbz.HeaderText = "Abz. Ja"
        Me.xAbz.MinimumWidth = 6
        Me.xAbz.Name = "xAbz"
        Me.xAbz.ReadOnly = True
        Me.xAbz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xAbz.Width = 38
        '
        'xAbzeichen
        '
        Me.xAbzeichen.HeaderText = "Abz. Stufe"
        Me.xAbzeichen.MinimumWidth = 6
        Me.xAbzeichen.Name = "xAbzeichen"
        Me.xAbzeichen.ReadOnly = True
        Me.xAbzeichen.Width = 55
        '
        'xBiColor
        '
        Me.xBiColor.HeaderText = "BiColor Ja"
        Me.xBiColor.MinimumWidth = 6
        Me.xBiColor.Name = "xBiColor"
        Me.xBiColor.ReadOnly = True
        Me.xBiColor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xBiColor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xBiColor.Width = 38
        '
        'xBiColorAbzeichen
        '
        Me.xBiColorAbzeichen.HeaderText = "Bi Color"
        Me.xBiColorAbzeichen.MinimumWidth = 6
        Me.xBiColorAbzeichen.Name = "xBiColorAbzeichen"
        Me.xBiColorAbzeichen.ReadOnly = True
        Me.xBiColorAbzeichen.Width = 40
        '
        'xAdresse
        '
        Me.xAdresse.HeaderText = "Adr."
        Me.xAdresse.MinimumWidth = 6
        Me.xAdresse.Name = "xAdresse"
        Me.xAdresse.ReadOnly = True
        Me.xAdresse.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xAdresse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xAdresse.Visible = False
        Me.xAdresse.Width = 30
        '
        'btn_Reset_Grid_Erwerber
        '
        Me.btn_Reset_Grid_Erwerber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Reset_Grid_Erwerber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Reset_Grid_Erwerber.Enabled = False
        Me.btn_Reset_Grid_Erwerber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Reset_Grid_Erwerber.Location = New System.Drawing.Point(221, 66)
        Me.btn_Reset_Grid_Erwerber.Name = "btn_Reset_Grid_Erwerber"
        Me.btn_Reset_Grid_Erwerber.Size = New System.Drawing.Size(68, 53)
        Me.btn_Reset_Grid_Erwerber.TabIndex = 58
        Me.btn_Reset_Grid_Erwerber.Text = "Tabelle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reset"
        Me.btn_Reset_Grid_Erwerber.UseVisualStyleBackColor = False
        '
        'lbl_Anzahl_DS_im_Grid
        '
        Me.lbl_Anzahl_DS_im_Grid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Anzahl_DS_im_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Anzahl_DS_im_Grid.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Anzahl_DS_im_Grid.Location = New System.Drawing.Point(91, 19)
        Me.lbl_Anzahl_DS_im_Grid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Anzahl_DS_im_Grid.Name = "lbl_Anzahl_DS_im_Grid"
        Me.lbl_Anzahl_DS_im_Grid.Size = New System.Drawing.Size(41, 17)
        Me.lbl_Anzahl_DS_im_Grid.TabIndex = 59
        Me.lbl_Anzahl_DS_im_Grid.Text = "0000"
        Me.lbl_Anzahl_DS_im_Grid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "behindert48.ico")
        Me.ImageList1.Images.SetKeyName(1, "gesperrt48.ico")
        '
        'rdb_Urkundeninhaber_ohne_SNachw
        '
        Me.rdb_Urkundeninhaber_ohne_SNachw.AutoSize = True
        Me.rdb_Urkundeninhaber_ohne_SNachw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Urkundeninhaber_ohne_SNachw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Urkundeninhaber_ohne_SNachw.Location = New System.Drawing.Point(6, 84)
        Me.rdb_Urkundeninhaber_ohne_SNachw.Name = "rdb_Urkundeninhaber_ohne_SNachw"
        Me.rdb_Urkundeninhaber_ohne_SNachw.Size = New System.Drawing.Size(210, 20)
        Me.rdb_Urkundeninhaber_ohne_SNachw.TabIndex = 61
        Me.rdb_Urkundeninhaber_ohne_SNachw.Text = "Urkunden ohne Schwimmn."
        Me.rdb_Urkundeninhaber_ohne_SNachw.UseVisualStyleBackColor = True
        '
        'rdb_DS_ohne_SNachw
        '
        Me.rdb_DS_ohne_SNachw.AutoSize = True
        Me.rdb_DS_ohne_SNachw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_DS_ohne_SNachw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_DS_ohne_SNachw.Location = New System.Drawing.Point(6, 24)
        Me.rdb_DS_ohne_SNachw.Name = "rdb_DS_ohne_SNachw"
        Me.rdb_DS_ohne_SNachw.Size = New System.Drawing.Size(274, 20)
        Me.rdb_DS_ohne_SNachw.TabIndex = 62
        Me.rdb_DS_ohne_SNachw.Text = "Datensätze ohne Schwimmnachweis"
        Me.rdb_DS_ohne_SNachw.UseVisualStyleBackColor = True
        '
        'rdb_fehlendeGruppen
        '
        Me.rdb_fehlendeGruppen.AutoSize = True
        Me.rdb_fehlendeGruppen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_fehlendeGruppen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_fehlendeGruppen.Location = New System.Drawing.Point(491, 16)
        Me.rdb_fehlendeGruppen.Name = "rdb_fehlendeGruppen"
        Me.rdb_fehlendeGruppen.Size = New System.Drawing.Size(126, 20)
        Me.rdb_fehlendeGruppen.TabIndex = 63
        Me.rdb_fehlendeGruppen.Text = "es fehlen noch"
        Me.rdb_fehlendeGruppen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(533, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 16)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Gruppe/Gruppen"
        '
        'lbl_Info_Bedienung_Grid
        '
        Me.lbl_Info_Bedienung_Grid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Bedienung_Grid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_Bedienung_Grid.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Bedienung_Grid.Image = My.Resources.Resources.Info48
        Me.lbl_Info_Bedienung_Grid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Info_Bedienung_Grid.Location = New System.Drawing.Point(1214, 63)
        Me.lbl_Info_Bedienung_Grid.Name = "lbl_Info_Bedienung_Grid"
        Me.lbl_Info_Bedienung_Grid.Size = New System.Drawing.Size(117, 39)
        Me.lbl_Info_Bedienung_Grid.TabIndex = 66
        Me.lbl_Info_Bedienung_Grid.Text = "Tabellen-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "funktionen"
        Me.lbl_Info_Bedienung_Grid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe.Image = My.Resources.Resources.Fragezeichen48
        Me.btn_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe.Location = New System.Drawing.Point(1214, 9)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(117, 55)
        Me.btn_Hilfe.TabIndex = 67
        Me.btn_Hilfe.Text = "Hilfe anzeigen"
        Me.btn_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(78, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "gefiltert"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GesperrteDS
        '
        Me.lbl_GesperrteDS.BackColor = System.Drawing.Color.White
        Me.lbl_GesperrteDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_GesperrteDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GesperrteDS.Location = New System.Drawing.Point(12, 82)
        Me.lbl_GesperrteDS.Name = "lbl_GesperrteDS"
        Me.lbl_GesperrteDS.Size = New System.Drawing.Size(48, 25)
        Me.lbl_GesperrteDS.TabIndex = 69
        Me.lbl_GesperrteDS.Text = "0000"
        Me.lbl_GesperrteDS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 16)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "gesperrt"
        '
        'rdb_Urkundeninhaber_mit_SNachw
        '
        Me.rdb_Urkundeninhaber_mit_SNachw.AutoSize = True
        Me.rdb_Urkundeninhaber_mit_SNachw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Urkundeninhaber_mit_SNachw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Urkundeninhaber_mit_SNachw.Location = New System.Drawing.Point(6, 104)
        Me.rdb_Urkundeninhaber_mit_SNachw.Name = "rdb_Urkundeninhaber_mit_SNachw"
        Me.rdb_Urkundeninhaber_mit_SNachw.Size = New System.Drawing.Size(196, 20)
        Me.rdb_Urkundeninhaber_mit_SNachw.TabIndex = 71
        Me.rdb_Urkundeninhaber_mit_SNachw.Text = "Urkunden mit Schwimmn."
        Me.rdb_Urkundeninhaber_mit_SNachw.UseVisualStyleBackColor = True
        '
        'rdb_DS_mit_SNachw
        '
        Me.rdb_DS_mit_SNachw.AutoSize = True
        Me.rdb_DS_mit_SNachw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_DS_mit_SNachw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_DS_mit_SNachw.Location = New System.Drawing.Point(6, 44)
        Me.rdb_DS_mit_SNachw.Name = "rdb_DS_mit_SNachw"
        Me.rdb_DS_mit_SNachw.Size = New System.Drawing.Size(260, 20)
        Me.rdb_DS_mit_SNachw.TabIndex = 72
        Me.rdb_DS_mit_SNachw.Text = "Datensätze mit Schwimmnachweis"
        Me.rdb_DS_mit_SNachw.UseVisualStyleBackColor = True
        '
        'rdb_Urkundeninhaber
        '
        Me.rdb_Urkundeninhaber.AutoSize = True
        Me.rdb_Urkundeninhaber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Urkundeninhaber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Urkundeninhaber.Location = New System.Drawing.Point(6, 64)
        Me.rdb_Urkundeninhaber.Name = "rdb_Urkundeninhaber"
        Me.rdb_Urkundeninhaber.Size = New System.Drawing.Size(122, 20)
        Me.rdb_Urkundeninhaber.TabIndex = 73
        Me.rdb_Urkundeninhaber.Text = "alle Urkunden"
        Me.rdb_Urkundeninhaber.UseVisualStyleBackColor = True
        '
        'btn_Flags_löschen
        '
        Me.btn_Flags_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Flags_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Flags_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Flags_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Flags_löschen.Image = My.Resources.Resources.Papierkorb
        Me.btn_Flags_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Flags_löschen.Location = New System.Drawing.Point(716, 95)
        Me.btn_Flags_löschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Flags_löschen.Name = "btn_Flags_löschen"
        Me.btn_Flags_löschen.Size = New System.Drawing.Size(188, 46)
        Me.btn_Flags_löschen.TabIndex = 74
        Me.btn_Flags_löschen.Text = "DatumsFlags löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kein Flag gewählt"
        Me.btn_Flags_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Flags_löschen, "Löscht das Datum bei Urkundendatei, Prüfkarte gedruckt")
        Me.btn_Flags_löschen.UseVisualStyleBackColor = False
        Me.btn_Flags_löschen.Visible = False
        '
        'lbl_Moment
        '
        Me.lbl_Moment.AutoSize = True
        Me.lbl_Moment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Moment.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moment.Location = New System.Drawing.Point(290, 305)
        Me.lbl_Moment.Name = "lbl_Moment"
        Me.lbl_Moment.Size = New System.Drawing.Size(588, 75)
        Me.lbl_Moment.TabIndex = 75
        Me.lbl_Moment.Text = "Moment bitte........."
        '
        'chk_Bicolor
        '
        Me.chk_Bicolor.AutoSize = True
        Me.chk_Bicolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_Bicolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Bicolor.Location = New System.Drawing.Point(491, 61)
        Me.chk_Bicolor.Name = "chk_Bicolor"
        Me.chk_Bicolor.Size = New System.Drawing.Size(266, 20)
        Me.chk_Bicolor.TabIndex = 76
        Me.chk_Bicolor.Text = "nur Bicolor 5, 10, 15, usw. anzeigen"
        Me.chk_Bicolor.UseVisualStyleBackColor = True
        '
        'lbl_Spalte_Sortierung
        '
        Me.lbl_Spalte_Sortierung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Spalte_Sortierung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Spalte_Sortierung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Spalte_Sortierung.Location = New System.Drawing.Point(-2, 118)
        Me.lbl_Spalte_Sortierung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Spalte_Sortierung.Name = "lbl_Spalte_Sortierung"
        Me.lbl_Spalte_Sortierung.Size = New System.Drawing.Size(173, 26)
        Me.lbl_Spalte_Sortierung.TabIndex = 78
        Me.lbl_Spalte_Sortierung.Text = "suchen in Spalte Nachname"
        Me.lbl_Spalte_Sortierung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Suchen
        '
        Me.tb_Suchen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Suchen.Location = New System.Drawing.Point(179, 124)
        Me.tb_Suchen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Suchen.MaxLength = 50
        Me.tb_Suchen.Name = "tb_Suchen"
        Me.tb_Suchen.Size = New System.Drawing.Size(114, 22)
        Me.tb_Suchen.TabIndex = 77
        Me.tb_Suchen.TabStop = False
        '
        'rdb_Urkunden_bestellen
        '
        Me.rdb_Urkunden_bestellen.AutoSize = True
        Me.rdb_Urkunden_bestellen.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.rdb_Urkunden_bestellen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Urkunden_bestellen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Urkunden_bestellen.Location = New System.Drawing.Point(6, 124)
        Me.rdb_Urkunden_bestellen.Name = "rdb_Urkunden_bestellen"
        Me.rdb_Urkunden_bestellen.Size = New System.Drawing.Size(160, 20)
        Me.rdb_Urkunden_bestellen.TabIndex = 79
        Me.rdb_Urkunden_bestellen.Text = "Urkunden bestellen"
        Me.rdb_Urkunden_bestellen.UseVisualStyleBackColor = False
        '
        'lbl_disziplinen
        '
        Me.lbl_disziplinen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_disziplinen.Location = New System.Drawing.Point(530, 112)
        Me.lbl_disziplinen.Name = "lbl_disziplinen"
        Me.lbl_disziplinen.Size = New System.Drawing.Size(146, 27)
        Me.lbl_disziplinen.TabIndex = 81
        Me.lbl_disziplinen.Text = "lbl_Disziplinen"
        '
        'DaGr_BJS
        '
        Me.DaGr_BJS.AllowUserToAddRows = False
        Me.DaGr_BJS.AllowUserToDeleteRows = False
        Me.DaGr_BJS.AllowUserToResizeRows = False
        Me.DaGr_BJS.CausesValidation = False
        DataGridViewCellStyle165.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle165.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle165.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle165.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle165.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle165.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle165.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_BJS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle165
        Me.DaGr_BJS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_BJS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xNr, Me.bjsDS, Me.bjsStartNr, Me.xBeh, Me.xBehKls, Me.xRiege, Me.xBJSNachname, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Xgs, Me.xKlasse, Me.xGruppe1, Me.xBJSGruppe2, Me.xPkte, Me.xBJS_Urkunde, Me.x50, Me.x75, Me.x100, Me.x800, Me.x1000, Me.x2000, Me.x3000, Me.xWeit, Me.xhoch, Me.xschlagball, Me.xschleuderball, Me.xwurfball, Me.xkugel, Me.xLFZ, Me.xUrk})
        DataGridViewCellStyle166.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle166.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle166.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle166.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle166.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle166.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_BJS.DefaultCellStyle = DataGridViewCellStyle166
        Me.DaGr_BJS.Location = New System.Drawing.Point(8, 239)
        Me.DaGr_BJS.MultiSelect = False
        Me.DaGr_BJS.Name = "DaGr_BJS"
        Me.DaGr_BJS.ReadOnly = True
        DataGridViewCellStyle167.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle167.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle167.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle167.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle167.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle167.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle167.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_BJS.RowHeadersDefaultCellStyle = DataGridViewCellStyle167
        Me.DaGr_BJS.RowHeadersVisible = False
        Me.DaGr_BJS.RowHeadersWidth = 51
        Me.DaGr_BJS.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_BJS.Size = New System.Drawing.Size(1323, 63)
        Me.DaGr_BJS.TabIndex = 82
        Me.DaGr_BJS.TabStop = False
        Me.DaGr_BJS.Visible = False
        '
        'xNr
        '
        DataGridViewCellStyle168.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle168.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xNr.DefaultCellStyle = DataGridViewCellStyle168
        Me.xNr.HeaderText = "lfd. Nr."
        Me.xNr.MinimumWidth = 6
        Me.xNr.Name = "xNr"
        Me.xNr.ReadOnly = True
        Me.xNr.Width = 30
        '
        'bjsDS
        '
        Me.bjsDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle169.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.bjsDS.DefaultCellStyle = DataGridViewCellStyle169
        Me.bjsDS.HeaderText = "DS"
        Me.bjsDS.MaxInputLength = 4
        Me.bjsDS.MinimumWidth = 6
        Me.bjsDS.Name = "bjsDS"
        Me.bjsDS.ReadOnly = True
        Me.bjsDS.Width = 32
        '
        'bjsStartNr
        '
        Me.bjsStartNr.HeaderText = "Start Nr"
        Me.bjsStartNr.MinimumWidth = 6
        Me.bjsStartNr.Name = "bjsStartNr"
        Me.bjsStartNr.ReadOnly = True
        Me.bjsStartNr.Visible = False
        Me.bjsStartNr.Width = 40
        '
        'xBeh
        '
        Me.xBeh.HeaderText = "Beh."
        Me.xBeh.MinimumWidth = 6
        Me.xBeh.Name = "xBeh"
        Me.xBeh.ReadOnly = True
        Me.xBeh.Width = 32
        '
        'xBehKls
        '
        Me.xBehKls.HeaderText = "Beh. Kl."
        Me.xBehKls.MinimumWidth = 6
        Me.xBehKls.Name = "xBehKls"
        Me.xBehKls.ReadOnly = True
        Me.xBehKls.Width = 32
        '
        'xRiege
        '
        DataGridViewCellStyle170.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xRiege.DefaultCellStyle = DataGridViewCellStyle170
        Me.xRiege.HeaderText = "Riege"
        Me.xRiege.MinimumWidth = 6
        Me.xRiege.Name = "xRiege"
        Me.xRiege.ReadOnly = True
        Me.xRiege.Visible = False
        Me.xRiege.Width = 40
        '
        'xBJSNachname
        '
        Me.xBJSNachname.HeaderText = "Nachname"
        Me.xBJSNachname.MinimumWidth = 6
        Me.xBJSNachname.Name = "xBJSNachname"
        Me.xBJSNachname.ReadOnly = True
        Me.xBJSNachname.Width = 95
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Vorname"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 85
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle171.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle171
        Me.DataGridViewTextBoxColumn6.HeaderText = "Alter"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 46
        '
        'Xgs
        '
        DataGridViewCellStyle172.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Xgs.DefaultCellStyle = DataGridViewCellStyle172
        Me.Xgs.HeaderText = "GS"
        Me.Xgs.MinimumWidth = 6
        Me.Xgs.Name = "Xgs"
        Me.Xgs.ReadOnly = True
        Me.Xgs.Width = 30
        '
        'xKlasse
        '
        Me.xKlasse.HeaderText = "Klasse"
        Me.xKlasse.MinimumWidth = 6
        Me.xKlasse.Name = "xKlasse"
        Me.xKlasse.ReadOnly = True
        Me.xKlasse.Width = 50
        '
        'xGruppe1
        '
        Me.xGruppe1.HeaderText = "Gruppe1"
        Me.xGruppe1.MinimumWidth = 6
        Me.xGruppe1.Name = "xGruppe1"
        Me.xGruppe1.ReadOnly = True
        Me.xGruppe1.Width = 70
        '
        'xBJSGruppe2
        '
        Me.xBJSGruppe2.HeaderText = "Gruppe2"
        Me.xBJSGruppe2.MinimumWidth = 6
        Me.xBJSGruppe2.Name = "xBJSGruppe2"
        Me.xBJSGruppe2.ReadOnly = True
        Me.xBJSGruppe2.Width = 70
        '
        'xPkte
        '
        DataGridViewCellStyle173.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xPkte.DefaultCellStyle = DataGridViewCellStyle173
        Me.xPkte.HeaderText = "Pkte."
        Me.xPkte.MinimumWidth = 6
        Me.xPkte.Name = "xPkte"
        Me.xPkte.ReadOnly = True
        Me.xPkte.Width = 40
        '
        'xBJS_Urkunde
        '
        DataGridViewCellStyle174.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xBJS_Urkunde.DefaultCellStyle = DataGridViewCellStyle174
        Me.xBJS_Urkunde.HeaderText = "Urk."
        Me.xBJS_Urkunde.MinimumWidth = 6
        Me.xBJS_Urkunde.Name = "xBJS_Urkunde"
        Me.xBJS_Urkunde.ReadOnly = True
        Me.xBJS_Urkunde.Width = 38
        '
        'x50
        '
        DataGridViewCellStyle175.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle175.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.x50.DefaultCellStyle = DataGridViewCellStyle175
        Me.x50.HeaderText = "50m"
        Me.x50.MinimumWidth = 6
        Me.x50.Name = "x50"
        Me.x50.ReadOnly = True
        Me.x50.Width = 35
        '
        'x75
        '
        DataGridViewCellStyle176.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle176.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.x75.DefaultCellStyle = DataGridViewCellStyle176
        Me.x75.HeaderText = "75m"
        Me.x75.MinimumWidth = 6
        Me.x75.Name = "x75"
        Me.x75.ReadOnly = True
        Me.x75.Width = 35
        '
        'x100
        '
        DataGridViewCellStyle177.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle177.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.x100.DefaultCellStyle = DataGridViewCellStyle177
        Me.x100.HeaderText = "100m"
        Me.x100.MinimumWidth = 6
        Me.x100.Name = "x100"
        Me.x100.ReadOnly = True
        Me.x100.Width = 39
        '
        'x800
        '
        DataGridViewCellStyle178.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle178.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.x800.DefaultCellStyle = DataGridViewCellStyle178
        Me.x800.HeaderText = "800"
        Me.x800.MinimumWidth = 6
        Me.x800.Name = "x800"
        Me.x800.ReadOnly = True
        Me.x800.Width = 35
        '
        'x1000
        '
        DataGridViewCellStyle179.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle179.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.x1000.DefaultCellStyle = DataGridViewCellStyle179
        Me.x1000.HeaderText = "1000"
        Me.x1000.MinimumWidth = 6
        Me.x1000.Name = "x1000"
        Me.x1000.ReadOnly = True
        Me.x1000.Width = 37
        '
        'x2000
        '
        Me.x2000.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle180.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle180.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle180.Format = "d"
        DataGridViewCellStyle180.NullValue = Nothing
        Me.x2000.DefaultCellStyle = DataGridViewCellStyle180
        Me.x2000.HeaderText = "2000"
        Me.x2000.MinimumWidth = 6
        Me.x2000.Name = "x2000"
        Me.x2000.ReadOnly = True
        Me.x2000.Width = 37
        '
        'x3000
        '
        DataGridViewCellStyle181.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle181.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.x3000.DefaultCellStyle = DataGridViewCellStyle181
        Me.x3000.HeaderText = "3000"
        Me.x3000.MinimumWidth = 6
        Me.x3000.Name = "x3000"
        Me.x3000.ReadOnly = True
        Me.x3000.Width = 37
        '
        'xWeit
        '
        DataGridViewCellStyle182.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle182.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xWeit.DefaultCellStyle = DataGridViewCellStyle182
        Me.xWeit.HeaderText = "Weit- sprung"
        Me.xWeit.MinimumWidth = 6
        Me.xWeit.Name = "xWeit"
        Me.xWeit.ReadOnly = True
        Me.xWeit.Width = 46
        '
        'xhoch
        '
        DataGridViewCellStyle183.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle183.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.xhoch.DefaultCellStyle = DataGridViewCellStyle183
        Me.xhoch.HeaderText = "Hoch- sprung"
        Me.xhoch.MinimumWidth = 6
        Me.xhoch.Name = "xhoch"
        Me.xhoch.ReadOnly = True
        Me.xhoch.Width = 50
        '
        'xschlagball
        '
        DataGridViewCellStyle184.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle184.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xschlagball.DefaultCellStyle = DataGridViewCellStyle184
        Me.xschlagball.HeaderText = "Schlag- ball"
        Me.xschlagball.MinimumWidth = 6
        Me.xschlagball.Name = "xschlagball"
        Me.xschlagball.ReadOnly = True
        Me.xschlagball.Width = 50
        '
        'xschleuderball
        '
        DataGridViewCellStyle185.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xschleuderball.DefaultCellStyle = DataGridViewCellStyle185
        Me.xschleuderball.HeaderText = "Schleuder- ball"
        Me.xschleuderball.MinimumWidth = 6
        Me.xschleuderball.Name = "xschleuderball"
        Me.xschleuderball.ReadOnly = True
        Me.xschleuderball.Width = 70
        '
        'xwurfball
        '
        DataGridViewCellStyle186.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xwurfball.DefaultCellStyle = DataGridViewCellStyle186
        Me.xwurfball.HeaderText = "Wurf- ball"
        Me.xwurfball.MinimumWidth = 6
        Me.xwurfball.Name = "xwurfball"
        Me.xwurfball.ReadOnly = True
        Me.xwurfball.Width = 45
        '
        'xkugel
        '
        DataGridViewCellStyle187.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xkugel.DefaultCellStyle = DataGridViewCellStyle187
        Me.xkugel.HeaderText = "Kugel"
        Me.xkugel.MinimumWidth = 6
        Me.xkugel.Name = "xkugel"
        Me.xkugel.ReadOnly = True
        Me.xkugel.Width = 60
        '
        'xLFZ
        '
        Me.xLFZ.HeaderText = "Lfz."
        Me.xLFZ.MinimumWidth = 6
        Me.xLFZ.Name = "xLFZ"
        Me.xLFZ.ReadOnly = True
        Me.xLFZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xLFZ.Width = 30
        '
        'xUrk
        '
        Me.xUrk.HeaderText = "Urk."
        Me.xUrk.MinimumWidth = 6
        Me.xUrk.Name = "xUrk"
        Me.xUrk.ReadOnly = True
        Me.xUrk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xUrk.Width = 30
        '
        'grp_Filter_DSA
        '
        Me.grp_Filter_DSA.Controls.Add(Me.grp_Urkunden_bestellen)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_Wettkampfmatrix_anzeigen)
        Me.grp_Filter_DSA.Controls.Add(Me.NumericUpDown1)
        Me.grp_Filter_DSA.Controls.Add(Me.grp_Sportfest_DSA)
        Me.grp_Filter_DSA.Controls.Add(Me.btn_Flags_löschen)
        Me.grp_Filter_DSA.Controls.Add(Me.btn_Filter_Dateneingabe_DSA_setzen)
        Me.grp_Filter_DSA.Controls.Add(Me.Label5)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_DS_ohne_Leistungen)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_DS_mit_Leistungen)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_alle_DS)
        Me.grp_Filter_DSA.Controls.Add(Me.chk_Gruppe2_anzeigen)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_DS_mit_SNachw)
        Me.grp_Filter_DSA.Controls.Add(Me.lbl_disziplinen)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_Urkundeninhaber_ohne_SNachw)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_fehlendeGruppen)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_Urkunden_bestellen)
        Me.grp_Filter_DSA.Controls.Add(Me.Label1)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_Urkundeninhaber_mit_SNachw)
        Me.grp_Filter_DSA.Controls.Add(Me.chk_Bicolor)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_DS_ohne_SNachw)
        Me.grp_Filter_DSA.Controls.Add(Me.rdb_Urkundeninhaber)
        Me.grp_Filter_DSA.Controls.Add(Me.ShapeContainer1)
        Me.grp_Filter_DSA.Location = New System.Drawing.Point(296, 3)
        Me.grp_Filter_DSA.Name = "grp_Filter_DSA"
        Me.grp_Filter_DSA.Size = New System.Drawing.Size(912, 148)
        Me.grp_Filter_DSA.TabIndex = 83
        Me.grp_Filter_DSA.TabStop = False
        '
        'grp_Urkunden_bestellen
        '
        Me.grp_Urkunden_bestellen.BackColor = System.Drawing.Color.LightSalmon
        Me.grp_Urkunden_bestellen.Controls.Add(Me.btn_Urkundendatei_erstellen)
        Me.grp_Urkunden_bestellen.Controls.Add(Me.btn_Gruppenprüfkarte_drucken)
        Me.grp_Urkunden_bestellen.Location = New System.Drawing.Point(559, 79)
        Me.grp_Urkunden_bestellen.Name = "grp_Urkunden_bestellen"
        Me.grp_Urkunden_bestellen.Size = New System.Drawing.Size(149, 35)
        Me.grp_Urkunden_bestellen.TabIndex = 136
        Me.grp_Urkunden_bestellen.TabStop = False
        Me.grp_Urkunden_bestellen.Visible = False
        '
        'btn_Urkundendatei_erstellen
        '
        Me.btn_Urkundendatei_erstellen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Urkundendatei_erstellen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Urkundendatei_erstellen.Location = New System.Drawing.Point(133, 9)
        Me.btn_Urkundendatei_erstellen.Name = "btn_Urkundendatei_erstellen"
        Me.btn_Urkundendatei_erstellen.Size = New System.Drawing.Size(114, 45)
        Me.btn_Urkundendatei_erstellen.TabIndex = 1
        Me.btn_Urkundendatei_erstellen.Text = "Urkundendatei" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erstellen"
        Me.btn_Urkundendatei_erstellen.UseVisualStyleBackColor = False
        '
        'btn_Gruppenprüfkarte_drucken
        '
        Me.btn_Gruppenprüfkarte_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Gruppenprüfkarte_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Gruppenprüfkarte_drucken.Location = New System.Drawing.Point(13, 9)
        Me.btn_Gruppenprüfkarte_drucken.Name = "btn_Gruppenprüfkarte_drucken"
        Me.btn_Gruppenprüfkarte_drucken.Size = New System.Drawing.Size(114, 45)
        Me.btn_Gruppenprüfkarte_drucken.TabIndex = 0
        Me.btn_Gruppenprüfkarte_drucken.Text = "Gruppenprüfkarte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.btn_Gruppenprüfkarte_drucken.UseVisualStyleBackColor = False
        '
        'rdb_Wettkampfmatrix_anzeigen
        '
        Me.rdb_Wettkampfmatrix_anzeigen.AutoSize = True
        Me.rdb_Wettkampfmatrix_anzeigen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Wettkampfmatrix_anzeigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Wettkampfmatrix_anzeigen.Location = New System.Drawing.Point(158, 63)
        Me.rdb_Wettkampfmatrix_anzeigen.Name = "rdb_Wettkampfmatrix_anzeigen"
        Me.rdb_Wettkampfmatrix_anzeigen.Size = New System.Drawing.Size(140, 20)
        Me.rdb_Wettkampfmatrix_anzeigen.TabIndex = 146
        Me.rdb_Wettkampfmatrix_anzeigen.Text = "Wettkampfmatrix"
        Me.rdb_Wettkampfmatrix_anzeigen.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(484, 39)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(43, 22)
        Me.NumericUpDown1.TabIndex = 145
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'grp_Sportfest_DSA
        '
        Me.grp_Sportfest_DSA.Controls.Add(Me.lbl_Riege_Nr)
        Me.grp_Sportfest_DSA.Controls.Add(Me.tb_Riegen_Eingabe_DSA)
        Me.grp_Sportfest_DSA.Controls.Add(Me.btn_Startnummern)
        Me.grp_Sportfest_DSA.Controls.Add(Me.btn_Riegenverwaltung_DSA)
        Me.grp_Sportfest_DSA.Controls.Add(Me.btn_Riegen_löschen_DSA)
        Me.grp_Sportfest_DSA.Location = New System.Drawing.Point(222, 89)
        Me.grp_Sportfest_DSA.Name = "grp_Sportfest_DSA"
        Me.grp_Sportfest_DSA.Size = New System.Drawing.Size(299, 52)
        Me.grp_Sportfest_DSA.TabIndex = 144
        Me.grp_Sportfest_DSA.TabStop = False
        Me.grp_Sportfest_DSA.Visible = False
        '
        'lbl_Riege_Nr
        '
        Me.lbl_Riege_Nr.AutoSize = True
        Me.lbl_Riege_Nr.Location = New System.Drawing.Point(241, 7)
        Me.lbl_Riege_Nr.Name = "lbl_Riege_Nr"
        Me.lbl_Riege_Nr.Size = New System.Drawing.Size(55, 13)
        Me.lbl_Riege_Nr.TabIndex = 148
        Me.lbl_Riege_Nr.Text = "Riege Nr.:"
        '
        'tb_Riegen_Eingabe_DSA
        '
        Me.tb_Riegen_Eingabe_DSA.Location = New System.Drawing.Point(248, 26)
        Me.tb_Riegen_Eingabe_DSA.Name = "tb_Riegen_Eingabe_DSA"
        Me.tb_Riegen_Eingabe_DSA.Size = New System.Drawing.Size(35, 20)
        Me.tb_Riegen_Eingabe_DSA.TabIndex = 147
        '
        'btn_Startnummern
        '
        Me.btn_Startnummern.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Startnummern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startnummern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startnummern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startnummern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Startnummern.Location = New System.Drawing.Point(0, 2)
        Me.btn_Startnummern.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Startnummern.Name = "btn_Startnummern"
        Me.btn_Startnummern.Size = New System.Drawing.Size(105, 48)
        Me.btn_Startnummern.TabIndex = 146
        Me.btn_Startnummern.Text = "Startnummern-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "verwaltung"
        Me.ToolTip1.SetToolTip(Me.btn_Startnummern, "Startnummer erzeugen")
        Me.btn_Startnummern.UseVisualStyleBackColor = False
        '
        'btn_Riegenverwaltung_DSA
        '
        Me.btn_Riegenverwaltung_DSA.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Riegenverwaltung_DSA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Riegenverwaltung_DSA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Riegenverwaltung_DSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Riegenverwaltung_DSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Riegenverwaltung_DSA.Location = New System.Drawing.Point(105, 2)
        Me.btn_Riegenverwaltung_DSA.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Riegenverwaltung_DSA.Name = "btn_Riegenverwaltung_DSA"
        Me.btn_Riegenverwaltung_DSA.Size = New System.Drawing.Size(89, 48)
        Me.btn_Riegenverwaltung_DSA.TabIndex = 145
        Me.btn_Riegenverwaltung_DSA.Text = "Riegen-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "verwaltung"
        Me.btn_Riegenverwaltung_DSA.UseVisualStyleBackColor = False
        '
        'btn_Riegen_löschen_DSA
        '
        Me.btn_Riegen_löschen_DSA.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Riegen_löschen_DSA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Riegen_löschen_DSA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Riegen_löschen_DSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Riegen_löschen_DSA.Image = My.Resources.Resources.Papierkorb
        Me.btn_Riegen_löschen_DSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Riegen_löschen_DSA.Location = New System.Drawing.Point(196, 2)
        Me.btn_Riegen_löschen_DSA.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Riegen_löschen_DSA.Name = "btn_Riegen_löschen_DSA"
        Me.btn_Riegen_löschen_DSA.Size = New System.Drawing.Size(44, 46)
        Me.btn_Riegen_löschen_DSA.TabIndex = 144
        Me.btn_Riegen_löschen_DSA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Riegen_löschen_DSA, "Riegen löschen aus der angezeigten Tabelle")
        Me.btn_Riegen_löschen_DSA.UseVisualStyleBackColor = False
        '
        'btn_Filter_Dateneingabe_DSA_setzen
        '
        Me.btn_Filter_Dateneingabe_DSA_setzen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Filter_Dateneingabe_DSA_setzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Filter_Dateneingabe_DSA_setzen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Filter_Dateneingabe_DSA_setzen.Image = My.Resources.Resources.Filter
        Me.btn_Filter_Dateneingabe_DSA_setzen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Filter_Dateneingabe_DSA_setzen.Location = New System.Drawing.Point(686, 8)
        Me.btn_Filter_Dateneingabe_DSA_setzen.Name = "btn_Filter_Dateneingabe_DSA_setzen"
        Me.btn_Filter_Dateneingabe_DSA_setzen.Size = New System.Drawing.Size(220, 47)
        Me.btn_Filter_Dateneingabe_DSA_setzen.TabIndex = 90
        Me.btn_Filter_Dateneingabe_DSA_setzen.Text = "Filter aus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dateneingabe setzen"
        Me.btn_Filter_Dateneingabe_DSA_setzen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Filter_Dateneingabe_DSA_setzen.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(7, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 16)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "anzeigen:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdb_DS_ohne_Leistungen
        '
        Me.rdb_DS_ohne_Leistungen.AutoSize = True
        Me.rdb_DS_ohne_Leistungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_DS_ohne_Leistungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_DS_ohne_Leistungen.Location = New System.Drawing.Point(325, 59)
        Me.rdb_DS_ohne_Leistungen.Name = "rdb_DS_ohne_Leistungen"
        Me.rdb_DS_ohne_Leistungen.Size = New System.Drawing.Size(139, 20)
        Me.rdb_DS_ohne_Leistungen.TabIndex = 85
        Me.rdb_DS_ohne_Leistungen.Text = "ohne Leistungen"
        Me.rdb_DS_ohne_Leistungen.UseVisualStyleBackColor = True
        '
        'rdb_DS_mit_Leistungen
        '
        Me.rdb_DS_mit_Leistungen.AutoSize = True
        Me.rdb_DS_mit_Leistungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_DS_mit_Leistungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_DS_mit_Leistungen.Location = New System.Drawing.Point(325, 38)
        Me.rdb_DS_mit_Leistungen.Name = "rdb_DS_mit_Leistungen"
        Me.rdb_DS_mit_Leistungen.Size = New System.Drawing.Size(125, 20)
        Me.rdb_DS_mit_Leistungen.TabIndex = 84
        Me.rdb_DS_mit_Leistungen.Text = "mit Leistungen"
        Me.rdb_DS_mit_Leistungen.UseVisualStyleBackColor = True
        '
        'rdb_alle_DS
        '
        Me.rdb_alle_DS.AutoSize = True
        Me.rdb_alle_DS.Checked = True
        Me.rdb_alle_DS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_alle_DS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_alle_DS.Location = New System.Drawing.Point(316, 18)
        Me.rdb_alle_DS.Name = "rdb_alle_DS"
        Me.rdb_alle_DS.Size = New System.Drawing.Size(134, 20)
        Me.rdb_alle_DS.TabIndex = 83
        Me.rdb_alle_DS.TabStop = True
        Me.rdb_alle_DS.Text = "alle Datensätze"
        Me.rdb_alle_DS.UseVisualStyleBackColor = True
        '
        'chk_Gruppe2_anzeigen
        '
        Me.chk_Gruppe2_anzeigen.AutoSize = True
        Me.chk_Gruppe2_anzeigen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_Gruppe2_anzeigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Gruppe2_anzeigen.Location = New System.Drawing.Point(782, 54)
        Me.chk_Gruppe2_anzeigen.Name = "chk_Gruppe2_anzeigen"
        Me.chk_Gruppe2_anzeigen.Size = New System.Drawing.Size(127, 36)
        Me.chk_Gruppe2_anzeigen.TabIndex = 82
        Me.chk_Gruppe2_anzeigen.Text = "auch Gruppe 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen"
        Me.chk_Gruppe2_anzeigen.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(906, 129)
        Me.ShapeContainer1.TabIndex = 86
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(308, -3)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(160, 69)
        '
        'grp_Filter_BJS
        '
        Me.grp_Filter_BJS.Controls.Add(Me.chk_Ausdruck_A4_zentriert)
        Me.grp_Filter_BJS.Controls.Add(Me.chk_BJS_Bericht_Jungen)
        Me.grp_Filter_BJS.Controls.Add(Me.btn_BJS_Wettkampfmatrix)
        Me.grp_Filter_BJS.Controls.Add(Me.grp_Sportfest_BJS)
        Me.grp_Filter_BJS.Controls.Add(Me.chk_Prüferunterschriften_nutzen)
        Me.grp_Filter_BJS.Controls.Add(Me.chk_mit_Urk_drucken)
        Me.grp_Filter_BJS.Controls.Add(Me.btn_Drucken_Ergebnisliste_MK)
        Me.grp_Filter_BJS.Controls.Add(Me.btn_Filter_Dateneingabe_BJS_setzen)
        Me.grp_Filter_BJS.Controls.Add(Me.lbl_Aktivierte_Disziplin)
        Me.grp_Filter_BJS.Controls.Add(Me.rdb_BJS_mitLeistungen)
        Me.grp_Filter_BJS.Controls.Add(Me.rdb_BJS_ohneLeistungen)
        Me.grp_Filter_BJS.Controls.Add(Me.btn_BJS_Bericht_drucken)
        Me.grp_Filter_BJS.Controls.Add(Me.btn_BJS_Laufzettel_drucken)
        Me.grp_Filter_BJS.Controls.Add(Me.btn_BJS_Urkunde_Serie_drucken)
        Me.grp_Filter_BJS.Controls.Add(Me.rdb_BJS_Urkundeninhaber)
        Me.grp_Filter_BJS.Location = New System.Drawing.Point(12, 436)
        Me.grp_Filter_BJS.Name = "grp_Filter_BJS"
        Me.grp_Filter_BJS.Size = New System.Drawing.Size(940, 137)
        Me.grp_Filter_BJS.TabIndex = 84
        Me.grp_Filter_BJS.TabStop = False
        Me.grp_Filter_BJS.Visible = False
        '
        'chk_Ausdruck_A4_zentriert
        '
        Me.chk_Ausdruck_A4_zentriert.AutoSize = True
        Me.chk_Ausdruck_A4_zentriert.Checked = True
        Me.chk_Ausdruck_A4_zentriert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Ausdruck_A4_zentriert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Ausdruck_A4_zentriert.Location = New System.Drawing.Point(620, 92)
        Me.chk_Ausdruck_A4_zentriert.Name = "chk_Ausdruck_A4_zentriert"
        Me.chk_Ausdruck_A4_zentriert.Size = New System.Drawing.Size(122, 30)
        Me.chk_Ausdruck_A4_zentriert.TabIndex = 179
        Me.chk_Ausdruck_A4_zentriert.Text = "Urkunde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zentriert drucken"
        Me.chk_Ausdruck_A4_zentriert.UseVisualStyleBackColor = True
        '
        'chk_BJS_Bericht_Jungen
        '
        Me.chk_BJS_Bericht_Jungen.AutoSize = True
        Me.chk_BJS_Bericht_Jungen.BackColor = System.Drawing.Color.PeachPuff
        Me.chk_BJS_Bericht_Jungen.Checked = True
        Me.chk_BJS_Bericht_Jungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_BJS_Bericht_Jungen.Location = New System.Drawing.Point(419, 45)
        Me.chk_BJS_Bericht_Jungen.Name = "chk_BJS_Bericht_Jungen"
        Me.chk_BJS_Bericht_Jungen.Size = New System.Drawing.Size(61, 17)
        Me.chk_BJS_Bericht_Jungen.TabIndex = 147
        Me.chk_BJS_Bericht_Jungen.Text = "Jungen"
        Me.chk_BJS_Bericht_Jungen.UseVisualStyleBackColor = False
        Me.chk_BJS_Bericht_Jungen.Visible = False
        '
        'btn_BJS_Wettkampfmatrix
        '
        Me.btn_BJS_Wettkampfmatrix.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Wettkampfmatrix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Wettkampfmatrix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Wettkampfmatrix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Wettkampfmatrix.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Wettkampfmatrix.Location = New System.Drawing.Point(8, 66)
        Me.btn_BJS_Wettkampfmatrix.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Wettkampfmatrix.Name = "btn_BJS_Wettkampfmatrix"
        Me.btn_BJS_Wettkampfmatrix.Size = New System.Drawing.Size(126, 44)
        Me.btn_BJS_Wettkampfmatrix.TabIndex = 146
        Me.btn_BJS_Wettkampfmatrix.Text = "Wettkampfmatrix" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen"
        Me.btn_BJS_Wettkampfmatrix.UseVisualStyleBackColor = False
        '
        'grp_Sportfest_BJS
        '
        Me.grp_Sportfest_BJS.Controls.Add(Me.Label8)
        Me.grp_Sportfest_BJS.Controls.Add(Me.tb_Riegen_Eingabe_BJS)
        Me.grp_Sportfest_BJS.Controls.Add(Me.btn_Riegenverwaltung_BJS)
        Me.grp_Sportfest_BJS.Controls.Add(Me.btn_Riegen_löschen_BJS)
        Me.grp_Sportfest_BJS.Location = New System.Drawing.Point(6, 11)
        Me.grp_Sportfest_BJS.Name = "grp_Sportfest_BJS"
        Me.grp_Sportfest_BJS.Size = New System.Drawing.Size(249, 52)
        Me.grp_Sportfest_BJS.TabIndex = 145
        Me.grp_Sportfest_BJS.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(186, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 148
        Me.Label8.Text = "Riege Nr.:"
        '
        'tb_Riegen_Eingabe_BJS
        '
        Me.tb_Riegen_Eingabe_BJS.Location = New System.Drawing.Point(193, 28)
        Me.tb_Riegen_Eingabe_BJS.Name = "tb_Riegen_Eingabe_BJS"
        Me.tb_Riegen_Eingabe_BJS.Size = New System.Drawing.Size(35, 20)
        Me.tb_Riegen_Eingabe_BJS.TabIndex = 147
        '
        'btn_Riegenverwaltung_BJS
        '
        Me.btn_Riegenverwaltung_BJS.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Riegenverwaltung_BJS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Riegenverwaltung_BJS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Riegenverwaltung_BJS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Riegenverwaltung_BJS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Riegenverwaltung_BJS.Location = New System.Drawing.Point(0, 12)
        Me.btn_Riegenverwaltung_BJS.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Riegenverwaltung_BJS.Name = "btn_Riegenverwaltung_BJS"
        Me.btn_Riegenverwaltung_BJS.Size = New System.Drawing.Size(126, 32)
        Me.btn_Riegenverwaltung_BJS.TabIndex = 145
        Me.btn_Riegenverwaltung_BJS.Text = "Riegenverwaltung"
        Me.btn_Riegenverwaltung_BJS.UseVisualStyleBackColor = False
        '
        'btn_Riegen_löschen_BJS
        '
        Me.btn_Riegen_löschen_BJS.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Riegen_löschen_BJS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Riegen_löschen_BJS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Riegen_löschen_BJS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Riegen_löschen_BJS.Image = My.Resources.Resources.Papierkorb
        Me.btn_Riegen_löschen_BJS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Riegen_löschen_BJS.Location = New System.Drawing.Point(136, 5)
        Me.btn_Riegen_löschen_BJS.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Riegen_löschen_BJS.Name = "btn_Riegen_löschen_BJS"
        Me.btn_Riegen_löschen_BJS.Size = New System.Drawing.Size(44, 46)
        Me.btn_Riegen_löschen_BJS.TabIndex = 144
        Me.btn_Riegen_löschen_BJS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Riegen_löschen_BJS, "Riegen löschen aus der angezeigten Tabelle")
        Me.btn_Riegen_löschen_BJS.UseVisualStyleBackColor = False
        '
        'chk_Prüferunterschriften_nutzen
        '
        Me.chk_Prüferunterschriften_nutzen.AutoSize = True
        Me.chk_Prüferunterschriften_nutzen.BackColor = System.Drawing.SystemColors.Control
        Me.chk_Prüferunterschriften_nutzen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Prüferunterschriften_nutzen.Location = New System.Drawing.Point(620, 63)
        Me.chk_Prüferunterschriften_nutzen.Name = "chk_Prüferunterschriften_nutzen"
        Me.chk_Prüferunterschriften_nutzen.Size = New System.Drawing.Size(144, 30)
        Me.chk_Prüferunterschriften_nutzen.TabIndex = 143
        Me.chk_Prüferunterschriften_nutzen.Text = "eingescannte Prüfer-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unterschrift nutzen"
        Me.chk_Prüferunterschriften_nutzen.UseVisualStyleBackColor = False
        Me.chk_Prüferunterschriften_nutzen.Visible = False
        '
        'chk_mit_Urk_drucken
        '
        Me.chk_mit_Urk_drucken.AutoSize = True
        Me.chk_mit_Urk_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.chk_mit_Urk_drucken.Checked = True
        Me.chk_mit_Urk_drucken.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_mit_Urk_drucken.Location = New System.Drawing.Point(525, 46)
        Me.chk_mit_Urk_drucken.Name = "chk_mit_Urk_drucken"
        Me.chk_mit_Urk_drucken.Size = New System.Drawing.Size(89, 17)
        Me.chk_mit_Urk_drucken.TabIndex = 142
        Me.chk_mit_Urk_drucken.Text = "mit Urkunden"
        Me.chk_mit_Urk_drucken.UseVisualStyleBackColor = False
        '
        'btn_Drucken_Ergebnisliste_MK
        '
        Me.btn_Drucken_Ergebnisliste_MK.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Drucken_Ergebnisliste_MK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucken_Ergebnisliste_MK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Drucken_Ergebnisliste_MK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucken_Ergebnisliste_MK.Image = CType(resources.GetObject("btn_Drucken_Ergebnisliste_MK.Image"), System.Drawing.Image)
        Me.btn_Drucken_Ergebnisliste_MK.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Drucken_Ergebnisliste_MK.Location = New System.Drawing.Point(499, 10)
        Me.btn_Drucken_Ergebnisliste_MK.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Drucken_Ergebnisliste_MK.Name = "btn_Drucken_Ergebnisliste_MK"
        Me.btn_Drucken_Ergebnisliste_MK.Size = New System.Drawing.Size(118, 58)
        Me.btn_Drucken_Ergebnisliste_MK.TabIndex = 141
        Me.btn_Drucken_Ergebnisliste_MK.Text = "Ergebnisliste Mehrkampf"
        Me.btn_Drucken_Ergebnisliste_MK.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Drucken_Ergebnisliste_MK.UseVisualStyleBackColor = False
        Me.btn_Drucken_Ergebnisliste_MK.Visible = False
        '
        'btn_Filter_Dateneingabe_BJS_setzen
        '
        Me.btn_Filter_Dateneingabe_BJS_setzen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Filter_Dateneingabe_BJS_setzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Filter_Dateneingabe_BJS_setzen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Filter_Dateneingabe_BJS_setzen.Image = My.Resources.Resources.Filter
        Me.btn_Filter_Dateneingabe_BJS_setzen.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Filter_Dateneingabe_BJS_setzen.Location = New System.Drawing.Point(748, 11)
        Me.btn_Filter_Dateneingabe_BJS_setzen.Name = "btn_Filter_Dateneingabe_BJS_setzen"
        Me.btn_Filter_Dateneingabe_BJS_setzen.Size = New System.Drawing.Size(170, 51)
        Me.btn_Filter_Dateneingabe_BJS_setzen.TabIndex = 139
        Me.btn_Filter_Dateneingabe_BJS_setzen.Text = "Filter aus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dateneingabe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "setzen"
        Me.btn_Filter_Dateneingabe_BJS_setzen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Filter_Dateneingabe_BJS_setzen.UseVisualStyleBackColor = False
        '
        'lbl_Aktivierte_Disziplin
        '
        Me.lbl_Aktivierte_Disziplin.AutoSize = True
        Me.lbl_Aktivierte_Disziplin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Aktivierte_Disziplin.Location = New System.Drawing.Point(782, 75)
        Me.lbl_Aktivierte_Disziplin.Name = "lbl_Aktivierte_Disziplin"
        Me.lbl_Aktivierte_Disziplin.Size = New System.Drawing.Size(127, 30)
        Me.lbl_Aktivierte_Disziplin.TabIndex = 138
        Me.lbl_Aktivierte_Disziplin.Text = """XXX"" =" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Disziplin nicht aktiviert"
        '
        'rdb_BJS_mitLeistungen
        '
        Me.rdb_BJS_mitLeistungen.AutoSize = True
        Me.rdb_BJS_mitLeistungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BJS_mitLeistungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_BJS_mitLeistungen.Location = New System.Drawing.Point(453, 75)
        Me.rdb_BJS_mitLeistungen.Name = "rdb_BJS_mitLeistungen"
        Me.rdb_BJS_mitLeistungen.Size = New System.Drawing.Size(125, 20)
        Me.rdb_BJS_mitLeistungen.TabIndex = 137
        Me.rdb_BJS_mitLeistungen.Text = "mit Leistungen"
        Me.rdb_BJS_mitLeistungen.UseVisualStyleBackColor = True
        '
        'rdb_BJS_ohneLeistungen
        '
        Me.rdb_BJS_ohneLeistungen.AutoSize = True
        Me.rdb_BJS_ohneLeistungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BJS_ohneLeistungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_BJS_ohneLeistungen.Location = New System.Drawing.Point(453, 92)
        Me.rdb_BJS_ohneLeistungen.Name = "rdb_BJS_ohneLeistungen"
        Me.rdb_BJS_ohneLeistungen.Size = New System.Drawing.Size(139, 20)
        Me.rdb_BJS_ohneLeistungen.TabIndex = 136
        Me.rdb_BJS_ohneLeistungen.Text = "ohne Leistungen"
        Me.rdb_BJS_ohneLeistungen.UseVisualStyleBackColor = True
        '
        'btn_BJS_Bericht_drucken
        '
        Me.btn_BJS_Bericht_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Bericht_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Bericht_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Bericht_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Bericht_drucken.Image = CType(resources.GetObject("btn_BJS_Bericht_drucken.Image"), System.Drawing.Image)
        Me.btn_BJS_Bericht_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Bericht_drucken.Location = New System.Drawing.Point(376, 11)
        Me.btn_BJS_Bericht_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Bericht_drucken.Name = "btn_BJS_Bericht_drucken"
        Me.btn_BJS_Bericht_drucken.Size = New System.Drawing.Size(116, 56)
        Me.btn_BJS_Bericht_drucken.TabIndex = 134
        Me.btn_BJS_Bericht_drucken.Text = "Abschluss" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bericht"
        Me.btn_BJS_Bericht_drucken.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_BJS_Bericht_drucken.UseVisualStyleBackColor = False
        '
        'btn_BJS_Laufzettel_drucken
        '
        Me.btn_BJS_Laufzettel_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Laufzettel_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Laufzettel_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Laufzettel_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Laufzettel_drucken.Image = CType(resources.GetObject("btn_BJS_Laufzettel_drucken.Image"), System.Drawing.Image)
        Me.btn_BJS_Laufzettel_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Laufzettel_drucken.Location = New System.Drawing.Point(263, 11)
        Me.btn_BJS_Laufzettel_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Laufzettel_drucken.Name = "btn_BJS_Laufzettel_drucken"
        Me.btn_BJS_Laufzettel_drucken.Size = New System.Drawing.Size(109, 56)
        Me.btn_BJS_Laufzettel_drucken.TabIndex = 132
        Me.btn_BJS_Laufzettel_drucken.Text = "Laufzettel " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Seriendruck"
        Me.btn_BJS_Laufzettel_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Laufzettel_drucken.UseVisualStyleBackColor = False
        '
        'btn_BJS_Urkunde_Serie_drucken
        '
        Me.btn_BJS_Urkunde_Serie_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Urkunde_Serie_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Urkunde_Serie_drucken.Enabled = False
        Me.btn_BJS_Urkunde_Serie_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Urkunde_Serie_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Urkunde_Serie_drucken.Image = CType(resources.GetObject("btn_BJS_Urkunde_Serie_drucken.Image"), System.Drawing.Image)
        Me.btn_BJS_Urkunde_Serie_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Urkunde_Serie_drucken.Location = New System.Drawing.Point(622, 11)
        Me.btn_BJS_Urkunde_Serie_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Urkunde_Serie_drucken.Name = "btn_BJS_Urkunde_Serie_drucken"
        Me.btn_BJS_Urkunde_Serie_drucken.Size = New System.Drawing.Size(118, 48)
        Me.btn_BJS_Urkunde_Serie_drucken.TabIndex = 131
        Me.btn_BJS_Urkunde_Serie_drucken.Text = "Urkunden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Seriendruck"
        Me.btn_BJS_Urkunde_Serie_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Urkunde_Serie_drucken.UseVisualStyleBackColor = False
        '
        'rdb_BJS_Urkundeninhaber
        '
        Me.rdb_BJS_Urkundeninhaber.AutoSize = True
        Me.rdb_BJS_Urkundeninhaber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BJS_Urkundeninhaber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_BJS_Urkundeninhaber.Location = New System.Drawing.Point(263, 73)
        Me.rdb_BJS_Urkundeninhaber.Name = "rdb_BJS_Urkundeninhaber"
        Me.rdb_BJS_Urkundeninhaber.Size = New System.Drawing.Size(174, 20)
        Me.rdb_BJS_Urkundeninhaber.TabIndex = 74
        Me.rdb_BJS_Urkundeninhaber.Text = "alle Urkundeninhaber"
        Me.rdb_BJS_Urkundeninhaber.UseVisualStyleBackColor = True
        '
        'lbl_Drucke
        '
        Me.lbl_Drucke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Drucke.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Drucke.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Drucke.Image = My.Resources.Resources.Drucker48
        Me.lbl_Drucke.Location = New System.Drawing.Point(146, 3)
        Me.lbl_Drucke.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Drucke.Name = "lbl_Drucke"
        Me.lbl_Drucke.Size = New System.Drawing.Size(41, 43)
        Me.lbl_Drucke.TabIndex = 88
        Me.lbl_Drucke.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Drucke, "druckt die angezeigte Tabelle")
        '
        'btn_Sperre
        '
        Me.btn_Sperre.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Sperre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Sperre.Enabled = False
        Me.btn_Sperre.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Sperre.Image = My.Resources.Resources.gesperrt48
        Me.btn_Sperre.Location = New System.Drawing.Point(163, 67)
        Me.btn_Sperre.Name = "btn_Sperre"
        Me.btn_Sperre.Size = New System.Drawing.Size(52, 52)
        Me.btn_Sperre.TabIndex = 90
        Me.btn_Sperre.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_Sperre, "sperrt die angezeigten Datensätze")
        Me.btn_Sperre.UseVisualStyleBackColor = False
        '
        'lbl_CSV
        '
        Me.lbl_CSV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_CSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CSV.Image = My.Resources.Resources.speichern_48x48
        Me.lbl_CSV.Location = New System.Drawing.Point(100, 70)
        Me.lbl_CSV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_CSV.Name = "lbl_CSV"
        Me.lbl_CSV.Size = New System.Drawing.Size(57, 48)
        Me.lbl_CSV.TabIndex = 91
        Me.lbl_CSV.Text = ".csv"
        Me.lbl_CSV.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ToolTip1.SetToolTip(Me.lbl_CSV, "speichert die angezeigte Tabelle in eine .csv Datei")
        '
        'btn_Startnummer_löschen
        '
        Me.btn_Startnummer_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Startnummer_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startnummer_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startnummer_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startnummer_löschen.Image = My.Resources.Resources.Papierkorb1
        Me.btn_Startnummer_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Startnummer_löschen.Location = New System.Drawing.Point(8, 84)
        Me.btn_Startnummer_löschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Startnummer_löschen.Name = "btn_Startnummer_löschen"
        Me.btn_Startnummer_löschen.Size = New System.Drawing.Size(233, 58)
        Me.btn_Startnummer_löschen.TabIndex = 142
        Me.btn_Startnummer_löschen.Text = "Startnummern der" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "angezeigten Tabelle löschen"
        Me.btn_Startnummer_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Startnummer_löschen, "Riegen löschen")
        Me.btn_Startnummer_löschen.UseVisualStyleBackColor = False
        '
        'DaGr_MK
        '
        Me.DaGr_MK.AllowUserToAddRows = False
        Me.DaGr_MK.AllowUserToDeleteRows = False
        Me.DaGr_MK.AllowUserToResizeRows = False
        Me.DaGr_MK.CausesValidation = False
        DataGridViewCellStyle188.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle188.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle188.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle188.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle188.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle188.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle188.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_MK.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle188
        Me.DaGr_MK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_MK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xMKlfdNr, Me.xMKDS, Me.mkStartNr, Me.xMKBeh, Me.xMKNachname, Me.xMKVorname, Me.xMKAlter, Me.xMKAK, Me.xMKGS, Me.xxRiege, Me.xMKSparte, Me.xMKGruppe1, Me.xMKGruppe2, Me.xxxKlasse, Me.xMKPkte, Me.xMKUrkunde})
        DataGridViewCellStyle189.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle189.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle189.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle189.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle189.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle189.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle189.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_MK.DefaultCellStyle = DataGridViewCellStyle189
        Me.DaGr_MK.Location = New System.Drawing.Point(-3, 323)
        Me.DaGr_MK.MultiSelect = False
        Me.DaGr_MK.Name = "DaGr_MK"
        Me.DaGr_MK.ReadOnly = True
        DataGridViewCellStyle190.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle190.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle190.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle190.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle190.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle190.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle190.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_MK.RowHeadersDefaultCellStyle = DataGridViewCellStyle190
        Me.DaGr_MK.RowHeadersVisible = False
        Me.DaGr_MK.RowHeadersWidth = 51
        Me.DaGr_MK.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle191.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaGr_MK.RowsDefaultCellStyle = DataGridViewCellStyle191
        Me.DaGr_MK.Size = New System.Drawing.Size(741, 57)
        Me.DaGr_MK.TabIndex = 85
        Me.DaGr_MK.TabStop = False
        Me.DaGr_MK.Visible = False
        '
        'xMKlfdNr
        '
        DataGridViewCellStyle192.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle192.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xMKlfdNr.DefaultCellStyle = DataGridViewCellStyle192
        Me.xMKlfdNr.HeaderText = "lfd. Nr."
        Me.xMKlfdNr.MinimumWidth = 6
        Me.xMKlfdNr.Name = "xMKlfdNr"
        Me.xMKlfdNr.ReadOnly = True
        Me.xMKlfdNr.Width = 30
        '
        'xMKDS
        '
        Me.xMKDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle193.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xMKDS.DefaultCellStyle = DataGridViewCellStyle193
        Me.xMKDS.HeaderText = "DS"
        Me.xMKDS.MaxInputLength = 4
        Me.xMKDS.MinimumWidth = 6
        Me.xMKDS.Name = "xMKDS"
        Me.xMKDS.ReadOnly = True
        Me.xMKDS.Width = 32
        '
        'mkStartNr
        '
        Me.mkStartNr.HeaderText = "Start Nr"
        Me.mkStartNr.MinimumWidth = 6
        Me.mkStartNr.Name = "mkStartNr"
        Me.mkStartNr.ReadOnly = True
        Me.mkStartNr.Visible = False
        Me.mkStartNr.Width = 40
        '
        'xMKBeh
        '
        Me.xMKBeh.HeaderText = "beh."
        Me.xMKBeh.MinimumWidth = 6
        Me.xMKBeh.Name = "xMKBeh"
        Me.xMKBeh.ReadOnly = True
        Me.xMKBeh.Width = 30
        '
        'xMKNachname
        '
        Me.xMKNachname.HeaderText = "Nachname"
        Me.xMKNachname.MinimumWidth = 6
        Me.xMKNachname.Name = "xMKNachname"
        Me.xMKNachname.ReadOnly = True
        Me.xMKNachname.Width = 95
        '
        'xMKVorname
        '
        Me.xMKVorname.HeaderText = "Vorname"
        Me.xMKVorname.MinimumWidth = 6
        Me.xMKVorname.Name = "xMKVorname"
        Me.xMKVorname.ReadOnly = True
        Me.xMKVorname.Width = 85
        '
        'xMKAlter
        '
        Me.xMKAlter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle194.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xMKAlter.DefaultCellStyle = DataGridViewCellStyle194
        Me.xMKAlter.HeaderText = "Alter"
        Me.xMKAlter.MinimumWidth = 6
        Me.xMKAlter.Name = "xMKAlter"
        Me.xMKAlter.ReadOnly = True
        Me.xMKAlter.Width = 38
        '
        'xMKAK
        '
        Me.xMKAK.HeaderText = "AK"
        Me.xMKAK.MinimumWidth = 6
        Me.xMKAK.Name = "xMKAK"
        Me.xMKAK.ReadOnly = True
        Me.xMKAK.Width = 46
        '
        'xMKGS
        '
        DataGridViewCellStyle195.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xMKGS.DefaultCellStyle = DataGridViewCellStyle195
        Me.xMKGS.HeaderText = "GS"
        Me.xMKGS.MinimumWidth = 6
        Me.xMKGS.Name = "xMKGS"
        Me.xMKGS.ReadOnly = True
        Me.xMKGS.Width = 25
        '
        'xxRiege
        '
        Me.xxRiege.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxRiege.HeaderText = "Riege"
        Me.xxRiege.MinimumWidth = 6
        Me.xxRiege.Name = "xxRiege"
        Me.xxRiege.ReadOnly = True
        Me.xxRiege.Width = 35
        '
        'xMKSparte
        '
        Me.xMKSparte.HeaderText = "Sparte"
        Me.xMKSparte.MinimumWidth = 6
        Me.xMKSparte.Name = "xMKSparte"
        Me.xMKSparte.ReadOnly = True
        Me.xMKSparte.Width = 70
        '
        'xMKGruppe1
        '
        Me.xMKGruppe1.HeaderText = "Gruppe1"
        Me.xMKGruppe1.MinimumWidth = 6
        Me.xMKGruppe1.Name = "xMKGruppe1"
        Me.xMKGruppe1.ReadOnly = True
        Me.xMKGruppe1.Width = 70
        '
        'xMKGruppe2
        '
        Me.xMKGruppe2.HeaderText = "Gruppe2"
        Me.xMKGruppe2.MinimumWidth = 6
        Me.xMKGruppe2.Name = "xMKGruppe2"
        Me.xMKGruppe2.ReadOnly = True
        Me.xMKGruppe2.Width = 70
        '
        'xxxKlasse
        '
        Me.xxxKlasse.HeaderText = "Klasse"
        Me.xxxKlasse.MinimumWidth = 6
        Me.xxxKlasse.Name = "xxxKlasse"
        Me.xxxKlasse.ReadOnly = True
        Me.xxxKlasse.Width = 50
        '
        'xMKPkte
        '
        Me.xMKPkte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle196.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xMKPkte.DefaultCellStyle = DataGridViewCellStyle196
        Me.xMKPkte.HeaderText = "Pkte."
        Me.xMKPkte.MinimumWidth = 6
        Me.xMKPkte.Name = "xMKPkte"
        Me.xMKPkte.ReadOnly = True
        Me.xMKPkte.Width = 40
        '
        'xMKUrkunde
        '
        DataGridViewCellStyle197.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xMKUrkunde.DefaultCellStyle = DataGridViewCellStyle197
        Me.xMKUrkunde.HeaderText = "Urk."
        Me.xMKUrkunde.MinimumWidth = 6
        Me.xMKUrkunde.Name = "xMKUrkunde"
        Me.xMKUrkunde.ReadOnly = True
        Me.xMKUrkunde.Width = 47
        '
        'lbl_Punkte_anzeigen
        '
        Me.lbl_Punkte_anzeigen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Punkte_anzeigen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Punkte_anzeigen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Punkte_anzeigen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Punkte_anzeigen.Location = New System.Drawing.Point(1214, 108)
        Me.lbl_Punkte_anzeigen.Name = "lbl_Punkte_anzeigen"
        Me.lbl_Punkte_anzeigen.Size = New System.Drawing.Size(117, 33)
        Me.lbl_Punkte_anzeigen.TabIndex = 89
        Me.lbl_Punkte_anzeigen.Text = "Statt Urkunden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Punkte anzeigen"
        Me.lbl_Punkte_anzeigen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Startnummern
        '
        Me.grp_Startnummern.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Startnummern.Controls.Add(Me.btn_Startnummer_löschen)
        Me.grp_Startnummern.Controls.Add(Me.Label6)
        Me.grp_Startnummern.Controls.Add(Me.Label4)
        Me.grp_Startnummern.Controls.Add(Me.tb_Startnummer_Start)
        Me.grp_Startnummern.Controls.Add(Me.btn_Startnummern_schließen)
        Me.grp_Startnummern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Startnummern.Location = New System.Drawing.Point(353, 579)
        Me.grp_Startnummern.Name = "grp_Startnummern"
        Me.grp_Startnummern.Size = New System.Drawing.Size(965, 148)
        Me.grp_Startnummern.TabIndex = 92
        Me.grp_Startnummern.TabStop = False
        Me.grp_Startnummern.Text = " Startnummer erzeugen für alle Datensätze in der angezeigten Tabelle "
        Me.grp_Startnummern.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(461, 26)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(412, 96)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = resources.GetString("Label6.Text")
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(207, 38)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 16)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "beginnen mit Startnummer:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tb_Startnummer_Start
        '
        Me.tb_Startnummer_Start.Location = New System.Drawing.Point(265, 57)
        Me.tb_Startnummer_Start.Name = "tb_Startnummer_Start"
        Me.tb_Startnummer_Start.Size = New System.Drawing.Size(75, 21)
        Me.tb_Startnummer_Start.TabIndex = 4
        Me.tb_Startnummer_Start.Text = "0"
        '
        'btn_Startnummern_schließen
        '
        Me.btn_Startnummern_schließen.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Startnummern_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startnummern_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startnummern_schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Startnummern_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Startnummern_schließen.Location = New System.Drawing.Point(6, 19)
        Me.btn_Startnummern_schließen.Name = "btn_Startnummern_schließen"
        Me.btn_Startnummern_schließen.Size = New System.Drawing.Size(60, 59)
        Me.btn_Startnummern_schließen.TabIndex = 3
        Me.btn_Startnummern_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Startnummern_schließen.UseVisualStyleBackColor = False
        '
        'DaGr_Druck_MK
        '
        Me.DaGr_Druck_MK.AllowUserToAddRows = False
        Me.DaGr_Druck_MK.AllowUserToDeleteRows = False
        Me.DaGr_Druck_MK.AllowUserToResizeRows = False
        Me.DaGr_Druck_MK.CausesValidation = False
        DataGridViewCellStyle198.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle198.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle198.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle198.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle198.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle198.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle198.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_Druck_MK.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle198
        Me.DaGr_Druck_MK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Druck_MK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.druckDS, Me.DruckAK, Me.DruckPlatz, Me.DruckName, Me.DruckSparte, Me.DruckPkte, Me.DruckUrkunde})
        DataGridViewCellStyle199.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle199.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle199.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle199.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle199.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle199.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle199.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_Druck_MK.DefaultCellStyle = DataGridViewCellStyle199
        Me.DaGr_Druck_MK.Location = New System.Drawing.Point(520, 386)
        Me.DaGr_Druck_MK.MultiSelect = False
        Me.DaGr_Druck_MK.Name = "DaGr_Druck_MK"
        Me.DaGr_Druck_MK.ReadOnly = True
        DataGridViewCellStyle200.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle200.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle200.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle200.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle200.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle200.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_Druck_MK.RowHeadersDefaultCellStyle = DataGridViewCellStyle200
        Me.DaGr_Druck_MK.RowHeadersVisible = False
        Me.DaGr_Druck_MK.RowHeadersWidth = 51
        Me.DaGr_Druck_MK.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle201.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaGr_Druck_MK.RowsDefaultCellStyle = DataGridViewCellStyle201
        Me.DaGr_Druck_MK.Size = New System.Drawing.Size(752, 44)
        Me.DaGr_Druck_MK.TabIndex = 93
        Me.DaGr_Druck_MK.TabStop = False
        Me.DaGr_Druck_MK.Visible = False
        '
        'druckDS
        '
        Me.druckDS.HeaderText = "DS"
        Me.druckDS.MinimumWidth = 6
        Me.druckDS.Name = "druckDS"
        Me.druckDS.ReadOnly = True
        Me.druckDS.Width = 125
        '
        'DruckAK
        '
        Me.DruckAK.HeaderText = "AK"
        Me.DruckAK.MinimumWidth = 6
        Me.DruckAK.Name = "DruckAK"
        Me.DruckAK.ReadOnly = True
        Me.DruckAK.Width = 125
        '
        'DruckPlatz
        '
        Me.DruckPlatz.HeaderText = "Platz"
        Me.DruckPlatz.MinimumWidth = 6
        Me.DruckPlatz.Name = "DruckPlatz"
        Me.DruckPlatz.ReadOnly = True
        Me.DruckPlatz.Width = 125
        '
        'DruckName
        '
        Me.DruckName.HeaderText = "Name"
        Me.DruckName.MinimumWidth = 6
        Me.DruckName.Name = "DruckName"
        Me.DruckName.ReadOnly = True
        Me.DruckName.Width = 125
        '
        'DruckSparte
        '
        Me.DruckSparte.HeaderText = "Sparte"
        Me.DruckSparte.MinimumWidth = 6
        Me.DruckSparte.Name = "DruckSparte"
        Me.DruckSparte.ReadOnly = True
        Me.DruckSparte.Width = 125
        '
        'DruckPkte
        '
        Me.DruckPkte.HeaderText = "Punkte"
        Me.DruckPkte.MinimumWidth = 6
        Me.DruckPkte.Name = "DruckPkte"
        Me.DruckPkte.ReadOnly = True
        Me.DruckPkte.Width = 125
        '
        'DruckUrkunde
        '
        Me.DruckUrkunde.HeaderText = "Urkunde"
        Me.DruckUrkunde.MinimumWidth = 6
        Me.DruckUrkunde.Name = "DruckUrkunde"
        Me.DruckUrkunde.ReadOnly = True
        Me.DruckUrkunde.Width = 125
        '
        'rdb_MK_als_Ergebnisliste
        '
        Me.rdb_MK_als_Ergebnisliste.AutoSize = True
        Me.rdb_MK_als_Ergebnisliste.Checked = True
        Me.rdb_MK_als_Ergebnisliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_MK_als_Ergebnisliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_MK_als_Ergebnisliste.Location = New System.Drawing.Point(185, 8)
        Me.rdb_MK_als_Ergebnisliste.Name = "rdb_MK_als_Ergebnisliste"
        Me.rdb_MK_als_Ergebnisliste.Size = New System.Drawing.Size(109, 19)
        Me.rdb_MK_als_Ergebnisliste.TabIndex = 94
        Me.rdb_MK_als_Ergebnisliste.TabStop = True
        Me.rdb_MK_als_Ergebnisliste.Text = "Ergebnisliste"
        Me.rdb_MK_als_Ergebnisliste.UseVisualStyleBackColor = True
        '
        'rdb_MK_als_Startliste
        '
        Me.rdb_MK_als_Startliste.AutoSize = True
        Me.rdb_MK_als_Startliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_MK_als_Startliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_MK_als_Startliste.Location = New System.Drawing.Point(185, 27)
        Me.rdb_MK_als_Startliste.Name = "rdb_MK_als_Startliste"
        Me.rdb_MK_als_Startliste.Size = New System.Drawing.Size(82, 19)
        Me.rdb_MK_als_Startliste.TabIndex = 95
        Me.rdb_MK_als_Startliste.Text = "Startliste"
        Me.rdb_MK_als_Startliste.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(222, 150)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(619, 8)
        Me.ProgressBar1.TabIndex = 96
        Me.ProgressBar1.Visible = False
        '
        'rdb_KiLa_Liste
        '
        Me.rdb_KiLa_Liste.AutoSize = True
        Me.rdb_KiLa_Liste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_KiLa_Liste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_KiLa_Liste.Location = New System.Drawing.Point(185, 46)
        Me.rdb_KiLa_Liste.Name = "rdb_KiLa_Liste"
        Me.rdb_KiLa_Liste.Size = New System.Drawing.Size(89, 19)
        Me.rdb_KiLa_Liste.TabIndex = 97
        Me.rdb_KiLa_Liste.Text = "KiLa Liste"
        Me.rdb_KiLa_Liste.UseVisualStyleBackColor = True
        '
        'frm_Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1372, 739)
        Me.ControlBox = False
        Me.Controls.Add(Me.rdb_KiLa_Liste)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.rdb_MK_als_Startliste)
        Me.Controls.Add(Me.rdb_MK_als_Ergebnisliste)
        Me.Controls.Add(Me.DaGr_Druck_MK)
        Me.Controls.Add(Me.grp_Startnummern)
        Me.Controls.Add(Me.lbl_CSV)
        Me.Controls.Add(Me.btn_Sperre)
        Me.Controls.Add(Me.lbl_Punkte_anzeigen)
        Me.Controls.Add(Me.DaGr_MK)
        Me.Controls.Add(Me.lbl_Drucke)
        Me.Controls.Add(Me.grp_Filter_BJS)
        Me.Controls.Add(Me.grp_Filter_DSA)
        Me.Controls.Add(Me.DaGr_BJS)
        Me.Controls.Add(Me.lbl_Spalte_Sortierung)
        Me.Controls.Add(Me.tb_Suchen)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_GesperrteDS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_Hilfe)
        Me.Controls.Add(Me.lbl_Info_Bedienung_Grid)
        Me.Controls.Add(Me.lbl_Anzahl_DS_im_Grid)
        Me.Controls.Add(Me.btn_Reset_Grid_Erwerber)
        Me.Controls.Add(Me.DaGr_Erwerber)
        Me.Controls.Add(Me.btn_Schließen)
        Me.Controls.Add(Me.lbl_Moment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frm_Status"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = " Status"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_BJS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Filter_DSA.ResumeLayout(False)
        Me.grp_Filter_DSA.PerformLayout()
        Me.grp_Urkunden_bestellen.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Sportfest_DSA.ResumeLayout(False)
        Me.grp_Sportfest_DSA.PerformLayout()
        Me.grp_Filter_BJS.ResumeLayout(False)
        Me.grp_Filter_BJS.PerformLayout()
        Me.grp_Sportfest_BJS.ResumeLayout(False)
        Me.grp_Sportfest_BJS.PerformLayout()
        CType(Me.DaGr_MK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Startnummern.ResumeLayout(False)
        Me.grp_Startnummern.PerformLayout()
        CType(Me.DaGr_Druck_MK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
