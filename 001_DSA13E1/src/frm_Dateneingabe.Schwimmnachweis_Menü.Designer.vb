Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Me.btn_Disziplin_übernehmen.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Disziplin_übernehmen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Disziplin_übernehmen.Enabled = False
        Me.btn_Disziplin_übernehmen.Image = CType(resources.GetObject("btn_Disziplin_übernehmen.Image"), System.Drawing.Image)
        Me.btn_Disziplin_übernehmen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Disziplin_übernehmen.Location = New System.Drawing.Point(71, 315)
        Me.btn_Disziplin_übernehmen.Name = "btn_Disziplin_übernehmen"
        Me.btn_Disziplin_übernehmen.Size = New System.Drawing.Size(138, 60)
        Me.btn_Disziplin_übernehmen.TabIndex = 92
        Me.btn_Disziplin_übernehmen.Text = "Disziplin" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktiv setzen"
        Me.btn_Disziplin_übernehmen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Disziplin_übernehmen, "Disziplin übernehmen")
        Me.btn_Disziplin_übernehmen.UseVisualStyleBackColor = False
        '
        'lbl_Disziplinen_zeigen
        '
        Me.lbl_Disziplinen_zeigen.BackColor = System.Drawing.Color.LightGreen
        Me.lbl_Disziplinen_zeigen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Disziplinen_zeigen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Disziplinen_zeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Disziplinen_zeigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Disziplinen_zeigen.Location = New System.Drawing.Point(109, -1)
        Me.lbl_Disziplinen_zeigen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Disziplinen_zeigen.Name = "lbl_Disziplinen_zeigen"
        Me.lbl_Disziplinen_zeigen.Size = New System.Drawing.Size(62, 31)
        Me.lbl_Disziplinen_zeigen.TabIndex = 146
        Me.lbl_Disziplinen_zeigen.Text = "weitere Diszip."
        Me.lbl_Disziplinen_zeigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lbl_Disziplinen_zeigen, "  zeigt alle abgelegten Disziplinen")
        '
        'lbl_Gruppe4
        '
        Me.lbl_Gruppe4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Gruppe4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gruppe4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Gruppe4.Location = New System.Drawing.Point(232, 104)
        Me.lbl_Gruppe4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Gruppe4.Name = "lbl_Gruppe4"
        Me.lbl_Gruppe4.Size = New System.Drawing.Size(71, 21)
        Me.lbl_Gruppe4.TabIndex = 60
        Me.lbl_Gruppe4.Text = "Koordina."
        Me.lbl_Gruppe4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Gruppe4, "Koordination")
        '
        'lbl_Gruppe3
        '
        Me.lbl_Gruppe3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Gruppe3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gruppe3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Gruppe3.Location = New System.Drawing.Point(232, 82)
        Me.lbl_Gruppe3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Gruppe3.Name = "lbl_Gruppe3"
        Me.lbl_Gruppe3.Size = New System.Drawing.Size(71, 21)
        Me.lbl_Gruppe3.TabIndex = 59
        Me.lbl_Gruppe3.Text = "Schnell."
        Me.lbl_Gruppe3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Gruppe3, "Schnelligkeit")
        '
        'lbl_Prüfer4
        '
        Me.lbl_Prüfer4.BackColor = System.Drawing.Color.White
        Me.lbl_Prüfer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Prüfer4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prüfer4.Location = New System.Drawing.Point(750, 106)
        Me.lbl_Prüfer4.Name = "lbl_Prüfer4"
        Me.lbl_Prüfer4.Size = New System.Drawing.Size(46, 22)
        Me.lbl_Prüfer4.TabIndex = 126
        Me.lbl_Prüfer4.Text = "pr1"
        Me.ToolTip1.SetToolTip(Me.lbl_Prüfer4, "schaltet Prüferauswahl ein/aus")
        '
        'lbl_Prüfer3
        '
        Me.lbl_Prüfer3.BackColor = System.Drawing.Color.White
        Me.lbl_Prüfer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Prüfer3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prüfer3.Location = New System.Drawing.Point(750, 83)
        Me.lbl_Prüfer3.Name = "lbl_Prüfer3"
        Me.lbl_Prüfer3.Size = New System.Drawing.Size(46, 22)
        Me.lbl_Prüfer3.TabIndex = 125
        Me.lbl_Prüfer3.Text = "pr1"
        Me.ToolTip1.SetToolTip(Me.lbl_Prüfer3, "schaltet Prüferauswahl ein/aus")
        '
        'lbl_Prüfer2
        '
        Me.lbl_Prüfer2.BackColor = System.Drawing.Color.White
        Me.lbl_Prüfer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Prüfer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prüfer2.Location = New System.Drawing.Point(750, 58)
        Me.lbl_Prüfer2.Name = "lbl_Prüfer2"
        Me.lbl_Prüfer2.Size = New System.Drawing.Size(46, 22)
        Me.lbl_Prüfer2.TabIndex = 124
        Me.lbl_Prüfer2.Text = "pr1"
        Me.ToolTip1.SetToolTip(Me.lbl_Prüfer2, "schaltet Prüferauswahl ein/aus")
        '
        'lbl_Prüfer1
        '
        Me.lbl_Prüfer1.BackColor = System.Drawing.Color.White
        Me.lbl_Prüfer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Prüfer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prüfer1.Location = New System.Drawing.Point(750, 36)
        Me.lbl_Prüfer1.Name = "lbl_Prüfer1"
        Me.lbl_Prüfer1.Size = New System.Drawing.Size(46, 22)
        Me.lbl_Prüfer1.TabIndex = 123
        Me.lbl_Prüfer1.Text = "MMM"
        Me.ToolTip1.SetToolTip(Me.lbl_Prüfer1, "schaltet Prüferauswahl ein/aus")
        '
        'lbl_Abnahmeort4
        '
        Me.lbl_Abnahmeort4.BackColor = System.Drawing.Color.White
        Me.lbl_Abnahmeort4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abnahmeort4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort4.Location = New System.Drawing.Point(797, 106)
        Me.lbl_Abnahmeort4.Name = "lbl_Abnahmeort4"
        Me.lbl_Abnahmeort4.Size = New System.Drawing.Size(89, 22)
        Me.lbl_Abnahmeort4.TabIndex = 134
        Me.lbl_Abnahmeort4.Text = "Abnahmeort4"
        Me.ToolTip1.SetToolTip(Me.lbl_Abnahmeort4, "schaltet Auswahl Abnahmeorte ein/aus")
        '
        'lbl_Abnahmeort3
        '
        Me.lbl_Abnahmeort3.BackColor = System.Drawing.Color.White
        Me.lbl_Abnahmeort3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abnahmeort3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort3.Location = New System.Drawing.Point(797, 83)
        Me.lbl_Abnahmeort3.Name = "lbl_Abnahmeort3"
        Me.lbl_Abnahmeort3.Size = New System.Drawing.Size(89, 22)
        Me.lbl_Abnahmeort3.TabIndex = 133
        Me.lbl_Abnahmeort3.Text = "Abnahmeort3"
        Me.ToolTip1.SetToolTip(Me.lbl_Abnahmeort3, "schaltet Auswahl Abnahmeorte ein/aus")
        '
        'lbl_Abnahmeort2
        '
        Me.lbl_Abnahmeort2.BackColor = System.Drawing.Color.White
        Me.lbl_Abnahmeort2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abnahmeort2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort2.Location = New System.Drawing.Point(797, 58)
        Me.lbl_Abnahmeort2.Name = "lbl_Abnahmeort2"
        Me.lbl_Abnahmeort2.Size = New System.Drawing.Size(89, 22)
        Me.lbl_Abnahmeort2.TabIndex = 132
        Me.lbl_Abnahmeort2.Text = "Abnahmeort2"
        Me.ToolTip1.SetToolTip(Me.lbl_Abnahmeort2, "schaltet Auswahl Abnahmeorte ein/aus")
        '
        'lbl_Abnahmeort1
        '
        Me.lbl_Abnahmeort1.BackColor = System.Drawing.Color.White
        Me.lbl_Abnahmeort1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abnahmeort1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort1.Location = New System.Drawing.Point(797, 36)
        Me.lbl_Abnahmeort1.Name = "lbl_Abnahmeort1"
        Me.lbl_Abnahmeort1.Size = New System.Drawing.Size(89, 22)
        Me.lbl_Abnahmeort1.TabIndex = 131
        Me.lbl_Abnahmeort1.Text = "Abnahmeort1"
        Me.ToolTip1.SetToolTip(Me.lbl_Abnahmeort1, "schaltet Auswahl Abnahmeorte ein/aus")
        '
        'btn_MK_Prüfer_wählen
        '
        Me.btn_MK_Prüfer_wählen.BackColor = System.Drawing.Color.White
        Me.btn_MK_Prüfer_wählen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_MK_Prüfer_wählen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_MK_Prüfer_wählen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MK_Prüfer_wählen.Image = CType(resources.GetObject("btn_MK_Prüfer_wählen.Image"), System.Drawing.Image)
        Me.btn_MK_Prüfer_wählen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_MK_Prüfer_wählen.Location = New System.Drawing.Point(966, 119)
        Me.btn_MK_Prüfer_wählen.Name = "btn_MK_Prüfer_wählen"
        Me.btn_MK_Prüfer_wählen.Size = New System.Drawing.Size(36, 43)
        Me.btn_MK_Prüfer_wählen.TabIndex = 114
        Me.btn_MK_Prüfer_wählen.TabStop = False
        Me.btn_MK_Prüfer_wählen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_MK_Prüfer_wählen, "Prüfer für Wertungskarte wählen ")
        Me.btn_MK_Prüfer_wählen.UseVisualStyleBackColor = False
        '
        'btn_ESC
        '
        Me.btn_ESC.BackColor = System.Drawing.Color.White
        Me.btn_ESC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ESC.Location = New System.Drawing.Point(173, -1)
        Me.btn_ESC.Name = "btn_ESC"
        Me.btn_ESC.Size = New System.Drawing.Size(43, 26)
        Me.btn_ESC.TabIndex = 150
        Me.btn_ESC.Text = "ESC"
        Me.ToolTip1.SetToolTip(Me.btn_ESC, "bricht Sportwerteeingabe ab")
        Me.btn_ESC.UseVisualStyleBackColor = False
        '
        'btn_Brief_schließen
        '
        Me.btn_Brief_schließen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Brief_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Brief_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Brief_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Brief_schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Brief_schließen.Location = New System.Drawing.Point(10, 22)
        Me.btn_Brief_schließen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Brief_schließen.Name = "btn_Brief_schließen"
        Me.btn_Brief_schließen.Size = New System.Drawing.Size(58, 60)
        Me.btn_Brief_schließen.TabIndex = 56
        Me.btn_Brief_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Brief_schließen, "Brief schließen")
        Me.btn_Brief_schließen.UseVisualStyleBackColor = False
        '
        'btn_Mail_Text1_speichern
        '
        Me.btn_Mail_Text1_speichern.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Mail_Text1_speichern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Mail_Text1_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mail_Text1_speichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mail_Text1_speichern.Image = My.Resources.Resources.speichern_48x48
        Me.btn_Mail_Text1_speichern.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Mail_Text1_speichern.Location = New System.Drawing.Point(122, 123)
        Me.btn_Mail_Text1_speichern.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Mail_Text1_speichern.Name = "btn_Mail_Text1_speichern"
        Me.btn_Mail_Text1_speichern.Size = New System.Drawing.Size(69, 63)
        Me.btn_Mail_Text1_speichern.TabIndex = 177
        Me.btn_Mail_Text1_speichern.Text = "speichern"
        Me.btn_Mail_Text1_speichern.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_Mail_Text1_speichern, "Text speichern")
        Me.btn_Mail_Text1_speichern.UseVisualStyleBackColor = False
        '
        'btn_Mail_Text2_speichern
        '
        Me.btn_Mail_Text2_speichern.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Mail_Text2_speichern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Mail_Text2_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mail_Text2_speichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mail_Text2_speichern.Image = My.Resources.Resources.speichern_48x48
        Me.btn_Mail_Text2_speichern.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Mail_Text2_speichern.Location = New System.Drawing.Point(122, 232)
        Me.btn_Mail_Text2_speichern.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Mail_Text2_speichern.Name = "btn_Mail_Text2_speichern"
        Me.btn_Mail_Text2_speichern.Size = New System.Drawing.Size(69, 63)
        Me.btn_Mail_Text2_speichern.TabIndex = 184
        Me.btn_Mail_Text2_speichern.Text = "speichern"
        Me.btn_Mail_Text2_speichern.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_Mail_Text2_speichern, "Text speichern")
        Me.btn_Mail_Text2_speichern.UseVisualStyleBackColor = False
        '
        'btn_Prüfer_MK_löschen
        '
        Me.btn_Prüfer_MK_löschen.AccessibleDescription = ""
        Me.btn_Prüfer_MK_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Prüfer_MK_löschen.Image = CType(resources.GetObject("btn_Prüfer_MK_löschen.Image"), System.Drawing.Image)
        Me.btn_Prüfer_MK_löschen.Location = New System.Drawing.Point(1005, 126)
        Me.btn_Prüfer_MK_löschen.Name = "btn_Prüfer_MK_löschen"
        Me.btn_Prüfer_MK_löschen.Size = New System.Drawing.Size(36, 30)
        Me.btn_Prüfer_MK_löschen.TabIndex = 148
        Me.btn_Prüfer_MK_löschen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_Prüfer_MK_löschen, "Prüfer für MK löschen")
        Me.btn_Prüfer_MK_löschen.UseVisualStyleBackColor = True
        '
        'btn_SN_setzen
        '
        Me.btn_SN_setzen.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_SN_setzen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_SN_setzen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_SN_setzen.Image = CType(resources.GetObject("btn_SN_setzen.Image"), System.Drawing.Image)
        Me.btn_SN_setzen.Location = New System.Drawing.Point(141, 17)
        Me.btn_SN_setzen.Name = "btn_SN_setzen"
        Me.btn_SN_setzen.Size = New System.Drawing.Size(37, 35)
        Me.btn_SN_setzen.TabIndex = 138
        Me.ToolTip1.SetToolTip(Me.btn_SN_setzen, "SN setzen")
        Me.btn_SN_setzen.UseVisualStyleBackColor = False
        '
        'btn_Gruppe2_Löschen
        '
        Me.btn_Gruppe2_Löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Gruppe2_Löschen.Image = My.Resources.Resources.Papierkorb1
        Me.btn_Gruppe2_Löschen.Location = New System.Drawing.Point(776, 128)
        Me.btn_Gruppe2_Löschen.Name = "btn_Gruppe2_Löschen"
        Me.btn_Gruppe2_Löschen.Size = New System.Drawing.Size(44, 42)
        Me.btn_Gruppe2_Löschen.TabIndex = 155
        Me.ToolTip1.SetToolTip(Me.btn_Gruppe2_Löschen, "Einträge Gruppe 2 löschen")
        Me.btn_Gruppe2_Löschen.UseVisualStyleBackColor = True
        '
        'btn_Gruppe1_Löschen
        '
        Me.btn_Gruppe1_Löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Gruppe1_Löschen.Image = My.Resources.Resources.Papierkorb1
        Me.btn_Gruppe1_Löschen.Location = New System.Drawing.Point(350, 262)
        Me.btn_Gruppe1_Löschen.Name = "btn_Gruppe1_Löschen"
        Me.btn_Gruppe1_Löschen.Size = New System.Drawing.Size(44, 42)
        Me.btn_Gruppe1_Löschen.TabIndex = 154
        Me.ToolTip1.SetToolTip(Me.btn_Gruppe1_Löschen, "Einträge Gruppe 1 löschen")
        Me.btn_Gruppe1_Löschen.UseVisualStyleBackColor = True
        '
        'btn_Urkunden_wählen_schließen
        '
        Me.btn_Urkunden_wählen_schließen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Urkunden_wählen_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Urkunden_wählen_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Urkunden_wählen_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Urkunden_wählen_schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Urkunden_wählen_schließen.Location = New System.Drawing.Point(8, 21)
        Me.btn_Urkunden_wählen_schließen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Urkunden_wählen_schließen.Name = "btn_Urkunden_wählen_schließen"
        Me.btn_Urkunden_wählen_schließen.Size = New System.Drawing.Size(52, 49)
        Me.btn_Urkunden_wählen_schließen.TabIndex = 57
        Me.btn_Urkunden_wählen_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Urkunden_wählen_schließen, "Urkundenauswahl schließen")
        Me.btn_Urkunden_wählen_schließen.UseVisualStyleBackColor = False
        '
        'btn_von_Gruppe2_Gruppe1
        '
        Me.btn_von_Gruppe2_Gruppe1.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_von_Gruppe2_Gruppe1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_von_Gruppe2_Gruppe1.Enabled = False
        Me.btn_von_Gruppe2_Gruppe1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_von_Gruppe2_Gruppe1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_von_Gruppe2_Gruppe1.Image = CType(resources.GetObject("btn_von_Gruppe2_Gruppe1.Image"), System.Drawing.Image)
        Me.btn_von_Gruppe2_Gruppe1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_von_Gruppe2_Gruppe1.Location = New System.Drawing.Point(719, 418)
        Me.btn_von_Gruppe2_Gruppe1.Name = "btn_von_Gruppe2_Gruppe1"
        Me.btn_von_Gruppe2_Gruppe1.Size = New System.Drawing.Size(92, 83)
        Me.btn_von_Gruppe2_Gruppe1.TabIndex = 149
        Me.btn_von_Gruppe2_Gruppe1.Text = "Bezeichnungverschieben"
        Me.btn_von_Gruppe2_Gruppe1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_von_Gruppe2_Gruppe1.UseVisualStyleBackColor = False
        '
        'btn_von_Gruppe1_Gruppe2
        '
        Me.btn_von_Gruppe1_Gruppe2.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_von_Gruppe1_Gruppe2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_von_Gruppe1_Gruppe2.Enabled = False
        Me.btn_von_Gruppe1_Gruppe2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_von_Gruppe1_Gruppe2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_von_Gruppe1_Gruppe2.Image = CType(resources.GetObject("btn_von_Gruppe1_Gruppe2.Image"), System.Drawing.Image)
        Me.btn_von_Gruppe1_Gruppe2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_von_Gruppe1_Gruppe2.Location = New System.Drawing.Point(719, 319)
        Me.btn_von_Gruppe1_Gruppe2.Name = "btn_von_Gruppe1_Gruppe2"
        Me.btn_von_Gruppe1_Gruppe2.Size = New System.Drawing.Size(92, 83)
        Me.btn_von_Gruppe1_Gruppe2.TabIndex = 148
        Me.btn_von_Gruppe1_Gruppe2.Text = "Bezeichnungverschieben"
        Me.btn_von_Gruppe1_Gruppe2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_von_Gruppe1_Gruppe2.UseVisualStyleBackColor = False
        '
        'btn_von_Gruppe1_Sparte
        '
        Me.btn_von_Gruppe1_Sparte.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_von_Gruppe1_Sparte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_von_Gruppe1_Sparte.Enabled = False
        Me.btn_von_Gruppe1_Sparte.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_von_Gruppe1_Sparte.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_von_Gruppe1_Sparte.Image = CType(resources.GetObject("btn_von_Gruppe1_Sparte.Image"), System.Drawing.Image)
        Me.btn_von_Gruppe1_Sparte.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_von_Gruppe1_Sparte.Location = New System.Drawing.Point(313, 321)
        Me.btn_von_Gruppe1_Sparte.Name = "btn_von_Gruppe1_Sparte"
        Me.btn_von_Gruppe1_Sparte.Size = New System.Drawing.Size(92, 83)
        Me.btn_von_Gruppe1_Sparte.TabIndex = 147
        Me.btn_von_Gruppe1_Sparte.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bezeichnung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "verschieben"
        Me.btn_von_Gruppe1_Sparte.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_von_Gruppe1_Sparte.UseVisualStyleBackColor = False
        '
        'btn_von_Sparte_Gruppe1
        '
        Me.btn_von_Sparte_Gruppe1.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_von_Sparte_Gruppe1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_von_Sparte_Gruppe1.Enabled = False
        Me.btn_von_Sparte_Gruppe1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_von_Sparte_Gruppe1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_von_Sparte_Gruppe1.Image = CType(resources.GetObject("btn_von_Sparte_Gruppe1.Image"), System.Drawing.Image)
        Me.btn_von_Sparte_Gruppe1.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_von_Sparte_Gruppe1.Location = New System.Drawing.Point(313, 417)
        Me.btn_von_Sparte_Gruppe1.Name = "btn_von_Sparte_Gruppe1"
        Me.btn_von_Sparte_Gruppe1.Size = New System.Drawing.Size(92, 83)
        Me.btn_von_Sparte_Gruppe1.TabIndex = 146
        Me.btn_von_Sparte_Gruppe1.Text = "Bezeichnungverschieben"
        Me.btn_von_Sparte_Gruppe1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_von_Sparte_Gruppe1.UseVisualStyleBackColor = False
        '
        'btn_grp_Löschen_beenden
        '
        Me.btn_grp_Löschen_beenden.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_grp_Löschen_beenden.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_grp_Löschen_beenden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_grp_Löschen_beenden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_grp_Löschen_beenden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_grp_Löschen_beenden.Image = My.Resources.Resources.X_48x48
        Me.btn_grp_Löschen_beenden.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_grp_Löschen_beenden.Location = New System.Drawing.Point(9, 18)
        Me.btn_grp_Löschen_beenden.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_grp_Löschen_beenden.Name = "btn_grp_Löschen_beenden"
        Me.btn_grp_Löschen_beenden.Size = New System.Drawing.Size(119, 57)
        Me.btn_grp_Löschen_beenden.TabIndex = 57
        Me.btn_grp_Löschen_beenden.Text = "Abbruch"
        Me.btn_grp_Löschen_beenden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_grp_Löschen_beenden.UseVisualStyleBackColor = False
        '
        'btn_löschen_aktuellen_DS
        '
        Me.btn_löschen_aktuellen_DS.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_löschen_aktuellen_DS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_löschen_aktuellen_DS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_löschen_aktuellen_DS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_löschen_aktuellen_DS.Location = New System.Drawing.Point(9, 85)
        Me.btn_löschen_aktuellen_DS.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_löschen_aktuellen_DS.Name = "btn_löschen_aktuellen_DS"
        Me.btn_löschen_aktuellen_DS.Size = New System.Drawing.Size(391, 47)
        Me.btn_löschen_aktuellen_DS.TabIndex = 58
        Me.btn_löschen_aktuellen_DS.Text = "Datensatz aus dem aktuellen DSA-Jahr löschen"
        Me.btn_löschen_aktuellen_DS.UseVisualStyleBackColor = False
        '
        'btn_löschen_alle_DS
        '
        Me.btn_löschen_alle_DS.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_löschen_alle_DS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_löschen_alle_DS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_löschen_alle_DS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_löschen_alle_DS.Location = New System.Drawing.Point(9, 148)
        Me.btn_löschen_alle_DS.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_löschen_alle_DS.Name = "btn_löschen_alle_DS"
        Me.btn_löschen_alle_DS.Size = New System.Drawing.Size(391, 47)
        Me.btn_löschen_alle_DS.TabIndex = 59
        Me.btn_löschen_alle_DS.Text = "Datensatz aus allen DSA-Jahren löschen"
        Me.btn_löschen_alle_DS.UseVisualStyleBackColor = False
        '
        'lbl_Gruppe1
        '
        Me.lbl_Gruppe1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Gruppe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gruppe1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Gruppe1.Location = New System.Drawing.Point(232, 37)
        Me.lbl_Gruppe1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Gruppe1.Name = "lbl_Gruppe1"
        Me.lbl_Gruppe1.Size = New System.Drawing.Size(71, 21)
        Me.lbl_Gruppe1.TabIndex = 92
        Me.lbl_Gruppe1.Text = "Ausdauer"
        Me.lbl_Gruppe1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Gruppe2
        '
        Me.lbl_Gruppe2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Gruppe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gruppe2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Gruppe2.Location = New System.Drawing.Point(232, 60)
        Me.lbl_Gruppe2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Gruppe2.Name = "lbl_Gruppe2"
        Me.lbl_Gruppe2.Size = New System.Drawing.Size(71, 21)
        Me.lbl_Gruppe2.TabIndex = 58
        Me.lbl_Gruppe2.Text = "Kraft"
        Me.lbl_Gruppe2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_MK_Prüfkarte_drucken
        '
        Me.btn_MK_Prüfkarte_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_MK_Prüfkarte_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_MK_Prüfkarte_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MK_Prüfkarte_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MK_Prüfkarte_drucken.Image = CType(resources.GetObject("btn_MK_Prüfkarte_drucken.Image"), System.Drawing.Image)
        Me.btn_MK_Prüfkarte_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_MK_Prüfkarte_drucken.Location = New System.Drawing.Point(595, 27)
        Me.btn_MK_Prüfkarte_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_MK_Prüfkarte_drucken.Name = "btn_MK_Prüfkarte_drucken"
        Me.btn_MK_Prüfkarte_drucken.Size = New System.Drawing.Size(146, 48)
        Me.btn_MK_Prüfkarte_drucken.TabIndex = 115
        Me.btn_MK_Prüfkarte_drucken.Text = "Wertungskarte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btn_MK_Prüfkarte_drucken.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_MK_Prüfkarte_drucken.UseVisualStyleBackColor = False
        '
        'btn_BJS_Urkunde_drucken
        '
        Me.btn_BJS_Urkunde_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_BJS_Urkunde_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_BJS_Urkunde_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BJS_Urkunde_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_BJS_Urkunde_drucken.Image = CType(resources.GetObject("btn_BJS_Urkunde_drucken.Image"), System.Drawing.Image)
        Me.btn_BJS_Urkunde_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_BJS_Urkunde_drucken.Location = New System.Drawing.Point(712, 12)
        Me.btn_BJS_Urkunde_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_BJS_Urkunde_drucken.Name = "btn_BJS_Urkunde_drucken"
        Me.btn_BJS_Urkunde_drucken.Size = New System.Drawing.Size(118, 48)
        Me.btn_BJS_Urkunde_drucken.TabIndex = 115
        Me.btn_BJS_Urkunde_drucken.Text = "Einzelurkunde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.btn_BJS_Urkunde_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_BJS_Urkunde_drucken.UseVisualStyleBackColor = False
        '
        'grp_Schwimmnachweis
        '
        Me.grp_Schwimmnachweis.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grp_Schwimmnachweis.Controls.Add(Me.lbl_SN_wählen)
        Me.grp_Schwimmnachweis.Controls.Add(Me.btn_SN_setzen)
        Me.grp_Schwimmnachweis.Controls.Add(Me.btn_Schwimmnachweis_löschen)
        Me.grp_Schwimmnachweis.Controls.Add(Me.lbl_Prüfer_Unterschrift_löschen)
        Me.grp_Schwimmnachweis.Controls.Add(Me.lbl_Prüfer_Schwimmnachweis)
        Me.grp_Schwimmnachweis.Controls.Add(Me.Label7)
        Me.grp_Schwimmnachweis.Controls.Add(Me.btn_Prüfer_Schwimmnachweis)
        Me.grp_Schwimmnachweis.Controls.Add(Me.mTB_SchwimmnachweisDatum)
        Me.grp_Schwimmnachweis.Controls.Add(Me.lbl_Info_Schwimmnachwesi)
        Me.grp_Schwimmnachweis.Controls.Add(Me.lbl_Schwimmnachweis_Gültig_Bis)
        Me.grp_Schwimmnachweis.Controls.Add(Me.lbl_Schwimmachweis_durch)
        Me.grp_Schwimmnachweis.Controls.Add(Me.Label27)
        Me.grp_Schwimmnachweis.Location = New System.Drawing.Point(892, 15)
        Me.grp_Schwimmnachweis.Name = "grp_Schwimmnachweis"
        Me.grp_Schwimmnachweis.Size = New System.Drawing.Size(305, 190)
        Me.grp_Schwimmnachweis.TabIndex = 115
        Me.grp_Schwimmnachweis.TabStop = False
        Me.grp_Schwimmnachweis.Text = " Schwimmnachweis (F4)"
        '
        'lbl_SN_wählen
        '
        Me.lbl_SN_wählen.BackColor = System.Drawing.Color.Bisque
        Me.lbl_SN_wählen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_SN_wählen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SN_wählen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_SN_wählen.Location = New System.Drawing.Point(16, 108)
        Me.lbl_SN_wählen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_SN_wählen.Name = "lbl_SN_wählen"
        Me.lbl_SN_wählen.Size = New System.Drawing.Size(223, 20)
        Me.lbl_SN_wählen.TabIndex = 140
        Me.lbl_SN_wählen.Text = "SN-Auswahl anzeigen"
        Me.lbl_SN_wählen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Prüfer_Schwimmnachweis
        '
        Me.lbl_Prüfer_Schwimmnachweis.BackColor = System.Drawing.Color.White
        Me.lbl_Prüfer_Schwimmnachweis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Prüfer_Schwimmnachweis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Prüfer_Schwimmnachweis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prüfer_Schwimmnachweis.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Prüfer_Schwimmnachweis.Location = New System.Drawing.Point(153, 163)
        Me.lbl_Prüfer_Schwimmnachweis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Prüfer_Schwimmnachweis.Name = "lbl_Prüfer_Schwimmnachweis"
        Me.lbl_Prüfer_Schwimmnachweis.Size = New System.Drawing.Size(58, 21)
        Me.lbl_Prüfer_Schwimmnachweis.TabIndex = 111
        Me.lbl_Prüfer_Schwimmnachweis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(10, 143)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 42)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "Prüfer für Ausdruck" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schwimmnachweis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und Fami" &
    "lienwertung"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mTB_SchwimmnachweisDatum
        '
        Me.mTB_SchwimmnachweisDatum.AsciiOnly = True
        Me.mTB_SchwimmnachweisDatum.Location = New System.Drawing.Point(54, 17)
        Me.mTB_SchwimmnachweisDatum.Mask = "00/00/0000"
        Me.mTB_SchwimmnachweisDatum.Name = "mTB_SchwimmnachweisDatum"
        Me.mTB_SchwimmnachweisDatum.PromptChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.mTB_SchwimmnachweisDatum.RejectInputOnFirstFailure = True
        Me.mTB_SchwimmnachweisDatum.Size = New System.Drawing.Size(72, 22)
        Me.mTB_SchwimmnachweisDatum.TabIndex = 108
        Me.mTB_SchwimmnachweisDatum.TabStop = False
        Me.mTB_SchwimmnachweisDatum.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.mTB_SchwimmnachweisDatum.ValidatingType = GetType(Date)
        '
        'lbl_Info_Schwimmnachwesi
        '
        Me.lbl_Info_Schwimmnachwesi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Schwimmnachwesi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Info_Schwimmnachwesi.Image = CType(resources.GetObject("lbl_Info_Schwimmnachwesi.Image"), System.Drawing.Image)
        Me.lbl_Info_Schwimmnachwesi.Location = New System.Drawing.Point(229, 18)
        Me.lbl_Info_Schwimmnachwesi.Name = "lbl_Info_Schwimmnachwesi"
        Me.lbl_Info_Schwimmnachwesi.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Schwimmnachwesi.TabIndex = 106
        '
        'lbl_Schwimmnachweis_Gültig_Bis
        '
        Me.lbl_Schwimmnachweis_Gültig_Bis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Schwimmnachweis_Gültig_Bis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Schwimmnachweis_Gültig_Bis.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Schwimmnachweis_Gültig_Bis.Location = New System.Drawing.Point(20, 46)
        Me.lbl_Schwimmnachweis_Gültig_Bis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Schwimmnachweis_Gültig_Bis.Name = "lbl_Schwimmnachweis_Gültig_Bis"
        Me.lbl_Schwimmnachweis_Gültig_Bis.Size = New System.Drawing.Size(118, 21)
        Me.lbl_Schwimmnachweis_Gültig_Bis.TabIndex = 55
        Me.lbl_Schwimmnachweis_Gültig_Bis.Text = "gültig bis"
        Me.lbl_Schwimmnachweis_Gültig_Bis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Schwimmachweis_durch
        '
        Me.lbl_Schwimmachweis_durch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Schwimmachweis_durch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Schwimmachweis_durch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Schwimmachweis_durch.Location = New System.Drawing.Point(20, 74)
        Me.lbl_Schwimmachweis_durch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Schwimmachweis_durch.Name = "lbl_Schwimmachweis_durch"
        Me.lbl_Schwimmachweis_durch.Size = New System.Drawing.Size(227, 29)
        Me.lbl_Schwimmachweis_durch.TabIndex = 54
        Me.lbl_Schwimmachweis_durch.Text = "erst das Datum eingeben"
        '
        'Label27
        '
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Location = New System.Drawing.Point(9, 18)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 21)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "vom"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeitereFunktionenToolStripMenuItem, Me.DatenImportExportToolStripMenuItem, Me.DatenübernahmeAusBundesjugendspielenToolStripMenuItem, Me.DatenintegrationToolStripMenuItem, Me.TabelleAnzeigenToolStripMenuItem, Me.speziellePrüfungenToolStripMenuItem, Me.DSausSpeicherToolStripMenuItem, Me.VerjüngenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(1493, 30)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "testmenü"
        '
        'WeitereFunktionenToolStripMenuItem
        '
        Me.WeitereFunktionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenüberprüfungToolStripMenuItem, Me.ReOrganisierenToolStripMenuItem, Me.BemerkungenLöschenToolStripMenuItem, Me.BLSVOnlineVerfahrenToolStripMenuItem, Me.VerbessernAufJASetzenToolStripMenuItem, Me.VerbessernAufNEINSetzenToolStripMenuItem, Me.ToolStripMenuItem4, Me.EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem, Me.AdressdatenLöschenToolStripMenuItem, Me.SN_SetzenToolStripMenuItem, Me.DatenweitergabesperresatzsperreToolStripMenuItem, Me.SportwerteLöschenAbDatumToolStripMenuItem, Me.StartNrGedrucktLöschenToolStripMenuItem, Me.WertedateienNeuInitialisierenToolStripMenuItem})
        Me.WeitereFunktionenToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeitereFunktionenToolStripMenuItem.Name = "WeitereFunktionenToolStripMenuItem"
        Me.WeitereFunktionenToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.WeitereFunktionenToolStripMenuItem.Text = "weitere Funktionen"
        '
        'DatenüberprüfungToolStripMenuItem
        '
        Me.DatenüberprüfungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenüberprüfungInternToolStripMenuItem, Me.ÜberErwerberdateiVomKSBToolStripMenuItem, Me.AbgelegteDisziplinenPrüfenToolStripMenuItem})
        Me.DatenüberprüfungToolStripMenuItem.Name = "DatenüberprüfungToolStripMenuItem"
        Me.DatenüberprüfungToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.DatenüberprüfungToolStripMenuItem.Text = "Datenüberprüfung"
        '
        'DatenüberprüfungInternToolStripMenuItem
        '
        Me.DatenüberprüfungInternToolStripMenuItem.Name = "DatenüberprüfungInternToolStripMenuItem"
        Me.DatenüberprüfungInternToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.DatenüberprüfungInternToolStripMenuItem.Text = "Daten im Programm"
        '
        'ÜberErwerberdateiVomKSBToolStripMenuItem
        '
        Me.ÜberErwerberdateiVomKSBToolStripMenuItem.Name = "ÜberErwerberdateiVomKSBToolStripMenuItem"
        Me.ÜberErwerberdateiVomKSBToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.ÜberErwerberdateiVomKSBToolStripMenuItem.Text = "über Erwerberdatei vom KSB für das aktuelle Jahr"
        Me.ÜberErwerberdateiVomKSBToolStripMenuItem.Visible = False
        '
        'AbgelegteDisziplinenPrüfenToolStripMenuItem
        '
        Me.AbgelegteDisziplinenPrüfenToolStripMenuItem.Name = "AbgelegteDisziplinenPrüfenToolStripMenuItem"
        Me.AbgelegteDisziplinenPrüfenToolStripMenuItem.Size = New System.Drawing.Size(379, 22)
        Me.AbgelegteDisziplinenPrüfenToolStripMenuItem.Text = "abgelegte Disziplinen prüfen"
        '
        'ReOrganisierenToolStripMenuItem
        '
        Me.ReOrganisierenToolStripMenuItem.Name = "ReOrganisierenToolStripMenuItem"
        Me.ReOrganisierenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.ReOrganisierenToolStripMenuItem.Text = "Sparte/Klassen/Gruppen umorganisieren"
        '
        'BemerkungenLöschenToolStripMenuItem
        '
        Me.BemerkungenLöschenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleToolStripMenuItem, Me.NurBestimmteToolStripMenuItem, Me.SystembemerkungenToolStripMenuItem, Me.InterneBemerkungenLöschenToolStripMenuItem})
        Me.BemerkungenLöschenToolStripMenuItem.Name = "BemerkungenLöschenToolStripMenuItem"
        Me.BemerkungenLöschenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.BemerkungenLöschenToolStripMenuItem.Text = "Bemerkungen löschen"
        '
        'AlleToolStripMenuItem
        '
        Me.AlleToolStripMenuItem.Name = "AlleToolStripMenuItem"
        Me.AlleToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.AlleToolStripMenuItem.Text = "alle"
        '
        'NurBestimmteToolStripMenuItem
        '
        Me.NurBestimmteToolStripMenuItem.Name = "NurBestimmteToolStripMenuItem"
        Me.NurBestimmteToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.NurBestimmteToolStripMenuItem.Text = "nur bestimmte"
        '
        'SystembemerkungenToolStripMenuItem
        '
        Me.SystembemerkungenToolStripMenuItem.Name = "SystembemerkungenToolStripMenuItem"
        Me.SystembemerkungenToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.SystembemerkungenToolStripMenuItem.Text = "Systembemerkungen (*)"
        '
        'InterneBemerkungenLöschenToolStripMenuItem
        '
        Me.InterneBemerkungenLöschenToolStripMenuItem.Name = "InterneBemerkungenLöschenToolStripMenuItem"
        Me.InterneBemerkungenLöschenToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.InterneBemerkungenLöschenToolStripMenuItem.Text = "interne Bemerkungen löschen"
        '
        'BLSVOnlineVerfahrenToolStripMenuItem
        '
        Me.BLSVOnlineVerfahrenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem, Me.EXCELDateiBefüllenToolStripMenuItem})
        Me.BLSVOnlineVerfahrenToolStripMenuItem.Name = "BLSVOnlineVerfahrenToolStripMenuItem"
        Me.BLSVOnlineVerfahrenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.BLSVOnlineVerfahrenToolStripMenuItem.Text = "BLSV Online Verfahren"
        Me.BLSVOnlineVerfahrenToolStripMenuItem.Visible = False
        '
        'DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem
        '
        Me.DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem.Name = "DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem"
        Me.DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.DateiErstellenZumUploadAufDenBLSVServerToolStripMenuItem.Text = "Datei erstellen zum Upload auf den BLSV Server"
        '
        'EXCELDateiBefüllenToolStripMenuItem
        '
        Me.EXCELDateiBefüllenToolStripMenuItem.Name = "EXCELDateiBefüllenToolStripMenuItem"
        Me.EXCELDateiBefüllenToolStripMenuItem.Size = New System.Drawing.Size(366, 22)
        Me.EXCELDateiBefüllenToolStripMenuItem.Text = "EXCEL datei befüllen"
        '
        'VerbessernAufJASetzenToolStripMenuItem
        '
        Me.VerbessernAufJASetzenToolStripMenuItem.Name = "VerbessernAufJASetzenToolStripMenuItem"
        Me.VerbessernAufJASetzenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.VerbessernAufJASetzenToolStripMenuItem.Text = "Verbessern auf ""JA"" setzen"
        '
        'VerbessernAufNEINSetzenToolStripMenuItem
        '
        Me.VerbessernAufNEINSetzenToolStripMenuItem.Name = "VerbessernAufNEINSetzenToolStripMenuItem"
        Me.VerbessernAufNEINSetzenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.VerbessernAufNEINSetzenToolStripMenuItem.Text = "Verbessern auf ""NEIN"" setzen"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(376, 22)
        Me.ToolStripMenuItem4.Text = "AK Prüfen"
        Me.ToolStripMenuItem4.Visible = False
        '
        'EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem
        '
        Me.EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem.Name = "EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem"
        Me.EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem.Text = "E-Mail Adressen einrichten für I-Serv Portalserver"
        '
        'AdressdatenLöschenToolStripMenuItem
        '
        Me.AdressdatenLöschenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrtToolStripMenuItem, Me.WegToolStripMenuItem, Me.TelefonnummerToolStripMenuItem, Me.EMailToolStripMenuItem, Me.AlleAdressdatenToolStripMenuItem})
        Me.AdressdatenLöschenToolStripMenuItem.Name = "AdressdatenLöschenToolStripMenuItem"
        Me.AdressdatenLöschenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.AdressdatenLöschenToolStripMenuItem.Text = "Adressdaten löschen"
        '
        'OrtToolStripMenuItem
        '
        Me.OrtToolStripMenuItem.Name = "OrtToolStripMenuItem"
        Me.OrtToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.OrtToolStripMenuItem.Text = "Ort"
        '
        'WegToolStripMenuItem
        '
        Me.WegToolStripMenuItem.Name = "WegToolStripMenuItem"
        Me.WegToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.WegToolStripMenuItem.Text = "Weg"
        '
        'TelefonnummerToolStripMenuItem
        '
        Me.TelefonnummerToolStripMenuItem.Name = "TelefonnummerToolStripMenuItem"
        Me.TelefonnummerToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TelefonnummerToolStripMenuItem.Text = "Telefonnummer"
        '
        'EMailToolStripMenuItem
        '
        Me.EMailToolStripMenuItem.Name = "EMailToolStripMenuItem"
        Me.EMailToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.EMailToolStripMenuItem.Text = "E-Mail"
        '
        'AlleAdressdatenToolStripMenuItem
        '
        Me.AlleAdressdatenToolStripMenuItem.Name = "AlleAdressdatenToolStripMenuItem"
        Me.AlleAdressdatenToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AlleAdressdatenToolStripMenuItem.Text = "alle Adressdaten"
        '
        'SN_SetzenToolStripMenuItem
        '
        Me.SN_SetzenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MOhneZeitlimitToolStripMenuItem, Me.MIn11MinutenToolStripMenuItem, Me.MinutenDauerschwimmenToolStripMenuItem})
        Me.SN_SetzenToolStripMenuItem.Name = "SN_SetzenToolStripMenuItem"
        Me.SN_SetzenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.SN_SetzenToolStripMenuItem.Text = "Schwimmnachweis setzen (<18)"
        '
        'MOhneZeitlimitToolStripMenuItem
        '
        Me.MOhneZeitlimitToolStripMenuItem.Name = "MOhneZeitlimitToolStripMenuItem"
        Me.MOhneZeitlimitToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.MOhneZeitlimitToolStripMenuItem.Text = "50m ohne Zeitlimit  (<12)"
        '
        'MIn11MinutenToolStripMenuItem
        '
        Me.MIn11MinutenToolStripMenuItem.Name = "MIn11MinutenToolStripMenuItem"
        Me.MIn11MinutenToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.MIn11MinutenToolStripMenuItem.Text = "200m in 11 Minuten (>=12)"
        '
        'MinutenDauerschwimmenToolStripMenuItem
        '
        Me.MinutenDauerschwimmenToolStripMenuItem.Name = "MinutenDauerschwimmenToolStripMenuItem"
        Me.MinutenDauerschwimmenToolStripMenuItem.Size = New System.Drawing.Size(290, 22)
        Me.MinutenDauerschwimmenToolStripMenuItem.Text = "15 Minuten Dauerschwimmen (alle)"
        '
        'DatenweitergabesperresatzsperreToolStripMenuItem
        '
        Me.DatenweitergabesperresatzsperreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetzenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.DatenweitergabesperresatzsperreToolStripMenuItem.Name = "DatenweitergabesperresatzsperreToolStripMenuItem"
        Me.DatenweitergabesperresatzsperreToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.DatenweitergabesperresatzsperreToolStripMenuItem.Text = "Datenweitergabesperre"
        '
        'SetzenToolStripMenuItem
        '
        Me.SetzenToolStripMenuItem.Name = "SetzenToolStripMenuItem"
        Me.SetzenToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.SetzenToolStripMenuItem.Text = "setzen"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.LöschenToolStripMenuItem.Text = "löschen"
        '
        'SportwerteLöschenAbDatumToolStripMenuItem
        '
        Me.SportwerteLöschenAbDatumToolStripMenuItem.Name = "SportwerteLöschenAbDatumToolStripMenuItem"
        Me.SportwerteLöschenAbDatumToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.SportwerteLöschenAbDatumToolStripMenuItem.Text = "Sportwerte löschen ab Datum"
        '
        'StartNrGedrucktLöschenToolStripMenuItem
        '
        Me.StartNrGedrucktLöschenToolStripMenuItem.Name = "StartNrGedrucktLöschenToolStripMenuItem"
        Me.StartNrGedrucktLöschenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.StartNrGedrucktLöschenToolStripMenuItem.Text = "Markierung StartNr gedruckt löschen"
        '
        'WertedateienNeuInitialisierenToolStripMenuItem
        '
        Me.WertedateienNeuInitialisierenToolStripMenuItem.Name = "WertedateienNeuInitialisierenToolStripMenuItem"
        Me.WertedateienNeuInitialisierenToolStripMenuItem.Size = New System.Drawing.Size(376, 22)
        Me.WertedateienNeuInitialisierenToolStripMenuItem.Text = "Wertedateien neu initialisieren"
        '
        'DatenImportExportToolStripMenuItem
        '
        Me.DatenImportExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem, Me.SchülerdatenImportToolStripMenuItem, Me.DatenImportierenToolStripMenuItem, Me.DatenExportierenToolStripMenuItem})
        Me.DatenImportExportToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatenImportExportToolStripMenuItem.Name = "DatenImportExportToolStripMenuItem"
        Me.DatenImportExportToolStripMenuItem.Size = New System.Drawing.Size(147, 24)
        Me.DatenImportExportToolStripMenuItem.Text = "Daten Import/Export"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe für diese Funktion"
        '
        'SchülerdatenImportToolStripMenuItem
        '
        Me.SchülerdatenImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManuellErstellteSchülerImportdateiToolStripMenuItem, Me.ISKToolStripMenuItem, Me.LUSDToolStripMenuItem, Me.SchülerkarteiToolStripMenuItem, Me.FuxMediaToolStripMenuItem, Me.SchildNRWToolStripMenuItem, Me.DANISToolStripMenuItem, Me.SiBankToolStripMenuItem, Me.ScolaToolStripMenuItem, Me.PedasusToolStripMenuItem, Me.MaggelanToolStripMenuItem, Me.SchoolSHToolStripMenuItem, Me.SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem})
        Me.SchülerdatenImportToolStripMenuItem.Name = "SchülerdatenImportToolStripMenuItem"
        Me.SchülerdatenImportToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SchülerdatenImportToolStripMenuItem.Text = "Schülerdaten importieren"
        '
        'ManuellErstellteSchülerImportdateiToolStripMenuItem
        '
        Me.ManuellErstellteSchülerImportdateiToolStripMenuItem.Name = "ManuellErstellteSchülerImportdateiToolStripMenuItem"
        Me.ManuellErstellteSchülerImportdateiToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.ManuellErstellteSchülerImportdateiToolStripMenuItem.Text = "manuell erstellte .csv Importdatei"
        '
        'ISKToolStripMenuItem
        '
        Me.ISKToolStripMenuItem.Name = "ISKToolStripMenuItem"
        Me.ISKToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.ISKToolStripMenuItem.Text = "ISK"
        Me.ISKToolStripMenuItem.Visible = False
        '
        'LUSDToolStripMenuItem
        '
        Me.LUSDToolStripMenuItem.Name = "LUSDToolStripMenuItem"
        Me.LUSDToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.LUSDToolStripMenuItem.Text = "L.U.S.D."
        Me.LUSDToolStripMenuItem.Visible = False
        '
        'SchülerkarteiToolStripMenuItem
        '
        Me.SchülerkarteiToolStripMenuItem.Name = "SchülerkarteiToolStripMenuItem"
        Me.SchülerkarteiToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.SchülerkarteiToolStripMenuItem.Text = "Schülerkartei"
        Me.SchülerkarteiToolStripMenuItem.Visible = False
        '
        'FuxMediaToolStripMenuItem
        '
        Me.FuxMediaToolStripMenuItem.Name = "FuxMediaToolStripMenuItem"
        Me.FuxMediaToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.FuxMediaToolStripMenuItem.Text = "FuxMedia"
        Me.FuxMediaToolStripMenuItem.Visible = False
        '
        'SchildNRWToolStripMenuItem
        '
        Me.SchildNRWToolStripMenuItem.Name = "SchildNRWToolStripMenuItem"
        Me.SchildNRWToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.SchildNRWToolStripMenuItem.Text = "Schild (NRW)"
        Me.SchildNRWToolStripMenuItem.Visible = False
        '
        'DANISToolStripMenuItem
        '
        Me.DANISToolStripMenuItem.Name = "DANISToolStripMenuItem"
        Me.DANISToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.DANISToolStripMenuItem.Text = "DANIS"
        Me.DANISToolStripMenuItem.Visible = False
        '
        'SiBankToolStripMenuItem
        '
        Me.SiBankToolStripMenuItem.Name = "SiBankToolStripMenuItem"
        Me.SiBankToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.SiBankToolStripMenuItem.Text = "SiBank"
        Me.SiBankToolStripMenuItem.Visible = False
        '
        'ScolaToolStripMenuItem
        '
        Me.ScolaToolStripMenuItem.Name = "ScolaToolStripMenuItem"
        Me.ScolaToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.ScolaToolStripMenuItem.Text = "Scola"
        Me.ScolaToolStripMenuItem.Visible = False
        '
        'PedasusToolStripMenuItem
        '
        Me.PedasusToolStripMenuItem.Name = "PedasusToolStripMenuItem"
        Me.PedasusToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.PedasusToolStripMenuItem.Text = "Pedasos"
        Me.PedasusToolStripMenuItem.Visible = False
        '
        'MaggelanToolStripMenuItem
        '
        Me.MaggelanToolStripMenuItem.Name = "MaggelanToolStripMenuItem"
        Me.MaggelanToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.MaggelanToolStripMenuItem.Text = "Magellan"
        Me.MaggelanToolStripMenuItem.Visible = False
        '
        'SchoolSHToolStripMenuItem
        '
        Me.SchoolSHToolStripMenuItem.Name = "SchoolSHToolStripMenuItem"
        Me.SchoolSHToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.SchoolSHToolStripMenuItem.Text = "School-SH"
        Me.SchoolSHToolStripMenuItem.Visible = False
        '
        'SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem
        '
        Me.SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem.Name = "SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem"
        Me.SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem.Size = New System.Drawing.Size(359, 22)
        Me.SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem.Text = "Schülerdaten im Vereinsmodus übernehmen"
        Me.SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem.Visible = False
        '
        'DatenImportierenToolStripMenuItem
        '
        Me.DatenImportierenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManuellEstellteImportdateiToolStripMenuItem, Me.ErstbefüllungKSBSSbToolStripMenuItem, Me.RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem, Me.AusSchulzeProgrammToolStripMenuItem})
        Me.DatenImportierenToolStripMenuItem.Name = "DatenImportierenToolStripMenuItem"
        Me.DatenImportierenToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.DatenImportierenToolStripMenuItem.Text = "Daten importieren"
        '
        'ManuellEstellteImportdateiToolStripMenuItem
        '
        Me.ManuellEstellteImportdateiToolStripMenuItem.Name = "ManuellEstellteImportdateiToolStripMenuItem"
        Me.ManuellEstellteImportdateiToolStripMenuItem.Size = New System.Drawing.Size(382, 22)
        Me.ManuellEstellteImportdateiToolStripMenuItem.Text = "manuell estellte .csv Importdatei"
        '
        'ErstbefüllungKSBSSbToolStripMenuItem
        '
        Me.ErstbefüllungKSBSSbToolStripMenuItem.Name = "ErstbefüllungKSBSSbToolStripMenuItem"
        Me.ErstbefüllungKSBSSbToolStripMenuItem.Size = New System.Drawing.Size(382, 22)
        Me.ErstbefüllungKSBSSbToolStripMenuItem.Text = "Erstbefüllung mit Basisdaten vom KSB/SSB/RSB"
        Me.ErstbefüllungKSBSSbToolStripMenuItem.Visible = False
        '
        'RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem
        '
        Me.RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem.Name = "RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem"
    End Sub

End Class
