Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frm_Ausdrucke))
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Label12.Text = "es werden auf je einer Seite übersichtlich" & vbCrLf & "die Bedingungen der Gruppe gedruckt" & vbCrLf & vbCrLf & "      weiblich                                         männlich"
        GroupBox5.BackColor = System.Drawing.Color.PeachPuff
        GroupBox5.Controls.Add(Me.rdb_SL_Klasse)
        GroupBox5.Controls.Add(Me.Label15)
        GroupBox5.Controls.Add(Me.rdb_SL_Grp2)
        GroupBox5.Controls.Add(Me.rdb_SL_Grp1)
        GroupBox5.Controls.Add(Me.rdb_SL_Sparte)
        GroupBox5.FlatStyle = FlatStyle.System
        GroupBox5.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        GroupBox5.Location = New Point(174, 523)
        GroupBox5.Margin = New Padding(2, 3, 2, 3)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Padding = New Padding(2, 3, 2, 3)
        GroupBox5.Size = New Size(153, 139)
        GroupBox5.TabIndex = 82
        GroupBox5.TabStop = False
        rdb_SL_Klasse.AutoSize = True
        rdb_SL_Klasse.Location = New Point(5, 119)
        rdb_SL_Klasse.Margin = New Padding(2, 3, 2, 3)
        rdb_SL_Klasse.Name = "rdb_SL_Klasse"
        rdb_SL_Klasse.Size = New Size(68, 19)
        rdb_SL_Klasse.TabIndex = 4
        rdb_SL_Klasse.Text = "Klasse"
        rdb_SL_Klasse.UseVisualStyleBackColor = True
        Label15.AutoSize = True
        Label15.Location = New Point(5, 12)
        Label15.Name = "Label15"
        Label15.Size = New Size(118, 30)
        Label15.TabIndex = 3
        Label15.Text = "Drucken von" & vbCrLf & "Zugehörigkeit zu:"
        rdb_SL_Grp2.AutoSize = True
        rdb_SL_Grp2.Location = New Point(5, 96)
        rdb_SL_Grp2.Margin = New Padding(2, 3, 2, 3)
        rdb_SL_Grp2.Name = "rdb_SL_Grp2"
        rdb_SL_Grp2.Size = New Size(84, 19)
        rdb_SL_Grp2.TabIndex = 2
        rdb_SL_Grp2.Text = "Gruppe 2"
        rdb_SL_Grp2.UseVisualStyleBackColor = True
        rdb_SL_Grp1.AutoSize = True
        rdb_SL_Grp1.Location = New Point(4, 72)
        rdb_SL_Grp1.Margin = New Padding(2, 3, 2, 3)
        rdb_SL_Grp1.Name = "rdb_SL_Grp1"
        rdb_SL_Grp1.Size = New Size(84, 19)
        rdb_SL_Grp1.TabIndex = 1
        rdb_SL_Grp1.Text = "Gruppe 1"
        rdb_SL_Grp1.UseVisualStyleBackColor = True
        rdb_SL_Sparte.AutoSize = True
        rdb_SL_Sparte.Checked = True
        rdb_SL_Sparte.Location = New Point(4, 47)
        rdb_SL_Sparte.Margin = New Padding(2, 3, 2, 3)
        rdb_SL_Sparte.Name = "rdb_SL_Sparte"
        rdb_SL_Sparte.Size = New Size(122, 19)
        rdb_SL_Sparte.TabIndex = 0
        rdb_SL_Sparte.TabStop = True
        rdb_SL_Sparte.Text = "Sparte / Klasse"
        rdb_SL_Sparte.UseVisualStyleBackColor = True
        PrintDialog1.UseEXDialog = True
        btn_Prüfdatum.BackColor = Color.WhiteSmoke
        btn_Prüfdatum.Cursor = Cursors.Hand
        btn_Prüfdatum.FlatStyle = FlatStyle.Flat
        btn_Prüfdatum.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Prüfdatum.Image = CType(resources.GetObject("btn_Prüfdatum.Image"), Image)
        btn_Prüfdatum.ImageAlign = ContentAlignment.TopLeft
        btn_Prüfdatum.Location = New Point(179, 453)
        btn_Prüfdatum.Margin = New Padding(2, 3, 2, 3)
        btn_Prüfdatum.Name = "btn_Prüfdatum"
        btn_Prüfdatum.Size = New Size(140, 64)
        btn_Prüfdatum.TabIndex = 83
        btn_Prüfdatum.Text = "alle" & vbCrLf & "Prüfungen" & vbCrLf & "am ??"
        btn_Prüfdatum.TextAlign = ContentAlignment.TopRight
        btn_Prüfdatum.UseVisualStyleBackColor = False
        btn_Prüfdatum_drucken.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        btn_Prüfdatum_drucken.Cursor = Cursors.Hand
        btn_Prüfdatum_drucken.Enabled = False
        btn_Prüfdatum_drucken.FlatStyle = FlatStyle.Flat
        btn_Prüfdatum_drucken.Font = New Font("Microsoft Sans Serif", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Prüfdatum_drucken.Image = CType(resources.GetObject("btn_Prüfdatum_drucken.Image"), Image)
        btn_Prüfdatum_drucken.ImageAlign = ContentAlignment.TopCenter
        btn_Prüfdatum_drucken.Location = New Point(309, 16)
        btn_Prüfdatum_drucken.Margin = New Padding(4, 3, 4, 3)
        btn_Prüfdatum_drucken.Name = "btn_Prüfdatum_drucken"
        btn_Prüfdatum_drucken.Size = New Size(94, 63)
        btn_Prüfdatum_drucken.TabIndex = 143
        btn_Prüfdatum_drucken.TabStop = False
        btn_Prüfdatum_drucken.Text = "Vorschau"
        btn_Prüfdatum_drucken.TextAlign = ContentAlignment.BottomCenter
        btn_Prüfdatum_drucken.UseVisualStyleBackColor = False
        grp_Prüfdatum.BackColor = Color.PeachPuff
        grp_Prüfdatum.Controls.Add(Me.DaGr_Prüfdatum)
        grp_Prüfdatum.Controls.Add(Me.btn_Prüfdatum_schließen)
        grp_Prüfdatum.Controls.Add(Me.btn_Prüfdatum_drucken)
        grp_Prüfdatum.Font = New Font("Times New Roman", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        grp_Prüfdatum.Location = New Point(1309, 304)
        grp_Prüfdatum.Name = "grp_Prüfdatum"
        grp_Prüfdatum.Size = New Size(226, 35)
        grp_Prüfdatum.TabIndex = 84
        grp_Prüfdatum.TabStop = False
        grp_Prüfdatum.Text = "Prüfdatum wählen:"
        grp_Prüfdatum.Visible = False
        DaGr_Prüfdatum.AllowUserToAddRows = False
        DaGr_Prüfdatum.AllowUserToDeleteRows = False
        DaGr_Prüfdatum.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DaGr_Prüfdatum.Columns.AddRange(New DataGridViewColumn() {Me.xPrüfdatum, Me.xAnzahl})
        DaGr_Prüfdatum.Location = New Point(7, 25)
        DaGr_Prüfdatum.Margin = New Padding(2, 3, 2, 3)
        DaGr_Prüfdatum.MultiSelect = False
        DaGr_Prüfdatum.Name = "DaGr_Prüfdatum"
        DaGr_Prüfdatum.ReadOnly = True
        DaGr_Prüfdatum.RowHeadersVisible = False
        DaGr_Prüfdatum.RowHeadersWidth = 51
        DaGr_Prüfdatum.Size = New Size(231, 710)
        DaGr_Prüfdatum.TabIndex = 145
        DataGridViewCellStyle7.Format = "M"
        DataGridViewCellStyle7.NullValue = Nothing
        xPrüfdatum.DefaultCellStyle = DataGridViewCellStyle7
        xPrüfdatum.HeaderText = "Prüfdatum"
        xPrüfdatum.MinimumWidth = 6
        xPrüfdatum.Name = "xPrüfdatum"
        xPrüfdatum.ReadOnly = True
        xPrüfdatum.Width = 130
        xAnzahl.HeaderText = "Anzahl"
        xAnzahl.MinimumWidth = 6
        xAnzahl.Name = "xAnzahl"
        xAnzahl.ReadOnly = True
        xAnzahl.Width = 70
        btn_Prüfdatum_schließen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        btn_Prüfdatum_schließen.Cursor = Cursors.Hand
        btn_Prüfdatum_schließen.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Prüfdatum_schließen.Image = CType(resources.GetObject("btn_Prüfdatum_schließen.Image"), Image)
        btn_Prüfdatum_schließen.ImageAlign = ContentAlignment.MiddleLeft
        btn_Prüfdatum_schließen.Location = New Point(242, 15)
        btn_Prüfdatum_schließen.Margin = New Padding(2, 3, 2, 3)
        btn_Prüfdatum_schließen.Name = "btn_Prüfdatum_schließen"
        btn_Prüfdatum_schließen.Size = New Size(59, 56)
        btn_Prüfdatum_schließen.TabIndex = 144
        btn_Prüfdatum_schließen.TextAlign = ContentAlignment.MiddleRight
        btn_Prüfdatum_schließen.UseVisualStyleBackColor = False
        grp_Laufzettel_drucken.BackColor = Color.PeachPuff
        grp_Laufzettel_drucken.Controls.Add(Me.chk_nur_erwLK_Drucken)
        grp_Laufzettel_drucken.Controls.Add(Me.lst_Laufzettel_AK_W)
        grp_Laufzettel_drucken.Controls.Add(Me.Label14)
        grp_Laufzettel_drucken.Controls.Add(Me.Label13)
        grp_Laufzettel_drucken.Controls.Add(Me.btn_Blanko_Laufzettel_schließen)
        grp_Laufzettel_drucken.Controls.Add(Me.tb_Anzahl_Ausdrucke_Laufzettel)
        grp_Laufzettel_drucken.Controls.Add(Me.Label8)
        grp_Laufzettel_drucken.Controls.Add(Me.GroupBox3)
        grp_Laufzettel_drucken.Controls.Add(Me.btn_Laufzettel_blanko_hoch_drucken)
        grp_Laufzettel_drucken.Controls.Add(Me.btn_Laufzettel_Blanko_quer_drucken)
        grp_Laufzettel_drucken.Controls.Add(Me.Label7)
        grp_Laufzettel_drucken.Controls.Add(Me.lst_Laufzettel_AK_M)
        grp_Laufzettel_drucken.Font = New Font("Times New Roman", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        grp_Laufzettel_drucken.Location = New Point(1301, 150)
        grp_Laufzettel_drucken.Name = "grp_Laufzettel_drucken"
        grp_Laufzettel_drucken.Size = New Size(198, 27)
        grp_Laufzettel_drucken.TabIndex = 85
        grp_Laufzettel_drucken.TabStop = False
        grp_Laufzettel_drucken.Text = "Blanko - Laufzettel drucken"
        grp_Laufzettel_drucken.Visible = False
        chk_nur_erwLK_Drucken.BackColor = Color.WhiteSmoke
        chk_nur_erwLK_Drucken.Location = New Point(158, 48)
        chk_nur_erwLK_Drucken.Name = "chk_nur_erwLK_Drucken"
        chk_nur_erwLK_Drucken.Size = New Size(276, 20)
        chk_nur_erwLK_Drucken.TabIndex = 142
        chk_nur_erwLK_Drucken.Text = "nur erweiterten Leistungskatalog drucken"
        chk_nur_erwLK_Drucken.UseVisualStyleBackColor = False
        lst_Laufzettel_AK_W.Font = New Font("Arial", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lst_Laufzettel_AK_W.FormattingEnabled = True
        lst_Laufzettel_AK_W.ItemHeight = 15
        lst_Laufzettel_AK_W.Location = New Point(221, 74)
        lst_Laufzettel_AK_W.Name = "lst_Laufzettel_AK_W"
        lst_Laufzettel_AK_W.SelectionMode = SelectionMode.MultiSimple
        lst_Laufzettel_AK_W.Size = New Size(78, 364)
        lst_Laufzettel_AK_W.TabIndex = 141
        Label14.Font = New Font("Arial", 9.75!, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New Point(404, 18)
        Label14.Margin = New Padding(2, 0, 2, 0)
        Label14.Name = "Label14"
        Label14.Size = New Size(199, 18)
        Label14.TabIndex = 140
        Label14.Text = "für mehrere AK`s drucken." & vbCrLf & vbCrLf
        Label13.Font = New Font("Arial", 9.75!, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New Point(66, 20)
        Label13.Margin = New Padding(2, 0, 2, 0)
        Label13.Name = "Label13"
        Label13.Size = New Size(221, 18)
        Label13.TabIndex = 139
        Label13.Text = "Laufzettel : für eine AK drucken." & vbCrLf & vbCrLf
        btn_Blanko_Laufzettel_schließen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        btn_Blanko_Laufzettel_schließen.Cursor = Cursors.Hand
        btn_Blanko_Laufzettel_schließen.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Blanko_Laufzettel_schließen.Image = CType(resources.GetObject("btn_Blanko_Laufzettel_schließen.Image"), Image)
        btn_Blanko_Laufzettel_schließen.ImageAlign = ContentAlignment.MiddleLeft
        btn_Blanko_Laufzettel_schließen.Location = New Point(17, 302)
        btn_Blanko_Laufzettel_schließen.Margin = New Padding(2, 3, 2, 3)
        btn_Blanko_Laufzettel_schließen.Name = "btn_Blanko_Laufzettel_schließen"
        btn_Blanko_Laufzettel_schließen.Size = New Size(115, 58)
        btn_Blanko_Laufzettel_schließen.TabIndex = 138
        btn_Blanko_Laufzettel_schließen.Text = "schließen"
        btn_Blanko_Laufzettel_schließen.TextAlign = ContentAlignment.MiddleRight
        btn_Blanko_Laufzettel_schließen.UseVisualStyleBackColor = False
        tb_Anzahl_Ausdrucke_Laufzettel.AutoCompleteSource = AutoCompleteSource.CustomSource
        tb_Anzahl_Ausdrucke_Laufzettel.Font = New Font("Microsoft Sans Serif", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        tb_Anzahl_Ausdrucke_Laufzettel.Location = New Point(370, 112)
        tb_Anzahl_Ausdrucke_Laufzettel.Margin = New Padding(4, 3, 4, 3)
        tb_Anzahl_Ausdrucke_Laufzettel.MaxLength = 2
        tb_Anzahl_Ausdrucke_Laufzettel.Name = "tb_Anzahl_Ausdrucke_Laufzettel"
        tb_Anzahl_Ausdrucke_Laufzettel.Size = New Size(43, 31)
        tb_Anzahl_Ausdrucke_Laufzettel.TabIndex = 70
        tb_Anzahl_Ausdrucke_Laufzettel.TabStop = False
        tb_Anzahl_Ausdrucke_Laufzettel.Text = "1"
        Label8.Font = New Font("Arial", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New Point(348, 75)
        Label8.Margin = New Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(81, 35)
        Label8.TabIndex = 69
        Label8.Text = "Anzahl der Ausdrucke:"
        GroupBox3.BackColor = Color.PeachPuff
        GroupBox3.Controls.Add(Me.GroupBox4)
        GroupBox3.Controls.Add(Me.rdb_Laufzettel_M)
        GroupBox3.Controls.Add(Me.rdb_Laufzettel_W)
        GroupBox3.Controls.Add(Me.btn_Blanko_Laufzettel_drucken)
        GroupBox3.Font = New Font("Times New Roman", 9.75!, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
        GroupBox3.Location = New Point(434, 60)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New Size(143, 470)
        GroupBox3.TabIndex = 54
        GroupBox3.TabStop = False
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_7)
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_6)
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_5)
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_4)
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_3)
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_2)
        GroupBox4.Controls.Add(Me.rdb_Sammellaufzettel_1)
        GroupBox4.Location = New Point(6, 88)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New Size(131, 274)
        GroupBox4.TabIndex = 58
        GroupBox4.TabStop = False
        GroupBox4.Text = "Alter von - bis"
        rdb_Sammellaufzettel_7.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_7.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_7.Location = New Point(13, 224)
        rdb_Sammellaufzettel_7.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_7.Name = "rdb_Sammellaufzettel_7"
        rdb_Sammellaufzettel_7.Size = New Size(103, 32)
        rdb_Sammellaufzettel_7.TabIndex = 64
        rdb_Sammellaufzettel_7.Text = "75 - 89"
        rdb_Sammellaufzettel_7.UseVisualStyleBackColor = True
        rdb_Sammellaufzettel_6.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_6.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_6.Location = New Point(13, 187)
        rdb_Sammellaufzettel_6.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_6.Name = "rdb_Sammellaufzettel_6"
        rdb_Sammellaufzettel_6.Size = New Size(103, 32)
        rdb_Sammellaufzettel_6.TabIndex = 63
        rdb_Sammellaufzettel_6.Text = "60 - 74"
        rdb_Sammellaufzettel_6.UseVisualStyleBackColor = True
        rdb_Sammellaufzettel_5.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_5.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_5.Location = New Point(13, 152)
        rdb_Sammellaufzettel_5.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_5.Name = "rdb_Sammellaufzettel_5"
        rdb_Sammellaufzettel_5.Size = New Size(103, 32)
        rdb_Sammellaufzettel_5.TabIndex = 62
        rdb_Sammellaufzettel_5.Text = "45 - 59"
        rdb_Sammellaufzettel_5.UseVisualStyleBackColor = True
        rdb_Sammellaufzettel_4.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_4.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_4.Location = New Point(13, 117)
        rdb_Sammellaufzettel_4.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_4.Name = "rdb_Sammellaufzettel_4"
        rdb_Sammellaufzettel_4.Size = New Size(103, 32)
        rdb_Sammellaufzettel_4.TabIndex = 61
        rdb_Sammellaufzettel_4.Text = "30 - 44"
        rdb_Sammellaufzettel_4.UseVisualStyleBackColor = True
        rdb_Sammellaufzettel_3.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_3.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_3.Location = New Point(13, 80)
        rdb_Sammellaufzettel_3.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_3.Name = "rdb_Sammellaufzettel_3"
        rdb_Sammellaufzettel_3.Size = New Size(103, 32)
        rdb_Sammellaufzettel_3.TabIndex = 60
        rdb_Sammellaufzettel_3.Text = "18 - 29"
        rdb_Sammellaufzettel_3.UseVisualStyleBackColor = True
        rdb_Sammellaufzettel_2.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_2.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_2.Location = New Point(13, 50)
        rdb_Sammellaufzettel_2.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_2.Name = "rdb_Sammellaufzettel_2"
        rdb_Sammellaufzettel_2.Size = New Size(103, 32)
        rdb_Sammellaufzettel_2.TabIndex = 59
        rdb_Sammellaufzettel_2.Text = "12 - 17"
        rdb_Sammellaufzettel_2.UseVisualStyleBackColor = True
        rdb_Sammellaufzettel_1.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Sammellaufzettel_1.ImageAlign = ContentAlignment.TopLeft
        rdb_Sammellaufzettel_1.Location = New Point(13, 22)
        rdb_Sammellaufzettel_1.Margin = New Padding(2, 3, 2, 3)
        rdb_Sammellaufzettel_1.Name = "rdb_Sammellaufzettel_1"
        rdb_Sammellaufzettel_1.Size = New Size(103, 32)
        rdb_Sammellaufzettel_1.TabIndex = 58
        rdb_Sammellaufzettel_1.Text = "6 - 11"
        rdb_Sammellaufzettel_1.UseVisualStyleBackColor = True
        rdb_Laufzettel_M.AutoSize = True
        rdb_Laufzettel_M.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Laufzettel_M.Location = New Point(15, 57)
        rdb_Laufzettel_M.Margin = New Padding(2, 3, 2, 3)
        rdb_Laufzettel_M.Name = "rdb_Laufzettel_M"
        rdb_Laufzettel_M.Size = New Size(84, 19)
        rdb_Laufzettel_M.TabIndex = 56
        rdb_Laufzettel_M.Text = "männlich"
        rdb_Laufzettel_M.UseVisualStyleBackColor = True
        rdb_Laufzettel_W.AutoSize = True
        rdb_Laufzettel_W.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        rdb_Laufzettel_W.Location = New Point(15, 28)
        rdb_Laufzettel_W.Margin = New Padding(2, 3, 2, 3)
        rdb_Laufzettel_W.Name = "rdb_Laufzettel_W"
        rdb_Laufzettel_W.Size = New Size(78, 19)
        rdb_Laufzettel_W.TabIndex = 55
        rdb_Laufzettel_W.Text = "weiblich"
        rdb_Laufzettel_W.UseVisualStyleBackColor = True
        btn_Blanko_Laufzettel_drucken.BackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        btn_Blanko_Laufzettel_drucken.Cursor = Cursors.Hand
        btn_Blanko_Laufzettel_drucken.FlatStyle = FlatStyle.Flat
        btn_Blanko_Laufzettel_drucken.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Blanko_Laufzettel_drucken.Image = CType(resources.GetObject("btn_Blanko_Laufzettel_drucken.Image"), Image)
        btn_Blanko_Laufzettel_drucken.Location = New Point(19, 375)
        btn_Blanko_Laufzettel_drucken.Margin = New Padding(2, 3, 2, 3)
        btn_Blanko_Laufzettel_drucken.Name = "btn_Blanko_Laufzettel_drucken"
        btn_Blanko_Laufzettel_drucken.Size = New Size(115, 64)
        btn_Blanko_Laufzettel_drucken.TabIndex = 54
        btn_Blanko_Laufzettel_drucken.TextAlign = ContentAlignment.MiddleRight
        btn_Blanko_Laufzettel_drucken.UseVisualStyleBackColor = False
        btn_Laufzettel_blanko_hoch_drucken.BackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        btn_Laufzettel_blanko_hoch_drucken.Cursor = Cursors.Hand
        btn_Laufzettel_blanko_hoch_drucken.Enabled = False
        btn_Laufzettel_blanko_hoch_drucken.FlatStyle = FlatStyle.Flat
        btn_Laufzettel_blanko_hoch_drucken.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Laufzettel_blanko_hoch_drucken.Image = CType(resources.GetObject("btn_Laufzettel_blanko_hoch_drucken.Image"), Image)
        btn_Laufzettel_blanko_hoch_drucken.ImageAlign = ContentAlignment.MiddleLeft
        btn_Laufzettel_blanko_hoch_drucken.Location = New Point(17, 232)
        btn_Laufzettel_blanko_hoch_drucken.Margin = New Padding(2, 3, 2, 3)
        btn_Laufzettel_blanko_hoch_drucken.Name = "btn_Laufzettel_blanko_hoch_drucken"
        btn_Laufzettel_blanko_hoch_drucken.Size = New Size(115, 64)
        btn_Laufzettel_blanko_hoch_drucken.TabIndex = 50
        btn_Laufzettel_blanko_hoch_drucken.Text = "gewählte Laufzettel" & vbCrLf & "A4 hoch" & vbCrLf & "drucken"
        btn_Laufzettel_blanko_hoch_drucken.TextAlign = ContentAlignment.MiddleRight
        btn_Laufzettel_blanko_hoch_drucken.UseVisualStyleBackColor = False
        btn_Laufzettel_Blanko_quer_drucken.BackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        btn_Laufzettel_Blanko_quer_drucken.Cursor = Cursors.Hand
        btn_Laufzettel_Blanko_quer_drucken.Enabled = False
        btn_Laufzettel_Blanko_quer_drucken.FlatStyle = FlatStyle.Flat
        btn_Laufzettel_Blanko_quer_drucken.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        btn_Laufzettel_Blanko_quer_drucken.Image = CType(resources.GetObject("btn_Laufzettel_Blanko_quer_drucken.Image"), Image)
        btn_Laufzettel_Blanko_quer_drucken.ImageAlign = ContentAlignment.MiddleLeft
        btn_Laufzettel_Blanko_quer_drucken.Location = New Point(17, 156)
        btn_Laufzettel_Blanko_quer_drucken.Margin = New Padding(2, 3, 2, 3)
        btn_Laufzettel_Blanko_quer_drucken.Name = "btn_Laufzettel_Blanko_quer_drucken"
        btn_Laufzettel_Blanko_quer_drucken.Size = New Size(115, 64)
        btn_Laufzettel_Blanko_quer_drucken.TabIndex = 48
        btn_Laufzettel_Blanko_quer_drucken.Text = "gewählte Laufzettel" & vbCrLf & "A4 quer" & vbCrLf & "drucken"
        btn_Laufzettel_Blanko_quer_drucken.TextAlign = ContentAlignment.MiddleRight
        btn_Laufzettel_Blanko_quer_drucken.UseVisualStyleBackColor = False
        Label7.Font = New Font("Arial", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New Point(17, 97)
        Label7.Margin = New Padding(2, 0, 2, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(114, 41)
        Label7.TabIndex = 47
        Label7.Text = "Mehrfachwahl" & vbCrLf & "möglich"
        lst_Laufzettel_AK_M.Font = New Font("Arial", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lst_Laufzettel_AK_M.FormattingEnabled = True
        lst_Laufzettel_AK_M.ItemHeight = 15
        lst_Laufzettel_AK_M.Location = New Point(140, 75)
        lst_Laufzettel_AK_M.Name = "lst_Laufzettel_AK_M"
        lst_Laufzettel_AK_M.SelectionMode = SelectionMode.MultiSimple
        lst_Laufzettel_AK_M.Size = New Size(75, 364)
        lst_Laufzettel_AK_M.TabIndex = 25
        AutoScaleDimensions = New SizeF(6.0!, 14.0!)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1540, 845)
        ControlBox = False
        Controls.Add(Me.grp_Startlisten)
        Controls.Add(Me.grp_Laufzettel_drucken)
        Controls.Add(Me.grp_Bedingen_Beh)
        Controls.Add(Me.grp_Bedingungen)
        Controls.Add(Me.grp_Prüfdatum)
        Controls.Add(Me.btn_Prüfdatum)
        Controls.Add(Me.grp_Filter)
        Controls.Add(Me.GroupBox5)
        Controls.Add(Me.chk_Familienmitglieder_mitUrkunde)
        Controls.Add(Me.rdb_Familien_mit_Urkunden)
        Controls.Add(Me.DaGr_DisziplinDrucken)
        Controls.Add(Me.grp_Auswahllisten)
        Controls.Add(Me.btn_Bericht_Familien)
        Controls.Add(Me.btn_Bericht_bicolor)
        Controls.Add(Me.lbl_GesperrteDS)
        Controls.Add(Me.DaGr_Vereine)
        Controls.Add(Me.DaGr_Namen)
        Controls.Add(Me.rdb_Familienmitglieder_alle)
        Controls.Add(Me.btn_Bericht_Urkunden)
        Controls.Add(Me.btn_Sammellaufzettel)
        Controls.Add(Me.btn_Laufzettel_Satz_drucken)
        Controls.Add(Me.Label5)
        Controls.Add(Me.cmd_Hilfe)
        Controls.Add(Me.btn_Bestenliste)
        Controls.Add(Me.btn_Startlisten)
        Controls.Add(Me.btn_ohneUrkunde)
        Controls.Add(Me.btn_nurUrkunden)
        Controls.Add(Me.btn_alleDatensätze)
        Controls.Add(Me.btn_Bedingungen_drucken)
        Controls.Add(Me.btn_Schließen)
        Controls.Add(Me.Label10)
        Controls.Add(Me.ShapeContainer2)
        Font = New Font("Times New Roman", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        FormBorderStyle = FormBorderStyle.FixedSingle
        KeyPreview = True
        Margin = New Padding(2, 3, 2, 3)
        Name = "frm_Ausdrucke"
        Text = "Auswertungen und Ausdrucke"
        WindowState = FormWindowState.Maximized
        grp_Filter.ResumeLayout(False)
        Grp_Bestenliste_anzeigen.ResumeLayout(False)
        Grp_Bestenliste_anzeigen.PerformLayout()
        CType(DaGr_Bestenliste, ComponentModel.ISupportInitialize).EndInit()
        grp_Bestenliste.ResumeLayout(False)
        grp_Bestenliste.PerformLayout()
        GroupBox7.ResumeLayout(False)
        GroupBox7.PerformLayout()
        grp_EinstellungenStartlisten.ResumeLayout(False)
        grp_Sammellaufzettel_DSA.ResumeLayout(False)
        grp_Sammellaufzettel_DSA.PerformLayout()
        grp_Sammellaufzettel_DIN4.ResumeLayout(False)
        grp_Sammellaufzettel_DIN4.PerformLayout()
        GroupBox2.ResumeLayout(False)
        grp_Filter_Startlisten.ResumeLayout(False)
        grp_Sammellaufzettel_BJS.ResumeLayout(False)
        grp_Sammellaufzettel_BJS.PerformLayout()
        grp_Riegeneinteilung.ResumeLayout(False)
        grp_Riegeneinteilung.PerformLayout()
        grp_Filter_Sparte_Gruppe.ResumeLayout(False)
        grp_Filter_Sparte_Gruppe.PerformLayout()
        grp_Behinderten.ResumeLayout(False)
        grp_Behinderten.PerformLayout()
        CType(DaGr_Anzeige, ComponentModel.ISupportInitialize).EndInit()
        grp_AKs.ResumeLayout(False)
        grp_AKs.PerformLayout()
        grp_Filter_Geschlecht.ResumeLayout(False)
        grp_Filter_Geschlecht.PerformLayout()
        grp_Serie_Datensatz.ResumeLayout(False)
        grp_Serie_Datensatz.PerformLayout()
        grp_Startlisten.ResumeLayout(False)
        grp_Startlisten.PerformLayout()
        GroupBox6.ResumeLayout(False)
        GroupBox6.PerformLayout()
        CType(DaGr_Gruppe4, ComponentModel.ISupportInitialize).EndInit()
        CType(DaGr_Gruppe3, ComponentModel.ISupportInitialize).EndInit()
        CType(DaGr_Gruppe2, ComponentModel.ISupportInitialize).EndInit()
        CType(DaGr_Gruppe1, ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        CType(DaGr_Vereine, ComponentModel.ISupportInitialize).EndInit()
        grp_Auswahllisten.ResumeLayout(False)
        grp_Auswahllisten.PerformLayout()
        grp_Startnummern_drucken.ResumeLayout(False)
        grp_Startnummern_drucken.PerformLayout()
        grp_Urkunden_Spezial.ResumeLayout(False)
        grp_Urkunden_Spezial.PerformLayout()
        CType(DaGr_Serie, ComponentModel.ISupportInitialize).EndInit()
        grp_Prüfkarten.ResumeLayout(False)
        grp_Prüfkarten.PerformLayout()
        CType(DaGr_Namen, ComponentModel.ISupportInitialize).EndInit()
        grp_Bedingungen.ResumeLayout(False)
        grp_Bedingungen.PerformLayout()
        CType(DaGr_DisziplinDrucken, ComponentModel.ISupportInitialize).EndInit()
        grp_Bedingen_Beh.ResumeLayout(False)
        grp_Bedingen_Beh.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        grp_Prüfdatum.ResumeLayout(False)
        CType(DaGr_Prüfdatum, ComponentModel.ISupportInitialize).EndInit()
        grp_Laufzettel_drucken.ResumeLayout(False)
        grp_Laufzettel_drucken.PerformLayout()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        GroupBox4.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
