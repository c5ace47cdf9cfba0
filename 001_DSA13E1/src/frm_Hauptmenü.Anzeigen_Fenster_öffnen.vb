Option Strict Off
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.ComponentModel


Partial Public Class frm_Hauptmenü
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the main menu appears. It stops the program unless the decimal separator is a
    ''' comma, then checks the version and fills defaults. On a first installation without a full
    ''' version it searches the roots of all drives for backups. With results it opens the restore
    ''' panel; without any it starts the customer data entry.
    ''' </summary>
    Private Sub frm_Hauptmenü_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Formats zero with one decimal and looks at the second character. Under a German culture
        ' "0,0" yields ","; with "0.0" it yields "." and the program ends at once.
        If Not CStr((String.Format("{0:0.0}", 0))(1)).Contains(",") Then
            Beep()
            MsgBox($"Das eingestellte Dezimaltrennzeichen ist nicht das "", "" (Komma)." & lf2 &
                   $"Bitte prüfen Sie die Einstellung in der Systemsteuerung" & vbLf &
                   "> Region > Zahlenformate." & lf2 &
                   "Das Programm ist mit einem falschen Dezimaltrennzeichen nicht nutzbar." & lf2 &
                   "Das Programm wird beendet.", vbCritical, strPI)
            End
        End If

        ClassProgs.VersionsPrüfung_Programm()
        System.Windows.Forms.Application.DoEvents()

        ' A value of 0 is treated as not set and becomes 99.
        If Einstellungen.maxRiegen_Teilnehmer = 0 Then Einstellungen.maxRiegen_Teilnehmer = 99     'Wenn keine Angaben über die max. Riegenzahl vorliegen, wird es auf 99 erweitert

        tb_AuswertungSEIT.Enabled = False

        'Wenn eine Datensicherung falsch eingelesen wurde oder nicht vorhanden ist, wird diese Routine angestoßen und die Datensicherungen aufgelistet
        Rem ----------Wiederherstellungen auflisten Start----------------------------------------------------------------------------------------
        If Not flag_Vollversion AndAlso flag_erstInstallation Then
            ' Reached only when flag_Vollversion is False and flag_erstInstallation is True. The
            ' evaluation start is set to the current DSA year.
            tb_AuswertungSEIT.Text = DSA.akt_Jahr

            Cursor = Cursors.WaitCursor
            lbl_Programm_Info.Text = $"Datensicherungen werden gesucht.... Bitte warten"
            lbl_Programm_Info.Visible = True
            System.Windows.Forms.Application.DoEvents()

            Einstellungen.BestellungGedruckt = False
            ' Setting this checkbox raises chk_Jugendkostenfrei_CheckedChanged_LSB. Unless
            ' flag_frm_load is True at that moment, the handler also asks whether costs should be
            ' recalculated.
            frm_Einstellungen.chk_Jugendkostenfrei_LSB.Checked = True
            DSA.flag_Jugend_Kostenfrei_LSB = True

            flag_Vollversion = False

            With DaGr_Datensicherungen.ColumnHeadersDefaultCellStyle
                .BackColor() = Drawing.Color.Navy
                .ForeColor() = Drawing.Color.White
                .Font = New Font(DaGr_Datensicherungen.Font, FontStyle.Bold)
            End With

            With DaGr_Datensicherungen
                .Name = "Tabelle"
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders   ' legt die Spaltenbreite automatisch fest
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]              ' legt die Rahmendarstellung des Spaltenkopf fest
                .CellBorderStyle = DataGridViewCellBorderStyle.[Single]                         ' legt die Form der Zellen fest
                .GridColor = Color.Black                                                        ' legt die Farbe der Gitternetzlinie fest
                .RowHeadersVisible = False

                ' Column 0 is typed as DateTime, so the sort below orders by real date and time,
                ' not by text.
                .Columns(0).ValueType = GetType(DateTime)
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .Rows.Clear()

                ' Only the root folder of each ready drive is searched, not its subfolders. A file
                ' is listed when its name contains both "Datensicherung-DSA" and ".zip", and each
                ' row shows drive, volume label and file name.
                For Each DI As DriveInfo In DriveInfo.GetDrives()
                    If DI.IsReady Then
                        Dim sPfad As String = DI.Name
                        Dim DirSicherungen As New DirectoryInfo(sPfad)
                        Dim Datensicherung As FileInfo
                        For Each Datensicherung In DirSicherungen.GetFiles
                            If Datensicherung.Name.Contains("Datensicherung-DSA") _
                               And Datensicherung.Name.Contains(".zip") Then
                                .Rows.Add({Datensicherung.LastWriteTime,
                                           DI.Name & "(" & DI.VolumeLabel & ")" & " - " & Datensicherung.Name})
                            End If
                        Next
                    End If
                Next

                ' A second pass over the same roots lists folders whose names contain
                ' "Datensicherung-DSA_V3". Folder backups and zip backups are sorted together.
                For Each DI As DriveInfo In DriveInfo.GetDrives()
                    If DI.IsReady Then
                        Dim sPfad As String = DI.Name
                        Dim DirSicherungen As New DirectoryInfo(sPfad)
                        Dim VerzeichnisSicherung As DirectoryInfo
                        Dim di_Verzeichnisse As DirectoryInfo() =
                        DirSicherungen.GetDirectories()
                        For k As Integer = 0 To di_Verzeichnisse.Length - 1
                            VerzeichnisSicherung = di_Verzeichnisse(k)

                            If VerzeichnisSicherung.Name.Contains("Datensicherung-DSA_V3") Then
                                .Rows.Add({VerzeichnisSicherung.LastWriteTime,
                                           DI.Name & "(" & DI.VolumeLabel & ")" & " - " & VerzeichnisSicherung.Name})
                            End If
                        Next
                    End If
                Next
                Cursor = Cursors.Default
                System.Windows.Forms.Application.DoEvents()

                ' With at least one hit the list is sorted newest first and the first row is
                ' deselected, so the user must pick one. PerformClick on btn_Restaurieren runs
                ' Daten_wiederherstellen_setzen, and the back button is disabled. Exit Sub skips
                ' the customer data step.
                If .Rows.Count > 0 Then
                    .Sort(DaGr_Datensicherungen.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                    .Rows(0).Selected = False

                    Beep()
                    MsgBox($"Es wurde mindestens eine Datensicherung gefunden." & lf2 &
                           $"Die gefunden Datensicherungen werden angezeigt." & lf2 &
                           $"Sie müssen bitte eine Datensicherung wählen.", vbInformation, strPI)

                    btn_Restaurieren.PerformClick()

                    grp_Datensicherungen.Visible = True
                    lbl_Programm_Info.Text = $""
                    lbl_Programm_Info.Visible = False
                    btn_zurück_Restaurieren.Enabled = False

                    System.Windows.Forms.Application.DoEvents()

                    Exit Sub
                End If

                ' Without any backups, maxSparten is set to -1 and the settings are saved. The
                ' program then switches to the customer data entry with the LSB list opened.
                If .Rows.Count = 0 Then
                    lbl_Programm_Info.Text = $""
                    lbl_Programm_Info.Visible = False

                    DSA.maxSparten = -1
                    ClassDSA.DSAEinstellungen_speichern()                              ' um das Arbeitsverzeichns zu speichern

                    Beep()
                    MsgBox("Das Programm schaltet nun in die Funktion ""eigene Vereins-/Schuldaten""." & lf2 &
                           "Bitte prüfen und ergänzen ggf. Sie die Pflichtdaten." & vbLf &
                           "(Pflichtdaten sind unterstrichen.)",
                           vbInformation,
                           "Erstinstallation")
                    grp_Kundendaten.Visible = True
                    ' Here flag_erstInstallation is still True, so Kundendaten_setzen returns at
                    ' once and the fields are left unfilled.
                    Kundendaten_setzen()
                    btn_Kundendaten.PerformClick()

                    cbo_LSB.DroppedDown = True
                    cbo_LSB.Focus()
                    System.Windows.Forms.Application.DoEvents()
                End If
            End With
        End If
        Rem ----------Wiederherstellungen auflisten Ende----------------------------------------------------------------------------------------
    End Sub

    ' ----------------------- Kontaktdaten abholen-------------------------------------------------------
    Private Sub Kundendaten_setzen()
        ' Copies the stored customer data into the form's controls and then loads the certificate
        ' settings. On a first installation nothing is loaded.
        If flag_erstInstallation Then Exit Sub

        With Kundendaten
            tb_Organisation.Text = .Organisation
            ' Val reads the leading number of the LSB text: "12" gives 12, and text without a
            ' leading digit gives 0. LSBNr is set before cbo_KSB_setzen and again before the label
            ' choice.
            LSBNr = Val(Kundendaten.LSB)
            cbo_KSB_setzen()                    'Kreissportbünde einlesen
            cbo_LSB.Text = .LSB
            ' Concatenating with "" turns a Nothing KSB into an empty string.
            cbo_KSB.Text = Kundendaten.KSB & ""

            ' The SSV combo is hidden here in every case and filled only when an SSV value exists.
            cbo_NRW_SSV.Visible = False
            If Not Kundendaten.SSV = "" Then
                cbo_NRW_SSV.Text = .SSV
                CBO_NRW_SSV_setzen()                'SSV einlesen
            End If


            flag_Intialisierung = False

            lbl_KSB.Text = "KSB/SSB"
            LSBNr = Val(Kundendaten.LSB)
            ' Only BLSV gets its own label; every other LSB keeps "KSB/SSB".
            Select Case LSBNr
                Case LSB.BLSV       '(Bayern)
                    lbl_KSB.Text = "BLSV Bezirk"
            End Select

            'Textboxen und Cobo mit den Werten füllen
            tb_Ort_Verein.Text = .Ort_Verein
            tb_PLZ_Verein.Text = .PLZ_Verein
            tb_Weg_Verein.Text = .Weg_Verein
            tb_Ort.Text = .Ort
            tb_PLZ.Text = .PLZ
            tb_EMail_Ansprechpartner.Text = .EMail
            tb_Name.Text = .Name
            ' An empty cashier name is replaced by the contact name, and this change is also
            ' written back to Kundendaten.
            If .Name_Kassierer = "" Then .Name_Kassierer = .Name
            tb_Rechnung_Name.Text = .Name_Kassierer
            tb_Telefon.Text = .Telefon
            tb_Weg.Text = .Weg
            tb_Fax.Text = .Fax


            tb_AuswertungSEIT.Text = DSA.AuswertungSEIT

            tb_VereinsNr.Text = .Vereinsnummer
            tb_SonstigebyOrgForm.Text = .SonstigeText
            tb_SonstigebyOrgForm.Visible = False
            tb_IdentNr.Text = .IDNrDOSB


            tb_Konto.Text = .KontoNr
            tb_BLZ.Text = .BLZ
            tb_Bank.Text = .Bank
            tb_EMail_KSB.Text = .EMailKSB

            ' Values 0 to 8 each tick one radio button. Any other value ticks none and leaves the
            ' previous choice.
            If .byOrgForm = 0 Then rdb_Verein.Checked = True
            If .byOrgForm = 1 Then rdb_Schule.Checked = True
            If .byOrgForm = 2 Then rdb_BW.Checked = True
            If .byOrgForm = 3 Then rdb_FW.Checked = True
            If .byOrgForm = 4 Then rdb_Polizei.Checked = True
            If .byOrgForm = 5 Then rdb_Bundespolizei.Checked = True
            If .byOrgForm = 6 Then rdb_Zoll.Checked = True
            If .byOrgForm = 7 Then rdb_Ausland.Checked = True
            If .byOrgForm = 8 Then rdb_Sonstiges.Checked = True

        End With

        '======= Abholen der Urkundeneinstellungen=============================================================
        If (File.Exists(ProgVariablen.PfadDaten & "Urkundeneinstellungen.txt") = True) Then 'Abzeichenprogramm
            ' If the file exists, it is deserialized with ClsDatensicherung_Binder and passed to
            ' frm_Urkundenkonfig. A failure shows the message and stack trace; the stream is
            ' closed in Finally either way.
            Dim stream As New FileStream(ProgVariablen.PfadDaten & "Urkundeneinstellungen.txt", FileMode.Open, FileAccess.Read) 'Kopieren
            Dim formatter As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            Try
                Urkundeneinstellung = CType(formatter.Deserialize(stream), Urkkonfig1)
                frm_Urkundenkonfig.Einstellungen_setzen()
            Catch system_exception As Exception
                MsgBox(system_exception.Message & vbCrLf & vbCrLf &
                       "Source: " & system_exception.StackTrace, MsgBoxStyle.Critical, "Fehler...")
                Beep()
            Finally
                stream.Close()   ' Stream wird wieder geschlossen
            End Try
        End If


    End Sub


    ''' <summary>
    ''' Opens on MouseUp with the main menu disabled. It fills the settings form from Preise,
    ''' Einstellungen and DSA, then shows the mode-specific group. The ElseIf chain checks BJS, then
    ''' MK, then DSA mode, so only the first one set applies.
    ''' </summary>
    Private Sub Einstellungen_Öffnen(sender As Object, e As EventArgs) Handles btn_Einstellungen.MouseUp

        Me.Enabled = False

        With frm_Einstellungen
            .btn_Adresse_setzen.Enabled = False
            .lbl_Urkunde.Text = "Urkunde " + Preise.Urkunde_Erw.ToString("0.00 €")
            .lbl_Abzeichen.Text = "Abzeichen " + Preise.AbzBrSiGo.ToString("0.00 €")
            .lbl_Abzeichen_bicolor.Text = "Abzeichen bicolor " + Preise.AbzBicolor.ToString("0.00 €")
            .lbl_Bandschnalle.Text = "Bandschnalle " + Preise.BandschnalleBrSiGo.ToString("0.00 €")
            .lbl_Bandschnalle_bicolor.Text = "Bandschnalle bicolor " + Preise.BandschnalleBicolor.ToString("0.00 €")
            .lbl_Jugend.Text = "Jugend" & vbLf & "Urk. + Abz." + Preise.Urkunde_Jug.ToString("0.00 €")
            .chk_nur_Namen_drucken.Checked = Einstellungen.flag_nur_Namen_drucken
            If DSA.flag_Handmessung_MK Then
                .rdb_Zeitmessung_Hand_MK.Checked = True
            Else
                .rdb_Zeitmessung_elektronisch_MK.Checked = True
            End If
            If flag_Sportivationstag Then
                .chk_TeilnehmerUrkunde_ohne_werte.Checked = Einstellungen.flag_Teilnehmer_Urkunde_Sporti_A4_ohne_Werte
                .chk_TeilnehmerUrkunde_ohne_werte.Visible = True

                .chk_StartNr_Nummer_drucken.Visible = True
                .btn_Datenintegration.Text = $"Meldedatei" & vbLf & "einlesen"
                .btn_Datenintegration.Visible = False
            Else
                .chk_StartNr_Nummer_drucken.Visible = False
                .btn_Datenintegration.Text = $"Schülerdaten" & vbLf & "einlesen"
                .btn_Datenintegration.Visible = False
            End If
            .chk_StartNr_Nummer_drucken.Checked = Einstellungen.flag_Startnummer_Nummer_drucken

            .chk_BJS_nur1_3_aufUrkunden.Checked = Einstellungen.flag_Bundesjugendspiele_Druck_allePlätze
            .chk_BJS_Urkunde_mit_Sportwerten.Checked = Einstellungen.flag_Bundesjugendspiele_Druck_mitWerten

            .chk_Datenweitergabesperre_setzen.Checked = Einstellungen.flag_Neueingabe_Datenweitergabesperre_setzen
            .btn_BJS_neueDatei_bilden.Enabled = False
            .btn_BJS_neueDatei_bilden.BackColor = Color.WhiteSmoke


            .chk_Werbung_drucken.Checked = Einstellungen.flag_Werbung_drucken

            If flag_externer_MK Then
                .tb_MK_MaxUrkundenDruck.Text = DSA.maxAnzahl_UrkundenDruck.ToString
                .grp_MaxUrkundendruck.Visible = True
            Else
                .grp_MaxUrkundendruck.Visible = False
            End If

            '-------------------------- BJS - Einstellungen -------------------------------

            With .grp_BJS_Einstellungen
                ' Both groups share the same position and size; visibility alone decides which one
                ' the user sees.
                .Visible = False
                .Location = New Point(1, 1)
                .Size = New Size(970, 510)
            End With

            '-------------------------- MK - Einstellungen -------------------------------
            With .grp_MK_Einstellungen
                .Visible = False
                .Location = New Point(1, 1)
                .Size = New Size(970, 510)
            End With

            .tb_MK_Überschrift.Text = DSA.MK_Überschrift_Ausdrucke
            .chk_MK_Überschrift_nutzen.Checked = DSA.flag_MK_Überschrift_nutzen

            .btn_Auswahl_Disziplinen.Visible = False

            If DSA.flag_BJS_Modus Then
                .grp_BJS_Einstellungen.Visible = True
                If Not DSA.strBJS_Datum = Nothing Then .dtp_BJS_Datum.Value = DSA.strBJS_Datum
                ' Zero ages count as not set. The maximum becomes 20. The minimum becomes 8 for
                ' DSA years up to 2022 and 10 from 2023, so 2022 gives 8 and 2023 gives 10.
                If Einstellungen.byBJS_maxAlter = 0 Then
                    Einstellungen.byBJS_maxAlter = 20
                End If
                If Einstellungen.byBJS_minAlter = 0 Then
                    If DSA.akt_Jahr <= 2022 Then
                        Einstellungen.byBJS_minAlter = 8
                    Else
                        Einstellungen.byBJS_minAlter = 10
                    End If
                End If

                .tb_BJS_minAlter.Text = Einstellungen.byBJS_minAlter.ToString
                .tb_BJS_maxAlter.Text = Einstellungen.byBJS_maxAlter.ToString

            ElseIf DSA.flag_MK_Modus Then
                .grp_MK_Einstellungen.Visible = True
                ' In MK mode a zero minimum age becomes 8.
                If Einstellungen.byMK_minAlter = 0 Then
                    Einstellungen.byMK_minAlter = 8
                End If
                .tb_MK_minAlter.Text = Einstellungen.byMK_minAlter.ToString
                .tb_MK_Addition.Text = Einstellungen.intMK_PkteAddition.ToString

            ElseIf DSA.flag_DSA_Modus Then
                .btn_Auswahl_Disziplinen.Visible = True
                If DSA.akt_Jahr < 2017 Then
                    .grp_Familienwertung.Enabled = False
                Else
                    .grp_Familienwertung.Enabled = True
                End If

                .grp_BJS_Einstellungen.Visible = False
                .tb_BJS_minAlter.Text = Einstellungen.byBJS_maxAlter.ToString

                .chk_Anhang_Gruppenprüfliste.Checked = DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken

                ' The fee fields get the formatted "0.00 €" text; their Enter handlers swap in the
                ' raw value for editing.
                .tb_Kostenpauschale_Mitglieder_erw.Text = Format(DSA.Vereinspauschale_erw, "0.00 €")
                .tb_Kostenpauschale_Mitglieder_jug.Text = Format(DSA.Vereinspauschale_jug, "0.00 €")
                .tb_Kosten_Urkunde.Text = Preise.Urkunde_Erw.ToString("0.00€")

                .tb_KostenPauschale_Gäste_erw.Text = Format(DSA.Pauschale_Gäste_erw, "0.00 €")
                .tb_KostenPauschale_Gäste_jug.Text = Format(DSA.Pauschale_Gäste_jug, "0.00 €")

                .lbl_Datenverzeichnis.Text = ProgVariablen.PfadProgrammverzeichnis
                .chk_Netzwerk.Checked = Einstellungen.Netzwerkversion

                .chk_interneID_auf_PK.Checked = Einstellungen.InternePK_auf_PK_drucken

                .chk_Abzeichen_bestellen.Checked = DSA.flag_keine_Abzeichen_bestellen
                .chk_Abz_auch_für_Jugendliche_bearbeitbar.Checked = DSA.flag_Abz_auch_für_Jugendliche

                .tb_Schwimmort.Text = DSA.Schwimmort

                .tb_Alter_Kind.Text = CStr(DSA.Fam_Alter_Generation_Kind)
                ' A count of 3 selects three certificates and any other count selects two. LSB 1
                ' and 6 then force two, write it to DSA.Fam_Anzahl_Urkunden and disable the
                ' three-certificate option.
                If DSA.Fam_Anzahl_Urkunden = 3 Then .rdb_Fam_dreiUrkunden.Checked = True Else .rdb_Fam_zweiUrkunden.Checked = True
                Select Case LSBNr
                    Case 1, 6  'Baden-Würtemberg, Saarland
                        DSA.Fam_Anzahl_Urkunden = 2
                        .rdb_Fam_zweiUrkunden.Checked = True
                        .rdb_Fam_dreiUrkunden.Enabled = False
                    Case 5  'Rheinland-Pfalz
                        .btn_Datenintegration.Visible = False
                        .lbl_Info.Visible = False
                    Case Else
                End Select

            End If

            ' -------------------------------------------------------

            .BringToFront()
            ' The form is shown before the PLUS section, so the grid filling and the
            ' initialisation message appear with the form already visible.
            .Show()


            '-----------------------------------------Abholen PLUS-Lizenz --------------------------------
            If flag_PlusVersion Then    'Aktivierung der Plusversion

                .lbl_PLUS_Status.Visible = False
                .grp_PLUS_Eingabefelder.Enabled = False
                .lbl_NO_PlusVersion.Visible = False
                lbl_Plusversion.Visible = True
                ' PLUS_Sparten.txt decides the path. If it exists, the organisation grid is filled
                ' and sorted ascending by xName with no row selected. If it is missing, the
                ' initialise button and a prompt appear.
                If File.Exists(ProgVariablen.PfadDaten & "PLUS_Sparten.txt") = True Then
                    .Grid_Organisationen_füllen()
                    If .DaGr_PLUS_Vereine.RowCount > 0 Then
                        .DaGr_PLUS_Vereine.Sort(.DaGr_PLUS_Vereine.Columns("xName"), System.ComponentModel.ListSortDirection.Ascending)
                        .DaGr_PLUS_Vereine.ClearSelection()
                    End If
                Else
                    .btn_PLUS_Intialisieren.Visible = True

                    MsgBox("Bitte führen Sie erst ein Initialisierung der PLUS-Version durch")
                End If
            Else
                .lbl_PLUS_Status.Visible = False
                .lbl_NO_PlusVersion.Visible = True
                lbl_Plusversion.Visible = False
            End If
        End With

        ' Green marks the settings button as open.
        btn_Einstellungen.BackColor = Color.LightGreen

    End Sub

    Private Sub Lizenz_Öffnen(sender As Object, e As EventArgs) Handles btn_Freischaltung.Click
        ' The main menu stays disabled until btn_zurück in frm_Freischaltung re-enables it.
        Me.Enabled = False

        btn_Freischaltung.BackColor = Color.LightGreen
        With frm_Freischaltung
            .BringToFront()
            .Show()
            .grp_Bestellung_Version.Visible = True
            .grp_PLUS_Version.Visible = True

            .lbl_RegCode.Text = Einstellungen.RegCodevoll
            ' Without a full version the order button shows and the reprint button hides. The next
            ' check can then show reprint again: with a printed order and no full version, both
            ' buttons are visible.
            If Not flag_Vollversion Then
                .btn_Bestellung.Visible = True
                .btn_Drucken_Bestellung1.Visible = False
            End If
            If Einstellungen.BestellungGedruckt Or
               flag_Vollversion Then
                .btn_Drucken_Bestellung1.Visible = True
            End If
            If flag_Programmierfunktion_eingeschaltet Then
                .grp_Freischaltung.Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Also triggered from frm_Hauptmenü_Shown through btn_Restaurieren.PerformClick when backups
    ''' were found.
    ''' </summary>
    Private Sub Restaurieren_Öffnen(sender As Object, e As EventArgs) Handles btn_Restaurieren.Click
        Daten_wiederherstellen_setzen()
    End Sub

    ''' <summary>
    ''' Prepares the restore panel. It resets switches, closes VB file handles and checks the year.
    ''' It then lists zip backups from PfadSicherung and from the roots of the other drives, each
    ''' list sorted newest first.
    ''' </summary>
    Private Sub Daten_wiederherstellen_setzen()

        Dim FileInfo As System.IO.FileInfo

        Reset_Schalter()

        FileClose()
        SetupDataGrid_BackupPC()                              'Datengrid für die Bak-Datei erstellen

        grp_Mehrkampf.Visible = False

        ' erst einmal alle Bak-Dateien vom Sicherungsverzeichnis auflisten
        '=================================================================

        If DSA.akt_Jahr = 0 Then
            ' A zero year is replaced by the current calendar year, and the comparison with the
            ' year list is skipped.
            DSA.akt_Jahr = Date.Now.Year
        Else
            ' After a severe data error the jump to label 3 skips the year check, so restoring is
            ' allowed in any year.
            If flag_schwerer_Datenfehler Then GoTo 3
            ' Restoring is allowed only in the year held as the first entry of Lst_Jahre: akt_Jahr
            ' 2023 against a first entry of "2024" shows the message and exits. The list must have
            ' at least one item here.
            If Not (DSA.akt_Jahr) = (CStr(Lst_Jahre.Items(0))) Then
                MsgBox($"Sie können die Daten nur im aktuellem DSA-Jahr wiederherstellen." & lf2 &
                       $"Bitte schalten Sie zuerst zurück ins Jahr: " & CStr(Lst_Jahre.Items(0)),
                       vbExclamation + vbOKOnly,
                       strPI)
                Exit Sub
            End If
        End If
3:      If frm_Einstellungen.chk_AlteDatensicherungen_einlesen.Checked = True Then
            strNameSicherung = "Datensicherung-DSA13_E1_V2"
        End If

        Cursor = Cursors.WaitCursor

        flag_Protokoll_suchen = False
        grp_Info.Visible = False

        Label1.Text = "Wählen Sie die Sicherung aus dem gesetzten Sicherungsverzeichnis " & ProgVariablen.PfadSicherung & "    rechter Mausklick löscht die Sicherung."
        lbl_Protokolle.Text = "Wählen Sie das Verzeichnis oder .zip Datei, aus dem die Daten wiederhergestellt werden sollen.      Rechter Mausklick löscht die Sicherung."
        Grp_Restaurieren.Visible = True

        btn_Restaurieren.BackColor = Color.LightGreen

        DaGr_Backup.Rows.Clear()
        ' Only files directly inside PfadSicherung are listed here, with the same two name tests
        ' as at startup.
        Dim DirInfo As New System.IO.DirectoryInfo(ProgVariablen.PfadSicherung)
        ' Erhalten Sie eine Liste der Bak-Dateien
        For Each FileInfo In DirInfo.GetFiles
            If FileInfo.Name.Contains("Datensicherung-DSA") _
               And FileInfo.Name.Contains(".zip") Then
                DaGr_Backup.Rows.Add({FileInfo.LastWriteTime, FileInfo.Name})
            End If
        Next
        With DaGr_Backup  'Tabelle nach Datum sortieren, neuestes Datum oben
            If .Rows.Count > 0 Then
                .Sort(DaGr_Backup.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                .Rows(0).Selected = False
            End If
        End With


        'nun wird nach anderen Sicherungen auf den Laufwerken gesucht und aufgelistet

        DaGr_Backup_PC.Rows.Clear()
        For Each DI As DriveInfo In DriveInfo.GetDrives()
            Try
                If DI.IsReady Then
                    Dim DirSicherungen As New DirectoryInfo(DI.Name)
                    ' A drive root is skipped when PfadSicherung occurs in its path string. With
                    ' PfadSicherung "D:\" the root "D:\" is skipped; with "D:\Backup\" the root
                    ' "D:\" is searched.
                    If InStrRev(DirSicherungen.FullName, ProgVariablen.PfadSicherung) = 0 Then
                        For Each Datensicherung In DirSicherungen.GetFiles
                            If Datensicherung.Name.Contains("Datensicherung-DSA") _
                               And Datensicherung.Name.Contains(".zip") Then
                                DaGr_Backup_PC.Rows.Add({Datensicherung.LastWriteTime,
                                                         DI.Name & "(" & DI.VolumeLabel & ")" & " - " & Datensicherung.Name})
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Beep()
                Exit Try
            End Try
        Next

        With DaGr_Backup_PC  'Tabelle nach Datum sortieren, neuestes Datum oben
            If .Rows.Count > 0 Then
                .Sort(DaGr_Backup_PC.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                .Rows(0).Selected = False
            End If
        End With

        ' After a severe data error the back button is disabled. Cancel ends the program at once,
        ' and OK leaves the user in the backup selection.
        If flag_schwerer_Datenfehler Then
            btn_zurück_Restaurieren.Enabled = False
            Beep()
            If MessageBox.Show($"Sie haben einen schweren Datenverlust erlitten." & lf2 &
                               $"Das Progrmm kan nicht genutzt werden." & lf2 &
                               $"Mit dieser Funktion können Sie einen Datensicherung einlesen." & lf2 &
                               $"""OK"" = Datensicherung auswählen." & lf2 &
                               $"""Abbrechen"" = Programm benden und neu starten.", strPI,
                               MessageBoxButtons.OKCancel,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Cancel Then End

        End If
        Cursor = Cursors.Default

        System.Windows.Forms.Application.DoEvents()
    End Sub


End Class
