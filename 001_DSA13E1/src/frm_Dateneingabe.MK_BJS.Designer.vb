Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DaGr_Aktuelle_Disziplinen.Location = New System.Drawing.Point(6, 20)
        Me.DaGr_Aktuelle_Disziplinen.MultiSelect = False
        Me.DaGr_Aktuelle_Disziplinen.Name = "DaGr_Aktuelle_Disziplinen"
        Me.DaGr_Aktuelle_Disziplinen.ReadOnly = True
        Me.DaGr_Aktuelle_Disziplinen.RowHeadersWidth = 51
        Me.DaGr_Aktuelle_Disziplinen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Aktuelle_Disziplinen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Aktuelle_Disziplinen.Size = New System.Drawing.Size(62, 215)
        Me.DaGr_Aktuelle_Disziplinen.TabIndex = 109
        Me.DaGr_Aktuelle_Disziplinen.TabStop = False
        '
        'xxxDS
        '
        Me.xxxDS.HeaderText = "DS"
        Me.xxxDS.MinimumWidth = 6
        Me.xxxDS.Name = "xxxDS"
        Me.xxxDS.ReadOnly = True
        Me.xxxDS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxDS.Visible = False
        Me.xxxDS.Width = 51
        '
        'xxxGruppe
        '
        DataGridViewCellStyle33.Format = "N0"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.xxxGruppe.DefaultCellStyle = DataGridViewCellStyle33
        Me.xxxGruppe.HeaderText = "Gr."
        Me.xxxGruppe.MinimumWidth = 6
        Me.xxxGruppe.Name = "xxxGruppe"
        Me.xxxGruppe.ReadOnly = True
        Me.xxxGruppe.Width = 51
        '
        'xxxStufe
        '
        Me.xxxStufe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxStufe.HeaderText = "Stufe"
        Me.xxxStufe.MinimumWidth = 6
        Me.xxxStufe.Name = "xxxStufe"
        Me.xxxStufe.ReadOnly = True
        Me.xxxStufe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxStufe.Width = 47
        '
        'xxxDisziplin
        '
        Me.xxxDisziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxDisziplin.HeaderText = "Disziplin"
        Me.xxxDisziplin.MinimumWidth = 6
        Me.xxxDisziplin.Name = "xxxDisziplin"
        Me.xxxDisziplin.ReadOnly = True
        Me.xxxDisziplin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxDisziplin.Width = 68
        '
        'xxxWert
        '
        Me.xxxWert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxWert.HeaderText = "Wert"
        Me.xxxWert.MinimumWidth = 6
        Me.xxxWert.Name = "xxxWert"
        Me.xxxWert.ReadOnly = True
        Me.xxxWert.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxWert.Width = 44
        '
        'xxxAbnahmedatum
        '
        Me.xxxAbnahmedatum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxxAbnahmedatum.HeaderText = "Datum"
        Me.xxxAbnahmedatum.MinimumWidth = 6
        Me.xxxAbnahmedatum.Name = "xxxAbnahmedatum"
        Me.xxxAbnahmedatum.ReadOnly = True
        Me.xxxAbnahmedatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxAbnahmedatum.Width = 80
        '
        'xxxPrüfer
        '
        Me.xxxPrüfer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xxxPrüfer.DefaultCellStyle = DataGridViewCellStyle34
        Me.xxxPrüfer.HeaderText = "Prüfer"
        Me.xxxPrüfer.MinimumWidth = 6
        Me.xxxPrüfer.Name = "xxxPrüfer"
        Me.xxxPrüfer.ReadOnly = True
        Me.xxxPrüfer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxPrüfer.Width = 53
        '
        'xxxAbnahmeort
        '
        Me.xxxAbnahmeort.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxAbnahmeort.HeaderText = "Abnahmeort"
        Me.xxxAbnahmeort.MinimumWidth = 6
        Me.xxxAbnahmeort.Name = "xxxAbnahmeort"
        Me.xxxAbnahmeort.ReadOnly = True
        Me.xxxAbnahmeort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxAbnahmeort.Width = 92
        '
        'xxxBemerkung
        '
        Me.xxxBemerkung.HeaderText = "Bemerkung"
        Me.xxxBemerkung.MinimumWidth = 6
        Me.xxxBemerkung.Name = "xxxBemerkung"
        Me.xxxBemerkung.ReadOnly = True
        Me.xxxBemerkung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxBemerkung.Width = 125
        '
        'lbl_Info_alle_Disziplinen
        '
        Me.lbl_Info_alle_Disziplinen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_alle_Disziplinen.Image = CType(resources.GetObject("lbl_Info_alle_Disziplinen.Image"), System.Drawing.Image)
        Me.lbl_Info_alle_Disziplinen.Location = New System.Drawing.Point(382, 321)
        Me.lbl_Info_alle_Disziplinen.Name = "lbl_Info_alle_Disziplinen"
        Me.lbl_Info_alle_Disziplinen.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_alle_Disziplinen.TabIndex = 107
        '
        'grp_Tabelle_Spalten_einstellen
        '
        Me.grp_Tabelle_Spalten_einstellen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Tabelle_Spalten_einstellen.Controls.Add(Me.lbl_Spalten_sichtbar)
        Me.grp_Tabelle_Spalten_einstellen.Controls.Add(Me.btn_Tabelle_einstellen_schließen)
        Me.grp_Tabelle_Spalten_einstellen.Location = New System.Drawing.Point(1309, 247)
        Me.grp_Tabelle_Spalten_einstellen.Name = "grp_Tabelle_Spalten_einstellen"
        Me.grp_Tabelle_Spalten_einstellen.Size = New System.Drawing.Size(221, 33)
        Me.grp_Tabelle_Spalten_einstellen.TabIndex = 25
        Me.grp_Tabelle_Spalten_einstellen.TabStop = False
        Me.grp_Tabelle_Spalten_einstellen.Text = "Tabellenspalten  sichtbar- / unsichtbar schalten "
        Me.grp_Tabelle_Spalten_einstellen.Visible = False
        '
        'lbl_Spalten_sichtbar
        '
        Me.lbl_Spalten_sichtbar.AutoSize = True
        Me.lbl_Spalten_sichtbar.Location = New System.Drawing.Point(15, 28)
        Me.lbl_Spalten_sichtbar.Name = "lbl_Spalten_sichtbar"
        Me.lbl_Spalten_sichtbar.Size = New System.Drawing.Size(382, 16)
        Me.lbl_Spalten_sichtbar.TabIndex = 78
        Me.lbl_Spalten_sichtbar.Text = "grün sichtbar / grau nicht sichtbar    (mit Mausklick wählen)"
        '
        'btn_Tabelle_einstellen_schließen
        '
        Me.btn_Tabelle_einstellen_schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Tabelle_einstellen_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Tabelle_einstellen_schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Tabelle_einstellen_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Tabelle_einstellen_schließen.Location = New System.Drawing.Point(1131, 14)
        Me.btn_Tabelle_einstellen_schließen.Name = "btn_Tabelle_einstellen_schließen"
        Me.btn_Tabelle_einstellen_schließen.Size = New System.Drawing.Size(56, 62)
        Me.btn_Tabelle_einstellen_schließen.TabIndex = 77
        Me.btn_Tabelle_einstellen_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Tabelle_einstellen_schließen.UseVisualStyleBackColor = False
        '
        'grp_MK
        '
        Me.grp_MK.Controls.Add(Me.btn_MK_Laufzettel_drucken)
        Me.grp_MK.Controls.Add(Me.DaGr_MK)
        Me.grp_MK.Controls.Add(Me.chk_MK_direkt_drucken)
        Me.grp_MK.Controls.Add(Me.chk_MK_Werteeingabe_Schleife)
        Me.grp_MK.Controls.Add(Me.Label76)
        Me.grp_MK.Controls.Add(Me.Label77)
        Me.grp_MK.Controls.Add(Me.grp_DK_Punktewertung)
        Me.grp_MK.Controls.Add(Me.lbl_MK_ohneRiege)
        Me.grp_MK.Controls.Add(Me.chk_MK_Wertungskarte_als_Laufzettel)
        Me.grp_MK.Controls.Add(Me.btn_MK_Werte_löschen)
        Me.grp_MK.Controls.Add(Me.lbl_Minuspunkte_neu)
        Me.grp_MK.Controls.Add(Me.lbl_Zeitmessung_MK)
        Me.grp_MK.Controls.Add(Me.btn_Prüfer_MK_löschen)
        Me.grp_MK.Controls.Add(Me.Label47)
        Me.grp_MK.Controls.Add(Me.Label19)
        Me.grp_MK.Controls.Add(Me.btn_MK_Urkunde_drucken)
        Me.grp_MK.Controls.Add(Me.Label22)
        Me.grp_MK.Controls.Add(Me.lbl_MK_Urkunde)
        Me.grp_MK.Controls.Add(Me.lbl_MK_Gold)
        Me.grp_MK.Controls.Add(Me.Label73)
        Me.grp_MK.Controls.Add(Me.lbl_MK_Silber)
        Me.grp_MK.Controls.Add(Me.Label23)
        Me.grp_MK.Controls.Add(Me.lbl_MK_Bronze)
        Me.grp_MK.Controls.Add(Me.Label74)
        Me.grp_MK.Controls.Add(Me.mtb_MK_wert)
        Me.grp_MK.Controls.Add(Me.chk_MK_Metall_Gold)
        Me.grp_MK.Controls.Add(Me.chk_MK_Metall_Silber)
        Me.grp_MK.Controls.Add(Me.Label54)
        Me.grp_MK.Controls.Add(Me.chk_MK_Metall_Bronze)
        Me.grp_MK.Controls.Add(Me.chk_MK_Stoff_Gold)
        Me.grp_MK.Controls.Add(Me.chk_MK_Stoff_Silber)
        Me.grp_MK.Controls.Add(Me.Label53)
        Me.grp_MK.Controls.Add(Me.chk_MK_Stoff_Bronze)
        Me.grp_MK.Controls.Add(Me.lbl_MK_Gesamtpunkte)
        Me.grp_MK.Controls.Add(Me.Label51)
        Me.grp_MK.Controls.Add(Me.btn_MK_Prüfkarte_drucken)
        Me.grp_MK.Controls.Add(Me.btn_MK_Prüfer_wählen)
        Me.grp_MK.Controls.Add(Me.lbl_MK_Prüfer_Wertungskarte)
        Me.grp_MK.Controls.Add(Me.Label52)
        Me.grp_MK.Location = New System.Drawing.Point(1404, 426)
        Me.grp_MK.Name = "grp_MK"
        Me.grp_MK.Size = New System.Drawing.Size(77, 298)
        Me.grp_MK.TabIndex = 26
        Me.grp_MK.TabStop = False
        Me.grp_MK.Text = "Mehrkampf"
        '
        'btn_MK_Laufzettel_drucken
        '
        Me.btn_MK_Laufzettel_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_MK_Laufzettel_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_MK_Laufzettel_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MK_Laufzettel_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MK_Laufzettel_drucken.Image = CType(resources.GetObject("btn_MK_Laufzettel_drucken.Image"), System.Drawing.Image)
        Me.btn_MK_Laufzettel_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_MK_Laufzettel_drucken.Location = New System.Drawing.Point(856, 26)
        Me.btn_MK_Laufzettel_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_MK_Laufzettel_drucken.Name = "btn_MK_Laufzettel_drucken"
        Me.btn_MK_Laufzettel_drucken.Size = New System.Drawing.Size(110, 48)
        Me.btn_MK_Laufzettel_drucken.TabIndex = 182
        Me.btn_MK_Laufzettel_drucken.Text = "Laufzettel"
        Me.btn_MK_Laufzettel_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MK_Laufzettel_drucken.UseVisualStyleBackColor = False
        '
        'DaGr_MK
        '
        Me.DaGr_MK.AllowUserToAddRows = False
        Me.DaGr_MK.AllowUserToDeleteRows = False
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_MK.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        Me.DaGr_MK.ColumnHeadersHeight = 41
        Me.DaGr_MK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_MK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxPlatz, Me.xxDisziplin, Me.xxLeistung, Me.xxPunkte, Me.xxIndex, Me.xxGrp})
        Me.DaGr_MK.Location = New System.Drawing.Point(7, 18)
        Me.DaGr_MK.Name = "DaGr_MK"
        Me.DaGr_MK.ReadOnly = True
        Me.DaGr_MK.RowHeadersWidth = 51
        Me.DaGr_MK.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_MK.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DaGr_MK.Size = New System.Drawing.Size(412, 244)
        Me.DaGr_MK.TabIndex = 128
        Me.DaGr_MK.TabStop = False
        '
        'xxPlatz
        '
        DataGridViewCellStyle36.Format = "N0"
        DataGridViewCellStyle36.NullValue = "0"
        Me.xxPlatz.DefaultCellStyle = DataGridViewCellStyle36
        Me.xxPlatz.HeaderText = "P."
        Me.xxPlatz.MinimumWidth = 6
        Me.xxPlatz.Name = "xxPlatz"
        Me.xxPlatz.ReadOnly = True
        Me.xxPlatz.Width = 25
        '
        'xxDisziplin
        '
        Me.xxDisziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxDisziplin.HeaderText = "Disziplin"
        Me.xxDisziplin.MinimumWidth = 6
        Me.xxDisziplin.Name = "xxDisziplin"
        Me.xxDisziplin.ReadOnly = True
        Me.xxDisziplin.Width = 150
        '
        'xxLeistung
        '
        Me.xxLeistung.HeaderText = "Leistung"
        Me.xxLeistung.MinimumWidth = 6
        Me.xxLeistung.Name = "xxLeistung"
        Me.xxLeistung.ReadOnly = True
        Me.xxLeistung.Width = 101
        '
        'xxPunkte
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.xxPunkte.DefaultCellStyle = DataGridViewCellStyle37
        Me.xxPunkte.HeaderText = "Punkte"
        Me.xxPunkte.MinimumWidth = 6
        Me.xxPunkte.Name = "xxPunkte"
        Me.xxPunkte.ReadOnly = True
        Me.xxPunkte.Width = 70
        '
        'xxIndex
        '
        Me.xxIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxIndex.HeaderText = "index"
        Me.xxIndex.MinimumWidth = 6
        Me.xxIndex.Name = "xxIndex"
        Me.xxIndex.ReadOnly = True
        Me.xxIndex.Width = 20
        '
        'xxGrp
        '
        Me.xxGrp.HeaderText = "Grp"
        Me.xxGrp.MinimumWidth = 6
        Me.xxGrp.Name = "xxGrp"
        Me.xxGrp.ReadOnly = True
        Me.xxGrp.Width = 125
        '
        'chk_MK_direkt_drucken
        '
        Me.chk_MK_direkt_drucken.AutoSize = True
        Me.chk_MK_direkt_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.chk_MK_direkt_drucken.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_MK_direkt_drucken.Location = New System.Drawing.Point(639, 50)
        Me.chk_MK_direkt_drucken.Name = "chk_MK_direkt_drucken"
        Me.chk_MK_direkt_drucken.Size = New System.Drawing.Size(100, 18)
        Me.chk_MK_direkt_drucken.TabIndex = 181
        Me.chk_MK_direkt_drucken.Text = " sofort drucken"
        Me.chk_MK_direkt_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_MK_direkt_drucken.UseVisualStyleBackColor = False
        '
        'chk_MK_Werteeingabe_Schleife
        '
        Me.chk_MK_Werteeingabe_Schleife.AutoSize = True
        Me.chk_MK_Werteeingabe_Schleife.Location = New System.Drawing.Point(425, 62)
        Me.chk_MK_Werteeingabe_Schleife.Name = "chk_MK_Werteeingabe_Schleife"
        Me.chk_MK_Werteeingabe_Schleife.Size = New System.Drawing.Size(168, 36)
        Me.chk_MK_Werteeingabe_Schleife.TabIndex = 180
        Me.chk_MK_Werteeingabe_Schleife.Text = "Schleife" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Werte-Eingabe nutzen"
        Me.chk_MK_Werteeingabe_Schleife.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Image = CType(resources.GetObject("Label76.Image"), System.Drawing.Image)
        Me.Label76.Location = New System.Drawing.Point(424, 98)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(34, 34)
        Me.Label76.TabIndex = 179
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.White
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label77.Location = New System.Drawing.Point(462, 99)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(101, 61)
        Me.Label77.TabIndex = 178
        Me.Label77.Text = """+"" eingeben." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schleife Werte-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eingabe" &
    " wird" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "beendet."
        '
        'grp_DK_Punktewertung
        '
        Me.grp_DK_Punktewertung.BackColor = System.Drawing.Color.LightSalmon
        Me.grp_DK_Punktewertung.Controls.Add(Me.rdb_DK_PunkteWertung_ohne_Ak)
        Me.grp_DK_Punktewertung.Controls.Add(Me.rdb_DK_PunkteWertung_mit_Ak)
        Me.grp_DK_Punktewertung.Location = New System.Drawing.Point(765, 145)
        Me.grp_DK_Punktewertung.Name = "grp_DK_Punktewertung"
        Me.grp_DK_Punktewertung.Size = New System.Drawing.Size(101, 66)
        Me.grp_DK_Punktewertung.TabIndex = 159
        Me.grp_DK_Punktewertung.TabStop = False
        Me.grp_DK_Punktewertung.Text = "AK-Faktoren"
        '
        'rdb_DK_PunkteWertung_ohne_Ak
        '
        Me.rdb_DK_PunkteWertung_ohne_Ak.AutoSize = True
        Me.rdb_DK_PunkteWertung_ohne_Ak.Checked = True
        Me.rdb_DK_PunkteWertung_ohne_Ak.Location = New System.Drawing.Point(10, 38)
        Me.rdb_DK_PunkteWertung_ohne_Ak.Name = "rdb_DK_PunkteWertung_ohne_Ak"
        Me.rdb_DK_PunkteWertung_ohne_Ak.Size = New System.Drawing.Size(58, 20)
        Me.rdb_DK_PunkteWertung_ohne_Ak.TabIndex = 155
        Me.rdb_DK_PunkteWertung_ohne_Ak.TabStop = True
        Me.rdb_DK_PunkteWertung_ohne_Ak.Text = "ohne"
        Me.rdb_DK_PunkteWertung_ohne_Ak.UseVisualStyleBackColor = True
        '
        'rdb_DK_PunkteWertung_mit_Ak
        '
        Me.rdb_DK_PunkteWertung_mit_Ak.AutoSize = True
        Me.rdb_DK_PunkteWertung_mit_Ak.Location = New System.Drawing.Point(10, 18)
        Me.rdb_DK_PunkteWertung_mit_Ak.Name = "rdb_DK_PunkteWertung_mit_Ak"
        Me.rdb_DK_PunkteWertung_mit_Ak.Size = New System.Drawing.Size(50, 20)
        Me.rdb_DK_PunkteWertung_mit_Ak.TabIndex = 154
        Me.rdb_DK_PunkteWertung_mit_Ak.Text = "mit "
        Me.rdb_DK_PunkteWertung_mit_Ak.UseVisualStyleBackColor = True
        '
        'lbl_MK_ohneRiege
        '
        Me.lbl_MK_ohneRiege.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_MK_ohneRiege.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MK_ohneRiege.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_MK_ohneRiege.Location = New System.Drawing.Point(880, 193)
        Me.lbl_MK_ohneRiege.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_MK_ohneRiege.Name = "lbl_MK_ohneRiege"
        Me.lbl_MK_ohneRiege.Size = New System.Drawing.Size(135, 28)
        Me.lbl_MK_ohneRiege.TabIndex = 157
        Me.lbl_MK_ohneRiege.Text = "ohne Riege: "
        Me.lbl_MK_ohneRiege.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_MK_ohneRiege.Visible = False
        '
        'chk_MK_Wertungskarte_als_Laufzettel
        '
        Me.chk_MK_Wertungskarte_als_Laufzettel.AutoSize = True
        Me.chk_MK_Wertungskarte_als_Laufzettel.Location = New System.Drawing.Point(595, 80)
        Me.chk_MK_Wertungskarte_als_Laufzettel.Name = "chk_MK_Wertungskarte_als_Laufzettel"
        Me.chk_MK_Wertungskarte_als_Laufzettel.Size = New System.Drawing.Size(208, 20)
        Me.chk_MK_Wertungskarte_als_Laufzettel.TabIndex = 153
        Me.chk_MK_Wertungskarte_als_Laufzettel.Text = "Wertungskarte als Laufzettel"
        Me.chk_MK_Wertungskarte_als_Laufzettel.UseVisualStyleBackColor = True
        '
        'btn_MK_Werte_löschen
        '
        Me.btn_MK_Werte_löschen.BackColor = System.Drawing.Color.LightCoral
        Me.btn_MK_Werte_löschen.Image = My.Resources.Resources.Abfall16
        Me.btn_MK_Werte_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_MK_Werte_löschen.Location = New System.Drawing.Point(425, 222)
        Me.btn_MK_Werte_löschen.Name = "btn_MK_Werte_löschen"
        Me.btn_MK_Werte_löschen.Size = New System.Drawing.Size(171, 40)
        Me.btn_MK_Werte_löschen.TabIndex = 151
        Me.btn_MK_Werte_löschen.TabStop = False
        Me.btn_MK_Werte_löschen.Text = "alle Werte löschen"
        Me.btn_MK_Werte_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MK_Werte_löschen.UseVisualStyleBackColor = False
        '
        'lbl_Minuspunkte_neu
        '
        Me.lbl_Minuspunkte_neu.AutoSize = True
        Me.lbl_Minuspunkte_neu.Location = New System.Drawing.Point(432, 201)
        Me.lbl_Minuspunkte_neu.Name = "lbl_Minuspunkte_neu"
        Me.lbl_Minuspunkte_neu.Size = New System.Drawing.Size(33, 16)
        Me.lbl_Minuspunkte_neu.TabIndex = 150
        Me.lbl_Minuspunkte_neu.Text = "-000"
        '
        'lbl_Zeitmessung_MK
        '
        Me.lbl_Zeitmessung_MK.AutoSize = True
        Me.lbl_Zeitmessung_MK.Location = New System.Drawing.Point(612, 244)
        Me.lbl_Zeitmessung_MK.Name = "lbl_Zeitmessung_MK"
        Me.lbl_Zeitmessung_MK.Size = New System.Drawing.Size(87, 16)
        Me.lbl_Zeitmessung_MK.TabIndex = 149
        Me.lbl_Zeitmessung_MK.Text = "zeitmessung"
        '
        'Label47
        '
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.Image = My.Resources.Resources.Info48
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label47.Location = New System.Drawing.Point(796, 214)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 51)
        Me.Label47.TabIndex = 147
        Me.Label47.Text = "Hilfe"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(564, 9)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 16)
        Me.Label19.TabIndex = 146
        Me.Label19.Text = "Seriendruck über ""Ausdrucke"""
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_MK_Urkunde_drucken
        '
        Me.btn_MK_Urkunde_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_MK_Urkunde_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_MK_Urkunde_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MK_Urkunde_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MK_Urkunde_drucken.Image = My.Resources.Resources.Urkunde32
        Me.btn_MK_Urkunde_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_MK_Urkunde_drucken.Location = New System.Drawing.Point(747, 26)
        Me.btn_MK_Urkunde_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_MK_Urkunde_drucken.Name = "btn_MK_Urkunde_drucken"
        Me.btn_MK_Urkunde_drucken.Size = New System.Drawing.Size(102, 48)
        Me.btn_MK_Urkunde_drucken.TabIndex = 144
        Me.btn_MK_Urkunde_drucken.Text = "Urkunden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " drucken"
        Me.btn_MK_Urkunde_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MK_Urkunde_drucken.UseVisualStyleBackColor = False
        Me.btn_MK_Urkunde_drucken.Visible = False
        '
        'Label22
        '
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Location = New System.Drawing.Point(425, 15)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 21)
        Me.Label22.TabIndex = 143
        Me.Label22.Text = "Leistung eingeben"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_MK_Urkunde
        '
        Me.lbl_MK_Urkunde.BackColor = System.Drawing.Color.MediumSpringGreen
        Me.lbl_MK_Urkunde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_MK_Urkunde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_MK_Urkunde.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MK_Urkunde.Image = My.Resources.Resources.ARW08RT
        Me.lbl_MK_Urkunde.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_MK_Urkunde.Location = New System.Drawing.Point(603, 132)
        Me.lbl_MK_Urkunde.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_MK_Urkunde.Name = "lbl_MK_Urkunde"
        Me.lbl_MK_Urkunde.Size = New System.Drawing.Size(25, 28)
        Me.lbl_MK_Urkunde.TabIndex = 142
        Me.lbl_MK_Urkunde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_MK_Gold
        '
        Me.lbl_MK_Gold.AutoSize = True
        Me.lbl_MK_Gold.Location = New System.Drawing.Point(706, 183)
        Me.lbl_MK_Gold.Name = "lbl_MK_Gold"
        Me.lbl_MK_Gold.Size = New System.Drawing.Size(29, 16)
        Me.lbl_MK_Gold.TabIndex = 141
        Me.lbl_MK_Gold.Text = "000"
        Me.lbl_MK_Gold.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label73
        '
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label73.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label73.Location = New System.Drawing.Point(609, 177)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(74, 28)
        Me.Label73.TabIndex = 140
        Me.Label73.Text = "Gold"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_MK_Silber
        '
        Me.lbl_MK_Silber.AutoSize = True
        Me.lbl_MK_Silber.Location = New System.Drawing.Point(704, 162)
        Me.lbl_MK_Silber.Name = "lbl_MK_Silber"
        Me.lbl_MK_Silber.Size = New System.Drawing.Size(29, 16)
        Me.lbl_MK_Silber.TabIndex = 139
        Me.lbl_MK_Silber.Text = "000"
        Me.lbl_MK_Silber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Location = New System.Drawing.Point(608, 155)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(74, 28)
        Me.Label23.TabIndex = 138
        Me.Label23.Text = "Silber"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_MK_Bronze
        '
        Me.lbl_MK_Bronze.AutoSize = True
        Me.lbl_MK_Bronze.Location = New System.Drawing.Point(705, 140)
        Me.lbl_MK_Bronze.Name = "lbl_MK_Bronze"
        Me.lbl_MK_Bronze.Size = New System.Drawing.Size(29, 16)
        Me.lbl_MK_Bronze.TabIndex = 137
        Me.lbl_MK_Bronze.Text = "000"
        Me.lbl_MK_Bronze.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label74
        '
        Me.Label74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label74.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label74.Location = New System.Drawing.Point(609, 133)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(74, 28)
        Me.Label74.TabIndex = 136
        Me.Label74.Text = "Bronze"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mtb_MK_wert
        '
        Me.mtb_MK_wert.Enabled = False
        Me.mtb_MK_wert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtb_MK_wert.Location = New System.Drawing.Point(426, 37)
        Me.mtb_MK_wert.Name = "mtb_MK_wert"
        Me.mtb_MK_wert.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mtb_MK_wert.Size = New System.Drawing.Size(100, 22)
        Me.mtb_MK_wert.TabIndex = 129
        Me.mtb_MK_wert.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'chk_MK_Metall_Gold
        '
        Me.chk_MK_Metall_Gold.AutoSize = True
        Me.chk_MK_Metall_Gold.Location = New System.Drawing.Point(1061, 228)
        Me.chk_MK_Metall_Gold.Name = "chk_MK_Metall_Gold"
        Me.chk_MK_Metall_Gold.Size = New System.Drawing.Size(57, 20)
        Me.chk_MK_Metall_Gold.TabIndex = 127
        Me.chk_MK_Metall_Gold.Text = "Gold"
        Me.chk_MK_Metall_Gold.UseVisualStyleBackColor = True
        '
        'chk_MK_Metall_Silber
        '
        Me.chk_MK_Metall_Silber.AutoSize = True
        Me.chk_MK_Metall_Silber.Location = New System.Drawing.Point(1061, 202)
        Me.chk_MK_Metall_Silber.Name = "chk_MK_Metall_Silber"
        Me.chk_MK_Metall_Silber.Size = New System.Drawing.Size(65, 20)
        Me.chk_MK_Metall_Silber.TabIndex = 126
        Me.chk_MK_Metall_Silber.Text = "Silber"
        Me.chk_MK_Metall_Silber.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label54.Location = New System.Drawing.Point(1049, 156)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(61, 16)
        Me.Label54.TabIndex = 125
        Me.Label54.Text = "Metall" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_MK_Metall_Bronze
        '
        Me.chk_MK_Metall_Bronze.AutoSize = True
        Me.chk_MK_Metall_Bronze.Location = New System.Drawing.Point(1061, 176)
        Me.chk_MK_Metall_Bronze.Name = "chk_MK_Metall_Bronze"
        Me.chk_MK_Metall_Bronze.Size = New System.Drawing.Size(72, 20)
        Me.chk_MK_Metall_Bronze.TabIndex = 124
        Me.chk_MK_Metall_Bronze.Text = "Bronze"
        Me.chk_MK_Metall_Bronze.UseVisualStyleBackColor = True
        '
        'chk_MK_Stoff_Gold
        '
        Me.chk_MK_Stoff_Gold.AutoSize = True
        Me.chk_MK_Stoff_Gold.Location = New System.Drawing.Point(1058, 110)
        Me.chk_MK_Stoff_Gold.Name = "chk_MK_Stoff_Gold"
        Me.chk_MK_Stoff_Gold.Size = New System.Drawing.Size(57, 20)
        Me.chk_MK_Stoff_Gold.TabIndex = 123
        Me.chk_MK_Stoff_Gold.Text = "Gold"
        Me.chk_MK_Stoff_Gold.UseVisualStyleBackColor = True
        '
        'chk_MK_Stoff_Silber
        '
        Me.chk_MK_Stoff_Silber.AutoSize = True
        Me.chk_MK_Stoff_Silber.Location = New System.Drawing.Point(1058, 83)
        Me.chk_MK_Stoff_Silber.Name = "chk_MK_Stoff_Silber"
        Me.chk_MK_Stoff_Silber.Size = New System.Drawing.Size(65, 20)
        Me.chk_MK_Stoff_Silber.TabIndex = 122
        Me.chk_MK_Stoff_Silber.Text = "Silber"
        Me.chk_MK_Stoff_Silber.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label53.Location = New System.Drawing.Point(986, 23)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(151, 26)
        Me.Label53.TabIndex = 121
        Me.Label53.Text = "Bestellung MK Abzeichen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "               Stoff"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_MK_Stoff_Bronze
        '
        Me.chk_MK_Stoff_Bronze.AutoSize = True
        Me.chk_MK_Stoff_Bronze.Location = New System.Drawing.Point(1058, 57)
        Me.chk_MK_Stoff_Bronze.Name = "chk_MK_Stoff_Bronze"
        Me.chk_MK_Stoff_Bronze.Size = New System.Drawing.Size(72, 20)
        Me.chk_MK_Stoff_Bronze.TabIndex = 120
        Me.chk_MK_Stoff_Bronze.Text = "Bronze"
        Me.chk_MK_Stoff_Bronze.UseVisualStyleBackColor = True
        '
        'lbl_MK_Gesamtpunkte
        '
        Me.lbl_MK_Gesamtpunkte.AutoSize = True
        Me.lbl_MK_Gesamtpunkte.Location = New System.Drawing.Point(752, 110)
        Me.lbl_MK_Gesamtpunkte.Name = "lbl_MK_Gesamtpunkte"
        Me.lbl_MK_Gesamtpunkte.Size = New System.Drawing.Size(51, 16)
        Me.lbl_MK_Gesamtpunkte.TabIndex = 119
        Me.lbl_MK_Gesamtpunkte.Text = "punkte"
        '
        'Label51
        '
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label51.Location = New System.Drawing.Point(595, 105)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(135, 28)
        Me.Label51.TabIndex = 118
        Me.Label51.Text = "Gesamtpunkte"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_MK_Prüfer_Wertungskarte
        '
        Me.lbl_MK_Prüfer_Wertungskarte.BackColor = System.Drawing.Color.White
        Me.lbl_MK_Prüfer_Wertungskarte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_MK_Prüfer_Wertungskarte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_MK_Prüfer_Wertungskarte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MK_Prüfer_Wertungskarte.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_MK_Prüfer_Wertungskarte.Location = New System.Drawing.Point(902, 131)
        Me.lbl_MK_Prüfer_Wertungskarte.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_MK_Prüfer_Wertungskarte.Name = "lbl_MK_Prüfer_Wertungskarte"
        Me.lbl_MK_Prüfer_Wertungskarte.Size = New System.Drawing.Size(58, 21)
        Me.lbl_MK_Prüfer_Wertungskarte.TabIndex = 113
        Me.lbl_MK_Prüfer_Wertungskarte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label52.Location = New System.Drawing.Point(884, 87)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(119, 28)
        Me.Label52.TabIndex = 112
        Me.Label52.Text = "Prüfer für alle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wertungskarten"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grp_BJS
        '
        Me.grp_BJS.Controls.Add(Me.chk_Ausdruck_A4_zentriert)
        Me.grp_BJS.Controls.Add(Me.chk_BJS_Werteeingabeschleife)
        Me.grp_BJS.Controls.Add(Me.lbl_Info_BJS_Werteeingabe)
        Me.grp_BJS.Controls.Add(Me.Label67)
        Me.grp_BJS.Controls.Add(Me.lbl_Zeitmessung_BJS)
        Me.grp_BJS.Controls.Add(Me.btn_BJS_Riegeneinteilung_löschen)
        Me.grp_BJS.Controls.Add(Me.btn_BJS_Werte_löschen)
        Me.grp_BJS.Controls.Add(Me.Label63)
        Me.grp_BJS.Controls.Add(Me.lbl_BJS_ohneRiege)
        Me.grp_BJS.Controls.Add(Me.btn_Hilfe_BJS)
        Me.grp_BJS.Controls.Add(Me.btn_BJS_Laufzettel_drucken)
        Me.grp_BJS.Controls.Add(Me.lbl_BJS_erzielte_Urkunde)
        Me.grp_BJS.Controls.Add(Me.chk_BJS_Druckvorschau)
        Me.grp_BJS.Controls.Add(Me.btn_BJS_Datensatz)
        Me.grp_BJS.Controls.Add(Me.mtb_BJS_Wert)
        Me.grp_BJS.Controls.Add(Me.DaGr_BJS)
        Me.grp_BJS.Controls.Add(Me.lbl_BJS_PKTE_Ehrenurkunde)
        Me.grp_BJS.Controls.Add(Me.Label59)
        Me.grp_BJS.Controls.Add(Me.lbl_BJS_PKTE_Urkunde)
        Me.grp_BJS.Controls.Add(Me.Label58)
        Me.grp_BJS.Controls.Add(Me.lbl_BJS_Gesamtpunkte)
        Me.grp_BJS.Controls.Add(Me.Label60)
        Me.grp_BJS.Controls.Add(Me.btn_BJS_Urkunde_drucken)
        Me.grp_BJS.Location = New System.Drawing.Point(319, 432)
        Me.grp_BJS.Name = "grp_BJS"
        Me.grp_BJS.Size = New System.Drawing.Size(1067, 281)
        Me.grp_BJS.TabIndex = 27
        Me.grp_BJS.TabStop = False
        Me.grp_BJS.Text = "Bundesjugendspiele"
        '
        'chk_Ausdruck_A4_zentriert
        '
        Me.chk_Ausdruck_A4_zentriert.AutoSize = True
        Me.chk_Ausdruck_A4_zentriert.Checked = True
        Me.chk_Ausdruck_A4_zentriert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Ausdruck_A4_zentriert.Location = New System.Drawing.Point(807, 96)
        Me.chk_Ausdruck_A4_zentriert.Name = "chk_Ausdruck_A4_zentriert"
        Me.chk_Ausdruck_A4_zentriert.Size = New System.Drawing.Size(135, 36)
        Me.chk_Ausdruck_A4_zentriert.TabIndex = 178
        Me.chk_Ausdruck_A4_zentriert.Text = "Urkunde " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zentriert drucken"
        Me.chk_Ausdruck_A4_zentriert.UseVisualStyleBackColor = True
        '
        'chk_BJS_Werteeingabeschleife
        '
        Me.chk_BJS_Werteeingabeschleife.AutoSize = True
        Me.chk_BJS_Werteeingabeschleife.Location = New System.Drawing.Point(413, 47)
        Me.chk_BJS_Werteeingabeschleife.Name = "chk_BJS_Werteeingabeschleife"
        Me.chk_BJS_Werteeingabeschleife.Size = New System.Drawing.Size(168, 36)
        Me.chk_BJS_Werteeingabeschleife.TabIndex = 177
        Me.chk_BJS_Werteeingabeschleife.Text = "Schleife" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Werte-Eingabe nutzen"
        Me.chk_BJS_Werteeingabeschleife.UseVisualStyleBackColor = True
        '
        'lbl_Info_BJS_Werteeingabe
        '
        Me.lbl_Info_BJS_Werteeingabe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_BJS_Werteeingabe.Image = CType(resources.GetObject("lbl_Info_BJS_Werteeingabe.Image"), System.Drawing.Image)
        Me.lbl_Info_BJS_Werteeingabe.Location = New System.Drawing.Point(412, 83)
        Me.lbl_Info_BJS_Werteeingabe.Name = "lbl_Info_BJS_Werteeingabe"
        Me.lbl_Info_BJS_Werteeingabe.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_BJS_Werteeingabe.TabIndex = 176
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.White
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label67.Location = New System.Drawing.Point(450, 84)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(101, 61)
        Me.Label67.TabIndex = 151
        Me.Label67.Text = """+"" eingeben." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schleife Werte-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eingabe" &
    " wird" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "beendet."
        '
        'lbl_Zeitmessung_BJS
        '
        Me.lbl_Zeitmessung_BJS.AutoSize = True
        Me.lbl_Zeitmessung_BJS.Location = New System.Drawing.Point(788, 191)
        Me.lbl_Zeitmessung_BJS.Name = "lbl_Zeitmessung_BJS"
        Me.lbl_Zeitmessung_BJS.Size = New System.Drawing.Size(87, 16)
        Me.lbl_Zeitmessung_BJS.TabIndex = 150
        Me.lbl_Zeitmessung_BJS.Text = "zeitmessung"
        '
        'btn_BJS_Riegeneinteilung_löschen
        '
        Me.btn_BJS_Riegeneinteilung_löschen.BackColor = System.Drawing.Color.LightCoral
        Me.btn_BJS_Riegeneinteilung_löschen.Image = My.Resources.Resources.Abfall16
        Me.btn_BJS_Riegeneinteilung_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Riegeneinteilung_löschen.Location = New System.Drawing.Point(785, 214)
        Me.btn_BJS_Riegeneinteilung_löschen.Name = "btn_BJS_Riegeneinteilung_löschen"
        Me.btn_BJS_Riegeneinteilung_löschen.Size = New System.Drawing.Size(171, 40)
        Me.btn_BJS_Riegeneinteilung_löschen.TabIndex = 140
        Me.btn_BJS_Riegeneinteilung_löschen.Text = "Riegeneinteilung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "komplett löschen"
        Me.btn_BJS_Riegeneinteilung_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Riegeneinteilung_löschen.UseVisualStyleBackColor = False
        '
        'btn_BJS_Werte_löschen
        '
        Me.btn_BJS_Werte_löschen.BackColor = System.Drawing.Color.LightCoral
        Me.btn_BJS_Werte_löschen.Image = My.Resources.Resources.Abfall16
        Me.btn_BJS_Werte_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Werte_löschen.Location = New System.Drawing.Point(419, 213)
        Me.btn_BJS_Werte_löschen.Name = "btn_BJS_Werte_löschen"
        Me.btn_BJS_Werte_löschen.Size = New System.Drawing.Size(171, 40)
        Me.btn_BJS_Werte_löschen.TabIndex = 139
        Me.btn_BJS_Werte_löschen.Text = "alle Werte des Schülers/in löschen"
        Me.btn_BJS_Werte_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Werte_löschen.UseVisualStyleBackColor = False
        '
        'Label63
        '
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label63.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label63.Location = New System.Drawing.Point(562, 118)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(230, 15)
        Me.Label63.TabIndex = 138
        Me.Label63.Text = "(Nur Platz 1 - 3 werden gewertet)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_BJS_ohneRiege
        '
        Me.lbl_BJS_ohneRiege.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_BJS_ohneRiege.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BJS_ohneRiege.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_BJS_ohneRiege.Location = New System.Drawing.Point(948, 169)
        Me.lbl_BJS_ohneRiege.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_BJS_ohneRiege.Name = "lbl_BJS_ohneRiege"
        Me.lbl_BJS_ohneRiege.Size = New System.Drawing.Size(135, 28)
        Me.lbl_BJS_ohneRiege.TabIndex = 137
        Me.lbl_BJS_ohneRiege.Text = "ohne Riege: "
        Me.lbl_BJS_ohneRiege.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_BJS_ohneRiege.Visible = False
        '
        'btn_Hilfe_BJS
        '
        Me.btn_Hilfe_BJS.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_BJS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Hilfe_BJS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_BJS.Image = My.Resources.Resources.Fragezeichen48
        Me.btn_Hilfe_BJS.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_BJS.Location = New System.Drawing.Point(1059, 12)
        Me.btn_Hilfe_BJS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Hilfe_BJS.Name = "btn_Hilfe_BJS"
        Me.btn_Hilfe_BJS.Size = New System.Drawing.Size(116, 64)
        Me.btn_Hilfe_BJS.TabIndex = 133
        Me.btn_Hilfe_BJS.Text = "Hilfe anzeigen"
        Me.btn_Hilfe_BJS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_BJS.UseVisualStyleBackColor = False
        '
        'btn_BJS_Laufzettel_drucken
        '
        Me.btn_BJS_Laufzettel_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Laufzettel_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Laufzettel_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Laufzettel_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Laufzettel_drucken.Image = CType(resources.GetObject("btn_BJS_Laufzettel_drucken.Image"), System.Drawing.Image)
        Me.btn_BJS_Laufzettel_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Laufzettel_drucken.Location = New System.Drawing.Point(837, 11)
        Me.btn_BJS_Laufzettel_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Laufzettel_drucken.Name = "btn_BJS_Laufzettel_drucken"
        Me.btn_BJS_Laufzettel_drucken.Size = New System.Drawing.Size(112, 48)
        Me.btn_BJS_Laufzettel_drucken.TabIndex = 132
        Me.btn_BJS_Laufzettel_drucken.Text = "Laufzettel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.btn_BJS_Laufzettel_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Laufzettel_drucken.UseVisualStyleBackColor = False
        '
        'lbl_BJS_erzielte_Urkunde
        '
        Me.lbl_BJS_erzielte_Urkunde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_BJS_erzielte_Urkunde.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BJS_erzielte_Urkunde.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_BJS_erzielte_Urkunde.Location = New System.Drawing.Point(568, 87)
        Me.lbl_BJS_erzielte_Urkunde.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_BJS_erzielte_Urkunde.Name = "lbl_BJS_erzielte_Urkunde"
        Me.lbl_BJS_erzielte_Urkunde.Size = New System.Drawing.Size(219, 28)
        Me.lbl_BJS_erzielte_Urkunde.TabIndex = 128
        Me.lbl_BJS_erzielte_Urkunde.Text = "Urkunde"
        Me.lbl_BJS_erzielte_Urkunde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_BJS_Druckvorschau
        '
        Me.chk_BJS_Druckvorschau.AutoSize = True
        Me.chk_BJS_Druckvorschau.Checked = True
        Me.chk_BJS_Druckvorschau.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_BJS_Druckvorschau.Location = New System.Drawing.Point(807, 70)
        Me.chk_BJS_Druckvorschau.Name = "chk_BJS_Druckvorschau"
        Me.chk_BJS_Druckvorschau.Size = New System.Drawing.Size(214, 20)
        Me.chk_BJS_Druckvorschau.TabIndex = 127
        Me.chk_BJS_Druckvorschau.Text = "Ausdrucke mit Druckvorschau"
        Me.chk_BJS_Druckvorschau.UseVisualStyleBackColor = True
        '
        'btn_BJS_Datensatz
        '
        Me.btn_BJS_Datensatz.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Datensatz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Datensatz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Datensatz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Datensatz.Image = CType(resources.GetObject("btn_BJS_Datensatz.Image"), System.Drawing.Image)
        Me.btn_BJS_Datensatz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Datensatz.Location = New System.Drawing.Point(953, 11)
        Me.btn_BJS_Datensatz.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Datensatz.Name = "btn_BJS_Datensatz"
        Me.btn_BJS_Datensatz.Size = New System.Drawing.Size(99, 48)
        Me.btn_BJS_Datensatz.TabIndex = 126
        Me.btn_BJS_Datensatz.Text = "Datensatz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.btn_BJS_Datensatz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Datensatz.UseVisualStyleBackColor = False
        '
        'mtb_BJS_Wert
        '
        Me.mtb_BJS_Wert.Enabled = False
        Me.mtb_BJS_Wert.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtb_BJS_Wert.Location = New System.Drawing.Point(413, 22)
        Me.mtb_BJS_Wert.Name = "mtb_BJS_Wert"
        Me.mtb_BJS_Wert.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mtb_BJS_Wert.Size = New System.Drawing.Size(100, 22)
        Me.mtb_BJS_Wert.TabIndex = 125
        Me.mtb_BJS_Wert.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'DaGr_BJS
        '
        Me.DaGr_BJS.AllowUserToAddRows = False
        Me.DaGr_BJS.AllowUserToDeleteRows = False
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_BJS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        Me.DaGr_BJS.ColumnHeadersHeight = 41
        Me.DaGr_BJS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_BJS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xPlatz, Me.xDisziplin, Me.xLeistung, Me.xPunkte, Me.xaktiv, Me.xGrp})
        Me.DaGr_BJS.Location = New System.Drawing.Point(20, 17)
        Me.DaGr_BJS.Name = "DaGr_BJS"
        Me.DaGr_BJS.ReadOnly = True
        Me.DaGr_BJS.RowHeadersWidth = 51
        Me.DaGr_BJS.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_BJS.Size = New System.Drawing.Size(387, 258)
        Me.DaGr_BJS.TabIndex = 124
        Me.DaGr_BJS.TabStop = False
        '
        'xPlatz
        '
        DataGridViewCellStyle39.Format = "N0"
        DataGridViewCellStyle39.NullValue = "0"
        Me.xPlatz.DefaultCellStyle = DataGridViewCellStyle39
        Me.xPlatz.HeaderText = "P."
        Me.xPlatz.MinimumWidth = 6
        Me.xPlatz.Name = "xPlatz"
        Me.xPlatz.ReadOnly = True
        Me.xPlatz.Width = 20
        '
        'xDisziplin
        '
        Me.xDisziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xDisziplin.HeaderText = "Disziplin"
        Me.xDisziplin.MinimumWidth = 6
        Me.xDisziplin.Name = "xDisziplin"
        Me.xDisziplin.ReadOnly = True
        Me.xDisziplin.Width = 150
        '
        'xLeistung
        '
        Me.xLeistung.HeaderText = "Leistung"
        Me.xLeistung.MinimumWidth = 6
        Me.xLeistung.Name = "xLeistung"
        Me.xLeistung.ReadOnly = True
        Me.xLeistung.Width = 101
        '
        'xPunkte
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.xPunkte.DefaultCellStyle = DataGridViewCellStyle40
        Me.xPunkte.HeaderText = "Punkte"
        Me.xPunkte.MinimumWidth = 6
        Me.xPunkte.Name = "xPunkte"
        Me.xPunkte.ReadOnly = True
        Me.xPunkte.Width = 70
        '
        'xaktiv
        '
        Me.xaktiv.HeaderText = "aktiv"
        Me.xaktiv.MinimumWidth = 6
        Me.xaktiv.Name = "xaktiv"
        Me.xaktiv.ReadOnly = True
        Me.xaktiv.Width = 30
        '
        'xGrp
        '
        Me.xGrp.HeaderText = "Grp"
        Me.xGrp.MinimumWidth = 6
        Me.xGrp.Name = "xGrp"
        Me.xGrp.ReadOnly = True
        Me.xGrp.Width = 125
        '
        'lbl_BJS_PKTE_Ehrenurkunde
        '
        Me.lbl_BJS_PKTE_Ehrenurkunde.AutoSize = True
        Me.lbl_BJS_PKTE_Ehrenurkunde.Location = New System.Drawing.Point(732, 172)
        Me.lbl_BJS_PKTE_Ehrenurkunde.Name = "lbl_BJS_PKTE_Ehrenurkunde"
        Me.lbl_BJS_PKTE_Ehrenurkunde.Size = New System.Drawing.Size(29, 16)
        Me.lbl_BJS_PKTE_Ehrenurkunde.TabIndex = 123
        Me.lbl_BJS_PKTE_Ehrenurkunde.Text = "000"
        Me.lbl_BJS_PKTE_Ehrenurkunde.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label59
        '
        Me.Label59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label59.Location = New System.Drawing.Point(575, 165)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(135, 28)
        Me.Label59.TabIndex = 122
        Me.Label59.Text = "Ehrenurkunde >="
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BJS_PKTE_Urkunde
        '
        Me.lbl_BJS_PKTE_Urkunde.AutoSize = True
        Me.lbl_BJS_PKTE_Urkunde.Location = New System.Drawing.Point(732, 147)
        Me.lbl_BJS_PKTE_Urkunde.Name = "lbl_BJS_PKTE_Urkunde"
        Me.lbl_BJS_PKTE_Urkunde.Size = New System.Drawing.Size(29, 16)
        Me.lbl_BJS_PKTE_Urkunde.TabIndex = 121
        Me.lbl_BJS_PKTE_Urkunde.Text = "000"
        Me.lbl_BJS_PKTE_Urkunde.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label58
        '
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label58.Location = New System.Drawing.Point(575, 140)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(135, 28)
        Me.Label58.TabIndex = 120
        Me.Label58.Text = "Siegerurkunde >="
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BJS_Gesamtpunkte
        '
        Me.lbl_BJS_Gesamtpunkte.AutoSize = True
        Me.lbl_BJS_Gesamtpunkte.Location = New System.Drawing.Point(732, 71)
        Me.lbl_BJS_Gesamtpunkte.Name = "lbl_BJS_Gesamtpunkte"
        Me.lbl_BJS_Gesamtpunkte.Size = New System.Drawing.Size(29, 16)
        Me.lbl_BJS_Gesamtpunkte.TabIndex = 119
        Me.lbl_BJS_Gesamtpunkte.Text = "000"
        Me.lbl_BJS_Gesamtpunkte.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label60
        '
        Me.Label60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label60.Location = New System.Drawing.Point(587, 64)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(135, 28)
        Me.Label60.TabIndex = 118
        Me.Label60.Text = "Gesamtpunkte"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Brief
        '
        Me.grp_Brief.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Brief.Controls.Add(Me.btn_Reset_Serienbrief)
        Me.grp_Brief.Controls.Add(Me.lbl_Anzahl_Serienbrief)
        Me.grp_Brief.Controls.Add(Me.chk_Brief_text2)
        Me.grp_Brief.Controls.Add(Me.chk_Brief_text1)
    End Sub

End Class
