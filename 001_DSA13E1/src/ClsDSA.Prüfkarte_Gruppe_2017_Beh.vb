' Prints the group test card for participants with a disability, one sheet per call of this
' PrintPage handler. Static locals carry the page number, the next grid row, the running row
' number and the first-page flag from one call to the next. Each call draws the scanned form, or
' only shifts the offsets when printing onto a preprinted original, and adds the year,
' organisation and examiner block. It then walks the name grid from the saved row and prints every
' participant who passes the eligibility filter until the sheet is full. Reaching the end of the
' grid lets the user confirm the print, stamps the printed and ordered dates, and resets all
' static state for the next job.
Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class ClsDSA


    ''' <summary>
    ''' Runs once per sheet, and runs again as long as it leaves e.HasMorePages True. All
    ''' coordinates below are millimetres because PageUnit is set to Millimeter first.
    ''' </summary>
    Sub Prüfkarte_Gruppe_2017_Beh_drucken(sender As Object, e As PrintPageEventArgs)
        Dim yy As Integer, xx As Integer
        Dim myRect As Rectangle
        Dim PrintFont As Font
        Dim pf1 As Pen
        Dim BildVorne As Image, BildRück As Image
        Dim Abzeichen As String
        Dim Reihe As String
        ' Page number within the current print job. It is incremented on entry, so the first sheet
        ' sees 1, which picks the first-page form and capacity. It is reset to 0 at the end of the
        ' job.
        Static mintGruppe As Integer
        Dim i As Integer
        ' Grid row where the next sheet resumes. Being Static, it keeps the row that did not fit
        ' on the previous sheet.
        Static i1 As Integer
        Dim i2 As Integer
        Dim ho As Single
        Dim be As Single

        Dim einzug As Single
        Dim zeile As Single
        Dim DA_tab As Single
        Dim x2 As Single, x3 As Single, x4 As Single, x5 As Single, x6 As Single, x7 As Single, x8 As Single

        Dim i3 As Integer
        Dim b As Byte
        Dim y As Integer
        Dim flag_gedruckt As Boolean

        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2017_Beh.jpg")
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2017_Beh_S2.jpg")
        ' Running row number printed at the left of continuation sheets. It keeps counting across
        ' sheets and is reset to 1 at the end of the job.
        Static iZeileDLVQuer As Integer = 1

        ' Once True, the examiner block is not drawn again on later sheets.
        Static flag_Seite_1_fertig As Boolean = False
        Dim dr_Ra As New Pen(Color.Black, 1)

        myRect = New Rectangle
        BildVorne = Nothing
        BildRück = Nothing
        Abzeichen = ""
        ' ho and be are the base horizontal and vertical offsets that every printed field is
        ' positioned from.
        ho = 9
        be = 13

        yy = 0
        DA_tab = 0

        mintGruppe += 1


        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            ' The background form is drawn only for plain paper. Preprinted originals already
            ' carry it.
            If flag_PK_auf_Original = False Then
                If mintGruppe = 1 Then
                    BildVorne = Image.FromFile(ProgVariablen.PfadFormulare + "Gruppenprüfkarte2017_Beh.jpg")
                    myRect = New Rectangle(2, 2, 287, 205)
                Else
                    BildVorne = Image.FromFile(ProgVariablen.PfadFormulare + "Gruppenprüfkarte2017_Beh_S2.jpg")
                    ' Continuation sheets use a second scan, drawn slightly larger and shifted to
                    ' negative coordinates so that it lines up with the page.
                    myRect = New Rectangle(-6, -2, 298, 210)
                End If
                .DrawImage(BildVorne, myRect)
                BildVorne.Dispose()

                If mintGruppe > 1 Then
                    ' Blanks a narrow strip just left of the table on continuation sheets. The
                    ' running row numbers are drawn there at ho - 3.
                    .FillRectangle(Brushes.White, ho - 2.6F, be + 85, 3, 90)
                End If

            Else    ' PK auf Original
                ' On originals the user's correction values shift all fields. The Y correction is
                ' subtracted, so a positive value moves the print upward.
                ho = ho + PX_KorrekturQuer
                be = be + PY_KorrekturQuer * -1
            End If
            DemoDruck(e, True, False)

            PrintFont = New Drawing.Font("Comics Sans MS", 8, FontStyle.Bold)
            Dim sf As StringFormat = New StringFormat()
            ' DirectionVertical turns the three column captions for badge, bi-colour and buckle by
            ' 90 degrees.
            sf.FormatFlags = StringFormatFlags.DirectionVertical

            e.Graphics.DrawString("Abzeichen", pr.Font9, pr.FColor, ho + 245, 80, sf)
            e.Graphics.DrawString("Bi-Color", pr.Font9, pr.FColor, ho + 248.4, 83, sf)
            e.Graphics.DrawString("Bandschnalle", pr.Font9, pr.FColor, ho + 252, 76, sf)
            sf.Dispose()
            PrintFont.Dispose()
            dr_Ra.Dispose()
            ' The three column separators are drawn shorter on the first sheet than on
            ' continuation sheets.
            If (mintGruppe = 1) Then
                pr.LineV(258, 65, 90, e)
                pr.LineV(261.3, 65, 90, e)
                pr.LineV(265, 65, 90, e)
            Else
                pr.LineV(258, 65, 124, e)
                pr.LineV(261.3, 65, 124, e)
                pr.LineV(265, 65, 124, e)
            End If

            ' ###############################################################################################
            .DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) + "     " + CStr(DSA.akt_Jahr).Substring(3, 1), pr.Font10B, pr.FColor, ho + 49, be + 14)   ' Jahr

            ' 131 is the X offset of the membership cross when the org form matches none of the
            ' cases or no Sparte matches. For example, byOrgForm = 1 puts the cross at ho + 107.
            yy = 131
            If flag_PlusVersion = False Then
                Select Case Kundendaten.byOrgForm      '   OrgForm
                    Case 0              'A
                        yy = 93
                    Case 1              'B
                        yy = 107
                    Case 2              'C
                        yy = 146
                End Select
                .DrawString(Kundendaten.Organisation + " in " + Kundendaten.PLZ + " " + Kundendaten.Ort, pr.Font8B, pr.FColor, ho + 165, be - 1)  'Organisation
            Else
                ' ###############################################################################################
                'Hier die PLUS-Version Verein
                For sp As Integer = 0 To DSA.maxSparten
                    ' In the PLUS version the first Sparte equal to the current participant's
                    ' Sparte decides both the cross position and the organisation line.
                    If Erwerber(DS).Sparte = strSparten(sp) Then
                        If PLUS_Sparten(sp).strOrgForm <> "" Then
                            ' Only the first letter of strOrgForm is compared, so any value
                            ' starting with "B" gives 107.
                            Select Case PLUS_Sparten(sp).strOrgForm.Substring(0, 1)
                                Case "A"              'A
                                    yy = 91
                                Case "B"              'B
                                    yy = 107
                                Case "C"              'C
                                    yy = 146
                            End Select
                        End If
                        If PLUS_Sparten(sp).OrgDOSB_ID > 0 Then
                            .DrawString(strSparten(sp) + "    ID-DOSB: " + CStr(PLUS_Sparten(sp).OrgDOSB_ID) + "  /  " + PLUS_Sparten(sp).OrgAdresse, pr.Font8B, pr.FColor, ho + 164, be + 1)  'Organisation
                        Else
                            .DrawString(strSparten(sp) + "  /  " + PLUS_Sparten(sp).OrgAdresse, pr.Font8B, pr.FColor, ho + 164, be + 1)  'Organisation
                        End If
                        Exit For
                    End If
                Next
            End If

            .DrawString("X", pr.Font12B, pr.FColor, ho + yy, be - 1)           'Verbands-/Vereins-Mitglied

            ' Moves be from the header area to the top of the participant table. For example, with
            ' be = 13 it becomes 99, so the "Seite" label at be - 95 lands at 4 mm.
            be = be + 86

            DA_tab = 0
            ' Column X positions of the table, all measured from ho so that the original-form
            ' correction shifts them together.
            einzug = ho
            x2 = ho + 64
            x3 = ho + 70
            x4 = ho + 101
            x5 = ho + 132
            x6 = ho + 162
            x7 = ho + 194
            x8 = ho + 223
            y = 0
            i2 = DSA13_E1.frm_Ausdrucke.DaGr_Namen.RowCount
            .DrawString("Seite " + mintGruppe.ToString, pr.Font10, pr.FColor, ho + 230, be - 95)
            ' Resumes at the saved row. The iteration with i1 equal to RowCount lies one past the
            ' last grid row and serves as the end-of-job step.
            For i1 = i1 To DSA13_E1.frm_Ausdrucke.DaGr_Namen.RowCount
                Abzeichen = ""
                If i1 = DSA13_E1.frm_Ausdrucke.DaGr_Namen.RowCount Then
                    ' Records are stamped only if the user confirms that the document was printed.
                    If ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then
                        flag_gedruckt = True
                        For j1 As Integer = 0 To DSA13_E1.frm_Ausdrucke.DaGr_Namen.RowCount - 1
                            DS = DSA13_E1.frm_Ausdrucke.DaGr_Namen(0, j1).Value
                            ' This filter matches the one used for printing, so the participants
                            ' stamped here are the ones the card listed.
                            If Erwerber(DS).byBehindert > 0 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 And _
                                Erwerber(DS).flag_verbessern = False And Erwerber(DS).bySchwimmnachweisOK = 1 And _
                                Erwerber(DS).dtUrkundegedruckt = Nothing And Erwerber(DS).dtPrüfkartegedruckt = Nothing And Erwerber(DS).dtUrkundendatei_geschrieben = Nothing And _
                                Erwerber(DS).flag_Datenweitergabesperre = False Then

                                ' Setting dtPrüfkartegedruckt makes the filter reject these
                                ' participants afterwards, so they do not appear on a later card.
                                Erwerber(DS).dtPrüfkartegedruckt = Date.Today.ToString("d")
                                Bestellungen(DS).dtBestelltam = Date.Today.ToString("d")
                                Bestellungen(DS).Bestellt = True
                            End If
                        Next
                    End If
                    e.HasMorePages = False
                    i1 = 0
                    ' Resetting mintGruppe to 0 makes the next job start again with the first-page
                    ' form.
                    mintGruppe = 0
                    flag_Seite_1_fertig = False
                    iZeileDLVQuer = 1
                    ' The status grid is refreshed only when records were actually stamped.
                    If flag_gedruckt = False Then Exit Sub
                    frm_Status.GridErwerber_füllen()
                    frm_Status.GridErwerber_Reset()
                    Exit Sub
                End If

                ' Column 0 of the grid holds the index into Erwerber, Bestellungen and Sportwerte.
                DS = frm_Ausdrucke.DaGr_Namen(0, i1).Value

                ' Eligible participants have a disability class, a certificate type from 1 to 3
                ' and a valid swimming proof. They must not be marked for improvement, must not
                ' already have a printed certificate, card or certificate file, and must have no
                ' data-sharing block.
                If Erwerber(DS).byBehindert > 0 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 And _
                    Erwerber(DS).flag_verbessern = False And Erwerber(DS).bySchwimmnachweisOK = 1 And _
                    Erwerber(DS).dtUrkundegedruckt = Nothing And Erwerber(DS).dtPrüfkartegedruckt = Nothing And Erwerber(DS).dtUrkundendatei_geschrieben = Nothing And _
                    Erwerber(DS).flag_Datenweitergabesperre = False Then
                    ' Behindert

                    y += 1

                    ' The examiner, licence, place and date are printed with the first eligible
                    ' participant. On originals the flag never becomes True, so every sheet
                    ' repeats this block.
                    If y = 1 And flag_Seite_1_fertig = False Then
                        zeile = 166 + PY_KorrekturQuer * -1
                        For i = 0 To DSA.maxPrüfer
                            If byPrüferDS = i Then
                                .DrawString(Prüfer(i).Name, pr.Font10B, pr.FColor, ho + 1, zeile)      ' Prüfer
                                .DrawString(Prüfer(i).Lizenz, pr.Font10B, pr.FColor, ho + 89, zeile)    ' Lizenz
                                ' The scanned signature is used only if the examiner's file exists
                                ' and the option is enabled.
                                If File.Exists(ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Prüfer(i).Kürzel + ".tif") = True And DSA.flag_Prüferunterschrift_nutzen Then
                                    BildRück = Image.FromFile(ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Prüfer(i).Kürzel + ".tif")
                                    .DrawImage(BildRück, ho + 25, zeile + 7, 41, 10)
                                    BildRück.Dispose()
                                End If
                                Exit For
                            End If
                        Next
                        ' The first 10 characters of the current date-time string are the date
                        ' part for a culture such as dd.MM.yyyy.
                        .DrawString(Kundendaten.PLZ + " " + Kundendaten.Ort + ", den " + Date.Now.ToString.Substring(0, 10), pr.Font10B, pr.FColor, ho + 90, zeile + 12)
                    End If

                    ' y was already incremented, so leaving at 11 prints 10 rows on the first
                    ' sheet. Leaving before drawing keeps i1 on this participant, and the next
                    ' sheet starts with them.
                    If mintGruppe = 1 Then
                        If y = 11 Then Exit For                        ' 1. Seite voll
                        If flag_PK_auf_Original = False Then flag_Seite_1_fertig = True
                    Else
                        ' Continuation sheets hold 16 rows on plain paper and 10 rows on
                        ' originals.
                        If (y = 17 And flag_PK_auf_Original = False) OrElse (y = 11 And flag_PK_auf_Original = True) Then Exit For ' 2. Seite voll
                    End If

                    ' Collects the participants actually printed so that an attached group list
                    ' can be produced.
                    If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken Then
                        mylistDS_Gruppenprüfliste.Add(DS)
                        Debug.Print(CStr(DS))
                    End If

                    ' Each row lies 5.7 mm below the previous one. For example, the third row on
                    ' plain paper is at 99 + 11.4 = 110.4 mm.
                    zeile = DA_tab + be

                    .DrawString(Erwerber(DS).Nachname + ", " + Erwerber(DS).Vorname, pr.Font8B, pr.FColor, einzug, zeile)

                    If flag_PK_auf_Original = False And mintGruppe > 1 Then .DrawString(iZeileDLVQuer.ToString, pr.Font7B, pr.FColor, ho - 3, zeile)         'DLV-Zeilennummer

                    ' Any byGeschlecht other than 0 prints M.
                    Reihe = "M"
                    If Erwerber(DS).byGeschlecht = 0 Then
                        Reihe = "W"
                    End If
                    .DrawString(Reihe, pr.Font12, pr.FColor, x2, be - 1 + DA_tab)

                    ' The first 10 characters hold the date part of the birth date, without the
                    ' time.
                    .DrawString(Erwerber(DS).dtGeburt.ToString.Substring(0, 10), pr.Font8, pr.FColor, x3, zeile)    '   Geb.Datum

                    .DrawString(Erwerber(DS).intAlter.ToString, pr.Font10, pr.FColor, x3 + 16, be - 1 + DA_tab)    '   Alter
                    pr.Right(Erwerber(DS).intAlter.ToString, x3 + 22, be - 1 + DA_tab, pr.Font10, e)
                    ' byBehindert serves directly as the index into strBehindertenklasse.
                    .DrawString(strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font10, pr.FColor, x3 + 22, be - 1 + DA_tab)    '   Behindertenklasse

                    ' The badge code starts as "A" and is replaced when a discipline name matches.
                    ' For example, "10000m Lauf" gets "2" from the Select and no later test, so it
                    ' stays "2".
                    If Sportwerte(DS).Wert1 <> "" Then                      ' Disziplin1
                        Abzeichen = "A"
                        pr.Center(Sportwerte(DS).Wert1, x4 + 14, zeile, pr.Font8B, e)             'Wert
                        .DrawString(Sportwerte(DS).byStufe1.ToString, pr.Font10B, pr.FColor, x4 + 26, zeile)               'Stufe
                        Select Case Sportwerte(DS).Disziplin1
                            Case "800m Lauf", "1500m Lauf", "3000m Lauf"
                                Abzeichen = "1"
                            Case "10000m Lauf"
                                Abzeichen = "2"
                        End Select
                        ' Only the swimming test is case-insensitive. The other Contains tests
                        ' here are case-sensitive, and a match in this chain overrides the Select
                        ' above.
                        If UCase(Sportwerte(DS).Disziplin1).Contains("SCHWIMMEN") Then
                            Abzeichen = "5"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Dauer") Then
                            Abzeichen = "3"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Walking") Then
                            Abzeichen = "4"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("fahren") Then
                            Abzeichen = "6"
                        ElseIf Sportwerte(DS).Disziplin1.Contains("Kegeln") Then
                            Abzeichen = "7"
                        End If
                        .DrawString(Abzeichen, pr.Font10B, pr.FColor, x4, zeile)               'Abzeichen
                    End If

                    If Sportwerte(DS).Wert2 <> "" Then                      ' Disziplin2
                        Abzeichen = "A"
                        ' Matches are tried in order, so a name containing both "Schlag" and
                        ' "Kugel" gets "1".
                        If Sportwerte(DS).Disziplin2.Contains("Schlag") Or Sportwerte(DS).Disziplin2.Contains("Wurf") Then
                            Abzeichen = "1"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Medizin") Then
                            Abzeichen = "2"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                            Abzeichen = "3"
                            ' A shot-put name that also contains "LR" gets code 4 instead of 3.
                            If Sportwerte(DS).Disziplin2.Contains("LR") Then Abzeichen = "4"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Stand") Then
                            Abzeichen = "5"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Fußball") Then
                            Abzeichen = "6"
                        ElseIf Sportwerte(DS).Disziplin2.Contains("Keule") Then
                            Abzeichen = "7"
                        End If
                        .DrawString(Abzeichen, pr.Font10B, pr.FColor, x5, zeile)            'Abzeichen
                        pr.Center(Sportwerte(DS).Wert2, x5 + 13, zeile, pr.Font8B, e)      'Wert
                        .DrawString(Sportwerte(DS).byStufe2.ToString, pr.Font10B, pr.FColor, x5 + 26, zeile)            'Stufe
                    End If

                    If Sportwerte(DS).Wert3 <> "" Then                      ' Disziplin3
                        Abzeichen = "A"
                        ' Tested in this order, the first match wins.
                        If Sportwerte(DS).Disziplin3.Contains("Lauf") Then
                            Abzeichen = "1"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("Schwimmen") Then
                            Abzeichen = "2"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("Rad") Then
                            Abzeichen = "3"
                        ElseIf Sportwerte(DS).Disziplin3.Contains("Gehen") Then
                            Abzeichen = "4"
                        End If
                        .DrawString(Abzeichen, pr.Font10B, pr.FColor, x6, zeile)            'Abzeichen
                        pr.Center(Sportwerte(DS).Wert3, x6 + 14, zeile, pr.Font8B, e)      'Wert
                        .DrawString(Sportwerte(DS).byStufe3.ToString, pr.Font10B, pr.FColor, x6 + 25, zeile)            'Stufe
                    End If

                    If Sportwerte(DS).Wert4 <> "" Then                      ' Disziplin4
                        Abzeichen = "A"
                        If Sportwerte(DS).Disziplin4.Contains("Hoch") Then
                            Abzeichen = "1"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                            Abzeichen = "2"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Ziel") Then
                            Abzeichen = "3"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("gehen") Then
                            Abzeichen = "4"
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuder") Then
                            Abzeichen = "5"
                        End If
                        .DrawString(Abzeichen, pr.Font10B, pr.FColor, x7, zeile)            'Abzeichen
                        pr.Center(Sportwerte(DS).Wert4, x7 + 13, zeile, pr.Font8B, e)      'Wert
                        .DrawString(Sportwerte(DS).byStufe4.ToString, pr.Font10B, pr.FColor, x7 + 25, zeile)            'Stufe
                    End If

                    ' Characters 8 and 9 of the date string form the two-digit year for a
                    ' dd.MM.yyyy culture. For example, 15.06.2017 prints 17.
                    .DrawString(Erwerber(DS).dtSchwimmnachweis_am.ToString.Substring(8, 2), pr.Font10B, pr.FColor, x8, zeile)   'Schwimmnachweis
                    ' The total stage is the sum of the four discipline stages, right-aligned.
                    pr.Right((Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4).ToString, x8 + 13, zeile, pr.Font10B, e)      '   Stufe gesamt

                    b = Erwerber(DS).byDSAsJug
                    ' The count from byDSAsErw replaces the youth count from age 18 on.
                    If Erwerber(DS).intAlter > 17 Then b = Erwerber(DS).byDSAsErw
                    pr.Right(b.ToString, x8 + 20, zeile, pr.Font10B, e)      '   DSA-Übungsleiter
                    If Erwerber(DS).intID_DOSB > 0 Then
                        pr.Right(Erwerber(DS).intID_DOSB.ToString, x8 + 51, zeile, pr.Font9B, e)                   'DOSB_ID
                    End If
                    With Bestellungen(DS)
                        ' Participants up to Alter_ab_Abz_bearbeitbar years always get the order
                        ' cross. Older ones get it only for an ordered adult bronze, silver or
                        ' gold badge while ordering is not disabled.
                        If Erwerber(DS).intAlter < Alter_ab_Abz_bearbeitbar + 1 Then
                            e.Graphics.DrawString("X", pr.Font8B, pr.FColor, x8 + 23, zeile)
                        ElseIf (.AbzBronzeErw Or .AbzSilberErw Or .AbzGoldErw) And DSA.flag_keine_Abzeichen_bestellen = False Then
                            e.Graphics.DrawString("X", pr.Font8B, pr.FColor, x8 + 23, zeile)
                        End If
                    End With

                    b = FuncAbzBiColor(DS)
                    ' Bi-colour badge and buckle counts appear only when they exceed 1.
                    If b > 1 Then e.Graphics.DrawString(b.ToString, pr.Font8B, pr.FColor, x8 + 27, zeile)

                    b = FuncBSBiColor(DS)
                    If b > 1 Then e.Graphics.DrawString(b.ToString, pr.Font8B, pr.FColor, x8 + 31, zeile)
                    'BandSchnalle

                    DA_tab += 5.7
                    ' Counts printed rows across sheets for the left-hand row numbers.
                    iZeileDLVQuer += 1
                End If

            Next


        End With
        ' Reached when a sheet filled up before the end of the grid. The framework then calls the
        ' method again for the next sheet.
        e.HasMorePages = True
    End Sub


End Class
