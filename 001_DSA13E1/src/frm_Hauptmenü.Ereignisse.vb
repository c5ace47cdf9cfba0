Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text.RegularExpressions

''' <summary>
''' Ereignisse und Hilfsroutinen des Hauptmenüs: Fenster öffnen, Jahre, Modus, Mehrkampf,
''' Vereinsdaten, Logo und Datenwiederherstellung.
''' </summary>
Partial Public Class frm_Hauptmenü

    ''' <summary>
    ''' Set in DaGr_Sicherung_CellMouseDown, which runs before the CellClick handlers. It is read
    ''' and reset in Sicherung_gewählt to choose between restoring (left button) and deleting (right
    ''' button).
    ''' </summary>
    Private byMaustaste_Sicherung As MouseButtons               'Maustaste beim Klick in eine Sicherungstabelle

#Region "Fenster öffnen"

    Private Sub btn_Dateneingabe_Click(sender As Object, e As EventArgs) Handles btn_Dateneingabe.Click
        ' The main menu stays disabled while the data input form is open. The light green marks
        ' the active window; Reset_Schalter sets every button back to WhiteSmoke.
        Me.Enabled = False
        btn_Dateneingabe.BackColor = Color.LightGreen
        With frm_Dateneingabe
            .BringToFront()
            .Show()
        End With
    End Sub

    Private Sub btn_Ausdrucke_Click(sender As Object, e As EventArgs) Handles btn_Ausdrucke.Click
        Me.Enabled = False
        btn_Ausdrucke.BackColor = Color.LightGreen
        With frm_Ausdrucke
            ' The label shows int_gesperrteDS as it stands. Unlike btn_Auswertungen_Click, this
            ' handler does not recount the locks first.
            .lbl_GesperrteDS.Text = CStr(int_gesperrteDS)
            .BringToFront()
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Opens on MouseUp rather than Click, but otherwise follows the same pattern: the main menu is
    ''' disabled and the button is marked green.
    ''' </summary>
    Private Sub btn_Prüfer_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Prüfer.MouseUp
        Me.Enabled = False
        btn_Prüfer.BackColor = Color.LightGreen
        With frm_Prüfer
            .BringToFront()
            .Show()
        End With
    End Sub

    ' Status, Auswertungen und Bestellungen werden beim Schließen nur versteckt und geben das
    ' Hauptmenü nicht frei, daher bleibt das Hauptmenü hier bedienbar.
    Private Sub btn_Status_Click(sender As Object, e As EventArgs) Handles btn_Status.Click
        With frm_Status
            ' beim Wiederöffnen läuft Load nicht erneut: die Tabelle wie dort neu füllen
            If .Visible = False And .IsHandleCreated Then .GridErwerber_füllen() : .GridErwerber_Reset()
            .BringToFront()
            .Show()
        End With
    End Sub

    Private Sub btn_Auswertungen_Click(sender As Object, e As EventArgs) Handles btn_Auswertungen.Click
        With frm_Auswertungen
            ' The locks are recounted before the count is copied into the label, so the
            ' evaluations window opens with the current number.
            ClassDSA.Anzahl_Sperren_feststellen()
            .lbl_GesperrteDS.Text = CStr(int_gesperrteDS)
            .BringToFront()
            .Show()
        End With
    End Sub

    Private Sub btn_Bestellungen_Click(sender As Object, e As EventArgs) Handles btn_Bestellungen.Click
        With frm_Bestellungen
            .BringToFront()
            .Show()
        End With
    End Sub

    ' Rückmeldung beim Drücken eines Schalters (die Einstellungen öffnet MouseUp: Einstellungen_Öffnen)
    Private Sub Schalter_gedrückt(sender As Object, e As EventArgs) Handles btn_Einstellungen.Click, btn_Einstellungen.MouseDown,
            btn_Ende.MouseDown, btn_Freischaltung.MouseDown, btn_Restaurieren.MouseDown, btn_Kundendaten.MouseDown
        ' Only colours the pressed button. The actual action of each of these buttons runs in a
        ' separate handler.
        CType(sender, Button).BackColor = Color.LightGreen
    End Sub

    Private Sub lbl_Info_Lizenz_Click(sender As Object, e As EventArgs) Handles lbl_Info_Lizenz.Click
        ' Reuses the licence handler with btn_Freischaltung as sender, so clicking the info label
        ' behaves like pressing the activation button.
        Lizenz_Öffnen(btn_Freischaltung, e)
    End Sub

    Private Sub btn_Update_Click(sender As Object, e As EventArgs) Handles btn_Update.Click
        If MsgBox("Das Programm wird beendet und die Website mit der Updatedatei aufgerufen." & lf2 &
                  "Fortfahren?", vbQuestion + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
        ' The flag is set before control is handed to Ende_Öffnen, so the exit routine knows the
        ' update website should be opened. Answering No leaves the program untouched.
        Flag_Internetaufrufen = True
        Ende_Öffnen(btn_Ende, e)
    End Sub

    Private Sub btn_Upload_Click(sender As Object, e As EventArgs) Handles btn_Upload.Click
        MsgBox("Die Upload-Seite wird im Browser geöffnet." & lf2 &
               "Die Datei zum Upload erstellen Sie in der Dateneingabe.", vbInformation, strPI)
        Process.Start(ProgVariablen.WebSiteDSA & "/upload.html")
    End Sub

    Private Sub btn_EMail_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_EMail.MouseUp
        ' EscapeDataString encodes the spaces and special characters of version and organisation
        ' name. This keeps the mailto subject intact. No recipient is given, so the user fills it
        ' in.
        Process.Start("mailto:?subject=" & Uri.EscapeDataString("DSA13_E1 " & strVersion & " - " & Kundendaten.Organisation))
    End Sub

    Private Sub grp_Info_Click(sender As Object, e As EventArgs) Handles grp_Info.Click
        ' Collects program text, version, program path, backup path and operating system from
        ' labels already filled elsewhere.
        MsgBox(ProgVariablen.Programmtext & lf & "Version: " & strVersion & lf2 &
               lbl_Programmpfad.Text & lf & lbl_Sicherungspfad.Text & lf & lbl_OS.Text, vbInformation, strPI)
    End Sub

    Private Sub lbl_Info_ProgrammStatus_Click(sender As Object, e As EventArgs) Handles lbl_Info_ProgrammStatus.Click
        Hilfe_anzeigen("Programmstatus")
    End Sub

    Private Sub lbl_Info_Programmmodus_Click(sender As Object, e As EventArgs) Handles lbl_Info_Programmmodus.Click
        Hilfe_anzeigen("Programmmodus")
    End Sub

    Private Sub lbl_Ausdrucke_Info_schließen_Click(sender As Object, e As EventArgs) Handles lbl_Ausdrucke_Info_schließen.Click
        ' Hides the printouts hint together with its picture and its own close label; all three
        ' belong to one notice.
        Label5.Visible = False
        PictureBox1.Visible = False
        lbl_Ausdrucke_Info_schließen.Visible = False
    End Sub

    ' Das kleine Feld unten rechts zeigt den Code der darin gedrückten Taste (Hilfe für Tastaturkürzel).
    Private Sub tb_Tastaurcodes_KeyDown(sender As Object, e As KeyEventArgs) Handles tb_Tastaurcodes.KeyDown
        ' KeyValue is the numeric key code, for example the letter A shows as 65.
        tb_Tastaurcodes.Text = e.KeyValue.ToString
        ' Suppressing the key press keeps the character out of the box, so the text only ever
        ' holds the last code.
        e.SuppressKeyPress = True
    End Sub

#End Region

#Region "Hilfe"

    Private Sub btn_Hilfe_Click(sender As Object, e As EventArgs) Handles btn_Hilfe.Click
        Hilfe_anzeigen("allgemeine Hinweise")
    End Sub

    Private Sub btn_Hilfe_Vereinsdaten_Click(sender As Object, e As EventArgs) Handles btn_Hilfe_Vereinsdaten.Click
        Hilfe_anzeigen("Vereinsdaten")
    End Sub

    Private Sub Hilfe_Datenwiederherstellung(sender As Object, e As EventArgs) Handles cmd_Hilfe.Click, btn_Hilfe_anzeigen.Click
        ' Two buttons, one in the restore panel and one elsewhere, lead to the same help topic.
        Hilfe_anzeigen("Datenwiederherstellung")
    End Sub

#End Region

#Region "Rahmen, Schalter, Drucken"

    ''' <summary>Alle Schalter des Hauptmenüs zurück auf die Grundfarbe, eingeblendete Bereiche aus.</summary>
    Private Sub Reset_Schalter()
        ' The array names every main menu button, so one loop restores them all after a window has
        ' marked its button green.
        For Each btn As Button In {btn_Dateneingabe, btn_Ausdrucke, btn_Status, btn_Auswertungen, btn_Bestellungen, btn_Prüfer,
                                   btn_Kundendaten, btn_Einstellungen, btn_Restaurieren, btn_Freischaltung, btn_Ende}
            btn.BackColor = Color.WhiteSmoke
        Next
        ' Also closes the customer data and multi-event selection panels, which open over the main
        ' menu.
        grp_Kundendaten.Visible = False
        grp_MK_Auswahl.Visible = False
    End Sub

    ''' <summary>Rahmen beim Start: nach einem schweren Datenfehler direkt die Datenwiederherstellung.</summary>
    Private Sub Frames_setzen()
        ' All panels start hidden except the info panel. The restore panel is only shown when a
        ' severe data error was flagged.
        grp_Kundendaten.Visible = False
        grp_Datensicherungen.Visible = False
        grp_MK_Auswahl.Visible = False
        grp_Info.Visible = True
        Grp_Restaurieren.Visible = False
        If flag_schwerer_Datenfehler Then
            Daten_wiederherstellen_setzen()
            ' Brought to the front so the restore panel covers the info panel after a severe data
            ' error.
            Grp_Restaurieren.BringToFront()
        End If
    End Sub

    ''' <summary>Druckseite des Dokuments, das beim Start nur den Standarddrucker ermittelt.</summary>
    Private Sub pd_PrintPage(sender As Object, e As PrintPageEventArgs)
        ' A single empty page. The document exists only so that the default printer can be
        ' determined.
        e.HasMorePages = False
    End Sub

    ''' <summary>Druckt das Hauptmenü als Bild auf eine Seite.</summary>
    Private Sub PrintGraphic_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintGraphic.PrintPage
        ' The form is drawn into a bitmap of its own size; the Using block frees the bitmap after
        ' printing.
        Using bmp As New Bitmap(Me.Width, Me.Height)
            Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))
            ' The smaller of the two ratios keeps the aspect ratio. Example: a 1000x800 form on a
            ' 650x900 margin area gives min(0.65, 1.125) = 0.65, printed at 650x520.
            Dim faktor As Single = Math.Min(e.MarginBounds.Width / bmp.Width, e.MarginBounds.Height / bmp.Height)
            e.Graphics.DrawImage(bmp, e.MarginBounds.Left, e.MarginBounds.Top, bmp.Width * faktor, bmp.Height * faktor)
        End Using
        e.HasMorePages = False
    End Sub

#End Region

#Region "DSA-Jahre"

    ''' <summary>Schaltet auf das Jahr und liest dessen Daten ein.</summary>
    Private Sub Jahr_setzen(intJahr As Integer)
        ' Remembers the list position of the year; IndexOf returns -1 if the year is not in the
        ' list.
        zwListboxJahre_Index = Lst_Jahre.Items.IndexOf(intJahr.ToString)
        DSA.akt_Jahr = intJahr
        ' The year path must be set before the reads below, because every reader gets
        ' PfadDSA_Jahr. Example: PfadDaten plus 2024 plus backslash.
        ProgVariablen.PfadDSA_Jahr = ProgVariablen.PfadDaten & intJahr & "\"
        Cursor = Cursors.WaitCursor
        If DSA.flag_DSA_Modus Then VersionWerteDateien_DSA_prüfen()       'Wertedateien des Jahres bereitstellen, wie beim Start
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ' The mode and program status are derived after participants, sport values and orders of
        ' the year are loaded, so they reflect the new year's data.
        ClassDSA.MODUS_setzen()
        ClassProgs.Programmstatus_setzen()
        ClassDSA.Werte_nächstes_Jahr_vorhanden_prüfen()
        ClassDSA.FamilienUrkunden_einlesen(ProgVariablen.PfadDSA_Jahr)
        WerteDateien_erstellen_für_Analyse("Gesunde")
        btn_Jahr_löschen.Text = "das Jahr " & DSA.akt_Jahr & lf & " löschen"
        ' Deleting is offered only when more than one year exists, so the list never becomes
        ' empty.
        btn_Jahr_löschen.Visible = Lst_Jahre.Items.Count > 1
        ' Shows the year that btn_neues_Jahr_Click would create, one after AuswertungBIS; for
        ' example AuswertungBIS 2024 gives "neues Jahr 2025".
        btn_neues_Jahr.Text = "neues Jahr " & lf & (DSA.AuswertungBIS + 1) & lf & " anlegen"
        Cursor = Cursors.Default
    End Sub

    Private Sub Lst_Jahre_MouseUp(sender As Object, e As MouseEventArgs) Handles Lst_Jahre.MouseUp
        ' A click on empty list space leaves SelectedIndex at -1 and does nothing; clicking the
        ' current year also does nothing.
        If Lst_Jahre.SelectedIndex < 0 Then Exit Sub
        Dim intJahr As Integer = CInt(Lst_Jahre.SelectedItem)
        If intJahr = DSA.akt_Jahr Then Exit Sub
        If Not Directory.Exists(ProgVariablen.PfadDaten & intJahr) Then
            MsgBox("Für das Jahr " & intJahr & " sind keine Daten vorhanden.", vbExclamation, strPI)
            ' Puts the selection back on the active year so the list does not show a year whose
            ' data is not loaded.
            Lst_Jahre.SelectedItem = DSA.akt_Jahr.ToString
            Exit Sub
        End If
        ' erst die Daten des bisherigen Jahres sichern
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ' Saving uses PfadDSA_Jahr, which still points to the old year. Jahr_setzen only changes
        ' it afterwards, so swapping the order would write the old year's data into the new
        ' folder.
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        Jahr_setzen(intJahr)
    End Sub

    ''' <summary>
    ''' Legt das Jahr nach AuswertungBIS an: die Teilnehmer werden mit neuem Alter übernommen,
    ''' Sportwerte und Bestellungen beginnen leer.
    ''' </summary>
    Private Sub btn_neues_Jahr_Click(sender As Object, e As EventArgs) Handles btn_neues_Jahr.Click
        ' Items(0) is always the newest year, because the list is filled from AuswertungBIS
        ' downward and new years are inserted at the top.
        If DSA.akt_Jahr <> CInt(Lst_Jahre.Items(0)) Then
            MsgBox("Ein neues Jahr können Sie nur aus dem aktuellen DSA-Jahr anlegen." & lf2 &
                   "Bitte schalten Sie zuerst zurück ins Jahr: " & CStr(Lst_Jahre.Items(0)), vbExclamation, strPI)
            Exit Sub
        End If
        Dim intNeuesJahr As Integer = DSA.AuswertungBIS + 1
        ' Only DSA mode needs the value files, and only for a year after the current calendar
        ' year. Earlier years pass without checking the file.
        If DSA.flag_DSA_Modus And intNeuesJahr > Date.Today.Year And
           Not File.Exists(ProgVariablen.PfadWertedateien & "Werte_M_DSA_" & intNeuesJahr & ".txt") Then
            MsgBox("Die Wertedateien für das DSA-Jahr " & intNeuesJahr & " sind noch nicht vorhanden." & lf2 &
                   "Bitte suchen Sie zuerst ein Update (Schalter ""Update suchen"").", vbExclamation, strPI)
            Exit Sub
        End If
        If MsgBox("Das DSA-Jahr " & intNeuesJahr & " anlegen?" & lf2 &
                  "Die Teilnehmer werden übernommen, Sportwerte und Bestellungen beginnen leer.",
                  vbQuestion + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' The current year is saved first. The in-memory data is then changed for the new year,
        ' and these saves keep those changes out of the old year's files.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)

        Dim strPfad As String = ProgVariablen.PfadDaten & intNeuesJahr & "\"
        Directory.CreateDirectory(strPfad)
        For i As Integer = 0 To DSA.maxDimDaten
            With Erwerber(i)
                ' Ages are recalculated from the birth year. Example: born 2010, new year 2024
                ' gives intAlter 14. Entries whose Nachname is "|" are skipped.
                If .Nachname <> "|" Then .intAlter = intNeuesJahr - .dtGeburt.Year
            End With
            ' Every slot from 0 to maxDimDaten gets default sport values and orders, so the new
            ' year starts empty while the participants carry over.
            ClassDSA.Sportwerte_Default_setzen(i, 9)
            ClassDSA.Bestellungen_Default_setzen(i)
        Next
        ClassDSA.Erwerber_speichern(strPfad)
        ClassDSA.Sportwerte_speichern(strPfad)
        ClassDSA.Bestellungen_speichern(strPfad)

        ' The new year becomes both the upper limit and the active year before the settings are
        ' saved, so a restart opens in it.
        DSA.AuswertungBIS = intNeuesJahr
        DSA.akt_Jahr = intNeuesJahr
        ClassDSA.DSAEinstellungen_speichern()
        Lst_Jahre.Items.Insert(0, intNeuesJahr.ToString)
        ' Inserted at index 0 to keep the list in descending order; Jahr_setzen then rereads
        ' everything from the new folder.
        Lst_Jahre.SelectedIndex = 0
        Jahr_setzen(intNeuesJahr)
        MsgBox("Das DSA-Jahr " & intNeuesJahr & " ist angelegt.", vbInformation, strPI)
    End Sub

    ''' <summary>Löscht das gewählte Jahr; nur das neueste oder älteste, damit die Jahresliste lückenlos bleibt.</summary>
    Private Sub btn_Jahr_löschen_Click(sender As Object, e As EventArgs) Handles btn_Jahr_löschen.Click
        If Lst_Jahre.Items.Count < 2 Then Exit Sub
        Dim intJahr As Integer = DSA.akt_Jahr
        Dim intIndex As Integer = Lst_Jahre.Items.IndexOf(intJahr.ToString)
        ' Index 0 is the newest year and Count-1 the oldest. An active year missing from the list
        ' gives -1 and is refused too. This keeps the list a gapless range from AuswertungSEIT to
        ' AuswertungBIS.
        If intIndex <> 0 And intIndex <> Lst_Jahre.Items.Count - 1 Then
            MsgBox("Sie können nur das neueste oder das älteste DSA-Jahr löschen.", vbExclamation, strPI)
            Exit Sub
        End If
        If MsgBox("Das DSA-Jahr " & intJahr & " mit allen Daten löschen?" & lf2 &
                  "Vorher wird eine Datensicherung angelegt.", vbExclamation + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub

        ' The backup is written before any data is touched.
        ClassDSA.Datensicherung_anlegen("Jahr " & intJahr & " gelöscht", 1)
        If intIndex = 0 Then
            ' Deleting the newest year lowers the upper limit; deleting the oldest year raises the
            ' lower limit. Example: list 2024 to 2020, deleting 2020 sets AuswertungSEIT to 2021.
            DSA.AuswertungBIS -= 1
        Else
            DSA.AuswertungSEIT += 1
        End If
        If Directory.Exists(ProgVariablen.PfadDaten & intJahr) Then Directory.Delete(ProgVariablen.PfadDaten & intJahr, True)
        Lst_Jahre.Items.RemoveAt(intIndex)
        ' After deletion the newest remaining year becomes active, whichever end was removed.
        DSA.akt_Jahr = DSA.AuswertungBIS
        ClassDSA.DSAEinstellungen_speichern()
        Lst_Jahre.SelectedIndex = 0
        Jahr_setzen(DSA.AuswertungBIS)
    End Sub

    Private Sub tb_AuswertungSEIT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_AuswertungSEIT.KeyPress
        ' Restricts input to digits via the shared key filter.
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
    End Sub

    ''' <summary>Erstes Jahr der Jahresliste (nur im Programmiermodus freigeschaltet).</summary>
    Private Sub tb_AuswertungSEIT_Leave(sender As Object, e As EventArgs) Handles tb_AuswertungSEIT.Leave
        ' Val reads the leading number and gives 0 for text without one, which then fails the
        ' range check below.
        Dim intSeit As Integer = CInt(Val(tb_AuswertungSEIT.Text))
        If intSeit = DSA.AuswertungSEIT Then Exit Sub
        ' The year may not exceed AuswertungBIS and may lie at most 255 years before it. Example:
        ' with AuswertungBIS 2024, 1769 to 2024 is accepted. A rejected value restores the old
        ' text.
        If intSeit > DSA.AuswertungBIS Or DSA.AuswertungBIS - intSeit > 255 Then
            MsgBox("Das Jahr muss zwischen " & (DSA.AuswertungBIS - 255) & " und " & DSA.AuswertungBIS & " liegen.", vbExclamation, strPI)
            tb_AuswertungSEIT.Text = DSA.AuswertungSEIT.ToString
            Exit Sub
        End If
        DSA.AuswertungSEIT = intSeit
        ClassDSA.DSAEinstellungen_speichern()
        Lst_Jahre.Items.Clear()
        ' Rebuilds the list newest first, the order that Items(0) and the delete check rely on.
        For intJahr As Integer = DSA.AuswertungBIS To DSA.AuswertungSEIT Step -1
            Lst_Jahre.Items.Add(intJahr.ToString)
        Next
        Lst_Jahre.SelectedItem = DSA.akt_Jahr.ToString
        btn_Jahr_löschen.Visible = Lst_Jahre.Items.Count > 1
    End Sub

#End Region

#Region "Modus DSA / BJS / MK"

    Private Sub Modus_wechseln(sender As Object, e As MouseEventArgs) Handles rdb_DSA_Modus.MouseUp, rdb_BJS_Modus.MouseUp, rdb_MK_Modus.MouseUp
        ' Clicking the radio button of the mode already active changes nothing and saves nothing.
        If (sender Is rdb_DSA_Modus AndAlso DSA.flag_DSA_Modus) OrElse
           (sender Is rdb_BJS_Modus AndAlso DSA.flag_BJS_Modus) OrElse
           (sender Is rdb_MK_Modus AndAlso DSA.flag_MK_Modus) Then Exit Sub

        ' Sportwerte des bisherigen Modus sichern
        If DSA.flag_MK_Modus And FuncMK_gewählt() Then ClassDSA.Sportwerte_MK_speichern()
        ' Values are saved while the old mode flags still hold, and only for a multi-event that is
        ' actually loaded, before the flags switch over.
        If DSA.flag_BJS_Modus Then ClassDSA.Sportwerte_BJS_speichern()

        ' Exactly one flag ends up true: the one whose radio button raised the event.
        DSA.flag_DSA_Modus = sender Is rdb_DSA_Modus
        DSA.flag_BJS_Modus = sender Is rdb_BJS_Modus
        DSA.flag_MK_Modus = sender Is rdb_MK_Modus
        ClassDSA.DSAEinstellungen_speichern()

        Cursor = Cursors.WaitCursor
        ' The mode is applied and the program status refreshed only after the new flags are saved.
        ClassDSA.MODUS_setzen()
        ClassProgs.Programmstatus_setzen()
        Cursor = Cursors.Default
    End Sub

    Private Sub chk_Sportfest_Modus_Click(sender As Object, e As EventArgs) Handles chk_Sportfest_Modus_Riegen.Click, chk_Sportfest_Modus_SN.Click
        ' Both boxes are read on every click, because this one handler serves both checkboxes.
        Einstellungen.flag_Sportfest_Riegen = chk_Sportfest_Modus_Riegen.Checked
        Einstellungen.flag_Sportfest_SN = chk_Sportfest_Modus_SN.Checked
        ClassProgs.Einstellungen_speichern()
        Sportfestmodus_setzen()
    End Sub

    ''' <summary>Sportfest: Riege und Startnummer werden auf Laufzettel, Urkunden und Listen gedruckt.</summary>
    Private Sub Sportfestmodus_setzen()
        ' Copies the saved settings into the runtime flags and the checkboxes, so it also works
        ' when the settings were loaded without a click.
        flag_Sportfestmodus_Riegen = Einstellungen.flag_Sportfest_Riegen
        ' Riegeneinteilung nutzen (Riegenverwaltung, Riegen speichern, Riege zuweisen) heißt Sportfest: Riegen
        flag_Riegeneinteilung_nutzen = flag_Sportfestmodus_Riegen
        flag_Sportfestmodus_Startnummern = Einstellungen.flag_Sportfest_SN
        chk_Sportfest_Modus_Riegen.Checked = flag_Sportfestmodus_Riegen
        chk_Sportfest_Modus_SN.Checked = flag_Sportfestmodus_Startnummern
    End Sub

#End Region

#Region "Mehrkampf"

    Private Sub lst_Mehrkampf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Mehrkampf.SelectedIndexChanged
        ' Skips the event raised when the selection is cleared.
        If lst_Mehrkampf.SelectedIndex < 0 Then Exit Sub
        ' vorher gewählten Mehrkampf sichern
        If FuncMK_gewählt() Then ClassDSA.Sportwerte_MK_speichern()

        strMK_Bezeichnung_aus_Listfeld = CStr(lst_Mehrkampf.SelectedItem)
        ' Val reads the leading number of the name, for example "10-Kampf - ..." gives 10. A name
        ' without a leading number gives 0.
        byAnzahl_MK = CByte(Val(strMK_Bezeichnung_aus_Listfeld))
        flag_externer_MK = strMK_Bezeichnung_aus_Listfeld.Contains("_extern")
        ' Reads the new multi-event only after strMK_Bezeichnung_aus_Listfeld points to it; the
        ' previous one was saved first under its own name.
        ClassDSA.Sportwerte_MK_einlesen(ProgVariablen.PfadDSA_Jahr)

        If Einstellungen.flag_DK_mit_AK_Faktoren Then
            rdb_DK_PunkteWertung_mit_Ak.Checked = True
        Else
            rdb_DK_PunkteWertung_ohne_Ak.Checked = True
        End If
        ' The points-scoring choice is shown only for names starting with "10-".
        grp_DK_Punktewertung.Visible = strMK_Bezeichnung_aus_Listfeld.StartsWith("10-")
        lbl_MK_info.Text = "gewählt: " & strMK_Bezeichnung_aus_Listfeld
        lbl_MK_info.Visible = True
        btn_MK_löschen.Visible = True
        ' The status window needs a selected multi-event, so it is enabled here and disabled again
        ' when one is deleted.
        btn_Status.Enabled = True
    End Sub

    ''' <summary>True, wenn die Werte eines Mehrkampfs aus lst_Mehrkampf geladen sind.</summary>
    Private Function FuncMK_gewählt() As Boolean
        ' False when no name is set, or when the name is no longer in the list, for example after
        ' deletion. Save calls are gated on this so they never write for a missing multi-event.
        Return strMK_Bezeichnung_aus_Listfeld <> Nothing AndAlso lst_Mehrkampf.Items.Contains(strMK_Bezeichnung_aus_Listfeld)
    End Function

    Private Sub lbl_MK_neu_Click(sender As Object, e As EventArgs) Handles lbl_MK_neu.Click
        grp_MK_Auswahl.Visible = True
        MonthCalendar_MK.SetDate(Date.Today)
        ' Angezeigt wird die Art, die "MK anlegen" anlegt: byAnzahl_MK (nach dem BJS-Modus 10), sonst 3-Kampf.
        Dim rdb() As Control = grp_MK_Auswahl.Controls.Find("rdb_MK" & byAnzahl_MK, False)
        ' There is a button only for 3, 4, 5, 7, 9 and 10; any other value of byAnzahl_MK,
        ' including 0, falls back to the 3-event.
        If rdb.Length = 0 Then rdb = {rdb_MK3}
        CType(rdb(0), RadioButton).Checked = True
        ' Setting Checked fires CheckedChanged only when the value actually changes. Reading the
        ' number from the name here also covers a button that was already checked. "rdb_MK" is 6
        ' characters, so "rdb_MK10" gives 10.
        byAnzahl_MK = CByte(rdb(0).Name.Substring(6))
    End Sub

    Private Sub rdb_MK_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_MK3.CheckedChanged, rdb_MK4.CheckedChanged,
            rdb_MK5.CheckedChanged, rdb_MK7.CheckedChanged, rdb_MK9.CheckedChanged, rdb_MK10.CheckedChanged
        Dim rdb As RadioButton = CType(sender, RadioButton)
        ' Only the newly checked button updates the count; the one being unchecked raises the
        ' event too and is ignored.
        If rdb.Checked Then byAnzahl_MK = CByte(rdb.Name.Substring(6))
    End Sub

    ''' <summary>Legt den Mehrkampf "&lt;n&gt;-Kampf - &lt;Datum&gt;" im aktuellen Jahr an.</summary>
    Private Sub lbl_MK_speichern_Click(sender As Object, e As EventArgs) Handles lbl_MK_speichern.Click
        If byAnzahl_MK = 0 Then
            MsgBox("Bitte wählen Sie die Art des Mehrkampfs.", vbExclamation, strPI)
            Exit Sub
        End If
        ' The name combines event count and calendar date in the form "4-Kampf - dd.MM.yyyy"; the
        ' same type on the same day is rejected below as a duplicate.
        Dim strName As String = byAnzahl_MK & "-Kampf - " & MonthCalendar_MK.SelectionStart.ToString("dd.MM.yyyy")
        If lst_Mehrkampf.Items.Contains(strName) Then
            MsgBox("Den Mehrkampf" & lf2 & strName & lf2 & "gibt es bereits.", vbExclamation, strPI)
            Exit Sub
        End If
        ' The previous multi-event is saved while its name is still current.
        If FuncMK_gewählt() Then ClassDSA.Sportwerte_MK_speichern()
        strMK_Bezeichnung_aus_Listfeld = strName
        ClassDSA.Sportwerte_MK_einlesen(ProgVariablen.PfadDSA_Jahr)     'legt die Datei an
        grp_MK_Auswahl.Visible = False
        lst_Mehrkampf.Items.Add(strName)
        ' Selecting the new item raises SelectedIndexChanged. Since the name is now in the list,
        ' that handler saves the freshly read values and reads them again, then updates labels and
        ' buttons.
        lst_Mehrkampf.SelectedItem = strName
    End Sub

    Private Sub btn_MK_löschen_Click(sender As Object, e As EventArgs) Handles btn_MK_löschen.Click
        If lst_Mehrkampf.SelectedIndex < 0 Then Exit Sub
        Dim strName As String = CStr(lst_Mehrkampf.SelectedItem)
        If MsgBox("Den Mehrkampf" & lf2 & strName & lf2 & "mit allen Werten löschen?",
                  vbExclamation + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
        ' Removes the value file and the squad file of the multi-event, each only if it exists.
        For Each strDatei As String In {strName & ".txt", strName & "_Riege.txt"}
            If File.Exists(ProgVariablen.PfadDSA_Jahr & strDatei) Then File.Delete(ProgVariablen.PfadDSA_Jahr & strDatei)
        Next
        ' Once the name is out of the list, FuncMK_gewählt returns false, so no save gated on it
        ' can rewrite the deleted files. The name is then cleared as well.
        lst_Mehrkampf.Items.Remove(strName)
        strMK_Bezeichnung_aus_Listfeld = Nothing
        btn_MK_löschen.Visible = False
        btn_Status.Enabled = False
        lbl_MK_info.Text = "MK wählen...."
        If lst_Mehrkampf.Items.Count = 0 Then lbl_MK_info.Visible = False
    End Sub

    Private Sub rdb_DK_PunkteWertung_Click(sender As Object, e As EventArgs) Handles rdb_DK_PunkteWertung_mit_Ak.Click, rdb_DK_PunkteWertung_ohne_Ak.Click
        ' Stored in the settings so that lst_Mehrkampf_SelectedIndexChanged can set the same
        ' option for the next multi-event. The loaded values are saved again under the new
        ' scoring.
        Einstellungen.flag_DK_mit_AK_Faktoren = rdb_DK_PunkteWertung_mit_Ak.Checked
        ClassProgs.Einstellungen_speichern()
        If FuncMK_gewählt() Then ClassDSA.Sportwerte_MK_speichern()
    End Sub

    Private Sub chk_MK_mit_Behinderte_Click(sender As Object, e As EventArgs) Handles chk_MK_mit_Behinderte.Click
        ' Kept only as a runtime flag; this handler does not write it to the settings.
        flag_MK_mit_Behinderte = chk_MK_mit_Behinderte.Checked
        lbl_info_Behinderte.Text = If(flag_MK_mit_Behinderte, "mit Behinderten", "")
    End Sub

#End Region

#Region "Vereins-/Schuldaten"

    Private Sub btn_Kundendaten_Click(sender As Object, e As EventArgs) Handles btn_Kundendaten.Click
        btn_Kundendaten.BackColor = Color.LightGreen
        Kundendaten_setzen()
        ' Outside NRW there is no sub-organisation list to fill; the label simply follows whether
        ' the combo box is visible.
        If LSBNr = LSB.NRW Then CBO_NRW_SSV_setzen() Else lbl_SSV.Visible = cbo_NRW_SSV.Visible
        grp_Kundendaten.Visible = True
        grp_Kundendaten.BringToFront()
        tb_Organisation.Focus()
    End Sub

    ''' <summary>Übernimmt alle Felder in Kundendaten, speichert sie und schließt die Vereinsdaten.</summary>
    Private Sub btn_schließen_Kundendaten_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_schließen_Kundendaten.MouseDown
        ' Empty addresses and empty postcodes are valid, so only fields that were filled in can
        ' block closing.
        If Not (FuncEMail_prüfen(tb_EMail_Ansprechpartner.Text) And FuncEMail_prüfen(tb_EMail_KSB.Text)) Then
            MsgBox("Bitte korrigieren Sie die E-Mail-Adresse.", vbExclamation, strPI)
            Exit Sub
        End If
        If Not (FuncPLZ_prüfen(tb_PLZ.Text) And FuncPLZ_prüfen(tb_PLZ_Verein.Text)) Then
            MsgBox("Bitte korrigieren Sie die Postleitzahl." & lf2 & "Eine Postleitzahl hat 5 Ziffern.", vbExclamation, strPI)
            Exit Sub
        End If
        ' Organisation, Landessportbund and contact name are mandatory; all other fields may stay
        ' empty.
        If tb_Organisation.Text = "" Or cbo_LSB.Text = "" Or tb_Name.Text = "" Then
            Beep()
            MsgBox("Bitte ergänzen Sie die Pflichtdaten" & lf & "(Organisation, Landessportbund, Ansprechpartner).", vbExclamation, strPI)
            Exit Sub
        End If
        ' Fields are copied before saving and before the panel is hidden, so the saved data
        ' matches what was shown.
        Kundendaten_übernehmen()
        ClassProgs.Kundendaten_speichern()
        grp_Kundendaten.Visible = False
        btn_Kundendaten.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub Kundendaten_übernehmen()
        With Kundendaten
            .Organisation = tb_Organisation.Text
            .LSB = cbo_LSB.Text
            .KSB = cbo_KSB.Text
            .SSV = If(cbo_NRW_SSV.Visible, cbo_NRW_SSV.Text, "")
            .Ort_Verein = tb_Ort_Verein.Text
            .PLZ_Verein = tb_PLZ_Verein.Text
            .Weg_Verein = tb_Weg_Verein.Text
            .Ort = tb_Ort.Text
            .PLZ = tb_PLZ.Text
            .Weg = tb_Weg.Text
            .EMail = tb_EMail_Ansprechpartner.Text
            .EMailKSB = tb_EMail_KSB.Text
            .Name = tb_Name.Text
            .Name_Kassierer = tb_Rechnung_Name.Text
            .Telefon = tb_Telefon.Text
            .Fax = tb_Fax.Text
            ' An empty club number is stored as "0". The DOSB number goes through Val, so text
            ' without leading digits becomes 0.
            .Vereinsnummer = If(tb_VereinsNr.Text = "", "0", tb_VereinsNr.Text)
            .IDNrDOSB = CInt(Val(tb_IdentNr.Text))
            .SonstigeText = tb_SonstigebyOrgForm.Text
            .KontoNr = tb_Konto.Text
            .BLZ = tb_BLZ.Text
            .Bank = tb_Bank.Text
            Dim rdbOrgForm() As RadioButton = {rdb_Verein, rdb_Schule, rdb_BW, rdb_FW, rdb_Polizei, rdb_Bundespolizei, rdb_Zoll, rdb_Ausland, rdb_Sonstiges}
            ' byOrgForm is the array position of the checked button, 0 for club up to 8 for other.
            ' If none is checked, the previous value stays.
            For byIndex As Byte = 0 To 8
                If rdbOrgForm(byIndex).Checked Then .byOrgForm = byIndex
            Next
        End With
        ' LSBNr is the leading number of the LSB text, the number compared with the LSB constants
        ' elsewhere.
        LSBNr = CInt(Val(Kundendaten.LSB))
    End Sub

    Private Sub Feld_Enter(sender As Object, e As EventArgs) Handles tb_BLZ.Enter, tb_Bank.Enter, tb_EMail_Ansprechpartner.Enter,
            tb_EMail_KSB.Enter, tb_Fax.Enter, tb_IdentNr.Enter, tb_Konto.Enter, tb_Name.Enter, tb_Organisation.Enter, tb_Ort.Enter,
            tb_Ort_Verein.Enter, tb_PLZ.Enter, tb_PLZ_Verein.Enter, tb_Rechnung_Name.Enter, tb_Telefon.Enter, tb_VereinsNr.Enter,
            tb_Weg.Enter, tb_Weg_Verein.Enter, cbo_KSB.Enter, cbo_LSB.Enter, cbo_NRW_SSV.Enter
        ' Yellow marks the field being edited; Feld_Leave and PLZ_Leave set it back to white.
        CType(sender, Control).BackColor = Color.Yellow
    End Sub

    Private Sub Feld_Leave(sender As Object, e As EventArgs) Handles tb_BLZ.Leave, tb_Bank.Leave, tb_EMail_Ansprechpartner.Leave,
            tb_EMail_KSB.Leave, tb_Fax.Leave, tb_IdentNr.Leave, tb_Konto.Leave, tb_Name.Leave, tb_Organisation.Leave, tb_Ort.Leave,
            tb_Ort_Verein.Leave, tb_Rechnung_Name.Leave, tb_Telefon.Leave, tb_VereinsNr.Leave, tb_Weg.Leave, tb_Weg_Verein.Leave,
            cbo_KSB.Leave, cbo_LSB.Leave, tb_SonstigebyOrgForm.Leave
        CType(sender, Control).BackColor = Color.White
        ' Copying on every field exit keeps Kundendaten current even if the panel is never closed
        ' with its button.
        Kundendaten_übernehmen()
    End Sub

    ''' <summary>Eine deutsche Postleitzahl hat 5 Ziffern (nicht bei Ausland).</summary>
    Private Sub PLZ_Leave(sender As Object, e As EventArgs) Handles tb_PLZ.Leave, tb_PLZ_Verein.Leave
        Dim tb As TextBox = CType(sender, TextBox)
        tb.BackColor = Color.White
        ' Only warns: unlike the Validating handlers, the user may still leave the field, and the
        ' close button checks again.
        If Not FuncPLZ_prüfen(tb.Text) Then
            Beep()
            MsgBox("Die Postleitzahl " & tb.Text & " ist ungültig." & lf2 & "Eine Postleitzahl hat 5 Ziffern.", vbExclamation, strPI)
        End If
        Kundendaten_übernehmen()
    End Sub

    Private Function FuncPLZ_prüfen(strPLZ As String) As Boolean
        ' Valid when empty, when abroad is chosen, or with exactly five digits. Example: "1234"
        ' fails, "12345" passes.
        Return strPLZ = "" OrElse rdb_Ausland.Checked OrElse Regex.IsMatch(strPLZ, "^\d{5}$")
    End Function

    Private Sub Zahl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_PLZ.KeyPress, tb_IdentNr.KeyPress
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
    End Sub

    Private Function FuncEMail_prüfen(strEMail As String) As Boolean
        Return strEMail = "" OrElse Regex.IsMatch(strEMail.Trim, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

    Private Sub EMail_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_EMail_Ansprechpartner.Validating, tb_EMail_KSB.Validating
        Dim tb As TextBox = CType(sender, TextBox)
        If Not FuncEMail_prüfen(tb.Text) Then
            Beep()
            MsgBox("Die E-Mail-Adresse" & lf2 & tb.Text & lf2 & "ist ungültig.", vbExclamation, strPI)
            ' Cancelling keeps the focus in the field until the address is valid or cleared.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>IBAN mit Prüfziffer (Modulo 97); eine alte Kontonummer aus Ziffern bleibt erlaubt.</summary>
    Private Function FuncIBAN_prüfen(strKonto As String) As Boolean
        Dim strIBAN As String = strKonto.Replace(" ", "").ToUpper
        ' Spaces are removed and letters uppercased first. An empty entry or one of 1 to 10 digits
        ' is accepted as an old account number without a check digit.
        If strIBAN = "" OrElse Regex.IsMatch(strIBAN, "^\d{1,10}$") Then Return True
        If Not Regex.IsMatch(strIBAN, "^[A-Z]{2}\d{2}[A-Z0-9]{11,30}$") Then Return False
        Dim intRest As Integer = 0
        ' The first four characters, country and check digits, are moved to the end as the mod-97
        ' check requires.
        For Each c As Char In strIBAN.Substring(4) & strIBAN.Substring(0, 4)
            If Char.IsDigit(c) Then
                ' The remainder is taken after every character, so the value stays below 97 and
                ' never overflows an Integer. Each digit adds one decimal place.
                intRest = (intRest * 10 + AscW(c) - 48) Mod 97
            Else
                ' A letter stands for two digits, A = 10 up to Z = 35, hence times 100. Example: D
                ' is 68 - 55 = 13.
                intRest = (intRest * 100 + AscW(c) - 55) Mod 97
            End If
        Next
        ' A valid IBAN leaves remainder 1.
        Return intRest = 1
    End Function

    Private Sub tb_Konto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_Konto.Validating
        If Not FuncIBAN_prüfen(tb_Konto.Text) Then
            Beep()
            MsgBox("Die IBAN" & lf2 & tb_Konto.Text & lf2 & "ist ungültig.", vbExclamation, strPI)
            e.Cancel = True
        End If
    End Sub

    Private Sub tb_VereinsNr_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_VereinsNr.Validating
        ' IsNumeric would also accept signs or decimals; an empty number is allowed and later
        ' stored as "0".
        If tb_VereinsNr.Text <> "" AndAlso Not IsNumeric(tb_VereinsNr.Text) Then
            Beep()
            MsgBox("Die Vereins-/Schulnummer darf nur aus Ziffern bestehen.", vbExclamation, strPI)
            e.Cancel = True
        End If
    End Sub

    Private Sub OrgForm_MouseUp(sender As Object, e As MouseEventArgs) Handles rdb_Verein.MouseUp, rdb_Schule.MouseUp, rdb_BW.MouseUp,
            rdb_FW.MouseUp, rdb_Polizei.MouseUp, rdb_Bundespolizei.MouseUp, rdb_Zoll.MouseUp, rdb_Ausland.MouseUp, rdb_Sonstiges.MouseUp
        ' The free text field is shown only for the "other" form.
        tb_SonstigebyOrgForm.Visible = rdb_Sonstiges.Checked
        Kundendaten_übernehmen()
    End Sub

    ' Ein Klick in die freie Fläche beendet die Eingabe im aktuellen Feld.
    Private Sub grp_Kundendaten_MouseUp(sender As Object, e As MouseEventArgs) Handles grp_Kundendaten.MouseUp
        ' Clearing ActiveControl takes focus from the field and triggers its Leave and Validating
        ' handlers.
        Me.ActiveControl = Nothing
    End Sub

    Private Sub cbo_LSB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_LSB.SelectedIndexChanged
        ' Ignored while the form is being initialised or when the same LSB is chosen again, so
        ' loaded KSB and SSV values are not cleared.
        If flag_Intialisierung OrElse cbo_LSB.Text = Kundendaten.LSB Then Exit Sub
        Kundendaten.LSB = cbo_LSB.Text
        LSBNr = CInt(Val(Kundendaten.LSB))
        ' The label text depends on the LSB: "BLSV Bezirk" for BLSV, otherwise KSB/SSB.
        lbl_KSB.Text = If(LSBNr = LSB.BLSV, "BLSV Bezirk", "KSB/SSB")
        cbo_KSB_setzen()
        ' A new LSB clears KSB and SSV, since the old choices belong to another LSB; the SSV list
        ' stays hidden until a KSB is chosen.
        cbo_KSB.Text = ""
        cbo_NRW_SSV.Text = ""
        cbo_NRW_SSV.Visible = False
        lbl_SSV.Visible = False
    End Sub

    Private Sub cbo_KSB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_KSB.SelectedIndexChanged
        If flag_Intialisierung Then Exit Sub
        Kundendaten.KSB = cbo_KSB.Text
        ' In NRW the SSV list depends on the chosen KSB, so it is rebuilt on each change.
        If LSBNr = LSB.NRW Then CBO_NRW_SSV_setzen()
    End Sub

    Private Sub cbo_NRW_SSV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_NRW_SSV.SelectedIndexChanged
        Kundendaten.SSV = cbo_NRW_SSV.Text
    End Sub

    Private Sub Liste_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbo_KSB.Validating, cbo_NRW_SSV.Validating
        Dim cbo As ComboBox = CType(sender, ComboBox)
        cbo.BackColor = Color.White
        ' Free text is rejected only when the list has entries; an empty box or an empty list lets
        ' the user leave.
        If cbo.Items.Count > 0 AndAlso cbo.Text <> "" AndAlso Not cbo.Items.Contains(cbo.Text) Then
            Beep()
            MsgBox("Bitte wählen Sie einen Eintrag aus der Liste.", vbExclamation, strPI)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>Füllt cbo_KSB mit den Kreis-/Stadtsportbünden des gewählten LSB.</summary>
    Private Sub cbo_KSB_setzen()
        ClassDSA.KSBSSB_einlesen()
        cbo_KSB.Items.Clear()
        For i As Integer = 0 To maxKSBSSB
            ' Duplicates from strKSBSSB, entries 0 to maxKSBSSB, are added only once.
            If Not cbo_KSB.Items.Contains(strKSBSSB(i)) Then cbo_KSB.Items.Add(strKSBSSB(i))
        Next
    End Sub

    ''' <summary>
    ''' NRW (LSB 5): die Zeilen von KSBs\5.txt sind durch Tabulator getrennt, Spalte 1 ist der KSB,
    ''' die weiteren Spalten seine Stadtsportverbände.
    ''' </summary>
    Private Sub CBO_NRW_SSV_setzen()
        cbo_NRW_SSV.Items.Clear()
        Dim strDatei As String = ProgVariablen.PfadDaten & "KSBs\" & LSBNr & ".txt"
        If LSBNr = LSB.NRW AndAlso File.Exists(strDatei) Then
            For Each strZeile As String In File.ReadAllLines(strDatei, System.Text.Encoding.Default)
                ' Chr(4) characters are removed before splitting at tabs; Split always returns at
                ' least one column, so strSpalten(0) exists even for empty lines.
                Dim strSpalten() As String = strZeile.Replace(Chr(4), "").Split(Chr(9))
                If strSpalten(0) = cbo_KSB.Text Then
                    For i As Integer = 1 To strSpalten.Length - 1
                        ' Empty columns and duplicates are skipped.
                        If strSpalten(i) <> "" AndAlso Not cbo_NRW_SSV.Items.Contains(strSpalten(i)) Then cbo_NRW_SSV.Items.Add(strSpalten(i))
                    Next
                End If
            Next
        End If
        ' The SSV box and its label are shown only when the chosen KSB has at least one
        ' sub-organisation.
        flag_NRW_mitUnterorganisationen = cbo_NRW_SSV.Items.Count > 0
        cbo_NRW_SSV.Visible = flag_NRW_mitUnterorganisationen
        lbl_SSV.Visible = flag_NRW_mitUnterorganisationen
    End Sub

#End Region

#Region "Logo"

    ''' <summary>Liest das Vereinslogo (PfadDaten\Logo_Kunde.png) in picBox_Logo_Kunde.</summary>
    Private Sub Logo_einlesen()
        flag_Logo_Kunde = False
        ' Flag and picture are reset first, so a missing or unreadable file leaves no logo and
        ' hides the delete button.
        picBox_Logo_Kunde.Image = Nothing
        Dim strDatei As String = ProgVariablen.PfadDaten & "Logo_Kunde.png"
        If File.Exists(strDatei) Then
            Try
                Using fs As New FileStream(strDatei, FileMode.Open, FileAccess.Read)
                    ' Copying into a new Bitmap lets the stream close right away; an image that
                    ' keeps the stream would otherwise need it open and keep the file locked.
                    picBox_Logo_Kunde.Image = New Bitmap(Image.FromStream(fs))
                End Using
                flag_Logo_Kunde = True
            Catch ex As Exception
                MsgBox("Das Logo kann nicht gelesen werden." & lf2 & ex.Message, vbExclamation, strPI)
            End Try
        End If
        btn_Logo_Löschen.Visible = flag_Logo_Kunde
    End Sub

    Private Sub picBox_Logo_Kunde_Click(sender As Object, e As EventArgs) Handles picBox_Logo_Kunde.Click
        With OpenFileDialog1
            .Title = "Logo wählen"
            .FileName = ""
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                ' The image is loaded before the target file is opened, so an unreadable choice
                ' throws before Logo_Kunde.png is touched. Any readable format is stored as PNG.
                Using img As Image = Image.FromFile(.FileName), fs As New FileStream(ProgVariablen.PfadDaten & "Logo_Kunde.png", FileMode.Create)
                    img.Save(fs, Imaging.ImageFormat.Png)
                End Using
            Catch ex As Exception
                MsgBox("Die Datei" & lf2 & .FileName & lf2 & "ist kein lesbares Bild.", vbExclamation, strPI)
            End Try
        End With
        ' Reloads from disk, so the picture and delete button show what was actually saved.
        Logo_einlesen()
    End Sub

    Private Sub btn_Logo_Löschen_Click(sender As Object, e As EventArgs) Handles btn_Logo_Löschen.Click
        If MsgBox("Das Logo löschen?", vbQuestion + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
        ' The image is released before the file is deleted.
        picBox_Logo_Kunde.Image = Nothing
        If File.Exists(ProgVariablen.PfadDaten & "Logo_Kunde.png") Then File.Delete(ProgVariablen.PfadDaten & "Logo_Kunde.png")
        Logo_einlesen()
    End Sub

    Private Sub chk_Logo_Quadrat_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_Logo_Quadrat.MouseUp
        Einstellungen.flag_Logo_Quadrat = chk_Logo_Quadrat.Checked
        ' Square is 100x100, otherwise a wide 135x75 box.
        picBox_Logo_Kunde.Size = If(chk_Logo_Quadrat.Checked, New Size(100, 100), New Size(135, 75))
        ClassProgs.Einstellungen_speichern()
    End Sub

#End Region

#Region "Datenwiederherstellung"

    Private Sub btn_zurück_Restaurieren_Click(sender As Object, e As EventArgs) Handles btn_zurück_Restaurieren.Click, btn_zurück_Restaurieren.MouseClick
        ' Also ends a running search, since Sicherungen_suchen checks this flag on every folder.
        Flag_Suche_Benden = True
        Grp_Restaurieren.Visible = False
        grp_Info.Visible = True
        btn_Restaurieren.BackColor = Color.WhiteSmoke
        ' Returning in multi-event mode also shows the multi-event panel again.
        If DSA.flag_MK_Modus Then grp_Mehrkampf.Visible = True
    End Sub

    Private Sub btn_Suche_beenden_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_Suche_beenden.MouseDown
        ' Handled on MouseDown. The search loop calls DoEvents after each folder, so the press is
        ' seen while the search runs.
        Flag_Suche_Benden = True
    End Sub

    Private Sub chk_Zip_Archive_Click(sender As Object, e As EventArgs) Handles chk_Zip_Archive.Click
        Einstellungen.flag_Zip_Archiv_suchen = chk_Zip_Archive.Checked
        ' Keeps the second checkbox in step; Sicherungen_suchen reads chk_ZippDatei_suchen to
        ' decide whether to look for zip files.
        chk_ZippDatei_suchen.Checked = chk_Zip_Archive.Checked
        ClassProgs.Einstellungen_speichern()
    End Sub

    Private Sub btn_PCnachSicherungen_durchsuchen_Click(sender As Object, e As EventArgs) Handles btn_PCnachSicherungen_durchsuchen.Click
        flag_Protokoll_suchen = False
        lst_Volumes.Items.Clear()
        For Each DI As DriveInfo In DriveInfo.GetDrives()
            ' Only drives reporting IsReady are listed, so empty card readers or disc drives are
            ' not offered.
            If DI.IsReady Then lst_Volumes.Items.Add(DI.Name)
        Next
        lbl_Protokolle.Text = "Wählen Sie das Laufwerk, das nach Datensicherungen durchsucht werden soll."
    End Sub

    Private Sub lst_Volumes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Volumes.SelectedIndexChanged
        If lst_Volumes.SelectedIndex < 0 Then Exit Sub
        ' erst nach dem Mausklick suchen: sonst hält die Liste die Maus, und "Suche beenden" ist nicht erreichbar
        Dim strLaufwerk As String = CStr(lst_Volumes.SelectedItem)
        ' BeginInvoke queues the search to run after this handler returns. The drive name is
        ' captured first so the search gets the clicked drive.
        BeginInvoke(New Action(Sub() Sicherungen_suchen(strLaufwerk)))
    End Sub

    Private Sub btn_Selber_Suchen_Click(sender As Object, e As EventArgs) Handles btn_Selber_Suchen.Click
        flag_Protokoll_suchen = False
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Sicherungen_suchen(FolderBrowserDialog1.SelectedPath)
    End Sub

    Private Sub btn_Protokolle_suchen_Click(sender As Object, e As EventArgs) Handles btn_Protokolle_suchen.Click
        flag_Protokoll_suchen = True
        lbl_Protokolle.Text = "Protokolle: Klick auf eine Zeile zeigt das Protokoll an."
        ' The log search walks PfadDaten with the same routine; flag_Protokoll_suchen changes what
        ' counts as a hit.
        Sicherungen_suchen(ProgVariablen.PfadDaten)
    End Sub

    ''' <summary>
    ''' Durchsucht strVerzeichnis mit allen Unterverzeichnissen nach Datensicherungen (Ordner
    ''' "Datensicherung-DSA*", mit chk_ZippDatei_suchen auch .zip) oder nach Protokollen und
    ''' listet die Funde in DaGr_Backup_PC.
    ''' </summary>
    Private Sub Sicherungen_suchen(strVerzeichnis As String)
        ' Reset before the loop so that a stop from an earlier search does not end this one at
        ' once.
        Flag_Suche_Benden = False
        lgGefunden = 0
        DaGr_Backup_PC.Rows.Clear()
        LstBox_Restauration_PC.Items.Clear()
        ProgBar.Style = ProgressBarStyle.Marquee
        ProgBar.Visible = True
        Cursor = Cursors.WaitCursor

        ' An explicit stack walks the tree depth-first without recursion, however deep the folders
        ' are nested.
        Dim Stapel As New Stack(Of String)
        Stapel.Push(strVerzeichnis)
        While Stapel.Count > 0 And Not Flag_Suche_Benden
            Dim strOrdner As String = Stapel.Pop()
            Try
                For Each strUnter As String In Directory.GetDirectories(strOrdner)
                    ' Reparse points such as junctions are skipped, so links pointing back up the
                    ' tree cannot cause an endless walk.
                    If (New DirectoryInfo(strUnter).Attributes And FileAttributes.ReparsePoint) <> 0 Then Continue For
                    ' A backup folder is recorded and not entered. In log mode every subfolder is
                    ' searched.
                    If Not flag_Protokoll_suchen AndAlso Path.GetFileName(strUnter).StartsWith("Datensicherung-DSA") Then
                        Fund_eintragen(strUnter, Directory.GetLastWriteTime(strUnter))
                    Else
                        Stapel.Push(strUnter)
                    End If
                Next
                Dim strMuster As String = If(flag_Protokoll_suchen, "Protokoll*.txt", "Datensicherung-DSA*.zip")
                ' In log mode every folder is searched for "Protokoll*.txt"; zip backups are only
                ' searched for when chk_ZippDatei_suchen is ticked.
                If flag_Protokoll_suchen Or chk_ZippDatei_suchen.Checked Then
                    For Each strDatei As String In Directory.GetFiles(strOrdner, strMuster)
                        Fund_eintragen(strDatei, File.GetLastWriteTime(strDatei))
                    Next
                End If
            Catch ex As Exception
                ' Ordner ohne Zugriffsrecht werden übersprungen
            End Try
            lb_Gefunden.Text = "gefunden: " & lgGefunden & "   durchsucht: " & strOrdner
            ' DoEvents keeps the window responsive and lets "Suche beenden" set the stop flag
            ' between folders.
            Application.DoEvents()
        End While

        ProgBar.Visible = False
        Cursor = Cursors.Default
        lb_Gefunden.Text = "gefunden: " & lgGefunden
        If DaGr_Backup_PC.Rows.Count > 0 Then
            ' Column 0 holds the date, so the newest find is on top; the selection is cleared so
            ' no row looks chosen.
            DaGr_Backup_PC.Sort(DaGr_Backup_PC.Columns(0), System.ComponentModel.ListSortDirection.Descending)
            DaGr_Backup_PC.ClearSelection()
        End If
    End Sub

    Private Sub Fund_eintragen(strPfad As String, dtDatum As Date)
        lgGefunden += 1
        ' Date first, path second: the CellClick handlers read the path from cell 1.
        DaGr_Backup_PC.Rows.Add({dtDatum, strPfad})
        LstBox_Restauration_PC.Items.Add(strPfad)
    End Sub

    ''' <summary>Pfad aus einer Tabellenzeile: ein voller Pfad oder "Laufwerk(Name) - Datei".</summary>
    Private Function FuncPfad_aus_Zeile(strZeile As String) As String
        ' An existing path is used as it is; only other texts are unpacked.
        If File.Exists(strZeile) Or Directory.Exists(strZeile) Then Return strZeile
        Dim intTrenner As Integer = strZeile.IndexOf(") - ")
        If intTrenner < 0 Then Return strZeile
        ' Removes the part from "(" to ") - ". Example: "E:\(USB) - Sicherung.zip" becomes
        ' "E:\Sicherung.zip".
        Return strZeile.Substring(0, strZeile.LastIndexOf("(", intTrenner)) & strZeile.Substring(intTrenner + 4)
    End Function

    Private Sub DaGr_Sicherung_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Backup.CellMouseDown, DaGr_Backup_PC.CellMouseDown
        byMaustaste_Sicherung = e.Button
    End Sub

    Private Sub DaGr_Backup_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Backup.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' In this table cell 1 holds a name relative to PfadSicherung.
        Sicherung_gewählt(DaGr_Backup, e.RowIndex, ProgVariablen.PfadSicherung & CStr(DaGr_Backup.Rows(e.RowIndex).Cells(1).Value))
    End Sub

    Private Sub DaGr_Backup_PC_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Backup_PC.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim strPfad As String = FuncPfad_aus_Zeile(CStr(DaGr_Backup_PC.Rows(e.RowIndex).Cells(1).Value))
        If flag_Protokoll_suchen Then
            ' In log mode a click opens the log in Notepad instead of restoring.
            ClassProgs.OpenDocument(strPfad, "C:\Windows\Notepad.exe")
        Else
            Sicherung_gewählt(DaGr_Backup_PC, e.RowIndex, strPfad)
        End If
    End Sub

    Private Sub DaGr_Datensicherungen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Datensicherungen.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Datensicherung_einlesen(FuncPfad_aus_Zeile(CStr(DaGr_Datensicherungen.Rows(e.RowIndex).Cells(1).Value)))
    End Sub

    Private Sub DaGr_Sicherung_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Backup.ColumnHeaderMouseClick, DaGr_Backup_PC.ColumnHeaderMouseClick
        CType(sender, DataGridView).ClearSelection()
    End Sub

    ''' <summary>Linke Maustaste stellt die Sicherung wieder her, rechte löscht sie.</summary>
    Private Sub Sicherung_gewählt(DaGr As DataGridView, intZeile As Integer, strPfad As String)
        ' Right button deletes. The stored button is reset first, so the next click restores by
        ' default even if the delete is cancelled.
        If byMaustaste_Sicherung = MouseButtons.Right Then
            byMaustaste_Sicherung = MouseButtons.None
            If MsgBox("Die Datensicherung" & lf2 & strPfad & lf2 & "löschen?", vbExclamation + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
            If File.Exists(strPfad) Then File.Delete(strPfad)
            ' A hit can be a zip file or a folder; each case is handled if it exists.
            If Directory.Exists(strPfad) Then Directory.Delete(strPfad, True)
            ' The row is removed at the clicked index, so the table matches the disk without a new
            ' search.
            DaGr.Rows.RemoveAt(intZeile)
        Else
            Datensicherung_einlesen(strPfad)
        End If
    End Sub

    ''' <summary>
    ''' Stellt die Daten aus einer Datensicherung (.zip oder Ordner mit "Daten\") wieder her und
    ''' startet das Programm neu.
    ''' </summary>
    Private Sub Datensicherung_einlesen(strQuelle As String)
        If Not (File.Exists(strQuelle) Or Directory.Exists(strQuelle)) Then
            MsgBox("Die Datensicherung" & lf2 & strQuelle & lf2 & "ist nicht vorhanden.", vbExclamation, strPI)
            Exit Sub
        End If
        If MessageBox.Show("Die Daten werden aus der Datensicherung" & lf2 & strQuelle & lf2 &
                           "wiederhergestellt. Die aktuellen Daten werden dabei überschrieben." & lf2 & "Fortfahren?",
                           strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor
        Dim strTemp As String = ProgVariablen.PfadFirma & "-Backup_daten\"
        Dim strDaten As String = strTemp
        If Directory.Exists(strTemp) Then Directory.Delete(strTemp, True)
        If File.Exists(strQuelle) Then
            ' A zip is extracted into a temporary folder cleared just before, so no leftovers from
            ' an earlier restore get mixed in. A folder backup is read directly from its Daten
            ' subfolder.
            Zipper.entzippen(strQuelle, ProgVariablen.PfadFirma & "-Backup_daten", strPasswort_zip_DSA, True)
        Else
            strDaten = strQuelle.TrimEnd("\"c) & "\Daten\"
        End If
        Cursor = Cursors.Default

        ' DSAEinstellungen.txt must exist before anything is overwritten; without it the restore
        ' stops and the current data stays.
        If Not File.Exists(strDaten & "DSAEinstellungen.txt") Then
            MsgBox("Die Datensicherung" & lf2 & strQuelle & lf2 & "enthält keine lesbaren Daten.", vbCritical, strPI)
            Exit Sub
        End If
        Dim verSicherung, verMindestens As Version
        ' Blocked only when both versions parse and the backup is older than the minimum; a backup
        ' without Version.txt passes.
        If File.Exists(strDaten & "Version.txt") AndAlso
           Version.TryParse(File.ReadAllLines(strDaten & "Version.txt")(0), verSicherung) AndAlso
           Version.TryParse(ProgVariablen.strVersionDatenrestauration, verMindestens) AndAlso verSicherung < verMindestens Then
            MsgBox("Die Datensicherung hat die Version " & verSicherung.ToString & "." & lf2 &
                   "Wiederhergestellt werden können Datensicherungen ab Version " & verMindestens.ToString & ".", vbCritical, strPI)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' FileClose closes every file still open through the VB file functions, so the data folder
        ' can be deleted.
        FileClose()
        ' The current data is deleted completely before the copy, so no file from the old data
        ' survives unless the backup contains it.
        If Directory.Exists(ProgVariablen.PfadDaten) Then Directory.Delete(ProgVariablen.PfadDaten, True)
        ClassProgs.CopyFolder(strDaten, ProgVariablen.PfadDaten)
        If Directory.Exists(strTemp) Then Directory.Delete(strTemp, True)

        ' die Einstellungen der Sicherung übernehmen und die Wiederherstellung vermerken
        If File.Exists(ProgVariablen.PfadDaten & "Einstellungen.txt") Then
            Using fs As New FileStream(ProgVariablen.PfadDaten & "Einstellungen.txt", FileMode.Open, FileAccess.Read)
                ' The restored settings replace the in-memory settings; the custom binder controls
                ' which types the BinaryFormatter may create.
                Einstellungen = CType((New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}).Deserialize(fs), Einstellungen1)
            End Using
        End If
        ' Notes the source name and restore time in the settings just loaded, so the note is kept
        ' together with them.
        Einstellungen.LetzeDatenrestauration = Path.GetFileName(strQuelle.TrimEnd("\"c)) & " (" & Now.ToString("dd.MM.yyyy HH:mm") & ")"
        ClassProgs.Einstellungen_speichern()
        Cursor = Cursors.Default

        MsgBox("Die Daten wurden wiederhergestellt." & lf2 & "Das Programm wird neu gestartet.", vbInformation, strPI)
        ' The program restarts because all data loaded in memory still reflects the state before
        ' the restore.
        ClassDSA.ProgrammNeustart()
    End Sub

#End Region

End Class
