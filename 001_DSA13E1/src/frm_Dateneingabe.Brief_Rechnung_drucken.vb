' Prints one page of a badge order letter for the person at index DS in Erwerber and Bestellungen.
' Depending on the form's radio buttons, the page is either a combined delivery note and invoice
' or a plain letter. The single PrintPage handler lays everything out in millimetres: sender block
' and optional logo, recipient address and salutation. In invoice mode it then adds a status note
' and a priced list of ordered items that builds a running total, followed by the body text,
' closing, optional signature image and bank details. Positions go through the shared PX and PY
' fields, which each section resets or advances, so the sections depend on their current order.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Devices
Imports System.Drawing.Printing
Imports System.Drawing
Imports Ionic.Zip
Imports System.Reflection.MethodBase
Imports System.Runtime.InteropServices
Imports System.Net.Mail


Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole page in one call. Summe collects every charged amount from the invoice
    ''' section and later decides whether the transfer request line appears. PX and PY are not
    ''' local, so this method overwrites them, and after it returns they hold 15 and the bank-block
    ''' position.
    ''' </summary>
    Public Sub Drucken_Brief_Rechnung(sender As Object, e As PrintPageEventArgs)
        'wird auch in den anderen drucken_PDF-Subs  verwendet, um mehrseitige PDF-Dateien zu erzeugen
        ClassDSA.DemoDruck(e, False, False)
        ' Left margin for the header, address and salutation; it is moved to 30 for the article
        ' rows and set back to 15 before the body text.
        PX = 15
        ' Summe only grows inside the invoice block, so in letter mode it stays 0 and the transfer
        ' request is skipped.
        Dim Summe As Double = 0
        ' Right edge for pr.Right price columns. The "kostenlos" labels start at P_Artikel-17 =
        ' 133 or P_Artikel-25 = 125 so they end near that same edge.
        Dim P_Artikel As Single = 150 'x-Position für Artikelpreis in mm

        With e.Graphics
            ' Every coordinate and size below is in millimetres; without this the same numbers
            ' would be read in the graphics default unit and the layout would no longer fit the
            ' page.
            .PageUnit = GraphicsUnit.Millimeter
            Dim Text As String = ""


            ' The logo sits top right: square logos are 24×24 at x 165, others 30×20 at x 160, so
            ' both end around 189–190 mm.
            If flag_Logo_Kunde Then 'Kundenlogo drucken
                If Einstellungen.flag_Logo_Quadrat Then
                    .DrawImage(frm_Hauptmenü.picBox_Logo_Kunde.Image, 165, 15, 24, 24) 'quadratisches Logo
                Else
                    .DrawImage(frm_Hauptmenü.picBox_Logo_Kunde.Image, 160, 15, 30, 20) 'Logo ohne Berücksichtigung der Größe
                End If
            End If
            'Absenderangaben
            PY = 5
            ' Sender lines run from PY 5 to 25 in 5 mm steps, with today's date on the first line
            ' at PX+150 = 165.
            With Kundendaten
                e.Graphics.DrawString(.Organisation, pr.Font12, pr.FColor, PX, PY)
                e.Graphics.DrawString(Now.Date.ToShortDateString, pr.Font12, pr.FColor, PX + 150, PY)
                e.Graphics.DrawString(.PLZ & " " & .Ort, pr.Font12, pr.FColor, PX, PY + 5)
                e.Graphics.DrawString(.Weg, pr.Font12, pr.FColor, PX, PY + 10)
                e.Graphics.DrawString("Tel.: " & .Telefon, pr.Font12, pr.FColor, PX, PY + 15)
                e.Graphics.DrawString("E-Mail: " & .EMail, pr.Font12, pr.FColor, PX, PY + 20)
            End With
            ' Inside this block a leading dot refers to Erwerber(DS), the record selected by the
            ' index DS; Bestellungen(DS) holds the matching order flags.
            With Erwerber(DS)
                'Adressat
                PY = 50
                ' Compact one-line return address in Font8 above the recipient, ruled at PY+4. The
                ' recipient then follows at 55, 60 and 65, with the country line at 70.
                e.Graphics.DrawString(Kundendaten.Organisation & "  " & Kundendaten.Weg & ", " & Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font8, pr.FColor, PX, PY)
                pr.LineH(PX, PY + 4, 60, e)
                e.Graphics.DrawString(.Vorname & " " & .Nachname, pr.Font12, pr.FColor, PX, PY + 5)
                e.Graphics.DrawString(.Weg, pr.Font12, pr.FColor, PX, PY + 10)
                e.Graphics.DrawString(.Ort, pr.Font12, pr.FColor, PX, PY + 15)
                ' Country is added only for foreign addresses. "Österreich" is printed, while
                ' "Deutschland" becomes "DEUTSCHLAND" in upper case and is left out.
                If UCase(.Land).Contains("DEUTSCHLAND") = False Then
                    e.Graphics.DrawString(.Land, pr.Font12, pr.FColor, PX, PY + 20)
                End If
                'Überschrift
                pr.LineH(2, 100, 3, e)
                ' Heading line at 80; the salutation lands at PY+15 = 95.
                PY = 80
                ' The heading is centred around x 100 and only appears in invoice mode.
                If rdb_Brief_Rechnung.Checked Then pr.Center("Lieferschein / Rechnung", 100, PY, pr.Font12B, e)

                ' Formal salutation with full name: byGeschlecht 0 gives the female form, and any
                ' other value gives the male form.
                If rdb_Brief_Anrede_formell.Checked Then
                    If Erwerber(DS).byGeschlecht = 0 Then 'weiblich
                        Text = "Sehr geehrte Frau "
                    Else
                        Text = "Sehr geehrter Herr "
                    End If
                    Text = Text & .Vorname & " " & .Nachname & ","
                    e.Graphics.DrawString(Text, pr.Font12, pr.FColor, PX, PY + 15)
                End If
                ' Personal salutation uses only the first name. The formal and personal checks are
                ' separate Ifs at the same y, and with neither checked no salutation is drawn.
                If rdb_Brief_Anrede_persönlich.Checked Then
                    If Erwerber(DS).byGeschlecht = 0 Then 'weiblich
                        Text = "Liebe Sportkameradin "
                    Else
                        Text = "Lieber Sportkamerad  "
                    End If
                    Text = Text & .Vorname & ","
                    e.Graphics.DrawString(Text, pr.Font12, pr.FColor, PX, PY + 15)
                End If
                ' Der Brief lässt Glückwunsch, Status und Artikel aus; seine Textteile folgen ab PY = 185.
                If rdb_Brief_Rechnung.Checked Then
                'Text
                e.Graphics.DrawString("herzlichen Glückwunsch zum ""Deutschen Sportabzeichen"" in", pr.Font12, pr.FColor, PX, PY + 21)
                ' The certificate level text from strUrkunde is drawn bold at PX+120 = 135 on the
                ' same line as the congratulation, PY+21 = 101.
                e.Graphics.DrawString(strUrkunde(.byUrkunde), pr.Font12B, pr.FColor, PX + 120, PY + 21)
                'Status
                PY = 60
                ' PY is set back to 60, so the status lands to the right of the address block at x
                ' 135, above the heading.
                If .flag_Gast = False Then
                    Text = "Status:   Mitglied"
                Else
                    Text = "Status:   Gast"
                End If
                e.Graphics.DrawString(Text, pr.Font10B, pr.FColor, PX + 120, PY)
                ' Under the status at 65 for members when member certificates are free; the
                ' pricing below uses the same two conditions.
                If (.flag_Gast = False And DSA.flag_Mitglieder_Urkunde_kostenfrei = True) Then 'Urkunde ist für Mitglieder kostenlos
                    e.Graphics.DrawString("Urkunde für Mitglieder kostenlos", pr.Font10B, pr.FColor, PX + 120, PY + 5)
                End If

                'Rechnung
                PY = 110
                ' Column heading at x 95, y 110; the item rows start 10 mm lower.
                e.Graphics.DrawString("Artikel", pr.Font12B, pr.FColor, PX + 80, PY)

                PY = 120
                ' Article rows are indented to 30; their rules start at PX-5 = 25.
                PX = 30

                ' Only byUrkunde 1 to 3 is billed. Summe is assigned here rather than added
                ' because this is the first item and Summe is still 0.
                If (.byUrkunde > 0 And .byUrkunde < 4) Then 'Urkunden berechnen
                    e.Graphics.DrawString("Urkunde: " & strUrkunde(Erwerber(DS).byUrkunde), pr.Font12, pr.FColor, PX, PY)
                    ' Adult means intAlter 18 or more; an age of 17 takes the youth branch.
                    If .intAlter > 17 Then  'Erwachsenen - Urkunde
                        ' Adult member: charged Urkunde_Erw unless member certificates are free,
                        ' in which case "kostenlos" is shown and Summe stays 0.
                        If Not .flag_Gast Then 'Mitglied
                            If DSA.flag_Mitglieder_Urkunde_kostenfrei = False Then 'nur Unkostenpauschale
                                pr.Right(Format(Preise.Urkunde_Erw, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Urkunden
                                Summe = Preise.Urkunde_Erw
                            Else
                                e.Graphics.DrawString("kostenlos", pr.Font10B, pr.FColor, P_Artikel - 17, PY)
                            End If
                        End If
                        ' Adult guests always pay Urkunde_Erw. This separate If covers the flag
                        ' value the member branch skips, so exactly one of the two runs.
                        If .flag_Gast Then 'Gast
                            pr.Right(Format(Preise.Urkunde_Erw, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Urkunden
                            Summe = Preise.Urkunde_Erw
                        End If
                    Else 'Jugendlicher
                        ' Youths pay Urkunde_Jug unless flag_Jugend_Kostenfrei_LSB is set; then
                        ' only the free note is printed.
                        If DSA.flag_Jugend_Kostenfrei_LSB = False Then
                            pr.Right(Format(Preise.Urkunde_Jug, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Urkunden
                            Summe = Preise.Urkunde_Jug
                        Else
                            e.Graphics.DrawString("für Jugend kostenlos", pr.Font10B, pr.FColor, P_Artikel - 25, PY)
                        End If
                    End If
                    ' Each item row gets a rule 5 mm below its text, and the next row starts 6 mm
                    ' lower. Example: a certificate at 120 is ruled at 125 and the next row begins
                    ' at 126.
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If
                '============ Abzeichen Erwachsene
                If Bestellungen(DS).AbzBronzeErw Then
                    ' Bronze, silver and gold badges share the price AbzBrSiGo. They are charged
                    ' only to adults, while youths still get the row with a free note.
                    e.Graphics.DrawString("Abzeichen: Bronze", pr.Font12, pr.FColor, PX, PY)
                    If .intAlter > 17 Then 'Erwachsene
                        pr.Right(Format(Preise.AbzBrSiGo, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bronze-Abzeichen
                        Summe = Summe + Preise.AbzBrSiGo
                    Else
                        e.Graphics.DrawString("für Jugend kostenlos", pr.Font10B, pr.FColor, P_Artikel - 25, PY)
                    End If
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If
                If Bestellungen(DS).AbzSilberErw Then
                    e.Graphics.DrawString("Abzeichen: Silber", pr.Font12, pr.FColor, PX, PY)
                    If Erwerber(DS).intAlter > 17 Then  'Erwachsene
                        pr.Right(Format(Preise.AbzBrSiGo, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Silber-Abzeichen
                        Summe = Summe + Preise.AbzBrSiGo
                    Else
                        e.Graphics.DrawString("für Jugend kostenlos", pr.Font10B, pr.FColor, P_Artikel - 25, PY)
                    End If
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If
                If Bestellungen(DS).AbzGoldErw Then
                    e.Graphics.DrawString("Abzeichen: Gold", pr.Font12, pr.FColor, PX, PY)
                    If .intAlter > 17 Then  'Erwachsene
                        pr.Right(Format(Preise.AbzBrSiGo, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Gold-Abzeichen
                        Summe = Summe + Preise.AbzBrSiGo
                    Else
                        e.Graphics.DrawString("für Jugend kostenlos", pr.Font10B, pr.FColor, P_Artikel - 25, PY)
                    End If
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If
                '========= Bandschnallen
                If Bestellungen(DS).BandschnalleBronze Then
                    ' Ribbon clasps are charged to everyone at BandschnalleBrSiGo, regardless of
                    ' age or status.
                    e.Graphics.DrawString("Bandschnalle: Bronze", pr.Font12, pr.FColor, PX, PY)
                    pr.Right(Format(Preise.BandschnalleBrSiGo, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bronze-Bandschnallen
                    Summe = Summe + Preise.BandschnalleBrSiGo
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If

                If Bestellungen(DS).BandschnalleSilber Then
                    e.Graphics.DrawString("Bandschnalle: Silber", pr.Font12, pr.FColor, PX, PY)
                    pr.Right(Format(Preise.BandschnalleBrSiGo, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Silber-Bandschnallen
                    Summe = Summe + Preise.BandschnalleBrSiGo
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If

                If Bestellungen(DS).BandschnalleGold Then
                    e.Graphics.DrawString("Bandschnalle: Gold", pr.Font12, pr.FColor, PX, PY)
                    pr.Right(Format(Preise.BandschnalleBrSiGo, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Gold-Bandschnallen
                    Summe = Summe + Preise.BandschnalleBrSiGo
                    pr.LineH(PX - 5, PY + 5, 160, e)
                    PY = PY + 6
                End If
                ' ========== BiColor >< 2023
                With Bestellungen(DS)
                    ' Bicolor rows advance PY before drawing the rule, so the rule sits at the top
                    ' of the next row, 1 mm lower than the rows above. Example: a row at 132 is
                    ' ruled at 138, and the next text also starts at 138.
                    If .AbzBiColor5 = True Then
                        e.Graphics.DrawString("Bicolor 5", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor10 = True Then
                        e.Graphics.DrawString("Bicolor 10", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor15 = True Then
                        e.Graphics.DrawString("Bicolor 15", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor20 = True Then
                        e.Graphics.DrawString("Bicolor 20", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor25 = True Then
                        e.Graphics.DrawString("Bicolor 25", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor30 = True Then
                        e.Graphics.DrawString("Bicolor 30", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor35 = True Then
                        e.Graphics.DrawString("Bicolor 35", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor40 = True Then
                        e.Graphics.DrawString("Bicolor 40", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor45 = True Then
                        e.Graphics.DrawString("Bicolor 45", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor50 = True Then
                        e.Graphics.DrawString("Bicolor 50", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor55 = True Then
                        e.Graphics.DrawString("Bicolor 55", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor60 = True Then
                        e.Graphics.DrawString("Bicolor 60", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor65 = True Then
                        e.Graphics.DrawString("Bicolor 65", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor70 = True Then
                        e.Graphics.DrawString("Bicolor 70", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor75 = True Then
                        e.Graphics.DrawString("Bicolor 75", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .AbzBiColor80 = True Then
                        e.Graphics.DrawString("Bicolor 80", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.AbzBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Abzeichen
                        Summe = Summe + Preise.AbzBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    ' ========== BiColor-Bandschnallen >= 2023
                    If .BandschnalleBicolor5 = True Then
                        ' Bicolor ribbon clasps follow the same advance-then-rule pattern and add
                        ' BandschnalleBicolor for each ticked level.
                        e.Graphics.DrawString("BandschnalleBiColor 5", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor10 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 10", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor15 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 15", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor20 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 20", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor25 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 25", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor30 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 30", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor35 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 35", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor40 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 40", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor45 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 45", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor50 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 50", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor55 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 55", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor60 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 60", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor65 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 65", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor70 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 70", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor75 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 75", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                    If .BandschnalleBicolor80 = True Then
                        e.Graphics.DrawString("BandschnalleBiColor 80", pr.Font12, pr.FColor, PX, PY)
                        pr.Right(Format(Preise.BandschnalleBicolor, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Bi-Color-Bandschnallen
                        Summe = Summe + Preise.BandschnalleBicolor
                        PY = PY + 6
                        pr.LineH(PX - 5, PY, 160, e)
                    End If
                End With
                ' ========= Vereinspauschale
                If .flag_Gast = False And DSA.Vereinspauschale_erw > 0 Then ' Vereinbeitrag berechnen
                    ' This flag_Gast test reads Erwerber(DS) again because the Bestellungen block
                    ' has closed. The member fee also applies when a free certificate was issued:
                    ' Summe is 0 but byUrkunde 2 still prints the fee row and makes Summe equal
                    ' the fee. The fee row advances 5 mm and has no rule.
                    If Summe > 0 Or (Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4) Then 'Pauschale nur, wenn Leistungen erbracht wurden
                        e.Graphics.DrawString("Unkostenbeitrag für Mitglieder:", pr.Font10B, pr.FColor, PX + 40, PY)
                        pr.Right(Format(DSA.Vereinspauschale_erw, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Vereinspauschale
                        Summe = Summe + DSA.Vereinspauschale_erw
                        PY = PY + 5
                    End If
                End If
                ' The guest fee row is printed and enters the total only if something else was
                ' charged, or when byAK is below 7 with the youth-free flag and a zero total.
                ' Example: Urkunde_Erw 5.00 plus fee 2.00 gives 7.00; with nothing else charged
                ' and byAK 7 or more, no fee row is printed and the total stays 0.00.
                If .flag_Gast = True And DSA.Pauschale_Gäste_erw > 0 And (Summe > 0 Or (.byAK < 7 And DSA.flag_Jugend_Kostenfrei_LSB = True)) Then ' Vereinbeitrag   berechnen
                    ' Once this row is printed, the fee is shown here and the code below adds it
                    ' to Summe.
                    e.Graphics.DrawString("Unkostenbeitrag für Gäste:", pr.Font10B, pr.FColor, PX + 40, PY)
                    pr.Right(Format(DSA.Pauschale_Gäste_erw, "#0.00 €"), P_Artikel, PY, pr.Font12B, e) 'Preis für Vereinspauschale
                    ' The two additions exclude each other. The first needs Summe > 0, which still
                    ' holds afterwards and so blocks the second; the second needs Summe = 0.
                    ' Because the outer test demands one of those cases, the fee is added exactly
                    ' once.
                    If Summe > 0 Then
                        Summe = Summe + DSA.Pauschale_Gäste_erw
                    End If
                    If (.byAK < 7 And DSA.flag_Jugend_Kostenfrei_LSB = True And Summe = 0) Then
                        Summe = Summe + DSA.Pauschale_Gäste_erw
                    End If
                    PY = PY + 5
                End If
                ' Total is right-aligned 3 mm below the last row and double-ruled at PY+9 and
                ' PY+10 from x 120. Example: with PY at 150 the total sits at 153 and the rules at
                ' 159 and 160.
                pr.Right(Format(Summe, "#0.00 €"), P_Artikel, PY + 3, pr.Font12B, e)
                pr.LineH(P_Artikel - 30, PY + 9, 40, e)
                pr.LineH(P_Artikel - 30, PY + 10, 40, e)
                End If
            End With
            'Brieftext
            '------------------------
            PY = 185 'Anfang Brieftext
            ' Reset from the article indent of 30 so the body, closing and bank lines use the 15
            ' mm margin again.
            PX = 15
            ' Free invoice text starts at 185 when the box is not empty and rdb_rechnung is
            ' checked; line breaks inside the text are drawn as separate lines.
            If tb_Brief_Rechnung.Text <> "" And rdb_rechnung.Checked Then
                Text = tb_Brief_Rechnung.Text
                e.Graphics.DrawString(Text, pr.Font12, pr.FColor, PX, PY)

            End If
            ' Default bank block position: lines at 258, 263 and 268 unless the letter branch
            ' moves it up.
            Dim PY_Konto As Single = 255
            If rdb_Brief.Checked Then 'Brief: die angehakten Textteile untereinander, je Zeile 5 mm
                ' Draws one paragraph at PY and then moves the shared PY down 5 mm per
                ' LF-separated line plus a 3 mm gap. Example: a three-line text starting at 185
                ' ends at 185 + 15 + 3 = 203.
                Dim Absatz = Sub(s As String)
                                 e.Graphics.DrawString(s, pr.Font12, pr.FColor, PX, PY)
                                 PY += 5 * s.Split(CChar(vbLf)).Length + 3
                             End Sub
                ' Paragraph order is fixed: text 1, info line with year and certificate, missing
                ' groups, then text 2; each one starts where the previous Absatz left PY.
                If chk_Brief_text1.Checked Then Absatz(tb_Brief_Text1.Text)
                If chk_Brief_mit_Infozeile.Checked Then Absatz("Sportabzeichen " & DSA.akt_Jahr & ": " & strUrkunde(Erwerber(DS).byUrkunde))
                ' FuncFehlende_Gruppen is evaluated for the test and again for the text; the line
                ' is skipped when it returns an empty string.
                If chk_Brief_fehlende_Disziplinen.Checked And FuncFehlende_Gruppen() <> "" Then Absatz("Es fehlen noch: " & FuncFehlende_Gruppen())
                If chk_Brief_text2.Checked Then Absatz(tb_Brief_text2.Text)
                ' In a single-line If both statements after the colon are conditional. The bank
                ' block is placed 3 mm above the current PY so its first line lands at the old PY,
                ' and 16 mm are reserved for the three lines. Example: PY 211 gives PY_Konto 208,
                ' bank lines at 211, 216 and 221, and PY continues at 227.
                If chk_Brief_mit_Konto.Checked Then PY_Konto = PY - 3 : PY += 16 'Kontodaten wie im Fuß der Rechnung
            End If
            'Kontoverbindung
            PY = Math.Max(225, PY)
            ' PY is first raised to at least 225, and the transfer request is printed only when
            ' something was charged, which only the invoice section can cause.
            If Summe > 0 Then
                If rdb_Brief_Anrede_persönlich.Checked Then
                    Text = "Bitte überweise die Summe "
                Else
                    Text = "Bitte überweisen Sie die Summe "
                End If
                e.Graphics.DrawString(Text & "auf unser Konto. Danke", pr.Font12, pr.FColor, PX, PY)
            End If

            'Unterschrift Brief
            PY = Math.Max(232, PY + 7)
            ' Closing goes to max(232, PY+7). Example: PY 225 gives 232, while a body that ended
            ' at 240 pushes it to 247. This With block has no effect on the drawing.
            With Kundendaten
                e.Graphics.DrawString("Mit sportlichem Gruß", pr.Font12, pr.FColor, PX, PY)
            End With
            ' Every Prüfer entry from 0 to maxPrüfer inclusive whose Kürzel matches the configured
            ' one has its .tif scan loaded from PfadDaten. The image is drawn 40×8 mm at PY+7 and
            ' disposed right away so the file is released. A missing file makes Image.FromFile
            ' throw.
            If chk_Brief_Unterschrift_nutzen.Checked Then 'Prüferunterschrift einsetzen
                For j As Byte = 0 To DSA.maxPrüfer
                    If Prüfer(j).Kürzel = DSA.Prüfer_Unterschrift_Brief Then

                        oImagePrüfer = System.Drawing.Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(j).Kürzel & ".tif")
                        e.Graphics.DrawImage(oImagePrüfer, PX, PY + 7, 40, 8)
                        oImagePrüfer.Dispose()

                    End If
                Next
            End If
            ' Signer name at PY+16, just below the 8 mm signature area that begins at PY+7.
            e.Graphics.DrawString(Unterschrift_Brief, pr.Font12, pr.FColor, PX, PY + 16)
            'Querlinie
            PY = PY_Konto
            ' From here PY is the bank block position, either 255 or the value set in the letter
            ' branch; only the invoice gets the full-width separator.
            If rdb_Brief_Rechnung.Checked Then pr.LineH(10, PY, 190, e)
            ' Bank lines are 5 mm apart from PY+3. The IBAN line comes from FuncIBAN_drucken
            ' applied to KontoNr, and the BIC line shows the BLZ field.
            If rdb_Brief_Rechnung.Checked Or chk_Brief_mit_Konto.Checked Then
            e.Graphics.DrawString("Bankverbindung:  " & Kundendaten.Bank, pr.Font10, pr.FColor, PX, PY + 3)
            e.Graphics.DrawString("IBAN: " & ClassProgs.FuncIBAN_drucken(Kundendaten.KontoNr), pr.Font10, pr.FColor, PX, PY + 8)
            e.Graphics.DrawString("BIC: " & Kundendaten.BLZ, pr.Font10, pr.FColor, PX, PY + 13)
            End If
            ' A single page is produced per call, so the print job ends after this page.
            e.HasMorePages = False
        End With
    End Sub


End Class
