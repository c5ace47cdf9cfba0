Partial Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_StartlistenEingabe))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_zurück = New System.Windows.Forms.Button()
        Me.cmd_Hilfe = New System.Windows.Forms.Button()
        Me.btn_alleStartlisten_löschen = New System.Windows.Forms.Button()
        Me.DaGr_Startlisten = New System.Windows.Forms.DataGridView()
        Me.OK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gruppex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Anzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Disziplin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_Erwerber = New System.Windows.Forms.DataGridView()
        Me.DaSa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xStartNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKlasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGrp1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGrp2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xNachnamen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUrkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUrkGrp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xWert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xstufevorhanden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xGruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_Prüfer = New System.Windows.Forms.DataGridView()
        Me.Kürzel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nachname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Püfer = New System.Windows.Forms.Label()
        Me.lbl_Info = New System.Windows.Forms.Label()
        Me.btn_eineStartliste_löschen = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grp_Eingabe = New System.Windows.Forms.GroupBox()
        Me.btn_Wert_löschen = New System.Windows.Forms.Button()
        Me.Mtb_Eingabe = New System.Windows.Forms.MaskedTextBox()
        Me.btn_Fertig = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_Gold = New System.Windows.Forms.Label()
        Me.lbl_Silber = New System.Windows.Forms.Label()
        Me.lbl_Bronze = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lst_Abnahmeorte_SL = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_Abnahmeort = New System.Windows.Forms.Label()
        Me.lbl_Abnahmeort_wählen = New System.Windows.Forms.Label()
        Me.DaGr_BJS = New System.Windows.Forms.DataGridView()
        Me.xBJSDS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxStartNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSGrp1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSGrp2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSUrkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSGesamtPkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSWert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xBJSPkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxGruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_BJS_Wertung = New System.Windows.Forms.DataGridView()
        Me.xxNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxDisziplin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxWert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxPunkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxGrp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Abnahmeort_Schwimmen = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tb_suchen = New System.Windows.Forms.TextBox()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.lbl_Disziplin = New System.Windows.Forms.Label()
        Me.btn_Drucken_Übersicht_SL = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.rdb_Grp1 = New System.Windows.Forms.RadioButton()
        Me.rdb_Grp2 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_Info_behindert = New System.Windows.Forms.Label()
        Me.lbl_Gruppe = New System.Windows.Forms.Label()
        CType(Me.DaGr_Startlisten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Eingabe.SuspendLayout()
        CType(Me.DaGr_BJS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_BJS_Wertung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'btn_zurück
        Me.btn_zurück.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_zurück.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_zurück.Image = My.Resources.Resources.X_48x48
        Me.btn_zurück.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_zurück.Location = New System.Drawing.Point(12, 230)
        Me.btn_zurück.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(132, 68)
        Me.btn_zurück.TabIndex = 2
        Me.btn_zurück.Text = "schließen"
        Me.btn_zurück.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_zurück.UseVisualStyleBackColor = False
        'cmd_Hilfe
        Me.cmd_Hilfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Hilfe.Image = My.Resources.Resources.Fragezeichen48
        Me.cmd_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hilfe.Location = New System.Drawing.Point(12, 157)
        Me.cmd_Hilfe.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmd_Hilfe.Name = "cmd_Hilfe"
        Me.cmd_Hilfe.Size = New System.Drawing.Size(132, 68)
        Me.cmd_Hilfe.TabIndex = 10
        Me.cmd_Hilfe.TabStop = False
        Me.cmd_Hilfe.Text = "Hilfe anzeigen"
        Me.cmd_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Hilfe.UseVisualStyleBackColor = False
        'btn_alleStartlisten_löschen
        Me.btn_alleStartlisten_löschen.BackColor = System.Drawing.Color.Salmon
        Me.btn_alleStartlisten_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_alleStartlisten_löschen.Image = My.Resources.Resources.Papierkorb
        Me.btn_alleStartlisten_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_alleStartlisten_löschen.Location = New System.Drawing.Point(12, 14)
        Me.btn_alleStartlisten_löschen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_alleStartlisten_löschen.Name = "btn_alleStartlisten_löschen"
        Me.btn_alleStartlisten_löschen.Size = New System.Drawing.Size(132, 68)
        Me.btn_alleStartlisten_löschen.TabIndex = 11
        Me.btn_alleStartlisten_löschen.TabStop = False
        Me.btn_alleStartlisten_löschen.Text = "alle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Startlisten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "löschen"
        Me.btn_alleStartlisten_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_alleStartlisten_löschen.UseVisualStyleBackColor = False
        'DaGr_Startlisten
        Me.DaGr_Startlisten.AllowUserToAddRows = False
        Me.DaGr_Startlisten.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DaGr_Startlisten.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DaGr_Startlisten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Startlisten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OK, Me.Datei, Me.Gruppex, Me.Anzahl, Me.Disziplin})
        Me.DaGr_Startlisten.EnableHeadersVisualStyles = False
        Me.DaGr_Startlisten.Location = New System.Drawing.Point(159, 277)
        Me.DaGr_Startlisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Startlisten.Name = "DaGr_Startlisten"
        Me.DaGr_Startlisten.ReadOnly = True
        Me.DaGr_Startlisten.RowHeadersVisible = False
        Me.DaGr_Startlisten.RowHeadersWidth = 51
        Me.DaGr_Startlisten.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Startlisten.Size = New System.Drawing.Size(259, 383)
        Me.DaGr_Startlisten.TabIndex = 13
        Me.DaGr_Startlisten.TabStop = False
        'OK
        Me.OK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OK.HeaderText = "OK"
        Me.OK.MinimumWidth = 6
        Me.OK.Name = "OK"
        Me.OK.ReadOnly = True
        Me.OK.Width = 35
        'Datei
        Me.Datei.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Datei.DefaultCellStyle = DataGridViewCellStyle1
        Me.Datei.HeaderText = "SL Nr."
        Me.Datei.MinimumWidth = 6
        Me.Datei.Name = "Datei"
        Me.Datei.ReadOnly = True
        Me.Datei.Width = 40
        'Gruppex
        Me.Gruppex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gruppex.DefaultCellStyle = DataGridViewCellStyle2
        Me.Gruppex.HeaderText = "für"
        Me.Gruppex.MinimumWidth = 6
        Me.Gruppex.Name = "Gruppex"
        Me.Gruppex.ReadOnly = True
        Me.Gruppex.Width = 60
        'Anzahl
        Me.Anzahl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Anzahl.DefaultCellStyle = DataGridViewCellStyle3
        Me.Anzahl.HeaderText = "Anz."
        Me.Anzahl.MinimumWidth = 6
        Me.Anzahl.Name = "Anzahl"
        Me.Anzahl.ReadOnly = True
        Me.Anzahl.Width = 35
        'Disziplin
        Me.Disziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Disziplin.HeaderText = "Disziplin"
        Me.Disziplin.MinimumWidth = 6
        Me.Disziplin.Name = "Disziplin"
        Me.Disziplin.ReadOnly = True
        Me.Disziplin.Width = 71
        'DaGr_Erwerber
        Me.DaGr_Erwerber.AllowUserToAddRows = False
        Me.DaGr_Erwerber.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Erwerber.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DaSa, Me.xStartNr, Me.xAK, Me.xKlasse, Me.xGrp1, Me.xGrp2, Me.xNachnamen, Me.xUrkunde, Me.xUrkGrp, Me.xWert, Me.xStatus, Me.xstufevorhanden, Me.xGruppe})
        Me.DaGr_Erwerber.Enabled = False
        Me.DaGr_Erwerber.Location = New System.Drawing.Point(436, 52)
        Me.DaGr_Erwerber.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Erwerber.Name = "DaGr_Erwerber"
        Me.DaGr_Erwerber.ReadOnly = True
        Me.DaGr_Erwerber.RowHeadersVisible = False
        Me.DaGr_Erwerber.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DaGr_Erwerber.Size = New System.Drawing.Size(694, 72)
        Me.DaGr_Erwerber.TabIndex = 14
        Me.DaGr_Erwerber.TabStop = False
        'DaSa
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DaSa.DefaultCellStyle = DataGridViewCellStyle4
        Me.DaSa.HeaderText = "DS"
        Me.DaSa.MinimumWidth = 6
        Me.DaSa.Name = "DaSa"
        Me.DaSa.ReadOnly = True
        Me.DaSa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DaSa.Width = 40
        'xStartNr
        Me.xStartNr.HeaderText = "Start Nr"
        Me.xStartNr.MinimumWidth = 6
        Me.xStartNr.Name = "xStartNr"
        Me.xStartNr.ReadOnly = True
        Me.xStartNr.Width = 40
        'xAK
        Me.xAK.HeaderText = "AK"
        Me.xAK.MinimumWidth = 6
        Me.xAK.Name = "xAK"
        Me.xAK.ReadOnly = True
        Me.xAK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xAK.Width = 48
        'xKlasse
        Me.xKlasse.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xKlasse.HeaderText = "Klasse"
        Me.xKlasse.MinimumWidth = 6
        Me.xKlasse.Name = "xKlasse"
        Me.xKlasse.ReadOnly = True
        Me.xKlasse.Width = 50
        'xGrp1
        Me.xGrp1.HeaderText = "Grp. 1"
        Me.xGrp1.MinimumWidth = 6
        Me.xGrp1.Name = "xGrp1"
        Me.xGrp1.ReadOnly = True
        Me.xGrp1.Width = 65
        'xGrp2
        Me.xGrp2.HeaderText = "Grp. 2"
        Me.xGrp2.MinimumWidth = 6
        Me.xGrp2.Name = "xGrp2"
        Me.xGrp2.ReadOnly = True
        Me.xGrp2.Visible = False
        Me.xGrp2.Width = 65
        'xNachnamen
        Me.xNachnamen.HeaderText = "Name"
        Me.xNachnamen.MinimumWidth = 6
        Me.xNachnamen.Name = "xNachnamen"
        Me.xNachnamen.ReadOnly = True
        Me.xNachnamen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xNachnamen.Width = 120
        'xUrkunde
        Me.xUrkunde.HeaderText = "Urkunde"
        Me.xUrkunde.MinimumWidth = 6
        Me.xUrkunde.Name = "xUrkunde"
        Me.xUrkunde.ReadOnly = True
        Me.xUrkunde.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xUrkunde.Width = 50
        'xUrkGrp
        Me.xUrkGrp.HeaderText = "Stufe Grp."
        Me.xUrkGrp.MinimumWidth = 6
        Me.xUrkGrp.Name = "xUrkGrp"
        Me.xUrkGrp.ReadOnly = True
        Me.xUrkGrp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xUrkGrp.Width = 45
        'xWert
        Me.xWert.HeaderText = "Wert"
        Me.xWert.MinimumWidth = 6
        Me.xWert.Name = "xWert"
        Me.xWert.ReadOnly = True
        Me.xWert.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xWert.Width = 80
        'xStatus
        Me.xStatus.HeaderText = "Status"
        Me.xStatus.MinimumWidth = 6
        Me.xStatus.Name = "xStatus"
        Me.xStatus.ReadOnly = True
        Me.xStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xStatus.Width = 80
        'xstufevorhanden
        Me.xstufevorhanden.HeaderText = "Disziplin"
        Me.xstufevorhanden.MinimumWidth = 6
        Me.xstufevorhanden.Name = "xstufevorhanden"
        Me.xstufevorhanden.ReadOnly = True
        Me.xstufevorhanden.Visible = False
        Me.xstufevorhanden.Width = 125
        'xGruppe
        Me.xGruppe.HeaderText = "Gruppe"
        Me.xGruppe.MinimumWidth = 6
        Me.xGruppe.Name = "xGruppe"
        Me.xGruppe.ReadOnly = True
        Me.xGruppe.Width = 125
        'DaGr_Prüfer
        Me.DaGr_Prüfer.AllowUserToAddRows = False
        Me.DaGr_Prüfer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Prüfer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Kürzel, Me.Nachname})
        Me.DaGr_Prüfer.Location = New System.Drawing.Point(162, 14)
        Me.DaGr_Prüfer.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Prüfer.Name = "DaGr_Prüfer"
        Me.DaGr_Prüfer.ReadOnly = True
        Me.DaGr_Prüfer.RowHeadersVisible = False
        Me.DaGr_Prüfer.RowHeadersWidth = 51
        Me.DaGr_Prüfer.Size = New System.Drawing.Size(258, 183)
        Me.DaGr_Prüfer.TabIndex = 15
        Me.DaGr_Prüfer.TabStop = False
        'Kürzel
        Me.Kürzel.HeaderText = "Kürzel"
        Me.Kürzel.MinimumWidth = 6
        Me.Kürzel.Name = "Kürzel"
        Me.Kürzel.ReadOnly = True
        Me.Kürzel.Width = 125
        'Nachname
        Me.Nachname.HeaderText = "Prüfername"
        Me.Nachname.MinimumWidth = 6
        Me.Nachname.Name = "Nachname"
        Me.Nachname.ReadOnly = True
        Me.Nachname.Width = 150
        'lbl_Püfer
        Me.lbl_Püfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Püfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Püfer.Location = New System.Drawing.Point(490, 4)
        Me.lbl_Püfer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Püfer.Name = "lbl_Püfer"
        Me.lbl_Püfer.Size = New System.Drawing.Size(289, 44)
        Me.lbl_Püfer.TabIndex = 18
        Me.lbl_Püfer.Text = "Prüfer:"
        'lbl_Info
        Me.lbl_Info.AutoSize = True
        Me.lbl_Info.BackColor = System.Drawing.Color.PaleGreen
        Me.lbl_Info.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info.Location = New System.Drawing.Point(161, 378)
        Me.lbl_Info.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Size = New System.Drawing.Size(318, 74)
        Me.lbl_Info.TabIndex = 21
        Me.lbl_Info.Text = "Auswahl Startlisten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wird erstellt ....."
        Me.lbl_Info.Visible = False
        'btn_eineStartliste_löschen
        Me.btn_eineStartliste_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_eineStartliste_löschen.Enabled = False
        Me.btn_eineStartliste_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_eineStartliste_löschen.Image = My.Resources.Resources.Papierkorb
        Me.btn_eineStartliste_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_eineStartliste_löschen.Location = New System.Drawing.Point(12, 86)
        Me.btn_eineStartliste_löschen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_eineStartliste_löschen.Name = "btn_eineStartliste_löschen"
        Me.btn_eineStartliste_löschen.Size = New System.Drawing.Size(132, 68)
        Me.btn_eineStartliste_löschen.TabIndex = 27
        Me.btn_eineStartliste_löschen.TabStop = False
        Me.btn_eineStartliste_löschen.Text = "ausgewählte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Startliste" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lös" &
    "chen"
        Me.btn_eineStartliste_löschen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_eineStartliste_löschen.UseVisualStyleBackColor = False
        'DateTimePicker1
        Me.DateTimePicker1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(787, 23)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DateTimePicker1.MinDate = New Date(2013, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(105, 22)
        Me.DateTimePicker1.TabIndex = 28
        Me.DateTimePicker1.TabStop = False
        Me.DateTimePicker1.Value = New Date(2013, 1, 1, 0, 0, 0, 0)
        'Label3
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(777, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 44)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Abnahmedatum:"
        'grp_Eingabe
        Me.grp_Eingabe.Controls.Add(Me.btn_Wert_löschen)
        Me.grp_Eingabe.Controls.Add(Me.Mtb_Eingabe)
        Me.grp_Eingabe.Controls.Add(Me.btn_Fertig)
        Me.grp_Eingabe.Controls.Add(Me.Label2)
        Me.grp_Eingabe.Controls.Add(Me.lbl_Gold)
        Me.grp_Eingabe.Controls.Add(Me.lbl_Silber)
        Me.grp_Eingabe.Controls.Add(Me.lbl_Bronze)
        Me.grp_Eingabe.Controls.Add(Me.Label1)
        Me.grp_Eingabe.Enabled = False
        Me.grp_Eingabe.Location = New System.Drawing.Point(455, 565)
        Me.grp_Eingabe.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Eingabe.Name = "grp_Eingabe"
        Me.grp_Eingabe.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Eingabe.Size = New System.Drawing.Size(572, 113)
        Me.grp_Eingabe.TabIndex = 30
        Me.grp_Eingabe.TabStop = False
        'btn_Wert_löschen
        Me.btn_Wert_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Wert_löschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Wert_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Wert_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Wert_löschen.Image = CType(resources.GetObject("btn_Wert_löschen.Image"), System.Drawing.Image)
        Me.btn_Wert_löschen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Wert_löschen.Location = New System.Drawing.Point(412, 36)
        Me.btn_Wert_löschen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Wert_löschen.Name = "btn_Wert_löschen"
        Me.btn_Wert_löschen.Size = New System.Drawing.Size(78, 71)
        Me.btn_Wert_löschen.TabIndex = 39
        Me.btn_Wert_löschen.TabStop = False
        Me.btn_Wert_löschen.Text = "Leistung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "löschen"
        Me.btn_Wert_löschen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Wert_löschen.UseVisualStyleBackColor = False
        'Mtb_Eingabe
        Me.Mtb_Eingabe.AsciiOnly = True
        Me.Mtb_Eingabe.BackColor = System.Drawing.Color.Khaki
        Me.Mtb_Eingabe.BeepOnError = True
        Me.Mtb_Eingabe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mtb_Eingabe.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mtb_Eingabe.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.Mtb_Eingabe.Location = New System.Drawing.Point(236, 36)
        Me.Mtb_Eingabe.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Mtb_Eingabe.Name = "Mtb_Eingabe"
        Me.Mtb_Eingabe.PromptChar = Global.Microsoft.VisualBasic.ChrW(48)
        Me.Mtb_Eingabe.Size = New System.Drawing.Size(154, 29)
        Me.Mtb_Eingabe.TabIndex = 38
        Me.Mtb_Eingabe.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        'btn_Fertig
        Me.btn_Fertig.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Fertig.Image = My.Resources.Resources.ok48
        Me.btn_Fertig.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Fertig.Location = New System.Drawing.Point(4, 11)
        Me.btn_Fertig.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Fertig.Name = "btn_Fertig"
        Me.btn_Fertig.Size = New System.Drawing.Size(82, 96)
        Me.btn_Fertig.TabIndex = 37
        Me.btn_Fertig.TabStop = False
        Me.btn_Fertig.Text = "Startliste bearbeitet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn_Fertig.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Fertig.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(245, 69)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 42)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "und mit ""ENTER"" abschließen"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lbl_Gold
        Me.lbl_Gold.AutoSize = True
        Me.lbl_Gold.Location = New System.Drawing.Point(104, 55)
        Me.lbl_Gold.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Gold.Name = "lbl_Gold"
        Me.lbl_Gold.Size = New System.Drawing.Size(24, 14)
        Me.lbl_Gold.TabIndex = 34
        Me.lbl_Gold.Text = "Go."
        'lbl_Silber
        Me.lbl_Silber.AutoSize = True
        Me.lbl_Silber.Location = New System.Drawing.Point(104, 40)
        Me.lbl_Silber.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Silber.Name = "lbl_Silber"
        Me.lbl_Silber.Size = New System.Drawing.Size(19, 14)
        Me.lbl_Silber.TabIndex = 33
        Me.lbl_Silber.Text = "Si."
        'lbl_Bronze
        Me.lbl_Bronze.AutoSize = True
        Me.lbl_Bronze.Location = New System.Drawing.Point(104, 22)
        Me.lbl_Bronze.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Bronze.Name = "lbl_Bronze"
        Me.lbl_Bronze.Size = New System.Drawing.Size(20, 14)
        Me.lbl_Bronze.TabIndex = 32
        Me.lbl_Bronze.Text = "Br."
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(245, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Leistung eingeben"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lst_Abnahmeorte_SL
        Me.lst_Abnahmeorte_SL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_Abnahmeorte_SL.FormattingEnabled = True
        Me.lst_Abnahmeorte_SL.ItemHeight = 16
        Me.lst_Abnahmeorte_SL.Location = New System.Drawing.Point(12, 626)
        Me.lst_Abnahmeorte_SL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lst_Abnahmeorte_SL.Name = "lst_Abnahmeorte_SL"
        Me.lst_Abnahmeorte_SL.Size = New System.Drawing.Size(143, 68)
        Me.lst_Abnahmeorte_SL.Sorted = True
        Me.lst_Abnahmeorte_SL.TabIndex = 136
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 469)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 16)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "Abnahmeort:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'lbl_Abnahmeort
        Me.lbl_Abnahmeort.BackColor = System.Drawing.Color.White
        Me.lbl_Abnahmeort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abnahmeort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort.Location = New System.Drawing.Point(11, 485)
        Me.lbl_Abnahmeort.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Abnahmeort.Name = "lbl_Abnahmeort"
        Me.lbl_Abnahmeort.Size = New System.Drawing.Size(144, 24)
        Me.lbl_Abnahmeort.TabIndex = 138
        Me.lbl_Abnahmeort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_Abnahmeort_wählen
        Me.lbl_Abnahmeort_wählen.AutoSize = True
        Me.lbl_Abnahmeort_wählen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort_wählen.Location = New System.Drawing.Point(11, 607)
        Me.lbl_Abnahmeort_wählen.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Abnahmeort_wählen.Name = "lbl_Abnahmeort_wählen"
        Me.lbl_Abnahmeort_wählen.Size = New System.Drawing.Size(143, 16)
        Me.lbl_Abnahmeort_wählen.TabIndex = 139
        Me.lbl_Abnahmeort_wählen.Text = "Abnahmeort wählen"
        Me.lbl_Abnahmeort_wählen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'DaGr_BJS
        Me.DaGr_BJS.AllowUserToAddRows = False
        Me.DaGr_BJS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_BJS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xBJSDS, Me.xxStartNr, Me.xBJSSparte, Me.xBJSGrp1, Me.xBJSGrp2, Me.xBJSAlter, Me.xBJSName, Me.xBJSUrkunde, Me.xBJSGesamtPkte, Me.xBJSWert, Me.xBJSPkte, Me.xxGruppe})
        Me.DaGr_BJS.Location = New System.Drawing.Point(436, 157)
        Me.DaGr_BJS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_BJS.Name = "DaGr_BJS"
        Me.DaGr_BJS.ReadOnly = True
        Me.DaGr_BJS.RowHeadersVisible = False
        Me.DaGr_BJS.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DaGr_BJS.Size = New System.Drawing.Size(702, 55)
        Me.DaGr_BJS.TabIndex = 140
        Me.DaGr_BJS.TabStop = False
        Me.DaGr_BJS.Visible = False
        'xBJSDS
        Me.xBJSDS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xBJSDS.DefaultCellStyle = DataGridViewCellStyle5
        Me.xBJSDS.HeaderText = "DS"
        Me.xBJSDS.MinimumWidth = 6
        Me.xBJSDS.Name = "xBJSDS"
        Me.xBJSDS.ReadOnly = True
        Me.xBJSDS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSDS.Width = 35
        'xxStartNr
        Me.xxStartNr.HeaderText = "Start Nr"
        Me.xxStartNr.MinimumWidth = 6
        Me.xxStartNr.Name = "xxStartNr"
        Me.xxStartNr.ReadOnly = True
        Me.xxStartNr.Width = 40
        'xBJSSparte
        Me.xBJSSparte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xBJSSparte.HeaderText = "Sparte"
        Me.xBJSSparte.MinimumWidth = 6
        Me.xBJSSparte.Name = "xBJSSparte"
        Me.xBJSSparte.ReadOnly = True
        Me.xBJSSparte.Width = 70
        'xBJSGrp1
        Me.xBJSGrp1.HeaderText = "Grp. 1"
        Me.xBJSGrp1.MinimumWidth = 6
        Me.xBJSGrp1.Name = "xBJSGrp1"
        Me.xBJSGrp1.ReadOnly = True
        Me.xBJSGrp1.Width = 65
        'xBJSGrp2
        Me.xBJSGrp2.HeaderText = "Grp. 2"
        Me.xBJSGrp2.MinimumWidth = 6
        Me.xBJSGrp2.Name = "xBJSGrp2"
        Me.xBJSGrp2.ReadOnly = True
        Me.xBJSGrp2.Width = 65
        'xBJSAlter
        Me.xBJSAlter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.xBJSAlter.DefaultCellStyle = DataGridViewCellStyle6
        Me.xBJSAlter.HeaderText = "Alter"
        Me.xBJSAlter.MinimumWidth = 6
        Me.xBJSAlter.Name = "xBJSAlter"
        Me.xBJSAlter.ReadOnly = True
        Me.xBJSAlter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSAlter.Width = 35
        'xBJSName
        Me.xBJSName.HeaderText = "Name"
        Me.xBJSName.MinimumWidth = 6
        Me.xBJSName.Name = "xBJSName"
        Me.xBJSName.ReadOnly = True
        Me.xBJSName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSName.Width = 130
        'xBJSUrkunde
        Me.xBJSUrkunde.HeaderText = "Urkunde"
        Me.xBJSUrkunde.MinimumWidth = 6
        Me.xBJSUrkunde.Name = "xBJSUrkunde"
        Me.xBJSUrkunde.ReadOnly = True
        Me.xBJSUrkunde.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSUrkunde.Width = 50
        'xBJSGesamtPkte
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.xBJSGesamtPkte.DefaultCellStyle = DataGridViewCellStyle7
        Me.xBJSGesamtPkte.HeaderText = "Gesamt Punkte"
        Me.xBJSGesamtPkte.MinimumWidth = 6
        Me.xBJSGesamtPkte.Name = "xBJSGesamtPkte"
        Me.xBJSGesamtPkte.ReadOnly = True
        Me.xBJSGesamtPkte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSGesamtPkte.Width = 60
        'xBJSWert
        Me.xBJSWert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xBJSWert.HeaderText = "Wert"
        Me.xBJSWert.MinimumWidth = 6
        Me.xBJSWert.Name = "xBJSWert"
        Me.xBJSWert.ReadOnly = True
        Me.xBJSWert.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSWert.Width = 70
        'xBJSPkte
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.xBJSPkte.DefaultCellStyle = DataGridViewCellStyle8
        Me.xBJSPkte.HeaderText = "Punkte"
        Me.xBJSPkte.MinimumWidth = 6
        Me.xBJSPkte.Name = "xBJSPkte"
        Me.xBJSPkte.ReadOnly = True
        Me.xBJSPkte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xBJSPkte.Width = 50
        'xxGruppe
        Me.xxGruppe.HeaderText = "Grp."
        Me.xxGruppe.MinimumWidth = 6
        Me.xxGruppe.Name = "xxGruppe"
        Me.xxGruppe.ReadOnly = True
        Me.xxGruppe.Width = 25
        'DaGr_BJS_Wertung
        Me.DaGr_BJS_Wertung.AllowUserToAddRows = False
        Me.DaGr_BJS_Wertung.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_BJS_Wertung.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DaGr_BJS_Wertung.ColumnHeadersHeight = 41
        Me.DaGr_BJS_Wertung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_BJS_Wertung.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxNr, Me.xxDisziplin, Me.xxWert, Me.xxPunkte, Me.xxGrp})
        Me.DaGr_BJS_Wertung.Location = New System.Drawing.Point(1088, 316)
        Me.DaGr_BJS_Wertung.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_BJS_Wertung.Name = "DaGr_BJS_Wertung"
        Me.DaGr_BJS_Wertung.ReadOnly = True
        Me.DaGr_BJS_Wertung.RowHeadersVisible = False
        Me.DaGr_BJS_Wertung.RowHeadersWidth = 51
        Me.DaGr_BJS_Wertung.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_BJS_Wertung.Size = New System.Drawing.Size(310, 335)
        Me.DaGr_BJS_Wertung.TabIndex = 141
        Me.DaGr_BJS_Wertung.TabStop = False
        Me.DaGr_BJS_Wertung.Visible = False
        'xxNr
        Me.xxNr.HeaderText = "Nr."
        Me.xxNr.MinimumWidth = 6
        Me.xxNr.Name = "xxNr"
        Me.xxNr.ReadOnly = True
        Me.xxNr.Width = 20
        'xxDisziplin
        Me.xxDisziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxDisziplin.HeaderText = "Disziplin"
        Me.xxDisziplin.MinimumWidth = 6
        Me.xxDisziplin.Name = "xxDisziplin"
        Me.xxDisziplin.ReadOnly = True
        Me.xxDisziplin.Width = 125
        'xxWert
        Me.xxWert.DataPropertyName = "Wertung"
        Me.xxWert.HeaderText = "Leistung"
        Me.xxWert.MinimumWidth = 6
        Me.xxWert.Name = "xxWert"
        Me.xxWert.ReadOnly = True
        Me.xxWert.Width = 80
        'xxPunkte
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.xxPunkte.DefaultCellStyle = DataGridViewCellStyle10
        Me.xxPunkte.HeaderText = "Punkte"
        Me.xxPunkte.MinimumWidth = 6
        Me.xxPunkte.Name = "xxPunkte"
        Me.xxPunkte.ReadOnly = True
        Me.xxPunkte.Width = 70
        'xxGrp
        Me.xxGrp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxGrp.HeaderText = "Grp"
        Me.xxGrp.MinimumWidth = 6
        Me.xxGrp.Name = "xxGrp"
        Me.xxGrp.ReadOnly = True
        Me.xxGrp.Width = 30
        'lbl_Abnahmeort_Schwimmen
        Me.lbl_Abnahmeort_Schwimmen.BackColor = System.Drawing.Color.White
        Me.lbl_Abnahmeort_Schwimmen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Abnahmeort_Schwimmen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Abnahmeort_Schwimmen.Location = New System.Drawing.Point(11, 556)
        Me.lbl_Abnahmeort_Schwimmen.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Abnahmeort_Schwimmen.Name = "lbl_Abnahmeort_Schwimmen"
        Me.lbl_Abnahmeort_Schwimmen.Size = New System.Drawing.Size(144, 24)
        Me.lbl_Abnahmeort_Schwimmen.TabIndex = 143
        Me.lbl_Abnahmeort_Schwimmen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 524)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 32)
        Me.Label6.TabIndex = 142
        Me.Label6.Text = "Abnahmeort" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Schwimmen:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 388)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 16)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "suchen DS Nr."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'tb_suchen
        Me.tb_suchen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_suchen.Location = New System.Drawing.Point(35, 407)
        Me.tb_suchen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tb_suchen.Name = "tb_suchen"
        Me.tb_suchen.Size = New System.Drawing.Size(59, 22)
        Me.tb_suchen.TabIndex = 145
        'lbl_Name
        Me.lbl_Name.BackColor = System.Drawing.Color.White
        Me.lbl_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Name.Location = New System.Drawing.Point(0, 432)
        Me.lbl_Name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(154, 19)
        Me.lbl_Name.TabIndex = 146
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lbl_Disziplin
        Me.lbl_Disziplin.AutoSize = True
        Me.lbl_Disziplin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Disziplin.Location = New System.Drawing.Point(149, 214)
        Me.lbl_Disziplin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Disziplin.Name = "lbl_Disziplin"
        Me.lbl_Disziplin.Size = New System.Drawing.Size(65, 16)
        Me.lbl_Disziplin.TabIndex = 147
        Me.lbl_Disziplin.Text = "gewählt:"
        Me.lbl_Disziplin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'btn_Drucken_Übersicht_SL
        Me.btn_Drucken_Übersicht_SL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Drucken_Übersicht_SL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucken_Übersicht_SL.Image = My.Resources.Resources.Drucker48
        Me.btn_Drucken_Übersicht_SL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Drucken_Übersicht_SL.Location = New System.Drawing.Point(12, 302)
        Me.btn_Drucken_Übersicht_SL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Drucken_Übersicht_SL.Name = "btn_Drucken_Übersicht_SL"
        Me.btn_Drucken_Übersicht_SL.Size = New System.Drawing.Size(132, 68)
        Me.btn_Drucken_Übersicht_SL.TabIndex = 148
        Me.btn_Drucken_Übersicht_SL.Text = "Übersicht" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Startlisten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.btn_Drucken_Übersicht_SL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Drucken_Übersicht_SL.UseVisualStyleBackColor = False
        'PrintPreviewDialog1
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        'rdb_Grp1
        Me.rdb_Grp1.AutoSize = True
        Me.rdb_Grp1.Checked = True
        Me.rdb_Grp1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Grp1.Location = New System.Drawing.Point(936, 17)
        Me.rdb_Grp1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Grp1.Name = "rdb_Grp1"
        Me.rdb_Grp1.Size = New System.Drawing.Size(75, 18)
        Me.rdb_Grp1.TabIndex = 149
        Me.rdb_Grp1.TabStop = True
        Me.rdb_Grp1.Text = "Gruppe 1"
        Me.rdb_Grp1.UseVisualStyleBackColor = True
        'rdb_Grp2
        Me.rdb_Grp2.AutoSize = True
        Me.rdb_Grp2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Grp2.Location = New System.Drawing.Point(936, 32)
        Me.rdb_Grp2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Grp2.Name = "rdb_Grp2"
        Me.rdb_Grp2.Size = New System.Drawing.Size(75, 18)
        Me.rdb_Grp2.TabIndex = 150
        Me.rdb_Grp2.Text = "Gruppe 2"
        Me.rdb_Grp2.UseVisualStyleBackColor = True
        'Label7
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(935, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 18)
        Me.Label7.TabIndex = 151
        Me.Label7.Text = "anzeigen"
        'lbl_Info_behindert
        Me.lbl_Info_behindert.BackColor = System.Drawing.Color.Coral
        Me.lbl_Info_behindert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_behindert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Info_behindert.Location = New System.Drawing.Point(346, 223)
        Me.lbl_Info_behindert.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Info_behindert.Name = "lbl_Info_behindert"
        Me.lbl_Info_behindert.Size = New System.Drawing.Size(74, 18)
        Me.lbl_Info_behindert.TabIndex = 152
        Me.lbl_Info_behindert.Text = "= behindert"
        'lbl_Gruppe
        Me.lbl_Gruppe.AutoSize = True
        Me.lbl_Gruppe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gruppe.Location = New System.Drawing.Point(185, 230)
        Me.lbl_Gruppe.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Gruppe.Name = "lbl_Gruppe"
        Me.lbl_Gruppe.Size = New System.Drawing.Size(29, 16)
        Me.lbl_Gruppe.TabIndex = 153
        Me.lbl_Gruppe.Text = "für:"
        Me.lbl_Gruppe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'frm_StartlistenEingabe
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1438, 741)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Gruppe)
        Me.Controls.Add(Me.lbl_Info_behindert)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.rdb_Grp2)
        Me.Controls.Add(Me.rdb_Grp1)
        Me.Controls.Add(Me.btn_Drucken_Übersicht_SL)
        Me.Controls.Add(Me.lbl_Disziplin)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.tb_suchen)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl_Info)
        Me.Controls.Add(Me.lbl_Abnahmeort_Schwimmen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DaGr_BJS_Wertung)
        Me.Controls.Add(Me.DaGr_BJS)
        Me.Controls.Add(Me.lbl_Abnahmeort_wählen)
        Me.Controls.Add(Me.lbl_Abnahmeort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lst_Abnahmeorte_SL)
        Me.Controls.Add(Me.grp_Eingabe)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btn_eineStartliste_löschen)
        Me.Controls.Add(Me.lbl_Püfer)
        Me.Controls.Add(Me.DaGr_Prüfer)
        Me.Controls.Add(Me.DaGr_Erwerber)
        Me.Controls.Add(Me.DaGr_Startlisten)
        Me.Controls.Add(Me.btn_alleStartlisten_löschen)
        Me.Controls.Add(Me.cmd_Hilfe)
        Me.Controls.Add(Me.btn_zurück)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(1, 1)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frm_StartlistenEingabe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " Startlisteneingabe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DaGr_Startlisten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Erwerber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Eingabe.ResumeLayout(False)
        Me.grp_Eingabe.PerformLayout()
        CType(Me.DaGr_BJS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_BJS_Wertung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
