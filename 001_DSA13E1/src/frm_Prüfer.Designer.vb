<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Prüfer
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
        Me.DaGr_Prüfer = New System.Windows.Forms.DataGridView()
        Me.btn_NeuerPrüfer = New System.Windows.Forms.Button()
        Me.btn_DatensatzLöschen = New System.Windows.Forms.Button()
        Me.btn_Speichern = New System.Windows.Forms.Button()
        Me.btn_Drucke = New System.Windows.Forms.Button()
        Me.btn_zurück = New System.Windows.Forms.Button()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DaGr_Prüfer
        '
        Me.DaGr_Prüfer.Location = New System.Drawing.Point(12, 12)
        Me.DaGr_Prüfer.Name = "DaGr_Prüfer"
        Me.DaGr_Prüfer.Size = New System.Drawing.Size(976, 440)
        Me.DaGr_Prüfer.TabIndex = 0
        Me.DaGr_Prüfer.AllowUserToAddRows = False
        Me.DaGr_Prüfer.AllowUserToDeleteRows = False
        Me.DaGr_Prüfer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Prüfer.MultiSelect = False
        Me.DaGr_Prüfer.RowHeadersVisible = False
        '
        'btn_NeuerPrüfer
        '
        Me.btn_NeuerPrüfer.Location = New System.Drawing.Point(12, 470)
        Me.btn_NeuerPrüfer.Name = "btn_NeuerPrüfer"
        Me.btn_NeuerPrüfer.Size = New System.Drawing.Size(150, 35)
        Me.btn_NeuerPrüfer.TabIndex = 1
        Me.btn_NeuerPrüfer.Text = "neuer Prüfer"
        Me.btn_NeuerPrüfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_NeuerPrüfer.UseVisualStyleBackColor = False
        '
        'btn_DatensatzLöschen
        '
        Me.btn_DatensatzLöschen.Location = New System.Drawing.Point(172, 470)
        Me.btn_DatensatzLöschen.Name = "btn_DatensatzLöschen"
        Me.btn_DatensatzLöschen.Size = New System.Drawing.Size(150, 35)
        Me.btn_DatensatzLöschen.TabIndex = 2
        Me.btn_DatensatzLöschen.Text = "Prüfer löschen"
        Me.btn_DatensatzLöschen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_DatensatzLöschen.UseVisualStyleBackColor = False
        '
        'btn_Speichern
        '
        Me.btn_Speichern.Location = New System.Drawing.Point(332, 470)
        Me.btn_Speichern.Name = "btn_Speichern"
        Me.btn_Speichern.Size = New System.Drawing.Size(150, 35)
        Me.btn_Speichern.TabIndex = 3
        Me.btn_Speichern.Text = "speichern"
        Me.btn_Speichern.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Speichern.UseVisualStyleBackColor = False
        '
        'btn_Drucke
        '
        Me.btn_Drucke.Location = New System.Drawing.Point(492, 470)
        Me.btn_Drucke.Name = "btn_Drucke"
        Me.btn_Drucke.Size = New System.Drawing.Size(150, 35)
        Me.btn_Drucke.TabIndex = 4
        Me.btn_Drucke.Text = "Prüferliste drucken"
        Me.btn_Drucke.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Drucke.UseVisualStyleBackColor = False
        '
        'btn_zurück
        '
        Me.btn_zurück.Location = New System.Drawing.Point(838, 470)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(150, 35)
        Me.btn_zurück.TabIndex = 5
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_Prüfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1000, 520)
        Me.Controls.Add(Me.DaGr_Prüfer)
        Me.Controls.Add(Me.btn_NeuerPrüfer)
        Me.Controls.Add(Me.btn_DatensatzLöschen)
        Me.Controls.Add(Me.btn_Speichern)
        Me.Controls.Add(Me.btn_Drucke)
        Me.Controls.Add(Me.btn_zurück)
        Me.Name = "frm_Prüfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prüfer"
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DaGr_Prüfer As System.Windows.Forms.DataGridView
    Friend WithEvents btn_NeuerPrüfer As System.Windows.Forms.Button
    Friend WithEvents btn_DatensatzLöschen As System.Windows.Forms.Button
    Friend WithEvents btn_Speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Drucke As System.Windows.Forms.Button
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
