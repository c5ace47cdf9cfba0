' Draws one examination card page for the entry Erwerber(DS) inside a PrintPage handler, with all
' coordinates in millimetres. It draws either onto a scanned form image on plain paper or onto a
' preprinted card, shifting positions by PX_Korrektur and PY_Korrektur. The data come from the
' shared arrays Erwerber, Sportwerte, Bestellungen and Prüfer and from the discipline tables, and
' shared flags decide which blocks appear. Personal data come first, then the level marks and the
' values of the four groups with examiner details. In run-sheet mode (flag_PK_als_Laufzettel)
' those results are replaced by a list of the disciplines open to the person, and the swim-proof
' block reuses an examiner remembered from a swimming discipline in group 1 or 3.
Imports System.IO
Imports System.Data.OleDb
Imports DSA13_E1.Start
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class ClsDSA

    Public Sub Prüfkarte_2024_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' The card counts as printed from the start; only the early exit below clears the flag
        ' again, so the caller can tell whether this page received any data.
        flag_PK_gedruckt = True

        ' Entries with byBehindert = 1 get no card from this routine. The handler returns without
        ' setting HasMorePages and without drawing anything.
        If Erwerber(DS).byBehindert = 1 Then
            flag_PK_gedruckt = False
            Exit Sub
        End If

        Dim Prnum As Integer = DS
        Dim PEN As New Pen(Color.Black, 1 / 2)
        Dim Name, Titel, strGbDatum, Disz1, Disz2, Disz3, Disz4, strUrk As String
        Dim X, X1, Y As Single
        Dim N As Integer, Gruppe, NG As Byte
        Dim Bild1 As Image = Nothing
        Dim Bild2 As Image = Nothing
        Dim PrüferName As String = ""
        Dim PrüferLiz As String = ""
        ' Y1 to Y4 are the top edges of the four discipline groups. Only the preprinted-card
        ' branch shifts them by PY_Korrektur, and run-sheet mode later moves Y1 to Y3 up by one
        ' more millimetre.
        Dim Y1 As Single = 88.0F   'zweite Zeile
        Dim Y2 As Single = 120.0F  'dritte Zeile
        Dim Y3 As Single = 156.0F   'vierte Zeile
        Dim Y4 As Single = 183.0F   'fünfte Zeile
        ' X and Y are the origin of the personal data block, and every later DrawString call in
        ' that block is an offset from them.
        X = 7.5F
        Y = 29.0F
        Dim gDrucker As Graphics

        With e.Graphics
            gDrucker = e.Graphics
            ' With millimetre units, every number passed to DrawString, DrawImage and the
            ' rectangles below is a distance on paper in mm.
            gDrucker.PageUnit = GraphicsUnit.Millimeter

            ' False means plain paper: the whole form is painted as a background image and the
            ' unshifted default coordinates are used. True means a preprinted card: no background
            ' is drawn, and the printer correction is applied instead.
            If flag_PK_auf_Original = False Then
                If DSA.akt_Jahr >= 2019 Then
                    ' From 2019 on, the 2024 scan is stretched to 216 x 302 mm and starts 6 mm
                    ' beyond the top and left page edges, so that its printed boxes line up with
                    ' the fixed text offsets used below.
                    Dim rectDestDinA5 As New Rectangle(-6, -6, 216, 302)
                    Dim imgOriginal As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Prüfkarte2024.jpg")
                    gDrucker.DrawImage(imgOriginal, rectDestDinA5)
                    ' The image is released right after drawing so that the form file is not held
                    ' open for the rest of the job.
                    imgOriginal.Dispose()
                Else
                    ' Years before 2019 use the 2017 scan with a smaller overhang of 3 mm and a
                    ' size of 212 x 298 mm.
                    Dim rectDestDinA5 As New Rectangle(-3, -3, 212, 298)
                    Dim imgOriginal As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Prüfkarte2017.jpg")
                    gDrucker.DrawImage(imgOriginal, rectDestDinA5)
                    imgOriginal.Dispose()
                End If

                ' The version note appears only on plain-paper prints, at 5 mm from the left and
                ' 285 mm from the top.
                gDrucker.DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 5.0F, 285.0F)
            Else
                ' Start column on the preprinted card: 2017 gives 7.5 mm and 2018 gives 8.5 mm.
                ' From 2019 the next block overrides both values with X 6.5 and Y 28.
                If DSA.akt_Jahr = 2017 Then
                    X = 7.5F
                Else
                    X = 8.5F
                End If

                If DSA.akt_Jahr >= 2019 Then
                    Y = 28.0F
                    X = 6.5F
                End If
                ' PX_Korrektur is added, so a positive value moves everything to the right.
                X = X + PX_Korrektur
                ' PY_Korrektur is subtracted, so a positive value moves text up. For example, in
                ' 2024 with PY_Korrektur = 2, Y becomes 28 - 2 = 26 and Y1 becomes 88 - 2 = 86.
                Y = Y + PY_Korrektur * -1
                Y1 = Y1 + PY_Korrektur * -1
                Y2 = Y2 + PY_Korrektur * -1
                Y3 = Y3 + PY_Korrektur * -1
                Y4 = Y4 + PY_Korrektur * -1
            End If

            DemoDruck(e, False, False)
            'Grunddaten
            gDrucker.DrawString(Erwerber(DS).Nachname, pr.Font12, pr.FColor, X, Y)
            ' A non-empty title is put before the first name with one space between them;
            ' otherwise only the first name is printed, at X + 82 beside the surname.
            If Erwerber(DS).Titel <> "" Then Name = Erwerber(DS).Titel & " " & Erwerber(DS).Vorname Else Name = Erwerber(DS).Vorname
            gDrucker.DrawString(Name, pr.Font12, pr.FColor, X + 82, Y)

            ' The birth date string is printed one character at a time into eight boxes 4 mm
            ' apart, so it must have at least eight characters or Substring throws.
            strGbDatum = ClassProgs.DatumohnePunkte(Erwerber(DS).dtGeburt)
            X1 = 1
            For N = 0 To 7
                ' Character N lands at X + 153 + 1 + 4·N. The eighth character, N = 7, therefore
                ' sits at X + 182.
                gDrucker.DrawString(strGbDatum.Substring(N, 1), pr.Font14, pr.FColor, X + 153 + X1, Y - 1)
                X1 = X1 + 4.0F
            Next

            gDrucker.DrawString(Erwerber(DS).Weg, pr.Font12, pr.FColor, X, Y + 8)
            ' The second column of the address row shows the entry's Sparte for the plus version,
            ' for two fixed customer names and for BLSV Obmann mode. In every other case it shows
            ' the customer organisation and passes the club number to pr.Right at X + 188.
            If flag_PlusVersion = True Or UCase(Kundendaten.Name) = "MAX MUSTERMANN" Or UCase(Kundendaten.Organisation) = "TSV BEISPIELSTADT" Then
                gDrucker.DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, X + 82, Y + 8)
            ElseIf DSA.flag_BLSV_Obmann = True Then
                gDrucker.DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, X + 82, Y + 8)
            Else
                gDrucker.DrawString(Kundendaten.Organisation, pr.Font12, pr.FColor, X + 82, Y + 8)  'Sparte
                pr.Right("Nr.: " & Kundendaten.Vereinsnummer, X + 188, Y + 8, pr.Font10, e)
            End If
            gDrucker.DrawString(Erwerber(DS).Ort, pr.Font12, pr.FColor, X, Y + 16)
            ' When flag_PK_ohne_TelundMail_drucken is set, phone and e-mail are left off the card.
            If DSA.flag_PK_ohne_TelundMail_drucken = False Then
                gDrucker.DrawString(Erwerber(DS).Telefon & "  /  " & Erwerber(DS).EMail, pr.Font12, pr.FColor, X + 82, Y + 16)
            End If

            ' Ages of two digits are split into spaced characters to fit two boxes, so 34 becomes
            ' "3  4". Ages 0 to 9 are printed as they are.
            If Erwerber(DS).intAlter > 9 Then
                gDrucker.DrawString(CStr(Erwerber(DS).intAlter).Substring(0, 1) & "  " & CStr(Erwerber(DS).intAlter).Substring(1, 1), pr.Font16, pr.FColor, X + 41, Y + 27)
            Else
                gDrucker.DrawString(CStr(Erwerber(DS).intAlter), pr.Font16, pr.FColor, X + 41, Y + 27)
            End If

            Dim strGeschlecht As String = "M"
            ' byGeschlecht 0 gives "W"; every other value gives "M".
            If Erwerber(DS).byGeschlecht = 0 Then strGeschlecht = "W"
            gDrucker.DrawString(strGeschlecht, pr.Font14, pr.FColor, X + 102.5, Y + 27)

            ' Only the last two digits of the current year are printed, three spaces apart, so
            ' 2024 is shown as "2   4".
            gDrucker.DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) & "   " & CStr(DSA.akt_Jahr).Substring(3, 1), pr.Font14, pr.FColor, X + 31, Y + 35)
            X1 = 0
            ' A last-certificate year of 0 or less leaves the boxes empty. Otherwise its first
            ' four characters are drawn 6 mm apart, so 2023 puts its digits at X + 109, 115, 121
            ' and 127.
            If Erwerber(DS).intLetzteUrkundeJahr > 0 Then
                For N = 1 To 4
                    gDrucker.DrawString(CStr(Erwerber(DS).intLetzteUrkundeJahr).Substring(N - 1, 1), pr.Font14, pr.FColor, X + X1 + 109, Y + 35)
                    X1 = X1 + 6.0F
                Next
            End If
            ' The row at Y + 43 holds the previous certificate number for LSBNr 7 to 9. All other
            ' values of LSBNr print the sportsman ID from ClassDSA.Func_Sportler_ID_setzen there,
            ' with the optional internal ID next to it.
            Select Case LSBNr
                Case 7 To 9  'HH, SH, HB
                    If Erwerber(DS).letzteUrkNr <> "" Then
                        gDrucker.DrawString(Erwerber(DS).letzteUrkNr, pr.Font12, pr.FColor, X, Y + 43)   'Vorjahres-Urkundennummer
                    End If
                Case Else
                    ' The internal ID is printed only when the setting is on and the entry
                    ' actually has one.
                    If Einstellungen.InternePK_auf_PK_drucken = True And Erwerber(DS).PKintern <> "" Then
                        pr.Right("interne ID-Nr.: " & Erwerber(DS).PKintern, X + 131, Y + 43, pr.Font9, e)
                    End If
                    gDrucker.DrawString(ClassDSA.Func_Sportler_ID_setzen(DS), pr.Font12, pr.FColor, X, Y + 43)
            End Select

            Dim byAbz As Byte
            ' The badge count shown is the youth count, or the adult count once intAlter is above
            ' 17. Values of 10 or more are split into two spaced digits at X + 175.5; single
            ' digits are printed at X + 181.
            byAbz = Erwerber(DS).byDSAsJug
            If Erwerber(DS).intAlter > 17 Then byAbz = Erwerber(DS).byDSAsErw
            If byAbz > 9 Then
                gDrucker.DrawString(CStr(byAbz).Substring(0, 1) & "  " & CStr(byAbz).Substring(1, 1), pr.Font14, pr.FColor, X + 175.5F, Y + 42.5F)
            Else
                gDrucker.DrawString(CStr(byAbz), pr.Font14, pr.FColor, X + 181, Y + 42.5F)
            End If
            ' Order marks are drawn only on a real card, not on a run sheet.
            If DSA.flag_PK_als_Laufzettel = False Then
                ' Any adult badge order in Bronze, Silber or Gold sets the cross at Y + 30.
                If Bestellungen(DS).AbzBronzeErw = True Or Bestellungen(DS).AbzSilberErw = True Or Bestellungen(DS).AbzGoldErw = True Then
                    gDrucker.DrawString("X", pr.Font8B, pr.FColor, X + 174, Y + 30)
                End If
                ' A non-empty order text first gets a white strip at fixed page coordinates, which
                ' are not shifted by the correction. A cross and the order text from its third
                ' character on are then drawn. The text must therefore be at least two characters
                ' long for Substring(2).
                If FuncAbzeichenBestellung(DS) <> "" Then
                    gDrucker.FillRectangle(Brushes.White, New Rectangle(144, 67, 50, 3))
                    gDrucker.DrawString("X", pr.Font8B, pr.FColor, X + 174, Y + 34.5)
                    pr.Right(FuncAbzeichenBestellung(DS).Substring(2), X + 187, Y + 39, pr.Font8, e)
                End If
            End If

            ' In run-sheet mode this whole block with level marks, values and examiner data is
            ' skipped, and the discipline list further down takes its place.
            If DSA.flag_PK_als_Laufzettel = False Then
                X1 = 0
                ' The level (1 to 3) of each group selects a column 5 mm apart, X + 114 + 5·(level
                ' − 1). Level 2 in group 1 thus puts its cross at X + 119, Y1 + 13. A level of 0
                ' or above 3 marks nothing.
                For N = 1 To 3
                    If Sportwerte(DS).byStufe1 = N Then gDrucker.DrawString("X", pr.Font12B, pr.FColor, X + 114 + X1, Y1 + 13)
                    If Sportwerte(DS).byStufe2 = N Then gDrucker.DrawString("X", pr.Font12B, pr.FColor, X + 114 + X1, Y2 + 13)
                    ' Each group uses its own vertical offset (13, 13, 9, 18 mm) because the level
                    ' boxes sit at different heights inside each group on the form.
                    If Sportwerte(DS).byStufe3 = N Then gDrucker.DrawString("X", pr.Font12B, pr.FColor, X + 114 + X1, Y3 + 9)
                    If Sportwerte(DS).byStufe4 = N Then gDrucker.DrawString("X", pr.Font12B, pr.FColor, X + 114 + X1, Y4 + 18)
                    X1 = X1 + 5.0F
                Next
                ' X now becomes the right edge of the value column for all four groups. It is
                ' reset from 120 mm, plus PX_Korrektur only on the printed form (as Y1 to Y4).
                X = 120.0F + If(flag_PK_auf_Original, PX_Korrektur, 0)
                ' Each pass handles one group: it first looks up the group's examiner, then places
                ' the value at the row that belongs to the chosen discipline, and finally prints
                ' any value that starts with a letter.
                For Gruppe = 1 To 4
                    Select Case Gruppe
                        Case 1
                            ' An empty discipline leaves the whole group blank, including the
                            ' examiner data.
                            If Sportwerte(DS).Disziplin1 <> "" Then
                                If DSA.flag_PK_als_Laufzettel = False Then
                                    ' The first examiner whose Kürzel matches is used, and Exit
                                    ' For leaves N on that index. When no one matches, N ends at
                                    ' maxPrüfer + 1, which the swimming branch below tests for.
                                    For N = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer1 = Prüfer(N).Kürzel Then
                                            ' The signature image is drawn only when both the file
                                            ' exists and flag_Prüferunterschrift_nutzen is on. The
                                            ' name, licence, place and date are printed in either
                                            ' case.
                                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                Bild1 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif")
                                                gDrucker.DrawImage(Bild1, X + 20, Y1 + 2, 40, 10)
                                            End If
                                            pr.Center(Prüfer(N).Name, X + 38, Y1 + 10, pr.Font9, e)
                                            gDrucker.DrawString(Prüfer(N).Lizenz, pr.Font9, pr.FColor, X + 17, Y1 + 18)
                                            gDrucker.DrawString(Sportwerte(DS).AbnahmeOrt1, pr.Font9, pr.FColor, X + 17, Y1 + 22)
                                            ' The current year is appended directly to the stored
                                            ' date text, without any separator added here.
                                            gDrucker.DrawString(Sportwerte(DS).Abnahmedatum1 & CStr(DSA.akt_Jahr), pr.Font9, pr.FColor, X + 17, Y1 + 27)
                                            Exit For
                                        End If
                                    Next
                                End If
                                Select Case Sportwerte(DS).Disziplin1
                                    Case "800m Lauf", "1000m Lauf", "3000m Lauf"
                                        ' The first five characters give the distance label: "800m
                                        ' Lauf" prints "800m " and "1000m Lauf" prints "1000m".
                                        gDrucker.DrawString(Sportwerte(DS).Disziplin1.Substring(0, 5), pr.Font8, pr.FColor, X - 80.0F, Y1)
                                        ' Each running discipline has a fixed row in group 1. The
                                        ' 800/1000/3000 m value goes at Y1, 10000 m at Y1 + 4, the
                                        ' cross-country run at Y1 + 8 and walking at Y1 + 13.
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), X, Y1, pr.Font10, e)
                                    Case "10000m Lauf"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), X, Y1 + 4, pr.Font10, e)
                                    Case "Dauer-/Geländelauf"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), X, Y1 + 8, pr.Font10, e)
                                    Case "7,5 km Walking"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), X, Y1 + 13, pr.Font10, e)
                                End Select
                                ' Swimming and cycling print the discipline name without its first
                                ' ten characters, so the name must be at least ten characters
                                ' long. A name starting with the 10-character "Schwimmen " keeps
                                ' only the text after it.
                                If Sportwerte(DS).Disziplin1.Contains("Schwimmen") = True Then
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin1.Substring(10), pr.Font8, pr.FColor, X - 80.0F, Y1 + 18)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), X, Y1 + 17, pr.Font10, e)
                                    ' When the group 1 examiner was found, their name, licence and
                                    ' any loaded signature are kept for the swim-proof block. This
                                    ' lets that block skip its own examiner lookup.
                                    If N <= DSA.maxPrüfer Then
                                        PrüferName = Prüfer(N).Name
                                        PrüferLiz = Prüfer(N).Lizenz
                                        Bild2 = Bild1
                                    End If
                                ElseIf Sportwerte(DS).Disziplin1.Contains("Radfahren") = True Then
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin1.Substring(10), pr.Font8, pr.FColor, X - 82.0F, Y1 + 22.0)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), X, Y1 + 22.0, pr.Font10, e)
                                End If
                                ' A value starting with a letter is printed in full together with
                                ' the discipline name in small type. An empty Wert1 marks nothing.
                                Dim s As String = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert1, 1)
                                If UCase(s) >= "A" And UCase(s) <= "Z" Then
                                    gDrucker.DrawString(Sportwerte(DS).Wert1 & "/" & Sportwerte(DS).Disziplin1, pr.Font7, pr.FColor, X - 49, Y1 + 27)
                                End If
                            End If

                        Case 2
                            ' Bild1 is cleared at the start of each later group. Without this, the
                            ' Bild2 = Bild1 step in group 3 could pass an earlier group's
                            ' signature to the swim-proof block when the group 3 examiner has no
                            ' signature file.
                            Bild1 = Nothing
                            If Sportwerte(DS).Disziplin2 <> "" Then
                                If DSA.flag_PK_als_Laufzettel = False Then
                                    For N = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer2 = Prüfer(N).Kürzel Then
                                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                Bild1 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif")
                                                ' This group draws the signature 35 mm wide, while
                                                ' groups 1 and 4 use 40 mm. The name and licence
                                                ' rows sit one millimetre lower than in group 1.
                                                gDrucker.DrawImage(Bild1, X + 20, Y2 + 2, 35, 10)
                                            End If
                                            pr.Center(Prüfer(N).Name, X + 38, Y2 + 11, pr.Font9, e)
                                            gDrucker.DrawString(Prüfer(N).Lizenz, pr.Font9, pr.FColor, X + 17, Y2 + 19)
                                            gDrucker.DrawString(Sportwerte(DS).AbnahmeOrt2, pr.Font9, pr.FColor, X + 17, Y2 + 23)
                                            gDrucker.DrawString(Sportwerte(DS).Abnahmedatum2 & CStr(DSA.akt_Jahr), pr.Font9, pr.FColor, X + 17, Y2 + 27)
                                            Exit For
                                        End If
                                    Next
                                End If
                                Select Case Sportwerte(DS).Disziplin2
                                    ' Only these two ball throws print their full name, 71 mm left
                                    ' of the value column. Standweitsprung needs only its value,
                                    ' at Y2 + 17.
                                    Case "Schlagball 80gr", "Wurfball 200gr"
                                        gDrucker.DrawString(Sportwerte(DS).Disziplin2, pr.Font8, pr.FColor, X - 71.0F, Y2)
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), X, Y2, pr.Font10, e)
                                    Case "Standweitsprung"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), X, Y2 + 17, pr.Font10, e)
                                End Select
                                ' InStr returns 0 when the word is missing. The chain stops at its
                                ' first match, so a name containing several of these words is
                                ' handled by the earliest test.
                                If InStr(Sportwerte(DS).Disziplin2, "Kugel") <> 0 Then
                                    ' The characters cut from the front differ by discipline: 11
                                    ' for Kugel, 13 for Stein and 15 for Medizinball. Each name
                                    ' must be at least that long.
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(11), pr.Font8, pr.FColor, X - 80.0F, Y2 + 9)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), X, Y2 + 8, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin2, "Stein") <> 0 Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), X, Y2 + 13, pr.Font10, e)
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(13), pr.Font8, pr.FColor, X - 80.0F, Y2 + 13)
                                ElseIf Sportwerte(DS).Disziplin2.Contains("Turnen 2.7.") = True Then
                                    ' For gymnastics, the twelfth character of the name, the
                                    ' strUrkAbk text for the group's level and the rest of the
                                    ' name from the fourteenth character are printed side by side
                                    ' on row Y2 + 22.
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(11, 1), pr.Font8, pr.FColor, X - 56.0F, Y2 + 22)
                                    gDrucker.DrawString(strUrkAbk(Sportwerte(DS).byStufe2), pr.Font8, pr.FColor, X - 51, Y2 + 22)
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(13), pr.Font8, pr.FColor, X - 45.0F, Y2 + 22)
                                ElseIf Sportwerte(DS).Disziplin2.Contains("erw.LK 2.6.") = True Then
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(11, 1), pr.Font8, pr.FColor, X - 56.0F, Y2 + 32)
                                    gDrucker.DrawString(strUrkAbk(Sportwerte(DS).byStufe2), pr.Font8, pr.FColor, X - 51, Y2 + 32)
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(13), pr.Font8, pr.FColor, X - 45.0F, Y2 + 32)
                                    gDrucker.DrawString(Sportwerte(DS).Wert2, pr.Font8, pr.FColor, X - 15.0F, Y2 + 32)

                                ElseIf InStr(Sportwerte(DS).Disziplin2, "Medizinball") <> 0 Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), X, Y2 + 4, pr.Font10, e)
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin2.Substring(15), pr.Font8, pr.FColor, X - 80.0F, Y2 + 4)
                                End If
                                Dim s As String = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert2, 1)
                                ' This is the same letter test as in group 1, with the text placed
                                ' at X − 50, Y2 + 28.
                                If UCase(s) >= "A" And UCase(s) <= "Z" Then
                                    gDrucker.DrawString(Sportwerte(DS).Wert2 & "/" & Sportwerte(DS).Disziplin2, pr.Font7, pr.FColor, X - 50, Y2 + 28)
                                End If
                            End If
                        Case 3
                            Bild1 = Nothing
                            If Sportwerte(DS).Disziplin3 <> "" Then
                                If DSA.flag_PK_als_Laufzettel = False Then
                                    For N = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer3 = Prüfer(N).Kürzel Then
                                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                Bild1 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif")
                                                gDrucker.DrawImage(Bild1, X + 22, Y3, 35, 10)
                                            End If
                                            pr.Center(Prüfer(N).Name, X + 38, Y3 + 6, pr.Font9, e)
                                            gDrucker.DrawString(Prüfer(N).Lizenz, pr.Font9, pr.FColor, X + 16, Y3 + 14)
                                            gDrucker.DrawString(Sportwerte(DS).AbnahmeOrt3, pr.Font9, pr.FColor, X + 16, Y3 + 18)
                                            ' Group 3 places the examiner details at X + 16, one
                                            ' millimetre further left than groups 1 and 2.
                                            gDrucker.DrawString(Sportwerte(DS).Abnahmedatum3 & CStr(DSA.akt_Jahr), pr.Font9, pr.FColor, X + 16, Y3 + 22.5)
                                            Exit For
                                        End If
                                    Next
                                End If

                                Select Case Sportwerte(DS).Disziplin3
                                    ' Only "Schwimmen 25m" in group 3 passes this examiner on to
                                    ' the swim-proof block. The N check again separates a found
                                    ' examiner from a search that ran through the whole list.
                                    Case "Schwimmen 25m"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), X, Y3 + 4, pr.Font10, e)
                                        If N <= DSA.maxPrüfer Then
                                            PrüferName = Prüfer(N).Name
                                            PrüferLiz = Prüfer(N).Lizenz
                                            Bild2 = Bild1
                                        End If
                                End Select
                                If InStr(Sportwerte(DS).Disziplin3, "Laufen") <> 0 Then
                                    ' "Laufen" names lose their first seven characters, and
                                    ' cycling names lose their first ten.
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin3.Substring(7), pr.Font8, pr.FColor, X - 80.0F, Y3)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), X, Y3, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin3, "Radfahren") <> 0 Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), X, Y3 + 9, pr.Font10, e)
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin3.Substring(10), pr.Font8, pr.FColor, X - 80.0F, Y3 + 9)
                                ElseIf InStr(Sportwerte(DS).Disziplin3, "Turnen") <> 0 Then
                                    ' For gymnastics, the twelfth character of the name and the
                                    ' level abbreviation share one string. The Wert3 text goes
                                    ' through strUrkunde before it is drawn in size 10.
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin3.Substring(11, 1) & "    " & strUrkAbk(Sportwerte(DS).byStufe3), pr.Font8, pr.FColor, X - 58.0F, Y3 + 13.5)
                                    gDrucker.DrawString(strUrkunde(Sportwerte(DS).Wert3), pr.Font10, pr.FColor, X - 46.0F, Y3 + 13.5)
                                End If
                                Dim s As String = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert3, 1)
                                If UCase(s) >= "A" And UCase(s) <= "Z" Then
                                    ' Unlike the other groups, a value starting with a letter is
                                    ' joined here with two spaces and printed in bold size 8 at Y3
                                    ' + 31.
                                    gDrucker.DrawString(Sportwerte(DS).Wert3 & "  " & Sportwerte(DS).Disziplin3, pr.Font8B, pr.FColor, X - 23.0F, Y3 + 31.0F)
                                End If
                            End If
                        Case 4
                            Bild1 = Nothing
                            If Sportwerte(DS).Disziplin4 <> "" Then
                                If DSA.flag_PK_als_Laufzettel = False Then
                                    For N = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer4 = Prüfer(N).Kürzel Then
                                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                Bild1 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif")
                                                ' In group 4 the signature sits 7 mm below Y4, and
                                                ' the name is passed to pr.Center at X + 40 instead
                                                ' of X + 38.
                                                gDrucker.DrawImage(Bild1, X + 22, Y4 + 7, 40, 10)
                                            End If
                                            pr.Center(Prüfer(N).Name, X + 40, Y4 + 15, pr.Font9, e)
                                            gDrucker.DrawString(Prüfer(N).Lizenz, pr.Font9, pr.FColor, X + 16, Y4 + 23)
                                            gDrucker.DrawString(Sportwerte(DS).AbnahmeOrt4, pr.Font9, pr.FColor, X + 16, Y4 + 27)
                                            gDrucker.DrawString(Sportwerte(DS).Abnahmedatum4 & CStr(DSA.akt_Jahr), pr.Font9, pr.FColor, X + 16, Y4 + 31.5)
                                            Exit For
                                        End If
                                    Next
                                End If

                                ' Zonenweitsprung and Drehwurf have fixed rows, Y4 + 9 and Y4 +
                                ' 13. The If chain below then places values by word fragments in
                                ' the name.
                                Select Case Sportwerte(DS).Disziplin4
                                    Case "Zonenweitsprung"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), X, Y4 + 9, pr.Font10, e)
                                    Case "Drehwurf"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), X, Y4 + 13, pr.Font10, e)
                                End Select
                                If InStr(Sportwerte(DS).Disziplin4, "Hochsprung") <> 0 Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), X, Y4, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin4, "Weitsprung") <> 0 Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), X, Y4 + 4, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin4, "ball") <> 0 Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), X, Y4 + 17, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin4, "Seil") <> 0 Then
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin4.Substring(6), pr.Font8, pr.FColor, X - 62.0F, Y4 + 22)
                                    ' The rope discipline prints Wert4 unconverted, and drops the
                                    ' first six characters of its name.
                                    pr.Right(Sportwerte(DS).Wert4, X, Y4 + 22, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin4, "Turnen") <> 0 Then
                                    gDrucker.DrawString(Sportwerte(DS).Disziplin4.Substring(11, 1) & "    " & strUrkAbk(Sportwerte(DS).byStufe4), pr.Font8, pr.FColor, X - 60.0F, Y4 + 27)
                                    gDrucker.DrawString(strUrkunde(Sportwerte(DS).Wert4), pr.Font10, pr.FColor, X - 46.0F, Y4 + 27)
                                End If
                                Dim s As String = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert4, 1)
                                If UCase(s) >= "A" And UCase(s) <= "Z" Then
                                    gDrucker.DrawString(Sportwerte(DS).Wert4 & "/" & Sportwerte(DS).Disziplin4, pr.Font7, pr.FColor, X - 48, Y4 + 33)
                                End If
                            End If
                    End Select
                Next
            End If

            'Schwimmnachweis
            If flag_PK_auf_Original Then
                ' The swim-proof block has its own origin. On the preprinted card it is shifted by
                ' the correction just like the other blocks; on plain paper it sits at 9, 225.
                X = 9.0F + PX_Korrektur
                Y = 227.0F + (PY_Korrektur * -1)
            Else
                X = 9
                Y = 225
            End If

            ' The whole swim-proof block, including its examiner and signature, is printed only
            ' when bySchwimmnachweisOK is 1.
            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X, Y)
                gDrucker.DrawString("bis " & CStr(Erwerber(DS).intSchwimmnachweis_bis), pr.Font10, pr.FColor, X + 55, Y)
                ' Adults, meaning intAlter above 17, are marked on the lower of the two age rows,
                ' at Y + 9.5 instead of Y + 4.5.
                If Erwerber(DS).intAlter > 17 Then
                    gDrucker.DrawString("X", pr.Font10B, pr.FColor, X, Y + 9.5F)
                Else
                    gDrucker.DrawString("X", pr.Font10B, pr.FColor, X, Y + 4.5F)
                End If
                gDrucker.DrawString(CStr(Erwerber(DS).dtSchwimmnachweis_am), pr.Font12, pr.FColor, X + 90, Y + 1)
                ' Today's date is printed in the short date pattern of the current culture, not
                ' the date stored with the swim proof.
                gDrucker.DrawString(System.DateTime.Today.ToString("d"), pr.Font10B, pr.FColor, X + 148, Y + 10)

                Dim flag_Prüfer_für_Unterschrift As Boolean = False

                ' When no swimming discipline supplied an examiner, the entry's own
                ' Prüfer_für_Unterschrift is tried first, unless Schwimmnachweis_Art contains
                ' "DSA*". Only if that did not apply is the examiner code read from
                ' Schwimmnachweis_Art.
                If PrüferName = "" Then  'kein Schwimmen als Disziplin enthalten
                    If Erwerber(DS).Prüfer_für_Unterschrift <> "" And Not Erwerber(DS).Schwimmnachweis_Art.Contains("DSA*") = True Then
                        flag_Prüfer_für_Unterschrift = True
                        For p As Integer = 0 To DSA.maxPrüfer
                            If Erwerber(DS).Prüfer_für_Unterschrift = Prüfer(p).Kürzel Then
                                PrüferName = Prüfer(p).Name
                                PrüferLiz = Prüfer(p).Lizenz
                                ' The signature is loaded here whenever its file exists. Whether
                                ' it is drawn is decided further down by
                                ' flag_Prüferunterschrift_nutzen.
                                If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(p).Kürzel & ".tif") = True Then
                                    Bild2 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(p).Kürzel & ".tif")
                                End If
                                Exit For
                            End If
                        Next
                    End If
                    If Erwerber(DS).Schwimmnachweis_Art.Contains("Schwimmen") = True And flag_Prüfer_für_Unterschrift = False Then
                        ' Schwimmnachweis_Art is split at "*". Only a text with exactly four
                        ' fields is used, and its fourth field is taken as the examiner's Kürzel;
                        ' any other field count leaves the name and licence empty.
                        Dim s() As String = Split(Erwerber(DS).Schwimmnachweis_Art, "*")
                        NG = s.Count
                        If s.Count = 4 Then
                            For p As Integer = 0 To DSA.maxPrüfer
                                If s(3) = Prüfer(p).Kürzel Then
                                    PrüferName = Prüfer(p).Name
                                    PrüferLiz = Prüfer(p).Lizenz
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(p).Kürzel & ".tif") = True Then
                                        Bild2 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(p).Kürzel & ".tif")
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                ' Bild2 can come from group 1, from group 3 or from the lookups above. It is drawn
                ' 38 x 8 mm at X + 135, slightly above the line.
                If DSA.flag_Prüferunterschrift_nutzen = True Then
                    If Bild2 IsNot Nothing Then
                        gDrucker.DrawImage(Bild2, X + 135, Y - 2, 38, 8)
                    End If
                End If
                ' Both the name and the licence are printed even when they are still empty
                ' strings.
                pr.Center(PrüferName, X + 155, Y + 3, pr.Font8B, e)
                gDrucker.DrawString(PrüferLiz, pr.Font8, pr.FColor, X + 91, Y + 10)
            End If

            ' The 3 mm shift applies to everything below, which is the total, the certificate
            ' marks, the run-sheet list and the stamp line.
            X = X + 3.0F

            If DSA.flag_PK_als_Laufzettel = False Then
                ' The total is the sum of the four group levels; for example 3 + 2 + 1 + 3 prints
                ' 9.
                gDrucker.DrawString(CStr(Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4), pr.Font16B, pr.FColor, X + 155, Y + 20)
                strUrk = ""
                ' Each byUrkunde value selects a pattern of XXX blocks and spaces printed over the
                ' certificate boxes. Any value outside 0 to 3 leaves strUrk empty, and nothing
                ' visible is drawn.
                Select Case Erwerber(DS).byUrkunde
                    Case 0
                        strUrk = "XXX XXX XXX"
                    Case 1
                        strUrk = "       XXX XXX"
                    Case 2
                        strUrk = "XXX          XXX"
                    Case 3
                        strUrk = "XXX XXX"
                End Select
                gDrucker.DrawString(strUrk, pr.Font16B, pr.FColor, X + 138, Y + 27)
            Else
                'Disziplinen-Auflistung
                X = X - 7.0F
                ' In run-sheet mode the group rows 1 to 3 move up by one millimetre, while Y4
                ' stays as it is.
                Y1 = Y1 - 1
                Y2 = Y2 - 1
                Y3 = Y3 - 1
                ' The list walks every discipline of the person's gender table. Entries marked
                ' "durch Verband" and those whose Bronze condition for the age class byAK is "x"
                ' are skipped.
                For N = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                    If strSportDisziplin(Erwerber(DS).byGeschlecht, N) <> "durch Verband" And strBedingungBronze(Erwerber(DS).byGeschlecht, N, Erwerber(DS).byAK) <> "x" Then

                        If byGruppe(Erwerber(DS).byGeschlecht, N) = 1 Then
                            ' Running disciplines other than 10000 m get their name and a cross at
                            ' the top row. 10000 m, cross-country and walking get only a cross on
                            ' their own fixed rows.
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Lauf") And strSportDisziplin(Erwerber(DS).byGeschlecht, N) <> "10000m Lauf" Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 67, Y1, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 68, Y1)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N) = "10000m Lauf" Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 68, Y1 + 5)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Gelände") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 63, Y1 + 9)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Walking") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 68, Y1 + 14)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Schwimmen") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 67, Y1 + 19, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 68, Y1 + 19)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Rad") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 67, Y1 + 24, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 68, Y1 + 24)
                            End If
                        End If
                        If byGruppe(Erwerber(DS).byGeschlecht, N) = 2 Then
                            ' In group 2, names containing "Schlag" or "Wurf" share the top row,
                            ' and each further kind has its own row 4 to 5 mm lower.
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Schlag") Or strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Wurf") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 71, Y2, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 72, Y2)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Medizin") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 72, Y2 + 5)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Kugel") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 71, Y2 + 10, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 72, Y2 + 10)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Stein") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 71, Y2 + 15, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 72, Y2 + 15)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Stand") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 72, Y2 + 19)
                            ' Mid is 1-based, so Mid(..., 8) drops the first seven characters, the
                            ' same as Substring(7).
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Turnen") Then gDrucker.DrawString(Mid(strSportDisziplin(Erwerber(DS).byGeschlecht, N), 8), pr.Font8B, pr.FColor, X + 67, Y2 + 24)
                        End If
                        If byGruppe(Erwerber(DS).byGeschlecht, N) = 3 Then
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Lauf") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 65, Y3, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 66, Y3)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Schwimmen") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 65, Y3 + 5, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 66, Y3 + 5)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Rad") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, N), X + 65, Y3 + 10, pr.Font8B, e)
                                gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 66, Y3 + 10)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Turnen") Then gDrucker.DrawString(Mid(strSportDisziplin(Erwerber(DS).byGeschlecht, N), 8), pr.Font8B, pr.FColor, X + 67, Y3 + 15)
                        End If
                        If byGruppe(Erwerber(DS).byGeschlecht, N) = 4 Then
                            ' Group 4 marks each matching word independently with a cross. A
                            ' single name can therefore set more than one cross when it contains
                            ' several of these words.
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Hoch") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 69, Y4)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Weit") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 69, Y4 + 4)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Zonenweitsprung") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 65, Y4 + 10)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Drehwurf") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 69, Y4 + 16)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Schleuder") Then gDrucker.DrawString("X", pr.Font10B, pr.FColor, X + 69, Y4 + 18)
                            ' Rope names are printed without their first six characters at X + 48.
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Seil") Then gDrucker.DrawString(strSportDisziplin(Erwerber(DS).byGeschlecht, N).Substring(6), pr.Font8B, pr.FColor, X + 48, Y4 + 23.5)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, N).Contains("Turnen") Then gDrucker.DrawString(Mid(strSportDisziplin(Erwerber(DS).byGeschlecht, N), 8), pr.Font8B, pr.FColor, X + 67, Y4 + 27.5)
                        End If
                    End If
                Next
            End If

            'Prüfer Verbandsstempel
            For N = 0 To DSA.maxPrüfer
                ' Only the first examiner with flag_BLSV adds the stamp line, and the loop then
                ' ends. When no examiner has the flag, nothing is drawn here.
                If Prüfer(N).flag_BLSV Then
                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                        Bild1 = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(N).Kürzel & ".tif")
                        ' The stamp's horizontal position follows the current X, which includes
                        ' the shifts made above. Its vertical position is fixed at 248 mm and is
                        ' not corrected by PY_Korrektur.
                        gDrucker.DrawImage(Bild1, X, 248, 37, 9)
                    End If
                    gDrucker.DrawString(Kundendaten.Organisation, pr.Font10, pr.FColor, X + 50, 247)
                    ' The stamp carries the customer organisation and today's short date, not a
                    ' date taken from the entry.
                    gDrucker.DrawString(Date.Today.ToShortDateString, pr.Font10, pr.FColor, X + 50, 251)
                    Exit For
                End If
            Next

            ' Only local references are cleared here; the Graphics object belongs to the print
            ' event.
            gDrucker = Nothing
            Bild1 = Nothing
            Bild2 = Nothing
            ' Every call draws exactly one page, so the print job ends after this card.
            e.HasMorePages = False
        End With
    End Sub

End Class
