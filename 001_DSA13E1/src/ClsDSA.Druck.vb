Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing

Partial Public Class ClsDSA

#Region "Prüfkarten Behinderte 2015 / 2017"

    ''' <summary>
    ''' Prüfkarte Behinderte 2015 (Aufbau wie PrüfkarteBehinderte_2016_drucken)
    ''' </summary>
    Sub PrüfkarteBehinderte_2015_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' Both yearly cards share one layout and differ only in the background image, so changes
        ' to positions or fields belong in PrüfkarteBehinderte_Formular_drucken.
        PrüfkarteBehinderte_Formular_drucken(e, "PK_Behinderung_2015.jpg")
    End Sub

    ''' <summary>
    ''' Prüfkarte Behinderte 2017 (Aufbau wie PrüfkarteBehinderte_2016_drucken)
    ''' </summary>
    Sub PrüfkarteBehinderte_2017_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        PrüfkarteBehinderte_Formular_drucken(e, "PK_Behinderung_2017.jpg")
    End Sub

    ''' <summary>
    ''' Prints one card for the current participant Erwerber(DS) on a single page. It first lays
    ''' down the form image, or shifts every position by the correction offsets when printing onto a
    ''' pre-printed original. It then draws the personal data block, up to four discipline rows, and
    ''' finally the swim proof and the sum of levels.
    ''' </summary>
    Private Sub PrüfkarteBehinderte_Formular_drucken(e As PrintPageEventArgs, strFormular As String)

        Dim Druckbuchstabe As String
        Dim Zeilenabstand As Single
        Dim PY_Stufe(4) As Single
        Dim s As Integer

        ' The flag is set as soon as the page handler runs, before anything is drawn.
        flag_PK_gedruckt = True

        ' Y positions in millimetres of the four discipline rows. Index 0 is unused, so group g is
        ' printed at PY_Stufe(g).
        PY_Stufe(1) = 119
        PY_Stufe(2) = 152
        PY_Stufe(3) = 174
        PY_Stufe(4) = 200

        ' From here on, every coordinate is in millimetres on the page.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        PX = 9 ' X-Position des Textes
        PY = 29 ' Y-Position des Textes

        ' Without the original, the unshifted positions are used, and the form image is drawn only
        ' if the file exists. Otherwise the data alone is printed.
        If flag_PK_auf_Original = False Then
            ' ohne Formular werden nur die Daten gedruckt
            If File.Exists(ProgVariablen.PfadFormulare & strFormular) Then
                Dim iii As Image = Image.FromFile(ProgVariablen.PfadFormulare & strFormular)
                ' The image is stretched into a 215 by 296 mm rectangle that starts 2 mm left of
                ' and 3 mm above the page origin. It is disposed right after drawing, which
                ' releases the file that Image.FromFile holds open.
                e.Graphics.DrawImage(iii, New System.Drawing.Rectangle(-2, -3, 215, 296))
                iii.Dispose()
            End If
        Else
            ' The X correction is added and the Y correction is subtracted, also for every row
            ' position, so the rows move together with the header. Example: PY_Korrektur 2 moves
            ' PY from 29 to 27 and row 1 from 119 to 117.
            PX += PX_Korrektur
            PY += PY_Korrektur * (-1)
            For s = 1 To 4
                PY_Stufe(s) += PY_Korrektur * (-1)
            Next
        End If

        ' DemoDruck runs after the background, so anything it draws lies above the form image.
        DemoDruck(e, False, False)

        With e.Graphics
            ''''' Name + Geburtsdatum drucken
            .DrawString(Erwerber(DS).Nachname, pr.Font12B, pr.FColor, PX, PY)
            .DrawString(Erwerber(DS).Vorname, pr.Font12B, pr.FColor, PX + 81, PY)
            ' "d" gives the short date pattern of the current culture. The larger font is placed 1
            ' mm higher to stay on the same baseline.
            .DrawString(Erwerber(DS).dtGeburt.ToString("d"), pr.Font14, pr.FColor, PX + 153, PY - 1)

            '''' Organisation + Anschrift
            If flag_PlusVersion = False Then
                ' In the standard edition the customer's organisation fills this spot. In the Plus
                ' edition the participant's Sparte does.
                .DrawString(Kundendaten.Organisation, pr.Font12B, pr.FColor, PX + 81, PY + 8)
            Else
                .DrawString(Erwerber(DS).Sparte, pr.Font12B, pr.FColor, PX + 81, PY + 8)
            End If
            .DrawString(Erwerber(DS).Weg, pr.Font12B, pr.FColor, PX, PY + 8)
            .DrawString(Erwerber(DS).Ort, pr.Font12B, pr.FColor, PX, PY + 16)
            .DrawString(Erwerber(DS).Telefon & "  /  " & Erwerber(DS).EMail, pr.Font12B, pr.FColor, PX + 81, PY + 16)

            ''''' Alter, Geschlecht, Jahr
            .DrawString(CStr(Erwerber(DS).intAlter), pr.Font16B, pr.FColor, PX + 42, PY + 27)
            ' "W" is printed only when byGeschlecht is 0. Every other value prints "M".
            Druckbuchstabe = "M"
            If Erwerber(DS).byGeschlecht = 0 Then Druckbuchstabe = "W"
            .DrawString(Druckbuchstabe, pr.Font14B, pr.FColor, PX + 80, PY + 27)
            .DrawString(CStr(DSA.akt_Jahr), pr.Font14B, pr.FColor, PX + 121, PY + 27)
            ' 0 is the default for "no earlier certificate", so nothing is printed then.
            If Erwerber(DS).intLetzteUrkundeJahr > 0 Then
                .DrawString(CStr(Erwerber(DS).intLetzteUrkundeJahr), pr.Font14B, pr.FColor, PX + 161, PY + 27)
            End If

            ''''' Behinderung
            If Erwerber(DS).byBehinderungProzent > 0 Then
                ' A percentage of 0 is left blank, but the disability class is always printed,
                ' even when it is empty.
                .DrawString(CStr(Erwerber(DS).byBehinderungProzent), pr.Font14B, pr.FColor, PX + 33, PY + 35)
            End If
            .DrawString(Erwerber(DS).BehinderungsKlasse, pr.Font16B, pr.FColor, PX + 69, PY + 35)

            If Erwerber(DS).intID_DOSB > 0 Then
                .DrawString(CStr(Erwerber(DS).intID_DOSB), pr.Font12B, pr.FColor, PX, PY + 55)
            End If
            ' The internal ID is printed only when the setting is on and the field is not empty.
            ' It is right-aligned so that it ends at PX + 132.
            If Einstellungen.InternePK_auf_PK_drucken And Erwerber(DS).PKintern <> "" Then
                pr.Right("interne ID-Nr.: " & Erwerber(DS).PKintern, PX + 132, PY + 55, pr.Font10, e)
            End If

            ' The youth count is used up to age 17, and the adult count from age 18 on. Example:
            ' intAlter 17 prints byDSAsJug, while intAlter 18 prints byDSAsErw.
            Dim byAbz As Byte = Erwerber(DS).byDSAsJug
            If Erwerber(DS).intAlter > 17 Then byAbz = Erwerber(DS).byDSAsErw
            .DrawString(CStr(byAbz), pr.Font14B, pr.FColor, PX + 178, PY + 55)

            If DSA.flag_PK_als_Laufzettel = False Then
                ' FuncAbzeichenBestellung returns its items with a leading ", ", and Substring(2)
                ' strips it. Example: ", Gold Jug." prints as "Gold Jug.". When the card serves as
                ' a Laufzettel, no order is shown.
                If FuncAbzeichenBestellung(DS) <> "" Then
                    .DrawString("X", pr.Font10B, pr.FColor, PX + 166, PY + 35)
                    pr.Right(FuncAbzeichenBestellung(DS).Substring(2), PX + 183, PY + 39, pr.Font9B, e)
                End If
            End If
        End With

        ' Disziplinen, Leistungen und Stufen der vier Gruppen
        Dim strDisziplin() As String = {"", Sportwerte(DS).Disziplin1, Sportwerte(DS).Disziplin2, Sportwerte(DS).Disziplin3, Sportwerte(DS).Disziplin4}
        ' Each array has a dummy slot at index 0, so index g matches the group number 1 to 4 and
        ' PY_Stufe(g).
        Dim strWert() As String = {"", Sportwerte(DS).Wert1, Sportwerte(DS).Wert2, Sportwerte(DS).Wert3, Sportwerte(DS).Wert4}
        Dim byStufe() As Byte = {0, Sportwerte(DS).byStufe1, Sportwerte(DS).byStufe2, Sportwerte(DS).byStufe3, Sportwerte(DS).byStufe4}
        Dim strPrüfer() As String = {"", Sportwerte(DS).Prüfer1, Sportwerte(DS).Prüfer2, Sportwerte(DS).Prüfer3, Sportwerte(DS).Prüfer4}
        Dim strDatum() As String = {"", Sportwerte(DS).Abnahmedatum1, Sportwerte(DS).Abnahmedatum2, Sportwerte(DS).Abnahmedatum3, Sportwerte(DS).Abnahmedatum4}

        For g As Integer = 1 To 4
            ' The discipline and its value are printed only when a discipline is set. The level
            ' block below is checked on its own.
            If strDisziplin(g) <> "" Then
                e.Graphics.DrawString(strDisziplin(g), pr.Font9B, pr.FColor, PX + 2, PY_Stufe(g))
                e.Graphics.DrawString(strWert(g), pr.Font9B, pr.FColor, PX + 70, PY_Stufe(g))
            End If
            ' Only levels 1 to 3 get a cross, moved 5 mm per level: level 1 at PX + 114, level 2
            ' at PX + 119, level 3 at PX + 124. Any other value also suppresses the examiner and
            ' the date for that row.
            If byStufe(g) > 0 And byStufe(g) < 4 Then
                Zeilenabstand = (byStufe(g) - 1) * 5
                e.Graphics.DrawString("X", pr.Font12B, pr.FColor, PX + 114 + Zeilenabstand, PY_Stufe(g))
                ' The bound maxPrüfer is inclusive, and the first examiner whose Kürzel matches
                ' wins. An empty abbreviation never matches, so the row then gets no name or
                ' licence.
                For s = 0 To DSA.maxPrüfer
                    If strPrüfer(g) <> "" And strPrüfer(g) = Prüfer(s).Kürzel Then
                        pr.Center(Prüfer(s).Name, PX + 151, PY_Stufe(g), pr.Font8, e)
                        e.Graphics.DrawString(Prüfer(s).Lizenz, pr.Font8, pr.FColor, PX + 131, PY_Stufe(g) + 7)
                        Exit For
                    End If
                Next
                ' The stored text holds only day and month, and the season year is appended. An
                ' unset date therefore prints as "00.00." followed by the year.
                e.Graphics.DrawString(strDatum(g) & CStr(DSA.akt_Jahr), pr.Font8, pr.FColor, PX + 131, PY_Stufe(g) + 11)
            End If
        Next

        ' Schwimmnachweis
        PX = 11
        ' PX and PY are shared fields and are overwritten here with fixed values that no
        ' correction changes. Every other print routine must therefore set its own start position.
        PY = 226
        With e.Graphics
            ' The swim proof block appears only when bySchwimmnachweisOK is exactly 1.
            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                .DrawString("X", pr.Font10B, pr.FColor, PX, PY)
                .DrawString("bis " & CStr(Erwerber(DS).intSchwimmnachweis_bis), pr.Font10, pr.FColor, PX + 55, PY)
                .DrawString(CStr(Erwerber(DS).dtSchwimmnachweis_am), pr.Font12, pr.FColor, PX + 90, PY + 1)
            End If
            If Not DSA.flag_PK_als_Laufzettel Then
                ' This is the total of the four stored levels. Example: levels 3, 2, 1 and 0 print
                ' 6.
                .DrawString(CStr(Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4),
                            pr.Font16B, pr.FColor, PX + 160, PY + 20)
            End If
        End With

        ' Each card is exactly one page.
        e.HasMorePages = False
    End Sub

#End Region

#Region "Gruppenprüfkarte 2016 und Anhang"

    ''' <summary>
    ''' Gruppenprüfkarte bis 2016 (Aufbau wie Prüfkarte_Gruppe_2017_drucken), Zeilen aus frm_Ausdrucke.DaGr_Namen
    ''' </summary>
    Public Sub Prüfkarte_Gruppe_2016_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2016.jpg")
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2016_S2.jpg")

        ' Static values survive between PrintPage calls. iErw is the next grid row to handle, and
        ' Seite_Erwerber is the page number. Both are reset only when the end of the grid is
        ' reached, so a job that stops early leaves the next job starting at the stored row.
        Static iErw As Integer
        Static Seite_Erwerber As Integer
        Dim flag_fertig As Boolean
        Dim img As Image = Nothing
        Dim x_y As Single = 11
        Dim x_y_ab As Single = 12
        Dim y_dis As Single = 0
        Dim intDS_Anzahl_pro_Seite As Integer = 0
        Dim strFormular As String

        ' The counter rises before the form is chosen. Page 1 therefore uses the first form, and
        ' every later page uses the _S2 form.
        Seite_Erwerber += 1
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        If Not flag_PK_auf_Original Then
            strFormular = "Gruppenprüfkarte2016.jpg"
            If Seite_Erwerber > 1 Then strFormular = "Gruppenprüfkarte2016_S2.jpg"
            If File.Exists(ProgVariablen.PfadFormulare & strFormular) Then
                img = Image.FromFile(ProgVariablen.PfadFormulare & strFormular)
                ' The form is landscape, stretched to 296 by 210 mm.
                e.Graphics.DrawImage(img, New Rectangle(-4, -2, 296, 210))
                img.Dispose()
            End If
        Else
            ' On the original, the landscape corrections are applied: X is added and Y is
            ' subtracted.
            x_y += PX_KorrekturQuer
            x_y_ab += (PY_KorrekturQuer) * -1
        End If

        DemoDruck(e, True, False)

        ' For a four-digit year, the third and fourth digits go into separate boxes, four spaces
        ' apart.
        e.Graphics.DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) & "    " & CStr(DSA.akt_Jahr).Substring(3, 1), pr.Font10B, pr.FColor, x_y + 49, x_y_ab + 16)
        e.Graphics.DrawString(Kundendaten.Organisation & " in " & Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font8B, pr.FColor, x_y + 164, x_y_ab + 1)

        ' This moves the baseline down to the first data row. The page label sits 95 mm above it,
        ' which is 9 mm above the starting value (12 + 86 - 95 = 3).
        x_y_ab += 86
        e.Graphics.DrawString("Seite " & Seite_Erwerber.ToString, pr.Font10, pr.FColor, x_y + 230, x_y_ab - 95)

        ' The loop resumes at the stored row. The inclusive bound RowCount is one past the last
        ' row index and serves as the end marker.
        For iErw = iErw To frm_Ausdrucke.DaGr_Namen.RowCount

            ' At the end marker, if the user confirms the printout, every grid row that passes the
            ' filter is marked with today's date and its order is set as ordered. Those
            ' participants then fail the filter, so they are not printed again. DS, the shared
            ' current-participant index, is left at the last grid row.
            If iErw = frm_Ausdrucke.DaGr_Namen.RowCount Then ' abschluss der pk
                If ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then
                    flag_fertig = True
                    For iPK = 0 To (frm_Ausdrucke.DaGr_Namen.RowCount - 1)
                        DS = CInt(frm_Ausdrucke.DaGr_Namen(0, iPK).Value)
                        If FuncGruppenprüfkarte_Zeile_prüfen(DS) Then
                            Erwerber(DS).dtPrüfkartegedruckt = DateTime.Today.ToString("d")
                            Bestellungen(DS).dtBestelltam = DateTime.Today.ToString("d")
                            Bestellungen(DS).Bestellt = True
                        End If
                    Next
                End If
                ' Both static counters are reset so that the next job starts at row 0 and page 1.
                ' The status grid is refreshed only when records were marked.
                e.HasMorePages = False
                iErw = 0
                Seite_Erwerber = 0
                If Not flag_fertig Then Exit Sub
                frm_Status.GridErwerber_füllen()
                frm_Status.GridErwerber_Reset()
                Exit Sub
            End If

            ' Column 0 of the grid holds the participant index, and it is written into the shared
            ' DS.
            DS = CInt(frm_Ausdrucke.DaGr_Namen(0, iErw).Value)

            If FuncGruppenprüfkarte_Zeile_prüfen(DS) Then
                intDS_Anzahl_pro_Seite += 1

                ' Prüfer einmal pro Seite
                If intDS_Anzahl_pro_Seite = 1 Then
                    ' The examiner line sits at 166 mm. Unlike x_y_ab, it gets the landscape Y
                    ' correction whether or not the form image is drawn.
                    Dim PYp As Single = 166 + (PY_KorrekturQuer) * -1
                    For iPrüfzahl = 0 To CInt(DSA.maxPrüfer)
                        ' byPrüferDS selects one examiner by table index. If it is above
                        ' maxPrüfer, no name is printed.
                        If byPrüferDS = iPrüfzahl Then
                            e.Graphics.DrawString(Prüfer(iPrüfzahl).Name, pr.Font10B, pr.FColor, x_y + 1, PYp)
                            e.Graphics.DrawString(Prüfer(iPrüfzahl).Lizenz, pr.Font10B, pr.FColor, x_y + 89, PYp)
                            Exit For
                        End If
                    Next
                    ' This places the customer's place and today's date under the examiner line,
                    ' once per page.
                    e.Graphics.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort & ", den " & DateTime.Today.ToString("d"), pr.Font10B, pr.FColor, x_y + 90, PYp + 12)
                End If

                ' 10 Zeilen auf jeder Seite
                If intDS_Anzahl_pro_Seite = 11 Then Exit For
                ' The list is filled after the eleven-row check, so the row carried over to the
                ' next page is added only once.
                If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken Then mylistDS_Gruppenprüfliste.Add(DS)

                Dim strgeschlecht As String = "M"
                ' Same gender rule as on the single card: 0 prints "W".
                If Erwerber(DS).byGeschlecht = 0 Then strgeschlecht = "W"
                e.Graphics.DrawString(Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname, pr.Font8B, pr.FColor, x_y, x_y_ab + y_dis)
                ' The larger fonts are placed 1 mm higher to line up with the name.
                e.Graphics.DrawString(strgeschlecht, pr.Font12, pr.FColor, x_y + 63, x_y_ab - 1 + y_dis)
                e.Graphics.DrawString(Erwerber(DS).dtGeburt.ToString("d"), pr.Font8, pr.FColor, x_y + 69, x_y_ab + y_dis)
                e.Graphics.DrawString(Erwerber(DS).intAlter.ToString, pr.Font10, pr.FColor, x_y + 85, x_y_ab - 1 + y_dis)

                ' The four groups are 32 mm apart. For group g the value is at x_y + 96 + g*32 and
                ' the level at x_y + 117 + g*32. Example: g = 2 puts them at 160 and 181. The
                ' level is printed whenever a value exists, even when it is 0.
                Dim strWert() As String = {Sportwerte(DS).Wert1, Sportwerte(DS).Wert2, Sportwerte(DS).Wert3, Sportwerte(DS).Wert4}
                Dim byStufe() As Byte = {Sportwerte(DS).byStufe1, Sportwerte(DS).byStufe2, Sportwerte(DS).byStufe3, Sportwerte(DS).byStufe4}
                For g As Integer = 0 To 3
                    If strWert(g) <> "" Then
                        e.Graphics.DrawString(strWert(g), pr.Font8B, pr.FColor, x_y + 96 + g * 32, x_y_ab + y_dis)
                        e.Graphics.DrawString(byStufe(g).ToString, pr.Font10B, pr.FColor, x_y + 117 + g * 32, x_y_ab + y_dis)
                    End If
                Next
                If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                    e.Graphics.DrawString("X", pr.Font10B, pr.FColor, x_y + 225, x_y_ab + y_dis)
                End If
                ' The filter allows only byUrkunde 1 to 3 here, so strUrkunde is always indexed
                ' within that range.
                e.Graphics.DrawString(strUrkunde(Erwerber(DS).byUrkunde), pr.Font8B, pr.FColor, x_y + 232, x_y_ab + y_dis)
                ' Rows are 5.7 mm apart, so ten rows take 57 mm.
                y_dis += 5.7
            End If
        Next

        ' This line is reached only through the Exit For on the eleventh accepted row, because the
        ' pass at RowCount always leaves the method earlier.
        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Zeilenfilter der Gruppenprüfkarte: Urkunde 1-3, Schwimmnachweis, noch nichts gedruckt
    ''' </summary>
    Private Function FuncGruppenprüfkarte_Zeile_prüfen(xDS As Integer) As Boolean
        ' A row qualifies only if all of these hold: not disabled, certificate level 1 to 3,
        ' flag_verbessern cleared, swim proof 1, none of the three dates set, and no data-sharing
        ' lock. A Date compared with Nothing means Date.MinValue, the default that
        ' Erwerber_Default_setzen writes. flag_verbessern defaults to True, so new participants
        ' stay out until it is cleared.
        With Erwerber(xDS)
            Return .byBehindert = 0 And .byUrkunde > 0 And .byUrkunde < 4 And Not .flag_verbessern And
                   .bySchwimmnachweisOK = 1 And .dtUrkundegedruckt = Nothing And .dtPrüfkartegedruckt = Nothing And
                   .dtUrkundendatei_geschrieben = Nothing And Not .flag_Datenweitergabesperre
        End With
    End Function

    ''' <summary>
    ''' Anhang zur Gruppenprüfkarte: alle Prüfer der Datensätze in mylistDS_Gruppenprüfliste
    ''' </summary>
    Public Sub Prüfkarte_Gruppe_Anhang_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Seite starts at -1, so the first page passes 0 to Drucken_Kopf. i is the next examiner
        ' index. Both reset only at the end of the table.
        Static Seite As Integer = -1
        Static i As Integer
        Dim listKürzel As New List(Of String)
        Dim zeile As Integer = 0

        Seite += 1
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ClassDSA.Drucken_Kopf(e, 11, Seite, "", "")
        DemoDruck(e, True, False)

        ' Kürzel aller beteiligten Prüfer sammeln
        If mylistDS_Gruppenprüfliste IsNot Nothing Then
            For Each xDS As Integer In mylistDS_Gruppenprüfliste
                For Each k As String In {Sportwerte(xDS).Prüfer1, Sportwerte(xDS).Prüfer2, Sportwerte(xDS).Prüfer3, Sportwerte(xDS).Prüfer4}
                    If k <> "" And Not listKürzel.Contains(k) Then listKürzel.Add(k)
                Next
            Next
        End If

        ' Examiners appear in table order, not in the order they were collected. The inclusive
        ' bound maxPrüfer + 1 is the end marker.
        For i = i To DSA.maxPrüfer + 1
            If i = DSA.maxPrüfer + 1 Then
                e.HasMorePages = False
                i = 0
                Seite = -1
                Exit Sub
            End If
            If listKürzel.Contains(Prüfer(i).Kürzel) Then
                ' There are 30 examiners per page. Only matches are counted, and the Exit For
                ' leaves i at the 31st match, so the next page starts with it.
                If zeile = 30 Then Exit For
                With e.Graphics
                    .DrawString(Prüfer(i).Lizenz, pr.Font9, pr.FColor, PX, PY)
                    .DrawString(Prüfer(i).Kürzel, pr.Font9, pr.FColor, PX + 40, PY)
                    .DrawString(Prüfer(i).Name, pr.Font9, pr.FColor, PX + 60, PY)
                    .DrawString(Prüfer(i).Verein, pr.Font9, pr.FColor, PX + 100, PY)
                    .DrawString(Prüfer(i).Telefon, pr.Font9, pr.FColor, PX + 150, PY)
                    .DrawString(Prüfer(i).EMail, pr.Font9, pr.FColor, PX + 200, PY)
                End With
                ' The rule runs 5 mm below the text, and rows are 6 mm apart.
                pr.LineH(10, PY + 5, 275, e)
                PY += 6
                zeile += 1
            End If
        Next

        ' This line is reached only after a full page of 30 rows.
        e.HasMorePages = True
    End Sub

#End Region

#Region "Urkunden"

    ''' <summary>
    ''' DSA-Urkunde auf das Original (A4 hoch), gesteuert durch Urkundeneinstellung (frm_Urkundenkonfig)
    ''' </summary>
    Public Sub Drucken_Urkunde_DSA(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' 105 mm is the horizontal centre of an A4 sheet, 210 mm wide.
        Const X_Mitte As Single = 105
        Dim strText As String
        Dim YS As Single

        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' No form image is drawn, so the certificate always assumes the original and always
        ' applies the corrections.
        PX = 25 + PX_Korrektur
        PY = 110 + PY_Korrektur * -1

        DemoDruck(e, False, False)

        ' Each block is printed only when its switch in Urkundeneinstellung is on. The Y offsets
        ' below are fixed distances from PY.
        With Urkundeneinstellung
            ' Name
            If .Name Then
                strText = Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname
                ' A title is placed in front of the first name.
                If Erwerber(DS).Titel <> "" Then strText = Erwerber(DS).Titel & " " & strText
                pr.Center(strText, X_Mitte + PX_Korrektur, PY, pr.Font24B, e)
            End If

            ' Verein / Schule, Abteilung / Klasse, Gruppe 1
            If .Vereinsname Then pr.Center(Kundendaten.Organisation, X_Mitte + PX_Korrektur, PY + 12, pr.Font14B, e)
            strText = ""
            If .Abteilung Then
                strText = Erwerber(DS).Sparte
                If Erwerber(DS).Klasse <> "" Then strText = strText & "  " & Erwerber(DS).Klasse
            End If
            ' Trim is applied only when Gruppe1 is added. With Abteilung off and Gruppe1 "X", the
            ' text "  X" becomes "X". A text made from Sparte and Klasse alone keeps any leading
            ' spaces.
            If .Gruppe1 And Erwerber(DS).Gruppe1 <> "" Then strText = Trim(strText & "  " & Erwerber(DS).Gruppe1)
            If strText <> "" Then pr.Center(strText, X_Mitte + PX_Korrektur, PY + 19, pr.Font12, e)

            ' Stufe als Wort, Jugend / Erwachsene als Wort
            If .UrkundealsWort And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                pr.Center(strUrkunde(Erwerber(DS).byUrkunde), X_Mitte + PX_Korrektur, PY + 28, pr.Font16B, e)
            End If
            If .JugendalsWort Then
                ' The same age rule as on the cards: over 17 counts as adult.
                If Erwerber(DS).intAlter > 17 Then strText = "Erwachsene" Else strText = "Jugend"
                pr.Center(strText, X_Mitte + PX_Korrektur, PY + 36, pr.Font12B, e)
            End If

            ' Anzahl der Prüfungen, Urkundennummer
            If .AnzahlPrüfungen Then
                Dim byAnzahl As Integer = Erwerber(DS).byDSAsJug
                If Erwerber(DS).intAlter > 17 Then byAnzahl = Erwerber(DS).byDSAsErw
                PX = 25 + PX_Korrektur
                ' The printed count includes the current examination. Example: byDSAsErw 4 prints
                ' "Anzahl Prüfungen: 5".
                e.Graphics.DrawString("Anzahl Prüfungen: " & (byAnzahl + 1).ToString, pr.Font10, pr.FColor, PX, PY + 44)
            End If
            If .UrkundenNummer And Erwerber(DS).UrkNr <> "" Then
                pr.Right("Urk.-Nr.: " & Erwerber(DS).UrkNr, 185 + PX_Korrektur, PY + 44, pr.Font10, e)
            End If

            ' Zusatztext
            If .Zusatztext_Flag And .Zusatztext <> "" Then
                pr.Center(.Zusatztext, X_Mitte + PX_Korrektur, PY + 52, pr.Font10, e)
            End If

            ' Sportwerte in der Mitte oder unten
            If .Sportwerte_drucken Or .Sportwerte_unten Then
                YS = PY + 60
                ' If both switches are on, the fixed bottom position at 232 mm wins over the
                ' position 60 mm below the name.
                If .Sportwerte_unten Then YS = 232 + PY_Korrektur * -1
                Dim strDiszi() As String = {Sportwerte(DS).Disziplin1, Sportwerte(DS).Disziplin2, Sportwerte(DS).Disziplin3, Sportwerte(DS).Disziplin4}
                Dim strWert() As String = {Sportwerte(DS).Wert1, Sportwerte(DS).Wert2, Sportwerte(DS).Wert3, Sportwerte(DS).Wert4}
                ' Empty disciplines are skipped, so the remaining rows close up at 4 mm spacing.
                For g As Integer = 0 To 3
                    If strDiszi(g) <> "" Then
                        e.Graphics.DrawString(strDiszi(g), pr.Font8, pr.FColor, 30 + PX_Korrektur, YS)
                        pr.Right(strWert(g), 175 + PX_Korrektur, YS, pr.Font8, e)
                        YS += 4
                    End If
                Next
            End If

            ' Datum und Kreis-/Prüferdaten an den eingestellten Positionen
            If .Datum Then
                ' The date and KSB positions come straight from the settings as absolute values.
                ' The general corrections are not applied to them.
                e.Graphics.DrawString(Kundendaten.Ort & ", " & strDatum_für_Ausdrucke, pr.Font10, pr.FColor, .PX_Korrektur_Datum, .PY_Korrektur_Datum)
            End If
            ' The KSB line is printed only when at least one of its two coordinates is above 0.
            If .PX_Korrektur_Prüfer > 0 Or .PY_Korrektur_Prüfer > 0 Then
                e.Graphics.DrawString(Kundendaten.KSB, pr.Font8, pr.FColor, .PX_Korrektur_Prüfer, .PY_Korrektur_Prüfer)
            End If
        End With

        ' Urkunde als gedruckt kennzeichnen
        Erwerber(DS).dtUrkundegedruckt = DateTime.Today
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Teilnehmerurkunde DSA A4 (Aufbau wie Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4)
    ''' </summary>
    Public Sub Drucken_Teilnehmerukunde_DSA(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        Const X0 As Single = 101
        ' Only the centre line gets the X correction. Every other position derives from PY.
        Dim X_Mitte As Single = X0 + PX_Korrektur
        Dim YR As Single

        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim font_klein As New Font("Comic Sans MS", 10, FontStyle.Bold)
        Dim font_normal As New Font("Comic Sans MS", 12, FontStyle.Bold)
        Dim font_gross As New Font("Comic Sans MS", 14, FontStyle.Bold)
        Dim font_sehr_gross As New Font("Comic Sans MS", 22, FontStyle.Bold)

        PY = 56 + PY_Korrektur * -1
        DemoDruck(e, False, False)

        pr.Center("Teilnehmerurkunde", X_Mitte, PY, font_sehr_gross, e)
        pr.Center("Deutsches Sportabzeichen " & DSA.akt_Jahr, X_Mitte, PY + 12, font_gross, e)

        pr.Center(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, X_Mitte, PY + 40, font_sehr_gross, e)
        pr.Center(Erwerber(DS).Sparte, X_Mitte, PY + 52, font_gross, e)
        pr.Center(Erwerber(DS).Klasse, X_Mitte, PY + 59, font_klein, e)

        pr.Center("hat erfolgreich teilgenommen", X_Mitte, PY + 72, font_normal, e)

        ' gemachte Disziplinen
        If Einstellungen.flag_Teilnehmer_Urkunde_Sporti_A4_ohne_Werte = False Then
            YR = PY + 86
            Dim strDiszi() As String = {Sportwerte(DS).Disziplin1, Sportwerte(DS).Disziplin2, Sportwerte(DS).Disziplin3, Sportwerte(DS).Disziplin4}
            Dim strWert() As String = {Sportwerte(DS).Wert1, Sportwerte(DS).Wert2, Sportwerte(DS).Wert3, Sportwerte(DS).Wert4}
            For g As Integer = 0 To 3
                If strDiszi(g) <> "" Then
                    pr.Center(strDiszi(g) & "   " & strWert(g), X_Mitte, YR, font_klein, e)
                    YR += 6
                End If
            Next
        End If

        ' The place line is fixed at 192 mm (5 + 110 + 77) minus the Y correction, whatever the
        ' number of disciplines.
        pr.Center(Kundendaten.Ort & ", den " & strDatum_für_Ausdrucke, X_Mitte, 5 + 110 + PY_Korrektur * -1 + 77, font_normal, e)

        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' MK-Urkunde TSV Buch / TV Rallavik (Aufbau wie Drucken_Urkunde_MK_Dradavik)
    ''' </summary>
    Public Sub Drucken_Urkunde_MK_Buch(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' X0 is the centre line and Y0 the top of the text. 105 is the centre of A4 width, and 74
        ' the centre of A5 width (148 mm) in the two A5 variants.
        Urkunde_MK_Verein_drucken(e, 105, 120, False)
    End Sub

    ''' <summary>
    ''' MK-Urkunde ALROVIK 2022, A5 (Aufbau wie Drucken_Urkunde_MK_Dradavik)
    ''' </summary>
    Public Sub Drucken_Urkunde_MK_ALROVIK_2022_A5(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Urkunde_MK_Verein_drucken(e, 74, 70, True)
    End Sub

    ''' <summary>
    ''' MK-Urkunde BSN 2022, A5 (Aufbau wie Drucken_Urkunde_MK_Dradavik)
    ''' </summary>
    Public Sub Drucken_Urkunde_MK_BSN_2022_A5(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Urkunde_MK_Verein_drucken(e, 74, 62, True)
    End Sub

    Private Sub Urkunde_MK_Verein_drucken(e As PrintPageEventArgs, X0 As Single, Y0 As Single, flag_A5 As Boolean)
        Dim YR As Single
        Dim font_klein As New Font("Comic Sans MS", 10, FontStyle.Bold)
        Dim font_gross As New Font("Comic Sans MS", 14, FontStyle.Bold)
        Dim font_groesser As New Font("Comic Sans MS", 20, FontStyle.Bold)

        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' The Y correction is subtracted and the X correction is added, as on the other originals.
        PY = Y0 + PY_Korrektur * -1
        PX = X0 + PX_Korrektur

        DemoDruck(e, False, False)

        pr.Center(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, PX, PY, font_groesser, e)
        pr.Center(Erwerber(DS).Sparte, PX, PY + 10, font_gross, e)
        pr.Center(Erwerber(DS).AK, PX, PY + 17, font_klein, e)

        ' The shared flag suppresses only the place line. The points line keeps its position at PY
        ' + 33.
        If flag_ohne_platz_drucken = False Then
            pr.Center(Platz & ". Platz", PX, PY + 25, font_gross, e)
        End If
        ' "#,##0" prints whole points with the culture's group separator. Example: 1234 prints as
        ' 1.234 in a German culture.
        pr.Center(Format(int_BJS_GesamtPunkte(DS), "#,##0") & " Punkte", PX, PY + 33, font_gross, e)

        ' A5 hat weniger Platz: Disziplinen kleiner und enger
        YR = PY + 43
        ' The columns scale with X0: the discipline at PX - X0/2, the value ending at PX + X0/4,
        ' and the points ending at PX + X0/2. Example: A4 without correction puts them at 52.5,
        ' 131.25 and 157.5, and A5 at 37, 92.5 and 111.
        For I As Integer = 1 To byAnzahl_MK
            If Not strWerteMK(I, DS) = "" Then
                e.Graphics.DrawString(strDisziplinMK(I, DS), If(flag_A5, pr.Font8, pr.Font10), pr.FColor, PX - X0 / 2, YR)
                pr.Right(strWerteMK(I, DS), PX + X0 / 4, YR, If(flag_A5, pr.Font8, pr.Font10), e)
                pr.Right(intPunkteMK(I, DS) & " Pkte.", PX + X0 / 2, YR, If(flag_A5, pr.Font8, pr.Font10), e)
                ' A5 uses 8 pt and 4 mm rows, A4 uses 10 pt and 6 mm rows. Empty values leave no
                ' gap.
                YR += If(flag_A5, 4, 6)
            End If
        Next

        ' The date follows 6 mm below the last discipline row, so its position depends on how many
        ' rows were printed.
        pr.Center(Kundendaten.Ort & ", " & DateTime.Today.ToString("d"), PX, YR + 6, font_klein, e)
        e.HasMorePages = False
    End Sub

#End Region

#Region "Familien"

    ''' <summary>
    ''' Familienwertung der Familie des aktuellen DS (Daten wie Druck_Abschlussbericht_Familie)
    ''' </summary>
    Public Sub Drucken_Familienwertung(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' All family forms share one layout and differ only in the title line.
        Familie_Formular_drucken(e, "Familienwertung Deutsches Sportabzeichen")
    End Sub

    Public Sub Fam_Meldekarte_SH_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Familie_Formular_drucken(e, "Meldebogen Familiensportabzeichen  LSV Schleswig-Holstein")
    End Sub

    Public Sub Fam_Meldekarte_NS_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Familie_Formular_drucken(e, "Meldebogen Familiensportabzeichen  LSB Niedersachsen")
    End Sub

    Public Sub Fam_Meldekarte_Hessen_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Familie_Formular_drucken(e, "Meldebogen Familiensportabzeichen  LSB Hessen")
    End Sub

    Public Sub Fam_Bescheinigung_BY_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Familie_Formular_drucken(e, "Bescheinigung Familiensportabzeichen  BLSV")
    End Sub

    Private Sub Familie_Formular_drucken(e As PrintPageEventArgs, strTitel As String)
        ' The family number comes from the current participant. 0 means no family, so no members
        ' are listed and the count stays 0.
        Dim intFamilie As Integer = Erwerber(DS).byFamilie
        Dim Anzahl As Integer = 0

        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        DemoDruck(e, False, False)
        ' This form uses fixed positions with no corrections and no background image.
        PX = 15 : PY = 20

        With e.Graphics
            .DrawString(strTitel, pr.Font14B, pr.FColor, PX, PY)
            .DrawString("Jahr " & DSA.akt_Jahr & "     Familie Nr. " & intFamilie.ToString, pr.Font12, pr.FColor, PX, PY + 8)
            .DrawString(Kundendaten.Organisation & "  " & Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font10, pr.FColor, PX, PY + 14)
            PY += 24
            pr.LineH(PX, PY, 180, e)
            .DrawString("Name, Vorname", pr.Font9B, pr.FColor, PX, PY + 1)
            .DrawString("Geburtsdatum", pr.Font9B, pr.FColor, PX + 70, PY + 1)
            .DrawString("Alter", pr.Font9B, pr.FColor, PX + 100, PY + 1)
            .DrawString("Urkunde", pr.Font9B, pr.FColor, PX + 115, PY + 1)
            .DrawString("Anschrift", pr.Font9B, pr.FColor, PX + 140, PY + 1)
            PY += 6
            pr.LineH(PX, PY, 180, e)

            If intFamilie > 0 Then
                ' The whole data array is scanned, with maxDimDaten inclusive. Blocked records,
                ' members of other families and empty slots are skipped; an empty slot is marked
                ' by Nachname "|", as set in Erwerber_Default_setzen. There is no page break, so
                ' every member goes on this one page.
                For y As Integer = 0 To DSA.maxDimDaten
                    If Erwerber(y).byGesperrt = 0 And Erwerber(y).byFamilie = intFamilie And Erwerber(y).Nachname <> "|" Then
                        Anzahl += 1
                        ' Each member row advances 7 mm: 1 mm before the text and 6 mm after it,
                        ' where the rule is drawn.
                        PY += 1
                        .DrawString(Erwerber(y).Nachname & ", " & Erwerber(y).Vorname, pr.Font10, pr.FColor, PX, PY)
                        .DrawString(Erwerber(y).dtGeburt.ToString("d"), pr.Font10, pr.FColor, PX + 70, PY)
                        pr.Right(Erwerber(y).intAlter.ToString, PX + 108, PY, pr.Font10, e)
                        .DrawString(strUrkunde(Erwerber(y).byUrkunde), pr.Font10, pr.FColor, PX + 115, PY)
                        .DrawString(Erwerber(y).Ort, pr.Font8, pr.FColor, PX + 140, PY + 1)
                        PY += 6
                        pr.LineH(PX, PY, 180, e)
                    End If
                Next
            End If

            ' The count printed here equals the number of rows listed above.
            .DrawString("Anzahl Familienmitglieder: " & Anzahl.ToString, pr.Font10B, pr.FColor, PX, PY + 4)
            .DrawString(Kundendaten.Ort & ", den " & strDatum_für_Ausdrucke, pr.Font10, pr.FColor, PX, PY + 20)
            pr.LineH(PX + 100, PY + 24, 70, e)
            .DrawString("Unterschrift Prüfer", pr.Font8, pr.FColor, PX + 100, PY + 25)
        End With

        e.HasMorePages = False
    End Sub

#End Region

#Region "Funktionen für den Druck"

    ''' <summary>
    ''' Behindertenklasse für Listen; leer, wenn keine Behinderung
    ''' </summary>
    Function FuncBehindertenklasse_drucken(ds As Integer) As String
        ' With no disability recorded, the stored class is ignored and the result is empty.
        If Erwerber(ds).byBehindert = 0 Then Return ""
        Return Erwerber(ds).BehinderungsKlasse
    End Function

    ''' <summary>
    ''' bestellte Abzeichen (Jugend, Bi-Color) als Text, beginnend mit ", ";
    ''' "" wenn nichts bestellt ist
    ''' </summary>
    Function FuncAbzeichenBestellung(xDs As Integer) As String
        ' Every item is appended with a leading ", ", in the order Bronze, Silber, Gold, Bi-Color.
        ' Example: Silber Jug. plus Bi-Color 3 gives ", Silber Jug., Bi-Color 3", and callers cut
        ' off the first two characters.
        Dim strBestellung As String = ""
        With Bestellungen(xDs)
            If .AbzBronzeJug Then strBestellung &= ", Bronze Jug."
            If .AbzSilberJug Then strBestellung &= ", Silber Jug."
            If .AbzGoldJug Then strBestellung &= ", Gold Jug."
        End With
        Dim byAbz As Byte = FuncAbzBiColor(xDs)
        ' Bi-Color is added only for values above 1. Values 0 and 1 add nothing.
        If byAbz > 1 Then strBestellung &= ", Bi-Color " & byAbz.ToString
        Return strBestellung
    End Function

#End Region

End Class
