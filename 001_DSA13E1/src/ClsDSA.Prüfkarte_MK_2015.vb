' Prints one pre-printed scorecard page for the participant at index DS, as a PrintPage handler
' that draws text, crosses and images over a scanned form. It reads the participant record, the
' chosen event type, the discipline, result and points arrays, the examiner list, and check boxes
' on the data entry form, all shared state that must be filled before printing starts. One check
' box picks between two layouts: a results card with values, points, signature and medal marks, or
' a run sheet that only marks which discipline rows apply. The page count is always one.
Option Explicit On
Imports DSA13_E1.clsProgVariablen
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Permissions
Imports System.Management
Imports Ionic.Zip
Imports System.Drawing.Printing
Partial Public Class ClsDSA

#Region "Drucken"
#Region "Drucken_PK_MK_2015"
    ''' <summary>
    ''' All positions below are millimetres from the page's top-left corner, because PageUnit is
    ''' switched to Millimeter first. posX1 and posY1 are moved block by block, so each block's
    ''' coordinates depend on the values left by the one before.
    ''' </summary>
    Public Sub Drucken_PK_MK_2015(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim penLinie As New Pen(Color.Black, 0.5F)
        Dim strBez As String
        Dim strName As String
        ' posY_db is reused throughout as a vertical row offset, first for the age row and then
        ' for the discipline rows.
        Dim intDiff, posY1, posX1, posY_db As Single
        Dim bild As Image = Nothing
        Dim fontSchulName As Font

        fontSchulName = New Font("Comic Sans MS", 18, FontStyle.Bold)


        posX1 = 47
        posY1 = 37

        With e.Graphics

            .PageUnit = GraphicsUnit.Millimeter

            ' The form background fills a 196 x 287 mm area starting 4 mm in. It is drawn first so
            ' that every later string and white patch lands on top of it.
            Dim zr As New Rectangle(4, 4, 196, 287)
            Dim ImageVorderseite As Image = Image.FromFile(ProgVariablen.PfadFormulare & "PK_MK_2015.jpg")
            .DrawImage(ImageVorderseite, zr)
            ImageVorderseite.Dispose()

            If Erwerber(DS).flag_Fotosperre Then
                Dim ImageFotosperre As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                ' With posX1 = 47 and posY1 = 37 this puts a 12 mm square icon at (9, 28).
                Dim zr10 As New Rectangle(posX1 - 38, posY1 - 9, 12, 12)
                e.Graphics.DrawImage(ImageFotosperre, zr10)
                ImageFotosperre.Dispose()
            End If


            'Hier habe ich die MK-Überschrift eingebaut
            If Kundendaten.Organisation = "BSN Niedersachsen" Then
                ' These white patches blank parts of the printed form so the customer logo and
                ' heading can sit on a clean area.
                .FillRectangle(Brushes.White, 160, 1, 35, 19)
                .FillRectangle(Brushes.White, 110, 20, 90, 15.5F)

                'Kundenlogo
                If flag_Logo_Kunde Then .DrawImage(frm_Hauptmenü.picBox_Logo_Kunde.Image, 155, 1, 30, 30)
                ' The heading is drawn only when its flag is set and its text is non-empty.
                If DSA.flag_MK_Überschrift_nutzen And Not DSA.MK_Überschrift_Ausdrucke = "" Then
                    .DrawString(DSA.MK_Überschrift_Ausdrucke, fontSchulName, pr.FColor, 20, 5)
                End If
            End If

            DemoDruck(e, False, False)


            If flag_Sportfestmodus_Riegen Then pr.Right("Riege: " & Erwerber(DS).intRiege, 195, 35, pr.Font10B, e)
            If flag_Sportfestmodus_Startnummern Then pr.Right("Start Nr.: " & Erwerber(DS).intStNr, 195, 39, pr.Font10B, e)


            If Not Erwerber(DS).Titel = "" Then
                ' A non-empty title is put in front, e.g. "Dr. Muster, Anna"; otherwise only
                ' "Nachname, Vorname" is printed.
                strName = Erwerber(DS).Titel & " " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            Else : strName = Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            End If
            .DrawString(strName, pr.Font12B, pr.FColor, posX1, posY1)
            ' Geburtsjahr vierstellig, unabhängig vom Datumsformat der Kultur
            .DrawString(Erwerber(DS).dtGeburt.Year.ToString("0000"), pr.Font14B, pr.FColor, posX1 - 5, posY1 + 8)

            If Kundendaten.Organisation = "BSN Niedersachsen" Then
                ' UCase makes the "OHNE" check case-blind, so a value such as "ohne" suppresses
                ' the field.
                If Not UCase(Erwerber(DS).Sparte).Contains("OHNE") Then .DrawString(Erwerber(DS).Sparte, pr.Font12B, pr.FColor, posX1 + 52, posY1 + 9)
            Else
                .DrawString(Kundendaten.Organisation, pr.Font12B, pr.FColor, posX1 + 52, posY1 + 9)

                ' The bare label is always drawn. When a value exists, the full "Sparte: value"
                ' string is drawn at the same spot, so its label overprints the first one exactly.
                ' The two group lines work the same way.
                .DrawString("Sparte: ", pr.Font9B, pr.FColor, posX1 - 27, posY1 + 17)
                If Not UCase(Erwerber(DS).Sparte).Contains("OHNE") Then .DrawString("Sparte: " & Erwerber(DS).Sparte, pr.Font9B, pr.FColor, posX1 - 27, posY1 + 17)

                .DrawString("Gruppe 1:", pr.Font9B, pr.FColor, posX1 + 42, posY1 + 15)
                If Not UCase(Erwerber(DS).Gruppe1).Contains("OHNE") Then .DrawString("Gruppe 1: " & Erwerber(DS).Gruppe1, pr.Font9B, pr.FColor, posX1 + 42, posY1 + 15)

                .DrawString("Gruppe 2:", pr.Font9B, pr.FColor, posX1 + 42, posY1 + 19)
                If Not UCase(Erwerber(DS).Gruppe2).Contains("OHNE") Then .DrawString("Gruppe 2: " & Erwerber(DS).Gruppe2, pr.Font9B, pr.FColor, posX1 + 42, posY1 + 19)
            End If

            posY_db = 0
            ' Picks the age row on the form. For example, age 25 gives an offset of 17, so age and
            ' sex print at y = 37 + 23.5 + 17 = 77.5. Ages 14 to 15, under 12 and over 100 match
            ' no case and stay on the base row.
            Select Case Erwerber(DS).intAlter
                Case 12 To 13 : posY_db = 6
                Case 16 To 19 : posY_db = 12
                Case 20 To 29 : posY_db = 17
                Case 30 To 100 : posY_db = 22
            End Select

            .DrawString(CStr(Erwerber(DS).intAlter), pr.Font12B, pr.FColor, posX1 + 131, posY1 + 23.5 + posY_db)
            strBez = "M"
            ' A byGeschlecht of 0 prints "W"; every other value prints "M".
            If Erwerber(DS).byGeschlecht = 0 Then strBez = "W"
            .DrawString(strBez, pr.Font12B, pr.FColor, posX1 + 117, posY1 + 23.5 + posY_db)


            '################# PK/MK-Wertungskarte ###############################################
            posX1 = 19
            ' The card section starts 58 mm lower, at y = 95.
            posY1 += 58

            ' A 3-Kampf always sets the discipline count: 3 for the results card, 7 for the run
            ' sheet.
            If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") Then
                If frm_Dateneingabe.chk_MK_Wertungskarte_als_Laufzettel.Checked = False Then
                    byAnzahl_MK = 3
                Else
                    byAnzahl_MK = 7
                End If
            End If

            intDiff = 0
            ' Horizontal offset of the cross that marks the number of disciplines. Counts without
            ' a case, such as 3 or 6, stay at 0, and a 3-Kampf is forced back to 0 even when its
            ' count is 7.
            Select Case byAnzahl_MK
                Case 4 : intDiff = 25
                Case 5 : intDiff = 52
                Case 7 : intDiff = 80
                Case 9 : intDiff = 111
                Case 10 : intDiff = 145
            End Select
            If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") Then
                intDiff = 0
            End If

            .DrawString("X", pr.Font12B, pr.FColor, posX1 + intDiff, posY1)
            ' Drops the first ten characters of the list entry and prints the rest. The entry must
            ' be at least ten characters long, or Substring throws.
            .DrawString(strMK_Bezeichnung_aus_Listfeld.Substring(10), pr.Font8B, pr.FColor, posX1 + intDiff + 3, posY1 + 5)

            .DrawString(ClassDSA.FuncUrkundenbezeichnung(DS), pr.Font16B, pr.FColor, posX1 + 10, posY1 + 12)

            posX1 = 90
            ' Discipline rows start at x = 90, y = 118. Each row is about 6.5 mm below the last,
            ' from offset 0 for sprints to 58 for middle distances.
            posY1 += 23

            ' Results card layout, with values and points. The Else branch is the run sheet
            ' layout, which only marks rows.
            If frm_Dateneingabe.chk_MK_Wertungskarte_als_Laufzettel.Checked = False Then
                For i As Byte = 1 To byAnzahl_MK
                    ' The sprint test is a separate If, not part of the ElseIf chain below. It
                    ' sets offset 0, which the chain then leaves alone because a sprint name
                    ' matches none of its tests. A name matching no test at all keeps the offset
                    ' of the previous discipline.
                    If strDisziplinMK(i, DS).Contains("50m") Or strDisziplinMK(i, DS).Contains("75m") Or strDisziplinMK(i, DS).Contains("Laufen 100m") Then
                        posY_db = 0
                        ' Each matched row is whitened before the discipline name is written, so
                        ' the actual name replaces the form's printed text. The high jump and pole
                        ' vault rows only set the offset and keep the form's text.
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1) : End If
                    If strDisziplinMK(i, DS) = "Weitsprung" Or strDisziplinMK(i, DS) = "Standweitsprung" Then
                        posY_db = 6.5
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        If frm_Dateneingabe.chk_MK_Wertungskarte_als_Laufzettel.Checked Then
                            .DrawString("Weit-/Standweitsprung", pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                        Else : .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                        End If
                    ElseIf strDisziplinMK(i, DS).Contains("Kugel") Or strDisziplinMK(i, DS).Contains("ball") Then
                        posY_db = 13
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Hochsprung") Then
                        posY_db = 19.5
                    ElseIf strDisziplinMK(i, DS).Contains("200") Or strDisziplinMK(i, DS).Contains("400") Then
                        posY_db = 26
                        .FillRectangle(Brushes.White, posX1 - 68, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Hürden") Then
                        posY_db = 32.5
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Diskus") Then
                        posY_db = 39
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Stab") Then
                        posY_db = 45.5
                    ElseIf strDisziplinMK(i, DS).Contains("Speer") Then
                        posY_db = 52
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("800") Or strDisziplinMK(i, DS).Contains("1000") Or strDisziplinMK(i, DS).Contains("1500") Then
                        posY_db = 58
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    End If

                    If frm_Dateneingabe.chk_MK_Wertungskarte_als_Laufzettel.Checked = False Then
                        ' The result is right-aligned at x = 128. Points are right-aligned at x =
                        ' 150 and only when they are greater than zero.
                        pr.Right(strWerteMK(i, DS), posX1 + 38, posY1 + posY_db, pr.Font10B, e)
                        If intPunkteMK(i, DS) > 0 Then pr.Right(intPunkteMK(i, DS), posX1 + 60, posY1 + posY_db, pr.Font10B, e)
                    Else : .DrawString("X", pr.Font12B, pr.FColor, posX1 - 31, posY1 + posY_db - 1)
                    End If
                Next

                ' The place, date and signature block sits at a fixed y = 233, whatever the row
                ' offsets were.
                posY1 = 233

                ' Total points, place, date and examiner are printed only when the total is
                ' positive.
                If int_BJS_GesamtPunkte(DS) > 0 Then
                    .DrawString(int_BJS_GesamtPunkte(DS).ToString, pr.Font10B, pr.FColor, posX1 + 75, 182)
                    ' "d" formats today's date in the current culture's short date pattern.
                    .DrawString(Kundendaten.Ort & ", " & Date.Today.ToString("d"), pr.Font10B, pr.FColor, posX1 + 3, posY1)


                    ' Looks through examiners 0 to maxPrüfer, inclusive, for the first
                    ' abbreviation that equals the label text. Exit For stops at that first match.
                    For j As Integer = 0 To DSA.maxPrüfer
                        If frm_Dateneingabe.lbl_MK_Prüfer_Wertungskarte.Text = Prüfer(j).Kürzel Then
                            ' The signature image path is built from the examiner's abbreviation.
                            ' It is drawn only if that file exists and signature use is switched
                            ' on.
                            If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(j).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen Then
                                bild = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(j).Kürzel & ".tif")
                                .DrawImage(bild, posX1 + 3, posY1 + 5, 40, 8)
                                bild.Dispose()
                            End If
                            ' Clears a strip before printing the examiner's name and licence,
                            ' centred at x = 49.
                            .FillRectangle(Brushes.White, posX1 + 10, posY1 + 13, 80, 3)
                            pr.Center(Prüfer(j).Name & "  " & Prüfer(j).Lizenz, posX1 + 30, posY1 + 14, pr.Font8, e)
                            Exit For
                        End If
                    Next
                End If

                posX1 = 19
                posY1 = 259
                ' Medal crosses: cloth medals on y = 259 and metal on y = 275, each at x = 19, 55
                ' and 94 for gold, silver and bronze.
                If frm_Dateneingabe.chk_MK_Stoff_Gold.Checked = True Then .DrawString("X", pr.Font12B, pr.FColor, posX1, posY1)
                If frm_Dateneingabe.chk_MK_Stoff_Silber.Checked = True Then .DrawString("X", pr.Font12B, pr.FColor, posX1 + 36, posY1)
                If frm_Dateneingabe.chk_MK_Stoff_Bronze.Checked = True Then .DrawString("X", pr.Font12B, pr.FColor, posX1 + 75, posY1)

                posY1 = 275
                If frm_Dateneingabe.chk_MK_Metall_Gold.Checked = True Then .DrawString("X", pr.Font12B, pr.FColor, posX1, posY1)
                If frm_Dateneingabe.chk_MK_Metall_Silber.Checked = True Then .DrawString("X", pr.Font12B, pr.FColor, posX1 + 36, posY1)
                If frm_Dateneingabe.chk_MK_Metall_Bronze.Checked = True Then .DrawString("X", pr.Font12B, pr.FColor, posX1 + 75, posY1)

            Else
                ' Run sheet layout. posY_db stays 0 for the whole first loop, so all sprint
                ' distances share the first row.
                strBez = "" : posY_db = 0
                For i As Byte = 1 To byAnzahl_MK
                    ' "50m" overwrites the text, while "75m" and "100m" append to it. For example,
                    ' 50m followed by 100m gives " 50m    100m  ". The row is redrawn on each
                    ' later pass once the text is non-empty.
                    If strDisziplinMK(i, DS).Contains("50m") Then strBez = " 50m  "
                    If strDisziplinMK(i, DS).Contains("75m") Then strBez += "  75m  "
                    If strDisziplinMK(i, DS).Contains("100m") Then strBez += "  100m  "

                    If Not strBez = "" Then
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strBez, pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                        .DrawString("X", pr.Font12B, pr.FColor, posX1 - 74, posY1 + posY_db - 1) : End If
                Next

                For i As Byte = 1 To byAnzahl_MK
                    ' Second pass over the disciplines. Long jump only adds a small
                    ' "/Standweitsprung" note for the standing variant, and several rows keep the
                    ' form's own text.
                    If strDisziplinMK(i, DS) = "Weitsprung" Or strDisziplinMK(i, DS) = "Standweitsprung" Then
                        posY_db = 6.5
                        If strDisziplinMK(i, DS) = "Standweitsprung" Then .DrawString("/Standweitsprung", pr.Font8, pr.FColor, posX1 - 54, posY1 + posY_db - 2)
                    ElseIf strDisziplinMK(i, DS).Contains("Kugel") Or strDisziplinMK(i, DS).Contains("ball") Then
                        posY_db = 13
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Hochsprung") Then
                        posY_db = 19.5
                    ElseIf strDisziplinMK(i, DS).Contains("200") Or strDisziplinMK(i, DS).Contains("400") Then
                        posY_db = 26
                        .FillRectangle(Brushes.White, posX1 - 68, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Hürden") Then
                        posY_db = 32.5
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    ElseIf strDisziplinMK(i, DS).Contains("Diskus") Then
                        posY_db = 39
                    ElseIf strDisziplinMK(i, DS).Contains("Stab") Then
                        posY_db = 45.5
                    ElseIf strDisziplinMK(i, DS).Contains("Speer") Then
                        posY_db = 52
                    ElseIf strDisziplinMK(i, DS).Contains("800") Or strDisziplinMK(i, DS).Contains("1000") Or strDisziplinMK(i, DS).Contains("1500") Then
                        posY_db = 58
                        .FillRectangle(Brushes.White, posX1 - 69, posY1 + posY_db - 1.5F, 40, 4.7F)
                        .DrawString(strDisziplinMK(i, DS), pr.Font10, pr.FColor, posX1 - 68, posY1 + posY_db - 1)
                    End If

                    ' A cross is drawn for every discipline at the current offset. A discipline
                    ' matching no test, such as a sprint, reuses the last offset, which is 0 if
                    ' nothing has matched yet.
                    .DrawString("X", pr.Font12B, pr.FColor, posX1 - 74, posY1 + posY_db - 1)
                Next

            End If

            ' The handler always ends printing after this single page.
            e.HasMorePages = False


        End With

    End Sub
#End Region

#End Region


End Class
