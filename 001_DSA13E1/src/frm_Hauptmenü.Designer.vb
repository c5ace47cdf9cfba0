' Designerteil von frm_Hauptmenü: erzeugt alle deklarierten Steuerelemente in einem einfachen Layout.
Partial Class frm_Hauptmenü
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' Auswahl der installierten Drucker; der aktive Drucker wird im Load gesetzt.
        Try
            For Each strDrucker As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cbo_Drucker.Items.Add(strDrucker)
            Next
        Catch ex As Exception
        End Try
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PrintFehlerbericht = New System.Drawing.Printing.PrintDocument()
        Me.PrintGraphic = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.grp_Kundendaten = New System.Windows.Forms.GroupBox()
        Me.Grp_Restaurieren = New System.Windows.Forms.GroupBox()
        Me.grp_Datensicherungen = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_Ausdrucke_Info_schließen = New System.Windows.Forms.Label()
        Me.btn_Dateneingabe = New System.Windows.Forms.Button()
        Me.btn_Ausdrucke = New System.Windows.Forms.Button()
        Me.btn_Status = New System.Windows.Forms.Button()
        Me.btn_Auswertungen = New System.Windows.Forms.Button()
        Me.btn_Bestellungen = New System.Windows.Forms.Button()
        Me.btn_Prüfer = New System.Windows.Forms.Button()
        Me.btn_Kundendaten = New System.Windows.Forms.Button()
        Me.btn_Einstellungen = New System.Windows.Forms.Button()
        Me.btn_Restaurieren = New System.Windows.Forms.Button()
        Me.btn_Freischaltung = New System.Windows.Forms.Button()
        Me.btn_Update = New System.Windows.Forms.Button()
        Me.btn_Upload = New System.Windows.Forms.Button()
        Me.btn_EMail = New System.Windows.Forms.Button()
        Me.btn_Hilfe = New System.Windows.Forms.Button()
        Me.btn_Ende = New System.Windows.Forms.Button()
        Me.lbl_Programm = New System.Windows.Forms.Label()
        Me.picBox_Logo_Kunde = New System.Windows.Forms.PictureBox()
        Me.chk_Logo_Quadrat = New System.Windows.Forms.CheckBox()
        Me.btn_Logo_Löschen = New System.Windows.Forms.Button()
        Me.lbl_Plusversion = New System.Windows.Forms.Label()
        Me.lbl_Internetverbindung = New System.Windows.Forms.Label()
        Me.grp_Jahr_wählen = New System.Windows.Forms.GroupBox()
        Me.Lst_Jahre = New System.Windows.Forms.ListBox()
        Me.btn_neues_Jahr = New System.Windows.Forms.Button()
        Me.btn_Jahr_löschen = New System.Windows.Forms.Button()
        Me.grp_Modus = New System.Windows.Forms.GroupBox()
        Me.rdb_DSA_Modus = New System.Windows.Forms.RadioButton()
        Me.rdb_BJS_Modus = New System.Windows.Forms.RadioButton()
        Me.rdb_MK_Modus = New System.Windows.Forms.RadioButton()
        Me.lbl_Info_Programmmodus = New System.Windows.Forms.Label()
        Me.lbl_Datum_BJS = New System.Windows.Forms.Label()
        Me.lbl_Info_Modus = New System.Windows.Forms.Label()
        Me.chk_Sportfest_Modus_Riegen = New System.Windows.Forms.CheckBox()
        Me.chk_Sportfest_Modus_SN = New System.Windows.Forms.CheckBox()
        Me.lbl_info_Sportifest = New System.Windows.Forms.Label()
        Me.grp_Mehrkampf = New System.Windows.Forms.GroupBox()
        Me.lst_Mehrkampf = New System.Windows.Forms.ListBox()
        Me.lbl_MK_info = New System.Windows.Forms.Label()
        Me.lbl_MK_neu = New System.Windows.Forms.Label()
        Me.btn_MK_löschen = New System.Windows.Forms.Button()
        Me.grp_DK_Punktewertung = New System.Windows.Forms.GroupBox()
        Me.rdb_DK_PunkteWertung_mit_Ak = New System.Windows.Forms.RadioButton()
        Me.rdb_DK_PunkteWertung_ohne_Ak = New System.Windows.Forms.RadioButton()
        Me.chk_MK_mit_Behinderte = New System.Windows.Forms.CheckBox()
        Me.lbl_info_Behinderte = New System.Windows.Forms.Label()
        Me.grp_MK_Auswahl = New System.Windows.Forms.GroupBox()
        Me.rdb_MK3 = New System.Windows.Forms.RadioButton()
        Me.rdb_MK4 = New System.Windows.Forms.RadioButton()
        Me.rdb_MK5 = New System.Windows.Forms.RadioButton()
        Me.rdb_MK7 = New System.Windows.Forms.RadioButton()
        Me.rdb_MK9 = New System.Windows.Forms.RadioButton()
        Me.rdb_MK10 = New System.Windows.Forms.RadioButton()
        Me.MonthCalendar_MK = New System.Windows.Forms.MonthCalendar()
        Me.lbl_MK_speichern = New System.Windows.Forms.Label()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.lbl_Info_Lizenz = New System.Windows.Forms.Label()
        Me.lbl_Info_ProgrammStatus = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cbo_Drucker = New System.Windows.Forms.ComboBox()
        Me.lbl_OS = New System.Windows.Forms.Label()
        Me.lbl_User = New System.Windows.Forms.Label()
        Me.lbl_Programmpfad = New System.Windows.Forms.Label()
        Me.lbl_Sicherungspfad = New System.Windows.Forms.Label()
        Me.lbl_letzteRestauration = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lbl_Programm_Info = New System.Windows.Forms.Label()
        Me.lb_EMail = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.tb_Tastaurcodes = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tb_Organisation = New System.Windows.Forms.TextBox()
        Me.grp_OrgForm = New System.Windows.Forms.GroupBox()
        Me.rdb_Verein = New System.Windows.Forms.RadioButton()
        Me.rdb_Schule = New System.Windows.Forms.RadioButton()
        Me.rdb_BW = New System.Windows.Forms.RadioButton()
        Me.rdb_FW = New System.Windows.Forms.RadioButton()
        Me.rdb_Polizei = New System.Windows.Forms.RadioButton()
        Me.rdb_Bundespolizei = New System.Windows.Forms.RadioButton()
        Me.rdb_Zoll = New System.Windows.Forms.RadioButton()
        Me.rdb_Ausland = New System.Windows.Forms.RadioButton()
        Me.rdb_Sonstiges = New System.Windows.Forms.RadioButton()
        Me.tb_SonstigebyOrgForm = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbo_LSB = New System.Windows.Forms.ComboBox()
        Me.lbl_KSB = New System.Windows.Forms.Label()
        Me.cbo_KSB = New System.Windows.Forms.ComboBox()
        Me.lbl_SSV = New System.Windows.Forms.Label()
        Me.cbo_NRW_SSV = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tb_EMail_KSB = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tb_VereinsNr = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tb_IdentNr = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tb_AuswertungSEIT = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tb_PLZ_Verein = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tb_Ort_Verein = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tb_Weg_Verein = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tb_Name = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tb_EMail_Ansprechpartner = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tb_Telefon = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tb_Fax = New System.Windows.Forms.TextBox()
        Me.grp_Rechnungsadresse = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tb_Rechnung_Name = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tb_Weg = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tb_PLZ = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tb_Ort = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tb_Konto = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tb_BLZ = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tb_Bank = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btn_Hilfe_Vereinsdaten = New System.Windows.Forms.Button()
        Me.btn_schließen_Kundendaten = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DaGr_Backup = New System.Windows.Forms.DataGridView()
        Me.lbl_Protokolle = New System.Windows.Forms.Label()
        Me.DaGr_Backup_PC = New System.Windows.Forms.DataGridView()
        Me.btn_PCnachSicherungen_durchsuchen = New System.Windows.Forms.Button()
        Me.lst_Volumes = New System.Windows.Forms.ListBox()
        Me.btn_Selber_Suchen = New System.Windows.Forms.Button()
        Me.btn_Suche_beenden = New System.Windows.Forms.Button()
        Me.btn_Protokolle_suchen = New System.Windows.Forms.Button()
        Me.chk_ZippDatei_suchen = New System.Windows.Forms.CheckBox()
        Me.chk_Zip_Archive = New System.Windows.Forms.CheckBox()
        Me.ProgBar = New System.Windows.Forms.ProgressBar()
        Me.lb_Gefunden = New System.Windows.Forms.Label()
        Me.LstBox_Restauration_PC = New System.Windows.Forms.ListBox()
        Me.cmd_Hilfe = New System.Windows.Forms.Button()
        Me.btn_zurück_Restaurieren = New System.Windows.Forms.Button()
        Me.DaGr_Datensicherungen = New System.Windows.Forms.DataGridView()
        Me.btn_Hilfe_anzeigen = New System.Windows.Forms.Button()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.intDSNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Urkunde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xvom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.xDateiname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusDatenweg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusDS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLogIN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        CType(Me.DaGr_Backup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Backup_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DaGr_Datensicherungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox_Logo_Kunde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Kundendaten.SuspendLayout()
        Me.Grp_Restaurieren.SuspendLayout()
        Me.grp_Datensicherungen.SuspendLayout()
        Me.grp_Jahr_wählen.SuspendLayout()
        Me.grp_Modus.SuspendLayout()
        Me.grp_Mehrkampf.SuspendLayout()
        Me.grp_DK_Punktewertung.SuspendLayout()
        Me.grp_MK_Auswahl.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_OrgForm.SuspendLayout()
        Me.grp_Rechnungsadresse.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Kundendaten
        '
        Me.grp_Kundendaten.Location = New System.Drawing.Point(150, 60)
        Me.grp_Kundendaten.Size = New System.Drawing.Size(1105, 625)
        Me.grp_Kundendaten.Name = "grp_Kundendaten"
        Me.grp_Kundendaten.TabIndex = 0
        Me.grp_Kundendaten.Text = "Vereins-/Schuldaten"
        Me.grp_Kundendaten.Visible = False
        '
        'Grp_Restaurieren
        '
        Me.Grp_Restaurieren.Location = New System.Drawing.Point(150, 60)
        Me.Grp_Restaurieren.Size = New System.Drawing.Size(1105, 625)
        Me.Grp_Restaurieren.Name = "Grp_Restaurieren"
        Me.Grp_Restaurieren.TabIndex = 1
        Me.Grp_Restaurieren.Text = " Daten wiederherstellen"
        Me.Grp_Restaurieren.Visible = False
        '
        'grp_Datensicherungen
        '
        Me.grp_Datensicherungen.Location = New System.Drawing.Point(150, 60)
        Me.grp_Datensicherungen.Size = New System.Drawing.Size(800, 420)
        Me.grp_Datensicherungen.Name = "grp_Datensicherungen"
        Me.grp_Datensicherungen.TabIndex = 2
        Me.grp_Datensicherungen.Text = "gefundene Datensicherungen - bitte eine Datensicherung wählen"
        Me.grp_Datensicherungen.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(590, 500)
        Me.Label5.Size = New System.Drawing.Size(420, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Hinweis: Ausdrucke werden über den gewählten Drucker ausgegeben."
        Me.Label5.Visible = False
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.BackColor = System.Drawing.Color.LightYellow
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(1014, 500)
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Visible = False
        '
        'lbl_Ausdrucke_Info_schließen
        '
        Me.lbl_Ausdrucke_Info_schließen.Location = New System.Drawing.Point(990, 500)
        Me.lbl_Ausdrucke_Info_schließen.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Ausdrucke_Info_schließen.Name = "lbl_Ausdrucke_Info_schließen"
        Me.lbl_Ausdrucke_Info_schließen.TabIndex = 4
        Me.lbl_Ausdrucke_Info_schließen.Text = "X"
        Me.lbl_Ausdrucke_Info_schließen.Visible = False
        '
        'btn_Dateneingabe
        '
        Me.btn_Dateneingabe.Location = New System.Drawing.Point(8, 62)
        Me.btn_Dateneingabe.Size = New System.Drawing.Size(134, 40)
        Me.btn_Dateneingabe.Name = "btn_Dateneingabe"
        Me.btn_Dateneingabe.TabIndex = 5
        Me.btn_Dateneingabe.Text = "Dateneingabe"
        Me.btn_Dateneingabe.UseVisualStyleBackColor = False
        Me.btn_Dateneingabe.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Ausdrucke
        '
        Me.btn_Ausdrucke.Location = New System.Drawing.Point(8, 106)
        Me.btn_Ausdrucke.Size = New System.Drawing.Size(134, 40)
        Me.btn_Ausdrucke.Name = "btn_Ausdrucke"
        Me.btn_Ausdrucke.TabIndex = 6
        Me.btn_Ausdrucke.Text = "Ausdrucke"
        Me.btn_Ausdrucke.UseVisualStyleBackColor = False
        Me.btn_Ausdrucke.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Status
        '
        Me.btn_Status.Location = New System.Drawing.Point(8, 150)
        Me.btn_Status.Size = New System.Drawing.Size(134, 40)
        Me.btn_Status.Name = "btn_Status"
        Me.btn_Status.TabIndex = 7
        Me.btn_Status.Text = "Status Sportabzeichen"
        Me.btn_Status.UseVisualStyleBackColor = False
        Me.btn_Status.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Auswertungen
        '
        Me.btn_Auswertungen.Location = New System.Drawing.Point(8, 194)
        Me.btn_Auswertungen.Size = New System.Drawing.Size(134, 40)
        Me.btn_Auswertungen.Name = "btn_Auswertungen"
        Me.btn_Auswertungen.TabIndex = 8
        Me.btn_Auswertungen.Text = "Auswertungen"
        Me.btn_Auswertungen.UseVisualStyleBackColor = False
        Me.btn_Auswertungen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Bestellungen
        '
        Me.btn_Bestellungen.Location = New System.Drawing.Point(8, 238)
        Me.btn_Bestellungen.Size = New System.Drawing.Size(134, 40)
        Me.btn_Bestellungen.Name = "btn_Bestellungen"
        Me.btn_Bestellungen.TabIndex = 9
        Me.btn_Bestellungen.Text = "Bestellungen"
        Me.btn_Bestellungen.UseVisualStyleBackColor = False
        Me.btn_Bestellungen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Prüfer
        '
        Me.btn_Prüfer.Location = New System.Drawing.Point(8, 282)
        Me.btn_Prüfer.Size = New System.Drawing.Size(134, 40)
        Me.btn_Prüfer.Name = "btn_Prüfer"
        Me.btn_Prüfer.TabIndex = 10
        Me.btn_Prüfer.Text = "Prüfer"
        Me.btn_Prüfer.UseVisualStyleBackColor = False
        Me.btn_Prüfer.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Kundendaten
        '
        Me.btn_Kundendaten.Location = New System.Drawing.Point(8, 326)
        Me.btn_Kundendaten.Size = New System.Drawing.Size(134, 40)
        Me.btn_Kundendaten.Name = "btn_Kundendaten"
        Me.btn_Kundendaten.TabIndex = 11
        Me.btn_Kundendaten.Text = "Vereins-/Schuldaten"
        Me.btn_Kundendaten.UseVisualStyleBackColor = False
        Me.btn_Kundendaten.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Einstellungen
        '
        Me.btn_Einstellungen.Location = New System.Drawing.Point(8, 370)
        Me.btn_Einstellungen.Size = New System.Drawing.Size(134, 40)
        Me.btn_Einstellungen.Name = "btn_Einstellungen"
        Me.btn_Einstellungen.TabIndex = 12
        Me.btn_Einstellungen.Text = "Einstellungen"
        Me.btn_Einstellungen.UseVisualStyleBackColor = False
        Me.btn_Einstellungen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Restaurieren
        '
        Me.btn_Restaurieren.Location = New System.Drawing.Point(8, 414)
        Me.btn_Restaurieren.Size = New System.Drawing.Size(134, 40)
        Me.btn_Restaurieren.Name = "btn_Restaurieren"
        Me.btn_Restaurieren.TabIndex = 13
        Me.btn_Restaurieren.Text = "Daten wiederherstellen"
        Me.btn_Restaurieren.UseVisualStyleBackColor = False
        Me.btn_Restaurieren.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Freischaltung
        '
        Me.btn_Freischaltung.Location = New System.Drawing.Point(8, 458)
        Me.btn_Freischaltung.Size = New System.Drawing.Size(134, 40)
        Me.btn_Freischaltung.Name = "btn_Freischaltung"
        Me.btn_Freischaltung.TabIndex = 14
        Me.btn_Freischaltung.Text = "Lizenz / Bestellung"
        Me.btn_Freischaltung.UseVisualStyleBackColor = False
        Me.btn_Freischaltung.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Update
        '
        Me.btn_Update.Location = New System.Drawing.Point(8, 502)
        Me.btn_Update.Size = New System.Drawing.Size(134, 40)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.TabIndex = 15
        Me.btn_Update.Text = "Update suchen"
        Me.btn_Update.UseVisualStyleBackColor = False
        Me.btn_Update.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Upload
        '
        Me.btn_Upload.Location = New System.Drawing.Point(8, 546)
        Me.btn_Upload.Size = New System.Drawing.Size(134, 40)
        Me.btn_Upload.Name = "btn_Upload"
        Me.btn_Upload.TabIndex = 16
        Me.btn_Upload.Text = "Upload"
        Me.btn_Upload.UseVisualStyleBackColor = False
        Me.btn_Upload.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_EMail
        '
        Me.btn_EMail.Location = New System.Drawing.Point(8, 590)
        Me.btn_EMail.Size = New System.Drawing.Size(134, 40)
        Me.btn_EMail.Name = "btn_EMail"
        Me.btn_EMail.TabIndex = 17
        Me.btn_EMail.Text = "E-Mail an Support"
        Me.btn_EMail.UseVisualStyleBackColor = False
        Me.btn_EMail.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.Location = New System.Drawing.Point(8, 634)
        Me.btn_Hilfe.Size = New System.Drawing.Size(134, 40)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.TabIndex = 18
        Me.btn_Hilfe.Text = "Hilfe"
        Me.btn_Hilfe.UseVisualStyleBackColor = False
        Me.btn_Hilfe.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Ende
        '
        Me.btn_Ende.Location = New System.Drawing.Point(8, 678)
        Me.btn_Ende.Size = New System.Drawing.Size(134, 40)
        Me.btn_Ende.Name = "btn_Ende"
        Me.btn_Ende.TabIndex = 19
        Me.btn_Ende.Text = "Programm beenden"
        Me.btn_Ende.UseVisualStyleBackColor = False
        Me.btn_Ende.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'lbl_Programm
        '
        Me.lbl_Programm.Location = New System.Drawing.Point(150, 6)
        Me.lbl_Programm.Size = New System.Drawing.Size(710, 50)
        Me.lbl_Programm.Name = "lbl_Programm"
        Me.lbl_Programm.TabIndex = 20
        Me.lbl_Programm.Text = "DSA13_E1"
        Me.lbl_Programm.Font = New System.Drawing.Font("Microsoft Sans Serif", 14!, System.Drawing.FontStyle.Bold)
        '
        'picBox_Logo_Kunde
        '
        Me.picBox_Logo_Kunde.Location = New System.Drawing.Point(870, 6)
        Me.picBox_Logo_Kunde.Size = New System.Drawing.Size(135, 75)
        Me.picBox_Logo_Kunde.Name = "picBox_Logo_Kunde"
        Me.picBox_Logo_Kunde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBox_Logo_Kunde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBox_Logo_Kunde.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'chk_Logo_Quadrat
        '
        Me.chk_Logo_Quadrat.Location = New System.Drawing.Point(1010, 6)
        Me.chk_Logo_Quadrat.Size = New System.Drawing.Size(130, 22)
        Me.chk_Logo_Quadrat.Name = "chk_Logo_Quadrat"
        Me.chk_Logo_Quadrat.TabIndex = 21
        Me.chk_Logo_Quadrat.Text = "Logo quadratisch"
        '
        'btn_Logo_Löschen
        '
        Me.btn_Logo_Löschen.Location = New System.Drawing.Point(1010, 32)
        Me.btn_Logo_Löschen.Size = New System.Drawing.Size(130, 26)
        Me.btn_Logo_Löschen.Name = "btn_Logo_Löschen"
        Me.btn_Logo_Löschen.TabIndex = 22
        Me.btn_Logo_Löschen.Text = "Logo löschen"
        Me.btn_Logo_Löschen.UseVisualStyleBackColor = False
        Me.btn_Logo_Löschen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'lbl_Plusversion
        '
        Me.lbl_Plusversion.Location = New System.Drawing.Point(1145, 6)
        Me.lbl_Plusversion.Size = New System.Drawing.Size(110, 22)
        Me.lbl_Plusversion.Name = "lbl_Plusversion"
        Me.lbl_Plusversion.TabIndex = 23
        Me.lbl_Plusversion.Text = "PLUS-Version"
        Me.lbl_Plusversion.Visible = False
        Me.lbl_Plusversion.ForeColor = System.Drawing.Color.DarkGreen
        '
        'lbl_Internetverbindung
        '
        Me.lbl_Internetverbindung.Location = New System.Drawing.Point(1145, 32)
        Me.lbl_Internetverbindung.Size = New System.Drawing.Size(110, 50)
        Me.lbl_Internetverbindung.Name = "lbl_Internetverbindung"
        Me.lbl_Internetverbindung.TabIndex = 24
        Me.lbl_Internetverbindung.Text = ""
        Me.lbl_Internetverbindung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'grp_Jahr_wählen
        '
        Me.grp_Jahr_wählen.Location = New System.Drawing.Point(150, 62)
        Me.grp_Jahr_wählen.Size = New System.Drawing.Size(205, 300)
        Me.grp_Jahr_wählen.Name = "grp_Jahr_wählen"
        Me.grp_Jahr_wählen.TabIndex = 25
        Me.grp_Jahr_wählen.Text = "DSA-Jahr"
        '
        'Lst_Jahre
        '
        Me.Lst_Jahre.Location = New System.Drawing.Point(8, 20)
        Me.Lst_Jahre.Size = New System.Drawing.Size(80, 270)
        Me.Lst_Jahre.Name = "Lst_Jahre"
        Me.Lst_Jahre.TabIndex = 26
        '
        'btn_neues_Jahr
        '
        Me.btn_neues_Jahr.Location = New System.Drawing.Point(95, 20)
        Me.btn_neues_Jahr.Size = New System.Drawing.Size(102, 70)
        Me.btn_neues_Jahr.Name = "btn_neues_Jahr"
        Me.btn_neues_Jahr.TabIndex = 27
        Me.btn_neues_Jahr.Text = "neues Jahr anlegen"
        Me.btn_neues_Jahr.UseVisualStyleBackColor = False
        Me.btn_neues_Jahr.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Jahr_löschen
        '
        Me.btn_Jahr_löschen.Location = New System.Drawing.Point(95, 100)
        Me.btn_Jahr_löschen.Size = New System.Drawing.Size(102, 70)
        Me.btn_Jahr_löschen.Name = "btn_Jahr_löschen"
        Me.btn_Jahr_löschen.TabIndex = 28
        Me.btn_Jahr_löschen.Text = "Jahr löschen"
        Me.btn_Jahr_löschen.UseVisualStyleBackColor = False
        Me.btn_Jahr_löschen.Visible = False
        Me.btn_Jahr_löschen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'grp_Modus
        '
        Me.grp_Modus.Location = New System.Drawing.Point(365, 62)
        Me.grp_Modus.Size = New System.Drawing.Size(215, 130)
        Me.grp_Modus.Name = "grp_Modus"
        Me.grp_Modus.TabIndex = 29
        Me.grp_Modus.Text = "Programmmodus"
        Me.grp_Modus.Visible = False
        '
        'rdb_DSA_Modus
        '
        Me.rdb_DSA_Modus.Location = New System.Drawing.Point(10, 20)
        Me.rdb_DSA_Modus.Size = New System.Drawing.Size(170, 22)
        Me.rdb_DSA_Modus.Name = "rdb_DSA_Modus"
        Me.rdb_DSA_Modus.TabIndex = 30
        Me.rdb_DSA_Modus.Text = "Sportabzeichen (DSA)"
        '
        'rdb_BJS_Modus
        '
        Me.rdb_BJS_Modus.Location = New System.Drawing.Point(10, 45)
        Me.rdb_BJS_Modus.Size = New System.Drawing.Size(170, 22)
        Me.rdb_BJS_Modus.Name = "rdb_BJS_Modus"
        Me.rdb_BJS_Modus.TabIndex = 31
        Me.rdb_BJS_Modus.Text = "Bundesjugendspiele (BJS)"
        '
        'rdb_MK_Modus
        '
        Me.rdb_MK_Modus.Location = New System.Drawing.Point(10, 70)
        Me.rdb_MK_Modus.Size = New System.Drawing.Size(170, 22)
        Me.rdb_MK_Modus.Name = "rdb_MK_Modus"
        Me.rdb_MK_Modus.TabIndex = 32
        Me.rdb_MK_Modus.Text = "Mehrkampf (MK)"
        '
        'lbl_Info_Programmmodus
        '
        Me.lbl_Info_Programmmodus.Location = New System.Drawing.Point(185, 20)
        Me.lbl_Info_Programmmodus.Size = New System.Drawing.Size(22, 22)
        Me.lbl_Info_Programmmodus.Name = "lbl_Info_Programmmodus"
        Me.lbl_Info_Programmmodus.TabIndex = 33
        Me.lbl_Info_Programmmodus.Text = "?"
        Me.lbl_Info_Programmmodus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Programmmodus.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'lbl_Datum_BJS
        '
        Me.lbl_Datum_BJS.Location = New System.Drawing.Point(28, 95)
        Me.lbl_Datum_BJS.Size = New System.Drawing.Size(180, 22)
        Me.lbl_Datum_BJS.Name = "lbl_Datum_BJS"
        Me.lbl_Datum_BJS.TabIndex = 34
        Me.lbl_Datum_BJS.Text = ""
        Me.lbl_Datum_BJS.Visible = False
        '
        'lbl_Info_Modus
        '
        Me.lbl_Info_Modus.Location = New System.Drawing.Point(365, 196)
        Me.lbl_Info_Modus.Size = New System.Drawing.Size(215, 22)
        Me.lbl_Info_Modus.Name = "lbl_Info_Modus"
        Me.lbl_Info_Modus.TabIndex = 35
        Me.lbl_Info_Modus.Text = ""
        '
        'chk_Sportfest_Modus_Riegen
        '
        Me.chk_Sportfest_Modus_Riegen.Location = New System.Drawing.Point(365, 220)
        Me.chk_Sportfest_Modus_Riegen.Size = New System.Drawing.Size(215, 22)
        Me.chk_Sportfest_Modus_Riegen.Name = "chk_Sportfest_Modus_Riegen"
        Me.chk_Sportfest_Modus_Riegen.TabIndex = 36
        Me.chk_Sportfest_Modus_Riegen.Text = "Sportfest: Riegen"
        '
        'chk_Sportfest_Modus_SN
        '
        Me.chk_Sportfest_Modus_SN.Location = New System.Drawing.Point(365, 244)
        Me.chk_Sportfest_Modus_SN.Size = New System.Drawing.Size(215, 22)
        Me.chk_Sportfest_Modus_SN.Name = "chk_Sportfest_Modus_SN"
        Me.chk_Sportfest_Modus_SN.TabIndex = 37
        Me.chk_Sportfest_Modus_SN.Text = "Sportfest: Startnummern"
        '
        'lbl_info_Sportifest
        '
        Me.lbl_info_Sportifest.Location = New System.Drawing.Point(365, 268)
        Me.lbl_info_Sportifest.Size = New System.Drawing.Size(215, 36)
        Me.lbl_info_Sportifest.Name = "lbl_info_Sportifest"
        Me.lbl_info_Sportifest.TabIndex = 38
        Me.lbl_info_Sportifest.Text = "Sportfest: verschiedene Wettbewerbe in Riegen"
        Me.lbl_info_Sportifest.Visible = False
        '
        'grp_Mehrkampf
        '
        Me.grp_Mehrkampf.Location = New System.Drawing.Point(590, 62)
        Me.grp_Mehrkampf.Size = New System.Drawing.Size(420, 430)
        Me.grp_Mehrkampf.Name = "grp_Mehrkampf"
        Me.grp_Mehrkampf.TabIndex = 39
        Me.grp_Mehrkampf.Text = "Mehrkampf"
        Me.grp_Mehrkampf.Visible = False
        '
        'lst_Mehrkampf
        '
        Me.lst_Mehrkampf.Location = New System.Drawing.Point(8, 20)
        Me.lst_Mehrkampf.Size = New System.Drawing.Size(235, 160)
        Me.lst_Mehrkampf.Name = "lst_Mehrkampf"
        Me.lst_Mehrkampf.TabIndex = 40
        '
        'lbl_MK_info
        '
        Me.lbl_MK_info.Location = New System.Drawing.Point(250, 20)
        Me.lbl_MK_info.Size = New System.Drawing.Size(162, 40)
        Me.lbl_MK_info.Name = "lbl_MK_info"
        Me.lbl_MK_info.TabIndex = 41
        Me.lbl_MK_info.Text = "MK wählen...."
        '
        'lbl_MK_neu
        '
        Me.lbl_MK_neu.Location = New System.Drawing.Point(250, 62)
        Me.lbl_MK_neu.Size = New System.Drawing.Size(162, 22)
        Me.lbl_MK_neu.Name = "lbl_MK_neu"
        Me.lbl_MK_neu.TabIndex = 42
        Me.lbl_MK_neu.Text = "neuen Mehrkampf anlegen"
        Me.lbl_MK_neu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_MK_neu.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'btn_MK_löschen
        '
        Me.btn_MK_löschen.Location = New System.Drawing.Point(250, 87)
        Me.btn_MK_löschen.Size = New System.Drawing.Size(162, 30)
        Me.btn_MK_löschen.Name = "btn_MK_löschen"
        Me.btn_MK_löschen.TabIndex = 43
        Me.btn_MK_löschen.Text = "Mehrkampf löschen"
        Me.btn_MK_löschen.UseVisualStyleBackColor = False
        Me.btn_MK_löschen.Visible = False
        Me.btn_MK_löschen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'grp_DK_Punktewertung
        '
        Me.grp_DK_Punktewertung.Location = New System.Drawing.Point(250, 122)
        Me.grp_DK_Punktewertung.Size = New System.Drawing.Size(162, 70)
        Me.grp_DK_Punktewertung.Name = "grp_DK_Punktewertung"
        Me.grp_DK_Punktewertung.TabIndex = 44
        Me.grp_DK_Punktewertung.Text = "Punktewertung"
        '
        'rdb_DK_PunkteWertung_mit_Ak
        '
        Me.rdb_DK_PunkteWertung_mit_Ak.Location = New System.Drawing.Point(6, 18)
        Me.rdb_DK_PunkteWertung_mit_Ak.Size = New System.Drawing.Size(150, 22)
        Me.rdb_DK_PunkteWertung_mit_Ak.Name = "rdb_DK_PunkteWertung_mit_Ak"
        Me.rdb_DK_PunkteWertung_mit_Ak.TabIndex = 45
        Me.rdb_DK_PunkteWertung_mit_Ak.Text = "mit AK-Faktoren"
        '
        'rdb_DK_PunkteWertung_ohne_Ak
        '
        Me.rdb_DK_PunkteWertung_ohne_Ak.Location = New System.Drawing.Point(6, 42)
        Me.rdb_DK_PunkteWertung_ohne_Ak.Size = New System.Drawing.Size(150, 22)
        Me.rdb_DK_PunkteWertung_ohne_Ak.Name = "rdb_DK_PunkteWertung_ohne_Ak"
        Me.rdb_DK_PunkteWertung_ohne_Ak.TabIndex = 46
        Me.rdb_DK_PunkteWertung_ohne_Ak.Text = "ohne AK-Faktoren"
        '
        'chk_MK_mit_Behinderte
        '
        Me.chk_MK_mit_Behinderte.Location = New System.Drawing.Point(8, 185)
        Me.chk_MK_mit_Behinderte.Size = New System.Drawing.Size(200, 22)
        Me.chk_MK_mit_Behinderte.Name = "chk_MK_mit_Behinderte"
        Me.chk_MK_mit_Behinderte.TabIndex = 47
        Me.chk_MK_mit_Behinderte.Text = "Mehrkampf mit Behinderten"
        '
        'lbl_info_Behinderte
        '
        Me.lbl_info_Behinderte.Location = New System.Drawing.Point(250, 196)
        Me.lbl_info_Behinderte.Size = New System.Drawing.Size(162, 12)
        Me.lbl_info_Behinderte.Name = "lbl_info_Behinderte"
        Me.lbl_info_Behinderte.TabIndex = 48
        Me.lbl_info_Behinderte.Text = ""
        '
        'grp_MK_Auswahl
        '
        Me.grp_MK_Auswahl.Location = New System.Drawing.Point(8, 210)
        Me.grp_MK_Auswahl.Size = New System.Drawing.Size(404, 212)
        Me.grp_MK_Auswahl.Name = "grp_MK_Auswahl"
        Me.grp_MK_Auswahl.TabIndex = 49
        Me.grp_MK_Auswahl.Text = "neuer Mehrkampf: Art und Datum"
        Me.grp_MK_Auswahl.Visible = False
        '
        'rdb_MK3
        '
        Me.rdb_MK3.Location = New System.Drawing.Point(8, 20)
        Me.rdb_MK3.Size = New System.Drawing.Size(95, 22)
        Me.rdb_MK3.Name = "rdb_MK3"
        Me.rdb_MK3.TabIndex = 50
        Me.rdb_MK3.Text = "3-Kampf"
        '
        'rdb_MK4
        '
        Me.rdb_MK4.Location = New System.Drawing.Point(8, 45)
        Me.rdb_MK4.Size = New System.Drawing.Size(95, 22)
        Me.rdb_MK4.Name = "rdb_MK4"
        Me.rdb_MK4.TabIndex = 51
        Me.rdb_MK4.Text = "4-Kampf"
        '
        'rdb_MK5
        '
        Me.rdb_MK5.Location = New System.Drawing.Point(8, 70)
        Me.rdb_MK5.Size = New System.Drawing.Size(95, 22)
        Me.rdb_MK5.Name = "rdb_MK5"
        Me.rdb_MK5.TabIndex = 52
        Me.rdb_MK5.Text = "5-Kampf"
        '
        'rdb_MK7
        '
        Me.rdb_MK7.Location = New System.Drawing.Point(8, 95)
        Me.rdb_MK7.Size = New System.Drawing.Size(95, 22)
        Me.rdb_MK7.Name = "rdb_MK7"
        Me.rdb_MK7.TabIndex = 53
        Me.rdb_MK7.Text = "7-Kampf"
        '
        'rdb_MK9
        '
        Me.rdb_MK9.Location = New System.Drawing.Point(8, 120)
        Me.rdb_MK9.Size = New System.Drawing.Size(95, 22)
        Me.rdb_MK9.Name = "rdb_MK9"
        Me.rdb_MK9.TabIndex = 54
        Me.rdb_MK9.Text = "9-Kampf"
        '
        'rdb_MK10
        '
        Me.rdb_MK10.Location = New System.Drawing.Point(8, 145)
        Me.rdb_MK10.Size = New System.Drawing.Size(95, 22)
        Me.rdb_MK10.Name = "rdb_MK10"
        Me.rdb_MK10.TabIndex = 55
        Me.rdb_MK10.Text = "10-Kampf"
        '
        'MonthCalendar_MK
        '
        Me.MonthCalendar_MK.Location = New System.Drawing.Point(115, 20)
        Me.MonthCalendar_MK.Name = "MonthCalendar_MK"
        Me.MonthCalendar_MK.TabIndex = 56
        '
        'lbl_MK_speichern
        '
        Me.lbl_MK_speichern.Location = New System.Drawing.Point(8, 180)
        Me.lbl_MK_speichern.Size = New System.Drawing.Size(100, 22)
        Me.lbl_MK_speichern.Name = "lbl_MK_speichern"
        Me.lbl_MK_speichern.TabIndex = 57
        Me.lbl_MK_speichern.Text = "MK anlegen"
        Me.lbl_MK_speichern.ForeColor = System.Drawing.Color.Blue
        Me.lbl_MK_speichern.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'grp_Info
        '
        Me.grp_Info.Location = New System.Drawing.Point(1015, 90)
        Me.grp_Info.Size = New System.Drawing.Size(240, 400)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.TabIndex = 58
        Me.grp_Info.Text = "Info"
        '
        'lbl_Info_Lizenz
        '
        Me.lbl_Info_Lizenz.Location = New System.Drawing.Point(6, 20)
        Me.lbl_Info_Lizenz.Size = New System.Drawing.Size(226, 36)
        Me.lbl_Info_Lizenz.Name = "lbl_Info_Lizenz"
        Me.lbl_Info_Lizenz.TabIndex = 59
        Me.lbl_Info_Lizenz.Text = "Lizenz: DEMO-Version"
        Me.lbl_Info_Lizenz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_Lizenz.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'lbl_Info_ProgrammStatus
        '
        Me.lbl_Info_ProgrammStatus.Location = New System.Drawing.Point(6, 60)
        Me.lbl_Info_ProgrammStatus.Size = New System.Drawing.Size(226, 36)
        Me.lbl_Info_ProgrammStatus.Name = "lbl_Info_ProgrammStatus"
        Me.lbl_Info_ProgrammStatus.TabIndex = 60
        Me.lbl_Info_ProgrammStatus.Text = ""
        Me.lbl_Info_ProgrammStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Info_ProgrammStatus.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 100)
        Me.Label21.Size = New System.Drawing.Size(226, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Drucker:"
        '
        'cbo_Drucker
        '
        Me.cbo_Drucker.Location = New System.Drawing.Point(6, 120)
        Me.cbo_Drucker.Size = New System.Drawing.Size(226, 24)
        Me.cbo_Drucker.Name = "cbo_Drucker"
        Me.cbo_Drucker.TabIndex = 62
        '
        'lbl_OS
        '
        Me.lbl_OS.Location = New System.Drawing.Point(6, 150)
        Me.lbl_OS.Size = New System.Drawing.Size(226, 36)
        Me.lbl_OS.Name = "lbl_OS"
        Me.lbl_OS.TabIndex = 63
        Me.lbl_OS.Text = ""
        '
        'lbl_User
        '
        Me.lbl_User.Location = New System.Drawing.Point(6, 190)
        Me.lbl_User.Size = New System.Drawing.Size(226, 20)
        Me.lbl_User.Name = "lbl_User"
        Me.lbl_User.TabIndex = 64
        Me.lbl_User.Text = ""
        '
        'lbl_Programmpfad
        '
        Me.lbl_Programmpfad.Location = New System.Drawing.Point(6, 212)
        Me.lbl_Programmpfad.Size = New System.Drawing.Size(226, 50)
        Me.lbl_Programmpfad.Name = "lbl_Programmpfad"
        Me.lbl_Programmpfad.TabIndex = 65
        Me.lbl_Programmpfad.Text = ""
        '
        'lbl_Sicherungspfad
        '
        Me.lbl_Sicherungspfad.Location = New System.Drawing.Point(6, 264)
        Me.lbl_Sicherungspfad.Size = New System.Drawing.Size(226, 50)
        Me.lbl_Sicherungspfad.Name = "lbl_Sicherungspfad"
        Me.lbl_Sicherungspfad.TabIndex = 66
        Me.lbl_Sicherungspfad.Text = ""
        '
        'lbl_letzteRestauration
        '
        Me.lbl_letzteRestauration.Location = New System.Drawing.Point(6, 316)
        Me.lbl_letzteRestauration.Size = New System.Drawing.Size(226, 50)
        Me.lbl_letzteRestauration.Name = "lbl_letzteRestauration"
        Me.lbl_letzteRestauration.TabIndex = 67
        Me.lbl_letzteRestauration.Text = ""
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 370)
        Me.Label20.Size = New System.Drawing.Size(226, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 68
        Me.Label20.Text = "Info mit Klick auf die Felder"
        '
        'lbl_Programm_Info
        '
        Me.lbl_Programm_Info.Location = New System.Drawing.Point(150, 565)
        Me.lbl_Programm_Info.Size = New System.Drawing.Size(860, 26)
        Me.lbl_Programm_Info.Name = "lbl_Programm_Info"
        Me.lbl_Programm_Info.TabIndex = 69
        Me.lbl_Programm_Info.Text = ""
        Me.lbl_Programm_Info.Visible = False
        Me.lbl_Programm_Info.BackColor = System.Drawing.Color.Yellow
        '
        'lb_EMail
        '
        Me.lb_EMail.Location = New System.Drawing.Point(150, 600)
        Me.lb_EMail.Size = New System.Drawing.Size(860, 20)
        Me.lb_EMail.Name = "lb_EMail"
        Me.lb_EMail.TabIndex = 70
        Me.lb_EMail.Text = "Support: E-Mail über den Schalter ""E-Mail an Support"""
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(150, 628)
        Me.LinkLabel1.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabIndex = 71
        Me.LinkLabel1.Text = "Sportabzeichen"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(365, 628)
        Me.LinkLabel2.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabIndex = 72
        Me.LinkLabel2.Text = "Bundesjugendspiele"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Location = New System.Drawing.Point(580, 628)
        Me.LinkLabel3.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabIndex = 73
        Me.LinkLabel3.Text = "Mehrkampf"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Location = New System.Drawing.Point(795, 628)
        Me.LinkLabel4.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.TabIndex = 74
        Me.LinkLabel4.Text = "Prüfer"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.Location = New System.Drawing.Point(150, 652)
        Me.LinkLabel5.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.TabIndex = 75
        Me.LinkLabel5.Text = "Downloads"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Location = New System.Drawing.Point(365, 652)
        Me.LinkLabel6.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.TabIndex = 76
        Me.LinkLabel6.Text = "Updates"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.Location = New System.Drawing.Point(580, 652)
        Me.LinkLabel7.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.TabIndex = 77
        Me.LinkLabel7.Text = "Hilfe"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.Location = New System.Drawing.Point(795, 652)
        Me.LinkLabel8.Size = New System.Drawing.Size(210, 22)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.TabIndex = 78
        Me.LinkLabel8.Text = "Kontakt"
        '
        'tb_Tastaurcodes
        '
        Me.tb_Tastaurcodes.Location = New System.Drawing.Point(1175, 690)
        Me.tb_Tastaurcodes.Size = New System.Drawing.Size(80, 22)
        Me.tb_Tastaurcodes.Name = "tb_Tastaurcodes"
        Me.tb_Tastaurcodes.TabIndex = 79
        Me.tb_Tastaurcodes.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 28)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Organisation *"
        '
        'tb_Organisation
        '
        Me.tb_Organisation.Location = New System.Drawing.Point(165, 25)
        Me.tb_Organisation.Size = New System.Drawing.Size(300, 24)
        Me.tb_Organisation.Name = "tb_Organisation"
        Me.tb_Organisation.TabIndex = 81
        '
        'grp_OrgForm
        '
        Me.grp_OrgForm.Location = New System.Drawing.Point(10, 55)
        Me.grp_OrgForm.Size = New System.Drawing.Size(460, 115)
        Me.grp_OrgForm.Name = "grp_OrgForm"
        Me.grp_OrgForm.TabIndex = 82
        Me.grp_OrgForm.Text = "Organisationsform"
        '
        'rdb_Verein
        '
        Me.rdb_Verein.Location = New System.Drawing.Point(8, 20)
        Me.rdb_Verein.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Verein.Name = "rdb_Verein"
        Me.rdb_Verein.TabIndex = 83
        Me.rdb_Verein.Text = "Verein"
        '
        'rdb_Schule
        '
        Me.rdb_Schule.Location = New System.Drawing.Point(158, 20)
        Me.rdb_Schule.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Schule.Name = "rdb_Schule"
        Me.rdb_Schule.TabIndex = 84
        Me.rdb_Schule.Text = "Schule"
        '
        'rdb_BW
        '
        Me.rdb_BW.Location = New System.Drawing.Point(308, 20)
        Me.rdb_BW.Size = New System.Drawing.Size(140, 22)
        Me.rdb_BW.Name = "rdb_BW"
        Me.rdb_BW.TabIndex = 85
        Me.rdb_BW.Text = "Bundeswehr"
        '
        'rdb_FW
        '
        Me.rdb_FW.Location = New System.Drawing.Point(8, 45)
        Me.rdb_FW.Size = New System.Drawing.Size(140, 22)
        Me.rdb_FW.Name = "rdb_FW"
        Me.rdb_FW.TabIndex = 86
        Me.rdb_FW.Text = "Feuerwehr"
        '
        'rdb_Polizei
        '
        Me.rdb_Polizei.Location = New System.Drawing.Point(158, 45)
        Me.rdb_Polizei.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Polizei.Name = "rdb_Polizei"
        Me.rdb_Polizei.TabIndex = 87
        Me.rdb_Polizei.Text = "Polizei"
        '
        'rdb_Bundespolizei
        '
        Me.rdb_Bundespolizei.Location = New System.Drawing.Point(308, 45)
        Me.rdb_Bundespolizei.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Bundespolizei.Name = "rdb_Bundespolizei"
        Me.rdb_Bundespolizei.TabIndex = 88
        Me.rdb_Bundespolizei.Text = "Bundespolizei"
        '
        'rdb_Zoll
        '
        Me.rdb_Zoll.Location = New System.Drawing.Point(8, 70)
        Me.rdb_Zoll.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Zoll.Name = "rdb_Zoll"
        Me.rdb_Zoll.TabIndex = 89
        Me.rdb_Zoll.Text = "Zoll"
        '
        'rdb_Ausland
        '
        Me.rdb_Ausland.Location = New System.Drawing.Point(158, 70)
        Me.rdb_Ausland.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Ausland.Name = "rdb_Ausland"
        Me.rdb_Ausland.TabIndex = 90
        Me.rdb_Ausland.Text = "Ausland"
        '
        'rdb_Sonstiges
        '
        Me.rdb_Sonstiges.Location = New System.Drawing.Point(308, 70)
        Me.rdb_Sonstiges.Size = New System.Drawing.Size(140, 22)
        Me.rdb_Sonstiges.Name = "rdb_Sonstiges"
        Me.rdb_Sonstiges.TabIndex = 91
        Me.rdb_Sonstiges.Text = "Sonstiges"
        '
        'tb_SonstigebyOrgForm
        '
        Me.tb_SonstigebyOrgForm.Location = New System.Drawing.Point(158, 70)
        Me.tb_SonstigebyOrgForm.Size = New System.Drawing.Size(290, 24)
        Me.tb_SonstigebyOrgForm.Name = "tb_SonstigebyOrgForm"
        Me.tb_SonstigebyOrgForm.TabIndex = 92
        Me.tb_SonstigebyOrgForm.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 181)
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Landessportbund *"
        '
        'cbo_LSB
        '
        Me.cbo_LSB.Location = New System.Drawing.Point(165, 178)
        Me.cbo_LSB.Size = New System.Drawing.Size(300, 24)
        Me.cbo_LSB.Name = "cbo_LSB"
        Me.cbo_LSB.TabIndex = 94
        Me.cbo_LSB.Items.AddRange(New Object() {
            "01 Baden-Württemberg",
            "02 Berlin",
            "03 Niedersachsen",
            "04 Hessen",
            "05 Nordrhein-Westfalen",
            "06 Saarland",
            "07 Hamburg",
            "08 Schleswig-Holstein",
            "09 Bayern (BLSV)",
            "10 Bremen",
            "11 Brandenburg",
            "12 Mecklenburg-Vorpommern",
            "13 Rheinland-Pfalz",
            "14 Sachsen",
            "15 Sachsen-Anhalt",
            "16 Thüringen"})
        '
        'lbl_KSB
        '
        Me.lbl_KSB.Location = New System.Drawing.Point(10, 211)
        Me.lbl_KSB.Size = New System.Drawing.Size(150, 20)
        Me.lbl_KSB.Name = "lbl_KSB"
        Me.lbl_KSB.TabIndex = 95
        Me.lbl_KSB.Text = "KSB/SSB *"
        '
        'cbo_KSB
        '
        Me.cbo_KSB.Location = New System.Drawing.Point(165, 208)
        Me.cbo_KSB.Size = New System.Drawing.Size(300, 24)
        Me.cbo_KSB.Name = "cbo_KSB"
        Me.cbo_KSB.TabIndex = 96
        '
        'lbl_SSV
        '
        Me.lbl_SSV.Location = New System.Drawing.Point(10, 241)
        Me.lbl_SSV.Size = New System.Drawing.Size(150, 20)
        Me.lbl_SSV.Name = "lbl_SSV"
        Me.lbl_SSV.TabIndex = 97
        Me.lbl_SSV.Text = "Stadtsportverband"
        '
        'cbo_NRW_SSV
        '
        Me.cbo_NRW_SSV.Location = New System.Drawing.Point(165, 238)
        Me.cbo_NRW_SSV.Size = New System.Drawing.Size(300, 24)
        Me.cbo_NRW_SSV.Name = "cbo_NRW_SSV"
        Me.cbo_NRW_SSV.TabIndex = 98
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 271)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "E-Mail KSB/SSB"
        '
        'tb_EMail_KSB
        '
        Me.tb_EMail_KSB.Location = New System.Drawing.Point(165, 268)
        Me.tb_EMail_KSB.Size = New System.Drawing.Size(300, 24)
        Me.tb_EMail_KSB.Name = "tb_EMail_KSB"
        Me.tb_EMail_KSB.TabIndex = 100
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 301)
        Me.Label17.Size = New System.Drawing.Size(150, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "Vereins-/Schul-Nr. *"
        '
        'tb_VereinsNr
        '
        Me.tb_VereinsNr.Location = New System.Drawing.Point(165, 298)
        Me.tb_VereinsNr.Size = New System.Drawing.Size(300, 24)
        Me.tb_VereinsNr.Name = "tb_VereinsNr"
        Me.tb_VereinsNr.TabIndex = 102
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 331)
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 103
        Me.Label15.Text = "DOSB-ID"
        '
        'tb_IdentNr
        '
        Me.tb_IdentNr.Location = New System.Drawing.Point(165, 328)
        Me.tb_IdentNr.Size = New System.Drawing.Size(300, 24)
        Me.tb_IdentNr.Name = "tb_IdentNr"
        Me.tb_IdentNr.TabIndex = 104
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 361)
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 105
        Me.Label14.Text = "Auswertung seit"
        '
        'tb_AuswertungSEIT
        '
        Me.tb_AuswertungSEIT.Location = New System.Drawing.Point(165, 358)
        Me.tb_AuswertungSEIT.Size = New System.Drawing.Size(300, 24)
        Me.tb_AuswertungSEIT.Name = "tb_AuswertungSEIT"
        Me.tb_AuswertungSEIT.TabIndex = 106
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 391)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 107
        Me.Label6.Text = "PLZ (Verein)"
        '
        'tb_PLZ_Verein
        '
        Me.tb_PLZ_Verein.Location = New System.Drawing.Point(165, 388)
        Me.tb_PLZ_Verein.Size = New System.Drawing.Size(300, 24)
        Me.tb_PLZ_Verein.Name = "tb_PLZ_Verein"
        Me.tb_PLZ_Verein.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 421)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Ort (Verein)"
        '
        'tb_Ort_Verein
        '
        Me.tb_Ort_Verein.Location = New System.Drawing.Point(165, 418)
        Me.tb_Ort_Verein.Size = New System.Drawing.Size(300, 24)
        Me.tb_Ort_Verein.Name = "tb_Ort_Verein"
        Me.tb_Ort_Verein.TabIndex = 110
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 451)
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 111
        Me.Label13.Text = "Straße (Verein)"
        '
        'tb_Weg_Verein
        '
        Me.tb_Weg_Verein.Location = New System.Drawing.Point(165, 448)
        Me.tb_Weg_Verein.Size = New System.Drawing.Size(300, 24)
        Me.tb_Weg_Verein.Name = "tb_Weg_Verein"
        Me.tb_Weg_Verein.TabIndex = 112
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(500, 28)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 113
        Me.Label7.Text = "Ansprechpartner *"
        '
        'tb_Name
        '
        Me.tb_Name.Location = New System.Drawing.Point(655, 25)
        Me.tb_Name.Size = New System.Drawing.Size(300, 24)
        Me.tb_Name.Name = "tb_Name"
        Me.tb_Name.TabIndex = 114
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(500, 58)
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 115
        Me.Label10.Text = "E-Mail *"
        '
        'tb_EMail_Ansprechpartner
        '
        Me.tb_EMail_Ansprechpartner.Location = New System.Drawing.Point(655, 55)
        Me.tb_EMail_Ansprechpartner.Size = New System.Drawing.Size(300, 24)
        Me.tb_EMail_Ansprechpartner.Name = "tb_EMail_Ansprechpartner"
        Me.tb_EMail_Ansprechpartner.TabIndex = 116
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(500, 88)
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "Telefon"
        '
        'tb_Telefon
        '
        Me.tb_Telefon.Location = New System.Drawing.Point(655, 85)
        Me.tb_Telefon.Size = New System.Drawing.Size(300, 24)
        Me.tb_Telefon.Name = "tb_Telefon"
        Me.tb_Telefon.TabIndex = 118
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(500, 118)
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "Fax"
        '
        'tb_Fax
        '
        Me.tb_Fax.Location = New System.Drawing.Point(655, 115)
        Me.tb_Fax.Size = New System.Drawing.Size(300, 24)
        Me.tb_Fax.Name = "tb_Fax"
        Me.tb_Fax.TabIndex = 120
        '
        'grp_Rechnungsadresse
        '
        Me.grp_Rechnungsadresse.Location = New System.Drawing.Point(500, 150)
        Me.grp_Rechnungsadresse.Size = New System.Drawing.Size(460, 145)
        Me.grp_Rechnungsadresse.Name = "grp_Rechnungsadresse"
        Me.grp_Rechnungsadresse.TabIndex = 121
        Me.grp_Rechnungsadresse.Text = "Rechnungsadresse"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 23)
        Me.Label22.Size = New System.Drawing.Size(150, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 122
        Me.Label22.Text = "Name"
        '
        'tb_Rechnung_Name
        '
        Me.tb_Rechnung_Name.Location = New System.Drawing.Point(163, 20)
        Me.tb_Rechnung_Name.Size = New System.Drawing.Size(290, 24)
        Me.tb_Rechnung_Name.Name = "tb_Rechnung_Name"
        Me.tb_Rechnung_Name.TabIndex = 123
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 53)
        Me.Label25.Size = New System.Drawing.Size(150, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 124
        Me.Label25.Text = "Straße"
        '
        'tb_Weg
        '
        Me.tb_Weg.Location = New System.Drawing.Point(163, 50)
        Me.tb_Weg.Size = New System.Drawing.Size(290, 24)
        Me.tb_Weg.Name = "tb_Weg"
        Me.tb_Weg.TabIndex = 125
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 83)
        Me.Label23.Size = New System.Drawing.Size(150, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 126
        Me.Label23.Text = "PLZ"
        '
        'tb_PLZ
        '
        Me.tb_PLZ.Location = New System.Drawing.Point(163, 80)
        Me.tb_PLZ.Size = New System.Drawing.Size(290, 24)
        Me.tb_PLZ.Name = "tb_PLZ"
        Me.tb_PLZ.TabIndex = 127
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 113)
        Me.Label24.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 128
        Me.Label24.Text = "Ort"
        '
        'tb_Ort
        '
        Me.tb_Ort.Location = New System.Drawing.Point(163, 110)
        Me.tb_Ort.Size = New System.Drawing.Size(290, 24)
        Me.tb_Ort.Name = "tb_Ort"
        Me.tb_Ort.TabIndex = 129
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(500, 308)
        Me.Label18.Size = New System.Drawing.Size(150, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 130
        Me.Label18.Text = "Konto / IBAN"
        '
        'tb_Konto
        '
        Me.tb_Konto.Location = New System.Drawing.Point(655, 305)
        Me.tb_Konto.Size = New System.Drawing.Size(300, 24)
        Me.tb_Konto.Name = "tb_Konto"
        Me.tb_Konto.TabIndex = 131
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(500, 338)
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 132
        Me.Label16.Text = "BLZ / BIC"
        '
        'tb_BLZ
        '
        Me.tb_BLZ.Location = New System.Drawing.Point(655, 335)
        Me.tb_BLZ.Size = New System.Drawing.Size(300, 24)
        Me.tb_BLZ.Name = "tb_BLZ"
        Me.tb_BLZ.TabIndex = 133
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(500, 368)
        Me.Label19.Size = New System.Drawing.Size(150, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 134
        Me.Label19.Text = "Bank"
        '
        'tb_Bank
        '
        Me.tb_Bank.Location = New System.Drawing.Point(655, 365)
        Me.tb_Bank.Size = New System.Drawing.Size(300, 24)
        Me.tb_Bank.Name = "tb_Bank"
        Me.tb_Bank.TabIndex = 135
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 485)
        Me.Label11.Size = New System.Drawing.Size(450, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 136
        Me.Label11.Text = "* Pflichtdaten"
        '
        'btn_Hilfe_Vereinsdaten
        '
        Me.btn_Hilfe_Vereinsdaten.Location = New System.Drawing.Point(700, 570)
        Me.btn_Hilfe_Vereinsdaten.Size = New System.Drawing.Size(130, 40)
        Me.btn_Hilfe_Vereinsdaten.Name = "btn_Hilfe_Vereinsdaten"
        Me.btn_Hilfe_Vereinsdaten.TabIndex = 137
        Me.btn_Hilfe_Vereinsdaten.Text = "Hilfe"
        Me.btn_Hilfe_Vereinsdaten.UseVisualStyleBackColor = False
        Me.btn_Hilfe_Vereinsdaten.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_schließen_Kundendaten
        '
        Me.btn_schließen_Kundendaten.Location = New System.Drawing.Point(840, 570)
        Me.btn_schließen_Kundendaten.Size = New System.Drawing.Size(260, 40)
        Me.btn_schließen_Kundendaten.Name = "btn_schließen_Kundendaten"
        Me.btn_schließen_Kundendaten.TabIndex = 138
        Me.btn_schließen_Kundendaten.Text = "speichern und schließen"
        Me.btn_schließen_Kundendaten.UseVisualStyleBackColor = False
        Me.btn_schließen_Kundendaten.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Size = New System.Drawing.Size(1090, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 139
        Me.Label1.Text = ""
        '
        'DaGr_Backup
        '
        Me.DaGr_Backup.Location = New System.Drawing.Point(10, 45)
        Me.DaGr_Backup.Size = New System.Drawing.Size(540, 255)
        Me.DaGr_Backup.Name = "DaGr_Backup"
        Me.DaGr_Backup.TabIndex = 140
        Me.DaGr_Backup.AllowUserToAddRows = False
        Me.DaGr_Backup.AllowUserToDeleteRows = False
        Me.DaGr_Backup.ReadOnly = True
        Me.DaGr_Backup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Backup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.intDSNr, Me.Urkunde})
        '
        'lbl_Protokolle
        '
        Me.lbl_Protokolle.Location = New System.Drawing.Point(10, 308)
        Me.lbl_Protokolle.Size = New System.Drawing.Size(1090, 20)
        Me.lbl_Protokolle.Name = "lbl_Protokolle"
        Me.lbl_Protokolle.TabIndex = 141
        Me.lbl_Protokolle.Text = ""
        '
        'DaGr_Backup_PC
        '
        Me.DaGr_Backup_PC.Location = New System.Drawing.Point(10, 333)
        Me.DaGr_Backup_PC.Size = New System.Drawing.Size(540, 255)
        Me.DaGr_Backup_PC.Name = "DaGr_Backup_PC"
        Me.DaGr_Backup_PC.TabIndex = 142
        Me.DaGr_Backup_PC.AllowUserToAddRows = False
        Me.DaGr_Backup_PC.AllowUserToDeleteRows = False
        Me.DaGr_Backup_PC.ReadOnly = True
        Me.DaGr_Backup_PC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Backup_PC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        '
        'btn_PCnachSicherungen_durchsuchen
        '
        Me.btn_PCnachSicherungen_durchsuchen.Location = New System.Drawing.Point(560, 45)
        Me.btn_PCnachSicherungen_durchsuchen.Size = New System.Drawing.Size(170, 45)
        Me.btn_PCnachSicherungen_durchsuchen.Name = "btn_PCnachSicherungen_durchsuchen"
        Me.btn_PCnachSicherungen_durchsuchen.TabIndex = 143
        Me.btn_PCnachSicherungen_durchsuchen.Text = "PC nach Sicherungen durchsuchen"
        Me.btn_PCnachSicherungen_durchsuchen.UseVisualStyleBackColor = False
        Me.btn_PCnachSicherungen_durchsuchen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'lst_Volumes
        '
        Me.lst_Volumes.Location = New System.Drawing.Point(560, 95)
        Me.lst_Volumes.Size = New System.Drawing.Size(170, 100)
        Me.lst_Volumes.Name = "lst_Volumes"
        Me.lst_Volumes.TabIndex = 144
        '
        'btn_Selber_Suchen
        '
        Me.btn_Selber_Suchen.Location = New System.Drawing.Point(740, 45)
        Me.btn_Selber_Suchen.Size = New System.Drawing.Size(170, 45)
        Me.btn_Selber_Suchen.Name = "btn_Selber_Suchen"
        Me.btn_Selber_Suchen.TabIndex = 145
        Me.btn_Selber_Suchen.Text = "Verzeichnis selbst wählen"
        Me.btn_Selber_Suchen.UseVisualStyleBackColor = False
        Me.btn_Selber_Suchen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Suche_beenden
        '
        Me.btn_Suche_beenden.Location = New System.Drawing.Point(740, 95)
        Me.btn_Suche_beenden.Size = New System.Drawing.Size(170, 35)
        Me.btn_Suche_beenden.Name = "btn_Suche_beenden"
        Me.btn_Suche_beenden.TabIndex = 146
        Me.btn_Suche_beenden.Text = "Suche beenden"
        Me.btn_Suche_beenden.UseVisualStyleBackColor = False
        Me.btn_Suche_beenden.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_Protokolle_suchen
        '
        Me.btn_Protokolle_suchen.Location = New System.Drawing.Point(920, 45)
        Me.btn_Protokolle_suchen.Size = New System.Drawing.Size(175, 45)
        Me.btn_Protokolle_suchen.Name = "btn_Protokolle_suchen"
        Me.btn_Protokolle_suchen.TabIndex = 147
        Me.btn_Protokolle_suchen.Text = "Protokolle suchen"
        Me.btn_Protokolle_suchen.UseVisualStyleBackColor = False
        Me.btn_Protokolle_suchen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'chk_ZippDatei_suchen
        '
        Me.chk_ZippDatei_suchen.Location = New System.Drawing.Point(740, 135)
        Me.chk_ZippDatei_suchen.Size = New System.Drawing.Size(350, 22)
        Me.chk_ZippDatei_suchen.Name = "chk_ZippDatei_suchen"
        Me.chk_ZippDatei_suchen.TabIndex = 148
        Me.chk_ZippDatei_suchen.Text = "auch .zip-Datensicherungen suchen"
        Me.chk_ZippDatei_suchen.Checked = True
        '
        'chk_Zip_Archive
        '
        Me.chk_Zip_Archive.Location = New System.Drawing.Point(740, 160)
        Me.chk_Zip_Archive.Size = New System.Drawing.Size(350, 22)
        Me.chk_Zip_Archive.Name = "chk_Zip_Archive"
        Me.chk_Zip_Archive.TabIndex = 149
        Me.chk_Zip_Archive.Text = ".zip-Datensicherungen immer mitsuchen"
        '
        'ProgBar
        '
        Me.ProgBar.Location = New System.Drawing.Point(560, 200)
        Me.ProgBar.Size = New System.Drawing.Size(535, 20)
        Me.ProgBar.Name = "ProgBar"
        '
        'lb_Gefunden
        '
        Me.lb_Gefunden.Location = New System.Drawing.Point(560, 225)
        Me.lb_Gefunden.Size = New System.Drawing.Size(535, 20)
        Me.lb_Gefunden.Name = "lb_Gefunden"
        Me.lb_Gefunden.TabIndex = 150
        Me.lb_Gefunden.Text = ""
        '
        'LstBox_Restauration_PC
        '
        Me.LstBox_Restauration_PC.Location = New System.Drawing.Point(560, 250)
        Me.LstBox_Restauration_PC.Size = New System.Drawing.Size(535, 320)
        Me.LstBox_Restauration_PC.Name = "LstBox_Restauration_PC"
        Me.LstBox_Restauration_PC.TabIndex = 151
        Me.LstBox_Restauration_PC.HorizontalScrollbar = True
        '
        'cmd_Hilfe
        '
        Me.cmd_Hilfe.Location = New System.Drawing.Point(780, 580)
        Me.cmd_Hilfe.Size = New System.Drawing.Size(150, 35)
        Me.cmd_Hilfe.Name = "cmd_Hilfe"
        Me.cmd_Hilfe.TabIndex = 152
        Me.cmd_Hilfe.Text = "Hilfe"
        Me.cmd_Hilfe.UseVisualStyleBackColor = False
        Me.cmd_Hilfe.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'btn_zurück_Restaurieren
        '
        Me.btn_zurück_Restaurieren.Location = New System.Drawing.Point(945, 580)
        Me.btn_zurück_Restaurieren.Size = New System.Drawing.Size(150, 35)
        Me.btn_zurück_Restaurieren.Name = "btn_zurück_Restaurieren"
        Me.btn_zurück_Restaurieren.TabIndex = 153
        Me.btn_zurück_Restaurieren.Text = "zurück"
        Me.btn_zurück_Restaurieren.UseVisualStyleBackColor = False
        Me.btn_zurück_Restaurieren.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'DaGr_Datensicherungen
        '
        Me.DaGr_Datensicherungen.Location = New System.Drawing.Point(10, 22)
        Me.DaGr_Datensicherungen.Size = New System.Drawing.Size(780, 340)
        Me.DaGr_Datensicherungen.Name = "DaGr_Datensicherungen"
        Me.DaGr_Datensicherungen.TabIndex = 154
        Me.DaGr_Datensicherungen.AllowUserToAddRows = False
        Me.DaGr_Datensicherungen.AllowUserToDeleteRows = False
        Me.DaGr_Datensicherungen.ReadOnly = True
        Me.DaGr_Datensicherungen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DaGr_Datensicherungen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xvom, Me.xDateiname})
        '
        'btn_Hilfe_anzeigen
        '
        Me.btn_Hilfe_anzeigen.Location = New System.Drawing.Point(10, 370)
        Me.btn_Hilfe_anzeigen.Size = New System.Drawing.Size(150, 35)
        Me.btn_Hilfe_anzeigen.Name = "btn_Hilfe_anzeigen"
        Me.btn_Hilfe_anzeigen.TabIndex = 155
        Me.btn_Hilfe_anzeigen.Text = "Hilfe"
        Me.btn_Hilfe_anzeigen.UseVisualStyleBackColor = False
        Me.btn_Hilfe_anzeigen.BackColor = System.Drawing.Color.WhiteSmoke
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(560, 370)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 156
        Me.MonthCalendar1.Visible = False
        '
        'intDSNr
        '
        Me.intDSNr.HeaderText = "Datum"
        Me.intDSNr.Name = "intDSNr"
        Me.intDSNr.ReadOnly = True
        Me.intDSNr.Width = 150
        '
        'Urkunde
        '
        Me.Urkunde.HeaderText = "Datensicherung"
        Me.Urkunde.Name = "Urkunde"
        Me.Urkunde.ReadOnly = True
        Me.Urkunde.Width = 370
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Datum"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fundort - Datensicherung"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 370
        '
        'xvom
        '
        Me.xvom.HeaderText = "vom"
        Me.xvom.Name = "xvom"
        Me.xvom.ReadOnly = True
        Me.xvom.Width = 150
        '
        'xDateiname
        '
        Me.xDateiname.HeaderText = "Fundort - Datensicherung"
        Me.xDateiname.Name = "xDateiname"
        Me.xDateiname.ReadOnly = True
        Me.xDateiname.Width = 600
        Me.grp_Kundendaten.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.Label3,
            Me.tb_Organisation,
            Me.grp_OrgForm,
            Me.Label4,
            Me.cbo_LSB,
            Me.lbl_KSB,
            Me.cbo_KSB,
            Me.lbl_SSV,
            Me.cbo_NRW_SSV,
            Me.Label2,
            Me.tb_EMail_KSB,
            Me.Label17,
            Me.tb_VereinsNr,
            Me.Label15,
            Me.tb_IdentNr,
            Me.Label14,
            Me.tb_AuswertungSEIT,
            Me.Label6,
            Me.tb_PLZ_Verein,
            Me.Label8,
            Me.tb_Ort_Verein,
            Me.Label13,
            Me.tb_Weg_Verein,
            Me.Label7,
            Me.tb_Name,
            Me.Label10,
            Me.tb_EMail_Ansprechpartner,
            Me.Label9,
            Me.tb_Telefon,
            Me.Label12,
            Me.tb_Fax,
            Me.grp_Rechnungsadresse,
            Me.Label18,
            Me.tb_Konto,
            Me.Label16,
            Me.tb_BLZ,
            Me.Label19,
            Me.tb_Bank,
            Me.Label11,
            Me.btn_Hilfe_Vereinsdaten,
            Me.btn_schließen_Kundendaten})
        Me.Grp_Restaurieren.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.Label1,
            Me.DaGr_Backup,
            Me.lbl_Protokolle,
            Me.DaGr_Backup_PC,
            Me.btn_PCnachSicherungen_durchsuchen,
            Me.lst_Volumes,
            Me.btn_Selber_Suchen,
            Me.btn_Suche_beenden,
            Me.btn_Protokolle_suchen,
            Me.chk_ZippDatei_suchen,
            Me.chk_Zip_Archive,
            Me.ProgBar,
            Me.lb_Gefunden,
            Me.LstBox_Restauration_PC,
            Me.cmd_Hilfe,
            Me.btn_zurück_Restaurieren})
        Me.grp_Datensicherungen.Controls.AddRange(New System.Windows.Forms.Control() {Me.DaGr_Datensicherungen, Me.btn_Hilfe_anzeigen, Me.MonthCalendar1})
        Me.grp_Jahr_wählen.Controls.AddRange(New System.Windows.Forms.Control() {Me.Lst_Jahre, Me.btn_neues_Jahr, Me.btn_Jahr_löschen})
        Me.grp_Modus.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdb_DSA_Modus, Me.rdb_BJS_Modus, Me.rdb_MK_Modus, Me.lbl_Info_Programmmodus, Me.lbl_Datum_BJS})
        Me.grp_Mehrkampf.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.lst_Mehrkampf,
            Me.lbl_MK_info,
            Me.lbl_MK_neu,
            Me.btn_MK_löschen,
            Me.grp_DK_Punktewertung,
            Me.chk_MK_mit_Behinderte,
            Me.lbl_info_Behinderte,
            Me.grp_MK_Auswahl})
        Me.grp_DK_Punktewertung.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdb_DK_PunkteWertung_mit_Ak, Me.rdb_DK_PunkteWertung_ohne_Ak})
        Me.grp_MK_Auswahl.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.rdb_MK3,
            Me.rdb_MK4,
            Me.rdb_MK5,
            Me.rdb_MK7,
            Me.rdb_MK9,
            Me.rdb_MK10,
            Me.MonthCalendar_MK,
            Me.lbl_MK_speichern})
        Me.grp_Info.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.lbl_Info_Lizenz,
            Me.lbl_Info_ProgrammStatus,
            Me.Label21,
            Me.cbo_Drucker,
            Me.lbl_OS,
            Me.lbl_User,
            Me.lbl_Programmpfad,
            Me.lbl_Sicherungspfad,
            Me.lbl_letzteRestauration,
            Me.Label20})
        Me.grp_OrgForm.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.rdb_Verein,
            Me.rdb_Schule,
            Me.rdb_BW,
            Me.rdb_FW,
            Me.rdb_Polizei,
            Me.rdb_Bundespolizei,
            Me.rdb_Zoll,
            Me.rdb_Ausland,
            Me.rdb_Sonstiges,
            Me.tb_SonstigebyOrgForm})
        Me.grp_Rechnungsadresse.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.Label22,
            Me.tb_Rechnung_Name,
            Me.Label25,
            Me.tb_Weg,
            Me.Label23,
            Me.tb_PLZ,
            Me.Label24,
            Me.tb_Ort})
        Me.Grp_Restaurieren.Controls.Add(Me.ShapeContainer2)
        '
        'ShapeContainer1 / ShapeContainer2
        '
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Location = New System.Drawing.Point(4, 58)
        Me.RectangleShape1.Size = New System.Drawing.Size(142, 668)
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Navy
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Location = New System.Drawing.Point(148, 560)
        Me.RectangleShape3.Size = New System.Drawing.Size(864, 34)
        Me.RectangleShape3.BorderColor = System.Drawing.Color.Silver
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape3, Me.RectangleShape1})
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Location = New System.Drawing.Point(6, 41)
        Me.RectangleShape2.Size = New System.Drawing.Size(548, 263)
        Me.RectangleShape2.BorderColor = System.Drawing.Color.Silver
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Location = New System.Drawing.Point(6, 329)
        Me.RectangleShape4.Size = New System.Drawing.Size(548, 263)
        Me.RectangleShape4.BorderColor = System.Drawing.Color.Silver
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape2})
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {
            Me.ToolStripStatusDatenweg,
            Me.ToolStripStatusDS,
            Me.ToolStripStatusVersion,
            Me.ToolStripStatusLogIN})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusDatenweg.Name = "ToolStripStatusDatenweg"
        Me.ToolStripStatusDatenweg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusDatenweg.Text = "Datenweg"
        Me.ToolStripStatusDS.Name = "ToolStripStatusDS"
        Me.ToolStripStatusDS.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusDS.Text = "Datensätze"
        Me.ToolStripStatusVersion.Name = "ToolStripStatusVersion"
        Me.ToolStripStatusVersion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusVersion.Text = "Version"
        Me.ToolStripStatusLogIN.Name = "ToolStripStatusLogIN"
        Me.ToolStripStatusLogIN.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusLogIN.Text = "Login"
        '
        'Dialoge
        '
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = "Bilder|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        Me.PrintPreviewDialog1.Document = Me.PrintFehlerbericht
        '
        'frm_Hauptmenü
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1260, 745)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {
            Me.grp_Kundendaten,
            Me.Grp_Restaurieren,
            Me.grp_Datensicherungen,
            Me.Label5,
            Me.PictureBox1,
            Me.lbl_Ausdrucke_Info_schließen,
            Me.btn_Dateneingabe,
            Me.btn_Ausdrucke,
            Me.btn_Status,
            Me.btn_Auswertungen,
            Me.btn_Bestellungen,
            Me.btn_Prüfer,
            Me.btn_Kundendaten,
            Me.btn_Einstellungen,
            Me.btn_Restaurieren,
            Me.btn_Freischaltung,
            Me.btn_Update,
            Me.btn_Upload,
            Me.btn_EMail,
            Me.btn_Hilfe,
            Me.btn_Ende,
            Me.lbl_Programm,
            Me.picBox_Logo_Kunde,
            Me.chk_Logo_Quadrat,
            Me.btn_Logo_Löschen,
            Me.lbl_Plusversion,
            Me.lbl_Internetverbindung,
            Me.grp_Jahr_wählen,
            Me.grp_Modus,
            Me.lbl_Info_Modus,
            Me.chk_Sportfest_Modus_Riegen,
            Me.chk_Sportfest_Modus_SN,
            Me.lbl_info_Sportifest,
            Me.grp_Mehrkampf,
            Me.grp_Info,
            Me.lbl_Programm_Info,
            Me.lb_EMail,
            Me.LinkLabel1,
            Me.LinkLabel2,
            Me.LinkLabel3,
            Me.LinkLabel4,
            Me.LinkLabel5,
            Me.LinkLabel6,
            Me.LinkLabel7,
            Me.LinkLabel8,
            Me.tb_Tastaurcodes})
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.KeyPreview = True
        Me.Name = "frm_Hauptmenü"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DSA13_E1 - Hauptmenü"
        CType(Me.DaGr_Backup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Backup_PC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DaGr_Datensicherungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox_Logo_Kunde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Kundendaten.ResumeLayout(False)
        Me.Grp_Restaurieren.ResumeLayout(False)
        Me.grp_Datensicherungen.ResumeLayout(False)
        Me.grp_Jahr_wählen.ResumeLayout(False)
        Me.grp_Modus.ResumeLayout(False)
        Me.grp_Mehrkampf.ResumeLayout(False)
        Me.grp_DK_Punktewertung.ResumeLayout(False)
        Me.grp_MK_Auswahl.ResumeLayout(False)
        Me.grp_Info.ResumeLayout(False)
        Me.grp_OrgForm.ResumeLayout(False)
        Me.grp_Rechnungsadresse.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
