' Imports pupil records from a DANIS CSV export into the in-memory Erwerber array. A first pass
' over the file counts the data lines and detects the delimiter. A backup is then made and every
' existing record is flagged or unflagged. A second pass matches each line against existing
' records by gender, surname, first name and birth date: matches get their class updated and are
' logged as class changes, while unmatched lines fill the first free slot and are logged as new.
' Records still unflagged afterwards can be moved to class "abgegangen", and the data is then
' saved, re-read and shown in the grid again.
Option Explicit On

Imports System.IO
Imports DSA13_E1.Start

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form


    ' =========================================  Import von DANIS
    Private Sub Schülerdaten_DanisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DANISToolStripMenuItem.Click

        ' The MessageBox overload with a help file path and TopicId "93" links the Help button of
        ' this confirmation to that topic in the program's help file.
        If MessageBox.Show("Diese Funktion liest Schülerdaten aus einer .csv Datei ein," & vbLf &
                           "die aus Ihrem Schulverwaltungsprogramm DANIS erstellt wurde." & lf2 &
                           "Im nächsten Schritt wählen Sie bitte die Datei, die eingelesen werden soll." & lf2 &
                           "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "93") = DialogResult.No Then
            Return
        End If

        Dim dtName As String = ""
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            ' Only files whose names start with "Bundesjugendspiele" and end in .csv are offered.
            .Filter = "Bundesjugendspiele*.csv|Bundesjugendspiele*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Schülerdatenimportdatei"
            .ValidateNames = True

            If .ShowDialog() = DialogResult.OK Then
                dtName = .FileName
            Else
                Return
            End If
        End With

        If MessageBox.Show("Schülerdaten aus:" & lf2 &
                           dtName & lf2 &
                           "einlesen?", "Datenimport", MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        Dim Zeile As String = ""
        Dim IOReader_csv As StreamReader

        ' Datei öffnen
        Try
            ' If the file cannot be opened, the import stops here, before any backup or data
            ' change.
            IOReader_csv = My.Computer.FileSystem.OpenTextFileReader(dtName, System.Text.Encoding.UTF8)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", vbCritical, "Fehler...")
            Return
        End Try

        Dim Trenn As String = ";"
        Dim AufSpl As Integer = 1
        ' The first line is treated as a header and skipped; the second line is the first data row
        ' and decides the delimiter.
        Zeile = IOReader_csv.ReadLine
        ' zweite Zeile einlesen um Trenner zu prüfen
        Zeile = IOReader_csv.ReadLine
        If Zeile Is Nothing Then
            IOReader_csv.Close()
            MsgBox("Die Datei enthält keine Schülerdaten." & lf2 & "die Funktion wird abgebrochen", vbCritical, "Fehler...")
            Return
        End If
        ' If the first data row has no semicolon, the file is read as tab-separated instead.
        If Not Zeile.Contains(";") Then
            Trenn = vbTab
        End If

        ' AufSpl started at 1 for the row already read, so after this loop it holds the number of
        ' lines after the header. For example, a header plus 25 rows gives 25. This count sizes
        ' the arrays and the progress bar.
        Do Until IOReader_csv.EndOfStream
            Zeile = IOReader_csv.ReadLine
            AufSpl += 1
        Loop
        IOReader_csv.Close()


        Dim orSchüler As Integer = 0   'Zähler der neuen Schüler
        Dim prSchüler As Integer       'Protokollierungszählervariable
        Dim pkSchüler As Integer       'Protokollierungszählervariable
        Dim Schüler As Integer

        ' zweite Msgbox
        If MessageBox.Show(CStr(AufSpl) &
                           " Schüler müssen in den Bestand von: " & DSA.belegtDaten & " eingefügt werden." & lf2 &
                           "Dies kann länger dauern." & lf2 &
                           "Funktion fortsetzen?", "Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        ' Datensicherung anlegen
        ClassDSA.Datensicherung_anlegen("Import DANIS", 1)

        ' DaGr_Erwerber löschen
        GridErwerber_Reset()
        ' Funktionen zur Anpassung der Arraygröße aufrufen
        ClassProgs.Dimensionierung_prüfen_bei_Import(AufSpl)

        ' prSchüler starts at the current record count and is decreased for every matched or added
        ' pupil.
        prSchüler = DSA.belegtDaten

        ' The flag marks records that must not be treated as having left the school. Teachers and
        ' locked records are set now, and every pupil found in the file is set during the import.
        ' Whatever is still False at the end becomes a candidate for "abgegangen".
        For Schüler = 0 To DSA.maxDimDaten
            ' nur Lehrkräfte und gesperrte Datensätze erhalten den flag
            If UCase(Erwerber(Schüler).Sparte).Contains("LEHRER") Or
                    Erwerber(Schüler).byGesperrt = 1 Then
                Erwerber(Schüler).flag_fürAlles = True
            Else
                Erwerber(Schüler).flag_fürAlles = False
            End If
        Next

        ProgBar1.Visible = True
        ProgBar1.Minimum = 0
        ProgBar1.Maximum = AufSpl + 1
        ProgBar1.Value = 0

        ' Datei öffnen
        IOReader_csv = My.Computer.FileSystem.OpenTextFileReader(dtName, System.Text.Encoding.Default)
        ' AufSpl is reused from here on as the number of lines actually processed, which the final
        ' message reports.
        AufSpl = 0

        ' csv Datei einlesen
        ' zwei Protokolle anlegen
        Dim Pfad1 As String = ProgVariablen.PfadDaten & "Protokoll neue Schüler_" & DSA.akt_Jahr & ".txt"
        ' Both log files are overwritten (append = False), one per year, so only the latest import
        ' of a year is kept.
        Dim IOWriter_neu As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad1, False, System.Text.Encoding.UTF8)
        IOWriter_neu.WriteLine("neue Schüler")
        Dim Pfad2 As String = ProgVariablen.PfadDaten & "Protokoll Klassenwechsel_" & DSA.akt_Jahr & ".txt"
        Dim IOWriter_wech As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad2, False, System.Text.Encoding.UTF8)
        IOWriter_wech.WriteLine("Klassenwechsel")

        ' The header line is skipped again before the data rows are read.
        Zeile = IOReader_csv.ReadLine

        Try
        Do Until IOReader_csv.EndOfStream
            ProgBar1.Value = AufSpl
            ' DoEvents keeps the progress bar repainting during the long loop.
            Application.DoEvents()
            Zeile = IOReader_csv.ReadLine
            ' Zerlegung des Strings in Felder
            Dim Zeile_A() As String = Split(Zeile, Trenn)
            AufSpl += 1
            ' An empty first field ends the import, so a trailing blank line or a row without a
            ' surname stops reading. That line has already been counted in AufSpl.
            If Zeile_A(0) = "" Then
                Exit Do
            End If

            ' Inhalte holen, Anführungszeichen entfernen
            Dim Nname As String = Replace(Trim(Zeile_A(0)), Chr(34), "")
            Dim Vname As String = Replace(Trim(Zeile_A(1)), Chr(34), "")
            Dim klasse As String = Replace(Trim(Zeile_A(2)), Chr(34), "")
            ' CDate parses the birth date with the current culture. An unparsable date, or a row
            ' with fewer than five fields, throws and sends control to the Catch block, which
            ' rolls back the import.
            Dim dtGebDat As Date = CDate(Replace(Trim(Zeile_A(3)), Chr(34), ""))
            Dim GeschI As String = Replace(Trim(Zeile_A(4)), Chr(34), "")
            Dim Gesch As Byte = 0
            ' For "D", funcDivers decides the value from the names, and its result then goes
            ' through the same "M" test. Any value other than "M" (case-insensitive) gives 0.
            If GeschI = "D" Then
                GeschI = funcDivers(Vname, Nname)
            End If
            If UCase(GeschI) = "M" Then
                Gesch = 1
            End If
            ' The key joins gender code, surname, first name and the date as text. For example, a
            ' male "Meier", "Tom" born 03.05.2012 gives "1MeierTom03.05.2012" under German date
            ' settings. A match needs byGeschlecht to render as the same digit and
            ' ToShortDateString to produce the same date text.
            Dim SchülerID As String = Gesch & Nname & Vname & dtGebDat
            Dim FlagNeu As Boolean = True
            For Schüler = 0 To DSA.maxDimDaten
                Dim SchülerVergleich As String =
                     Erwerber(Schüler).byGeschlecht &
                     Erwerber(Schüler).Nachname &
                     Erwerber(Schüler).Vorname &
                     Erwerber(Schüler).dtGeburt.ToShortDateString
                ' Only the first matching record is updated. It is counted as a class change even
                ' when the class is unchanged.
                If SchülerID = SchülerVergleich Then
                    ' Klassenwechsel
                    Erwerber(Schüler).Bemerkung = "von " & Erwerber(Schüler).Sparte & " nach " & klasse
                    Erwerber(Schüler).Sparte = klasse
                    Erwerber(Schüler).flag_fürAlles = True
                    FlagNeu = False
                    IOWriter_wech.WriteLine(CStr(Schüler) & " " &
                                               Erwerber(Schüler).Nachname & ", " &
                                               Erwerber(Schüler).Vorname & "  " &
                                               Erwerber(Schüler).Bemerkung)
                    pkSchüler += 1
                    prSchüler -= 1
                    Exit For
                End If
            Next
            If FlagNeu Then
                ' Platz in der Erwerberdatei suchen
                ' mit den "neuen" überschreiben
                For Schüler = 0 To DSA.maxDimDaten
                    ' A surname of "|" marks an unused slot. Slots with the delete flag set are
                    ' skipped so they are not overwritten.
                    If Erwerber(Schüler).Nachname = "|" And
                              Not Erwerber(Schüler).Flag_DS_gelöscht Then
                        Exit For
                    End If
                Next

                ' neuer oder ersetzter Datensatz
                With Erwerber(Schüler)
                    .byaktiv = 1
                    .Nachname = Nname
                    .Vorname = Vname
                    .dtGeburt = dtGebDat
                    .Sparte = klasse
                    .byGeschlecht = Gesch

                    .Bemerkung = "neu aufgenommen"

                    ' Sportwerte
                    ClassDSA.Sportwerte_Default_setzen(Schüler, 9)

                    ' Alter und AK abschätzen
                    Zeile = CStr(dtGebDat)
                    ' Substring(6) takes the year from a dd.MM.yyyy date text. For example,
                    ' "03.05.2012" with akt_Jahr 2024 gives an age of 12 years by year of birth.
                    ' Both the age group number and the group label are derived from this value.
                    Dim Jahrgang As Integer = DSA.akt_Jahr - CInt(Zeile.Substring(6)) ' Letzte vier Stellen des Datums
                    .intAlter = Jahrgang
                    .byAK = ClassDSA.ByAK_feststellen(Jahrgang) ' für Wettbewerbsauswertung
                    .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                    ' New pupils are flagged too, so they are not moved to "abgegangen" later.
                    .flag_fürAlles = True
                End With
                IOWriter_neu.WriteLine(CStr(Schüler) & " " & Erwerber(Schüler).Nachname & ", " & Erwerber(Schüler).Vorname & ", " & Erwerber(Schüler).Sparte & " >  neu aufgenommen")
                prSchüler -= 1
                orSchüler += 1
            End If
        Loop
        Catch ex As Exception
            ' Nothing has been saved in this method yet, so re-reading the year files discards all
            ' partial changes made in memory.
            IOReader_csv.Close()
            IOWriter_neu.Close()
            IOWriter_wech.Close()
            ' gespeicherten Stand wieder einlesen
            ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
            GridErwerber_füllen()
            Datensatz_setzen()
            ProgBar1.Visible = False
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", vbCritical, "Fehler...")
            Return
        End Try
        IOReader_csv.Close()
        IOWriter_neu.Close()
        IOWriter_wech.Close()

        ' Daten speichern und neu einlesen
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.DSAEinstellungen_speichern()

        ProgBar1.Visible = False

        ' The question is always asked, whatever the counts are. Answering Yes moves every
        ' unflagged record to class "abgegangen".
        If MsgBox("Funktion beendet." & lf2 &
              CStr(AufSpl) & " Daten wurden geprüft." & lf2 &
              CStr(orSchüler) & " Schüler sind neu im Programm." & lf2 &
              CStr(pkSchüler) & " haben die Klasse gewechselt." & lf2 &
              "einige Schüler haben die Schule anscheinend verlassen." & lf2 &
              "Sollen diese in eine Klasse ""abgegangen"" gesetzt werden.",
              MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.DefaultButton2, strPA) = vbYes Then

            Dim Pfad As String = ProgVariablen.PfadDaten &
              "Protokoll abgegangene Schüler_" & DSA.akt_Jahr & ".txt"
            Dim IOWriter_ext As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad, False, System.Text.Encoding.UTF8)
            IOWriter_ext.WriteLine("abgegangene Schüler")
            ProgBar1.Visible = True
            ProgBar1.Maximum = DSA.maxDimDaten + 1
            AufSpl = 0
            For Schüler = 0 To DSA.maxDimDaten
                ProgBar1.Value = Schüler
                Application.DoEvents()
                ' An unflagged record is a pupil who was neither a teacher, locked, nor present in
                ' the file. Empty slots ("|") are excluded.
                If Erwerber(Schüler).flag_fürAlles = False And
                        Not Erwerber(Schüler).Nachname = "|" Then
                    AufSpl += 1
                    IOWriter_ext.WriteLine(CStr(Schüler) & " " &
                                           Erwerber(Schüler).Nachname & ", " &
                                           Erwerber(Schüler).Vorname & ", " &
                                           Erwerber(Schüler).Sparte & " > zu löschen?")
                    ' Only the class is changed. The records are kept and listed in the log for
                    ' manual deletion.
                    Erwerber(Schüler).Sparte = "abgegangen"
                End If
            Next
            IOWriter_ext.Close()
            MsgBox(CStr(AufSpl) & " in Klasse ""abgegangen"" gesetzt." & lf2 &
                   "Protokolle unter ""Daten wiederherstellen > Protokolle suchen""",
                   MsgBoxStyle.Information, strPI)


        End If

        ' Pupil records, sport values and orders are each saved and then read back, so the
        ' in-memory state matches the files.
        With ClassDSA
            ' Daten speichern und neu einlesen
            .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            .Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)

            .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        End With

        ' GridAnzeigevariable neu setzen
        With DaGr_Erwerber
            GridErwerber_füllen()

            ' Sorting and reading the current row happen only when records exist, because an empty
            ' grid has no current row.
            If DSA.belegtDaten > 0 Then
                .Sort(.Columns(Spalte_Grid_erwerber), System.ComponentModel.ListSortDirection.Ascending)
                Schüler = CInt(DaGr_Erwerber(0, .CurrentRow.Index).Value)
            End If
        End With

        Datensatz_setzen()
        ProgBar1.Visible = False


        MsgBox("Funktion abgeschlossen" & lf2 &
               "Protokolle unter ""Daten wiederherstellen > Protokolle suchen""" & lf2 &
               "eine Datensicherung wurde vor " &
               "Ausführen des Imports angelegt.",
               MsgBoxStyle.Information, strPI)
        ' Clicking the back button programmatically returns the form to its previous view once the
        ' import is done.
        btn_zurück.PerformClick()
    End Sub

    ''' <summary>
    ''' This menu item imports nothing. On mouse-up it only shows a message that links to help topic
    ''' "28".
    ''' </summary>
    Private Sub Schülerdaten_Schülerkartei(sender As Object, e As MouseEventArgs) Handles SchülerkarteiToolStripMenuItem.MouseUp
        MessageBox.Show("unterstütze Importfunktion noch nicht verfügbar." & lf2 &
            "Informieren Sie sich bitte über HILFE über die manuelle Erzeugung der benötigten Importdatei",
                        "Programmaninformation",
                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1,
                        0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "28")

    End Sub

End Class
