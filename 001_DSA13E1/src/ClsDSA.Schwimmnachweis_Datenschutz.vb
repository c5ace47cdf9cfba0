' Draws two single-page print forms in millimetre coordinates, saves four lookup lists and builds
' a URL-encoded e-mail body. Both print handlers read the current participant from Erwerber(DS)
' and shared settings such as Kundendaten, DSA and pr. They place text through the shared PX and
' PY fields, which each handler sets before drawing. The swim handler draws either over a
' background image of the form or, when flag_Schwimmnachweis_Orginal is set, onto a pre-printed
' sheet using stored offsets. The e-mail builder writes into the shared strEmailtext field and
' returns that same string.
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class ClsDSA

    ''' <summary>
    ''' PrintPage handler for the swim proof form. Every later coordinate is relative to the PX and
    ''' PY values chosen in the first branch.
    ''' </summary>
    Public Sub Schwimmnachweis_drucken(sender As Object, e As PrintPageEventArgs)

        Dim Schwimm_text As String = ""
        Dim separator As String()
        Dim prüfer_Unterschrift As Image = Nothing
        Dim bild As Image = Nothing

        Dim Graf As Graphics
        Graf = e.Graphics

        ' With millimetre units, the 210 by 295 rectangle below roughly fills an A4 sheet, and
        ' every text offset is in millimetres.
        Graf.PageUnit = GraphicsUnit.Millimeter

        If Not flag_Schwimmnachweis_Orginal Then

            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Schwimmnachweis_2024.jpg")
            PY = 66 : PX = 9

            ' The form image is checked before FromFile loads it. The negative rectangle origin
            ' shifts the image slightly up and left of the page origin.
            bild = Image.FromFile(ProgVariablen.PfadFormulare & "Schwimmnachweis_2024.jpg")
            Dim formularrahmen As New Pen(Color.Black, 1)
            Dim d As New Rectangle(-3, -4, 210, 295)
            Graf.DrawImage(bild, d)
            ' Image.FromFile keeps the file locked until the image is disposed, so it is released
            ' right after drawing.
            bild.Dispose()
        Else
            PY_Korrektur *= -1
            ' On the pre-printed original, the base position 67/12 is moved by the stored
            ' correction fields.
            PY = 67 + PY_Korrektur : PX = 12 + PX_Korrektur
        End If

        ClassDSA.DemoDruck(e, False, False)

        ' The validity line sits 8 mm above the name row.
        If Erwerber(DS).bySchwimmnachweisOK = 1 Then Graf.DrawString("gültig bis: " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10B, pr.FColor, PX + 130, PY - 8)

        Graf.DrawString(Erwerber(DS).Nachname, pr.Font12B, pr.FColor, PX, PY)
        Graf.DrawString(Erwerber(DS).Vorname, pr.Font12B, pr.FColor, PX + 84, PY)
        Graf.DrawString(Erwerber(DS).dtGeburt & " (" & Erwerber(DS).intAlter & ")", pr.Font12B, pr.FColor, PX + 147, PY)
        Graf.DrawString(Erwerber(DS).Weg, pr.Font12B, pr.FColor, PX, PY + 12)
        Graf.DrawString(Erwerber(DS).Ort, pr.Font12B, pr.FColor, PX + 84, PY + 12)

        ' Every mark below is placed relative to this position, 4 mm higher.
        PY = PY - 4

        If Erwerber(DS).bySchwimmnachweisOK = 1 Then
            Dim intJahr As Integer
            intJahr = Erwerber(DS).dtSchwimmnachweis_am.Year

            Dim flag_Kreuz_gezeichnet As Boolean
            ' Schwimmnachweis_Art is split on "*": field 1 is the discipline, field 2 the result
            ' and field 3 an examiner code. Once one of these marks is drawn, flag_Kreuz_gezeichnet
            ' blocks the other marks in this method.
            If Erwerber(DS).Schwimmnachweis_Art.Contains("DSA*") And flag_Kreuz_gezeichnet = False Then

                separator = Split(Erwerber(DS).Schwimmnachweis_Art, "*")

                Try
                    ' If the entry has fewer than four "*" fields, the exception is swallowed and
                    ' Schwimm_text stays empty. The examiner block then prints only when
                    ' Prüfer_für_Unterschrift is set.
                    Schwimm_text = separator(3)
                Catch ex As Exception

                End Try

                ' separator(2) is read without a guard here and in the next block, so the DSA
                ' entry needs at least three fields.
                If separator(1).Contains("25m") Then
                    flag_Kreuz_gezeichnet = True
                    Graf.DrawString("X", pr.Font14B, pr.FColor, PX, PY + 71)

                    Graf.DrawString((separator(2)).Substring(0, 2), pr.Font12B, pr.FColor, PX + 115, PY + 88)
                    Dim separator1 As String()
                    ' Only the second comma-separated field of the converted result is printed,
                    ' next to the result's first two characters.
                    separator1 = Split(FuncWertevonDSAnachDOSBwandeln(separator(2)), ",")
                    Graf.DrawString(separator1(1), pr.Font12B, pr.FColor, PX + 132, PY + 88)
                End If

                If separator(1).Contains("Schwimmen") And flag_Kreuz_gezeichnet = False Then
                    flag_Kreuz_gezeichnet = True
                    Graf.DrawString("X", pr.Font14B, pr.FColor, PX, PY + 56)
                    ' "Schwimmen" has 9 characters, so Substring(9) of "Schwimmen 200m" prints "
                    ' 200m". Characters 0-1 and 6-7 of the result are printed next, so the result
                    ' needs at least 8 characters.
                    Graf.DrawString(separator(1).Substring(9), pr.Font12B, pr.FColor, PX + 55, PY + 64)
                    Graf.DrawString((separator(2)).Substring(0, 2), pr.Font12B, pr.FColor, PX + 100, PY + 63)
                    Graf.DrawString((separator(2)).Substring(6, 2), pr.Font12B, pr.FColor, PX + 114, PY + 63)
                End If
            End If

            ' Fallback when no DSA mark was drawn: the whole entry text is searched. The flag is
            ' not re-checked between these four tests, so several rows can be marked together.
            If flag_Kreuz_gezeichnet = False Then
                ' Age 12 or younger selects the 50 m row.
                If Erwerber(DS).intAlter < 13 AndAlso (Erwerber(DS).Schwimmnachweis_Art.Contains("50m") Or Erwerber(DS).Schwimmnachweis_Art.Contains("Schwimmabzeichen")) Then
                    flag_Kreuz_gezeichnet = True
                    Graf.DrawString("X", pr.Font14B, pr.FColor, PX + 1, PY + 95)
                End If

                ' From age 13 on, "zeichen" also matches "Schwimmabzeichen", so that entry marks
                ' the 200 m row.
                If Erwerber(DS).intAlter > 12 AndAlso (Erwerber(DS).Schwimmnachweis_Art.Contains("200m") Or Erwerber(DS).Schwimmnachweis_Art.Contains("zeichen")) Then
                    flag_Kreuz_gezeichnet = True
                    Graf.DrawString("X", pr.Font14B, pr.FColor, PX + 1, PY + 106)
                End If

                If Erwerber(DS).Schwimmnachweis_Art.Contains("15min") Then
                    flag_Kreuz_gezeichnet = True
                    Graf.DrawString("X", pr.Font14B, pr.FColor, PX, PY + 125)
                End If

                If Erwerber(DS).Schwimmnachweis_Art.Contains("Kleiderschwimmen") Then
                    flag_Kreuz_gezeichnet = True
                    Graf.DrawString("X", pr.Font14B, pr.FColor, PX, PY + 135)
                End If
            End If

            ' The place, date and examiner block starts 35 mm lower.
            PY = PY + 35
            If DSA.Schwimmort <> "" Then Graf.DrawString(DSA.Schwimmort, pr.Font10B, pr.FColor, PX + 30, PY + 135)
            ' The first 10 characters of the date string are the date alone when the short date
            ' has the form dd.MM.yyyy.
            Graf.DrawString(Erwerber(DS).dtSchwimmnachweis_am.ToString.Substring(0, 10), pr.Font10B, pr.FColor, PX + 32, PY + 141)
            ' This subtracts only the years. For example, 15.03.2024 against 20.11.2010 gives 14,
            ' even though that birthday had not yet come.
            Dim intAlter = Erwerber(DS).dtSchwimmnachweis_am.Year - Erwerber(DS).dtGeburt.Year
            Graf.DrawString("Alter bei Ablegen des Schwimmnachweises: " & intAlter, pr.Font8, pr.FColor, PX, PY + 173)

            ' A stored signing examiner replaces the code taken from the entry.
            If Erwerber(DS).Prüfer_für_Unterschrift <> "" Then
                Schwimm_text = Erwerber(DS).Prüfer_für_Unterschrift
            End If

            ' Examiners 0 to DSA.maxPrüfer inclusive are compared by code. When signatures are
            ' enabled, the loop stops at the first match, with or without its .tif file. Otherwise
            ' every matching entry is drawn over the same spot.
            If Schwimm_text <> "" Then
                Dim I0 As Integer

                For I0 = 0 To DSA.maxPrüfer

                    If Schwimm_text = Prüfer(I0).Kürzel Then
                        Graf.DrawString(Prüfer(I0).Name, pr.Font10B, pr.FColor, PX + 111, PY + 158)
                        Graf.DrawString(Prüfer(I0).Lizenz, pr.Font10B, pr.FColor, PX + 125, PY + 135)

                        If DSA.flag_Prüferunterschrift_nutzen Then
                            If Not File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(I0).Kürzel & ".tif") Then Exit For
                            prüfer_Unterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(I0).Kürzel & ".tif")
                            Graf.DrawImage(prüfer_Unterschrift, PX + 105, PY + 140, 50, 15)
                            prüfer_Unterschrift.Dispose()

                            Exit For
                        End If

                    End If

                Next
            End If

        Else
            ' Without a valid proof, the form shows the 25 m limit from strBronze, read after the
            ' discipline is set, and the list of authorised examiners.
            ClassDSA.Daten_Disziplin_setzen("Schwimmen 25m")
            Graf.DrawString("mindestens <= " & strBronze, pr.Font9B, pr.FColor, PX + 130, PY + 86)

            ' This note uses absolute coordinates, so PX and PY do not move it.
            Graf.DrawString("Prüfberechtigt sind:" & vbLf &
                "Prüfer/innen mit Eintrag ""Schwimmen"" im Prüferausweis" & vbLf &
                "lizenzsierte Übungsleiter/innen, Trainer/innen u. Kampfrichter/innen im DSV" & vbLf &
                "Fachangestelle für Bäderbetriebe /Schwimmmeistergehilfen/innen)" & vbLf &
                "und geprüfte Schwimmmeister/innen, Rettungsschwimmer/innen" & vbLf &
                "Ausbilder/innen der DLRG, Lehrscheininhaber DLRG, DRK und ASB" & vbLf &
                "im Auftrag und im Bereich ihrer Gliederung", pr.Font8, pr.FColor, 2, 264)
        End If

        ' The form is always exactly one page.
        e.HasMorePages = False
        'aufrauemen
        Graf = Nothing
    End Sub 'Schwimmnachweis drucken

    ''' <summary>
    ''' PrintPage handler for the privacy declaration. The background image is loaded without a
    ''' prior existence check, and PX and PY are overwritten with fixed values.
    ''' </summary>
    Public Sub drucken_Datenschutzerklärung_beh(sender As Object, e As PrintPageEventArgs)

        Dim Graf As Graphics
        Graf = e.Graphics
        Graf.PageUnit = GraphicsUnit.Millimeter

        Dim bild As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Datenschutz_Behinderte_2024.jpg")

        Dim r As New Rectangle(0, -5, 210, 299)
        Graf.DrawImage(bild, r)
        bild.Dispose()

        ' The demo overlay is drawn after the background so it appears on top.
        ClassDSA.DemoDruck(e, False, False)

        PY = 45 : PX = 84

        Graf.DrawString(Kundendaten.Organisation, pr.Font10B, pr.FColor, 15, PY)
        Graf.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort & ", " & Kundendaten.Weg, pr.Font10B, pr.FColor, 15, PY + 5)
        With Erwerber(DS)
            e.Graphics.DrawString(.Vorname & "  " & .Nachname, pr.Font10B, pr.FColor, PX, PY + 80)
            ' strGeschecht is indexed directly by byGeschlecht.
            e.Graphics.DrawString(strGeschecht(.byGeschlecht), pr.Font10B, pr.FColor, PX + 80, PY + 80)

            e.Graphics.DrawString(.dtGeburt.ToShortDateString, pr.Font10B, pr.FColor, PX, PY + 88)

            ' The printed date is the date of printing, not a stored value.
            e.Graphics.DrawString(Date.Now.ToShortDateString, pr.Font10B, pr.FColor, PX, PY + 105)
            e.Graphics.DrawString(Kundendaten.KSB & "   " & Kundendaten.EMailKSB, pr.Font10B, pr.FColor, PX - 50, PY + 182)
        End With

        e.HasMorePages = False

    End Sub 'drucken_Datenschutzerklärung_beh

    ''' <summary>
    ''' Writes the salutation, country, division and place lists to the data folder.
    ''' </summary>
    Public Sub CBO_Orte_Vereine_Länder_Anreden_speichern()

        ClassDSA.Anreden_speichern(ProgVariablen.PfadDaten)
        ClassDSA.Länder_speichern(ProgVariablen.PfadDaten)
        ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
        ClassDSA.Orte_speichern(ProgVariablen.PfadDaten)

    End Sub

    ''' <summary>
    ''' Lines are separated by "%0D%0A", the URL-encoded CR LF, which keeps the text usable as a
    ''' mailto body.
    ''' </summary>
    Public Function FuncEMailErwerber(Anrede As String, Geschlecht As Byte) As String

        Dim strTrenner As String = "------------------------------------------------------------------------------" & "%0D%0A"
        Dim I0 As Byte
        Dim strXXX As String = Space(10)

        ' A Geschlecht of 0 gives "Frau", 1 gives "Herr", and any other value gives the combined
        ' salutation.
        If Geschlecht = 0 Then
            Anrede = "Sehr geehrte Frau " & Anrede
        ElseIf Geschlecht = 1 Then
            Anrede = "Sehr geehrter Herr " & Anrede
        Else
            Anrede = "Sehr geehrte Frau/Herr " & Anrede
        End If
        strEmailtext = "%0D%0A" & Anrede & ","
        ' Twelve empty lines leave room for the message between the salutation and the separator
        ' line.
        For I0 = 1 To 12
            strEmailtext = strEmailtext & "%0D%0A"
        Next
        strEmailtext = strEmailtext & strTrenner

        strEmailtext = strEmailtext & "%0D%0A" & Kundendaten.Organisation & "%0D%0A"

        strEmailtext = strEmailtext & "%0D%0A" & Kundendaten.PLZ & "  " & Kundendaten.Ort

        strEmailtext = strEmailtext & "%0D%0A" & Kundendaten.Weg

        strEmailtext = strEmailtext & "%0D%0A" & "Tel.: " & Kundendaten.Telefon & "  Fax: " & Kundendaten.Fax

        strEmailtext = strEmailtext & "%0D%0A" & Kundendaten.EMail

        strEmailtext = strEmailtext & "%0D%0A" & "%0D%0A"
        ' Date.Now.ToString follows the current culture's format.
        strEmailtext = strEmailtext & Date.Now().ToString

        strEmailtext = strEmailtext & "%0D%0A"

        ' The result also stays in the shared strEmailtext field.
        FuncEMailErwerber = strEmailtext

    End Function
End Class
