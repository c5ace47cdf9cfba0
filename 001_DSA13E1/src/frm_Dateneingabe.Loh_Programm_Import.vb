' Handles three menu-driven jobs on the data-entry form: it deletes value CSV files from the year
' folder, shows a sorted grid of examiners for the BJS import, and reads a semicolon-separated
' export of the Loh program into the in-memory sports results. The import reads the chosen CSV
' twice. The first pass counts rows for the progress bar. The second pass parses each row into at
' most one result per discipline group, builds an upper-case surname+forename+year+gender key and
' searches the Erwerber records for it. For the first matching record, each of the four Sportwerte
' groups is overwritten when the new level is at least the stored one, and it is stamped with
' strPrüfer_BJS, Kundendaten.Ort and the import date. Shared variables such as DS, zwstrDisziplin,
' zwstrWerte, zwbyStufe and strBronze pass values between this code and the ClassDSA routines, so
' the order Daten_Disziplin_setzen, strBronze check, value conversion, grading must be kept.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBand
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for confirmation, then deletes from the year folder every file whose name contains both
    ''' "Werte" and ".csv"; answering No leaves the folder untouched. Subfolders are not searched,
    ''' because GetFiles without arguments lists only the top level of the directory.
    ''' </summary>
    Private Sub BehDateienausJahreverzeichnislöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BehDateienausJahreverzeichnislöschenToolStripMenuItem.Click
        '-------------------------------------------------------------------
        'beitrag: lösch die DSA_Werte Behinderter aus dem Jahresverzeichnis
        'Parameterübergabe: 
        '   -
        'Parameterrückgabe:
        '
        '
        '
        'Aufruf aus: E1 Change
        'Aufruf von: -
        '---------------------------------------------------------------------
        Dim txtMsg As String
        Dim strAntwort As DialogResult
        Dim objDir As DirectoryInfo
        Dim objDateien As FileInfo
        Dim FileInfos As FileInfo()

        'abfrage: wirklich löschen---------------------------------------------------------------
        txtMsg = "Diese Funktion löscht alle Wertedateien für Behinderte aus dem Jahresverzeichnis." & lf2 & "Funktion fortsetzen?"
        ' Yes is the default button, so pressing Enter confirms the deletion.
        strAntwort = MessageBox.Show(txtMsg, strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If strAntwort = Windows.Forms.DialogResult.No Then Exit Sub
        '------------------------------------------------------------------------------

        objDir = New DirectoryInfo(ProgVariablen.PfadDSA_Jahr)

        ' The file list is taken once before any deletion, so the loop works on a fixed snapshot
        ' of the folder.
        FileInfos = objDir.GetFiles

        For Each objDateien In FileInfos
            ' Both substrings may appear anywhere in the name and are matched case-sensitively, so
            ' "Werte_2.csv" matches but "werte.CSV" does not.
            If objDateien.Name.Contains("Werte") And objDateien.Name.Contains(".csv") Then
                ' The full path is built by appending the bare file name to PfadDSA_Jahr, so that
                ' path must end with a directory separator.
                File.Delete(ProgVariablen.PfadDSA_Jahr & objDateien.Name)
            End If
        Next

        ' The message is shown even when no file matched.
        MsgBox("Wertedateien Behinderte aus Jahresverzeichnis gelöscht")


    End Sub

    ''' <summary>
    ''' Sets byBJS_Übernahme_aus_Programm to 1 before opening the examiner selection; the value
    ''' stays set after this handler returns.
    ''' </summary>
    Private Sub BJS_aus_LohProgrammToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LohProgrammToolStripMenuItem.Click
        '-------------------------------------------------------------------
        'beitrag: Erweiterung Bericht aus dem Loh-Programm importieren
        'Parameterübergabe: 
        '   -
        'Parameterrückgabe:
        '
        '
        '
        'Aufruf aus: Datei
        'Aufruf von: -
        '---------------------------------------------------------------------

        byBJS_Übernahme_aus_Programm = 1
        Prüfer_für_BJS_wählen()

    End Sub
    ''' <summary>
    ''' Lays the examiner panel over the right side of grp_Persdaten, calls
    ''' ClassDSA.Prüfer_BJS_anlegen, then fills the grid from the Prüfer array and sorts it by name.
    ''' </summary>
    Private Sub Prüfer_für_BJS_wählen()
        '-------------------------------------------------------------------
        'beitrag:     Prüfer BJS für den Import einstellen
        '
        '
        '
        'Parameterübergabe: 
        '-
        '   
        '
        'Parameterrückgabe:
        '
        '
        'Aufruf aus: Import Loh 
        'Aufruf von: -
        '---------------------------------------------------------------------


        ' Im Designer zusammengeklappt: rechts in grp_Persdaten aufziehen, die Tabelle darin.
        grp_Prüfer_für_BJS.Bounds = New Rectangle(grp_Persdaten.Width - 430, 10, 416, grp_Persdaten.Height - 20)
        ' The group starts 430 px left of the right edge with width 416, leaving 14 px on the
        ' right; for a 1000×500 grp_Persdaten it spans x 570 to 986 and is 480 high, and the grid
        ' inside starts below the caption at y 24 with 480 − 34 = 446 px height.
        DaGr_Prüfer_für_BJS.Bounds = New Rectangle(14, 24, 388, grp_Prüfer_für_BJS.Height - 34)
        grp_Prüfer_für_BJS.Visible = True
        ' DoEvents lets the panel paint before Prüfer_BJS_anlegen and the grid fill run.
        Application.DoEvents()

        ClassDSA.Prüfer_BJS_anlegen()

        With DaGr_Prüfer_für_BJS.Rows
            ' Clearing first keeps repeated menu clicks from stacking duplicate rows.
            .Clear()
            ' Indexes 0 through DSA.maxPrüfer inclusive are read, so Prüfer must hold at least
            ' maxPrüfer + 1 entries; the entry with Kürzel "KSB" is left out, and the three values
            ' fill the columns in the order Kürzel, Name, Verein.
            For i As Integer = 0 To DSA.maxPrüfer
                If Prüfer(i).Kürzel <> "KSB" Then .Add(Prüfer(i).Kürzel, Prüfer(i).Name, Prüfer(i).Verein)
            Next

        End With

        ' Column index 1 is the second column, which receives Name, so the list is alphabetical by
        ' examiner name.
        DaGr_Prüfer_für_BJS.Sort(DaGr_Prüfer_für_BJS.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Imports BJS results from a semicolon-separated Loh export after three confirmations and a
    ''' file choice. It calls ClassDSA.Datensicherung_anlegen, then matches each CSV row against the
    ''' Erwerber records and writes graded results into Sportwerte. It ends by reporting the number
    ''' of groups written, setting flag_Sportwerte_Change and clicking btn_zurück.
    ''' </summary>
    Private Sub Loh_neu_Daten_einlesen()
        '-------------------------------------------------------------------
        'beitrag:     Daten zur Loh-Datei aus Fremdsoftware Loh
        'Parameterübergabe: 
        '-
        '   
        '
        'Parameterrückgabe:
        '
        '
        'Aufruf aus: E1 Datei
        'Aufruf von: -
        '---------------------------------------------------------------------
        Dim txtMsg, txtTitel, txtDatei As String
        Dim StreamR As StreamReader
        Dim StreamW As StreamWriter
        Dim TextArray() As String
        Dim zwstrV As String
        Dim zwstrVergleich As String
        Dim zwDatum As String
        Dim zwDS As Integer
        ' lngCount is the row count from the first pass and the upper bound of the import loop;
        ' zwlngErfolg counts discipline groups written, so one student can add up to four.
        Dim lngCount, zeile As Long
        Dim zwlngErfolg As Long

        '---------------------------------------------------------------------
        Dim strName, strVorname, strNamezeile() As String
        Dim strGeschlecht As String
        Dim strJahr As String
        ' One variable per discipline code; each is filled from the result column paired with its
        ' code column and reset to Nothing for every row.
        Dim zw50m, zwPK, zwWeit, zwHoch, zwwurfben, zwSchlag As String
        Dim zwKugel3, zwKugel4, zwKugel5, zwKugel6, zw800, zw3000 As String

        '---------------------------------------------------------------------

        txtTitel = "Programmhinweis  Sportdaten aus dem Loh-Programm importieren"

        txtMsg = "Erzeugen Sie aus dem Loh-Programm unter" & vbLf &
                """Bujubericht als Excel-Tabelle ausgeben""" & vbLf &
                "und speichern Sie diese als .csv Datei in ein beliebiges Verzeichnis" & lf2 &
                "Wählen Sie ""HILFE"" für weitere Informationen" & lf2 &
                "Vor dem Import dieser Daten sollten Sie Ihre aktuellen Daten sichern." & lf2 &
                "Haben Sie Ihre aktuellen Daten gesichert?"


        ' The Help button opens topic id "84" of the help file at ProgVariablen.PfadHilfedatei;
        ' comparing with vbNo works because DialogResult.No and vbNo share the value 7.
        If MessageBox.Show(txtMsg & lf2 & "Funktion fortsetzen?", txtTitel, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, Nothing, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "84") = vbNo Then Exit Sub

        txtDatei = ""
        ' Only one .csv file can be chosen; cancelling the dialog leaves the routine before
        ' anything is read or changed.
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = ("*.csv|*.csv")
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Wert der Variablen festschreiben
                txtDatei = .FileName
            Else
                Exit Sub
            End If
        End With


        '---------------------------------------------------------------------------
        If MessageBox.Show("Daten aus:" & lf2 & txtDatei & lf2 & "übernehmen?", txtTitel, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        '------------------------------------------------------------------------
        'datei einlesen
        Try
            ' An open failure, such as a file held by another program, is reported and ends the
            ' routine before any record is changed.
            StreamR = My.Computer.FileSystem.OpenTextFileReader(txtDatei, System.Text.Encoding.Default)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", vbCritical, "Fehler...")
            Exit Sub
        End Try

        'Anzahl Zeilen zählen
        With StreamR
            ' First pass counts lines until one is shorter than 10 characters; at end of file
            ' ReadLine returns Nothing, whose Len is 0, so the loop stops there too. The header is
            ' counted as well: a header plus 25 data rows followed by a blank line gives lngCount
            ' 26.
            Do Until Len(.ReadLine) < 10
                lngCount = lngCount + 1
            Loop
            ' The reader is closed here and the file is opened again further down, because the
            ' second pass must start from the header again.
            .Close()
        End With

        '-------------------------------------------------------------------
        txtMsg = "Das Programm muß jeden Namen der " & DSA.belegtDaten & " vorhandenen Daten," & vbLf & _
           "mit den " & lngCount & " Schüler/innen überprüfen, für die Werte vorhanden sind." & vbLf & _
           "Bitte warten Sie bis Ihnen der Abschluss der Aktion anzeigt wird." & lf2 &
           "ACHTUNG:" & vbLf &
           "Alle gesperrten Datensätze werden in dieser Aktion n i c h t beachtet und somit nicht verändert."
        ' No is the default button here, so Enter cancels the import.
        If MessageBox.Show(txtMsg & lf2 & "Dies kann länger dauern." & lf2 & "Funktion fortsetzen?", txtTitel, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub

        ' Called after the last confirmation and before any record is touched, so cancelling at
        ' any earlier prompt skips it.
        ClassDSA.Datensicherung_anlegen("Import BJS aus Loh Programm", 1)

        'set für prüfer BJS
        ClassDSA.Prüfer_BJS_anlegen()

        lbl_Info_Aktion.Text = "BJS Daten werden übernommen...."
        lbl_Info_Aktion.Visible = True
        '---------------------------------------------------------------------------------
        'Progressbar
        '-----------------------------------------------------------------------------------
        ProgBar2.Visible = True
        ' Maximum equals lngCount because ProgBar2.Value is set to the loop counter, which runs
        ' from 1 to lngCount.
        ProgBar2.Maximum = lngCount
        ProgBar2.Minimum = 0
        '--------------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        'Stream Reader öffnen
        'Originaldatei einlesen
        StreamR = My.Computer.FileSystem.OpenTextFileReader(txtDatei, System.Text.Encoding.Default)
        '---------------------------------------------------------------------------------------
        'Bereitstellen einer Textdatei zur Ausgabe
        StreamW = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadProgrammverzeichnis & "BJS_Daten.txt", False)

        'Text formatieren Monat und Jahr
        zwDatum = Date.Now.ToShortDateString.Substring(0, 6)
        'Titelzeilenbezeichnungen überspringen
        StreamR.ReadLine()
        ' zwDatum holds the first six characters of the short date; under a dd.MM.yyyy format
        ' 05.03.2024 gives "05.03.". The header line has just been read and discarded, so the loop
        ' starts at the first data row.
        zwlngErfolg = 0

        ' The Finally closes reader and writer whatever happens in the loop; with no Catch, an
        ' exception still propagates after that, rows already processed stay changed, and the
        ' lines after End Try are skipped.
        Try
        'schleife 1...
        For zeile = 1 To lngCount

            'progressbar
            ProgBar2.Value = zeile
            ' DoEvents keeps the form responsive and repaints the bar. The row is then split on
            ' ";", and an empty first field, as from the blank line that ended the count, compares
            ' equal to Nothing and ends the loop; in the 26-line example the 26th read hits that
            ' blank line.
            Application.DoEvents()

            'txt String zerlegen
            TextArray = Split(StreamR.ReadLine(), ";")

            'gefundenen text in File übertragen
            If TextArray(0) = Nothing Then Exit For


            '----------------------------------------------------------------------------------
            'Clear
            zwKugel3 = Nothing
            ' Each discipline variable is cleared so a value from the previous row cannot carry
            ' over to this student.
            zwSchlag = Nothing
            zwWeit = Nothing
            zwKugel4 = Nothing
            zwPK = Nothing
            zwHoch = Nothing
            zwKugel5 = Nothing
            zw50m = Nothing
            zwwurfben = Nothing
            zw800 = Nothing
            zw3000 = Nothing
            zwKugel6 = Nothing
            '----------------------------------------------------------------------------------

            'Name splitten im Vornamen
            strNamezeile = Split(TextArray(3), ",")
            ' Field 3 holds "Nachname, Vorname" and must contain a comma, otherwise index 1 does
            ' not exist and the exception ends the import through the Finally; the name parts are
            ' only trimmed, while quotes are removed from fields 6 and 7.
            strName = Trim(strNamezeile(0))
            strVorname = Trim(strNamezeile(1))
            strJahr = Replace(TextArray(7), """", "")

            ' Field 7 supplies the birth year and field 6 the gender letter; both go into the key,
            ' which is upper-cased, so only "W" or "M" in either case can ever match a record.
            strGeschlecht = Replace(TextArray(6), """", "")

            ' Code columns 15 to 18 pair with result columns 23 to 26 (15→23, 16→24, 17→25,
            ' 18→26). Each code column holds one code per row, so at most one variable per group
            ' is set: 800/3000 for group 1, the throw codes for group 2, 50/100 for group 3,
            ' WEIT/HOCH for group 4.
            If Replace(TextArray(15), """", "") = "50" Then zw50m = Replace(TextArray(23), """", "")
            If Replace(TextArray(15), """", "") = "100" Then zwPK = Replace(TextArray(23), """", "")
            If Replace(TextArray(16), """", "") = "WEIT" Then zwWeit = Replace(TextArray(24), """", "")
            If Replace(TextArray(16), """", "") = "HOCH" Then zwHoch = Replace(TextArray(24), """", "")
            If Replace(TextArray(17), """", "") = "B200" Then zwwurfben = Replace(TextArray(25), """", "")
            If Replace(TextArray(17), """", "") = "B80" Then zwSchlag = Replace(TextArray(25), """", "")
            If Replace(TextArray(17), """", "") = "KG3" Then zwKugel3 = Replace(TextArray(25), """", "")
            If Replace(TextArray(17), """", "") = "KG4" Then zwKugel4 = Replace(TextArray(25), """", "")
            If Replace(TextArray(17), """", "") = "KG5" Then zwKugel5 = Replace(TextArray(25), """", "")
            If Replace(TextArray(17), """", "") = "KG6" Then zwKugel6 = Replace(TextArray(25), """", "")
            If Replace(TextArray(18), """", "") = "800" Then zw800 = Replace(TextArray(26), """", "")
            If Replace(TextArray(18), """", "") = "3000" Then zw3000 = Replace(TextArray(26), """", "")

            '----------------------------------------------------------------------------------
            'abgleich mit den Daten - für ermittelten Namen

            zwstrV = UCase(strName & strVorname & strJahr & strGeschlecht)
            ' Example: Müller, Anna, 2012, W gives "MÜLLERANNA2012W". One key per CSV row goes to
            ' BJS_Daten.txt in the program folder, which is recreated on each import because the
            ' writer was opened with append set to False.
            StreamW.WriteLine(zwstrV)

            '---------------------------------------------------------------------------------------
            For zwDS = 0 To DSA.maxDimDaten
                ' Linear search over record indexes 0 to DSA.maxDimDaten for every CSV row, so the
                ' work grows with rows times records.
                With Erwerber(zwDS)
                    ' Records whose Nachname is "|" are skipped.
                    If .Nachname <> "|" Then

                        ' byGeschlecht 0 maps to "W" and any other value to "M"; overwriting
                        ' strGeschlecht does not affect zwstrV, which was built before this loop.
                        If .byGeschlecht = 0 Then
                            strGeschlecht = "W"
                        Else
                            strGeschlecht = "M"
                        End If

                        ' Characters 6 to 9 of the date's string form are taken as the year, which
                        ' relies on a dd.MM.yyyy rendering: "14.07.2012".Substring(6, 4) gives
                        ' "2012", and CInt followed by concatenation yields "2012" again in the
                        ' key.
                        Dim strJahrvergleich As Integer = CInt(CStr(.dtGeburt).Substring(6, 4))

                        ' Built in the same order as zwstrV, surname, forename, year, gender
                        ' letter, and upper-cased the same way so both sides compare equally.
                        zwstrVergleich = UCase(.Nachname & .Vorname & strJahrvergleich & strGeschlecht)

                        '--------------------------------------------------------------------------------------
                        'Abgleich der Kundendaten
                        If zwstrV = zwstrVergleich Then

                            '------------------------------------------------------------------------------------------
                            'Bearbeite nur noch nicht eingetragene Werte---------------------------------
                            DS = zwDS
                            ' DS is set to the matched index before the ClassDSA calls below, and
                            ' zwbyStufe starts at 0 for group 1.
                            zwbyStufe = 0
                            ' boySpeicherung marks that a value was converted and graded in the
                            ' current group; boyDSgefunden records that any group was written and
                            ' decides whether Urkunde_prüfen runs.
                            Dim boySpeicherung As Boolean = False                       'kontrolle - wurde was gespeichert
                            Dim boyDSgefunden As Boolean = False                        'Schleife für gefDatensatz frühzeitig verlassen
                            ' Each of the four groups below follows the same steps: set the
                            ' discipline, check strBronze, convert the raw value with a format
                            ' pattern, grade it, then write the group only if the new level is at
                            ' least the stored one.
                            With Sportwerte(zwDS)
                                '--------------------------------------------------------
                                'werte einlesen u. auswerten

                                If zw800 <> "0" And zw800 <> Nothing Then
                                    ' A value of "0" or Nothing means no result; strBronze is read
                                    ' right after Daten_Disziplin_setzen and must be longer than
                                    ' three characters before the value is converted and graded.
                                    ClassDSA.Daten_Disziplin_setzen("800m Lauf")
                                    If Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "800m Lauf"
                                        '**********************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zw800, "#min ##sec")

                                        'dosb-punkte ermitteln
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '*********************************
                                    End If
                                End If

                                If zw3000 <> "0" And zw3000 <> Nothing Then
                                    ClassDSA.Daten_Disziplin_setzen("3000m Lauf")
                                    ' 3000m is only graded while zwbyStufe is still 0, so a graded
                                    ' 800m value takes precedence; both come from code column 18,
                                    ' so only one of them is set per row.
                                    If zwbyStufe = 0 And Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "3000m Lauf"
                                        '********************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zw3000, "##min ##sec")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If

                                ' Overwrites group 1 only when the new level is at least the
                                ' stored byStufe1: stored 2 and new 1 leaves the record unchanged,
                                ' while stored 0 and new 0 still writes the entry.
                                If zwbyStufe >= .byStufe1 And boySpeicherung = True Then
                                    .Disziplin1 = zwstrDisziplin
                                    .Wert1 = zwstrWerte
                                    .Prüfer1 = strPrüfer_BJS          'Kürzel des Prüfers einsetzen
                                    ' Place comes from Kundendaten.Ort, and the date is the
                                    ' zwDatum taken once at the start, identical for every record
                                    ' of this import.
                                    .AbnahmeOrt1 = Kundendaten.Ort
                                    .Abnahmedatum1 = zwDatum
                                    .byStufe1 = zwbyStufe
                                    ' Label_Stufe_setzen and abgelegte_Disziplinen_speichern both
                                    ' receive the group number 1, the first with the new level,
                                    ' the second with the record index.
                                    Label_Stufe_setzen(1, .byStufe1)
                                    zwlngErfolg += 1
                                    boyDSgefunden = True
                                    boySpeicherung = False
                                    '------------------------------------------------
                                    'Zusatzdaten
                                    abgelegte_Disziplinen_speichern(1, zwDS)
                                    '-------------------------------------------------
                                End If

                                '-------------------------------------------------------------------------
                                zwbyStufe = 0
                                ' Level and flag are reset between groups so a value graded in
                                ' group 1 cannot be written into group 2.
                                boySpeicherung = False
                                ' The shot put checks have no zwbyStufe = 0 condition, while the
                                ' ball throws after them run only if no shot put produced a level
                                ' above 0; all six share code column 17, so one row fills at most
                                ' one of them.
                                If zwKugel3 <> Nothing And zwKugel3 <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Kugelstoss 3kg")
                                    If Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Kugelstoss 3kg"
                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwKugel3, "##.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If

                                If zwKugel4 <> Nothing And zwKugel4 <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Kugelstoss 4kg")
                                    If Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Kugelstoss 4kg"
                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwKugel4, "##.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If

                                End If


                                If zwKugel5 <> Nothing And zwKugel5 <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Kugelstoss 5kg")
                                    If Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Kugelstoss 5kg"
                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwKugel5, "##.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If

                                End If

                                If zwKugel6 <> Nothing And zwKugel6 <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Kugelstoss 6kg")
                                    If Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Kugelstoss 6kg"
                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwKugel6, "##.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                    End If

                                End If

                                If zwSchlag <> Nothing And zwSchlag <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Schlagball 80gr")
                                    If zwbyStufe = 0 And Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Schlagball 80gr"
                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwSchlag, "##.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If

                                End If

                                If zwwurfben <> Nothing And zwwurfben <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Wurfball 200gr")
                                    If zwbyStufe = 0 And Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Wurfball 200gr"
                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwwurfben, "##.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If

                                ' Same rule as group 1: group 2 is written only when a value was
                                ' graded and its level is at least byStufe2.
                                If zwbyStufe >= .byStufe2 And boySpeicherung Then
                                    boySpeicherung = False
                                    boyDSgefunden = True
                                    .Disziplin2 = zwstrDisziplin
                                    .Wert2 = zwstrWerte
                                    .Prüfer2 = strPrüfer_BJS          'Kürzel des Prüfers einsetzen
                                    .AbnahmeOrt2 = Kundendaten.Ort
                                    .Abnahmedatum2 = zwDatum
                                    .byStufe2 = zwbyStufe
                                    Label_Stufe_setzen(2, .byStufe2)
                                    zwlngErfolg += 1
                                    '-----------------------------------------------
                                    'Zusatzdaten
                                    abgelegte_Disziplinen_speichern(2, zwDS)
                                    '------------------------------------------------
                                End If

                                '-------------------------------------------------------------------------
                                zwbyStufe = 0
                                ' Group 3 covers the sprints, graded with the "##.##sec" pattern.
                                boySpeicherung = False
                                If zw50m <> Nothing And zw50m <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Laufen 50m")
                                    If Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Laufen 50m"

                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zw50m, "##.##sec")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If

                                '-------------------------------------------------------------------------
                                If zwPK <> Nothing And zwPK <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Laufen 100m")
                                    ' 100m is graded only while zwbyStufe is still 0; 50m and 100m
                                    ' share code column 15.
                                    If zwbyStufe = 0 And Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Laufen 100m"

                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwPK, "##.##sec")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If

                                ' Group 3 is written only when a value was graded and its level is
                                ' at least byStufe3.
                                If zwbyStufe >= .byStufe3 And boySpeicherung Then
                                    boySpeicherung = False
                                    boyDSgefunden = True
                                    .Disziplin3 = zwstrDisziplin
                                    .Wert3 = zwstrWerte
                                    .Prüfer3 = strPrüfer_BJS           'Kürzel des Prüfers einsetzen
                                    .AbnahmeOrt3 = Kundendaten.Ort
                                    .Abnahmedatum3 = zwDatum
                                    .byStufe3 = zwbyStufe
                                    Label_Stufe_setzen(3, .byStufe3)
                                    zwlngErfolg += 1
                                    '----------------------------------------------
                                    'Zusatzdaten
                                    abgelegte_Disziplinen_speichern(3, zwDS)
                                    '-----------------------------------------------
                                End If

                                '-------------------------------------------------------------------------
                                zwbyStufe = 0
                                ' Group 4 covers the jumps, graded with the "#.##m" pattern; WEIT
                                ' and HOCH share code column 16.
                                boySpeicherung = False
                                If zwWeit <> Nothing And zwWeit <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Weitsprung")
                                    If zwbyStufe = 0 And Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Weitsprung"

                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwWeit, "#.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If


                                '-------------------------------------------------------------------------
                                If zwHoch <> Nothing And zwHoch <> "0" Then
                                    ClassDSA.Daten_Disziplin_setzen("Hochsprung")
                                    If zwbyStufe = 0 And Len(strBronze) > 3 Then
                                        boySpeicherung = True
                                        zwstrDisziplin = "Hochsprung"

                                        '*******************************
                                        zwstrWerte = ClassDSA.FuncWerteDOSBnachDSAwandeln(zwHoch, "#.##m")
                                        zwbyStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(zwstrWerte)
                                        '********************************
                                    End If
                                End If


                                ' Group 4 is written only when a value was graded and its level is
                                ' at least byStufe4.
                                If zwbyStufe >= .byStufe4 And boySpeicherung Then
                                    boySpeicherung = False
                                    boyDSgefunden = True
                                    .Disziplin4 = zwstrDisziplin
                                    .Wert4 = zwstrWerte
                                    .Prüfer4 = strPrüfer_BJS           'Kürzel des Prüfers einsetzen
                                    .AbnahmeOrt4 = Kundendaten.Ort
                                    .Abnahmedatum4 = zwDatum
                                    .byStufe4 = zwbyStufe
                                    Label_Stufe_setzen(4, .byStufe4)
                                    zwlngErfolg += 1
                                    '---------------------------------------------------------
                                    'Zusatzdaten
                                    abgelegte_Disziplinen_speichern(4, zwDS)
                                    '----------------------------------------------------------
                                End If

                                '----------------------------------------------------------------------
                                '****abbruchbedingungen..
                                If boyDSgefunden = False Then
                                    ' Both branches leave the record loop, so only the first
                                    ' record with a matching key is considered, even when later
                                    ' records share the key; Urkunde_prüfen runs only when at
                                    ' least one group was written.
                                    Exit For
                                Else
                                    Urkunde_prüfen(zwDS)
                                    Exit For
                                End If

                            End With
                        End If
                    End If
                End With
            Next zwDS


        Next zeile

        Finally
        'Reader und writer streamer schliessen
        StreamR.Close()
        StreamW.Close()
        End Try
        ' Reached only when the loop finished without an exception.
        lbl_Info_Aktion.Visible = False
        ProgBar2.Visible = False
        ' zwlngErfolg counts groups, not students: a student with all four groups written adds 4.
        MsgBox("Die Aktion ist abgeschlossen." & lf2 & zwlngErfolg & " BJS Werte wurden übernommen." & lf2 & "Sie können die Daten jetzt nutzen.", vbInformation, strPI)
        ' flag_Sportwerte_Change is set before PerformClick runs btn_zurück's click handler.
        flag_Sportwerte_Change = True
        btn_zurück.PerformClick()


    End Sub

    Private Sub DaGr_Prüfer_für_BJS_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Prüfer_für_BJS.CellContentClick

    End Sub
End Class
