' Handlers for the PrintDocument PrintPage event that each draw one certificate onto a page
' measured in millimetres, taking person data from Erwerber(DS) and performance data from
' Sportwerte(DS) or the MK arrays. Both filled handlers set the vertical start PY (and, in the
' second, PX) from shared correction offsets before drawing, so later positions are relative to
' those shared fields. Both filled handlers end the job after one page by setting HasMorePages to
' False. Fonts are created per page and disposed at the end of each call.
Imports System.Drawing.Printing

Partial Public Class ClsDSA

#Region "Urkunde Sportitag"


    Public Sub Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        '******************************************************
        'Variablen initialisieren
        '******************************************************

        Const X0 As Single = 101
        Const Y0 As Single = 56
        ' Nothing assigns this, so it stays at the Single default of 0 and the performance column
        ' sits at x = PX.
        Dim X_Verschiebung_Gruppe_In As Single

        ' Horizontal centre for centred lines: 101 mm shifted by the shared horizontal correction.
        Dim X_Mitte As Single = X0 + PX_Korrektur
        Dim Graf As System.Drawing.Graphics

        Graf = e.Graphics

        Graf.PageUnit = GraphicsUnit.Millimeter
        ' Writes to debug listeners only and does not change the page.
        Debug.WriteLine(e.PageSettings.PaperSize)

        Dim font_sehr_klein As New Font("Comic Sans MS", 8, FontStyle.Bold)
        Dim font_klein As New Font("Comic Sans MS", 10, FontStyle.Bold)
        Dim font_normal As New Font("Comic Sans MS", 12, FontStyle.Bold)
        Dim font_gross As New Font("Comic Sans MS", 14, FontStyle.Bold)
        Dim font_sehr_gross As New Font("Comic Sans MS", 22, FontStyle.Bold)

        ' With PY_Korrektur = 0 this gives PY = 56, so the award line lands at 56 + 110 = 166 mm;
        ' a positive correction moves everything up.
        PY = Y0 + PY_Korrektur * -1

        PX = 25


        DemoDruck(e, False, False)

        '**************************************************
        'Urkunde drucken
        '**************************************************

        If Einstellungen.flag_Teilnehmer_Urkunde_Sporti_A4_ohne_Werte = False Then
            ' The whole performance block only appears for the DSA group and only when the
            ' "without values" setting is off.
            If (Erwerber(DS).Gruppe1 = "DSA") Then
                ' Only award levels strictly between 1 and 4 print the award heading.
                If ((Erwerber(DS).byUrkunde > 1) And (Erwerber(DS).byUrkunde < 4)) Then
                    'Urkunde-in Bronze/ Silber/ Gold
                    Graf.DrawString("DSA Urkunde in", font_klein, pr.FColor, PX + 133, PY + 110)
                    pr.Center(strUrkunde(Erwerber(DS).byUrkunde), X_Mitte + 73, PY + 114, font_gross, e)
                End If
                ' Row labels are printed once any of the four disciplines is filled. They are
                ' right-aligned at the column x while values start there, so labels sit left of
                ' the values. Rows 2 to 4 are shifted a further 2 mm left.
                If Not (Sportwerte(DS).Disziplin1 = "" And Sportwerte(DS).Disziplin2 = "" And Sportwerte(DS).Disziplin3 = "" And Sportwerte(DS).Disziplin4 = "") Then

                    pr.Right("Ausdauer", PX + X_Verschiebung_Gruppe_In, PY + 110, font_sehr_klein, e)
                    pr.Right("Kraft", CSng(PX + X_Verschiebung_Gruppe_In - 2.0), PY + 122, font_sehr_klein, e)
                    pr.Right("Schnelligkeit", CSng(PX + X_Verschiebung_Gruppe_In - 2.0), PY + 133, font_sehr_klein, e)
                    pr.Right("Koordination", CSng(PX + X_Verschiebung_Gruppe_In - 2.0), PY + 144, font_sehr_klein, e)

                End If
                ' Each row starts at its label's height (110, 122, 133, 144) and stacks level,
                ' value and discipline in 3 mm steps.
                If Sportwerte(DS).Disziplin1 <> "" Then

                    Graf.DrawString(strUrkunde(Sportwerte(DS).byStufe1), font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 110)
                    Graf.DrawString(Sportwerte(DS).Wert1, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 113)
                    Graf.DrawString(Sportwerte(DS).Disziplin1, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 116)
                End If
                If Sportwerte(DS).Disziplin2 <> "" Then

                    Graf.DrawString(strUrkunde(Sportwerte(DS).byStufe2), font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 122)
                    ' For gymnastics disciplines the value is left out and the discipline name
                    ' moves up into the value's line. Row 1 has no such check.
                    If Sportwerte(DS).Disziplin2.Contains("Turnen") Then

                        Graf.DrawString(Sportwerte(DS).Disziplin2, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 125)
                    Else

                        Graf.DrawString(Sportwerte(DS).Wert2, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 125)
                        Graf.DrawString(Sportwerte(DS).Disziplin2, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 128)
                    End If
                End If
                If Sportwerte(DS).Disziplin3 <> "" Then

                    Graf.DrawString(strUrkunde(Sportwerte(DS).byStufe3), font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 133)

                    If Sportwerte(DS).Disziplin3.Contains("Turnen") Then

                        Graf.DrawString(Sportwerte(DS).Disziplin3, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 136)
                    Else

                        Graf.DrawString(Sportwerte(DS).Wert3, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 136)
                        Graf.DrawString(Sportwerte(DS).Disziplin3, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 139)
                    End If
                End If
                If Sportwerte(DS).Disziplin4 <> "" Then

                    Graf.DrawString(strUrkunde(Sportwerte(DS).byStufe4), font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 144)
                    If Sportwerte(DS).Disziplin4.Contains("Turnen") Then

                        Graf.DrawString(Sportwerte(DS).Disziplin4, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 147)
                    Else

                        Graf.DrawString(Sportwerte(DS).Wert4, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 147)
                        Graf.DrawString(Sportwerte(DS).Disziplin4, font_sehr_klein, pr.FColor, PX + X_Verschiebung_Gruppe_In, PY + 150)
                    End If
                End If
            End If


        End If

        ' Outside the settings check, so this line prints whatever that flag says.
        If Erwerber(DS).Gruppe1 = "KiLa" Then
            pr.Center("- Kinder-Leichtathletik -", X_Mitte, PY + 125, font_gross, e)
        End If

        ' Resets the vertical base to 115 mm minus the correction. With no correction the name
        ' lands at 134 mm and the place line at 192 mm.
        PY = 5 + 110 + PY_Korrektur * -1

        pr.Center(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, X_Mitte, PY + 19, font_sehr_gross, e)
        pr.Center(Erwerber(DS).Sparte, X_Mitte, PY + 30, font_gross, e)
        pr.Center(Erwerber(DS).Klasse, X_Mitte, PY + 37, font_klein, e)

        ' The place is the third space-separated word of KSB. A KSB with fewer than three words
        ' (for example none chosen) gives the club's own place instead.
        Dim strAuslegung As String() = Split(Kundendaten.KSB, " ")
        If strAuslegung.Length < 3 Then strAuslegung = {"", "", Kundendaten.Ort}

        ' Uses the shared print date text, not today's date.
        pr.Center(strAuslegung(2) & ", den " & strDatum_für_Ausdrucke, X_Mitte, PY + 77, font_normal, e)
        '****************************************

        font_sehr_klein.Dispose()
        font_klein.Dispose()
        font_normal.Dispose()
        font_gross.Dispose()
        font_sehr_gross.Dispose()

        ' Ends the job after this single page.
        e.HasMorePages = False
        Graf = Nothing

    End Sub
#End Region


    Public Sub Drucken_Urkunde_MK_Dradavik(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        '**************************************************************************************
        'Dradavik
        '**************************************************************************************

        Const X0 As Single = 103
        Dim YR As Single

        Dim Graf As System.Drawing.Graphics

        Graf = e.Graphics

        Graf.PageUnit = GraphicsUnit.Millimeter

        Dim font As New Font("Comic Sans MS", 7, FontStyle.Bold)
        Dim font_sehr_klein As New Font("Comic Sans MS", 8, FontStyle.Bold)
        Dim font_klein As New Font("Comic Sans MS", 10, FontStyle.Bold)
        Dim font_normal As New Font("Comic Sans MS", 12, FontStyle.Bold)
        Dim font_gross As New Font("Comic Sans MS", 14, FontStyle.Bold)
        Dim font_sehr_gross As New Font("Comic Sans MS", 16, FontStyle.Bold)
        Dim font_groesser As New Font("Comic Sans MS", 24, FontStyle.Bold)

        ' Vertical base is 165 mm minus the correction. PX also takes the horizontal correction,
        ' but X0 does not, so centred lines ignore PX_Korrektur.
        PY = 165 + PY_Korrektur * -1
        PX = 3 + PX_Korrektur

        DemoDruck(e, False, False)

        '****************************************************************
        'Die Urkunde wird gedruckt
        '****************************************************************

        pr.Center(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, X0, PY, font_groesser, e)
        pr.Center(Erwerber(DS).Sparte, X0, PY + 22, font_sehr_gross, e)

        'Platz
        If flag_ohne_platz_drucken = False Then

            ' The place number is printed with a trailing dot, e.g. 3 becomes "3.", unless the
            ' no-place flag is set.
            pr.Right(Platz & ".", PX + 93, PY + 49, font_sehr_gross, e)
        End If

        Graf.DrawString(Erwerber(DS).AK, pr.Font16, pr.FColor, PX + 65, PY + 73)

        ' "#,###" inserts the culture's group separator (1234 gives "1,234" in an English culture)
        ' and turns a total of 0 into an empty string.
        pr.Center(Format(int_BJS_GesamtPunkte(DS), "#,###"), X0 + 52, PY + 65, font_sehr_gross, e)

        ' First discipline row starts 35 mm below PY.
        YR = 35

        ' Slots 1 to byAnzahl_MK are scanned. Empty values are skipped without using space, so
        ' printed rows close up. The third printed row lands at PY + 51 whatever slots it came
        ' from. With a count of 0 the loop does not run.
        For I As Integer = 1 To byAnzahl_MK
            If Not strWerteMK(I, DS) = "" Then

                ' Discipline name on the row line, value 4 mm below it, and points right-aligned
                ' 20 mm further right on the value's line.
                pr.Right(strDisziplinMK(I, DS), X0 + 60, PY + YR, font_klein, e)
                pr.Right(strWerteMK(I, DS), X0 + 60, PY + YR + 4, font_klein, e)
                pr.Right(intPunkteMK(I, DS) & " Pkte.", X0 + 80, PY + YR + 4, font_klein, e)
                YR = YR + 8
            End If
        Next
        ' Prints today's date in the current culture's short date format, not the shared print
        ' date text.
        pr.Center(DateTime.Today.ToString("d"), X0 - 3, PY + 92, font_sehr_gross, e)

        font.Dispose()
        font_sehr_klein.Dispose()
        font_klein.Dispose()
        font_normal.Dispose()
        font_gross.Dispose()
        font_sehr_gross.Dispose()
        font_groesser.Dispose()

        e.HasMorePages = False
    End Sub

    Public Sub Prüfkarte_2014_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

    End Sub

    Public Sub Prüfkarte_2015_drucken(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

    End Sub

End Class
