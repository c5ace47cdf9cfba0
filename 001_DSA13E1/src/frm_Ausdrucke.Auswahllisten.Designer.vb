Partial Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Ausdrucke))
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.chk_Kurzstrecke_Laufen_zweimal.Checked = True
        Me.chk_Kurzstrecke_Laufen_zweimal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Kurzstrecke_Laufen_zweimal.Location = New System.Drawing.Point(482, 510)
        Me.chk_Kurzstrecke_Laufen_zweimal.Name = "chk_Kurzstrecke_Laufen_zweimal"
        Me.chk_Kurzstrecke_Laufen_zweimal.Size = New System.Drawing.Size(200, 52)
        Me.chk_Kurzstrecke_Laufen_zweimal.TabIndex = 34
        Me.chk_Kurzstrecke_Laufen_zweimal.Text = "Kurzstrecke Laufen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Liste für ""Start"" und ""Ziel""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drucken"
        Me.chk_Kurzstrecke_Laufen_zweimal.UseVisualStyleBackColor = True
        '
        'DaGr_Gruppe4
        '
        Me.DaGr_Gruppe4.AllowUserToAddRows = False
        Me.DaGr_Gruppe4.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.DaGr_Gruppe4.Location = New System.Drawing.Point(696, 46)
        Me.DaGr_Gruppe4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe4.Name = "DaGr_Gruppe4"
        Me.DaGr_Gruppe4.ReadOnly = True
        Me.DaGr_Gruppe4.RowHeadersVisible = False
        Me.DaGr_Gruppe4.RowHeadersWidth = 51
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaGr_Gruppe4.RowsDefaultCellStyle = DataGridViewCellStyle29
        Me.DaGr_Gruppe4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe4.Size = New System.Drawing.Size(230, 506)
        Me.DaGr_Gruppe4.TabIndex = 33
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 40
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn12.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 180
        '
        'DaGr_Gruppe3
        '
        Me.DaGr_Gruppe3.AllowUserToAddRows = False
        Me.DaGr_Gruppe3.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.DaGr_Gruppe3.Location = New System.Drawing.Point(464, 47)
        Me.DaGr_Gruppe3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe3.Name = "DaGr_Gruppe3"
        Me.DaGr_Gruppe3.ReadOnly = True
        Me.DaGr_Gruppe3.RowHeadersVisible = False
        Me.DaGr_Gruppe3.RowHeadersWidth = 51
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaGr_Gruppe3.RowsDefaultCellStyle = DataGridViewCellStyle32
        Me.DaGr_Gruppe3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe3.Size = New System.Drawing.Size(228, 458)
        Me.DaGr_Gruppe3.TabIndex = 32
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn9.HeaderText = ""
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 40
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn10.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 180
        '
        'DaGr_Gruppe2
        '
        Me.DaGr_Gruppe2.AllowUserToAddRows = False
        Me.DaGr_Gruppe2.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.DaGr_Gruppe2.Location = New System.Drawing.Point(229, 46)
        Me.DaGr_Gruppe2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe2.Name = "DaGr_Gruppe2"
        Me.DaGr_Gruppe2.ReadOnly = True
        Me.DaGr_Gruppe2.RowHeadersVisible = False
        Me.DaGr_Gruppe2.RowHeadersWidth = 51
        Me.DaGr_Gruppe2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe2.Size = New System.Drawing.Size(231, 458)
        Me.DaGr_Gruppe2.TabIndex = 31
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn8.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 180
        '
        'DaGr_Gruppe1
        '
        Me.DaGr_Gruppe1.AllowUserToAddRows = False
        Me.DaGr_Gruppe1.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Gruppe1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn6})
        Me.DaGr_Gruppe1.Location = New System.Drawing.Point(12, 47)
        Me.DaGr_Gruppe1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Gruppe1.Name = "DaGr_Gruppe1"
        Me.DaGr_Gruppe1.ReadOnly = True
        Me.DaGr_Gruppe1.RowHeadersVisible = False
        Me.DaGr_Gruppe1.RowHeadersWidth = 51
        Me.DaGr_Gruppe1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DaGr_Gruppe1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe1.Size = New System.Drawing.Size(212, 331)
        Me.DaGr_Gruppe1.TabIndex = 30
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn6.HeaderText = "Disziplin"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 180
        '
        'lbl_gewählteDisziplin
        '
        Me.lbl_gewählteDisziplin.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lbl_gewählteDisziplin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_gewählteDisziplin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_gewählteDisziplin.Location = New System.Drawing.Point(14, 423)
        Me.lbl_gewählteDisziplin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_gewählteDisziplin.Name = "lbl_gewählteDisziplin"
        Me.lbl_gewählteDisziplin.Size = New System.Drawing.Size(208, 46)
        Me.lbl_gewählteDisziplin.TabIndex = 27
        Me.lbl_gewählteDisziplin.Text = "Disziplin/en zum Drucken mit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "STRG + linkem Mausklick wähle" &
    "n," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bzw. wieder löschen."
        Me.lbl_gewählteDisziplin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Startlisten_Druckvorschau
        '
        Me.btn_Startlisten_Druckvorschau.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Startlisten_Druckvorschau.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startlisten_Druckvorschau.Enabled = False
        Me.btn_Startlisten_Druckvorschau.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.btn_Startlisten_Druckvorschau.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startlisten_Druckvorschau.Location = New System.Drawing.Point(15, 515)
        Me.btn_Startlisten_Druckvorschau.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Startlisten_Druckvorschau.Name = "btn_Startlisten_Druckvorschau"
        Me.btn_Startlisten_Druckvorschau.Size = New System.Drawing.Size(209, 33)
        Me.btn_Startlisten_Druckvorschau.TabIndex = 26
        Me.btn_Startlisten_Druckvorschau.Text = "Druckvorschau"
        Me.btn_Startlisten_Druckvorschau.UseVisualStyleBackColor = False
        '
        'btn_Startlisten_Drucken
        '
        Me.btn_Startlisten_Drucken.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Startlisten_Drucken.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startlisten_Drucken.Enabled = False
        Me.btn_Startlisten_Drucken.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleGreen
        Me.btn_Startlisten_Drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startlisten_Drucken.Image = CType(resources.GetObject("btn_Startlisten_Drucken.Image"), System.Drawing.Image)
        Me.btn_Startlisten_Drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Startlisten_Drucken.Location = New System.Drawing.Point(14, 476)
        Me.btn_Startlisten_Drucken.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Startlisten_Drucken.Name = "btn_Startlisten_Drucken"
        Me.btn_Startlisten_Drucken.Size = New System.Drawing.Size(209, 33)
        Me.btn_Startlisten_Drucken.TabIndex = 25
        Me.btn_Startlisten_Drucken.Text = "Drucken"
        Me.btn_Startlisten_Drucken.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdb_50mBahn)
        Me.GroupBox1.Controls.Add(Me.rdb_25mBahn)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(465, 571)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(227, 55)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Schwimmen auf "
        '
        'rdb_50mBahn
        '
        Me.rdb_50mBahn.AutoSize = True
        Me.rdb_50mBahn.Location = New System.Drawing.Point(132, 26)
        Me.rdb_50mBahn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_50mBahn.Name = "rdb_50mBahn"
        Me.rdb_50mBahn.Size = New System.Drawing.Size(93, 20)
        Me.rdb_50mBahn.TabIndex = 1
        Me.rdb_50mBahn.Text = "50m Bahn"
        Me.rdb_50mBahn.UseVisualStyleBackColor = True
        '
        'rdb_25mBahn
        '
        Me.rdb_25mBahn.AutoSize = True
        Me.rdb_25mBahn.Checked = True
        Me.rdb_25mBahn.Location = New System.Drawing.Point(4, 25)
        Me.rdb_25mBahn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdb_25mBahn.Name = "rdb_25mBahn"
        Me.rdb_25mBahn.Size = New System.Drawing.Size(93, 20)
        Me.rdb_25mBahn.TabIndex = 0
        Me.rdb_25mBahn.TabStop = True
        Me.rdb_25mBahn.Text = "25m Bahn"
        Me.rdb_25mBahn.UseVisualStyleBackColor = True
        '
        'lbl_SL_drucken_überschrift
        '
        Me.lbl_SL_drucken_überschrift.AutoSize = True
        Me.lbl_SL_drucken_überschrift.Location = New System.Drawing.Point(13, 25)
        Me.lbl_SL_drucken_überschrift.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_SL_drucken_überschrift.Name = "lbl_SL_drucken_überschrift"
        Me.lbl_SL_drucken_überschrift.Size = New System.Drawing.Size(149, 16)
        Me.lbl_SL_drucken_überschrift.TabIndex = 3
        Me.lbl_SL_drucken_überschrift.Text = "Gruppe 1   Ausdauer"
        '
        'btn_Schließen_Startlisten
        '
        Me.btn_Schließen_Startlisten.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Schließen_Startlisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Schließen_Startlisten.Image = CType(resources.GetObject("btn_Schließen_Startlisten.Image"), System.Drawing.Image)
        Me.btn_Schließen_Startlisten.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Schließen_Startlisten.Location = New System.Drawing.Point(14, 550)
        Me.btn_Schließen_Startlisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Schließen_Startlisten.Name = "btn_Schließen_Startlisten"
        Me.btn_Schließen_Startlisten.Size = New System.Drawing.Size(56, 64)
        Me.btn_Schließen_Startlisten.TabIndex = 2
        Me.btn_Schließen_Startlisten.UseVisualStyleBackColor = False
        '
        'btn_alleDatensätze
        '
        Me.btn_alleDatensätze.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_alleDatensätze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_alleDatensätze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_alleDatensätze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_alleDatensätze.Image = CType(resources.GetObject("btn_alleDatensätze.Image"), System.Drawing.Image)
        Me.btn_alleDatensätze.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_alleDatensätze.Location = New System.Drawing.Point(179, 22)
        Me.btn_alleDatensätze.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_alleDatensätze.Name = "btn_alleDatensätze"
        Me.btn_alleDatensätze.Size = New System.Drawing.Size(144, 51)
        Me.btn_alleDatensätze.TabIndex = 5
        Me.btn_alleDatensätze.Text = "alle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datensätze"
        Me.btn_alleDatensätze.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_alleDatensätze.UseVisualStyleBackColor = False
        '
        'DaGr_Vereine
        '
        Me.DaGr_Vereine.AllowUserToAddRows = False
        Me.DaGr_Vereine.AllowUserToDeleteRows = False
        Me.DaGr_Vereine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Vereine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ver})
        Me.DaGr_Vereine.Location = New System.Drawing.Point(1330, 414)
        Me.DaGr_Vereine.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Vereine.Name = "DaGr_Vereine"
        Me.DaGr_Vereine.ReadOnly = True
        Me.DaGr_Vereine.RowHeadersVisible = False
        Me.DaGr_Vereine.RowHeadersWidth = 51
        Me.DaGr_Vereine.Size = New System.Drawing.Size(145, 40)
        Me.DaGr_Vereine.TabIndex = 6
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
        'grp_Auswahllisten
        '
        Me.grp_Auswahllisten.BackColor = System.Drawing.Color.Beige
        Me.grp_Auswahllisten.Controls.Add(Me.btn_KiLa_Liste)
        Me.grp_Auswahllisten.Controls.Add(Me.rdb_LF_erw_LK)
        Me.grp_Auswahllisten.Controls.Add(Me.rdb_LF_normal)
        Me.grp_Auswahllisten.Controls.Add(Me.grp_Serie_Datensatz)
        Me.grp_Auswahllisten.Controls.Add(Me.lbl_StartNr_Einzug)
        Me.grp_Auswahllisten.Controls.Add(Me.grp_Startnummern_drucken)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Startnummern)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_SN)
        Me.grp_Auswahllisten.Controls.Add(Me.chk_Ergebnislisten_mit_Prüferdaten)
        Me.grp_Auswahllisten.Controls.Add(Me.chk_Mögliche_Disziplinen_mit_Urkunden)
        Me.grp_Auswahllisten.Controls.Add(Me.chk_Duplexdruck)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Kinder_Wertungskarte)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Riegenliste)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Startnummerliste)
        Me.grp_Auswahllisten.Controls.Add(Me.grp_Urkunden_Spezial)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Teilnehmerurkunden)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Urkunden)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Datenschutzerklärung)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_MK_prüfkarte)
        Me.grp_Auswahllisten.Controls.Add(Me.chk_Unterschrift_Prüfer)
        Me.grp_Auswahllisten.Controls.Add(Me.DaGr_Serie)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_alle_gemachten_Disziplinen)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_möglicheDisziplinen)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Laufzettel_A4_hoch)
        Me.grp_Auswahllisten.Controls.Add(Me.grp_Prüfkarten)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Datensätze)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Leistungsnachweis)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Prüfkarten)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Serie_Laufzettel_A4_quer)
        Me.grp_Auswahllisten.Controls.Add(Me.Label2)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Ergebnisliste)
        Me.grp_Auswahllisten.Controls.Add(Me.btn_Schließen_Auswahllisten)
        Me.grp_Auswahllisten.Controls.Add(Me.ShapeContainer1)
        Me.grp_Auswahllisten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Auswahllisten.Location = New System.Drawing.Point(690, 32)
        Me.grp_Auswahllisten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Auswahllisten.Name = "grp_Auswahllisten"
        Me.grp_Auswahllisten.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grp_Auswahllisten.Size = New System.Drawing.Size(471, 560)
        Me.grp_Auswahllisten.TabIndex = 8
        Me.grp_Auswahllisten.TabStop = False
        Me.grp_Auswahllisten.Text = " Bitte Liste wählen ......  "
        Me.grp_Auswahllisten.Visible = False
        '
        'btn_KiLa_Liste
        '
        Me.btn_KiLa_Liste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_KiLa_Liste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_KiLa_Liste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_KiLa_Liste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_KiLa_Liste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_KiLa_Liste.Location = New System.Drawing.Point(19, 351)
        Me.btn_KiLa_Liste.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_KiLa_Liste.Name = "btn_KiLa_Liste"
        Me.btn_KiLa_Liste.Size = New System.Drawing.Size(116, 41)
        Me.btn_KiLa_Liste.TabIndex = 103
        Me.btn_KiLa_Liste.Text = "Riegenliste" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "KiLa"
        Me.btn_KiLa_Liste.UseVisualStyleBackColor = False
        Me.btn_KiLa_Liste.Visible = False
        '
        'rdb_LF_erw_LK
        '
        Me.rdb_LF_erw_LK.AutoSize = True
        Me.rdb_LF_erw_LK.Enabled = False
        Me.rdb_LF_erw_LK.Location = New System.Drawing.Point(310, 50)
        Me.rdb_LF_erw_LK.Name = "rdb_LF_erw_LK"
        Me.rdb_LF_erw_LK.Size = New System.Drawing.Size(238, 20)
        Me.rdb_LF_erw_LK.TabIndex = 102
        Me.rdb_LF_erw_LK.Text = "Laufzettel erw. Leistugskatalog"
        Me.rdb_LF_erw_LK.UseVisualStyleBackColor = True
        Me.rdb_LF_erw_LK.Visible = False
        '
        'rdb_LF_normal
        '
        Me.rdb_LF_normal.AutoSize = True
        Me.rdb_LF_normal.Checked = True
        Me.rdb_LF_normal.Enabled = False
        Me.rdb_LF_normal.Location = New System.Drawing.Point(310, 29)
        Me.rdb_LF_normal.Name = "rdb_LF_normal"
        Me.rdb_LF_normal.Size = New System.Drawing.Size(157, 20)
        Me.rdb_LF_normal.TabIndex = 101
        Me.rdb_LF_normal.TabStop = True
        Me.rdb_LF_normal.Text = "normaler Laufzettel"
        Me.rdb_LF_normal.UseVisualStyleBackColor = True
        Me.rdb_LF_normal.Visible = False
        '
        'lbl_StartNr_Einzug
        '
        Me.lbl_StartNr_Einzug.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_StartNr_Einzug.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lbl_StartNr_Einzug.Image = CType(resources.GetObject("lbl_StartNr_Einzug.Image"), System.Drawing.Image)
        Me.lbl_StartNr_Einzug.Location = New System.Drawing.Point(547, 604)
        Me.lbl_StartNr_Einzug.Name = "lbl_StartNr_Einzug"
        Me.lbl_StartNr_Einzug.Size = New System.Drawing.Size(143, 154)
        Me.lbl_StartNr_Einzug.TabIndex = 97
        Me.lbl_StartNr_Einzug.Text = "Einzug"
        Me.lbl_StartNr_Einzug.Visible = False
        '
        'grp_Startnummern_drucken
        '
        Me.grp_Startnummern_drucken.Controls.Add(Me.btn_StartNr_ok)
        Me.grp_Startnummern_drucken.Controls.Add(Me.tb_Startnummer_bis)
        Me.grp_Startnummern_drucken.Controls.Add(Me.Label1)
        Me.grp_Startnummern_drucken.Controls.Add(Me.tb_Startnummer_von)
        Me.grp_Startnummern_drucken.Location = New System.Drawing.Point(357, 602)
        Me.grp_Startnummern_drucken.Name = "grp_Startnummern_drucken"
        Me.grp_Startnummern_drucken.Size = New System.Drawing.Size(182, 127)
        Me.grp_Startnummern_drucken.TabIndex = 96
        Me.grp_Startnummern_drucken.TabStop = False
        Me.grp_Startnummern_drucken.Text = "Startnummern drucken"
        Me.grp_Startnummern_drucken.Visible = False
        '
        'btn_StartNr_ok
        '
        Me.btn_StartNr_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_StartNr_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_StartNr_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_StartNr_ok.Location = New System.Drawing.Point(63, 77)
        Me.btn_StartNr_ok.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_StartNr_ok.Name = "btn_StartNr_ok"
        Me.btn_StartNr_ok.Size = New System.Drawing.Size(59, 34)
        Me.btn_StartNr_ok.TabIndex = 81
        Me.btn_StartNr_ok.Text = "ok"
        Me.btn_StartNr_ok.UseVisualStyleBackColor = False
        '
        'tb_Startnummer_bis
        '
        Me.tb_Startnummer_bis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Startnummer_bis.Location = New System.Drawing.Point(115, 43)
        Me.tb_Startnummer_bis.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Startnummer_bis.MaxLength = 10
        Me.tb_Startnummer_bis.Name = "tb_Startnummer_bis"
        Me.tb_Startnummer_bis.Size = New System.Drawing.Size(46, 22)
        Me.tb_Startnummer_bis.TabIndex = 80
        Me.tb_Startnummer_bis.Text = "1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = " von                 bis"
        '
        'tb_Startnummer_von
        '
        Me.tb_Startnummer_von.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_Startnummer_von.Location = New System.Drawing.Point(23, 44)
        Me.tb_Startnummer_von.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_Startnummer_von.MaxLength = 10
        Me.tb_Startnummer_von.Name = "tb_Startnummer_von"
        Me.tb_Startnummer_von.Size = New System.Drawing.Size(46, 22)
        Me.tb_Startnummer_von.TabIndex = 78
        Me.tb_Startnummer_von.Text = "1"
        '
        'btn_Serie_Startnummern
        '
        Me.btn_Serie_Startnummern.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Startnummern.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Startnummern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Startnummern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Startnummern.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Startnummern.Location = New System.Drawing.Point(171, 553)
        Me.btn_Serie_Startnummern.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Startnummern.Name = "btn_Serie_Startnummern"
        Me.btn_Serie_Startnummern.Size = New System.Drawing.Size(116, 53)
        Me.btn_Serie_Startnummern.TabIndex = 95
        Me.btn_Serie_Startnummern.Text = "Startnummern"
        Me.btn_Serie_Startnummern.UseVisualStyleBackColor = False
        '
        'btn_Serie_SN
        '
        Me.btn_Serie_SN.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_SN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_SN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_SN.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_SN.Location = New System.Drawing.Point(171, 175)
        Me.btn_Serie_SN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_SN.Name = "btn_Serie_SN"
        Me.btn_Serie_SN.Size = New System.Drawing.Size(116, 60)
        Me.btn_Serie_SN.TabIndex = 88
        Me.btn_Serie_SN.Text = "Vordruck SN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für Schwimmbad"
        Me.btn_Serie_SN.UseVisualStyleBackColor = False
        '
        'chk_Ergebnislisten_mit_Prüferdaten
        '
        Me.chk_Ergebnislisten_mit_Prüferdaten.AutoSize = True
        Me.chk_Ergebnislisten_mit_Prüferdaten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Ergebnislisten_mit_Prüferdaten.Location = New System.Drawing.Point(21, 104)
        Me.chk_Ergebnislisten_mit_Prüferdaten.Name = "chk_Ergebnislisten_mit_Prüferdaten"
        Me.chk_Ergebnislisten_mit_Prüferdaten.Size = New System.Drawing.Size(112, 17)
        Me.chk_Ergebnislisten_mit_Prüferdaten.TabIndex = 87
        Me.chk_Ergebnislisten_mit_Prüferdaten.Text = "mit Prüferdaten"
        Me.chk_Ergebnislisten_mit_Prüferdaten.UseVisualStyleBackColor = True
        '
        'chk_Mögliche_Disziplinen_mit_Urkunden
        '
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.AutoSize = True
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.Location = New System.Drawing.Point(29, 228)
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.Name = "chk_Mögliche_Disziplinen_mit_Urkunden"
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.Size = New System.Drawing.Size(101, 17)
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.TabIndex = 86
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.Text = "mit Urkunden"
        Me.chk_Mögliche_Disziplinen_mit_Urkunden.UseVisualStyleBackColor = True
        '
        'chk_Duplexdruck
        '
        Me.chk_Duplexdruck.AutoSize = True
        Me.chk_Duplexdruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Duplexdruck.Location = New System.Drawing.Point(21, 23)
        Me.chk_Duplexdruck.Name = "chk_Duplexdruck"
        Me.chk_Duplexdruck.Size = New System.Drawing.Size(106, 34)
        Me.chk_Duplexdruck.TabIndex = 85
        Me.chk_Duplexdruck.Text = "Duplexdruck" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für Listen"
        Me.chk_Duplexdruck.UseVisualStyleBackColor = True
        '
        'btn_Serie_Kinder_Wertungskarte
        '
        Me.btn_Serie_Kinder_Wertungskarte.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Kinder_Wertungskarte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Kinder_Wertungskarte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Kinder_Wertungskarte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Kinder_Wertungskarte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Kinder_Wertungskarte.Location = New System.Drawing.Point(171, 610)
        Me.btn_Serie_Kinder_Wertungskarte.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Kinder_Wertungskarte.Name = "btn_Serie_Kinder_Wertungskarte"
        Me.btn_Serie_Kinder_Wertungskarte.Size = New System.Drawing.Size(116, 53)
        Me.btn_Serie_Kinder_Wertungskarte.TabIndex = 84
        Me.btn_Serie_Kinder_Wertungskarte.Text = "DLV Kinderleicht-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "athletik" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wertungskarte"
        Me.btn_Serie_Kinder_Wertungskarte.UseVisualStyleBackColor = False
        '
        'btn_Riegenliste
        '
        Me.btn_Riegenliste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Riegenliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Riegenliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Riegenliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Riegenliste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Riegenliste.Location = New System.Drawing.Point(19, 302)
        Me.btn_Riegenliste.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Riegenliste.Name = "btn_Riegenliste"
        Me.btn_Riegenliste.Size = New System.Drawing.Size(116, 41)
        Me.btn_Riegenliste.TabIndex = 83
        Me.btn_Riegenliste.Text = "Riegenliste"
        Me.btn_Riegenliste.UseVisualStyleBackColor = False
        Me.btn_Riegenliste.Visible = False
        '
        'btn_Startnummerliste
        '
        Me.btn_Startnummerliste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Startnummerliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Startnummerliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Startnummerliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Startnummerliste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Startnummerliste.Location = New System.Drawing.Point(19, 254)
        Me.btn_Startnummerliste.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Startnummerliste.Name = "btn_Startnummerliste"
        Me.btn_Startnummerliste.Size = New System.Drawing.Size(116, 41)
        Me.btn_Startnummerliste.TabIndex = 82
        Me.btn_Startnummerliste.Text = "Startnummern-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "liste"
        Me.btn_Startnummerliste.UseVisualStyleBackColor = False
        '
        'grp_Urkunden_Spezial
        '
        Me.grp_Urkunden_Spezial.Controls.Add(Me.tb_spezial_Datum_Sp_Werte)
        Me.grp_Urkunden_Spezial.Controls.Add(Me.chk_speziell_Datum_Sportwerte)
        Me.grp_Urkunden_Spezial.Location = New System.Drawing.Point(10, 584)
        Me.grp_Urkunden_Spezial.Name = "grp_Urkunden_Spezial"
        Me.grp_Urkunden_Spezial.Size = New System.Drawing.Size(142, 112)
        Me.grp_Urkunden_Spezial.TabIndex = 81
        Me.grp_Urkunden_Spezial.TabStop = False
        '
        'tb_spezial_Datum_Sp_Werte
        '
        Me.tb_spezial_Datum_Sp_Werte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_spezial_Datum_Sp_Werte.Location = New System.Drawing.Point(44, 69)
        Me.tb_spezial_Datum_Sp_Werte.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_spezial_Datum_Sp_Werte.MaxLength = 10
        Me.tb_spezial_Datum_Sp_Werte.Name = "tb_spezial_Datum_Sp_Werte"
        Me.tb_spezial_Datum_Sp_Werte.Size = New System.Drawing.Size(46, 22)
        Me.tb_spezial_Datum_Sp_Werte.TabIndex = 78
        Me.tb_spezial_Datum_Sp_Werte.Text = "01.01."
        '
        'chk_speziell_Datum_Sportwerte
        '
        Me.chk_speziell_Datum_Sportwerte.Location = New System.Drawing.Point(8, 12)
        Me.chk_speziell_Datum_Sportwerte.Name = "chk_speziell_Datum_Sportwerte"
        Me.chk_speziell_Datum_Sportwerte.Size = New System.Drawing.Size(134, 52)
        Me.chk_speziell_Datum_Sportwerte.TabIndex = 77
        Me.chk_speziell_Datum_Sportwerte.TabStop = False
        Me.chk_speziell_Datum_Sportwerte.Text = "Filter Datum Sportwerte nutzen"
        Me.chk_speziell_Datum_Sportwerte.UseVisualStyleBackColor = True
        '
        'btn_Serie_Teilnehmerurkunden
        '
        Me.btn_Serie_Teilnehmerurkunden.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Teilnehmerurkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Teilnehmerurkunden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Teilnehmerurkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Teilnehmerurkunden.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Teilnehmerurkunden.Location = New System.Drawing.Point(171, 440)
        Me.btn_Serie_Teilnehmerurkunden.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Teilnehmerurkunden.Name = "btn_Serie_Teilnehmerurkunden"
        Me.btn_Serie_Teilnehmerurkunden.Size = New System.Drawing.Size(116, 53)
        Me.btn_Serie_Teilnehmerurkunden.TabIndex = 80
        Me.btn_Serie_Teilnehmerurkunden.Text = "Teilnehmer-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Urkunde A4"
        Me.btn_Serie_Teilnehmerurkunden.UseVisualStyleBackColor = False
        '
        'btn_Serie_Urkunden
        '
        Me.btn_Serie_Urkunden.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Urkunden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Urkunden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Urkunden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Urkunden.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Urkunden.Location = New System.Drawing.Point(171, 286)
        Me.btn_Serie_Urkunden.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Urkunden.Name = "btn_Serie_Urkunden"
        Me.btn_Serie_Urkunden.Size = New System.Drawing.Size(116, 40)
        Me.btn_Serie_Urkunden.TabIndex = 79
        Me.btn_Serie_Urkunden.Text = "Urkunden"
        Me.btn_Serie_Urkunden.UseVisualStyleBackColor = False
        '
        'btn_Serie_Datenschutzerklärung
        '
        Me.btn_Serie_Datenschutzerklärung.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Datenschutzerklärung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Datenschutzerklärung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Datenschutzerklärung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Datenschutzerklärung.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Datenschutzerklärung.Location = New System.Drawing.Point(171, 497)
        Me.btn_Serie_Datenschutzerklärung.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Datenschutzerklärung.Name = "btn_Serie_Datenschutzerklärung"
        Me.btn_Serie_Datenschutzerklärung.Size = New System.Drawing.Size(116, 53)
        Me.btn_Serie_Datenschutzerklärung.TabIndex = 78
        Me.btn_Serie_Datenschutzerklärung.Text = "Datenschutz-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erklärung"
        Me.btn_Serie_Datenschutzerklärung.UseVisualStyleBackColor = False
        '
        'btn_Serie_MK_prüfkarte
        '
        Me.btn_Serie_MK_prüfkarte.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_MK_prüfkarte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_MK_prüfkarte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_MK_prüfkarte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_MK_prüfkarte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_MK_prüfkarte.Location = New System.Drawing.Point(171, 383)
        Me.btn_Serie_MK_prüfkarte.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_MK_prüfkarte.Name = "btn_Serie_MK_prüfkarte"
        Me.btn_Serie_MK_prüfkarte.Size = New System.Drawing.Size(116, 53)
        Me.btn_Serie_MK_prüfkarte.TabIndex = 77
        Me.btn_Serie_MK_prüfkarte.Text = "Mehrkampf-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wertungskarte"
        Me.btn_Serie_MK_prüfkarte.UseVisualStyleBackColor = False
        '
        'chk_Unterschrift_Prüfer
        '
        Me.chk_Unterschrift_Prüfer.Location = New System.Drawing.Point(9, 514)
        Me.chk_Unterschrift_Prüfer.Name = "chk_Unterschrift_Prüfer"
        Me.chk_Unterschrift_Prüfer.Size = New System.Drawing.Size(134, 64)
        Me.chk_Unterschrift_Prüfer.TabIndex = 76
        Me.chk_Unterschrift_Prüfer.TabStop = False
        Me.chk_Unterschrift_Prüfer.Text = "gescannte Prüfer-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unterschriften nutzen"
        Me.chk_Unterschrift_Prüfer.UseVisualStyleBackColor = True
        '
        'DaGr_Serie
        '
        Me.DaGr_Serie.AllowUserToAddRows = False
        Me.DaGr_Serie.AllowUserToDeleteRows = False
        Me.DaGr_Serie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Serie.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DSaa, Me.Nachnamen, Me.Datum})
        Me.DaGr_Serie.Location = New System.Drawing.Point(592, 29)
        Me.DaGr_Serie.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DaGr_Serie.MultiSelect = False
        Me.DaGr_Serie.Name = "DaGr_Serie"
        Me.DaGr_Serie.ReadOnly = True
        Me.DaGr_Serie.RowHeadersVisible = False
        Me.DaGr_Serie.RowHeadersWidth = 51
        Me.DaGr_Serie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Serie.Size = New System.Drawing.Size(48, 381)
        Me.DaGr_Serie.TabIndex = 75
        Me.DaGr_Serie.Visible = False
        '
        'DSaa
        '
        Me.DSaa.HeaderText = "DS"
        Me.DSaa.MinimumWidth = 6
        Me.DSaa.Name = "DSaa"
        Me.DSaa.ReadOnly = True
        Me.DSaa.Width = 50
        '
        'Nachnamen
        '
        Me.Nachnamen.HeaderText = "Namen"
        Me.Nachnamen.MinimumWidth = 6
        Me.Nachnamen.Name = "Nachnamen"
        Me.Nachnamen.ReadOnly = True
        Me.Nachnamen.Width = 150
        '
        'Datum
        '
        Me.Datum.HeaderText = "Datum"
        Me.Datum.MinimumWidth = 6
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        Me.Datum.Width = 125
        '
        'btn_alle_gemachten_Disziplinen
        '
        Me.btn_alle_gemachten_Disziplinen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_alle_gemachten_Disziplinen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_alle_gemachten_Disziplinen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_alle_gemachten_Disziplinen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_alle_gemachten_Disziplinen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_alle_gemachten_Disziplinen.Location = New System.Drawing.Point(19, 131)
        Me.btn_alle_gemachten_Disziplinen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_alle_gemachten_Disziplinen.Name = "btn_alle_gemachten_Disziplinen"
        Me.btn_alle_gemachten_Disziplinen.Size = New System.Drawing.Size(116, 49)
        Me.btn_alle_gemachten_Disziplinen.TabIndex = 62
        Me.btn_alle_gemachten_Disziplinen.Text = "alle gemachten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "besten Diszipl."
        Me.btn_alle_gemachten_Disziplinen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_alle_gemachten_Disziplinen.UseVisualStyleBackColor = False
        '
        'btn_möglicheDisziplinen
        '
        Me.btn_möglicheDisziplinen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_möglicheDisziplinen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_möglicheDisziplinen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_möglicheDisziplinen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_möglicheDisziplinen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_möglicheDisziplinen.Location = New System.Drawing.Point(19, 188)
        Me.btn_möglicheDisziplinen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_möglicheDisziplinen.Name = "btn_möglicheDisziplinen"
        Me.btn_möglicheDisziplinen.Size = New System.Drawing.Size(116, 60)
        Me.btn_möglicheDisziplinen.TabIndex = 61
        Me.btn_möglicheDisziplinen.Text = "mögliche" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Diszipl."
        Me.btn_möglicheDisziplinen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_möglicheDisziplinen.UseVisualStyleBackColor = False
        '
        'btn_Serie_Laufzettel_A4_hoch
        '
        Me.btn_Serie_Laufzettel_A4_hoch.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Laufzettel_A4_hoch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Laufzettel_A4_hoch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Laufzettel_A4_hoch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Laufzettel_A4_hoch.Image = CType(resources.GetObject("btn_Serie_Laufzettel_A4_hoch.Image"), System.Drawing.Image)
        Me.btn_Serie_Laufzettel_A4_hoch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Serie_Laufzettel_A4_hoch.Location = New System.Drawing.Point(171, 79)
        Me.btn_Serie_Laufzettel_A4_hoch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Laufzettel_A4_hoch.Name = "btn_Serie_Laufzettel_A4_hoch"
        Me.btn_Serie_Laufzettel_A4_hoch.Size = New System.Drawing.Size(116, 44)
        Me.btn_Serie_Laufzettel_A4_hoch.TabIndex = 60
        Me.btn_Serie_Laufzettel_A4_hoch.Text = "Laufzettel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btn_Serie_Laufzettel_A4_hoch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Serie_Laufzettel_A4_hoch.UseVisualStyleBackColor = False
        '
        'grp_Prüfkarten
        '
        Me.grp_Prüfkarten.AutoSize = True
        Me.grp_Prüfkarten.Controls.Add(Me.rdb_PK_erstellen)
        Me.grp_Prüfkarten.Controls.Add(Me.rdb_PK_Orginal_drucken)
        Me.grp_Prüfkarten.Controls.Add(Me.chk_PK_ohne_Tel_und_Mail_drucken)
        Me.grp_Prüfkarten.Controls.Add(Me.chk_PK_als_Laufzettel)
        Me.grp_Prüfkarten.Location = New System.Drawing.Point(305, 71)
        Me.grp_Prüfkarten.Name = "grp_Prüfkarten"
        Me.grp_Prüfkarten.Size = New System.Drawing.Size(297, 161)
        Me.grp_Prüfkarten.TabIndex = 59
        Me.grp_Prüfkarten.TabStop = False
        Me.grp_Prüfkarten.Text = "Bitte erst wählen"
        Me.grp_Prüfkarten.UseCompatibleTextRendering = True
        Me.grp_Prüfkarten.Visible = False
        '
        'rdb_PK_erstellen
        '
        Me.rdb_PK_erstellen.AutoSize = True
        Me.rdb_PK_erstellen.Location = New System.Drawing.Point(5, 25)
        Me.rdb_PK_erstellen.Name = "rdb_PK_erstellen"
        Me.rdb_PK_erstellen.Size = New System.Drawing.Size(109, 20)
        Me.rdb_PK_erstellen.TabIndex = 70
        Me.rdb_PK_erstellen.Text = "PK erstellen"
        Me.rdb_PK_erstellen.UseVisualStyleBackColor = True
        '
        'rdb_PK_Orginal_drucken
        '
        Me.rdb_PK_Orginal_drucken.AutoSize = True
        Me.rdb_PK_Orginal_drucken.Location = New System.Drawing.Point(5, 50)
        Me.rdb_PK_Orginal_drucken.Name = "rdb_PK_Orginal_drucken"
        Me.rdb_PK_Orginal_drucken.Size = New System.Drawing.Size(187, 20)
        Me.rdb_PK_Orginal_drucken.TabIndex = 69
        Me.rdb_PK_Orginal_drucken.Text = "auf Original PK drucken"
        Me.rdb_PK_Orginal_drucken.UseVisualStyleBackColor = True
        '
        'chk_PK_ohne_Tel_und_Mail_drucken
        '
        Me.chk_PK_ohne_Tel_und_Mail_drucken.AutoSize = True
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Location = New System.Drawing.Point(15, 112)
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Name = "chk_PK_ohne_Tel_und_Mail_drucken"
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Size = New System.Drawing.Size(228, 20)
        Me.chk_PK_ohne_Tel_und_Mail_drucken.TabIndex = 68
        Me.chk_PK_ohne_Tel_und_Mail_drucken.Text = "ohne Tel. und E-Mail drucken"
        Me.chk_PK_ohne_Tel_und_Mail_drucken.UseVisualStyleBackColor = True
        '
        'chk_PK_als_Laufzettel
        '
        Me.chk_PK_als_Laufzettel.AutoSize = True
        Me.chk_PK_als_Laufzettel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_PK_als_Laufzettel.Location = New System.Drawing.Point(15, 87)
        Me.chk_PK_als_Laufzettel.Name = "chk_PK_als_Laufzettel"
        Me.chk_PK_als_Laufzettel.Size = New System.Drawing.Size(174, 19)
        Me.chk_PK_als_Laufzettel.TabIndex = 59
        Me.chk_PK_als_Laufzettel.Text = "Prüfkarte als Laufzettel"
        Me.chk_PK_als_Laufzettel.UseVisualStyleBackColor = True
        Me.chk_PK_als_Laufzettel.Visible = False
        '
        'btn_Serie_Datensätze
        '
        Me.btn_Serie_Datensätze.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Datensätze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Datensätze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Datensätze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Datensätze.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Datensätze.Location = New System.Drawing.Point(171, 238)
        Me.btn_Serie_Datensätze.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Datensätze.Name = "btn_Serie_Datensätze"
        Me.btn_Serie_Datensätze.Size = New System.Drawing.Size(116, 46)
        Me.btn_Serie_Datensätze.TabIndex = 21
        Me.btn_Serie_Datensätze.Text = "Datensatz-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "blatt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btn_Serie_Datensätze.UseVisualStyleBackColor = False
        '
        'btn_Serie_Leistungsnachweis
        '
        Me.btn_Serie_Leistungsnachweis.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Leistungsnachweis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Leistungsnachweis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Leistungsnachweis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Leistungsnachweis.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Leistungsnachweis.Location = New System.Drawing.Point(171, 329)
        Me.btn_Serie_Leistungsnachweis.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Leistungsnachweis.Name = "btn_Serie_Leistungsnachweis"
        Me.btn_Serie_Leistungsnachweis.Size = New System.Drawing.Size(116, 53)
        Me.btn_Serie_Leistungsnachweis.TabIndex = 20
        Me.btn_Serie_Leistungsnachweis.Text = "Leistungs-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nachweise"
        Me.btn_Serie_Leistungsnachweis.UseVisualStyleBackColor = False
        '
        'btn_Serie_Prüfkarten
        '
        Me.btn_Serie_Prüfkarten.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Prüfkarten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Prüfkarten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Prüfkarten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Prüfkarten.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Serie_Prüfkarten.Location = New System.Drawing.Point(171, 126)
        Me.btn_Serie_Prüfkarten.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Prüfkarten.Name = "btn_Serie_Prüfkarten"
        Me.btn_Serie_Prüfkarten.Size = New System.Drawing.Size(116, 46)
        Me.btn_Serie_Prüfkarten.TabIndex = 16
        Me.btn_Serie_Prüfkarten.Text = "Einzel-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "prüfkarten "
        Me.btn_Serie_Prüfkarten.UseVisualStyleBackColor = False
        '
        'btn_Serie_Laufzettel_A4_quer
        '
        Me.btn_Serie_Laufzettel_A4_quer.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Serie_Laufzettel_A4_quer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Serie_Laufzettel_A4_quer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Serie_Laufzettel_A4_quer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Serie_Laufzettel_A4_quer.Image = CType(resources.GetObject("btn_Serie_Laufzettel_A4_quer.Image"), System.Drawing.Image)
        Me.btn_Serie_Laufzettel_A4_quer.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_Serie_Laufzettel_A4_quer.Location = New System.Drawing.Point(171, 32)
        Me.btn_Serie_Laufzettel_A4_quer.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Serie_Laufzettel_A4_quer.Name = "btn_Serie_Laufzettel_A4_quer"
        Me.btn_Serie_Laufzettel_A4_quer.Size = New System.Drawing.Size(116, 43)
        Me.btn_Serie_Laufzettel_A4_quer.TabIndex = 11
        Me.btn_Serie_Laufzettel_A4_quer.Text = "Laufzettel"
        Me.btn_Serie_Laufzettel_A4_quer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Serie_Laufzettel_A4_quer.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(164, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(316, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Seriendruckfunktionen (ohne Druckvorschau)"
        '
        'btn_Ergebnisliste
        '
        Me.btn_Ergebnisliste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_Ergebnisliste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Ergebnisliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Ergebnisliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Ergebnisliste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Ergebnisliste.Location = New System.Drawing.Point(19, 58)
        Me.btn_Ergebnisliste.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Ergebnisliste.Name = "btn_Ergebnisliste"
        Me.btn_Ergebnisliste.Size = New System.Drawing.Size(116, 67)
        Me.btn_Ergebnisliste.TabIndex = 7
        Me.btn_Ergebnisliste.Text = "Ergebnisliste" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit besten  Sportwerten"
        Me.btn_Ergebnisliste.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Ergebnisliste.UseVisualStyleBackColor = False
        '
        'btn_Schließen_Auswahllisten
        '
        Me.btn_Schließen_Auswahllisten.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Schließen_Auswahllisten.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub
End Class
