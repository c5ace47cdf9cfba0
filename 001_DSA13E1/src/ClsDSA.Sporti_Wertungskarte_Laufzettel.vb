' Two print-page handlers fill pre-printed form scans with data for the participant Erwerber(DS).
' One fills a score card and the other a run sheet. Each sets millimetre page units, draws a form
' JPEG across the sheet, and can add a photo-ban icon, an optional heading and the DemoDruck
' overlay. Each then writes fields at fixed coordinates through MK.DrawString or the pr helpers.
' Both read the shared DS index, Erwerber, the form and data paths and the DSA flags, and both end
' the job after one page.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class ClsDSA


#Region "Wertungskarte Sporti"

    Public Sub Drucken_Wertungskarte_Sporti(sender As Object, e As PrintPageEventArgs)

        '==> Dieses Unterprogramm erstellt den Druck herkömmlicher als Bild existierender Muster

        '     Kopfdaten 

        Dim X As Single
        Dim Y As Single
        Dim Titel As String
        Dim IDX As Integer
        Dim PrFoto As Image = Nothing
        Dim Grafikstift As New Pen(Color.Black, 1 / 2)
        Dim Schriftart As Font
        Dim flag_Frei As Boolean

        Schriftart = New Font("Comic Sans MS", 18, FontStyle.Bold)


        X = 60 'Horizontal setzt X auf einen Absolutwert
        Y = 31 'Vertikal setzt Y auf einen Absolutwert

        Dim MK As Graphics = e.Graphics

        ' From here on every coordinate and size is in millimetres, so the form image spans x 4 to
        ' 200 and y 4 to 291.
        MK.PageUnit = GraphicsUnit.Millimeter

        Dim rect5 As New Rectangle(4, 4, 196, 287)
        ' The image is disposed right after drawing so the file is released at once; a missing
        ' form file makes Image.FromFile throw and the page is not printed.
        Dim wk As Image = Image.FromFile(ProgVariablen.PfadFormulare & "MK_Wertungskarte_Sporti_2022.jpg")
        MK.DrawImage(wk, rect5)
        wk.Dispose()


        'if_Fotosperre
        If Erwerber(DS).flag_Fotosperre = True Then
            Dim pic As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
            ' With X = 60 and Y = 31, the 9 mm icon sits at (115, 21), above the name line.
            Dim pic1 As New Rectangle(X + 55, Y - 10, 9, 9)  'setze das Bild oberhalb des Namenfeldes rechts
            e.Graphics.DrawImage(pic, pic1)
            pic.Dispose()
        End If

        If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
            MK.DrawString(DSA.MK_Überschrift_Ausdrucke, Schriftart, pr.FColor, 20, 5)
        End If

        DemoDruck(e, False, False)

        'Name
        If Erwerber(DS).Titel <> "" Then
            ' The result reads "Titel Nachname, Vorname"; with an empty title it is just
            ' "Nachname, Vorname".
            Titel = Erwerber(DS).Titel & " " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
        Else
            Titel = Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
        End If
        pr.Center(Titel, X + 40, Y, pr.Font12B, e)

        Titel = "M"
        ' Only byGeschlecht = 0 prints W; every other value prints M.
        If Erwerber(DS).byGeschlecht = 0 Then
            Titel = "W"
        End If

        MK.DrawString(Titel, pr.Font14B, pr.FColor, X + 118, Y) 'Geschlecht

        'Geburtsdatum und Alter
        MK.DrawString(Erwerber(DS).dtGeburt.Year.ToString("0000") & "/" & Erwerber(DS).intAlter, pr.Font14B, pr.FColor, X - 2, Y + 8)

        'Sparte
        If Not UCase(Erwerber(DS).Sparte).Contains("OHNE") Then pr.Center(Erwerber(DS).Sparte, X + 81, Y + 9, pr.Font12B, e)

        X = 82 'Horizontal vor ersten testwert setzen
        Y = 190 'Vertikal nächsten Testwert setzen

        Dim intPktWeit As Integer = 0
        Dim intPktStand As Integer = 0

        'Tabellenwerte
        For IDX = 1 To byAnzahl_MK
            'Kugelstoßen konvertieren, ist das E zu undeutlich
            If strDisziplinMK(IDX, DS).Contains("Kugel") Then
                ' This label is printed for every shot-put entry, even one with an empty value,
                ' and shows the name without its first 11 characters.
                MK.DrawString(strDisziplinMK(IDX, DS).Substring(11), pr.Font9B, pr.FColor, X - 55, Y + 37)
            End If

            ' Disciplines with no entered value leave their row empty.
            If strWerteMK(IDX, DS) <> "" Then

                If strDisziplinMK(IDX, DS).Contains("50m") Then
                    pr.Right(strWerteMK(IDX, DS), X, Y, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y, pr.Font10B, e)
                ElseIf strDisziplinMK(IDX, DS).Contains("75m") Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 5, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 5, pr.Font10B, e)
                ElseIf strDisziplinMK(IDX, DS).Contains("Laufen 100m") Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 10, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 10, pr.Font10B, e)
                ElseIf strDisziplinMK(IDX, DS) = "Weitsprung" Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 15, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 15, pr.Font10B, e)
                    ' These points are kept so the two long-jump variants can be compared after
                    ' the loop.
                    intPktWeit = intPunkteMK(IDX, DS)
                ElseIf strDisziplinMK(IDX, DS) = "Standweitsprung" Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 21, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 21, pr.Font10B, e)
                    intPktStand = intPunkteMK(IDX, DS)
                ElseIf strDisziplinMK(IDX, DS).Contains("Schlagball") Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 26, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 26, pr.Font10B, e)
                ElseIf strDisziplinMK(IDX, DS).Contains("Wurfball") Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 31, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 31, pr.Font10B, e)
                ElseIf strDisziplinMK(IDX, DS).Contains("Kugel") Then
                    pr.Right(strWerteMK(IDX, DS), X, Y + 37, pr.Font10B, e)
                    pr.Right(intPunkteMK(IDX, DS), X + 20, Y + 37, pr.Font10B, e)
                End If

            End If
        Next

        ' Only the higher-scoring jump gets "gewertet", and only when both have points. For
        ' example, Weitsprung 3 and Standweitsprung 2 mark the Weitsprung row at Y + 16, and equal
        ' scores mark neither.
        If intPktStand > intPktWeit And intPktWeit > 0 Then
            MK.DrawString("gewertet", pr.Font9, pr.FColor, X + 25, Y + 21)
        End If
        If intPktStand < intPktWeit And intPktStand > 0 Then
            MK.DrawString("gewertet", pr.Font9, pr.FColor, X + 25, Y + 16)
        End If


        Y = 227 'Vertikal

        ' Total, place and date, and signature are printed only for a positive total. The date
        ' uses the current culture's short date format.
        If int_BJS_GesamtPunkte(DS) > 0 Then
            MK.DrawString(int_BJS_GesamtPunkte(DS).ToString, pr.Font12B, pr.FColor, X + 40, Y) 'Wertungszahl
            MK.DrawString(Kundendaten.Ort & ", den " & DateTime.Today.ToString("d"), pr.Font10B, pr.FColor, X + 35, Y + 12) 'Ort und Datum

            ' The loop runs from 0 to maxPrüfer inclusive and stops at the first examiner whose
            ' Kürzel matches the label. It stops even when that examiner's signature is not drawn.
            For IDX = 0 To DSA.maxPrüfer
                If frm_Dateneingabe.lbl_MK_Prüfer_Wertungskarte.Text = Prüfer(IDX).Kürzel Then
                    ' The signature is drawn only when the per-examiner TIF exists and signatures
                    ' are switched on in DSA.
                    If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(IDX).Kürzel & ".tif") And DSA.flag_Prüferunterschrift_nutzen Then

                        PrFoto = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(IDX).Kürzel & ".tif") 'Erstunterschrift
                        MK.DrawImage(PrFoto, X + 30, Y + 19, 40, 9)

                        PrFoto.Dispose()

                    End If

                    Exit For


                End If
            Next

        End If
        Y = 262
        X = 146
        flag_Frei = False
        ' The cross goes at X = 146, 156 or 167 for Bronze, Silber or Gold; any other result
        ' leaves all three boxes empty.
        If ClassDSA.FuncUrkundenbezeichnung(DS) = "Bronze" Then
            flag_Frei = True
            MK.DrawString("X", pr.Font16B, pr.FColor, X, Y)
        End If
        If ClassDSA.FuncUrkundenbezeichnung(DS) = "Silber" Then
            flag_Frei = True
            MK.DrawString("X", pr.Font16B, pr.FColor, X + 10, Y)
        End If
        If ClassDSA.FuncUrkundenbezeichnung(DS) = "Gold" Then
            MK.DrawString("X", pr.Font16B, pr.FColor, X + 21, Y)
            flag_Frei = True
        End If

        ' The note is printed only when a medal box was crossed, at (19, 246).
        If flag_Frei Then
            MK.DrawString("Durch Vorlage der Wertungskarte gilt im Jahr" & vbLf &
                             "der Ausstellung der Prüfung in der Disziplin-" & vbLf &
                             "gruppe Koordination des Deutschen Sport-" & vbLf &
                             "abzeichens auf der Leistungsstufe Gold als" & vbLf &
                             "erfolgreich absolviert (Gültig ab 2013)", pr.Font8, pr.FColor, X - 127, Y - 16)
        End If


        ' Setting this to False makes every call print exactly one page.
        e.HasMorePages = False

        MK = Nothing

    End Sub

#End Region

#Region "Laufzettel Radabzeichen SPORTI"

    Public Sub Drucken_Laufzettel_MK_Sporti(sender As Object, e As PrintPageEventArgs)

        '     Kopfdaten 

        Dim Grafikstift As New Pen(Color.Black, 0.5)
        Dim X As Single
        Dim Y As Single
        Dim strDisziplin As String = ""

        Dim schriftart = New Font("Comic Sans MS", 14, FontStyle.Bold)

        Dim MK As Graphics = e.Graphics

        MK.PageUnit = GraphicsUnit.Millimeter
        '===> Bild Laufzettel

        Dim rect3 As New Rectangle(-3, -3, 206, 294)

        Dim lz As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Laufzettel_MK_Sporti_2022.jpg")
        MK.DrawImage(lz, rect3)
        lz.Dispose()

        If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
            pr.Center(DSA.MK_Überschrift_Ausdrucke, 100, 2, schriftart, e)

        End If

        DemoDruck(e, False, False)

        X = 36   'Horizontal
        Y = 35   'Vertikal 35

        If Erwerber(DS).flag_Fotosperre = True Then
            Dim pic As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
            Dim pic1 As New Rectangle(X + 55, Y - 10, 9, 9)  'setze das Bild oberhalb des Namenfeldes rechts
            e.Graphics.DrawImage(pic, pic1)
            pic.Dispose()
        End If

        ' The birth date uses the short date format, with the age on the line below.
        e.Graphics.DrawString(Erwerber(DS).dtGeburt.ToShortDateString, pr.Font10, pr.FColor, X + 125, Y)
        e.Graphics.DrawString(Erwerber(DS).intAlter & " Jahre", pr.Font10, pr.FColor, X + 127, Y + 4)

        'Name
        MK.DrawString(Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname, pr.Font12B, pr.FColor, X, Y + 10)
        strDisziplin = "M"
        If Erwerber(DS).byGeschlecht = 0 Then strDisziplin = "W"
        MK.DrawString(strDisziplin, pr.Font14B, pr.FColor, X + 139, Y + 10)
        'Sparte Gruppe2 Klasse
        e.Graphics.DrawString(Erwerber(DS).Sparte & "        " & Erwerber(DS).Gruppe2 & "        " & Erwerber(DS).Klasse, pr.Font12, pr.FColor, X, Y + 19)

        ' Riege and start number appear only in their sport-festival modes, both at Y = 26.
        If flag_Sportfestmodus_Riegen Then pr.Right("Riege: " & Erwerber(DS).intRiege, X, Y - 9, pr.Font12B, e)
        If flag_Sportfestmodus_Startnummern Then pr.Right("Start Nr.: " & Erwerber(DS).intStNr, X + 50, Y - 9, pr.Font12B, e)


        'X/x lt. Style
        'Bronze 3 Stk, Silber 4 und Gold 5
        strDisziplin = "X                        X"
        Y = 62
        X = 15
        ' Only byGeschlecht = 1 uses the right column at X = 55. Every other value, which prints M
        ' above unless it is 0, stays in the left column.
        If Erwerber(DS).byGeschlecht = 1 Then X = 55  'Männer
        ' These checks run in order and the last true one wins. Ages up to 11 give 62, 12 to 13
        ' give 104, 14 to 15 give 144, and 16 or more give 185; for example, age 14 passes the
        ' first two checks and lands on 144.
        If Erwerber(DS).intAlter > 11 Then Y = 104  '==> Trennung 11 auf 12
        If Erwerber(DS).intAlter > 13 Then Y = 144  '==> Trennung 13 auf 14
        If Erwerber(DS).intAlter > 15 Then Y = 185  '==> Trennung 15 auf 16

        e.Graphics.DrawString(strDisziplin, pr.Font14B, pr.FColor, X, Y)

        ' The run sheet is also limited to a single page per print call.
        e.HasMorePages = False


    End Sub

#End Region

End Class
