Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Laden / zurück"
    ''' <summary>
    ''' Einmalige Einstellungen der Maske; das Füllen folgt bei jedem Anzeigen (VisibleChanged).
    ''' </summary>
    Private Sub frm_Dateneingabe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without CausesValidation = False, a rejected value in a value field
        ' (mTb_Werte_Validating sets e.Cancel) would keep the focus there, and these abort and
        ' back buttons could not be clicked until the value was fixed.
        btn_ESC.CausesValidation = False
        btn_zurück.CausesValidation = False
        btn_Neueingabe_Abbruch.CausesValidation = False
        btn_Gruppe_Löschen.CausesValidation = False
        ' Mono prüft trotzdem, wenn ein Container zwischen Feld und Schalter prüft; die übrigen Schalter der Gruppen prüfen weiter.
        grp_SchalterNeueingabe.CausesValidation = False
        grp_Schalter.CausesValidation = False
        ' Die Gruppen der drei Modi (MODUS_setzen zeigt eine davon) liegen unter den Personendaten.
        grp_Sportwerte.Bounds = New Rectangle(85, 419, 1200, 366)
        grp_MK.Bounds = New Rectangle(85, 419, 1140, 290)
        grp_BJS.Bounds = New Rectangle(85, 419, 1180, 281)
        ' Auswahllisten der Gruppeneingabe (Prüfer, Abnahmeort) öffnen sich neben den Gruppen.
        DaGr_Prüfer.Size = New System.Drawing.Size(300, 130)
        ' Im Designer zusammengeklappt: die Schwimmnachweis-Arten (drei Einträge) und die abgelegten Disziplinen (bis 840 x 375).
        lst_SN.Size = New System.Drawing.Size(200, 49)
        grp_Alle_Disziplinen.Bounds = New Rectangle(385, 2, 850, 380)
        ' Die Schalter der Neueingabe (bis 180 x 205) passen nicht in die Designer-Größe der Gruppe.
        grp_SchalterNeueingabe.Size = New System.Drawing.Size(195, 215)
        ' Die Auswahl der Ausdrucke (F6) ist im Designer zusammengeklappt (203 x 32); ihre Schalter reichen bis 996 x 537.
        grp_Ausdrucke.Bounds = New Rectangle(85, 30, 1005, 545)
        ' The list of test locations opens directly under the fourth location label, 2 pixels
        ' below it and aligned with the left edge of the first label, so it covers no other field
        ' while it is open.
        lst_Abnahmeorte_Dateneingabe.Bounds = New Rectangle(lbl_Abnahmeort1.Left, lbl_Abnahmeort4.Bottom + 2, 200, 120)
        ' Tabelle in der schmalen Ansicht (wie btn_Tabelle_klein) rechts neben den Personendaten
        zwSizeDaGr_Erwerber = btn_Tabelle_einstellen.Left - 546 ' endet vor den Tabellenschaltern (btn_Tabelle_einstellen/_löschen)
        ' The grid starts at x = 542 and is btn_Tabelle_einstellen.Left - 546 wide, so its right
        ' edge is always 4 pixels left of that button. One row is selected at a time, and column 0
        ' of each row holds the record index that DS takes.
        With DaGr_Erwerber
            .Location = New System.Drawing.Point(542, 50)
            .Size = New System.Drawing.Size(zwSizeDaGr_Erwerber, 301)
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .RowHeadersVisible = False
        End With
    End Sub

    ''' <summary>
    ''' Bei jedem Öffnen aus dem Hauptmenü: Listen füllen, Disziplinentabellen lesen, Tabelle
    ''' füllen und den aktuellen (sonst den ersten) Datensatz zeigen.
    ''' </summary>
    Private Sub frm_Dateneingabe_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when Hide() is called in btn_zurück_Click; only the change to
        ' visible reloads anything.
        If Not Visible Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' While flag_Datensatz_setzen is True, the TextChanged, Leave and CheckedChanged handlers
        ' return at once, so filling lists and controls here writes nothing back into
        ' Erwerber(DS). It is cleared before the grid is filled.
        flag_Datensatz_setzen = True
        Listen_füllen()
        ' Sportfest (Hauptmenü): Startnummer und Riege je Erwerber eingeben
        grp_Sportfest_Modus.Visible = flag_Sportfestmodus_Riegen Or flag_Sportfestmodus_Startnummern

        ToolStripStatusDatenweg.Text = ProgVariablen.PfadDSA_Jahr
        ToolStripStatusNutzer.Text = strLoginNutzer
        ' The defaults are filled only when empty, so a test date or place typed earlier in the
        ' session survives closing and reopening the form. The date keeps only day and month
        ' ("dd.MM."); the year DSA.akt_Jahr is appended wherever it is checked.
        If Vorgabe_Abnahmedatum = "" Then Vorgabe_Abnahmedatum = Now.ToString("dd.MM.")
        If Vorgabe_Abnahmeort = "" Then Vorgabe_Abnahmeort = Kundendaten.Ort
        cbo_Prüfer.Text = Vorgabe_Prüfer

        DaGr_Disziplinen_füllen()
        ClassDSA.Anzahl_Sperren_feststellen()
        flag_Datensatz_setzen = False

        GridErwerber_füllen()
        ' Zeile_DaGr_Erwerber_wählen tries to reselect the current row. If no row ends up
        ' selected, the first row and its record index from column 0 are taken, so DS always
        ' points at a shown record when the table is not empty.
        If DaGr_Erwerber.RowCount > 0 Then
            Zeile_DaGr_Erwerber_wählen()
            If DaGr_Erwerber.SelectedRows.Count = 0 Then
                Zeile_DaGr_Erwerber = 0
                DS = CInt(DaGr_Erwerber.Item(0, 0).Value)
                DaGr_Erwerber.Rows(0).Selected = True
            End If
        Else
            ' Ohne Datensätze wird gleich die Neueingabe angeboten.
            btn_NeuerDatensatz.BackColor = Color.Yellow
        End If
        ' flag_DS_Zwischenspeichern is set before every Datensatz_setzen that comes from choosing
        ' a record, here as in the grid click and after saving a new entry.
        flag_DS_Zwischenspeichern = True
        Datensatz_setzen()
        Gruppen_Reset()
        Familien_prüfen()
        Cursor = Cursors.Default
        ' Activate brings the form to the front after the hidden-to-visible switch, so keyboard
        ' input goes here and not to the main menu.
        Activate()
    End Sub

    ''' <summary>
    ''' Each list is rebuilt from the global arrays every time the form is shown, so entries changed
    ''' elsewhere appear here. For examiners, the combo box and the grid get the same entries in the
    ''' same order, and only slots with a non-empty Kürzel are used.
    ''' </summary>
    Private Sub Listen_füllen()
        Liste_füllen(cbo_Sparte.Items, strSparten, DSA.maxSparten)
        Liste_füllen(cbo_Gruppe1.Items, strGruppe1, DSA.maxGruppe1)
        Liste_füllen(cbo_Gruppe2.Items, strGruppe2, DSA.maxGruppe2)
        Liste_füllen(cbo_Land.Items, strLänder, DSA.maxLänder)
        Liste_füllen(lst_Abnahmeorte_Dateneingabe.Items, Abnahmeorte, maxAbnahmeorte)
        Liste_füllen(cbo_Ort.Items, Abnahmeorte, maxAbnahmeorte)
        cbo_Prüfer.Items.Clear()
        DaGr_Prüfer.Rows.Clear()
        For i = 0 To DSA.maxPrüfer
            If Prüfer(i).Kürzel <> "" Then
                cbo_Prüfer.Items.Add(Prüfer(i).Kürzel)
                DaGr_Prüfer.Rows.Add(Prüfer(i).Kürzel, Prüfer(i).Name, Prüfer(i).Verein, False)
            End If
        Next
        lst_SN.Items.Clear()
        ' These three texts are what lst_SN_MouseUp copies into lbl_Schwimmachweis_durch.
        lst_SN.Items.AddRange({"200m in 11 Minuten", "50m ohne Zeitlimit", "15 Minuten Dauerschwimmen"})
        cbo_Drucker.Items.Clear()
        ' Listing the installed printers can fail when no print system is reachable. The empty
        ' Catch leaves the list with whatever it holds so far, and the form still opens.
        Try
            For Each Dr As String In PrinterSettings.InstalledPrinters
                cbo_Drucker.Items.Add(Dr)
            Next
        Catch ex As Exception
        End Try
        ' The main menu's printer choice is shown here, so both forms start with the same printer.
        cbo_Drucker.Text = frm_Hauptmenü.cbo_Drucker.Text
        tb_Text_für_Laufzettel.Text = Kundendaten.strTextaufLaufzettel
    End Sub

    ''' <summary>
    ''' Copies at most max + 1 entries and skips empty strings. Math.Min keeps the loop inside an
    ''' array shorter than max + 1: with max = 5 and an array of length 3, only indices 0 to 2 are
    ''' read. A missing array leaves the list empty.
    ''' </summary>
    Private Sub Liste_füllen(ByVal Items As IList, ByVal Werte() As String, ByVal max As Integer)
        Items.Clear()
        If Werte Is Nothing Then Exit Sub
        For i = 0 To Math.Min(max, Werte.Length - 1)
            If Werte(i) <> "" Then Items.Add(Werte(i))
        Next
    End Sub

    ''' <summary>
    ''' Der gewählte Drucker gilt für alle Ausdrucke (cbo_Drucker des Hauptmenüs) und wird mit den
    ''' Einstellungen gespeichert; beim nächsten Start setzt das Hauptmenü ihn mit seiner Kalibrierung.
    ''' </summary>
    Private Sub cbo_Drucker_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbo_Drucker.SelectionChangeCommitted
        ' The choice is written back to the main menu and saved at once, so it holds even if the
        ' form is left without btn_zurück.
        Einstellungen.strAkiverDrucker = CStr(cbo_Drucker.SelectedItem)
        frm_Hauptmenü.cbo_Drucker.Text = Einstellungen.strAkiverDrucker
        ClassProgs.Einstellungen_speichern()
    End Sub

    ''' <summary>
    ''' Speichert alles und kehrt ins Hauptmenü zurück.
    ''' </summary>
    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        ' An open new entry is aborted first, so a half-typed record is not saved with the rest.
        ' The save calls below write the year files, and the MK and BJS values are saved only in
        ' their own mode.
        If flag_Neueingabe Then btn_Neueingabe_Abbruch_Click(sender, e)
        Gruppen_Reset()
        DruckHandler_löschen()
        With ClassDSA
            .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
            .Riegen_speichern() ' die Riegen (tb_Riege) liest der Start aus der Riegendatei, nicht aus Persdaten
            If DSA.flag_MK_Modus Then .Sportwerte_MK_speichern()
            If DSA.flag_BJS_Modus Then .Sportwerte_BJS_speichern()
        End With
        DaGr_Disziplinen_speichern()
        ' The change flags are cleared only after everything has been written, so the main menu
        ' sees no unsaved changes.
        flag_PersDaten_Change = False
        flag_Sportwerte_Change = False
        Me.Hide()
        ' The main menu is re-enabled only here, after the form is hidden, and its status line
        ' shows the new count of occupied records.
        frm_Hauptmenü.Enabled = True
        frm_Hauptmenü.ToolStripStatusDS.Text = ("Datensätze: " + CStr(DSA.belegtDaten))
        frm_Hauptmenü.btn_Dateneingabe.BackColor = Color.WhiteSmoke
        frm_Hauptmenü.BringToFront()
    End Sub

    Private Sub btn_ESC_Click(sender As Object, e As EventArgs) Handles btn_ESC.Click
        ' Bricht die Eingabe der Gruppe ab und zeigt den gespeicherten Stand.
        Gruppen_Reset()
        ' Datensatz_Sportwerte_setzen redraws the four groups from Sportwerte(DS), so text typed
        ' into a value field but not taken over is thrown away.
        Datensatz_Sportwerte_setzen()
    End Sub
#End Region

#Region "Tabelle / Suchen"
    Private Sub DaGr_Erwerber_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Erwerber.CellClick
        ' Header clicks (RowIndex -1) are ignored. During a new entry DS points at the record
        ' being typed, so choosing another row is blocked.
        If e.RowIndex < 0 Or flag_Neueingabe Then Exit Sub
        Gruppen_Reset()
        Zeile_DaGr_Erwerber = e.RowIndex
        ' Column 0 holds the index into Erwerber and Sportwerte; the displayed row number and the
        ' record index differ as soon as the table is sorted or filtered.
        DS = CInt(DaGr_Erwerber.Item(0, e.RowIndex).Value)
        flag_DS_Zwischenspeichern = True
        Datensatz_setzen()
        Familien_prüfen()
    End Sub

    Private Sub DaGr_Erwerber_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Erwerber.ColumnHeaderMouseClick
        ' The clicked column and its header text become the sort key and are shown in
        ' lbl_Spalte_Sortierung before the current row is selected again.
        Spalte_Grid_erwerber = e.ColumnIndex
        strSortierung = DaGr_Erwerber.Columns(e.ColumnIndex).HeaderText
        lbl_Spalte_Sortierung.Text = strSortierung
        Zeile_DaGr_Erwerber_wählen()
    End Sub

    Private Sub tb_Suchen_TextChanged(sender As Object, e As EventArgs) Handles tb_Suchen.TextChanged
        ' Ignored while the form is being filled. The trimmed text becomes the search term and the
        ' filter, the reset button turns green while a term is set, and the first matching row
        ' becomes the current record. With no match, DS and the shown record stay unchanged.
        If flag_Datensatz_setzen Then Exit Sub
        strSuchbegriff = Trim(tb_Suchen.Text)
        strSuchbegriff_Filter = strSuchbegriff
        GridErwerber_füllen()
        btn_Reset_Grid_Erwerber.BackColor = IIf(strSuchbegriff = "", Color.WhiteSmoke, Color.LightGreen)
        If DaGr_Erwerber.RowCount > 0 Then
            Zeile_DaGr_Erwerber = 0
            DS = CInt(DaGr_Erwerber.Item(0, 0).Value)
            DaGr_Erwerber.Rows(0).Selected = True
            Datensatz_setzen()
        End If
    End Sub

    ''' <summary>
    ''' Die Tabelle (und die Listen aus ihr) zeigt nur Urkundeninhaber, solange der Haken gesetzt ist.
    ''' </summary>
    Private Sub chk_nurUrkundenInhaber_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_nurUrkundenInhaber.MouseUp
        ' MouseUp, not CheckedChanged, so the table is refilled only when the box is clicked and
        ' not when code sets Checked.
        GridErwerber_füllen()
        Zeile_DaGr_Erwerber_wählen()
    End Sub

    Private Sub btn_Reset_Grid_Erwerber_Click(sender As Object, e As EventArgs) Handles btn_Reset_Grid_Erwerber.Click
        GridErwerber_Reset()
    End Sub

    Private Sub lbl_Info_Bedienung_Grid_Click(sender As Object, e As EventArgs) Handles lbl_Info_Bedienung_Grid.Click
        Hilfe_anzeigen("Tabelle")
    End Sub
#End Region

#Region "Neuer Datensatz"
    ''' <summary>
    ''' Prüft Nachname und Geburtsdatum, übernimmt die Felder, setzt Alter und AK und speichert.
    ''' </summary>
    Private Sub btn_Neueingabe_speichern_Click(sender As Object, e As EventArgs) Handles btn_Neueingabe_speichern.Click
        ' A blank name is refused, and so is any "|". A Nachname of "|" is what all handlers of
        ' this form test to skip a record.
        If Trim(tb_Nachname.Text) = "" Or tb_Nachname.Text.Contains("|") Then
            tb_Nachname.BackColor = Color.Yellow
            Beep()
            MsgBox("Ein Nachname ist zwingend erforderlich", MsgBoxStyle.Critical, strPI)
            tb_Nachname.Focus()
            Exit Sub
        End If
        ' FuncGeburtstag_prüfen shows its own message; here the field is only marked and focused.
        If Not FuncGeburtstag_prüfen(tb_Geburtstag.Text) Then
            tb_Geburtstag.BackColor = Color.Yellow
            tb_Geburtstag.Focus()
            Exit Sub
        End If
        ' Val reads leading digits only, so an empty box gives 0, which always passes as "no start
        ' number".
        If Not FuncStartNr_prüfen(CInt(Val(tb_StartNr.Text))) Then
            tb_StartNr.BackColor = Color.Yellow
            tb_StartNr.Focus()
            Exit Sub
        End If
        ' Personendaten_übernehmen writes into Erwerber(DS). It converts the birth date with
        ' CDate, which the check above makes possible.
        Personendaten_übernehmen()
        With Erwerber(DS)
            .Flag_DS_gelöscht = False
            .dtÄnderung = Now
            .Nutzer = strLoginNutzer
            ' A new record starts active and unlocked.
            .byaktiv = 1
            .byGesperrt = 0
        End With
        ' Alter_setzen runs after the fields are copied, because it reads dtGeburt and
        ' byGeschlecht of Erwerber(DS).
        Alter_setzen()
        If DSA.flag_MK_Modus Then ClassDSA.MK_Disziplinen_setzen(DS)   ' die MK-Disziplinen seiner AK, wie beim Anlegen des Mehrkampfs
        ' belegtDaten counts occupied records; DS_entfernen decreases it again and the main menu
        ' shows it.
        DSA.belegtDaten += 1
        ' The Sparte and groups of this entry are kept as defaults for the next new record.
        Vorgabe_Sparte = cbo_Sparte.Text
        Vorgabe_Gruppe1 = cbo_Gruppe1.Text
        Vorgabe_Gruppe2 = cbo_Gruppe2.Text
        With ClassDSA
            .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        End With
        ' The new record's index is kept aside and written back to DS after Neueingabe_beenden, so
        ' the form ends on the record that was just saved.
        Dim neuerDS As Integer = DS
        ' Die Abbruch-Routine stellt die Maske wieder her; der Datensatz bleibt gespeichert.
        zwDS = neuerDS
        Neueingabe_beenden()
        DS = neuerDS
        ' The table is reset to all records so the new record is in it and can be selected.
        GridErwerber_Reset()
        flag_DS_Zwischenspeichern = True
        Datensatz_setzen()
        Familien_prüfen()
    End Sub

    ''' <summary>
    ''' Maske nach der Neueingabe zurücksetzen (wie btn_Neueingabe_Abbruch_Click, ohne Löschen).
    ''' </summary>
    Private Sub Neueingabe_beenden()
        ' Ends a new entry without deleting: address and group fields leave the tab order again,
        ' the menus come back (import and export only in DSA mode) and the grid and group buttons
        ' return. The yellow marks of a failed check are cleared.
        flag_Neueingabe = False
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
        grp_Sportwerte.Enabled = True
        grp_SchalterNeueingabe.Visible = False
        grp_Schalter.Enabled = True
        DaGr_Erwerber.Visible = True
        tb_Nachname.BackColor = Color.White
        tb_Geburtstag.BackColor = Color.White
        btn_NeuerDatensatz.BackColor = Color.WhiteSmoke
    End Sub

    Private Function FuncGeburtstag_prüfen(ByVal Text As String) As Boolean
        ' IsDate is tested first, so CDate never sees an unreadable text. The year must be after
        ' 1900 and the date not in the future: a birth date in 1900 itself is refused. Parsing
        ' follows the current culture.
        If IsDate(Text) AndAlso CDate(Text).Year > 1900 AndAlso CDate(Text) <= Now Then Return True
        Beep()
        MsgBox("Kein gültiges Geburtsdatum (TT.MM.JJJJ)", MsgBoxStyle.Critical, strPI)
        Return False
    End Function

    ''' <summary>
    ''' Eine Startnummer darf nur ein Datensatz haben (0 = keine).
    ''' </summary>
    Private Function FuncStartNr_prüfen(ByVal Nr As Integer) As Boolean
        ' Numbers of 0 or below mean "none" and always pass. Every slot up to maxDimDaten is
        ' scanned, skipping the record itself and "|" slots. For example, if number 12 belongs to
        ' slot 7, record 3 is refused with that name, while record 7 keeps its own 12.
        If Nr > 0 Then
            For i = 0 To DSA.maxDimDaten
                If i <> DS And Erwerber(i).Nachname <> "|" And Erwerber(i).intStNr = Nr Then
                    Beep()
                    MsgBox("Die Startnummer " & Nr & " ist schon vergeben an" & lf2 & Erwerber(i).Nachname & ", " & Erwerber(i).Vorname, MsgBoxStyle.Exclamation, strPI)
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies every person field of the form into Erwerber(DS) for a new record. Empty Sparte and
    ''' groups get fixed default names, so lists and groupings never see an empty entry.
    ''' </summary>
    Private Sub Personendaten_übernehmen()
        With Erwerber(DS)
            .Nachname = Trim(tb_Nachname.Text)
            .Vorname = Trim(tb_Vorname.Text)
            .Titel = cbo_Anrede.Text
            .dtGeburt = CDate(tb_Geburtstag.Text)
            .Sparte = Trim(cbo_Sparte.Text)
            .Gruppe1 = Trim(cbo_Gruppe1.Text)
            .Gruppe2 = Trim(cbo_Gruppe2.Text)
            .Ort = Trim(cbo_Ort.Text)
            .Weg = Trim(tb_Weg.Text)
            .Telefon = Trim(tb_Telefon.Text)
            .EMail = Trim(tb_EMail.Text)
            .Land = cbo_Land.Text
            .Bemerkung = tb_Bemerkung.Text
            .Bemerkung_intern = tb_Bemerkung_intern.Text
            .Klasse = Trim(tb_Klasse.Text)
            ' Startnummer und Riege (Sportfest): tb_StartNr_Validating und tb_Riege_Leave lassen den neuen Datensatz aus
            .intStNr = CInt(Val(tb_StartNr.Text))
            ' Riege_übernehmen also writes into Erwerber(DS) and limits the squad to 255.
            Riege_übernehmen()
            If .Sparte = "" Then .Sparte = "Ohne Zuordnung"
            If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"
            If .Gruppe2 = "" Then .Gruppe2 = "Ohne Gruppe"
        End With
    End Sub

    ''' <summary>
    ''' Alter = DSA-Jahr minus Geburtsjahr, daraus AK (ClsDSA.ByAK_feststellen/StrAK_feststellen).
    ''' </summary>
    Private Sub Alter_setzen()
        ' Age is the DSA year minus the birth year, whatever the birthday: someone born in
        ' akt_Jahr - 15 counts as 15 for the whole year. The age class number comes from the age,
        ' and its text also depends on byGeschlecht. Wertedatei_zum_DS_setzen runs last, so it
        ' sees the new class.
        With Erwerber(DS)
            .intAlter = DSA.akt_Jahr - .dtGeburt.Year
            .byAK = ClassDSA.ByAK_feststellen(.intAlter)
            .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
            lb_Alter.Text = .intAlter
            lbl_AK.Text = .AK
        End With
        ClassDSA.Wertedatei_zum_DS_setzen(DS)
    End Sub
#End Region

#Region "Personendaten"
    Private Sub Personenfeld_Enter(sender As Object, e As EventArgs) Handles tb_Vorname.Enter, tb_Geburtstag.Enter, cbo_Sparte.Enter,
            cbo_Gruppe1.Enter, cbo_Gruppe2.Enter, cbo_Ort.Enter, tb_Weg.Enter, tb_Telefon.Enter, tb_EMail.Enter, cbo_Land.Enter,
            tb_Bemerkung.Enter, tb_Bemerkung_intern.Enter, tb_Klasse.Enter, tb_ID_DOSB.Enter, tb_ID_DSA.Enter, tb_UrkNr.Enter,
            tb_Nachname.Enter, cbo_Anrede.Enter
        ' Yellow marks the field that has the focus; the Leave handlers set it back to white.
        CType(sender, Control).BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Verlassen eines Personenfeldes: Wert in Erwerber(DS) übernehmen (nicht während der
    ''' Neueingabe, dort speichert btn_Neueingabe_speichern).
    ''' </summary>
    Private Sub Personenfeld_Leave(sender As Object, e As EventArgs) Handles tb_Nachname.Leave, tb_Vorname.Leave, cbo_Sparte.Leave,
            cbo_Gruppe1.Leave, cbo_Gruppe2.Leave, cbo_Ort.Leave, tb_Weg.Leave, tb_Telefon.Leave, tb_EMail.Leave, cbo_Land.Leave,
            tb_Bemerkung.Leave, tb_Bemerkung_intern.Leave, tb_Klasse.Leave, tb_UrkNr.Leave, cbo_Anrede.Leave, tb_ID_DSA.Leave
        ' Edits of an existing record are written on leaving any person field; during a new entry
        ' or while the form is filling, nothing is written.
        CType(sender, Control).BackColor = Color.White
        If flag_Neueingabe Or flag_Datensatz_setzen Then Exit Sub
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        With Erwerber(DS)
            ' Concatenating all fields before and after gives one cheap comparison: if the Vorname
            ' changes from "Ann" to "Anna", the two strings differ and Datensatz_Change_prüfen
            ' runs. Leaving a field without a change does nothing more.
            Dim alt As String = .Nachname & .Vorname & .Titel & .Sparte & .Gruppe1 & .Gruppe2 & .Ort & .Weg & .Telefon & .EMail & .Land & .Bemerkung & .Bemerkung_intern & .Klasse & .UrkNr & .strID_DOSB
            ' A cleared name box does not overwrite the stored Nachname, so a record keeps a name
            ' and never becomes "|".
            If Trim(tb_Nachname.Text) <> "" Then .Nachname = Trim(tb_Nachname.Text)
            .Vorname = Trim(tb_Vorname.Text)
            .Titel = cbo_Anrede.Text
            .Sparte = Trim(cbo_Sparte.Text)
            .Gruppe1 = Trim(cbo_Gruppe1.Text)
            .Gruppe2 = Trim(cbo_Gruppe2.Text)
            .Ort = Trim(cbo_Ort.Text)
            .Weg = Trim(tb_Weg.Text)
            .Telefon = Trim(tb_Telefon.Text)
            .EMail = Trim(tb_EMail.Text)
            .Land = cbo_Land.Text
            .Bemerkung = tb_Bemerkung.Text
            .Bemerkung_intern = tb_Bemerkung_intern.Text
            .Klasse = Trim(tb_Klasse.Text)
            .UrkNr = Trim(tb_UrkNr.Text)
            ' strID_DOSB takes the text of tb_ID_DSA; the numeric intID_DOSB comes from tb_ID_DOSB
            ' in tb_ID_DOSB_Leave.
            .strID_DOSB = Trim(tb_ID_DSA.Text)
            If alt <> .Nachname & .Vorname & .Titel & .Sparte & .Gruppe1 & .Gruppe2 & .Ort & .Weg & .Telefon & .EMail & .Land & .Bemerkung & .Bemerkung_intern & .Klasse & .UrkNr & .strID_DOSB Then
                Datensatz_Change_prüfen()
            End If
        End With
    End Sub

    Private Sub tb_Klasse_Click(sender As Object, e As EventArgs) Handles tb_Klasse.Click
        ' Selecting everything on click lets a new class replace the old one by typing.
        tb_Klasse.SelectAll()
    End Sub

    ''' <summary>
    ''' Geburtsdatum: Alter und Altersklasse folgen; die Sportwerte bleiben, ihre Stufen werden
    ''' mit den Werten der neuen AK neu bestimmt.
    ''' </summary>
    Private Sub tb_Geburtstag_Leave(sender As Object, e As EventArgs) Handles tb_Geburtstag.Leave
        ' An empty box leaves the stored date alone. An invalid date is marked yellow and not
        ' stored, but the focus still moves on because this is Leave, not Validating.
        tb_Geburtstag.BackColor = Color.White
        If flag_Datensatz_setzen Then Exit Sub
        If tb_Geburtstag.Text = "" Then Exit Sub
        If Not FuncGeburtstag_prüfen(tb_Geburtstag.Text) Then
            tb_Geburtstag.BackColor = Color.Yellow
            Exit Sub
        End If
        ' During a new entry, age and age class are shown at once so the class label is right
        ' before saving. There are no values yet, so stages are not touched.
        If flag_Neueingabe Then
            Erwerber(DS).dtGeburt = CDate(tb_Geburtstag.Text)
            Alter_setzen()
            Exit Sub
        End If
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' Only a real change recomputes age, class and the stages of all four groups; leaving the
        ' field with the same date does nothing.
        If Erwerber(DS).dtGeburt = CDate(tb_Geburtstag.Text) Then Exit Sub
        Erwerber(DS).dtGeburt = CDate(tb_Geburtstag.Text)
        Alter_setzen()
        Stufen_neu_bestimmen()
        Datensatz_Change_prüfen()
    End Sub

    ''' <summary>
    ''' Geschlecht wechseln (0 = W, 1 = M): AK-Text und Stufen folgen der anderen Tabelle.
    ''' </summary>
    Private Sub btn_Geschlecht_Click(sender As Object, e As EventArgs) Handles btn_Geschlecht.Click
        ' During a new entry the record may still carry "|", so the toggle is allowed there.
        ' byGeschlecht flips between 0 and 1; the icon and the class text follow. The stages are
        ' recomputed only for stored records.
        If Erwerber(DS).Nachname = "|" And Not flag_Neueingabe Then Exit Sub
        With Erwerber(DS)
            If .byGeschlecht = 1 Then .byGeschlecht = 0 Else .byGeschlecht = 1
            If .byGeschlecht = 1 Then btn_Geschlecht.ImageKey = "mann_48x48.ico" Else btn_Geschlecht.ImageKey = "frau_48x48.ico"
            .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
            lbl_AK.Text = .AK
        End With
        If flag_Neueingabe Then Exit Sub
        Stufen_neu_bestimmen()
        Datensatz_Change_prüfen()
    End Sub

    ''' <summary>
    ''' Bestimmt die Stufen der vier Gruppen mit den Werten des Datensatzes neu (wie die
    ''' Datenüberprüfung) und danach die Urkunde.
    ''' </summary>
    Private Sub Stufen_neu_bestimmen()
        ' Only DSA mode has stages. The value file for the record's current class is loaded first,
        ' so each group is measured against the thresholds of the new age, sex or class. The
        ' certificate is then checked again and the groups redrawn.
        If Not DSA.flag_DSA_Modus Then Exit Sub
        ClassDSA.Wertedatei_zum_DS_setzen(DS)
        With Sportwerte(DS)
            .byStufe1 = FuncStufe_neu(.Disziplin1, .Wert1, .intDisziplinNr1, .byStufe1)
            .byStufe2 = FuncStufe_neu(.Disziplin2, .Wert2, .intDisziplinNr2, .byStufe2)
            .byStufe3 = FuncStufe_neu(.Disziplin3, .Wert3, .intDisziplinNr3, .byStufe3)
            .byStufe4 = FuncStufe_neu(.Disziplin4, .Wert4, .intDisziplinNr4, .byStufe4)
        End With
        Urkunde_prüfen(DS)
        Datensatz_Sportwerte_setzen()
    End Sub

    Private Function FuncStufe_neu(ByVal Disziplin As String, ByVal Wert As String, ByVal Nr As Integer, ByVal Stufe As Byte) As Byte
        ' An empty group or the value "Ausgl." keeps its old stage.
        If Disziplin = "" Or Wert = "Ausgl." Then Return Stufe
        ' Disciplines numbered 50 to 98 within each hundred always give 3, as in
        ' FuncWert_übernehmen: 1253 has remainder 53 and gives 3, while 1299 has remainder 99 and
        ' is checked normally.
        If Nr Mod 100 >= 50 And Nr Mod 100 < 99 Then Return 3
        ' Daten_Disziplin_setzen loads strBronze and the other limits for this discipline; it must
        ' come before the "x" test and the stage check. A discipline marked "x" for the class
        ' keeps its stage rather than being set to 0.
        ClassDSA.Daten_Disziplin_setzen(Disziplin)
        If strBronze = "x" Then Return Stufe
        Return ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
    End Function

    Private Sub btn_Sperre_Click(sender As Object, e As EventArgs) Handles btn_Sperre.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        With Erwerber(DS)
            ' The lock toggles between 0 and 1 and is copied into the lock field of each active
            ' mode. The count of locked records is then recounted.
            If .byGesperrt = 1 Then .byGesperrt = 0 Else .byGesperrt = 1
            If DSA.flag_DSA_Modus Then .byDSAgesperrt = .byGesperrt
            If DSA.flag_BJS_Modus Then .byBJSgesperrt = .byGesperrt
            If DSA.flag_MK_Modus Then .byMKgesperrt = .byGesperrt
            If .byGesperrt = 1 Then btn_Sperre.ImageKey = "gesperrt48.ico" Else btn_Sperre.ImageKey = "frei48.ico"
        End With
        ClassDSA.Anzahl_Sperren_feststellen()
        Datensatz_Change_prüfen()
    End Sub

    Private Sub chk_Personen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Datenweitergabesperre.CheckedChanged,
            chk_Fotosperre.CheckedChanged, chk_Beh_Gutachten.CheckedChanged, chk_Beh_Endopass.Click
        ' One handler for three CheckedChanged events and the Click of the Endopass box. All four
        ' flags are copied from the boxes each time; while a record is being loaded nothing is
        ' written.
        If flag_Datensatz_setzen Or Erwerber(DS).Nachname = "|" Then Exit Sub
        With Erwerber(DS)
            .flag_Datenweitergabesperre = chk_Datenweitergabesperre.Checked
            .flag_Fotosperre = chk_Fotosperre.Checked
            .flag_beh_Gutachten = chk_Beh_Gutachten.Checked
            .flag_beh_EndoPass = chk_Beh_Endopass.Checked
        End With
        Datensatz_Change_prüfen()
    End Sub

    Private Sub tb_Zahl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_ID_DOSB.KeyPress, tb_Riege.KeyPress, tb_StartNr.KeyPress
        ' Nur Ziffern und Rücktaste
        If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> ChrW(8) Then e.Handled = True
    End Sub

    Private Sub tb_ID_DOSB_Leave(sender As Object, e As EventArgs) Handles tb_ID_DOSB.Leave
        tb_ID_DOSB.BackColor = Color.White
        If flag_Datensatz_setzen Or Erwerber(DS).Nachname = "|" Then Exit Sub
        ' Val of an empty box gives 0, which is stored as "no ID".
        Erwerber(DS).intID_DOSB = CInt(Val(tb_ID_DOSB.Text))
        Datensatz_Change_prüfen()
    End Sub

    ''' <summary>
    ''' Wired to MouseUp of the squad box and MouseDown of the start number box; both select all so
    ''' typing replaces the old number.
    ''' </summary>
    Private Sub tb_Riege_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_Riege.MouseUp, tb_StartNr.MouseDown
        CType(sender, TextBox).BackColor = Color.Yellow
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub tb_Riege_Leave(sender As Object, e As EventArgs) Handles tb_Riege.Leave
        tb_Riege.BackColor = Color.White
        If flag_Datensatz_setzen Or Erwerber(DS).Nachname = "|" Then Exit Sub
        Riege_übernehmen()
        Datensatz_Change_prüfen()
    End Sub

    Private Sub Riege_übernehmen()
        ' intRiege wird als Byte gespeichert (höchstens 255)
        If Val(tb_Riege.Text) > 255 Then tb_Riege.Text = "255"
        Erwerber(DS).intRiege = CInt(Val(tb_Riege.Text))
    End Sub

    Private Sub tb_StartNr_Validating(sender As Object, e As CancelEventArgs) Handles tb_StartNr.Validating
        tb_StartNr.BackColor = Color.White
        ' Skipped while loading and for "|" records, which also covers a new record not yet named.
        If flag_Datensatz_setzen Or Erwerber(DS).Nachname = "|" Then Exit Sub
        Dim Nr As Integer = CInt(Val(tb_StartNr.Text))
        If Not FuncStartNr_prüfen(Nr) Then
            ' e.Cancel keeps the focus in the box until the number is unique or 0. The abort
            ' buttons still work because they do not validate.
            e.Cancel = True
            Exit Sub
        End If
        Erwerber(DS).intStNr = Nr
        Datensatz_Change_prüfen()
    End Sub

    Private Sub lbl_Gruppe_add_Click(sender As Object, e As EventArgs) Handles lbl_Sparte_add.Click, lbl_Gruppe1_add.Click, lbl_Gruppe2_add.Click
        ' "-" (Tooltip "aus Auflistung löschen"): den gewählten Eintrag aus der Auswahlliste und ihrer Datei löschen.
        Dim cbo As ComboBox = cbo_Sparte
        ' The sender decides which list is changed; anything else counts as cbo_Sparte. With
        ' nothing selected, nothing is removed.
        If sender Is lbl_Gruppe1_add Then cbo = cbo_Gruppe1
        If sender Is lbl_Gruppe2_add Then cbo = cbo_Gruppe2
        If cbo.SelectedIndex < 0 Then Exit Sub
        cbo.Items.RemoveAt(cbo.SelectedIndex)
        Auswahlliste_speichern(cbo)
    End Sub

    ''' <summary>
    ''' Ein neuer Name im Feld kommt beim Verlassen in die Auswahlliste und ihre Datei (Riegen nach Sparte brauchen ihn).
    ''' </summary>
    Private Sub cbo_Gruppe_Leave(sender As Object, e As EventArgs) Handles cbo_Sparte.Leave, cbo_Gruppe1.Leave, cbo_Gruppe2.Leave
        ' A new name is added only when it is non-blank and not already in the list. Contains
        ' compares exactly, so "Verein" and "verein" would both be kept.
        Dim cbo As ComboBox = CType(sender, ComboBox)
        Dim s As String = Trim(cbo.Text)
        If s = "" Or cbo.Items.Contains(s) Then Exit Sub
        cbo.Items.Add(s)
        Auswahlliste_speichern(cbo)
    End Sub

    ''' <summary>Die Einträge der Auswahlliste werden strSparten, strGruppe1 oder strGruppe2 und deren Datei.</summary>
    Private Sub Auswahlliste_speichern(cbo As ComboBox)
        ' The max value becomes Count - 1, and the items are copied over the start of the array,
        ' which must have room for all of them. Entries past the new count stay in the array but
        ' are not read: after removing one of five, max is 3 and slot 4 is ignored by
        ' Liste_füllen.
        If cbo Is cbo_Sparte Then
            DSA.maxSparten = cbo.Items.Count - 1
            cbo.Items.CopyTo(strSparten, 0)
            ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
        ElseIf cbo Is cbo_Gruppe1 Then
            DSA.maxGruppe1 = cbo.Items.Count - 1
            cbo.Items.CopyTo(strGruppe1, 0)
            ClassDSA.Gruppe1_speichern(ProgVariablen.PfadDaten)
        Else
            DSA.maxGruppe2 = cbo.Items.Count - 1
            cbo.Items.CopyTo(strGruppe2, 0)
            ClassDSA.Gruppe2_speichern(ProgVariablen.PfadDaten)
        End If
    End Sub

    Private Sub lbl_Ort_add_Click(sender As Object, e As EventArgs) Handles lbl_Ort_add.Click
        ' "-": Ort aus der Auswahlliste und aus Abnahmeorte.txt löschen
        If cbo_Ort.SelectedIndex < 0 Then Exit Sub
        cbo_Ort.Items.RemoveAt(cbo_Ort.SelectedIndex)
        ' Same scheme as Auswahlliste_speichern for the places; lst_Abnahmeorte_Dateneingabe keeps
        ' its old entries until the next Listen_füllen.
        maxAbnahmeorte = cbo_Ort.Items.Count - 1
        cbo_Ort.Items.CopyTo(Abnahmeorte, 0)
        ClassDSA.Orte_speichern(ProgVariablen.PfadDaten)
    End Sub

    Private Sub lbl_Hilfe_Click(sender As Object, e As EventArgs) Handles lbl_Hilfe_DOSB_ID.Click, lbl_Hilfe_familienwertung.Click,
            lbl_Info_Adressdaten.Click, cmd_Hilfe_behindert.Click, btn_Hilfe_Brief.Click, btn_Hilfe_tauschen.Click, Label72.Click,
            HilfeToolStripMenuItem.Click, HilfeFürDieseFunktionToolStripMenuItem.Click
        ' Each help source has its own topic; btn_Hilfe_tauschen and the two menu items use the
        ' default topic "Dateneingabe".
        Dim Thema As String = "Dateneingabe"
        If sender Is lbl_Hilfe_familienwertung Then Thema = "67"
        If sender Is lbl_Info_Adressdaten Then Thema = "55"
        If sender Is cmd_Hilfe_behindert Then Thema = "Behinderte"
        If sender Is lbl_Hilfe_DOSB_ID Then Thema = "DOSB"
        If sender Is btn_Hilfe_Brief Then Thema = "Brief"
        If sender Is Label72 Then Thema = "E-Mail"
        Hilfe_anzeigen(Thema)
    End Sub
#End Region

#Region "Sportwerte je Gruppe"
    ''' <summary>
    ''' Gruppe wählen: die Disziplinen der Gruppe, die für Geschlecht und AK zugelassen sind,
    ''' werden zur Auswahl gezeigt.
    ''' </summary>
    Private Sub lbl_Gruppe_Click(sender As Object, e As EventArgs) Handles lbl_Gruppe1.Click, lbl_Gruppe2.Click, lbl_Gruppe3.Click, lbl_Gruppe4.Click,
            lbl_Disziplin1.Click, lbl_Disziplin2.Click, lbl_Disziplin3.Click, lbl_Disziplin4.Click
        ' The handler is wired only to the eight group and discipline labels, so Gr is always 1 to
        ' 4.
        Dim Gr As Byte
        If sender Is lbl_Gruppe1 Or sender Is lbl_Disziplin1 Then Gr = 1
        If sender Is lbl_Gruppe2 Or sender Is lbl_Disziplin2 Then Gr = 2
        If sender Is lbl_Gruppe3 Or sender Is lbl_Disziplin3 Then Gr = 3
        If sender Is lbl_Gruppe4 Or sender Is lbl_Disziplin4 Then Gr = 4
        Gruppe_wählen(Gr)
    End Sub

    Private Sub Gruppe_wählen(ByVal Gr As Byte)
        ' Groups can be chosen only for a stored record in DSA mode. Gruppen_Reset first ends any
        ' group that is still open.
        If flag_Neueingabe Or Erwerber(DS).Nachname = "|" Then Exit Sub
        If Not DSA.flag_DSA_Modus Then Exit Sub
        Gruppen_Reset()
        Gruppe = Gr
        flag_Sportwerte_Eingabe = True
        ClassDSA.Wertedatei_zum_DS_setzen(DS)
        Dim GS As Byte = Erwerber(DS).byGeschlecht
        lst_Disziplinen.Items.Clear()
        ' The list shows the disciplines of the record's sex in group Gr, leaving out empty names,
        ' "durch Verband" and any discipline whose bronze condition for the record's class is "x".
        For d = 0 To maxDisziplinen(GS)
            If byGruppe(GS, d) = Gr And strSportDisziplin(GS, d) <> "" And strSportDisziplin(GS, d) <> "durch Verband" Then
                If Trim(strBedingungBronze(GS, d, Erwerber(DS).byAK)) <> "x" Then
                    lst_Disziplinen.Items.Add(strSportDisziplin(GS, d))
                End If
            End If
        Next
        byAnzahl_Disziplinen_inderGruppe = lst_Disziplinen.Items.Count
        ' The group's stored discipline, value and stage are kept in the zw fields, so
        ' FuncWert_übernehmen can tell an unchanged or worse value, and Disziplin_wählen can show
        ' the old value again.
        With Sportwerte(DS)
            Select Case Gr
                Case 1 : zwstrDisziplin = .Disziplin1 : zwstrWerte = .Wert1 : zwbyStufe = .byStufe1 : lbl_Disziplin1.BackColor = Color.Yellow
                Case 2 : zwstrDisziplin = .Disziplin2 : zwstrWerte = .Wert2 : zwbyStufe = .byStufe2 : lbl_Disziplin2.BackColor = Color.Yellow
                Case 3 : zwstrDisziplin = .Disziplin3 : zwstrWerte = .Wert3 : zwbyStufe = .byStufe3 : lbl_Disziplin3.BackColor = Color.Yellow
                Case 4 : zwstrDisziplin = .Disziplin4 : zwstrWerte = .Wert4 : zwbyStufe = .byStufe4 : lbl_Disziplin4.BackColor = Color.Yellow
            End Select
        End With
        ' With no permitted discipline, the group is closed again after the message.
        If byAnzahl_Disziplinen_inderGruppe = 0 Then
            Beep()
            MsgBox("Für diese Altersklasse sind in der Gruppe " & Gr & " keine Disziplinen vorhanden.", MsgBoxStyle.Information, strPI)
            Gruppen_Reset()
            Exit Sub
        End If
        With Werte_Label(Gr)
            ' The list opens under the four discipline labels, with the width of the chosen label.
            ' Its height follows the item count, capped at 220: 5 items of 16 pixels give 86, and
            ' 20 items would give 326 and are cut to 220 with a scroll bar.
            lst_Disziplinen.Bounds = New Rectangle(.Left, lbl_Disziplin4.Bottom + 2, .Width,
                                                   Math.Min(lst_Disziplinen.Items.Count * lst_Disziplinen.ItemHeight + 6, 220))
        End With
        lst_Disziplinen.Visible = True
        lst_Disziplinen.BringToFront()
        lst_Disziplinen.Focus()
    End Sub

    ''' <summary>
    ''' Disziplin gewählt: Maske des Wertes setzen und das Wertfeld der Gruppe freigeben.
    ''' </summary>
    Private Sub lst_Disziplinen_MouseUp(sender As Object, e As MouseEventArgs) Handles lst_Disziplinen.MouseUp
        If lst_Disziplinen.SelectedIndex < 0 Or Gruppe = 0 Then Exit Sub
        Disziplin_wählen(CStr(lst_Disziplinen.SelectedItem))
    End Sub

    Private Sub lst_Disziplinen_KeyDown(sender As Object, e As KeyEventArgs) Handles lst_Disziplinen.KeyDown
        ' Enter picks the selected discipline like a click, and Escape works like the ESC button.
        If e.KeyCode = Keys.Enter And lst_Disziplinen.SelectedIndex >= 0 And Gruppe > 0 Then Disziplin_wählen(CStr(lst_Disziplinen.SelectedItem))
        If e.KeyCode = Keys.Escape Then btn_ESC.PerformClick()
    End Sub

    Private Sub Disziplin_wählen(ByVal Disziplin As String)
        strDisziplin = Disziplin
        ' Daten_Disziplin_setzen sets the limits, the operator, the input mask textformat and
        ' DisziplinNr. The number is kept in zwintDisziplinNr because later loads overwrite the
        ' global DisziplinNr.
        ClassDSA.Daten_Disziplin_setzen(Disziplin)
        zwintDisziplinNr = DisziplinNr
        lst_Disziplinen.Visible = False
        lbl_aktuelle_Disziplin.Text = Disziplin & ":  Br. " & strOperator & "= " & strBronze & "   Si. " & strOperator & "= " & strSilber & "   Go. " & strOperator & "= " & strGold
        lbl_aktuelle_Disziplin.Visible = True
        Werte_Label(Gruppe).Text = Disziplin
        ' From here on, Enter or leaving the value field checks the value
        ' (Wert_aus_Feld_übernehmen).
        flag_Wert_offen = True
        With Werte_Feld(Gruppe)
            .PromptChar = "0"c
            .Mask = textformat
            .TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
            ' The stored value is shown only when the same discipline is chosen again; any other
            ' discipline starts with an empty field.
            If Disziplin = zwstrDisziplin Then .Text = zwstrWerte Else .Text = ""
            .Enabled = True
            .BackColor = Color.Yellow
            .Focus()
            .SelectAll()
        End With
    End Sub

    Private Function Werte_Feld(ByVal Gr As Byte) As MaskedTextBox
        ' Maps a group to its value field; every number other than 1 to 3 gives field 4.
        ' Datum_Feld and Werte_Label below follow the same rule.
        Select Case Gr
            Case 1 : Return mTb_Werte1
            Case 2 : Return mTb_Werte2
            Case 3 : Return mTb_Werte3
        End Select
        Return mTb_Werte4
    End Function

    Private Function Datum_Feld(ByVal Gr As Byte) As MaskedTextBox
        Select Case Gr
            Case 1 : Return mTB_Abnahmedatum1
            Case 2 : Return mTB_Abnahmedatum2
            Case 3 : Return mTB_Abnahmedatum3
        End Select
        Return mTB_Abnahmedatum4
    End Function

    Private Function Werte_Label(ByVal Gr As Byte) As Label
        Select Case Gr
            Case 1 : Return lbl_Disziplin1
            Case 2 : Return lbl_Disziplin2
            Case 3 : Return lbl_Disziplin3
        End Select
        Return lbl_Disziplin4
    End Function

    Private Sub mTb_Werte_KeyDown(sender As Object, e As KeyEventArgs) Handles mTb_Werte1.KeyDown, mTb_Werte2.KeyDown, mTb_Werte3.KeyDown, mTb_Werte4.KeyDown
        ' Escape clicks ESC, and the handler then returns because the key is not Enter.
        ' SuppressKeyPress stops the Enter from reaching the masked box.
        If e.KeyCode = Keys.Escape Then btn_ESC.PerformClick()
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        ' Only the field of the open group reacts.
        If Gruppe = 0 OrElse sender IsNot Werte_Feld(Gruppe) Then Exit Sub
        ' Gruppe is tested again because taking a worse value over ends in Gruppen_Reset. On
        ' success, the date field of the group opens for input.
        If Wert_aus_Feld_übernehmen() AndAlso Gruppe > 0 Then
            Datum_Feld(Gruppe).Enabled = True
            Datum_Feld(Gruppe).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Der Wert wird geprüft (leer, Bandbreite), die Stufe bestimmt und in Sportwerte(DS)
    ''' geschrieben; danach folgen Schwimmnachweis, Urkunde und die Disziplinentabellen.
    ''' </summary>
    Private Sub mTb_Werte_Validating(sender As Object, e As CancelEventArgs) Handles mTb_Werte1.Validating, mTb_Werte2.Validating, mTb_Werte3.Validating, mTb_Werte4.Validating
        ' Runs when the focus leaves a value field. A refused value cancels the move, so the field
        ' must be corrected or the input aborted with a button that does not validate.
        If Not flag_Sportwerte_Eingabe Or Gruppe = 0 Then Exit Sub
        If sender IsNot Werte_Feld(Gruppe) Then Exit Sub
        If Not Wert_aus_Feld_übernehmen() Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Wert des Feldes der aktuellen Gruppe übernehmen (Enter oder Verlassen des Feldes); ein schon
    ''' übernommener, unveränderter Wert wird nicht noch einmal geprüft.
    ''' </summary>
    ' True von der Wahl der Disziplin bis der Wert der Gruppe übernommen ist
    Private flag_Wert_offen As Boolean

    ''' <summary>
    ''' Returns True when no value is waiting. An unchanged value of the same discipline is accepted
    ''' without a new check. Otherwise flag_Wert_offen drops to False only after a successful
    ''' take-over, so Enter followed by leaving the field checks once, and a refused value is
    ''' checked again next time.
    ''' </summary>
    Private Function Wert_aus_Feld_übernehmen() As Boolean
        If Not flag_Wert_offen Then Return True
        Dim Wert As String = Werte_Feld(Gruppe).Text
        If Wert = zwstrWerte And strDisziplin = zwstrDisziplin Then Return True
        flag_Wert_offen = Not FuncWert_übernehmen(Gruppe, Wert)
        Return Not flag_Wert_offen
    End Function

    Friend Function FuncWert_übernehmen(ByVal Gr As Byte, ByVal Wert As String) As Boolean
        ' With no discipline chosen nothing is stored. The limits are loaded again, because other
        ' calls may have replaced the global thresholds since the choice.
        If strDisziplin = "" Then Return False
        ClassDSA.Daten_Disziplin_setzen(strDisziplin)
        Dim Stufe As Byte
        ' Disciplines numbered 50 to 98 within each hundred skip every value check.
        If zwintDisziplinNr Mod 100 >= 50 And zwintDisziplinNr Mod 100 < 99 Then
            ' Verbandsabzeichen "mit Gewicht": immer Gold
            Stufe = 3
        Else
            ' FuncKeine_Eingabe catches an empty value, and FuncBandbreite_Sportwerte_prüfen
            ' checks the range for textformat.
            If ClassDSA.FuncKeine_Eingabe(Wert) Then
                Beep()
                MsgBox("Bitte einen Wert eingeben.", MsgBoxStyle.Exclamation, strPI)
                Return False
            End If
            If Not ClassDSA.FuncBandbreite_Sportwerte_prüfen(strDisziplin, Wert, textformat) Then Return False
            If strBronze = "x" Then
                Beep()
                MsgBox("Die Disziplin " & strDisziplin & " ist für die Altersklasse " & Erwerber(DS).AK & " nicht zugelassen.", MsgBoxStyle.Exclamation, strPI)
                Return False
            End If
            Stufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
            ' Gleiche Disziplin mit schlechterem Wert: der vorhandene Wert bleibt.
            If strDisziplin = zwstrDisziplin AndAlso FuncWert_schlechter_prüfen(Wert, Stufe) Then
                Werte_Feld(Gr).Text = zwstrWerte
                Gruppen_Reset()
                Return True
            End If
        End If

        ' Date and place come from the defaults, with today's "dd.MM." and the customer's place as
        ' fallbacks; the examiner is whatever cbo_Prüfer shows.
        Dim Datum As String = Vorgabe_Abnahmedatum
        If Datum = "" Then Datum = Now.ToString("dd.MM.")
        Dim Ort As String = Vorgabe_Abnahmeort
        If Ort = "" Then Ort = Kundendaten.Ort
        Dim strPrüfer As String = cbo_Prüfer.Text
        With Sportwerte(DS)
            Select Case Gr
                Case 1
                    .Disziplin1 = strDisziplin : .Wert1 = Wert : .byStufe1 = Stufe : .intDisziplinNr1 = zwintDisziplinNr
                    .Abnahmedatum1 = Datum : .AbnahmeOrt1 = Ort : .Prüfer1 = strPrüfer
                Case 2
                    .Disziplin2 = strDisziplin : .Wert2 = Wert : .byStufe2 = Stufe : .intDisziplinNr2 = zwintDisziplinNr
                    .Abnahmedatum2 = Datum : .AbnahmeOrt2 = Ort : .Prüfer2 = strPrüfer
                Case 3
                    .Disziplin3 = strDisziplin : .Wert3 = Wert : .byStufe3 = Stufe : .intDisziplinNr3 = zwintDisziplinNr
                    .Abnahmedatum3 = Datum : .AbnahmeOrt3 = Ort : .Prüfer3 = strPrüfer
                Case 4
                    .Disziplin4 = strDisziplin : .Wert4 = Wert : .byStufe4 = Stufe : .intDisziplinNr4 = zwintDisziplinNr
                    .Abnahmedatum4 = Datum : .AbnahmeOrt4 = Ort : .Prüfer4 = strPrüfer
            End Select
        End With
        ' The zw fields now hold the new value, so pressing Enter again with the same text is
        ' accepted without another check.
        Datum_Feld(Gr).Text = Datum
        Label_Stufe_setzen(Gr, Stufe)
        zwstrDisziplin = strDisziplin
        zwstrWerte = Wert
        zwbyStufe = Stufe
        flag_Sportwerte_Change = True

        ' Order: swimming proof first, then the certificate on the new stages, then the result is
        ' stored among the tests taken, and the form is redrawn last.
        Schwimmnachweis_prüfen()
        Urkunde_prüfen(DS)
        abgelegte_Disziplinen_speichern(Gr, DS)
        Datensatz_Change_prüfen()
        Datensatz_Sportwerte_setzen()
        Return True
    End Function

    Private Sub mTB_Abnahmedatum_Leave(sender As Object, e As EventArgs) Handles mTB_Abnahmedatum1.Leave, mTB_Abnahmedatum2.Leave, mTB_Abnahmedatum3.Leave, mTB_Abnahmedatum4.Leave
        ' Only the date field of the open group counts, and never while a record is loading.
        If flag_Datensatz_setzen Or Gruppe = 0 Then Exit Sub
        Dim mtb As MaskedTextBox = CType(sender, MaskedTextBox)
        If mtb IsNot Datum_Feld(Gruppe) Then Exit Sub
        ' The field holds day and month only, so the DSA year is appended for the check: "31.02."
        ' plus the year is no date, and the field falls back to the default date.
        If Not IsDate(mtb.Text & DSA.akt_Jahr) Then
            Beep()
            MsgBox("Kein gültiges Datum", MsgBoxStyle.Exclamation, strPI)
            mtb.Text = Vorgabe_Abnahmedatum
            Exit Sub
        End If
        ' A valid date becomes the default for the next values. Gruppen_Reset then closes the
        ' group, which ends the input sequence value, Enter, date.
        Vorgabe_Abnahmedatum = mtb.Text
        With Sportwerte(DS)
            Select Case Gruppe
                Case 1 : .Abnahmedatum1 = mtb.Text
                Case 2 : .Abnahmedatum2 = mtb.Text
                Case 3 : .Abnahmedatum3 = mtb.Text
                Case 4 : .Abnahmedatum4 = mtb.Text
            End Select
        End With
        Gruppen_Reset()
    End Sub

    ''' <summary>
    ''' Prüfer der gewählten Gruppe (lbl_Prüfer1..4) setzen.
    ''' </summary>
    Private Sub DaGr_Prüfer_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Prüfer.CellClick
        ' Gruppe_für_Prüfer names the target; 0 means none is set and the click is ignored.
        If e.RowIndex < 0 Or Gruppe_für_Prüfer = 0 Then Exit Sub
        Dim Kürzel As String = CStr(DaGr_Prüfer.Item(0, e.RowIndex).Value)
        With Sportwerte(DS)
            Select Case Gruppe_für_Prüfer
                Case 1 : .Prüfer1 = Kürzel : lbl_Prüfer1.Text = Kürzel
                Case 2 : .Prüfer2 = Kürzel : lbl_Prüfer2.Text = Kürzel
                Case 3 : .Prüfer3 = Kürzel : lbl_Prüfer3.Text = Kürzel
                Case 4 : .Prüfer4 = Kürzel : lbl_Prüfer4.Text = Kürzel
                ' Target 5 writes to the person record, not to Sportwerte. It returns before
                ' Vorgabe_Prüfer, so choosing the swimming examiner leaves the default examiner
                ' for values unchanged.
                Case 5 ' Prüfer für den Schwimmnachweis (btn_Prüfer_Schwimmnachweis)
                    Erwerber(DS).Prüfer_für_Unterschrift = Kürzel
                    lbl_Prüfer_Schwimmnachweis.Text = Kürzel
                    DaGr_Prüfer.Visible = False
                    Datensatz_Change_prüfen()
                    Exit Sub
            End Select
        End With
        ' A chosen group examiner also becomes the default and is shown in cbo_Prüfer, which
        ' FuncWert_übernehmen reads for the next values.
        Vorgabe_Prüfer = Kürzel
        cbo_Prüfer.Text = Kürzel
        DaGr_Prüfer.Visible = False
        lbl_Prüfer_Weiss_setzen(sender, e)
        flag_Sportwerte_Change = True
        Datensatz_Change_prüfen()
    End Sub

    Private Sub cbo_Prüfer_Enter(sender As Object, e As EventArgs) Handles cbo_Prüfer.Enter
        cbo_Prüfer.BackColor = Color.Yellow
    End Sub

    Private Sub cbo_Prüfer_Leave(sender As Object, e As EventArgs) Handles cbo_Prüfer.Leave
        cbo_Prüfer.BackColor = Color.White
        ' A typed examiner becomes the default, which the form restores into cbo_Prüfer each time
        ' it is shown.
        Vorgabe_Prüfer = cbo_Prüfer.Text
    End Sub

    Private Sub lst_SN_MouseUp(sender As Object, e As MouseEventArgs) Handles lst_SN.MouseUp
        If lst_SN.SelectedIndex < 0 Then Exit Sub
        ' The chosen kind is copied to the label and the list closes before
        ' Schwimmnachweis_Auswahl_übernehmen reads the label.
        lbl_Schwimmachweis_durch.Text = CStr(lst_SN.SelectedItem)
        lst_SN.Visible = False
        lbl_SN_wählen.Text = "SN-Auswahl anzeigen"
        Schwimmnachweis_Auswahl_übernehmen(sender, e)
    End Sub

    ''' <summary>
    ''' Übernimmt den zuletzt gesetzten Schwimmnachweis (SN_Art, SN_Datum) für diesen Datensatz.
    ''' </summary>
    Private Sub btn_SN_setzen_Click(sender As Object, e As EventArgs) Handles btn_SN_setzen.Click
        ' Nothing happens while no kind has been set yet, or for a "|" record.
        If SN_Art = "" Or Erwerber(DS).Nachname = "|" Then Exit Sub
        mTB_SchwimmnachweisDatum.Text = SN_Datum
        lbl_Schwimmachweis_durch.Text = SN_Art
        Schwimmnachweis_Auswahl_übernehmen(sender, e)
    End Sub
#End Region

#Region "Familie / behindert / verbessern"
    Private Sub chk_Familienvertreter_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_Familienvertreter.MouseUp
        ' byFamilie 0 means the record belongs to no family, so the box is ignored.
        If Erwerber(DS).byFamilie = 0 Then Exit Sub
        Erwerber(DS).flag_Familienvertreter = chk_Familienvertreter.Checked
        Datensatz_Change_prüfen()
    End Sub

    Private Sub chk_Familie_markiert_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Familie_markiert.CheckedChanged
        If flag_Datensatz_setzen Or Erwerber(DS).byFamilie = 0 Then Exit Sub
        ' The mark belongs to the whole family, indexed by its number, not to this record; no
        ' change check follows.
        Familie_markiert(Erwerber(DS).byFamilie) = chk_Familie_markiert.Checked
    End Sub

    ''' <summary>
    ''' Wired to Click of the three buttons. The generation is 1 for child, 2 for parents and 3 for
    ''' grandparents, and the family certificate is checked again with it.
    ''' </summary>
    Private Sub rdb_Familienwertung_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Familienwertung_Kind.Click, rdb_Familienwertung_Eltern.Click, rdb_Familienwertung_Großeltern.Click
        If Erwerber(DS).byFamilie = 0 Then Exit Sub
        With Erwerber(DS)
            If rdb_Familienwertung_Kind.Checked Then .byGeneration = 1
            If rdb_Familienwertung_Eltern.Checked Then .byGeneration = 2
            If rdb_Familienwertung_Großeltern.Checked Then .byGeneration = 3
            Urkunde_Familie_prüfen(.byFamilie, DS)
        End With
        Datensatz_Familie_setzen(DS)
        Datensatz_Change_prüfen()
    End Sub

    ''' <summary>
    ''' Behindertenklasse 1..23 (Text des Schalters = strBehindertenklasse); die Wertetabellen der
    ''' Klasse werden gelesen.
    ''' </summary>
    Private Sub rdb_BehKl_MouseUp(sender As Object, e As MouseEventArgs) Handles rdb_behKl_01.MouseUp, rdb_BehKL_02.MouseUp, rdb_BehKl_03.MouseUp,
            rdb_BehKl_04.MouseUp, rdb_BehKl_05.MouseUp, rdb_BehKl_06.MouseUp, rdb_BehKl_07.MouseUp, rdb_BehKl_08.MouseUp, rdb_BehKl_09.MouseUp,
            rdb_BehKl_10.MouseUp, rdb_BehKl_11.MouseUp, rdb_BehKl_12.MouseUp, rdb_BehKl_13.MouseUp, rdb_BehKl_14.MouseUp, rdb_BehKl_15.MouseUp,
            rdb_BehKl_16.MouseUp, rdb_BehKl_17.MouseUp, rdb_BehKl_18.MouseUp, rdb_BehKl_19.MouseUp, rdb_BehKl_20.MouseUp, rdb_BehKl_21.MouseUp,
            rdb_BehKl_22.MouseUp, rdb_BehKl_23.MouseUp
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' The class number is read from the button name from character 10 on: "rdb_BehKl_07" gives
        ' "07", so class 7. All 23 names have this 10-character prefix.
        Dim Klasse As Byte = CByte(Val(CType(sender, RadioButton).Name.Substring(10)))
        With Erwerber(DS)
            ' Clicking the class already set does nothing. Otherwise the value tables of the new
            ' class are read and the stages recomputed against them.
            If .byBehindert = Klasse Then Exit Sub
            .byBehindert = Klasse
            .BehinderungsKlasse = strBehindertenklasse(Klasse)
            strBehKl = .BehinderungsKlasse
            lbl_BehKl.Text = .BehinderungsKlasse
        End With
        WerteDateienDSA_undAKs_einlesen()
        Stufen_neu_bestimmen()
        Datensatz_Change_prüfen()
    End Sub

    Private Sub lbl_Abzeichen_Click(sender As Object, e As EventArgs) Handles lbl_Abzeichen_Ja.Click, lbl_Abzeichen_Nein.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' byKeineAbzeichen is 1 for "Nein" and 0 for "Ja"; the chosen label turns yellow and the
        ' other white.
        Erwerber(DS).byKeineAbzeichen = IIf(sender Is lbl_Abzeichen_Nein, 1, 0)
        lbl_Abzeichen_Ja.BackColor = IIf(sender Is lbl_Abzeichen_Ja, Color.Yellow, Color.White)
        lbl_Abzeichen_Nein.BackColor = IIf(sender Is lbl_Abzeichen_Nein, Color.Yellow, Color.White)
        Datensatz_Change_prüfen()
    End Sub

    Private Sub lbl_bezahlt_Click(sender As Object, e As EventArgs) Handles lbl_bezahlt.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        With Erwerber(DS)
            ' The paid flag toggles and is copied into the order of the same index, so person
            ' record and order stay in step.
            .flag_bezahlt = Not .flag_bezahlt
            Bestellungen(DS).Bezahlt = .flag_bezahlt
            lbl_bezahlt.BackColor = IIf(.flag_bezahlt, Color.LightGreen, Color.White)
        End With
        Datensatz_Change_prüfen()
    End Sub
#End Region

#Region "Löschen"
    Private Sub btn_löschen_aktuellen_DS_Click(sender As Object, e As EventArgs) Handles btn_löschen_aktuellen_DS.Click
        ' Datensatz nur für dieses DSA-Jahr entfernen: gesperrt und aus der Anzeige genommen.
        If MsgBox("Soll " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht werden?",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = MsgBoxResult.No Then Exit Sub
        ' DefaultButton2 makes "No" the default, so Enter alone does not delete.
        DS_entfernen(DS)
        grp_löschen_DS.Visible = False
        Nach_Löschen_anzeigen()
    End Sub

    Private Sub btn_löschen_alle_DS_Click(sender As Object, e As EventArgs) Handles btn_löschen_alle_DS.Click
        If MsgBox("Sollen alle " & DaGr_Erwerber.RowCount & " Datensätze der Tabelle gelöscht werden?",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = MsgBoxResult.No Then Exit Sub
        ' Every record of mylistTabelleDateneingabeDS is removed, taken from its ToArray result.
        For Each xds As Integer In mylistTabelleDateneingabeDS.ToArray
            DS_entfernen(xds)
        Next
        grp_löschen_DS.Visible = False
        Nach_Löschen_anzeigen()
    End Sub

    Private Sub DS_entfernen(ByVal xds As Integer)
        ' The deleted flag is set after the defaults, so the record ends marked as deleted
        ' whatever the defaults hold. The record is also removed from the table of all
        ' disciplines.
        ClassDSA.Erwerber_Default_setzen(xds)
        Erwerber(xds).Flag_DS_gelöscht = True
        ClassDSA.Sportwerte_Default_setzen(xds, 9)
        DS_aus_alle_Disziplinen_löschen(xds)
        ' The count never drops below 0.
        If DSA.belegtDaten > 0 Then DSA.belegtDaten -= 1
    End Sub

    Private Sub Nach_Löschen_anzeigen()
        ' The disciplines table is saved first with its marks, then the year files are written,
        ' the tables refilled and the first row shown. With an empty table, DS keeps its old
        ' value.
        DaGr_Disziplinen_speichern()
        With ClassDSA
            .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        End With
        DaGr_Disziplinen_füllen()
        GridErwerber_füllen()
        If DaGr_Erwerber.RowCount > 0 Then
            Zeile_DaGr_Erwerber = 0
            DS = CInt(DaGr_Erwerber.Item(0, 0).Value)
        End If
        Datensatz_setzen()
        Familien_prüfen()
    End Sub

    Private Sub btn_grp_Löschen_beenden_Click(sender As Object, e As EventArgs) Handles btn_grp_Löschen_beenden.Click
        grp_löschen_DS.Visible = False
    End Sub

    Private Sub btn_Tabelle_löschen_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Tabelle_löschen.MouseUp
        ' Tabelle nach Mehrfachauswahl / Filter wieder auf alle Datensätze setzen
        btn_Tabelle_löschen.Visible = False
        btn_Tabelle_einstellen.Visible = True
        GridErwerber_Reset()
    End Sub
#End Region

#Region "Fenster schließen"
    Private Sub Panel_schließen_Click(sender As Object, e As EventArgs) Handles btn_Verbandsabzeichen_Schließen.Click, btn_Urkunden_wählen_schließen.Click,
            btn_Email_schließen.Click, btn_Brief_schließen.Click
        ' Each close button hides only its own panel; Hintergrund_freigeben then gives back the
        ' form that btn_Brief_Click locked with Hintergund_sperren.
        If sender Is btn_Verbandsabzeichen_Schließen Then grp_Verbandsabzeichen.Visible = False
        If sender Is btn_Urkunden_wählen_schließen Then grp_Urkunden_wählen.Visible = False
        If sender Is btn_Email_schließen Then grp_Email.Visible = False
        If sender Is btn_Brief_schließen Then grp_Brief.Visible = False
        Hintergrund_freigeben()
    End Sub
#End Region

#Region "Menü"
    Private Sub DatenüberprüfungInternToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenüberprüfungInternToolStripMenuItem.Click
        Datenüberprüfung()
    End Sub

    Private Sub BLSVObmannzipDateiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BLSVObmannzipDateiToolStripMenuItem.Click
        DatenintegrationBLSVObmann(True)
    End Sub
#End Region

#Region "Drucken"
    ''' <summary>
    ''' F6: Auswahl der Ausdrucke ein- und ausblenden.
    ''' </summary>
    Private Sub btn_Drucke_Click(sender As Object, e As EventArgs) Handles btn_Drucke.Click
        ' F6 toggles the panel. Closing it also removes the print handlers. Opening it disables
        ' preview and printing until a print kind is chosen, because only the choice attaches a
        ' PrintPage handler.
        If grp_Ausdrucke.Visible Then
            grp_Ausdrucke.Visible = False
            btn_Drucke.BackColor = Color.WhiteSmoke
            DruckHandler_löschen()
            Exit Sub
        End If
        Gruppen_Reset()
        btn_Drucken_Ausführen.Enabled = False
        btn_Druckvorschau.Enabled = False
        grp_Ausdrucke.Visible = True
        grp_Ausdrucke.BringToFront()
        btn_Drucke.BackColor = Color.Green ' Datenintegration und Tablet_Import schließen die Auswahl bei Grün
    End Sub

    Private Sub frm_Dateneingabe_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F10 to F12 work only while the print panel is open; F5 only when the "nein" label is
        ' visible and enabled.
        Select Case e.KeyCode
            Case Keys.F4 : mTB_SchwimmnachweisDatum.Focus()
            Case Keys.F5 : If lbl_verbessern_Nein.Visible And lbl_verbessern_Nein.Enabled Then lbl_verbessern_Nein_Click(lbl_verbessern_Nein, e)
            Case Keys.F6 : btn_Drucke.PerformClick()
            Case Keys.F7 : btn_NeuerDatensatz.PerformClick()
            Case Keys.F10 : If grp_Ausdrucke.Visible Then rdb_Laufzettel_A4_hoch.PerformClick()
            Case Keys.F11 : If grp_Ausdrucke.Visible Then rdb_Prüfkarte_drucken.PerformClick()
            Case Keys.F12 : If grp_Ausdrucke.Visible Then rdb_Prüfkarte_Orginal_bedrucken.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Vorschau des gewählten Ausdrucks (den Handler an PD setzt die Auswahl in grp_Ausdrucke).
    ''' </summary>
    Private Sub btn_Druckvorschau_Click(sender As Object, e As EventArgs) Handles btn_Druckvorschau.Click
        ' With flag_Dokumentname_mit_Name, the current record's name is added to the document name
        ' shown in the preview title.
        If flag_Dokumentname_mit_Name = False Then
            PD.DocumentName = strDruckart
        Else
            PD.DocumentName = strDruckart & " " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
        End If
        ' A fresh dialog for each preview, with the old one disposed. ShowDialog blocks, so
        ' callers can remove their handler right after this call returns. Size applies when the
        ' maximized window is restored.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .Text = PD.DocumentName
            .WindowState = FormWindowState.Maximized
            .Size = New Size(PrintviewWidth, printviewHeight)
            .MinimumSize = New Size(375, 250)
            .Document = PD
            .ShowDialog()
        End With
    End Sub

    Private Sub btn_Spezial_Click(sender As Object, e As EventArgs) Handles btn_Spezial.Click
        ' Clear, add, preview, remove: AddHandler adds again each time, so without clearing and
        ' removing, one page could be drawn by two handlers.
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Spezialdruck
        strDruckart = "Spezial"
        flag_Dokumentname_mit_Name = True
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False
        btn_Druckvorschau_Click(sender, e)
        RemoveHandler PD.PrintPage, AddressOf Spezialdruck
    End Sub
#End Region

#Region "abgelegte Disziplinen"
    Private Sub lbl_Disziplinen_zeigen_Click(sender As Object, e As EventArgs) Handles lbl_Disziplinen_zeigen.Click
        Gruppen_Reset()
        grp_Alle_Disziplinen.Visible = True
        grp_Alle_Disziplinen.BringToFront()
        ' The panel always opens on the best disciplines of the current record.
        rdb_aktuelle_besten_Disziplinen.Checked = True
        rdb_Disziplinen_Click(rdb_aktuelle_besten_Disziplinen, e)
    End Sub

    Private Sub btn_Anzeige_alle_Disziplinen_schließen_Click(sender As Object, e As EventArgs) Handles btn_Anzeige_alle_Disziplinen_schließen.Click
        grp_Alle_Disziplinen.Visible = False
    End Sub

    ''' <summary>
    ''' Zeigt die besten Disziplinen des Datensatzes oder alle seine abgelegten Leistungen.
    ''' </summary>
    Private Sub rdb_Disziplinen_Click(sender As Object, e As EventArgs) Handles rdb_aktuelle_besten_Disziplinen.Click, rdb_alle_Disziplinen.Click
        If rdb_alle_Disziplinen.Checked Then
            Alle_Disziplinen_im_DS_anzeigen()
            DaGr_Aktuelle_Disziplinen.Visible = True
            DaGr_beste_Disziplinen.Visible = False
        Else
            With DaGr_beste_Disziplinen
                ' The current cell is cleared first because a DataGridView cannot hide the row
                ' holding it. Only rows of the current record whose column 8 is not "wird
                ' gelöscht" stay visible.
                .CurrentCell = Nothing
                For i = 0 To .RowCount - 1
                    .Rows(i).Visible = CInt(.Item(0, i).Value) = DS And CStr(.Item(8, i).Value) <> "wird gelöscht"
                Next
                .Visible = True
            End With
            DaGr_Aktuelle_Disziplinen.Visible = False
        End If
        ' -1 forces a new row click before btn_Disziplin_übernehmen acts.
        Zeile_DaGr_Disziplin = -1
    End Sub

    Private Sub DaGr_beste_Disziplinen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_beste_Disziplinen.CellClick
        Zeile_DaGr_Disziplin = e.RowIndex
    End Sub

    ''' <summary>
    ''' Die gewählte beste Disziplin wird wieder die Leistung ihrer Gruppe.
    ''' </summary>
    Private Sub btn_Disziplin_übernehmen_Click(sender As Object, e As EventArgs) Handles btn_Disziplin_übernehmen.Click
        ' Columns: 0 record, 1 group, 2 stage text, 3 discipline, 4 value, 5 date, 6 examiner, 7
        ' place, 8 mark. Rows of another record are refused.
        If Zeile_DaGr_Disziplin < 0 Or Zeile_DaGr_Disziplin >= DaGr_beste_Disziplinen.RowCount Then Exit Sub
        Dim z As DataGridViewRow = DaGr_beste_Disziplinen.Rows(Zeile_DaGr_Disziplin)
        If CInt(z.Cells(0).Value) <> DS Then Exit Sub
        Dim Gr As Byte = CByte(z.Cells(1).Value)
        ' The stage is the index of the text in strUrkunde: a text equal to strUrkunde(2) gives 2,
        ' and an unknown text gives 0.
        Dim Stufe As Integer = Array.IndexOf(strUrkunde, CStr(z.Cells(2).Value))
        If Stufe < 0 Then Stufe = 0
        Dim Disz As String = CStr(z.Cells(3).Value), Wert As String = CStr(z.Cells(4).Value), Datum As String = CStr(z.Cells(5).Value)
        Dim strPrüfer As String = CStr(z.Cells(6).Value), Ort As String = CStr(z.Cells(7).Value)
        ' Loading the discipline sets DisziplinNr, which is stored with the group.
        ClassDSA.Daten_Disziplin_setzen(Disz)
        With Sportwerte(DS)
            Select Case Gr
                Case 1 : .Disziplin1 = Disz : .Wert1 = Wert : .Abnahmedatum1 = Datum : .Prüfer1 = strPrüfer : .AbnahmeOrt1 = Ort : .byStufe1 = Stufe : .intDisziplinNr1 = DisziplinNr
                Case 2 : .Disziplin2 = Disz : .Wert2 = Wert : .Abnahmedatum2 = Datum : .Prüfer2 = strPrüfer : .AbnahmeOrt2 = Ort : .byStufe2 = Stufe : .intDisziplinNr2 = DisziplinNr
                Case 3 : .Disziplin3 = Disz : .Wert3 = Wert : .Abnahmedatum3 = Datum : .Prüfer3 = strPrüfer : .AbnahmeOrt3 = Ort : .byStufe3 = Stufe : .intDisziplinNr3 = DisziplinNr
                Case 4 : .Disziplin4 = Disz : .Wert4 = Wert : .Abnahmedatum4 = Datum : .Prüfer4 = strPrüfer : .AbnahmeOrt4 = Ort : .byStufe4 = Stufe : .intDisziplinNr4 = DisziplinNr
            End Select
        End With
        Urkunde_prüfen(DS)
        Datensatz_Sportwerte_setzen()
        Datensatz_Change_prüfen()
        grp_Alle_Disziplinen.Visible = False
    End Sub

    Private Sub btn_Disziplin_löschen_Click(sender As Object, e As EventArgs) Handles btn_Disziplin_löschen.Click
        ' The grid follows the chosen view. In the best view, the row is marked directly in column
        ' 8.
        Dim Grid As DataGridView = IIf(rdb_alle_Disziplinen.Checked, DaGr_Aktuelle_Disziplinen, DaGr_beste_Disziplinen)
        If Grid.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Soll die Disziplin " & CStr(Grid.CurrentRow.Cells(3).Value) & " gelöscht werden?",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = MsgBoxResult.No Then Exit Sub
        If Grid Is DaGr_beste_Disziplinen Then
            Grid.CurrentRow.Cells(8).Value = "wird gelöscht"
        Else
            ' dieselbe Zeile in DaGr_alleDisziplinen markieren
            For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                Dim gleich As Boolean = True
                For c = 0 To 7
                    If CStr(DaGr_alleDisziplinen.Item(c, i).Value) <> CStr(Grid.CurrentRow.Cells(c).Value) Then gleich = False
                Next
                If gleich Then
                    DaGr_alleDisziplinen.Item(8, i).Value = "wird gelöscht"
                    Exit For
                End If
            Next
        End If
        ' The marked tables are saved and refilled, and the current view is drawn again.
        DaGr_Disziplinen_speichern()
        DaGr_Disziplinen_füllen()
        rdb_Disziplinen_Click(sender, e)
    End Sub
#End Region

#Region "Tabelle bearbeiten (Menü)"
    ''' <summary>
    ''' Führt eine Änderung für alle in der Tabelle angezeigten Datensätze aus, speichert und
    ''' meldet die Anzahl; mit Anlass_Sicherung wird nach der Frage zuerst gesichert.
    ''' </summary>
    Private Sub Tabelle_bearbeiten(ByVal Frage As String, ByVal Aktion As Func(Of Integer, Boolean), Optional ByVal Anlass_Sicherung As String = "")
        ' The action gets each shown record index and returns True when it changed something;
        ' these are counted. Hidden rows are skipped. The backup, if any, is made after the
        ' question and before any change; Erwerber and Sportwerte are saved, orders are not.
        If MsgBox(Frage & lf2 & "Es werden nur die in der Tabelle angezeigten Datensätze bearbeitet." & lf2 & "Funktion fortsetzen?",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPA) = MsgBoxResult.No Then Exit Sub
        If Anlass_Sicherung <> "" Then ClassDSA.Datensicherung_anlegen(Anlass_Sicherung, 0)
        Dim Anzahl As Integer = 0
        For i = 0 To DaGr_Erwerber.RowCount - 1
            If DaGr_Erwerber.Rows(i).Visible Then
                If Aktion(CInt(DaGr_Erwerber.Item(0, i).Value)) Then Anzahl += 1
            End If
        Next
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        GridErwerber_füllen()
        Zeile_DaGr_Erwerber_wählen()
        Datensatz_setzen()
        MsgBox(Anzahl & " Datensätze geändert." & lf2 & "Funktion abgeschlossen", MsgBoxStyle.Information, strPI)
    End Sub

    Private Sub Adressdaten_löschen_Click(sender As Object, e As EventArgs) Handles AlleAdressdatenToolStripMenuItem.Click, EMailToolStripMenuItem.Click,
            OrtToolStripMenuItem.Click, TelefonnummerToolStripMenuItem.Click, WegToolStripMenuItem.Click
        ' The lambda uses sender to decide which fields it clears; the item for all address data
        ' clears all four.
        Dim alles As Boolean = sender Is AlleAdressdatenToolStripMenuItem
        Tabelle_bearbeiten("Adressdaten (" & CType(sender, ToolStripMenuItem).Text & ") löschen?",
            Function(x)
                With Erwerber(x)
                    If alles Or sender Is EMailToolStripMenuItem Then .EMail = ""
                    If alles Or sender Is OrtToolStripMenuItem Then .Ort = ""
                    If alles Or sender Is TelefonnummerToolStripMenuItem Then .Telefon = ""
                    If alles Or sender Is WegToolStripMenuItem Then .Weg = ""
                End With
                Return True
            End Function)
    End Sub

    Private Sub Datenweitergabesperre_Click(sender As Object, e As EventArgs) Handles SetzenToolStripMenuItem.Click, LöschenToolStripMenuItem.Click
        Dim sperren As Boolean = sender Is SetzenToolStripMenuItem
        Tabelle_bearbeiten("Datenweitergabesperre " & IIf(sperren, "setzen", "löschen") & "?",
            Function(x)
                ' Records already in the wanted state return False, so the count shows only real
                ' changes.
                If Erwerber(x).flag_Datenweitergabesperre = sperren Then Return False
                Erwerber(x).flag_Datenweitergabesperre = sperren
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' IServ Schulserver: E-Mail der angezeigten Datensätze auf vorname.nachname@Domäne setzen
    ''' (klein, Umlaute und ß ausgeschrieben, Leerzeichen als -); vorher eine Datensicherung.
    ''' </summary>
    Private Sub EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem.Click
        ' The domain is lowercased, and an empty or cancelled input ends here.
        Dim strDomäne As String = Trim(InputBox("IServ Domäne (z.B. schule.de)", strPI)).ToLower
        If strDomäne = "" Then Exit Sub
        ' The text is lowercased before the replacements, so capital umlauts are caught too: "Über
        ' Straße" becomes "ueber-strasse".
        Dim IServ As Func(Of String, String) = Function(x) Trim(x).ToLower.Replace("ä", "ae").Replace("ö", "oe").Replace("ü", "ue").Replace("ß", "ss").Replace(" ", "-")
        Tabelle_bearbeiten("E-Mail Adressen vorname.nachname@" & strDomäne & " einrichten?",
            Function(x)
                Erwerber(x).EMail = IServ(Erwerber(x).Vorname) & "." & IServ(Erwerber(x).Nachname) & "@" & strDomäne
                Return True
            End Function, "E-Mail Adressen IServ")
    End Sub

    Private Sub StartNrGedrucktLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StartNrGedrucktLöschenToolStripMenuItem.Click
        Tabelle_bearbeiten("Markierung ""StartNr gedruckt"" löschen?",
            Function(x)
                If Not Erwerber(x).flag_StartNr_Gedruckt Then Return False
                Erwerber(x).flag_StartNr_Gedruckt = False
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' Schwimmnachweis für Jugendliche (unter 18) setzen: 200m ab 12, 50m unter 12, 15 Minuten
    ''' für alle; gültig bis Geburtsjahr + 17.
    ''' </summary>
    Private Sub SN_setzen_Click(sender As Object, e As EventArgs) Handles MIn11MinutenToolStripMenuItem.Click, MOhneZeitlimitToolStripMenuItem.Click, MinutenDauerschwimmenToolStripMenuItem.Click
        ' Der Text des gewählten Menüpunkts ohne die Altersangabe in Klammern (lst_SN ist sortiert).
        Dim Art As String = Split(CType(sender, ToolStripMenuItem).Text, "(")(0).Trim
        ' Only records up to 17 without a swimming proof are changed. 200 m needs age 12 or more,
        ' 50 m an age under 12, and 15 minutes takes any age. The proof runs until the birth year
        ' plus 17, and the certificate is checked again.
        Tabelle_bearbeiten("Schwimmnachweis """ & Art & """ setzen?",
            Function(x)
                With Erwerber(x)
                    If .intAlter > 17 Or .bySchwimmnachweisOK = 1 Then Return False
                    If sender Is MIn11MinutenToolStripMenuItem And .intAlter < 12 Then Return False
                    If sender Is MOhneZeitlimitToolStripMenuItem And .intAlter >= 12 Then Return False
                    .Schwimmnachweis_Art = Art
                    .dtSchwimmnachweis_am = Today
                    .intSchwimmnachweis_bis = .dtGeburt.Year + 17
                    .bySchwimmnachweisOK = 1
                End With
                Urkunde_prüfen(x)
                Return True
            End Function)
    End Sub

    Private Sub SportwerteLöschenAbDatumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SportwerteLöschenAbDatumToolStripMenuItem.Click
        ' The input is day and month as in the value fields; the DSA year is appended, and a text
        ' that is no date ends the action.
        Dim strAb As String = InputBox("Sportwerte löschen, die ab diesem Datum abgelegt wurden (TT.MM.)", strPI, Now.ToString("dd.MM."))
        If Not IsDate(strAb & DSA.akt_Jahr) Then Exit Sub
        Dim dtAb As Date = CDate(strAb & DSA.akt_Jahr)
        Tabelle_bearbeiten("Sportwerte ab " & dtAb.ToShortDateString & " löschen?",
            Function(x)
                Dim geändert As Boolean = False
                With Sportwerte(x)
                    Dim Daten() As String = {.Abnahmedatum1, .Abnahmedatum2, .Abnahmedatum3, .Abnahmedatum4}
                    For g As Byte = 1 To 4
                        ' Each group whose stored date is on or after the given day is reset to
                        ' defaults. Groups without a readable date stay, and the certificate is
                        ' checked again only for records that changed.
                        If IsDate(Daten(g - 1) & DSA.akt_Jahr) AndAlso CDate(Daten(g - 1) & DSA.akt_Jahr) >= dtAb Then
                            ClassDSA.Sportwerte_Default_setzen(x, g)
                            geändert = True
                        End If
                    Next
                End With
                If geändert Then Urkunde_prüfen(x)
                Return geändert
            End Function)
    End Sub
#End Region

#Region "Brief"
    ''' <summary>
    ''' Eine im Designer zusammengeklappte Gruppe auf ihren Inhalt aufziehen, links oben bei 85, 30.
    ''' </summary>
    Private Sub Gruppe_aufziehen(ByVal grp As GroupBox)
        ' Rectangle.Empty starts the union at the origin, so only right and bottom edges count.
        ' Children reaching 600, 400 give a group of 610 x 410 at 85, 30; an empty group becomes
        ' 10 x 10.
        Dim r As Rectangle = Rectangle.Empty
        For Each c As Control In grp.Controls
            r = Rectangle.Union(r, c.Bounds)
        Next
        grp.Bounds = New Rectangle(85, 30, r.Right + 10, r.Bottom + 10)
    End Sub

    ''' <summary>
    ''' Die Disziplingruppen des aktuellen Datensatzes ohne Stufe, z. B. "Kraft, Koordination" (Brief, E-Mail).
    ''' </summary>
    Private Function FuncFehlende_Gruppen() As String
        ' The four names stand for groups 1 to 4 in order, and a stage of 0 means no stage yet.
        ' Stages {2, 0, 1, 0} give "Kraft, Koordination"; with all four groups done the text is
        ' empty.
        Dim Stufen() As Byte = {Sportwerte(DS).byStufe1, Sportwerte(DS).byStufe2, Sportwerte(DS).byStufe3, Sportwerte(DS).byStufe4}
        Return String.Join(", ", {"Ausdauer", "Kraft", "Schnelligkeit", "Koordination"}.Where(Function(g, i) Stufen(i) = 0))
    End Function

    Private Sub btn_Brief_Click(sender As Object, e As EventArgs) Handles btn_Brief.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        Gruppen_Reset()
        Hintergund_sperren()
        ' Die Gruppe ist im Designer zusammengeklappt: auf ihren Inhalt aufziehen.
        Gruppe_aufziehen(grp_Brief)
        ' Without a chosen signer, the letter is signed with the customer's name.
        If Unterschrift_Brief = "" Then Unterschrift_Brief = Kundendaten.Name
        Brief_Unterschrift_anzeigen()
        lbl_Anzahl_Serienbrief.Text = DaGr_Erwerber.RowCount & " Adressen gewählt"
        grp_Brief.Visible = True
        grp_Brief.BringToFront()
    End Sub

    ''' <summary>
    ''' Brief/Rechnung an den aktuellen Datensatz (Drucken_Brief_Rechnung) in der Vorschau.
    ''' </summary>
    Private Sub btn_Brief_drucken_Click(sender As Object, e As EventArgs) Handles btn_Brief_drucken.Click
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Drucken_Brief_Rechnung
        ' The letter kind follows the radio button and names the document in the preview.
        strDruckart = IIf(rdb_Brief_Rechnung.Checked, "Rechnung", "Brief")
        flag_Dokumentname_mit_Name = True
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False
        btn_Druckvorschau_Click(sender, e)
        RemoveHandler PD.PrintPage, AddressOf Drucken_Brief_Rechnung
    End Sub
#End Region

#Region "BJS / MK"
    ''' <summary>
    ''' Prüfer für die BJS-Übernahme gewählt: die Übernahme läuft mit diesem Prüfer weiter
    ''' (1 = Loh-Programm, 2 = aus dem DSA-Programm, 3 = MK-Werte aus dem DSA-Programm).
    ''' </summary>
    Private Sub DaGr_Prüfer_für_BJS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Prüfer_für_BJS.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The clicked examiner is kept for the import and shown in cbo_Prüfer. The import named by
        ' byBJS_Übernahme_aus_Programm then runs.
        strPrüfer_BJS = CStr(DaGr_Prüfer_für_BJS.Item(0, e.RowIndex).Value)
        cbo_Prüfer.Text = strPrüfer_BJS
        grp_Prüfer_für_BJS.Visible = False
        Select Case byBJS_Übernahme_aus_Programm
            Case 1
                Loh_neu_Daten_einlesen()
            Case 2
                Daten_BJS_ausDSAProgramm_einlesen()
            Case 3
                Daten_MK_ausDSAProgramm_einlesen()
        End Select
        ' The selector is reset, so a later click in this grid starts no import.
        byBJS_Übernahme_aus_Programm = 0
    End Sub

    Private Sub chk_Werteeingabeschleife_CheckedChanged(sender As Object, e As EventArgs) Handles chk_BJS_Werteeingabeschleife.CheckedChanged, chk_MK_Werteeingabe_Schleife.CheckedChanged
        ' Both boxes, BJS and MK, set the same flag.
        flag_Werte_Eingabe_Serie_nutzen = CType(sender, CheckBox).Checked
    End Sub

    Private Sub rdb_DK_PunkteWertung_Click(sender As Object, e As EventArgs) Handles rdb_DK_PunkteWertung_mit_Ak.Click, rdb_DK_PunkteWertung_ohne_Ak.Click
        ' The setting switches between point scoring with and without class factors.
        Einstellungen.flag_DK_mit_AK_Faktoren = rdb_DK_PunkteWertung_mit_Ak.Checked
    End Sub

    Private Sub btn_Prüfer_MK_löschen_Click(sender As Object, e As EventArgs) Handles btn_Prüfer_MK_löschen.Click
        ' Clearing the MK examiner counts as a change of sport values.
        DSA.Prüfer_MK = ""
        lbl_MK_Prüfer_Wertungskarte.Text = ""
        flag_Sportwerte_Change = True
    End Sub
#End Region

#Region "Umorganisieren / Sonstiges"
    Private Sub rdb_Bezeichnung_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Bezeichnung_kopieren.CheckedChanged, rdb_Bezeichnung_verschieben.CheckedChanged
        ' Copy or move is set by one flag; moving is the case when it is False.
        Flag_Bezeichnung_Kopieren = rdb_Bezeichnung_kopieren.Checked
    End Sub

    Private Sub lbl_Prüfer_Unterschrift_löschen_Click(sender As Object, e As EventArgs) Handles lbl_Prüfer_Unterschrift_löschen.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' Clears the signing examiner of the swimming proof set through Gruppe_für_Prüfer = 5.
        Erwerber(DS).Prüfer_für_Unterschrift = ""
        lbl_Prüfer_Schwimmnachweis.Text = ""
        Datensatz_Change_prüfen()
    End Sub

    ''' <summary>
    ''' Druckt das Gutachten für Behinderte (Druck_Gutachten_Behindert) zum aktuellen Datensatz.
    ''' </summary>
    Private Sub btn_Gutachten_drucken_Click(sender As Object, e As EventArgs) Handles btn_Gutachten_drucken.Click
        DruckHandler_löschen()
        ' The form image is checked for before the handler is attached.
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gutachten_Behindert.jpg")
        AddHandler PD.PrintPage, AddressOf Druck_Gutachten_Behindert
        strDruckart = "Gutachten"
        flag_Dokumentname_mit_Name = True
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False
        btn_Druckvorschau_Click(sender, e)
        RemoveHandler PD.PrintPage, AddressOf Druck_Gutachten_Behindert
    End Sub
#End Region

#Region "Text für Laufzettel"
    Private Sub tb_Text_für_Laufzettel_TextChanged(sender As Object, e As EventArgs) Handles tb_Text_für_Laufzettel.TextChanged
        ' Every keystroke is written through to Kundendaten at once.
        Kundendaten.strTextaufLaufzettel = tb_Text_für_Laufzettel.Text
    End Sub

    Private Sub tb_Text_für_Laufzettel_Leave(sender As Object, e As EventArgs) Handles tb_Text_für_Laufzettel.Leave
        tb_Text_für_Laufzettel.BackColor = Color.White
        ' Leaving the field ticks the box exactly when text is present.
        chk_Text_auf_Laufzettel.Checked = tb_Text_für_Laufzettel.Text <> ""
    End Sub
#End Region

#Region "MK drucken"
    ''' <summary>
    ''' MK-Urkunde des Vereins (ClsDSA.Ukunde_MK_extern_auswählen) für den aktuellen Datensatz.
    ''' </summary>
    Private Sub btn_MK_Urkunde_drucken_Click(sender As Object, e As EventArgs) Handles btn_MK_Urkunde_drucken.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' No handler is added here. Printing depends on flag_Urkunde_MK_vorhanden after the
        ' choice, and DruckHandler_löschen removes whatever is attached once the preview closes.
        ClassDSA.Ukunde_MK_extern_auswählen()
        If Not flag_Urkunde_MK_vorhanden Then Exit Sub
        strDruckart = "Urkunde MK"
        flag_Dokumentname_mit_Name = True
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False
        btn_Druckvorschau_Click(sender, e)
        DruckHandler_löschen()
    End Sub

    Private Sub btn_MK_Laufzettel_drucken_Click(sender As Object, e As EventArgs) Handles btn_MK_Laufzettel_drucken.Click
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' Same pattern as the other print buttons: check the form image, clear, attach, preview,
        ' detach.
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Laufzettel_MK_Sporti_2022.jpg")
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_MK_Sporti
        strDruckart = "Laufzettel MK"
        flag_Dokumentname_mit_Name = True
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False
        btn_Druckvorschau_Click(sender, e)
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_MK_Sporti
    End Sub
#End Region

#Region "weitere Menüpunkte und Schalter"
    ''' <summary>
    ''' Prüfer für den Ausdruck des Schwimmnachweises wählen: DaGr_Prüfer öffnet sich wie bei
    ''' lbl_Prüfer1..4, die Auswahl (Gruppe_für_Prüfer = 5) geht nach Prüfer_für_Unterschrift.
    ''' </summary>
    Private Sub btn_Prüfer_Schwimmnachweis_Click(sender As Object, e As EventArgs) Handles btn_Prüfer_Schwimmnachweis.Click
        ' The grid opens for the swimming examiner only when no group input is open; a second
        ' click closes it.
        If Erwerber(DS).Nachname = "|" Or flag_Sportwerte_Eingabe Then Exit Sub
        If DaGr_Prüfer.Visible Then
            DaGr_Prüfer.Visible = False
        Else
            Gruppe_für_Prüfer = 5
            DaGr_Prüfer.Visible = True
            DaGr_Prüfer.BringToFront()
        End If
    End Sub

    Private Sub btn_Urkundendatei_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Urkundendatei.MouseUp
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' Nothing resets the date, so the certificate file counts as not written, and the button
        ' text is cleared to match.
        Erwerber(DS).dtUrkundendatei_geschrieben = Nothing
        btn_Urkundendatei.Text = ""
        Datensatz_Change_prüfen()
    End Sub

    Private Sub Feld_Enter(sender As Object, e As EventArgs) Handles cbo_Email_Anreden.Enter, tb_EMail_Fußzeile1.Enter, tb_EMail_Fußzeile2.Enter
        ' The same yellow focus mark as the person fields, for the e-mail fields.
        CType(sender, Control).BackColor = Color.Yellow
    End Sub

    Private Sub Feld_Leave(sender As Object, e As EventArgs) Handles cbo_Email_Anreden.Leave, tb_EMail_Fußzeile1.Leave, tb_EMail_Fußzeile2.Leave
        CType(sender, Control).BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Ausdruck Startnummer (frm_Ausdrucke.Drucken_Startnummer, A4 quer) für den aktuellen Datensatz.
    ''' </summary>
    Private Sub rdb_SNr_drucken_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_SNr_drucken.CheckedChanged
        ' CheckedChanged also fires when the button is cleared, so only becoming checked attaches
        ' the handler. It stays attached until DruckHandler_löschen runs, for example when the
        ' print panel closes.
        If Not rdb_SNr_drucken.Checked Then Exit Sub
        DruckHandler_löschen()
        btn_Druckvorschau.Enabled = True
        btn_Drucken_Ausführen.Enabled = True
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf frm_Ausdrucke.Drucken_Startnummer
        strDruckart = "Startnummer"
        SetPageSize(Printing.PaperKind.A4)
        PD.DefaultPageSettings.Landscape = True
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
    End Sub

    Private Sub rdb_Datenschutzerklärung_beh_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Datenschutzerklärung_beh.CheckedChanged
        ' Same as the start number: attach only when checked, check the form image, A4 portrait.
        If Not rdb_Datenschutzerklärung_beh.Checked Then Exit Sub
        DruckHandler_löschen()
        ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Datenschutz_Behinderte_2024.jpg")
        btn_Druckvorschau.Enabled = True
        btn_Drucken_Ausführen.Enabled = True
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf ClassDSA.drucken_Datenschutzerklärung_beh
        strDruckart = "Datenschutzerklärung"
        SetPageSize(Printing.PaperKind.A4)
        PD.DefaultPageSettings.Landscape = False
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
    End Sub

    ''' <summary>
    ''' Personendaten der angezeigten Datensätze unkenntlich machen (Namen, Adresse, Bemerkungen).
    ''' </summary>
    Private Sub AnoymisierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnoymisierenToolStripMenuItem.Click
        Tabelle_bearbeiten("Datensätze anonymisieren?",
            Function(x)
                With Erwerber(x)
                    ' The slot index keeps the names distinct, so slot 12 becomes "Nachname12",
                    ' "Vorname12". Birth date, age class and sport values stay.
                    .Nachname = "Nachname" & x
                    .Vorname = "Vorname" & x
                    .Ort = "" : .Weg = "" : .EMail = "" : .Telefon = ""
                    .Bemerkung = "" : .Bemerkung_intern = ""
                End With
                Return True
            End Function)
    End Sub

    ''' <summary>
    ''' Eine DOSB-ID gehört zu genau einem Erwerber: bei mehrfach vergebener ID wird sie bei den
    ''' späteren Datensätzen gelöscht.
    ''' </summary>
    Private Sub doppelte_löschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles doppelte_löschenToolStripMenuItem.Click
        Tabelle_bearbeiten("doppelte DOSB ID löschen?",
            Function(x)
                ' Only earlier slots, shown or not and skipping "|" records, are compared, so the
                ' lowest index keeps the ID. If slots 3 and 9 share one, slot 9 loses it when
                ' shown.
                If Erwerber(x).intID_DOSB = 0 Then Return False
                For y = 0 To x - 1
                    If Erwerber(y).Nachname <> "|" And Erwerber(y).intID_DOSB = Erwerber(x).intID_DOSB Then
                        Erwerber(x).intID_DOSB = 0
                        Erwerber(x).strID_DOSB = ""
                        Return True
                    End If
                Next
                Return False
            End Function)
    End Sub

    ''' <summary>
    ''' Umorganisieren: Gruppe 1 bzw. Gruppe 2 der angezeigten Datensätze auf "Ohne Gruppe" setzen.
    ''' </summary>
    Private Sub btn_Gruppe_Löschen_Click(sender As Object, e As EventArgs) Handles btn_Gruppe1_Löschen.Click, btn_Gruppe2_Löschen.Click
        ' After setting the groups, the reorganize menu item is clicked to show the result.
        Dim Gr1 As Boolean = sender Is btn_Gruppe1_Löschen
        Tabelle_bearbeiten("Einträge Gruppe " & IIf(Gr1, "1", "2") & " löschen?",
            Function(x)
                If Gr1 Then Erwerber(x).Gruppe1 = "Ohne Gruppe" Else Erwerber(x).Gruppe2 = "Ohne Gruppe"
                Return True
            End Function)
        ReOrganisierenToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Alle DSA-Leistungen (Tabelle aller abgelegten Disziplinen) der angezeigten Datensätze als
    ''' .csv Datei.
    ''' </summary>
    Private Sub LeistungenCsv_Click(sender As Object, e As EventArgs) Handles TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem.Click
        If DaGr_Erwerber.RowCount = 0 Then Exit Sub
        With SaveFileDialog1
            .CheckPathExists = True
            .FileName = "DSA_Leistungen_" & DSA.akt_Jahr
            .Filter = "csv Dateien (*.csv)|*.csv"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        ' The set holds the record indices of the shown rows, so each row of all disciplines is
        ' tested in constant time.
        Dim Anzeige As New HashSet(Of Integer)
        For i = 0 To DaGr_Erwerber.RowCount - 1
            If DaGr_Erwerber.Rows(i).Visible Then Anzeige.Add(CInt(DaGr_Erwerber.Item(0, i).Value))
        Next
        Dim Anzahl As Integer = 0
        ' UTF-8 keeps umlauts. One line per test taken, with fields joined by ";" and no quoting.
        Using sw As New IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.UTF8)
            sw.WriteLine("DS;Nachname;Vorname;Geburtstag;AK;Gruppe;Stufe;Disziplin;Wert;Datum;Prüfer;Abnahmeort")
            For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                With DaGr_alleDisziplinen.Rows(i)
                    Dim x As Integer = CInt(.Cells(0).Value)
                    If Not Anzeige.Contains(x) Then Continue For
                    sw.WriteLine(x & ";" & Erwerber(x).Nachname & ";" & Erwerber(x).Vorname & ";" & Erwerber(x).dtGeburt.ToShortDateString & ";" &
                                 Erwerber(x).AK & ";" & .Cells(1).Value & ";" & .Cells(2).Value & ";" & .Cells(3).Value & ";" & .Cells(4).Value & ";" &
                                 .Cells(5).Value & ";" & .Cells(6).Value & ";" & .Cells(7).Value)
                    Anzahl += 1
                End With
            Next
        End Using
        ' The message counts the written lines of results, not the records.
        MsgBox(Anzahl & " Leistungen geschrieben in:" & lf2 & SaveFileDialog1.FileName, MsgBoxStyle.Information, strPI)
    End Sub

    ''' <summary>
    ''' Erstbefüllung mit den Erwerberdaten des KSB/SSB/RSB für die eigene Organisation
    ''' (wie btn_Erstbefüllung der PLUS-Version für eine Sparte).
    ''' </summary>
    Private Sub ErstbefüllungKSBSSbToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ErstbefüllungKSBSSbToolStripMenuItem.Click
        Gruppen_Reset()
        ' The import runs with the customer's organisation, club number and DOSB ID, and the table
        ' and the current record are refreshed after it.
        ClassDSA.Erstbefüllung_DSA_digital(Kundendaten.Organisation, Kundendaten.Vereinsnummer, Kundendaten.IDNrDOSB)
        GridErwerber_füllen()
        Zeile_DaGr_Erwerber_wählen()
        Datensatz_setzen()
    End Sub
#End Region

#Region "Brief / Serienbrief"
    ''' <summary>
    ''' Unterzeichner des Briefes aus der Prüferverwaltung (Kürzel) wählen.
    ''' </summary>
    Private Sub btn_Brief_unterschrift_Click(sender As Object, e As EventArgs) Handles btn_Brief_unterschrift.Click
        ' The list for the input box leaves out empty slots and the examiner "BJS".
        Dim Liste As String = ""
        For p = 0 To DSA.maxPrüfer
            If Prüfer(p).Kürzel <> "" And Prüfer(p).Kürzel <> "BJS" Then Liste &= Prüfer(p).Kürzel & " = " & Prüfer(p).Name & vbLf
        Next
        If Liste = "" Then
            MsgBox("In der Prüferverwaltung ist noch kein Prüfer eingetragen.", MsgBoxStyle.Exclamation, strPI)
            Exit Sub
        End If
        ' The input is trimmed and uppercased and must match a Kürzel exactly; a blank or unknown
        ' input changes nothing and gives no message.
        Dim Kürzel As String = UCase(Trim(InputBox("Kürzel des Unterzeichners:" & lf2 & Liste, strPI, DSA.Prüfer_Unterschrift_Brief)))
        For p = 0 To DSA.maxPrüfer
            If Kürzel <> "" And Prüfer(p).Kürzel = Kürzel Then
                DSA.Prüfer_Unterschrift_Brief = Kürzel
                Unterschrift_Brief = Prüfer(p).Name
                Brief_Unterschrift_anzeigen()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub btn_Brief_Unterschrift_Reset_Click(sender As Object, e As EventArgs) Handles btn_Brief_Unterschrift_Reset.Click
        DSA.Prüfer_Unterschrift_Brief = ""
        Unterschrift_Brief = Kundendaten.Name
        Brief_Unterschrift_anzeigen()
    End Sub

    Private Sub Brief_Unterschrift_anzeigen()
        lbl_Brief_Ansprechpartner.Text = "Es unterschreibt: " & Unterschrift_Brief
        ' The signature image is found by Kürzel in the data folder. The box can be used only when
        ' a signer is set and the file exists; otherwise it is cleared and the picture removed.
        Dim Datei As String = ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & DSA.Prüfer_Unterschrift_Brief & ".tif"
        chk_Brief_Unterschrift_nutzen.Enabled = DSA.Prüfer_Unterschrift_Brief <> "" AndAlso IO.File.Exists(Datei)
        If Not chk_Brief_Unterschrift_nutzen.Enabled Then chk_Brief_Unterschrift_nutzen.Checked = False
        picBox_Prüfer_Unterschrift.ImageLocation = IIf(chk_Brief_Unterschrift_nutzen.Enabled, Datei, Nothing)
    End Sub

    ''' <summary>
    ''' Serienbrief: der Brief (Drucken_Brief_Rechnung) für jeden in der Tabelle angezeigten
    ''' Datensatz direkt auf den Drucker; btn_Serienbrief_stoppen bricht ab.
    ''' </summary>
    Private Sub btn_Serienbrief_drucken_Click(sender As Object, e As EventArgs) Handles btn_Serienbrief_drucken.Click
        If DaGr_Erwerber.RowCount = 0 Then Exit Sub
        If MsgBox(lbl_Anzahl_Serienbrief.Text & lf2 & "Serienbrief drucken?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.No Then Exit Sub
        ' DS is kept and restored because the letter handler prints Erwerber(DS), which the loop
        ' sets for each row.
        Dim zwDS As Integer = DS
        flag_Serienbrief_stoppen = False
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Drucken_Brief_Rechnung
        strDruckart = IIf(rdb_Brief_Rechnung.Checked, "Rechnung", "Brief")
        PD.PrinterSettings.PrinterName = cbo_Drucker.Text
        PD.DefaultPageSettings.Landscape = False
        lbl_Brief_in_Druck.Visible = True
        btn_Serienbrief_stoppen.Visible = True
        ' Each shown row is printed as its own document. DoEvents lets btn_Serienbrief_stoppen be
        ' clicked between letters; a stop takes effect before the next letter.
        For i = 0 To DaGr_Erwerber.RowCount - 1
            If flag_Serienbrief_stoppen Then Exit For
            If Not DaGr_Erwerber.Rows(i).Visible Then Continue For
            DS = CInt(DaGr_Erwerber.Item(0, i).Value)
            lbl_Brief_in_Druck.Text = "Gedruckt wird: " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            Application.DoEvents()
            PD.DocumentName = strDruckart & " " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            PD.Print()
        Next
        RemoveHandler PD.PrintPage, AddressOf Drucken_Brief_Rechnung
        lbl_Brief_in_Druck.Visible = False
        btn_Serienbrief_stoppen.Visible = False
        DS = zwDS
    End Sub

    Private Sub btn_Serienbrief_stoppen_Click(sender As Object, e As EventArgs) Handles btn_Serienbrief_stoppen.Click
        ' Only sets the flag; the print loop reads it before each letter.
        flag_Serienbrief_stoppen = True
    End Sub

    Private Sub btn_Reset_Serienbrief_Click(sender As Object, e As EventArgs) Handles btn_Reset_Serienbrief.Click
        GridErwerber_Reset()
        ' After the reset, the count shows all records of the table again.
        lbl_Anzahl_Serienbrief.Text = DaGr_Erwerber.RowCount & " Adressen gewählt"
    End Sub
#End Region

End Class
