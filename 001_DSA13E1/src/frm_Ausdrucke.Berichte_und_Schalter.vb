' Builds two paged print reports and manages the button and filter state of the print form. Both
' report routines are PrintPage handlers. They keep their position in Static variables, stop
' drawing when a page fills, set e.HasMorePages and continue from the saved position on the next
' call. After the last group they reset those variables, so a new print run starts from the top.
' The bicolor report groups adult certificate holders by badge count in steps of five, and the
' family report prints one block per family row of DaGr_Serie; both use the DaGr_Namen grid as a
' sort buffer of indices into Erwerber. The button handlers work in pairs: MouseDown resets the
' buttons and groups, then MouseUp highlights the pressed button and sets the filter mode.
Imports System.Drawing.Printing
Imports DSA13_E1.Start
Imports System.ComponentModel
Imports PdfSharp
Imports PdfSharp.Drawing

Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    Private Sub Druck_Abschlussbericht_biColor(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' These Statics keep their values between pages. i is the current group slot and intZahl
        ' is the badge count it stands for, always 5 * i. intNamenAb is the row of the sorted
        ' group where the next page continues.
        Static BezugsDS As Integer = 0
        Static i As Integer = 1, intZahl As Integer = 5, intNamenAb As Integer = 0

        Dim Seite As Integer = 0
        Dim intDSz As Integer, Erreicht As Boolean

        Erreicht = False

        ' ReDim without Preserve zeroes indices 0 to 16, and index 0 is never incremented. The
        ' tallies are rebuilt on every page, so a group heading that is reprinted after a page
        ' break shows the same "Gesamt".
        ReDim biColor(16)

        Start.ClassDSA.Drucken_Kopf(e, 0, Seite, "", "")

        Start.ClassDSA.DemoDruck(e, True, False)       ' ###JAN21 

        PX = 10 : PY = 20
        e.Graphics.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        e.Graphics.DrawString("Deutsches Sportabzeichen   -  Abschlußbericht  bicolor  (nur Erw.)", pr.Font14B, pr.FColor, PX, PY)

        ' A record is eligible when the swim proof is present, the certificate code is 1 to 3, the
        ' age is above 17 and it is not blocked. The same test is repeated when the names are
        ' listed.
        For BezugsDS = 0 To DSA.maxDimDaten
            If Erwerber(BezugsDS).bySchwimmnachweisOK = 1 And Erwerber(BezugsDS).byUrkunde > 0 And Erwerber(BezugsDS).byUrkunde < 4 _
            And Erwerber(BezugsDS).intAlter > 17 _
            And Erwerber(BezugsDS).byGesperrt = 0 Then
                ' A person is counted when the next badge (byDSAsErw + 1) is a multiple of five
                ' from 5 to 80, in slot count / 5. For example, byDSAsErw = 14 gives 15 and goes
                ' to biColor(3). Other counts do not appear in the report.
                If Erwerber(BezugsDS).byDSAsErw + 1 = 5 Then biColor(1) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 10 Then biColor(2) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 15 Then biColor(3) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 20 Then biColor(4) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 25 Then biColor(5) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 30 Then biColor(6) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 35 Then biColor(7) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 40 Then biColor(8) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 45 Then biColor(9) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 50 Then biColor(10) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 55 Then biColor(11) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 60 Then biColor(12) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 65 Then biColor(13) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 70 Then biColor(14) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 75 Then biColor(15) += 1
                If Erwerber(BezugsDS).byDSAsErw + 1 = 80 Then biColor(16) += 1
            End If
        Next

        PX = 15 : PY = 30

        ' The loop starts at the saved slot. After a finished run, i and intZahl are both reset to
        ' 0, so the next run begins with slot 0, which is always empty, and then reaches i = 1
        ' with intZahl = 5 as on the first run.
        For i = i To 17
            If i = 17 Then
                e.HasMorePages = False
                i = 0
                BezugsDS = 0
                intZahl = 0
                intNamenAb = 0
                Exit Sub
            End If
            ' Empty slots print nothing and only advance intZahl.
            If biColor(i) > 0 Then
                e.Graphics.DrawString("Deutsches Sportabzeichen mit Zahl  " & CStr(intZahl), pr.Font12B, pr.FColor, PX, PY)
                e.Graphics.DrawString("Gesamt:  " & CStr(biColor(i)), pr.Font12B, pr.FColor, PX + 110, PY)
                PY += 6

                ' Column 0 holds the Erwerber index, so the rows can be mapped back to their
                ' records after sorting.
                DaGr_Namen.Rows.Clear()
                For BezugsDS = 0 To DSA.maxDimDaten
                    If Erwerber(BezugsDS).bySchwimmnachweisOK = 1 And Erwerber(BezugsDS).byUrkunde > 0 _
                    And Erwerber(BezugsDS).byUrkunde < 4 And Erwerber(BezugsDS).intAlter > 17 _
                    And Erwerber(BezugsDS).byDSAsErw + 1 = intZahl _
                    And Erwerber(BezugsDS).byGesperrt = 0 Then

                        DaGr_Namen.Rows.Add(BezugsDS, Erwerber(BezugsDS).Nachname & "," & Erwerber(BezugsDS).Vorname,
                                        Erwerber(BezugsDS).intStNr)
                    End If
                Next

                ' intNamenAb indexes into this sorted order. For the next page to continue at the
                ' right name, the list must be rebuilt and sorted the same way on every page.
                DaGr_Namen.Sort(DaGr_Namen.Columns("xNamen"), System.ComponentModel.ListSortDirection.Ascending)

                For intDSz = intNamenAb To DaGr_Namen.RowCount - 1
                    DS = CInt(DaGr_Namen(0, intDSz).Value)

                    With Erwerber(DS)
                        ' Records with byBehindert > 0 get the first image of
                        ' frm_Status.ImageList1, drawn just left of the name text at PX + 20.
                        If .byBehindert > 0 Then
                            e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), PX + 15, PY)
                        End If

                        e.Graphics.DrawString(.AK & "   " & .Nachname & ", " & .Vorname, pr.Font12, pr.FColor, PX + 20, PY)
                        e.Graphics.DrawString(.Sparte, pr.Font12, pr.FColor, PX + 110, PY)
                        PY += 5
                        ' PY is in millimetres because PageUnit was set above, and 250 mm is the
                        ' lower limit for names. intNamenAb stores the next unprinted row of this
                        ' group.
                        If PY > 250 Then
                            Erreicht = True
                            intNamenAb = intDSz + 1
                            Exit For
                        End If
                    End With
                Next
                ' This leaves a 10 mm gap before the next group heading.
                PY += 10
            End If
            ' On a page break the loop exits before i and intZahl advance. The next page starts
            ' this same group again, rebuilds its name list and continues after the last printed name.
            If Erreicht Then Erreicht = False : Exit For
            ' Moves to the next group: the badge count rises by five and the name list starts from
            ' its first row.
            BezugsDS = 0 : intZahl += 5 : intNamenAb = 0
        Next

        ' This is reached only after a page break, because the loop itself always leaves through
        ' the i = 17 branch.
        e.HasMorePages = True

    End Sub

    ''' <summary>
    ''' PrintPage handler for the family report. Column 2 of each DaGr_Serie row carries a family
    ''' number. iAnfang is the row the next page continues with, and Seite counts pages for the
    ''' "Seite n" caption.
    ''' </summary>
    Private Sub Druck_Abschlussbericht_Familie(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Static intDS As Integer = 0, iAnfang As Integer = 0
        Static intZ As Integer = 0, Seite As Integer = 0

        Dim x, y As Integer
        Dim flag_drucken As Boolean
        Dim strUrk, strGen As String
        Dim GenAlt As Integer, GenMarkierung As Boolean
        Dim listFam As List(Of Integer)
        Dim intZeile As Integer = 0
        ' Line budget per page, counted in intZeile: three lines per family heading and one per
        ' printed member.
        Dim MaxZeile As Integer = 57

        strUrk = ""

        Start.ClassDSA.Drucken_Kopf(e, 0, Seite, "", "")
        Start.ClassDSA.DemoDruck(e, True, False)

        PX = 10 : PY = 20
        e.Graphics.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        e.Graphics.DrawString("Deutsches Sportabzeichen   -  Abschlußbericht   Familiensportabzeichen", pr.Font14B, pr.FColor, PX, PY)
        e.Graphics.DrawString("Seite " & (Seite + 1).ToString, pr.Font12B, pr.FColor, PX + 152, PY - 10)

        PX = 15 : PY = 25

        listFam = New List(Of Integer)

        ' A page break exits this loop without advancing iAnfang, so the family that did not fit
        ' begins the next page.
        For iAnfang = iAnfang To DaGr_Serie.RowCount - 1
            listFam.Clear()
            x = 0
            ' ########################################### sortiert ausgeben


            For y = 0 To DSA.maxDimDaten
                ' Collects the unblocked members of this family that the print options let
                ' through, with x as the count. The family representative is collected whatever
                ' the filters say, so a heading can be found below.
                If Erwerber(y).byGesperrt = 0 Then
                    If Erwerber(y).byFamilie = CInt(DaGr_Serie(2, iAnfang).Value) Then
                        flag_drucken = False
                        If rdb_Familienmitglieder_alle.Checked = True Then
                            flag_drucken = True
                        ElseIf rdb_Familien_mit_Urkunden.Checked AndAlso Familie_Urkunde(Erwerber(y).byFamilie) Then
                            flag_drucken = True
                        End If

                        ' With this box checked, members with certificate code 0 or above 4 are
                        ' dropped even when "alle" is selected.
                        If chk_Familienmitglieder_mitUrkunde.Checked Then

                            If Erwerber(y).byUrkunde = 0 Or Erwerber(y).byUrkunde > 4 Then
                                flag_drucken = False
                            End If
                        End If

                        If flag_drucken Or Erwerber(y).flag_Familienvertreter Then
                            x += 1
                            listFam.Add(y)

                        End If
                    End If
                End If
            Next

            ' The whole family must fit on the page. For example, intZeile = 50 with x = 8 gives
            ' 50 > 57 - 8 = 49, so the page ends and the family moves to the next page. x does not
            ' include the three heading lines.
            If intZeile > MaxZeile - x Then
                Seite += 1
                listFam.Clear()
                Exit For
            End If

            ' Prints the heading from the first representative in listFam that qualifies. With
            ' "mit Urkunden" selected, a representative qualifies only if the family holds a
            ' certificate; otherwise any representative qualifies. Exit For limits each family to
            ' one heading.
            For Each DSFam As Integer In listFam
                x = 0
                With Erwerber(DSFam)
                    flag_drucken = False
                    If .flag_Familienvertreter And .byGesperrt = 0 Then
                        If rdb_Familien_mit_Urkunden.Checked And Familie_Urkunde(Erwerber(DSFam).byFamilie) Then
                            flag_drucken = True
                        End If
                        If rdb_Familien_mit_Urkunden.Checked = False Then
                            flag_drucken = True
                        End If
                    End If
                    If flag_drucken = True Then
                        intZeile += 1
                        PY += 5
                        ' Icons go in the left margin: the info mark for marked families and the
                        ' certificate mark for families with a certificate.
                        If Familie_markiert(Erwerber(DSFam).byFamilie) = True Then
                            e.Graphics.DrawImage(My.Resources.Info48, 19, PY - 3)
                        End If
                        If Familie_Urkunde(Erwerber(DSFam).byFamilie) = True Then
                            e.Graphics.DrawImage(My.Resources.Urkunde32, 10, PY - 3)
                        End If

                        e.Graphics.DrawString("Familie Nr. " & CStr(.byFamilie) & "  " & .Nachname & ", " & .Vorname, pr.Font12B, pr.FColor, PX + 12, PY)
                        e.Graphics.DrawString(.Ort & ", " & .Weg, pr.Font10, pr.FColor, PX + 100, PY + 1)
                        ' The heading takes two 5 mm steps and three lines of the budget.
                        PY += 5 : intZeile += 2
                        Exit For
                    End If

                End With
            Next
            DaGr_Namen.Rows.Clear()


            ' The grid holds index, age and start number, and the descending sort on xNamen sets
            ' the member order.
            For Each DSMitglied As Integer In listFam
                DaGr_Namen.Rows.Add(DSMitglied, Erwerber(DSMitglied).intAlter, Erwerber(DSMitglied).intStNr)

            Next


            DaGr_Namen.Sort(DaGr_Namen.Columns("xNamen"), System.ComponentModel.ListSortDirection.Descending)

            ' x is reused to count the members actually printed. GenAlt holds the previous printed
            ' member's generation, and -1 matches none of them.
            x = 0
            GenMarkierung = False
            GenAlt = -1

            For y = 0 To DaGr_Namen.RowCount - 1
                DS = CInt(DaGr_Namen(0, y).Value)
                If DS = 409 Then Beep()
                With Erwerber(DS)
                    If .byGesperrt = 0 Then

                        strUrk = ""
                        ' strUrk stays empty for codes outside 0 to 3.
                        If .byUrkunde >= 0 And .byUrkunde < 4 Then strUrk = strUrkunde(.byUrkunde)

                        ' This is the same filter used when collecting, but without the
                        ' representative exception. A representative who fails it is not listed
                        ' among the members.
                        flag_drucken = False
                        If rdb_Familienmitglieder_alle.Checked = True Then
                            flag_drucken = True
                        ElseIf rdb_Familien_mit_Urkunden.Checked AndAlso Familie_Urkunde(Erwerber(DS).byFamilie) Then
                            flag_drucken = True
                        End If

                        If chk_Familienmitglieder_mitUrkunde.Checked Then
                            If .byUrkunde = 0 Or .byUrkunde > 4 Then
                                flag_drucken = False
                            End If
                        End If

                        If flag_drucken Then
                            strGen = ""
                            x += 1

                            Select Case .byGeneration
                                Case 1
                                    strGen = "(K)"
                                Case 2
                                    strGen = "(E)"
                                Case 3
                                    strGen = "(G)"
                            End Select

                            ' Set when two printed members in a row share a generation, and it
                            ' stays set for the rest of this family.
                            If GenAlt = .byGeneration Then GenMarkierung = True

                            GenAlt = .byGeneration

                            If .byBehindert > 0 Then e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), 30, PY)

                            pr.Right(Start.ClassDSA.Func_Sportler_ID_setzen(DS), PX + 15, PY, pr.Font10, e)
                            e.Graphics.DrawString(strUrk, pr.Font12, pr.FColor, PX + 20, PY)
                            e.Graphics.DrawString(.AK, pr.Font12, pr.FColor, PX + 38, PY)
                            e.Graphics.DrawString(strGen, pr.Font12, pr.FColor, PX + 55, PY)
                            e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font12, pr.FColor, PX + 63, PY)
                            e.Graphics.DrawString(.Sparte, pr.Font10, pr.FColor, PX + 150, PY + 1)

                            PY += 5 : intZeile += 1
                        End If
                    End If


                End With
            Next y

            ' With exactly two printed members of the same generation, "P." is drawn beside the
            ' heading. The heading moved PY on by 5 and each member by 5 more, so PY - 16 falls 1
            ' mm above the heading line.
            If LSBNr = 1 Then
                If x = 2 And GenMarkierung Then
                    e.Graphics.DrawString("P.", pr.Font12B, pr.FColor, PX - 11, PY - 16)
                End If
            End If

            ' After the last family the page is final, and the Statics are reset so the next run
            ' starts with the first family and page 1.
            If iAnfang = DaGr_Serie.RowCount - 1 Then
                e.HasMorePages = False
                iAnfang = 0
                intDS = 0
                Seite = 0
                Exit Sub
            End If
        Next

        ' Reached after a page break. It is also reached at once when DaGr_Serie is empty: the For
        ' body never runs, the result is False and only the title page is printed.
        e.HasMorePages = DaGr_Serie.RowCount > 0
    End Sub

    ''' <summary>
    ''' MouseDown of the three filter buttons. It clears the highlights and hides the groups first,
    ''' so the matching MouseUp handler can then color only the pressed button.
    ''' </summary>
    Private Sub Schalter_alle_zurücksetzen(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_alleDatensätze.MouseDown, btn_nurUrkunden.MouseDown, btn_ohneUrkunde.MouseDown
        flag_Bestlisten_bearbeiten = False
        Reset_Schalter()
        Reset_Schalter_Listenauswahl()

        grp_Startlisten.Visible = False
        flag_Startlisten = False
        flag_Sammellaufzettel = False

        Grp_Bestenliste_anzeigen.Visible = False

    End Sub
    ''' <summary>
    ''' Returns the main selection to its default. All buttons are plain, the list and print groups
    ''' are hidden, the age class and division filters are shown with every radio button on "all",
    ''' and the display grid is reset.
    ''' </summary>
    Public Sub Reset_Schalter()
        DruckHandler_löschen()

        btn_Sammellaufzettel.BackColor = Color.WhiteSmoke
        btn_Laufzettel_Satz_drucken.BackColor = Color.WhiteSmoke
        btn_alleDatensätze.BackColor = Color.WhiteSmoke
        btn_Bestenliste.BackColor = Color.WhiteSmoke
        btn_ohneUrkunde.BackColor = Color.WhiteSmoke
        btn_Startlisten.BackColor = Color.WhiteSmoke
        btn_nurUrkunden.BackColor = Color.WhiteSmoke

        btn_Listenwählen.Enabled = True
        btn_Filter_schließen.Focus()

        DaGr_Serie.Visible = False
        grp_Prüfkarten.Visible = False
        grp_Serie_Datensatz.Visible = False
        grp_Bestenliste.Visible = False
        grp_Laufzettel_drucken.Visible = False

        grp_Sammellaufzettel_DSA.Visible = False
        grp_Sammellaufzettel_BJS.Visible = False

        grp_AKs.Visible = True
        DaGr_Anzeige.Visible = True
        grp_Filter_Sparte_Gruppe.Visible = True

        rdb_alle_DS.Checked = True
        rdb_GS_alle.Checked = True
        rdb_alleAKs.Checked = True
        rdb_Filter_Sparten.Checked = True

        DaGr_Anzeige_Reset()
    End Sub
    ''' <summary>
    ''' MouseDown of the series-print buttons. The parameterless overload below does the work, so
    ''' Schalter_alle_zurücksetzen can call it too.
    ''' </summary>
    Private Sub Reset_Schalter_Listenauswahl(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Serie_Laufzettel_A4_quer.MouseDown, btn_Serie_Prüfkarten.MouseDown, btn_Serie_Leistungsnachweis.MouseDown, btn_Serie_Datensätze.MouseDown, btn_Serie_Laufzettel_A4_hoch.MouseDown, btn_Serie_MK_prüfkarte.MouseDown, btn_Serie_Datenschutzerklärung.MouseDown, btn_Serie_SN.MouseDown
        Reset_Schalter_Listenauswahl()

    End Sub

    ''' <summary>
    ''' Unhighlights the series and list buttons, hides their option groups and clears
    ''' bySeriendruckDokumente.
    ''' </summary>
    Private Sub Reset_Schalter_Listenauswahl()
        DruckHandler_löschen()

        rdb_LF_erw_LK.Visible = False : rdb_LF_normal.Visible = False
        grp_Startnummern_drucken.Visible = False
        btn_Serie_Startnummern.BackColor = Color.WhiteSmoke
        lbl_StartNr_Einzug.Visible = False

        DaGr_Serie.Visible = False

        btn_Prüfdatum.BackColor = Color.WhiteSmoke
        btn_möglicheDisziplinen.BackColor = Color.WhiteSmoke
        btn_Sammellaufzettel.BackColor = Color.WhiteSmoke
        btn_Laufzettel_Satz_drucken.BackColor = Color.WhiteSmoke
        btn_Bedingungen_drucken.BackColor = Color.WhiteSmoke

        btn_Bedingungen_drucken.BackColor = Color.WhiteSmoke
        btn_Serie_SN.BackColor = Color.WhiteSmoke
        btn_Serie_Laufzettel_A4_quer.BackColor = Color.WhiteSmoke
        btn_Serie_Laufzettel_A4_hoch.BackColor = Color.WhiteSmoke
        btn_Serie_Prüfkarten.BackColor = Color.WhiteSmoke
        btn_Serie_Urkunden.BackColor = Color.WhiteSmoke
        btn_Serie_Datensätze.BackColor = Color.WhiteSmoke
        btn_Serie_Leistungsnachweis.BackColor = Color.WhiteSmoke
        btn_Serie_MK_prüfkarte.BackColor = Color.WhiteSmoke
        btn_Serie_Datenschutzerklärung.BackColor = Color.WhiteSmoke
        btn_Serie_Kinder_Wertungskarte.BackColor = Color.WhiteSmoke
        btn_Serie_Teilnehmerurkunden.BackColor = Color.WhiteSmoke

        grp_Prüfdatum.Visible = False

        grp_Prüfkarten.Visible = False
        grp_Serie_Datensatz.Visible = False

        grp_EinstellungenStartlisten.Visible = False

        grp_Bestenliste.Visible = False


        grp_Laufzettel_drucken.Visible = False

        grp_Behinderten.Enabled = True

        grp_Startlisten.Visible = False

        grp_Bedingungen.Visible = False
        grp_Bedingen_Beh.Visible = False

        bySeriendruckDokumente = 0

        ' DoEvents processes pending window messages, so the cleared colors and hidden groups are
        ' repainted right away.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Mode 2 selects all records. The nurUrkunden and ohneUrkunde handlers use modes 1 and 0.
    ''' </summary>
    Private Sub btn_alleDatensätze_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_alleDatensätze.MouseUp
        DruckHandler_löschen()

        btn_alleDatensätze.BackColor = Color.LightGreen
        btn_Listenwählen.Enabled = True

        ' The riege group is shown only when riege assignment is in use.
        With grp_Riegeneinteilung
            If flag_Riegeneinteilung_nutzen Then
                .Visible = True
            Else
                .Visible = False
            End If
        End With

        grp_Filter.Visible = True
        grp_Filter.Text = "Filter für alle Datensätze"
        byFilterModus_Urkunden = 2
        strFilter = ""

        DaGr_Anzeige_Reset()
        grp_Filter.Visible = True

        strListenbezeichnung = "Ergebnisse alle Datensätze"

    End Sub
    ''' <summary>
    ''' Bound to MouseUp despite the EventArgs signature, which VB's relaxed delegate conversion
    ''' allows.
    ''' </summary>
    Private Sub btn_nurUrkunden_Click(sender As Object, e As System.EventArgs) Handles btn_nurUrkunden.MouseUp
        btn_nurUrkunden.BackColor = Color.LightGreen
        grp_Filter.Visible = True
        grp_Filter.Text = "Filter für alle Urkundeninhaber"
        byFilterModus_Urkunden = 1
        strFilter = ""

        strFilterSparten = "alle"

        ' Deselects every row, then selects the first so that one entry is preset. The Try absorbs
        ' the out-of-range error when the grid has no rows.
        With DaGr_Anzeige
            For i As Integer = 0 To DaGr_Anzeige.Rows.Count - 1
                .Rows(i).Selected = False
            Next
        End With
        Try
            DaGr_Anzeige.Rows(0).Selected = True
        Catch ex As Exception

        End Try

        Filter_AK_setzen()
        grp_Filter.Visible = True
        strListenbezeichnung = "Ergebnisse alle Urkundeninhaber"
    End Sub
    Private Sub btn_ohneUrkunde_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_ohneUrkunde.MouseUp

        btn_ohneUrkunde.BackColor = Color.LightGreen
        grp_Filter.Visible = True
        grp_Filter.Text = "Filter für alle ohne Urkunde"
        byFilterModus_Urkunden = 0
        strFilter = ""
        strFilterSparten = "alle"
        With DaGr_Anzeige
            For i As Integer = 0 To DaGr_Anzeige.Rows.Count - 1
                .Rows(i).Selected = False
            Next
        End With
        Try
            DaGr_Anzeige.Rows(0).Selected = True
        Catch ex As Exception

        End Try

        Filter_AK_setzen()
        grp_Filter.Visible = True
        strListenbezeichnung = "Datensätze ohne Urkunde"
    End Sub


#Region "Sparte wählen"

    ' bei CellMouseUp ist die angeklickte Zeile schon markiert (Mono meldet CellClick, bevor es sie markiert)
    Private Sub DaGr_Anzeige_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DaGr_Anzeige.CellMouseUp
        Dim x, y As Integer
        Dim strT As String

        ' Header clicks report row -1 and are ignored.
        If e.RowIndex <> -1 Then

            strT = ""
            strFilterSparten = ""                                           ' ###NOV18 
            strFilterSpartenfürDruck = ""                                   ' ###NOV18
            mehrfachauswahl = 0                                             ' ###NOV18
            strBehKl = ""                                                   '      ###NOV18

            With DaGr_Anzeige
                ' Counts the selected rows. If none are selected, there is no restriction
                ' ("alle").
                For Each zeile As DataGridViewRow In DaGr_Anzeige.Rows          ' ###NOV18
                    If zeile.Selected = True Then mehrfachauswahl += 1  '       ###NOV18
                Next                                                            ' ###NOV18

                If mehrfachauswahl = 0 Then                                     ' ###NOV18
                    strFilterSparten = "alle"                                   ' ###NOV18
                Else
                    ' mylistSparten is rebuilt only when rows are selected. With nothing selected
                    ' it keeps its earlier contents.
                    mylistSparten.Clear()
                    For x = 0 To .RowCount - 1

                        If .Rows(x).Selected = True Then
                            ' Searches Erwerber for the first record whose field equals the row's
                            ' column 2 text. byFilterModus_Gruppe chooses the field: 0 division, 1
                            ' and 2 the two groups, 3 the riege number. A match adds that value
                            ' once to mylistSparten and leaves it in
                            ' strBezeichnung_für_Startlisten, with "Riege " prefixed in mode 3. If
                            ' no record matches, nothing is added.
                            For y = 0 To DSA.maxDimDaten
                                With Erwerber(y)
                                    Select Case byFilterModus_Gruppe
                                        Case 0              ' nach Sparte
                                            strT = .Sparte
                                            strBezeichnung_für_Startlisten = strT
                                        Case 1
                                            strT = .Gruppe1
                                            strBezeichnung_für_Startlisten = strT
                                        Case 2
                                            strT = .Gruppe2
                                            strBezeichnung_für_Startlisten = strT

                                        Case 3
                                            strT = .intRiege.ToString
                                            strBezeichnung_für_Startlisten = "Riege " & strT
                                    End Select
                                    If DaGr_Anzeige(2, x).Value.ToString = strT Then
                                        mylistSparten.Add(strT)
                                        Exit For
                                    End If
                                End With
                            Next
                            ' strFilterSparten joins the selected names with no separator, while
                            ' the print text joins them with " + ".
                            strFilterSparten += CStr(DaGr_Anzeige(2, x).Value)

                            strFilterSpartenfürDruck &= CStr(DaGr_Anzeige(2, x).Value) & " + "
                        End If

                    Next
                End If
            End With

            ' Trim drops the trailing space and Remove drops the trailing "+". For example, "A + B
            ' + " becomes "A + B +" and then "A + B ".
            strFilterSpartenfürDruck = Trim(strFilterSpartenfürDruck)
            If strFilterSpartenfürDruck.Length > 0 Then
                strFilterSpartenfürDruck = strFilterSpartenfürDruck.Remove(strFilterSpartenfürDruck.Length - 1, 1)
            End If

            Filter_AK_setzen()
        End If
    End Sub


#End Region
End Class
