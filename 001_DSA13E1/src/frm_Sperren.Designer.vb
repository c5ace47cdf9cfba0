<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Sperren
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
        Me.DaGr_Erwerber = New System.Windows.Forms.DataGridView()
        Me.btn_sperren = New System.Windows.Forms.Button()
        Me.btn_entsperren = New System.Windows.Forms.Button()
        Me.btn_Funktion_ausführen = New System.Windows.Forms.Button()
        Me.btn_alle_Sperren = New System.Windows.Forms.Button()
        Me.btn_alle_Entsperren = New System.Windows.Forms.Button()
        Me.btn_zurück = New System.Windows.Forms.Button()
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DaGr_Erwerber
        '
        Me.DaGr_Erwerber.Location = New System.Drawing.Point(12, 12)
        Me.DaGr_Erwerber.Name = "DaGr_Erwerber"
        Me.DaGr_Erwerber.Size = New System.Drawing.Size(600, 536)
        Me.DaGr_Erwerber.TabIndex = 0
        Me.DaGr_Erwerber.AllowUserToAddRows = False
        Me.DaGr_Erwerber.AllowUserToDeleteRows = False
        Me.DaGr_Erwerber.ReadOnly = True
        Me.DaGr_Erwerber.RowHeadersVisible = False
        Me.DaGr_Erwerber.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Erwerber.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'btn_sperren
        '
        Me.btn_sperren.Location = New System.Drawing.Point(625, 12)
        Me.btn_sperren.Name = "btn_sperren"
        Me.btn_sperren.Size = New System.Drawing.Size(185, 35)
        Me.btn_sperren.TabIndex = 1
        Me.btn_sperren.Text = "sperren"
        Me.btn_sperren.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_sperren.UseVisualStyleBackColor = False
        '
        'btn_entsperren
        '
        Me.btn_entsperren.Location = New System.Drawing.Point(625, 55)
        Me.btn_entsperren.Name = "btn_entsperren"
        Me.btn_entsperren.Size = New System.Drawing.Size(185, 35)
        Me.btn_entsperren.TabIndex = 2
        Me.btn_entsperren.Text = "entsperren"
        Me.btn_entsperren.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_entsperren.UseVisualStyleBackColor = False
        '
        'btn_Funktion_ausführen
        '
        Me.btn_Funktion_ausführen.Location = New System.Drawing.Point(625, 120)
        Me.btn_Funktion_ausführen.Name = "btn_Funktion_ausführen"
        Me.btn_Funktion_ausführen.Size = New System.Drawing.Size(185, 35)
        Me.btn_Funktion_ausführen.TabIndex = 3
        Me.btn_Funktion_ausführen.Text = "markierte ausführen"
        Me.btn_Funktion_ausführen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Funktion_ausführen.UseVisualStyleBackColor = False
        Me.btn_Funktion_ausführen.Visible = False
        '
        'btn_alle_Sperren
        '
        Me.btn_alle_Sperren.Location = New System.Drawing.Point(625, 165)
        Me.btn_alle_Sperren.Name = "btn_alle_Sperren"
        Me.btn_alle_Sperren.Size = New System.Drawing.Size(185, 35)
        Me.btn_alle_Sperren.TabIndex = 4
        Me.btn_alle_Sperren.Text = "alle sperren"
        Me.btn_alle_Sperren.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_alle_Sperren.UseVisualStyleBackColor = False
        Me.btn_alle_Sperren.Visible = False
        '
        'btn_alle_Entsperren
        '
        Me.btn_alle_Entsperren.Location = New System.Drawing.Point(625, 210)
        Me.btn_alle_Entsperren.Name = "btn_alle_Entsperren"
        Me.btn_alle_Entsperren.Size = New System.Drawing.Size(185, 35)
        Me.btn_alle_Entsperren.TabIndex = 5
        Me.btn_alle_Entsperren.Text = "alle entsperren"
        Me.btn_alle_Entsperren.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_alle_Entsperren.UseVisualStyleBackColor = False
        Me.btn_alle_Entsperren.Visible = False
        '
        'btn_zurück
        '
        Me.btn_zurück.Location = New System.Drawing.Point(625, 513)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(185, 35)
        Me.btn_zurück.TabIndex = 6
        Me.btn_zurück.Text = "zurück"
        Me.btn_zurück.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'frm_Sperren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(820, 560)
        Me.Controls.Add(Me.DaGr_Erwerber)
        Me.Controls.Add(Me.btn_sperren)
        Me.Controls.Add(Me.btn_entsperren)
        Me.Controls.Add(Me.btn_Funktion_ausführen)
        Me.Controls.Add(Me.btn_alle_Sperren)
        Me.Controls.Add(Me.btn_alle_Entsperren)
        Me.Controls.Add(Me.btn_zurück)
        Me.Name = "frm_Sperren"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datensätze sperren / entsperren"
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DaGr_Erwerber As System.Windows.Forms.DataGridView
    Friend WithEvents btn_sperren As System.Windows.Forms.Button
    Friend WithEvents btn_entsperren As System.Windows.Forms.Button
    Friend WithEvents btn_Funktion_ausführen As System.Windows.Forms.Button
    Friend WithEvents btn_alle_Sperren As System.Windows.Forms.Button
    Friend WithEvents btn_alle_Entsperren As System.Windows.Forms.Button
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
End Class
