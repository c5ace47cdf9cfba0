' Builds a semicolon-separated UTF-8 CSV of Erwerber records for the DSA-digital import. It also
' writes a companion file listing records whose place field does not start with a usable postcode,
' and it handles the grid's filter and selection mode. The export walks the grid rows, looks each
' record up in Start.Erwerber through the index in column 0, and writes one line per accepted
' record, counting exports and address errors for the closing messages. Which rows it takes
' depends on flag_Mehrfachauswahl, set by the multi-select checkbox. The locked-only menu item
' sets Start.Einstellungen.InhaltTabelle, the value FuncArt_DS_anzeigen tests per record, then
' refills the grid and makes its first row current.
Imports System.IO
Imports System.Management
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Private Sub ExportdateiFürDSAdigitalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportdateiFürDSAdigitalToolStripMenuItem.Click
        ' Returning on an empty grid also keeps the progress-bar maximum below from becoming -1.
        If DaGr_Erwerber.RowCount = 0 Then Exit Sub


        Dim zaehler As Integer
        Dim zs As Integer

        ' LSB numbers 7, 8 and 9 are refused before any dialog opens or any file is created.
        Select Case Start.LSBNr
            Case 7, 8, 9
                MsgBox("Diese Funktion ist für Ihren LSB nicht verfügbar.", MsgBoxStyle.Exclamation, Start.strPI)
                Exit Sub
        End Select

        ' The prompt also offers help topic 131 from the program's help file; answering No ends
        ' without creating any file.
        If MessageBox.Show("Diese Funktion erstellt eine Datei mit den Stammdaten,
aus den Daten in der ANGEZEIGTEN Tabelle,
für den Import in das DOSB ""DSA-digital""." & Start.lf2 &
            "Die Datei wird im .csv Format erstellt
und muss dann in MS .xlsx Format gespeichert werden." & Start.lf2 &
            "Wählen Sie nun den Speicherort und Dateinamen." & Start.lf2 &
            "Informieren Sie sich erstmalig in der ""Hilfe""" & Start.lf2 & "Funktion fortführen?", "Programminformation Export für DSA-digital", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, 0, Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "131") = Windows.Forms.DialogResult.No Then Exit Sub

        Dim dateiname_bearbeitet As String
        Dim dateiname_bearbeitet_Fehler As String

        With SaveFileDialog1
            .CheckPathExists = True

            .FileName = "Exportdatei " & Start.Kundendaten.Organisation & " für DSA-digital"

            .Filter = "*.csv|*.csv"
            .Title = "Gruppendatei speichern"
            .ValidateNames = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
            Else

                Exit Sub
            End If

            dateiname_bearbeitet = .FileName
            ' The error file name comes from the chosen name by replacing ".csv"
            ' case-insensitively, e.g. "Export.CSV" becomes "Export Adressenfehler.csv" in the
            ' same folder.
            dateiname_bearbeitet_Fehler = Replace(dateiname_bearbeitet, ".csv", " Adressenfehler.csv", 1, -1, CompareMethod.Text)


            If MessageBox.Show("Daten nach:" & Start.lf2 & .FileName & Start.lf2 & "speichern?", "Datenexport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        End With

        With ProgBar1
            ' Maximum is RowCount - 1 because the loop sets Value to each row index starting at 0.
            .Maximum = DaGr_Erwerber.RowCount() - 1
            .Minimum = 0
            .Visible = True
        End With

        Dim strOrt As String
        Dim PostLeitzahl As String
        ' The error file is created and truncated before the export file and gets its two header
        ' lines first; it is deleted at the end when no address error was counted.
        Dim grDatei_Fehler = My.Computer.FileSystem.OpenTextFileWriter(dateiname_bearbeitet_Fehler, False, System.Text.Encoding.UTF8)
        Dim Gruppendatei As StreamWriter = Nothing
        Dim zaehl_Adressfehler As Integer
        Try

        grDatei_Fehler.WriteLine("Fehler bei den Adressdaten.")
        grDatei_Fehler.WriteLine("DS Nr.;Name, Vorname;Ort;Land")

        Gruppendatei = My.Computer.FileSystem.OpenTextFileWriter(dateiname_bearbeitet, False, System.Text.Encoding.UTF8)

        ' Every export row below follows this column order, with the country always written as
        ' "DE".
        Gruppendatei.WriteLine("DSA ID;Geburtsdatum;Titel;Nachname;Vorname;Geschlecht;Behinderungsklasse;Strasse und Nr.;Postleitzahl;Ort;Land;E-Mail")

        Dim geschlecht As String
        Dim weg As String

        zaehler = 0
        'Exportdatei erstellen

        For ii = 0 To DaGr_Erwerber.RowCount - 1
            ProgBar1.Value = ii

            Application.DoEvents()
            ' Column 0 of the grid holds the index into Start.Erwerber, not the row position.
            Dim intErwerber As Integer = CInt(DaGr_Erwerber.Item(0, ii).Value)
            If Start.Erwerber(intErwerber).byDSAgesperrt = 0 Then
                ' With multiple selection on, only highlighted rows are exported; otherwise every
                ' row still visible. Records whose byDSAgesperrt is not 0 are skipped and appear
                ' in neither file.
                If Start.Erwerber(intErwerber).byDSAgesperrt = 0 And ((flag_Mehrfachauswahl = True And DaGr_Erwerber.Rows.Item(ii).Selected = True) Or (flag_Mehrfachauswahl = False And DaGr_Erwerber.Rows.Item(ii).Visible = True)) Then
                    With Start.Erwerber(intErwerber)
                        If Start.Erwerber(intErwerber).byDSAgesperrt = 0 Then

                            ' These defaults are the organisation's own town, postcode and street;
                            ' the record's own values replace them only after the postcode check
                            ' succeeds, so the catch below writes the defaults.
                            strOrt = Start.Kundendaten.Ort
                            PostLeitzahl = Start.Kundendaten.PLZ
                            weg = Start.Kundendaten.Weg

                            ' Only 0 gives "W"; every other value is written as "M".
                            If .byGeschlecht = 0 Then
                                geschlecht = "W"
                            Else
                                geschlecht = "M"
                            End If

                            ' The class text is kept in the shared Start.strBehKl, which the write
                            ' below reads.
                            Start.strBehKl = Start.strBehindertenklasse(.byBehindert)

                            ' Roman numerals are turned into digits, longest first, so "IV"
                            ' becomes "4" and "III" becomes "3" rather than the "2I" an earlier
                            ' "II" check would give. Only the first matching numeral is replaced,
                            ' and a one-character text is written unchanged.
                            If Len(Start.strBehKl) > 1 Then
                                If InStr(Start.strBehKl, "IV") Then
                                    Start.strBehKl = Replace(Start.strBehKl, "IV", "4")
                                ElseIf InStr(Start.strBehKl, "III") Then
                                    Start.strBehKl = Replace(Start.strBehKl, "III", "3")
                                ElseIf InStr(Start.strBehKl, "II") Then
                                    Start.strBehKl = Replace(Start.strBehKl, "II", "2")
                                ElseIf InStr(Start.strBehKl, "I") Then
                                    Start.strBehKl = Replace(Start.strBehKl, "I", "1")
                                End If

                            End If

                            Try

                                ' A first word that is not numeric makes Int throw, and a postcode
                                ' with no word after it makes split_0(1) throw; both cases go to
                                ' the catch.
                                Dim split_0 = Split(Start.Erwerber(intErwerber).Ort, " ")
                                zaehler = zaehler + 1

                                ' The first word of the place field must be a postcode between
                                ' 1067 and 99998, e.g. "01067 Dresden" gives "01067" and
                                ' "Dresden". The postcode is written as the original text, so a
                                ' leading zero is kept. Only the second word becomes the town, and
                                ' a number outside the range writes no export line.
                                If Int(split_0(0)) >= 1067 And Int(split_0(0)) <= 99998 Then
                                    strOrt = split_0(1)
                                    PostLeitzahl = split_0(0)
                                    weg = Start.Erwerber(intErwerber).Weg
                                    ' zs counts the lines written to the export file and is the
                                    ' number reported at the end.
                                    zs = zs + 1

                                    Gruppendatei.WriteLine(Start.Erwerber(intErwerber).strID_DOSB & ";" & .dtGeburt & ";" & .Titel & ";" & .Nachname & ";" & .Vorname & ";" & geschlecht & ";" & Start.strBehKl & ";" & weg & ";" & PostLeitzahl & ";" & strOrt & ";" & "DE" & ";" & .EMail & ";")
                                Else
                                    ' A numeric first word outside the range is only listed in the
                                    ' error file, as record index, name, place and country.
                                    zaehl_Adressfehler = zaehl_Adressfehler + 1
                                    grDatei_Fehler.WriteLine(intErwerber & ";" & "  " & .Nachname & "," & .Vorname & ";" & .Ort & ";" & .Land)
                                End If
                            Catch ex As Exception
                                ' An unparsable place is still exported with the organisation's
                                ' address defaults and is also listed in the error file, so it
                                ' counts in both totals.
                                zs = zs + 1
                                Gruppendatei.WriteLine(Start.Erwerber(intErwerber).strID_DOSB & ";" & .dtGeburt & ";" & .Titel & ";" & .Nachname & ";" & .Vorname & ";" & geschlecht & ";" & Start.strBehKl & ";" & weg & ";" & PostLeitzahl & ";" & strOrt & ";" & "DE" & ";" & .EMail & ";")
                                zaehl_Adressfehler = zaehl_Adressfehler + 1
                                grDatei_Fehler.WriteLine(intErwerber & ";" & "  " & .Nachname & "," & .Vorname & ";" & .Ort & ";" & .Land)
                            End Try

                        Else
                            zaehl_Adressfehler = zaehl_Adressfehler + 1
                            grDatei_Fehler.WriteLine(intErwerber & ";" & "  " & .Nachname & "," & .Vorname & ";" & .Ort & ";" & .Land)
                        End If

                    End With
                End If
            End If

        Next

        Finally
        ' Closing in Finally flushes both writers even when a row throws outside the inner catch;
        ' the export writer may still be Nothing if opening it failed.
        If Gruppendatei IsNot Nothing Then Gruppendatei.Close()
        grDatei_Fehler.Close()
        End Try

        ProgBar1.Visible = False


        MsgBox(zs & " Datensätze in Exportdatei für DSA-digital erstellt." & Start.lf2 &
               "Datei: " & dateiname_bearbeitet & Start.lf2 &
               "Die .csv Datei öffnen und als .xlsx Datei speichern." & Start.lf2 &
               zaehl_Adressfehler & " Fehler bei den Adressen." & vbLf & "Fehlerdatei: " & dateiname_bearbeitet_Fehler & Start.lf2 & "im gleichen Verzeichnis, wie die Exportdatei." & vbLf & "Diese Datensätze direkt in das ""DSA-digital"" eingeben.", MsgBoxStyle.OkOnly, Start.strPI)

        ' With errors, the list can be opened in Notepad; otherwise the error file, which then
        ' holds only its header, is removed.
        If zaehl_Adressfehler > 0 Then
            If MessageBox.Show(zaehl_Adressfehler & Start.lf2 &
                             "Es wurden unklare Adressen gefunden. Liste anzeigen?", "Export ""DSA-digital""", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Start.ClassProgs.OpenDocument(dateiname_bearbeitet_Fehler, "C:\Windows\Notepad.exe")
                Exit Sub
            End If
        Else
            If File.Exists(dateiname_bearbeitet_Fehler) Then
                File.Delete(dateiname_bearbeitet_Fehler)
            End If

        End If


    End Sub
    ''' <summary>
    ''' Runs on MouseUp rather than Click. InhaltTabelle 1 is the value for which
    ''' FuncArt_DS_anzeigen accepts only records with byGesperrt = 1.
    ''' </summary>
    Private Sub NurGesperrteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NurGesperrteToolStripMenuItem.MouseUp
        'Hier wird nur die Tabelle sortiert.
        'gleiches unter GridErwerber_füllen




        If Start.int_gesperrteDS = 0 Then
            MsgBox("Es gibt keine gesperrten Datensätze", MsgBoxStyle.Information, Start.strPI)
            Exit Sub
        End If

        NurGesperrteToolStripMenuItem.Checked = True


        Start.Einstellungen.InhaltTabelle = 1

        lbl_AnzeigeTabelle.Text = " angezeigt werden nur gesperrte Datensätze "
        GridErwerber_füllen()
        ' After refilling, the first row becomes current and Start.DS takes its record index from
        ' column 0 before Datensatz_setzen runs.
        Zeile_DaGr_Erwerber = 0
        Start.DS = DaGr_Erwerber(0, 0).Value


        Datensatz_setzen()


    End Sub
    ''' <summary>
    ''' Returns True when record ds matches the table filter: InhaltTabelle 0 accepts every record,
    ''' 1 only byGesperrt = 1, and 2 only byGesperrt = 0. Any other value accepts none; e.g. filter
    ''' 2 with byGesperrt 1 gives False. It tests byGesperrt, not the byDSAgesperrt flag the export
    ''' checks.
    ''' </summary>
    Private Function FuncArt_DS_anzeigen(ByVal ds As Integer) As Boolean
        Dim returnwert As Boolean

        returnwert = False

        If Start.Einstellungen.InhaltTabelle = 0 Then

            returnwert = True
        ElseIf Start.Einstellungen.InhaltTabelle = 1 And Start.Erwerber(ds).byGesperrt = 1 Then

            returnwert = True
        ElseIf Start.Einstellungen.InhaltTabelle = 2 And Start.Erwerber(ds).byGesperrt = 0 Then


            returnwert = True
        End If

        FuncArt_DS_anzeigen = returnwert


    End Function


    ''' <summary>
    ''' flag_Mehrfachauswahl is what the export loop reads to choose selected rows over visible
    ''' ones. Turning it on shows the delete button and hides the settings button; turning it off
    ''' runs the grid reset button's Click handler.
    ''' </summary>
    Private Sub chk_Mehrfachauswahl_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Mehrfachauswahl.CheckedChanged

        flag_Mehrfachauswahl = chk_Mehrfachauswahl.Checked

        If flag_Mehrfachauswahl Then
            DaGr_Erwerber.MultiSelect = True
            btn_Tabelle_löschen.Visible = True
            btn_Tabelle_einstellen.Visible = False
        Else
            DaGr_Erwerber.MultiSelect = False
            btn_Reset_Grid_Erwerber.PerformClick()
        End If


    End Sub

End Class
