' Draws one candidate's test card as a single printed page from a PrintPage event, reading the
' shared records at index DS (Erwerber, Sportwerte, Bestellungen) and the examiner table Prüfer.
' On plain paper it first draws a scanned form image chosen by the current year. On a pre-printed
' form it skips the image and shifts the positions by PX_Korrektur and PY_Korrektur. It then fills
' in the personal data, the four discipline groups with results, examiners, places, dates and
' signatures, the swimming-proof block, and the totals; when DSA.flag_PK_als_Laufzettel is set, it
' instead marks the disciplines the candidate may choose. Signature images are tracked in two
' variables, so the one needed for the swimming block survives until the end, where both are
' disposed; flag_PK_gedruckt tells the caller whether a card was drawn.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Net.Mail

Partial Public Class ClsDSA


    Public Sub Prüfkarte_2017_drucken(sender As Object, e As PrintPageEventArgs)
        ' The flag is raised first and lowered only on the early exit below, so after the call it
        ' shows whether anything was drawn for this record.
        flag_PK_gedruckt = True

        ' When byBehindert is 1, no card is produced at all: nothing is drawn and the flag reports
        ' that the card was not printed.
        If Erwerber(DS).byBehindert = 1 Then
            flag_PK_gedruckt = False
            Exit Sub
        End If
        Dim flag_Prüfer_für_Unterschrift As Boolean
        Dim pen As New Drawing.Pen(Color.Black, 0.5)
        Dim tX As String
        Dim strPrüferName As String = ""
        Dim x2 As Single, aPX As Single, aPY As Single
        Dim z As Integer, bNr As Byte, Gruppe As Byte

        Dim strPrüferLizenz As String = ""

        ' myImage holds the signature kept for the swimming-proof block. myImageTemp holds the
        ' signature of the group currently being printed. They can point to the same Image, so
        ' every dispose below first checks that myImageTemp is not the kept one.
        Dim myImage As Image = Nothing
        Dim myImageTemp As Image = Nothing

        ' Base Y positions in millimetres of the four discipline group blocks, top to bottom. Each
        ' group's result, examiner and date rows are placed as offsets from its base.
        Dim Wkm1 As Single = 90.0F
        Dim Wkm2 As Single = 122.0F
        Dim Wkm3 As Single = 154.0F
        Dim Wkm4 As Single = 182.0F


        ' Start position of the personal-data block. These are the plain-paper values; on the
        ' pre-printed form they are replaced below by year-dependent values plus the corrections.
        aPX = 7.5
        aPY = 29.0#

        'Datum und Alter
        With e.Graphics
            ' From here on, every coordinate and size passed to the Graphics object is in
            ' millimetres, including the pen width and the image rectangles.
            .PageUnit = GraphicsUnit.Millimeter

            Dim Rechteck As Rectangle
            ' On plain paper, the scanned form image is drawn first so that all later text lands
            ' on top of it. The correction offsets are not applied in this branch.
            If Not flag_PK_auf_Original Then
                If DSA.akt_Jahr >= 2019 Then
                    'Vorlage DTB lt. DLV
                    Rechteck = New Rectangle(-4, -4, 210, 296)
                    Dim bmpZeugnis As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Prüfkarte2023.jpg")
                    .DrawImage(bmpZeugnis, Rechteck)
                    ' Image.FromFile keeps the file open until the image is disposed, so the
                    ' template is released right after drawing it.
                    bmpZeugnis.Dispose()
                    Dim printFormat As New StringFormat
                    printFormat.FormatFlags = StringFormatFlags.DirectionVertical
                    ' A white patch blanks an area of the newer template, and a vertical caption
                    ' is then written into the same 8 by 23 mm spot.
                    e.Graphics.FillRectangle(Brushes.White, New Rectangle(197, 245, 8, 23))

                    e.Graphics.DrawString("Gültig ab 2020", pr.Font6, pr.FColor, 197.0F, 245.0F, printFormat)
                Else
                    Rechteck = New Rectangle(-3, -3, 212, 298)
                    Dim bmpZeugnis As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Prüfkarte2017.jpg")
                    .DrawImage(bmpZeugnis, Rechteck)
                    bmpZeugnis.Dispose()
                End If

                ' The footer with the program version is printed only on plain paper, never on the
                ' pre-printed form.
                .DrawString("gedruckt mit DSA-Lindholm Programm Version " & strVersion, pr.Font7, pr.FColor, 5.0F, 285.0F)
            Else
                ' Pre-printed form: the X start depends on the year. 2017 uses 7.5 mm and later
                ' years 8.5 mm, and from 2019 both X and Y are overridden (6.5 and 28 mm).
                If DSA.akt_Jahr = 2017 Then
                    aPX = 7.5
                Else
                    aPX = 8.5
                End If
                If DSA.akt_Jahr >= 2019 Then
                    aPY = 28.0  'Jahr in Quadraten
                    aPX = 6.5
                End If

                ' PX_Korrektur moves the whole form to the right. PY_Korrektur is subtracted, so a
                ' positive value moves everything up. For example, a correction of 2 with the 2019
                ' start gives aPY = 28 − 2 = 26 and Wkm1 = 90 − 2 = 88.
                aPX = aPX + PX_Korrektur
                aPY = aPY + (PY_Korrektur * -1)
                Wkm1 = Wkm1 + (PY_Korrektur * -1)
                Wkm2 = Wkm2 + (PY_Korrektur * -1)
                Wkm3 = Wkm3 + (PY_Korrektur * -1)
                Wkm4 = Wkm4 + (PY_Korrektur * -1)
            End If

            ' Called after the background image and before any data, so whatever it draws lies
            ' over the template but under the candidate's entries.
            DemoDruck(e, False, False)


            ' The surname starts at the block's left edge. The first name, prefixed by a non-empty
            ' title, goes into the second column 82 mm to the right.
            .DrawString(Erwerber(DS).Nachname, pr.Font12, pr.FColor, aPX, aPY)

            If Erwerber(DS).Titel <> "" Then
                tX = Erwerber(DS).Titel & " " & Erwerber(DS).Vorname
            Else
                tX = Erwerber(DS).Vorname
            End If
            .DrawString(tX, pr.Font12, pr.FColor, aPX + 82, aPY)

            ' The birth date is drawn one character per printed box, 4 mm apart. It starts at aPX
            ' + 154 and ends at aPX + 182 for the eighth character. The loop reads exactly eight
            ' characters, so the converted date must be at least eight characters long.
            tX = ClassProgs.DatumohnePunkte(Erwerber(DS).dtGeburt)
            x2 = 1
            For z = 0 To 7
                .DrawString(tX.Substring(z, 1), pr.Font14, pr.FColor, aPX + 153 + x2, aPY - 1)
                x2 = x2 + 4.0
            Next


            .DrawString(Erwerber(DS).Weg, pr.Font12, pr.FColor, aPX, aPY + 8)
            ' The sports division is printed for the Plus version or for two specific customer
            ' name/organisation values, compared in upper case. Otherwise a BLSV Obmann also gets
            ' the division, and everyone else gets the organisation name plus a right-aligned club
            ' number.
            If flag_PlusVersion Or UCase(Kundendaten.Name) = "KLAUS MUSTERTAL" Or UCase(Kundendaten.Organisation) = "BLSV SPORTKREIS FÜRTH" Then
                .DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, aPX + 82, aPY + 8)
            Else
                If DSA.flag_BLSV_Obmann Then
                    .DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, aPX + 82, aPY + 8)
                Else
                    .DrawString(Kundendaten.Organisation, pr.Font12, pr.FColor, aPX + 82, aPY + 8)
                    pr.Right("Nr.: " & Kundendaten.Vereinsnummer, aPX + 188, aPY + 8, pr.Font10, e)
                End If
            End If
            .DrawString(Erwerber(DS).Ort, pr.Font12, pr.FColor, aPX, aPY + 16)
            ' Phone and e-mail share one line, separated by a slash. The whole line is left out
            ' when that print option is switched off.
            If Not DSA.flag_PK_ohne_TelundMail_drucken Then .DrawString(Erwerber(DS).Telefon & "  /  " & Erwerber(DS).EMail, pr.Font12, pr.FColor, aPX + 82, aPY + 16)


            ' Two-digit ages are split so that each digit lands in its own box. For example, 34
            ' becomes "3  4". Single-digit ages are drawn as the number itself at the same spot.
            If Erwerber(DS).intAlter > 9 Then
                .DrawString(Erwerber(DS).intAlter.ToString.Substring(0, 1) & "  " & Erwerber(DS).intAlter.ToString.Substring(1, 1), pr.Font16, pr.FColor, aPX + 41.0, aPY + 27)
            Else
                .DrawString(Erwerber(DS).intAlter, pr.Font16, pr.FColor, aPX + 41.0, aPY + 27)
            End If

            tX = "M"
            ' Only the value 0 gives "W"; any other value of byGeschlecht prints "M".
            If Erwerber(DS).byGeschlecht = 0 Then tX = "W"
            .DrawString(tX, pr.Font14, pr.FColor, aPX + 102.5, aPY + 27)


            ' Only the last two digits of the current year are printed, spaced into two boxes. For
            ' example, 2024 gives "2   4".
            .DrawString(DSA.akt_Jahr.ToString.Substring(2, 1) & "   " & DSA.akt_Jahr.ToString.Substring(3, 1), pr.Font14, pr.FColor, aPX + 31, aPY + 35)
            x2 = 0
            ' The last certificate year is drawn digit by digit, 6 mm apart, from aPX + 109. Zero
            ' or negative means none, and nothing is drawn; a positive value needs at least four
            ' digits, because four characters are read.
            If Erwerber(DS).intLetzteUrkundeJahr > 0 Then
                For z = 1 To 4
                    .DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(z - 1, 1), pr.Font14, pr.FColor, aPX + x2 + 109, aPY + 35)
                    x2 = x2 + 6.0
                Next
            End If

            ' LSBNr 7 to 9 show the last certificate number in the ID row. Every other value shows
            ' the optional internal ID, right-aligned, and the DOSB ID when it is above 0.
            Select Case LSBNr
                Case 7, 8, 9  'nur für Berlin und Hamburg

                    If Erwerber(DS).letzteUrkNr <> "" Then .DrawString(Erwerber(DS).letzteUrkNr, pr.Font12, pr.FColor, aPX, aPY + 43)

                Case Else
                    If (Einstellungen.InternePK_auf_PK_drucken = True) And (Erwerber(DS).PKintern <> "") Then
                        pr.Right("interne ID-Nr.: " & Erwerber(DS).PKintern, aPX + 131, aPY + 43, pr.Font9, e)
                    End If
                    If Erwerber(DS).intID_DOSB > 0 Then .DrawString(Erwerber(DS).intID_DOSB, pr.Font12, pr.FColor, aPX, aPY + 43)
            End Select

            ' The youth badge count is the default; from age 18 on the adult count is used
            ' instead. Two-digit counts are split into two boxes, and single digits are shifted
            ' right into the second box (181 instead of 175.5).
            bNr = Erwerber(DS).byDSAsJug 'Jugend
            If Erwerber(DS).intAlter > 17 Then bNr = Erwerber(DS).byDSAsErw 'Erwachsene

            If bNr > 9 Then
                .DrawString(bNr.ToString.Substring(0, 1) & "  " & bNr.ToString.Substring(1, 1), pr.Font14, pr.FColor, aPX + 175.5, aPY + 42.5)
            Else
                .DrawString(bNr, pr.Font14, pr.FColor, aPX + 181, aPY + 42.5)
            End If

            ' Badge-order crosses and results are left out when the card is printed as a
            ' Laufzettel.
            If Not DSA.flag_PK_als_Laufzettel Then
                If Bestellungen(DS).AbzBronzeErw Or Bestellungen(DS).AbzSilberErw Or Bestellungen(DS).AbzGoldErw Then .DrawString("X", pr.Font8B, pr.FColor, aPX + 174, aPY + 30.0)

                ' An empty result from FuncAbzeichenBestellung means nothing was ordered.
                ' Otherwise a fixed white strip at page position 144/67 mm is blanked, without the
                ' corrections, and the order text is printed right-aligned from its third
                ' character on, so a non-empty result needs at least two characters.
                Select Case FuncAbzeichenBestellung(DS)
                    Case ""
                    Case Else
                        .FillRectangle(Brushes.White, New Rectangle(144, 67, 50, 3))

                        .DrawString("X", pr.Font8B, pr.FColor, aPX + 174, aPY + 34.5) 'Abzeichen-Bestellung
                        pr.Right(FuncAbzeichenBestellung(DS).Substring(2), aPX + 187.0, aPY + 39, pr.Font8, e)
                End Select
            End If


            If Not DSA.flag_PK_als_Laufzettel Then
                x2 = 0.0
                ' Marks the achieved level of each group. Level 1, 2 or 3 puts an X at aPX + 114,
                ' +119 or +124. A level outside 1 to 3 leaves no X. Each group uses its own row
                ' offset from its Wkm base.
                For z = 1 To 3
                    If Sportwerte(DS).byStufe1 = z Then .DrawString("X", pr.Font12B, pr.FColor, aPX + 114 + x2, Wkm1 + 13)
                    If Sportwerte(DS).byStufe2 = z Then .DrawString("X", pr.Font12B, pr.FColor, aPX + 114 + x2, Wkm2 + 13)
                    If Sportwerte(DS).byStufe3 = z Then .DrawString("X", pr.Font12B, pr.FColor, aPX + 114 + x2, Wkm3 + 9)
                    If Sportwerte(DS).byStufe4 = z Then .DrawString("X", pr.Font12B, pr.FColor, aPX + 114 + x2, Wkm4 + 18)
                    x2 = x2 + 5.0
                Next z

                ' The result column is reset here to 120 mm. PX_Korrektur is added only on the
                ' pre-printed form.
                aPX = 120
                If flag_PK_auf_Original Then aPX = aPX + PX_Korrektur
#Region "Leistungswerte"
                'ab 2018 auch stufe 4
                For Gruppe = 1 To 4
                    Select Case Gruppe
                        Case 1
                            If Sportwerte(DS).Disziplin1 <> "" Then
                                If Not DSA.flag_PK_als_Laufzettel Then
                                    ' A linear search of the examiner table by code. On a match,
                                    ' Exit For leaves z at the examiner's index; without a match,
                                    ' z ends at DSA.maxPrüfer + 1, which the swimming check below
                                    ' relies on.
                                    For z = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer1 = Prüfer(z).Kürzel Then
                                            ' The signature is drawn only if its TIF file exists
                                            ' and signatures are switched on. The loaded image
                                            ' stays in myImageTemp, so it can be kept for the
                                            ' swimming block or disposed when the next group
                                            ' starts.
                                            If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                myImageTemp = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif")
                                                .DrawImage(myImageTemp, aPX + 20, Wkm1 + 2, 40.0F, 10.0F)
                                            End If
                                            pr.Center(Prüfer(z).Name, aPX + 38.0, Wkm1 + 10, pr.Font9, e)
                                            .DrawString(Prüfer(z).Lizenz, pr.Font9, pr.FColor, aPX + 17, Wkm1 + 18)
                                            .DrawString(Sportwerte(DS).AbnahmeOrt1, pr.Font9, pr.FColor, aPX + 17, Wkm1 + 22)
                                            ' The stored acceptance date is printed with the
                                            ' current year appended directly after it.
                                            .DrawString(Sportwerte(DS).Abnahmedatum1 & DSA.akt_Jahr, pr.Font9, pr.FColor, aPX + 17, Wkm1 + 27)
                                            Exit For
                                        End If
                                    Next
                                End If
                                ' The row inside group 1 depends on the exact discipline name. For
                                ' 800, 1000 and 3000 m the first five characters label the row,
                                ' for example "1000m" from "1000m Lauf" and "800m " from "800m
                                ' Lauf".
                                Select Case Sportwerte(DS).Disziplin1
                                    Case "800m Lauf", "1000m Lauf", "3000m Lauf"
                                        .DrawString(Sportwerte(DS).Disziplin1.Substring(0, 5), pr.Font8, pr.FColor, aPX - 80, Wkm1)

                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), aPX, Wkm1, pr.Font10, e)

                                    Case "10000m Lauf"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), aPX, Wkm1 + 4, pr.Font10, e)

                                    Case "Dauer-/Geländelauf"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), aPX, Wkm1 + 8, pr.Font10, e)

                                    Case "7,5 km Walking"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), aPX, Wkm1 + 13, pr.Font10, e)

                                End Select
                                ' Substring(10) drops the first ten characters, which is
                                ' "Schwimmen " or "Radfahren " when the name starts with that
                                ' word. A shorter name would throw.
                                If Sportwerte(DS).Disziplin1.Contains("Schwimmen") Then
                                    .DrawString(Sportwerte(DS).Disziplin1.Substring(10), pr.Font8, pr.FColor, aPX - 80, Wkm1 + 18)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), aPX, Wkm1 + 17, pr.Font10, e)
                                    ' When a swimming discipline was checked by a known examiner
                                    ' (z still inside the table), that examiner's name, licence
                                    ' and signature image are kept for the swimming-proof block
                                    ' further down.
                                    If z <= DSA.maxPrüfer Then
                                        strPrüferName = Prüfer(z).Name
                                        strPrüferLizenz = Prüfer(z).Lizenz
                                        myImage = myImageTemp
                                    End If

                                ElseIf Sportwerte(DS).Disziplin1.Contains("Radfahren") Then

                                    .DrawString(Sportwerte(DS).Disziplin1.Substring(10), pr.Font8, pr.FColor, aPX - 82, Wkm1 + 22)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), aPX, Wkm1 + 22, pr.Font10, e)
                                End If
                                ' A value that starts with a letter is also printed in small type
                                ' as "value/discipline". An empty value prints nothing extra.
                                tX = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert1, 1)
                                If UCase(tX) >= "A" And UCase(tX) <= "Z" Then .DrawString(Sportwerte(DS).Wert1 & "/" & Sportwerte(DS).Disziplin1, pr.Font7, pr.FColor, aPX - 49, Wkm1 + 27)

                            End If
                        Case 2
                            ' Before the next group loads its own signature, the previous group's
                            ' image is released, unless it was kept as myImage for the swimming
                            ' block.
                            If myImageTemp IsNot Nothing AndAlso myImageTemp IsNot myImage Then myImageTemp.Dispose()
                            myImageTemp = Nothing
                            If Sportwerte(DS).Disziplin2 <> "" Then
                                If Not DSA.flag_PK_als_Laufzettel Then
                                    For z = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer2 = Prüfer(z).Kürzel Then
                                            If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                myImageTemp = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif")
                                                .DrawImage(myImageTemp, aPX + 20, Wkm2 + 2, 35.0F, 10.0F)
                                            End If

                                            pr.Center(Prüfer(z).Name, aPX + 38.0, Wkm2 + 11, pr.Font9, e)
                                            .DrawString(Prüfer(z).Lizenz, pr.Font9, pr.FColor, aPX + 17, Wkm2 + 19)
                                            .DrawString(Sportwerte(DS).AbnahmeOrt2, pr.Font9, pr.FColor, aPX + 17, Wkm2 + 23)
                                            .DrawString(Sportwerte(DS).Abnahmedatum2 & DSA.akt_Jahr, pr.Font9, pr.FColor, aPX + 17, Wkm2 + 27)
                                            Exit For
                                        End If
                                    Next
                                End If

                                ' Group 2 rows: ball throws print their name and value on the
                                ' first row, the medicine ball 4 mm lower, and the standing long
                                ' jump 17 mm lower. Other names are placed by the substring tests
                                ' that follow.
                                Select Case Sportwerte(DS).Disziplin2
                                    Case "Schlagball 80gr", "Wurfball 200gr"
                                        .DrawString(Sportwerte(DS).Disziplin2, pr.Font8, pr.FColor, aPX - 71, Wkm2)

                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), aPX, Wkm2, pr.Font10, e)
                                    Case "Medizinballwurf 2kg"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), aPX, Wkm2 + 4, pr.Font10, e)

                                    Case "Standweitsprung"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), aPX, Wkm2 + 17, pr.Font10, e)


                                End Select
                                ' InStr returns a position, and a non-zero position counts as True
                                ' here. Substring(11) and Substring(13) cut fixed-length prefixes
                                ' from the name, so the names must be longer than that.
                                If InStr(Sportwerte(DS).Disziplin2, "Kugel") Then
                                    .DrawString(Sportwerte(DS).Disziplin2.Substring(11), pr.Font8, pr.FColor, aPX - 80, Wkm2 + 9)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), aPX, Wkm2 + 8, pr.Font10, e)

                                ElseIf InStr(Sportwerte(DS).Disziplin2, "Stein") Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), aPX, Wkm2 + 13, pr.Font10, e)
                                    .DrawString(Sportwerte(DS).Disziplin2.Substring(13), pr.Font8, pr.FColor, aPX - 80, Wkm2 + 13)

                                ElseIf InStr(Sportwerte(DS).Disziplin2, "Turnen") Then
                                    ' Gymnastics prints one character of the name plus the level's
                                    ' abbreviation from strUrkAbk. The value itself is used as an
                                    ' index into strUrkunde, which relies on Option Strict Off
                                    ' converting the stored value string to a number.
                                    .DrawString(Sportwerte(DS).Disziplin2.Substring(11, 1) & "    " & strUrkAbk(Sportwerte(DS).byStufe2), pr.Font8, pr.FColor, aPX - 60, Wkm2 + 22.5)
                                    .DrawString(strUrkunde(Sportwerte(DS).Wert2), pr.Font10, pr.FColor, aPX - 46, Wkm2 + 22.5)

                                End If
                                tX = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert2, 1)
                                ' As in group 1, a value starting with a letter is repeated in
                                ' small type as "value/discipline", here 1 mm lower and 1 mm
                                ' further right.
                                If UCase(tX) >= "A" And UCase(tX) <= "Z" Then .DrawString(Sportwerte(DS).Wert2 & "/" & Sportwerte(DS).Disziplin2, pr.Font7, pr.FColor, aPX - 50, Wkm2 + 28)

                            End If

                        Case 3
                            If myImageTemp IsNot Nothing AndAlso myImageTemp IsNot myImage Then myImageTemp.Dispose()
                            myImageTemp = Nothing
                            If Sportwerte(DS).Disziplin3 <> "" Then
                                If Not DSA.flag_PK_als_Laufzettel Then
                                    For z = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer3 = Prüfer(z).Kürzel Then
                                            If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                myImageTemp = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif")
                                                .DrawImage(myImageTemp, aPX + 22, Wkm3, 35.0F, 10.0F)
                                            End If
                                            pr.Center(Prüfer(z).Name, aPX + 38.0, Wkm3 + 6.0, pr.Font9, e)
                                            .DrawString(Prüfer(z).Lizenz, pr.Font9, pr.FColor, aPX + 16, Wkm3 + 14)
                                            .DrawString(Sportwerte(DS).AbnahmeOrt3, pr.Font9, pr.FColor, aPX + 16, Wkm3 + 18)
                                            .DrawString(Sportwerte(DS).Abnahmedatum3 & DSA.akt_Jahr, pr.Font9, pr.FColor, aPX + 16, Wkm3 + 22.5)
                                            Exit For
                                        End If
                                    Next
                                End If
                                Select Case Sportwerte(DS).Disziplin3
                                    ' Only the exact name "Schwimmen 25m" in group 3 records the
                                    ' examiner for the swimming block. When group 1 also had a
                                    ' swimming discipline, this later assignment replaces it.
                                    Case "Schwimmen 25m"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), aPX, Wkm3 + 4, pr.Font10, e)
                                        If z <= DSA.maxPrüfer Then
                                            strPrüferName = Prüfer(z).Name
                                            strPrüferLizenz = Prüfer(z).Lizenz
                                            myImage = myImageTemp
                                        End If

                                End Select
                                If InStr(Sportwerte(DS).Disziplin3, "Laufen") Then
                                    ' Substring(7) removes a seven-character prefix such as
                                    ' "Laufen " before printing the distance as the row label.
                                    .DrawString(Sportwerte(DS).Disziplin3.Substring(7), pr.Font8, pr.FColor, aPX - 80, Wkm3)

                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), aPX, Wkm3, pr.Font10, e)


                                ElseIf InStr(Sportwerte(DS).Disziplin3, "Radfahren") Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), aPX, Wkm3 + 9, pr.Font10, e)
                                    .DrawString(Sportwerte(DS).Disziplin3.Substring(10), pr.Font8, pr.FColor, aPX - 80, Wkm3 + 9)

                                ElseIf InStr(Sportwerte(DS).Disziplin3, "Turnen") Then
                                    .DrawString(Sportwerte(DS).Disziplin3.Substring(11, 1) & "    " & strUrkAbk(Sportwerte(DS).byStufe3), pr.Font8, pr.FColor, aPX - 60, Wkm3 + 13.5)
                                    .DrawString(strUrkunde(Sportwerte(DS).Wert3), pr.Font10, pr.FColor, aPX - 46, Wkm3 + 13.5)

                                End If
                                tX = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert3, 1)
                                ' In group 3 a letter-initial value is shown differently from the
                                ' other groups: in bold, joined to the discipline by two spaces,
                                ' and placed lower (Wkm3 + 31).
                                If UCase(tX) >= "A" And UCase(tX) <= "Z" Then .DrawString(Sportwerte(DS).Wert3 & "  " & Sportwerte(DS).Disziplin3, pr.Font8B, pr.FColor, aPX - 23, Wkm3 + 31)

                            End If

                        Case 4
                            If myImageTemp IsNot Nothing AndAlso myImageTemp IsNot myImage Then myImageTemp.Dispose()
                            myImageTemp = Nothing
                            If Sportwerte(DS).Disziplin4 <> "" Then
                                If Not DSA.flag_PK_als_Laufzettel Then
                                    For z = 0 To DSA.maxPrüfer
                                        If Sportwerte(DS).Prüfer4 = Prüfer(z).Kürzel Then
                                            If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                                myImageTemp = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif")
                                                .DrawImage(myImageTemp, aPX + 22, Wkm4 + 7, 40.0F, 10.0F)
                                            End If
                                            pr.Center(Prüfer(z).Name, aPX + 40.0, Wkm4 + 15, pr.Font9, e)
                                            .DrawString(Prüfer(z).Lizenz, pr.Font9, pr.FColor, aPX + 16, Wkm4 + 23)
                                            .DrawString(Sportwerte(DS).AbnahmeOrt4, pr.Font9, pr.FColor, aPX + 16, Wkm4 + 27)
                                            .DrawString(Sportwerte(DS).Abnahmedatum4 & DSA.akt_Jahr, pr.Font9, pr.FColor, aPX + 16, Wkm4 + 31.5)
                                            Exit For
                                        End If
                                    Next
                                End If
                                ' The exact-name cases place the zone long jump and the spin
                                ' throw. The InStr chain below handles the remaining group 4 names
                                ' by substring, top row first.
                                Select Case Sportwerte(DS).Disziplin4
                                    Case "Zonenweitsprung"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), aPX, Wkm4 + 9, pr.Font10, e)

                                    Case "Drehwurf"
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), aPX, Wkm4 + 13, pr.Font10, e)


                                End Select

                                If InStr(Sportwerte(DS).Disziplin4, "Hochsprung") Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), aPX, Wkm4, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin4, "Weitsprung") Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), aPX, Wkm4 + 4, pr.Font10, e)
                                ElseIf InStr(Sportwerte(DS).Disziplin4, "ball") Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), aPX, Wkm4 + 17, pr.Font10, e)

                                ElseIf InStr(Sportwerte(DS).Disziplin4, "Seil") Then
                                    ' Rope skipping is the only group 4 discipline whose value is
                                    ' printed as stored, without FuncWertenach_Prüfkarte_wandeln.
                                    ' Its name is printed from the seventh character on.
                                    .DrawString(Sportwerte(DS).Disziplin4.Substring(6), pr.Font8, pr.FColor, aPX - 62, Wkm4 + 22)
                                    pr.Right(Sportwerte(DS).Wert4, aPX, Wkm4 + 22, pr.Font10, e)

                                ElseIf InStr(Sportwerte(DS).Disziplin4, "Turnen") Then
                                    .DrawString(Sportwerte(DS).Disziplin4.Substring(11, 1) & "    " & strUrkAbk(Sportwerte(DS).byStufe4), pr.Font8, pr.FColor, aPX - 60, Wkm4 + 27)
                                    .DrawString(strUrkunde(Sportwerte(DS).Wert4), pr.Font10, pr.FColor, aPX - 46, Wkm4 + 27)
                                End If

                                tX = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert4, 1)
                                ' Letter-initial values in group 4 get the small
                                ' "value/discipline" note 33 mm below the group base.
                                If UCase(tX) >= "A" And UCase(tX) <= "Z" Then .DrawString(Sportwerte(DS).Wert4 & "/" & Sportwerte(DS).Disziplin4, pr.Font7, pr.FColor, aPX - 48, Wkm4 + 33)

                            End If

                    End Select
                Next Gruppe

#End Region
            End If

            ' The swimming-proof block starts at 9/225 mm. On the pre-printed form it gets the
            ' same correction as the top block, with the Y correction again subtracted.
            If flag_PK_auf_Original Then
                aPX = 9 + PX_Korrektur
                aPY = 225 + (PY_Korrektur * -1)
            Else
                aPX = 9
                aPY = 225
            End If


            ' Only bySchwimmnachweisOK = 1 fills the swimming block. The first X and the "until"
            ' year go on the top line, and the second X goes 9.5 mm lower for adults (age above
            ' 17) or 4.5 mm lower for younger candidates.
            If Erwerber(DS).bySchwimmnachweisOK = 1 Then

                .DrawString("X", pr.Font10B, pr.FColor, aPX, aPY)
                .DrawString("bis " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, aPX + 55, aPY)
                If Erwerber(DS).intAlter > 17 Then
                    .DrawString("X", pr.Font10B, pr.FColor, aPX, aPY + 9.5)
                Else
                    .DrawString("X", pr.Font10B, pr.FColor, aPX, aPY + 4.5)
                End If
                .DrawString(Erwerber(DS).dtSchwimmnachweis_am, pr.Font12, pr.FColor, aPX + 90, aPY + 1)
                ' Today's date uses the short "d" format of the current culture, so its look
                ' follows the machine's regional settings.
                .DrawString(Date.Today.ToString("d"), pr.Font10B, pr.FColor, aPX + 148, aPY + 10)

                ' An examiner is searched only if none was kept from a swimming discipline above.
                ' First comes the explicitly assigned examiner, unless the proof type contains
                ' "DSA*". If that branch ran, the split below is skipped even when the code
                ' matched no examiner.
                If strPrüferName = "" Then
                    If Erwerber(DS).Prüfer_für_Unterschrift <> "" And Not Erwerber(DS).Schwimmnachweis_Art.Contains("DSA*") Then
                        flag_Prüfer_für_Unterschrift = True
                        For intP As Integer = 0 To DSA.maxPrüfer
                            If Erwerber(DS).Prüfer_für_Unterschrift = Prüfer(intP).Kürzel Then
                                strPrüferName = Prüfer(intP).Name
                                strPrüferLizenz = Prüfer(intP).Lizenz
                                If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(intP).Kürzel & ".tif") = True Then myImage = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(intP).Kürzel & ".tif")

                                Exit For
                            End If
                        Next
                    End If


                    ' For a swimming proof type, the examiner code is the fourth of exactly four
                    ' parts separated by "*". For example, "a*b*c*XY" gives strXKS(3) = "XY",
                    ' while three or five parts find no examiner.
                    If Erwerber(DS).Schwimmnachweis_Art.Contains("Schwimmen") And Not flag_Prüfer_für_Unterschrift Then
                        Dim strXKS() As String = Split(Erwerber(DS).Schwimmnachweis_Art, "*")
                        Dim byStelle As Byte = strXKS.Count
                        If strXKS.Count = 4 Then

                            For intP As Integer = 0 To DSA.maxPrüfer
                                If strXKS(3) = Prüfer(intP).Kürzel Then
                                    strPrüferName = Prüfer(intP).Name
                                    strPrüferLizenz = Prüfer(intP).Lizenz
                                    If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(intP).Kürzel & ".tif") = True Then myImage = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(intP).Kürzel & ".tif")
                                    Exit For
                                End If
                            Next
                        End If

                    End If
                End If
                ' The signature is drawn only when signatures are enabled, even though the image
                ' may have been loaded regardless. Name and licence are printed in every case and
                ' stay blank when no examiner was found.
                If DSA.flag_Prüferunterschrift_nutzen = True And Not myImage Is Nothing Then .DrawImage(myImage, aPX + 135, aPY - 2.0F, 38.0F, 8.0F)
                pr.Center(strPrüferName, aPX + 155.0, aPY + 3.0, pr.Font8B, e)
                .DrawString(strPrüferLizenz, pr.Font8, pr.FColor, aPX + 91, aPY + 10)
            End If


            ' This shift applies to both branches below. The Laufzettel branch moves 7 mm back
            ' left, so its columns end up 4 mm left of the block start.
            aPX = aPX + 3

            If Not DSA.flag_PK_als_Laufzettel Then

                ' Sum of the four group levels, drawn as one bold number. For example, levels 3,
                ' 2, 3 and 1 print 9.
                .DrawString(Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4, pr.Font16B, pr.FColor, aPX + 155, aPY + 20)


                tX = ""
                ' byUrkunde 0 to 3 picks a fixed pattern of X groups whose spaces line them up
                ' over the printed boxes. Any other value prints an empty string.
                Select Case Erwerber(DS).byUrkunde
                    Case Is = 0
                        tX = "XXX XXX XXX"
                    Case Is = 1
                        tX = "       XXX XXX"
                    Case Is = 2
                        tX = "XXX          XXX"
                    Case Is = 3
                        tX = "XXX XXX"

                End Select
                .DrawString(tX, pr.Font16B, pr.FColor, aPX + 138, aPY + 27)

            Else
                ' In Laufzettel mode, the rows of the first three groups move up 1 mm; group 4
                ' keeps its base.
                aPX = aPX - 7
                Wkm1 = Wkm1 - 1
                Wkm2 = Wkm2 - 1
                Wkm3 = Wkm3 - 1


                ' Walks the discipline table for the candidate's gender and skips entries handled
                ' "durch Verband" and entries whose bronze requirement for the age class is "x".
                ' Each remaining discipline gets an X in its group's row, and some rows also get
                ' the name right-aligned just left of the X.
                For intD As Integer = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                    If strSportDisziplin(Erwerber(DS).byGeschlecht, intD) <> "durch Verband" And strBedingungBronze(Erwerber(DS).byGeschlecht, intD, Erwerber(DS).byAK) <> "x" Then
                        If byGruppe(Erwerber(DS).byGeschlecht, intD) = 1 Then 'Laufen/ Gehen
                            ' String.Contains is case-sensitive, so a name like
                            ' "Dauer-/Geländelauf" (lowercase "lauf") fails this test and is
                            ' marked only by the "Gelände" test below. "10000m Lauf" has its own
                            ' row 5 mm lower.
                            If (strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Lauf")) And strSportDisziplin(Erwerber(DS).byGeschlecht, intD) <> "10000m Lauf" Then

                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 67, Wkm1, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 68, Wkm1)
                            End If

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD) = "10000m Lauf" Then
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 68, Wkm1 + 5)
                            End If

                            If (strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Gelände")) Then
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 63, Wkm1 + 9)
                            End If

                            If (strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Walking")) Then
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 68, Wkm1 + 14)
                            End If

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Schwimmen") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 67, Wkm1 + 19, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 68, Wkm1 + 19)
                            End If

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Rad") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 67, Wkm1 + 24, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 68, Wkm1 + 24)
                            End If
                        End If


                        ' Group 2 rows run top to bottom: ball throws, medicine ball (+5), shot
                        ' put (+10), stone (+15), standing jump (+19), gymnastics (+24). For
                        ' gymnastics, Mid from position 8 drops a seven-character prefix such as
                        ' "Turnen ".
                        If byGruppe(Erwerber(DS).byGeschlecht, intD) = 2 Then 'Wurf
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Schlag") Or strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Wurf") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 71, Wkm2, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 72, Wkm2)
                            End If

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Medizin") Then
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 72, Wkm2 + 5)
                            End If

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Kugel") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 71, Wkm2 + 10, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 72, Wkm2 + 10)
                            End If

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Stein") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 71, Wkm2 + 15, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 72, Wkm2 + 15)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Stand") Then
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 72, Wkm2 + 19)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Turnen") Then
                                .DrawString(Mid(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), 8), pr.Font8B, pr.FColor, aPX + 67, Wkm2 + 24)
                            End If
                        End If

                        ' Group 3 rows are running, swimming (+5), cycling (+10) and gymnastics
                        ' (+15). As in group 2, gymnastics prints the shortened name instead of an
                        ' X.
                        If byGruppe(Erwerber(DS).byGeschlecht, intD) = 3 Then
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Lauf") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 65, Wkm3, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 66, Wkm3)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Schwimmen") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 65, Wkm3 + 5, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 66, Wkm3 + 5)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Rad") Then
                                pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), aPX + 65, Wkm3 + 10, pr.Font8B, e)
                                .DrawString("X", pr.Font10B, pr.FColor, aPX + 66, Wkm3 + 10)
                            End If
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Turnen") Then
                                .DrawString(Mid(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), 8), pr.Font8B, pr.FColor, aPX + 67, Wkm3 + 15)
                            End If

                        End If

                        ' Case-sensitive tests keep "Zonenweitsprung" (lowercase "weit") from also
                        ' matching "Weit", so it gets only its own X at Wkm4 + 10.
                        If byGruppe(Erwerber(DS).byGeschlecht, intD) = 4 Then
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Hoch") Then .DrawString("X", pr.Font10B, pr.FColor, aPX + 69, Wkm4)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Weit") Then .DrawString("X", pr.Font10B, pr.FColor, aPX + 69, Wkm4 + 4)

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Zonenweitsprung") Then .DrawString("X", pr.Font10B, pr.FColor, aPX + 65, Wkm4 + 10)

                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Drehwurf") Then .DrawString("X", pr.Font10B, pr.FColor, aPX + 69, Wkm4 + 16)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Schleuder") Then .DrawString("X", pr.Font10B, pr.FColor, aPX + 69, Wkm4 + 18)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Seil") Then .DrawString(strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Substring(6), pr.Font8B, pr.FColor, aPX + 48, Wkm4 + 23.5)
                            If strSportDisziplin(Erwerber(DS).byGeschlecht, intD).Contains("Turnen") Then .DrawString(Mid(strSportDisziplin(Erwerber(DS).byGeschlecht, intD), 8), pr.Font8B, pr.FColor, aPX + 67, Wkm4 + 27.5)
                        End If
                    End If
                Next
            End If


            ' Only the first examiner flagged as BLSV is used. That examiner's signature, if
            ' present and enabled, the organisation name and today's date are printed at fixed Y
            ' positions near the bottom, without the Y correction, and at the current aPX.
            For z = 0 To DSA.maxPrüfer
                If Prüfer(z).flag_BLSV = True Then
                    If IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                        ' The previous signature is released before loading this one, unless it is
                        ' the image kept for the swimming block.
                        If myImageTemp IsNot Nothing AndAlso myImageTemp IsNot myImage Then myImageTemp.Dispose()
                        myImageTemp = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(z).Kürzel & ".tif")
                        .DrawImage(myImageTemp, aPX, 248.0F, 37.0F, 9.0F)
                    End If

                    .DrawString(Kundendaten.Organisation, pr.Font10, pr.FColor, aPX + 50, 247)
                    .DrawString(Date.Today.ToShortDateString, pr.Font10, pr.FColor, aPX + 50, 251)
                    Exit For
                End If
            Next
        End With
        ' Final cleanup: the group image is released unless it is the kept one, and then the kept
        ' image is released, so each Image is disposed exactly once.
        If myImageTemp IsNot Nothing AndAlso myImageTemp IsNot myImage Then myImageTemp.Dispose()
        If myImage IsNot Nothing Then myImage.Dispose()
        myImageTemp = Nothing
        myImage = Nothing
        ' Each call prints exactly one page, so the print job ends after this card.
        e.HasMorePages = False
    End Sub


End Class
