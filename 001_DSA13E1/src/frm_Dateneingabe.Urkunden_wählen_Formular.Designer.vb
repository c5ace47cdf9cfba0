Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Me.grp_löschen_DS.Location = New System.Drawing.Point(1325, 328)
        Me.grp_löschen_DS.Name = "grp_löschen_DS"
        Me.grp_löschen_DS.Size = New System.Drawing.Size(154, 28)
        Me.grp_löschen_DS.TabIndex = 29
        Me.grp_löschen_DS.TabStop = False
        Me.grp_löschen_DS.Text = "Datensatz löschen"
        Me.grp_löschen_DS.Visible = False
        '
        'grp_Urkunden_wählen
        '
        Me.grp_Urkunden_wählen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Urkunden_wählen.Controls.Add(Me.btn_Druckereinstellunge)
        Me.grp_Urkunden_wählen.Controls.Add(Me.PicBox_Urkunde_ALROVIK_MK_2022)
        Me.grp_Urkunden_wählen.Controls.Add(Me.PicBox_Wertunkskarte_ALROVIK_Sporti)
        Me.grp_Urkunden_wählen.Controls.Add(Me.chk_Urkunden_direkt_drucken)
        Me.grp_Urkunden_wählen.Controls.Add(Me.PicBox_Urkunde_ALROVIK_Sporti)
        Me.grp_Urkunden_wählen.Controls.Add(Me.chk_Urkunden_für_Tabelle_drucken)
        Me.grp_Urkunden_wählen.Controls.Add(Me.PicBox_Urkunde_Dradavik_MK)
        Me.grp_Urkunden_wählen.Controls.Add(Me.btn_Urkunden_wählen_schließen)
        Me.grp_Urkunden_wählen.Location = New System.Drawing.Point(1304, 203)
        Me.grp_Urkunden_wählen.Name = "grp_Urkunden_wählen"
        Me.grp_Urkunden_wählen.Size = New System.Drawing.Size(240, 29)
        Me.grp_Urkunden_wählen.TabIndex = 30
        Me.grp_Urkunden_wählen.TabStop = False
        Me.grp_Urkunden_wählen.Text = "Vorlage zum Ausdruck wählen"
        Me.grp_Urkunden_wählen.Visible = False
        '
        'btn_Druckereinstellunge
        '
        Me.btn_Druckereinstellunge.Location = New System.Drawing.Point(599, 43)
        Me.btn_Druckereinstellunge.Name = "btn_Druckereinstellunge"
        Me.btn_Druckereinstellunge.Size = New System.Drawing.Size(67, 59)
        Me.btn_Druckereinstellunge.TabIndex = 185
        Me.btn_Druckereinstellunge.Text = "Druckereinstellungen"
        Me.btn_Druckereinstellunge.UseVisualStyleBackColor = True
        Me.btn_Druckereinstellunge.Visible = False
        '
        'PicBox_Urkunde_ALROVIK_MK_2022
        '
        Me.PicBox_Urkunde_ALROVIK_MK_2022.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox_Urkunde_ALROVIK_MK_2022.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Urkunde_ALROVIK_MK_2022.Image = CType(resources.GetObject("PicBox_Urkunde_ALROVIK_MK_2022.Image"), System.Drawing.Image)
        Me.PicBox_Urkunde_ALROVIK_MK_2022.Location = New System.Drawing.Point(388, 74)
        Me.PicBox_Urkunde_ALROVIK_MK_2022.Name = "PicBox_Urkunde_ALROVIK_MK_2022"
        Me.PicBox_Urkunde_ALROVIK_MK_2022.Size = New System.Drawing.Size(177, 224)
        Me.PicBox_Urkunde_ALROVIK_MK_2022.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Urkunde_ALROVIK_MK_2022.TabIndex = 184
        Me.PicBox_Urkunde_ALROVIK_MK_2022.TabStop = False
        '
        'PicBox_Wertunkskarte_ALROVIK_Sporti
        '
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.Image = CType(resources.GetObject("PicBox_Wertunkskarte_ALROVIK_Sporti.Image"), System.Drawing.Image)
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.Location = New System.Drawing.Point(669, 220)
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.Name = "PicBox_Wertunkskarte_ALROVIK_Sporti"
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.Size = New System.Drawing.Size(151, 91)
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.TabIndex = 183
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.TabStop = False
        Me.PicBox_Wertunkskarte_ALROVIK_Sporti.Visible = False
        '
        'chk_Urkunden_direkt_drucken
        '
        Me.chk_Urkunden_direkt_drucken.AutoSize = True
        Me.chk_Urkunden_direkt_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.chk_Urkunden_direkt_drucken.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Urkunden_direkt_drucken.Location = New System.Drawing.Point(78, 43)
        Me.chk_Urkunden_direkt_drucken.Name = "chk_Urkunden_direkt_drucken"
        Me.chk_Urkunden_direkt_drucken.Size = New System.Drawing.Size(268, 20)
        Me.chk_Urkunden_direkt_drucken.TabIndex = 182
        Me.chk_Urkunden_direkt_drucken.Text = "Vorlage OHNE Druckvorschau drucken"
        Me.chk_Urkunden_direkt_drucken.UseVisualStyleBackColor = False
        '
        'PicBox_Urkunde_ALROVIK_Sporti
        '
        Me.PicBox_Urkunde_ALROVIK_Sporti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox_Urkunde_ALROVIK_Sporti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Urkunde_ALROVIK_Sporti.Image = CType(resources.GetObject("PicBox_Urkunde_ALROVIK_Sporti.Image"), System.Drawing.Image)
        Me.PicBox_Urkunde_ALROVIK_Sporti.Location = New System.Drawing.Point(200, 75)
        Me.PicBox_Urkunde_ALROVIK_Sporti.Name = "PicBox_Urkunde_ALROVIK_Sporti"
        Me.PicBox_Urkunde_ALROVIK_Sporti.Size = New System.Drawing.Size(177, 224)
        Me.PicBox_Urkunde_ALROVIK_Sporti.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Urkunde_ALROVIK_Sporti.TabIndex = 61
        Me.PicBox_Urkunde_ALROVIK_Sporti.TabStop = False
        '
        'chk_Urkunden_für_Tabelle_drucken
        '
        Me.chk_Urkunden_für_Tabelle_drucken.AutoSize = True
        Me.chk_Urkunden_für_Tabelle_drucken.Location = New System.Drawing.Point(78, 21)
        Me.chk_Urkunden_für_Tabelle_drucken.Name = "chk_Urkunden_für_Tabelle_drucken"
        Me.chk_Urkunden_für_Tabelle_drucken.Size = New System.Drawing.Size(272, 20)
        Me.chk_Urkunden_für_Tabelle_drucken.TabIndex = 60
        Me.chk_Urkunden_für_Tabelle_drucken.Text = "Vorlage für alle in der Tabelle drucken"
        Me.chk_Urkunden_für_Tabelle_drucken.UseVisualStyleBackColor = True
        '
        'PicBox_Urkunde_Dradavik_MK
        '
        Me.PicBox_Urkunde_Dradavik_MK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox_Urkunde_Dradavik_MK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Urkunde_Dradavik_MK.Image = CType(resources.GetObject("PicBox_Urkunde_Dradavik_MK.Image"), System.Drawing.Image)
        Me.PicBox_Urkunde_Dradavik_MK.Location = New System.Drawing.Point(9, 76)
        Me.PicBox_Urkunde_Dradavik_MK.Name = "PicBox_Urkunde_Dradavik_MK"
        Me.PicBox_Urkunde_Dradavik_MK.Size = New System.Drawing.Size(177, 224)
        Me.PicBox_Urkunde_Dradavik_MK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Urkunde_Dradavik_MK.TabIndex = 59
        Me.PicBox_Urkunde_Dradavik_MK.TabStop = False
        '
        'frm_Dateneingabe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1493, 785)
        Me.Controls.Add(Me.grp_Verbandsabzeichen)
        Me.Controls.Add(Me.grp_Sparte_tauschen)
        Me.Controls.Add(Me.grp_Email)
        Me.Controls.Add(Me.grp_Alle_Disziplinen)
        Me.Controls.Add(Me.grp_löschen_DS)
        Me.Controls.Add(Me.grp_Ausdrucke)
        Me.Controls.Add(Me.grp_Tabelle_Spalten_einstellen)
        Me.Controls.Add(Me.grp_Urkunden_wählen)
        Me.Controls.Add(Me.grp_Brief)
        Me.Controls.Add(Me.grp_BJS)
        Me.Controls.Add(Me.grp_MK)
        Me.Controls.Add(Me.grp_Sportwerte)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grp_Schalter)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.grp_Persdaten)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "frm_Dateneingabe"
        Me.Text = "7"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grp_Schalter.ResumeLayout(False)
        Me.grp_Persdaten.ResumeLayout(False)
        Me.grp_Persdaten.PerformLayout()
        Me.grp_Prüfer_für_BJS.ResumeLayout(False)
        CType(Me.DaGr_Prüfer_für_BJS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Adresselemente_einfügen.ResumeLayout(False)
        Me.grp_Adresselemente_einfügen.PerformLayout()
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Sportfest_Modus.ResumeLayout(False)
        Me.grp_Sportfest_Modus.PerformLayout()
        Me.grp_SchalterNeueingabe.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.xDatenbehindert.ResumeLayout(False)
        Me.grp_behindert_prozent.ResumeLayout(False)
        Me.grp_behindert_prozent.PerformLayout()
        Me.xAdresse.ResumeLayout(False)
        Me.xAdresse.PerformLayout()
        Me.xFamilienwertung.ResumeLayout(False)
        Me.xFamilienwertung.PerformLayout()
        CType(Me.picBox_Familienurkunde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xDaten.ResumeLayout(False)
        Me.xDaten.PerformLayout()
        Me.grp_Abzeichen_bezahlt.ResumeLayout(False)
        Me.grp_Abzeichen_bezahlt.PerformLayout()
        Me.grp_Urkunde_bezahlt.ResumeLayout(False)
        Me.grp_Urkunde_bezahlt.PerformLayout()
        Me.grp_Klasse.ResumeLayout(False)
        Me.grp_Klasse.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Schwimmnachweis.ResumeLayout(False)
        Me.grp_Schwimmnachweis.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grp_Sportwerte.ResumeLayout(False)
        Me.grp_Sportwerte.PerformLayout()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Behinderte.ResumeLayout(False)
        Me.grp_Behinderte.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Grp_Behinderte_Ausgleichbedingungen.ResumeLayout(False)
        Me.Grp_Behinderte_Ausgleichbedingungen.PerformLayout()
        Me.grp_Urkunde_behindert1.ResumeLayout(False)
        Me.grp_Urkunde_behindert1.PerformLayout()
        Me.grp_Verbessern.ResumeLayout(False)
        Me.grp_Abzeichen_bestellen.ResumeLayout(False)
        Me.grp_DSA_Stufen.ResumeLayout(False)
        Me.grp_Verbandsabzeichen.ResumeLayout(False)
        Me.grp_Verbandsabzeichen.PerformLayout()
        CType(Me.DaGr_Verbandsabzeichen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Email.ResumeLayout(False)
        Me.grp_Email.PerformLayout()
        Me.grp_Sparte_tauschen.ResumeLayout(False)
        Me.grp_Sparte_tauschen.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.DaGr_Gruppe2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Gruppe1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Sparte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_beste_Disziplinen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Alle_Disziplinen.ResumeLayout(False)
        Me.grp_Alle_Disziplinen.PerformLayout()
        CType(Me.DaGr_alleDisziplinen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Aktuelle_Disziplinen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Tabelle_Spalten_einstellen.ResumeLayout(False)
        Me.grp_Tabelle_Spalten_einstellen.PerformLayout()
        Me.grp_MK.ResumeLayout(False)
        Me.grp_MK.PerformLayout()
        CType(Me.DaGr_MK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_DK_Punktewertung.ResumeLayout(False)
        Me.grp_DK_Punktewertung.PerformLayout()
        Me.grp_BJS.ResumeLayout(False)
        Me.grp_BJS.PerformLayout()
        CType(Me.DaGr_BJS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Brief.ResumeLayout(False)
        Me.grp_Brief.PerformLayout()
        Me.grp_Brief_Unterschrift.ResumeLayout(False)
        CType(Me.picBox_Prüfer_Unterschrift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grp_Auswahl_Disziplinen_Jahr.ResumeLayout(False)
        Me.grp_Auswahl_Disziplinen_Jahr.PerformLayout()
        Me.grp_Ausdrucke.ResumeLayout(False)
        Me.grp_Ausdrucke.PerformLayout()
        Me.grp_löschen_DS.ResumeLayout(False)
        Me.grp_Urkunden_wählen.ResumeLayout(False)
        Me.grp_Urkunden_wählen.PerformLayout()
        CType(Me.PicBox_Urkunde_ALROVIK_MK_2022, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Wertunkskarte_ALROVIK_Sporti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Urkunde_ALROVIK_Sporti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Urkunde_Dradavik_MK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
