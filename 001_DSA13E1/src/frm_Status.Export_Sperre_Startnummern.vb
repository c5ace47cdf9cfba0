' Event handlers of the status form that narrow the DSA, BJS and MK grids by hiding rows, and then
' act only on the rows still visible: locking records, printing, CSV export, clearing Riege
' assignments, and setting or clearing start numbers. Column 1 of each grid holds the record
' number DS, which indexes the shared Erwerber array and the MK discipline arrays. The mode flags
' DSA.flag_DSA_Modus, flag_BJS_Modus and flag_MK_Modus are tested in that order to pick the grid
' and action. Handlers that change records call ClassDSA.Erwerber_speichern and then reset or
' refill the grid.
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A right click on a data cell narrows the MK grid to rows that match that cell, and fills the
    ''' shared search, sort and filter strings that later printing and Riege deletion read; any
    ''' other click only selects the record whose number is in column 1.
    ''' </summary>
    Private Sub DaGr_MK_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DaGr_MK.CellMouseClick

        ' RowIndex is -1 for a click on the header row, which has no value to filter by.
        If e.RowIndex = -1 Then Exit Sub

        With DaGr_MK
            If e.Button = MouseButtons.Right Then
                btn_Sperre.Enabled = True
                intSpalteNr = e.ColumnIndex
                ' strSuchbegriff_Filter keeps the uncut cell text, while strSuchbegriff may be
                ' shortened below for throwing columns.
                strSuchbegriff = DaGr_MK.Item(e.ColumnIndex, e.RowIndex).Value
                strSuchbegriff_Filter = strSuchbegriff

                strSortierung = DaGr_MK.Columns(e.ColumnIndex).HeaderText
                ' Both filter strings grow with each right click, matching the way successive
                ' filters combine on the grid.
                strFilter = strFilter & "  /  " & strSuchbegriff
                strFilterSpartenfürDruck = strFilterSpartenfürDruck & strSortierung & " " & strSuchbegriff & " / "
                ' Only column 10 ("Spalte Alter") feeds the value used for building Riegen.
                If intSpalteNr = 10 Then strSparte_für_Riegen_erstellung = strSuchbegriff 'Spalte Alter
                strSpalte_Grid_Status = DaGr_MK.Columns(e.ColumnIndex).HeaderText

                If .RowCount > 0 Then
                    If strSuchbegriff <> "" Then
                        ' In Kugel, Speer and Diskus columns a cell can hold several entries, so
                        ' only the part before the first "/" and then before the first "-" is kept
                        ' and later matched with Contains. Example: "A-B/C" is cut to "A-B", then
                        ' to "A".
                        If strSortierung.Contains("Kugel") Or strSortierung.Contains("Speer") _
                    Or strSortierung.Contains("Diskus") Then

                            'hier nur anzeigen diejenigen, die in einer der Disziplinen starten
                            ' trenner "/" nach Suchwort abtrennen

                            Try
                                If strSuchbegriff.Contains("/") Then
                                    ' IndexOf is stored in a Byte, so a separator beyond position
                                    ' 255 makes the conversion throw; the Catch only beeps and the
                                    ' term stays uncut.
                                    Dim intLänge As Byte = strSuchbegriff.IndexOf("/")
                                    strSuchbegriff = strSuchbegriff.Substring(0, intLänge)
                                End If
                            Catch ex As Exception
                                Beep()
                            End Try
                            Try
                                If strSuchbegriff.Contains("-") Then
                                    Dim intLänge As Byte = strSuchbegriff.IndexOf("-")
                                    strSuchbegriff = strSuchbegriff.Substring(0, intLänge)
                                End If
                            Catch ex As Exception
                                Beep()
                            End Try
                        End If
                        ' The grid is hidden while rows are toggled, and DoEvents lets the waiting
                        ' label paint before the loop blocks the UI thread.
                        .Visible = False
                        lbl_Moment.Visible = True
                        lbl_Moment.BringToFront()

                        Application.DoEvents()

                        ' Rows are only ever hidden here, never shown again, so a second right
                        ' click filters within what the first one left visible.
                        For i = 0 To .Rows.Count - 1

                            If strSortierung.Contains("Kugel") Or strSortierung.Contains("Speer") _
                            Or strSortierung.Contains("Diskus") Then
                                ' CStr of an empty cell compared with Nothing counts as an empty
                                ' string, so rows with no entry in this column are hidden.
                                If CStr(DaGr_MK.Item(e.ColumnIndex, i).Value) <> Nothing Then
                                    If Not CStr(DaGr_MK.Item(e.ColumnIndex, i).Value).Contains(strSuchbegriff) Then
                                        .Rows(i).Visible = False
                                    End If
                                Else
                                    .Rows(i).Visible = False
                                End If
                            Else
                                ' Columns other than Kugel, Speer and Diskus need an exact text
                                ' match.
                                If strSuchbegriff <> CType(DaGr_MK.Item(e.ColumnIndex, i).Value, String) Then
                                    .Rows(i).Visible = False
                                End If
                            End If
                        Next
                    Else
                        ' An empty search term shows exactly the rows whose cell in this column is
                        ' empty, and this branch can make earlier hidden rows visible again.
                        For i = 0 To .Rows.Count - 1
                            If CStr(DaGr_MK.Item(e.ColumnIndex, i).Value) = Nothing Then
                                .Rows(i).Visible = True
                            Else
                                .Rows(i).Visible = False
                            End If
                        Next
                    End If
                End If


                ' The reset button turns green so the user can see that a filter is active and
                ' undo it.
                btn_Reset_Grid_Erwerber.BackColor = System.Drawing.Color.LightGreen
                btn_Reset_Grid_Erwerber.Enabled = True
                Me.Anzahl_DS_anzeigen()
            Else
                Flag_Persdaten_change = True
                ' Column 1 carries the record number; the selected DS is what the other handlers
                ' work on.
                DS = DaGr_MK.Item(1, e.RowIndex).Value
                lbl_disziplinen.Text = ""
            End If
        End With


    End Sub

    ''' <summary>
    ''' Prints the grid matching the mode and the radio buttons: one PrintPage handler is attached
    ''' to PD, the document is named, and printing only starts if the preview dialog returns OK.
    ''' </summary>
    Private Sub lbl_Drucke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Drucke.Click

        ' Handlers on PD are cleared first because AddHandler appends, so handlers left from an
        ' earlier click would otherwise also run for every page.
        DruckHandler_löschen()
        frm_Ausdrucke.DruckHandler_löschen()

        If DSA.flag_DSA_Modus Then
            If rdb_Urkunden_bestellen.Checked = False Then
                ' STandard Startliste
                If rdb_MK_als_Ergebnisliste.Checked Then
                    AddHandler PD.PrintPage, AddressOf Me.DSA_Tabelle_Ergebnis_drucken
                    ' The DSA result name uses the uncut filter text, whereas the MK name below
                    ' uses the possibly shortened search term.
                    PD.DocumentName = "DSA Ergebnis " + strSuchbegriff_Filter
                ElseIf rdb_KiLa_Liste.Checked Then
                    ' Druck Liste für Kreislauf in der Altersklasseneinteilung
                    PD.DocumentName = "KiLa Liste"
                    AddHandler PD.PrintPage, AddressOf Me.Druck_KiLa_Liste
                Else
                    AddHandler PD.PrintPage, AddressOf Me.Druck_DSA_Tabelle_Start
                    PD.DocumentName = "DSA Start"
                End If

            Else
                AddHandler PD.PrintPage, AddressOf Me.Status_Urkundenbestellung_drucken
                PD.DocumentName = "DSA Urkundenbestellung"
            End If

        ElseIf DSA.flag_BJS_Modus Then
            ' BJS mode sets no DocumentName, so PD keeps the name from its last use.
            AddHandler PD.PrintPage, AddressOf Me.Druck_BJS_Tabelle

        ElseIf DSA.flag_MK_Modus Then
            AddHandler PD.PrintPage, AddressOf Me.Druck_MK_Tabelle
            PD.DocumentName = "MK Ergebniss " + strSuchbegriff
            If rdb_MK_als_Startliste.Checked Then
                PD.DocumentName = "Startliste MK Technik"
            End If

        End If

        With PD

            ' The printer is taken from the main menu's printer box, and every list is printed in
            ' landscape.
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = True
            ' The previous preview dialog is disposed before a new one is built for the current
            ' document.
            If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
            Me.PrintPreviewDialog1 = New PrintPreviewDialog With {
                .Size = New System.Drawing.Size(PrintviewWidth, printviewHeight),
                .Text = PD.DocumentName,
                .MinimumSize = New System.Drawing.Size(375, 250),
                .Document = PD
            }

            ' Closing the preview with anything other than OK leaves the document unprinted.
            If PrintPreviewDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                .Print()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Shows in the DSA grid only the rows whose record number (column 1) is in
    ''' mylistTabelleDateneingabeDS; every row is hidden first, so an empty list hides all rows.
    ''' </summary>
    Private Sub btn_Filter_Dateneingabe_setzen_Click(sender As Object, e As EventArgs) Handles btn_Filter_Dateneingabe_DSA_setzen.Click

        ' nur auf DSA anwenden

        lbl_Moment.Visible = True
        Application.DoEvents()


        With DaGr_Erwerber
            .Visible = False
            For rn = 0 To .Rows.Count - 1
                .Rows(rn).Visible = False
                ' The first matching list entry makes the row visible and ends the search; the
                ' loop costs rows times list length comparisons.
                For Each intElement In mylistTabelleDateneingabeDS
                    If CInt(DaGr_Erwerber.Item(1, rn).Value) = intElement Then
                        .Rows(rn).Visible = True
                        Exit For
                    End If
                Next
            Next
            .Visible = True
        End With
        lbl_Moment.Visible = False
        Me.Anzahl_DS_anzeigen()

    End Sub

    ''' <summary>
    ''' The same record-number filter for the BJS or MK grid, read from the named columns "bjsDS"
    ''' and "xMKDS"; in DSA mode only the waiting label and the count are touched.
    ''' </summary>
    Private Sub btn_Filter_Dateneingabe_BJS_setzen_Click(sender As Object, e As EventArgs) Handles btn_Filter_Dateneingabe_BJS_setzen.Click

        lbl_Moment.Visible = True
        Application.DoEvents()


        If DSA.flag_BJS_Modus Then
            With DaGr_BJS
                .Visible = False
                For rn = 0 To .Rows.Count - 1
                    .Rows(rn).Visible = False
                    For Each intElement In mylistTabelleDateneingabeDS
                        If CInt(DaGr_BJS.Item("bjsDS", rn).Value) = intElement Then
                            .Rows(rn).Visible = True
                            Exit For
                        End If
                    Next
                Next
                .Visible = True
            End With
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK
                .Visible = False
                For rn = 0 To .Rows.Count - 1
                    .Rows(rn).Visible = False
                    For Each intElement In mylistTabelleDateneingabeDS
                        If CInt(DaGr_MK.Item("xMKDS", rn).Value) = intElement Then
                            .Rows(rn).Visible = True
                            Exit For
                        End If
                    Next
                Next
                .Visible = True
            End With
        End If
        lbl_Moment.Visible = False
        Application.DoEvents()
        Me.Anzahl_DS_anzeigen()

    End Sub

    ''' <summary>
    ''' Toggles whether points are shown, with light green for on and light yellow for off, then
    ''' refills the DSA grid so the change takes effect.
    ''' </summary>
    Private Sub lbl_Punkte_anzeigen_Click(sender As Object, e As EventArgs) Handles lbl_Punkte_anzeigen.Click

        With lbl_Punkte_anzeigen
            If flag_Punkte_anzeigen Then
                .BackColor = System.Drawing.Color.LightYellow
                flag_Punkte_anzeigen = False
            Else
                .BackColor = System.Drawing.Color.LightGreen
                flag_Punkte_anzeigen = True
            End If
        End With


        GridErwerber_füllen()


    End Sub

    ''' <summary>
    ''' A header click records the chosen column as the search column and copies the record numbers
    ''' of all grid rows into Erwerber.
    ''' </summary>
    Private Sub DaGr_MK_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DaGr_MK.ColumnHeaderMouseClick

        If Me.DaGr_MK.RowCount = 0 Then Exit Sub

        With Me.DaGr_MK

            Spalte_Grid_erwerber = e.ColumnIndex
            strSortierung = .Columns(e.ColumnIndex).HeaderText
            strSpalte_Grid_Status = strSortierung
            If strSortierung = "Pkte." Then
                ' Only the "Pkte." column enables printing the BJS certificate series.
                btn_BJS_Urkunde_Serie_drucken.Enabled = True
            End If

            lbl_Spalte_Sortierung.Text = "suchen in Spalte " & strSortierung

            For r = 0 To .RowCount - 1
                ' The target entry is chosen by grid row position r, not by the record number read
                ' from column 1.
                Erwerber(r).intDSNr = CInt(DaGr_MK.Item(1, r).Value)
            Next

            Me.Anzahl_DS_anzeigen()
        End With
    End Sub
    ''' <summary>
    ''' Locks every record still visible in the grid of the current mode by setting byGesperrt and
    ''' the mode's own lock flag, then recounts locks, saves, and resets the grid.
    ''' </summary>
    Private Sub btn_Sperre_Click(sender As Object, e As EventArgs) Handles btn_Sperre.Click

        ' The button is disabled before the question, so even after "No" it stays off until the
        ' next right-click filter enables it again.
        btn_Sperre.Enabled = False
        If MsgBox("Sollen die " + lbl_Anzahl_DS_im_Grid.Text + " angezeigten Datensätze gesperrt werden?" & lf2 &
                  "Hinweis:" & vbLf & "Im DSA-Modus werden Familienvorstände nicht gesperrt.",
                  CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "Sperren / entsperren bearbeiten") = MsgBoxResult.No Then Exit Sub

        If DSA.flag_DSA_Modus Then
            With DaGr_Erwerber
                For i = 0 To .Rows.Count - 1
                    DS = CInt(DaGr_Erwerber(1, i).Value)
                    ' In DSA mode family representatives are skipped, as the confirmation text
                    ' states.
                    If .Rows(i).Visible = True And Not Erwerber(DS).flag_Familienvertreter = True Then
                        Erwerber(DS).byGesperrt = 1
                        Erwerber(DS).byDSAgesperrt = 1
                    End If
                Next
            End With
        ElseIf DSA.flag_BJS_Modus Then
            With DaGr_BJS
                For i = 0 To .Rows.Count - 1
                    DS = CInt(DaGr_BJS(1, i).Value)
                    If .Rows(i).Visible = True Then
                        Erwerber(DS).byGesperrt = 1
                        Erwerber(DS).byBJSgesperrt = 1
                    End If
                Next
            End With
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK
                For i = 0 To .Rows.Count - 1
                    DS = CInt(DaGr_MK.Item(1, i).Value)
                    If .Rows(i).Visible = True Then
                        Erwerber(DS).byGesperrt = 1
                        Erwerber(DS).byMKgesperrt = 1
                    End If
                Next

            End With
        End If

        ' Locks are counted before saving, and the reset click restores the full grid afterwards.
        ClassDSA.Anzahl_Sperren_feststellen()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        btn_Reset_Grid_Erwerber.PerformClick()

    End Sub
    ''' <summary>
    ''' Writes the visible rows and columns of the current grid to a semicolon-separated UTF-8 file,
    ''' followed by a discipline, value and points triple for each of the byAnzahl_MK MK
    ''' disciplines.
    ''' </summary>
    Private Sub lbl_CSV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_CSV.Click

        ' Datensätze speichern
        Dim strExportPfad As String = ""
        Dim strP As String

        ' Each mode exits early on an empty grid; in DSA mode with certificate ordering selected,
        ' a separate export runs instead.
        If DSA.flag_DSA_Modus Then
            If DaGr_Erwerber.RowCount = 0 Then
                Exit Sub
            Else
                strExportPfad = "Datenexport_Status_DSA"
                If rdb_Urkunden_bestellen.Checked Then
                    Urkunden_Status_csv_erstellen()
                    Exit Sub
                End If
            End If
        ElseIf DSA.flag_BJS_Modus Then
            If DaGr_BJS.RowCount = 0 Then
                Exit Sub
            Else
                strExportPfad = "Datenexport_Status_BJS"
            End If
        ElseIf DSA.flag_MK_Modus Then
            If Me.DaGr_MK.RowCount = 0 Then
                Exit Sub
            Else
                strExportPfad = "Datenexport_Status_MK"
            End If
        End If

        If MessageBox.Show("Datensätze, die in der Tabelle angezeigt werden, können in eine .csv Datei exportiert werden." & lf2 & "Wählen Sie nun im nächsten Schritt den Speicherort.", strPA, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0) = DialogResult.Cancel Then Exit Sub
        With SaveFileDialog1
            .CheckPathExists = True
            .FileName = strExportPfad
            .Filter = "*.csv|*.csv"
            .Title = "Exportdatei speichern"
            .ValidateNames = True
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                strP = .FileName
                ' strP holds the chosen path; saying "No" to the second question still aborts the
                ' export.
                If MessageBox.Show("Daten nach:" + lf2 + .FileName + lf2 + "speichern?", "Datenexport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
            Else
                Exit Sub
            End If
            Dim grid As New DataGridView
            If DSA.flag_DSA_Modus Then
                grid = DaGr_Erwerber
            ElseIf DSA.flag_BJS_Modus Then
                grid = DaGr_BJS
            ElseIf DSA.flag_MK_Modus Then
                grid = Me.DaGr_MK
            End If

            With ProgressBar1
                .Visible = True
                .Minimum = 0
                ' Maximum is RowCount - 1 because Value is set to each row index, hidden rows
                ' included.
                .Maximum = grid.RowCount - 1
                .Value = 0
            End With
            ' Append is False, so an existing file at that path is overwritten.
            Dim objWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strP, False, System.Text.Encoding.UTF8)

            Dim rec As Integer
            With objWriter
                rec = 0
                For i = 0 To grid.Columns.Count - 1
                    If grid.Columns(i).Visible Then
                        strExportPfad = grid.Columns(i).HeaderText
                        ' Header cleanup: dashes become spaces, then line feeds and all spaces are
                        ' removed, so "Alter-Kl" ends up as "AlterKl".
                        strExportPfad = strExportPfad.Replace("-", " ")
                        strExportPfad = strExportPfad.Replace(Chr(10), "")
                        strExportPfad = strExportPfad.Replace(Chr(32), "")
                        objWriter.Write(strExportPfad & ";")
                    End If
                Next
                ' The "Sportwerte >>" field marks where the per-discipline triples begin; each row
                ' writes a matching blank field at that point.
                objWriter.Write("Sportwerte >>;")
                For m = 1 To byAnzahl_MK
                    objWriter.Write("Disziplin " & m & ";Wert " & m & ";Pkte. " & m & ";")
                Next
                objWriter.WriteLine()
                For zeile As Integer = 0 To grid.RowCount - 1
                    ProgressBar1.Value = zeile
                    Application.DoEvents()

                    ' zugeordneten Datensatz bestimmen
                    DS = CInt(grid.Item(1, zeile).Value)
                    If grid.Rows(zeile).Visible Then
                        ' Without the full version the check runs before a sixth visible row is
                        ' written, so the file ends with the header and exactly 5 rows.
                        If Not flag_Vollversion And rec = 5 Then
                            MessageBox.Show("Dies ist eine Demo-Version." + lf2 +
                                            "Die Funktion wird nach 5 exportierten Datensätze abgebrochen.",
                                            strPI, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            objWriter.Close()
                            Exit Sub
                        End If

                        rec = rec + 1

                        For i = 0 To grid.Columns.Count - 1
                            If grid.Columns(i).Visible Then
                                Try
                                    ' A cell that cannot be written still produces an empty field,
                                    ' so the columns stay aligned with the header.
                                    objWriter.Write(grid.Item(i, zeile).Value & ";")
                                Catch ex As Exception
                                    objWriter.Write(";")
                                End Try
                            End If
                        Next
                        objWriter.Write("   ;")
                        For m = 1 To byAnzahl_MK
                            Dim strsumpunkte As String = ""
                            ' Points are written only when above zero; a record with no discipline
                            ' in slot m gets dash placeholders instead.
                            If strDisziplinMK(m, DS) <> "" Then
                                If intPunkteMK(m, DS) > 0 Then
                                    strsumpunkte = intPunkteMK(m, DS).ToString
                                End If
                                objWriter.Write(strDisziplinMK(m, DS) & ";" & strWerteMK(m, DS) & ";" & strsumpunkte & ";")
                            Else
                                objWriter.Write("- ;- ;- ;;")
                            End If
                        Next
                        objWriter.WriteLine()
                    End If
                Next
            End With

            objWriter.Close()
            ' rec counts only the written, visible rows.
            MsgBox(rec & " Datensätze exportiert.", MsgBoxStyle.Information, strPI)
            ProgressBar1.Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Clears Riege assignments for either Riege button. With an active right-click filter, only
    ''' the visible records get intRiege = 0 in memory; without a filter, the mode's Riege file is
    ''' deleted and every record's Riege is zeroed. The grid of the mode is refilled afterwards.
    ''' </summary>
    Private Sub btn_Riegen_löschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Riegen_löschen_DSA.Click, btn_Riegen_löschen_BJS.Click
        If MsgBox("Soll die Riege aus der angezeigten Tabelle gelöscht werden?",
                  CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), strPA) = MsgBoxResult.No Then Exit Sub

        Dim strDatei As String = ""
        If strSuchbegriff_Filter <> "" Then

            If DSA.flag_DSA_Modus Then
                strDatei = ProgVariablen.PfadDSA_Jahr + "DSA_Riege.txt"
                With Me.DaGr_Erwerber
                    For i = 0 To .RowCount - 1
                        If .Rows(i).Visible Then
                            DS = CInt(DaGr_Erwerber(1, i).Value)
                            Erwerber(DS).intRiege = 0
                        End If
                    Next
                End With
            ElseIf DSA.flag_BJS_Modus Then
                strDatei = ProgVariablen.PfadDSA_Jahr + "BJS_Riege.txt"
                With Me.DaGr_BJS
                    For i = 0 To .RowCount - 1
                        If .Rows(i).Visible Then
                            DS = CInt(DaGr_BJS(1, i).Value)
                            Erwerber(DS).intRiege = 0
                        End If
                    Next
                End With
            ElseIf DSA.flag_MK_Modus Then
                ' In MK mode the Riege file is named after the competition chosen in the list
                ' field.
                strDatei = ProgVariablen.PfadDSA_Jahr + strMK_Bezeichnung_aus_Listfeld + "_Riege.txt"
                With Me.DaGr_MK
                    For i = 0 To .RowCount - 1
                        If .Rows(i).Visible Then
                            DS = CInt(DaGr_MK(1, i).Value)
                            Erwerber(DS).intRiege = 0
                        End If
                    Next
                End With
            End If
        Else
            If DSA.flag_DSA_Modus Then
                strDatei = ProgVariablen.PfadDSA_Jahr + "DSA_Riege.txt"
            ElseIf DSA.flag_BJS_Modus Then
                strDatei = ProgVariablen.PfadDSA_Jahr + "BJS_Riege.txt"
            ElseIf DSA.flag_MK_Modus Then
                strDatei = ProgVariablen.PfadDSA_Jahr + strMK_Bezeichnung_aus_Listfeld + "_Riege.txt"
            End If
            ' If the file does not exist, the stored Riege values are left as they are.
            If File.Exists(strDatei) Then
                Try
                    File.Delete(strDatei)
                    ' Zeroing runs after File.Delete inside the Try, so a failed delete leaves all
                    ' Riege values unchanged.
                    For l = 0 To DSA.maxDimDaten
                        Erwerber(l).intRiege = 0
                    Next

                Catch ex As Exception
                    Beep()
                    MsgBox("Löschung fehlgeschlagen", MsgBoxStyle.Information, strPI)
                End Try
            End If
        End If
        If DSA.flag_DSA_Modus Then
            Me.GridErwerber_füllen()
        ElseIf DSA.flag_BJS_Modus Then
            Me.GridErwerber_BJS_füllen()
        ElseIf DSA.flag_MK_Modus Then
            Me.GridErwerber_MK_füllen()
        End If

    End Sub

    ''' <summary>
    ''' Closing the start number panel brings back the DSA filter panel in its place; the two panels
    ''' share one spot.
    ''' </summary>
    Private Sub btn_Startnummern_schließen_Click(sender As Object, e As EventArgs) Handles btn_Startnummern_schließen.Click

        grp_Startnummern.Visible = False
        grp_Filter_DSA.Visible = True

    End Sub

    Private Sub btn_Startnummern_Click(sender As Object, e As EventArgs) Handles btn_Startnummern.Click

        grp_Filter_DSA.Visible = False
        grp_Startnummern.Visible = True

    End Sub

    ''' <summary>
    ''' Selecting all text on mouse-up lets a typed number replace the old start value.
    ''' </summary>
    Private Sub tb_Startnummer_Start_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_Startnummer_Start.MouseUp

        With tb_Startnummer_Start
            .BackColor = System.Drawing.Color.Yellow
            .SelectAll()

        End With


    End Sub

    ''' <summary>
    ''' On leaving the box, gives consecutive start numbers, beginning with the entered value, to
    ''' the visible DSA rows that have none. Val yields 0 for empty or non-numeric text, and 0
    ''' cancels.
    ''' </summary>
    Private Sub tb_Startnummer_Start_leave(sender As Object, e As EventArgs) Handles tb_Startnummer_Start.Leave

        With tb_Startnummer_Start

            Dim intStNr As Integer = CType(Val(tb_Startnummer_Start.Text), Integer)
            Dim intAnzahlDS_delete As Integer
            If intStNr = 0 Then
                .BackColor = System.Drawing.Color.White
                Exit Sub
            End If
            ' The range shown assumes every visible row gets a number; rows that keep an existing
            ' number make the real range shorter.
            If MsgBox("Startnummer von " & intStNr & " bis " & (intStNr - 1 + lbl_Anzahl_DS_im_Grid.Text) & " setzen?.",
                      CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, MsgBoxStyle), strPA) _
                = MsgBoxResult.Cancel Then
                .BackColor = System.Drawing.Color.White
                Exit Sub
            End If


            With DaGr_Erwerber
                For zeile = 0 To .RowCount - 1
                    If .Rows(zeile).Visible Then
                        DS = CInt(DaGr_Erwerber(1, zeile).Value)
                        'alle Datensätze prüfen ob der _startnummer schon benutzt wird und entfernen
                        For r = 0 To DSA.maxDimDaten
                            With Erwerber(r)
                                If .intStNr = intStNr Then
                                    .intStNr = 0
                                    intAnzahlDS_delete = intAnzahlDS_delete + 1
                                End If
                            End With

                        Next
                        ' The candidate only advances when it was used; a row that already held
                        ' exactly the candidate number is cleared above, counted, and gets it
                        ' back.
                        If Erwerber(DS).intStNr = 0 Then
                            Erwerber(DS).intStNr = intStNr
                            intStNr = intStNr + 1
                        End If
                    End If
                Next
            End With
            If intAnzahlDS_delete > 0 Then
                MsgBox(intAnzahlDS_delete & " Startnummer waren bereits gesetzt und" + vbLf +
                   "wurden auf ""0"" gesetzt.", MsgBoxStyle.Information, strPI)
            End If

            ' The box is left showing the next unused number, so a following run continues the
            ' sequence.
            .Text = intStNr.ToString
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            GridErwerber_Reset()
            GridErwerber_füllen()

            .BackColor = System.Drawing.Color.White
        End With

    End Sub

    ''' <summary>
    ''' Clears start numbers and their printed flag for the visible DSA rows only, even though the
    ''' question says all; ClassDSA.Datensicherung_anlegen is called before any record is changed.
    ''' </summary>
    Private Sub btn_Startnummer_löschen_Click(sender As Object, e As EventArgs) Handles btn_Startnummer_löschen.Click

        If MsgBox("Startnummer alle löschen?.", CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, MsgBoxStyle), strPA) _
            = MsgBoxResult.Cancel Then

            Exit Sub
        End If
        ClassDSA.Datensicherung_anlegen("alle Startnummern löschen", 1)

        Dim anz As Integer = 0

        With DaGr_Erwerber
            For i = 0 To .RowCount - 1
                If .Rows(i).Visible Then
                    DS = CInt(DaGr_Erwerber(1, i).Value)
                    Erwerber(DS).intStNr = 0
                    Erwerber(DS).flag_StartNr_Gedruckt = False
                    anz = anz + 1
                End If
            Next
        End With
        MsgBox(anz & " Startnummer gelöscht", MsgBoxStyle.Information, strPI)
        ' The start box goes back to 1 so the next numbering starts from the beginning.
        tb_Startnummer_Start.Text = "1"
        ' Saving comes before the grid reset and refill, so the grid is rebuilt from the saved
        ' state.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        GridErwerber_Reset()
        GridErwerber_füllen()


    End Sub

End Class
