' Builds a one-page A4 cost note as a PDF from the orders currently visible in the order grid,
' saves it to the given path and opens it. Kostennote_PDF first walks the visible grid rows, looks
' up each order record and buyer by the number in column 1, and tallies certificates, badges,
' buckle clasps and the sixteen bicolor grades into local counters. When flag_Dokument_Drucken is
' set, the same pass also stamps those orders as ordered today. It then draws the header, the
' organisation and contact block, and three priced sections with PDFsharp, adding each section's
' amount to a running total that is printed last. Vertical placement is one running offset
' advanced after each line, while horizontal positions are fractions of the page width.
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp


Partial Public Class frm_Bestellungen
    Inherits Form

    ''' <summary>
    ''' The rows billed are the rows visible in the grid, so the current filter decides what the
    ''' note contains; hidden rows are skipped entirely. pfad must be a writable file path, because
    ''' the document is saved there and the same path is then passed to Process.Start. Besides
    ''' producing the PDF, the method sets flag_StatusBestellungen_Change. When printing, it also
    ''' writes the order date and the Bestellt flag into the order records.
    ''' </summary>
    Sub Kostennote_PDF(pfad As String)

        ' The flag is cleared here and set again inside the loop, so afterwards it is True only
        ' when at least one visible row was processed. With an empty or fully filtered grid it
        ' stays False.
        flag_StatusBestellungen_Change = False

        Dim pr As Double

        ' Anzahl Abzeichen Erwachsen Bronze, Silber, Gold
        Dim nr_Abz_Gold_E As Integer
        Dim nr_Abz_Silber_E As Integer
        Dim nr_Abz_Bronze_E As Integer

        ' Anzahl Abzeichen Erwachsen beantragt Bronze, Silber, Gold (auch wenn nur beantragt, noch nicht bezahlt)
        Dim nr_Abz_Gold_E_beantragt As Integer
        Dim nr_Abz_Silber_E_beantragt As Integer
        Dim nr_Abz_Bronze_E_beantragt As Integer

        ' Anzahl Abzeichen Jugend Bronze, Silber, Gold
        Dim nr_Abz_Gold_J As Integer
        Dim nr_Abz_Silber_J As Integer
        Dim nr_Abz_Bronze_J As Integer

        ' Anzahl Abzeichen Jugend für die Abzeichen_Jugend Bronze, Silber, Gold
        Dim nr_Abz_Gold_Ju As Integer
        Dim nr_Abz_Silber_Ju As Integer
        Dim nr_Abz_Bronze_Ju As Integer

        ' Anzahl Bandchnallen Bronze, Silber, Gold
        Dim nr_Bsch_Gold_E As Integer
        Dim nr_Bsch_Silber_E As Integer
        Dim nr_Bsch_Bronze_E As Integer

        ' Anzahl Abzeichen Bicolor
        Dim nr_Abz_Bicolor(15) As Integer
        ' Anzahl Bandschnallen Bicolor
        Dim nr_Bsch_Bicolor(15) As Integer

        ' RowCount includes rows hidden by the filter; the Visible test below is what restricts
        ' the tally to the filtered view.
        For i As Integer = 0 To DaGr_Bestellungen.RowCount - 1 Step 1
            If DaGr_Bestellungen.Rows(i).Visible = True Then

                ' DS is not a local variable, so after the loop it still holds the number of the
                ' last visible row. The same number indexes both Bestellungen and Erwerber.
                DS = DaGr_Bestellungen.Item(1, i).Value ' Für einen ausgefilterten datensatz muss zuerst die DS Nummer geholt werden

                flag_StatusBestellungen_Change = True

                ' Beim Drucken gleich Datum setzen
                If flag_Dokument_Drucken = True Then
                    ' With flag_Dokument_Drucken set, each visible row is marked as ordered today,
                    ' in grid column 8 and in the record. This happens before the PDF is built, so
                    ' if drawing or saving throws later, the rows stay marked without a file.
                    DaGr_Bestellungen.Item(8, i).Value = Date.Today
                    Bestellungen(DS).dtBestelltam = Date.Today
                    Bestellungen(DS).Bestellt = True

                End If

                ' intAlter > 17 puts buyers aged 18 and over into the adult branch, while a
                ' 17-year-old is counted as youth. Each visible row lands in exactly one of the
                ' two branches.
                If Erwerber(DS).intAlter > 17 Then

                    ' Erwachsenern

                    ' Anzahl Abzeichen je Sorte ( auch falls bereits alles bezahlt ist)
                    If DaGr_Bestellungen.Item(13, i).Value.ToString = "Bronze" Then
                        ' Column 13 holds the badge level as text. The comparison is exact and
                        ' case-sensitive, so any other value, such as an empty cell or a different
                        ' spelling, adds to none of the three tallies. These requested counts
                        ' later drive the adult certificate charge.
                        nr_Abz_Bronze_E_beantragt = nr_Abz_Bronze_E_beantragt + 1
                    End If
                    If DaGr_Bestellungen.Item(13, i).Value.ToString = "Silber" Then
                        nr_Abz_Silber_E_beantragt = nr_Abz_Silber_E_beantragt + 1
                    End If
                    If DaGr_Bestellungen.Item(13, i).Value.ToString = "Gold" Then
                        nr_Abz_Gold_E_beantragt = nr_Abz_Gold_E_beantragt + 1
                    End If

                    ' Anzahl Abzeichen je Sorte, nur falls noch nicht bezahlt
                    If Bestellungen(DS).AbzBronzeErw = True Then
                        ' Unlike the column-13 tallies above, these counts come from the record's
                        ' flags. An adult whose badge flag is not set therefore adds a certificate
                        ' but no badge charge. Example: two adults with "Gold" in column 13, only
                        ' one of them with AbzGoldErw set, give nr_Abz_Gold_E_beantragt = 2 and
                        ' nr_Abz_Gold_E = 1.
                        nr_Abz_Bronze_E = nr_Abz_Bronze_E + 1 ' Anzahl Abzeichen je Sorte
                    End If
                    If Bestellungen(DS).AbzSilberErw = True Then
                        nr_Abz_Silber_E = nr_Abz_Silber_E + 1
                    End If
                    If Bestellungen(DS).AbzGoldErw = True Then
                        nr_Abz_Gold_E = nr_Abz_Gold_E + 1
                    End If


                Else

                    ' Jugendlichen
                    ' Anzahl Abzeichen je Sorte, gleich, egal ob bereits bezahlt oder nicht ( z.B. Sammelpositionen für das Ausfüllen für die KN und die Urkunden)
                    If DaGr_Bestellungen.Item(13, i).Value.ToString = "Bronze" Then
                        ' Youth counts use only column 13, so they come out the same whether or
                        ' not the item is paid. They feed both the youth certificate count and its
                        ' price.
                        nr_Abz_Bronze_J = nr_Abz_Bronze_J + 1
                    End If
                    If DaGr_Bestellungen.Item(13, i).Value.ToString = "Silber" Then
                        nr_Abz_Silber_J = nr_Abz_Silber_J + 1
                    End If
                    If DaGr_Bestellungen.Item(13, i).Value.ToString = "Gold" Then
                        nr_Abz_Gold_J = nr_Abz_Gold_J + 1
                    End If

                    ' Anzahl Abzeichen je Sorte für die Abzeichen_Jugend
                    If DSA.flag_Abz_auch_für_Jugendliche = False Then
                        ' Without the flag, the _Ju counters are overwritten on every youth row
                        ' with the running _J totals, so after the loop they equal the final youth
                        ' counts. With the flag set, they are counted independently from the
                        ' record's youth badge flags.
                        nr_Abz_Bronze_Ju = nr_Abz_Bronze_J
                        nr_Abz_Silber_Ju = nr_Abz_Silber_J
                        nr_Abz_Gold_Ju = nr_Abz_Gold_J
                    Else
                        If Bestellungen(DS).AbzBronzeJug = True Then
                            nr_Abz_Bronze_Ju = nr_Abz_Bronze_Ju + 1 ' Anzahl Abzeichen je Sorte
                        End If
                        If Bestellungen(DS).AbzSilberJug = True Then
                            nr_Abz_Silber_Ju = nr_Abz_Silber_Ju + 1
                        End If
                        If Bestellungen(DS).AbzGoldJug = True Then
                            nr_Abz_Gold_Ju = nr_Abz_Gold_Ju + 1
                        End If

                    End If

                End If

                ' Anzahl Bandschnallen je Sorte
                If Bestellungen(DS).BandschnalleBronze = True Then
                    ' Buckle clasps are counted for every visible row regardless of age. The three
                    ' levels are tallied independently, so one record can add to more than one
                    ' level.
                    nr_Bsch_Bronze_E = nr_Bsch_Bronze_E + 1

                End If
                If Bestellungen(DS).BandschnalleSilber = True Then
                    nr_Bsch_Silber_E = nr_Bsch_Silber_E + 1
                End If
                If Bestellungen(DS).BandschnalleGold = True Then
                    nr_Bsch_Gold_E = nr_Bsch_Gold_E + 1
                End If


                ' Anzahl Abzeichenbicolor je Sorte

                If Bestellungen(DS).AbzBiColor5 = True Then
                    ' The bicolor flags map to array slots in steps of five: AbzBiColor5 goes to
                    ' index 0, AbzBiColor10 to index 1, and so on up to AbzBiColor80 at index 15.
                    ' The drawing loop further down rebuilds the grade number as ix * 5 + 5, so
                    ' this mapping and that formula must stay in step.
                    nr_Abz_Bicolor(0) += 1
                End If
                If Bestellungen(DS).AbzBiColor10 = True Then
                    nr_Abz_Bicolor(1) += 1
                End If
                If Bestellungen(DS).AbzBiColor15 = True Then
                    nr_Abz_Bicolor(2) += 1
                End If
                If Bestellungen(DS).AbzBiColor20 = True Then
                    nr_Abz_Bicolor(3) += 1
                End If
                If Bestellungen(DS).AbzBiColor25 = True Then
                    nr_Abz_Bicolor(4) += 1
                End If
                If Bestellungen(DS).AbzBiColor30 = True Then
                    nr_Abz_Bicolor(5) += 1
                End If
                If Bestellungen(DS).AbzBiColor35 = True Then
                    nr_Abz_Bicolor(6) += 1
                End If
                If Bestellungen(DS).AbzBiColor40 = True Then
                    nr_Abz_Bicolor(7) += 1
                End If
                If Bestellungen(DS).AbzBiColor45 = True Then
                    nr_Abz_Bicolor(8) += 1
                End If
                If Bestellungen(DS).AbzBiColor50 = True Then
                    nr_Abz_Bicolor(9) += 1
                End If
                If Bestellungen(DS).AbzBiColor55 = True Then
                    nr_Abz_Bicolor(10) += 1
                End If
                If Bestellungen(DS).AbzBiColor60 = True Then
                    nr_Abz_Bicolor(11) += 1
                End If
                If Bestellungen(DS).AbzBiColor65 = True Then
                    nr_Abz_Bicolor(12) += 1
                End If
                If Bestellungen(DS).AbzBiColor70 = True Then
                    nr_Abz_Bicolor(13) += 1
                End If
                If Bestellungen(DS).AbzBiColor75 = True Then
                    nr_Abz_Bicolor(14) += 1
                End If
                If Bestellungen(DS).AbzBiColor80 = True Then
                    nr_Abz_Bicolor(15) += 1
                End If

                ' Anzahl Bandschnallenbicolor je Sorte
                If Bestellungen(DS).BandschnalleBicolor5 = True Then
                    ' This uses the same index mapping as the bicolor badges, with
                    ' BandschnalleBicolor5 at 0 up to BandschnalleBicolor80 at 15. Each flag is
                    ' checked on its own, so one record can fill several slots.
                    nr_Bsch_Bicolor(0) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor10 = True Then
                    nr_Bsch_Bicolor(1) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor15 = True Then
                    nr_Bsch_Bicolor(2) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor20 = True Then
                    nr_Bsch_Bicolor(3) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor25 = True Then
                    nr_Bsch_Bicolor(4) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor30 = True Then
                    nr_Bsch_Bicolor(5) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor35 = True Then
                    nr_Bsch_Bicolor(6) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor40 = True Then
                    nr_Bsch_Bicolor(7) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor45 = True Then
                    nr_Bsch_Bicolor(8) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor50 = True Then
                    nr_Bsch_Bicolor(9) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor55 = True Then
                    nr_Bsch_Bicolor(10) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor60 = True Then
                    nr_Bsch_Bicolor(11) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor65 = True Then
                    nr_Bsch_Bicolor(12) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor70 = True Then
                    nr_Bsch_Bicolor(13) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor75 = True Then
                    nr_Bsch_Bicolor(14) += 1
                End If
                If Bestellungen(DS).BandschnalleBicolor80 = True Then
                    nr_Bsch_Bicolor(15) += 1
                End If


            End If
        Next

        'aufbau Pdf
        Dim pdf_Doc As PdfDocument = New PdfDocument
        ' The author field takes the cashier name from the customer data. These fields set only
        ' the document metadata and do not appear on the page.
        pdf_Doc.Info.Title = "Kostennote"
        pdf_Doc.Info.Author = Kundendaten.Name_Kassierer
        pdf_Doc.Info.Subject = "Kostennote"
        pdf_Doc.Info.Keywords = "Kostennote, Deutsches Sportabzeichen"

        ' first Page add
        Dim pdfp_Page As PdfPage = pdf_Doc.AddPage
        ' An A4 portrait page in PDFsharp is about 595 by 842 points. Every absolute offset below,
        ' including the top offset and the fixed underline coordinates, is measured in these
        ' points.
        pdfp_Page.Size = PageSize.A4
        pdfp_Page.Orientation = PageOrientation.Portrait

        ' erstellte PDF für das durchblättern aufrufen
        Dim gxp_PDF As XGraphics = XGraphics.FromPdfPage(pdfp_Page)

        ' XFont funktioniert nur über GDI+ Schriften
        ' XFont kommt immer erst nach Konstruktor
        If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PdfSharp.Snippets.Font.FailsafeFontResolver()
        ' Fonts are requested by family name, and the resolver set just above supplies the actual
        ' faces. Bold 12 is used for headings and section amounts, regular 12 for contact lines,
        ' and Courier New 10 for the aligned count and amount columns.
        Dim xf_00 As New XFont("Arial", 12, XFontStyleEx.Bold)
        Dim xf_01 As New XFont("Arial", 12, XFontStyleEx.Regular)

        Dim xf_03 As New XFont("Courier new", 10, XFontStyleEx.Regular)
        Dim xf_04 As New XFont("Courier new", 9, XFontStyleEx.Regular)

        Dim Rand_oben As Double, Rand_links As Double, Spalte_2_links As Double

        ' Only the horizontal values are fractions of the width. Rand_oben is an absolute y
        ' position in points: it starts at 2% of the page height, about 16.8 on A4, and grows
        ' after each drawn line. Spalte_2_links = 0.10, so indented text starts at about 59.5
        ' points.
        Rand_oben = pdfp_Page.Height.Value * 0.02
        Rand_links = 0.05 ' Angabe als Anteil der Seitenbreite
        Spalte_2_links = Rand_links + 0.05

        Dim delta_Jahr As Integer
        Dim Ausdruck As String, Ausdruck_Arbeits As String, Ueberschrift As String
        Dim layout As XSize

        delta_Jahr = 0

        Ausdruck = "DSA  "
        Ueberschrift = "DEUTSCHES SPORTABZEICHEN   "

        ' How the heading is chosen: BJS mode takes precedence over everything else. Otherwise MK
        ' mode uses the list-field name, prefixed by the custom heading when that option is on and
        ' the heading is not empty. Failing both, DSA mode replaces the default only when the
        ' custom heading is set. In MK and DSA mode the chosen text becomes Ueberschrift, and
        ' Ausdruck is not printed on its own.
        If DSA.flag_BJS_Modus = True Then
            Ausdruck = "BJS  "
            Ueberschrift = "BUNDESJUGENDSPIELE   "
        Else
            If DSA.flag_MK_Modus = True Then
                If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
                    Ausdruck = DSA.MK_Überschrift_Ausdrucke & "    " & Start.strMK_Bezeichnung_aus_Listfeld & "  "
                    ' kann auch bei BJS genutzt werden
                Else
                    Ausdruck = Start.strMK_Bezeichnung_aus_Listfeld & "  "
                End If
                Ueberschrift = Ausdruck
            Else
                If DSA.flag_DSA_Modus = True Then
                    If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
                        Ausdruck = DSA.MK_Überschrift_Ausdrucke & " "
                        Ueberschrift = Ausdruck
                    End If
                End If
            End If

        End If

        If flag_nächstes_Jahr_drucken = True Then delta_Jahr = 1

        ' The parentheses make the addition happen before the concatenation. With akt_Jahr = N,
        ' the heading therefore ends in N, or in N + 1 when flag_nächstes_Jahr_drucken is set.
        Ausdruck_Arbeits = Ueberschrift & (DSA.akt_Jahr + delta_Jahr)

        ' MeasureString returns the exact box a string needs, and each DrawString below uses a
        ' rectangle of that size. As a result, text never wraps, and its position alone decides
        ' the alignment.
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)

        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Rand_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = Start.strDatum_für_Ausdrucke

        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        ' This is right-aligned: the box starts at 95% of the width minus the text width, so its
        ' right edge sits on the right margin. Example: a 120-point date on A4 starts at 565.25 -
        ' 120 = 445.25. The date shares the heading's row because Rand_oben has not moved yet.
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                                           New XRect(pdfp_Page.Width.Value * (1 - Rand_links) - layout.Width, _
                                                     Rand_oben, _
                                           layout.Width, layout.Height), _
                                           XStringFormats.TopLeft)

        ' Advancing by the last measured height moves down to the next row. The heading and the
        ' date use the same font, so their heights match.
        Rand_oben = Rand_oben + layout.Height
        Ausdruck_Arbeits = Kundendaten.Organisation
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)

        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Rand_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)


        ' The separator gets 2.5 line heights of space before it and 1.5 after it. These
        ' multipliers are the only vertical spacing, so changing any of them shifts everything
        ' below.
        Rand_oben = Rand_oben + layout.Height * 2.5
        '-----Linien Trennung Organisation

        gxp_PDF.DrawLine(XPens.LightGray, pdfp_Page.Width.Value * Rand_links, Rand_oben, pdfp_Page.Width.Value * (1 - Rand_links), Rand_oben)

        Rand_oben = Rand_oben + layout.Height * 1.5

        Ausdruck_Arbeits = "Filter:  alle"
        ' Later assignments override earlier ones; with neither radio button checked the text
        ' stays "Filter:  alle". This label only names the filter, while the counts themselves
        ' come from row visibility.
        If rdb_nur_Erwachsene.Checked = True Then Ausdruck_Arbeits = "Filter: nur Erw."
        If rdb_nur_Jugendliche.Checked = True Then Ausdruck_Arbeits = "Filter: nur Jug."
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)

        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                New XRect(pdfp_Page.Width.Value * (1 - Rand_links) - layout.Width, Rand_oben, layout.Width, layout.Height), XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Kostenträger:  " & Kundendaten.Organisation

        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)

        ' This is drawn at the same height as the filter label but in the left column, so the two
        ' share one row.
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Rand_oben = Rand_oben + layout.Height
        Ausdruck_Arbeits = Kundendaten.Name_Kassierer
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_01, XStringFormats.TopLeft)

        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_01, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Rand_oben = Rand_oben + layout.Height

        If DSA.flag_Jugend_Kostenfrei_LSB = True Then

            Ausdruck_Arbeits = "Kinder u. Jugend kostenfrei"
            layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)

            ' This is drawn at 60% of the width without advancing Rand_oben. It therefore shares
            ' its row with the address line drawn next in the left column.
            gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                       New XRect(pdfp_Page.Width.Value * 0.6, Rand_oben, _
                                          layout.Width, layout.Height), _
                                           XStringFormats.TopLeft)

        End If

        Ausdruck_Arbeits = Kundendaten.PLZ & " " & Kundendaten.Ort & ", " & Kundendaten.Weg
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_01, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_01, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Rand_oben = Rand_oben + layout.Height

        Ausdruck_Arbeits = Kundendaten.Telefon & "    Mail: " & Kundendaten.EMail
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_01, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_01, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Dim Urkunde_J As Double ' Preis
        Rand_oben = Rand_oben + layout.Height * 3

        ' Korrektur von Urkundenpreise_Jugendliche_auch_retten_T lt. BSS erfolgt später, die Kostennote muss mit dem echt organisierten Preisen kalkuliert werden
        Urkunde_J = Start.Preise.Urkunde_Jug
        ' When youth participation is free of charge, the youth certificate price becomes 0 for
        ' this note only. The youth counts are still printed, so that section shows quantities
        ' with a zero amount.
        If DSA.flag_Jugend_Kostenfrei_LSB = True Then
            Urkunde_J = 0
        End If

        Dim Anzahl_U_E As Integer
        Dim Anzahl_U_J As Integer

        ' Certificate counts use the column-13 tallies. Every visible row with a recognised level
        ' is therefore charged a certificate, even if its badge is already paid. Adults use the
        ' requested counts and youths the _J counts.
        Anzahl_U_E = nr_Abz_Bronze_E_beantragt + nr_Abz_Silber_E_beantragt + nr_Abz_Gold_E_beantragt
        Anzahl_U_J = nr_Abz_Bronze_J + nr_Abz_Silber_J + nr_Abz_Gold_J

        Dim Spalte_1_2 As Double
        Dim Spalte_1_rechts As Double
        Dim Spalte_3_4 As Double

        ' Column positions as fractions of the width: Spalte_1_rechts = 0.24 and Spalte_3_4 = 0.59
        ' are the right edges of the count lines in the left and right blocks. The " = amount"
        ' texts start exactly at those edges, and Spalte_1_2 = 0.45 is where the right block's
        ' headings begin.
        Spalte_1_2 = 0.45
        Spalte_1_rechts = Spalte_2_links + 0.14
        Spalte_3_4 = Spalte_1_2 + 0.14

        ' Urkunden Erwachsene
        Ausdruck_Arbeits = "URKUNDEN Erwachsene"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' Urkunden + Abzeichen Jugend
        Ausdruck_Arbeits = "URKUNDEN + Abzeichen Jugend"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_2, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' Bronze
        Rand_oben = Rand_oben + layout.Height
        ' "#00" pads to at least two digits, so 5 prints as "05" and 123 as "123". The text is
        ' right-aligned to Spalte_1_rechts so the digits line up across Bronze, Silber and Gold.
        Ausdruck_Arbeits = "Bronze:  " & Format(nr_Abz_Bronze_E_beantragt, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Bronze:  " & Format(nr_Abz_Bronze_J, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        'Silber
        Rand_oben = Rand_oben + layout.Height
        Ausdruck_Arbeits = "Silber:  " & Format(nr_Abz_Silber_E_beantragt, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Silber:  " & Format(nr_Abz_Silber_J, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        'Gold
        Rand_oben = Rand_oben + layout.Height
        Ausdruck_Arbeits = "Gold:  " & Format(nr_Abz_Gold_E_beantragt, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Gold:  " & Format(nr_Abz_Gold_J, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Rand_oben = Rand_oben + layout.Height * 1.5

        gxp_PDF.DrawLine(XPens.LightGray, pdfp_Page.Width.Value * Rand_links, Rand_oben, pdfp_Page.Width.Value * (1 - Rand_links), Rand_oben)

        'Summenzeile  Urkunden
        Rand_oben = Rand_oben + layout.Height * 0.5
        ' This is the adult certificate amount, starting at the column where the counts end.
        ' "00.00 €" forces two integer digits, so 7.5 prints as "07.50 €", with the decimal
        ' separator taken from the current culture.
        Ausdruck_Arbeits = " = " & Format(Anzahl_U_E * Preise.Urkunde_Erw, "00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' This sits on the same row as the amount and ends at the x where the amount begins, so
        ' the pair reads as one line, for example "Summe:  04 = 10.00 €".
        Ausdruck_Arbeits = "Summe:  " & Format(Anzahl_U_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)


        Ausdruck_Arbeits = " = " & Format(Anzahl_U_J * Urkunde_J, "00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Summe:  " & Format(Anzahl_U_J, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' pr holds the running total for the Gesamtsumme. This first part is adult certificates
        ' times Preise.Urkunde_Erw plus youth certificates times Urkunde_J. Example: 4 adults at
        ' 2.50 and 6 youths at 0 give 10.00.
        pr = Anzahl_U_E * Preise.Urkunde_Erw + Anzahl_U_J * Urkunde_J

        'Summenzeile Preis Urkunden
        Ausdruck_Arbeits = Format(Anzahl_U_E * Preise.Urkunde_Erw + Anzahl_U_J * Urkunde_J, "00.00 €")
        ' The section amount is recomputed with the same formula instead of reading pr, so the two
        ' expressions must be changed together. It is right-aligned at the right margin in the
        ' bold font.
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * (1 - Rand_links) - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' Abzeichen 
        Rand_oben = Rand_oben + layout.Height * 2

        Dim Anzahl_AbzBrSiGo_Erw As Integer
        Dim Anzahl_BandBrSiGo As Integer

        ' Adult badges use the record-flag counts, not the column-13 counts, so only flagged
        ' badges are charged. Buckle clasps include all ages. Badges and buckle clasps each have a
        ' single price shared by bronze, silver and gold.
        Anzahl_AbzBrSiGo_Erw = nr_Abz_Bronze_E + nr_Abz_Silber_E + nr_Abz_Gold_E
        Anzahl_BandBrSiGo = nr_Bsch_Bronze_E + nr_Bsch_Silber_E + nr_Bsch_Gold_E

        'Überschrift Abzeichen Erw
        Ausdruck_Arbeits = "Abzeichen Erwachsene"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' Bandschnallen
        Ausdruck_Arbeits = "Bandschnallen"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_2, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' Bronze
        Rand_oben = Rand_oben + layout.Height
        ' Left block lists adult badges, right block buckle clasps, each right-aligned to its
        ' column edge as in the certificate section.
        Ausdruck_Arbeits = "Bronze:  " & Format(nr_Abz_Bronze_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Bronze:  " & Format(nr_Bsch_Bronze_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        'Silber
        Rand_oben = Rand_oben + layout.Height
        Ausdruck_Arbeits = "Silber:  " & Format(nr_Abz_Silber_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Silber:  " & Format(nr_Bsch_Silber_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        'Gold
        Rand_oben = Rand_oben + layout.Height
        Ausdruck_Arbeits = "Gold:  " & Format(nr_Abz_Gold_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Gold:  " & Format(nr_Bsch_Gold_E, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)


        Rand_oben = Rand_oben + layout.Height * 1.5

        gxp_PDF.DrawLine(XPens.LightGray, pdfp_Page.Width.Value * Rand_links, Rand_oben, pdfp_Page.Width.Value * (1 - Rand_links), Rand_oben)

        'Summenzeile  Abzeichen
        Rand_oben = Rand_oben + layout.Height * 0.5
        ' The badge amount is the total adult badge count times Preise.AbzBrSiGo. It starts where
        ' the count column ends, just like the certificate line above.
        Ausdruck_Arbeits = " = " & Format(Anzahl_AbzBrSiGo_Erw * Preise.AbzBrSiGo, "00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Summe:  " & Format(Anzahl_AbzBrSiGo_Erw, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_rechts - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = " = " & Format(Anzahl_BandBrSiGo * Preise.BandschnalleBrSiGo, "00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Summe:  " & Format(Anzahl_BandBrSiGo, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4 - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' This adds badges and buckle clasps to the running total; the next lines recompute the
        ' same sum for display.
        pr = pr + Anzahl_AbzBrSiGo_Erw * Preise.AbzBrSiGo + Anzahl_BandBrSiGo * Preise.BandschnalleBrSiGo

        'Summenzeile Preis Abzeichen und Bandschnallen
        Ausdruck_Arbeits = Format(Anzahl_AbzBrSiGo_Erw * Preise.AbzBrSiGo + Anzahl_BandBrSiGo * Preise.BandschnalleBrSiGo, "00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * (1 - Rand_links) - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)
        ' Bicolor

        Dim Anzahl_BiColor_Abz As Integer
        Dim Anzahl_BiColor_Bandschnalle As Integer

        Rand_oben = Rand_oben + layout.Height * 2

        Anzahl_BiColor_Abz = 0
        Anzahl_BiColor_Bandschnalle = 0
        Dim Spalte_3_4_Einheiten As Double
        Dim Spalte_3_4_Preise As Double

        ' The bicolor section uses its own columns. Badge counts end at 0.35 of the width and
        ' buckle clasp counts at 0.80, while the labels start at 0.10 and 0.45.
        Spalte_3_4_Einheiten = Spalte_2_links + 0.25
        Spalte_3_4_Preise = Spalte_1_2 + 0.35

        'Überschrift Abzeichen Bicolor
        Ausdruck_Arbeits = "Abzeichenbicolor"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)


        ' Bandschnallen Bicolor
        Ausdruck_Arbeits = "Bandschnallebicolor"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_2, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Rand_oben = Rand_oben + layout.Height * 1.5

        Dim ix As Integer
        ' There are sixteen rows, one per grade. Each pass adds that grade to both totals and
        ' prints both labels. It prints a count only when the count is above zero, so empty grades
        ' show just their label.
        For ix = 0 To 15 Step 1

            Anzahl_BiColor_Abz += nr_Abz_Bicolor(ix)
            Anzahl_BiColor_Bandschnalle += nr_Bsch_Bicolor(ix)


            ' ix * 5 + 5 turns the slot back into the grade number: ix = 0 gives 5 and ix = 15
            ' gives 80. Operator precedence makes the arithmetic happen before & joins the result
            ' to the text.
            Ausdruck_Arbeits = "Abz. Bicolor " & ix * 5 + 5
            layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
            gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                       New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                          layout.Width, layout.Height), _
                                           XStringFormats.TopLeft)

            If nr_Abz_Bicolor(ix) > 0 Then ' Berechnung Einheiten
                Ausdruck_Arbeits = Format(nr_Abz_Bicolor(ix), "#0")
                layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
                gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                           New XRect(pdfp_Page.Width.Value * Spalte_3_4_Einheiten - layout.Width, Rand_oben, _
                                              layout.Width, layout.Height), _
                                               XStringFormats.TopLeft)
                ' The underline uses fixed point coordinates instead of width fractions: x from 50
                ' to 210, 11 points below the row top. It marks rows that carry a count, starting
                ' a little left of the label, which begins at about 59.5 on A4.
                gxp_PDF.DrawLine(XPens.Black, 50, Rand_oben + 11, 50 + 160, Rand_oben + 11)

            End If

            ' Bandschnalle bicolor
            Ausdruck_Arbeits = "Bandschnallebicolor " & ix * 5 + 5
            layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
            gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                       New XRect(pdfp_Page.Width.Value * Spalte_1_2, Rand_oben, _
                                          layout.Width, layout.Height), _
                                           XStringFormats.TopLeft)

            If nr_Bsch_Bicolor(ix) > 0 Then 'Berechnung Einheiten
                Ausdruck_Arbeits = Format(nr_Bsch_Bicolor(ix), "#0")
                layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
                gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                           New XRect(pdfp_Page.Width.Value * Spalte_3_4_Preise - layout.Width, Rand_oben, _
                                              layout.Width, layout.Height), _
                                               XStringFormats.TopLeft)
                ' This is the same marker for the buckle clasp column, running from x 260 to 480.
                ' Like the badge marker, it lines up under its column only on an A4-width page.
                gxp_PDF.DrawLine(XPens.Black, 210 + 50, Rand_oben + 11, 210 + 50 + 160 + 60, Rand_oben + 11)

            End If
            ' The offset advances by the height of the last measured text, which here is always an
            ' xf_03 string, so the rows are evenly spaced. All 16 rows go on the same single page,
            ' and the method never adds a second page.
            Rand_oben = Rand_oben + layout.Height * 1.5

        Next

        gxp_PDF.DrawLine(XPens.LightGray, pdfp_Page.Width.Value * Rand_links, Rand_oben, pdfp_Page.Width.Value * (1 - Rand_links), Rand_oben)
        Rand_oben = Rand_oben + layout.Height * 0.5
        Ausdruck_Arbeits = "Summe Abz. Bicolor:"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_2_links, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' "#00" pads the totals, so 3 prints as "03". The per-grade counts above use "#0", so a
        ' single digit stays single there.
        Ausdruck_Arbeits = Format(Anzahl_BiColor_Abz, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4_Einheiten - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = "Summe Bandschnalle Bicolor:"
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_1_2, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = Format(Anzahl_BiColor_Bandschnalle, "#00")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4_Preise - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)



        Rand_oben = Rand_oben + layout.Height * 1.5
        ' The literal "=  " and " €" are part of the format pattern itself. For example, 4 badges
        ' at 3.00 format as "=  12.00 €", right-aligned under the badge count column.
        Ausdruck_Arbeits = Format(Anzahl_BiColor_Abz * Preise.AbzBicolor, "=  00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4_Einheiten - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Ausdruck_Arbeits = Format(Anzahl_BiColor_Bandschnalle * Preise.BandschnalleBicolor, "=  00.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_03, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_03, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * Spalte_3_4_Preise - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        'Summenzeile Preis Bicolor
        pr = pr + Anzahl_BiColor_Bandschnalle * Preise.BandschnalleBicolor + Anzahl_BiColor_Abz * Preise.AbzBicolor
        ' The bicolor total was added to pr just above and is recomputed here for display. "#0.00
        ' €", unlike the earlier "00.00 €", does not pad to two integer digits.
        Ausdruck_Arbeits = Format(Anzahl_BiColor_Bandschnalle * Preise.BandschnalleBicolor + Anzahl_BiColor_Abz * Preise.AbzBicolor, "#0.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * (1 - Rand_links) - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        ' Preisberechnung Gesamtsumme
        Rand_oben = Rand_oben + layout.Height * 4

        ' pr is the sum of the three section amounts, so this figure matches the three bold
        ' right-hand figures added together. Example: 10.00 + 15.00 + 12.00 gives 37.00. The label
        ' text is built into the format pattern.
        Ausdruck_Arbeits = Format(pr, "Gesamtsumme =  #0.00 €")
        layout = gxp_PDF.MeasureString(Ausdruck_Arbeits, xf_00, XStringFormats.TopLeft)
        gxp_PDF.DrawString(Ausdruck_Arbeits, xf_00, XBrushes.Black, _
                   New XRect(pdfp_Page.Width.Value * (1 - Rand_links) - layout.Width, Rand_oben, _
                                      layout.Width, layout.Height), _
                                       XStringFormats.TopLeft)

        Rand_oben = Rand_oben + layout.Height * 2

        ' All drawing has to be finished before Save. The same path is then passed to
        ' Process.Start so that the finished note opens right away; any order stamping done in the
        ' loop has already happened by this point.
        pdf_Doc.Save(pfad)

        ' Falls neu erstellt wurde wird es angezeigt
        Process.Start(pfad)

    End Sub

End Class
