' Adds handlers to the data-entry form for several jobs: refilling the record grid from a stored
' list, typing sport values row by row with points recalculated, a BJS group patch, the improve
' yes/no switches, the compensation-condition panel, and a dialog that renames or clears Sparte,
' Gruppe 1 and Gruppe 2 labels. All handlers share the form-wide record index DS, and several
' loops overwrite it and set it back afterwards. The value entry keeps ZeileBJS and Index_BJS as
' its row cursor between CellClick and Leave. The rename dialog is built by the ReOrganisieren
' menu handler from the visible rows of DaGr_Erwerber, and its buttons change Erwerber records and
' then click that menu item again to recount. Records are written to disk when the dialog closes.
Imports System.ComponentModel

Partial Public Class frm_Dateneingabe
    Inherits Form

    ''' <summary>
    ''' Rebuilds DaGr_Erwerber by clearing mylistTabelleDateneingabeDS and calling
    ''' Grid_Zeile_füllen_nach_Filtern once for each row number held in mylistTabelleStatusDS, in
    ''' list order.
    ''' </summary>
    Private Sub DSausSpeicherToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DSausSpeicherToolStripMenuItem.Click
        With DaGr_Erwerber
            .Rows.Clear()
            ' The grid stays hidden while rows are added, and DoEvents lets pending window
            ' messages run before and after the fill.
            .Visible = False
            Application.DoEvents()
            mylistTabelleDateneingabeDS.Clear()
            For Each Zeile As Integer In mylistTabelleStatusDS
                Grid_Zeile_füllen_nach_Filtern(Zeile)
            Next
            .Visible = True
            Application.DoEvents()
        End With
        ' The count comes from the status list, not from the grid, and the Integer reaches Text by
        ' implicit conversion.
        lbl_Anzahl_DS_im_Grid.Text = mylistTabelleStatusDS.Count
        btn_Tabelle_löschen.Visible = True
        btn_Tabelle_einstellen.Visible = False
        btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Header clicks arrive with RowIndex -1 and are ignored. Index_BJS is the one-based slot for
    ''' the grid row (row 0 becomes slot 1) and is the first subscript into strDisziplinMK and
    ''' strWerteMK for record DS.
    ''' </summary>
    Private Sub DaGr_MK_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_MK.CellClick
        If e.RowIndex = -1 Then Exit Sub
        With DaGr_MK
            ZeileBJS = e.RowIndex
            Index_BJS = ZeileBJS + 1
            strDisziplinMK(Index_BJS, DS) = .Item("xxDisziplin", ZeileBJS).Value
            strSportart_BJS = strDisziplinMK(Index_BJS, DS)
            strWerteMK(Index_BJS, DS) = .Item("xxLeistung", ZeileBJS).Value
            ' ClassDSA.Daten_Disziplin_setzen runs for the clicked discipline before the mask from
            ' textformat is applied. The stored value is then written back and fully selected, so
            ' typing replaces it.
            With mtb_MK_wert
                .Enabled = True
                .BackColor = Color.Yellow
                ClassDSA.Daten_Disziplin_setzen(strDisziplinMK(Index_BJS, DS))
                .Focus()
                .Mask = textformat
                .TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
                .Text = strWerteMK(Index_BJS, DS)
                .SelectionStart = 0
                .SelectionLength = .TextLength
            End With
        End With
    End Sub

    ''' <summary>
    ''' Stores the typed value for the slot picked in CellClick, computes its points and refreshes
    ''' both grids. In series mode it then moves the cursor to the next discipline row and prepares
    ''' the box again.
    ''' </summary>
    Private Sub mtb_MK_wert_Leave(sender As Object, e As EventArgs) Handles mtb_MK_wert.Leave
        flag_Sportwerte_Change = True ' wird für Zeitlauf und Abmeldungen benötigt
        flag_Bandbreite_Sportwerte_prüfen = False
        With mtb_MK_wert
            .BackColor = Color.White
            .Enabled = False
            ' OrElse stops Substring from running on an empty text. Text that is empty or starts
            ' with a non-digit, such as "-", ends series mode and leaves this slot's stored value
            ' and points unchanged.
            If .Text = "" OrElse Not IsNumeric(.Text.Substring(0, 1)) Then
                .Text = ""
                .Enabled = False
                chk_MK_Werteeingabe_Schleife.Checked = False
                flag_Werte_Eingabe_Serie_nutzen = False
                DaGr_BJS.ClearSelection()
                Exit Sub
            End If
            strWerteMK(Index_BJS, DS) = .Text
            ' Disciplines whose name contains "Stein" are scored by
            ' Func_Punkte_prüfen_International and all others by Func_Punkte_prüfen. Both receive
            ' the discipline, the value text and the record's byGeschlecht.
            If strDisziplinMK(Index_BJS, DS).Contains("Stein") Then
                intPunkteMK(Index_BJS, DS) = Func_Punkte_prüfen_International(strDisziplinMK(Index_BJS, DS), strWerteMK(Index_BJS, DS), Erwerber(DS).byGeschlecht)
            Else
                intPunkteMK(Index_BJS, DS) = Func_Punkte_prüfen(strDisziplinMK(Index_BJS, DS), strWerteMK(Index_BJS, DS), Erwerber(DS).byGeschlecht)
            End If

            ' When ClassDSA.FuncKeine_Eingabe accepts the text as no entry, the value, the points
            ' just computed and byGewertet for the slot are all reset to empty or 0.
            If ClassDSA.FuncKeine_Eingabe(.Text) Then
                strWerteMK(Index_BJS, DS) = ""
                intPunkteMK(Index_BJS, DS) = 0
                byGewertet(Index_BJS, DS) = 0
                flag_Bandbreite_Sportwerte_prüfen = False
            End If
        End With
        ' The grids are refreshed before the series step, so the edited row already shows its new
        ' points.
        GridMK_DK_füllen()
        GridErwerberZeilesetzen()
        flag_Sportwerte_Change = True
        If flag_Werte_Eingabe_Serie_nutzen = True Then
            With DaGr_MK
                ' The series stops at the group's last discipline. With 4 disciplines, finishing
                ' row 3 gives Index_BJS 4, so the box is cleared and disabled.
                If Index_BJS = byAnzahl_Disziplinen_inderGruppe Then
                    mtb_MK_wert.Text = ""
                    mtb_MK_wert.Enabled = False
                    Exit Sub
                End If
                ' Moves down one row, for example ZeileBJS 1 to 2 and Index_BJS to 3. Discipline
                ' and value are read by column position 1 and 2 here, where CellClick reads them
                ' by column name.
                ZeileBJS += 1
                Index_BJS = ZeileBJS + 1
                strDisziplinMK(Index_BJS, DS) = .Item(1, ZeileBJS).Value
                strSportart_BJS = strDisziplinMK(Index_BJS, DS)
                strWerteMK(Index_BJS, DS) = .Item(2, ZeileBJS).Value

                .Rows(ZeileBJS).Selected = True
            End With
            ' Repeats the CellClick setup for the new slot so the next value can be typed at once.
            With mtb_MK_wert
                .BackColor = Color.Yellow
                .Enabled = True
                ClassDSA.Daten_Disziplin_setzen(strDisziplinMK(Index_BJS, DS))
                .Focus()
                .Mask = textformat
                .TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
                .Text = strWerteMK(Index_BJS, DS)
                .SelectionStart = 0
                .SelectionLength = .TextLength
            End With
        End If
    End Sub

    Private Sub mtb_MK_wert_Validating(sender As Object, e As CancelEventArgs) Handles mtb_MK_wert.Validating

    End Sub

    ''' <summary>
    ''' Answer code 292 is vbYesNo (4) + vbQuestion (32) + vbDefaultButton2 (256), so "No" is the
    ''' default choice. For each record from 0 to DSA.maxDimDaten, each MK slot 1..byAnzahl_MK whose
    ''' discipline matches an entry of discipline table 2 takes that entry's group from byGruppe.
    ''' </summary>
    Private Sub PatchBJSGruppenFalschToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PatchBJSGruppenFalschToolStripMenuItem.Click
        If MsgBox("Diese Funktion prüft die Gruppenzuordnung im BJS Modus." + lf2 + "Funktion fortsetzen?", 292, strPA) = vbNo Then Exit Sub

        DaGr_BJS.Visible = False
        Dim j As Integer
        Dim DS_vorher As Integer = DS

        For DSNr As Integer = 0 To DSA.maxDimDaten
            ' Records whose Nachname is "|" are skipped.
            If Not Erwerber(DSNr).Nachname = "|" Then
                For i = 0 To maxDisziplinen(2)
                    If strSportDisziplin(2, i) <> Nothing Then
                        For j = 1 To byAnzahl_MK
                            If strDisziplinMK(j, DSNr) = strSportDisziplin(2, i) Then
                                byGruppeMK(j, DSNr) = byGruppe(2, i)
                            End If
                        Next
                        ' This loop overwrites the shared DS for every record. Afterwards DS
                        ' is set back to the record selected before the menu was used.
                        DS = DSNr
                        ' This call runs once for each non-empty table-2 entry, so a record's grid
                        ' is filled several times while DaGr_BJS is hidden.
                        GridBJS_füllen()
                    End If
                Next
            End If
        Next
        ' The save happens once, after every record has been patched. The grid is then filled for
        ' the record shown before the menu was used.
        ClassDSA.Sportwerte_BJS_speichern()
        DS = DS_vorher
        GridBJS_füllen()
        DaGr_BJS.Visible = True
        MsgBox("Funktion beendet")
    End Sub

    ''' <summary>
    ''' With byUrkunde 0, clicking "Nein" sets flag_verbessern to True and marks "Ja" instead, and
    ''' it returns before Datensatz_Change_prüfen and the grid row update. Otherwise "Nein" is
    ''' marked, the flag is cleared and btn_Bestellungen turns LightGreen.
    ''' </summary>
    Private Sub lbl_verbessern_Nein_Click(sender As Object, e As EventArgs) Handles lbl_verbessern_Nein.Click
        With Erwerber(DS)
            If .byUrkunde = 0 Then
                .flag_verbessern = True
                lbl_verbessern_Nein.Image = Nothing
                lbl_Verbessern_JA.Image = My.Resources.Resources.OK_32
                Exit Sub
            End If
            lbl_Verbessern_JA.Image = Nothing
            lbl_verbessern_Nein.Image = My.Resources.Resources.OK_32
            .flag_verbessern = False
            If .flag_verbessern = False Then
                btn_Bestellungen.BackColor = Color.LightGreen
            Else
                btn_Bestellungen.BackColor = Color.PeachPuff
            End If
        End With
        Datensatz_Change_prüfen()
        GridErwerberZeilesetzen()
    End Sub


    ''' <summary>
    ''' Sets flag_verbessern without checking byUrkunde, marks "Ja" and colours btn_Bestellungen
    ''' PeachPuff, then runs the same change check and grid row update as the "Nein" handler.
    ''' </summary>
    Private Sub lbl_verbessern_Ja_Click(sender As Object, e As EventArgs) Handles lbl_Verbessern_JA.Click
        With Erwerber(DS)
            lbl_verbessern_Nein.Image = Nothing
            lbl_Verbessern_JA.Image = My.Resources.Resources.OK_32
            .flag_verbessern = True
            If .flag_verbessern = False Then
                btn_Bestellungen.BackColor = Color.LightGreen
            Else
                btn_Bestellungen.BackColor = Color.PeachPuff
            End If
        End With
        Datensatz_Change_prüfen()
        GridErwerberZeilesetzen()
    End Sub

    Private Sub btn_beh_Ausgleichsdisziplin_Click(sender As Object, e As EventArgs) Handles btn_beh_Ausgleichsdisziplin.Click
        ' Im Designer zusammengeklappt; der Inhalt (bis 720 x 194) bleibt so in grp_Sportwerte.
        Grp_Behinderte_Ausgleichbedingungen.Bounds = New Rectangle(175, 150, 730, 204)
        Grp_Behinderte_Ausgleichbedingungen.Visible = True
        Dim Stufe As Byte
        ' Only a slot whose value is "Ausgl." fills the text box and Stufe for the current Gruppe
        ' 1 to 4. With any other Gruppe or value, Stufe stays 0 and the text box keeps its old
        ' text.
        With Sportwerte(DS)
            Select Case Gruppe
                Case 1
                    If .Wert1 = "Ausgl." Then
                        tb_Beh_Ausgleichsbedingung.Text = .Disziplin1
                        Stufe = .byStufe1
                    End If
                Case 2
                    If .Wert2 = "Ausgl." Then
                        tb_Beh_Ausgleichsbedingung.Text = .Disziplin2
                        Stufe = .byStufe2
                    End If
                Case 3
                    If .Wert3 = "Ausgl." Then
                        tb_Beh_Ausgleichsbedingung.Text = .Disziplin3
                        Stufe = .byStufe3
                    End If
                Case 4
                    If .Wert4 = "Ausgl." Then
                        tb_Beh_Ausgleichsbedingung.Text = .Disziplin4
                        Stufe = .byStufe4
                    End If
            End Select
        End With
        ' Stufe 0 to 3 checks none, bronze, silver or gold. A Stufe above 3 leaves the radio
        ' buttons unchanged.
        If Stufe = 0 Then
            opt_Urkunde_ohne_Behindert.Checked = True
        ElseIf Stufe = 1 Then
            opt_Urkunde_Bronze_Behindert.Checked = True
        ElseIf Stufe = 2 Then
            opt_Urkunde_Silber_Behindert.Checked = True
        ElseIf Stufe = 3 Then
            opt_Urkunde_Gold_Behindert.Checked = True
        End If
        tb_Beh_Ausgleichsbedingung.BackColor = Color.Yellow
        tb_Beh_Ausgleichsbedingung.Focus()
    End Sub

    ''' <summary>
    ''' Returns True and warns when Wert is not better than the stored zwstrWerte under strOperator,
    ''' and an equal value counts as worse. It returns False when zwbyStufe is above Stufe, when no
    ''' value is stored, or when strOperator is neither "&gt;" nor "&lt;".
    ''' </summary>
    Function FuncWert_schlechter_prüfen(ByVal Wert As String, ByVal Stufe As Byte) As Boolean
        Dim dummy As Integer
        FuncWert_schlechter_prüfen = False
        If zwbyStufe > Stufe Then Return False
        If zwstrWerte = "" Then Return False
        ' Formats "", "#" and "##" compare as integers, and CInt needs both strings to be numeric.
        ' With ">" and stored 12, an entry of 10 gives 10 <= 12, so True and the warning.
        If textformat = "" Or textformat = "#" Or textformat = "##" Then
            Dim intWert As Integer = CInt(Wert)
            Dim Vergleichswert As Integer = CInt(zwstrWerte)
            If strOperator = ">" Then
                If intWert <= Vergleichswert Then FuncWert_schlechter_prüfen = True
            ElseIf strOperator = "<" Then
                If intWert >= Vergleichswert Then FuncWert_schlechter_prüfen = True
            End If
        ElseIf strOperator = ">" Then
            If Wert <= zwstrWerte Then FuncWert_schlechter_prüfen = True
        ElseIf strOperator = "<" Then
            If Wert >= zwstrWerte Then FuncWert_schlechter_prüfen = True
        End If
        If FuncWert_schlechter_prüfen = True Then
            Beep()
            dummy = MsgBox("Sie haben einen schlechteren Wert eingegeben, als vorhanden war.", vbExclamation, strPI)
        End If
        Return FuncWert_schlechter_prüfen
    End Function

    ''' <summary>
    ''' Opens the reorganisation dialog with three grids, for Sparte, Gruppe 1 and Gruppe 2. Each
    ''' grid has one row per entry of ClassProgs.DeleteDoublicates over the labels of the visible
    ''' DaGr_Erwerber rows, plus that label's visible count, and column 0 of DaGr_Erwerber supplies
    ''' the record index.
    ''' </summary>
    Private Sub ReOrganisierenToolStrip_Click(sender As Object, e As EventArgs) Handles ReOrganisierenToolStripMenuItem.Click
        ' And requires all three maxima to be -1, so one existing Sparte or group is enough to
        ' open the dialog.
        If DSA.maxSparten = -1 And DSA.maxGruppe1 = -1 And DSA.maxGruppe2 = -1 Then
            MsgBox("Es gibt keine Sparten/Klassen/Gruppen zum Tauschen.", vbInformation, strPI)
            Exit Sub
        End If
        Flag_ReOrganisation = True
        UmOrganisieren_Reset()
        rdb_Bezeichnung_kopieren.Checked = Flag_Bezeichnung_Kopieren
        lbl_Anzahl_Tauschen.Text = lbl_Anzahl_DS_im_Grid.Text + vbLf + " angezeigte Datensätze in der Tabelle werden berücksichtigt"
        btn_OhneZuordnung.Text = "Sparte/ Klasse oder Gruppe 1/2 auswählen"
        flag_Sparte_tauschen = True

        Dim zähler As Integer
        Dim liste_org As New List(Of String)
        ' Die Zählschleifen laufen über DS: danach gilt wieder der angezeigte Datensatz.
        Dim DS_angezeigt As Integer = DS

        With DaGr_Sparte
            .Rows.Clear()
            With DaGr_Erwerber
                For j = 0 To .RowCount - 1
                    If .Rows(j).Visible = True Then
                        DS = CInt(DaGr_Erwerber.Item(0, j).Value)
                        liste_org.Add(Erwerber(DS).Sparte)
                    End If
                Next
            End With
            liste_org = ClassProgs.DeleteDoublicates(liste_org)

            For Each Sparte In liste_org
                zähler = 0
                With DaGr_Erwerber
                    ' Every row is read, and visibility is tested together with the label. For
                    ' visible Sparten A, A and B, the grid gets rows (2, A) and (1, B).
                    For j = 0 To .RowCount - 1
                        DS = CInt(DaGr_Erwerber.Item(0, j).Value)
                        If .Rows(j).Visible = True And Erwerber(DS).Sparte = Sparte Then
                            zähler += 1
                        End If
                    Next
                    DaGr_Sparte.Rows.Add(zähler, Sparte)
                End With
            Next
            ' Rows are sorted by column 1, the label, and the count remains in column 0.
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            .ClearSelection()

        End With

        With DaGr_Gruppe1
            .Rows.Clear()
            liste_org.Clear()
            With DaGr_Erwerber
                For j = 0 To .RowCount - 1
                    If .Rows(j).Visible = True Then
                        DS = CInt(DaGr_Erwerber.Item(0, j).Value)
                        liste_org.Add(Erwerber(DS).Gruppe1)
                    End If
                Next
            End With
            liste_org = ClassProgs.DeleteDoublicates(liste_org)

            For Each Sparte In liste_org
                zähler = 0
                For j = 0 To DaGr_Erwerber.RowCount - 1
                    DS = CInt(DaGr_Erwerber.Item(0, j).Value)
                    If DaGr_Erwerber.Rows(j).Visible = True And Erwerber(DS).Gruppe1 = Sparte Then
                        zähler += 1
                    End If
                Next
                DaGr_Gruppe1.Rows.Add(zähler, Sparte)
            Next
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            .ClearSelection()

        End With

        With DaGr_Gruppe2
            .Rows.Clear()
            liste_org.Clear()
            With DaGr_Erwerber
                For j = 0 To .RowCount - 1
                    If .Rows(j).Visible = True Then
                        DS = CInt(DaGr_Erwerber.Item(0, j).Value)
                        liste_org.Add(Erwerber(DS).Gruppe2)
                    End If
                Next
            End With
            liste_org = ClassProgs.DeleteDoublicates(liste_org)

            For Each Sparte In liste_org
                zähler = 0
                For j = 0 To DaGr_Erwerber.RowCount - 1
                    DS = CInt(DaGr_Erwerber.Item(0, j).Value)
                    If DaGr_Erwerber.Rows(j).Visible = True And Erwerber(DS).Gruppe2 = Sparte Then
                        zähler += 1
                    End If
                Next
                DaGr_Gruppe2.Rows.Add(zähler, Sparte)
            Next
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            .ClearSelection()

        End With
        DS = DS_angezeigt
        ' Im Designer zusammengeklappt rechts außerhalb der Maske; der Inhalt reicht bis 998 x 501.
        grp_Sparte_tauschen.Bounds = New Rectangle(85, 77, 1008, 511)
        grp_Sparte_tauschen.Visible = True
        ' The background stays locked while the dialog is open, and btn_Sparte_tauschen_schließen
        ' frees it.
        Hintergund_sperren()
        lbl_Info_Aktion.Visible = False
        lbl_Info_Aktion.Text = ""
    End Sub

    ''' <summary>
    ''' Renames the selected label strOrganisation to the trimmed box text in the visible records
    ''' only, with byUmbennen 0, 1 and 2 choosing Sparte, Gruppe 1 or Gruppe 2. Both sides are
    ''' trimmed for matching, so "Lauf " matches "Lauf", and " Laufen " is stored as "Laufen".
    ''' </summary>
    Private Sub btn_bezeichnung_umbennen_Click(sender As Object, e As EventArgs) Handles btn_Bezeichnung_umbennen.Click
        ' The early exit compares the untrimmed text, so a text that differs from strOrganisation
        ' only by spaces still continues.
        If strOrganisation = tb_umbennen.Text Or tb_umbennen.Text = "" Then Exit Sub

        Dim zähler As Integer
        Dim DSNummer As Integer = 0
        neueOrganisation = Trim(tb_umbennen.Text)
        alteOrganisation = strOrganisation

        Select Case byUmbennen
            Case 0
                If MsgBox("Soll die Sparte/Klasse" + lf2 + strOrganisation + lf2 + "nach: " + lf2 + neueOrganisation + lf2 + "umbenannt werden?", 292, strPA) = vbNo Then
                    lbl_Info_Aktion.Visible = False
                    lbl_Info_Aktion.Text = ""
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor
                With DaGr_Erwerber
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Visible = True Then
                            DSNummer = CInt(DaGr_Erwerber(0, j).Value)
                            If Trim(Erwerber(DSNummer).Sparte) = Trim(alteOrganisation) Then
                                Erwerber(DSNummer).Sparte = neueOrganisation
                                zähler += 1
                            End If
                        End If
                    Next
                End With
            Case 1
                lbl_Info_Aktion.Text = "Gruppe 1 verändern..................."
                If MsgBox("Soll die Gruppe 1" + lf2 + alteOrganisation + lf2 + "nach: " + lf2 + neueOrganisation + lf2 + "geändert werden?", 292, strPA) = vbNo Then
                    lbl_Info_Aktion.Visible = False
                    lbl_Info_Aktion.Text = ""
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor
                With DaGr_Erwerber
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Visible = True Then
                            DSNummer = CInt(DaGr_Erwerber(0, j).Value)
                            If Trim(Erwerber(DSNummer).Gruppe1) = Trim(alteOrganisation) Then
                                Erwerber(DSNummer).Gruppe1 = neueOrganisation
                                zähler += 1
                            End If
                        End If
                    Next
                End With
            Case 2
                If MsgBox("Soll die Gruppe 2" + lf2 + alteOrganisation + lf2 + "nach: " + lf2 + neueOrganisation + lf2 + "geändert werden?", 292, strPA) = vbNo Then
                    lbl_Info_Aktion.Visible = False
                    lbl_Info_Aktion.Text = ""
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor
                With DaGr_Erwerber
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Visible = True Then
                            DSNummer = CInt(DaGr_Erwerber(0, j).Value)
                            If Trim(Erwerber(DSNummer).Gruppe2) = Trim(alteOrganisation) Then
                                Erwerber(DSNummer).Gruppe2 = neueOrganisation
                                zähler += 1
                            End If
                        End If
                    Next
                End With
        End Select
        ' With byUmbennen outside 0 to 2, no record changes and the message reports 0.
        CBOs_bearbeiten(byUmbennen)
        ' Clicking the menu item again resets the dialog and recounts the three grids with the new
        ' labels.
        ReOrganisierenToolStripMenuItem.PerformClick()
        MsgBox(zähler & " umbenannt", vbInformation, strPI)
        Cursor = Cursors.Default
        GridErwerber_Reset()

    End Sub

    Private Sub tb_umbennen_Enter(sender As Object, e As EventArgs) Handles tb_umbennen.Enter
        With tb_umbennen
            .BackColor = Color.Yellow
            .SelectAll()
        End With
    End Sub

    Private Sub tb_umbennen_leave(sender As Object, e As EventArgs) Handles tb_umbennen.Leave

        With tb_umbennen
            .BackColor = Color.White
            If Not .Text = "" Then
                ' Stores the untrimmed text. The rename button overwrites neueOrganisation with
                ' the trimmed value before using it.
                neueOrganisation = .Text
            End If
        End With
    End Sub

    Private Sub tb_umbennen_TextChanged(sender As Object, e As EventArgs) Handles tb_umbennen.TextChanged
        If tb_umbennen.Text = "" Then Exit Sub
    End Sub

    ''' <summary>
    ''' Clears the reorganisation flag and byVerschiebemodus, hides the dialog, and saves the
    ''' Erwerber records to ProgVariablen.PfadDSA_Jahr before unlocking the background.
    ''' </summary>
    Private Sub btn_Sparte_tauschen_schließen_Click(sender As Object, e As EventArgs) Handles btn_Sparte_tauschen_schließen.Click
        Flag_ReOrganisation = False
        byVerschiebemodus = 0
        UmOrganisieren_Reset()
        grp_Sparte_tauschen.Visible = False
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Hintergrund_freigeben()
        GridErwerber_Reset()
        ' Die Maske zeigt den Datensatz mit den umbenannten Bezeichnungen.
        Datensatz_setzen()
    End Sub

    ''' <summary>
    ''' Sets every visible record carrying the selected label to "Ohne Zuordnung" for Sparte, or to
    ''' "Ohne Gruppe" for Gruppe 1 or 2. Only the record side is trimmed here, so strOrganisation
    ''' must match exactly.
    ''' </summary>
    Private Sub btn_OhneZuordnung_Click(sender As Object, e As EventArgs) Handles btn_OhneZuordnung.Click
        If strOrganisation = "" Then Exit Sub
        Dim zähler As Integer
        Dim DSNummer As Integer

        Select Case byUmbennen
            Case 0
                If MsgBox("Soll die Sparte/Klasse" + lf2 + strOrganisation + lf2 + "auf ""Ohne Zuordnung""" + lf2 + "umbenannt werden?", 292, strPA) = vbNo Then Exit Sub
                Cursor = Cursors.WaitCursor
                With DaGr_Erwerber
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Visible = True Then
                            DSNummer = CInt(DaGr_Erwerber(0, j).Value)
                            With Erwerber(DSNummer)
                                If Trim(.Sparte) = strOrganisation Then
                                    .Sparte = "Ohne Zuordnung"
                                    zähler += 1
                                End If
                            End With
                        End If
                    Next
                End With
            Case 1
                If MsgBox("Soll die Gruppe 1" + lf2 + strOrganisation + lf2 + "auf ""Ohne Gruppe""" + lf2 + "umbenannt werden?", 292, strPA) = vbNo Then Exit Sub
                Cursor = Cursors.WaitCursor
                With DaGr_Erwerber
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Visible = True Then
                            DSNummer = CInt(DaGr_Erwerber(0, j).Value)
                            With Erwerber(DSNummer)
                                If Trim(.Gruppe1) = strOrganisation Then
                                    .Gruppe1 = "Ohne Gruppe"
                                    zähler += 1
                                End If
                            End With
                        End If
                    Next
                End With
            Case 2
                If MsgBox("Soll die Gruppe 2" + lf2 + strOrganisation + lf2 + "auf ""Ohne Gruppe""" + lf2 + "umbenannt werden?", 292, strPA) = vbNo Then Exit Sub
                Cursor = Cursors.WaitCursor
                With DaGr_Erwerber
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Visible = True Then
                            DSNummer = CInt(DaGr_Erwerber(0, j).Value)
                            With Erwerber(DSNummer)
                                If Trim(.Gruppe2) = strOrganisation Then
                                    .Gruppe2 = "Ohne Gruppe"
                                    zähler += 1
                                End If
                            End With
                        End If
                    Next
                End With
        End Select
        Cursor = Cursors.Default
        GridErwerber_Reset()
        btn_OhneZuordnung.Text = "Sparte/ Klasse oder Gruppe 1/2 zur Bearbeitung auswählen"
        ' Clearing strOrganisation makes a second click exit at the top until a new label is
        ' selected.
        strOrganisation = ""
        ReOrganisierenToolStripMenuItem.PerformClick()

    End Sub

End Class
