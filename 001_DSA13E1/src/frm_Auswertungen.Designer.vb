Partial Class frm_Auswertungen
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Auswertungen))
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_Schließen = New System.Windows.Forms.Button()
        Me.DaGr_AKs = New System.Windows.Forms.DataGridView()
        Me.sparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSumme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ak22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_AKs = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_GesperrteDS = New System.Windows.Forms.Label()
        Me.ProgBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmd_Hilfe = New System.Windows.Forms.Button()
        Me.btn_Urkunden = New System.Windows.Forms.Button()
        Me.DaGr_Urkunden_DSA = New System.Windows.Forms.DataGridView()
        Me.urkSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UrkSumme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bronze = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Silber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.summeErw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bronzeerw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Silbererw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.golderw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leer1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SummeJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BronzeJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SilberJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoldJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_Vereine = New System.Windows.Forms.DataGridView()
        Me.Ver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Drucken = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.lbl_Moment = New System.Windows.Forms.Label()
        Me.btn_Aks_mitUrkunden = New System.Windows.Forms.Button()
        Me.btn_Grafik = New System.Windows.Forms.Button()
        Me.rdb_Sparte = New System.Windows.Forms.RadioButton()
        Me.rdb_Gruppe1 = New System.Windows.Forms.RadioButton()
        Me.DaGr_Mannschaftwertung = New System.Windows.Forms.DataGridView()
        Me.xAnzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xgesamtpunkte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSparte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xTeilnehmer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xUrkunden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Mannschaftswertung = New System.Windows.Forms.Button()
        Me.Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.rdb_Gruppe2 = New System.Windows.Forms.RadioButton()
        Me.btn_SL_Wettkampf_Matrix = New System.Windows.Forms.Button()
        Me.DaGr_SL_Matrix = New System.Windows.Forms.DataGridView()
        Me.xGruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxSumme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Prüfer = New System.Windows.Forms.Button()
        Me.DaGr_Prüfer = New System.Windows.Forms.DataGridView()
        Me.xPrüfer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKürzel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSummePrüfer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xAusdauer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKraft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSchnelligkeit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKoordination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Sportivation = New System.Windows.Forms.Label()
        Me.lbl_Sportivation_Riegenverteilung = New System.Windows.Forms.Label()
        Me.btn_Disziplinenverteilung = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdb_Riegen = New System.Windows.Forms.RadioButton()
        Me.btn_Disziplinen_speichern = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DaGr_Urkunden_MK = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chk_Urkunden_bicolor = New System.Windows.Forms.CheckBox()
        Me.DaGr_Urkunden_DSA_bicolor = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DaGr_AKs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Urkunden_DSA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Vereine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Mannschaftwertung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_SL_Matrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Urkunden_MK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Urkunden_DSA_bicolor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Schließen
        '
        Me.btn_Schließen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Schließen.Image = My.Resources.Resources.X_48x48
        Me.btn_Schließen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Schließen.Location = New System.Drawing.Point(1, 12)
        Me.btn_Schließen.Name = "btn_Schließen"
        Me.btn_Schließen.Size = New System.Drawing.Size(61, 60)
        Me.btn_Schließen.TabIndex = 3
        Me.btn_Schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Schließen.UseVisualStyleBackColor = False
        '
        'DaGr_AKs
        '
        Me.DaGr_AKs.AllowUserToAddRows = False
        Me.DaGr_AKs.AllowUserToDeleteRows = False
        Me.DaGr_AKs.AllowUserToResizeRows = False
        Me.DaGr_AKs.CausesValidation = False
        Me.DaGr_AKs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_AKs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sparte, Me.xSumme, Me.ak1, Me.ak2, Me.ak3, Me.ak4, Me.ak5, Me.ak6, Me.ak7, Me.ak8, Me.ak9, Me.ak10, Me.ak11, Me.ak12, Me.ak13, Me.ak14, Me.ak15, Me.ak16, Me.ak17, Me.ak18, Me.ak19, Me.ak20, Me.ak21, Me.ak22})
        Me.DaGr_AKs.Location = New System.Drawing.Point(14, 111)
        Me.DaGr_AKs.MultiSelect = False
        Me.DaGr_AKs.Name = "DaGr_AKs"
        Me.DaGr_AKs.ReadOnly = True
        Me.DaGr_AKs.RowHeadersVisible = False
        Me.DaGr_AKs.RowHeadersWidth = 51
        Me.DaGr_AKs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_AKs.Size = New System.Drawing.Size(104, 96)
        Me.DaGr_AKs.TabIndex = 44
        Me.DaGr_AKs.TabStop = False
        Me.DaGr_AKs.Visible = False
        '
        'sparte
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.sparte.DefaultCellStyle = DataGridViewCellStyle1
        Me.sparte.HeaderText = "Sparte"
        Me.sparte.MinimumWidth = 6
        Me.sparte.Name = "sparte"
        Me.sparte.ReadOnly = True
        Me.sparte.Width = 150
        '
        'xSumme
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xSumme.DefaultCellStyle = DataGridViewCellStyle2
        Me.xSumme.HeaderText = "Summe"
        Me.xSumme.MinimumWidth = 6
        Me.xSumme.Name = "xSumme"
        Me.xSumme.ReadOnly = True
        Me.xSumme.Width = 60
        '
        'ak1
        '
        Me.ak1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak1.DefaultCellStyle = DataGridViewCellStyle3
        Me.ak1.HeaderText = "6-7"
        Me.ak1.MaxInputLength = 4
        Me.ak1.MinimumWidth = 6
        Me.ak1.Name = "ak1"
        Me.ak1.ReadOnly = True
        Me.ak1.Width = 45
        '
        'ak2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak2.DefaultCellStyle = DataGridViewCellStyle4
        Me.ak2.HeaderText = "8-9"
        Me.ak2.MinimumWidth = 6
        Me.ak2.Name = "ak2"
        Me.ak2.ReadOnly = True
        Me.ak2.Width = 45
        '
        'ak3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak3.DefaultCellStyle = DataGridViewCellStyle5
        Me.ak3.HeaderText = "10-11"
        Me.ak3.MinimumWidth = 6
        Me.ak3.Name = "ak3"
        Me.ak3.ReadOnly = True
        Me.ak3.Width = 45
        '
        'ak4
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak4.DefaultCellStyle = DataGridViewCellStyle6
        Me.ak4.HeaderText = "12-13"
        Me.ak4.MinimumWidth = 6
        Me.ak4.Name = "ak4"
        Me.ak4.ReadOnly = True
        Me.ak4.Width = 45
        '
        'ak5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak5.DefaultCellStyle = DataGridViewCellStyle7
        Me.ak5.HeaderText = "14-15"
        Me.ak5.MinimumWidth = 6
        Me.ak5.Name = "ak5"
        Me.ak5.ReadOnly = True
        Me.ak5.Width = 45
        '
        'ak6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak6.DefaultCellStyle = DataGridViewCellStyle8
        Me.ak6.HeaderText = "16-17"
        Me.ak6.MinimumWidth = 6
        Me.ak6.Name = "ak6"
        Me.ak6.ReadOnly = True
        Me.ak6.Width = 45
        '
        'ak7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak7.DefaultCellStyle = DataGridViewCellStyle9
        Me.ak7.HeaderText = "18-19"
        Me.ak7.MinimumWidth = 6
        Me.ak7.Name = "ak7"
        Me.ak7.ReadOnly = True
        Me.ak7.Width = 45
        '
        'ak8
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak8.DefaultCellStyle = DataGridViewCellStyle10
        Me.ak8.HeaderText = "20-24"
        Me.ak8.MinimumWidth = 6
        Me.ak8.Name = "ak8"
        Me.ak8.ReadOnly = True
        Me.ak8.Width = 45
        '
        'ak9
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak9.DefaultCellStyle = DataGridViewCellStyle11
        Me.ak9.HeaderText = "25-29"
        Me.ak9.MinimumWidth = 6
        Me.ak9.Name = "ak9"
        Me.ak9.ReadOnly = True
        Me.ak9.Width = 45
        '
        'ak10
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak10.DefaultCellStyle = DataGridViewCellStyle12
        Me.ak10.HeaderText = "30-34"
        Me.ak10.MinimumWidth = 6
        Me.ak10.Name = "ak10"
        Me.ak10.ReadOnly = True
        Me.ak10.Width = 45
        '
        'ak11
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak11.DefaultCellStyle = DataGridViewCellStyle13
        Me.ak11.HeaderText = "35-39"
        Me.ak11.MinimumWidth = 6
        Me.ak11.Name = "ak11"
        Me.ak11.ReadOnly = True
        Me.ak11.Width = 45
        '
        'ak12
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak12.DefaultCellStyle = DataGridViewCellStyle14
        Me.ak12.HeaderText = "40-44"
        Me.ak12.MinimumWidth = 6
        Me.ak12.Name = "ak12"
        Me.ak12.ReadOnly = True
        Me.ak12.Width = 45
        '
        'ak13
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak13.DefaultCellStyle = DataGridViewCellStyle15
        Me.ak13.HeaderText = "45-49"
        Me.ak13.MinimumWidth = 6
        Me.ak13.Name = "ak13"
        Me.ak13.ReadOnly = True
        Me.ak13.Width = 45
        '
        'ak14
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak14.DefaultCellStyle = DataGridViewCellStyle16
        Me.ak14.HeaderText = "50-54"
        Me.ak14.MinimumWidth = 6
        Me.ak14.Name = "ak14"
        Me.ak14.ReadOnly = True
        Me.ak14.Width = 45
        '
        'ak15
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak15.DefaultCellStyle = DataGridViewCellStyle17
        Me.ak15.HeaderText = "55-59"
        Me.ak15.MinimumWidth = 6
        Me.ak15.Name = "ak15"
        Me.ak15.ReadOnly = True
        Me.ak15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ak15.Width = 45
        '
        'ak16
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak16.DefaultCellStyle = DataGridViewCellStyle18
        Me.ak16.HeaderText = "60-64"
        Me.ak16.MinimumWidth = 6
        Me.ak16.Name = "ak16"
        Me.ak16.ReadOnly = True
        Me.ak16.Width = 45
        '
        'ak17
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak17.DefaultCellStyle = DataGridViewCellStyle19
        Me.ak17.HeaderText = "65-69"
        Me.ak17.MinimumWidth = 6
        Me.ak17.Name = "ak17"
        Me.ak17.ReadOnly = True
        Me.ak17.Width = 45
        '
        'ak18
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak18.DefaultCellStyle = DataGridViewCellStyle20
        Me.ak18.HeaderText = "70-74"
        Me.ak18.MinimumWidth = 6
        Me.ak18.Name = "ak18"
        Me.ak18.ReadOnly = True
        Me.ak18.Width = 45
        '
        'ak19
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak19.DefaultCellStyle = DataGridViewCellStyle21
        Me.ak19.HeaderText = "75-79"
        Me.ak19.MinimumWidth = 6
        Me.ak19.Name = "ak19"
        Me.ak19.ReadOnly = True
        Me.ak19.Width = 45
        '
        'ak20
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak20.DefaultCellStyle = DataGridViewCellStyle22
        Me.ak20.HeaderText = "80-84"
        Me.ak20.MinimumWidth = 6
        Me.ak20.Name = "ak20"
        Me.ak20.ReadOnly = True
        Me.ak20.Width = 45
        '
        'ak21
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak21.DefaultCellStyle = DataGridViewCellStyle23
        Me.ak21.HeaderText = "85-89"
        Me.ak21.MinimumWidth = 6
        Me.ak21.Name = "ak21"
        Me.ak21.ReadOnly = True
        Me.ak21.Width = 45
        '
        'ak22
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ak22.DefaultCellStyle = DataGridViewCellStyle24
        Me.ak22.HeaderText = "90-"
        Me.ak22.MinimumWidth = 6
        Me.ak22.Name = "ak22"
        Me.ak22.ReadOnly = True
        Me.ak22.Width = 45
        '
        'btn_AKs
        '
        Me.btn_AKs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_AKs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_AKs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AKs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AKs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_AKs.Location = New System.Drawing.Point(198, 11)
        Me.btn_AKs.Name = "btn_AKs"
        Me.btn_AKs.Size = New System.Drawing.Size(121, 27)
        Me.btn_AKs.TabIndex = 45
        Me.btn_AKs.Text = "AK Verteilung"
        Me.btn_AKs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_AKs.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1160, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 32)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "gesperrte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datensätze"
        '
        'lbl_GesperrteDS
        '
        Me.lbl_GesperrteDS.BackColor = System.Drawing.Color.White
        Me.lbl_GesperrteDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_GesperrteDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GesperrteDS.Location = New System.Drawing.Point(1176, 44)
        Me.lbl_GesperrteDS.Name = "lbl_GesperrteDS"
        Me.lbl_GesperrteDS.Size = New System.Drawing.Size(48, 24)
        Me.lbl_GesperrteDS.TabIndex = 71
        Me.lbl_GesperrteDS.Text = "0000"
        Me.lbl_GesperrteDS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgBar1
        '
        Me.ProgBar1.Location = New System.Drawing.Point(14, 89)
        Me.ProgBar1.Name = "ProgBar1"
        Me.ProgBar1.Size = New System.Drawing.Size(1227, 9)
        Me.ProgBar1.TabIndex = 128
        Me.ProgBar1.Visible = False
        '
        'cmd_Hilfe
        '
        Me.cmd_Hilfe.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_Hilfe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_Hilfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Hilfe.Image = My.Resources.Resources.Info48
        Me.cmd_Hilfe.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Hilfe.Location = New System.Drawing.Point(1102, 5)
        Me.cmd_Hilfe.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmd_Hilfe.Name = "cmd_Hilfe"
        Me.cmd_Hilfe.Size = New System.Drawing.Size(54, 60)
        Me.cmd_Hilfe.TabIndex = 129
        Me.cmd_Hilfe.Text = "Hilfe"
        Me.cmd_Hilfe.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Hilfe.UseVisualStyleBackColor = False
        '
        'btn_Urkunden
        '
        Me.btn_Urkunden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Urkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Urkunden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Urkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Urkunden.Image = My.Resources.Resources.Urkunde32
        Me.btn_Urkunden.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Urkunden.Location = New System.Drawing.Point(426, 6)
        Me.btn_Urkunden.Name = "btn_Urkunden"
        Me.btn_Urkunden.Size = New System.Drawing.Size(138, 56)
        Me.btn_Urkunden.TabIndex = 130
        Me.btn_Urkunden.Text = "Urkunden"
        Me.btn_Urkunden.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Urkunden.UseVisualStyleBackColor = False
        '
        'DaGr_Urkunden_DSA
        '
        Me.DaGr_Urkunden_DSA.AllowUserToAddRows = False
        Me.DaGr_Urkunden_DSA.AllowUserToDeleteRows = False
        Me.DaGr_Urkunden_DSA.AllowUserToResizeRows = False
        Me.DaGr_Urkunden_DSA.CausesValidation = False
        Me.DaGr_Urkunden_DSA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Urkunden_DSA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.urkSparte, Me.UrkSumme, Me.Bronze, Me.Silber, Me.Gold, Me.leer, Me.summeErw, Me.Bronzeerw, Me.Silbererw, Me.golderw, Me.leer1, Me.SummeJ, Me.BronzeJ, Me.SilberJ, Me.GoldJ})
        Me.DaGr_Urkunden_DSA.Location = New System.Drawing.Point(541, 124)
        Me.DaGr_Urkunden_DSA.MultiSelect = False
        Me.DaGr_Urkunden_DSA.Name = "DaGr_Urkunden_DSA"
        Me.DaGr_Urkunden_DSA.ReadOnly = True
        Me.DaGr_Urkunden_DSA.RowHeadersVisible = False
        Me.DaGr_Urkunden_DSA.RowHeadersWidth = 51
        Me.DaGr_Urkunden_DSA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Urkunden_DSA.Size = New System.Drawing.Size(127, 96)
        Me.DaGr_Urkunden_DSA.TabIndex = 131
        Me.DaGr_Urkunden_DSA.TabStop = False
        Me.DaGr_Urkunden_DSA.Visible = False
        '
        'urkSparte
        '
        Me.urkSparte.HeaderText = "Sparte"
        Me.urkSparte.MinimumWidth = 6
        Me.urkSparte.Name = "urkSparte"
        Me.urkSparte.ReadOnly = True
        Me.urkSparte.Width = 150
        '
        'UrkSumme
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UrkSumme.DefaultCellStyle = DataGridViewCellStyle25
        Me.UrkSumme.HeaderText = "Summe"
        Me.UrkSumme.MinimumWidth = 6
        Me.UrkSumme.Name = "UrkSumme"
        Me.UrkSumme.ReadOnly = True
        Me.UrkSumme.Width = 60
        '
        'Bronze
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Bronze.DefaultCellStyle = DataGridViewCellStyle26
        Me.Bronze.HeaderText = "Bronze"
        Me.Bronze.MinimumWidth = 6
        Me.Bronze.Name = "Bronze"
        Me.Bronze.ReadOnly = True
        Me.Bronze.Width = 60
        '
        'Silber
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Silber.DefaultCellStyle = DataGridViewCellStyle27
        Me.Silber.HeaderText = "Silber"
        Me.Silber.MinimumWidth = 6
        Me.Silber.Name = "Silber"
        Me.Silber.ReadOnly = True
        Me.Silber.Width = 60
        '
        'Gold
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gold.DefaultCellStyle = DataGridViewCellStyle28
        Me.Gold.HeaderText = "Gold"
        Me.Gold.MinimumWidth = 6
        Me.Gold.Name = "Gold"
        Me.Gold.ReadOnly = True
        Me.Gold.Width = 60
        '
        'leer
        '
        Me.leer.HeaderText = ""
        Me.leer.MinimumWidth = 6
        Me.leer.Name = "leer"
        Me.leer.ReadOnly = True
        Me.leer.Width = 15
        '
        'summeErw
        '
        Me.summeErw.HeaderText = "Summe Erw."
        Me.summeErw.MinimumWidth = 6
        Me.summeErw.Name = "summeErw"
        Me.summeErw.ReadOnly = True
        Me.summeErw.Width = 60
        '
        'Bronzeerw
        '
        Me.Bronzeerw.HeaderText = "Bronze Erw."
        Me.Bronzeerw.MinimumWidth = 6
        Me.Bronzeerw.Name = "Bronzeerw"
        Me.Bronzeerw.ReadOnly = True
        Me.Bronzeerw.Width = 60
        '
        'Silbererw
        '
        Me.Silbererw.HeaderText = "Silber Erw."
        Me.Silbererw.MinimumWidth = 6
        Me.Silbererw.Name = "Silbererw"
        Me.Silbererw.ReadOnly = True
        Me.Silbererw.Width = 60
        '
        'golderw
        '
        Me.golderw.HeaderText = "Gold Erw."
        Me.golderw.MinimumWidth = 6
        Me.golderw.Name = "golderw"
        Me.golderw.ReadOnly = True
        Me.golderw.Width = 60
        '
        'leer1
        '
        Me.leer1.HeaderText = ""
        Me.leer1.MinimumWidth = 6
        Me.leer1.Name = "leer1"
        Me.leer1.ReadOnly = True
        Me.leer1.Width = 15
        '
        'SummeJ
        '
        Me.SummeJ.HeaderText = "Summe Jug."
        Me.SummeJ.MinimumWidth = 6
        Me.SummeJ.Name = "SummeJ"
        Me.SummeJ.ReadOnly = True
        Me.SummeJ.Width = 60
        '
        'BronzeJ
        '
        Me.BronzeJ.HeaderText = "Bronze Jug."
        Me.BronzeJ.MinimumWidth = 6
        Me.BronzeJ.Name = "BronzeJ"
        Me.BronzeJ.ReadOnly = True
        Me.BronzeJ.Width = 60
        '
        'SilberJ
        '
        Me.SilberJ.HeaderText = "Silber Jug."
        Me.SilberJ.MinimumWidth = 6
        Me.SilberJ.Name = "SilberJ"
        Me.SilberJ.ReadOnly = True
        Me.SilberJ.Width = 60
        '
        'GoldJ
        '
        Me.GoldJ.HeaderText = "Gold Jug."
        Me.GoldJ.MinimumWidth = 6
        Me.GoldJ.Name = "GoldJ"
        Me.GoldJ.ReadOnly = True
        Me.GoldJ.Width = 60
        '
        'DaGr_Vereine
        '
        Me.DaGr_Vereine.AllowUserToAddRows = False
        Me.DaGr_Vereine.AllowUserToDeleteRows = False
        Me.DaGr_Vereine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Vereine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ver})
        Me.DaGr_Vereine.Location = New System.Drawing.Point(903, 111)
        Me.DaGr_Vereine.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Vereine.Name = "DaGr_Vereine"
        Me.DaGr_Vereine.ReadOnly = True
        Me.DaGr_Vereine.RowHeadersVisible = False
        Me.DaGr_Vereine.RowHeadersWidth = 51
        Me.DaGr_Vereine.Size = New System.Drawing.Size(231, 372)
        Me.DaGr_Vereine.TabIndex = 133
        Me.DaGr_Vereine.Visible = False
        '
        'Ver
        '
        Me.Ver.HeaderText = "vereine"
        Me.Ver.MinimumWidth = 6
        Me.Ver.Name = "Ver"
        Me.Ver.ReadOnly = True
        Me.Ver.Width = 125
        '
        'btn_Drucken
        '
        Me.btn_Drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Drucken.Enabled = False
        Me.btn_Drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Drucken.Image = CType(resources.GetObject("btn_Drucken.Image"), System.Drawing.Image)
        Me.btn_Drucken.Location = New System.Drawing.Point(922, 8)
        Me.btn_Drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Drucken.Name = "btn_Drucken"
        Me.btn_Drucken.Size = New System.Drawing.Size(79, 57)
        Me.btn_Drucken.TabIndex = 134
        Me.btn_Drucken.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'lbl_Moment
        '
        Me.lbl_Moment.AutoSize = True
        Me.lbl_Moment.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moment.Location = New System.Drawing.Point(250, 268)
        Me.lbl_Moment.Name = "lbl_Moment"
        Me.lbl_Moment.Size = New System.Drawing.Size(314, 32)
        Me.lbl_Moment.TabIndex = 132
        Me.lbl_Moment.Text = "Moment bitte ..............."
        Me.lbl_Moment.Visible = False
        '
        'btn_Aks_mitUrkunden
        '
        Me.btn_Aks_mitUrkunden.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Aks_mitUrkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Aks_mitUrkunden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Aks_mitUrkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Aks_mitUrkunden.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Aks_mitUrkunden.Location = New System.Drawing.Point(198, 41)
        Me.btn_Aks_mitUrkunden.Name = "btn_Aks_mitUrkunden"
        Me.btn_Aks_mitUrkunden.Size = New System.Drawing.Size(208, 26)
        Me.btn_Aks_mitUrkunden.TabIndex = 135
        Me.btn_Aks_mitUrkunden.Text = "AK Verteilung mit Urkunden"
        Me.btn_Aks_mitUrkunden.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Aks_mitUrkunden.UseVisualStyleBackColor = False
        '
        'btn_Grafik
        '
        Me.btn_Grafik.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Grafik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Grafik.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Grafik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Grafik.Image = My.Resources.Resources.GRAPH07
        Me.btn_Grafik.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Grafik.Location = New System.Drawing.Point(1005, 8)
        Me.btn_Grafik.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Grafik.Name = "btn_Grafik"
        Me.btn_Grafik.Size = New System.Drawing.Size(99, 57)
        Me.btn_Grafik.TabIndex = 136
        Me.btn_Grafik.Text = "Grafik"
        Me.btn_Grafik.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Grafik.UseVisualStyleBackColor = False
        '
        'rdb_Sparte
        '
        Me.rdb_Sparte.AutoSize = True
        Me.rdb_Sparte.Checked = True
        Me.rdb_Sparte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Sparte.Location = New System.Drawing.Point(67, 5)
        Me.rdb_Sparte.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Sparte.Name = "rdb_Sparte"
        Me.rdb_Sparte.Size = New System.Drawing.Size(130, 19)
        Me.rdb_Sparte.TabIndex = 137
        Me.rdb_Sparte.TabStop = True
        Me.rdb_Sparte.Text = "Sparten/Klassen"
        Me.rdb_Sparte.UseVisualStyleBackColor = True
        '
        'rdb_Gruppe1
        '
        Me.rdb_Gruppe1.AutoSize = True
        Me.rdb_Gruppe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Gruppe1.Location = New System.Drawing.Point(66, 23)
        Me.rdb_Gruppe1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Gruppe1.Name = "rdb_Gruppe1"
        Me.rdb_Gruppe1.Size = New System.Drawing.Size(84, 19)
        Me.rdb_Gruppe1.TabIndex = 138
        Me.rdb_Gruppe1.Text = "Gruppe 1"
        Me.rdb_Gruppe1.UseVisualStyleBackColor = True
        '
        'DaGr_Mannschaftwertung
        '
        Me.DaGr_Mannschaftwertung.AllowUserToAddRows = False
        Me.DaGr_Mannschaftwertung.AllowUserToDeleteRows = False
        Me.DaGr_Mannschaftwertung.ColumnHeadersHeight = 21
        Me.DaGr_Mannschaftwertung.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Mannschaftwertung.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xAnzahl, Me.xgesamtpunkte, Me.xSparte, Me.xTeilnehmer, Me.xUrkunden})
        Me.DaGr_Mannschaftwertung.Location = New System.Drawing.Point(14, 321)
        Me.DaGr_Mannschaftwertung.Name = "DaGr_Mannschaftwertung"
        Me.DaGr_Mannschaftwertung.ReadOnly = True
        Me.DaGr_Mannschaftwertung.RowHeadersVisible = False
        Me.DaGr_Mannschaftwertung.RowHeadersWidth = 51
        Me.DaGr_Mannschaftwertung.Size = New System.Drawing.Size(759, 141)
        Me.DaGr_Mannschaftwertung.TabIndex = 140
        Me.DaGr_Mannschaftwertung.TabStop = False
        Me.DaGr_Mannschaftwertung.Visible = False
        '
        'xAnzahl
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N4"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.xAnzahl.DefaultCellStyle = DataGridViewCellStyle29
        Me.xAnzahl.HeaderText = "Wertung"
        Me.xAnzahl.MinimumWidth = 6
        Me.xAnzahl.Name = "xAnzahl"
        Me.xAnzahl.ReadOnly = True
        Me.xAnzahl.Width = 60
        '
        'xgesamtpunkte
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N0"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.xgesamtpunkte.DefaultCellStyle = DataGridViewCellStyle30
        Me.xgesamtpunkte.HeaderText = "Gesamtpunkte"
        Me.xgesamtpunkte.MinimumWidth = 6
        Me.xgesamtpunkte.Name = "xgesamtpunkte"
        Me.xgesamtpunkte.ReadOnly = True
        Me.xgesamtpunkte.Width = 125
        '
        'xSparte
        '
        Me.xSparte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xSparte.DefaultCellStyle = DataGridViewCellStyle31
        Me.xSparte.HeaderText = "Sparte/Gruppen"
        Me.xSparte.MaxInputLength = 15
        Me.xSparte.MinimumWidth = 6
        Me.xSparte.Name = "xSparte"
        Me.xSparte.ReadOnly = True
        Me.xSparte.Width = 119
        '
        'xTeilnehmer
        '
        Me.xTeilnehmer.HeaderText = "alle Teilnehmer"
        Me.xTeilnehmer.MinimumWidth = 6
        Me.xTeilnehmer.Name = "xTeilnehmer"
        Me.xTeilnehmer.ReadOnly = True
        Me.xTeilnehmer.Width = 125
        '
        'xUrkunden
        '
        Me.xUrkunden.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.xUrkunden.HeaderText = "Teilnehmer mit Urkunden"
        Me.xUrkunden.MinimumWidth = 6
        Me.xUrkunden.Name = "xUrkunden"
        Me.xUrkunden.ReadOnly = True
        Me.xUrkunden.Width = 171
        '
        'btn_Mannschaftswertung
        '
        Me.btn_Mannschaftswertung.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Mannschaftswertung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Mannschaftswertung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mannschaftswertung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mannschaftswertung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Mannschaftswertung.Location = New System.Drawing.Point(626, 56)
        Me.btn_Mannschaftswertung.Name = "btn_Mannschaftswertung"
        Me.btn_Mannschaftswertung.Size = New System.Drawing.Size(159, 27)
        Me.btn_Mannschaftswertung.TabIndex = 142
        Me.btn_Mannschaftswertung.Text = "Mannschaftswertung"
        Me.btn_Mannschaftswertung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Mannschaftswertung.UseVisualStyleBackColor = False
        '
        'Chart
        '
        Me.Chart.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea2.Name = "ChartArea1"
        Me.Chart.ChartAreas.Add(ChartArea2)
        Legend2.Name = "Legend1"
        Me.Chart.Legends.Add(Legend2)
        Me.Chart.Location = New System.Drawing.Point(1033, 199)
        Me.Chart.Name = "Chart"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart.Series.Add(Series2)
        Me.Chart.Size = New System.Drawing.Size(283, 175)
        Me.Chart.TabIndex = 143
        Me.Chart.Text = "Chart1"
        Me.Chart.Visible = False
        '
        'rdb_Gruppe2
        '
        Me.rdb_Gruppe2.AutoSize = True
        Me.rdb_Gruppe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Gruppe2.Location = New System.Drawing.Point(66, 43)
        Me.rdb_Gruppe2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Gruppe2.Name = "rdb_Gruppe2"
        Me.rdb_Gruppe2.Size = New System.Drawing.Size(84, 19)
        Me.rdb_Gruppe2.TabIndex = 144
        Me.rdb_Gruppe2.Text = "Gruppe 2"
        Me.rdb_Gruppe2.UseVisualStyleBackColor = True
        '
        'btn_SL_Wettkampf_Matrix
        '
        Me.btn_SL_Wettkampf_Matrix.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_SL_Wettkampf_Matrix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_SL_Wettkampf_Matrix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SL_Wettkampf_Matrix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SL_Wettkampf_Matrix.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SL_Wettkampf_Matrix.Location = New System.Drawing.Point(788, 55)
        Me.btn_SL_Wettkampf_Matrix.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_SL_Wettkampf_Matrix.Name = "btn_SL_Wettkampf_Matrix"
        Me.btn_SL_Wettkampf_Matrix.Size = New System.Drawing.Size(131, 28)
        Me.btn_SL_Wettkampf_Matrix.TabIndex = 145
        Me.btn_SL_Wettkampf_Matrix.TabStop = False
        Me.btn_SL_Wettkampf_Matrix.Text = "Startlisten"
        Me.btn_SL_Wettkampf_Matrix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_SL_Wettkampf_Matrix.UseVisualStyleBackColor = False
        '
        'DaGr_SL_Matrix
        '
        Me.DaGr_SL_Matrix.AllowUserToAddRows = False
        Me.DaGr_SL_Matrix.AllowUserToDeleteRows = False
        Me.DaGr_SL_Matrix.AllowUserToResizeRows = False
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_SL_Matrix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.DaGr_SL_Matrix.CausesValidation = False
        Me.DaGr_SL_Matrix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_SL_Matrix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xGruppe, Me.xxSumme})
        Me.DaGr_SL_Matrix.Location = New System.Drawing.Point(136, 124)
        Me.DaGr_SL_Matrix.MultiSelect = False
        Me.DaGr_SL_Matrix.Name = "DaGr_SL_Matrix"
        Me.DaGr_SL_Matrix.ReadOnly = True
        Me.DaGr_SL_Matrix.RowHeadersVisible = False
        Me.DaGr_SL_Matrix.RowHeadersWidth = 51
        Me.DaGr_SL_Matrix.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_SL_Matrix.Size = New System.Drawing.Size(183, 54)
        Me.DaGr_SL_Matrix.TabIndex = 146
        Me.DaGr_SL_Matrix.TabStop = False
        Me.DaGr_SL_Matrix.Visible = False
        '
        'xGruppe
        '
        Me.xGruppe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xGruppe.DefaultCellStyle = DataGridViewCellStyle33
        Me.xGruppe.HeaderText = "-"
        Me.xGruppe.MinimumWidth = 6
        Me.xGruppe.Name = "xGruppe"
        Me.xGruppe.ReadOnly = True
        Me.xGruppe.Width = 50
        '
        'xxSumme
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xxSumme.DefaultCellStyle = DataGridViewCellStyle34
        Me.xxSumme.HeaderText = "Anzahl"
        Me.xxSumme.MinimumWidth = 6
        Me.xxSumme.Name = "xxSumme"
        Me.xxSumme.ReadOnly = True
        Me.xxSumme.Width = 50
        '
        'btn_Prüfer
        '
        Me.btn_Prüfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Prüfer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Prüfer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Prüfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Prüfer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Prüfer.Location = New System.Drawing.Point(611, 22)
        Me.btn_Prüfer.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Prüfer.Name = "btn_Prüfer"
        Me.btn_Prüfer.Size = New System.Drawing.Size(116, 27)
        Me.btn_Prüfer.TabIndex = 148
        Me.btn_Prüfer.TabStop = False
        Me.btn_Prüfer.Text = "Prüfer Abnahmen"
        Me.btn_Prüfer.UseVisualStyleBackColor = False
        '
        'DaGr_Prüfer
        '
        Me.DaGr_Prüfer.AllowUserToAddRows = False
        Me.DaGr_Prüfer.AllowUserToDeleteRows = False
        Me.DaGr_Prüfer.AllowUserToResizeRows = False
        Me.DaGr_Prüfer.CausesValidation = False
        Me.DaGr_Prüfer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Prüfer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xPrüfer, Me.xKürzel, Me.xSummePrüfer, Me.xAusdauer, Me.xKraft, Me.xSchnelligkeit, Me.xKoordination})
        Me.DaGr_Prüfer.Location = New System.Drawing.Point(345, 124)
        Me.DaGr_Prüfer.MultiSelect = False
        Me.DaGr_Prüfer.Name = "DaGr_Prüfer"
        Me.DaGr_Prüfer.ReadOnly = True
        Me.DaGr_Prüfer.RowHeadersVisible = False
        Me.DaGr_Prüfer.RowHeadersWidth = 51
        Me.DaGr_Prüfer.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Prüfer.Size = New System.Drawing.Size(173, 96)
        Me.DaGr_Prüfer.TabIndex = 149
        Me.DaGr_Prüfer.TabStop = False
        Me.DaGr_Prüfer.Visible = False
        '
        'xPrüfer
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xPrüfer.DefaultCellStyle = DataGridViewCellStyle35
        Me.xPrüfer.HeaderText = "Prüfer"
        Me.xPrüfer.MinimumWidth = 6
        Me.xPrüfer.Name = "xPrüfer"
        Me.xPrüfer.ReadOnly = True
        Me.xPrüfer.Width = 150
        '
        'xKürzel
        '
        Me.xKürzel.HeaderText = "Kürzel"
        Me.xKürzel.MinimumWidth = 6
        Me.xKürzel.Name = "xKürzel"
        Me.xKürzel.ReadOnly = True
        Me.xKürzel.Width = 40
        '
        'xSummePrüfer
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xSummePrüfer.DefaultCellStyle = DataGridViewCellStyle36
        Me.xSummePrüfer.HeaderText = "Summe"
        Me.xSummePrüfer.MinimumWidth = 6
        Me.xSummePrüfer.Name = "xSummePrüfer"
        Me.xSummePrüfer.ReadOnly = True
        Me.xSummePrüfer.Width = 60
        '
        'xAusdauer
        '
        Me.xAusdauer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xAusdauer.DefaultCellStyle = DataGridViewCellStyle37
        Me.xAusdauer.HeaderText = "Ausdauer"
        Me.xAusdauer.MaxInputLength = 4
        Me.xAusdauer.MinimumWidth = 6
        Me.xAusdauer.Name = "xAusdauer"
        Me.xAusdauer.ReadOnly = True
        Me.xAusdauer.Width = 85
        '
        'xKraft
        '
        Me.xKraft.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xKraft.DefaultCellStyle = DataGridViewCellStyle38
        Me.xKraft.HeaderText = "Kraft"
        Me.xKraft.MinimumWidth = 6
        Me.xKraft.Name = "xKraft"
        Me.xKraft.ReadOnly = True
        Me.xKraft.Width = 57
        '
        'xSchnelligkeit
        '
        Me.xSchnelligkeit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xSchnelligkeit.DefaultCellStyle = DataGridViewCellStyle39
        Me.xSchnelligkeit.HeaderText = "Schnelligkeit"
        Me.xSchnelligkeit.MinimumWidth = 6
        Me.xSchnelligkeit.Name = "xSchnelligkeit"
        Me.xSchnelligkeit.ReadOnly = True
        Me.xSchnelligkeit.Width = 102
        '
        'xKoordination
        '
        Me.xKoordination.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xKoordination.DefaultCellStyle = DataGridViewCellStyle40
        Me.xKoordination.HeaderText = "Koordination"
        Me.xKoordination.MinimumWidth = 6
        Me.xKoordination.Name = "xKoordination"
        Me.xKoordination.ReadOnly = True
        Me.xKoordination.Width = 102
        '
        'lbl_Sportivation
        '
        Me.lbl_Sportivation.AutoSize = True
        Me.lbl_Sportivation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sportivation.Location = New System.Drawing.Point(197, 71)
        Me.lbl_Sportivation.Name = "lbl_Sportivation"
        Me.lbl_Sportivation.Size = New System.Drawing.Size(168, 13)
        Me.lbl_Sportivation.TabIndex = 150
        Me.lbl_Sportivation.Text = "Teilnehmer Sportivationsfest"
        '
        'lbl_Sportivation_Riegenverteilung
        '
        Me.lbl_Sportivation_Riegenverteilung.AutoSize = True
        Me.lbl_Sportivation_Riegenverteilung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sportivation_Riegenverteilung.Location = New System.Drawing.Point(407, 70)
        Me.lbl_Sportivation_Riegenverteilung.Name = "lbl_Sportivation_Riegenverteilung"
        Me.lbl_Sportivation_Riegenverteilung.Size = New System.Drawing.Size(202, 13)
        Me.lbl_Sportivation_Riegenverteilung.TabIndex = 151
        Me.lbl_Sportivation_Riegenverteilung.Text = "Riegenverteilung Sportivationsfest"
        '
        'btn_Disziplinenverteilung
        '
        Me.btn_Disziplinenverteilung.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Disziplinenverteilung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Disziplinenverteilung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Disziplinenverteilung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Disziplinenverteilung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Disziplinenverteilung.Location = New System.Drawing.Point(745, 12)
        Me.btn_Disziplinenverteilung.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Disziplinenverteilung.Name = "btn_Disziplinenverteilung"
        Me.btn_Disziplinenverteilung.Size = New System.Drawing.Size(131, 37)
        Me.btn_Disziplinenverteilung.TabIndex = 152
        Me.btn_Disziplinenverteilung.TabStop = False
        Me.btn_Disziplinenverteilung.Text = "abgelegte aktive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Disziplinen"
        Me.btn_Disziplinenverteilung.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(626, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 153
        Me.Label1.Text = "Wettkampfmatrix"
        Me.Label1.Visible = False
        '
        'rdb_Riegen
        '
        Me.rdb_Riegen.AutoSize = True
        Me.rdb_Riegen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Riegen.Location = New System.Drawing.Point(66, 64)
        Me.rdb_Riegen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Riegen.Name = "rdb_Riegen"
        Me.rdb_Riegen.Size = New System.Drawing.Size(71, 19)
        Me.rdb_Riegen.TabIndex = 154
        Me.rdb_Riegen.Text = "Riegen"
        Me.rdb_Riegen.UseVisualStyleBackColor = True
        '
        'btn_Disziplinen_speichern
        '
        Me.btn_Disziplinen_speichern.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Disziplinen_speichern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Disziplinen_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Disziplinen_speichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Disziplinen_speichern.Location = New System.Drawing.Point(875, 21)
        Me.btn_Disziplinen_speichern.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Disziplinen_speichern.Name = "btn_Disziplinen_speichern"
        Me.btn_Disziplinen_speichern.Size = New System.Drawing.Size(44, 28)
        Me.btn_Disziplinen_speichern.TabIndex = 155
        Me.btn_Disziplinen_speichern.Text = ".csv"
        Me.btn_Disziplinen_speichern.UseVisualStyleBackColor = False
        Me.btn_Disziplinen_speichern.Visible = False
        '
        'DaGr_Urkunden_MK
        '
        Me.DaGr_Urkunden_MK.AllowUserToAddRows = False
        Me.DaGr_Urkunden_MK.AllowUserToDeleteRows = False
        Me.DaGr_Urkunden_MK.AllowUserToResizeRows = False
        Me.DaGr_Urkunden_MK.CausesValidation = False
        Me.DaGr_Urkunden_MK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Urkunden_MK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.DaGr_Urkunden_MK.Location = New System.Drawing.Point(696, 111)
        Me.DaGr_Urkunden_MK.MultiSelect = False
        Me.DaGr_Urkunden_MK.Name = "DaGr_Urkunden_MK"
        Me.DaGr_Urkunden_MK.ReadOnly = True
        Me.DaGr_Urkunden_MK.RowHeadersVisible = False
        Me.DaGr_Urkunden_MK.RowHeadersWidth = 51
        Me.DaGr_Urkunden_MK.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Urkunden_MK.Size = New System.Drawing.Size(202, 96)
        Me.DaGr_Urkunden_MK.TabIndex = 156
        Me.DaGr_Urkunden_MK.TabStop = False
        Me.DaGr_Urkunden_MK.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "xSparte"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Sparte"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "xSumme"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn2.HeaderText = "Summe"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "xBronze"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn3.HeaderText = "Bronze"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "xSilber"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn4.HeaderText = "Silber"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "xGold"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn5.HeaderText = "Gold"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'chk_Urkunden_bicolor
        '
        Me.chk_Urkunden_bicolor.AutoSize = True
        Me.chk_Urkunden_bicolor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Urkunden_bicolor.Location = New System.Drawing.Point(471, 35)
        Me.chk_Urkunden_bicolor.Name = "chk_Urkunden_bicolor"
        Me.chk_Urkunden_bicolor.Size = New System.Drawing.Size(91, 19)
        Me.chk_Urkunden_bicolor.TabIndex = 157
        Me.chk_Urkunden_bicolor.Text = "nur bi-color"
        Me.chk_Urkunden_bicolor.UseVisualStyleBackColor = True
        '
        'DaGr_Urkunden_DSA_bicolor
        '
        Me.DaGr_Urkunden_DSA_bicolor.AllowUserToAddRows = False
        Me.DaGr_Urkunden_DSA_bicolor.AllowUserToDeleteRows = False
        Me.DaGr_Urkunden_DSA_bicolor.AllowUserToResizeRows = False
        Me.DaGr_Urkunden_DSA_bicolor.CausesValidation = False
        Me.DaGr_Urkunden_DSA_bicolor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Urkunden_DSA_bicolor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.DaGr_Urkunden_DSA_bicolor.Location = New System.Drawing.Point(696, 219)
        Me.DaGr_Urkunden_DSA_bicolor.MultiSelect = False
        Me.DaGr_Urkunden_DSA_bicolor.Name = "DaGr_Urkunden_DSA_bicolor"
        Me.DaGr_Urkunden_DSA_bicolor.ReadOnly = True
        Me.DaGr_Urkunden_DSA_bicolor.RowHeadersVisible = False
        Me.DaGr_Urkunden_DSA_bicolor.RowHeadersWidth = 51
        Me.DaGr_Urkunden_DSA_bicolor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_Urkunden_DSA_bicolor.Size = New System.Drawing.Size(127, 96)
        Me.DaGr_Urkunden_DSA_bicolor.TabIndex = 158
        Me.DaGr_Urkunden_DSA_bicolor.TabStop = False
        Me.DaGr_Urkunden_DSA_bicolor.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Sparte"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 150
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn7.HeaderText = "Summe"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'frm_Auswertungen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1362, 735)
        Me.ControlBox = False
        Me.Controls.Add(Me.DaGr_Urkunden_DSA_bicolor)
        Me.Controls.Add(Me.chk_Urkunden_bicolor)
        Me.Controls.Add(Me.DaGr_Urkunden_MK)
        Me.Controls.Add(Me.btn_Disziplinen_speichern)
        Me.Controls.Add(Me.rdb_Riegen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_Disziplinenverteilung)
        Me.Controls.Add(Me.lbl_Sportivation_Riegenverteilung)
        Me.Controls.Add(Me.lbl_Sportivation)
        Me.Controls.Add(Me.DaGr_Prüfer)
        Me.Controls.Add(Me.btn_Prüfer)
        Me.Controls.Add(Me.DaGr_SL_Matrix)
        Me.Controls.Add(Me.btn_SL_Wettkampf_Matrix)
        Me.Controls.Add(Me.rdb_Gruppe2)
        Me.Controls.Add(Me.Chart)
        Me.Controls.Add(Me.btn_Mannschaftswertung)
        Me.Controls.Add(Me.DaGr_Mannschaftwertung)
        Me.Controls.Add(Me.rdb_Gruppe1)
        Me.Controls.Add(Me.rdb_Sparte)
        Me.Controls.Add(Me.btn_Grafik)
        Me.Controls.Add(Me.btn_Aks_mitUrkunden)
        Me.Controls.Add(Me.btn_Drucken)
        Me.Controls.Add(Me.lbl_Moment)
        Me.Controls.Add(Me.DaGr_Urkunden_DSA)
        Me.Controls.Add(Me.btn_Urkunden)
        Me.Controls.Add(Me.cmd_Hilfe)
        Me.Controls.Add(Me.ProgBar1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_GesperrteDS)
        Me.Controls.Add(Me.btn_AKs)
        Me.Controls.Add(Me.DaGr_AKs)
        Me.Controls.Add(Me.btn_Schließen)
        Me.Controls.Add(Me.DaGr_Vereine)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_Auswertungen"
        Me.Text = "Auswertungen   (ohne gesperrte Datensätze)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DaGr_AKs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Urkunden_DSA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Vereine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Mannschaftwertung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_SL_Matrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Prüfer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Urkunden_MK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Urkunden_DSA_bicolor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
