' Handles start-list selection and result checking on the entry form. Choosing an examiner in
' DaGr_Prüfer and then a start list in DaGr_Startlisten reads the list file's four header lines,
' after which candidate rows are loaded. DaGr_Erwerber_BJS_MK_füllen reads the record numbers that
' follow the header up to a "*" line and adds a DaGr_BJS row for each matching discipline slot.
' Urkunde_prüfen derives a certificate code from four stage values, and Schwimmnachweis_prüfen
' records a swim proof and its validity year. The methods share form-level state (DS, strDatei,
' strDisziplin, ZeileStartliste, ZeileErwerber), so the current record and file are whatever the
' last handler set.
Partial Public Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one start-list file into DaGr_BJS for BJS or MK mode, then sets the threshold labels,
    ''' marks rows by class and selects the first row. The file has four header lines and then one
    ''' Erwerber index per line, ending with "*".
    ''' </summary>
    Private Sub DaGr_Erwerber_BJS_MK_füllen(strDatei As String)

        Dim Disz_Art1 As String, Disz_Art2 As String
        Dim i As Integer, j As Integer
        Dim s As Byte
        Dim str_DisziplinName As String
        Dim intZähler As Integer
        Dim strUrk As String

        grp_Eingabe.Enabled = True
        Disz_Art1 = ""
        Disz_Art2 = ""
        strUrk = ""

        btn_eineStartliste_löschen.Enabled = True
        ' The delete button later uses this row to blank the list's cells, so it must be the row
        ' the file came from.
        ZeileStartliste = DaGr_Startlisten.CurrentRow.Index

        ' damit erst nach "Sportwerte" prüfen und mit die Erfüllung prüfen
        flag_Bandbreite_Sportwerte_prüfen = True
        ' Flag, dass dieser Weg zur Datagridview-Füllung genommen wurde

        DaGr_BJS.Visible = False

        ' When the file is missing, nothing is read and intZähler stays 0, so the empty-list
        ' message below ends the method with the grid still hidden.
        If System.IO.File.Exists(ProgVariablen.PfadStartlisten & strDatei) = True Then

            DaGr_BJS.Rows.Clear()
            Using sr As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadStartlisten & strDatei, System.Text.Encoding.Default)

                '########################################################################################################
                Disz_Art1 = sr.ReadLine ' OK unabhängig BJS oder MK
                Disz_Art2 = sr.ReadLine
                ' The header's third line holds a count that is skipped here. The counter starts at 0,
                ' so the empty check after reading fires when no row matched, or when the file is
                ' missing.
                sr.ReadLine()
                intZähler = 0
                ' The fourth header line is the discipline. strDisziplin is shared state, also
                ' read by Schwimmnachweis_prüfen and the candidate click handler.
                str_DisziplinName = sr.ReadLine
                strDisziplin = str_DisziplinName

                ClassDSA.Daten_Disziplin_setzen(strDisziplin)

                Dim oGruppe As String = ClassDSA.funcGruppe_für_Disziplin_feststellen(strDisziplin)
                ' A group of 0 returns at once, leaving DaGr_BJS hidden and empty.
                If oGruppe <> 0 Then
                    sGruppe = oGruppe
                Else
                    Exit Sub
                End If

                '########################################################################################################

                Do
                    ' Each body line is an index into Erwerber. Reading stops at the "*" line.
                    Disz_Art1 = sr.ReadLine()

                    ' Zeile enterhält nummer des bisherigen Datensatzes in den Sportwerten, soweit bearbeitet 

                    If Disz_Art1 = "*" Then
                        Exit Do
                    End If

                    ' DS is a form-wide field that is overwritten for every row here, which is why
                    ' it is set again from the grid after the loop.
                    DS = CInt(Disz_Art1)

                    ' In neither mode, strUrk keeps the text from the previous record, or "" for
                    ' the first one.
                    If DSA.flag_BJS_Modus = True Then
                        strUrk = strBJS_Bez_Urkunde(Erwerber(DS).byBJS_Urkunde)
                    ElseIf DSA.flag_MK_Modus = True Then
                        strUrk = strUrkunde(byMKUrkunde(DS))
                    End If


                    Disz_Art2 = Erwerber(DS).Sparte

                    If flag_Sportivationstag = True Then
                        Disz_Art2 = Erwerber(DS).Klasse
                    End If

                    ' Each of the byAnzahl_MK discipline slots is checked, so one candidate gets
                    ' one row per slot whose discipline equals the list's discipline. Records
                    ' whose Nachname is "|" are skipped.
                    For j = 1 To byAnzahl_MK

                        With Erwerber(DS)
                            If .Nachname <> "|" And strDisziplinMK(j, DS) = strDisziplin Then
                                intZähler = intZähler + 1
                                ' Cell 0 holds the record index DS. Later code reads it back from
                                ' cell 0 to find the Erwerber entry for a row.
                                DaGr_BJS.Rows.Add(DS, .intStNr, Disz_Art2, .Gruppe1, .Gruppe2, .AK & "/" & .intAlter, .Nachname & ", " & .Vorname, strUrk,
                                                    int_BJS_GesamtPunkte(DS), strWerteMK(j, DS), intPunkteMK(j, DS), sGruppe)
                            End If

                        End With

                    Next j
                Loop Until Disz_Art1 = "*"

                '########################################################################################################

                sr.Close()
            End Using
        End If

        grp_Eingabe.Enabled = True

        Application.DoEvents()

        If intZähler = 0 Then
            Beep()
            MsgBox("Diese Startliste enthält keine Erwerber/innen." & vbLf & "für die Disziplin der Startlsite" & lf2 & "Die Funktion wird abgebrochen und empfohlen die Startliste zu löschen.", vbCritical, strPI)
            Exit Sub
        End If

        ZeileErwerber = 0
        ' Row 0 always exists here, because an empty grid has already ended the method.
        DS = DaGr_BJS.Rows(ZeileErwerber).Cells(0).Value
        ' für Erstbelegung der Sportwerte für BJS relevante Werte aus den Erwerbern in die Sportwerte für BJS verzweigen

        If DSA.flag_BJS_Modus = True Then
            ' In BJS mode only two levels are shown: the Silber threshold under the Sieger label
            ' and the Gold threshold under the Ehren label, and the Gold label is cleared.
            lbl_Bronze.Text = "Sieger-Urk. >= " & int_BJS_PkteSilber(DS).ToString
            lbl_Silber.Text = "Ehren-Urk. >= " & int_BJS_PkteGold(DS).ToString
            lbl_Gold.Text = ""
            DaGr_BJS.Enabled = True
            DaGr_BJS_Wertung_füllen()
        ElseIf DSA.flag_MK_Modus = True Then
            lbl_Bronze.Text = "Bronze >= " & CStr(int_BJS_PkteBronze(DS))
            lbl_Silber.Text = "Silber >= " & CStr(int_BJS_PkteSilber(DS))
            lbl_Gold.Text = "Gold   >= " & CStr(int_BJS_PkteGold(DS))
        End If

        '##############################################################################################################################

        For i = 0 To DaGr_BJS.RowCount - 1

            ' s is a class value: byBJS_BehKl in BJS mode, byBehindert in MK mode only on a
            ' Sportivationstag, otherwise 0. Any value above 0 colours the first two cells Coral.
            DS = DaGr_BJS.Rows(i).Cells(0).Value
            s = 0
            If DSA.flag_BJS_Modus = True Then
                s = Erwerber(DS).byBJS_BehKl
            ElseIf DSA.flag_MK_Modus = True Then
                If flag_Sportivationstag = True Then
                    s = Erwerber(DS).byBehindert
                Else
                    s = 0
                End If
            End If

            If s > 0 Then
                DaGr_BJS.Rows(i).Cells(0).Style.BackColor = Color.Coral
                DaGr_BJS.Rows(i).Cells(1).Style.BackColor = Color.Coral
                Application.DoEvents()

            End If

        Next i
        '##############################################################################################################################

        DS = DaGr_BJS.Rows(ZeileErwerber).Cells(0).Value

        DaGr_BJS.Visible = True

        Textfeld_füllen()
    End Sub

    Private Sub DaGr_Erwerber_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Erwerber.CellClick

        ' Cell 0 holds the Erwerber index, so clicking a row makes that record current through DS.
        ZeileErwerber = DaGr_Erwerber.CurrentRow.Index
        DS = CInt(DaGr_Erwerber.Rows(ZeileErwerber).Cells(0).Value)

        Call WerteDateienDSA_undAKs_einlesen()
        ClassDSA.Daten_Disziplin_setzen(strDisziplin)

        ' The labels are built after the two calls above, so they show whatever strOperator,
        ' strBronze, strSilber and strGold hold after those calls.
        lbl_Bronze.Text = "Br.  " & strOperator & " " & strBronze
        lbl_Silber.Text = "Si.  " & strOperator & " " & strSilber
        lbl_Gold.Text = "Go.  " & strOperator & " " & strGold

        Textfeld_füllen()

    End Sub

    Private Sub DaGr_Startlisten_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Startlisten.CellClick

        ' RowIndex -1 is the header row, so clicks there are ignored.
        If e.RowIndex <> -1 Then

            flag_von_Startlisteneingabe = True
            DaGr_Startlisten.MultiSelect = False
            ' The current Sportwerte are saved before another list replaces strDatei and
            ' strDisziplin.
            ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)

            ' The file name comes from cell 1. For example, a cell value of 12 gives SL_12.txt in
            ' PfadStartlisten.
            strDatei = "SL_" & CStr(DaGr_Startlisten.Rows(DaGr_Startlisten.CurrentRow.Index).Cells(1).Value) & ".txt"

            If System.IO.File.Exists(ProgVariablen.PfadStartlisten & strDatei) Then

                Using sr As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadStartlisten & strDatei, System.Text.Encoding.Default)

                    ' The header is read in the same order DaGr_Erwerber_BJS_MK_füllen expects: OK
                    ' line, group, count and discipline.
                    SL_OK = sr.ReadLine
                    SL_Gruppe = sr.ReadLine

                    SL_Anzahl = sr.ReadLine

                    SL_Disziplin = sr.ReadLine
                    strDisziplin = SL_Disziplin
                    sr.Close()
                End Using
            End If

            ' Without an examiner the method returns here, but strDatei and strDisziplin have
            ' already been changed to the clicked list.
            If DefaultPrüfer_Startliste = "" Then
                MessageBox.Show("Sie müssen erst einen Prüfer wählen." & lf2 & "Eventuell das Druckdatum setzen.", strPI, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The labels are taken from the clicked row, e.RowIndex: cell 4 for the discipline and
            ' cell 2 for the group.
            lbl_Disziplin.Text = "gewählt: " & CStr(Me.DaGr_Startlisten.Rows(e.RowIndex).Cells(4).Value)
            lbl_Gruppe.Text = "für: " & CStr(Me.DaGr_Startlisten.Rows(e.RowIndex).Cells(2).Value)

            DaGr_Erwerber_füllen(strDatei)

        End If
    End Sub

    Private Sub DaGr_Prüfer_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Prüfer.CellClick
        With Me.DaGr_Prüfer
            If .RowCount > 0 Then
                ' Cell 1 gives the examiner name and cell 0 the short code, which
                ' Schwimmnachweis_prüfen writes into Schwimmnachweis_Art.
                DefaultPrüfer_Startliste = CStr(Me.DaGr_Prüfer.Rows(.CurrentRow.Index).Cells(1).Value)
                PrüferKürzel = CStr(Me.DaGr_Prüfer.Rows(.CurrentRow.Index).Cells(0).Value)
                lbl_Püfer.Text = "Prüfer:" & vbLf & DefaultPrüfer_Startliste
                ' The list is reloaded with the last strDatei, which stays empty until a start
                ' list has been clicked.
                DaGr_Erwerber_füllen(strDatei)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets Erwerber(dsUrk).byUrkunde from the four stage values. 1 to 3 mean a full result with
    ''' swim proof, 4 to 6 the same levels without it, and 7 to 10 an incomplete result.
    ''' </summary>
    Friend Sub Urkunde_prüfen(dsUrk As Integer)
        Dim Summe As Byte

        With Sportwerte(dsUrk)
            Summe = .byStufe1 + .byStufe2 + .byStufe3 + .byStufe4
        End With

        ' A single stage of 0 counts as incomplete. In that case n counts the filled discipline
        ' names starting from 6, so two named disciplines give 8. With none named, byUrkunde stays
        ' 0.
        If Sportwerte(dsUrk).byStufe1 = 0 Or Sportwerte(dsUrk).byStufe2 = 0 Or Sportwerte(dsUrk).byStufe3 = 0 Or Sportwerte(dsUrk).byStufe4 = 0 Then

            Erwerber(dsUrk).byUrkunde = 0 ' keine UrkundenAngaben bei den Erwerbern

            Dim n As Byte = 6
            If Sportwerte(dsUrk).Disziplin1 <> "" Then n += 1
            If Sportwerte(dsUrk).Disziplin2 <> "" Then n += 1
            If Sportwerte(dsUrk).Disziplin3 <> "" Then n += 1
            If Sportwerte(dsUrk).Disziplin4 <> "" Then n += 1

            If n > 6 Then
                Erwerber(dsUrk).byUrkunde = n ' Art der "Zahlen für das Abzeichen"
            End If

        Else
            ' Every stage is at least 1 here, so the sum is at least 4 and one case always
            ' matches. For example, 3+3+3+2 = 11 gives 3, 2+2+2+2 = 8 gives 2, and 1+1+1+1 = 4
            ' gives 1. Each result is raised by 3 when bySchwimmnachweisOK is 0.
            Select Case Summe
                Case Is > 10
                    Erwerber(dsUrk).byUrkunde = 3
                    If Erwerber(dsUrk).bySchwimmnachweisOK = 0 Then
                        Erwerber(dsUrk).byUrkunde = 6
                    End If
                Case Is > 7
                    Erwerber(dsUrk).byUrkunde = 2
                    If Erwerber(dsUrk).bySchwimmnachweisOK = 0 Then
                        Erwerber(dsUrk).byUrkunde = 5
                    End If
                Case Is > 3
                    Erwerber(dsUrk).byUrkunde = 1
                    If Erwerber(dsUrk).bySchwimmnachweisOK = 0 Then
                        Erwerber(dsUrk).byUrkunde = 4
                    End If
            End Select
        End If
    End Sub

    Private Sub btn_zurück_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_zurück.MouseDown
        ' MouseDown fires before Click, so the flag set while filling the grid is already cleared
        ' when the back button's Click handler runs.
        flag_Bandbreite_Sportwerte_prüfen = False
    End Sub

    Private Sub btn_eineStartliste_löschen_Click(sender As Object, e As EventArgs) Handles btn_eineStartliste_löschen.Click
        Dim Index As Integer

        btn_eineStartliste_löschen.BackColor = Color.GreenYellow

        ' Two confirmations are needed, each with Cancel as the default button. Every exit path
        ' restores the PeachPuff colour.
        If MessageBox.Show("Diese Funktion löscht die ausgewählte Startliste" & lf2 & strDatei, strPI, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) =
                                                            Windows.Forms.DialogResult.Cancel Then
            btn_eineStartliste_löschen.BackColor = Color.PeachPuff
            Exit Sub
        End If

        If MessageBox.Show("Löschung der Startliste" & lf2 & strDatei & lf2 & "bestätigen", strPI, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) =
                                                            Windows.Forms.DialogResult.Cancel Then
            btn_eineStartliste_löschen.BackColor = Color.PeachPuff
            Exit Sub
        End If

        If System.IO.File.Exists(ProgVariablen.PfadStartlisten & strDatei) Then
            System.IO.File.Delete(ProgVariablen.PfadStartlisten & strDatei)

            ' Only the first five cells of the row recorded in ZeileStartliste are blanked. The
            ' row itself stays in the grid.
            For Index = 0 To 4
                DaGr_Startlisten.Rows.Item(ZeileStartliste).Cells(Index).Value = ""
                Application.DoEvents()
            Next
            DaGr_Erwerber.Rows.Clear()
        End If

        btn_eineStartliste_löschen.BackColor = Color.PeachPuff
        ' The grids and the flag are reset even when the file no longer existed.
        flag_DaGr_Startliste_gefüllt = False
        DaGr_BJS_Wertung.Rows.Clear()
        DaGr_BJS.Rows.Clear()
        DaGr_Erwerber.Rows.Clear()
    End Sub

    Private Sub DateTimePicker1_TextChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.TextChanged

        ' The first six characters are kept so the year can be appended later. With a dd.MM.yyyy
        ' text this gives e.g. "30.01.", and the picker text must be at least six characters long.
        strDatum = DateTimePicker1.Text.Substring(0, 6)

    End Sub
    ''' <summary>
    ''' Records a swim proof for the current record DS. It works only in DSA mode and only when the
    ''' list's discipline contains "Schwimmen".
    ''' </summary>
    Private Sub Schwimmnachweis_prüfen()
        Dim strDateiSN As String

        '###########################################################################################
        'Prüfung, ob Schwimmnachweis auf Startliste steht
        If SL_Disziplin.Contains("Schwimmen") = False Then Exit Sub
        If DSA.flag_DSA_Modus = False Then Exit Sub

        strDateiSN = ""
        ' The previous state is kept so that orders are placed only when the proof is newly
        ' gained.
        Dim SNerbracht = Erwerber(DS).bySchwimmnachweisOK

        If strDisziplin.Contains("Schwimmen") Then
            ' The proof type joins DSA, the discipline, the entered value and the examiner code,
            ' separated by "*".
            Erwerber(DS).Schwimmnachweis_Art = "DSA*" & strDisziplin & "*" & Mtb_Eingabe.Text & "*" & PrüferKürzel
            If strDisziplin.Contains("Schwimmen 25m") Then
                ' For 25m swimming a value that fails the stage check clears the proof type and
                ' ends the method, so nothing below runs.
                If ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Mtb_Eingabe.Text) = 0 Then
                    Erwerber(DS).Schwimmnachweis_Art = ""
                    Exit Sub
                End If
            End If
        End If

        With Erwerber(DS)
            If .Schwimmnachweis_Art <> "" Then
                .bySchwimmnachweisOK = 1
                '### "30.01." & 2023
                .dtSchwimmnachweis_am = CDate(strDatum & DSA.akt_Jahr)

                ' Substring(6) takes the year from both strings, which assumes the year starts at
                ' position 6 as in dd.MM.yyyy. A year difference above 17 means the candidate
                ' turns 18 or more this year.
                If CInt((strDatum & DSA.akt_Jahr).Substring(6)) - CInt(CStr(.dtGeburt).Substring(6)) > 17 Then

                    If .Schwimmnachweis_Art.Contains("DSA") And strDateiSN <> "" Then

                        .intSchwimmnachweis_bis = DSA.akt_Jahr + 4

                    Else
                        ' For adults the proof lasts four years from the current year, e.g. 2023
                        ' gives 2027.
                        .intSchwimmnachweis_bis = CInt((strDatum & DSA.akt_Jahr).Substring(6, 4)) + 4
                    End If

                Else
                    ' For younger candidates the proof lasts until the year they turn 17, e.g. a
                    ' birth year of 2010 gives 2027.
                    .intSchwimmnachweis_bis = .dtGeburt.Year + 17
                End If

                If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                    .bySchwimmnachweisOK = 1
                End If
            End If
        End With

        ' Only a change from 0 to 1 places the certificate and badge orders, so rechecking an
        ' existing proof adds no orders.
        If SNerbracht = 0 And Erwerber(DS).bySchwimmnachweisOK = 1 Then
            frm_Bestellungen.Bestellungen_Urkunden_setzen(DS)
            frm_Bestellungen.Bestellungen_Abzeichen_setzen(DS)
        End If
        '###########################################################################################

    End Sub

End Class
