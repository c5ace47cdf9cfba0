' Fills in one printed page of the 2024 Prüfkarte for participants with disabilities, working in
' millimetres. It either draws a scanned form image as the background or, when printing onto a
' pre-printed card, shifts every relative coordinate by the correction offsets. The person fields
' come from Erwerber(DS), the badge marks from Bestellungen(DS), and the four discipline blocks
' from Sportwerte(DS), with each block's examiner looked up by Kürzel in the Prüfer array. The
' class-level fields PX and PY are overwritten as it runs: they are set here, shifted right for
' the discipline column, then reset for the footer. Examiner data found in swimming disciplines is
' carried forward into the swimming-proof section at the bottom.
Imports DSA13_E1.Drucken
Imports System.IO
Imports System.Math

Partial Public Class ClsDSA

    ''' <summary>
    ''' Has the PrintPage handler signature and prints exactly one page for the record at index DS.
    ''' PX and PY are shared class fields, so their values after this call are the footer origin,
    ''' not the start values.
    ''' </summary>
    Public Sub PrüfkarteBehinderte_2024_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim pen As New Pen(Color.Black, 1)
        Dim Bild_Unterschrift As System.Drawing.Image = Nothing
        Dim Bild_Unterschrift4 As System.Drawing.Image = Nothing
        ' G is reused as a horizontal step in digit loops and, in the Kegeln case, as an absolute
        ' x position; H is the vertical offset for shot-put rows.
        Dim G, H As Single
        ' Besides being a loop counter, i keeps the index of the matched examiner after each
        ' lookup loop exits early; when nothing matches it ends at maxPrüfer + 1.
        Dim i As Integer, jj As Byte
        Dim a As Integer
        Dim Altersklasse As Byte
        Dim str As String
        ' Name and licence for the swimming-proof section, filled by swimming disciplines and
        ' possibly replaced by the explicitly chosen signing examiner.
        Dim PrüferName As String = ""
        Dim Prüferlizenz As String = ""
        ' Top edges of the four discipline blocks, e.g. 111 - 10 = 101 mm for block 1 and 301 -
        ' 107.5 = 193.5 mm for block 4; every row in a block is offset from these.
        Dim y1_D1 As Single = 111 - 10
        Dim y2_D2 As Single = 172 - 33
        Dim y3_D3 As Single = 232 - 60
        Dim y4_D4 As Single = 301 - 107.5

        ' All coordinates below, including image rectangles, are in millimetres from the page
        ' origin.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' Origin of the personal-data area; all person fields are placed relative to PX and PY.
        PX = 7.5
        PY = 28.5

        ' Da unten zusätzlich ein Bild eingefügt wird, muss dies zu dem Bild ausgerichtet werden.
        Dim imgangepasst As Image
        ' Plain paper gets the form image stretched to 210 x 297 mm, starting 5 mm left of and 4
        ' mm above the origin; the image is released right after drawing because only its pixels
        ' are needed.
        If flag_PK_auf_Original = False Then
            Dim ziel As New Rectangle(-5, -4, 210, 297)
            imgangepasst = System.Drawing.Image.FromFile(ProgVariablen.PfadFormulare & "PK_Behinderung_2024.jpg")
            e.Graphics.DrawImage(imgangepasst, ziel)
            imgangepasst.Dispose()
        Else
            ' On a pre-printed card the correction moves PX right and moves PY and the four block
            ' tops up by PY_Korrektur, e.g. PY_Korrektur = 2 gives PY = 26.5 and y1_D1 = 99.
            ' Fixed-coordinate lines such as the version line and the entry at y = 248 are not
            ' shifted.
            PX = PX + PX_Korrektur
            PY = PY + PY_Korrektur * -1
            y1_D1 = y1_D1 + (PY_Korrektur * -1)
            y2_D2 = y2_D2 + (PY_Korrektur * -1)
            y3_D3 = y3_D3 + (PY_Korrektur * -1)
            y4_D4 = y4_D4 + (PY_Korrektur * -1)
        End If

        With e.Graphics

            DemoDruck(e, False, False)
            ' Drawn at a fixed position, unaffected by PX, PY or the corrections.
            .DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 6, 273)  ' Achtung Versionsnummer

            .DrawString(Erwerber(DS).Nachname, pr.Font12, pr.FColor, PX, PY + 1)
            .DrawString(Erwerber(DS).Vorname, pr.Font12, pr.FColor, PX + 81, PY)
            ' Each of the first eight characters of the date string goes into its own box 4 mm
            ' apart, so the string needs at least eight characters or Substring throws.
            str = ClassProgs.DatumohnePunkte(Erwerber(DS).dtGeburt)
            G = 0
            For i = 0 To 7
                .DrawString(str.Substring(i, 1), pr.Font14, pr.FColor, PX + 153 + G, PY - 1)
                G = G + 4
            Next i
            ' The field to the right of the name shows either the participant's Sparte or the
            ' customer organisation, depending on the Plus flag or the customer name.
            If flag_PlusVersion = True Or UCase(Kundendaten.Name) = "ERIKA BEISPIEL" Then
                .DrawString(Erwerber(DS).Sparte, pr.Font12, pr.FColor, PX + 81, PY + 8)
            Else
                .DrawString(Kundendaten.Organisation, pr.Font12, pr.FColor, PX + 81, PY + 8)
            End If
            .DrawString(Erwerber(DS).Weg, pr.Font12, pr.FColor, PX, PY + 8)
            .DrawString(Erwerber(DS).Ort, pr.Font12, pr.FColor, PX, PY + 16)
            ' Phone and e-mail share one line, separated by a slash, and are left out entirely
            ' when the flag asks for that.
            If DSA.flag_PK_ohne_TelundMail_drucken = False Then
                .DrawString(Erwerber(DS).Telefon & "  /  " & Erwerber(DS).EMail, pr.Font12, pr.FColor, PX + 81, PY + 16)
            End If
            'Aktuelles Alter
            If Erwerber(DS).intAlter > 9 Then
                ' A two-digit age is split into its digits with two spaces between them to fit the
                ' form's boxes, e.g. 34 becomes "3  4" at PX + 40. CInt rounds the y value, so
                ' 28.5 + 27 = 55.5 becomes 56.
                .DrawString(Erwerber(DS).intAlter.ToString.Substring(0, 1) & "  " & Erwerber(DS).intAlter.ToString.Substring(1, 1), pr.Font16, pr.FColor, PX + 40, CInt(PY + 27))
            Else
                ' Single-digit ages are drawn 6 mm further right so they land in the right-hand
                ' box.
                .DrawString(Erwerber(DS).intAlter, pr.Font16, pr.FColor, PX + 46, CInt(PY + 27))
            End If
            str = "M"
            ' Only the value 0 gives W; every other value prints M.
            If Erwerber(DS).byGeschlecht = 0 Then str = "W"
            .DrawString(str, pr.Font14, pr.FColor, PX + 81, PY + 27)
            ' Only the last two digits of the current year are printed, split like the age, e.g.
            ' 2024 gives "2  4".
            .DrawString(DSA.akt_Jahr.ToString.Substring(2, 1) & "  " & DSA.akt_Jahr.ToString.Substring(3, 1), pr.Font14, pr.FColor, PX + 121, CInt(PY + 27))
            G = 0
            For i = 1 To 4
                ' The year of the last certificate is printed digit by digit 6 mm apart, so a
                ' positive value needs four digits; 0 leaves the boxes empty.
                If Erwerber(DS).intLetzteUrkundeJahr > 0 Then .DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(i - 1, 1), pr.Font14, pr.FColor, PX + G + 161, CInt(PY + 27))
                G = G + 6
            Next i

            ' Behinderung nach Grad MdE * 100
            G = 0
            ' The digits are right-aligned in boxes 6 mm wide. For 100 they go at PX + 24, 30 and
            ' 36; for 10–99 they go at PX + 30 and 36; a single digit goes at PX + 37. Values
            ' above 100 match no case and print nothing.
            Select Case Erwerber(DS).byBehinderungProzent
                Case 100
                    For i = 1 To 3
                        If Erwerber(DS).byBehinderungProzent > 0 Then .DrawString(Erwerber(DS).byBehinderungProzent.ToString.Substring(i - 1, 1), pr.Font14, pr.FColor, PX + G + 24, PY + 44)
                        G = G + 6
                    Next i
                Case Is < 10
                    .DrawString(Erwerber(DS).byBehinderungProzent.ToString, pr.Font14, pr.FColor, PX + 37, PY + 44)
                Case Is < 100
                    For i = 1 To 2
                        If Erwerber(DS).byBehinderungProzent > 0 Then .DrawString(Erwerber(DS).byBehinderungProzent.ToString.Substring(i - 1, 1), pr.Font14, pr.FColor, PX + G + 30, PY + 44)
                        G = G + 6
                    Next i
            End Select

            ' Behinderungsartenart angeben
            If Erwerber(DS).flag_beh_EndoPass = True Then
                .DrawString("X", pr.Font12, pr.FColor, PX + 25, PY + 50)
            End If
            If Erwerber(DS).flag_beh_Gutachten = True Then
                .DrawString("X", pr.Font12, pr.FColor, PX + 25, PY + 56)
            End If

            ' The disability class is shown as the text at index byBehindert of
            ' strBehindertenklasse, so the index must be within that array.
            .DrawString(strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font16, pr.FColor, PX + 76, PY + 35)

            ' Printed only when the setting is on and an internal ID exists, right-aligned so that
            ' it ends at PX + 133.
            If Einstellungen.InternePK_auf_PK_drucken = True And Erwerber(DS).PKintern <> "" Then
                pr.Right("interne ID-Nr.: " & Erwerber(DS).PKintern, PX + 133, PY + 55, pr.Font9, e)
            End If
            ' The text ID wins when it is longer than three characters; otherwise the numeric ID
            ' is printed only when it is positive.
            If Len(Erwerber(DS).strID_DOSB) > 3 Then
                .DrawString(Erwerber(DS).strID_DOSB, pr.Font12, pr.FColor, PX + 55, PY + 55)
            Else
                If Erwerber(DS).intID_DOSB > 0 Then .DrawString(Erwerber(DS).intID_DOSB, pr.Font12, pr.FColor, PX + 55, PY + 55)
            End If

            ' The youth age class is used up to age 17 and the adult class from 18; two-digit
            ' classes are split into boxes like the age.
            Altersklasse = Erwerber(DS).byDSAsJug
            If Erwerber(DS).intAlter > 17 Then
                Altersklasse = Erwerber(DS).byDSAsErw
            End If
            If Altersklasse > 9 Then
                .DrawString(Altersklasse.ToString.Substring(0, 1) & "  " & Altersklasse.ToString.Substring(1, 1), pr.Font14, pr.FColor, PX + 174, PY + 55)
            Else
                .DrawString(Altersklasse, pr.Font14, pr.FColor, PX + 180, PY + 55)
            End If
            ' Abzeichen ankreuzen
            If Bestellungen(DS).AbzBronzeErw = True Or Bestellungen(DS).AbzSilberErw = True Or Bestellungen(DS).AbzGoldErw = True Then .DrawString("X", pr.Font9, pr.FColor, PX + 133, PY + 36)

            If FuncAbzeichenBestellung(DS) <> "" Then
                .DrawString("X", pr.Font9, pr.FColor, PX + 163, PY + 36)
                ' The first two characters of the order text are skipped, so a non-empty result
                ' needs at least two characters.
                pr.Right(FuncAbzeichenBestellung(DS).Substring(2), PX + 184, PY + 39, pr.Font9, e)
            End If

            ''---Disziplin 1---------------------------------------------------------
            G = 1
            ' From here on PX points at the level column of the discipline blocks, 114 mm to the
            ' right; every block position below is relative to this until PX is reset for the
            ' footer.
            PX = PX + 114
            For i = 1 To 3
                ' Level values 1 to 3 put a bold X at PX + 1, PX + 6 or PX + 11, e.g. byStufe2 = 2
                ' marks PX + 6 at y2_D2 + 14; 0 or any value above 3 leaves all three boxes empty.
                If Sportwerte(DS).byStufe1 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + G, y1_D1 + 16)
                If Sportwerte(DS).byStufe2 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + G, y2_D2 + 14)
                If Sportwerte(DS).byStufe3 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + G, y3_D3 + 3)
                If Sportwerte(DS).byStufe4 = i Then .DrawString("X", pr.Font12B, pr.FColor, PX + G, y4_D4 + 6)
                G = G + 5
            Next i

            ' Each pass handles one discipline block: find the examiner and print their signature,
            ' name, licence, place and date, then place the result on the row that matches the
            ' discipline name.
            For jj = 1 To 4 'Disziplinen durchlaufen

                Select Case jj
                    Case 1
                        If Sportwerte(DS).Disziplin1 <> "" Then

                            ' The examiner is matched by Kürzel and only the first match is used;
                            ' its signature TIF is drawn only when the file exists and signatures
                            ' are switched on.
                            For i = 0 To DSA.maxPrüfer 'Prüferdaten ermitteln um Prüfer einzufügen
                                If Sportwerte(DS).Prüfer1 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        Bild_Unterschrift = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(Bild_Unterschrift, PX + 20, y1_D1 + 7, 40, 10)
                                    End If

                                    pr.Center(Prüfer(i).Name, PX + 38, y1_D1 + 17, pr.Font9, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 20.5, y1_D1 + 24)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt1, pr.Font9, pr.FColor, PX + 19, y1_D1 + 27)
                                    ' The stored test date is followed directly by the current
                                    ' year, so it is expected to be stored without a year.
                                    .DrawString(Sportwerte(DS).Abnahmedatum1 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19, y1_D1 + 31)
                                    Exit For
                                End If
                            Next

                            ' The run distances are matched exactly; none of these names contains
                            ' the words tested in the If chain below, so each is placed only once.
                            Select Case Sportwerte(DS).Disziplin1
                                Case "800m Lauf", "1500m Lauf", "3000m Lauf"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1, pr.Font9, e)
                                    pr.Right(Sportwerte(DS).Disziplin1, PX - 38, y1_D1, pr.Font9, e)

                                Case "10000m Lauf"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1 + 3.5, pr.Font9, e)
                            End Select

                            ' Only the swimming test ignores case; the other discipline tests
                            ' below are case-sensitive. Long-distance swimming and other swimming
                            ' take different x positions for the filler characters, but share the
                            ' value row at y1_D1 + 17.
                            If UCase(Sportwerte(DS).Disziplin1).Contains("SCHWIMMEN") Then

                                If Sportwerte(DS).Disziplin1.Contains("Dauerschwimmen") = True Then
                                    .DrawString("xxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 103, y1_D1 + 17)
                                Else
                                    pr.Right(Sportwerte(DS).Disziplin1, PX - 38, y1_D1, pr.Font9, e)
                                    .DrawString("xxxxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 85, y1_D1 + 17)
                                End If

                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1 + 17, pr.Font9, e)

                                ' The guard uses i left over from the examiner loop, so an
                                ' unmatched examiner is never indexed; the matched examiner and
                                ' this block's signature image become the defaults for the
                                ' swimming-proof section.
                                If i <= DSA.maxPrüfer Then
                                    PrüferName = Prüfer(i).Name
                                    Prüferlizenz = Prüfer(i).Lizenz
                                    Bild_Unterschrift4 = Bild_Unterschrift
                                End If
                            ElseIf Sportwerte(DS).Disziplin1.Contains("Rollstuhl") = True And Sportwerte(DS).Disziplin1.Contains("Dauer") = False Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 38, y1_D1, pr.Font9, e)

                            ElseIf Sportwerte(DS).Disziplin1.Contains("Radfahren") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1 + 20, pr.Font9, e)
                                .DrawString("xxxxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 85, y1_D1 + 17)
                            ElseIf Sportwerte(DS).Disziplin1.Contains("Kegeln") Then
                                ' The Kegeln value is printed as stored, without conversion, and G
                                ' becomes an absolute x position for the variant mark. An unlisted
                                ' Kegeln name keeps G at 16, the value left over from the level
                                ' loop, and the mark ignores PX and PX_Korrektur.
                                pr.Right(Sportwerte(DS).Wert1, PX, y1_D1 + 23.5, pr.Font9, e)
                                Select Case Sportwerte(DS).Disziplin1
                                    Case "Kegeln-Asphalt"
                                        G = 38
                                    Case "Kegeln-Bohle"
                                        G = 49
                                    Case "Kegeln-Schere"
                                        G = 60
                                    Case "Kegeln-Bowling"
                                        G = 78
                                End Select
                                .DrawString("x", pr.Font10B, pr.FColor, G, y1_D1 + 23.5)
                            ElseIf Sportwerte(DS).Disziplin1.Contains("km Walking") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1 + 14, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 38, y1_D1 + 14, pr.Font9, e)

                            Else
                                ' Duration disciplines other than swimming share one row; the
                                ' swimming case is already taken by the upper-case test above.
                                If Sportwerte(DS).Disziplin1.Contains("Dauer") = True And Sportwerte(DS).Disziplin1.Contains("schwimmen") = False Then
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert1), PX, y1_D1 + 9, pr.Font9, e)
                                    pr.Right(Sportwerte(DS).Disziplin1, PX - 37, y1_D1 + 10.5, pr.Font7, e)
                                End If
                            End If

                            ' A compensation value ("Ausgl.") prints the discipline name in small
                            ' type at the bottom of the block. Otherwise a value whose first
                            ' character is a letter A–Z is printed as "value/discipline"; values
                            ' starting with a digit, and empty values, print nothing extra.
                            If Sportwerte(DS).Wert1.Contains("Ausgl.") Then
                                pr.Right(Sportwerte(DS).Disziplin1, PX - 1, y1_D1 + 28, pr.Font7, e)
                            Else
                                str = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert1, 1) ' Wert in der Form 12/07/13
                                If UCase(str) >= "A" And UCase(str) <= "Z" Then
                                    pr.Right(Sportwerte(DS).Wert1 & "/" & Sportwerte(DS).Disziplin1, PX + 2, y1_D1 + 31, pr.Font7, e)
                                End If
                            End If
                        End If
                    Case 2

                        ' Clearing the image stops block 1's signature from being treated as this
                        ' block's signature in later hand-offs.
                        Bild_Unterschrift = Nothing
                        If Sportwerte(DS).Disziplin2 <> "" Then

                            For i = 0 To DSA.maxPrüfer 'Prüferdaten ermitteln um Prüfer einzufügen
                                If Sportwerte(DS).Prüfer2 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        Bild_Unterschrift = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(Bild_Unterschrift, PX + 20, y2_D2 + 4, 35, 10)
                                        ' This block's signature image is released right after
                                        ' drawing because no later step uses it.
                                        Bild_Unterschrift.Dispose()
                                    End If

                                    pr.Center(Prüfer(i).Name, PX + 38, y2_D2 + 15, pr.Font9, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 19, y2_D2 + 22)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt2, pr.Font9, pr.FColor, PX + 19, y2_D2 + 25)
                                    .DrawString(Sportwerte(DS).Abnahmedatum2 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19, y2_D2 + 29)
                                    Exit For
                                End If
                            Next

                            Select Case Sportwerte(DS).Disziplin2
                                Case "Schlagball 80gr", "Wurfball 200gr"
                                    .DrawString(Sportwerte(DS).Disziplin2, pr.Font9, pr.FColor, PX - 71, y2_D2 - 3)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 - 3, pr.Font9, e)
                                Case "Medizinballwurf 1kg", "Medizinballwurf 2kg"
                                    ' Substring(16) removes the 16 characters of "Medizinballwurf
                                    ' " so that only the weight, e.g. "1kg", is printed.
                                    .DrawString(Sportwerte(DS).Disziplin2.Substring(16), pr.Font9, pr.FColor, PX - 80, y2_D2 + 1)
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 + 1, pr.Font9, e)
                                Case "Standweitsprung"
                                    pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 + 12, pr.Font9, e)
                            End Select

                            ' Shot-put rows sit 4.5 mm below the block top, or 8 mm for names
                            ' containing "LR". Substring(11) drops the first eleven characters of
                            ' the name, so the name must be at least that long.
                            If Sportwerte(DS).Disziplin2.Contains("Kugel") Then
                                H = 4.5
                                If Sportwerte(DS).Disziplin2.Contains("LR") Then H = 8
                                .DrawString(Sportwerte(DS).Disziplin2.Substring(11), pr.Font9, pr.FColor, PX - 45, y2_D2 + H)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 + H, pr.Font9, e)

                            ElseIf Sportwerte(DS).Disziplin2.Contains("Fußball") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 + 15, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Keule") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 + 19, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin2.Contains("Volleyball") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert2), PX, y2_D2 + 22, pr.Font9, e)
                            Else
                                If Sportwerte(DS).Wert2.Contains("Ausgl.") Then
                                    pr.Right(Sportwerte(DS).Disziplin2, PX, y2_D2 + 26, pr.Font8, e)
                                Else
                                    str = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert2, 1) ' Wert in der Form 12/07/13
                                    If UCase(str) >= "A" And UCase(str) <= "Z" Then pr.Right(Sportwerte(DS).Wert2 & "/" & Sportwerte(DS).Disziplin2, PX + 1, y2_D2 + 30, pr.Font7, e)
                                End If
                            End If
                        End If
                    Case 3
                        ' Cleared so that the swimming hand-off below only passes on a signature
                        ' loaded for this block's examiner.
                        Bild_Unterschrift = Nothing

                        If Sportwerte(DS).Disziplin3 <> "" Then
                            For i = 0 To DSA.maxPrüfer 'Prüferdaten ermitteln um Prüfer einzufügen
                                If Sportwerte(DS).Prüfer3 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        Bild_Unterschrift = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(Bild_Unterschrift, PX + 24, y3_D3, 35, 8)
                                    End If
                                    pr.Center(Prüfer(i).Name, PX + 24 + 22, y3_D3 + 6 + 0, pr.Font8, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 19 + 1, y3_D3 + 11)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt3, pr.Font9, pr.FColor, PX + 19 + 1, y3_D3 + 14)
                                    .DrawString(Sportwerte(DS).Abnahmedatum3 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19 + 1, y3_D3 + 18)
                                    Exit For
                                End If
                            Next

                            ' A 25 m swimming value given in minutes is converted with the
                            ' minutes-to-seconds function; any other format uses the normal
                            ' converter. If blocks 1 and 3 are both swimming, this later hand-off
                            ' overrides block 1's examiner.
                            Select Case Sportwerte(DS).Disziplin3
                                Case "Schwimmen 25m"
                                    If Sportwerte(DS).Wert3.Contains("min") Then
                                        pr.Right(FuncWerte_Min_nach_Sec_wandeln(Sportwerte(DS).Wert3), PX, y3_D3 + 3, pr.Font9, e)
                                    Else
                                        pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, y3_D3 + 3, pr.Font9, e)
                                    End If
                                    If i <= DSA.maxPrüfer Then
                                        PrüferName = Prüfer(i).Name
                                        Prüferlizenz = Prüfer(i).Lizenz
                                        Bild_Unterschrift4 = Bild_Unterschrift
                                    End If
                            End Select

                            ' Runs and wheelchair events print the discipline name left of the
                            ' value on the block's first row.
                            If Sportwerte(DS).Disziplin3.Contains("Laufen") Or Sportwerte(DS).Disziplin3.Contains("Rollstuhl") Then
                                pr.Right(Sportwerte(DS).Disziplin3, PX - 39, y3_D3, pr.Font8, e)
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, y3_D3, pr.Font9, e)
                            ElseIf Sportwerte(DS).Disziplin3.Contains("Radfahren") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, y3_D3 + 7, pr.Font9, e)
                                ' Radfahren and Handbike print their value 7 mm down and draw runs
                                ' of x characters at fixed offsets to the left of PX.
                                .DrawString("xxxxxxxxxxxxxxxxxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 92, y3_D3 + 7)

                            ElseIf Sportwerte(DS).Disziplin3.Contains("Handbike") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, y3_D3 + 7, pr.Font9, e)
                                .DrawString("xxxxxxxxxxxxxx                xxxxxxxxxxxxx", pr.Font9, pr.FColor, PX - 102, y3_D3 + 7)

                            ElseIf Sportwerte(DS).Disziplin3.Contains("Gehen") Then
                                pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert3), PX, y3_D3 + 11, pr.Font9, e)
                                pr.Right(Sportwerte(DS).Disziplin3, PX - 38, y3_D3 + 11, pr.Font8, e)
                            Else
                                If Sportwerte(DS).Wert3.Contains("Ausgl.") Then
                                    pr.Right(Sportwerte(DS).Disziplin3, PX, y3_D3 + 15, pr.Font8, e)
                                Else
                                    str = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert3, 1) ' Wert in der Form 12/07/13
                                    If UCase(str) >= "A" And UCase(str) <= "Z" Then
                                        pr.Right(Sportwerte(DS).Wert3 & "/" & Sportwerte(DS).Disziplin3, PX + 2, y3_D3 + 18, pr.Font7, e)
                                    End If
                                End If
                            End If
                        End If

                    ' The examiner lookup depends on Disziplin4 being set, but the placement chain
                    ' after it runs in every case; with an empty name no Contains test matches, so
                    ' only the Ausgl./letter checks apply.
                    Case 4
                        Bild_Unterschrift = Nothing

                        If Sportwerte(DS).Disziplin4 <> "" Then
                            For i = 0 To DSA.maxPrüfer 'Prüferdaten ermitteln um Prüfer einzufügen
                                If Sportwerte(DS).Prüfer4 = Prüfer(i).Kürzel Then
                                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                                        Bild_Unterschrift = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                                        .DrawImage(Bild_Unterschrift, PX + 22, y4_D4 + 1, 35, 8)
                                    End If

                                    pr.Center(Prüfer(i).Name, PX + 22 + 22, y4_D4 + 8, pr.Font8, e)
                                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX + 19 + 1, y4_D4 + 14)
                                    .DrawString(Sportwerte(DS).AbnahmeOrt4, pr.Font9, pr.FColor, PX + 19 + 1, y4_D4 + 18)
                                    .DrawString(Sportwerte(DS).Abnahmedatum4 & DSA.akt_Jahr, pr.Font9, pr.FColor, PX + 19 + 1, y4_D4 + 22)
                                    Exit For
                                End If
                            Next
                        End If

                        ' Block 4 places each jump, throw and walking event on its own row inside
                        ' the block, from y4_D4 down to y4_D4 + 15.
                        If Sportwerte(DS).Disziplin4.Contains("Hochsprung") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, y4_D4, pr.Font9, e)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, y4_D4 + 3, pr.Font9, e)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Zielwurf") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, y4_D4 + 7, pr.Font9, e)
                            ' Substring(9) drops nine characters, the length of "Zielwurf " when
                            ' the name begins with it, leaving the variant text.
                            .DrawString(Sportwerte(DS).Disziplin4.Substring(9), pr.Font9, pr.FColor, PX - 80, y4_D4 + 7)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("gehen") Then
                            ' Walking and wheelchair values are printed exactly as stored, without
                            ' the Prüfkarte conversion.
                            pr.Right(Sportwerte(DS).Wert4, PX, y4_D4 + 11, pr.Font9, e)
                            .DrawString("xxxxxxxxxxxxx", pr.Font9B, pr.FColor, PX - 70, y4_D4 + 11)
                        ElseIf Sportwerte(DS).Disziplin4.Contains("Rollstuhl") Then
                            pr.Right(Sportwerte(DS).Wert4, PX, y4_D4 + 11, pr.Font9, e)
                            .DrawString("xxxxxxxxxxxxxxxxx", pr.Font9B, pr.FColor, PX - 103, y4_D4 + 11)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuderball") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, y4_D4 + 15, pr.Font9, e)
                            ' Substring(13) drops thirteen characters, the length of
                            ' "Schleuderball", leaving the rest of the name.
                            .DrawString(Sportwerte(DS).Disziplin4.Substring(13), pr.Font9, pr.FColor, PX - 70, y4_D4 + 15)
                            .DrawString("xxxxxxxx", pr.Font9B, pr.FColor, PX - 103, y4_D4 + 15)

                        ElseIf Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
                            pr.Right(FuncWertenach_Prüfkarte_wandeln(Sportwerte(DS).Wert4), PX, y4_D4 + 15, pr.Font9, e)
                            .DrawString("xxxxxxxx", pr.Font9B, pr.FColor, PX - 86, y4_D4 + 15)

                        Else
                            ' Same rule as in the other blocks: compensation values print the
                            ' name, and values starting with a letter print "value/discipline".
                            If Sportwerte(DS).Wert4.Contains("Ausgl.") Then
                                pr.Right(Sportwerte(DS).Disziplin4, PX, y4_D4 + 18, pr.Font8, e)
                            Else
                                ' A value without a first character skips only the
                                ' value/discipline line.
                                Try
                                    str = Microsoft.VisualBasic.Left(Sportwerte(DS).Wert4, 1) ' Wert in der Form 12/07/13
                                    If UCase(str) >= "A" And UCase(str) <= "Z" Then
                                        pr.Right(Sportwerte(DS).Wert4 & "/" & Sportwerte(DS).Disziplin4, PX + 1, y4_D4 + 21.5, pr.Font7, e)
                                    End If
                                Catch ex As Exception
                                End Try
                            End If

                        End If
                End Select
            Next

            ' The footer origin is absolute again; the correction applies only on pre-printed
            ' cards, e.g. PY_Korrektur = 2 gives PY = 223.
            If flag_PK_auf_Original = True Then
                PX = 10 + PX_Korrektur
                PY = 225 + PY_Korrektur * -1
            Else
                PX = 9
                PY = 225
            End If

            ' The swimming-proof section is filled only when the flag equals 1; the adult checkbox
            ' is 9.5 mm down and the youth checkbox 4.5 mm down.
            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                .DrawString("X", pr.Font10B, pr.FColor, PX, PY)
                .DrawString("bis " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, PX + 55, PY)

                If Erwerber(DS).intAlter > 17 Then
                    .DrawString("X", pr.Font10B, pr.FColor, PX, PY + 9.5)
                Else
                    .DrawString("X", pr.Font10B, pr.FColor, PX, PY + 4.5)
                End If
                .DrawString(Erwerber(DS).dtSchwimmnachweis_am, pr.Font12B, pr.FColor, PX + 90, PY)
                ' The "d" format prints today's date in the short date pattern of the current
                ' culture.
                .DrawString(DateTime.Today.ToString("d"), pr.Font10B, pr.FColor, PX + 148, PY + 9)

                ' Prüferwerte ermitteln -----------------------------
                If Erwerber(DS).Prüfer_für_Unterschrift = "" Then
                Else
                    ' An explicitly chosen signing examiner replaces any name taken from a
                    ' swimming discipline. Its signature file is loaded here regardless of the
                    ' signature setting, which is checked only when drawing. With no match or no
                    ' choice, the earlier values stay, possibly empty strings.
                    For a = 0 To DSA.maxPrüfer 'Prüferdaten ermitteln um Prüfer einzufügen
                        If Erwerber(DS).Prüfer_für_Unterschrift = Prüfer(a).Kürzel Then
                            PrüferName = Prüfer(a).Name
                            Prüferlizenz = Prüfer(a).Lizenz
                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(a).Kürzel & ".tif") = True Then
                                Bild_Unterschrift4 = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(a).Kürzel & ".tif")
                            End If
                            Exit For
                        End If
                    Next
                End If

                'Unterschrift einfügen:
                If DSA.flag_Prüferunterschrift_nutzen = True And Bild_Unterschrift4 IsNot Nothing Then
                    ' The signature is drawn only when signatures are enabled and an image was
                    ' found either here or in a swimming block.
                    .DrawImage(Bild_Unterschrift4, PX + 135, PY - 2, 38, 8)
                End If
                pr.Center(PrüferName, PX + 155, PY + 4, pr.Font8B, e)
                .DrawString(Prüferlizenz, pr.Font8B, pr.FColor, PX + 91, PY + 10)
            End If

            ' Gesamtpunkte eintragen
            .DrawString(Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4, pr.Font16B, pr.FColor, PX + 154, PY + 21)
            ' Urkundenmarker
            If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                ' Certificate types 1, 2 and 3 place the mark at PX + 146, PX + 161 and PX + 177;
                ' the enclosing test skips every other value.
                G = 0
                Select Case Erwerber(DS).byUrkunde
                    Case 2
                        G = 15
                    Case 3
                        G = 31
                End Select
                .DrawString("X", pr.Font16B, pr.FColor, PX + 146 + G, PY + 27)
            End If

            ' BLSV Abnahme aufzeichnen
            For i = 0 To DSA.maxPrüfer 'Prüferdaten ermitteln um Prüfer einzufügen
                ' Only the first examiner flagged for BLSV is printed, with signature,
                ' organisation and today's date. Its y position of 248 mm is fixed, while x
                ' follows the footer PX.
                If Prüfer(i).flag_BLSV = True Then
                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
                        Bild_Unterschrift = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")
                        .DrawImage(Bild_Unterschrift, PX, 248, 37, 9)
                    End If
                    .DrawString(Kundendaten.Organisation, pr.Font10, pr.FColor, PX + 50, 248)
                    .DrawString(DateTime.Today.ToShortDateString, pr.Font10, pr.FColor, PX + 50, 248 + 5)
                    Exit For
                End If
            Next

            ' Both image references are cleared before the page is finished.
            Bild_Unterschrift = Nothing
            Bild_Unterschrift4 = Nothing
            ' The job always ends after this single page.
            e.HasMorePages = False
        End With
    End Sub
End Class
