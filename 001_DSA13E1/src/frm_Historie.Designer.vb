<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Historie
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DaGr_Historie = New System.Windows.Forms.DataGridView()
        Me.lbl_Bronze_Text = New System.Windows.Forms.Label()
        Me.lbl_Bronze = New System.Windows.Forms.Label()
        Me.lbl_Silber_Text = New System.Windows.Forms.Label()
        Me.lbl_Silber = New System.Windows.Forms.Label()
        Me.lbl_Gold_Text = New System.Windows.Forms.Label()
        Me.lbl_Gold = New System.Windows.Forms.Label()
        Me.lbl_DSAs = New System.Windows.Forms.Label()
        Me.lst_DSAs = New System.Windows.Forms.ListBox()
        Me.lbl_FesterBestand = New System.Windows.Forms.Label()
        Me.lst_FesterBestand = New System.Windows.Forms.ListBox()
        Me.btn_Historie_neu_erstellen = New System.Windows.Forms.Button()
        Me.btn_Historie_anzeigen = New System.Windows.Forms.Button()
        Me.btn_Historie_löschen = New System.Windows.Forms.Button()
        Me.btn_Historie_wiederherstellen = New System.Windows.Forms.Button()
        Me.btn_zurück = New System.Windows.Forms.Button()
        CType(Me.DaGr_Historie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DaGr_Historie
        '
        Me.DaGr_Historie.Location = New System.Drawing.Point(12, 12)
        Me.DaGr_Historie.Name = "DaGr_Historie"
        Me.DaGr_Historie.Size = New System.Drawing.Size(480, 400)
        Me.DaGr_Historie.TabIndex = 0
        Me.DaGr_Historie.AllowUserToAddRows = False
        Me.DaGr_Historie.AllowUserToDeleteRows = False
        Me.DaGr_Historie.ReadOnly = True
        Me.DaGr_Historie.RowHeadersVisible = False
        Me.DaGr_Historie.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'lbl_Bronze_Text
        '
        Me.lbl_Bronze_Text.Location = New System.Drawing.Point(510, 15)
        Me.lbl_Bronze_Text.Name = "lbl_Bronze_Text"
        Me.lbl_Bronze_Text.AutoSize = True
        Me.lbl_Bronze_Text.TabIndex = 1
        Me.lbl_Bronze_Text.Text = "Bronze:"
        '
        'lbl_Bronze
        '
        Me.lbl_Bronze.Location = New System.Drawing.Point(580, 15)
        Me.lbl_Bronze.Name = "lbl_Bronze"
        Me.lbl_Bronze.Size = New System.Drawing.Size(50, 16)
        Me.lbl_Bronze.TabIndex = 2
        Me.lbl_Bronze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lbl_Silber_Text
        '
        Me.lbl_Silber_Text.Location = New System.Drawing.Point(510, 40)
        Me.lbl_Silber_Text.Name = "lbl_Silber_Text"
        Me.lbl_Silber_Text.AutoSize = True
        Me.lbl_Silber_Text.TabIndex = 3
        Me.lbl_Silber_Text.Text = "Silber:"
        '
        'lbl_Silber
        '
        Me.lbl_Silber.Location = New System.Drawing.Point(580, 40)
        Me.lbl_Silber.Name = "lbl_Silber"
        Me.lbl_Silber.Size = New System.Drawing.Size(50, 16)
        Me.lbl_Silber.TabIndex = 4
        Me.lbl_Silber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lbl_Gold_Text
        '
        Me.lbl_Gold_Text.Location = New System.Drawing.Point(510, 65)
        Me.lbl_Gold_Text.Name = "lbl_Gold_Text"
        Me.lbl_Gold_Text.AutoSize = True
        Me.lbl_Gold_Text.TabIndex = 5
        Me.lbl_Gold_Text.Text = "Gold:"
        '
        'lbl_Gold
        '
        Me.lbl_Gold.Location = New System.Drawing.Point(580, 65)
        Me.lbl_Gold.Name = "lbl_Gold"
        Me.lbl_Gold.Size = New System.Drawing.Size(50, 16)
        Me.lbl_Gold.TabIndex = 6
        Me.lbl_Gold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lbl_DSAs
        '
        Me.lbl_DSAs.Location = New System.Drawing.Point(510, 95)
        Me.lbl_DSAs.Name = "lbl_DSAs"
        Me.lbl_DSAs.AutoSize = True
        Me.lbl_DSAs.TabIndex = 7
        Me.lbl_DSAs.Text = "Sportabzeichen:"
        '
        'lst_DSAs
        '
        Me.lst_DSAs.Location = New System.Drawing.Point(510, 112)
        Me.lst_DSAs.Name = "lst_DSAs"
        Me.lst_DSAs.Size = New System.Drawing.Size(230, 160)
        Me.lst_DSAs.TabIndex = 8
        '
        'lbl_FesterBestand
        '
        Me.lbl_FesterBestand.Location = New System.Drawing.Point(510, 280)
        Me.lbl_FesterBestand.Name = "lbl_FesterBestand"
        Me.lbl_FesterBestand.AutoSize = True
        Me.lbl_FesterBestand.TabIndex = 9
        Me.lbl_FesterBestand.Text = "fester Bestand (ohne Leistungsdaten):"
        '
        'lst_FesterBestand
        '
        Me.lst_FesterBestand.Location = New System.Drawing.Point(510, 297)
        Me.lst_FesterBestand.Name = "lst_FesterBestand"
        Me.lst_FesterBestand.Size = New System.Drawing.Size(230, 120)
        Me.lst_FesterBestand.TabIndex = 10
        '
        'btn_Historie_neu_erstellen
        '
        Me.btn_Historie_neu_erstellen.Location = New System.Drawing.Point(262, 465)
        Me.btn_Historie_neu_erstellen.Name = "btn_Historie_neu_erstellen"
        Me.btn_Historie_neu_erstellen.Size = New System.Drawing.Size(230, 30)
        Me.btn_Historie_neu_erstellen.TabIndex = 11
        Me.btn_Historie_neu_erstellen.Text = "Historie neu erstellen"
        Me.btn_Historie_neu_erstellen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Historie_neu_erstellen.UseVisualStyleBackColor = False
        '
        'btn_Historie_anzeigen
        '
        Me.btn_Historie_anzeigen.Location = New System.Drawing.Point(12, 425)
        Me.btn_Historie_anzeigen.Name = "btn_Historie_anzeigen"
        Me.btn_Historie_anzeigen.Size = New System.Drawing.Size(230, 30)
        Me.btn_Historie_anzeigen.TabIndex = 12
        Me.btn_Historie_anzeigen.Text = "Historie anzeigen"
        Me.btn_Historie_anzeigen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Historie_anzeigen.UseVisualStyleBackColor = False
        '
        'btn_Historie_löschen
        '
        Me.btn_Historie_löschen.Location = New System.Drawing.Point(12, 465)
        Me.btn_Historie_löschen.Name = "btn_Historie_löschen"
        Me.btn_Historie_löschen.Size = New System.Drawing.Size(230, 30)
        Me.btn_Historie_löschen.TabIndex = 13
        Me.btn_Historie_löschen.Text = "Historie löschen"
        Me.btn_Historie_löschen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Historie_löschen.UseVisualStyleBackColor = False
        '
        'btn_Historie_wiederherstellen
        '
        Me.btn_Historie_wiederherstellen.Location = New System.Drawing.Point(262, 425)
        Me.btn_Historie_wiederherstellen.Name = "btn_Historie_wiederherstellen"
        Me.btn_Historie_wiederherstellen.Size = New System.Drawing.Size(230, 30)
        Me.btn_Historie_wiederherstellen.TabIndex = 14
        Me.btn_Historie_wiederherstellen.Text = "alte Historie wiederherstellen"
        Me.btn_Historie_wiederherstellen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Historie_wiederherstellen.UseVisualStyleBackColor = False
        Me.btn_Historie_wiederherstellen.Visible = False
        '
        'btn_zurück
        '
        Me.btn_zurück.Location = New System.Drawing.Point(610, 475)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(130, 32)
        Me.btn_zurück.TabIndex = 15
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_Historie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.DaGr_Historie)
        Me.Controls.Add(Me.lbl_Bronze_Text)
        Me.Controls.Add(Me.lbl_Bronze)
        Me.Controls.Add(Me.lbl_Silber_Text)
        Me.Controls.Add(Me.lbl_Silber)
        Me.Controls.Add(Me.lbl_Gold_Text)
        Me.Controls.Add(Me.lbl_Gold)
        Me.Controls.Add(Me.lbl_DSAs)
        Me.Controls.Add(Me.lst_DSAs)
        Me.Controls.Add(Me.lbl_FesterBestand)
        Me.Controls.Add(Me.lst_FesterBestand)
        Me.Controls.Add(Me.btn_Historie_neu_erstellen)
        Me.Controls.Add(Me.btn_Historie_anzeigen)
        Me.Controls.Add(Me.btn_Historie_löschen)
        Me.Controls.Add(Me.btn_Historie_wiederherstellen)
        Me.Controls.Add(Me.btn_zurück)
        Me.Name = "frm_Historie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historie"
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        CType(Me.DaGr_Historie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DaGr_Historie As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Bronze_Text As System.Windows.Forms.Label
    Friend WithEvents lbl_Bronze As System.Windows.Forms.Label
    Friend WithEvents lbl_Silber_Text As System.Windows.Forms.Label
    Friend WithEvents lbl_Silber As System.Windows.Forms.Label
    Friend WithEvents lbl_Gold_Text As System.Windows.Forms.Label
    Friend WithEvents lbl_Gold As System.Windows.Forms.Label
    Friend WithEvents lbl_DSAs As System.Windows.Forms.Label
    Friend WithEvents lst_DSAs As System.Windows.Forms.ListBox
    Friend WithEvents lbl_FesterBestand As System.Windows.Forms.Label
    Friend WithEvents lst_FesterBestand As System.Windows.Forms.ListBox
    Friend WithEvents btn_Historie_neu_erstellen As System.Windows.Forms.Button
    Friend WithEvents btn_Historie_anzeigen As System.Windows.Forms.Button
    Friend WithEvents btn_Historie_löschen As System.Windows.Forms.Button
    Friend WithEvents btn_Historie_wiederherstellen As System.Windows.Forms.Button
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
