<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Freischaltung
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
        Me.grp_Bestellung_Version = New System.Windows.Forms.GroupBox()
        Me.lbl_RegCode_Text = New System.Windows.Forms.Label()
        Me.lbl_RegCode = New System.Windows.Forms.Label()
        Me.lbl_Bestellung_Info = New System.Windows.Forms.Label()
        Me.btn_Bestellung = New System.Windows.Forms.Button()
        Me.btn_Drucken_Bestellung1 = New System.Windows.Forms.Button()
        Me.grp_PLUS_Version = New System.Windows.Forms.GroupBox()
        Me.lbl_PLUS_Info = New System.Windows.Forms.Label()
        Me.lbl_PLUS_Anzahl = New System.Windows.Forms.Label()
        Me.nud_PLUS_Anzahl = New System.Windows.Forms.NumericUpDown()
        Me.btn_Bestellung_PLUS = New System.Windows.Forms.Button()
        Me.grp_Freischaltung = New System.Windows.Forms.GroupBox()
        Me.lbl_RegNr = New System.Windows.Forms.Label()
        Me.tb_RegNr = New System.Windows.Forms.TextBox()
        Me.btn_Freischalten = New System.Windows.Forms.Button()
        Me.lbl_Info_Freischaltung = New System.Windows.Forms.Label()
        Me.btn_zurück = New System.Windows.Forms.Button()
        Me.grp_Bestellung_Version.SuspendLayout()
        Me.grp_PLUS_Version.SuspendLayout()
        CType(Me.nud_PLUS_Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Freischaltung.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Bestellung_Version
        '
        Me.grp_Bestellung_Version.Controls.Add(Me.lbl_RegCode_Text)
        Me.grp_Bestellung_Version.Controls.Add(Me.lbl_RegCode)
        Me.grp_Bestellung_Version.Controls.Add(Me.lbl_Bestellung_Info)
        Me.grp_Bestellung_Version.Controls.Add(Me.btn_Bestellung)
        Me.grp_Bestellung_Version.Controls.Add(Me.btn_Drucken_Bestellung1)
        Me.grp_Bestellung_Version.Location = New System.Drawing.Point(12, 12)
        Me.grp_Bestellung_Version.Name = "grp_Bestellung_Version"
        Me.grp_Bestellung_Version.Size = New System.Drawing.Size(590, 150)
        Me.grp_Bestellung_Version.TabIndex = 0
        Me.grp_Bestellung_Version.Text = "Bestellung der Vollversion"
        Me.grp_Bestellung_Version.TabStop = False
        '
        'lbl_RegCode_Text
        '
        Me.lbl_RegCode_Text.Location = New System.Drawing.Point(15, 30)
        Me.lbl_RegCode_Text.Name = "lbl_RegCode_Text"
        Me.lbl_RegCode_Text.AutoSize = True
        Me.lbl_RegCode_Text.TabIndex = 1
        Me.lbl_RegCode_Text.Text = "Ihre Registriernummer:"
        '
        'lbl_RegCode
        '
        Me.lbl_RegCode.Location = New System.Drawing.Point(160, 28)
        Me.lbl_RegCode.Name = "lbl_RegCode"
        Me.lbl_RegCode.Size = New System.Drawing.Size(200, 20)
        Me.lbl_RegCode.TabIndex = 2
        Me.lbl_RegCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lbl_Bestellung_Info
        '
        Me.lbl_Bestellung_Info.Location = New System.Drawing.Point(15, 58)
        Me.lbl_Bestellung_Info.Name = "lbl_Bestellung_Info"
        Me.lbl_Bestellung_Info.Size = New System.Drawing.Size(560, 40)
        Me.lbl_Bestellung_Info.TabIndex = 3
        Me.lbl_Bestellung_Info.Text = "Drucken Sie das Bestellformular aus und senden Sie es unterschrieben an den Vertrieb. Nach der Bestellung wird Ihre Registriernummer vom Vertrieb freigeschaltet."
        '
        'btn_Bestellung
        '
        Me.btn_Bestellung.Location = New System.Drawing.Point(15, 105)
        Me.btn_Bestellung.Name = "btn_Bestellung"
        Me.btn_Bestellung.Size = New System.Drawing.Size(250, 32)
        Me.btn_Bestellung.TabIndex = 4
        Me.btn_Bestellung.Text = "Bestellformular drucken"
        Me.btn_Bestellung.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bestellung.UseVisualStyleBackColor = False
        Me.btn_Bestellung.Visible = False
        '
        'btn_Drucken_Bestellung1
        '
        Me.btn_Drucken_Bestellung1.Location = New System.Drawing.Point(280, 105)
        Me.btn_Drucken_Bestellung1.Name = "btn_Drucken_Bestellung1"
        Me.btn_Drucken_Bestellung1.Size = New System.Drawing.Size(250, 32)
        Me.btn_Drucken_Bestellung1.TabIndex = 5
        Me.btn_Drucken_Bestellung1.Text = "Bestellformular nochmals drucken"
        Me.btn_Drucken_Bestellung1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Drucken_Bestellung1.UseVisualStyleBackColor = False
        Me.btn_Drucken_Bestellung1.Visible = False
        '
        'grp_PLUS_Version
        '
        Me.grp_PLUS_Version.Controls.Add(Me.lbl_PLUS_Info)
        Me.grp_PLUS_Version.Controls.Add(Me.lbl_PLUS_Anzahl)
        Me.grp_PLUS_Version.Controls.Add(Me.nud_PLUS_Anzahl)
        Me.grp_PLUS_Version.Controls.Add(Me.btn_Bestellung_PLUS)
        Me.grp_PLUS_Version.Location = New System.Drawing.Point(12, 170)
        Me.grp_PLUS_Version.Name = "grp_PLUS_Version"
        Me.grp_PLUS_Version.Size = New System.Drawing.Size(590, 110)
        Me.grp_PLUS_Version.TabIndex = 6
        Me.grp_PLUS_Version.Text = "PLUS-Version (mehrere Organisationen)"
        Me.grp_PLUS_Version.TabStop = False
        '
        'lbl_PLUS_Info
        '
        Me.lbl_PLUS_Info.Location = New System.Drawing.Point(15, 25)
        Me.lbl_PLUS_Info.Name = "lbl_PLUS_Info"
        Me.lbl_PLUS_Info.Size = New System.Drawing.Size(560, 20)
        Me.lbl_PLUS_Info.TabIndex = 7
        Me.lbl_PLUS_Info.Text = "Die PLUS-Version verwaltet mehrere Organisationen (Sparten) in einem Programm."
        '
        'lbl_PLUS_Anzahl
        '
        Me.lbl_PLUS_Anzahl.Location = New System.Drawing.Point(15, 52)
        Me.lbl_PLUS_Anzahl.Name = "lbl_PLUS_Anzahl"
        Me.lbl_PLUS_Anzahl.AutoSize = True
        Me.lbl_PLUS_Anzahl.TabIndex = 8
        Me.lbl_PLUS_Anzahl.Text = "Anzahl Organisationen:"
        '
        'nud_PLUS_Anzahl
        '
        Me.nud_PLUS_Anzahl.Location = New System.Drawing.Point(160, 50)
        Me.nud_PLUS_Anzahl.Name = "nud_PLUS_Anzahl"
        Me.nud_PLUS_Anzahl.Size = New System.Drawing.Size(60, 20)
        Me.nud_PLUS_Anzahl.TabIndex = 9
        Me.nud_PLUS_Anzahl.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_PLUS_Anzahl.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btn_Bestellung_PLUS
        '
        Me.btn_Bestellung_PLUS.Location = New System.Drawing.Point(280, 45)
        Me.btn_Bestellung_PLUS.Name = "btn_Bestellung_PLUS"
        Me.btn_Bestellung_PLUS.Size = New System.Drawing.Size(250, 32)
        Me.btn_Bestellung_PLUS.TabIndex = 10
        Me.btn_Bestellung_PLUS.Text = "Bestellformular PLUS drucken"
        Me.btn_Bestellung_PLUS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bestellung_PLUS.UseVisualStyleBackColor = False
        '
        'grp_Freischaltung
        '
        Me.grp_Freischaltung.Controls.Add(Me.lbl_RegNr)
        Me.grp_Freischaltung.Controls.Add(Me.tb_RegNr)
        Me.grp_Freischaltung.Controls.Add(Me.btn_Freischalten)
        Me.grp_Freischaltung.Controls.Add(Me.lbl_Info_Freischaltung)
        Me.grp_Freischaltung.Location = New System.Drawing.Point(12, 290)
        Me.grp_Freischaltung.Name = "grp_Freischaltung"
        Me.grp_Freischaltung.Size = New System.Drawing.Size(590, 90)
        Me.grp_Freischaltung.TabIndex = 11
        Me.grp_Freischaltung.Text = "Freischaltung"
        Me.grp_Freischaltung.TabStop = False
        Me.grp_Freischaltung.Visible = False
        '
        'lbl_RegNr
        '
        Me.lbl_RegNr.Location = New System.Drawing.Point(15, 28)
        Me.lbl_RegNr.Name = "lbl_RegNr"
        Me.lbl_RegNr.AutoSize = True
        Me.lbl_RegNr.TabIndex = 12
        Me.lbl_RegNr.Text = "Freischaltcode:"
        '
        'tb_RegNr
        '
        Me.tb_RegNr.Location = New System.Drawing.Point(160, 25)
        Me.tb_RegNr.Name = "tb_RegNr"
        Me.tb_RegNr.Size = New System.Drawing.Size(200, 20)
        Me.tb_RegNr.TabIndex = 13
        Me.tb_RegNr.Visible = False
        '
        'btn_Freischalten
        '
        Me.btn_Freischalten.Location = New System.Drawing.Point(380, 20)
        Me.btn_Freischalten.Name = "btn_Freischalten"
        Me.btn_Freischalten.Size = New System.Drawing.Size(150, 30)
        Me.btn_Freischalten.TabIndex = 14
        Me.btn_Freischalten.Text = "freischalten"
        Me.btn_Freischalten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Freischalten.UseVisualStyleBackColor = False
        '
        'lbl_Info_Freischaltung
        '
        Me.lbl_Info_Freischaltung.Location = New System.Drawing.Point(15, 58)
        Me.lbl_Info_Freischaltung.Name = "lbl_Info_Freischaltung"
        Me.lbl_Info_Freischaltung.Size = New System.Drawing.Size(560, 20)
        Me.lbl_Info_Freischaltung.TabIndex = 15
        '
        'btn_zurück
        '
        Me.btn_zurück.Location = New System.Drawing.Point(482, 395)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(120, 32)
        Me.btn_zurück.TabIndex = 16
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_Freischaltung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(620, 440)
        Me.Controls.Add(Me.grp_Bestellung_Version)
        Me.Controls.Add(Me.grp_PLUS_Version)
        Me.Controls.Add(Me.grp_Freischaltung)
        Me.Controls.Add(Me.btn_zurück)
        Me.Name = "frm_Freischaltung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lizenz und Bestellung"
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        CType(Me.nud_PLUS_Anzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Bestellung_Version.ResumeLayout(False)
        Me.grp_Bestellung_Version.PerformLayout()
        Me.grp_PLUS_Version.ResumeLayout(False)
        Me.grp_PLUS_Version.PerformLayout()
        Me.grp_Freischaltung.ResumeLayout(False)
        Me.grp_Freischaltung.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grp_Bestellung_Version As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_RegCode_Text As System.Windows.Forms.Label
    Friend WithEvents lbl_RegCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Bestellung_Info As System.Windows.Forms.Label
    Friend WithEvents btn_Bestellung As System.Windows.Forms.Button
    Friend WithEvents btn_Drucken_Bestellung1 As System.Windows.Forms.Button
    Friend WithEvents grp_PLUS_Version As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_PLUS_Info As System.Windows.Forms.Label
    Friend WithEvents lbl_PLUS_Anzahl As System.Windows.Forms.Label
    Friend WithEvents nud_PLUS_Anzahl As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Bestellung_PLUS As System.Windows.Forms.Button
    Friend WithEvents grp_Freischaltung As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_RegNr As System.Windows.Forms.Label
    Friend WithEvents tb_RegNr As System.Windows.Forms.TextBox
    Friend WithEvents btn_Freischalten As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_Freischaltung As System.Windows.Forms.Label
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
