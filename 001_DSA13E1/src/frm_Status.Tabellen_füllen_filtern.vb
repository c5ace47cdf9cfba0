Option Explicit On
Imports System.Drawing.Printing

Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

#Region "Tabellen füllen"

    ''' <summary>
    ''' Füllt DaGr_Erwerber (DSA) mit allen belegten Datensätzen. Die Spalte xDSNr (Index 1) hält
    ''' den Index in Erwerber. Mit flag_Punkte_anzeigen stehen in Urk. und Grp. 1-4 Punkte statt
    ''' Urkunden.
    ''' </summary>
    Public Sub GridErwerber_füllen()

        ' BJS und MK haben eigene Tabellen
        If DSA.flag_BJS_Modus Then
            GridErwerber_BJS_füllen()
            Exit Sub
        ElseIf DSA.flag_MK_Modus Then
            GridErwerber_MK_füllen()
            Exit Sub
        End If

        ' lfdNr counts only the rows actually added, so the first column runs 1, 2, 3 without gaps
        ' even where empty slots of Erwerber are skipped. Column xDSNr keeps the array index i.
        Dim lfdNr As Integer = 0
        Dim strUrk As String
        Dim strGrp(4) As String
        ' Both arrays are sized 0 to 4 and used from 1 to 4, so the index equals the group number;
        ' element 0 stays unused.
        Dim byStufe(4) As Byte

        ' mylistTabelleStatusDS is rebuilt in step with the grid: each added row appends its
        ' record index, so after the fill the list holds the indices in row order.
        mylistTabelleStatusDS.Clear()

        With DaGr_Erwerber
            ' The grid stays hidden while rows are added, so it is not repainted once per row. It
            ' is shown again at the end of the With block and once more by Anzahl_DS_anzeigen.
            .Visible = False
            .Rows.Clear()

            For i As Integer = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    ' Slots whose Nachname is "|" or empty get no row. Gesperrte records are still
                    ' added here; DSA_Tabelle_filtern is what hides them.
                    If .Nachname = "|" Or String.IsNullOrEmpty(.Nachname) Then Continue For

                    byStufe(1) = Sportwerte(i).byStufe1
                    byStufe(2) = Sportwerte(i).byStufe2
                    byStufe(3) = Sportwerte(i).byStufe3
                    byStufe(4) = Sportwerte(i).byStufe4

                    ' Punkte: Bronze 1, Silber 2, Gold 3 je Gruppe
                    Punkte = 0
                    ' Punkte is a shared field, not a local, so it still holds the last record's
                    ' value after the loop. Example: levels 3, 2, 0, 1 give Punkte 6. The group
                    ' cells then read "3", "2", "", "1" in points mode, or the strUrkAbk
                    ' abbreviations for 3, 2 and 1 otherwise.
                    For g As Integer = 1 To 4
                        Punkte += byStufe(g)
                        ' Level 0 always leaves the cell empty, whatever the display mode. Any
                        ' other level is shown either as its number or through strUrkAbk, indexed
                        ' by the level.
                        If byStufe(g) = 0 Then
                            strGrp(g) = ""
                        ElseIf flag_Punkte_anzeigen Then
                            strGrp(g) = byStufe(g).ToString
                        Else
                            strGrp(g) = strUrkAbk(byStufe(g))
                        End If
                    Next g

                    ' ausgeschriebene Urkunde = Urkunde + gültiger Schwimmnachweis
                    strUrk = ""
                    ' In points mode the Urk. column shows the group sum whenever it is above 0,
                    ' and byUrkunde is ignored. Otherwise only byUrkunde decides, in two ranges.
                    If flag_Punkte_anzeigen Then
                        If Punkte > 0 Then strUrk = Punkte.ToString
                    ElseIf .byUrkunde > 0 And .byUrkunde < 4 Then
                        ' For byUrkunde 1 to 3 the swimming proof picks the text. Example:
                        ' byUrkunde 2 with bySchwimmnachweisOK 1 shows strUrkunde(2); with any
                        ' other proof value it shows strUrkAbk(2).
                        If .bySchwimmnachweisOK = 1 Then
                            strUrk = strUrkunde(.byUrkunde)
                        Else
                            strUrk = strUrkAbk(.byUrkunde)
                        End If
                    ' Values 4 to 6 map back onto the same abbreviations by subtracting 3, so
                    ' byUrkunde 5 shows strUrkAbk(2). Any other value, including 0, leaves the
                    ' cell empty.
                    ElseIf .byUrkunde > 3 And .byUrkunde < 7 Then
                        strUrk = strUrkAbk(.byUrkunde - 3)
                    End If

                    Dim strBeh As String = ""
                    If .byBehindert > 0 Then strBeh = "B"

                    ' The DSA count and the J/E column switch at age 18. intAlter 17 gives
                    ' byDSAsJug and "J"; intAlter 18 gives byDSAsErw and "E".
                    Dim byDSAs As Byte = .byDSAsJug
                    Dim strEJ As String = "J"
                    If .intAlter > 17 Then
                        byDSAs = .byDSAsErw
                        strEJ = "E"
                    End If

                    Dim strGS As String = "W"
                    ' Only byGeschlecht 1 gives "M"; every other value, including 0, shows "W".
                    If .byGeschlecht = 1 Then strGS = "M"

                    Dim strSNachweis As String = ""
                    ' A value of 0 or below leaves the cell empty instead of showing "0". The
                    ' start number below follows the same rule.
                    If .intSchwimmnachweis_bis > 0 Then strSNachweis = .intSchwimmnachweis_bis.ToString

                    Dim strStNr As String = ""
                    If .intStNr > 0 Then strStNr = .intStNr.ToString

                    ' Abzeichen aus den Bestellungen
                    Dim flagAbz As Boolean
                    Dim strBiColor As String = ""
                    With Bestellungen(i)
                        ' flagAbz is true if any of the six badges is ordered. The Or operators
                        ' evaluate every operand.
                        flagAbz = .AbzBronzeErw Or .AbzSilberErw Or .AbzGoldErw Or
                                  .AbzBronzeJug Or .AbzSilberJug Or .AbzGoldJug
                        ' Each If overwrites strBiColor, so the highest flag that is set wins.
                        ' With AbzBiColor5 and AbzBiColor20 both set, the cell shows "20". Later,
                        ' strBiColor <> "" fills the check column next to it.
                        If .AbzBiColor5 Then strBiColor = "5"
                        If .AbzBiColor10 Then strBiColor = "10"
                        If .AbzBiColor15 Then strBiColor = "15"
                        If .AbzBiColor20 Then strBiColor = "20"
                        If .AbzBiColor25 Then strBiColor = "25"
                        If .AbzBiColor30 Then strBiColor = "30"
                        If .AbzBiColor35 Then strBiColor = "35"
                        If .AbzBiColor40 Then strBiColor = "40"
                        If .AbzBiColor45 Then strBiColor = "45"
                        If .AbzBiColor50 Then strBiColor = "50"
                        If .AbzBiColor55 Then strBiColor = "55"
                        If .AbzBiColor60 Then strBiColor = "60"
                        If .AbzBiColor65 Then strBiColor = "65"
                        If .AbzBiColor70 Then strBiColor = "70"
                        If .AbzBiColor75 Then strBiColor = "75"
                        If .AbzBiColor80 Then strBiColor = "80"
                    End With
                    Dim strAbz As String = ""
                    ' The badge name needs both an ordered badge and a certificate value of 1 to
                    ' 3. byUrkunde 4 to 6 gives an empty cell here even when a badge is ordered.
                    If flagAbz And .byUrkunde > 0 And .byUrkunde < 4 Then strAbz = strUrkunde(.byUrkunde)

                    ' DSAfertig is a shared field, overwritten for every row. A record counts as
                    ' finished when byUrkunde is 1 to 3 and flag_verbessern is not set.
                    DSAfertig = .byUrkunde > 0 And .byUrkunde < 4 And Not .flag_verbessern

                    lfdNr += 1
                    ' The argument order must match the column order of DaGr_Erwerber. The index i
                    ' lands in column 1 (xDSNr), which the filters, click handlers and date
                    ' deletion read back to find the record. The last argument is true only when
                    ' both Weg and Ort are non-empty.
                    DaGr_Erwerber.Rows.Add(lfdNr, i, strStNr, strBeh, .BehinderungsKlasse, .flag_Gast,
                                           .flag_Datenweitergabesperre, .flag_Fotosperre, .intRiege,
                                           .Nachname, .Vorname, .intAlter, .AK, strGS, strEJ,
                                           .Sparte, .Gruppe1, .Gruppe2, .Klasse, byDSAs, strSNachweis,
                                           False, strUrk, strGrp(1), strGrp(2), strGrp(3), strGrp(4),
                                           Datum_oder_leer(.dtLaufzettelgedruckt), Datum_oder_leer(.dtPrüfkartegedruckt),
                                           Datum_oder_leer(.dtUrkundendatei_geschrieben), Datum_oder_leer(.dtUrkundegedruckt),
                                           DSAfertig, flagAbz, strAbz, strBiColor <> "", strBiColor,
                                           .Weg <> "" And .Ort <> "")
                    mylistTabelleStatusDS.Add(i)
                End With
            Next i

            .Visible = True
        End With

        ' Anzahl_DS_anzeigen sets the visible-row and gesperrt counters for the freshly filled
        ' grid.
        Anzahl_DS_anzeigen()

    End Sub

    ''' <summary>
    ''' Leere Datumsfelder (Date-Minimum) bleiben in der Tabelle leer.
    ''' </summary>
    Private Function Datum_oder_leer(dt As Date) As Object
        ' A Date cannot be null, so comparing with Nothing tests for the default Date value, which
        ' is how unset dates are stored. Returning Nothing leaves the cell blank instead of
        ' showing that minimum date.
        If dt = Nothing Then Return Nothing
        Return dt
    End Function

    ''' <summary>
    ''' Füllt DaGr_BJS: Punkte, Urkunde und je Disziplin "Wert / Punkte". Nicht aktivierte Disziplinen
    ''' werden mit "XXX" gekennzeichnet.
    ''' </summary>
    Public Sub GridErwerber_BJS_füllen()

        Dim lfdNr As Integer = 0

        mylistTabelleStatusDS.Clear()

        With DaGr_BJS
            .Visible = False
            .Rows.Clear()

            For i As Integer = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    ' nur die im BJS-Modus aktiven Datensätze (wie die Startlisten), gesperrte nicht
                    If .Nachname = "|" Or String.IsNullOrEmpty(.Nachname) Or .byaktiv <> 1 Or .byGesperrt = 1 Then Continue For

                    lfdNr += 1
                    Dim strBeh As String = ""
                    Dim strBehKl As String = ""
                    ' The class text comes from strBehindertenklasse_BJS, indexed by byBJS_BehKl.
                    ' It is looked up only for values above 0, and "B" is set together with it.
                    If .byBJS_BehKl > 0 Then
                        strBeh = "B"
                        strBehKl = strBehindertenklasse_BJS(.byBJS_BehKl)
                    End If
                    Dim strGS As String = "W"
                    If .byGeschlecht = 1 Then strGS = "M"
                    Dim strStNr As String = ""
                    If .intStNr > 0 Then strStNr = .intStNr.ToString
                    Dim strUrk As String = ""
                    If .byBJS_Urkunde > 0 Then strUrk = strBJS_Bez_Urkunde(.byBJS_Urkunde)

                    ' Rows.Add returns the index of the new row. The discipline and print columns
                    ' below are then filled by name through that index z. Column 1 again holds the
                    ' record index i.
                    Dim z As Integer = DaGr_BJS.Rows.Add(lfdNr, i, strStNr, strBeh, strBehKl, .intRiege,
                                                         .Nachname, .Vorname, .intAlter, strGS, .Klasse,
                                                         .Gruppe1, .Gruppe2, int_BJS_GesamtPunkte(i), strUrk)

                    ' Each of the byAnzahl_MK discipline slots is mapped to a column by its name;
                    ' names without a column are skipped. A deactivated discipline shows "XXX"
                    ' even if a value exists. An activated one with an empty value stays blank.
                    ' Otherwise value and points are joined, e.g. "4,20 / 35".
                    For m As Integer = 1 To byAnzahl_MK
                        Dim strSpalte As String = FuncBJS_Spalte(strDisziplinMK(m, i))
                        If strSpalte <> "" Then
                            If ClassDSA.FuncBJS_Disziplin_aktiviert(strDisziplinMK(m, i)) Then
                                If strWerteMK(m, i) <> "" Then
                                    DaGr_BJS.Item(strSpalte, z).Value = strWerteMK(m, i) & " / " & intPunkteMK(m, i)
                                End If
                            Else
                                DaGr_BJS.Item(strSpalte, z).Value = "XXX"
                            End If
                        End If
                    Next m

                    ' The two checkbox columns are true exactly when the stored print marker
                    ' string for the record is non-empty.
                    DaGr_BJS.Item("xLFZ", z).Value = BJS_Laufzettel_gedruckt(i) <> ""
                    DaGr_BJS.Item("xUrk", z).Value = BJS_Urkunde_gedruckt(i) <> ""
                    mylistTabelleStatusDS.Add(i)
                End With
            Next i

            .Visible = True
        End With

        Anzahl_DS_anzeigen()

    End Sub

    ''' <summary>
    ''' Ordnet einer BJS-Disziplin die Spalte von DaGr_BJS zu ("" = keine Spalte).
    ''' </summary>
    Private Function FuncBJS_Spalte(strDisziplin As String) As String
        ' Contains is a case-sensitive substring test, and the first match in this order wins, so
        ' the order decides for any name containing several keys. Example: a name with "Kugel"
        ' gives "xkugel". A name matching none, or an empty name, returns "", and the caller then
        ' writes nothing.
        If String.IsNullOrEmpty(strDisziplin) Then Return ""
        If strDisziplin.Contains("Schleuder") Then Return "xschleuderball"
        If strDisziplin.Contains("Schlag") Then Return "xschlagball"
        If strDisziplin.Contains("Wurf") Then Return "xwurfball"
        If strDisziplin.Contains("Kugel") Then Return "xkugel"
        If strDisziplin.Contains("Weit") Then Return "xWeit"
        If strDisziplin.Contains("Hoch") Then Return "xhoch"
        If strDisziplin.Contains("3000") Then Return "x3000"
        If strDisziplin.Contains("2000") Then Return "x2000"
        If strDisziplin.Contains("1000") Then Return "x1000"
        If strDisziplin.Contains("800") Then Return "x800"
        If strDisziplin.Contains("100m") Then Return "x100"
        If strDisziplin.Contains("75m") Then Return "x75"
        If strDisziplin.Contains("50m") Then Return "x50"
        Return ""
    End Function

    ''' <summary>
    ''' Füllt DaGr_MK. Ab Spalte bySpalteMK_mit_Disziplinen folgt je Disziplin des Mehrkampfs eine
    ''' Spalte mit "Wert / Punkte".
    ''' </summary>
    Public Sub GridErwerber_MK_füllen()

        Dim lfdNr As Integer = 0
        ' Columns 0 to 15 are the fixed columns filled by the 16 values of Rows.Add below, so the
        ' discipline columns start at index 16.
        Dim ersteSpalte As Integer = 16

        mylistTabelleStatusDS.Clear()

        With DaGr_MK
            .Visible = False
            .Rows.Clear()

            ' Disziplinspalten neu aufbauen; die MK-Drucke beginnen ihre Disziplinspalten hier
            bySpalteMK_mit_Disziplinen = ersteSpalte
            ' Columns are removed from the end until only the fixed ones remain. Without this,
            ' columns from an earlier fill would stay when byAnzahl_MK is smaller now.
            Do While .Columns.Count > ersteSpalte
                .Columns.RemoveAt(.Columns.Count - 1)
            Loop
            For m As Integer = 1 To byAnzahl_MK
                Dim strKopf As String = ""
                ' The header is the discipline name of the first record, by array index, whose
                ' slot m is filled. If no record fills slot m, the header becomes "Disziplin "
                ' plus m.
                For i As Integer = 0 To DSA.maxDimDaten
                    If strDisziplinMK(m, i) <> "" Then
                        strKopf = strDisziplinMK(m, i)
                        Exit For
                    End If
                Next i
                If strKopf = "" Then strKopf = "Disziplin " & m
                .Columns.Add("xMKDisziplin" & m, strKopf)
                .Columns(.Columns.Count - 1).Width = 80
            Next m

            For i As Integer = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    ' nur die im MK-Modus aktiven Datensätze (wie Dateneingabe und Startlisten), gesperrte nicht
                    If .Nachname = "|" Or String.IsNullOrEmpty(.Nachname) Or .byaktiv <> 1 Or .byGesperrt = 1 Then Continue For

                    lfdNr += 1
                    Dim strBeh As String = ""
                    If .byBehindert > 0 Then strBeh = "B"
                    Dim strGS As String = "W"
                    If .byGeschlecht = 1 Then strGS = "M"
                    Dim strRiege As String = ""
                    If .intRiege > 0 Then strRiege = .intRiege.ToString
                    Dim strStNr As String = ""
                    If .intStNr > 0 Then strStNr = .intStNr.ToString
                    Dim strUrk As String = ""
                    ' Only byMKUrkunde 1 to 3 gives a certificate name. The points column reuses
                    ' int_BJS_GesamtPunkte, as the BJS table does.
                    If byMKUrkunde(i) > 0 And byMKUrkunde(i) < 4 Then strUrk = strUrkunde(byMKUrkunde(i))

                    Dim z As Integer = DaGr_MK.Rows.Add(lfdNr, i, strStNr, strBeh, .Nachname, .Vorname, .intAlter,
                                                        .AK, strGS, strRiege, .Sparte, .Gruppe1, .Gruppe2, .Klasse,
                                                        int_BJS_GesamtPunkte(i), strUrk)
                    For m As Integer = 1 To byAnzahl_MK
                        If strWerteMK(m, i) <> "" Then
                            ' Slot m is written to column ersteSpalte + m − 1, so m = 1 goes to
                            ' column 16 and m = 3 to column 18. This matches the order in which
                            ' the columns were added above.
                            DaGr_MK.Item(ersteSpalte + m - 1, z).Value = strWerteMK(m, i) & " / " & intPunkteMK(m, i)
                        End If
                    Next m
                    mylistTabelleStatusDS.Add(i)
                End With
            Next i

            .Visible = True
        End With

        ' Gruppe2_setzen runs after all rows exist and before the rows are counted.
        Gruppe2_setzen()
        Anzahl_DS_anzeigen()

    End Sub

    Sub GridBJS_Reset()
        ' Both wrappers pass the grid and the name of its surname column, which Grid_Reset_BJS_MK
        ' sorts by.
        Grid_Reset_BJS_MK(DaGr_BJS, "xBJSNachname")
    End Sub

    Sub GridMK_Reset()
        Grid_Reset_BJS_MK(DaGr_MK, "xMKNachname")
    End Sub

    ''' <summary>
    ''' Wie GridErwerber_Reset: alle Zeilen zeigen, gesperrte Datensätze ausblenden, nach Nachname
    ''' ordnen und zählen.
    ''' </summary>
    Private Sub Grid_Reset_BJS_MK(grid As DataGridView, strSpalteName As String)
        With grid
            .MultiSelect = False
            ' An empty grid is left unchanged; only lbl_Moment is hidden, at the end.
            If .RowCount > 0 Then
                .Visible = False
                lbl_Moment.Visible = True
                ' DoEvents lets the hidden grid and the lbl_Moment label repaint before the loop
                ' blocks the UI thread.
                Application.DoEvents()
                For iRows As Integer = 0 To .RowCount - 1
                    .Rows(iRows).Visible = True
                    ' Each row is first made visible, and gesperrte ones are hidden again, so
                    ' every earlier filter is undone. Column 1 holds the record index in both the
                    ' BJS and the MK grid.
                    If Erwerber(CInt(.Item(1, iRows).Value)).byGesperrt = 1 Then .Rows(iRows).Visible = False
                Next
                .Sort(.Columns(strSpalteName), System.ComponentModel.ListSortDirection.Ascending)
                ' strSortierung keeps the header text of the sort column, as a header click would.
                strSortierung = .Columns(strSpalteName).HeaderText
                Anzahl_DS_anzeigen()
            End If
        End With
        lbl_Moment.Visible = False
    End Sub

    ''' <summary>
    ''' Zählt die sichtbaren Zeilen der Tabelle des aktiven Modus und die gesperrten Datensätze und
    ''' zeigt die Tabelle wieder an.
    ''' </summary>
    Public Sub Anzahl_DS_anzeigen()
        ' The grid is chosen from the mode flags, with BJS taking precedence over MK, the same way
        ' as in the other mode switches in this file.
        Dim grid As DataGridView = DaGr_Erwerber
        If DSA.flag_BJS_Modus Then
            grid = DaGr_BJS
        ElseIf DSA.flag_MK_Modus Then
            grid = DaGr_MK
        End If

        Dim anzahl As Integer = 0
        ' Only visible rows are counted, so the label shows the size of the current filter.
        For i As Integer = 0 To grid.RowCount - 1
            If grid.Rows(i).Visible Then anzahl += 1
        Next
        lbl_Anzahl_DS_im_Grid.Text = anzahl.ToString

        Dim gesperrt As Integer = 0
        For i As Integer = 0 To DSA.maxDimDaten
            ' Gesperrte records are counted over the whole Erwerber array, not only over the grid,
            ' leaving out slots whose Nachname is "|".
            If Erwerber(i).byGesperrt = 1 And Erwerber(i).Nachname <> "|" Then gesperrt += 1
        Next
        lbl_GesperrteDS.Text = gesperrt.ToString

        ' Every filter in this file hides the grid before its loop and relies on this call to hide
        ' lbl_Moment and show the grid again.
        lbl_Moment.Visible = False
        grid.Visible = True
    End Sub

#End Region

#Region "Filter DSA"

    ''' <summary>
    ''' Blendet in DaGr_Erwerber nur die nicht gesperrten Datensätze ein, für die bedingung gilt.
    ''' </summary>
    Private Sub DSA_Tabelle_filtern(bedingung As Func(Of Integer, Boolean), strText As String)
        ' The order group is hidden for every filter; rdb_Urkunden_bestellen_MouseUp shows it
        ' again after calling this routine.
        grp_Urkunden_bestellen.Visible = False
        mylistTabelleStatusDS.Clear()
        ' All three filter texts are replaced by the option text, not appended, unlike a
        ' right-click filter, which adds to them.
        strFilter = strText
        strSuchbegriff_Filter = strText
        strFilterSpartenfürDruck = strText

        With DaGr_Erwerber
            ' With no rows the routine returns here. The texts above are already set, the grid is
            ' not hidden and the counter is not refreshed.
            If .RowCount = 0 Then Exit Sub
            .Visible = False
            lbl_Moment.Visible = True
            lbl_Moment.BringToFront()
            Application.DoEvents()
            For i As Integer = 0 To .RowCount - 1
                Dim intDS As Integer = CInt(.Item("xDSNr", i).Value)
                ' Every row is evaluated afresh, so hiding from earlier right-clicks or searches
                ' is discarded. Gesperrte rows are always hidden, and AndAlso means bedingung is
                ' not called for them. The visible record indices are collected again in row
                ' order.
                .Rows(i).Visible = Erwerber(intDS).byGesperrt = 0 AndAlso bedingung(intDS)
                If .Rows(i).Visible Then mylistTabelleStatusDS.Add(intDS)
            Next
        End With
        btn_Sperre.Enabled = True
        btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
        btn_Reset_Grid_Erwerber.Enabled = True
        Anzahl_DS_anzeigen()
    End Sub

    Private Function FuncUrkunde_vorhanden(intDS As Integer) As Boolean
        ' Only byUrkunde 1 to 3 counts; values 4 to 6 have their own option in
        ' Urkundeninhaber_filtern.
        Return Erwerber(intDS).byUrkunde > 0 And Erwerber(intDS).byUrkunde < 4
    End Function

    ''' <summary>
    ''' nur Bicolor 5, 10, 15 ...: die Zahl der DSAs ist ein Vielfaches von 5.
    ''' </summary>
    Private Function FuncBicolor(intDS As Integer) As Boolean
        ' With chk_Bicolor unchecked every record passes, so this test narrows nothing.
        If Not chk_Bicolor.Checked Then Return True
        Dim byDSAs As Integer = Erwerber(intDS).byDSAsJug
        If Erwerber(intDS).intAlter > 17 Then byDSAs = Erwerber(intDS).byDSAsErw
        ' Examples: 10 passes; 7 fails because 7 Mod 5 is 2; 0 fails the test for at least 5.
        Return byDSAs >= 5 And byDSAs Mod 5 = 0
    End Function

    Private Sub rdb_DS_SNachw_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_DS_mit_SNachw.CheckedChanged, rdb_DS_ohne_SNachw.CheckedChanged
        ' CheckedChanged fires both for the button losing its check and for the one gaining it.
        ' Returning for the unchecked sender keeps the filter from running for the button being
        ' left.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        If rdb_DS_mit_SNachw.Checked Then
            DSA_Tabelle_filtern(Function(n) Erwerber(n).bySchwimmnachweisOK = 1, rdb_DS_mit_SNachw.Text)
        Else
            DSA_Tabelle_filtern(Function(n) Erwerber(n).bySchwimmnachweisOK <> 1, rdb_DS_ohne_SNachw.Text)
        End If
    End Sub

    Private Sub rdb_Urkundeninhaber_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Urkundeninhaber.CheckedChanged, rdb_Urkundeninhaber_mit_SNachw.CheckedChanged, rdb_Urkundeninhaber_ohne_SNachw.CheckedChanged
        ' As above, only the newly checked button proceeds, and the filter itself reads which of
        ' the three is checked.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        Urkundeninhaber_filtern()
    End Sub

    Private Sub Urkundeninhaber_filtern()
        If rdb_Urkundeninhaber.Checked Then
            ' Each of the three options is combined with FuncBicolor. The third option selects
            ' byUrkunde 4 to 6 instead of 1 to 3, with no proof check.
            DSA_Tabelle_filtern(Function(n) FuncUrkunde_vorhanden(n) And FuncBicolor(n), rdb_Urkundeninhaber.Text)
        ElseIf rdb_Urkundeninhaber_mit_SNachw.Checked Then
            DSA_Tabelle_filtern(Function(n) FuncUrkunde_vorhanden(n) And Erwerber(n).bySchwimmnachweisOK = 1 And FuncBicolor(n), rdb_Urkundeninhaber_mit_SNachw.Text)
        ElseIf rdb_Urkundeninhaber_ohne_SNachw.Checked Then
            DSA_Tabelle_filtern(Function(n) Erwerber(n).byUrkunde > 3 And Erwerber(n).byUrkunde < 7 And FuncBicolor(n), rdb_Urkundeninhaber_ohne_SNachw.Text)
        End If
    End Sub

    ''' <summary>
    ''' Ein erneuter Mausklick auf die bereits gewählte Option filtert die Tabelle noch einmal, z.B.
    ''' nach einer Änderung der Daten.
    ''' </summary>
    Private Sub rdb_Filter_MouseUp(sender As Object, e As MouseEventArgs) Handles rdb_DS_mit_SNachw.MouseUp, rdb_DS_ohne_SNachw.MouseUp, rdb_Urkundeninhaber.MouseUp, rdb_Urkundeninhaber_mit_SNachw.MouseUp, rdb_Urkundeninhaber_ohne_SNachw.MouseUp
        Dim rdb As RadioButton = CType(sender, RadioButton)
        ' A click on an option that is already checked raises no CheckedChanged, so this handler
        ' is what re-runs the filter for it.
        If Not rdb.Checked Then Exit Sub
        If rdb Is rdb_DS_mit_SNachw Or rdb Is rdb_DS_ohne_SNachw Then
            rdb_DS_SNachw_CheckedChanged(rdb, e)
        Else
            Urkundeninhaber_filtern()
        End If
    End Sub

    Private Sub chk_Bicolor_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Bicolor.CheckedChanged
        ' The checkbox refilters only while one of the three certificate options is active.
        ' Otherwise its state takes effect at the next filter run.
        If rdb_Urkundeninhaber.Checked Or rdb_Urkundeninhaber_mit_SNachw.Checked Or rdb_Urkundeninhaber_ohne_SNachw.Checked Then
            Urkundeninhaber_filtern()
        End If
    End Sub

    ''' <summary>
    ''' Zeigt die Datensätze, denen noch genau NumericUpDown1 Gruppen fehlen.
    ''' </summary>
    Private Sub rdb_fehlendeGruppen_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_fehlendeGruppen.CheckedChanged
        If Not rdb_fehlendeGruppen.Checked Then Exit Sub
        Fehlende_Gruppen_filtern()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If rdb_fehlendeGruppen.Checked Then Fehlende_Gruppen_filtern()
    End Sub

    Private Sub Fehlende_Gruppen_filtern()
        ' The value is read once and captured by the lambda, so the count used for every row and
        ' the one in the filter text are the same.
        Dim anzahl As Integer = CInt(NumericUpDown1.Value)
        DSA_Tabelle_filtern(Function(n)
                                Dim fehlt As Integer = 0
                                If Sportwerte(n).byStufe1 = 0 Then fehlt += 1
                                If Sportwerte(n).byStufe2 = 0 Then fehlt += 1
                                If Sportwerte(n).byStufe3 = 0 Then fehlt += 1
                                If Sportwerte(n).byStufe4 = 0 Then fehlt += 1
                                ' Example: levels 2, 0, 1, 0 give fehlt 2, so the record is shown
                                ' only when NumericUpDown1 is 2. A value of 0 shows records that
                                ' have all four groups.
                                Return fehlt = anzahl
                            End Function, "es fehlen noch " & anzahl & " Gruppe/Gruppen")
    End Sub

    ''' <summary>
    ''' Urkunden bestellen: zeigt die Urkundeninhaber, die noch nicht gemeldet wurden, und die Knöpfe
    ''' für Urkundendatei und Gruppenprüfkarte.
    ''' </summary>
    Private Sub rdb_Urkunden_bestellen_MouseUp(sender As Object, e As MouseEventArgs) Handles rdb_Urkunden_bestellen.MouseUp
        If Not rdb_Urkunden_bestellen.Checked Then Exit Sub
        ' Comparing with Nothing selects records whose certificate-file date is still the default
        ' Date, meaning it was never written or was cleared with btn_Flags_löschen.
        DSA_Tabelle_filtern(Function(n) FuncUrkunde_vorhanden(n) And Erwerber(n).dtUrkundendatei_geschrieben = Nothing, rdb_Urkunden_bestellen.Text)
        grp_Urkunden_bestellen.Visible = True
        ' The group is shown after the filter call because DSA_Tabelle_filtern always hides it
        ' first.
        grp_Urkunden_bestellen.BringToFront()
    End Sub

    Private Sub rdb_alle_DS_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_alle_DS.CheckedChanged
        ' beim Abwählen die Knöpfe für Urkunden bestellen ausblenden
        If Not rdb_Urkunden_bestellen.Checked Then grp_Urkunden_bestellen.Visible = False
    End Sub

    Private Sub rdb_DS_Leistungen_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_DS_mit_Leistungen.CheckedChanged, rdb_DS_ohne_Leistungen.CheckedChanged
        ' Der Filter läuft über Click; hier nur der Text für den Ausdruck
        Dim rdb As RadioButton = CType(sender, RadioButton)
        ' Only the print and search texts change and the reset button is enabled; no rows are
        ' hidden here.
        If rdb.Checked Then
            strFilterSpartenfürDruck = rdb.Text
            strSuchbegriff_Filter = rdb.Text
            btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
            btn_Reset_Grid_Erwerber.Enabled = True
        End If
    End Sub

#End Region

#Region "Tabellenereignisse"

    Private Sub DaGr_Erwerber_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Erwerber.ColumnHeaderMouseClick
        If DaGr_Erwerber.RowCount = 0 Then Exit Sub
        ' Spalte_Grid_erwerber is shared with the search box, so the next Enter in tb_Suchen
        ' searches the clicked column. The grid itself does the sorting.
        Spalte_Grid_erwerber = e.ColumnIndex
        strSortierung = DaGr_Erwerber.Columns(e.ColumnIndex).HeaderText
        strSpalte_Grid_Status = strSortierung
        lbl_Spalte_Sortierung.Text = "suchen in Spalte " & strSortierung
        Anzahl_DS_anzeigen()
    End Sub

    Private Sub DaGr_BJS_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_BJS.ColumnHeaderMouseClick
        If DaGr_BJS.RowCount = 0 Then Exit Sub
        Spalte_Grid_erwerber = e.ColumnIndex
        strSortierung = DaGr_BJS.Columns(e.ColumnIndex).HeaderText
        strSpalte_Grid_Status = strSortierung
        ' Sorting by the points column enables series printing, so the certificates come out in
        ' point order. Nothing here disables the button again.
        If strSortierung = "Pkte." Then btn_BJS_Urkunde_Serie_drucken.Enabled = True
        lbl_Spalte_Sortierung.Text = "suchen in Spalte " & strSortierung
        Anzahl_DS_anzeigen()
    End Sub

    ''' <summary>
    ''' Rechte Maustaste filtert nach dem Zellinhalt (bei den Datumsspalten wird "Datum löschen"
    ''' vorbereitet), linke Maustaste wählt den Datensatz und zeigt bei Grp. 1-4 Disziplin und Leistung.
    ''' </summary>
    Private Sub DaGr_Erwerber_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Erwerber.CellMouseClick
        ' Clicks on a column header or row header report −1 and are ignored.
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub

        With DaGr_Erwerber
            ' DS is set on every click, right or left, from the hidden record-index column.
            DS = CInt(.Item("xDSNr", e.RowIndex).Value)
            Dim strSpalte As String = .Columns(e.ColumnIndex).Name

            If e.Button = MouseButtons.Right Then
                btn_Sperre.Enabled = True
                intSpalteNr = e.ColumnIndex
                ' FormattedValue is compared, so dates and checkboxes match by their displayed
                ' text. The same property is used in the loop below.
                strSuchbegriff = CStr(.Item(e.ColumnIndex, e.RowIndex).FormattedValue)
                strSuchbegriff_Filter = strSuchbegriff
                strSortierung = .Columns(e.ColumnIndex).HeaderText
                strSpalte_Grid_Status = strSortierung
                ' Both texts are appended to, so consecutive right-clicks build a chain of
                ' criteria for the printout instead of replacing it.
                strFilter = strFilter & "  /  " & strSuchbegriff
                strFilterSpartenfürDruck = strFilterSpartenfürDruck & strSortierung & " " & strSuchbegriff & " / "
                If strSpalte = "xSparte" Then
                    ' A right-click in the Sparte column also stores the value for
                    ' PLUSOrganisation and for the creation of Riegen.
                    PLUSOrganisation = strSuchbegriff
                    strSparte_für_Riegen_erstellung = strSuchbegriff
                End If

                ' Datumsspalten: Datum löschen vorbereiten
                If strSpalte = "xLaufzettelgedruckt" Or strSpalte = "xPrüfkartegedruckt" Or
                   strSpalte = "xUrkundendatei" Or strSpalte = "xUrkundegedruckt" Then
                    StrSortierungDatum = strSpalte
                    strSpalteUrkunde = .Columns(e.ColumnIndex).HeaderText
                    ' An empty date cell holds Nothing (see Datum_oder_leer), and CDate would fail
                    ' on it, so dtFlag_löschen gets the default Date instead.
                    If .Item(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
                        dtFlag_löschen = CDate(.Item(e.ColumnIndex, e.RowIndex).Value)
                    Else
                        dtFlag_löschen = Nothing
                    End If
                    ' Line feeds in the header text are replaced by spaces so the button label
                    ' stays on its two lines.
                    btn_Flags_löschen.Text = "DatumsFlags löschen" & vbCrLf & strSpalteUrkunde.Replace(vbLf, " ")
                    btn_Flags_löschen.Visible = True
                    btn_Flags_löschen.BringToFront()
                End If

                .Visible = False
                lbl_Moment.Visible = True
                lbl_Moment.BringToFront()
                Application.DoEvents()
                ' nur sichtbare Zeilen weiter eingrenzen
                For i As Integer = 0 To .RowCount - 1
                    ' Rows are only ever hidden, never shown, so repeated right-clicks narrow the
                    ' table further. Rows hidden earlier stay hidden even when they match.
                    If CStr(.Item(e.ColumnIndex, i).FormattedValue) <> strSuchbegriff Then .Rows(i).Visible = False
                Next

                btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
                btn_Reset_Grid_Erwerber.Enabled = True
                Anzahl_DS_anzeigen()
            Else
                Flag_Persdaten_change = True
                lbl_disziplinen.Text = ""
                Select Case strSpalte
                    ' Left-clicking a group column shows that group's discipline and value; any
                    ' other column leaves the label empty.
                    Case "xGrp1" : lbl_disziplinen.Text = Sportwerte(DS).Disziplin1 & "  " & Sportwerte(DS).Wert1
                    Case "xGrp2" : lbl_disziplinen.Text = Sportwerte(DS).Disziplin2 & "  " & Sportwerte(DS).Wert2
                    Case "xGrp3" : lbl_disziplinen.Text = Sportwerte(DS).Disziplin3 & "  " & Sportwerte(DS).Wert3
                    Case "xGrp4" : lbl_disziplinen.Text = Sportwerte(DS).Disziplin4 & "  " & Sportwerte(DS).Wert4
                End Select
            End If
        End With
    End Sub

    Private Sub DaGr_BJS_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_BJS.CellMouseClick
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub

        With DaGr_BJS
            If e.Button = MouseButtons.Right Then
                btn_Sperre.Enabled = True
                intSpalteNr = e.ColumnIndex
                ' Unlike the DSA grid, the raw Value is compared here, both for the clicked cell
                ' and in the loop.
                strSuchbegriff = CStr(.Item(e.ColumnIndex, e.RowIndex).Value)
                strSuchbegriff_Filter = strSuchbegriff
                strSortierung = .Columns(e.ColumnIndex).HeaderText
                strSpalte_Grid_Status = strSortierung
                strFilter = strFilter & "  /  " & strSuchbegriff
                strFilterSpartenfürDruck = strFilterSpartenfürDruck & strSortierung & " " & strSuchbegriff & " / "

                .Visible = False
                lbl_Moment.Visible = True
                lbl_Moment.BringToFront()
                Application.DoEvents()
                For i As Integer = 0 To .RowCount - 1
                    If strSuchbegriff <> CStr(.Item(e.ColumnIndex, i).Value) Then .Rows(i).Visible = False
                Next
                btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
                btn_Reset_Grid_Erwerber.Enabled = True
                Anzahl_DS_anzeigen()
            Else
                Flag_Persdaten_change = True
                ' In this grid DS is taken only on a left click, from column 1.
                DS = CInt(.Item(1, e.RowIndex).Value)
                lbl_disziplinen.Text = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Löscht das in der rechts geklickten Datumsspalte gewählte Datum bei allen angezeigten
    ''' Datensätzen.
    ''' </summary>
    Private Sub btn_Flags_löschen_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Flags_löschen.MouseUp
        ' StrSortierungDatum is set only by a right-click on one of the four date columns and is
        ' cleared after each deletion.
        If String.IsNullOrEmpty(StrSortierungDatum) Then
            MsgBox("Es wurde keine Datumsspalte gewählt.", MsgBoxStyle.Information, strPI)
            Exit Sub
        End If
        If MsgBox("Soll das Datum """ & strSpalteUrkunde.Replace(vbLf, " ") & """ bei den " & lbl_Anzahl_DS_im_Grid.Text &
                  " angezeigten Datensätzen gelöscht werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.No Then Exit Sub

        ' A backup is made before any date is changed.
        ClassDSA.Datensicherung_anlegen("Datumsflags löschen", 1)
        Dim anz As Integer = 0
        With DaGr_Erwerber
            For i As Integer = 0 To .RowCount - 1
                ' Only visible rows are changed; hidden ones keep their dates. anz counts the
                ' changed records for the final message.
                If .Rows(i).Visible Then
                    DS = CInt(.Item("xDSNr", i).Value)
                    Select Case StrSortierungDatum
                        ' Setting Nothing stores the default Date, which Datum_oder_leer shows as
                        ' empty and rdb_Urkunden_bestellen treats as not written.
                        Case "xLaufzettelgedruckt" : Erwerber(DS).dtLaufzettelgedruckt = Nothing
                        Case "xPrüfkartegedruckt" : Erwerber(DS).dtPrüfkartegedruckt = Nothing
                        Case "xUrkundendatei" : Erwerber(DS).dtUrkundendatei_geschrieben = Nothing
                        Case "xUrkundegedruckt" : Erwerber(DS).dtUrkundegedruckt = Nothing
                    End Select
                    anz += 1
                End If
            Next
        End With
        ' The records are saved once, after all changes.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        MsgBox(anz & " Datumsflags gelöscht.", MsgBoxStyle.Information, strPI)
        ' The choice is cleared, so the next deletion needs a new right-click on a date column.
        StrSortierungDatum = ""
        btn_Flags_löschen.Text = "DatumsFlags löschen" & vbCrLf & "kein Flag gewählt"
        ' Refilling shows the cleared dates, and the reset then restores the unfiltered view.
        GridErwerber_füllen()
        GridErwerber_Reset()
    End Sub

#End Region

#Region "Suchen"

    Private Sub tb_Suchen_Enter(sender As Object, e As EventArgs) Handles tb_Suchen.Enter
        tb_Suchen.BackColor = Color.Yellow
        tb_Suchen.SelectAll()
    End Sub

    Private Sub tb_Suchen_Leave(sender As Object, e As EventArgs) Handles tb_Suchen.Leave
        tb_Suchen.BackColor = Color.White
    End Sub

    Private Sub tb_Suchen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_Suchen.KeyPress
        ' Enter sucht (KeyDown) und soll nicht wie im Formular zum nächsten Feld springen
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Enter sucht den Text in der Spalte, nach der zuletzt geordnet wurde (Vorgabe Nachname), und
    ''' blendet alle anderen Zeilen aus. Escape setzt die Tabelle zurück.
    ''' </summary>
    Private Sub tb_Suchen_KeyDown(sender As Object, e As KeyEventArgs) Handles tb_Suchen.KeyDown
        If e.KeyCode = Keys.Escape Then
            tb_Suchen.Text = ""
            ' Escape clears the text and runs the reset button's click handler.
            btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' SuppressKeyPress stops the Enter key from being passed on to the control, in addition to
        ' the KeyPress handler above.
        e.SuppressKeyPress = True

        Dim grid As DataGridView = DaGr_Erwerber
        Dim spalte As Integer = DaGr_Erwerber.Columns("xNachname").Index
        If DSA.flag_BJS_Modus Then
            grid = DaGr_BJS
            spalte = DaGr_BJS.Columns("xBJSNachname").Index
        ElseIf DSA.flag_MK_Modus Then
            grid = DaGr_MK
            spalte = DaGr_MK.Columns("xMKNachname").Index
        End If
        ' Spalte_Grid_erwerber is set by a header click in any of the three grids. It is used only
        ' when it is above 0 and inside the current grid's columns; column 0 (the running number)
        ' falls back to the surname column.
        If Spalte_Grid_erwerber > 0 And Spalte_Grid_erwerber < grid.ColumnCount Then spalte = Spalte_Grid_erwerber

        ' Both the search text and each cell are upper-cased, so the search is a case-insensitive
        ' substring test: "mei" matches "Meier". An empty search changes nothing.
        Dim strText As String = tb_Suchen.Text.Trim.ToUpper
        If strText = "" Then Exit Sub
        mylist_Filter = New List(Of String)
        strSuchbegriff_Filter = tb_Suchen.Text.Trim
        strFilterSpartenfürDruck = grid.Columns(spalte).HeaderText & " " & strSuchbegriff_Filter

        With grid
            .Visible = False
            For i As Integer = 0 To .RowCount - 1
                Dim strZelle As String = CStr(.Item(spalte, i).FormattedValue)
                ' Every row is re-evaluated, so a search replaces earlier filters and can show
                ' gesperrte rows again if they match. A cell that is Nothing hides its row.
                .Rows(i).Visible = strZelle IsNot Nothing AndAlso strZelle.ToUpper.Contains(strText)
                ' mylist_Filter collects the matching cell texts, not record indices.
                If .Rows(i).Visible Then mylist_Filter.Add(strZelle)
            Next
        End With
        btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
        btn_Reset_Grid_Erwerber.Enabled = True
        btn_Sperre.Enabled = True
        Anzahl_DS_anzeigen()
    End Sub

#End Region

#Region "Riegen und Startnummern"

    ''' <summary>
    ''' Die eingegebene Riegennummer wird allen angezeigten Datensätzen zugewiesen.
    ''' </summary>
    Private Sub tb_Riegen_Eingabe_Leave(sender As Object, e As EventArgs) Handles tb_Riegen_Eingabe_DSA.Leave, tb_Riegen_Eingabe_BJS.Leave
        Dim tb As TextBox = CType(sender, TextBox)
        tb.BackColor = Color.White
        ' Val reads the leading number, so "12a" gives 12. Text with no leading number, or 0,
        ' gives 0 and nothing is assigned.
        Dim intRiege As Integer = CInt(Val(tb.Text))
        If intRiege = 0 Then Exit Sub

        Dim grid As DataGridView = DaGr_Erwerber
        If DSA.flag_BJS_Modus Then
            grid = DaGr_BJS
        ElseIf DSA.flag_MK_Modus Then
            grid = DaGr_MK
        End If

        If MsgBox("Den " & lbl_Anzahl_DS_im_Grid.Text & " angezeigten Datensätzen die Riege " & intRiege & " zuweisen?",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.No Then Exit Sub

        For i As Integer = 0 To grid.RowCount - 1
            ' Column 1 holds the record index in all three grids. Only the rows shown at the time
            ' of the prompt receive the Riege.
            If grid.Rows(i).Visible Then Erwerber(CInt(grid.Item(1, i).Value)).intRiege = intRiege
        Next
        ' maxRiegen is raised to the new number if needed and never lowered here.
        If intRiege > Einstellungen.maxRiegen Then Einstellungen.maxRiegen = intRiege
        flag_Riegeneinteilung_nutzen = True
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Riegen_speichern()
        tb.Text = ""
        ' GridErwerber_füllen passes on to the BJS or MK table in those modes, so the refill
        ' matches the grid that was changed.
        GridErwerber_füllen()
        GridErwerber_Reset()
    End Sub

    Private Sub tb_Riegen_Eingabe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_Riegen_Eingabe_DSA.KeyPress, tb_Riegen_Eingabe_BJS.KeyPress, tb_Startnummer_Start.KeyPress
        ' nur Ziffern; Enter schließt die Eingabe ab
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            ' Enter moves focus to the next control, which raises Leave on the Riegen boxes and so
            ' starts the assignment.
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            Exit Sub
        End If
        ' Every other key is replaced by what FuncCheckEingabeKey returns for the rule
        ' "alleZahlen".
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
    End Sub

    Private Sub Wettkampfmatrix_öffnen(sender As Object, e As EventArgs) Handles btn_BJS_Wettkampfmatrix.Click, rdb_Wettkampfmatrix_anzeigen.Click
        DruckHandler_löschen()
        With frm_Riegen
            ' The Riegen grid is filled only when Riegen are in use. The matrix is built after
            ' that, and the form is then brought forward.
            .Riegen_anzeigen()
            If flag_Riegeneinteilung_nutzen Then .Grid_Riegen_füllen()
            .Wettkampfmatrix_anzeigen()
            .BringToFront()
            .Show()
        End With
        ' The option is unchecked again, so it can be clicked once more to reopen the matrix.
        rdb_Wettkampfmatrix_anzeigen.Checked = False
    End Sub

    Private Sub chk_Prüferunterschriften_nutzen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Prüferunterschriften_nutzen.CheckedChanged
        DSA.flag_Prüferunterschrift_nutzen = chk_Prüferunterschriften_nutzen.Checked
    End Sub

#End Region

#Region "Urkunden"

    Private Sub btn_Urkundendatei_erstellen_Click(sender As Object, e As EventArgs) Handles btn_Urkundendatei_erstellen.Click
        With Kundendaten
            ' The customer's organisation, club number, DOSB ID and organisation form are passed
            ' on. The refill afterwards shows the updated state in the grid.
            ClassDSA.Urkundendatei_erstellen_DOSB(.Organisation, .Vereinsnummer, .IDNrDOSB, .byOrgForm)
        End With
        GridErwerber_füllen()
    End Sub

    ''' <summary>
    ''' Rechte Maustaste: Hinweis, welche Datensätze in die Urkundendatei kommen.
    ''' </summary>
    Private Sub btn_Urkundendatei_erstellen_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Urkundendatei_erstellen.MouseUp
        ' Only the right mouse button shows the hint; the left click is handled by the Click
        ' event.
        If e.Button <> MouseButtons.Right Then Exit Sub
        MsgBox("In die Urkundendatei werden alle angezeigten Erwerber mit Urkunde und gültigem Schwimmnachweis übernommen," & vbLf &
               "deren Urkunde noch nicht gemeldet oder gedruckt wurde.", MsgBoxStyle.Information, strPI)
    End Sub

    ''' <summary>
    ''' BJS: Sieger- und Ehrenurkunden der angezeigten Tabelle in ihrer Reihenfolge ohne
    ''' Druckvorschau drucken. MK: die Mehrkampfurkunde der Organisation.
    ''' </summary>
    Private Sub btn_BJS_Urkunde_Serie_drucken_Click(sender As Object, e As EventArgs) Handles btn_BJS_Urkunde_Serie_drucken.Click
        Dim grid As DataGridView = DaGr_BJS
        If DSA.flag_MK_Modus Then grid = DaGr_MK

        Dim listDS As New List(Of Integer)
        For i As Integer = 0 To grid.RowCount - 1
            If grid.Rows(i).Visible Then
                Dim intDS As Integer = CInt(grid.Item(1, i).Value)
                ' In BJS mode every visible row with byBJS_Urkunde above 0 is taken; in MK mode
                ' every one with byMKUrkunde above 0. The list keeps the current row order, so
                ' printing follows the current sort and filter.
                If DSA.flag_BJS_Modus And Erwerber(intDS).byBJS_Urkunde > 0 Then listDS.Add(intDS)
                If DSA.flag_MK_Modus And byMKUrkunde(intDS) > 0 Then listDS.Add(intDS)
            End If
        Next
        If listDS.Count = 0 Then
            MsgBox("In der angezeigten Tabelle gibt es keine Urkunden zum Drucken.", MsgBoxStyle.Information, strPI)
            Exit Sub
        End If
        If MsgBox("Es werden >> " & listDS.Count & " << Urkunden ohne Druckvorschau gedruckt." & lf2 & "Funktion fortsetzen?",
                  MsgBoxStyle.Information + MsgBoxStyle.OkCancel, strPA) = MsgBoxResult.Cancel Then Exit Sub

        DruckHandler_löschen()

        For Each intDS As Integer In listDS
            DS = intDS
            ' The handlers are cleared before each record's handler is attached, so each record's
            ' print run is meant to use only its own page handler.
            frm_Dateneingabe.DruckHandler_löschen()
            If DSA.flag_MK_Modus Then
                ClassDSA.Ukunde_MK_extern_auswählen()
                ' If no MK certificate is available, Exit For ends the whole series. The remaining
                ' records are not printed, but the cleanup and refill after the loop still run.
                If Not flag_Urkunde_MK_vorhanden Then Exit For
                PD.DocumentName = "Urkunde MK " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            ElseIf int_BJS_GesamtPunkte(DS) >= int_BJS_PkteGold(DS) Then
                AddHandler PD.PrintPage, AddressOf frm_Dateneingabe.Drucken_Urkunde_BJS_Ehren
                PD.DocumentName = "Ehrenurkunde BJS " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            Else
                AddHandler PD.PrintPage, AddressOf frm_Dateneingabe.Drucken_Urkunde_BJS
                PD.DocumentName = "Urkunde BJS " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
                ' The offset depends on the A4-centred checkbox and is set only for the normal BJS
                ' certificate.
                If chk_Ausdruck_A4_zentriert.Checked Then offset_BuJu_A5 = 0 Else offset_BuJu_A5 = -33
            End If
            With PD
                .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
                .DefaultPageSettings.Landscape = False
            End With
            ' The document prints straight to the main-menu printer, without a preview. DS was set
            ' above because the page handlers read the current record from it.
            PD.Print()
        Next

        frm_Dateneingabe.DruckHandler_löschen()
        ' Only the BJS mode saves the BJS sport values after printing; the MK mode saves nothing
        ' here.
        If DSA.flag_BJS_Modus Then ClassDSA.Sportwerte_BJS_speichern()
        GridErwerber_füllen()
    End Sub

    ''' <summary>
    ''' MK: Ergebnisliste je Altersklasse mit Platzierung nach Punkten.
    ''' </summary>
    Private Sub btn_Drucken_Ergebnisliste_MK_Click(sender As Object, e As EventArgs) Handles btn_Drucken_Ergebnisliste_MK.Click
        With DaGr_Druck_MK
            .Rows.Clear()
            ' Only visible, not gesperrte rows of DaGr_MK are copied. Column 2 gets a placeholder
            ' 0 that the placing step below replaces.
            For i As Integer = 0 To DaGr_MK.RowCount - 1
                If DaGr_MK.Rows(i).Visible Then
                    Dim intDS As Integer = CInt(DaGr_MK.Item(1, i).Value)
                    With Erwerber(intDS)
                        If .byGesperrt = 0 Then
                            Dim strUrk As String = ""
                            If byMKUrkunde(intDS) > 0 And byMKUrkunde(intDS) < 4 Then strUrk = strUrkunde(byMKUrkunde(intDS))
                            DaGr_Druck_MK.Rows.Add(intDS, .AK, 0, .Nachname & ", " & .Vorname, .Sparte, int_BJS_GesamtPunkte(intDS), strUrk)
                        End If
                    End With
                End If
            Next
            If .RowCount = 0 Then Exit Sub

            ' nach AK und Punkten ordnen, dann je AK die Plätze vergeben
            Dim zeilen = (From r As DataGridViewRow In .Rows
                          Order By CStr(r.Cells(1).Value), CInt(r.Cells(5).Value) Descending
                          Select Werte = (From c As DataGridViewCell In r.Cells Select c.Value).ToArray).ToList
            ' The cell values were copied into arrays first, because Rows.Clear discards the rows.
            ' The copy is ordered by AK as text, ascending, then by points, descending.
            .Rows.Clear()
            Dim strAK As String = Nothing
            Dim platz As Integer = 0
            Dim zähler As Integer = 0
            Dim letztePunkte As Integer = -1
            For Each w In zeilen
                ' A new age class restarts the counter and the remembered points, so places start
                ' at 1 in every class.
                If CStr(w(1)) <> strAK Then
                    strAK = CStr(w(1)) : zähler = 0 : letztePunkte = -1
                End If
                zähler += 1
                ' Equal points share a place, and the next place skips ahead: 30, 30, 25 give
                ' places 1, 1, 3.
                If CInt(w(5)) <> letztePunkte Then platz = zähler
                letztePunkte = CInt(w(5))
                w(2) = platz
                .Rows.Add(w)
            Next
        End With

        DruckHandler_löschen()
        ' The page handler is attached after the old ones are cleared, and the preview then
        ' decides whether the list is printed.
        AddHandler PD.PrintPage, AddressOf MK_Ergebnis_drucken
        PD.DocumentName = "MK Ergebnisliste"
        Druck_Vorschau_zeigen()
    End Sub

    ''' <summary>
    ''' Druckvorschau wie in lbl_Drucke_Click (Querformat, Drucker aus dem Hauptmenü).
    ''' </summary>
    Private Sub Druck_Vorschau_zeigen()
        With PD
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = True
        End With
        ' The previous preview dialog is disposed before a new one is created with the current
        ' document name and size.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog With {
            .Size = New System.Drawing.Size(PrintviewWidth, printviewHeight),
            .Text = PD.DocumentName,
            .MinimumSize = New System.Drawing.Size(375, 250),
            .Document = PD
        }
        ' The document is printed only when the preview dialog returns OK.
        If PrintPreviewDialog1.ShowDialog = DialogResult.OK Then PD.Print()
    End Sub

#End Region

End Class
