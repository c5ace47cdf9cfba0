<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btn_Ende = New System.Windows.Forms.Button()
        Me.btn_UpdateStart = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Update = New System.Windows.Forms.Label()
        Me.lbl_Von = New System.Windows.Forms.Label()
        Me.lbl_Aktion1 = New System.Windows.Forms.Label()
        Me.lbl_Nach = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_OK2 = New System.Windows.Forms.Label()
        Me.lbl_OK1 = New System.Windows.Forms.Label()
        Me.lbl_Aktion2 = New System.Windows.Forms.Label()
        Me.lbl_Aktion3 = New System.Windows.Forms.Label()
        Me.lbl_OK3 = New System.Windows.Forms.Label()
        Me.lbl_daten_nach = New System.Windows.Forms.Label()
        Me.lbl_OK4 = New System.Windows.Forms.Label()
        Me.lbl_Aktion4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_Ende
        '
        Me.btn_Ende.BackColor = System.Drawing.Color.Coral
        Me.btn_Ende.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Ende.Location = New System.Drawing.Point(12, 429)
        Me.btn_Ende.Name = "btn_Ende"
        Me.btn_Ende.Size = New System.Drawing.Size(137, 61)
        Me.btn_Ende.TabIndex = 0
        Me.btn_Ende.Text = "Update abbrechen"
        Me.btn_Ende.UseVisualStyleBackColor = False
        '
        'btn_UpdateStart
        '
        Me.btn_UpdateStart.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_UpdateStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_UpdateStart.Location = New System.Drawing.Point(155, 429)
        Me.btn_UpdateStart.Name = "btn_UpdateStart"
        Me.btn_UpdateStart.Size = New System.Drawing.Size(137, 61)
        Me.btn_UpdateStart.TabIndex = 1
        Me.btn_UpdateStart.Text = "Update durchführen"
        Me.btn_UpdateStart.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(330, 413)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 80)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Gewerbebetrieb Max Beispiel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "12345 Beispielstadt, Musterweg 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tel.: 0000 00 000 00" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-Mail: info@beispiel.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Internet: www.beispiel.example" & """"
        '
        'lbl_Update
        '
        Me.lbl_Update.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Update.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Update.Location = New System.Drawing.Point(0, -1)
        Me.lbl_Update.Name = "lbl_Update"
        Me.lbl_Update.Size = New System.Drawing.Size(851, 130)
        Me.lbl_Update.TabIndex = 3
        Me.lbl_Update.Text = "Update auf Version 1.0.0.4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Programm erneuern" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wertedateien erneuern"
        '
        'lbl_Von
        '
        Me.lbl_Von.BackColor = System.Drawing.Color.Wheat
        Me.lbl_Von.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Von.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Von.Location = New System.Drawing.Point(0, 129)
        Me.lbl_Von.Name = "lbl_Von"
        Me.lbl_Von.Size = New System.Drawing.Size(851, 28)
        Me.lbl_Von.TabIndex = 4
        Me.lbl_Von.Text = "von:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Von.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Aktion1
        '
        Me.lbl_Aktion1.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Aktion1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Aktion1.ForeColor = System.Drawing.Color.White
        Me.lbl_Aktion1.Location = New System.Drawing.Point(34, 213)
        Me.lbl_Aktion1.Name = "lbl_Aktion1"
        Me.lbl_Aktion1.Size = New System.Drawing.Size(817, 26)
        Me.lbl_Aktion1.TabIndex = 5
        Me.lbl_Aktion1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Aktion1.Visible = False
        '
        'lbl_Nach
        '
        Me.lbl_Nach.BackColor = System.Drawing.Color.Wheat
        Me.lbl_Nach.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Nach.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Nach.Location = New System.Drawing.Point(0, 157)
        Me.lbl_Nach.Name = "lbl_Nach"
        Me.lbl_Nach.Size = New System.Drawing.Size(851, 28)
        Me.lbl_Nach.TabIndex = 6
        Me.lbl_Nach.Text = "Programm nach:"
        Me.lbl_Nach.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        '
        'lbl_OK2
        '
        Me.lbl_OK2.Image = My.Resources.Resources.ARW05RT
        Me.lbl_OK2.Location = New System.Drawing.Point(0, 239)
        Me.lbl_OK2.Name = "lbl_OK2"
        Me.lbl_OK2.Size = New System.Drawing.Size(28, 26)
        Me.lbl_OK2.TabIndex = 8
        Me.lbl_OK2.Visible = False
        '
        'lbl_OK1
        '
        Me.lbl_OK1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_OK1.Image = My.Resources.Resources.ARW05RT
        Me.lbl_OK1.Location = New System.Drawing.Point(0, 213)
        Me.lbl_OK1.Name = "lbl_OK1"
        Me.lbl_OK1.Size = New System.Drawing.Size(28, 26)
        Me.lbl_OK1.TabIndex = 7
        Me.lbl_OK1.Visible = False
        '
        'lbl_Aktion2
        '
        Me.lbl_Aktion2.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Aktion2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Aktion2.ForeColor = System.Drawing.Color.White
        Me.lbl_Aktion2.Location = New System.Drawing.Point(34, 239)
        Me.lbl_Aktion2.Name = "lbl_Aktion2"
        Me.lbl_Aktion2.Size = New System.Drawing.Size(817, 26)
        Me.lbl_Aktion2.TabIndex = 9
        Me.lbl_Aktion2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Aktion2.Visible = False
        '
        'lbl_Aktion3
        '
        Me.lbl_Aktion3.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Aktion3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Aktion3.ForeColor = System.Drawing.Color.White
        Me.lbl_Aktion3.Location = New System.Drawing.Point(34, 265)
        Me.lbl_Aktion3.Name = "lbl_Aktion3"
        Me.lbl_Aktion3.Size = New System.Drawing.Size(817, 26)
        Me.lbl_Aktion3.TabIndex = 11
        Me.lbl_Aktion3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Aktion3.Visible = False
        '
        'lbl_OK3
        '
        Me.lbl_OK3.Image = My.Resources.Resources.ARW05RT
        Me.lbl_OK3.Location = New System.Drawing.Point(0, 265)
        Me.lbl_OK3.Name = "lbl_OK3"
        Me.lbl_OK3.Size = New System.Drawing.Size(28, 26)
        Me.lbl_OK3.TabIndex = 10
        Me.lbl_OK3.Visible = False
        '
        'lbl_daten_nach
        '
        Me.lbl_daten_nach.BackColor = System.Drawing.Color.Wheat
        Me.lbl_daten_nach.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_daten_nach.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_daten_nach.Location = New System.Drawing.Point(0, 185)
        Me.lbl_daten_nach.Name = "lbl_daten_nach"
        Me.lbl_daten_nach.Size = New System.Drawing.Size(851, 28)
        Me.lbl_daten_nach.TabIndex = 12
        Me.lbl_daten_nach.Text = "Daten nach:"
        Me.lbl_daten_nach.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OK4
        '
        Me.lbl_OK4.Image = My.Resources.Resources.ARW05RT
        Me.lbl_OK4.Location = New System.Drawing.Point(0, 291)
        Me.lbl_OK4.Name = "lbl_OK4"
        Me.lbl_OK4.Size = New System.Drawing.Size(28, 26)
        Me.lbl_OK4.TabIndex = 13
        Me.lbl_OK4.Visible = False
        '
        'lbl_Aktion4
        '
        Me.lbl_Aktion4.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Aktion4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Aktion4.ForeColor = System.Drawing.Color.White
        Me.lbl_Aktion4.Location = New System.Drawing.Point(34, 291)
        Me.lbl_Aktion4.Name = "lbl_Aktion4"
        Me.lbl_Aktion4.Size = New System.Drawing.Size(817, 26)
        Me.lbl_Aktion4.TabIndex = 14
        Me.lbl_Aktion4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Aktion4.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 502)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Aktion4)
        Me.Controls.Add(Me.lbl_OK4)
        Me.Controls.Add(Me.lbl_daten_nach)
        Me.Controls.Add(Me.lbl_Aktion3)
        Me.Controls.Add(Me.lbl_OK3)
        Me.Controls.Add(Me.lbl_Aktion2)
        Me.Controls.Add(Me.lbl_OK2)
        Me.Controls.Add(Me.lbl_OK1)
        Me.Controls.Add(Me.lbl_Nach)
        Me.Controls.Add(Me.lbl_Aktion1)
        Me.Controls.Add(Me.lbl_Von)
        Me.Controls.Add(Me.lbl_Update)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_UpdateStart)
        Me.Controls.Add(Me.btn_Ende)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Update: Sportabzeichenprogramm DSA 2013"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Ende As System.Windows.Forms.Button
    Friend WithEvents btn_UpdateStart As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Update As System.Windows.Forms.Label
    Friend WithEvents lbl_Von As System.Windows.Forms.Label
    Friend WithEvents lbl_Aktion1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Nach As System.Windows.Forms.Label
    Friend WithEvents lbl_OK1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbl_OK2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Aktion2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Aktion3 As System.Windows.Forms.Label
    Friend WithEvents lbl_OK3 As System.Windows.Forms.Label
    Friend WithEvents lbl_daten_nach As System.Windows.Forms.Label
    Friend WithEvents lbl_OK4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Aktion4 As System.Windows.Forms.Label

End Class
