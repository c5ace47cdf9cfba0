' Checks and repairs the data held in the shared Erwerber and Sportwerte arrays, and writes what
' it finds to protocol text files under ProgVariablen.PfadDaten. Two passes over the sorted
' DaGr_Erwerber grid compare each row with the next one to find duplicate records and differing
' first names. A third stage lists families that have no representative. A fourth stage goes
' through every slot, reporting and correcting dates, discipline numbers, BJS points, DOSB IDs,
' swimming proof, age, generation, sections and performance levels. Each stage counts its hits in
' anzahl; a protocol with no hits is deleted, otherwise the user may open it. Finally both arrays
' are saved and reloaded, the global DS is restored and the form navigates back.
Imports DSA13_E1.Start
Partial Public Class frm_Dateneingabe

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs all check stages in a fixed order on the global arrays and changes records in place;
    ''' nothing is written back to disk until every stage has finished. Several ClassDSA routines
    ''' called here read the globals DS, strBronze and flag_Meldung_ausgeben, so the assignments to
    ''' those globals before each call matter.
    ''' </summary>
    Public Sub Datenüberprüfung()

        Dim strMeldung As String
        ' Only indices 1 to 4 are filled. The same text is used in the opening dialog, in the
        ' protocol header and in the result message, and the pass counter iPEr selects the text
        ' for the current pass.
        Dim strPruef(5) As String
        ' The BJS and level-check loops overwrite the global DS with each record index, so the
        ' caller's record number is kept here and put back after everything has been saved.
        Dim dsprot As Int32 = DS
        ' Holds a double-quote character, used to put group names and menu paths in quotes inside
        ' messages.
        Dim sus = CStr(Chr(34))

        strPruef(1) = "gleicher Nachname, Vorname und Geburtstag" & vbLf & "     - um doppelte DS zu finden" & vbLf
        strPruef(2) = "gleicher Nachname, Geburtstag, Geschlecht," & vbLf & "    VORNAME unterschiedlich." & vbLf & "     - um fehlerhafte Vornamen zu finden z.B. 'Carsten' > 'Karsten'" & vbLf
        strPruef(3) = "auf Familienvertreter prüfen" & vbLf & vbLf
        strPruef(4) = "verschiedene Prüfungen" & vbLf & vbLf

        Dim i, k, c, z, iPEr, anzahl_Alter As Integer
        Dim IndexNr1, IndexNr2, IndexNr3, IndexNr4, iX1, iX2, anzahl, iAlter, dsa_ak_s As Integer
        Dim flag_Prüf1, flag_Familienvertreter_gefunden As Boolean
        Dim nrFamVertreter As List(Of Byte)
        Dim nrKinderOW_ohneFamVertreter As List(Of Byte)
        Dim fehler1 As List(Of String)
        Dim ex As Exception
        Dim ak_Dummy As Integer

        ' Cancelling leaves every record unchanged. When the check was started from the
        ' certificate-ordering flow, the form still navigates back to the status screen and
        ' unchecks the ordering option.
        If MessageBox.Show("Das Programm überprüft Ihre Daten auf:" & lf2 &
                           "1. " & strPruef(1) & vbLf &
                           "2. " & strPruef(2) & vbLf &
                           "3. " & strPruef(3) & vbLf &
                           "4. " & strPruef(4) & vbLf & "Das Ergebnis der Prüfung zu 1), 2) und 3) erfolgt in eine Protokolldatei, die angezeigt wird.", strPI,
           MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then
            If flag_Datenüberprüfung_vor_UrkDatei_erstellen Then
                btn_zurück.PerformClick()
                frm_Hauptmenü.btn_Status.PerformClick()
                frm_Status.rdb_Urkunden_bestellen.Checked = False
            End If
            Exit Sub
        End If
        ' The wait cursor is set back to the default after the first comparison pass, so it shows
        ' only during that pass.
        Me.Cursor = Cursors.WaitCursor
        ProgBar1.Visible = True
        ProgBar1.Minimum = 0

        ' The pairwise passes read record numbers from column 0 of neighbouring grid rows. The
        ' grid's row order therefore decides which records are compared.
        GridErwerber_Reset()

        Dim Nachname1, Nachname2, strGeschlecht As String

        Nachname1 = ""
        Nachname2 = ""
        strGeschlecht = ""

        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "doppelte Datensätze werden gesucht"

        ' DoEvents lets the label and progress bar repaint, because the checks run on the UI
        ' thread.
        Application.DoEvents()

        Dim strPruefung, strPfad_Protokoll As String
        Dim streamWriter1 As System.IO.StreamWriter

        ' Pass 1 writes duplicates to one protocol and pass 2 writes first-name differences to
        ' another. The Case 3 branch inside the loop is never reached, because iPEr stops at 2.
        For iPEr = 1 To 2  'wegen doppelter Durchlauf und unterschiedlicher Vornamen
            anzahl = 0
            ProgBar1.Value = 0

            strPruefung = strPruef(iPEr)
            flag_Prüf1 = False

            If iPEr = 1 Then
                strPfad_Protokoll = ProgVariablen.PfadDaten & "Protokoll doppelte DS.txt"

            ElseIf iPEr = 2 Then
                strPfad_Protokoll = ProgVariablen.PfadDaten & "Protokoll unterschiedliche Vornamen.txt"
                lbl_Info_Aktion.Text = "mögliche Probleme mit Vornamen werden gesucht"
                Application.DoEvents()

            End If
            ' Opening with append set to False replaces the protocol from the previous run.
            ' Encoding.Default writes in the system's ANSI code page.
            streamWriter1 = My.Computer.FileSystem.OpenTextFileWriter(strPfad_Protokoll, False, System.Text.Encoding.Default)
            With streamWriter1
                .WriteLine()
                .WriteLine("PRÜFUNG:  " & strPruef(iPEr))
                .WriteLine()

                With DaGr_Erwerber
                    If .RowCount > 0 Then
                        ProgBar1.Maximum = .RowCount
                        ' The loop stops at Rows.Count - 2 so that row i + 1 always exists. Each
                        ' row is compared only with the row directly below it. Example: rows
                        ' holding records 7, 3 and 12 are compared as the pairs 7/3 and 3/12,
                        ' never 7/12.
                        For i = 0 To DaGr_Erwerber.Rows.Count - 2
                            ' The value in grid column 0 is used directly as the index into
                            ' Erwerber.
                            iX1 = DaGr_Erwerber.Item(0, i).Value
                            iX2 = DaGr_Erwerber.Item(0, i + 1).Value

                            ProgBar1.Value = i
                            Select Case iPEr
                                Case 1 ' doppelte DS - weitere
                                    ' The key is the upper-cased last name plus first name,
                                    ' followed by the birth date as a string. Example:
                                    ' "Meier","Anna" and "MEIER","anna" with the same birth date
                                    ' give identical keys, so the pair is reported.
                                    Nachname1 = UCase(Erwerber(iX1).Nachname & Erwerber(iX1).Vorname) & Erwerber(iX1).dtGeburt
                                    Nachname2 = UCase(Erwerber(iX2).Nachname & Erwerber(iX2).Vorname) & Erwerber(iX2).dtGeburt

                                    ' Only a byGeschlecht of 0 prints as "W"; every other value
                                    ' prints as "M".
                                    strGeschlecht = "M"
                                    If Erwerber(iX1).byGeschlecht = 0 Then strGeschlecht = "W"

                                    ' Three identical records in a row form two neighbouring
                                    ' pairs. The middle record is then written twice and anzahl
                                    ' rises by 2.
                                    If Nachname1 = Nachname2 Then
                                        streamWriter1.WriteLine(Format(iX1, "DS 0000  ") & Format(Erwerber(iX1).intID_DOSB, "ID-DOSB 00000000  ") &
                                                Erwerber(iX1).Nachname & ", " & Erwerber(iX1).Vorname & "  " & Erwerber(iX1).dtGeburt & "  " &
                                                strGeschlecht & "  " & Erwerber(iX1).Sparte)

                                        strGeschlecht = "M"
                                        If Erwerber(iX2).byGeschlecht = 0 Then strGeschlecht = "W"

                                        streamWriter1.WriteLine(Format(iX2, "DS 0000  ") & Format(Erwerber(iX2).intID_DOSB, "ID-DOSB 00000000  ") &
                                                Erwerber(iX2).Nachname & ", " & Erwerber(iX2).Vorname & "  " & Erwerber(iX2).dtGeburt & "  " &
                                                strGeschlecht & "  " & Erwerber(iX2).Sparte)

                                        streamWriter1.WriteLine()
                                        anzahl += 1
                                    End If

                                Case 2 ' unterschiedliche Vornamen

                                    ' This key leaves out the first name but adds byGeschlecht.
                                    ' Rows that also match in first name fail the <> test on the
                                    ' next line, so pure duplicates already listed in pass 1 do
                                    ' not reappear here. Example: "Carsten" and "Karsten" with the
                                    ' same last name, birth date and sex are listed.
                                    Nachname1 = UCase(Erwerber(iX1).Nachname & Erwerber(iX1).dtGeburt & "  " & Erwerber(iX1).byGeschlecht)
                                    Nachname2 = UCase(Erwerber(iX2).Nachname & Erwerber(iX2).dtGeburt & "  " & Erwerber(iX2).byGeschlecht)

                                    If Nachname1 = Nachname2 And Erwerber(iX1).Vorname <> Erwerber(iX2).Vorname Then
                                        '  oberen Datensatz
                                        streamWriter1.WriteLine(Format(iX1, "DS 0000 ") & Erwerber(iX1).byGeschlecht & " " & Format(Erwerber(iX1).intID_DOSB, "ID-DOSB 00000000  ") &
                                               Erwerber(iX1).Nachname & ", " & Erwerber(iX1).Vorname & "  " & Erwerber(iX1).dtGeburt & "  " & Erwerber(iX1).Sparte)
                                        ' geprüfter Datensatz
                                        streamWriter1.WriteLine(Format(iX2, "DS 0000 ") & Erwerber(iX2).byGeschlecht & " " & Format(Erwerber(iX2).intID_DOSB, "ID-DOSB 00000000  ") &
                                               Erwerber(iX2).Nachname & ", " & Erwerber(iX2).Vorname & "  " & Erwerber(iX2).dtGeburt & "  " & Erwerber(iX2).Sparte)
                                        streamWriter1.WriteLine()
                                        anzahl += 1
                                    End If

                                Case 3 ' Familienvertreter
                                    'kein Vorgang

                            End Select
                        Next
                    End If
                End With

                ' The file is closed before it is possibly deleted below or opened in Notepad.
                .Close()

                Me.Cursor = Cursors.Default

                ' anzahl counts pairs, not records. With zero pairs the freshly written file,
                ' which holds only its header, is removed.
                If anzahl > 0 Then
                    If MessageBox.Show(anzahl & "  Übereinstimmungen mit " & vbLf & strPruef(iPEr) & vbLf &
                                   "wurden gefunden." & lf2 &
                                   "Liste anzeigen?", "Datenüberprüfung", MessageBoxButtons.YesNo,
                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                        Call ClassProgs.OpenDocument(strPfad_Protokoll, "C:\Windows\Notepad.exe")
                    End If
                Else
                    If System.IO.File.Exists(strPfad_Protokoll) Then System.IO.File.Delete(strPfad_Protokoll)
                End If
            End With
        Next
        ' Third stage: families whose members include nobody with flag_Familienvertreter set.
        strPfad_Protokoll = ProgVariablen.PfadDaten & "Protokoll fehlender Familienvertreter.txt"
        lbl_Info_Aktion.Text = "fehlende Familienvertreter für die Familienwertung werden gesucht"

        streamWriter1 = My.Computer.FileSystem.OpenTextFileWriter(strPfad_Protokoll, False, System.Text.Encoding.Default)
        streamWriter1.WriteLine("Fehlende Familienvertreter")
        streamWriter1.WriteLine()

        Application.DoEvents()

        nrFamVertreter = New List(Of Byte)
        anzahl = 0

        ' Slots whose last name contains "|" are treated as empty and set inactive. All other
        ' slots only have Schwimmnachweis_Art trimmed.
        For i = 0 To DSA.maxDimDaten
            If Erwerber(i).Nachname.Contains("|") Then
                Erwerber(i).byaktiv = 0
            Else
                Erwerber(i).Schwimmnachweis_Art = Trim(Erwerber(i).Schwimmnachweis_Art)
            End If
        Next
        ' A byFamilie of 0 means the record belongs to no family. A family with two flagged
        ' representatives appears twice in the list, which does not change the lookup below.
        For i = 0 To DSA.maxDimDaten ' alle Familienvertreter in Liste erfassen
            If Erwerber(i).Nachname <> "|" And Erwerber(i).byFamilie > 0 Then
                If Erwerber(i).flag_Familienvertreter Then
                    nrFamVertreter.Add(Erwerber(i).byFamilie)
                End If
            End If
        Next

        nrKinderOW_ohneFamVertreter = New List(Of Byte)
        ' Every member of a family without a representative adds that family's number, so a family
        ' of three adds it three times. The duplicates are removed afterwards.
        For i = 0 To DSA.maxDimDaten ' alle Kinder/Jugendliche in Liste erfassen
            If Erwerber(i).Nachname <> "|" And Erwerber(i).byFamilie > 0 Then
                flag_Familienvertreter_gefunden = False
                ' The scan does not stop at the first hit, so the cost grows with members times
                ' representatives.
                For Each nrFV In nrFamVertreter ' Liste durchgehen nach Familienvertreter Familien-Nr.
                    If Erwerber(i).byFamilie = nrFV Then
                        flag_Familienvertreter_gefunden = True
                    End If
                Next
                If flag_Familienvertreter_gefunden = False Then
                    nrKinderOW_ohneFamVertreter.Add(Erwerber(i).byFamilie)
                End If
            End If
        Next
        ' alle Einträge in Liste entfernen ausser die letzte, sortieren, ausgeben. 
        nrKinderOW_ohneFamVertreter = ClassProgs.DeleteDoublicates(nrKinderOW_ohneFamVertreter)
        ' List(Of Byte).Sort orders the family numbers ascending. Example: {5, 2} becomes {2, 5},
        ' so the protocol lists families in number order.
        nrKinderOW_ohneFamVertreter.Sort()

        ' For each family, only the first member found in array order is written, as "number -
        ' last name". anzahl therefore counts families, not members.
        For Each nrKind In nrKinderOW_ohneFamVertreter
            anzahl += 1
            For k = 0 To DSA.maxDimDaten
                If Erwerber(k).Nachname <> "|" And Erwerber(k).byFamilie > 0 Then
                    If Erwerber(k).byFamilie = nrKind Then
                        streamWriter1.WriteLine(nrKind & " - " & Erwerber(k).Nachname)
                        Exit For
                    End If
                End If
            Next
        Next

        streamWriter1.Close()

        If anzahl > 0 Then
            If MessageBox.Show("Bei " & anzahl & "  Familien fehlt der Familienvertreter" & lf2 &
                           "Liste anzeigen?", "Datenüberprüfung", MessageBoxButtons.YesNo,
          MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                Call ClassProgs.OpenDocument(strPfad_Protokoll, "C:\Windows\Notepad.exe")
            End If
        Else
            If System.IO.File.Exists(strPfad_Protokoll) Then System.IO.File.Delete(strPfad_Protokoll)
        End If

        lbl_Info_Aktion.Text = "weitere Prüfungen"

        Application.DoEvents()

        strPfad_Protokoll = ProgVariablen.PfadDaten & "Protokoll weitere Prüfungen.txt"
        lbl_Info_Aktion.Text = "weitere Prüfungen"

        ' If the fourth protocol cannot be opened, the method stops here. None of the corrections
        ' below are applied and nothing is saved, but the changes already made to byaktiv and
        ' Schwimmnachweis_Art stay in memory.
        Try
            streamWriter1 = My.Computer.FileSystem.OpenTextFileWriter(strPfad_Protokoll, False, System.Text.Encoding.Default)
        Catch ex
            MessageBox.Show(ex.Message, strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ProgBar1.Visible = False
            lbl_Info_Aktion.Visible = False
            Exit Sub
        End Try
        ' The Finally block closes the writer even if a check throws. The exception still leaves
        ' the method, which then skips the save and the navigation at the end.
        Try
        streamWriter1.WriteLine("weitere Prüfungen")
        streamWriter1.WriteLine()

        Application.DoEvents()

        Dim intIndexNrAlt As Integer
        anzahl = 0
        ProgBar1.Maximum = DSA.maxDimDaten
        For i = 0 To DSA.maxDimDaten
            ProgBar1.Value = i
            Application.DoEvents()

            ' Slots whose last name contains "|" are skipped entirely. An empty last name still
            ' gets through and is turned into "|" further down.
            If Not Erwerber(i).Nachname.Contains("|") Then

                IndexNr1 = 0
                IndexNr2 = 0
                IndexNr3 = 0
                IndexNr4 = 0

                IndexNr1 = Sportwerte(i).intDisziplinNr1
                IndexNr2 = Sportwerte(i).intDisziplinNr2
                IndexNr3 = Sportwerte(i).intDisziplinNr3
                IndexNr4 = Sportwerte(i).intDisziplinNr4

                ' Abnahmedatum prüfen
                ' Ausdauer
                If Sportwerte(i).Disziplin1 <> "" Then
                    ' Abnahmedatum holds only day and month in the form "TT.MM.". Adding the
                    ' current year gives a full date string for IsDate. The placeholder "00.00."
                    ' fails here and also fails the next test, so such a discipline adds 2 to
                    ' anzahl.
                    If IsDate(Sportwerte(i).Abnahmedatum1 & DSA.akt_Jahr) = False Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "Ausdauer stimmt dasn Abnahmedatum nicht")
                        streamWriter1.WriteLine()

                    End If
                    'wenn Abnahmedatum TT.MM. ohne das Jahr

                    If Sportwerte(i).Abnahmedatum1 = "00.00." Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin1 & "  fehlt das Abnahmedatum")
                        streamWriter1.WriteLine()
                    End If

                    ' The old number is kept because the lookup below may change
                    ' Sportwerte(i).intDisziplinNr1. The number is read again afterwards, and a
                    ' correction is logged as old → new.
                    intIndexNrAlt = Sportwerte(i).intDisziplinNr1

                    ClassDSA.IndexNr_suchen_für_Disziplin(Sportwerte(i).Disziplin1, Sportwerte(i).intDisziplinNr1, 1, i)

                    ' A correction is logged only when the programming function is on and the
                    ' global flag_Meldung_ausgeben is set. That flag is cleared at the end of each
                    ' record and before the Schnelligkeit and Koordination lookups.
                    If flag_Programmierfunktion_eingeschaltet And flag_Meldung_ausgeben Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin1 & "  Index berichtigt von " & intIndexNrAlt & " auf " & Sportwerte(i).intDisziplinNr1)
                        streamWriter1.WriteLine()
                    End If

                    IndexNr1 = Sportwerte(i).intDisziplinNr1  'Gruppe Ausdauer

                    ' Valid Ausdauer numbers are 100 to 199 or 1000 to 1999. Kraft, Schnelligkeit
                    ' and Koordination use the 200, 300 and 400 blocks in the same pattern.
                    ' Example: 215 in the Ausdauer slot is reported as the wrong discipline.
                    If Not ((IndexNr1 >= 100 And IndexNr1 <= 199) Or (IndexNr1 >= 1000 And IndexNr1 <= 1999)) Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "ist für Gruppe " & sus & "Ausdauer" & sus & " eine falsche Disziplin")
                        streamWriter1.WriteLine()
                    End If

                End If

                ' Kraft
                If Sportwerte(i).Disziplin2 <> "" Then
                    ' Same date checks as for Ausdauer, applied to the Kraft slot.
                    If IsDate(Sportwerte(i).Abnahmedatum2 & DSA.akt_Jahr) = False Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "Kraft stimmt dasn Abnahmedatum nicht")
                        streamWriter1.WriteLine()

                    End If
                    'wenn Abnahmedatum TT.MM. ohne das Jahr

                    If Sportwerte(i).Abnahmedatum2 = "00.00." Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin2 & "  fehlt das Abnahmedatum")
                        streamWriter1.WriteLine()
                    End If

                    intIndexNrAlt = Sportwerte(i).intDisziplinNr2
                    ClassDSA.IndexNr_suchen_für_Disziplin(Sportwerte(i).Disziplin2, Sportwerte(i).intDisziplinNr2, 2, i)

                    If flag_Programmierfunktion_eingeschaltet And flag_Meldung_ausgeben Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin2 & "  Index berichtigt von " & intIndexNrAlt & " auf " & Sportwerte(i).intDisziplinNr2)
                        streamWriter1.WriteLine()
                    End If
                    IndexNr2 = Sportwerte(i).intDisziplinNr2
                    ' Kraft accepts 200 to 299 or 2000 to 2999.
                    If Not ((IndexNr2 >= 200 And IndexNr2 <= 299) Or (IndexNr2 >= 2000 And IndexNr2 <= 2999)) Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "ist für Gruppe " & sus & "Kraft" & sus & " eine falsche Disziplin")
                        streamWriter1.WriteLine()
                    End If
                End If

                ' Schnelligkeit
                If Sportwerte(i).Disziplin3 <> "" Then
                    ' Same date checks, applied to the Schnelligkeit slot.
                    If IsDate(Sportwerte(i).Abnahmedatum3 & DSA.akt_Jahr) = False Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "Schnelligkeit stimmt dasn Abnahmedatum nicht")
                        streamWriter1.WriteLine()

                    End If
                    'wenn Abnahmedatum TT.MM. ohne das Jahr

                    If Sportwerte(i).Abnahmedatum3 = "00.00." Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin3 & "  fehlt das Abnahmedatum")
                        streamWriter1.WriteLine()
                    End If

                    ' The flag is cleared so that only a message raised by this lookup is logged.
                    flag_Meldung_ausgeben = False

                    intIndexNrAlt = Sportwerte(i).intDisziplinNr3
                    ClassDSA.IndexNr_suchen_für_Disziplin(Sportwerte(i).Disziplin3, Sportwerte(i).intDisziplinNr3, 3, i)
                    If flag_Programmierfunktion_eingeschaltet And flag_Meldung_ausgeben Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin3 & "  Index berichtigt von " & intIndexNrAlt & " auf " & Sportwerte(i).intDisziplinNr3)
                        streamWriter1.WriteLine()

                    End If

                    IndexNr3 = Sportwerte(i).intDisziplinNr3
                    ' Schnelligkeit accepts 300 to 399 or 3000 to 3999.
                    If Not ((IndexNr3 >= 300 And IndexNr3 <= 399) Or (IndexNr3 >= 3000 And IndexNr3 <= 3999)) Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "ist für Gruppe " & sus & "Schnelligkeit" & sus & " eine falsche Disziplin")
                        streamWriter1.WriteLine()
                    End If

                End If

                '  Koordination
                If Sportwerte(i).Disziplin4 <> "" Then
                    ' Same date checks, applied to the Koordination slot.
                    If IsDate(Sportwerte(i).Abnahmedatum4 & DSA.akt_Jahr) = False Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                            "Koordination stimmt dasn Abnahmedatum nicht")
                        streamWriter1.WriteLine()

                    End If

                    If Sportwerte(i).Abnahmedatum4 = "00.00." Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin4 & "  fehlt das Abnahmedatum")
                        streamWriter1.WriteLine()
                    End If

                    flag_Meldung_ausgeben = False
                    intIndexNrAlt = Sportwerte(i).intDisziplinNr4
                    ClassDSA.IndexNr_suchen_für_Disziplin(Sportwerte(i).Disziplin4, Sportwerte(i).intDisziplinNr4, 4, i)
                    If flag_Programmierfunktion_eingeschaltet And flag_Meldung_ausgeben Then
                        anzahl += 1
                        streamWriter1.WriteLine("DS Nr. " & i & " " & Sportwerte(i).Disziplin4 & "  Index berichtigt von " & intIndexNrAlt & " auf " & Sportwerte(i).intDisziplinNr4)

                    End If

                    IndexNr4 = Sportwerte(i).intDisziplinNr4
                    ' Koordination accepts 400 to 499 or 4000 to 4999.
                    If Not ((IndexNr4 >= 400 And IndexNr4 <= 499) Or (IndexNr4 >= 4000 And IndexNr4 <= 4999)) Then
                        anzahl += 1
                        streamWriter1.WriteLine("bei DS " & i & "  " & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname & vbLf &
                          "ist für Gruppe " & sus & "Koordination" & sus & " eine falsche Disziplin")
                        streamWriter1.WriteLine()
                    End If

                End If


                flag_Meldung_ausgeben = False
                ' In BJS mode the global DS is set to the current active record.
                ' flag_von_Startlisteneingabe stays True until this record's BJS block is done,
                ' and is then cleared for every record.
                If DSA.flag_BJS_Modus Then
                    flag_von_Startlisteneingabe = True
                    If Erwerber(i).byaktiv = 1 Then
                        DS = i
                        With Erwerber(DS)
                            If .byaktiv = 1 Then
                                ak_Dummy = .intAlter
                                ' The age is used as an index into the condition tables, so an age
                                ' below 1 (for example 0) is raised to 1.
                                If ak_Dummy < 1 Then ak_Dummy = 1
                                ' The first discipline with a numeric bronze condition above 0
                                ' ends the loop, whether or not points are corrected. When
                                ' int_BJS_PkteSilber differs from that condition, it receives the
                                ' bronze value and int_BJS_PkteGold receives the silver value.
                                For ii = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                                    If Val(strBedingungBronze(Erwerber(DS).byGeschlecht, ii, ak_Dummy)) > 0 Then

                                        strBronze = Trim(strBedingungBronze(Erwerber(DS).byGeschlecht, ii, ak_Dummy))
                                        strSilber = Trim(strBedingungSilber(Erwerber(DS).byGeschlecht, ii, ak_Dummy))
                                        If Val(strBronze) > 0 Then
                                            If int_BJS_PkteSilber(DS) <> CInt(strBronze) Then
                                                anzahl += 1
                                                int_BJS_PkteSilber(DS) = CInt(strBronze)
                                                streamWriter1.WriteLine("BJS Modus Pkunkte für Sieger/Ehrenurkunde berichtigt")
                                                streamWriter1.WriteLine("DS Nr. " & i & " " & .Sparte & "  " & .Nachname & ", " & .Vorname)
                                                int_BJS_PkteGold(DS) = CInt(strSilber)
                                                Exit For
                                            End If
                                        End If
                                        Exit For
                                    End If
                                Next

                                ' Total points and certificate are taken before GridBJS_füllen and
                                ' compared after it, so only real changes are logged.
                                Dim intGesamptPunkteAlt As Integer = int_BJS_GesamtPunkte(DS)
                                Dim byUrkundeAlt As Byte = Erwerber(DS).byBJS_Urkunde

                                Call GridBJS_füllen()

                                If intGesamptPunkteAlt <> int_BJS_GesamtPunkte(DS) Then
                                    anzahl += 1
                                    streamWriter1.WriteLine("BJS Modus Gesamtpunkte berichtigt    alt: " & intGesamptPunkteAlt & "   neu:  " & int_BJS_GesamtPunkte(DS))
                                    streamWriter1.WriteLine("DS Nr. " & i & " " & .Sparte & "  " & .Nachname & ", " & .Vorname)

                                End If
                                If byUrkundeAlt <> Erwerber(DS).byBJS_Urkunde Then
                                    anzahl += 1
                                    ' strBJS_Bez_Urkunde turns the certificate byte into its
                                    ' display name for both the old and the new value.
                                    streamWriter1.WriteLine("BJS Modus Urkunde berichtigt    alt: " & strBJS_Bez_Urkunde(CInt(byUrkundeAlt)) & "   neu:  " & strBJS_Bez_Urkunde(CInt(Erwerber(DS).byBJS_Urkunde)))
                                    streamWriter1.WriteLine("DS Nr. " & i & " " & .Sparte & "  " & .Nachname & ", " & .Vorname)

                                End If
                            End If

                        End With
                    End If
                End If
                flag_von_Startlisteneingabe = False

                With Erwerber(i)
                    ' A purely numeric entry in letzteUrkunde is cleared.
                    If IsNumeric(Erwerber(i).letzteUrkunde) Then
                        Erwerber(i).letzteUrkunde = ""
                    End If
                    ' Empty and "0" IDs are skipped. Each record is compared with every other
                    ' slot, so a shared ID is found once from each side: one duplicate pair adds 2
                    ' to anzahl and writes two blocks.
                    If Not (.strID_DOSB = "" Or .strID_DOSB = "0") Then
                        For k = 0 To DSA.maxDimDaten
                            If Not i = k Then
                                If .strID_DOSB = Erwerber(k).strID_DOSB Then
                                    anzahl += 1
                                    streamWriter1.WriteLine(" ID DOSB Nr gleich ")
                                    streamWriter1.WriteLine(.strID_DOSB & "   DS " & i & " " & .Nachname & ", " & .Vorname)
                                    streamWriter1.WriteLine(Erwerber(k).strID_DOSB & "   DS " & k & " " & Erwerber(k).Nachname & ", " & Erwerber(k).Vorname)
                                    streamWriter1.WriteLine("")
                                End If
                            End If
                        Next
                    End If

                    ' An empty last name turns the slot into an empty "|" slot, and the remaining
                    ' checks are skipped for it.
                    If .Nachname = "" Or .Nachname = Nothing Then .Nachname = "|"
                    ' An occupied record with intAlter 0 gets default values from ClassDSA before
                    ' the remaining checks run.
                    If (Erwerber(i).Nachname <> "|") And .intAlter = 0 Then Call ClassDSA.Erwerber_Default_setzen(i)

                    If Erwerber(i).Nachname <> "|" Then

                        If .Nachname.Contains(",") Then .Nachname = .Nachname.Replace(",", "")

                        ' Vereins-Nummer nicht prüfen, da bei allen Verein=Aktive dieses Feld nicht gefüllt ist.
                        .BehinderungsKlasse = strBehindertenklasse(.byBehindert)
                        .Nachname = Trim(.Nachname)
                        .Vorname = Trim(.Vorname)
                        .Sparte = Trim(.Sparte)
                        .Gruppe1 = Trim(.Gruppe1)
                        .Gruppe2 = Trim(.Gruppe2)
                        .Ort = Trim(.Ort)

                        ' A title shorter than two characters, for example "D", is cleared.
                        If Len(.Titel) < 2 Then .Titel = "" 'fehlerhafter Eintrag wird gelöscht

                        'Schwimmnachweis löschen
                        If DSA.akt_Jahr - .dtGeburt.Year = 18 And .dtSchwimmnachweis_am.Year <> 1 Then
                            ' Year 1 is the empty Date value. In the year the year difference
                            ' reaches 18, a swimming proof dated before the current year is
                            ' removed. A proof dated in the current year is kept.
                            If DSA.akt_Jahr - .dtGeburt.Year = 18 And .dtSchwimmnachweis_am.Year < DSA.akt_Jahr Then
                                .bySchwimmnachweisOK = 0
                                .intSchwimmnachweis_bis = 0
                                .Schwimmnachweis_Art = ""
                                ' This literal is the empty Date, the same value the Year <> 1
                                ' test treats as "no date".
                                .dtSchwimmnachweis_am = #12:00:00 AM#
                                anzahl += 1
                                streamWriter1.WriteLine("    DS " & i & " " & .Nachname & ", " & .Vorname & " Schwimmnachweis aufgehoben")
                            End If
                        End If

                        ' A record marked not OK but valid until at least the current year is
                        ' restored. Its type becomes "DSA " plus intLetzteUrkundeJahr and its date
                        ' becomes 1 January of that year, converted from the string. A proof
                        ' cleared in the step above has its end year set to 0 and is not restored.
                        If .bySchwimmnachweisOK = 0 And .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                            .bySchwimmnachweisOK = 1
                            .Schwimmnachweis_Art = "DSA " & (.intLetzteUrkundeJahr)
                            .dtSchwimmnachweis_am = "01.01." & .intLetzteUrkundeJahr

                            anzahl += 1
                            streamWriter1.WriteLine("    DS " & i & " " & .Nachname & ", " & .Vorname & " Schwimmnachweis wiederhergestellt")
                        End If
                        ' bei "Schwimmnachweis_Art =  'DSA " ist Datum leer. Setzen
                        If .bySchwimmnachweisOK = 1 And .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                            ' A valid proof with an empty date gets the same type and 1 January
                            ' date as a restored one.
                            If .dtSchwimmnachweis_am = #12:00:00 AM# Then
                                .Schwimmnachweis_Art = "DSA " & (.intLetzteUrkundeJahr)
                                .dtSchwimmnachweis_am = "01.01." & .intLetzteUrkundeJahr
                            End If
                        End If
                        iAlter = .intAlter ' zum Vergleichen vor berichtigung
                        ' The birth year is taken from characters 6 to 9 of the date's string
                        ' form, which assumes a "dd.MM.yyyy" layout. The age is the plain year
                        ' difference, with no regard to whether the birthday has passed.
                        .intAlter = DSA.akt_Jahr - CInt(.dtGeburt.ToString.Substring(6, 4))

                        ' Age class number and label are recalculated from the new age and sex.
                        .byAK = ClassDSA.ByAK_feststellen(.intAlter)
                        .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                        ' Age corrections are counted in anzahl_Alter, not anzahl, and reported
                        ' separately in the final message.
                        If iAlter <> .intAlter Then
                            anzahl_Alter += 1
                            streamWriter1.WriteLine("    DS " & i & " Alter falsch:  " & iAlter & "  richtig: " & .intAlter & "   " & .Nachname & ", " & .Vorname)
                        End If
                        ' Ages outside 6 to 100 are reported on top of any mismatch, so one record
                        ' can add 2 to anzahl_Alter.
                        If Erwerber(i).intAlter < 6 Or Erwerber(i).intAlter > 100 Then
                            anzahl_Alter += 1
                            streamWriter1.WriteLine("    DS " & i & " Alter prüfen:  " & .intAlter & "  bei " & .Nachname & ", " & .Vorname)
                            streamWriter1.WriteLine("eventuell falsches Geburtsdatum " & .dtGeburt)
                        End If

                        ' Adult badges cannot exceed the years since age 18. Example: age 20 with
                        ' byDSAsErw 3 gives 20 - 18 - 3 = -1, which is reported. The difference is
                        ' taken before the age-18 reset below.
                        dsa_ak_s = Erwerber(i).intAlter - 18 - Erwerber(i).byDSAsErw

                        If .intAlter = 18 Then .byDSAsErw = 0
                        If .intAlter > 17 And dsa_ak_s < 0 Then
                            streamWriter1.WriteLine("DS " & i & " Anzahl DSAs (" & .byDSAsErw & ") eventuell falsch  " & .Nachname & ", " & .Vorname & "  Alter: " & .intAlter)
                            anzahl += 1
                        End If
                        ' Youth badges are counted from age 5. Example: age 10 with byDSAsJug 6
                        ' gives 10 - 5 - 6 = -1, which is reported.
                        dsa_ak_s = .intAlter - 5 - .byDSAsJug
                        If .intAlter < 18 And dsa_ak_s < 0 Then
                            streamWriter1.WriteLine("DS " & i & " Anzahl DSAs (" & .byDSAsJug & ") eventuell falsch  " & .Nachname & ", " & .Vorname & "  Alter: " & .intAlter)
                            anzahl += 1
                        End If

                        If .byFamilie > 0 Then
                            ' A missing generation defaults to 2. Below
                            ' DSA.Fam_Alter_Generation_Kind it becomes 1, and above 60 it becomes
                            ' 3.
                            If .byFamilie > 0 And .byGeneration = 0 Then
                                .byGeneration = 2
                                If .intAlter < DSA.Fam_Alter_Generation_Kind Then .byGeneration = 1
                                If .intAlter > 60 Then .byGeneration = 3
                                streamWriter1.WriteLine("Bei Familie Nr. " & Erwerber(i).byFamilie & " wurde die Generationenzugehörigkeit gesetzt.  Bitte prüfen")
                                anzahl += 1
                            End If

                            ' The family certificate is read before and after
                            ' Urkunde_Familie_prüfen, so that only a change is logged.
                            Dim Fam_Urkunde_alt = Familie_Urkunde(CInt(.byFamilie))

                            Call Urkunde_Familie_prüfen(Erwerber(i).byFamilie, i)

                            If Fam_Urkunde_alt <> Familie_Urkunde(CInt(.byFamilie)) Then

                                streamWriter1.WriteLine("Bei Familie Nr. " & Erwerber(i).byFamilie & " wurde die Urkunde neu gesetzt.")
                                anzahl += 1
                            End If
                        End If
                        ' Contains is case-sensitive. "ohne Zuordnung" becomes "Ohne Zuordnung",
                        ' while the correctly written "Ohne Zuordnung" does not match and stays
                        ' unchanged.
                        If .Sparte = "" Or .Sparte.Contains("ohne") Then .Sparte = "Ohne Zuordnung"
                        If .Gruppe1 = "" Or .Gruppe1.Contains("ohne") Then .Gruppe1 = "Ohne Gruppe"
                        If .Gruppe2 = "" Or .Gruppe2.Contains("ohne") Then .Gruppe2 = "Ohne Gruppe"

                        ' A lone "-" in Bemerkung is cleared.
                        If .Bemerkung = "-" Then Erwerber(i).Bemerkung = ""

                        With Sportwerte(i)
                            ' A sum of the four level bytes above 0 means at least one discipline
                            ' has a level. Only then is the certificate checked again, with
                            ' flag_Neueingabe set during that call.
                            z = .byStufe1 + .byStufe2 + .byStufe3 + .byStufe4

                            If z <> 0 Then 'zusätzlich prüfen, wenn Sportler noch bestellt werden soll
                                flag_Neueingabe = True
                                Call Urkunde_prüfen(i)
                                flag_Neueingabe = False
                            End If

                            ' Examiner entries are stored in upper case.
                            .Prüfer1 = UCase(.Prüfer1)
                            .Prüfer2 = UCase(.Prüfer2)
                            .Prüfer3 = UCase(.Prüfer3)
                            .Prüfer4 = UCase(.Prüfer4)
                        End With

                    End If
                End With
            End If
        Next

        ' Outside the Plus version the section table strSparten is rebuilt from the distinct
        ' trimmed Sparte values of all occupied slots, then written to disk and read back in.
        If Not flag_PlusVersion Then
            ' Überschreibt die Sparten. In der Plus-Version ist eine eigene Sparten eingebaut
            fehler1 = New List(Of String)
            For i = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    If .Nachname <> "|" Then
                        If .Sparte = "ohne Zuordnung" Then .Sparte = "Ohne Zuordnung"
                        fehler1.Add(Trim(.Sparte))

                    End If
                End With
            Next
            fehler1 = ClassProgs.DeleteDoublicates(fehler1)
            Dim cSparte As Byte = 0
            For Each x In fehler1
                strSparten(cSparte) = x
                cSparte += 1
            Next
            ' maxSparten is the highest filled index. Example: three distinct sections give
            ' cSparte 3 and maxSparten 2.
            DSA.maxSparten = cSparte - 1
            ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
            ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
            'einlesen bei fehleintrag "ohne Zuordnung" statt "Ohne Zuordnung", "ohne Gruppe" statt "Ohne Gruppe" 
            ' die Gruppen lassen sich über die Listen editieren
        End If

        ' In DSA mode every slot is checked again. DS is set to each index because
        ' Wertedatei_zum_DS_setzen and Urkunde_prüfen are handed or read this global.
        If DSA.flag_DSA_Modus Then
            lbl_Info_Aktion.Text = "Leistungsstufen prüfen .........."
            Application.DoEvents()
            For c = 0 To DSA.maxDimDaten
                DS = c
                ProgBar1.Value = DS
                Application.DoEvents()
                Dim flag_Stufe_berichtigt As Boolean = False
                Dim Stufe As Byte
                With Sportwerte(DS)
                    ClassDSA.Wertedatei_zum_DS_setzen(DS)

                    If .Disziplin1 <> "" Then
                        ' Commas in the date become dots, and dots in the result become decimal
                        ' commas. Example: "12.5" becomes "12,5", so the level check reads the
                        ' value with a decimal comma.
                        If Sportwerte(DS).Abnahmedatum1.Contains(",") Then .Abnahmedatum1 = .Abnahmedatum1.Replace(",", ".")

                        If Sportwerte(DS).Wert1.Contains(".") Then .Wert1 = .Wert1.Replace(".", ",")

                        ' A five-character day-month value such as "12.05" gets its closing dot,
                        ' matching the "TT.MM." form checked earlier.
                        If Len(.Abnahmedatum1) = 5 Then .Abnahmedatum1 &= "." ' wenn Jahr fehlt, wird automatisch angefügt
                        ' Numbers 150 to 198 skip the evaluation. Setting level 3 here is neither
                        ' logged nor counted in flag_Stufe_berichtigt.
                        If Sportwerte(DS).intDisziplinNr1 >= 150 And Sportwerte(DS).intDisziplinNr1 < 199 Then 'Mit Gewicht
                            .byStufe1 = 3 ' mit Gewicht immer GoldStufe
                        Else
                            ' Daten_Disziplin_setzen fills the shared globals, including
                            ' strBronze. When strBronze comes back as "x", the stored level is
                            ' left unchanged.
                            ClassDSA.Daten_Disziplin_setzen(.Disziplin1)
                            If strBronze <> "x" Then
                                Stufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(.Wert1)
                                ' A level that differs from the recalculated one is logged with
                                ' its strUrkAbk abbreviations before it is overwritten.
                                If .byStufe1 <> Stufe Then
                                    streamWriter1.WriteLine("Bei DS:" & DS & "  Disziplin: " & .Disziplin1 & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname)
                                    streamWriter1.WriteLine("Leistungstufe geändert  alte Stufe: " & strUrkAbk(.byStufe1) & "   neue Stufe: " & strUrkAbk(Stufe))
                                    streamWriter1.WriteLine()
                                    .byStufe1 = Stufe
                                    flag_Stufe_berichtigt = True
                                End If

                            End If
                        End If
                    End If

                    If .Disziplin2 <> "" Then
                        If Sportwerte(DS).Abnahmedatum2.Contains(",") Then .Abnahmedatum2 = .Abnahmedatum2.Replace(",", ".")

                        If Sportwerte(DS).Wert2.Contains(".") Then .Wert2 = .Wert2.Replace(".", ",")

                        If Len(.Abnahmedatum2) = 5 Then .Abnahmedatum2 &= "." ' wenn Jahr fehlt, wird automatisch angefügt
                        ' Kraft uses the fixed-level range 250 to 298. Schnelligkeit and
                        ' Koordination use 350 to 398 and 450 to 498.
                        If Sportwerte(DS).intDisziplinNr2 >= 250 And Sportwerte(DS).intDisziplinNr2 < 299 Then
                            .byStufe2 = 3 ' mit Gewicht immer GoldStufe
                        Else
                            Call ClassDSA.Daten_Disziplin_setzen(.Disziplin2)
                            If strBronze <> "x" Then
                                Stufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(.Wert2)
                                If .byStufe2 <> Stufe Then
                                    streamWriter1.WriteLine("Bei DS:" & DS & "  Disziplin: " & .Disziplin2 & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname)
                                    streamWriter1.WriteLine("Leistungstufe geändert  alte Stufe: " & strUrkAbk(.byStufe2) & "   neue Stufe: " & strUrkAbk(Stufe))
                                    streamWriter1.WriteLine()
                                    .byStufe2 = Stufe
                                    flag_Stufe_berichtigt = True
                                End If

                            End If
                        End If
                    End If

                    If .Disziplin3 <> "" Then
                        If Sportwerte(DS).Abnahmedatum3.Contains(",") Then .Abnahmedatum3 = .Abnahmedatum3.Replace(",", ".")

                        If Sportwerte(DS).Wert3.Contains(".") Then .Wert3 = .Wert3.Replace(".", ",")

                        If Len(.Abnahmedatum3) = 5 Then .Abnahmedatum3 &= "." ' wenn Jahr fehlt, wird automatisch angefügt
                        If Sportwerte(DS).intDisziplinNr3 >= 350 And Sportwerte(DS).intDisziplinNr3 < 399 Then
                            .byStufe3 = 3 ' mit Gewicht immer GoldStufe
                        Else
                            Call ClassDSA.Daten_Disziplin_setzen(.Disziplin3)
                            If strBronze <> "x" Then
                                Stufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(.Wert3)
                                If .byStufe3 <> Stufe Then
                                    streamWriter1.WriteLine("Bei DS:" & DS & "  Disziplin: " & .Disziplin3 & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname)
                                    streamWriter1.WriteLine("Leistungstufe geändert  alte Stufe: " & strUrkAbk(.byStufe3) & "   neue Stufe: " & strUrkAbk(Stufe))
                                    streamWriter1.WriteLine()
                                    .byStufe3 = Stufe
                                    flag_Stufe_berichtigt = True
                                End If

                            End If
                        End If
                    End If

                    If .Disziplin4 <> "" Then
                        If Sportwerte(DS).Abnahmedatum4.Contains(",") Then .Abnahmedatum4 = .Abnahmedatum4.Replace(",", ".")

                        If Sportwerte(DS).Wert4.Contains(".") Then .Wert4 = .Wert4.Replace(".", ",")

                        If Len(.Abnahmedatum4) = 5 Then .Abnahmedatum4 &= "." ' wenn Jahr fehlt, wird automatisch angefügt
                        If Sportwerte(DS).intDisziplinNr4 >= 450 And Sportwerte(DS).intDisziplinNr4 < 499 Then
                            .byStufe4 = 3 ' mit Gewicht immer GoldStufe
                        Else
                            Call ClassDSA.Daten_Disziplin_setzen(.Disziplin4)
                            If strBronze <> "x" Then
                                Stufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(.Wert4)
                                If .byStufe4 <> Stufe Then
                                    streamWriter1.WriteLine("Bei DS:" & DS & "  Disziplin: " & .Disziplin4 & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname)
                                    streamWriter1.WriteLine("Leistungstufe geändert  alte Stufe: " & strUrkAbk(.byStufe4) & "   neue Stufe: " & strUrkAbk(Stufe))
                                    streamWriter1.WriteLine()
                                    .byStufe4 = Stufe
                                    flag_Stufe_berichtigt = True
                                End If

                            End If
                        End If
                    End If

                    ' A record counts once, however many of its four levels changed, and its
                    ' certificate is then checked again.
                    If flag_Stufe_berichtigt Then
                        anzahl += 1
                        Call Urkunde_prüfen(DS)
                    End If
                End With

            Next

        End If
        Finally
            ' This also runs when an earlier step throws, so the protocol file is always released.
            streamWriter1.Close()
        End Try

        ' The heading is always built, but the message is shown only when anzahl_Alter or
        ' anzahl is above zero.
        strMeldung = "Bei weiteren Prüfungen wurden Unregelmäßigkeiten festgestellt." & lf2
        ' Age findings and other findings are added as separate lines, each only when its counter
        ' is above zero.
        If anzahl_Alter > 0 Then strMeldung &= lf2 & anzahl_Alter & " AK, Alter falsch. Bitte prüfen" & lf2
        If anzahl > 0 Then strMeldung &= lf2 & anzahl & " weitere Unstimmigkeiten oder Berichtigungen. Bitte prüfen."
        If anzahl > 0 Or anzahl_Alter > 0 Then
            If MessageBox.Show(strMeldung & lf2 & "Liste anzeigen?", "Datenüberprüfung",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                Call ClassProgs.OpenDocument(strPfad_Protokoll, "C:\Windows\Notepad.exe")

            End If
        Else
            ' With no findings at all, the protocol from this stage is removed.
            If System.IO.File.Exists(strPfad_Protokoll) Then System.IO.File.Delete(strPfad_Protokoll)
        End If

        ' Saving and then reading back both arrays makes the in-memory data match what was written
        ' to the year folder.
        ClassDSA.DSAEinstellungen_speichern()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)

        ProgBar1.Visible = False
        lbl_Info_Aktion.Visible = False
        ' The caller's record number is restored after all the loops that reassigned DS.
        DS = dsprot

        ' Started from the certificate ordering, the form returns to the status screen and
        ' unchecks the ordering option. Otherwise only a notice is shown.
        If flag_Datenüberprüfung_vor_UrkDatei_erstellen Then
            MsgBox("Datenüberprüfung beendet" & lf2 &
                    "Das Programm schaltet zurück zur Urkundenbestellung." & lf2 &
                    "Protokolle unter " & sus & "Daten wiederherstellen > Protokolle suchen" & sus, MsgBoxStyle.Information, strPI)
            btn_zurück.PerformClick()
            frm_Hauptmenü.btn_Status.PerformClick()
            Application.DoEvents()
            frm_Status.rdb_Urkunden_bestellen.Checked = False
            Application.DoEvents()
        Else
            MsgBox("Datenüberprüfung beendet" & lf2 &
             "Das Programm schaltet aus technischen Gründen in das Hauptmenü." & lf2 &
             "Protokolle unter " & sus & "Daten wiederherstellen > Protokolle suchen" & sus, MsgBoxStyle.Information, strPI)
        End If
        ' The back button is clicked in both branches. In the ordering branch this is its second
        ' click.
        btn_zurück.PerformClick()

    End Sub
End Class
