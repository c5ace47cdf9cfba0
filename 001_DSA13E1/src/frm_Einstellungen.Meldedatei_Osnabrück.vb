' Imports a semicolon-separated sports-day registration file into the in-memory Erwerber and
' Sportwerte tables for one organisation. The first three lines are header rows. The second gives
' the venue text and, through its "min,sec" cell, the first result column. The third names each
' discipline above its result column. Each later row is matched against the stored records by
' name, birth date, gender and organisation: a match is updated in place, otherwise the first free
' slot (Nachname "|") is filled. Three protocol files under PfadDaten collect existing, new and
' faulty rows, and rows marked for DSA have their results converted to stages and stored per
' group.
Imports System.IO

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

#Region "Meldedatei Osnabrück einlesen"
    ''' <summary>
    ''' Anzahl is the expected row count and sizes the progress bar, then is reused as the running
    ''' row counter. strAbkSchule prefixes every class name, and Organisation both keys the
    ''' duplicate search and names the protocol files.
    ''' </summary>
    Private Sub Sportfest_Meldedatei_Osnabrück_einlesen(Organisation As String, strAbkSchule As String, strPfadSource As String, Anzahl As Integer)

        Dim iSum, iSumFehler, iSumVorhanden, iSumNew As Integer
        Dim bDummy As Boolean
        Dim LeseZeile() As String
        Dim Ausgabe, strGeschl, strVergleich As String
        Dim reader As StreamReader
        Dim Zeile As String = ""

        ProgBar.Visible = True
        ProgBar.Minimum = 0
        ' Five steps beyond the expected row count leave headroom for the progress value, which
        ' follows the running row counter.
        ProgBar.Maximum = (Anzahl + 5)
        ProgBar.Value = 0

        ' System.Text.Encoding.Default reads the file in the system's ANSI code page, and the
        ' three protocol files below are written the same way.
        reader = My.Computer.FileSystem.OpenTextFileReader(strPfadSource, System.Text.Encoding.Default)
        ' From here Anzahl counts the data rows read, and it drives ProgBar.Value.
        Anzahl = 0

        Dim iH_Alter As Integer
        Dim bDatensatzgefunden, bEndeDateiDSA_erreicht As Boolean
        Dim Stufe As Byte
        Dim strErwerber(120) As String
        Dim iInhaltZehntel As Integer = 0
        Dim iZeile, pcol, DS_nr As Integer
        Dim strHstr, strAlter, strDis As String

        ' The first header line is read and discarded.
        Zeile = reader.ReadLine

        'zunächst die Disziplinen aus der Textdatei einlesen
        Zeile = reader.ReadLine
        LeseZeile = Split(Zeile, ";")
        ' Field 3 of the second header line is kept and later written as AbnahmeOrt for every
        ' stored result.
        Ausgabe = LeseZeile(3)

        Dim sum As Integer

        ' The search for the first result column starts at column 9, and the first header cell
        ' containing "min,sec" marks it. Example: if column 12 reads "min,sec", results are read
        ' from column 12 on.
        For iZeile = 9 To LeseZeile.Length - 1
            If LeseZeile(iZeile).Contains("min,sec") Then
                iInhaltZehntel = iZeile
                Exit For
            End If

        Next iZeile

        ' sum starts one below the first result column. Each discipline name lands at
        ' strErwerber of its own result column, so an empty cell leaves its place empty, and sum
        ' ends at the last named column. If no header cell contains "min,sec", iInhaltZehntel
        ' stays 0 and every cell from column 0 counts as a discipline.
        sum = iInhaltZehntel - 1

        Zeile = reader.ReadLine
        LeseZeile = Split(Zeile, ";")      ' Sporteinheiten auslesen, zunächst nur die Namen der Disziplinen

        For iZeile = iInhaltZehntel To LeseZeile.Length - 1
            If LeseZeile(iZeile) <> "" Then
                sum = iZeile
                strErwerber(sum) = LeseZeile(iZeile)
            End If
        Next iZeile

        ' Each protocol file is opened with append set to False, so a new import overwrites the
        ' previous protocol for the same organisation.
        Dim strProt_vorhand As String = Start.ProgVariablen.PfadDaten & "Protokoll vorhandene Datensätze Import Sportfest Datei " & Organisation & ".txt"

        Dim Protokollfile_vorhand As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strProt_vorhand, False, System.Text.Encoding.Default)
        Protokollfile_vorhand.WriteLine("")                           'Lehrzeile

        Dim strProtNeu As String = Start.ProgVariablen.PfadDaten & "Protokoll neue Datensätze Import Sportfest Datei " & Organisation & ".txt"

        Dim neu_add As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strProtNeu, False, System.Text.Encoding.Default)
        neu_add.WriteLine("")                           'Lehrzeile

        Dim strProtFehler As String = Start.ProgVariablen.PfadDaten & "Protokoll Fehler Datensätze Import Sportfest Datei " & Organisation & ".txt"

        Dim Fehlfile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strProtFehler, False, System.Text.Encoding.Default)

        Fehlfile.WriteLine("Fehler in Meldedatei " & Organisation & vbLf)

        ' strBehKl is cleared per import and set to "I" below when any row carries a disability
        ' entry.
        strBehKl = ""

        Dim Zeilennr As Integer = 3

        While Not reader.EndOfStream
            Anzahl += 1
            Zeilennr += 1

            Zeile = reader.ReadLine
            ProgBar.Value = Anzahl
            ' DoEvents lets the progress bar repaint and the form stay responsive during a long
            ' import.
            Application.DoEvents()

            ' A row containing "Mustermann" is treated as a sample entry and replaced by the next
            ' line without further checks.
            If Zeile.Contains("Mustermann") Then
                Zeile = reader.ReadLine
                Zeilennr += 1
            End If

            LeseZeile = Split(Zeile, ";")

            ' One row without a last name in field 1 is skipped. A second such row directly after
            ' it ends the import, so two consecutive empty rows mark the end of the data.
            If LeseZeile.Length < 2 OrElse LeseZeile(1) = "" Then
                Zeile = reader.ReadLine
                Zeilennr += 1
                LeseZeile = Split(Zeile, ";")
            End If

            If LeseZeile.Length < 2 OrElse LeseZeile(1) = "" Then
                Exit While
            End If

            ' A row whose gender is neither W nor M is logged and the next line is taken in its
            ' place. That replacement row continues from the key step below.
            strGeschl = UCase(LeseZeile(4))
            If Not (strGeschl = "W" Or strGeschl = "M") Then
                Fehlfile.WriteLine("Fehler: Geschlecht fehlt in Zeile: " & Zeilennr & vbLf & "  fehlt  " & LeseZeile(1) & ", " & LeseZeile(2))
                Fehlfile.WriteLine()
                iSumFehler += 1

                Zeilennr += 1
                Zeile = reader.ReadLine
                LeseZeile = Split(Zeile, ";")
                If LeseZeile.Length < 2 OrElse LeseZeile(1) = "" Then
                    Exit While
                End If

            End If

            ' Indexing fields 1 to 4 throws when a row has fewer than five fields. The handler
            ' then closes the reader and all protocol files, calls the ClassDSA save and reload
            ' methods for Erwerber, Sportwerte and Bestellungen, and leaves the sub.
            Try
                strVergleich = Trim(LeseZeile(1)) & Trim(LeseZeile(2)) & LeseZeile(3) & UCase(LeseZeile(4)) & Organisation
            Catch ex As Exception
                Beep()
                MsgBox("in Zeile " & Zeilennr & " ist ein unbekannter Fehler." & Start.lf2 & "Bitte prüfen Sie die Elemente in dieser Zeile", MsgBoxStyle.Critical, strPI)

                reader.Close()
                Protokollfile_vorhand.Close()
                neu_add.Close()
                Fehlfile.Close()
                ProgBar.Visible = False
                ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Erwerber_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_einlesen(Start.ProgVariablen.PfadDSA_Jahr)

                Exit Sub

            End Try

            ' An unreadable birth date is replaced by 1 January of the year 99 years before
            ' DSA.akt_Jahr, so the age check below also flags the row. Example: with akt_Jahr 2024
            ' the date becomes 01.01.1925, giving age 99, which is at least 90.
            If Not IsDate(LeseZeile(3)) Then
                LeseZeile(3) = "01.01." & (DSA.akt_Jahr - 99)

                Fehlfile.WriteLine("Fehler im Geburtstag in Zeile: " & Zeilennr & vbLf & "  " & LeseZeile(1) & ", " & LeseZeile(2))
                Fehlfile.WriteLine()
                iSumFehler += 1
            End If

            ' This key must match the stored record as joined in the comparison below: last name,
            ' first name, birth date as date, gender letter and organisation. There, byGeschlecht 0
            ' stands for W and anything else for M.
            strVergleich = Trim(LeseZeile(1)) & Trim(LeseZeile(2)) & CDate(LeseZeile(3)) & UCase(LeseZeile(4)) & Organisation

            bDatensatzgefunden = False
            bEndeDateiDSA_erreicht = False

            ' Slots whose Nachname is "|" are free and skipped. The first record whose joined
            ' fields equal strVergleich is the match, and DS_nr stays on it after Exit For.
            For DS_nr = 0 To DSA.maxDimDaten
                With Erwerber(DS_nr)
                    If Not .Nachname = "|" Then
                        strHstr = "M"
                        If .byGeschlecht = 0 Then strHstr = "W"
                        If .Nachname & .Vorname & .dtGeburt & strHstr & .Sparte = strVergleich Then
                            Protokollfile_vorhand.WriteLine("vorhanden: " & DS_nr & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                            iSum += 1

                            If Trim(UCase(LeseZeile(6))) = "" Then
                                Fehlfile.WriteLine("Klasse fehlt in Zeile: " & Zeilennr & "  " & Erwerber(DS_nr).Nachname & ", " & Erwerber(DS_nr).Vorname)
                                Fehlfile.WriteLine()
                                iSumFehler += 1
                            Else
                                .Klasse = strAbkSchule & " " & Trim(LeseZeile(6))
                            End If

                            bDatensatzgefunden = True
                            Exit For

                        End If
                    End If
                End With
            Next DS_nr

            ' For a new person the first free slot is taken. Any history file DS_<n>.txt for that
            ' slot number in PfadHistorie is deleted, so no earlier file stays attached to the
            ' slot.
            If Not bDatensatzgefunden Then
                For DS_nr = 0 To DSA.maxDimDaten
                    If Erwerber(DS_nr).Nachname = "|" Then

                        'prüfen, ob Datei bereits vorhanden ist: Wenn sie vorhanden ist, löschen
                        If File.Exists(Start.ProgVariablen.PfadHistorie & "DS_" & DS_nr & ".txt") Then
                            File.Delete(Start.ProgVariablen.PfadHistorie & "DS_" & DS_nr & ".txt")
                        End If
                        iSumNew += 1
                        Exit For
                    End If

                Next DS_nr

            End If

            ' From here both matched and new records are filled from the row. A match is therefore
            ' overwritten with the imported name, date, age class, group and class fields.
            With Erwerber(DS_nr)

                .Nachname = Trim(LeseZeile(1))
                .Vorname = Trim(LeseZeile(2))
                .dtGeburt = LeseZeile(3)

                strAlter = .dtGeburt
                ' The age is the difference in years only, taking the characters from position 6
                ' of the dd.mm.yyyy date as the year. Example: 15.03.2010 with akt_Jahr 2024 gives
                ' 14. Ages of 5 or less and 90 or more are logged but still stored.
                iH_Alter = DSA.akt_Jahr - CInt(strAlter.Substring(6))
                If iH_Alter <= 5 Or iH_Alter >= 90 Then
                    Fehlfile.WriteLine("Fehler beim Alter in Zeile: " & Zeilennr & vbLf & iH_Alter & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                    Fehlfile.WriteLine()
                    iSumFehler += 1
                End If
                .intAlter = iH_Alter

                .byAK = ClassDSA.ByAK_feststellen(iH_Alter)

                .byGeschlecht = 0
                ' Any gender text containing M yields 1, and everything else yields 0.
                If UCase(LeseZeile(4)).Contains("M") Then
                    .byGeschlecht = 1
                End If
                .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                .Sparte = Organisation

                ' The class is first set from the untrimmed field 6. Below, it is replaced with
                ' the trimmed value when field 6 is not blank; a blank field leaves strAbkSchule
                ' followed by a space.
                Erwerber(DS_nr).Klasse = strAbkSchule & " " & LeseZeile(6)
                ' Any non-blank text in field 5 marks a disability. The code always assigns class
                ' 21 and looks up its name in strBehindertenklasse.
                If Trim(LeseZeile(5)) <> "" Then
                    strBehKl = "I"
                    .byBehindert = 21
                    .BehinderungsKlasse = strBehindertenklasse(.byBehindert)
                End If

                ' A numeric field 7 is read as the year of the swim proof, dated 1 January of that
                ' year. People over 17 get validity until akt_Jahr + 4; younger people get their
                ' birth year + 17, where the four-digit year string plus 17 is added as a number.
                ' Example: born 2010 gives 2027, so with akt_Jahr 2024 bySchwimmnachweisOK becomes
                ' 1.
                If IsNumeric(LeseZeile(7)) Then
                    .bySchwimmnachweisOK = 0

                    .dtSchwimmnachweis_am = CDate("01.01." & LeseZeile(7))
                    .Schwimmnachweis_Art = "Deut. Schwimmabzeichen"
                    If iH_Alter > 17 Then
                        .intSchwimmnachweis_bis = DSA.akt_Jahr + 4
                    Else
                        .intSchwimmnachweis_bis = CDbl(.dtGeburt.ToString.Substring(6, 4) + 17)
                    End If
                    If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                        .bySchwimmnachweisOK = 1
                    End If

                End If

                ' A value in field 8 above 0 and below 80 only raises the stored counter:
                ' byDSAsErw for ages over 17, byDSAsJug otherwise. An import never lowers it.
                If Val(LeseZeile(8)) > 0 And Val(LeseZeile(8)) < 80 Then
                    Dim intSchwimmAbz As Byte = CByte(LeseZeile(8))

                    If .intAlter > 17 Then
                        If .byDSAsErw < intSchwimmAbz Then
                            .byDSAsErw = intSchwimmAbz
                        End If
                    Else
                        If .byDSAsJug < intSchwimmAbz Then
                            .byDSAsJug = intSchwimmAbz
                        End If
                    End If
                End If

                ' GruppenZugehoerigkeit counts how many of the DSA and MK markers are set. When
                ' both are set, Gruppe1 ends as "MK" because that assignment comes last.
                Dim GruppenZugehoerigkeit As Byte = 0

                .byGesperrt = 0

                ' With bDummy set, the three marker columns sit at 9 to 11, otherwise at 7 to 9.
                ' In the second case, fields 7 and 8 are the same cells read above for the swim
                ' proof and counter.
                If bDummy Then
                    If Trim(UCase(LeseZeile(9))) = "X" Then
                        GruppenZugehoerigkeit += 1
                        .byDSAgesperrt = 0
                        .Gruppe1 = "DSA"
                    Else
                        .byDSAgesperrt = 1
                    End If

                    If Trim(UCase(LeseZeile(10))) = "X" Then
                        GruppenZugehoerigkeit += 1
                        .byMKgesperrt = 0
                        .Gruppe1 = "MK"
                    Else
                        .byMKgesperrt = 1
                    End If

                    If Trim(UCase(LeseZeile(11))).Contains("X") Then
                        .Gruppe2 = "Spielfest"
                    Else
                        .Gruppe2 = "ohne Zuordnung"
                    End If

                Else
                    If Trim(UCase(LeseZeile(7))) = "X" Then
                        GruppenZugehoerigkeit += 1
                        .byDSAgesperrt = 0
                        .Gruppe1 = "DSA"
                    Else
                        .byDSAgesperrt = 1
                    End If

                    If Trim(UCase(LeseZeile(8))) = "X" Then
                        GruppenZugehoerigkeit += 1
                        .byMKgesperrt = 0
                        .Gruppe1 = "MK"
                    Else
                        .byMKgesperrt = 1
                    End If

                    If Trim(UCase(LeseZeile(9))).Contains("X") Then
                        .Gruppe2 = "Spielfest"
                    Else
                        .Gruppe2 = "ohne Zuordnung"
                    End If

                End If

                If Trim(UCase(LeseZeile(6))) = "" Then
                    Fehlfile.WriteLine("Klasse fehlt in Zeile: " & Zeilennr & "  " & Erwerber(DS_nr).Nachname & ", " & Erwerber(DS_nr).Vorname)
                    Fehlfile.WriteLine()
                    iSumFehler += 1
                Else
                    .Klasse = strAbkSchule & " " & Trim(LeseZeile(6))
                End If

                ' Marking both DSA and MK is logged as a competition error. Without the Spielfest
                ' marker, any count other than one is logged as well. A row with both markers and
                ' no Spielfest therefore gets two entries, and a row with no marker at all gets
                ' one.
                If GruppenZugehoerigkeit = 2 Then
                    Fehlfile.WriteLine("Fehler bei den Wettbewerben in Zeile: " & Zeilennr & vbLf & "Wettbewerbe: " & GruppenZugehoerigkeit & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt & vbLf)
                    Fehlfile.WriteLine()
                    iSumFehler += 1
                End If

                Dim iCheck As Integer = 9

                If bDummy Then
                    iCheck = 11
                End If

                If Not Trim(UCase(LeseZeile(iCheck))).Contains("X") Then
                    If Not GruppenZugehoerigkeit = 1 Then
                        Fehlfile.WriteLine("Fehler bei den Wettbewerben in Zeile: " & Zeilennr & vbLf & "Wettbewerbe: " & GruppenZugehoerigkeit & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt & vbLf)
                        Fehlfile.WriteLine()
                        iSumFehler += 1
                    End If
                End If

                ' Only new records go to the new-record protocol, because matched ones were
                ' already listed in the existing-record protocol during the search.
                If Not bDatensatzgefunden Then
                    neu_add.WriteLine("neu: " & DS_nr & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                End If
                ' Bemerkung is replaced, not appended, with the import marker and today's short
                ' date.
                .Bemerkung = "* Datenimport " & Date.Now.ToShortDateString

                Dim Wert1 As String = ""
                Dim Disz1 As String = ""

                WerteDateienDSA_undAKs_einlesen()

                If LeseZeile(1) = "Tellerio" Then
                    Beep()
                End If

                ' Results are read only for people in group DSA, across the header columns from
                ' iInhaltZehntel to sum.
                If Erwerber(DS_nr).Gruppe1 = "DSA" Then
                    With Sportwerte(DS_nr)
                        For pcol = iInhaltZehntel To sum
                            strDis = strErwerber(pcol)
                            Disz1 = Trim(LeseZeile(pcol))

                            If Disz1 <> "" Then

                                ' Time entries are normalised before the number test: "min" is
                                ' removed, ":00" is dropped and the remaining colon becomes a
                                ' decimal comma. Example: "3:25min" becomes "3,25".
                                If Disz1.Contains("min") Then
                                    Disz1 = Replace(Disz1, "min", "", 1)
                                End If

                                If Trim(Disz1).Contains(":00") Then
                                    Disz1 = Disz1.Replace(":00", "")
                                End If

                                If Trim(Disz1).Contains(":") Then
                                    Disz1 = Disz1.Replace(":", ",")
                                End If

                                'wenn keine Zahl an der Stelle steht
                                If Not IsNumeric(Disz1) Then
                                    Fehlfile.WriteLine("Fehler bei den Sportwerten in Zeile: " & Zeilennr & vbLf & "  Disziplin: " & strDis & " Wert: " & Disz1 & "  " & Erwerber(DS_nr).Nachname & ", " & Erwerber(DS_nr).Vorname & vbLf)
                                    iSumFehler += 1

                                Else

                                    ' DS is set to the current slot because the lookup below
                                    ' indexes Erwerber through it.
                                    DS = DS_nr
                                    strBronze = ""

                                    ' The header name must exactly equal a discipline name for the
                                    ' person's gender. A column whose name has no match stores
                                    ' nothing and logs no error.
                                    For x As Integer = 0 To Start.maxDisziplinen(Erwerber(DS).byGeschlecht)
                                        If strSportDisziplin(Erwerber(DS).byGeschlecht, x) = strDis Then

                                            ' An "x" in strBedingungBronze for this gender,
                                            ' discipline and age class marks the discipline as not
                                            ' selectable, and this is logged. Only disciplines
                                            ' without that mark are converted and stored.
                                            If strBedingungBronze(Erwerber(DS).byGeschlecht, x, Erwerber(DS).byAK) = "x" And Not Disz1 = "" Then

                                                Fehlfile.WriteLine("Fehler bei den Sportwerten in Zeile: " & Zeilennr & vbLf & " Disziplin: " & strDis & " nicht wählbar. " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & vbLf)
                                                iSumFehler += 1

                                            End If

                                            If Not strBedingungBronze(Erwerber(DS).byGeschlecht, x, Erwerber(DS).byAK) = "x" And Not Disz1 = "" Then

                                                ClassDSA.Daten_Disziplin_setzen(strSportDisziplin(Erwerber(DS).byGeschlecht, x))
                                                ' The value is converted using textformat and then
                                                ' turned into a stage. BJS_Gruppe, as it stands
                                                ' after Daten_Disziplin_setzen, selects which of the
                                                ' four result slots receives it.
                                                Wert1 = ClassDSA.FuncWerteDOSBnachDSAwandeln(Disz1, textformat)

                                                Stufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert1)

                                                iSumVorhanden += 1

                                                ' A slot is overwritten only when the new stage is
                                                ' at least the stored one, so an equal stage
                                                ' replaces the old entry and a lower one is ignored.
                                                ' Every stored result gets examiner "DÜ", the venue
                                                ' from the header and the date "01.01." without a
                                                ' year.
                                                Select Case BJS_Gruppe
                                                    Case 1
                                                        If Stufe >= .byStufe1 Then
                                                            .Disziplin1 = strDis
                                                            .Wert1 = Wert1
                                                            .Prüfer1 = "DÜ"
                                                            .AbnahmeOrt1 = Ausgabe
                                                            .Abnahmedatum1 = "01.01."
                                                            .byStufe1 = Stufe
                                                        End If

                                                    Case 2
                                                        If Stufe >= .byStufe2 Then
                                                            .Disziplin2 = strDis
                                                            .Wert2 = Wert1
                                                            .Prüfer2 = "DÜ"
                                                            .AbnahmeOrt2 = Ausgabe
                                                            .Abnahmedatum2 = "01.01."
                                                            .byStufe2 = Stufe
                                                        End If

                                                    Case 3
                                                        If Stufe >= .byStufe3 Then
                                                            .Disziplin3 = strDis
                                                            .Wert3 = Wert1
                                                            .Prüfer3 = "DÜ"
                                                            .AbnahmeOrt3 = Ausgabe
                                                            .Abnahmedatum3 = "01.01."
                                                            .byStufe3 = Stufe
                                                        End If

                                                    Case 4
                                                        If Stufe >= .byStufe4 Then
                                                            .Disziplin4 = strDis
                                                            .Wert4 = Wert1
                                                            .Prüfer4 = "DÜ"
                                                            .AbnahmeOrt4 = Ausgabe
                                                            .Abnahmedatum4 = "01.01."
                                                            .byStufe4 = Stufe
                                                        End If
                                                End Select
                                            End If

                                            With Erwerber(DS)
                                                ' Swimming disciplines also run the swim proof check
                                                ' with the discipline name.
                                                If UCase(strDis).Contains("SCHWIMMEN") Then
                                                    Schwimmnachweis_prüfen(strDis)
                                                End If
                                            End With

                                            ' The certificate check runs after each matched
                                            ' discipline and once more after all columns, so it
                                            ' also runs for DSA rows that have no result.
                                            frm_Dateneingabe.Urkunde_prüfen(DS_nr)
                                            Exit For
                                        End If
                                    Next x

                                End If
                            End If
                        Next pcol

                        frm_Dateneingabe.Urkunde_prüfen(DS_nr)
                    End With
                End If

            End With

        End While

        ' The reader and the three protocol files are closed here at the normal end, just as on
        ' the error path above.
        reader.Close()
        Protokollfile_vorhand.Close()
        neu_add.Close()
        Fehlfile.Close()
        Anzahl = 0

    End Sub
#End Region


End Class
