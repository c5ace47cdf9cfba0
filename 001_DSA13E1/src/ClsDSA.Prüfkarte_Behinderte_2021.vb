' Prints one page of a sports test card for participants with a disability. The record printed is
' the one at index DS in the Erwerber, Sportwerte and Bestellungen arrays. All drawing happens in
' millimetres on the Graphics of a PrintPage event. On blank paper it first draws the form image,
' masks parts of it with white and adds the DBS logo; on a pre-printed original it skips the image
' and shifts every position by the correction offsets. It then fills in personal data, disability
' data, badge orders, the level marks and four discipline blocks with examiner, place, date and
' result, then the swimming proof, total points and award marks. The class field PX is reassigned
' several times along the way, so each section depends on the value the previous step left behind.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Printing
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Ionic.Zip

Partial Public Class ClsDSA

    ''' <summary>
    ''' Handler for a PrintPage event. It always sets HasMorePages to False at the end, so every
    ''' card is a single page. Examiner name, licence and signature picked up in the swimming
    ''' disciplines are carried in local variables down to the swimming-proof section.
    ''' </summary>
    Public Sub PrüfkarteBehinderte_2021_drucken(sender As Object, e As PrintPageEventArgs)
        Dim SchwarzerStift As New Pen(Color.Black, 1)
        Dim bmUnterschrift As Image = Nothing
        Dim bmUnterschrift_BLSV As Image = Nothing
        Dim text As String
        Dim PosStufe, s As Single
        Dim i As Integer, j, k As Byte
        Dim strPrüfName As String = ""
        Dim strPrüfLizenz As String = ""
        ' These are the top Y positions in millimetres of the four discipline blocks, in the order
        ' endurance, strength, speed and coordination. In original mode they are shifted by the
        ' same vertical correction as PY.
        Dim PosSportart As Single = 101
        Dim PosSportart2 As Single = 139
        Dim PosSportart3 As Single = 172
        Dim PosSportart4 As Single = 193.5
        Dim rect As Rectangle
        Dim BildAnzeigen As Image
        Dim strx As StringFormat
        ' From here on every coordinate and size is in millimetres, including the 210 x 297 form
        ' rectangle (A4).
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' PX and PY are class fields, not locals, so they are reset on every page. Otherwise the
        ' later shifts (+114, +6) would pile up from one print to the next.
        PX = 7.5
        PY = 28.5

        If flag_PK_auf_Original = False Then
            If DSA.akt_Jahr >= 2021 Then
                ' The form image is drawn slightly left of and above the page origin, presumably
                ' to make up for the printer's margins.
                rect = New Rectangle(-5, -4, 210, 297)
                BildAnzeigen = Image.FromFile(ProgVariablen.PfadFormulare & "PK_Behinderung_2021.jpg")
                e.Graphics.DrawImage(BildAnzeigen, rect)
                ' Disposing the image right after drawing releases the file handle that
                ' Image.FromFile holds.
                BildAnzeigen.Dispose()

                ' Bild des DBS einsetzen
                strx = New StringFormat
                strx.FormatFlags = StringFormatFlags.DirectionVertical
                ' The white rectangle blanks that strip of the form image before the vertical
                ' validity text is drawn over it.
                e.Graphics.FillRectangle(Brushes.White, New Rectangle(195, 247, 8, 23))
                e.Graphics.DrawString("Gültig ab 2024", pr.Font6, pr.FColor, 195, 247, strx)

                ' Blanks a 20 mm square of the form image near the bottom edge, with nothing drawn
                ' into it afterwards.
                e.Graphics.FillRectangle(Brushes.White, New Rectangle(120, 275, 20, 20))

                rect = New Rectangle(168, 6, 27, 19)
                ' The white box is larger than the logo rectangle, so whatever the form image had
                ' there is fully covered before the logo goes on.
                e.Graphics.FillRectangle(Brushes.White, New Rectangle(162, 5, 40, 20))
                BildAnzeigen = Image.FromFile(ProgVariablen.PfadFormulare & "DBS_Logo.png")
                e.Graphics.DrawImage(BildAnzeigen, rect)
                BildAnzeigen.Dispose()

            End If
        Else
            ' In original mode no background is drawn, so all positions move by the user's
            ' corrections. The Y correction is subtracted: for example, PY_Korrektur = 2 gives PY
            ' = 28.5 - 2 = 26.5 and PosSportart = 101 - 2 = 99.
            If DSA.akt_Jahr >= 2021 Then PX = 7
            PX = PX + PX_Korrektur
            PY = PY + PY_Korrektur * -1
            PosSportart = PosSportart + (PY_Korrektur * -1)
            PosSportart2 = PosSportart2 + (PY_Korrektur * -1)
            PosSportart3 = PosSportart3 + (PY_Korrektur * -1)
            PosSportart4 = PosSportart4 + (PY_Korrektur * -1)
        End If


        With e.Graphics
            ' Daten des Erwerbers drucken
            DemoDruck(e, False, False) ' mit Flag mehrfach = false aufrufen

            ' The program line is always at fixed page coordinates and ignores PX/PY and the
            ' corrections.
            .DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 6, 273)

            .DrawString(Erwerber(DS).Nachname, pr.Font12, pr.FColor, PX, PY + 1)
            .DrawString(Erwerber(DS).Vorname, pr.Font12, pr.FColor, PX + 81, PY)

            ' Each of the first eight characters of the dot-free birth date goes into its own box,
            ' 4 mm apart, starting at PX+153. Substring throws if the converted text is shorter
            ' than eight characters.
            text = ClassProgs.DatumohnePunkte((Erwerber(DS).dtGeburt))
            s = 0
            For i = 0 To 7
                .DrawString(text.Substring(i, 1), pr.Font14, pr.FColor, PX + 153 + s, PY - 1)
                s = s + 4
            Next i
            ' When the plus-version flag is set, or the customer name matches one fixed name, the
            ' participant's Sparte field is printed in the organisation slot instead of the
            ' customer's organisation.
            If flag_PlusVersion = True Or UCase(Kundendaten.Name) = "TORBERA SYSAFEN" Then ' Daten der Version Liveservice/einsatzdaten
                .DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, PX + 81, PY + 8)
            Else
                .DrawString(Kundendaten.Organisation, pr.Font12, pr.FColor, PX + 81, PY + 8)
            End If
            .DrawString(Erwerber(DS).Weg, pr.Font12, pr.FColor, PX, PY + 8)
            .DrawString(Erwerber(DS).Ort, pr.Font12, pr.FColor, PX, PY + 16)
            ' Phone and e-mail are printed together in one field, separated by a slash, unless the
            ' setting suppresses them.
            If DSA.flag_PK_ohne_TelundMail_drucken = False Then .DrawString(Erwerber(DS).Telefon & "  /  " & Erwerber(DS).EMail, pr.Font12, pr.FColor, PX + 81, PY + 16)

            ' Altersstufe
            If Erwerber(DS).intAlter > 9 Then
                ' A two-digit age is split into its digits with spaces so they fall into two
                ' boxes. For example, 35 prints as "3  5" from PX+40. A single digit goes further
                ' right at PX+46, so it lands in the second box.
                .DrawString(Erwerber(DS).intAlter.ToString.Substring(0, 1) & "  " & Erwerber(DS).intAlter.ToString.Substring(1, 1), pr.Font16, pr.FColor, PX + 40, CInt(PY + 27))
            Else
                .DrawString(Erwerber(DS).intAlter, pr.Font16, pr.FColor, PX + 46, CInt(PY + 27))
            End If

            text = "M"
            ' Gender code 0 prints "W"; every other value prints "M".
            If Erwerber(DS).byGeschlecht = 0 Then text = "W"
            .DrawString(text, pr.Font14, pr.FColor, PX + 81, PY + 27)

            ' Only the last two digits of the current year are printed, spread into two boxes. For
            ' example, 2024 prints as "2  4".
            .DrawString(DSA.akt_Jahr.ToString.Substring(2, 1) & "  " & DSA.akt_Jahr.ToString.Substring(3, 1), pr.Font14, pr.FColor, PX + 121, CInt(PY + 27))

            s = 0
            For i = 1 To 4
                ' The four digits of the last certificate year go into boxes 6 mm apart from
                ' PX+161. A year of 0 leaves all four boxes empty. Any non-zero year needs at
                ' least four digits, or Substring throws.
                If Erwerber(DS).intLetzteUrkundeJahr > 0 Then .DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(i - 1, 1), pr.Font14, pr.FColor, PX + s + 161, CInt(PY + 27))
                s = s + 6
            Next

            ' Behinderungsgrad
            s = 0
            ' The degree of disability is right-aligned into three 6 mm boxes. 100 fills PX+24,
            ' +30 and +36. 10–99 fills +30 and +36. Values below 10, including 0, print at +37.
            ' Values above 100 match no case and print nothing.
            Select Case Erwerber(DS).byBehinderungProzent
                Case 100
                    For j = 1 To 3
                        If Erwerber(DS).byBehinderungProzent > 0 Then .DrawString(Erwerber(DS).byBehinderungProzent.ToString.Substring(j - 1, 1), pr.Font14, pr.FColor, PX + s + 24, PY + 44)
                        s = s + 6
                    Next
                Case Is < 10
                    .DrawString(Erwerber(DS).byBehinderungProzent.ToString, pr.Font14, pr.FColor, PX + 37, PY + 44)
                Case Is < 100
                    For j = 1 To 2
                        If Erwerber(DS).byBehinderungProzent > 0 Then .DrawString(Erwerber(DS).byBehinderungProzent.ToString.Substring(j - 1, 1), pr.Font14, pr.FColor, PX + s + 30, PY + 44)
                        s = s + 6
                    Next
            End Select
            ' The two X marks tick which kind of proof of disability is present.
            If Erwerber(DS).flag_beh_EndoPass = True Then .DrawString("X", pr.Font12, pr.FColor, PX + 25, PY + 50)
            If Erwerber(DS).flag_beh_Gutachten = True Then .DrawString("X", pr.Font12, pr.FColor, PX + 25, PY + 56)

            ' The disability class text is looked up by using byBehindert directly as the index
            ' into strBehindertenklasse.
            .DrawString(strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font16, pr.FColor, PX + 76, PY + 35)


            ' Interne Kennzeichnung
            If Einstellungen.InternePK_auf_PK_drucken = True And Erwerber(DS).PKintern <> "" Then
                ' pr.Right places text so that it ends at the given X, so the internal ID is
                ' right-aligned to PX+133.
                pr.Right("interne ID-Nr.: " & Erwerber(DS).PKintern, PX + 133, PY + 55, pr.Font9, e)
            End If

            ' Serien-ID
            If Erwerber(DS).intID_DOSB > 0 Then .DrawString(Erwerber(DS).intID_DOSB, pr.Font12, pr.FColor, PX + 55, PY + 55)

            ' Anzahl DSA
            k = Erwerber(DS).byDSAsJug
            ' Up to age 17 the youth badge count is shown; above 17, the adult count. A two-digit
            ' count is split into two boxes like the age. For example, 12 prints as "1  2" at
            ' PX+174, while 7 prints at PX+180.
            If Erwerber(DS).intAlter > 17 Then k = Erwerber(DS).byDSAsErw
            If k > 9 Then
                'DSAA
                .DrawString(k.ToString.Substring(0, 1) & "  " & k.ToString.Substring(1, 1), pr.Font14, pr.FColor, PX + 174, PY + 55)

            Else
                .DrawString(k, pr.Font14, pr.FColor, PX + 180, PY + 55)
            End If

            'Abzeichenbestellung
            If Bestellungen(DS).AbzBronzeErw Or Bestellungen(DS).AbzSilberErw Or Bestellungen(DS).AbzGoldErw = True Then .DrawString("X", pr.Font9, pr.FColor, PX + 133, PY + 36)
            ' The badge-order text is computed twice. When it is not empty, the box is ticked and
            ' the text from its third character on is right-aligned to PX+184.
            If FuncAbzeichenBestellung(DS) <> "" Then .DrawString("X", pr.Font9, pr.FColor, PX + 163, PY + 36) : pr.Right(FuncAbzeichenBestellung(DS).Substring(2), PX + 184, PY + 39, pr.Font9, e)

            ' Stufen -------------------------------------------------------------------------------
            PosStufe = 1
            ' From here on PX points at the result column, 114 mm further right. Every discipline
            ' position below is relative to this shifted value until PX is reset for the swimming
            ' section.
            PX = PX + 114
            ' Levels 1 to 3 sit 5 mm apart within each discipline block. For example, level 2 sets
            ' PosStufe to 6, so the X is drawn at PX+6. Each block has its own small vertical
            ' offset.
            For i = 1 To 3
                If Sportwerte(DS).byStufe1 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + PosStufe, PosSportart + 17)
                If Sportwerte(DS).byStufe2 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + PosStufe, PosSportart2 + 14)
                If Sportwerte(DS).byStufe3 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + PosStufe, PosSportart3 + 3)
                If Sportwerte(DS).byStufe4 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + PosStufe, PosSportart4 + 7)
                PosStufe = PosStufe + 5
            Next i

            ' Einzeldisziplinen ---------------------------------------------------------------
            For j = 1 To 4

                Select Case j

                    Case 1 ' Disziplin 1 -------------------------
                        If Sportwerte(DS).Disziplin1 <> "" Then
                            ' Finds the examiner by short code. After Exit For, i still holds the
                            ' matching index. With no match, i ends at maxPrüfer + 1, which the
                            ' swimming branch below checks before using Prüfer(i).
                            For i = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer1 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        bmUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        ' The signature image is not disposed here, so the
                                        ' swimming branch can hand the same image on to the
                                        ' swimming-proof section.
                                        .DrawImage(bmUnterschrift, PX + 20, PosSportart + 7, 40, 10)
                                    End If
                                    pr.Center(Prüfer(i).Name, PX + 38, PosSportart + 17, pr.Font9, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 20.5, PosSportart + 24)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt1, pr.Font9, pr.FColor, PX + 19, PosSportart + 27)
                                    ' The stored test date is printed with the current year
                                    ' appended.
                                    .DrawString(Sportwerte(DS).Abnahmedatum1 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19, PosSportart + 31)
                                    Exit For
                                End If
                            Next
                            ' For the middle-distance runs, the converted result is right-aligned
                            ' at PX and the discipline name 38 mm to its left. For 10000 m only
                            ' the result is printed, 3.5 mm lower.
                            Select Case Sportwerte(DS).Disziplin1
                                Case "800m Lauf", "1500m Lauf", "3000m Lauf"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart, pr.Font9, e)
                                    pr.Right(Sportwerte(DS).Disziplin1, PX - 38, PosSportart, pr.Font9, e)
                                Case "10000m Lauf"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart + 3.5, pr.Font9, e)
                            End Select

                            ' The swimming test is case-insensitive here, because the name is
                            ' upper-cased before the comparison.
                            If UCase(Sportwerte(DS).Disziplin1).Contains("SCHWIMMEN") Then
                                ' Ist Schwimmen ----------------------------------------------
                                ' Disziplin 1
                                If Sportwerte(DS).Disziplin1.Contains("Dauerschwimmen") Then
                                    ' A row of x characters is printed into the form's text area,
                                    ' starting further left for continuous swimming than for the
                                    ' other swimming variants.
                                    .DrawString("xxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 103, PosSportart + 17)
                                Else
                                    pr.Right(Sportwerte(DS).Disziplin1, PX - 38, PosSportart, pr.Font9, e)
                                    .DrawString("xxxxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 85, PosSportart + 17)
                                End If
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart + 17.5, pr.Font9, e)
                                ' Sportwerte 2 ----------------------------------------------
                                If i <= DSA.maxPrüfer Then
                                    strPrüfName = Prüfer(i).Name
                                    strPrüfLizenz = Prüfer(i).Lizenz
                                    bmUnterschrift_BLSV = bmUnterschrift
                                End If
                            ElseIf Sportwerte(DS).Disziplin1.Contains("Rollstuhl") And Not Sportwerte(DS).Disziplin1.Contains("Dauer") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 38, PosSportart, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin1.Contains("Radfahren") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart + 20, pr.Font9, e)
                                .DrawString("xxxxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 85, PosSportart + 17)
                            ElseIf Sportwerte(DS).Disziplin1.Contains("Kegeln") Then
                                ' Bowling results are printed as stored, without conversion.
                                ' PosStufe is reused as an absolute X coordinate (not relative to
                                ' PX) for the bowling-type mark. A name not in the list keeps the
                                ' value 16 left over from the level loop.
                                pr.Right(Sportwerte(DS).Wert1, PX, PosSportart + 23.5, pr.Font9, e)
                                Select Case Sportwerte(DS).Disziplin1
                                    Case "Kegeln-Asphalt" : PosStufe = 38
                                    Case "Kegeln-Bohle" : PosStufe = 49
                                    Case "Kegeln-Schere" : PosStufe = 60
                                    Case "Kegeln-Bowling" : PosStufe = 78
                                End Select
                                .DrawString("x", pr.Font10B, pr.FColor, PosStufe, PosSportart + 23.5)
                            ElseIf Sportwerte(DS).Disziplin1.Contains("km Walking") Then
                                ' Walking results go 14 mm below the block top, with the
                                ' discipline name 38 mm to their left.
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart + 14, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 38, PosSportart + 14, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin1.Contains("Dauer") And Not Sportwerte(DS).Disziplin1.Contains("schwimmen") Then
                                ' For endurance disciplines other than swimming, the name is set
                                ' in the smaller Font7, slightly lower than the result.
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, PosSportart + 9, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 37, PosSportart + 10.5, pr.Font7, e)
                            End If
                            ' A value that starts with a letter counts as a relay entry and is
                            ' printed as "value/discipline". Exit Select leaves only the Select
                            ' Case j, and the loop goes on with the next discipline.
                            If Sportwerte(DS).Wert1.Contains("Ausgl.") Then
                                ' private Leistung
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 1, PosSportart + 28, pr.Font7, e)
                            Else
                                ' Staffelergebnis
                                text = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert1, 1)
                                If UCase(text) >= "A" And UCase(text) <= "Z" Then pr.Right(Sportwerte(DS).Wert1 & "/" & Sportwerte(DS).Disziplin1, PX + 2, PosSportart + 31.5, pr.Font7, e) : Exit Select ' ist Staffel 20220301
                            End If
                        End If

                    Case 2 ' Disziplin 2 -----------------

                        ' The image from discipline 1 is dropped here, so it cannot be drawn or
                        ' handed on as discipline 2's signature.
                        bmUnterschrift = Nothing
                        If Sportwerte(DS).Disziplin2 <> "" Then
                            For i = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer2 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        bmUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(bmUnterschrift, PX + 20, PosSportart2 + 4, 35, 10)
                                        ' Discipline 2 never hands its signature to the swimming
                                        ' section, so the image is disposed straight after
                                        ' drawing.
                                        bmUnterschrift.Dispose()
                                    End If
                                    pr.Center(Prüfer(i).Name, PX + 38, PosSportart2 + 15, pr.Font9, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 19, PosSportart2 + 22)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt2, pr.Font9, pr.FColor, PX + 19, PosSportart2 + 25)
                                    .DrawString(Sportwerte(DS).Abnahmedatum2 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19, PosSportart2 + 29)
                                    Exit For
                                End If
                            Next
                            ' For medicine-ball throws, Substring(16) removes the word and its
                            ' following space. For example, "Medizinballwurf 2kg" prints as "2kg".
                            Select Case Sportwerte(DS).Disziplin2
                                Case "Schlagball 80gr", "Wurfball 200gr"
                                    .DrawString(Sportwerte(DS).Disziplin2, pr.Font9, pr.FColor, PX - 71, PosSportart2 - 3)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 - 3, pr.Font9, e)
                                Case "Medizinballwurf 1kg", "Medizinballwurf 2kg"
                                    .DrawString(Sportwerte(DS).Disziplin2.Substring(16), pr.Font9, pr.FColor, PX - 80, PosSportart2 + 1)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 + 1, pr.Font9, e)
                                Case "Standweitsprung"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 + 12, pr.Font9, e)
                            End Select

                            ' Shot-put entries print their name from the twelfth character on.
                            ' Names containing "LR" sit 8 mm down instead of 4.5 mm.
                            If Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                                s = 4.5
                                If Sportwerte(DS).Disziplin2.Contains("LR") Then s = 8
                                .DrawString(Sportwerte(DS).Disziplin2.Substring(11), pr.Font9, pr.FColor, PX - 45, PosSportart2 + s)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 + s, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Fußball") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 + 15, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Keule") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 + 19, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Volleyball") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, PosSportart2 + 22, pr.Font9, e)
                            ElseIf Sportwerte(DS).Wert2.Contains("Ausgl.") Then
                                pr.Right(Sportwerte(DS).Disziplin2, PX, PosSportart2 + 26, pr.Font8, e)
                            Else
                                text = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert2, 1)
                                If UCase(text) >= "A" And UCase(text) <= "Z" Then pr.Right(Sportwerte(DS).Wert2 & "/" & Sportwerte(DS).Disziplin2, PX + 1, PosSportart2 + 30, pr.Font7, e) : Exit Select ' ist Staffel 20220301
                            End If
                        End If

                    Case 3 ' Disziplin 3 --------------
                        bmUnterschrift = Nothing
                        If Sportwerte(DS).Disziplin3 <> "" Then
                            For i = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer3 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        bmUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(bmUnterschrift, PX + 24, PosSportart3, 35, 8)
                                    End If
                                    pr.Center(Prüfer(i).Name, PX + 46, PosSportart3 + 6, pr.Font8, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 20, PosSportart3 + 11)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt3, pr.Font9, pr.FColor, PX + 20, PosSportart3 + 14)
                                    .DrawString(Sportwerte(DS).Abnahmedatum3 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 20, PosSportart3 + 18)
                                    Exit For
                                End If
                            Next
                            ' For 25 m swimming, a value containing "min" goes through the
                            ' minute-to-seconds conversion; other values take the normal
                            ' conversion. The found examiner is then handed to the swimming-proof
                            ' section, as in discipline 1.
                            Select Case Sportwerte(DS).Disziplin3
                                Case "Schwimmen 25m"
                                    If Sportwerte(DS).Wert3.Contains("min") Then
                                        pr.Right(FuncWerte_Min_nach_Sec_wandeln(Sportwerte(DS).Wert3), PX, PosSportart3 + 3, pr.Font9, e)
                                    Else
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, PosSportart3 + 3, pr.Font9, e)
                                    End If
                                    ' Sportwerte 2 ----------------------------------------------
                                    ' Disziplin 2
                                    If i <= DSA.maxPrüfer Then
                                        strPrüfName = Prüfer(i).Name
                                        strPrüfLizenz = Prüfer(i).Lizenz
                                        bmUnterschrift_BLSV = bmUnterschrift
                                    End If
                            End Select

                            ' Running and wheelchair results for this block go on its top line,
                            ' with the name 39 mm to the left in Font8.
                            If Sportwerte(DS).Disziplin3.Contains("Laufen") Or Sportwerte(DS).Disziplin3.Contains("Rollstuhl") Then
                                pr.Right(Sportwerte(DS).Disziplin3, PX - 39, PosSportart3, pr.Font8, e)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, PosSportart3, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin3.Contains("Radfahren") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, PosSportart3 + 7, pr.Font9, e)
                                .DrawString("xxxxxxxxxxxxxxxxxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 92, PosSportart3 + 7)
                            ElseIf Sportwerte(DS).Disziplin3.Contains("Handbike") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, PosSportart3 + 7, pr.Font9, e)
                                ' The gap of spaces inside the x string leaves part of the form
                                ' line uncovered.
                                .DrawString("xxxxxxxxxxxxxx                xxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 102, PosSportart3 + 7)
                            ElseIf Sportwerte(DS).Disziplin3.Contains("Gehen") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, PosSportart3 + 11, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin3, PX - 38, PosSportart3 + 11, pr.Font8, e)
                            ElseIf Sportwerte(DS).Wert3.Contains("Ausgl.") Then
                                pr.Right(Sportwerte(DS).Disziplin3, PX, PosSportart3 + 15, pr.Font8, e)
                            Else
                                text = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert3, 1)
                                If UCase(text) >= "A" And UCase(text) <= "Z" Then pr.Right(Sportwerte(DS).Wert3 & "/" & Sportwerte(DS).Disziplin3, PX + 2, PosSportart3 + 18, pr.Font7, e) : Exit Select ' ist Staffel 20220301
                            End If
                        End If
                    Case 4 ' Disziplin 4 -----------------

                        bmUnterschrift = Nothing
                        ' Only the examiner lookup depends on a non-empty Disziplin4. The result
                        ' checks below run in every case.
                        If Sportwerte(DS).Disziplin4 <> "" Then
                            For i = 0 To DSA.maxPrüfer
                                If Sportwerte(DS).Prüfer4 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        bmUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(bmUnterschrift, PX + 22, PosSportart4 + 1, 35, 8)
                                    End If
                                    pr.Center(Prüfer(i).Name, PX + 44, PosSportart4 + 8, pr.Font8, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 20, PosSportart4 + 14)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt4, pr.Font9, pr.FColor, PX + 20, PosSportart4 + 18)
                                    .DrawString(Sportwerte(DS).Abnahmedatum4 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 20, PosSportart4 + 22)
                                    Exit For
                                End If
                            Next
                        End If
                        ' The Contains checks run in order, so the first matching keyword decides
                        ' the row. Rows step from the block top down by 0, 3, 7, 11, 15 and 18 mm.
                        If Sportwerte(DS).Disziplin4.Contains("Hochsprung") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, PosSportart4, pr.Font9, e)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, PosSportart4 + 3, pr.Font9, e)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Zielwurf") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, PosSportart4 + 7, pr.Font9, e)
                            ' Substring(9) drops the first nine characters, so a name beginning
                            ' with "Zielwurf " prints only the rest.
                            .DrawString(Sportwerte(DS).Disziplin4.Substring(9), pr.Font9, pr.FColor, PX - 80, PosSportart4 + 7)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("gehen") Then
                            ' Walking and wheelchair values are printed as stored, without
                            ' conversion, next to a row of bold x characters.
                            pr.Right(Sportwerte(DS).Wert4, PX, PosSportart4 + 11, pr.Font9, e)
                            .DrawString("xxxxxxxxxxxxx", pr.Font9B, pr.FColor, PX - 70, PosSportart4 + 11)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Rollstuhl") Then
                            pr.Right(Sportwerte(DS).Wert4, PX, PosSportart4 + 11, pr.Font9, e)
                            .DrawString("xxxxxxxxxxxxxxxxx", pr.Font9B, pr.FColor, PX - 103, PosSportart4 + 11)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuderball") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, PosSportart4 + 15, pr.Font9, e)
                            ' Substring(13) prints whatever follows the 13-letter word
                            ' "Schleuderball" in the name.
                            .DrawString(Sportwerte(DS).Disziplin4.Substring(13), pr.Font9, pr.FColor, PX - 70, PosSportart4 + 15)
                            .DrawString("xxxxxxxx", pr.Font9B, pr.FColor, PX - 103, PosSportart4 + 15)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, PosSportart4 + 15, pr.Font9, e)
                            .DrawString("xxxxxxxx", pr.Font9B, pr.FColor, PX - 86, PosSportart4 + 15)
                        ElseIf Sportwerte(DS).Wert4.Contains("Ausgl.") Then
                            pr.Right(Sportwerte(DS).Disziplin4, PX, PosSportart4 + 18, pr.Font8, e)
                        Else
                            ' Discipline 4 runs these checks even when Disziplin4 is empty.
                            ' Contains on an empty name is False, so an empty value reaches
                            ' Left, whose empty result prints nothing.
                            Try
                                text = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert4, 1)
                                If UCase(text) >= "A" And UCase(text) <= "Z" Then pr.Right(Sportwerte(DS).Wert4 & "/" & Sportwerte(DS).Disziplin4, PX + 1, PosSportart4 + 21.5, pr.Font7, e) : Exit Select ' ist Staffel 20220301
                            Catch ex As Exception

                            End Try
                        End If
                End Select
            Next

            ' Schwimmen -------------------------------------------------------------
            If flag_PK_auf_Original = True Then
                ' The swimming section uses absolute page positions again, 9/225 mm. In original
                ' mode it gets the same corrections as the top of the card.
                PX = 9 + PX_Korrektur
                PY = 225 + PY_Korrektur * -1
            Else
                PX = 9
                PY = 225
            End If
            ' Only the value 1 counts as a valid swimming proof; every other value leaves the
            ' whole section empty.
            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                .DrawString("X", pr.Font10B, pr.FColor, PX, PY)
                .DrawString("bis " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, PX + 55, PY)
                ' Adults get their mark 9.5 mm below the first X, youths 4.5 mm below.
                If Erwerber(DS).intAlter > 17 Then
                    .DrawString("X", pr.Font10B, pr.FColor, PX, PY + 9.5)
                Else
                    .DrawString("X", pr.Font10B, pr.FColor, PX, PY + 4.5)
                End If
                .DrawString(Erwerber(DS).dtSchwimmnachweis_am, pr.Font12B, pr.FColor, PX + 90, PY)
                ' The current date is printed in the short date format of the current culture.
                .DrawString(Date.Today.ToString("d"), pr.Font10B, pr.FColor, PX + 148, PY + 9)
                'Für BLSV-Prüfer
                If Erwerber(DS).Prüfer_für_Unterschrift <> "" Then
                    For i = 0 To DSA.maxPrüfer
                        If Erwerber(DS).Prüfer_für_Unterschrift = Prüfer(i).Kürzel Then
                            strPrüfName = Prüfer(i).Name
                            strPrüfLizenz = Prüfer(i).Lizenz
                            If Not File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") Then Exit For
                            bmUnterschrift_BLSV = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                            Exit For
                        End If
                    Next
                End If
                ' The signature is drawn only when signatures are enabled and an image was found
                ' by one of the paths above; the name and licence are printed either way.
                If DSA.flag_Prüferunterschrift_nutzen = True And Not bmUnterschrift_BLSV Is Nothing Then .DrawImage(bmUnterschrift_BLSV, PX + 135, PY - 2, 38, 8)
                pr.Center(strPrüfName, PX + 155, PY + 4, pr.Font8B, e)
                .DrawString(strPrüfLizenz, pr.Font8B, pr.FColor, PX + 91, PY + 10)
            End If

            ' PX moves 6 mm right. This also moves the signature column in the examiner loop
            ' below, whose Y is fixed at 248 and ignores the correction.
            PX = PX + 6
            If DSA.flag_PK_als_Laufzettel = False Then
                ' The total points are the sum of the four levels. For example, levels 3, 2, 1 and
                ' 3 print 9. The total and the award mark are left out when the card is printed as
                ' a run sheet.
                i = Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4
                .DrawString(i, pr.Font16B, pr.FColor, PX + 154, PY + 21)
                ' Award codes 1 to 3 put their X at offsets 0, 15 and 31 mm from PX+140. Other
                ' codes draw nothing.
                If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                    s = 0
                    Select Case Erwerber(DS).byUrkunde
                        Case 2
                            s = 15
                        Case 3
                            s = 31
                    End Select
                    .DrawString("X", pr.Font16B, pr.FColor, PX + 140 + s, PY + 27)
                End If
            End If

            ' Only the first examiner flagged for BLSV is used. Their signature, if present and
            ' enabled, goes at fixed Y 248, with the organisation and today's date beside it.
            For i = 0 To DSA.maxPrüfer
                If Prüfer(i).flag_BLSV = True Then
                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen = True Then
                        bmUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                        .DrawImage(bmUnterschrift, PX, 248, 37, 9)
                    End If
                    .DrawString(Kundendaten.Organisation, pr.Font10, pr.FColor, PX + 50, 248)
                    .DrawString(Date.Today.ToShortDateString, pr.Font10, pr.FColor, PX + 50, 253)
                    Exit For
                End If
            Next

            ' Both signature variables are cleared before the page ends, so no image reference
            ' stays in them.
            bmUnterschrift = Nothing
            bmUnterschrift_BLSV = Nothing
            ' Setting HasMorePages to False ends the print job after this single card.
            e.HasMorePages = False
        End With
    End Sub

End Class
