' Imports a semicolon-separated sports festival registration file for one organisation into the
' shared Erwerber and Sportwerte arrays. The three header lines give the location, the first value
' column and the discipline headings. Each participant line is then matched by name, birth date,
' sex and organisation to an existing record, or placed in the first free slot, and its fields,
' flags and, for the DSA group, converted discipline results are stored. Three protocol files are
' written during this pass. A second pass marks every record of the organisation that is no longer
' in the file as "abgegangen" before the counters go to the result routine.
Option Explicit On
Imports System.IO
Imports System.Math
Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

#Region "Einlesen Sportfest-Meldedatei"


    ''' <summary>
    ''' Anzahl first sizes the progress bar and is then reset and reused as the count of participant
    ''' lines read, which is also what the progress bar shows.
    ''' </summary>
    Private Sub Sportfest_Meldedatei_neu_einlesen(Organisation As String, strAbkSchule As String, strPfadSource As String, Anzahl As Integer)
        Dim teiler() As String
        Dim strkompl, strAbgleich, strPfad_neu, strPfad_vorhanden As String
        Dim reader As StreamReader
        Dim strKopfdaten As String = ""
        ProgBar.Visible = True
        ProgBar.Minimum = 0
        ProgBar.Maximum = Anzahl + 3
        ProgBar.Value = 0
        ' The source file is read with the system default encoding, and the protocol files below
        ' are written with the same encoding.
        reader = My.Computer.FileSystem.OpenTextFileReader(strPfadSource, System.Text.Encoding.Default)

        Anzahl = 0
        'einlesen Kopfdaten
        Dim zähler, iAlter As Integer
        Dim i, ii As Integer
        Dim bFlag As Boolean
        Dim byR As Byte

        ' The list is indexed from 1, so index 0 stays unused and the highest usable place is 120.
        Dim DisziplinListe(120) As String
        Dim xx As Integer
        Dim Werteposition = 0
        strKopfdaten = reader.ReadLine              'erste Zeile herausfiltern: leer
        strKopfdaten = reader.ReadLine              'zweite Zeile enthält die Grunddaten der Veranstaltung Organisation, Datum usw.
        teiler = Split(strKopfdaten, ";")
        ' Column 3 of the event line is the location, later stored as AbnahmeOrt for every
        ' accepted result.
        Dim strOrt As String = teiler(3)
        ' The first value column is the first cell from column 11 on that contains "min,sec". For
        ' example, if column 13 holds it, Werteposition is 13. If no cell matches, Werteposition
        ' stays 0.
        For i = 11 To teiler.Length - 1
            If teiler(i).Contains("min,sec") Then
                Werteposition = i
                Exit For
            End If
        Next
        Dim zzahlDisziplinen As Integer = 0
        strKopfdaten = reader.ReadLine              'dritte Zeile: darin erste und letzte Überschrift

        teiler = Split(strKopfdaten, ";")
        ' Non-empty headings from Werteposition on are stored by their column, so column
        ' Werteposition + k maps to DisziplinListe(k + 1) and an empty heading leaves its place
        ' empty; zzahlDisziplinen is the place of the last heading, at most 120.
        For i = Werteposition To teiler.Length - 1
            ' Example: with Werteposition 13, a heading in column 15 goes to DisziplinListe(3) and
            ' sets zzahlDisziplinen to 3.
            If teiler(i) <> "" Then
                zzahlDisziplinen = i - Werteposition + 1
                DisziplinListe(zzahlDisziplinen) = teiler(i)
                ' The spaced spelling of this heading is normalised so it matches the discipline
                ' name used in the lookup tables.
                If DisziplinListe(zzahlDisziplinen) = "Dauer- /Geländelauf" Then
                    DisziplinListe(zzahlDisziplinen) = "Dauer-/Geländelauf"
                End If
            End If
        Next i
        ' Each protocol file is named after the organisation and overwritten on every import,
        ' because the append flag is False.
        strPfad_vorhanden = ProgVariablen.PfadDaten & "Protokoll vorhandene Datensätze Import Sportfest Datei " & Organisation & ".txt"
        Dim writer1 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPfad_vorhanden, False, System.Text.Encoding.Default)
        writer1.WriteLine("")

        strPfad_neu = ProgVariablen.PfadDaten & "Protokoll neue Datensätze Import Sportfest Datei " & Organisation & ".txt"
        Dim writer7 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPfad_neu, False, System.Text.Encoding.Default)
        writer7.WriteLine("neue DS " & Organisation)
        writer7.WriteLine()
        Dim strProto_Fehler As String = ProgVariablen.PfadDaten & "Protokoll Fehler Datensätze Import Sportfest Datei " & Organisation & ".txt"
        Dim writer2 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strProto_Fehler, False, System.Text.Encoding.Default)
        writer2.WriteLine("")
        writer2.WriteLine("Fehler in Meldedatei " & Organisation & vbLf)
        ' strBehKl is cleared and only becomes "I" when some line has an entry in the disability
        ' column.
        strBehKl = ""
        ' Three header lines have already been read, so the counter starts at 3 and is raised
        ' before each data line is handled, giving the line number used in error messages.
        Dim zeileAnfang As Integer = 3
        Dim intVorhanden, intNeu As Integer
        ' i_Datum is a shared error counter, raised for every kind of entry written to the error
        ' protocol, not only for date errors.
        Dim i_SchwimmNW, i_GesperrtDigital, i_GesperrtMissbrauch, i_Spielfest, i_Freigabe, i_Datum, i_KilaMK, i_KilaBeh, i_spielfestbesucher As Integer
        Try
        While Not reader.EndOfStream = True                 'ab dieser Zeile in der Datei weitermachen
            strKopfdaten = reader.ReadLine
            zeileAnfang += 1
            ' A sample line or an empty line is replaced by the following line, and the loop skips
            ' that one too if it is empty. Only lines taken directly count toward Anzahl.
            If strKopfdaten.Contains("Mustermann") Or strKopfdaten = "" Then
                strKopfdaten = reader.ReadLine
                If String.IsNullOrEmpty(strKopfdaten) Then Continue While
            Else
                Anzahl += 1
            End If

            teiler = Split(strKopfdaten, ";")
            ' An empty last name in column 1 ends the import, and everything after that line is
            ' ignored.
            If teiler(1) = "" Then Exit While
            ProgBar.Value = Anzahl
            ' DoEvents lets the form repaint the progress bar while the loop runs on the UI
            ' thread.
            System.Windows.Forms.Application.DoEvents()


            Try
                ' The key is built here only to catch lines with fewer than five columns, because
                ' indexing such a line throws.
                strkompl = Trim(teiler(1)) & Trim(teiler(2)) & teiler(3) & UCase(teiler(4)) & Organisation  'temporären Abgleichstring zusammenstellen
            Catch ex As Exception
                Beep()
                MsgBox("in Zeile " & zeileAnfang & " ist ein unbekannter Fehler." & lf2 & "Bitte prüfen Sie die Elemente in dieser Zeile", vbCritical, strPI)
                ' On a short line the streams are closed and the three data sets are saved and
                ' reloaded. The method then leaves, so the removal pass and the result summary do
                ' not run.
                reader.Close()
                writer1.Close()
                writer7.Close()
                writer2.Close()
                ProgBar.Visible = False
                ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
                Exit Sub
            End Try


            ' An unreadable birth date is replaced by 31 December of the current year minus 100,
            ' which gives an age of 100. For example, with akt_Jahr 2024 the date becomes
            ' "31.12.1924" and iAlter is 2024 − 1924 = 100.
            If IsDate(teiler(3)) = False Then
                teiler(3) = "31.12." & CStr(DSA.akt_Jahr - 100)
                strKopfdaten = teiler(3)
                iAlter = DSA.akt_Jahr - CInt(strKopfdaten.Substring(6))
                writer2.WriteLine("Fehler im Geburtstag in Zeile: " & zeileAnfang & vbLf _
                                  & "  " & teiler(1) & ", " & teiler(2) & "  Alter: " & iAlter)
                i_Datum += 1
            End If

            ' The key must be built exactly like strAbgleich below, from last name, first name,
            ' birth date as string, M/W and organisation. Any sex entry containing "M" counts as
            ' male and everything else, including an empty entry, counts as female. The comparison
            ' is case-sensitive.
            strkompl = Trim(teiler(1)) & Trim(teiler(2)) & CDate(teiler(3)) & If(UCase(teiler(4)).Contains("M"), "M", "W") & Organisation  'temporären Abgleichstring zusammenstellen


            ' A missing sex entry is only logged, and the record is still stored as female because
            ' byGeschlecht defaults to 0 below.
            If teiler(4) = "" Then
                writer2.WriteLine("Fehler: Geschlecht fehlt in Zeile: " & zeileAnfang & vbLf _
                                  & "  fehlt  " & teiler(1) & ", " & teiler(2))
                i_Datum += 1
            End If

            bFlag = False
            ' Slots whose last name is "|" are free and are skipped during matching.
            For i = 0 To DSA.maxDimDaten                  'vorhandenen Datensatz suchen
                With Erwerber(i)
                    If .Nachname <> "|" Then
                        strKopfdaten = "M"
                        If .byGeschlecht = 0 Then strKopfdaten = "W"
                        strAbgleich = .Nachname & .Vorname & .dtGeburt & strKopfdaten & .Sparte
                        If strAbgleich = strkompl Then
                            writer1.WriteLine("vorhanden: " & i & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                            intVorhanden += 1
                            .Klasse = strAbkSchule & teiler(6)          'Schulklasse ergänzen
                            bFlag = True
                            Exit For
                        End If
                    End If
                End With
            Next

            If bFlag = False Then
                ' The first free slot is taken. A history file left under that index is deleted so
                ' that the new person does not take over the old entries.
                For i = 0 To DSA.maxDimDaten                'freien Platz für einen neuen Datensatz suchen
                    If Erwerber(i).Nachname = "|" Then
                        If (File.Exists(ProgVariablen.PfadHistorie & "DS_" & CStr(i) & ".txt")) Then
                            File.Delete(ProgVariablen.PfadHistorie & "DS_" & CStr(i) & ".txt")
                        End If
                        intNeu += 1
                        writer7.WriteLine("neu: " & i & " " & Trim(teiler(1)) & ", " & Trim(teiler(2)) & " " & teiler(3) & " " & UCase(teiler(4)))
                        Exit For
                    End If
                Next
            End If


            ' i is either the matched record or the free slot, and in both cases all of the
            ' following fields are overwritten from the line.
            With Erwerber(i)                                        'die eingelesenen Daten
                .flag_Datenweitergabesperre = False
                If teiler(7) <> "" Then
                    .flag_Datenweitergabesperre = True
                    i_spielfestbesucher += 1
                End If
                .flag_Fotosperre = False
                .Nachname = Trim(teiler(1))
                .Vorname = Trim(teiler(2))
                .dtGeburt = CDate(teiler(3))
                strKopfdaten = .dtGeburt
                ' The age is the current year minus the birth year, whatever the day. For example,
                ' born 15.06.2010 gives 14 when akt_Jahr is 2024. Substring(6) assumes the date
                ' string has the dd.MM.yyyy form.
                iAlter = DSA.akt_Jahr - CInt(strKopfdaten.Substring(6))
                .intAlter = iAlter
                .byAK = ClassDSA.ByAK_feststellen(iAlter)
                .byGeschlecht = 0
                If UCase(teiler(4)).Contains("M") Then .byGeschlecht = 1
                .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                .Sparte = Organisation

                ' Any entry in column 5 sets disability class 21, whatever the text.
                If Trim(teiler(5)) <> "" Then
                    strBehKl = "I"
                    .byBehindert = 21
                    .BehinderungsKlasse = strBehindertenklasse(.byBehindert)
                End If

                ' A missing school class is logged and the stored class is kept. Otherwise it
                ' becomes the school abbreviation, a space and the uppercased class.
                If Trim(UCase(teiler(6))) = "" Then
                    writer2.WriteLine("Klasse fehlt in Zeile: " & zeileAnfang & vbLf _
                                      & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname)
                    writer2.WriteLine()
                    i_Datum += 1
                Else
                    .Klasse = strAbkSchule & " " & Trim(UCase(teiler(6)))
                End If

                .flag_Datenweitergabesperre = False
                If teiler(7) <> "" Then .flag_Datenweitergabesperre = True

                If teiler(8) <> "" Then
                    ' Column 8 may hold a full date, or only a year, which becomes 1 January of
                    ' that year. A date still in year 0001 shows that no date was parsed.
                    If IsDate(teiler(8)) Then .dtSchwimmnachweis_am = teiler(8)
                    If Erwerber(i).dtSchwimmnachweis_am.ToString.Contains("0001") AndAlso IsNumeric(teiler(8)) Then .dtSchwimmnachweis_am = "01.01." & teiler(8)
                    .bySchwimmnachweisOK = 0
                    .Schwimmnachweis_Art = "DSA"

                    ' Participants over 17 get proof valid until the current year plus 4, and
                    ' younger ones until their birth year plus 17. For example, someone born in
                    ' 2010 is valid until 2027 and counts as OK while akt_Jahr is 2027 or earlier.
                    If iAlter > 17 Then                             'Regel Schwimmnachweis
                        .intSchwimmnachweis_bis = DSA.akt_Jahr + 4
                    Else
                        .intSchwimmnachweis_bis = .dtGeburt.ToString.Substring(6, 4) + 17
                    End If

                    If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                        .bySchwimmnachweisOK = 1
                        i_SchwimmNW += 1
                    End If
                End If

                ' byR counts how many of the competition columns 9–11 are marked. The defaults
                ' leave DSA open and MK blocked.
                byR = 0
                .byGesperrt = 0
                .byDSAgesperrt = 0
                .byMKgesperrt = 1
                .Gruppe1 = ""

                ' Column 9 marked "X" places the participant in the DSA group.
                If Trim(UCase(teiler(9))) = "X" Then
                    byR += 1
                    .byMKgesperrt = 1
                    .byDSAgesperrt = 0
                    .Gruppe1 = "DSA"
                    i_GesperrtDigital += 1
                End If

                ' Column 10 marked "X" places the participant in the MK group, blocking DSA
                ' instead.
                If Trim(UCase(teiler(10))) = "X" Then
                    byR += 1
                    .byMKgesperrt = 0
                    .byDSAgesperrt = 1
                    .Gruppe1 = "MK"
                    i_GesperrtMissbrauch += 1
                End If

                ' Column 11 marked "X" places the participant in the KiLa group. Anyone older than
                ' 13 is logged and their group is marked as an error.
                If Trim(UCase(teiler(11))) = "X" Then
                    byR += 1
                    .byDSAgesperrt = 0
                    .byMKgesperrt = 1
                    .Gruppe1 = "KiLa"
                    If .intAlter > 13 Then
                        writer2.WriteLine("Fehler beim Alter für KiLa in Zeile " & zeileAnfang & vbLf _
                                         & .Nachname & ", " & .Vorname & " " & .dtGeburt & "  Alter: " & .intAlter)
                        writer2.WriteLine()
                        i_Datum += 1

                        .Gruppe1 = "Fehler KiLa"
                    Else
                        i_KilaMK += 1
                    End If
                End If

                If Trim(UCase(teiler(12))) = "X" Then
                    ' A play-festival mark on its own lifts byR from 0 to 1, so play festival
                    ' alone counts as a valid choice.
                    If byR = 0 Then byR = 1
                    .Gruppe2 = "Spielfest"
                    i_Spielfest += 1
                Else
                    .Gruppe2 = "ohne Zuordnung"
                End If

                ' Exactly one competition is required. For example, X in both columns 9 and 10
                ' gives byR 2, which is logged, and both groups become "???". That group then also
                ' skips the value import below.
                If byR <> 1 Then
                    writer2.WriteLine("Fehler bei den Wettbewerben in Zeile: " & zeileAnfang & vbLf _
                                      & "Wettbewerbe: " & byR & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                    writer2.WriteLine()
                    i_Datum += 1
                    .Gruppe1 = "???"
                    .Gruppe2 = "???"
                End If

                .Bemerkung = "* Datenimport " & Date.Now.ToShortDateString

                Dim strWert_DSA As String = ""
                Dim strWert_Datei As String = ""
                WerteDateienDSA_undAKs_einlesen()
                xx = 1 ' für die 120 Sportdisziplinen in der Tabelle sportwerte

                ' Only participants in the DSA group have their discipline values imported.
                If Erwerber(i).Gruppe1 = "DSA" Then
                    xx = 1 ' für die 120 Sportdisziplinen in der Tabelle sportwerte
                    With Sportwerte(i)

                        'Sportwerte der Sportabnahmen einlesen
                        For ii = Werteposition To zzahlDisziplinen + Werteposition - 1        'alle Sportdisziplinen durchgehen
                            strkompl = DisziplinListe(xx)                               'Disziplin aus der Liste
                            If strkompl = "Dauer- /Geländelauf" Then strkompl = "Dauer-/Geländelauf"
                            strWert_Datei = Trim(teiler(ii))
                            If strWert_Datei <> "" Then 'Wert in der Datei ist vorhanden
                                ' Time values are reduced to one number. For example, "3:30,00
                                ' min" loses "min", is cut at the comma to "3:30" and becomes
                                ' "3,30". "12:00" loses ":00" and becomes "12".
                                If strWert_Datei.Contains("min") Then strWert_Datei = Trim(Replace(strWert_Datei, "min", ""))
                                If Trim(strWert_Datei).Contains(":00") Then strWert_Datei = strWert_Datei.Replace(":00", "")
                                If Trim(strWert_Datei).Contains(":") And Trim(strWert_Datei).Contains(",") Then
                                    strWert_Datei = strWert_Datei.Split(","c)(0)
                                    strWert_Datei = strWert_Datei.Replace(":", ",")
                                End If
                                If Trim(strWert_Datei).Contains(":") Then strWert_Datei = strWert_Datei.Replace(":", ",")
                                If Not IsNumeric(strWert_Datei) Then
                                    writer2.WriteLine("Fehler bei den Sportwerten in Zeile: " & zeileAnfang & vbLf & "  Disziplin: " & strkompl & " für DSA nicht zulässig  Wert: " & strWert_Datei & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf)
                                    i_Datum += 1
                                Else
                                    ' The shared DS is set to the current record before the helper
                                    ' routines are called, and Erwerber(DS) is read below.
                                    DS = i
                                    strBronze = ""
                                    For y As Integer = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                                        ' The discipline name is looked up in the list for the
                                        ' participant's sex. An "x" in the bronze condition for
                                        ' their age class means the discipline is not selectable
                                        ' and is logged.
                                        If strSportDisziplin(Erwerber(DS).byGeschlecht, y) = strkompl Then      'übereinstimmende Disziplin in Liste suchen
                                            If strBedingungBronze(Erwerber(DS).byGeschlecht, y, Erwerber(DS).byAK) = "x" And strWert_Datei <> "" Then
                                                writer2.WriteLine("Fehler bei den Sportwerten in Zeile: " & zeileAnfang & vbLf & " Disziplin: " & strkompl & " nicht wählbar. " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & vbLf)
                                                i_Datum += 1
                                            End If

                                            If strBedingungBronze(Erwerber(DS).byGeschlecht, y, Erwerber(DS).byAK) <> "x" And strWert_Datei <> "" Then   'freie Übungen sind erlaubt
                                                ClassDSA.Daten_Disziplin_setzen(strSportDisziplin(Erwerber(DS).byGeschlecht, y))
                                                ' The file value is converted to the DSA format, and
                                                ' byR is reused to hold the level that value
                                                ' reaches.
                                                strWert_DSA = ClassDSA.FuncWerteDOSBnachDSAwandeln(strWert_Datei, textformat)
                                                byR = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert_DSA)
                                                i_Freigabe += 1
                                                ' BJS_Gruppe selects which of the four group slots
                                                ' receives the result. A slot is only replaced when
                                                ' the new level is at least the stored one, so with
                                                ' equal levels the later column wins.
                                                Select Case BJS_Gruppe
                                                    Case 1
                                                        If byR >= .byStufe1 Then
                                                            .Disziplin1 = strkompl
                                                            .Wert1 = strWert_DSA
                                                            .Prüfer1 = "DÜ"
                                                            .AbnahmeOrt1 = strOrt
                                                            .Abnahmedatum1 = "01.01."
                                                            .byStufe1 = byR
                                                        End If
                                                    Case 2
                                                        If byR >= .byStufe2 Then
                                                            .Disziplin2 = strkompl
                                                            .Wert2 = strWert_DSA
                                                            .Prüfer2 = "DÜ"
                                                            .AbnahmeOrt2 = strOrt
                                                            .Abnahmedatum2 = "01.01."
                                                            .byStufe2 = byR
                                                        End If
                                                    Case 3
                                                        If byR >= .byStufe3 Then
                                                            .Disziplin3 = strkompl
                                                            .Wert3 = strWert_DSA
                                                            .Prüfer3 = "DÜ"
                                                            .AbnahmeOrt3 = strOrt
                                                            .Abnahmedatum3 = "01.01."
                                                            .byStufe3 = byR
                                                        End If
                                                    Case 4
                                                        If byR >= .byStufe4 Then
                                                            .Disziplin4 = strkompl
                                                            .Wert4 = strWert_DSA
                                                            .Prüfer4 = "DÜ"
                                                            .AbnahmeOrt4 = strOrt
                                                            .Abnahmedatum4 = "01.01."
                                                            .byStufe4 = byR
                                                        End If
                                                End Select
                                            End If

                                            With Erwerber(DS)
                                                ' Swimming disciplines also go through the swim
                                                ' proof check.
                                                If UCase(strkompl).Contains("SCHWIMMEN") Then
                                                    Schwimmnachweis_prüfen(strkompl)
                                                End If
                                            End With
                                            ' The certificate check runs after each matched
                                            ' discipline and once more after all columns.
                                            frm_Dateneingabe.Urkunde_prüfen(i)
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            xx += 1                                                     'nächste Disziplin
                        Next
                    End With
                    frm_Dateneingabe.Urkunde_prüfen(i)
                End If
            End With
        End While
        Finally
        ' Finally closes the reader and the three protocol writers after a normal end, an
        ' exception or the early exit on a short line.
        reader.Close()
        writer1.Close()
        writer7.Close()
        writer2.Close()
        End Try

        Dim writer As StreamWriter
        Dim strAbgleich2 As String
        Dim strMW As String
        ' The removal protocol lists records of this organisation that have no line in the current
        ' file.
        strAbgleich2 = ProgVariablen.PfadDaten & "Protokoll abgegegangene Datensätze " & Organisation & ".txt"

        writer = My.Computer.FileSystem.OpenTextFileWriter(strAbgleich2, False, System.Text.Encoding.Default)
        writer.WriteLine("abgegangen: " & Organisation)
        writer.WriteLine()

        zähler = 0
        ' For every record of the organisation, the whole source file is read again, so the work
        ' grows with records times lines.
        For DS = 0 To DSA.maxDimDaten
            bFlag = False
            If Erwerber(DS).Sparte = Organisation Then
                With Erwerber(DS)
                    If .byGeschlecht = 0 Then
                        strMW = "W"
                    Else
                        strMW = "M"
                    End If
                    strAbgleich = Erwerber(DS).Nachname & .Vorname & Erwerber(DS).dtGeburt & strMW & .Sparte
                    reader = My.Computer.FileSystem.OpenTextFileReader(strPfadSource, System.Text.Encoding.Default)
                    ' The three header lines are skipped again before the participant lines are
                    ' compared.
                    strKopfdaten = reader.ReadLine              'erste Zeile herausfiltern: leer 
                    strKopfdaten = reader.ReadLine              'zweite Zeile enthält die Grunddaten der Veranstaltung Organisation, Datum usw.
                    strKopfdaten = reader.ReadLine
                    Do While reader.EndOfStream = False                 'ab dieser Zeile in der Datei den Datensatz zum Vergleich suchen
                        strKopfdaten = reader.ReadLine
                        ' Unlike the first pass, sample and empty lines are simply skipped here.
                        If strKopfdaten.Contains("Mustermann") Or strKopfdaten = "" Then Continue Do
                        teiler = Split(strKopfdaten, ";")
                        If teiler(1) = "" Then Exit Do

                        ' An invalid birth date gets the same replacement as in the first pass, so
                        ' records stored with that date still match.
                        If IsDate(teiler(3)) = False Then teiler(3) = "31.12." & CStr(DSA.akt_Jahr - 100)
                        strkompl = Trim(teiler(1)) & Trim(teiler(2)) & CDate(Trim(teiler(3))) & If(UCase(teiler(4)).Contains("M"), "M", "W") & Organisation  'temporären Abgleichstring zusammenstellen
                        bFlag = False
                        ' This comparison ignores case, unlike the matching in the first pass.
                        If UCase(strAbgleich) = UCase(strkompl) Then
                            bFlag = True
                            Exit Do
                        End If
                    Loop
                    ' A record that is not found is only marked "abgegangen" in class and both
                    ' groups and counted in zähler. It is not cleared or freed.
                    If bFlag = False Then
                        zähler += 1
                        With Erwerber(DS)
                            writer.WriteLine("abgegangen: " & DS & " " & .Nachname & ", " & .Vorname & " " & .dtGeburt & " " & strMW)
                            .Klasse = "abgegangen"
                            .Gruppe1 = "abgegangen"
                            .Gruppe2 = "abgegangen"
                        End With
                    End If
                End With
            End If
            reader.Close()
        Next DS
        writer.Close()
        reader.Close()

        ' All counters and protocol paths are handed to the summary routine.
        Sportfest_Meldedatei_einlesen_Ergebnis(i_Freigabe, Anzahl, i_Datum, strProto_Fehler,
                                    intNeu, strPfad_neu, intVorhanden, strPfad_vorhanden, i_SchwimmNW,
                                    i_spielfestbesucher, i_KilaBeh, i_GesperrtDigital, i_GesperrtMissbrauch, i_KilaMK, i_Spielfest,
                                    zähler, strAbgleich2)

    End Sub

    Private Sub btn_Erstbefüllung_Click_1(sender As Object, e As EventArgs) Handles btn_Erstbefüllung.Click
        ' The button turns green while the initial fill runs and goes back to WhiteSmoke when it
        ' ends, after the organisation grid has been refilled. The organisation data come from the
        ' entry selected by DSPlus.
        btn_Erstbefüllung.BackColor = Color.LightGreen
        ClassDSA.Erstbefüllung_DSA_digital(strSparten(DSPlus), PLUS_Sparten(DSPlus).OrgNummer, PLUS_Sparten(DSPlus).OrgDOSB_ID)
        Grid_Organisationen_füllen()
        btn_Erstbefüllung.BackColor = Color.WhiteSmoke
    End Sub

#End Region

End Class
