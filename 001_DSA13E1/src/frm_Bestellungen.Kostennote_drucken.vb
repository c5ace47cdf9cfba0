' Prints a one-page A4 cost note that totals the orders currently visible in the order grid.
' Kostennote_drucken works as a PrintPage handler in two phases. First it walks the visible grid
' rows, using each row's column 1 value as an index into Bestellungen and Erwerber, and counts
' certificates, badges and buckles by age group, medal level and bicolor step. It then draws the
' customer block, each group's counts and prices taken from Preise, and a grand total. When
' flag_Dokument_Drucken is set, the same pass also stamps the printed orders as ordered.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf


Partial Public Class frm_Bestellungen
    Inherits System.Windows.Forms.Form

#Region "- Deklarationen"

#End Region

#Region "- Kostennote PD-Dokumente"

    Sub Kostennote_drucken(sender As Object,                ' Dokument "KOSTENNOTE" (A4) drucken
                 ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' VB initialises local Integers and array elements to 0, so every print pass starts its
        ' tallies from zero and a reprint counts again from scratch.
        Dim BZU, SIU, GOU, BZA, SIA, GOA, BZR, SIR, GOR, Anz_Schnallen_Br, Anz_Schnallen_Si, Anz_Schnallen_Go As Integer
        ' Both arrays have 16 slots, index 0 to 15, one per bicolor step 5, 10, … 80; slot k holds
        ' step 5*(k+1).
        Dim DAbzBiR(15), DSchnBiR(15), AnzAbzBiBr As Integer
        Dim AbzJugBr, AbzJugSi, AbzJugGo, AnzSchnallenBiBr As Integer
        Dim iY As Integer, i As Byte
        Dim Summe_Siegerurkunden_Erw As Double, Anz_Urkunden_Erw, AnzAbz_mitBeitrag_Erw As Int32
        Dim Summe_Siegerurkunden_Jug As Double, Anz_Urkunden_Jug, AnzAbz_mitBeitrag_Jug, Anz_Schnallen_PREIS As Int32
        Dim Summe_Abzeichen, Summe_Abzeichen_Jug, SummeGes As Double
        Dim I_wert_Ändern As Single
        Dim G As Graphics
        Dim FontCourier10 As Font

        ' This flag stays False unless at least one visible row is found below, so after printing
        ' it tells the caller whether any order was processed.
        flag_StatusBestellungen_Change = False

        ' Only rows visible in the grid are counted, so the note covers exactly the rows the grid
        ' shows at print time.
        For iY = 0 To DaGr_Bestellungen.RowCount - 1   ' Gekennzeichnete Bestellungen eintragen.

            If DaGr_Bestellungen.Rows(iY).Visible Then

                ' The grid's column 1 value indexes both Bestellungen and Erwerber for the rest of
                ' this row.
                DS = CInt(DaGr_Bestellungen.Item(1, iY).Value)
                flag_StatusBestellungen_Change = True

                ' When set, this pass writes today's date into grid column 8 and marks the stored
                ' order as ordered, so printing changes data as well as drawing.
                If flag_Dokument_Drucken Then
                    DaGr_Bestellungen(8, iY).Value = Today
                    Bestellungen(DS).dtBestelltam = Today
                    Bestellungen(DS).Bestellt = True
                End If

                ' Age 18 and over counts as adult; a 17-year-old falls into the youth branch.
                If Erwerber(DS).intAlter > 17 Then ' erwachsene
                    ' Certificate level comes from the text in grid column 13 and must match
                    ' "Bronze", "Silber" or "Gold" exactly; any other text adds to no counter.
                    If DaGr_Bestellungen(13, iY).Value.ToString = "Bronze" Then BZU += 1
                    If DaGr_Bestellungen(13, iY).Value.ToString = "Silber" Then SIU += 1
                    If DaGr_Bestellungen(13, iY).Value.ToString = "Gold" Then GOU += 1
                    If Bestellungen(DS).AbzBronzeErw Then BZA += 1
                    If Bestellungen(DS).AbzSilberErw Then SIA += 1
                    If Bestellungen(DS).AbzGoldErw Then GOA += 1
                Else
                    If DaGr_Bestellungen(13, iY).Value.ToString = "Bronze" Then BZR += 1
                    If DaGr_Bestellungen(13, iY).Value.ToString = "Silber" Then SIR += 1
                    If DaGr_Bestellungen(13, iY).Value.ToString = "Gold" Then GOR += 1
                    ' Without separate youth badges, youth badge counts mirror the youth
                    ' certificate counts. They are reassigned on every youth row, and only youth
                    ' rows raise BZR, SIR and GOR, so the final values equal the final certificate
                    ' totals.
                    If Not DSA.flag_Abz_auch_für_Jugendliche Then
                        AbzJugBr = BZR
                        AbzJugSi = SIR
                        AbzJugGo = GOR
                    Else
                        If Bestellungen(DS).AbzBronzeJug Then AbzJugBr += 1
                        If Bestellungen(DS).AbzSilberJug Then AbzJugSi += 1
                        If Bestellungen(DS).AbzGoldJug Then AbzJugGo += 1
                    End If
                End If

                ' Buckles are counted for every visible row, adult or youth, and are priced as one
                ' combined group.
                If Bestellungen(DS).BandschnalleBronze Then Anz_Schnallen_Br += 1
                If Bestellungen(DS).BandschnalleSilber Then Anz_Schnallen_Si += 1
                If Bestellungen(DS).BandschnalleGold Then Anz_Schnallen_Go += 1

                ' Each bicolor flag adds to its own slot, for example AbzBiColor25 goes to slot 4
                ' because 25 = 5*(4+1).
                If Bestellungen(DS).AbzBiColor5 Then DAbzBiR(0) += 1
                If Bestellungen(DS).AbzBiColor10 Then DAbzBiR(1) += 1
                If Bestellungen(DS).AbzBiColor15 Then DAbzBiR(2) += 1
                If Bestellungen(DS).AbzBiColor20 Then DAbzBiR(3) += 1
                If Bestellungen(DS).AbzBiColor25 Then DAbzBiR(4) += 1
                If Bestellungen(DS).AbzBiColor30 Then DAbzBiR(5) += 1
                If Bestellungen(DS).AbzBiColor35 Then DAbzBiR(6) += 1
                If Bestellungen(DS).AbzBiColor40 Then DAbzBiR(7) += 1
                If Bestellungen(DS).AbzBiColor45 Then DAbzBiR(8) += 1
                If Bestellungen(DS).AbzBiColor50 Then DAbzBiR(9) += 1
                If Bestellungen(DS).AbzBiColor55 Then DAbzBiR(10) += 1
                If Bestellungen(DS).AbzBiColor60 Then DAbzBiR(11) += 1
                If Bestellungen(DS).AbzBiColor65 Then DAbzBiR(12) += 1
                If Bestellungen(DS).AbzBiColor70 Then DAbzBiR(13) += 1
                If Bestellungen(DS).AbzBiColor75 Then DAbzBiR(14) += 1
                If Bestellungen(DS).AbzBiColor80 Then DAbzBiR(15) += 1
                If Bestellungen(DS).BandschnalleBicolor5 Then DSchnBiR(0) += 1
                If Bestellungen(DS).BandschnalleBicolor10 Then DSchnBiR(1) += 1
                If Bestellungen(DS).BandschnalleBicolor15 Then DSchnBiR(2) += 1
                If Bestellungen(DS).BandschnalleBicolor20 Then DSchnBiR(3) += 1
                If Bestellungen(DS).BandschnalleBicolor25 Then DSchnBiR(4) += 1
                If Bestellungen(DS).BandschnalleBicolor30 Then DSchnBiR(5) += 1
                If Bestellungen(DS).BandschnalleBicolor35 Then DSchnBiR(6) += 1
                If Bestellungen(DS).BandschnalleBicolor40 Then DSchnBiR(7) += 1
                If Bestellungen(DS).BandschnalleBicolor45 Then DSchnBiR(8) += 1
                If Bestellungen(DS).BandschnalleBicolor50 Then DSchnBiR(9) += 1
                If Bestellungen(DS).BandschnalleBicolor55 Then DSchnBiR(10) += 1
                If Bestellungen(DS).BandschnalleBicolor60 Then DSchnBiR(11) += 1
                If Bestellungen(DS).BandschnalleBicolor65 Then DSchnBiR(12) += 1
                If Bestellungen(DS).BandschnalleBicolor70 Then DSchnBiR(13) += 1
                If Bestellungen(DS).BandschnalleBicolor75 Then DSchnBiR(14) += 1
                If Bestellungen(DS).BandschnalleBicolor80 Then DSchnBiR(15) += 1
            End If
        Next

        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, False, False)

        G = e.Graphics
        If DSA.flag_Jugend_Kostenfrei_LSB Then ' --> LSB zahlt
            G.DrawString("Jugend kostenfrei", pr.Font12B, pr.FColor, PX + 110, PY + 15)
        End If
        pr.LineH(10, PY, 170, e)

        FontCourier10 = New System.Drawing.Font("Courier new", 10, FontStyle.Regular)

        PX = 15 : PY = 25

        ' All drawing after this line uses millimetres as coordinates.
        G.PageUnit = GraphicsUnit.Millimeter
        Dim strFilter As String = "Filter:  alle"
        If rdb_nur_Erwachsene.Checked Then strFilter = "Filter: nur Erw."
        If rdb_nur_Jugendliche.Checked Then strFilter = "Filter: nur Jug."
        G.DrawString(strFilter, pr.Font10, pr.FColor, PX + 150, PY + 2)
        ' Me.strFilter is the form's field; the local strFilter declared above hides that name, so
        ' the qualifier is needed to print the form's value.
        G.DrawString(Me.strFilter, pr.Font9, pr.FColor, PX + 158, PY + 6)

        pr.Center("K o s t e n n o t e", PX + 88, PY - 11, pr.Font14B, e)

        G.DrawString("Kostenträger:  " + Kundendaten.Organisation, pr.Font12B, pr.FColor, PX, PY)
        G.DrawString(Kundendaten.Name_Kassierer, pr.Font12, pr.FColor, PX, PY + 5)
        G.DrawString(Kundendaten.PLZ + " " + Kundendaten.Ort + ", " + Kundendaten.Weg, pr.Font12, pr.FColor, PX, PY + 10)
        G.DrawString(Kundendaten.Telefon + "    Mail: " + Kundendaten.EMail, pr.Font12, pr.FColor, PX, PY + 15)

        PY = 50
        ' Offset for the youth column, which is drawn 60 mm to the right of the adult column.
        I_wert_Ändern = 60

        ' Example: 3 Bronze, 2 Silber and 1 Gold adult certificates give 6, and the sum is 6 ×
        ' Preise.Urkunde_Erw.
        Anz_Urkunden_Erw = BZU + SIU + GOU
        Summe_Siegerurkunden_Erw = Anz_Urkunden_Erw * Preise.Urkunde_Erw

        AnzAbz_mitBeitrag_Erw = BZA + SIA + GOA
        ' Adult and youth badges share the single price Preise.AbzBrSiGo.
        Summe_Abzeichen = (BZA + SIA + GOA) * Preise.AbzBrSiGo
        Anz_Urkunden_Jug = BZR + SIR + GOR
        Summe_Siegerurkunden_Jug = Anz_Urkunden_Jug * Preise.Urkunde_Jug

        AnzAbz_mitBeitrag_Jug = AbzJugBr + AbzJugSi + AbzJugGo
        Summe_Abzeichen_Jug = AnzAbz_mitBeitrag_Jug * Preise.AbzBrSiGo

        ' When the youth costs are covered, youth counts are still printed but both youth money
        ' sums become 0. This also takes them out of the totals at the right edge and out of
        ' SummeGes.
        If DSA.flag_Jugend_Kostenfrei_LSB Then ' --> LSB zahlt
            Summe_Siegerurkunden_Jug = 0
            Summe_Abzeichen_Jug = 0
        End If
        G.DrawString("URKUNDEN Erwachsene", pr.Font10B, pr.FColor, PX, PY)
        ' "#00" pads to at least two digits, so 7 prints as "07", which keeps the Courier columns
        ' aligned.
        G.DrawString("Bronze:  " & Format(BZU, "#00"), FontCourier10, pr.FColor, PX, PY + 5)
        G.DrawString("Silber:  " & Format(SIU, "#00"), FontCourier10, pr.FColor, PX, PY + 10)
        G.DrawString("  Gold:  " & Format(GOU, "#00"), FontCourier10, pr.FColor, PX, PY + 15)
        pr.LineH(10, PY + 20, 175, e)
        G.DrawString(" Summe:  " & Format(Anz_Urkunden_Erw, "#00  =  "), FontCourier10, pr.FColor, PX, PY + 21)
        ' This recomputes the same value as Summe_Siegerurkunden_Erw, and "00.00 €" prints 5.5 as
        ' "05.50 €".
        pr.Right(Format(Anz_Urkunden_Erw * Preise.Urkunde_Erw, "00.00 €"), PX + 50, PY + 21, FontCourier10, e)

        G.DrawString("URKUNDEN Jugend", pr.Font10B, pr.FColor, PX + I_wert_Ändern, PY)
        G.DrawString("Bronze:  " & Format(BZR, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 5)
        G.DrawString("Silber:  " & Format(SIR, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 10)
        G.DrawString("  Gold:  " & Format(GOR, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 15)
        G.DrawString(" Summe:  " & Format(Anz_Urkunden_Jug, "#00  =  "), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 21)
        pr.Right(Format(Summe_Siegerurkunden_Jug, "00.00 €"), PX + 50 + I_wert_Ändern, PY + 21, FontCourier10, e)

        ' The combined certificate total goes in the right-hand column; the youth part is already
        ' 0 when youth is free.
        pr.Right(Format(Anz_Urkunden_Erw * Preise.Urkunde_Erw + Summe_Siegerurkunden_Jug, "00.00 €"), PX + 175, PY + 25, pr.Font12B, e)

        '• ABZEICHEN

        PY = 80

        ' The buckle count covers all ages and all three levels, so the price below is count × one
        ' unit price.
        Anz_Schnallen_PREIS = Anz_Schnallen_Br + Anz_Schnallen_Si + Anz_Schnallen_Go
        G.DrawString("Abzeichen Erwachsene", pr.Font10B, pr.FColor, PX, PY)
        G.DrawString("Bronze:  " & Format(BZA, "#00"), FontCourier10, pr.FColor, PX, PY + 5)
        G.DrawString("Silber:  " & Format(SIA, "#00"), FontCourier10, pr.FColor, PX, PY + 10)
        G.DrawString("  Gold:  " & Format(GOA, "#00"), FontCourier10, pr.FColor, PX, PY + 15)
        pr.LineH(10, PY + 20, 175, e)
        G.DrawString(" Summe:  " & Format(AnzAbz_mitBeitrag_Erw, "#00  =  "), FontCourier10, pr.FColor, PX, PY + 21)
        pr.Right(Format(AnzAbz_mitBeitrag_Erw * Preise.AbzBrSiGo, "00.00 €"), PX + 50, PY + 21, FontCourier10, e)

        G.DrawString("Abzeichen Jugend", pr.Font10B, pr.FColor, PX + I_wert_Ändern, PY)
        G.DrawString("Bronze:  " & Format(AbzJugBr, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 5)
        G.DrawString("Silber:  " & Format(AbzJugSi, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 10)
        G.DrawString("  Gold:  " & Format(AbzJugGo, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 15)
        G.DrawString(" Summe:  " & Format(AnzAbz_mitBeitrag_Jug, "#00  =  "), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 21)

        pr.Right(Format(Summe_Abzeichen_Jug, "00.00 €"), PX + 50 + I_wert_Ändern, PY + 21, FontCourier10, e)
        pr.Right(Format(Summe_Abzeichen + Summe_Abzeichen_Jug, "#00.00 €"), PX + 175, PY + 21, pr.Font12B, e)

        ' Reset to 0 so the buckle block starts at the left margin instead of the youth column.
        I_wert_Ändern = 0

        PY = 110
        G.DrawString("Bandschnallen", pr.Font10B, pr.FColor, PX + I_wert_Ändern, PY)
        G.DrawString("Bronze:  " & Format(Anz_Schnallen_Br, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 5)
        G.DrawString("Silber:  " & Format(Anz_Schnallen_Si, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 10)
        G.DrawString("  Gold:  " & Format(Anz_Schnallen_Go, "#00"), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 15)
        G.DrawString(" Summe:  " & Format(Anz_Schnallen_PREIS, "#00  *  "), FontCourier10, pr.FColor, PX + I_wert_Ändern, PY + 21)
        G.DrawString(Format(Preise.BandschnalleBrSiGo, "0.00 €"), FontCourier10, pr.FColor, PX + I_wert_Ändern + 40, PY + 21)
        pr.Right(Format(Anz_Schnallen_PREIS * Preise.BandschnalleBrSiGo, "00.00 €"), PX + 175 + I_wert_Ändern, PY + 21, pr.Font12B, e)

        ' ABZEICHEN BICOLOR

        PY = 140
        G.DrawString("Abzeichenbicolor                                                          Bandschnallebicolor", pr.Font10B, pr.FColor, PX, PY)

        iY = 6
        ' This loop draws the 16 row labels 6 units apart. The second loop below uses the same
        ' start and step, so each count lands on its label's row.
        For i = 5 To 80 Step 5
            G.DrawString("Abz. Bicolor " & i, FontCourier10, pr.FColor, PX, PY + iY)
            G.DrawString("Bandschnallebicolor " & i, FontCourier10, pr.FColor, PX + 80, PY + iY)
            iY += 6
        Next i

        iY = 6
        For I = 0 To 15
            AnzAbzBiBr = AnzAbzBiBr + DAbzBiR(I)
            AnzSchnallenBiBr = AnzSchnallenBiBr + DSchnBiR(I)
            ' A count is drawn and underlined only when it is above zero, which leaves unordered
            ' steps blank.
            If DAbzBiR(I) > 0 Then
                pr.Right(Format(DAbzBiR(I), "#0"), PX + 45, PY + iY, pr.Font10B, e)
                pr.LineH(PX, PY + 4 + iY, 47, e)
            End If
            If DSchnBiR(I) > 0 Then
                pr.Right(Format(DSchnBiR(I), "#0"), PX + 140, PY + iY, pr.Font10B, e)
                pr.LineH(PX + 80, PY + 4 + iY, 60, e)
            End If
            iY += 6
        Next I
        ' After 16 steps iY is 6 + 16 × 6 = 102, so the sum lines sit just below the last bicolor
        ' row.
        pr.LineH(10, PY + iY, 175, e)

        G.DrawString("Summe Abz. Bicolor:", FontCourier10, pr.FColor, PX, PY + iY)
        pr.Right(Format(AnzAbzBiBr, "#00"), PX + 56, PY + iY, FontCourier10, e)
        ' The text "=  " is literal inside the format string. Example: 4 badges at 2.5 print as "=
        ' 10.00 €".
        pr.Right(Format(AnzAbzBiBr * Preise.AbzBicolor, "=  00.00 €"), PX + 60, PY + iY + 6, FontCourier10, e)

        G.DrawString("Summe Bandschnalle Bicolor:", FontCourier10, pr.FColor, PX + 70, PY + iY)
        pr.Right(Format(AnzSchnallenBiBr, "#00"), PX + 145, PY + iY, FontCourier10, e)
        pr.Right(Format(AnzSchnallenBiBr * Preise.BandschnalleBicolor, "=  00.00 €"), PX + 149, PY + iY + 6, FontCourier10, e)
        pr.Right(Format(AnzSchnallenBiBr * Preise.BandschnalleBicolor + AnzAbzBiBr * Preise.AbzBicolor, "#0.00 €"), PX + 175, PY + iY + 6, pr.Font12B, e)

        ' The grand total adds each priced group once: buckles, bicolor badges and buckles, adult
        ' and youth badges, and adult and youth certificates. Youth parts are 0 when youth is
        ' free.
        SummeGes = Anz_Schnallen_PREIS * Preise.BandschnalleBrSiGo + AnzAbzBiBr * Preise.AbzBicolor + AnzSchnallenBiBr * Preise.BandschnalleBicolor + Summe_Abzeichen + Summe_Abzeichen_Jug + Summe_Siegerurkunden_Erw + Summe_Siegerurkunden_Jug
        ' The label "Gesamtsumme =" is part of the format string, so the amount is right-aligned
        ' together with its label.
        pr.Right(Format(SummeGes, "Gesamtsumme =  #0.00 €"), PX + 175, PY + iY + 21, pr.Font12B, e)

        G.DrawString("Version: " & strVersion, FontCourier10, pr.FColor, PX, PY + iY + 40)
        ' The Courier font was created in this pass and is released here; the other fonts used are
        ' not created in this method.
        FontCourier10.Dispose()

        G = Nothing

        ' The note always fits on one page, so printing ends after this call.
        e.HasMorePages = False

    End Sub

    Sub Kostennote_PDF_KSB_zahlt(ByVal pfad As String)

    End Sub

#End Region

End Class
