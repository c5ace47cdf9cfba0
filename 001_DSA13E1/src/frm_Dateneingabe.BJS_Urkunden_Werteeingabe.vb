' Handles the BJS page of the data-entry form for the current record DS: entering discipline
' values, choosing a family generation, and printing a record sheet, a certificate or a run sheet.
' Each print button attaches one PrintPage handler to the shared PrintDocument PD and sets up the
' paper. It then prints either directly or through a newly created preview dialog. The print
' handlers read per-slot arrays indexed (slot, DS), such as strWerteMK, intPunkteMK and
' byGewertet. The certificate handlers write today's date into BJS_Urkunde_gedruckt(DS) only when
' printing for real, and clicking a light-green button clears that mark instead of printing. Value
' entry copies a grid row into those arrays, recomputes its points when the masked box is left,
' refills the grid and can step on to the next visible row.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Deklarationen allgemein"

#End Region

#Region "Deklarationen BJS"


#End Region

#Region "BJS"

    ''' <summary>
    ''' Draws a one-page summary of record DS in millimetres. A personal data block sits between
    ''' horizontal rules at y 20, 30 and 67, followed by total points and certificate type at y 70,
    ''' then counted disciplines in bold and the remaining entered ones in regular type. PX and PY
    ''' are shared fields, so the method sets both itself before drawing.
    ''' </summary>
    Public Sub Datensatz_BJS_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, False, False)

        'Überschrift 

        PX = 15
        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter


            Dim strSportART As String = ""

            'Name gedruckt
            PY = 20
            pr.LineH(10, PY, 190, e)
            ' The name sits 2 mm below the top rule, while the record number, ID and internal key
            ' are stacked on the right at y offsets -5, +1 and +5.
            .DrawString(Erwerber(DS).Titel & " " & Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, pr.Font12B, pr.FColor, PX, PY + 2)
            .DrawString("Datensatznummer: " & CStr(DS), pr.Font10, pr.FColor, PX + 114, PY - 5)
            .DrawString("ID-DOSB: " & ClassDSA.Func_Sportler_ID_setzen(DS), pr.Font10, pr.FColor, PX + 129, PY + 1)

            .DrawString("interne PK: " & Erwerber(DS).PKintern, pr.Font10, pr.FColor, PX + 127, PY + 5)
            pr.LineH(10, PY + 10, 190, e)
            'Geburtstag( -jahr) (Alter) Altersklasse
            .DrawString("GEBURTSDATUM: " & CStr(Erwerber(DS).dtGeburt) & "      Alter: " & CStr(Erwerber(DS).intAlter) & "         ALTERSKLASSE: " & Erwerber(DS).AK, pr.Font10, pr.FColor, PX, PY + 12)
            'optional Gastmitglied
            If Erwerber(DS).flag_Gast = True Then
                .DrawString("Gast", pr.Font10, pr.FColor, PX + 130, PY + 12)
            End If

            'Behindertenklasse
            If Erwerber(DS).byBJS_BehKl > 0 Then
                ' The icon is drawn for any class above 0; the class text, looked up in
                ' strBehindertenklasse_BJS by byBJS_BehKl, is added only when strBehKl is not
                ' empty.
                e.Graphics.DrawImage(My.Forms.frm_Status.ImageList1.Images(0), PX + 135, PY + 12)
                If strBehKl <> vbNullString Then
                    .DrawString(" - Klasse: " & strBehindertenklasse_BJS(Erwerber(DS).byBJS_BehKl), pr.Font10, pr.FColor, PX + 140, PY + 12)
                End If
            End If

            'Sperre Fotonutzung
            If Erwerber(DS).flag_Fotosperre Then
                ' The image is loaded from the forms folder on every page and disposed right after
                ' drawing into a 10 x 10 mm box 12 mm above the name line, so the file is not held
                ' open.
                Dim oImage As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                Dim oRect As New Rectangle(CInt(PX + 90), CInt(PY - 12), 10, 10)
                e.Graphics.DrawImage(oImage, oRect)
                oImage.Dispose()
            End If

            strSportART = UCase(Erwerber(DS).Sparte)
            If strSportART.Contains("ohne") Then
                strSportART = ""
            End If
            'Sparte
            .DrawString("SPARTE: " & strSportART, pr.Font10, pr.FColor, PX, PY + 17)

            'Wohnort
            .DrawString("WOHNORT: " & Erwerber(DS).Ort & ", " & Erwerber(DS).Weg & ", " & Erwerber(DS).Land, pr.Font10, pr.FColor, PX, PY + 22)

            'Tel und EMail
            .DrawString("TELEFON: " & Erwerber(DS).Telefon & "                     E-Mail: " & Erwerber(DS).EMail, pr.Font10, pr.FColor, PX, PY + 27)

            'Bemerkung
            .DrawString("BEMERKUNG: " & Erwerber(DS).Bemerkung, pr.Font10, pr.FColor, PX, PY + 32)

            'Punkte - Schwellenwerte
            .DrawString("Siegerurkunde bei >= " & CStr(int_BJS_PkteSilber(DS)) & "       Ehrenurkunde bei >= " & CStr(int_BJS_PkteGold(DS)), pr.Font10, pr.FColor, PX, PY + 38)

            pr.LineH(10, PY + 47, 190, e)

            'Punkte, Urkundentyp (farblich unterschiedlich)
            PY = 70

            ' Total points (14pt bold at PX+70) share one baseline with the certificate label
            ' drawn at PX.
            .DrawString("Punkte:   " & int_BJS_GesamtPunkte(DS).ToString(), pr.Font14B, pr.FColor, PX + 70, PY)

            ' byBJS_Urkunde picks both label and weight: 1 gives plain 12pt, 2 bold 12pt, 3 bold
            ' 14pt; any other value prints no label.
            Select Case Erwerber(DS).byBJS_Urkunde
                Case 1 'Teilnahme
                    .DrawString("Teilnehmerurkunde", pr.Font12, pr.FColor, PX, PY)

                Case 2 'Sieger
                    .DrawString("Siegerurkunde", pr.Font12B, pr.FColor, PX, PY)

                Case 3 'Ehren-
                    .DrawString("Ehrenurkunde", pr.Font14B, pr.FColor, PX, PY)


            End Select

            'Disziplinauswertung

            'Fett gedruckte Disziplin(en)
            PY = PY + 18

            .DrawString("gewertete Disziplinen:  (fett gedruckt)", pr.Font12, pr.FColor, PX, PY)

            PY = PY + 7

            Dim k As Integer

            ' Counted disciplines are looked for only in slots 1 to 3, and a slot also needs a
            ' value and the active flag. Each printed line moves PY down 6 mm. For example, two
            ' counted slots starting at PY 95 (70 + 18 + 7) leave PY at 107.
            For k = 1 To 3
                'Berücksichtigen, daß MK(1-3) nur aufgedruckt werden soll, wenn eine Sportart dort beschrieben ist
                If strWerteMK(k, DS) <> "" And byDisziplinAktivMK(k, DS) = 1 AndAlso byGewertet(k, DS) = 1 Then

                    'Name der Disziplin (fett)
                    .DrawString(strDisziplinMK(k, DS), pr.Font12B, pr.FColor, PX, PY)

                    'Sportwerte (fett)
                    .DrawString(strWerteMK(k, DS), pr.Font12B, pr.FColor, PX + 50, PY)

                    'Punkte des Athlethen, die zur Gesamtpunktzahl zählen (fett)
                    pr.Right(intPunkteMK(k, DS).ToString(), PX + 90, PY, pr.Font12B, e)
                    PY = PY + 6

                End If
            Next

            'Liste der übrigen Disziplinen
            PY = PY + 3

            Dim j As Integer
            ' The second pass covers all byAnzahl_MK slots but takes only those with byGewertet =
            ' 0. It starts 3 mm below the bold block, so a slot never appears in both lists.
            For j = 1 To byAnzahl_MK
                'Berücksichtigen, daß MK(1-3) nur aufgedruckt werden soll, wenn eine Sportart dort beschrieben ist
                If strWerteMK(j, DS) <> "" And byDisziplinAktivMK(j, DS) = 1 And byGewertet(j, DS) = 0 Then

                    'Name der Disziplin
                    .DrawString(strDisziplinMK(j, DS), pr.Font12, pr.FColor, PX, PY)

                    'Sportwerte
                    .DrawString(strWerteMK(j, DS), pr.Font12, pr.FColor, PX + 50, PY)
                    'Punkte des Athlethen, die zur Gesamtpunktzahl nicht zählen
                    pr.Right(intPunkteMK(j, DS).ToString(), PX + 90, PY, pr.Font12, e)
                    PY = PY + 6

                End If
            Next

            ' The sheet is always a single page; lines running past the page bottom are not
            ' carried over.
            e.HasMorePages = False

        End With

    End Sub

    ''' <summary>
    ''' A light-green button means the certificate is already marked as printed, so a click only
    ''' clears that mark. Otherwise the total decides the layout: reaching the gold threshold gives
    ''' the A4 honour certificate, and anything below gives the winner layout on A4 or A5.
    ''' </summary>
    Public Sub btn_BJS_Urkunde_drucken_Click(sender As Object, e As EventArgs) Handles btn_BJS_Urkunde_drucken.Click

        ' Called before the AddHandler below. AddHandler adds a further subscriber to PD.PrintPage
        ' on every click, so a handler still attached from an earlier print would also draw onto
        ' the page.
        DruckHandler_löschen()

        'Druckmarkierung wieder rückgängig machen
        With btn_BJS_Urkunde_drucken
            ' Undoing the mark restores the original colour and caption and empties the stored
            ' print date. DoEvents lets the button repaint before the early return.
            If .BackColor = Color.LightGreen Then
                .BackColor = Color.PeachPuff
                .Text = "Einzelurkunde" & vbLf & "drucken"
                BJS_Urkunde_gedruckt(DS) = ""
                Application.DoEvents()
                Exit Sub
            End If
        End With

        flag_Dokumentname_mit_Name = True

        'Ehrenurkunden???, falls ja, dann Papierformat A4 verwenden
        If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteGold(DS) Then
            ' The test is >=, so a total exactly equal to int_BJS_PkteGold(DS) already gets the
            ' honour certificate; for example, with a threshold of 1000, a total of 1000
            ' qualifies.
            AddHandler PD.PrintPage, AddressOf Drucken_Urkunde_BJS_Ehren
            With PD
                .DocumentName = "Ehrenurkunde BJS " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
                .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
                .DefaultPageSettings.Landscape = False
                SetPageSize(PaperKind.A4)
            End With
        Else
            'Druck der Siegerurkunden
            AddHandler PD.PrintPage, AddressOf Drucken_Urkunde_BJS

            ' Every total below the gold threshold ends up here, including one that only reaches
            ' participant level.
            With PD
                .DocumentName = "Urkunde BJS " & Erwerber(DS).Nachname
                .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
                .DefaultPageSettings.Landscape = False

                If chk_Ausdruck_A4_zentriert.Checked Then
                    SetPageSize(PaperKind.A4)
                    ' offset_BuJu_A5 shifts every x position of the winner certificate. For
                    ' example, PX_Mitte starts at 124 mm on A4 and at 124 - 33 = 91 mm on A5, before
                    ' PX_Korrektur is added.
                    offset_BuJu_A5 = 0
                Else
                    SetPageSize(PaperKind.A5)
                    offset_BuJu_A5 = -33
                End If
            End With
        End If


        'DRUCKVORSCHAU
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        ' The old preview dialog is disposed and a new one is built each time, so its title and
        ' Document always match the print just set up.
        PrintPreviewDialog1 = New PrintPreviewDialog()
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New System.Drawing.Size(375, 250)
            .Document = PD

            ' With preview on, PD.Print runs only when the dialog returns OK. Building the preview
            ' already calls the PrintPage handler once under a preview controller, and the real
            ' print calls it again.
            If chk_BJS_Druckvorschau.Checked Then
                If .ShowDialog() = DialogResult.OK Then
                    PD.Print()
                End If
            Else
                PD.Print()
            End If
        End With

        ' Runs whether or not anything was printed, for example also after the preview is
        ' cancelled.
        Datensatz_setzen()

    End Sub

    ''' <summary>
    ''' Places the winner certificate's fields at fixed millimetre positions. Centred lines use
    ''' PX_Mitte as their axis, and the discipline list hangs from PX/PY, with both shifted by the
    ''' user corrections and the A4/A5 offset.
    ''' </summary>
    Public Sub Drucken_Urkunde_BJS(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ' Example: on A4 with PX_Korrektur 2 the axis is 126 mm; on A5 with the same correction it
        ' is 124 + 2 - 33 = 93 mm.
        Dim PX_Mitte As Single = 124 + PX_Korrektur + offset_BuJu_A5

        With e.Graphics

            .PageUnit = GraphicsUnit.Millimeter

            ' The four fonts are created for each page and disposed near the end of this handler.
            Dim font8 As New Font("Comic Sans MS", 8, FontStyle.Regular)
            Dim font10 As New Font("Comic Sans MS", 10, FontStyle.Regular)
            Dim font12 As New Font("Comic Sans MS", 12, FontStyle.Bold)
            Dim font14 As New Font("Comic Sans MS", 14, FontStyle.Bold)

            ClassDSA.DemoDruck(e, False, False)

            ' PX is the right edge of the points column and also anchors the year. Because PY
            ' subtracts PY_Korrektur, a positive correction moves the text up; for example, a
            ' correction of 3 gives PY 62.
            PX = 145 + PX_Korrektur + offset_BuJu_A5
            PY = 65 + PY_Korrektur * (-1)


            ' Prints the last two digits of the year; for example, 2024 gives "24", drawn 6 mm
            ' left of and 8 mm above the anchor.
            .DrawString(DSA.akt_Jahr.ToString().Substring(2), font8, pr.FColor, PX - 6, PY - 8)

            'Punkte
            pr.LineH(PX - 47, PY + 6, 27, e)
            ' "N0" rounds to whole points and adds the culture's group separator, so 1234 prints
            ' as "1.234" under German settings.
            pr.Center(int_BJS_GesamtPunkte(DS).ToString("N0"), PX_Mitte - 19, PY + 34, font12, e)

            'Name Athlet
            pr.Center(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, PX_Mitte, PY + 51, font14, e)

            'Sparte
            pr.Center(Erwerber(DS).Sparte, PX_Mitte, PY + 57, font10, e)

            'Verein 
            If flag_PlusVersion Then
                ' The Plus variant prints the organisation 1 mm higher and in 12pt instead of
                ' 14pt.
                pr.Center(Kundendaten.Organisation, PX_Mitte, PY + 109, font12, e)
            Else
                pr.Center(Kundendaten.Organisation, PX_Mitte, PY + 110, font14, e)
            End If


            'ggf. Sportwerte drucken
            If frm_Einstellungen.chk_BJS_Urkunde_mit_Sportwerten.Checked Then

                Dim k As Integer
                ' Uses the same slot selection as the record sheet. Each entry takes two lines:
                ' points right-aligned to end at PX, and name and value left-aligned at PX+1, with
                ' the value 3 mm lower. PY then advances 7 mm per entry.
                For k = 1 To 3
                    'Berücksichtigen, daß MK(1 - 3) nur aufgedruckt werden soll, wenn eine Sportart dort beschrieben ist
                    If strWerteMK(k, DS) <> "" And byDisziplinAktivMK(k, DS) = 1 AndAlso byGewertet(k, DS) = 1 Then
                        'Verteilung der Sportarten nach maximalem Punktwert

                        'Den tatsächlichen Punktewert zuerst ausgeben wegen Formatangabe über alle vorhandenen Zeilen an
                        'Punkte
                        'Wert
                        'Disziplin

                        'Punkte
                        pr.Right(intPunkteMK(k, DS).ToString & " P.", PX, PY, pr.Font8B, e)

                        'Name der Disziplin
                        .DrawString(strDisziplinMK(k, DS), pr.Font8B, pr.FColor, PX + 1, PY)

                        'SPORTWERT

                        .DrawString(strWerteMK(k, DS), pr.Font8B, pr.FColor, PX + 1, PY + 3)
                        PY = PY + 7

                    End If
                Next

                'Liste beginnt erst zeilenweit nach den Fettgedruckten
                If Einstellungen.flag_Bundesjugendspiele_Druck_allePlätze Then
                    Dim j As Integer
                    For j = 1 To byAnzahl_MK
                        'Berücksichtigen, daß MK(1 - 3) nur aufgedruckt werden soll, wenn eine Sportart dort beschrieben ist
                        If strWerteMK(j, DS) <> "" And byDisziplinAktivMK(j, DS) = 1 And byGewertet(j, DS) = 0 Then
                            'Verteilung der Sportarten im maximalen Punktwert

                            'Den tatsächlichen Punktewert zuerst ausgeben wegen Formatangabe über alle vorhandenen Zeilen an
                            'Punkte
                            'Wert
                            'Disziplin

                            'Punkte
                            pr.Right(intPunkteMK(j, DS).ToString & " P.", PX, PY, pr.Font8, e)

                            'Name der Disziplin
                            .DrawString(strDisziplinMK(j, DS), pr.Font8, pr.FColor, PX + 1, PY)

                            'SPORTWERT

                            .DrawString(strWerteMK(j, DS), pr.Font8, pr.FColor, PX + 1, PY + 3)
                            PY = PY + 7

                        End If
                    Next
                End If

            End If

            PY = PY + 3

            ' A signature is added when either the status form's checkbox or this form's checkbox
            ' is ticked.
            If frm_Status.chk_Prüferunterschriften_nutzen.Checked = True Or chk_Prüferunterschriften_nutzen.Checked = True Then

                Dim iLauf As Integer
                ' Only the first examiner with flag_BJS is used. If that examiner's signature file
                ' is missing, the loop ends with no signature and later examiners are not tried.
                ' Otherwise the image is drawn at 50 x 14 mm at a fixed spot that does not follow
                ' PY.
                For iLauf = 0 To DSA.maxPrüfer

                    If Prüfer(iLauf).flag_BJS Then

                        If System.IO.File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(iLauf).Kürzel & ".tif") = False Then
                            Exit For
                        End If
                        oImagePrüfer = Image.FromFile((ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(iLauf).Kürzel & ".tif"))
                        .DrawImage(oImagePrüfer, 117 + PX_Korrektur + offset_BuJu_A5, 184 + PY_Korrektur, 50, 14)
                        oImagePrüfer.Dispose()
                        Exit For
                    End If
                Next

            End If

            e.HasMorePages = False

            font8.Dispose()
            font10.Dispose()
            font12.Dispose()
            font14.Dispose()

            ' The print date is stored only on real printing; rendering the preview leaves
            ' BJS_Urkunde_gedruckt(DS) unchanged, so cancelling the preview does not mark the
            ' certificate.
            If PD.PrintController.IsPreview = False Then
                BJS_Urkunde_gedruckt(DS) = Date.Now.ToShortDateString
            End If

        End With

    End Sub

    ''' <summary>
    ''' Draws the honour certificate on A4 with every string rotated through DirectionVertical
    ''' formats. The cross corrections swap roles: PX takes the negated PY_KorrekturQuer and PY
    ''' takes PX_KorrekturQuer. Each listed discipline moves PX 7 mm left, which places successive
    ''' entries in separate columns. No examiner signature is drawn here.
    ''' </summary>
    Public Sub Drucken_Urkunde_BJS_Ehren(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            Dim font8 As New Font("Comic Sans MS", 8, FontStyle.Regular)
            Dim font10 As New Font("Comic Sans MS", 10, FontStyle.Regular)
            Dim font12 As New Font("Comic Sans MS", 12, FontStyle.Bold)
            Dim font14 As New Font("Comic Sans MS", 14, FontStyle.Bold)

            ClassDSA.DemoDruck(e, False, False)

            ' The three formats differ only in alignment along the text direction. Near text
            ' starts at the given point, Far text ends at it, and Center text is centred on it.
            Dim myFormat_Ver As New StringFormat
            myFormat_Ver.FormatFlags = StringFormatFlags.DirectionVertical
            myFormat_Ver.Alignment = StringAlignment.Near

            Dim myFormat_VerRechts As New StringFormat
            myFormat_VerRechts.FormatFlags = StringFormatFlags.DirectionVertical
            myFormat_VerRechts.Alignment = StringAlignment.Far

            Dim myFormat_VerZentriert As New StringFormat
            myFormat_VerZentriert.FormatFlags = StringFormatFlags.DirectionVertical
            myFormat_VerZentriert.Alignment = StringAlignment.Center

            'ab hier Daten drucken
            PX = 141 + PY_KorrekturQuer * (-1)
            PY = 261 + PX_KorrekturQuer

            'Jahr
            .DrawString(DSA.akt_Jahr.ToString().Substring(2), font8, pr.FColor, PX, PY - 3, myFormat_Ver)

            'Punkte
            pr.LineV(PX - 10, PY - 44, 27, e)
            ' Points, name, division and organisation are all centred on columns at fixed
            ' distances left of the anchor PX.
            .DrawString(int_BJS_GesamtPunkte(DS).ToString("N0"), font12, pr.FColor, PX - 45, PY - 38, myFormat_VerZentriert)

            'Name Athlet
            .DrawString(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, font14, pr.FColor, PX - 62, PY - 24, myFormat_VerZentriert)

            'Sparte
            .DrawString(Erwerber(DS).Sparte, font10, pr.FColor, PX - 67, PY - 24, myFormat_VerZentriert)

            'Verein 
            If Not flag_PlusVersion Then
                ' Without Plus, the organisation goes in this column. With Plus, the division is
                ' printed here a second time in bold 12pt, in addition to the 10pt line at PX-67.
                .DrawString(Kundendaten.Organisation, font12, pr.FColor, PX - 120, PY - 22, myFormat_VerZentriert)
            Else
                .DrawString(Erwerber(DS).Sparte, font12, pr.FColor, PX - 130, PY - 22, myFormat_VerZentriert)
            End If


            'ggf. Sportwerte drucken
            If frm_Einstellungen.chk_BJS_Urkunde_mit_Sportwerten.Checked Then

                Dim k As Integer
                For k = 1 To 3
                    'Berücksichtigen, daß MK(1 - 3) nur aufgedruckt werden soll, wenn eine Sportart dort beschrieben ist
                    If strWerteMK(k, DS) <> "" And byDisziplinAktivMK(k, DS) = 1 AndAlso byGewertet(k, DS) = 1 Then
                        'Verteilung der Sportarten nach maximalem Punktwert

                        'Punkte
                        .DrawString(intPunkteMK(k, DS).ToString & " P.", pr.Font8B, pr.FColor, PX - 9, PY + 2, myFormat_VerRechts)

                        'Name der Disziplin
                        .DrawString(strDisziplinMK(k, DS), pr.Font8B, pr.FColor, PX - 9, PY + 2, myFormat_Ver)

                        'Sportwert
                        .DrawString(strWerteMK(k, DS), pr.Font8B, pr.FColor, PX - 12, PY + 2, myFormat_Ver)
                        PX = PX - 7

                    End If
                Next

                'Liste beginnt erst zeilenweit nach den Fettgedruckten
                If Einstellungen.flag_Bundesjugendspiele_Druck_allePlätze Then
                    Dim j As Integer
                    For j = 1 To byAnzahl_MK
                        'Berücksichtigen, daß MK(1 - 3) nur aufgedruckt werden soll, wenn eine Sportart dort beschrieben ist
                        If strWerteMK(j, DS) <> "" And byDisziplinAktivMK(j, DS) = 1 And byGewertet(j, DS) = 0 Then
                            'Verteilung der Sportarten im maximalen Punktwert

                            'Punkte
                            .DrawString(intPunkteMK(j, DS).ToString & " P.", pr.Font8, pr.FColor, PX - 9, PY + 2, myFormat_VerRechts)

                            'Name der Disziplin
                            .DrawString(strDisziplinMK(j, DS), pr.Font8, pr.FColor, PX - 9, PY + 2, myFormat_Ver)

                            'Sportwert
                            .DrawString(strWerteMK(j, DS), pr.Font8, pr.FColor, PX - 12, PY + 2, myFormat_Ver)
                            PX = PX - 7

                        End If
                    Next
                End If

            End If

            ' Single page only, as with the other certificate.
            e.HasMorePages = False

            font8.Dispose()
            font10.Dispose()
            font12.Dispose()
            font14.Dispose()

            ' As with the winner certificate, the date is written only outside preview.
            If PD.PrintController.IsPreview = False Then
                BJS_Urkunde_gedruckt(DS) = Date.Now.ToShortDateString
            End If

        End With

    End Sub

    ''' <summary>
    ''' Clicks on the header row (RowIndex -1) are ignored. Grid row r maps to array slot r + 1; for
    ''' example, row 0 edits slot 1. The discipline (column 1) and value (column 2) are copied into
    ''' the arrays before editing starts.
    ''' </summary>
    Private Sub DaGr_BJS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_BJS.CellClick

        With DaGr_BJS

            If e.RowIndex = -1 Then Exit Sub

            ZeileBJS = e.RowIndex
            Index_BJS = ZeileBJS + 1

            strDisziplinMK(Index_BJS, DS) = CStr(.Item(1, ZeileBJS).Value())      'Disziplin
            strSportart_BJS = strDisziplinMK(Index_BJS, DS)

            strWerteMK(Index_BJS, DS) = CStr(.Item(2, ZeileBJS).Value())          'Sportwert

            With mtb_BJS_Wert
                .Enabled = True
                .BackColor = Color.Yellow
                ' The Mask assignment below reads textformat only after Daten_Disziplin_setzen has
                ' run for the chosen discipline.
                ClassDSA.Daten_Disziplin_setzen(strDisziplinMK(Index_BJS, DS))
                .Focus()

                ' The mask is set before Text, so the stored value is laid into this discipline's
                ' mask. Selecting the whole text lets the first keystroke replace the old value.
                .Mask = textformat
                .TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
                .Text = strWerteMK(Index_BJS, DS)
                .SelectionStart = 0
                .SelectionLength = .TextLength

            End With

        End With

    End Sub

    ''' <summary>
    ''' Commits the edited value when the box loses focus, then in series mode opens the next
    ''' visible row.
    ''' </summary>
    Private Sub mtb_BJS_Wert_Leave(sender As Object, e As EventArgs) Handles mtb_BJS_Wert.Leave

        With mtb_BJS_Wert
            .BackColor = Color.White

            ' Empty text or a non-digit first character cancels the edit. The box is emptied and
            ' disabled, series entry is switched off, and nothing is written to the arrays. With
            ' IncludePromptAndLiterals, an unfilled position shows the prompt character, which is
            ' not numeric.
            If .Text.Length = 0 OrElse IsNumeric(.Text.Substring(0, 1)) = False Then
                .Text = ""
                .Enabled = False
                chk_BJS_Werteeingabeschleife.Checked = False
                flag_Werte_Eingabe_Serie_nutzen = False

                'löscht evtl. Selektion, falls mit MouseClick die Eingaben abgebrochen werden
                DaGr_MK.ClearSelection()

                Exit Sub
            End If

            ' The value is stored before scoring. Points come from the discipline, the value and
            ' the entrant's byGeschlecht.
            strWerteMK(Index_BJS, DS) = .Text
            intPunkteMK(Index_BJS, DS) = Func_Punkte_prüfen(strDisziplinMK(Index_BJS, DS), strWerteMK(Index_BJS, DS), Erwerber(DS).byGeschlecht)

            ' When FuncKeine_Eingabe reports no real input, the slot is reset to an empty value, 0
            ' points and not counted. flag_Bandbreite_Sportwerte_prüfen is cleared before the
            ' range check below runs.
            If ClassDSA.FuncKeine_Eingabe(.Text) Then
                strWerteMK(Index_BJS, DS) = ""
                intPunkteMK(Index_BJS, DS) = 0
                byGewertet(Index_BJS, DS) = 0
                flag_Bandbreite_Sportwerte_prüfen = False
            End If

            ClassDSA.FuncBandbreite_Sportwerte_prüfen(strDisziplinMK(Index_BJS, DS), strWerteMK(Index_BJS, DS), textformat)

            .Text = ""
            .Enabled = False

        End With

        ' The grid is refilled from the arrays after the box has been emptied, and
        ' flag_Sportwerte_Change marks the record as changed.
        GridBJS_füllen()

        'Änderung hat stattgefunden, Grid muß aktualisiert werden
        flag_Sportwerte_Change = True

        If flag_Werte_Eingabe_Serie_nutzen = True Then

            'nur bis maximal letzte Zeile prüfen
            With DaGr_BJS
                ' Leaving the last row ends series entry without wrapping around.
                If ZeileBJS = .RowCount - 1 Then
                    mtb_BJS_Wert.Text = ""
                    mtb_BJS_Wert.Enabled = False
                    .ClearSelection()
                    Exit Sub
                End If

                'Grid sichtbare Row suchen und selektieren
                For i As Integer = ZeileBJS + 1 To .RowCount - 1
                    ' Hidden rows are skipped; for example, after row 3 with row 4 hidden, row 5
                    ' (slot 6) is opened in the same way as a cell click. If no later row is
                    ' visible, the box stays disabled from the step above.
                    If .Rows(i).Visible = True Then
                        ZeileBJS = i
                        Index_BJS = ZeileBJS + 1
                        strDisziplinMK(Index_BJS, DS) = CStr(.Item(1, ZeileBJS).Value())      'Disziplin
                        strSportart_BJS = strDisziplinMK(Index_BJS, DS)

                        strWerteMK(Index_BJS, DS) = CStr(.Item(2, ZeileBJS).Value())          'Sportwert


                        .Rows(ZeileBJS).Selected = True

                        With mtb_BJS_Wert
                            .BackColor = Color.Yellow
                            .Enabled = True
                            ClassDSA.Daten_Disziplin_setzen(strDisziplinMK(Index_BJS, DS))
                            .Focus()

                            .Mask = textformat
                            .TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
                            .Text = strWerteMK(Index_BJS, DS)
                            .SelectionStart = 0
                            .SelectionLength = .TextLength
                        End With

                        Exit For
                    End If
                Next

            End With

        End If

    End Sub

    Private Sub rdb_Familienwertung_MouseUp(sender As Object, e As EventArgs) Handles rdb_Familienwertung_Eltern.MouseUp, rdb_Familienwertung_Großeltern.MouseUp, rdb_Familienwertung_Kind.MouseUp

        With Erwerber(DS)

            'Abfrage ("Eltern", "Großeltern", "Kind"), welche Generation einen Wert erhält, mit Ausschluß der Altersklasse 'KIND'. 
            '1 = Kind, 2 = Eltern, 3 = Großeltern

            If rdb_Familienwertung_Kind.Checked Then
                ' The age limit applies only from year 2017 on; before that, KIND always gets
                ' generation 1.
                If DSA.akt_Jahr >= 2017 Then
                    'Generation 'KIND' darf keinen Sportwert erhalten, falls Alter zu hoch
                    If .intAlter >= DSA.Fam_Alter_Generation_Kind Then
                        ' An age equal to the limit is already rejected because the test is >=.
                        ' Answering Yes removes the record from its family (byFamilie 0) and
                        ' rechecks families. In either case the radio is cleared, byGeneration
                        ' keeps its previous value, and the family update below is skipped.
                        If MessageBox.Show("Als Generation " & Chr(34) & "KIND" & Chr(34) & " muss das Alter < " & CStr(DSA.Fam_Alter_Generation_Kind) & " sein" & lf2 & "Datensatz aus der Familie entfernen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            Erwerber(DS).byFamilie = 0
                            Familien_prüfen()
                        End If
                        rdb_Familienwertung_Kind.Checked = False

                        Exit Sub
                    Else
                        .byGeneration = 1
                    End If
                Else
                    .byGeneration = 1
                End If

            End If

            If rdb_Familienwertung_Eltern.Checked Then
                .byGeneration = 2
            End If

            If rdb_Familienwertung_Großeltern.Checked Then
                .byGeneration = 3
            End If

            'Baut eine Sportfamilie auf
            Urkunde_Familie_prüfen(.byFamilie, DS)


            ' The family check and family update run only after byGeneration is set, using the
            ' record's current byFamilie.
            Datensatz_Familie_setzen(DS)

            'Gruppenbuchung und Familie merken
            flag_PersDaten_Change = True

        End With

    End Sub

    ''' <summary>
    ''' Uses the same toggle as the certificate button: light green clears
    ''' BJS_Laufzettel_gedruckt(DS) instead of printing. No page size is set here, so PD keeps
    ''' whatever DefaultPageSettings it already holds.
    ''' </summary>
    Private Sub btn_BJS_Laufzettel_drucken_Click(sender As Object, e As EventArgs) Handles btn_BJS_Laufzettel_drucken.Click

        DruckHandler_löschen()

        'Laufzettel wieder rückgängig machen
        With btn_BJS_Laufzettel_drucken
            If .BackColor = Color.LightGreen Then
                .BackColor = Color.PeachPuff
                .Text = "Einzelurkunde" & vbLf & "drucken"
                BJS_Laufzettel_gedruckt(DS) = ""
                Application.DoEvents()
                Exit Sub
            End If
        End With

        flag_Dokumentname_mit_Name = True

        'Laufzettel drucken
        AddHandler PD.PrintPage, AddressOf Drucken_Laufzettel_BJS

        With PD
            ' The document name contains the entrant's surname and first name, and the run sheet
            ' is printed portrait.
            .DocumentName = "Laufzettel BJS " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

        'DRUCKVORSCHAU
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog()
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New System.Drawing.Size(375, 250)
            .Document = PD

            ' Same preview rule as for certificates: printing follows only an OK from the dialog,
            ' or happens directly when preview is off.
            If chk_BJS_Druckvorschau.Checked Then
                If .ShowDialog() = DialogResult.OK Then
                    PD.Print()
                End If
            Else
                PD.Print()
            End If
        End With

        ' Runs after every print attempt, including a cancelled preview.
        Datensatz_setzen()

    End Sub

#End Region


End Class
