Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Me.grp_Brief.Controls.Add(Me.btn_Serienbrief_stoppen)
        Me.grp_Brief.Controls.Add(Me.lbl_Brief_in_Druck)
        Me.grp_Brief.Controls.Add(Me.btn_Brief_Unterschrift_Reset)
        Me.grp_Brief.Controls.Add(Me.grp_Brief_Unterschrift)
        Me.grp_Brief.Controls.Add(Me.lbl_Brief_Ansprechpartner)
        Me.grp_Brief.Controls.Add(Me.btn_Brief_unterschrift)
        Me.grp_Brief.Controls.Add(Me.GroupBox5)
        Me.grp_Brief.Controls.Add(Me.Label71)
        Me.grp_Brief.Controls.Add(Me.Label70)
        Me.grp_Brief.Controls.Add(Me.Label69)
        Me.grp_Brief.Controls.Add(Me.Label68)
        Me.grp_Brief.Controls.Add(Me.rdb_rechnung)
        Me.grp_Brief.Controls.Add(Me.btn_Brief_schließen)
        Me.grp_Brief.Controls.Add(Me.tb_Brief_Rechnung)
        Me.grp_Brief.Controls.Add(Me.GroupBox4)
        Me.grp_Brief.Controls.Add(Me.btn_Hilfe_Brief)
        Me.grp_Brief.Controls.Add(Me.tb_Brief_text2)
        Me.grp_Brief.Controls.Add(Me.Label44)
        Me.grp_Brief.Controls.Add(Me.tb_Brief_Text1)
        Me.grp_Brief.Controls.Add(Me.btn_Brief_drucken)
        Me.grp_Brief.Controls.Add(Me.btn_Serienbrief_drucken)
        Me.grp_Brief.Location = New System.Drawing.Point(1314, 162)
        Me.grp_Brief.Name = "grp_Brief"
        Me.grp_Brief.Size = New System.Drawing.Size(179, 32)
        Me.grp_Brief.TabIndex = 28
        Me.grp_Brief.TabStop = False
        Me.grp_Brief.Text = "Brief konfigurieren"
        Me.grp_Brief.Visible = False
        '
        'btn_Reset_Serienbrief
        '
        Me.btn_Reset_Serienbrief.BackColor = System.Drawing.Color.Gold
        Me.btn_Reset_Serienbrief.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Reset_Serienbrief.Location = New System.Drawing.Point(739, 27)
        Me.btn_Reset_Serienbrief.Name = "btn_Reset_Serienbrief"
        Me.btn_Reset_Serienbrief.Size = New System.Drawing.Size(125, 45)
        Me.btn_Reset_Serienbrief.TabIndex = 158
        Me.btn_Reset_Serienbrief.Text = "Reset Tabelle"
        Me.btn_Reset_Serienbrief.UseVisualStyleBackColor = False
        '
        'lbl_Anzahl_Serienbrief
        '
        Me.lbl_Anzahl_Serienbrief.AutoSize = True
        Me.lbl_Anzahl_Serienbrief.Location = New System.Drawing.Point(695, 2)
        Me.lbl_Anzahl_Serienbrief.Name = "lbl_Anzahl_Serienbrief"
        Me.lbl_Anzahl_Serienbrief.Size = New System.Drawing.Size(121, 16)
        Me.lbl_Anzahl_Serienbrief.TabIndex = 157
        Me.lbl_Anzahl_Serienbrief.Text = "Adressen gewählt"
        Me.lbl_Anzahl_Serienbrief.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Brief_text2
        '
        Me.chk_Brief_text2.AutoSize = True
        Me.chk_Brief_text2.Location = New System.Drawing.Point(229, 267)
        Me.chk_Brief_text2.Name = "chk_Brief_text2"
        Me.chk_Brief_text2.Size = New System.Drawing.Size(143, 20)
        Me.chk_Brief_text2.TabIndex = 156
        Me.chk_Brief_text2.Text = "mit Textbaustein 2"
        Me.chk_Brief_text2.UseVisualStyleBackColor = True
        '
        'chk_Brief_text1
        '
        Me.chk_Brief_text1.AutoSize = True
        Me.chk_Brief_text1.Location = New System.Drawing.Point(229, 62)
        Me.chk_Brief_text1.Name = "chk_Brief_text1"
        Me.chk_Brief_text1.Size = New System.Drawing.Size(143, 20)
        Me.chk_Brief_text1.TabIndex = 155
        Me.chk_Brief_text1.Text = "mit Textbaustein 1"
        Me.chk_Brief_text1.UseVisualStyleBackColor = True
        '
        'btn_Serienbrief_stoppen
        '
        Me.btn_Serienbrief_stoppen.BackColor = System.Drawing.Color.Gold
        Me.btn_Serienbrief_stoppen.Image = My.Resources.Resources.Serienbrief
        Me.btn_Serienbrief_stoppen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Serienbrief_stoppen.Location = New System.Drawing.Point(67, 111)
        Me.btn_Serienbrief_stoppen.Name = "btn_Serienbrief_stoppen"
        Me.btn_Serienbrief_stoppen.Size = New System.Drawing.Size(125, 45)
        Me.btn_Serienbrief_stoppen.TabIndex = 152
        Me.btn_Serienbrief_stoppen.Text = "Serienbrief stoppen"
        Me.btn_Serienbrief_stoppen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Serienbrief_stoppen.UseVisualStyleBackColor = False
        Me.btn_Serienbrief_stoppen.Visible = False
        '
        'lbl_Brief_in_Druck
        '
        Me.lbl_Brief_in_Druck.AutoSize = True
        Me.lbl_Brief_in_Druck.Location = New System.Drawing.Point(299, 644)
        Me.lbl_Brief_in_Druck.Name = "lbl_Brief_in_Druck"
        Me.lbl_Brief_in_Druck.Size = New System.Drawing.Size(105, 16)
        Me.lbl_Brief_in_Druck.TabIndex = 150
        Me.lbl_Brief_in_Druck.Text = "Gedruckt wird: "
        Me.lbl_Brief_in_Druck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Brief_in_Druck.Visible = False
        '
        'btn_Brief_Unterschrift_Reset
        '
        Me.btn_Brief_Unterschrift_Reset.BackColor = System.Drawing.Color.LightCoral
        Me.btn_Brief_Unterschrift_Reset.Location = New System.Drawing.Point(189, 476)
        Me.btn_Brief_Unterschrift_Reset.Name = "btn_Brief_Unterschrift_Reset"
        Me.btn_Brief_Unterschrift_Reset.Size = New System.Drawing.Size(89, 41)
        Me.btn_Brief_Unterschrift_Reset.TabIndex = 148
        Me.btn_Brief_Unterschrift_Reset.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Unterschrift"
        Me.btn_Brief_Unterschrift_Reset.UseVisualStyleBackColor = False
        '
        'grp_Brief_Unterschrift
        '
        Me.grp_Brief_Unterschrift.Controls.Add(Me.chk_Brief_Unterschrift_nutzen)
        Me.grp_Brief_Unterschrift.Controls.Add(Me.picBox_Prüfer_Unterschrift)
        Me.grp_Brief_Unterschrift.Location = New System.Drawing.Point(13, 558)
        Me.grp_Brief_Unterschrift.Name = "grp_Brief_Unterschrift"
        Me.grp_Brief_Unterschrift.Size = New System.Drawing.Size(196, 113)
        Me.grp_Brief_Unterschrift.TabIndex = 147
        Me.grp_Brief_Unterschrift.TabStop = False
        '
        'chk_Brief_Unterschrift_nutzen
        '
        Me.chk_Brief_Unterschrift_nutzen.Location = New System.Drawing.Point(12, 17)
        Me.chk_Brief_Unterschrift_nutzen.Name = "chk_Brief_Unterschrift_nutzen"
        Me.chk_Brief_Unterschrift_nutzen.Size = New System.Drawing.Size(147, 38)
        Me.chk_Brief_Unterschrift_nutzen.TabIndex = 148
        Me.chk_Brief_Unterschrift_nutzen.Text = "gescannte Unterschrift nutzen"
        Me.chk_Brief_Unterschrift_nutzen.UseVisualStyleBackColor = True
        '
        'picBox_Prüfer_Unterschrift
        '
        Me.picBox_Prüfer_Unterschrift.BackColor = System.Drawing.Color.PaleTurquoise
        Me.picBox_Prüfer_Unterschrift.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picBox_Prüfer_Unterschrift.Image = My.Resources.Resources.Unterschrift_default
        Me.picBox_Prüfer_Unterschrift.Location = New System.Drawing.Point(3, 55)
        Me.picBox_Prüfer_Unterschrift.Margin = New System.Windows.Forms.Padding(4)
        Me.picBox_Prüfer_Unterschrift.Name = "picBox_Prüfer_Unterschrift"
        Me.picBox_Prüfer_Unterschrift.Size = New System.Drawing.Size(187, 48)
        Me.picBox_Prüfer_Unterschrift.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBox_Prüfer_Unterschrift.TabIndex = 147
        Me.picBox_Prüfer_Unterschrift.TabStop = False
        '
        'lbl_Brief_Ansprechpartner
        '
        Me.lbl_Brief_Ansprechpartner.AutoSize = True
        Me.lbl_Brief_Ansprechpartner.Location = New System.Drawing.Point(6, 529)
        Me.lbl_Brief_Ansprechpartner.Name = "lbl_Brief_Ansprechpartner"
        Me.lbl_Brief_Ansprechpartner.Size = New System.Drawing.Size(113, 16)
        Me.lbl_Brief_Ansprechpartner.TabIndex = 145
        Me.lbl_Brief_Ansprechpartner.Text = "Es unterschreibt:"
        '
        'btn_Brief_unterschrift
        '
        Me.btn_Brief_unterschrift.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Brief_unterschrift.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Brief_unterschrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Brief_unterschrift.Image = My.Resources.Resources.prüfer48
        Me.btn_Brief_unterschrift.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Brief_unterschrift.Location = New System.Drawing.Point(10, 418)
        Me.btn_Brief_unterschrift.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Brief_unterschrift.Name = "btn_Brief_unterschrift"
        Me.btn_Brief_unterschrift.Size = New System.Drawing.Size(173, 100)
        Me.btn_Brief_unterschrift.TabIndex = 143
        Me.btn_Brief_unterschrift.Text = "Aus der" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """Prüferverwaltung""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ansprechpartner" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wählen"
        Me.btn_Brief_unterschrift.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Brief_unterschrift.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chk_Brief_mit_Infozeile)
        Me.GroupBox5.Controls.Add(Me.chk_Brief_mit_Konto)
        Me.GroupBox5.Controls.Add(Me.chk_Brief_fehlende_Disziplinen)
        Me.GroupBox5.Controls.Add(Me.rdb_Brief_Rechnung)
        Me.GroupBox5.Controls.Add(Me.rdb_Brief)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 259)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(187, 143)
        Me.GroupBox5.TabIndex = 142
        Me.GroupBox5.TabStop = False
        '
        'chk_Brief_mit_Infozeile
        '
        Me.chk_Brief_mit_Infozeile.AutoSize = True
        Me.chk_Brief_mit_Infozeile.Location = New System.Drawing.Point(24, 32)
        Me.chk_Brief_mit_Infozeile.Name = "chk_Brief_mit_Infozeile"
        Me.chk_Brief_mit_Infozeile.Size = New System.Drawing.Size(106, 20)
        Me.chk_Brief_mit_Infozeile.TabIndex = 154
        Me.chk_Brief_mit_Infozeile.Text = "mit Infozeile"
        Me.chk_Brief_mit_Infozeile.UseVisualStyleBackColor = True
        '
        'chk_Brief_mit_Konto
        '
        Me.chk_Brief_mit_Konto.AutoSize = True
        Me.chk_Brief_mit_Konto.Location = New System.Drawing.Point(24, 84)
        Me.chk_Brief_mit_Konto.Name = "chk_Brief_mit_Konto"
        Me.chk_Brief_mit_Konto.Size = New System.Drawing.Size(124, 20)
        Me.chk_Brief_mit_Konto.TabIndex = 76
        Me.chk_Brief_mit_Konto.Text = "mit Kontodaten"
        Me.chk_Brief_mit_Konto.UseVisualStyleBackColor = True
        '
        'chk_Brief_fehlende_Disziplinen
        '
        Me.chk_Brief_fehlende_Disziplinen.AutoSize = True
        Me.chk_Brief_fehlende_Disziplinen.Location = New System.Drawing.Point(24, 58)
        Me.chk_Brief_fehlende_Disziplinen.Name = "chk_Brief_fehlende_Disziplinen"
        Me.chk_Brief_fehlende_Disziplinen.Size = New System.Drawing.Size(121, 20)
        Me.chk_Brief_fehlende_Disziplinen.TabIndex = 75
        Me.chk_Brief_fehlende_Disziplinen.Text = "mit Disziplinen"
        Me.chk_Brief_fehlende_Disziplinen.UseVisualStyleBackColor = True
        '
        'rdb_Brief_Rechnung
        '
        Me.rdb_Brief_Rechnung.AutoSize = True
        Me.rdb_Brief_Rechnung.Location = New System.Drawing.Point(13, 112)
        Me.rdb_Brief_Rechnung.Name = "rdb_Brief_Rechnung"
        Me.rdb_Brief_Rechnung.Size = New System.Drawing.Size(112, 20)
        Me.rdb_Brief_Rechnung.TabIndex = 74
        Me.rdb_Brief_Rechnung.Text = "als Rechnung"
        Me.rdb_Brief_Rechnung.UseVisualStyleBackColor = True
        '
        'rdb_Brief
        '
        Me.rdb_Brief.AutoSize = True
        Me.rdb_Brief.Checked = True
        Me.rdb_Brief.Location = New System.Drawing.Point(13, 6)
        Me.rdb_Brief.Name = "rdb_Brief"
        Me.rdb_Brief.Size = New System.Drawing.Size(56, 20)
        Me.rdb_Brief.TabIndex = 73
        Me.rdb_Brief.TabStop = True
        Me.rdb_Brief.Text = "Brief"
        Me.rdb_Brief.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(208, 292)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(16, 170)
        Me.Label71.TabIndex = 141
        Me.Label71.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(208, 85)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(16, 170)
        Me.Label70.TabIndex = 140
        Me.Label70.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(287, 497)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 136)
        Me.Label69.TabIndex = 139
        Me.Label69.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(570, 475)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(214, 16)
        Me.Label68.TabIndex = 138
        Me.Label68.Text = "maximal 8 Zeilen mit 70 Zeichen"
        '
        'rdb_rechnung
        '
        Me.rdb_rechnung.AutoSize = True
        Me.rdb_rechnung.Location = New System.Drawing.Point(308, 475)
        Me.rdb_rechnung.Name = "rdb_rechnung"
        Me.rdb_rechnung.Size = New System.Drawing.Size(197, 20)
        Me.rdb_rechnung.TabIndex = 137
        Me.rdb_rechnung.TabStop = True
        Me.rdb_rechnung.Text = "Text für Rechnung drucken"
        Me.rdb_rechnung.UseVisualStyleBackColor = True
        '
        'tb_Brief_Rechnung
        '
        Me.tb_Brief_Rechnung.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Brief_Rechnung.Location = New System.Drawing.Point(303, 497)
        Me.tb_Brief_Rechnung.Multiline = True
        Me.tb_Brief_Rechnung.Name = "tb_Brief_Rechnung"
        Me.tb_Brief_Rechnung.Size = New System.Drawing.Size(561, 138)
        Me.tb_Brief_Rechnung.TabIndex = 136
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rdb_Brief_Anrede_ohne)
        Me.GroupBox4.Controls.Add(Me.rdb_Brief_Anrede_formell)
        Me.GroupBox4.Controls.Add(Me.rdb_Brief_Anrede_persönlich)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 160)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(186, 95)
        Me.GroupBox4.TabIndex = 134
        Me.GroupBox4.TabStop = False
        '
        'rdb_Brief_Anrede_ohne
        '
        Me.rdb_Brief_Anrede_ohne.AutoSize = True
        Me.rdb_Brief_Anrede_ohne.Location = New System.Drawing.Point(11, 64)
        Me.rdb_Brief_Anrede_ohne.Name = "rdb_Brief_Anrede_ohne"
        Me.rdb_Brief_Anrede_ohne.Size = New System.Drawing.Size(108, 20)
        Me.rdb_Brief_Anrede_ohne.TabIndex = 72
        Me.rdb_Brief_Anrede_ohne.Text = "ohne Anrede"
        Me.rdb_Brief_Anrede_ohne.UseVisualStyleBackColor = True
        '
        'rdb_Brief_Anrede_formell
        '
        Me.rdb_Brief_Anrede_formell.AutoSize = True
        Me.rdb_Brief_Anrede_formell.Location = New System.Drawing.Point(11, 37)
        Me.rdb_Brief_Anrede_formell.Name = "rdb_Brief_Anrede_formell"
        Me.rdb_Brief_Anrede_formell.Size = New System.Drawing.Size(129, 20)
        Me.rdb_Brief_Anrede_formell.TabIndex = 71
        Me.rdb_Brief_Anrede_formell.Text = "formelle Anrede"
        Me.rdb_Brief_Anrede_formell.UseVisualStyleBackColor = True
        '
        'rdb_Brief_Anrede_persönlich
        '
        Me.rdb_Brief_Anrede_persönlich.AutoSize = True
        Me.rdb_Brief_Anrede_persönlich.Checked = True
        Me.rdb_Brief_Anrede_persönlich.Location = New System.Drawing.Point(11, 14)
        Me.rdb_Brief_Anrede_persönlich.Name = "rdb_Brief_Anrede_persönlich"
        Me.rdb_Brief_Anrede_persönlich.Size = New System.Drawing.Size(150, 20)
        Me.rdb_Brief_Anrede_persönlich.TabIndex = 70
        Me.rdb_Brief_Anrede_persönlich.TabStop = True
        Me.rdb_Brief_Anrede_persönlich.Text = "persönliche Anrede"
        Me.rdb_Brief_Anrede_persönlich.UseVisualStyleBackColor = True
        '
        'btn_Hilfe_Brief
        '
        Me.btn_Hilfe_Brief.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_Brief.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Hilfe_Brief.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_Brief.Image = CType(resources.GetObject("btn_Hilfe_Brief.Image"), System.Drawing.Image)
        Me.btn_Hilfe_Brief.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_Brief.Location = New System.Drawing.Point(134, 21)
        Me.btn_Hilfe_Brief.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Hilfe_Brief.Name = "btn_Hilfe_Brief"
        Me.btn_Hilfe_Brief.Size = New System.Drawing.Size(58, 60)
        Me.btn_Hilfe_Brief.TabIndex = 133
        Me.btn_Hilfe_Brief.Text = "Hilfe"
        Me.btn_Hilfe_Brief.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_Brief.UseVisualStyleBackColor = False
        '
        'tb_Brief_text2
        '
        Me.tb_Brief_text2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Brief_text2.Location = New System.Drawing.Point(229, 291)
        Me.tb_Brief_text2.Multiline = True
        Me.tb_Brief_text2.Name = "tb_Brief_text2"
        Me.tb_Brief_text2.Size = New System.Drawing.Size(635, 169)
        Me.tb_Brief_text2.TabIndex = 131
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(405, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(221, 16)
        Me.Label44.TabIndex = 129
        Me.Label44.Text = "maximal 10 Zeilen mit 80 Zeichen"
        '
        'tb_Brief_Text1
        '
        Me.tb_Brief_Text1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Brief_Text1.Location = New System.Drawing.Point(229, 85)
        Me.tb_Brief_Text1.Multiline = True
        Me.tb_Brief_Text1.Name = "tb_Brief_Text1"
        Me.tb_Brief_Text1.Size = New System.Drawing.Size(635, 169)
        Me.tb_Brief_Text1.TabIndex = 128
        '
        'btn_Brief_drucken
        '
        Me.btn_Brief_drucken.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Brief_drucken.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Brief_drucken.Image = My.Resources.Resources.Drucker48
        Me.btn_Brief_drucken.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Brief_drucken.Location = New System.Drawing.Point(73, 21)
        Me.btn_Brief_drucken.Name = "btn_Brief_drucken"
        Me.btn_Brief_drucken.Size = New System.Drawing.Size(58, 60)
        Me.btn_Brief_drucken.TabIndex = 55
        Me.btn_Brief_drucken.Text = "Kontroll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "druck"
        Me.btn_Brief_drucken.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Brief_drucken.UseVisualStyleBackColor = False
        '
        'btn_Serienbrief_drucken
        '
        Me.btn_Serienbrief_drucken.BackColor = System.Drawing.Color.LightCoral
        Me.btn_Serienbrief_drucken.Image = My.Resources.Resources.Serienbrief
        Me.btn_Serienbrief_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Serienbrief_drucken.Location = New System.Drawing.Point(10, 112)
        Me.btn_Serienbrief_drucken.Name = "btn_Serienbrief_drucken"
        Me.btn_Serienbrief_drucken.Size = New System.Drawing.Size(50, 41)
        Me.btn_Serienbrief_drucken.TabIndex = 149
        Me.btn_Serienbrief_drucken.Text = "Serienbrief drucken"
        Me.btn_Serienbrief_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Serienbrief_drucken.UseVisualStyleBackColor = False
        '
        'rdb_Urkunde_drucken
        '
        Me.rdb_Urkunde_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Urkunde_drucken.Image = My.Resources.Resources.Urkunde32
        Me.rdb_Urkunde_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdb_Urkunde_drucken.Location = New System.Drawing.Point(14, 210)
        Me.rdb_Urkunde_drucken.Name = "rdb_Urkunde_drucken"
        Me.rdb_Urkunde_drucken.Size = New System.Drawing.Size(234, 43)
        Me.rdb_Urkunde_drucken.TabIndex = 0
        Me.rdb_Urkunde_drucken.Text = "DSA Urkunde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdb_Urkunde_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdb_Urkunde_drucken.UseVisualStyleBackColor = True
        Me.rdb_Urkunde_drucken.Visible = False
        '
        'btn_Drucken_Ausführen
        '
        Me.btn_Drucken_Ausführen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Drucken_Ausführen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucken_Ausführen.Enabled = False
        Me.btn_Drucken_Ausführen.Location = New System.Drawing.Point(16, 24)
        Me.btn_Drucken_Ausführen.Name = "btn_Drucken_Ausführen"
        Me.btn_Drucken_Ausführen.Size = New System.Drawing.Size(68, 32)
        Me.btn_Drucken_Ausführen.TabIndex = 1
        Me.btn_Drucken_Ausführen.Text = "Drucken"
        Me.btn_Drucken_Ausführen.UseVisualStyleBackColor = False
        '
        'rdb_Datensatz
        '
        Me.rdb_Datensatz.AutoSize = True
        Me.rdb_Datensatz.Checked = True
        Me.rdb_Datensatz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Datensatz.Location = New System.Drawing.Point(15, 266)
        Me.rdb_Datensatz.Name = "rdb_Datensatz"
        Me.rdb_Datensatz.Size = New System.Drawing.Size(88, 20)
        Me.rdb_Datensatz.TabIndex = 4
        Me.rdb_Datensatz.TabStop = True
        Me.rdb_Datensatz.Text = "Datensatz"
        Me.rdb_Datensatz.UseVisualStyleBackColor = True
        '
        'rdb_Prüfkarte_drucken
        '
        Me.rdb_Prüfkarte_drucken.AutoSize = True
        Me.rdb_Prüfkarte_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Prüfkarte_drucken.Location = New System.Drawing.Point(18, 143)
        Me.rdb_Prüfkarte_drucken.Name = "rdb_Prüfkarte_drucken"
        Me.rdb_Prüfkarte_drucken.Size = New System.Drawing.Size(176, 20)
        Me.rdb_Prüfkarte_drucken.TabIndex = 5
        Me.rdb_Prüfkarte_drucken.Text = "Prüfkarte erstellen (F11)"
        Me.rdb_Prüfkarte_drucken.UseVisualStyleBackColor = True
        '
        'cbo_Drucker
        '
        Me.cbo_Drucker.FormattingEnabled = True
        Me.cbo_Drucker.Location = New System.Drawing.Point(282, 29)
        Me.cbo_Drucker.Name = "cbo_Drucker"
        Me.cbo_Drucker.Size = New System.Drawing.Size(400, 24)
        Me.cbo_Drucker.Sorted = True
        Me.cbo_Drucker.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(278, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(115, 16)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Auswahl Drucker"
        '
        'rdb_Adressenliste
        '
        Me.rdb_Adressenliste.AutoSize = True
        Me.rdb_Adressenliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Adressenliste.Location = New System.Drawing.Point(26, 478)
        Me.rdb_Adressenliste.Name = "rdb_Adressenliste"
        Me.rdb_Adressenliste.Size = New System.Drawing.Size(110, 20)
        Me.rdb_Adressenliste.TabIndex = 21
        Me.rdb_Adressenliste.Text = "Adressenliste"
        Me.rdb_Adressenliste.UseVisualStyleBackColor = True
        '
        'rdb_Laufzettel
        '
        Me.rdb_Laufzettel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Laufzettel.Image = CType(resources.GetObject("rdb_Laufzettel.Image"), System.Drawing.Image)
        Me.rdb_Laufzettel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdb_Laufzettel.Location = New System.Drawing.Point(17, 93)
        Me.rdb_Laufzettel.Name = "rdb_Laufzettel"
        Me.rdb_Laufzettel.Size = New System.Drawing.Size(180, 37)
        Me.rdb_Laufzettel.TabIndex = 22
        Me.rdb_Laufzettel.Text = "Laufzettel A4 quer"
        Me.rdb_Laufzettel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdb_Laufzettel.UseVisualStyleBackColor = True
        '
        'btn_Druckvorschau
        '
        Me.btn_Druckvorschau.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Druckvorschau.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Druckvorschau.Enabled = False
        Me.btn_Druckvorschau.Location = New System.Drawing.Point(91, 24)
        Me.btn_Druckvorschau.Name = "btn_Druckvorschau"
        Me.btn_Druckvorschau.Size = New System.Drawing.Size(113, 32)
        Me.btn_Druckvorschau.TabIndex = 24
        Me.btn_Druckvorschau.Text = "Druckvorschau"
        Me.btn_Druckvorschau.UseVisualStyleBackColor = False
        '
        'rdb_schwimmnachweis
        '
        Me.rdb_schwimmnachweis.AutoSize = True
        Me.rdb_schwimmnachweis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_schwimmnachweis.Location = New System.Drawing.Point(15, 326)
        Me.rdb_schwimmnachweis.Name = "rdb_schwimmnachweis"
        Me.rdb_schwimmnachweis.Size = New System.Drawing.Size(220, 20)
        Me.rdb_schwimmnachweis.TabIndex = 25
        Me.rdb_schwimmnachweis.Text = "Schwimmnachweis bedrucken"
        Me.rdb_schwimmnachweis.UseVisualStyleBackColor = True
        '
        'rdb_Schwimmnachweis_blanko
        '
        Me.rdb_Schwimmnachweis_blanko.AutoSize = True
        Me.rdb_Schwimmnachweis_blanko.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Schwimmnachweis_blanko.Location = New System.Drawing.Point(15, 300)
        Me.rdb_Schwimmnachweis_blanko.Name = "rdb_Schwimmnachweis_blanko"
        Me.rdb_Schwimmnachweis_blanko.Size = New System.Drawing.Size(208, 20)
        Me.rdb_Schwimmnachweis_blanko.TabIndex = 26
        Me.rdb_Schwimmnachweis_blanko.Text = "Schwimmnachweis erstellen"
        Me.rdb_Schwimmnachweis_blanko.UseVisualStyleBackColor = True
        '
        'rdb_Datenliste
        '
        Me.rdb_Datenliste.AutoSize = True
        Me.rdb_Datenliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Datenliste.Location = New System.Drawing.Point(151, 479)
        Me.rdb_Datenliste.Name = "rdb_Datenliste"
        Me.rdb_Datenliste.Size = New System.Drawing.Size(89, 20)
        Me.rdb_Datenliste.TabIndex = 28
        Me.rdb_Datenliste.Text = "Datenliste"
        Me.rdb_Datenliste.UseVisualStyleBackColor = True
        '
        'rdb_Familienwertung
        '
        Me.rdb_Familienwertung.AutoSize = True
        Me.rdb_Familienwertung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Familienwertung.Location = New System.Drawing.Point(271, 362)
        Me.rdb_Familienwertung.Name = "rdb_Familienwertung"
        Me.rdb_Familienwertung.Size = New System.Drawing.Size(329, 20)
        Me.rdb_Familienwertung.TabIndex = 30
        Me.rdb_Familienwertung.Text = "Bescheinigung Familienwertung (z.B. Ernstings)"
        Me.rdb_Familienwertung.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label39.Location = New System.Drawing.Point(23, 452)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(206, 23)
        Me.Label39.TabIndex = 56
        Me.Label39.Text = "Listen nach Inhalt der Tabelle"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_PK_als_Laufzettel
        '
        Me.chk_PK_als_Laufzettel.AutoSize = True
        Me.chk_PK_als_Laufzettel.Location = New System.Drawing.Point(17, 163)
        Me.chk_PK_als_Laufzettel.Name = "chk_PK_als_Laufzettel"
        Me.chk_PK_als_Laufzettel.Size = New System.Drawing.Size(134, 20)
        Me.chk_PK_als_Laufzettel.TabIndex = 57
        Me.chk_PK_als_Laufzettel.Text = "PK als Laufzettel"
        Me.chk_PK_als_Laufzettel.UseVisualStyleBackColor = True
        Me.chk_PK_als_Laufzettel.Visible = False
        '
        'chk_Prüferunterschriften_nutzen
        '
        Me.chk_Prüferunterschriften_nutzen.AutoSize = True
        Me.chk_Prüferunterschriften_nutzen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chk_Prüferunterschriften_nutzen.Location = New System.Drawing.Point(460, 153)
        Me.chk_Prüferunterschriften_nutzen.Name = "chk_Prüferunterschriften_nutzen"
        Me.chk_Prüferunterschriften_nutzen.Size = New System.Drawing.Size(289, 20)
        Me.chk_Prüferunterschriften_nutzen.TabIndex = 61
        Me.chk_Prüferunterschriften_nutzen.Text = "eingescannte Prüferunterschriften nutzen"
        Me.chk_Prüferunterschriften_nutzen.UseVisualStyleBackColor = False
        '
        'rdb_Laufzettel_A4_hoch
        '
        Me.rdb_Laufzettel_A4_hoch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Laufzettel_A4_hoch.Image = CType(resources.GetObject("rdb_Laufzettel_A4_hoch.Image"), System.Drawing.Image)
        Me.rdb_Laufzettel_A4_hoch.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdb_Laufzettel_A4_hoch.Location = New System.Drawing.Point(17, 61)
        Me.rdb_Laufzettel_A4_hoch.Name = "rdb_Laufzettel_A4_hoch"
        Me.rdb_Laufzettel_A4_hoch.Size = New System.Drawing.Size(225, 34)
        Me.rdb_Laufzettel_A4_hoch.TabIndex = 62
        Me.rdb_Laufzettel_A4_hoch.Text = "       Laufzettel A4 hoch (F10)"
        Me.rdb_Laufzettel_A4_hoch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdb_Laufzettel_A4_hoch.UseVisualStyleBackColor = True
        '
        'rdb_alle_abgelegten_Disziplinen
        '
        Me.rdb_alle_abgelegten_Disziplinen.AutoSize = True
        Me.rdb_alle_abgelegten_Disziplinen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_alle_abgelegten_Disziplinen.Location = New System.Drawing.Point(125, 266)
        Me.rdb_alle_abgelegten_Disziplinen.Name = "rdb_alle_abgelegten_Disziplinen"
        Me.rdb_alle_abgelegten_Disziplinen.Size = New System.Drawing.Size(343, 20)
        Me.rdb_alle_abgelegten_Disziplinen.TabIndex = 63
        Me.rdb_alle_abgelegten_Disziplinen.Text = "Nachweis mit allen abgelegten besten Disziplinen"
        Me.rdb_alle_abgelegten_Disziplinen.UseVisualStyleBackColor = True
        '
        'btn_Umschlag_C4
        '
        Me.btn_Umschlag_C4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Umschlag_C4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Umschlag_C4.Location = New System.Drawing.Point(299, 484)
        Me.btn_Umschlag_C4.Name = "btn_Umschlag_C4"
        Me.btn_Umschlag_C4.Size = New System.Drawing.Size(210, 32)
        Me.btn_Umschlag_C4.TabIndex = 64
        Me.btn_Umschlag_C4.Text = "Umschlag Adresse drucken"
        Me.btn_Umschlag_C4.UseVisualStyleBackColor = False
        '
        'tb_Umschlag_Rand_links
        '
        Me.tb_Umschlag_Rand_links.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_Umschlag_Rand_links.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Umschlag_Rand_links.Location = New System.Drawing.Point(634, 460)
        Me.tb_Umschlag_Rand_links.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Umschlag_Rand_links.MaxLength = 3
        Me.tb_Umschlag_Rand_links.Name = "tb_Umschlag_Rand_links"
        Me.tb_Umschlag_Rand_links.Size = New System.Drawing.Size(46, 22)
        Me.tb_Umschlag_Rand_links.TabIndex = 65
        Me.tb_Umschlag_Rand_links.Text = "30"
        '
        'Label48
        '
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label48.Location = New System.Drawing.Point(520, 456)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(110, 28)
        Me.Label48.TabIndex = 66
        Me.Label48.Text = "Abstand von links"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_PK_ohne_Tel_und_Mail_drucken
        '
        Me.chk_PK_ohne_Tel_und_Mail_drucken.AutoSize = True
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Location = New System.Drawing.Point(203, 166)
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Name = "chk_PK_ohne_Tel_und_Mail_drucken"
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Size = New System.Drawing.Size(234, 20)
        Me.chk_PK_ohne_Tel_und_Mail_drucken.TabIndex = 67
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Text = "PK ohne Tel. und E-Mail drucken"
        Me.chk_PK_ohne_Tel_und_Mail_drucken.UseVisualStyleBackColor = True
        '
        'rdb_Prüfkarte_Orginal_bedrucken
        '
        Me.rdb_Prüfkarte_Orginal_bedrucken.AutoSize = True
        Me.rdb_Prüfkarte_Orginal_bedrucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Prüfkarte_Orginal_bedrucken.Location = New System.Drawing.Point(203, 144)
        Me.rdb_Prüfkarte_Orginal_bedrucken.Name = "rdb_Prüfkarte_Orginal_bedrucken"
        Me.rdb_Prüfkarte_Orginal_bedrucken.Size = New System.Drawing.Size(189, 20)
        Me.rdb_Prüfkarte_Orginal_bedrucken.TabIndex = 69
        Me.rdb_Prüfkarte_Orginal_bedrucken.Text = "Prüfkarte bedrucken (F12)"
        Me.rdb_Prüfkarte_Orginal_bedrucken.UseVisualStyleBackColor = True
        '
        'rdb_Familien_Meldebogen
        '
        Me.rdb_Familien_Meldebogen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Familien_Meldebogen.Image = My.Resources.Resources.bestellung
        Me.rdb_Familien_Meldebogen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdb_Familien_Meldebogen.Location = New System.Drawing.Point(15, 361)
        Me.rdb_Familien_Meldebogen.Name = "rdb_Familien_Meldebogen"
        Me.rdb_Familien_Meldebogen.Size = New System.Drawing.Size(232, 56)
        Me.rdb_Familien_Meldebogen.TabIndex = 72
        Me.rdb_Familien_Meldebogen.Text = "Familiensportabzeichen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Meldebogen"
        Me.rdb_Familien_Meldebogen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rdb_Familien_Meldebogen.UseVisualStyleBackColor = True
        '
        'tb_Umschlag_Rand_oben
        '
        Me.tb_Umschlag_Rand_oben.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_Umschlag_Rand_oben.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Umschlag_Rand_oben.Location = New System.Drawing.Point(634, 509)
        Me.tb_Umschlag_Rand_oben.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Umschlag_Rand_oben.MaxLength = 3
        Me.tb_Umschlag_Rand_oben.Name = "tb_Umschlag_Rand_oben"
        Me.tb_Umschlag_Rand_oben.Size = New System.Drawing.Size(46, 22)
        Me.tb_Umschlag_Rand_oben.TabIndex = 74
        Me.tb_Umschlag_Rand_oben.Text = "90"
        '
        'Label75
        '
        Me.Label75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label75.Location = New System.Drawing.Point(520, 486)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(179, 20)
        Me.Label75.TabIndex = 75
        Me.Label75.Text = "Abstand von Umschlagöffnung"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdb_ErgebnisListe
        '
        Me.rdb_ErgebnisListe.AutoSize = True
        Me.rdb_ErgebnisListe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_ErgebnisListe.Location = New System.Drawing.Point(26, 504)
        Me.rdb_ErgebnisListe.Name = "rdb_ErgebnisListe"
        Me.rdb_ErgebnisListe.Size = New System.Drawing.Size(122, 20)
        Me.rdb_ErgebnisListe.TabIndex = 76
        Me.rdb_ErgebnisListe.Text = "Sportwerteliste"
        Me.rdb_ErgebnisListe.UseVisualStyleBackColor = True
        '
        'grp_Auswahl_Disziplinen_Jahr
        '
        Me.grp_Auswahl_Disziplinen_Jahr.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grp_Auswahl_Disziplinen_Jahr.Controls.Add(Me.lbl_Ausdrucke_Info_schließen)
        Me.grp_Auswahl_Disziplinen_Jahr.Controls.Add(Me.rdb_DS_Druck_nächstesJahr)
        Me.grp_Auswahl_Disziplinen_Jahr.Controls.Add(Me.rdb_DS_Druck_aktJahr)
        Me.grp_Auswahl_Disziplinen_Jahr.Location = New System.Drawing.Point(482, 10)
        Me.grp_Auswahl_Disziplinen_Jahr.Name = "grp_Auswahl_Disziplinen_Jahr"
        Me.grp_Auswahl_Disziplinen_Jahr.Size = New System.Drawing.Size(186, 16)
        Me.grp_Auswahl_Disziplinen_Jahr.TabIndex = 23
        Me.grp_Auswahl_Disziplinen_Jahr.TabStop = False
        Me.grp_Auswahl_Disziplinen_Jahr.Text = " Disziplinen und Werte für "
        Me.grp_Auswahl_Disziplinen_Jahr.Visible = False
        '
        'lbl_Ausdrucke_Info_schließen
        '
        Me.lbl_Ausdrucke_Info_schließen.Image = My.Resources.Resources.X_24x24
        Me.lbl_Ausdrucke_Info_schließen.Location = New System.Drawing.Point(192, 4)
        Me.lbl_Ausdrucke_Info_schließen.Name = "lbl_Ausdrucke_Info_schließen"
        Me.lbl_Ausdrucke_Info_schließen.Size = New System.Drawing.Size(28, 24)
        Me.lbl_Ausdrucke_Info_schließen.TabIndex = 2
        '
        'rdb_DS_Druck_nächstesJahr
        '
        Me.rdb_DS_Druck_nächstesJahr.AutoSize = True
        Me.rdb_DS_Druck_nächstesJahr.Location = New System.Drawing.Point(15, 40)
        Me.rdb_DS_Druck_nächstesJahr.Name = "rdb_DS_Druck_nächstesJahr"
        Me.rdb_DS_Druck_nächstesJahr.Size = New System.Drawing.Size(113, 20)
        Me.rdb_DS_Druck_nächstesJahr.TabIndex = 1
        Me.rdb_DS_Druck_nächstesJahr.Text = "nächstes Jahr"
        Me.rdb_DS_Druck_nächstesJahr.UseVisualStyleBackColor = True
        '
        'rdb_DS_Druck_aktJahr
        '
        Me.rdb_DS_Druck_aktJahr.AutoSize = True
        Me.rdb_DS_Druck_aktJahr.Checked = True
        Me.rdb_DS_Druck_aktJahr.Location = New System.Drawing.Point(13, 18)
        Me.rdb_DS_Druck_aktJahr.Name = "rdb_DS_Druck_aktJahr"
        Me.rdb_DS_Druck_aktJahr.Size = New System.Drawing.Size(115, 20)
        Me.rdb_DS_Druck_aktJahr.TabIndex = 0
        Me.rdb_DS_Druck_aktJahr.TabStop = True
        Me.rdb_DS_Druck_aktJahr.Text = "aktuelles Jahr"
        Me.rdb_DS_Druck_aktJahr.UseVisualStyleBackColor = True
        '
        'grp_Ausdrucke
        '
        Me.grp_Ausdrucke.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grp_Ausdrucke.Controls.Add(Me.chk_nur_Turnen_Drucken)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_nur_Fotosperre)
        Me.grp_Ausdrucke.Controls.Add(Me.lbl_StartNr_Einzug)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_SNr_drucken)
        Me.grp_Ausdrucke.Controls.Add(Me.grp_Auswahl_Disziplinen_Jahr)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_alle_abgelegten_Leistungen)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_Text_auf_Laufzettel)
        Me.grp_Ausdrucke.Controls.Add(Me.tb_Text_für_Laufzettel)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_Duplexdruck)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_DLV_Kinder_Wertungskarte)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Datenschutzerklärung_beh)
        Me.grp_Ausdrucke.Controls.Add(Me.Label82)
        Me.grp_Ausdrucke.Controls.Add(Me.Label79)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Teilnehmerurkunde_drucken)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_Familienwertung_Prüfer)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Datenschutzerklärung)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_ErgebnisListe)
        Me.grp_Ausdrucke.Controls.Add(Me.Label75)
        Me.grp_Ausdrucke.Controls.Add(Me.tb_Umschlag_Rand_oben)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Familien_Meldebogen)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Prüfkarte_Orginal_bedrucken)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_PK_ohne_Tel_und_Mail_drucken)
        Me.grp_Ausdrucke.Controls.Add(Me.Label48)
        Me.grp_Ausdrucke.Controls.Add(Me.tb_Umschlag_Rand_links)
        Me.grp_Ausdrucke.Controls.Add(Me.btn_Umschlag_C4)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_alle_abgelegten_Disziplinen)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Laufzettel_A4_hoch)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_Prüferunterschriften_nutzen)
        Me.grp_Ausdrucke.Controls.Add(Me.chk_PK_als_Laufzettel)
        Me.grp_Ausdrucke.Controls.Add(Me.Label39)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Familienwertung)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Datenliste)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Schwimmnachweis_blanko)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_schwimmnachweis)
        Me.grp_Ausdrucke.Controls.Add(Me.btn_Druckvorschau)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Laufzettel)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Adressenliste)
        Me.grp_Ausdrucke.Controls.Add(Me.Label15)
        Me.grp_Ausdrucke.Controls.Add(Me.cbo_Drucker)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Prüfkarte_drucken)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Datensatz)
        Me.grp_Ausdrucke.Controls.Add(Me.btn_Drucken_Ausführen)
        Me.grp_Ausdrucke.Controls.Add(Me.rdb_Urkunde_drucken)
        Me.grp_Ausdrucke.Controls.Add(Me.ShapeContainer2)
        Me.grp_Ausdrucke.Controls.Add(Me.Label64)
        Me.grp_Ausdrucke.Location = New System.Drawing.Point(1312, 289)
        Me.grp_Ausdrucke.Name = "grp_Ausdrucke"
        Me.grp_Ausdrucke.Size = New System.Drawing.Size(203, 32)
        Me.grp_Ausdrucke.TabIndex = 17
        Me.grp_Ausdrucke.TabStop = False
        Me.grp_Ausdrucke.Text = " Bitte Ausdruck wählen  "
        Me.grp_Ausdrucke.Visible = False
        '
        'chk_nur_Turnen_Drucken
        '
        Me.chk_nur_Turnen_Drucken.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chk_nur_Turnen_Drucken.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_nur_Turnen_Drucken.Location = New System.Drawing.Point(237, 68)
        Me.chk_nur_Turnen_Drucken.Name = "chk_nur_Turnen_Drucken"
        Me.chk_nur_Turnen_Drucken.Size = New System.Drawing.Size(139, 54)
        Me.chk_nur_Turnen_Drucken.TabIndex = 94
        Me.chk_nur_Turnen_Drucken.Text = "nur erweiterten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Leistungskatalog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.chk_nur_Turnen_Drucken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_nur_Turnen_Drucken.UseVisualStyleBackColor = False
        '
        'chk_nur_Fotosperre
        '
        Me.chk_nur_Fotosperre.AutoSize = True
        Me.chk_nur_Fotosperre.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_nur_Fotosperre.Location = New System.Drawing.Point(666, 216)
        Me.chk_nur_Fotosperre.Name = "chk_nur_Fotosperre"
        Me.chk_nur_Fotosperre.Size = New System.Drawing.Size(117, 36)
        Me.chk_nur_Fotosperre.TabIndex = 93
        Me.chk_nur_Fotosperre.Text = "nur Foto-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sperre drucken "
        Me.chk_nur_Fotosperre.UseVisualStyleBackColor = True
        '
        'lbl_StartNr_Einzug
        '
        Me.lbl_StartNr_Einzug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_StartNr_Einzug.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lbl_StartNr_Einzug.Image = CType(resources.GetObject("lbl_StartNr_Einzug.Image"), System.Drawing.Image)
        Me.lbl_StartNr_Einzug.Location = New System.Drawing.Point(799, 157)
        Me.lbl_StartNr_Einzug.Name = "lbl_StartNr_Einzug"
        Me.lbl_StartNr_Einzug.Size = New System.Drawing.Size(143, 154)
        Me.lbl_StartNr_Einzug.TabIndex = 92
        Me.lbl_StartNr_Einzug.Text = "Einzug"
        Me.lbl_StartNr_Einzug.Visible = False
        '
        'rdb_SNr_drucken
        '
        Me.rdb_SNr_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_SNr_drucken.Image = CType(resources.GetObject("rdb_SNr_drucken.Image"), System.Drawing.Image)
        Me.rdb_SNr_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdb_SNr_drucken.Location = New System.Drawing.Point(566, 195)
        Me.rdb_SNr_drucken.Name = "rdb_SNr_drucken"
        Me.rdb_SNr_drucken.Size = New System.Drawing.Size(183, 55)
        Me.rdb_SNr_drucken.TabIndex = 91
        Me.rdb_SNr_drucken.Text = "Startnummer"
        Me.rdb_SNr_drucken.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.rdb_SNr_drucken.UseVisualStyleBackColor = True
        '
        'rdb_alle_abgelegten_Leistungen
        '
        Me.rdb_alle_abgelegten_Leistungen.AutoSize = True
        Me.rdb_alle_abgelegten_Leistungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_alle_abgelegten_Leistungen.Location = New System.Drawing.Point(476, 267)
        Me.rdb_alle_abgelegten_Leistungen.Name = "rdb_alle_abgelegten_Leistungen"
        Me.rdb_alle_abgelegten_Leistungen.Size = New System.Drawing.Size(297, 20)
        Me.rdb_alle_abgelegten_Leistungen.TabIndex = 89
        Me.rdb_alle_abgelegten_Leistungen.Text = "Nachweis mit allen abgelegten Leistungen"
        Me.rdb_alle_abgelegten_Leistungen.UseVisualStyleBackColor = True
        '
        'chk_Text_auf_Laufzettel
        '
        Me.chk_Text_auf_Laufzettel.AutoSize = True
        Me.chk_Text_auf_Laufzettel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Text_auf_Laufzettel.Location = New System.Drawing.Point(416, 62)
        Me.chk_Text_auf_Laufzettel.Name = "chk_Text_auf_Laufzettel"
        Me.chk_Text_auf_Laufzettel.Size = New System.Drawing.Size(130, 18)
        Me.chk_Text_auf_Laufzettel.TabIndex = 88
        Me.chk_Text_auf_Laufzettel.Text = "Text auf Laufzettel:"
        Me.chk_Text_auf_Laufzettel.UseVisualStyleBackColor = True
        '
        'tb_Text_für_Laufzettel
        '
        Me.tb_Text_für_Laufzettel.Location = New System.Drawing.Point(413, 86)
        Me.tb_Text_für_Laufzettel.Name = "tb_Text_für_Laufzettel"
        Me.tb_Text_für_Laufzettel.Size = New System.Drawing.Size(539, 22)
        Me.tb_Text_für_Laufzettel.TabIndex = 87
        '
        'chk_Duplexdruck
        '
        Me.chk_Duplexdruck.AutoSize = True
        Me.chk_Duplexdruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Duplexdruck.Location = New System.Drawing.Point(156, 503)
        Me.chk_Duplexdruck.Name = "chk_Duplexdruck"
        Me.chk_Duplexdruck.Size = New System.Drawing.Size(106, 34)
        Me.chk_Duplexdruck.TabIndex = 86
        Me.chk_Duplexdruck.Text = "Duplexdruck" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für Listen"
        Me.chk_Duplexdruck.UseVisualStyleBackColor = True
        Me.chk_Duplexdruck.Visible = False
        '
        'rdb_DLV_Kinder_Wertungskarte
        '
        Me.rdb_DLV_Kinder_Wertungskarte.AutoSize = True
        Me.rdb_DLV_Kinder_Wertungskarte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_DLV_Kinder_Wertungskarte.Location = New System.Drawing.Point(264, 226)
        Me.rdb_DLV_Kinder_Wertungskarte.Name = "rdb_DLV_Kinder_Wertungskarte"
        Me.rdb_DLV_Kinder_Wertungskarte.Size = New System.Drawing.Size(275, 20)
        Me.rdb_DLV_Kinder_Wertungskarte.TabIndex = 84
        Me.rdb_DLV_Kinder_Wertungskarte.Text = "DLV Kinderleichtathletik Wertungskarte"
        Me.rdb_DLV_Kinder_Wertungskarte.UseVisualStyleBackColor = True
        '
        'rdb_Datenschutzerklärung_beh
        '
        Me.rdb_Datenschutzerklärung_beh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Datenschutzerklärung_beh.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdb_Datenschutzerklärung_beh.Location = New System.Drawing.Point(744, 52)
        Me.rdb_Datenschutzerklärung_beh.Name = "rdb_Datenschutzerklärung_beh"
        Me.rdb_Datenschutzerklärung_beh.Size = New System.Drawing.Size(252, 21)
        Me.rdb_Datenschutzerklärung_beh.TabIndex = 83
        Me.rdb_Datenschutzerklärung_beh.Text = "Datenschutzerklärung Behinderte"
        Me.rdb_Datenschutzerklärung_beh.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.Image = My.Resources.Resources.Liste
        Me.Label82.Location = New System.Drawing.Point(701, 23)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(38, 32)
        Me.Label82.TabIndex = 82
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(12, 199)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(241, 14)
        Me.Label79.TabIndex = 81
        Me.Label79.Text = "Urkunden Druck in Einstellungen beachten"
        Me.Label79.Visible = False
        '
        'rdb_Teilnehmerurkunde_drucken
        '
        Me.rdb_Teilnehmerurkunde_drucken.AutoSize = True
        Me.rdb_Teilnehmerurkunde_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Teilnehmerurkunde_drucken.Location = New System.Drawing.Point(264, 201)
        Me.rdb_Teilnehmerurkunde_drucken.Name = "rdb_Teilnehmerurkunde_drucken"
        Me.rdb_Teilnehmerurkunde_drucken.Size = New System.Drawing.Size(230, 20)
        Me.rdb_Teilnehmerurkunde_drucken.TabIndex = 80
        Me.rdb_Teilnehmerurkunde_drucken.Text = "Teilnehmer-Urkunde A4 drucken"
        Me.rdb_Teilnehmerurkunde_drucken.UseVisualStyleBackColor = True
        Me.rdb_Teilnehmerurkunde_drucken.Visible = False
        '
        'chk_Familienwertung_Prüfer
        '
        Me.chk_Familienwertung_Prüfer.AutoSize = True
        Me.chk_Familienwertung_Prüfer.Location = New System.Drawing.Point(271, 388)
        Me.chk_Familienwertung_Prüfer.Name = "chk_Familienwertung_Prüfer"
        Me.chk_Familienwertung_Prüfer.Size = New System.Drawing.Size(397, 20)
        Me.chk_Familienwertung_Prüfer.TabIndex = 78
        Me.chk_Familienwertung_Prüfer.Text = "Familienwertung/Meldebogen mit Prüferdaten/Unterschrift"
        Me.chk_Familienwertung_Prüfer.UseVisualStyleBackColor = True
        '
        'rdb_Datenschutzerklärung
        '
        Me.rdb_Datenschutzerklärung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdb_Datenschutzerklärung.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rdb_Datenschutzerklärung.Location = New System.Drawing.Point(745, 4)
        Me.rdb_Datenschutzerklärung.Name = "rdb_Datenschutzerklärung"
        Me.rdb_Datenschutzerklärung.Size = New System.Drawing.Size(210, 42)
        Me.rdb_Datenschutzerklärung.TabIndex = 77
        Me.rdb_Datenschutzerklärung.Text = "Datenschutzerklärung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mustermann-Programm"
        Me.rdb_Datenschutzerklärung.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 18)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(197, 11)
        Me.ShapeContainer2.TabIndex = 60
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 8
        Me.LineShape5.X2 = 753
        Me.LineShape5.Y1 = 335
        Me.LineShape5.Y2 = 335
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 4
        Me.LineShape4.X2 = 747
        Me.LineShape4.Y1 = 274
        Me.LineShape4.Y2 = 274
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 7
        Me.LineShape3.X2 = 753
        Me.LineShape3.Y1 = 243
        Me.LineShape3.Y2 = 243
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 7
        Me.LineShape2.X2 = 753
        Me.LineShape2.Y1 = 175
        Me.LineShape2.Y2 = 175
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 9
        Me.LineShape1.X2 = 970
        Me.LineShape1.Y1 = 115
        Me.LineShape1.Y2 = 115
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(249, 296)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(596, 42)
        Me.Label64.TabIndex = 90
        Me.Label64.Text = resources.GetString("Label64.Text")
        '
        'grp_löschen_DS
        '
        Me.grp_löschen_DS.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_löschen_DS.Controls.Add(Me.btn_löschen_alle_DS)
        Me.grp_löschen_DS.Controls.Add(Me.btn_löschen_aktuellen_DS)
        Me.grp_löschen_DS.Controls.Add(Me.btn_grp_Löschen_beenden)
    End Sub
End Class
