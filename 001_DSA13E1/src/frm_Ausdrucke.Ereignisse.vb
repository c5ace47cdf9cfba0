Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

#Region "Formular"

    Private Sub frm_Ausdrucke_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Hilfe_anzeigen("Ausdrucke")
            Case Keys.Escape
                btn_Schließen.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' VisibleChanged fires on hiding as well as on showing, so the guard below limits the rebuild
    ''' to the moment the form appears. After that the filter grid is refilled and the class labels
    ''' are set, so the form reflects any mode change made while it was hidden.
    ''' </summary>
    Private Sub frm_Ausdrucke_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' beim Öffnen die Filterliste neu aufbauen und, wie im Load, Klassenbezeichnungen und
        ' "alle AK´s" für die Altersklassentabelle des aktuellen Modus setzen (nach einem Moduswechsel)
        If Not Me.Visible Then Exit Sub
        DaGr_Anzeige_füllen()
        AK_Bezeichnungen_setzen()
        ' Assigning True to a RadioButton that is already checked raises no CheckedChanged. In
        ' that case alleAKs_checked_löschen is called directly, with rdb_alleAKs as sender, so the
        ' "all age classes" state is applied on every opening.
        If rdb_alleAKs.Checked Then alleAKs_checked_löschen(rdb_alleAKs, EventArgs.Empty) Else rdb_alleAKs.Checked = True
    End Sub

    Private Sub cmd_Hilfe_Click(sender As Object, e As EventArgs) Handles cmd_Hilfe.Click
        Hilfe_anzeigen("Ausdrucke")
    End Sub

    Private Sub btn_Hilfe_Startlisten_Click(sender As Object, e As EventArgs) Handles btn_Hilfe_Startlisten.Click
        Hilfe_anzeigen("Startlisten")
    End Sub

    Private Sub btn_Hilfe_Bestenliste_Click(sender As Object, e As EventArgs) Handles btn_Hilfe_Bestenliste.Click
        Hilfe_anzeigen("Bestenliste")
    End Sub

    Private Sub lbl_Info_aktivierte_Disziplinen_Click(sender As Object, e As EventArgs) Handles lbl_Info_aktivierte_Disziplinen.Click
        ' The text is joined with lf2 and shown with strPI as the title. That is the same title
        ' every message box in this form uses.
        MsgBox("Grün markierte Disziplinen sind die aktiven Disziplinen." & lf2 &
               "Die Auswahl erfolgt in den ""Programmeinstellungen"".", vbInformation + vbOKOnly, strPI)
    End Sub

    ''' <summary>
    ''' The duplex mode is written into PD.PrinterSettings. PD is the one print document every print
    ''' path in this form uses, so the choice stays in effect for all later jobs until the box
    ''' changes again.
    ''' </summary>
    Private Sub chk_Duplexdruck_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Duplexdruck.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        If chk_Duplexdruck.Checked Then
            PD.PrinterSettings.Duplex = Printing.Duplex.Horizontal
        Else
            PD.PrinterSettings.Duplex = Printing.Duplex.Simplex
        End If
    End Sub

#End Region

#Region "Filter"

    ''' <summary>
    ''' One handler serves all four group filter buttons. Each switch raises CheckedChanged twice:
    ''' once for the button losing the check and once for the button gaining it. Only the gaining
    ''' one passes the Checked test, which maps the sender to byFilterModus_Gruppe 0 (Sparten), 1, 2
    ''' or 3 (Riegen) and then refills the display.
    ''' </summary>
    Private Sub rdb_Filter_Gruppe_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Filter_Sparten.CheckedChanged, rdb_Filter_Gruppe1.CheckedChanged, rdb_Filter_Gruppe2.CheckedChanged, rdb_Filter_Riegen.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        If sender Is rdb_Filter_Sparten Then byFilterModus_Gruppe = 0
        If sender Is rdb_Filter_Gruppe1 Then byFilterModus_Gruppe = 1
        If sender Is rdb_Filter_Gruppe2 Then byFilterModus_Gruppe = 2
        If sender Is rdb_Filter_Riegen Then byFilterModus_Gruppe = 3
        DaGr_Anzeige_füllen()
        ' The reset runs only while grp_Filter is shown. A mode switch with the filter panel
        ' closed refills the grid but leaves the rest untouched.
        If grp_Filter.Visible Then DaGr_Anzeige_Reset()
    End Sub

    Private Sub btn_DaGr_Anzeige_reset_Click(sender As Object, e As EventArgs) Handles btn_DaGr_Anzeige_reset.Click
        DaGr_Anzeige_Reset()
    End Sub

    Private Sub DaGr_Anzeige_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Anzeige.ColumnHeaderMouseClick
        ' nach dem Sortieren ist keine Zeile mehr gewählt
        DaGr_Anzeige.ClearSelection()
    End Sub

    Private Sub rdb_Ordnung_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Ordnung_alpha.CheckedChanged, rdb_Ordnung_StartNr.CheckedChanged, rdb_Ordnung_Klassen.CheckedChanged, rdb_Ordnung_Leistung.CheckedChanged, rdb_Ordnung_Riegen.CheckedChanged, rdb_Ordnung_Alter.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        ' Same double-event pattern as the group filter: only the button becoming checked triggers
        ' Ordnung_setzen, so each switch re-orders once and not twice.
        If CType(sender, RadioButton).Checked Then Ordnung_setzen()
    End Sub

    Private Sub chk_AK2_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AK2.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        ' Auswahl einer AK hebt "alle AK" auf (wie die MouseUp-Auswahl der AK-Felder)
        If chk_AK2.Checked Then rdb_alleAKs.Checked = False
    End Sub

#End Region

#Region "Listen wählen: Startlisten, Sammellaufzettel, Bestenliste"

    ''' <summary>
    ''' Shared start for the three list buttons. It clears the button states, highlights the chosen
    ''' button, fixes byFilterModus_Urkunden at 2, empties strFilter and opens the filter panel.
    ''' Callers clear the other two list flags before the call and set their own flag after it, so
    ''' exactly one of the three is True afterwards.
    ''' </summary>
    Private Sub Filter_öffnen(btn As Button, strText As String)
        Reset_Schalter()
        Reset_Schalter_Listenauswahl()
        btn.BackColor = Color.LightGreen
        grp_Filter.Text = strText
        byFilterModus_Urkunden = 2
        strFilter = ""
        grp_Filter.Visible = True
    End Sub

    Private Sub btn_Startlisten_Click(sender As Object, e As EventArgs) Handles btn_Startlisten.Click
        flag_Sammellaufzettel = False
        flag_Bestlisten_bearbeiten = False
        Filter_öffnen(btn_Startlisten, "Filter für Einzelstartlisten")
        flag_Startlisten = True
        ' Restores the stored membership choice to the radio buttons: 1 is Gruppe1, 2 is Gruppe2,
        ' 3 is Klasse, and any other value, including 0, is Sparte. Because the form is visible,
        ' checking a button raises rdb_SL_Zugehörigkeit_CheckedChanged, which writes the matching
        ' value back. An out-of-range value such as 5 is therefore stored as 0 only if
        ' rdb_SL_Sparte was not already checked.
        Select Case Einstellungen.bySL_Sparte_Grp1_Grp2_drucken
            Case 1 : rdb_SL_Grp1.Checked = True
            Case 2 : rdb_SL_Grp2.Checked = True
            Case 3 : rdb_SL_Klasse.Checked = True
            Case Else : rdb_SL_Sparte.Checked = True
        End Select
        grp_EinstellungenStartlisten.Visible = True
    End Sub

    Private Sub btn_Sammellaufzettel_Click(sender As Object, e As EventArgs) Handles btn_Sammellaufzettel.Click
        flag_Startlisten = False
        flag_Bestlisten_bearbeiten = False
        Filter_öffnen(btn_Sammellaufzettel, "Filter für Sammellaufzettel")
        flag_Sammellaufzettel = True
        ' The Sammellaufzettel options differ by mode: BJS mode shows the BJS panel, and every
        ' other mode shows the DSA panel.
        If DSA.flag_BJS_Modus Then
            grp_Sammellaufzettel_BJS.Visible = True
        Else
            grp_Sammellaufzettel_DSA.Visible = True
        End If
    End Sub

    Private Sub btn_Bestenliste_Click(sender As Object, e As EventArgs) Handles btn_Bestenliste.Click
        flag_Startlisten = False
        flag_Sammellaufzettel = False
        Filter_öffnen(btn_Bestenliste, "Filter für Bestenlisten")
        flag_Bestlisten_bearbeiten = True
        grp_Bestenliste.Visible = True
        Disziplinen_Bestenliste_setzen()
        ' btn_Listenwählen stays disabled for best lists only. The other two list buttons leave
        ' its state to Filter_öffnen and the reset routines.
        btn_Listenwählen.Enabled = False
    End Sub

    Private Sub btn_Schließen_Startlisten_Click(sender As Object, e As EventArgs) Handles btn_Schließen_Startlisten.Click
        grp_Startlisten.Visible = False
        grp_Filter.Visible = True
        ' Leaving the start list view returns to the filter panel. The print handlers are removed
        ' there so that a later job does not also run the start list page code.
        DruckHandler_löschen()
    End Sub

#End Region

#Region "Startlisten"

    Private Sub DaGr_Gruppe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Gruppe1.CellClick, DaGr_Gruppe2.CellClick, DaGr_Gruppe3.CellClick, DaGr_Gruppe4.CellClick
        ' Header clicks report RowIndex -1 and are ignored. bySL_Gruppe records which of the four
        ' grids was used (1–4), and column 1 of the clicked row supplies the discipline name used
        ' for printing.
        If e.RowIndex < 0 Then Exit Sub
        Dim grid As DataGridView = CType(sender, DataGridView)
        If grid Is DaGr_Gruppe1 Then bySL_Gruppe = 1
        If grid Is DaGr_Gruppe2 Then bySL_Gruppe = 2
        If grid Is DaGr_Gruppe3 Then bySL_Gruppe = 3
        If grid Is DaGr_Gruppe4 Then bySL_Gruppe = 4
        strDisziplin = CStr(grid(1, e.RowIndex).Value)
        lbl_gewählteDisziplin.Text = strDisziplin
        ' mit einer gewählten Disziplin werden die Druckknöpfe frei (im Designer gesperrt)
        btn_Startlisten_Drucken.Enabled = True : btn_Startlisten_Druckvorschau.Enabled = True
    End Sub

    Private Sub btn_Startlisten_Druckvorschau_Click(sender As Object, e As EventArgs) Handles btn_Startlisten_Druckvorschau.Click
        Startlisten_drucken(True)
    End Sub

    Private Sub btn_Startlisten_Drucken_Click(sender As Object, e As EventArgs) Handles btn_Startlisten_Drucken.Click
        Startlisten_drucken(False)
    End Sub

    Private Sub btn_Startlisten_markieren_Click(sender As Object, e As EventArgs) Handles btn_Startlisten_markieren.Click
        ' alle Disziplinen mit Teilnehmern zum Druck auswählen
        For Each grid As DataGridView In {DaGr_Gruppe1, DaGr_Gruppe2, DaGr_Gruppe3, DaGr_Gruppe4}
            grid.ClearSelection()
            For Each r As DataGridViewRow In grid.Rows
                ' Selects every row whose column 0 value is above zero. Val turns empty, missing
                ' or non-numeric cells into 0. A cell "3" selects the row, while "" or Nothing
                ' (CStr gives "") leaves it out.
                If Val(CStr(r.Cells(0).Value)) > 0 Then r.Selected = True
            Next
        Next
        ' Enables both print buttons even when no row qualified, so printing can still be started
        ' after marking.
        btn_Startlisten_Drucken.Enabled = True : btn_Startlisten_Druckvorschau.Enabled = True
    End Sub

    Private Sub chk_Analyse_aktive_Disziplinen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Analyse_aktive_Disziplinen.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        ' The discipline grids are rebuilt only while the start list panel is open. Otherwise the
        ' new setting takes effect the next time it is opened.
        If grp_Startlisten.Visible Then Startlisten_DaGr_setzen()
    End Sub

    Private Sub rdb_SL_Filter_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_SL_alle_Erwerber.CheckedChanged, rdb_SL_ohne_Gold.CheckedChanged, rdb_SL_ohne_Gruppe.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        ' Stufenbereich der Gruppe, der in die Startliste kommt
        byStufe_unten = 0
        byStufe_oben = 3
        If rdb_SL_ohne_Gold.Checked Then byStufe_oben = 2
        If rdb_SL_ohne_Gruppe.Checked Then byStufe_oben = 0
        If grp_Startlisten.Visible Then Startlisten_DaGr_setzen()
    End Sub

    Private Sub rdb_SL_Zugehörigkeit_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_SL_Sparte.CheckedChanged, rdb_SL_Grp1.CheckedChanged, rdb_SL_Grp2.CheckedChanged, rdb_SL_Klasse.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        ' Zugehörigkeit, die in der Startliste gedruckt wird (FuncTE_drucken): 0 Sparte, 1 Gruppe1, 2 Gruppe2, 3 Klasse
        If rdb_SL_Sparte.Checked Then Einstellungen.bySL_Sparte_Grp1_Grp2_drucken = 0
        If rdb_SL_Grp1.Checked Then Einstellungen.bySL_Sparte_Grp1_Grp2_drucken = 1
        If rdb_SL_Grp2.Checked Then Einstellungen.bySL_Sparte_Grp1_Grp2_drucken = 2
        If rdb_SL_Klasse.Checked Then Einstellungen.bySL_Sparte_Grp1_Grp2_drucken = 3
    End Sub

    Private Sub rdb_SL_Kopie_Click(sender As Object, e As EventArgs) Handles rdb_SL_Kopie1.Click, rdb_SL_Kopie2.Click
        ' Handles Click rather than CheckedChanged, so only a user click sets the copy mode. The
        ' value is 2 when the second option is checked and 1 otherwise.
        bySL_Kopie = 1
        If rdb_SL_Kopie2.Checked Then bySL_Kopie = 2
    End Sub

    Private Sub rdb_Bahn_Click(sender As Object, e As EventArgs) Handles rdb_25mBahn.Click, rdb_50mBahn.Click
        ' The flag is True for the 25 m pool and False for 50 m. Both buttons share this handler,
        ' so either click stores the current state.
        Einstellungen.flag_Schwimmbahnlänge_25 = rdb_25mBahn.Checked
    End Sub

    Private Sub chk_Kurzstrecke_Laufen_zweimal_Click(sender As Object, e As EventArgs) Handles chk_Kurzstrecke_Laufen_zweimal.Click
        Einstellungen.flag_StartundZiel_drucken = chk_Kurzstrecke_Laufen_zweimal.Checked
    End Sub

#End Region

#Region "Seriendruck"

    Private Sub DaGr_Serie_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Serie.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Header clicks (RowIndex -1) do nothing. Any data row starts the series print for that
        ' row index at once, with no separate print button.
        Seriendruck_ausführen(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Common entry for the series documents. It highlights the button, ends start list mode,
    ''' stores the document code in bySeriendruckDokumente and hands over to Auswahl_drucke. Each
    ''' button passes its own code.
    ''' </summary>
    Private Sub Serie_wählen(btn As Button, byDokument As Byte)
        Reset_Schalter_Listenauswahl()
        btn.BackColor = Color.LightGreen
        flag_Startlisten = False
        bySeriendruckDokumente = byDokument
        Auswahl_drucke()
    End Sub

    Private Sub btn_Serie_Urkunden_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_Serie_Urkunden.MouseDown
        ' Clears the highlights on mouse-down, before the Click handler below highlights this
        ' button again.
        Reset_Schalter_Listenauswahl()
    End Sub

    Private Sub btn_Serie_Urkunden_Click(sender As Object, e As EventArgs) Handles btn_Serie_Urkunden.Click
        ' The same button yields code 17 in MK mode and code 3 in every other mode.
        If DSA.flag_MK_Modus Then
            Serie_wählen(btn_Serie_Urkunden, 17)
        Else
            Serie_wählen(btn_Serie_Urkunden, 3)
        End If
    End Sub

    Private Sub btn_Serie_Teilnehmerurkunden_Click(sender As Object, e As EventArgs) Handles btn_Serie_Teilnehmerurkunden.Click
        Serie_wählen(btn_Serie_Teilnehmerurkunden, 13)
    End Sub

    Private Sub btn_Serie_Kinder_Wertungskarte_Click(sender As Object, e As EventArgs) Handles btn_Serie_Kinder_Wertungskarte.Click
        Serie_wählen(btn_Serie_Kinder_Wertungskarte, 14)
    End Sub

    Private Sub btn_Serie_SN_Click(sender As Object, e As EventArgs) Handles btn_Serie_SN.Click
        Serie_wählen(btn_Serie_SN, 15)
    End Sub

    ''' <summary>
    ''' Wired to MouseUp and not to Click. It reacts to any mouse button, but not to keyboard
    ''' activation of the button.
    ''' </summary>
    Private Sub btn_Serie_Datenschutzerklärung_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Serie_Datenschutzerklärung.MouseUp
        Serie_wählen(btn_Serie_Datenschutzerklärung, 11)
    End Sub

    Private Sub btn_Serie_MK_prüfkarte_Click(sender As Object, e As EventArgs) Handles btn_Serie_MK_prüfkarte.Click
        Serie_wählen(btn_Serie_MK_prüfkarte, 12)
    End Sub

    ''' <summary>
    ''' Start numbers skip Serie_wählen. The panel for the number range opens first, and the grid is
    ''' filled only after btn_StartNr_ok confirms the range.
    ''' </summary>
    Private Sub btn_Serie_Startnummern_Click(sender As Object, e As EventArgs) Handles btn_Serie_Startnummern.Click
        Reset_Schalter_Listenauswahl()
        btn_Serie_Startnummern.BackColor = Color.LightGreen
        bySeriendruckDokumente = 16
        grp_Startnummern_drucken.Visible = True
        lbl_StartNr_Einzug.Visible = True
        tb_Startnummer_von.Focus()
    End Sub

    Private Sub btn_StartNr_ok_Click(sender As Object, e As EventArgs) Handles btn_StartNr_ok.Click
        ' An upper bound below the lower one is raised to it. With "20" to "5" the range becomes
        ' 20 to 20. Non-numeric text counts as 0 through Val.
        If Val(tb_Startnummer_bis.Text) < Val(tb_Startnummer_von.Text) Then tb_Startnummer_bis.Text = tb_Startnummer_von.Text
        ' Code 16 is set again because other handlers in this form, for example the PK buttons,
        ' may have changed bySeriendruckDokumente since the start number button was pressed.
        bySeriendruckDokumente = 16
        DaGr_Serie_füllen()
    End Sub

    Private Sub rdb_LF_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_LF_normal.CheckedChanged, rdb_LF_erw_LK.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        ' Stores the choice and refills the series grid, so the visible entries follow the new
        ' filter at once.
        flag_nur_erwLK_drucken = rdb_LF_erw_LK.Checked
        DaGr_Serie_füllen()
    End Sub

    Private Sub rdb_PK_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_PK_erstellen.CheckedChanged, rdb_PK_Orginal_drucken.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        ' Either PK option switches the document code to 2 and refills the grid.
        ' flag_PK_auf_Original decides whether the output is printed onto the original form.
        flag_PK_auf_Original = rdb_PK_Orginal_drucken.Checked
        bySeriendruckDokumente = 2
        DaGr_Serie_füllen()
    End Sub

    Private Sub chk_PK_ohne_Tel_und_Mail_drucken_CheckedChanged(sender As Object, e As EventArgs) Handles chk_PK_ohne_Tel_und_Mail_drucken.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        DSA.flag_PK_ohne_TelundMail_drucken = chk_PK_ohne_Tel_und_Mail_drucken.Checked
    End Sub

    Private Sub chk_PK_als_Laufzettel_CheckedChanged(sender As Object, e As EventArgs) Handles chk_PK_als_Laufzettel.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        DSA.flag_PK_als_Laufzettel = chk_PK_als_Laufzettel.Checked
    End Sub

    Private Sub chk_Unterschrift_Prüfer_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Unterschrift_Prüfer.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        DSA.flag_Prüferunterschrift_nutzen = chk_Unterschrift_Prüfer.Checked
    End Sub

    Private Sub rdb_Disziplinen_nächstes_Jahr_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Disziplinen_nächstes_Jahr.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        flag_nächstes_Jahr_drucken = rdb_Disziplinen_nächstes_Jahr.Checked
    End Sub

    Private Sub tb_Startnummer_Enter(sender As Object, e As EventArgs) Handles tb_Startnummer_von.Enter, tb_Startnummer_bis.Enter
        ' Selecting the whole content on entry lets a typed number replace the old one instead of
        ' appending to it.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub tb_Startnummer_Leave(sender As Object, e As EventArgs) Handles tb_Startnummer_von.Leave, tb_Startnummer_bis.Leave
        With CType(sender, TextBox)
            ' Non-numeric text, including an empty box, falls back to "1", so the range always
            ' holds a number when the grid is filled.
            If Not IsNumeric(.Text) Then .Text = "1"
        End With
    End Sub

#End Region

#Region "Blanko-Laufzettel"

    Private Sub btn_Laufzettel_Satz_drucken_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Laufzettel_Satz_drucken.MouseUp
        Reset_Schalter_Listenauswahl()
        btn_Laufzettel_Satz_drucken.BackColor = Color.LightGreen

        ' Both lists are rebuilt on every opening with one entry per age class from 1 to
        ' maxAltersklassen, prefixed "W " or "M ". List index i therefore stands for age class i +
        ' 1, which Blanko_Laufzettel_drucken relies on.
        lst_Laufzettel_AK_W.Items.Clear()
        lst_Laufzettel_AK_M.Items.Clear()
        For a As Integer = 1 To maxAltersklassen
            lst_Laufzettel_AK_W.Items.Add("W " & strAK(a))
            lst_Laufzettel_AK_M.Items.Add("M " & strAK(a))
        Next
        ' Syncs the box with the flag. Because the form is visible, the change raises
        ' chk_nur_erwLK_Drucken_CheckedChanged, which writes the same value back.
        chk_nur_erwLK_Drucken.Checked = flag_nur_erwLK_drucken
        grp_Laufzettel_drucken.Visible = True
        grp_Laufzettel_drucken.BringToFront()
    End Sub

    Private Sub btn_Blanko_Laufzettel_schließen_Click(sender As Object, e As EventArgs) Handles btn_Blanko_Laufzettel_schließen.Click
        grp_Laufzettel_drucken.Visible = False
        ' Clears flag_blanko_Laufzettel in case the panel is left while the flag is still set.
        flag_blanko_Laufzettel = False
        Reset_Schalter_Listenauswahl()
    End Sub

    Private Sub lst_Laufzettel_AK_W_MouseDown(sender As Object, e As MouseEventArgs) Handles lst_Laufzettel_AK_W.MouseDown
        ' A mouse press in one list clears the other, so a mouse selection lives in only one
        ' gender list.
        lst_Laufzettel_AK_M.ClearSelected()
    End Sub

    Private Sub lst_Laufzettel_AK_M_MouseDown(sender As Object, e As MouseEventArgs) Handles lst_Laufzettel_AK_M.MouseDown
        lst_Laufzettel_AK_W.ClearSelected()
    End Sub

    Private Sub lst_Laufzettel_AK_W_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Laufzettel_AK_W.SelectedIndexChanged
        ' The gender option is set only for a real selection. SelectedIndexChanged also fires when
        ' the selection is cleared from the other list, and then SelectedIndex is -1.
        If lst_Laufzettel_AK_W.SelectedIndex >= 0 Then rdb_Laufzettel_W.Checked = True
        ' mit einer gewählten AK werden die Druckknöpfe frei (im Designer gesperrt)
        btn_Laufzettel_Blanko_quer_drucken.Enabled = True : btn_Laufzettel_blanko_hoch_drucken.Enabled = True
    End Sub

    Private Sub lst_Laufzettel_AK_M_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Laufzettel_AK_M.SelectedIndexChanged
        If lst_Laufzettel_AK_M.SelectedIndex >= 0 Then rdb_Laufzettel_M.Checked = True
        btn_Laufzettel_Blanko_quer_drucken.Enabled = True : btn_Laufzettel_blanko_hoch_drucken.Enabled = True
    End Sub

    Private Sub chk_nur_erwLK_Drucken_CheckedChanged(sender As Object, e As EventArgs) Handles chk_nur_erwLK_Drucken.CheckedChanged
        ' nur bei Bedienung des sichtbaren Formulars (nicht beim Aufbau in InitializeComponent)
        If Not Me.Visible Then Exit Sub
        flag_nur_erwLK_drucken = chk_nur_erwLK_Drucken.Checked
    End Sub

    ''' <summary>
    ''' Druck mit Vorschau (chk_Druckvorschau_Laufzettel) oder direkt, Anzahl nach tb_Anzahl_Ausdrucke_Laufzettel
    ''' </summary>
    Private Sub Blanko_Laufzettel_auslösen(strDokument As String, byPage As Byte)
        ' The copy count comes from the text box through Val. "" or "0" gives 1 and "3" gives 3.
        ' It is applied only to direct printing; the preview path hands Druck_auslösen just the
        ' document name and the page code.
        Dim Anzahl As Integer = CInt(Val(tb_Anzahl_Ausdrucke_Laufzettel.Text))
        If Anzahl < 1 Then Anzahl = 1
        If chk_Druckvorschau_Laufzettel.Checked Then
            Druck_auslösen(strDokument, byPage)
        Else
            ' Direct printing sets the printer from the main menu's printer box and sets the
            ' orientation: page code 0 prints landscape and any other value portrait. Each Print
            ' call raises the PrintPage handler attached by the caller.
            PD.DocumentName = strDokument
            PD.PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            PD.DefaultPageSettings.Landscape = (byPage = 0)
            For n As Integer = 1 To Anzahl
                PD.Print()
            Next
        End If
    End Sub

    Private Sub Blanko_Laufzettel_drucken(flag_quer As Boolean)
        ' At least one age class must be selected in either list. Otherwise the user is told and
        ' nothing is printed.
        If lst_Laufzettel_AK_W.SelectedIndices.Count = 0 And lst_Laufzettel_AK_M.SelectedIndices.Count = 0 Then
            MsgBox("Bitte mindestens eine Altersklasse wählen.", vbInformation + vbOKOnly, strPI)
            Exit Sub
        End If
        ' flag_blanko_Laufzettel stays True for the whole loop and is reset after it.
        flag_blanko_Laufzettel = True
        For Each lst As ListBox In {lst_Laufzettel_AK_W, lst_Laufzettel_AK_M}
            For Each idx As Integer In lst.SelectedIndices
                ' Each selected entry is printed as a separate job. xGS is 0 for the W list and 1
                ' for the M list, and xAkKl is the list index plus one, so the third "W" entry
                ' (index 2) prints age class 3 with xGS 0.
                xGS = If(lst Is lst_Laufzettel_AK_M, 1, 0)
                xAkKl = idx + 1
                ' AddHandler attaches one more handler on every call. The preceding
                ' DruckHandler_löschen keeps repeated passes from stacking page handlers onto PD.
                DruckHandler_löschen()
                If flag_quer Then
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_quer
                    ' "quer" passes page code 0 (landscape) and "hoch" passes 1 (portrait). The
                    ' document name carries the list entry text.
                    Blanko_Laufzettel_auslösen("Laufzettel " & lst.Items(idx).ToString, 0)
                Else
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
                    Blanko_Laufzettel_auslösen("Laufzettel " & lst.Items(idx).ToString, 1)
                End If
            Next
        Next
        DruckHandler_löschen()
        flag_blanko_Laufzettel = False
    End Sub

    Private Sub btn_Laufzettel_Blanko_quer_drucken_Click(sender As Object, e As EventArgs) Handles btn_Laufzettel_Blanko_quer_drucken.Click
        Blanko_Laufzettel_drucken(True)
    End Sub

    Private Sub btn_Laufzettel_blanko_hoch_drucken_Click(sender As Object, e As EventArgs) Handles btn_Laufzettel_blanko_hoch_drucken.Click
        Blanko_Laufzettel_drucken(False)
    End Sub

    ''' <summary>
    ''' One job for the blank collective run sheet. It is printed in landscape, and handlers are
    ''' cleared before and after so none remain attached to PD.
    ''' </summary>
    Private Sub btn_Blanko_Laufzettel_drucken_Click(sender As Object, e As EventArgs) Handles btn_Blanko_Laufzettel_drucken.Click
        ' Sammel-Laufzettel für drei AK (rdb_Sammellaufzettel_1..7, rdb_Laufzettel_M/W)
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf ClassDSA.Laufzettel_Sammel_Blanko_drucken
        Blanko_Laufzettel_auslösen("Laufzettel blanko", 0)
        DruckHandler_löschen()
    End Sub

#End Region

#Region "Bedingungen"

    ''' <summary>
    ''' The print buttons for disability classes start disabled. They are enabled only once a class
    ''' is picked in rdb_Behindertenklasse_CheckedChanged.
    ''' </summary>
    Private Sub btn_Bedingungen_drucken_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Bedingungen_drucken.MouseUp
        Reset_Schalter_Listenauswahl()
        btn_Bedingungen_drucken.BackColor = Color.LightGreen
        grp_Bedingungen.Visible = True
        grp_Bedingen_Beh.Visible = True
        grp_Bedingungen.BringToFront()
        grp_Bedingen_Beh.BringToFront()
        btn_Beh_Erw_drucken.Enabled = False
        btn_Beh_Jugend_drucken.Enabled = False
    End Sub

    Private Sub btn_Bedingungen_drucken_schließen_Click(sender As Object, e As EventArgs) Handles btn_Bedingungen_drucken_schließen.Click
        grp_Bedingungen.Visible = False
        grp_Bedingen_Beh.Visible = False
        btn_Bedingungen_drucken.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub rdb_Bedingungen_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Bedingungen_M.CheckedChanged, rdb_Bedingungen_W.CheckedChanged
        ' The print buttons are enabled when either gender is checked. Both buttons always share
        ' the same state.
        btn_BedingungenDrucken_Erw.Enabled = rdb_Bedingungen_M.Checked Or rdb_Bedingungen_W.Checked
        btn_BedingungenDrucken_Jugend.Enabled = btn_BedingungenDrucken_Erw.Enabled
    End Sub

    ''' <summary>
    ''' With "next year" chosen, DSA.akt_Jahr is raised from its current value i to i + 1 and the
    ''' value files are reloaded before printing. Afterwards the year goes back to i and the data is
    ''' reloaded again. The restore runs only if the year was changed, so the normal case skips the
    ''' second reload.
    ''' </summary>
    Private Sub Bedingungen_normal_drucken(flag_Jugend As Boolean)
        Dim i As Integer = DSA.akt_Jahr
        flag_Bedingungen_Beh = False
        If flag_nächstes_Jahr_drucken Then
            DSA.akt_Jahr = i + 1
            WerteDateienDSA_undAKs_einlesen()
        End If
        If flag_Jugend Then Bedingungen_Drucken_Jugend() Else Bedingungen_Drucken_Erw()
        If DSA.akt_Jahr <> i Then
            DSA.akt_Jahr = i
            WerteDateienDSA_undAKs_einlesen()
        End If
    End Sub

    Private Sub btn_BedingungenDrucken_Erw_Click(sender As Object, e As EventArgs) Handles btn_BedingungenDrucken_Erw.Click
        Bedingungen_normal_drucken(False)
    End Sub

    Private Sub btn_BedingungenDrucken_Jugend_Click(sender As Object, e As EventArgs) Handles btn_BedingungenDrucken_Jugend.Click
        Bedingungen_normal_drucken(True)
    End Sub

    Private Sub btn_Beh_Erw_drucken_Click(sender As Object, e As EventArgs) Handles btn_Beh_Erw_drucken.Click
        ' flag_Bedingungen_Beh is True only for the duration of this print.
        ' byBedingungen_Jugend_drucken is 0 for adults here and 1 in the youth handler below.
        flag_Bedingungen_Beh = True
        byBedingungen_Jugend_drucken = 0
        Drucken_Bedingungen_Beh()
        flag_Bedingungen_Beh = False
    End Sub

    Private Sub btn_Beh_Jugend_drucken_Click(sender As Object, e As EventArgs) Handles btn_Beh_Jugend_drucken.Click
        flag_Bedingungen_Beh = True
        byBedingungen_Jugend_drucken = 1
        Drucken_Bedingungen_Beh()
        flag_Bedingungen_Beh = False
    End Sub

    ''' <summary>
    ''' Wahl einer Behindertenklasse (weiblich / männlich) gibt die Druckknöpfe frei
    ''' </summary>
    Private Sub rdb_Behindertenklasse_CheckedChanged(sender As Object, e As EventArgs) Handles _
            rdb_W_A.CheckedChanged, rdb_M_A.CheckedChanged, rdb_W_BI.CheckedChanged, rdb_M_BI.CheckedChanged,
            rdb_W_BII.CheckedChanged, rdb_M_BII.CheckedChanged, rdb_W_CI.CheckedChanged, rdb_M_CI.CheckedChanged,
            rdb_W_CII.CheckedChanged, rdb_M_CII.CheckedChanged, rdb_W_DI.CheckedChanged, rdb_M_DI.CheckedChanged,
            rdb_W_DII.CheckedChanged, rdb_M_DII.CheckedChanged, rdb_W_EI.CheckedChanged, rdb_M_EI.CheckedChanged,
            rdb_W_EII.CheckedChanged, rdb_M_EII.CheckedChanged, rdb_W_FI.CheckedChanged, rdb_M_FI.CheckedChanged,
            rdb_W_FII.CheckedChanged, rdb_M_FII.CheckedChanged, rdb_W_FIII.CheckedChanged, rdb_M_FIII.CheckedChanged,
            rdb_W_GI.CheckedChanged, rdb_M_GI.CheckedChanged, rdb_W_GII.CheckedChanged, rdb_M_GII.CheckedChanged,
            rdb_W_GIV.CheckedChanged, rdb_M_GIV.CheckedChanged, rdb_W_HI.CheckedChanged, rdb_M_HI.CheckedChanged,
            rdb_W_HII.CheckedChanged, rdb_M_HII.CheckedChanged, rdb_W_HIII.CheckedChanged, rdb_M_HIII.CheckedChanged,
            rdb_W_HIV.CheckedChanged, rdb_M_HIV.CheckedChanged, rdb_W_I.CheckedChanged, rdb_M_I.CheckedChanged,
            rdb_W_J.CheckedChanged, rdb_M_J.CheckedChanged, rdb_W_K.CheckedChanged, rdb_M_K.CheckedChanged
        ' Of the pair of events each switch raises, only the newly checked class enables the
        ' buttons. They stay enabled until the panel is reopened.
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        btn_Beh_Erw_drucken.Enabled = True
        btn_Beh_Jugend_drucken.Enabled = True
    End Sub

#End Region

#Region "Prüfdatum, Riegen- und Startnummernliste, KiLa"

    Private Sub btn_Prüfdatum_Click(sender As Object, e As EventArgs) Handles btn_Prüfdatum.Click
        Reset_Schalter_Listenauswahl()
        btn_Prüfdatum.BackColor = Color.LightGreen
        ' Resetting to Nothing gives the default Date, so an old date is not reused. The print
        ' button is enabled only after a row click sets a real date.
        Prüfdatum = Nothing
        DaGr_Prüfdatum_füllen()
        grp_Prüfdatum.Visible = True
        grp_Prüfdatum.BringToFront()
    End Sub

    Private Sub DaGr_Prüfdatum_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Prüfdatum.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Column 0 of the clicked row holds the date. CDate converts it for use as the print
        ' filter and in the document name.
        Prüfdatum = CDate(DaGr_Prüfdatum(0, e.RowIndex).Value)
        ' mit einem gewählten Tag wird der Druckknopf frei (im Designer gesperrt)
        btn_Prüfdatum_drucken.Enabled = True
    End Sub

    Private Sub btn_Prüfdatum_drucken_Click(sender As Object, e As EventArgs) Handles btn_Prüfdatum_drucken.Click
        DruckHandler_löschen()
        ' The page and line counters are zeroed so that every print or preview starts at the first
        ' page. The title shows the short date, or nothing while Prüfdatum is still the default
        ' Date.
        intDruckSeite = 0 : intDruckZeile = 0
        AddHandler PD.PrintPage, AddressOf Druck_Prüfdatum
        Druck_auslösen("Prüfungen am " & If(Prüfdatum = Nothing, "", Prüfdatum.ToString("d")), 1)
    End Sub

    Private Sub btn_Prüfdatum_schließen_Click(sender As Object, e As EventArgs) Handles btn_Prüfdatum_schließen.Click
        grp_Prüfdatum.Visible = False
        btn_Prüfdatum.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' Riegen and start number lists need no extra panel. They print at once with the current
    ''' sparten filter text in the document name, after the counters are reset.
    ''' </summary>
    Private Sub btn_Riegenliste_Click(sender As Object, e As EventArgs) Handles btn_Riegenliste.Click
        Reset_Schalter_Listenauswahl()
        DruckHandler_löschen()
        intDruckSeite = 0 : intDruckZeile = 0
        AddHandler PD.PrintPage, AddressOf Druck_Riegenliste
        Druck_auslösen("Riegenliste " & strFilterSpartenfürDruck, 0)
    End Sub

    Private Sub btn_Startnummerliste_Click(sender As Object, e As EventArgs) Handles btn_Startnummerliste.Click
        Reset_Schalter_Listenauswahl()
        DruckHandler_löschen()
        intDruckSeite = 0 : intDruckZeile = 0
        AddHandler PD.PrintPage, AddressOf Druck_Startnummernliste
        Druck_auslösen("Startnummernliste " & strFilterSpartenfürDruck, 0)
    End Sub

    Private Sub btn_KiLa_Liste_Click(sender As Object, e As EventArgs) Handles btn_KiLa_Liste.Click
        Reset_Schalter_Listenauswahl()
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Drucken_KiLa_Liste
        Druck_auslösen("KiLa-Liste " & strFilterSpartenfürDruck, 0)
    End Sub

#End Region

#Region "Bestenliste"

    Private Sub btn_Auswertung_Bestleistungen_Click(sender As Object, e As EventArgs) Handles btn_Auswertung_Bestleistungen.Click
        ' Without disciplines in the list there is nothing to collect, so the handler returns
        ' early.
        If lst_Disziplinen_Bestenliste.Items.Count = 0 Then Exit Sub
        ' The wait cursor covers the collection over all disciplines. It is reset before the print
        ' dialog, so the preview does not inherit it.
        Cursor = Cursors.WaitCursor
        Bestenliste_gesamt_sammeln()
        Grp_Bestenliste_anzeigen.Visible = False
        grp_Filter.Visible = True
        Cursor = Cursors.Default

        DruckHandler_löschen()
        intDruckSeite = 0 : intDruckZeile = 0
        AddHandler PD.PrintPage, AddressOf Drucken_Bestenliste_gesamt
        Druck_auslösen("Bestenliste komplett", 0)
    End Sub

    Private Sub tb_Auswertung_Bestenlisten_bisPLatz_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_Auswertung_Bestenlisten_bisPLatz.MouseUp
        tb_Auswertung_Bestenlisten_bisPLatz.SelectAll()
    End Sub

    Private Sub tb_Auswertung_Bestenlisten_bisPLatz_Leave(sender As Object, e As EventArgs) Handles tb_Auswertung_Bestenlisten_bisPLatz.Leave
        ' A value below 1, including empty or non-numeric text (Val gives 0), falls back to "3".
        If Val(tb_Auswertung_Bestenlisten_bisPLatz.Text) < 1 Then tb_Auswertung_Bestenlisten_bisPLatz.Text = "3"
    End Sub

    Private Sub tb_drucken_bis_Platz_MouseUp(sender As Object, e As MouseEventArgs) Handles tb_drucken_bis_Platz.MouseUp
        tb_drucken_bis_Platz.SelectAll()
    End Sub

    Private Sub tb_drucken_bis_Platz_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_drucken_bis_Platz.Validating
        ' Cancelling validation keeps the focus in the box, so a value such as "0" or "abc" cannot
        ' be left until it is corrected. The beep is the only feedback.
        If Not IsNumeric(tb_drucken_bis_Platz.Text) OrElse Val(tb_drucken_bis_Platz.Text) < 1 Then
            Beep()
            e.Cancel = True
        End If
    End Sub

    Private Sub btn_Export_csv_Click(sender As Object, e As EventArgs) Handles btn_Export_csv.Click
        With SaveFileDialog1
            .Filter = "csv-Dateien (*.csv)|*.csv"
            ' The proposed file name carries the selected discipline. If the dialog is not
            ' confirmed with OK, nothing is written.
            .FileName = "Bestenliste " & strDisziplin_Bestenliste & ".csv"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Bestenliste_csv_schreiben(.FileName)
        End With
    End Sub

    ''' <summary>
    ''' die sichtbaren Zeilen von DaGr_Bestenliste als csv (Trennzeichen ;) schreiben
    ''' </summary>
    Private Sub Bestenliste_csv_schreiben(strDatei As String)
        ' Creates or overwrites the file, as the False argument turns off appending.
        ' UTF8Encoding(True) writes a byte order mark before the text.
        Using sw As New StreamWriter(strDatei, False, New System.Text.UTF8Encoding(True))
            Dim kopf As New List(Of String)
            ' The header takes every column, including hidden ones, and each data row also writes
            ' all of its cells. Header and rows therefore keep the same column count.
            For Each c As DataGridViewColumn In DaGr_Bestenliste.Columns
                kopf.Add(c.HeaderText)
            Next
            sw.WriteLine(String.Join(";", kopf))
            For Each r As DataGridViewRow In DaGr_Bestenliste.Rows
                ' Rows hidden by a filter are skipped, so the file matches what the grid shows.
                ' Empty cells are written as "" so the positions between the separators stay
                ' aligned.
                If r.Visible = False Then Continue For
                Dim zeile As New List(Of String)
                For Each c As DataGridViewCell In r.Cells
                    zeile.Add(If(c.Value Is Nothing, "", c.Value.ToString))
                Next
                sw.WriteLine(String.Join(";", zeile))
            Next
        End Using
    End Sub

    Private Sub tb_Riege_Bestenliste_Enter(sender As Object, e As EventArgs) Handles tb_Riege_Bestenliste.Enter
        tb_Riege_Bestenliste.SelectAll()
    End Sub

    Private Sub tb_Riege_Bestenliste_TextChanged(sender As Object, e As EventArgs) Handles tb_Riege_Bestenliste.TextChanged
        ' nur Ziffern zulassen
        If tb_Riege_Bestenliste.Text <> "" And Not IsNumeric(tb_Riege_Bestenliste.Text) Then
            Beep()
            tb_Riege_Bestenliste.Text = ""
        End If
    End Sub

    Private Sub tb_Riege_Bestenliste_Leave(sender As Object, e As EventArgs) Handles tb_Riege_Bestenliste.Leave
        ' markierten Datensatz der Bestenliste in die Riege setzen
        If tb_Riege_Bestenliste.Text = "" Then Exit Sub
        For Each r As DataGridViewRow In DaGr_Bestenliste.SelectedRows
            Dim xDS As Integer = CInt(r.Cells("xDatensatz").Value)
            Erwerber(xDS).intRiege = CInt(tb_Riege_Bestenliste.Text)
            r.Cells("xRiege").Value = Erwerber(xDS).intRiege
        Next
        ' Saving once after the loop writes all changed records in a single call to the data
        ' folder of the current year.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
    End Sub

#End Region

#Region "Riegeneinteilung"

    Private Sub tb_Riege_Leave(sender As Object, e As EventArgs) Handles tb_Riege.Leave
        ' die gefilterten (markierten) Namen als Riege setzen
        tb_Riege.BackColor = Color.White
        If Not IsNumeric(tb_Riege.Text) Then Exit Sub
        If DaGr_Namen.RowCount = 0 Then Exit Sub
        ' Nothing happens unless the box holds a number, the name grid has rows and one of the two
        ' modes is chosen.
        If rdb_neueRiege.Checked = False And rdb_Riege_integrieren.Checked = False Then Exit Sub

        Dim intRiege As Integer = CInt(tb_Riege.Text)
        ' "neue Riege" first sets this number to 0 on every record from 0 to DSA.maxDimDaten, so
        ' the group ends up with only the names assigned next. "integrieren" skips this step and
        ' keeps the current members.
        If rdb_neueRiege.Checked Then
            For i As Integer = 0 To DSA.maxDimDaten
                If Erwerber(i).intRiege = intRiege Then Erwerber(i).intRiege = 0
            Next
        End If
        For Each r As DataGridViewRow In DaGr_Namen.Rows
            ' With a selection, only selected rows get the number; without one, all rows do. With
            ' rows A and B selected out of ten shown, only A and B join Riege 4, and with none
            ' selected all ten join it. Column 0 holds the Erwerber index.
            If DaGr_Namen.SelectedRows.Count > 0 And Not r.Selected Then Continue For
            Erwerber(CInt(r.Cells(0).Value)).intRiege = intRiege
            r.Cells("xxRiege").Value = intRiege
        Next
        ' The data is stored once for the whole assignment, and the confirmation repeats the group
        ' number that was set.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        MsgBox("Riege " & intRiege & " gesetzt.", vbInformation + vbOKOnly, strPI)
    End Sub

#End Region

End Class
