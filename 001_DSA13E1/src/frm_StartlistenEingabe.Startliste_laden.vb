' Loads a start list file into an entrant grid, fills a masked input box with the selected row's
' value, and hands control back to frm_Dateneingabe. DaGr_Erwerber_füllen reads four header lines,
' turns the discipline into a group number, then reads one record ID per line until a "*" line. It
' builds each row from the Erwerber and Sportwerte arrays and a semicolon-separated values file.
' Outside DSA mode it passes the work to DaGr_Erwerber_BJS_MK_füllen and uses DaGr_BJS instead.
' The shared globals DS, ZeileErwerber and strAbnahmeort link both forms, and btn_zurück_Click
' uses DS to reselect the same person in the main form's grid.
Imports System.IO
Imports System.ComponentModel

Partial Public Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        ' Detaches SL_Übersicht_drucken from the shared PD document, so printing after leaving
        ' this form no longer runs this form's page handler.
        RemoveHandler PD.PrintPage, AddressOf SL_Übersicht_drucken

        flag_von_Startlisteneingabe = False
        grp_Eingabe.Enabled = False
        ' Restores the location that DaGr_Erwerber_füllen saved before switching it to
        ' DSA.Schwimmort or the label text.
        strAbnahmeort = strAbnahmeortDefault

        With frm_Dateneingabe
            ' The main grid is reset and refilled before the row search below, so the search runs
            ' over freshly loaded rows.
            .btn_Reset_Grid_Erwerber.PerformClick()
            .Enabled = True
            .GridErwerber_füllen()
            .btn_Startlisteneingabe.BackColor = Color.WhiteSmoke
        End With

        ' The DSA branch saves through the year path and DaGr_Erwerber, the other branch through
        ' DaGr_BJS. Either way DS ends up holding the ID in column 0 of row ZeileErwerber, which
        ' must be a valid row index.
        If DSA.flag_DSA_Modus Then
            If DaGr_Erwerber.RowCount > 0 Then
                ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                Try
                    frm_Dateneingabe.DaGr_Disziplinen_speichern()
                Catch ex As Exception
                    ' A failure saving the disciplines only shows a message. The return to the
                    ' main form still goes ahead.
                    MsgBox("Fehler beim Speichern der Disziplinen:" & lf2 & ex.Message, MsgBoxStyle.Critical, strPI)

                End Try

                DS = DaGr_Erwerber.Item(0, ZeileErwerber).Value
            End If

            frm_Dateneingabe.Datensatz_setzen()
            DaGr_Erwerber.ClearSelection()
        Else
            If DaGr_BJS.RowCount > 0 Then
                ClassDSA.Sportwerte_BJS_speichern()
                DS = CInt(DaGr_BJS.Item(0, ZeileErwerber).Value)
            End If

            frm_Dateneingabe.Datensatz_setzen()
            DaGr_BJS.ClearSelection()
            DaGr_BJS_Wertung.Rows.Clear()
        End If

        With frm_Dateneingabe.DaGr_Erwerber
            ' Sorting first means the row indices found below match the rows as now ordered on
            ' screen.
            .Sort(.Columns(Spalte_Grid_erwerber), ListSortDirection.Ascending)

            If .RowCount > 0 Then
                For zeile As Integer = 0 To .Rows.Count - 1
                    ' Linear search for the first row whose ID equals DS. A match ends the loop
                    ' even if the row is hidden; then nothing is selected and Zeile_DaGr_Erwerber
                    ' keeps its old value.
                    If CInt(frm_Dateneingabe.DaGr_Erwerber.Item(0, zeile).Value) = DS Then
                        ' DataGridView does not accept a hidden row as
                        ' FirstDisplayedScrollingRowIndex, so scrolling and selection happen only
                        ' for visible rows.
                        If .Rows(zeile).Visible Then
                            .FirstDisplayedScrollingRowIndex = zeile
                            .Rows(zeile).Selected = True
                            frm_Dateneingabe.Zeile_DaGr_Erwerber = zeile
                        End If

                        Exit For
                    End If
                Next
            End If
        End With

        ' Hiding instead of closing keeps this instance and its grids for the next visit. DoEvents
        ' lets the main form repaint at once.
        Me.Hide()
        Application.DoEvents()
    End Sub

    Private Sub cmd_Hilfe_Click(sender As Object, e As EventArgs) Handles cmd_Hilfe.Click
        Beep()
        ' Opens the help file twice with the keyword "Startlisteneingabe": first at the keyword
        ' index, then at the index.
        Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "Startlisteneingabe")
        Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.Index, "Startlisteneingabe")
    End Sub

    Private Sub btn_Startlisten_löschen_Click(sender As Object, e As EventArgs) Handles btn_alleStartlisten_löschen.Click
        ' GreenYellow marks the button as busy. Every exit path below sets it back to PeachPuff.
        btn_alleStartlisten_löschen.BackColor = Color.GreenYellow

        ' Two separate confirmations are needed, and both default to Cancel (Button2), so pressing
        ' Enter twice deletes nothing.
        If MessageBox.Show("Diese Funktion löscht alle vorhandenen Startlisten" & vbLf & _
                           "(um z.B. ein neues Sportfest vorzubereiten." & lf2 & _
                           "alle Startlisten löschen?", strPI, _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
            btn_alleStartlisten_löschen.BackColor = Color.PeachPuff
            Exit Sub
        End If

        If MessageBox.Show("Funktion alle Startlisten löschen bestätigen." & lf2 & _
                           "alle Startlisten löschen?", strPI, _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
            btn_alleStartlisten_löschen.BackColor = Color.PeachPuff
            Exit Sub
        End If

        If Directory.Exists(ProgVariablen.PfadStartlisten) Then
            ' Recursive delete of the whole start list folder, including all files and subfolders.
            ' If the folder does not exist, nothing happens and no message appears. After a
            ' delete, the back button is clicked to leave the form.
            Directory.Delete(ProgVariablen.PfadStartlisten, True)
            MsgBox("Startlisten gelöscht", MsgBoxStyle.Information, strPI)
            btn_zurück.PerformClick()
        End If

        btn_alleStartlisten_löschen.BackColor = Color.PeachPuff
    End Sub

    Private Sub frm_StartlistenEingabe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form and grid layout is set in code with fixed pixel values. Grid heights follow
        ' ScreenHeight.
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Size = New System.Drawing.Size(1360, 745)

        With lbl_Info_behindert
            .Location = New Point(410, 225)
            .Size = New Size(75, 18)
        End With

        With DaGr_Erwerber
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = New Font(DaGr_Erwerber.Font, FontStyle.Bold)
            .Location = New System.Drawing.Point(488, 55)
            .Size = New System.Drawing.Size(600, ScreenHeight - 225)
            .Name = "Tabelle"
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_BJS
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = New Font(DaGr_BJS.Font, FontStyle.Bold)
            ' DaGr_BJS gets the same position and size as DaGr_Erwerber, so the two grids occupy
            ' the same place.
            .Location = New System.Drawing.Point(488, 55)
            .Size = New System.Drawing.Size(600, ScreenHeight - 225)
            .Name = "BJS-Tabelle"
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_Startlisten
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = New Font(DaGr_Startlisten.Font, FontStyle.Bold)
            .Location = New System.Drawing.Point(165, 260)
            .Size = New System.Drawing.Size(320, ScreenHeight - 300)
            .Name = "Tabelle"
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_Prüfer
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = New Font(DaGr_Prüfer.Font, FontStyle.Bold)
            .Location = New System.Drawing.Point(165, 1)
            .Size = New System.Drawing.Size(320, 200)
            .Name = "Tabelle"
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With grp_Eingabe
            ' Depends on DaGr_Erwerber's height, which is set above. For example, a ScreenHeight
            ' of 768 gives a grid height of 543 and places the group at y = 603.
            .Location = New Point(550, DaGr_Erwerber.Height + 60)
            .Size = New Size(530, 120)
        End With
    End Sub

    Private Sub frm_StartlistenEingabe_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Takes the first six characters of the current date-time text. What they contain depends
        ' on the culture's date format.
        strDatum = CStr(Now).Substring(0, 6)
        flag_Bandbreite_Sportwerte_prüfen = True
        DateTimePicker1.Value = Now.Date
    End Sub

    ''' <summary>
    ''' Puts the value of row ZeileErwerber into Mtb_Eingabe, using column xWert in DSA mode and
    ''' xBJSWert in BJS or MK mode. If neither flag is set, or the cell is empty, "0" is used.
    ''' </summary>
    Private Sub Textfeld_füllen()
        strSportwert = ""

        With Mtb_Eingabe
            If DSA.flag_DSA_Modus Then
                strSportwert = CStr(DaGr_Erwerber.Item("xWert", ZeileErwerber).Value)
            ElseIf DSA.flag_BJS_Modus Or DSA.flag_MK_Modus Then
                strSportwert = CStr(DaGr_BJS.Item("xBJSWert", ZeileErwerber).Value)
            End If

            If strSportwert = "" Then strSportwert = "0"
            .Mask = textformat
            ' Set after Mask because the existing comment notes that Mono resets it along with the
            ' mask.
            .TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
            .Text = strSportwert
            .Focus()
            .SelectAll()
        End With

        ' Keeps the text as it was placed in the box, before the user edits it.
        strzwWertEingabe = strSportwert
    End Sub

    ''' <summary>
    ''' strDatei is a file name that is appended to PfadStartlisten. An empty or null name does
    ''' nothing.
    ''' </summary>
    Private Sub DaGr_Erwerber_füllen(strDatei As String)  'vorher: füllen_erwerber
        Dim objReader As System.IO.StreamReader
        Dim strZeile, strVerein, strUrkunde1, strSU As String
        Dim byStufe As Byte
        Dim byPrint As Byte
        Dim intZähler As Integer = 0

        If String.IsNullOrEmpty(strDatei) Then Exit Sub

        ' Outside DSA mode the BJS/MK loader fills DaGr_BJS, then row 0 becomes current. An empty
        ' grid makes Item(0, 0) fail, and the empty Catch silently ignores that.
        If Not DSA.flag_DSA_Modus Then
            DaGr_Erwerber_BJS_MK_füllen(strDatei)

            Try
                ZeileErwerber = 0
                DS = CInt(DaGr_BJS.Item(0, ZeileErwerber).Value)
                DaGr_BJS_Wertung_füllen()
                Textfeld_füllen()
            Catch ex As Exception

            End Try

            Exit Sub
        End If

        grp_Eingabe.Enabled = True
        strZeile = ""
        strUrkunde1 = ""
        strVerein = ""
        strSU = ""
        btn_eineStartliste_löschen.Enabled = True
        ' Requires DaGr_Startlisten to have a current row. CurrentRow is read without a check.
        ZeileStartliste = DaGr_Startlisten.CurrentRow.Index

        flag_Bandbreite_Sportwerte_prüfen = True
        ' The grid stays hidden while filling. It is shown again only at the end, so every early
        ' exit below leaves it hidden.
        DaGr_Erwerber.Visible = False

        If File.Exists(ProgVariablen.PfadStartlisten & strDatei) Then
            DaGr_Erwerber.Rows.Clear()
            objReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadStartlisten + strDatei, System.Text.Encoding.Default)

            With objReader
                ' Header layout: OK text, group text, count (must parse as an integer),
                ' discipline. Record IDs follow on the next lines.
                SL_OK = .ReadLine
                SL_Gruppe = .ReadLine
                SL_Anzahl = CInt(.ReadLine)
                SL_Disziplin = .ReadLine
                ' Saves the current location so btn_zurück_Click can restore it.
                strAbnahmeortDefault = strAbnahmeort

                If DSA.Schwimmort <> "" And SL_Disziplin.Contains("Schwimm") Then
                    strAbnahmeort = DSA.Schwimmort
                Else
                    strAbnahmeort = lbl_Abnahmeort.Text
                End If

                'Startliste enthält Infos zu OK, Gruppe, Anzahl, Disziplin
                sGruppe = CByte(ClassDSA.funcGruppe_für_Disziplin_feststellen(SL_Disziplin))

                ' A group of 0 from funcGruppe_für_Disziplin_feststellen stops the load with the
                ' rows already cleared.
                If sGruppe = 0 Then
                    objReader.Close()
                    Exit Sub
                End If
            End With

            Do
                byPrint = 0
                strZeile = objReader.ReadLine  'liest zunächst die DS.Nr.

                ' A line consisting of "*" marks the end of the ID list.
                If strZeile = "*" Then Exit Do

                DS = CInt(strZeile)  ' das ist jetzt die ID des Erwerbers aus dem gerade gelesenen Datensatz

                strSU = ""
                ' Inactive entrants are skipped and are not counted in intZähler.
                If Not Erwerber(DS).byaktiv = 1 Then
                    Continue Do
                End If

                Dim objErwerber As System.IO.StreamReader = Nothing
                Dim arrWert As String()

                ' The values file is reopened and scanned for every entrant. A line matches when
                ' field 0 equals DS, field 1 equals sGruppe and field 3 equals SL_Disziplin, and
                ' then field 4 becomes strSU. For DS 12, group 2 and discipline "X", the line
                ' "12;2;a;X;4,20" gives "4,20". If no line matches, strSU stays empty.
                If File.Exists(ProgVariablen.PfadDaten_besteDisziplinen) Then   '01.01.2025 geändert
                    objErwerber = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten_besteDisziplinen) '01.01.2025 geändert

                    While Not objErwerber.EndOfStream
                        strZeile = objErwerber.ReadLine

                        If Not strZeile = Nothing Then
                            arrWert = Split(strZeile, ";")   '01.01.2025 geändert

                            If CInt(arrWert(0)) = DS And CDbl(arrWert(1)) = sGruppe Then
                                'Sportwert wählen, der zur gerade angelegten Startliste passt
                                Try
                                    If SL_Disziplin = arrWert(3) Then
                                        strSU = arrWert(4)
                                        strzwWert = strSU

                                        Exit While
                                    End If
                                Catch ex As Exception
                                    Beep()
                                    MsgBox("Fehler beim Füllen der Tabelle DISZIPLINEN", MsgBoxStyle.Critical, strPI)
                                    objErwerber.Close()
                                    objErwerber.Dispose()
                                    objReader.Close()
                                    Exit Sub
                                End Try
                            End If
                        End If
                    End While

                    objErwerber.Close()
                End If

                With Erwerber(DS)
                    strVerein = .Sparte
                    ' On a Sportivationstag the club column shows Klasse instead of Sparte.
                    If flag_Sportivationstag Then strVerein = .Klasse
                    strUrkunde1 = ""
                    ' Certificate text is shown only for byUrkunde values 1 to 6. Any other value
                    ' leaves the cell empty.
                    If .byUrkunde > 0 And .byUrkunde < 7 Then strUrkunde1 = strUrkunde(.byUrkunde)
                End With

                With Sportwerte(DS)
                    ' byPrint is 1 only when this group's discipline is filled in. byStufe picks
                    ' the level for the same group and is then used as the index into strUrkunde.
                    Select Case sGruppe
                        Case 1
                            If .Disziplin1 <> "" Then byPrint = 1
                            byStufe = .byStufe1
                        Case 2
                            If .Disziplin2 <> "" Then byPrint = 1
                            byStufe = .byStufe2
                        Case 3
                            If .Disziplin3 <> "" Then byPrint = 1
                            byStufe = .byStufe3
                        Case 4
                            If .Disziplin4 <> "" Then byPrint = 1
                            byStufe = .byStufe4
                    End Select
                End With

                With Erwerber(DS)
                    ' Column 0 holds the record ID. The rest of this form and btn_zurück_Click
                    ' read it back through Item(0, row).
                    DaGr_Erwerber.Rows.Add(DS, .intStNr, .AK, strVerein, .Gruppe1, .Gruppe2, .Nachname & ", " & .Vorname, _
                                           strUrkunde1, strUrkunde(byStufe), strSU, "", byPrint, sGruppe)
                End With

                intZähler += 1

            Loop

            objReader.Close()
            objReader = Nothing
        End If

        grp_Eingabe.Enabled = True
        Application.DoEvents()

        ' No active entrants leaves the grid hidden and empty apart from the message.
        If intZähler = 0 Then
            Beep()
            MsgBox("Diese Startliste enthält keine Erwerber/innen." & lf2 & "Die Funktion wird abgebrochen und empfohlen die Startliste zu löschen.", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If

        ' The first row becomes current. Its record and the discipline data are set before the
        ' Bronze, Silver and Gold labels are built from strOperator and the threshold strings.
        ZeileErwerber = 0
        DS = DaGr_Erwerber.Item(0, ZeileErwerber).Value
        ClassDSA.Wertedatei_zum_DS_setzen(DS)
        ClassDSA.Daten_Disziplin_setzen(SL_Disziplin)
        lbl_Bronze.Text = "Br.  " & strOperator & "= " & strBronze
        lbl_Silber.Text = "Si.  " & strOperator & "= " & strSilber
        lbl_Gold.Text = "Go.  " & strOperator & "= " & strGold

        ' Colours the ID and start number cells coral for entrants with byBehindert > 0. The loop
        ' overwrites DS, so it is set back to the first row's ID afterwards.
        For zeile As Integer = 0 To DaGr_Erwerber.RowCount - 1
            DS = CInt(DaGr_Erwerber.Item(0, zeile).Value)
            If Erwerber(DS).byBehindert > 0 Then
                DaGr_Erwerber.Rows(zeile).Cells(0).Style.BackColor = Color.Coral
                DaGr_Erwerber.Rows(zeile).Cells(1).Style.BackColor = Color.Coral
                Application.DoEvents()
            End If
        Next

        DS = DaGr_Erwerber.Item(0, ZeileErwerber).Value
        DaGr_Erwerber.Visible = True
        DaGr_Erwerber.Enabled = True
        ' Fills the input box for the first row once the grid is visible.
        Textfeld_füllen()
    End Sub

End Class
