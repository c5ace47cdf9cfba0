' Sets up and closes the status form that shows participant tables in one of three modes (DSA, BJS
' or MK), chosen by the DSA.flag_* mode flags. On load it lays out the group boxes and the four
' DataGridViews, styles them, fills the DSA grid and resets it. GridErwerber_Reset clears the
' shared filter strings and then hands off to the BJS or MK reset, or restores the DSA grid
' itself. Closing detaches every PrintPage handler on this and two other forms, saves Riegen,
' settings and changed participant data, and hides the form so the instance and its state survive
' for the next showing.
Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

#Region "Programmeinstellungen"

    Public Sub Hilfe_anzeigen(ByVal Hilfe As String)
        Beep()

        ' A numeric string opens the help file at that topic id, anything else searches the
        ' keyword index; for example "107" goes to a topic and "Riege" to the index.
        If IsNumeric(Hilfe) Then
            Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, Hilfe)
        Else
            Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, Hilfe)
        End If

    End Sub
    Private Sub frm_Status_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (character 13) is swallowed and a Tab keystroke sent in its place, so pressing
        ' Enter moves focus to the next control like Tab does.
        If e.KeyChar = ChrW(13) Then
            e.KeyChar = ""
            SendKeys.Send("{TAB}")
        End If
    End Sub


    Private Sub frm_Status_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim iScreenWidth As Integer, iScreenHeight As Integer
        Dim rec As Rectangle
        rec = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        iScreenWidth = rec.Width
        iScreenHeight = rec.Height


        ' The DS-number column shows only on primary screens wider than 1280 pixels; the test is
        ' strict, so a 1920 screen shows it and a 1280 screen hides it.
        If iScreenWidth > 1280 Then
            DaGr_Erwerber.Columns("xDSNr").Visible = True
        Else
            DaGr_Erwerber.Columns("xDSNr").Visible = False
        End If


        ' The three main grids share one size taken from ScreenWidth and ScreenHeight, 10 pixels
        ' narrower and 180 pixels shorter, which leaves room for the controls placed above them at
        ' y = 145.
        DaGr_Erwerber.Size = New Size(ScreenWidth - 10, ScreenHeight - 180)
        DaGr_BJS.Size = New Size(ScreenWidth - 10, ScreenHeight - 180)
        DaGr_MK.Size = New Size(ScreenWidth - 10, ScreenHeight - 180)

        Application.DoEvents()

        DaGr_Druck_MK.Size = New Size(1400, 500)


        With grp_Sportfest_BJS
            .Location = New Point(6, 11)
            .Size = New Size(247, 52)
        End With

        With grp_Sportfest_DSA
            .Location = New Point(224, 89)
            .Size = New Size(300, 50)
        End With

        With grp_Startnummern
            .Location = New Point(297, 5)
            .Size = New Size(911, 143)
        End With

        With grp_Urkunden_bestellen
            .Location = New Point(222, 84)
            .Size = New Size(250, 60)
        End With

        With grp_Filter_DSA
            .Location = New Point(296, -1)
            .Size = New Size(912, 146)
        End With

        With grp_Filter_BJS
            .Location = New Point(297, 3)
            .Size = New Size(915, 125)
        End With


        With DaGr_Erwerber.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_Erwerber.Font, FontStyle.Bold)
        End With

        With DaGr_Erwerber
            .Location = New Point(2, 145)
            .Name = "Tabelle DSA"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            ' The four print-date columns are given the Date value type so the grid handles their
            ' cells as dates rather than text.
            .Columns("xLaufzettelgedruckt").ValueType = GetType(Date)
            .Columns("xPrüfkartegedruckt").ValueType = GetType(Date)
            .Columns("xUrkundendatei").ValueType = GetType(Date)
            .Columns("xUrkundegedruckt").ValueType = GetType(Date)
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_BJS.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_Erwerber.Font, FontStyle.Bold)
        End With

        With DaGr_BJS
            .Location = New Point(2, 145)
            .Name = "Tabelle BJS"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_MK.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_MK.Font, FontStyle.Bold)
        End With

        With DaGr_MK
            .Location = New Point(2, 145)
            .Name = "Tabelle MK"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        With DaGr_Druck_MK.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(DaGr_MK.Font, FontStyle.Bold)
        End With

        With DaGr_Druck_MK
            .Location = New Point(2, 400)
            .Name = "Tabelle MK"
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With

        ' Filling must come before the reset, because the reset walks the grid rows, hides blocked
        ' entries and sorts by surname.
        GridErwerber_füllen()
        GridErwerber_Reset()

    End Sub


    ''' <summary>
    ''' Detaches every known PrintPage handler, including those held by the entry and printout
    ''' forms, so a later print job on PD runs only the handler that job attaches.
    ''' </summary>
    Private Sub DruckHandler_löschen()


        'Druck-Handler löschen!!!!!!!!!!!!!!!!!!
        With frm_Dateneingabe
            .DruckHandler_löschen()
        End With

        'Druck-Handler löschen!!!!!!!!!!!!!!!!!!
        With frm_Ausdrucke
            .DruckHandler_löschen()
        End With

        ' RemoveHandler on a handler that is not attached does nothing, so every handler can be
        ' removed here whether or not it was used; a handler added twice would still keep one
        ' subscription.
        RemoveHandler PD.PrintPage, AddressOf Druck_KiLa_Liste
        RemoveHandler PD.PrintPage, AddressOf MK_Ergebnis_drucken
        RemoveHandler PD.PrintPage, AddressOf Druck_MK_Tabelle
        RemoveHandler PD.PrintPage, AddressOf BJS_Bericht_drucken
        RemoveHandler PD.PrintPage, AddressOf Druck_BJS_Tabelle
        RemoveHandler PD.PrintPage, AddressOf DSA_Tabelle_Ergebnis_drucken
        RemoveHandler PD.PrintPage, AddressOf Druck_DSA_Tabelle_Start
        RemoveHandler PD.PrintPage, AddressOf Status_Urkundenbestellung_drucken

    End Sub


    Private Sub Grid_Erwerber_Hilfeinfo(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_Info_Bedienung_Grid.Click
        ' The message box carries a help button that opens the help file at topic 85.
        MessageBox.Show("linker Mausklick in die Kopfzeile ordnet die Tabelle." &
                        "" & lf & "Mausklick mit der rechten Maustaste in eine Zelle," &
                        "" & lf & "filtert die Tabelle nach dem Inhalt der Zelle und" &
                        "" & lf & "leitet auch für die Spalten:" &
                        "" & lf & "Laufzettel gedruckt, Prüfkarte gedruckt, Urkundendatei," &
                        "" & lf & "Urkunde gedruckt die Funktion ""Datum löschen"" ein." & lf2 &
                        "mit einem Doppelklick in eine Zeile kann zur Dateneingabe für den gewählten Erwerber/in gewechselt werden" & lf2 &
                        "ein Klick in die Zelle der Spalten ""Grp. 1 - Grp. 4"" usw. zeigt die Disziplin und Leistung an." & lf2 &
                        "HINWEIS:" & lf &
                        "eine ausgeschriebene Urkunde bedeutet:" & lf &
                        "Urkunde + gültiger Schwimmnachweis" & lf &
                        "eine Urkundenabkürzung bedeutet:" & lf &
                        "Urkunde, noch kein gültiger Schwimmnachweis",
                        "mehr Informationen / Video unter ""Hilfe""", MessageBoxButtons.OK, MessageBoxIcon.Information,
                        MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "85")
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click

        ' Modes are tested in the order BJS, DSA, MK and the first set flag wins; if none is set,
        ' no help is shown.
        If DSA.flag_BJS_Modus Then
            Hilfe_anzeigen("107")
            Exit Sub
        End If

        If DSA.flag_DSA_Modus Then
            Hilfe_anzeigen("25")
            Exit Sub
        End If

        If DSA.flag_MK_Modus Then
            Hilfe_anzeigen("130")
        End If
    End Sub

    Private Sub btn_Schließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Schließen.Click

        DruckHandler_löschen()

        ' Each branch sorts its grid by the Riege column descending so row 0 holds the highest
        ' Riege number, which becomes maxRiegen; Riegen 1, 3 and 2 sort to 3, 2, 1 and give 3.
        If flag_Riegeneinteilung_nutzen Then
            ClassDSA.Riegen_speichern()
            If DSA.flag_DSA_Modus Then
                DaGr_Erwerber.Sort(DaGr_Erwerber.Columns("dsaRiege"), System.ComponentModel.ListSortDirection.Descending)
                Einstellungen.maxRiegen = DaGr_Erwerber.Item("dsaRiege", 0).Value
            ElseIf DSA.flag_MK_Modus Then
                ' In MK mode any exception, such as an empty grid with no row 0, is swallowed and
                ' maxRiegen keeps its previous value.
                Try
                    DaGr_MK.Sort(DaGr_MK.Columns("xxRiege"), System.ComponentModel.ListSortDirection.Descending)
                    Einstellungen.maxRiegen = DaGr_MK.Item("xxRiege", 0).Value
                Catch ex As Exception

                End Try
            ElseIf DSA.flag_BJS_Modus Then
                DaGr_BJS.Sort(DaGr_BJS.Columns("xRiege"), System.ComponentModel.ListSortDirection.Descending)
                Einstellungen.maxRiegen = DaGr_BJS.Item("xRiege", 0).Value
            End If

        End If
        ' Settings are always saved on closing; participant data is written only when a
        ' personal-data change was flagged, and the flag is cleared so a second close does not
        ' save again.
        grp_Startnummern.Visible = False

        ClassDSA.DSAEinstellungen_speichern()
        If Flag_Persdaten_change Then
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            Flag_Persdaten_change = False
        End If

        ' BJS sport values are saved only in BJS mode.
        If DSA.flag_BJS_Modus Then
            ClassDSA.Sportwerte_BJS_speichern()
        End If

        ' Hide is used instead of Close, so the form object and its grids stay loaded for the next
        ' time it is shown.
        Me.Hide()
    End Sub

    Private Sub btn_Reset_Grid_Erwerber_Click(sender As System.Object, e As System.EventArgs) Handles btn_Reset_Grid_Erwerber.Click
        ' The button stays yellow while the reset runs; afterwards it and btn_Sperre are disabled
        ' until other code enables them again.
        btn_Reset_Grid_Erwerber.BackColor = Color.Yellow

        GridErwerber_Reset()

        btn_Reset_Grid_Erwerber.BackColor = Color.WhiteSmoke
        btn_Reset_Grid_Erwerber.Enabled = False
        btn_Sperre.Enabled = False
    End Sub


#End Region

    ''' <summary>
    ''' Clears all filter and search strings and the single-selection state before dispatching by
    ''' mode, so these resets apply in every mode.
    ''' </summary>
    Public Sub GridErwerber_Reset()
        strSparte_für_Riegen_erstellung = ""
        strFilter = ""
        strFilterSparten = ""
        strFilterSpartenfürDruck = ""
        strSuchbegriff_Filter = ""
        grp_Urkunden_bestellen.Visible = False
        ' The sport-festival group is only ever made visible here, never hidden.
        If flag_Sportfestmodus_Riegen Or flag_Sportfestmodus_Startnummern Then
            grp_Sportfest_DSA.Visible = True
        End If
        'Button Flags löschen ausblenden
        btn_Flags_löschen.Visible = False
        btn_Sperre.Enabled = False
        flag_Urkundendatei_anzeigen = False
        flag_Einzelauswahl_Urkundendatei = False

        ' BJS and MK modes return early, so DaGr_Erwerber and lbl_Moment are left untouched in
        ' those modes.
        If DSA.flag_BJS_Modus Then
            GridBJS_Reset()
            Exit Sub
        ElseIf DSA.flag_MK_Modus Then
            GridMK_Reset()
            Exit Sub
        End If

        With DaGr_Erwerber
            .MultiSelect = False
            ' The grid is hidden while columns change, and DoEvents lets pending messages run
            ' before continuing.
            .Visible = False
            Application.DoEvents()
            .Columns("xLaufzettelgedruckt").Visible = True
            .Columns("xPrüfkartegedruckt").Visible = True
            .Columns("xUrkundendatei").Visible = True
            .Columns("xUrkundegedruckt").Visible = True
            .Columns("xDWsperre").Visible = True
            .Columns("xSchwimmnachweis").Visible = True
            'Abzeichen-Spalten wieder ausblenden
            .Columns("xAuswahl").Visible = False
            .Columns("xAbz").Visible = False
            .Columns("xAbzeichen").Visible = False
            .Columns("xBiColor").Visible = False
            .Columns("xBiColorAbzeichen").Visible = False
            lbl_disziplinen.Text = ""
            Application.DoEvents()

            ' With an empty grid the radio buttons, row visibility, sorting and count display are
            ' all skipped.
            If .RowCount > 0 Then
                rdb_alle_DS.Checked = True
                rdb_fehlendeGruppen.Checked = False
                rdb_DS_ohne_SNachw.Checked = False
                rdb_DS_mit_SNachw.Checked = False
                rdb_Urkundeninhaber.Checked = False
                rdb_Urkundeninhaber_ohne_SNachw.Checked = False
                rdb_Urkundeninhaber_mit_SNachw.Checked = False
                rdb_Urkunden_bestellen.Checked = False

                .Visible = False
                lbl_Moment.Visible = True
                Application.DoEvents()
                ' Each row is first made visible, then hidden again when the Erwerber entry
                ' indexed by that row's xDSNr value has byGesperrt = 1; a row with xDSNr 17 stays
                ' hidden when Erwerber(17).byGesperrt is 1.
                For iRows As Integer = 0 To .RowCount - 1 Step 1
                    .Rows(iRows).Visible = True
                    'gesperrte Datensätze bleiben unsichtbar
                    If Erwerber(DaGr_Erwerber.Item("xDSNr", iRows).Value).byGesperrt = 1 Then
                        .Rows(iRows).Visible = False
                    End If

                Next
                ' Sorts by surname ascending and records that column's header text in
                ' strSortierung as the current sort order.
                .Sort(DaGr_Erwerber.Columns("xNachname"), System.ComponentModel.ListSortDirection.Ascending)

                strSortierung = .Columns("xNachname").HeaderText

                Anzahl_DS_anzeigen()

            End If

        End With

        ' Runs only on the DSA path; it hides the wait label, which was shown only when the grid
        ' had rows.
        lbl_Moment.Visible = False
    End Sub


End Class
