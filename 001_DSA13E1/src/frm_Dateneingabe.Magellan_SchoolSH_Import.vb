' Event handlers for the data-entry form: two CSV student imports, saving and restoring one
' record's sports values, print setup for a scoring card, and maintenance menu actions. Both
' imports follow the same path. They back up the data, let the user pick a .csv, and count its
' data lines in a first pass. A second pass finds each column by its header text, checks every
' row's birth date and gender, and writes a normalized DatenSchülerImport.csv under
' ProgVariablen.PfadFirma. That file and the processed row count then go to
' Schülerdaten_gemeinsame_ImportRoutine. The other handlers work on the shared Erwerber and
' Sportwerte arrays (indices 0 to DSA.maxDimDaten), the current record index DS, and the print
' document PD.
Imports System.Drawing.Printing   'PRINTING
Imports System.IO
Imports DSA13_E1.frm_Dateneingabe
Imports System.Drawing.Drawing2D
Imports System.Management

Partial Public Class frm_Dateneingabe
    Inherits Form

#Region "Variablen Formulardeklaration"

#End Region


#Region "sqlAbfragen()"

    ''' <summary>
    ''' Magellan import: the file is read twice, once to count rows for the messages and the
    ''' progress bar, and once to convert. Any row failing a check aborts the import before the
    ''' common import routine runs, leaving a partly written DatenSchülerImport.csv.
    ''' </summary>
    Private Sub MaggelanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaggelanToolStripMenuItem.Click

        Dim strDateiname As String
        Dim strZeile As String
        Dim arFelder() As String
        Dim i As Integer
        Dim Ergebnis As MsgBoxResult
        Dim arrFelder() As String
        Dim ExterneDatenFlag() As Boolean

        Dim x, zähler As Integer

        Dim zähler_ungewerte_Datensätze As Integer

        Dim neuWriter As IO.StreamWriter, neuReader As IO.StreamReader
        ' These stay 0 when no header matches, so a missing column silently reads the first field
        ' of each row.
        Dim pos_Nachname, pos_Vorname, pos_Geburtstag, pos_Geschlecht, pos_Klasse As Integer

        Dim Dimension As Integer

        ' The backup is made before the file dialog, so it also exists when the user cancels
        ' afterwards.
        ClassDSA.Datensicherung_anlegen("Import Magellan", 1)

        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            strDateiname = .FileName
        End With

        Ergebnis = MessageBox.Show("Daten aus:" & lf2 & strDateiname & lf2 &
                                   "einlesen?", "Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Ergebnis = vbNo Then Exit Sub

        ' First pass: after skipping the header, every remaining line is counted, blank ones
        ' included.
        neuReader = My.Computer.FileSystem.OpenTextFileReader(strDateiname, System.Text.Encoding.Default)

        zähler_ungewerte_Datensätze = 0
        With neuReader
            .ReadLine() ' Kopf lesen
            Do While .EndOfStream = False
                strZeile = .ReadLine
                zähler_ungewerte_Datensätze += 1
            Loop
            .Close()
        End With

        ' strZeile is reused here only to carry the source program's name into the message text.
        strZeile = "Pedasos Programm"

        Ergebnis = MessageBox.Show("Das Programm muß jeden Namen der " & DSA.belegtDaten & " vorhandenen Daten," & vbLf &
                                   "mit den " & zähler_ungewerte_Datensätze.ToString & " neuen Daten überprüfen." & vbLf &
                                   "Insgesamt  " & (DSA.belegtDaten * zähler_ungewerte_Datensätze).ToString & "  Überprüfungen. Dies dauert länger." & lf2 &
                                   "Es werden betrachtet und im Feld ""BEMERKUNGEN"" vermerkt:" & vbLf &
                                   "1.  Schule verlassen. (Protokolldatei: ""SchuleVerlassen.txt)""" & vbLf &
                                   "2.  Klassenwechsel (Protokolldatei: ""Klassenwechsel.txt)""" & vbLf &
                                   "3.  Neuer Datensatz für das Programm. (Protokolldatei: ""NeuerDatensatz.txt""" & lf2 &
                                   "Die Daten stammen aus dem Verwaltungsprogramm: " & strZeile & lf2 &
                                   "ACHTUNG:" & vbLf &
                                   "Alle gesperrten Datensätze werden in dieser Aktion n i c h t beachtet und somit nicht verändert oder gelöscht." & lf2 &
                                   "Funktion fortführen?", "Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Ergebnis = vbNo Then Exit Sub


        Cursor = Cursors.WaitCursor
        ReDim ExterneDatenFlag(zähler_ungewerte_Datensätze)
        For i = 1 To zähler_ungewerte_Datensätze
            ExterneDatenFlag(i) = False
        Next

        ' Reopened because the first reader was closed; this pass starts again at the header line.
        neuReader = My.Computer.FileSystem.OpenTextFileReader(strDateiname, System.Text.Encoding.Default)

        'Menüzeile einlesen und ermitteln, in welche Spalte welcher Wert gehört.
        strZeile = neuReader.ReadLine.ToString  ' Erste Zeile lesen enthält Spaltenüberschriften

        ' The writer is not open yet, so only the reader has to be closed on this abort.
        If Not strZeile.Contains(";") Then 'Nicht da, dann Einlesen abbrechen.
            MsgBox("Diese Datei enthält ein falsches Trennungszeichen für diese .csv Datei (nicht "";"")" & lf2 &
                   "Die Funktion wird abgebrochen", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler...")
            neuReader.Close()
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Standard titles are kept by column index, so index 100 is the highest column position
        ' that can receive one.
        ReDim arrFelder(100) ' max 100, mehr wird nicht einserialisiert.
        arFelder = Split(strZeile, ";", , CompareMethod.Binary) ' Spalten zur Zeile in einzelne Felder aufteilen

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '   Spaltenüberschriften ermitteln und diese durch Standardüberschriften ersetzen
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim anz_Felder As Integer
        Dim d1 As String

        ' anz_Felder is the index of the header field being examined. For the header
        ' "Klasse;Nachname;Vorname;Geburtsdatum;Geschlecht" the loop sets pos_Klasse=0,
        ' pos_Nachname=1, pos_Vorname=2, pos_Geburtstag=3 and pos_Geschlecht=4. When several
        ' columns match the same word, the last one wins.
        anz_Felder = 0  '  nächste freie Dimension im Array ermitteln
        For Each d1 In arFelder
            ' Only the first name needs an exact, case-insensitive match; the other columns match
            ' any header that contains the word.
            If UCase(d1) = "VORNAME" Then ' pos_Vorname speichert in welchem X Wert der Vorname steht.
                pos_Vorname = anz_Felder
                'Ist immer "Vorname
                arrFelder(anz_Felder) = "Vorname"
            End If
            If UCase(d1).Contains("NACHNAME") Then ' pos_Nachname speichert in welchem X Wert der Nachname steht.
                pos_Nachname = anz_Felder
                'Ist immer "Nachname"
                arrFelder(anz_Felder) = "Nachname"
            End If
            ' The name suffix column gets a standard title but no position, so its data is never
            ' copied; each row gets an empty suffix below.
            If UCase(d1).Contains("NAMENSZUSATZ") Then ' pos_Nameszusatz speichert in welchem X Wert der Nameszusatz steht.
                arrFelder(anz_Felder) = "Nameszusatz"
            End If
            If UCase(d1).Contains("GESCHLECHT") Then  ' pos_Geschlecht speichert in welchem X Wert das Geschlecht steht.
                pos_Geschlecht = anz_Felder
                'Ist immer "Geschlecht"
                arrFelder(anz_Felder) = "Geschlecht"
            End If
            If UCase(d1).Contains("GEBURTSDATUM") Then  ' pos_Geburtstag speichert, in welchem X Wert der Geburtstag steht.
                pos_Geburtstag = anz_Felder
                'Ist immer "Geburtsdatum"
                arrFelder(anz_Felder) = "Geburtsdatum"
            End If
            If UCase(d1).Contains("KLASSE") Then   ' pos_Klasse speichert, in welchem X Wert die Klasse steht.
                pos_Klasse = anz_Felder
                'Ist immer "Klasse"
                arrFelder(anz_Felder) = "Klasse"
            End If
            anz_Felder += 1
        Next

        'Neue Dateien öffnen 
        neuWriter = Nothing
        ' Append is False, so any earlier DatenSchülerImport.csv is overwritten.
        neuWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadFirma & "DatenSchülerImport.csv", False, System.Text.Encoding.Default)
        '  Spaltentitel schreiben (Standard)
        Dimension = anz_Felder
        ' Runs up to anz_Felder inclusive and skips empty entries, so the title line lists only
        ' recognized columns in source order. For the example header above it is
        ' "Klasse;Nachname;Vorname;Geburtsdatum;Geschlecht;". Data rows below are always written
        ' in a fixed order.
        For x = 0 To Dimension
            If arrFelder(x) <> "" Then
                neuWriter.Write(arrFelder(x) & ";")
            End If
        Next x
        neuWriter.WriteLine()

        With ProgBar1
            .Visible = True
            ' The maximum is the line count from the first pass. The value is set before the
            ' counter is incremented, so with 3 rows it shows 0, 1 and 2.
            .Maximum = zähler_ungewerte_Datensätze
            .Minimum = 0
        End With

        'weiterspringen zu den Datensätzen.
        zähler = 0
        With neuReader
            Do While .EndOfStream = False
                ProgBar1.Value = zähler
                zähler += 1
                ' Lets the form repaint the progress bar and stay responsive during the long loop.
                System.Windows.Forms.Application.DoEvents()
                ' Every double quote is stripped before splitting, so quoted fields lose their
                ' quotes, and a semicolon inside quotes still splits the field.
                strZeile = Replace(.ReadLine, ControlChars.Quote, "")   'Anführungszeichen entfernen.
                arFelder = Split(strZeile, ";", , CompareMethod.Binary)

                ' Each row must have at least as many fields as the highest position found in the
                ' header.
                Dim strNachname As String = arFelder(pos_Nachname)
                Dim strVorname As String = arFelder(pos_Vorname)
                Dim strGeburtsdatum As String = arFelder(pos_Geburtstag)
                ' Datum prüfen - Datumsumwandlung weglassen!
                If IsDate(strGeburtsdatum) = False Then
                    MsgBox("Bei  " & UCase(strNachname) & " , " & UCase(strVorname) & vbLf &
                           "könnte das Geburtsdatum " & strGeburtsdatum & vbLf &
                           "eventuell nicht das richtige Format: ""TT.MM.JJJJ"" haben." & lf2 &
                           "Bitte prüfen Sie die Ursprungsdaten und lesen Sie die Daten neu ein." & lf2 &
                           "Diese Aktion wird abgebrochen.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, strPI)
                    neuReader.Close()
                    neuWriter.Close()
                    Cursor = Cursors.Default
                    Exit Sub
                End If


                Dim Schritt2 As Boolean = False
                Dim strGeschlecht As String = arFelder(pos_Geschlecht)
                ' The comparison is case-sensitive: only "weiblich" and "männlich" pass, and
                ' anything else aborts the whole import.
                If strGeschlecht = "weiblich" Or strGeschlecht = "männlich" Then
                    Schritt2 = True
                End If

                If Schritt2 = False Then
                    MsgBox("Bei  " & strNachname & " , " & strVorname & vbLf &
                             "kann das Geschlecht nicht erkannt werden." & lf2 &
                           "Bitte prüfen Sie die Ursprungsdaten und lesen Sie die Daten neu ein." & lf2 &
                             "Diese Aktion wird abgebrochen.")
                    neuReader.Close()
                    neuWriter.Close()
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                Dim strNameszusatz As String = "" 'Ist nicht vorhanden

                ' Output order: Nachname;Vorname;Geburtsdatum;Klasse;Geschlecht;Nameszusatz; with
                ' a trailing separator.
                neuWriter.WriteLine(strNachname & ";" & strVorname & ";" & strGeburtsdatum & ";" & arFelder(pos_Klasse) & ";" & strGeschlecht & ";" & strNameszusatz & ";")
            Loop
        End With

        neuReader.Close()
        neuWriter.Close()

        'Neue Datei einlesen (in DatenSchülerImport.csv)
        Schülerdaten_gemeinsame_ImportRoutine(ProgVariablen.PfadFirma & "DatenSchülerImport.csv", zähler)
    End Sub

    Private Sub SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Click
        MsgBox("Diese Funktion ist noch nicht fertig", vbInformation, strPI)
    End Sub

    ''' <summary>
    ''' Writes the values saved by btn_Sportwerte_speichern back into record DS. It then checks the
    ''' certificate and refreshes the record and its grid row, in that order, so the refresh shows
    ''' the restored values.
    ''' </summary>
    Private Sub btn_Sportwerte_setzen_Click(sender As Object, e As EventArgs) Handles btn_Sportwerte_setzen.Click

        'Bisherige Sportwerte der Variablen zuordnen
        Sportwerte(DS) = zwSportwerte_Sonder

        Erwerber(DS).Sparte = zwSparte


        'speichern und anzeigen
        Urkunde_prüfen(DS)
        Datensatz_setzen()
        GridErwerberZeilesetzen()


    End Sub

    Private Sub btn_Sportwerte_speichern_Click(sender As Object, e As EventArgs) Handles btn_Sportwerte_speichern.Click

        ' Keeps the current record's sports values and branch in form-level holders, so
        ' btn_Sportwerte_setzen can later apply them to whatever record DS is then.
        zwSportwerte_Sonder = Sportwerte(DS)

        zwSparte = Erwerber(DS).Sparte

    End Sub

    ''' <summary>
    ''' Appends ".de" to every non-empty EMail in all slots 0 to DSA.maxDimDaten, so "abc" becomes
    ''' "abc.de". Running it twice gives "abc.de.de". Empty addresses stay empty.
    ''' </summary>
    Private Sub SpezialAktionenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpezialAktionenToolStripMenuItem.Click
        Dim i As Integer

        If MsgBox("Diese Funktion enthält eine speziell programmierte Funktion." & lf2 &
                  "Funktion fortsetzen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPA) = vbNo Then
            Exit Sub
        End If

        ' The backup is made only after the user has confirmed, and before any address is changed.
        ClassDSA.Datensicherung_anlegen("Spezial Aktion", 0)

        'alle Mailadressen mit der Endung ".de" versehen.
        For i = 0 To DSA.maxDimDaten
            With Erwerber(i)
                If .EMail <> "" Then
                    .EMail = .EMail & ".de"
                End If
            End With
        Next

        Datensatz_setzen()

        MsgBox("Funktion beendet", vbInformation, strPI)

    End Sub

    Private Sub VomAndroidTabletSmartphoneFürBJSToolStripMenuItem_Click(sender As Object, e As EventArgs)
        MsgBox("Diese Funktion ist noch nicht fertig", vbInformation, strPI)
    End Sub

#End Region

#Region " Drucken"

    ''' <summary>
    ''' DruckHandler_löschen runs before AddHandler because AddHandler adds another subscriber on
    ''' each call. Without it, every click would attach one more PrintPage handler.
    ''' flag_Sportivationstag selects which of the two card layouts is attached.
    ''' </summary>
    Private Sub rdb_DLV_Kinder_Wertungskarte_Click(sender As Object, e As EventArgs) Handles rdb_DLV_Kinder_Wertungskarte.Click
        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        DruckHandler_löschen()
        byDruckdokument = 1
        flag_Dokumentname_mit_Name = True
        If flag_Sportivationstag = False Then
            AddHandler PD.PrintPage, AddressOf frm_Ausdrucke.Drucken_DLV_Kinder_Wertungskarte
        Else
            AddHandler PD.PrintPage, AddressOf frm_Ausdrucke.Drucken_KiLa_BSN_Wertungskarte
        End If

        strDruckart = "DLV-Kinder-Wertungskarte"
        With PD
            ' The printer comes from the text in cbo_Drucker, and the card prints in portrait.
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
    End Sub

#End Region

#Region "Options Einstellungen"

    Private Sub chk_nur_Turnen_Drucken_CheckedChanged(sender As Object, e As EventArgs) Handles chk_nur_Turnen_Drucken.CheckedChanged
        ' The flag simply mirrors the check box on every change.
        flag_nur_erwLK_drucken = chk_nur_Turnen_Drucken.Checked
    End Sub

#End Region

#Region "Sortierung_ZuständigFürMenü"

    ''' <summary>
    ''' Runs for a mouse press on any of the three filter items and unchecks all three of them.
    ''' </summary>
    Private Sub AlleDatensätzeToolStripMenuItem_MouseDown(sender As Object, e As MouseEventArgs) Handles _
                                                AlleDatensätzeToolStripMenuItem.MouseDown,
                                                NurNichtGesperrteToolStripMenuItem.MouseDown,
                                                NurGesperrteToolStripMenuItem.MouseDown

        AlleDatensätzeToolStripMenuItem.Checked = False
        NurNichtGesperrteToolStripMenuItem.Checked = False
        NurGesperrteToolStripMenuItem.Checked = False

    End Sub

#End Region

#Region "FEHLERFUNKTIONEN  - ISV_......."

    Private Sub NeueRegNrErzeugenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeueRegNrErzeugenToolStripMenuItem.Click
        Beep()

        If MessageBox.Show("eine neue Reg. Nr. erzeugen?", strPA, MessageBoxButtons.OKCancel,
                  MessageBoxIcon.Question,
                  MessageBoxDefaultButton.Button1,
                  CType(0, MessageBoxOptions)) = DialogResult.Cancel Then Exit Sub

        ' An existing permanent licence file is deleted before the new number is generated.
        If File.Exists(ProgVariablen.PfadDaten & "Dauerlizenz_DSA.txt") = True Then
            File.Delete(ProgVariablen.PfadDaten & "Dauerlizenz_DSA.txt")
            MsgBox("Dauerlizenz gelöscht")
        End If
        ' Randomize seeds Rnd from the system timer. Rnd returns a value in [0, 1), so
        ' Int(100000000 * Rnd() + 1) lies between 1 and 100000000; for example, Rnd = 0.5 gives
        ' 50000001.
        Randomize()
        Einstellungen.RegCodevoll = Int(100000000 * Rnd() + 1)
        ' The number is saved with the settings before it is shown.
        ClassProgs.Einstellungen_speichern()
        MsgBox("Reg. Nr. " & Einstellungen.RegCodevoll & "  erzeugt")  'zufälligen Startwert abhängig von Computerzeit erzeugen.

    End Sub

    Private Sub WertedateienNeuInitialisierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WertedateienNeuInitialisierenToolStripMenuItem.Click
        Beep()

        If MessageBox.Show("Mit dieser Funktion werden die Wertedateien neu initialisiert." & lf2 &
                            "Nutzen Sie diese Funktion, wenn es Fehlfunktionen im Zusammenhang mit den Wertedateien gibt." & lf2 &
                            "Z. B. beim Ausdruck von Vordrucken, Laufzetteln, Eingaben von Sportwerten usw.", strPA, MessageBoxButtons.OKCancel,
                  MessageBoxIcon.Question,
                  MessageBoxDefaultButton.Button1,
                  CType(0, MessageBoxOptions)) = DialogResult.Cancel Then Exit Sub


        ' DoEvents lets the label paint before the deletion loop blocks the form.
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Aktion: Dateien löschen"
        System.Windows.Forms.Application.DoEvents()

        Dim d As New DirectoryInfo(ProgVariablen.PfadDSA_Jahr)
        Dim a As FileInfo
        ' Deletes every file in the year folder whose name contains "Werte". The match is
        ' case-sensitive and ignores subfolders.
        For Each a In d.GetFiles
            If a.Name.Contains("Werte") Then
                a.Delete()
            End If
        Next

        MsgBox("Das Programm wird neu gestartet und die Initialisierung fortgesetzt..." & lf2 &
               "Ihre Daten gehen nicht verloren.", vbInformation, strPI)

        ' The program restarts right after deletion, so nothing below this call depends on the
        ' deleted files.
        ClassDSA.ProgrammNeustart()

    End Sub

    Private Sub SportwerteLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SportwerteLöschenToolStripMenuItem.Click
        Beep()

        If MessageBox.Show("Mit dieser Funktion werden alle Sportwerte im DSA Modus gelöscht." & vbLf &
                           "Funktion fortführen?", strPA, MessageBoxButtons.OKCancel,
                  MessageBoxIcon.Question,
                  MessageBoxDefaultButton.Button1,
                  CType(0, MessageBoxOptions)) = DialogResult.Cancel Then Exit Sub

        ' A backup is made before the values are cleared.
        ClassDSA.Datensicherung_anlegen("Sportwerte löschen", 1)

        ' Only the four discipline numbers of every slot are set to 0; other sports values stay
        ' unchanged. The result is then written to the year folder.
        For i As Integer = 0 To DSA.maxDimDaten
            Sportwerte(i).intDisziplinNr1 = 0
            Sportwerte(i).intDisziplinNr2 = 0
            Sportwerte(i).intDisziplinNr3 = 0
            Sportwerte(i).intDisziplinNr4 = 0
        Next

        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        MsgBox("Sportwerte gelöscht")
    End Sub


#End Region

#Region "Import von anderen Schulverwaltungsprogrammen "

    ''' <summary>
    ''' School-SH import, following the Magellan path with these differences. Headers are matched
    ''' with InStr, and the output title line is fixed. Rows whose first field is empty are skipped.
    ''' Gender is a single letter, where "D" is resolved through funcDivers, and the name suffix is
    ''' "-".
    ''' </summary>
    Private Sub SchoolSHToolStripMenuItem_mouseup(sender As Object, e As EventArgs) Handles SchoolSHToolStripMenuItem.MouseUp

        Dim strDateiname As String
        Dim strZeile As String
        Dim arFelder() As String
        Dim i As Integer
        Dim Ergebnis As MsgBoxResult
        Dim ExterneDatenFlag() As Boolean

        Dim zähler As Integer

        Dim zähler_ungewerte_Datensätze As Integer

        Dim neuWriter As IO.StreamWriter, neuReader As IO.StreamReader
        Dim pos_Nachname, pos_Vorname, pos_Geburtstag, pos_Geschlecht, pos_Klasse As Integer

        'Hilfedatei
        If MessageBox.Show("Diese Funktion liest die Schülerdaten aus dem ""School-SH"" ein." & lf2 &
        "Erzeugen Sie aus den Schulverwaltungsprogramm ""School-SH"" eine .csv Datei." & vbLf &
        "Elemente: Nachname, Vorname, Klasse, Geburtstag, Geschlecht" & vbLf &
        "und speichern Sie diese als "".csv"" mit dem Namen:   "" School-SH.csv """ & vbLf &
        "in ein beliebiges Verzeichnis oder auf ein beliebiges Medium, z.B. einen USB-Stick." & lf2 &
                         "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo,
                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), ProgVariablen.PfadHilfedatei,
                   HelpNavigator.TopicId, "135") = DialogResult.No Then Exit Sub

        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            strDateiname = .FileName
        End With

        Ergebnis = MessageBox.Show("Daten aus:" & lf2 & strDateiname & lf2 &
                                   "einlesen?", "Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Ergebnis = vbNo Then Exit Sub

        neuReader = My.Computer.FileSystem.OpenTextFileReader(strDateiname, System.Text.Encoding.Default)

        zähler_ungewerte_Datensätze = 0
        With neuReader
            ' Counting stops at the first line that begins with ";". The second pass instead skips
            ' each line whose first field is empty and keeps reading.
            strZeile = .ReadLine() ' Kopf lesen. 1.Zeile enthält keine Anzahl der Datensätze!
            Do While .EndOfStream = False
                strZeile = .ReadLine
                If Microsoft.VisualBasic.Left(strZeile, 1) = ";" Then Exit Do
                zähler_ungewerte_Datensätze += 1
            Loop
            .Close()
        End With

        strZeile = "School-SH"

        Ergebnis = MessageBox.Show("Das Programm muß jeden Namen der " & DSA.belegtDaten & " vorhandenen Daten," & vbLf &
                                   "mit den " & zähler_ungewerte_Datensätze.ToString & " neuen Daten überprüfen." & vbLf &
                                   "Insgesamt  " & (DSA.belegtDaten * zähler_ungewerte_Datensätze).ToString & "  Überprüfungen. Dies dauert länger." & lf2 &
                                   "Es werden betrachtet und im Feld ""BEMERKUNGEN"" vermerkt:" & vbLf &
                                   "1.  Schule verlassen. (Protokolldatei: ""SchuleVerlassen.txt)""" & vbLf &
                                   "2.  Klassenwechsel (Protokolldatei: ""Klassenwechsel.txt)""" & vbLf &
                                   "3.  Neuer Datensatz für das Programm. (Protokolldatei: ""NeuerDatensatz.txt""" & lf2 &
                                   "Die Daten stammen aus dem Verwaltungsprogramm: " & strZeile & lf2 &
                                   "ACHTUNG:" & vbLf &
                                   "Alle gesperrten Datensätze werden in dieser Aktion n i c h t beachtet und somit nicht verändert oder gelöscht." & lf2 &
                                   "Funktion fortführen?", "Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Ergebnis = vbNo Then Exit Sub

        ' Here the backup is made only after both confirmations.
        ClassDSA.Datensicherung_anlegen("Import School-SH", 1)

        Cursor = Cursors.WaitCursor
        ReDim ExterneDatenFlag(zähler_ungewerte_Datensätze)
        For i = 1 To zähler_ungewerte_Datensätze
            ExterneDatenFlag(i) = False
        Next

        ' The second pass opens the file without the encoding argument used in the first pass.
        neuReader = My.Computer.FileSystem.OpenTextFileReader(strDateiname)

        'Menüzeile einlesen und ermitteln, in welche Spalte welcher Wert gehört.
        strZeile = neuReader.ReadLine.ToString  ' Erste Zeile lesen enthält Spaltenüberschriften

        If Not strZeile.Contains(";") Then 'Nicht da, dann Einlesen abbrechen.
            MsgBox("Diese enthält ein falsches Trennungszeichen für eine .csv Datei (nicht "";"")" & lf2 &
                   "prüfen Sie bitte, ob es sich wirklich um einen "".csv"" Datei handelst." & lf2 &
                   "Die Funktion wird abgebrochen", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler...")
            neuReader.Close()
            Cursor = Cursors.Default
            Exit Sub
        End If

        arFelder = Split(strZeile, ";", , CompareMethod.Binary) ' Spalten zur Zeile in einzelne Felder aufteilen

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '   Spaltenüberschriften ermitteln
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim anz_Felder As Integer
        Dim d1 As String

        anz_Felder = 0  '  nächste freie Dimension im Array ermitteln
        For Each d1 In arFelder
            ' InStr returns the match position or 0, and any nonzero position counts as True.
            ' "GEB" is broad, so a header such as "Geburtstag" matches, and the last matching
            ' column wins.
            If InStr(UCase(d1), "VORNAME") Then ' pos_Vorname speichert in welchem X Wert der Vorname steht.
                pos_Vorname = anz_Felder
            End If
            If InStr(UCase(d1), "NACHNAME") Then ' pos_Nachname speichert in welchem X Wert der Nachname steht.
                pos_Nachname = anz_Felder
            End If
            If InStr(UCase(d1), "GESCHLECHT") Then  ' pos_Geschlecht speichert in welchem X Wert das Geschlecht steht.
                pos_Geschlecht = anz_Felder
            End If
            If InStr(UCase(d1), "GEB") Then  ' pos_Geburtstag speichert, in welchem X Wert der Geburtstag steht.
                pos_Geburtstag = anz_Felder
            End If
            If InStr(UCase(d1), "KLASSE") Then   ' pos_Klasse speichert, in welchem X Wert die Klasse steht.
                pos_Klasse = anz_Felder
            End If
            anz_Felder += 1
        Next

        'Neue Dateien öffnen 
        neuWriter = Nothing
        neuWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadFirma & "DatenSchülerImport.csv", False, System.Text.Encoding.Default)
        '  Spaltentitel schreiben (Standard)
        neuWriter.WriteLine("Nachname;Vorname;Klasse;Geburtstag;Geschlecht")

        With ProgBar1
            .Visible = True
            .Maximum = zähler_ungewerte_Datensätze
            .Minimum = 0
        End With

        'weiterspringen zu den Datensätzen.
        zähler = 0
        With neuReader
            Do While .EndOfStream = False
                strZeile = .ReadLine()
                arFelder = Split(strZeile, ";", , CompareMethod.Binary)
                ' A line such as ";;;" has an empty first field; it is skipped without advancing
                ' the counter or the progress bar.
                If arFelder(0) <> "" Then
                    ProgBar1.Value = zähler
                    zähler += 1
                    System.Windows.Forms.Application.DoEvents()

                    Dim strNachname As String = arFelder(pos_Nachname)
                    Dim strVorname As String = arFelder(pos_Vorname)
                    Dim strGeburtsdatum As String = arFelder(pos_Geburtstag)
                    ' Datum prüfen - Datumsumwandlung weglassen!
                    If IsDate(strGeburtsdatum) = False Then
                        MsgBox("Bei  " & UCase(strNachname) & " , " & UCase(strVorname) & vbLf &
                               "könnte das Geburtsdatum " & strGeburtsdatum & vbLf &
                               "eventuell nicht das richtige Format: ""TT.MM.JJJJ"" haben." & lf2 &
                               "Bitte prüfen Sie die Ursprungsdaten und lesen Sie die Daten neu ein." & lf2 &
                               "Diese Aktion wird abgebrochen.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, strPI)
                        neuReader.Close()
                        neuWriter.Close()
                        Cursor = Cursors.Default
                        Exit Sub
                    End If

                    Dim Schritt2 As Boolean = False
                    ' Upper-casing makes "w" and "m" acceptable. The parentheses around the
                    ' arguments pass copies, so funcDivers cannot change the name variables. Its
                    ' result must be "W" or "M" to pass the check below.
                    Dim strGeschlecht As String = UCase(arFelder(pos_Geschlecht))
                    If strGeschlecht = "D" Then
                        strGeschlecht = funcDivers((strVorname), (strNachname))
                    End If
                    If strGeschlecht = "W" Or strGeschlecht = "M" Then
                        Schritt2 = True
                    End If

                    ' Any other letter, or an empty field, aborts the import after closing both
                    ' files; rows already written stay in the output file.
                    If Schritt2 = False Then
                        MsgBox("Bei  " & strNachname & " , " & strVorname & vbLf &
                               "kann das Geschlecht nicht erkannt werden." & lf2 &
                               "Bitte prüfen Sie die Ursprungsdaten und lesen Sie die Daten neu ein." & lf2 &
                               "Diese Aktion wird abgebrochen.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, strPI)
                        neuReader.Close()
                        neuWriter.Close()
                        Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The source has no suffix column, so every row gets "-".
                    Dim strNameszusatz As String = "-" 'Ist nicht vorhanden

                    neuWriter.WriteLine(strNachname & ";" & strVorname & ";" & strGeburtsdatum & ";" & arFelder(pos_Klasse) & ";" & strGeschlecht & ";" & strNameszusatz & ";")
                End If
            Loop

        End With

        neuReader.Close()
        neuWriter.Close()

        'Neue Datei einlesen (in DatenSchülerImport.csv)
        Schülerdaten_gemeinsame_ImportRoutine(ProgVariablen.PfadFirma & "DatenSchülerImport.csv", zähler)

    End Sub


#End Region


End Class
