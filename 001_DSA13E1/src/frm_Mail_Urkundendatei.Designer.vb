<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Mail_Urkundendatei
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
        Me.grp_EMail_Urkundendatei = New System.Windows.Forms.GroupBox()
        Me.lbl_EMailAdresse = New System.Windows.Forms.Label()
        Me.tb_EMailAdresse_KSB = New System.Windows.Forms.TextBox()
        Me.lbl_Datei = New System.Windows.Forms.Label()
        Me.lbl_EMail_Urkundendatei = New System.Windows.Forms.Label()
        Me.btn_EMail_senden = New System.Windows.Forms.Button()
        Me.btn_zurück = New System.Windows.Forms.Button()
        Me.grp_EMail_Urkundendatei.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_EMail_Urkundendatei
        '
        Me.grp_EMail_Urkundendatei.Controls.Add(Me.lbl_EMailAdresse)
        Me.grp_EMail_Urkundendatei.Controls.Add(Me.tb_EMailAdresse_KSB)
        Me.grp_EMail_Urkundendatei.Controls.Add(Me.lbl_Datei)
        Me.grp_EMail_Urkundendatei.Controls.Add(Me.lbl_EMail_Urkundendatei)
        Me.grp_EMail_Urkundendatei.Controls.Add(Me.btn_EMail_senden)
        Me.grp_EMail_Urkundendatei.Controls.Add(Me.btn_zurück)
        Me.grp_EMail_Urkundendatei.Location = New System.Drawing.Point(12, 12)
        Me.grp_EMail_Urkundendatei.Name = "grp_EMail_Urkundendatei"
        Me.grp_EMail_Urkundendatei.Size = New System.Drawing.Size(560, 190)
        Me.grp_EMail_Urkundendatei.TabIndex = 0
        Me.grp_EMail_Urkundendatei.TabStop = False
        Me.grp_EMail_Urkundendatei.Text = "Urkundendatei per E-Mail an den KSB/SSB senden"
        '
        'lbl_EMailAdresse
        '
        Me.lbl_EMailAdresse.AutoSize = True
        Me.lbl_EMailAdresse.Location = New System.Drawing.Point(15, 30)
        Me.lbl_EMailAdresse.Name = "lbl_EMailAdresse"
        Me.lbl_EMailAdresse.Text = "E-Mail-Adresse KSB/SSB:"
        '
        'tb_EMailAdresse_KSB
        '
        Me.tb_EMailAdresse_KSB.Location = New System.Drawing.Point(160, 27)
        Me.tb_EMailAdresse_KSB.Name = "tb_EMailAdresse_KSB"
        Me.tb_EMailAdresse_KSB.Size = New System.Drawing.Size(380, 20)
        Me.tb_EMailAdresse_KSB.TabIndex = 1
        '
        'lbl_Datei
        '
        Me.lbl_Datei.AutoSize = True
        Me.lbl_Datei.Location = New System.Drawing.Point(15, 65)
        Me.lbl_Datei.Name = "lbl_Datei"
        Me.lbl_Datei.Text = "Diese Datei bitte an die E-Mail anhängen:"
        '
        'lbl_EMail_Urkundendatei
        '
        Me.lbl_EMail_Urkundendatei.Location = New System.Drawing.Point(15, 85)
        Me.lbl_EMail_Urkundendatei.Name = "lbl_EMail_Urkundendatei"
        Me.lbl_EMail_Urkundendatei.Size = New System.Drawing.Size(525, 45)
        Me.lbl_EMail_Urkundendatei.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'btn_EMail_senden
        '
        Me.btn_EMail_senden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_EMail_senden.Location = New System.Drawing.Point(15, 145)
        Me.btn_EMail_senden.Name = "btn_EMail_senden"
        Me.btn_EMail_senden.Size = New System.Drawing.Size(250, 30)
        Me.btn_EMail_senden.TabIndex = 2
        Me.btn_EMail_senden.Text = "E-Mail mit dem Text erstellen"
        Me.btn_EMail_senden.UseVisualStyleBackColor = False
        '
        'btn_zurück
        '
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.Location = New System.Drawing.Point(420, 145)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(120, 30)
        Me.btn_zurück.TabIndex = 3
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_Mail_Urkundendatei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(584, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_EMail_Urkundendatei)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_Mail_Urkundendatei"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Urkundendatei versenden"
        Me.TopMost = True
        Me.grp_EMail_Urkundendatei.ResumeLayout(False)
        Me.grp_EMail_Urkundendatei.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grp_EMail_Urkundendatei As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_EMailAdresse As System.Windows.Forms.Label
    Friend WithEvents tb_EMailAdresse_KSB As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Datei As System.Windows.Forms.Label
    Friend WithEvents lbl_EMail_Urkundendatei As System.Windows.Forms.Label
    Friend WithEvents btn_EMail_senden As System.Windows.Forms.Button
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
