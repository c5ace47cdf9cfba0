' Imports the results that the sports-badge app exports as a semicolon-separated CSV file into the
' in-memory participant, performance and order records, and then saves and reloads those records.
' The file is read twice. The first pass turns each row's discipline name into a known discipline
' and stores the value in one of four group slots of Sportwerte or in the grid
' DaGr_beste_Disziplinen; unknown disciplines are logged. The second pass only applies payment
' status from rows marked "bezahlt". Fields declared outside this method carry state between
' steps: the counters lgNeu and lgneueDisziplinen, the current number in DS, and
' flag_Disziplin_gefunden. Three protocol files are written during the run, and each is deleted at
' the end when its counter stays at zero.
Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs entirely on the UI thread because it shows dialogs, writes to cbo_Prüfer and the grid,
    ''' and ends by clicking btn_zurück. A cancel in the file dialog or a No at the confirmation
    ''' returns before any file is opened or any counter is reset.
    ''' </summary>
    Public Sub Daten_App_einlesen()

        Dim Datei As String = ""
        ' exportiert vom Tablet für App
        Dim zeilen() As String
        Dim txt, NameVor, alt, neu, sportler As String
        ' Local Integers start at zero on every call, so these counters describe only the current
        ' import.
        Dim disziplinNummer, dz, f_fehltEintrag, f_fehltDisziplin, lgerwerb As Integer

        'Datei auswählen
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            ' The pattern matches only file names that end in Sportabzeichen_export.csv, so other
            ' CSV files are not offered in the dialog.
            .Filter = "*Sportabzeichen_export.csv|*Sportabzeichen_export.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Datei = .FileName
            Else
                Exit Sub
            End If
        End With

        Dim lg, y0, jahr, DS_Nr, Suchnr As Integer
        ' nr receives the stage returned by FuncStufe_Gruppe_erfüllt_prüfen and is used as the
        ' index into strUrkunde; as a Byte it can only hold 0 to 255.
        Dim nr As Byte
        Dim Zeile1() As String
        Dim kopf, datum1, Vorname1, Nachname1, Ort1 As String
        Dim DS_Name, Dauer, Streckenlaenge, erworbene_Bauersteine, Art As String
        Dim Gruppe, Prüfer, Abnahmedatum, AbnahmeOrt, zeugnis As String
        Dim DS_Gruppe, Wert As String
        Dim c() As String

        ' kopf is the caption of the result boxes shown after the import.
        kopf = "Datenintegration DSA_App"

        ' lf2 and strPA are shared values used to format the question and its caption.
        If MsgBox("Die Daten aus der Datei:" & lf2 & Datei & lf2 & "integrieren?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Arbeitsvariablen setzen
        DS_Name = ""
        Prüfer = ""
        AbnahmeOrt = ""
        Abnahmedatum = ""

        Dim vorher() As String
        ' vorher has 101 slots (0 to 100) that the second pass reads as "old-new" number pairs. A
        ' slot left as Nothing splits into a single empty element, which never equals a number, so
        ' it never matches.
        ReDim vorher(100)

        Dim Dateieinlesen As StreamReader = Nothing
        ' für die Übernahme
        Dim Abnehmerliste As StreamWriter = Nothing
        ' All three protocol files live under ProgVariablen.PfadDaten. Each writer is opened with
        ' append set to False, so every import overwrites the log of the previous one.
        Dim Protokoll As String = ProgVariablen.PfadDaten & "Protokoll DSA-App iPhone fehlende DS.txt"

        ' für Ergebnisse
        Dim Protokoll_DS As StreamWriter = Nothing
        Dim Protokoll_Disc As String = ProgVariablen.PfadDaten & "Protokoll DSA-App iPhone fehlende Disziplin.txt"

        ' für neue Erwerber
        Dim Protokoll_Neu As StreamWriter = Nothing
        Dim Protokoll_neueDS As String = ProgVariablen.PfadDaten & "Protokoll DSA_App iPhone neue DS.txt"


        ' These counters are reset here so that the closing message counts only this import.
        lgNeu = 0
        lgneueDisziplinen = 0

        ' An exception outside the per-row Try, such as a failing file open, lands in the outer
        ' Catch below. The save and reload calls after End Try still run in that case.
        Try

            ' Ergebnisliste öffnen
            Abnehmerliste = My.Computer.FileSystem.OpenTextFileWriter(Protokoll, False, System.Text.Encoding.Default)

            ' Ergebnisliste öffnen
            Protokoll_DS = My.Computer.FileSystem.OpenTextFileWriter(Protokoll_Disc, False, System.Text.Encoding.Default)

            ' Protokoll neue DS öffnen
            Protokoll_Neu = My.Computer.FileSystem.OpenTextFileWriter(Protokoll_neueDS, False, System.Text.Encoding.Default)
            ' The log for new records starts with a heading line that holds the current date and
            ' time.
            Protokoll_Neu.WriteLine(" neue DS Datenintegration DSA-App am " & Date.Now)
            Protokoll_Neu.WriteLine("")

            ' Datei prüfen und öffnen
            Dateieinlesen = My.Computer.FileSystem.OpenTextFileReader(Datei, System.Text.Encoding.Default)
            With Dateieinlesen
                ' kopfzeile ignorieren
                .ReadLine()

                ' disziplinNummer is set only when the table search below finds a match, and a row
                ' without a match leaves through Continue While. So a value left over from an
                ' earlier row never reaches the Select Case.
                disziplinNummer = 0

                Dim flag_Update As Boolean = False

                ' Daten prüfen und aktualisieren
                While .EndOfStream = False

                    Try

                        ' The flag is reset for every row. The slot logic below reads True as
                        ' "already replaced" and skips its comparisons, so a value carried over
                        ' from the previous row would change the outcome.
                        flag_Update = False
                        ' Columns used: 0 number, 2 passed on to the association badge and read as
                        ' the payment date in the second pass, 6 discipline name, 7 group, 8 date,
                        ' 9 value. A row with fewer than ten fields throws and ends the import
                        ' through the inner Catch.
                        zeilen = Split(.ReadLine, ";")
                        ' Column 0 holds the participant number. Text that is not a number, or
                        ' a number up to 9000 outside the arrays, throws and ends the import.
                        DS_Nr = zeilen(0)
                        ' Nummern über 9000 vergibt die App für neue Erwerber; diese Übernahme legt
                        ' keinen Datensatz dafür an, die Zeile wird übergangen.
                        If DS_Nr > 9000 Then
                            Continue While
                        End If
                        ' A surname of "|" marks a number without a usable participant. The row
                        ' beeps once and is then skipped by the identical test that follows.
                        If Erwerber(DS_Nr).Nachname = "|" Then
                            Beep()
                        End If
                        If Erwerber(DS_Nr).Nachname = "|" Then
                            Continue While
                        End If


                        Abnahmedatum = zeilen(8)
                        ' The examiner comes from the menu setting and not from the file, so every
                        ' row of one import gets the same examiner.
                        Prüfer = strPrüfer_für_App ' aus dem Menü
                        AbnahmeOrt = Kundendaten.Ort

                        '24TT.75 m Laufen -> Laufen 100m; Weitwurf ´ -> Ball Weit; Kugel 3kg ; ´-> Kugelstoss 3kg
                        DS_Name = zeilen(6)

                        Dauer = ""


                        ' The app's names are rewritten to the names in strSportDisziplin,
                        ' splitting on spaces. Examples: "100 m Laufen" becomes "Laufen 100m",
                        ' "3000 m Lauf" becomes "3000m Lauf", "Kugel 3 kg" becomes "Kugelstoss
                        ' 3kg", and "50 m Schwimmen" becomes "Schwimmen 50m". The Laufen test must
                        ' stay ahead of the Lauf test because "m Laufen" also contains "m Lauf". A
                        ' Kugel name with fewer than three parts throws.
                        Dim flag_Disziplin_erkannt As Boolean = False
                        If DS_Name.Contains("m Laufen") Then
                            Beep()
                            c = DS_Name.Split(" ")
                            DS_Name = "Laufen " & c(0) & "m"
                            flag_Disziplin_erkannt = True
                        ElseIf DS_Name.Contains("m Lauf") Then
                            Beep()
                            c = DS_Name.Split(" ")
                            DS_Name = c(0) & "m Lauf"
                            flag_Disziplin_erkannt = True

                        ElseIf DS_Name.Contains("Kugel") Then
                            Beep()
                            c = DS_Name.Split(" ")
                            DS_Name = "Kugelstoss " & c(1) & c(2)
                            flag_Disziplin_erkannt = True
                        ElseIf DS_Name.Contains("m Schwimmen") Then
                            Beep()
                            c = DS_Name.Split(" ")
                            DS_Name = "Schwimmen " & c(0) & "m"
                            flag_Disziplin_erkannt = True
                        End If

                        ' A name that matches none of the four patterns skips all of the
                        ' processing below, and nothing is written to any protocol for it.
                        If flag_Disziplin_erkannt = True Then
                            ' DS-Nummer feststellen
                            Dim disziplinGefunden As Boolean = False
                            ' Searches the 81 entries in row 2 of strSportDisziplin; the first
                            ' equal name wins. DS is set to the participant number before
                            ' Daten_Disziplin_setzen runs, and the grid searches below compare
                            ' against DS.
                            For x = 0 To 80
                                If DS_Name = strSportDisziplin(2, x) Then
                                    disziplinNummer = intDisziplinNr(2, x)
                                    DS = DS_Nr
                                    ClassDSA.Daten_Disziplin_setzen(DS_Name)
                                    disziplinGefunden = True
                                    Exit For
                                End If
                            Next
                            ' A normalized name that is missing from the table counts as a missing
                            ' discipline and is logged as "number;name". The row then ends, so it
                            ' changes no record.
                            If Not disziplinGefunden Then
                                f_fehltDisziplin += 1
                                Protokoll_DS.WriteLine(DS_Nr & ";" & DS_Name)
                                Continue While
                            End If
                            ' The hundreds range of the discipline number selects association
                            ' group 1 to 4; for example, 262 gives group 2. Numbers outside the
                            ' four ranges call nothing. This step runs before the group check, so
                            ' it also applies to rows whose column 7 matches none of the cases.
                            Select Case disziplinNummer
                                Case 150 To 199
                                    App_Import_Verbandabzeichen_setzen(DS_Nr, 1, disziplinNummer, Prüfer, Abnahmedatum, AbnahmeOrt, zeilen(2))
                                Case 250 To 299
                                    App_Import_Verbandabzeichen_setzen(DS_Nr, 2, disziplinNummer, Prüfer, Abnahmedatum, AbnahmeOrt, zeilen(2))
                                Case 350 To 399
                                    App_Import_Verbandabzeichen_setzen(DS_Nr, 3, disziplinNummer, Prüfer, Abnahmedatum, AbnahmeOrt, zeilen(2))
                                Case 450 To 499
                                    App_Import_Verbandabzeichen_setzen(DS_Nr, 4, disziplinNummer, Prüfer, Abnahmedatum, AbnahmeOrt, zeilen(2))
                            End Select
                            ' 13,90 - > 13.90 
                            Wert = ClassDSA.FuncWerteTabletnachDSAwandeln(zeilen(9), textformat)
                            ' Column 7 chooses the slot: Ausdauer slot 1, Kraft slot 2,
                            ' Schnelligkeit slot 3, Koordination slot 4. Any other text leaves
                            ' Sportwerte and the grid untouched.
                            DS_Gruppe = zeilen(7)

                            ' The dotted members inside this block and the explicit
                            ' Sportwerte(DS_Nr) references refer to the same record of the current
                            ' participant.
                            With Sportwerte(DS_Nr)

                                Select Case DS_Gruppe

                                    ' An empty slot 1 always takes the value. Unlike the other
                                    ' three groups, a filled slot 1 is never replaced because of a
                                    ' higher stage; only the same discipline with a better value
                                    ' replaces it.
                                    Case "Ausdauer"
                                        ' der erste Eintrag unter Ausdauer wird immer Disziplin1
                                        ' Mannkommano zuerst oder später
                                        If Sportwerte(DS_Nr).Disziplin1 = "" Then
                                            flag_Update = True
                                        End If
                                        If Sportwerte(DS_Nr).Disziplin1 <> "" Then
                                            ' Disziplin muss um gleiche sein, sonst ist Übertragung nicht gemacht worden
                                        End If
                                        ' strOperator is read after Daten_Disziplin_setzen has run
                                        ' for this discipline. With "<", a negative result of
                                        ' FuncWerte_vergleichen(new, stored) replaces the slot;
                                        ' with ">", a positive result does. For example, a result
                                        ' of -1 replaces the slot under "<" and keeps it under
                                        ' ">".
                                        If Sportwerte(DS_Nr).Disziplin1 = DS_Name And Not flag_Update Then

                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert1) > 0 Then
                                                        flag_Update = True
                                                    End If
                                                Case "<"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert1) < 0 Then
                                                        flag_Update = True
                                                    End If
                                            End Select

                                        End If
                                        ' On replacement the slot takes the new discipline, value,
                                        ' stage, examiner, date and place. Urkunde_prüfen and
                                        ' abgelegte_Disziplinen_speichern are called only after
                                        ' all fields are written, so they see the new state.
                                        If flag_Update Then
                                            lgNeu += 1
                                            Sportwerte(DS_Nr).Disziplin1 = DS_Name
                                            Sportwerte(DS_Nr).Wert1 = Wert

                                            .byStufe1 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            .Prüfer1 = strPrüfer_für_App
                                            .Abnahmedatum1 = Abnahmedatum
                                            .AbnahmeOrt1 = AbnahmeOrt
                                            Urkunde_prüfen(DS_Nr)
                                            cbo_Prüfer.Text = Prüfer
                                            ' The group passed here is read from Start.BJS_Gruppe,
                                            ' whereas new grid rows below use BJS_Gruppe directly.
                                            abgelegte_Disziplinen_speichern(Start.BJS_Gruppe, DS_Nr)

                                        End If

                                        ' Bauersteine setzen

                                        ' Ist Disziplin schon einmal erbracht worden
                                        If Sportwerte(DS_Nr).Disziplin1 <> DS_Name And Not flag_Update Then

                                            ' This branch runs only when the slot holds a
                                            ' different discipline and nothing was replaced. The
                                            ' grid then keeps the best result for each pair of
                                            ' participant and discipline.
                                            flag_Disziplin_gefunden = False
                                            nr = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            For z0 = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                                ' A grid row matches on column 3 (discipline name)
                                                ' and column 0 (participant number, compared with
                                                ' DS).
                                                If CStr(DaGr_beste_Disziplinen.Item(3, z0).Value) = DS_Name And CInt(DaGr_beste_Disziplinen.Item(0, z0).Value) = DS Then
                                                    flag_Disziplin_gefunden = True
                                                    ' wenn ja zeit prüfen, ob besser

                                                    Select Case strOperator

                                                        Case ">"
                                                            ' Zeit1 > zeit2 ist schlechter
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) > 0 Then
                                                                flag_Update = True
                                                            End If

                                                        Case "<"
                                                            ' Zeit1 < zeit2 ist besser
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) < 0 Then
                                                                flag_Update = True
                                                            End If
                                                    End Select

                                                    If flag_Update Then
                                                        ' Columns written: 2 the badge text from strUrkunde
                                                        ' for the new stage, 4 value, 5 date, 6 examiner, 7
                                                        ' place.
                                                        DaGr_beste_Disziplinen.Item(2, z0).Value = strUrkunde(nr)
                                                        DaGr_beste_Disziplinen.Item(4, z0).Value = Wert
                                                        DaGr_beste_Disziplinen.Item(5, z0).Value = Abnahmedatum
                                                        DaGr_beste_Disziplinen.Item(6, z0).Value = Prüfer
                                                        DaGr_beste_Disziplinen.Item(7, z0).Value = AbnahmeOrt
                                                        ' DoEvents lets the grid repaint during a long
                                                        ' import, but it also processes user input while the
                                                        ' loop is still running.
                                                        Application.DoEvents()
                                                    End If
                                                End If
                                            Next
                                            If flag_Disziplin_gefunden = False Then
                                                ' No matching row exists, so a new one is added with
                                                ' the number, group, badge text, name, value, date,
                                                ' examiner and place in column order.
                                                DaGr_beste_Disziplinen.Rows.Add(DS, BJS_Gruppe, strUrkunde(nr), DS_Name, Wert, Abnahmedatum, Prüfer, AbnahmeOrt)
                                                lgneueDisziplinen += 1
                                                ' Setting the flag here makes the slot comparisons
                                                ' for this row treat the row as handled.
                                                flag_Update = True 'ist nicht wirklich Update, aber nachstehendes Schwimmen soll aufgenommen werden
                                                ' In the endurance group, a swimming discipline
                                                ' counts as swimming proof only when its stage nr is
                                                ' above zero. The proof text has the form
                                                ' "DSA*name*value*examiner", and the participants
                                                ' file is saved at once.
                                                If DS_Name.Contains("Schwimmen") And nr > 0 Then
                                                    Erwerber(DS_Nr).Schwimmnachweis_Art = "DSA*" & DS_Name & "*" & Wert & "*" & Prüfer
                                                    Erwerber(DS_Nr).bySchwimmnachweisOK = 1
                                                    ' The current year from DSA.akt_Jahr is appended to
                                                    ' the date text from column 8.
                                                    Erwerber(DS_Nr).dtSchwimmnachweis_am = Abnahmedatum & DSA.akt_Jahr
                                                    ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)

                                                End If
                                            End If

                                        End If

                                        ' Runs whenever slot 1 holds a swimming discipline, even
                                        ' if this row changed nothing.
                                        If Sportwerte(DS_Nr).Disziplin1.Contains("Schwimmen") Then
                                            Schwimmnachweis_prüfen()

                                        End If

                                    ' Slots 2 to 4 are also replaced when the new value reaches a
                                    ' higher stage than the one stored. For example, stored
                                    ' byStufe2 = 1 and a new stage of 2 replaces the slot even
                                    ' when the discipline differs.
                                    Case "Kraft"

                                        If Sportwerte(DS_Nr).Disziplin2 = "" Then
                                            flag_Update = True
                                        End If

                                        ' Disziplin muss um gleiche sein, sonst ist Übertragung nicht gemacht worden
                                        If Not Sportwerte(DS_Nr).Disziplin2 = "" Then
                                            ' Ist höhere Stufe erreicht worden
                                            nr = .byStufe2
                                            If nr < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert) Then
                                                flag_Update = True
                                            End If
                                        End If
                                        If Sportwerte(DS_Nr).Disziplin2 = DS_Name And Not flag_Update Then
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert2) > 0 Then
                                                        flag_Update = True
                                                    End If
                                                Case "<"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert2) < 0 Then
                                                        flag_Update = True
                                                    End If
                                            End Select
                                        End If
                                        If flag_Update Then
                                            lgNeu += 1
                                            Sportwerte(DS_Nr).Disziplin2 = DS_Name
                                            Sportwerte(DS_Nr).Wert2 = Wert
                                            .byStufe2 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            .Prüfer2 = Prüfer
                                            .Abnahmedatum2 = Abnahmedatum
                                            .AbnahmeOrt2 = AbnahmeOrt
                                            Urkunde_prüfen(DS_Nr)
                                            cbo_Prüfer.Text = Prüfer
                                            abgelegte_Disziplinen_speichern(Start.BJS_Gruppe, DS_Nr)

                                        End If

                                        ' Bauersteine setzen

                                        ' Ist Disziplin schon einmal erbracht worden
                                        If Sportwerte(DS_Nr).Disziplin2 <> DS_Name And Not flag_Update Then

                                            flag_Disziplin_gefunden = False
                                            nr = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            For z0 = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                                If CStr(DaGr_beste_Disziplinen.Item(3, z0).Value) = DS_Name And CInt(DaGr_beste_Disziplinen.Item(0, z0).Value) = DS Then
                                                    flag_Disziplin_gefunden = True
                                                    ' wenn ja zeit prüfen, ob besser
                                                    Select Case strOperator
                                                        Case ">"
                                                            ' Zeit1 > zeit2 ist schlechter
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) > 0 Then
                                                                flag_Update = True
                                                            End If

                                                        Case "<"
                                                            ' Zeit1 < zeit2 ist besser
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) < 0 Then
                                                                flag_Update = True
                                                            End If
                                                    End Select
                                                    If flag_Update Then
                                                        DaGr_beste_Disziplinen.Item(2, z0).Value = strUrkunde(nr)
                                                        DaGr_beste_Disziplinen.Item(4, z0).Value = Wert
                                                        DaGr_beste_Disziplinen.Item(5, z0).Value = Abnahmedatum
                                                        DaGr_beste_Disziplinen.Item(6, z0).Value = Prüfer
                                                        DaGr_beste_Disziplinen.Item(7, z0).Value = AbnahmeOrt

                                                        Application.DoEvents()
                                                    End If
                                                End If
                                            Next
                                            ' When the discipline already has a grid row, the
                                            ' Kraft case ends the row here. No step for this group
                                            ' follows, so this only skips the add below.
                                            If flag_Disziplin_gefunden = True Then
                                                Continue While
                                            End If
                                            ' DS_Nr is used here instead of DS; both hold the same
                                            ' number because DS was set during the table search.
                                            DaGr_beste_Disziplinen.Rows.Add(DS_Nr, BJS_Gruppe, strUrkunde(nr), DS_Name, Wert, Abnahmedatum, Prüfer, AbnahmeOrt)
                                            lgneueDisziplinen += 1
                                            flag_Update = True 'ist nicht wirklich Update, aber nachstehendes Schwimmen soll aufgenommen werden
                                        End If

                                    ' Same rules as Kraft, applied to slot 3. In addition,
                                    ' swimming results are handled here.
                                    Case "Schnelligkeit"

                                        If Sportwerte(DS_Nr).Disziplin3 = "" Then
                                            flag_Update = True
                                        End If

                                        ' Mannkommano zuerst oder später
                                        If Not Sportwerte(DS_Nr).Disziplin3 = "" Then
                                            ' wird auf Vorhandensein eines Wertes geprüft
                                            ' nr !=0 ist gewährleistet

                                            ' Ist bessere Stufe erreicht worden
                                            nr = .byStufe3
                                            If nr < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert) Then
                                                flag_Update = True
                                            End If
                                        End If

                                        ' Disziplin muss um gleiche sein, sonst ist Übertragung nicht gemacht worden
                                        If Sportwerte(DS_Nr).Disziplin3 = DS_Name And Not flag_Update Then
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert3) > 0 Then
                                                        flag_Update = True
                                                    End If
                                                Case "<"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert3) < 0 Then
                                                        flag_Update = True
                                                    End If
                                            End Select
                                        End If
                                        If flag_Update Then
                                            lgNeu += 1
                                            Sportwerte(DS_Nr).Disziplin3 = DS_Name
                                            Sportwerte(DS_Nr).Wert3 = Wert
                                            .byStufe3 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            .Prüfer3 = Prüfer
                                            .Abnahmedatum3 = Abnahmedatum
                                            .AbnahmeOrt3 = AbnahmeOrt
                                            Urkunde_prüfen(DS_Nr)
                                            cbo_Prüfer.Text = Prüfer
                                            abgelegte_Disziplinen_speichern(Start.BJS_Gruppe, DS_Nr)

                                        End If
                                        ' Disziplin muss um gleiche sein, sonst ist Übertragung nicht gemacht worden

                                        If Sportwerte(DS_Nr).Disziplin3 <> DS_Name And Not flag_Update Then

                                            flag_Disziplin_gefunden = False
                                            nr = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            For z0 = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                                If CStr(DaGr_beste_Disziplinen.Item(3, z0).Value) = DS_Name And CInt(DaGr_beste_Disziplinen.Item(0, z0).Value) = DS Then
                                                    flag_Disziplin_gefunden = True
                                                    ' wenn ja zeit prüfen, ob besser
                                                    Select Case strOperator
                                                        Case ">"
                                                            ' Zeit1 > zeit2 ist schlechter
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) > 0 Then
                                                                flag_Update = True
                                                            End If

                                                        Case "<"
                                                            ' Zeit1 < zeit2 ist besser
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) < 0 Then
                                                                flag_Update = True
                                                            End If
                                                    End Select
                                                    If flag_Update Then
                                                        DaGr_beste_Disziplinen.Item(2, z0).Value = strUrkunde(nr)
                                                        DaGr_beste_Disziplinen.Item(4, z0).Value = Wert
                                                        DaGr_beste_Disziplinen.Item(5, z0).Value = Abnahmedatum
                                                        DaGr_beste_Disziplinen.Item(6, z0).Value = Prüfer
                                                        DaGr_beste_Disziplinen.Item(7, z0).Value = AbnahmeOrt

                                                        Application.DoEvents()
                                                    End If
                                                End If
                                            Next
                                            If flag_Disziplin_gefunden = False Then
                                                DaGr_beste_Disziplinen.Rows.Add(DS_Nr, BJS_Gruppe, strUrkunde(nr), DS_Name, Wert, Abnahmedatum, Prüfer, AbnahmeOrt)
                                                lgneueDisziplinen += 1
                                                flag_Update = True 'ist nicht wirklich Update, aber nachstehendes Schwimmen soll aufgenommen werden

                                                ' Unlike the endurance group, this group records
                                                ' swimming proof for a new grid row without checking
                                                ' that the stage is above zero.
                                                If DS_Name.Contains("Schwimmen") Then
                                                    Erwerber(DS_Nr).Schwimmnachweis_Art = "DSA*" & DS_Name & "*" & Wert & "*" & Prüfer
                                                    Erwerber(DS_Nr).bySchwimmnachweisOK = 1
                                                    Erwerber(DS_Nr).dtSchwimmnachweis_am = Abnahmedatum & DSA.akt_Jahr
                                                    ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)

                                                End If

                                            End If

                                        End If

                                        If Sportwerte(DS_Nr).Disziplin3.Contains("Schwimmen") Then
                                            ' Slot 3 uses the import-specific check, which
                                            ' receives the current row's date, name, value,
                                            ' examiner, place and number, rather than
                                            ' Schwimmnachweis_prüfen.
                                            Schwimmnachweis_prüfen_Import_DSA_App(Abnahmedatum, DS_Name, Wert, Prüfer, AbnahmeOrt, DS_Nr)
                                        End If
                                    ' Same rules as Kraft, applied to slot 4, with no swimming
                                    ' handling.
                                    Case "Koordination"

                                        If Sportwerte(DS_Nr).Disziplin4 = "" Then
                                            flag_Update = True
                                        End If

                                        If Not Sportwerte(DS_Nr).Disziplin4 = "" Then
                                            ' prüfen, ob bessere Stufe erreicht worden
                                            nr = .byStufe4
                                            If nr < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert) Then
                                                flag_Update = True
                                            End If
                                        End If

                                        ' Disziplin muss um gleiche sein, sonst ist Übertragung nicht gemacht worden
                                        If Sportwerte(DS_Nr).Disziplin4 = DS_Name And Not flag_Update Then
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert4) > 0 Then
                                                        flag_Update = True
                                                    End If
                                                Case "<"
                                                    If FuncWerte_vergleichen(Wert, Sportwerte(DS_Nr).Wert4) < 0 Then
                                                        flag_Update = True
                                                    End If
                                            End Select
                                        End If
                                        If flag_Update Then
                                            lgNeu += 1
                                            Sportwerte(DS_Nr).Disziplin4 = DS_Name
                                            Sportwerte(DS_Nr).Wert4 = Wert
                                            .byStufe4 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            .Prüfer4 = Prüfer
                                            .Abnahmedatum4 = Abnahmedatum
                                            .AbnahmeOrt4 = AbnahmeOrt
                                            Urkunde_prüfen(DS_Nr)
                                            cbo_Prüfer.Text = Prüfer
                                            abgelegte_Disziplinen_speichern(Start.BJS_Gruppe, DS_Nr)

                                        End If

                                        ' Bauersteine setzen

                                        ' Ist Disziplin schon einmal erbracht worden
                                        If Sportwerte(DS_Nr).Disziplin4 <> DS_Name And Not flag_Update Then

                                            flag_Disziplin_gefunden = False
                                            nr = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
                                            For z0 = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                                If CStr(DaGr_beste_Disziplinen.Item(3, z0).Value) = DS_Name And CInt(DaGr_beste_Disziplinen.Item(0, z0).Value) = DS Then
                                                    flag_Disziplin_gefunden = True
                                                    ' wenn ja zeit prüfen, ob besser
                                                    ' Darf beim Löschen/Eintragen und PC-Bauerversuch hochrechnen keine schlechtere Platzierung her

                                                    Select Case strOperator
                                                        Case ">"
                                                            ' Zeit1 > zeit2 ist schlechter
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) > 0 Then
                                                                flag_Update = True
                                                            End If

                                                        Case "<"
                                                            ' Zeit1 < zeit2 ist besser
                                                            If FuncWerte_vergleichen(Wert, DaGr_beste_Disziplinen.Item(4, z0).Value.ToString) < 0 Then
                                                                flag_Update = True
                                                            End If
                                                    End Select

                                                    If flag_Update Then
                                                        DaGr_beste_Disziplinen.Item(2, z0).Value = strUrkunde(nr)
                                                        DaGr_beste_Disziplinen.Item(4, z0).Value = Wert
                                                        DaGr_beste_Disziplinen.Item(5, z0).Value = Abnahmedatum
                                                        DaGr_beste_Disziplinen.Item(6, z0).Value = Prüfer
                                                        DaGr_beste_Disziplinen.Item(7, z0).Value = AbnahmeOrt
                                                        Application.DoEvents()
                                                    End If
                                                End If
                                            Next
                                            If flag_Disziplin_gefunden = False Then
                                                DaGr_beste_Disziplinen.Rows.Add(DS, BJS_Gruppe, strUrkunde(nr), DS_Name, Wert, Abnahmedatum, Prüfer, AbnahmeOrt)
                                                lgneueDisziplinen += 1
                                                flag_Update = True 'ist nicht wirklich Update, aber nachstehendes Schwimmen soll aufgenommen werden
                                            End If
                                        End If


                                End Select

                            End With
                        End If

                    Catch ex As Exception
                        ' A failing row shows its message and leaves the method. The outer Finally
                        ' still closes the files, but the save calls after End Try are skipped, so
                        ' changes made so far in memory are not written to disk by this method.
                        txt = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
                        Beep()
                        MsgBox(txt, MsgBoxStyle.Critical, "Fehler in Daten DSA-App einlesen...")
                        Exit Sub
                    End Try
                End While '.EndOfStream

                ' Schließen der Listen Protokolldateien
                Protokoll_DS.Close()
                ' The writers and the reader are closed here so that the same file can be reopened
                ' for the second pass. The Finally below closes them again, which has no effect on
                ' streams that are already closed.
                Abnehmerliste.Close()
                Protokoll_Neu.Close()
                .Close()

            End With

            ' wenn alle Daten untersucht worden sind, erst jetzt alle Abnahmen speichern

            ' Prüfungen
            Dateieinlesen = My.Computer.FileSystem.OpenTextFileReader(Datei, System.Text.Encoding.Default)
            ' The second pass reads the same file to apply payments, and only after every
            ' performance row has been handled.
            With Dateieinlesen

                ' Consumes the header line; Val turns its text into a number.
                lg = Val(.ReadLine)
                While .EndOfStream = False
                    zeilen = Split(.ReadLine, ";")
                    ' This pass has no per-row Try and no "|" check. An error here goes to the
                    ' outer Catch, and the save calls still run after it.
                    DS_Nr = zeilen(0)

                    ' Abnehmerdatensätze prüfen und aktualisieren

                    If zeilen(1) = "bezahlt" Then
                        ' Erziehungswart
                        If DS_Nr > 9000 Then
                            ' A number above 9000 is looked up in vorher as "old-new". The first
                            ' pair whose old part equals the number replaces it with the new part.
                            For i = 0 To 100
                                c = Split(vorher(i), "-")
                                If c(0) = CStr(DS_Nr) Then
                                    DS_Nr = c(1)
                                    Exit For
                                End If
                            Next
                            ' ohne Zuordnung gibt es keinen Datensatz: Zeile übergehen
                            If DS_Nr > 9000 Then
                                Continue While
                            End If
                        End If

                        ' A "-" in column 2 marks the participant and the order as unpaid. Any
                        ' other text is taken as the payment date.
                        If zeilen(2) = "-" Then
                            Erwerber(DS_Nr).flag_bezahlt = False
                            ' The payment date is reset to the smallest date text when the status
                            ' is unpaid.
                            Bestellungen(DS_Nr).dtBezahltam = "01.01.0001"
                            Bestellungen(DS_Nr).Bezahlt = False
                        Else
                            Erwerber(DS_Nr).flag_bezahlt = True
                            Bestellungen(DS_Nr).dtBezahltam = zeilen(2)
                            Bestellungen(DS_Nr).Bezahlt = True
                        End If

                    End If

                End While

            End With

        Catch ex As Exception
            txt = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
            Beep()
            MsgBox(txt, MsgBoxStyle.Critical, "Fehler...")
        Finally
            If Dateieinlesen IsNot Nothing Then Dateieinlesen.Close()
            If Abnehmerliste IsNot Nothing Then Abnehmerliste.Close()
            If Protokoll_DS IsNot Nothing Then Protokoll_DS.Close()
            If Protokoll_Neu IsNot Nothing Then Protokoll_Neu.Close()
        End Try

        ' Each record set is saved and then read back, so the arrays in memory match the files
        ' under ProgVariablen.PfadDSA_Jahr. This code runs after the outer Catch as well, but not
        ' after the inner Exit Sub.
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)

        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)

        ' Resultate anzeigen
        If lgerwerb > 0 Then
            ' The new-records protocol is offered only when lgerwerb is above zero; No is the
            ' default button.
            If MessageBox.Show("Es sind " & lgerwerb & " neue Erwerber/innen übernommen worden" & lf2 & "Diese müssen noch bearbeitet werden." & lf2 & "Protokoll anzeigen?", kopf, MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Opens the protocol with the Notepad path given here.
                ClassProgs.OpenDocument(Protokoll_neueDS, "C:\Windows\Notepad.exe")
            End If
        Else
            ' Without new records, the protocol file is deleted so that an empty or old log does
            ' not remain.
            If File.Exists(Protokoll_neueDS) Then File.Delete(Protokoll_neueDS)
        End If


        ' f_fehltEintrag decides whether the missing-participant protocol is offered or deleted.
        If f_fehltEintrag > 0 Then
            If MessageBox.Show(f_fehltEintrag & " Erwerber gibt es nicht" & lf2 & "Protokoll anzeigen?", kopf, MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ClassProgs.OpenDocument(Protokoll, "C:\Windows\Notepad.exe")
            End If
        Else
            If File.Exists(Protokoll) Then File.Delete(Protokoll)
        End If

        ' The log of unknown disciplines is kept and offered only when at least one normalized
        ' name was not found in strSportDisziplin.
        If f_fehltDisziplin > 0 Then
            If MessageBox.Show("auf dem Tablet sind Disziplinen, die nicht in der Wertedateien sind." & lf2 & "Protokoll anzeigen?", kopf, MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ClassProgs.OpenDocument(Protokoll_Disc, "C:\Windows\Notepad.exe")

            End If
        Else
            If File.Exists(Protokoll_Disc) Then File.Delete(Protokoll_Disc)
        End If

        ' Reports dz together with the improved values (lgNeu) and the newly added disciplines
        ' (lgneueDisziplinen) counted in the first pass.
        MsgBox(dz & " Sportwerte geprüft." & lf2 & lgNeu & " Werte verbessert." & lf2 & lgneueDisziplinen & " neue Disziplinen aufgenommen" & lf2 & "Integration DSA-App abgeschlossen", MsgBoxStyle.Information, kopf)

        ' Raises the back button's click handler as if the user had clicked it, which hands
        ' control back to whatever that handler does.
        btn_zurück.PerformClick()

    End Sub

End Class
