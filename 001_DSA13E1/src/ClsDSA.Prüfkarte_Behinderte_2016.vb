' Prints one page of the disability test card for the record at index Start.DS. It draws name,
' address, age and disability data, the stage crosses with each examiner's name, licence, place
' and date, and the swimming proof. Unless the card is printed as a route sheet, it also fills the
' order and certificate boxes. It runs as a PrintPage handler with the page unit set to
' millimetres, so every offset is a distance in mm. Start.PX and Start.PY are overwritten and
' moved as the method goes, so each block relies on the position left by the one before. Record
' data comes from Erwerber, Bestellungen and Sportwerte, all read at the same index Start.DS, plus
' the Prüfer entries searched by Kürzel.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports clsInternetNET
Imports Ionic.Zip
Imports System.IO
Imports System.Math
Imports System.Management
Imports System.Security

Partial Public Class ClsDSA


    ''' <summary>
    ''' PK+JPK+Urkunde+Pässe+Laufzettel DRUCKEN
    ''' </summary>
    Sub PrüfkarteBehinderte_2016_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        Dim pn As New Pen(Color.Black, 1)
        Dim bmpPrüferunterschrift, bmpPresseunterschrift As Image
        bmpPrüferunterschrift = Nothing
        bmpPresseunterschrift = Nothing

        Dim Druckbuchstabe As String
        Dim s As Integer, byAbz, t As Byte
        Dim PrüferKürzel As String = ""
        Dim PrüferName As String = ""
        Dim Zeilenabstand, PY_Stufe, PY_Stufe0, PY_Stufe1, PY_Stufe2, PY_Stufe3, PY_Stufe4, PY_Stufe_akt As Single
        Dim s_SQL As String

        ' Absolute Y rows in mm for the stage crosses and examiner blocks. They are not measured
        ' from Start.PY, so the preprinted-form branch below has to shift each of them separately.
        PY_Stufe0 = 119
        PY_Stufe1 = 152 ' vorher 150
        PY_Stufe2 = 174 ' vorher 170
        PY_Stufe3 = 203

        ' Start.PX and Start.PY are reset on every call, so moves made while printing an earlier
        ' card don't carry over into this one.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Start.PX = 9 ' X-Position des Textes
        Start.PY = 29 ' Y-Position des Textes 

        ' On blank paper the scanned form is drawn as a background slightly larger than the page,
        ' starting at (-2,-3). On a preprinted form only the text is printed, shifted by the
        ' correction values. PX_Korrektur is added, but PY_Korrektur is subtracted, so a positive
        ' Y correction moves text up.
        If Start.flag_PK_auf_Original = False Then
            Dim rg As New System.Drawing.Rectangle(-2, -3, 215, 296)
            ' The image is disposed right after drawing, so the form file is released before the
            ' rest of the page is printed.
            Dim imgPrüfkarte As Image = Image.FromFile(Start.ProgVariablen.PfadFormulare & "PK_Behinderung_2016.jpg")
            e.Graphics.DrawImage(imgPrüfkarte, rg)
            imgPrüfkarte.Dispose()
        Else
            Start.PX += Start.PX_Korrektur
            Start.PY += Start.PY_Korrektur * (-1)
            PY_Stufe0 += Start.PY_Korrektur * (-1)
            PY_Stufe1 += Start.PY_Korrektur * (-1)
            PY_Stufe2 += Start.PY_Korrektur * (-1)
            PY_Stufe3 += Start.PY_Korrektur * (-1)
        End If

        With e.Graphics

            ''''' Name + Geburtsdatum drucken
            .DrawString(Start.Erwerber(Start.DS).Nachname, Start.pr.Font12B, Start.pr.FColor,
                              Start.PX, Start.PY)
            .DrawString(Start.Erwerber(Start.DS).Vorname, Start.pr.Font12B, Start.pr.FColor,
                              Start.PX + 81, Start.PY)
            ' Geburtsdatum über Sicht-Abstände drucken
            Druckbuchstabe = Start.ClassProgs.DatumohnePunkte(Start.Erwerber(Start.DS).dtGeburt)

            ' Each character of the dotless date goes into its own 4 mm box starting at PX+153.
            ' The loop reads exactly eight characters, so DatumohnePunkte must return at least
            ' eight or Substring throws. For example 01022005 puts 0 at +153, 1 at +157 and the
            ' final 5 at +181.
            Zeilenabstand = 0
            For s = 0 To 7
                .DrawString(Druckbuchstabe.Substring(s, 1), Start.pr.Font14, Start.pr.FColor,
                                                (Start.PX + 153) + Zeilenabstand, Start.PY - 1)
                Zeilenabstand += 4
            Next

            '''' Organisation + Anschrift ' statt Sparte !!
            If Start.flag_PlusVersion = False Then
                ' The plain version prints Kundendaten.Organisation and the plus version the
                ' person's own Sparte, both in the same field.
                .DrawString(Start.Kundendaten.Organisation, Start.pr.Font12B, Start.pr.FColor,
                                                      (Start.PX + 81), (Start.PY + 8))
            Else
                .DrawString(Start.Erwerber(Start.DS).Sparte, Start.pr.Font12B, Start.pr.FColor,
                                                      (Start.PX + 81), (Start.PY + 8))
            End If

            .DrawString(Start.Erwerber(Start.DS).Weg, Start.pr.Font12B, Start.pr.FColor,
                              Start.PX, (Start.PY + 8))
            .DrawString(Start.Erwerber(Start.DS).Ort, Start.pr.Font12B, Start.pr.FColor,
                              Start.PX, (Start.PY + 16))

            ' Phone and e-mail share one line with a slash between them, and the slash is printed
            ' even when one of them is empty.
            .DrawString(Start.Erwerber(Start.DS).Telefon + "  /  " + Start.Erwerber(Start.DS).EMail,
                              Start.pr.Font12B, Start.pr.FColor, (Start.PX + 81), (Start.PY + 16))

            ''''' Geburtsdatum + Alter drucken
            ' Alter in 2 Sichtfenster; Jahrgang ebenso; 'vorher Start.PY + 25 (26.01.2017)
            If Start.Erwerber(Start.DS).intAlter > 9 Then
                ' Two-digit ages are split into their digits with two spaces between, so each
                ' digit lands in its own window: 45 prints "4  5" from PX+40. Ages up to 9 are
                ' drawn alone at PX+46, in the right window. Only the first two digits of a longer
                ' value are used.
                .DrawString(CStr(Start.Erwerber(Start.DS).intAlter).Substring(0, 1) + "  " + CStr(Start.Erwerber(Start.DS).intAlter).Substring(1, 1),
                    Start.pr.Font16B, Start.pr.FColor, (Start.PX + 40), (Start.PY + 27))
            Else
                .DrawString(CStr(Start.Erwerber(Start.DS).intAlter), Start.pr.Font16B, Start.pr.FColor,
                                                (Start.PX + 46), (Start.PY + 27))
            End If

            ' Only a value of 0 yields W. Any other value of byGeschlecht prints M.
            Druckbuchstabe = "M" ' Geschlecht; männlich
            If Start.Erwerber(Start.DS).byGeschlecht = 0 Then Druckbuchstabe = "W" ' Geschlecht; weiblich

            .DrawString(Druckbuchstabe, Start.pr.Font14B, Start.pr.FColor, (Start.PX + 80), (Start.PY + 27))

            ' Jahrgang stehende Ziffernbreite 4
            .DrawString(CStr(Start.DSA.akt_Jahr).Substring(2, 1) + "  " + CStr(Start.DSA.akt_Jahr).Substring(3, 1),
                                            Start.pr.Font14B, Start.pr.FColor, (Start.PX + 121), (Start.PY + 27))
            ' The last certificate year goes into four 6 mm fields from PX+161, so 2014 puts 2, 0,
            ' 1 and 4 at +161, +167, +173 and +179. The step still advances when the year is 0,
            ' but then nothing is drawn and the boxes stay empty.
            Zeilenabstand = 0

            For s = 1 To 4
                If Start.Erwerber(Start.DS).intLetzteUrkundeJahr > 0 Then ' nur bei Wiederholung
                    .DrawString(CStr(Start.Erwerber(Start.DS).intLetzteUrkundeJahr).Substring(s - 1, 1),
                                     Start.pr.Font14B, Start.pr.FColor, (Start.PX + Zeilenabstand + 161), (Start.PY + 27))

                End If
                Zeilenabstand += 6
            Next

            ' jedes Feld 6,0 mm breit
            Zeilenabstand = 0
            ' The percentage is right-aligned in three 6 mm fields at PX+27, +33 and +39. 100
            ' fills all three fields. Two-digit values start at +33, so 50 puts 5 at +33 and 0 at
            ' +39. Values below 10 go only in the last field. A byte value above 100 matches no
            ' case and prints nothing.
            Select Case Start.Erwerber(Start.DS).byBehinderungProzent
                Case 100 ' Spalte 1-3
                    For s = 1 To 3
                        If Start.Erwerber(Start.DS).byBehinderungProzent > 0 Then
                            .DrawString(CStr(Start.Erwerber(Start.DS).byBehinderungProzent).Substring(s - 1, 1),
                                Start.pr.Font14B, Start.pr.FColor, (Start.PX + Zeilenabstand + 27), (Start.PY + 35))
                        End If
                        Zeilenabstand += 6
                    Next
                Case Is < 10 ' tatsächlich 1-9 hier
                    .DrawString(Start.Erwerber(Start.DS).byBehinderungProzent.ToString,
                                               Start.pr.Font14B, Start.pr.FColor, (Start.PX + 39), (Start.PY + 35))
                Case Is < 100 ' hier Spalte 2-3 
                    For s = 1 To 2
                        If Start.Erwerber(Start.DS).byBehinderungProzent > 0 Then
                            .DrawString(CStr(Start.Erwerber(Start.DS).byBehinderungProzent).Substring(s - 1, 1),
                                Start.pr.Font14B, Start.pr.FColor, (Start.PX + Zeilenabstand + 33), (Start.PY + 35))
                        End If
                        Zeilenabstand += 6
                    Next
            End Select
            ' Behinderungsklasse
            .DrawString(Start.Erwerber(Start.DS).BehinderungsKlasse, Start.pr.Font16B, Start.pr.FColor, (Start.PX + 69), (Start.PY + 35))

            ' The flag only chooses between two checkbox positions 10 mm apart on the same row.
            If Start.Erwerber(Start.DS).Flag_DS_gelöscht = True Then
                .DrawString("X", Start.pr.Font12B, Start.pr.FColor, Start.PX + 28, Start.PY + 45)
            Else
                .DrawString("X", Start.pr.Font12B, Start.pr.FColor, Start.PX + 38, Start.PY + 45)
            End If


            ' interne ID-Nr 
            If Start.Einstellungen.InternePK_auf_PK_drucken And Start.Erwerber(Start.DS).PKintern <> "" Then
                ' The right-aligning helper makes the text end at PX+132 whatever its length. The
                ' ID is printed only when the setting is on and the value is non-empty.
                Start.pr.Right("interne ID-Nr.: " + Start.Erwerber(Start.DS).PKintern, Start.PX + 132, Start.PY + 55, Start.pr.Font10, e)
            End If

            ' DOSB-ID-NUMMER
            If Start.Erwerber(Start.DS).intID_DOSB > 0 Then
                ' The ID is printed only when positive, so 0 is treated as having no DOSB number.
                .DrawString(CStr(Start.Erwerber(Start.DS).intID_DOSB), Start.pr.Font12B, Start.pr.FColor,
                    Start.PX, (Start.PY + 55))
            End If

            ' DSA als JUG / ERW. fallabhängig Alter
            byAbz = Start.Erwerber(Start.DS).byDSAsJug
            ' From age 18 the adult count replaces the youth count. The same digit split as for
            ' the age follows: 12 prints "1  2" from PX+174, and single digits sit at PX+180.
            If Start.Erwerber(Start.DS).intAlter > 17 Then
                byAbz = Start.Erwerber(Start.DS).byDSAsErw ' DSA 
            End If
            If byAbz > 9 Then
                .DrawString(CStr(byAbz).Substring(0, 1) + "  " + CStr(byAbz).Substring(1, 1), Start.pr.Font14B, Start.pr.FColor, (Start.PX + 174), (Start.PY + 55))
            Else
                .DrawString(CStr(byAbz), Start.pr.Font14B, Start.pr.FColor, (Start.PX + 180), (Start.PY + 55))
            End If
        End With


        ' The order marks are left off when the card is printed as a route sheet.
        If Start.DSA.flag_PK_als_Laufzettel = False Then
            With e.Graphics
                ' KREUZ, wenn Bronze/Silber/Gold beantragt wurde (ab Okt. 2017) bzw. Abzeichen als Wiederholung vergeben
                If Start.Bestellungen(Start.DS).AbzBronzeErw Or Start.Bestellungen(Start.DS).AbzSilberErw Or Start.Bestellungen(Start.DS).AbzGoldErw Then
                    ' Any one of the three adult badge order flags sets this same cross.
                    .DrawString("X", Start.pr.Font10B, Start.pr.FColor, Start.PX + 141, Start.PY + 36)
                End If

                ' A non-empty order text sets a cross and prints the text from its third character
                ' on, right-aligned to end at PX+183. Any non-empty result therefore needs at
                ' least two characters. The function is evaluated twice: once for the test and
                ' once for the text.
                If FuncAbzeichenBestellung(Start.DS) = "" Then
                Else
                    .DrawString("X", Start.pr.Font10B, Start.pr.FColor, Start.PX + 166, Start.PY + 35)
                    Start.pr.Right(FuncAbzeichenBestellung(Start.DS).Substring(2), Start.PX + 183, (Start.PY + 39), Start.pr.Font9B, e)
                End If
            End With
        End If


        ' Prüfungen

        Zeilenabstand = 0

        ' From here PX is moved rather than reset. The stage columns start 114 mm right of the
        ' base X, and the examiner block below starts at +131.
        Start.PX = Start.PX + 114

        ' Each stage's level 1 to 3 selects one of three columns 5 mm apart. For example, byStufe2
        ' = 3 puts an X at PX+10 on row PY_Stufe1. A level of 0 or above 3 gives no cross. Stage
        ' four is drawn 3 mm above its row.
        For s = 1 To 3
            If Start.Sportwerte(Start.DS).byStufe1 = s Then
                e.Graphics.DrawString("X", Start.pr.Font12B, Start.pr.FColor, Start.PX + Zeilenabstand, PY_Stufe0)
            End If
            If Start.Sportwerte(Start.DS).byStufe2 = s Then
                e.Graphics.DrawString("X", Start.pr.Font12B, Start.pr.FColor, Start.PX + Zeilenabstand, PY_Stufe1)
            End If
            If Start.Sportwerte(Start.DS).byStufe3 = s Then
                e.Graphics.DrawString("X", Start.pr.Font12B, Start.pr.FColor, Start.PX + Zeilenabstand, PY_Stufe2)
            End If
            If Start.Sportwerte(Start.DS).byStufe4 = s Then
                e.Graphics.DrawString("X", Start.pr.Font12B, Start.pr.FColor, Start.PX + Zeilenabstand, PY_Stufe3 - 3)
            End If
            Zeilenabstand = Zeilenabstand + 5
        Next

        ' The examiner column sits 17 mm right of the stage columns. The loop visits the four
        ' stages in turn through the Select. Each case repeats the same search with its own Prüfer
        ' field, rows and small vertical offsets, so a layout change must be made in all four
        ' cases.
        Start.PX = Start.PX + 17 ' Prüfer-Dreiergruppe
        For t = 1 To 4
            Select Case t
                Case 1

                    If Start.Sportwerte(Start.DS).byStufe1 > 0 Then
                        ' Start.Prüfer(s) is read after this loop with the s the loop left; with no
                        ' matching Kürzel s is past maxPrüfer and the stage gets no examiner,
                        ' place or date.
                        For s = 0 To Start.DSA.maxPrüfer

                            If Start.Sportwerte(Start.DS).Prüfer1 = Start.Prüfer(s).Kürzel Then

                                ' The scanned signature is drawn 40 by 8 mm, 7 mm above the stage
                                ' row, only if the file exists and signatures are switched on.
                                ' Because And evaluates both sides, the file check runs even when
                                ' the flag is off. Disposing right away releases the file that
                                ' Image.FromFile keeps open.
                                If File.Exists(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                    bmpPrüferunterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif")
                                    e.Graphics.DrawImage(bmpPrüferunterschrift, Start.PX, (PY_Stufe0 - 7), 40, 8)
                                    bmpPrüferunterschrift.Dispose()
                                End If

                                ' This remembers the row for the text lines below, which are drawn
                                ' after the search loop has ended.
                                PY_Stufe_akt = PY_Stufe0
                                Exit For
                            End If
                        Next
                        If s <= Start.DSA.maxPrüfer Then
                            ' The name is centred 20 mm in, the middle of the 40 mm signature
                            ' width.
                            Start.pr.Center(Start.Prüfer(s).Name, Start.PX + 20, PY_Stufe_akt, Start.pr.Font8, e)
                            e.Graphics.DrawString(Start.Prüfer(s).Lizenz, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 7))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).AbnahmeOrt1, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 11))
                            ' The current year is appended directly onto the stored date text,
                            ' with no separator.
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).Abnahmedatum1 + CStr(Start.DSA.akt_Jahr), Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 15))
                        End If
                    End If

                Case 2
                    If Start.Sportwerte(Start.DS).byStufe2 > 0 Then
                        ' Stage two runs the same search using Prüfer2. Its signature sits 10 mm
                        ' above the row, and the licence, place and date go 8, 12 and 15 mm below.
                        For s = 0 To Start.DSA.maxPrüfer
                            If Start.Sportwerte(Start.DS).Prüfer2 = Start.Prüfer(s).Kürzel Then

                                If File.Exists(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                    bmpPrüferunterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif")
                                    e.Graphics.DrawImage(bmpPrüferunterschrift, Start.PX, (PY_Stufe1 - 10), 40, 8)
                                    bmpPrüferunterschrift.Dispose()
                                End If

                                PY_Stufe_akt = PY_Stufe1
                                Exit For
                            End If
                        Next
                        If s <= Start.DSA.maxPrüfer Then
                            Start.pr.Center(Start.Prüfer(s).Name, Start.PX + 20, PY_Stufe_akt, Start.pr.Font8, e)
                            e.Graphics.DrawString(Start.Prüfer(s).Lizenz, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 8))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).AbnahmeOrt2, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 12))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).Abnahmedatum2 + CStr(Start.DSA.akt_Jahr), Start.pr.Font8, Start.pr.FColor,
                                                       (Start.PX), (PY_Stufe_akt + 15))
                        End If
                    End If

                Case 3
                    If Start.Sportwerte(Start.DS).byStufe3 > 0 Then
                        ' Stage three puts the signature 2 mm above its row and centres the name 3
                        ' mm lower than the other stages do.
                        For s = 0 To Start.DSA.maxPrüfer
                            If Start.Sportwerte(Start.DS).Prüfer3 = Start.Prüfer(s).Kürzel Then

                                If File.Exists(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                    bmpPrüferunterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif")
                                    e.Graphics.DrawImage(bmpPrüferunterschrift, Start.PX, (PY_Stufe2 - 2), 40, 8)
                                    bmpPrüferunterschrift.Dispose()
                                End If

                                PY_Stufe_akt = PY_Stufe2
                                Exit For
                            End If
                        Next
                        If s <= Start.DSA.maxPrüfer Then
                            Start.pr.Center(Start.Prüfer(s).Name, Start.PX + 20, PY_Stufe_akt + 3, Start.pr.Font8, e)
                            e.Graphics.DrawString(Start.Prüfer(s).Lizenz, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 8))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).AbnahmeOrt3, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 12))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).Abnahmedatum3 + CStr(Start.DSA.akt_Jahr), Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 15))
                        End If
                    End If

                Case 4
                    If Start.Sportwerte(Start.DS).byStufe4 > 0 Then
                        ' Stage four puts the signature 9 mm above its row and centres the name 2
                        ' mm above the row. The licence, place and date are packed 5, 8 and 12 mm
                        ' below.
                        For s = 0 To Start.DSA.maxPrüfer
                            If Start.Sportwerte(Start.DS).Prüfer4 = Start.Prüfer(s).Kürzel Then

                                If File.Exists(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                    bmpPrüferunterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(s).Kürzel + ".tif")
                                    e.Graphics.DrawImage(bmpPrüferunterschrift, Start.PX, (PY_Stufe3 - 9), 40, 8)
                                    bmpPrüferunterschrift.Dispose()
                                End If

                                PY_Stufe_akt = PY_Stufe3
                                Exit For
                            End If
                        Next
                        If s <= Start.DSA.maxPrüfer Then
                            Start.pr.Center(Start.Prüfer(s).Name, Start.PX + 20, PY_Stufe_akt - 2, Start.pr.Font8, e)
                            e.Graphics.DrawString(Start.Prüfer(s).Lizenz, Start.pr.Font8, Start.pr.FColor, (Start.PX), (PY_Stufe_akt + 5))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).AbnahmeOrt4, Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 8))
                            e.Graphics.DrawString(Start.Sportwerte(Start.DS).Abnahmedatum4 + CStr(Start.DSA.akt_Jahr), Start.pr.Font8, Start.pr.FColor,
                                                                  (Start.PX), (PY_Stufe_akt + 12))
                        End If
                    End If
            End Select
        Next


        ''' Schwimmnachweis
        Start.PX = 11
        ' The swimming block uses fixed page coordinates, so the preprinted-form correction
        ' applied above does not shift it.
        Start.PY = 226
        With e.Graphics
            ' The section prints only when the value is exactly 1. The second cross goes 9.5 mm
            ' down for people over 17 and 4.5 mm down otherwise.
            If Start.Erwerber(Start.DS).bySchwimmnachweisOK = 1 Then
                .DrawString("X", Start.pr.Font10B, Start.pr.FColor, (Start.PX), Start.PY)
                .DrawString("bis " + CStr(Start.Erwerber(Start.DS).intSchwimmnachweis_bis), Start.pr.Font10, Start.pr.FColor, (Start.PX + 55), Start.PY)
                If Start.Erwerber(Start.DS).intAlter > 17 Then
                    .DrawString("X", Start.pr.Font10B, Start.pr.FColor, (Start.PX), Start.PY + 9.5)
                Else
                    .DrawString("X", Start.pr.Font10B, Start.pr.FColor, (Start.PX), Start.PY + 4.5)
                End If
                .DrawString(CStr(Start.Erwerber(Start.DS).dtSchwimmnachweis_am), Start.pr.Font12, Start.pr.FColor, Start.PX + 90, (Start.PY + 1))
                ' This prints today's date in the current culture's short format, not a stored
                ' date.
                .DrawString(Date.Today.ToString("d"), Start.pr.Font10B, Start.pr.FColor, Start.PX + 148, Start.PY + 10)
                ' Unterschrift und Name auf Schwimmnachweis = Prüfer
                ' Unterschrift gescannt (Autogramm+ ab Okt2017)
                If Start.Erwerber(Start.DS).Prüfer_für_Unterschrift <> "" Then
                    ' nach richtigem Prüfer suchen
                    For i As Integer = 0 To Start.DSA.maxPrüfer
                        ' The first examiner whose Kürzel matches supplies the name and licence;
                        ' PrüferKürzel receives the Lizenz value. Without a match, both stay empty
                        ' strings and empty text is drawn below.
                        If Start.Erwerber(Start.DS).Prüfer_für_Unterschrift = Start.Prüfer(i).Kürzel Then
                            PrüferName = Start.Prüfer(i).Name
                            PrüferKürzel = Start.Prüfer(i).Lizenz
                            ' The signature is loaded whether or not signatures are enabled. The
                            ' flag is checked only when drawing.
                            If File.Exists(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(i).Kürzel + ".tif") Then
                                bmpPresseunterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten + "Prüfer_Unterschrift_" + Start.Prüfer(i).Kürzel + ".tif")
                            End If
                            Exit For
                        End If
                    Next
                End If

                If Start.DSA.flag_Prüferunterschrift_nutzen = True And bmpPresseunterschrift IsNot Nothing Then
                    .DrawImage(bmpPresseunterschrift, Start.PX + 135, (Start.PY - 2), 38, 8)
                End If
                ' The image is disposed in both cases, so the file is released even when the flag
                ' prevents drawing.
                If bmpPresseunterschrift IsNot Nothing Then bmpPresseunterschrift.Dispose()

                Start.pr.Center(PrüferName, Start.PX + 155, (Start.PY + 4), Start.pr.Font8B, e)
                .DrawString(PrüferKürzel, Start.pr.Font8B, Start.pr.FColor, Start.PX + 91, Start.PY + 10) ' vorher Start.PY+13; irgendwann kein Platz mehr für Wortangabe "lizenzierter Prüfer" 
            End If

            ' PX becomes 16 here, and the order section below is placed from that value.
            Start.PX = Start.PX + 5

        End With
        ' The badge count is the sum of the four stage levels: levels 3, 2, 1 and 3 print 9, and a
        ' stage at level 0 adds nothing. The certificate row follows 7 mm lower.
        If Not Start.DSA.flag_PK_als_Laufzettel Then
            With e.Graphics
                ' Abzeichen für ERW  = Anzahl von 1 bis 3
                'ACHTUNG - hier kann BRONZE nicht bestellt werden !
                .DrawString(CStr(Start.Sportwerte(Start.DS).byStufe1 + Start.Sportwerte(Start.DS).byStufe2 + Start.Sportwerte(Start.DS).byStufe3 + Start.Sportwerte(Start.DS).byStufe4), Start.pr.Font16B, Start.pr.FColor, Start.PX + 155, Start.PY + 20)

                ' Urkunde 3 Möglichkeiten
                Select Case Start.Erwerber(Start.DS).byUrkunde
                    ' The spaces line the crosses up under the form's boxes in 16-point text, so
                    ' changing a pattern means re-measuring the spacing against the form.
                    Case 0 ' beide dabei
                        Druckbuchstabe = "XXX XXX XXX"
                    Case 1
                        Druckbuchstabe = "       XXX XXX" ' Pass mit Stp. + Abzeichen
                    Case 2
                        Druckbuchstabe = "XXX          XXX" ' Urkunde + Pass mit Stp. + Abzeichen
                    Case 3 ' nur JuM
                        Druckbuchstabe = "XXX XXX"
                End Select
                .DrawString(Druckbuchstabe, Start.pr.Font16B, Start.pr.FColor, Start.PX + 138, Start.PY + 27)

            End With
        End If ' es soll auch hier keine LAUFZETTEL geben

        ' Each call prints exactly one page, so the print job ends after this card.
        e.HasMorePages = False

    End Sub

End Class
