' Builds four evaluations on the evaluation form from the shared entrant arrays Erwerber and
' Sportwerte. The first counts certificate earners per age class, overall, by gender and per
' group, into DaGr_AKs; the second ranks groups by average sport points in DaGr_Mannschaftwertung;
' the third fills a start-list matrix from the files in the start-list folder. The group rows in
' DaGr_Vereine are built by the radio-button handler from the selected grouping key, so that
' handler must run before the per-group parts produce anything. Each evaluation sets
' byDruckDokument for printing, and the certificate count sets byGrafikArt and strDiagrammtitel,
' which btn_Grafik_Click reads to draw its chart.
Partial Public Class frm_Auswertungen
    Inherits System.Windows.Forms.Form

    Private Sub btn_Aks_mitUrkunden_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Aks_mitUrkunden.MouseUp

        DaGr_SL_Matrix.Visible = False

        ' With no loaded data there is nothing to count, so the grid keeps its previous rows.
        If DSA.belegtDaten = 0 Then Return

        ' Certificates are only evaluated in DSA mode, so the BJS mode stops here with a notice.
        If DSA.flag_BJS_Modus Then
            MsgBox("Nur verfügbar im DSA-Modus", MsgBoxStyle.Information, strPI)
            Return
        End If

        ' byGrafikArt 1 tells btn_Grafik_Click to chart rows 0 to 2 of DaGr_AKs under this title;
        ' byDruckDokument 2 selects the print layout for this table.
        strDiagrammtitel = "Urkunden nach Altersklassen"
        byGrafikArt = 1
        byDruckDokument = 2
        btn_Drucken.Enabled = True

        btn_Aks_mitUrkunden.BackColor = Color.LightGreen

        ' Headers from column 2 on are blanked first, so any column past 23 that the loop below
        ' does not rename stays empty.
        For y As Integer = 2 To DaGr_AKs.Columns.Count - 1
            DaGr_AKs.Columns(y).HeaderText = ""
        Next

        Me.Cursor = Cursors.WaitCursor

        ' ReDim without Preserve gives a fresh zeroed array with indices 0 to 25, so every byAK
        ' value used below must lie in that range.
        ReDim AnzahlAK(25)
        ReDim strAnzahlAK(25)
        Dim rowsAktiveVereine As Integer
        Dim sparte As String = ""

        ' The grid is hidden while it is rebuilt, and DoEvents lets the waiting label paint before
        ' the long loops start.
        DaGr_AKs.Visible = False

        lbl_Moment.Visible = True
        Application.DoEvents()

        DaGr_AKs.Rows.Clear()

        ' Age-class columns 2 to 23 take their titles from strAK(1) to strAK(22), one index lower
        ' than the column.
        For i = 2 To 23
            DaGr_AKs.Columns(i).HeaderText = strAK(i - 1)
        Next

        Dim zaehler As Integer

        zaehler = 0
        ' An entrant counts only if active, not blocked, holding a certificate value from 1 to 3
        ' and with the swimming proof set to 1; each hit adds one to its age-class slot and to the
        ' total.
        For n As Integer = 0 To DSA.maxDimDaten
            If Erwerber(n).byaktiv = 1 And
               Erwerber(n).byGesperrt = 0 And
               Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 4 And Erwerber(n).bySchwimmnachweisOK = 1 Then

                AnzahlAK(Erwerber(n).byAK) += 1
                zaehler += 1
            End If
        Next
        ' Zahlen_setzen_DSA receives the label and the total and works with the current AnzahlAK,
        ' so the array has to be zeroed again before each following pass. The alignment call after
        ' it relies on row 0 now existing.
        Call Zahlen_setzen_DSA("Gesamt", zaehler)
        DaGr_AKs.Item(0, 0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        ReDim AnzahlAK(25)
        zaehler = 0
        For n As Integer = 0 To DSA.maxDimDaten
            If Erwerber(n).byaktiv = 1 And
               Erwerber(n).byGesperrt = 0 And
               Erwerber(n).byGeschlecht = 1 And
               Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 4 And Erwerber(n).bySchwimmnachweisOK = 1 Then

                AnzahlAK(Erwerber(n).byAK) += 1
                zaehler += 1
            End If
        Next
        ' byGeschlecht 1 is counted as male here and 0 as female in the next pass; the gender rows
        ' sit at 1 and 2 and are right-aligned under the left-aligned total.
        Call Zahlen_setzen_DSA("männlich", zaehler)
        DaGr_AKs.Item(0, 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight

        ReDim AnzahlAK(25)
        zaehler = 0
        For n As Integer = 0 To DSA.maxDimDaten
            If Erwerber(n).byaktiv = 1 And
               Erwerber(n).byGesperrt = 0 And
               Erwerber(n).byGeschlecht = 0 And
               Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 4 And Erwerber(n).bySchwimmnachweisOK = 1 Then

                AnzahlAK(Erwerber(n).byAK) += 1
                zaehler += 1
            End If
        Next
        Call Zahlen_setzen_DSA("weiblich", zaehler)
        DaGr_AKs.Item(0, 2).Style.Alignment = DataGridViewContentAlignment.MiddleRight

        Application.DoEvents()

        sparte = ""
        strVergleich = ""
        ' Each group adds three rows after the first three: with two groups, the first uses rows
        ' 3, 4 and 5 and the second rows 6, 7 and 8.
        rowsAktiveVereine = 3
        For i = 0 To DaGr_Vereine.RowCount - 1
            ReDim AnzahlAK(25)
            sparte = DaGr_Vereine(0, i).Value
            zaehler = 0
            For n As Integer = 0 To DSA.maxDimDaten
                ' The group total compares against strVergleich as set for record n. The male and
                ' female passes compare it the same way.
                Call StrVergleich_setzen(n)
                If Erwerber(n).byaktiv = 1 And
                   Erwerber(n).byGesperrt = 0 And
                   sparte = strVergleich And
                   Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 4 And Erwerber(n).bySchwimmnachweisOK = 1 Then

                    AnzahlAK(Erwerber(n).byAK) += 1
                    zaehler += 1
                End If
            Next
            Call Zahlen_setzen_DSA(sparte, zaehler)

            ReDim AnzahlAK(25)
            ' The group row is left-aligned and its two gender rows right-aligned, and
            ' rowsAktiveVereine advances after each row so the next alignment lands on the row
            ' just written.
            DaGr_AKs.Item(0, rowsAktiveVereine).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            Application.DoEvents()
            zaehler = 0

            rowsAktiveVereine += 1

            For n As Integer = 0 To DSA.maxDimDaten
                Call StrVergleich_setzen(n)
                If Erwerber(n).byaktiv = 1 And
                   Erwerber(n).byGesperrt = 0 And
                   Erwerber(n).byGeschlecht = 1 And
                   sparte = strVergleich And
                   Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 4 And Erwerber(n).bySchwimmnachweisOK = 1 Then

                    AnzahlAK(Erwerber(n).byAK) += 1
                    zaehler += 1
                End If
            Next
            Call Zahlen_setzen_DSA("männlich", zaehler)

            ReDim AnzahlAK(25)
            DaGr_AKs.Item(0, rowsAktiveVereine).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Application.DoEvents()
            zaehler = 0
            rowsAktiveVereine += 1

            For n As Integer = 0 To DSA.maxDimDaten
                Call StrVergleich_setzen(n)
                If Erwerber(n).byaktiv = 1 And
                   Erwerber(n).byGesperrt = 0 And
                   Erwerber(n).byGeschlecht = 0 And
                   sparte = strVergleich And
                   Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 4 And Erwerber(n).bySchwimmnachweisOK = 1 Then

                    AnzahlAK(Erwerber(n).byAK) += 1
                    zaehler += 1
                End If
            Next
            Call Zahlen_setzen_DSA("weiblich", zaehler)
            DaGr_AKs.Item(0, rowsAktiveVereine).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Application.DoEvents()
            rowsAktiveVereine += 1

        Next

        ' The grid reappears only after all passes, and the progress bar is hidden even though
        ' this method never shows it.
        lbl_Moment.Visible = False
        DaGr_AKs.Visible = True
        ProgBar1.Visible = False

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Toggles a column chart built from the grid of the last evaluation: a green button hides the
    ''' chart, any other colour rebuilds it.
    ''' </summary>
    Private Sub btn_Grafik_Click(sender As Object, e As EventArgs) Handles btn_Grafik.Click

        DaGr_SL_Matrix.Visible = False

        ' byGrafikArt compared with Nothing means 0, so no chart is drawn before an evaluation has
        ' set its kind.
        If byGrafikArt = Nothing Then Return
        ' The chart is only built while the grid that feeds it is visible, since its values are
        ' read straight from that grid.
        If DaGr_AKs.Visible = False And byGrafikArt = 1 Then Return
        If DaGr_Urkunden_DSA.Visible = False And byGrafikArt = 2 Then Return


        ' Green marks the chart as shown, so a second click turns it off and clears flag_Grafik.
        If btn_Grafik.BackColor = Color.Green Then
            btn_Grafik.BackColor = Color.PeachPuff
            flag_Grafik = False
            Chart.Visible = False
            Exit Sub
        End If

        btn_Grafik.BackColor = Color.Green

        With Chart

            ' Clearing areas and series restarts their indices at 0, which lets datenreihe serve
            ' as the series index and, while it is 0, as the index of the single chart area.
            .ChartAreas.Clear()
            .Series.Clear()

            Dim area As New DataVisualization.Charting.ChartArea
            .ChartAreas.Add(area)

            Select Case byGrafikArt

                Case 1

                    Dim datenreihe As Integer
                    With Chart

                        'Grundeigenschften

                        datenreihe = 0
                        .Titles.Clear()
                        .Titles.Add(strDiagrammtitel)
                        .Series.Add(New DataVisualization.Charting.Series("gesamt"))

                        ' Each x value is a column header from column 2 on, and each y value is
                        ' the cell of row 0, the overall count; rows 1 and 2 feed the male and
                        ' female series the same way.
                        For spalte As Integer = 2 To DaGr_AKs.ColumnCount - 1
                            .Series(datenreihe).Points.AddXY(DaGr_AKs.Columns(spalte).HeaderText, DaGr_AKs(spalte, 0).Value)
                        Next
                        .Series(datenreihe).Color = Color.Black
                        .Series(datenreihe).ChartType = DataVisualization.Charting.SeriesChartType.Column
                        ' Axis fonts and the interval of 1 are set only through area 0, the only
                        ' area added; interval 1 keeps every age-class label on the x axis.
                        .ChartAreas(datenreihe).AxisY.LabelStyle.Font = New Font("Arial", 8)
                        .ChartAreas(datenreihe).AxisX.LabelStyle.Font = New Font("Arial", 8)
                        .ChartAreas(datenreihe).AxisX.Interval = 1

                        datenreihe = 1
                        Chart.Series.Add(New DataVisualization.Charting.Series("männl."))

                        For spalte As Integer = 2 To DaGr_AKs.ColumnCount - 1
                            Chart.Series(datenreihe).Points.AddXY(DaGr_AKs.Columns(spalte).HeaderText, DaGr_AKs(spalte, 1).Value)
                        Next
                        .Series(datenreihe).Color = Color.Yellow
                        .Series(datenreihe).BorderWidth = 1
                        .Series(datenreihe).BorderColor = Color.Black
                        .Series(datenreihe).ChartType = DataVisualization.Charting.SeriesChartType.Column

                        datenreihe = 2
                        Chart.Series.Add(New DataVisualization.Charting.Series("weibl."))

                        For spalte As Integer = 2 To DaGr_AKs.ColumnCount - 1
                            Chart.Series(datenreihe).Points.AddXY(DaGr_AKs.Columns(spalte).HeaderText, DaGr_AKs(spalte, 2).Value)
                        Next
                        .Series(datenreihe).Color = Color.Red
                        .Series(datenreihe).BorderWidth = 1
                        .Series(datenreihe).BorderColor = Color.Black
                        .Series(datenreihe).ChartType = DataVisualization.Charting.SeriesChartType.Column

                    End With


                ' Same three series as case 1, but read from DaGr_Urkunden_DSA, whose rows 0, 1
                ' and 2 must hold total, male and female.
                Case 2

                    Dim datenreihe As Integer
                    With Chart

                        'Grundeigenschften

                        datenreihe = 0
                        .Titles.Clear()
                        .Titles.Add(strDiagrammtitel)
                        .Series.Add(New DataVisualization.Charting.Series("gesamt"))

                        For spalte As Integer = 2 To DaGr_Urkunden_DSA.ColumnCount - 1
                            .Series(datenreihe).Points.AddXY(DaGr_Urkunden_DSA.Columns(spalte).HeaderText, DaGr_Urkunden_DSA(spalte, 0).Value)
                        Next
                        .Series(datenreihe).Color = Color.Black
                        .Series(datenreihe).ChartType = DataVisualization.Charting.SeriesChartType.Column
                        .ChartAreas(datenreihe).AxisY.LabelStyle.Font = New Font("Arial", 8)
                        .ChartAreas(datenreihe).AxisX.LabelStyle.Font = New Font("Arial", 8)
                        .ChartAreas(datenreihe).AxisX.Interval = 1

                        datenreihe = 1
                        Chart.Series.Add(New DataVisualization.Charting.Series("männl."))

                        For spalte As Integer = 2 To DaGr_Urkunden_DSA.ColumnCount - 1
                            Chart.Series(datenreihe).Points.AddXY(DaGr_Urkunden_DSA.Columns(spalte).HeaderText, DaGr_Urkunden_DSA(spalte, 1).Value)
                        Next
                        .Series(datenreihe).Color = Color.Yellow
                        .Series(datenreihe).BorderWidth = 1
                        .Series(datenreihe).BorderColor = Color.Black
                        .Series(datenreihe).ChartType = DataVisualization.Charting.SeriesChartType.Column

                        datenreihe = 2
                        Chart.Series.Add(New DataVisualization.Charting.Series("weibl."))

                        For spalte As Integer = 2 To DaGr_Urkunden_DSA.ColumnCount - 1
                            Chart.Series(datenreihe).Points.AddXY(DaGr_Urkunden_DSA.Columns(spalte).HeaderText, DaGr_Urkunden_DSA(spalte, 2).Value)
                        Next
                        .Series(datenreihe).Color = Color.Red
                        .Series(datenreihe).BorderWidth = 1
                        .Series(datenreihe).BorderColor = Color.Black
                        .Series(datenreihe).ChartType = DataVisualization.Charting.SeriesChartType.Column


                    End With

                Case Else

            End Select

            ' The chart is shown and flagged even for an unknown kind, where it only has an empty
            ' area.
            Chart.Visible = True
            flag_Grafik = True

        End With


    End Sub

    ''' <summary>
    ''' Handles all four grouping buttons and rebuilds DaGr_Vereine with one row per distinct key of
    ''' the chosen kind, the list the certificate count and team scoring iterate over.
    ''' </summary>
    Private Sub rdb_Sparte_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Sparte.CheckedChanged, rdb_Gruppe1.CheckedChanged, rdb_Gruppe2.CheckedChanged, rdb_Riegen.CheckedChanged

        ' Nothing is rebuilt while the examiner view is marked green, while data is empty or while
        ' the form is still initialising.
        If (btn_Prüfer.BackColor = Color.LightGreen) Or
            DSA.maxDimDaten = 0 Or
            flag_Intialisierung Then Exit Sub

        Reset_Form()

        Dim myList_Vereine As New List(Of String)

        btn_Drucken.Enabled = False

        myList_Vereine.Clear()

        ' Only active, unblocked entrants contribute a key; Riegen keys are the riege number as
        ' text.
        For n As Integer = 0 To DSA.maxDimDaten
            With Erwerber(n)
                If .byaktiv = 1 And .byGesperrt = 0 Then
                    If rdb_Sparte.Checked Then
                        myList_Vereine.Add(.Sparte)
                    ElseIf rdb_Gruppe1.Checked Then
                        myList_Vereine.Add(.Gruppe1)
                    ElseIf rdb_Gruppe2.Checked Then
                        myList_Vereine.Add(.Gruppe2)
                    ElseIf rdb_Riegen.Checked Then
                        myList_Vereine.Add(.intRiege.ToString)
                    End If
                End If
            End With
        Next

        ' The key list goes through ClassProgs.DeleteDoublicates before it becomes the grid rows.
        myList_Vereine = ClassProgs.DeleteDoublicates(myList_Vereine)

        With DaGr_Vereine.Rows
            .Clear()

            For Each sparte As String In myList_Vereine
                .Add(sparte)
            Next

        End With

        ' The cells hold strings, so riege numbers sort as text, for example "10" before "2".
        DaGr_Vereine.Sort(DaGr_Vereine.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    ''' <summary>
    ''' Ranks each group from DaGr_Vereine by average points per matched entrant and writes one row
    ''' per group that has members.
    ''' </summary>
    Private Sub btn_Mannschaftswertung_Click_1(sender As Object, e As EventArgs) Handles btn_Mannschaftswertung.Click

        If DSA.belegtDaten = 0 Then Return

        ' Team scoring needs DSA mode; unlike the certificate count, this check uses
        ' flag_DSA_Modus.
        If DSA.flag_DSA_Modus = False Then
            MsgBox("Nur verfügbar im DSA-Modus", MsgBoxStyle.Information, strPI)
            Exit Sub
        End If


        Reset_Form()
        btn_Grafik.Visible = False

        ' byDruckDokument 3 selects the team-scoring print layout.
        byDruckDokument = 3
        btn_Drucken.Enabled = True

        btn_Mannschaftswertung.BackColor = Color.LightGreen

        Me.Cursor = Cursors.WaitCursor

        DaGr_Mannschaftwertung.Visible = True

        lbl_Moment.Visible = True
        Application.DoEvents()

        Dim anzAKDat As Integer
        Dim intGesamtpunkte As Integer
        Dim anzPflicht As Integer
        Dim erwerberIsOk As Boolean

        With DaGr_Mannschaftwertung
            .Rows.Clear()

            Dim rowMaWertung As Integer = 2

            For a As Integer = 0 To DaGr_Vereine.RowCount - 1
                rowMaWertung += 1
                Dim verein As String = DaGr_Vereine(0, a).Value
                anzAKDat = 0
                anzPflicht = 0
                intGesamtpunkte = 0
                ' Every entrant is checked against the current group, so the work grows with
                ' groups times entrants.
                For n As Integer = 0 To DSA.maxDimDaten
                    Dim Sportpunkte As Integer = 0
                    erwerberIsOk = False
                    With Erwerber(n)
                        If .byaktiv = 1 And .byGesperrt = 0 Then
                            ' Placeholder groups "OHNE ZUORDNUNG" and "OHNE GRUPPE" are skipped,
                            ' compared in upper case so any spelling case matches.
                            If rdb_Sparte.Checked = True And UCase(.Sparte) <> "OHNE ZUORDNUNG" And .Sparte = verein Then
                                erwerberIsOk = True
                            ElseIf rdb_Gruppe1.Checked = True And UCase(.Gruppe1) <> "OHNE GRUPPE" And .Gruppe1 = verein Then
                                erwerberIsOk = True
                            ElseIf rdb_Gruppe2.Checked = True And UCase(.Gruppe2) <> "OHNE GRUPPE" And .Gruppe2 = verein Then
                                erwerberIsOk = True
                            ElseIf rdb_Riegen.Checked = True Then
                                If CInt(verein) > 0 Then
                                    If .intRiege = Convert.ToInt32(verein) Then
                                        erwerberIsOk = True
                                    End If
                                End If
                            End If
                        End If
                    End With
                    ' A matched entrant always counts toward the divisor, even with zero points.
                    If erwerberIsOk Then
                        anzAKDat = anzAKDat + 1
                        ' Points are the sum of the four step values; only with points above 0 and
                        ' a certificate from 1 to 3 are 3 bonus points added and the entrant
                        ' counted in anzPflicht.
                        Sportpunkte += Sportwerte(n).byStufe1 + Sportwerte(n).byStufe2 + Sportwerte(n).byStufe3 + Sportwerte(n).byStufe4
                        If Sportpunkte > 0 Then
                            With Erwerber(n)
                                If .byUrkunde > 0 And .byUrkunde < 4 Then
                                    anzPflicht += 1
                                    Sportpunkte = Sportpunkte + 3
                                End If
                            End With
                            intGesamtpunkte += Sportpunkte
                        End If

                    End If
                Next
                ' Example: three matched entrants with step sums 5, 0 and 7, the first and third
                ' holding certificates, give 8 + 0 + 10 = 18 points, an average of 6 and
                ' anzPflicht 2.
                If anzAKDat > 0 Then
                    ' Columns are average rounded to four places, total, group, entrants and
                    ' certificate holders, and the grid is then sorted by the average column,
                    ' highest first.
                    .Rows.Add(Math.Round((intGesamtpunkte / anzAKDat), 4), intGesamtpunkte, verein, anzAKDat, anzPflicht)
                    rowMaWertung += 1
                End If
            Next

            'SortierParameter
            DaGr_Mannschaftwertung.Sort(DaGr_Mannschaftwertung.Columns(0), System.ComponentModel.ListSortDirection.Descending)

            DaGr_Mannschaftwertung.ClearSelection()

            .Visible = True
        End With
        lbl_Moment.Visible = False
        Application.DoEvents()

        ProgBar1.Visible = False
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub btn_Drucken_Click(sender As Object, e As EventArgs) Handles btn_Drucken.Click

    End Sub

    ''' <summary>
    ''' MouseDown fires before Click, so the form is reset and the button marked before the matrix
    ''' is built.
    ''' </summary>
    Private Sub btn_SL_Wettkampf_Matrix_mousedown(sender As Object, e As EventArgs) Handles btn_SL_Wettkampf_Matrix.MouseDown

        Call Reset_Form()
        btn_SL_Wettkampf_Matrix.BackColor = Color.LightGreen

    End Sub

    Private Sub btn_SL_Wettkampf_Matrix_Click(sender As Object, e As EventArgs) Handles btn_SL_Wettkampf_Matrix.Click

        'Aus 'myList_SL_Spalte' wurde in 'Start.vb' ein Listtyp gebildet

        'Aus einer Startliste soll Anzahl der Teilnehmer am Wettkampf pro Riege  abgerufen werden
        '- als Spaltenbenennung übernehmen die Riegen-Namen

        'Steuerung
        'Funktion muss erst "initialisiert" werden, daher.....

        If frm_StartlistenEingabe.DaGr_Startlisten.Rows.Count = 0 Then
            ' An empty start-list grid on frm_StartlistenEingabe leads to the chain below, which
            ' opens and leaves the start-list input through the main menu so it fills its lists,
            ' then returns here.
            Beep()

            MsgBox("Die Funktion wird jetzt initialisiert.", MsgBoxStyle.Information, strPI)

            btn_Schließen.PerformClick()
            Application.DoEvents()

            ' Each PerformClick runs that button's handler at once, and DoEvents lets the opened
            ' form load before the next step.
            frm_Hauptmenü.btn_Dateneingabe.PerformClick()
            Application.DoEvents()

            frm_Dateneingabe.btn_Startlisteneingabe.PerformClick()
            frm_Dateneingabe.Hide()
            Application.DoEvents()

            frm_StartlistenEingabe.btn_zurück.PerformClick()
            frm_StartlistenEingabe.Hide()
            Application.DoEvents()

            frm_Hauptmenü.btn_Auswertungen.PerformClick()
            frm_Hauptmenü.Enabled = True
            Application.DoEvents()

            Me.Show()

            ' PerformClick raises only Click, not MouseDown, so the nested run skips the reset in
            ' the MouseDown handler.
            btn_SL_Wettkampf_Matrix.PerformClick()
            Application.DoEvents()

        End If

        lbl_Moment.Visible = True
        ' byDruckDokument 9 selects the matrix print layout.
        byDruckDokument = 9

        btn_Grafik.Visible = False

        Me.Cursor = Cursors.WaitCursor

        Application.DoEvents()

        ' Every file in the start-list folder is read; the path is joined to each name without a
        ' separator, so PfadStartlisten must end with one.
        Dim pfadInfo As New IO.DirectoryInfo(ProgVariablen.PfadStartlisten)
        Dim dateiNamen As IO.FileInfo() = pfadInfo.GetFiles()
        Dim datei As IO.FileInfo

        'Tabelle vorbereiten

        With DaGr_SL_Matrix
            .Rows.Clear()
            .Columns.Clear()
            .Visible = False
            Application.DoEvents()


            ' Column 0 holds row labels and each further column one entry of myList_SL_Spalte; row
            ' 0 is reserved for column totals, marked "SL" in its label cell.
            DaGr_SL_Matrix.Columns.Add("name", "-")

            For Each strSL_Spalte As String In myList_SL_Spalte
                DaGr_SL_Matrix.Columns.Add("name", strSL_Spalte)
            Next

            DaGr_SL_Matrix.Rows.Add("-")

            For Each strSL_Zeile As String In myList_SL_Zeile
                DaGr_SL_Matrix.Rows.Add(strSL_Zeile)
            Next

            DaGr_SL_Matrix.Item(0, 0).Value = "SL"

        End With

        ' Totals are kept per column index, so the matrix can have at most 100 data columns.
        Dim zaehler_spalte(100) As Integer
        Dim rg_Titel As String
        Dim zaehler_startberechtigt As Integer

        ProgBar1.Visible = True
        ProgBar1.Maximum = DaGr_SL_Matrix.ColumnCount * DaGr_SL_Matrix.RowCount + 1
        ProgBar1.Minimum = 1

        zaehler_startberechtigt = 0

        For Each datei In dateiNamen

            ' Each file is read as: one skipped line, then a count line, or, if that line is not
            ' numeric, the next line as count (CByte limits it to 0 to 255), and then the title
            ' line.
            Dim Infile As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadStartlisten & datei.Name, System.Text.Encoding.Default)

            Infile.ReadLine()

            Dim str_Zahlen_startberechtigt As String = Infile.ReadLine

            If IsNumeric(str_Zahlen_startberechtigt) Then
                zaehler_startberechtigt = str_Zahlen_startberechtigt
            Else
                zaehler_startberechtigt = CByte(Infile.ReadLine)
            End If
            rg_Titel = Infile.ReadLine
            Infile.Close()
            ' The riege number is the second "_"-separated part of the file name read with Val, so
            ' a name whose second part is "3" gives riege 3.
            Dim riege As Integer = CInt(Val(Split(datei.Name, "_")(1)))

            With DaGr_SL_Matrix
                For i = 1 To .ColumnCount - 1
                    Dim rgname As String = .Columns(i).HeaderText
                    Application.DoEvents()
                    ' A file lands only in columns whose header equals its title, and there in the
                    ' first row whose label shares its riege number.
                    If rgname = rg_Titel Then
                        For j = 1 To .RowCount - 1
                            ' Row labels must contain "_", because their second part is compared
                            ' with the riege from the file name.
                            If CInt(Val(Split(DaGr_SL_Matrix.Item(0, j).Value, "_")(1))) = riege Then ' ..: 0=SL ; 1=Riege
                                zaehler_spalte(i) += zaehler_startberechtigt
                                DaGr_SL_Matrix.Item(i, j).Value = zaehler_startberechtigt
                                Exit For
                            End If
                        Next j
                    End If

                Next
            End With
        Next

        With DaGr_SL_Matrix
            ' Row 0 receives each column's sum of counts, filled only after all files are read.
            For i = 1 To .ColumnCount - 1
                DaGr_SL_Matrix.Item(i, 0).Value = zaehler_spalte(i)
            Next
            .Visible = True
            Application.DoEvents()

        End With

        ProgBar1.Visible = False
        Me.Cursor = Cursors.Default

        btn_Drucken.Enabled = True

        lbl_Moment.Visible = False

    End Sub

    ''' <summary>
    ''' Wired to MouseDown despite its name; clears the form before the examiner view opens.
    ''' </summary>
    Private Sub btn_Prüfer_Click(sender As Object, e As EventArgs) Handles btn_Prüfer.MouseDown
        Reset_Form()

    End Sub

End Class
