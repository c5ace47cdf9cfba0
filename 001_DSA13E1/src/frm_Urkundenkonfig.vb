' Lets the user choose which items are printed on certificates and adjust the print offsets for
' date and examiner, working directly on the shared settings object Start.Urkundeneinstellung.
' When the form is shown, Einstellungen_setzen copies the settings into the controls and,
' depending on Start.LSBNr, locks some options, and a warning is then displayed. Checkbox and
' radio states go back into the settings only when the back button is pressed, while the
' additional text and the four offset boxes are stored as each box is left. The back button then
' serializes the whole settings object to a file in the data folder and closes the form.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class frm_Urkundenkonfig
    Private Sub bt_zurück_Click(sender As Object, e As EventArgs) Handles bt_zurück.Click
        ' Only checkbox and radio states are copied here, because the additional text and the
        ' offsets were already stored by the Leave handlers. Boxes that Einstellungen_setzen
        ' unchecked for restricted LSB numbers reach the settings object only at this point.
        Start.Urkundeneinstellung.Vereinsname = chk_Verein.Checked
        Start.Urkundeneinstellung.Sportwerte_drucken = rdb_Sportwerte.Checked
        Start.Urkundeneinstellung.Abteilung = chk_Abteilung.Checked
        Start.Urkundeneinstellung.Gruppe1 = chk_Gruppe1.Checked
        Start.Urkundeneinstellung.JugendalsWort = chk_JugendalsWort.Checked
        Start.Urkundeneinstellung.UrkundealsWort = chk_UrkundealsWort.Checked
        Start.Urkundeneinstellung.AnzahlPrüfungen = chk_AnzahlPrüfungen.Checked
        Start.Urkundeneinstellung.Name = chk_Name.Checked
        Start.Urkundeneinstellung.UrkundenNummer = chk_Urkundennummer.Checked
        Start.Urkundeneinstellung.Zusatztext_Flag = chk_Zusatztext.Checked
        Start.Urkundeneinstellung.Sportwerte_unten = rdb_Sportwerte_unten.Checked
        Start.Urkundeneinstellung.Datum = chk_Datum.Checked
        ' The data folder and file name are joined by plain concatenation, so PfadDaten has to end
        ' with a path separator.
        Dim path As String = Start.ProgVariablen.PfadDaten & "Urkundeneinstellungen.txt"
        ' The file is opened before the Try, so an error while opening it is not caught by the
        ' Catch below and leaves this handler before the form is disposed.
        Dim writer As New FileStream(path, FileMode.OpenOrCreate, FileAccess.Write)
        Dim formatter As New BinaryFormatter
        Try
            ' A serialization failure sounds a beep and shows the error. The form still closes (it
            ' has no other way out), and the in-memory settings stay as set.
            formatter.Serialize(writer, Start.Urkundeneinstellung)
        Catch e1 As Exception
            Beep()
            MsgBox("Die Einstellungen konnten nicht gespeichert werden." & vbLf & e1.Message, MsgBoxStyle.Critical, "Fehler")
        Finally
            writer.Close()
        End Try
        Me.Dispose()
    End Sub
    Private Sub frm_Urkundenkonfig_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Einstellungen_setzen()
        lb_Info.Text = " ACHTUNG:" & vbLf &
                       "  nur in den LSB Bayern, BW und RP" & vbLf &
                       "  ist es unter bestimmten Umständen" & vbLf &
                       "  erlaubt Urkunden zu drucken." &
                       Start.lf2 &
                       "  Daher sind eventuell die Auswahlmöglichkeiten" & vbLf &
                       "  von einigen Daten auf der Urkunde nicht möglich." &
                       Start.lf2 &
                       "  Überdrucken Sie Urkunden," & vbLf &
                       "  um nachträglich fehlende Daten aufzubringen," & vbLf &
                       "  immer nur im E i n z e l d r u c k" & vbLf &
                       "  mit Ihren zusätzlichen Daten," & vbLf &
                       "  z.B. den Sportwerten und mit Ihrem Vereinsnamen." &
                       Start.lf2 &
                       "  Lassen Sie sich die nachträgliche Veränderung" & vbLf &
                       "  der Urkunde genehmigen !!!"
        lb_Info1.Text = "Die Urkunden können von LSB zu LSB" & vbLf &
                        "im unteren Bereich der Urkunde vairieren." & vbLf &
                       "Die o. a. Druckpositionen können Sie hier individuell anpassen." & Start.lf2 &
                        "Bedenken Sie," & vbLf &
                        "dass auch Ihre Eingaben nicht unbedingt zu 100% sofort passen." & vbLf &
                        "Dies kann abhängig vom Drucker und Schriftgröße" & vbLf &
                        "um einige Millimeter abweichen."
        ' The same warning text is also shown as a modal box, so the user has to confirm it before
        ' using the form.
        MsgBox(lb_Info.Text, MsgBoxStyle.Exclamation, "Wichtiger Hinweis")
    End Sub
    ''' <summary>
    ''' Copies the settings into the controls, first enabling every option and then, for LSB numbers
    ''' other than 7, 8 or 9, disabling and unchecking the date, wording, count, name and number
    ''' options. Unchecking changes only the controls, and the settings object keeps its values
    ''' until the back button copies the checkbox states back. The text boxes receive the Single
    ''' offsets through implicit conversion to text.
    ''' </summary>
    Sub Einstellungen_setzen()
        With Start.Urkundeneinstellung
            chk_Verein.Enabled = True
            rdb_Sportwerte.Enabled = True
            chk_Abteilung.Enabled = True
            chk_JugendalsWort.Enabled = True
            chk_UrkundealsWort.Enabled = True
            chk_AnzahlPrüfungen.Enabled = True
            chk_Name.Enabled = True
            chk_Urkundennummer.Enabled = True
            chk_Zusatztext.Enabled = True
            rdb_Sportwerte_unten.Enabled = True
            chk_Datum.Enabled = True
            chk_Verein.Checked = .Vereinsname
            rdb_Sportwerte.Checked = .Sportwerte_drucken
            chk_Abteilung.Checked = .Abteilung
            chk_Gruppe1.Checked = .Gruppe1
            chk_Datum.Checked = .Datum
            chk_AnzahlPrüfungen.Checked = .AnzahlPrüfungen
            chk_Name.Checked = .Name
            chk_Urkundennummer.Checked = .UrkundenNummer
            chk_JugendalsWort.Checked = .JugendalsWort
            chk_UrkundealsWort.Checked = .UrkundealsWort
            chk_Zusatztext.Checked = .Zusatztext_Flag
            rdb_Sportwerte_unten.Checked = .Sportwerte_unten
            tb_Zusatztext.Text = .Zusatztext

            tb_X_Datum.Text = .PX_Korrektur_Datum
            tb_Y_Datum.Text = .PY_Korrektur_Datum
            tb_X_Prüfer.Text = .PX_Korrektur_Prüfer
            tb_Y_Prüfer.Text = .PY_Korrektur_Prüfer

            Select Case Start.LSBNr
                ' For these numbers nothing further happens, so all options stay enabled as set
                ' above.
                Case 7, 8, 9
                Case Else
                    chk_Verein.Enabled = True
                    rdb_Sportwerte.Enabled = True
                    chk_Abteilung.Enabled = True
                    chk_Zusatztext.Enabled = True
                    rdb_Sportwerte_unten.Enabled = True
                    chk_JugendalsWort.Enabled = False : chk_JugendalsWort.Checked = False
                    chk_UrkundealsWort.Enabled = False : chk_UrkundealsWort.Checked = False
                    chk_AnzahlPrüfungen.Enabled = False : chk_AnzahlPrüfungen.Checked = False
                    chk_Name.Enabled = False : chk_Name.Checked = False
                    chk_Urkundennummer.Enabled = False : chk_Urkundennummer.Checked = False
                    chk_Datum.Enabled = False : chk_Datum.Checked = False
            End Select
        End With
    End Sub
    Private Sub chk_Verein_Click(sender As Object, e As EventArgs) Handles chk_AnzahlPrüfungen.CheckedChanged, chk_Zusatztext.CheckedChanged, chk_UrkundealsWort.CheckedChanged, chk_Urkundennummer.CheckedChanged, chk_JugendalsWort.CheckedChanged, chk_Name.CheckedChanged, chk_Datum.CheckedChanged, chk_Abteilung.CheckedChanged, chk_Verein.CheckedChanged, rdb_Sportwerte_unten.CheckedChanged, rdb_Sportwerte.CheckedChanged
    End Sub
    ''' <summary>
    ''' Runs only on a user click, not when Checked is set in code. The date is refused while both
    ''' offset boxes read exactly "0". For example, X "0" and Y "0" is rejected and reset, while X
    ''' "0" and Y "3" is accepted. Unlike the other options, the flag is written to the settings
    ''' immediately rather than only on close.
    ''' </summary>
    Private Sub chk_Datum_Click(sender As Object, e As EventArgs) Handles chk_Datum.Click
        Start.Urkundeneinstellung.Datum = chk_Datum.Checked
        If chk_Datum.Checked = True And tb_X_Datum.Text = "0" And tb_Y_Datum.Text = "0" Then
            MsgBox("Sie müssen Korrekturwerte eingeben für das DATUM angeben," & vbLf &
                       "da sonst das DATUM nicht richtig auf der Urkunde gedruckt werden.", MsgBoxStyle.Critical, "Information")
            chk_Datum.Checked = False : Start.Urkundeneinstellung.Datum = False
        End If
    End Sub
    ''' <summary>
    ''' Clears every option in both the controls and the settings. It then reloads the controls from
    ''' the settings, so for restricted LSB numbers the same boxes are disabled again.
    ''' </summary>
    Private Sub btn_Deaktivieren_Click(sender As Object, e As EventArgs) Handles btn_Deaktivieren.Click
        With Start.Urkundeneinstellung
            chk_Verein.Checked = False
            .Vereinsname = False
            rdb_Sportwerte.Checked = False
            .Sportwerte_drucken = False
            chk_Abteilung.Checked = False
            .Abteilung = False
            chk_Datum.Checked = False
            .Datum = False
            chk_JugendalsWort.Checked = False
            .JugendalsWort = False
            chk_UrkundealsWort.Checked = False
            .UrkundealsWort = False
            chk_AnzahlPrüfungen.Checked = False
            .AnzahlPrüfungen = False
            chk_Name.Checked = False
            .Name = False
            chk_Urkundennummer.Checked = False
            .UrkundenNummer = False
            chk_Zusatztext.Checked = False
            .Zusatztext_Flag = False
            rdb_Sportwerte_unten.Checked = False
            .Sportwerte_unten = False
            Einstellungen_setzen()
        End With
    End Sub

    ''' <summary>
    ''' Checks every option in both controls and settings, except printing sport values at the
    ''' bottom. Setting chk_Datum.Checked in code raises no Click, so the zero-offset check in
    ''' chk_Datum_Click is not applied here. Einstellungen_setzen afterwards unchecks the restricted
    ''' boxes again for LSB numbers other than 7, 8 or 9, and those states replace the settings on
    ''' close.
    ''' </summary>
    Private Sub btn_Aktivieren_Click(sender As Object, e As EventArgs) Handles btn_Aktivieren.Click
        With Start.Urkundeneinstellung
            chk_Verein.Checked = True
            .Vereinsname = True
            rdb_Sportwerte.Checked = True
            .Sportwerte_drucken = True
            chk_Abteilung.Checked = True
            .Abteilung = True
            chk_Datum.Checked = True
            .Datum = True
            chk_JugendalsWort.Checked = True
            .JugendalsWort = True
            chk_UrkundealsWort.Checked = True
            .UrkundealsWort = True
            chk_AnzahlPrüfungen.Checked = True
            .AnzahlPrüfungen = True
            chk_Name.Checked = True
            .Name = True
            chk_Urkundennummer.Checked = True
            .UrkundenNummer = True
            chk_Zusatztext.Checked = True
            .Zusatztext_Flag = True
            rdb_Sportwerte_unten.Checked = False
            .Sportwerte_unten = False
            Einstellungen_setzen()
        End With
    End Sub
    Private Sub tb_Zusatztext_Enter(sender As Object, e As EventArgs) Handles tb_Zusatztext.Enter
        tb_Zusatztext.BackColor = Color.Yellow
    End Sub
    Private Sub tb_Zusatztext_Leave(sender As Object, e As EventArgs) Handles tb_Zusatztext.Leave
        tb_Zusatztext.BackColor = Color.CornflowerBlue
        ' The additional text reaches the settings only here, because the back button does not
        ' read this box.
        Start.Urkundeneinstellung.Zusatztext = tb_Zusatztext.Text
    End Sub
    Private Sub cmd_Hilfe_Click(sender As Object, e As EventArgs) Handles cmd_Hilfe.Click
        Beep()
        ' Opens the help file named in the program variables at a fixed topic id.
        Help.ShowHelp(Me, Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "31")
    End Sub
    Private Sub tb_X_Datum_Enter(sender As Object, e As EventArgs) Handles tb_X_Datum.Enter
        tb_X_Datum.BackColor = Color.Yellow
        ' Selecting the whole value lets the first keystroke replace it.
        tb_X_Datum.SelectAll()
    End Sub
    Private Sub tb_X_Datum_Leave(sender As Object, e As EventArgs) Handles tb_X_Datum.Leave
        tb_X_Datum.BackColor = Color.White
        ' CSng uses the current culture, so under German settings "12,5" becomes 12.5. Empty or
        ' non-numeric text is not taken over, and the box shows the stored value again.
        If IsNumeric(tb_X_Datum.Text) Then Start.Urkundeneinstellung.PX_Korrektur_Datum = CSng(tb_X_Datum.Text) Else tb_X_Datum.Text = Start.Urkundeneinstellung.PX_Korrektur_Datum
    End Sub
    Private Sub tb_Y_Datum_Enter(sender As Object, e As EventArgs) Handles tb_Y_Datum.Enter
        tb_Y_Datum.BackColor = Color.Yellow
        tb_Y_Datum.SelectAll()
    End Sub
    Private Sub tb_Y_Datum_Leave(sender As Object, e As EventArgs) Handles tb_Y_Datum.Leave
        tb_Y_Datum.BackColor = Color.White
        ' Same rule as the X date offset: numeric text is stored, and anything else is replaced by
        ' the stored value.
        If IsNumeric(tb_Y_Datum.Text) Then Start.Urkundeneinstellung.PY_Korrektur_Datum = CSng(tb_Y_Datum.Text) Else tb_Y_Datum.Text = Start.Urkundeneinstellung.PY_Korrektur_Datum
    End Sub
    Private Sub tb_X_Prüfer_Enter(sender As Object, e As EventArgs) Handles tb_X_Prüfer.Enter
        tb_X_Prüfer.BackColor = Color.Yellow
        tb_X_Prüfer.SelectAll()
    End Sub
    Private Sub tb_X_Prüfer_Leave(sender As Object, e As EventArgs) Handles tb_X_Prüfer.Leave
        tb_X_Prüfer.BackColor = Color.White
        ' Same rule for the examiner X offset. An invalid entry falls back to the value last
        ' stored.
        If IsNumeric(tb_X_Prüfer.Text) Then Start.Urkundeneinstellung.PX_Korrektur_Prüfer = CSng(tb_X_Prüfer.Text) Else tb_X_Prüfer.Text = Start.Urkundeneinstellung.PX_Korrektur_Prüfer
    End Sub
    Private Sub tb_Y_Prüfer_Enter(sender As Object, e As EventArgs) Handles tb_Y_Prüfer.Enter
        tb_Y_Prüfer.BackColor = Color.Yellow
        tb_Y_Prüfer.SelectAll()
    End Sub
    Private Sub tb_Y_Prüfer_Leave(sender As Object, e As EventArgs) Handles tb_Y_Prüfer.Leave
        tb_Y_Prüfer.BackColor = Color.White
        ' Same rule for the examiner Y offset. The value is converted with the current culture.
        If IsNumeric(tb_Y_Prüfer.Text) Then Start.Urkundeneinstellung.PY_Korrektur_Prüfer = CSng(tb_Y_Prüfer.Text) Else tb_Y_Prüfer.Text = Start.Urkundeneinstellung.PY_Korrektur_Prüfer
    End Sub
End Class
