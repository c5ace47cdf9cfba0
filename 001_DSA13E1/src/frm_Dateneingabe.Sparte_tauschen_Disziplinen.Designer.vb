Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Dateneingabe))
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
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Location = New System.Drawing.Point(618, 200)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(300, 21)
        Me.Label45.TabIndex = 185
        Me.Label45.Text = "Zeilenumbruch mit ""STRG"" und ""ENTER"""
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text2_4
        '
        Me.lbl_Mail_Text2_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text2_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text2_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text2_4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text2_4.Location = New System.Drawing.Point(483, 206)
        Me.lbl_Mail_Text2_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text2_4.Name = "lbl_Mail_Text2_4"
        Me.lbl_Mail_Text2_4.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text2_4.TabIndex = 183
        Me.lbl_Mail_Text2_4.Text = "4. Text"
        Me.lbl_Mail_Text2_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text2_3
        '
        Me.lbl_Mail_Text2_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text2_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text2_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text2_3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text2_3.Location = New System.Drawing.Point(419, 206)
        Me.lbl_Mail_Text2_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text2_3.Name = "lbl_Mail_Text2_3"
        Me.lbl_Mail_Text2_3.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text2_3.TabIndex = 182
        Me.lbl_Mail_Text2_3.Text = "3. Text"
        Me.lbl_Mail_Text2_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text2_2
        '
        Me.lbl_Mail_Text2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text2_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text2_2.Location = New System.Drawing.Point(355, 206)
        Me.lbl_Mail_Text2_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text2_2.Name = "lbl_Mail_Text2_2"
        Me.lbl_Mail_Text2_2.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text2_2.TabIndex = 181
        Me.lbl_Mail_Text2_2.Text = "2. Text"
        Me.lbl_Mail_Text2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text2_1
        '
        Me.lbl_Mail_Text2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text2_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text2_1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text2_1.Location = New System.Drawing.Point(291, 206)
        Me.lbl_Mail_Text2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text2_1.Name = "lbl_Mail_Text2_1"
        Me.lbl_Mail_Text2_1.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text2_1.TabIndex = 180
        Me.lbl_Mail_Text2_1.Text = "1. Text"
        Me.lbl_Mail_Text2_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Mail_Textfeld2
        '
        Me.chk_Mail_Textfeld2.AutoSize = True
        Me.chk_Mail_Textfeld2.Location = New System.Drawing.Point(122, 207)
        Me.chk_Mail_Textfeld2.Name = "chk_Mail_Textfeld2"
        Me.chk_Mail_Textfeld2.Size = New System.Drawing.Size(168, 20)
        Me.chk_Mail_Textfeld2.TabIndex = 179
        Me.chk_Mail_Textfeld2.Text = "2. Textfeld verwenden"
        Me.chk_Mail_Textfeld2.UseVisualStyleBackColor = True
        '
        'tb_Mail_Text2
        '
        Me.tb_Mail_Text2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tb_Mail_Text2.Location = New System.Drawing.Point(199, 232)
        Me.tb_Mail_Text2.Multiline = True
        Me.tb_Mail_Text2.Name = "tb_Mail_Text2"
        Me.tb_Mail_Text2.Size = New System.Drawing.Size(745, 66)
        Me.tb_Mail_Text2.TabIndex = 178
        '
        'lbl_Mail_Text1_4
        '
        Me.lbl_Mail_Text1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text1_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text1_4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text1_4.Location = New System.Drawing.Point(483, 97)
        Me.lbl_Mail_Text1_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text1_4.Name = "lbl_Mail_Text1_4"
        Me.lbl_Mail_Text1_4.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text1_4.TabIndex = 176
        Me.lbl_Mail_Text1_4.Text = "4. Text"
        Me.lbl_Mail_Text1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text1_3
        '
        Me.lbl_Mail_Text1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text1_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text1_3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text1_3.Location = New System.Drawing.Point(419, 97)
        Me.lbl_Mail_Text1_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text1_3.Name = "lbl_Mail_Text1_3"
        Me.lbl_Mail_Text1_3.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text1_3.TabIndex = 175
        Me.lbl_Mail_Text1_3.Text = "3. Text"
        Me.lbl_Mail_Text1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text1_2
        '
        Me.lbl_Mail_Text1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text1_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text1_2.Location = New System.Drawing.Point(355, 97)
        Me.lbl_Mail_Text1_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text1_2.Name = "lbl_Mail_Text1_2"
        Me.lbl_Mail_Text1_2.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text1_2.TabIndex = 174
        Me.lbl_Mail_Text1_2.Text = "2. Text"
        Me.lbl_Mail_Text1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Mail_Text1_1
        '
        Me.lbl_Mail_Text1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Mail_Text1_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Mail_Text1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Mail_Text1_1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Mail_Text1_1.Location = New System.Drawing.Point(291, 97)
        Me.lbl_Mail_Text1_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Mail_Text1_1.Name = "lbl_Mail_Text1_1"
        Me.lbl_Mail_Text1_1.Size = New System.Drawing.Size(56, 21)
        Me.lbl_Mail_Text1_1.TabIndex = 173
        Me.lbl_Mail_Text1_1.Text = "1. Text"
        Me.lbl_Mail_Text1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Mail_Textfeld1
        '
        Me.chk_Mail_Textfeld1.AutoSize = True
        Me.chk_Mail_Textfeld1.Location = New System.Drawing.Point(122, 98)
        Me.chk_Mail_Textfeld1.Name = "chk_Mail_Textfeld1"
        Me.chk_Mail_Textfeld1.Size = New System.Drawing.Size(168, 20)
        Me.chk_Mail_Textfeld1.TabIndex = 172
        Me.chk_Mail_Textfeld1.Text = "1. Textfeld verwenden"
        Me.chk_Mail_Textfeld1.UseVisualStyleBackColor = True
        '
        'chk_Mail_Anrede_offiziell
        '
        Me.chk_Mail_Anrede_offiziell.AutoSize = True
        Me.chk_Mail_Anrede_offiziell.Location = New System.Drawing.Point(557, 37)
        Me.chk_Mail_Anrede_offiziell.Name = "chk_Mail_Anrede_offiziell"
        Me.chk_Mail_Anrede_offiziell.Size = New System.Drawing.Size(132, 20)
        Me.chk_Mail_Anrede_offiziell.TabIndex = 171
        Me.chk_Mail_Anrede_offiziell.Text = "offizielle Anrede"
        Me.chk_Mail_Anrede_offiziell.UseVisualStyleBackColor = True
        '
        'chk_Mail_Anrede_Nachname
        '
        Me.chk_Mail_Anrede_Nachname.AutoSize = True
        Me.chk_Mail_Anrede_Nachname.Location = New System.Drawing.Point(670, 90)
        Me.chk_Mail_Anrede_Nachname.Name = "chk_Mail_Anrede_Nachname"
        Me.chk_Mail_Anrede_Nachname.Size = New System.Drawing.Size(95, 20)
        Me.chk_Mail_Anrede_Nachname.TabIndex = 170
        Me.chk_Mail_Anrede_Nachname.Text = "Nachname"
        Me.chk_Mail_Anrede_Nachname.UseVisualStyleBackColor = True
        '
        'chk_Mail_Anrede_Vorname
        '
        Me.chk_Mail_Anrede_Vorname.AutoSize = True
        Me.chk_Mail_Anrede_Vorname.Location = New System.Drawing.Point(558, 88)
        Me.chk_Mail_Anrede_Vorname.Name = "chk_Mail_Anrede_Vorname"
        Me.chk_Mail_Anrede_Vorname.Size = New System.Drawing.Size(84, 20)
        Me.chk_Mail_Anrede_Vorname.TabIndex = 169
        Me.chk_Mail_Anrede_Vorname.Text = "Vorname"
        Me.chk_Mail_Anrede_Vorname.UseVisualStyleBackColor = True
        '
        'tb_Mail_Text1
        '
        Me.tb_Mail_Text1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.tb_Mail_Text1.Location = New System.Drawing.Point(199, 123)
        Me.tb_Mail_Text1.Multiline = True
        Me.tb_Mail_Text1.Name = "tb_Mail_Text1"
        Me.tb_Mail_Text1.Size = New System.Drawing.Size(745, 66)
        Me.tb_Mail_Text1.TabIndex = 168
        '
        'chk_Mail_Anrede
        '
        Me.chk_Mail_Anrede.AutoSize = True
        Me.chk_Mail_Anrede.Location = New System.Drawing.Point(123, 19)
        Me.chk_Mail_Anrede.Name = "chk_Mail_Anrede"
        Me.chk_Mail_Anrede.Size = New System.Drawing.Size(183, 20)
        Me.chk_Mail_Anrede.TabIndex = 167
        Me.chk_Mail_Anrede.Text = "Anredezeile  verwenden"
        Me.chk_Mail_Anrede.UseVisualStyleBackColor = True
        '
        'lbl_EMail_Anrede_löschen
        '
        Me.lbl_EMail_Anrede_löschen.BackColor = System.Drawing.Color.PeachPuff
        Me.lbl_EMail_Anrede_löschen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_EMail_Anrede_löschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_EMail_Anrede_löschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EMail_Anrede_löschen.Image = Global.DSA13_E1.My.Resources.Resources.schere
        Me.lbl_EMail_Anrede_löschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_EMail_Anrede_löschen.Location = New System.Drawing.Point(520, 39)
        Me.lbl_EMail_Anrede_löschen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_EMail_Anrede_löschen.Name = "lbl_EMail_Anrede_löschen"
        Me.lbl_EMail_Anrede_löschen.Size = New System.Drawing.Size(27, 25)
        Me.lbl_EMail_Anrede_löschen.TabIndex = 165
        Me.lbl_EMail_Anrede_löschen.Text = "-"
        Me.lbl_EMail_Anrede_löschen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbo_Email_Anreden
        '
        Me.cbo_Email_Anreden.FormattingEnabled = True
        Me.cbo_Email_Anreden.Location = New System.Drawing.Point(123, 40)
        Me.cbo_Email_Anreden.Name = "cbo_Email_Anreden"
        Me.cbo_Email_Anreden.Size = New System.Drawing.Size(395, 24)
        Me.cbo_Email_Anreden.TabIndex = 164
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Image = Global.DSA13_E1.My.Resources.Resources.Info48
        Me.Label72.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label72.Location = New System.Drawing.Point(10, 183)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(85, 56)
        Me.Label72.TabIndex = 108
        Me.Label72.Text = "Hilfe"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label55
        '
        Me.Label55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label55.Location = New System.Drawing.Point(119, 390)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(72, 21)
        Me.Label55.TabIndex = 74
        Me.Label55.Text = "2. Fußzeile"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_EMail_Fußzeile2
        '
        Me.tb_EMail_Fußzeile2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_EMail_Fußzeile2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_EMail_Fußzeile2.Location = New System.Drawing.Point(199, 390)
        Me.tb_EMail_Fußzeile2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_EMail_Fußzeile2.MaxLength = 0
        Me.tb_EMail_Fußzeile2.Name = "tb_EMail_Fußzeile2"
        Me.tb_EMail_Fußzeile2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_EMail_Fußzeile2.Size = New System.Drawing.Size(745, 22)
        Me.tb_EMail_Fußzeile2.TabIndex = 73
        '
        'Label56
        '
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label56.Location = New System.Drawing.Point(119, 364)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(72, 21)
        Me.Label56.TabIndex = 72
        Me.Label56.Text = "1. Fußzeile"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_EMail_Fußzeile1
        '
        Me.tb_EMail_Fußzeile1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_EMail_Fußzeile1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_EMail_Fußzeile1.Location = New System.Drawing.Point(199, 366)
        Me.tb_EMail_Fußzeile1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_EMail_Fußzeile1.MaxLength = 0
        Me.tb_EMail_Fußzeile1.Name = "tb_EMail_Fußzeile1"
        Me.tb_EMail_Fußzeile1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb_EMail_Fußzeile1.Size = New System.Drawing.Size(745, 22)
        Me.tb_EMail_Fußzeile1.TabIndex = 71
        '
        'chk_EMail_Fußzeilen
        '
        Me.chk_EMail_Fußzeilen.AutoSize = True
        Me.chk_EMail_Fußzeilen.Location = New System.Drawing.Point(122, 345)
        Me.chk_EMail_Fußzeilen.Name = "chk_EMail_Fußzeilen"
        Me.chk_EMail_Fußzeilen.Size = New System.Drawing.Size(233, 20)
        Me.chk_EMail_Fußzeilen.TabIndex = 70
        Me.chk_EMail_Fußzeilen.Text = "Fußzeilen in die E-Mail einfügen"
        Me.chk_EMail_Fußzeilen.UseVisualStyleBackColor = True
        '
        'rdb_mail_Anrede_ohne_namen
        '
        Me.rdb_mail_Anrede_ohne_namen.AutoSize = True
        Me.rdb_mail_Anrede_ohne_namen.Checked = True
        Me.rdb_mail_Anrede_ohne_namen.Location = New System.Drawing.Point(558, 13)
        Me.rdb_mail_Anrede_ohne_namen.Name = "rdb_mail_Anrede_ohne_namen"
        Me.rdb_mail_Anrede_ohne_namen.Size = New System.Drawing.Size(107, 20)
        Me.rdb_mail_Anrede_ohne_namen.TabIndex = 69
        Me.rdb_mail_Anrede_ohne_namen.TabStop = True
        Me.rdb_mail_Anrede_ohne_namen.Text = "ohne Namen"
        Me.rdb_mail_Anrede_ohne_namen.UseVisualStyleBackColor = True
        '
        'chk_Mail_Signatur
        '
        Me.chk_Mail_Signatur.AutoSize = True
        Me.chk_Mail_Signatur.Location = New System.Drawing.Point(199, 425)
        Me.chk_Mail_Signatur.Name = "chk_Mail_Signatur"
        Me.chk_Mail_Signatur.Size = New System.Drawing.Size(105, 20)
        Me.chk_Mail_Signatur.TabIndex = 60
        Me.chk_Mail_Signatur.Text = "mit Signatur"
        Me.chk_Mail_Signatur.UseVisualStyleBackColor = True
        '
        'chk_Mail_fehlende_Disziplinen
        '
        Me.chk_Mail_fehlende_Disziplinen.AutoSize = True
        Me.chk_Mail_fehlende_Disziplinen.Location = New System.Drawing.Point(199, 311)
        Me.chk_Mail_fehlende_Disziplinen.Name = "chk_Mail_fehlende_Disziplinen"
        Me.chk_Mail_fehlende_Disziplinen.Size = New System.Drawing.Size(121, 20)
        Me.chk_Mail_fehlende_Disziplinen.TabIndex = 59
        Me.chk_Mail_fehlende_Disziplinen.Text = "mit Disziplinen"
        Me.chk_Mail_fehlende_Disziplinen.UseVisualStyleBackColor = True
        '
        'grp_Sparte_tauschen
        '
        Me.grp_Sparte_tauschen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Sparte_tauschen.Controls.Add(Me.GroupBox7)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label78)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label83)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label65)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label61)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_Gruppe2_Löschen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_Gruppe1_Löschen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_von_Gruppe2_Sparte)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_von_Sparte_Gruppe2)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_von_Gruppe2_Gruppe1)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_von_Gruppe1_Gruppe2)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_von_Gruppe1_Sparte)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_von_Sparte_Gruppe1)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label6)
        Me.grp_Sparte_tauschen.Controls.Add(Me.DaGr_Gruppe2)
        Me.grp_Sparte_tauschen.Controls.Add(Me.DaGr_Gruppe1)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_OhneZuordnung)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label66)
        Me.grp_Sparte_tauschen.Controls.Add(Me.tb_umbennen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.lbl_Umbennen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_Hilfe_tauschen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.Label43)
        Me.grp_Sparte_tauschen.Controls.Add(Me.lbl_Anzahl_Tauschen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.DaGr_Sparte)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_Bezeichnung_umbennen)
        Me.grp_Sparte_tauschen.Controls.Add(Me.btn_Sparte_tauschen_schließen)
        Me.grp_Sparte_tauschen.Location = New System.Drawing.Point(1313, 77)
        Me.grp_Sparte_tauschen.Name = "grp_Sparte_tauschen"
        Me.grp_Sparte_tauschen.Size = New System.Drawing.Size(165, 28)
        Me.grp_Sparte_tauschen.TabIndex = 23
        Me.grp_Sparte_tauschen.TabStop = False
        Me.grp_Sparte_tauschen.Text = "Sparte / Klasse / Gruppen umorganisieren"
        Me.grp_Sparte_tauschen.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Yellow
        Me.GroupBox7.Controls.Add(Me.rdb_Bezeichnung_kopieren)
        Me.GroupBox7.Controls.Add(Me.rdb_Bezeichnung_verschieben)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(71, 25)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(217, 73)
        Me.GroupBox7.TabIndex = 163
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Modus wählen:"
        '
        'rdb_Bezeichnung_kopieren
        '
        Me.rdb_Bezeichnung_kopieren.AutoSize = True
        Me.rdb_Bezeichnung_kopieren.Location = New System.Drawing.Point(6, 41)
        Me.rdb_Bezeichnung_kopieren.Name = "rdb_Bezeichnung_kopieren"
        Me.rdb_Bezeichnung_kopieren.Size = New System.Drawing.Size(182, 21)
        Me.rdb_Bezeichnung_kopieren.TabIndex = 163
        Me.rdb_Bezeichnung_kopieren.Text = "Bezeichnung kopieren"
        Me.rdb_Bezeichnung_kopieren.UseVisualStyleBackColor = True
        '
        'rdb_Bezeichnung_verschieben
        '
        Me.rdb_Bezeichnung_verschieben.AutoSize = True
        Me.rdb_Bezeichnung_verschieben.Checked = True
        Me.rdb_Bezeichnung_verschieben.Location = New System.Drawing.Point(6, 20)
        Me.rdb_Bezeichnung_verschieben.Name = "rdb_Bezeichnung_verschieben"
        Me.rdb_Bezeichnung_verschieben.Size = New System.Drawing.Size(206, 21)
        Me.rdb_Bezeichnung_verschieben.TabIndex = 162
        Me.rdb_Bezeichnung_verschieben.TabStop = True
        Me.rdb_Bezeichnung_verschieben.Text = "Bezeichnung verschieben"
        Me.rdb_Bezeichnung_verschieben.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label78.Location = New System.Drawing.Point(363, 326)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(29, 16)
        Me.Label78.TabIndex = 159
        Me.Label78.Text = "F 9"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label83.Location = New System.Drawing.Point(359, 423)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(37, 16)
        Me.Label83.TabIndex = 158
        Me.Label83.Text = "F 10"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label65.Location = New System.Drawing.Point(773, 331)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(37, 16)
        Me.Label65.TabIndex = 157
        Me.Label65.Text = "F 11"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label61.Location = New System.Drawing.Point(771, 425)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(37, 16)
        Me.Label61.TabIndex = 156
        Me.Label61.Text = "F 12"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_von_Gruppe2_Sparte
        '
        Me.btn_von_Gruppe2_Sparte.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_von_Gruppe2_Sparte.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_von_Gruppe2_Sparte.Enabled = False
        Me.btn_von_Gruppe2_Sparte.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_von_Gruppe2_Sparte.Image = CType(resources.GetObject("btn_von_Gruppe2_Sparte.Image"), System.Drawing.Image)
        Me.btn_von_Gruppe2_Sparte.Location = New System.Drawing.Point(318, 180)
        Me.btn_von_Gruppe2_Sparte.Name = "btn_von_Gruppe2_Sparte"
        Me.btn_von_Gruppe2_Sparte.Size = New System.Drawing.Size(449, 43)
        Me.btn_von_Gruppe2_Sparte.TabIndex = 151
        Me.btn_von_Gruppe2_Sparte.Text = "nach Sparte verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F 8"
        Me.btn_von_Gruppe2_Sparte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_von_Gruppe2_Sparte.UseVisualStyleBackColor = False
        '
        'btn_von_Sparte_Gruppe2
        '
        Me.btn_von_Sparte_Gruppe2.BackColor = System.Drawing.Color.AntiqueWhite
        Me.btn_von_Sparte_Gruppe2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_von_Sparte_Gruppe2.Enabled = False
        Me.btn_von_Sparte_Gruppe2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_von_Sparte_Gruppe2.Image = CType(resources.GetObject("btn_von_Sparte_Gruppe2.Image"), System.Drawing.Image)
        Me.btn_von_Sparte_Gruppe2.Location = New System.Drawing.Point(318, 130)
        Me.btn_von_Sparte_Gruppe2.Name = "btn_von_Sparte_Gruppe2"
        Me.btn_von_Sparte_Gruppe2.Size = New System.Drawing.Size(449, 47)
        Me.btn_von_Sparte_Gruppe2.TabIndex = 150
        Me.btn_von_Sparte_Gruppe2.Text = "nach Gruppe 2 verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F 7"
        Me.btn_von_Sparte_Gruppe2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_von_Sparte_Gruppe2.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(77, 101)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 23)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Sparte/Klasse"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DaGr_Gruppe2
        '
        Me.DaGr_Gruppe2.AllowUserToAddRows = False
        Me.DaGr_Gruppe2.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe2.ColumnHeadersHeight = 21
        Me.DaGr_Gruppe2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Gruppe2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        Me.DaGr_Gruppe2.Location = New System.Drawing.Point(834, 128)
        Me.DaGr_Gruppe2.MultiSelect = False
        Me.DaGr_Gruppe2.Name = "DaGr_Gruppe2"
        Me.DaGr_Gruppe2.ReadOnly = True
        Me.DaGr_Gruppe2.RowHeadersVisible = False
        Me.DaGr_Gruppe2.RowHeadersWidth = 51
        Me.DaGr_Gruppe2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe2.Size = New System.Drawing.Size(151, 253)
        Me.DaGr_Gruppe2.TabIndex = 144
        Me.DaGr_Gruppe2.TabStop = False
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N0"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn8.HeaderText = "Anzahl"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn9.HeaderText = "Gruppe2"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 87
        '
        'DaGr_Gruppe1
        '
        Me.DaGr_Gruppe1.AllowUserToAddRows = False
        Me.DaGr_Gruppe1.AllowUserToDeleteRows = False
        Me.DaGr_Gruppe1.ColumnHeadersHeight = 21
        Me.DaGr_Gruppe1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Gruppe1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn7})
        Me.DaGr_Gruppe1.Location = New System.Drawing.Point(428, 262)
        Me.DaGr_Gruppe1.MultiSelect = False
        Me.DaGr_Gruppe1.Name = "DaGr_Gruppe1"
        Me.DaGr_Gruppe1.ReadOnly = True
        Me.DaGr_Gruppe1.RowHeadersVisible = False
        Me.DaGr_Gruppe1.RowHeadersWidth = 51
        Me.DaGr_Gruppe1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Gruppe1.Size = New System.Drawing.Size(170, 191)
        Me.DaGr_Gruppe1.TabIndex = 143
        Me.DaGr_Gruppe1.TabStop = False
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N0"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn5.HeaderText = "Anzahl"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn7.HeaderText = "Gruppe1"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 87
        '
        'btn_OhneZuordnung
        '
        Me.btn_OhneZuordnung.BackColor = System.Drawing.Color.AntiqueWhite
        Me.btn_OhneZuordnung.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OhneZuordnung.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_OhneZuordnung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_OhneZuordnung.Location = New System.Drawing.Point(292, 16)
        Me.btn_OhneZuordnung.Name = "btn_OhneZuordnung"
        Me.btn_OhneZuordnung.Size = New System.Drawing.Size(447, 31)
        Me.btn_OhneZuordnung.TabIndex = 142
        Me.btn_OhneZuordnung.Text = "Sparte/ Klasse,  Gruppe 1 oder Gruppe 2 auswählen"
        Me.btn_OhneZuordnung.UseVisualStyleBackColor = False
        '
        'Label66
        '
        Me.Label66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label66.Location = New System.Drawing.Point(831, 101)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(124, 23)
        Me.Label66.TabIndex = 139
        Me.Label66.Text = "Gruppe 2"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tb_umbennen
        '
        Me.tb_umbennen.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tb_umbennen.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_umbennen.Location = New System.Drawing.Point(292, 91)
        Me.tb_umbennen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tb_umbennen.MaxLength = 35
        Me.tb_umbennen.Name = "tb_umbennen"
        Me.tb_umbennen.Size = New System.Drawing.Size(341, 25)
        Me.tb_umbennen.TabIndex = 132
        '
        'lbl_Umbennen
        '
        Me.lbl_Umbennen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Umbennen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Umbennen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Umbennen.Location = New System.Drawing.Point(409, 59)
        Me.lbl_Umbennen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Umbennen.Name = "lbl_Umbennen"
        Me.lbl_Umbennen.Size = New System.Drawing.Size(125, 32)
        Me.lbl_Umbennen.TabIndex = 131
        Me.lbl_Umbennen.Text = "umbennen nach:"
        Me.lbl_Umbennen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Hilfe_tauschen
        '
        Me.btn_Hilfe_tauschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_Hilfe_tauschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Hilfe_tauschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Hilfe_tauschen.Image = Global.DSA13_E1.My.Resources.Resources.Info48
        Me.btn_Hilfe_tauschen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hilfe_tauschen.Location = New System.Drawing.Point(9, 69)
        Me.btn_Hilfe_tauschen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btn_Hilfe_tauschen.Name = "btn_Hilfe_tauschen"
        Me.btn_Hilfe_tauschen.Size = New System.Drawing.Size(54, 57)
        Me.btn_Hilfe_tauschen.TabIndex = 130
        Me.btn_Hilfe_tauschen.Text = "Hilfe"
        Me.btn_Hilfe_tauschen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Hilfe_tauschen.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label43.Location = New System.Drawing.Point(476, 229)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(88, 23)
        Me.Label43.TabIndex = 86
        Me.Label43.Text = "Gruppe 1"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Anzahl_Tauschen
        '
        Me.lbl_Anzahl_Tauschen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Anzahl_Tauschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Anzahl_Tauschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Anzahl_Tauschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Anzahl_Tauschen.Location = New System.Drawing.Point(819, 16)
        Me.lbl_Anzahl_Tauschen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Anzahl_Tauschen.Name = "lbl_Anzahl_Tauschen"
        Me.lbl_Anzahl_Tauschen.Size = New System.Drawing.Size(179, 70)
        Me.lbl_Anzahl_Tauschen.TabIndex = 82
        Me.lbl_Anzahl_Tauschen.Text = "alle Datensätze werden berücksichtigt," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auch gesperrte!"
        Me.lbl_Anzahl_Tauschen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DaGr_Sparte
        '
        Me.DaGr_Sparte.AllowUserToAddRows = False
        Me.DaGr_Sparte.AllowUserToDeleteRows = False
        Me.DaGr_Sparte.ColumnHeadersHeight = 21
        Me.DaGr_Sparte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Sparte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xAnzahl, Me.xSparte})
        Me.DaGr_Sparte.Location = New System.Drawing.Point(14, 135)
        Me.DaGr_Sparte.MultiSelect = False
        Me.DaGr_Sparte.Name = "DaGr_Sparte"
        Me.DaGr_Sparte.ReadOnly = True
        Me.DaGr_Sparte.RowHeadersVisible = False
        Me.DaGr_Sparte.RowHeadersWidth = 51
        Me.DaGr_Sparte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_Sparte.Size = New System.Drawing.Size(290, 220)
        Me.DaGr_Sparte.TabIndex = 81
        Me.DaGr_Sparte.TabStop = False
        '
        'xAnzahl
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N0"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.xAnzahl.DefaultCellStyle = DataGridViewCellStyle33
        Me.xAnzahl.HeaderText = "Anzahl"
        Me.xAnzahl.MinimumWidth = 6
        Me.xAnzahl.Name = "xAnzahl"
        Me.xAnzahl.ReadOnly = True
        Me.xAnzahl.Width = 60
        '
        'xSparte
        '
        Me.xSparte.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xSparte.DefaultCellStyle = DataGridViewCellStyle34
        Me.xSparte.HeaderText = "Sparte/Klasse"
        Me.xSparte.MaxInputLength = 15
        Me.xSparte.MinimumWidth = 6
        Me.xSparte.Name = "xSparte"
        Me.xSparte.ReadOnly = True
        Me.xSparte.Width = 120
        '
        'btn_Bezeichnung_umbennen
        '
        Me.btn_Bezeichnung_umbennen.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_Bezeichnung_umbennen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Bezeichnung_umbennen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Bezeichnung_umbennen.Image = Global.DSA13_E1.My.Resources.Resources.umbennen
        Me.btn_Bezeichnung_umbennen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Bezeichnung_umbennen.Location = New System.Drawing.Point(641, 79)
        Me.btn_Bezeichnung_umbennen.Name = "btn_Bezeichnung_umbennen"
        Me.btn_Bezeichnung_umbennen.Size = New System.Drawing.Size(134, 45)
        Me.btn_Bezeichnung_umbennen.TabIndex = 74
        Me.btn_Bezeichnung_umbennen.Text = "umbennen"
        Me.btn_Bezeichnung_umbennen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Bezeichnung_umbennen.UseVisualStyleBackColor = False
        '
        'btn_Anzeige_alle_Disziplinen_schließen
        '
        Me.btn_Anzeige_alle_Disziplinen_schließen.BackColor = System.Drawing.Color.Salmon
        Me.btn_Anzeige_alle_Disziplinen_schließen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Anzeige_alle_Disziplinen_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Anzeige_alle_Disziplinen_schließen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Anzeige_alle_Disziplinen_schließen.Image = Global.DSA13_E1.My.Resources.Resources.X_48x48
        Me.btn_Anzeige_alle_Disziplinen_schließen.Location = New System.Drawing.Point(6, 315)
        Me.btn_Anzeige_alle_Disziplinen_schließen.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.btn_Anzeige_alle_Disziplinen_schließen.Name = "btn_Anzeige_alle_Disziplinen_schließen"
        Me.btn_Anzeige_alle_Disziplinen_schließen.Size = New System.Drawing.Size(57, 57)
        Me.btn_Anzeige_alle_Disziplinen_schließen.TabIndex = 57
        Me.btn_Anzeige_alle_Disziplinen_schließen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Anzeige_alle_Disziplinen_schließen.UseVisualStyleBackColor = False
        '
        'DaGr_beste_Disziplinen
        '
        Me.DaGr_beste_Disziplinen.AllowUserToAddRows = False
        Me.DaGr_beste_Disziplinen.AllowUserToDeleteRows = False
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.White
        Me.DaGr_beste_Disziplinen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        Me.DaGr_beste_Disziplinen.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DaGr_beste_Disziplinen.ColumnHeadersHeight = 41
        Me.DaGr_beste_Disziplinen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_beste_Disziplinen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxxxDS, Me.xxxxGruppe, Me.xxxxStufe, Me.xxxxDisziplin, Me.xxxxWert, Me.xxxxDatum, Me.xxxxPrüfer, Me.xxxxAbnahmeort, Me.xxxxBemerkung})
        Me.DaGr_beste_Disziplinen.Location = New System.Drawing.Point(146, 22)
        Me.DaGr_beste_Disziplinen.MultiSelect = False
        Me.DaGr_beste_Disziplinen.Name = "DaGr_beste_Disziplinen"
        Me.DaGr_beste_Disziplinen.ReadOnly = True
        Me.DaGr_beste_Disziplinen.RowHeadersWidth = 51
        Me.DaGr_beste_Disziplinen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_beste_Disziplinen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_beste_Disziplinen.Size = New System.Drawing.Size(304, 197)
        Me.DaGr_beste_Disziplinen.TabIndex = 58
        Me.DaGr_beste_Disziplinen.TabStop = False
        '
        'xxxxDS
        '
        Me.xxxxDS.HeaderText = "DS"
        Me.xxxxDS.MinimumWidth = 6
        Me.xxxxDS.Name = "xxxxDS"
        Me.xxxxDS.ReadOnly = True
        Me.xxxxDS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxDS.Width = 51
        '
        'xxxxGruppe
        '
        DataGridViewCellStyle36.Format = "N0"
        DataGridViewCellStyle36.NullValue = Nothing
        Me.xxxxGruppe.DefaultCellStyle = DataGridViewCellStyle36
        Me.xxxxGruppe.HeaderText = "Gr."
        Me.xxxxGruppe.MinimumWidth = 6
        Me.xxxxGruppe.Name = "xxxxGruppe"
        Me.xxxxGruppe.ReadOnly = True
        Me.xxxxGruppe.Width = 51
        '
        'xxxxStufe
        '
        Me.xxxxStufe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxxStufe.HeaderText = "Stufe"
        Me.xxxxStufe.MinimumWidth = 6
        Me.xxxxStufe.Name = "xxxxStufe"
        Me.xxxxStufe.ReadOnly = True
        Me.xxxxStufe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxStufe.Width = 47
        '
        'xxxxDisziplin
        '
        Me.xxxxDisziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxxDisziplin.HeaderText = "Disziplin"
        Me.xxxxDisziplin.MinimumWidth = 6
        Me.xxxxDisziplin.Name = "xxxxDisziplin"
        Me.xxxxDisziplin.ReadOnly = True
        Me.xxxxDisziplin.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxDisziplin.Width = 68
        '
        'xxxxWert
        '
        Me.xxxxWert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxxWert.HeaderText = "Wert"
        Me.xxxxWert.MinimumWidth = 6
        Me.xxxxWert.Name = "xxxxWert"
        Me.xxxxWert.ReadOnly = True
        Me.xxxxWert.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxWert.Width = 44
        '
        'xxxxDatum
        '
        Me.xxxxDatum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.xxxxDatum.HeaderText = "Datum"
        Me.xxxxDatum.MinimumWidth = 6
        Me.xxxxDatum.Name = "xxxxDatum"
        Me.xxxxDatum.ReadOnly = True
        Me.xxxxDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxDatum.Width = 80
        '
        'xxxxPrüfer
        '
        Me.xxxxPrüfer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.xxxxPrüfer.DefaultCellStyle = DataGridViewCellStyle37
        Me.xxxxPrüfer.HeaderText = "Prüfer"
        Me.xxxxPrüfer.MinimumWidth = 6
        Me.xxxxPrüfer.Name = "xxxxPrüfer"
        Me.xxxxPrüfer.ReadOnly = True
        Me.xxxxPrüfer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxPrüfer.Width = 53
        '
        'xxxxAbnahmeort
        '
        Me.xxxxAbnahmeort.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.xxxxAbnahmeort.HeaderText = "Abnahmeort"
        Me.xxxxAbnahmeort.MinimumWidth = 6
        Me.xxxxAbnahmeort.Name = "xxxxAbnahmeort"
        Me.xxxxAbnahmeort.ReadOnly = True
        Me.xxxxAbnahmeort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxAbnahmeort.Width = 92
        '
        'xxxxBemerkung
        '
        Me.xxxxBemerkung.HeaderText = "Bemerkung"
        Me.xxxxBemerkung.MinimumWidth = 6
        Me.xxxxBemerkung.Name = "xxxxBemerkung"
        Me.xxxxBemerkung.ReadOnly = True
        Me.xxxxBemerkung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxxxBemerkung.Width = 125
        '
        'grp_Alle_Disziplinen
        '
        Me.grp_Alle_Disziplinen.BackColor = System.Drawing.Color.PeachPuff
        Me.grp_Alle_Disziplinen.Controls.Add(Me.DaGr_alleDisziplinen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.rdb_alle_Disziplinen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.rdb_aktuelle_besten_Disziplinen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.Label49)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.DaGr_Aktuelle_Disziplinen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.lbl_Info_alle_Disziplinen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.btn_Disziplin_übernehmen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.btn_Disziplin_löschen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.DaGr_beste_Disziplinen)
        Me.grp_Alle_Disziplinen.Controls.Add(Me.btn_Anzeige_alle_Disziplinen_schließen)
        Me.grp_Alle_Disziplinen.Location = New System.Drawing.Point(1333, 381)
        Me.grp_Alle_Disziplinen.Name = "grp_Alle_Disziplinen"
        Me.grp_Alle_Disziplinen.Size = New System.Drawing.Size(122, 32)
        Me.grp_Alle_Disziplinen.TabIndex = 24
        Me.grp_Alle_Disziplinen.TabStop = False
        Me.grp_Alle_Disziplinen.Text = "alle Disziplinen"
        Me.grp_Alle_Disziplinen.Visible = False
        '
        'DaGr_alleDisziplinen
        '
        Me.DaGr_alleDisziplinen.AllowUserToAddRows = False
        Me.DaGr_alleDisziplinen.AllowUserToDeleteRows = False
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        Me.DaGr_alleDisziplinen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle38
        Me.DaGr_alleDisziplinen.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DaGr_alleDisziplinen.ColumnHeadersHeight = 41
        Me.DaGr_alleDisziplinen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_alleDisziplinen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.yDS, Me.yGruppe, Me.yStufe, Me.yDisziplin, Me.yWert, Me.yDatum, Me.yPrüfer, Me.yAbnahmeOrt, Me.yBemerkung})
        Me.DaGr_alleDisziplinen.Location = New System.Drawing.Point(522, 18)
        Me.DaGr_alleDisziplinen.Name = "DaGr_alleDisziplinen"
        Me.DaGr_alleDisziplinen.ReadOnly = True
        Me.DaGr_alleDisziplinen.RowHeadersWidth = 51
        Me.DaGr_alleDisziplinen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DaGr_alleDisziplinen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DaGr_alleDisziplinen.Size = New System.Drawing.Size(318, 187)
        Me.DaGr_alleDisziplinen.TabIndex = 111
        Me.DaGr_alleDisziplinen.TabStop = False
        Me.DaGr_alleDisziplinen.Visible = False
        '
        'yDS
        '
        Me.yDS.HeaderText = "DS"
        Me.yDS.MinimumWidth = 6
        Me.yDS.Name = "yDS"
        Me.yDS.ReadOnly = True
        Me.yDS.Width = 51
        '
        'yGruppe
        '
        DataGridViewCellStyle39.Format = "N0"
        DataGridViewCellStyle39.NullValue = Nothing
        Me.yGruppe.DefaultCellStyle = DataGridViewCellStyle39
        Me.yGruppe.HeaderText = "Gr."
        Me.yGruppe.MinimumWidth = 6
        Me.yGruppe.Name = "yGruppe"
        Me.yGruppe.ReadOnly = True
        Me.yGruppe.Width = 51
        '
        'yStufe
        '
        Me.yStufe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.yStufe.HeaderText = "Stufe"
        Me.yStufe.MinimumWidth = 6
        Me.yStufe.Name = "yStufe"
        Me.yStufe.ReadOnly = True
        Me.yStufe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.yStufe.Width = 47
        '
        'yDisziplin
        '
        Me.yDisziplin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.yDisziplin.HeaderText = "Disziplin"
        Me.yDisziplin.MinimumWidth = 6
        Me.yDisziplin.Name = "yDisziplin"
        Me.yDisziplin.ReadOnly = True
        Me.yDisziplin.Width = 87
        '
        'yWert
        '
        Me.yWert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.yWert.HeaderText = "Wert"
        Me.yWert.MinimumWidth = 6
        Me.yWert.Name = "yWert"
        Me.yWert.ReadOnly = True
        Me.yWert.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.yWert.Width = 44
        '
        'yDatum
        '
        Me.yDatum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.yDatum.HeaderText = "Datum"
        Me.yDatum.MinimumWidth = 6
        Me.yDatum.Name = "yDatum"
        Me.yDatum.ReadOnly = True
        Me.yDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.yDatum.Width = 80
        '
        'yPrüfer
        '
        Me.yPrüfer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.yPrüfer.DefaultCellStyle = DataGridViewCellStyle40
        Me.yPrüfer.HeaderText = "Prüfer"
        Me.yPrüfer.MinimumWidth = 6
        Me.yPrüfer.Name = "yPrüfer"
        Me.yPrüfer.ReadOnly = True
        Me.yPrüfer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.yPrüfer.Width = 53
        '
        'yAbnahmeOrt
        '
        Me.yAbnahmeOrt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.yAbnahmeOrt.HeaderText = "Abnahmeort"
        Me.yAbnahmeOrt.MinimumWidth = 6
        Me.yAbnahmeOrt.Name = "yAbnahmeort"
        Me.yAbnahmeOrt.ReadOnly = True
        Me.yAbnahmeOrt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.yAbnahmeOrt.Width = 92
        '
        'yBemerkung
        '
        Me.yBemerkung.HeaderText = "Bemerkung"
        Me.yBemerkung.MinimumWidth = 6
        Me.yBemerkung.Name = "yBemerkung"
        Me.yBemerkung.ReadOnly = True
        Me.yBemerkung.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.yBemerkung.Width = 125
        '
        'rdb_alle_Disziplinen
        '
        Me.rdb_alle_Disziplinen.AutoSize = True
        Me.rdb_alle_Disziplinen.Location = New System.Drawing.Point(454, 335)
        Me.rdb_alle_Disziplinen.Name = "rdb_alle_Disziplinen"
        Me.rdb_alle_Disziplinen.Size = New System.Drawing.Size(200, 20)
        Me.rdb_alle_Disziplinen.TabIndex = 113
        Me.rdb_alle_Disziplinen.Text = "alle abgelegten Disziplinen"
        Me.rdb_alle_Disziplinen.UseVisualStyleBackColor = True
        '
        'rdb_aktuelle_besten_Disziplinen
        '
        Me.rdb_aktuelle_besten_Disziplinen.AutoSize = True
        Me.rdb_aktuelle_besten_Disziplinen.Checked = True
        Me.rdb_aktuelle_besten_Disziplinen.Location = New System.Drawing.Point(454, 315)
        Me.rdb_aktuelle_besten_Disziplinen.Name = "rdb_aktuelle_besten_Disziplinen"
        Me.rdb_aktuelle_besten_Disziplinen.Size = New System.Drawing.Size(181, 20)
        Me.rdb_aktuelle_besten_Disziplinen.TabIndex = 112
        Me.rdb_aktuelle_besten_Disziplinen.TabStop = True
        Me.rdb_aktuelle_besten_Disziplinen.Text = "aktuell beste Disziplinen"
        Me.rdb_aktuelle_besten_Disziplinen.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(436, 251)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(142, 48)
        Me.Label49.TabIndex = 110
        Me.Label49.Text = "Bei Änderungen:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ds_löschen beachten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datenintegration"
        Me.Label49.Visible = False
        '
        'DaGr_Aktuelle_Disziplinen
        '
        Me.DaGr_Aktuelle_Disziplinen.AllowUserToAddRows = False
        Me.DaGr_Aktuelle_Disziplinen.AllowUserToDeleteRows = False
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.White
        Me.DaGr_Aktuelle_Disziplinen.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        Me.DaGr_Aktuelle_Disziplinen.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DaGr_Aktuelle_Disziplinen.ColumnHeadersHeight = 41
        Me.DaGr_Aktuelle_Disziplinen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DaGr_Aktuelle_Disziplinen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxxDS, Me.xxxGruppe, Me.xxxStufe, Me.xxxDisziplin, Me.xxxWert, Me.xxxAbnahmedatum, Me.xxxPrüfer, Me.xxxAbnahmeort, Me.xxxBemerkung})
    End Sub

End Class
