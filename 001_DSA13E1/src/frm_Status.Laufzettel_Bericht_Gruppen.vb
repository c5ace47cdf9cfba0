' Prints run sheets, prints a report and filters rows, mostly on the rows currently visible in
' DaGr_BJS, DaGr_MK or DaGr_Erwerber, with the grid chosen by the DSA mode flags. Each row's
' record number is read from a grid column and used to index Erwerber and the related arrays. The
' filter handlers set row visibility, and the print and group test card handlers act only on the
' rows left visible, so filtering has to happen first. Printing goes through PD: existing handlers
' are cleared, one PrintPage handler is attached, and then Print or a preview dialog starts the
' job.
Imports System.Drawing.Printing

Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes over the visible rows of the grid for the active mode. The first pass
    ''' only counts records whose BJS_Laufzettel_gedruckt entry is empty, so the confirmation can
    ''' state the number. The second pass prints each such record as its own job, without preview.
    ''' With neither mode flag set the message reports 0, and confirming prints nothing.
    ''' </summary>
    Private Sub btn_BJS_Laufzettel_drucken_Click(sender As Object, e As EventArgs) Handles btn_BJS_Laufzettel_drucken.Click

        Dim i, n As Integer

        If DSA.flag_BJS_Modus Then
            With DaGr_BJS
                For i = 0 To .RowCount - 1 Step 1
                    If .Rows(i).Visible = True Then
                        ' Column 1 holds the record number that indexes BJS_Laufzettel_gedruckt
                        ' and Erwerber.
                        DS = CInt(DaGr_BJS.Item(1, i).Value)
                        If BJS_Laufzettel_gedruckt(DS) = "" Then n += 1
                    End If
                Next i
            End With
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK
                For i = 0 To .RowCount - 1 Step 1
                    If .Rows(i).Visible = True Then
                        DS = CInt(DaGr_MK.Item(1, i).Value)
                        If BJS_Laufzettel_gedruckt(DS) = "" Then n += 1
                    End If
                Next i
            End With
        End If
        ' Cancel returns before any print handler is touched. The count n is only shown here; the
        ' printing pass checks the printed state again for each row.
        If MsgBox("Diese Funktion druckt >> " & n & " << Laufzettel" & lf2 _
                  & "für Erwerber aus der angezeigten Tabelle," & vbLf _
                  & "wenn noch kein Laufzettel gedruckt wurde." & lf2 _
                  & "Es werden ohne Druckvorschau die Laufzettel gedruckt," & lf2 _
                  & "Es wird empfohlen die Tabelle zu filtern (z.B.nach Klassen)," & vbLf _
                  & "um nicht zu viele Laufzettel auf einmal zu drucken." & lf2 _
                  & "Funktion fortsetzen?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, strPA) = vbCancel Then Return

        ' Druckhandler leeren
        DruckHandler_löschen()
        frm_Dateneingabe.DruckHandler_löschen()

        If DSA.flag_BJS_Modus Then
            With DaGr_BJS
                For i = 0 To .RowCount - 1 Step 1
                    If .Rows(i).Visible = True Then
                        DS = CInt(DaGr_BJS.Item(1, i).Value)
                        ' BJS Laufzettel nur drucken, wenn er noch nicht gedruckt wurde!
                        If BJS_Laufzettel_gedruckt(DS) = "" Then
                            ' The handler reset is repeated for every record because each record
                            ' gets its own Print call with a freshly attached handler.
                            frm_Dateneingabe.DruckHandler_löschen()
                            AddHandler PD.PrintPage, AddressOf frm_Dateneingabe.Drucken_Laufzettel_BJS
                            With PD
                                ' DocumentName carries the person's name, so the separate jobs can
                                ' be told apart in the print queue.
                                .DocumentName = "Laufzettel BJS " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
                                ' The printer is taken from the text of the main menu's printer
                                ' combo box. Portrait is set explicitly because the report button
                                ' on this form sets Landscape to True on the same PD.
                                .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
                                .DefaultPageSettings.Landscape = False
                            End With
                            PD.Print()
                        End If
                    End If
                Next i
            End With
            ' The grid is reset and refilled only after the loop, because the loop still reads row
            ' visibility and column 1 of the current grid.
            GridBJS_Reset()
            GridErwerber_BJS_füllen()
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK
                For i = 0 To .RowCount - 1 Step 1
                    ' Unlike the BJS branch, visibility and printed state are tested in one
                    ' condition, and the record number is read from column 1 before DS is
                    ' assigned.
                    If .Rows(i).Visible = True AndAlso BJS_Laufzettel_gedruckt(CInt(DaGr_MK.Item(1, i).Value)) = "" Then
                        DS = CInt(DaGr_MK.Item(1, i).Value)
                        frm_Dateneingabe.DruckHandler_löschen()
                        ' flag_externer_MK_Werfer selects which ClassDSA page handler draws the
                        ' sheet. In both cases the printed-state check above uses
                        ' BJS_Laufzettel_gedruckt.
                        If flag_externer_MK_Werfer Then
                            AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
                        Else
                            AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_PK_MK_2015
                        End If
                        With PD
                            .DocumentName = "Laufzettel MK " & Erwerber(DS).Nachname
                            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
                            .DefaultPageSettings.Landscape = False
                        End With
                        PD.Print()
                    End If
                Next i
            End With
            GridMK_Reset()
            GridErwerber_MK_füllen()
        End If
    End Sub

    ''' <summary>
    ''' Sets up PD for a landscape report and shows it in a new preview dialog, after disposing of
    ''' the previous one. Rendering the preview calls the attached PrintPage handler, and PD.Print
    ''' after OK calls it again. This works because BJS_Bericht_drucken rebuilds all its counts from
    ''' scratch on each call.
    ''' </summary>
    Private Sub btn_Bericht_drucken_Click(sender As Object, e As EventArgs) Handles btn_BJS_Bericht_drucken.Click

        DruckHandler_löschen()
        frm_Dateneingabe.DruckHandler_löschen()

        AddHandler PD.PrintPage, AddressOf BJS_Bericht_drucken

        PD.DocumentName = "Abschlußbericht"
        PD.PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = True

        ' Create an instance of the PrintPreviewDialog component.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog()

        ' to customize your dialog box
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = PD
            ' Opens the dialog box.
            If .ShowDialog() = DialogResult.OK Then PD.Print()
        End With

    End Sub

    ''' <summary>
    ''' PrintPage handler that draws a one-page table over a background image. It counts the records
    ''' of one Geschlecht that have byGesperrt 0, a Nachname other than "|" and a byBJS_Urkunde
    ''' above 0. The counts are grouped by age 10 to 21 and by byBJS_Urkunde value 1 to 3, with a
    ''' total per age.
    ''' </summary>
    Public Sub BJS_Bericht_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        ClassDSA.DemoDruck(e, True, False)

        Dim i, k As Integer
        Dim Geschlecht As Byte
        Dim anzJG() As Integer
        Dim anzJG_Alt(,) As Integer

        ' Geschlecht starts at 1 and becomes 0 when chk_BJS_Bericht_Jungen is unchecked. Only
        ' records whose byGeschlecht matches it are counted.
        Geschlecht = 1

        PX = 10.0F
        PY = 5.0F

        With e.Graphics
            ' All coordinates below are in millimetres. The background rectangle of 299 by 210
            ' starts 6 mm left of and 4 mm above the origin, which covers a landscape sheet.
            .PageUnit = GraphicsUnit.Millimeter
            Dim recHintergrund As New Rectangle(-6, -4, 299, 210)
            ' The image is loaded from ProgVariablen.PfadFormulare on every render and disposed by
            ' Using. If the file is missing, Image.FromFile throws.
            Using imgLogo As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Bericht_BJS_2023.jpg")
                .DrawImage(imgLogo, recHintergrund)
            End Using

            ' A white 45 by 10 mm box at (171, 20) blanks that part of the background before
            ' DSA.akt_Jahr is written at (172, 19).
            .FillRectangle(Brushes.White, New Rectangle(CInt(PX + 161), CInt(PY + 15), 45, 10))
            .DrawString(CStr(DSA.akt_Jahr), pr.Font24B, pr.FColor, PX + 162, PY + 14)
        End With

        If Not chk_BJS_Bericht_Jungen.Checked Then
            ' When the Jungen box is unchecked, a 45 by 6 mm area at (10, 63) is blanked and
            ' "Mädchen" is written over it.
            e.Graphics.FillRectangle(Brushes.White, New Rectangle(CInt(PX), 63, 45, 6))
            e.Graphics.DrawString("Mädchen", pr.Font14, pr.FColor, PX + 1, 64)
            Geschlecht = 0
        End If

        ' Gemeinde /Strasse / Ort
        PX = 48.0F
        PY = 38.0F
        ' Substring(7) drops the first seven characters of Kundendaten.LSB and throws if the value
        ' has fewer than seven characters.
        e.Graphics.DrawString(Kundendaten.LSB.Substring(7), pr.Font12, pr.FColor, PX, PY)
        e.Graphics.DrawString(Kundendaten.Organisation, pr.Font12, pr.FColor, PX, PY + 7.0F)
        PX += 127.0F
        e.Graphics.DrawString(Kundendaten.Weg, pr.Font12, pr.FColor, PX, PY)
        e.Graphics.DrawString(Kundendaten.PLZ & "  " & Kundendaten.Ort, pr.Font12, pr.FColor, PX, PY + 7.0F)
        ' The date printed is the date of rendering, in the current culture's short format.
        e.Graphics.DrawString(Date.Now.ToShortDateString, pr.Font12, pr.FColor, PX, PY + 14.0F)

        PX = 54.0F
        PY = 123.0F

        ' ReDim on every call resets all counts to zero. anzJG_Alt has rows 0 to 3 for the
        ' byBJS_Urkunde value and columns 0 to 25 for age minus 7, so ages 10 to 21 use columns 3
        ' to 14.
        ReDim anzJG(3)
        ReDim anzJG_Alt(3, 25)

        For i = 0 To DSA.maxDimDaten Step 1
            With Erwerber(i)
                If .byGeschlecht = Geschlecht And .Nachname <> "|" And .byGesperrt = 0 And .byBJS_Urkunde > 0 Then
                    ' Only the k equal to intAlter matches, so ages outside 10 to 21 are not
                    ' counted. For example, a 12-year-old with byBJS_Urkunde 2 increments
                    ' anzJG_Alt(2, 5).
                    For k = 10 To 21 Step 1
                        If .intAlter = k Then
                            If .byBJS_Urkunde > 0 Then
                                anzJG_Alt(.byBJS_Urkunde, k - 7) += 1
                            End If
                        End If
                    Next k
                End If
            End With
        Next i

        Dim jg As Integer
        Dim intAnzahl_Urkunden As Integer
        ' Draws one line per age, 6 mm apart: age 10 at y 123 and age 21 at y 189. The per-age
        ' total goes at x 54, and the counts for values 1, 2 and 3 at x 77, 95 and 115. A zero
        ' count leaves its cell blank.
        For jg = 10 To 21 Step 1
            intAnzahl_Urkunden = 0

            If anzJG_Alt(1, jg - 7) > 0 Then
                pr.Right(anzJG_Alt(1, jg - 7).ToString, PX + 23, PY, pr.Font12, e)
                intAnzahl_Urkunden += anzJG_Alt(1, jg - 7)
                anzJG(1) += anzJG_Alt(1, jg - 7)
            End If
            If anzJG_Alt(2, jg - 7) > 0 Then
                pr.Right(anzJG_Alt(2, jg - 7).ToString, PX + 41, PY, pr.Font12, e)
                intAnzahl_Urkunden += anzJG_Alt(2, jg - 7)
                anzJG(2) += anzJG_Alt(2, jg - 7)
            End If
            If anzJG_Alt(3, jg - 7) > 0 Then
                pr.Right(anzJG_Alt(3, jg - 7).ToString, PX + 61, PY, pr.Font12, e)
                intAnzahl_Urkunden += anzJG_Alt(3, jg - 7)
                anzJG(3) += anzJG_Alt(3, jg - 7)
            End If
            If intAnzahl_Urkunden > 0 Then
                pr.Right(intAnzahl_Urkunden.ToString, PX, PY, pr.Font12, e)
                ' anzJG(0) collects the grand total over all ages, and anzJG(1) to anzJG(3)
                ' collect the totals per value.
                anzJG(0) += intAnzahl_Urkunden
            End If
            PY += 6
        Next jg

        ' The report is always a single page.
        e.HasMorePages = False
    End Sub


    ''' <summary>
    ''' One CheckedChanged handler serves three radio buttons, so a switch fires it for both the
    ''' button losing and the button gaining the check. Each run recomputes visibility from
    ''' whichever button is checked, so the end state is the same. Every row is hidden first and is
    ''' shown again only if its record has byGesperrt 0 and byaktiv 1 and passes the selected test.
    ''' </summary>
    Private Sub rdb_Urkundeninhaber_BJS_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_BJS_Urkundeninhaber.CheckedChanged, rdb_BJS_ohneLeistungen.CheckedChanged, rdb_BJS_mitLeistungen.CheckedChanged

        Dim i, j, m As Integer
        Dim flag As Boolean

        btn_Sperre.Enabled = True

        ' If no button is checked, strFilterSpartenfürDruck keeps its previous value.
        If rdb_BJS_Urkundeninhaber.Checked Then
            strFilterSpartenfürDruck = "Nur Urkundeninhaber"
        ElseIf rdb_BJS_ohneLeistungen.Checked Then
            strFilterSpartenfürDruck = "ohne Leistungen"
        ElseIf rdb_BJS_mitLeistungen.Checked Then
            strFilterSpartenfürDruck = "mit Leistungen"
        End If

        If DSA.flag_BJS_Modus Then
            With DaGr_BJS
                If .RowCount > 0 Then
                    ' The grid is hidden and lbl_Moment shown while the rows are processed.
                    ' DoEvents lets the label repaint before the loop starts.
                    .Visible = False
                    lbl_Moment.Visible = True
                    lbl_Moment.BringToFront()
                    Application.DoEvents()

                    For j = 0 To .Rows.Count - 1
                        .Rows(j).Visible = False
                        i = CInt(DaGr_BJS.Item(1, j).Value)
                        If Erwerber(i).byGesperrt = 0 And Erwerber(i).byaktiv = 1 Then

                            ' In BJS mode a certificate holder is a record whose
                            ' int_BJS_GesamtPunkte is above 0.
                            If rdb_BJS_Urkundeninhaber.Checked Then
                                strFilter = "alle Urkundeninhaber"
                                'wenn der Urkundeninhaber auch Leistungen hat
                                If int_BJS_GesamtPunkte(i) > 0 Then .Rows(j).Visible = True
                            ElseIf rdb_BJS_ohneLeistungen.Checked Then
                                strFilter = "ohne Sportwerte"
                                flag = False
                                ' A row counts as without results when no strWerteMK entry from 1
                                ' to byAnzahl_MK converts with Val to more than 0. Val returns 0
                                ' for empty or non-numeric text, so such entries count as no
                                ' result.
                                For m = 1 To byAnzahl_MK Step 1
                                    If Val(strWerteMK(m, i)) > 0 Then flag = True
                                Next m
                                If flag = False Then
                                    .Rows(j).Visible = True
                                End If
                            ElseIf rdb_BJS_mitLeistungen.Checked Then
                                strFilter = "mit Sportwerten"
                                ' Exit For stops at the first entry above 0, because one such
                                ' entry is enough to show the row.
                                For m = 1 To byAnzahl_MK Step 1
                                    If Val(strWerteMK(m, i)) > 0 Then
                                        .Rows(j).Visible = True
                                        Exit For
                                    End If
                                Next m
                            End If
                        End If
                    Next j
                    Anzahl_DS_anzeigen()
                End If
            End With
        ElseIf DSA.flag_MK_Modus Then
            ' MK Modus
            With DaGr_MK
                If .RowCount > 0 Then
                    .Visible = False
                    lbl_Moment.Visible = True
                    lbl_Moment.BringToFront()
                    Application.DoEvents()

                    For j = 0 To .Rows.Count - 1
                        .Rows(j).Visible = False
                        i = CInt(DaGr_MK.Item(1, j).Value)
                        If Erwerber(i).byGesperrt = 0 And Erwerber(i).byaktiv = 1 Then

                            ' In MK mode certificate holders are taken from byMKUrkunde instead of
                            ' the points total.
                            If rdb_BJS_Urkundeninhaber.Checked Then
                                strFilter = "alle Urkundeninhaber"
                                'wenn der Urkundeninhaber auch Leistungen hat
                                If byMKUrkunde(i) > 0 Then .Rows(j).Visible = True
                            ElseIf rdb_BJS_ohneLeistungen.Checked Then
                                strFilter = "ohne Sportwerte"
                                flag = False
                                For m = 1 To byAnzahl_MK Step 1
                                    If Val(strWerteMK(m, i)) > 0 Then flag = True
                                Next m
                                If flag = False Then
                                    .Rows(j).Visible = True
                                End If
                            ElseIf rdb_BJS_mitLeistungen.Checked Then
                                strFilter = "mit Leistungen"
                                For m = 1 To byAnzahl_MK Step 1
                                    ' In MK mode the with-results test uses text length instead of
                                    ' Val: an entry counts when it is longer than three
                                    ' characters, so "1234" qualifies and "123" does not.
                                    If strWerteMK(m, i).Length > 3 Then
                                        .Rows(j).Visible = True
                                        Exit For
                                    End If
                                Next m
                            End If
                        End If
                    Next j
                    Anzahl_DS_anzeigen()
                End If
            End With


        End If
    End Sub

    ''' <summary>
    ''' Both squad buttons are handled the same way. The stored squad settings are copied into
    ''' frm_Riegen and its table is built with Riegen_anzeigen. The squad grid is filled only when
    ''' flag_Riegeneinteilung_nutzen is set. The form is then shown modelessly.
    ''' </summary>
    Private Sub btn_Riegenverwaltung_Click(sender As Object, e As EventArgs) Handles btn_Riegenverwaltung_DSA.Click, btn_Riegenverwaltung_BJS.Click

        DruckHandler_löschen()
        lbl_Moment.Visible = True
        Application.DoEvents()

        With frm_Riegen
            .tb_maxAnzahl_Riege.Text = Einstellungen.maxRiegen_Teilnehmer.ToString
            .rdb_Riegen_nachGeschlecht_Alter.Checked = DSA.Flag_Riege_GS_Alter
            .rdb_Riegen_nachGeschlecht_KLasse.Checked = DSA.Flag_Riege_GS_Klasse
            .rdb_Riegen_nachSparten.Checked = DSA.Flag_Riege_nur_Sparten
            .btn_Einzelriege_drucken.Enabled = False
            .chk_Anzeige_Riegen.Checked = True
            .chk_Anzeige_Wettkampfmatrix.Checked = False

            .Riegen_anzeigen() ' Aufbau der Tabelle Riegenverwaltung

            If flag_Riegeneinteilung_nutzen Then
                .Grid_Riegen_füllen()
                .btn_Einzelriege_drucken.Text = "Riege 1"
                .DaGr_Riegen.Visible = True
                .lbl_Moment.Visible = True
            Else
                .DaGr_Riegen.Visible = False
                .lbl_Moment.Visible = False
            End If
            .BringToFront()
            .Show()
        End With

        ' Show returns immediately, so this label is hidden as soon as frm_Riegen is displayed.
        lbl_Moment.Visible = False
    End Sub

    Private Sub chk_Gruppe2_nutzen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Gruppe2_anzeigen.CheckedChanged

        ' While flag_Intialisierung is set, changes to the checkbox are not written to
        ' Einstellungen.
        If flag_Intialisierung Then Exit Sub

        Einstellungen.flag_Status_Gruppe2_zeigen = chk_Gruppe2_anzeigen.Checked
        Gruppe2_setzen()

    End Sub

    ''' <summary>
    ''' Applies Einstellungen.flag_Status_Gruppe2_zeigen to the checkbox, to the Gruppe2 columns of
    ''' DaGr_Erwerber, DaGr_BJS and DaGr_MK, and to lbl_disziplinen. The label moves 90 pixels right
    ''' (630 to 720) when the columns are shown. Setting Checked to the value it already has raises
    ''' no CheckedChanged, so a call from the handler does not loop.
    ''' </summary>
    Public Sub Gruppe2_setzen()

        ' wird hier im Formular und auch im Moduls "GridMK" aufgerufen

        chk_Gruppe2_anzeigen.Checked = Einstellungen.flag_Status_Gruppe2_zeigen

        ' A missing column name throws, and the empty Catch ignores it. The remaining steps of
        ' that branch, including the label move, are then skipped.
        Try
            If Einstellungen.flag_Status_Gruppe2_zeigen Then
                DaGr_Erwerber.Columns("xGruppe2").Visible = True
                DaGr_BJS.Columns("xBJSGruppe2").Visible = True
                DaGr_MK.Columns("xMKGruppe2").Visible = True
                lbl_disziplinen.Location = New Point(720, 116)
            Else
                DaGr_Erwerber.Columns("xGruppe2").Visible = False
                DaGr_BJS.Columns("xBJSGruppe2").Visible = False
                DaGr_MK.Columns("xMKGruppe2").Visible = False
                lbl_disziplinen.Location = New Point(630, 116)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub rdb_alle_DS_Click(sender As Object, e As EventArgs) Handles rdb_alle_DS.Click
        GridErwerber_Reset()
    End Sub


    Private Sub rdb_DS_mit_Leistungen_Click(sender As Object, e As EventArgs) Handles rdb_DS_mit_Leistungen.Click
        ' Sportler mit eingegebenen Leistungen sollen in der Tabelle angezeigt werden
        Gruppen_anzeigen(1)
    End Sub

    Private Sub rdb_DS_ohne_Leistungen_Click(sender As Object, e As EventArgs) Handles rdb_DS_ohne_Leistungen.Click
        ' Sportler ohne eingegebene Leistungen sollen in der Tabelle angezeigt werden
        Gruppen_anzeigen(0)
    End Sub

    ''' <summary>
    ''' Shows only the rows with results (bySuchen 1) or without results (bySuchen 0) in the grid
    ''' for the active mode. mylistTabelleStatusDS is emptied first and then collects the record
    ''' numbers of the rows shown. Any other bySuchen value leaves every row hidden. With neither
    ''' DSA nor MK mode active, the list is only cleared.
    ''' </summary>
    Private Sub Gruppen_anzeigen(bySuchen As Byte)
        Dim intDSNr As Integer

        ' Prükart ausgeblendet, da sonst grp_urkunde_bestellen, welche im Hintergrund angeordnet ist angzeigt wird
        grp_Urkunden_bestellen.Visible = False

        lbl_Moment.Visible = True
        lbl_Moment.BringToFront()
        Application.DoEvents()

        mylistTabelleStatusDS.Clear()

        If DSA.flag_DSA_Modus Then

            With DaGr_Erwerber
                If .RowCount > 0 Then

                    .Visible = False

                    ' alle Zeilen unsichtbar
                    For i As Integer = 0 To .Rows.Count - 1 Step 1
                        .Rows(i).Visible = False
                    Next i

                    For i As Integer = 0 To .Rows.Count - 1 Step 1
                        intDSNr = CInt(DaGr_Erwerber.Item("xDSNr", i).Value)

                        ' Records whose Nachname is "|" stay hidden and are not added to the list.
                        If Erwerber(intDSNr).Nachname <> "|" Then

                            ' Without results means all four Disziplin fields are empty, and with
                            ' results means at least one is filled, so each record falls into
                            ' exactly one group.
                            Select Case bySuchen
                                Case 0
                                    ' ohne Leistungen
                                    If Sportwerte(intDSNr).Disziplin1 = "" And Sportwerte(intDSNr).Disziplin2 = "" And
                                       Sportwerte(intDSNr).Disziplin3 = "" And Sportwerte(intDSNr).Disziplin4 = "" Then _
                                        .Rows(i).Visible = True
                                Case 1
                                    ' mit Lesitungen
                                    If Sportwerte(intDSNr).Disziplin1 <> "" Or Sportwerte(intDSNr).Disziplin2 <> "" Or
                                       Sportwerte(intDSNr).Disziplin3 <> "" Or Sportwerte(intDSNr).Disziplin4 <> "" Then _
                                        .Rows(i).Visible = True
                            End Select

                            If .Rows(i).Visible Then
                                mylistTabelleStatusDS.Add(intDSNr)
                                ' btn_Sperre is enabled here as soon as one row is shown; it is
                                ' not disabled when none is.
                                btn_Sperre.Enabled = True
                            End If
                        End If
                    Next i
                End If
            End With
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK

                If .RowCount > 0 Then

                    .Visible = False

                    ' alle Zeilen unsichtbar
                    For i As Integer = 0 To .Rows.Count - 1 Step 1
                        .Rows(i).Visible = False
                    Next i

                    For i As Integer = 0 To .Rows.Count - 1 Step 1
                        ' In MK mode the record number comes from column xMKDS. The test is
                        ' int_BJS_GesamtPunkte, where 0 means without results and above 0 means
                        ' with results. Nachname is not checked here.
                        intDSNr = CInt(DaGr_MK.Item("xMKDS", i).Value)

                        Select Case bySuchen
                            Case 0
                                ' ohne Leistungen
                                If int_BJS_GesamtPunkte(intDSNr) = 0 Then _
                                    .Rows(i).Visible = True
                            Case 1
                                ' mit Lesitungen
                                If int_BJS_GesamtPunkte(intDSNr) > 0 Then _
                                    .Rows(i).Visible = True
                        End Select

                        If .Rows(i).Visible Then
                            mylistTabelleStatusDS.Add(intDSNr)
                        End If
                    Next i
                End If
            End With

        End If
        Anzahl_DS_anzeigen()
    End Sub

    ''' <summary>
    ''' Prepares a group test card from the visible rows of DaGr_Erwerber after several checks: at
    ''' least one visible row, permission when login is active, and, for PLUS or Obmann, a single
    ''' organisation in the Sparte column. The user then chooses a program-made card (Yes) or the
    ''' original preprinted form (No), and Cancel does nothing further.
    ''' </summary>
    Private Sub btn_Gruppenprüfkarte_erstellen_Click(sender As Object, e As EventArgs) Handles btn_Gruppenprüfkarte_drucken.MouseUp

        Dim rsp As DialogResult
        Dim i As Integer
        Dim flag As Boolean

        ' The loop stops at the first visible row. With no rows, or none visible, the grid is
        ' reset and the method ends.
        For i = 0 To DaGr_Erwerber.RowCount - 1 Step 1
            If DaGr_Erwerber.Rows(i).Visible Then
                flag = True
                Exit For
            End If
        Next i
        If flag = False Then
            MsgBox("Es gibt keine Urkundenerwerber für eine Gruppenprüfkarte.", MsgBoxStyle.Information, strPI)
            GridErwerber_Reset()
            Exit Sub
        End If


        ' With login active, only a superuser may continue. This check comes after the visibility
        ' check, so an empty table is reported first.
        If Einstellungen.LogIn And Not flag_Supernutzer Then
            MsgBox("Sie haben keine Berechtigung zur Erstellung" & lf2 _
                   & " - einer Urkundendatei" & vbLf _
                   & " - Einzelprüfkarte" & vbLf _
                   & " - Gruppenprüfkarte" & lf2 _
                   & "Wenden Sie sich an Ihren Programmadministrator.",
                   MsgBoxStyle.Exclamation, strPI)
            Exit Sub
        End If

        If flag_PlusVersion Or DSA.flag_BLSV_Obmann Then
            ' dieser Test muss nur in der PLUS Version angelegt sein!
            ' der LSB möchte, dass für jede Organisation eine Gruppenprüfkarte erstellt wird

            For i = 0 To DaGr_Erwerber.RowCount - 1 Step 1
                If CStr(DaGr_Erwerber.Item("xSparte", i).Value) <> PLUSOrganisation And
                   DaGr_Erwerber.Rows(i).Visible = True Then
                    MsgBox("Es wurde keine Organisation in der Spalte ""Sparte""" &
                           "zur Erstellung der Gruppenprüfkarte ausgewählt." & lf2 &
                           "Bitte die Tabelle nach einer Organisation filtern.",
                           MsgBoxStyle.Exclamation, strPI & " PLUS Version")
                    Exit Sub
                End If
            Next i
        End If

        ' Auswahl Original oder vom Programm erstellt
        rsp = MessageBox.Show("Die Gruppenprüfkarte kann auf dem Original-Vordruck gedruckt werden," & vbLf _
                     & "oder vom Programm erstellt werden." & lf2 _
                     & "Gruppenprüfkarte vom Programm erstellen lassen?",
                     strPA, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1,
                     0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "57")

        ' flag_PK_auf_Original is reset on every call. Yes leaves it False, No sets it True, and
        ' Cancel leaves it False and skips the rest. The dialog's help button points to topic 57
        ' of the help file.
        flag_PK_auf_Original = False
        If rsp <> DialogResult.Cancel Then
            If rsp = DialogResult.No Then flag_PK_auf_Original = True

            ' hier wird FuncUrkundendatei_Abzeichen_ermitteln aufgerufen (so wie auch in der Prüferberechtigung)
            If ClassDSA.FuncUrkundendatei_Abzeichen_ermitteln() Then
                ' When FuncUrkundendatei_Abzeichen_ermitteln returns True, the grid is reset
                ' through the reset button's click handler and no card is prepared.
                btn_Reset_Grid_Erwerber.PerformClick()
                Exit Sub
            End If

            frm_Ausdrucke.Gruppenprüfkarte_Prüfer_wählen()
            ' DaGr_Namen is emptied before the visible rows are copied in with record number,
            ' surname and intStNr, so it holds exactly this selection.
            frm_Ausdrucke.DaGr_Namen.Rows.Clear()
            ' The flag starts True and is cleared by the first visible record with byBehindert 0.
            ' It therefore ends True only if every selected record has a nonzero byBehindert; for
            ' example, three rows with one such record leave it False.
            flag_Gruppenprüfkarte_Beh_drucken = True

            For i = 0 To DaGr_Erwerber.RowCount - 1 Step 1
                If DaGr_Erwerber.Rows(i).Visible = True Then
                    DS = CInt(DaGr_Erwerber.Item(1, i).Value)
                    If Erwerber(DS).byBehindert = 0 Then flag_Gruppenprüfkarte_Beh_drucken = False

                    ' in die zweite Tabelle Daten übertragen, zwecks Sortierung
                    frm_Ausdrucke.DaGr_Namen.Rows.Add(DS, DaGr_Erwerber.Item("xNachname", i).Value, Erwerber(DS).intStNr)
                End If
            Next i
            Application.DoEvents()
        End If

    End Sub

End Class
