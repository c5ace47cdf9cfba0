' Computes points for single competition results and maintains the BJS results grid, where
' disciplines are ranked, the best three scores are totalled and the certificate level is set.
' Func_Punkte_prüfen_International takes factor, target value and exponent for the discipline and
' the gender index GS, can scale the result by an age-class factor from sngMK_AKFaktoren, and
' returns floored points. GridBJS_füllen builds DaGr_BJS from the per-record arrays indexed by
' discipline slot and DS, sorts and places the rows, then writes them back, so after each call the
' arrays follow the grid's sorted order. Clearing BJS values resets only active slots and then
' rebuilds the grid. Both print buttons call DruckHandler_löschen, attach one PrintPage handler to
' the shared PD document, and then print directly or through a fresh preview dialog.
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the points for one result, never below 0. Any parse or math error inside the Try
    ''' leaves 0. GS selects index 0 (Weiblich) or 1 (Männlich) of the coefficient arrays, so only 0 and 1
    ''' are valid. Age and mode come from Erwerber(DS), not from the parameters.
    ''' </summary>
    Public Shared Function Func_Punkte_prüfen_International(ByVal Wettbewerb As String, ByVal Ergebnis As String, ByVal GS As Byte) As Integer

        ' prüft das Ergebnis der Disziplin bei der Eingabe der Sportwerte

        Dim dZiel As Double
        ' dWert holds a running time in seconds and stays 0 for every non-running discipline; that
        ' 0 later sends the calculation to the distance formula.
        Dim dWert As Double
        Dim dMeter As Double
        Dim dWeite As Double
        Dim dPunkte As Double = 0.0
        Dim intPunkte As Integer = 0

        Const Weiblich = 0
        Const Männlich = 1

        ' Exit Function returns the function's own return value, which was never assigned and so
        ' is 0. This path also skips the Minuspunkte label update further down.
        If Wettbewerb = "" Then
            intPunkte = intPunkte
            Exit Function
        End If

        Try
            ' Each array has one slot per gender. A Select case that sets only one gender, such as
            ' "100m Lauf Hürden", leaves factor, target and exponent at 0 for the other gender.
            Dim Faktor(1) As Double
            Dim Zielwert(1) As Double
            Dim Exponent(1) As Double
            ' y is the third index into sngMK_AKFaktoren and picks the age-factor column for the
            ' discipline. It stays 0 when no branch below sets it.
            Dim y As Integer = 0

            ' Gewichtsklasse falsch
            ' werfen und 3-Kampf Disziplin
            ' Speerwurf und Steinstoss starten dann mit anderen Indexnummern

            ' nur bei 3-Kampf , durch Str K1/K2/k3... und Alter unter 15 darf K genutzt werden, da K kleiner
            Dim flag_K_andere_Gewichtsklassen As Boolean = Einstellungen.flag_DK_mit_AK_Faktoren
            Dim AK As Byte = Erwerber(DS).byAK

            ' Dieser Code sollte nur aktiv sein, wenn "flag_DD_mit_AK_Faktoren" in den Setupeinstellungen nicht aktiv ist

            If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") = False Then   ' Nicht 3-Kampf nehmen mit AK Faktoren
                flag_K_andere_Gewichtsklassen = True    ' Ausnahme
                If AK < 15 Then
                    flag_K_andere_Gewichtsklassen = False
                End If
            End If

            'Kugelstoß
            If Wettbewerb.Contains("Kugelsto") Then
                Faktor(Weiblich) = 56.0211
                Zielwert(Weiblich) = 1.5
                Exponent(Weiblich) = 1.05
                Faktor(Männlich) = 51.39
                Zielwert(Männlich) = 1.5
                Exponent(Männlich) = 1.05

                ' The shot weight is read from the discipline name and checked in this order, e.g.
                ' "Kugelstoß 4kg" gives y = 16. The last test only looks for a "7", so any
                ' remaining name containing 7 lands on column 13.
                If flag_K_andere_Gewichtsklassen = True Then
                    ' K... Messungen kleiner
                    If Wettbewerb.Contains("2kg") Then
                        y = 18
                    ElseIf Wettbewerb.Contains("3kg") Then
                        y = 17
                    ElseIf Wettbewerb.Contains("4kg") Then
                        y = 16
                    ElseIf Wettbewerb.Contains("5kg") Then
                        y = 15
                    ElseIf Wettbewerb.Contains("6kg") Then
                        y = 14
                    ElseIf Wettbewerb.Contains("7") Then
                        y = 13
                    End If
                End If
            End If

            'Speerwurf (AK14u-15+16u-17) (AK18-19) / (AK20+21) / (AK22-23) (AK24+)
            If Wettbewerb.Contains("Speer") Then
                Faktor(Weiblich) = 15.9803
                Zielwert(Weiblich) = 3.8
                Exponent(Weiblich) = 1.04
                Faktor(Männlich) = 10.14
                Zielwert(Männlich) = 7
                Exponent(Männlich) = 1.08

                Select Case AK
                    Case 15, 16, 17
                        y = 22
                    Case 18, 19
                        y = 23
                    Case 20, 21
                        y = 24
                    Case 22, 23
                        y = 25
                    Case Else
                        y = 26
                End Select

            End If

            ' Diskus
            If Wettbewerb.Contains("Diskus") Then
                Faktor(Weiblich) = 12.3311
                Zielwert(Weiblich) = 3.0
                Exponent(Weiblich) = 1.1
                Faktor(Männlich) = 12.91
                Zielwert(Männlich) = 4
                Exponent(Männlich) = 1.1

                ' An AK below 15 matches no case here, so y keeps whatever an earlier branch left,
                ' normally 0.
                Select Case AK
                    Case 15, 16, 17
                        y = 19
                    Case 18, 19
                        y = 20
                    Case Is > 19
                        y = 21
                End Select
            End If

            ' Steinstoß
            If Wettbewerb.Contains("Stein") Then
                Faktor(Weiblich) = 52.1403
                Zielwert(Weiblich) = 1.5
                Exponent(Weiblich) = 1.05
                Faktor(Männlich) = 47.8338
                Zielwert(Männlich) = 1.5
                Exponent(Männlich) = 1.05

                Select Case AK
                    Case 15, 16, 17, 18, 19
                        y = 27
                    Case Is > 19
                        y = 28
                End Select

            End If

            ' Cases compare the whole name exactly. Running results lose "sec" and are converted
            ' to Double through an implicit conversion that uses the current culture, so a
            ' comma-decimal result such as "12,4sec" becomes 12.4.
            Select Case Wettbewerb  '  diese Werteabfrage wird für jeden Wettbewerb aufgerufen
                Case "60m Lauf Hürden"
                    dMeter = 60.0
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 20.0479
                    Zielwert(Weiblich) = 17
                    Exponent(Weiblich) = 1.835
                    Faktor(Männlich) = 20.5173
                    Zielwert(Männlich) = 15.5
                    Exponent(Männlich) = 1.92
                Case "100m Lauf Hürden"
                    dMeter = 100.0
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 9.23076
                    Zielwert(Weiblich) = 26.7
                    Exponent(Weiblich) = 1.835
                Case "110m Lauf Hürden"
                    dMeter = 110.0
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Männlich) = 5.74352
                    Zielwert(Männlich) = 28.5
                    Exponent(Männlich) = 1.92
                Case "Laufen 50m"
                    ' From age 35 the 50m run uses factor column 1 and a 60m distance. Both
                    ' distances are at most 300 m, so the hand-timing delay is the same either
                    ' way.
                    If Erwerber(DS).intAlter >= 35 Then
                        y = 1
                        dMeter = 60.0
                    Else
                        dMeter = 50.0
                    End If
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 66.6476
                    Zielwert(Weiblich) = 11.0
                    Exponent(Weiblich) = 1.81
                    Faktor(Männlich) = 72.7291
                    Zielwert(Männlich) = 10.0
                    Exponent(Männlich) = 1.81
                Case "Laufen 60m"
                    y = 1
                    dMeter = 60.0
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 46.0849
                    Zielwert(Weiblich) = 13
                    Exponent(Weiblich) = 1.81
                    Faktor(Männlich) = 58.015
                    Zielwert(Männlich) = 11.5
                    Exponent(Männlich) = 1.81
                Case "Laufen 75m"
                    ' From age 35 the 75m run uses column 2, the 100m column. Below 35, y stays 0.
                    If Erwerber(DS).intAlter >= 35 Then
                        y = 2
                        dMeter = 100.0
                    Else
                        dMeter = 75.0
                    End If

                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 33.4188
                    Zielwert(Weiblich) = 15.7
                    Exponent(Weiblich) = 1.81
                    Faktor(Männlich) = 42.71
                    Zielwert(Männlich) = 13.8
                    Exponent(Männlich) = 1.81
                Case "Laufen 100m"
                    y = 2
                    dMeter = 100.0
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 17.857
                    Zielwert(Weiblich) = 21
                    Exponent(Weiblich) = 1.81
                    Faktor(Männlich) = 25.4347
                    Zielwert(Männlich) = 18
                    Exponent(Männlich) = 1.81
                Case "Laufen 200m"
                    y = 3
                    dMeter = 200.0
                    dWert = Replace(Ergebnis, "sec", "", 1, -1, CompareMethod.Binary)
                    Faktor(Weiblich) = 4.99087
                    Zielwert(Weiblich) = 42.5
                    Exponent(Weiblich) = 1.81
                    Faktor(Männlich) = 5.8425
                    Zielwert(Männlich) = 38
                    Exponent(Männlich) = 1.81
                Case "400m Lauf"
                    y = 4
                    dMeter = 400.0
                    ' The minute is the first character and the seconds are the two characters at
                    ' positions 5 and 6. Example: a string starting with "3" that has "25" at
                    ' those positions gives 3 * 60 + 25 = 205 s. A shorter string throws, the
                    ' Catch takes over and the result is 0.
                    dWert = (CDbl(Ergebnis.Substring(0, 1)) * 60) + CDbl(Ergebnis.Substring(5, 2))
                    Faktor(Männlich) = 1.53775
                    Zielwert(Männlich) = 82
                    Exponent(Männlich) = 1.81
                Case "800m Lauf"
                    y = 5
                    dMeter = 800.0
                    dWert = (CDbl(Ergebnis.Substring(0, 1)) * 60) + CDbl(Ergebnis.Substring(5, 2))
                    Faktor(Weiblich) = 0.11193
                    Zielwert(Weiblich) = 254
                    Exponent(Weiblich) = 1.88
                Case "1000m Lauf"
                    dMeter = 1000.0
                    dWert = (CDbl(Ergebnis.Substring(0, 1)) * 60) + CDbl(Ergebnis.Substring(5, 2))
                    Faktor(Männlich) = 0.08713
                    Zielwert(Männlich) = 305.5
                    Exponent(Männlich) = 1.85
                Case "1500m Lauf"
                    y = 6
                    dMeter = 1500.0
                    dWert = (CDbl(Ergebnis.Substring(0, 1)) * 60) + CDbl(Ergebnis.Substring(5, 2))
                    Faktor(Männlich) = 0.03768
                    Zielwert(Männlich) = 480
                    Exponent(Männlich) = 1.85

                    ' Sprung

                Case "Weitsprung", "Standweitsprung"
                    ' Jumps set no dWert, so they always take the distance branch below.
                    ' Weitsprung and Standweitsprung share column 12 and the same coefficients.
                    y = 12
                    Faktor(Weiblich) = 0.188807
                    Zielwert(Weiblich) = 210.0
                    Exponent(Weiblich) = 1.41
                    Faktor(Männlich) = 0.14354
                    Zielwert(Männlich) = 220.0
                    Exponent(Männlich) = 1.4
                Case "Stabhochsprung"
                    y = 11
                    Faktor(Männlich) = 0.2797
                    Zielwert(Männlich) = 100
                    Exponent(Männlich) = 1.35
                Case "Hochsprung"
                    y = 10
                    Faktor(Weiblich) = 1.84523
                    Zielwert(Weiblich) = 75
                    Exponent(Weiblich) = 1.348
                    Faktor(Männlich) = 0.8465
                    Zielwert(Männlich) = 75
                    Exponent(Männlich) = 1.42

            End Select


            ' Handmessung bis 400m
            If dWert > 0 Then ' Lauf-Disziplin wurde gewertet
                Dim Verzögerung_Sekunden As Single = 0.0
                ' The second test overrides the first, so hand timing adds 0.24 s up to 300 m,
                ' 0.14 s from 301 to 400 m, and nothing beyond. Example: a hand-timed 12.0 s over
                ' 100 m is scored as 12.24 s.
                If DSA.flag_Handmessung_MK = True Then
                    If dMeter <= 400 Then
                        Verzögerung_Sekunden = 0.14
                    End If
                    If dMeter <= 300 Then
                        Verzögerung_Sekunden = 0.24
                    End If
                End If
                ' AK Faktoren einrechnen. Früher nur 3-Kampf
                If flag_K_andere_Gewichtsklassen = True And sngMK_AKFaktoren(GS, Erwerber(DS).byAK, y) > 0 Then
                    dWert = dWert * sngMK_AKFaktoren(GS, Erwerber(DS).byAK, y)
                End If
                dZiel = Zielwert(GS)

                ' Points = Faktor * (Zielwert - time) ^ Exponent. Example: Laufen 100m, male, 13.0
                ' s, no delay or age factor gives 25.4347 * 5 ^ 1.81 ≈ 468.3, floored to 468. A
                ' time above Zielwert gives a negative base with a fractional exponent; Math.Pow
                ' returns NaN, the CInt conversion fails inside the Try, and the result is 0.
                dPunkte = Faktor(GS) * ((dZiel - (dWert + Verzögerung_Sekunden)) ^ Exponent(GS))
            Else
                ' v3.01 Bug: Wurfweiten Ergebnis (Weitsprung) wird nicht erkannt, m hinter Zahl steht, z.B. 1,30m.
                Dim lngMtr_Position As Long = InStr(Ergebnis, "m")
                If lngMtr_Position Then
                    dWeite = Ergebnis.Substring(0, lngMtr_Position - 1)   ' neu 3.01
                End If

                ' The distance is doubled before the centimetre conversion, e.g. 1.50 becomes 3.00
                ' and then 300.
                If Wettbewerb = "Standweitsprung" Then
                    dWeite = dWeite * 2 'v3.02 Standweitsprung doppelte Breite
                End If

                ' "sprung" matches all four jump names, so only jumps are converted to
                ' centimetres, matching their targets such as 210 or 75. Throws stay in metres
                ' against targets like 1.5 or 4. Example: a female Weitsprung of 4.25 m gives
                ' 0.188807 * (425 - 210) ^ 1.41 ≈ 367.
                If Wettbewerb.Contains("sprung") Then
                    dWeite = dWeite * 100 'Umwandlung von m in cm v3.02
                End If

                ' AK Faktoren einrechnen. Früher nur 3-Kampf
                If flag_K_andere_Gewichtsklassen = True And sngMK_AKFaktoren(GS, Erwerber(DS).byAK, y) > 0 Then
                    dWeite = dWeite * sngMK_AKFaktoren(GS, Erwerber(DS).byAK, y)
                End If
                dPunkte = Faktor(GS) * ((dWeite - Zielwert(GS)) ^ Exponent(GS))  'Sprünge
            End If
            ' werte haben CDbl
            If DSA.flag_MK_Modus = True And Erwerber(DS).intAlter < 7 Then
                intPunkte = +CInt(Math.Floor(dPunkte)) + Einstellungen.intMK_PkteAddition   'World Run - Addition
            Else
                intPunkte = +CInt(Math.Floor(dPunkte))
            End If

        Catch ex As Exception

        End Try

        ' The label receives the value before clamping, so negative scores show there while the
        ' return value is never below 0.
        If frm_Einstellungen.chk_Minuspunkte_anzeigen.Checked Then
            frm_Dateneingabe.lbl_Minuspunkte_neu.Text = intPunkte.ToString
        End If

        If intPunkte < 0 Then
            intPunkte = 0
        End If
        Return intPunkte

    End Function


    '   v3.50
    Private Sub btn_MK_Prüfer_wählen_Click(sender As Object, e As EventArgs) Handles btn_MK_Prüfer_wählen.Click


        ' Setting flag_Prüfer_MK_wählen before Show means it is already True when frm_Prüfer is
        ' displayed. The editing and print buttons are hidden so the form only offers selection.
        ' Show is modeless, so this handler returns before any choice is made.
        MsgBox("Wählen Sie im nächsten Bild einen Prüfer direkt aus der Tabelle," & vbLf & "der die Mehrkampfkarte unterschreibt.", MsgBoxStyle.Information, strPI)
        flag_Prüfer_MK_wählen = True
        With frm_Prüfer
            .btn_zurück.Visible = False
            .btn_Drucke.Visible = False
            .btn_NeuerPrüfer.Visible = False
            .btn_Speichern.Visible = False
            .btn_DatensatzLöschen.Visible = False

            .BringToFront()
            .Show()
        End With
        ' Marks the sports values as changed right away, whether or not an examiner is finally
        ' chosen.
        flag_Sportwerte_Change = True

    End Sub

    ' Sortieren für den Druck, Auswertung der 5 besten Ergebnisse. Punktesortieren
    ' v3.00 Selfpoint ergänzt
    Private Sub btn_MK_Prüfkarte_drucken_Click(sender As Object, e As EventArgs) Handles btn_MK_Prüfkarte_drucken.Click


        ' Called before the AddHandler below, which then attaches exactly one PrintPage handler,
        ' chosen in priority order: external thrower run sheet, then the Sportivationstag score
        ' card, otherwise the MK test card.
        DruckHandler_löschen()
        flag_PK_auf_Original = False          ' das Dokument erhält die MK- Vorgabe

        byDruckdokument = 2     ' 1= Bestätigung, 2=MKP, 3=Leistungsnachweis, 
        ' 4 = Urkunde, 5= Ehrenurkunde, 6= Abzeichenschein
        flag_Dokumentname_mit_Name = True

        ' Checks the MK test card image in the forms folder before any page is drawn.
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "PK_MK_2015.jpg")  ' hier entsteht die Prüfkarte - MK

        If flag_externer_MK_Werfer = True Then
            AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
        Else
            If flag_Sportivationstag Then
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Wertungskarte_Sporti
            Else
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_PK_MK_2015
            End If

        End If

        ' The dialog is disposed and recreated on every click, so no preview settings carry over
        ' from an earlier print.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1

            With PD
                ' flag_Dokumentname_mit_Name was set True above, so here the document name always
                ' includes the participant's surname and first name.
                If Not flag_Dokumentname_mit_Name Then
                    .DocumentName = strDruckart
                Else
                    .DocumentName = strDruckart & " MK " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
                End If
                .DefaultPageSettings.Landscape = False

            End With

            .Text = PD.DocumentName
            .WindowState = FormWindowState.Maximized
            .Size = New Size(PrintviewWidth, printviewHeight)
            .MinimumSize = New Size(375, 250)
            .Document = PD

            ' The direct-print checkbox skips the preview. Otherwise printing happens only when
            ' the preview dialog returns OK.
            If chk_MK_direkt_drucken.Checked = True Then
                PD.Print()
            Else
                If .ShowDialog() = DialogResult.OK Then
                    PD.Print()
                End If

            End If

        End With

    End Sub

    Private Sub btn_BJS_Werte_löschen_Click(sender As Object, e As EventArgs) Handles btn_BJS_Werte_löschen.Click

        ' DefaultButton2 makes Cancel the default, so pressing Enter does not delete anything.
        If MsgBox("Die BJS-Werte komplett löschen?", MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.Critical, strPA) = MsgBoxResult.Ok Then
            BJS_Werte_löschen()
        End If

    End Sub

    ''' <summary>
    ''' Only slots marked active are cleared; inactive entries keep their values. Each cleared slot
    ''' is given BJS_Gruppe as its group after Daten_Disziplin_setzen runs for its discipline.
    ''' </summary>
    Private Sub BJS_Werte_löschen()

        For i As Integer = 1 To byAnzahl_MK
            If byDisziplinAktivMK(i, DS) = 1 Then
                strWerteMK(i, DS) = ""
                intPunkteMK(i, DS) = 0
                byGewertet(i, DS) = 0

                ClassDSA.Daten_Disziplin_setzen(strDisziplinMK(i, DS))
                byGruppeMK(i, DS) = BJS_Gruppe
            End If
        Next

        ' flag_Intialisierung is True only while BJS_Disziplinen_setzen runs and is reset right
        ' after it. The grid is then rebuilt from the updated arrays.
        flag_Intialisierung = True
        ClassDSA.BJS_Disziplinen_setzen(DS)
        flag_Intialisierung = False
        GridBJS_füllen()


    End Sub
    ''' <summary>
    ''' Turns the per-record arrays for DS into a ranked grid, writes the ranked order back into the
    ''' arrays, sums the top three places and sets Erwerber(DS).byBJS_Urkunde. It exits early on new
    ''' input, on too few rows, or when called from the start list, in which case the labels are
    ''' left untouched.
    ''' </summary>
    Public Sub GridBJS_füllen()

        Dim y As Integer
        Dim zeile As Integer
        Dim intAnzahl As Integer
        Dim arrGruppe(10) As Boolean
        Dim i As Integer


        ' Eingabe der Daten, Listfelder ist leer
        If flag_Neueingabe = True Then
            Exit Sub
        End If

        ' Die Disziplinliste wird neu gefüllt, zuerst löschen
        With DaGr_BJS.Rows

            .Clear()        ' löscht nur alle DatagridView Zeilen
            For i = 1 To byAnzahl_MK
                ' Empty slots are skipped, so grid rows are dense even when array slots have gaps.
                If strDisziplinMK(i, DS) = "" Then                 ' ein Leereintrag wird nicht aufgeführt  v3.50
                    Continue For
                End If
                ' The first column starts with the original slot number and is later overwritten
                ' with the place.
                .Add(i, strDisziplinMK(i, DS), strWerteMK(i, DS), intPunkteMK(i, DS),
                    byDisziplinAktivMK(i, DS), byGruppeMK(i, DS))           '   v3.50 Gruppennummer eingeben
                intAnzahl += 1
            Next

            ' 1.26
            If intAnzahl = 0 Then
                ClassDSA.BJS_Disziplinen_setzen(DS)
                GridBJS_füllen()
            End If

            ' Sorting by points descending means the first row of each group reached in the loop
            ' below is that group's best score.
            DaGr_BJS.Sort(DaGr_BJS.Columns.Item("xPunkte"), System.ComponentModel.ListSortDirection.Descending)
            ' alle intern löschen und danach füllen in der Sortierung
            ' zuerst MK_Array löschen (wichtig)
            For i = 1 To byAnzahl_MK
                strDisziplinMK(i, DS) = ""
                strWerteMK(i, DS) = ""
                intPunkteMK(i, DS) = 0
                byDisziplinAktivMK(i, DS) = 0
                byGewertet(i, DS) = 0
                byGruppeMK(i, DS) = 0
            Next

            ' Every row starts at 99. A row gets the next place only when it has more than 0
            ' points, is active, and its group has no place yet, so each group gets at most one
            ' place. Example: 500 points (group 1), 450 (group 1), 400 (group 2) gives places 1,
            ' 99, 2. arrGruppe covers group numbers 0 to 10.
            For zeile = 0 To .Count - 1
                DaGr_BJS.Item(0, zeile).Value = 99

                If CInt(DaGr_BJS.Item("xPunkte", zeile).Value) > 0 And       ' es müssen mind. 1 Punkt erzielt worden sein
                    CInt(DaGr_BJS.Item("xaktiv", zeile).Value) = 1 Then
                    If arrGruppe(CByte(DaGr_BJS.Item("xGrp", zeile).Value)) = False Then   ' * 3.50
                        y += 1
                        DaGr_BJS.Item(0, zeile).Value = y  ' Platz
                        arrGruppe(CByte(DaGr_BJS.Item("xGrp", zeile).Value)) = True
                    End If
                End If

            Next
            ' nach Platzierung sortieren Bug 1.26
            DaGr_BJS.Sort(DaGr_BJS.Columns.Item("xPlatz"), System.ComponentModel.ListSortDirection.Ascending)


            For zeile = 0 To .Count - 1  '  dieser Code nach Sort laufen 
                If CStr(DaGr_BJS.Item("xPlatz", zeile).Value) = "99" Then   '  Sortierung setzen
                    DaGr_BJS.Item("xPlatz", zeile).Value = ""
                End If
            Next

            Erwerber(DS).byBJS_Urkunde = 0

            byAnzahl_Disziplinen_inderGruppe = 0

            ' Datensatz sieht nun sortiert und unterschiedlich aus.

            For zeile = 0 To .Count - 1  '  dieser Code nach Sort laufen 

                ' Grid row zeile is written back to array slot zeile + 1, so the slots now follow
                ' the place order.
                byGewertet(zeile + 1, DS) = 0

                ' Rows are hidden first and shown again only when active. The count of active rows
                ' therefore ends up in byAnzahl_Disziplinen_inderGruppe.
                DaGr_BJS.Rows(zeile).Visible = False

                ' Aufgrund der Sortierung müssen die MK Parameter hier setzen und nicht mehr über mk_setzen() !!

                strDisziplinMK(zeile + 1, DS) = DaGr_BJS.Item("xDisziplin", zeile).Value.ToString
                strWerteMK(zeile + 1, DS) = DaGr_BJS.Item("xLeistung", zeile).Value.ToString
                byDisziplinAktivMK(zeile + 1, DS) = CByte(DaGr_BJS.Item("xaktiv", zeile).Value)
                intPunkteMK(zeile + 1, DS) = CInt(DaGr_BJS.Item("xPunkte", zeile).Value)
                byGruppeMK(zeile + 1, DS) = CByte(DaGr_BJS.Item("xGrp", zeile).Value)

                ' Any row with an entered result lifts the certificate level from 0 to 1 before
                ' the totals are checked.
                If DaGr_BJS.Item("xLeistung", zeile).Value.ToString <> "" Then
                    Erwerber(DS).byBJS_Urkunde = 1   ' kein Urkundenanspruch
                End If

                ' Val of a blank place gives 0, so only places 1 to 3 with positive points are
                ' marked as scored.
                Dim dPlatz As Double = Val(DaGr_BJS.Item("xPlatz", zeile).Value)
                If dPlatz = 1 Or dPlatz = 2 Or dPlatz = 3 Then
                    If intPunkteMK(zeile + 1, DS) > 0 Then
                        byGewertet(zeile + 1, DS) = 1
                    End If
                End If

                ' wenn die Disziplin aktiv ist, dann anzeigend zählen
                If CByte(DaGr_BJS.Item("xaktiv", zeile).Value) = 1 Then
                    DaGr_BJS.Rows(zeile).Visible = True
                    byAnzahl_Disziplinen_inderGruppe += 1
                End If

            Next

        End With

        ' The total starts at 0 and adds rows 0 to 2. Because the grid is sorted by place, these
        ' are the three best placed groups, and rows without a place add nothing.
        int_BJS_GesamtPunkte(DS) = 0


        ' hier steht nun in der korrekten Platzierung alle BJS Disziplinen.
        ' Es sollten noch min. 3 Disziplinen verzeichnet sein, sonst Fehlermeldung anzeigen.

        For zahl As Integer = 0 To 2        ' anhand der Platzierung
            Try
                ' With fewer than three rows, Item throws for the missing row. The message appears
                ' and the method exits, leaving a partial total, the certificate level unchanged
                ' and the labels not updated.
                If Val(DaGr_BJS.Item("xPlatz", zahl).Value) > 0 Then
                    int_BJS_GesamtPunkte(DS) += CInt(DaGr_BJS.Item("xPunkte", zahl).Value)

                End If
            Catch ex As Exception
                ' multi löschen mit falschen Datensätzen, gelöst
                Beep()
                MsgBox("DS: " & DS & " nicht genug Disziplinen zur Verfügung", MsgBoxStyle.Information, strPI)
                Exit Sub

            End Try

        Next

        ' set Urkunde   0- keine Urkunde   1= Prüferkarte    2- Urkunde     3- Ehrenurkunde
        If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteGold(DS) Then
            Erwerber(DS).byBJS_Urkunde = 3
        Else
            If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteSilber(DS) Then
                Erwerber(DS).byBJS_Urkunde = 2
            End If
        End If

        ' Start-list processing needs only the arrays and totals, so the form labels and grid
        ' selection are not updated.
        If flag_von_Startlisteneingabe = True Then  '   gehe durch für die Gruppen v3.50
            Exit Sub
        End If

        '  optionalen Disziplinnamen anzeigen, da BJS und MK !
        If Erwerber(DS).byBJS_Urkunde = 0 Then
            lbl_BJS_erzielte_Urkunde.Text = ""
        Else
            ' The label text comes from strBJS_Bez_Urkunde, indexed by the certificate level.
            lbl_BJS_erzielte_Urkunde.Text = strBJS_Bez_Urkunde(Erwerber(DS).byBJS_Urkunde) & "-Urkunde"
        End If

        lbl_BJS_Gesamtpunkte.Text = "" & int_BJS_GesamtPunkte(DS)
        lbl_BJS_PKTE_Urkunde.Text = int_BJS_PkteSilber(DS).ToString
        lbl_BJS_PKTE_Ehrenurkunde.Text = int_BJS_PkteGold(DS).ToString

        DaGr_BJS.ClearSelection()

        ' After the grid row is set, DoEvents lets the form repaint before control returns.
        GridErwerberZeilesetzen()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The printer is taken from the main menu's printer combo box, and the document name is fixed.
    ''' Here a checked box means show the preview, while unchecked prints directly, which is the
    ''' reverse of the MK direct-print checkbox.
    ''' </summary>
    Private Sub btn_BJS_Datensatz_Click(sender As Object, e As EventArgs) Handles btn_BJS_Datensatz.Click

        DruckHandler_löschen()
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf Datensatz_BJS_drucken

        With PD
            .DocumentName = "Datensatz BJS"     '   Datensatz BJS
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = PD
            If chk_BJS_Druckvorschau.Checked Then
                If .ShowDialog() = DialogResult.OK Then
                    PD.Print()
                End If
            Else
                PD.Print()
            End If
        End With


    End Sub

End Class
