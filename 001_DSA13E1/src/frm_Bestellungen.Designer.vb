Partial Class frm_Bestellungen
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frm_Bestellungen))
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
        Me.btn_Schließen = New System.Windows.Forms.Button()
        Me.DaGr_Bestellungen = New System.Windows.Forms.DataGridView()
        Me.grp_Bestellungen = New System.Windows.Forms.GroupBox()
        Me.chk_Gast = New System.Windows.Forms.CheckBox()
        Me.lbl_Sparte_add = New System.Windows.Forms.Label()
        Me.cbo_BemerkungBestellung = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btn_EMail = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grpAbzeichen_Erw = New System.Windows.Forms.GroupBox()
        Me.chk_keine_Abzeichen = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chk_AbzGoldErw = New System.Windows.Forms.CheckBox()
        Me.chk_AbzSilberErw = New System.Windows.Forms.CheckBox()
        Me.chk_AbzBronzeErw = New System.Windows.Forms.CheckBox()
        Me.chk_BandschnalleGold = New System.Windows.Forms.CheckBox()
        Me.chk_BandschnalleSilber = New System.Windows.Forms.CheckBox()
        Me.chk_BandschnalleBronze = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor80 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor75 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor70 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor65 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor60 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor55 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor50 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor45 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor40 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor35 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor30 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor25 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor20 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor15 = New System.Windows.Forms.CheckBox()
        Me.lbl_Bandschnallebicolor = New System.Windows.Forms.Label()
        Me.chk_bandschnallebicolor10 = New System.Windows.Forms.CheckBox()
        Me.chk_bandschnallebicolor5 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor80 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor75 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor70 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor65 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor60 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor55 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor50 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor45 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor40 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor35 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor30 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor25 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor20 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor15 = New System.Windows.Forms.CheckBox()
        Me.lbl_Abzeichenbicolor = New System.Windows.Forms.Label()
        Me.chk_abzbicolor10 = New System.Windows.Forms.CheckBox()
        Me.chk_abzbicolor5 = New System.Windows.Forms.CheckBox()
        Me.btn_Belegdrucken = New System.Windows.Forms.Button()
        Me.lbl_Abzeichen_vorhanden = New System.Windows.Forms.Label()
        Me.lbl_KostenPauschale_Gäste = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_Vereinspauschale = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mtb_Bezahltam = New System.Windows.Forms.MaskedTextBox()
        Me.mtb_bestellt_am = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_Bestellt = New System.Windows.Forms.CheckBox()
        Me.chk_Bezahlt = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_Summe = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk_Urkunde_Jug = New System.Windows.Forms.CheckBox()
        Me.chk_Urkunde_Erw = New System.Windows.Forms.CheckBox()
        Me.lbl_Jugendkostenfrei = New System.Windows.Forms.Label()
        Me.grp_StatusBestellungen = New System.Windows.Forms.GroupBox()
        Me.chk_Kostennote_drucken_PDF = New System.Windows.Forms.CheckBox()
        Me.lbl_Info_Bedienung_Grid = New System.Windows.Forms.Label()
        Me.btn_Reset_Grid_Erwerber = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tb_Vorgabe_Urkunde_erhalten = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tb_Vorgabe_bezahlt_am = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_Anzahl_DS_im_Grid = New System.Windows.Forms.Label()
        Me.rdb_nur_Jugendliche = New System.Windows.Forms.RadioButton()
        Me.btn_Drucken_Artikelliste = New System.Windows.Forms.Button()
        Me.rdb_nur_Erwachsene = New System.Windows.Forms.RadioButton()
        Me.rdb_alle_Erwerber = New System.Windows.Forms.RadioButton()
        Me.btn_Drucken_Kostennote = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.lbl_Mitglieder_kostenfrei = New System.Windows.Forms.Label()
        Me.btn_Prognose = New System.Windows.Forms.Button()
        Me.lbl_Spalte_Sortierung = New System.Windows.Forms.Label()
        Me.tb_Suchen = New System.Windows.Forms.TextBox()
        Me.cmd_Hilfe = New System.Windows.Forms.Button()
        Me.btn_Zahlungseingang = New System.Windows.Forms.Button()
        Me.lbl_Abzeichen_kostenfrei = New System.Windows.Forms.Label()
        Me.lbl_Gesamtsumme = New System.Windows.Forms.Label()
        Me.rdb_Gruppe1 = New System.Windows.Forms.RadioButton()
        Me.rdb_Gruppe2 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl_Wait = New System.Windows.Forms.Label()
        Me.nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intDSNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nachname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xsparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gast = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dsaerw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bestellt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bestelltUrkundendatei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bezahltam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Summe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.urkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.artikel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUrkundeerhalten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DaGr_Bestellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Bestellungen.SuspendLayout()
        Me.grpAbzeichen_Erw.SuspendLayout()
        Me.grp_StatusBestellungen.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Schließen
        '
        Me.btn_Schließen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Schließen.Location = New System.Drawing.Point(1, 4)
        Me.btn_Schließen.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btn_Schließen.Name = "btn_Schließen"
        Me.btn_Schließen.Size = New System.Drawing.Size(58, 60)
        Me.btn_Schließen.TabIndex = 67
        Me.btn_Schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Schließen.UseVisualStyleBackColor = False
        '
        'DaGr_Bestellungen
        '
        Me.DaGr_Bestellungen.AllowUserToAddRows = False
        Me.DaGr_Bestellungen.AllowUserToDeleteRows = False
        Me.DaGr_Bestellungen.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DaGr_Bestellungen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.DaGr_Bestellungen.CausesValidation = False
        Me.DaGr_Bestellungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Bestellungen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nr, Me.intDSNr, Me.AK, Me.nachname, Me.xsparte, Me.xGruppe, Me.gast, Me.dsaerw, Me.bestellt, Me.bestelltUrkundendatei, Me.pk, Me.bezahltam, Me.Summe, Me.urkunde, Me.artikel, Me.xUrkundeerhalten})
        Me.DaGr_Bestellungen.Location = New System.Drawing.Point(0, 126)
        Me.DaGr_Bestellungen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.DaGr_Bestellungen.MultiSelect = False
        Me.DaGr_Bestellungen.Name = "DaGr_Bestellungen"
        Me.DaGr_Bestellungen.ReadOnly = True
        Me.DaGr_Bestellungen.RowHeadersVisible = False
        Me.DaGr_Bestellungen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Bestellungen.Size = New System.Drawing.Size(189, 83)
        Me.DaGr_Bestellungen.TabIndex = 74
        Me.DaGr_Bestellungen.TabStop = False
        '
        'grp_Bestellungen
        '
        Me.grp_Bestellungen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_Bestellungen.Controls.Add(Me.chk_Gast)
        Me.grp_Bestellungen.Controls.Add(Me.lbl_Sparte_add)
        Me.grp_Bestellungen.Controls.Add(Me.cbo_BemerkungBestellung)
        Me.grp_Bestellungen.Controls.Add(Me.Label10)
        Me.grp_Bestellungen.Controls.Add(Me.btn_EMail)
        Me.grp_Bestellungen.Controls.Add(Me.Label9)
        Me.grp_Bestellungen.Controls.Add(Me.grpAbzeichen_Erw)
        Me.grp_Bestellungen.Controls.Add(Me.btn_Belegdrucken)
        Me.grp_Bestellungen.Controls.Add(Me.lbl_Abzeichen_vorhanden)
        Me.grp_Bestellungen.Controls.Add(Me.lbl_KostenPauschale_Gäste)
        Me.grp_Bestellungen.Controls.Add(Me.Label8)
        Me.grp_Bestellungen.Controls.Add(Me.lbl_Vereinspauschale)
        Me.grp_Bestellungen.Controls.Add(Me.Label3)
        Me.grp_Bestellungen.Controls.Add(Me.mtb_Bezahltam)
        Me.grp_Bestellungen.Controls.Add(Me.mtb_bestellt_am)
        Me.grp_Bestellungen.Controls.Add(Me.Label1)
        Me.grp_Bestellungen.Controls.Add(Me.chk_Bestellt)
        Me.grp_Bestellungen.Controls.Add(Me.chk_Bezahlt)
        Me.grp_Bestellungen.Controls.Add(Me.Label6)
        Me.grp_Bestellungen.Controls.Add(Me.lbl_Summe)
        Me.grp_Bestellungen.Controls.Add(Me.Label5)
        Me.grp_Bestellungen.Controls.Add(Me.chk_Urkunde_Jug)
        Me.grp_Bestellungen.Controls.Add(Me.chk_Urkunde_Erw)
        Me.grp_Bestellungen.Location = New System.Drawing.Point(148, 240)
        Me.grp_Bestellungen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.grp_Bestellungen.Name = "grp_Bestellungen"
        Me.grp_Bestellungen.Padding = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.grp_Bestellungen.Size = New System.Drawing.Size(786, 518)
        Me.grp_Bestellungen.TabIndex = 100
        Me.grp_Bestellungen.TabStop = False
        Me.grp_Bestellungen.Visible = False
        '
        'chk_Gast
        '
        Me.chk_Gast.AutoSize = True
        Me.chk_Gast.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Gast.Location = New System.Drawing.Point(511, 45)
        Me.chk_Gast.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_Gast.Name = "chk_Gast"
        Me.chk_Gast.Size = New System.Drawing.Size(52, 19)
        Me.chk_Gast.TabIndex = 163
        Me.chk_Gast.Text = "Gast"
        Me.chk_Gast.UseVisualStyleBackColor = True
        '
        'lbl_Sparte_add
        '
        Me.lbl_Sparte_add.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Sparte_add.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Sparte_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Sparte_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sparte_add.Image = My.Resources.Resources.schere
        Me.lbl_Sparte_add.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Sparte_add.Location = New System.Drawing.Point(670, 469)
        Me.lbl_Sparte_add.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Sparte_add.Name = "lbl_Sparte_add"
        Me.lbl_Sparte_add.Size = New System.Drawing.Size(27, 25)
        Me.lbl_Sparte_add.TabIndex = 162
        Me.lbl_Sparte_add.Text = "-"
        Me.lbl_Sparte_add.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbo_BemerkungBestellung
        '
        Me.cbo_BemerkungBestellung.FormattingEnabled = True
        Me.cbo_BemerkungBestellung.Location = New System.Drawing.Point(169, 469)
        Me.cbo_BemerkungBestellung.Name = "cbo_BemerkungBestellung"
        Me.cbo_BemerkungBestellung.Size = New System.Drawing.Size(494, 24)
        Me.cbo_BemerkungBestellung.TabIndex = 161
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 441)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 16)
        Me.Label10.TabIndex = 160
        Me.Label10.Text = "Rechnung/Lieferschein"
        '
        'btn_EMail
        '
        Me.btn_EMail.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_EMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_EMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EMail.Image = My.Resources.Resources.EMail48
        Me.btn_EMail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_EMail.Location = New System.Drawing.Point(71, 465)
        Me.btn_EMail.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_EMail.Name = "btn_EMail"
        Me.btn_EMail.Size = New System.Drawing.Size(51, 46)
        Me.btn_EMail.TabIndex = 159
        Me.btn_EMail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_EMail.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(169, 450)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 16)
        Me.Label9.TabIndex = 158
        Me.Label9.Text = "Bemerkung auf Beleg"
        '
        'grpAbzeichen_Erw
        '
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_keine_Abzeichen)
        Me.grpAbzeichen_Erw.Controls.Add(Me.Label7)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_AbzGoldErw)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_AbzSilberErw)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_AbzBronzeErw)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_BandschnalleGold)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_BandschnalleSilber)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_BandschnalleBronze)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor80)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor75)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor70)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor65)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor60)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor55)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor50)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor45)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor40)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor35)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor30)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor25)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor20)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor15)
        Me.grpAbzeichen_Erw.Controls.Add(Me.lbl_Bandschnallebicolor)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor10)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_bandschnallebicolor5)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor80)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor75)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor70)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor65)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor60)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor55)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor50)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor45)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor40)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor35)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor30)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor25)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor20)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor15)
        Me.grpAbzeichen_Erw.Controls.Add(Me.lbl_Abzeichenbicolor)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor10)
        Me.grpAbzeichen_Erw.Controls.Add(Me.chk_abzbicolor5)
        Me.grpAbzeichen_Erw.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAbzeichen_Erw.Location = New System.Drawing.Point(24, 61)
        Me.grpAbzeichen_Erw.Name = "grpAbzeichen_Erw"
        Me.grpAbzeichen_Erw.Size = New System.Drawing.Size(651, 285)
        Me.grpAbzeichen_Erw.TabIndex = 156
        Me.grpAbzeichen_Erw.TabStop = False
        Me.grpAbzeichen_Erw.Text = "  nur für Erwachsene bedienbar  "
        '
        'chk_keine_Abzeichen
        '
        Me.chk_keine_Abzeichen.AutoSize = True
        Me.chk_keine_Abzeichen.BackColor = System.Drawing.Color.Gold
        Me.chk_keine_Abzeichen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chk_keine_Abzeichen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_keine_Abzeichen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_keine_Abzeichen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_keine_Abzeichen.Location = New System.Drawing.Point(17, 44)
        Me.chk_keine_Abzeichen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_keine_Abzeichen.Name = "chk_keine_Abzeichen"
        Me.chk_keine_Abzeichen.Size = New System.Drawing.Size(149, 34)
        Me.chk_keine_Abzeichen.TabIndex = 171
        Me.chk_keine_Abzeichen.Text = "Erwerber/in wünscht" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "keine Abzeichen mehr"
        Me.chk_keine_Abzeichen.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 20)
        Me.Label7.TabIndex = 170
        Me.Label7.Text = "Abzeichen"
        '
        'chk_AbzGoldErw
        '
        Me.chk_AbzGoldErw.AutoSize = True
        Me.chk_AbzGoldErw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AbzGoldErw.Location = New System.Drawing.Point(17, 147)
        Me.chk_AbzGoldErw.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_AbzGoldErw.Name = "chk_AbzGoldErw"
        Me.chk_AbzGoldErw.Size = New System.Drawing.Size(109, 19)
        Me.chk_AbzGoldErw.TabIndex = 169
        Me.chk_AbzGoldErw.Text = "Abz Gold 1,00€"
        Me.chk_AbzGoldErw.UseVisualStyleBackColor = True
        '
        'chk_AbzSilberErw
        '
        Me.chk_AbzSilberErw.AutoSize = True
        Me.chk_AbzSilberErw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AbzSilberErw.Location = New System.Drawing.Point(17, 120)
        Me.chk_AbzSilberErw.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_AbzSilberErw.Name = "chk_AbzSilberErw"
        Me.chk_AbzSilberErw.Size = New System.Drawing.Size(117, 19)
        Me.chk_AbzSilberErw.TabIndex = 168
        Me.chk_AbzSilberErw.Text = "Abz Silber 1,00€"
        Me.chk_AbzSilberErw.UseVisualStyleBackColor = True
        '
        'chk_AbzBronzeErw
        '
        Me.chk_AbzBronzeErw.AutoSize = True
        Me.chk_AbzBronzeErw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AbzBronzeErw.Location = New System.Drawing.Point(17, 94)
        Me.chk_AbzBronzeErw.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_AbzBronzeErw.Name = "chk_AbzBronzeErw"
        Me.chk_AbzBronzeErw.Size = New System.Drawing.Size(124, 19)
        Me.chk_AbzBronzeErw.TabIndex = 167
        Me.chk_AbzBronzeErw.Text = "Abz Bronze 1,00€"
        Me.chk_AbzBronzeErw.UseVisualStyleBackColor = True
        '
        'chk_BandschnalleGold
        '
        Me.chk_BandschnalleGold.AutoSize = True
        Me.chk_BandschnalleGold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_BandschnalleGold.Location = New System.Drawing.Point(17, 245)
        Me.chk_BandschnalleGold.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_BandschnalleGold.Name = "chk_BandschnalleGold"
        Me.chk_BandschnalleGold.Size = New System.Drawing.Size(165, 19)
        Me.chk_BandschnalleGold.TabIndex = 166
        Me.chk_BandschnalleGold.Text = "Bandschnalle Gold 3,00€"
        Me.chk_BandschnalleGold.UseVisualStyleBackColor = True
        '
        'chk_BandschnalleSilber
        '
        Me.chk_BandschnalleSilber.AutoSize = True
        Me.chk_BandschnalleSilber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_BandschnalleSilber.Location = New System.Drawing.Point(17, 218)
        Me.chk_BandschnalleSilber.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_BandschnalleSilber.Name = "chk_BandschnalleSilber"
        Me.chk_BandschnalleSilber.Size = New System.Drawing.Size(173, 19)
        Me.chk_BandschnalleSilber.TabIndex = 165
        Me.chk_BandschnalleSilber.Text = "Bandschnalle Silber 3,00€"
        Me.chk_BandschnalleSilber.UseVisualStyleBackColor = True
        '
        'chk_BandschnalleBronze
        '
        Me.chk_BandschnalleBronze.AutoSize = True
        Me.chk_BandschnalleBronze.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_BandschnalleBronze.Location = New System.Drawing.Point(17, 189)
        Me.chk_BandschnalleBronze.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_BandschnalleBronze.Name = "chk_BandschnalleBronze"
        Me.chk_BandschnalleBronze.Size = New System.Drawing.Size(180, 19)
        Me.chk_BandschnalleBronze.TabIndex = 164
        Me.chk_BandschnalleBronze.Text = "Bandschnalle Bronze 3,00€"
        Me.chk_BandschnalleBronze.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor80
        '
        Me.chk_bandschnallebicolor80.AutoSize = True
        Me.chk_bandschnallebicolor80.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor80.Location = New System.Drawing.Point(590, 245)
        Me.chk_bandschnallebicolor80.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor80.Name = "chk_bandschnallebicolor80"
        Me.chk_bandschnallebicolor80.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor80.TabIndex = 163
        Me.chk_bandschnallebicolor80.Text = "80"
        Me.chk_bandschnallebicolor80.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor75
        '
        Me.chk_bandschnallebicolor75.AutoSize = True
        Me.chk_bandschnallebicolor75.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor75.Location = New System.Drawing.Point(590, 214)
        Me.chk_bandschnallebicolor75.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor75.Name = "chk_bandschnallebicolor75"
        Me.chk_bandschnallebicolor75.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor75.TabIndex = 162
        Me.chk_bandschnallebicolor75.Text = "75"
        Me.chk_bandschnallebicolor75.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor70
        '
        Me.chk_bandschnallebicolor70.AutoSize = True
        Me.chk_bandschnallebicolor70.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor70.Location = New System.Drawing.Point(590, 184)
        Me.chk_bandschnallebicolor70.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor70.Name = "chk_bandschnallebicolor70"
        Me.chk_bandschnallebicolor70.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor70.TabIndex = 161
        Me.chk_bandschnallebicolor70.Text = "70"
        Me.chk_bandschnallebicolor70.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor65
        '
        Me.chk_bandschnallebicolor65.AutoSize = True
        Me.chk_bandschnallebicolor65.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor65.Location = New System.Drawing.Point(590, 158)
        Me.chk_bandschnallebicolor65.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor65.Name = "chk_bandschnallebicolor65"
        Me.chk_bandschnallebicolor65.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor65.TabIndex = 160
        Me.chk_bandschnallebicolor65.Text = "65"
        Me.chk_bandschnallebicolor65.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor60
        '
        Me.chk_bandschnallebicolor60.AutoSize = True
        Me.chk_bandschnallebicolor60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor60.Location = New System.Drawing.Point(590, 131)
        Me.chk_bandschnallebicolor60.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor60.Name = "chk_bandschnallebicolor60"
        Me.chk_bandschnallebicolor60.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor60.TabIndex = 159
        Me.chk_bandschnallebicolor60.Text = "60"
        Me.chk_bandschnallebicolor60.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor55
        '
        Me.chk_bandschnallebicolor55.AutoSize = True
        Me.chk_bandschnallebicolor55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor55.Location = New System.Drawing.Point(590, 104)
        Me.chk_bandschnallebicolor55.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor55.Name = "chk_bandschnallebicolor55"
        Me.chk_bandschnallebicolor55.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor55.TabIndex = 158
        Me.chk_bandschnallebicolor55.Text = "55"
        Me.chk_bandschnallebicolor55.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor50
        '
        Me.chk_bandschnallebicolor50.AutoSize = True
        Me.chk_bandschnallebicolor50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor50.Location = New System.Drawing.Point(590, 74)
        Me.chk_bandschnallebicolor50.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor50.Name = "chk_bandschnallebicolor50"
        Me.chk_bandschnallebicolor50.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor50.TabIndex = 157
        Me.chk_bandschnallebicolor50.Text = "50"
        Me.chk_bandschnallebicolor50.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor45
        '
        Me.chk_bandschnallebicolor45.AutoSize = True
        Me.chk_bandschnallebicolor45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor45.Location = New System.Drawing.Point(590, 48)
        Me.chk_bandschnallebicolor45.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor45.Name = "chk_bandschnallebicolor45"
        Me.chk_bandschnallebicolor45.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor45.TabIndex = 156
        Me.chk_bandschnallebicolor45.Text = "45"
        Me.chk_bandschnallebicolor45.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor40
        '
        Me.chk_bandschnallebicolor40.AutoSize = True
        Me.chk_bandschnallebicolor40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor40.Location = New System.Drawing.Point(468, 245)
        Me.chk_bandschnallebicolor40.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor40.Name = "chk_bandschnallebicolor40"
        Me.chk_bandschnallebicolor40.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor40.TabIndex = 155
        Me.chk_bandschnallebicolor40.Text = "40"
        Me.chk_bandschnallebicolor40.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor35
        '
        Me.chk_bandschnallebicolor35.AutoSize = True
        Me.chk_bandschnallebicolor35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor35.Location = New System.Drawing.Point(468, 214)
        Me.chk_bandschnallebicolor35.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor35.Name = "chk_bandschnallebicolor35"
        Me.chk_bandschnallebicolor35.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor35.TabIndex = 154
        Me.chk_bandschnallebicolor35.Text = "35"
        Me.chk_bandschnallebicolor35.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor30
        '
        Me.chk_bandschnallebicolor30.AutoSize = True
        Me.chk_bandschnallebicolor30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor30.Location = New System.Drawing.Point(468, 184)
        Me.chk_bandschnallebicolor30.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor30.Name = "chk_bandschnallebicolor30"
        Me.chk_bandschnallebicolor30.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor30.TabIndex = 153
        Me.chk_bandschnallebicolor30.Text = "30"
        Me.chk_bandschnallebicolor30.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor25
        '
        Me.chk_bandschnallebicolor25.AutoSize = True
        Me.chk_bandschnallebicolor25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor25.Location = New System.Drawing.Point(468, 158)
        Me.chk_bandschnallebicolor25.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor25.Name = "chk_bandschnallebicolor25"
        Me.chk_bandschnallebicolor25.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor25.TabIndex = 152
        Me.chk_bandschnallebicolor25.Text = "25"
        Me.chk_bandschnallebicolor25.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor20
        '
        Me.chk_bandschnallebicolor20.AutoSize = True
        Me.chk_bandschnallebicolor20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor20.Location = New System.Drawing.Point(468, 131)
        Me.chk_bandschnallebicolor20.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor20.Name = "chk_bandschnallebicolor20"
        Me.chk_bandschnallebicolor20.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor20.TabIndex = 151
        Me.chk_bandschnallebicolor20.Text = "20"
        Me.chk_bandschnallebicolor20.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor15
        '
        Me.chk_bandschnallebicolor15.AutoSize = True
        Me.chk_bandschnallebicolor15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor15.Location = New System.Drawing.Point(468, 104)
        Me.chk_bandschnallebicolor15.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor15.Name = "chk_bandschnallebicolor15"
        Me.chk_bandschnallebicolor15.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor15.TabIndex = 150
        Me.chk_bandschnallebicolor15.Text = "15"
        Me.chk_bandschnallebicolor15.UseVisualStyleBackColor = True
        '
        'lbl_Bandschnallebicolor
        '
        Me.lbl_Bandschnallebicolor.AutoSize = True
        Me.lbl_Bandschnallebicolor.Font = New System.Drawing.Font("Arial Narrow", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Bandschnallebicolor.Location = New System.Drawing.Point(453, 21)
        Me.lbl_Bandschnallebicolor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Bandschnallebicolor.Name = "lbl_Bandschnallebicolor"
        Me.lbl_Bandschnallebicolor.Size = New System.Drawing.Size(177, 20)
        Me.lbl_Bandschnallebicolor.TabIndex = 149
        Me.lbl_Bandschnallebicolor.Text = "Bandschnalle bicolor 4,00€"
        '
        'chk_bandschnallebicolor10
        '
        Me.chk_bandschnallebicolor10.AutoSize = True
        Me.chk_bandschnallebicolor10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor10.Location = New System.Drawing.Point(469, 79)
        Me.chk_bandschnallebicolor10.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor10.Name = "chk_bandschnallebicolor10"
        Me.chk_bandschnallebicolor10.Size = New System.Drawing.Size(40, 19)
        Me.chk_bandschnallebicolor10.TabIndex = 148
        Me.chk_bandschnallebicolor10.Text = "10"
        Me.chk_bandschnallebicolor10.UseVisualStyleBackColor = True
        '
        'chk_bandschnallebicolor5
        '
        Me.chk_bandschnallebicolor5.AutoSize = True
        Me.chk_bandschnallebicolor5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bandschnallebicolor5.Location = New System.Drawing.Point(469, 52)
        Me.chk_bandschnallebicolor5.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_bandschnallebicolor5.Name = "chk_bandschnallebicolor5"
        Me.chk_bandschnallebicolor5.Size = New System.Drawing.Size(33, 19)
        Me.chk_bandschnallebicolor5.TabIndex = 147
        Me.chk_bandschnallebicolor5.Text = "5"
        Me.chk_bandschnallebicolor5.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor80
        '
        Me.chk_abzbicolor80.AutoSize = True
        Me.chk_abzbicolor80.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor80.Location = New System.Drawing.Point(351, 245)
        Me.chk_abzbicolor80.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor80.Name = "chk_abzbicolor80"
        Me.chk_abzbicolor80.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor80.TabIndex = 146
        Me.chk_abzbicolor80.Text = "80"
        Me.chk_abzbicolor80.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor75
        '
        Me.chk_abzbicolor75.AutoSize = True
        Me.chk_abzbicolor75.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor75.Location = New System.Drawing.Point(351, 218)
        Me.chk_abzbicolor75.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor75.Name = "chk_abzbicolor75"
        Me.chk_abzbicolor75.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor75.TabIndex = 145
        Me.chk_abzbicolor75.Text = "75"
        Me.chk_abzbicolor75.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor70
        '
        Me.chk_abzbicolor70.AutoSize = True
        Me.chk_abzbicolor70.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor70.Location = New System.Drawing.Point(351, 189)
        Me.chk_abzbicolor70.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor70.Name = "chk_abzbicolor70"
        Me.chk_abzbicolor70.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor70.TabIndex = 144
        Me.chk_abzbicolor70.Text = "70"
        Me.chk_abzbicolor70.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor65
        '
        Me.chk_abzbicolor65.AutoSize = True
        Me.chk_abzbicolor65.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor65.Location = New System.Drawing.Point(351, 162)
        Me.chk_abzbicolor65.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor65.Name = "chk_abzbicolor65"
        Me.chk_abzbicolor65.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor65.TabIndex = 143
        Me.chk_abzbicolor65.Text = "65"
        Me.chk_abzbicolor65.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor60
        '
        Me.chk_abzbicolor60.AutoSize = True
        Me.chk_abzbicolor60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor60.Location = New System.Drawing.Point(351, 135)
        Me.chk_abzbicolor60.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor60.Name = "chk_abzbicolor60"
        Me.chk_abzbicolor60.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor60.TabIndex = 142
        Me.chk_abzbicolor60.Text = "60"
        Me.chk_abzbicolor60.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor55
        '
        Me.chk_abzbicolor55.AutoSize = True
        Me.chk_abzbicolor55.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor55.Location = New System.Drawing.Point(351, 109)
        Me.chk_abzbicolor55.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor55.Name = "chk_abzbicolor55"
        Me.chk_abzbicolor55.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor55.TabIndex = 141
        Me.chk_abzbicolor55.Text = "55"
        Me.chk_abzbicolor55.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor50
        '
        Me.chk_abzbicolor50.AutoSize = True
        Me.chk_abzbicolor50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor50.Location = New System.Drawing.Point(351, 79)
        Me.chk_abzbicolor50.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor50.Name = "chk_abzbicolor50"
        Me.chk_abzbicolor50.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor50.TabIndex = 140
        Me.chk_abzbicolor50.Text = "50"
        Me.chk_abzbicolor50.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor45
        '
        Me.chk_abzbicolor45.AutoSize = True
        Me.chk_abzbicolor45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor45.Location = New System.Drawing.Point(351, 52)
        Me.chk_abzbicolor45.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor45.Name = "chk_abzbicolor45"
        Me.chk_abzbicolor45.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor45.TabIndex = 139
        Me.chk_abzbicolor45.Text = "45"
        Me.chk_abzbicolor45.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor40
        '
        Me.chk_abzbicolor40.AutoSize = True
        Me.chk_abzbicolor40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor40.Location = New System.Drawing.Point(241, 245)
        Me.chk_abzbicolor40.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor40.Name = "chk_abzbicolor40"
        Me.chk_abzbicolor40.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor40.TabIndex = 138
        Me.chk_abzbicolor40.Text = "40"
        Me.chk_abzbicolor40.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor35
        '
        Me.chk_abzbicolor35.AutoSize = True
        Me.chk_abzbicolor35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor35.Location = New System.Drawing.Point(241, 218)
        Me.chk_abzbicolor35.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor35.Name = "chk_abzbicolor35"
        Me.chk_abzbicolor35.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor35.TabIndex = 137
        Me.chk_abzbicolor35.Text = "35"
        Me.chk_abzbicolor35.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor30
        '
        Me.chk_abzbicolor30.AutoSize = True
        Me.chk_abzbicolor30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor30.Location = New System.Drawing.Point(241, 189)
        Me.chk_abzbicolor30.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor30.Name = "chk_abzbicolor30"
        Me.chk_abzbicolor30.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor30.TabIndex = 136
        Me.chk_abzbicolor30.Text = "30"
        Me.chk_abzbicolor30.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor25
        '
        Me.chk_abzbicolor25.AutoSize = True
        Me.chk_abzbicolor25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor25.Location = New System.Drawing.Point(241, 162)
        Me.chk_abzbicolor25.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor25.Name = "chk_abzbicolor25"
        Me.chk_abzbicolor25.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor25.TabIndex = 135
        Me.chk_abzbicolor25.Text = "25"
        Me.chk_abzbicolor25.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor20
        '
        Me.chk_abzbicolor20.AutoSize = True
        Me.chk_abzbicolor20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor20.Location = New System.Drawing.Point(241, 135)
        Me.chk_abzbicolor20.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor20.Name = "chk_abzbicolor20"
        Me.chk_abzbicolor20.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor20.TabIndex = 134
        Me.chk_abzbicolor20.Text = "20"
        Me.chk_abzbicolor20.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor15
        '
        Me.chk_abzbicolor15.AutoSize = True
        Me.chk_abzbicolor15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor15.Location = New System.Drawing.Point(241, 109)
        Me.chk_abzbicolor15.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor15.Name = "chk_abzbicolor15"
        Me.chk_abzbicolor15.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor15.TabIndex = 133
        Me.chk_abzbicolor15.Text = "15"
        Me.chk_abzbicolor15.UseVisualStyleBackColor = True
        '
        'lbl_Abzeichenbicolor
        '
        Me.lbl_Abzeichenbicolor.AutoSize = True
        Me.lbl_Abzeichenbicolor.Font = New System.Drawing.Font("Arial Narrow", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abzeichenbicolor.Location = New System.Drawing.Point(234, 21)
        Me.lbl_Abzeichenbicolor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Abzeichenbicolor.Name = "lbl_Abzeichenbicolor"
        Me.lbl_Abzeichenbicolor.Size = New System.Drawing.Size(153, 20)
        Me.lbl_Abzeichenbicolor.TabIndex = 132
        Me.lbl_Abzeichenbicolor.Text = "Abzeichenbicolor 3,00€"
        '
        'chk_abzbicolor10
        '
        Me.chk_abzbicolor10.AutoSize = True
        Me.chk_abzbicolor10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor10.Location = New System.Drawing.Point(241, 79)
        Me.chk_abzbicolor10.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor10.Name = "chk_abzbicolor10"
        Me.chk_abzbicolor10.Size = New System.Drawing.Size(40, 19)
        Me.chk_abzbicolor10.TabIndex = 131
        Me.chk_abzbicolor10.Text = "10"
        Me.chk_abzbicolor10.UseVisualStyleBackColor = True
        '
        'chk_abzbicolor5
        '
        Me.chk_abzbicolor5.AutoSize = True
        Me.chk_abzbicolor5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_abzbicolor5.Location = New System.Drawing.Point(241, 52)
        Me.chk_abzbicolor5.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_abzbicolor5.Name = "chk_abzbicolor5"
        Me.chk_abzbicolor5.Size = New System.Drawing.Size(33, 19)
        Me.chk_abzbicolor5.TabIndex = 130
        Me.chk_abzbicolor5.Text = "5"
        Me.chk_abzbicolor5.UseVisualStyleBackColor = True
        '
        'btn_Belegdrucken
        '
        Me.btn_Belegdrucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Belegdrucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Belegdrucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Belegdrucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Belegdrucken.Image = CType(resources.GetObject("btn_Belegdrucken.Image"), System.Drawing.Image)
        Me.btn_Belegdrucken.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Belegdrucken.Location = New System.Drawing.Point(10, 465)
        Me.btn_Belegdrucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Belegdrucken.Name = "btn_Belegdrucken"
        Me.btn_Belegdrucken.Size = New System.Drawing.Size(51, 46)
        Me.btn_Belegdrucken.TabIndex = 155
        Me.btn_Belegdrucken.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Belegdrucken.UseVisualStyleBackColor = False
        '
        'lbl_Abzeichen_vorhanden
        '
        Me.lbl_Abzeichen_vorhanden.AutoSize = True
        Me.lbl_Abzeichen_vorhanden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbl_Abzeichen_vorhanden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abzeichen_vorhanden.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abzeichen_vorhanden.Location = New System.Drawing.Point(515, 14)
        Me.lbl_Abzeichen_vorhanden.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Abzeichen_vorhanden.Name = "lbl_Abzeichen_vorhanden"
        Me.lbl_Abzeichen_vorhanden.Size = New System.Drawing.Size(124, 18)
        Me.lbl_Abzeichen_vorhanden.TabIndex = 153
        Me.lbl_Abzeichen_vorhanden.Text = "Abzeichen vorhanden"
        '
        'lbl_KostenPauschale_Gäste
        '
        Me.lbl_KostenPauschale_Gäste.AutoSize = True
        Me.lbl_KostenPauschale_Gäste.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_KostenPauschale_Gäste.Location = New System.Drawing.Point(239, 390)
        Me.lbl_KostenPauschale_Gäste.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_KostenPauschale_Gäste.Name = "lbl_KostenPauschale_Gäste"
        Me.lbl_KostenPauschale_Gäste.Size = New System.Drawing.Size(52, 20)
        Me.lbl_KostenPauschale_Gäste.TabIndex = 152
        Me.lbl_KostenPauschale_Gäste.Text = "00,00 €"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(71, 394)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(143, 16)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "+ Kostenbeitrag für Gäste"
        '
        'lbl_Vereinspauschale
        '
        Me.lbl_Vereinspauschale.AutoSize = True
        Me.lbl_Vereinspauschale.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Vereinspauschale.Location = New System.Drawing.Point(239, 370)
        Me.lbl_Vereinspauschale.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Vereinspauschale.Name = "lbl_Vereinspauschale"
        Me.lbl_Vereinspauschale.Size = New System.Drawing.Size(52, 20)
        Me.lbl_Vereinspauschale.TabIndex = 150
        Me.lbl_Vereinspauschale.Text = "00,00 €"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 371)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(204, 16)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = "+ Kostenbeitrag für Vereinsmitglieder"
        '
        'mtb_Bezahltam
        '
        Me.mtb_Bezahltam.AllowPromptAsInput = False
        Me.mtb_Bezahltam.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtb_Bezahltam.Location = New System.Drawing.Point(429, 402)
        Me.mtb_Bezahltam.Mask = "00/00/0000"
        Me.mtb_Bezahltam.Name = "mtb_Bezahltam"
        Me.mtb_Bezahltam.PromptChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.mtb_Bezahltam.Size = New System.Drawing.Size(95, 26)
        Me.mtb_Bezahltam.TabIndex = 148
        Me.mtb_Bezahltam.TabStop = False
        Me.mtb_Bezahltam.ValidatingType = GetType(Date)
        '
        'mtb_bestellt_am
        '
        Me.mtb_bestellt_am.AllowPromptAsInput = False
        Me.mtb_bestellt_am.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtb_bestellt_am.Location = New System.Drawing.Point(429, 367)
        Me.mtb_bestellt_am.Mask = "00/00/0000"
        Me.mtb_bestellt_am.Name = "mtb_bestellt_am"
        Me.mtb_bestellt_am.PromptChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.mtb_bestellt_am.Size = New System.Drawing.Size(95, 26)
        Me.mtb_bestellt_am.TabIndex = 147
        Me.mtb_bestellt_am.TabStop = False
        Me.mtb_bestellt_am.ValidatingType = GetType(Date)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(340, 402)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "bezahlt am:"
        '
        'chk_Bestellt
        '
        Me.chk_Bestellt.AutoSize = True
        Me.chk_Bestellt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Bestellt.Location = New System.Drawing.Point(555, 370)
        Me.chk_Bestellt.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_Bestellt.Name = "chk_Bestellt"
        Me.chk_Bestellt.Size = New System.Drawing.Size(68, 19)
        Me.chk_Bestellt.TabIndex = 145
        Me.chk_Bestellt.Text = "bestellt"
        Me.chk_Bestellt.UseVisualStyleBackColor = True
        '
        'chk_Bezahlt
        '
        Me.chk_Bezahlt.AutoSize = True
        Me.chk_Bezahlt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Bezahlt.Location = New System.Drawing.Point(556, 407)
        Me.chk_Bezahlt.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_Bezahlt.Name = "chk_Bezahlt"
        Me.chk_Bezahlt.Size = New System.Drawing.Size(67, 19)
        Me.chk_Bezahlt.TabIndex = 144
        Me.chk_Bezahlt.Text = "bezahlt"
        Me.chk_Bezahlt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(340, 367)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 16)
        Me.Label6.TabIndex = 114
        Me.Label6.Text = "bestellt am:"
        '
        'lbl_Summe
        '
        Me.lbl_Summe.AutoSize = True
        Me.lbl_Summe.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Summe.Location = New System.Drawing.Point(219, 415)
        Me.lbl_Summe.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Summe.Name = "lbl_Summe"
        Me.lbl_Summe.Size = New System.Drawing.Size(72, 25)
        Me.lbl_Summe.TabIndex = 113
        Me.lbl_Summe.Text = "00,00 €"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(169, 422)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 16)
        Me.Label5.TabIndex = 105
        Me.Label5.Text = "Summe"
        '
        'chk_Urkunde_Jug
        '
        Me.chk_Urkunde_Jug.AutoSize = True
        Me.chk_Urkunde_Jug.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Urkunde_Jug.Location = New System.Drawing.Point(169, 29)
        Me.chk_Urkunde_Jug.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_Urkunde_Jug.Name = "chk_Urkunde_Jug"
        Me.chk_Urkunde_Jug.Size = New System.Drawing.Size(239, 19)
        Me.chk_Urkunde_Jug.TabIndex = 98
        Me.chk_Urkunde_Jug.Text = "Urkunde und Abzeichen Jugend 1,25€"
        Me.chk_Urkunde_Jug.UseVisualStyleBackColor = True
        '
        'chk_Urkunde_Erw
        '
        Me.chk_Urkunde_Erw.AutoSize = True
        Me.chk_Urkunde_Erw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Urkunde_Erw.Location = New System.Drawing.Point(24, 29)
        Me.chk_Urkunde_Erw.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.chk_Urkunde_Erw.Name = "chk_Urkunde_Erw"
        Me.chk_Urkunde_Erw.Size = New System.Drawing.Size(108, 19)
        Me.chk_Urkunde_Erw.TabIndex = 97
        Me.chk_Urkunde_Erw.Text = "Urkunde 3,00€"
        Me.chk_Urkunde_Erw.UseVisualStyleBackColor = True
        '
        'lbl_Jugendkostenfrei
        '
        Me.lbl_Jugendkostenfrei.AutoSize = True
        Me.lbl_Jugendkostenfrei.Font = New System.Drawing.Font("Arial Narrow", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Jugendkostenfrei.Location = New System.Drawing.Point(3, 68)
        Me.lbl_Jugendkostenfrei.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Jugendkostenfrei.Name = "lbl_Jugendkostenfrei"
        Me.lbl_Jugendkostenfrei.Size = New System.Drawing.Size(146, 16)
        Me.lbl_Jugendkostenfrei.TabIndex = 107
        Me.lbl_Jugendkostenfrei.Text = "Im LSB Jugend kostenfrei"
        '
        'grp_StatusBestellungen
        '
        Me.grp_StatusBestellungen.Controls.Add(Me.chk_Kostennote_drucken_PDF)
        Me.grp_StatusBestellungen.Controls.Add(Me.lbl_Info_Bedienung_Grid)
        Me.grp_StatusBestellungen.Controls.Add(Me.btn_Reset_Grid_Erwerber)
        Me.grp_StatusBestellungen.Controls.Add(Me.Label13)
        Me.grp_StatusBestellungen.Controls.Add(Me.tb_Vorgabe_Urkunde_erhalten)
        Me.grp_StatusBestellungen.Controls.Add(Me.Label12)
        Me.grp_StatusBestellungen.Controls.Add(Me.tb_Vorgabe_bezahlt_am)
        Me.grp_StatusBestellungen.Controls.Add(Me.Label11)
        Me.grp_StatusBestellungen.Controls.Add(Me.lbl_Anzahl_DS_im_Grid)
        Me.grp_StatusBestellungen.Controls.Add(Me.rdb_nur_Jugendliche)
        Me.grp_StatusBestellungen.Controls.Add(Me.btn_Drucken_Artikelliste)
        Me.grp_StatusBestellungen.Controls.Add(Me.rdb_nur_Erwachsene)
        Me.grp_StatusBestellungen.Controls.Add(Me.rdb_alle_Erwerber)
        Me.grp_StatusBestellungen.Controls.Add(Me.btn_Drucken_Kostennote)
        Me.grp_StatusBestellungen.Location = New System.Drawing.Point(148, 4)
        Me.grp_StatusBestellungen.Name = "grp_StatusBestellungen"
        Me.grp_StatusBestellungen.Size = New System.Drawing.Size(1097, 72)
        Me.grp_StatusBestellungen.TabIndex = 108
        Me.grp_StatusBestellungen.TabStop = False
        '
        'chk_Kostennote_drucken_PDF
        '
        Me.chk_Kostennote_drucken_PDF.AutoSize = True
        Me.chk_Kostennote_drucken_PDF.BackColor = System.Drawing.Color.PeachPuff
        Me.chk_Kostennote_drucken_PDF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Kostennote_drucken_PDF.Location = New System.Drawing.Point(291, 40)
        Me.chk_Kostennote_drucken_PDF.Name = "chk_Kostennote_drucken_PDF"
        Me.chk_Kostennote_drucken_PDF.Size = New System.Drawing.Size(124, 18)
        Me.chk_Kostennote_drucken_PDF.TabIndex = 159
        Me.chk_Kostennote_drucken_PDF.Text = "als PDF speichern"
        Me.chk_Kostennote_drucken_PDF.UseVisualStyleBackColor = False
        '
        'lbl_Info_Bedienung_Grid
        '
        Me.lbl_Info_Bedienung_Grid.BackColor = System.Drawing.Color.LightGreen
        Me.lbl_Info_Bedienung_Grid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Bedienung_Grid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_Bedienung_Grid.Image = My.Resources.Resources.Info48
        Me.lbl_Info_Bedienung_Grid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Info_Bedienung_Grid.Location = New System.Drawing.Point(932, 22)
        Me.lbl_Info_Bedienung_Grid.Name = "lbl_Info_Bedienung_Grid"
        Me.lbl_Info_Bedienung_Grid.Size = New System.Drawing.Size(148, 37)
        Me.lbl_Info_Bedienung_Grid.TabIndex = 157
        Me.lbl_Info_Bedienung_Grid.Text = "Bedienungshilfe" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für die Tabelle"
        Me.lbl_Info_Bedienung_Grid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Reset_Grid_Erwerber
        '
        Me.btn_Reset_Grid_Erwerber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Reset_Grid_Erwerber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Reset_Grid_Erwerber.Location = New System.Drawing.Point(157, 15)
        Me.btn_Reset_Grid_Erwerber.Name = "btn_Reset_Grid_Erwerber"
        Me.btn_Reset_Grid_Erwerber.Size = New System.Drawing.Size(85, 54)
        Me.btn_Reset_Grid_Erwerber.TabIndex = 156
        Me.btn_Reset_Grid_Erwerber.Text = "Tabelle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reset"
        Me.btn_Reset_Grid_Erwerber.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(566, 18)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 16)
        Me.Label13.TabIndex = 155
        Me.Label13.Text = "Datensätze:"
        '
        'tb_Vorgabe_Urkunde_erhalten
        '
        Me.tb_Vorgabe_Urkunde_erhalten.Location = New System.Drawing.Point(812, 45)
        Me.tb_Vorgabe_Urkunde_erhalten.Name = "tb_Vorgabe_Urkunde_erhalten"
        Me.tb_Vorgabe_Urkunde_erhalten.Size = New System.Drawing.Size(85, 22)
        Me.tb_Vorgabe_Urkunde_erhalten.TabIndex = 154
        Me.tb_Vorgabe_Urkunde_erhalten.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(785, 10)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(134, 32)
        Me.Label12.TabIndex = 153
        Me.Label12.Text = "Vorgabedatum" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ""Urkunde erhalten"""
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tb_Vorgabe_bezahlt_am
        '
        Me.tb_Vorgabe_bezahlt_am.Location = New System.Drawing.Point(669, 46)
        Me.tb_Vorgabe_bezahlt_am.Name = "tb_Vorgabe_bezahlt_am"
        Me.tb_Vorgabe_bezahlt_am.Size = New System.Drawing.Size(85, 22)
        Me.tb_Vorgabe_bezahlt_am.TabIndex = 152
        Me.tb_Vorgabe_bezahlt_am.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(666, 11)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 32)
        Me.Label11.TabIndex = 150
        Me.Label11.Text = "Vorgabedatum" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ""bezahlt am"""
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Anzahl_DS_im_Grid
        '
        Me.lbl_Anzahl_DS_im_Grid.AutoSize = True
        Me.lbl_Anzahl_DS_im_Grid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Anzahl_DS_im_Grid.Location = New System.Drawing.Point(590, 40)
        Me.lbl_Anzahl_DS_im_Grid.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Anzahl_DS_im_Grid.Name = "lbl_Anzahl_DS_im_Grid"
        Me.lbl_Anzahl_DS_im_Grid.Size = New System.Drawing.Size(29, 16)
        Me.lbl_Anzahl_DS_im_Grid.TabIndex = 121
        Me.lbl_Anzahl_DS_im_Grid.Text = "000"
        '
        'rdb_nur_Jugendliche
        '
        Me.rdb_nur_Jugendliche.AutoSize = True
        Me.rdb_nur_Jugendliche.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_nur_Jugendliche.Location = New System.Drawing.Point(6, 52)
        Me.rdb_nur_Jugendliche.Name = "rdb_nur_Jugendliche"
        Me.rdb_nur_Jugendliche.Size = New System.Drawing.Size(129, 20)
        Me.rdb_nur_Jugendliche.TabIndex = 117
        Me.rdb_nur_Jugendliche.Text = "nur Jugendliche"
        Me.rdb_nur_Jugendliche.UseVisualStyleBackColor = True
        '
        'btn_Drucken_Artikelliste
        '
        Me.btn_Drucken_Artikelliste.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Drucken_Artikelliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucken_Artikelliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Drucken_Artikelliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucken_Artikelliste.Image = My.Resources.Resources.Drucker48
        Me.btn_Drucken_Artikelliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Drucken_Artikelliste.Location = New System.Drawing.Point(429, 12)
        Me.btn_Drucken_Artikelliste.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Drucken_Artikelliste.Name = "btn_Drucken_Artikelliste"
        Me.btn_Drucken_Artikelliste.Size = New System.Drawing.Size(112, 48)
        Me.btn_Drucken_Artikelliste.TabIndex = 112
        Me.btn_Drucken_Artikelliste.Text = "Artikelliste"
        Me.btn_Drucken_Artikelliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Drucken_Artikelliste.UseVisualStyleBackColor = False
        '
        'rdb_nur_Erwachsene
        '
        Me.rdb_nur_Erwachsene.AutoSize = True
        Me.rdb_nur_Erwachsene.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_nur_Erwachsene.Location = New System.Drawing.Point(6, 30)
        Me.rdb_nur_Erwachsene.Name = "rdb_nur_Erwachsene"
        Me.rdb_nur_Erwachsene.Size = New System.Drawing.Size(128, 20)
        Me.rdb_nur_Erwachsene.TabIndex = 116
        Me.rdb_nur_Erwachsene.Text = "nur Erwachsene"
        Me.rdb_nur_Erwachsene.UseVisualStyleBackColor = True
        '
        'rdb_alle_Erwerber
        '
        Me.rdb_alle_Erwerber.AutoSize = True
        Me.rdb_alle_Erwerber.Checked = True
        Me.rdb_alle_Erwerber.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_alle_Erwerber.Location = New System.Drawing.Point(7, 7)
        Me.rdb_alle_Erwerber.Name = "rdb_alle_Erwerber"
        Me.rdb_alle_Erwerber.Size = New System.Drawing.Size(152, 20)
        Me.rdb_alle_Erwerber.TabIndex = 115
        Me.rdb_alle_Erwerber.TabStop = True
        Me.rdb_alle_Erwerber.Text = "alle Erwerber/innen"
        Me.rdb_alle_Erwerber.UseVisualStyleBackColor = True
        '
        'btn_Drucken_Kostennote
        '
        Me.btn_Drucken_Kostennote.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Drucken_Kostennote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucken_Kostennote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Drucken_Kostennote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucken_Kostennote.Image = My.Resources.Resources.Drucker48
        Me.btn_Drucken_Kostennote.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Drucken_Kostennote.Location = New System.Drawing.Point(250, 12)
        Me.btn_Drucken_Kostennote.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Drucken_Kostennote.Name = "btn_Drucken_Kostennote"
        Me.btn_Drucken_Kostennote.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btn_Drucken_Kostennote.Size = New System.Drawing.Size(176, 48)
        Me.btn_Drucken_Kostennote.TabIndex = 111
        Me.btn_Drucken_Kostennote.Text = "Kostennote/Bestellung"
        Me.btn_Drucken_Kostennote.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Drucken_Kostennote.UseVisualStyleBackColor = False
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
        'lbl_Mitglieder_kostenfrei
        '
        Me.lbl_Mitglieder_kostenfrei.AutoSize = True
        Me.lbl_Mitglieder_kostenfrei.Font = New System.Drawing.Font("Arial Narrow", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mitglieder_kostenfrei.Location = New System.Drawing.Point(3, 85)
        Me.lbl_Mitglieder_kostenfrei.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Mitglieder_kostenfrei.Name = "lbl_Mitglieder_kostenfrei"
        Me.lbl_Mitglieder_kostenfrei.Size = New System.Drawing.Size(137, 16)
        Me.lbl_Mitglieder_kostenfrei.TabIndex = 109
        Me.lbl_Mitglieder_kostenfrei.Text = "DSA für Mitgl. kostenfrei"
        '
        'btn_Prognose
        '
        Me.btn_Prognose.BackColor = System.Drawing.Color.Khaki
        Me.btn_Prognose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Prognose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Prognose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Prognose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Prognose.Location = New System.Drawing.Point(477, 83)
        Me.btn_Prognose.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Prognose.Name = "btn_Prognose"
        Me.btn_Prognose.Size = New System.Drawing.Size(142, 36)
        Me.btn_Prognose.TabIndex = 112
        Me.btn_Prognose.Text = "Prognose Urkunden"
        Me.btn_Prognose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Prognose.UseVisualStyleBackColor = False
        '
        'lbl_Spalte_Sortierung
        '
        Me.lbl_Spalte_Sortierung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Spalte_Sortierung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Spalte_Sortierung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Spalte_Sortierung.Location = New System.Drawing.Point(194, 94)
        Me.lbl_Spalte_Sortierung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Spalte_Sortierung.Name = "lbl_Spalte_Sortierung"
        Me.lbl_Spalte_Sortierung.Size = New System.Drawing.Size(165, 20)
        Me.lbl_Spalte_Sortierung.TabIndex = 114
        Me.lbl_Spalte_Sortierung.Text = "suchen in Spalte"
        Me.lbl_Spalte_Sortierung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Suchen
        '
        Me.tb_Suchen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Suchen.Location = New System.Drawing.Point(361, 94)
        Me.tb_Suchen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Suchen.MaxLength = 50
        Me.tb_Suchen.Name = "tb_Suchen"
        Me.tb_Suchen.Size = New System.Drawing.Size(107, 22)
        Me.tb_Suchen.TabIndex = 113
        Me.tb_Suchen.TabStop = False
        '
        'cmd_Hilfe
        '
        Me.cmd_Hilfe.BackColor = System.Drawing.Color.LightGreen
        Me.cmd_Hilfe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Hilfe.Image = CType(resources.GetObject("cmd_Hilfe.Image"), System.Drawing.Image)
        Me.cmd_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hilfe.Location = New System.Drawing.Point(67, 4)
        Me.cmd_Hilfe.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.cmd_Hilfe.Name = "cmd_Hilfe"
        Me.cmd_Hilfe.Size = New System.Drawing.Size(58, 60)
        Me.cmd_Hilfe.TabIndex = 115
        Me.cmd_Hilfe.Text = "Hilfe"
        Me.cmd_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Hilfe.UseVisualStyleBackColor = False
        '
        'btn_Zahlungseingang
        '
        Me.btn_Zahlungseingang.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btn_Zahlungseingang.BackColor = System.Drawing.Color.Khaki
        Me.btn_Zahlungseingang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Zahlungseingang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Zahlungseingang.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Zahlungseingang.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Zahlungseingang.Location = New System.Drawing.Point(629, 83)
        Me.btn_Zahlungseingang.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Zahlungseingang.Name = "btn_Zahlungseingang"
        Me.btn_Zahlungseingang.Size = New System.Drawing.Size(142, 36)
        Me.btn_Zahlungseingang.TabIndex = 116
        Me.btn_Zahlungseingang.Text = "Zahlungen eintragen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Vorkasse)"
        Me.btn_Zahlungseingang.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Zahlungseingang.UseVisualStyleBackColor = False
        '
        'lbl_Abzeichen_kostenfrei
        '
        Me.lbl_Abzeichen_kostenfrei.AutoSize = True
        Me.lbl_Abzeichen_kostenfrei.Font = New System.Drawing.Font("Arial Narrow", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abzeichen_kostenfrei.Location = New System.Drawing.Point(3, 103)
        Me.lbl_Abzeichen_kostenfrei.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Abzeichen_kostenfrei.Name = "lbl_Abzeichen_kostenfrei"
        Me.lbl_Abzeichen_kostenfrei.Size = New System.Drawing.Size(168, 16)
        Me.lbl_Abzeichen_kostenfrei.TabIndex = 117
        Me.lbl_Abzeichen_kostenfrei.Text = "Abzeichen für Mitgl. kostenfrei"
        '
        'lbl_Gesamtsumme
        '
        Me.lbl_Gesamtsumme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Gesamtsumme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gesamtsumme.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Gesamtsumme.Location = New System.Drawing.Point(836, 101)
        Me.lbl_Gesamtsumme.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Gesamtsumme.Name = "lbl_Gesamtsumme"
        Me.lbl_Gesamtsumme.Size = New System.Drawing.Size(88, 20)
        Me.lbl_Gesamtsumme.TabIndex = 118
        Me.lbl_Gesamtsumme.Text = "0.000,00"
        Me.lbl_Gesamtsumme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdb_Gruppe1
        '
        Me.rdb_Gruppe1.AutoSize = True
        Me.rdb_Gruppe1.Checked = True
        Me.rdb_Gruppe1.Location = New System.Drawing.Point(1128, 83)
        Me.rdb_Gruppe1.Name = "rdb_Gruppe1"
        Me.rdb_Gruppe1.Size = New System.Drawing.Size(84, 20)
        Me.rdb_Gruppe1.TabIndex = 119
        Me.rdb_Gruppe1.TabStop = True
        Me.rdb_Gruppe1.Text = "Gruppe 1"
        Me.rdb_Gruppe1.UseVisualStyleBackColor = True
        '
        'rdb_Gruppe2
        '
        Me.rdb_Gruppe2.AutoSize = True
        Me.rdb_Gruppe2.Location = New System.Drawing.Point(1128, 103)
        Me.rdb_Gruppe2.Name = "rdb_Gruppe2"
        Me.rdb_Gruppe2.Size = New System.Drawing.Size(84, 20)
        Me.rdb_Gruppe2.TabIndex = 120
        Me.rdb_Gruppe2.Text = "Gruppe 2"
        Me.rdb_Gruppe2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1049, 85)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 16)
        Me.Label15.TabIndex = 156
        Me.Label15.Text = "anzeigen:"
        '
        'lbl_Wait
        '
        Me.lbl_Wait.AutoSize = True
        Me.lbl_Wait.Font = New System.Drawing.Font("Arial", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Wait.Location = New System.Drawing.Point(344, 158)
        Me.lbl_Wait.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Wait.Name = "lbl_Wait"
        Me.lbl_Wait.Size = New System.Drawing.Size(252, 28)
        Me.lbl_Wait.TabIndex = 157
        Me.lbl_Wait.Text = "Moment bitte ............"
        Me.lbl_Wait.Visible = False
        '
        'nr
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nr.DefaultCellStyle = DataGridViewCellStyle1
        Me.nr.HeaderText = "Nr"
        Me.nr.Name = "nr"
        Me.nr.ReadOnly = True
        Me.nr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nr.Width = 40
        '
        'intDSNr
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.intDSNr.DefaultCellStyle = DataGridViewCellStyle2
        Me.intDSNr.HeaderText = "DSNr"
        Me.intDSNr.MaxInputLength = 4
        Me.intDSNr.Name = "intDSNr"
        Me.intDSNr.ReadOnly = True
        Me.intDSNr.Width = 42
        '
        'AK
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AK.DefaultCellStyle = DataGridViewCellStyle3
        Me.AK.HeaderText = "AK"
        Me.AK.Name = "AK"
        Me.AK.ReadOnly = True
        Me.AK.Width = 55
        '
        'nachname
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nachname.DefaultCellStyle = DataGridViewCellStyle4
        Me.nachname.HeaderText = "Name"
        Me.nachname.Name = "nachname"
        Me.nachname.ReadOnly = True
        Me.nachname.Width = 150
        '
        'xsparte
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xsparte.DefaultCellStyle = DataGridViewCellStyle5
        Me.xsparte.HeaderText = "Sparte"
        Me.xsparte.Name = "xsparte"
        Me.xsparte.ReadOnly = True
        Me.xsparte.Width = 120
        '
        'xGruppe
        '
        Me.xGruppe.HeaderText = "Gruppe 1"
        Me.xGruppe.Name = "xGruppe"
        Me.xGruppe.ReadOnly = True
        '
        'gast
        '
        Me.gast.HeaderText = "Gast"
        Me.gast.Name = "gast"
        Me.gast.ReadOnly = True
        Me.gast.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gast.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.gast.Width = 40
        '
        'dsaerw
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dsaerw.DefaultCellStyle = DataGridViewCellStyle6
        Me.dsaerw.HeaderText = "DSAs"
        Me.dsaerw.Name = "dsaerw"
        Me.dsaerw.ReadOnly = True
        Me.dsaerw.Width = 42
        '
        'bestellt
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.bestellt.DefaultCellStyle = DataGridViewCellStyle7
        Me.bestellt.HeaderText = "bestellt am"
        Me.bestellt.Name = "bestellt"
        Me.bestellt.ReadOnly = True
        Me.bestellt.Width = 70
        '
        'bestelltUrkundendatei
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bestelltUrkundendatei.DefaultCellStyle = DataGridViewCellStyle8
        Me.bestelltUrkundendatei.HeaderText = "in Urk.Datei"
        Me.bestelltUrkundendatei.Name = "bestelltUrkundendatei"
        Me.bestelltUrkundendatei.ReadOnly = True
        Me.bestelltUrkundendatei.Width = 70
        '
        'pk
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pk.DefaultCellStyle = DataGridViewCellStyle9
        Me.pk.HeaderText = "über Prüfkarte"
        Me.pk.Name = "pk"
        Me.pk.ReadOnly = True
        Me.pk.Width = 70
        '
        'bezahltam
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.bezahltam.DefaultCellStyle = DataGridViewCellStyle10
        Me.bezahltam.HeaderText = "bezahlt am"
        Me.bezahltam.Name = "bezahltam"
        Me.bezahltam.ReadOnly = True
        Me.bezahltam.Width = 70
        '
        'Summe
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Summe.DefaultCellStyle = DataGridViewCellStyle11
        Me.Summe.HeaderText = "Gesamt Summe"
        Me.Summe.Name = "Summe"
        Me.Summe.ReadOnly = True
        Me.Summe.Width = 90
        '
        'urkunde
        '
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.urkunde.DefaultCellStyle = DataGridViewCellStyle12
        Me.urkunde.HeaderText = "Urk."
        Me.urkunde.Name = "urkunde"
        Me.urkunde.ReadOnly = True
        Me.urkunde.Width = 55
        '
        'artikel
        '
        Me.artikel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.artikel.DefaultCellStyle = DataGridViewCellStyle13
        Me.artikel.HeaderText = "Artikel"
        Me.artikel.Name = "artikel"
        Me.artikel.ReadOnly = True
        Me.artikel.Width = 74
        '
        'xUrkundeerhalten
        '
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xUrkundeerhalten.DefaultCellStyle = DataGridViewCellStyle14
        Me.xUrkundeerhalten.HeaderText = "Urkunde erhalten"
        Me.xUrkundeerhalten.Name = "xUrkundeerhalten"
        Me.xUrkundeerhalten.ReadOnly = True
        Me.xUrkundeerhalten.Width = 70
        '
        'frm_Bestellungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1348, 763)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Wait)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.rdb_Gruppe2)
        Me.Controls.Add(Me.rdb_Gruppe1)
        Me.Controls.Add(Me.lbl_Gesamtsumme)
        Me.Controls.Add(Me.lbl_Abzeichen_kostenfrei)
        Me.Controls.Add(Me.btn_Zahlungseingang)
        Me.Controls.Add(Me.cmd_Hilfe)
        Me.Controls.Add(Me.lbl_Spalte_Sortierung)
        Me.Controls.Add(Me.tb_Suchen)
        Me.Controls.Add(Me.lbl_Mitglieder_kostenfrei)
        Me.Controls.Add(Me.btn_Prognose)
        Me.Controls.Add(Me.grp_StatusBestellungen)
        Me.Controls.Add(Me.lbl_Jugendkostenfrei)
        Me.Controls.Add(Me.grp_Bestellungen)
        Me.Controls.Add(Me.DaGr_Bestellungen)
        Me.Controls.Add(Me.btn_Schließen)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frm_Bestellungen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Status Bestellungen "
        CType(Me.DaGr_Bestellungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Bestellungen.ResumeLayout(False)
        Me.grp_Bestellungen.PerformLayout()
        Me.grpAbzeichen_Erw.ResumeLayout(False)
        Me.grpAbzeichen_Erw.PerformLayout()
        Me.grp_StatusBestellungen.ResumeLayout(False)
        Me.grp_StatusBestellungen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
