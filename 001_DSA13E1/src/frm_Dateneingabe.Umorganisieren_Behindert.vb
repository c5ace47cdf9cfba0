' Handles two parts of the data-entry form: moving an organisation name between the Sparte,
' Gruppe1 and Gruppe2 levels of the records, and setting certificate levels and compensating
' conditions for groups 1 to 4. A click in one of the three grids stores the clicked name in
' strOrganisation, sets byUmbennen to 0, 1 or 2, and enables only the two move buttons leading
' away from that grid. Each move button sets byVerschiebemodus and calls reOrganisieren, which
' rewrites the matching visible records, extends and saves the target list and then triggers the
' reorganise menu command. The option handlers set the shared Gruppe field. The Ausgleich text box
' and button read that field to decide which Disziplin, Wert and Stufe slot of Sportwerte(DS) they
' write. UmOrganisieren_Reset must run before a new name is taken, because it blanks
' strOrganisation.
Imports DSA13_E1.Class_DSA
Imports DSA13_E1.ClassLeistungsdaten
Partial Public Class frm_Dateneingabe
    Inherits Form

    ''' <summary>
    ''' Selecting a Sparte cell makes it the source of a move. The other grids are deselected so
    ''' only one source is marked. The reset runs first because it blanks strOrganisation, which is
    ''' then filled from the clicked cell.
    ''' </summary>
    Private Sub daGr_Sparte_click(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Sparte.CellClick
        DaGr_Gruppe1.ClearSelection()
        DaGr_Gruppe2.ClearSelection()
        UmOrganisieren_Reset()

        ' A header click arrives with row or column index -1 and has no cell value to take, so the
        ' selection is dropped and all six move buttons stay disabled from the reset.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            DaGr_Sparte.ClearSelection()
            Exit Sub
        End If

        ' byUmbennen records which grid the name came from: 0 here, 1 for Gruppe1, 2 for Gruppe2.
        byUmbennen = 0
        strOrganisation = DaGr_Sparte.Item(e.ColumnIndex, e.RowIndex).Value
        ' The button offers to rename the chosen Sparte to the Sparte placeholder that
        ' reOrganisieren also uses for cleared records.
        btn_OhneZuordnung.Text = "- " & strOrganisation & " -  in ""Ohne Zuordnung"" umbenennen"
        btn_OhneZuordnung.Visible = True

        tb_umbennen.Enabled = True
        ' Text already in the rename box is kept; only an empty box is prefilled with the clicked
        ' name.
        If tb_umbennen.Text = "" Then tb_umbennen.Text = strOrganisation
        lbl_Umbennen.Text = strOrganisation & "  umbenennen nach:"

        ' Only the two moves that start at Sparte are offered (modes 1 and 6). AntiqueWhite marks
        ' them as active against the PeachPuff set by the reset.
        btn_von_Sparte_Gruppe1.Enabled = True
        btn_von_Sparte_Gruppe2.Enabled = True
        btn_von_Sparte_Gruppe1.BackColor = Color.AntiqueWhite
        btn_von_Sparte_Gruppe2.BackColor = Color.AntiqueWhite
    End Sub
    ''' <summary>
    ''' This handler follows the same flow as the Sparte grid, with Gruppe1 as the source. Here the
    ''' placeholder offered is "Ohne Gruppe" instead of "Ohne Zuordnung".
    ''' </summary>
    Private Sub DaGr_Gruppe1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Gruppe1.CellClick
        DaGr_Sparte.ClearSelection()
        DaGr_Gruppe2.ClearSelection()
        UmOrganisieren_Reset()
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            DaGr_Gruppe1.ClearSelection()
            Exit Sub
        End If

        strOrganisation = DaGr_Gruppe1.Item(e.ColumnIndex, e.RowIndex).Value
        btn_OhneZuordnung.Text = "- " & strOrganisation & " -  in ""Ohne Gruppe"" umbenennen"
        btn_OhneZuordnung.Visible = True

        byUmbennen = 1


        tb_umbennen.Enabled = True
        If tb_umbennen.Text = "" Then tb_umbennen.Text = strOrganisation
        lbl_Umbennen.Text = strOrganisation & "  umbenennen nach:"

        ' From Gruppe1 the name can go to Sparte (mode 2) or to Gruppe2 (mode 3).
        btn_von_Gruppe1_Sparte.Enabled = True
        btn_von_Gruppe1_Gruppe2.Enabled = True
        btn_von_Gruppe1_Sparte.BackColor = Color.AntiqueWhite
        btn_von_Gruppe1_Gruppe2.BackColor = Color.AntiqueWhite
    End Sub

    ''' <summary>
    ''' This handler follows the same flow with Gruppe2 as the source, stored as byUmbennen = 2.
    ''' </summary>
    Private Sub DaGr_Gruppe2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Gruppe2.CellClick
        UmOrganisieren_Reset()
        DaGr_Gruppe1.ClearSelection()
        DaGr_Sparte.ClearSelection()
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            DaGr_Gruppe2.ClearSelection()
            Exit Sub
        End If

        strOrganisation = DaGr_Gruppe2.Item(e.ColumnIndex, e.RowIndex).Value
        btn_OhneZuordnung.Text = "- " & strOrganisation & " -  in ""Ohne Gruppe"" umbenennen"
        btn_OhneZuordnung.Visible = True
        byUmbennen = 2
        tb_umbennen.Enabled = True
        If tb_umbennen.Text = "" Then tb_umbennen.Text = strOrganisation
        lbl_Umbennen.Text = strOrganisation & "  umbenennen nach:"

        ' From Gruppe2 the name can go to Gruppe1 (mode 4) or to Sparte (mode 5).
        btn_von_Gruppe2_Gruppe1.Enabled = True
        btn_von_Gruppe2_Sparte.Enabled = True
        btn_von_Gruppe2_Gruppe1.BackColor = Color.AntiqueWhite
        btn_von_Gruppe2_Sparte.BackColor = Color.AntiqueWhite
    End Sub
    ''' <summary>
    ''' Copies a name from one level to another for each record shown in DaGr_Erwerber, according to
    ''' the byVerschiebemodus set by the caller. Unless Flag_Bezeichnung_Kopieren is True, the
    ''' source field is replaced by its placeholder, so the name is moved rather than copied. The
    ''' parameter shadows the form field of the same name. A mode outside 1 to 6 changes no record
    ''' but still triggers the menu command.
    ''' </summary>
    Private Sub reOrganisieren(strOrganisation As String)
        Dim intErwerber As Integer
        Dim intZeile As Integer
        Dim bl_Existiert As Boolean


        ' The wait cursor stays on through the record loop, the list save and reload, and the menu
        ' command, and is reset only at the end.
        Me.Cursor = Cursors.WaitCursor

        Select Case byVerschiebemodus
            Case 1
                ' * Von Sparte zu Gruppe 1 *
                ' 1. Umorganisieren der Startdatei
                ' 2. Gruppe1 muss ggf.  ergänzt werden
                '------------------------------------------------

                With DaGr_Erwerber
                    ' Only visible rows are touched, so a filtered grid limits the move: with 3 of
                    ' 10 rows shown, at most those 3 records change. Column 0 holds the index into
                    ' Erwerber, so the sort order of the grid does not matter.
                    For intZeile = 0 To .Rows.Count - 1
                        If .Rows(intZeile).Visible = True Then
                            intErwerber = DaGr_Erwerber(0, intZeile).Value
                            With Erwerber(intErwerber)
                                ' The stored value is trimmed before the comparison, so a Sparte
                                ' saved as " Sport " matches the name "Sport". The name itself is
                                ' not trimmed.
                                If Trim(.Sparte) = strOrganisation Then
                                    .Gruppe1 = strOrganisation
                                    If Flag_Bezeichnung_Kopieren = False Then .Sparte = "Ohne Zuordnung"
                                End If
                            End With
                        End If
                    Next
                End With


                ' 2. Gruppe1 muss ggf.  ergänzt werden
                With cbo_Gruppe1
                    ' The target list is searched for the name. bl_Existiert starts False and only
                    ' one case runs per call, so the flag never carries over from another case.
                    For Each item In .Items
                        If strOrganisation = item.tostring Then
                            bl_Existiert = True
                            Exit For
                        End If
                    Next
                    ' A new name is appended, then the whole combo list is copied into strGruppe1
                    ' from index 0 so the array follows the combo order. With 5 items after
                    ' adding, entries 0 to 4 are written and maxGruppe1 becomes 4.
                    If Not bl_Existiert Then
                        .Items.Add(strOrganisation)
                        For byZ = 0 To .Items.Count - 1
                            strGruppe1(byZ) = .Items(byZ).ToString
                        Next byZ
                        DSA.maxGruppe1 = .Items.Count - 1
                    End If
                End With
                '-----------------------------
                ClassDSA.Gruppe1_speichern(ProgVariablen.PfadDaten)
                ' The list is written and read back through ClassDSA on every move, not only when
                ' a name was added.
                ClassDSA.Gruppe1_einlesen(ProgVariablen.PfadDaten)
            ' This case is the mirror of case 1: records whose Gruppe1 matches get the name as
            ' their Sparte, and Gruppe1 falls back to "Ohne Gruppe".
            Case 2
                ' * Von Gruppe 1 zu Sparte *
                ' 1. Umorganisation der Startdatei
                ' 2. Sparte muss ggf.  ergänzt werden
                '-------------------------------------------------
                With DaGr_Erwerber
                    For intZeile = 0 To .Rows.Count - 1
                        If .Rows(intZeile).Visible = True Then
                            intErwerber = DaGr_Erwerber(0, intZeile).Value
                            With Erwerber(intErwerber)
                                If Trim(.Gruppe1) = strOrganisation Then
                                    .Sparte = strOrganisation
                                    If Flag_Bezeichnung_Kopieren = False Then .Gruppe1 = "Ohne Gruppe"
                                End If
                            End With
                        End If

                    Next
                End With


                ' The Sparte combo, strSparten and maxSparten are extended the same way as the
                ' group lists in case 1.
                With cbo_Sparte
                    For Each item In .Items
                        If strOrganisation = item.tostring Then
                            bl_Existiert = True
                            Exit For
                        End If
                    Next
                    If Not bl_Existiert Then
                        .Items.Add(strOrganisation)
                        For byZ As Integer = 0 To .Items.Count - 1
                            strSparten(byZ) = .Items(byZ).ToString
                        Next
                        DSA.maxSparten = .Items.Count - 1
                    End If
                End With
                '-----------------------------
                ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
                ' The Sparten list is saved and reloaded here, the counterpart of the Gruppe1 save
                ' in case 1.
                ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)

            ' This case moves from Gruppe1 to Gruppe2. Both group placeholders are "Ohne Gruppe",
            ' so a cleared Gruppe1 reads the same as one that was never set.
            Case 3
                ' * Von Gruppe 1 zu Gruppe 2 *
                ' 1. Umorganisieren der Startdatei
                ' 2. Gruppe 2 muss ergänzt werden

                With DaGr_Erwerber
                    For intZeile = 0 To .Rows.Count - 1
                        If .Rows(intZeile).Visible = True Then
                            intErwerber = DaGr_Erwerber(0, intZeile).Value
                            With Erwerber(intErwerber)
                                If Trim(.Gruppe1) = strOrganisation Then
                                    .Gruppe2 = strOrganisation
                                    If Flag_Bezeichnung_Kopieren = False Then .Gruppe1 = "Ohne Gruppe"
                                End If
                            End With
                        End If

                    Next
                End With


                With cbo_Gruppe2
                    For Each item In .Items
                        If strOrganisation = item.tostring Then
                            bl_Existiert = True
                            Exit For
                        End If
                    Next
                    If Not bl_Existiert Then
                        .Items.Add(strOrganisation)
                        For byZ = 0 To .Items.Count - 1
                            strGruppe2(byZ) = .Items(byZ).ToString
                        Next
                        DSA.maxGruppe2 = .Items.Count - 1
                    End If
                End With
                '-----------------------------
                ClassDSA.Gruppe2_speichern(ProgVariablen.PfadDaten)
                ClassDSA.Gruppe2_einlesen(ProgVariablen.PfadDaten)

            ' This case moves from Gruppe2 to Gruppe1, the reverse of case 3, and extends and
            ' saves the Gruppe1 list.
            Case 4
                ' * Von Gruppe 2 zu Gruppe 1
                ' 1. Umorganisieren der Startdatei
                ' 2. Gruppe 1 muss ergänzt werden

                With DaGr_Erwerber
                    For intZeile = 0 To .Rows.Count - 1
                        If .Rows(intZeile).Visible = True Then
                            intErwerber = DaGr_Erwerber(0, intZeile).Value
                            With Erwerber(intErwerber)
                                If Trim(.Gruppe2) = strOrganisation Then
                                    .Gruppe1 = strOrganisation
                                    If Flag_Bezeichnung_Kopieren = False Then .Gruppe2 = "Ohne Gruppe"
                                End If
                            End With
                        End If

                    Next
                End With


                With cbo_Gruppe1
                    For Each item In .Items
                        If strOrganisation = item.tostring Then
                            bl_Existiert = True
                            Exit For
                        End If
                    Next
                    If Not bl_Existiert Then
                        .Items.Add(strOrganisation)
                        For byZ = 0 To .Items.Count - 1
                            strGruppe1(byZ) = .Items(byZ).ToString
                        Next
                        DSA.maxGruppe1 = .Items.Count - 1
                    End If
                End With
                '-----------------------------
                ClassDSA.Gruppe1_speichern(ProgVariablen.PfadDaten)
                ClassDSA.Gruppe1_einlesen(ProgVariablen.PfadDaten)
            ' This case moves from Gruppe2 to Sparte. The cleared Gruppe2 gets "Ohne Gruppe", not
            ' the Sparte placeholder.
            Case 5
                ' * Von Gruppe 2 zu Sparte

                ' 1. Umorganisieren der Startdatei
                ' 2. Sparte muss ergänzt werden

                With DaGr_Erwerber
                    For intZeile = 0 To .Rows.Count - 1
                        If .Rows(intZeile).Visible = True Then
                            intErwerber = DaGr_Erwerber(0, intZeile).Value
                            With Erwerber(intErwerber)
                                If Trim(.Gruppe2) = strOrganisation Then
                                    .Sparte = strOrganisation
                                    If Flag_Bezeichnung_Kopieren = False Then .Gruppe2 = "Ohne Gruppe"
                                End If
                            End With
                        End If

                    Next
                End With


                With cbo_Sparte
                    For Each item In .Items
                        If strOrganisation = item.tostring Then
                            bl_Existiert = True
                            Exit For
                        End If
                    Next
                    If Not bl_Existiert Then
                        .Items.Add(strOrganisation)
                        For byZ = 0 To .Items.Count - 1
                            strSparten(byZ) = .Items(byZ).ToString
                        Next
                        DSA.maxSparten = .Items.Count - 1
                    End If
                End With
                '-----------------------------
                ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
                ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
            ' This case moves from Sparte to Gruppe2 and is selected by btn_von_Sparte_Gruppe2.
            ' Its mode number is 6, out of sequence with the Sparte to Gruppe1 case.
            Case 6
                ' * Von Sparte zu Gruppe 2
                ' 1. Umorganisieren der Startdatei
                ' 2. Gruppe2 muss ggf.  ergänzt werden
                '----------------------------------------------

                With DaGr_Erwerber
                    For intZeile = 0 To .Rows.Count - 1
                        If .Rows(intZeile).Visible = True Then
                            intErwerber = DaGr_Erwerber(0, intZeile).Value
                            With Erwerber(intErwerber)
                                If Trim(.Sparte) = strOrganisation Then
                                    .Gruppe2 = strOrganisation
                                    If Flag_Bezeichnung_Kopieren = False Then .Sparte = "Ohne Zuordnung"
                                End If
                            End With
                        End If
                    Next
                End With


                ' 2. Gruppe2 muss ggf.  ergänzt werden
                With cbo_Gruppe2
                    For Each item In .Items
                        If strOrganisation = item.tostring Then
                            bl_Existiert = True
                            Exit For
                        End If
                    Next
                    If Not bl_Existiert Then
                        .Items.Add(strOrganisation)
                        For byZ = 0 To .Items.Count - 1
                            strGruppe2(byZ) = .Items(byZ).ToString
                        Next
                        DSA.maxGruppe2 = .Items.Count - 1
                    End If
                End With
                '-----------------------------
                ClassDSA.Gruppe2_speichern(ProgVariablen.PfadDaten)
                ClassDSA.Gruppe2_einlesen(ProgVariablen.PfadDaten)
        End Select
        ' The reorganise menu command runs after the records and lists are changed, so its handler
        ' sees the updated data. The cursor is reset only after it returns.
        ReOrganisierenToolStripMenuItem.PerformClick()
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Each move button sets the mode and hands over the name from the last grid click. The mode
    ''' has to be set first because reOrganisieren reads it from the field, not from a parameter.
    ''' </summary>
    Private Sub btn_von_Sparte_Gruppe1_Click(sender As Object, e As EventArgs) Handles btn_von_Sparte_Gruppe1.Click
        byVerschiebemodus = 1
        reOrganisieren(strOrganisation)
    End Sub

    ''' <summary>
    ''' Mode 6 is the move from Sparte to Gruppe2.
    ''' </summary>
    Private Sub btn_von_Sparte_Gruppe2_Click(sender As Object, e As EventArgs) Handles btn_von_Sparte_Gruppe2.Click
        byVerschiebemodus = 6
        reOrganisieren(strOrganisation)
    End Sub
    ''' <summary>
    ''' Mode 2 is the move from Gruppe1 to Sparte.
    ''' </summary>
    Private Sub btn_von_Gruppe1_Sparte_Click(sender As Object, e As EventArgs) Handles btn_von_Gruppe1_Sparte.Click
        byVerschiebemodus = 2
        reOrganisieren(strOrganisation)
    End Sub

    ''' <summary>
    ''' Mode 3 is the move from Gruppe1 to Gruppe2.
    ''' </summary>
    Private Sub btn_von_Gruppe1_Gruppe2_Click(sender As Object, e As EventArgs) Handles btn_von_Gruppe1_Gruppe2.Click
        byVerschiebemodus = 3
        reOrganisieren(strOrganisation)
    End Sub
    ''' <summary>
    ''' Mode 4 is the move from Gruppe2 to Gruppe1.
    ''' </summary>
    Private Sub btn_von_Gruppe2_Gruppe1_Click(sender As Object, e As EventArgs) Handles btn_von_Gruppe2_Gruppe1.Click
        byVerschiebemodus = 4
        reOrganisieren(strOrganisation)
    End Sub

    ''' <summary>
    ''' Mode 5 is the move from Gruppe2 to Sparte.
    ''' </summary>
    Private Sub btn_von_Gruppe2_Sparte_Click(sender As Object, e As EventArgs) Handles btn_von_Gruppe2_Sparte.Click
        byVerschiebemodus = 5
        reOrganisieren(strOrganisation)
    End Sub
    ''' <summary>
    ''' Returns the move section to its idle state: no name chosen, the rename box disabled, and all
    ''' six move buttons disabled and coloured PeachPuff. The grid click handlers call it first and
    ''' then enable only the two buttons for their grid. The rename box keeps its text, and
    ''' btn_OhneZuordnung is left as it is.
    ''' </summary>
    Private Sub UmOrganisieren_Reset()
        ' Clearing the name here means a move button can only act on a name chosen after this
        ' reset.
        strOrganisation = ""
        tb_umbennen.BackColor = Color.White
        tb_umbennen.Enabled = False
        btn_von_Sparte_Gruppe2.BackColor = Color.PeachPuff
        btn_von_Sparte_Gruppe1.BackColor = Color.PeachPuff
        btn_von_Gruppe1_Gruppe2.BackColor = Color.PeachPuff
        btn_von_Gruppe1_Sparte.BackColor = Color.PeachPuff
        btn_von_Gruppe2_Sparte.BackColor = Color.PeachPuff
        btn_von_Gruppe2_Gruppe1.BackColor = Color.PeachPuff
        btn_von_Sparte_Gruppe2.Enabled = False
        btn_von_Sparte_Gruppe1.Enabled = False
        btn_von_Gruppe1_Gruppe2.Enabled = False
        btn_von_Gruppe1_Sparte.Enabled = False
        btn_von_Gruppe2_Sparte.Enabled = False
        btn_von_Gruppe2_Gruppe1.Enabled = False

    End Sub

    ''' <summary>
    ''' This is the "ohne" option for group 1, and it sets Gruppe so that later Ausgleich input goes
    ''' to slot 1. When the option is checked, the group's values go back to defaults, the group
    ''' controls are reset, the certificate is re-checked and the record values are written back.
    ''' The method then leaves so Urkunde_prüfen does not run twice.
    ''' </summary>
    Private Sub opt_Urkunde_ohne_Behindert1_mouseup(sender As Object, e As EventArgs) Handles opt_Urkunde_ohne_Behindert1.MouseUp
        Gruppe = 1
        If opt_Urkunde_ohne_Behindert1.Checked = True Then
            ClassDSA.Sportwerte_Default_setzen(DS, Gruppe)
            Gruppen_Reset()
            Urkunde_prüfen(DS)
            Datensatz_Sportwerte_setzen()

            Exit Sub
        End If
        ' This line is reached when the option is not checked at mouse-up, and the certificate is
        ' still re-checked.
        Urkunde_prüfen(DS)
    End Sub

    ''' <summary>
    ''' Bronze for group 1 stores Stufe 1, Silber stores 2 and Gold stores 3. Each then enables and
    ''' focuses the group's date field. These handlers run on MouseUp despite their CheckedChanged
    ''' names.
    ''' </summary>
    Private Sub opt_Urkunde_Bronze_Behindert1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Bronze_Behindert1.MouseUp
        Gruppe = 1
        If opt_Urkunde_Bronze_Behindert1.Checked = True Then
            Sportwerte(DS).byStufe1 = 1
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    ''' <summary>
    ''' This handler follows the Bronze pattern with level 2 in byStufe1.
    ''' </summary>
    Private Sub opt_Urkunde_Silber_Behindert1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Silber_Behindert1.MouseUp
        Gruppe = 1
        If opt_Urkunde_Silber_Behindert1.Checked = True Then
            Sportwerte(DS).byStufe1 = 2
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    ''' <summary>
    ''' This handler follows the Bronze pattern with level 3 in byStufe1.
    ''' </summary>
    Private Sub opt_Urkunde_Gold_Behindert1_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Gold_Behindert1.MouseUp
        Gruppe = 1
        If opt_Urkunde_Gold_Behindert1.Checked = True Then
            Sportwerte(DS).byStufe1 = 3
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    ''' <summary>
    ''' Groups 2 to 4 repeat the group 1 pattern. They set Gruppe to their own number, write
    ''' byStufe2 to byStufe4, and enable the matching date field.
    ''' </summary>
    Private Sub opt_Urkunde_ohne_Behindert2_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_ohne_Behindert2.MouseUp
        Gruppe = 2
        If opt_Urkunde_ohne_Behindert2.Checked = True Then
            ClassDSA.Sportwerte_Default_setzen(DS, Gruppe)
            Gruppen_Reset()
            Urkunde_prüfen(DS)
            Datensatz_Sportwerte_setzen()


            Exit Sub
        End If
        Urkunde_prüfen(DS)
    End Sub
    ''' <summary>
    ''' Bronze for group 2 writes level 1 into byStufe2 and opens mTB_Abnahmedatum2.
    ''' </summary>
    Private Sub opt_Urkunde_Bronze_Behindert2_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Bronze_Behindert2.MouseUp
        Gruppe = 2
        If opt_Urkunde_Bronze_Behindert2.Checked = True Then
            Sportwerte(DS).byStufe2 = 1
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Silber_Behindert2_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Silber_Behindert2.MouseUp
        Gruppe = 2
        If opt_Urkunde_Silber_Behindert2.Checked = True Then
            Sportwerte(DS).byStufe2 = 2
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Gold_Behindert2_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Gold_Behindert2.MouseUp
        Gruppe = 2
        If opt_Urkunde_Gold_Behindert2.Checked = True Then
            Sportwerte(DS).byStufe2 = 3
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    ''' <summary>
    ''' The "ohne" option for group 3 passes Gruppe 3 to the default reset, so only that group's
    ''' values are replaced.
    ''' </summary>
    Private Sub opt_Urkunde_ohne_Behindert3_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_ohne_Behindert3.MouseUp
        Gruppe = 3
        If opt_Urkunde_ohne_Behindert3.Checked = True Then
            ClassDSA.Sportwerte_Default_setzen(DS, Gruppe)
            Gruppen_Reset()
            Urkunde_prüfen(DS)

            Datensatz_Sportwerte_setzen()

            Exit Sub
        End If

        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Bronze_Behindert3_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Bronze_Behindert3.MouseUp
        Gruppe = 3
        If opt_Urkunde_Bronze_Behindert3.Checked = True Then
            Sportwerte(DS).byStufe3 = 1
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Silber_Behindert3_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Silber_Behindert3.MouseUp
        Gruppe = 3
        If opt_Urkunde_Silber_Behindert3.Checked = True Then
            Sportwerte(DS).byStufe3 = 2
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Gold_Behindert3_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Gold_Behindert3.MouseUp
        Gruppe = 3
        If opt_Urkunde_Gold_Behindert3.Checked = True Then
            Sportwerte(DS).byStufe3 = 3
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub
    ''' <summary>
    ''' The "ohne" option for group 4 passes Gruppe 4 to the default reset, the last group these
    ''' handlers cover.
    ''' </summary>
    Private Sub opt_Urkunde_ohne_Behindert4_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_ohne_Behindert4.MouseUp
        Gruppe = 4
        If opt_Urkunde_ohne_Behindert4.Checked = True Then
            ClassDSA.Sportwerte_Default_setzen(DS, Gruppe)
            Gruppen_Reset()
            Urkunde_prüfen(DS)

            Datensatz_Sportwerte_setzen()

            Exit Sub
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Bronze_Behindert4_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Bronze_Behindert4.MouseUp
        Gruppe = 4
        If opt_Urkunde_Bronze_Behindert4.Checked = True Then
            Sportwerte(DS).byStufe4 = 1
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Silber_Behindert4_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Silber_Behindert4.MouseUp
        Gruppe = 4
        If opt_Urkunde_Silber_Behindert4.Checked = True Then
            Sportwerte(DS).byStufe4 = 2
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub

    Private Sub opt_Urkunde_Gold_Behindert4_CheckedChanged(sender As Object, e As EventArgs) Handles opt_Urkunde_Gold_Behindert4.MouseUp
        Gruppe = 4
        If opt_Urkunde_Gold_Behindert4.Checked = True Then
            Sportwerte(DS).byStufe4 = 3
            Behindert_freischalten(Gruppe)
        End If
        Urkunde_prüfen(DS)
    End Sub
    ''' <summary>
    ''' Leaving the Ausgleich text box stores its text as the Disziplin of the group last picked by
    ''' an option handler and shows it in the matching label. An empty box cancels through btn_ESC
    ''' and leaves the set button unchanged. A Gruppe outside 1 to 4 stores nothing but still
    ''' enables the set button.
    ''' </summary>
    Private Sub tb_Beh_Ausgleichsbedingung_Leave(sender As Object, e As EventArgs) Handles tb_Beh_Ausgleichsbedingung.Leave


        With tb_Beh_Ausgleichsbedingung
            .BackColor = Color.White

            If .Text = "" Then
                btn_ESC.PerformClick()
                Exit Sub
            End If
            btn_Beh_Ausgleich_setzen.Enabled = True

            ' The text is written straight into the record here, before the set button is pressed.
            ' The set button later writes the same text again together with the level and the
            ' marker.
            Select Case Gruppe
                Case 1
                    Sportwerte(DS).Disziplin1 = .Text
                    lbl_Disziplin1.Text = .Text


                Case 2
                    Sportwerte(DS).Disziplin2 = .Text
                    lbl_Disziplin2.Text = .Text


                Case 3
                    Sportwerte(DS).Disziplin3 = .Text
                    lbl_Disziplin3.Text = .Text

                Case 4
                    Sportwerte(DS).Disziplin4 = .Text
                    lbl_Disziplin4.Text = .Text

            End Select
        End With


    End Sub

    ''' <summary>
    ''' Applies the compensating condition. With an empty text box the dialog is hidden and
    ''' cancelled. With the "ohne" option checked, the group is reset to defaults as in the option
    ''' handlers. Otherwise the level comes from the checked option (1 Bronze, 2 Silber, 3 Gold),
    ''' the text becomes the Disziplin, and the value is set to the marker "Ausgl." in both the
    ''' record and the value box.
    ''' </summary>
    Private Sub btn_Beh_Ausgleich_setzen_Click(sender As Object, e As EventArgs) Handles btn_Beh_Ausgleich_setzen.Click


        If tb_Beh_Ausgleichsbedingung.Text = "" Then
            Grp_Behinderte_Ausgleichbedingungen.Visible = False
            btn_ESC.PerformClick()


            Exit Sub
        End If
        With Sportwerte(DS)

            ' These options without a group number are read here instead of the per-group ones, so
            ' the level chosen in this section decides the result.
            If opt_Urkunde_ohne_Behindert.Checked = True Then
                ClassDSA.Sportwerte_Default_setzen(DS, Gruppe)
                Gruppen_Reset()
                Urkunde_prüfen(DS)
                Grp_Behinderte_Ausgleichbedingungen.Visible = False

                Datensatz_Sportwerte_setzen()


                Exit Sub
            End If
            ' Gruppe comes from the last option handler and decides which of the four Disziplin,
            ' Wert and Stufe slots is written.
            Select Case Gruppe
                Case 1
                    ' If none of the three options is checked, byStufe1 keeps its previous value
                    ' while the Disziplin and the marker are still written.
                    If opt_Urkunde_Bronze_Behindert.Checked = True Then
                        .byStufe1 = 1
                    ElseIf opt_Urkunde_Silber_Behindert.Checked = True Then
                        .byStufe1 = 2
                    ElseIf opt_Urkunde_Gold_Behindert.Checked = True Then
                        .byStufe1 = 3
                    End If

                    .Disziplin1 = tb_Beh_Ausgleichsbedingung.Text
                    lbl_Disziplin1.Text = tb_Beh_Ausgleichsbedingung.Text
                    ' The value slot holds the text marker "Ausgl." instead of a result, both in
                    ' the record and in the visible value box.
                    .Wert1 = "Ausgl."
                    mTb_Werte1.Text = "Ausgl."
                    ' Label_Stufe_setzen receives the level after it has been stored, so the label
                    ' shows what the record now holds.
                    Label_Stufe_setzen(Gruppe, Sportwerte(DS).byStufe1)
                ' Group 2 writes the same items into Disziplin2, Wert2 and byStufe2.
                Case 2
                    If opt_Urkunde_Bronze_Behindert.Checked = True Then
                        .byStufe2 = 1
                    ElseIf opt_Urkunde_Silber_Behindert.Checked = True Then
                        .byStufe2 = 2
                    ElseIf opt_Urkunde_Gold_Behindert.Checked = True Then
                        .byStufe2 = 3
                    End If

                    .Disziplin2 = tb_Beh_Ausgleichsbedingung.Text
                    lbl_Disziplin2.Text = tb_Beh_Ausgleichsbedingung.Text
                    .Wert2 = "Ausgl."
                    mTb_Werte2.Text = "Ausgl."
                    Label_Stufe_setzen(Gruppe, Sportwerte(DS).byStufe2)
                ' Group 3 writes the same items into Disziplin3, Wert3 and byStufe3.
                Case 3
                    If opt_Urkunde_Bronze_Behindert.Checked = True Then
                        .byStufe3 = 1
                    ElseIf opt_Urkunde_Silber_Behindert.Checked = True Then
                        .byStufe3 = 2
                    ElseIf opt_Urkunde_Gold_Behindert.Checked = True Then
                        .byStufe3 = 3
                    End If

                    .Disziplin3 = tb_Beh_Ausgleichsbedingung.Text
                    lbl_Disziplin3.Text = tb_Beh_Ausgleichsbedingung.Text
                    .Wert3 = "Ausgl."
                    mTb_Werte3.Text = "Ausgl."
                    Label_Stufe_setzen(Gruppe, Sportwerte(DS).byStufe3)
                ' Group 4 writes the same items into Disziplin4, Wert4 and byStufe4.
                Case 4
                    If opt_Urkunde_Bronze_Behindert.Checked = True Then
                        .byStufe4 = 1
                    ElseIf opt_Urkunde_Silber_Behindert.Checked = True Then
                        .byStufe4 = 2
                    ElseIf opt_Urkunde_Gold_Behindert.Checked = True Then
                        .byStufe4 = 3
                    End If

                    .Disziplin4 = tb_Beh_Ausgleichsbedingung.Text
                    lbl_Disziplin4.Text = tb_Beh_Ausgleichsbedingung.Text
                    .Wert4 = "Ausgl."
                    mTb_Werte4.Text = "Ausgl."

                    Label_Stufe_setzen(Gruppe, Sportwerte(DS).byStufe4)
            End Select

            ' After any of the four cases, the group's date field is enabled and focused, the
            ' section is hidden and the certificate is re-checked. For a Gruppe outside 1 to 4,
            ' only these closing steps run.
            Behindert_freischalten(Gruppe)
            Grp_Behinderte_Ausgleichbedingungen.Visible = False

            Urkunde_prüfen(DS)
        End With
    End Sub
    ''' <summary>
    ''' Enables and focuses the date field for groups 1 to 4, so the date can be entered right after
    ''' a level is chosen. Any other value does nothing.
    ''' </summary>
    Private Sub Behindert_freischalten(gruppe As Byte)
        Select Case gruppe
            Case 1
                mTB_Abnahmedatum1.Enabled = True
                mTB_Abnahmedatum1.Focus()
            Case 2
                mTB_Abnahmedatum2.Enabled = True
                mTB_Abnahmedatum2.Focus()
            Case 3
                mTB_Abnahmedatum3.Enabled = True
                mTB_Abnahmedatum3.Focus()
            Case 4
                mTB_Abnahmedatum4.Enabled = True
                mTB_Abnahmedatum4.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Clicking this label hides the selection group box; nothing else is changed.
    ''' </summary>
    Private Sub lbl_Ausdrucke_Info_schließen_Click(sender As Object, e As EventArgs) Handles lbl_Ausdrucke_Info_schließen.Click
        grp_Auswahl_Disziplinen_Jahr.Visible = False
    End Sub

    ''' <summary>
    ''' The handler is bound to Label47, so clicking that label shows help; the key is passed to
    ''' Hilfe_anzeigen as is.
    ''' </summary>
    Private Sub Hilfe_MK_Click(sender As Object, e As EventArgs) Handles Label47.Click
        Hilfe_anzeigen("114")
    End Sub


End Class
