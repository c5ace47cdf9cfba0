' Edits the settings tabs for organisations, age limits, the certificate price and sport
' disciplines, writing changes into shared program data such as PLUS_Sparten, strSparten, Erwerber
' and Einstellungen. The form runs in two modes set by flag_neu. While it is False, each field's
' Leave handler writes straight into the record at index DSPlus and redraws the grid. In new-entry
' mode the values stay in the fields until btn_Speichern_Click appends a record and saves.
' btn_NeuerDatensatz_Click enters that mode and Eingabe_Reset leaves it, while Enter handlers
' snapshot old values into zwAlter and zwKostenUrkunde so the Leave handlers can tell whether
' anything really changed.
Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the organisation number against every slot from 0 to DSA.maxSparten. On a clash the
    ''' message names the other organisation, focus returns to the field with its text selected, and
    ''' nothing is stored.
    ''' </summary>
    Private Sub tb_PLUS_OrgNummer_Leave(sender As Object, e As EventArgs) Handles tb_PLUS_OrgNummer.Leave
        With tb_PLUS_OrgNummer
            For DS As Integer = 0 To DSA.maxSparten
                ' Skips the record being edited. Val of 0 or empty text never counts as a
                ' duplicate; Val also lets empty text be compared with the number.
                If Val(.Text) = PLUS_Sparten(DS).OrgNummer And DS <> DSPlus And Val(.Text) > 0 Then
                    MsgBox("Es gibt Angaben, die bereits vorhanden sind," & vbLf &
                    "aber eindeutig sein müssen." & lf2 &
                    "Vereinsnummer ist bereits bei: " & lf2 & strSparten(DS) & " vorhanden." & lf2 &
                    "Bitte berichtigen", MsgBoxStyle.Critical, strPI)
                    .Focus() : .SelectAll()
                    Exit Sub
                End If
            Next
            .BackColor = Color.White

            ' In edit mode the number is stored at once in the current record and the grid is
            ' redrawn. In new-entry mode it waits for btn_Speichern_Click.
            If flag_neu = False Then
                ' Val turns an empty field into 0 before CInt converts it.
                PLUS_Sparten(DSPlus).OrgNummer = CInt(Val(.Text))
                Grid_Organisationen_füllen()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Uses the same duplicate check and the same edit-mode storing as the organisation number,
    ''' applied to OrgDOSB_ID. The "0" that Eingabe_Reset puts into this field never clashes.
    ''' </summary>
    Private Sub tb_PLUS_DOSB_ID_Leave(sender As Object, e As EventArgs) Handles tb_PLUS_DOSB_ID.Leave
        With tb_PLUS_DOSB_ID
            For DS As Integer = 0 To DSA.maxSparten
                If Val(.Text) = PLUS_Sparten(DS).OrgDOSB_ID And DS <> DSPlus And Val(.Text) > 0 Then
                    MsgBox("Es gibt Angaben, die bereits vorhanden sind," & vbLf &
                    "aber eindeutig sein müssen." & lf2 &
                    "DOSAB ID ist bereits bei: " & lf2 & strSparten(DS) & " vorhanden." & lf2 &
                    "Bitte berichtigen", MsgBoxStyle.Critical, strPI)
                    .Focus() : .SelectAll()
                    Exit Sub
                End If
            Next
            .BackColor = Color.White

            If flag_neu = False Then
                PLUS_Sparten(DSPlus).OrgDOSB_ID = CInt(Val(.Text))
                Grid_Organisationen_füllen()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Leaving the remark field shows the organisation-form list again, and in edit mode the remark
    ''' is stored at once.
    ''' </summary>
    Private Sub tb_PLUS_Bemerkung_Leave(sender As Object, e As EventArgs) Handles tb_PLUS_Bemerkung.Leave
        With tb_PLUS_Bemerkung
            .BackColor = Color.White

            lst_PLUS_byOrgForm.Visible = True

            If flag_neu = False Then
                PLUS_Sparten(DSPlus).Bemerkung = .Text
                Grid_Organisationen_füllen()
            End If
        End With
    End Sub

    Private Sub tb_PLUS_Adresse_Leave(sender As Object, e As EventArgs) Handles tb_PLUS_Adresse.Leave
        With tb_PLUS_Adresse
            .BackColor = Color.White
            ' The text is replaced by what ClassProgs.FuncGroßbuchstaben returns before it is
            ' stored.
            .Text = ClassProgs.FuncGroßbuchstaben(.Text, "")

            If flag_neu = False Then
                PLUS_Sparten(DSPlus).OrgAdresse = .Text
                Grid_Organisationen_füllen()
            End If
        End With
    End Sub

    ''' <summary>
    ''' The name must differ from every other organisation's entry in strSparten, except the one
    ''' being edited.
    ''' </summary>
    Private Sub tb_PLUS_Orgname_LEAVE(sender As Object, e As EventArgs) Handles tb_PLUS_OrgName.Leave
        With tb_PLUS_OrgName
            For DS As Integer = 0 To DSA.maxSparten
                If .Text = strSparten(DS) And DS <> DSPlus Then
                    MsgBox("Es gibt Angaben, die bereits vorhanden sind," & vbLf &
                    "aber eindeutig sein müssen." & lf2 &
                    "Organisatio bereits bei: " & lf2 & strSparten(DS) & " vorhanden." & lf2 &
                    "Bitte berichtigen", MsgBoxStyle.Critical, strPI)
                    .Focus() : .SelectAll()
                    Exit Sub
                End If
            Next
            .BackColor = Color.White

            If flag_neu = False Then
                strSparten(DSPlus) = .Text
                ' Renaming an existing organisation moves every Erwerber whose Sparte equals
                ' zwSparte to the new name. This keeps participants linked to the renamed slot
                ' instead of to a name no slot holds any more.
                If zwSparte <> .Text Then
                    For DS As Integer = 0 To DSA.maxDimDaten
                        If Erwerber(DS).Sparte = zwSparte Then Erwerber(DS).Sparte = .Text
                    Next
                End If
                Grid_Organisationen_füllen()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts new-entry mode after cancelling any half-finished entry, since the click on
    ''' btn_neueingabe_abbrechen runs Eingabe_Reset first.
    ''' </summary>
    Private Sub btn_NeuerDatensatz_Click(sender As Object, e As EventArgs) Handles btn_NeuerDatensatz.Click
        btn_Adresse_setzen.Enabled = False

        btn_neueingabe_abbrechen.PerformClick()
        ' For this one organisation the allowed count is set to 30, whatever the licence value
        ' was.
        If Kundendaten.Organisation = "ALROVIK Niedersachsen" Then intPLUS_Anzahl_org = 30

        ' New entry is blocked when the grid holds more rows than intPLUS_Anzahl_org. With a limit
        ' of 30 and 31 rows, the form is left through btn_zurück and the main menu's unlock
        ' function opens.
        If intPLUS_Anzahl_org < DaGr_PLUS_Vereine.RowCount Then
            MsgBox("Sie haben die maximal mögliche Anzahl von Organisationen erreicht," & vbLf &
            "die Sie mit dieser Lizenz verwalten können." & lf2 &
             "Wenn Sie mehr Organisationen benötigen," & vbLf &
            "so erweiteren Sie bitte Ihre Lizenz über die Funktion:" & lf2 &
            """Bestellung, Lizenz, Freischaltung""", MsgBoxStyle.Critical, strPI)
            btn_zurück.PerformClick()
            frm_Hauptmenü.btn_Freischaltung.PerformClick()
            Exit Sub
        End If

        ' A hint is prepended only for LSB.BLSV. For other values Nachricht stays unset, which
        ' concatenates as nothing, so the question appears alone.
        Dim Nachricht As String
        Select Case LSBNr
            Case LSB.BLSV
                Nachricht = "Geben Sie soweit wie möglich die Vereins-/Schulnummer ein," & vbLf &
                "da diese auch auf die Gruppenprüfkarte gedruckt wird." & vbLf & vbLf
        End Select
        ' The dialog carries a Help button tied to the program help file at keyword "PLUS
        ' Version". Any answer other than No starts the entry.
        If MessageBox.Show(Nachricht & "Klicken Sie auf ""Hilfe"" für weitere Informationen." & lf2 & "Neueingabe fortsetzen?", strPI, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "PLUS Version") <> DialogResult.No Then
            Eingabe_Reset()

            grp_Funktionen.Visible = False

            ' New entries start with "B Schule" as their organisation form, so the mandatory form
            ' check passes even without a choice from the list.
            lbl_PLUS_byOrgForm.Text = "B Schule"

            btn_NeuerDatensatz.Visible = False
            btn_neueingabe_abbrechen.Visible = True
            ' Setting flag_neu to True stops the Leave handlers from writing into the record at
            ' DSPlus while the new data is being typed.
            flag_neu = True
            lst_PLUS_byOrgForm.Visible = True

            grp_PLUS_Eingabefelder.Enabled = True
            btn_Speichern.Enabled = True
            btn_PLUS_DatensatzLöschen.Enabled = False

            tb_PLUS_OrgNummer.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the mandatory fields, then either appends a new slot or overwrites the one at
    ''' DSPlus, and finally saves and reloads the organisation data.
    ''' </summary>
    Private Sub btn_Speichern_Click(sender As Object, e As EventArgs) Handles btn_Speichern.Click
        Dim intDS As Integer
        Dim strError As String = ""

        With tb_PLUS_OrgName
            If .Text = "" Then strError &= "Kein Name eingetragen" & vbLf & vbLf
        End With

        With tb_PLUS_Adresse
            Select Case LSBNr

                ' For LSBNr 7, 8 and 9 only the name is mandatory. Address and organisation form
                ' are checked for every other value.
                Case 7, 8, 9
                Case Else
                    If .Text = "" Then strError &= "Keine Adresse eingetragen" & vbLf & vbLf
                    If lbl_PLUS_byOrgForm.Text = "" Then strError &= "Organisationform fehlt" & vbLf & vbLf
            End Select

        End With

        ' All missing items are collected in strError, but the message only says that mandatory
        ' data is missing, and focus goes to the number field.
        If strError <> "" Then
            Beep()
            MsgBox("Es fehlen noch Pflichtdaten." & lf2 &
                "Pflichtangaben sind unterstrichen", MsgBoxStyle.Critical, strPI)

            tb_PLUS_OrgNummer.Focus()
            Exit Sub
        End If

        If flag_neu = True Then
            Beep()
            ' Answering No discards the typed entry through Eingabe_Reset and leaves the number of
            ' organisations unchanged.
            If MsgBox("neue Organisation speichern?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, strPA) = MsgBoxResult.No Then
                Eingabe_Reset()
                Exit Sub
            End If

            ' The new record takes the slot after the last one, and DSPlus points at it so the
            ' assignments below fill that slot. For example, with maxSparten 4 the new
            ' organisation lands at index 5.
            DSA.maxSparten += 1
            DSPlus = DSA.maxSparten

            'Neuer Datensatz
            For DS = 0 To DSA.maxDimDaten
                If Erwerber(DS).Sparte = tb_PLUS_OrgName.Text Then intDS += 1
            Next

        End If

        ' The stored number comes from SchulNr, not from tb_PLUS_OrgNummer.
        PLUS_Sparten(DSPlus).OrgNummer = SchulNr
        ' Eingabe_Reset sets this field to "0"; Val turns a cleared field into 0 as well.
        PLUS_Sparten(DSPlus).OrgDOSB_ID = CInt(Val(tb_PLUS_DOSB_ID.Text))
        PLUS_Sparten(DSPlus).strOrgForm = lbl_PLUS_byOrgForm.Text
        PLUS_Sparten(DSPlus).Bemerkung = tb_PLUS_Bemerkung.Text
        PLUS_Sparten(DSPlus).OrgAbkz = tb_PLUS_OrgAbkz.Text
        PLUS_Sparten(DSPlus).OrgAdresse = tb_PLUS_Adresse.Text
        strSparten(DSPlus) = tb_PLUS_OrgName.Text

        ' Saving runs in a fixed order. PLUS data is written first, then the organisation list is
        ' written and read back from the data path so memory matches the file, and only then are
        ' the settings saved and the grid redrawn.
        ClassDSA.PLUS_Sparten_speichern()

        ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
        ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)

        ClassDSA.DSAEinstellungen_speichern()
        'Eingabemaske löschen
        Grid_Organisationen_füllen()
        Eingabe_Reset()
    End Sub

    ''' <summary>
    ''' Returns the form to browse mode and disables the input group and the save button. Clearing
    ''' flag_neu lets the Leave handlers write to DSPlus again, and every field is emptied except
    ''' the DOSB ID, which gets "0".
    ''' </summary>
    Private Sub Eingabe_Reset()
        btn_neueingabe_abbrechen.Visible = False
        btn_NeuerDatensatz.Visible = True
        grp_Funktionen.Visible = True

        grp_PLUS_Eingabefelder.Enabled = False
        btn_Speichern.Enabled = False
        lst_PLUS_byOrgForm.Visible = False

        flag_neu = False

        tb_PLUS_OrgAbkz.Text = ""
        tb_PLUS_OrgNummer.Text = ""
        tb_PLUS_DOSB_ID.Text = "0"
        tb_PLUS_OrgName.Text = ""
        tb_PLUS_Bemerkung.Text = ""
        tb_PLUS_Adresse.Text = ""
        lbl_PLUS_byOrgForm.Text = ""

    End Sub

    ''' <summary>
    ''' Shows the stored certificate price with two decimals and keeps that text in zwKostenUrkunde
    ''' for the comparison on leaving.
    ''' </summary>
    Private Sub tb_Kosten_Urkunde_Enter(sender As Object, e As EventArgs) Handles tb_Kosten_Urkunde.Enter
        With tb_Kosten_Urkunde
            .BackColor = Color.Yellow
            .Text = Preise.Urkunde_Erw.ToString("0.00€")
            zwKostenUrkunde = .Text
        End With
    End Sub

    ''' <summary>
    ''' The price is stored and written to Preise.txt on every leave, before any comparison is made.
    ''' DoEvents lets the form process pending messages before the orders are recalculated.
    ''' </summary>
    Private Sub tb_Kosten_Urkunde_Leave(sender As Object, e As EventArgs) Handles tb_Kosten_Urkunde.Leave
        With tb_Kosten_Urkunde
            .BackColor = Color.White
            .Text = Format(CDbl(.Text), "0.00 €")
            Preise.Urkunde_Erw = CDbl(.Text)
            ClassDSA.Preise_speichern(ProgVariablen.PfadDaten, "Preise.txt")
            Application.DoEvents()
            ' Orders are recalculated when the formatted text differs from the snapshot taken on
            ' Enter.
            If .Text <> zwKostenUrkunde Then Bestellungen_neu_berechnen()
        End With

    End Sub

    ''' <summary>
    ''' Cancelling a new entry restores the browse buttons and clears the fields through
    ''' Eingabe_Reset.
    ''' </summary>
    Private Sub btn_neueingabe_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_neueingabe_abbrechen.Click
        btn_neueingabe_abbrechen.Visible = False
        btn_NeuerDatensatz.Visible = True
        Eingabe_Reset()
    End Sub

    ''' <summary>
    ''' The chosen organisation form is copied into the label, which btn_Speichern_Click both stores
    ''' and checks as mandatory.
    ''' </summary>
    Private Sub lst_PLUS_byOrgForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_PLUS_byOrgForm.SelectedIndexChanged
        lbl_PLUS_byOrgForm.Text = lst_PLUS_byOrgForm.Text

    End Sub

    ''' <summary>
    ''' Clicking the form label, or Label11 below, shows the list again so that another form can be
    ''' chosen.
    ''' </summary>
    Private Sub lbl_PLUS_byOrgForm_Click(sender As Object, e As EventArgs) Handles lbl_PLUS_byOrgForm.Click
        lst_PLUS_byOrgForm.Visible = True
    End Sub

    Private Sub Label_byOrgForm(sender As Object, e As EventArgs) Handles Label11.Click
        lst_PLUS_byOrgForm.Visible = True
    End Sub

    Private Sub btn_Urkundendatei_erstellen_Click(sender As Object, e As EventArgs) Handles btn_Urkundendatei_erstellen.Click
        MsgBox("Die Erstellung einer Urkundendatei wurde in die" & vbLf &
               "Funktion ""Status Sportabzeichen"" verlegt", MsgBoxStyle.Information, strPI)

    End Sub

    Private Sub btn_Urkundenkonfiguration_click(sender As Object, e As EventArgs) Handles btn_Urkundenkonfiguration.Click
        MsgBox("Aufgrund von unterschiedlichen Urkunden und Aufdrucke, ist diese Funktion eingestellt worden.", MsgBoxStyle.Information, strPI)

    End Sub

    Private Sub tb_Schwimmort_Enter(sender As Object, e As EventArgs) Handles tb_Schwimmort.Enter
        tb_Schwimmort.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' The text is passed through ClassProgs.FuncGroßbuchstaben, stored in DSA.Schwimmort and
    ''' written back to the field.
    ''' </summary>
    Private Sub tb_Schwimmort_leave(sender As Object, e As EventArgs) Handles tb_Schwimmort.Leave
        With tb_Schwimmort
            .BackColor = Color.White
            DSA.Schwimmort = ClassProgs.FuncGroßbuchstaben(.Text, "")
            .Text = DSA.Schwimmort
        End With
    End Sub

    ''' <summary>
    ''' zwAlter keeps the value on entry so the Leave handler can tell whether the age really
    ''' changed.
    ''' </summary>
    Private Sub tb_BJS_minAlter_Enter(sender As Object, e As EventArgs) Handles tb_BJS_minAlter.Enter
        With tb_BJS_minAlter
            .BackColor = Color.Yellow
            zwAlter = .Text
            .SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' Shared by both BJS age fields. Each typed key is replaced by what FuncCheckEingabeKey
    ''' returns for the mode "alleZahlen".
    ''' </summary>
    Private Sub tb_BJS_minAlter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_BJS_minAlter.KeyPress, tb_BJS_maxAlter.KeyPress
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
    End Sub

    Private Sub tb_BJS_minAlter_Leave(sender As Object, e As EventArgs) Handles tb_BJS_minAlter.Leave
        With tb_BJS_minAlter
            .BackColor = Color.White
            ' The lower bound is fixed at 6 before the check, so valid ages run from 6 to 21. An
            ' entry of 22 or of 5 shows the message and sets the field to 6.
            Einstellungen.byBJS_minAlter = 6
            If Val(.Text) > 21 Or Val(.Text) < Einstellungen.byBJS_minAlter Then
                MsgBox("Alter für BJS ausserhalb des Bereichs von " & Einstellungen.byBJS_minAlter & "  - 21", MsgBoxStyle.Critical, strPI)
                tb_BJS_minAlter.Text = Einstellungen.byBJS_minAlter.ToString
                Exit Sub
            End If
            ' A changed age only enables and highlights btn_BJS_neueDatei_bilden. The entered
            ' value itself is not written into Einstellungen here.
            If CDbl(zwAlter) <> Val(.Text) Then
                btn_BJS_neueDatei_bilden.Enabled = True
                btn_BJS_neueDatei_bilden.BackColor = Color.LightGreen
            End If
        End With
    End Sub

    Private Sub tb_BJS_maxAlter_Enter(sender As Object, e As EventArgs) Handles tb_BJS_maxAlter.Enter
        With tb_BJS_maxAlter
            .BackColor = Color.Yellow
            zwAlter = .Text
            .SelectAll()
        End With
    End Sub

    Private Sub tb_BJS_maxAlter_Leave(sender As Object, e As EventArgs) Handles tb_BJS_maxAlter.Leave
        With tb_BJS_maxAlter
            .BackColor = Color.White
            ' An age outside 6 to 21 puts the stored byBJS_maxAlter back into the field and leaves
            ' the button state unchanged.
            If Val(.Text) > 21 Or Val(.Text) < 6 Then
                MsgBox("Alter für BJS ausserhalb des Bereichs von 6 - 21", MsgBoxStyle.Critical, strPI)
                tb_BJS_maxAlter.Text = Einstellungen.byBJS_maxAlter
                Exit Sub
            End If

            If CDbl(zwAlter) <> Val(.Text) Then
                btn_BJS_neueDatei_bilden.Enabled = True
                btn_BJS_neueDatei_bilden.BackColor = Color.LightGreen
            End If
        End With
    End Sub

    ''' <summary>
    ''' The date is kept as a short date string in the current culture's format and is mirrored on
    ''' the main menu label.
    ''' </summary>
    Private Sub dtp_BJS_Datum_ValueChanged(sender As Object, e As EventArgs) Handles dtp_BJS_Datum.ValueChanged
        DSA.strBJS_Datum = dtp_BJS_Datum.Value.ToShortDateString
        frm_Hauptmenü.lbl_Datum_BJS.Text = DSA.strBJS_Datum
    End Sub

    Private Sub btn_Hilfe_BJS_Click(sender As Object, e As EventArgs) Handles btn_Hilfe_BJS.Click
        Hilfe_anzeigen("106")

    End Sub

    Private Sub tb_MK_min_Alter_Leave(sender As Object, e As EventArgs) Handles tb_MK_minAlter.Leave
        With tb_MK_minAlter
            .BackColor = Color.White
            ' Text that is not numeric is replaced by the stored minimum before CByte converts it.
            ' A number outside 0 to 255 makes CByte fail.
            If Not IsNumeric(.Text) Then .Text = CStr(Einstellungen.byMK_minAlter)
            Einstellungen.byMK_minAlter = CByte(tb_MK_minAlter.Text)
            With tb_MK_minAlter
                .BackColor = Color.White
                Einstellungen.byMK_minAlter = CByte(tb_MK_minAlter.Text)
            End With

            ' When the minimum has changed, every participant is first set inactive and then
            ' reactivated if the slot is in use (Nachname not "|") and the participant is old
            ' enough. With a minimum of 8, a participant aged 7 becomes inactive and one aged 8
            ' becomes active.
            If CInt(zwAlter) <> Einstellungen.byMK_minAlter Then

                For DS As Integer = 0 To DSA.maxDimDaten
                    With Erwerber(DS)
                        .byaktiv = 0
                        If .Nachname <> "|" And .intAlter >= Einstellungen.byMK_minAlter Then
                            .byaktiv = 1
                            ' Active participants whose first discipline slot is empty get their
                            ' disciplines from ClassDSA.MK_Disziplinen_setzen.
                            If strDisziplinMK(1, DS) = "" Then ClassDSA.MK_Disziplinen_setzen(DS)
                        End If
                    End With
                Next DS

                ' The participant grid on frm_Dateneingabe is refilled so it shows the new active
                ' flags.
                frm_Dateneingabe.GridErwerber_füllen()


                MsgBox("Alter umgestellt.", MsgBoxStyle.Information, strPI)
            End If
        End With


    End Sub

    Private Sub tb_MK_minAlter_Enter(sender As Object, e As EventArgs) Handles tb_MK_minAlter.Enter
        tb_MK_minAlter.BackColor = Color.Yellow
        zwAlter = tb_MK_minAlter.Text

    End Sub

    ''' <summary>
    ''' For participants under 7 who have points, shifts each of the three attempt scores by
    ''' intDiffPunkte, then recomputes the total and the certificate level. For example, scores of
    ''' 10, 12 and 9 with +2 become 12, 14 and 11 for a total of 37, and with bronze at 35 and
    ''' silver at 40 the level becomes 1.
    ''' </summary>
    Private Sub Punkte_neu_berechnen(intDiffPunkte As Integer)
        Dim intDS As Integer
        ' The question defaults to No, and the backup below is made only when the user agrees.
        If MessageBox.Show("Sollen die Punkte neu berechnet werden?", strPI, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ClassDSA.Datensicherung_anlegen("Punktekorrektur DK geändert.", 0)

        For Datensatz As Integer = 0 To DSA.maxDimDaten
            With Erwerber(Datensatz)
                If Datensatz = 1234 Then Beep()
                ' Slots with Nachname "|", participants with a total of zero and participants aged
                ' 7 or more are left unchanged.
                If .Nachname <> "|" And int_BJS_GesamtPunkte(Datensatz) > 0 And .intAlter < 7 Then

                    intDS += 1

                    int_BJS_GesamtPunkte(Datensatz) = 0

                    For WK As Integer = 1 To 3
                        intPunkteMK(WK, Datensatz) += intDiffPunkte
                        int_BJS_GesamtPunkte(Datensatz) += intPunkteMK(WK, Datensatz)
                    Next WK

                    ' The level is 0 below bronze. Otherwise the checks run upward so the highest
                    ' threshold reached wins: 1 for bronze, 2 for silver, 3 for gold.
                    If int_BJS_GesamtPunkte(Datensatz) < int_BJS_PkteBronze(Datensatz) Then
                        byMKUrkunde(Datensatz) = 0
                    Else
                        If int_BJS_GesamtPunkte(Datensatz) >= int_BJS_PkteBronze(Datensatz) Then byMKUrkunde(Datensatz) = 1
                        If int_BJS_GesamtPunkte(Datensatz) >= int_BJS_PkteSilber(Datensatz) Then byMKUrkunde(Datensatz) = 2
                        If int_BJS_GesamtPunkte(Datensatz) >= int_BJS_PkteGold(Datensatz) Then byMKUrkunde(Datensatz) = 3
                    End If

                End If
            End With
        Next Datensatz
        ' intDS counts the recalculated participants for this message.
        MsgBox("bei " & intDS & " Datensätze wurde die Punkte neu berechnet." & lf2 &
        "eine Datensicherung wurde angelegt.", MsgBoxStyle.Information, strPI)
    End Sub

    Private Sub tb_MK_Addition_Leave(sender As Object, e As EventArgs) Handles tb_MK_Addition.Leave
        Dim intPunkteDifferenz As Integer
        With tb_MK_Addition
            ' Passes on the gap between old and new, negated when old exceeds new. Old 0 and new 3
            ' gives +3; old 3 and new 0 gives -3.
            intPunkteDifferenz = Math.Abs(CType(.Text, Integer) - Einstellungen.intMK_PkteAddition)
            If Einstellungen.intMK_PkteAddition > CType(.Text, Integer) Then intPunkteDifferenz *= -1
            Einstellungen.intMK_PkteAddition = CType(.Text, Integer)
            .BackColor = Color.White
        End With

        ' Points change only for a nonzero difference. The settings are saved even when the user
        ' declines the recalculation, because the new addition is already in Einstellungen.
        If intPunkteDifferenz <> 0 Then
            Punkte_neu_berechnen(intPunkteDifferenz)
            ClassDSA.DSAEinstellungen_speichern()
            ClassProgs.Einstellungen_speichern()
        End If


    End Sub

    Private Sub tb_MK_Addition_Enter(sender As Object, e As EventArgs) Handles tb_MK_Addition.Enter
        tb_MK_Addition.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Hilfe_MK_Click(sender As Object, e As EventArgs) Handles btn_Hilfe_MK.Click
        Hilfe_anzeigen("114")
    End Sub

    Private Sub lbl_Hilfe_Auswahl_Disziplinen_Click(sender As Object, e As EventArgs) Handles lbl_Info_Auswahl_Disziplinen.Click
        Hilfe_anzeigen("120")

    End Sub

    ''' <summary>
    ''' Returns False and shows a message when removing strSportart would break a rule. It is called
    ''' after the checkbox has already been unchecked, so the removed discipline no longer counts in
    ''' the second pass.
    ''' </summary>
    Private Function FuncAnzahl_Disziplinen_prüfen(strSportart As String) As Boolean
        Dim intWK As Integer
        ' The function value starts as True, and Return Not of it yields False at both refusals.
        FuncAnzahl_Disziplinen_prüfen = True
        For DS As Integer = 0 To DSA.maxDimDaten
            With Erwerber(DS)
                ' First pass: any active participant with a value in an active slot for this
                ' discipline blocks the removal.
                If .Nachname <> "|" And .byaktiv = 1 Then
                    For intWK = 1 To byAnzahl_MK
                        If strDisziplinMK(intWK, DS) = strSportart And strWerteMK(intWK, DS) <> "" And byDisziplinAktivMK(intWK, DS) = 1 Then
                            MsgBox("Die Disziplin" & lf2 & strSportart & lf2 & "kann nicht entfernt werden." & lf2 &
                                   "einige Schüler/innen haben in dieser Disziplin bereits Sportwerte", MsgBoxStyle.Exclamation, strPI)
                            Return Not FuncAnzahl_Disziplinen_prüfen
                        End If
                    Next intWK
                End If
            End With
        Next DS

        ' Second pass: for each active participant, counts how many of four checkbox groups (50 to
        ' 100 m, 800 to 3000, the two jumps, and the ball and Kugel boxes) still hold a checked
        ' discipline that the participant has. Fewer than three groups means refusal. For example,
        ' 50m, 800, Weitsprung and Wurfball with Weitsprung unchecked leaves three groups and
        ' passes, while also unchecking Wurfball leaves two and fails.
        For DS As Integer = 0 To DSA.maxDimDaten
            With Erwerber(DS)
                If .Nachname <> "|" And .byaktiv = 1 Then
                    intWK = 0
                    ' Declared inside the loop, the flags start False for each participant, so
                    ' each group counts at most once however many of its disciplines the
                    ' participant holds.
                    Dim Disziplin(4) As Boolean
                    For intWK1 As Integer = 1 To byAnzahl_MK
                        If Not Disziplin(1) Then
                            ' And binds tighter than Or in VB, so each pair means that the box is
                            ' checked and the slot holds that box's text.
                            If chk_50m.Checked And strDisziplinMK(intWK1, DS) = chk_50m.Text Or chk_75m.Checked And strDisziplinMK(intWK1, DS) = chk_75m.Text Or chk_100m.Checked And strDisziplinMK(intWK1, DS) = chk_100m.Text Then
                                intWK += 1
                                Disziplin(1) = True
                            End If
                        End If
                        If Not Disziplin(2) Then
                            If chk_1000.Checked And strDisziplinMK(intWK1, DS) = chk_1000.Text Or chk_800.Checked And strDisziplinMK(intWK1, DS) = chk_800.Text Or chk_2000.Checked And strDisziplinMK(intWK1, DS) = chk_2000.Text Or chk_3000.Checked And strDisziplinMK(intWK1, DS) = chk_3000.Text Then
                                intWK += 1
                                Disziplin(2) = True
                            End If
                        End If

                        If Not Disziplin(3) = True Then
                            If chk_Weitsprung.Checked And strDisziplinMK(intWK1, DS) = chk_Weitsprung.Text Or chk_Hochsprung.Checked And strDisziplinMK(intWK1, DS) = chk_Hochsprung.Text Then
                                Disziplin(3) = True
                                intWK += 1
                            End If
                        End If
                        If Not Disziplin(4) Then
                            If chk_Wurfball.Checked And strDisziplinMK(intWK1, DS) = chk_Wurfball.Text Or
                                    chk_Schlagball.Checked And strDisziplinMK(intWK1, DS) = chk_Schlagball.Text Or
                                    chk_Schleuderball.Checked And strDisziplinMK(intWK1, DS) = chk_Schleuderball.Text Or
                                    chk_Kugel3.Checked And strDisziplinMK(intWK1, DS) = chk_Kugel3.Text Or
                                    chk_Kugel4.Checked And strDisziplinMK(intWK1, DS) = chk_Kugel4.Text Or
                                    chk_Kugel5.Checked And strDisziplinMK(intWK1, DS) = chk_Kugel5.Text Or
                                    chk_Kugel6.Checked And strDisziplinMK(intWK1, DS) = chk_Kugel6.Text Or
                                    chk_Kugel7.Checked And strDisziplinMK(intWK1, DS) = chk_Kugel7.Text Then
                                intWK += 1
                                Disziplin(4) = True
                            End If
                        End If
                    Next intWK1

                    If intWK < 3 Then
                        Beep()
                        MsgBox("Die Disziplin kann nicht entfernt werden." & lf2 & "einige Schüler/innen sonst nur noch" & vbLf & "2 Disziplinen zur Auswahl hätten.", MsgBoxStyle.Exclamation, strPI)
                        Return Not FuncAnzahl_Disziplinen_prüfen
                    End If
                End If
            End With
        Next DS

    End Function

    ''' <summary>
    ''' Sets the active flag to aktiv in every slot holding strdisziplin, for all active
    ''' participants whose slot is in use.
    ''' </summary>
    Private Sub Disziplin_aktivieren_deaktivieren(ByVal strdisziplin As String, ByVal aktiv As Byte)
        For DS As Integer = 0 To DSA.maxDimDaten
            With Erwerber(DS)
                If .Nachname <> "|" And .byaktiv = 1 Then
                    For WK As Integer = 1 To byAnzahl_MK
                        If strDisziplinMK(WK, DS) = strdisziplin Then byDisziplinAktivMK(WK, DS) = aktiv
                    Next WK
                End If
            End With
        Next DS

    End Sub

    ''' <summary>
    ''' Bound to Click, so Checked already shows the new state. A refused removal ticks the box
    ''' again and reactivates the discipline, an allowed one deactivates it for everyone, and
    ''' ticking the box reactivates it.
    ''' </summary>
    Private Sub chk_50m_CheckedChanged(sender As Object, e As EventArgs) Handles chk_50m.Click
        If chk_50m.Checked = False Then 'Disziplin soll gelöscht werden.
            If FuncAnzahl_Disziplinen_prüfen(chk_50m.Text) = False Then
                chk_50m.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_50m.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_50m.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_50m.Text, 1)
        End If

    End Sub

End Class
