Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.xAlter.MinimumWidth = 6
        Me.xAlter.Name = "xAlter"
        Me.xAlter.ReadOnly = True
        Me.xAlter.Width = 40
        Me.xAK.HeaderText = "AK"
        Me.xAK.MinimumWidth = 6
        Me.xAK.Name = "xAK"
        Me.xAK.ReadOnly = True
        Me.xAK.Width = 54
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xDSAs.DefaultCellStyle = DataGridViewCellStyle21
        Me.xDSAs.HeaderText = "DSAs bisher"
        Me.xDSAs.MinimumWidth = 6
        Me.xDSAs.Name = "xDSAs"
        Me.xDSAs.ReadOnly = True
        Me.xDSAs.Width = 50
        Me.xxSparte.HeaderText = "Sparte"
        Me.xxSparte.MinimumWidth = 6
        Me.xxSparte.Name = "xxSparte"
        Me.xxSparte.ReadOnly = True
        Me.xxSparte.Width = 125
        Me.xGruppe1.HeaderText = "Gruppe 1"
        Me.xGruppe1.MinimumWidth = 6
        Me.xGruppe1.Name = "xGruppe1"
        Me.xGruppe1.ReadOnly = True
        Me.xGruppe1.Width = 125
        Me.xGruppe2.HeaderText = "Gruppe 2"
        Me.xGruppe2.MinimumWidth = 6
        Me.xGruppe2.Name = "xGruppe2"
        Me.xGruppe2.ReadOnly = True
        Me.xGruppe2.Width = 125
        Me.xKlasse.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xKlasse.HeaderText = "Klasse"
        Me.xKlasse.MinimumWidth = 6
        Me.xKlasse.Name = "xKlasse"
        Me.xKlasse.ReadOnly = True
        Me.xKlasse.Width = 50
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xSperre.DefaultCellStyle = DataGridViewCellStyle22
        Me.xSperre.HeaderText = "Sperre"
        Me.xSperre.MinimumWidth = 6
        Me.xSperre.Name = "xSperre"
        Me.xSperre.ReadOnly = True
        Me.xSperre.Width = 51
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xbehindert.DefaultCellStyle = DataGridViewCellStyle17
        Me.xbehindert.HeaderText = "Beh."
        Me.xbehindert.MinimumWidth = 6
        Me.xbehindert.Name = "xbehindert"
        Me.xbehindert.ReadOnly = True
        Me.xbehindert.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xbehindert.Width = 40
        Me.xBehKl.HeaderText = "Beh. Kl."
        Me.xBehKl.MinimumWidth = 6
        Me.xBehKl.Name = "xBehKl"
        Me.xBehKl.ReadOnly = True
        Me.xBehKl.Width = 35
        Me.xGast.HeaderText = "Gast"
        Me.xGast.MinimumWidth = 6
        Me.xGast.Name = "xGast"
        Me.xGast.ReadOnly = True
        Me.xGast.Width = 40
        Me.xletzteUrkunde.HeaderText = "letzte Urkunde"
        Me.xletzteUrkunde.MinimumWidth = 6
        Me.xletzteUrkunde.Name = "xletzteUrkunde"
        Me.xletzteUrkunde.ReadOnly = True
        Me.xletzteUrkunde.Width = 67
        Me.xletzteUrkundeJahr.HeaderText = "im Jahr"
        Me.xletzteUrkundeJahr.MinimumWidth = 6
        Me.xletzteUrkundeJahr.Name = "xletzteUrkundeJahr"
        Me.xletzteUrkundeJahr.ReadOnly = True
        Me.xletzteUrkundeJahr.Width = 38
        Me.xSN.HeaderText = "SN bis"
        Me.xSN.MinimumWidth = 6
        Me.xSN.Name = "xSN"
        Me.xSN.ReadOnly = True
        Me.xSN.Width = 38
        Me.xverbessern.HeaderText = "ver- bessern"
        Me.xverbessern.MinimumWidth = 6
        Me.xverbessern.Name = "xverbessern"
        Me.xverbessern.ReadOnly = True
        Me.xverbessern.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xverbessern.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xverbessern.Width = 50
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xFamilie.DefaultCellStyle = DataGridViewCellStyle18
        Me.xFamilie.HeaderText = "Fa."
        Me.xFamilie.MinimumWidth = 6
        Me.xFamilie.Name = "xFamilie"
        Me.xFamilie.ReadOnly = True
        Me.xFamilie.Width = 30
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xxBemerkung.DefaultCellStyle = DataGridViewCellStyle19
        Me.xxBemerkung.HeaderText = "Bemerkung"
        Me.xxBemerkung.MinimumWidth = 6
        Me.xxBemerkung.Name = "xxBemerkung"
        Me.xxBemerkung.ReadOnly = True
        Me.xxBemerkung.Width = 150
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xemail.DefaultCellStyle = DataGridViewCellStyle2
        Me.xemail.HeaderText = "E-Mail"
        Me.xemail.MinimumWidth = 6
        Me.xemail.Name = "xemail"
        Me.xemail.ReadOnly = True
        Me.xemail.Width = 80
        DataGridViewCellStyle1.NullValue = Nothing
        Me.xiddosb.DefaultCellStyle = DataGridViewCellStyle1
        Me.xiddosb.HeaderText = "ID DOSB"
        Me.xiddosb.MinimumWidth = 6
        Me.xiddosb.Name = "xiddosb"
        Me.xiddosb.ReadOnly = True
        Me.xwohnort.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xwohnort.HeaderText = "Wohnort"
        Me.xwohnort.MinimumWidth = 6
        Me.xwohnort.Name = "xwohnort"
        Me.xwohnort.ReadOnly = True
        Me.xwohnort.Width = 120
        Me.xWeg.HeaderText = "Straße"
        Me.xWeg.MinimumWidth = 6
        Me.xWeg.Name = "xWeg"
        Me.xWeg.ReadOnly = True
        Me.xWeg.Width = 120
        Me.xinUrkunde.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.NullValue = Nothing
        Me.xinUrkunde.DefaultCellStyle = DataGridViewCellStyle3
        Me.xinUrkunde.HeaderText = "Urk.-Datei"
        Me.xinUrkunde.MinimumWidth = 6
        Me.xinUrkunde.Name = "xinUrkunde"
        Me.xinUrkunde.ReadOnly = True
        Me.xinUrkunde.Width = 73
        Me.XBemerkung_Intern.HeaderText = "interne Bemerkung"
        Me.XBemerkung_Intern.MinimumWidth = 6
        Me.XBemerkung_Intern.Name = "XBemerkung_Intern"
        Me.XBemerkung_Intern.ReadOnly = True
        Me.XBemerkung_Intern.Width = 125
        Me.xUrkNr.HeaderText = "Urkunden- nummer"
        Me.xUrkNr.MinimumWidth = 6
        Me.xUrkNr.Name = "xUrkNr"
        Me.xUrkNr.ReadOnly = True
        Me.xUrkNr.Width = 125
        Me.xÄnderung.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xÄnderung.HeaderText = "letzte Änderung"
        Me.xÄnderung.MinimumWidth = 6
        Me.xÄnderung.Name = "xÄnderung"
        Me.xÄnderung.ReadOnly = True
        Me.xÄnderung.Width = 123
        Me.xBezahlt.HeaderText = "be- zahlt"
        Me.xBezahlt.MinimumWidth = 6
        Me.xBezahlt.Name = "xBezahlt"
        Me.xBezahlt.ReadOnly = True
        Me.xBezahlt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xBezahlt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xBezahlt.Width = 42
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.xID_DSA.DefaultCellStyle = DataGridViewCellStyle20
        Me.xID_DSA.HeaderText = "ID Nr DSA"
        Me.xID_DSA.MinimumWidth = 6
        Me.xID_DSA.Name = "xID_DSA"
        Me.xID_DSA.ReadOnly = True
        Me.xID_DSA.Width = 50
        Me.xLetzteUrkNr.HeaderText = "letzte Urk. Nr."
        Me.xLetzteUrkNr.MinimumWidth = 6
        Me.xLetzteUrkNr.Name = "xLetzteUrkNr"
        Me.xLetzteUrkNr.ReadOnly = True
        Me.xLetzteUrkNr.Width = 125
        Me.xFotosperre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xFotosperre.HeaderText = "Foto- sperre"
        Me.xFotosperre.MinimumWidth = 6
        Me.xFotosperre.Name = "xFotosperre"
        Me.xFotosperre.ReadOnly = True
        Me.xFotosperre.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.xFotosperre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.xFotosperre.Width = 45
        Me.xkostenlos.FillWeight = 80.0!
        Me.xkostenlos.HeaderText = "kosten- los"
        Me.xkostenlos.MinimumWidth = 6
        Me.xkostenlos.Name = "xkostenlos"
        Me.xkostenlos.ReadOnly = True
        Me.xkostenlos.Width = 45
        '
        'grp_Sportfest_Modus
        '
        Me.grp_Sportfest_Modus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_Sportfest_Modus.Controls.Add(Me.tb_StartNr)
        Me.grp_Sportfest_Modus.Controls.Add(Me.Label81)
        Me.grp_Sportfest_Modus.Controls.Add(Me.tb_Riege)
        Me.grp_Sportfest_Modus.Controls.Add(Me.Label80)
        Me.grp_Sportfest_Modus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grp_Sportfest_Modus.Location = New System.Drawing.Point(472, 9)
        Me.grp_Sportfest_Modus.Name = "grp_Sportfest_Modus"
        Me.grp_Sportfest_Modus.Size = New System.Drawing.Size(64, 106)
        Me.grp_Sportfest_Modus.TabIndex = 159
        Me.grp_Sportfest_Modus.TabStop = False
        Me.grp_Sportfest_Modus.Visible = False
        '
        'tb_StartNr
        '
        Me.tb_StartNr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_StartNr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tb_StartNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_StartNr.Location = New System.Drawing.Point(4, 32)
        Me.tb_StartNr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_StartNr.MaxLength = 35
        Me.tb_StartNr.Name = "tb_StartNr"
        Me.tb_StartNr.Size = New System.Drawing.Size(50, 22)
        Me.tb_StartNr.TabIndex = 162
        Me.tb_StartNr.TabStop = False
        Me.ToolTip1.SetToolTip(Me.tb_StartNr, "rechte Maustaste löscht grüne Markierung")
        '
        'Label81
        '
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label81.Location = New System.Drawing.Point(4, 9)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(54, 22)
        Me.Label81.TabIndex = 161
        Me.Label81.Text = "St. Nr."
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Riege
        '
        Me.tb_Riege.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_Riege.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tb_Riege.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Riege.Location = New System.Drawing.Point(15, 80)
        Me.tb_Riege.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Riege.MaxLength = 35
        Me.tb_Riege.Name = "tb_Riege"
        Me.tb_Riege.Size = New System.Drawing.Size(35, 22)
        Me.tb_Riege.TabIndex = 160
        Me.tb_Riege.TabStop = False
        '
        'Label80
        '
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label80.Location = New System.Drawing.Point(4, 58)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(54, 21)
        Me.Label80.TabIndex = 159
        Me.Label80.Text = "Riege:"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Bemerkung_intern
        '
        Me.tb_Bemerkung_intern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Bemerkung_intern.Location = New System.Drawing.Point(604, 359)
        Me.tb_Bemerkung_intern.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Bemerkung_intern.MaxLength = 50
        Me.tb_Bemerkung_intern.Name = "tb_Bemerkung_intern"
        Me.tb_Bemerkung_intern.Size = New System.Drawing.Size(596, 22)
        Me.tb_Bemerkung_intern.TabIndex = 84
        Me.tb_Bemerkung_intern.TabStop = False
        '
        'Label50
        '
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label50.Location = New System.Drawing.Point(474, 363)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(122, 22)
        Me.Label50.TabIndex = 85
        Me.Label50.Text = "interne Bemerk."
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label50, "wird nicht gedruckt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "oder exportiert")
        '
        'btn_Tabelle_einstellen
        '
        Me.btn_Tabelle_einstellen.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.btn_Tabelle_einstellen.BackColor = System.Drawing.Color.AliceBlue
        Me.btn_Tabelle_einstellen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Tabelle_einstellen.Image = CType(resources.GetObject("btn_Tabelle_einstellen.Image"), System.Drawing.Image)
        Me.btn_Tabelle_einstellen.Location = New System.Drawing.Point(1078, 50)
        Me.btn_Tabelle_einstellen.Name = "btn_Tabelle_einstellen"
        Me.btn_Tabelle_einstellen.Size = New System.Drawing.Size(44, 45)
        Me.btn_Tabelle_einstellen.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me.btn_Tabelle_einstellen, "Sichtbare Spalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Tabelle auswählen")
        Me.btn_Tabelle_einstellen.UseVisualStyleBackColor = False
        '
        'btn_Tabelle_löschen
        '
        Me.btn_Tabelle_löschen.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.btn_Tabelle_löschen.BackColor = System.Drawing.Color.AliceBlue
        Me.btn_Tabelle_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Tabelle_löschen.Image = CType(resources.GetObject("btn_Tabelle_löschen.Image"), System.Drawing.Image)
        Me.btn_Tabelle_löschen.Location = New System.Drawing.Point(1078, 50)
        Me.btn_Tabelle_löschen.Name = "btn_Tabelle_löschen"
        Me.btn_Tabelle_löschen.Size = New System.Drawing.Size(33, 36)
        Me.btn_Tabelle_löschen.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.btn_Tabelle_löschen, "Datensätze der Tabelle löschen")
        Me.btn_Tabelle_löschen.UseVisualStyleBackColor = False
        '
        'btn_Persdaten_Reset
        '
        Me.btn_Persdaten_Reset.BackColor = System.Drawing.Color.White
        Me.btn_Persdaten_Reset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Persdaten_Reset.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Persdaten_Reset.Image = CType(resources.GetObject("btn_Persdaten_Reset.Image"), System.Drawing.Image)
        Me.btn_Persdaten_Reset.Location = New System.Drawing.Point(6, 154)
        Me.btn_Persdaten_Reset.Name = "btn_Persdaten_Reset"
        Me.btn_Persdaten_Reset.Size = New System.Drawing.Size(52, 52)
        Me.btn_Persdaten_Reset.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.btn_Persdaten_Reset, "setzt Personendaten wieder zurück")
        Me.btn_Persdaten_Reset.UseVisualStyleBackColor = False
        '
        'grp_SchalterNeueingabe
        '
        Me.grp_SchalterNeueingabe.Controls.Add(Me.btn_Neueingabe_speichern)
        Me.grp_SchalterNeueingabe.Controls.Add(Me.btn_Neueingabe_Abbruch)
        Me.grp_SchalterNeueingabe.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_SchalterNeueingabe.Location = New System.Drawing.Point(884, 80)
        Me.grp_SchalterNeueingabe.Name = "grp_SchalterNeueingabe"
        Me.grp_SchalterNeueingabe.Size = New System.Drawing.Size(129, 150)
        Me.grp_SchalterNeueingabe.TabIndex = 52
        Me.grp_SchalterNeueingabe.TabStop = False
        Me.grp_SchalterNeueingabe.Visible = False
        '
        'btn_Neueingabe_speichern
        '
        Me.btn_Neueingabe_speichern.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Neueingabe_speichern.Image = CType(resources.GetObject("btn_Neueingabe_speichern.Image"), System.Drawing.Image)
        Me.btn_Neueingabe_speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Neueingabe_speichern.Location = New System.Drawing.Point(15, 120)
        Me.btn_Neueingabe_speichern.Name = "btn_Neueingabe_speichern"
        Me.btn_Neueingabe_speichern.Size = New System.Drawing.Size(162, 85)
        Me.btn_Neueingabe_speichern.TabIndex = 53
        Me.btn_Neueingabe_speichern.Text = "Neueingabe speichern"
        Me.btn_Neueingabe_speichern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Neueingabe_speichern.UseVisualStyleBackColor = False
        '
        'btn_Neueingabe_Abbruch
        '
        Me.btn_Neueingabe_Abbruch.BackColor = System.Drawing.Color.LightCoral
        Me.btn_Neueingabe_Abbruch.Image = CType(resources.GetObject("btn_Neueingabe_Abbruch.Image"), System.Drawing.Image)
        Me.btn_Neueingabe_Abbruch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Neueingabe_Abbruch.Location = New System.Drawing.Point(18, 30)
        Me.btn_Neueingabe_Abbruch.Name = "btn_Neueingabe_Abbruch"
        Me.btn_Neueingabe_Abbruch.Size = New System.Drawing.Size(162, 72)
        Me.btn_Neueingabe_Abbruch.TabIndex = 52
        Me.btn_Neueingabe_Abbruch.Text = "Neueingabe abbrechen"
        Me.btn_Neueingabe_Abbruch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Neueingabe_Abbruch.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.Location = New System.Drawing.Point(856, 156)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(192, 119)
        Me.Label40.TabIndex = 72
        Me.Label40.Text = "Moment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bitte ......"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Spalte_Sortierung
        '
        Me.lbl_Spalte_Sortierung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Spalte_Sortierung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Spalte_Sortierung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Spalte_Sortierung.Location = New System.Drawing.Point(637, 29)
        Me.lbl_Spalte_Sortierung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Spalte_Sortierung.Name = "lbl_Spalte_Sortierung"
        Me.lbl_Spalte_Sortierung.Size = New System.Drawing.Size(165, 20)
        Me.lbl_Spalte_Sortierung.TabIndex = 71
        Me.lbl_Spalte_Sortierung.Text = "suchen in Spalte"
        Me.lbl_Spalte_Sortierung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo_Gruppe1
        '
        Me.cbo_Gruppe1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo_Gruppe1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo_Gruppe1.DropDownHeight = 500
        Me.cbo_Gruppe1.FormattingEnabled = True
        Me.cbo_Gruppe1.IntegralHeight = False
        Me.cbo_Gruppe1.Location = New System.Drawing.Point(151, 113)
        Me.cbo_Gruppe1.MaxDropDownItems = 100
        Me.cbo_Gruppe1.Name = "cbo_Gruppe1"
        Me.cbo_Gruppe1.Size = New System.Drawing.Size(284, 24)
        Me.cbo_Gruppe1.Sorted = True
        Me.cbo_Gruppe1.TabIndex = 6
        Me.cbo_Gruppe1.TabStop = False
        '
        'Label37
        '
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Location = New System.Drawing.Point(71, 112)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 29)
        Me.Label37.TabIndex = 67
        Me.Label37.Text = "Gruppe 1"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.xDatenbehindert)
        Me.TabControl1.Controls.Add(Me.xAdresse)
        Me.TabControl1.Controls.Add(Me.xFamilienwertung)
        Me.TabControl1.Controls.Add(Me.xDaten)
        Me.HelpProvider1.SetHelpKeyword(Me.TabControl1, "Familienwertung")
        Me.HelpProvider1.SetHelpNavigator(Me.TabControl1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(63, 166)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TabControl1, True)
        Me.TabControl1.Size = New System.Drawing.Size(397, 190)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        '
        'xDatenbehindert
        '
        Me.xDatenbehindert.BackColor = System.Drawing.Color.Wheat
        Me.xDatenbehindert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xDatenbehindert.Controls.Add(Me.grp_behindert_prozent)
        Me.xDatenbehindert.Controls.Add(Me.lbl_Info_behinderte)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_23)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_22)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_21)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_20)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_19)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_18)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_17)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_16)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_15)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_14)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_13)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_12)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_11)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_10)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_09)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_08)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_07)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_06)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_05)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_04)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKl_03)
        Me.xDatenbehindert.Controls.Add(Me.rdb_BehKL_02)
        Me.xDatenbehindert.Controls.Add(Me.rdb_behKl_01)
        Me.xDatenbehindert.Controls.Add(Me.lbl_BehinderungsModus)
        Me.xDatenbehindert.Location = New System.Drawing.Point(4, 28)
        Me.xDatenbehindert.Name = "xDatenbehindert"
        Me.xDatenbehindert.Padding = New System.Windows.Forms.Padding(3)
        Me.xDatenbehindert.Size = New System.Drawing.Size(389, 158)
        Me.xDatenbehindert.TabIndex = 3
        Me.xDatenbehindert.Text = "Daten behindert"
        '
        'grp_behindert_prozent
        '
        Me.grp_behindert_prozent.Controls.Add(Me.btn_Gutachten_drucken)
        Me.grp_behindert_prozent.Controls.Add(Me.chk_Beh_Gutachten)
        Me.grp_behindert_prozent.Controls.Add(Me.chk_Beh_Endopass)
        Me.grp_behindert_prozent.Controls.Add(Me.tb_Beh_GradBedinderung)
        Me.grp_behindert_prozent.Controls.Add(Me.Label46)
        Me.grp_behindert_prozent.Location = New System.Drawing.Point(2, -1)
        Me.grp_behindert_prozent.Name = "grp_behindert_prozent"
        Me.grp_behindert_prozent.Size = New System.Drawing.Size(343, 46)
        Me.grp_behindert_prozent.TabIndex = 179
        Me.grp_behindert_prozent.TabStop = False
        '
        'btn_Gutachten_drucken
        '
        Me.btn_Gutachten_drucken.BackColor = System.Drawing.Color.Orange
        Me.btn_Gutachten_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Gutachten_drucken.Image = CType(resources.GetObject("btn_Gutachten_drucken.Image"), System.Drawing.Image)
        Me.btn_Gutachten_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Gutachten_drucken.Location = New System.Drawing.Point(261, 19)
        Me.btn_Gutachten_drucken.Name = "btn_Gutachten_drucken"
        Me.btn_Gutachten_drucken.Size = New System.Drawing.Size(82, 24)
        Me.btn_Gutachten_drucken.TabIndex = 181
        Me.btn_Gutachten_drucken.Tag = ""
        Me.btn_Gutachten_drucken.Text = "drucken"
        Me.btn_Gutachten_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Gutachten_drucken, "vergrößert die Tabelle")
        Me.btn_Gutachten_drucken.UseVisualStyleBackColor = False
        '
        'chk_Beh_Gutachten
        '
        Me.chk_Beh_Gutachten.AutoSize = True
        Me.chk_Beh_Gutachten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Beh_Gutachten.Location = New System.Drawing.Point(130, 23)
        Me.chk_Beh_Gutachten.Name = "chk_Beh_Gutachten"
        Me.chk_Beh_Gutachten.Size = New System.Drawing.Size(130, 17)
        Me.chk_Beh_Gutachten.TabIndex = 180
        Me.chk_Beh_Gutachten.Text = "Gutachten vorhanden"
        Me.chk_Beh_Gutachten.UseVisualStyleBackColor = True
        '
        'chk_Beh_Endopass
        '
        Me.chk_Beh_Endopass.AutoSize = True
        Me.chk_Beh_Endopass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Beh_Endopass.Location = New System.Drawing.Point(129, 2)
        Me.chk_Beh_Endopass.Name = "chk_Beh_Endopass"
        Me.chk_Beh_Endopass.Size = New System.Drawing.Size(131, 17)
        Me.chk_Beh_Endopass.TabIndex = 179
        Me.chk_Beh_Endopass.Text = "Endo-Pass vorhanden"
        Me.chk_Beh_Endopass.UseVisualStyleBackColor = True
        '
        'tb_Beh_GradBedinderung
        '
        Me.tb_Beh_GradBedinderung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Beh_GradBedinderung.Location = New System.Drawing.Point(68, 13)
        Me.tb_Beh_GradBedinderung.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Beh_GradBedinderung.MaxLength = 3
        Me.tb_Beh_GradBedinderung.Name = "tb_Beh_GradBedinderung"
        Me.tb_Beh_GradBedinderung.Size = New System.Drawing.Size(38, 21)
        Me.tb_Beh_GradBedinderung.TabIndex = 59
        '
        'Label46
        '
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label46.Location = New System.Drawing.Point(-1, -1)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(70, 44)
        Me.Label46.TabIndex = 58
        Me.Label46.Text = "Grad der" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Behinderung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in %"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Info_behinderte
        '
        Me.lbl_Info_behinderte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_behinderte.Image = CType(resources.GetObject("lbl_Info_behinderte.Image"), System.Drawing.Image)
        Me.lbl_Info_behinderte.Location = New System.Drawing.Point(351, 2)
        Me.lbl_Info_behinderte.Name = "lbl_Info_behinderte"
        Me.lbl_Info_behinderte.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_behinderte.TabIndex = 175
        '
        'rdb_BehKl_23
        '
        Me.rdb_BehKl_23.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_23.Location = New System.Drawing.Point(330, 105)
        Me.rdb_BehKl_23.Name = "rdb_BehKl_23"
        Me.rdb_BehKl_23.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_23.TabIndex = 173
        Me.rdb_BehKl_23.TabStop = True
        Me.rdb_BehKl_23.Text = "K"
        Me.rdb_BehKl_23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_23.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_22
        '
        Me.rdb_BehKl_22.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_22.Location = New System.Drawing.Point(330, 84)
        Me.rdb_BehKl_22.Name = "rdb_BehKl_22"
        Me.rdb_BehKl_22.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_22.TabIndex = 172
        Me.rdb_BehKl_22.TabStop = True
        Me.rdb_BehKl_22.Text = "J"
        Me.rdb_BehKl_22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_22.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_21
        '
        Me.rdb_BehKl_21.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_21.Location = New System.Drawing.Point(330, 64)
        Me.rdb_BehKl_21.Name = "rdb_BehKl_21"
        Me.rdb_BehKl_21.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_21.TabIndex = 171
        Me.rdb_BehKl_21.TabStop = True
        Me.rdb_BehKl_21.Text = "I"
        Me.rdb_BehKl_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_21.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_20
        '
        Me.rdb_BehKl_20.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_20.Location = New System.Drawing.Point(268, 126)
        Me.rdb_BehKl_20.Name = "rdb_BehKl_20"
        Me.rdb_BehKl_20.Size = New System.Drawing.Size(56, 22)
        Me.rdb_BehKl_20.TabIndex = 170
        Me.rdb_BehKl_20.TabStop = True
        Me.rdb_BehKl_20.Text = "H IV"
        Me.rdb_BehKl_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_20.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_19
        '
        Me.rdb_BehKl_19.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_19.Location = New System.Drawing.Point(268, 105)
        Me.rdb_BehKl_19.Name = "rdb_BehKl_19"
        Me.rdb_BehKl_19.Size = New System.Drawing.Size(55, 22)
        Me.rdb_BehKl_19.TabIndex = 169
        Me.rdb_BehKl_19.TabStop = True
        Me.rdb_BehKl_19.Text = "H III"
        Me.rdb_BehKl_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_19.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_18
        '
        Me.rdb_BehKl_18.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_18.Location = New System.Drawing.Point(268, 84)
        Me.rdb_BehKl_18.Name = "rdb_BehKl_18"
        Me.rdb_BehKl_18.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_18.TabIndex = 168
        Me.rdb_BehKl_18.TabStop = True
        Me.rdb_BehKl_18.Text = "H II"
        Me.rdb_BehKl_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_18.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_17
        '
        Me.rdb_BehKl_17.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_17.Location = New System.Drawing.Point(268, 64)
        Me.rdb_BehKl_17.Name = "rdb_BehKl_17"
        Me.rdb_BehKl_17.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_17.TabIndex = 167
        Me.rdb_BehKl_17.TabStop = True
        Me.rdb_BehKl_17.Text = "H I"
        Me.rdb_BehKl_17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_17.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_16
        '
        Me.rdb_BehKl_16.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_16.Location = New System.Drawing.Point(211, 126)
        Me.rdb_BehKl_16.Name = "rdb_BehKl_16"
        Me.rdb_BehKl_16.Size = New System.Drawing.Size(56, 22)
        Me.rdb_BehKl_16.TabIndex = 166
        Me.rdb_BehKl_16.TabStop = True
        Me.rdb_BehKl_16.Text = "G IV"
        Me.rdb_BehKl_16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_16.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_15
        '
        Me.rdb_BehKl_15.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_15.Location = New System.Drawing.Point(211, 105)
        Me.rdb_BehKl_15.Name = "rdb_BehKl_15"
        Me.rdb_BehKl_15.Size = New System.Drawing.Size(56, 22)
        Me.rdb_BehKl_15.TabIndex = 165
        Me.rdb_BehKl_15.TabStop = True
        Me.rdb_BehKl_15.Text = "G III"
        Me.rdb_BehKl_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_15.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_14
        '
        Me.rdb_BehKl_14.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_14.Location = New System.Drawing.Point(211, 84)
        Me.rdb_BehKl_14.Name = "rdb_BehKl_14"
        Me.rdb_BehKl_14.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_14.TabIndex = 164
        Me.rdb_BehKl_14.TabStop = True
        Me.rdb_BehKl_14.Text = "G II"
        Me.rdb_BehKl_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_14.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_13
        '
        Me.rdb_BehKl_13.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_13.Location = New System.Drawing.Point(211, 63)
        Me.rdb_BehKl_13.Name = "rdb_BehKl_13"
        Me.rdb_BehKl_13.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_13.TabIndex = 163
        Me.rdb_BehKl_13.TabStop = True
        Me.rdb_BehKl_13.Text = "G I"
        Me.rdb_BehKl_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_13.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_12
        '
        Me.rdb_BehKl_12.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_12.Location = New System.Drawing.Point(149, 126)
        Me.rdb_BehKl_12.Name = "rdb_BehKl_12"
        Me.rdb_BehKl_12.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_12.TabIndex = 162
        Me.rdb_BehKl_12.TabStop = True
        Me.rdb_BehKl_12.Text = "F III"
        Me.rdb_BehKl_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_12.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_11
        '
        Me.rdb_BehKl_11.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_11.Location = New System.Drawing.Point(149, 105)
        Me.rdb_BehKl_11.Name = "rdb_BehKl_11"
        Me.rdb_BehKl_11.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_11.TabIndex = 161
        Me.rdb_BehKl_11.TabStop = True
        Me.rdb_BehKl_11.Text = "F II"
        Me.rdb_BehKl_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_11.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_10
        '
        Me.rdb_BehKl_10.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_10.Location = New System.Drawing.Point(149, 84)
        Me.rdb_BehKl_10.Name = "rdb_BehKl_10"
        Me.rdb_BehKl_10.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_10.TabIndex = 160
        Me.rdb_BehKl_10.TabStop = True
        Me.rdb_BehKl_10.Text = "F I"
        Me.rdb_BehKl_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_10.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_09
        '
        Me.rdb_BehKl_09.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_09.Location = New System.Drawing.Point(149, 63)
        Me.rdb_BehKl_09.Name = "rdb_BehKl_09"
        Me.rdb_BehKl_09.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_09.TabIndex = 159
        Me.rdb_BehKl_09.TabStop = True
        Me.rdb_BehKl_09.Text = "E II"
        Me.rdb_BehKl_09.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_09.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_08
        '
        Me.rdb_BehKl_08.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_08.Location = New System.Drawing.Point(81, 126)
        Me.rdb_BehKl_08.Name = "rdb_BehKl_08"
        Me.rdb_BehKl_08.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_08.TabIndex = 158
        Me.rdb_BehKl_08.TabStop = True
        Me.rdb_BehKl_08.Text = "E I"
        Me.rdb_BehKl_08.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_08.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_07
        '
        Me.rdb_BehKl_07.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_07.Location = New System.Drawing.Point(81, 105)
        Me.rdb_BehKl_07.Name = "rdb_BehKl_07"
        Me.rdb_BehKl_07.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_07.TabIndex = 157
        Me.rdb_BehKl_07.TabStop = True
        Me.rdb_BehKl_07.Text = "D II"
        Me.rdb_BehKl_07.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_07.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_06
        '
        Me.rdb_BehKl_06.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_06.Location = New System.Drawing.Point(81, 84)
        Me.rdb_BehKl_06.Name = "rdb_BehKl_06"
        Me.rdb_BehKl_06.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_06.TabIndex = 156
        Me.rdb_BehKl_06.TabStop = True
        Me.rdb_BehKl_06.Text = "D I"
        Me.rdb_BehKl_06.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_06.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_05
        '
        Me.rdb_BehKl_05.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_05.Location = New System.Drawing.Point(81, 64)
        Me.rdb_BehKl_05.Name = "rdb_BehKl_05"
        Me.rdb_BehKl_05.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_05.TabIndex = 155
        Me.rdb_BehKl_05.TabStop = True
        Me.rdb_BehKl_05.Text = "C II"
        Me.rdb_BehKl_05.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_05.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_04
        '
        Me.rdb_BehKl_04.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_04.Location = New System.Drawing.Point(6, 126)
        Me.rdb_BehKl_04.Name = "rdb_BehKl_04"
        Me.rdb_BehKl_04.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_04.TabIndex = 154
        Me.rdb_BehKl_04.TabStop = True
        Me.rdb_BehKl_04.Text = "C I"
        Me.rdb_BehKl_04.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_04.UseVisualStyleBackColor = False
        '
        'rdb_BehKl_03
        '
        Me.rdb_BehKl_03.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKl_03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKl_03.Location = New System.Drawing.Point(6, 105)
        Me.rdb_BehKl_03.Name = "rdb_BehKl_03"
        Me.rdb_BehKl_03.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKl_03.TabIndex = 153
        Me.rdb_BehKl_03.TabStop = True
        Me.rdb_BehKl_03.Text = "B II"
        Me.rdb_BehKl_03.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKl_03.UseVisualStyleBackColor = False
        '
        'rdb_BehKL_02
        '
        Me.rdb_BehKL_02.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_BehKL_02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_BehKL_02.Location = New System.Drawing.Point(6, 84)
        Me.rdb_BehKL_02.Name = "rdb_BehKL_02"
        Me.rdb_BehKL_02.Size = New System.Drawing.Size(51, 22)
        Me.rdb_BehKL_02.TabIndex = 152
        Me.rdb_BehKL_02.TabStop = True
        Me.rdb_BehKL_02.Text = "B I"
        Me.rdb_BehKL_02.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_BehKL_02.UseVisualStyleBackColor = False
        '
        'rdb_behKl_01
        '
        Me.rdb_behKl_01.BackColor = System.Drawing.Color.PeachPuff
        Me.rdb_behKl_01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_behKl_01.Location = New System.Drawing.Point(6, 63)
        Me.rdb_behKl_01.Name = "rdb_behKl_01"
        Me.rdb_behKl_01.Size = New System.Drawing.Size(51, 22)
        Me.rdb_behKl_01.TabIndex = 151
        Me.rdb_behKl_01.TabStop = True
        Me.rdb_behKl_01.Text = "A"
        Me.rdb_behKl_01.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rdb_behKl_01.UseVisualStyleBackColor = False
        '
        'lbl_BehinderungsModus
        '
        Me.lbl_BehinderungsModus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_BehinderungsModus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BehinderungsModus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_BehinderungsModus.Location = New System.Drawing.Point(42, 42)
        Me.lbl_BehinderungsModus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_BehinderungsModus.Name = "lbl_BehinderungsModus"
        Me.lbl_BehinderungsModus.Size = New System.Drawing.Size(214, 21)
        Me.lbl_BehinderungsModus.TabIndex = 150
        Me.lbl_BehinderungsModus.Text = "Behinderungsklasse im DSA-Modus"
        Me.lbl_BehinderungsModus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xAdresse
        '
        Me.xAdresse.BackColor = System.Drawing.Color.PeachPuff
        Me.xAdresse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xAdresse.Controls.Add(Me.lbl_Info_Adressdaten)
        Me.xAdresse.Controls.Add(Me.lbl_Ort_add)
        Me.xAdresse.Controls.Add(Me.btn_Adresse_setzen)
        Me.xAdresse.Controls.Add(Me.cbo_Land)
        Me.xAdresse.Controls.Add(Me.Label12)
        Me.xAdresse.Controls.Add(Me.tb_EMail)
        Me.xAdresse.Controls.Add(Me.lb_EMail)
        Me.xAdresse.Controls.Add(Me.tb_Telefon)
        Me.xAdresse.Controls.Add(Me.Label10)
        Me.xAdresse.Controls.Add(Me.Label9)
        Me.xAdresse.Controls.Add(Me.cbo_Ort)
        Me.xAdresse.Controls.Add(Me.Label8)
        Me.xAdresse.Controls.Add(Me.tb_Weg)
        Me.xAdresse.Location = New System.Drawing.Point(4, 28)
        Me.xAdresse.Name = "xAdresse"
        Me.xAdresse.Padding = New System.Windows.Forms.Padding(3)
        Me.xAdresse.Size = New System.Drawing.Size(389, 158)
        Me.xAdresse.TabIndex = 1
        Me.xAdresse.Text = "Adresse"
        '
        'lbl_Info_Adressdaten
        '
        Me.lbl_Info_Adressdaten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Adressdaten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_Adressdaten.Image = CType(resources.GetObject("lbl_Info_Adressdaten.Image"), System.Drawing.Image)
        Me.lbl_Info_Adressdaten.Location = New System.Drawing.Point(0, 82)
        Me.lbl_Info_Adressdaten.Name = "lbl_Info_Adressdaten"
        Me.lbl_Info_Adressdaten.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Adressdaten.TabIndex = 82
        '
        'lbl_Ort_add
        '
        Me.lbl_Ort_add.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Ort_add.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Ort_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Ort_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Ort_add.Image = CType(resources.GetObject("lbl_Ort_add.Image"), System.Drawing.Image)
        Me.lbl_Ort_add.Location = New System.Drawing.Point(358, 8)
        Me.lbl_Ort_add.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Ort_add.Name = "lbl_Ort_add"
        Me.lbl_Ort_add.Size = New System.Drawing.Size(27, 25)
        Me.lbl_Ort_add.TabIndex = 81
        Me.lbl_Ort_add.Text = "-"
        Me.lbl_Ort_add.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Ort_add, "aus Auflistung löschen")
        '
        'btn_Adresse_setzen
        '
        Me.btn_Adresse_setzen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Adresse_setzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Adresse_setzen.Image = CType(resources.GetObject("btn_Adresse_setzen.Image"), System.Drawing.Image)
        Me.btn_Adresse_setzen.Location = New System.Drawing.Point(-1, 29)
        Me.btn_Adresse_setzen.Name = "btn_Adresse_setzen"
        Me.btn_Adresse_setzen.Size = New System.Drawing.Size(37, 52)
        Me.btn_Adresse_setzen.TabIndex = 62
        Me.btn_Adresse_setzen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_Adresse_setzen, "letzte Adresse aus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zwischenspeicher anzeigen")
        Me.btn_Adresse_setzen.UseVisualStyleBackColor = False
        '
        'cbo_Land
        '
        Me.cbo_Land.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbo_Land.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo_Land.FormattingEnabled = True
        Me.cbo_Land.Location = New System.Drawing.Point(97, 62)
        Me.cbo_Land.Name = "cbo_Land"
        Me.cbo_Land.Size = New System.Drawing.Size(288, 24)
        Me.cbo_Land.Sorted = True
        Me.cbo_Land.TabIndex = 10
        Me.cbo_Land.TabStop = False
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(44, 66)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 24)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Land"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_EMail
        '
        Me.tb_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_EMail.Location = New System.Drawing.Point(97, 118)
        Me.tb_EMail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_EMail.MaxLength = 50
        Me.tb_EMail.Name = "tb_EMail"
        Me.tb_EMail.Size = New System.Drawing.Size(288, 22)
        Me.tb_EMail.TabIndex = 12
        Me.tb_EMail.TabStop = False
        '
        'lb_EMail
        '
        Me.lb_EMail.BackColor = System.Drawing.Color.PeachPuff
        Me.lb_EMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_EMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lb_EMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lb_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_EMail.Image = CType(resources.GetObject("lb_EMail.Image"), System.Drawing.Image)
        Me.lb_EMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb_EMail.Location = New System.Drawing.Point(25, 117)
        Me.lb_EMail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lb_EMail.Name = "lb_EMail"
        Me.lb_EMail.Size = New System.Drawing.Size(72, 23)
        Me.lb_EMail.TabIndex = 39
        Me.lb_EMail.Text = "E-Mail"
        Me.lb_EMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lb_EMail, " ein Mausklick startet die Funktion E-Mail")
        '
        'tb_Telefon
        '
        Me.tb_Telefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Telefon.Location = New System.Drawing.Point(97, 91)
        Me.tb_Telefon.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Telefon.MaxLength = 50
        Me.tb_Telefon.Name = "tb_Telefon"
        Me.tb_Telefon.Size = New System.Drawing.Size(288, 22)
        Me.tb_Telefon.TabIndex = 11
        Me.tb_Telefon.TabStop = False
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(35, 88)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 29)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Telefon"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(32, 41)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 29)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Straße"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbo_Ort
        '
        Me.cbo_Ort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo_Ort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo_Ort.FormattingEnabled = True
        Me.cbo_Ort.Location = New System.Drawing.Point(70, 9)
        Me.cbo_Ort.MaxDropDownItems = 30
        Me.cbo_Ort.Name = "cbo_Ort"
        Me.cbo_Ort.Size = New System.Drawing.Size(288, 24)
        Me.cbo_Ort.Sorted = True
        Me.cbo_Ort.TabIndex = 8
        Me.cbo_Ort.TabStop = False
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
            Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(2, 7)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 29)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "PLZ Ort"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Weg
        '
        Me.tb_Weg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Weg.Location = New System.Drawing.Point(97, 38)
        Me.tb_Weg.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Weg.MaxLength = 50
        Me.tb_Weg.Name = "tb_Weg"
        Me.tb_Weg.Size = New System.Drawing.Size(288, 22)
        Me.tb_Weg.TabIndex = 9
        Me.tb_Weg.TabStop = False
        '
        'xFamilienwertung
        '
        Me.xFamilienwertung.BackColor = System.Drawing.Color.PeachPuff
        Me.xFamilienwertung.Controls.Add(Me.lbl_Paar_Urkunde)
        Me.xFamilienwertung.Controls.Add(Me.picBox_Familienurkunde)
        Me.xFamilienwertung.Controls.Add(Me.Label57)
        Me.xFamilienwertung.Controls.Add(Me.rdb_Familienwertung_Kind)
        Me.xFamilienwertung.Controls.Add(Me.rdb_Familienwertung_Eltern)
        Me.xFamilienwertung.Controls.Add(Me.rdb_Familienwertung_Großeltern)
        Me.xFamilienwertung.Controls.Add(Me.lst_Familien)
        Me.xFamilienwertung.Controls.Add(Me.chk_Familie_markiert)
        Me.xFamilienwertung.Controls.Add(Me.lbl_Hilfe_familienwertung)
        Me.xFamilienwertung.Controls.Add(Me.chk_Familienvertreter)
        Me.xFamilienwertung.Location = New System.Drawing.Point(4, 28)
        Me.xFamilienwertung.Name = "xFamilienwertung"
        Me.xFamilienwertung.Padding = New System.Windows.Forms.Padding(3)
        Me.xFamilienwertung.Size = New System.Drawing.Size(389, 158)
        Me.xFamilienwertung.TabIndex = 2
        Me.xFamilienwertung.Text = "Familienwertung"
        '
        'lbl_Paar_Urkunde
        '
        Me.lbl_Paar_Urkunde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Paar_Urkunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Paar_Urkunde.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Paar_Urkunde.Location = New System.Drawing.Point(55, 106)
        Me.lbl_Paar_Urkunde.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    End Sub
End Class
