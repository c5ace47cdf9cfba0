' Imports pupil records for one school from a CSV file into the shared Erwerber array, and handles
' several settings controls on the same form. The import first reads the file to count its rows.
' It then reads it again to match each row against existing records by gender, names and birth
' date, updating each match or filling a free slot with a new pupil. Finally it reads the file
' once more for each occupied record, to find records that no longer appear in it. Three protocol
' files under PfadDaten log new pupils, class changes and pupils to delete, and at the end the
' Erwerber, Sportwerte and Bestellungen data are saved and read back. The other handlers copy
' control values into DSA and Einstellungen settings, some of them only when the field is left.
Imports System.IO

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order: the demo version stops here, Sportivationstag mode hands over to
    ''' another routine, then the user confirms, a backup is made, a file is picked and confirmed
    ''' again; cancelling any dialog leaves the data untouched.
    ''' </summary>
    Sub btn_Datenintegration_einlesen_Click(sender As Object, e As EventArgs) Handles btn_Datenintegration.Click
        Dim stmTemp As IO.StreamReader
        If flag_Vollversion = False Then
            MsgBox("Diese Funktion ist in der DEMO-Version" + lf2 + "gesperrt.", MsgBoxStyle.Exclamation, strPI)
            Exit Sub
        End If

        If flag_Sportivationstag = True Then
            ' In Sportivationstag mode only Sportfest_Meldedatei_einlesen runs, with the current
            ' DSPlus entry's Sparte text and abbreviation; none of the CSV import below happens.
            Sportfest_Meldedatei_einlesen(strSparten(DSPlus), PLUS_Sparten(DSPlus).OrgAbkz)
            Exit Sub
        End If

        If MessageBox.Show("Diese Funktion liest Schülerdaten aus einer von Ihnen manuell erstellten .csv Datei für" + lf2 +
                            tb_PLUS_OrgName.Text + lf2 +
                            "Informieren Sie sich bitte in der HILFE, wie diese Datei aussehen muss." + lf2 +
                            "Im nächsten Schritt wählen Sie bitte die Datei, die eingelesen werden soll." + lf2 +
                            "Funktion fortsetzen?", strPA,
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                            0,
                            ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "28") = vbNo Then
            Return
        End If
        ' The backup is made before the file is chosen, so it exists even if the user cancels
        ' later; it also predates any partial import, which the error path below saves.
        ClassDSA.Datensicherung_anlegen("Import Schülerdaten manuell " + tb_PLUS_OrgName.Text, 1)

        Dim dat_Name As String = ""
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Schülerdatenimportdatei"
            .ValidateNames = True
            If .ShowDialog = DialogResult.OK Then
                dat_Name = .FileName
            Else
                Exit Sub
            End If
        End With
        If MessageBox.Show("Schülerdaten aus:" + lf2 + dat_Name + lf2 +
                           "einlesen?", "Datenimport", MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Return
        End If
        Dim strZeile As String = ""
        Try
            stmTemp = My.Computer.FileSystem.OpenTextFileReader(dat_Name, System.Text.Encoding.Default)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message + lf2 + "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try

        Dim z As Integer
        With stmTemp
            ' Counting stops at the first line shorter than 10 characters, which includes end of
            ' file, where ReadLine gives Nothing and Len gives 0, so a short or blank line in the
            ' middle also ends the import there. The count includes the header, so a header plus
            ' 30 pupils gives z = 31.
            Do
                strZeile = .ReadLine
                If Len(strZeile) < 10 Then
                    Exit Do
                End If
                z += 1
            Loop
            .Close()
        End With

        If MessageBox.Show(z & " Schüler müssen in den Bestand von: " & DSA.belegtDaten & " eingefügt werden." + lf2 +
                           "Dies kann länger dauern." + lf2 +
                           "Funktion fortsetzen?", "Datenimport", MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Return
        End If

        Dim pos_Vorname As Integer
        Dim pos_Nachname As Integer
        Dim pos_Gebdatum As Integer
        Dim pos As Integer
        Dim pos_PLZ As Integer
        Dim pos_Zusatz As Integer
        Dim pos_Geschl As Integer
        Dim pos_Ort As Integer
        Dim pos_Straße As Integer
        Dim pos_Klasse As Integer
        Dim klasse_aktualisieren As Boolean
        Dim strZeilenArray() As String
        Dim strVorname As String
        Dim strNachname As String
        Dim strAnschrift As String
        Dim strGruppe As String
        Dim strZusatz As String = ""
        Dim btAK As Byte
        Dim StrAK As String
        Dim dtGeb As Date
        Dim bytGeschlecht As Byte
        Dim strGeschl As String
        Dim i As Integer

        ' Receives the counted rows, header included, before any record is written.
        ClassProgs.Dimensionierung_prüfen_bei_Import(z)
        Dim z1 As Integer
        Dim z2 As Integer = 0

        klasse_aktualisieren = False
        Dim Ort As String = ""
        Dim Weg As String = ""
        Dim z3 As Integer

        Dim neue_Schüler_vorhanden As Boolean
        Dim dt_vergleich As String
        Dim f_vergleich As String
        Dim neue_Gruppe1 As String
        Dim anz_alte As Integer

        anz_alte = DSA.belegtDaten

        ' Resets flag_fürAlles for every slot from 0 to maxDimDaten inclusive: teachers and locked
        ' records start as True, all others as False, and matched or new pupils are set True
        ' during the import.
        For i = 0 To DSA.maxDimDaten
            If UCase(Erwerber(i).Sparte).Contains("LEHRER") Or Erwerber(i).byGesperrt = 1 Then
                Erwerber(i).flag_fürAlles = True 'Lehrer dürfen nicht erscheinen. Auch gefilterte, gelöschte, gesperrte nicht.
            Else
                Erwerber(i).flag_fürAlles = False
            End If
        Next

        ProgBar.Visible = True
        ProgBar.Minimum = 0
        ' With n data rows, z is n + 1 here, and the import loop raises the value once per data
        ' row plus once for the line that ends it, reaching at most n + 1, inside the maximum of n
        ' + 2.
        ProgBar.Maximum = z + 1
        ProgBar.Value = 0
        stmTemp = My.Computer.FileSystem.OpenTextFileReader(dat_Name, System.Text.Encoding.Default)
        z = 0
        ' Each protocol name carries akt_Jahr and is opened without append, so a new run
        ' overwrites that year's protocol from the previous run.
        Dim strP As String = ProgVariablen.PfadDaten + "Protokoll neue Schüler_" + DSA.akt_Jahr.ToString + ".txt"
        Dim objProt As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strP, False, System.Text.Encoding.Default)
        objProt.WriteLine("neue Schüler")

        Dim strP2 As String = ProgVariablen.PfadDaten + "Protokoll Klassenwechsel_" + DSA.akt_Jahr.ToString + ".txt"
        Dim objProt2 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strP2, False, System.Text.Encoding.Default)
        objProt2.WriteLine("Klassenwechsel")

        Dim strP3 As String = ProgVariablen.PfadDaten + "Protokoll alte Schüler_" + DSA.akt_Jahr.ToString + ".txt"
        Dim objProt3 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strP3, False, System.Text.Encoding.Default)
        objProt3.WriteLine("zu löschende Schüler")

        ' Only the header decides the separator: any comma in it switches header and all rows to
        ' comma, otherwise semicolon is used.
        Dim trenner As String = ";"
        strZeile = stmTemp.ReadLine()
        If strZeile.Contains(",") = True Then
            trenner = ","
        End If

        ' Column positions come from substring matches on the upper-cased header; each keyword
        ' takes the last column containing it, one column can match several keywords, and both
        ' STRASSE and WEG set the street position. A missing column leaves its position at 0.
        ' Example: "Nachname;Vorname;Geburtsdatum;Geschlecht;Klasse" gives positions 0 to 4 and
        ' leaves klasse_aktualisieren False.
        With stmTemp
            strZeilenArray = Split(strZeile, trenner)
            For Each wert As String In strZeilenArray
                If InStr(UCase(wert), "VORNAME") <> 0 Then
                    pos_Vorname = pos
                End If
                If InStr(UCase(wert), "NACHNAME") <> 0 Then
                    pos_Nachname = pos
                End If
                If InStr(UCase(wert), "STRASSE") <> 0 Then
                    pos_Straße = pos
                End If
                If InStr(UCase(wert), "GESCHLECHT") <> 0 Then
                    pos_Geschl = pos
                End If
                If InStr(UCase(wert), "GEBURT") <> 0 Then
                    pos_Gebdatum = pos
                End If
                If InStr(UCase(wert), "KLASSE") <> 0 Then
                    pos_Klasse = pos
                End If
                If InStr(UCase(wert), "ORT") <> 0 Then
                    pos_Ort = pos
                End If
                If InStr(UCase(wert), "ZUSATZ") <> 0 Then
                    pos_Zusatz = pos
                    klasse_aktualisieren = True
                End If
                If InStr(UCase(wert), "PLZ") <> 0 Then
                    pos_PLZ = pos
                End If
                If InStr(UCase(wert), "WEG") <> 0 Then
                    pos_Straße = pos
                End If
                pos += 1
            Next

            ' The import pass ends at the first line under 10 characters; z counts passes for the
            ' progress bar and the error message, and DoEvents lets the form repaint while it
            ' runs.
            Do While 1 = 1
                z += 1
                ProgBar.Value = z
                Application.DoEvents()
                Try
                    strZeile = .ReadLine
                    If Len(strZeile) < 10 Then
                        Exit Do
                    End If
                    strZeilenArray = Split(strZeile, trenner)
                    z3 = strZeilenArray.Length

                    ' For birth dates in dd.mm.yyyy form, the text from index 6 is the year; if
                    ' akt_Jahr minus that year is below 6 the row is skipped, e.g. a year 5 below
                    ' akt_Jahr. A field without that layout throws and ends the import through the
                    ' Catch.
                    If DSA.akt_Jahr - CInt(strZeilenArray(pos_Gebdatum).Substring(6)) < 6 Then
                        Continue Do
                    End If

                    strNachname = Trim(strZeilenArray(pos_Nachname))
                    strVorname = Trim(strZeilenArray(pos_Vorname))

                    ' The two branches differ only in adding the Zusatz text to the first name
                    ' when it is longer than one character; both read the class, convert the birth
                    ' date with CDate and keep the first letter of the gender field, where an
                    ' empty field throws and ends the import.
                    If klasse_aktualisieren = True Then 'also aus der Site zum Classeverwalten
                        strZusatz = Trim(strZeilenArray(pos_Zusatz))
                        If Len(strZusatz) > 1 Then
                            strVorname += " " + strZusatz
                        End If

                        strGruppe = Trim(strZeilenArray(pos_Klasse))

                        dtGeb = CDate(strZeilenArray(pos_Gebdatum))

                        strGeschl = Trim(strZeilenArray(pos_Geschl))

                        strGeschl = strGeschl.Substring(0, 1)

                        ' The address is read only from rows with more than 5 fields; otherwise
                        ' Weg and Ort keep the previous row's values, because they are declared
                        ' outside the loop. Ort is the PLZ and the place joined by a space.
                        If z3 > 5 Then
                            Weg = Trim(strZeilenArray(pos_Straße))
                            Ort = Trim(strZeilenArray(pos_PLZ)) + " " + Trim(strZeilenArray(pos_Ort))
                        End If
                    Else
                        strGruppe = Trim(strZeilenArray(pos_Klasse))
                        dtGeb = CDate(strZeilenArray(pos_Gebdatum))

                        strGeschl = Trim(strZeilenArray(pos_Geschl))
                        strGeschl = strGeschl.Substring(0, 1)

                        If z3 > 5 Then 'für Dateien ohne PLZ und Ort
                            Weg = Trim(strZeilenArray(pos_Straße))
                            Ort = Trim(strZeilenArray(pos_PLZ)) + " " + Trim(strZeilenArray(pos_Ort))
                        End If
                    End If

                    ' A non-empty abbreviation prefixes the class, e.g. abbreviation "X" and class
                    ' "5a" give "X 5a", and the matching below compares this prefixed text.
                    If tb_PLUS_OrgAbkz.Text <> "" Then
                        strGruppe = tb_PLUS_OrgAbkz.Text + " " + strGruppe
                    End If

                    bytGeschlecht = 0

                    ' Only an upper-cased first letter "M" gives 1; every other letter gives 0.
                    If UCase(strGeschl) = "M" Then
                        bytGeschlecht = 1
                    End If
                    ' The key joins gender digit, last name, first name (with any Zusatz) and the
                    ' birth date text; the stored side takes the first 10 characters of
                    ' dtGeburt.ToString, so both agree only when that text begins with the same
                    ' 10-character date. Example: gender 1, last name "B", first name "A" gives
                    ' "1BA" followed by the date. All slots are scanned and the first match in
                    ' index order wins.
                    dt_vergleich = CStr(bytGeschlecht) + strNachname + strVorname + CStr(dtGeb)
                    neue_Schüler_vorhanden = True
                    For i = 0 To DSA.maxDimDaten

                        f_vergleich = CStr(Erwerber(i).byGeschlecht) + Erwerber(i).Nachname + Erwerber(i).Vorname +
                                      Erwerber(i).dtGeburt.ToString.Substring(0, 10)
                        If dt_vergleich = f_vergleich Then
                            ' Every match is logged as a class change, even when the class stays
                            ' the same, but only a different class is counted. Bemerkung, Sparte,
                            ' Gruppe2 and the address are overwritten.
                            If Erwerber(i).Gruppe1 <> strGruppe Then z2 += 1
                            ' The remark records old and new class with today's short date; for an
                            ' unchanged class it reads e.g. "von 5a nach 5a".
                            Erwerber(i).Bemerkung = "von " + Erwerber(i).Gruppe1 + " nach " + strGruppe + "  " +
                                                    Date.Now.ToShortDateString
                            Erwerber(i).Sparte = tb_PLUS_OrgName.Text

                            Erwerber(i).Gruppe1 = strGruppe

                            Erwerber(i).Gruppe2 = "ohne Zuordnung"
                            Erwerber(i).flag_fürAlles = True
                            Erwerber(i).Weg = Weg
                            Erwerber(i).Ort = Ort

                            neue_Schüler_vorhanden = False
                            objProt2.WriteLine(i & " " & Erwerber(i).Nachname + ", " + Erwerber(i).Vorname + "  " +
                                               Erwerber(i).Bemerkung)
                            Exit For
                        End If
                    Next

                    ' A new pupil takes the first slot whose Nachname is "|" and which is not
                    ' flagged as deleted; Erwerber_Default_setzen resets that slot before the
                    ' fields are filled.
                    If neue_Schüler_vorhanden = True Then
                        For i = 0 To DSA.maxDimDaten
                            If Erwerber(i).Nachname = "|" And
                               Erwerber(i).Flag_DS_gelöscht = False Then
                                ClassDSA.Erwerber_Default_setzen(i)

                                Exit For
                            End If
                        Next

                        With Erwerber(i)
                            .byaktiv = 1
                            .Nachname = strNachname
                            .Vorname = strVorname
                            .dtGeburt = dtGeb
                            .Sparte = tb_PLUS_OrgName.Text
                            .Gruppe1 = strGruppe

                            .Gruppe2 = "ohne Zuordnung"
                            .byGeschlecht = bytGeschlecht

                            .Weg = Weg
                            .Ort = Ort

                            .Bemerkung = "neu aufgenommen " + Date.Now.ToShortDateString
                            ' Sportwerte are reset with 9, the age is taken from the year part of
                            ' CStr(dtGeb) as in the age filter, and the age class byte and text
                            ' come from ClassDSA using age and gender.
                            ClassDSA.Sportwerte_Default_setzen(i, 9)
                            Dim intAlter As Integer = DSA.akt_Jahr - CInt(CStr(dtGeb).Substring(6))
                            .intAlter = intAlter
                            btAK = ClassDSA.ByAK_feststellen(intAlter)
                            .byAK = btAK
                            StrAK = ClassDSA.StrAK_feststellen(btAK, .byGeschlecht)
                            .AK = StrAK
                            .flag_fürAlles = True
                            ' The data-sharing block is set only when the setting is on and the
                            ' age is 17 or less; otherwise the flag stays as
                            ' Erwerber_Default_setzen left it.
                            If Einstellungen.flag_Neueingabe_Datenweitergabesperre_setzen = True And
                               .intAlter <= 17 Then
                                .flag_Datenweitergabesperre = True
                            End If

                            objProt.WriteLine(i & " " + .Nachname + ", " + .Vorname + ", " + .Sparte + " >  neu aufgenommen")

                        End With
                        z1 += 1
                    End If
                Catch ex As Exception
                    Beep()
                    MsgBox("in Zeile " + CStr(z + 1) + " scheint ein Fehler zu sein." + lf2 +
                       "Bitte prüfen Sie die Elemente in dieser Zeile", MsgBoxStyle.Critical, "Funktions Abbruch")

                    stmTemp.Close()
                    objProt.Close()
                    objProt2.Close()
                    objProt3.Close()
                    ProgBar.Visible = False
                    ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)

                    ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
                    Exit Sub
                End Try
            Loop
            ' objProt3 stays open here because the leaving pass below writes to it.
            stmTemp.Close()
            objProt.Close()
            objProt2.Close()
            ' This reader only skips the header and is closed again; the pass below opens its own
            ' reader for each record.
            stmTemp = My.Computer.FileSystem.OpenTextFileReader(dat_Name, System.Text.Encoding.Default)

            strZeile = stmTemp.ReadLine() 'Textüberschrift überlesen
            stmTemp.Close()
            anz_alte = 0
            ' For each occupied record (Nachname other than "|") the file is read again from the
            ' top until a row's key equals the record's key, so the work grows with records times
            ' rows. Records of every Sparte are checked, and rows skipped by the age filter can
            ' match here.
            For i = 0 To DSA.maxDimDaten
                If Erwerber(i).Nachname <> "|" Then
                    Erwerber(i).flag_fürAlles = False
                    stmTemp = My.Computer.FileSystem.OpenTextFileReader(dat_Name, System.Text.Encoding.Default)
                    strZeile = stmTemp.ReadLine
                    Do
                        strZeile = stmTemp.ReadLine
                        If Len(strZeile) < 10 Then
                            ' Reaching a short line jumps to L0 past the assignment below, so
                            ' flag_fürAlles stays False for a record not found in the file.
                            GoTo L0
                        End If

                        strZeilenArray = Split(strZeile, trenner)
                        strNachname = Trim(strZeilenArray(pos_Nachname))
                        strVorname = Trim(strZeilenArray(pos_Vorname))

                        If klasse_aktualisieren = True Then 'Zusatz zum Vornamen, z.B. Inklusion
                            strZusatz = Trim(strZeilenArray(pos_Zusatz))
                            If Len(strZusatz) > 1 Then
                                strVorname += " " + strZusatz
                            End If

                            strGruppe = Trim(strZeilenArray(pos_Klasse))
                            dtGeb = CDate(strZeilenArray(pos_Gebdatum))

                            strGeschl = Trim(strZeilenArray(pos_Geschl))


                            If z3 > 5 Then
                                Weg = Trim(strZeilenArray(pos_Straße))
                                Ort = Trim(strZeilenArray(pos_Ort)) + " " + Weg
                            End If
                        Else
                            strGruppe = Trim(strZeilenArray(pos_Klasse))
                            dtGeb = CDate(strZeilenArray(pos_Gebdatum))

                            strGeschl = Trim(strZeilenArray(pos_Geschl))


                            If z3 > 5 Then
                                Weg = Trim(strZeilenArray(pos_Straße))
                                Ort = Trim(strZeilenArray(pos_Ort)) + " " + Weg
                            End If
                        End If


                        bytGeschlecht = 0
                        ' Here gender counts as 1 when the field contains "M" anywhere, not only
                        ' as first letter; Ort is built as place plus street but is not part of
                        ' the key.
                        If UCase(strGeschl).Contains("M") = True Then
                            bytGeschlecht = 1
                        End If
                        ' Compared with the import pass the names swap roles, dt_vergleich holding
                        ' the stored record's key and f_vergleich the row's, but the comparison is
                        ' the same.
                        dt_vergleich = CStr(Erwerber(i).byGeschlecht) + Erwerber(i).Nachname + Erwerber(i).Vorname +
                                       Erwerber(i).dtGeburt.ToString.Substring(0, 10)
                        f_vergleich = CStr(bytGeschlecht) + strNachname + strVorname + CStr(dtGeb)

                    Loop Until dt_vergleich = f_vergleich

                    Erwerber(i).flag_fürAlles = True

L0:
                    stmTemp.Close()
                    ' Only unmatched records whose Sparte equals the current school name are
                    ' counted and logged as pupils to delete.
                    If Erwerber(i).flag_fürAlles = False And tb_PLUS_OrgName.Text = Erwerber(i).Sparte Then
                        anz_alte += 1
                        objProt3.WriteLine(i & " " + Erwerber(i).Nachname + ", " + Erwerber(i).Vorname + ", " +
                                           Erwerber(i).dtGeburt.ToString.Substring(0, 10) + "  " + Erwerber(i).Sparte +
                                           " >  zu löschen?")
                    End If
                End If
            Next

            stmTemp.Close()
            objProt.Close()
            objProt2.Close()
            objProt3.Close()

            ' Settings are saved before the summary messages, and the pupil data afterwards.
            ClassDSA.DSAEinstellungen_speichern()
            ProgBar.Visible = False


            ' z1 counts new records, z2 matches whose class differed; rows with an unchanged class
            ' are in neither count.
            MsgBox("Funktion beendet." + lf2 + CStr(z1) + " Schüler sind neu im Programm." + lf2 + CStr(z2) +
                   " haben die Klasse gewechselt.", MsgBoxStyle.Information, strPI)
            ' anz_alte counts the unmatched records whose Sparte equals this school's name. Only
            ' these records are moved to "abgegangen".
            If anz_alte > 0 Then
                For i = 0 To DSA.maxDimDaten
                    If Erwerber(i).flag_fürAlles = False And Erwerber(i).Nachname <> "|" And
                       tb_PLUS_OrgName.Text = Erwerber(i).Sparte Then
                        Erwerber(i).Gruppe1 = "abgegangen"
                    End If
                Next
                MsgBox(CStr(anz_alte) + " Schüler haben die Schule anscheinend verlassen." + lf2 +
                       "die Schüler werden in eine Klasse ""abgegangen"" gesetzt" + vbLf +
                       "und können später gelöscht werden.", MsgBoxStyle.Information, "Schülerdatenimport")

            End If

            ' Erwerber and Sportwerte are saved and then read back in, and Bestellungen is saved
            ' and read back likewise.
            With ClassDSA
                .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)

                .Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                .Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                .Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
            End With

            ' Triggers the back button's Click handler as if the user had pressed it.
            btn_zurück.PerformClick()

        End With
    End Sub

    Private Sub rdb_Zeitmessung_Hand_BJS_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rdb_Zeitmessung_Hand_BJS.CheckedChanged
        ' Mirrors the radio button's state into DSA.flag_Handmessung_BJS on every change, both
        ' when it is checked and when it is cleared.
        DSA.flag_Handmessung_BJS = rdb_Zeitmessung_Hand_BJS.Checked
    End Sub

    Public Sub frm_Einstellungen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The form is sized from the screen, and tab and grid follow it. Example: a 1920 by 1080
        ' screen gives a form of 1572 by 1030, a tab control of 1552 by 900 and a grid of 1422 by
        ' 695.
        Me.Location = New Point(340, 3)
        Me.Size = New Size(ScreenWidth - 348, ScreenHeight - 50)
        TabControl1.Location = New Point(2, 79)
        TabControl1.Width = Me.Width - 20
        TabControl1.Height = Me.Height - 130

        With DaGr_PLUS_Vereine
            .Location = New Point(114, 165)
            .Size = New Size(TabControl1.Width - 130, TabControl1.Height - 205)
        End With
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Runs on MouseDown, before the click changes Checked, so the branch follows the state before
    ''' the click: checked hides the import button, unchecked shows a hint about entering a school
    ''' abbreviation and shows the button.
    ''' </summary>
    Private Sub chk_Sportfest_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Sportfest.MouseDown
        If chk_Sportfest.Checked Then
            btn_Datenintegration.Visible = False
            chk_Sportfest.Checked = True
        Else
            MsgBox("Sie schalten in den ""Sportfest-Modus""" + lf2 +
                   "Bitte beachten Sie:" + vbLf + "Geben Sie im Feld Bemerkungen ein Kürzel für die Schule ein." + vbLf +
                   "Z.B. Musterschule Neustadt >>> MSNe" + vbLf +
                   "Dies wird benötigt um in ""Ausdrucke"" im Filter gleiche Klassenbezeichnungen unterscheiden zu können.",
                   MsgBoxStyle.Information, strPI)
            btn_Datenintegration.Visible = True
            chk_Sportfest.Checked = True
        End If
        Application.DoEvents()
    End Sub

    ' =============================================
    ' die Urkundenvariablen in DSA_Var speichern
    '==========================================
    Private Sub tb_MK_Überschrift_Enter(sender As Object, e As EventArgs) Handles tb_MK_Überschrift.Enter
        ' Yellow marks the field while it has focus.
        tb_MK_Überschrift.BackColor = Color.Yellow
    End Sub

    Private Sub tb_MK_Überschrift_Leave(sender As Object, e As EventArgs) Handles tb_MK_Überschrift.Leave
        ' Leaving the field restores white and stores the text in DSA.MK_Überschrift_Ausdrucke,
        ' whatever it contains.
        tb_MK_Überschrift.BackColor = Color.White
        DSA.MK_Überschrift_Ausdrucke = tb_MK_Überschrift.Text
    End Sub

    Private Sub tb_MK_MaxUrkundenDruck_Leave(sender As Object, e As EventArgs) Handles tb_MK_MaxUrkundenDruck.Leave
        ' Empty or non-numeric text is not stored, and the box then stays yellow.
        Dim wert As Integer
        ' White returns only once a valid whole number has been stored, so yellow marks text not
        ' yet taken over.
        If Integer.TryParse(tb_MK_MaxUrkundenDruck.Text, wert) Then
            tb_MK_MaxUrkundenDruck.BackColor = Color.White
            DSA.maxAnzahl_UrkundenDruck = wert
        End If
    End Sub


    Private Sub tb_MK_MaxUrkundenDruck_TextChanged_1(sender As Object, e As EventArgs) _
        Handles tb_MK_MaxUrkundenDruck.TextChanged
        ' Fires on every text change, including changes made by code, and marks the field yellow
        ' until a valid value is stored on leaving.
        tb_MK_MaxUrkundenDruck.BackColor = Color.Yellow
    End Sub

    '===========================================
    Private Sub chk_Werbung_drucken_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chk_Werbung_drucken.CheckedChanged
        ' Copies the check state into Einstellungen.flag_Werbung_drucken on every change.
        Einstellungen.flag_Werbung_drucken = chk_Werbung_drucken.Checked
    End Sub

    Private Sub DT_Datum_Ausdrucke_ValueChanged(sender As Object, e As EventArgs) _
        Handles DT_Datum_Ausdrucke.ValueChanged
        ' While flag_Intialisierung is True, picker changes are not copied; otherwise the value is
        ' stored as the text that CStr gives for the Date.
        If flag_Intialisierung = False Then
            strDatum_für_Ausdrucke = CStr(DT_Datum_Ausdrucke.Value)
        End If
    End Sub
End Class
