' Lets the user choose which sports disciplines are active for printing individual start lists,
' shows how many participants each discipline has, and separately changes the BJS age limits. When
' the panel opens, the disciplines are read from every value file and sorted into four grids by
' their group number. If a new selection has been saved since the last analysis, the previously
' saved rows are selected again and a participant count is written beside each discipline. Saving
' writes one line per grid row to four text files, with "-" for rows not selected, and rebuilds
' the flat list of active discipline names. Resetting deletes those files and saves every row as
' active. The BJS handler checks the two ages, makes a backup, marks participants in the age range
' as active, ticks the discipline check boxes they use and saves the settings.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Ionic.Zip

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the four grids from all value files. Rows are first appended file by file, so a
    ''' discipline found in several files is added several times. The grids are then read back into
    ''' lists, passed through DeleteDoublicates, sorted and added again. Column 0 is left empty here
    ''' and is filled later by Disziplinen_analyse.
    ''' </summary>
    Public Sub Disziplinen_DSA_in_DaGr_setzen()
        Dim strDateiname As String
        Dim AK As Integer
        Dim D As Integer

        ' Index 2 is also the first index into byGruppe, strSportDisziplin and maxDisziplinen
        ' below, so each file that is read overwrites that slot before it is scanned.
        byIndexWerteArray = 2   'nur für DSA
        ClassDSA.Wertedateien_suchen()


        For Each strDateiname In myList_Wertedateien

            ' Reading a file replaces the data in slot byIndexWerteArray, so the scan below sees
            ' only the disciplines of the current file.
            ClassDSA.WerteDateien_einlesen_für_Analyse(strDateiname, byIndexWerteArray)

            ' Here AK is the group number 1 to 4 from byGruppe and picks the grid. A discipline
            ' whose group lies outside 1 to 4 is never shown, and entries named "durch Verband"
            ' are skipped.
            For AK = 1 To 4
                ' maxDisziplinen is used as an inclusive last index, so a value of 9 scans entries
                ' 0 to 9.
                For D = 0 To maxDisziplinen(byIndexWerteArray)
                    If byGruppe(byIndexWerteArray, D) = AK And strSportDisziplin(byIndexWerteArray, D) <> "durch Verband" Then
                        Select Case AK
                            Case 1
                                DaGr_Gruppe1.Rows.Add("", strSportDisziplin(byIndexWerteArray, D))
                            Case 2
                                DaGr_Gruppe2.Rows.Add("", strSportDisziplin(byIndexWerteArray, D))
                            Case 3
                                DaGr_Gruppe3.Rows.Add("", strSportDisziplin(byIndexWerteArray, D))

                            Case 4
                                DaGr_Gruppe4.Rows.Add("", strSportDisziplin(byIndexWerteArray, D))
                        End Select
                    End If
                Next
            Next
        Next
        ' The lists are shared fields, so clearing them first stops names from an earlier call
        ' from carrying over. Column 1 of each grid holds the discipline name.
        mylistDisziplinen1.Clear()
        For i = 0 To DaGr_Gruppe1.RowCount - 1              'Datagrid aufzeichnen
            mylistDisziplinen1.Add(DaGr_Gruppe1.Item(1, i).Value)
        Next
        mylistDisziplinen2.Clear()
        For i = 0 To DaGr_Gruppe2.RowCount - 1              'Datagrid aufzeichnen
            mylistDisziplinen2.Add(DaGr_Gruppe2.Item(1, i).Value)
        Next
        mylistDisziplinen3.Clear()
        For i = 0 To DaGr_Gruppe3.RowCount - 1              'Datagrid aufzeichnen
            mylistDisziplinen3.Add(DaGr_Gruppe3.Item(1, i).Value)
        Next
        mylistDisziplinen4.Clear()
        For i = 0 To DaGr_Gruppe4.RowCount - 1              'Datagrid aufzeichnen
            mylistDisziplinen4.Add(DaGr_Gruppe4.Item(1, i).Value)
        Next

        ' The list returned by DeleteDoublicates replaces each field, so the sort and refill below
        ' work on the returned lists.
        mylistDisziplinen1 = ClassProgs.DeleteDoublicates(mylistDisziplinen1)
        mylistDisziplinen2 = ClassProgs.DeleteDoublicates(mylistDisziplinen2)
        mylistDisziplinen3 = ClassProgs.DeleteDoublicates(mylistDisziplinen3)
        mylistDisziplinen4 = ClassProgs.DeleteDoublicates(mylistDisziplinen4)


        ' The sorted order becomes the row order of each grid. Row i is also the index used by
        ' aktiveDisziplinen_n and the line number in the saved files, so a change in order moves
        ' saved selections to other rows.
        mylistDisziplinen1.Sort()
        mylistDisziplinen2.Sort()
        mylistDisziplinen3.Sort()
        mylistDisziplinen4.Sort()



        ' The grids are refilled from the lists, and every added row is counted. For example, 5,
        ' 4, 6 and 3 names give maxmögliche_Disziplinen_DSA = 18.
        DaGr_Gruppe1.Rows.Clear()
        DaGr_Gruppe2.Rows.Clear()
        DaGr_Gruppe3.Rows.Clear()
        DaGr_Gruppe4.Rows.Clear()
        maxmögliche_Disziplinen_DSA = 0     'initialisierung für Schleife unten


        For Each x As String In mylistDisziplinen1
            DaGr_Gruppe1.Rows.Add("", x)
            maxmögliche_Disziplinen_DSA += 1
        Next
        For Each x As String In mylistDisziplinen2
            DaGr_Gruppe2.Rows.Add("", x)
            maxmögliche_Disziplinen_DSA += 1
        Next
        For Each x As String In mylistDisziplinen3
            DaGr_Gruppe3.Rows.Add("", x)
            maxmögliche_Disziplinen_DSA += 1
        Next
        For Each x As String In mylistDisziplinen4
            DaGr_Gruppe4.Rows.Add("", x)
            maxmögliche_Disziplinen_DSA += 1
        Next

        ' In VB, + binds tighter than &, so the addition is done before the text is joined.
        ' maxAktiveDSA_Disziplinen is a last index that starts at -1, so 3 saved active
        ' disciplines give 2 + 1 = 3.
        lbl_info_Disziplinen.Text = maxAktiveDSA_Disziplinen + 1 & " aktive Disziplinen von " & maxmögliche_Disziplinen_DSA & " möglichen gewählt."

    End Sub

    ''' <summary>
    ''' Toggles the panel, using the green button colour as the marker for "open". When opening, the
    ''' grids stay hidden while they may be reloaded. They are reloaded only when
    ''' flag_Analyse_Disziplinen is set. The saved selection is then restored and
    ''' Disziplinen_analyse is called.
    ''' </summary>
    Private Sub btn_Auswahl_Disziplinen_Click(sender As Object, e As EventArgs) Handles btn_Auswahl_Disziplinen.Click
        Dim i As Integer
        Dim max As Integer

        If btn_Auswahl_Disziplinen.BackColor = Color.LightGreen Then
            btn_Auswahl_Disziplinen.BackColor = Color.LightGray
            grp_Auswahl_Disziplinen.Visible = False
            btn_Auswahl_Disziplinen_setzen.Enabled = False
            grp_Schalter_Disziplinen.Visible = False
        Else
            grp_Auswahl_Disziplinen.Visible = True
            btn_Auswahl_Disziplinen.BackColor = Color.LightGreen
            grp_Schalter_Disziplinen.Visible = True
            ' DoEvents lets the newly shown panel paint before a reload that can take a long time.
            DaGr_Gruppe1.Visible = False
            DaGr_Gruppe2.Visible = False
            DaGr_Gruppe3.Visible = False
            DaGr_Gruppe4.Visible = False
            Application.DoEvents()
            ' flag_Analyse_Disziplinen is set by a confirmed save and cleared at the end of
            ' Disziplinen_analyse. Opening the panel again without a new save therefore keeps the
            ' current rows.
            If flag_Analyse_Disziplinen = True Then
                Beep()
                lbl_Moment_bitte.Visible = True
                Disziplinen_DSA_in_DaGr_setzen()           'Daten laden und eintragen
            End If

            ' Clearing first means that only the rows restored below end up selected.
            DaGr_Gruppe1.ClearSelection()
            DaGr_Gruppe2.ClearSelection()
            DaGr_Gruppe3.ClearSelection()
            DaGr_Gruppe4.ClearSelection()

            DaGr_Gruppe1.Visible = True
            DaGr_Gruppe2.Visible = True
            DaGr_Gruppe3.Visible = True
            DaGr_Gruppe4.Visible = True
            Application.DoEvents()

            Try

                ' Row i is selected when aktiveDisziplinen_n(i) is not "-". This relies on the
                ' grid order matching the order at the time of saving. Any exception ends the
                ' restore silently and keeps the rows selected up to that point.
                If flag_ausgewählte_Disziplinen = True Then         'wenn bereits aktive Disziplinen gesetzt
                    max = DaGr_Gruppe1.Rows.Count - 1
                    For i = 0 To max
                        If aktiveDisziplinen_1(i) <> "-" Then
                            DaGr_Gruppe1.Item(1, i).Selected = True
                        End If
                    Next

                    max = DaGr_Gruppe2.Rows.Count - 1
                    For i = 0 To max
                        If aktiveDisziplinen_2(i) <> "-" Then
                            DaGr_Gruppe2.Item(1, i).Selected = True
                        End If
                    Next

                    max = DaGr_Gruppe3.Rows.Count - 1
                    For i = 0 To max
                        If aktiveDisziplinen_3(i) <> "-" Then
                            DaGr_Gruppe3.Item(1, i).Selected = True
                        End If
                    Next


                    max = DaGr_Gruppe4.Rows.Count - 1
                    For i = 0 To max
                        If aktiveDisziplinen_4(i) <> "-" Then
                            DaGr_Gruppe4.Item(1, i).Selected = True
                        End If
                    Next
                End If

            Catch ex As Exception
            End Try

            ' This is called on every opening, but it does nothing unless flag_Analyse_Disziplinen
            ' is still set.
            Disziplinen_analyse()
        End If

    End Sub

    ''' <summary>
    ''' Adds to the shared counter Summe_Teilnehmer_Disziplin the number of participants for whom
    ''' strDisziplin is offered. The caller must set the counter to 0 first.
    ''' </summary>
    Private Sub Startliste_Disziplinen_setzen(strDisziplin As String, Gruppe As Byte)  ' je nach Flags
        Dim flag_Daten_eintragen As Boolean
        Dim AK As Integer

        WerteDateienDSA_undAKs_einlesen()      'alle Wertedateien einlesen für Analyse Disziplinen

        For DS = 0 To DSA.maxDimDaten
            AK = Erwerber(DS).byAK
            flag_Daten_eintragen = False
            ' In normal mode, every record that is not blocked and whose Nachname is not "|"
            ' counts. In Sportivationstag mode, the record must also have Gruppe1 = "DSA".
            If flag_Sportivationstag = False Then      'Gruppe AK (normal)
                If Erwerber(DS).byGesperrt = 0 And Erwerber(DS).Nachname <> "|" Then
                    flag_Daten_eintragen = True
                End If
            Else
                If Erwerber(DS).Gruppe1 = "DSA" And Erwerber(DS).byGesperrt = 0 And Erwerber(DS).Nachname <> "|" Then     'wenn Gruppe<> AK auch Disziplin setzen
                    flag_Daten_eintragen = True
                End If
            End If


            If flag_Daten_eintragen = True Then
                ' The record's value data is set before the discipline is applied. The scan below
                ' then reads the discipline arrays at the record's byGeschlecht index.
                ClassDSA.Wertedatei_zum_DS_setzen(DS)
                ClassDSA.Daten_Disziplin_setzen(strDisziplin)
                ' Exit For counts each participant at most once. A name match only counts if the
                ' bronze condition for that gender and age class is not "x". If the only match has
                ' "x", the participant is not counted.
                For i = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                    If strDisziplin = strSportDisziplin(Erwerber(DS).byGeschlecht, i) AndAlso strBedingungBronze(Erwerber(DS).byGeschlecht, i, Erwerber(DS).byAK) <> "x" Then
                        Summe_Teilnehmer_Disziplin += 1
                        Exit For
                    End If
                Next
            End If
        Next


    End Sub

    ''' <summary>
    ''' Writes, for every row of the four grids, the participant count or "-" into column 0. It
    ''' works only while flag_Analyse_Disziplinen is set and clears the flag at the end, so a second
    ''' call without a new save does nothing.
    ''' </summary>
    Private Sub Disziplinen_analyse()
        Dim i As Integer
        Dim strDisziplin As String = ""

        'Auswahl gewählte Disziplinen
        If flag_Analyse_Disziplinen = True Then
            Dim max As Integer = DaGr_Gruppe1.Rows.Count + DaGr_Gruppe2.Rows.Count + DaGr_Gruppe3.Rows.Count + DaGr_Gruppe4.Rows.Count

            ' max is the total number of rows. When maxAktiveDSA_Disziplinen equals max - 1, every
            ' row was saved as active. For example, 18 rows with 18 active gives 17 = 18 - 1. In
            ' that case the highlight is removed, so a full selection is shown as no selection.
            If maxAktiveDSA_Disziplinen = max - 1 Then    'wenn keine Disziplinen ausgewählt, alle auswählen
                DaGr_Gruppe1.ClearSelection()
                DaGr_Gruppe2.ClearSelection()
                DaGr_Gruppe3.ClearSelection()
                DaGr_Gruppe4.ClearSelection()
            End If

            ' strBehKl is Nothing while the value files are read, and "XX" for every
            ' Startliste_Disziplinen_setzen call in the loops below.
            strBehKl = Nothing
            WerteDateienDSA_undAKs_einlesen()      'alle Wertedateien einlesen für Analyse Disziplinen
            strBehKl = "XX"
            For i = 0 To DaGr_Gruppe1.Rows.Count - 1
                strDisziplin = DaGr_Gruppe1.Item(1, i).Value
                ' The counter is reset for each row because Startliste_Disziplinen_setzen only
                ' adds to it.
                Summe_Teilnehmer_Disziplin = 0
                Startliste_Disziplinen_setzen(strDisziplin, 1)
                If Summe_Teilnehmer_Disziplin > 0 Then
                    DaGr_Gruppe1.Rows(i).Cells(0).Value = Summe_Teilnehmer_Disziplin
                Else
                    DaGr_Gruppe1.Rows(i).Cells(0).Value = "-"
                End If
                ' DoEvents per row keeps the form responsive and shows each count as soon as it is
                ' written.
                Application.DoEvents()
            Next

            For i = 0 To DaGr_Gruppe2.Rows.Count - 1
                strDisziplin = DaGr_Gruppe2.Item(1, i).Value
                Summe_Teilnehmer_Disziplin = 0
                Startliste_Disziplinen_setzen(strDisziplin, 2)
                If Summe_Teilnehmer_Disziplin > 0 Then
                    DaGr_Gruppe2.Rows(i).Cells(0).Value = Summe_Teilnehmer_Disziplin
                Else
                    DaGr_Gruppe2.Rows(i).Cells(0).Value = "-"
                End If
                Application.DoEvents()
            Next
            For i = 0 To DaGr_Gruppe3.Rows.Count - 1
                strDisziplin = DaGr_Gruppe3.Item(1, i).Value
                Summe_Teilnehmer_Disziplin = 0
                Startliste_Disziplinen_setzen(strDisziplin, 3)
                If Summe_Teilnehmer_Disziplin > 0 Then
                    DaGr_Gruppe3.Rows(i).Cells(0).Value = Summe_Teilnehmer_Disziplin
                Else
                    DaGr_Gruppe3.Rows(i).Cells(0).Value = "-"
                End If
                Application.DoEvents()
            Next
            For i = 0 To DaGr_Gruppe4.Rows.Count - 1
                strDisziplin = DaGr_Gruppe4.Item(1, i).Value
                Summe_Teilnehmer_Disziplin = 0
                Startliste_Disziplinen_setzen(strDisziplin, 4)
                If Summe_Teilnehmer_Disziplin > 0 Then
                    DaGr_Gruppe4.Rows(i).Cells(0).Value = Summe_Teilnehmer_Disziplin
                Else
                    DaGr_Gruppe4.Rows(i).Cells(0).Value = "-"
                End If
                Application.DoEvents()
            Next

            Beep()
            ' Clearing the flag stops the next opening of the panel from reloading and recounting
            ' until another selection is saved.
            flag_Analyse_Disziplinen = False
            lbl_Moment_bitte.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' A click in any of the four grids enables the save button and replaces the text "alle
    ''' aktiviert" set by aktive_Disziplinen_löschen.
    ''' </summary>
    Private Sub DaGr_Gruppen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Gruppe1.CellClick, DaGr_Gruppe2.CellClick, DaGr_Gruppe3.CellClick, DaGr_Gruppe4.CellClick
        btn_Auswahl_Disziplinen_setzen.Enabled = True
        btn_Auswahl_Disziplinen_setzen.Text = "Auswahl aktivieren"

    End Sub


    ''' <summary>
    ''' Any answer other than No goes ahead, and No is the default button. After the backup, the new
    ''' limits are stored, the active participants are marked again, the discipline check boxes are
    ''' rebuilt from those participants, and the settings are saved.
    ''' </summary>
    Private Sub btn_BJS_neueDatei_bilden_Click(sender As Object, e As EventArgs) Handles btn_BJS_neueDatei_bilden.Click
        Dim D As Integer
        Dim AK As Integer

        Beep()
        If MsgBox("Altersbegrenzungen ändern?" & lf2 & "Bereits eingegebene Werte werden nicht gelöscht." & lf2 & "Das Programm legt eine Datensicherung an.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPA) <> vbNo Then
            ' Empty text, text that is not a number, or a value outside 0 to 255 stops here,
            ' before the backup is made and before any participant is changed.
            Dim byMin As Byte
            Dim byMax As Byte
            If Not Byte.TryParse(Me.tb_BJS_minAlter.Text, byMin) OrElse Not Byte.TryParse(Me.tb_BJS_maxAlter.Text, byMax) Then
                MsgBox("Bitte gültige Altersangaben eingeben.", MsgBoxStyle.Exclamation, strPA)
                Exit Sub
            End If
            ' The backup is made only after both ages are valid and before any record is changed.
            ClassDSA.Datensicherung_anlegen("Altersgrenzen ändern BJS", 1)
            Einstellungen.byBJS_minAlter = byMin
            Einstellungen.byBJS_maxAlter = byMax

            flag_Intialisierung = False

            ' All boxes are cleared first. A box ends up checked only if at least one participant
            ' in the age range has that discipline.
            chk_1000.Checked = False
            chk_100m.Checked = False
            chk_2000.Checked = False
            chk_3000.Checked = False
            chk_50m.Checked = False
            chk_75m.Checked = False
            chk_800.Checked = False
            chk_Hochsprung.Checked = False

            chk_Kugel3.Checked = False
            chk_Kugel4.Checked = False
            chk_Kugel5.Checked = False
            chk_Kugel6.Checked = False
            chk_Kugel7.Checked = False
            chk_Schlagball.Checked = False
            chk_Schleuderball.Checked = False
            chk_Weitsprung.Checked = False
            chk_Wurfball.Checked = False


            ' Every record is first set inactive. It becomes active if Nachname is not "|" and its
            ' age is inside the inclusive range. With limits 8 and 12, age 12 is active and age 13
            ' is not.
            For D = 0 To DSA.maxDimDaten
                Erwerber(D).byaktiv = 0   'alle ungültig setzen
                If Erwerber(D).Nachname <> "|" And (Erwerber(D).intAlter >= Einstellungen.byBJS_minAlter And Erwerber(D).intAlter <= Einstellungen.byBJS_maxAlter) Then
                    Erwerber(D).byaktiv = 1
                    ' A record with no first discipline gets one from BJS_Disziplinen_setzen
                    ' before its slots are checked.
                    If strDisziplinMK(1, D) = "" Then
                        ClassDSA.BJS_Disziplinen_setzen(D)
                    End If

                    ' Slots 1 to byAnzahl_MK are compared by exact text, so a name spelled
                    ' differently, such as "Kugelstoss 7,26kg" with another separator, ticks no
                    ' box.
                    For AK = 1 To byAnzahl_MK
                        If strDisziplinMK(AK, D) = "Laufen 50m" Then
                            chk_50m.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Laufen 75m" Then
                            chk_75m.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Laufen 100m" Then
                            chk_100m.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "800m Lauf" Then
                            chk_800.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "1000m Lauf" Then
                            chk_1000.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "2000m Lauf" Then
                            chk_2000.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "3000m Lauf" Then
                            chk_3000.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Wurfball 200gr" Then
                            chk_Wurfball.Checked = True
                        End If

                        If strDisziplinMK(AK, D) = "Schlagball 80gr" Then
                            chk_Schlagball.Checked = True
                        End If

                        If strDisziplinMK(AK, D) = "Schleuderball 1kg" Then
                            chk_Schleuderball.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Kugelstoss 3kg" Then
                            chk_Kugel3.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Kugelstoss 4kg" Then
                            chk_Kugel4.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Kugelstoss 5kg" Then
                            chk_Kugel5.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Kugelstoss 6kg" Then
                            chk_Kugel6.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Kugelstoss 7,26kg" Then
                            chk_Kugel7.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Weitsprung" Then
                            chk_Weitsprung.Checked = True
                        End If
                        If strDisziplinMK(AK, D) = "Hochsprung" Then
                            chk_Hochsprung.Checked = True
                        End If
                    Next
                End If
            Next

            ' The settings are saved after the records and check boxes have been updated.
            ClassDSA.DSAEinstellungen_speichern()

            MsgBox("Alter umgestellt.", MsgBoxStyle.Information, strPI)
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the four files aktiveDisziplinen_1.txt to _4.txt with one line per grid row: the
    ''' name if the row is selected, otherwise "-". It also collects the selected names of grids 1
    ''' to 4, in that order, into strAktiveDSA_Disziplinen. flag_ausgewählte_Disziplinen is only
    ''' ever set to True here.
    ''' </summary>
    Private Sub ausgewählte_Disziplinen_speichern()

        For i = 0 To 50
            aktiveDisziplinen_1(i) = "-"
            aktiveDisziplinen_2(i) = "-"
            aktiveDisziplinen_3(i) = "-"
            aktiveDisziplinen_4(i) = "-"
        Next
        For i = 0 To 100
            strAktiveDSA_Disziplinen(i) = ""
        Next

        Dim sw As System.IO.StreamWriter

        ' -1 means "no active discipline". The index is increased before each store, so the first
        ' name goes to index 0.
        maxAktiveDSA_Disziplinen = -1

        ' Passing False replaces the file. Encoding.Default is the system ANSI code page, so
        ' characters such as umlauts are written in that machine's code page. Line i of the file
        ' matches row i of the grid.
        sw = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "aktiveDisziplinen_1.txt", False, System.Text.Encoding.Default)            'neue Datei schreiben
        For i = 0 To DaGr_Gruppe1.Rows.Count - 1
            If DaGr_Gruppe1.Rows(i).Selected Then
                aktiveDisziplinen_1(i) = DaGr_Gruppe1.Item(1, i).Value.ToString
                maxAktiveDSA_Disziplinen += 1
                strAktiveDSA_Disziplinen(maxAktiveDSA_Disziplinen) = aktiveDisziplinen_1(i)
                flag_ausgewählte_Disziplinen = True
            Else
                aktiveDisziplinen_1(i) = "-"
            End If
            sw.WriteLine(aktiveDisziplinen_1(i))
        Next
        sw.Close()

        sw = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "aktiveDisziplinen_2.txt", False, System.Text.Encoding.Default)            'neue Datei schreiben
        For i = 0 To DaGr_Gruppe2.Rows.Count - 1
            If DaGr_Gruppe2.Rows(i).Selected Then
                aktiveDisziplinen_2(i) = DaGr_Gruppe2.Item(1, i).Value.ToString
                maxAktiveDSA_Disziplinen += 1
                strAktiveDSA_Disziplinen(maxAktiveDSA_Disziplinen) = aktiveDisziplinen_2(i)
                flag_ausgewählte_Disziplinen = True
            Else
                aktiveDisziplinen_2(i) = "-"
            End If
            sw.WriteLine(aktiveDisziplinen_2(i))
        Next
        sw.Close()

        sw = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "aktiveDisziplinen_3.txt", False, System.Text.Encoding.Default)            'neue Datei schreiben
        For i = 0 To DaGr_Gruppe3.Rows.Count - 1
            If DaGr_Gruppe3.Rows(i).Selected Then
                aktiveDisziplinen_3(i) = DaGr_Gruppe3.Item(1, i).Value.ToString
                maxAktiveDSA_Disziplinen += 1
                strAktiveDSA_Disziplinen(maxAktiveDSA_Disziplinen) = aktiveDisziplinen_3(i)
                flag_ausgewählte_Disziplinen = True
            Else
                aktiveDisziplinen_3(i) = "-"
            End If
            sw.WriteLine(aktiveDisziplinen_3(i))
        Next
        sw.Close()

        sw = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "aktiveDisziplinen_4.txt", False, System.Text.Encoding.Default)            'neue Datei schreiben
        For i = 0 To DaGr_Gruppe4.Rows.Count - 1
            If DaGr_Gruppe4.Rows(i).Selected Then
                aktiveDisziplinen_4(i) = DaGr_Gruppe4.Item(1, i).Value.ToString
                maxAktiveDSA_Disziplinen += 1
                strAktiveDSA_Disziplinen(maxAktiveDSA_Disziplinen) = aktiveDisziplinen_4(i)
                flag_ausgewählte_Disziplinen = True
            Else
                aktiveDisziplinen_4(i) = "-"
            End If
            sw.WriteLine(aktiveDisziplinen_4(i))
        Next
        sw.Close()


    End Sub

    ''' <summary>
    ''' No clears the highlight and saves nothing. Yes saves the selection and sets the flag, so the
    ''' next opening reloads the grids and recounts.
    ''' </summary>
    Private Sub btn_Auswahl_Disziplinen_setzen_Click(sender As Object, e As EventArgs) Handles btn_Auswahl_Disziplinen_setzen.Click
        If MsgBox("Die angezeigte Auswahl an Disziplinen für den Einzelstartlistendruck setzen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = vbNo Then
            DaGr_Gruppe1.ClearSelection()
            DaGr_Gruppe2.ClearSelection()
            DaGr_Gruppe3.ClearSelection()
            DaGr_Gruppe4.ClearSelection()
        Else
            ausgewählte_Disziplinen_speichern()
            MsgBox("Auswahl gespeichert", MsgBoxStyle.OkOnly, strPI)
            flag_Analyse_Disziplinen = True
        End If

    End Sub

    ''' <summary>
    ''' Does the same as the closing branch of the toggle, leaving the grids, the arrays and the
    ''' flags unchanged.
    ''' </summary>
    Private Sub btn_Auswahl_Diszipline_Schließen_Click(sender As Object, e As EventArgs) Handles btn_Auswahl_Diszipline_Schließen.Click
        btn_Auswahl_Disziplinen.BackColor = Color.LightGray
        grp_Auswahl_Disziplinen.Visible = False
        btn_Auswahl_Disziplinen_setzen.Enabled = False
        grp_Schalter_Disziplinen.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes the four selection files, then selects every row and saves, which writes new files
    ''' listing every name. The save must come after the rows are selected because it reads
    ''' Rows(i).Selected. DSA_Matrix_Spalten_setzen runs after the arrays have been refreshed, and
    ''' the highlight is cleared last.
    ''' </summary>
    Private Sub aktive_Disziplinen_löschen()

        If IO.File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_1.txt") Then
            IO.File.Delete(ProgVariablen.PfadDaten & "aktiveDisziplinen_1.txt")
        End If
        If IO.File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_2.txt") Then
            IO.File.Delete(ProgVariablen.PfadDaten & "aktiveDisziplinen_2.txt")
        End If
        If IO.File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_3.txt") Then
            IO.File.Delete(ProgVariablen.PfadDaten & "aktiveDisziplinen_3.txt")
        End If
        If IO.File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_4.txt") Then
            IO.File.Delete(ProgVariablen.PfadDaten & "aktiveDisziplinen_4.txt")
        End If

        For i = 0 To DaGr_Gruppe1.Rows.Count - 1
            DaGr_Gruppe1.Rows(i).Selected = True
        Next

        For i = 0 To DaGr_Gruppe2.Rows.Count - 1
            DaGr_Gruppe2.Rows(i).Selected = True
        Next

        For i = 0 To DaGr_Gruppe3.Rows.Count - 1
            DaGr_Gruppe3.Rows(i).Selected = True
        Next

        For i = 0 To DaGr_Gruppe4.Rows.Count - 1
            DaGr_Gruppe4.Rows(i).Selected = True
        Next
        btn_Auswahl_Disziplinen_setzen.Text = "alle aktiviert"
        ausgewählte_Disziplinen_speichern()
        ClassDSA.DSA_Matrix_Spalten_setzen()

        DaGr_Gruppe1.ClearSelection()
        DaGr_Gruppe2.ClearSelection()
        DaGr_Gruppe3.ClearSelection()
        DaGr_Gruppe4.ClearSelection()

    End Sub

    Private Sub btn_Auswahl_Disziplinen_Reset_Click_1(sender As Object, e As EventArgs) Handles btn_Auswahl_Disziplinen_Reset.Click
        ' Only an explicit Yes resets the selection, since No is the default button.
        If MsgBox("Auswahl aktive Disziplinen löschen?" & lf2 & "Es werden dann alle Disziplinen für die Einzelstartlistenauswahl als aktiv gesetzt.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = vbYes Then
            aktive_Disziplinen_löschen()
        End If
    End Sub

    Private Sub chk_StartNr_Nummer_drucken_CheckedChanged(sender As Object, e As EventArgs) Handles chk_StartNr_Nummer_drucken.CheckedChanged

        ' The check box state is copied straight into the settings on every change. It is not
        ' written to disk here.
        Einstellungen.flag_Startnummer_Nummer_drucken = chk_StartNr_Nummer_drucken.Checked

    End Sub

End Class
