Partial Public Class frm_Auswertungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DaGr_Urkunden_DSA with certificate counts per level. It writes one Gesamt row, one row
    ''' each for männlich and weiblich, and then three rows for every club listed in DaGr_Vereine.
    ''' It handles MouseUp, so any mouse button starts it, not only a left click.
    ''' </summary>
    Private Sub btn_Urkunden_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_Urkunden.MouseUp
        ' MK mode has its own evaluation and returns before any of the grid set-up below.
        If DSA.flag_MK_Modus Then
            ' MKUrkunden_Verteilung sets byDruckDokument 29, enables printing and shows
            ' DaGr_Urkunden_MK on its own.
            MKUrkunden_Verteilung() : Exit Sub
        End If


        ' *****************************
        ' Ausgabe Urkundenverteilung
        ' *****************************
        DaGr_SL_Matrix.Visible = False

        ' DaGr_SL_Matrix is hidden before this check, so it stays hidden even when there is no
        ' data to evaluate.
        If DSA.belegtDaten = 0 Then
            Exit Sub
        End If

        'Zeigt Auswertung der vergebenen Urkunden bicoloriert
        If chk_Urkunden_bicolor.Checked Then
            ' The bicolor view returns before the title, button colour, print button, cursor and
            ' grid set-up below, so none of those change in that mode.
            Urkunden_anzeigen_bicolor()
            ' Urkunden_anzeigen_bicolor sets byDruckDokument 31 and enables printing itself.
            Exit Sub
        End If

        ' These fields are set only on this path, because the MK and bicolor paths return before
        ' reaching them.
        strDiagrammtitel = "Urkundenverteilung DSA"
        byGrafikArt = 2
        ' 1 selects the print layout with 15 column positions, which match the 15 columns
        ' Zahlen_setzen_DSA_Urkunden fills.
        byDruckDokument = 1

        ' Printing is enabled only on this path, after the MK, no-data and bicolor exits above.
        btn_Urkunden.BackColor = Color.LightGreen
        btn_Drucken.Enabled = True
        ' The wait cursor stays on until all rows are filled, and it is restored at the end of the
        ' method.
        Me.Cursor = Cursors.WaitCursor
        ' Columns 0 and 1 keep their headers. Every later column is reset to "." so that a column
        ' the active mode gives no header shows "." and not a header from an earlier run.
        For z As Integer = 2 To DaGr_Urkunden_DSA.Columns.Count - 1
            DaGr_Urkunden_DSA.Columns(z).HeaderText = "."
        Next
        ' Clearing the rows makes the first row added row 0, which the alignment lines below rely
        ' on.
        DaGr_Urkunden_DSA.Rows.Clear()
        ' ReDim without Preserve gives fresh zero-filled arrays with indices 0 to 5, of which only
        ' 1 to 3 are ever incremented. Every row repeats this reset before counting. Without it, a
        ' row would also include the counts of the row before.
        ReDim AnzahlAK(5)
        ReDim AnzahlUrkErw(5)
        ReDim AnzahlUrkJug(5)

        ' If neither this flag nor flag_BJS_Modus is set, the grid stays cleared with "." headers
        ' and is still made visible at the end.
        If DSA.flag_DSA_Modus Then
            ' Auswertungsfelder_setzen must run before any query here. It fills byNull_Haupt,
            ' byUrgrp, the four grouping fields and Verein, which every query in this branch
            ' reads.
            Auswertungsfelder_setzen()
            ' intCols_WK holds the byGeschlecht value a gender row matches: 1 for männlich and 0
            ' for weiblich.
            Dim intCols_WK As Integer
            Dim strVerein As String

            With DaGr_Urkunden_DSA
                ' Columns 2 to 4 show the overall levels, 6 to 9 the adults and 11 to 14 the
                ' youth, in the order Zahlen_setzen_DSA_Urkunden writes them. Columns 5 and 10
                ' stay blank as separators.
                .Columns(2).HeaderText = "Bronze"
                .Columns(3).HeaderText = "Silber"
                .Columns(4).HeaderText = "Gold"
                .Columns(5).HeaderText = ""
                .Columns(6).HeaderText = "Summe Erw."
                .Columns(7).HeaderText = "Bronze Erw."
                .Columns(8).HeaderText = "Silber Erw."
                .Columns(9).HeaderText = "Gold Erw."
                .Columns(10).HeaderText = ""
                .Columns(11).HeaderText = "Summe Jug."
                .Columns(12).HeaderText = "Bronze Jug."
                .Columns(13).HeaderText = "Silber Jug."
                .Columns(14).HeaderText = "Gold Jug."
            End With

            ' The three result arrays split the records by byUrgrp 0, 1 and 2 and feed AnzahlAK,
            ' AnzahlUrkErw and AnzahlUrkJug in that order. Only records with byNull_Haupt from 1
            ' to 3 are taken, and the level counted is read from byUrkunde.
            Dim ergE, ergM, ergW As Erwerber1()
            ' Records visited by Auswertungsfelder_setzen have byUrgrp 1 when intAlter is over 17
            ' and 2 otherwise. ergM therefore collects adults and ergW collects youth, while ergE
            ' holds only entries with byUrgrp 0.
            ergE = (From a In Erwerber
                   Where a.byUrgrp = 0 And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
            ergM = (From a In Erwerber
                   Where a.byUrgrp = 1 And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
            ergW = (From a In Erwerber
                   Where a.byUrgrp = 2 And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()

            For Each ZeileE In ergE
                ' Each match is looked up again through Erwerber(intDSNr) rather than used as
                ' ZeileE directly, so intDSNr must equal the record's position in Erwerber.
                ' byUrkunde then serves as the array index. Only levels 1 to 3 are counted, so
                ' records with 0 or with 4 and above add nothing.
                If Erwerber(ZeileE.intDSNr).byUrkunde > 0 And Erwerber(ZeileE.intDSNr).byUrkunde < 4 Then
                    AnzahlAK(Erwerber(ZeileE.intDSNr).byUrkunde) += 1
                End If
            Next

            ' Adults go into AnzahlUrkErw, which fills columns 6 to 9 of the row.
            For Each ZeileM In ergM
                If Erwerber(ZeileM.intDSNr).byUrkunde > 0 And Erwerber(ZeileM.intDSNr).byUrkunde < 4 Then
                    AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byUrkunde) += 1
                End If
            Next
            ' Youth go into AnzahlUrkJug, which fills columns 11 to 14.
            For Each ZeileW In ergW
                If Erwerber(ZeileW.intDSNr).byUrkunde > 0 And Erwerber(ZeileW.intDSNr).byUrkunde < 4 Then
                    AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byUrkunde) += 1
                End If
            Next
            ' The alignment lines below address rows 0, 1 and 2 of the grid cleared above. Each
            ' Zahlen_setzen_DSA_Urkunden call must therefore add exactly one row, in call order:
            ' Gesamt, then männlich, then weiblich.
            Zahlen_setzen_DSA_Urkunden("Gesamt")
            ' Example for the row just added: AnzahlUrkErw(1 to 3) = 4, 2, 1, AnzahlUrkJug(1 to 3)
            ' = 3, 0, 0 and AnzahlAK all 0 give 10 in column 1 and 7, 2, 1 in columns 2 to 4.
            ' Column 6 then shows 7 and column 11 shows 3.
            DaGr_Urkunden_DSA.Item(0, 0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' byGeschlecht 1 is counted under the label "männlich" and 0 under "weiblich". A
            ' record with any other value is included in the Gesamt row but in neither gender row.
            intCols_WK = 1
            ' intCols_WK is set before the reset, but it is only read by the queries that follow.
            ReDim AnzahlAK(5)
            ReDim AnzahlUrkErw(5)
            ReDim AnzahlUrkJug(5)

            ' These queries repeat the Gesamt ones with byGeschlecht = intCols_WK added. For
            ' example, an adult with byGeschlecht 1 and byUrkunde 2 adds 1 to AnzahlUrkErw(2) and
            ' appears in row 1 under Silber Erw. (column 8).
            ergE = (From a In Erwerber
                   Where a.byUrgrp = 0 And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
            ergM = (From a In Erwerber
                   Where a.byUrgrp = 1 And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
            ergW = (From a In Erwerber
                   Where a.byUrgrp = 2 And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()

            For Each ZeileE In ergE
                If Erwerber(ZeileE.intDSNr).byUrkunde > 0 And Erwerber(ZeileE.intDSNr).byUrkunde < 4 Then
                    AnzahlAK(Erwerber(ZeileE.intDSNr).byUrkunde) += 1
                End If
            Next

            For Each ZeileM In ergM
                If Erwerber(ZeileM.intDSNr).byUrkunde > 0 And Erwerber(ZeileM.intDSNr).byUrkunde < 4 Then
                    AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byUrkunde) += 1
                End If
            Next
            For Each ZeileW In ergW
                If Erwerber(ZeileW.intDSNr).byUrkunde > 0 And Erwerber(ZeileW.intDSNr).byUrkunde < 4 Then
                    AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byUrkunde) += 1
                End If
            Next
            ' This call writes row 1, the männlich row, from the counts just gathered.
            Zahlen_setzen_DSA_Urkunden("männlich")
            ' The gender rows are right-aligned so they stand apart from the left-aligned Gesamt
            ' row above them.
            DaGr_Urkunden_DSA.Item(0, 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' 0 now selects the weiblich records for the next row.
            intCols_WK = 0
            ' The männlich counts are cleared so that row 2 holds only weiblich records.
            ReDim AnzahlAK(5)
            ReDim AnzahlUrkErw(5)
            ReDim AnzahlUrkJug(5)

            ' Same queries as for row 1, now matching byGeschlecht 0.
            ergE = (From a In Erwerber
                   Where a.byUrgrp = 0 And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
            ergM = (From a In Erwerber
                   Where a.byUrgrp = 1 And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
            ergW = (From a In Erwerber
                   Where a.byUrgrp = 2 And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()

            For Each ZeileE In ergE
                If Erwerber(ZeileE.intDSNr).byUrkunde > 0 And Erwerber(ZeileE.intDSNr).byUrkunde < 4 Then
                    AnzahlAK(Erwerber(ZeileE.intDSNr).byUrkunde) += 1
                End If
            Next

            For Each ZeileM In ergM
                If Erwerber(ZeileM.intDSNr).byUrkunde > 0 And Erwerber(ZeileM.intDSNr).byUrkunde < 4 Then
                    AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byUrkunde) += 1
                End If
            Next
            For Each ZeileW In ergW
                If Erwerber(ZeileW.intDSNr).byUrkunde > 0 And Erwerber(ZeileW.intDSNr).byUrkunde < 4 Then
                    AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byUrkunde) += 1
                End If
            Next
            ' Row 2 completes the three overall rows before the club rows begin.
            Zahlen_setzen_DSA_Urkunden("weiblich")
            DaGr_Urkunden_DSA.Item(0, 2).Style.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Rows 0 to 2 already hold Gesamt, männlich and weiblich, so the first club starts at
            ' row 3. Each club fills three rows, but AnzMitLeer grows by only 2 because X supplies
            ' the third step. Club X therefore starts at row X + AnzMitLeer = 3 + 3X. For example,
            ' club 0 uses rows 3, 4 and 5, and club 1, with AnzMitLeer = 5, uses rows 6, 7 and 8.
            ' As an Integer it has room for far more clubs than the list can hold.
            Dim AnzMitLeer As Integer = 3
            ' With no rows in DaGr_Vereine the loop does not run, and the grid keeps only the
            ' three overall rows.
            For X = 0 To DaGr_Vereine.RowCount - 1
                ' The name in column 0 of DaGr_Vereine must equal a record's Verein for that
                ' record to count toward the club.
                strVerein = CStr(DaGr_Vereine.Item(0, X).Value)

                ' Counts are cleared at the start of each club, so no club inherits the weiblich
                ' counts of the row before.
                ReDim AnzahlAK(5)
                ReDim AnzahlUrkErw(5)
                ReDim AnzahlUrkJug(5)
                ' In the club rows the three groups come from the chosen grouping option instead
                ' of byUrgrp: bySparte, byWettkampfAGr1, byWettkampfAGr2 or byRiege, each matched
                ' against 0, 1 and 2. A record whose grouping value is none of these is not
                ' counted for its club. The club's own row has no gender filter, only the two rows
                ' after it do.
                If rdb_Sparte.Checked Then
                    ' Auswertungsfelder_setzen copied byUrgrp into bySparte, so this split is
                    ' again adults (1) against youth (2), and only entries with value 0 reach the
                    ' first array.
                    ergE = (From a In Erwerber
                            Where a.bySparte = 0 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                            Where a.bySparte = 1 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                            Where a.bySparte = 2 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Gruppe1.Checked Then
                    ergE = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 0 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 1 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 2 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Gruppe2.Checked Then
                    ergE = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 0 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 1 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 2 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Riegen.Checked Then
                    ergE = (From a In Erwerber
                            Where a.byRiege = 0 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                            Where a.byRiege = 1 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                            Where a.byRiege = 2 And a.Verein = strVerein And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                End If

                ' The club's counts are gathered as in the overall rows: byUrkunde from 1 to 3
                ' indexes the counter set of the record's group.
                For Each ZeileE In ergE
                    If Erwerber(ZeileE.intDSNr).byUrkunde > 0 And Erwerber(ZeileE.intDSNr).byUrkunde < 4 Then
                        AnzahlAK(Erwerber(ZeileE.intDSNr).byUrkunde) += 1
                    End If
                Next

                ' Group 1 of the chosen field fills the Erw. columns 6 to 9 of the club row.
                For Each ZeileM In ergM
                    If Erwerber(ZeileM.intDSNr).byUrkunde > 0 And Erwerber(ZeileM.intDSNr).byUrkunde < 4 Then
                        AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byUrkunde) += 1
                    End If
                Next

                ' Group 2 fills the Jug. columns 11 to 14.
                For Each ZeileW In ergW
                    If Erwerber(ZeileW.intDSNr).byUrkunde > 0 And Erwerber(ZeileW.intDSNr).byUrkunde < 4 Then
                        AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byUrkunde) += 1
                    End If
                Next

                ' The club name becomes the label of the club's first row.
                Zahlen_setzen_DSA_Urkunden(strVerein)
                ' The club's own row is left-aligned like Gesamt, and its two gender rows below
                ' are right-aligned.
                DaGr_Urkunden_DSA.Item(0, X + AnzMitLeer).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' From here the club's männlich row is built from the same grouping queries with
                ' byGeschlecht = 1 added.
                intCols_WK = 1
                ReDim AnzahlAK(5)
                ReDim AnzahlUrkErw(5)
                ReDim AnzahlUrkJug(5)

                ' The grouping option is checked again for each gender row, so all three rows of a
                ' club use the same field.
                If rdb_Sparte.Checked Then
                    ergE = (From a In Erwerber
                            Where a.bySparte = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                            Where a.bySparte = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                            Where a.bySparte = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Gruppe1.Checked Then
                    ergE = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Gruppe2.Checked Then
                    ergE = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Riegen.Checked Then
                    ergE = (From a In Erwerber
                            Where a.byRiege = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                            Where a.byRiege = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                            Where a.byRiege = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                End If

                ' Each array feeds its own counter set, so a record adds to at most one of the
                ' three.
                For Each ZeileE In ergE
                    If Erwerber(ZeileE.intDSNr).byUrkunde > 0 And Erwerber(ZeileE.intDSNr).byUrkunde < 4 Then
                        AnzahlAK(Erwerber(ZeileE.intDSNr).byUrkunde) += 1
                    End If
                Next

                For Each ZeileM In ergM
                    If Erwerber(ZeileM.intDSNr).byUrkunde > 0 And Erwerber(ZeileM.intDSNr).byUrkunde < 4 Then
                        AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byUrkunde) += 1
                    End If
                Next
                For Each ZeileW In ergW
                    If Erwerber(ZeileW.intDSNr).byUrkunde > 0 And Erwerber(ZeileW.intDSNr).byUrkunde < 4 Then
                        AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byUrkunde) += 1
                    End If
                Next

                ' Example: club 0 writes its männlich row at row 4.
                Zahlen_setzen_DSA_Urkunden("männlich")
                DaGr_Urkunden_DSA.Item(0, X + AnzMitLeer + 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' 0 selects the weiblich records for the club's last row.
                intCols_WK = 0
                ' Clearing here keeps the männlich counts out of the weiblich row.
                ReDim AnzahlAK(5)
                ReDim AnzahlUrkErw(5)
                ReDim AnzahlUrkJug(5)

                If rdb_Sparte.Checked Then
                    ergE = (From a In Erwerber
                            Where a.bySparte = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                            Where a.bySparte = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                            Where a.bySparte = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Gruppe1.Checked Then
                    ergE = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                           Where a.byWettkampfAGr1 = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Gruppe2.Checked Then
                    ergE = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                           Where a.byWettkampfAGr2 = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                ElseIf rdb_Riegen.Checked Then
                    ergE = (From a In Erwerber
                            Where a.byRiege = 0 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergM = (From a In Erwerber
                            Where a.byRiege = 1 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                    ergW = (From a In Erwerber
                            Where a.byRiege = 2 And a.Verein = strVerein And a.byGeschlecht = intCols_WK And a.byNull_Haupt > 0 And a.byNull_Haupt < 4
                    ).ToArray()
                End If

                For Each ZeileE In ergE
                    If Erwerber(ZeileE.intDSNr).byUrkunde > 0 And Erwerber(ZeileE.intDSNr).byUrkunde < 4 Then
                        AnzahlAK(Erwerber(ZeileE.intDSNr).byUrkunde) += 1
                    End If
                Next

                For Each ZeileM In ergM
                    If Erwerber(ZeileM.intDSNr).byUrkunde > 0 And Erwerber(ZeileM.intDSNr).byUrkunde < 4 Then
                        AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byUrkunde) += 1
                    End If
                Next

                For Each ZeileW In ergW
                    If Erwerber(ZeileW.intDSNr).byUrkunde > 0 And Erwerber(ZeileW.intDSNr).byUrkunde < 4 Then
                        AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byUrkunde) += 1
                    End If
                Next

                ' Example: club 2, reached with AnzMitLeer = 7, writes its weiblich row at 2 + 7 +
                ' 2 = 11, which equals 3 + 3 × 2 + 2.
                Zahlen_setzen_DSA_Urkunden("weiblich")
                DaGr_Urkunden_DSA.Item(0, X + AnzMitLeer + 2).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Together with X's step of 1, this moves the next club three rows further down.
                AnzMitLeer += 2
            Next
        ElseIf DSA.flag_BJS_Modus Or DSA.flag_MK_Modus Then
            ' This branch splits the groups by byBJS_Urgrp and takes the level from byBJS_Urkunde;
            ' byNull_Haupt is not checked here.
            Dim intCols_WK As Integer
            ' This method does not call Auswertungsfelder_setzen on this path. Verein, bySparte,
            ' the two group fields and byRiege are therefore read as they currently stand, and
            ' FuncAuswertung_Datensatz is not applied either.
            Dim strVerein As String

            With DaGr_Urkunden_DSA
                ' In BJS mode the three levels are headed Teiln., Sieger and Ehren. The other
                ' branch reuses the Bronze, Silber and Gold headers.
                If DSA.flag_BJS_Modus Then
                    .Columns(2).HeaderText = "Teiln."
                    .Columns(3).HeaderText = "Sieger"
                    .Columns(4).HeaderText = "Ehren"
                    .Columns(5).HeaderText = ""
                    .Columns(6).HeaderText = "Summe Erw."
                    .Columns(7).HeaderText = "Teiln. Erw."
                    .Columns(8).HeaderText = "Sieger Erw."
                    .Columns(9).HeaderText = "Ehren Erw."
                    .Columns(10).HeaderText = ""
                    .Columns(11).HeaderText = "Summe Jug."
                    .Columns(12).HeaderText = "Teiln. Jug."
                    .Columns(13).HeaderText = "Sieger Jug."
                    .Columns(14).HeaderText = "Ehren Jug."
                Else
                    .Columns(2).HeaderText = "Bronze"
                    .Columns(3).HeaderText = "Silber"
                    .Columns(4).HeaderText = "Gold"
                    .Columns(5).HeaderText = ""
                    .Columns(6).HeaderText = "Summe Erw."
                    .Columns(7).HeaderText = "Bronze Erw."
                    .Columns(8).HeaderText = "Silber Erw."
                    .Columns(9).HeaderText = "Gold Erw."
                    .Columns(10).HeaderText = ""
                    .Columns(11).HeaderText = "Summe Jug."
                    .Columns(12).HeaderText = "Bronze Jug."
                    .Columns(13).HeaderText = "Silber Jug."
                    .Columns(14).HeaderText = "Gold Jug."
                End If
            End With

            ' byBJS_Urgrp splits the records as byUrgrp does in the DSA branch: 0 into AnzahlAK, 1
            ' into AnzahlUrkErw and 2 into AnzahlUrkJug.
            Dim ergE, ergM, ergW As Erwerber1()
            ' Only byBJS_Urkunde values 1 to 3 reach the loops below, and that value is the index
            ' counted.
            ergE = (From m In Erwerber
                    Where m.byBJS_Urgrp = 0 And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()

            ergM = (From w In Erwerber
                    Where w.byBJS_Urgrp = 1 And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()

            ergW = (From w In Erwerber
                    Where w.byBJS_Urgrp = 2 And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()

            ' Counting starts from the arrays zeroed at the top of the method, since no reset sits
            ' between there and here.
            For Each ZeileE In ergE
                ' The inner range check repeats the query's filter, so every record in ergE is
                ' counted once at index byBJS_Urkunde.
                If Erwerber(ZeileE.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileE.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlAK(Erwerber(ZeileE.intDSNr).byBJS_Urkunde) += 1
                End If
            Next

            ' byBJS_Urgrp 1 records fill the Erw. columns 6 to 9.
            For Each ZeileM In ergM
                If Erwerber(ZeileM.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileM.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byBJS_Urkunde) += 1
                End If
            Next
            ' byBJS_Urgrp 2 records fill the Jug. columns 11 to 14.
            For Each ZeileW In ergW
                If Erwerber(ZeileW.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileW.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byBJS_Urkunde) += 1
                End If
            Next
            ' As in the DSA branch, this first row lands at row 0 of the cleared grid.
            Zahlen_setzen_DSA_Urkunden("Gesamt")
            DaGr_Urkunden_DSA.Item(0, 0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' From here on each row again resets the counts before its queries, as in the DSA
            ' branch.
            intCols_WK = 1
            ReDim AnzahlAK(5)
            ReDim AnzahlUrkErw(5)
            ReDim AnzahlUrkJug(5)

            ' The gender filter reads byGeschlecht here too, while the groups come from
            ' byBJS_Urgrp.
            ergE = (From m In Erwerber
                    Where m.byBJS_Urgrp = 0 And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()

            ergM = (From w In Erwerber
                    Where w.byBJS_Urgrp = 1 And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()

            ergW = (From w In Erwerber
                    Where w.byBJS_Urgrp = 2 And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()

            For Each ZeileE In ergE
                If Erwerber(ZeileE.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileE.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlAK(Erwerber(ZeileE.intDSNr).byBJS_Urkunde) += 1
                End If
            Next

            For Each ZeileM In ergM
                If Erwerber(ZeileM.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileM.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byBJS_Urkunde) += 1
                End If
            Next
            For Each ZeileW In ergW
                If Erwerber(ZeileW.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileW.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byBJS_Urkunde) += 1
                End If
            Next
            ' Row 1 holds the BJS männlich counts.
            Zahlen_setzen_DSA_Urkunden("männlich")
            DaGr_Urkunden_DSA.Item(0, 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            ' 0 selects the weiblich records for row 2.
            intCols_WK = 0
            ReDim AnzahlAK(5)
            ReDim AnzahlUrkErw(5)
            ReDim AnzahlUrkJug(5)

            ' Same queries as for row 1, now matching byGeschlecht 0.
            ergE = (From m In Erwerber
                    Where m.byBJS_Urgrp = 0 And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()

            ergM = (From w In Erwerber
                    Where w.byBJS_Urgrp = 1 And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()

            ergW = (From w In Erwerber
                    Where w.byBJS_Urgrp = 2 And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()

            For Each ZeileE In ergE
                If Erwerber(ZeileE.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileE.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlAK(Erwerber(ZeileE.intDSNr).byBJS_Urkunde) += 1
                End If
            Next

            For Each ZeileM In ergM
                If Erwerber(ZeileM.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileM.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byBJS_Urkunde) += 1
                End If
            Next
            For Each ZeileW In ergW
                If Erwerber(ZeileW.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileW.intDSNr).byBJS_Urkunde < 4 Then
                    AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byBJS_Urkunde) += 1
                End If
            Next
            ' Row 2 closes the overall block, and the club rows follow from row 3.
            Zahlen_setzen_DSA_Urkunden("weiblich")
            DaGr_Urkunden_DSA.Item(0, 2).Style.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The row layout is the same as in the DSA branch: club X starts at row 3 + 3X, and
            ' the counter is an Integer in the same way.
            Dim AnzMitLeer As Integer = 3
            ' An empty DaGr_Vereine leaves only the three overall rows.
            For X = 0 To DaGr_Vereine.RowCount - 1
                ' A record counts toward this club only when its Verein equals this name exactly.
                strVerein = CStr(DaGr_Vereine.Item(0, X).Value)

                ' Fresh counts for the club's own row.
                ReDim AnzahlAK(5)
                ReDim AnzahlUrkErw(5)
                ReDim AnzahlUrkJug(5)
                ' As in the DSA branch, the grouping option picks the field that splits the three
                ' groups. The club's own row ignores gender, and records with a grouping value
                ' other than 0 to 2 are left out.
                If rdb_Sparte.Checked Then
                    ' The values 0, 1 and 2 of bySparte pick the three counter sets. On this path
                    ' they are not set from intAlter by this method.
                    ergE = (From m In Erwerber
                            Where m.bySparte = 0 And m.Verein = strVerein And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                            Where w.bySparte = 1 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                            Where w.bySparte = 2 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Gruppe1.Checked Then
                    ergE = (From m In Erwerber
                           Where m.byWettkampfAGr1 = 0 And m.Verein = strVerein And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                           Where w.byWettkampfAGr1 = 1 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                           Where w.byWettkampfAGr1 = 2 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Gruppe2.Checked Then
                    ergE = (From m In Erwerber
                           Where m.byWettkampfAGr2 = 0 And m.Verein = strVerein And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                           Where w.byWettkampfAGr2 = 1 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                           Where w.byWettkampfAGr2 = 2 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Riegen.Checked Then
                    ergE = (From m In Erwerber
                            Where m.byRiege = 0 And m.Verein = strVerein And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                            Where w.byRiege = 1 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                            Where w.byRiege = 2 And w.Verein = strVerein And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                End If

                ' Club counts are indexed by byBJS_Urkunde, as in the overall rows.
                For Each ZeileE In ergE
                    If Erwerber(ZeileE.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileE.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlAK(Erwerber(ZeileE.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                For Each ZeileM In ergM
                    If Erwerber(ZeileM.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileM.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                For Each ZeileW In ergW
                    If Erwerber(ZeileW.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileW.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                ' The club's first row carries its name as label and has no gender filter.
                Zahlen_setzen_DSA_Urkunden(strVerein)
                DaGr_Urkunden_DSA.Item(0, X + AnzMitLeer).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' This value selects the männlich row counted next, matching the label passed
                ' below.
                intCols_WK = 1

                ' Clearing here keeps the club's total out of its männlich row.
                ReDim AnzahlAK(5)
                ReDim AnzahlUrkErw(5)
                ReDim AnzahlUrkJug(5)

                ' The same grouping choice as for the club row, now with byGeschlecht = 1.
                If rdb_Sparte.Checked Then
                    ergE = (From m In Erwerber
                            Where m.bySparte = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                            Where w.bySparte = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                            Where w.bySparte = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Gruppe1.Checked Then
                    ergE = (From m In Erwerber
                           Where m.byWettkampfAGr1 = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                           Where w.byWettkampfAGr1 = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                           Where w.byWettkampfAGr1 = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Gruppe2.Checked Then
                    ergE = (From m In Erwerber
                           Where m.byWettkampfAGr2 = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                           Where w.byWettkampfAGr2 = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                           Where w.byWettkampfAGr2 = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Riegen.Checked Then
                    ergE = (From m In Erwerber
                            Where m.byRiege = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                            Where w.byRiege = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                            Where w.byRiege = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                End If

                For Each ZeileE In ergE
                    If Erwerber(ZeileE.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileE.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlAK(Erwerber(ZeileE.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                For Each ZeileM In ergM
                    If Erwerber(ZeileM.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileM.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next
                For Each ZeileW In ergW
                    If Erwerber(ZeileW.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileW.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                ' Example: club 1, with AnzMitLeer = 5, writes this row at row 7.
                Zahlen_setzen_DSA_Urkunden("männlich")
                DaGr_Urkunden_DSA.Item(0, X + AnzMitLeer + 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                ' This value selects the weiblich row counted next.
                intCols_WK = 0

                ' Clearing here keeps the männlich counts out of the weiblich row.
                ReDim AnzahlAK(5)
                ReDim AnzahlUrkErw(5)
                ReDim AnzahlUrkJug(5)

                ' The same grouping choice, now with byGeschlecht = 0.
                If rdb_Sparte.Checked Then
                    ergE = (From m In Erwerber
                            Where m.bySparte = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                            Where w.bySparte = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                            Where w.bySparte = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Gruppe1.Checked Then
                    ergE = (From m In Erwerber
                           Where m.byWettkampfAGr1 = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                           Where w.byWettkampfAGr1 = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                           Where w.byWettkampfAGr1 = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Gruppe2.Checked Then
                    ergE = (From m In Erwerber
                           Where m.byWettkampfAGr2 = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                           Where w.byWettkampfAGr2 = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                           Where w.byWettkampfAGr2 = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                ElseIf rdb_Riegen.Checked Then
                    ergE = (From m In Erwerber
                            Where m.byRiege = 0 And m.Verein = strVerein And m.byGeschlecht = intCols_WK And m.byBJS_Urkunde > 0 And m.byBJS_Urkunde < 4
                    ).ToArray()
                    ergM = (From w In Erwerber
                            Where w.byRiege = 1 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                    ergW = (From w In Erwerber
                            Where w.byRiege = 2 And w.Verein = strVerein And w.byGeschlecht = intCols_WK And w.byBJS_Urkunde > 0 And w.byBJS_Urkunde < 4
                    ).ToArray()
                End If

                For Each ZeileE In ergE
                    If Erwerber(ZeileE.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileE.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlAK(Erwerber(ZeileE.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                For Each ZeileM In ergM
                    If Erwerber(ZeileM.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileM.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlUrkErw(Erwerber(ZeileM.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next
                For Each ZeileW In ergW
                    If Erwerber(ZeileW.intDSNr).byBJS_Urkunde > 0 And Erwerber(ZeileW.intDSNr).byBJS_Urkunde < 4 Then
                        AnzahlUrkJug(Erwerber(ZeileW.intDSNr).byBJS_Urkunde) += 1
                    End If
                Next

                ' Example: club 0 ends with its weiblich row at row 5.
                Zahlen_setzen_DSA_Urkunden("weiblich")
                DaGr_Urkunden_DSA.Item(0, X + AnzMitLeer + 2).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                AnzMitLeer += 2
            Next
        End If
        ' The results grid is shown and the cursor restored only after every row has been written,
        ' and DaGr_AKs is made visible along with it.
        lbl_Moment.Visible = False
        DaGr_AKs.Visible = True
        ProgBar1.Visible = False
        Me.Cursor = Cursors.Default
        DaGr_Urkunden_DSA.Visible = True
    End Sub
End Class
