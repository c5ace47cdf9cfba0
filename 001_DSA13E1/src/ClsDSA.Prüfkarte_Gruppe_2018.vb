' Prints one page of a group test card (Gruppenprüfkarte) per call from a PrintDocument PrintPage
' event and keeps going until every row of the DaGr_Namen grid on frm_Ausdrucke has been
' processed. Static locals carry the page number, the grid position and a running row number from
' one call to the next. Each page draws either the scanned form image or, when printing onto a
' preprinted original, only the data shifted by the user's X/Y corrections. It then adds the
' header (organisation, year, organisation-form cross), the examiner footer and up to 10 or 16
' eligible participant rows. After the last grid row the eligible records are stamped as printed
' and ordered, and the statics are reset for the next job.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Ionic.Zip

Partial Public Class ClsDSA

    ''' <summary>
    ''' Must be wired to PrintPage so that setting e.HasMorePages makes the framework call it again.
    ''' Each call resumes from the static intZähler, so the rows of one job are spread over several
    ''' calls. The statics are reset only in the closing branch.
    ''' </summary>
    Sub Prüfkarte_Gruppe_2018_drucken(sender As Object, e As PrintPageEventArgs)

        Dim FlagLoadFileOK As Boolean

        ' Makes sure both the front form and the continuation-page form exist for the form year in
        ' use: 2019 or later uses the 2019 images, earlier years use the 2018 images.
        If Start.DSA.akt_Jahr >= 2019 Then
            Start.ClassProgs.CheckFormular_vorhanden(Start.ProgVariablen.PfadFormulare, "Gruppenprüfkarte2019.jpg")
            Start.ClassProgs.CheckFormular_vorhanden(Start.ProgVariablen.PfadFormulare, "Gruppenprüfkarte2019_S2.jpg")
        Else
            Start.ClassProgs.CheckFormular_vorhanden(Start.ProgVariablen.PfadFormulare, "Gruppenprüfkarte2018.jpg")
            Start.ClassProgs.CheckFormular_vorhanden(Start.ProgVariablen.PfadFormulare, "Gruppenprüfkarte2018_S2.jpg")
        End If

        ' intZeilen_gesamt is the running row number across pages and starts at 1. intZeile is the
        ' page counter and intZähler is the next grid row to examine. flag_nur_Kopfdaten_drucken,
        ' once set, makes later pages skip the examiner footer block.
        Static intZeilen_gesamt As Integer = 1
        Static intZeile As Integer
        Static intZähler As Integer

        'Prüfkartendaten versetzen in Original
        Static flag_nur_Kopfdaten_drucken As Boolean = False
        Dim Pf As New Pen(Color.Black, 1)

        Dim Destination As Rectangle
        Destination = New Rectangle
        Dim img, imgUnterschrift As Image
        img = Nothing : imgUnterschrift = Nothing

        Dim TempStr As String = ""
        ' All positions are in millimetres. intGrundabstand is the left x base, intTeilerHC the y
        ' base of the header (it later becomes the y base of the table), and intTeilerQer the x
        ' offset of the organisation-form cross.
        Dim intGrundabstand As Single = 9
        Dim intTeilerHC As Single = 11
        Dim intTeilerQer As Single = 0
        Dim Z As Single = 0
        Dim sex As String
        Dim intPrüferNr As Integer

        ' Counts pages within the current job: it is 1 on the first call after a reset, 2 on the
        ' next, and so on.
        intZeile += 1

        With e.Graphics
            ' Every coordinate below is in millimetres because of this unit.
            .PageUnit = GraphicsUnit.Millimeter

            ' Blank paper: the scanned form is drawn as the background. Otherwise only data is
            ' printed, and the user's corrections move it to fit the preprinted original.
            If Start.flag_PK_auf_Original = False Then

                ' Page 1 uses the front form. Later pages use the _S2 continuation form, whose
                ' 2019 variant is placed 1 mm higher than the front page's offset.
                If intZeile = 1 Then
                    If Start.DSA.akt_Jahr >= 2019 Then
                        img = Bitmap.FromFile(Start.ProgVariablen.PfadFormulare & "Gruppenprüfkarte2019.jpg")
                        Destination = New Rectangle(-5, -2, 296, 216)
                    Else
                        img = Bitmap.FromFile(Start.ProgVariablen.PfadFormulare & "Gruppenprüfkarte2018.jpg")
                        Destination = New Rectangle(-5, -2, 296, 210)
                    End If
                Else
                    If Start.DSA.akt_Jahr >= 2019 Then
                        img = Bitmap.FromFile(Start.ProgVariablen.PfadFormulare & "Gruppenprüfkarte2019_S2.jpg")
                        Destination = New Rectangle(-5, -1, 296, 216)
                    Else
                        ' For 2018 with flag_BLSV_Obmann set, img stays Nothing here. The next
                        ' block then loads the image.
                        If Not Start.DSA.flag_BLSV_Obmann Then
                            img = Bitmap.FromFile(Start.ProgVariablen.PfadFormulare & "Gruppenprüfkarte2018_S2.jpg")
                            Destination = New Rectangle(-5, -1, 296, 210)
                        End If
                    End If
                End If

                ' With flag_BLSV_Obmann set, every page, first or later, uses the 2019 front form
                ' whatever the year. The image loaded above is disposed first so its file handle
                ' is released.
                If Start.DSA.flag_BLSV_Obmann Then
                    If img IsNot Nothing Then img.Dispose()
                    img = Bitmap.FromFile(Start.ProgVariablen.PfadFormulare & "Gruppenprüfkarte2019.jpg")
                    Destination = New Rectangle(-5, -2, 296, 216)
                End If

                ' Loading and disposing the image on every page keeps no image object alive
                ' between calls.
                .DrawImage(img, Destination)
                img.Dispose()

                ' On continuation pages the header base moves down 1 mm, from 11 to 12. A 3 mm
                ' wide white strip is also painted in the left margin, where the running row
                ' numbers are printed later.
                If intZeile > 1 Then
                    intTeilerHC += 1
                    .FillRectangle(Brushes.White, intGrundabstand - 3, intTeilerHC + 86, 3, 92)
                End If

                ' Blanks the explanation box printed on the scanned form and writes the
                ' replacement wording over it in three 3 mm lines.
                .FillRectangle(Brushes.White, intGrundabstand - 4, intTeilerHC + 30, 66, 9)
                .DrawString("Erläuterungen:", Start.pr.Font6B, Start.pr.FColor, intGrundabstand - 4, intTeilerHC + 30)
                .DrawString("Auf dieser Prüfkarte werden Ergebnisse mehrerer", Start.pr.Font6, Start.pr.FColor, intGrundabstand + 12, intTeilerHC + 30)
                .DrawString("Personen erfasst; die ordnungsgemäße Durchführung unter den der-", Start.pr.Font6, Start.pr.FColor, intGrundabstand - 4, intTeilerHC + 33)
                .DrawString("zeit gültigen Bestimmungen ist von einem*r Prüfer*in zu bestätigen.", Start.pr.Font6, Start.pr.FColor, intGrundabstand - 4, intTeilerHC + 36)

                Dim drawFormat As New StringFormat()
                drawFormat.FormatFlags = StringFormatFlags.DirectionVertical
                ' The white patch hides the printed validity note near the right edge. The text is
                ' then redrawn rotated, using the vertical StringFormat.
                e.Graphics.FillRectangle(Brushes.White, New Rectangle(283, 172, 4, 18))
                e.Graphics.DrawString("Gültig ab 2020", Start.pr.Font6, Start.pr.FColor, 283, 173, drawFormat)

            Else

                ' On originals for 2019 or later the left base is 8 instead of 9 mm. Then the
                ' user's X correction is added.
                If Start.DSA.akt_Jahr >= 2019 Then
                    intGrundabstand = 8
                End If

                intGrundabstand += Start.PX_KorrekturQuer
                ' The Y correction is subtracted, so a positive value moves everything up. For
                ' example, a correction of 2 gives a header base of 11 − 2 = 9 mm.
                intTeilerHC += Start.PY_KorrekturQuer * -1
                ' Cleared on every original page, so the examiner footer is printed on every page
                ' of an original.
                flag_nur_Kopfdaten_drucken = False

            End If

            DemoDruck(e, True, False)

            ' Examiner footer block. On blank paper without flag_BLSV_Obmann it runs only on the
            ' first page, because it sets the flag at its end.
            If Not flag_nur_Kopfdaten_drucken Then

                Dim InclusivePosY As Single
                If Start.flag_PK_auf_Original = False Then
                    InclusivePosY = 166
                Else
                    InclusivePosY = 166 + Start.PY_KorrekturQuer * -1
                End If

                ' Only the first examiner with flag_BLSV set is used. The loop prints that
                ' examiner's stored signature (if the file exists and signatures are enabled), the
                ' organisation centred, and today's date in the right footer area.
                For i = 0 To Start.DSA.maxPrüfer
                    If Start.Prüfer(i).flag_BLSV Then
                        If (IO.File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(i).Kürzel & ".tif")) And Start.DSA.flag_Prüferunterschrift_nutzen Then
                            imgUnterschrift = Bitmap.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(i).Kürzel & ".tif")
                            .DrawImage(imgUnterschrift, intGrundabstand + 180, InclusivePosY + 5, 42, 11)
                            imgUnterschrift.Dispose()
                        End If
                        Start.pr.Center(Start.Kundendaten.Organisation, intGrundabstand + 203, InclusivePosY + 2, Start.pr.Font10, e)
                        .DrawString(System.DateTime.Now.ToShortDateString, Start.pr.Font10, Start.pr.FColor, intGrundabstand + 235, InclusivePosY + 12)
                        Exit For
                    End If
                Next i

                ' Finds the examiner whose index equals byPrüferDS and prints name, licence, phone
                ' and e-mail. When no index matches, the loop ends with intPrüferNr = maxPrüfer +
                ' 1.
                For intPrüferNr = 0 To Start.DSA.maxPrüfer
                    If Start.byPrüferDS = intPrüferNr Then
                        .DrawString(Start.Prüfer(intPrüferNr).Name, Start.pr.Font10, Start.pr.FColor, intGrundabstand, InclusivePosY)
                        .DrawString(Start.Prüfer(intPrüferNr).Lizenz, Start.pr.Font10, Start.pr.FColor, intGrundabstand + 74, InclusivePosY)
                        .DrawString(Start.Prüfer(intPrüferNr).Telefon, Start.pr.Font10, Start.pr.FColor, intGrundabstand + 125, InclusivePosY)
                        .DrawString(Start.Prüfer(intPrüferNr).EMail, Start.pr.Font9, Start.pr.FColor, intGrundabstand + 125, InclusivePosY + 12)

                        ' The signature image is drawn only when the examiner's .tif file exists
                        ' and signature use is switched on. Otherwise the loop ends here.
                        If Not ((IO.File.Exists(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(intPrüferNr).Kürzel & ".tif")) And Start.DSA.flag_Prüferunterschrift_nutzen) Then
                            Exit For
                        End If

                        imgUnterschrift = Bitmap.FromFile(Start.ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Start.Prüfer(intPrüferNr).Kürzel & ".tif")
                        .DrawImage(imgUnterschrift, intGrundabstand + 5, InclusivePosY + 9, 40, 8)
                        imgUnterschrift.Dispose()
                        Exit For
                    End If
                Next

                ' The place line is PLZ, Ort and today's date. Setting the flag here stops the
                ' footer from being repeated on the following pages.
                If Not Start.DSA.flag_BLSV_Obmann Then
                    .DrawString(Start.Kundendaten.PLZ & " " & Start.Kundendaten.Ort & ", den " & DateTime.Now.ToShortDateString, Start.pr.Font10, Start.pr.FColor, intGrundabstand + 55, InclusivePosY + 12)
                    flag_nur_Kopfdaten_drucken = True
                Else
                    ' With flag_BLSV_Obmann set, the examiner's Bemerkung replaces the place. The
                    ' examiner is taken from the index the search loop left in intPrüferNr.
                    .DrawString(Start.Prüfer(intPrüferNr).Bemerkung & ", den " & DateTime.Now.ToShortDateString, Start.pr.Font10, Start.pr.FColor, intGrundabstand + 55, InclusivePosY + 12)
                End If

            End If

            ' Prints the third and fourth digits of the year into the form's year boxes, 4 mm
            ' apart. For example, 2019 gives "1    9".
            .DrawString(CStr(Start.DSA.akt_Jahr).Substring(2, 1) & "    " & CStr(Start.DSA.akt_Jahr).Substring(3, 1), Start.pr.Font10B, Start.pr.FColor, intGrundabstand + 49, intTeilerHC + 17)
            ' 129 is the cross position used when no organisation-form value below matches.
            intTeilerQer = 129
            If Not Start.flag_PlusVersion Then
                If Not Start.DSA.flag_BLSV_Obmann Then
                    ' byOrgForm 0, 1 and 2 put the cross at 91, 106 and 144 mm from the left base.
                    ' Any other value keeps 129.
                    Select Case Start.Kundendaten.byOrgForm
                        Case 0 : intTeilerQer = 91
                        Case 1 : intTeilerQer = 106
                        Case 2 : intTeilerQer = 144
                    End Select
                    .DrawString(Start.Kundendaten.Organisation, Start.pr.Font9B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 2)
                    .DrawString(Start.Kundendaten.PLZ & " " & Start.Kundendaten.Ort, Start.pr.Font9B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 8)
                    .DrawString("X", Start.pr.Font12B, Start.pr.FColor, intGrundabstand + intTeilerQer, intTeilerHC + 2)
                Else
                    ' With flag_BLSV_Obmann set, the header comes from the first participant whose
                    ' Sparte equals the current filter term. Gruppe2 "0"/"1"/"2" selects the cross
                    ' column, and Gruppe1 fills the second header line. If no participant matches,
                    ' no header data is drawn.
                    For i = 0 To Start.DSA.maxDimDaten
                        If Start.Erwerber(i).Sparte = Start.strSuchbegriff_Filter Then
                            Select Case Start.Erwerber(i).Gruppe2
                                Case Is = "0" : intTeilerQer = 91
                                Case Is = "1" : intTeilerQer = 106
                                Case Is = "2" : intTeilerQer = 144
                            End Select
                            .DrawString("X", Start.pr.Font12B, Start.pr.FColor, intGrundabstand + intTeilerQer, intTeilerHC + 2)
                            .DrawString(Start.Erwerber(i).Sparte, Start.pr.Font9B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 2)
                            .DrawString(Start.Erwerber(i).Gruppe1, Start.pr.Font9B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 8)
                            Exit For
                        End If
                    Next
                End If
            Else
                ' The Plus branch takes the division (Sparte) of whatever record Start.DS
                ' currently points at. The first letter of its strOrgForm, A/B/C, selects the
                ' cross column. The DOSB ID is appended only when it is greater than 0.
                For i = 0 To Start.DSA.maxSparten
                    If Start.Erwerber(Start.DS).Sparte = Start.strSparten(i) Then
                        If Start.PLUS_Sparten(i).strOrgForm <> "" Then
                            Select Case Start.PLUS_Sparten(i).strOrgForm.Substring(0, 1)
                                Case "A" : intTeilerQer = 91
                                Case "B" : intTeilerQer = 106
                                Case "C" : intTeilerQer = 144
                            End Select
                        End If
                        If Start.PLUS_Sparten(i).OrgDOSB_ID > 0 Then
                            .DrawString(Start.strSparten(i) & "    ID-DOSB: " & Start.PLUS_Sparten(i).OrgDOSB_ID, Start.pr.Font8B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 2)
                        Else
                            .DrawString(Start.strSparten(i), Start.pr.Font8B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 2)
                        End If
                        .DrawString(Start.PLUS_Sparten(i).OrgAdresse, Start.pr.Font8B, Start.pr.FColor, intGrundabstand + 164, intTeilerHC + 8)
                        .DrawString("X", Start.pr.Font12B, Start.pr.FColor, intGrundabstand + intTeilerQer, intTeilerHC + 2)
                        Exit For
                    End If
                Next
            End If

            ' The participant table starts 86.5 mm below the header base. Z is the vertical offset
            ' of the current row within the table.
            intTeilerHC += 86.5
            Z = 0

            ' Column x positions are relative to the left base, so the original-paper X correction
            ' shifts the whole table.
            Dim PosLSB As Single = intGrundabstand
            Dim PosAlter_tt_mm_jjjj As Single = intGrundabstand + 64
            Dim Posm_w As Single = intGrundabstand + 69
            Dim Posa1 As Single = intGrundabstand + 92
            Dim Posa2 As Single = intGrundabstand + 124
            Dim Posa3 As Single = intGrundabstand + 154
            Dim Posa4 As Single = intGrundabstand + 184
            Dim PosSchwimm As Single = intGrundabstand + 214

            ' Counts the eligible rows placed on this page. Ineligible grid rows are skipped
            ' without using a line.
            Dim Za As Integer = 0

            Dim i_End As Integer = frm_Ausdrucke.DaGr_Namen.RowCount

            ' The program notice is printed only on blank paper, at a fixed position that ignores
            ' the corrections.
            If Start.flag_PK_auf_Original = False Then
                .DrawString("gedruckt mit DSA-Pelvarel Programm Version " & Start.strVersion, Start.pr.Font7, Start.pr.FColor, 6, 192)
            End If
            ' Page label: the table base minus 95 mm puts it back in the header area.
            .DrawString("Seite " & intZeile.ToString, Start.pr.Font10, Start.pr.FColor, intGrundabstand + 230, intTeilerHC - 95)

            ' The loop resumes at the static grid position. The upper bound is RowCount inclusive,
            ' so one extra pass is made past the last row to reach the closing branch.
            For intZähler = intZähler To frm_Ausdrucke.DaGr_Namen.RowCount
                TempStr = ""

                ' Closing pass. When FuncDokument_gedruckt("Gruppenprüfkarte") returns True, every
                ' grid record that meets the same eligibility test used for printing gets the
                ' print and order marks.
                If intZähler = frm_Ausdrucke.DaGr_Namen.RowCount Then
                    'Abschluss==========================================================
                    If Start.ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then
                        FlagLoadFileOK = True
                        For i = 0 To frm_Ausdrucke.DaGr_Namen.RowCount - 1
                            Start.DS = CInt(frm_Ausdrucke.DaGr_Namen.Item(0, i).Value)
                            ' The test is the same as the row filter below (byUrkunde > 0 and < 4
                            ' equals 1 to 3). So exactly the records that were printed are marked,
                            ' and once marked they fail the test on later runs because
                            ' dtPrüfkartegedruckt is no longer empty.
                            If Start.Erwerber(Start.DS).byBehindert = 0 And Start.Erwerber(Start.DS).byUrkunde > 0 And Start.Erwerber(Start.DS).byUrkunde < 4 And Start.Erwerber(Start.DS).flag_verbessern = False And Start.Erwerber(Start.DS).bySchwimmnachweisOK = 1 And Start.Erwerber(Start.DS).dtUrkundegedruckt = Nothing And Start.Erwerber(Start.DS).dtPrüfkartegedruckt = Nothing And Start.Erwerber(Start.DS).dtUrkundendatei_geschrieben = Nothing And Start.Erwerber(Start.DS).flag_Datenweitergabesperre = False Then
                                ' Formatting today as a short date and converting it back stores a
                                ' Date without a time of day.
                                Start.Erwerber(Start.DS).dtPrüfkartegedruckt = CDate(System.DateTime.Today.ToString("d"))
                                Start.Erwerber(Start.DS).flag_verbessern = False
                                Start.Bestellungen(Start.DS).dtBestelltam = CDate(System.DateTime.Today.ToString("d"))
                                Start.Bestellungen(Start.DS).Bestellt = True
                            End If
                        Next
                    End If

                    ' Ends the job and resets all statics, so the next print job starts again at
                    ' page 1, grid row 0 and running number 1.
                    e.HasMorePages = False
                    intZähler = 0 : intZeile = 0 : intZeilen_gesamt = 1 : flag_nur_Kopfdaten_drucken = False
                    ' The status grids are refreshed only when records were actually marked.
                    If FlagLoadFileOK Then
                        frm_Status.GridErwerber_füllen()
                        frm_Status.GridErwerber_Reset()
                        frm_Mail_Urkundendatei.Ende()
                    End If
                    Exit Sub
                    'Abschluss==========================================================
                End If

                ' Column 0 of the grid holds the index of the participant record. Start.DS is set
                ' to it, and the shared arrays below are read through it.
                Start.DS = CInt(frm_Ausdrucke.DaGr_Namen.Item(0, intZähler).Value)
                ' A row is printed only for a participant with byBehindert 0, a byUrkunde value
                ' from 1 to 3 and a valid swimming proof (value 1). The participant must also not
                ' be flagged for correction, have no certificate, test-card or certificate-file
                ' date yet, and have no data-sharing block. Unset Date fields equal Nothing, the
                ' default Date.
                If Start.Erwerber(Start.DS).byBehindert = 0 And Start.Erwerber(Start.DS).byUrkunde >= 1 And Start.Erwerber(Start.DS).byUrkunde <= 3 And Start.Erwerber(Start.DS).flag_verbessern = False And Start.Erwerber(Start.DS).bySchwimmnachweisOK = 1 And Start.Erwerber(Start.DS).dtUrkundegedruckt = Nothing And Start.Erwerber(Start.DS).dtPrüfkartegedruckt = Nothing And Start.Erwerber(Start.DS).dtUrkundendatei_geschrieben = Nothing And Start.Erwerber(Start.DS).flag_Datenweitergabesperre = False Then
                    ' Za is incremented before the capacity check. The row that overflows is
                    ' therefore not drawn, and because Exit For leaves intZähler on it, the next
                    ' page starts with that row.
                    Za += 1

                    ' Page 1 holds 10 rows, since Za reaching 11 ends the page. Later pages hold
                    ' 16 rows on blank paper, or 10 rows on originals and with flag_BLSV_Obmann
                    ' set.
                    If intZeile = 1 Then
                        If Za = 11 Then Exit For
                        If Start.flag_PK_auf_Original = False And Start.DSA.flag_BLSV_Obmann = False Then
                            ' On blank paper without flag_BLSV_Obmann, the continuation pages have
                            ' no footer, so the flag suppresses it from page 2 on.
                            flag_nur_Kopfdaten_drucken = True
                        Else
                            flag_nur_Kopfdaten_drucken = False
                        End If
                    Else
                        If Za = 17 And Start.flag_PK_auf_Original = False Then Exit For
                        If Za = 11 And (Start.flag_PK_auf_Original Or Start.DSA.flag_BLSV_Obmann) Then Exit For
                    End If

                    ' Collects the printed records for the optional examiner group list. A record
                    ' is added only on the page where its row is drawn.
                    If Start.DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken Then
                        mylistDS_Gruppenprüfliste.Add(Start.DS)
                    End If

                    ' Name column, upper case as "NACHNAME, VORNAME".
                    .DrawString(UCase(Start.Erwerber(Start.DS).Nachname) & ", " & UCase(Start.Erwerber(Start.DS).Vorname), Start.pr.Font8B, Start.pr.FColor, PosLSB + 1, intTeilerHC + Z)

                    ' The running row number goes into the white left-margin strip painted on
                    ' blank continuation pages.
                    If Start.flag_PK_auf_Original = False And intZeile > 1 Then
                        .DrawString(intZeilen_gesamt.ToString, Start.pr.Font7, Start.pr.FColor, intGrundabstand - 3, intTeilerHC + Z)
                    End If
                    ' byGeschlecht 0 prints "W". Any other value prints "M".
                    sex = "M"
                    If Start.Erwerber(Start.DS).byGeschlecht = 0 Then sex = "W"
                    .DrawString(sex, Start.pr.Font10, Start.pr.FColor, PosAlter_tt_mm_jjjj, intTeilerHC - 1 + Z)
                    ' Takes the first ten characters of the date's string form. For example,
                    ' "05.03.2008 00:00:00" gives "05.03.2008".
                    .DrawString(Start.Erwerber(Start.DS).dtGeburt.ToString.Substring(0, 10), Start.pr.Font8, Start.pr.FColor, Posm_w, intTeilerHC + Z)
                    .DrawString(Start.Erwerber(Start.DS).intAlter.ToString, Start.pr.Font9, Start.pr.FColor, Posm_w + 17, intTeilerHC + Z)

                    ' Endurance column. The code defaults to "A". The listed run distances map to
                    ' 1, 10000 m maps to 2, Dauer-/Geländelauf to 3 and walking to 4.
                    If Start.Sportwerte(Start.DS).Wert1 <> "" Then
                        TempStr = "A"
                        Select Case Start.Sportwerte(Start.DS).Disziplin1
                            Case Is = "800m Lauf" : TempStr = "1"
                            Case Is = "1000m Lauf" : TempStr = "1"
                            Case Is = "3000m Lauf" : TempStr = "1"
                            Case Is = "10000m Lauf" : TempStr = "2"
                            Case Is = "Dauer-/Geländelauf" : TempStr = "3"
                            Case Is = "7,5 km Walking" : TempStr = "4"
                        End Select
                        ' Name tests run after the exact matches and override them: any name
                        ' containing "Schwimmen" gives 5, otherwise "Rad" gives 6.
                        If Start.Sportwerte(Start.DS).Disziplin1.Contains("Schwimmen") Then
                            TempStr = "5"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin1.Contains("Rad") Then
                            TempStr = "6"
                        End If

                        .DrawString(TempStr, Start.pr.Font10, Start.pr.FColor, Posa1, intTeilerHC + Z)
                        .DrawString(Start.Sportwerte(Start.DS).Wert1, Start.pr.Font8, Start.pr.FColor, Posa1 + 5, intTeilerHC + Z)
                        .DrawString(Start.Sportwerte(Start.DS).byStufe1.ToString, Start.pr.Font10, Start.pr.FColor, Posa1 + 26, intTeilerHC + Z)
                    End If

                    If Start.Sportwerte(Start.DS).Wert2 <> "" Then
                        TempStr = "A"
                        ' For "Turnen" disciplines, "6." plus the six characters from index 6 of
                        ' the discipline name is printed in place of the value. The name must then
                        ' be at least 12 characters long.
                        If Start.Sportwerte(Start.DS).Disziplin2.Contains("Turnen") Then
                            .DrawString("6." & Start.Sportwerte(Start.DS).Disziplin2.Substring(6, 6), Start.pr.Font8, Start.pr.FColor, Posa2 + 5, intTeilerHC + Z)
                            TempStr = "6"
                        Else
                            .DrawString(Start.Sportwerte(Start.DS).Wert2, Start.pr.Font8, Start.pr.FColor, Posa2 + 4, intTeilerHC + Z)
                        End If

                        ' Strength codes: the first keyword found in this order wins, and the
                        ' result overrides the "6" set for Turnen. With no keyword found the code
                        ' stays "A" or "6".
                        If Start.Sportwerte(Start.DS).Disziplin2.Contains("Schlag") Or Start.Sportwerte(Start.DS).Disziplin2.Contains("Wurf") Then
                            TempStr = "1"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin2.Contains("Medizin") Then
                            TempStr = "2"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin2.Contains("Kugel") Then
                            TempStr = "3"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin2.Contains("Stein") Then
                            TempStr = "4"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin2.Contains("Stand") Then
                            TempStr = "5"
                        End If
                        .DrawString(TempStr, Start.pr.Font10, Start.pr.FColor, Posa2, intTeilerHC + Z)
                        .DrawString(Start.Sportwerte(Start.DS).byStufe2.ToString, Start.pr.Font10, Start.pr.FColor, Posa2 + 24, intTeilerHC + Z)
                    End If

                    If Start.Sportwerte(Start.DS).Wert3 <> "" Then
                        TempStr = "A"
                        ' Column 3 uses the same Turnen layout with code "4". The
                        ' Lauf/Schwimmen/Rad tests that follow override it with 1, 2 or 3.
                        If Start.Sportwerte(Start.DS).Disziplin3.Contains("Turnen") Then
                            .DrawString("6." & Start.Sportwerte(Start.DS).Disziplin3.Substring(6, 6), Start.pr.Font8, Start.pr.FColor, Posa3 + 5, intTeilerHC + Z)
                            TempStr = "4"
                        Else
                            .DrawString(Start.Sportwerte(Start.DS).Wert3, Start.pr.Font8, Start.pr.FColor, Posa3 + 4, intTeilerHC + Z)
                        End If

                        If Start.Sportwerte(Start.DS).Disziplin3.Contains("Lauf") Then
                            TempStr = "1"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin3.Contains("Schwimmen") Then
                            TempStr = "2"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin3.Contains("Rad") Then
                            TempStr = "3"
                        End If
                        .DrawString(TempStr, Start.pr.Font10, Start.pr.FColor, Posa3, intTeilerHC + Z)
                        .DrawString(Start.Sportwerte(Start.DS).byStufe3.ToString, Start.pr.Font10, Start.pr.FColor, Posa3 + 24, intTeilerHC + Z)
                    End If

                    If Start.Sportwerte(Start.DS).Wert4 <> "" Then
                        TempStr = "A"
                        ' Column 4 uses the same Turnen layout with code "7". The keyword chain
                        ' below overrides it, and the first match wins.
                        If Start.Sportwerte(Start.DS).Disziplin4.Contains("Turnen") Then
                            .DrawString("6." & Start.Sportwerte(Start.DS).Disziplin4.Substring(6, 6), Start.pr.Font8, Start.pr.FColor, Posa4 + 5, intTeilerHC + Z)
                            TempStr = "7"
                        Else
                            .DrawString(Start.Sportwerte(Start.DS).Wert4, Start.pr.Font8, Start.pr.FColor, Posa4 + 6, intTeilerHC + Z)
                        End If

                        If Start.Sportwerte(Start.DS).Disziplin4.Contains("Hoch") Then
                            TempStr = "1"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin4.Contains("Weitsprung") Then
                            TempStr = "2"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin4.Contains("Zonenweitsprung") Then
                            TempStr = "3"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin4.Contains("Drehwurf") Then
                            TempStr = "4"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin4.Contains("Schleuder") Then
                            TempStr = "5"
                        ElseIf Start.Sportwerte(Start.DS).Disziplin4.Contains("Seil") Then
                            TempStr = "6"
                        End If
                        .DrawString(TempStr, Start.pr.Font10, Start.pr.FColor, Posa4, intTeilerHC + Z)
                        .DrawString(Start.Sportwerte(Start.DS).byStufe4.ToString, Start.pr.Font10, Start.pr.FColor, Posa4 + 24, intTeilerHC + Z)
                    End If

                    ' Prints characters 8 and 9 of the swimming-proof date string. In a
                    ' day.month.year string these are the last two digits of the year.
                    .DrawString(Start.Erwerber(Start.DS).dtSchwimmnachweis_am.ToString.Substring(8, 2), Start.pr.Font10, Start.pr.FColor, PosSchwimm, intTeilerHC + Z)

                    ' The points total is the sum of the four levels, right-aligned. For example,
                    ' levels 3, 2, 3 and 1 print 9.
                    Start.pr.Right((Start.Sportwerte(Start.DS).byStufe1 + Start.Sportwerte(Start.DS).byStufe2 + Start.Sportwerte(Start.DS).byStufe3 + Start.Sportwerte(Start.DS).byStufe4).ToString, PosSchwimm + 12, intTeilerHC + Z, Start.pr.Font10, e)

                    ' The repeat count is the youth count up to age 17. From age 18 the adult
                    ' count is printed instead.
                    Dim ID_DSAS As Byte = Start.Erwerber(Start.DS).byDSAsJug
                    If Start.Erwerber(Start.DS).intAlter > 17 Then ID_DSAS = Start.Erwerber(Start.DS).byDSAsErw
                    Start.pr.Right(ID_DSAS.ToString, PosSchwimm + 19, intTeilerHC + Z, Start.pr.Font10, e)

                    ' Both values share one column. When the internal-card setting is on, PKintern
                    ' is printed if it is not empty and the DOSB ID is never printed. Otherwise
                    ' the DOSB ID is printed only when it is greater than 0.
                    If Start.Einstellungen.InternePK_auf_PK_drucken Then
                        If Start.Erwerber(Start.DS).PKintern <> "" Then
                            Start.pr.Right(Start.Erwerber(Start.DS).PKintern, PosSchwimm + 59, intTeilerHC + Z, Start.pr.Font9, e)
                        End If
                    ElseIf Start.Erwerber(Start.DS).intID_DOSB > 0 Then
                        Start.pr.Right(Start.Erwerber(Start.DS).intID_DOSB.ToString, PosSchwimm + 59, intTeilerHC + Z, Start.pr.Font9, e)
                    End If

                    ' Only for the BLSV LSB, the third dash-separated part of the last certificate
                    ' number is printed.
                    Select Case Start.LSBNr
                        Case Start.LSB.BLSV
                            If Start.Erwerber(Start.DS).letzteUrkNr.Contains("-") Then
                                Try
                                    ' "A-B-C" prints "C". A number with a single dash has only two
                                    ' parts, so indexing the third part throws; the exception is
                                    ' caught and answered with a beep, and nothing is printed.
                                    Dim strUrkNrTeile() As String = Split(Start.Erwerber(Start.DS).letzteUrkNr, "-")
                                    .DrawString(strUrkNrTeile(2), Start.pr.Font8, Start.pr.FColor, PosSchwimm + 42, intTeilerHC + Z)
                                Catch ex As Exception
                                    Beep()
                                End Try
                            End If
                    End Select

                    With Start.Bestellungen(Start.DS)
                        ' The badge value comes from FuncAbzBiColor for the current record.
                        Dim abz As Byte = FuncAbzBiColor(Start.DS)
                        ' Up to the age limit (age < limit + 1), an "X" is always printed in the
                        ' badge column. Above it, badge marks are printed only when badge ordering
                        ' is enabled.
                        If Start.Erwerber(Start.DS).intAlter < Start.Alter_ab_Abz_bearbeitbar + 1 Then
                            e.Graphics.DrawString("X", Start.pr.Font8, Start.pr.FColor, PosSchwimm + 23, intTeilerHC + Z)
                        Else
                            If Not Start.DSA.flag_keine_Abzeichen_bestellen Then
                                ' Values above 1 print as "B" plus the value, in a second column 6
                                ' mm to the right. The "X" appears when any of the three adult
                                ' badges is ordered.
                                If abz > 1 Then
                                    e.Graphics.DrawString("B" & abz.ToString, Start.pr.Font8, Start.pr.FColor, PosSchwimm + 29, intTeilerHC + Z)
                                End If

                                If .AbzBronzeErw Or .AbzSilberErw Or .AbzGoldErw Then
                                    e.Graphics.DrawString("X", Start.pr.Font8, Start.pr.FColor, PosSchwimm + 23, intTeilerHC + Z)
                                End If
                            End If
                        End If
                    End With

                    ' Prints the last two digits of the year of the last certificate. For example,
                    ' 2015 prints "15". A year of 0 prints nothing.
                    If Start.Erwerber(Start.DS).intLetzteUrkundeJahr > 0 Then
                        e.Graphics.DrawString(Start.Erwerber(Start.DS).intLetzteUrkundeJahr.ToString.Substring(2, 2), Start.pr.Font9, Start.pr.FColor, PosSchwimm + 36.5, intTeilerHC + Z)
                    End If

                    ' The row pitch is 5.7 mm. The running row number grows only for printed rows,
                    ' so it continues across pages.
                    Z += 5.7
                    intZeilen_gesamt += 1
                End If

            Next
        End With

        ' Reached only when a page filled up before the closing pass. The framework then calls
        ' this handler again, and it continues from the stored intZähler.
        e.HasMorePages = True

    End Sub

End Class
