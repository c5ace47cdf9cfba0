<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Druckerkalibrierung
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
        Me.lbl_Info_Kalibrierung = New System.Windows.Forms.Label()
        Me.lbl_Hoch = New System.Windows.Forms.Label()
        Me.lbl_Quer = New System.Windows.Forms.Label()
        Me.lbl_X = New System.Windows.Forms.Label()
        Me.nud_PX_Korrektur = New System.Windows.Forms.NumericUpDown()
        Me.nud_PX_KorrekturQuer = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Y = New System.Windows.Forms.Label()
        Me.nud_PY_Korrektur = New System.Windows.Forms.NumericUpDown()
        Me.nud_PY_KorrekturQuer = New System.Windows.Forms.NumericUpDown()
        Me.btn_Speichern = New System.Windows.Forms.Button()
        Me.btn_zurück = New System.Windows.Forms.Button()
        CType(Me.nud_PX_Korrektur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PX_KorrekturQuer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PY_Korrektur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PY_KorrekturQuer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Info_Kalibrierung
        '
        Me.lbl_Info_Kalibrierung.Location = New System.Drawing.Point(12, 10)
        Me.lbl_Info_Kalibrierung.Name = "lbl_Info_Kalibrierung"
        Me.lbl_Info_Kalibrierung.Size = New System.Drawing.Size(415, 45)
        Me.lbl_Info_Kalibrierung.TabIndex = 0
        Me.lbl_Info_Kalibrierung.Text = "Korrektur der Druckposition in Millimeter für den aktiven Drucker, getrennt für Hoch- und Querformat."
        '
        'lbl_Hoch
        '
        Me.lbl_Hoch.Location = New System.Drawing.Point(150, 60)
        Me.lbl_Hoch.Name = "lbl_Hoch"
        Me.lbl_Hoch.AutoSize = True
        Me.lbl_Hoch.TabIndex = 1
        Me.lbl_Hoch.Text = "Hochformat"
        '
        'lbl_Quer
        '
        Me.lbl_Quer.Location = New System.Drawing.Point(290, 60)
        Me.lbl_Quer.Name = "lbl_Quer"
        Me.lbl_Quer.AutoSize = True
        Me.lbl_Quer.TabIndex = 2
        Me.lbl_Quer.Text = "Querformat"
        '
        'lbl_X
        '
        Me.lbl_X.Location = New System.Drawing.Point(12, 87)
        Me.lbl_X.Name = "lbl_X"
        Me.lbl_X.AutoSize = True
        Me.lbl_X.TabIndex = 3
        Me.lbl_X.Text = "X-Korrektur (mm):"
        '
        'nud_PX_Korrektur
        '
        Me.nud_PX_Korrektur.Location = New System.Drawing.Point(150, 85)
        Me.nud_PX_Korrektur.Name = "nud_PX_Korrektur"
        Me.nud_PX_Korrektur.Size = New System.Drawing.Size(100, 20)
        Me.nud_PX_Korrektur.TabIndex = 4
        Me.nud_PX_Korrektur.DecimalPlaces = 1
        Me.nud_PX_Korrektur.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_PX_Korrektur.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.nud_PX_Korrektur.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nud_PX_KorrekturQuer
        '
        Me.nud_PX_KorrekturQuer.Location = New System.Drawing.Point(290, 85)
        Me.nud_PX_KorrekturQuer.Name = "nud_PX_KorrekturQuer"
        Me.nud_PX_KorrekturQuer.Size = New System.Drawing.Size(100, 20)
        Me.nud_PX_KorrekturQuer.TabIndex = 5
        Me.nud_PX_KorrekturQuer.DecimalPlaces = 1
        Me.nud_PX_KorrekturQuer.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_PX_KorrekturQuer.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.nud_PX_KorrekturQuer.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'lbl_Y
        '
        Me.lbl_Y.Location = New System.Drawing.Point(12, 117)
        Me.lbl_Y.Name = "lbl_Y"
        Me.lbl_Y.AutoSize = True
        Me.lbl_Y.TabIndex = 6
        Me.lbl_Y.Text = "Y-Korrektur (mm):"
        '
        'nud_PY_Korrektur
        '
        Me.nud_PY_Korrektur.Location = New System.Drawing.Point(150, 115)
        Me.nud_PY_Korrektur.Name = "nud_PY_Korrektur"
        Me.nud_PY_Korrektur.Size = New System.Drawing.Size(100, 20)
        Me.nud_PY_Korrektur.TabIndex = 7
        Me.nud_PY_Korrektur.DecimalPlaces = 1
        Me.nud_PY_Korrektur.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_PY_Korrektur.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.nud_PY_Korrektur.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nud_PY_KorrekturQuer
        '
        Me.nud_PY_KorrekturQuer.Location = New System.Drawing.Point(290, 115)
        Me.nud_PY_KorrekturQuer.Name = "nud_PY_KorrekturQuer"
        Me.nud_PY_KorrekturQuer.Size = New System.Drawing.Size(100, 20)
        Me.nud_PY_KorrekturQuer.TabIndex = 8
        Me.nud_PY_KorrekturQuer.DecimalPlaces = 1
        Me.nud_PY_KorrekturQuer.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_PY_KorrekturQuer.Minimum = New Decimal(New Integer() {30, 0, 0, -2147483648})
        Me.nud_PY_KorrekturQuer.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'btn_Speichern
        '
        Me.btn_Speichern.Location = New System.Drawing.Point(150, 160)
        Me.btn_Speichern.Name = "btn_Speichern"
        Me.btn_Speichern.Size = New System.Drawing.Size(130, 32)
        Me.btn_Speichern.TabIndex = 9
        Me.btn_Speichern.Text = "speichern"
        Me.btn_Speichern.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Speichern.UseVisualStyleBackColor = False
        '
        'btn_zurück
        '
        Me.btn_zurück.Location = New System.Drawing.Point(290, 160)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(130, 32)
        Me.btn_zurück.TabIndex = 10
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_Druckerkalibrierung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(440, 250)
        Me.Controls.Add(Me.lbl_Info_Kalibrierung)
        Me.Controls.Add(Me.lbl_Hoch)
        Me.Controls.Add(Me.lbl_Quer)
        Me.Controls.Add(Me.lbl_X)
        Me.Controls.Add(Me.nud_PX_Korrektur)
        Me.Controls.Add(Me.nud_PX_KorrekturQuer)
        Me.Controls.Add(Me.lbl_Y)
        Me.Controls.Add(Me.nud_PY_Korrektur)
        Me.Controls.Add(Me.nud_PY_KorrekturQuer)
        Me.Controls.Add(Me.btn_Speichern)
        Me.Controls.Add(Me.btn_zurück)
        Me.Name = "frm_Druckerkalibrierung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Druckerkalibrierung"
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        CType(Me.nud_PX_Korrektur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PX_KorrekturQuer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PY_Korrektur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PY_KorrekturQuer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Info_Kalibrierung As System.Windows.Forms.Label
    Friend WithEvents lbl_Hoch As System.Windows.Forms.Label
    Friend WithEvents lbl_Quer As System.Windows.Forms.Label
    Friend WithEvents lbl_X As System.Windows.Forms.Label
    Friend WithEvents nud_PX_Korrektur As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PX_KorrekturQuer As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Y As System.Windows.Forms.Label
    Friend WithEvents nud_PY_Korrektur As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PY_KorrekturQuer As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Speichern As System.Windows.Forms.Button
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
