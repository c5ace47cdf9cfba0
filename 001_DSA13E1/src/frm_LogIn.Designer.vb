<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_LogIn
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
        Me.lbl_LoginName = New System.Windows.Forms.Label()
        Me.tb_LoginName = New System.Windows.Forms.TextBox()
        Me.lbl_Passwort = New System.Windows.Forms.Label()
        Me.tb_Passwort = New System.Windows.Forms.TextBox()
        Me.btn_Anmelden = New System.Windows.Forms.Button()
        Me.btn_Abbrechen = New System.Windows.Forms.Button()
        Me.lbl_Info_Login = New System.Windows.Forms.Label()
        Me.grp_Nutzer = New System.Windows.Forms.GroupBox()
        Me.lst_Nutzer = New System.Windows.Forms.ListBox()
        Me.lbl_NeuerNutzer = New System.Windows.Forms.Label()
        Me.tb_NeuerNutzer = New System.Windows.Forms.TextBox()
        Me.lbl_NeuesPasswort = New System.Windows.Forms.Label()
        Me.tb_NeuesPasswort = New System.Windows.Forms.TextBox()
        Me.btn_Nutzer_speichern = New System.Windows.Forms.Button()
        Me.btn_Nutzer_löschen = New System.Windows.Forms.Button()
        Me.btn_LogIn_ausschalten = New System.Windows.Forms.Button()
        Me.btn_zurück = New System.Windows.Forms.Button()
        Me.grp_Nutzer.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_LoginName
        '
        Me.lbl_LoginName.Location = New System.Drawing.Point(20, 23)
        Me.lbl_LoginName.Name = "lbl_LoginName"
        Me.lbl_LoginName.AutoSize = True
        Me.lbl_LoginName.TabIndex = 0
        Me.lbl_LoginName.Text = "Login-Name:"
        '
        'tb_LoginName
        '
        Me.tb_LoginName.Location = New System.Drawing.Point(120, 20)
        Me.tb_LoginName.Name = "tb_LoginName"
        Me.tb_LoginName.Size = New System.Drawing.Size(270, 20)
        Me.tb_LoginName.TabIndex = 1
        Me.tb_LoginName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'lbl_Passwort
        '
        Me.lbl_Passwort.Location = New System.Drawing.Point(20, 53)
        Me.lbl_Passwort.Name = "lbl_Passwort"
        Me.lbl_Passwort.AutoSize = True
        Me.lbl_Passwort.TabIndex = 2
        Me.lbl_Passwort.Text = "Passwort:"
        '
        'tb_Passwort
        '
        Me.tb_Passwort.Location = New System.Drawing.Point(120, 50)
        Me.tb_Passwort.Name = "tb_Passwort"
        Me.tb_Passwort.Size = New System.Drawing.Size(270, 20)
        Me.tb_Passwort.TabIndex = 3
        Me.tb_Passwort.UseSystemPasswordChar = True
        '
        'btn_Anmelden
        '
        Me.btn_Anmelden.Location = New System.Drawing.Point(120, 80)
        Me.btn_Anmelden.Name = "btn_Anmelden"
        Me.btn_Anmelden.Size = New System.Drawing.Size(130, 30)
        Me.btn_Anmelden.TabIndex = 4
        Me.btn_Anmelden.Text = "anmelden"
        Me.btn_Anmelden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Anmelden.UseVisualStyleBackColor = False
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.Location = New System.Drawing.Point(260, 80)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(130, 30)
        Me.btn_Abbrechen.TabIndex = 5
        Me.btn_Abbrechen.Text = "abbrechen"
        Me.btn_Abbrechen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Abbrechen.UseVisualStyleBackColor = False
        '
        'lbl_Info_Login
        '
        Me.lbl_Info_Login.Location = New System.Drawing.Point(20, 118)
        Me.lbl_Info_Login.Name = "lbl_Info_Login"
        Me.lbl_Info_Login.Size = New System.Drawing.Size(380, 30)
        Me.lbl_Info_Login.TabIndex = 6
        Me.lbl_Info_Login.ForeColor = System.Drawing.Color.Red
        '
        'grp_Nutzer
        '
        Me.grp_Nutzer.Controls.Add(Me.lst_Nutzer)
        Me.grp_Nutzer.Controls.Add(Me.lbl_NeuerNutzer)
        Me.grp_Nutzer.Controls.Add(Me.tb_NeuerNutzer)
        Me.grp_Nutzer.Controls.Add(Me.lbl_NeuesPasswort)
        Me.grp_Nutzer.Controls.Add(Me.tb_NeuesPasswort)
        Me.grp_Nutzer.Controls.Add(Me.btn_Nutzer_speichern)
        Me.grp_Nutzer.Controls.Add(Me.btn_Nutzer_löschen)
        Me.grp_Nutzer.Controls.Add(Me.btn_LogIn_ausschalten)
        Me.grp_Nutzer.Controls.Add(Me.btn_zurück)
        Me.grp_Nutzer.Location = New System.Drawing.Point(12, 150)
        Me.grp_Nutzer.Name = "grp_Nutzer"
        Me.grp_Nutzer.Size = New System.Drawing.Size(396, 238)
        Me.grp_Nutzer.TabIndex = 7
        Me.grp_Nutzer.Text = "Nutzer verwalten (nur ADMIN)"
        Me.grp_Nutzer.TabStop = False
        Me.grp_Nutzer.Visible = False
        '
        'lst_Nutzer
        '
        Me.lst_Nutzer.Location = New System.Drawing.Point(10, 20)
        Me.lst_Nutzer.Name = "lst_Nutzer"
        Me.lst_Nutzer.Size = New System.Drawing.Size(150, 160)
        Me.lst_Nutzer.TabIndex = 8
        '
        'lbl_NeuerNutzer
        '
        Me.lbl_NeuerNutzer.Location = New System.Drawing.Point(170, 22)
        Me.lbl_NeuerNutzer.Name = "lbl_NeuerNutzer"
        Me.lbl_NeuerNutzer.AutoSize = True
        Me.lbl_NeuerNutzer.TabIndex = 9
        Me.lbl_NeuerNutzer.Text = "Nutzer:"
        '
        'tb_NeuerNutzer
        '
        Me.tb_NeuerNutzer.Location = New System.Drawing.Point(240, 20)
        Me.tb_NeuerNutzer.Name = "tb_NeuerNutzer"
        Me.tb_NeuerNutzer.Size = New System.Drawing.Size(145, 20)
        Me.tb_NeuerNutzer.TabIndex = 10
        Me.tb_NeuerNutzer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'lbl_NeuesPasswort
        '
        Me.lbl_NeuesPasswort.Location = New System.Drawing.Point(170, 52)
        Me.lbl_NeuesPasswort.Name = "lbl_NeuesPasswort"
        Me.lbl_NeuesPasswort.AutoSize = True
        Me.lbl_NeuesPasswort.TabIndex = 11
        Me.lbl_NeuesPasswort.Text = "Passwort:"
        '
        'tb_NeuesPasswort
        '
        Me.tb_NeuesPasswort.Location = New System.Drawing.Point(240, 50)
        Me.tb_NeuesPasswort.Name = "tb_NeuesPasswort"
        Me.tb_NeuesPasswort.Size = New System.Drawing.Size(145, 20)
        Me.tb_NeuesPasswort.TabIndex = 12
        '
        'btn_Nutzer_speichern
        '
        Me.btn_Nutzer_speichern.Location = New System.Drawing.Point(170, 80)
        Me.btn_Nutzer_speichern.Name = "btn_Nutzer_speichern"
        Me.btn_Nutzer_speichern.Size = New System.Drawing.Size(215, 28)
        Me.btn_Nutzer_speichern.TabIndex = 13
        Me.btn_Nutzer_speichern.Text = "Nutzer speichern"
        Me.btn_Nutzer_speichern.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Nutzer_speichern.UseVisualStyleBackColor = False
        '
        'btn_Nutzer_löschen
        '
        Me.btn_Nutzer_löschen.Location = New System.Drawing.Point(170, 114)
        Me.btn_Nutzer_löschen.Name = "btn_Nutzer_löschen"
        Me.btn_Nutzer_löschen.Size = New System.Drawing.Size(215, 28)
        Me.btn_Nutzer_löschen.TabIndex = 14
        Me.btn_Nutzer_löschen.Text = "markierten Nutzer löschen"
        Me.btn_Nutzer_löschen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Nutzer_löschen.UseVisualStyleBackColor = False
        '
        'btn_LogIn_ausschalten
        '
        Me.btn_LogIn_ausschalten.Location = New System.Drawing.Point(170, 152)
        Me.btn_LogIn_ausschalten.Name = "btn_LogIn_ausschalten"
        Me.btn_LogIn_ausschalten.Size = New System.Drawing.Size(215, 28)
        Me.btn_LogIn_ausschalten.TabIndex = 15
        Me.btn_LogIn_ausschalten.Text = "Login-Funktion ausschalten"
        Me.btn_LogIn_ausschalten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_LogIn_ausschalten.UseVisualStyleBackColor = False
        '
        'btn_zurück
        '
        Me.btn_zurück.Location = New System.Drawing.Point(265, 198)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(120, 30)
        Me.btn_zurück.TabIndex = 16
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_LogIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(420, 400)
        Me.Controls.Add(Me.lbl_LoginName)
        Me.Controls.Add(Me.tb_LoginName)
        Me.Controls.Add(Me.lbl_Passwort)
        Me.Controls.Add(Me.tb_Passwort)
        Me.Controls.Add(Me.btn_Anmelden)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.lbl_Info_Login)
        Me.Controls.Add(Me.grp_Nutzer)
        Me.Name = "frm_LogIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.AcceptButton = Me.btn_Anmelden
        Me.grp_Nutzer.ResumeLayout(False)
        Me.grp_Nutzer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_LoginName As System.Windows.Forms.Label
    Friend WithEvents tb_LoginName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Passwort As System.Windows.Forms.Label
    Friend WithEvents tb_Passwort As System.Windows.Forms.TextBox
    Friend WithEvents btn_Anmelden As System.Windows.Forms.Button
    Friend WithEvents btn_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_Login As System.Windows.Forms.Label
    Friend WithEvents grp_Nutzer As System.Windows.Forms.GroupBox
    Friend WithEvents lst_Nutzer As System.Windows.Forms.ListBox
    Friend WithEvents lbl_NeuerNutzer As System.Windows.Forms.Label
    Friend WithEvents tb_NeuerNutzer As System.Windows.Forms.TextBox
    Friend WithEvents lbl_NeuesPasswort As System.Windows.Forms.Label
    Friend WithEvents tb_NeuesPasswort As System.Windows.Forms.TextBox
    Friend WithEvents btn_Nutzer_speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Nutzer_löschen As System.Windows.Forms.Button
    Friend WithEvents btn_LogIn_ausschalten As System.Windows.Forms.Button
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
