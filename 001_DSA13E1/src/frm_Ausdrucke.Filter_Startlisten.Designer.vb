Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Ausdrucke))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp_Sammellaufzettel_DIN4.Controls.Add(Me.rdb_SamLfz_Stoss)
        Me.grp_Sammellaufzettel_DIN4.Controls.Add(Me.rdb_SamLfz_Turnen)
        Me.grp_Sammellaufzettel_DIN4.Controls.Add(Me.rdb_SamLfz_Laufen)
        Me.grp_Sammellaufzettel_DIN4.Controls.Add(Me.rdb_SamLfz_Schwimmen)
        Me.grp_Sammellaufzettel_DIN4.Location = New System.Drawing.Point(6, 244)
        Me.grp_Sammellaufzettel_DIN4.Name = "grp_Sammellaufzettel_DIN4"
        Me.grp_Sammellaufzettel_DIN4.Size = New System.Drawing.Size(146, 211)
        Me.grp_Sammellaufzettel_DIN4.TabIndex = 7
        Me.grp_Sammellaufzettel_DIN4.TabStop = False
        Me.grp_Sammellaufzettel_DIN4.Text = "Sammellaufzettel                         DIN A4 quer"
        '
        'rdb_SamLfz_erw_LK
        '
        Me.rdb_SamLfz_erw_LK.AutoSize = True
        Me.rdb_SamLfz_erw_LK.Location = New System.Drawing.Point(10, 161)
        Me.rdb_SamLfz_erw_LK.Name = "rdb_SamLfz_erw_LK"
        Me.rdb_SamLfz_erw_LK.Size = New System.Drawing.Size(144, 36)
        Me.rdb_SamLfz_erw_LK.TabIndex = 10
        Me.rdb_SamLfz_erw_LK.TabStop = True
        Me.rdb_SamLfz_erw_LK.Text = "erweiterter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Leistungskatalog"
        Me.rdb_SamLfz_erw_LK.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_SprungWurf
        '
        Me.rdb_SamLfz_SprungWurf.AutoSize = True
        Me.rdb_SamLfz_SprungWurf.Location = New System.Drawing.Point(11, 135)
        Me.rdb_SamLfz_SprungWurf.Name = "rdb_SamLfz_SprungWurf"
        Me.rdb_SamLfz_SprungWurf.Size = New System.Drawing.Size(119, 20)
        Me.rdb_SamLfz_SprungWurf.TabIndex = 9
        Me.rdb_SamLfz_SprungWurf.TabStop = True
        Me.rdb_SamLfz_SprungWurf.Text = "Sprung / Wurf"
        Me.rdb_SamLfz_SprungWurf.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_Stoss
        '
        Me.rdb_SamLfz_Stoss.AutoSize = True
        Me.rdb_SamLfz_Stoss.Location = New System.Drawing.Point(12, 107)
        Me.rdb_SamLfz_Stoss.Name = "rdb_SamLfz_Stoss"
        Me.rdb_SamLfz_Stoss.Size = New System.Drawing.Size(113, 20)
        Me.rdb_SamLfz_Stoss.TabIndex = 8
        Me.rdb_SamLfz_Stoss.TabStop = True
        Me.rdb_SamLfz_Stoss.Text = "Kugel / Stein"
        Me.rdb_SamLfz_Stoss.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_Turnen
        '
        Me.rdb_SamLfz_Turnen.AutoSize = True
        Me.rdb_SamLfz_Turnen.Location = New System.Drawing.Point(11, 81)
        Me.rdb_SamLfz_Turnen.Name = "rdb_SamLfz_Turnen"
        Me.rdb_SamLfz_Turnen.Size = New System.Drawing.Size(114, 20)
        Me.rdb_SamLfz_Turnen.TabIndex = 7
        Me.rdb_SamLfz_Turnen.TabStop = True
        Me.rdb_SamLfz_Turnen.Text = "Turnen / Seil"
        Me.rdb_SamLfz_Turnen.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_Laufen
        '
        Me.rdb_SamLfz_Laufen.AutoSize = True
        Me.rdb_SamLfz_Laufen.Checked = True
        Me.rdb_SamLfz_Laufen.Location = New System.Drawing.Point(11, 30)
        Me.rdb_SamLfz_Laufen.Name = "rdb_SamLfz_Laufen"
        Me.rdb_SamLfz_Laufen.Size = New System.Drawing.Size(129, 20)
        Me.rdb_SamLfz_Laufen.TabIndex = 6
        Me.rdb_SamLfz_Laufen.TabStop = True
        Me.rdb_SamLfz_Laufen.Text = "Laufdisziplinen"
        Me.rdb_SamLfz_Laufen.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_Schwimmen
        '
        Me.rdb_SamLfz_Schwimmen.AutoSize = True
        Me.rdb_SamLfz_Schwimmen.Location = New System.Drawing.Point(11, 55)
        Me.rdb_SamLfz_Schwimmen.Name = "rdb_SamLfz_Schwimmen"
        Me.rdb_SamLfz_Schwimmen.Size = New System.Drawing.Size(149, 20)
        Me.rdb_SamLfz_Schwimmen.TabIndex = 5
        Me.rdb_SamLfz_Schwimmen.Text = "Schwimmen / Rad"
        Me.rdb_SamLfz_Schwimmen.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdb_Sammelliste_ohneUrkunde)
        Me.GroupBox2.Controls.Add(Me.rdb_Sammelliste_AlleErwerber)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(172, 151)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Filter  "
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'rdb_Sammelliste_ohneUrkunde
        '
        Me.rdb_Sammelliste_ohneUrkunde.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Sammelliste_ohneUrkunde.Location = New System.Drawing.Point(10, 71)
        Me.rdb_Sammelliste_ohneUrkunde.Name = "rdb_Sammelliste_ohneUrkunde"
        Me.rdb_Sammelliste_ohneUrkunde.Size = New System.Drawing.Size(155, 74)
        Me.rdb_Sammelliste_ohneUrkunde.TabIndex = 24
        Me.rdb_Sammelliste_ohneUrkunde.Text = "alle Erwerber in die Sammellaufliste," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die noch ohne Urkunde sind"
        Me.rdb_Sammelliste_ohneUrkunde.UseVisualStyleBackColor = True
        '
        'rdb_Sammelliste_AlleErwerber
        '
        Me.rdb_Sammelliste_AlleErwerber.Checked = True
        Me.rdb_Sammelliste_AlleErwerber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Sammelliste_AlleErwerber.Location = New System.Drawing.Point(10, 19)
        Me.rdb_Sammelliste_AlleErwerber.Name = "rdb_Sammelliste_AlleErwerber"
        Me.rdb_Sammelliste_AlleErwerber.Size = New System.Drawing.Size(135, 53)
        Me.rdb_Sammelliste_AlleErwerber.TabIndex = 23
        Me.rdb_Sammelliste_AlleErwerber.TabStop = True
        Me.rdb_Sammelliste_AlleErwerber.Text = "alle Erwerber in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die Sammel-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "l" &
    "aufliste"
        Me.rdb_Sammelliste_AlleErwerber.UseVisualStyleBackColor = True
        '
        'grp_Filter_Startlisten
        '
        Me.grp_Filter_Startlisten.Controls.Add(Me.rdb_SL_alle_Erwerber)
        Me.grp_Filter_Startlisten.Controls.Add(Me.rdb_SL_ohne_Gold)
        Me.grp_Filter_Startlisten.Controls.Add(Me.rdb_SL_ohne_Gruppe)
        Me.grp_Filter_Startlisten.Location = New System.Drawing.Point(5, 172)
        Me.grp_Filter_Startlisten.Name = "grp_Filter_Startlisten"
        Me.grp_Filter_Startlisten.Size = New System.Drawing.Size(149, 280)
        Me.grp_Filter_Startlisten.TabIndex = 22
        Me.grp_Filter_Startlisten.TabStop = False
        '
        'rdb_SL_alle_Erwerber
        '
        Me.rdb_SL_alle_Erwerber.Checked = True
        Me.rdb_SL_alle_Erwerber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_SL_alle_Erwerber.Location = New System.Drawing.Point(6, 6)
        Me.rdb_SL_alle_Erwerber.Name = "rdb_SL_alle_Erwerber"
        Me.rdb_SL_alle_Erwerber.Size = New System.Drawing.Size(122, 50)
        Me.rdb_SL_alle_Erwerber.TabIndex = 22
        Me.rdb_SL_alle_Erwerber.TabStop = True
        Me.rdb_SL_alle_Erwerber.Text = "alle Erwerber in Startliste"
        Me.rdb_SL_alle_Erwerber.UseVisualStyleBackColor = True
        '
        'rdb_SL_ohne_Gold
        '
        Me.rdb_SL_ohne_Gold.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_SL_ohne_Gold.Location = New System.Drawing.Point(6, 178)
        Me.rdb_SL_ohne_Gold.Name = "rdb_SL_ohne_Gold"
        Me.rdb_SL_ohne_Gold.Size = New System.Drawing.Size(151, 104)
        Me.rdb_SL_ohne_Gold.TabIndex = 21
        Me.rdb_SL_ohne_Gold.Text = "alle Erwerber in die Startliste," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die in der Gruppe noch ohne" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gold sin" &
    "d"
        Me.rdb_SL_ohne_Gold.UseVisualStyleBackColor = True
        '
        'rdb_SL_ohne_Gruppe
        '
        Me.rdb_SL_ohne_Gruppe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_SL_ohne_Gruppe.Location = New System.Drawing.Point(6, 63)
        Me.rdb_SL_ohne_Gruppe.Name = "rdb_SL_ohne_Gruppe"
        Me.rdb_SL_ohne_Gruppe.Size = New System.Drawing.Size(162, 107)
        Me.rdb_SL_ohne_Gruppe.TabIndex = 20
        Me.rdb_SL_ohne_Gruppe.Text = "alle Erwerber in die Startliste," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die in der Gruppe noch ohne" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bronze, Silber" &
    " oder Gold sind"
        Me.rdb_SL_ohne_Gruppe.UseVisualStyleBackColor = True
        '
        'lbl_Modus
        '
        Me.lbl_Modus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Modus.Location = New System.Drawing.Point(1, 500)
        Me.lbl_Modus.Name = "lbl_Modus"
        Me.lbl_Modus.Size = New System.Drawing.Size(137, 44)
        Me.lbl_Modus.TabIndex = 61
        Me.lbl_Modus.Text = "aktiv:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DSA-Modus"
        '
        'grp_Sammellaufzettel_BJS
        '
        Me.grp_Sammellaufzettel_BJS.Controls.Add(Me.chk_Druckvorschau_BJS)
        Me.grp_Sammellaufzettel_BJS.Controls.Add(Me.rdb_SamLfz_BJS_alle_Disziplinen)
        Me.grp_Sammellaufzettel_BJS.Controls.Add(Me.rdb_SamLfz_BJS_Sprung)
        Me.grp_Sammellaufzettel_BJS.Controls.Add(Me.rdb_SamLfz_BJS_Kugel)
        Me.grp_Sammellaufzettel_BJS.Controls.Add(Me.rdb_SamLfz_BJS_Laufen)
        Me.grp_Sammellaufzettel_BJS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Sammellaufzettel_BJS.Location = New System.Drawing.Point(702, 64)
        Me.grp_Sammellaufzettel_BJS.Name = "grp_Sammellaufzettel_BJS"
        Me.grp_Sammellaufzettel_BJS.Size = New System.Drawing.Size(144, 324)
        Me.grp_Sammellaufzettel_BJS.TabIndex = 60
        Me.grp_Sammellaufzettel_BJS.TabStop = False
        Me.grp_Sammellaufzettel_BJS.Text = "Sammellaufzettel für BJS-Modus "
        '
        'chk_Druckvorschau_BJS
        '
        Me.chk_Druckvorschau_BJS.AutoSize = True
        Me.chk_Druckvorschau_BJS.Checked = True
        Me.chk_Druckvorschau_BJS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Druckvorschau_BJS.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Druckvorschau_BJS.Location = New System.Drawing.Point(18, 36)
        Me.chk_Druckvorschau_BJS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_Druckvorschau_BJS.Name = "chk_Druckvorschau_BJS"
        Me.chk_Druckvorschau_BJS.Size = New System.Drawing.Size(111, 19)
        Me.chk_Druckvorschau_BJS.TabIndex = 70
        Me.chk_Druckvorschau_BJS.Text = "Druckvorschau"
        Me.chk_Druckvorschau_BJS.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_BJS_alle_Disziplinen
        '
        Me.rdb_SamLfz_BJS_alle_Disziplinen.AutoSize = True
        Me.rdb_SamLfz_BJS_alle_Disziplinen.Location = New System.Drawing.Point(13, 255)
        Me.rdb_SamLfz_BJS_alle_Disziplinen.Name = "rdb_SamLfz_BJS_alle_Disziplinen"
        Me.rdb_SamLfz_BJS_alle_Disziplinen.Size = New System.Drawing.Size(132, 36)
        Me.rdb_SamLfz_BJS_alle_Disziplinen.TabIndex = 5
        Me.rdb_SamLfz_BJS_alle_Disziplinen.Text = "alle Disziplinen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DIN A4 hoch"
        Me.rdb_SamLfz_BJS_alle_Disziplinen.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_BJS_Sprung
        '
        Me.rdb_SamLfz_BJS_Sprung.AutoSize = True
        Me.rdb_SamLfz_BJS_Sprung.Checked = True
        Me.rdb_SamLfz_BJS_Sprung.Location = New System.Drawing.Point(13, 157)
        Me.rdb_SamLfz_BJS_Sprung.Name = "rdb_SamLfz_BJS_Sprung"
        Me.rdb_SamLfz_BJS_Sprung.Size = New System.Drawing.Size(158, 68)
        Me.rdb_SamLfz_BJS_Sprung.TabIndex = 4
        Me.rdb_SamLfz_BJS_Sprung.TabStop = True
        Me.rdb_SamLfz_BJS_Sprung.Text = "Weit- / Hochsprung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schlag- / Wurf-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schleuderb" &
    "all" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DIN A4 hoch"
        Me.rdb_SamLfz_BJS_Sprung.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_BJS_Kugel
        '
        Me.rdb_SamLfz_BJS_Kugel.AutoSize = True
        Me.rdb_SamLfz_BJS_Kugel.Location = New System.Drawing.Point(13, 105)
        Me.rdb_SamLfz_BJS_Kugel.Name = "rdb_SamLfz_BJS_Kugel"
        Me.rdb_SamLfz_BJS_Kugel.Size = New System.Drawing.Size(144, 36)
        Me.rdb_SamLfz_BJS_Kugel.TabIndex = 3
        Me.rdb_SamLfz_BJS_Kugel.Text = "nur Kugelstossen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DIN A4 hoch"
        Me.rdb_SamLfz_BJS_Kugel.UseVisualStyleBackColor = True
        '
        'rdb_SamLfz_BJS_Laufen
        '
        Me.rdb_SamLfz_BJS_Laufen.AutoSize = True
        Me.rdb_SamLfz_BJS_Laufen.Location = New System.Drawing.Point(12, 61)
        Me.rdb_SamLfz_BJS_Laufen.Name = "rdb_SamLfz_BJS_Laufen"
        Me.rdb_SamLfz_BJS_Laufen.Size = New System.Drawing.Size(159, 36)
        Me.rdb_SamLfz_BJS_Laufen.TabIndex = 1
        Me.rdb_SamLfz_BJS_Laufen.Text = "alle Laufdisziplinen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DIN A4 quer"
        Me.rdb_SamLfz_BJS_Laufen.UseVisualStyleBackColor = True
        '
        'btn_DaGr_Anzeige_reset
        '
        Me.btn_DaGr_Anzeige_reset.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_DaGr_Anzeige_reset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_DaGr_Anzeige_reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DaGr_Anzeige_reset.Location = New System.Drawing.Point(381, 51)
        Me.btn_DaGr_Anzeige_reset.Name = "btn_DaGr_Anzeige_reset"
        Me.btn_DaGr_Anzeige_reset.Size = New System.Drawing.Size(120, 27)
        Me.btn_DaGr_Anzeige_reset.TabIndex = 59
        Me.btn_DaGr_Anzeige_reset.Text = "Tabelle Reset"
        Me.btn_DaGr_Anzeige_reset.UseVisualStyleBackColor = False
        '
        'grp_Riegeneinteilung
        '
        Me.grp_Riegeneinteilung.Controls.Add(Me.rdb_Riege_integrieren)
        Me.grp_Riegeneinteilung.Controls.Add(Me.rdb_neueRiege)
        Me.grp_Riegeneinteilung.Controls.Add(Me.tb_Riege)
        Me.grp_Riegeneinteilung.Controls.Add(Me.Label11)
        Me.grp_Riegeneinteilung.Controls.Add(Me.Label3)
        Me.grp_Riegeneinteilung.Location = New System.Drawing.Point(715, 406)
        Me.grp_Riegeneinteilung.Name = "grp_Riegeneinteilung"
        Me.grp_Riegeneinteilung.Size = New System.Drawing.Size(135, 24)
        Me.grp_Riegeneinteilung.TabIndex = 53
        Me.grp_Riegeneinteilung.TabStop = False
        Me.grp_Riegeneinteilung.Text = "Riegenbildung"
        Me.grp_Riegeneinteilung.Visible = False
        '
        'rdb_Riege_integrieren
        '
        Me.rdb_Riege_integrieren.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Riege_integrieren.Location = New System.Drawing.Point(6, 111)
        Me.rdb_Riege_integrieren.Name = "rdb_Riege_integrieren"
        Me.rdb_Riege_integrieren.Size = New System.Drawing.Size(232, 27)
        Me.rdb_Riege_integrieren.TabIndex = 24
        Me.rdb_Riege_integrieren.Text = "in bestehende Riege integrieren"
        Me.rdb_Riege_integrieren.UseVisualStyleBackColor = True
        '
        'rdb_neueRiege
        '
        Me.rdb_neueRiege.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdb_neueRiege.Checked = True
        Me.rdb_neueRiege.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_neueRiege.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdb_neueRiege.Location = New System.Drawing.Point(6, 153)
        Me.rdb_neueRiege.Name = "rdb_neueRiege"
        Me.rdb_neueRiege.Size = New System.Drawing.Size(259, 92)
        Me.rdb_neueRiege.TabIndex = 23
        Me.rdb_neueRiege.TabStop = True
        Me.rdb_neueRiege.Text = "neue Riege bilden, alte löschen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Achtung:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Es besteh" &
    "t die Möglichkeit Datensätze" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Riege ""0"" zu bilden"
        Me.rdb_neueRiege.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdb_neueRiege.UseVisualStyleBackColor = True
        '
        'tb_Riege
        '
        Me.tb_Riege.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Riege.Location = New System.Drawing.Point(90, 50)
        Me.tb_Riege.Name = "tb_Riege"
        Me.tb_Riege.Size = New System.Drawing.Size(41, 38)
        Me.tb_Riege.TabIndex = 2
        Me.tb_Riege.Text = "1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(87, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "setzen"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(213, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "markierte Elemente als Riege" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'grp_Filter_Sparte_Gruppe
        '
        Me.grp_Filter_Sparte_Gruppe.Controls.Add(Me.rdb_Filter_Riegen)
        Me.grp_Filter_Sparte_Gruppe.Controls.Add(Me.rdb_Filter_Gruppe2)
        Me.grp_Filter_Sparte_Gruppe.Controls.Add(Me.lbl_Mehrfachauswahl_möglich)
        Me.grp_Filter_Sparte_Gruppe.Controls.Add(Me.rdb_Filter_Gruppe1)
        Me.grp_Filter_Sparte_Gruppe.Controls.Add(Me.rdb_Filter_Sparten)
        Me.grp_Filter_Sparte_Gruppe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Filter_Sparte_Gruppe.Location = New System.Drawing.Point(264, 2)
        Me.grp_Filter_Sparte_Gruppe.Name = "grp_Filter_Sparte_Gruppe"
        Me.grp_Filter_Sparte_Gruppe.Size = New System.Drawing.Size(386, 48)
        Me.grp_Filter_Sparte_Gruppe.TabIndex = 49
        Me.grp_Filter_Sparte_Gruppe.TabStop = False
        Me.grp_Filter_Sparte_Gruppe.Text = "Filter:"
        '
        'rdb_Filter_Riegen
        '
        Me.rdb_Filter_Riegen.AutoSize = True
        Me.rdb_Filter_Riegen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Filter_Riegen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Filter_Riegen.Location = New System.Drawing.Point(316, 13)
        Me.rdb_Filter_Riegen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Filter_Riegen.Name = "rdb_Filter_Riegen"
        Me.rdb_Filter_Riegen.Size = New System.Drawing.Size(65, 17)
        Me.rdb_Filter_Riegen.TabIndex = 56
        Me.rdb_Filter_Riegen.Text = "Riegen"
        Me.rdb_Filter_Riegen.UseVisualStyleBackColor = True
        '
        'rdb_Filter_Gruppe2
        '
        Me.rdb_Filter_Gruppe2.AutoSize = True
        Me.rdb_Filter_Gruppe2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Filter_Gruppe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Filter_Gruppe2.Location = New System.Drawing.Point(223, 13)
        Me.rdb_Filter_Gruppe2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Filter_Gruppe2.Name = "rdb_Filter_Gruppe2"
        Me.rdb_Filter_Gruppe2.Size = New System.Drawing.Size(77, 17)
        Me.rdb_Filter_Gruppe2.TabIndex = 55
        Me.rdb_Filter_Gruppe2.Text = "Gruppe 2"
        Me.rdb_Filter_Gruppe2.UseVisualStyleBackColor = True
        '
        'lbl_Mehrfachauswahl_möglich
        '
        Me.lbl_Mehrfachauswahl_möglich.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mehrfachauswahl_möglich.Location = New System.Drawing.Point(21, 30)
        Me.lbl_Mehrfachauswahl_möglich.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Mehrfachauswahl_möglich.Name = "lbl_Mehrfachauswahl_möglich"
        Me.lbl_Mehrfachauswahl_möglich.Size = New System.Drawing.Size(294, 14)
        Me.lbl_Mehrfachauswahl_möglich.TabIndex = 54
        Me.lbl_Mehrfachauswahl_möglich.Text = "Mehrfachauswahl möglich (STRG + Klick)"
        Me.lbl_Mehrfachauswahl_möglich.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rdb_Filter_Gruppe1
        '
        Me.rdb_Filter_Gruppe1.AutoSize = True
        Me.rdb_Filter_Gruppe1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Filter_Gruppe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Filter_Gruppe1.Location = New System.Drawing.Point(128, 13)
        Me.rdb_Filter_Gruppe1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Filter_Gruppe1.Name = "rdb_Filter_Gruppe1"
        Me.rdb_Filter_Gruppe1.Size = New System.Drawing.Size(77, 17)
        Me.rdb_Filter_Gruppe1.TabIndex = 50
        Me.rdb_Filter_Gruppe1.Text = "Gruppe 1"
        Me.rdb_Filter_Gruppe1.UseVisualStyleBackColor = True
        '
        'rdb_Filter_Sparten
        '
        Me.rdb_Filter_Sparten.AutoSize = True
        Me.rdb_Filter_Sparten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Filter_Sparten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Filter_Sparten.Location = New System.Drawing.Point(7, 14)
        Me.rdb_Filter_Sparten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Filter_Sparten.Name = "rdb_Filter_Sparten"
        Me.rdb_Filter_Sparten.Size = New System.Drawing.Size(105, 17)
        Me.rdb_Filter_Sparten.TabIndex = 49
        Me.rdb_Filter_Sparten.Text = "Klasse/Sparte"
        Me.rdb_Filter_Sparten.UseVisualStyleBackColor = True
        '
        'grp_Behinderten
        '
        Me.grp_Behinderten.Controls.Add(Me.rdb_behinderteDS)
        Me.grp_Behinderten.Controls.Add(Me.rdb_nicht_behinderteDS)
        Me.grp_Behinderten.Controls.Add(Me.rdb_alle_DS)
        Me.grp_Behinderten.Location = New System.Drawing.Point(1, 217)
        Me.grp_Behinderten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Behinderten.Name = "grp_Behinderten"
        Me.grp_Behinderten.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Behinderten.Size = New System.Drawing.Size(137, 103)
        Me.grp_Behinderten.TabIndex = 48
        Me.grp_Behinderten.TabStop = False
        '
        'rdb_behinderteDS
        '
        Me.rdb_behinderteDS.AutoSize = True
        Me.rdb_behinderteDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_behinderteDS.Location = New System.Drawing.Point(14, 65)
        Me.rdb_behinderteDS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_behinderteDS.Name = "rdb_behinderteDS"
        Me.rdb_behinderteDS.Size = New System.Drawing.Size(119, 34)
        Me.rdb_behinderteDS.TabIndex = 50
        Me.rdb_behinderteDS.Text = "nur behinderte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Erwerber"
        Me.rdb_behinderteDS.UseVisualStyleBackColor = True
        '
        'rdb_nicht_behinderteDS
        '
        Me.rdb_nicht_behinderteDS.AutoSize = True
        Me.rdb_nicht_behinderteDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_nicht_behinderteDS.Location = New System.Drawing.Point(14, 30)
        Me.rdb_nicht_behinderteDS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_nicht_behinderteDS.Name = "rdb_nicht_behinderteDS"
        Me.rdb_nicht_behinderteDS.Size = New System.Drawing.Size(129, 34)
        Me.rdb_nicht_behinderteDS.TabIndex = 49
        Me.rdb_nicht_behinderteDS.Text = "nicht behinderte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Erwerber"
        Me.rdb_nicht_behinderteDS.UseVisualStyleBackColor = True
        '
        'rdb_alle_DS
        '
        Me.rdb_alle_DS.AutoSize = True
        Me.rdb_alle_DS.Checked = True
        Me.rdb_alle_DS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_alle_DS.Location = New System.Drawing.Point(15, 5)
        Me.rdb_alle_DS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_alle_DS.Name = "rdb_alle_DS"
        Me.rdb_alle_DS.Size = New System.Drawing.Size(111, 19)
        Me.rdb_alle_DS.TabIndex = 48
        Me.rdb_alle_DS.TabStop = True
        Me.rdb_alle_DS.Text = "alle Erwerber"
        Me.rdb_alle_DS.UseVisualStyleBackColor = True
        '
        'DaGr_Anzeige
        '
        Me.DaGr_Anzeige.AllowUserToAddRows = False
        Me.DaGr_Anzeige.AllowUserToDeleteRows = False
        Me.DaGr_Anzeige.AllowUserToResizeColumns = False
        Me.DaGr_Anzeige.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_Anzeige.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DaGr_Anzeige.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Anzeige.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Gesamtzahl, Me.Anzahl, Me.Vereine})
        Me.DaGr_Anzeige.Location = New System.Drawing.Point(264, 84)
        Me.DaGr_Anzeige.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Anzeige.Name = "DaGr_Anzeige"
        Me.DaGr_Anzeige.ReadOnly = True
        Me.DaGr_Anzeige.RowHeadersVisible = False
        Me.DaGr_Anzeige.RowHeadersWidth = 51
        Me.DaGr_Anzeige.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Anzeige.Size = New System.Drawing.Size(70, 546)
        Me.DaGr_Anzeige.TabIndex = 44
        '
        'Gesamtzahl
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gesamtzahl.DefaultCellStyle = DataGridViewCellStyle2
        Me.Gesamtzahl.HeaderText = "Ges."
        Me.Gesamtzahl.MinimumWidth = 6
        Me.Gesamtzahl.Name = "Gesamtzahl"
        Me.Gesamtzahl.ReadOnly = True
        Me.Gesamtzahl.Width = 50
        '
        'Anzahl
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anzahl.DefaultCellStyle = DataGridViewCellStyle3
        Me.Anzahl.HeaderText = "Anzahl"
        Me.Anzahl.MinimumWidth = 6
        Me.Anzahl.Name = "Anzahl"
        Me.Anzahl.ReadOnly = True
        Me.Anzahl.Width = 50
        '
        'Vereine
        '
        Me.Vereine.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vereine.DefaultCellStyle = DataGridViewCellStyle4
        Me.Vereine.HeaderText = "Bezeichnung"
        Me.Vereine.MinimumWidth = 6
        Me.Vereine.Name = "Vereine"
        Me.Vereine.ReadOnly = True
        Me.Vereine.Width = 240
        '
        'grp_AKs
        '
        Me.grp_AKs.BackColor = System.Drawing.Color.SeaShell
        Me.grp_AKs.Controls.Add(Me.chk_AK25)
        Me.grp_AKs.Controls.Add(Me.chk_AK24)
        Me.grp_AKs.Controls.Add(Me.chk_AK23)
        Me.grp_AKs.Controls.Add(Me.lbl_Anzahl)
        Me.grp_AKs.Controls.Add(Me.chk_AK22)
        Me.grp_AKs.Controls.Add(Me.chk_AK21)
        Me.grp_AKs.Controls.Add(Me.chk_AK20)
        Me.grp_AKs.Controls.Add(Me.chk_AK19)
        Me.grp_AKs.Controls.Add(Me.chk_AK18)
        Me.grp_AKs.Controls.Add(Me.chk_AK17)
        Me.grp_AKs.Controls.Add(Me.chk_AK16)
        Me.grp_AKs.Controls.Add(Me.chk_AK15)
        Me.grp_AKs.Controls.Add(Me.chk_AK14)
        Me.grp_AKs.Controls.Add(Me.chk_AK13)
        Me.grp_AKs.Controls.Add(Me.chk_AK12)
        Me.grp_AKs.Controls.Add(Me.chk_AK11)
        Me.grp_AKs.Controls.Add(Me.chk_AK10)
        Me.grp_AKs.Controls.Add(Me.chk_AK9)
        Me.grp_AKs.Controls.Add(Me.chk_AK8)
        Me.grp_AKs.Controls.Add(Me.chk_AK7)
        Me.grp_AKs.Controls.Add(Me.chk_AK6)
        Me.grp_AKs.Controls.Add(Me.chk_AK5)
        Me.grp_AKs.Controls.Add(Me.chk_AK4)
        Me.grp_AKs.Controls.Add(Me.chk_AK3)
        Me.grp_AKs.Controls.Add(Me.chk_AK2)
        Me.grp_AKs.Controls.Add(Me.chk_AK1)
        Me.grp_AKs.Controls.Add(Me.rdb_alleAKs)
        Me.grp_AKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_AKs.Location = New System.Drawing.Point(140, 25)
        Me.grp_AKs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_AKs.Name = "grp_AKs"
        Me.grp_AKs.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_AKs.Size = New System.Drawing.Size(112, 520)
        Me.grp_AKs.TabIndex = 10
        Me.grp_AKs.TabStop = False
        Me.grp_AKs.Text = "       AK`s            "
        '
        'chk_AK25
        '
        Me.chk_AK25.AutoSize = True
        Me.chk_AK25.Location = New System.Drawing.Point(12, 522)
        Me.chk_AK25.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK25.Name = "chk_AK25"
        Me.chk_AK25.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK25.TabIndex = 26
        Me.chk_AK25.Text = "AK 25"
        Me.chk_AK25.UseVisualStyleBackColor = True
        '
        'chk_AK24
        '
        Me.chk_AK24.AutoSize = True
        Me.chk_AK24.Location = New System.Drawing.Point(12, 504)
        Me.chk_AK24.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK24.Name = "chk_AK24"
        Me.chk_AK24.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK24.TabIndex = 25
        Me.chk_AK24.Text = "AK 24"
        Me.chk_AK24.UseVisualStyleBackColor = True
        '
        'chk_AK23
        '
        Me.chk_AK23.AutoSize = True
        Me.chk_AK23.Location = New System.Drawing.Point(12, 481)
        Me.chk_AK23.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK23.Name = "chk_AK23"
        Me.chk_AK23.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK23.TabIndex = 24
        Me.chk_AK23.Text = "AK 23"
        Me.chk_AK23.UseVisualStyleBackColor = True
        '
        'lbl_Anzahl
        '
        Me.lbl_Anzahl.AutoSize = True
        Me.lbl_Anzahl.Location = New System.Drawing.Point(29, 21)
        Me.lbl_Anzahl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Anzahl.Name = "lbl_Anzahl"
        Me.lbl_Anzahl.Size = New System.Drawing.Size(40, 16)
        Me.lbl_Anzahl.TabIndex = 23
        Me.lbl_Anzahl.Text = "0000"
        '
        'chk_AK22
        '
        Me.chk_AK22.AutoSize = True
        Me.chk_AK22.Location = New System.Drawing.Point(12, 460)
        Me.chk_AK22.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK22.Name = "chk_AK22"
        Me.chk_AK22.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK22.TabIndex = 22
        Me.chk_AK22.Text = "AK 22"
        Me.chk_AK22.UseVisualStyleBackColor = True
        '
        'chk_AK21
        '
        Me.chk_AK21.AutoSize = True
        Me.chk_AK21.Location = New System.Drawing.Point(12, 441)
        Me.chk_AK21.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK21.Name = "chk_AK21"
        Me.chk_AK21.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK21.TabIndex = 21
        Me.chk_AK21.Text = "AK 21"
        Me.chk_AK21.UseVisualStyleBackColor = True
        '
        'chk_AK20
        '
        Me.chk_AK20.AutoSize = True
        Me.chk_AK20.Location = New System.Drawing.Point(12, 423)
        Me.chk_AK20.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK20.Name = "chk_AK20"
        Me.chk_AK20.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK20.TabIndex = 20
        Me.chk_AK20.Text = "AK 20"
        Me.chk_AK20.UseVisualStyleBackColor = True
        '
        'chk_AK19
        '
        Me.chk_AK19.AutoSize = True
        Me.chk_AK19.Location = New System.Drawing.Point(12, 405)
        Me.chk_AK19.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK19.Name = "chk_AK19"
        Me.chk_AK19.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK19.TabIndex = 19
        Me.chk_AK19.Text = "AK 19"
        Me.chk_AK19.UseVisualStyleBackColor = True
        '
        'chk_AK18
        '
        Me.chk_AK18.AutoSize = True
        Me.chk_AK18.Location = New System.Drawing.Point(12, 387)
        Me.chk_AK18.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK18.Name = "chk_AK18"
        Me.chk_AK18.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK18.TabIndex = 18
        Me.chk_AK18.Text = "AK 18"
        Me.chk_AK18.UseVisualStyleBackColor = True
        '
        'chk_AK17
        '
        Me.chk_AK17.AutoSize = True
        Me.chk_AK17.Location = New System.Drawing.Point(12, 370)
        Me.chk_AK17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK17.Name = "chk_AK17"
        Me.chk_AK17.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK17.TabIndex = 17
        Me.chk_AK17.Text = "AK 17"
        Me.chk_AK17.UseVisualStyleBackColor = True
        '
        'chk_AK16
        '
        Me.chk_AK16.AutoSize = True
        Me.chk_AK16.Location = New System.Drawing.Point(12, 351)
        Me.chk_AK16.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK16.Name = "chk_AK16"
        Me.chk_AK16.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK16.TabIndex = 16
        Me.chk_AK16.Text = "AK 16"
        Me.chk_AK16.UseVisualStyleBackColor = True
        '
        'chk_AK15
        '
        Me.chk_AK15.AutoSize = True
        Me.chk_AK15.Location = New System.Drawing.Point(12, 333)
        Me.chk_AK15.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK15.Name = "chk_AK15"
        Me.chk_AK15.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK15.TabIndex = 15
        Me.chk_AK15.Text = "AK 15"
        Me.chk_AK15.UseVisualStyleBackColor = True
        '
        'chk_AK14
        '
        Me.chk_AK14.AutoSize = True
        Me.chk_AK14.Location = New System.Drawing.Point(12, 315)
        Me.chk_AK14.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK14.Name = "chk_AK14"
        Me.chk_AK14.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK14.TabIndex = 14
        Me.chk_AK14.Text = "AK 14"
        Me.chk_AK14.UseVisualStyleBackColor = True
        '
        'chk_AK13
        '
        Me.chk_AK13.AutoSize = True
        Me.chk_AK13.Location = New System.Drawing.Point(12, 296)
        Me.chk_AK13.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK13.Name = "chk_AK13"
        Me.chk_AK13.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK13.TabIndex = 13
        Me.chk_AK13.Text = "AK 13"
        Me.chk_AK13.UseVisualStyleBackColor = True
        '
        'chk_AK12
        '
        Me.chk_AK12.AutoSize = True
        Me.chk_AK12.Location = New System.Drawing.Point(12, 278)
        Me.chk_AK12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK12.Name = "chk_AK12"
        Me.chk_AK12.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK12.TabIndex = 12
        Me.chk_AK12.Text = "AK 12"
        Me.chk_AK12.UseVisualStyleBackColor = True
        '
        'chk_AK11
        '
        Me.chk_AK11.AutoSize = True
        Me.chk_AK11.Location = New System.Drawing.Point(12, 258)
        Me.chk_AK11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK11.Name = "chk_AK11"
        Me.chk_AK11.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK11.TabIndex = 11
        Me.chk_AK11.Text = "AK 11"
        Me.chk_AK11.UseVisualStyleBackColor = True
        '
        'chk_AK10
        '
        Me.chk_AK10.AutoSize = True
        Me.chk_AK10.Location = New System.Drawing.Point(12, 239)
        Me.chk_AK10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK10.Name = "chk_AK10"
        Me.chk_AK10.Size = New System.Drawing.Size(66, 20)
        Me.chk_AK10.TabIndex = 10
        Me.chk_AK10.Text = "AK 10"
        Me.chk_AK10.UseVisualStyleBackColor = True
        '
        'chk_AK9
        '
        Me.chk_AK9.AutoSize = True
        Me.chk_AK9.Location = New System.Drawing.Point(12, 221)
        Me.chk_AK9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK9.Name = "chk_AK9"
        Me.chk_AK9.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK9.TabIndex = 9
        Me.chk_AK9.Text = "AK 9"
        Me.chk_AK9.UseVisualStyleBackColor = True
        '
        'chk_AK8
        '
        Me.chk_AK8.AutoSize = True
        Me.chk_AK8.Location = New System.Drawing.Point(12, 203)
        Me.chk_AK8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK8.Name = "chk_AK8"
        Me.chk_AK8.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK8.TabIndex = 8
        Me.chk_AK8.Text = "AK 8"
        Me.chk_AK8.UseVisualStyleBackColor = True
        '
        'chk_AK7
        '
        Me.chk_AK7.AutoSize = True
        Me.chk_AK7.Location = New System.Drawing.Point(12, 184)
        Me.chk_AK7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK7.Name = "chk_AK7"
        Me.chk_AK7.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK7.TabIndex = 7
        Me.chk_AK7.Text = "AK 7"
        Me.chk_AK7.UseVisualStyleBackColor = True
        '
        'chk_AK6
        '
        Me.chk_AK6.AutoSize = True
        Me.chk_AK6.Location = New System.Drawing.Point(12, 166)
        Me.chk_AK6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK6.Name = "chk_AK6"
        Me.chk_AK6.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK6.TabIndex = 6
        Me.chk_AK6.Text = "AK 6"
        Me.chk_AK6.UseVisualStyleBackColor = True
        '
        'chk_AK5
        '
        Me.chk_AK5.AutoSize = True
        Me.chk_AK5.Location = New System.Drawing.Point(12, 147)
        Me.chk_AK5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK5.Name = "chk_AK5"
        Me.chk_AK5.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK5.TabIndex = 5
        Me.chk_AK5.Text = "AK 5"
        Me.chk_AK5.UseVisualStyleBackColor = True
        '
        'chk_AK4
        '
        Me.chk_AK4.AutoSize = True
        Me.chk_AK4.Location = New System.Drawing.Point(12, 129)
        Me.chk_AK4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK4.Name = "chk_AK4"
        Me.chk_AK4.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK4.TabIndex = 4
        Me.chk_AK4.Text = "AK 4"
        Me.chk_AK4.UseVisualStyleBackColor = True
        '
        'chk_AK3
        '
        Me.chk_AK3.AutoSize = True
        Me.chk_AK3.Location = New System.Drawing.Point(12, 111)
        Me.chk_AK3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK3.Name = "chk_AK3"
        Me.chk_AK3.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK3.TabIndex = 3
        Me.chk_AK3.Text = "AK 3"
        Me.chk_AK3.UseVisualStyleBackColor = True
        '
        'chk_AK2
        '
        Me.chk_AK2.AutoSize = True
        Me.chk_AK2.Location = New System.Drawing.Point(12, 92)
        Me.chk_AK2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK2.Name = "chk_AK2"
        Me.chk_AK2.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK2.TabIndex = 2
        Me.chk_AK2.Text = "AK 2"
        Me.chk_AK2.UseVisualStyleBackColor = True
        '
        'chk_AK1
        '
        Me.chk_AK1.AutoSize = True
        Me.chk_AK1.Location = New System.Drawing.Point(12, 75)
        Me.chk_AK1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_AK1.Name = "chk_AK1"
        Me.chk_AK1.Size = New System.Drawing.Size(58, 20)
        Me.chk_AK1.TabIndex = 1
        Me.chk_AK1.Text = "AK 1"
        Me.chk_AK1.UseVisualStyleBackColor = True
        '
        'rdb_alleAKs
        '
        Me.rdb_alleAKs.AutoSize = True
        Me.rdb_alleAKs.Checked = True
        Me.rdb_alleAKs.Location = New System.Drawing.Point(12, 44)
        Me.rdb_alleAKs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_alleAKs.Name = "rdb_alleAKs"
        Me.rdb_alleAKs.Size = New System.Drawing.Size(88, 20)
        Me.rdb_alleAKs.TabIndex = 0
        Me.rdb_alleAKs.TabStop = True
        Me.rdb_alleAKs.Text = "alle AK´s"
        Me.rdb_alleAKs.UseVisualStyleBackColor = True
        '
        'btn_Listenwählen
        '
        Me.btn_Listenwählen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Listenwählen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Listenwählen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Listenwählen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Listenwählen.Image = CType(resources.GetObject("btn_Listenwählen.Image"), System.Drawing.Image)
        Me.btn_Listenwählen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Listenwählen.Location = New System.Drawing.Point(17, 321)
        Me.btn_Listenwählen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Listenwählen.Name = "btn_Listenwählen"
        Me.btn_Listenwählen.Size = New System.Drawing.Size(116, 121)
        Me.btn_Listenwählen.TabIndex = 6
        Me.btn_Listenwählen.Text = "weiter zur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Auswahl oder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Druck von" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Listen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Formulare"
        Me.btn_Listenwählen.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_Listenwählen.UseVisualStyleBackColor = False
        '
        'grp_Filter_Geschlecht
        '
        Me.grp_Filter_Geschlecht.BackColor = System.Drawing.Color.SeaShell
        Me.grp_Filter_Geschlecht.Controls.Add(Me.rdb_GS_M)
        Me.grp_Filter_Geschlecht.Controls.Add(Me.rdb_GS_W)
        Me.grp_Filter_Geschlecht.Controls.Add(Me.rdb_GS_alle)
        Me.grp_Filter_Geschlecht.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Filter_Geschlecht.Location = New System.Drawing.Point(16, 25)
        Me.grp_Filter_Geschlecht.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Filter_Geschlecht.Name = "grp_Filter_Geschlecht"
        Me.grp_Filter_Geschlecht.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Filter_Geschlecht.Size = New System.Drawing.Size(116, 186)
        Me.grp_Filter_Geschlecht.TabIndex = 2
        Me.grp_Filter_Geschlecht.TabStop = False
        Me.grp_Filter_Geschlecht.Text = "Geschlecht"
        '
        'rdb_GS_M
        '
        Me.rdb_GS_M.AutoSize = True
        Me.rdb_GS_M.Image = CType(resources.GetObject("rdb_GS_M.Image"), System.Drawing.Image)
        Me.rdb_GS_M.Location = New System.Drawing.Point(26, 127)
        Me.rdb_GS_M.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_GS_M.Name = "rdb_GS_M"
        Me.rdb_GS_M.Size = New System.Drawing.Size(62, 48)
        Me.rdb_GS_M.TabIndex = 2
        Me.rdb_GS_M.UseVisualStyleBackColor = True
        '
        'rdb_GS_W
        '
        Me.rdb_GS_W.AutoSize = True
        Me.rdb_GS_W.Image = CType(resources.GetObject("rdb_GS_W.Image"), System.Drawing.Image)
        Me.rdb_GS_W.Location = New System.Drawing.Point(26, 70)
        Me.rdb_GS_W.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_GS_W.Name = "rdb_GS_W"
        Me.rdb_GS_W.Size = New System.Drawing.Size(62, 48)
        Me.rdb_GS_W.TabIndex = 1
        Me.rdb_GS_W.UseVisualStyleBackColor = True
        '
        'rdb_GS_alle
        '
        Me.rdb_GS_alle.AutoSize = True
        Me.rdb_GS_alle.Checked = True
        Me.rdb_GS_alle.Image = CType(resources.GetObject("rdb_GS_alle.Image"), System.Drawing.Image)
        Me.rdb_GS_alle.Location = New System.Drawing.Point(26, 23)
        Me.rdb_GS_alle.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_GS_alle.Name = "rdb_GS_alle"
        Me.rdb_GS_alle.Size = New System.Drawing.Size(62, 48)
        Me.rdb_GS_alle.TabIndex = 0
        Me.rdb_GS_alle.TabStop = True
        Me.rdb_GS_alle.UseVisualStyleBackColor = True
        '
        'btn_Filter_schließen
        '
        Me.btn_Filter_schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Filter_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Filter_schließen.Image = CType(resources.GetObject("btn_Filter_schließen.Image"), System.Drawing.Image)
        Me.btn_Filter_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Filter_schließen.Location = New System.Drawing.Point(16, 444)
        Me.btn_Filter_schließen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Filter_schließen.Name = "btn_Filter_schließen"
        Me.btn_Filter_schließen.Size = New System.Drawing.Size(116, 50)
        Me.btn_Filter_schließen.TabIndex = 1
        Me.btn_Filter_schließen.Text = "schließen"
        Me.btn_Filter_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Filter_schließen.UseVisualStyleBackColor = False
        '
        'grp_Serie_Datensatz
        '
        Me.grp_Serie_Datensatz.Controls.Add(Me.rdb_Disziplinen_nächstes_Jahr)
        Me.grp_Serie_Datensatz.Controls.Add(Me.rdb_Disziplinen_akt_Jahr)
        Me.grp_Serie_Datensatz.Location = New System.Drawing.Point(313, 242)
        Me.grp_Serie_Datensatz.Name = "grp_Serie_Datensatz"
        Me.grp_Serie_Datensatz.Size = New System.Drawing.Size(224, 168)
        Me.grp_Serie_Datensatz.TabIndex = 24
        Me.grp_Serie_Datensatz.TabStop = False
        Me.grp_Serie_Datensatz.Text = "Bitte wählen"
        Me.grp_Serie_Datensatz.UseCompatibleTextRendering = True
        '
        'rdb_Disziplinen_nächstes_Jahr
        '
        Me.rdb_Disziplinen_nächstes_Jahr.AutoSize = True
        Me.rdb_Disziplinen_nächstes_Jahr.Location = New System.Drawing.Point(5, 60)
        Me.rdb_Disziplinen_nächstes_Jahr.Name = "rdb_Disziplinen_nächstes_Jahr"
        Me.rdb_Disziplinen_nächstes_Jahr.Size = New System.Drawing.Size(202, 20)
        Me.rdb_Disziplinen_nächstes_Jahr.TabIndex = 25
        Me.rdb_Disziplinen_nächstes_Jahr.Text = "Disziplinen nächstes Jahr"
        Me.rdb_Disziplinen_nächstes_Jahr.UseVisualStyleBackColor = True
        '
        'rdb_Disziplinen_akt_Jahr
        '
        Me.rdb_Disziplinen_akt_Jahr.AutoSize = True
        Me.rdb_Disziplinen_akt_Jahr.Checked = True
        Me.rdb_Disziplinen_akt_Jahr.Location = New System.Drawing.Point(5, 21)
        Me.rdb_Disziplinen_akt_Jahr.Name = "rdb_Disziplinen_akt_Jahr"
        Me.rdb_Disziplinen_akt_Jahr.Size = New System.Drawing.Size(165, 20)
        Me.rdb_Disziplinen_akt_Jahr.TabIndex = 24
        Me.rdb_Disziplinen_akt_Jahr.TabStop = True
        Me.rdb_Disziplinen_akt_Jahr.Text = "Disziplinen akt. Jahr"
        Me.rdb_Disziplinen_akt_Jahr.UseVisualStyleBackColor = True
        '
        'grp_Startlisten
        '
        Me.grp_Startlisten.BackColor = System.Drawing.Color.Beige
        Me.grp_Startlisten.Controls.Add(Me.Label18)
        Me.grp_Startlisten.Controls.Add(Me.lbl_Info_aktivierte_Disziplinen)
        Me.grp_Startlisten.Controls.Add(Me.chk_Analyse_aktive_Disziplinen)
        Me.grp_Startlisten.Controls.Add(Me.lbl_Moment_bitte)
        Me.grp_Startlisten.Controls.Add(Me.chk_Startliste_bei_Druckvorschau_erstellen)
        Me.grp_Startlisten.Controls.Add(Me.lbl_Auswahl)
        Me.grp_Startlisten.Controls.Add(Me.GroupBox6)
        Me.grp_Startlisten.Controls.Add(Me.btn_Hilfe_Startlisten)
        Me.grp_Startlisten.Controls.Add(Me.btn_Startlisten_markieren)
        Me.grp_Startlisten.Controls.Add(Me.chk_Kurzstrecke_Laufen_zweimal)
        Me.grp_Startlisten.Controls.Add(Me.DaGr_Gruppe4)
        Me.grp_Startlisten.Controls.Add(Me.DaGr_Gruppe3)
        Me.grp_Startlisten.Controls.Add(Me.DaGr_Gruppe2)
        Me.grp_Startlisten.Controls.Add(Me.DaGr_Gruppe1)
        Me.grp_Startlisten.Controls.Add(Me.lbl_gewählteDisziplin)
        Me.grp_Startlisten.Controls.Add(Me.btn_Startlisten_Druckvorschau)
        Me.grp_Startlisten.Controls.Add(Me.btn_Startlisten_Drucken)
        Me.grp_Startlisten.Controls.Add(Me.GroupBox1)
        Me.grp_Startlisten.Controls.Add(Me.lbl_SL_drucken_überschrift)
        Me.grp_Startlisten.Controls.Add(Me.btn_Schließen_Startlisten)
        Me.grp_Startlisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Startlisten.Location = New System.Drawing.Point(1275, 22)
        Me.grp_Startlisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Startlisten.Name = "grp_Startlisten"
        Me.grp_Startlisten.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Startlisten.Size = New System.Drawing.Size(263, 24)
        Me.grp_Startlisten.TabIndex = 15
        Me.grp_Startlisten.TabStop = False
        Me.grp_Startlisten.Text = "Startlisten drucken"
        Me.grp_Startlisten.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(630, 0)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(333, 16)
        Me.Label18.TabIndex = 178
        Me.Label18.Text = "Auswahl aktiver SL in ""Programmeinstellungen"""
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_Info_aktivierte_Disziplinen
        '
        Me.lbl_Info_aktivierte_Disziplinen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_aktivierte_Disziplinen.Image = CType(resources.GetObject("lbl_Info_aktivierte_Disziplinen.Image"), System.Drawing.Image)
        Me.lbl_Info_aktivierte_Disziplinen.Location = New System.Drawing.Point(426, 515)
        Me.lbl_Info_aktivierte_Disziplinen.Name = "lbl_Info_aktivierte_Disziplinen"
        Me.lbl_Info_aktivierte_Disziplinen.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_aktivierte_Disziplinen.TabIndex = 177
        '
        'chk_Analyse_aktive_Disziplinen
        '
        Me.chk_Analyse_aktive_Disziplinen.Checked = True
        Me.chk_Analyse_aktive_Disziplinen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Analyse_aktive_Disziplinen.Location = New System.Drawing.Point(234, 514)
        Me.chk_Analyse_aktive_Disziplinen.Name = "chk_Analyse_aktive_Disziplinen"
        Me.chk_Analyse_aktive_Disziplinen.Size = New System.Drawing.Size(191, 37)
        Me.chk_Analyse_aktive_Disziplinen.TabIndex = 42
        Me.chk_Analyse_aktive_Disziplinen.Text = "Nur grün markierte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Disziplinen analysieren"
        Me.chk_Analyse_aktive_Disziplinen.UseVisualStyleBackColor = True
        '
        'lbl_Moment_bitte
        '
        Me.lbl_Moment_bitte.AutoSize = True
        Me.lbl_Moment_bitte.BackColor = System.Drawing.Color.Tomato
        Me.lbl_Moment_bitte.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moment_bitte.Location = New System.Drawing.Point(232, 598)
        Me.lbl_Moment_bitte.Name = "lbl_Moment_bitte"
        Me.lbl_Moment_bitte.Size = New System.Drawing.Size(192, 29)
        Me.lbl_Moment_bitte.TabIndex = 43
        Me.lbl_Moment_bitte.Text = "Moment bitte...."
        Me.lbl_Moment_bitte.Visible = False
        '
        'chk_Startliste_bei_Druckvorschau_erstellen
        '
        Me.chk_Startliste_bei_Druckvorschau_erstellen.Location = New System.Drawing.Point(232, 553)
        Me.chk_Startliste_bei_Druckvorschau_erstellen.Name = "chk_Startliste_bei_Druckvorschau_erstellen"
        Me.chk_Startliste_bei_Druckvorschau_erstellen.Size = New System.Drawing.Size(231, 37)
        Me.chk_Startliste_bei_Druckvorschau_erstellen.TabIndex = 37
        Me.chk_Startliste_bei_Druckvorschau_erstellen.Text = "Startliste auch bereits bei der Druckvorschau erstellen"
        Me.chk_Startliste_bei_Druckvorschau_erstellen.UseVisualStyleBackColor = True
        Me.chk_Startliste_bei_Druckvorschau_erstellen.Visible = False
        '
        'lbl_Auswahl
        '
        Me.lbl_Auswahl.AutoSize = True
        Me.lbl_Auswahl.Location = New System.Drawing.Point(22, 629)
        Me.lbl_Auswahl.Name = "lbl_Auswahl"
        Me.lbl_Auswahl.Size = New System.Drawing.Size(116, 16)
        Me.lbl_Auswahl.TabIndex = 41
        Me.lbl_Auswahl.Text = "alle Datensätze"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rdb_SL_Kopie2)
        Me.GroupBox6.Controls.Add(Me.rdb_SL_Kopie1)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(78, 554)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox6.Size = New System.Drawing.Size(144, 62)
        Me.GroupBox6.TabIndex = 40
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Kopien"
        '
        'rdb_SL_Kopie2
        '
        Me.rdb_SL_Kopie2.AutoSize = True
        Me.rdb_SL_Kopie2.Location = New System.Drawing.Point(69, 25)
        Me.rdb_SL_Kopie2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_SL_Kopie2.Name = "rdb_SL_Kopie2"
        Me.rdb_SL_Kopie2.Size = New System.Drawing.Size(34, 20)
        Me.rdb_SL_Kopie2.TabIndex = 2
        Me.rdb_SL_Kopie2.Text = "2"
        Me.rdb_SL_Kopie2.UseVisualStyleBackColor = True
        '
        'rdb_SL_Kopie1
        '
        Me.rdb_SL_Kopie1.AutoSize = True
        Me.rdb_SL_Kopie1.Checked = True
        Me.rdb_SL_Kopie1.Location = New System.Drawing.Point(4, 25)
        Me.rdb_SL_Kopie1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_SL_Kopie1.Name = "rdb_SL_Kopie1"
        Me.rdb_SL_Kopie1.Size = New System.Drawing.Size(34, 20)
        Me.rdb_SL_Kopie1.TabIndex = 0
        Me.rdb_SL_Kopie1.TabStop = True
        Me.rdb_SL_Kopie1.Text = "1"
        Me.rdb_SL_Kopie1.UseVisualStyleBackColor = True
        '
        'btn_Hilfe_Startlisten
        '
        Me.btn_Hilfe_Startlisten.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_Startlisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_Startlisten.Image = CType(resources.GetObject("btn_Hilfe_Startlisten.Image"), System.Drawing.Image)
        Me.btn_Hilfe_Startlisten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_Startlisten.Location = New System.Drawing.Point(717, 563)
        Me.btn_Hilfe_Startlisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Hilfe_Startlisten.Name = "btn_Hilfe_Startlisten"
        Me.btn_Hilfe_Startlisten.Size = New System.Drawing.Size(142, 63)
        Me.btn_Hilfe_Startlisten.TabIndex = 39
        Me.btn_Hilfe_Startlisten.Text = "Hilfe anzeigen"
        Me.btn_Hilfe_Startlisten.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_Startlisten.UseVisualStyleBackColor = False
        '
        'btn_Startlisten_markieren
        '
        Me.btn_Startlisten_markieren.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startlisten_markieren.Location = New System.Drawing.Point(18, 382)
        Me.btn_Startlisten_markieren.Name = "btn_Startlisten_markieren"
        Me.btn_Startlisten_markieren.Size = New System.Drawing.Size(205, 35)
        Me.btn_Startlisten_markieren.TabIndex = 36
        Me.btn_Startlisten_markieren.Text = "alle zum Druck auswählen"
        Me.btn_Startlisten_markieren.UseVisualStyleBackColor = True
        '
        'chk_Kurzstrecke_Laufen_zweimal
        '
        Me.chk_Kurzstrecke_Laufen_zweimal.AutoSize = True
    End Sub

End Class
