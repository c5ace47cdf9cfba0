' Prints one landscape A4 run sheet (Laufzettel) as a PrintPage handler, either for the athlete at
' index DS or as a blank form when flag_blanko_Laufzettel is set. The header shows personal data,
' age class, swimming proof and earlier badges, and the body has one framed block per performance
' group listing each discipline with its bronze//silber//gold requirements and three attempt
' columns. The class-level fields xGS and xAkKl select the discipline tables and are shared with
' other code. In next-year mode, DSA.akt_Jahr is raised and the value files may be reloaded while
' printing. Both are restored before the method returns.
Imports System.IO

Partial Public Class ClsDSA

    ''' <summary>
    ''' Draws everything with millimetre coordinates on a single page. PY is the running vertical
    ''' cursor: it is reset for the header and then advanced row by row through the group blocks.
    ''' </summary>
    Public Sub Drucken_Laufzettel_quer(sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)  ' Ausdruck Laufzettel als Blatt DIN A4 quer

        Dim flag_alteWerteladen As Boolean
        Dim A As String = ""      'Übergabe Sportlerdaten
        Dim DISZ As String = ""   'DSA_Disziplin
        Dim DIS As String = ""
        Dim ERF As String = ""
        Dim PKT As String = ""    'akt_Punktzahl
        Dim flagDruck As Boolean
        Dim flagZw As Boolean
        Dim PQ As Single
        Dim P0 As Single

        Dim strDist As String = ""

        Dim GruppeRand As New Pen(Color.Black, 0.5F)
        Dim G2 As Single = 0.0

        ' Header and demo overlay are drawn first, so the texts below are painted on top of them.
        ClassDSA.Drucken_Kopf(e, 8, 0, "", "")

        DemoDruck(e, True, True)

        PX = 10.0
        Dim graph As Graphics = e.Graphics
        ' Setting the unit to millimetres makes every coordinate and width below, such as 253 or
        ' 275, a value in mm on the A4 sheet.
        graph.PageUnit = GraphicsUnit.Millimeter
        PY = 10.0

        pr.LineH(10, PY, 253, e)

        Dim f7 As New Font("Comics Sans MS", 8, FontStyle.Bold)
        Dim drawformat As New StringFormat
        drawformat.FormatFlags = StringFormatFlags.DirectionVertical
        ' These three strings run vertically along the left edge at x = 6, 3 and 0 mm, outside the
        ' 10 mm margin used by the rest of the sheet.
        e.Graphics.DrawString("Die auf diesem Laufzettel erfasste Person wurde darauf hingewiesen, dass die personenbezogenen Daten zur Abrechnung, für Mitteilungen bezüglich des Deutschen Sportabzeichens", pr.Font7, pr.FColor, 6, 2, drawformat)
        e.Graphics.DrawString("und zu statistischen Zwecken in automatisierten Verfahren (Datenverarbeitung) vom DOSB bzw. den Landessportbünden und ihren Unterorganisationen verarbeitet werden.", pr.Font7, pr.FColor, 3, 2, drawformat)
        e.Graphics.DrawString("Eine Weitergabe der Daten an Dritte ist ausgeschlossen", pr.Font7B, pr.FColor, 0, 2, drawformat)

        If frm_Dateneingabe.chk_Text_auf_Laufzettel.Checked = True Then
            graph.DrawString(Kundendaten.strTextaufLaufzettel, pr.Font9, pr.FColor, 10, 6)
        End If

        If Not flag_blanko_Laufzettel Then
            ' Riege and start number are right-aligned at PX + 272 = 282 mm, above the top rule at
            ' PY = 10.
            If flag_Sportfestmodus_Riegen Then pr.Right("Riege: " & Erwerber(DS).intRiege, PX + 272, 4, pr.Font9B, e)
            If flag_Sportfestmodus_Startnummern Then pr.Right("Startnummer: " & Erwerber(DS).intStNr, PX + 272, 1, pr.Font9B, e)
        End If

        graph.DrawString("Ort:", pr.Font10B, pr.FColor, PX + 90, PY)
        graph.DrawString("Straße:", pr.Font10B, pr.FColor, PX + 84, PY + 4)
        graph.DrawString("Tel:", pr.Font10B, pr.FColor, PX + 160, PY)
        graph.DrawString("E-Mail:", pr.Font10B, pr.FColor, PX + 155, PY + 4)
        graph.DrawString("DS:", pr.Font10B, pr.FColor, PX + 230, PY - 4)
        graph.DrawString("ID-DOSB:", pr.Font10B, pr.FColor, PX + 218, PY)

        pr.LineH(10, PY + 8, 253, e)

        PY = 18
        graph.DrawString("Geburtsdatum:", pr.Font9B, pr.FColor, PX, PY)
        graph.DrawString("Alter:", pr.Font9B, pr.FColor, PX + 50, PY)
        graph.DrawString("Sparte:", pr.Font9B, pr.FColor, PX + 105, PY)
        graph.DrawString("Gruppe 1:", pr.Font9B, pr.FColor, PX + 154, PY)
        graph.DrawString("letztmalig:", pr.Font10B, pr.FColor, PX + 50, PY + 5)

        '-------------- Druck Sportler ----------------------

        If Not flag_blanko_Laufzettel Then
            PY = 10
            If Erwerber(DS).byBehindert > 0 Then
                ' A disability marker and its class are drawn next to the name when byBehindert is
                ' non-zero.
                e.Graphics.DrawImage(frm_Status.ImageList1.Images.Item(0), PX + 120, PY - 5)
                graph.DrawString(Erwerber(DS).BehinderungsKlasse, pr.Font12B, pr.FColor, PX + 125, PY - 5)
            End If

            If Erwerber(DS).flag_Fotosperre Then
                Dim Bild As Image
                ' The photo-ban icon is loaded from disk on every print and disposed at once, so
                ' the file stays unlocked between pages.
                Bild = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                Dim dest As New Rectangle(PX + 77, PY, 7, 7)
                e.Graphics.DrawImage(Bild, dest)
                Bild.Dispose()

            End If

            ' xGS and xAkKl are shared fields that select the gender table and the age-class
            ' column for every discipline lookup further down. In blank mode they are not set here
            ' and keep whatever values they already had.
            xGS = Erwerber(DS).byGeschlecht
            xAkKl = Erwerber(DS).byAK

            graph.DrawString(Erwerber(DS).Vorname & " " & UCase(Erwerber(DS).Nachname), pr.Font12B, pr.FColor, PX, PY + 1)

            graph.DrawString(DS, pr.Font9, pr.FColor, PX + 240, PY - 4)


            graph.DrawString(Erwerber(DS).Ort, pr.Font10, pr.FColor, PX + 97, PY)
            graph.DrawString(Erwerber(DS).Weg, pr.Font10, pr.FColor, PX + 97, PY + 4)
            graph.DrawString(Erwerber(DS).Telefon, pr.Font10, pr.FColor, PX + 168, PY)
            graph.DrawString(Erwerber(DS).EMail, pr.Font9, pr.FColor, PX + 168, PY + 4)

            graph.DrawString(Func_Sportler_ID_setzen(DS), pr.Font10, pr.FColor, PX + 235, PY)

            If Erwerber(DS).flag_Gast Then graph.DrawString("GAST", pr.Font12B, pr.FColor, PX + 240, PY + 4)

            PY = 18
            graph.DrawString("AK:", pr.Font9B, pr.FColor, PX + 73, PY)
            graph.DrawString(Erwerber(DS).dtGeburt, pr.Font10, pr.FColor, PX + 26, PY)

            If Not flag_nächstes_Jahr_drucken Then
                graph.DrawString(Erwerber(DS).intAlter, pr.Font10, pr.FColor, PX + 60, PY)  'Ausdruck des Alters
                graph.DrawString(Erwerber(DS).AK, pr.Font10, pr.FColor, PX + 80, PY)

            Else
                ' In next-year mode, the printed age is intAlter + 1 and the age class is derived
                ' from that age. Example: an athlete aged 17 is printed as 18 with the class
                ' ByAK_feststellen returns for 18, while the stored record is not changed.
                xAkKl = ClassDSA.ByAK_feststellen(Erwerber(DS).intAlter + 1)

                strDist = ClassDSA.StrAK_feststellen(xAkKl, Erwerber(DS).byGeschlecht)

                graph.DrawString(Erwerber(DS).intAlter + 1, pr.Font10, pr.FColor, PX + 60, PY)
                graph.DrawString(strDist, pr.Font10, pr.FColor, PX + 80, PY)

            End If

            graph.DrawString(Erwerber(DS).Sparte, pr.Font9, pr.FColor, PX + 117, PY)
            graph.DrawString(Erwerber(DS).Gruppe1, pr.Font9, pr.FColor, PX + 170, PY)

            graph.DrawString("Gruppe 2:", pr.Font9B, pr.FColor, PX + 154, PY + 5)
            graph.DrawString(Erwerber(DS).Gruppe2, pr.Font9, pr.FColor, PX + 170, PY + 5)

            graph.DrawString("Familie:", pr.Font10B, pr.FColor, PX + 105, PY + 5)
            If Erwerber(DS).byFamilie > 0 Then graph.DrawString(Erwerber(DS).byFamilie.ToString, pr.Font10, pr.FColor, PX + 118, PY + 5)

            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                graph.DrawString("Schwimmnachweis bis: " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10B, pr.FColor, PX + 218, PY + 3)
            Else
                graph.DrawString("Schwimmnachweis fehlt", pr.Font10B, pr.FColor, PX + 218, PY + 3)
            End If

            ' These are local copies, so the increments below only affect the printout and never
            ' the stored athlete record.
            Dim bKinder As Byte = Erwerber(DS).byDSAsJug
            Dim bErw As Byte = Erwerber(DS).byDSAsErw
            Dim iJahr As Integer = Erwerber(DS).intLetzteUrkundeJahr
            Dim sAbzeichen As String = Erwerber(DS).letzteUrkunde


            ' Only when byUrkunde is 1 to 3 are the counters raised by one. The year then becomes
            ' akt_Jahr, the year of this certificate.
            If flag_nächstes_Jahr_drucken = True Then
                If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                    bErw += 1     '   Urkunde wird als nächstes Jahr inkrementiert
                    bKinder += 1
                    iJahr = DSA.akt_Jahr
                    sAbzeichen = strUrkunde(Erwerber(DS).byUrkunde)
                End If
            End If


            ' The adult counter is shown from age 18 upward and the youth counter up to age 17. In
            ' next-year mode, the stored age still decides which counter is shown.
            If Erwerber(DS).intAlter > 17 Then
                graph.DrawString("bisher DSA Erw. erfüllt:", pr.Font9B, pr.FColor, PX, PY + 5)
                graph.DrawString(bErw, pr.Font9, pr.FColor, PX + 38, PY + 5)
            Else
                graph.DrawString("bisher DSA Jug. erfüllt:", pr.Font9B, pr.FColor, PX, PY + 5)
                graph.DrawString(bKinder, pr.Font9, pr.FColor, PX + 38, PY + 5)
            End If

            ' A last-certificate year of 0 means no earlier badge, so neither year nor level is
            ' printed.
            If iJahr > 0 Then
                graph.DrawString(sAbzeichen, pr.Font10, pr.FColor, PX + 84, PY + 5)
                graph.DrawString(iJahr, pr.Font10, pr.FColor, PX + 70, PY + 5)
            End If
        Else
            '--------------- Ausdruck für einzutragende Namen ---------------------------

            graph.DrawString("Name", pr.Font9B, pr.FColor, PX, 10)
            PY = 18
            ' On a blank sheet, the class label is "W" for xGS = 0 and "M" otherwise, followed by
            ' strAK of the current xAkKl, and is printed large at the right edge.
            If xGS = 0 Then
                A = "W" & strAK(xAkKl)
            Else
                A = "M" & strAK(xAkKl)
            End If
            graph.DrawString(A, pr.Font14B, pr.FColor, PX + 254, PY + 3)

            ' Age classes above 6 get the adult wording and all others the youth wording. This
            ' mirrors the age > 17 test used for filled sheets.
            If xAkKl > 6 Then


                graph.DrawString("bisher DSA Erw. erfüllt:", pr.Font9B, pr.FColor, PX, PY + 5)
            Else
                graph.DrawString("bisher DSA Jug. erfüllt:", pr.Font9B, pr.FColor, PX, PY + 5)
            End If

            graph.DrawString("in Bronze (    )   Silber (     )   Gold  (     )", pr.Font9B, pr.FColor, PX + 80, PY + 5)
            graph.DrawString("Schwimmnachweis vom:                       Art:", pr.Font9B, pr.FColor, PX + 145, PY + 5)
        End If

        If Not flag_blanko_Laufzettel Then
            If flag_nächstes_Jahr_drucken Then        ' Leistungen beziehen sich auf nächstes Jahr
                ' xAkKl is recomputed from next year's age so that the requirement columns read
                ' below belong to the coming age class.
                xAkKl = ClassDSA.ByAK_feststellen(Erwerber(DS).intAlter + 1)  ' Alter ändern
                strDist = ClassDSA.StrAK_feststellen(Erwerber(DS).byAK + 1, Erwerber(DS).byGeschlecht)

                ' The year must be raised before the file test, because the test and the reload
                ' both work with the raised year. flag_alteWerteladen records that a reload
                ' happened, so that the reload at the end runs only in that case.
                DSA.akt_Jahr += 1

                If File.Exists(ProgVariablen.PfadWertedateien & "Werte_M_DSA_" & DSA.akt_Jahr & ".txt") Then
                    WerteDateienDSA_undAKs_einlesen()  'Weil es mehrere Wertedateien für mehrere Jahre gibt, muss die Importdatei dazugelesen werden.
                    flag_alteWerteladen = True
                End If

                graph.DrawString("Disziplinen für " & DSA.akt_Jahr, pr.Font10B, pr.FColor, 70, 5)
            End If
        End If

        '   Funktionaufruf(Ort, linker Abstand , Höhe, Schriftart, ausgabe Device)

        pr.Right(strVersionWertedateien(xGS), PX + 195, PY - 17, pr.Font8, e)

        pr.LineH(10, PY + 9, 275, e)
        pr.LineH(10, PY + 9.5, 275, e)


        Dim zs As Single
        PY = 28
        ' RandOben is the top edge of the current group frame. It starts 4 mm below the column
        ' headings of each group.
        Dim RandOben As Single = PY + 4

        For G = 1 To maxGruppen
            ' This line is drawn at the same place on every pass of G, so it appears as a single
            ' divider at x = 65 mm.
            pr.LineV(65, 27.0, 168, e)        ' geht nur einmal
            zs = PY
            P0 = 55
            ' P0 steps 55, 122, 189, which places the three attempt headings at x = 65, 132 and
            ' 199 mm and their double separators at 130, 197 and 264 mm.
            For q = 1 To 3                          '3 Wertungen pro Zeile
                graph.DrawString("Leistung              Datum       Prüfer", pr.Font8, pr.FColor, PX + P0, PY)

                pr.LineV(75 + P0, 27.0, 168, e)
                pr.LineV(75 + (P0 + 0.5), 27.0, 168, e)
                P0 += 67

            Next q
            graph.DrawString("Bemerkung", pr.Font10, pr.FColor, PX + 255, PY)

            ' DISZ, PKT and DIS are cleared for each group so that a group without a reached level
            ' shows no value from the previous group.
            flagDruck = False
            DISZ = ""
            PKT = ""
            DIS = ""
            If Not flag_blanko_Laufzettel Then
                ' Each case fetches the discipline, value and level achieved for the group from
                ' Sportwerte. Groups beyond 4 keep the previous group's ERF label.
                Select Case G
                    Case 1
                        ERF = "Ausdauer"
                        RandOben = PY + 4
                        If Sportwerte(DS).byStufe1 > 0 And Not flag_blanko_Laufzettel Then

                            DISZ = Sportwerte(DS).Disziplin1
                            PKT = Sportwerte(DS).Wert1
                            DIS = strUrkunde(Sportwerte(DS).byStufe1)

                        End If
                    Case 2
                        ERF = "Kraft"
                        RandOben = PY + 4
                        If Sportwerte(DS).byStufe2 > 0 And Not flag_blanko_Laufzettel Then

                            DISZ = Sportwerte(DS).Disziplin2
                            PKT = Sportwerte(DS).Wert2
                            DIS = strUrkunde(Sportwerte(DS).byStufe2)
                        End If
                    Case 3
                        ERF = "Schnelligkeit"
                        RandOben = PY + 4
                        If Sportwerte(DS).byStufe3 > 0 And Not flag_blanko_Laufzettel Then

                            DISZ = Sportwerte(DS).Disziplin3
                            PKT = Sportwerte(DS).Wert3
                            DIS = strUrkunde(Sportwerte(DS).byStufe3)

                        End If
                    Case 4
                        ERF = "Koordination"
                        RandOben = PY + 4
                        If Sportwerte(DS).byStufe4 > 0 And Not flag_blanko_Laufzettel Then

                            DISZ = Sportwerte(DS).Disziplin4
                            PKT = Sportwerte(DS).Wert4
                            DIS = strUrkunde(Sportwerte(DS).byStufe4)

                        End If
                End Select
            End If

            graph.DrawString(ERF, pr.Font10B, pr.FColor, PX, PY)

            ' The reached level is shown in red beside the group name only for the current year,
            ' because in next-year mode last year's results do not count.
            If Not flag_blanko_Laufzettel And DIS <> "" And Not flag_nächstes_Jahr_drucken Then
                pr.Right_Red("erf.  " & DIS, PX + 53, PY, pr.Font9B, e)
            End If


            flagZw = True

            ' All disciplines of the gender table are scanned, including index
            ' maxDisziplinen(xGS). Only those assigned to group G are printed, and entries marked
            ' "durch Verband" are always skipped.
            For d = 0 To maxDisziplinen(xGS)                      '    Suche nach Sportdisziplinen

                If byGruppe(xGS, d) = G And strSportDisziplin(xGS, d) <> "durch Verband" Then

                    flagZw = True
                    ' Disciplines 230 to 233 are excluded normally. When flag_nur_erwLK_drucken is
                    ' set, only those four are printed and all others are skipped.
                    If flag_nur_erwLK_drucken = False AndAlso (intDisziplinNr(xGS, d) = 230 Or
                                    intDisziplinNr(xGS, d) = 231 Or intDisziplinNr(xGS, d) = 232 Or
                                        intDisziplinNr(xGS, d) = 233) Then flagZw = False

                    If flag_nur_erwLK_drucken = True Then
                        flagZw = False
                        If intDisziplinNr(xGS, d) = 230 Or intDisziplinNr(xGS, d) = 231 Or intDisziplinNr(xGS, d) = 232 Or intDisziplinNr(xGS, d) = 233 Then flagZw = True
                    End If

                    If flagZw Then

                        ' A bronze requirement of "x" means the discipline has no requirement for
                        ' this age class, so no row is printed for it.
                        If strBedingungBronze(xGS, d, xAkKl) <> "x" Then

                            graph.DrawString(strSportDisziplin(xGS, d), pr.Font9, pr.FColor, PX, PY + 4)
                            ' flagDruck records that the achieved discipline has its own row,
                            ' which suppresses the fallback value printed at the group head after
                            ' the loop.
                            If strSportDisziplin(xGS, d) = DISZ And Not flag_nächstes_Jahr_drucken Then
                                flagDruck = True

                            End If

                            If Not flag_blanko_Laufzettel Then


                                ' The best-results file is opened again for each printed
                                ' discipline row. Each line holds fields separated by ";": field 0
                                ' is compared numerically with DS, field 3 with the discipline
                                ' name, field 2 indexes the level names, and field 4 is the value.
                                If File.Exists(ProgVariablen.PfadDaten_besteDisziplinen) Then
                                    Dim sr As System.IO.StreamReader = Nothing
                                    sr = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten_besteDisziplinen)
                                    While sr.EndOfStream = False

                                        A = sr.ReadLine
                                        If A <> Nothing Then
                                            Dim fields() As String = Split(A, ";")

                                            If CDbl(fields(0)) = DS And strSportDisziplin(xGS, d) = fields(3) Then
                                                PQ = 0
                                                ' Turnen and Seil rows are pushed 4 mm lower, so the
                                                ' best result does not overlap the requirement line.
                                                If strSportDisziplin(xGS, d).Contains("Turnen") Or strSportDisziplin(xGS, d).Contains("Seil") Then
                                                    PQ = 4
                                                End If
                                                If Not flag_nächstes_Jahr_drucken Then
                                                    ' When the stored value equals this year's credited
                                                    ' value PKT, it is printed in red with the full
                                                    ' level name. Otherwise, it is printed in normal
                                                    ' colour with the abbreviation. In both cases,
                                                    ' reading stops at the first matching line.
                                                    If fields(4) = PKT Then
                                                        pr.Right_Red(strUrkunde(fields(2)) & " " & fields(4), PX + 55, PY + 4 + PQ, pr.Font8, e)
                                                        Exit While
                                                    Else
                                                        pr.Right(strUrkAbk(fields(2)) & " " & fields(4), PX + 55, PY + 4 + PQ, pr.Font8, e)
                                                        Exit While

                                                    End If
                                                End If
                                            End If
                                        End If

                                    End While

                                    sr.Close()
                                    sr.Dispose()

                                End If
                            End If

                            ' The unit suffix is appended to each of the three levels. Example:
                            ' Turnen with 10, 12 and 14 prints as 10P.//12P.//14P.
                            Dim xx As String = ""
                            If strSportDisziplin(xGS, d).Contains("Turnen") Then
                                xx = "P."
                            ElseIf strSportDisziplin(xGS, d).Contains("Seil") Then
                                xx = "x"
                            End If

                            A = ""

                            ' Kegeln puts the requirements right-aligned on the name line and
                            ' draws its own rule. PY -= 3 combined with the general 7.5 mm step
                            ' gives the row only 4.5 mm of height.
                            If strSportDisziplin(xGS, d).Contains("Kegeln") Then
                                A = A & strBedingungBronze(xGS, d, xAkKl) & xx & "//" & strBedingungSilber(xGS, d, xAkKl) & xx & "//" &
                                    strBedingungGold(xGS, d, xAkKl) & xx
                                pr.Right(A, PX + 55, PY + 4, pr.Font8, e)
                                pr.LineH(10, PY + 8, 275, e)
                                PY -= 3

                            Else
                                A = A & strBedingungBronze(xGS, d, xAkKl) & xx & "//"
                                A = A & strBedingungSilber(xGS, d, xAkKl) & xx & "//"
                                A = A & strBedingungGold(xGS, d, xAkKl) & xx

                                graph.DrawString(A, pr.Font8, pr.FColor, PX, PY + 7.8)
                            End If

                            ' Zonenweitsprung gets five sub-lines per attempt column. The extra 10
                            ' mm plus the usual 7.5 mm gives this row 17.5 mm of height.
                            If strSportDisziplin(xGS, d) = "Zonenweitsprung" Then
                                P0 = 55
                                For q = 1 To 3                          '3 Wertungen pro Zeile
                                    graph.DrawString("1.Spr.:             Pkte.", pr.Font8, pr.FColor, PX + P0 + 5, PY + 4)
                                    graph.DrawString("2.Spr.:             Pkte.", pr.Font8, pr.FColor, PX + P0 + 5, PY + 7)
                                    graph.DrawString("3.Spr.:             Pkte.", pr.Font8, pr.FColor, PX + P0 + 5, PY + 10)
                                    graph.DrawString("4.Spr.:             Pkte.", pr.Font8, pr.FColor, PX + P0 + 5, PY + 13)
                                    graph.DrawString("best.3 Spr.            Pkte.", pr.Font8, pr.FColor, PX + P0, PY + 16)
                                    P0 += 67
                                Next q

                                PY = PY + 10
                                G2 = PY
                                pr.LineH(10, PY + 11, 275, e)

                            ElseIf strSportDisziplin(xGS, d).Contains("Stein") Then
                                P0 = 55
                                For q = 1 To 3                          '3 Wertungen pro Zeile
                                    graph.DrawString("links:              m", pr.Font8, pr.FColor, PX + P0 + 4, PY + 4)
                                    graph.DrawString("rechts:              m", pr.Font8, pr.FColor, PX + P0 + 2, PY + 7)
                                    graph.DrawString("gesamt:              m", pr.Font8, pr.FColor, PX + P0, PY + 10)
                                    P0 += 67
                                Next q
                                PY = PY + 3
                                G2 = PY
                                pr.LineH(10, PY + 11, 275, e)
                            ElseIf Not strSportDisziplin(xGS, d).Contains("Kegeln") Then

                                pr.LineH(10, PY + 11, 275, e)
                            End If


                            ' G2 follows the last printed row, so the group frame ends 4 mm below
                            ' it.
                            PY = PY + 7.5
                            G2 = PY

                        End If
                    End If
                End If


            Next d
            ' If the credited discipline has no row of its own in this group, its value is printed
            ' beside the group heading at zs, the top of the group.
            If DISZ <> "" And flagDruck = False And Not flag_nächstes_Jahr_drucken Then
                graph.DrawString(PKT, pr.Font8B, pr.FColor, PX + 23, zs + 1)

            End If
            ' Frame height is G2 - RandOben + 4. Example: with a group starting at PY = 28 and two
            ' normal rows, RandOben is 32, G2 is 43, and the frame runs from 32 to 47 mm.
            e.Graphics.DrawRectangle(GruppeRand, PX, RandOben, 254, G2 - RandOben + 4)

            ' On blank sheets no Select case resets RandOben, so the next frame starts at this
            ' value rounded to whole millimetres.
            RandOben = CInt(PY)

            PY = PY + 6                       ' vor Druck nächste Gruppe


        Next G


        If Not flag_blanko_Laufzettel Then
            If DSA.flag_DSA_Modus Then
                If Erwerber(DS).flag_Datenweitergabesperre Then
                    graph.DrawString("Datenweitergabesperre gesetzt", pr.Font10B, pr.FColor, PX, PY - 1)
                    graph.DrawString("JA", pr.Font14B, pr.FColor, PX + 55, PY - 1)
                End If
            End If
        End If

        ' The run sheet always fits on one page.
        e.HasMorePages = False

        ' The year is lowered back after printing. If next year's tables were loaded, the reload
        ' makes the value tables match the current year again for later code.
        If flag_nächstes_Jahr_drucken And Not flag_blanko_Laufzettel Then
            DSA.akt_Jahr -= 1
            If flag_alteWerteladen Then
                WerteDateienDSA_undAKs_einlesen() ' Damit die Wertedateien stimmen
            End If

        End If

        GruppeRand.Dispose()
        f7.Dispose()
        graph = Nothing

    End Sub


End Class
