' Prints a group test card as a PrintPage handler, one landscape sheet per call. Each sheet is
' drawn either over a scanned form background or onto a pre-printed original with position
' corrections, followed by the header, the examiner block and one row per eligible candidate taken
' from the grid on frm_Ausdrucke. Static locals carry the grid position, page number and running
' row number from one call to the next, and HasMorePages asks the print framework for another
' call. After the last row, and if the card is confirmed as printed, the eligible records are
' stamped as printed and ordered, the statics are reset and the status grid is refilled. The
' shared index DS is overwritten for every row examined.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.Linq
Imports Ionic.Zip

Imports System.Data.OleDb  ' OLEDB -Namespace: Klassen zum Zugriff auf die Daten Verbindung, Kommando,...
Imports System.Data.Sql
Imports System.Data.SqlClient

Imports System.IO
Imports PdfSharp.Drawing

Partial Public Class ClsDSA
    ''' <summary>
    ''' Collects the record index of each row printed on the card, in print order, when the
    ''' examiner-list appendix flag is set; this method only appends to it and never clears it.
    ''' </summary>
    Public mylistDS_Gruppenprüfliste As List(Of Integer)
#Region "prk_gruppenprüfkarte_2017"
    '------------------------------------------------------------------------------------------------------------------------------
    '----------------Gruppenprüfkarte-------------------------

    Public Sub Prüfkarte_Gruppe_2017_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Both background images are checked before drawing; page 1 uses the first one and every
        ' later page uses the _S2 image.
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2017.jpg")
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2017_S2.jpg")
        ' Static locals survive between PrintPage calls: iErw is the next grid row to examine,
        ' Seite_Erwerber the page being drawn, Anzahl_gedruckterPKs the running number of the next
        ' printed row, and flag_2teSeite whether the examiner block is already on the card. They
        ' are reset only when the sentinel row is reached.
        Static iErw As Integer
        Static Seite_Erwerber As Integer
        Static Anzahl_gedruckterPKs As Integer = 1
        Static flag_2teSeite As Boolean = False
        Dim flag_fertig As Boolean
        Dim pen1 As New Pen(Color.Black, 1)
        Dim rect As New Rectangle ' zA: Hintergrundgrafik
        Dim img As Image = Nothing
        Dim img2 As Image = Nothing
        Dim x As String = "" '   zA: Disziplnnummer  
        ' x_y and x_y_ab are the left and top origin in millimetres; all columns and rows are
        ' placed as offsets from them.
        Dim x_y As Single = 11
        Dim x_y_ab As Single = 12

        Dim x_dis As Single = 0
        Dim y_dis As Single = 0

        ' Incremented before drawing, so the first call of a job draws page 1.
        Seite_Erwerber += 1

        'hintergrundparameter
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        ' On blank paper the scanned form is drawn at 296 x 210 mm, an A4 landscape sheet, shifted
        ' slightly left and up. On originals no background is drawn; instead the origin moves by
        ' the configured corrections, with the vertical one subtracted.
        If Not flag_PK_auf_Original Then
            If Seite_Erwerber = 1 Then
                img = Image.FromFile(ProgVariablen.PfadFormulare & "Gruppenprüfkarte2017.jpg")
                rect = New Rectangle(-4, -2, 296, 210)
            Else
                img = Image.FromFile(ProgVariablen.PfadFormulare & "Gruppenprüfkarte2017_S2.jpg")
                rect = New Rectangle(-4, -1, 296, 210)
            End If
            e.Graphics.DrawImage(img, rect)
            img.Dispose()
            ' On later pages a 3 x 92 mm white strip is painted just left of the name column,
            ' starting at the first table row (12 + 86 = 98 mm). This clears the area where the
            ' running row numbers are drawn at x_y - 3.
            If Seite_Erwerber > 1 Then e.Graphics.FillRectangle(Brushes.White, x_y - 3, x_y_ab + 86, 3, 92)
        Else
            x_y += PX_KorrekturQuer
            x_y_ab += (PY_KorrekturQuer) * -1
        End If

        DemoDruck(e, True, False)

        'Daten

        'Bemerkung
        Dim Font7B As New Font("Comics Sans MS", 8, FontStyle.Bold)

        ' Abzeichen Logo In_Spalten 
        Dim vertical As StringFormat
        vertical = New StringFormat
        vertical.FormatFlags = StringFormatFlags.DirectionVertical

        ' Rotated headings for the three badge columns sit at x_y + 243, + 246.4 and + 250. The
        ' separator lines use fixed x positions of 257 and 261 mm without the correction, and run
        ' down to 90 mm on page 1 and 136 mm on later pages.
        e.Graphics.DrawString("Abzeichen", pr.Font9, pr.FColor, x_y + 243, 70, vertical)
        e.Graphics.DrawString("Bi-Color", pr.Font9, pr.FColor, x_y + 243 + 3.4, 73, vertical)
        e.Graphics.DrawString("Bandschnalle", pr.Font9, pr.FColor, x_y + 243 + 7, 66, vertical)
        If Seite_Erwerber = 1 Then
            pr.LineV(257, 65, 90, e)
            pr.LineV(261, 65, 90, e)
        Else
            pr.LineV(257, 65, 136, e)
            pr.LineV(261, 65, 136, e)
        End If

        ' Prints the third and fourth characters of the year, separated by spaces to fit the
        ' form's boxes; a year abcd prints "c    d". akt_Jahr must therefore have at least four
        ' characters.
        e.Graphics.DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) & "    " & CStr(DSA.akt_Jahr).Substring(3, 1), pr.Font10B, pr.FColor, x_y + 49, x_y_ab + 16)

        ' x_dis sets where the organisation-form X is drawn. It stays at 129 mm unless a known
        ' form matches: 0/1/2 in the standard version, or a strOrgForm starting with A/B/C in the
        ' Plus version, gives 91, 106 or 144 mm.
        x_dis = 129
        If Not flag_PlusVersion Then
            Select Case Kundendaten.byOrgForm
                Case 0
                    x_dis = 91
                Case 1
                    x_dis = 106
                Case 2
                    x_dis = 144
            End Select
            e.Graphics.DrawString(Kundendaten.Organisation & " in " & Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font8B, pr.FColor, x_y + 164, x_y_ab + 1)
        Else
            ' In the Plus version the section is found by matching the current record's Sparte
            ' against strSparten. DS still holds whatever was set before this call; on later pages
            ' that is the row that ended the previous page. Only the first match is used, and with
            ' no match no organisation line is printed.
            For i = 0 To DSA.maxSparten
                If Erwerber(DS).Sparte = strSparten(i) Then
                    If PLUS_Sparten(i).strOrgForm <> "" Then
                        Select Case PLUS_Sparten(i).strOrgForm.Substring(0, 1)
                            Case "A"
                                x_dis = 91
                            Case "B"
                                x_dis = 106
                            Case "C"
                                x_dis = 144
                        End Select
                    End If
                    If PLUS_Sparten(i).OrgDOSB_ID > 0 Then
                        e.Graphics.DrawString(strSparten(i) & "    ID-DOSB: " & PLUS_Sparten(i).OrgDOSB_ID & "  /  " & PLUS_Sparten(i).OrgAdresse, pr.Font8B, pr.FColor, x_y + 164, x_y_ab + 1)
                    Else
                        e.Graphics.DrawString(strSparten(i) & "  /  " & PLUS_Sparten(i).OrgAdresse, pr.Font8B, pr.FColor, x_y + 164, x_y_ab + 1)
                    End If
                    Exit For
                End If
            Next
        End If
        e.Graphics.DrawString("X", pr.Font12B, pr.FColor, x_y + x_dis, x_y_ab + 1)

        ' Moves the origin down to the first table row; y_dis then grows by 5.7 mm per printed
        ' row.
        x_y_ab += 86
        y_dis = 0

        'Name
        Dim dis_1_NameVorname As Single = x_y
        Dim dis_1_Geschlecht As Single = x_y + 63
        Dim dis_1_Geburtsdatum As Single = x_y + 69
        Dim dis_1_Sportart As Single = x_y + 91
        Dim dis_1_Zahl1 As Single = x_y + 124
        Dim dis_1_Zahl2 As Single = x_y + 156
        Dim dis_1_Zahl3 As Single = x_y + 188
        Dim dis_1_Schwimmnw As Single = x_y + 220

        Dim intDS_Anzahl_ges As Integer = frm_Ausdrucke.DaGr_Namen.RowCount
        Dim intDS_Anzahl_pro_Seite As Integer = 0
        ' The page label is placed 95 mm above the table origin, near the top edge of the sheet.
        e.Graphics.DrawString("Seite " & Seite_Erwerber.ToString, pr.Font10, pr.FColor, x_y + 230, x_y_ab - 95)
        ' Resumes at the stored row and runs one step past the last grid row. Index RowCount acts
        ' as a sentinel for finishing the job, so the loop never ends on its own; it leaves
        ' through that Exit Sub or through the page-full Exit For.
        For iErw = iErw To frm_Ausdrucke.DaGr_Namen.RowCount
            x = ""

            If iErw = frm_Ausdrucke.DaGr_Namen.RowCount Then ' abschluss der pk
                ' Records are stamped only if FuncDokument_gedruckt returns True. The filter
                ' repeats the printing filter exactly, so the stamped rows are the printed ones,
                ' and both conditions must be changed together.
                If ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then
                    flag_fertig = True
                    For iPK = 0 To (frm_Ausdrucke.DaGr_Namen.RowCount - 1)
                        DS = CInt(frm_Ausdrucke.DaGr_Namen(0, iPK).Value)
                        If (Erwerber(DS).byBehindert = 0 And
                            Erwerber(DS).byUrkunde > 0 And
                            Erwerber(DS).byUrkunde < 4 And
                            Not Erwerber(DS).flag_verbessern And
                            (Erwerber(DS).bySchwimmnachweisOK = 1) And
                            Erwerber(DS).dtUrkundegedruckt = Nothing And
                            Erwerber(DS).dtPrüfkartegedruckt = Nothing And
                            Erwerber(DS).dtUrkundendatei_geschrieben = Nothing And
                            (Not Erwerber(DS).flag_Datenweitergabesperre)) Then
                            ' Both dates are stored as today's short date string in the current
                            ' culture.
                            Erwerber(DS).dtPrüfkartegedruckt = DateTime.Today.ToString("d")
                            Bestellungen(DS).dtBestelltam = DateTime.Today.ToString("d")
                            Bestellungen(DS).Bestellt = True
                        End If
                    Next
                End If
                If img2 IsNot Nothing Then
                    img2.Dispose()
                End If
                ' Ends the job and resets the statics, so the next print of this card starts at
                ' row 0, page 1, number 1. The status grid is refreshed only when the card was
                ' confirmed.
                e.HasMorePages = False
                iErw = 0
                Seite_Erwerber = 0
                flag_2teSeite = False
                Anzahl_gedruckterPKs = 1
                If Not flag_fertig Then Exit Sub
                frm_Status.GridErwerber_füllen()
                frm_Status.GridErwerber_Reset()
                Exit Sub
            End If
            ' Column 0 of the grid holds the record index shared by Erwerber, Sportwerte and
            ' Bestellungen.
            DS = CInt(frm_Ausdrucke.DaGr_Namen(0, iErw).Value)

            ' A row fails this filter if byBehindert is set, byUrkunde is outside 1 to 3,
            ' improvement is flagged, the swimming proof is missing, a print or file date exists,
            ' or the transfer bar is set. Failing rows are skipped without using a line or a
            ' number.
            If (Erwerber(DS).byBehindert = 0 And
                Erwerber(DS).byUrkunde > 0 And
                Erwerber(DS).byUrkunde < 4 And
                Not Erwerber(DS).flag_verbessern And
                (Erwerber(DS).bySchwimmnachweisOK = 1) And
                Erwerber(DS).dtUrkundegedruckt = Nothing And
                Erwerber(DS).dtPrüfkartegedruckt = Nothing And
                Erwerber(DS).dtUrkundendatei_geschrieben = Nothing And
                (Not Erwerber(DS).flag_Datenweitergabesperre)) Then


                ' Counts eligible rows on this page, including the one that will overflow it.
                intDS_Anzahl_pro_Seite += 1

                ' The examiner block goes with a page's first eligible row. On blank paper this
                ' happens only on page 1, because flag_2teSeite is set there. On originals it
                ' happens on every page, because the flag is never set for them.
                If intDS_Anzahl_pro_Seite = 1 And Not flag_2teSeite Then
                    ' PY is 166 mm with the vertical correction subtracted, independent of x_y_ab.
                    Dim PY As Single = 166 + (PY_KorrekturQuer) * -1
                    'Prüfer
                    For iPrüfzahl = 0 To DSA.maxPrüfer
                        ' Looks up the examiner whose index equals byPrüferDS. If the signature
                        ' image exists and its use is enabled, it is scaled into a 40 x 8 mm box
                        ' below the name.
                        If byPrüferDS = iPrüfzahl Then
                            e.Graphics.DrawString(Prüfer(iPrüfzahl).Name, pr.Font10B, pr.FColor, x_y + 1, PY)
                            e.Graphics.DrawString(Prüfer(iPrüfzahl).Lizenz, pr.Font10B, pr.FColor, x_y + 89, PY)
                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(iPrüfzahl).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                                img2 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(iPrüfzahl).Kürzel & ".tif")
                                e.Graphics.DrawImage(img2, x_y + 25, PY + 7, 40, 8)
                                img2.Dispose()
                            End If
                            Exit For
                        End If
                    Next
                    ' The first ten characters of the current time's string give the date part in
                    ' a dd.MM.yyyy culture.
                    e.Graphics.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort & ", den " & DateTime.Now.ToString.Substring(0, 10), pr.Font10B, pr.FColor, x_y + 90, PY + 12)
                End If

                ' The limit check comes after the increment and before any drawing. Page 1
                ' therefore takes 10 rows (the 11th exits); later pages take 16 rows on blank
                ' paper or 10 on originals. On exit iErw still points at the overflowing row,
                ' which becomes the first row of the next page.
                If Seite_Erwerber = 1 Then
                    If intDS_Anzahl_pro_Seite = 11 Then Exit For ' Anzahl Zeilen auf der ersten prk-Seite
                    If Not flag_PK_auf_Original Then flag_2teSeite = True
                Else
                    If (intDS_Anzahl_pro_Seite = 17 And Not flag_PK_auf_Original) Or (intDS_Anzahl_pro_Seite = 11 And flag_PK_auf_Original) Then Exit For ' Anzahl Zeilen ab zweiter prk-Seite
                End If
                If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken Then mylistDS_Gruppenprüfliste.Add(DS)

                e.Graphics.DrawString(Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname, pr.Font8B, pr.FColor, dis_1_NameVorname, x_y_ab + y_dis)
                ' Running numbers appear only on later blank-paper pages. Page 1 rows still
                ' advance the counter, so after a full first page the next page starts at 11.
                If Not flag_PK_auf_Original And Seite_Erwerber > 1 Then e.Graphics.DrawString(Anzahl_gedruckterPKs.ToString, pr.Font7B, pr.FColor, x_y - 3, x_y_ab + y_dis)
                Dim strgeschlecht As String = "M"
                ' byGeschlecht 0 gives W; any other value gives M.
                If Erwerber(DS).byGeschlecht = 0 Then strgeschlecht = "W"

                e.Graphics.DrawString(strgeschlecht, pr.Font12, pr.FColor, dis_1_Geschlecht, x_y_ab - 1 + y_dis)
                ' Shows the first ten characters of the birth date string, with the age 16 mm to
                ' its right.
                e.Graphics.DrawString(Erwerber(DS).dtGeburt.ToString.Substring(0, 10), pr.Font8, pr.FColor, dis_1_Geburtsdatum, x_y_ab + y_dis)
                e.Graphics.DrawString(Erwerber(DS).intAlter.ToString, pr.Font10, pr.FColor, dis_1_Geburtsdatum + 16, x_y_ab - 1 + y_dis)


                ' In this column group the code defaults to A. The listed run names map to 1–4,
                ' and a name containing Schwimmen or Rad overrides this with 5 or 6. The result is
                ' drawn at +5 and the level at +26.
                If Sportwerte(DS).Wert1 <> "" Then
                    x = "A"
                    e.Graphics.DrawString(Sportwerte(DS).Wert1, pr.Font8B, pr.FColor, dis_1_Sportart + 5, x_y_ab + y_dis)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe1.ToString, pr.Font10B, pr.FColor, dis_1_Sportart + 5 + 21, x_y_ab + y_dis)
                    Select Case Sportwerte(DS).Disziplin1
                        Case "800m Lauf", "1000m Lauf", "3000m Lauf"
                            x = "1"
                        Case "10000m Lauf"
                            x = "2"
                        Case "Dauer-/Geländelauf"
                            x = "3"
                        Case "7,5 km Walking"
                            x = "4"
                    End Select
                    If Sportwerte(DS).Disziplin1.Contains("Schwimmen") Then
                        x = "5"
                    ElseIf Sportwerte(DS).Disziplin1.Contains("Rad") Then
                        x = "6"
                    End If
                    e.Graphics.DrawString(x, pr.Font10B, pr.FColor, dis_1_Sportart, x_y_ab + y_dis)
                End If

                If Sportwerte(DS).Wert2 <> "" Then
                    x = "A"
                    ' For Turnen entries, six characters from position 6 of the name are printed,
                    ' plus the first two characters of the certificate name, and the code defaults
                    ' to 6. The name must be at least 12 characters long, and a later keyword
                    ' match still overrides the code.
                    If Sportwerte(DS).Disziplin2.Contains("Turnen") Then
                        e.Graphics.DrawString(Sportwerte(DS).Disziplin2.Substring(6, 6), pr.Font8B, pr.FColor, dis_1_Zahl1 + 5, x_y_ab + y_dis)
                        e.Graphics.DrawString(strUrkunde(Erwerber(DS).byUrkunde).Substring(0, 2), pr.Font8B, pr.FColor, dis_1_Zahl1 + 5 + 12, x_y_ab + y_dis)
                        x = "6"
                    Else
                        e.Graphics.DrawString(Sportwerte(DS).Wert2, pr.Font8B, pr.FColor, dis_1_Zahl1 + 5, x_y_ab + y_dis)
                    End If

                    ' Contains is ordinal and case-sensitive, and the first keyword that matches,
                    ' in the listed order, decides the code.
                    If Sportwerte(DS).Disziplin2.Contains("Schlag") Or Sportwerte(DS).Disziplin2.Contains("Wurf") Then
                        x = "1"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Medizin") Then
                        x = "2"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                        x = "3"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Stein") Then
                        x = "4"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Stand") Then ' DSAP
                        x = "5"
                    End If
                    e.Graphics.DrawString(x, pr.Font10B, pr.FColor, dis_1_Zahl1, x_y_ab + y_dis)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe2.ToString, pr.Font10B, pr.FColor, dis_1_Zahl1 + 26, x_y_ab + y_dis)
                End If

                If Sportwerte(DS).Wert3 <> "" Then
                    x = "A"
                    If Sportwerte(DS).Disziplin3.Contains("Turnen") Then
                        e.Graphics.DrawString(Sportwerte(DS).Disziplin3.Substring(6, 6), pr.Font8B, pr.FColor, dis_1_Zahl2 + 5, x_y_ab + y_dis)
                        e.Graphics.DrawString(strUrkunde(Erwerber(DS).byUrkunde).Substring(0, 2), pr.Font8B, pr.FColor, dis_1_Zahl2 + 5 + 12, x_y_ab + y_dis)
                        ' Here the Turnen default code is 4, which a Lauf, Schwimmen or Rad match
                        ' still overrides.
                        x = "4"
                    Else
                        e.Graphics.DrawString(Sportwerte(DS).Wert3, pr.Font8B, pr.FColor, dis_1_Zahl2 + 5, x_y_ab + y_dis)
                    End If

                    If Sportwerte(DS).Disziplin3.Contains("Lauf") Then
                        x = "1"
                    ElseIf Sportwerte(DS).Disziplin3.Contains("Schwimmen") Then
                        x = "2"
                    ElseIf Sportwerte(DS).Disziplin3.Contains("Rad") Then
                        x = "3"
                    End If
                    e.Graphics.DrawString(x, pr.Font10B, pr.FColor, dis_1_Zahl2, x_y_ab + y_dis)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe3.ToString, pr.Font10B, pr.FColor, dis_1_Zahl2 + 26, x_y_ab + y_dis)
                End If
                If Sportwerte(DS).Wert4 <> "" Then
                    x = "A"
                    If Sportwerte(DS).Disziplin4.Contains("Turnen") Then
                        e.Graphics.DrawString(Sportwerte(DS).Disziplin4.Substring(6, 6), pr.Font8B, pr.FColor, dis_1_Zahl3 + 5, x_y_ab + y_dis)
                        e.Graphics.DrawString(strUrkunde(Erwerber(DS).byUrkunde).Substring(0, 2), pr.Font8B, pr.FColor, dis_1_Zahl3 + 5 + 12, x_y_ab + y_dis)
                        ' Here the Turnen default code is 7.
                        x = "7"
                    Else
                        e.Graphics.DrawString(Sportwerte(DS).Wert4, pr.Font8B, pr.FColor, dis_1_Zahl3 + 6, x_y_ab + y_dis)
                    End If

                    ' Because matching is case-sensitive, "Zonenweitsprung" does not contain
                    ' "Weitsprung" and reaches its own branch with code 3.
                    If Sportwerte(DS).Disziplin4.Contains("Hoch") Then
                        x = "1"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                        x = "2"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Zonenweitsprung") Then
                        x = "3"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
                        x = "4"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuder") Then
                        x = "5"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Seil") Then
                        x = "6"
                    End If
                    e.Graphics.DrawString(x, pr.Font10B, pr.FColor, dis_1_Zahl3, x_y_ab + y_dis)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe4.ToString, pr.Font10B, pr.FColor, dis_1_Zahl3 + 28, x_y_ab + y_dis)
                End If
                ' Takes characters 9 and 10 of the swimming-proof date string, which is the
                ' two-digit year in a dd.MM.yyyy culture.
                e.Graphics.DrawString(Erwerber(DS).dtSchwimmnachweis_am.ToString.Substring(8, 2), pr.Font10B, pr.FColor, dis_1_Schwimmnw, x_y_ab + y_dis)


                ' Right-aligned total of the four levels; for example, levels 3, 2, 3, 1 give 9.
                pr.Right((Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4).ToString, dis_1_Schwimmnw + 13, x_y_ab + y_dis, pr.Font10B, e)

                'DSAP
                Dim aktwert As Byte = Erwerber(DS).byDSAsJug
                ' Uses the youth badge count up to age 17 and the adult count from 18 on.
                If Erwerber(DS).intAlter > 17 Then aktwert = Erwerber(DS).byDSAsErw
                pr.Right(aktwert.ToString, dis_1_Schwimmnw + 20, x_y_ab + y_dis, pr.Font10B, e)

                If Erwerber(DS).intID_DOSB > 0 Then
                    pr.Right(Erwerber(DS).intID_DOSB.ToString, dis_1_Schwimmnw + 51, x_y_ab + y_dis, pr.Font9B, e)
                End If

                With Bestellungen(DS)
                    ' Marks the badge column for every candidate aged up to
                    ' Alter_ab_Abz_bearbeitbar. Older candidates are marked only if an adult
                    ' bronze, silver or gold badge is ordered and badge ordering is not switched
                    ' off.
                    If Erwerber(DS).intAlter < Alter_ab_Abz_bearbeitbar + 1 Then
                        e.Graphics.DrawString("X", pr.Font8B, pr.FColor, dis_1_Schwimmnw + 23, x_y_ab + y_dis)
                    ElseIf (.AbzBronzeErw Or .AbzSilberErw Or .AbzGoldErw) And Not DSA.flag_keine_Abzeichen_bestellen Then
                        e.Graphics.DrawString("X", pr.Font8B, pr.FColor, dis_1_Schwimmnw + 23, x_y_ab + y_dis)
                    End If
                End With

                ' The bi-color badge and buckle values are shown only when they are greater than
                ' 1.
                Dim intwert As Byte = FuncAbzBiColor(DS)
                If intwert > 1 Then e.Graphics.DrawString(intwert.ToString, pr.Font8B, pr.FColor, dis_1_Schwimmnw + 27, x_y_ab + y_dis)

                intwert = FuncBSBiColor(DS)
                If intwert > 1 Then e.Graphics.DrawString(intwert.ToString, pr.Font8B, pr.FColor, dis_1_Schwimmnw + 31, x_y_ab + y_dis)

                ' Rows are 5.7 mm apart, so 16 rows starting at 98 mm place the last one at 183.5
                ' mm, inside the white strip that ends at 190 mm.
                y_dis = y_dis + 5.7

                Anzahl_gedruckterPKs += 1
            End If
        Next
        ' Reached only through the page-full Exit For; it requests another page, which resumes at
        ' iErw.
        e.HasMorePages = True
    End Sub
#End Region

End Class
