' Prints the lists and forms offered on the data-entry form through the shared PrintDocument PD.
' Each radio-button handler first calls DruckHandler_löschen, then attaches one PrintPage routine
' to PD, sets strDruckart as the job name and takes the printer from cbo_Drucker. The print button
' then names the document, sets A4 and calls PD.Print, after which it writes print dates and flags
' back into Erwerber(DS) and Bestellungen(DS). The list routines walk the rows of DaGr_Erwerber,
' keeping the next row index and a page counter in form fields between PrintPage calls, so a list
' spans pages until every row is used, and both values return to zero at the end. Layout is in
' millimetres, with PX and PY as the shared position.
Option Explicit On

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Druckroutinen"

    ''' <summary>
    ''' Runs the print job set up by the selected radio button and then records what was printed for
    ''' the current record DS. byDruckdokument selects the document type: type 2 needs the
    ''' super-user flag whenever login is enabled, otherwise the method stops with a message before
    ''' anything prints.
    ''' </summary>
    Private Sub btn_Drucken_Ausführen_Click(sender As Object, e As EventArgs) Handles btn_Drucken_Ausführen.Click
        If byDruckdokument = 2 Then
            If Einstellungen.LogIn = True And flag_Supernutzer = False Then
                MsgBox("Sie haben keine Berechtigung zur Erstellung" & lf2 & " - einer Urkundendatei" + ControlChars.Lf &
                       " - Einzelprüfkarte" + ControlChars.Lf & " - Gruppenprüfkarte" & lf2 & "Wenden Sie sich an Ihren Programmadministrator.", vbExclamation, strPI)
                Exit Sub
            End If
        End If
        ' Either check-card option prepares the card layout first; the variant for disabled
        ' participants is chosen when byBehindert is above zero.
        If rdb_Prüfkarte_drucken.Checked = True Or rdb_Prüfkarte_Orginal_bedrucken.Checked = True Then
            If Erwerber(DS).byBehindert > 0 Then
                Prüfkarte_behindert_drucken_vorbereitung()
            Else
                Prüfkarte_drucken_vorbereitung()
            End If
        End If

        ' The spooler job name is strDruckart alone, or strDruckart followed by "Nachname,
        ' Vorname" of the current record when flag_Dokumentname_mit_Name is set.
        If flag_Dokumentname_mit_Name = False Then
            PD.DocumentName = strDruckart
        Else
            PD.DocumentName = strDruckart & " " & Erwerber(DS).Nachname + ", " + Erwerber(DS).Vorname
        End If

        ' Seiteneinstellungen vornehmen
        If byDruckdokument = 3 Then
            ' Hier gedrehte Seite
            SetPageSize(Printing.PaperKind.A4)
            ' Both branches use A4; only type 3 forces portrait here, and every other type keeps
            ' the orientation set when its radio button was checked, which is landscape for the
            ' three lists below.
            PD.DefaultPageSettings.Landscape = False
        Else
            SetPageSize(Printing.PaperKind.A4)
        End If
        ' Print runs the attached PrintPage routine page by page and returns when the job is done;
        ' the record updates below happen only after that, so an exception from Print leaves the
        ' record unchanged.
        PD.Print()
        ' Hier entsprechende Daten in Klasseneigenschaften berichtigen.
        If byDruckdokument = 1 Then
            ' Converting today's date to text and back yields today at midnight as the Laufzettel
            ' print date.
            Erwerber(DS).dtLaufzettelgedruckt = CDate(Date.Today.ToString)
        End If
        If byDruckdokument = 2 Then
            If chk_PK_als_Laufzettel.Checked = False Then
                ' Only byUrkunde values 1 to 3 count as a printed check card: that sets its date,
                ' clears flag_verbessern and, if the order was not yet placed, marks it ordered
                ' with today's date. A checked chk_PK_als_Laufzettel instead records the print as
                ' a Laufzettel.
                If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                    Erwerber(DS).dtPrüfkartegedruckt = CDate(Date.Today.ToString)
                    Erwerber(DS).flag_verbessern = False
                    If Bestellungen(DS).Bestellt = False Then
                        Bestellungen(DS).Bestellt = True
                        Bestellungen(DS).dtBestelltam = CDate(Date.Today.ToShortDateString)
                    End If
                End If
            Else
                Erwerber(DS).dtLaufzettelgedruckt = CDate(Date.Today.ToString)
            End If

        End If
        ' The certificate date is set only for byUrkunde 1 to 3 and only when LSBNr is 7, 8 or 9;
        ' for any other LSBNr the print leaves the record unchanged.
        If byDruckdokument = 3 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
            Select Case LSBNr
                Case 7 To 9
                    Erwerber(DS).dtUrkundegedruckt = CDate(Date.Today.ToString)
            End Select
        End If
        ' Type 4 stores no date, only a flag.
        If byDruckdokument = 4 Then
            ' Merker setzen: Startnummer gedruckt
            Erwerber(DS).flag_StartNr_Gedruckt = True
        End If

    End Sub
    ''' <summary>
    ''' Prepares the address list. Removing earlier PrintPage handlers first keeps PD from running
    ''' several routines per page; then Druck_Adressenliste is attached and the job is set to
    ''' landscape on the printer chosen in cbo_Drucker.
    ''' </summary>
    Private Sub Adressenliste(sender As Object, e As EventArgs) Handles rdb_Adressenliste.CheckedChanged
        If rdb_Adressenliste.Checked = True Then

            DruckHandler_löschen()
            btn_Drucken_Ausführen.Enabled = True
            btn_Druckvorschau.Enabled = True

            AddHandler PD.PrintPage, AddressOf Druck_Adressenliste
            strDruckart = "Adressenliste"
            With PD
                .PrinterSettings.PrinterName = cbo_Drucker.Text
                .DefaultPageSettings.Landscape = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prints a single page. The blank form image fills a 215 x 305 mm frame starting 10 mm above
    ''' and left of the origin, so it reaches past all edges of an A4 sheet, and the name, birth
    ''' date and address of record DS are written over it.
    ''' </summary>
    Public Sub Druck_Gutachten_Behindert(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' Druckt ein unausgefülltes Gutachten zur Weitergabe an behinderte Meldungen
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ClassDSA.DemoDruck(e, False, False)
        Dim ziel As New Rectangle(-10, -10, 215, 305)
        Dim bild As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Gutachten_Behindert.jpg")
        e.Graphics.DrawImage(bild, ziel)
        ' The image is loaded from disk for each print and disposed right after drawing, so the
        ' file is not held open.
        bild.Dispose()

        With Erwerber(DS)
            e.Graphics.DrawString(Kundendaten.Organisation, pr.Font9, pr.FColor, 10, 5)
            ' PX_Korrektur shifts the text right, while PY_Korrektur is negated, so a positive
            ' value moves it up: with PY_Korrektur 2 the name lands at 31 mm instead of 33 mm.
            PX = 40.0F + PX_Korrektur : PY = 33.0F + PY_Korrektur * -1
            e.Graphics.DrawString(.Vorname & " " & .Nachname & "   geb. " & .dtGeburt, pr.Font12, pr.FColor, PX, PY)
            e.Graphics.DrawString(.Ort & ", " & .Weg, pr.Font10, pr.FColor, PX, PY + 8.0F)
        End With

        e.HasMorePages = False
    End Sub


#End Region


#Region "Druckroutine Adressenliste"

    ' Druck einer Liste aller Meldungen zur manuellen Kontrolle zur Abbuchung
    ' Aus der Anmeldungs/ Dateneingabe/ Anmeldeübersicht
    ' Daten aus DaGr-Erwerber aus Anmeldeübersicht gefiltert, nach flag_filter_Korrekt
    Private fk As Integer, fl As Integer, fm As String 'Hilfszählvariable für NL-Datagrid

    ''' <summary>
    ''' Prints one landscape page of the address list. fk holds the next grid row and fl the page
    ''' count passed to the header; both survive between PrintPage calls. The loop runs to RowCount
    ''' inclusive, so the pass with fk equal to RowCount ends the job and resets both to zero.
    ''' </summary>
    Private Sub Druck_Adressenliste(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 1, fl, "", "")
        ClassDSA.DemoDruck(e, True, False)
        PX = 15 : e.Graphics.PageUnit = GraphicsUnit.Millimeter : fl += 1

        Dim i As Integer
        Dim strBd As String, strSparte As String
        For fk = fk To DaGr_Erwerber.RowCount

            If fk = DaGr_Erwerber.RowCount Then
                e.HasMorePages = False
                fk = 0 : fl = 0 ' Daten-Datagrid auf Seitenanfang
                Exit Sub ' Druckausgabe beenden
            End If

            ' Once PY has passed 190 mm, the loop leaves with fk still on the unprinted row and
            ' HasMorePages True, so the next page starts with that row. If PY is 188 before a row,
            ' the row is printed, PY becomes 194 and the following row opens the next page.
            If PY > 190 Then Exit For ' Keine Fortsetzung auf der nächsten Seite

            ' Hidden rows, rows whose Nachname is exactly "|", blocked records and records without
            ' a town are skipped; column 0 of the grid holds the index into Erwerber.
            If DaGr_Erwerber.Rows(fk).Visible = True Then
                i = DaGr_Erwerber.Item(0, fk).Value

                If Erwerber(i).Nachname <> "|" And Erwerber(i).byGesperrt = 0 And Erwerber(i).Ort <> "" Then
                    ' Trennzeichen in Name gefunden
                    Select Case strSortierung
                        ' A bold letter heading is inserted whenever the first letter of the sort
                        ' field changes. fm keeps the last letter across pages, so no heading is
                        ' repeated at a page break. Any other strSortierung value prints no
                        ' headings.
                        Case "Nachname"
                            If UCase(Erwerber(i).Nachname.Substring(0, 1)) <> fm Then
                                ' Abschnitt anfügen, da Nachname beginnt mit neuem Anfangsbuchstaben
                                fm = UCase(Erwerber(i).Nachname.Substring(0, 1))
                                e.Graphics.DrawString(fm, pr.Font10B, pr.FColor, PX - 3, PY + 2)
                                PY += 5
                            End If
                        Case "Vorname"
                            If UCase(Erwerber(i).Vorname.Substring(0, 1)) <> fm Then
                                ' Abschnitt anfügen, da Vorname beginnt mit neuem Anfangsbuchstaben
                                fm = UCase(Erwerber(i).Vorname.Substring(0, 1))
                                e.Graphics.DrawString(fm, pr.Font10B, pr.FColor, PX + 30, PY + 2)
                                PY += 5
                            End If
                    End Select

                    pr.Right(i, PX, PY + 2, pr.Font8, e) ' laufende Nummer aus DaGrView vor dem Namen eintragen
                    With e.Graphics
                        ' The first image of frm_Status.ImageList1 marks disabled participants in
                        ' the left margin.
                        If Erwerber(i).byBehindert > 0 Then .DrawImage(frm_Status.ImageList1.Images(0), 5, PY + 1)
                        .DrawString(Erwerber(i).Nachname, pr.Font8, pr.FColor, PX + 2, PY + 2)
                        .DrawString(Erwerber(i).Vorname, pr.Font8, pr.FColor, PX + 30, PY + 2)
                        .DrawString(Erwerber(i).AK, pr.Font8, pr.FColor, PX + 52, PY + 2)
                        .DrawString(Erwerber(i).dtGeburt.ToString("d") & " /" & Erwerber(i).intAlter, pr.Font8, pr.FColor, PX + 65, PY + 2)
                        strSparte = Erwerber(i).Sparte
                        ' A Sparte containing "ohne" (any case) is printed as an empty field.
                        If UCase(strSparte).Contains("OHNE") Then strSparte = ""
                        .DrawString(strSparte, pr.Font8, pr.FColor, PX + 85, PY + 2)
                        ' byFamilie is printed in bold only when above zero, so a zero leaves the
                        ' column empty.
                        strBd = "" : If Erwerber(i).byFamilie > 0 Then strBd = Erwerber(i).byFamilie.ToString
                        .DrawString(strBd, pr.Font8B, pr.FColor, PX + 118, PY + 2)
                        ' Town and street share one column, drawn 2.5 mm apart inside the 6 mm
                        ' row.
                        .DrawString(Erwerber(i).Ort, pr.Font8, pr.FColor, PX + 123, PY + 1)
                        .DrawString(Erwerber(i).Weg, pr.Font8, pr.FColor, PX + 123, PY + 3.5)
                        .DrawString(Erwerber(i).Telefon, pr.Font8, pr.FColor, PX + 180, PY + 2)
                        .DrawString(Erwerber(i).EMail, pr.Font8, pr.FColor, PX + 212, PY + 2)
                        ' The separator sits just under the row, and PY then advances 6 mm to the
                        ' next row.
                        pr.LineH(10, PY + 6.5, 276, e)
                        PY += 6
                    End With
                End If
            End If
        Next
        ' Reached only through the PY limit; the end of the grid leaves through the Exit Sub
        ' above.
        e.HasMorePages = True
    End Sub

#End Region


#Region "Druckroutine Datenliste Erwerber"

    ' Druck einer Liste aller Meldungen zur manuellen Kontrolle mit MasterDaten

    Private fn As Integer, fo As Integer, fp As String 'Hilfszählvariable für NL-Datagrid

    ''' <summary>
    ''' Same set-up as the address list, attaching Druck_Datenliste under the job name Datenliste.
    ''' </summary>
    Private Sub Datenliste(sender As Object, e As EventArgs) Handles rdb_Datenliste.CheckedChanged
        If rdb_Datenliste.Checked = True Then
            DruckHandler_löschen()
            btn_Drucken_Ausführen.Enabled = True
            btn_Druckvorschau.Enabled = True

            AddHandler PD.PrintPage, AddressOf Druck_Datenliste
            strDruckart = "Datenliste"
            With PD
                .PrinterSettings.PrinterName = cbo_Drucker.Text
                .DefaultPageSettings.Landscape = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prints one page of the detailed data list with the same paging scheme as the address list,
    ''' using fn as the next row and fo as the page count. Each record takes two text lines, so rows
    ''' are 8 mm apart instead of 6. Only hidden rows and "|" names are skipped here; blocked
    ''' records and those without a town are printed.
    ''' </summary>
    Private Sub Druck_Datenliste(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 7, fo, "", "")
        ClassDSA.DemoDruck(e, True, False)
        PX = 15 : e.Graphics.PageUnit = GraphicsUnit.Millimeter : fo += 1

        Dim i As Integer, strBd As String, strSparte As String

        For fn = fn To DaGr_Erwerber.RowCount

            If fn = DaGr_Erwerber.RowCount Then
                e.HasMorePages = False
                fn = 0 : fo = 0 ' Daten-Datagrid auf Seitenanfang
                Exit Sub ' Druckausgabe beenden
            End If

            If PY > 190 Then Exit For ' Keine Fortsetzung auf der nächsten Seite
            If DaGr_Erwerber.Rows(fn).Visible = True Then
                i = DaGr_Erwerber.Item(0, fn).Value

                If Erwerber(i).Nachname <> "|" Then
                    ' Trennzeichen in Name gefunden
                    Select Case strSortierung
                        Case "Nachname"
                            If UCase(Erwerber(i).Nachname.Substring(0, 1)) <> fp Then
                                ' Abschnitt anfügen, da Nachname beginnt mit neuem Anfangsbuchstaben
                                fp = UCase(Erwerber(i).Nachname.Substring(0, 1))
                                e.Graphics.DrawString(fp, pr.Font10B, pr.FColor, PX - 3, PY + 2)
                                PY += 5
                            End If
                        Case "Vorname"
                            If UCase(Erwerber(i).Vorname.Substring(0, 1)) <> fp Then
                                ' Abschnitt anfügen, da Vorname beginnt mit neuem Anfangsbuchstaben
                                fp = UCase(Erwerber(i).Vorname.Substring(0, 1))
                                e.Graphics.DrawString(fp, pr.Font10B, pr.FColor, PX + 40, PY + 2)
                                PY += 5
                            End If
                    End Select

                    pr.Right(i, PX, PY + 2, pr.Font8, e) ' laufende Nummer aus DaGrView vor dem Namen eintragen
                    With Erwerber(i)
                        ' Disabled participants get the marker 5 mm lower than in the address
                        ' list, with their class printed in bold beneath it.
                        If Erwerber(i).byBehindert > 0 Then
                            e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), 5, PY + 5)
                            ' Behindertenklasse
                            e.Graphics.DrawString(ClassDSA.FuncBehindertenklasse_drucken(i), pr.Font8B, pr.FColor, PX - 5, PY + 6)
                        End If
                        ' The photo-ban symbol is read from the forms folder for each such record,
                        ' drawn 6 x 6 mm beside the name and disposed at once.
                        If Erwerber(i).flag_Fotosperre = True Then
                            ' Fotosperre einsetzen
                            Dim bild As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                            Dim ziel As New Rectangle(PX + 50, PY + 2, 6, 6)
                            e.Graphics.DrawImage(bild, ziel)
                            bild.Dispose()
                        End If

                        e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font8, pr.FColor, PX + 2, PY + 2)
                        e.Graphics.DrawString(.AK, pr.Font8, pr.FColor, PX + 57, PY + 2)
                        e.Graphics.DrawString(.dtGeburt.ToString("d") & " / " & .intAlter, pr.Font8, pr.FColor, PX + 71, PY + 2)
                        e.Graphics.DrawString(.Ort, pr.Font8, pr.FColor, PX + 98, PY + 2)
                        e.Graphics.DrawString(.Weg, pr.Font8, pr.FColor, PX + 98, PY + 5)
                        ' Eintragungen im zweiten Drucknrad
                        strBd = "" : If Erwerber(i).byFamilie > 0 Then strBd = .byFamilie.ToString
                        ' The family count prints only when above zero, and both groups are
                        ' blanked by the same "ohne" rule as Sparte. Gruppe1 and Gruppe2 share one
                        ' column, one above the other.
                        e.Graphics.DrawString(strBd, pr.Font8B, pr.FColor, PX + 130, PY + 2)
                        strSparte = .Sparte
                        If UCase(strSparte).Contains("OHNE") Then strSparte = ""
                        e.Graphics.DrawString(strSparte, pr.Font8, pr.FColor, PX + 137, PY + 2)
                        strBd = .Gruppe1
                        If UCase(strBd).Contains("OHNE") Then strBd = ""

                        e.Graphics.DrawString(strBd, pr.Font8, pr.FColor, PX + 198, PY + 2)
                        strBd = .Gruppe2
                        If UCase(strBd).Contains("OHNE") Then strBd = ""

                        e.Graphics.DrawString(strBd, pr.Font8, pr.FColor, PX + 198, PY + 6)
                        If .flag_Gast = True Then
                            strBd = "Gast"
                        Else
                            strBd = ""
                        End If
                        e.Graphics.DrawString(strBd, pr.Font9, Brushes.Black, PX + 229, PY + 2)
                        ' The second line starts with the counts of adult and youth DSAs, followed
                        ' by the last certificate only when its year is above zero.
                        e.Graphics.DrawString("DSAs Erw.: " & .byDSAsErw, pr.Font8, pr.FColor, PX + 2, PY + 6)
                        e.Graphics.DrawString("DSAs Jug.: " & .byDSAsJug, pr.Font8, pr.FColor, PX + 30, PY + 6)
                        If .intLetzteUrkundeJahr > 0 Then
                            e.Graphics.DrawString(.letzteUrkunde & " " & .intLetzteUrkundeJahr, pr.Font8, pr.FColor, PX + 71, PY + 6)
                        End If
                        ' Without a swimming-proof year, the literal "ohne" is printed 2 mm
                        ' further right than a year would be.
                        If .intSchwimmnachweis_bis > 0 Then
                            e.Graphics.DrawString(.intSchwimmnachweis_bis & "  " & .Schwimmnachweis_Art, pr.Font8, pr.FColor, PX + 137, PY + 6)
                        Else
                            e.Graphics.DrawString("ohne", pr.Font8, pr.FColor, PX + 139, PY + 6)
                        End If

                        ' Each X marks one of the two free-of-charge options for officials, in
                        ' separate columns.
                        If .flag_Funktionäre_Urkunde_kostenfrei Then
                            e.Graphics.DrawString("X", pr.Font9, pr.FColor, PX + 251, PY + 2)
                        End If
                        If .flag_Funktionäre_Abzeichen_kostenfrei Then
                            e.Graphics.DrawString("X", pr.Font9, pr.FColor, PX + 260, PY + 2)
                        End If


                        pr.LineH(10, PY + 9.5, 276, e)
                        PY += 8
                    End With
                End If
            End If
        Next
        e.HasMorePages = True
    End Sub
#End Region

#Region "Druckroutine Sportwerteliste in Eingabe Meldung"
    ' Druck aus Eingabe der Meldung heraus
    ' Nicht erfolgreich geprüfte und erfüllte Meldungen/Startnummern ausdrucken
    ' flag_Korrekt = False
    Private fq As Integer, fr As Integer
    ''' <summary>
    ''' fs is the letter of the last heading in the results list; fq keeps the next grid row and fr
    ''' the page count, in the same way as the other lists.
    ''' </summary>
    Private fs As String 'Hilfszählvariable für NL-Datagrid


    ''' <summary>
    ''' Same set-up as the other lists, attaching Druck_Ergebnisliste under the job name
    ''' Sportwerteliste.
    ''' </summary>
    Private Sub rdb_ErgebnisListe_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_ErgebnisListe.CheckedChanged
        If rdb_ErgebnisListe.Checked = True Then
            DruckHandler_löschen()
            btn_Drucken_Ausführen.Enabled = True
            btn_Druckvorschau.Enabled = True

            AddHandler PD.PrintPage, AddressOf Druck_Ergebnisliste
            strDruckart = "Sportwerteliste"
            With PD
                .PrinterSettings.PrinterName = cbo_Drucker.Text
                .DefaultPageSettings.Landscape = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prints one page of the results list with two text lines per record. Y_Pos is the 5 mm offset
    ''' of the second line, reset for every row. Unlike the other lists, rows are neither checked
    ''' for visibility nor filtered by name, so every grid row is printed. The letter heading always
    ''' follows Nachname, whatever strSortierung holds.
    ''' </summary>
    Private Sub Druck_Ergebnisliste(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Y_Pos As Single = 5
        Dim n As Integer, strNN As String

        ' Names, branch and discipline texts longer than 18 characters switch from Font8 to Font6
        ' to fit their column.
        Dim NN_Kürzungslänge As Byte = 18
        ' The header also receives the current filter term and a note that the list comes from
        ' data entry.
        ClassDSA.Drucken_Kopf(e, 4, fr, strSuchbegriff_Filter, "aus Dateneingabe gedruckt")
        ClassDSA.DemoDruck(e, True, False)
        PX = 15 : e.Graphics.PageUnit = GraphicsUnit.Millimeter : fr += 1

        For fq = fq To DaGr_Erwerber.RowCount
            Y_Pos = 5
            If fq = DaGr_Erwerber.RowCount Then
                e.HasMorePages = False
                fq = 0 : fr = 0 ' Daten-Datagrid auf Seitenanfang
                Exit Sub ' Druckausgabe beenden
            End If

            If PY > 190 Then Exit For ' Keine Fortsetzung auf der nächsten Seite

            ' Angezeigte Liste unkorrekter Startnummern
            n = DaGr_Erwerber.Item(0, fq).Value
            If UCase(Erwerber(n).Nachname.Substring(0, 1)) <> fs Then
                ' Abschnitt anfügen, da Nachname beginnt mit neuem Anfangsbuchstaben
                fs = UCase(Erwerber(n).Nachname.Substring(0, 1))
                e.Graphics.DrawString(fs, pr.Font10B, pr.FColor, PX - 3, PY + 2)
                PY += 5
            End If

            pr.Right(n, PX, PY + 2, pr.Font8, e) ' laufende Nummer aus DaGrView vor dem Namen eintragen
            With e.Graphics
                If Erwerber(n).byBehindert > 0 Then
                    .DrawImage(frm_Status.ImageList1.Images(0), 5, PY + 3)
                    e.Graphics.DrawString(ClassDSA.FuncBehindertenklasse_drucken(n), pr.Font8B, pr.FColor, 5, PY + 8)
                End If
                If Erwerber(n).flag_Gast = True Then
                    ' Guests are labelled in small type beneath the running number.
                    .DrawString("Gast", pr.Font7, pr.FColor, PX - 5, PY + 6)
                End If


                If Len(Erwerber(n).Nachname) > NN_Kürzungslänge Then
                    .DrawString(Erwerber(n).Nachname, pr.Font6, pr.FColor, PX, PY + 2)
                Else
                    .DrawString(Erwerber(n).Nachname, pr.Font8, pr.FColor, PX, PY + 2)
                End If


                .DrawString(Erwerber(n).Vorname, pr.Font8, pr.FColor, PX + 2, PY + Y_Pos)
                ' flag_nur_Namen_drucken replaces birth date, town, street and phone with the age
                ' in years.
                If Einstellungen.flag_nur_Namen_drucken = True Then
                    .DrawString(Erwerber(n).intAlter & " Jahre", pr.Font8, pr.FColor, PX + 30, PY + 2)
                Else
                    .DrawString(Erwerber(n).dtGeburt.ToString("d") & " /" & Erwerber(n).intAlter, pr.Font8, pr.FColor, PX + 30, PY + 2)
                    .DrawString(Erwerber(n).Ort, pr.Font6, pr.FColor, PX + 80, PY + 2)
                    .DrawString(Erwerber(n).Weg, pr.Font6, pr.FColor, PX + 80, PY + 4)
                    .DrawString(Erwerber(n).Telefon, pr.Font6, pr.FColor, PX + 80, PY + 6)
                End If
                .DrawString(Erwerber(n).AK, pr.Font8, pr.FColor, PX + 30, PY + Y_Pos)
                ' Only a bySchwimmnachweisOK of exactly 1 shows the valid-until year; any other
                ' value prints "ohne Schwimmna.".
                If Erwerber(n).bySchwimmnachweisOK = 1 Then
                    .DrawString("Schwimmna. bis: " & Erwerber(n).intSchwimmnachweis_bis, pr.Font8, pr.FColor, PX + 50, PY + 2)
                Else
                    .DrawString("ohne Schwimmna.", pr.Font8, pr.FColor, PX + 50, PY + 2)
                End If
                If Len(Erwerber(n).Sparte) > NN_Kürzungslänge Then
                    .DrawString(Erwerber(n).Sparte, pr.Font6, pr.FColor, PX + 50, PY + Y_Pos)
                Else
                    .DrawString(Erwerber(n).Sparte, pr.Font8, pr.FColor, PX + 50, PY + Y_Pos)
                End If


                ' Certificate names from strUrkunde are shown for byUrkunde 1 to 6.
                If Erwerber(n).byUrkunde > 0 And Erwerber(n).byUrkunde < 7 Then
                    .DrawString(strUrkunde(Erwerber(n).byUrkunde), pr.Font9B, pr.FColor, PX + 112, PY + 2)

                End If

                ' fertig Sportliterate Erwerber Master
                If Erwerber(n).intAlter > 17 Then
                    ' The DSA to be earned is one more than the count already held, chosen by age.
                    ' Over 17 uses the adult count, so an 18-year-old with byDSAsErw 2 shows "3.
                    ' DSA", while a 17-year-old uses byDSAsJug.
                    .DrawString(Erwerber(n).byDSAsErw + 1 & ". DSA", pr.Font8, pr.FColor, PX + 112, PY + Y_Pos)
                Else
                    .DrawString(Erwerber(n).byDSAsJug + 1 & ". DSA", pr.Font8, pr.FColor, PX + 112, PY + Y_Pos)
                End If

                ' Behinderterneinordnung rote Markierung für unverständliche Felder
                If Erwerber(n).byBehindert > 0 Then
                    ' For disabled participants, a discipline slot with a level but no discipline
                    ' name is flagged with the marker at that slot's column.
                    If Sportwerte(n).byStufe1 > 0 And Sportwerte(n).Disziplin1 = "" Then .DrawImage(frm_Status.ImageList1.Images(0), PX + 135, PY + 3)
                    If Sportwerte(n).byStufe2 > 0 And Sportwerte(n).Disziplin2 = "" Then .DrawImage(frm_Status.ImageList1.Images(0), PX + 170, PY + 3)
                    If Sportwerte(n).byStufe3 > 0 And Sportwerte(n).Disziplin3 = "" Then .DrawImage(frm_Status.ImageList1.Images(0), PX + 210, PY + 3)
                    If Sportwerte(n).byStufe4 > 0 And Sportwerte(n).Disziplin4 = "" Then .DrawImage(frm_Status.ImageList1.Images(0), PX + 245, PY + 3)
                End If

                ' Sportwerte und Urkundenstufen eintragen / Prüfdisziplinen
                ' Stufenzuordnungen
                .DrawString(strUrkAbk(Sportwerte(n).byStufe1), pr.Font8, pr.FColor, PX + 125, PY + 4)
                ' Each of the four slots prints the level abbreviation from strUrkAbk, the
                ' discipline name above and its value below; consecutive slots are 36 mm apart.
                strNN = Sportwerte(n).Disziplin1
                ' Sonderb Turnen
                If strNN.Contains("Turnen") Then strNN = strNN.Substring(0, Math.Min(12, strNN.Length))

                ' Any discipline containing "Turnen" is first cut to its first 12 characters, so a
                ' 20-character gymnastics name prints as 12 characters in Font8; Math.Min leaves
                ' shorter names intact.
                If Len(strNN) > NN_Kürzungslänge Then
                    .DrawString(strNN, pr.Font6, pr.FColor, PX + 130, PY + 2)
                Else
                    .DrawString(strNN, pr.Font8, pr.FColor, PX + 130, PY + 2)
                End If

                .DrawString(Sportwerte(n).Wert1, pr.Font8, pr.FColor, PX + 130, PY + Y_Pos)


                ' Disziplin 2 und Zeit 2 in Listenausdruck
                strNN = Sportwerte(n).Disziplin2
                ' Sonderb Turnen
                If strNN.Contains("Turnen") Then strNN = strNN.Substring(0, Math.Min(12, strNN.Length))

                ' Slots 2 to 4 repeat the slot 1 steps with their own discipline, level and value.
                .DrawString(strUrkAbk(Sportwerte(n).byStufe2), pr.Font8, pr.FColor, PX + 161, PY + 4)
                If Len(strNN) > NN_Kürzungslänge Then
                    .DrawString(strNN, pr.Font6, pr.FColor, PX + 166, PY + 2)
                Else
                    .DrawString(strNN, pr.Font8, pr.FColor, PX + 166, PY + 2)
                End If
                .DrawString(Sportwerte(n).Wert2, pr.Font8, pr.FColor, PX + 166, PY + Y_Pos)
                ' Zeit3
                strNN = Sportwerte(n).Disziplin3
                ' Sonderb Turnen
                If strNN.Contains("Turnen") Then strNN = strNN.Substring(0, Math.Min(12, strNN.Length))

                .DrawString(strUrkAbk(Sportwerte(n).byStufe3), pr.Font8, pr.FColor, PX + 197, PY + 4)
                If Len(strNN) > NN_Kürzungslänge Then
                    .DrawString(strNN, pr.Font6, pr.FColor, PX + 202, PY + 2)
                Else
                    .DrawString(strNN, pr.Font8, pr.FColor, PX + 202, PY + 2)
                End If
                .DrawString(Sportwerte(n).Wert3, pr.Font8, pr.FColor, PX + 202, PY + Y_Pos)

                ' Zeit4
                strNN = Sportwerte(n).Disziplin4
                ' Sonderb Turnen
                If strNN.Contains("Turnen") Then strNN = strNN.Substring(0, Math.Min(12, strNN.Length))

                .DrawString(strUrkAbk(Sportwerte(n).byStufe4), pr.Font8, pr.FColor, PX + 233, PY + 4)
                If Len(strNN) > NN_Kürzungslänge Then
                    .DrawString(strNN, pr.Font6, pr.FColor, PX + 238, PY + 2)
                Else
                    .DrawString(strNN, pr.Font8, pr.FColor, PX + 238, PY + 2)
                End If
                .DrawString(Sportwerte(n).Wert4, pr.Font8, pr.FColor, PX + 238, PY + Y_Pos)

                ' Here the separator is drawn above the row at PY + 1.6, then PY advances 7 mm.
                pr.LineH(10, PY + 1.6, 276, e)
                PY += 7
            End With
        Next
        ' Set only when the PY limit ended the page; fq still points at the row that did not fit.
        e.HasMorePages = True
    End Sub

#End Region

End Class
