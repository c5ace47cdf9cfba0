Imports System.Drawing.Printing
Imports System.IO
Imports Path = System.IO.Path
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Text
Imports System.Drawing.Imaging
Imports Ionic.Zip
Imports System.Security.Cryptography
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

#Region "Rückmeldung mal löschen"
    ''' <summary>
    ''' Detaches every PrintPage handler listed here from the shared Start.PD, so that the next
    ''' AddHandler leaves one layout active. AddHandler appends rather than replaces, so without
    ''' this an earlier list would also draw on each page. Removing a handler that is not attached
    ''' changes nothing, so this can run at any time. Any handler missing from this list stays
    ''' attached.
    ''' </summary>
    Sub DruckHandler_löschen()
        frm_Dateneingabe.DruckHandler_löschen()
        RemoveHandler Start.PD.PrintPage, AddressOf frm_Dateneingabe.Drucken_Leistungsnachweis
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_PK_MK_2015
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_KiLa_Liste
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_DLV_Kinder_Wertungskarte
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_KiLa_BSN_Wertungskarte
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_BSN_2022_A5
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Druck_Datensatz
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Teilnehmerukunde_DSA
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_quer
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Laufzettel_Sammel_Blanko_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_DSA
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2014_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2015_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2016_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2017_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2017_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2018_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2021_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2024_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2016_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2017_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2018_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2024_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2017_Beh_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2018_Beh_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_2021_Beh_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Prüfkarte_Gruppe_Anhang_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Schwimmnachweis_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf Sammellaufzettel_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_Sammellaufzettel_BJS
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_Sammel_Lfz_BJS_kurz
        RemoveHandler Start.PD.PrintPage, AddressOf Sammellaufzettel_GruppenPK_drucken
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Ergebnisliste
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_mögliche_Disziplinen
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_SL_Zeitergebnis
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_SL_dreiVersuche
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_SL_Steinstossen
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_SL_Zonenweitsprung
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_SL_Hochsprung
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_SL_Zielwurf
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_Bestenliste_einzeln
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Prüfdatum
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Abschlussbericht
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Abschlussbericht_biColor
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Abschlussbericht_Familie
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_alle_gemachten_Disziplinen
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Startnummernliste
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Riegenliste
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Datenschutzerklärung
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_Bestenliste_gesamt
        RemoveHandler Start.PD.PrintPage, AddressOf Drucken_Startnummer
        RemoveHandler Start.PD.PrintPage, AddressOf Druck_Bedingungen
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.drucken_Datenschutzerklärung_beh
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Buch
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_ALROVIK_2022_A5
        RemoveHandler Start.PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Dradavik
    End Sub
#End Region
#Region "Rückmeldungen comboboxen"
    ''' <summary>
    ''' Sets up the shared Start.PD and opens a fresh preview of it. The handler attached beforehand
    ''' draws the pages. A page value of 0 selects landscape and any other value portrait. Dokument
    ''' becomes the document name and the preview title.
    ''' </summary>
    Private Sub Druck_auslösen(Dokument As String, page As Byte)
        ' Reset so that the counter starts from 0 for each new document.
        lgStartlistenNr = 0

        Dim PD As PrintDocument = Start.PD

        PD.DocumentName = Dokument
        PD.PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False 'Hochformat
        If page = 0 Then PD.DefaultPageSettings.Landscape = True 'Querformat

        If chk_Duplexdruck.Checked = True Then
            PD.PrinterSettings.Duplex = Printing.Duplex.Horizontal
        Else
            PD.PrinterSettings.Duplex = Printing.Duplex.Simplex
        End If

        ' Only the local reference is cleared. The settings above stay on Start.PD, which the
        ' preview and Print both use.
        PD = Nothing

        ' Each call disposes the previous dialog and builds a new one, so no earlier window state
        ' carries over.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog

        With PrintPreviewDialog1
            .WindowState = FormWindowState.Maximized
            .Size = New System.Drawing.Size(Start.PrintviewWidth, Start.printviewHeight)
            .Text = Start.PD.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = Start.PD

            ' The preview already runs the PrintPage handler through the whole document, and Print
            ' runs it a second time. Page handlers must therefore reset their own row and page
            ' counters when a document ends, as the Catch blocks of the two lists below do.
            ' Printing happens only when the dialog returns OK.
            If .ShowDialog() = DialogResult.OK Then Start.PD.Print()
        End With

    End Sub
#End Region
#Region "Listen NEU"

    ''' <summary>
    ''' Handlers are cleared before the result-list handler is attached, and only then does the
    ''' preview open.
    ''' </summary>
    Private Sub Druck_ErgebnislisteSportwerte(sender As Object, e As EventArgs) Handles btn_Ergebnisliste.Click

        Reset_Schalter_Listenauswahl()
        DruckHandler_löschen()
        AddHandler Start.PD.PrintPage, AddressOf Druck_Ergebnisliste
        ' Both values of flag_DruckmitPrüferdaten lead to the same call: a landscape document with
        ' an empty name.
        If flag_DruckmitPrüferdaten = True Then
            Druck_auslösen("", 0)
        Else
            Druck_auslösen("", 0)
        End If
    End Sub
#End Region
#Region "alte Rückmeldung lösche"
    ''' <summary>
    ''' Keeps flag_DruckmitPrüferdaten equal to the check box state. Druck_ErgebnislisteSportwerte
    ''' reads the flag.
    ''' </summary>
    Private Sub chk_mit_Prüfer_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Ergebnislisten_mit_Prüferdaten.CheckedChanged

        flag_DruckmitPrüferdaten = False
        If chk_Ergebnislisten_mit_Prüferdaten.Checked = True Then
            flag_DruckmitPrüferdaten = True
        End If

    End Sub
    ''' <summary>
    ''' Row index into DaGr_Namen that is kept across PrintPage calls, so each page resumes at the
    ''' row where the previous page stopped. It returns to 0 only when the list runs out.
    ''' </summary>
    Dim z As Integer
    ''' <summary>
    ''' Page counter that is passed to the header and raised by one per page. It is reset together
    ''' with z at the end of the document.
    ''' </summary>
    Dim aa As Integer
    ''' <summary>
    ''' Upper-case first letter of the last printed Nachname. A letter heading is drawn only when
    ''' this letter changes. It is not reset at the end of a document.
    ''' </summary>
    Dim ab As String
    ''' <summary>
    ''' PrintPage handler that prints one block for each participant of DaGr_Namen who has at least
    ''' one row in frm_Dateneingabe.DaGr_beste_Disziplinen. The block shows personal data on the
    ''' left and, in four 62 mm columns, each group's disciplines with the stored results.
    ''' Participants without such a row are skipped.
    ''' </summary>
    Private Sub Druck_alle_gemachten_Disziplinen(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim k As Integer
        Dim ID As Integer
        Dim zeile As String
        Dim strProg(200) As String
        Dim art As Byte = 18

        ClassDSA.Drucken_Kopf(e, 16, aa, strFilterGS & "  " & strFilterAK & "  - " & strFilterSpartenfürDruck, "alle gemachten Disziplinen")

        ClassDSA.DemoDruck(e, True, False)
        ' Reads column 5 of each line into strProg. The first line is split and the second is read
        ' and dropped, so data starts with the third line. Any failure is swallowed and the page
        ' is drawn anyway, for example a missing file, a line with fewer than six fields or more
        ' than 201 data lines.
        Dim Datei As String = ProgVariablen.PfadDaten & "Verbandsabzeichen.csv"
        Dim objReader As StreamReader

        Try
            objReader = My.Computer.FileSystem.OpenTextFileReader(Datei, System.Text.Encoding.Default)
            zeile = objReader.ReadLine
            Dim strteile() As String
            strteile = Split(zeile, ";")
            zeile = objReader.ReadLine
            Do Until objReader.EndOfStream = True

                strteile = Split(objReader.ReadLine, ";")
                strProg(k) = strteile(5)
                k += 1
            Loop
            objReader.Close()
        Catch ex As Exception

        End Try


        PX = 15
        Dim gp As Graphics = e.Graphics
        ' All coordinates below are in millimetres.
        gp.PageUnit = GraphicsUnit.Millimeter
        aa = aa + 1

        ' Starts at the stored z. The bound is RowCount, one past the last row, so the read in the
        ' Try fails there. That failure, not the loop bound, ends the document.
        For z = z To DaGr_Namen.RowCount
            Try
                ID = DaGr_Namen(0, z).Value
            Catch ex As Exception
                e.HasMorePages = False
                z = 0
                aa = 0
                Exit Sub
            End Try
            ' The page is full. Leaving the loop keeps z at this unprinted row, so the next page
            ' begins with it.
            If PY > 190 Then
                Exit For
            End If

            Dim flag As Boolean = False

            ' The first row whose column 0 equals ID marks the participant for printing. That
            ' match also calls Wertedatei_zum_DS_setzen before the condition tables are read
            ' below. With flag_Behindertenwerte_vorhanden set, it also draws the icon and class
            ' text left of the block.
            For i = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount - 1

                If CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, i).Value) = ID Then
                    flag = True
                    ClassDSA.Wertedatei_zum_DS_setzen(ID)
                    If flag_Behindertenwerte_vorhanden = True Then

                        e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), 15, PY + 15)

                        e.Graphics.DrawString("Kl.: " & strBehKl, pr.Font10, pr.FColor, 19, PY + 16.0!)
                    End If
                    Exit For
                End If

            Next

            If flag = True Then
                Dim lJahr As Integer = 0
                Dim by As Byte = 0

                ' The age is only a difference of years: 2024 - 2010 gives 14, whatever the
                ' birthday. The resulting by is the age index used for strBedingungBronze below.
                lJahr = DSA.akt_Jahr - Erwerber(ID).dtGeburt.Year

                by = ClassDSA.ByAK_feststellen(lJahr)

                PX = 15
                ' Nachname must not be empty, since Substring(0, 1) throws on an empty string
                ' outside any Try.
                If UCase(Erwerber(ID).Nachname.Substring(0, 1)) <> ab Then

                    ab = UCase(Erwerber(ID).Nachname.Substring(0, 1))
                    e.Graphics.DrawString(ab, pr.Font10B, pr.FColor, PX - 5.0!, PY)

                End If
                ' Names longer than art (18) characters drop to the smaller font.
                If Len(Erwerber(ID).Nachname) > art Then
                    gp.DrawString(Erwerber(ID).Nachname & ",", pr.Font6, pr.FColor, PX, PY)
                Else
                    gp.DrawString(Erwerber(ID).Nachname & ",", pr.Font8, pr.FColor, PX, PY)
                End If
                gp.DrawString(Erwerber(ID).Vorname, pr.Font8, pr.FColor, PX, PY + 3.0!)
                ' Only byUrkunde values 1 to 6 print a certificate text, drawn 10 mm further left.
                If Erwerber(ID).byUrkunde > 0 And Erwerber(ID).byUrkunde < 7 Then
                    gp.DrawString(strUrkunde(Erwerber(ID).byUrkunde), pr.Font8, pr.FColor, PX - 10, PY + 5.0!)
                End If
                gp.DrawString(Erwerber(ID).dtGeburt.ToString("d") & " /" & Erwerber(ID).intAlter, pr.Font8, pr.FColor, PX, PY + 6.0!)
                gp.DrawString(Erwerber(ID).AK, pr.Font8, pr.FColor, PX, PY + 9.0!)

                ' From age 18 the adult DSA count is shown, and up to 17 the youth count. zeile is
                ' reused here as scratch text.
                If Erwerber(ID).intAlter > 17 Then
                    zeile = Erwerber(ID).byDSAsErw
                Else
                    zeile = Erwerber(ID).byDSAsJug
                End If

                gp.DrawString("DSA´s: " & zeile, pr.Font8, pr.FColor, PX + 14.0!, PY + 9.0!)
                If Erwerber(ID).bySchwimmnachweisOK = 1 Then

                    gp.DrawString("SN: " & CStr(Erwerber(ID).intSchwimmnachweis_bis), pr.Font8, pr.FColor, PX, PY + 12.0!)

                Else

                    gp.DrawString("SN: -", pr.Font8, pr.FColor, PX, PY + 12.0!)

                End If

                ' Group columns start at x = 62 mm and move 62 mm per group: 62, 124, 186 and 248.
                PX = 62
                Dim z1 As Single = PY
                ' b ends as the largest number of disciplines listed in any one group, and it sets
                ' the block height below.
                Dim b As Integer = 0
                Dim c As Integer
                For i As Integer = 1 To 4 'Max 4 Disziplinengruppen

                    ' flag now marks whether this group's GOLD line was drawn. The line therefore
                    ' appears at most once per group, and only if the gender has at least one
                    ' discipline in that group.
                    flag = False
                    Dim z2 As Single = z1
                    c = 0
                    For j As Integer = 0 To maxDisziplinen(Erwerber(ID).byGeschlecht)
                        If byGruppe(Erwerber(ID).byGeschlecht, j) = i Then
                            Select Case i

                                Case 1

                                    ' A discipline number from 150 to 199 draws the GOLD line;
                                    ' group 2 uses 250 to 299, and so on. The line goes 20 mm left
                                    ' of the column's PX.
                                    If Sportwerte(ID).intDisziplinNr1 >= 150 And Sportwerte(ID).intDisziplinNr1 <= 199 And flag = False Then
                                        flag = True
                                        e.Graphics.DrawString(Sportwerte(ID).Disziplin1 & "  " & "GOLD", pr.Font6B, pr.FColor, PX - 20, z2)
                                        z2 = z2 + 2.5

                                    End If

                                Case 2
                                    If Sportwerte(ID).intDisziplinNr2 >= 250 And Sportwerte(ID).intDisziplinNr2 <= 299 And flag = False Then
                                        flag = True
                                        e.Graphics.DrawString(Sportwerte(ID).Disziplin2 & "  " & "GOLD", pr.Font6B, pr.FColor, PX - 20, z2)
                                        z2 = z2 + 2.5
                                    End If

                                Case 3
                                    If Sportwerte(ID).intDisziplinNr3 >= 350 And Sportwerte(ID).intDisziplinNr3 <= 399 And flag = False Then
                                        flag = True
                                        e.Graphics.DrawString(Sportwerte(ID).Disziplin3 & "  " & "GOLD", pr.Font6B, pr.FColor, PX - 20, z2)
                                        z2 = z2 + 2.5
                                    End If
                                Case 4
                                    If Sportwerte(ID).intDisziplinNr4 >= 450 And Sportwerte(ID).intDisziplinNr4 <= 499 And flag = False Then
                                        flag = True
                                        e.Graphics.DrawString(Sportwerte(ID).Disziplin4 & "  " & "GOLD", pr.Font6B, pr.FColor, PX - 20, z2)
                                        z2 = z2 + 2.5
                                    End If

                            End Select

                        End If

                        ' A discipline is listed when it belongs to group i, is not "durch
                        ' Verband" and its bronze condition for age index by is not "x".
                        If byGruppe(Erwerber(ID).byGeschlecht, j) = i And strSportDisziplin(Erwerber(ID).byGeschlecht, j) <> "durch Verband" _
                            AndAlso strBedingungBronze(Erwerber(ID).byGeschlecht, j, by) <> "x" Then

                            pr.Right(strSportDisziplin(Erwerber(ID).byGeschlecht, j), PX, z2, pr.Font6, e)

                            c = c + 1

                            If b <= c Then b = c

                            ' Looks for this participant's row with the same group in column 1 and
                            ' the same discipline name in column 3. Column 2 is drawn at PX + 2
                            ' and column 4 at PX + 10. Only the first match is drawn, and a
                            ' discipline without a match shows just its name.
                            For l = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount - 1
                                If CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, l).Value) = ID AndAlso CDbl(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(1, l).Value) = i Then

                                    zeile = CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, l).Value)
                                    If strSportDisziplin(Erwerber(ID).byGeschlecht, j) = CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, l).Value) Then

                                        e.Graphics.DrawString(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(2, l).Value, pr.Font6B, pr.FColor, PX + 2.0!, z2)

                                        e.Graphics.DrawString(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, l).Value, pr.Font6B, pr.FColor, PX + 10.0!, z2)

                                        Exit For
                                    End If
                                End If

                            Next

                            ' Each listed discipline takes 2.5 mm, with or without a result.
                            z2 = z2 + 2.5

                        End If

                    Next
                    PX = PX + 62

                Next
                ' Block height comes from b. Up to 7 disciplines give 16 mm; more give 21 mm plus
                ' 1 mm per extra discipline, so b = 9 gives 23 mm.
                If b > 7 Then
                    PY = PY + 21 + (b - 7)
                Else
                    PY = PY + 16
                End If

                pr.LineH(10.0!, PY - 0.5, 276, e)
            End If

        Next z
        ' After the loop, more pages are always requested. The document ends only through the
        ' Catch above.
        e.HasMorePages = True

        gp = Nothing

    End Sub
    ''' <summary>
    ''' Row index into DaGr_Namen for Drucken_KiLa_Liste. It is kept across pages like z and reset
    ''' to 0 when the list ends.
    ''' </summary>
    Dim ac As Integer
    ''' <summary>
    ''' PrintPage handler that lists each participant whose Gruppe1 is "KiLa" and whose
    ''' byDSAgesperrt is 0, one 6 mm row each. A row holds start number, Riege, Klasse, the derived
    ''' age class and discipline count, the name and positions for eight 21 mm cells.
    ''' </summary>
    Private Sub Drucken_KiLa_Liste(sender As Object, e As PrintPageEventArgs)
        Dim bx As Integer
        Dim s As Integer
        Dim alter As Integer

        ClassDSA.Drucken_Kopf(e, 30, bx, strFilterGS & "  " & strFilterAK & "  - " & strFilterSpartenfürDruck, "KiLa-Liste")

        ClassDSA.DemoDruck(e, True, False)


        ' Each page starts its rows at y = 32 mm. With 6 mm per row and a break above 190, rows
        ' sit at 32, 38 … 188, so a page holds 27.
        PY = 32
        PX = 10
        Dim gp As Graphics = e.Graphics
        gp.PageUnit = GraphicsUnit.Millimeter
        bx = bx + 1
        ' Uses the same resume-and-end scheme as Druck_alle_gemachten_Disziplinen: ac starts at
        ' the stored row, and the failing read past the last row ends the document and resets ac.
        For ac = ac To DaGr_Namen.RowCount
            Try
                s = DaGr_Namen(0, ac).Value
            Catch ex As Exception
                e.HasMorePages = False
                bx = 0
                ac = 0
                s = 0
                Exit Sub
            End Try
            ' Other participants are skipped without using space. The page-full check below
            ' applies only to listed rows.
            If Erwerber(s).Gruppe1 = "KiLa" And Erwerber(s).byDSAgesperrt = 0 Then
                If PY > 190 Then
                    Exit For
                End If
                alter = 0
                alter = DSA.akt_Jahr - Erwerber(s).dtGeburt.Year
                Dim ak As Byte = ClassDSA.ByAK_feststellen(alter)

                ' Age class and discipline count come from the text of AK, tried in this order:
                ' "8-9" gives U 10 with 4, "10-11" gives U 12 with 5 and "12-13" gives U 14 with
                ' 6. Any other AK keeps U 8 with 3, while an AK containing "10-11" prints U 12 and
                ' 5.
                Dim altersklasse As String = "U 8"
                Dim Anzahl_Disziplinen As Integer = 3
                If Erwerber(s).AK.Contains("8-9") = True Then
                    altersklasse = "U 10" : Anzahl_Disziplinen = 4
                ElseIf Erwerber(s).AK.Contains("10-11") = True Then
                    altersklasse = "U 12" : Anzahl_Disziplinen = 5
                ElseIf Erwerber(s).AK.Contains("12-13") = True Then
                    altersklasse = "U 14" : Anzahl_Disziplinen = 6
                End If


                ' Column x positions are offsets from PX = 13 mm: Klasse at 28, age class at 42,
                ' count at 57 and the name at 65 mm.
                PX = 13
                pr.Right(Erwerber(s).intStNr, PX, PY, pr.Font8, e)
                pr.LineV(PX + 2.0!, PY - 8, 13, e)
                pr.Right(Erwerber(s).intRiege, PX + 10.0!, PY, pr.Font8, e)
                pr.LineV(PX + 14.0!, PY - 8, 13, e)

                gp.DrawString(Erwerber(s).Klasse, pr.Font8, pr.FColor, PX + 15.0!, PY)
                pr.LineV(PX + 28.0!, PY - 8, 13, e)
                gp.DrawString(altersklasse, pr.Font8, pr.FColor, PX + 29, PY)
                pr.LineV(PX + 37.0!, PY - 8, 13, e)
                gp.DrawString(Anzahl_Disziplinen, pr.Font8, pr.FColor, PX + 44, PY)
                pr.LineV(PX + 51.0!, PY - 8, 13, e)
                gp.DrawString(Erwerber(s).Nachname & ", " & Erwerber(s).Vorname, pr.Font8, pr.FColor, PX + 52.0!, PY)
                pr.LineV(PX + 100, PY - 8, 13, e)


                pr.LineH(PX - 5.0!, PY - 2, 275, e)


                ' The eight cells use x = PX + 50 + b, with b starting at 50 and rising by 21,
                ' which gives 113, 134 … 260 mm.
                Dim b As Integer = 50
                For i As Integer = 1 To 8

                    pr.LineV(PX + 50 + b, PY - 8, 13, e)
                    b = b + 21

                Next
                PY = PY + 6
            End If
        Next ac
        ' As in the other list, more pages are always requested. Only the Catch ends the document.
        e.HasMorePages = True

        gp = Nothing

    End Sub

#End Region
End Class
