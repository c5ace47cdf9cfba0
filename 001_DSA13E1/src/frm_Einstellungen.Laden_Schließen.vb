' Settings dialog: load fills the controls from the global settings objects, and the back button
' writes them back and persists them. Both handlers share flag_Change. Load clears it after
' filling the track bar, and only a user scroll sets it again. On close the flag decides whether
' the backup count is applied, and a lower count deletes the surplus numbered backups. The code
' then saves the settings stores, rewrites the test-location file and returns to the main menu.
Imports System.IO

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    Private Sub Einstellungen_Schließen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_zurück.Click
        ' Without a saved set of active disciplines the selection is initialised. Otherwise the
        ' stored values are put back onto the existing column headings.
        If File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_1.txt") = False Then
            Call aktive_Disziplinen_löschen()                                                                           'Initialisieren der aktiven Disziplinen
        Else
            Call ClassDSA.DSA_Matrix_Spalten_setzen()                                                                   'Disziplinwerte auf bestehenden Überschriften setzen.
        End If

        btn_Auswahl_Disziplinen.BackColor = Color.LightGray
        grp_Auswahl_Disziplinen.Visible = False
        grp_Schalter_Disziplinen.Visible = False

        ' Only the MarathonKids radio button is read here, and both branches set the flag so an
        ' earlier True cannot survive.
        If rdb_Zeitmessung_Hand_MK.Checked = True Then
            DSA.flag_Handmessung_MK = True
        Else
            DSA.flag_Handmessung_MK = False
        End If


        If DSA.flag_BJS_Modus = True Then
            Call ClassDSA.Sportwerte_BJS_speichern()
        End If

        If flag_Change = True Then
            ' Backups are touched only when the user scrolled and the new count is below the old
            ' one. An increase just stores the new count below.
            If ProgVariablen.AnzahlVorgabeSicherung > CType(TrackBarAnzahlSicherungen.Value, Byte) Then
                MsgBox("Sie haben die Anzahl der automatischen Datensicherungen" & vbLf &
                       "von " & ProgVariablen.AnzahlVorgabeSicherung & vbLf &
                       " auf " & TrackBarAnzahlSicherungen.Value & " verringert." & lf2 &
                       "Das Sicherungsverzeichnis wird neu organisiert.",
                        MsgBoxStyle.Information, strPI)

                Me.Cursor = Cursors.WaitCursor                                                                         ' Mauszeiger --> Sanduhr
                Dim strLoeschvorschlagFile As String
                Dim anzDatensicherungen As Byte = ProgVariablen.AnzahlVorgabeSicherung
                ' Counts down from the old limit to one above the new one. Example: 10 lowered to
                ' 7 gives i = 10, 9, 8, so each of _10, _9 and _8 loses both its .zip file and its
                ' folder. Backups 1 to 7 stay.
                For i = anzDatensicherungen To TrackBarAnzahlSicherungen.Value + 1 Step -1
                    strLoeschvorschlagFile = ProgVariablen.PfadSicherung & strNameSicherung & "_" & i & ".zip"
                    If File.Exists(strLoeschvorschlagFile) Then
                        Try
                            File.Delete(strLoeschvorschlagFile)
                        Catch ex As Exception
                            ' A failed delete is reported but does not stop the loop, so the
                            ' remaining indexes are still processed.
                            MsgBox(ex.ToString & lf2 & "Alte .zip Datei " & lf2 & strLoeschvorschlagFile & lf2 & "lässt sich nicht löschen" & lf2 & "Datenzugriffsfehler", MsgBoxStyle.Exclamation, strPI)
                        End Try
                    End If

                    strLoeschvorschlagFile = ProgVariablen.PfadSicherung & strNameSicherung & "_" & i
                    If Directory.Exists(strLoeschvorschlagFile) Then
                        Try
                            ' True deletes the folder together with everything inside it.
                            Directory.Delete(strLoeschvorschlagFile, True)
                        Catch ex As Exception
                            MsgBox(ex.ToString & lf2 & "Alte Datensicherung." & lf2 & strLoeschvorschlagFile & lf2 & "lässt sich nicht löschen" & lf2 & "Datenzugriffsfehler", MsgBoxStyle.Exclamation, strPI)
                        End Try
                    End If

                    ' Lets the form repaint between deletions while the loop runs on the UI
                    ' thread.
                    Application.DoEvents()
                Next
            End If
            ' Stored for both a lower and a higher count, but only after the surplus backups are
            ' gone.
            ProgVariablen.AnzahlVorgabeSicherung = TrackBarAnzahlSicherungen.Value
        End If

        ' Saved even when flag_Change is False, so the unchanged count is written again.
        Call ClassProgs.Sicherungseinstellungen_speichern()

        With Einstellungen
            .flag_Teilnehmer_Urkunde_Sporti_A4_ohne_Werte = chk_TeilnehmerUrkunde_ohne_werte.Checked
            .flag_nur_Namen_drucken = chk_nur_Namen_drucken.Checked
            .flag_Bundesjugendspiele_Druck_allePlätze = chk_BJS_nur1_3_aufUrkunden.Checked
            .flag_Bundesjugendspiele_Druck_mitWerten = chk_BJS_Urkunde_mit_Sportwerten.Checked
            .flag_Neueingabe_Datenweitergabesperre_setzen = chk_Datenweitergabesperre_setzen.Checked
        End With


        DSA.MK_Überschrift_Ausdrucke = tb_MK_Überschrift.Text                                                         'Überschrift für MarathonKids-Urkun.
        DSA.flag_MK_Überschrift_nutzen = chk_MK_Überschrift_nutzen.Checked

        DSA.flag_Abz_auch_für_Jugendliche = chk_Abz_auch_für_Jugendliche_bearbeitbar.Checked

        ' The three save calls run after every field above has been copied back, so each store
        ' sees the values from this dialog.
        Call ClassProgs.Einstellungen_speichern()
        Call ClassDSA.DSAEinstellungen_speichern()
        Call ClassDSA.PLUS_Einstellungen_speichern()

        Try
            ' False overwrites the file instead of appending, so it holds exactly the list's
            ' current items, one per line, in the system default encoding.
            Dim writer As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "Abnahmeorte.txt", False, System.Text.Encoding.Default)
            For i = 0 To lst_Abnahmeorte_Einstellungen.Items.Count - 1 Step 1
                writer.WriteLine(lst_Abnahmeorte_Einstellungen.Items(i))
            Next
            writer.Close()
            writer = Nothing
            ' Reads the file just written so the global location array matches the list. On an
            ' exception this call is skipped and a critical message is shown instead.
            Call ClassDSA.AbnahmeOrte_einlesen()
        Catch ex As Exception
            Dim exResult As String = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
            Beep()
            MsgBox(exResult, MsgBoxStyle.Critical, "Fehler bei Abnahmeorte speichern...")
        End Try

        Me.Cursor = Cursors.Default

        ' The form is hidden rather than closed, and the main menu is enabled again.
        Me.Hide()
        frm_Hauptmenü.Show()
        frm_Hauptmenü.Enabled = True
        frm_Hauptmenü.btn_Einstellungen.BackColor = Color.WhiteSmoke
    End Sub


    Private Sub frm_Einstellungen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown         'Hilfeanforderung oder weitergabe
        ' F1 opens help topic "49". All other keys pass through unchanged.
        Select Case e.KeyCode
            Case Keys.F1
                Beep()
                Hilfe_anzeigen("49")
        End Select
    End Sub

    Private Sub frm_Einstellungen_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress           'Eingabe mit Enter in Eingabe mit Tab wandeln
        ' Enter (character 13) is swallowed and a Tab is sent instead, so Enter moves focus to the
        ' next control.
        If e.KeyChar = Chr(13) Then
            e.KeyChar = ""
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub alleZahlen(sender As Object, e As KeyPressEventArgs) Handles tb_Alter_Kind.KeyPress, tb_PLUS_DOSB_ID.KeyPress          'Funktion für Zugang forme Alter_kind von hier aus
        ' The key is replaced by whatever the check function returns for the "alle Zahlen" mode.
        ' Both the age box and the DOSB-ID box share this filter.
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alle Zahlen")
    End Sub

    Private Sub frm_Einstellungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Space padding lines the four group titles up over the discipline columns below this
        ' heading label.
        lbl_Auswahl_Disziplinen_Überschrift.Text = "Gruppe 1   Ausdauer" & Space(28) & "Gruppe 2    Kraft" & Space(44) & "Gruppe 3  Schnelligkeit" & Space(22) & "Gruppe 4  Koordination"

        With DaGr_PLUS_Vereine
            Dim cs = .ColumnHeadersDefaultCellStyle
            cs.BackColor = Color.Navy
            cs.ForeColor = Color.White
            With DaGr_PLUS_Vereine
                .Name = "Tabelle"
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .CellBorderStyle = DataGridViewCellBorderStyle.Single
                .GridColor = Color.Black
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With
        End With


        With grp_PLUSOrg_bearbeiten
            ' Positions and sizes are set here at run time, so they override the layout from the
            ' designer.
            .Location = New Point(118, 156)
            .Size = New System.Drawing.Size(291, 280)
        End With

        With btn_neueingabe_abbrechen
            .Location = New Point(10, 198)
            .Size = New System.Drawing.Size(100, 100)
        End With

        ' Organisationsformen auflisten:
        With lst_PLUS_byOrgForm
            .Location = New Point(783, 76)
            .Size = New System.Drawing.Size(135, 140)
            .Items.Clear()
            ' Fills exactly nine entries, indexes 0 to 8 of the organisation form names.
            For i = 0 To 8
                .Items.Add(strOrgFormBezeichnung(i))
            Next
        End With

        With grp_Familienwertung
            .Location = New Point(375, 60)
            .Size = New System.Drawing.Size(247, 278)
        End With

        With grp_Abnahmeorte
            .Location = New Point(640, 60)
            .Size = New System.Drawing.Size(297, 380)
        End With

        With grp_Auswahl_Disziplinen
            .Location = New Point(1, 63)
            .Size = New System.Drawing.Size(945, 645)
        End With

        With grp_Schalter_Disziplinen
            .Location = New Point(225, 3)
            .Size = New System.Drawing.Size(608, 66)
        End With

        With lbl_NO_PlusVersion
            .Top = 4
            .Left = 5
            .Width = 1500
            .Height = 900
        End With


        ' Reads the BJS hand-timing flag, whereas the close handler writes the MarathonKids one.
        rdb_Zeitmessung_Hand_BJS.Checked = DSA.flag_Handmessung_BJS

        ' With a printer correction of 0 the calibration button is hidden.
        If ProgVariablen.Druckerkorrektur = 0 Then
            btn_Druckenkalibrierung.Visible = False
        End If


        ' Die Liste aller Abnahmeorte (immer nur die aktualisierten Orte) einlesen:
        Try
            lst_Abnahmeorte_Einstellungen.Items.Clear()
            ' The upper bound is inclusive, so maxAbnahmeorte + 1 entries are added. Any exception
            ' is swallowed, and the list then keeps whatever was added before the failure.
            For i = 0 To maxAbnahmeorte
                lst_Abnahmeorte_Einstellungen.Items.Add(Abnahmeorte(i))
            Next
        Catch ex As Exception

        End Try


        chk_LogIn.Checked = Einstellungen.LogIn            ' Log-IN-Speicherkonto

        chk_Jugendkostenfrei_LSB.Checked = DSA.flag_Jugend_Kostenfrei_LSB
        chk_Mitglieder_kostenfrei.Checked = DSA.flag_Mitglieder_Urkunde_kostenfrei
        chk_Mitglieder_Abzeichen_kostenfrei.Checked = DSA.flag_Mitglieder_Abzeichen_kostenfrei


        lbl_Sicherungspfad.Text = ProgVariablen.PfadSicherung

        ' A stored count of 20 is lowered to 19 in the global setting itself, before the label and
        ' track bar show it.
        If ProgVariablen.AnzahlVorgabeSicherung = 20 Then ProgVariablen.AnzahlVorgabeSicherung = 19
        lbl_AnzahlSicherungen.Text = "Anzahl Sicherungen: " & ProgVariablen.AnzahlVorgabeSicherung
        TrackBarAnzahlSicherungen.Value = CInt(ProgVariablen.AnzahlVorgabeSicherung)

        ' Cleared after the track bar is filled, so only a later user scroll counts as a change
        ' for the close handler.
        flag_Change = False
        flag_frm_load = False
    End Sub

    Private Sub TrackBarAnzahlSicherungen_Scroll(sender As Object, e As EventArgs) Handles TrackBarAnzahlSicherungen.Scroll
        ' The label follows the slider at once, and the flag makes the close handler apply the new
        ' backup count.
        lbl_AnzahlSicherungen.Text = "Anzahl Sicherungen: " & TrackBarAnzahlSicherungen.Value
        flag_Change = True
    End Sub
End Class
