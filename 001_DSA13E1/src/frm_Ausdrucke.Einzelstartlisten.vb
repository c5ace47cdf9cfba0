' Builds per-discipline start lists for printing and counts how many participants each discipline
' has in the analysis grids. Each routine walks the rows of DaGr_Namen, takes the record index
' from column 0, and filters it by mode: improvement flag and level range for DSA, the active flag
' for BJS, and positive bronze points for MK. It then looks up the discipline for the record's
' gender and drops it when the bronze condition for its age class is "x". The print routines fill
' DaGr_DisziplinDrucken and end in Startformular_Auswahl_drucken, which sets up PD and attaches
' one PrintPage handler chosen by byStartliste. The counting routines add to the shared
' Summe_Teilnehmer_Diszplin, which DaGr_aktive_Disziplinen_setzen resets before each discipline
' and writes into the group grids.
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

#Region "Einzelstartliste Analyse *****************************************************************************"

    ''' <summary>
    ''' EInzelstartlisten DSA drucken
    ''' </summary>
    Private Sub Drucken_Einzelstartlisten_DSA(ByVal strdisziplin As String, ByVal Gruppe As Byte)

#Region "Disziplinparameter ermitteln"
        Dim xDS As Integer
        Dim Sp_bedingung As Boolean = False
        DruckHandler_löschen()
        ' When this stays True the xWert sort runs ascending; groups with a zero placeholder
        ' switch it to False, giving a descending sort.
        Dim Leistung_absteigend As Boolean = True
        ' The template lookup and the choice of placeholder and sort order happen once, on the
        ' first record that passes the filter, so they use that record's gender for the
        ' maxDisziplinen and byStartlistenvordruck lookups.
        Dim flag_erster_Durchgang As Boolean = False
        ' Placeholder for records without a recorded value; a run of nines sorts behind real
        ' values in an ascending sort, while the zero strings set below sort behind them in a
        ' descending one.
        Dim Wert As String = "9999999999"

#End Region

#Region "Sp_Daten ordnen "

        With DaGr_Namen
            DaGr_DisziplinDrucken.Rows.Clear()
            For xR = 0 To .RowCount - 1

                ' Column 0 holds the record index used for Erwerber, Sportwerte and the value
                ' lookups below.
                xDS = DaGr_Namen(0, xR).Value
                Sp_bedingung = False

                ' Only records flagged for improvement qualify; Gruppe picks which level field is
                ' tested against the inclusive range byStufe_unten to byStufe_oben. For example,
                ' with a range of 1 to 3 and byStufe2 = 2, the record passes for Gruppe 2. A
                ' Gruppe outside 1 to 4 lets no record through.
                If Erwerber(xDS).flag_verbessern = True Then
                    Select Case Gruppe
                        Case 1
                            If Sportwerte(xDS).byStufe1 >= byStufe_unten And Sportwerte(xDS).byStufe1 <= byStufe_oben Then Sp_bedingung = True
                        Case 2
                            If Sportwerte(xDS).byStufe2 >= byStufe_unten And Sportwerte(xDS).byStufe2 <= byStufe_oben Then Sp_bedingung = True
                        Case 3
                            If Sportwerte(xDS).byStufe3 >= byStufe_unten And Sportwerte(xDS).byStufe3 <= byStufe_oben Then Sp_bedingung = True
                        Case 4
                            If Sportwerte(xDS).byStufe4 >= byStufe_unten And Sportwerte(xDS).byStufe4 <= byStufe_oben Then Sp_bedingung = True
                    End Select
                End If

                If Sp_bedingung = True Then

                    ' Loads this record's value data before SL_erfüllt_setzen and the condition
                    ' arrays are read for it.
                    ClassDSA.Wertedatei_zum_DS_setzen(xDS)

                    If flag_erster_Durchgang = False Then

                        ' The first discipline index matching the name for this gender selects the
                        ' print template in byStartliste; Startformular_Auswahl_drucken may still
                        ' override it.
                        For x1 As Integer = 1 To maxDisziplinen(Erwerber(xDS).byGeschlecht)
                            If strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) = strdisziplin Then
                                byStartliste = byStartlistenvordruck(Erwerber(xDS).byGeschlecht, x1) ' Arrayabfrage 
                                flag_erster_Durchgang = True
                                Exit For
                            End If
                        Next

                        ' Groups 2 and 4 always use the zero placeholder and descending order;
                        ' group 1 does so only for disciplines containing "Dauer", and group 3
                        ' only for those containing "Turnen".
                        Select Case Gruppe
                            Case 1
                                If strdisziplin.Contains("Dauer") Then
                                    Wert = "0000000"
                                    Leistung_absteigend = False
                                End If
                            Case 2
                                Wert = "000000"
                                Leistung_absteigend = False
                            Case 3
                                If strdisziplin.Contains("Turnen") Then
                                    Wert = "0000000"
                                    Leistung_absteigend = False
                                End If
                            Case 4
                                Wert = "000000"
                                Leistung_absteigend = False
                        End Select
                    End If

                    ' Finds the discipline index for the record's gender; an "x" as bronze
                    ' condition for the age class means the discipline does not apply, so no row
                    ' is added.
                    For x1 As Integer = 0 To maxDisziplinen(Erwerber(xDS).byGeschlecht)
                        If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                            If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, Erwerber(xDS).byAK) = "x" Then

                                SL_erfüllt_setzen(xDS)
                                ' If SL_erfüllt_setzen left no value, the placeholder fills it so
                                ' the xWert column always has something to sort by.
                                If SL_Wert_vorhanden = "" Then SL_Wert_vorhanden = Wert

                                ' Row layout: record index, the bronze, silver and gold conditions
                                ' each prefixed with a letter and the comparison text, the value,
                                ' and the start number. For example, a comparison ">=" with bronze
                                ' condition "3,20" gives "B >= 3,20". Exit For keeps it to one row
                                ' per record.
                                DaGr_DisziplinDrucken.Rows.Add(xDS, "B " + strVergleich(Erwerber(xDS).byGeschlecht, x1) + " " + strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, Erwerber(xDS).byAK), "S " + strVergleich(Erwerber(xDS).byGeschlecht, x1) + " " + strBedingungSilber(Erwerber(xDS).byGeschlecht, x1, Erwerber(xDS).byAK), "G " + strVergleich(Erwerber(xDS).byGeschlecht, x1) + " " + strBedingungGold(Erwerber(xDS).byGeschlecht, x1, Erwerber(xDS).byAK), SL_Wert_vorhanden, Erwerber(xDS).intStNr)
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next
        End With

#End Region

#Region "Drucken"

        ' With neither ordering option checked, rows keep the order of DaGr_Namen.
        If rdb_Ordnung_Leistung.Checked = True Then

            If Leistung_absteigend = True Then
                DaGr_DisziplinDrucken.Sort(DaGr_DisziplinDrucken.Columns("xWert"), System.ComponentModel.ListSortDirection.Ascending)
            Else
                DaGr_DisziplinDrucken.Sort(DaGr_DisziplinDrucken.Columns("xWert"), System.ComponentModel.ListSortDirection.Descending)
            End If
        ElseIf rdb_Ordnung_StartNr.Checked = True Then
            DaGr_DisziplinDrucken.Sort(DaGr_DisziplinDrucken.Columns("xStartNr"), System.ComponentModel.ListSortDirection.Ascending)
        End If

        ' Page setup and handler selection are shared with the BJS and MK lists through the mode
        ' label.
        Startformular_Auswahl_drucken("DSA")
#End Region


    End Sub


    ''' <summary>
    ''' Einzelstartlisten Beim Jugendsportfest drucken
    ''' </summary>
    Private Sub Drucken_Einzelstartliste_BJS(ByVal strdisziplin As String, ByVal Gruppe As Byte)

#Region "Vordruck abfragen"
        Dim xDS As Integer
        Dim alter As Integer
        ' The template is looked up in gender row 2 only, whatever the genders of the listed
        ' records.
        For x2 As Integer = 1 To maxDisziplinen(2)
            If strSportDisziplin(2, x2) = strdisziplin Then
                byStartliste = byStartlistenvordruck(2, x2) ' Arrayabfrage 
                Exit For
            End If
        Next
#End Region


#Region "Datensätze, die in Auswahl passen drucken"

        With DaGr_Namen
            DaGr_DisziplinDrucken.Rows.Clear()
            For xR = 0 To .RowCount - 1
                xDS = DaGr_Namen(0, xR).Value


                ' Only active records are listed; no level range or improvement flag applies here.
                If Erwerber(xDS).byaktiv = 1 Then
                    ' Tabellenarray wird mit der Altersklasse (BJS: Altersgruppe) angesprungen
                    alter = Erwerber(xDS).byAK
                    ' The condition table is indexed by age group, so a group below 1 is read as 1.
                    If alter < 1 Then alter = 1
                    ' All four cases run the same loop, so Gruppe only decides whether records are
                    ' considered at all (1 to 4) or skipped (Case Else).
                    Select Case Gruppe
                        Case 1
                            ' The loop bound comes from byIndexWerteArray while the name
                            ' comparison uses the record's gender row.
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        ' Every column receives only the record index; no
                                        ' condition text, value or start number is stored, and
                                        ' this routine does no sorting.
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case 2
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case 3
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case 4
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case Else
                    End Select
                End If
            Next
        End With

        ' Hands over with the label "BJS", which ends up in the document name.
        Startformular_Auswahl_drucken("BJS")

#End Region
    End Sub


    ''' <summary>
    ''' Einzelstartliste Beim Mehrkampf
    ''' </summary>
    Private Sub Drucken_Einzelstartliste_MK(ByVal strdisziplin As String, ByVal Gruppe As Byte)

        DruckHandler_löschen()

#Region "Vordruck abfragen"
        Dim xDS As Integer
        Dim alter As Integer
        ' Unlike the BJS lookup, this search starts at index 0 of gender row 2.
        For x2 As Integer = 0 To maxDisziplinen(2)
            If strSportDisziplin(2, x2) = strdisziplin Then
                byStartliste = byStartlistenvordruck(2, x2) ' Arrayabfrage 
                Exit For
            End If
        Next
#End Region


#Region "Datensätze, die in Auswahl passen drucken"

        With DaGr_Namen
            DaGr_DisziplinDrucken.Rows.Clear()

            For xR = 0 To .RowCount - 1
                xDS = DaGr_Namen(0, xR).Value
                ' Records qualify only with positive bronze points in int_BJS_PkteBronze; the
                ' active flag is not checked here.
                If int_BJS_PkteBronze(xDS) > 0 Then
                    ' Tabellenarray wird mit alter angesprungen
                    alter = Erwerber(xDS).byAK
                    ' The age class is used without the clamp applied in the BJS list, so a class
                    ' of 0 reads column 0 of the condition table. As in BJS, the four cases are
                    ' identical apart from excluding other Gruppe values.
                    Select Case Gruppe
                        Case 1
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case 2
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case 3
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next
                        Case 4
                            For x1 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strdisziplin = strSportDisziplin(Erwerber(xDS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(Erwerber(xDS).byGeschlecht, x1, alter) = "x" Then
                                        DaGr_DisziplinDrucken.Rows.Add(xDS, xDS, xDS, xDS, xDS)
                                        Exit For
                                    End If
                                End If
                            Next

                        Case Else
                    End Select
                End If
            Next
        End With

        ' Hands over with the label "MK" for the document name.
        Startformular_Auswahl_drucken("MK")
#End Region
    End Sub

    ''' <summary>
    ''' Druckmodus bestimmen und den druck starten
    ''' </summary>
    Private Sub Startformular_Auswahl_drucken(ByVal strModus As String)

        DruckHandler_löschen()

        With PD
            ' Uses the shared strDisziplin value rather than a parameter; for example mode "DSA",
            ' designation "Kreis" and discipline "Weitsprung" give "Startliste DSA Kreis
            ' Weitsprung".
            .DocumentName = "Startliste " + strModus + " " + strBezeichnung_für_Startlisten + " " + strDisziplin
            ' The printer is whatever text the main menu's printer combo box shows.
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

        ' These overrides run in order and the last match wins, so a name containing both
        ' "Zielwurf" and "Lauf" ends up with template 1.
        If strDisziplin = "Drehwurf" Then
            byStartliste = 5
        End If

        If strDisziplin.Contains("Zielwurf") = True Then
            byStartliste = 6
        End If

        If strDisziplin.Contains("Lauf") = True Then
            byStartliste = 1
        End If


#Region "Drucken"

        ' AddHandler adds rather than replaces, so PD.PrintPage keeps earlier handlers unless they
        ' are removed. A byStartliste outside 1 to 6 attaches nothing. Printing itself is not
        ' started here.
        Select Case byStartliste
            Case 1
                AddHandler PD.PrintPage, AddressOf Drucken_SL_Zeitergebnis
            Case 2
                AddHandler PD.PrintPage, AddressOf Drucken_SL_dreiVersuche
            Case 3
                AddHandler PD.PrintPage, AddressOf Drucken_SL_Steinstossen
            Case 4
                AddHandler PD.PrintPage, AddressOf Drucken_SL_Hochsprung
            Case 5
                AddHandler PD.PrintPage, AddressOf Drucken_SL_Zonenweitsprung
            Case 6
                AddHandler PD.PrintPage, AddressOf Drucken_SL_Zielwurf
        End Select
#End Region
    End Sub

#End Region

#Region "Startlisten setzen DSA-Punkte"


    ''' <summary>
    ''' Datensätze je nach Auswahl ermitteln und anzeigen
    ''' </summary>
    Private Sub Startliste_Disziplinen_setzen(ByVal strDisziplin As String, ByVal Gruppe As Byte)

        ' BJS mode is checked before MK mode, and in both the Gruppe argument is not used.
        If DSA.flag_BJS_Modus = True Then
            Startliste_Disziplinen_BJS_setzen(strDisziplin)
            Exit Sub
        End If

        If DSA.flag_MK_Modus = True Then
            Startliste_Disziplinen_MK_setzen(strDisziplin)
            Exit Sub
        End If

        Dim flag_verbessern As Boolean

        With DaGr_Namen
            For i_Kader As Integer = 0 To .RowCount - 1

                ' DS is shared state, not a local, so after the loop it still holds the last row's
                ' record index.
                DS = .Item(0, i_Kader).Value
                flag_verbessern = False

                With Erwerber(DS)

                    ' A record counts only if not locked, active, flagged for improvement and with
                    ' a surname other than "|".
                    If .byGesperrt = 0 And .byaktiv = 1 And .flag_verbessern = True And Not .Nachname = "|" Then

                        ' Same level-range test as in the DSA print list, so counts and printed
                        ' rows select records alike.
                        Select Case Gruppe
                            Case 1
                                If Sportwerte(DS).byStufe1 >= byStufe_unten And Sportwerte(DS).byStufe1 <= byStufe_oben Then flag_verbessern = True
                            Case 2
                                If Sportwerte(DS).byStufe2 >= byStufe_unten And Sportwerte(DS).byStufe2 <= byStufe_oben Then flag_verbessern = True
                            Case 3
                                If Sportwerte(DS).byStufe3 >= byStufe_unten And Sportwerte(DS).byStufe3 <= byStufe_oben Then flag_verbessern = True
                            Case 4
                                If Sportwerte(DS).byStufe4 >= byStufe_unten And Sportwerte(DS).byStufe4 <= byStufe_oben Then flag_verbessern = True
                        End Select

                        If flag_verbessern = True Then

                            ' Value data is loaded for the record before its discipline conditions
                            ' are checked, matching the order used when printing.
                            ClassDSA.Wertedatei_zum_DS_setzen(DS)

                            For x1 As Integer = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                                If strDisziplin = strSportDisziplin(Erwerber(DS).byGeschlecht, x1) Then
                                    If Not strBedingungBronze(.byGeschlecht, x1, .byAK) = "x" Then
                                        ' The counter is never reset here; the caller zeroes it
                                        ' per discipline. Exit For limits each record to one
                                        ' count.
                                        Summe_Teilnehmer_Diszplin += 1
                                        Exit For
                                    End If
                                End If
                            Next

                        End If
                    End If
                End With

            Next
        End With

    End Sub

    ''' <summary>
    ''' Datensätze für MK-Startlsiten sammeln und anzeigen
    ''' </summary>
    Private Sub Startliste_Disziplinen_MK_setzen(ByVal strDisziplin As String)

        Dim flag_ok As Boolean


        With DaGr_Namen
            For i_Kader As Integer = 0 To .RowCount - 1
                DS = .Item(0, i_Kader).Value
                flag_ok = False
                ' Same bronze-points rule as the MK print list, plus the active and not-locked
                ' checks.
                If Erwerber(DS).byaktiv = 1 And Erwerber(DS).byGesperrt = 0 And int_BJS_PkteBronze(DS) > 0 Then

                    ' Unless flag_MK_mit_Behinderte is set, only records with byBehindert = 0 are
                    ' counted.
                    If flag_MK_mit_Behinderte = False Then
                        If Erwerber(DS).byBehindert = 0 Then flag_ok = True
                    Else
                        flag_ok = True
                    End If

                    If flag_ok = True Then

                        With Erwerber(DS)

                            For x2 As Integer = 0 To maxDisziplinen(byIndexWerteArray)

                                ' Runs on every pass of the loop with the same discipline name,
                                ' before the comparison.
                                ClassDSA.Daten_Disziplin_setzen(strDisziplin)

                                If strDisziplin = strSportDisziplin(Erwerber(DS).byGeschlecht, x2) Then
                                    If Not strBedingungBronze(Erwerber(DS).byGeschlecht, x2, Erwerber(DS).byAK) = "x" Then
                                        Summe_Teilnehmer_Diszplin += 1
                                        Exit For
                                    End If
                                End If
                            Next
                        End With

                    End If
                End If
            Next
        End With

    End Sub


    ''' <summary>
    ''' Datensätze für BJS Startlisten ermitteln und anzeigen
    ''' </summary>
    Private Sub Startliste_Disziplinen_BJS_setzen(ByVal strDisziplin As String)

        Dim Varalter As Integer
        Dim flag_ok As Boolean


        With DaGr_Namen
            For i_Kader As Integer = 0 To .RowCount - 1
                DS = .Item(0, i_Kader).Value
                flag_ok = False

                With Erwerber(DS)
                    If .byaktiv = 1 And .byGesperrt = 0 And Not .Nachname = "|" Then

                        ' Startgruppe und DIsziplin checken

                        ' Tabellenarray wird mit der Altersklasse (BJS: Altersgruppe) angesprungen
                        Varalter = .byAK
                        ' This is the same clamp as in the BJS print list: a group below 1 reads
                        ' the row for group 1.
                        If Varalter < 1 Then Varalter = 1

                        ' The radio buttons pick all records, only those with byBehindert = 0, or
                        ' only those above 0; with none checked, nothing is counted.
                        If rdb_alle_DS.Checked = True Then flag_ok = True
                        If rdb_nicht_behinderteDS.Checked = True And .byBehindert = 0 Then flag_ok = True
                        If rdb_behinderteDS.Checked = True And .byBehindert > 0 Then flag_ok = True

                        If flag_ok = True Then

                            For x2 As Integer = 0 To maxDisziplinen(byIndexWerteArray)
                                If strDisziplin = strSportDisziplin(.byGeschlecht, x2) Then
                                    If Not strBedingungBronze(.byGeschlecht, x2, Varalter) = "x" Then
                                        Summe_Teilnehmer_Diszplin += 1
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If
                End With
            Next
        End With

    End Sub

    ''' <summary>
    ''' Fills column 0 of each group grid with the participant count for the discipline named in
    ''' column 1, group by group in the order 1 to 4.
    ''' </summary>
    Private Sub DaGr_aktive_Disziplinen_setzen()

        Dim flag_ok As Boolean

        With DaGr_Gruppe1
            For i_Disziplinen As Integer = 0 To .Rows.Count - 1
                flag_ok = False
                ' Rows with a light-green discipline cell count as active; when the checkbox is
                ' off, every row is processed.
                If chk_Analyse_aktive_Disziplinen.Checked = True And DaGr_Gruppe1(1, i_Disziplinen).Style.BackColor = Color.LightGreen Then
                    flag_ok = True
                End If
                If chk_Analyse_aktive_Disziplinen.Checked = False Then flag_ok = True
                If flag_ok = True Then
                    ' Writes the shared strDisziplin, which Startformular_Auswahl_drucken also
                    ' reads for the document name and template overrides.
                    strDisziplin = DaGr_Gruppe1(1, i_Disziplinen).Value
                    Summe_Teilnehmer_Diszplin = 0
                    Startliste_Disziplinen_setzen(strDisziplin, 1)

                    ' A count of zero leaves the cell as it was, so an earlier number can remain
                    ' visible.
                    If Summe_Teilnehmer_Diszplin > 0 Then
                        DaGr_Gruppe1(0, i_Disziplinen).Value = Summe_Teilnehmer_Diszplin
                        ' Lets the grid repaint while the long loop is still running.
                        Application.DoEvents()
                    End If
                End If
            Next
        End With

        ' Group 2 follows the same steps, passing 2 so the level test uses byStufe2.
        With DaGr_Gruppe2
            For i_Disziplinen As Integer = 0 To .Rows.Count - 1
                flag_ok = False
                If chk_Analyse_aktive_Disziplinen.Checked = True And DaGr_Gruppe2(1, i_Disziplinen).Style.BackColor = Color.LightGreen Then
                    flag_ok = True
                End If
                If chk_Analyse_aktive_Disziplinen.Checked = False Then flag_ok = True
                If flag_ok = True Then
                    strDisziplin = DaGr_Gruppe2(1, i_Disziplinen).Value
                    Summe_Teilnehmer_Diszplin = 0
                    Startliste_Disziplinen_setzen(strDisziplin, 2)
                    If Summe_Teilnehmer_Diszplin > 0 Then
                        DaGr_Gruppe2(0, i_Disziplinen).Value = Summe_Teilnehmer_Diszplin
                        Application.DoEvents()
                    End If
                End If
            Next
        End With

        ' Group 3 repeats the pattern with byStufe3.
        With DaGr_Gruppe3
            For i_Disziplinen As Integer = 0 To .Rows.Count - 1
                flag_ok = False
                If chk_Analyse_aktive_Disziplinen.Checked = True And DaGr_Gruppe3(1, i_Disziplinen).Style.BackColor = Color.LightGreen Then
                    flag_ok = True
                End If
                If chk_Analyse_aktive_Disziplinen.Checked = False Then flag_ok = True
                If flag_ok = True Then
                    strDisziplin = DaGr_Gruppe3(1, i_Disziplinen).Value
                    Summe_Teilnehmer_Diszplin = 0
                    Startliste_Disziplinen_setzen(strDisziplin, 3)

                    If Summe_Teilnehmer_Diszplin > 0 Then
                        DaGr_Gruppe3(0, i_Disziplinen).Value = Summe_Teilnehmer_Diszplin
                        Application.DoEvents()
                    End If
                End If
            Next
        End With


        ' Group 4 repeats the pattern with byStufe4.
        With DaGr_Gruppe4
            For i_Disziplinen As Integer = 0 To .Rows.Count - 1
                flag_ok = False
                If chk_Analyse_aktive_Disziplinen.Checked = True And DaGr_Gruppe4(1, i_Disziplinen).Style.BackColor = Color.LightGreen Then
                    flag_ok = True
                End If
                If chk_Analyse_aktive_Disziplinen.Checked = False Then flag_ok = True

                If flag_ok = True Then
                    strDisziplin = DaGr_Gruppe4(1, i_Disziplinen).Value
                    Summe_Teilnehmer_Diszplin = 0
                    Startliste_Disziplinen_setzen(strDisziplin, 4)
                    If Summe_Teilnehmer_Diszplin > 0 Then
                        DaGr_Gruppe4(0, i_Disziplinen).Value = Summe_Teilnehmer_Diszplin
                        Application.DoEvents()
                    End If
                End If
            Next
        End With


    End Sub

#End Region




End Class
