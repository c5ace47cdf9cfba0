' Prints group check cards with their optional appendix, and builds, ranks, filters and prints a
' best list for one discipline. All print paths share the form's PD document: each one calls
' DruckHandler_löschen, attaches exactly one PrintPage handler, sets landscape and the printer
' chosen in the main menu, then either previews or prints. Choosing a discipline fills
' DaGr_Bestenliste from the data source of the active mode and sorts it.
' Bestenliste_Platzierung_setzen then writes the places. Right-click filtering hides rows, and the
' page handler prints only visible rows up to the place entered in tb_drucken_bis_Platz.
Imports System.Math
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the PrintPage handler from flag_Gruppenprüfkarte_Beh_drucken and DSA.akt_Jahr. For
    ''' example, 2022 uses the 2018 handler and 2025 uses the 2024 handler. In the Beh branch every
    ''' year outside 2017 to 2020, including years before 2017, falls to the 2021 handler.
    ''' </summary>
    Public Sub Drucken_Gruppenprüfkarte()
        'Der Druck der Prüfkate erfolgt seitenweise über Printpage events

        DruckHandler_löschen() 'globale Druckereinstellungen löschen

        'Definieren welches printpage event aufgerufen wird
        If flag_Gruppenprüfkarte_Beh_drucken = False Then
            'normale Prüfkarte
            Select Case DSA.akt_Jahr
                Case Is <= 2016
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2016_drucken
                Case Is = 2017
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2017_drucken

                Case Is = 2018, 2019, 2020, 2021, 2022, 2023
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2018_drucken
                Case Is >= 2024
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2024_drucken
            End Select

        Else
            Select Case DSA.akt_Jahr
                Case Is = 2017
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2017_Beh_drucken
                Case Is = 2018, 2019, 2020
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2018_Beh_drucken
                Case Else
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2021_Beh_drucken
            End Select

        End If

        ' ReDim without Preserve sizes the array to indices 0..DSA.maxDimDaten and clears earlier
        ' contents, so each print job starts from empty entries.
        ReDim DS_in_Gruppenprüfkarte(DSA.maxDimDaten)        'Dimmensionierung einmal hier vornehmen

        With PD

            'Druckereinstellungen definieren
            PD.DefaultPageSettings.Landscape = True
            ' The printer is taken from the text of the main menu's printer combo box, so it
            ' follows whatever is selected there at print time.
            PD.PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            PD.DocumentName = "Gruppenprüfkarte"

            'PrintPreview einblenden
            If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
            ' The previous preview dialog is disposed just above, and a new one is built for every
            ' job so that it shows the current PD settings.
            PrintPreviewDialog1 = New PrintPreviewDialog

            PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
            ' The size applies only when the maximized window is restored; MinimumSize below keeps
            ' it from shrinking under 375 x 250.
            PrintPreviewDialog1.Size = New System.Drawing.Size(PrintviewWidth, printviewHeight)
            PrintPreviewDialog1.Text = PD.DocumentName
            PrintPreviewDialog1.MinimumSize = New Size(375, 250)
            PrintPreviewDialog1.Document = PD
            ' The preview renders the pages by running the attached PrintPage handler; PD.Print
            ' sends the job to the printer only when the dialog returns OK.
            If PrintPreviewDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PD.Print()

            End If

        End With

        ' The appendix follows the card whether or not the card was actually printed, because only
        ' the flag is checked here.
        If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken = True Then

            DruckHandler_löschen()
            Gruppenprüfkarte_Anhang()

        End If


    End Sub

    ''' <summary>
    ''' Prints the check-list appendix through its own PrintPage handler, using the same PD document
    ''' and printer choice as the card.
    ''' </summary>
    Public Sub Gruppenprüfkarte_Anhang()

        'Prüflistenanhang drucken
        DruckHandler_löschen() 'globale Druckereinstellungen löschen

        AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_Anhang_drucken

        With PD

            'Druckereinstellungen definieren
            PD.DefaultPageSettings.Landscape = True
            PD.PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            PD.DocumentName = "Gruppenprüfkarte_Anhang"

            ' With the preview box checked the appendix is shown in the preview first. Without it,
            ' the appendix is sent straight to the printer.
            If chk_Druckvorschau.Checked Then
                'PrintPreview einblenden

                If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
                PrintPreviewDialog1 = New PrintPreviewDialog

                PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
                PrintPreviewDialog1.Size = New System.Drawing.Size(PrintviewWidth, printviewHeight)
                PrintPreviewDialog1.Text = PD.DocumentName
                PrintPreviewDialog1.MinimumSize = New Size(375, 250)
                PrintPreviewDialog1.Document = PD
                If PrintPreviewDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    PD.Print()

                End If

            Else
                ' Without the preview checkbox the job goes to the printer with no dialog and no
                ' chance to cancel.
                PD.Print()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Runs when a discipline is selected: it derives the discipline name, resets the search term
    ''' and print limit, and fills the grid.
    ''' </summary>
    Private Sub DaGr_Bestenliste_Disziplin_setzen(sender As Object, e As EventArgs) Handles lst_Disziplinen_Bestenliste.SelectedIndexChanged

        Dim astrTeile() As String


        If DSA.flag_DSA_Modus = False Then
            strDisziplin_Bestenliste = lst_Disziplinen_Bestenliste.Text
        Else
            ' In DSA mode an entry must contain a hyphen, and the text between the first and
            ' second hyphen is used, so "A - Weitsprung" becomes "Weitsprung".
            astrTeile = Split(lst_Disziplinen_Bestenliste.Text, "-")
            strDisziplin_Bestenliste = Trim(astrTeile(1))
        End If

        ' The right-click search term is cleared so a new list starts unfiltered.
        strSuchbegriff_Bestenliste = ""

        Cursor = Cursors.WaitCursor


        Grp_Bestenliste_anzeigen.Visible = True
        Grp_Bestenliste_anzeigen.Text = " Bestenliste:  " & strDisziplin_Bestenliste
        ' The best list is printed up to place 3 unless the user changes it.
        tb_drucken_bis_Platz.Text = "3"

        lbl_Anzahl_DS_im_Grid.Text = "Moment bitte .... "
        ' DoEvents lets the "please wait" label and wait cursor paint before the possibly long
        ' fill starts.
        Application.DoEvents()
        DaGr_Bestenliste_Disziplin_füllen(strDisziplin_Bestenliste)

        Cursor = Cursors.Default

        ' The fill method hides grp_Filter at its end; this shows it again once the fill has
        ' returned.
        With grp_Filter
            .Visible = True
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds DaGr_Bestenliste for the discipline in strDisziplin_Bestenliste. DSA mode after
    ''' 2013 joins DaGr_Namen with the best-discipline grid of frm_Dateneingabe; DSA mode up to 2013
    ''' scans Sportwerte; BJS and MK modes read strDisziplinMK and strWerteMK for slots
    ''' 1..byAnzahl_MK. Every branch applies the gender filter GS (2 keeps all, 0 and 1 keep that
    ''' byGeschlecht).
    ''' </summary>
    Private Sub DaGr_Bestenliste_Disziplin_füllen(strDiziplin_Bestenliste As String)

        Dim flag_Filter_greifen As Boolean
        ' True means descending sort, where the larger value ranks first. A value containing "sec"
        ' or "min" switches it to ascending, so the shortest time wins.
        Dim flag_sortieren_aufwärts As Boolean = True

        Dim strGruppe1 As String = ""
        Dim strGruppe2 As String = ""
        Dim strWert As String = ""
        Dim strGeschlecht As String = ""

        With DaGr_Bestenliste

            ' The age column is shown only outside DSA mode.
            .Columns("xAlter").Visible = False
            If DSA.flag_DSA_Modus = False Then
                .Columns("xAlter").Visible = True
            End If

            ' The grid is emptied and hidden while rows are added, and made visible again after
            ' sorting.
            .Rows.Clear()
            .Visible = False
            Application.DoEvents()
        End With

        ' With no discipline the grid stays empty, but the count label, sort and visibility steps
        ' below still run.
        If strDisziplin_Bestenliste <> "" Then

            If DSA.flag_DSA_Modus = True Then
                If DSA.akt_Jahr > 2013 Then
                    ' Column 0 of DaGr_Namen holds the record index DS, so only records listed in
                    ' that grid are considered.
                    For i = 0 To DaGr_Namen.RowCount - 1

                        DS = DaGr_Namen.Item(0, i).Value

                        ' Each name row is compared with every best-discipline row, so the work
                        ' grows with the product of both row counts.
                        For k = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.Rows.Count - 1
                            If DS = CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, k).Value) Then
                                With Erwerber(DS)
                                    ' Records whose Nachname is "|" or that are blocked are
                                    ' skipped.
                                    If Not Erwerber(DS).Nachname = "|" And .byGesperrt = False Then

                                        flag_Filter_greifen = False
                                        Select Case GS

                                            Case Is = 2
                                                flag_Filter_greifen = True
                                            Case 0
                                                If .byGeschlecht = 0 Then
                                                    flag_Filter_greifen = True
                                                End If

                                            Case 1
                                                If .byGeschlecht = 1 Then
                                                    flag_Filter_greifen = True
                                                End If

                                        End Select

                                        If flag_Filter_greifen = True Then

                                            strGruppe1 = ""
                                            ' A group name containing "OHNE" in any letter case is
                                            ' shown as an empty cell.
                                            If Not UCase(.Gruppe1).Contains("OHNE") Then
                                                strGruppe1 = .Gruppe1
                                            End If

                                            strGruppe2 = ""
                                            If Not UCase(.Gruppe2).Contains("OHNE") Then
                                                strGruppe2 = .Gruppe2
                                            End If

                                            ' Column 4 holds the value and column 3 the
                                            ' discipline. The match uses Contains, so a discipline
                                            ' name that occurs inside a longer one matches both.
                                            strWert = frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, k).Value
                                            If frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, k).Value.ToString.Contains(strDisziplin_Bestenliste) Then

                                                ' Rope values are zero-padded to three digits so
                                                ' that the text sort orders them numerically: "5"
                                                ' becomes "05" and then "005", "42" becomes "042",
                                                ' and "150" stays as it is.
                                                If strDisziplin_Bestenliste.Contains("Seil") Then
                                                    If Val(strWert) < 100 Then
                                                        strWert = "0" & strWert
                                                    End If

                                                    If Val(strWert) < 10 Then
                                                        strWert = "0" & strWert
                                                    End If

                                                End If


                                                ' Column order is place (filled later), value,
                                                ' record number, AK, age, "Nachname, Vorname",
                                                ' Riege, Sparte, group 1, group 2, Klasse.
                                                DaGr_Bestenliste.Rows.Add("", strWert, .intDSNr, .AK, .intAlter, .Nachname & ", " & .Vorname, .intRiege, .Sparte, strGruppe1, strGruppe2, .Klasse)

                                                If strWert.Contains("sec") Or strWert.Contains("min") Then

                                                    flag_sortieren_aufwärts = False

                                                    ' Duration disciplines keep the descending sort even
                                                    ' though their values contain a time unit.
                                                    If strDisziplin_Bestenliste.Contains("Dauer") Then flag_sortieren_aufwärts = True

                                                End If

                                            End If

                                        End If

                                    End If

                                End With
                            End If
                        Next

                    Next
                Else

                    ' Before 2014 every record index from 0 to DSA.maxDimDaten is scanned, not
                    ' only those listed in DaGr_Namen.
                    For i = 0 To DSA.maxDimDaten
                        strWert = ""
                        With Sportwerte(i)
                            If Not Erwerber(i).Nachname = "|" And Erwerber(i).byGesperrt = 0 Then

                                flag_Filter_greifen = False
                                Select Case GS

                                    Case Is = 2
                                        flag_Filter_greifen = True
                                    Case 0
                                        If Erwerber(i).byGeschlecht = 0 Then
                                            flag_Filter_greifen = True
                                        End If

                                    Case 1
                                        If Erwerber(i).byGeschlecht = 1 Then
                                            flag_Filter_greifen = True
                                        End If

                                End Select

                                If flag_Filter_greifen = True Then

                                    ' Each of the four slots is checked in turn, so if several
                                    ' name the discipline the last matching slot's value is used.
                                    If .Disziplin1 = strDisziplin_Bestenliste Then strWert = .Wert1
                                    If .Disziplin2 = strDisziplin_Bestenliste Then strWert = .Wert2
                                    If .Disziplin3 = strDisziplin_Bestenliste Then strWert = .Wert3
                                    If .Disziplin4 = strDisziplin_Bestenliste Then strWert = .Wert4


                                    If strWert <> "" Then

                                        strGruppe1 = ""
                                        If Not UCase(Erwerber(i).Gruppe1).Contains("OHNE") Then
                                            strGruppe1 = Erwerber(i).Gruppe1
                                        End If


                                        ' strGruppe2 is not set in this branch and keeps its
                                        ' initial empty value, and no Klasse value is added.
                                        DaGr_Bestenliste.Rows.Add("", strWert, Erwerber(i).intDSNr, Erwerber(i).AK, Erwerber(i).intAlter, Erwerber(i).Nachname & ", " & Erwerber(i).Vorname, Erwerber(i).intRiege, Erwerber(i).Sparte, strGruppe1, strGruppe2)

                                        If strWert.Contains("sec") Or strWert.Contains("min") Then
                                            flag_sortieren_aufwärts = False

                                        End If

                                    End If

                                End If
                            End If

                        End With
                    Next
                End If

            ElseIf DSA.flag_BJS_Modus = True Then
                ' In BJS mode column 2 receives the points intPunkteMK and column 3 receives a
                ' gender letter instead of AK.
                For i = 0 To DaGr_Namen.RowCount - 1

                    DS = DaGr_Namen.Item(0, i).Value

                    With Erwerber(DS)
                        For k = 1 To byAnzahl_MK
                            If strDisziplin_Bestenliste = strDisziplinMK(k, DS) And strWerteMK(k, DS) <> "" Then
                                If strWerteMK(k, DS).Contains("sec") Or strWerteMK(k, DS).Contains("min") Then
                                    flag_sortieren_aufwärts = False
                                End If
                                ' Gender is shown as "W" unless byGeschlecht is 1, which gives
                                ' "M".
                                strGeschlecht = "W"
                                If .byGeschlecht = 1 Then strGeschlecht = "M"

                                flag_Filter_greifen = False
                                Select Case GS

                                    Case Is = 2
                                        flag_Filter_greifen = True
                                    Case 0
                                        If .byGeschlecht = 0 Then
                                            flag_Filter_greifen = True
                                        End If

                                    Case 1
                                        If .byGeschlecht = 1 Then
                                            flag_Filter_greifen = True
                                        End If

                                End Select

                                If flag_Filter_greifen = True Then

                                    DaGr_Bestenliste.Rows.Add("", strWerteMK(k, DS), intPunkteMK(k, DS), strGeschlecht, .intAlter, .Nachname & ", " & .Vorname, .intRiege, .Sparte, .Gruppe1, .Gruppe2)

                                End If
                            End If
                        Next
                    End With
                Next

            ElseIf DSA.flag_MK_Modus = True Then
                ' MK mode fills the same columns as BJS mode, except that column 3 holds AK.
                For i = 0 To DaGr_Namen.RowCount - 1

                    DS = DaGr_Namen.Item(0, i).Value

                    With Erwerber(DS)
                        For k = 1 To byAnzahl_MK
                            If strDisziplin_Bestenliste = strDisziplinMK(k, DS) And strWerteMK(k, DS) <> "" Then
                                If strWerteMK(k, DS).Contains("sec") Or strWerteMK(k, DS).Contains("min") Then
                                    flag_sortieren_aufwärts = False
                                End If
                                strGeschlecht = "W"
                                If .byGeschlecht = 1 Then strGeschlecht = "M"

                                flag_Filter_greifen = False
                                Select Case GS

                                    Case Is = 2
                                        flag_Filter_greifen = True
                                    Case 0
                                        If .byGeschlecht = 0 Then
                                            flag_Filter_greifen = True
                                        End If

                                    Case 1
                                        If .byGeschlecht = 1 Then
                                            flag_Filter_greifen = True
                                        End If

                                End Select

                                If flag_Filter_greifen = True Then

                                    DaGr_Bestenliste.Rows.Add("", strWerteMK(k, DS), intPunkteMK(k, DS), .AK, .intAlter, .Nachname & ", " & .Vorname, .intRiege, .Sparte, .Gruppe1, .Gruppe2)

                                End If
                            End If
                        Next
                    End With
                Next
            End If

        End If

        With DaGr_Bestenliste
            ' The label shows the row count, which includes rows hidden later, together with the
            ' current filter texts.
            lbl_Anzahl_DS_im_Grid.Text = DaGr_Bestenliste.Rows.Count & "  Datensätze   " & strFilterGS & "  Filter: " & strFilterAK & "  " & strFilterSparten

            If flag_sortieren_aufwärts = True Then
                ' Column 1 holds text, so values are compared as strings; this is why the rope
                ' values are padded above.
                .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Descending)
            Else
                .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            End If

            ' Places are computed only when there are rows.
            If .RowCount > 0 Then
                Bestenliste_Platzierung_setzen()
            End If
            .ClearSelection()
            .Visible = True
        End With
        Application.DoEvents()

        Cursor = Cursors.Default

        ' grp_Filter is hidden here; the selection handler shows it again after this method
        ' returns.
        grp_Filter.Visible = False

    End Sub

    ''' <summary>
    ''' Closing the list restores the filter group and disables the Riege box until a row is
    ''' left-clicked again.
    ''' </summary>
    Private Sub btn_Bestenliste_schließen_Click(sender As Object, e As EventArgs) Handles btn_Bestenliste_schließen.Click
        Grp_Bestenliste_anzeigen.Visible = False
        grp_Filter.Visible = True
        tb_Riege_Bestenliste.Enabled = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A right-click keeps only the rows whose value in the clicked column equals the clicked cell
    ''' and then recomputes places. Rows that are already hidden stay hidden, so repeated
    ''' right-clicks narrow the list further. A left-click records the row's record index and row
    ''' number.
    ''' </summary>
    Private Sub DaGr_Bestenliste_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Bestenliste.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Header clicks have row index -1 and are ignored.
            If e.RowIndex <> -1 Then
                strSuchbegriff_Bestenliste = DaGr_Bestenliste.Item(e.ColumnIndex, e.RowIndex).Value

                With DaGr_Bestenliste
                    If .RowCount > 0 Then
                        For i = 0 To .Rows.Count - 1
                            If strSuchbegriff_Bestenliste <> CStr(DaGr_Bestenliste.Item(e.ColumnIndex, i).Value) Then
                                .Rows.Item(i).Visible = False
                            End If
                        Next
                        Bestenliste_Platzierung_setzen()
                    End If
                End With
                tb_Riege_Bestenliste.Enabled = False

            End If

        Else
            tb_Riege_Bestenliste.Enabled = True
            Try
                ' The Try block swallows failures such as a header click, where RowIndex is -1,
                ' leaving DS and Zeile_DaGr_Bestenliste unchanged.
                DS = CStr(DaGr_Bestenliste.Item("xDatensatz", e.RowIndex).Value)
                Zeile_DaGr_Bestenliste = e.RowIndex
            Catch ex As Exception

            End Try


        End If
    End Sub

    ''' <summary>
    ''' Writes places into column 0 for visible rows in display order. A row whose value equals the
    ''' previous visible row's value gets an empty place, but the counter still advances, so the
    ''' values 10, 10, 9 get the places 1, "", 3.
    ''' </summary>
    Private Sub Bestenliste_Platzierung_setzen()

        Dim intZähler As Integer = 0

        With DaGr_Bestenliste

            If DaGr_Bestenliste.RowCount > 0 Then
                Dim intPlatz As Integer = 1
                Dim strWertVorherigeZeile As String = ""

                For i = 0 To DaGr_Bestenliste.RowCount - 1
                    If .Rows.Item(i).Visible = True Then
                        If CStr(DaGr_Bestenliste.Item(1, i).Value) <> strWertVorherigeZeile Then
                            DaGr_Bestenliste.Item(0, i).Value = intPlatz

                        Else
                            DaGr_Bestenliste.Item(0, i).Value = ""
                        End If
                        strWertVorherigeZeile = DaGr_Bestenliste.Item(1, i).Value

                        intPlatz = intPlatz + 1
                        intZähler = intZähler + 1
                    End If
                Next


            End If

        End With

        DaGr_Bestenliste.ClearSelection()

    End Sub

    ''' <summary>
    ''' Shows every row again and recomputes the places, undoing all right-click filtering.
    ''' </summary>
    Private Sub btn_Reset_Grid_Bestenliste_Click(sender As Object, e As EventArgs) Handles btn_Reset_Grid_Erwerber.Click
        With DaGr_Bestenliste
            For i = 0 To .Rows.Count - 1
                .Rows.Item(i).Visible = True
            Next
        End With
        Bestenliste_Platzierung_setzen()
    End Sub

    ''' <summary>
    ''' Prints the current best list through Drucken_Bestenliste_einzeln, with the preview shown
    ''' only when chk_Druckvorschau is checked.
    ''' </summary>
    Private Sub btn_Bestenliste_Drucken_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Bestenliste_Drucken.MouseUp

        DruckHandler_löschen()

        AddHandler PD.PrintPage, AddressOf Drucken_Bestenliste_einzeln

        With PD

            PD.DefaultPageSettings.Landscape = True
            PD.PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            PD.DocumentName = "Bestenliste " & lst_Disziplinen_Bestenliste.Text

            ' As with the appendix, the list is shown in the preview when the box is checked. With
            ' the box unchecked it is sent straight to the printer.
            If chk_Druckvorschau.Checked Then

                'PrintPreview einblenden
                If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
                PrintPreviewDialog1 = New PrintPreviewDialog

                PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
                PrintPreviewDialog1.Size = New System.Drawing.Size(PrintviewWidth, printviewHeight)
                PrintPreviewDialog1.Text = PD.DocumentName
                PrintPreviewDialog1.MinimumSize = New Size(375, 250)
                PrintPreviewDialog1.Document = PD
                If PrintPreviewDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    PD.Print()

                End If

            Else
                PD.Print()
            End If

        End With

    End Sub

    ''' <summary>
    ''' The PrintPage handler is called once per page. The Static seite and i keep the page number
    ''' and next row index between calls, and both are reset when the list ends so the next job, for
    ''' example printing after the preview, starts again at page 0 and row 0.
    ''' </summary>
    Private Sub Drucken_Bestenliste_einzeln(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Static seite As Integer = -1
        Dim zeile As Byte = 1
        Static i As Integer

        ' zeile starts at 1 on each page and the page breaks when it reaches 28, so at most 27
        ' rows fit on one page.
        AnzahlZeilen = 28
        seite += 1

        ' All coordinates below, such as PX and the 6 mm row step, are in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        strFilter = strFilterAK & "   " & strFilterGS & "   " & strFilterSpartenfürDruck

        ' The header receives the zero-based page index, the combined filter text and the
        ' discipline name.
        ClassDSA.Drucken_Kopf(e, 12, seite, strFilter, strDisziplin_Bestenliste)

        ' The loop runs one step past the last row; the step where i equals RowCount ends the job.
        For i = i To DaGr_Bestenliste.RowCount

            ' An exception within a row is swallowed and the loop moves on to the next index
            ' without advancing zeile or PY.
            Try
                If i = DaGr_Bestenliste.RowCount Then
                    e.HasMorePages = False
                    If Einstellungen.flag_Werbung_drucken Then e.Graphics.DrawString(strWerbung, pr.Font8, Brushes.Black, PX, 200)
                    i = 0
                    seite = -1
                    Exit Sub
                End If


                ' Hidden rows are skipped, so the right-click filter also applies to the printout.
                If DaGr_Bestenliste.Rows(i).Visible = True Then
                    If zeile = AnzahlZeilen Then
                        If Einstellungen.flag_Werbung_drucken Then e.Graphics.DrawString(strWerbung, pr.Font8, Brushes.Black, PX, 200)
                        ' Exit For leaves the Static i at this row, so the next page starts with
                        ' it.
                        Exit For
                    End If
                    PX = 17

                    With e.Graphics

                        ' Printing stops at the first row whose place exceeds the limit. A tied
                        ' row has an empty place, which Val reads as 0, so with limit 3 the places
                        ' 1, 2, "" all print and a following 4 ends the job.
                        If Val(DaGr_Bestenliste.Item(0, i).Value) > Val(tb_drucken_bis_Platz.Text) Then
                            e.HasMorePages = False
                            If Einstellungen.flag_Werbung_drucken Then e.Graphics.DrawString(strWerbung, pr.Font8, Brushes.Black, PX, 200)
                            i = 0
                            seite = -1
                            Exit Sub
                        End If

                        ' The place is right-aligned at PX, the value follows 5 mm to the right,
                        ' and column 3 (AK or gender letter) sits at +31 mm.
                        pr.Right(DaGr_Bestenliste.Item(0, i).Value.ToString, PX, PY, pr.Font10, e)
                        .DrawString(DaGr_Bestenliste.Item(1, i).Value.ToString, pr.Font10, pr.FColor, PX + 5, PY)
                        .DrawString(DaGr_Bestenliste.Item(3, i).Value.ToString, pr.Font10, pr.FColor, PX + 31, PY)
                        pr.Right(DaGr_Bestenliste.Item("xAlter", i).Value.ToString, PX + 50, PY, pr.Font10, e)
                        .DrawString(DaGr_Bestenliste.Item("xNachname", i).Value.ToString, pr.Font10, pr.FColor, PX + 52, PY)
                        ' Texts longer than 28 characters switch to the 8-point font and drop 1 mm
                        ' so they fit the column width.
                        If Len(DaGr_Bestenliste.Item("xSparte", i).Value.ToString) > 28 Then
                            .DrawString(DaGr_Bestenliste.Item("xSparte", i).Value.ToString, pr.Font8, pr.FColor, PX + 105, PY + 1)
                        Else
                            .DrawString(DaGr_Bestenliste.Item("xSparte", i).Value.ToString, pr.Font10, pr.FColor, PX + 105, PY)
                        End If
                        If Len(DaGr_Bestenliste.Item("xGruppe1", i).Value.ToString) > 28 Then
                            .DrawString(DaGr_Bestenliste.Item("xGruppe1", i).Value.ToString, pr.Font8, pr.FColor, PX + 151, PY + 1)
                        Else
                            .DrawString(DaGr_Bestenliste.Item("xGruppe1", i).Value.ToString, pr.Font10, pr.FColor, PX + 151, PY)
                        End If
                        If Len(DaGr_Bestenliste.Item("xGruppe2", i).Value.ToString) > 28 Then
                            .DrawString(DaGr_Bestenliste.Item("xGruppe2", i).Value.ToString, pr.Font8, pr.FColor, PX + 200, PY + 1)
                        Else
                            .DrawString(DaGr_Bestenliste.Item("xGruppe2", i).Value.ToString, pr.Font10, pr.FColor, PX + 200, PY)
                        End If

                        ' A separator line is drawn just above each row before PY moves 6 mm down
                        ' for the next one.
                        pr.LineH(10, PY - 1, 275, e)
                        PY = PY + 6
                        zeile += 1
                    End With
                End If

            Catch ex As Exception

            End Try

        Next

        ' This is reached only through the page-full Exit For, so another page is requested and
        ' continues from the saved i.
        e.HasMorePages = True

    End Sub

End Class
