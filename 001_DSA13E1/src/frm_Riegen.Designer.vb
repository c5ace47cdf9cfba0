Partial Class frm_Riegen
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Riegen))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_zurück = New System.Windows.Forms.Button()
        Me.DaGr_Riegen = New System.Windows.Forms.DataGridView()
        Me.xRiege = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.btn_Einzelriege_drucken = New System.Windows.Forms.Button()
        Me.lbl_verschieben = New System.Windows.Forms.Label()
        Me.btn_Hilfe_BJS = New System.Windows.Forms.Button()
        Me.tb_maxAnzahl_Riege = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DaGr_BJS_Matrix = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xgs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xSU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xEU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x800 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.x3000 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xWeit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xhoch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xschlag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xwurf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xschlagball = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xkugel3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xkugel4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKugel5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKugel6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xKugel7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp_BJS_Verwaltung = New System.Windows.Forms.GroupBox()
        Me.btn_neue_Riege = New System.Windows.Forms.Button()
        Me.lbl_Riegenfehler = New System.Windows.Forms.Label()
        Me.grp_Riegen_bilden = New System.Windows.Forms.GroupBox()
        Me.rdb_Riegen_Alter_Klasse = New System.Windows.Forms.RadioButton()
        Me.btn_Riegen_bilden = New System.Windows.Forms.Button()
        Me.rdb_Riegen_nachSparten = New System.Windows.Forms.RadioButton()
        Me.rdb_Riegen_nachGeschlecht_KLasse = New System.Windows.Forms.RadioButton()
        Me.rdb_Riegen_nachGeschlecht_Alter = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdb_Klasse = New System.Windows.Forms.RadioButton()
        Me.rdb_Gruppe2 = New System.Windows.Forms.RadioButton()
        Me.rdb_Gruppe1 = New System.Windows.Forms.RadioButton()
        Me.rdb_Sparte = New System.Windows.Forms.RadioButton()
        Me.grp_Auswahl_Matrix = New System.Windows.Forms.GroupBox()
        Me.lbl_info_Disziplinen = New System.Windows.Forms.Label()
        Me.lbl_CSV = New System.Windows.Forms.Label()
        Me.btn_Matrix_nach_Riegen = New System.Windows.Forms.Button()
        Me.btn_Matrix_nach_Alter = New System.Windows.Forms.Button()
        Me.btn_Matrix_drucken = New System.Windows.Forms.Button()
        Me.lbl_Moment = New System.Windows.Forms.Label()
        Me.DaGr_MK_Matrix = New System.Windows.Forms.DataGridView()
        Me.xxAK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xxGS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DaGr_DSA_Matrix = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chk_Anzeige_Riegen = New System.Windows.Forms.CheckBox()
        Me.chk_Anzeige_Wettkampfmatrix = New System.Windows.Forms.CheckBox()
        Me.lbl_Modus = New System.Windows.Forms.Label()
        CType(Me.DaGr_Riegen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_BJS_Matrix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_BJS_Verwaltung.SuspendLayout()
        Me.grp_Riegen_bilden.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grp_Auswahl_Matrix.SuspendLayout()
        CType(Me.DaGr_MK_Matrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_DSA_Matrix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_zurück
        '
        Me.btn_zurück.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_zurück.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_zurück.Image = My.Resources.Resources.X_48x48
        Me.btn_zurück.Location = New System.Drawing.Point(13, 4)
        Me.btn_zurück.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_zurück.Name = "btn_zurück"
        Me.btn_zurück.Size = New System.Drawing.Size(69, 59)
        Me.btn_zurück.TabIndex = 2
        Me.btn_zurück.TabStop = False
        Me.btn_zurück.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_zurück.UseVisualStyleBackColor = False
        '
        'DaGr_Riegen
        '
        Me.DaGr_Riegen.AllowUserToAddRows = False
        Me.DaGr_Riegen.AllowUserToDeleteRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.DaGr_Riegen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.DaGr_Riegen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_Riegen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.DaGr_Riegen.ColumnHeadersHeight = 33
        Me.DaGr_Riegen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Riegen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xRiege})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_Riegen.DefaultCellStyle = DataGridViewCellStyle20
        Me.DaGr_Riegen.Location = New System.Drawing.Point(7, 324)
        Me.DaGr_Riegen.Margin = New System.Windows.Forms.Padding(4)
        Me.DaGr_Riegen.Name = "DaGr_Riegen"
        Me.DaGr_Riegen.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_Riegen.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DaGr_Riegen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DaGr_Riegen.Size = New System.Drawing.Size(1218, 96)
        Me.DaGr_Riegen.TabIndex = 133
        Me.DaGr_Riegen.TabStop = False
        '
        'xRiege
        '
        Me.xRiege.HeaderText = ""
        Me.xRiege.Name = "xRiege"
        Me.xRiege.ReadOnly = True
        Me.xRiege.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xRiege.Width = 5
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
        'btn_Einzelriege_drucken
        '
        Me.btn_Einzelriege_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Einzelriege_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Einzelriege_drucken.Enabled = False
        Me.btn_Einzelriege_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Einzelriege_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Einzelriege_drucken.Image = CType(resources.GetObject("btn_Einzelriege_drucken.Image"), System.Drawing.Image)
        Me.btn_Einzelriege_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Einzelriege_drucken.Location = New System.Drawing.Point(8, 11)
        Me.btn_Einzelriege_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Einzelriege_drucken.Name = "btn_Einzelriege_drucken"
        Me.btn_Einzelriege_drucken.Size = New System.Drawing.Size(103, 48)
        Me.btn_Einzelriege_drucken.TabIndex = 138
        Me.btn_Einzelriege_drucken.TabStop = False
        Me.btn_Einzelriege_drucken.Text = "Einzel-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Riege"
        Me.btn_Einzelriege_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Einzelriege_drucken.UseVisualStyleBackColor = False
        '
        'lbl_verschieben
        '
        Me.lbl_verschieben.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_verschieben.Location = New System.Drawing.Point(119, 12)
        Me.lbl_verschieben.Name = "lbl_verschieben"
        Me.lbl_verschieben.Size = New System.Drawing.Size(260, 47)
        Me.lbl_verschieben.TabIndex = 139
        Me.lbl_verschieben.Text = "Namen markieren. Verschieben in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in eine andere Riege, auf " &
    "die neue" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Riege klicken."
        '
        'btn_Hilfe_BJS
        '
        Me.btn_Hilfe_BJS.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_BJS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Hilfe_BJS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_BJS.Image = My.Resources.Resources.Fragezeichen48
        Me.btn_Hilfe_BJS.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_BJS.Location = New System.Drawing.Point(1410, 2)
        Me.btn_Hilfe_BJS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Hilfe_BJS.Name = "btn_Hilfe_BJS"
        Me.btn_Hilfe_BJS.Size = New System.Drawing.Size(126, 64)
        Me.btn_Hilfe_BJS.TabIndex = 141
        Me.btn_Hilfe_BJS.Text = "Hilfe anzeigen"
        Me.btn_Hilfe_BJS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_BJS.UseVisualStyleBackColor = False
        '
        'tb_maxAnzahl_Riege
        '
        Me.tb_maxAnzahl_Riege.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_maxAnzahl_Riege.Location = New System.Drawing.Point(410, 39)
        Me.tb_maxAnzahl_Riege.Name = "tb_maxAnzahl_Riege"
        Me.tb_maxAnzahl_Riege.Size = New System.Drawing.Size(37, 26)
        Me.tb_maxAnzahl_Riege.TabIndex = 143
        Me.tb_maxAnzahl_Riege.Text = "99"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(380, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 32)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "max. Anzahl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pro Riege"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DaGr_BJS_Matrix
        '
        Me.DaGr_BJS_Matrix.AllowUserToAddRows = False
        Me.DaGr_BJS_Matrix.AllowUserToDeleteRows = False
        Me.DaGr_BJS_Matrix.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_BJS_Matrix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DaGr_BJS_Matrix.CausesValidation = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_BJS_Matrix.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DaGr_BJS_Matrix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_BJS_Matrix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.Xgs, Me.xSU, Me.xEU, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.x800, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn20, Me.x3000, Me.xWeit, Me.xhoch, Me.xschlag, Me.xwurf, Me.xschlagball, Me.xkugel3, Me.xkugel4, Me.xKugel5, Me.xKugel6, Me.xKugel7})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_BJS_Matrix.DefaultCellStyle = DataGridViewCellStyle3
        Me.DaGr_BJS_Matrix.Location = New System.Drawing.Point(7, 448)
        Me.DaGr_BJS_Matrix.MultiSelect = False
        Me.DaGr_BJS_Matrix.Name = "DaGr_BJS_Matrix"
        Me.DaGr_BJS_Matrix.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_BJS_Matrix.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DaGr_BJS_Matrix.RowHeadersVisible = False
        Me.DaGr_BJS_Matrix.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_BJS_Matrix.Size = New System.Drawing.Size(1323, 77)
        Me.DaGr_BJS_Matrix.TabIndex = 145
        Me.DaGr_BJS_Matrix.TabStop = False
        Me.DaGr_BJS_Matrix.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn6.HeaderText = "Alter"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 46
        '
        'Xgs
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Xgs.DefaultCellStyle = DataGridViewCellStyle25
        Me.Xgs.HeaderText = "GS"
        Me.Xgs.Name = "Xgs"
        Me.Xgs.ReadOnly = True
        Me.Xgs.Width = 40
        '
        'xSU
        '
        Me.xSU.HeaderText = "Sieger"
        Me.xSU.Name = "xSU"
        Me.xSU.ReadOnly = True
        Me.xSU.Width = 50
        '
        'xEU
        '
        Me.xEU.HeaderText = "Ehren"
        Me.xEU.Name = "xEU"
        Me.xEU.ReadOnly = True
        Me.xEU.Width = 50
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn13.HeaderText = "Laufen 50m"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn14.HeaderText = "Laufen 75m"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 50
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn15.HeaderText = "Laufen 100m"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 50
        '
        'x800
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.x800.DefaultCellStyle = DataGridViewCellStyle29
        Me.x800.HeaderText = "800m Lauf"
        Me.x800.Name = "x800"
        Me.x800.ReadOnly = True
        Me.x800.Width = 45
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn16.HeaderText = "1000m Lauf"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 50
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "d"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn20.HeaderText = "2000m Lauf"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 50
        '
        'x3000
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.x3000.DefaultCellStyle = DataGridViewCellStyle32
        Me.x3000.HeaderText = "3000m Lauf"
        Me.x3000.Name = "x3000"
        Me.x3000.ReadOnly = True
        Me.x3000.Width = 50
        '
        'xWeit
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xWeit.DefaultCellStyle = DataGridViewCellStyle33
        Me.xWeit.HeaderText = "Weitsprung"
        Me.xWeit.Name = "xWeit"
        Me.xWeit.ReadOnly = True
        Me.xWeit.Width = 80
        '
        'xhoch
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xhoch.DefaultCellStyle = DataGridViewCellStyle34
        Me.xhoch.HeaderText = "Hochsprung"
        Me.xhoch.Name = "xhoch"
        Me.xhoch.ReadOnly = True
        Me.xhoch.Width = 80
        '
        'xschlag
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.xschlag.DefaultCellStyle = DataGridViewCellStyle35
        Me.xschlag.HeaderText = "Schlagball 80gr"
        Me.xschlag.Name = "xschlag"
        Me.xschlag.ReadOnly = True
        Me.xschlag.Width = 90
        '
        'xwurf
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xwurf.DefaultCellStyle = DataGridViewCellStyle36
        Me.xwurf.HeaderText = "Wurfball 200gr"
        Me.xwurf.Name = "xwurf"
        Me.xwurf.ReadOnly = True
        Me.xwurf.Width = 70
        '
        'xschlagball
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xschlagball.DefaultCellStyle = DataGridViewCellStyle38
        Me.xschlagball.HeaderText = "Schleuderball 1kg"
        Me.xschlagball.Name = "xschlagball"
        Me.xschlagball.ReadOnly = True
        '
        'xkugel3
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.xkugel3.DefaultCellStyle = DataGridViewCellStyle39
        Me.xkugel3.HeaderText = "Kugelstoss 3kg"
        Me.xkugel3.Name = "xkugel3"
        Me.xkugel3.ReadOnly = True
        Me.xkugel3.Width = 70
        '
        'xkugel4
        '
        Me.xkugel4.HeaderText = "Kugelstoss 4kg"
        Me.xkugel4.Name = "xkugel4"
        Me.xkugel4.ReadOnly = True
        Me.xkugel4.Width = 70
        '
        'xKugel5
        '
        Me.xKugel5.HeaderText = "Kugelstoss 5kg"
        Me.xKugel5.Name = "xKugel5"
        Me.xKugel5.ReadOnly = True
        Me.xKugel5.Width = 70
        '
        'xKugel6
        '
        Me.xKugel6.HeaderText = "Kugelstoss 6kg"
        Me.xKugel6.Name = "xKugel6"
        Me.xKugel6.ReadOnly = True
        Me.xKugel6.Width = 70
        '
        'xKugel7
        '
        Me.xKugel7.HeaderText = "Kugelstoss 7,26kg"
        Me.xKugel7.Name = "xKugel7"
        Me.xKugel7.ReadOnly = True
        '
        'grp_BJS_Verwaltung
        '
        Me.grp_BJS_Verwaltung.Controls.Add(Me.btn_neue_Riege)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.lbl_Riegenfehler)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.grp_Riegen_bilden)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.GroupBox1)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.Label1)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.lbl_verschieben)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.tb_maxAnzahl_Riege)
        Me.grp_BJS_Verwaltung.Controls.Add(Me.btn_Einzelriege_drucken)
        Me.grp_BJS_Verwaltung.Location = New System.Drawing.Point(236, 4)
        Me.grp_BJS_Verwaltung.Name = "grp_BJS_Verwaltung"
        Me.grp_BJS_Verwaltung.Size = New System.Drawing.Size(1169, 65)
        Me.grp_BJS_Verwaltung.TabIndex = 146
        Me.grp_BJS_Verwaltung.TabStop = False
        '
        'btn_neue_Riege
        '
        Me.btn_neue_Riege.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_neue_Riege.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_neue_Riege.Location = New System.Drawing.Point(997, 38)
        Me.btn_neue_Riege.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_neue_Riege.Name = "btn_neue_Riege"
        Me.btn_neue_Riege.Size = New System.Drawing.Size(163, 25)
        Me.btn_neue_Riege.TabIndex = 156
        Me.btn_neue_Riege.TabStop = False
        Me.btn_neue_Riege.Text = "neue Riege anfügen"
        Me.btn_neue_Riege.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_neue_Riege.UseVisualStyleBackColor = False
        '
        'lbl_Riegenfehler
        '
        Me.lbl_Riegenfehler.AutoSize = True
        Me.lbl_Riegenfehler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Riegenfehler.Location = New System.Drawing.Point(996, 5)
        Me.lbl_Riegenfehler.Name = "lbl_Riegenfehler"
        Me.lbl_Riegenfehler.Size = New System.Drawing.Size(90, 15)
        Me.lbl_Riegenfehler.TabIndex = 155
        Me.lbl_Riegenfehler.Text = "Riegenfehler"
        Me.lbl_Riegenfehler.Visible = False
        '
        'grp_Riegen_bilden
        '
        Me.grp_Riegen_bilden.Controls.Add(Me.rdb_Riegen_Alter_Klasse)
        Me.grp_Riegen_bilden.Controls.Add(Me.btn_Riegen_bilden)
        Me.grp_Riegen_bilden.Controls.Add(Me.rdb_Riegen_nachSparten)
        Me.grp_Riegen_bilden.Controls.Add(Me.rdb_Riegen_nachGeschlecht_KLasse)
        Me.grp_Riegen_bilden.Controls.Add(Me.rdb_Riegen_nachGeschlecht_Alter)
        Me.grp_Riegen_bilden.Location = New System.Drawing.Point(476, 1)
        Me.grp_Riegen_bilden.Name = "grp_Riegen_bilden"
        Me.grp_Riegen_bilden.Size = New System.Drawing.Size(292, 64)
        Me.grp_Riegen_bilden.TabIndex = 146
        Me.grp_Riegen_bilden.TabStop = False
        Me.grp_Riegen_bilden.Text = "Riegen bilden nach:"
        '
        'rdb_Riegen_Alter_Klasse
        '
        Me.rdb_Riegen_Alter_Klasse.AutoSize = True
        Me.rdb_Riegen_Alter_Klasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Riegen_Alter_Klasse.Location = New System.Drawing.Point(5, 47)
        Me.rdb_Riegen_Alter_Klasse.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Riegen_Alter_Klasse.Name = "rdb_Riegen_Alter_Klasse"
        Me.rdb_Riegen_Alter_Klasse.Size = New System.Drawing.Size(129, 19)
        Me.rdb_Riegen_Alter_Klasse.TabIndex = 152
        Me.rdb_Riegen_Alter_Klasse.Text = "Alter und Klasse"
        Me.rdb_Riegen_Alter_Klasse.UseVisualStyleBackColor = True
        '
        'btn_Riegen_bilden
        '
        Me.btn_Riegen_bilden.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Riegen_bilden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Riegen_bilden.Location = New System.Drawing.Point(184, 32)
        Me.btn_Riegen_bilden.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_Riegen_bilden.Name = "btn_Riegen_bilden"
        Me.btn_Riegen_bilden.Size = New System.Drawing.Size(100, 25)
        Me.btn_Riegen_bilden.TabIndex = 151
        Me.btn_Riegen_bilden.TabStop = False
        Me.btn_Riegen_bilden.Text = "los geht´s"
        Me.btn_Riegen_bilden.UseVisualStyleBackColor = False
        '
        'rdb_Riegen_nachSparten
        '
        Me.rdb_Riegen_nachSparten.AutoSize = True
        Me.rdb_Riegen_nachSparten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Riegen_nachSparten.Location = New System.Drawing.Point(184, 12)
        Me.rdb_Riegen_nachSparten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Riegen_nachSparten.Name = "rdb_Riegen_nachSparten"
        Me.rdb_Riegen_nachSparten.Size = New System.Drawing.Size(100, 19)
        Me.rdb_Riegen_nachSparten.TabIndex = 150
        Me.rdb_Riegen_nachSparten.Text = "nur Sparten"
        Me.rdb_Riegen_nachSparten.UseVisualStyleBackColor = True
        '
        'rdb_Riegen_nachGeschlecht_KLasse
        '
        Me.rdb_Riegen_nachGeschlecht_KLasse.AutoSize = True
        Me.rdb_Riegen_nachGeschlecht_KLasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Riegen_nachGeschlecht_KLasse.Location = New System.Drawing.Point(5, 29)
        Me.rdb_Riegen_nachGeschlecht_KLasse.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Riegen_nachGeschlecht_KLasse.Name = "rdb_Riegen_nachGeschlecht_KLasse"
        Me.rdb_Riegen_nachGeschlecht_KLasse.Size = New System.Drawing.Size(171, 19)
        Me.rdb_Riegen_nachGeschlecht_KLasse.TabIndex = 149
        Me.rdb_Riegen_nachGeschlecht_KLasse.Text = "Geschlecht und Klasse"
        Me.rdb_Riegen_nachGeschlecht_KLasse.UseVisualStyleBackColor = True
        '
        'rdb_Riegen_nachGeschlecht_Alter
        '
        Me.rdb_Riegen_nachGeschlecht_Alter.AutoSize = True
        Me.rdb_Riegen_nachGeschlecht_Alter.Checked = True
        Me.rdb_Riegen_nachGeschlecht_Alter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Riegen_nachGeschlecht_Alter.Location = New System.Drawing.Point(5, 12)
        Me.rdb_Riegen_nachGeschlecht_Alter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Riegen_nachGeschlecht_Alter.Name = "rdb_Riegen_nachGeschlecht_Alter"
        Me.rdb_Riegen_nachGeschlecht_Alter.Size = New System.Drawing.Size(157, 19)
        Me.rdb_Riegen_nachGeschlecht_Alter.TabIndex = 148
        Me.rdb_Riegen_nachGeschlecht_Alter.TabStop = True
        Me.rdb_Riegen_nachGeschlecht_Alter.Text = "Geschlecht und Alter"
        Me.rdb_Riegen_nachGeschlecht_Alter.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdb_Klasse)
        Me.GroupBox1.Controls.Add(Me.rdb_Gruppe2)
        Me.GroupBox1.Controls.Add(Me.rdb_Gruppe1)
        Me.GroupBox1.Controls.Add(Me.rdb_Sparte)
        Me.GroupBox1.Location = New System.Drawing.Point(774, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 62)
        Me.GroupBox1.TabIndex = 145
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "anzeigen oder Riegen bilden nach:"
        '
        'rdb_Klasse
        '
        Me.rdb_Klasse.AutoSize = True
        Me.rdb_Klasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Klasse.Location = New System.Drawing.Point(5, 34)
        Me.rdb_Klasse.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Klasse.Name = "rdb_Klasse"
        Me.rdb_Klasse.Size = New System.Drawing.Size(68, 19)
        Me.rdb_Klasse.TabIndex = 151
        Me.rdb_Klasse.Text = "Klasse"
        Me.rdb_Klasse.UseVisualStyleBackColor = True
        '
        'rdb_Gruppe2
        '
        Me.rdb_Gruppe2.AutoSize = True
        Me.rdb_Gruppe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Gruppe2.Location = New System.Drawing.Point(114, 34)
        Me.rdb_Gruppe2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Gruppe2.Name = "rdb_Gruppe2"
        Me.rdb_Gruppe2.Size = New System.Drawing.Size(84, 19)
        Me.rdb_Gruppe2.TabIndex = 150
        Me.rdb_Gruppe2.Text = "Gruppe 2"
        Me.rdb_Gruppe2.UseVisualStyleBackColor = True
        '
        'rdb_Gruppe1
        '
        Me.rdb_Gruppe1.AutoSize = True
        Me.rdb_Gruppe1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Gruppe1.Location = New System.Drawing.Point(114, 12)
        Me.rdb_Gruppe1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Gruppe1.Name = "rdb_Gruppe1"
        Me.rdb_Gruppe1.Size = New System.Drawing.Size(84, 19)
        Me.rdb_Gruppe1.TabIndex = 149
        Me.rdb_Gruppe1.Text = "Gruppe 1"
        Me.rdb_Gruppe1.UseVisualStyleBackColor = True
        '
        'rdb_Sparte
        '
        Me.rdb_Sparte.AutoSize = True
        Me.rdb_Sparte.Checked = True
        Me.rdb_Sparte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Sparte.Location = New System.Drawing.Point(5, 14)
        Me.rdb_Sparte.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_Sparte.Name = "rdb_Sparte"
        Me.rdb_Sparte.Size = New System.Drawing.Size(75, 19)
        Me.rdb_Sparte.TabIndex = 148
        Me.rdb_Sparte.TabStop = True
        Me.rdb_Sparte.Text = "Sparten"
        Me.rdb_Sparte.UseVisualStyleBackColor = True
        '
        'grp_Auswahl_Matrix
        '
        Me.grp_Auswahl_Matrix.Controls.Add(Me.lbl_info_Disziplinen)
        Me.grp_Auswahl_Matrix.Controls.Add(Me.lbl_CSV)
        Me.grp_Auswahl_Matrix.Controls.Add(Me.btn_Matrix_nach_Riegen)
        Me.grp_Auswahl_Matrix.Controls.Add(Me.btn_Matrix_nach_Alter)
        Me.grp_Auswahl_Matrix.Controls.Add(Me.btn_Matrix_drucken)
        Me.grp_Auswahl_Matrix.Location = New System.Drawing.Point(343, 83)
        Me.grp_Auswahl_Matrix.Name = "grp_Auswahl_Matrix"
        Me.grp_Auswahl_Matrix.Size = New System.Drawing.Size(842, 70)
        Me.grp_Auswahl_Matrix.TabIndex = 148
        Me.grp_Auswahl_Matrix.TabStop = False
        Me.grp_Auswahl_Matrix.Visible = False
        '
        'lbl_info_Disziplinen
        '
        Me.lbl_info_Disziplinen.AutoSize = True
        Me.lbl_info_Disziplinen.Location = New System.Drawing.Point(444, 33)
        Me.lbl_info_Disziplinen.Name = "lbl_info_Disziplinen"
        Me.lbl_info_Disziplinen.Size = New System.Drawing.Size(136, 13)
        Me.lbl_info_Disziplinen.TabIndex = 142
        Me.lbl_info_Disziplinen.Text = "0 von 0 Disziplinen gewählt"
        '
        'lbl_CSV
        '
        Me.lbl_CSV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_CSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CSV.Image = My.Resources.Resources.speichern_48x48
        Me.lbl_CSV.Location = New System.Drawing.Point(759, 9)
        Me.lbl_CSV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_CSV.Name = "lbl_CSV"
        Me.lbl_CSV.Size = New System.Drawing.Size(67, 58)
        Me.lbl_CSV.TabIndex = 141
        Me.lbl_CSV.Text = ".csv"
        Me.lbl_CSV.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lbl_CSV.Visible = False
        '
        'btn_Matrix_nach_Riegen
        '
        Me.btn_Matrix_nach_Riegen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Matrix_nach_Riegen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Matrix_nach_Riegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Matrix_nach_Riegen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Matrix_nach_Riegen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Matrix_nach_Riegen.Location = New System.Drawing.Point(157, 12)
        Me.btn_Matrix_nach_Riegen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Matrix_nach_Riegen.Name = "btn_Matrix_nach_Riegen"
        Me.btn_Matrix_nach_Riegen.Size = New System.Drawing.Size(147, 53)
        Me.btn_Matrix_nach_Riegen.TabIndex = 140
        Me.btn_Matrix_nach_Riegen.TabStop = False
        Me.btn_Matrix_nach_Riegen.Text = "Wettkampfmatrix" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach Riegen"
        Me.btn_Matrix_nach_Riegen.UseVisualStyleBackColor = False
        '
        'btn_Matrix_nach_Alter
        '
        Me.btn_Matrix_nach_Alter.BackColor = System.Drawing.Color.LightGreen
        Me.btn_Matrix_nach_Alter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Matrix_nach_Alter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Matrix_nach_Alter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Matrix_nach_Alter.Location = New System.Drawing.Point(5, 12)
        Me.btn_Matrix_nach_Alter.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Matrix_nach_Alter.Name = "btn_Matrix_nach_Alter"
        Me.btn_Matrix_nach_Alter.Size = New System.Drawing.Size(142, 53)
        Me.btn_Matrix_nach_Alter.TabIndex = 139
        Me.btn_Matrix_nach_Alter.TabStop = False
        Me.btn_Matrix_nach_Alter.Text = "Wettkampfmatrix" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach Alter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btn_Matrix_nach_Alter.UseVisualStyleBackColor = False
        '
        'btn_Matrix_drucken
        '
        Me.btn_Matrix_drucken.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Matrix_drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Matrix_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Matrix_drucken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Matrix_drucken.Image = CType(resources.GetObject("btn_Matrix_drucken.Image"), System.Drawing.Image)
        Me.btn_Matrix_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Matrix_drucken.Location = New System.Drawing.Point(324, 14)
        Me.btn_Matrix_drucken.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Matrix_drucken.Name = "btn_Matrix_drucken"
        Me.btn_Matrix_drucken.Size = New System.Drawing.Size(103, 51)
        Me.btn_Matrix_drucken.TabIndex = 138
        Me.btn_Matrix_drucken.TabStop = False
        Me.btn_Matrix_drucken.Text = "Wettkampf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Matrix"
        Me.btn_Matrix_drucken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Matrix_drucken.UseVisualStyleBackColor = False
        '
        'lbl_Moment
        '
        Me.lbl_Moment.AutoSize = True
        Me.lbl_Moment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Moment.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moment.Location = New System.Drawing.Point(371, 163)
        Me.lbl_Moment.Name = "lbl_Moment"
        Me.lbl_Moment.Size = New System.Drawing.Size(588, 75)
        Me.lbl_Moment.TabIndex = 149
        Me.lbl_Moment.Text = "Moment bitte........."
        '
        'DaGr_MK_Matrix
        '
        Me.DaGr_MK_Matrix.AllowUserToAddRows = False
        Me.DaGr_MK_Matrix.AllowUserToDeleteRows = False
        Me.DaGr_MK_Matrix.AllowUserToResizeRows = False
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_MK_Matrix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.DaGr_MK_Matrix.CausesValidation = False
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_MK_Matrix.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.DaGr_MK_Matrix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_MK_Matrix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxAK, Me.xxGS})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_MK_Matrix.DefaultCellStyle = DataGridViewCellStyle42
        Me.DaGr_MK_Matrix.Location = New System.Drawing.Point(10, 263)
        Me.DaGr_MK_Matrix.MultiSelect = False
        Me.DaGr_MK_Matrix.Name = "DaGr_MK_Matrix"
        Me.DaGr_MK_Matrix.ReadOnly = True
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_MK_Matrix.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.DaGr_MK_Matrix.RowHeadersVisible = False
        Me.DaGr_MK_Matrix.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_MK_Matrix.Size = New System.Drawing.Size(1323, 42)
        Me.DaGr_MK_Matrix.TabIndex = 150
        Me.DaGr_MK_Matrix.TabStop = False
        Me.DaGr_MK_Matrix.Visible = False
        '
        'xxAK
        '
        Me.xxAK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.xxAK.DefaultCellStyle = DataGridViewCellStyle44
        Me.xxAK.HeaderText = "AK"
        Me.xxAK.Name = "xxAK"
        Me.xxAK.ReadOnly = True
        Me.xxAK.Width = 46
        '
        'xxGS
        '
        Me.xxGS.HeaderText = "Summe"
        Me.xxGS.Name = "xxGS"
        Me.xxGS.ReadOnly = True
        Me.xxGS.Width = 45
        '
        'DaGr_DSA_Matrix
        '
        Me.DaGr_DSA_Matrix.AllowUserToAddRows = False
        Me.DaGr_DSA_Matrix.AllowUserToDeleteRows = False
        Me.DaGr_DSA_Matrix.AllowUserToOrderColumns = True
        Me.DaGr_DSA_Matrix.AllowUserToResizeRows = False
        DataGridViewCellStyle45.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DaGr_DSA_Matrix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle45
        Me.DaGr_DSA_Matrix.CausesValidation = False
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_DSA_Matrix.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.DaGr_DSA_Matrix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_DSA_Matrix.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DaGr_DSA_Matrix.DefaultCellStyle = DataGridViewCellStyle47
        Me.DaGr_DSA_Matrix.Location = New System.Drawing.Point(7, 531)
        Me.DaGr_DSA_Matrix.MultiSelect = False
        Me.DaGr_DSA_Matrix.Name = "DaGr_DSA_Matrix"
        Me.DaGr_DSA_Matrix.ReadOnly = True
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DaGr_DSA_Matrix.RowHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DaGr_DSA_Matrix.RowHeadersVisible = False
        Me.DaGr_DSA_Matrix.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_DSA_Matrix.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_DSA_Matrix.Size = New System.Drawing.Size(1323, 42)
        Me.DaGr_DSA_Matrix.TabIndex = 151
        Me.DaGr_DSA_Matrix.TabStop = False
        Me.DaGr_DSA_Matrix.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridViewTextBoxColumn1.HeaderText = "AK"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 46
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "GS"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 25
        '
        'chk_Anzeige_Riegen
        '
        Me.chk_Anzeige_Riegen.AutoSize = True
        Me.chk_Anzeige_Riegen.Checked = True
        Me.chk_Anzeige_Riegen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Anzeige_Riegen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Anzeige_Riegen.Location = New System.Drawing.Point(89, 24)
        Me.chk_Anzeige_Riegen.Name = "chk_Anzeige_Riegen"
        Me.chk_Anzeige_Riegen.Size = New System.Drawing.Size(77, 20)
        Me.chk_Anzeige_Riegen.TabIndex = 152
        Me.chk_Anzeige_Riegen.Text = "Riegen"
        Me.chk_Anzeige_Riegen.UseVisualStyleBackColor = True
        '
        'chk_Anzeige_Wettkampfmatrix
        '
        Me.chk_Anzeige_Wettkampfmatrix.AutoSize = True
        Me.chk_Anzeige_Wettkampfmatrix.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Anzeige_Wettkampfmatrix.Location = New System.Drawing.Point(89, 46)
        Me.chk_Anzeige_Wettkampfmatrix.Name = "chk_Anzeige_Wettkampfmatrix"
        Me.chk_Anzeige_Wettkampfmatrix.Size = New System.Drawing.Size(141, 20)
        Me.chk_Anzeige_Wettkampfmatrix.TabIndex = 153
        Me.chk_Anzeige_Wettkampfmatrix.Text = "Wettkampfmatrix"
        Me.chk_Anzeige_Wettkampfmatrix.UseVisualStyleBackColor = True
        '
        'lbl_Modus
        '
        Me.lbl_Modus.AutoSize = True
        Me.lbl_Modus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Modus.Location = New System.Drawing.Point(88, 4)
        Me.lbl_Modus.Name = "lbl_Modus"
        Me.lbl_Modus.Size = New System.Drawing.Size(58, 16)
        Me.lbl_Modus.TabIndex = 154
        Me.lbl_Modus.Text = "Modus:"
        Me.lbl_Modus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm_Riegen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1452, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Modus)
        Me.Controls.Add(Me.chk_Anzeige_Wettkampfmatrix)
        Me.Controls.Add(Me.chk_Anzeige_Riegen)
        Me.Controls.Add(Me.DaGr_DSA_Matrix)
        Me.Controls.Add(Me.DaGr_MK_Matrix)
        Me.Controls.Add(Me.grp_Auswahl_Matrix)
        Me.Controls.Add(Me.grp_BJS_Verwaltung)
        Me.Controls.Add(Me.DaGr_BJS_Matrix)
        Me.Controls.Add(Me.btn_Hilfe_BJS)
        Me.Controls.Add(Me.DaGr_Riegen)
        Me.Controls.Add(Me.btn_zurück)
        Me.Controls.Add(Me.lbl_Moment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_Riegen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Riegenverwaltung"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DaGr_Riegen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_BJS_Matrix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_BJS_Verwaltung.ResumeLayout(False)
        Me.grp_BJS_Verwaltung.PerformLayout()
        Me.grp_Riegen_bilden.ResumeLayout(False)
        Me.grp_Riegen_bilden.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp_Auswahl_Matrix.ResumeLayout(False)
        Me.grp_Auswahl_Matrix.PerformLayout()
        CType(Me.DaGr_MK_Matrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_DSA_Matrix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
