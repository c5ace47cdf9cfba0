Option Explicit On
Imports System.IO

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

#Region "Daten"
    ''' <summary>
    ''' Shows the help notice first, then the folder dialog. The path changes only when a non-empty
    ''' folder is chosen, it differs from the stored PfadSicherung, and the user answers Yes. The
    ''' new path is then shown in this form and in the main menu, and saved through
    ''' Sicherungseinstellungen_speichern.
    ''' </summary>
    Private Sub btn_Sicherungspfad_Click(sender As Object, e As EventArgs) Handles btn_Sicherungspfad_Wählen.Click
        MessageBox.Show("Mit dieser Funktion legen Sie ein Verzeichnis fest," & lf2 &
                        "indem das Programm automatische Datensicherung schreibt." & lf2 & lf2 &
                        "Informieren Sie sich bitte in der Hilfe",
                        strPI, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "10")


        With FolderBrowserDialog1
            .Description = "Sicherungsverzeichnis wählen"
            ' The dialog result is not read. Only an empty SelectedPath ends the routine at the
            ' next line; any other SelectedPath goes on to the comparison.
            .ShowDialog()
            If .SelectedPath = "" Then Exit Sub
            ' The comparison runs before the trailing backslash is added. A stored "D:\Backup\"
            ' therefore differs from a newly chosen "D:\Backup", and the user is asked again.
            If ProgVariablen.PfadSicherung <> .SelectedPath Then
                If MsgBox("neuen Pfad" & lf2 & .SelectedPath & lf2 & "setzen?", vbQuestion + vbYesNo + vbDefaultButton2, "Sicherungsverzeichnis setzen") = vbYes Then
                    ProgVariablen.PfadSicherung = .SelectedPath()
                    ' The stored path always ends with a backslash: "D:\Backup" becomes
                    ' "D:\Backup\". A drive root such as "E:\" already ends with one and stays as
                    ' it is.
                    If ProgVariablen.PfadSicherung.EndsWith("\") = False Then ProgVariablen.PfadSicherung &= "\"
                    lbl_Sicherungspfad.Text = ProgVariablen.PfadSicherung
                    frm_Hauptmenü.lbl_Sicherungspfad.Text = ProgVariablen.PfadSicherung
                    ClassProgs.Sicherungseinstellungen_speichern()
                End If
            End If
        End With

    End Sub
    Private Sub cmd_Hilfe_Click(sender As Object, e As EventArgs) Handles btn_Hilfe.Click
        Hilfe_anzeigen("20")
        Exit Sub
    End Sub


    ''' <summary>
    ''' This runs on Click, after the checkbox has already toggled, so Checked holds the new state.
    ''' Switching on needs two Yes answers; a No at either prompt unticks the box again. Switching
    ''' off is never accepted here: the box is always re-ticked.
    ''' </summary>
    Private Sub chk_LogIn_Click(sender As Object, e As EventArgs) Handles chk_LogIn.Click
        If chk_LogIn.Checked Then
            If MessageBox.Show("Beim jedem Start des Programms wird eine Login-Prozedur aufgerufen." & lf2 &
                "bei der ein Login Begriff und ein Passwort eingegeben werden müssen," & vbLf & "um Zugang zu dem Programm zu erhalten." & lf2 &
           "Klicken Sie auf ""Hilfe"" für weitere Informationen." & lf2 &
          "Wenn Sie diese Funktion einschalten wird die Login-Funktion zur Eingabe von Nutzern aufgerufen." & lf2 &
          "Möchten Sie diese Funktion einschalten?", "Login Funktion", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "Login-Funktion") = DialogResult.No Then
                chk_LogIn.Checked = False
                Exit Sub
            End If
            If MsgBox("Bitte bestätigen Sie Ihre Wahl die Login-Prozedur zu aktivieren." & vbLf &
                    "Die eigentliche Aktivierung kann nur vom ""ADMIN"" vorgenommen werden.", vbQuestion + vbYesNo + vbDefaultButton2, "Login aktiviern") = vbNo Then
                chk_LogIn.Checked = False
                Exit Sub
            End If
            ' The main menu stays disabled while the login form is open, so only that form takes
            ' input for the ADMIN entry.
            frm_Hauptmenü.Enabled = False
            With frm_LogIn
                .BringToFront()
                .Show()
                ' The name is prefilled with "ADMIN" because, as the prompt above says, only that
                ' user can finish the activation.
                .tb_LoginName.Text = "ADMIN"
                Application.DoEvents()
            End With
        Else
            MessageBox.Show("Die Login-Funktion ist aktiviert." & lf2 &
                       "Diese kann nur innerhalb der Login-Prozedur vom Nutzer ""ADMIN"" beendet werden.", strPI, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "Login-Funktion")
            ' Re-ticking raises Click again with Checked = True, but this handler is only wired to
            ' Click, so the re-tick does not run it a second time.
            chk_LogIn.Checked = True
        End If
    End Sub
#End Region

#Region "Einstellungen"
    Private Sub chk_Mitglieder_kostenfrei_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Mitglieder_kostenfrei.CheckedChanged
        ' While flag_frm_load is True the boxes are being filled from code. The guard then skips
        ' both the DSA write and the recalculation prompt. The same guard is used in the two
        ' handlers below.
        If flag_frm_load = True Then Exit Sub
        DSA.flag_Mitglieder_Urkunde_kostenfrei = chk_Mitglieder_kostenfrei.Checked
        ' Changing the setting offers to recalculate all existing orders. Answering No keeps the
        ' old costs and applies the setting only from now on.
        Bestellungen_neu_berechnen()
    End Sub

    Private Sub chk_Mitglieder_Abzeichen_kostenfrei_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Mitglieder_Abzeichen_kostenfrei.CheckedChanged
        If flag_frm_load = True Then Exit Sub
        DSA.flag_Mitglieder_Abzeichen_kostenfrei = chk_Mitglieder_Abzeichen_kostenfrei.Checked
        Bestellungen_neu_berechnen()
    End Sub

    Private Sub chk_Jugendkostenfrei_CheckedChanged_LSB(sender As Object, e As EventArgs) Handles chk_Jugendkostenfrei_LSB.CheckedChanged
        If flag_frm_load = True Then Exit Sub
        DSA.flag_Jugend_Kostenfrei_LSB = chk_Jugendkostenfrei_LSB.Checked
        Bestellungen_neu_berechnen()
    End Sub

    Private Sub chk_Anhang_Gruppenprüfliste_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Anhang_Gruppenprüfliste.CheckedChanged
        ' This setting only affects printing, so it has no load guard and triggers no
        ' recalculation. The same holds for the two network and PK handlers below.
        DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken = chk_Anhang_Gruppenprüfliste.Checked
    End Sub


    Private Sub chk_Netzwerk_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Netzwerk.CheckedChanged
        Einstellungen.Netzwerkversion = chk_Netzwerk.Checked
    End Sub

    Private Sub chk_interneID_auf_PK_CheckedChanged(sender As Object, e As EventArgs) Handles chk_interneID_auf_PK.CheckedChanged
        Einstellungen.InternePK_auf_PK_drucken = chk_interneID_auf_PK.Checked
    End Sub

    ''' <summary>
    ''' This handler is bound to Click, not CheckedChanged. The notice therefore appears on every
    ''' click, both when ticking and when unticking, and Checked already holds the toggled value.
    ''' </summary>
    Private Sub chk_keine_Abzeichen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Abzeichen_bestellen.Click
        MsgBox("Diese Einstellung wirkt erst ab jetzt." & lf2 &
               "Aktive Bestellungen werden nicht verändert.", vbInformation, strPI)
        DSA.flag_keine_Abzeichen_bestellen = chk_Abzeichen_bestellen.Checked
    End Sub

    Private Sub btn_Druckenkalibrierung_Click(sender As Object, e As EventArgs) Handles btn_Druckenkalibrierung.Click
        ' This form stays disabled while the calibration form is open. The title shows the printer
        ' currently selected in the main menu.
        Me.Enabled = False
        With frm_Druckerkalibrierung
            .Text = " aktiver Drucker: " & frm_Hauptmenü.cbo_Drucker.Text
            .BringToFront()
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Asks first and does nothing on No. On Yes it walks every index from 0 to DSA.maxDimDaten
    ''' inclusive and skips records whose Nachname is "|". It sets both KSB free flags from the
    ''' current youth rule and recomputes each record's total through
    ''' frm_Bestellungen.GesamtBestellsumme_DS_berechnen.
    ''' </summary>
    Private Sub Bestellungen_neu_berechnen()
        Dim v As Integer
        If MessageBox.Show("Sollen alle bisherigen Kosten neu berechnet werden," & lf2 &
                           "oder gelten die neuen Einstellungen ab jetzt?" & lf2 &
                           "Neu berechnen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "42") = DialogResult.No Then Exit Sub
        With ProgBar1
            ' Maximum equals the last loop index, so Value never leaves the bar's range: with
            ' maxDimDaten = 500 the values run from 0 to 500.
            .Maximum = DSA.maxDimDaten
            .Minimum = 0
            .Visible = True
            For v = 0 To DSA.maxDimDaten
                .Value = v
                ' Lets the progress bar repaint. Other queued UI events can also run during the
                ' loop.
                Application.DoEvents()
                If Erwerber(v).Nachname = "|" Then Continue For
                ' The shared record pointer DS is set to the current index before the per-record
                ' work.
                DS = v
                ' Both flags are overwritten for every record. With the LSB youth flag on, age 17
                ' gives True and age 18 gives False. With the flag off, every record gets False
                ' regardless of age.
                If DSA.flag_Jugend_Kostenfrei_LSB = True And Erwerber(DS).intAlter < 18 Then
                    Erwerber(DS).flag_Funktionäre_Abzeichen_kostenfrei_KSB = True
                    Erwerber(DS).flag_Funktionäre_Urkunde_kostenfrei_KSB = True
                Else
                    Erwerber(DS).flag_Funktionäre_Abzeichen_kostenfrei_KSB = False
                    Erwerber(DS).flag_Funktionäre_Urkunde_kostenfrei_KSB = False
                End If
                frm_Bestellungen.GesamtBestellsumme_DS_berechnen(DS)
            Next
            .Visible = False
        End With
    End Sub

#End Region

#Region "Pauschalen"
    ''' <summary>
    ''' On entry the field shows the raw stored value without the € format, so it can be edited. The
    ''' old value is kept in zwVereinsPauschale_jug so Leave can restore it or detect that nothing
    ''' changed.
    ''' </summary>
    Private Sub tb_Vereinspauschale_JugEnter(sender As Object, e As EventArgs) Handles tb_Kostenpauschale_Mitglieder_jug.Enter
        With tb_Kostenpauschale_Mitglieder_jug
            .BackColor = Color.Yellow
            .Text = DSA.Vereinspauschale_jug
            .SelectAll()
            zwVereinsPauschale_jug = CDbl(.Text)
        End With
    End Sub
    ''' <summary>
    ''' Empty input counts as 0, and non-numeric input falls back to the value saved on Enter. The
    ''' text is then formatted to two decimals and read back, so "7,499" becomes "7,50 €" and 7.5 is
    ''' stored. An unchanged value exits without the recalculation prompt.
    ''' </summary>
    Private Sub tb_Vereinspauschale_jug_Leave(sender As Object, e As EventArgs) Handles tb_Kostenpauschale_Mitglieder_jug.Leave
        With tb_Kostenpauschale_Mitglieder_jug
            Dim zw As Double
            If .Text = "" Then .Text = "0"
            If Not IsNumeric(.Text) Then .Text = CStr(zwVereinsPauschale_jug)
            .BackColor = Color.White
            .Text = Format(CDbl(.Text), "0.00 €")
            Application.DoEvents()
            zw = CDbl(.Text)
            If zw = zwVereinsPauschale_jug Then Exit Sub
            DSA.Vereinspauschale_jug = zw
            Bestellungen_neu_berechnen()
        End With
    End Sub
    ''' <summary>
    ''' Same Enter/Leave pattern as the youth member fee, here for the adult member fee in
    ''' DSA.Vereinspauschale_erw.
    ''' </summary>
    Private Sub tb_Vereinspauschale_Enter(sender As Object, e As EventArgs) Handles tb_Kostenpauschale_Mitglieder_erw.Enter
        With tb_Kostenpauschale_Mitglieder_erw
            .BackColor = Color.Yellow
            .Text = DSA.Vereinspauschale_erw
            .SelectAll()
            zwVereinspauschale_erw = CDbl(.Text)
        End With
    End Sub
    Private Sub tb_Vereinspauschale_Leave(sender As Object, e As EventArgs) Handles tb_Kostenpauschale_Mitglieder_erw.Leave
        With tb_Kostenpauschale_Mitglieder_erw
            Dim zw As Double
            If .Text = "" Then .Text = "0"
            If Not IsNumeric(.Text) Then .Text = CStr(zwVereinspauschale_erw)
            .BackColor = Color.White
            .Text = Format(CDbl(.Text), "0.00 €")
            Application.DoEvents()
            zw = CDbl(.Text)
            If zw = zwVereinspauschale_erw Then Exit Sub
            DSA.Vereinspauschale_erw = zw
            Bestellungen_neu_berechnen()
        End With
    End Sub

    ''' <summary>
    ''' Same Enter/Leave pattern for the adult guest fee in DSA.Pauschale_Gäste_erw.
    ''' </summary>
    Private Sub tb_Vereinspauschale_Nichtmitglieder_Enter(sender As Object, e As EventArgs) Handles tb_KostenPauschale_Gäste_erw.Enter
        With tb_KostenPauschale_Gäste_erw
            .BackColor = Color.Yellow
            .Text = DSA.Pauschale_Gäste_erw
            .SelectAll()
            zwPauschale_Gäste_erw = CDbl(.Text)
        End With
    End Sub
    Private Sub tb_Vereinspauschale_Nichtmitglieder_Leave(sender As Object, e As EventArgs) Handles tb_KostenPauschale_Gäste_erw.Leave
        With tb_KostenPauschale_Gäste_erw
            Dim zw As Double
            If .Text = "" Then .Text = "0"
            If Not IsNumeric(.Text) Then .Text = CStr(zwPauschale_Gäste_erw)
            .BackColor = Color.White
            .Text = Format(CDbl(.Text), "0.00 €")
            Application.DoEvents()
            zw = CDbl(.Text)
            ' Recalculation is only offered when the rounded value differs from the one saved on
            ' Enter.
            If zw = zwPauschale_Gäste_erw Then Exit Sub
            DSA.Pauschale_Gäste_erw = zw
            Bestellungen_neu_berechnen()
        End With
    End Sub
    ''' <summary>
    ''' Same Enter/Leave pattern for the youth guest fee in DSA.Pauschale_Gäste_jug.
    ''' </summary>
    Private Sub tb_KostenPauschale_Gäste_jug_Enter(sender As Object, e As EventArgs) Handles tb_KostenPauschale_Gäste_jug.Enter
        With tb_KostenPauschale_Gäste_jug
            .BackColor = Color.Yellow
            .Text = DSA.Pauschale_Gäste_jug
            .SelectAll()
            zwPauschale_Gäste_jug = CDbl(.Text)
        End With
    End Sub
    Private Sub tb_KostenPauschale_Gäste_jug_Leave(sender As Object, e As EventArgs) Handles tb_KostenPauschale_Gäste_jug.Leave
        With tb_KostenPauschale_Gäste_jug
            Dim zw As Double
            If .Text = "" Then .Text = "0"
            If Not IsNumeric(.Text) Then .Text = CStr(zwPauschale_Gäste_jug)
            .BackColor = Color.White
            .Text = Format(CDbl(.Text), "0.00 €")
            Application.DoEvents()
            zw = CDbl(.Text)
            If zw = zwPauschale_Gäste_jug Then Exit Sub
            DSA.Pauschale_Gäste_jug = zw
            Bestellungen_neu_berechnen()
        End With
    End Sub

#End Region

#Region "Abnahmeorte"
    Private Sub tb_Abnahmeort_Enter(sender As Object, e As EventArgs) Handles tb_Abnahmeort.Enter
        ' Entering the text box disables delete. It is enabled again only by a mouse-up in the
        ' list, so delete always acts on a fresh list selection.
        btn_Abnahmeort_löschen.Enabled = False
        With tb_Abnahmeort
            .BackColor = Color.Yellow
        End With
    End Sub
    Private Sub tb_Abnahmeort_Leave(sender As Object, e As EventArgs) Handles tb_Abnahmeort.Leave
        tb_Abnahmeort.BackColor = Color.White
        ' Leaving an empty box keeps the save button in its previous state. Any text is passed
        ' through FuncGroßbuchstaben before save is enabled.
        If tb_Abnahmeort.Text = "" Then Exit Sub
        tb_Abnahmeort.Text = ClassProgs.FuncGroßbuchstaben(tb_Abnahmeort.Text, "")
        btn_Abnahmeort_speichern.Enabled = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' The text is compared exactly, item by item, with the list. On a duplicate the routine exits,
    ''' leaving the text and the save button as they are. A new entry is added and mirrored into the
    ''' Abnahmeorte array and into the data-entry form's list.
    ''' </summary>
    Private Sub Abnahmeort_speichern(sender As Object, e As MouseEventArgs) Handles btn_Abnahmeort_speichern.MouseUp
        Dim i As Integer
        For i = 0 To lst_Abnahmeorte_Einstellungen.Items.Count - 1
            If lst_Abnahmeorte_Einstellungen.Items(i).ToString = tb_Abnahmeort.Text Then Exit Sub
        Next
        lst_Abnahmeorte_Einstellungen.Items.Add(tb_Abnahmeort.Text)
        ' maxAbnahmeorte holds the highest index, not the count: three places give 2.
        maxAbnahmeorte = lst_Abnahmeorte_Einstellungen.Items.Count - 1
        ' CopyTo fills Abnahmeorte from index 0 and throws if the array has fewer elements than
        ' the list has items.
        lst_Abnahmeorte_Einstellungen.Items.CopyTo(Abnahmeorte, 0)
        tb_Abnahmeort.Text = ""
        btn_Abnahmeort_speichern.Enabled = False
        With frm_Dateneingabe
            ' The data-entry list is rebuilt from scratch, so both forms show the same entries in
            ' the same order.
            .lst_Abnahmeorte_Dateneingabe.Items.Clear()
            For i = 0 To lst_Abnahmeorte_Einstellungen.Items.Count - 1
                .lst_Abnahmeorte_Dateneingabe.Items.Add(lst_Abnahmeorte_Einstellungen.Items.Item(i))
            Next
        End With
    End Sub
    ''' <summary>
    ''' Nothing happens without a selection. The club's own town (Kundendaten.Ort) can never be
    ''' removed. If any record uses the place in one of its four Abnahmeort fields, the first match
    ''' asks for confirmation: No cancels, Yes stops the scan and deletes.
    ''' </summary>
    Private Sub Abnahmeort_löschen(sender As Object, e As MouseEventArgs) Handles btn_Abnahmeort_löschen.MouseUp
        Dim i As Integer
        With lst_Abnahmeorte_Einstellungen
            If .SelectedItem Is Nothing Then Exit Sub
            If CStr(.SelectedItem) = Kundendaten.Ort Then
                MsgBox("der Vereinsort läßt sich nicht löschen.")
                Exit Sub
            End If
            Dim x As String = .SelectedItem.ToString
            ' Every index up to DSA.maxDimDaten is checked; records with Nachname "|" are skipped.
            For i = 0 To DSA.maxDimDaten
                With Sportwerte(i)
                    If Erwerber(i).Nachname = "|" Then Continue For
                    If (.AbnahmeOrt1 <> "" And .AbnahmeOrt1 = x) Or
                               (.AbnahmeOrt2 <> "" And .AbnahmeOrt2 = x) Or
                               (.AbnahmeOrt3 <> "" And .AbnahmeOrt3 = x) Or
                               (.AbnahmeOrt4 <> "" And .AbnahmeOrt4 = x) Then
                        Beep()
                        If MsgBox("Dieser Abnahmeort" & lf2 & "- " & x & " -" & lf2 & " wird bei den Disziplinen genutzt." & lf2 &
                                  "Es wird empfohlen nicht zu löschen," & vbLf &
                                  "da es sonst zu Problemen bei den Prüfkarten kommen kann," & vbLf &
                                  "wenn der Abnahmeort fehlt." & lf2 &
                                  "Wenn Sie ein neues Jahr anlegen, dann überprüfen Sie Ihre Abnahmeorte" & vbLf &
                                  "und löschen nicht mehr benötigte Abnahmeorte." & lf2 &
                                  "Trotzdem löschen?", vbYesNo + vbCritical + vbQuestion + vbDefaultButton2, "Prüfer löschen") = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            Exit For
                        End If
                    End If
                End With
            Next
            ' Removal uses SelectedIndex. After this, maxAbnahmeorte and the data-entry list are
            ' refreshed the same way as after saving.
            .Items.RemoveAt(lst_Abnahmeorte_Einstellungen.SelectedIndex)
        End With
        btn_Abnahmeort_löschen.Enabled = False
        maxAbnahmeorte = lst_Abnahmeorte_Einstellungen.Items.Count - 1
        With frm_Dateneingabe
            .lst_Abnahmeorte_Dateneingabe.Items.Clear()
            For i = 0 To lst_Abnahmeorte_Einstellungen.Items.Count - 1
                .lst_Abnahmeorte_Dateneingabe.Items.Add(lst_Abnahmeorte_Einstellungen.Items.Item(i))
            Next
        End With
    End Sub
    Private Sub lst_Abnahmeorte_MouseUp(sender As Object, e As MouseEventArgs) Handles lst_Abnahmeorte_Einstellungen.MouseUp
        ' The button is enabled even when the click lands on empty list space. The delete handler
        ' then finds no SelectedItem and exits.
        btn_Abnahmeort_löschen.Enabled = True
    End Sub

    Private Sub lbl_Info_Bedienung_Grid_Click(sender As Object, e As EventArgs) Handles lbl_Info_Bedienung_Grid.Click
        MsgBox("Mit dieser Funktion fügen Sie Abnahmeorte hinzu," & vbLf &
               "oder löschen diese." & lf2 &
               "Der Vereinsort bleibt immer ein Abnahmeort." & lf2 &
               "Einen neuen Abnahmeort geben Sie bitte ein," & vbLf &
               "und klicken dann auf ""Hinzufügen.""" & lf2 &
               "Zum Löschen wählen Sie den Abnahmeort aus der Liste" & vbLf &
               "und wählen Sie ""Löschen""" & lf2 &
               "Für Schwimmen können Sie einen eigenen Ort eingeben.", MsgBoxStyle.Information, "Bedienungshilfe")
    End Sub

#End Region

#Region "Fernwartung"
    ''' <summary>
    ''' If the remote-maintenance program exists at PfadFernwartung, it is started after
    ''' confirmation. Otherwise, if flag_Internet_ok is set, it is downloaded. A successful download
    ''' launches nothing in this click; the next click finds the file and takes the first branch.
    ''' </summary>
    Private Sub btn_Fernwartung_Click(sender As Object, e As EventArgs) Handles btn_Fernwartung.Click
        If File.Exists(ProgVariablen.PfadFernwartung) = True Then

            If MessageBox.Show("Mit dieser Funktion wird eine Fernwartung eingeleitet." & lf2 &
                       "Wir nutzen die Fernwartung der Firma ""Teamviewer GmbH""" & lf2 &
                       "Sollte eine Instanz des Programm Teamviewer auf Ihrem Rechner bereits laufen," & vbLf &
                       "so beenden Sie diese erst," & vbLf &
                       "oder nutzen Sie diese Instanz." & lf2 &
                        "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "Fernwartung") = DialogResult.No Then
                btn_Fernwartung.BackColor = Color.Gainsboro
                Exit Sub
            End If
            Try
                ' WaitForInputIdle blocks this form until the started program is ready for input.
                ' A Win32Exception is reported, and any other exception is ignored.
                Process.Start(ProgVariablen.PfadFernwartung).WaitForInputIdle()
            Catch ex As System.ComponentModel.Win32Exception
                MsgBox("Die Fernwartung konnte nicht gestartet werden." & lf2 & ex.Message, vbCritical, strPI)
            Catch ex As Exception
            End Try

        ElseIf File.Exists(ProgVariablen.PfadFernwartung) = False And flag_Internet_ok = True Then
            ' If the download fails, two messages follow. The second one offers to open the
            ' website's remote-maintenance page in the browser.
            If ClassProgs.FuncDownloadFile(ProgVariablen.WebSiteDSA & "/Formulare/Update-Dateien/TeamViewerQS.exe", ProgVariablen.PfadFernwartung) = False Then
                MsgBox("Das ""Teamviewer-Programm"" konnte nicht direkt heruntergeladen werden" & lf2 & "Fernwartung jetzt nicht möglich", vbCritical, strPI)
                If MessageBox.Show("Das ""Teamviewer-Programm"" konnte nicht direkt heruntergeladen werden" & lf2 &
                                   "Bitte laden Sie das Programm ""Fernwartung.exe"" von unserer Website:""" & lf2 &
                                   ProgVariablen.WebSiteDSA & lf2 &
                                   "Das Internet wird gestartet" & lf2 &
                                   "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "Fernwartung") = DialogResult.No Then
                    btn_Fernwartung.BackColor = Color.Gainsboro
                    Exit Sub
                End If
                Process.Start(ProgVariablen.WebSiteDSA & "/fernwartung.html")
            End If
        End If
        ' Every path that does not exit early ends with the button's normal colour, undoing the
        ' green set on MouseDown.
        btn_Fernwartung.BackColor = Color.Gainsboro
    End Sub

    Private Sub btn_Fernwartung_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_Fernwartung.MouseDown
        ' The button turns green on press as feedback; the click handler turns it back to
        ' Gainsboro.
        btn_Fernwartung.BackColor = Color.LightGreen
    End Sub

#End Region

End Class
