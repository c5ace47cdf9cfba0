' Prints a one-page run sheet for the record selected by `DS` and also handles a help button and a
' data-takeover menu. `Drucken_Laufzettel_BJS` is a PrintPage handler. It fills a grid of labelled
' boxes from `Erwerber(DS)` and then lists the record's disciplines in four groups: sprints, runs,
' throws and jumps. Each discipline gets a write-in line; high jump also gets an attempt grid. The
' shared fields `PX` and `PY` serve as a moving drawing cursor, and `xGS` and `xAkKl` are set here
' before being used. After a real print, as opposed to a preview, the print date is stored in
' `BJS_Laufzettel_gedruckt(DS)`.
Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Windows
Imports System.Math

Imports System.IO, System.Text
Imports System

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws exactly one page for record `DS`, reading the shared arrays indexed by `DS` and the
    ''' discipline checkboxes on `frm_Einstellungen`. From the point the page unit is switched, all
    ''' coordinates are millimetres.
    ''' </summary>
    Public Sub Drucken_Laufzettel_BJS(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ' The header and demo marking are drawn first, so anything drawn later in this handler
        ' paints over them.
        ClassDSA.Drucken_Kopf(e, 8, 0, "", "")

        ClassDSA.DemoDruck(e, True, True)

        Dim strSparte As String = ""
        Dim strWerte As String = ""
        ' Pen widths are in page units, so 0.5 means half a millimetre once the page unit is set
        ' to millimetres.
        Dim PenU1 As New Pen(Color.Black, 0.5)


        Dim PenU2 As New Pen(Color.Black, 0.1)

        ' `PX` and `PY` are shared cursor fields, so they are reset explicitly rather than
        ' trusting whatever value an earlier call left behind.
        PX = 10


        Dim grafx As Graphics = e.Graphics
        grafx.PageUnit = GraphicsUnit.Millimeter


        ' Each header row is 8 mm tall. Labels sit at the top left of each box, and values are
        ' drawn later at `PY` = 13, which is 3 mm lower.
        PY = 10
        grafx.DrawString("Nachname:", pr.Font8B, pr.FColor, PX + 1, PY)
        e.Graphics.DrawRectangle(PenU1, PX, PY, 70, 8)

        grafx.DrawString("PLZ Ort:", pr.Font8B, pr.FColor, PX + 1, PY + 8)
        e.Graphics.DrawRectangle(PenU1, PX, PY + 8, 70, 8)

        grafx.DrawString("Sparte:", pr.Font8B, pr.FColor, PX + 1, PY + 16)
        e.Graphics.DrawRectangle(PenU1, PX, PY + 16, 70, 8)

        grafx.DrawString("Schwimmnachweis vom:", pr.Font8B, pr.FColor, PX + 1, PY + 24)
        ' These literal coordinates match `PX`, `PY+24` only while `PX` and `PY` are both 10.
        ' Changing the cursor start moves the labels but not these boxes.
        e.Graphics.DrawRectangle(PenU1, 10, 34, 39, 8) ' Sportler-Quadrate

        grafx.DrawString("bisher DSA´s erfüllt", pr.Font8B, pr.FColor, PX + 1, PY + 32)
        e.Graphics.DrawRectangle(PenU1, 10, 42, 39, 8) ' Sportler-Quadrate

        ' The second column's labels start at `PX+71` = 81, one millimetre inside its box at x =
        ' 80.
        grafx.DrawString("Vorname:", pr.Font8B, pr.FColor, PX + 71, PY)
        e.Graphics.DrawRectangle(PenU1, 80, 10, 55, 8)

        grafx.DrawString("Straße:", pr.Font8B, pr.FColor, PX + 71, PY + 8)
        e.Graphics.DrawRectangle(PenU1, 80, 18, 55, 8)

        grafx.DrawString("Gruppe1:", pr.Font8B, pr.FColor, PX + 71, PY + 16)
        e.Graphics.DrawRectangle(PenU1, 80, 26, 55, 8)

        ' Gruppe2 shares the Gruppe1 box and has no rectangle of its own. Its value is printed at
        ' `PY+17` further down.
        grafx.DrawString("Gruppe2:", pr.Font8B, pr.FColor, PX + 71, PY + 20)


        grafx.DrawString("Geburtsdatum:", pr.Font8B, pr.FColor, PX + 126, PY)
        e.Graphics.DrawRectangle(PenU1, 135, 10, 44, 8)

        grafx.DrawString("Telefon:", pr.Font8B, pr.FColor, PX + 126, PY + 8)
        e.Graphics.DrawRectangle(PenU1, 135, 18, 44, 8)

        grafx.DrawString("E-Mail:", pr.Font8B, pr.FColor, PX + 126, PY + 16)
        e.Graphics.DrawRectangle(PenU1, 135, 26, 44, 8)


        grafx.DrawString("Schwimmnachweis bis:", pr.Font8B, pr.FColor, PX + 126, PY + 24)
        e.Graphics.DrawRectangle(PenU1, 135, 34, 44, 8)

        grafx.DrawString("Schwimmnachweis Art:", pr.Font8B, pr.FColor, PX + 40, PY + 24)
        e.Graphics.DrawRectangle(PenU1, 49, 34, 86, 8)

        grafx.DrawString("letztmalig:", pr.Font8B, pr.FColor, PX + 41, PY + 32)
        e.Graphics.DrawRectangle(PenU1, 49, 42, 20, 8)
        e.Graphics.DrawRectangle(PenU1, 69, 42, 110, 8)
        ' From here on, outlines and rules use `pr.blackPen` and `pr.LineH` instead of these pens.
        PenU1.Dispose()
        PenU2.Dispose()


        ' Behindertenklasse
        If Erwerber(DS).byBJS_BehKl > 0 Then
            e.Graphics.DrawImage(frm_Status.ImageList1.Images.Item(0), 70, 44)

            grafx.DrawString(" - Klasse: " & strBehindertenklasse_BJS(Erwerber(DS).byBJS_BehKl), pr.Font12, pr.FColor, PX + 40 + 24, PY + 34)

        End If

        'Fotosperre
        If Erwerber(DS).flag_Fotosperre = True Then
            ' The picture is read from disk on every print and disposed right after drawing. If
            ' the file is absent, `Image.FromFile` throws `FileNotFoundException`.
            Dim bildkreuz As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
            ' This is a 10 × 10 mm square at (120, 41), straddling the "letztmalig" row.
            Dim rectkreuz As New Rectangle(CInt(PX + 110), CInt(PY + 31), 10, 10)
            e.Graphics.DrawImage(bildkreuz, rectkreuz)
            bildkreuz.Dispose()
        End If

        ' The right-hand block has rules at y = 26, 34, 42 and 50 between x = 170 and 210. Each
        ' label sits just above the value line drawn later.
        pr.LineH(170, 26, 210, e)
        grafx.DrawString("Datensatz Nr:", pr.Font8B, pr.FColor, PX + 169, PY + 16)

        pr.LineH(170, 34, 210, e)
        grafx.DrawString("DOSB-ID:", pr.Font8B, pr.FColor, PX + 169, PY + 24)

        pr.LineH(170, 42, 210, e)
        grafx.DrawString("PK-intern:", pr.Font8B, pr.FColor, PX + 169, PY + 32)

        pr.LineH(170, 50, 210, e)

        ' Moving `PY` to 13 places every value 3 mm below its row's label. The remaining offsets
        ' stay the same as in the label section.
        PY = 13

        ' These shared fields feed the age-class code built further down.
        xGS = Erwerber(DS).byGeschlecht
        xAkKl = Erwerber(DS).intAlter

        grafx.DrawString(Erwerber(DS).Nachname, pr.Font10B, pr.FColor, PX + 1, PY)
        grafx.DrawString(Erwerber(DS).Vorname, pr.Font10B, pr.FColor, PX + 71, PY)
        grafx.DrawString(Erwerber(DS).dtGeburt, pr.Font10B, pr.FColor, PX + 126, PY)

        ' The label is drawn at `PY-3` = 10, the top of the row, and the age value goes directly
        ' beneath it.
        grafx.DrawString("Alter:", pr.Font8B, pr.FColor, PX + 159, PY - 3)
        grafx.DrawString(CStr(Erwerber(DS).intAlter), pr.Font10B, pr.FColor, PX + 160, PY)

        grafx.DrawString(Erwerber(DS).Ort, pr.Font10, pr.FColor, PX + 1, PY + 8)
        grafx.DrawString(Erwerber(DS).Weg, pr.Font10, pr.FColor, PX + 71, PY + 8)
        grafx.DrawString(Erwerber(DS).Telefon, pr.Font10, pr.FColor, PX + 126, PY + 8)

        ' Sparte, Gruppe1 and Gruppe2 are upper-cased first, so the "OHNE" test ignores case. For
        ' example, "ohne Sparte" becomes "OHNE SPARTE" and is printed as an empty string.
        Dim strTemp As String = UCase(Erwerber(DS).Sparte)
        If strTemp.Contains("OHNE") Then strTemp = ""

        grafx.DrawString(strTemp, pr.Font10, pr.FColor, PX + 1, PY + 16)

        strTemp = UCase(Erwerber(DS).Gruppe1)
        If strTemp.Contains("OHNE") Then strTemp = ""

        grafx.DrawString(strTemp, pr.Font8, pr.FColor, PX + 84, PY + 13.5)

        strTemp = UCase(Erwerber(DS).Gruppe2)
        If strTemp.Contains("OHNE") Then strTemp = ""

        grafx.DrawString(strTemp, pr.Font8, pr.FColor, PX + 84, PY + 17)

        grafx.DrawString(Erwerber(DS).EMail, pr.Font7, pr.FColor, PX + 126, PY + 17)

        ' The record index itself is printed as the record number.
        grafx.DrawString(CStr(DS), pr.Font10, pr.FColor, PX + 170, PY + 16)

        grafx.DrawString(ClassDSA.Func_Sportler_ID_setzen(DS), pr.Font10, pr.FColor, PX + 170, PY + 24)

        grafx.DrawString(Erwerber(DS).PKintern, pr.Font10, pr.FColor, PX + 170, PY + 32)

        ' Date, type and validity are printed only when the swim-proof date differs from
        ' `Nothing`, i.e. the type's default value.
        If Erwerber(DS).dtSchwimmnachweis_am <> Nothing Then

            grafx.DrawString(CStr(Erwerber(DS).dtSchwimmnachweis_am), pr.Font10, pr.FColor, PX + 1, PY + 24)
            grafx.DrawString(Erwerber(DS).Schwimmnachweis_Art, pr.Font10, pr.FColor, PX + 40, PY + 24)
            grafx.DrawString(CStr(Erwerber(DS).intSchwimmnachweis_bis), pr.Font10, pr.FColor, PX + 140, PY + 24)
        End If

        ' The tick image is fetched from the resources by name. If the resource is missing, no
        ' tick is drawn, even when `bySchwimmnachweisOK` is 1.
        Dim objImage As Object = My.Resources.ResourceManager.GetObject("ok48")
        Dim bild_ok As Bitmap = Nothing
        If objImage IsNot Nothing Then

            bild_ok = CType(objImage, Bitmap)

            If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                e.Graphics.DrawImage(bild_ok, 170, 35, 7, 7)
            End If
        End If

        ' An age of 18 or more selects the adult count, and anything lower selects the youth
        ' count. For example, `intAlter` = 17 prints "Jug." with `byDSAsJug`.
        If Erwerber(DS).intAlter > 17 Then
            grafx.DrawString("Erw.", pr.Font8B, pr.FColor, PX + 1, PY + 33)
            grafx.DrawString(CStr(Erwerber(DS).byDSAsErw), pr.Font10B, pr.FColor, PX + 15, PY + 32)
        Else
            grafx.DrawString("Jug.", pr.Font8B, pr.FColor, PX + 1, PY + 33)
            grafx.DrawString(CStr(Erwerber(DS).byDSAsJug), pr.Font10B, pr.FColor, PX + 15, PY + 32)
        End If

        ' The year appears only when positive, but the `letzteUrkunde` text is always drawn beside
        ' it.
        If Erwerber(DS).intLetzteUrkundeJahr > 0 Then
            grafx.DrawString(CStr(Erwerber(DS).intLetzteUrkundeJahr), pr.Font10B, pr.FColor, PX + 45, PY + 32)
        End If

        grafx.DrawString(Erwerber(DS).letzteUrkunde, pr.Font10B, pr.FColor, PX + 60, PY + 31)

        ' `byGeschlecht` 0 gives "W", and any other value gives "M". The letter is followed by
        ' `strAK` indexed directly by the age: for example, age 12 and 0 give "W" & `strAK(12)`.
        ' The age must therefore lie within the bounds of `strAK`.
        If xGS = 0 Then
            strTemp = "W" & strAK(xAkKl)
        Else
            strTemp = "M" & strAK(xAkKl)
        End If


        grafx.DrawString(strTemp, pr.Font14B, pr.FColor, PX + 170, PY + 7)
        grafx.DrawString("L A U F Z E T T E L", pr.Font14B, pr.FColor, PX + 5, PY + 42)

        ' The totals line appears only with a positive point total. `byBJS_Urkunde` values 1 to 3
        ' add the certificate name, and any other value leaves it blank.
        If int_BJS_GesamtPunkte(DS) > 0 Then

            strTemp = ""
            Select Case Erwerber(DS).byBJS_Urkunde
                Case 1 : strTemp = "Teilnehmerurkunde"
                Case 2 : strTemp = "Siegerurkunde"
                Case 3 : strTemp = "Ehrenurkunde"
            End Select

            e.Graphics.DrawString("Gesamtpunkte bisher: " & int_BJS_GesamtPunkte(DS) & "     " & strTemp, pr.Font10B, pr.FColor, PX + 90, PY + 42)
        End If


        ' Riege and start number are printed only when the matching sport-festival flag is set.
        ' Both sit on the same row, at x = 175 and x = 200.
        If flag_Sportfestmodus_Riegen = True Then pr.Right("Riege: " & Erwerber(DS).intRiege, PX + 165, PY + 30, pr.Font14B, e)
        If flag_Sportfestmodus_Startnummern = True Then pr.Right("Start Nr.: " & Erwerber(DS).intStNr, PX + 190, PY + 30, pr.Font14B, e)


        ' Only the local reference is cleared. Drawing continues through `e.Graphics`, which is
        ' the same object.
        grafx = Nothing

        ' The discipline area starts at (15, 70). Each printed discipline advances `PY` by 10, and
        ' each group adds a 15 mm gap.
        PX = 15
        PY = 70


        With frm_Einstellungen
            ' A slot prints only if its name exactly equals one of the listed strings and that
            ' discipline's checkbox is ticked. `strWerte` is not reset on each pass, but it is
            ' read only when `strSparte` was just set, and then it was set too.
            For index = 1 To byAnzahl_MK
                strSparte = ""
                If strDisziplinMK(index, DS) = "Laufen 50m" And .chk_50m.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Laufen 75m" And .chk_75m.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Laufen 100m" And .chk_100m.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)

                End If


                If strSparte <> "" Then
                    If strWerte <> "" Then
                        ' The existing result is drawn 4 mm above the row, with its points on the
                        ' row itself, both left-aligned on the write-in line that runs from
                        ' `PX+50` to `PX+90`.
                        e.Graphics.DrawString(strWerte, pr.Font8B, pr.FColor, PX + 52, PY - 4)
                        e.Graphics.DrawString(intPunkteMK(index, DS).ToString & " P.", pr.Font8B, pr.FColor, PX + 52, PY)
                    End If
                    e.Graphics.DrawString(strSparte, pr.Font14B, pr.FColor, PX, PY)
                    pr.LineH(PX + 50, PY + 6, PX + 90, e) ' Linie unter der Sparte
                    e.Graphics.DrawString("sec.", pr.Font14B, pr.FColor, PX + 140, PY)
                    PY = PY + 10
                End If
            Next

            ' The gap is added even when no sprint was printed, so the next group always starts 15
            ' mm further down.
            PY = PY + 15

            For index = 1 To byAnzahl_MK
                strSparte = ""

                ' The endurance group follows the same pattern, but with a "min sec" unit label.
                If strDisziplinMK(index, DS) = "800m Lauf" And .chk_800.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "1000m Lauf" And .chk_1000.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "2000m Lauf" And .chk_2000.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "3000m Lauf" And .chk_3000.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)

                End If

                If strSparte <> "" Then
                    If strWerte <> "" Then
                        e.Graphics.DrawString(strWerte, pr.Font8B, pr.FColor, PX + 52, PY - 4)
                        e.Graphics.DrawString(intPunkteMK(index, DS).ToString & " P.", pr.Font8B, pr.FColor, PX + 52, PY)
                    End If


                    e.Graphics.DrawString(strSparte, pr.Font14B, pr.FColor, PX, PY)
                    pr.LineH(PX + 50, PY + 6, PX + 90, e) ' Linie unter der Sparte
                    e.Graphics.DrawString("min             sec", pr.Font14B, pr.FColor, PX + 115, PY)
                    PY = PY + 10
                End If
            Next


            PY = PY + 15

            For index = 1 To byAnzahl_MK
                strSparte = ""

                ' Throwing disciplines use an "m cm" unit label. The shot-put weights each have
                ' their own checkbox.
                If strDisziplinMK(index, DS) = "Wurfball 200gr" And .chk_Wurfball.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Schlagball 80gr" And .chk_Schlagball.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Schleuderball 1kg" And .chk_Schleuderball.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Kugelstoss 3kg" And .chk_Kugel3.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Kugelstoss 4kg" And .chk_Kugel4.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Kugelstoss 5kg" And .chk_Kugel5.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Kugelstoss 6kg" And .chk_Kugel6.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                ElseIf strDisziplinMK(index, DS) = "Kugelstoss 7,25" And .chk_Kugel7.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                End If

                If strSparte <> "" Then
                    If strWerte <> "" Then
                        e.Graphics.DrawString(strWerte, pr.Font8B, pr.FColor, PX + 52, PY - 4)
                        e.Graphics.DrawString(intPunkteMK(index, DS).ToString & " P.", pr.Font8B, pr.FColor, PX + 52, PY)
                    End If


                    e.Graphics.DrawString(strSparte, pr.Font14B, pr.FColor, PX, PY)
                    pr.LineH(PX + 50, PY + 6, PX + 90, e) ' Linie unter der Sparte
                    e.Graphics.DrawString("m             cm", pr.Font14B, pr.FColor, PX + 120, PY)
                    PY = PY + 10
                End If
            Next
            PY = PY + 15

            For index = 1 To byAnzahl_MK
                strSparte = ""

                ' Long jump advances the cursor by 15 instead of 10, leaving room before a
                ' high-jump block that may follow.
                If strDisziplinMK(index, DS) = "Weitsprung" And .chk_Weitsprung.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                    If strWerte <> "" Then
                        e.Graphics.DrawString(strWerte, pr.Font8B, pr.FColor, PX + 52, PY - 4)
                        e.Graphics.DrawString(intPunkteMK(index, DS).ToString & " P.", pr.Font8B, pr.FColor, PX + 52, PY)
                    End If

                    e.Graphics.DrawString(strSparte, pr.Font14B, pr.FColor, PX, PY)
                    pr.LineH(PX + 50, PY + 6, PX + 90, e) ' Linie unter der Sparte
                    e.Graphics.DrawString("m             cm", pr.Font14B, pr.FColor, PX + 120, PY)
                    PY = PY + 15 ' extra Anfangshöhe für Hochsprung

                ElseIf strDisziplinMK(index, DS) = "Hochsprung" And .chk_Hochsprung.Checked = True Then
                    strSparte = strDisziplinMK(index, DS)
                    strWerte = strWerteMK(index, DS)
                    If strWerte <> "" Then
                        e.Graphics.DrawString(strWerte, pr.Font8B, pr.FColor, PX + 52, PY - 2)
                        e.Graphics.DrawString(intPunkteMK(index, DS).ToString & " P.", pr.Font8B, pr.FColor, PX + 52, PY + 2)
                    End If

                    e.Graphics.DrawString(strSparte, pr.Font14B, pr.FColor, PX, PY)

                    e.Graphics.DrawEllipse(pr.blackPen, PX + 40, PY + 7, 5, 5)
                    e.Graphics.DrawString("= Fehlversuch", pr.Font12, pr.FColor, PX + 45, PY + 7)

                    e.Graphics.DrawString("X", pr.Font14, pr.FColor, PX + 80, PY + 7)
                    e.Graphics.DrawString("= übersprungen", pr.Font12, pr.FColor, PX + 87, PY + 7)

                    ' Kasten für Höhe
                    PY = PY + 10

                    ' `Element_X` is reset inside the outer loop, so every row places its boxes at
                    ' x offsets 45, 75 and 105.
                    For Ele1 As Integer = 1 To 5
                        Dim Element_X As Single = 45
                        e.Graphics.DrawString("Höhe                  m", pr.Font12B, pr.FColor, PX, PY + 7)
                        For Ele As Integer = 1 To 3
                            e.Graphics.DrawRectangle(pr.blackPen, PX + Element_X, PY + 5, 10, 10)
                            Element_X = Element_X + 30
                        Next
                        PY = PY + 12
                    Next

                    ' Kasten für übersprungene Höhe
                    e.Graphics.DrawString("übersprungene Höhe             m             cm", pr.Font12B, pr.FColor, PX, PY + 9)
                    PY = PY + 20 ' Extra Endhöhe für Hochsprung
                End If

            Next
        End With

        ' This ends the print job after this single page, however far `PY` has advanced.
        e.HasMorePages = False

        ' A preview leaves the stored value unchanged. Only actual printing records the current
        ' date as a short date string in the current culture's format.
        If Not PD.PrintController.IsPreview Then
            BJS_Laufzettel_gedruckt(DS) = Now.ToShortDateString
        End If

    End Sub


    ''' <summary>
    ''' Opens help topic "108".
    ''' </summary>
    Private Sub btn_Hilfe_BJS_Click(sender As System.Object, e As System.EventArgs) Handles btn_Hilfe_BJS.Click

        Call Hilfe_anzeigen("108")

    End Sub

    ''' <summary>
    ''' Handles three menu items; "aus MK-Modus" takes the MK results instead of the BJS results.
    ''' </summary>
    Private Sub Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Datenübernahme_BJS_ausDSAProgrammToolStripMenuItem.Click, AusBJSModusToolStripMenuItem.Click, AusMKModusToolStripMenuItem.Click

        ' The MK-Modus item yields 3 and the other two items yield 2. `IIf` returns Object, and
        ' the result is converted on assignment.
        byBJS_Übernahme_aus_Programm = IIf(sender Is AusMKModusToolStripMenuItem, 3, 2)

        ' The mode value is set before these two calls, so both run with the source already
        ' chosen.
        ClassDSA.Prüfer_BJS_anlegen()

        Call Prüfer_für_BJS_wählen()

    End Sub


End Class
