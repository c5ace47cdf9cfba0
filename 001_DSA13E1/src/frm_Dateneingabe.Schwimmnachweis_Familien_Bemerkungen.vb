' Handles several data-entry tasks for the current record: working out the swim proof
' (Schwimmnachweis) from sport results, assigning and listing families, storing the last
' certificate number, bulk-deleting remarks and restoring person or sport data from snapshots. The
' current record is the index DS into the shared Erwerber and Sportwerte arrays, and column 0 of
' the DaGr_Erwerber grid holds that index for each row. Edits in text boxes follow a fixed pair of
' events: MouseUp captures the old value and turns the box yellow, and Leave compares the new
' value against it, applies the change and resets the colour. Snapshot fields named zw* supply the
' values the reset buttons restore.
Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Derives the swim proof from the dates and disciplines of slots 1 and 3, sets its validity
    ''' year and bySchwimmnachweisOK, and runs the certificate and order recalculations only when
    ''' that flag changes.
    ''' </summary>
    Private Sub Schwimmnachweis_prüfen()
        ' While flag_Datensatz_setzen is True nothing is recomputed.
        If flag_Datensatz_setzen = True Then Exit Sub
        Dim akt_Schwimmnachweis As String = ""
        Dim zwbySchwimmnachweisOK As Byte
        ' The old flag value is kept so the change test near the end can tell whether the
        ' follow-up work is needed.
        zwbySchwimmnachweisOK = Erwerber(DS).bySchwimmnachweisOK
        Dim zwSportform As Sportwerte1 = Sportwerte(DS)
        ' The flag starts at 0 on every call and becomes 1 again only if a valid, unexpired proof
        ' is found below.
        Erwerber(DS).bySchwimmnachweisOK = 0
        ' The box holds only day and month, so the current year is appended before the date test.
        If IsDate(mTB_Abnahmedatum1.Text & DSA.akt_Jahr) Then
            ' UCase makes any spelling of "schwimm" in discipline 1 match;
            ' flag_Verbandsbzeichen_SN accepts slot 1 whatever its discipline.
            If UCase(Sportwerte(DS).Disziplin1).Contains("SCHWIMM") Or flag_Verbandsbzeichen_SN Then
                mTB_SchwimmnachweisDatum.Text = zwSportform.Abnahmedatum1 & DSA.akt_Jahr
                lbl_Schwimmachweis_durch.Text = "DSA*" & zwSportform.Disziplin1 & "*" & zwSportform.Wert1 & "*" & Sportwerte(DS).Prüfer1
                Erwerber(DS).Schwimmnachweis_Art = lbl_Schwimmachweis_durch.Text
            End If
        End If
        ' Slot 3 is checked after slot 1, so a qualifying slot 3 overwrites the date and label
        ' taken from slot 1.
        If IsDate(mTB_Abnahmedatum3.Text & DSA.akt_Jahr) Then
            ' Unlike slot 1, this match is case-sensitive, and it also needs a step (byStufe3)
            ' above 0.
            If zwSportform.Disziplin3.Contains("Schwimmen 25m") And Sportwerte(DS).byStufe3 > 0 Then
                mTB_SchwimmnachweisDatum.Text = zwSportform.Abnahmedatum3 & DSA.akt_Jahr
                lbl_Schwimmachweis_durch.Text = "DSA*" & zwSportform.Disziplin3 & "*" & zwSportform.Wert3 & "*" & Sportwerte(DS).Prüfer3
                Erwerber(DS).Schwimmnachweis_Art = lbl_Schwimmachweis_durch.Text
            End If
        End If
        ' The flag is cleared after a single use, so a later call no longer accepts slot 1 without
        ' a swim discipline.
        flag_Verbandsbzeichen_SN = False
        With Erwerber(DS)
            ' Both a proof type and a valid full date are needed; otherwise the flag stays 0 and
            ' no validity year is set.
            If .Schwimmnachweis_Art <> "" And IsDate(mTB_SchwimmnachweisDatum.Text) Then
                .dtSchwimmnachweis_am = mTB_SchwimmnachweisDatum.Text
                ' Age is the difference of the year parts taken from character 6 onward, e.g.
                ' proof "15.06.2024" and birth "03.02.2010" give 2024 - 2010 = 14.
                Dim bytAlter As Integer = CInt(mTB_SchwimmnachweisDatum.Text.Substring(6)) - CInt(CStr(Erwerber(DS).dtGeburt).Substring(6))
                ' Under 6 the proof is deleted and the record redisplayed, and the method returns
                ' before the follow-up calls even though the flag was already set to 0.
                If bytAlter < 6 Then                 'Abbruch
                    Beep()
                    MsgBox("Das Alter kann gegenüber dem Datum vom SN nicht stimmen." & lf2 & "Funktion wird abgebrochen", MsgBoxStyle.Exclamation, strPI)
                    btn_Schwimmnachweis_löschen.PerformClick()
                    Datensatz_setzen()
                    Exit Sub
                End If
                ' Above 17 the proof counts for four years after the proof year (e.g. 2024 gives
                ' 2028); from 6 to 17 it lasts until birth year + 17 (e.g. born 2010 gives 2027).
                If bytAlter > 17 Then
                    If .Schwimmnachweis_Art.Contains("DSA") And akt_Schwimmnachweis <> "" Then  'Ausnahme krassch geschrieben
                        Erwerber(DS).intSchwimmnachweis_bis = DSA.akt_Jahr + 4
                    Else
                        Erwerber(DS).intSchwimmnachweis_bis = CInt(mTB_SchwimmnachweisDatum.Text.Substring(6, 4)) + 4
                    End If
                Else
                    Erwerber(DS).intSchwimmnachweis_bis = Erwerber(DS).dtGeburt.Year + 17
                End If
                ' Validity is compared with the current year only, so a proof whose last year is
                ' the current one still counts.
                If Erwerber(DS).intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                    .bySchwimmnachweisOK = 1
                    lbl_Schwimmnachweis_Gültig_Bis.Text = "Gültig bis: " & Erwerber(DS).intSchwimmnachweis_bis
                Else
                    lbl_Schwimmnachweis_Gültig_Bis.Text = "Gültig bis: " & Erwerber(DS).intSchwimmnachweis_bis
                End If
            End If
        End With
        ' Folgearbeiten laufen, sobald der Nachweis seine Gültigkeit wechselt: auch ein nicht mehr
        ' gültiger Nachweis ändert die Urkunde.
        If zwbySchwimmnachweisOK <> Erwerber(DS).bySchwimmnachweisOK Then
            Urkunde_prüfen(DS)
            frm_Bestellungen.Bestellungen_Urkunden_setzen(DS)
            frm_Bestellungen.Bestellungen_Abzeichen_setzen(DS)
            frm_Bestellungen.GesamtBestellsumme_DS_berechnen(DS)
        End If
        ' These display and state updates run on every call, whether or not the flag changed.
        Schwimmnachweis_anzeigen()
        Datensatz_Change_prüfen()
        Urkunde_smiley_setzen(DS)
    End Sub

#Region "Familien"
    ''' <summary>
    ''' Applies the family number typed into the box, comparing it against zwby_Familie as captured
    ''' on MouseUp, for three cases: a first assignment, removal (0) and a move to another family.
    ''' </summary>
    Private Sub tb_Famile_Leave(sender As Object, e As EventArgs) Handles tb_Familie.Leave
        With Erwerber(DS)
            ' Empty input or input of only one or two spaces changes nothing.
            If tb_Familie.Text = "" Or tb_Familie.Text = " " Or tb_Familie.Text = "  " Then
                tb_Familie.BackColor = Color.White
                Exit Sub
            End If
            ' Val reads the leading digits, so "200x" is rejected here; the box stays yellow after
            ' any of the rejections below.
            If Val(tb_Familie.Text) > 127 Then
                Beep()
                MsgBox("mehr als 127 Familien können nicht angelegt werden", MsgBoxStyle.Exclamation, strPI)
                Exit Sub
            End If
            ' Negative Zahlen und Text, der keine Zahl ist, werden ebenso abgewiesen.
            If Not IsNumeric(tb_Familie.Text) OrElse CDbl(tb_Familie.Text) < 0 Then
                Beep()
                MsgBox("Bitte eine Familien Nr. von 0 bis 127 eingeben", MsgBoxStyle.Exclamation, strPI)
                Exit Sub
            End If
            ' Typing the number the record already had only resets the colour at the end.
            If Not zwby_Familie = Val(tb_Familie.Text) Then
                Dim bytNeueFamilie As Byte = CByte(tb_Familie.Text)
                If zwby_Familie = 0 Then ' neue Zuordnung
                    ' The family counts as new when no record in the whole array carries this
                    ' number yet.
                    If Erwerber.Where(Function(sc) sc.byFamilie = bytNeueFamilie).ToArray.Length = 0 Then
                        ' The question links to help topic 67 on the family badge rules.
                        If MessageBox.Show("Die Familie Nr.: " & bytNeueFamilie & " existiert noch nicht." & lf2 & "anlegen?" & lf2 & "Bitte informieren Sie sich in der ""Hilfe""" & lf2 & "über die Funktion/Bedingungen ""Familiensportabzeichen""", strPI, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "67") = DialogResult.Yes Then
                            tb_Familie.Text = bytNeueFamilie
                            .flag_Familienvertreter = True
                            .byFamilie = bytNeueFamilie
                            ' Generation follows age: below DSA.Fam_Alter_Generation_Kind it is 1,
                            ' above 59 it is 3, otherwise 2, so age 65 gives 3.
                            .byGeneration = 2
                            If .intAlter < DSA.Fam_Alter_Generation_Kind Then .byGeneration = 1
                            If .intAlter > 59 Then .byGeneration = 3
                            rdb_Familienwertung_Kind.Checked = True
                            Familien_prüfen()
                            GridErwerberZeilesetzen()
                            tb_Familie.BackColor = Color.White
                            Urkunde_Familie_prüfen(bytNeueFamilie, DS)
                            Datensatz_Familie_setzen(DS)
                            Exit Sub
                        End If
                    End If
                    ' A "No" to creating the family and an existing family both end here, with the
                    ' number assigned and no generation or representative set.
                    .byFamilie = bytNeueFamilie
                    GridErwerberZeilesetzen()
                    Familien_prüfen()
                    tb_Familie.BackColor = Color.White
                    Exit Sub
                End If
                ' Removal asks for confirmation; "No" puts the old number back into the box.
                If bytNeueFamilie = 0 Then    'Zuordnung löschen
                    If MsgBox("Die Zugehörigkeit zur Familie Nr.: " & zwby_Familie & lf2 & " soll gelöscht werden", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.Yes Then
                        ' The representative flag is cleared and the user is told to name a new
                        ' one; no other record is changed here.
                        If .flag_Familienvertreter Then
                            MsgBox("Achtung:" & vbLf & "Dieser Erwerber/in ist der Familienvertreter." & lf2 & "Für Familie Nr.: " & .byFamilie & " einen neuen Famlienvertreter setzen.", MsgBoxStyle.Exclamation, strPI)
                            .flag_Familienvertreter = False
                        End If
                        .byFamilie = 0
                        .byGeneration = 0
                        GridErwerberZeilesetzen()
                        Familien_prüfen()
                        ' The family certificate check is called with 0, the new number, not the
                        ' family that was left.
                        Urkunde_Familie_prüfen(bytNeueFamilie, DS)
                        Datensatz_Familie_setzen(DS)
                        tb_Familie.BackColor = Color.White
                        Exit Sub
                    Else
                        tb_Familie.Text = zwby_Familie
                        tb_Familie.BackColor = Color.White
                        Exit Sub
                    End If
                End If
                If bytNeueFamilie > 0 Then   'Familien ändern
                    ' The move defaults to "No" and asks before any field is changed.
                    If MsgBox("Die Zugehörigkeit zur Familie Nr.: " & zwby_Familie & lf2 & " soll nach Familie Nr. " & tb_Familie.Text & " wechseln", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.No Then
                        tb_Familie.Text = zwby_Familie
                        tb_Familie.BackColor = Color.White
                        Exit Sub
                    End If
                    ' Moving into a family that does not exist yet makes this record its
                    ' representative but keeps its generation value.
                    If Erwerber.Where(Function(sc) sc.byFamilie = bytNeueFamilie).ToArray.Length = 0 Then
                        If MsgBox("Die Famlie Nr.: " & bytNeueFamilie & " existiert noch nicht." & lf2 & "anlegen?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.Yes Then
                            tb_Familie.Text = bytNeueFamilie
                            .flag_Familienvertreter = True
                            .byFamilie = bytNeueFamilie
                            Familien_prüfen()
                            Urkunde_Familie_prüfen(bytNeueFamilie, DS)
                            Datensatz_Familie_setzen(DS)
                            GridErwerberZeilesetzen()
                            tb_Familie.BackColor = Color.White
                            Exit Sub
                        Else
                            ' Declining to create the target family restores the old number in
                            ' both the record and the box.
                            .byFamilie = zwby_Familie
                            tb_Familie.Text = zwby_Familie
                            tb_Familie.BackColor = Color.White
                        End If
                    Else
                        .byFamilie = bytNeueFamilie
                        Familien_prüfen()
                        Urkunde_Familie_prüfen(bytNeueFamilie, DS)
                        Datensatz_Familie_setzen(DS)
                        GridErwerberZeilesetzen()
                        tb_Familie.BackColor = Color.White
                        Exit Sub
                    End If
                End If
            End If
        End With
        tb_Familie.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Records the record's current family number as the baseline the Leave handler compares
    ''' against.
    ''' </summary>
    Private Sub tb_Famile_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_Familie.MouseUp
        zwby_Familie = Erwerber(DS).byFamilie
        With tb_Familie
            .BackColor = Color.Yellow
            .SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds lst_Familien from every record that has a family, then selects the current record's
    ''' entry and enables the family controls.
    ''' </summary>
    Public Sub Familien_prüfen()
        ' During initialization the list is not rebuilt.
        If flag_Intialisierung Then Exit Sub
        Dim flag_nicht_einfügen As Boolean
        Dim strStatus As String = ""
        Dim tmp_Arr() As String
        lst_Familien.Items.Clear()
        For i = 0 To DSA.maxDimDaten
            With Erwerber(i)
                ' Records with surname "|" are skipped even if they carry a family number.
                If .byFamilie > 0 And .Nachname <> "|" Then
                    flag_nicht_einfügen = False
                    ' Status is always six characters: blank, the certificate name padded to six,
                    ' or "Sperre", which wins over a certificate.
                    strStatus = "      "
                    If .byUrkunde > 0 Then strStatus = strUrkunde(.byUrkunde).PadRight(6)
                    If .byGesperrt = 1 Then strStatus = "Sperre"
                    ' Entry format is family-record- status name, e.g. family 5, record 12, no
                    ' status, "Müller, Anna" gives "005-0012-        Müller, Anna".
                    Dim tmp_Text As String = Format(.byFamilie, "000") & "-" & Format(i, "0000") & "- " & strStatus & " " & .Nachname & ", " & .Vorname
                    ' The first entry is added here and flagged so the add below does not add it a
                    ' second time.
                    If lst_Familien.Items.Count = 0 Then
                        lst_Familien.Items.Add(tmp_Text)
                        flag_nicht_einfügen = True
                    Else
                        For k = 0 To lst_Familien.Items.Count - 1
                            ' A new entry is skipped when its text contains an existing entry; the
                            ' record index in each text normally keeps entries apart.
                            If InStr(tmp_Text, lst_Familien.Items(k)) <> 0 Then
                                flag_nicht_einfügen = True
                            End If
                        Next
                    End If
                    If Not flag_nicht_einfügen Then
                        lst_Familien.Items.Add(tmp_Text)
                    End If
                End If
            End With
        Next
        If lst_Familien.Items.Count > 0 Then
            For i = 0 To lst_Familien.Items.Count - 1
                ' Family and record index come before any name, so part 1 is the record index even
                ' when a name contains a dash.
                tmp_Arr = Split(lst_Familien.Items(i).ToString, "-")
                If Val(tmp_Arr(1)) = DS Then
                    lst_Familien.SelectedIndex = i
                    ' The family controls are only enabled here; none is disabled when the current
                    ' record has no entry.
                    chk_Familienvertreter.Enabled = True
                    chk_Familie_markiert.Enabled = True
                    rdb_Familienwertung_Großeltern.Enabled = True
                    rdb_Familienwertung_Eltern.Enabled = True
                    rdb_Familienwertung_Kind.Enabled = True
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Jumps to the record chosen in the family list, provided its grid row is visible.
    ''' </summary>
    Private Sub lst_Familien_MouseUp(sender As Object, e As MouseEventArgs) Handles lst_Familien.MouseUp
        ' Clicks are ignored while a new record is being entered.
        If lst_Familien.Items.Count = 0 Or flag_Neueingabe Then Exit Sub
        Dim tmp_Arr() As String
        tmp_Arr = Split(lst_Familien.SelectedItem, "-")
        ' An item without a dash, or no selection at all, gives a single part and nothing happens.
        If tmp_Arr.Length = 1 Then Exit Sub
        Dim zwDS As Integer = DS
        ' DS is switched before the search because Datensatz_setzen below loads whatever record DS
        ' points to.
        DS = Val(tmp_Arr(1))
        With DaGr_Erwerber
            .ClearSelection()
            ' The grid is hidden while a visible row with this record index is searched in column
            ' 0. Rows hidden by the current filter are not used.
            .Visible = False
            Application.DoEvents()
            If .RowCount > 0 Then
                For i = 0 To .Rows.Count - 1
                    If CInt(DaGr_Erwerber(0, i).Value) = DS Then
                        If .Rows(i).Visible Then
                            Zeile_DaGr_Erwerber = i
                            .FirstDisplayedScrollingRowIndex = i
                            .Rows(i).Selected = True
                            .Visible = True
                            Application.DoEvents()
                            Datensatz_setzen()
                            chk_Familienvertreter.Enabled = True
                            chk_Familie_markiert.Enabled = True
                            rdb_Familienwertung_Großeltern.Enabled = True
                            rdb_Familienwertung_Eltern.Enabled = True
                            rdb_Familienwertung_Kind.Enabled = True
                            btn_zurück.Focus()
                            Exit Sub
                        End If
                    End If
                Next
            End If
            ' Keine sichtbare Zeile: der angezeigte Datensatz bleibt der aktuelle, die Tabelle wird
            ' wieder gezeigt.
            DS = zwDS
            ' The grid selection is restored for the old DS.
            Zeile_DaGr_Erwerber_wählen()
            .Visible = True
            Application.DoEvents()
        End With
    End Sub

#End Region

#Region "Letzte Urkunden Nr."
    Private Sub tb_Letzte_UrkNr_Leave(sender As Object, e As EventArgs) Handles tb_Letzte_UrkNr.Leave
        tb_Letzte_UrkNr.BackColor = Color.White
        ' The text is stored as typed, with no check of its content.
        Erwerber(DS).letzteUrkNr = tb_Letzte_UrkNr.Text
    End Sub
    Private Sub tb_Letzte_UrkNr_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_Letzte_UrkNr.MouseUp
        tb_Letzte_UrkNr.BackColor = Color.Yellow
        tb_Letzte_UrkNr.SelectAll()
    End Sub
#End Region

    ''' <summary>
    ''' Clears remarks on every visible grid row according to Index: 1 all, 2 those containing
    ''' Bemerkung, 3 those containing "*", 4 internal remarks.
    ''' </summary>
    Private Sub Bemerkungenlöschen(ByVal Index As Byte, ByVal Bemerkung As String)
        Dim y As Integer
        Dim intAnzahl_gelöscht As Integer
        With DaGr_Erwerber
            For i As Integer = 0 To .RowCount - 1
                If .Rows(i).Visible Then
                    ' Column 0 holds the record index, so y addresses the Erwerber entry behind
                    ' the row, not the row position.
                    y = DaGr_Erwerber(0, i).Value
                    Select Case Index
                        ' Mode 1 counts every visible row, including rows whose remark was already
                        ' empty.
                        Case 1 'löschen
                            Erwerber(y).Bemerkung = ""
                            intAnzahl_gelöscht += 1
                        Case 2 'String löschen
                            ' Modes 2 and 3 clear the whole remark, not just the matched text.
                            If Erwerber(y).Bemerkung.Contains(Bemerkung) Then
                                Erwerber(y).Bemerkung = ""
                                intAnzahl_gelöscht += 1
                            End If
                        Case 3 'Systembemerkung löschen
                            If Erwerber(y).Bemerkung.Contains("*") Then
                                Erwerber(y).Bemerkung = ""
                                intAnzahl_gelöscht += 1
                            End If
                        Case 4 'interne Bemerkung löschen
                            If Erwerber(y).Bemerkung_intern <> "" Then
                                Erwerber(y).Bemerkung_intern = ""
                                intAnzahl_gelöscht += 1
                            End If
                    End Select
                End If
            Next
        End With
        ' Saving, reloading and resetting the grid happen only when at least one remark was
        ' cleared.
        If intAnzahl_gelöscht = 0 Then
            MsgBox(intAnzahl_gelöscht & "  es wurde keine Bemerkungen gelöscht.", MsgBoxStyle.Information, strPI)
        Else
            MsgBox("es wurden  " & intAnzahl_gelöscht & "  Bemerkungen gelöscht.", MsgBoxStyle.Information, strPI)
            ' Saving comes before reading back, so the reload returns the cleared remarks and the
            ' reset grid shows them.
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
            btn_Reset_Grid_Erwerber.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Any answer except "No" runs the deletion; the dialog's default button is "No".
    ''' </summary>
    Private Sub alleBemerkungen_löschen(sender As Object, e As EventArgs) Handles AlleToolStripMenuItem.Click
        Select Case MessageBox.Show("Diese Funktion löscht alle Bemerkungen" & vbLf & "aus der angezeigten Tabelle." & lf2 & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case DialogResult.No
                Exit Sub
            Case Else
                Bemerkungenlöschen(1, "")
        End Select
    End Sub
    Private Sub Bemerkungen_löschen_NurBestimmte(sender As Object, e As EventArgs) Handles NurBestimmteToolStripMenuItem.Click
        Select Case MessageBox.Show("Diese Funktion löscht bestimmte Bemerkungen" & vbLf & "aus der angezeigten Tabelle." & lf2 & "Geben Sie im nächsten Schritt eine Zeichenfolge ein." & vbLf & "Alle Bemerkungen, die diese Zeichenfolge enthalten werden gelöscht." & lf2 & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case DialogResult.No
                Exit Sub
            Case Else
                ' An empty entry, including a cancelled InputBox, deletes nothing.
                Dim strZeichenfolge As String = InputBox("Geben Sie eine Zeichenfolge ein ")
                If strZeichenfolge <> "" Then Bemerkungenlöschen(2, strZeichenfolge)
        End Select
    End Sub
    Private Sub SystembemerkungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SystembemerkungenToolStripMenuItem.Click
        ' Unlike the other remark dialogs, this one defaults to "Yes" and links to help topic 73.
        Select Case MessageBox.Show("Diese Funktion löscht alle Systembemerkungen." & lf2 & "aus der angezeigten Tabelle." & lf2 & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "73")
            Case DialogResult.No
                Exit Sub
            Case Else
                Bemerkungenlöschen(3, "")
        End Select
    End Sub
    Private Sub InterneBemerkungenLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InterneBemerkungenLöschenToolStripMenuItem.Click
        Select Case MessageBox.Show("Diese Funktion löscht alle ""internen Bemerkungen""" & vbLf & "aus der angezeigten Tabelle." & lf2 & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case DialogResult.No
                Exit Sub
            Case Else
                Bemerkungenlöschen(4, "")
        End Select
    End Sub

#Region "Reset Erwerber/Sportwerte"
    ''' <summary>
    ''' Replaces the whole current record with the snapshot zwErwerber, whose date and user the
    ''' question shows.
    ''' </summary>
    Private Sub btn_Persdaten_Reset_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Persdaten_Reset.MouseUp
        If MessageBox.Show("Personendaten vom: " & zwdtÄnderung & " geändert durch: " & zwNutzer & " wieder herstellen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        Erwerber(DS) = zwErwerber
        ' The pending-save flag is cleared so the restored record is not treated as a new change.
        flag_DS_Zwischenspeichern = False
        GridErwerberZeilesetzen()
        Datensatz_setzen()
    End Sub
    ''' <summary>
    ''' Restores the sport values from zwSportwerte plus the record fields that depend on them: swim
    ''' proof fields and the examiner for signature.
    ''' </summary>
    Private Sub btn_Sportwerte_Reset_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Sportwerte_Reset.MouseUp
        If MessageBox.Show("Sportwerte vom: " & zwdtÄnderung & " geändert durch: " & zwNutzer & " wieder herstellen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        Sportwerte(DS) = zwSportwerte
        With Erwerber(DS)
            .bySchwimmnachweisOK = zwErwerber.bySchwimmnachweisOK
            .Schwimmnachweis_Art = zwErwerber.Schwimmnachweis_Art
            .dtSchwimmnachweis_am = zwErwerber.dtSchwimmnachweis_am
            .intSchwimmnachweis_bis = zwErwerber.intSchwimmnachweis_bis
            .Prüfer_für_Unterschrift = zwErwerber.Prüfer_für_Unterschrift
            ' Disability data is restored only when the snapshot has byBehindert of at least 1;
            ' otherwise the current values stay.
            If zwErwerber.byBehindert >= 1 Then
                .byBehindert = zwErwerber.byBehindert
                .BehinderungsKlasse = zwErwerber.BehinderungsKlasse
            End If
        End With
        ' The certificate is checked again after the restore, before the grid row and form are
        ' redrawn.
        Urkunde_prüfen(DS)
        flag_DS_Zwischenspeichern = False
        GridErwerberZeilesetzen()
        Datensatz_setzen()
    End Sub
#End Region

End Class
