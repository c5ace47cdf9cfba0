' Builds printed pages and starts three report print jobs for the form frm_Ausdrucke.
' Druck_Datenschutzerklärung draws a one-page consent form for the record at index DS.
' Druck_Ergebnisliste draws a result list over several pages, and Static locals carry its position
' from one PrintPage call to the next. Each button handler calls DruckHandler_löschen, attaches
' one page routine to the shared PrintDocument PD, selects the printer named in the main menu
' combo box and shows a newly created preview dialog. The family handler first checks the Erwerber
' array and fills DaGr_Serie with family representatives before attaching its routine. Layout
' positions go through the shared PX/PY fields in millimetres.
Imports System.Drawing.Printing

Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws exactly one page for Erwerber(DS), using absolute millimetre positions. The header
    ''' block starts at PY=20, and the body is placed relative to a fixed PY of 55. The page ends
    ''' with HasMorePages = False, so the PrintDocument stops after this call.
    ''' </summary>
    Public Sub Druck_Datenschutzerklärung(sender As Object, e As Printing.PrintPageEventArgs)
        Dim strSparte As String

        With ClassDSA
            ' The header gets page number 0 and an empty list title. The filter texts are joined
            ' into the subtitle line.
            .Drucken_Kopf(e, 0, 0, strFilterGS & "  " & strFilterAK & "  - " & strFilterSpartenfürDruck, "")
            .DemoDruck(e, True, False)
        End With


        strSparte = ""
        ' All coordinates below are millimetres, so PageUnit is switched before the first one is
        ' used. PX and PY are shared fields, and this routine simply overwrites them.
        PX = 15 : With e.Graphics : .PageUnit = GraphicsUnit.Millimeter : End With : PY = 20

        pr.LineH(10, PY, 190, e)
        e.Graphics.DrawString(Erwerber(DS).Titel & " " & Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, pr.Font12B, pr.FColor, PX, PY + 2)
        e.Graphics.DrawString("Datensatznummer: " & DS, pr.Font10, pr.FColor, PX + 114, PY - 5)
        e.Graphics.DrawString("ID-DOSB: " & Erwerber(DS).intID_DOSB, pr.Font10, pr.FColor, PX + 129, PY + 1)
        e.Graphics.DrawString("interne PK: " & Erwerber(DS).PKintern, pr.Font10, pr.FColor, PX + 127, PY + 5)
        pr.LineH(10, PY + 10, 190, e)
        e.Graphics.DrawString("GEBURTSDATUM: " & Erwerber(DS).dtGeburt, pr.Font10, pr.FColor, PX, PY + 12)
        ' The sport type is uppercased, and any value containing "OHNE" is printed blank. For
        ' example, "ohne Sparte" becomes "OHNE SPARTE" and then "".
        strSparte = UCase(Erwerber(DS).Sparte)
        If strSparte.Contains("OHNE") Then strSparte = ""
        e.Graphics.DrawString("SPARTE: " & strSparte, pr.Font10, pr.FColor, PX + 60, PY + 12)

        e.Graphics.DrawString("WOHNORT: " & Erwerber(DS).Ort & ", " & Erwerber(DS).Weg & ", " & Erwerber(DS).Land, pr.Font10, pr.FColor, PX, PY + 19)
        e.Graphics.DrawString("TELEFON: " & Erwerber(DS).Telefon & "                     E-Mail: " & Erwerber(DS).EMail, pr.Font10, pr.FColor, PX, PY + 26)
        pr.LineH(10, PY + 31, 190, e)

        ' PY jumps to an absolute 55 mm so the body never depends on the header block. The last
        ' text line sits at 55 + 226 = 281 mm.
        PY = 55
        e.Graphics.DrawString("Datenschutzerklärung", pr.Font16B, pr.FColor, PX + 55, PY)
        pr.LineH(65, PY + 6, 70, e)

        e.Graphics.DrawString("An persönlichen Daten werden im PELVAREL-Programm erfasst und gespeichert:" & lf2 &
                              "Nachname, Vorname, Geburtsdatum, Geschlecht, Behinderungsklasse," & vbLf &
                              "wenn vorhanden auch: Adressdaten, Telefonnummer, E-Mail-Adresse," & vbLf &
                              "sowie die erbrachten Sportleistungen für die Bundesjugendspiele," & vbLf &
                              "das Deutsche Sportabzeichen und den DLV-Mehrkampf.", pr.Font12, pr.FColor, PX, PY + 10)

        e.Graphics.DrawString("Die erfassten Daten werden nur für die erforderlichen:" & vbLf &
                              "-  Abrechnungen" & vbLf &
                              "-  Mitteilungen" & vbLf &
                              "-  statistische Zwecken" & vbLf &
                              "-  zur Erstellung der Urkunde" & vbLf &
                              "an den DOSB, seinen Landessportbünden und deren Unterorganisationen weitergegeben" & vbLf &
                              "und dort gespeichert." & lf2 &
                              "Eine Weitergabe an Dritte ist ausgeschlossen.", pr.Font12, pr.FColor, PX, PY + 45)

        pr.LineH(10, PY + 90, 190, e)
        pr.LineH(10, PY + 91, 190, e)

        e.Graphics.DrawString("Ich stimme der Weitergabe meiner Daten wie o.a.", pr.Font12, pr.FColor, PX, PY + 94)
        ' The 5 × 5 mm tick box needs Integer coordinates, hence the CInt. With PX=15 and PY=55 it
        ' lands at (115, 149), between the two halves of the sentence.
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(PX) + 100, CInt(PY) + 94, 5, 5))
        e.Graphics.DrawString("an weiterführenden Schulen zu.", pr.Font12, pr.FColor, PX + 110, PY + 94)

        e.Graphics.DrawString("Ebenso," & vbLf &
                              "der Veröffentlichung von Bildern, im Zusammenhang mit dem ""Deutschen Sportabzeichen"", in", pr.Font12, pr.FColor, PX, PY + 105)
        ' Two tick boxes sit 10 mm in from the text margin, at y = 172 and 183 mm, for newspapers
        ' and for social media.
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(PX) + 10, CInt(PY) + 117, 5, 5))
        e.Graphics.DrawString("Zeitungen", pr.Font12, pr.FColor, PX + 20, PY + 117)
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(PX) + 10, CInt(PY) + 128, 5, 5))
        e.Graphics.DrawString("in sozialen Medien, wie ""Facebook"", ""Instagram"", ""WhatsApp""", pr.Font12, pr.FColor, PX + 20, PY + 128)


        pr.LineH(10, PY + 138, 190, e)
        pr.LineH(10, PY + 139, 190, e)

        ' The signature block shows the customer's place followed by a blank date line. There are
        ' two name/signature lines: one for the person and one for a legal representative.
        e.Graphics.DrawString(Kundendaten.Ort & " den,", pr.Font12, pr.FColor, PX, PY + 142)
        pr.LineH(52, PY + 148, 80, e)
        pr.LineH(PX - 5, PY + 160, 190, e)
        e.Graphics.DrawString(">>>", pr.Font12, pr.FColor, PX + 95, PY + 155)
        e.Graphics.DrawString("Name in Druckbuchstaben                                                                                                                Unterschrift", pr.Font8, pr.FColor, PX, PY + 163)
        pr.LineH(PX - 5, PY + 172, 200, e)
        e.Graphics.DrawString("Bei nichtrechtsfähigen Personen ist die Einwilligung zur o.a. Datenweitergabe" & vbLf &
                              "und Speicherung eines gesetzlichen Vertreters erforderlich.", pr.Font12, pr.FColor, PX, PY + 175)
        pr.LineH(PX - 5, PY + 200, 200, e)
        e.Graphics.DrawString(">>>", pr.Font12, pr.FColor, PX + 95, PY + 195)
        e.Graphics.DrawString("Name in Druckbuchstaben                                                                                                                Unterschrift", pr.Font8, pr.FColor, PX, PY + 203)
        e.Graphics.DrawString("Die Zustimmung kann jederzeit, mit Wirkung für die Zukunft, widerrufen werden.", pr.Font12B, pr.FColor, PX, PY + 220)
        ' The revocation address is assembled from the stored customer data: organisation,
        ' postcode, town and street.
        e.Graphics.DrawString("Der Widerruf ist zu richten an: " & Kundendaten.Organisation & " " & Kundendaten.PLZ & " " & Kundendaten.Ort & ", " & Kundendaten.Weg, pr.Font10, pr.FColor, PX, PY + 226)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Called once per printed page. The Static locals keep the next grid row, the page counter and
    ''' the last initial letter between calls. On the final call all three are reset, so the next
    ''' print job starts at row 0 again. PY is not assigned before the loop here, so each page's
    ''' starting height comes from outside this method.
    ''' </summary>
    Private Sub Druck_Ergebnisliste(sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim byMaxFont As Byte = 18
        Dim sngZeilenabstand As Single
        Dim intDatensatz As Integer
        Dim strDisziplin As String
        Static DaGr_Namen_Datensatz As Integer
        Static intSeitenNr As Integer
        Static alpha As String

        With ClassDSA
            ' The page number is passed before it is incremented, so the first page passes 0, the
            ' second 1, and so on.
            .Drucken_Kopf(e, 4, intSeitenNr, strFilterGS & "  " & strFilterAK & "  - " & strFilterSpartenfürDruck, strListenbezeichnung)
            .DemoDruck(e, True, False)
        End With

        PX = 15 : e.Graphics.PageUnit = GraphicsUnit.Millimeter

        intSeitenNr += 1
        ' The static counter doubles as the loop variable, so each page resumes at the row where
        ' the previous page stopped. The bound includes RowCount itself, and that index acts as an
        ' end marker. It is reached only after rows 0 to RowCount-1 have been drawn. With zero
        ' rows it is hit at once and only the header prints.
        For DaGr_Namen_Datensatz = DaGr_Namen_Datensatz To DaGr_Namen.RowCount
            sngZeilenabstand = 5
            If DaGr_Namen_Datensatz = DaGr_Namen.RowCount Then
                e.HasMorePages = False
                DaGr_Namen_Datensatz = 0
                intSeitenNr = 0
                alpha = ""
                Exit Sub
            End If
            ' The height check runs before anything is drawn for the row. A row that would start
            ' below 190 mm stays in the counter and is printed first on the next page.
            If PY > 190 Then Exit For
            ' Column 0 of DaGr_Namen holds the index into Erwerber and Sportwerte.
            intDatensatz = DaGr_Namen.Item(0, DaGr_Namen_Datensatz).Value
            ' Records are grouped by the uppercased first letter of the surname. When the letter
            ' changes it is printed in the margin and the row moves down 5 mm. Because alpha is
            ' Static, a group that continues onto a new page gets no repeated letter. Substring(0,
            ' 1) needs a non-empty surname.
            If UCase(Erwerber(intDatensatz).Nachname.Substring(0, 1)) <> alpha Then
                alpha = UCase(Erwerber(intDatensatz).Nachname.Substring(0, 1))
                e.Graphics.DrawString(alpha, pr.Font10B, pr.FColor, PX - 3, PY + 2)
                PY += 5
            End If
            pr.Right(CStr(intDatensatz), PX, PY + 2, pr.Font8, e)

            With e.Graphics
                ' A disability class above 0 adds image 0 from frm_Status.ImageList1 at the left
                ' edge, plus the class text looked up in strBehindertenklasse.
                If Erwerber(intDatensatz).byBehindert > 0 Then
                    .DrawImage(frm_Status.ImageList1.Images(0), 5, PY + 3) : .DrawString(strBehindertenklasse(Erwerber(intDatensatz).byBehindert), pr.Font8B, pr.FColor, 9, PY + 5)
                End If

                If Erwerber(intDatensatz).flag_Gast Then .DrawString("Gast", pr.Font7, pr.FColor, PX - 5, PY + 6)

                ' Surnames longer than byMaxFont (18 characters) switch to the 6-pt font so they
                ' stay inside the column. The same limit is applied to discipline names below.
                If Len(Erwerber(intDatensatz).Nachname) > byMaxFont Then
                    .DrawString(Erwerber(intDatensatz).Nachname, pr.Font6, pr.FColor, PX, PY + 2)
                Else
                    .DrawString(Erwerber(intDatensatz).Nachname, pr.Font8, pr.FColor, PX, PY + 2)
                End If
                .DrawString(Erwerber(intDatensatz).Vorname, pr.Font8, pr.FColor, PX + 2, PY + sngZeilenabstand)

                ' With names-only printing, just the age is shown. Otherwise the birth date in
                ' short date format, "/", the age, and a stacked address and phone block at PX+80
                ' are printed.
                If Einstellungen.flag_nur_Namen_drucken = True Then
                    .DrawString(CStr(Erwerber(intDatensatz).intAlter) & " Jahre", pr.Font8, pr.FColor, PX + 30, PY + 2)
                Else
                    .DrawString(Erwerber(intDatensatz).dtGeburt.ToString("d") & " /" & Erwerber(intDatensatz).intAlter, pr.Font8, pr.FColor, PX + 30, PY + 2)
                    .DrawString(Erwerber(intDatensatz).Ort, pr.Font6, pr.FColor, PX + 80, PY + 2)
                    .DrawString(Erwerber(intDatensatz).Weg, pr.Font6, pr.FColor, PX + 80, PY + 4)
                    .DrawString(Erwerber(intDatensatz).Telefon, pr.Font6, pr.FColor, PX + 80, PY + 6)
                End If
                .DrawString(Erwerber(intDatensatz).AK, pr.Font8, pr.FColor, PX + 30, PY + sngZeilenabstand)
                ' Only a value of exactly 1 counts as a valid swimming proof and shows its year.
                ' Any other value prints "fehlt" in bold.
                If Erwerber(intDatensatz).bySchwimmnachweisOK = 1 Then
                    .DrawString("Schwimmna. bis: " & CStr(Erwerber(intDatensatz).intSchwimmnachweis_bis), pr.Font8, pr.FColor, PX + 50, PY + 2)
                Else
                    .DrawString("Schwimmna. fehlt", pr.Font8B, pr.FColor, PX + 50, PY + 2)
                End If
                .DrawString(FuncTE_drucken(intDatensatz), pr.Font8, pr.FColor, PX + 50, PY + sngZeilenabstand)
                ' A certificate text is printed only for values 1 to 6. Other values leave the
                ' field empty.
                If Erwerber(intDatensatz).byUrkunde > 0 And Erwerber(intDatensatz).byUrkunde < 7 Then .DrawString(strUrkunde(Erwerber(intDatensatz).byUrkunde), pr.Font9B, pr.FColor, PX + 112, PY + 2)
                ' People over 17 use the adult badge count and younger people the youth count. The
                ' printed number is the count plus one, so byDSAsErw = 3 prints "4. DSA".
                If Erwerber(intDatensatz).intAlter > 17 Then
                    .DrawString(CStr(Erwerber(intDatensatz).byDSAsErw + 1) & ". DSA", pr.Font8, pr.FColor, PX + 112, PY + sngZeilenabstand)
                Else
                    .DrawString(CStr(Erwerber(intDatensatz).byDSAsJug + 1) & ". DSA", pr.Font8, pr.FColor, PX + 112, PY + sngZeilenabstand)
                End If

                ' Four discipline columns start at PX+130, 166, 202 and 238, each 36 mm apart. The
                ' level abbreviation sits 5 mm left of each column, 2 mm lower than the name.
                ' Names containing "Turnen" are cut to 12 characters, and Math.Min keeps shorter
                ' names from throwing.
                .DrawString(strUrkAbk(Sportwerte(intDatensatz).byStufe1), pr.Font8, pr.FColor, PX + 125, PY + 4)
                strDisziplin = Sportwerte(intDatensatz).Disziplin1
                If strDisziplin.Contains("Turnen") Then strDisziplin = strDisziplin.Substring(0, Math.Min(12, strDisziplin.Length))
                If Len(strDisziplin) > byMaxFont Then
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 130, PY + 2)
                Else
                    .DrawString(strDisziplin, pr.Font8, pr.FColor, PX + 130, PY + 2)
                End If
                .DrawString(Sportwerte(intDatensatz).Wert1, pr.Font8, pr.FColor, PX + 130, PY + sngZeilenabstand)

                strDisziplin = Sportwerte(intDatensatz).Disziplin2
                If strDisziplin.Contains("Turnen") Then strDisziplin = strDisziplin.Substring(0, Math.Min(12, strDisziplin.Length))
                .DrawString(strUrkAbk(Sportwerte(intDatensatz).byStufe2), pr.Font8, pr.FColor, PX + 161, PY + 4)
                If Len(strDisziplin) > byMaxFont Then
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 166, PY + 2)
                Else
                    .DrawString(strDisziplin, pr.Font8, pr.FColor, PX + 166, PY + 2)
                End If
                .DrawString(Sportwerte(intDatensatz).Wert2, pr.Font8, pr.FColor, PX + 166, PY + sngZeilenabstand)

                strDisziplin = Sportwerte(intDatensatz).Disziplin3
                If strDisziplin.Contains("Turnen") Then strDisziplin = strDisziplin.Substring(0, Math.Min(12, strDisziplin.Length))
                .DrawString(strUrkAbk(Sportwerte(intDatensatz).byStufe3), pr.Font8, pr.FColor, PX + 197, PY + 4)
                If Len(strDisziplin) > byMaxFont Then
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 202, PY + 2)
                Else
                    .DrawString(strDisziplin, pr.Font8, pr.FColor, PX + 202, PY + 2)
                End If
                .DrawString(Sportwerte(intDatensatz).Wert3, pr.Font8, pr.FColor, PX + 202, PY + sngZeilenabstand)

                strDisziplin = Sportwerte(intDatensatz).Disziplin4
                If strDisziplin.Contains("Turnen") Then strDisziplin = strDisziplin.Substring(0, Math.Min(12, strDisziplin.Length))
                .DrawString(strUrkAbk(Sportwerte(intDatensatz).byStufe4), pr.Font8, pr.FColor, PX + 233, PY + 4)
                If Len(strDisziplin) > byMaxFont Then
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 238, PY + 2)
                Else
                    .DrawString(strDisziplin, pr.Font8, pr.FColor, PX + 238, PY + 2)
                End If
                .DrawString(Sportwerte(intDatensatz).Wert4, pr.Font8, pr.FColor, PX + 238, PY + sngZeilenabstand)

                ' A separator runs across the full landscape width just under the top of each row.
                pr.LineH(10, PY + 1.6, 276, e)
                ' With examiner data, the second line moves down to 7.8 mm and each column gets
                ' date, examiner code and licence. The licence comes from the first Prüfer entry
                ' (0 to DSA.maxPrüfer) whose Kürzel matches. With no match only the date and code
                ' appear. These rows take 9 mm instead of 7 mm.
                If flag_DruckmitPrüferdaten Then
                    sngZeilenabstand = 7.8
                    strDisziplin = Sportwerte(intDatensatz).Abnahmedatum1.ToString & "  " & Sportwerte(intDatensatz).Prüfer1 & "  "
                    For z As Byte = 0 To DSA.maxPrüfer
                        If Sportwerte(intDatensatz).Prüfer1 = Prüfer(z).Kürzel Then
                            strDisziplin = strDisziplin + Prüfer(z).Lizenz : Exit For
                        End If
                    Next
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 130, PY + sngZeilenabstand)

                    strDisziplin = Sportwerte(intDatensatz).Abnahmedatum2 & "  " & Sportwerte(intDatensatz).Prüfer2 & "  "
                    For z As Byte = 0 To DSA.maxPrüfer
                        If Sportwerte(intDatensatz).Prüfer2 = Prüfer(z).Kürzel Then
                            strDisziplin = strDisziplin + Prüfer(z).Lizenz : Exit For
                        End If
                    Next
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 166, PY + sngZeilenabstand)

                    strDisziplin = Sportwerte(intDatensatz).Abnahmedatum3 & "  " & Sportwerte(intDatensatz).Prüfer3 & "  "
                    For z As Byte = 0 To DSA.maxPrüfer
                        If Sportwerte(intDatensatz).Prüfer3 = Prüfer(z).Kürzel Then
                            strDisziplin = strDisziplin + Prüfer(z).Lizenz : Exit For
                        End If
                    Next
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 202, PY + sngZeilenabstand)

                    strDisziplin = Sportwerte(intDatensatz).Abnahmedatum4 & "  " & Sportwerte(intDatensatz).Prüfer4 & "  "
                    For z As Byte = 0 To DSA.maxPrüfer
                        If Sportwerte(intDatensatz).Prüfer4 = Prüfer(z).Kürzel Then
                            strDisziplin = strDisziplin + Prüfer(z).Lizenz : Exit For
                        End If
                    Next
                    .DrawString(strDisziplin, pr.Font6, pr.FColor, PX + 238, PY + sngZeilenabstand)
                    PY += 9
                Else
                    PY += 7
                End If
            End With
        Next
        ' The loop only gets here through the Exit For on a full page, because the end marker
        ' leaves with Exit Sub. True makes the PrintDocument call this routine again for the next
        ' page.
        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Attaches Druck_Abschlussbericht to PD and shows it in a preview dialog. The same sequence is
    ''' repeated by the other two buttons.
    ''' </summary>
    Private Sub btn_Bericht_Urkunden_click(sender As Object, e As EventArgs) Handles btn_Bericht_Urkunden.Click
        Reset_Schalter_Listenauswahl()

        ' Called before AddHandler on the shared PD, so the routine attached next is added to a
        ' freshly prepared document.
        DruckHandler_löschen()
        AddHandler PD.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Druck_Abschlussbericht)
        With PD
            .DocumentName = "Abschlussbericht DSA"
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
        ' The previous preview dialog is disposed and a new one is built for each report, bound to
        ' PD.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog()
        With PrintPreviewDialog1 'diese Objekteigenschaften passt Windows automatisch an, so dass den User nichts stört, wenn er eine breitere PV will
            .Size = New Size(PrintviewWidth, printviewHeight) : .Text = PD.DocumentName : .MinimumSize = New System.Drawing.Size(375, 250) : .Document = PD
            ' The real printout runs only if the preview dialog returns OK.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then PD.Print()
        End With
    End Sub

    ''' <summary>
    ''' Same flow as the certificate report, but page drawing goes to
    ''' Druck_Abschlussbericht_biColor.
    ''' </summary>
    Private Sub btn_Bericht_bicolor_Click(sender As Object, e As EventArgs) Handles btn_Bericht_bicolor.Click
        Reset_Schalter_Listenauswahl()

        DruckHandler_löschen()
        AddHandler PD.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Druck_Abschlussbericht_biColor)
        With PD
            .DocumentName = "Abschlussbericht_biColor"
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog()
        With PrintPreviewDialog1 'diese Objekteigenschaften passt Windows automatisch an, so dass den User nichts stört, wenn er eine breitere PV will
            .Size = New Size(PrintviewWidth, printviewHeight) : .Text = PD.DocumentName : .MinimumSize = New System.Drawing.Size(375, 250) : .Document = PD
            If .ShowDialog = Windows.Forms.DialogResult.OK Then PD.Print()
        End With
    End Sub

    ''' <summary>
    ''' Validates family data, lists the printable family representatives in DaGr_Serie sorted by
    ''' name, and then previews the family report.
    ''' </summary>
    Private Sub btn_Bericht_Familien_Click(sender As Object, e As EventArgs) Handles btn_Bericht_Familien.Click
        Reset_Schalter_Listenauswahl()
        Reset_Schalter()
        grp_Filter.Visible = False : grp_Auswahllisten.Visible = False

        Dim flag_istkeinSecurity As Boolean, flag_FamilofürDruckerstelltgefunden As Boolean
        Dim strMeldung As String, intFami As Integer
        Dim intDS As Integer

        DruckHandler_löschen()
        strMeldung = "Es gibt gesperrte Datensätze in Familien," & vbLf &
                     "die nicht gedruckt werden." & lf2

        ' Scans every record slot from 0 to DSA.maxDimDaten and collects locked records
        ' (byGesperrt = 1) that belong to a family. The warning appears only if at least one is
        ' found.
        For intDS = 0 To DSA.maxDimDaten
            With Erwerber(intDS)
                If .byGesperrt = 1 And .byFamilie > 0 Then strMeldung = strMeldung & .Nachname & ", " & .Vorname & vbLf : flag_istkeinSecurity = True
            End With
        Next
        If flag_istkeinSecurity Then MsgBox(strMeldung, MsgBoxStyle.Exclamation, "Hinweis")

        ' Checks family numbers 1 to 127. A family that has members but no representative is
        ' appended to the message. For example, if family 5 has two members and neither is
        ' flagged, "Nr.: 5" is added. The inner loop stops at the first representative found.
        strMeldung = "In Familie:"
        intFami = 1
        Do
            flag_istkeinSecurity = False : flag_FamilofürDruckerstelltgefunden = False
            For intDatensatz As Integer = 0 To DSA.maxDimDaten
                With Erwerber(intDatensatz)
                    If .byFamilie = intFami Then
                        flag_istkeinSecurity = True
                        If .flag_Familienvertreter Then flag_FamilofürDruckerstelltgefunden = True : Exit For
                    End If
                End With
            Next
            If flag_istkeinSecurity = True And flag_FamilofürDruckerstelltgefunden = False Then strMeldung = strMeldung & vbLf & "Nr.: " & CStr(intFami)
            intFami += 1
        Loop Until intFami > 127
        ' The message is shown only if at least one family number was appended to the initial
        ' text.
        If strMeldung <> "In Familie:" Then MsgBox(vbLf & strMeldung & lf2 & "fehlt der Familienvertreter", MsgBoxStyle.Exclamation, "Hinweis")

        ' One grid row is added per representative, holding the record index, "Nachname, Vorname"
        ' and the family number. Records with surname "|" and locked records are skipped.
        DaGr_Serie.Rows.Clear()
        For intDatensatz As Integer = 0 To DSA.maxDimDaten 'auf Kopfdatensätze prüfen
            With Erwerber(intDatensatz)
                If .Nachname <> "|" And .byFamilie > 0 And .byGesperrt = 0 And .flag_Familienvertreter Then
                    DaGr_Serie.Rows.Add(intDatensatz, .Nachname & ", " & .Vorname, .byFamilie)
                End If
            End With
        Next

        ' With no representatives the method returns before any page handler is attached to PD.
        If DaGr_Serie.Rows.Count = 0 Then
            MsgBox("es gibt keine Familien im Datenbestand", MsgBoxStyle.Information, strPI) : Exit Sub
        End If
        ' Sorting by column 1 orders the families alphabetically by the representative's name.
        DaGr_Serie.Sort(DaGr_Serie.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        AddHandler PD.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Druck_Abschlussbericht_Familie)
        With PD
            .DocumentName = "Abschlussbericht_Familie"
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog()
        With PrintPreviewDialog1 'diese Objekteigenschaften passt Windows automatisch an, so dass den User nichts stört, wenn er eine breitere PV will
            .Size = New Size(PrintviewWidth, printviewHeight) : .Text = PD.DocumentName : .MinimumSize = New System.Drawing.Size(375, 250) : .Document = PD
            If .ShowDialog = Windows.Forms.DialogResult.OK Then PD.Print()
        End With
    End Sub

End Class
