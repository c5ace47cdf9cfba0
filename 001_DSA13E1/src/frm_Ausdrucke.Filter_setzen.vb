Option Explicit On

Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

#Region "Filter"

    ''' <summary>
    ''' Rebuilds DaGr_Namen from Erwerber for the rows of DaGr_Anzeige, writes each row's count into
    ''' column 1 and the total into lbl_Anzahl. Example: with filter "alle" and two rows matching 4
    ''' and 7 participants, column 1 shows 4 and 7 and lbl_Anzahl shows 11.
    ''' </summary>
    Private Sub Filter_setzen()
        ' An empty overview grid leaves DaGr_Namen, the counts and lbl_Anzahl unchanged, because
        ' clearing happens only after this check. It also guarantees z >= 0 below, so the row loop
        ' runs at least once.
        If DaGr_Anzeige.RowCount = 0 Then Exit Sub

        ' The wait cursor goes back to Default only at the end of this method. Any early exit
        ' added after this point must restore it too, or the form keeps showing the wait cursor.
        Me.Cursor = Cursors.WaitCursor
        ' i walks the Erwerber records once for each overview row. zw counts only the names added
        ' for the current row and starts again at 0 for every row.
        Dim i As Integer, zw As Integer
        ' Anzahl_geladen grows by each row's zw whether or not the counts are written back into
        ' column 1, so it equals the number of names added to DaGr_Namen in this call.
        Dim Anzahl_geladen As Integer = 0 ' Summe aller ausgewählten
        ' flag_zuDruckende marks the current record as matching the row. It is cleared for every
        ' record before the test, so a match from the previous record never carries over.
        Dim flag_zuDruckende As Boolean
        ' flag_Spartenfilter_OK decides for each row whether the participant loop runs at all. It
        ' is cleared per row before the "alle" and selection tests.
        Dim flag_Spartenfilter_OK As Boolean
        ' str_aktSparte keeps the current row's key for the whole participant loop, so every
        ' record of that row is compared against the same value.
        Dim str_aktSparte As String = ""    ' Übergabe wird abgefragt
        ' str_gefilterte_Sparte is declared outside both loops and keeps the key of the most
        ' recent matching record across rows. It receives the matched key just before
        ' flag_zuDruckende becomes True, so the comparison with str_aktSparte in the branch for
        ' filters other than "alle" holds whenever that branch is reached.
        Dim str_gefilterte_Sparte As String = ""    ' Vergleich mit Übergabe wird aufgebaut

        ' DaGr_Namen is rebuilt from scratch on every call, so names from an earlier filter never
        ' remain.
        DaGr_Namen.Rows.Clear() ' Namen löschen

        ' Lets the wait cursor and the cleared name grid show before the long loop starts.
        System.Windows.Forms.Application.DoEvents()
        ' The last row index is read once before the loop, so the row range is fixed for the whole
        ' run. With 5 rows, z is 4 and rows 0 to 4 are visited.
        Dim z = DaGr_Anzeige.RowCount - 1
        ' Each row is handled on its own: its count is built from scratch, and its names are
        ' appended after those of earlier rows. DaGr_Namen is therefore filled in overview row
        ' order before Ordnung_setzen runs.
        For k = 0 To z ' min. einmal durchlaufen

            ' Without this reset column 1 would show running totals, and Anzahl_geladen would
            ' count earlier rows again.
            zw = 0

            ' Cleared per row so that a selected row cannot let the following unselected row
            ' through when the filter is not "alle".
            flag_Spartenfilter_OK = False   ' Sparten-Filter setzen
            ' Column 2 holds the key for row k and is compared as text with the chosen participant
            ' field.
            str_aktSparte = DaGr_Anzeige.Item(2, k).Value
            ' With "alle" every row is processed, selected or not. Example: three rows, none
            ' selected. With filter "alle" all three get real counts; with any other filter all
            ' three show 0.
            If strFilterSparten = "alle" Then flag_Spartenfilter_OK = True
            ' A row is processed when the Sparten filter is "alle" or when the user has selected
            ' it. An unselected row skips the participant loop, keeps zw = 0 and, with
            ' mehrfachauswahl = 0, shows 0 in column 1.
            If DaGr_Anzeige.Rows(k).Selected = True Then flag_Spartenfilter_OK = True

            ' A row that fails both tests adds no names and leaves zw at 0, which is still written
            ' into column 1 in single-selection mode.
            If flag_Spartenfilter_OK Then
                ' The variable has an initializer inside the block, so it is reset to "" each time
                ' a row enters the block. If byFilterModus_Gruppe is outside 0 to 3, no Case
                ' assigns it, and only rows whose key column holds "" can match.
                Dim str_DS_Sparte As String = ""   ' kann Sparte oder Gruppe 1,2 sein
                ' The bound is inclusive, so Erwerber must hold at least DSA.maxDimDaten + 1
                ' entries.
                For i = 0 To DSA.maxDimDaten
                    ' Cleared for every record. The qualifying test below is the only place that
                    ' sets it again.
                    flag_zuDruckende = False

                    ' byFilterModus_Gruppe picks which participant field is matched against column
                    ' 2 of DaGr_Anzeige: 0 Sparte, 1 Gruppe1, 2 Gruppe2, 3 intRiege as text.
                    ' Column 2 must hold the same form, e.g. "3" for intRiege 3.
                    Select Case byFilterModus_Gruppe
                        ' Sparte, Gruppe1 and Gruppe2 are compared as stored text, so a key with a
                        ' trailing space does not match the same key without it.
                        Case 0 ' == Sparten
                            str_DS_Sparte = Erwerber(i).Sparte
                        Case 1 ' == Gruppen
                            str_DS_Sparte = Erwerber(i).Gruppe1
                        Case 2 ' == Gruppen
                            str_DS_Sparte = Erwerber(i).Gruppe2
                        Case 3 ' == Gruppen
                            ' intRiege is turned into text before the comparison. Riege 12 matches
                            ' only a column 2 value of "12", not "012" or " 12".
                            str_DS_Sparte = Erwerber(i).intRiege.ToString
                    End Select
                    ' Only records with byGesperrt = 0, byaktiv = 1, a Nachname other than "|" and
                    ' a key equal to the row's key qualify. Everything below depends on
                    ' flag_zuDruckende being set here. VB And evaluates every operand, so all
                    ' fields are read even for rejected records.
                    If Erwerber(i).byGesperrt = 0 And Not Erwerber(i).Nachname = "|" And Erwerber(i).byaktiv = 1 And str_aktSparte = str_DS_Sparte Then
                        ' This is assigned only on a match. When a row matches no record, the key
                        ' of an earlier match stays in the variable.
                        str_gefilterte_Sparte = str_DS_Sparte
                        ' The flag is set only after all four conditions have passed, so the list
                        ' and certificate blocks below never run for a record that failed them.
                        flag_zuDruckende = True
                        ' byAKgewählt is indexed with zwAK in nearly every block below. Because VB
                        ' And evaluates every operand, the lookup runs even when that block's
                        ' radio button is unchecked. byAKgewählt must therefore cover every byAK
                        ' value that occurs, or the first lookup throws IndexOutOfRangeException.
                        If DSA.flag_DSA_Modus Or DSA.flag_MK_Modus Or DSA.flag_BJS_Modus Then
                            ' zwAK indexes byAKgewählt. It holds the age class byAK in every mode:
                            ' in BJS mode byAK is the age group, the index by which the BJS value
                            ' tables and the age-group boxes are filled, not the age itself.
                            ' zwAK is a field, so if none of the three
                            ' mode flags is set it keeps the value from the previous match.
                            zwAK = Erwerber(i).byAK
                        End If
                    End If

                    ' A non-matching record adds nothing and leaves zw unchanged.
                    If flag_zuDruckende Then
                        ' The "alle" branch and the branch for selected rows further below largely
                        ' repeat the same GS and byFilterModus_Urkunden structure. A condition
                        ' changed in one branch has to be changed in the other, or the two filters
                        ' list different records for the same key.
                        If strFilterSparten = "alle" Then
                            ' GS = 2 lists both genders. Any other value must equal
                            ' Erwerber(i).byGeschlecht, as tested throughout the Case Else branch.
                            Select Case GS
                                ' GS = 2 skips every byGeschlecht test, so both male and female
                                ' records of the row can pass.
                                Case 2 ' gemischt
                                    ' byFilterModus_Urkunden 2, 1 and 0 select registration list,
                                    ' winner certificates and participation certificates. Any
                                    ' other value adds nobody, so zw stays 0 for every row.
                                    Select Case byFilterModus_Urkunden
                                        ' The registration list has no certificate test; it
                                        ' filters only by disability status and age class.
                                        Case 2 ' Anmeldeliste
                                            ' A participant is added once for every block whose
                                            ' radio button is checked and whose test passes.
                                            ' Exactly one of rdb_alle_DS, rdb_nicht_behinderteDS
                                            ' and rdb_behinderteDS may therefore be checked, or
                                            ' the same name is added and counted in zw twice.
                                            If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 Then
                                                ' Every increment of zw in this method is paired
                                                ' with one DaGr_Namen_Zeile_hinzufügen call. The row
                                                ' count and the total therefore match the number of
                                                ' names added.
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' The test byBehindert = 0 here and byBehindert > 0 in
                                            ' the next block split the records into two groups. A
                                            ' record with byBehindert 0 can land only in this
                                            ' block.
                                            If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And byAKgewählt(zwAK) = 1 Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' Example: byBehindert 2, rdb_behinderteDS checked and
                                            ' byAKgewählt(zwAK) = 1 add the record once and raise
                                            ' zw by 1.
                                            If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And byAKgewählt(zwAK) = 1 Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If

                                        ' In DSA and MK mode a winner certificate needs byUrkunde
                                        ' from 1 to 3 and bySchwimmnachweisOK = 1.
                                        Case 1 ' Siegerurkunde
                                            ' DSA and MK share the byUrkunde test. BJS mode uses
                                            ' its own field in the ElseIf below, and with none of
                                            ' the three flags set no winner is added for this
                                            ' record.
                                            If DSA.flag_DSA_Modus = True Or DSA.flag_MK_Modus = True Then
                                                ' Example: byUrkunde 2 with bySchwimmnachweisOK 1
                                                ' passes. byUrkunde 2 with bySchwimmnachweisOK 0
                                                ' does not, and neither does byUrkunde 4.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 Then    ' keine Urkunden drucken, die nicht bezahlt sind

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Same byUrkunde range of 1 to 3 and the same
                                                ' bySchwimmnachweisOK test as the block above,
                                                ' limited to records with byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Records with byBehindert above 0 use the same
                                                ' winner rule, e.g. byBehindert 1, byUrkunde 3 and
                                                ' bySchwimmnachweisOK 1 are listed.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_BJS_Modus = True Then            ' BJS-Urkunde
                                                ' BJS mode uses byBJS_Urkunde instead of byUrkunde:
                                                ' any value above 0 counts as a winner, 0 as
                                                ' participation.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Example: byBJS_Urkunde 1 with byBehindert 0 and
                                                ' rdb_nicht_behinderteDS checked is listed. The same
                                                ' record with byBJS_Urkunde 0 is not.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byBJS_Urkunde > 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde above 0 combined with byBehindert
                                                ' above 0; a value of 0 in byBJS_Urkunde leaves the
                                                ' record for the participation list.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byBJS_Urkunde > 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If

                                        ' In DSA mode the participation certificate goes to
                                        ' everyone without a winner certificate. byUrkunde 1, 2
                                        ' and 3 are skipped; 0 and 4 or higher are printed.
                                        Case 0 ' Teilnehmerurkunde
                                            ' Here the byAKgewählt test sits in the outer If, so
                                            ' in DSA mode it governs all three radio blocks at
                                            ' once. If the age class is not selected, none of them
                                            ' runs.
                                            If DSA.flag_DSA_Modus = True And byAKgewählt(zwAK) = 1 Then
                                                If rdb_alle_DS.Checked = True Then
                                                    ' Case 1, 2, 3 is empty, so those values pass
                                                    ' through without adding anything. Example:
                                                    ' byUrkunde 0 or 5 adds the record, byUrkunde 3 does
                                                    ' not.
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                                ' The same Select Case rule applied to records with
                                                ' byBehindert 0, e.g. byUrkunde 4 is printed,
                                                ' byUrkunde 1 is not.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 Then
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                                ' The same rule for records with byBehindert above
                                                ' 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 Then
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                            ElseIf DSA.flag_MK_Modus = True Then '  Wird hier nicht unterschieden, weil es sich ja am Sportabzeichentag entscheidet
                                                ' In MK mode only byUrkunde = 0 qualifies, so a
                                                ' value of 4 or higher gets neither certificate
                                                ' here.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 Then
                                                    ' Example in MK mode: byUrkunde 0 is listed here,
                                                    ' while byUrkunde 2 belongs to the winner list.
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Records with byBehindert 0 and byUrkunde 0 qualify
                                                ' in this block.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byUrkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_BJS_Modus = True Then          ' BJS Teilnehmerurkunde
                                                ' In BJS mode participation means byBJS_Urkunde = 0,
                                                ' and values above 0 go to the winner list. Example:
                                                ' byBJS_Urkunde 0 with the age class selected is
                                                ' listed here.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0 together with byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byBJS_Urkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0 together with byBehindert above 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byBJS_Urkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If
                                    End Select

                                ' Every test here also requires byGeschlecht = GS, so GS must use
                                ' the same coding as byGeschlecht.
                                Case Else ' für m,w gemeinsam nach gewählten AK oder nach Vorgabe einzeln
                                    ' Every test in this branch adds byGeschlecht = GS. With GS 1,
                                    ' only records with byGeschlecht 1 are counted, and a record
                                    ' with byGeschlecht 0 adds nothing.
                                    Select Case byFilterModus_Urkunden
                                        Case 2 ' für Anmeldeliste
                                            ' Example: GS 0, byGeschlecht 0, byAKgewählt(zwAK) = 1
                                            ' and rdb_alle_DS checked add the record. The same
                                            ' record under GS 1 is skipped.
                                            If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And
                                                Erwerber(i).byGeschlecht = GS Then

                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' The registration list for records with byBehindert 0
                                            ' of the chosen gender and a selected age class.
                                            If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                byAKgewählt(zwAK) = 1 And Erwerber(i).byGeschlecht = GS Then

                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' The same test for records with byBehindert above 0.
                                            If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                byAKgewählt(zwAK) = 1 And Erwerber(i).byGeschlecht = GS Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If

                                        Case 1 ' für Siegerurkunden
                                            ' The same byUrkunde 1 to 3 and bySchwimmnachweisOK
                                            ' rule as the mixed branch, with the gender test
                                            ' added.
                                            If DSA.flag_DSA_Modus = True Or DSA.flag_MK_Modus = True Then

                                                ' Example: GS 1, byGeschlecht 1, byUrkunde 1,
                                                ' bySchwimmnachweisOK 1 and the age class selected:
                                                ' listed. Change byGeschlecht to 0 and it is
                                                ' skipped.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then        ' keine Urkunden drucken, die nicht bezahlt sind

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Winners with byBehindert 0 of the chosen gender.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Winners with byBehindert above 0 of the chosen
                                                ' gender.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If

                                            ElseIf DSA.flag_BJS_Modus Then            ' BJS-Urkunde

                                                ' BJS winners of the chosen gender need
                                                ' byBJS_Urkunde above 0 and byGeschlecht equal to
                                                ' GS.
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' These BJS winner blocks split by disability
                                                ' require byBJS_Urkunde > 0, like the other BJS
                                                ' winner blocks.
                                                If rdb_nicht_behinderteDS.Checked And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' Example: byBehindert 1, byBJS_Urkunde 2,
                                                ' byGeschlecht equal to GS and the age class
                                                ' selected give one entry.
                                                If rdb_behinderteDS.Checked And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If

                                        Case 0 ' für Teilnehmerurkunden

                                            ' DSA participation here takes two forms: a Select
                                            ' Case for all records, and the explicit condition
                                            ' byUrkunde = 0 Or byUrkunde > 3 for the two split
                                            ' blocks.
                                            If DSA.flag_DSA_Modus Then
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    ' Example: byUrkunde 4 adds the record, byUrkunde 1
                                                    ' does not.
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                                ' Example: byUrkunde 0 or 4 passes, and 1, 2 or 3
                                                ' does not. The parentheses keep the Or from
                                                ' swallowing the other conditions.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And (Erwerber(i).byUrkunde = 0 Or Erwerber(i).byUrkunde > 3) And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same participation condition for records with
                                                ' byBehindert above 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And (Erwerber(i).byUrkunde = 0 Or Erwerber(i).byUrkunde > 3) And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_MK_Modus Then           ' = Mehrkampf
                                                ' Wird hier nicht unterschieden, weil es sich ja am Sportabzeichentag entscheidet
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    ' MK participation of the chosen gender requires
                                                    ' byUrkunde = 0, so byUrkunde 5 is not listed.
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' MK participation with byBehindert 0 and the chosen
                                                ' gender.
                                                If rdb_nicht_behinderteDS.Checked And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' MK participation with byBehindert above 0 and the
                                                ' chosen gender.
                                                If rdb_behinderteDS.Checked And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_BJS_Modus Then          ' BJS Teilnehmerurkunde
                                                ' BJS participation of the chosen gender needs
                                                ' byBJS_Urkunde = 0.
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0, byBehindert 0 and the chosen
                                                ' gender.
                                                If rdb_nicht_behinderteDS.Checked And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0, byBehindert above 0 and the
                                                ' chosen gender.
                                                If rdb_behinderteDS.Checked And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If
                                    End Select

                            End Select

                        ElseIf str_aktSparte = str_gefilterte_Sparte Then

                            ' This branch is reached for selected rows when the filter is not
                            ' "alle". It repeats the rules of the "alle" branch, so a selected row
                            ' gets the same list and certificate tests.
                            Select Case GS
                                Case 2      ' gemischt
                                    Select Case byFilterModus_Urkunden
                                        Case 2 ' Anmeldeliste
                                            ' Example: rdb_alle_DS checked and byAKgewählt(zwAK) =
                                            ' 1 add every matching record of the selected row,
                                            ' whatever its byBehindert.
                                            If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' Registration list for records with byBehindert 0.
                                            If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And byAKgewählt(zwAK) = 1 Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' Registration list for records with byBehindert above
                                            ' 0.
                                            If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And byAKgewählt(zwAK) = 1 Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If

                                        Case 1 ' Siegerurkunde
                                            ' Winner certificates for the selected row in DSA and
                                            ' MK mode use byUrkunde 1 to 3 and bySchwimmnachweisOK
                                            ' 1.
                                            If DSA.flag_DSA_Modus = True Or DSA.flag_MK_Modus = True Then
                                                ' Example: byUrkunde 3 and bySchwimmnachweisOK 1
                                                ' pass; byUrkunde 0 does not.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 Then    ' keine Urkunden drucken, die nicht bezahlt sind

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same winner rule restricted to byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same winner rule restricted to byBehindert
                                                ' above 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_BJS_Modus = True Then            ' BJS-Urkunde
                                                ' BJS winners of the selected row need byBJS_Urkunde
                                                ' above 0.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde above 0 with byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byBJS_Urkunde > 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde above 0 with byBehindert above 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byBJS_Urkunde > 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If

                                        Case 0 ' Teilnehmerurkunde
                                            ' DSA participation for the selected row. Each block
                                            ' uses the Select Case that skips byUrkunde 1 to 3.
                                            If DSA.flag_DSA_Modus = True Then
                                                ' Example: byUrkunde 0 with the age class selected
                                                ' adds the record; byUrkunde 2 adds nothing.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 Then
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                                ' Records with byBehindert 0 pass the same Select
                                                ' Case: 0 and 4 or higher are printed.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 Then
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                                ' Records with byBehindert above 0 and a selected
                                                ' age class pass the same Select Case.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And byAKgewählt(zwAK) = 1 Then
                                                    Select Case Erwerber(i).byUrkunde
                                                        Case 1, 2, 3 ' nicht drucken
                                                        Case Else ' drucken
                                                            zw += 1
                                                            DaGr_Namen_Zeile_hinzufügen(i)
                                                    End Select
                                                End If
                                            ElseIf DSA.flag_MK_Modus = True Then '  Wird hier nicht unterschieden, weil es sich ja am Sportabzeichentag entscheidet
                                                ' MK participation for the selected row needs
                                                ' byUrkunde = 0.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byUrkunde 0 with byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byUrkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byUrkunde 0 with byBehindert above 0 and a
                                                ' selected age class.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And byAKgewählt(zwAK) = 1 And Erwerber(i).byUrkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_BJS_Modus = True Then          ' BJS Teilnehmerurkunde
                                                ' BJS participation for the selected row needs
                                                ' byBJS_Urkunde = 0.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0 with byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byBJS_Urkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0 with byBehindert above 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byBJS_Urkunde = 0 Then
                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If
                                    End Select

                                Case Else ' für m,w gemeinsam nach gewählten AK oder nach Vorgabe einzeln
                                    ' As in the "alle" branch, every test here also requires
                                    ' byGeschlecht = GS.
                                    Select Case byFilterModus_Urkunden
                                        Case 2 ' für Anmeldeliste
                                            ' Example: GS 0, byGeschlecht 0 and a selected age
                                            ' class add the record to the registration list.
                                            If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And
                                                Erwerber(i).byGeschlecht = GS Then

                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' Registration list for byBehindert 0 and the chosen
                                            ' gender.
                                            If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                byAKgewählt(zwAK) = 1 And Erwerber(i).byGeschlecht = GS Then

                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If
                                            ' Registration list for byBehindert above 0 and the
                                            ' chosen gender.
                                            If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                byAKgewählt(zwAK) = 1 And Erwerber(i).byGeschlecht = GS Then
                                                zw += 1
                                                DaGr_Namen_Zeile_hinzufügen(i)
                                            End If

                                        Case 1 ' für Siegerurkunden
                                            If DSA.flag_DSA_Modus = True Or DSA.flag_MK_Modus = True Then

                                                ' Winners of the chosen gender with byUrkunde 1 to 3
                                                ' and bySchwimmnachweisOK 1.
                                                If rdb_alle_DS.Checked = True And byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then        ' keine Urkunden drucken, die nicht bezahlt sind

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same winner test for records with byBehindert
                                                ' 0.
                                                If rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same winner test for records with byBehindert
                                                ' above 0.
                                                If rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And
                                                    Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And
                                                    Erwerber(i).bySchwimmnachweisOK = 1 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If

                                            ElseIf DSA.flag_BJS_Modus Then        ' BJS-Urkunde
                                                ' BJS winners of the chosen gender need
                                                ' byBJS_Urkunde above 0.
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' BJS winners with byBehindert 0 and the chosen
                                                ' gender.
                                                If rdb_nicht_behinderteDS.Checked And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' BJS winners with byBehindert above 0 and the
                                                ' chosen gender.
                                                If rdb_behinderteDS.Checked And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde > 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If

                                        Case 0 ' für Teilnehmerurkunden

                                            ' In the selected-row branch DSA and MK share one
                                            ' block; DSA lists byUrkunde 0 and 4 or higher, MK
                                            ' only byUrkunde = 0.
                                            If DSA.flag_DSA_Modus Or DSA.flag_MK_Modus Then
                                                ' Example: in MK mode byUrkunde 5 fails, since it is
                                                ' not 0 and the DSA flag is False. In DSA mode the
                                                ' same record passes through the > 3 part. byUrkunde
                                                ' 0 passes in either mode.
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And (Erwerber(i).byUrkunde = 0 Or (DSA.flag_DSA_Modus And Erwerber(i).byUrkunde > 3)) And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same combined condition for records with
                                                ' byBehindert 0.
                                                If rdb_nicht_behinderteDS.Checked And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And (Erwerber(i).byUrkunde = 0 Or (DSA.flag_DSA_Modus And Erwerber(i).byUrkunde > 3)) And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' The same combined condition for records with
                                                ' byBehindert above 0.
                                                If rdb_behinderteDS.Checked And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And (Erwerber(i).byUrkunde = 0 Or (DSA.flag_DSA_Modus And Erwerber(i).byUrkunde > 3)) And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            ElseIf DSA.flag_BJS_Modus Then          ' BJS Teilnehmerurkunde
                                                ' BJS participation of the chosen gender for the
                                                ' selected row needs byBJS_Urkunde = 0.
                                                If rdb_alle_DS.Checked And byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0 with byBehindert 0 and the chosen
                                                ' gender.
                                                If rdb_nicht_behinderteDS.Checked And Erwerber(i).byBehindert = 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                                ' byBJS_Urkunde 0 with byBehindert above 0 and the
                                                ' chosen gender.
                                                If rdb_behinderteDS.Checked And Erwerber(i).byBehindert > 0 And
                                                    byAKgewählt(zwAK) = 1 And Erwerber(i).byBJS_Urkunde = 0 And
                                                    Erwerber(i).byGeschlecht = GS Then

                                                    zw += 1
                                                    DaGr_Namen_Zeile_hinzufügen(i)
                                                End If
                                            End If
                                    End Select
                            End Select
                        End If
                    End If
                Next i
            End If

            ' Counts are written back only in single-selection mode. Otherwise column 1 keeps its
            ' earlier values, while lbl_Anzahl still shows the new total.
            If mehrfachauswahl = 0 Then
                If k > -1 Then
                    ' zw is stored as a number, so an unselected row under a filter other than
                    ' "alle" shows 0, not an empty cell.
                    DaGr_Anzeige.Item(1, k).Value = zw
                Else
                    DaGr_Anzeige.Item(1, k).Value = ""
                End If
            End If
            ' The total is added after the write-back test, so it includes rows whose column 1 was
            ' left unchanged in multi-selection mode.
            Anzahl_geladen += zw
        Next k

        ' Ordnung_setzen runs once after the last row, when DaGr_Namen already holds every name of
        ' this run.
        Ordnung_setzen()
        ' Example: row counts 4 and 7 give Anzahl_geladen 11, shown as "11".
        lbl_Anzahl.Text = CStr(Anzahl_geladen)

        ' Disziplinen_Bestenliste_setzen runs only when flag_Bestlisten_bearbeiten is set, and
        ' only after the name grid is complete.
        If flag_Bestlisten_bearbeiten Then Disziplinen_Bestenliste_setzen()

        ' Once the selection is cleared, a following call with a filter other than "alle" finds no
        ' selected row and shows 0 for every row until rows are selected again. In multi-selection
        ' mode the selection stays, so a repeat call processes the same rows.
        If mehrfachauswahl = 0 Then DaGr_Anzeige.ClearSelection()    ' Markierung nach Filtersetzung aufheben
        ' Restores the cursor set to WaitCursor at the start of the method.
        Cursor = Cursors.Default
        ' Lets the form repaint the new counts, the total and the cursor before control returns to
        ' the caller.
        Application.DoEvents()
    End Sub

#End Region

#Region "Startlisten"

    ''' <summary>
    ''' Returns from the list selection panel to the filter panel and hides DaGr_Serie.
    ''' Reset_Schalter_Listenauswahl runs after the panels are switched.
    ''' </summary>
    Private Sub Grp_Auswahllisten_schließen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Schließen_Auswahllisten.Click
        ' Hiding the selection panel and showing grp_Filter reverses what Listenwählen_öffnen does
        ' when neither flag_Sammellaufzettel nor flag_Startlisten is set.
        grp_Auswahllisten.Visible = False
        grp_Filter.Visible = True
        ' DaGr_Serie is hidden whether or not it was shown, so the filter panel never comes back
        ' with it visible.
        DaGr_Serie.Visible = False
        Reset_Schalter_Listenauswahl()
    End Sub

    ''' <summary>
    ''' Opens the Sammellaufzettel, the start-list panel or the list selection panel, depending on
    ''' flag_Sammellaufzettel and then flag_Startlisten. DruckHandler_löschen runs first, before any
    ''' of them.
    ''' </summary>
    Private Sub Listenwählen_öffnen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Listenwählen.Click

        DruckHandler_löschen()

        ' This is reset on every open, so each opening starts from the not-yet-printed state.
        strBehKl = "xx" ' then Startnummernliste noch nicht gedruckt am Sportabzeichentag

        ' Both start-number buttons are set explicitly in both cases, so their visibility never
        ' carries over from an earlier open.
        If flag_Sportivationstag Then
            ' The two start-number buttons are shown only when flag_Sportivationstag is set.
            btn_Startnummerliste.Visible = True '= Startnummernliste
            btn_Serie_Startnummern.Visible = True '= drucken am Sivationstag
        Else
            btn_Serie_Startnummern.Visible = False
            btn_Startnummerliste.Visible = False
        End If
        ' Assigned straight from the flag, so the button is hidden again on the next open once
        ' flag_Riegeneinteilung_nutzen is False.
        btn_Riegenliste.Visible = flag_Riegeneinteilung_nutzen

        ' In the Sammellaufzettel path grp_Filter stays visible and no panel is opened.
        If flag_Sammellaufzettel Then
            ' Sammellaufzettel is called without hiding grp_Filter and without showing any panel.
            Sammellaufzettel()
        Else
            ' grp_Filter is hidden in both remaining paths. Grp_Auswahllisten_schließen shows it
            ' again after the selection panel.
            grp_Filter.Visible = False
            If flag_Startlisten Then
                ' The panel becomes visible before Startlisten_DaGr_setzen fills its grid.
                grp_Startlisten.Visible = True
                ' Lane and check box are set from Einstellungen on every open, before
                ' Startlisten_DaGr_setzen runs, so changes made on the panel last only until the
                ' next open.
                If Einstellungen.flag_Schwimmbahnlänge_25 Then
                    ' Checking one radio button clears the other when both sit in the same
                    ' container, so the lane choice always follows
                    ' Einstellungen.flag_Schwimmbahnlänge_25.
                    rdb_25mBahn.Checked = True
                Else
                    rdb_50mBahn.Checked = True
                End If
                ' The one-line If sets the check box to the flag's value in both cases.
                If Einstellungen.flag_StartundZiel_drucken Then chk_Kurzstrecke_Laufen_zweimal.Checked = True Else chk_Kurzstrecke_Laufen_zweimal.Checked = False
                Startlisten_DaGr_setzen()
                ' The title is built after the grid is filled and shows the gender, age class and
                ' Sparten filters in effect.
                grp_Startlisten.Text = "Startlisten  Filter: " & strFilterGS & "  AK: " & strFilterAK & "  Sparten: " & strFilterSpartenfürDruck
            Else
                ' The selection panel opens only when neither flag_Sammellaufzettel nor
                ' flag_Startlisten is set. btn_Schließen_Auswahllisten leads back to grp_Filter.
                grp_Auswahllisten.Visible = True
            End If
        End If

    End Sub

#End Region

End Class
