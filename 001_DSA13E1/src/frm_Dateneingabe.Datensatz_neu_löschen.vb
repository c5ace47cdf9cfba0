' Handles the record actions of the data entry form on the Erwerber and Sportwerte arrays, which
' are indexed by the current record number DS. Most handlers change the record at DS and then call
' Datensatz_setzen to refresh the controls from it. Starting a new record saves the previous index
' in zwDS and sets flag_Neueingabe, and btn_Neueingabe_Abbruch_Click uses zwDS to reset the new
' slot and return to the earlier record. Deleting resets the slot, saves the Erwerber, Sportwerte
' and Bestellungen data to the year folder and reads them back before the grid is rebuilt. The
' swim-proof handler only prepares printing: it attaches a PrintPage handler to PD and enables the
' print buttons.
Option Explicit On
Imports System
Imports System.IO
Imports System.Math
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Private Sub Schwimmnachweise_drucken(sender As Object, e As EventArgs) Handles rdb_schwimmnachweis.Click, rdb_Schwimmnachweis_blanko.Click
        ' Both radio buttons share this handler. Printing is allowed only when the open year
        ' equals the first entry of the main menu's year list, compared as numbers through CDbl.
        ' On refusal both buttons are unchecked, so no print type stays selected.
        If DSA.akt_Jahr <> CDbl(frm_Hauptmenü.Lst_Jahre.Items(0)) Then
            Beep()
            MsgBox("Der Schwimmnachweis kann nur aus dem" & vbLf & "aktuellem DSA-Jahr " & CDbl(frm_Hauptmenü.Lst_Jahre.Items(0)) & " gedruckt werden.", MsgBoxStyle.Exclamation, strPI)
            rdb_schwimmnachweis.Checked = False
            rdb_Schwimmnachweis_blanko.Checked = False
            Exit Sub
        End If

        ' The blank variant needs the form image in PfadFormulare and is dropped if it cannot be
        ' found. flag_Schwimmnachweis_Orginal is False for the blank button and True for the other
        ' one.
        If rdb_Schwimmnachweis_blanko.Checked = True Then
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Schwimmnachweis_2024.jpg")
            If Me.FuncFormular_vorhanden_prüfen(ProgVariablen.PfadFormulare & "Schwimmnachweis_2024.jpg") Then
                flag_Schwimmnachweis_Orginal = False
            Else
                rdb_Schwimmnachweis_blanko.Checked = False
                Exit Sub
            End If
        Else
            flag_Schwimmnachweis_Orginal = True
        End If

        ' AddHandler never replaces a handler already attached to PD.PrintPage, and every attached
        ' handler runs for each page, so this call comes before the new handler is added.
        DruckHandler_löschen()
        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf ClassDSA.Schwimmnachweis_drucken
        strDruckart = "Schwimmnachweis"

        ' Druckereinstellung Style 1
        With PD
            ' The printer is taken from the combo box text, and the swim proof always prints in
            ' portrait.
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
    End Sub

    ''' <summary>
    ''' Turns the box yellow and selects its whole text, so typing replaces the old value; the Leave
    ''' handler sets the colour back to white.
    ''' </summary>
    Private Sub tb_Beh_GradBedinderung_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_Beh_GradBedinderung.MouseUp
        With tb_Beh_GradBedinderung
            .BackColor = Color.Yellow
            .SelectAll()
        End With
    End Sub

    Private Sub tb_Beh_GradBedinderung_Leave(sender As Object, e As EventArgs) Handles tb_Beh_GradBedinderung.Leave
        tb_Beh_GradBedinderung.BackColor = Color.White
        ' An empty box becomes "0" and anything Val reads as above 100 is capped. For example,
        ' "150" gives Val 150 and is stored as "100", while "80" is kept as it is.
        If tb_Beh_GradBedinderung.Text = "" Then
            tb_Beh_GradBedinderung.Text = "0"
        End If
        If Val(tb_Beh_GradBedinderung.Text) > 100 Then
            tb_Beh_GradBedinderung.Text = "100"
        End If
        Erwerber(DS).byBehinderungProzent = tb_Beh_GradBedinderung.Text
        Datensatz_Change_prüfen()

    End Sub

    Private Sub btn_Behindert_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Behindert.MouseUp
        ' The BJS block and the DSA block are two separate If statements, so when both mode flags
        ' are set, both toggles run one after the other. Image index 4 marks the button as
        ' disabled and index 5 as not disabled.
        With Erwerber(DS)
            If DSA.flag_BJS_Modus = True Then
                ' In BJS mode, a class above 0 is switched off through btn_BJS_Werte_löschen and
                ' set to 0. Otherwise the record starts at class 1 with strBehKl "A", and the tab
                ' switches to the first page.
                If .byBJS_BehKl > 0 Then
                    MsgBox("Der Erwerber/in ist behindert." & vbLf &
                           "Die Disziplinen werden neu gesetzt und Punkte gelöscht", MsgBoxStyle.Information, strPI)
                    btn_BJS_Werte_löschen.PerformClick()

                    TabControl1.SelectedIndex = Einstellungen.byTabControl1_Tab
                    btn_Behindert.ImageIndex = 5
                    .byBJS_BehKl = 0
                    strBehKl = Nothing
                Else

                    btn_Behindert.ImageIndex = 4
                    .byBJS_BehKl = 1
                    .BehinderungsKlasse = strBehindertenklasse(1)
                    strBehKl = "A"

                    TabControl1.SelectedIndex = 0
                    .byUrkunde = 0
                End If
            End If

            If DSA.flag_DSA_Modus = True Then
                ' A byBehindert value above 0 means the record counts as disabled and is switched
                ' back. The user is asked to confirm only if any of the four Stufe values is above
                ' 0; answering No leaves the record unchanged.
                If .byBehindert > 0 Then
                    With Sportwerte(DS)
                        If .byStufe1 > 0 Or .byStufe2 > 0 Or .byStufe3 > 0 Or .byStufe4 > 0 Then
                            Beep()
                            If MessageBox.Show("Der Erwerber/in ist behindert und" & lf2 &
                                               "Sportwerte sind vorhanden." & lf2 &
                                               "Trotzdem auf ""nicht behindert"" setzen?" & lf2 &
                                                "Die Sportwerte werden dann gelöscht.", strPI, MessageBoxButtons.YesNo,
                                                           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                        End If
                    End With
                    ' strBehKl is cleared before the value files are read again and set to class 0
                    ' afterwards. This branch ends with its own refresh and Exit Sub, so the
                    ' shared tail of the method does not run a second time.
                    ClassDSA.Sportwerte_Default_setzen(DS, 9)
                    Gruppen_Reset()
                    .byUrkunde = 0
                    TabControl1.SelectedIndex = Einstellungen.byTabControl1_Tab
                    btn_Behindert.ImageIndex = 5
                    .byBehindert = 0
                    .BehinderungsKlasse = strBehindertenklasse(0)
                    strBehKl = Nothing

                    WerteDateienDSA_undAKs_einlesen()
                    strBehKl = strBehindertenklasse(0)
                    flag_PersDaten_Change = True
                    GridErwerberZeilesetzen()
                    flag_DS_Zwischenspeichern = False
                    Datensatz_setzen()
                    Exit Sub
                Else
                    ' Only the first switch to disabled in a session runs
                    ' VersionWerteDateien_Beh_prüfen, because the flag is set before the check.
                    ' DoEvents lets the wait cursor and the status label show during the check.
                    If flag_Behinderte_im_Programm = False Then
                        flag_Behinderte_im_Programm = True
                        Beep()
                        MsgBox("Sie hatten bisher keine Behinderte im Programm." & lf2 &
                                "Die Wertedateien werden jetzt geprüft." & lf2 & "Moment bitte......", MsgBoxStyle.Exclamation, "Programminweis")
                        Cursor = Cursors.WaitCursor
                        With lbl_Info_Aktion
                            .Text = "Status Wertedateien Behinderte wird geprüft.........."
                            .Visible = True
                            Application.DoEvents()
                            VersionWerteDateien_Beh_prüfen()
                            .Visible = False
                            .Text = ""
                        End With
                        Cursor = Cursors.Default
                        Application.DoEvents()
                    End If
                    With Sportwerte(DS)
                        ' Unlike the opposite direction, existing sport values are detected here
                        ' by non-empty discipline names, not by Stufe values.
                        If .Disziplin1 <> "" Or .Disziplin2 <> "" Or .Disziplin3 <> "" Or .Disziplin4 <> "" Then
                            Beep()
                            If MessageBox.Show("Der Erwerber/in ist nicht behindert und" & lf2 &
                                                "Sportwerte sind vorhanden." & lf2 &
                                                "Trotzdem auf ""behindert"" setzen?" & lf2 &
                                                 "Die Sportwerte werden dann gelöscht.", strPI, MessageBoxButtons.YesNo,
                                                                           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                        End If
                    End With

                    btn_Behindert.ImageIndex = 4
                    ' A newly disabled record always starts at class index 21 with strBehKl "I".
                    ' The value files are read again and the analysis files are built for that
                    ' class before the sport values are reset.
                    .byBehindert = 21
                    .BehinderungsKlasse = strBehindertenklasse(21)
                    strBehKl = "I"
                    WerteDateienDSA_undAKs_einlesen()
                    frm_Hauptmenü.WerteDateien_erstellen_für_Analyse(strBehKl)
                    TabControl1.SelectedIndex = 0
                    ClassDSA.Sportwerte_Default_setzen(DS, 9)
                    Gruppen_Reset()
                    .byUrkunde = 0
                End If
            End If
            ' This shared tail is reached by the BJS toggle and by the switch to disabled. It
            ' marks the personal data as changed, updates the grid row and refreshes the controls.
            flag_PersDaten_Change = True
            GridErwerberZeilesetzen()
            flag_DS_Zwischenspeichern = False
            Datensatz_setzen()
        End With
    End Sub

    ''' <summary>
    ''' Opens the default frm_Sperren instance for the current record, handed over through
    ''' ErwerberDS, while this form stays disabled.
    ''' </summary>
    Private Sub Sperren_öffnen(sender As Object, e As EventArgs) Handles btn_Sperren_bearbeiten.Click
        Dim frm_Sperren_Neu As frm_Sperren
        Hintergrund_freigeben()
        grp_Ausdrucke.Visible = False
        btn_Drucke.BackColor = Color.WhiteSmoke
        ErwerberDS = DS

        Me.Enabled = False

        frm_Sperren_Neu = frm_Sperren
        With frm_Sperren_Neu
            .BringToFront()
            .Show()
            .btn_sperren.BackColor = Color.WhiteSmoke
            .btn_entsperren.BackColor = Color.WhiteSmoke
            .btn_Funktion_ausführen.Visible = False

            .btn_alle_Entsperren.Visible = False
            .btn_alle_Sperren.Visible = False

            ' The button text holds a count and is compared with numbers. With 0, only locking is
            ' offered. When it equals belegtDaten, every record is already counted, so unlocking
            ' runs at once and "unlock all" is shown. Any other value offers both lock and unlock.
            If btn_Sperren_bearbeiten.Text = 0 Then
                .btn_entsperren.Visible = False
                .btn_sperren.Visible = True
            Else
                .btn_entsperren.Visible = True
                .DaGr_Erwerber.Enabled = False
                If btn_Sperren_bearbeiten.Text = DSA.belegtDaten Then
                    .btn_sperren.Visible = False
                    .btn_entsperren.PerformClick()
                    .btn_alle_Entsperren.Visible = True
                Else
                    .btn_sperren.Visible = True
                End If
            End If
            .Grid_füllen()
            ' Only the local reference is cleared; the form shown above stays open.
            frm_Sperren_Neu = Nothing
        End With

    End Sub

    Private Sub btn_DatensatzLöschen_Click(sender As Object, e As EventArgs) Handles btn_DatensatzLöschen.Click
        ' Gruppen_Reset runs in every case. Direct deletion happens only in DSA mode when
        ' AuswertungSEIT equals the open year; every other case falls through to showing
        ' grp_löschen_DS.
        Gruppen_Reset()
        If DSA.flag_DSA_Modus = True Then
            Hintergrund_freigeben()
            grp_Ausdrucke.Visible = False
            btn_Drucke.BackColor = Color.WhiteSmoke
            If DSA.AuswertungSEIT = DSA.akt_Jahr Then

                If MsgBox("Soll " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht werden?",
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = MsgBoxResult.No Then Exit Sub

                Dim ex As Exception
                ' The history file is named after the record number, for example DS_12.txt for
                ' record 12. An error while deleting it is ignored.
                If File.Exists(ProgVariablen.PfadHistorie & "DS_" & DS & ".txt") Then
                    Try
                        File.Delete(ProgVariablen.PfadHistorie & "DS_" & DS & ".txt")
                    Catch ex
                    End Try
                End If

                Dim z As Integer
                Dim flagBeh As Boolean

                ' The class value files are removed only when no other record in 0..maxDimDaten
                ' has the same byBehindert value. The file names use strBehKl, the class of the
                ' record shown, for example M_Werte_I.csv, W_Werte_I.csv and X_Werte_I.csv.
                If Erwerber(DS).byBehindert > 0 Then
                    For z = 0 To DSA.maxDimDaten
                        If Erwerber(z).byBehindert = Erwerber(DS).byBehindert And z <> DS Then
                            flagBeh = True
                            Exit For
                        End If
                    Next
                    If flagBeh = False Then
                        If File.Exists(ProgVariablen.PfadDSA_Jahr & "M_Werte_" & strBehKl & ".csv") Then
                            File.Delete(ProgVariablen.PfadDSA_Jahr & "M_Werte_" & strBehKl & ".csv")
                        End If
                        If File.Exists(ProgVariablen.PfadDSA_Jahr & "W_Werte_" & strBehKl & ".csv") Then
                            File.Delete(ProgVariablen.PfadDSA_Jahr & "W_Werte_" & strBehKl & ".csv")
                        End If
                        If File.Exists(ProgVariablen.PfadDSA_Jahr & "X_Werte_" & strBehKl & ".csv") Then
                            File.Delete(ProgVariablen.PfadDSA_Jahr & "X_Werte_" & strBehKl & ".csv")
                        End If
                    End If
                End If
                With ClassDSA
                    ' The slot is reset and marked deleted before everything is saved. The data is
                    ' then read back, so the arrays and belegtDaten match the files before the
                    ' grid is refilled.
                    .Erwerber_Default_setzen(DS)
                    Erwerber(DS).Flag_DS_gelöscht = True
                    .Sportwerte_Default_setzen(DS, 9)
                    DS_aus_alle_Disziplinen_löschen(DS)
                    DaGr_Disziplinen_speichern()
                    .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                    .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                    .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                    .Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                    .Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                    .Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
                    ToolStripStatusDS.Text = "Datensätze: " & DSA.belegtDaten
                    With DaGr_Erwerber
                        GridErwerber_füllen()
                        ' When records remain, the grid is sorted by Spalte_Grid_erwerber, and DS
                        ' becomes the record number in column 0 of the current row. When none
                        ' remain, DS keeps the deleted index.
                        If DSA.belegtDaten > 0 Then
                            .Sort(.Columns(Spalte_Grid_erwerber), System.ComponentModel.ListSortDirection.Ascending)
                            DS = DaGr_Erwerber.Item(0, .CurrentRow.Index).Value
                        End If
                    End With
                    Datensatz_setzen()
                    Familien_prüfen()
                End With
                Exit Sub
            End If
        End If
        ' Im Designer zusammengeklappt rechts außerhalb der Maske; die Schalter reichen bis 400 x 195.
        grp_löschen_DS.Bounds = New Rectangle(85, 328, 410, 205)
        grp_löschen_DS.Visible = True
    End Sub

    ''' <summary>
    ''' Copies the address fields of record xds to the clipboard, joined by "*" in the order
    ''' Nachname, Sparte, Gruppe1, Gruppe2, Ort, Weg, Telefon, EMail. Names of two characters or
    ''' fewer are skipped, so a "|" placeholder slot is never copied. Clipboard errors are
    ''' swallowed.
    ''' </summary>
    Private Sub Adresse_in_Zwischenspeicher_setzen(xds As Integer)
        With Erwerber(xds)
            Try
                If Len(Erwerber(xds).Nachname) > 2 Then
                    My.Computer.Clipboard.SetText(.Nachname & "*" & .Sparte & "*" & .Gruppe1 & "*" & .Gruppe2 & "*" & .Ort & "*" & .Weg & "*" & .Telefon & "*" & .EMail)
                    grp_Adresselemente_einfügen.Text = "Adressdaten vom Datensatz " & vbLf & xds & "  " & Erwerber(xds).Nachname & ", " & Erwerber(xds).Vorname
                End If
            Catch ex As Exception

            End Try
        End With
    End Sub

    Private Sub btn_NeuerDatensatz_Click(sender As Object, e As EventArgs) Handles btn_NeuerDatensatz.Click
        ' The year check is skipped when flag_Programmierfunktion_eingeschaltet is set. Here the
        ' year is compared as a string through CStr, not through CDbl as in the print handler.
        If flag_Programmierfunktion_eingeschaltet = False Then
            If DSA.akt_Jahr <> CStr(frm_Hauptmenü.Lst_Jahre.Items(0)) Then
                MsgBox("Sie können einen neuen Datensatz nur im aktuellen DSA-Jahr " & frm_Hauptmenü.Lst_Jahre.Items(0) & " anlegen.", MsgBoxStyle.Exclamation, strPI)
                Exit Sub
            End If
        End If

        Hintergrund_freigeben()
        grp_Ausdrucke.Visible = False
        btn_Drucke.BackColor = Color.WhiteSmoke
        ' zwDS keeps the record shown before, so an abort can return to it. That record's address
        ' goes to the clipboard for reuse in the new entry.
        zwDS = DS
        flag_Neueingabe = True
        Adresse_in_Zwischenspeicher_setzen(DS)

        ' ermittelt den ersten freien DS in der Erwerber im Speicher
        Dim myindex As Integer
        Dim flag As Boolean
        flag = True

        ' A free slot has Nachname "|" and is not marked deleted. If the loop finds none, myindex
        ' ends at maxDimDaten + 1 and ClassProgs.NeueDS_vorbereiten(50) is called before the
        ' search below.
        For myindex = 0 To DSA.maxDimDaten
            'einen zwischengespeicherten Datensatz suchen
            If Erwerber(myindex).Nachname = "|" And Erwerber(myindex).Flag_DS_gelöscht = False Then
                flag = False
                Exit For
            End If
        Next
        If flag = True Then
            ClassProgs.NeueDS_vorbereiten(50)
        End If

        ' neue Funktion zum Suchen eines freien Datensatzes im Erwerberspeicher
        Dim startDS As Integer = 0
        If frm_Einstellungen.chk_DS_Nr_frei_wählen.Checked = True Then
            Dim Ds_Text As String
            ' The index found above is offered as the default. Input that cannot be converted
            ' gives 0.
            Ds_Text = InputBox("DS eingeben", "DS selber eingeben", myindex.ToString)
            myindex = 0
            Try
                myindex = Convert.ToInt32(Ds_Text)
            Catch ex As Exception

            End Try
            ' ab der gewählten Nummer den ersten freien DS suchen; gibt es dort keinen, wie bisher ab 0
            For startDS = Max(0, myindex) To DSA.maxDimDaten
                If Erwerber(startDS).Nachname = "|" And Erwerber(startDS).Flag_DS_gelöscht = False Then Exit For
            Next
            If startDS > DSA.maxDimDaten Then startDS = 0
        End If

        ' Takes the first slot from startDS on whose Nachname is "|" and that is not marked deleted,
        ' resets it and makes it the current record. Only the first match is used, and then the
        ' loop stops.
        For myindex = startDS To DSA.maxDimDaten
            '...wenn vorhanden, diesen neuen DS bearbeiten
            If Erwerber(myindex).Nachname = "|" And Erwerber(myindex).Flag_DS_gelöscht = False Then
                ClassDSA.Erwerber_Default_setzen(myindex)
                ClassDSA.Sportwerte_Default_setzen(myindex, 9)
                DS = myindex
                Datensatz_setzen()
                TabControl1.SelectTab(xAdresse)
                cbo_Ort.TabStop = True
                tb_Weg.TabStop = True
                tb_Telefon.TabStop = True
                tb_EMail.TabStop = True
                With cbo_Sparte
                    .TabStop = True
                    .Text = Vorgabe_Sparte
                End With
                With cbo_Gruppe1
                    .TabStop = True
                    .Text = Vorgabe_Gruppe1
                End With
                With cbo_Gruppe2
                    .TabStop = True
                    .Text = Vorgabe_Gruppe2
                End With
                tb_Nachname.Focus()
                tb_Nachname.BackColor = Color.Yellow
                flag = False
                Application.DoEvents()
                Exit For
            End If
        Next

        ' Entry mode is switched on after the loop whether or not a slot was found. The grid, the
        ' sport values, the normal buttons and the listed menus stay locked until the entry ends.
        grp_Sportwerte.Enabled = False
        grp_Schalter.Enabled = False
        grp_SchalterNeueingabe.Visible = True
        DaGr_Erwerber.Visible = False

        WeitereFunktionenToolStripMenuItem.Enabled = False
        DatenImportExportToolStripMenuItem.Enabled = False
        DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Enabled = False
        DatenintegrationToolStripMenuItem.Enabled = False
        DSausSpeicherToolStripMenuItem.Enabled = False

    End Sub

    ''' <summary>
    ''' Undoes the entry mode set by btn_NeuerDatensatz_Click. The import/export and BJS menus come
    ''' back only in DSA mode, and the memory menu only when mylistTabelleStatusDS has entries.
    ''' </summary>
    Private Sub btn_Neueingabe_Abbruch_Click(sender As Object, e As EventArgs) Handles btn_Neueingabe_Abbruch.Click
        Me.Enabled = True
        flag_PersDaten_Change = False
        cbo_Ort.TabStop = False
        tb_Weg.TabStop = False
        tb_Telefon.TabStop = False
        tb_EMail.TabStop = False
        cbo_Sparte.TabStop = False
        cbo_Gruppe1.TabStop = False
        cbo_Gruppe2.TabStop = False

        WeitereFunktionenToolStripMenuItem.Enabled = True
        If DSA.flag_DSA_Modus = True Then
            DatenImportExportToolStripMenuItem.Enabled = True
            DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Enabled = True
            DatenintegrationToolStripMenuItem.Enabled = True
        End If
        If mylistTabelleStatusDS.Count > 0 Then
            DSausSpeicherToolStripMenuItem.Enabled = True
        End If
        grp_Sportwerte.Enabled = True
        grp_SchalterNeueingabe.Visible = False
        grp_Schalter.Enabled = True
        DaGr_Erwerber.Visible = True
        tb_Nachname.BackColor = Color.White
        tb_Geburtstag.BackColor = Color.White
        cbo_Ort.BackColor = Color.White
        ' DS still points at the slot opened for the new entry. It is reset and kept not deleted,
        ' and only then does DS go back to zwDS, the record shown before the entry began.
        ClassDSA.Erwerber_Default_setzen(DS)
        Erwerber(DS).Flag_DS_gelöscht = False
        DS = zwDS
        Datensatz_setzen()
        flag_Neueingabe = False
        GridErwerber_Reset()

    End Sub

End Class
