' Prints one page of a disability badge test card (Prüfkarte) for the candidate at index DS, with
' all coordinates in millimetres. Unless printing onto a pre-printed original, it first draws the
' scanned 2018 or 2019 form as a background. On an original it shifts the shared PX/PY origin and
' the row bases by PX_Korrektur/PY_Korrektur instead. It then writes the personal data, the four
' level marks, each discipline group's examiner and result, the swimming proof and the office
' signature. A signature image from a swimming discipline is carried from the group loop into the
' swimming-proof block and disposed at the very end. HasMorePages is set to False, so each call
' prints a single page.
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO

Imports System.Drawing

Partial Public Class ClsDSA

    ''' <summary>
    ''' PrintPage handler. It reads the candidate's data from Erwerber(DS), Sportwerte(DS) and
    ''' Bestellungen(DS), and looks up examiners in Prüfer(0..DSA.maxPrüfer). It moves the
    ''' class-level PX/PY origin, so later users of PX/PY see the values this method leaves behind.
    ''' </summary>
    Sub PrüfkarteBehinderte_2018_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim objStift As New Pen(Color.Black, 1)         'Stiftfarbe

        Dim imgUnterschrift As Image = Nothing          'Unterschrift Prüfer, der für den Verein unterschrieben hat
        ' imgUnterschrift_allg outlives the discipline loop. It is filled from the swimming
        ' discipline of group 1 or 3, or from Prüfer_für_Unterschrift, and is disposed only at the
        ' end.
        Dim imgUnterschrift_allg As Image = Nothing     'hier wird die live unterschriebene Unterschrift aller Beteiligter eingespeichert

        Dim bi As Bitmap
        Dim rech As Rectangle

        ' PX7/PY7 are scratch x/y offsets reused by several blocks. z1 walks the four discipline
        ' groups, and StufeSport holds first the points and later the sum of the four levels.
        Dim PX7, PY7 As Single
        Dim StufeSport, z1 As Byte
        Dim k As Integer
        ' strDatum is reused for the birth-date characters, the gender letter and the first
        ' character of a result value.
        Dim strDatum As String
        ' These keep the examiner name and licence for the swimming-proof block. If no swimming
        ' examiner or override is found, they stay empty and blanks are printed.
        Dim strPrüfer_name_fürUnt As String = ""
        Dim strPrüfer_lizenz_fürUnt As String = ""
        ' Row bases of the four discipline groups, in mm from the top. On an original each is
        ' moved up by PY_Korrektur; e.g. PY_Korrektur = 2 gives Y = 99 and Y2 = 138.5.
        Dim Y As Single = 101
        Dim Y2 As Single = 140.5
        Dim Y3 As Single = 170.5
        Dim Y4 As Single = 192.5

        ' From here on every coordinate and size passed to Graphics is in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        ' PX/PY are class fields, not locals. They are the origin of the personal-data block and
        ' are reassigned several times below.
        PX = 7.5
        PY = 28.5


        ' A background scan is drawn only on blank paper; on the original form only the overlay is
        ' printed.
        If Not Start.flag_PK_auf_Original Then

            If DSA.akt_Jahr >= 2019 Then

                ' The rectangle starts at -3 mm and is slightly larger than the page, which
                ' stretches the scan so its boxes line up with the printed overlay. The 2019 scan
                ' is 5 mm wider than the 2018 one.
                Dim PK_anpassen As New Rectangle(-3, -3, 215, 296)
                rech = PK_anpassen


                ' Image.FromFile throws if the form file is missing. The bitmap is disposed right
                ' after DrawImage because it is needed only for this one draw.
                bi = Image.FromFile(ProgVariablen.PfadFormulare & "PK_Behinderung_2019.jpg")
                e.Graphics.DrawImage(bi, rech)
                bi.Dispose()

                ' im Formular platzsparend die Erläuterungen hinschreiben:
                e.Graphics.FillRectangle(Brushes.White, PX - 4, PY + 30, 66, 9)

                ' A white box of 66 x 9 mm at (3.5, 58.5) covers that part of the scan. The three
                ' explanation lines are then written over it, 3 mm apart.
                e.Graphics.DrawString("Erläuterungen:", pr.Font6B, pr.FColor, PX - 4, PY + 30)
                e.Graphics.DrawString("Auf dieser Prüfkarte werden Ergebnisse mehrerer", pr.Font6, pr.FColor, PX + 12, PY + 30)
                e.Graphics.DrawString("Personen erfasst; die ordnungsgemäße Durchführung unter den der-", pr.Font6, pr.FColor, PX - 4, PY + 33)
                e.Graphics.DrawString("zeit gültigen Bestimmungen ist von einem*r Prüfer*in zu bestätigen.", pr.Font6, pr.FColor, PX - 4, PY + 36)

                ' DirectionVertical turns the text by 90 degrees, so it runs down the narrow 4 x
                ' 18 mm box blanked at x 283.
                Dim strformat As New StringFormat()
                strformat.FormatFlags = System.Drawing.StringFormatFlags.DirectionVertical

                e.Graphics.FillRectangle(Brushes.White, New Rectangle(283, 172, 4, 18))
                e.Graphics.DrawString("Gültig ab 2020", pr.Font6, pr.FColor, 283, 173, strformat)

            Else

                ' The 2018 layout uses its own scan and a 210 mm wide rectangle offset by -2 mm.
                Dim PK_anpassen As New Rectangle(-2, -3, 210, 296)
                rech = PK_anpassen

                bi = Image.FromFile(ProgVariablen.PfadFormulare & "PK_Behinderung_2018.jpg")
                e.Graphics.DrawImage(bi, rech)
                bi.Dispose()

            End If

        Else
            ' On an original the base x is 9.5 for 2019+ and 7.5 otherwise, and both corrections
            ' are then applied. A positive PY_Korrektur moves everything up: PX_Korrektur 1 and
            ' PY_Korrektur 2 give PX 10.5, PY 26.5 and Y4 190.5.
            If DSA.akt_Jahr >= 2019 Then
                PX = 9.5
            End If
            PX += PX_Korrektur
            PY += PY_Korrektur * (-1)
            Y += PY_Korrektur * (-1)
            Y2 += PY_Korrektur * (-1)
            Y3 += PY_Korrektur * (-1)
            Y4 += PY_Korrektur * (-1)
        End If

        With e.Graphics

            DemoDruck(e, False, False)

            ' The footer is at a fixed position and is not moved by either correction.
            .DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 6, 273)

            'Erst wird der Zettel ausgefüllt...
            .DrawString(Erwerber(DS).Nachname, pr.Font12, pr.FColor, PX, PY + 1)
            ' Surname and first name share one row: first name at PX+81, surname 1 mm lower at PX.
            .DrawString(Erwerber(DS).Vorname, pr.Font12, pr.FColor, PX + 81, PY)

            ' The date string is split into single characters, one per 4 mm box, from PX+153 to
            ' PX+181. The loop needs at least eight characters or Substring throws.
            strDatum = ClassProgs.DatumohnePunkte(Erwerber(DS).dtGeburt)
            PX7 = 0
            For k = 0 To 7
                .DrawString(strDatum.Substring(k, 1), pr.Font14, pr.FColor, PX + 153 + PX7, PY - 1)
                PX7 += 4
            Next
            ' With flag_PlusVersion, or a customer name matching the fixed string, the candidate's
            ' Sparte goes into this field; otherwise the customer's organisation is printed.
            If flag_PlusVersion Or UCase(Kundendaten.Name) = "MAX MUSTERMANN" Then
                .DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, PX + 81, PY + 8)
            Else
                .DrawString(Kundendaten.Organisation, pr.Font12, pr.FColor, PX + 81, PY + 8)
            End If
            .DrawString(Erwerber(DS).Weg, pr.Font12, pr.FColor, PX, PY + 8)

            ' Ort
            .DrawString(Erwerber(DS).Ort, pr.Font12, pr.FColor, PX, PY + 16)

            ' Telefon und Mail
            If DSA.flag_PK_ohne_TelundMail_drucken Then
                ' nix ausdrucken
            Else
                ' Telephone and e-mail share one line, joined by a slash, unless the flag above
                ' suppresses both.
                .DrawString(Erwerber(DS).Telefon + "  /  " + Erwerber(DS).EMail, pr.Font12, pr.FColor, PX + 81, PY + 16)
            End If

            ' A two-digit age is split into its two digits with two spaces between them to fill
            ' two boxes: 34 → "3  4" at PX+40. A one-digit age goes to PX+46 under the second box.
            ' CInt rounds y to whole mm, e.g. 28.5+27 = 55.5 → 56.
            If Erwerber(DS).intAlter > 9 Then

                .DrawString(Erwerber(DS).intAlter.ToString.Substring(0, 1) + "  " + Erwerber(DS).intAlter.ToString.Substring(1, 1), pr.Font16, pr.FColor, PX + 40, CInt(PY + 27))

            Else

                .DrawString(Erwerber(DS).intAlter.ToString, pr.Font16, pr.FColor, PX + 46, CInt(PY + 27))

            End If

            ' Geschlecht bestimmen
            strDatum = "M"
            ' Only byGeschlecht 0 gives "W"; any other value prints "M".
            If Erwerber(DS).byGeschlecht = 0 Then strDatum = "W"

            ' The next line keeps only the last two digits of the year, in two boxes: 2019 → "1
            ' 9".
            .DrawString(strDatum, pr.Font14, pr.FColor, PX + 81, PY + 27)

            ' PKs sind für 2-Jahresraster ausgelegt
            .DrawString(DSA.akt_Jahr.ToString.Substring(2, 1) + "  " + DSA.akt_Jahr.ToString.Substring(3, 1), pr.Font14, pr.FColor, PX + 121, CInt(PY + 27))

            ' The last certificate year is printed one digit per 6 mm box starting at PX+161. A
            ' value of 0 leaves the boxes empty; a non-zero year needs four digits.
            PX7 = 0
            For k = 1 To 4
                If Erwerber(DS).intLetzteUrkundeJahr > 0 Then .DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(k - 1, 1), pr.Font14, pr.FColor, PX + PX7 + 161, CInt(PY + 27))
                PX7 += 6
            Next

            PX7 = 0
            ' The start x depends on the digit count so that the last digit sits in the same
            ' column: 100 → PX+24, 30, 36; 45 → PX+30, 36; 7 → PX+37. A percentage of 0 prints
            ' "0", and values above 100 match no case and print nothing.
            Select Case Erwerber(DS).byBehinderungProzent
                Case 100
                    For k = 1 To 3
                        If Erwerber(DS).byBehinderungProzent > 0 Then .DrawString(Erwerber(DS).byBehinderungProzent.ToString.Substring(k - 1, 1), pr.Font14, pr.FColor, PX + PX7 + 24, PY + 44)
                        PX7 += 6
                    Next

                Case Is < 10
                    .DrawString(Erwerber(DS).byBehinderungProzent.ToString, pr.Font14, pr.FColor, PX + 37, PY + 44)

                Case Is < 100
                    For k = 1 To 2
                        If Erwerber(DS).byBehinderungProzent > 0 Then .DrawString(Erwerber(DS).byBehinderungProzent.ToString.Substring(k - 1, 1), pr.Font14, pr.FColor, PX + PX7 + 30, PY + 44)
                        PX7 += 6
                    Next
            End Select

            ' Each flag crosses its own proof box, 6 mm apart.
            If Erwerber(DS).flag_beh_EndoPass Then .DrawString("X", pr.Font12, pr.FColor, PX + 25, PY + 50)
            If Erwerber(DS).flag_beh_Gutachten Then .DrawString("X", pr.Font12, pr.FColor, PX + 25, PY + 56)

            ' Behindertenklasse setzen
            .DrawString(strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font16, pr.FColor, PX + 76, PY + 35)

            ' intern Identifikationsnummer anzeigen
            If Einstellungen.InternePK_auf_PK_drucken And Erwerber(DS).PKintern <> "" Then pr.Right("interne ID-Nr.: " & Erwerber(DS).PKintern, PX + 133, PY + 55, pr.Font9, e)

            ' DOSB-Nr anzeigen
            If Erwerber(DS).intID_DOSB > 0 Then
                ' The DOSB number is printed only when it is positive.
                .DrawString(Erwerber(DS).intID_DOSB, pr.Font12, pr.FColor, PX + 55, PY + 55)
            End If

            ' DSA-Punkte anzeigen
            StufeSport = Erwerber(DS).byDSAsJug
            ' The youth points are replaced by the adult points from age 18 on. They are then laid
            ' out like the age: 12 → "1  2" at PX+174, a single digit at PX+180.
            If Erwerber(DS).intAlter > 17 Then StufeSport = Erwerber(DS).byDSAsErw

            If StufeSport > 9 Then
                .DrawString(StufeSport.ToString.Substring(0, 1) + "  " + StufeSport.ToString.Substring(1, 1), pr.Font14, pr.FColor, PX + 174, PY + 55)
            Else
                .DrawString(StufeSport, pr.Font14, pr.FColor, PX + 180, PY + 55)
            End If

            ' jetzt Abzeichen bestellt
            If Bestellungen(DS).AbzBronzeErw Or Bestellungen(DS).AbzSilberErw Or Bestellungen(DS).AbzGoldErw Then
                ' One X stands for any adult badge ordered, whether bronze, silver or gold.
                .DrawString("X", pr.Font9, pr.FColor, PX + 133, PY + 36)
            End If
            ' FuncAbzeichenBestellung is evaluated twice. Its text is printed from the third
            ' character on, right-aligned at PX+184, so a non-empty result needs at least two
            ' characters.
            If FuncAbzeichenBestellung(DS) <> "" Then
                .DrawString("X", pr.Font9, pr.FColor, PX + 163, PY + 36)
                pr.Right(FuncAbzeichenBestellung(DS).Substring(2), PX + 184, PY + 39, pr.Font9, e)
            End If

            ' PX moves to the level columns, and each level k gets its X at PX+1+5·(k-1). On blank
            ' paper in 2019+, PX = 7.5+112 = 119.5, so level 2 lands at 125.5.
            PX7 = 1             ' Abstand zu den einzelnen Stufen
            If DSA.akt_Jahr >= 2019 Then
                PX += 112
            Else
                PX += 114
            End If

            ' Each group's X is drawn in the column matching its stored level 1..3. A level of 0
            ' or above 3 leaves the group unmarked. Each group has its own vertical offset from
            ' its row base.
            For k = 1 To 3

                ' Stufe 1
                If Sportwerte(DS).byStufe1 = k Then
                    .DrawString("X", pr.Font12B, pr.FColor, PX + PX7, Y + 17)
                End If

                ' Stufe 2
                If Sportwerte(DS).byStufe2 = k Then
                    .DrawString("X", pr.Font12B, pr.FColor, PX + PX7, Y2 + 11)
                End If

                ' Stufe 3
                If Sportwerte(DS).byStufe3 = k Then
                    .DrawString("X", pr.Font12B, pr.FColor, PX + PX7, Y3 + 3)
                End If

                ' Stufe 4
                If Sportwerte(DS).byStufe4 = k Then
                    .DrawString("X", pr.Font12B, pr.FColor, PX + PX7, Y4 + 7)
                End If

                PX7 += 5
            Next
            ' PX now becomes the right edge for the right-aligned result values. It takes only
            ' PX_Korrektur, not the 2018/2019 shift used above.
            PX = 120
            If Start.flag_PK_auf_Original Then PX += PX_Korrektur

            ' die einzelnen erzielten Sportdisziplinen schreiben

            For z1 = 1 To 4

                ' Each case finds the examiner whose Kürzel matches and leaves the For with k on
                ' that index. With no match, k ends at maxPrüfer+1, which the later k <=
                ' DSA.maxPrüfer tests read as "no examiner".
                Select Case z1

                    Case 1
                        ' An empty discipline skips the whole group, including the examiner
                        ' lookup.
                        If Sportwerte(DS).Disziplin1 = "" Then Exit Select

                        'Prüfer Namen und Lizenz-Nr. herausfiltern
                        For k = 0 To DSA.maxPrüfer
                            ' The signature file is named after the examiner's Kürzel. It is drawn
                            ' only if that file exists and the signature flag is set, and is
                            ' disposed straight after drawing.
                            If Sportwerte(DS).Prüfer1 = Prüfer(k).Kürzel Then

                                ' Unterschrift einlesen
                                If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                    imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif")
                                    .DrawImage(imgUnterschrift, PX + 20, Y + 7, 40, 10)
                                    imgUnterschrift.Dispose()

                                End If

                                ' The date column prints Abnahmedatum1 with the current year
                                ' appended directly after it.
                                pr.Center(Prüfer(k).Name, PX + 38, Y + 18, pr.Font9, e)
                                .DrawString(Prüfer(k).Lizenz, pr.Font9, pr.FColor, PX + 19, Y + 25)  'Lizenz-Nr.
                                .DrawString(Sportwerte(DS).AbnahmeOrt1, pr.Font9, pr.FColor, PX + 19, Y + 29)    'Abnahme-Ort
                                .DrawString(Sportwerte(DS).Abnahmedatum1 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19, Y + 32)
                                Exit For
                            End If
                        Next

                        ' Running events show their first five characters, e.g. "1500m Lauf" →
                        ' "1500m". The result row depends on the event: Y for the short runs, Y+3
                        ' for 10000 m and Y+8 for the long-distance events.
                        Select Case Sportwerte(DS).Disziplin1
                            Case "800m Lauf", "1500m Lauf", "3000m Lauf"
                                .DrawString(Sportwerte(DS).Disziplin1.Substring(0, 5), pr.Font8, pr.FColor, PX - 60, Y)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, Y, pr.Font9, e)
                            Case "10000m Lauf"
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, Y + 3, pr.Font9, e)
                            Case "Dauer-/Geländelauf", "Dauer-Walking"
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, Y + 8, pr.Font9, e)
                        End Select

                        ' Substring(10) drops the first ten characters, e.g. "Schwimmen 200m" →
                        ' "200m", so the name needs more than ten characters.
                        If Sportwerte(DS).Disziplin1.Contains("Schwimmen") Then
                            ' Nachname und Lizenz-Nr. des Prüfers und Wert eintragen für Schwimmer
                            .DrawString(Sportwerte(DS).Disziplin1.Substring(10), pr.Font9, pr.FColor, PX - 58, Y + 18)
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, Y + 18, pr.Font9, e)

                            ' imgUnterschrift is non-Nothing here only if it was loaded above, so
                            ' the reload finds the same file. Otherwise imgUnterschrift_allg ends
                            ' up Nothing.
                            If k <= DSA.maxPrüfer Then
                                strPrüfer_name_fürUnt = Prüfer(k).Name
                                strPrüfer_lizenz_fürUnt = Prüfer(k).Lizenz
                                imgUnterschrift_allg = imgUnterschrift
                                ' das Bild oben ist bereits freigegeben, daher neu einlesen
                                If imgUnterschrift IsNot Nothing Then imgUnterschrift_allg = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif")
                            End If

                        ElseIf Sportwerte(DS).Disziplin1.Contains("fahren") Then

                            ' Any discipline name containing "fahren" puts its result 22 mm below
                            ' the row base.
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, Y + 22, pr.Font9, e)

                        ElseIf Sportwerte(DS).Disziplin1.Contains("Kegeln") Then
                            ' ein x für die Disziplin eintragen
                            pr.Right(Sportwerte(DS).Wert1, PX, Y + 25, pr.Font9, e)
                            ' The small x uses an absolute x per bowling variant (38, 49, 60 or 78
                            ' mm), not an offset from PX, so PX_Korrektur does not move it.
                            Select Case Sportwerte(DS).Disziplin1
                                Case "Kegeln-Asphalt"
                                    PX7 = 38
                                Case "Kegeln-Bohle"
                                    PX7 = 49
                                Case "Kegeln-Schere"
                                    PX7 = 60
                                Case "Kegeln-Bowling"
                                    PX7 = 78
                            End Select
                            .DrawString("x", pr.Font10B, pr.FColor, PX7, Y + 25)
                        ElseIf Sportwerte(DS).Disziplin1.Contains("km Walking") Then
                            ' The km-walking result sits between the swimming and cycling rows.
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, Y + 14.2, pr.Font9, e)
                        End If

                        ' For a value containing "Ausgl.", the discipline name is printed in small
                        ' type instead of a converted value.
                        If Sportwerte(DS).Wert1.Contains("Ausgl.") Then
                            pr.Right(Sportwerte(DS).Disziplin1, PX, Y + 28, pr.Font7, e)
                        Else
                            ' An empty Wert1 is padded to one blank first. A value that starts with a
                            ' letter is printed as text with its discipline, e.g.
                            ' value/discipline.
                            strDatum = Sportwerte(DS).Wert1.PadRight(1).Substring(0, 1)
                            If UCase(strDatum) >= "A" And UCase(strDatum) <= "Z" Then
                                pr.Right(Sportwerte(DS).Wert1 & "/" & Sportwerte(DS).Disziplin1, PX + 2, Y + 33, pr.Font7, e)
                            End If
                        End If


                    Case 2
                        ' The group-1 image was already disposed. This reset lets the Nothing
                        ' checks below see only a group-2 image.
                        imgUnterschrift = Nothing
                        'nun die 2. Disziplin eintragen
                        If Sportwerte(DS).Disziplin2 <> "" Then
                            'Prüfer Namen und Lizenz-Nr. herausfiltern
                            For k = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer2 = Prüfer(k).Kürzel Then

                                    ' Unterschrift einlesen
                                    If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif")
                                        .DrawImage(imgUnterschrift, PX + 20, Y2 + 2, 35, 10)
                                        imgUnterschrift.Dispose()
                                    End If

                                    pr.Center(Prüfer(k).Name, PX + 38, Y2 + 11, pr.Font9, e)
                                    .DrawString(Prüfer(k).Lizenz, pr.Font9, pr.FColor, PX + 19, Y2 + 19)  'Lizenz-Nr.
                                    .DrawString(Sportwerte(DS).AbnahmeOrt2, pr.Font9, pr.FColor, PX + 19, Y2 + 22)    'Abnahme-Ort
                                    .DrawString(Sportwerte(DS).Abnahmedatum2 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19, Y2 + 26)
                                    Exit For
                                End If
                            Next

                            ' The Medizinball name drops 16 characters ("Medizinballwurf 2kg" →
                            ' "2kg"); the other throws are printed in full.
                            Select Case Sportwerte(DS).Disziplin2
                                Case "Schlagball 80gr", "Wurfball 200gr"
                                    .DrawString(Sportwerte(DS).Disziplin2, pr.Font9, pr.FColor, PX - 71, Y2 - 3)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, Y2 - 3, pr.Font9, e)
                                Case "Medizinballwurf 1kg", "Medizinballwurf 2kg"
                                    .DrawString(Sportwerte(DS).Disziplin2.Substring(16), pr.Font9, pr.FColor, PX - 80, Y2 + 1)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, Y2 + 1, pr.Font9, e)
                                Case "Standweitsprung"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, Y2 + 12, pr.Font9, e)
                            End Select

                            ' The shot-put row is 4.5 mm below Y2, or 8 mm for names containing
                            ' "LR". Substring(11) removes the first eleven characters, e.g.
                            ' "Kugelstoßen 3kg" → " 3kg".
                            If Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                                PY7 = 4.5       ' Kugelstoßen
                                If Sportwerte(DS).Disziplin2.Contains("LR") Then PY7 = 8        ' Kugelstoßen LR
                                .DrawString(Sportwerte(DS).Disziplin2.Substring(11), pr.Font9, pr.FColor, PX - 45, Y2 + PY7)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, Y2 + PY7, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Fußball") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, Y2 + 15, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Keule") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, Y2 + 19, pr.Font9, e)
                            ElseIf Sportwerte(DS).Wert2.Contains("Ausgl.") Then
                                pr.Right(Sportwerte(DS).Disziplin2, PX, Y2 + 23, pr.Font8, e)

                            Else
                                ' Group 2 has the same first-letter check as group 1; a value
                                ' starting with a letter is printed with its discipline at Y2+27.
                                strDatum = Sportwerte(DS).Wert2.PadRight(1).Substring(0, 1)
                                If UCase(strDatum) >= "A" And UCase(strDatum) <= "Z" Then
                                    pr.Right(Sportwerte(DS).Wert2 & "/" & Sportwerte(DS).Disziplin2, PX + 1, Y2 + 27, pr.Font7, e)
                                End If
                            End If
                        End If

                    Case 3
                        ' In group 3 the image is not disposed after drawing, because "Schwimmen
                        ' 25m" hands it on to imgUnterschrift_allg.
                        imgUnterschrift = Nothing

                        'nun die 3. Disziplin eintragen
                        If Sportwerte(DS).Disziplin3 <> "" Then
                            'Prüfer Namen und Lizenz-Nr. herausfiltern
                            For k = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer3 = Prüfer(k).Kürzel Then

                                    ' Unterschrift einlesen
                                    If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif")
                                        .DrawImage(imgUnterschrift, PX + 24, Y3, 35, 8)
                                    End If

                                    pr.Center(Prüfer(k).Name, PX + 46, Y3 + 6, pr.Font8, e)
                                    .DrawString(Prüfer(k).Lizenz, pr.Font9, pr.FColor, PX + 20, Y3 + 11)  'Lizenz-Nr.
                                    .DrawString(Sportwerte(DS).AbnahmeOrt3, pr.Font9, pr.FColor, PX + 20, Y3 + 14)    'Abnahme-Ort
                                    .DrawString(Sportwerte(DS).Abnahmedatum3 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 20, Y3 + 18)
                                    Exit For
                                End If
                            Next

                            Select Case Sportwerte(DS).Disziplin3
                                Case "Schwimmen 25m"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, Y3 + 3, pr.Font9, e)
                                    ' A found examiner replaces any swimming signature kept from
                                    ' group 1: the old image is disposed and this group's image is
                                    ' taken over. Without a loaded image, imgUnterschrift_allg
                                    ' becomes Nothing.
                                    If k <= DSA.maxPrüfer Then
                                        strPrüfer_name_fürUnt = Prüfer(k).Name
                                        strPrüfer_lizenz_fürUnt = Prüfer(k).Lizenz
                                        If imgUnterschrift_allg IsNot Nothing Then imgUnterschrift_allg.Dispose()
                                        imgUnterschrift_allg = imgUnterschrift
                                    End If
                            End Select

                            ' "Rollstuhlfahren" also contains "fahren", so it must be tested
                            ' before the general fahren/Handbike branch. Substring(7) and
                            ' Substring(16) strip the leading word and its space.
                            If Sportwerte(DS).Disziplin3.Contains("Laufen") Then
                                pr.Right(Sportwerte(DS).Disziplin3.Substring(7), PX - 40, Y3, pr.Font9, e)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, Y3, pr.Font9, e)

                            ElseIf Sportwerte(DS).Disziplin3.Contains("Rollstuhlfahren") Then
                                pr.Right(Sportwerte(DS).Disziplin3.Substring(16), PX - 40, Y3, pr.Font9, e)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, Y3, pr.Font9, e)

                            ElseIf Sportwerte(DS).Disziplin3.Contains("fahren") Or Sportwerte(DS).Disziplin3.Contains("Handbike") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, Y3 + 7, pr.Font9, e)

                            ElseIf Sportwerte(DS).Disziplin3.Contains("Gehen") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, Y3 + 11, pr.Font9, e)
                                ' Substring(6) strips the leading "Gehen ", and the rest goes to
                                ' the far left at PX-89.
                                .DrawString(Sportwerte(DS).Disziplin3.Substring(6), pr.Font8, pr.FColor, PX - 89, Y3 + 11)
                            ElseIf Sportwerte(DS).Wert3.Contains("Ausgl.") Then
                                pr.Right(Sportwerte(DS).Disziplin3, PX, Y3 + 15, pr.Font8, e)

                            Else
                                ' Group 3 has the same first-letter check; a value starting with a
                                ' letter is printed with its discipline at Y3+18.
                                strDatum = Sportwerte(DS).Wert3.PadRight(1).Substring(0, 1)
                                If UCase(strDatum) >= "A" And UCase(strDatum) <= "Z" Then
                                    pr.Right(Sportwerte(DS).Wert3 & "/" & Sportwerte(DS).Disziplin3, PX + 2, Y3 + 18, pr.Font7, e)
                                End If
                            End If

                        End If

                    Case 4
                        ' This releases the group-3 image unless it was handed to
                        ' imgUnterschrift_allg. The reference check keeps the swimming signature
                        ' alive for the block below.
                        If imgUnterschrift IsNot Nothing AndAlso imgUnterschrift IsNot imgUnterschrift_allg Then imgUnterschrift.Dispose()
                        imgUnterschrift = Nothing

                        'nun die 4. Disziplin eintragen
                        If Sportwerte(DS).Disziplin4 <> "" Then
                            'Prüfer Namen und Lizenz-Nr. herausfiltern
                            For k = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer4 = Prüfer(k).Kürzel Then
                                    ' Unterschrift einlesen
                                    If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif")
                                        .DrawImage(imgUnterschrift, PX + 22, Y4 + 1, 35, 8)
                                        imgUnterschrift.Dispose()
                                    End If

                                    pr.Center(Prüfer(k).Name, PX + 44, Y4 + 8, pr.Font8, e)
                                    .DrawString(Prüfer(k).Lizenz, pr.Font9, pr.FColor, PX + 20, Y4 + 14)  'Lizenz-Nr.
                                    .DrawString(Sportwerte(DS).AbnahmeOrt4, pr.Font9, pr.FColor, PX + 20, Y4 + 18)    'Abnahme-Ort
                                    .DrawString(Sportwerte(DS).Abnahmedatum4 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 20, Y4 + 22)
                                    Exit For
                                End If
                            Next
                        End If

                        ' These branches sit outside the empty-discipline test. An empty
                        ' Disziplin4 therefore falls through to the Else and its Try.
                        If Sportwerte(DS).Disziplin4.Contains("Hochsprung") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, Y4, pr.Font9, e)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, Y4 + 3, pr.Font9, e)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("Zielwurf") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, Y4 + 7, pr.Font9, e)
                            ' Substring(9) removes the first nine characters, e.g. "Zielwurf "
                            ' from the name.
                            .DrawString(Sportwerte(DS).Disziplin4.Substring(9), pr.Font9, pr.FColor, PX - 80, Y4 + 7)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("gehen") Or Sportwerte(DS).Disziplin4.Contains("Rollstuhl") Then
                            ' Walking and wheelchair values are printed raw, without
                            ' FuncWertenach_Prüfkarte_wandeln.
                            pr.Right(Sportwerte(DS).Wert4, PX, Y4 + 11, pr.Font9, e)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuderball") Or Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, Y4 + 15, pr.Font9, e)
                        ElseIf Sportwerte(DS).Wert4.Contains("Ausgl.") Then
                            pr.Right(Sportwerte(DS).Disziplin4, PX, Y4 + 19, pr.Font8, e)

                        Else
                            ' An empty Wert4 makes Substring throw here; the empty Catch lets the
                            ' card still print.
                            Try
                                strDatum = Sportwerte(DS).Wert4.Substring(0, 1)
                                If UCase(strDatum) >= "A" And UCase(strDatum) <= "Z" Then
                                    pr.Right(Sportwerte(DS).Wert4 & "/" & Sportwerte(DS).Disziplin4, PX + 1, Y4 + 22.5, pr.Font7, e)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                End Select
            Next

            ' The swimming and certificate block starts at (10, 226), moved by the same
            ' corrections as the top of the card.
            If flag_PK_auf_Original Then
                PX = 10 + PX_Korrektur
                PY = 226 + PY_Korrektur * (-1)
            Else
                PX = 10
                PY = 226
            End If

            'Schwimmnachweis und Schwimmabzeichen, ist mit „X“ zu versehen und das gem. Schwimmnachweis oder SSA/SSAb/RSA/DSchSp/DSchSp/RDSchAb/SRSA – Abnahmedatum einzutragen.
            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                ' The first X marks the swimming proof. A second X goes 4.5 mm lower for ages up
                ' to 17, or 9.5 mm lower for 18 and above.
                .DrawString("X", pr.Font10B, pr.FColor, PX, PY)
                .DrawString("bis " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, PX + 55, PY)

                ' jetzt die richtige Stufe zuordnen (Ja nach Altersstufe)
                If Erwerber(DS).intAlter > 17 Then

                    .DrawString("X", pr.Font10B, pr.FColor, PX, PY + 9.5)
                Else
                    .DrawString("X", pr.Font10B, pr.FColor, PX, PY + 4.5)

                End If

                ' The proof date sits at PX+90, and today's date in the short format at PX+148 as
                ' the signing date.
                .DrawString(Erwerber(DS).dtSchwimmnachweis_am, pr.Font12B, pr.FColor, PX + 90, PY)  'Datum Schwimmnachweis
                .DrawString(Date.Today.ToString("d"), pr.Font10B, pr.FColor, PX + 148, PY + 9)

                ' dann sollte der Stempel gedruckt werden wenn bekannt ist, für wenn unterschrieben wurde
                If Erwerber(DS).Prüfer_für_Unterschrift <> "" Then
                    ' A set Prüfer_für_Unterschrift overrides the name, licence and image taken
                    ' from the swimming discipline. Here the file is loaded without checking the
                    ' signature flag; drawing is gated below.
                    For i As Integer = 0 To DSA.maxPrüfer
                        If Erwerber(DS).Prüfer_für_Unterschrift = Prüfer(i).Kürzel Then
                            strPrüfer_name_fürUnt = Prüfer(i).Name
                            strPrüfer_lizenz_fürUnt = Prüfer(i).Lizenz

                            If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") Then
                                If imgUnterschrift_allg IsNot Nothing Then imgUnterschrift_allg.Dispose()
                                imgUnterschrift_allg = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' dann kann das Bild und der Prüfer eingetragen werden

                If DSA.flag_Prüferunterschrift_nutzen = True And imgUnterschrift_allg IsNot Nothing Then
                    ' The signature is drawn only with the flag set. Name and licence are printed
                    ' either way, even when they are empty.
                    .DrawImage(imgUnterschrift_allg, PX + 135, PY - 2, 38, 8)   'Unterschrift Prüfer
                End If

                pr.Center(strPrüfer_name_fürUnt, PX + 155, PY + 4, pr.Font8B, e)
                .DrawString(strPrüfer_lizenz_fürUnt, pr.Font8B, pr.FColor, PX + 91, PY + 10)

            End If

            ' PX becomes 15 before the offsets. The sum of the four levels, e.g. 2+3+1+3 = 9, is
            ' printed at PX+155 unless the card is a Laufzettel.
            PX += 5
            If Not DSA.flag_PK_als_Laufzettel Then
                StufeSport = Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4
                .DrawString(StufeSport, pr.Font16B, pr.FColor, PX + 155, PY + 20)

                'Urkunde setzen
                If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                    ' Certificate 1, 2 or 3 gets its X at offset 0, 15 or 31, i.e. x 155, 170 or
                    ' 186 with PX = 15. Other values print nothing.
                    PX7 = 0
                    Select Case Erwerber(DS).byUrkunde
                        Case 2
                            PX7 = 15
                        Case 3
                            PX7 = 31
                    End Select
                    .DrawString("X", pr.Font16B, pr.FColor, PX + 140 + PX7, PY + 26)
                End If

            End If

            ' ein BLSV-Mitarbeiter unterschreibt, bzw. drückt den Stempel drauf auf allen Prüfkarten unten rechts ohne Namen
            For k = 0 To DSA.maxPrüfer
                ' Only the first examiner with flag_BLSV is used. The signature, organisation and
                ' today's date go at fixed y 248/252, which PY_Korrektur does not move.
                If Prüfer(k).flag_BLSV = True Then


                    ' Unterschrift einlesen
                    If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                        imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(k).Kürzel & ".tif")
                        .DrawImage(imgUnterschrift, PX, 248, 37, 9)
                        imgUnterschrift.Dispose()

                    End If
                    .DrawString(Kundendaten.Organisation, pr.Font10, pr.FColor, PX + 50, 248)
                    .DrawString(Date.Today.ToShortDateString, pr.Font10, pr.FColor, PX + 50, 252)


                    Exit For        ' fertig egal, wer da unterschrieben hat
                End If
            Next

            ' Every image drawn through imgUnterschrift has been disposed by now, so only the
            ' reference is dropped. The carried swimming signature still needs its own Dispose.
            imgUnterschrift = Nothing
            If imgUnterschrift_allg IsNot Nothing Then imgUnterschrift_allg.Dispose()
            imgUnterschrift_allg = Nothing

            ' The card never continues onto a second page.
            e.HasMorePages = False
        End With

    End Sub

End Class
