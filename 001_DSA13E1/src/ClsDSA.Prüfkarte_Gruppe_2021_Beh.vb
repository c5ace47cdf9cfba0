' Prints one page of a group test card for athletes with disabilities on each call, as a PrintPage
' handler that keeps its place in static variables between calls. Each call draws the form
' background, or shifts all positions when printing onto a pre-printed original. It then prints
' the year, the organisation and an X for its organisation form. Next it walks the rows of
' frm_Ausdrucke.DaGr_Namen from the saved row index and prints only entrants that pass the
' eligibility test, with their disciplines, values and levels. When a page is full it sets
' HasMorePages and returns, so the next call resumes at the row that did not fit. After the last
' row it asks ClassProgs.FuncDokument_gedruckt whether printing succeeded, stamps the dates on
' eligible entrants, resets the statics and refreshes the status grid.
Imports System.IO

Partial Public Class ClsDSA

    Public Sub Prüfkarte_Gruppe_2021_Beh_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' Statics survive between PrintPage calls: intZ is the grid row to resume from, and
        ' intZ_Erw is the page number of the current job. Both are reset to 0 once the last row
        ' has been handled.
        Static intZ As Integer
        Static intZ_Erw As Integer

        ' Set only when FuncDokument_gedruckt confirms the print; it decides whether the status
        ' grid is refreshed or the sub jumps to Prg_Ende.
        Dim flag_erfolgreich_gedruckt As Boolean

        Dim j As Integer

        Dim pk As Single
        Dim pg As Single
        Dim px As Single
        Dim py_ As Single
        Dim pm1 As Single
        Dim pm2 As Single
        Dim ps As Single

        Dim y As Single
        Dim strPrüfer As String

        Dim strBez As String
        ' Counts the eligible entrants printed on this page. Being a local, it starts at 0 on
        ' every page, and the page limits below test it.
        Dim s As Integer


        ' From 2021 on, the code checks that the front-page template image exists in the forms
        ' folder before it is loaded below.
        If DSA.akt_Jahr >= 2021 Then
            'Vorher bereits in der Node.Datei vorhanden
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2021_Beh.jpg")
        End If

        ' z_Erw is the running row number across pages, drawn beside each row on continuation
        ' pages. The flag records that the examiner header was already printed, so it is not
        ' repeated on later blank-form pages.
        Static z_Erw As Integer = 1
        Static flag_Erwerber_da_akt_Seite_leer As Boolean = False
        ' Stift zum Linien zeichnen --------------------------
        Dim p As New Pen(Color.Black, 1)
        Dim imgPrüferunterschriftBoden As System.Drawing.Image
        Dim Rechteck As New Rectangle
        Dim imgVorderseite As System.Drawing.Image = Nothing
        Dim imgVorderseiteRest As System.Drawing.Image = Nothing

        Dim strAbz As String = ""
        Dim sngZX As Single = 9
        Dim sngZY As Single = 12
        Dim sngVP As Single = 0
        Dim sngVPhilf As Single = 0

        ' From 2019 on, the left margin moves from 9 mm to 8 mm; every column position below is
        ' derived from sngZX.
        If DSA.akt_Jahr >= 2019 Then sngZX = 8

        ' The first call of a job yields page 1, which uses the front-side template and a smaller
        ' row limit.
        intZ_Erw += 1

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter




            ' On plain paper, the scanned form is drawn as the background. Page 1 uses the front
            ' template; later pages use the _S2 template. The rectangle starts at -4 mm so the
            ' image reaches past the page edges.
            If Not flag_PK_auf_Original Then
                If intZ_Erw = 1 Then
                    imgVorderseite = Bitmap.FromFile(ProgVariablen.PfadFormulare & "Gruppenprüfkarte2021_Beh.jpg")
                    Rechteck = New Rectangle(-4, -4, 298, 209)
                Else
                    imgVorderseite = Bitmap.FromFile(ProgVariablen.PfadFormulare & "Gruppenprüfkarte2021_Beh_S2.jpg")
                    Rechteck = New Rectangle(-4, -4, 298, 209)
                End If

                .DrawImage(imgVorderseite, Rechteck)
                imgVorderseite.Dispose()

                ' Continuation pages move the table 1 mm lower. They also blank a 3 mm strip left
                ' of the table, 92 mm high, where the running row numbers are drawn later.
                If intZ_Erw > 1 Then
                    sngZY += 1
                    .FillRectangle(System.Drawing.Brushes.White, sngZX - 3, sngZY + 86, 3, 92)
                End If
            Else
                ' On a pre-printed original, no background is drawn; the correction offsets shift
                ' everything instead, with the Y correction applied inverted. Clearing the flag
                ' lets the examiner header print on each page in this mode.
                sngZX += PX_KorrekturQuer
                sngZY += PY_KorrekturQuer * -1
                flag_Erwerber_da_akt_Seite_leer = False
            End If

            DemoDruck(e, True, False)


            ' Prints the third and fourth digits of the year in the two boxes of the form. For
            ' example, 2021 gives "2     1".
            .DrawString(DSA.akt_Jahr.ToString.Substring(2, 1) & "     " & DSA.akt_Jahr.ToString.Substring(3, 1), pr.Font10B, pr.FColor, sngZX + 49, sngZY + 14)
            ' sngVP is the X offset of the cross marking the organisation form: 93, 107 or 146 for
            ' form 0/1/2 or A/B/C, and 131 when no case matches.
            sngVP = 131
            If flag_PlusVersion = False Then
                ' Without the Plus version, the organisation comes from the customer data. For a
                ' BLSV Obmann it comes from the first entrant whose Sparte equals the current
                ' filter, and Gruppe2 then selects the form.
                If DSA.flag_BLSV_Obmann = False Then
                    Select Case Kundendaten.byOrgForm
                        Case 0
                            sngVP = 93
                        Case 1
                            sngVP = 107
                        Case 2
                            sngVP = 146
                    End Select
                    .DrawString(Kundendaten.Organisation, pr.Font9, pr.FColor, sngZX + 165, sngZY - 1)
                    .DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font9, pr.FColor, sngZX + 165, sngZY + 5)
                Else
                    For i = 0 To DSA.maxDimDaten
                        If Erwerber(i).Sparte = strSuchbegriff_Filter Then
                            Select Case Erwerber(i).Gruppe2
                                Case "0"
                                    sngVP = 93
                                Case "1"
                                    sngVP = 107
                                Case "2"
                                    sngVP = 146


                            End Select
                            .DrawString(Erwerber(i).Sparte, pr.Font9, pr.FColor, sngZX + 164, sngZY - 1)
                            .DrawString(Erwerber(i).Gruppe1, pr.Font9, pr.FColor, sngZX + 164, sngZY + 5)
                            Exit For
                        End If
                    Next
                End If
            Else
                ' In the Plus version, the sport section matching the filter supplies the
                ' organisation. The first letter of strOrgForm selects the cross position, and the
                ' DOSB ID is appended only when it is greater than 0.
                For i = 0 To DSA.maxSparten
                    If strSuchbegriff_Filter = strSparten(i) Then
                        If PLUS_Sparten(i).strOrgForm <> "" Then
                            strBez = PLUS_Sparten(i).strOrgForm.Substring(0, 1)
                            Select Case strBez
                                Case "A"
                                    sngVP = 93
                                Case "B"
                                    sngVP = 107
                                Case "C"
                                    sngVP = 146
                            End Select
                        End If

                        If PLUS_Sparten(i).OrgDOSB_ID > 0 Then
                            .DrawString(strSparten(i) & "    ID-DOSB: " & PLUS_Sparten(i).OrgDOSB_ID, pr.Font8, pr.FColor, sngZX + 164, sngZY - 1)
                        Else
                            .DrawString(strSparten(i), pr.Font8, pr.FColor, sngZX + 164, sngZY - 1)
                        End If
                        .DrawString(PLUS_Sparten(i).OrgAdresse, pr.Font9, pr.FColor, sngZX + 165, sngZY + 5)
                        Exit For
                    End If
                Next
            End If

            ' Column X positions for name, gender, birth date, and the four discipline groups,
            ' followed by the column block that starts at sngPK. With sngZX = 8, for example, ps
            ' is 195 and sngPK is 223.
            pk = sngZX
            pg = sngZX + 65
            px = sngZX + 71
            py_ = sngZX + 101
            pm1 = sngZX + 130
            pm2 = sngZX + 158
            ps = sngZX + 187
            Dim sngPK As Single = sngZX + 215

            .DrawString("X", pr.Font12B, pr.FColor, sngZX + sngVP, sngZY - 1)
            ' Moves down 85 mm to the first table row. sngVPhilf then adds 5.7 mm per printed row.
            sngZY += 85
            sngVPhilf = 0

            With frm_Ausdrucke.DaGr_Namen
                Dim intAnzahl_Zeilen_Tabelle = .RowCount
            End With

            DemoDruck(e, False, False)

            .DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 6, 190)
            ' sngZY - 95 undoes the 85 mm shift, so the page number sits 10 mm above the header
            ' line.
            .DrawString("Seite " & intZ_Erw.ToString, pr.Font10, pr.FColor, sngZX + 230, sngZY - 95)

            ' The loop runs up to RowCount inclusive. The extra pass with intZ = RowCount is not a
            ' grid row; it triggers the end-of-job handling.
            For intZ = intZ To frm_Ausdrucke.DaGr_Namen.RowCount
                strAbz = ""
                If intZ = frm_Ausdrucke.DaGr_Namen.RowCount Then
                    ' Entrants are stamped only if the print is confirmed. Each grid row passing
                    ' the same test as in the row loop gets today's date as its test-card date and
                    ' order date, and is marked as ordered.
                    If ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then
                        flag_erfolgreich_gedruckt = True
                        For j = 0 To frm_Ausdrucke.DaGr_Namen.RowCount - 1
                            DS = frm_Ausdrucke.DaGr_Namen.Item(0, j).Value

                            If flag_PK_für_alle Then
                                If Erwerber(DS).byBehindert > 0 And Erwerber(DS).byGesperrt = 0 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).dtUrkundegedruckt = CDate("00:00:00") And Erwerber(DS).dtUrkundendatei_geschrieben = CDate("00:00:00") Then
                                    With Erwerber(DS)
                                        .dtPrüfkartegedruckt = CDate(DateTime.Today.ToString("d"))
                                    End With
                                    With Bestellungen(DS)
                                        .dtBestelltam = CDate(DateTime.Today.ToString("d"))
                                    End With
                                    Bestellungen(DS).Bestellt = True
                                End If
                            Else
                                ' The stricter test requires the test-card date to be unset. That
                                ' still holds here, because the row loop sets that date only in
                                ' the print-for-all mode.
                                If Erwerber(DS).byBehindert > 0 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 And Not Erwerber(DS).flag_verbessern And Erwerber(DS).bySchwimmnachweisOK = 1 And Erwerber(DS).dtUrkundegedruckt = CDate("00:00:00") And Erwerber(DS).dtPrüfkartegedruckt = CDate("00:00:00") And Erwerber(DS).dtUrkundendatei_geschrieben = CDate("00:00:00") And Not Erwerber(DS).flag_Datenweitergabesperre Then
                                    With Erwerber(DS)
                                        .dtPrüfkartegedruckt = CDate(DateTime.Today.ToString("d"))
                                    End With
                                    With Bestellungen(DS)
                                        .dtBestelltam = CDate(DateTime.Today.ToString("d"))
                                    End With
                                    Bestellungen(DS).Bestellt = True
                                End If
                            End If
                        Next
                    End If
                    ' The final page gets the first BLSV examiner's signature, the organisation
                    ' and the date. This happens only on page 1, or when the examiner-header flag
                    ' was cleared.
                    For byZ = 0 To DSA.maxPrüfer
                        If Prüfer(byZ).flag_BLSV = True And (flag_Erwerber_da_akt_Seite_leer = False Or intZ_Erw = 1) Then
                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(byZ).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                                imgPrüferunterschriftBoden = Bitmap.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(byZ).Kürzel & ".tif")
                                .DrawImage(imgPrüferunterschriftBoden, sngZX + 180, 172, 42, 11)
                                imgPrüferunterschriftBoden.Dispose()
                            End If
                            pr.Center(Kundendaten.Organisation, sngZX + 203, 168, pr.Font10, e)
                            .DrawString(DateTime.Now.ToShortDateString, pr.Font10, pr.FColor, sngZX + 235, 179)
                            Exit For
                        End If
                    Next
                    e.HasMorePages = False

                    ' Resetting the statics makes the next print job start again at row 0 and page
                    ' 1.
                    intZ = 0
                    intZ_Erw = 0
                    flag_Erwerber_da_akt_Seite_leer = False
                    z_Erw = 1
                    p.Dispose()

                    ' If the print was not confirmed, Prg_Ende skips the status grid refresh.
                    If Not flag_erfolgreich_gedruckt Then
                        GoTo Prg_Ende
                    End If

                    frm_Status.GridErwerber_füllen()
                    frm_Status.GridErwerber_Reset()

                    Exit Sub
                End If
                ' The first grid column holds DS, the index into Erwerber, Sportwerte and
                ' Bestellungen for this row.
                DS = frm_Ausdrucke.DaGr_Namen.Item(0, intZ).Value

                Dim EY As Boolean = False
                With Erwerber(DS)
                    ' In print-for-all mode, only a disability class, no block, a certificate
                    ' level and an unprinted certificate are required. The test-card date is
                    ' stamped here, while the row is drawn. The other mode also demands swim
                    ' proof, levels 1 to 3, no improvement flag, no data-sharing block and an
                    ' unset test-card date.
                    If flag_PK_für_alle Then
                        If .byBehindert > 0 And .byGesperrt = 0 And .byUrkunde > 0 And .dtUrkundegedruckt = CDate("00:00:00") And .dtUrkundendatei_geschrieben = CDate("00:00:00") Then
                            .dtPrüfkartegedruckt = CDate(DateTime.Today.ToString("d"))
                            EY = True
                        End If
                    Else
                        If .byBehindert > 0 And .byUrkunde >= 1 And .byUrkunde <= 3 And Not .flag_verbessern And .bySchwimmnachweisOK = 1 And .dtUrkundegedruckt = CDate("00:00:00") And .dtPrüfkartegedruckt = CDate("00:00:00") And .dtUrkundendatei_geschrieben = CDate("00:00:00") And Not .flag_Datenweitergabesperre Then EY = True
                    End If
                End With
                If EY Then
                    s += 1

                    ' Before the first entrant of a page, the examiner selected by byPrüferDS is
                    ' printed with name, licence, phone, e-mail and an optional signature image.
                    ' Place and date follow. The row sits at 165 mm minus the Y correction, e.g.
                    ' 163 for a correction of 2.
                    If s = 1 And Not flag_Erwerber_da_akt_Seite_leer Then
                        y = 165 + (PY_KorrekturQuer * -1)
                        For x = 0 To DSA.maxPrüfer
                            If byPrüferDS = x Then
                                .DrawString(Prüfer(x).Name, pr.Font10, pr.FColor, sngZX + 1, y)
                                .DrawString(Prüfer(x).Lizenz, pr.Font10, pr.FColor, sngZX + 75, y)
                                .DrawString(Prüfer(x).Telefon, pr.Font10, pr.FColor, sngZX + 126, y)
                                .DrawString(Prüfer(x).EMail, pr.Font9, pr.FColor, sngZX + 126, y + 12)
                                If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(x).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                                    imgPrüferunterschriftBoden = Bitmap.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(x).Kürzel & ".tif")
                                    .DrawImage(imgPrüferunterschriftBoden, sngZX + 15, y + 7, 41, 10)
                                    imgPrüferunterschriftBoden.Dispose()
                                End If
                                Exit For
                            End If
                        Next
                        ' Substring(0, 10) keeps only the date part of the current time string,
                        ' e.g. 05.06.2021 in a dd.MM.yyyy culture.
                        .DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort & ", den " & DateTime.Now.ToString.Substring(0, 10), pr.Font9, pr.FColor, sngZX + 65, y + 10)
                    End If

                    ' Page limits: page 1 holds 10 entrants, and the 11th ends the page.
                    ' Continuation pages hold 16 on plain paper or 10 on an original. Exit For
                    ' leaves the static intZ on the entrant that did not fit, so the next page
                    ' starts with it.
                    If intZ_Erw = 1 Then
                        If s = 11 Then
                            Exit For
                        ElseIf Not flag_PK_auf_Original Then
                            ' On page 1 on plain paper, any printed entrant sets the flag. Later
                            ' blank-form pages therefore skip the examiner header, and the
                            ' final-page signature is drawn only on page 1.
                            flag_Erwerber_da_akt_Seite_leer = True
                        End If
                    Else
                        If s = 17 And Not flag_PK_auf_Original Then
                            flag_Erwerber_da_akt_Seite_leer = True
                            Exit For
                        ElseIf s = 11 And flag_PK_auf_Original Then
                            Exit For
                        End If
                    End If

                    If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken Then
                        mylistDS_Gruppenprüfliste.Add(DS)
                        Debug.Print(DS)
                    End If

                    .DrawString(UCase(Erwerber(DS).Nachname) & ", " & UCase(Erwerber(DS).Vorname), pr.Font8B, pr.FColor, pk + 2, sngZY + sngVPhilf)
                    ' Row numbers appear only on continuation pages of the blank form, inside the
                    ' white strip cleared above.
                    If Not flag_PK_auf_Original And intZ_Erw > 1 Then .DrawString(z_Erw.ToString, pr.Font7B, pr.FColor, sngZX - 3, sngZY + sngVPhilf)

                    strPrüfer = "M"
                    ' byGeschlecht 0 prints W; any other value prints M.
                    If Erwerber(DS).byGeschlecht = 0 Then strPrüfer = "W"
                    .DrawString(strPrüfer, pr.Font10, pr.FColor, pg, sngZY + sngVPhilf)

                    .DrawString(Erwerber(DS).dtGeburt.ToString.Substring(0, 10), pr.Font8, pr.FColor, px, sngZY + sngVPhilf)
                    ' The age is right-aligned so it ends at px + 21, and the disability class
                    ' text starts at that same X.
                    pr.Right(Erwerber(DS).intAlter.ToString, px + 21, sngZY + sngVPhilf, pr.Font10, e)
                    .DrawString(strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font10, pr.FColor, px + 21, sngZY + sngVPhilf)

                    ' Maps discipline group 1 to a form code, with A as the fallback. The listed
                    ' track distances give 1 or 2. Then the text checks run in order and can
                    ' override that: swimming (case-insensitive) gives 5, Rollstuhlfahren 1, Dauer
                    ' 3, Walking 4, other "fahren" 6, Kegeln 7.
                    If Sportwerte(DS).byStufe1 > 0 Then
                        strAbz = "A"
                        Select Case Sportwerte(DS).Disziplin1
                            Case "800m Lauf", "1500m Lauf", "3000m Lauf"
                                strAbz = "1"
                            Case "10000m Lauf"
                                strAbz = "2"
                        End Select

                        If UCase(Sportwerte(DS).Disziplin1).Contains("SCHWIMMEN") Then
                            strAbz = "5"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Rollstuhlfahren") Then
                            strAbz = "1"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Dauer") Then
                            strAbz = "3"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Walking") Then
                            strAbz = "4"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("fahren") And Not Sportwerte(DS).Disziplin1.Contains("Rollstuhlfahren") Then
                            strAbz = "6"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Kegeln") Then
                            strAbz = "7"
                        End If
                        .DrawString(strAbz, pr.Font9, pr.FColor, py_, sngZY + sngVPhilf)
                        pr.Center(Sportwerte(DS).Wert1, py_ + 13, sngZY + sngVPhilf, pr.Font7, e)
                        .DrawString(Sportwerte(DS).byStufe1.ToString, pr.Font9, pr.FColor, py_ + 23.5, sngZY + sngVPhilf)
                    End If

                    If Sportwerte(DS).byStufe2 > 0 Then
                        strAbz = "A"
                        ' The order of the checks decides the code. Kugel gives 3, or 4 when the
                        ' name also contains LR.
                        If Sportwerte(DS).Disziplin2.Contains("Schlag") Or Sportwerte(DS).Disziplin2.Contains("Wurf") Then
                            strAbz = "1"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Medizin") Then
                            strAbz = "2"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                            strAbz = "3"
                            If Sportwerte(DS).Disziplin2.Contains("LR") Then strAbz = "4"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Stand") Then
                            strAbz = "5"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Fußball") Then
                            strAbz = "6"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Keule") Then
                            strAbz = "7"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Volley") Then
                            strAbz = "8"
                        End If
                        .DrawString(strAbz, pr.Font10, pr.FColor, pm1, sngZY + sngVPhilf)
                        pr.Center(Sportwerte(DS).Wert2, pm1 + 13, sngZY + sngVPhilf, pr.Font8, e)
                        .DrawString(Sportwerte(DS).byStufe2.ToString, pr.Font10, pr.FColor, pm1 + 23, sngZY + sngVPhilf)
                    End If

                    If Sportwerte(DS).byStufe3 > 0 Then
                        strAbz = "A"
                        ' Lauf and Rollstuhlfahren are tested before the general "fahren" check. A
                        ' wheelchair discipline therefore gets 1, while other "fahren" names get
                        ' 3.
                        If Sportwerte(DS).Disziplin3.Contains("Lauf") Or Sportwerte(DS).Disziplin3.Contains("Rollstuhlfahren") Then
                            strAbz = "1"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("Schwimmen") Then
                            strAbz = "2"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("Handbike") Then
                            strAbz = "3"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("Gehen") Then
                            strAbz = "4"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("fahren") Then
                            strAbz = "3"

                        End If
                        .DrawString(strAbz, pr.Font10, pr.FColor, pm2, sngZY + sngVPhilf)
                        ' Values given in minutes are converted by FuncWerte_Min_nach_Sec_wandeln
                        ' and printed with a " sec" suffix.
                        If Sportwerte(DS).Wert3.Contains("min") Then
                            pr.Center(FuncWerte_Min_nach_Sec_wandeln(Sportwerte(DS).Wert3) & " sec", pm2 + 13, sngZY + sngVPhilf, pr.Font8, e)
                        Else
                            pr.Center(Sportwerte(DS).Wert3, pm2 + 13, sngZY + sngVPhilf, pr.Font8, e)
                        End If
                        .DrawString(Sportwerte(DS).byStufe3.ToString, pr.Font10, pr.FColor, pm2 + 23, sngZY + sngVPhilf)
                    End If

                    If Sportwerte(DS).byStufe4 > 0 Then
                        strAbz = "A"
                        If Sportwerte(DS).Disziplin4.Contains("Hoch") Then
                            strAbz = "1"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                            strAbz = "2"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Ziel") Then
                            strAbz = "3"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("gehen") Or Sportwerte(DS).Disziplin4.Contains("Rollstuhl") Then
                            strAbz = "4"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuder") Or Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
                            strAbz = "5"
                        End If
                        .DrawString(strAbz, pr.Font10, pr.FColor, ps, sngZY + sngVPhilf)
                        pr.Center(Sportwerte(DS).Wert4, ps + 13, sngZY + sngVPhilf, pr.Font8, e)
                        .DrawString(Sportwerte(DS).byStufe4.ToString, pr.Font10, pr.FColor, ps + 23, sngZY + sngVPhilf)
                    End If

                    ' Characters 9 and 10 of the swim-proof date string are printed. With a
                    ' dd.MM.yyyy format this is the two-digit year, e.g. 05.06.2021 gives 21.
                    .DrawString(Erwerber(DS).dtSchwimmnachweis_am.ToString.Substring(8, 2), pr.Font10, pr.FColor, sngPK, sngZY + sngVPhilf)

                    ' Prints the sum of the four levels right-aligned, e.g. 3 + 2 + 3 + 1 gives 9.
                    pr.Right((Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4).ToString, sngPK + 12, sngZY + sngVPhilf, pr.Font10, e)

                    ' The youth count is used up to age 17; above that, the adult count is used.
                    Dim bysDSA As Byte = Erwerber(DS).byDSAsJug
                    If Erwerber(DS).intAlter > 17 Then bysDSA = Erwerber(DS).byDSAsErw
                    pr.Right(bysDSA.ToString, sngPK + 19, sngZY + sngVPhilf, pr.Font10, e)


                    With Bestellungen(DS)
                        Dim intZählerVorhandeneAbzeichen As Byte = FuncAbzBiColor(DS)
                        ' Up to the age of Alter_ab_Abz_bearbeitbar, an X is always printed.
                        ' Otherwise, when badges may be ordered, B plus the count from
                        ' FuncAbzBiColor appears for counts above 1. An X appears if a bronze,
                        ' silver or gold adult badge is ordered.
                        If Erwerber(DS).intAlter < Alter_ab_Abz_bearbeitbar + 1 Then
                            e.Graphics.DrawString("X", pr.Font8, pr.FColor, sngPK + 23, sngZY + sngVPhilf)
                        ElseIf Not DSA.flag_keine_Abzeichen_bestellen Then
                            If intZählerVorhandeneAbzeichen > 1 Then e.Graphics.DrawString("B" & intZählerVorhandeneAbzeichen.ToString, pr.Font8, pr.FColor, sngPK + 29, sngZY + sngVPhilf)
                            If .AbzBronzeErw = True Or .AbzSilberErw = True Or .AbzGoldErw = True Then
                                e.Graphics.DrawString("X", pr.Font8, pr.FColor, sngPK + 23, sngZY + sngVPhilf)
                            End If

                        End If
                    End With

                    If Erwerber(DS).intLetzteUrkundeJahr > 0 Then
                        ' The last certificate year is shortened to two digits, e.g. 2019 prints
                        ' 19.
                        e.Graphics.DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(2, 2), pr.Font9, pr.FColor, sngPK + 36.5, sngZY + sngVPhilf)
                    End If

                    ' The setting decides whether the internal card number or the DOSB ID goes in
                    ' the last column. Either one is printed only when its value is greater than
                    ' 0.
                    If Einstellungen.InternePK_auf_PK_drucken Then
                        If Val(Erwerber(DS).PKintern) > 0 Then pr.Right(Erwerber(DS).PKintern, sngPK + 58, sngZY + sngVPhilf, pr.Font9, e)
                    Else
                        If Erwerber(DS).intID_DOSB > 0 Then pr.Right(Erwerber(DS).intID_DOSB.ToString, sngPK + 58, sngZY + sngVPhilf, pr.Font9, e)
                    End If

                    sngVPhilf += 5.7
                    z_Erw += 1

                End If
            Next

            ' A page that continues gets the first BLSV examiner's signature, the organisation and
            ' the date in its footer, regardless of the header flag.
            For byZ = 0 To DSA.maxPrüfer
                If Prüfer(byZ).flag_BLSV = True Then
                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(byZ).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                        imgPrüferunterschriftBoden = Bitmap.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(byZ).Kürzel & ".tif")
                        .DrawImage(imgPrüferunterschriftBoden, sngZX + 180, 172, 42, 11)
                        imgPrüferunterschriftBoden.Dispose()
                    End If
                    pr.Center(Kundendaten.Organisation, sngZX + 203, 168, pr.Font10, e)
                    .DrawString(DateTime.Now.ToShortDateString, pr.Font10, pr.FColor, sngZX + 235, 177)
                    Exit For
                End If
            Next
        End With

        p.Dispose()
        ' HasMorePages = True makes the print document call this handler again, and the statics
        ' carry the resume row and page number over to that call.
        e.HasMorePages = True
        Exit Sub

' Reached only when the print was not confirmed; by then the statics have already been reset.
Prg_Ende:

    End Sub

End Class
