' Handles startup and shutdown of the main menu form, plus its keyboard shortcuts. On Load it sets
' mode flags and labels, builds the year list from AuswertungBIS down to AuswertungSEIT, picks a
' printer and reads the value files used for analyses. Closing runs through the end button: it
' saves the current year's data, disables this form and shows frm_Ende. Programmende then writes
' the logout, saves the settings, zips or keeps the data and exits. Ctrl+Alt+S sets
' flag_Programmierfunktion_eingeschaltet. Programmende reads that flag to skip zipping, and Ctrl+F
' reads it too.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frm_Hauptmenü
    Inherits Form

    'Variablen für Druckausdruck
    Private Sub Ende_Öffnen(sender As Object, e As EventArgs) Handles btn_Ende.MouseUp

        ' Item 0 of Lst_Jahre is the newest year, because Load fills the list in descending order.
        ' Closing is therefore only allowed while that year is active. The check compares the year
        ' as text.
        If DSA.akt_Jahr <> CStr(Lst_Jahre.Items(0)) Then
            MsgBox("Sie können das Programm nur aus dem aktuellem DSA-Jahr beenden." & lf2 &
                   "Bitte schalten Sie zuerst zurück ins Jahr: " & CStr(Lst_Jahre.Items(0)), vbExclamation, strPI)
            Exit Sub
        End If
        ' The wait cursor is set and DoEvents runs so the cursor change is painted before the
        ' synchronous saves start.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' All three saves write into the active year's folder. If one of them throws, the handler
        ' stops before frm_Ende is shown.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)

        btn_Ende.BackColor = Color.LightGreen
        ' Disabling the main form blocks any other action while frm_Ende is open. The form stays
        ' loaded, and Programmende later writes its progress text into frm_Ende.
        Enabled = False
        With frm_Ende
            .BringToFront()
            .Show()
        End With
        Cursor = Cursors.Default
        Application.DoEvents()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Styles the backup grid. The bold header font is derived from the font of DaGr_Backup, a
    ''' different grid.
    ''' </summary>
    Public Sub SetupDataGrid_BackupPC()

        ' Dimensionierung  Grid
        '------------------------------------------------------------------------
        Dim columnHeaderStyle = Me.DaGr_Backup_PC.ColumnHeadersDefaultCellStyle
        columnHeaderStyle.BackColor = Color.Navy
        columnHeaderStyle.ForeColor = Color.White

        ' Header Format
        '---------------------------------
        columnHeaderStyle.Font = New Font(DaGr_Backup.Font, FontStyle.Bold)

        ' Grid Layout
        '-------------------------
        With DaGr_Backup_PC
            .Name = "Tabelle"
            .AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = Windows.Forms.DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = Windows.Forms.DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False

            ' The grid must already have at least one column here, otherwise the index throws.
            ' Setting the type to Date makes the grid format and parse the first column's values
            ' as dates.
            .Columns(0).ValueType = GetType(Date)

            .SelectionMode = Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

    End Sub

    ''' <summary>
    ''' Runs the shutdown sequence: cleanup, logout record, settings, data archive, optional update
    ''' page, then exit.
    ''' </summary>
    Public Sub Programmende()

        ' die Info wird im Programmende geschrieben

        If Directory.Exists(ProgVariablen.PfadFirma & "-Backup_daten") Then
            ' Deletes the leftover backup-data folder next to the company path recursively,
            ' including all files in it.
            Directory.Delete(ProgVariablen.PfadFirma & "-Backup_daten", True)
        End If

        ' The logout time and version are written only when login tracking is on. They go into the
        ' last login record, at index maxLogin. Converting Now to text and back with CDate uses
        ' the current culture and drops fractions of a second.
        If Einstellungen.LogIn = True Then
            With LoginDaten(maxLogin)
                .Logout = CDate(DateTime.Now.ToString())
            End With
            LoginDaten(maxLogin).Version = strVersion
            '-------------------------------------------------------
            ClassProgs.Logins_speichern()
            '-------------------------------------------------------
        End If

        ' Saving the settings with this flag set to False means the stored settings no longer mark
        ' a user as inside the program.
        Einstellungen.Nutzer_im_Programm = False
        ClassProgs.Einstellungen_speichern()

        ' In normal mode the data folder is packed into a password-protected Daten.zip. The
        ' unpacked folder is deleted only after zipping, so the data is not lost. A failed delete
        ' is only reported and does not stop the exit.
        If Not flag_Programmierfunktion_eingeschaltet Then
            'Die Daten sind vorhanden und können verschlüsselt werden
            If flag_verschlüsseln Then
                ' DoEvents lets frm_Ende repaint the new status line before the blocking zip call.
                frm_Ende.lbl_Info_Sicherung.Text += lf2 & "Daten werden verschlüsselt ........."
                Application.DoEvents()
                zippen(ProgVariablen.PfadDaten, ProgVariablen.PfadFirma & "Daten.zip", strPasswort_zip_DSA)
                If Directory.Exists(ProgVariablen.PfadDaten) Then
                    Try
                        Directory.Delete(ProgVariablen.PfadDaten, True)       'löscht temporären Daten-Unterordner
                    Catch ex As Exception
                        MsgBox(ex.ToString & lf2 & "Löschung Datenverzeichnis nicht möglich.", MsgBoxStyle.Exclamation, strPI)
                    End Try
                End If
            Else

                'Die Daten können nicht verschlüsselt werden
                MsgBox("Hinweis, ein unerwartetes Problem ist aufgetaucht" & lf2 &
                       "Die Daten können nicht verschlüsselt werden." & lf &
                       "Eine wichtige Datei" & lf2 &
                       ProgVariablen.PfadFirma & "Daten.zip" & lf2 &
                      "gehört nicht Ihnen und kann daher nicht bearbeitet werden." & lf2 &
                      "Sie können normal weiterarbeiten und Ihre Daten werden auch gespeichert." & lf2 &
                       "Bitte wenden Sie sich an 0123 4567890 um das Problem zu lösen.", MsgBoxStyle.Exclamation, strPI)

            End If
        Else
            ' With developer mode on, nothing is zipped and any existing Daten.zip is removed, so
            ' the unpacked data folder stays in place.
            If File.Exists(ProgVariablen.PfadFirma & "Daten.zip") Then
                Try
                    File.Delete(ProgVariablen.PfadFirma & "Daten.zip")
                Catch ex As Exception
                    MsgBox(ex.ToString & lf2 & "Löschung Daten.zip nicht möglich.", MsgBoxStyle.Exclamation, strPI)
                End Try
            End If
        End If

        ' When this flag is set, the download page opens in the default browser. End then stops
        ' the process at once, so the clipboard clear, FileClose and Application.Exit below do not
        ' run.
        If Flag_Internetaufrufen Then
            MsgBox("Die Website" & lf2 & ProgVariablen.WebSiteDSA & lf2 &
                       " mit der Updatedatei wird jetzt aufgerufen." & lf2 &
                       "Bitte versuchen Sie Aktualisierung von der Website auszuführen.", MsgBoxStyle.Exclamation, strPI)

            System.Diagnostics.Process.Start(ProgVariablen.WebSiteDSA & "/download---updates.html")
            End
        End If

        My.Computer.Clipboard.Clear()
        ' FileClose without arguments closes every file opened through the VB FileOpen functions.
        FileClose()                 ' Alle Dateien schließen, sofern nochmal etwas abstürzt
        'aber das Programm endet nicht
        Application.Exit()      ' und beendet .
        'Einfach Exit beendet nur das Sub


    End Sub
    ''' <summary>
    ''' F1 is checked without looking at modifiers, so Ctrl+F1 also shows the help. The Ctrl and
    ''' Ctrl+Alt blocks below use different letters, so one key press triggers at most one of them.
    ''' </summary>
    Private Sub Tastatur_abfragen(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case = Keys.F1
                Hilfe_anzeigen("allgemeine Hinweise")
        End Select

        If e.Control = True Then
            Select Case e.KeyCode
                ' Ctrl+F beeps every time. It throws a FileNotFoundException only when developer
                ' mode is switched on.
                Case Keys.F
                    Beep()
                    If flag_Programmierfunktion_eingeschaltet Then Throw New FileNotFoundException
                Case Keys.L                 'Spezialfunktion. Lizenz löschen ohne anmeldung
                    ClassProgs.Lizenzlöschen()

            End Select
        End If

        ' Both modifier properties are Boolean, so And is true only when Ctrl and Alt are held
        ' together.
        If e.Control And e.Alt Then
            Select Case e.KeyCode
                Case Keys.I             ' Einschalten Bearbeitung DOSB ID Nummer 
                    ' Cancel locks both ID text boxes, and OK unlocks them. The same shortcut
                    ' therefore also serves to lock them again.
                    If MsgBox("HINWEIS:" & lf2 & "Die Eingabe für die DOSB ID wird jetzt freigeschaltet." & lf2 &
                              "!!!!! Mit einer falschen DOSB ID Eingabe können Sie !!!!" & lf &
                              "!!!!! die Datenbank des DOSB beschädigen. !!!!" & lf2 &
                              "Textfeld freischalten?", vbOKCancel + vbCritical + vbQuestion + vbDefaultButton2, strPA) = vbCancel Then
                        frm_Dateneingabe.tb_ID_DOSB.Enabled = False
                        tb_IdentNr.Enabled = False
                    Else
                        tb_IdentNr.Enabled = True
                        frm_Dateneingabe.tb_ID_DOSB.Enabled = True
                    End If

                Case Keys.S                 'Spezialfunktion.  Zipperausschalten für Programmerweiterungen
                    ' Confirming with OK shows the developer controls on several forms and sets
                    ' the developer flag. Pressing again changes nothing except showing the
                    ' message once more.
                    If MsgBox("HINWEIS:" & lf2 &
                              "Die Funktion schaltet Spezialfunktionen frei." & lf &
                              "die nur für Programmierer verfügbar sein sollen." & lf2 &
                              "- kein Zippen bei Programmende" & lf &
                              "- Dateneingabe: Menü spezielle Überprüfungen sichtbar." & lf &
                              "- Vereinsdaten. Nutzung TB_seit frei." & lf2 &
                              "- Teilnehmer Urkundendruck möglich" & lf &
                              "- Dateneingabe: DS bei Neueingabe frei wählbar." & lf &
                              "- Vereinsdaten. Nutzung TB_seit frei." & lf2 &
                              "Wollen Sie fortfahren?" & lf2 &
                              "Brechen Sie diese Funktion ab, wenn Sie damit nicht vertraut sind.",
                              vbOKCancel + vbCritical + vbQuestion, strPA) = vbOK Then
                        ' die Programmieransicht wird freigeschaltet.
                        With frm_Dateneingabe
                            '  Neue Labels einblenden, damit man weiß, daß Verkehrt
                            .lbl_1.Visible = True
                            .lbl_2.Visible = True
                            .lbl_3.Visible = True
                            .lbl_4.Visible = True
                            .speziellePrüfungenToolStripMenuItem.Visible = True
                            .DaGr_BJS.Columns("xGrp").Visible = True

                            .ImportUrkundendateiToolStripMenuItem.Visible = True
                            .HistoriePrüfenToolStripMenuItem.Visible = True
                            tb_AuswertungSEIT.Enabled = True

                            .grp_Alle_Disziplinen.Location = New Point(385, 2)
                            .DaGr_alleDisziplinen.Visible = True
                            .DaGr_beste_Disziplinen.Visible = True
                            .SportwerteLöschenAbDatumToolStripMenuItem.Visible = True
                            .speziellePrüfungenToolStripMenuItem.Visible = True
                            .DaGr_BJS.Columns("xGrp").Visible = True
                            tb_AuswertungSEIT.Enabled = True
                            .btn_Spezial.Visible = True
                            ' The inner block below sets this group to 1400 x 380 afterwards, so
                            ' that is its final size.
                            .grp_Alle_Disziplinen.Size = New Size(2500, 380)
                            .DaGr_alleDisziplinen.Visible = True
                            ' jetzt die anderen Fenster
                            frm_Einstellungen.chk_Sportfest.Visible = True
                            frm_Einstellungen.grp_Entwickler.Visible = True
                            frm_Freischaltung.grp_Freischaltung.Visible = True
                            frm_Freischaltung.tb_RegNr.Visible = True
                            frm_Ausdrucke.chk_Startliste_bei_Druckvorschau_erstellen.Visible = True

                            frm_Status.btn_Urkundendatei_erstellen.BackColor = Color.Yellow
                            With frm_Dateneingabe
                                .btn_Sportwerte_setzen.Visible = True
                                .btn_Sportwerte_speichern.Visible = True
                                .speziellePrüfungenToolStripMenuItem.Visible = True
                                .DaGr_BJS.Columns("xGrp").Visible = True
                                .ImportUrkundendateiToolStripMenuItem.Visible = True
                                .HistoriePrüfenToolStripMenuItem.Visible = True
                                tb_AuswertungSEIT.Enabled = True
                                .grp_Alle_Disziplinen.Location = New Point(385, 2)
                                .grp_Alle_Disziplinen.Size = New Size(1400, 380)
                                .DaGr_alleDisziplinen.Visible = True
                                .DaGr_beste_Disziplinen.Visible = True
                                .SportwerteLöschenAbDatumToolStripMenuItem.Visible = True
                                .ErstbefüllungKSBSSbToolStripMenuItem.Visible = True
                            End With
                            ' Programmende and the Ctrl+F shortcut read this flag.
                            flag_Programmierfunktion_eingeschaltet = True
                            MsgBox("Funktionen freigeschaltet")
                        End With
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters. Year data, disciplines and customer data are read before the
    ''' year list, the printers and the analysis files are set up, and the splash screen closes
    ''' last.
    ''' </summary>
    Private Sub frm_Hauptmenü_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The flag is reset first and set again only for organisation form 8 combined with the
        ' exact organisation text below. The info label appears only in that case.
        DSA.flag_BLSV_Obmann = False
        lbl_Programm_Info.Visible = False

        Select Case Kundendaten.byOrgForm
            Case 8
                Select Case Kundendaten.Organisation
                    Case "BLSV-Kreis 1-12"
                        DSA.flag_BLSV_Obmann = True

                End Select
                If DSA.flag_BLSV_Obmann Then
                    lbl_Programm_Info.Text = "BLSV Obmann Version"
                    lbl_Programm_Info.Visible = True

                End If
        End Select

        lbl_Info_Modus.Text = ""

        '---------------------------------------------------------------------
        '   Das Einlesen nach der ersten Anmeldung dient dazu, daß für eine neue Datensicherung 
        '   das erste Jahr der Datensicherung nicht wieder in die Datensicherung aufgenommer wird 
        ClassDSA.aktive_disziplinen_einlesen()
        frm_Einstellungen.Disziplinen_DSA_in_DaGr_setzen()
        ' A value of -1 means no active discipline was read, so the analysis checkbox is checked
        ' only when at least one exists.
        If maxAktiveDSA_Disziplinen > -1 Then
            frm_Ausdrucke.chk_Analyse_aktive_Disziplinen.Checked = True
        Else
            frm_Ausdrucke.chk_Analyse_aktive_Disziplinen.Checked = False
        End If
        '-------------------------------------------------------------------------

        If File.Exists(ProgVariablen.PfadDSA_Jahr & "BJS.txt") Then
            lbl_Datum_BJS.Visible = True
            lbl_Datum_BJS.Text = ("am: " & DSA.strBJS_Datum)
        Else
            lbl_Datum_BJS.Visible = False
        End If

        ' Sportivationstag mode disables the BJS mode button and shows the class group in data
        ' entry. The extra info label additionally depends on the setting for different
        ' competitions in squads.
        If flag_Sportivationstag Then
            lbl_Info_Modus.Text = "Sportivationstag"
            rdb_BJS_Modus.Enabled = False
            frm_Dateneingabe.grp_Klasse.Visible = True

            If Einstellungen.flag_inRiegen_versch_Wettbewerbe Then
                lbl_info_Sportifest.Visible = True
            Else
                lbl_info_Sportifest.Visible = False
            End If
        Else
            frm_Dateneingabe.grp_Klasse.Visible = False
        End If

        With lbl_Internetverbindung
            If flag_Internet_ok Then
                .Text = ("Verbindung" & lf & "zum Server" & lf & "vorhanden")
                lbl_Internetverbindung.BackColor = Color.WhiteSmoke
            Else
                .Text = ("keine" & lf & "Verbindung" & lf & "zum Server")
                lbl_Internetverbindung.BackColor = Color.LightCoral
            End If
        End With

        chk_Sportfest_Modus_Riegen.Checked = Einstellungen.flag_Sportfest_Riegen
        chk_Sportfest_Modus_SN.Checked = Einstellungen.flag_Sportfest_SN
        chk_Zip_Archive.Checked = Einstellungen.flag_Zip_Archiv_suchen

        ' Backup names contain the major version. For example, major version 3 and a first file
        ' line "Verein" give "Datensicherung-DSA_V3_Verein". Without the file, the Windows user
        ' name is used in its place.
        strNameSicherung = "Datensicherung-DSA13_E1_V" & My.Application.Info.Version.Major

        If File.Exists(ProgVariablen.PfadProgrammverzeichnis & "DSA_Datensicherung_NutzerName.txt") Then
            Dim ein_SR As StreamReader = Nothing


            ' Read errors are swallowed. In that case strNameSicherung_neu and the settings text
            ' box keep their earlier values. The Finally block closes the reader even when
            ' ReadLine fails.
            Try
                ein_SR = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadProgrammverzeichnis &
                                                   "DSA_Datensicherung_NutzerName.txt", System.Text.Encoding.Default)
                With ein_SR
                    Dim strNS As String
                    strNS = ein_SR.ReadLine
                    strNameSicherung_neu = ("Datensicherung-DSA_V" & My.Application.Info.Version.Major & "_" & strNS)
                    frm_Einstellungen.tb_Name_in_Datensicherung.Text = strNS
                    ein_SR.Close()
                End With
            Catch ex As Exception
            Finally
                If ein_SR IsNot Nothing Then ein_SR.Close()
            End Try
        Else
            strNameSicherung_neu = "Datensicherung-DSA_V" & My.Application.Info.Version.Major & "_" & Environment.UserName
        End If

        Frames_setzen()

        If flag_schwerer_Datenfehler Then
            MsgBox("Das Programm hat einen schweren Datenverlust festgestellt." & lf2 &
                   "Es wird in Datenwiederherstellung geschaltet." & lf2 &
                   "Bitte lesen Sie eine Datensicherung ein.", MsgBoxStyle.Critical, "Datenwiederherstellung")

        End If

        With chk_Logo_Quadrat
            .Checked = Einstellungen.flag_Logo_Quadrat
            ' The box size is chosen before Logo_einlesen loads the picture: 100 x 100 for a
            ' square logo, 135 x 75 otherwise.
            If .Checked Then
                picBox_Logo_Kunde.Size = New Size(100, 100)
            Else
                picBox_Logo_Kunde.Size = New Size(135, 75)
            End If
        End With

        Logo_einlesen()
        SetupDataGrid_BackupPC()

        Try
            ' Reading the OS name can throw on some systems. A fallback text is shown instead.
            lbl_OS.Text = "OS:  " & My.Computer.Info.OSFullName
        Catch ex As Exception
            lbl_OS.Text = "OS: interner Fehler. unkritisch."
            ' nichts machen. Das Problem ist Microsoft, es gibt einen Fehler. ist aber unkritisch

        End Try


        lbl_Programmpfad.Text = "Programmpfad:" & lf & ProgVariablen.PfadProgramm
        lbl_User.Text = "angemeldet:  " & Environment.UserName
        Grp_Restaurieren.Text = " Daten wiederherstellen" +
                                    "                                 " +
                                   "vorhandene Datensicherung mindestens Version: " + ProgVariablen.strVersionDatenrestauration
        If Einstellungen.LetzeDatenrestauration <> "" Then
            lbl_letzteRestauration.Text = "letzte Datenwiederherstellung aus: " & lf & Einstellungen.LetzeDatenrestauration
        End If


        lbl_Programm.Text = ProgVariablen.Programmtext
        Application.DoEvents()
        ClassDSA.Disziplinendatenbank_anlegen()

        ' flag_Intialisierung is held True only while Kundendaten_setzen runs.
        flag_Intialisierung = True
        Kundendaten_setzen()
        flag_Intialisierung = False
        Sportfestmodus_setzen()
        '-----------------------------------------------------------------------------------------
        'Für die verschiedenen Jahre gibt es eine Combobox mit den ermittelten Jahren. Nach dem Start wird das letzte Jahr = Auswertung 
        Dim max_j As Byte
        ' For example, SEIT 2019 and BIS 2023 give max_j = 4. The list then shows 2023, 2022,
        ' 2021, 2020 and 2019. If SEIT is greater than BIS, the negative result does not fit in a
        ' Byte and the assignment throws.
        max_j = DSA.AuswertungBIS - DSA.AuswertungSEIT

        grp_Jahr_wählen.Visible = True

        For index = 0 To max_j
            Lst_Jahre.Items.Add((DSA.AuswertungBIS - index).ToString)
        Next index

        ' Index 0 is the newest year. akt_Jahr is set to the same year, which is what the end
        ' button compares against.
        Lst_Jahre.SelectedIndex = 0
        DSA.akt_Jahr = DSA.AuswertungBIS        'das gewählte DSA-Jahr
        btn_neues_Jahr.Text = "neues Jahr " & lf & (DSA.AuswertungBIS + 1) & lf & " anlegen"
        ' The delete button appears only when more than one year exists, so the last remaining
        ' year cannot be offered for deletion.
        If Lst_Jahre.Items.Count > 1 Then
            btn_Jahr_löschen.Visible = True
            btn_Jahr_löschen.Text = "das Jahr " & DSA.akt_Jahr & lf & " löschen"
        End If
        ' Both Corona flags are cleared before the check for values of the next year runs.
        flag_Corona = False
        flag_Corona_nur_Jugend = False
        ClassDSA.Werte_nächstes_Jahr_vorhanden_prüfen()


        ClassProgs.Programmstatus_setzen()
        If strLoginNutzer = "" Then
            ToolStripStatusLogIN.Text = "Login " & Environment.UserName & " seit: " & Date.Now
        Else
            ToolStripStatusLogIN.Text = "Login " & strLoginNutzer & " seit: " & Date.Now
        End If

        lbl_Sicherungspfad.Text = "Sicherungspfad:" & lf & ProgVariablen.PfadSicherung

        'Einrichten aller Drucker für das Programm
        If ClassProgs.FuncDrucker_setzen Then
            Try
                Dim pd = New PrintDocument()
                AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
                cbo_Drucker.Text = pd.PrinterSettings.PrinterName
                ' Comparing a string with Nothing treats Nothing as an empty string. With no
                ' stored printer name, the printer name, the calibration and the data entry combo
                ' box are not set.
                If Einstellungen.strAkiverDrucker <> Nothing Then
                    For Each Dr As String In PrinterSettings.InstalledPrinters
                        If Einstellungen.strAkiverDrucker = Dr Then
                            cbo_Drucker.Text = Einstellungen.strAkiverDrucker
                            Exit For
                        Else
                            cbo_Drucker.Text = pd.PrinterSettings.PrinterName
                        End If
                    Next Dr

                    pd.PrinterSettings.PrinterName = cbo_Drucker.Text
                    frm_Druckerkalibrierung.Korrekturwerte_ermitteln(cbo_Drucker.Text)
                    frm_Dateneingabe.cbo_Drucker.Text = cbo_Drucker.Text

                End If
            Catch ex As Exception
                MsgBox("Es gibt ein Problem mit dem/den Druckern." & lf2 &
                       "Die Einrichtung der Drucker ist nicht möglich." & lf2 &
                       "Fehler: " & lf & ex.Message, vbInformation, strPI)
            End Try


        Else
            ' Es konnten keine Drucker ermittelt werden
            MsgBox("Es konnten keine Drucker ermittelt werden." & lf2 &
                   "Dies kann zu Problemen führen." & lf2 &
                   "Bitte prüfen Sie Ihre Druckereinstellungen", vbExclamation, strPI)
        End If

        ' Only LSBNr 1 and 6 change the count of family certificates. Any other value leaves the
        ' existing count unchanged.
        Select Case LSBNr
            Case 1, 6               ' Bayern und Berlin haben als Familie 2 Urkunden
                DSA.Fam_Anzahl_Urkunden = 2
        End Select

        ' Hinzufügen der Familien Urkunden 
        ClassDSA.FamilienUrkunden_einlesen(ProgVariablen.PfadDSA_Jahr)

        ' Value files are read first. Then the analysis masters are built: one for "Gesunde" and,
        ' if disabled people are included, one call for each record with byBehindert > 0. A class
        ' shared by several records is therefore built once per record.
        WerteDateienDSA_undAKs_einlesen()
        '  extra Masterdateien erstellen für Analysen

        WerteDateien_erstellen_für_Analyse("Gesunde")

        If flag_Behinderte_im_Programm Then

            ' The loop includes maxDimDaten itself, so the bound is the highest record index, not
            ' a count.
            For DS = 0 To DSA.maxDimDaten

                With Erwerber(DS)
                    ' es werden auch die Klasse LG, E, NA aufgenommen
                    If .byBehindert > 0 Then WerteDateien_erstellen_für_Analyse(.BehinderungsKlasse)
                End With
            Next DS

        End If
        ' CDate parses the stored text with the current culture and throws if it is not a valid
        ' date.
        frm_Einstellungen.DT_Datum_Ausdrucke.Value = CDate(strDatum_für_Ausdrucke)

        ' The splash screen is closed last, so it stays visible for the whole load.
        SplashScreen1.Close()

    End Sub

End Class
