<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Urkundenkonfig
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Urkundenkonfig))
        Me.bt_zurück = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chk_Verein = New System.Windows.Forms.CheckBox()
        Me.chk_Abteilung = New System.Windows.Forms.CheckBox()
        Me.chk_Datum = New System.Windows.Forms.CheckBox()
        Me.chk_JugendalsWort = New System.Windows.Forms.CheckBox()
        Me.chk_UrkundealsWort = New System.Windows.Forms.CheckBox()
        Me.chk_AnzahlPrüfungen = New System.Windows.Forms.CheckBox()
        Me.chk_Name = New System.Windows.Forms.CheckBox()
        Me.chk_Urkundennummer = New System.Windows.Forms.CheckBox()
        Me.chk_Zusatztext = New System.Windows.Forms.CheckBox()
        Me.btn_Deaktivieren = New System.Windows.Forms.Button()
        Me.btn_Aktivieren = New System.Windows.Forms.Button()
        Me.tb_Zusatztext = New System.Windows.Forms.TextBox()
        Me.cmd_Hilfe = New System.Windows.Forms.Button()
        Me.lb_Info = New System.Windows.Forms.Label()
        Me.lb_Info1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tb_X_Prüfer = New System.Windows.Forms.TextBox()
        Me.tb_Y_Prüfer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tb_X_Datum = New System.Windows.Forms.TextBox()
        Me.tb_Y_Datum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdb_Sportwerte = New System.Windows.Forms.RadioButton()
        Me.rdb_Sportwerte_unten = New System.Windows.Forms.RadioButton()
        Me.chk_Gruppe1 = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_zurück
        '
        Me.bt_zurück.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bt_zurück.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_zurück.Image = My.Resources.Resources.X_48x48
        Me.bt_zurück.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_zurück.Location = New System.Drawing.Point(21, 23)
        Me.bt_zurück.Name = "bt_zurück"
        Me.bt_zurück.Size = New System.Drawing.Size(143, 63)
        Me.bt_zurück.TabIndex = 1
        Me.bt_zurück.Text = "schließen"
        Me.bt_zurück.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_zurück.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(182, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 544)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'chk_Verein
        '
        Me.chk_Verein.AutoSize = True
        Me.chk_Verein.Checked = True
        Me.chk_Verein.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Verein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Verein.Location = New System.Drawing.Point(203, 24)
        Me.chk_Verein.Name = "chk_Verein"
        Me.chk_Verein.Size = New System.Drawing.Size(140, 17)
        Me.chk_Verein.TabIndex = 3
        Me.chk_Verein.Text = "Vereins-/Schulname"
        Me.chk_Verein.UseVisualStyleBackColor = True
        '
        'chk_Abteilung
        '
        Me.chk_Abteilung.AutoSize = True
        Me.chk_Abteilung.Checked = True
        Me.chk_Abteilung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Abteilung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Abteilung.Location = New System.Drawing.Point(203, 37)
        Me.chk_Abteilung.Name = "chk_Abteilung"
        Me.chk_Abteilung.Size = New System.Drawing.Size(122, 17)
        Me.chk_Abteilung.TabIndex = 5
        Me.chk_Abteilung.Text = "Abteilung/Klasse"
        Me.chk_Abteilung.UseVisualStyleBackColor = True
        '
        'chk_Datum
        '
        Me.chk_Datum.AutoSize = True
        Me.chk_Datum.Checked = True
        Me.chk_Datum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Datum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Datum.Location = New System.Drawing.Point(289, 408)
        Me.chk_Datum.Name = "chk_Datum"
        Me.chk_Datum.Size = New System.Drawing.Size(62, 17)
        Me.chk_Datum.TabIndex = 6
        Me.chk_Datum.Text = "Datum"
        Me.chk_Datum.UseVisualStyleBackColor = True
        '
        'chk_JugendalsWort
        '
        Me.chk_JugendalsWort.AutoSize = True
        Me.chk_JugendalsWort.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_JugendalsWort.Checked = True
        Me.chk_JugendalsWort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_JugendalsWort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_JugendalsWort.Location = New System.Drawing.Point(238, 241)
        Me.chk_JugendalsWort.Name = "chk_JugendalsWort"
        Me.chk_JugendalsWort.Size = New System.Drawing.Size(215, 17)
        Me.chk_JugendalsWort.TabIndex = 7
        Me.chk_JugendalsWort.Text = """Jugend"" ""Erwachsene"" als Wort"
        Me.chk_JugendalsWort.UseVisualStyleBackColor = True
        '
        'chk_UrkundealsWort
        '
        Me.chk_UrkundealsWort.AutoSize = True
        Me.chk_UrkundealsWort.Checked = True
        Me.chk_UrkundealsWort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_UrkundealsWort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UrkundealsWort.Location = New System.Drawing.Point(235, 264)
        Me.chk_UrkundealsWort.Name = "chk_UrkundealsWort"
        Me.chk_UrkundealsWort.Size = New System.Drawing.Size(218, 17)
        Me.chk_UrkundealsWort.TabIndex = 8
        Me.chk_UrkundealsWort.Text = """Bronze"" ""Silber"" ""Gold"" als Wort"
        Me.chk_UrkundealsWort.UseVisualStyleBackColor = True
        '
        'chk_AnzahlPrüfungen
        '
        Me.chk_AnzahlPrüfungen.AutoSize = True
        Me.chk_AnzahlPrüfungen.Checked = True
        Me.chk_AnzahlPrüfungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_AnzahlPrüfungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_AnzahlPrüfungen.Location = New System.Drawing.Point(289, 296)
        Me.chk_AnzahlPrüfungen.Name = "chk_AnzahlPrüfungen"
        Me.chk_AnzahlPrüfungen.Size = New System.Drawing.Size(126, 17)
        Me.chk_AnzahlPrüfungen.TabIndex = 9
        Me.chk_AnzahlPrüfungen.Text = "Anzahl Prüfungen"
        Me.chk_AnzahlPrüfungen.UseVisualStyleBackColor = True
        '
        'chk_Name
        '
        Me.chk_Name.AutoSize = True
        Me.chk_Name.Checked = True
        Me.chk_Name.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Name.Location = New System.Drawing.Point(289, 317)
        Me.chk_Name.Name = "chk_Name"
        Me.chk_Name.Size = New System.Drawing.Size(58, 17)
        Me.chk_Name.TabIndex = 10
        Me.chk_Name.Text = "Name"
        Me.chk_Name.UseVisualStyleBackColor = True
        '
        'chk_Urkundennummer
        '
        Me.chk_Urkundennummer.AutoSize = True
        Me.chk_Urkundennummer.Checked = True
        Me.chk_Urkundennummer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Urkundennummer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Urkundennummer.Location = New System.Drawing.Point(289, 340)
        Me.chk_Urkundennummer.Name = "chk_Urkundennummer"
        Me.chk_Urkundennummer.Size = New System.Drawing.Size(124, 17)
        Me.chk_Urkundennummer.TabIndex = 11
        Me.chk_Urkundennummer.Text = "Urkundennummer"
        Me.chk_Urkundennummer.UseVisualStyleBackColor = True
        '
        'chk_Zusatztext
        '
        Me.chk_Zusatztext.AutoSize = True
        Me.chk_Zusatztext.Checked = True
        Me.chk_Zusatztext.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Zusatztext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Zusatztext.Location = New System.Drawing.Point(289, 380)
        Me.chk_Zusatztext.Name = "chk_Zusatztext"
        Me.chk_Zusatztext.Size = New System.Drawing.Size(181, 17)
        Me.chk_Zusatztext.TabIndex = 12
        Me.chk_Zusatztext.Text = "Zusatztext auf der Urkunde"
        Me.chk_Zusatztext.UseVisualStyleBackColor = True
        '
        'btn_Deaktivieren
        '
        Me.btn_Deaktivieren.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Deaktivieren.Location = New System.Drawing.Point(21, 105)
        Me.btn_Deaktivieren.Name = "btn_Deaktivieren"
        Me.btn_Deaktivieren.Size = New System.Drawing.Size(143, 64)
        Me.btn_Deaktivieren.TabIndex = 14
        Me.btn_Deaktivieren.Text = "alles deaktivieren"
        Me.btn_Deaktivieren.UseVisualStyleBackColor = True
        '
        'btn_Aktivieren
        '
        Me.btn_Aktivieren.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Aktivieren.Location = New System.Drawing.Point(21, 186)
        Me.btn_Aktivieren.Name = "btn_Aktivieren"
        Me.btn_Aktivieren.Size = New System.Drawing.Size(143, 64)
        Me.btn_Aktivieren.TabIndex = 15
        Me.btn_Aktivieren.Text = "alles aktivieren"
        Me.btn_Aktivieren.UseVisualStyleBackColor = True
        '
        'tb_Zusatztext
        '
        Me.tb_Zusatztext.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tb_Zusatztext.Location = New System.Drawing.Point(260, 357)
        Me.tb_Zusatztext.MaxLength = 40
        Me.tb_Zusatztext.Name = "tb_Zusatztext"
        Me.tb_Zusatztext.Size = New System.Drawing.Size(239, 20)
        Me.tb_Zusatztext.TabIndex = 16
        Me.tb_Zusatztext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_Hilfe
        '
        Me.cmd_Hilfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Hilfe.Image = My.Resources.Resources.Fragezeichen48
        Me.cmd_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hilfe.Location = New System.Drawing.Point(21, 273)
        Me.cmd_Hilfe.Name = "cmd_Hilfe"
        Me.cmd_Hilfe.Size = New System.Drawing.Size(143, 63)
        Me.cmd_Hilfe.TabIndex = 25
        Me.cmd_Hilfe.Text = "Hilfe anzeigen"
        Me.cmd_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Hilfe.UseVisualStyleBackColor = False
        '
        'lb_Info
        '
        Me.lb_Info.AutoSize = True
        Me.lb_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lb_Info.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Info.Location = New System.Drawing.Point(588, 23)
        Me.lb_Info.Name = "lb_Info"
        Me.lb_Info.Size = New System.Drawing.Size(51, 16)
        Me.lb_Info.TabIndex = 26
        Me.lb_Info.Text = "lb_info"
        '
        'lb_Info1
        '
        Me.lb_Info1.AutoSize = True
        Me.lb_Info1.BackColor = System.Drawing.Color.White
        Me.lb_Info1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_Info1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Info1.Location = New System.Drawing.Point(588, 253)
        Me.lb_Info1.Name = "lb_Info1"
        Me.lb_Info1.Size = New System.Drawing.Size(61, 17)
        Me.lb_Info1.TabIndex = 27
        Me.lb_Info1.Text = "lb_info1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tb_X_Prüfer)
        Me.GroupBox1.Controls.Add(Me.tb_Y_Prüfer)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tb_X_Datum)
        Me.GroupBox1.Controls.Add(Me.tb_Y_Datum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(591, 383)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 183)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Druckpositionen in mm "
        '
        'tb_X_Prüfer
        '
        Me.tb_X_Prüfer.Location = New System.Drawing.Point(113, 134)
        Me.tb_X_Prüfer.Name = "tb_X_Prüfer"
        Me.tb_X_Prüfer.Size = New System.Drawing.Size(56, 22)
        Me.tb_X_Prüfer.TabIndex = 9
        Me.tb_X_Prüfer.Text = "45"
        Me.tb_X_Prüfer.Visible = False
        '
        'tb_Y_Prüfer
        '
        Me.tb_Y_Prüfer.Location = New System.Drawing.Point(166, 112)
        Me.tb_Y_Prüfer.Name = "tb_Y_Prüfer"
        Me.tb_Y_Prüfer.Size = New System.Drawing.Size(56, 22)
        Me.tb_Y_Prüfer.TabIndex = 8
        Me.tb_Y_Prüfer.Text = "185"
        Me.tb_Y_Prüfer.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "mm von links"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(228, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "mm von oben"
        Me.Label6.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(231, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "mm von links"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_X_Datum
        '
        Me.tb_X_Datum.Location = New System.Drawing.Point(180, 53)
        Me.tb_X_Datum.Name = "tb_X_Datum"
        Me.tb_X_Datum.Size = New System.Drawing.Size(42, 22)
        Me.tb_X_Datum.TabIndex = 4
        Me.tb_X_Datum.Text = "45"
        '
        'tb_Y_Datum
        '
        Me.tb_Y_Datum.Location = New System.Drawing.Point(180, 25)
        Me.tb_Y_Datum.Name = "tb_Y_Datum"
        Me.tb_Y_Datum.Size = New System.Drawing.Size(42, 22)
        Me.tb_Y_Datum.TabIndex = 3
        Me.tb_Y_Datum.Text = "175"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(231, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "mm von oben"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(163, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Kreis-, Prüferdaten"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(14, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Datum"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdb_Sportwerte
        '
        Me.rdb_Sportwerte.AutoSize = True
        Me.rdb_Sportwerte.Checked = True
        Me.rdb_Sportwerte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Sportwerte.Location = New System.Drawing.Point(403, 408)
        Me.rdb_Sportwerte.Name = "rdb_Sportwerte"
        Me.rdb_Sportwerte.Size = New System.Drawing.Size(161, 17)
        Me.rdb_Sportwerte.TabIndex = 29
        Me.rdb_Sportwerte.TabStop = True
        Me.rdb_Sportwerte.Text = "Sportwerte hier drucken"
        Me.rdb_Sportwerte.UseVisualStyleBackColor = True
        '
        'rdb_Sportwerte_unten
        '
        Me.rdb_Sportwerte_unten.AutoSize = True
        Me.rdb_Sportwerte_unten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Sportwerte_unten.Location = New System.Drawing.Point(290, 545)
        Me.rdb_Sportwerte_unten.Name = "rdb_Sportwerte_unten"
        Me.rdb_Sportwerte_unten.Size = New System.Drawing.Size(197, 17)
        Me.rdb_Sportwerte_unten.TabIndex = 30
        Me.rdb_Sportwerte_unten.Text = "Sportwerte hier unten drucken"
        Me.rdb_Sportwerte_unten.UseVisualStyleBackColor = True
        '
        'chk_Gruppe1
        '
        Me.chk_Gruppe1.AutoSize = True
        Me.chk_Gruppe1.Checked = True
        Me.chk_Gruppe1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Gruppe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Gruppe1.Location = New System.Drawing.Point(203, 51)
        Me.chk_Gruppe1.Name = "chk_Gruppe1"
        Me.chk_Gruppe1.Size = New System.Drawing.Size(78, 17)
        Me.chk_Gruppe1.TabIndex = 31
        Me.chk_Gruppe1.Text = "Gruppe 1"
        Me.chk_Gruppe1.UseVisualStyleBackColor = True
        '
        'frm_Urkundenkonfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1784, 861)
        Me.ControlBox = False
        Me.Controls.Add(Me.chk_Gruppe1)
        Me.Controls.Add(Me.rdb_Sportwerte_unten)
        Me.Controls.Add(Me.rdb_Sportwerte)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lb_Info1)
        Me.Controls.Add(Me.lb_Info)
        Me.Controls.Add(Me.cmd_Hilfe)
        Me.Controls.Add(Me.tb_Zusatztext)
        Me.Controls.Add(Me.btn_Aktivieren)
        Me.Controls.Add(Me.btn_Deaktivieren)
        Me.Controls.Add(Me.chk_Zusatztext)
        Me.Controls.Add(Me.chk_Urkundennummer)
        Me.Controls.Add(Me.chk_Name)
        Me.Controls.Add(Me.chk_AnzahlPrüfungen)
        Me.Controls.Add(Me.chk_UrkundealsWort)
        Me.Controls.Add(Me.chk_JugendalsWort)
        Me.Controls.Add(Me.chk_Datum)
        Me.Controls.Add(Me.chk_Abteilung)
        Me.Controls.Add(Me.chk_Verein)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.bt_zurück)
        Me.Location = New System.Drawing.Point(240, 135)
        Me.Name = "frm_Urkundenkonfig"
        Me.ShowInTaskbar = False
        Me.Text = "Urkundenkonfiguration"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bt_zurück As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents chk_Verein As CheckBox
    Friend WithEvents chk_Abteilung As CheckBox
    Friend WithEvents chk_Datum As CheckBox
    Friend WithEvents chk_JugendalsWort As CheckBox
    Friend WithEvents chk_UrkundealsWort As CheckBox
    Friend WithEvents chk_AnzahlPrüfungen As CheckBox
    Friend WithEvents chk_Name As CheckBox
    Friend WithEvents chk_Urkundennummer As CheckBox
    Friend WithEvents chk_Zusatztext As CheckBox
    Friend WithEvents btn_Deaktivieren As Button
    Friend WithEvents btn_Aktivieren As Button
    Friend WithEvents tb_Zusatztext As TextBox
    Friend WithEvents cmd_Hilfe As Button
    Friend WithEvents lb_Info As Label
    Friend WithEvents lb_Info1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tb_X_Datum As TextBox
    Friend WithEvents tb_Y_Datum As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents tb_X_Prüfer As TextBox
    Friend WithEvents tb_Y_Prüfer As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents rdb_Sportwerte As RadioButton
    Friend WithEvents rdb_Sportwerte_unten As RadioButton
    Friend WithEvents chk_Gruppe1 As CheckBox
End Class
