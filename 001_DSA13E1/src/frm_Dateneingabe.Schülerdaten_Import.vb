' Menu and click handlers of the data-entry form that bring participant records in from
' semicolon-separated CSV files and change settings of the current record. Both imports take the
' same path: confirm, pick a .csv file, confirm again, save the Erwerber, Sportwerte and
' Bestellungen stores, count rows in a first pass, then reopen the file and process it in a second
' pass. The first import adds unmatched rows to free slots of the shared Erwerber array. The
' second only copies column 27 into Gruppe1 of records matched by intID_DOSB. The other handlers
' switch the grid filter or set cost flags on record DS and recompute its order total.
Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Menüs"
    ''' <summary>
    ''' Imports an external CSV export: four header lines, then one participant per line. Each row
    ''' is matched against existing records by a composite key and appended to the first free slot
    ''' only when no match exists.
    ''' </summary>
    Private Sub AusSchulzeProgrammToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusSchulzeProgrammToolStripMenuItem.Click
        Beep()
        ' Index of the last occupied slot seen while matching. The matching loops reuse the
        ' form-level DS, so this value is put back into DS when nothing is imported.
        Dim intTempDS As Integer
        Dim x As DialogResult _
            = MessageBox.Show("Mit dieser Funktion übernehmen Sie die Daten," & vbLf _
                              & "aus dem ""Schulze""-Programm, die für Ihre Organisation gespeichert waren." & lf2 _
                              & "im nächsten Schritt wählen Sie die Datei für den Import.", strPA, MessageBoxButtons.OKCancel,
                              MessageBoxIcon.Question,
                              MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
        If x = DialogResult.Cancel Then Exit Sub

        Dim strPfadS As String
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei aus Schulze-Programm"
            .ValidateNames = True

            If .ShowDialog() = DialogResult.OK Then
                strPfadS = .FileName
            Else
                Exit Sub
            End If
        End With

        Dim Antwort As DialogResult = MessageBox.Show("Daten aus:" & lf2 & strPfadS & lf2 & "einlesen?", strPI,
                                             MessageBoxButtons.YesNo,
                                             MessageBoxIcon.Question,
                                             MessageBoxDefaultButton.Button2)
        If Antwort = DialogResult.No Then Exit Sub

        ' Current data is written to disk before the import touches the in-memory arrays, so the
        ' backup made below covers the latest edits.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)

        Dim objReader As StreamReader
        Try
            ' A file that cannot be opened ends the function before any backup or change is made.
            objReader = My.Computer.FileSystem.OpenTextFileReader(strPfadS, System.Text.Encoding.UTF8)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try

        Dim strZeile As String
        Dim intAnzZeilen As Integer
        ' Counts the physical line being read; the four skipped header lines are why it starts at
        ' 4.
        Dim intZeile As Integer = 4
        Dim strImportID As String = ""

        With objReader
            intAnzZeilen = 0
            strZeile = .ReadLine
            strZeile = .ReadLine
            strZeile = .ReadLine
            strZeile = .ReadLine

            intZeile = 4

            ' Counting pass: stops at the first empty line. The count drives the message, the
            ' array size check and the progress bar maximum.
            While Not .EndOfStream ' alle Zeilen
                strZeile = .ReadLine
                intZeile += 1
                If strZeile = "" Then Exit While
                Dim strT() As String = Split(strZeile, ";")
                intAnzZeilen += 1
            End While
            objReader.Close()
        End With

        ' With zero data rows nothing is backed up or changed.
        If intAnzZeilen = 0 Then
            MsgBox("in dieser Datei sind keine Daten" & lf2 & "Funktion wird abgebrochen.", MsgBoxStyle.Exclamation, strPI)
            Exit Sub
        Else
            MsgBox(intAnzZeilen & " Datensätze werden eingelesen", MsgBoxStyle.Exclamation, strPI)

        End If

        GridErwerber_Reset()

        ' Takes a labelled backup before any record is written, so the import can be rolled back.
        ClassDSA.Datensicherung_anlegen("Schulze-Datei eingelesen", 1)
        ' Must run before the second pass, so the Erwerber array has room for up to intAnzZeilen
        ' new entries.
        ClassProgs.Dimensionierung_prüfen_bei_Import(intAnzZeilen)
        objReader = My.Computer.FileSystem.OpenTextFileReader(strPfadS, System.Text.Encoding.Default)    ' Datei öffnen

        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Schulze-Datei einlesen ................"
        With ProgBar1
            .Maximum = intAnzZeilen + 5
            .Minimum = 0
            .Visible = True
        End With

        Dim intNeuSeit As Integer = 0
        intZeile = 4

        Try
        With objReader
            ' These header lines are skipped without checking their content; the file layout is
            ' assumed fixed.
            .ReadLine() ' 1. Kopfzeilen überspringen
            .ReadLine()
            .ReadLine()
            .ReadLine()

            While Not .EndOfStream ' alle Zeilen
                strZeile = .ReadLine
                Dim strT() As String = Split(strZeile, ";")
                intZeile += 1

                ' Lines without a semicolon give a one-element array and are neither keyed nor
                ' imported.
                If strT.Length > 1 Then
                    Dim intD As Integer = 0
                    If strT(0) <> "" Then intD = CInt(strT(0))
                    ' Import key: ID (0 when column 0 is empty), first name (col 3), last name
                    ' (col 4), birth date and gender letter (col 16). It must be built in the same
                    ' field order and format as tempID below, or no row will ever match.
                    strImportID = intD & strT(3) & strT(4) & CDate(strT(5)) & strT(16)
                End If

                Dim blnNeu As Boolean = False

                ' Linear scan over every slot; a matching existing record stops the scan and the
                ' row is skipped.
                For DS = 0 To DSA.maxDimDaten
                    With Erwerber(DS)
                        ' Slots whose Nachname is "|" are unused and are excluded from the
                        ' comparison.
                        If .Nachname <> "|" Then ' "|" = Kennzeichen, dass der Platz noch nicht gefüllt wurde
                            ' Vergleich nur mit nicht leerem Feldinhalt
                            intTempDS = DS
                            Dim strGeschlecht As String
                            strGeschlecht = "W"
                            If .byGeschlecht = 1 Then strGeschlecht = "M"
                            ' Gender is turned back into the letter the file uses (byGeschlecht 1
                            ' gives "M", anything else "W"), so both keys compare as text.
                            Dim tempID As String = Erwerber(DS).intID_DOSB & Erwerber(DS).Vorname & Erwerber(DS).Nachname &
                                Erwerber(DS).dtGeburt & strGeschlecht
                            ' blnNeu set to True here means "already present": the row is not
                            ' added.
                            If strImportID = tempID Then
                                blnNeu = True ' wenn DS vorhanden, wird nix neu eingetragen.
                                Exit For
                            End If
                        End If
                    End With

                Next
                ' keinen Datensatz im Bestand gefunden, in erster freien Position eintragen

                If Not blnNeu AndAlso strT.Length > 1 Then
                    ' Erwerb eintragen wenn noch nicht vorhanden
                    For DS = 0 To DSA.maxDimDaten
                        With Erwerber(DS)
                            ' The first unused slot takes the row; Exit For below ensures each row
                            ' fills only one slot.
                            If Erwerber(DS).Nachname = "|" Then ' "|" = Kennzeichen, dass der Platz noch nicht gefüllt wurde
                                ' nur einen neuen Datensatz anlegen, das kann mehrmals verwendet werden
                                ClassDSA.Erwerber_Default_setzen(DS)
                                intNeuSeit += 1
                                If strT(0) <> "" Then
                                    .intID_DOSB = CInt(strT(0))
                                End If
                                .Titel = strT(2)
                                .Nachname = strT(4)
                                .Vorname = strT(3)
                                .dtGeburt = CDate(strT(5))
                                .Weg = strT(6)
                                ' Column 7 and column 8 are joined with a space into Ort.
                                .Ort = strT(7) & " " & strT(8) ' Postleitzahl u. Ort eintragen
                                .BehinderungsKlasse = strT(9)
                                .EMail = strT(18)
                                .Telefon = strT(19)

                                .Schwimmnachweis_Art = ""
                                .intSchwimmnachweis_bis = 0
                                ' A non-empty column 15 counts as a valid swim proof; its date is
                                ' 1 January of the year in column 10.
                                If strT(15) <> "" Then
                                    .Schwimmnachweis_Art = "DSA"
                                    .intSchwimmnachweis_bis = CInt(strT(15))
                                    .bySchwimmnachweisOK = 1
                                    .dtSchwimmnachweis_am = CDate("01.01." & strT(10))
                                End If
                                If strT(16) = "M" Then
                                    .byGeschlecht = 1
                                Else
                                    .byGeschlecht = 0
                                End If
                                .intLetzteUrkundeJahr = 0
                                .letzteUrkunde = ""
                                .letzteUrkNr = ""
                                .UrkNr = ""
                                ' Column 10 is a certificate year. Earlier than akt_Jahr: it fills
                                ' the last-certificate fields from columns 14 and 17. Equal to
                                ' akt_Jahr: column 14 becomes the current UrkNr. Later years set
                                ' neither.
                                If strT(10) <> "" Then
                                    If Val(strT(10)) < DSA.akt_Jahr Then
                                        .intLetzteUrkundeJahr = CInt(strT(10))
                                        .letzteUrkunde = strUrkunde(CInt(strT(17)))
                                        .letzteUrkNr = strT(14)
                                    End If
                                    If Val(strT(10)) = DSA.akt_Jahr Then
                                        .UrkNr = strT(14)
                                    End If
                                End If
                                ' Age counts whole calendar years: born 20 years before akt_Jahr
                                ' gives intAlter 20 whatever the birthday.
                                .intAlter = DSA.akt_Jahr - Erwerber(DS).dtGeburt.Year
                                .byAK = ClassDSA.ByAK_feststellen(.intAlter)
                                .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                                .byDSAsErw = 0
                                .byDSAsJug = 0
                                ' Column 9 holds a count, stored as adult count when intAlter is
                                ' above 17 and as youth count otherwise. The same column was also
                                ' stored as BehinderungsKlasse above.
                                If strT(9) <> "" Then
                                    If .intAlter > 17 Then
                                        .byDSAsErw = CByte(strT(9))
                                    Else
                                        .byDSAsJug = CByte(strT(9))
                                    End If
                                End If
                                .EMail = strT(18)
                                .Telefon = strT(19)

                                ' Marks the record with the import date so imported entries can be
                                ' told apart.
                                .Bemerkung_intern = "von Schulze " & Date.Now.ToShortDateString

                                ' Builds the history from the count and the level in column 17. If
                                ' letzteUrkunde is still "??" afterwards, it is taken from
                                ' strUrkunde for that level.
                                If Erwerber(DS).intAlter >= 18 And Erwerber(DS).byDSAsErw > 0 Then
                                    ' wenn DSA-Wert: neuer Erwachsenen-Datensatz, nur übernehmen, wenn das Alter mind. 18 J. ist
                                    ClassDSA.Erstbefüllung_Historie_erstellen(DS, Erwerber(DS).byDSAsErw, CByte(strT(17)), True)
                                    If .letzteUrkunde = "??" Then .letzteUrkunde = strUrkunde(CInt(strT(17)))
                                End If
                                ' Youth branch: the same steps as the adult branch, for intAlter
                                ' below 18 with byDSAsJug above 0.
                                If Erwerber(DS).intAlter < 18 And Erwerber(DS).byDSAsJug > 0 Then
                                    ClassDSA.Erstbefüllung_Historie_erstellen(DS, Erwerber(DS).byDSAsJug, CByte(strT(17)), True)
                                    If .letzteUrkunde = "??" Then .letzteUrkunde = strUrkunde(CInt(strT(17)))
                                End If
                                Exit For
                            End If
                        End With

                    Next
                End If
            End While
        End With
        Finally
            ' Closes the reader even when a CDate, CInt or CByte conversion throws partway through
            ' the file.
            objReader.Close()
        End Try

        ' Each store is saved and then read back, so the in-memory data matches the files.
        ' Reversing a pair would drop the imported records.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.BemerkungenBestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.BemerkungenBestellung_einlesen(ProgVariablen.PfadDSA_Jahr)

        lbl_Info_Aktion.Visible = False
        ProgBar1.Visible = False

        Me.Cursor = Cursors.Default

        ' When at least one record was added, ProgrammNeustart is called. Otherwise DS is pointed
        ' back to an occupied slot before returning to the main menu.
        If intNeuSeit > 0 Then
            MsgBox(intNeuSeit & " Datensätze neu übernommen" & lf2 & "Das Programm wird beendet und neu gestartet.", MsgBoxStyle.Information, strPI)
            ClassDSA.ProgrammNeustart()
        Else
            MsgBox("keine Datensätze übernommen.", MsgBoxStyle.Information, strPI)
            DS = intTempDS
            btn_zurück.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Runs on MouseUp. Filter 0 shows all records; the record index shown in column 0 of the first
    ''' grid row becomes DS. This needs at least one row.
    ''' </summary>
    Private Sub AlleDatensätzeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleDatensätzeToolStripMenuItem.MouseUp
        AlleDatensätzeToolStripMenuItem.Checked = True
        Einstellungen.InhaltTabelle = 0
        lbl_AnzeigeTabelle.Text = " angezeigt werden alle Datensätze "
        GridErwerber_füllen()
        Zeile_DaGr_Erwerber = 0
        DS = CInt(DaGr_Erwerber.Item(0, 0).Value)
        Datensatz_setzen()
    End Sub

    Private Sub lbl_SN_wählen_Click(sender As Object, e As EventArgs) Handles lbl_SN_wählen.Click
        ' While the masked date still shows the "#" placeholder, the date is incomplete and the
        ' list is not opened.
        If mTB_SchwimmnachweisDatum.Text.Contains("#") Then
            MsgBox("Erst das Datum eingeben," & lf2 & "oder eine Schwimmdisziplin.", MsgBoxStyle.Information, strPI)
            Exit Sub
        End If

        ' The label caption also holds the open/closed state, so changing either text breaks the
        ' toggle.
        If lbl_SN_wählen.Text = "SN-Auswahl schließen" Then
            lst_SN.Visible = False
            lbl_SN_wählen.Text = "SN-Auswahl anzeigen"
        Else
            lst_SN.Visible = True
            lbl_SN_wählen.Text = "SN-Auswahl schließen"
        End If
    End Sub

    ''' <summary>
    ''' Second import: does not add records. For each data row whose column 0 is a positive ID, it
    ''' writes column 27 into Gruppe1 of the record with that intID_DOSB.
    ''' </summary>
    Private Sub SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem.Click

        Dim x As DialogResult _
            = MessageBox.Show("Mit dieser Funktion können Sie Schüler/innen aus einer" & lf2 _
                              & "manuell erstellten Schülerdatei Ihrer Schule einlesenWeitere Informationen finden Sie unter ""Hilfe""", strPA, MessageBoxButtons.OKCancel,
                              MessageBoxIcon.Question,
                              MessageBoxDefaultButton.Button3, CType(0, MessageBoxOptions), ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "113")
        If x = DialogResult.Cancel Then Exit Sub

        Dim strPfadS As String = ""
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True

            If .ShowDialog() = DialogResult.OK Then
                strPfadS = .FileName
            Else
                Exit Sub
            End If
        End With

        Dim Antwort As DialogResult = MessageBox.Show("Daten aus:" & lf2 & strPfadS & lf2 & "einlesen?", "Datenimport",
                                             MessageBoxButtons.YesNo,
                                             MessageBoxIcon.Question,
                                             MessageBoxDefaultButton.Button2)
        If Antwort = DialogResult.No Then Exit Sub

        Dim objReader As StreamReader
        Dim intAnzZeilen As Integer

        Try
            objReader = My.Computer.FileSystem.OpenTextFileReader(strPfadS, System.Text.Encoding.Default)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try

        With objReader
            ' Starting at -1 leaves one counted line out. If the blank line, both header lines and
            ' five data rows each have at least 10 characters, the counter ends at 6 and the
            ' message below shows 5.
            intAnzZeilen = -1
            .ReadLine() ' 1. leere Zeile
            While Not .EndOfStream
                ' A line shorter than 10 characters ends the count.
                If Len(.ReadLine) < 10 Then Exit While
                intAnzZeilen += 1
            End While
            objReader.Close()
        End With

        If MessageBox.Show(intAnzZeilen - 1 & " Daten können aus:" & lf2 & strPfadS & lf2 & "eingelesen werden" & lf2 & "Weitere Informationen finden Sie unter ""Hilfe""", strPA, MessageBoxButtons.OKCancel,
                           MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button3, CType(0, MessageBoxOptions), ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "21") = DialogResult.Cancel Then
            Exit Sub

        End If

        GridErwerber_Reset()

        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)

        With ProgBar1
            .Visible = True
            .Minimum = 0
            ' The progress bar is sized from the counting pass; the loop below raises Value by one
            ' per row.
            .Maximum = intAnzZeilen + 4
            .Value = 0
        End With

        objReader = My.Computer.FileSystem.OpenTextFileReader(strPfadS, System.Text.Encoding.Default)    ' Datei öffnen
        intAnzZeilen = 0

        Dim strT() As String
        Dim intGr As Integer
        With objReader
            .ReadLine() ' 1. leere Zeile
            .ReadLine() ' 2. Kopfzeile überspringen
            ' The third line holds column names; it is read so the data rows start at the next
            ' line.
            strT = Split(.ReadLine, ";") ' 3. Kopfzeile Spaltennamen auslesen
            While Not .EndOfStream ' alle Zeilen
                intAnzZeilen += 1
                ProgBar1.Value = intAnzZeilen
                ' Lets the form repaint the progress bar during the loop; other queued UI events
                ' can run here too.
                Application.DoEvents()
                strT = Split(.ReadLine, ";")
                ' Rows whose column 0 is empty, zero or not numeric are skipped.
                If Val(strT(0)) > 0 Then
                    ' bereits eingegebene DSAktion-Daten
                    For intDS As Integer = 0 To DSA.maxDimDaten
                        With Erwerber(intDS)
                            ' The scan only stops at a match with a non-empty column 27, and each
                            ' such match adds one to intGr.
                            If .intID_DOSB = CInt(strT(0)) Then
                                If strT(27) <> "" Then
                                    .Gruppe1 = strT(27)
                                    intGr += 1
                                    Exit For
                                End If
                            End If
                        End With

                    Next
                End If
            End While
            objReader.Close()
            ProgBar1.Visible = False
            ProgBar2.Visible = False
        End With

        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ' Settings are saved together with the reloaded stores before control returns to the main
        ' menu.
        ClassDSA.DSAEinstellungen_speichern()

        MessageBox.Show("Funktion Datenimport beendet." & lf2 & intGr & " Schulen wurden in ""Gruppe 1"" eingearbeitet." & lf2 _
                        & "Das Programm schaltet aus technischen Gründen in das Hauptmenü")
        btn_zurück.PerformClick()
    End Sub
#End Region

    ''' <summary>
    ''' Shared handler of the three certificate options: "Verein" and "KSB" each set their own flag,
    ''' and "selbst" leaves both False. The grid row and the order total of DS are then refreshed.
    ''' </summary>
    Private Sub rdb_Urkunde_Verein_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Urkunde_KSB.Click, rdb_Urkunde_Verein.Click, rdb_Urkunde_selbst.Click
        Dim blnKSB As Boolean = rdb_Urkunde_selbst.Checked
        ' Exactly one option is checked after a click, so at most one of the two flags is True.
        Erwerber(DS).flag_Funktionäre_Urkunde_kostenfrei = rdb_Urkunde_Verein.Checked
        Erwerber(DS).flag_Funktionäre_Urkunde_kostenfrei_KSB = rdb_Urkunde_KSB.Checked
        GridErwerberZeilesetzen()
        frm_Bestellungen.GesamtBestellsumme_DS_berechnen(DS)
    End Sub

    Private Sub rdb_Abzeichen_Verein_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Abzeichen_KSB.Click, rdb_Abzeichen_Verein.Click, rdb_Abzeichen_selbst.Click
        Dim blnKSB As Boolean = rdb_Abzeichen_selbst.Checked
        ' Same rule as the certificate options: at most one free-badge flag is True, and "selbst"
        ' clears both.
        Erwerber(DS).flag_Funktionäre_Abzeichen_kostenfrei = rdb_Abzeichen_Verein.Checked
        Erwerber(DS).flag_Funktionäre_Abzeichen_kostenfrei_KSB = rdb_Abzeichen_KSB.Checked
        GridErwerberZeilesetzen()
        frm_Bestellungen.GesamtBestellsumme_DS_berechnen(DS)
    End Sub

    Private Sub ManuellErstellteSchülerImportdateiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManuellErstellteSchülerImportdateiToolStripMenuItem.Click

    End Sub

    Private Sub NurNichtGesperrteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NurNichtGesperrteToolStripMenuItem.MouseUp
        ' When every occupied record is locked, the lock editor is opened and unlocking is
        ' triggered instead of filtering. The grid read below needs at least one row.
        If int_gesperrteDS = DSA.belegtDaten Then
            MsgBox("Sie haben alle Datensätze gesperrt." & lf2 & "Dies darf aus technischen Gründen nicht sein." & lf2 & "Bitte entsperren Sie mindestens einen Datensatz",
                   MsgBoxStyle.Information, strPI)
            btn_Sperren_bearbeiten.PerformClick()
            frm_Sperren.btn_entsperren.PerformClick()
            Exit Sub
        End If

        NurNichtGesperrteToolStripMenuItem.Checked = True
        Einstellungen.InhaltTabelle = 2
        lbl_AnzeigeTabelle.Text = " angezeigt werden nicht gesperrte Datensätze "
        GridErwerber_füllen()
        Zeile_DaGr_Erwerber = 0
        ' Filter 2 shows only unlocked records; DS is taken from the first visible row.
        DS = CInt(DaGr_Erwerber.Item(0, 0).Value)
        Datensatz_setzen()

    End Sub


End Class
