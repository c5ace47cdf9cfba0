' Prints a multi-page group test card from a print page event, which runs once per page. Static
' locals carry the page counter, the next grid row, the running line number and a flag that
' suppresses the examiner block between calls. Each page draws the form background (or applies
' offsets when printing onto a preprinted card), the header fields and the eligible participant
' rows read from frm_Ausdrucke.DaGr_Namen. When the row index passes the last grid row, the
' handler stops paging and resets the statics. If the document is confirmed as printed, it also
' stamps each eligible participant as printed and ordered.
Imports System.IO
Imports DSA13_E1.Start
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Management

Partial Public Class ClsDSA
    ''' <summary>
    ''' Every coordinate is in millimetres. XVersatz and YVersatz are the page origin that all
    ''' fields are placed against. Statics survive between pages, so they are reset only on the
    ''' final page.
    ''' </summary>
    Sub Prüfkarte_Gruppe_2024_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim i As Integer
        ' Both form images are checked on every call, before either may be loaded below.
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2024.jpg")
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2024_S2.jpg")
        ' ee_Akt is the grid row to resume from, ee is the page number (incremented before
        ' drawing, so the first page is 1), and zeile numbers the printed rows across pages.
        Static ee_Akt As Integer
        Static ee As Integer
        Static zeile As Integer = 1
        Static nur_SIngle_druck As Boolean = False
        Dim myPen As New Pen(System.Drawing.Color.Black, 1.0!)
        Dim rectImage As New Rectangle
        Dim imgPrüfkarte As Image = Nothing
        Dim BLSV_Unterschrift As Image = Nothing
        Dim Alter As String = ""
        Dim XVersatz As Single = 9.0!
        Dim YVersatz As Single = 11.5!
        Dim Satzspiegelfehler As Single = 0.0!
        Dim Versatz As Single = 0.0!
        Dim Sportart As String
        Dim strGeschlecht As String

        '******************************************************************************************************
        ee = ee + 1

        ' When printing on plain paper, the whole form is drawn as an image. Otherwise only the
        ' correction offsets are applied, so the text lands on the preprinted card.
        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter

            If flag_PK_auf_Original = False Then
                ' Page 1 and later pages use different form images, with the later one shifted 1
                ' mm lower in the target rectangle.
                If ee = 1 Then
                    imgPrüfkarte = Image.FromFile(ProgVariablen.PfadFormulare + "Gruppenprüfkarte2024.jpg")
                    rectImage = New Rectangle(-7, -7, 304, 216)
                Else
                    imgPrüfkarte = Image.FromFile(ProgVariablen.PfadFormulare + "Gruppenprüfkarte2024_S2.jpg")
                    rectImage = New Rectangle(-7, -6, 304, 216)
                End If
                If Kundendaten.LSB = "09 BLSV Bayern" Then
                ElseIf ee > 1 Then
                    YVersatz = YVersatz + 1.0
                    .FillRectangle(Brushes.White, XVersatz - 2.0!, YVersatz + 86.0!, 4.0!, 92.0!)
                End If
                ' In Obmann mode every page uses the first-page image, replacing whichever was
                ' loaded above.
                If DSA.flag_BLSV_Obmann Then
                    imgPrüfkarte.Dispose()
                    imgPrüfkarte = Image.FromFile(ProgVariablen.PfadFormulare + "Gruppenprüfkarte2024.jpg")
                    rectImage = New Rectangle(-7, -6, 304, 216)
                End If
                .DrawImage(imgPrüfkarte, rectImage)
                imgPrüfkarte.Dispose()

                ' Erläuterungen drucken
                .FillRectangle(Brushes.White, XVersatz - 4.0!, YVersatz + 30.0!, 66.0!, 9.0!)
                .DrawString("Erläuterungen:", pr.Font6B, pr.FColor, XVersatz - 4.0, YVersatz + 30.0)
                .DrawString("Auf dieser Prüfkarte werden Ergebnisse mehrerer", pr.Font6, pr.FColor, XVersatz + 12.0, YVersatz + 30.0)
                .DrawString("Personen erfasst; die ordnungsgemäße Durchführung unter den der-", pr.Font6, pr.FColor, XVersatz - 4.0, YVersatz + 33.0)
                .DrawString("zeit gültigen Bestimmungen ist von einem*r Prüfer*in zu bestätigen.", pr.Font6, pr.FColor, XVersatz - 4.0, YVersatz + 36.0)
            Else
                ' The Y correction is subtracted, so a positive PY_KorrekturQuer moves the print
                ' up. For example, PY_KorrekturQuer = 2 gives YVersatz = 9.5.
                If DSA.akt_Jahr >= 2019 Then XVersatz = 8.0
                XVersatz = XVersatz + PX_KorrekturQuer
                YVersatz = YVersatz + PY_KorrekturQuer * -1
                nur_SIngle_druck = False
            End If
        End With

        ' *******************************************************************
        ' Testdruck - Positionieren der oberen Felder
        DemoDruck(e, True, False)
        ' *******************************************************************

        If Not nur_SIngle_druck Then
            Dim AdrDatenY As Single
            If flag_PK_auf_Original = False Then
                AdrDatenY = 166.0
            Else
                AdrDatenY = 166.0 + PY_KorrekturQuer * -1
            End If
            ' The first examiner with flag_BLSV supplies the countersignature image (if a matching
            ' .tif exists and signatures are enabled), the organisation name and today's date.
            For i = 0 To DSA.maxPrüfer
                If Prüfer(i).flag_BLSV Then
                    If System.IO.File.Exists(ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Prüfer(i).Kürzel + ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                        BLSV_Unterschrift = Image.FromFile(ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Prüfer(i).Kürzel + ".tif")
                        e.Graphics.DrawImage(BLSV_Unterschrift, XVersatz + 180, AdrDatenY + 5, 42, 11)
                        BLSV_Unterschrift.Dispose()
                    End If
                    pr.Center(Kundendaten.Organisation, XVersatz + 203.0, AdrDatenY + 2.0, pr.Font10, e)
                    e.Graphics.DrawString(Date.Now.ToShortDateString, pr.Font10, pr.FColor, XVersatz + 235.0, AdrDatenY + 12.0)
                    Exit For
                End If
            Next

            ' The selected examiner byPrüferDS fills the name, licence, phone and e-mail fields,
            ' plus a smaller signature image.
            For i = 0 To DSA.maxPrüfer
                If byPrüferDS = i Then
                    e.Graphics.DrawString(Prüfer(i).Name, pr.Font10, pr.FColor, XVersatz, AdrDatenY)
                    e.Graphics.DrawString(Prüfer(i).Lizenz, pr.Font10, pr.FColor, XVersatz + 74.0, AdrDatenY)
                    e.Graphics.DrawString(Prüfer(i).Telefon, pr.Font10, pr.FColor, XVersatz + 125.0, AdrDatenY)
                    e.Graphics.DrawString(Prüfer(i).EMail, pr.Font9, pr.FColor, XVersatz + 125.0, AdrDatenY + 12.0)
                    If System.IO.File.Exists(ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Prüfer(i).Kürzel + ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                        BLSV_Unterschrift = Image.FromFile(ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Prüfer(i).Kürzel + ".tif")
                        e.Graphics.DrawImage(BLSV_Unterschrift, XVersatz + 5, AdrDatenY + 9, 40, 8)
                        BLSV_Unterschrift.Dispose()
                    End If
                    Exit For
                End If
            Next

            ' In Obmann mode, i still holds the index at which the previous loop exited, so that
            ' examiner's Bemerkung becomes the place text.
            If Not DSA.flag_BLSV_Obmann Then
                e.Graphics.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort & ", den " & Date.Now.ToShortDateString, pr.Font10, pr.FColor, XVersatz + 55.0, AdrDatenY + 12.0)
                nur_SIngle_druck = True
            Else
                e.Graphics.DrawString(Prüfer(i).Bemerkung & ", den " & Date.Now.ToShortDateString, pr.Font10, pr.FColor, XVersatz + 55.0, AdrDatenY + 12.0)
            End If
        End If

        ' Ausstellungsjahr
        e.Graphics.DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) & "    " & CStr(DSA.akt_Jahr).Substring(3, 1), pr.Font10B, pr.FColor, XVersatz + 49.0, YVersatz + 17.0)

        ' Versatz is the X distance of the "X" mark that ticks the organisation form box. It stays
        ' 129 if no branch below changes it.
        Versatz = 129.0

        If Not flag_PlusVersion Then
            If Not DSA.flag_BLSV_Obmann Then
                ' byOrgForm 0 and 1 select the first two boxes (92 and 107 mm). Any other value
                ' uses 130 mm.
                Select Case Kundendaten.byOrgForm
                    Case 0 'A
                        Versatz = 92.0
                    Case 1 'B
                        Versatz = 107.0
                    Case Else
                        Versatz = 130.0
                End Select
                e.Graphics.DrawString(Kundendaten.Organisation, pr.Font9B, pr.FColor, XVersatz + 164.0, YVersatz + 2.0)
                e.Graphics.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font9B, pr.FColor, XVersatz + 164.0, YVersatz + 8.0)
                e.Graphics.DrawString("X", pr.Font12B, pr.FColor, XVersatz + Versatz, YVersatz + 2)
            Else
                ' In Obmann mode, the first participant whose Sparte equals the filter supplies
                ' the box (from Gruppe2) and the two header lines.
                For i = 0 To DSA.maxDimDaten
                    If Erwerber(i).Sparte = strSuchbegriff_Filter Then
                        Select Case Erwerber(i).Gruppe2
                            Case "0"
                                Versatz = 92.0
                            Case "1"
                                Versatz = 107.0
                            Case Else
                                Versatz = 130.0
                        End Select
                        e.Graphics.DrawString("X", pr.Font12B, pr.FColor, XVersatz + Versatz, YVersatz + 2)
                        e.Graphics.DrawString(Erwerber(i).Sparte, pr.Font9B, pr.FColor, XVersatz + 164.0, YVersatz + 2.0)
                        e.Graphics.DrawString(Erwerber(i).Gruppe1, pr.Font9B, pr.FColor, XVersatz + 164.0, YVersatz + 8.0)
                        Exit For
                    End If
                Next
            End If
        Else
            ' In the Plus version, the header comes from the Sparte entry matching participant DS,
            ' which is the value DS holds when the page starts. The first letter of strOrgForm
            ' picks the box (A 91, B 106, C 144). Other letters leave 129.
            For i = 0 To DSA.maxSparten
                If Erwerber(DS).Sparte = strSparten(i) Then
                    If PLUS_Sparten(i).strOrgForm <> "" Then
                        Select Case PLUS_Sparten(i).strOrgForm.Substring(0, 1)
                            Case "A"
                                Versatz = 91.0
                            Case "B"
                                Versatz = 106.0
                            Case "C"
                                Versatz = 144.0
                        End Select
                    End If
                    ' The DOSB ID is appended only when it is positive.
                    If PLUS_Sparten(i).OrgDOSB_ID > 0 Then
                        e.Graphics.DrawString(strSparten(i) & "    ID-DOSB: " & PLUS_Sparten(i).OrgDOSB_ID, pr.Font8B, pr.FColor, XVersatz + 164.0, YVersatz + 2.0)
                    Else
                        e.Graphics.DrawString(strSparten(i), pr.Font8B, pr.FColor, XVersatz + 164.0, YVersatz + 2.0)
                    End If
                    e.Graphics.DrawString(PLUS_Sparten(i).OrgAdresse, pr.Font8B, pr.FColor, XVersatz + 164.0, YVersatz + 8.0)
                    e.Graphics.DrawString("X", pr.Font12B, pr.FColor, XVersatz + Versatz, YVersatz + 2)
                    Exit For
                End If
            Next
        End If

        ' Moves the origin down 86.5 mm to the first row of the participant table.
        ' Satzspiegelfehler is the row offset inside that table.
        YVersatz = YVersatz + 86.5

        Satzspiegelfehler = 0.0

        ' Column origins of the table, all relative to XVersatz.
        Dim XName As Single = XVersatz
        Dim XGeschlecht As Single = XVersatz + 64.5
        Dim XAlter As Single = XVersatz + 70.0
        Dim XSD1 As Single = XVersatz + 91.5
        Dim XSD2 As Single = XVersatz + 123.5
        Dim XSD3 As Single = XVersatz + 154.0
        Dim XSD4 As Single = XVersatz + 184.0
        Dim XSBreg As Single = XVersatz + 213.0

        Dim zw1 As Integer = 0
        Dim DS_gesamt As Integer = frm_Ausdrucke.DaGr_Namen.RowCount

        If Not flag_PK_auf_Original Then
            '************
            '***-- gedruckt mit DSA-Pelvarel Programm Version
            e.Graphics.DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 6.0, 192.0)
        End If
        ' Placed at YVersatz - 95, which is 8.5 mm above the origin the header used, because
        ' YVersatz already includes the 86.5 mm table shift.
        e.Graphics.DrawString("Seite " & ee.ToString, pr.Font10, pr.FColor, XVersatz + 230, YVersatz - 95)

        ' Resumes at the static ee_Akt. The loop runs one step past the last grid row (rows are 0
        ' to RowCount - 1), and that extra step is the end-of-job signal handled below.
        For ee_Akt = ee_Akt To frm_Ausdrucke.DaGr_Namen.RowCount
            Alter = ""

            ' Reached only after every row has been scanned. The index is checked before any grid
            ' cell is read, because RowCount itself is not a valid row.
            If ee_Akt = frm_Ausdrucke.DaGr_Namen.RowCount Then
                Dim flag_gruppenprüfliste As Boolean
                ' When FuncDokument_gedruckt returns True, every grid row is re-tested with the
                ' same eligibility rule used for printing. Each match gets today as its
                ' card-printed date and order date and is flagged as ordered, so it is excluded
                ' next time.
                If ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then
                    flag_gruppenprüfliste = True
                    For i = 0 To frm_Ausdrucke.DaGr_Namen.RowCount - 1
                        DS = frm_Ausdrucke.DaGr_Namen(0, i).Value
                        If Erwerber(DS).byBehindert = 0 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 _
                        And Erwerber(DS).flag_verbessern = False _
                        And Erwerber(DS).bySchwimmnachweisOK = 1 _
                        And Erwerber(DS).dtUrkundegedruckt = Nothing _
                        And Erwerber(DS).dtPrüfkartegedruckt = Nothing _
                        And Erwerber(DS).dtUrkundendatei_geschrieben = Nothing _
                        And Erwerber(DS).flag_Datenweitergabesperre = False Then

                            Erwerber(DS).dtPrüfkartegedruckt = Date.Today.ToString("d")
                            Erwerber(DS).flag_verbessern = False
                            Bestellungen(DS).dtBestelltam = Date.Today.ToString("d")
                            Bestellungen(DS).Bestellt = True
                        End If
                    Next
                End If
                e.HasMorePages = False
                ee_Akt = 0
                ee = 0
                zeile = 1
                nur_SIngle_druck = False
                If flag_gruppenprüfliste Then
                    frm_Status.GridErwerber_füllen()
                    frm_Status.GridErwerber_Reset()
                    frm_Mail_Urkundendatei.Ende()
                End If
                Exit Sub
            End If

            ' A row is eligible only if byBehindert is 0, byUrkunde is 1 to 3, no improvement is
            ' pending, the swim proof is 1, no certificate, card or certificate file date is set,
            ' and data sharing is not blocked. Ineligible rows are skipped without using a line.
            DS = frm_Ausdrucke.DaGr_Namen(0, ee_Akt).Value

            'Abfrage, ob Eintragung gruppenprüfkarte
            If Erwerber(DS).byBehindert = 0 And Erwerber(DS).byUrkunde >= 1 And Erwerber(DS).byUrkunde <= 3 _
            And Erwerber(DS).flag_verbessern = False _
            And Erwerber(DS).bySchwimmnachweisOK = 1 _
            And Erwerber(DS).dtUrkundegedruckt = Nothing _
            And Erwerber(DS).dtPrüfkartegedruckt = Nothing _
            And Erwerber(DS).dtUrkundendatei_geschrieben = Nothing _
            And Erwerber(DS).flag_Datenweitergabesperre = False Then
                ' zw1 counts the eligible rows on this page, including the one that overflows it.
                zw1 = zw1 + 1


                ' Page 1 holds 10 rows. Later pages hold 16, or 10 when printing on originals or
                ' in Obmann mode. Exit For happens before the overflowing row is drawn and leaves
                ' ee_Akt on it, so the next page starts with that row.
                If ee = 1 Then
                    If zw1 = 11 Then Exit For
                    If Not flag_PK_auf_Original And Not DSA.flag_BLSV_Obmann Then nur_SIngle_druck = True Else nur_SIngle_druck = False
                Else
                    If zw1 = 17 And Not flag_PK_auf_Original Then
                        Exit For
                    ElseIf zw1 = 11 And (flag_PK_auf_Original Or DSA.flag_BLSV_Obmann) Then
                        Exit For
                    End If
                End If

                ' Collects printed participants for the optional examiner list appendix.
                If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken Then
                    mylistDS_Gruppenprüfliste.Add(DS)
                End If

                e.Graphics.DrawString(UCase(Erwerber(DS).Nachname) & ", " & UCase(Erwerber(DS).Vorname), pr.Font8B, pr.FColor, XName + 2, YVersatz + Satzspiegelfehler)
                ' Running line numbers appear only on plain-paper follow-up pages outside Obmann
                ' mode, in the strip blanked earlier.
                If Not flag_PK_auf_Original And ee > 1 And Not DSA.flag_BLSV_Obmann Then
                    e.Graphics.DrawString(zeile.ToString, pr.Font7, pr.FColor, XVersatz - 3, YVersatz + Satzspiegelfehler)
                End If
                strGeschlecht = "M"
                ' byGeschlecht 0 prints "W". Any other value prints "M".
                If Erwerber(DS).byGeschlecht = 0 Then strGeschlecht = "W"
                e.Graphics.DrawString(strGeschlecht, pr.Font10, pr.FColor, XGeschlecht, YVersatz - 1 + Satzspiegelfehler)
                ' The first 10 characters of the date text form the birth date, for example
                ' "15.06.2010" from "15.06.2010 00:00:00".
                e.Graphics.DrawString(Erwerber(DS).dtGeburt.ToString.Substring(0, 10), pr.Font8, pr.FColor, XAlter, YVersatz + Satzspiegelfehler)
                e.Graphics.DrawString(Erwerber(DS).intAlter.ToString, pr.Font9, pr.FColor, XAlter + 16.5, YVersatz + Satzspiegelfehler)
                '******************************************************************************************************
                '*** Sportdisziplinen drucken

                If Sportwerte(DS).Wert1 <> "" Then
                    ' The first discipline code defaults to "A". Exact run names map to 1 to 4,
                    ' and any name containing "Schwimmen" or "Rad" overrides this with 5 or 6.
                    Sportart = "A"
                    Select Case Sportwerte(DS).Disziplin1
                        Case "800m Lauf", "1000m Lauf", "3000m Lauf"
                            Sportart = "1"
                        Case "10000m Lauf"
                            Sportart = "2"
                        Case "Dauer-/Geländelauf"
                            Sportart = "3"
                        Case "7,5 km Walking"
                            Sportart = "4"
                    End Select
                    If Sportwerte(DS).Disziplin1.Contains("Schwimmen") Then
                        Sportart = "5"
                    ElseIf Sportwerte(DS).Disziplin1.Contains("Rad") Then
                        Sportart = "6"
                    End If
                    e.Graphics.DrawString(Sportart, pr.Font10, pr.FColor, XSD1, YVersatz + Satzspiegelfehler)
                    e.Graphics.DrawString(Sportwerte(DS).Wert1, pr.Font8, pr.FColor, XSD1 + 5.0, YVersatz + Satzspiegelfehler)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe1.ToString, pr.Font10, pr.FColor, XSD1 + 26.0, YVersatz + Satzspiegelfehler)
                End If
                If Sportwerte(DS).Wert2 <> "" Then
                    Sportart = "A"
                    ' For "erw.LK" and "Turnen 2.7." entries, the cell text is "6." followed by
                    ' characters 7 to 12 of the discipline name, the value and "x". The later
                    ' Contains checks can still overwrite the code.
                    If Sportwerte(DS).Disziplin2.Contains("erw.LK") Then
                        e.Graphics.DrawString("6." + Sportwerte(DS).Disziplin2.Substring(7, 6) + " " + Sportwerte(DS).Wert2 + "x", pr.Font8, pr.FColor, XSD2 + 5.0, YVersatz + Satzspiegelfehler)
                        Sportart = "7"
                    End If
                    If Sportwerte(DS).Disziplin2.Contains("Turnen 2.7.") Then
                        e.Graphics.DrawString("6." + Sportwerte(DS).Disziplin2.Substring(7, 6) + " " + Sportwerte(DS).Wert2 + "x", pr.Font8, pr.FColor, XSD2 + 5.0, YVersatz + Satzspiegelfehler)
                        Sportart = "6"
                    End If
                    If Sportwerte(DS).Disziplin2.Contains("Schlag") Or Sportwerte(DS).Disziplin2.Contains("Wurf") Then
                        Sportart = "1"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Medizin") Then
                        Sportart = "2"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                        Sportart = "3"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Stein") Then
                        Sportart = "4"
                    ElseIf Sportwerte(DS).Disziplin2.Contains("Stand") Then
                        Sportart = "5"
                    End If
                    ' Only codes 1 to 5 print the raw value. Val("A") is 0, so an unmatched
                    ' discipline shows only its code and level, while 6 and 7 already wrote their
                    ' composed text.
                    Select Case Val(Sportart)
                        Case 1, 2, 3, 4, 5
                            e.Graphics.DrawString(Sportwerte(DS).Wert2, pr.Font8, pr.FColor, XSD2 + 4.0, YVersatz + Satzspiegelfehler)
                    End Select
                    e.Graphics.DrawString(Sportart, pr.Font10, pr.FColor, XSD2, YVersatz + Satzspiegelfehler)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe2.ToString, pr.Font10, pr.FColor, XSD2 + 24.0, YVersatz + Satzspiegelfehler)
                End If
                If Sportwerte(DS).Wert3 <> "" Then
                    Sportart = "A"
                    ' Turnen entries print "6." plus six characters of the name (from index 6
                    ' here, index 7 in column 4) instead of the value. The Lauf, Schwimmen and Rad
                    ' checks run afterwards and can replace the code.
                    If Sportwerte(DS).Disziplin3.Contains("Turnen") Then
                        e.Graphics.DrawString("6." + Sportwerte(DS).Disziplin3.Substring(6, 6), pr.Font8, pr.FColor, XSD3 + 5.0, YVersatz + Satzspiegelfehler)
                        Sportart = "4"
                    Else
                        e.Graphics.DrawString(Sportwerte(DS).Wert3, pr.Font8, pr.FColor, XSD3 + 4.0, YVersatz + Satzspiegelfehler)
                    End If

                    If Sportwerte(DS).Disziplin3.Contains("Lauf") Then
                        Sportart = "1"
                    ElseIf Sportwerte(DS).Disziplin3.Contains("Schwimmen") Then
                        Sportart = "2"
                    ElseIf Sportwerte(DS).Disziplin3.Contains("Rad") Then
                        Sportart = "3"
                    End If
                    e.Graphics.DrawString(Sportart, pr.Font10, pr.FColor, XSD3, YVersatz + Satzspiegelfehler)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe3.ToString, pr.Font10, pr.FColor, XSD3 + 24.0, YVersatz + Satzspiegelfehler)
                End If
                If Sportwerte(DS).Wert4 <> "" Then
                    Sportart = "A"
                    ' The jump and throw checks are an ElseIf chain, so the first matching
                    ' substring decides the code.
                    If Sportwerte(DS).Disziplin4.Contains("Turnen") Then
                        e.Graphics.DrawString("6." + Sportwerte(DS).Disziplin4.Substring(7, 6), pr.Font8, pr.FColor, XSD4 + 5.0, YVersatz + Satzspiegelfehler)
                        Sportart = "7"
                    Else
                        e.Graphics.DrawString(Sportwerte(DS).Wert4, pr.Font8, pr.FColor, XSD4 + 6.0, YVersatz + Satzspiegelfehler)
                    End If

                    If Sportwerte(DS).Disziplin4.Contains("Hoch") Then
                        Sportart = "1"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                        Sportart = "2"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Zonenweitsprung") Then
                        Sportart = "3"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
                        Sportart = "4"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuder") Then
                        Sportart = "5"
                    ElseIf Sportwerte(DS).Disziplin4.Contains("Seil") Then
                        Sportart = "6"
                    End If
                    e.Graphics.DrawString(Sportart, pr.Font10, pr.FColor, XSD4, YVersatz + Satzspiegelfehler)
                    e.Graphics.DrawString(Sportwerte(DS).byStufe4.ToString, pr.Font10, pr.FColor, XSD4 + 24.0, YVersatz + Satzspiegelfehler)
                End If
                ' With a dd.MM.yyyy date text, characters 8 and 9 are the two-digit year of the
                ' swim proof. For example, 15.06.2024 gives 24.
                e.Graphics.DrawString(Erwerber(DS).dtSchwimmnachweis_am.ToString.Substring(8, 2), pr.Font10, pr.FColor, XSBreg, YVersatz + Satzspiegelfehler)
                ' Total points are the sum of the four levels. For example, levels 3, 2, 3 and 1
                ' print 9, right-aligned.
                pr.Right((Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4).ToString, XSBreg + 12.0, YVersatz + Satzspiegelfehler, pr.Font10, e)
                Dim byabzStufe As Byte

                ' The badge level comes from the youth field, replaced by the adult field for ages
                ' above 17.
                byabzStufe = Erwerber(DS).byDSAsJug
                If Erwerber(DS).intAlter > 17 Then byabzStufe = Erwerber(DS).byDSAsErw
                pr.Right(byabzStufe.ToString, XSBreg + 19, YVersatz + Satzspiegelfehler, pr.Font10, e)
                ' The last column shows either the internal card number (only when it is
                ' non-empty) or the athlete ID from Func_Sportler_ID_setzen.
                If Einstellungen.InternePK_auf_PK_drucken Then
                    If Erwerber(DS).PKintern <> "" Then
                        pr.Right(Erwerber(DS).PKintern, XSBreg + 58, YVersatz + Satzspiegelfehler, pr.Font9, e)
                    End If
                Else
                    pr.Right(Func_Sportler_ID_setzen(DS), XSBreg + 58, YVersatz + Satzspiegelfehler, pr.Font6, e)
                End If
                If LSBNr = LSB.BLSV Then
                    If Erwerber(DS).letzteUrkNr.Contains("-") Then
                        Dim zahl() As String
                        Try
                            ' The third dash-separated part of the last certificate number is
                            ' printed. For example, "A-B-123" prints 123. A number with fewer
                            ' parts raises an exception, which only beeps and leaves the field
                            ' empty.
                            zahl = Split(Erwerber(DS).letzteUrkNr, "-")
                            e.Graphics.DrawString(zahl(2), pr.Font8, pr.FColor, XSBreg + 42, YVersatz + Satzspiegelfehler)

                        Catch ex As Exception
                            Beep()
                        End Try
                    End If
                End If

                With Bestellungen(DS)
                    Dim color As Byte = FuncAbzBiColor(DS)
                    ' Ages up to Alter_ab_Abz_bearbeitbar always get the badge mark. Older
                    ' participants get a "B" plus colour code only when the colour is above 1, and
                    ' the mark only when an adult badge is ordered, unless badge ordering is
                    ' switched off.
                    If Erwerber(DS).intAlter < Alter_ab_Abz_bearbeitbar + 1 Then
                        e.Graphics.DrawString("X", pr.Font8, pr.FColor, XSBreg + 23, YVersatz + Satzspiegelfehler)
                    ElseIf DSA.flag_keine_Abzeichen_bestellen Then
                        ' keine Abzeichen bestellen
                    Else
                        If color > 1 Then
                            e.Graphics.DrawString("B" + color.ToString, pr.Font8, pr.FColor, XSBreg + 29, YVersatz + Satzspiegelfehler)
                        End If
                        If .AbzBronzeErw Or .AbzSilberErw Or .AbzGoldErw Then
                            e.Graphics.DrawString("X", pr.Font8, pr.FColor, XSBreg + 23, YVersatz + Satzspiegelfehler)
                        End If
                    End If
                End With

                ' Shows the last certificate year as two digits. For example, 2019 prints 19.
                If Erwerber(DS).intLetzteUrkundeJahr > 0 Then
                    e.Graphics.DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(2, 2), pr.Font9, pr.FColor, XSBreg + 36.5, YVersatz + Satzspiegelfehler)
                End If

                ' Each printed row advances 5.7 mm down and increments the running line number.
                ' Skipped rows advance neither.
                Satzspiegelfehler = Satzspiegelfehler + 5.7
                zeile = zeile + 1
            End If
        Next

        ' Reached only through a full-page Exit For, since the final row step leaves the method
        ' earlier. Another page is requested, which resumes at the stored ee_Akt.
        e.HasMorePages = True
        Exit Sub

    End Sub


End Class
