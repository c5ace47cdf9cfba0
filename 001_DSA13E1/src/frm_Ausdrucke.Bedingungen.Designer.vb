Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Ausdrucke))
        Me.btn_Schließen_Auswahllisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Schließen_Auswahllisten.Image = CType(resources.GetObject("btn_Schließen_Auswahllisten.Image"), System.Drawing.Image)
        Me.btn_Schließen_Auswahllisten.Location = New System.Drawing.Point(17, 452)
        Me.btn_Schließen_Auswahllisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Schließen_Auswahllisten.Name = "btn_Schließen_Auswahllisten"
        Me.btn_Schließen_Auswahllisten.Size = New System.Drawing.Size(116, 54)
        Me.btn_Schließen_Auswahllisten.TabIndex = 2
        Me.btn_Schließen_Auswahllisten.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(2, 18)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2})
        Me.ShapeContainer1.Size = New System.Drawing.Size(467, 539)
        Me.ShapeContainer1.TabIndex = 10
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(159, 0)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(137, 686)
        '
        'btn_nurUrkunden
        '
        Me.btn_nurUrkunden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_nurUrkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_nurUrkunden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_nurUrkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_nurUrkunden.Image = CType(resources.GetObject("btn_nurUrkunden.Image"), System.Drawing.Image)
        Me.btn_nurUrkunden.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_nurUrkunden.Location = New System.Drawing.Point(179, 79)
        Me.btn_nurUrkunden.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_nurUrkunden.Name = "btn_nurUrkunden"
        Me.btn_nurUrkunden.Size = New System.Drawing.Size(144, 51)
        Me.btn_nurUrkunden.TabIndex = 9
        Me.btn_nurUrkunden.Text = "Urkunden-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "inhaber mit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schwimmnachweis"
        Me.btn_nurUrkunden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_nurUrkunden.UseVisualStyleBackColor = False
        '
        'btn_ohneUrkunde
        '
        Me.btn_ohneUrkunde.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_ohneUrkunde.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ohneUrkunde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ohneUrkunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ohneUrkunde.Image = CType(resources.GetObject("btn_ohneUrkunde.Image"), System.Drawing.Image)
        Me.btn_ohneUrkunde.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_ohneUrkunde.Location = New System.Drawing.Point(178, 134)
        Me.btn_ohneUrkunde.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_ohneUrkunde.Name = "btn_ohneUrkunde"
        Me.btn_ohneUrkunde.Size = New System.Drawing.Size(144, 43)
        Me.btn_ohneUrkunde.TabIndex = 10
        Me.btn_ohneUrkunde.Text = "ohne" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Urkunde"
        Me.btn_ohneUrkunde.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_ohneUrkunde.UseVisualStyleBackColor = False
        '
        'btn_Startlisten
        '
        Me.btn_Startlisten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Startlisten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startlisten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startlisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startlisten.Image = CType(resources.GetObject("btn_Startlisten.Image"), System.Drawing.Image)
        Me.btn_Startlisten.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Startlisten.Location = New System.Drawing.Point(179, 193)
        Me.btn_Startlisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Startlisten.Name = "btn_Startlisten"
        Me.btn_Startlisten.Size = New System.Drawing.Size(140, 57)
        Me.btn_Startlisten.TabIndex = 11
        Me.btn_Startlisten.Text = "Einzel-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "startlisten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Disziplinen"
        Me.btn_Startlisten.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Startlisten.UseVisualStyleBackColor = False
        '
        'btn_Bestenliste
        '
        Me.btn_Bestenliste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bestenliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bestenliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bestenliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bestenliste.Image = CType(resources.GetObject("btn_Bestenliste.Image"), System.Drawing.Image)
        Me.btn_Bestenliste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Bestenliste.Location = New System.Drawing.Point(179, 379)
        Me.btn_Bestenliste.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bestenliste.Name = "btn_Bestenliste"
        Me.btn_Bestenliste.Size = New System.Drawing.Size(140, 66)
        Me.btn_Bestenliste.TabIndex = 12
        Me.btn_Bestenliste.Text = "Bestenlisten"
        Me.btn_Bestenliste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Bestenliste.UseVisualStyleBackColor = False
        '
        'DaGr_Namen
        '
        Me.DaGr_Namen.AllowUserToAddRows = False
        Me.DaGr_Namen.AllowUserToDeleteRows = False
        Me.DaGr_Namen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Namen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxDS, Me.xNamen, Me.xxStartNR, Me.xxRiege, Me.xxAlter, Me.xxKlassen, Me.xxBehKlasse})
        Me.DaGr_Namen.Location = New System.Drawing.Point(4, 667)
        Me.DaGr_Namen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Namen.Name = "DaGr_Namen"
        Me.DaGr_Namen.ReadOnly = True
        Me.DaGr_Namen.RowHeadersVisible = False
        Me.DaGr_Namen.RowHeadersWidth = 51
        Me.DaGr_Namen.Size = New System.Drawing.Size(321, 166)
        Me.DaGr_Namen.TabIndex = 14
        Me.DaGr_Namen.Visible = False
        '
        'xxDS
        '
        Me.xxDS.HeaderText = "DS"
        Me.xxDS.MinimumWidth = 6
        Me.xxDS.Name = "xxDS"
        Me.xxDS.ReadOnly = True
        Me.xxDS.Width = 40
        '
        'xNamen
        '
        Me.xNamen.HeaderText = "Namen"
        Me.xNamen.MinimumWidth = 6
        Me.xNamen.Name = "xNamen"
        Me.xNamen.ReadOnly = True
        Me.xNamen.Width = 70
        '
        'xxStartNR
        '
        Me.xxStartNR.HeaderText = "StartNr"
        Me.xxStartNR.MinimumWidth = 6
        Me.xxStartNR.Name = "xxStartNR"
        Me.xxStartNR.ReadOnly = True
        Me.xxStartNR.Width = 50
        '
        'xxRiege
        '
        Me.xxRiege.HeaderText = "Riege"
        Me.xxRiege.MinimumWidth = 6
        Me.xxRiege.Name = "xxRiege"
        Me.xxRiege.ReadOnly = True
        Me.xxRiege.Width = 50
        '
        'xxAlter
        '
        Me.xxAlter.HeaderText = "Alter"
        Me.xxAlter.MinimumWidth = 6
        Me.xxAlter.Name = "xxAlter"
        Me.xxAlter.ReadOnly = True
        Me.xxAlter.Width = 50
        '
        'xxKlassen
        '
        Me.xxKlassen.HeaderText = "Klassen "
        Me.xxKlassen.MinimumWidth = 6
        Me.xxKlassen.Name = "xxKlassen"
        Me.xxKlassen.ReadOnly = True
        Me.xxKlassen.Width = 70
        '
        'xxBehKlasse
        '
        Me.xxBehKlasse.HeaderText = "BehKlasse"
        Me.xxBehKlasse.MinimumWidth = 6
        Me.xxBehKlasse.Name = "xxBehKlasse"
        Me.xxBehKlasse.ReadOnly = True
        Me.xxBehKlasse.Width = 50
        '
        'cmd_Hilfe
        '
        Me.cmd_Hilfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_Hilfe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Hilfe.Image = CType(resources.GetObject("cmd_Hilfe.Image"), System.Drawing.Image)
        Me.cmd_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hilfe.Location = New System.Drawing.Point(11, 165)
        Me.cmd_Hilfe.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmd_Hilfe.Name = "cmd_Hilfe"
        Me.cmd_Hilfe.Size = New System.Drawing.Size(151, 64)
        Me.cmd_Hilfe.TabIndex = 18
        Me.cmd_Hilfe.Text = "Hilfe anzeigen"
        Me.cmd_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Hilfe.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(183, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = " Vorfilter für Listen "
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3})
        Me.ShapeContainer2.Size = New System.Drawing.Size(1540, 845)
        Me.ShapeContainer2.TabIndex = 20
        Me.ShapeContainer2.TabStop = False
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BorderColor = System.Drawing.Color.Teal
        Me.RectangleShape4.BorderWidth = 2
        Me.RectangleShape4.Location = New System.Drawing.Point(4, 329)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(162, 327)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BorderColor = System.Drawing.Color.Teal
        Me.RectangleShape3.BorderWidth = 2
        Me.RectangleShape3.Location = New System.Drawing.Point(174, 7)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(152, 178)
        '
        'btn_Laufzettel_Satz_drucken
        '
        Me.btn_Laufzettel_Satz_drucken.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Laufzettel_Satz_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Laufzettel_Satz_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Laufzettel_Satz_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Laufzettel_Satz_drucken.Image = CType(resources.GetObject("btn_Laufzettel_Satz_drucken.Image"), System.Drawing.Image)
        Me.btn_Laufzettel_Satz_drucken.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Laufzettel_Satz_drucken.Location = New System.Drawing.Point(179, 253)
        Me.btn_Laufzettel_Satz_drucken.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Laufzettel_Satz_drucken.Name = "btn_Laufzettel_Satz_drucken"
        Me.btn_Laufzettel_Satz_drucken.Size = New System.Drawing.Size(140, 57)
        Me.btn_Laufzettel_Satz_drucken.TabIndex = 22
        Me.btn_Laufzettel_Satz_drucken.Text = "Blanko" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Laufzettel"
        Me.btn_Laufzettel_Satz_drucken.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Laufzettel_Satz_drucken.UseVisualStyleBackColor = False
        '
        'btn_Sammellaufzettel
        '
        Me.btn_Sammellaufzettel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Sammellaufzettel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Sammellaufzettel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sammellaufzettel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Sammellaufzettel.Image = CType(resources.GetObject("btn_Sammellaufzettel.Image"), System.Drawing.Image)
        Me.btn_Sammellaufzettel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Sammellaufzettel.Location = New System.Drawing.Point(179, 312)
        Me.btn_Sammellaufzettel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Sammellaufzettel.Name = "btn_Sammellaufzettel"
        Me.btn_Sammellaufzettel.Size = New System.Drawing.Size(140, 62)
        Me.btn_Sammellaufzettel.TabIndex = 26
        Me.btn_Sammellaufzettel.Text = "Sammel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Startliste" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Namen"
        Me.btn_Sammellaufzettel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Sammellaufzettel.UseVisualStyleBackColor = False
        '
        'btn_Bericht_Urkunden
        '
        Me.btn_Bericht_Urkunden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bericht_Urkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bericht_Urkunden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bericht_Urkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bericht_Urkunden.Image = CType(resources.GetObject("btn_Bericht_Urkunden.Image"), System.Drawing.Image)
        Me.btn_Bericht_Urkunden.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Bericht_Urkunden.Location = New System.Drawing.Point(15, 335)
        Me.btn_Bericht_Urkunden.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bericht_Urkunden.Name = "btn_Bericht_Urkunden"
        Me.btn_Bericht_Urkunden.Size = New System.Drawing.Size(140, 65)
        Me.btn_Bericht_Urkunden.TabIndex = 27
        Me.btn_Bericht_Urkunden.Text = "Bericht Urkunden"
        Me.btn_Bericht_Urkunden.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Bericht_Urkunden.UseVisualStyleBackColor = False
        '
        'rdb_Familienmitglieder_alle
        '
        Me.rdb_Familienmitglieder_alle.AutoSize = True
        Me.rdb_Familienmitglieder_alle.Checked = True
        Me.rdb_Familienmitglieder_alle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Familienmitglieder_alle.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Familienmitglieder_alle.Location = New System.Drawing.Point(6, 564)
        Me.rdb_Familienmitglieder_alle.Name = "rdb_Familienmitglieder_alle"
        Me.rdb_Familienmitglieder_alle.Size = New System.Drawing.Size(153, 19)
        Me.rdb_Familienmitglieder_alle.TabIndex = 28
        Me.rdb_Familienmitglieder_alle.TabStop = True
        Me.rdb_Familienmitglieder_alle.Text = "alle Familienmitglieder"
        Me.rdb_Familienmitglieder_alle.UseVisualStyleBackColor = True
        '
        'grp_Bedingungen
        '
        Me.grp_Bedingungen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Bedingungen.Controls.Add(Me.btn_BedingungenDrucken_Erw)
        Me.grp_Bedingungen.Controls.Add(Me.btn_BedingungenDrucken_Jugend)
        Me.grp_Bedingungen.Controls.Add(Me.btn_Bedingungen_drucken_schließen)
        Me.grp_Bedingungen.Controls.Add(Me.chk_Druckvorschau)
        Me.grp_Bedingungen.Controls.Add(Me.rdb_Bedingungen_M)
        Me.grp_Bedingungen.Controls.Add(Me.rdb_Bedingungen_W)
        Me.grp_Bedingungen.Controls.Add(Me.Label9)
        Me.grp_Bedingungen.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Bedingungen.Location = New System.Drawing.Point(1278, 92)
        Me.grp_Bedingungen.Name = "grp_Bedingungen"
        Me.grp_Bedingungen.Size = New System.Drawing.Size(212, 38)
        Me.grp_Bedingungen.TabIndex = 31
        Me.grp_Bedingungen.TabStop = False
        Me.grp_Bedingungen.Text = " Bedingungen  drucken"
        Me.grp_Bedingungen.Visible = False
        '
        'btn_BedingungenDrucken_Erw
        '
        Me.btn_BedingungenDrucken_Erw.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_BedingungenDrucken_Erw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BedingungenDrucken_Erw.Enabled = False
        Me.btn_BedingungenDrucken_Erw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BedingungenDrucken_Erw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BedingungenDrucken_Erw.Image = CType(resources.GetObject("btn_BedingungenDrucken_Erw.Image"), System.Drawing.Image)
        Me.btn_BedingungenDrucken_Erw.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_BedingungenDrucken_Erw.Location = New System.Drawing.Point(152, 192)
        Me.btn_BedingungenDrucken_Erw.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_BedingungenDrucken_Erw.Name = "btn_BedingungenDrucken_Erw"
        Me.btn_BedingungenDrucken_Erw.Size = New System.Drawing.Size(108, 57)
        Me.btn_BedingungenDrucken_Erw.TabIndex = 143
        Me.btn_BedingungenDrucken_Erw.TabStop = False
        Me.btn_BedingungenDrucken_Erw.Text = "Erwachsene"
        Me.btn_BedingungenDrucken_Erw.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_BedingungenDrucken_Erw.UseVisualStyleBackColor = False
        '
        'btn_BedingungenDrucken_Jugend
        '
        Me.btn_BedingungenDrucken_Jugend.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_BedingungenDrucken_Jugend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BedingungenDrucken_Jugend.Enabled = False
        Me.btn_BedingungenDrucken_Jugend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BedingungenDrucken_Jugend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BedingungenDrucken_Jugend.Image = CType(resources.GetObject("btn_BedingungenDrucken_Jugend.Image"), System.Drawing.Image)
        Me.btn_BedingungenDrucken_Jugend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_BedingungenDrucken_Jugend.Location = New System.Drawing.Point(36, 192)
        Me.btn_BedingungenDrucken_Jugend.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_BedingungenDrucken_Jugend.Name = "btn_BedingungenDrucken_Jugend"
        Me.btn_BedingungenDrucken_Jugend.Size = New System.Drawing.Size(108, 57)
        Me.btn_BedingungenDrucken_Jugend.TabIndex = 142
        Me.btn_BedingungenDrucken_Jugend.TabStop = False
        Me.btn_BedingungenDrucken_Jugend.Text = "Jugend"
        Me.btn_BedingungenDrucken_Jugend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_BedingungenDrucken_Jugend.UseVisualStyleBackColor = False
        '
        'btn_Bedingungen_drucken_schließen
        '
        Me.btn_Bedingungen_drucken_schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Bedingungen_drucken_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bedingungen_drucken_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bedingungen_drucken_schließen.Image = CType(resources.GetObject("btn_Bedingungen_drucken_schließen.Image"), System.Drawing.Image)
        Me.btn_Bedingungen_drucken_schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Bedingungen_drucken_schließen.Location = New System.Drawing.Point(10, 22)
        Me.btn_Bedingungen_drucken_schließen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bedingungen_drucken_schließen.Name = "btn_Bedingungen_drucken_schließen"
        Me.btn_Bedingungen_drucken_schließen.Size = New System.Drawing.Size(57, 58)
        Me.btn_Bedingungen_drucken_schließen.TabIndex = 137
        Me.btn_Bedingungen_drucken_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Bedingungen_drucken_schließen.UseVisualStyleBackColor = False
        '
        'chk_Druckvorschau
        '
        Me.chk_Druckvorschau.AutoSize = True
        Me.chk_Druckvorschau.Checked = True
        Me.chk_Druckvorschau.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Druckvorschau.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Druckvorschau.Location = New System.Drawing.Point(132, 44)
        Me.chk_Druckvorschau.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chk_Druckvorschau.Name = "chk_Druckvorschau"
        Me.chk_Druckvorschau.Size = New System.Drawing.Size(111, 19)
        Me.chk_Druckvorschau.TabIndex = 51
        Me.chk_Druckvorschau.Text = "Druckvorschau"
        Me.chk_Druckvorschau.UseVisualStyleBackColor = True
        '
        'rdb_Bedingungen_M
        '
        Me.rdb_Bedingungen_M.AutoSize = True
        Me.rdb_Bedingungen_M.Location = New System.Drawing.Point(201, 153)
        Me.rdb_Bedingungen_M.Name = "rdb_Bedingungen_M"
        Me.rdb_Bedingungen_M.Size = New System.Drawing.Size(86, 23)
        Me.rdb_Bedingungen_M.TabIndex = 50
        Me.rdb_Bedingungen_M.TabStop = True
        Me.rdb_Bedingungen_M.Text = "männlich"
        Me.rdb_Bedingungen_M.UseVisualStyleBackColor = True
        '
        'rdb_Bedingungen_W
        '
        Me.rdb_Bedingungen_W.AutoSize = True
        Me.rdb_Bedingungen_W.Location = New System.Drawing.Point(31, 152)
        Me.rdb_Bedingungen_W.Name = "rdb_Bedingungen_W"
        Me.rdb_Bedingungen_W.Size = New System.Drawing.Size(80, 23)
        Me.rdb_Bedingungen_W.TabIndex = 49
        Me.rdb_Bedingungen_W.TabStop = True
        Me.rdb_Bedingungen_W.Text = "weiblich"
        Me.rdb_Bedingungen_W.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 83)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(286, 56)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "es werden auf je einer Seite übersichtlich" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die Bedingungen der Gruppe gedruckt"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 78)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Hinweis:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sie haben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gesperrte Datensätze"
        '
        'lbl_GesperrteDS
        '
        Me.lbl_GesperrteDS.BackColor = System.Drawing.Color.White
        Me.lbl_GesperrteDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_GesperrteDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GesperrteDS.Location = New System.Drawing.Point(50, 38)
        Me.lbl_GesperrteDS.Name = "lbl_GesperrteDS"
        Me.lbl_GesperrteDS.Size = New System.Drawing.Size(48, 24)
        Me.lbl_GesperrteDS.TabIndex = 73
        Me.lbl_GesperrteDS.Text = "0000"
        Me.lbl_GesperrteDS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Bericht_bicolor
        '
        Me.btn_Bericht_bicolor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bericht_bicolor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bericht_bicolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bericht_bicolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bericht_bicolor.Image = CType(resources.GetObject("btn_Bericht_bicolor.Image"), System.Drawing.Image)
        Me.btn_Bericht_bicolor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Bericht_bicolor.Location = New System.Drawing.Point(15, 409)
        Me.btn_Bericht_bicolor.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bericht_bicolor.Name = "btn_Bericht_bicolor"
        Me.btn_Bericht_bicolor.Size = New System.Drawing.Size(140, 77)
        Me.btn_Bericht_bicolor.TabIndex = 76
        Me.btn_Bericht_bicolor.Text = "Bericht Urkunden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bicolor"
        Me.btn_Bericht_bicolor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Bericht_bicolor.UseVisualStyleBackColor = False
        '
        'btn_Bericht_Familien
        '
        Me.btn_Bericht_Familien.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bericht_Familien.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bericht_Familien.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bericht_Familien.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bericht_Familien.Image = CType(resources.GetObject("btn_Bericht_Familien.Image"), System.Drawing.Image)
        Me.btn_Bericht_Familien.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Bericht_Familien.Location = New System.Drawing.Point(15, 496)
        Me.btn_Bericht_Familien.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Bericht_Familien.Name = "btn_Bericht_Familien"
        Me.btn_Bericht_Familien.Size = New System.Drawing.Size(140, 62)
        Me.btn_Bericht_Familien.TabIndex = 77
        Me.btn_Bericht_Familien.Text = "Bericht Familien"
        Me.btn_Bericht_Familien.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Bericht_Familien.UseVisualStyleBackColor = False
        '
        'DaGr_DisziplinDrucken
        '
        Me.DaGr_DisziplinDrucken.AllowUserToAddRows = False
        Me.DaGr_DisziplinDrucken.AllowUserToDeleteRows = False
        Me.DaGr_DisziplinDrucken.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_DisziplinDrucken.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.xWert, Me.xStartNr})
        Me.DaGr_DisziplinDrucken.Location = New System.Drawing.Point(1369, 481)
        Me.DaGr_DisziplinDrucken.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_DisziplinDrucken.Name = "DaGr_DisziplinDrucken"
        Me.DaGr_DisziplinDrucken.ReadOnly = True
        Me.DaGr_DisziplinDrucken.RowHeadersVisible = False
        Me.DaGr_DisziplinDrucken.RowHeadersWidth = 51
        Me.DaGr_DisziplinDrucken.Size = New System.Drawing.Size(169, 88)
        Me.DaGr_DisziplinDrucken.TabIndex = 78
        Me.DaGr_DisziplinDrucken.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.HeaderText = "DS"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 45
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.HeaderText = "Bronze"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 65
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.HeaderText = "Silber"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 57
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.HeaderText = "Gold"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 53
        '
        'xWert
        '
        Me.xWert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xWert.HeaderText = "Wert"
        Me.xWert.MinimumWidth = 6
        Me.xWert.Name = "xWert"
        Me.xWert.ReadOnly = True
        Me.xWert.Width = 55
        '
        'xStartNr
        '
        Me.xStartNr.HeaderText = "StartNr"
        Me.xStartNr.MinimumWidth = 6
        Me.xStartNr.Name = "xStartNr"
        Me.xStartNr.ReadOnly = True
        Me.xStartNr.Width = 125
        '
        'rdb_Familien_mit_Urkunden
        '
        Me.rdb_Familien_mit_Urkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Familien_mit_Urkunden.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Familien_mit_Urkunden.Image = CType(resources.GetObject("rdb_Familien_mit_Urkunden.Image"), System.Drawing.Image)
        Me.rdb_Familien_mit_Urkunden.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdb_Familien_mit_Urkunden.Location = New System.Drawing.Point(6, 624)
        Me.rdb_Familien_mit_Urkunden.Name = "rdb_Familien_mit_Urkunden"
        Me.rdb_Familien_mit_Urkunden.Size = New System.Drawing.Size(149, 27)
        Me.rdb_Familien_mit_Urkunden.TabIndex = 79
        Me.rdb_Familien_mit_Urkunden.Text = "Familien-Urk."
        Me.rdb_Familien_mit_Urkunden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdb_Familien_mit_Urkunden.UseVisualStyleBackColor = True
        '
        'chk_Familienmitglieder_mitUrkunde
        '
        Me.chk_Familienmitglieder_mitUrkunde.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Familienmitglieder_mitUrkunde.Location = New System.Drawing.Point(6, 583)
        Me.chk_Familienmitglieder_mitUrkunde.Name = "chk_Familienmitglieder_mitUrkunde"
        Me.chk_Familienmitglieder_mitUrkunde.Size = New System.Drawing.Size(157, 39)
        Me.chk_Familienmitglieder_mitUrkunde.TabIndex = 80
        Me.chk_Familienmitglieder_mitUrkunde.Text = "nur Familienmitglieder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit Urkunde"
        Me.chk_Familienmitglieder_mitUrkunde.UseVisualStyleBackColor = True
        '
        'grp_Bedingen_Beh
        '
        Me.grp_Bedingen_Beh.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_K)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_J)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_I)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_HIV)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_HIII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_HII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_HI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_GIV)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_GIII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_GII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_GI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_FIII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_FII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_FI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_EII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_EI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_DII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_DI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_CII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_CI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_BII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_K)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_J)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_I)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_HIV)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_HIII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_HII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_HI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_GIV)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_GIII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_GII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_GI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_FIII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_FII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_FI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_EII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_EI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_DII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_DI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_CII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_CI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_BII)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_BI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_BI)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_M_A)
        Me.grp_Bedingen_Beh.Controls.Add(Me.rdb_W_A)
        Me.grp_Bedingen_Beh.Controls.Add(Me.btn_Beh_Erw_drucken)
        Me.grp_Bedingen_Beh.Controls.Add(Me.btn_Beh_Jugend_drucken)
        Me.grp_Bedingen_Beh.Controls.Add(Me.Label12)
        Me.grp_Bedingen_Beh.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Bedingen_Beh.Location = New System.Drawing.Point(1255, 197)
        Me.grp_Bedingen_Beh.Name = "grp_Bedingen_Beh"
        Me.grp_Bedingen_Beh.Size = New System.Drawing.Size(262, 27)
        Me.grp_Bedingen_Beh.TabIndex = 81
        Me.grp_Bedingen_Beh.TabStop = False
        Me.grp_Bedingen_Beh.Text = " Bedingungen  Behinderte drucken"
        Me.grp_Bedingen_Beh.Visible = False
        '
        'rdb_M_K
        '
        Me.rdb_M_K.AutoSize = True
        Me.rdb_M_K.Location = New System.Drawing.Point(314, 318)
        Me.rdb_M_K.Name = "rdb_M_K"
        Me.rdb_M_K.Size = New System.Drawing.Size(39, 23)
        Me.rdb_M_K.TabIndex = 191
        Me.rdb_M_K.TabStop = True
        Me.rdb_M_K.Text = "K"
        Me.rdb_M_K.UseVisualStyleBackColor = True
        '
        'rdb_M_J
        '
        Me.rdb_M_J.AutoSize = True
        Me.rdb_M_J.Location = New System.Drawing.Point(314, 295)
        Me.rdb_M_J.Name = "rdb_M_J"
        Me.rdb_M_J.Size = New System.Drawing.Size(35, 23)
        Me.rdb_M_J.TabIndex = 190
        Me.rdb_M_J.TabStop = True
        Me.rdb_M_J.Text = "J"
        Me.rdb_M_J.UseVisualStyleBackColor = True
        '
        'rdb_M_I
        '
        Me.rdb_M_I.AutoSize = True
        Me.rdb_M_I.Location = New System.Drawing.Point(314, 275)
        Me.rdb_M_I.Name = "rdb_M_I"
        Me.rdb_M_I.Size = New System.Drawing.Size(33, 23)
        Me.rdb_M_I.TabIndex = 189
        Me.rdb_M_I.TabStop = True
        Me.rdb_M_I.Text = "I"
        Me.rdb_M_I.UseVisualStyleBackColor = True
        '
        'rdb_M_HIV
        '
        Me.rdb_M_HIV.AutoSize = True
        Me.rdb_M_HIV.Location = New System.Drawing.Point(314, 252)
        Me.rdb_M_HIV.Name = "rdb_M_HIV"
        Me.rdb_M_HIV.Size = New System.Drawing.Size(60, 23)
        Me.rdb_M_HIV.TabIndex = 188
        Me.rdb_M_HIV.TabStop = True
        Me.rdb_M_HIV.Text = "H IV"
        Me.rdb_M_HIV.UseVisualStyleBackColor = True
        '
        'rdb_M_HIII
        '
        Me.rdb_M_HIII.AutoSize = True
        Me.rdb_M_HIII.Location = New System.Drawing.Point(314, 230)
        Me.rdb_M_HIII.Name = "rdb_M_HIII"
        Me.rdb_M_HIII.Size = New System.Drawing.Size(61, 23)
        Me.rdb_M_HIII.TabIndex = 187
        Me.rdb_M_HIII.TabStop = True
        Me.rdb_M_HIII.Text = "H III"
        Me.rdb_M_HIII.UseVisualStyleBackColor = True
        '
        'rdb_M_HII
        '
        Me.rdb_M_HII.AutoSize = True
        Me.rdb_M_HII.Location = New System.Drawing.Point(314, 207)
        Me.rdb_M_HII.Name = "rdb_M_HII"
        Me.rdb_M_HII.Size = New System.Drawing.Size(55, 23)
        Me.rdb_M_HII.TabIndex = 186
        Me.rdb_M_HII.TabStop = True
        Me.rdb_M_HII.Text = "H II"
        Me.rdb_M_HII.UseVisualStyleBackColor = True
        '
        'rdb_M_HI
        '
        Me.rdb_M_HI.AutoSize = True
        Me.rdb_M_HI.Location = New System.Drawing.Point(314, 187)
        Me.rdb_M_HI.Name = "rdb_M_HI"
        Me.rdb_M_HI.Size = New System.Drawing.Size(49, 23)
        Me.rdb_M_HI.TabIndex = 185
        Me.rdb_M_HI.TabStop = True
        Me.rdb_M_HI.Text = "H I"
        Me.rdb_M_HI.UseVisualStyleBackColor = True
        '
        'rdb_M_GIV
        '
        Me.rdb_M_GIV.AutoSize = True
        Me.rdb_M_GIV.Location = New System.Drawing.Point(313, 166)
        Me.rdb_M_GIV.Name = "rdb_M_GIV"
        Me.rdb_M_GIV.Size = New System.Drawing.Size(60, 23)
        Me.rdb_M_GIV.TabIndex = 184
        Me.rdb_M_GIV.TabStop = True
        Me.rdb_M_GIV.Text = "G IV"
        Me.rdb_M_GIV.UseVisualStyleBackColor = True
        '
        'rdb_M_GIII
        '
        Me.rdb_M_GIII.AutoSize = True
        Me.rdb_M_GIII.Location = New System.Drawing.Point(313, 143)
        Me.rdb_M_GIII.Name = "rdb_M_GIII"
        Me.rdb_M_GIII.Size = New System.Drawing.Size(61, 23)
        Me.rdb_M_GIII.TabIndex = 183
        Me.rdb_M_GIII.TabStop = True
        Me.rdb_M_GIII.Text = "G III"
        Me.rdb_M_GIII.UseVisualStyleBackColor = True
        '
        'rdb_M_GII
        '
        Me.rdb_M_GII.AutoSize = True
        Me.rdb_M_GII.Location = New System.Drawing.Point(313, 123)
        Me.rdb_M_GII.Name = "rdb_M_GII"
        Me.rdb_M_GII.Size = New System.Drawing.Size(55, 23)
        Me.rdb_M_GII.TabIndex = 182
        Me.rdb_M_GII.TabStop = True
        Me.rdb_M_GII.Text = "G II"
        Me.rdb_M_GII.UseVisualStyleBackColor = True
        '
        'rdb_M_GI
        '
        Me.rdb_M_GI.AutoSize = True
        Me.rdb_M_GI.Location = New System.Drawing.Point(313, 100)
        Me.rdb_M_GI.Name = "rdb_M_GI"
        Me.rdb_M_GI.Size = New System.Drawing.Size(49, 23)
        Me.rdb_M_GI.TabIndex = 181
        Me.rdb_M_GI.TabStop = True
        Me.rdb_M_GI.Text = "G I"
        Me.rdb_M_GI.UseVisualStyleBackColor = True
        '
        'rdb_M_FIII
        '
        Me.rdb_M_FIII.AutoSize = True
        Me.rdb_M_FIII.Location = New System.Drawing.Point(232, 341)
        Me.rdb_M_FIII.Name = "rdb_M_FIII"
        Me.rdb_M_FIII.Size = New System.Drawing.Size(57, 23)
        Me.rdb_M_FIII.TabIndex = 180
        Me.rdb_M_FIII.TabStop = True
        Me.rdb_M_FIII.Text = "F III"
        Me.rdb_M_FIII.UseVisualStyleBackColor = True
        '
        'rdb_M_FII
        '
        Me.rdb_M_FII.AutoSize = True
        Me.rdb_M_FII.Location = New System.Drawing.Point(232, 318)
        Me.rdb_M_FII.Name = "rdb_M_FII"
        Me.rdb_M_FII.Size = New System.Drawing.Size(51, 23)
        Me.rdb_M_FII.TabIndex = 179
        Me.rdb_M_FII.TabStop = True
        Me.rdb_M_FII.Text = "F II"
        Me.rdb_M_FII.UseVisualStyleBackColor = True
        '
        'rdb_M_FI
        '
        Me.rdb_M_FI.AutoSize = True
        Me.rdb_M_FI.Location = New System.Drawing.Point(232, 298)
        Me.rdb_M_FI.Name = "rdb_M_FI"
        Me.rdb_M_FI.Size = New System.Drawing.Size(45, 23)
        Me.rdb_M_FI.TabIndex = 178
        Me.rdb_M_FI.TabStop = True
        Me.rdb_M_FI.Text = "F I"
        Me.rdb_M_FI.UseVisualStyleBackColor = True
        '
        'rdb_M_EII
        '
        Me.rdb_M_EII.AutoSize = True
        Me.rdb_M_EII.Location = New System.Drawing.Point(232, 275)
        Me.rdb_M_EII.Name = "rdb_M_EII"
        Me.rdb_M_EII.Size = New System.Drawing.Size(53, 23)
        Me.rdb_M_EII.TabIndex = 177
        Me.rdb_M_EII.TabStop = True
        Me.rdb_M_EII.Text = "E II"
        Me.rdb_M_EII.UseVisualStyleBackColor = True
        '
        'rdb_M_EI
        '
        Me.rdb_M_EI.AutoSize = True
        Me.rdb_M_EI.Location = New System.Drawing.Point(232, 254)
        Me.rdb_M_EI.Name = "rdb_M_EI"
        Me.rdb_M_EI.Size = New System.Drawing.Size(47, 23)
        Me.rdb_M_EI.TabIndex = 176
        Me.rdb_M_EI.TabStop = True
        Me.rdb_M_EI.Text = "E I"
        Me.rdb_M_EI.UseVisualStyleBackColor = True
        '
        'rdb_M_DII
        '
        Me.rdb_M_DII.AutoSize = True
        Me.rdb_M_DII.Location = New System.Drawing.Point(232, 231)
        Me.rdb_M_DII.Name = "rdb_M_DII"
        Me.rdb_M_DII.Size = New System.Drawing.Size(55, 23)
        Me.rdb_M_DII.TabIndex = 175
        Me.rdb_M_DII.TabStop = True
        Me.rdb_M_DII.Text = "D II"
        Me.rdb_M_DII.UseVisualStyleBackColor = True
        '
        'rdb_M_DI
        '
        Me.rdb_M_DI.AutoSize = True
        Me.rdb_M_DI.Location = New System.Drawing.Point(232, 211)
        Me.rdb_M_DI.Name = "rdb_M_DI"
        Me.rdb_M_DI.Size = New System.Drawing.Size(49, 23)
        Me.rdb_M_DI.TabIndex = 174
        Me.rdb_M_DI.TabStop = True
        Me.rdb_M_DI.Text = "D I"
        Me.rdb_M_DI.UseVisualStyleBackColor = True
        '
        'rdb_M_CII
        '
        Me.rdb_M_CII.AutoSize = True
        Me.rdb_M_CII.Location = New System.Drawing.Point(232, 188)
        Me.rdb_M_CII.Name = "rdb_M_CII"
        Me.rdb_M_CII.Size = New System.Drawing.Size(54, 23)
        Me.rdb_M_CII.TabIndex = 173
        Me.rdb_M_CII.TabStop = True
        Me.rdb_M_CII.Text = "C II"
        Me.rdb_M_CII.UseVisualStyleBackColor = True
        '
        'rdb_M_CI
        '
        Me.rdb_M_CI.AutoSize = True
        Me.rdb_M_CI.Location = New System.Drawing.Point(232, 166)
        Me.rdb_M_CI.Name = "rdb_M_CI"
        Me.rdb_M_CI.Size = New System.Drawing.Size(48, 23)
        Me.rdb_M_CI.TabIndex = 172
        Me.rdb_M_CI.TabStop = True
        Me.rdb_M_CI.Text = "C I"
        Me.rdb_M_CI.UseVisualStyleBackColor = True
        '
        'rdb_M_BII
        '
        Me.rdb_M_BII.AutoSize = True
        Me.rdb_M_BII.Location = New System.Drawing.Point(232, 143)
        Me.rdb_M_BII.Name = "rdb_M_BII"
        Me.rdb_M_BII.Size = New System.Drawing.Size(54, 23)
        Me.rdb_M_BII.TabIndex = 171
        Me.rdb_M_BII.TabStop = True
        Me.rdb_M_BII.Text = "B II"
        Me.rdb_M_BII.UseVisualStyleBackColor = True
        '
        'rdb_W_K
        '
        Me.rdb_W_K.AutoSize = True
        Me.rdb_W_K.Location = New System.Drawing.Point(115, 315)
        Me.rdb_W_K.Name = "rdb_W_K"
        Me.rdb_W_K.Size = New System.Drawing.Size(39, 23)
        Me.rdb_W_K.TabIndex = 170
        Me.rdb_W_K.TabStop = True
        Me.rdb_W_K.Text = "K"
        Me.rdb_W_K.UseVisualStyleBackColor = True
        '
        'rdb_W_J
        '
        Me.rdb_W_J.AutoSize = True
        Me.rdb_W_J.Location = New System.Drawing.Point(115, 292)
        Me.rdb_W_J.Name = "rdb_W_J"
        Me.rdb_W_J.Size = New System.Drawing.Size(35, 23)
        Me.rdb_W_J.TabIndex = 169
        Me.rdb_W_J.TabStop = True
        Me.rdb_W_J.Text = "J"
        Me.rdb_W_J.UseVisualStyleBackColor = True
        '
        'rdb_W_I
        '
        Me.rdb_W_I.AutoSize = True
        Me.rdb_W_I.Location = New System.Drawing.Point(115, 272)
        Me.rdb_W_I.Name = "rdb_W_I"
        Me.rdb_W_I.Size = New System.Drawing.Size(33, 23)
        Me.rdb_W_I.TabIndex = 168
        Me.rdb_W_I.TabStop = True
        Me.rdb_W_I.Text = "I"
        Me.rdb_W_I.UseVisualStyleBackColor = True
        '
        'rdb_W_HIV
        '
        Me.rdb_W_HIV.AutoSize = True
        Me.rdb_W_HIV.Location = New System.Drawing.Point(115, 249)
        Me.rdb_W_HIV.Name = "rdb_W_HIV"
        Me.rdb_W_HIV.Size = New System.Drawing.Size(60, 23)
        Me.rdb_W_HIV.TabIndex = 167
        Me.rdb_W_HIV.TabStop = True
        Me.rdb_W_HIV.Text = "H IV"
        Me.rdb_W_HIV.UseVisualStyleBackColor = True
        '
        'rdb_W_HIII
        '
        Me.rdb_W_HIII.AutoSize = True
        Me.rdb_W_HIII.Location = New System.Drawing.Point(115, 227)
        Me.rdb_W_HIII.Name = "rdb_W_HIII"
        Me.rdb_W_HIII.Size = New System.Drawing.Size(61, 23)
        Me.rdb_W_HIII.TabIndex = 166
        Me.rdb_W_HIII.TabStop = True
        Me.rdb_W_HIII.Text = "H III"
        Me.rdb_W_HIII.UseVisualStyleBackColor = True
        '
        'rdb_W_HII
        '
        Me.rdb_W_HII.AutoSize = True
        Me.rdb_W_HII.Location = New System.Drawing.Point(115, 204)
        Me.rdb_W_HII.Name = "rdb_W_HII"
        Me.rdb_W_HII.Size = New System.Drawing.Size(55, 23)
        Me.rdb_W_HII.TabIndex = 165
        Me.rdb_W_HII.TabStop = True
        Me.rdb_W_HII.Text = "H II"
        Me.rdb_W_HII.UseVisualStyleBackColor = True
        '
        'rdb_W_HI
        '
        Me.rdb_W_HI.AutoSize = True
        Me.rdb_W_HI.Location = New System.Drawing.Point(115, 184)
        Me.rdb_W_HI.Name = "rdb_W_HI"
        Me.rdb_W_HI.Size = New System.Drawing.Size(49, 23)
        Me.rdb_W_HI.TabIndex = 164
        Me.rdb_W_HI.TabStop = True
        Me.rdb_W_HI.Text = "H I"
        Me.rdb_W_HI.UseVisualStyleBackColor = True
        '
        'rdb_W_GIV
        '
        Me.rdb_W_GIV.AutoSize = True
        Me.rdb_W_GIV.Location = New System.Drawing.Point(114, 163)
        Me.rdb_W_GIV.Name = "rdb_W_GIV"
        Me.rdb_W_GIV.Size = New System.Drawing.Size(60, 23)
        Me.rdb_W_GIV.TabIndex = 163
        Me.rdb_W_GIV.TabStop = True
        Me.rdb_W_GIV.Text = "G IV"
        Me.rdb_W_GIV.UseVisualStyleBackColor = True
        '
        'rdb_W_GIII
        '
        Me.rdb_W_GIII.AutoSize = True
        Me.rdb_W_GIII.Location = New System.Drawing.Point(114, 140)
        Me.rdb_W_GIII.Name = "rdb_W_GIII"
        Me.rdb_W_GIII.Size = New System.Drawing.Size(61, 23)
        Me.rdb_W_GIII.TabIndex = 162
        Me.rdb_W_GIII.TabStop = True
        Me.rdb_W_GIII.Text = "G III"
        Me.rdb_W_GIII.UseVisualStyleBackColor = True
        '
        'rdb_W_GII
        '
        Me.rdb_W_GII.AutoSize = True
        Me.rdb_W_GII.Location = New System.Drawing.Point(114, 120)
        Me.rdb_W_GII.Name = "rdb_W_GII"
        Me.rdb_W_GII.Size = New System.Drawing.Size(55, 23)
        Me.rdb_W_GII.TabIndex = 161
        Me.rdb_W_GII.TabStop = True
        Me.rdb_W_GII.Text = "G II"
        Me.rdb_W_GII.UseVisualStyleBackColor = True
        '
        'rdb_W_GI
        '
        Me.rdb_W_GI.AutoSize = True
        Me.rdb_W_GI.Location = New System.Drawing.Point(114, 97)
        Me.rdb_W_GI.Name = "rdb_W_GI"
        Me.rdb_W_GI.Size = New System.Drawing.Size(49, 23)
        Me.rdb_W_GI.TabIndex = 160
        Me.rdb_W_GI.TabStop = True
        Me.rdb_W_GI.Text = "G I"
        Me.rdb_W_GI.UseVisualStyleBackColor = True
        '
        'rdb_W_FIII
        '
        Me.rdb_W_FIII.AutoSize = True
        Me.rdb_W_FIII.Location = New System.Drawing.Point(33, 338)
        Me.rdb_W_FIII.Name = "rdb_W_FIII"
        Me.rdb_W_FIII.Size = New System.Drawing.Size(57, 23)
        Me.rdb_W_FIII.TabIndex = 159
        Me.rdb_W_FIII.TabStop = True
        Me.rdb_W_FIII.Text = "F III"
        Me.rdb_W_FIII.UseVisualStyleBackColor = True
        '
        'rdb_W_FII
        '
        Me.rdb_W_FII.AutoSize = True
        Me.rdb_W_FII.Location = New System.Drawing.Point(33, 315)
        Me.rdb_W_FII.Name = "rdb_W_FII"
        Me.rdb_W_FII.Size = New System.Drawing.Size(51, 23)
        Me.rdb_W_FII.TabIndex = 158
        Me.rdb_W_FII.TabStop = True
        Me.rdb_W_FII.Text = "F II"
        Me.rdb_W_FII.UseVisualStyleBackColor = True
        '
        'rdb_W_FI
        '
        Me.rdb_W_FI.AutoSize = True
        Me.rdb_W_FI.Location = New System.Drawing.Point(33, 295)
        Me.rdb_W_FI.Name = "rdb_W_FI"
        Me.rdb_W_FI.Size = New System.Drawing.Size(45, 23)
        Me.rdb_W_FI.TabIndex = 157
        Me.rdb_W_FI.TabStop = True
        Me.rdb_W_FI.Text = "F I"
        Me.rdb_W_FI.UseVisualStyleBackColor = True
        '
        'rdb_W_EII
        '
        Me.rdb_W_EII.AutoSize = True
        Me.rdb_W_EII.Location = New System.Drawing.Point(33, 272)
        Me.rdb_W_EII.Name = "rdb_W_EII"
        Me.rdb_W_EII.Size = New System.Drawing.Size(53, 23)
        Me.rdb_W_EII.TabIndex = 156
        Me.rdb_W_EII.TabStop = True
        Me.rdb_W_EII.Text = "E II"
        Me.rdb_W_EII.UseVisualStyleBackColor = True
        '
        'rdb_W_EI
        '
        Me.rdb_W_EI.AutoSize = True
        Me.rdb_W_EI.Location = New System.Drawing.Point(33, 251)
        Me.rdb_W_EI.Name = "rdb_W_EI"
        Me.rdb_W_EI.Size = New System.Drawing.Size(47, 23)
        Me.rdb_W_EI.TabIndex = 155
        Me.rdb_W_EI.TabStop = True
        Me.rdb_W_EI.Text = "E I"
        Me.rdb_W_EI.UseVisualStyleBackColor = True
        '
        'rdb_W_DII
        '
        Me.rdb_W_DII.AutoSize = True
        Me.rdb_W_DII.Location = New System.Drawing.Point(33, 228)
        Me.rdb_W_DII.Name = "rdb_W_DII"
        Me.rdb_W_DII.Size = New System.Drawing.Size(55, 23)
        Me.rdb_W_DII.TabIndex = 154
        Me.rdb_W_DII.TabStop = True
        Me.rdb_W_DII.Text = "D II"
        Me.rdb_W_DII.UseVisualStyleBackColor = True
        '
        'rdb_W_DI
        '
        Me.rdb_W_DI.AutoSize = True
        Me.rdb_W_DI.Location = New System.Drawing.Point(33, 208)
        Me.rdb_W_DI.Name = "rdb_W_DI"
        Me.rdb_W_DI.Size = New System.Drawing.Size(49, 23)
        Me.rdb_W_DI.TabIndex = 153
        Me.rdb_W_DI.TabStop = True
        Me.rdb_W_DI.Text = "D I"
        Me.rdb_W_DI.UseVisualStyleBackColor = True
        '
        'rdb_W_CII
        '
        Me.rdb_W_CII.AutoSize = True
        Me.rdb_W_CII.Location = New System.Drawing.Point(33, 185)
        Me.rdb_W_CII.Name = "rdb_W_CII"
        Me.rdb_W_CII.Size = New System.Drawing.Size(54, 23)
        Me.rdb_W_CII.TabIndex = 152
        Me.rdb_W_CII.TabStop = True
        Me.rdb_W_CII.Text = "C II"
        Me.rdb_W_CII.UseVisualStyleBackColor = True
        '
        'rdb_W_CI
        '
        Me.rdb_W_CI.AutoSize = True
        Me.rdb_W_CI.Location = New System.Drawing.Point(33, 163)
        Me.rdb_W_CI.Name = "rdb_W_CI"
        Me.rdb_W_CI.Size = New System.Drawing.Size(48, 23)
        Me.rdb_W_CI.TabIndex = 151
        Me.rdb_W_CI.TabStop = True
        Me.rdb_W_CI.Text = "C I"
        Me.rdb_W_CI.UseVisualStyleBackColor = True
        '
        'rdb_W_BII
        '
        Me.rdb_W_BII.AutoSize = True
        Me.rdb_W_BII.Location = New System.Drawing.Point(33, 140)
        Me.rdb_W_BII.Name = "rdb_W_BII"
        Me.rdb_W_BII.Size = New System.Drawing.Size(54, 23)
        Me.rdb_W_BII.TabIndex = 150
        Me.rdb_W_BII.TabStop = True
        Me.rdb_W_BII.Text = "B II"
        Me.rdb_W_BII.UseVisualStyleBackColor = True
        '
        'rdb_M_BI
        '
        Me.rdb_M_BI.AutoSize = True
        Me.rdb_M_BI.Location = New System.Drawing.Point(232, 120)
        Me.rdb_M_BI.Name = "rdb_M_BI"
        Me.rdb_M_BI.Size = New System.Drawing.Size(48, 23)
        Me.rdb_M_BI.TabIndex = 149
        Me.rdb_M_BI.TabStop = True
        Me.rdb_M_BI.Text = "B I"
        Me.rdb_M_BI.UseVisualStyleBackColor = True
        '
        'rdb_W_BI
        '
        Me.rdb_W_BI.AutoSize = True
        Me.rdb_W_BI.Location = New System.Drawing.Point(33, 120)
        Me.rdb_W_BI.Name = "rdb_W_BI"
        Me.rdb_W_BI.Size = New System.Drawing.Size(48, 23)
        Me.rdb_W_BI.TabIndex = 148
        Me.rdb_W_BI.TabStop = True
        Me.rdb_W_BI.Text = "B I"
        Me.rdb_W_BI.UseVisualStyleBackColor = True
        '
        'rdb_M_A
        '
        Me.rdb_M_A.AutoSize = True
        Me.rdb_M_A.Location = New System.Drawing.Point(232, 97)
        Me.rdb_M_A.Name = "rdb_M_A"
        Me.rdb_M_A.Size = New System.Drawing.Size(38, 23)
        Me.rdb_M_A.TabIndex = 147
        Me.rdb_M_A.TabStop = True
        Me.rdb_M_A.Text = "A"
        Me.rdb_M_A.UseVisualStyleBackColor = True
        '
        'rdb_W_A
        '
        Me.rdb_W_A.AutoSize = True
        Me.rdb_W_A.Location = New System.Drawing.Point(33, 97)
        Me.rdb_W_A.Name = "rdb_W_A"
        Me.rdb_W_A.Size = New System.Drawing.Size(38, 23)
        Me.rdb_W_A.TabIndex = 146
        Me.rdb_W_A.TabStop = True
        Me.rdb_W_A.Text = "A"
        Me.rdb_W_A.UseVisualStyleBackColor = True
        '
        'btn_Beh_Erw_drucken
        '
        Me.btn_Beh_Erw_drucken.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Beh_Erw_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Beh_Erw_drucken.Enabled = False
        Me.btn_Beh_Erw_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Beh_Erw_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Beh_Erw_drucken.Image = CType(resources.GetObject("btn_Beh_Erw_drucken.Image"), System.Drawing.Image)
        Me.btn_Beh_Erw_drucken.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Beh_Erw_drucken.Location = New System.Drawing.Point(215, 411)
        Me.btn_Beh_Erw_drucken.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Beh_Erw_drucken.Name = "btn_Beh_Erw_drucken"
        Me.btn_Beh_Erw_drucken.Size = New System.Drawing.Size(108, 57)
        Me.btn_Beh_Erw_drucken.TabIndex = 143
        Me.btn_Beh_Erw_drucken.TabStop = False
        Me.btn_Beh_Erw_drucken.Text = "Erwachsene"
        Me.btn_Beh_Erw_drucken.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Beh_Erw_drucken.UseVisualStyleBackColor = False
        '
        'btn_Beh_Jugend_drucken
        '
        Me.btn_Beh_Jugend_drucken.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Beh_Jugend_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Beh_Jugend_drucken.Enabled = False
        Me.btn_Beh_Jugend_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Beh_Jugend_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Beh_Jugend_drucken.Image = CType(resources.GetObject("btn_Beh_Jugend_drucken.Image"), System.Drawing.Image)
        Me.btn_Beh_Jugend_drucken.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Beh_Jugend_drucken.Location = New System.Drawing.Point(99, 411)
        Me.btn_Beh_Jugend_drucken.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_Beh_Jugend_drucken.Name = "btn_Beh_Jugend_drucken"
        Me.btn_Beh_Jugend_drucken.Size = New System.Drawing.Size(108, 57)
        Me.btn_Beh_Jugend_drucken.TabIndex = 142
        Me.btn_Beh_Jugend_drucken.TabStop = False
        Me.btn_Beh_Jugend_drucken.Text = "Jugend"
        Me.btn_Beh_Jugend_drucken.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Beh_Jugend_drucken.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 28)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(392, 67)
        Me.Label12.TabIndex = 48
    End Sub

End Class
