<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Ende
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
        Me.lbl_Info_Sicherung = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Info_Sicherung
        '
        Me.lbl_Info_Sicherung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_Info_Sicherung.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.lbl_Info_Sicherung.Name = "lbl_Info_Sicherung"
        Me.lbl_Info_Sicherung.Padding = New System.Windows.Forms.Padding(20)
        Me.lbl_Info_Sicherung.TabIndex = 0
        '
        'frm_Ende
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(480, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Info_Sicherung)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_Ende"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programmende"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbl_Info_Sicherung As System.Windows.Forms.Label
End Class
