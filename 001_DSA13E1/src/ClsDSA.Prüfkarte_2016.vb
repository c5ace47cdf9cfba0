' Draws one examiner card page in millimetres onto the PrintPage graphics. It either paints the
' scanned form image as background or, for a pre-printed card, shifts all start coordinates by the
' correction values. It fills personal data from Start.Erwerber(DS) and order marks from
' Start.Bestellungen(DS). For each of four discipline blocks it draws level crosses, result,
' examiner, licence, signature, place and date from Start.Sportwerte(DS) and Start.Prüfer. An
' examiner found for a swimming discipline is carried into the swim-proof block at the bottom. The
' page ends with either point sum and certificate marks, or, in Laufzettel mode, crosses for every
' allowed discipline, after which the signature images are disposed.
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class ClsDSA
    ''' <summary>
    ''' Draws exactly one page per call, because HasMorePages is set to False at the end. All data
    ''' comes from the Start.Erwerber, Start.Sportwerte and Start.Bestellungen entries at index DS,
    ''' plus the Start.Prüfer table and the DSA flags.
    ''' </summary>
    Public Sub Prüfkarte_2016_drucken(sender As Object, e As PrintPageEventArgs) 'Handles pd.PrintPage
        ' Stays False unless the entrant has a Prüfer_für_Unterschrift Kürzel. Once True, it
        ' suppresses the second fallback that reads the examiner out of Schwimmnachweis_Art.
        Dim flag_Prüfer_für_Unterschrift As Boolean
        ' Name of the examiner who signs the swim proof. An empty value after the four discipline
        ' blocks is what triggers the two fallback lookups in the swim block.
        Dim PrüferName As String = ""
        Dim Pen As New Pen(Color.Black, 0.5)

        Dim PfadFormularB As String = ""
        Dim PrüferLiz As String = ""
        ' PrüferUnterschrift holds the signature of the block being drawn.
        ' PrüferUnterschrift_Schwimmen may point at the very same Image object, which is why every
        ' Dispose below first compares the two references.
        Dim PrüferUnterschrift As Image = Nothing
        Dim PrüferUnterschrift_Schwimmen As Image = Nothing
        Dim PrüferLiz_Schwimmen = ""

        '*************************************************
        'ab Mail-Antwort vom 09.02.2014
        '*************************************************
        'hier müssen die Startkoordinaten für Disziplin 1-4 der Prüfkarte festgelegt werden.
        'ursprüngliche Startwerte
        Dim D1 As Single = 90
        ' D1 to D4 are the top y positions in millimetres of the four discipline blocks. Every
        ' entry of a block is drawn at its D value plus a fixed offset, so moving a whole block
        ' means changing one value.
        Dim D2 As Single = 122
        Dim D3 As Single = 154
        Dim D4 As Single = 181

        ' Despite the names, ZeilenOffset is the x base and SpaltenOffset the y base of the header
        ' area. For example, the first name is drawn at x = 7.5 + 82 = 89.5 mm and y = 28 mm.
        Dim ZeilenOffset As Single = 7.5
        Dim SpaltenOffset As Single = 28
        ' Shared counter for the birth-date digits, the year digits, the level crosses and the
        ' examiner searches. After a search that hits Exit For it still holds the index of the
        ' matching examiner, which the swimming branches read. When no examiner matched, it holds
        ' DSA.maxPrüfer + 1.
        Dim Prüferoffset As Byte
        Dim PX As Single
        Dim i As Integer
        Dim ii As Byte
        Dim ZeileDaten As String

        Dim g As Graphics = e.Graphics
        ' From here on every numeric position and size passed to DrawString, DrawImage and
        ' FillRectangle is in millimetres from the page origin.
        g.PageUnit = GraphicsUnit.Millimeter

        ' There are two modes. On plain paper the form itself is printed and the coordinates stay
        ' unchanged. On an original card only the data is printed, and the coordinates are shifted
        ' so they line up with the pre-printed boxes.
        If Not Start.flag_PK_auf_Original Then
            ' The form image is stretched over a 215 by 296 mm area that starts 2 mm left of and 3
            ' mm above the page origin.
            Dim orect As New Rectangle(-2, -3, 215, 296)
            PfadFormularB = Start.ProgVariablen.PfadFormulare & "Prüfkarte2016.jpg"
            ' Image.FromFile keeps the file open until the image is disposed, so the image is
            ' released right after drawing.
            Dim formB As Image = Image.FromFile(PfadFormularB)
            g.DrawImage(formB, orect)
            formB.Dispose()
        Else 'Korrektur mit auf das Formular gedruckt.
            ' PX_Korrektur moves everything right, and PY_Korrektur is subtracted from every y
            ' base. For example, a PY_Korrektur of 2 gives SpaltenOffset 26 and D1 88, moving
            ' header and blocks up by 2 mm.
            ZeilenOffset += Start.PX_Korrektur
            SpaltenOffset += (Start.PY_Korrektur * -1)
            D1 += (Start.PY_Korrektur * -1)
            D2 += (Start.PY_Korrektur * -1)
            D3 += (Start.PY_Korrektur * -1)
            D4 += (Start.PY_Korrektur * -1)
        End If

        ' DemoDruck runs after the background and before any data, so the form image cannot cover
        ' what it draws.
        DemoDruck(e, False, False)

        '1. Name:
        'Name
        g.DrawString(Start.Erwerber(DS).Nachname, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset, SpaltenOffset)

        'Vorname
        If Start.Erwerber(DS).Titel <> "" Then
            ' When a title is present, it is placed before the first name in the same field,
            ' separated by a single space.
            ZeileDaten = Start.Erwerber(DS).Titel & " " & Start.Erwerber(DS).Vorname
        Else
            ZeileDaten = Start.Erwerber(DS).Vorname
        End If

        g.DrawString(ZeileDaten, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 82, SpaltenOffset)

        'Geburtstag
        ZeileDaten = Start.ClassProgs.DatumohnePunkte(Start.Erwerber(DS).dtGeburt)
        ' The date string is drawn one character per box, 4 mm apart. The loop reads characters 0
        ' to 7, so DatumohnePunkte must return at least eight characters. With no correction the
        ' boxes run from x = 160.5 to 188.5 mm.
        Dim xAbst As Single = 0
        Prüferoffset = 0
        While Prüferoffset <= 7 'Spalte 1
            g.DrawString(ZeileDaten.Substring(Prüferoffset, 1), Start.pr.Font14B, Start.pr.FColor, ZeilenOffset + 153 + xAbst, SpaltenOffset - 1)
            xAbst += 4
            Prüferoffset += 1
        End While

        '2. Adresse:
        'Adresse im PrKarten-Formular eintragen
        '2.1 Straße
        g.DrawString(Start.Erwerber(DS).Weg, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset, SpaltenOffset + 8)

        '2.2 Verein/Firma etc.
        If Start.flag_PlusVersion Or UCase(Start.Kundendaten.Name) = "MAX MUSTERMANN" Then
            ' Two cases print the entrant's own Sparte: the Plus version, and the one customer
            ' name compared here, matched case-insensitively through UCase. All other
            ' installations print their own organisation and club number instead.
            g.DrawString(Start.Erwerber(DS).Sparte, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 82, SpaltenOffset + 8)
        Else 'nur Daten des eigenen Vereins übernehmen
            g.DrawString(Start.Kundendaten.Organisation, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 82, SpaltenOffset + 8)
            Start.pr.Right("Nr.: " & Start.Kundendaten.Vereinsnummer, ZeilenOffset + 188, SpaltenOffset + 8, Start.pr.Font10B, e)
        End If

        '***************************
        '2.3 Ort
        g.DrawString(Start.Erwerber(DS).Ort, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset, SpaltenOffset + 16)

        '2.4 evtl.Telefon + Email
        If Not DSA.flag_PK_ohne_TelundMail_drucken Then
            ' Both values go into one field separated by " / ". The line is left out completely
            ' when DSA.flag_PK_ohne_TelundMail_drucken is set.
            g.DrawString(Start.Erwerber(DS).Telefon & "  /  " & Start.Erwerber(DS).EMail, Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 82, SpaltenOffset + 16)
        End If

        '4. Alter:
        'Alter im PrKarten-Formular eintragen
        If Start.Erwerber(DS).intAlter > 9 Then
            ' A two-digit age is split into its digits with two spaces between them, so each digit
            ' lands in its own box. For example, 34 becomes "3  4". Only the first two characters
            ' are used, so a third digit would not appear. Ages below 10 are printed as they are.
            g.DrawString(CStr(Start.Erwerber(DS).intAlter).Substring(0, 1) & "  " & CStr(Start.Erwerber(DS).intAlter).Substring(1, 1), Start.pr.Font16B, Start.pr.FColor, ZeilenOffset + 40, SpaltenOffset + 27)
        Else
            g.DrawString(CStr(Start.Erwerber(DS).intAlter), Start.pr.Font16B, Start.pr.FColor, ZeilenOffset + 40, SpaltenOffset + 27)
        End If

        '8. Geschlecht:
        ZeileDaten = "M"
        ' Only byGeschlecht 0 gives "W"; any other value keeps the default "M".
        If Start.Erwerber(DS).byGeschlecht = 0 Then 'weiblich
            ZeileDaten = "W"
        End If

        g.DrawString(ZeileDaten, Start.pr.Font14B, Start.pr.FColor, ZeilenOffset + 102.5, SpaltenOffset + 27)

        '9. Jahr:
        'Jahr im PrKarten-Formular eintragen
        g.DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) & "   " & CStr(DSA.akt_Jahr).Substring(3, 1), Start.pr.Font14B, Start.pr.FColor, ZeilenOffset + 30.5, SpaltenOffset + 35)

        '12. Urkunden des Vorjahres:
        'Urkunden Vorjahr im PrKarten-Formular eintragen
        xAbst = 0
        ' Like the current year above, which needs four characters in akt_Jahr, the last
        ' certificate year is drawn digit by digit. Its four characters go into boxes 6 mm apart
        ' starting at x + 109. Nothing is drawn for 0, but xAbst still advances, and a positive
        ' value must have at least four digits.
        For Prüferoffset = 1 To 4
            If Start.Erwerber(DS).intLetzteUrkundeJahr > 0 Then 'mit dem Urkundendruck wird nur im darauf folgeden Jahr abgefragt.
                g.DrawString(CStr(Start.Erwerber(DS).intLetzteUrkundeJahr).Substring(Prüferoffset - 1, 1), Start.pr.Font14B, Start.pr.FColor, ZeilenOffset + xAbst + 109, SpaltenOffset + 35)
            End If
            xAbst += 6
        Next

        'interne P-Karten-Nr. eintragen
        '2021-05-15
        If Start.Einstellungen.InternePK_auf_PK_drucken And Start.Erwerber(DS).PKintern <> "" Then
            ' The internal card number is printed only when the setting is on and the entrant
            ' actually has one.
            Start.pr.Right("interne ID-Nr.: " & Start.Erwerber(DS).PKintern, ZeilenOffset + 131, SpaltenOffset + 44, Start.pr.Font9B, e)
        End If

        '33. Nummer des DOSB
        If Start.Erwerber(DS).intID_DOSB > 0 Then
            ' A DOSB number of 0 or less counts as not assigned and leaves the field empty.
            g.DrawString(CStr(Start.Erwerber(DS).intID_DOSB), Start.pr.Font12B, Start.pr.FColor, ZeilenOffset, SpaltenOffset + 44)
        End If

        '34. DSA-Abzeichen
        'DSA-Abzeichen im PrKarten-Formular eintragen
        Dim byAbz As Byte = Start.Erwerber(DS).byDSAsJug
        ' Entrants older than 17 show the adult badge count; all others show the youth count.
        If Start.Erwerber(DS).intAlter > 17 Then
            byAbz = Start.Erwerber(DS).byDSAsErw
        End If

        ' A two-digit count is split like the age, starting further left. With no correction, 12
        ' is drawn as "1  2" at x = 183 mm, while a single digit goes into the right box at x =
        ' 188.5 mm.
        If byAbz > 9 Then
            g.DrawString(CStr(byAbz).Substring(0, 1) & "  " & CStr(byAbz).Substring(1, 1), Start.pr.Font14B, Start.pr.FColor, ZeilenOffset + 175.5, SpaltenOffset + 42.5)
        Else
            g.DrawString(CStr(byAbz), Start.pr.Font14B, Start.pr.FColor, ZeilenOffset + 181, SpaltenOffset + 42.5)
        End If

        '34a DSA-Abzeichen-Bestellung
        If Not DSA.flag_PK_als_Laufzettel Then
            ' One cross marks that any of the three adult badge levels is ordered. In Laufzettel
            ' mode no order information is printed at all.
            If Start.Bestellungen(DS).AbzBronzeErw Or Start.Bestellungen(DS).AbzSilberErw Or Start.Bestellungen(DS).AbzGoldErw Then
                g.DrawString("X", Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 174, SpaltenOffset + 26)
            End If

            ' A non-empty order text first gets a white rectangle drawn over the target area, then
            ' a cross and the text without its first two characters. The rectangle uses fixed page
            ' coordinates, so the correction values do not move it.
            If FuncAbzeichenBestellung(DS) <> "" Then
                g.FillRectangle(Brushes.White, New Rectangle(144, 65, 50, 4))
                g.DrawString("X", Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 174, SpaltenOffset + 30.5)
                Start.pr.Right(FuncAbzeichenBestellung(DS).Substring(2), ZeilenOffset + 185, SpaltenOffset + 38, Start.pr.Font8B, e)
            End If
        End If

        '35. Sportdisziplin:
        '    Prüferdaten:
        'Häkchen über Bronze, Silber, Gold
        xAbst = 0
        ' Each byStufe value from 1 to 3 puts one cross into the column 5 mm further right per
        ' level. For example, byStufe2 = 2 draws at x = 7.5 + 114 + 5 = 126.5 mm and y = D2 + 13 =
        ' 135 mm. A value of 0, or one above 3, draws no cross in that block.
        For Prüferoffset = 1 To 3
            If Start.Sportwerte(DS).byStufe1 = Prüferoffset Then g.DrawString("X", Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 114 + xAbst, D1 + 13)
            If Start.Sportwerte(DS).byStufe2 = Prüferoffset Then g.DrawString("X", Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 114 + xAbst, D2 + 13)
            If Start.Sportwerte(DS).byStufe3 = Prüferoffset Then g.DrawString("X", Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 114 + xAbst, D3 + 9)
            If Start.Sportwerte(DS).byStufe4 = Prüferoffset Then g.DrawString("X", Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 114 + xAbst, D4 + 18)
            xAbst += 5
        Next
        ' From here on the x position is absolute, with the result column 120 mm from the left
        ' plus PX_Korrektur on a pre-printed card, and no longer builds on the earlier ZeilenOffset.
        ZeilenOffset = 120 + If(Start.flag_PK_auf_Original, PX_Korrektur, 0)
        ' Each pass draws one discipline block: examiner data first, then the result placed by
        ' discipline name, then a text-entry note. A block with an empty discipline name stays
        ' blank.
        For ii = 1 To 4
            Select Case ii
                Case Is = 1
                    'neue Prüferdaten
                    'für die Disziplin sind keine Prüfer vorhanden...Disziplin wird nicht angezeigt = falsche Prüfung der Docs aus dem Gericht
                    'die Prüfer wurden gelöscht, sind aber auf Grund alter Abnahmedaten noch in den Sportwerten vorhanden.
                    If Not Start.Sportwerte(DS).Disziplin1 = "" Then
                        ' The examiner details, signature, place and date are left out in
                        ' Laufzettel mode. In that case the Prüferoffset check in the swimming
                        ' branch below is skipped as well.
                        If Not DSA.flag_PK_als_Laufzettel Then
                            ' Linear search of the examiner table by Kürzel. Exit For stops at the
                            ' first match, and an unmatched Kürzel prints no examiner details.
                            For Prüferoffset = 0 To DSA.maxPrüfer
                                If Start.Sportwerte(DS).Prüfer1 = Start.Prüfer(Prüferoffset).Kürzel Then
                                    ' A signature is drawn only when the option is on and a file
                                    ' named Prüfer_Unterschrift_<Kürzel>.tif exists in the data
                                    ' folder.
                                    If File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                        PrüferUnterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif")
                                        g.DrawImage(PrüferUnterschrift, ZeilenOffset + 20, D1 + 2, 40, 10)
                                    End If
                                    Start.pr.Center(Start.Prüfer(Prüferoffset).Name, ZeilenOffset + 38, D1 + 10, Start.pr.Font9, e)
                                    g.DrawString(Start.Prüfer(Prüferoffset).Lizenz, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 17, D1 + 18)
                                    g.DrawString(Start.Sportwerte(DS).AbnahmeOrt1, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 17, D1 + 22)
                                    ' The current year is appended directly to Abnahmedatum1 with
                                    ' no separator in between.
                                    g.DrawString(Start.Sportwerte(DS).Abnahmedatum1 & DSA.akt_Jahr, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 17, D1 + 27)
                                    Exit For
                                End If
                            Next Prüferoffset
                        End If

                        'Disziplinen
                        Select Case Start.Sportwerte(DS).Disziplin1
                            ' For the three track runs, the first five characters of the name are
                            ' printed as a label beside the value; for example, "800m Lauf" gives
                            ' "800m ". The other runs below have their own fixed rows and get only
                            ' the value.
                            Case Is = "800m Lauf"
                                g.DrawString(Start.Sportwerte(DS).Disziplin1.Substring(0, 5), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D1)
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1, Start.pr.Font10, e)
                            Case Is = "1000m Lauf"
                                g.DrawString(Start.Sportwerte(DS).Disziplin1.Substring(0, 5), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D1)
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1, Start.pr.Font10, e)
                            Case Is = "3000m Lauf"
                                g.DrawString(Start.Sportwerte(DS).Disziplin1.Substring(0, 5), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D1)
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1, Start.pr.Font10, e)
                            Case Is = "10000m Lauf"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1 + 4, Start.pr.Font10, e)
                            Case Is = "Dauer-/Geländelauf"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1 + 8, Start.pr.Font10, e)
                            Case Is = "7,5 km Walking"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1 + 13, Start.pr.Font10, e)
                        End Select

                        ' These substring tests run in addition to the Select above. The label
                        ' drops the first ten characters of the name, so a matching name must be
                        ' at least that long.
                        If Start.Sportwerte(DS).Disziplin1.Contains("Schwimmen") Then
                            g.DrawString(Start.Sportwerte(DS).Disziplin1.Substring(10), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D1 + 18)
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1 + 17, Start.pr.Font10, e)
                            ' A Prüferoffset of at most maxPrüfer means the search above found the
                            ' examiner. That examiner's name, licence and signature are then kept
                            ' for the swim-proof block.
                            If Not DSA.flag_PK_als_Laufzettel AndAlso Prüferoffset <= DSA.maxPrüfer Then
                                PrüferName = Start.Prüfer(Prüferoffset).Name
                                PrüferLiz = Start.Prüfer(Prüferoffset).Lizenz
                                PrüferUnterschrift_Schwimmen = PrüferUnterschrift
                            End If
                        ElseIf Start.Sportwerte(DS).Disziplin1.Contains("Radfahren") Then
                            ' The cycling label sits 2 mm further left than the other block 1
                            ' labels.
                            g.DrawString(Start.Sportwerte(DS).Disziplin1.Substring(10), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 82, D1 + 22)
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert1), ZeilenOffset, D1 + 22, Start.pr.Font10, e)
                        End If

                        ' A first character from A to Z marks a text entry rather than a measured
                        ' value; it is printed as value/discipline in a small font. An empty Wert1
                        ' gives an empty first character and is not marked.
                        ZeileDaten = Microsoft.VisualBasic.Left(Start.Sportwerte(DS).Wert1, 1)
                        If UCase(ZeileDaten) >= "A" And UCase(ZeileDaten) <= "Z" Then
                            g.DrawString(Start.Sportwerte(DS).Wert1 & "/" & Start.Sportwerte(DS).Disziplin1, Start.pr.Font7, Start.pr.FColor, ZeilenOffset - 49, D1 + 27)
                        End If
                    End If

                ' The previous block's signature is disposed unless it is also the swimming
                ' signature, which must survive until the swim block. Setting the variable to
                ' Nothing prevents a second Dispose in the cleanup at the end.
                Case Is = 2
                    If PrüferUnterschrift IsNot Nothing AndAlso PrüferUnterschrift IsNot PrüferUnterschrift_Schwimmen Then PrüferUnterschrift.Dispose()
                    PrüferUnterschrift = Nothing
                    If Not Start.Sportwerte(DS).Disziplin2 = "" Then
                        If Not DSA.flag_PK_als_Laufzettel Then
                            'neue Prüferdaten
                            For Prüferoffset = 0 To DSA.maxPrüfer
                                If Start.Sportwerte(DS).Prüfer2 = Start.Prüfer(Prüferoffset).Kürzel Then
                                    If File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                        PrüferUnterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif")
                                        ' In blocks 2 and 3 the signature is drawn 35 mm wide
                                        ' instead of 40 mm.
                                        g.DrawImage(PrüferUnterschrift, ZeilenOffset + 20, D2 + 2, 35, 10)
                                    End If
                                    Start.pr.Center(Start.Prüfer(Prüferoffset).Name, ZeilenOffset + 38, D2 + 11, Start.pr.Font9, e)
                                    g.DrawString(Start.Prüfer(Prüferoffset).Lizenz, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 17, D2 + 19)
                                    g.DrawString(Start.Sportwerte(DS).AbnahmeOrt2, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 17, D2 + 23)
                                    g.DrawString(Start.Sportwerte(DS).Abnahmedatum2 & DSA.akt_Jahr, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 17, D2 + 27)
                                    Exit For
                                End If
                            Next Prüferoffset
                        End If
                        Select Case Start.Sportwerte(DS).Disziplin2
                            ' Only the two ball throws print the full discipline name as a label.
                            ' The medicine ball and standing jump rows get the value alone.
                            Case Is = "Schlagball 80gr"
                                g.DrawString(Start.Sportwerte(DS).Disziplin2, Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 71, D2)
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert2), ZeilenOffset, D2, Start.pr.Font10, e)
                            Case Is = "Wurfball 200gr"
                                g.DrawString(Start.Sportwerte(DS).Disziplin2, Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 71, D2)
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert2), ZeilenOffset, D2, Start.pr.Font10, e)
                            Case Is = "Medizinballwurf 2kg"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert2), ZeilenOffset, D2 + 4, Start.pr.Font10, e)
                            Case Is = "Standweitsprung"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert2), ZeilenOffset, D2 + 17, Start.pr.Font10, e)
                        End Select
                        ' The label for the shot put drops the first eleven characters of the name
                        ' and sits 1 mm below the value.
                        If InStr(Start.Sportwerte(DS).Disziplin2, "Kugel") <> 0 Then
                            g.DrawString(Start.Sportwerte(DS).Disziplin2.Substring(11), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D2 + 9)
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert2), ZeilenOffset, D2 + 8, Start.pr.Font10, e)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin2, "Stein") <> 0 Then
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert2), ZeilenOffset, D2 + 13, Start.pr.Font10, e)
                            g.DrawString(Start.Sportwerte(DS).Disziplin2.Substring(13), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D2 + 13)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin2, "Turnen") <> 0 Then
                            g.DrawString(Start.Sportwerte(DS).Disziplin2.Substring(11, 1) & "    " & Start.strUrkAbk(Start.Sportwerte(DS).byStufe2), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 60, D2 + 22.5)
                            g.DrawString(Start.strUrkunde(CInt(Start.Sportwerte(DS).Wert2)), Start.pr.Font10, Start.pr.FColor, ZeilenOffset - 46, D2 + 22.5)
                        End If

                        ' Same letter test as in block 1, with the note drawn at x - 50 and y D2 +
                        ' 28.
                        ZeileDaten = Microsoft.VisualBasic.Left(Start.Sportwerte(DS).Wert2, 1)
                        If UCase(ZeileDaten) >= "A" And UCase(ZeileDaten) <= "Z" Then
                            g.DrawString(Start.Sportwerte(DS).Wert2 & "/" & Start.Sportwerte(DS).Disziplin2, Start.pr.Font7, Start.pr.FColor, ZeilenOffset - 50, D2 + 28)
                        End If
                    End If

                Case Is = 3
                    If PrüferUnterschrift IsNot Nothing AndAlso PrüferUnterschrift IsNot PrüferUnterschrift_Schwimmen Then PrüferUnterschrift.Dispose()
                    PrüferUnterschrift = Nothing
                    If Not Start.Sportwerte(DS).Disziplin3 = "" Then
                        If Not DSA.flag_PK_als_Laufzettel Then
                            'neue Prüferdaten
                            For Prüferoffset = 0 To DSA.maxPrüfer
                                If Start.Sportwerte(DS).Prüfer3 = Start.Prüfer(Prüferoffset).Kürzel Then
                                    If File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                        PrüferUnterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif")
                                        ' In block 3 the signature sits at D3 itself, while the
                                        ' other blocks add an offset.
                                        g.DrawImage(PrüferUnterschrift, ZeilenOffset + 22, D3, 35, 10)
                                    End If
                                    Start.pr.Center(Start.Prüfer(Prüferoffset).Name, ZeilenOffset + 38, D3 + 6, Start.pr.Font9, e)
                                    g.DrawString(Start.Prüfer(Prüferoffset).Lizenz, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 16, D3 + 14)
                                    g.DrawString(Start.Sportwerte(DS).AbnahmeOrt3, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 16, D3 + 18)
                                    g.DrawString(Start.Sportwerte(DS).Abnahmedatum3 & DSA.akt_Jahr, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 16, D3 + 22.5)
                                    Exit For
                                End If
                            Next Prüferoffset
                        End If

                        Select Case Start.Sportwerte(DS).Disziplin3
                            ' Only the exact name "Schwimmen 25m" hands its examiner to the
                            ' swim-proof block. If block 1 already set a swimming examiner, this
                            ' overwrites it.
                            Case Is = "Schwimmen 25m"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert3), ZeilenOffset, D3 + 4, Start.pr.Font10, e)
                                If Not DSA.flag_PK_als_Laufzettel AndAlso Prüferoffset <= DSA.maxPrüfer Then
                                    PrüferName = Start.Prüfer(Prüferoffset).Name
                                    PrüferLiz = Start.Prüfer(Prüferoffset).Lizenz
                                    PrüferUnterschrift_Schwimmen = PrüferUnterschrift
                                End If
                        End Select
                        ' The running label drops the first seven characters of the name.
                        If InStr(Start.Sportwerte(DS).Disziplin3, "Laufen") <> 0 Then
                            g.DrawString(Start.Sportwerte(DS).Disziplin3.Substring(7), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D3)
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert3), ZeilenOffset, D3, Start.pr.Font10, e)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin3, "Radfahren") <> 0 Then
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert3), ZeilenOffset, D3 + 9, Start.pr.Font10, e)
                            g.DrawString(Start.Sportwerte(DS).Disziplin3.Substring(10), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 80, D3 + 9)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin3, "Turnen") <> 0 Then
                            g.DrawString(Start.Sportwerte(DS).Disziplin3.Substring(11, 1) & "    " & Start.strUrkAbk(Start.Sportwerte(DS).byStufe3), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 60, D3 + 13.5)
                            g.DrawString(Start.strUrkunde(CInt(Start.Sportwerte(DS).Wert3)), Start.pr.Font10, Start.pr.FColor, ZeilenOffset - 46, D3 + 13.5)
                        End If

                        ' In block 3 a text entry is printed in bold 8-point with two spaces
                        ' instead of a slash, lower on the block at D3 + 31.
                        ZeileDaten = Microsoft.VisualBasic.Left(Start.Sportwerte(DS).Wert3, 1)
                        If UCase(ZeileDaten) >= "A" And UCase(ZeileDaten) <= "Z" Then
                            g.DrawString(Start.Sportwerte(DS).Wert3 & "  " & Start.Sportwerte(DS).Disziplin3, Start.pr.Font8B, Start.pr.FColor, ZeilenOffset - 23, D3 + 31)
                        End If
                    End If

                Case Is = 4
                    '25.02.2013 änderungen Juli 2012
                    If PrüferUnterschrift IsNot Nothing AndAlso PrüferUnterschrift IsNot PrüferUnterschrift_Schwimmen Then PrüferUnterschrift.Dispose()
                    PrüferUnterschrift = Nothing
                    If Not Start.Sportwerte(DS).Disziplin4 = "" Then
                        If Not DSA.flag_PK_als_Laufzettel Then
                            'neue Prüferdaten
                            For Prüferoffset = 0 To DSA.maxPrüfer
                                If Start.Sportwerte(DS).Prüfer4 = Start.Prüfer(Prüferoffset).Kürzel Then
                                    If File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif") And Start.DSA.flag_Prüferunterschrift_nutzen Then
                                        PrüferUnterschrift = Image.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(Prüferoffset).Kürzel & ".tif")
                                        ' In block 4 the signature starts 7 mm below D4 and is 40
                                        ' mm wide.
                                        g.DrawImage(PrüferUnterschrift, ZeilenOffset + 22, D4 + 7, 40, 10)
                                    End If
                                    Start.pr.Center(Start.Prüfer(Prüferoffset).Name, ZeilenOffset + 40, D4 + 15, Start.pr.Font9, e)
                                    g.DrawString(Start.Prüfer(Prüferoffset).Lizenz, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 16, D4 + 23)
                                    g.DrawString(Start.Sportwerte(DS).AbnahmeOrt4, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 16, D4 + 27)
                                    g.DrawString(Start.Sportwerte(DS).Abnahmedatum4 & DSA.akt_Jahr, Start.pr.Font9, Start.pr.FColor, ZeilenOffset + 16, D4 + 31.5)
                                    Exit For
                                End If
                            Next Prüferoffset
                        End If
                        ' This Select tests exact names, and the ElseIf chain below tests
                        ' substrings independently. A name can therefore produce a value from
                        ' both. Within the chain only the first match counts, so Hochsprung is
                        ' tested before Weitsprung.
                        Select Case Start.Sportwerte(DS).Disziplin4
                            Case Is = "Zonenweitsprung"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert4), ZeilenOffset, D4 + 9, Start.pr.Font10, e)
                            Case Is = "Zonenweitwurf"
                                Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert4), ZeilenOffset, D4 + 13, Start.pr.Font10, e)
                        End Select

                        If InStr(Start.Sportwerte(DS).Disziplin4, "Hochsprung") <> 0 Then
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert4), ZeilenOffset, D4, Start.pr.Font10, e)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin4, "Weitsprung") <> 0 Then
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert4), ZeilenOffset, D4 + 4, Start.pr.Font10, e)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin4, "ball") <> 0 Then
                            Start.pr.Right(FuncWertenach_Prüfkarte_wandeln(Start.Sportwerte(DS).Wert4), ZeilenOffset, D4 + 17, Start.pr.Font10, e)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin4, "Seil") <> 0 Then
                            ' The rope-skipping value is printed as stored, without
                            ' FuncWertenach_Prüfkarte_wandeln. The label drops the first six
                            ' characters of the name.
                            g.DrawString(Start.Sportwerte(DS).Disziplin4.Substring(6), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 62, D4 + 22)
                            Start.pr.Right(Start.Sportwerte(DS).Wert4, ZeilenOffset, D4 + 22, Start.pr.Font10, e)

                        ElseIf InStr(Start.Sportwerte(DS).Disziplin4, "Turnen") <> 0 Then
                            g.DrawString(Start.Sportwerte(DS).Disziplin4.Substring(11, 1) & "    " & Start.strUrkAbk(Start.Sportwerte(DS).byStufe4), Start.pr.Font8, Start.pr.FColor, ZeilenOffset - 60, D4 + 27)
                            g.DrawString(Start.strUrkunde(CInt(Start.Sportwerte(DS).Wert4)), Start.pr.Font10, Start.pr.FColor, ZeilenOffset - 46, D4 + 27)
                        End If

                        ' Same letter test as the other blocks, drawn at x - 48 and y D4 + 33.
                        ZeileDaten = Microsoft.VisualBasic.Left(Start.Sportwerte(DS).Wert4, 1)
                        If UCase(ZeileDaten) >= "A" And UCase(ZeileDaten) <= "Z" Then
                            g.DrawString(Start.Sportwerte(DS).Wert4 & "/" & Start.Sportwerte(DS).Disziplin4, Start.pr.Font7, Start.pr.FColor, ZeilenOffset - 48, D4 + 33)
                        End If
                    End If

            End Select
        Next

        'Prüfername und Prüferlizenz
        ZeilenOffset = 10 + If(Start.flag_PK_auf_Original, PX_Korrektur, 0)
        ' The swim block and the bottom section use absolute bases of x = 10 and y = 225 mm,
        ' shifted only on an original card. For example, a PY_Korrektur of 2 gives y = 223.
        SpaltenOffset = 225 + If(Start.flag_PK_auf_Original, PY_Korrektur * -1, 0)
        'meint die Unterschrift, mit der bestätigt wird, dass der oder die Teilnehmer_in geschwommen ist.
        If Start.Erwerber(DS).bySchwimmnachweisOK = 1 Then
            ' The whole swim-proof block is printed only when bySchwimmnachweisOK equals 1. Any
            ' other value leaves it blank, and the order marks below keep the uncorrected
            ' SpaltenOffset only through this same base.
            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset, SpaltenOffset)

            g.DrawString("bis " & CStr(Start.Erwerber(DS).intSchwimmnachweis_bis), Start.pr.Font10, Start.pr.FColor, ZeilenOffset + 55, SpaltenOffset)

            ' The second cross goes 9.5 mm down for entrants older than 17 and 4.5 mm down for all
            ' others.
            If Start.Erwerber(DS).intAlter > 17 Then
                g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset, SpaltenOffset + 9.5)
            Else
                g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset, SpaltenOffset + 4.5)
            End If

            'Kundenwunsch: letzter Schwimmabnahmetag = Ausstellungsdatum.
            g.DrawString(CStr(Start.Erwerber(DS).dtSchwimmnachweis_am), Start.pr.Font12B, Start.pr.FColor, ZeilenOffset + 90, SpaltenOffset + 1)
            ' This is the print date in the short date format of the current culture. It is
            ' separate from dtSchwimmnachweis_am above it.
            g.DrawString(System.DateTime.Today.ToString("d"), Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 148, SpaltenOffset + 10)

            ' The fallbacks run only if no swimming discipline in blocks 1 or 3 supplied an
            ' examiner. First comes the entrant's Prüfer_für_Unterschrift Kürzel, then the fourth
            ' field of Schwimmnachweis_Art.
            If PrüferName = "" Then
                'Der Schwimmprüfer wird direkt beim Prüfer in der Nachweisliste eingetragen.
                If Start.Erwerber(DS).Prüfer_für_Unterschrift <> "" Then
                    ' flag_Prüfer_für_Unterschrift is set as soon as a Kürzel is given, even if it
                    ' matches no examiner, so the split fallback below is skipped in that case.
                    flag_Prüfer_für_Unterschrift = True
                    For i = 0 To DSA.maxPrüfer
                        If Start.Erwerber(DS).Prüfer_für_Unterschrift = Start.Prüfer(i).Kürzel Then
                            PrüferName = Start.Prüfer(i).Name
                            PrüferLiz = Start.Prüfer(i).Lizenz
                            ' The signature is loaded here without checking
                            ' flag_Prüferunterschrift_nutzen. That check happens before drawing,
                            ' further below.
                            If File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(i).Kürzel & ".tif") Then PrüferUnterschrift_Schwimmen = Image.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(i).Kürzel & ".tif")
                            Exit For
                        End If
                    Next i
                End If
                ' The second fallback applies only when Schwimmnachweis_Art names swimming and no
                ' Kürzel was given. The value is split on "*", and only a value with exactly four
                ' parts is used; the part at index 3 is compared with the examiner Kürzel.
                If Start.Erwerber(DS).Schwimmnachweis_Art.Contains("Schwimmen") And Not flag_Prüfer_für_Unterschrift Then
                    Dim res() As String = Split(Start.Erwerber(DS).Schwimmnachweis_Art, "*")
                    Dim anz As Byte = CByte(res.Count)
                    If res.Count = 4 Then '12.03.2018
                        For i = 0 To DSA.maxPrüfer
                            If res(3) = Start.Prüfer(i).Kürzel Then
                                PrüferName = Start.Prüfer(i).Name
                                PrüferLiz = Start.Prüfer(i).Lizenz
                                If File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(i).Kürzel & ".tif") Then PrüferUnterschrift_Schwimmen = Image.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(i).Kürzel & ".tif")
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            ' The swim signature is drawn only with the option on and an image loaded by any of
            ' the three lookups. Name and licence below are drawn even when empty.
            If Start.DSA.flag_Prüferunterschrift_nutzen And PrüferUnterschrift_Schwimmen IsNot Nothing Then g.DrawImage(PrüferUnterschrift_Schwimmen, ZeilenOffset + 135, SpaltenOffset - 1, 38, 8)

            Start.pr.Center(PrüferName, ZeilenOffset + 155, SpaltenOffset + 4, Start.pr.Font8B, e)
            g.DrawString(PrüferLiz, Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 91, SpaltenOffset + 11)

        End If

        '38. Abzeichen:
        'Abzeichen im PrKarten-Formular eintragen
        ZeilenOffset += 5

        ' The bottom section uses x base 15 mm, 5 more than the swim block, plus the correction.
        ' The point sum adds the four levels, so with levels 1 to 3 it ranges from 0 to 12.
        If Not DSA.flag_PK_als_Laufzettel Then
            '38a Summe Punkte
            g.DrawString(CStr(Start.Sportwerte(DS).byStufe1 + Start.Sportwerte(DS).byStufe2 + Start.Sportwerte(DS).byStufe3 + Start.Sportwerte(DS).byStufe4), Start.pr.Font16B, Start.pr.FColor, ZeilenOffset + 155, SpaltenOffset + 20)
            '38b bestellte Urkunden
            Select Case Start.Erwerber(DS).byUrkunde
                ' Each byUrkunde value selects a string of XXX groups. The spaces in it shift the
                ' groups onto different certificate boxes under the 16-point bold font.
                Case Is = 0 'ohne Urkunde
                    ZeileDaten = "XXX XXX XXX"
                Case Is = 1 'Gold
                    ZeileDaten = "       XXX XXX"
                Case Is = 2 'Bronze Turnur.
                    ZeileDaten = "XXX          XXX"
                Case Is = 3 'Turnur.
                    ZeileDaten = "XXX XXX"
            End Select
            g.DrawString(ZeileDaten, Start.pr.Font16B, Start.pr.FColor, ZeilenOffset + 138, SpaltenOffset + 27)
        Else

            ' The Laufzettel crosses use x base 8 mm, which is 15 - 7, plus the correction. The y
            ' positions come from the same D1 to D4 block starts as the filled-in card.
            ZeilenOffset -= 7
            'Disziplinen mit Häkchen als Laufzettel
            'alle Disziplinen laut Bedingungen ausgeben

            For i = 0 To Start.maxDisziplinen(Start.Erwerber(DS).byGeschlecht)
                ' The loop runs over every discipline defined for the entrant's gender. It skips
                ' any discipline handled "durch Verband" and any whose bronze condition for the
                ' entrant's age class is "x". byGruppe then decides which block the cross goes
                ' into.
                If Not Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i) = "durch Verband" And Not Start.strBedingungBronze(Start.Erwerber(DS).byGeschlecht, i, Start.Erwerber(DS).byAK) = "x" Then
                    If Start.byGruppe(Start.Erwerber(DS).byGeschlecht, i) = 1 Then
                        ' String.Contains is case-sensitive. A name spelled with a lowercase
                        ' "lauf", such as "Dauer-/Geländelauf", fails this test and is caught by
                        ' the "Gelände" test below. The 10000 m run is excluded here because it
                        ' has its own row.
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Lauf") And Not Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i) = "10000m Lauf" Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 67, D1, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 68, D1)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i) = "10000m Lauf" Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 68, D1 + 5)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Gelände") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 63, D1 + 9)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Walking") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 68, D1 + 14)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Schwimmen") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 67, D1 + 19, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 68, D1 + 19)
                        End If
                        ' The "Rad" test matches any cycling name. These tests are separate Ifs,
                        ' so a name matching several of them gets several crosses.
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Rad") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 67, D1 + 24, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 68, D1 + 24)
                        End If

                    End If

                    If Start.byGruppe(Start.Erwerber(DS).byGeschlecht, i) = 2 Then
                        ' Because the test is case-sensitive, "Medizinballwurf 2kg" does not match
                        ' "Wurf". It gets its cross from the "Medizin" test instead.
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Schlag") Or Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Wurf") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 71, D2, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 72, D2)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Medizin") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 72, D2 + 5)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Kugel") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 71, D2 + 10, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 72, D2 + 10)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Stein") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 71, D2 + 15, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 72, D2 + 15)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Stand") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 72, D2 + 19)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Turnen") Then
                            ' For gymnastics only the part of the name after its first seven
                            ' characters is printed, with no cross.
                            g.DrawString(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Substring(7), Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 67, D2 + 24)
                        End If

                    End If
                    ' Block 3 uses the same pattern 2 mm further left, with rows 5 mm apart
                    ' starting at D3.
                    If Start.byGruppe(Start.Erwerber(DS).byGeschlecht, i) = 3 Then
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Lauf") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 65, D3, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 66, D3)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Schwimmen") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 65, D3 + 5, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 66, D3 + 5)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Rad") Then
                            Start.pr.Right(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i), ZeilenOffset + 65, D3 + 10, Start.pr.Font8B, e)
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 66, D3 + 10)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Turnen") Then
                            g.DrawString(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Substring(7), Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 67, D3 + 15)
                        End If
                    End If
                    ' As in the other blocks, a name with a lowercase "weit", such as
                    ' "Zonenweitsprung", does not match "Weit". It gets its cross only from its
                    ' own exact test.
                    If Start.byGruppe(Start.Erwerber(DS).byGeschlecht, i) = 4 Then
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Hoch") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 69, D4)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Weit") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 69, D4 + 4)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Zonenweitsprung") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 65, D4 + 10)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Zonenweitwurf") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 69, D4 + 16)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Schleuder") Then
                            g.DrawString("X", Start.pr.Font10B, Start.pr.FColor, ZeilenOffset + 69, D4 + 18)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Seil") Then
                            ' The rope-skipping label drops the first six characters of the name
                            ' and sits further left than the other labels.
                            g.DrawString(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Substring(6), Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 48, D4 + 23.5)
                        End If
                        If Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Contains("Turnen") Then
                            g.DrawString(Start.strSportDisziplin(Start.Erwerber(DS).byGeschlecht, i).Substring(7), Start.pr.Font8B, Start.pr.FColor, ZeilenOffset + 67, D4 + 27.5)
                        End If
                    End If
                End If
            Next i

        End If
        ' The last block's signature is disposed first. The swimming signature is then disposed
        ' only if it is a different object, so an image shared by both is released only once.
        If PrüferUnterschrift IsNot Nothing Then PrüferUnterschrift.Dispose()
        If PrüferUnterschrift_Schwimmen IsNot Nothing AndAlso PrüferUnterschrift_Schwimmen IsNot PrüferUnterschrift Then PrüferUnterschrift_Schwimmen.Dispose()
        ' Setting False ends the print job after this single card.
        e.HasMorePages = False
        ' This only clears the local reference; the Graphics object itself is not disposed here.
        g = Nothing
    End Sub

End Class
