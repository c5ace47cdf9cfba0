Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp_Abzeichen_bezahlt.SuspendLayout()
        Me.grp_Urkunde_bezahlt.SuspendLayout()
        Me.grp_Klasse.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Schwimmnachweis.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grp_Sportwerte.SuspendLayout()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Behinderte.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Grp_Behinderte_Ausgleichbedingungen.SuspendLayout()
        Me.grp_Urkunde_behindert1.SuspendLayout()
        Me.grp_Verbessern.SuspendLayout()
        Me.grp_Abzeichen_bestellen.SuspendLayout()
        Me.grp_DSA_Stufen.SuspendLayout()
        Me.grp_Verbandsabzeichen.SuspendLayout()
        CType(Me.DaGr_Verbandsabzeichen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Email.SuspendLayout()
        Me.grp_Sparte_tauschen.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DaGr_Gruppe2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Gruppe1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Sparte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_beste_Disziplinen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Alle_Disziplinen.SuspendLayout()
        CType(Me.DaGr_alleDisziplinen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Aktuelle_Disziplinen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Tabelle_Spalten_einstellen.SuspendLayout()
        Me.grp_MK.SuspendLayout()
        CType(Me.DaGr_MK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_DK_Punktewertung.SuspendLayout()
        Me.grp_BJS.SuspendLayout()
        CType(Me.DaGr_BJS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Brief.SuspendLayout()
        Me.grp_Brief_Unterschrift.SuspendLayout()
        CType(Me.picBox_Prüfer_Unterschrift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grp_Auswahl_Disziplinen_Jahr.SuspendLayout()
        Me.grp_Ausdrucke.SuspendLayout()
        Me.grp_löschen_DS.SuspendLayout()
        Me.grp_Urkunden_wählen.SuspendLayout()
        CType(Me.PicBox_Urkunde_ALROVIK_MK_2022, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Wertunkskarte_ALROVIK_Sporti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Urkunde_ALROVIK_Sporti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Urkunde_Dradavik_MK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_zurück
        '
        Me.btn_zurück.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_zurück.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_zurück.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_zurück.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_zurück.Image = My.Resources.Resources.X_48x48
        Me.btn_zurück.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_zurück.Location = New System.Drawing.Point(9, 0)
        Me.btn_zurück.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(67, 60)
        Me.btn_zurück.TabIndex = 2
        Me.btn_zurück.TabStop = False
        Me.btn_zurück.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_zurück, "zum Hauptmenü")
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'grp_Schalter
        '
        Me.grp_Schalter.Controls.Add(Me.btn_Spezial)
        Me.grp_Schalter.Controls.Add(Me.btn_Brief)
        Me.grp_Schalter.Controls.Add(Me.btn_Bestellungen)
        Me.grp_Schalter.Controls.Add(Me.btn_Historie)
        Me.grp_Schalter.Controls.Add(Me.btn_Startlisteneingabe)
        Me.grp_Schalter.Controls.Add(Me.btn_Sperren_bearbeiten)
        Me.grp_Schalter.Controls.Add(Me.btn_Drucke)
        Me.grp_Schalter.Controls.Add(Me.btn_NeuerDatensatz)
        Me.grp_Schalter.Controls.Add(Me.btn_DatensatzLöschen)
        Me.grp_Schalter.Controls.Add(Me.btn_zurück)
        Me.grp_Schalter.Location = New System.Drawing.Point(1, 33)
        Me.grp_Schalter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grp_Schalter.Name = "grp_Schalter"
        Me.grp_Schalter.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grp_Schalter.Size = New System.Drawing.Size(84, 719)
        Me.grp_Schalter.TabIndex = 3
        Me.grp_Schalter.TabStop = False
        '
        'btn_Spezial
        '
        Me.btn_Spezial.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_Spezial.BackColor = System.Drawing.Color.Pink
        Me.btn_Spezial.Location = New System.Drawing.Point(11, 665)
        Me.btn_Spezial.Name = "btn_Spezial"
        Me.btn_Spezial.Size = New System.Drawing.Size(65, 31)
        Me.btn_Spezial.TabIndex = 134
        Me.btn_Spezial.Text = "spezial"
        Me.btn_Spezial.UseVisualStyleBackColor = False
        Me.btn_Spezial.Visible = False
        '
        'btn_Brief
        '
        Me.btn_Brief.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Brief.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Brief.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Brief.Image = My.Resources.Resources.Serienbrief
        Me.btn_Brief.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Brief.Location = New System.Drawing.Point(8, 586)
        Me.btn_Brief.Name = "btn_Brief"
        Me.btn_Brief.Size = New System.Drawing.Size(68, 71)
        Me.btn_Brief.TabIndex = 133
        Me.btn_Brief.Text = "Serien Brief"
        Me.btn_Brief.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_Brief, "Serienbrief ersstellen")
        Me.btn_Brief.UseVisualStyleBackColor = False
        '
        'btn_Bestellungen
        '
        Me.btn_Bestellungen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Bestellungen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bestellungen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Bestellungen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Bestellungen.Image = CType(resources.GetObject("btn_Bestellungen.Image"), System.Drawing.Image)
        Me.btn_Bestellungen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Bestellungen.Location = New System.Drawing.Point(9, 334)
        Me.btn_Bestellungen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Bestellungen.Name = "btn_Bestellungen"
        Me.btn_Bestellungen.Size = New System.Drawing.Size(67, 84)
        Me.btn_Bestellungen.TabIndex = 132
        Me.btn_Bestellungen.Text = "Bestell-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ungen"
        Me.btn_Bestellungen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Bestellungen.UseVisualStyleBackColor = False
        '
        'btn_Historie
        '
        Me.btn_Historie.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Historie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Historie.Image = CType(resources.GetObject("btn_Historie.Image"), System.Drawing.Image)
        Me.btn_Historie.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Historie.Location = New System.Drawing.Point(9, 423)
        Me.btn_Historie.Name = "btn_Historie"
        Me.btn_Historie.Size = New System.Drawing.Size(67, 67)
        Me.btn_Historie.TabIndex = 54
        Me.btn_Historie.Text = "Historie"
        Me.btn_Historie.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_Historie, "Anzahl DSA bearbeiten")
        Me.btn_Historie.UseVisualStyleBackColor = False
        '
        'btn_Startlisteneingabe
        '
        Me.btn_Startlisteneingabe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Startlisteneingabe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startlisteneingabe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startlisteneingabe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startlisteneingabe.Image = CType(resources.GetObject("btn_Startlisteneingabe.Image"), System.Drawing.Image)
        Me.btn_Startlisteneingabe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Startlisteneingabe.Location = New System.Drawing.Point(9, 500)
        Me.btn_Startlisteneingabe.Name = "btn_Startlisteneingabe"
        Me.btn_Startlisteneingabe.Size = New System.Drawing.Size(67, 76)
        Me.btn_Startlisteneingabe.TabIndex = 41
        Me.btn_Startlisteneingabe.Text = "Start-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "listen"
        Me.btn_Startlisteneingabe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_Startlisteneingabe, "Startlisteneingabe")
        Me.btn_Startlisteneingabe.UseVisualStyleBackColor = False
        '
        'btn_Sperren_bearbeiten
        '
        Me.btn_Sperren_bearbeiten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Sperren_bearbeiten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Sperren_bearbeiten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sperren_bearbeiten.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_Sperren_bearbeiten.ImageKey = "gesperrt48.ico"
        Me.btn_Sperren_bearbeiten.ImageList = Me.ImageList1
        Me.btn_Sperren_bearbeiten.Location = New System.Drawing.Point(9, 257)
        Me.btn_Sperren_bearbeiten.Name = "btn_Sperren_bearbeiten"
        Me.btn_Sperren_bearbeiten.Size = New System.Drawing.Size(67, 67)
        Me.btn_Sperren_bearbeiten.TabIndex = 40
        Me.btn_Sperren_bearbeiten.Text = "0"
        Me.btn_Sperren_bearbeiten.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.btn_Sperren_bearbeiten, " ruft Funktion" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Sperren bearbeiten auf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.btn_Sperren_bearbeiten.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "frei48.ico")
        Me.ImageList1.Images.SetKeyName(1, "gesperrt48.ico")
        Me.ImageList1.Images.SetKeyName(2, "frau_48x48.ico")
        Me.ImageList1.Images.SetKeyName(3, "mann_48x48.ico")
        Me.ImageList1.Images.SetKeyName(4, "behindert48.ico")
        Me.ImageList1.Images.SetKeyName(5, "nichtbehindert48.ico")
        Me.ImageList1.Images.SetKeyName(6, "bronze.bmp")
        Me.ImageList1.Images.SetKeyName(7, "Silber.bmp")
        Me.ImageList1.Images.SetKeyName(8, "gold.bmp")
        Me.ImageList1.Images.SetKeyName(9, "ohneUrkunde.BMP")
        Me.ImageList1.Images.SetKeyName(10, "Facelach.ico")
        Me.ImageList1.Images.SetKeyName(11, "Smiley1.jpg")
        Me.ImageList1.Images.SetKeyName(12, "Smiley2.jpg")
        '
        'btn_Drucke
        '
        Me.btn_Drucke.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Drucke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucke.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Drucke.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucke.Image = CType(resources.GetObject("btn_Drucke.Image"), System.Drawing.Image)
        Me.btn_Drucke.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Drucke.Location = New System.Drawing.Point(8, 190)
        Me.btn_Drucke.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Drucke.Name = "btn_Drucke"
        Me.btn_Drucke.Size = New System.Drawing.Size(68, 60)
        Me.btn_Drucke.TabIndex = 19
        Me.btn_Drucke.Text = "(F 6)"
        Me.btn_Drucke.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_Drucke, "Wechselschalter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Druckauswahl ein/ausschalten")
        Me.btn_Drucke.UseVisualStyleBackColor = False
        '
        'btn_NeuerDatensatz
        '
        Me.btn_NeuerDatensatz.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_NeuerDatensatz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_NeuerDatensatz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_NeuerDatensatz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_NeuerDatensatz.Image = CType(resources.GetObject("btn_NeuerDatensatz.Image"), System.Drawing.Image)
        Me.btn_NeuerDatensatz.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_NeuerDatensatz.Location = New System.Drawing.Point(9, 67)
        Me.btn_NeuerDatensatz.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_NeuerDatensatz.Name = "btn_NeuerDatensatz"
        Me.btn_NeuerDatensatz.Size = New System.Drawing.Size(68, 56)
        Me.btn_NeuerDatensatz.TabIndex = 18
        Me.btn_NeuerDatensatz.TabStop = False
        Me.btn_NeuerDatensatz.Text = "neu (F7)"
        Me.btn_NeuerDatensatz.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_NeuerDatensatz, "neuer Datensatz")
        Me.btn_NeuerDatensatz.UseVisualStyleBackColor = False
        '
        'btn_DatensatzLöschen
        '
        Me.btn_DatensatzLöschen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_DatensatzLöschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_DatensatzLöschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DatensatzLöschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_DatensatzLöschen.Image = My.Resources.Resources.Papierkorb1
        Me.btn_DatensatzLöschen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_DatensatzLöschen.Location = New System.Drawing.Point(7, 125)
        Me.btn_DatensatzLöschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_DatensatzLöschen.Name = "btn_DatensatzLöschen"
        Me.btn_DatensatzLöschen.Size = New System.Drawing.Size(68, 57)
        Me.btn_DatensatzLöschen.TabIndex = 17
        Me.btn_DatensatzLöschen.TabStop = False
        Me.btn_DatensatzLöschen.Text = "löschen"
        Me.btn_DatensatzLöschen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btn_DatensatzLöschen, "Datensatz löschen")
        Me.btn_DatensatzLöschen.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(51, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Nachname"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Nachname
        '
        Me.tb_Nachname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_Nachname.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Nachname.Location = New System.Drawing.Point(151, 15)
        Me.tb_Nachname.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Nachname.MaxLength = 35
        Me.tb_Nachname.Name = "tb_Nachname"
        Me.tb_Nachname.Size = New System.Drawing.Size(316, 25)
        Me.tb_Nachname.TabIndex = 2
        '
        'tb_Vorname
        '
        Me.tb_Vorname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Vorname.Location = New System.Drawing.Point(151, 40)
        Me.tb_Vorname.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Vorname.MaxLength = 35
        Me.tb_Vorname.Name = "tb_Vorname"
        Me.tb_Vorname.Size = New System.Drawing.Size(316, 22)
        Me.tb_Vorname.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(69, 38)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 29)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Vorname"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tb_Geburtstag
        '
        Me.tb_Geburtstag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Geburtstag.Location = New System.Drawing.Point(151, 64)
        Me.tb_Geburtstag.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Geburtstag.MaxLength = 10
        Me.tb_Geburtstag.Name = "tb_Geburtstag"
        Me.tb_Geburtstag.Size = New System.Drawing.Size(86, 22)
        Me.tb_Geburtstag.TabIndex = 4
        Me.tb_Geburtstag.Text = "01.01.1000"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(59, 61)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 29)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Geburtstag"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(245, 63)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 26)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Alter"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lb_Alter
        '
        Me.lb_Alter.BackColor = System.Drawing.Color.White
        Me.lb_Alter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lb_Alter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lb_Alter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Alter.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lb_Alter.Location = New System.Drawing.Point(300, 64)
        Me.lb_Alter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lb_Alter.Name = "lb_Alter"
        Me.lb_Alter.Size = New System.Drawing.Size(37, 22)
        Me.lb_Alter.TabIndex = 12
        Me.lb_Alter.Text = "100"
        Me.lb_Alter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_AK
        '
        Me.lbl_AK.BackColor = System.Drawing.Color.White
        Me.lbl_AK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AK.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.lbl_AK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_AK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_AK.Location = New System.Drawing.Point(401, 64)
        Me.lbl_AK.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AK.Name = "lbl_AK"
        Me.lbl_AK.Size = New System.Drawing.Size(65, 22)
        Me.lbl_AK.TabIndex = 14
        Me.lbl_AK.Text = "W30-39"
        Me.lbl_AK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_AK.UseWaitCursor = True
        '
        'grp_Persdaten
        '
        Me.grp_Persdaten.Controls.Add(Me.grp_Prüfer_für_BJS)
        Me.grp_Persdaten.Controls.Add(Me.grp_Adresselemente_einfügen)
        Me.grp_Persdaten.Controls.Add(Me.chk_Mehrfachauswahl)
        Me.grp_Persdaten.Controls.Add(Me.lbl_AnzeigeTabelle)
        Me.grp_Persdaten.Controls.Add(Me.DaGr_Erwerber)
        Me.grp_Persdaten.Controls.Add(Me.grp_Sportfest_Modus)
        Me.grp_Persdaten.Controls.Add(Me.tb_Bemerkung_intern)
        Me.grp_Persdaten.Controls.Add(Me.Label50)
        Me.grp_Persdaten.Controls.Add(Me.btn_Tabelle_einstellen)
        Me.grp_Persdaten.Controls.Add(Me.btn_Tabelle_löschen)
        Me.grp_Persdaten.Controls.Add(Me.btn_Persdaten_Reset)
        Me.grp_Persdaten.Controls.Add(Me.grp_SchalterNeueingabe)
        Me.grp_Persdaten.Controls.Add(Me.Label40)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Spalte_Sortierung)
        Me.grp_Persdaten.Controls.Add(Me.cbo_Gruppe1)
        Me.grp_Persdaten.Controls.Add(Me.Label37)
        Me.grp_Persdaten.Controls.Add(Me.TabControl1)
        Me.grp_Persdaten.Controls.Add(Me.Label36)
        Me.grp_Persdaten.Controls.Add(Me.btn_Tabelle_klein)
        Me.grp_Persdaten.Controls.Add(Me.btn_Tabelle_Groß)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Info_Bedienung_Grid)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Anzahl_DS_im_Grid)
        Me.grp_Persdaten.Controls.Add(Me.btn_Reset_Grid_Erwerber)
        Me.grp_Persdaten.Controls.Add(Me.chk_nurUrkundenInhaber)
        Me.grp_Persdaten.Controls.Add(Me.Label31)
        Me.grp_Persdaten.Controls.Add(Me.Label30)
        Me.grp_Persdaten.Controls.Add(Me.Label29)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Aks)
        Me.grp_Persdaten.Controls.Add(Me.Label16)
        Me.grp_Persdaten.Controls.Add(Me.btn_Urkunde_gedruckt)
        Me.grp_Persdaten.Controls.Add(Me.btn_Laufzettel_gedruckt)
        Me.grp_Persdaten.Controls.Add(Me.btn_Prüfkarte_gedruckt)
        Me.grp_Persdaten.Controls.Add(Me.btn_Behindert)
        Me.grp_Persdaten.Controls.Add(Me.btn_Geschlecht)
        Me.grp_Persdaten.Controls.Add(Me.btn_Sperre)
        Me.grp_Persdaten.Controls.Add(Me.tb_Suchen)
        Me.grp_Persdaten.Controls.Add(Me.cbo_Sparte)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Sparte)
        Me.grp_Persdaten.Controls.Add(Me.tb_Bemerkung)
        Me.grp_Persdaten.Controls.Add(Me.Label5)
        Me.grp_Persdaten.Controls.Add(Me.lbl_AK)
        Me.grp_Persdaten.Controls.Add(Me.Label1)
        Me.grp_Persdaten.Controls.Add(Me.tb_Nachname)
        Me.grp_Persdaten.Controls.Add(Me.lb_Alter)
        Me.grp_Persdaten.Controls.Add(Me.Label2)
        Me.grp_Persdaten.Controls.Add(Me.Label4)
        Me.grp_Persdaten.Controls.Add(Me.tb_Vorname)
        Me.grp_Persdaten.Controls.Add(Me.tb_Geburtstag)
        Me.grp_Persdaten.Controls.Add(Me.Label3)
        Me.grp_Persdaten.Controls.Add(Me.tb_Familie)
        Me.grp_Persdaten.Controls.Add(Me.Label38)
        Me.grp_Persdaten.Controls.Add(Me.btn_Urkundendatei)
        Me.grp_Persdaten.Controls.Add(Me.Label41)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Gruppe1_add)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Sparte_add)
        Me.grp_Persdaten.Controls.Add(Me.cbo_Gruppe2)
        Me.grp_Persdaten.Controls.Add(Me.Label62)
        Me.grp_Persdaten.Controls.Add(Me.lbl_Gruppe2_add)
        Me.grp_Persdaten.Controls.Add(Me.lbl_bezahlt)
        Me.grp_Persdaten.Controls.Add(Me.lbl_BehKl)
        Me.grp_Persdaten.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grp_Persdaten.Location = New System.Drawing.Point(88, 36)
        Me.grp_Persdaten.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grp_Persdaten.Name = "grp_Persdaten"
        Me.grp_Persdaten.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grp_Persdaten.Size = New System.Drawing.Size(1128, 376)
        Me.grp_Persdaten.TabIndex = 15
        Me.grp_Persdaten.TabStop = False
        Me.grp_Persdaten.Text = " Datensatz Nr. "
        '
        'grp_Prüfer_für_BJS
        '
        Me.grp_Prüfer_für_BJS.BackColor = System.Drawing.Color.Bisque
        Me.grp_Prüfer_für_BJS.Controls.Add(Me.DaGr_Prüfer_für_BJS)
        Me.grp_Prüfer_für_BJS.Location = New System.Drawing.Point(873, 298)
        Me.grp_Prüfer_für_BJS.Name = "grp_Prüfer_für_BJS"
        Me.grp_Prüfer_für_BJS.Size = New System.Drawing.Size(231, 45)
        Me.grp_Prüfer_für_BJS.TabIndex = 157
        Me.grp_Prüfer_für_BJS.TabStop = False
        Me.grp_Prüfer_für_BJS.Text = resources.GetString("grp_Prüfer_für_BJS.Text")
        Me.grp_Prüfer_für_BJS.Visible = False
        '
        'DaGr_Prüfer_für_BJS
        '
        Me.DaGr_Prüfer_für_BJS.AllowUserToAddRows = False
        Me.DaGr_Prüfer_für_BJS.AllowUserToDeleteRows = False
        Me.DaGr_Prüfer_für_BJS.AllowUserToOrderColumns = True
        Me.DaGr_Prüfer_für_BJS.ColumnHeadersHeight = 21
        Me.DaGr_Prüfer_für_BJS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DaGr_Prüfer_für_BJS.Location = New System.Drawing.Point(14, 84)
        Me.DaGr_Prüfer_für_BJS.Name = "DaGr_Prüfer_für_BJS"
        Me.DaGr_Prüfer_für_BJS.ReadOnly = True
        Me.DaGr_Prüfer_für_BJS.RowHeadersVisible = False
        Me.DaGr_Prüfer_für_BJS.RowHeadersWidth = 51
        Me.DaGr_Prüfer_für_BJS.Size = New System.Drawing.Size(388, 380)
        Me.DaGr_Prüfer_für_BJS.TabIndex = 156
        Me.DaGr_Prüfer_für_BJS.TabStop = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle71
        Me.DataGridViewTextBoxColumn10.HeaderText = "Kürzel"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 40
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle72.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle72
        Me.DataGridViewTextBoxColumn11.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.Width = 70
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle73.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle73
        Me.DataGridViewTextBoxColumn12.HeaderText = "Verein"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 74
        '
        'grp_Adresselemente_einfügen
        '
        Me.grp_Adresselemente_einfügen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Gruppe1)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Gruppe2)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Gruppe2)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Gruppe1)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Info_Adresse)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_EMail)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Telefon)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Weg)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Ort)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Sparte)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.lbl_Adresse_Name)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_EMail)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Telefon)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Weg)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Ort)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Sparte)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.chk_Adresse_Nachname)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.btn_Adresselemente_setzen_schließen)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.btn_Adressenelemente_setzen_OK)
        Me.grp_Adresselemente_einfügen.Controls.Add(Me.ShapeContainer4)
        Me.grp_Adresselemente_einfügen.ForeColor = System.Drawing.Color.Black
        Me.grp_Adresselemente_einfügen.Location = New System.Drawing.Point(803, 58)
        Me.grp_Adresselemente_einfügen.Name = "grp_Adresselemente_einfügen"
        Me.grp_Adresselemente_einfügen.Size = New System.Drawing.Size(178, 16)
        Me.grp_Adresselemente_einfügen.TabIndex = 20
        Me.grp_Adresselemente_einfügen.TabStop = False
        Me.grp_Adresselemente_einfügen.Text = " Adresselemente aus Zwischenspeicher setzen"
        Me.grp_Adresselemente_einfügen.Visible = False
        '
        'lbl_Adresse_Gruppe1
        '
        Me.lbl_Adresse_Gruppe1.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Gruppe1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Gruppe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Gruppe1.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Gruppe1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Gruppe1.Location = New System.Drawing.Point(113, 106)
        Me.lbl_Adresse_Gruppe1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Gruppe1.Name = "lbl_Adresse_Gruppe1"
        Me.lbl_Adresse_Gruppe1.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Gruppe1.TabIndex = 118
        Me.lbl_Adresse_Gruppe1.Text = "g1"
        Me.lbl_Adresse_Gruppe1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adresse_Gruppe2
        '
        Me.lbl_Adresse_Gruppe2.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Gruppe2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Gruppe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Gruppe2.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Gruppe2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Gruppe2.Location = New System.Drawing.Point(113, 133)
        Me.lbl_Adresse_Gruppe2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Gruppe2.Name = "lbl_Adresse_Gruppe2"
        Me.lbl_Adresse_Gruppe2.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Gruppe2.TabIndex = 117
        Me.lbl_Adresse_Gruppe2.Text = "g2"
        Me.lbl_Adresse_Gruppe2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Adresse_Gruppe2
        '
        Me.chk_Adresse_Gruppe2.AutoSize = True
        Me.chk_Adresse_Gruppe2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Gruppe2.Checked = True
        Me.chk_Adresse_Gruppe2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_Gruppe2.Location = New System.Drawing.Point(21, 137)
        Me.chk_Adresse_Gruppe2.Name = "chk_Adresse_Gruppe2"
        Me.chk_Adresse_Gruppe2.Size = New System.Drawing.Size(85, 20)
        Me.chk_Adresse_Gruppe2.TabIndex = 116
        Me.chk_Adresse_Gruppe2.Text = "Gruppe 2"
        Me.chk_Adresse_Gruppe2.UseVisualStyleBackColor = True
        '
        'chk_Adresse_Gruppe1
        '
        Me.chk_Adresse_Gruppe1.AutoSize = True
        Me.chk_Adresse_Gruppe1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Gruppe1.Checked = True
        Me.chk_Adresse_Gruppe1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_Gruppe1.Location = New System.Drawing.Point(21, 110)
        Me.chk_Adresse_Gruppe1.Name = "chk_Adresse_Gruppe1"
        Me.chk_Adresse_Gruppe1.Size = New System.Drawing.Size(85, 20)
        Me.chk_Adresse_Gruppe1.TabIndex = 115
        Me.chk_Adresse_Gruppe1.Text = "Gruppe 1"
        Me.chk_Adresse_Gruppe1.UseVisualStyleBackColor = True
        '
        'lbl_Info_Adresse
        '
        Me.lbl_Info_Adresse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Adresse.Image = CType(resources.GetObject("lbl_Info_Adresse.Image"), System.Drawing.Image)
        Me.lbl_Info_Adresse.Location = New System.Drawing.Point(291, 302)
        Me.lbl_Info_Adresse.Name = "lbl_Info_Adresse"
        Me.lbl_Info_Adresse.Size = New System.Drawing.Size(34, 34)
        Me.lbl_Info_Adresse.TabIndex = 114
        '
        'lbl_Adresse_EMail
        '
        Me.lbl_Adresse_EMail.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_EMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_EMail.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_EMail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_EMail.Location = New System.Drawing.Point(113, 246)
        Me.lbl_Adresse_EMail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_EMail.Name = "lbl_Adresse_EMail"
        Me.lbl_Adresse_EMail.Size = New System.Drawing.Size(268, 24)
        Me.lbl_Adresse_EMail.TabIndex = 67
        Me.lbl_Adresse_EMail.Text = "name"
        Me.lbl_Adresse_EMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adresse_Telefon
        '
        Me.lbl_Adresse_Telefon.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Telefon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Telefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Telefon.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Telefon.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Telefon.Location = New System.Drawing.Point(113, 215)
        Me.lbl_Adresse_Telefon.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Telefon.Name = "lbl_Adresse_Telefon"
        Me.lbl_Adresse_Telefon.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Telefon.TabIndex = 66
        Me.lbl_Adresse_Telefon.Text = "tel"
        Me.lbl_Adresse_Telefon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adresse_Weg
        '
        Me.lbl_Adresse_Weg.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Weg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Weg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Weg.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Weg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Weg.Location = New System.Drawing.Point(113, 186)
        Me.lbl_Adresse_Weg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Weg.Name = "lbl_Adresse_Weg"
        Me.lbl_Adresse_Weg.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Weg.TabIndex = 65
        Me.lbl_Adresse_Weg.Text = "weg"
        Me.lbl_Adresse_Weg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adresse_Ort
        '
        Me.lbl_Adresse_Ort.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Ort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Ort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Ort.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Ort.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Ort.Location = New System.Drawing.Point(113, 158)
        Me.lbl_Adresse_Ort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Ort.Name = "lbl_Adresse_Ort"
        Me.lbl_Adresse_Ort.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Ort.TabIndex = 64
        Me.lbl_Adresse_Ort.Text = "ort"
        Me.lbl_Adresse_Ort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adresse_Sparte
        '
        Me.lbl_Adresse_Sparte.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Sparte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Sparte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Sparte.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Sparte.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Sparte.Location = New System.Drawing.Point(110, 79)
        Me.lbl_Adresse_Sparte.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Sparte.Name = "lbl_Adresse_Sparte"
        Me.lbl_Adresse_Sparte.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Sparte.TabIndex = 63
        Me.lbl_Adresse_Sparte.Text = "sparte"
        Me.lbl_Adresse_Sparte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adresse_Name
        '
        Me.lbl_Adresse_Name.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_Adresse_Name.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Adresse_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Adresse_Name.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Adresse_Name.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Adresse_Name.Location = New System.Drawing.Point(110, 53)
        Me.lbl_Adresse_Name.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Adresse_Name.Name = "lbl_Adresse_Name"
        Me.lbl_Adresse_Name.Size = New System.Drawing.Size(241, 24)
        Me.lbl_Adresse_Name.TabIndex = 62
        Me.lbl_Adresse_Name.Text = "name"
        Me.lbl_Adresse_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Adresse_EMail
        '
        Me.chk_Adresse_EMail.AutoSize = True
        Me.chk_Adresse_EMail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_EMail.Checked = True
        Me.chk_Adresse_EMail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_EMail.Location = New System.Drawing.Point(40, 250)
        Me.chk_Adresse_EMail.Name = "chk_Adresse_EMail"
        Me.chk_Adresse_EMail.Size = New System.Drawing.Size(66, 20)
        Me.chk_Adresse_EMail.TabIndex = 61
        Me.chk_Adresse_EMail.Text = "E-Mail"
        Me.chk_Adresse_EMail.UseVisualStyleBackColor = True
        '
        'chk_Adresse_Telefon
        '
        Me.chk_Adresse_Telefon.AutoSize = True
        Me.chk_Adresse_Telefon.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Telefon.Checked = True
        Me.chk_Adresse_Telefon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_Telefon.Location = New System.Drawing.Point(32, 219)
        Me.chk_Adresse_Telefon.Name = "chk_Adresse_Telefon"
        Me.chk_Adresse_Telefon.Size = New System.Drawing.Size(74, 20)
        Me.chk_Adresse_Telefon.TabIndex = 60
        Me.chk_Adresse_Telefon.Text = "Telefon"
        Me.chk_Adresse_Telefon.UseVisualStyleBackColor = True
        '
        'chk_Adresse_Weg
        '
        Me.chk_Adresse_Weg.AutoSize = True
        Me.chk_Adresse_Weg.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Weg.Checked = True
        Me.chk_Adresse_Weg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_Weg.Location = New System.Drawing.Point(37, 190)
        Me.chk_Adresse_Weg.Name = "chk_Adresse_Weg"
        Me.chk_Adresse_Weg.Size = New System.Drawing.Size(69, 20)
        Me.chk_Adresse_Weg.TabIndex = 59
        Me.chk_Adresse_Weg.Text = "Straße"
        Me.chk_Adresse_Weg.UseVisualStyleBackColor = True
        '
        'chk_Adresse_Ort
        '
        Me.chk_Adresse_Ort.AutoSize = True
        Me.chk_Adresse_Ort.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Ort.Checked = True
        Me.chk_Adresse_Ort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_Ort.Location = New System.Drawing.Point(60, 163)
        Me.chk_Adresse_Ort.Name = "chk_Adresse_Ort"
        Me.chk_Adresse_Ort.Size = New System.Drawing.Size(46, 20)
        Me.chk_Adresse_Ort.TabIndex = 58
        Me.chk_Adresse_Ort.Text = "Ort"
        Me.chk_Adresse_Ort.UseVisualStyleBackColor = True
        '
        'chk_Adresse_Sparte
        '
        Me.chk_Adresse_Sparte.AutoSize = True
        Me.chk_Adresse_Sparte.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Sparte.Checked = True
        Me.chk_Adresse_Sparte.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Adresse_Sparte.Location = New System.Drawing.Point(37, 84)
        Me.chk_Adresse_Sparte.Name = "chk_Adresse_Sparte"
        Me.chk_Adresse_Sparte.Size = New System.Drawing.Size(69, 20)
        Me.chk_Adresse_Sparte.TabIndex = 57
        Me.chk_Adresse_Sparte.Text = "Sparte"
        Me.chk_Adresse_Sparte.UseVisualStyleBackColor = True
        '
        'chk_Adresse_Nachname
        '
        Me.chk_Adresse_Nachname.AutoSize = True
        Me.chk_Adresse_Nachname.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Adresse_Nachname.Location = New System.Drawing.Point(11, 57)
        Me.chk_Adresse_Nachname.Name = "chk_Adresse_Nachname"
        Me.chk_Adresse_Nachname.Size = New System.Drawing.Size(95, 20)
        Me.chk_Adresse_Nachname.TabIndex = 56
        Me.chk_Adresse_Nachname.Text = "Nachname"
        Me.chk_Adresse_Nachname.UseVisualStyleBackColor = True
        '
        'btn_Adresselemente_setzen_schließen
        '
        Me.btn_Adresselemente_setzen_schließen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Adresselemente_setzen_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Adresselemente_setzen_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Adresselemente_setzen_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Adresselemente_setzen_schließen.Image = CType(resources.GetObject("btn_Adresselemente_setzen_schließen.Image"), System.Drawing.Image)
        Me.btn_Adresselemente_setzen_schließen.Location = New System.Drawing.Point(18, 287)
        Me.btn_Adresselemente_setzen_schließen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Adresselemente_setzen_schließen.Name = "btn_Adresselemente_setzen_schließen"
        Me.btn_Adresselemente_setzen_schließen.Size = New System.Drawing.Size(57, 60)
        Me.btn_Adresselemente_setzen_schließen.TabIndex = 55
        Me.btn_Adresselemente_setzen_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Adresselemente_setzen_schließen, "Adresselemente schließen")
        Me.btn_Adresselemente_setzen_schließen.UseVisualStyleBackColor = False
        '
        'btn_Adressenelemente_setzen_OK
        '
        Me.btn_Adressenelemente_setzen_OK.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Adressenelemente_setzen_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Adressenelemente_setzen_OK.Image = CType(resources.GetObject("btn_Adressenelemente_setzen_OK.Image"), System.Drawing.Image)
        Me.btn_Adressenelemente_setzen_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Adressenelemente_setzen_OK.Location = New System.Drawing.Point(92, 288)
        Me.btn_Adressenelemente_setzen_OK.Name = "btn_Adressenelemente_setzen_OK"
        Me.btn_Adressenelemente_setzen_OK.Size = New System.Drawing.Size(162, 60)
        Me.btn_Adressenelemente_setzen_OK.TabIndex = 54
        Me.btn_Adressenelemente_setzen_OK.Text = "aktivierte Adresselemente übernehmen"
        Me.btn_Adressenelemente_setzen_OK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Adressenelemente_setzen_OK, "ausgewählte Adresselemente setzen")
        Me.btn_Adressenelemente_setzen_OK.UseVisualStyleBackColor = False
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 18)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape7})
        Me.ShapeContainer4.Size = New System.Drawing.Size(172, 0)
        Me.ShapeContainer4.TabIndex = 119
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape7
        '
        Me.LineShape7.BorderWidth = 2
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 6
        Me.LineShape7.X2 = 305
        Me.LineShape7.Y1 = 26
        Me.LineShape7.Y2 = 26
        '
        'chk_Mehrfachauswahl
        '
        Me.chk_Mehrfachauswahl.AutoSize = True
        Me.chk_Mehrfachauswahl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_Mehrfachauswahl.Location = New System.Drawing.Point(996, 26)
        Me.chk_Mehrfachauswahl.Name = "chk_Mehrfachauswahl"
        Me.chk_Mehrfachauswahl.Size = New System.Drawing.Size(139, 20)
        Me.chk_Mehrfachauswahl.TabIndex = 161
        Me.chk_Mehrfachauswahl.Text = "Mehrfachauswahl"
        Me.chk_Mehrfachauswahl.UseVisualStyleBackColor = True
        '
        'lbl_AnzeigeTabelle
        '
        Me.lbl_AnzeigeTabelle.AutoSize = True
        Me.lbl_AnzeigeTabelle.BackColor = System.Drawing.Color.PaleGreen
        Me.lbl_AnzeigeTabelle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AnzeigeTabelle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_AnzeigeTabelle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_AnzeigeTabelle.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_AnzeigeTabelle.Location = New System.Drawing.Point(560, 6)
        Me.lbl_AnzeigeTabelle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_AnzeigeTabelle.Name = "lbl_AnzeigeTabelle"
        Me.lbl_AnzeigeTabelle.Size = New System.Drawing.Size(215, 15)
        Me.lbl_AnzeigeTabelle.TabIndex = 160
        Me.lbl_AnzeigeTabelle.Text = "Anzeige: nicht gesperrte Datensätze"
        Me.lbl_AnzeigeTabelle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DaGr_Erwerber
        '
        Me.DaGr_Erwerber.AllowUserToAddRows = False
        Me.DaGr_Erwerber.AllowUserToDeleteRows = False
        DataGridViewCellStyle74.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_Erwerber.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle74
        Me.DaGr_Erwerber.ColumnHeadersHeight = 41
        Me.DaGr_Erwerber.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Erwerber.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xDSNr, Me.xStartNr, Me.xRiege, Me.xUrkunde, Me.xNachname, Me.xVorname, Me.xGeburtstag, Me.xAlter, Me.xAK, Me.xDSAs, Me.xxSparte, Me.xGruppe1, Me.xGruppe2, Me.xKlasse, Me.xSperre, Me.xbehindert, Me.xBehKl, Me.xGast, Me.xletzteUrkunde, Me.xletzteUrkundeJahr, Me.xSN, Me.xverbessern, Me.xFamilie, Me.xxBemerkung, Me.xemail, Me.xiddosb, Me.xwohnort, Me.xWeg, Me.xinUrkunde, Me.XBemerkung_Intern, Me.xUrkNr, Me.xÄnderung, Me.xBezahlt, Me.xID_DSA, Me.xLetzteUrkNr, Me.xFotosperre, Me.xkostenlos})
        Me.DaGr_Erwerber.Location = New System.Drawing.Point(533, 52)
        Me.DaGr_Erwerber.Name = "DaGr_Erwerber"
        Me.DaGr_Erwerber.ReadOnly = True
        Me.DaGr_Erwerber.RowHeadersWidth = 51
        Me.DaGr_Erwerber.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Erwerber.Size = New System.Drawing.Size(251, 296)
        Me.DaGr_Erwerber.TabIndex = 42
        Me.DaGr_Erwerber.TabStop = False
        '
        'xDSNr
        '
        Me.xDSNr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xDSNr.DefaultCellStyle = DataGridViewCellStyle75
        Me.xDSNr.HeaderText = "DSNr"
        Me.xDSNr.MaxInputLength = 4
        Me.xDSNr.MinimumWidth = 6
        Me.xDSNr.Name = "xDSNr"
        Me.xDSNr.ReadOnly = True
        Me.xDSNr.Width = 40
        '
        'xStartNr
        '
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xStartNr.DefaultCellStyle = DataGridViewCellStyle76
        Me.xStartNr.HeaderText = "Start Nr"
        Me.xStartNr.MinimumWidth = 6
        Me.xStartNr.Name = "xStartNr"
        Me.xStartNr.ReadOnly = True
        Me.xStartNr.Visible = False
        Me.xStartNr.Width = 40
        '
        'xRiege
        '
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xRiege.DefaultCellStyle = DataGridViewCellStyle77
        Me.xRiege.HeaderText = "Riege"
        Me.xRiege.MinimumWidth = 6
        Me.xRiege.Name = "xRiege"
        Me.xRiege.ReadOnly = True
        Me.xRiege.Visible = False
        Me.xRiege.Width = 40
        '
        'xUrkunde
        '
        Me.xUrkunde.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xUrkunde.HeaderText = "Urk."
        Me.xUrkunde.MinimumWidth = 6
        Me.xUrkunde.Name = "xUrkunde"
        Me.xUrkunde.ReadOnly = True
        Me.xUrkunde.Width = 54
        '
        'xNachname
        '
        Me.xNachname.HeaderText = "Nachname"
        Me.xNachname.MinimumWidth = 6
        Me.xNachname.Name = "xNachname"
        Me.xNachname.ReadOnly = True
        Me.xNachname.Width = 101
        '
        'xVorname
        '
        Me.xVorname.HeaderText = "Vorname"
        Me.xVorname.MinimumWidth = 6
        Me.xVorname.Name = "xVorname"
        Me.xVorname.ReadOnly = True
        Me.xVorname.Width = 89
        '
        'xGeburtstag
        '
        Me.xGeburtstag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle78.Format = "d"
        DataGridViewCellStyle78.NullValue = Nothing
        Me.xGeburtstag.DefaultCellStyle = DataGridViewCellStyle78
        Me.xGeburtstag.HeaderText = "geboren"
        Me.xGeburtstag.MinimumWidth = 6
        Me.xGeburtstag.Name = "xGeburtstag"
        Me.xGeburtstag.ReadOnly = True
        Me.xGeburtstag.Width = 73
        '
        'xAlter
        '
        Me.xAlter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xAlter.DefaultCellStyle = DataGridViewCellStyle79
        Me.xAlter.HeaderText = "Alter"
    End Sub
End Class
