Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    '## Achtung: Für die Bearbeitung verwenden Sie den Windows Form-Designer.  
    '## Der Code kann damit nicht bearbeitet werden. Die Bearbeitung mit 
    '## dem Code-Editor kann zu Fehlern führen.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl_Ausgleichsbedingung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Ausgleichsbedingung.Location = New System.Drawing.Point(9, 16)
        Me.lbl_Ausgleichsbedingung.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Ausgleichsbedingung.Name = "lbl_Ausgleichsbedingung"
        Me.lbl_Ausgleichsbedingung.Size = New System.Drawing.Size(318, 21)
        Me.lbl_Ausgleichsbedingung.TabIndex = 107
        Me.lbl_Ausgleichsbedingung.Text = "Ausgleichbedingung eingeben "
        Me.lbl_Ausgleichsbedingung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_Beh_Ausgleichsbedingung
        '
        Me.tb_Beh_Ausgleichsbedingung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_Beh_Ausgleichsbedingung.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Beh_Ausgleichsbedingung.Location = New System.Drawing.Point(7, 40)
        Me.tb_Beh_Ausgleichsbedingung.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Beh_Ausgleichsbedingung.MaxLength = 35
        Me.tb_Beh_Ausgleichsbedingung.Name = "tb_Beh_Ausgleichsbedingung"
        Me.tb_Beh_Ausgleichsbedingung.Size = New System.Drawing.Size(316, 25)
        Me.tb_Beh_Ausgleichsbedingung.TabIndex = 106
        '
        'cmd_Hilfe_behindert
        '
        Me.cmd_Hilfe_behindert.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_Hilfe_behindert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Hilfe_behindert.Image = CType(resources.GetObject("cmd_Hilfe_behindert.Image"), System.Drawing.Image)
        Me.cmd_Hilfe_behindert.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hilfe_behindert.Location = New System.Drawing.Point(659, 153)
        Me.cmd_Hilfe_behindert.Name = "cmd_Hilfe_behindert"
        Me.cmd_Hilfe_behindert.Size = New System.Drawing.Size(61, 41)
        Me.cmd_Hilfe_behindert.TabIndex = 105
        Me.cmd_Hilfe_behindert.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Hilfe_behindert.UseVisualStyleBackColor = False
        '
        'grp_Urkunde_behindert1
        '
        Me.grp_Urkunde_behindert1.Controls.Add(Me.opt_Urkunde_ohne_Behindert)
        Me.grp_Urkunde_behindert1.Controls.Add(Me.opt_Urkunde_Gold_Behindert)
        Me.grp_Urkunde_behindert1.Controls.Add(Me.opt_Urkunde_Silber_Behindert)
        Me.grp_Urkunde_behindert1.Controls.Add(Me.opt_Urkunde_Bronze_Behindert)
        Me.grp_Urkunde_behindert1.Location = New System.Drawing.Point(47, 96)
        Me.grp_Urkunde_behindert1.Name = "grp_Urkunde_behindert1"
        Me.grp_Urkunde_behindert1.Size = New System.Drawing.Size(232, 32)
        Me.grp_Urkunde_behindert1.TabIndex = 59
        Me.grp_Urkunde_behindert1.TabStop = False
        '
        'opt_Urkunde_ohne_Behindert
        '
        Me.opt_Urkunde_ohne_Behindert.AutoSize = True
        Me.opt_Urkunde_ohne_Behindert.Checked = True
        Me.opt_Urkunde_ohne_Behindert.Location = New System.Drawing.Point(146, 10)
        Me.opt_Urkunde_ohne_Behindert.Name = "opt_Urkunde_ohne_Behindert"
        Me.opt_Urkunde_ohne_Behindert.Size = New System.Drawing.Size(87, 20)
        Me.opt_Urkunde_ohne_Behindert.TabIndex = 3
        Me.opt_Urkunde_ohne_Behindert.TabStop = True
        Me.opt_Urkunde_ohne_Behindert.Text = "kein Wert"
        Me.opt_Urkunde_ohne_Behindert.UseVisualStyleBackColor = True
        '
        'opt_Urkunde_Gold_Behindert
        '
        Me.opt_Urkunde_Gold_Behindert.AutoSize = True
        Me.opt_Urkunde_Gold_Behindert.Location = New System.Drawing.Point(95, 10)
        Me.opt_Urkunde_Gold_Behindert.Name = "opt_Urkunde_Gold_Behindert"
        Me.opt_Urkunde_Gold_Behindert.Size = New System.Drawing.Size(44, 20)
        Me.opt_Urkunde_Gold_Behindert.TabIndex = 2
        Me.opt_Urkunde_Gold_Behindert.Text = "Go"
        Me.opt_Urkunde_Gold_Behindert.UseVisualStyleBackColor = True
        '
        'opt_Urkunde_Silber_Behindert
        '
        Me.opt_Urkunde_Silber_Behindert.AutoSize = True
        Me.opt_Urkunde_Silber_Behindert.Location = New System.Drawing.Point(51, 10)
        Me.opt_Urkunde_Silber_Behindert.Name = "opt_Urkunde_Silber_Behindert"
        Me.opt_Urkunde_Silber_Behindert.Size = New System.Drawing.Size(39, 20)
        Me.opt_Urkunde_Silber_Behindert.TabIndex = 1
        Me.opt_Urkunde_Silber_Behindert.Text = "Si"
        Me.opt_Urkunde_Silber_Behindert.UseVisualStyleBackColor = True
        '
        'opt_Urkunde_Bronze_Behindert
        '
        Me.opt_Urkunde_Bronze_Behindert.AutoSize = True
        Me.opt_Urkunde_Bronze_Behindert.Location = New System.Drawing.Point(6, 10)
        Me.opt_Urkunde_Bronze_Behindert.Name = "opt_Urkunde_Bronze_Behindert"
        Me.opt_Urkunde_Bronze_Behindert.Size = New System.Drawing.Size(40, 20)
        Me.opt_Urkunde_Bronze_Behindert.TabIndex = 0
        Me.opt_Urkunde_Bronze_Behindert.Text = "Br"
        Me.opt_Urkunde_Bronze_Behindert.UseVisualStyleBackColor = True
        '
        'btn_beh_Ausgleichsdisziplin
        '
        Me.btn_beh_Ausgleichsdisziplin.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_beh_Ausgleichsdisziplin.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_beh_Ausgleichsdisziplin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_beh_Ausgleichsdisziplin.Location = New System.Drawing.Point(189, 136)
        Me.btn_beh_Ausgleichsdisziplin.Name = "btn_beh_Ausgleichsdisziplin"
        Me.btn_beh_Ausgleichsdisziplin.Size = New System.Drawing.Size(102, 70)
        Me.btn_beh_Ausgleichsdisziplin.TabIndex = 151
        Me.btn_beh_Ausgleichsdisziplin.Text = "Ausgleichs-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "disziplin" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eingeben"
        Me.btn_beh_Ausgleichsdisziplin.UseVisualStyleBackColor = False
        '
        'lst_Disziplinen
        '
        Me.lst_Disziplinen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lst_Disziplinen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_Disziplinen.ItemHeight = 15
        Me.lst_Disziplinen.Location = New System.Drawing.Point(435, 278)
        Me.lst_Disziplinen.Name = "lst_Disziplinen"
        Me.lst_Disziplinen.Size = New System.Drawing.Size(63, 4)
        Me.lst_Disziplinen.TabIndex = 99
        Me.lst_Disziplinen.Visible = False
        '
        'grp_Verbessern
        '
        Me.grp_Verbessern.Controls.Add(Me.grp_Abzeichen_bestellen)
        Me.grp_Verbessern.Controls.Add(Me.lbl_Verbessern_JA)
        Me.grp_Verbessern.Controls.Add(Me.lbl_verbessern_Nein)
        Me.grp_Verbessern.Controls.Add(Me.lbl_Info_verbessern)
        Me.grp_Verbessern.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Verbessern.Location = New System.Drawing.Point(303, 131)
        Me.grp_Verbessern.Name = "grp_Verbessern"
        Me.grp_Verbessern.Size = New System.Drawing.Size(465, 63)
        Me.grp_Verbessern.TabIndex = 148
        Me.grp_Verbessern.TabStop = False
        Me.grp_Verbessern.Text = "will sich noch verbessern ?"
        '
        'grp_Abzeichen_bestellen
        '
        Me.grp_Abzeichen_bestellen.Controls.Add(Me.lbl_Abzeichen_Ja)
        Me.grp_Abzeichen_bestellen.Controls.Add(Me.lbl_Abzeichen_Nein)
        Me.grp_Abzeichen_bestellen.Location = New System.Drawing.Point(254, 1)
        Me.grp_Abzeichen_bestellen.Name = "grp_Abzeichen_bestellen"
        Me.grp_Abzeichen_bestellen.Size = New System.Drawing.Size(181, 62)
        Me.grp_Abzeichen_bestellen.TabIndex = 119
        Me.grp_Abzeichen_bestellen.TabStop = False
        Me.grp_Abzeichen_bestellen.Text = "Abzeichen bestellen"
        '
        'lbl_Abzeichen_Ja
        '
        Me.lbl_Abzeichen_Ja.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abzeichen_Ja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Abzeichen_Ja.Image = My.Resources.Resources.OK_32
        Me.lbl_Abzeichen_Ja.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Abzeichen_Ja.Location = New System.Drawing.Point(6, 21)
        Me.lbl_Abzeichen_Ja.Name = "lbl_Abzeichen_Ja"
        Me.lbl_Abzeichen_Ja.Size = New System.Drawing.Size(66, 38)
        Me.lbl_Abzeichen_Ja.TabIndex = 120
        Me.lbl_Abzeichen_Ja.Text = "JA"
        Me.lbl_Abzeichen_Ja.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Abzeichen_Nein
        '
        Me.lbl_Abzeichen_Nein.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abzeichen_Nein.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Abzeichen_Nein.Image = My.Resources.Resources.OK_32
        Me.lbl_Abzeichen_Nein.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Abzeichen_Nein.Location = New System.Drawing.Point(78, 21)
        Me.lbl_Abzeichen_Nein.Name = "lbl_Abzeichen_Nein"
        Me.lbl_Abzeichen_Nein.Size = New System.Drawing.Size(78, 38)
        Me.lbl_Abzeichen_Nein.TabIndex = 119
        Me.lbl_Abzeichen_Nein.Text = "Nein"
        Me.lbl_Abzeichen_Nein.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Verbessern_JA
        '
        Me.lbl_Verbessern_JA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Verbessern_JA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Verbessern_JA.Image = My.Resources.Resources.OK_32
        Me.lbl_Verbessern_JA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Verbessern_JA.Location = New System.Drawing.Point(7, 20)
        Me.lbl_Verbessern_JA.Name = "lbl_Verbessern_JA"
        Me.lbl_Verbessern_JA.Size = New System.Drawing.Size(66, 38)
        Me.lbl_Verbessern_JA.TabIndex = 116
        Me.lbl_Verbessern_JA.Text = "JA"
        Me.lbl_Verbessern_JA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_verbessern_Nein
        '
        Me.lbl_verbessern_Nein.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_verbessern_Nein.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_verbessern_Nein.Image = My.Resources.Resources.OK_32
        Me.lbl_verbessern_Nein.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_verbessern_Nein.Location = New System.Drawing.Point(78, 21)
        Me.lbl_verbessern_Nein.Name = "lbl_verbessern_Nein"
        Me.lbl_verbessern_Nein.Size = New System.Drawing.Size(78, 38)
        Me.lbl_verbessern_Nein.TabIndex = 115
        Me.lbl_verbessern_Nein.Text = "Nein" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F5)"
        Me.lbl_verbessern_Nein.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Info_verbessern
        '
        Me.lbl_Info_verbessern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_verbessern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_verbessern.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_verbessern.Image = CType(resources.GetObject("lbl_Info_verbessern.Image"), System.Drawing.Image)
        Me.lbl_Info_verbessern.Location = New System.Drawing.Point(191, 22)
        Me.lbl_Info_verbessern.Name = "lbl_Info_verbessern"
        Me.lbl_Info_verbessern.Size = New System.Drawing.Size(34, 38)
        Me.lbl_Info_verbessern.TabIndex = 113
        '
        'cbo_Prüfer
        '
        Me.cbo_Prüfer.FormattingEnabled = True
        Me.cbo_Prüfer.Location = New System.Drawing.Point(860, 299)
        Me.cbo_Prüfer.MaxDropDownItems = 20
        Me.cbo_Prüfer.Name = "cbo_Prüfer"
        Me.cbo_Prüfer.Size = New System.Drawing.Size(68, 24)
        Me.cbo_Prüfer.Sorted = True
        Me.cbo_Prüfer.TabIndex = 144
        Me.cbo_Prüfer.TabStop = False
        Me.cbo_Prüfer.Visible = False
        '
        'grp_DSA_Stufen
        '
        Me.grp_DSA_Stufen.Controls.Add(Me.lbl_Ergebnis1)
        Me.grp_DSA_Stufen.Controls.Add(Me.lbl_Ergebnis4)
        Me.grp_DSA_Stufen.Controls.Add(Me.lbl_Ergebnis3)
        Me.grp_DSA_Stufen.Controls.Add(Me.lbl_Ergebnis2)
        Me.grp_DSA_Stufen.Location = New System.Drawing.Point(172, 20)
        Me.grp_DSA_Stufen.Name = "grp_DSA_Stufen"
        Me.grp_DSA_Stufen.Size = New System.Drawing.Size(56, 110)
        Me.grp_DSA_Stufen.TabIndex = 142
        Me.grp_DSA_Stufen.TabStop = False
        '
        'lbl_Ergebnis1
        '
        Me.lbl_Ergebnis1.BackColor = System.Drawing.Color.Salmon
        Me.lbl_Ergebnis1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ergebnis1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Ergebnis1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Ergebnis1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Ergebnis1.Location = New System.Drawing.Point(1, 16)
        Me.lbl_Ergebnis1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Ergebnis1.Name = "lbl_Ergebnis1"
        Me.lbl_Ergebnis1.Size = New System.Drawing.Size(52, 22)
        Me.lbl_Ergebnis1.TabIndex = 102
        Me.lbl_Ergebnis1.Text = "erfüllt"
        Me.lbl_Ergebnis1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Ergebnis4
        '
        Me.lbl_Ergebnis4.BackColor = System.Drawing.Color.White
        Me.lbl_Ergebnis4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ergebnis4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Ergebnis4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Ergebnis4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Ergebnis4.Location = New System.Drawing.Point(1, 84)
        Me.lbl_Ergebnis4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Ergebnis4.Name = "lbl_Ergebnis4"
        Me.lbl_Ergebnis4.Size = New System.Drawing.Size(52, 21)
        Me.lbl_Ergebnis4.TabIndex = 101
        Me.lbl_Ergebnis4.Text = "Gruppe 4"
        Me.lbl_Ergebnis4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Ergebnis3
        '
        Me.lbl_Ergebnis3.BackColor = System.Drawing.Color.White
        Me.lbl_Ergebnis3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ergebnis3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Ergebnis3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Ergebnis3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Ergebnis3.Location = New System.Drawing.Point(1, 60)
        Me.lbl_Ergebnis3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Ergebnis3.Name = "lbl_Ergebnis3"
        Me.lbl_Ergebnis3.Size = New System.Drawing.Size(52, 21)
        Me.lbl_Ergebnis3.TabIndex = 100
        Me.lbl_Ergebnis3.Text = "Gruppe 3"
        Me.lbl_Ergebnis3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Ergebnis2
        '
        Me.lbl_Ergebnis2.BackColor = System.Drawing.Color.White
        Me.lbl_Ergebnis2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ergebnis2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Ergebnis2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Ergebnis2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Ergebnis2.Location = New System.Drawing.Point(1, 38)
        Me.lbl_Ergebnis2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Ergebnis2.Name = "lbl_Ergebnis2"
        Me.lbl_Ergebnis2.Size = New System.Drawing.Size(52, 22)
        Me.lbl_Ergebnis2.TabIndex = 99
        Me.lbl_Ergebnis2.Text = "Gruppe 2"
        Me.lbl_Ergebnis2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lst_Abnahmeorte_Dateneingabe
        '
        Me.lst_Abnahmeorte_Dateneingabe.FormattingEnabled = True
        Me.lst_Abnahmeorte_Dateneingabe.ItemHeight = 16
        Me.lst_Abnahmeorte_Dateneingabe.Location = New System.Drawing.Point(797, 139)
        Me.lst_Abnahmeorte_Dateneingabe.Name = "lst_Abnahmeorte_Dateneingabe"
        Me.lst_Abnahmeorte_Dateneingabe.Size = New System.Drawing.Size(89, 4)
        Me.lst_Abnahmeorte_Dateneingabe.Sorted = True
        Me.lst_Abnahmeorte_Dateneingabe.TabIndex = 135
        '
        'tb_Letzte_UrkNr
        '
        Me.tb_Letzte_UrkNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Letzte_UrkNr.Location = New System.Drawing.Point(936, 231)
        Me.tb_Letzte_UrkNr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Letzte_UrkNr.MaxLength = 30
        Me.tb_Letzte_UrkNr.Name = "tb_Letzte_UrkNr"
        Me.tb_Letzte_UrkNr.Size = New System.Drawing.Size(230, 22)
        Me.tb_Letzte_UrkNr.TabIndex = 136
        Me.tb_Letzte_UrkNr.TabStop = False
        Me.tb_Letzte_UrkNr.Text = "1234567890123456789012345"
        '
        'ProgBar2
        '
        Me.ProgBar2.Location = New System.Drawing.Point(309, 228)
        Me.ProgBar2.Name = "ProgBar2"
        Me.ProgBar2.Size = New System.Drawing.Size(535, 10)
        Me.ProgBar2.TabIndex = 129
        Me.ProgBar2.Visible = False
        '
        'ProgBar1
        '
        Me.ProgBar1.Location = New System.Drawing.Point(309, 242)
        Me.ProgBar1.Name = "ProgBar1"
        Me.ProgBar1.Size = New System.Drawing.Size(535, 10)
        Me.ProgBar1.TabIndex = 127
        Me.ProgBar1.Visible = False
        '
        'lbl_UrkNraktuell
        '
        Me.lbl_UrkNraktuell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_UrkNraktuell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_UrkNraktuell.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_UrkNraktuell.Location = New System.Drawing.Point(136, 209)
        Me.lbl_UrkNraktuell.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_UrkNraktuell.Name = "lbl_UrkNraktuell"
        Me.lbl_UrkNraktuell.Size = New System.Drawing.Size(175, 21)
        Me.lbl_UrkNraktuell.TabIndex = 121
        Me.lbl_UrkNraktuell.Text = "Urk.Nr. / Urk. beurkundet"
        Me.lbl_UrkNraktuell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_letzteUrkundeJahr
        '
        Me.lbl_letzteUrkundeJahr.BackColor = System.Drawing.Color.White
        Me.lbl_letzteUrkundeJahr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_letzteUrkundeJahr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_letzteUrkundeJahr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_letzteUrkundeJahr.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_letzteUrkundeJahr.Location = New System.Drawing.Point(994, 206)
        Me.lbl_letzteUrkundeJahr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_letzteUrkundeJahr.Name = "lbl_letzteUrkundeJahr"
        Me.lbl_letzteUrkundeJahr.Size = New System.Drawing.Size(49, 21)
        Me.lbl_letzteUrkundeJahr.TabIndex = 120
        Me.lbl_letzteUrkundeJahr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_aktuelle_Disziplin
        '
        Me.lbl_aktuelle_Disziplin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_aktuelle_Disziplin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_aktuelle_Disziplin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_aktuelle_Disziplin.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_aktuelle_Disziplin.Location = New System.Drawing.Point(230, 18)
        Me.lbl_aktuelle_Disziplin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_aktuelle_Disziplin.Name = "lbl_aktuelle_Disziplin"
        Me.lbl_aktuelle_Disziplin.Size = New System.Drawing.Size(484, 15)
        Me.lbl_aktuelle_Disziplin.TabIndex = 114
        Me.lbl_aktuelle_Disziplin.Text = "aktuell disziplion"
        Me.lbl_aktuelle_Disziplin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_aktuelle_Disziplin.Visible = False
        '
        'lbl_AnzahlGold
        '
        Me.lbl_AnzahlGold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnzahlGold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_AnzahlGold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AnzahlGold.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_AnzahlGold.Location = New System.Drawing.Point(69, 231)
        Me.lbl_AnzahlGold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnzahlGold.Name = "lbl_AnzahlGold"
        Me.lbl_AnzahlGold.Size = New System.Drawing.Size(36, 21)
        Me.lbl_AnzahlGold.TabIndex = 113
        Me.lbl_AnzahlGold.Text = "0"
        Me.lbl_AnzahlGold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_AnzahlSilber
        '
        Me.lbl_AnzahlSilber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnzahlSilber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_AnzahlSilber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AnzahlSilber.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_AnzahlSilber.Location = New System.Drawing.Point(69, 200)
        Me.lbl_AnzahlSilber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnzahlSilber.Name = "lbl_AnzahlSilber"
        Me.lbl_AnzahlSilber.Size = New System.Drawing.Size(36, 21)
        Me.lbl_AnzahlSilber.TabIndex = 112
        Me.lbl_AnzahlSilber.Text = "0"
        Me.lbl_AnzahlSilber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Location = New System.Drawing.Point(5, 231)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(63, 21)
        Me.Label26.TabIndex = 111
        Me.Label26.Text = "Gold"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Location = New System.Drawing.Point(5, 200)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 21)
        Me.Label25.TabIndex = 110
        Me.Label25.Text = "Silber"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.Location = New System.Drawing.Point(5, 173)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 21)
        Me.Label24.TabIndex = 109
        Me.Label24.Text = "Bronze"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_AnzahlBronze
        '
        Me.lbl_AnzahlBronze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnzahlBronze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_AnzahlBronze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AnzahlBronze.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_AnzahlBronze.Location = New System.Drawing.Point(69, 173)
        Me.lbl_AnzahlBronze.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnzahlBronze.Name = "lbl_AnzahlBronze"
        Me.lbl_AnzahlBronze.Size = New System.Drawing.Size(36, 21)
        Me.lbl_AnzahlBronze.TabIndex = 106
        Me.lbl_AnzahlBronze.Text = "0"
        Me.lbl_AnzahlBronze.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Urkunde
        '
        Me.lbl_Urkunde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Urkunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Urkunde.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Urkunde.Location = New System.Drawing.Point(9, 140)
        Me.lbl_Urkunde.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Urkunde.Name = "lbl_Urkunde"
        Me.lbl_Urkunde.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Urkunde.TabIndex = 105
        Me.lbl_Urkunde.Text = "ohne Urkunde"
        Me.lbl_Urkunde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaskBox_Nullwert
        '
        Me.MaskBox_Nullwert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskBox_Nullwert.Location = New System.Drawing.Point(18, 274)
        Me.MaskBox_Nullwert.Name = "MaskBox_Nullwert"
        Me.MaskBox_Nullwert.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.MaskBox_Nullwert.Size = New System.Drawing.Size(69, 22)
        Me.MaskBox_Nullwert.TabIndex = 100
        Me.MaskBox_Nullwert.TabStop = False
        Me.MaskBox_Nullwert.Text = "werte1"
        Me.MaskBox_Nullwert.Visible = False
        '
        'mTb_Werte1
        '
        Me.mTb_Werte1.Enabled = False
        Me.mTb_Werte1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTb_Werte1.Location = New System.Drawing.Point(595, 36)
        Me.mTb_Werte1.Name = "mTb_Werte1"
        Me.mTb_Werte1.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTb_Werte1.Size = New System.Drawing.Size(100, 22)
        Me.mTb_Werte1.TabIndex = 93
        Me.mTb_Werte1.Text = "werte1"
        Me.mTb_Werte1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mTB_Abnahmedatum1
        '
        Me.mTB_Abnahmedatum1.AsciiOnly = True
        Me.mTB_Abnahmedatum1.BeepOnError = True
        Me.mTB_Abnahmedatum1.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mTB_Abnahmedatum1.Enabled = False
        Me.mTB_Abnahmedatum1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTB_Abnahmedatum1.Location = New System.Drawing.Point(698, 36)
        Me.mTB_Abnahmedatum1.Mask = "##,##,"
        Me.mTB_Abnahmedatum1.Name = "mTB_Abnahmedatum1"
        Me.mTB_Abnahmedatum1.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTB_Abnahmedatum1.Size = New System.Drawing.Size(50, 22)
        Me.mTB_Abnahmedatum1.TabIndex = 94
        Me.mTB_Abnahmedatum1.TabStop = False
        Me.mTB_Abnahmedatum1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lbl_Disziplin1
        '
        Me.lbl_Disziplin1.BackColor = System.Drawing.Color.White
        Me.lbl_Disziplin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Disziplin1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Disziplin1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Disziplin1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Disziplin1.Location = New System.Drawing.Point(303, 38)
        Me.lbl_Disziplin1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Disziplin1.Name = "lbl_Disziplin1"
        Me.lbl_Disziplin1.Size = New System.Drawing.Size(290, 21)
        Me.lbl_Disziplin1.TabIndex = 94
        Me.lbl_Disziplin1.Tag = "1"
        Me.lbl_Disziplin1.Text = "Diziplin 1"
        Me.lbl_Disziplin1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mTb_Werte4
        '
        Me.mTb_Werte4.Enabled = False
        Me.mTb_Werte4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTb_Werte4.Location = New System.Drawing.Point(595, 104)
        Me.mTb_Werte4.Name = "mTb_Werte4"
        Me.mTb_Werte4.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTb_Werte4.Size = New System.Drawing.Size(100, 22)
        Me.mTb_Werte4.TabIndex = 74
        Me.mTb_Werte4.Text = "werte4"
        Me.mTb_Werte4.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mTb_Werte3
        '
        Me.mTb_Werte3.Enabled = False
        Me.mTb_Werte3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTb_Werte3.Location = New System.Drawing.Point(595, 81)
        Me.mTb_Werte3.Name = "mTb_Werte3"
        Me.mTb_Werte3.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTb_Werte3.Size = New System.Drawing.Size(100, 22)
        Me.mTb_Werte3.TabIndex = 70
        Me.mTb_Werte3.Text = "werte3"
        Me.mTb_Werte3.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mTb_Werte2
        '
        Me.mTb_Werte2.Enabled = False
        Me.mTb_Werte2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTb_Werte2.Location = New System.Drawing.Point(595, 58)
        Me.mTb_Werte2.Name = "mTb_Werte2"
        Me.mTb_Werte2.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTb_Werte2.Size = New System.Drawing.Size(100, 22)
        Me.mTb_Werte2.TabIndex = 66
        Me.mTb_Werte2.Text = "werte2"
        Me.mTb_Werte2.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mTB_Abnahmedatum4
        '
        Me.mTB_Abnahmedatum4.AsciiOnly = True
        Me.mTB_Abnahmedatum4.BeepOnError = True
        Me.mTB_Abnahmedatum4.Enabled = False
        Me.mTB_Abnahmedatum4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTB_Abnahmedatum4.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.mTB_Abnahmedatum4.Location = New System.Drawing.Point(698, 106)
        Me.mTB_Abnahmedatum4.Mask = "##,##,"
        Me.mTB_Abnahmedatum4.Name = "mTB_Abnahmedatum4"
        Me.mTB_Abnahmedatum4.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTB_Abnahmedatum4.Size = New System.Drawing.Size(50, 22)
        Me.mTB_Abnahmedatum4.TabIndex = 75
        Me.mTB_Abnahmedatum4.TabStop = False
        Me.mTB_Abnahmedatum4.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mTB_Abnahmedatum3
        '
        Me.mTB_Abnahmedatum3.AsciiOnly = True
        Me.mTB_Abnahmedatum3.BeepOnError = True
        Me.mTB_Abnahmedatum3.Enabled = False
        Me.mTB_Abnahmedatum3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTB_Abnahmedatum3.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.mTB_Abnahmedatum3.Location = New System.Drawing.Point(698, 83)
        Me.mTB_Abnahmedatum3.Mask = "##,##,"
        Me.mTB_Abnahmedatum3.Name = "mTB_Abnahmedatum3"
        Me.mTB_Abnahmedatum3.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTB_Abnahmedatum3.Size = New System.Drawing.Size(50, 22)
        Me.mTB_Abnahmedatum3.TabIndex = 71
        Me.mTB_Abnahmedatum3.TabStop = False
        Me.mTB_Abnahmedatum3.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mTB_Abnahmedatum2
        '
        Me.mTB_Abnahmedatum2.AsciiOnly = True
        Me.mTB_Abnahmedatum2.BeepOnError = True
        Me.mTB_Abnahmedatum2.Enabled = False
        Me.mTB_Abnahmedatum2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mTB_Abnahmedatum2.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.mTB_Abnahmedatum2.Location = New System.Drawing.Point(698, 58)
        Me.mTB_Abnahmedatum2.Mask = "##,##,"
        Me.mTB_Abnahmedatum2.Name = "mTB_Abnahmedatum2"
        Me.mTB_Abnahmedatum2.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.mTB_Abnahmedatum2.Size = New System.Drawing.Size(50, 22)
        Me.mTB_Abnahmedatum2.TabIndex = 67
        Me.mTB_Abnahmedatum2.TabStop = False
        Me.mTB_Abnahmedatum2.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'lbl_Disziplin4
        '
        Me.lbl_Disziplin4.BackColor = System.Drawing.Color.White
        Me.lbl_Disziplin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Disziplin4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Disziplin4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Disziplin4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Disziplin4.Location = New System.Drawing.Point(303, 105)
        Me.lbl_Disziplin4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Disziplin4.Name = "lbl_Disziplin4"
        Me.lbl_Disziplin4.Size = New System.Drawing.Size(290, 21)
        Me.lbl_Disziplin4.TabIndex = 66
        Me.lbl_Disziplin4.Tag = "4"
        Me.lbl_Disziplin4.Text = "Diziplin 4"
        Me.lbl_Disziplin4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Disziplin3
        '
        Me.lbl_Disziplin3.BackColor = System.Drawing.Color.White
        Me.lbl_Disziplin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Disziplin3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Disziplin3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Disziplin3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Disziplin3.Location = New System.Drawing.Point(303, 82)
        Me.lbl_Disziplin3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Disziplin3.Name = "lbl_Disziplin3"
        Me.lbl_Disziplin3.Size = New System.Drawing.Size(290, 21)
        Me.lbl_Disziplin3.TabIndex = 65
        Me.lbl_Disziplin3.Tag = "3"
        Me.lbl_Disziplin3.Text = "Diziplin 3"
        Me.lbl_Disziplin3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Disziplin2
        '
        Me.lbl_Disziplin2.BackColor = System.Drawing.Color.White
        Me.lbl_Disziplin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Disziplin2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Disziplin2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Disziplin2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Disziplin2.Location = New System.Drawing.Point(303, 60)
        Me.lbl_Disziplin2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Disziplin2.Name = "lbl_Disziplin2"
        Me.lbl_Disziplin2.Size = New System.Drawing.Size(290, 21)
        Me.lbl_Disziplin2.TabIndex = 64
        Me.lbl_Disziplin2.Tag = "2"
        Me.lbl_Disziplin2.Text = "Diziplin 2"
        Me.lbl_Disziplin2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Location = New System.Drawing.Point(1062, 206)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 21)
        Me.Label21.TabIndex = 55
        Me.Label21.Text = "in"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LetzteUrkunde
        '
        Me.lbl_LetzteUrkunde.BackColor = System.Drawing.Color.White
        Me.lbl_LetzteUrkunde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_LetzteUrkunde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_LetzteUrkunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LetzteUrkunde.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_LetzteUrkunde.Location = New System.Drawing.Point(1087, 206)
        Me.lbl_LetzteUrkunde.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_LetzteUrkunde.Name = "lbl_LetzteUrkunde"
        Me.lbl_LetzteUrkunde.Size = New System.Drawing.Size(78, 22)
        Me.lbl_LetzteUrkunde.TabIndex = 54
        Me.lbl_LetzteUrkunde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_DSAsErw
        '
        Me.lbl_DSAsErw.BackColor = System.Drawing.Color.White
        Me.lbl_DSAsErw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DSAsErw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_DSAsErw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DSAsErw.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_DSAsErw.Location = New System.Drawing.Point(92, 38)
        Me.lbl_DSAsErw.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_DSAsErw.Name = "lbl_DSAsErw"
        Me.lbl_DSAsErw.Size = New System.Drawing.Size(33, 21)
        Me.lbl_DSAsErw.TabIndex = 53
        Me.lbl_DSAsErw.Text = "99"
        Me.lbl_DSAsErw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Location = New System.Drawing.Point(5, 38)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 21)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "DSAs Erw."
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_DSAsJug
        '
        Me.lbl_DSAsJug.BackColor = System.Drawing.Color.White
        Me.lbl_DSAsJug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DSAsJug.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_DSAsJug.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DSAsJug.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_DSAsJug.Location = New System.Drawing.Point(92, 17)
        Me.lbl_DSAsJug.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_DSAsJug.Name = "lbl_DSAsJug"
        Me.lbl_DSAsJug.Size = New System.Drawing.Size(33, 21)
        Me.lbl_DSAsJug.TabIndex = 51
        Me.lbl_DSAsJug.Text = "99"
        Me.lbl_DSAsJug.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Location = New System.Drawing.Point(2, 17)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 21)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "DSAs Jug."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(879, 204)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 21)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "letzte Urkunde"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_UrkNr
        '
        Me.tb_UrkNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_UrkNr.Location = New System.Drawing.Point(133, 230)
        Me.tb_UrkNr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_UrkNr.MaxLength = 20
        Me.tb_UrkNr.Name = "tb_UrkNr"
        Me.tb_UrkNr.Size = New System.Drawing.Size(168, 22)
        Me.tb_UrkNr.TabIndex = 76
        Me.tb_UrkNr.TabStop = False
        Me.tb_UrkNr.Text = "12345678901234567890"
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Location = New System.Drawing.Point(844, 228)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 27)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Urk. Nr. /" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Urk. Datum"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 18)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.recSmiley})
        Me.ShapeContainer1.Size = New System.Drawing.Size(173, 345)
        Me.ShapeContainer1.TabIndex = 130
        Me.ShapeContainer1.TabStop = False
        '
        'recSmiley
        '
        Me.recSmiley.BackColor = System.Drawing.Color.White
        Me.recSmiley.BorderColor = System.Drawing.Color.White
        Me.recSmiley.BorderWidth = 5
        Me.recSmiley.Location = New System.Drawing.Point(54, 48)
        Me.recSmiley.Name = "recSmiley"
        Me.recSmiley.Size = New System.Drawing.Size(71, 67)
        '
        'lbl_Info_Aktion
        '
        Me.lbl_Info_Aktion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Info_Aktion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Aktion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Info_Aktion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_Aktion.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Info_Aktion.Location = New System.Drawing.Point(309, 201)
        Me.lbl_Info_Aktion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Info_Aktion.Name = "lbl_Info_Aktion"
        Me.lbl_Info_Aktion.Size = New System.Drawing.Size(535, 21)
        Me.lbl_Info_Aktion.TabIndex = 141
        Me.lbl_Info_Aktion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Info_Aktion.Visible = False
        '
        'grp_Verbandsabzeichen
        '
        Me.grp_Verbandsabzeichen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Verbandsabzeichen.Controls.Add(Me.lbl_Info_Verbandsabzeichen)
        Me.grp_Verbandsabzeichen.Controls.Add(Me.Label28)
        Me.grp_Verbandsabzeichen.Controls.Add(Me.btn_Verbandabzeichen_setzen)
        Me.grp_Verbandsabzeichen.Controls.Add(Me.DaGr_Verbandsabzeichen)
        Me.grp_Verbandsabzeichen.Controls.Add(Me.btn_Verbandsabzeichen_Schließen)
        Me.HelpProvider1.SetHelpNavigator(Me.grp_Verbandsabzeichen, System.Windows.Forms.HelpNavigator.TopicId)
        Me.grp_Verbandsabzeichen.Location = New System.Drawing.Point(1311, 42)
        Me.grp_Verbandsabzeichen.Name = "grp_Verbandsabzeichen"
        Me.HelpProvider1.SetShowHelp(Me.grp_Verbandsabzeichen, True)
        Me.grp_Verbandsabzeichen.Size = New System.Drawing.Size(179, 39)
        Me.grp_Verbandsabzeichen.TabIndex = 21
        Me.grp_Verbandsabzeichen.TabStop = False
        Me.grp_Verbandsabzeichen.Text = "Verbandsabzeichen "
        Me.grp_Verbandsabzeichen.Visible = False
        '
        'lbl_Info_Verbandsabzeichen
        '
        Me.lbl_Info_Verbandsabzeichen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Verbandsabzeichen.Image = CType(resources.GetObject("lbl_Info_Verbandsabzeichen.Image"), System.Drawing.Image)
        Me.lbl_Info_Verbandsabzeichen.Location = New System.Drawing.Point(641, 397)
        Me.lbl_Info_Verbandsabzeichen.Name = "lbl_Info_Verbandsabzeichen"
        Me.lbl_Info_Verbandsabzeichen.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Verbandsabzeichen.TabIndex = 107
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Location = New System.Drawing.Point(158, 393)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(476, 16)
        Me.Label28.TabIndex = 60
        Me.Label28.Text = "Verbandsabzeichen mit Mausklick auswählen und dann ""OK"" klicken"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DaGr_Verbandsabzeichen
        '
        Me.DaGr_Verbandsabzeichen.AllowUserToAddRows = False
        Me.DaGr_Verbandsabzeichen.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_Verbandsabzeichen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DaGr_Verbandsabzeichen.ColumnHeadersHeight = 41
        Me.DaGr_Verbandsabzeichen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Verbandsabzeichen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn6, Me.xAbzeichen, Me.Abk, Me.xVB_SN})
        Me.DaGr_Verbandsabzeichen.Location = New System.Drawing.Point(10, 22)
        Me.DaGr_Verbandsabzeichen.MultiSelect = False
        Me.DaGr_Verbandsabzeichen.Name = "DaGr_Verbandsabzeichen"
        Me.DaGr_Verbandsabzeichen.ReadOnly = True
        Me.DaGr_Verbandsabzeichen.RowHeadersVisible = False
        Me.DaGr_Verbandsabzeichen.RowHeadersWidth = 51
        Me.DaGr_Verbandsabzeichen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Verbandsabzeichen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Verbandsabzeichen.Size = New System.Drawing.Size(504, 119)
        Me.DaGr_Verbandsabzeichen.TabIndex = 58
        Me.DaGr_Verbandsabzeichen.TabStop = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Nr"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 35
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn6.HeaderText = "Abzeichen"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'xAbzeichen
        '
        Me.xAbzeichen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xAbzeichen.DefaultCellStyle = DataGridViewCellStyle4
        Me.xAbzeichen.HeaderText = "Verband"
        Me.xAbzeichen.MinimumWidth = 6
        Me.xAbzeichen.Name = "xAbzeichen"
        Me.xAbzeichen.ReadOnly = True
        Me.xAbzeichen.Width = 86
        '
        'Abk
        '
        Me.Abk.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Abk.DefaultCellStyle = DataGridViewCellStyle5
        Me.Abk.HeaderText = "Abk."
        Me.Abk.MinimumWidth = 6
        Me.Abk.Name = "Abk"
        Me.Abk.ReadOnly = True
        Me.Abk.Width = 61
        '
        'xVB_SN
        '
        Me.xVB_SN.HeaderText = "SN"
        Me.xVB_SN.MinimumWidth = 6
        Me.xVB_SN.Name = "xVB_SN"
        Me.xVB_SN.ReadOnly = True
        Me.xVB_SN.Width = 27
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'grp_Email
        '
        Me.grp_Email.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Email.Controls.Add(Me.chk_Mail_Anrede_Sportkamerad)
        Me.grp_Email.Controls.Add(Me.chk_mail_Kontodaten)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Kosten)
        Me.grp_Email.Controls.Add(Me.Label45)
        Me.grp_Email.Controls.Add(Me.btn_Mail_Text2_speichern)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text2_4)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text2_3)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text2_2)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text2_1)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Textfeld2)
        Me.grp_Email.Controls.Add(Me.tb_Mail_Text2)
        Me.grp_Email.Controls.Add(Me.btn_Mail_Text1_speichern)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text1_4)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text1_3)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text1_2)
        Me.grp_Email.Controls.Add(Me.lbl_Mail_Text1_1)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Textfeld1)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Anrede_offiziell)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Anrede_Nachname)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Anrede_Vorname)
        Me.grp_Email.Controls.Add(Me.tb_Mail_Text1)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Anrede)
        Me.grp_Email.Controls.Add(Me.lbl_EMail_Anrede_löschen)
        Me.grp_Email.Controls.Add(Me.cbo_Email_Anreden)
        Me.grp_Email.Controls.Add(Me.Label72)
        Me.grp_Email.Controls.Add(Me.Label55)
        Me.grp_Email.Controls.Add(Me.tb_EMail_Fußzeile2)
        Me.grp_Email.Controls.Add(Me.Label56)
        Me.grp_Email.Controls.Add(Me.tb_EMail_Fußzeile1)
        Me.grp_Email.Controls.Add(Me.chk_EMail_Fußzeilen)
        Me.grp_Email.Controls.Add(Me.rdb_mail_Anrede_ohne_namen)
        Me.grp_Email.Controls.Add(Me.chk_Mail_Signatur)
        Me.grp_Email.Controls.Add(Me.chk_Mail_fehlende_Disziplinen)
        Me.grp_Email.Controls.Add(Me.btn_Email_schließen)
        Me.grp_Email.Controls.Add(Me.btn_Email_ok)
        Me.grp_Email.Cursor = System.Windows.Forms.Cursors.Default
        Me.grp_Email.Location = New System.Drawing.Point(1319, 122)
        Me.grp_Email.Name = "grp_Email"
        Me.grp_Email.Size = New System.Drawing.Size(203, 27)
        Me.grp_Email.TabIndex = 20
        Me.grp_Email.TabStop = False
        Me.grp_Email.Text = "E-Mail Einstellungen                                 Elemente erscheinen auf der E" &
    "-Mail von oben nach unten "
        Me.grp_Email.Visible = False
        '
        'chk_Mail_Anrede_Sportkamerad
        '
        Me.chk_Mail_Anrede_Sportkamerad.AutoSize = True
        Me.chk_Mail_Anrede_Sportkamerad.Location = New System.Drawing.Point(557, 62)
        Me.chk_Mail_Anrede_Sportkamerad.Name = "chk_Mail_Anrede_Sportkamerad"
        Me.chk_Mail_Anrede_Sportkamerad.Size = New System.Drawing.Size(141, 20)
        Me.chk_Mail_Anrede_Sportkamerad.TabIndex = 188
        Me.chk_Mail_Anrede_Sportkamerad.Text = "Sportkamerad / in"
        Me.chk_Mail_Anrede_Sportkamerad.UseVisualStyleBackColor = True
        '
        'chk_mail_Kontodaten
        '
        Me.chk_mail_Kontodaten.AutoSize = True
        Me.chk_mail_Kontodaten.Location = New System.Drawing.Point(199, 451)
        Me.chk_mail_Kontodaten.Name = "chk_mail_Kontodaten"
        Me.chk_mail_Kontodaten.Size = New System.Drawing.Size(201, 20)
        Me.chk_mail_Kontodaten.TabIndex = 187
        Me.chk_mail_Kontodaten.Text = "mit Kontodaten des Vereins"
        Me.chk_mail_Kontodaten.UseVisualStyleBackColor = True
        '
        'chk_Mail_Kosten
        '
        Me.chk_Mail_Kosten.AutoSize = True
        Me.chk_Mail_Kosten.Location = New System.Drawing.Point(347, 311)
        Me.chk_Mail_Kosten.Name = "chk_Mail_Kosten"
        Me.chk_Mail_Kosten.Size = New System.Drawing.Size(145, 20)
        Me.chk_Mail_Kosten.TabIndex = 186
        Me.chk_Mail_Kosten.Text = "mit Kostenanzeige"
        Me.chk_Mail_Kosten.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    End Sub
End Class
