' Imports a semicolon-separated best-list from the Bundesjugendspiele online portal and copies
' better results into the in-memory Erwerber and Sportwerte records, all from one menu handler of
' the data-entry form. After confirmations, a file choice, saving and a backup, the file is
' checked, counted and parsed into a six-column string array. Three passes then run over that
' array: names with no matching Erwerber, rows whose class differs from the stored Sparte, and the
' transfer of improved values. Each pass writes its own protocol text file under
' ProgVariablen.PfadDaten. The transfer depends on shared fields (strDisziplin, strWert, Gruppe,
' DS, zwbyStufe, strOperator, strBronze) that are set here and read by Start.ClassDSA methods, so
' the order of those calls matters.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Management
Imports System.Drawing.Printing
Imports System.Text
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Button Programmfunktionen"

    ''' <summary>
    ''' Runs the whole import in one pass on the UI thread, using Application.DoEvents to keep the
    ''' form responsive. It ends by clicking btn_zurück, so the form is always left through the main
    ''' menu rather than staying on the data-entry view.
    ''' </summary>
    Private Sub BJS_OnlinePortal_Click(sender As Object, e As EventArgs) Handles BJS_ToolStripMenuItem.Click
        ' The first prompt explains that the portal's PDF must already be converted to CSV, and
        ' offers help topic 84 from the program's help file; answering No leaves before any data
        ' is touched.
        If MessageBox.Show("Diese Funktion liest bessere Sportwerte aus der Bestenliste vom Onlineportal:" & Start.lf2 & """www.Bundesjugendspiele.de""" & Start.lf2 & "ein." & Start.lf2 & "Diese Bestenliste, die als .pdf Datei exportiert wird," & vbLf & "muss erst mit einem Konvertierungsprogramm in eine .csv Datei umgewandelt werden." & Start.lf2 & "Im nächsten Schritt wählen Sie bitte die Datei, die eingelesen werden soll." & Start.lf2 & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, Nothing, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "84") = vbNo Then Exit Sub

        ' Stays empty unless the dialog returns OK, because every other dialog result leaves the
        ' method.
        Dim Pfad_Dateiname As String = ""
        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            ' Limits the dialog to files ending in .csv; a file with semicolon data but another
            ' extension cannot be picked here.
            .Filter = "*.csv|*.csv"  'Nur vorgegebene *.csv Dateien werden angezeigt
            .Multiselect = False
            .Title = "Wählen Sie die BJS-Importdatei"
            .ValidateNames = True   'Vorhanden ?
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Pfad_Dateiname = .FileName
            Else
                Exit Sub
            End If
        End With
        ' This second confirmation defaults to No (Button2), so pressing Enter cancels the import.
        If MessageBox.Show("Sportwerte aus:" & Start.lf2 & Pfad_Dateiname & Start.lf2 & "einlesen?", "BJS-Datenimport", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub

        ' From here on the import has started: the grid is reset and the current Erwerber,
        ' Sportwerte and Bestellungen are written out under the year path before any record is
        ' changed.
        GridErwerber_Reset()  'Button GridErwerber
        ' The three save calls run in this order and always complete before Datensicherung_anlegen
        ' is called.
        Start.ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Start.ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        Start.ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ' Reused by all three passes below and reset to False before each name search.
        Dim flag_Name_gefunden As Boolean = False
        ' A backup is created with a descriptive label before the import begins.
        Call Start.ClassDSA.Datensicherung_anlegen("BuJu Website eingelesen", 0)
        ' BJS_Prüfer_hinzufügen is called before the file is read, ahead of any record receiving
        ' "BJS" as its examiner.
        BJS_Prüfer_hinzufügen()
        'Datei zeilenweise lesen
        Dim Zeile As String = ""
        ' One reader variable is opened and closed several times: once to check and count the
        ' file, once to parse it, and again before the second and third passes.
        Dim ReadFile As StreamReader
        Try
            ' Uses the system default ANSI code page rather than UTF-8. A failure to open, such as
            ' a locked or missing file, beeps, shows the exception text and aborts. The save and
            ' backup steps above have already run at that point.
            ReadFile = My.Computer.FileSystem.OpenTextFileReader(Pfad_Dateiname, System.Text.Encoding.Default)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & Start.lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try
        Zeile = ""
        Dim BeiDataTrennungDurchStrichpunktFlag As Boolean

        ' Skips leading blank lines up to the first non-empty line. The semicolon flag is set only
        ' from the lines read in this loop, so the separator has to appear in that first non-empty
        ' line or in a blank line before it.
        Do Until Zeile <> "" OrElse ReadFile.EndOfStream
            Zeile = ReadFile.ReadLine()
            ' When this flag stays False, the parsing block below is skipped entirely and ArrInput
            ' remains empty.
            If Zeile.Contains(";") Then BeiDataTrennungDurchStrichpunktFlag = True
        Loop
        ' The first non-empty line has to contain "Bundesjugendspiele". An empty file also ends up
        ' here, because Zeile is still "" when the loop stops.
        If Not Zeile.Contains("Bundesjugendspiele") Then
            ReadFile.Close()
            MsgBox("die Funktion wird abgebrochen" & Start.lf2 & "Dies ist keine Datei von den Bundesjugendspielen.", MsgBoxStyle.Critical, "Datenimport BJS")
            Exit Sub
        End If
        ' Skips forward to the next non-empty line, which is passed over and not counted as a data
        ' row.
        Zeile = ""
        Do Until Zeile <> "" OrElse ReadFile.EndOfStream
            Zeile = ReadFile.ReadLine()
        Loop
        'Anzahl der BJS-Datensätze ermitteln
        Dim AnzZeilen As Integer = 0

        ' Counts only non-empty lines. In VB, Nothing and "" compare as equal for strings, so a
        ' blank line fails the Zeile <> Nothing test and is not counted.
        Do Until ReadFile.EndOfStream
            Zeile = ReadFile.ReadLine()
            If Zeile <> Nothing Then AnzZeilen += 1

        Loop
        ' The count only sizes the array. Parsing re-reads the file from the start.
        ReadFile.Close()
        ' Upper bounds are 5 for the columns and maxDimDaten + AnzZeilen + 1 for the rows. Rows
        ' are filled starting at index 1, and index 0 stays empty. With 200 counted lines and
        ' maxDimDaten 999, row indices 0 to 1200 exist, which leaves room because nr grows once
        ' for each line after the first two.
        Dim ArrInput(5, Start.DSA.maxDimDaten + AnzZeilen + 1) As String '+1, da die Zählung der Datensätze mit nr=1 beginnt
        ' These six constants map CSV columns to array rows: 0 surname, 1 first name, 2 class, 3
        ' birth date, 4 discipline and 5 achieved value. Note that class comes before birth date
        ' in the file.
        Dim Position_Name As Byte = 0
        Dim Position_Vorname As Byte = 1
        Dim Position_Gebdat As Byte = 3
        Dim Position_Klasse As Byte = 2
        Dim Position_Disziplin As Byte = 4
        Dim Position_ErreichterWert As Byte = 5
        ' Stays 0 when the file is not semicolon-separated, so every later loop runs only over the
        ' empty index 0 and finds nothing.
        Dim nr As Integer

        'Datei Zeile für Zeile lesen und in Array eintragen
        If BeiDataTrennungDurchStrichpunktFlag = True Then
            ' Reopens the file so parsing starts again from its first line.
            ReadFile = My.Computer.FileSystem.OpenTextFileReader(Pfad_Dateiname, System.Text.Encoding.Default)

            Dim DataZeile_geteilt As String()
            Dim strName As String

            nr = 0
            ' Throws away exactly two physical lines. Unlike the check above, blank lines are not
            ' skipped here, and any further heading row is filtered by the "Name" test below.
            Zeile = Trim(ReadFile.ReadLine)  'Trim gegen dubiose Leerzeichen am Anfang 
            Zeile = Trim(ReadFile.ReadLine)
            ' nr is incremented before each read, so the first data line goes to index 1. Lines
            ' that are skipped, blank or fail to parse still use up an index, and that index stays
            ' Nothing.
            Do Until ReadFile.EndOfStream
                strName = ""
                nr += 1 'Anzahl der Datensätze für die weitere Bearbeitung ermitteln
                'Datei Zeile für Zeile lesen
                Zeile = ReadFile.ReadLine()
                ' Drops repeated heading rows, meaning any line that contains "Name" anywhere.
                If InStr(Zeile, "Name") = 0 Then
                    'Datensätze in Array eintragen
                    DataZeile_geteilt = Split(Zeile, ";")
                    ' A blank line splits into a single empty field. Substring(0, 1) on it then
                    ' throws, and the empty Catch skips the line.
                    strName = DataZeile_geteilt(0)

                    Try
                        ' Strips a leading form-feed character (code 12) that can sit in front of
                        ' the surname and would otherwise stop the name comparison from matching.
                        If AscW(strName.Substring(0, 1)) = 12 Then strName = strName.Substring(1)

                        ' A row with fewer than six fields throws partway through. The columns
                        ' assigned before the failure stay in the array, and the rest of the row
                        ' is left Nothing.
                        ArrInput(Position_Name, nr) = strName
                        ArrInput(Position_Vorname, nr) = DataZeile_geteilt(1)
                        ArrInput(Position_Klasse, nr) = DataZeile_geteilt(2)
                        ArrInput(Position_Gebdat, nr) = DataZeile_geteilt(3)
                        ArrInput(Position_Disziplin, nr) = DataZeile_geteilt(4)
                        ArrInput(Position_ErreichterWert, nr) = DataZeile_geteilt(5)
                    Catch ex As Exception
                    End Try
                End If
            Loop
        End If
        ' Also reached when the semicolon block was skipped; closing the already-closed reader a
        ' second time is allowed by StreamReader.
        ReadFile.Close()
        ' Every pass below covers indices 0 to Max_nr, including the empty slots.
        Dim Max_nr As Integer = nr
        Dim i As Integer  'Schleifenzähler

        ' The label and progress bar are reused by all three passes and hidden again at the end.
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "allgemeine Prüfung der Daten"
        With ProgBar1
            ' Max_nr + 1 keeps the highest assigned Value, Max_nr, inside the bar's range.
            .Maximum = Max_nr + 1
            .Minimum = 0
            .Visible = True
        End With

        'Namen immer drin ?
        Dim ProtokollStream As StreamWriter = Nothing
        ' First protocol: imported names that match no stored Erwerber by surname, first name and
        ' birth year.
        Dim ProtokollName As String = ProgVariablen.PfadDaten & "Protokoll BJS Name fehlt.txt"
        Dim ArrName As New List(Of String)
        Dim j As Integer = 0
        Dim r As Integer = 0
        ' Append is False, so any protocol left over from an earlier import is overwritten.
        ProtokollStream = My.Computer.FileSystem.OpenTextFileWriter(ProtokollName, False, Encoding.Default)
        ProtokollStream.WriteLine("BJS: Protokoll Name fehlt am " & Date.Now)
        ProtokollStream.WriteLine("")

        ' Pass 1 covers every array row, including the empty index 0 and skipped lines, which drop
        ' out through the Nothing check below.
        For nr = 0 To Max_nr
            ProgBar1.Value = nr
            Application.DoEvents()
            '---------------------------- Prüfung auf Namensänderung(en) -------------------------------------
            If InStr(ArrInput(Position_Name, nr), ",") = 0 Then
                ' Rows whose surname field contains a comma are left out of this check. The key
                ' puts surname, first name and the birth-date column together with no separator.
                Dim strVergleichsname As String = ArrInput(Position_Name, nr) & ArrInput(Position_Vorname, nr) & ArrInput(Position_Gebdat, nr)  'Vergleichsname
                ' flag_Name_gefunden is set True when a matching record is found.
                flag_Name_gefunden = False

                ' A linear search over every Erwerber slot, done for each imported row, so the
                ' work grows as rows × (maxDimDaten + 1).
                For intZ As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(intZ)
                        ' Slots whose Nachname is "|" are never compared.
                        If .Nachname <> "|" Then
                            ' Only the birth year is taken from the stored date, so a match needs
                            ' the CSV's birth-date column to hold the bare year. For example,
                            ' "Muster", "Anna", "2012" builds "MusterAnna2012", which matches a
                            ' record with Nachname Muster, Vorname Anna and a dtGeburt in 2012.
                            Dim vergleichsname As String = .Nachname & .Vorname & Start.Erwerber(intZ).dtGeburt.Year
                            If strVergleichsname = vergleichsname Then
                                flag_Name_gefunden = True
                                Exit For
                            End If
                        End If
                    End With
                Next
                ' Empty rows are excluded here, so skipped lines never show up in the protocol.
                If Not flag_Name_gefunden AndAlso ArrInput(Position_Name, nr) <> Nothing Then
                    ' The entry is written as "surname, first name  birth date" with two spaces,
                    ' and after sorting the list therefore runs by surname.
                    ArrName.Add(ArrInput(Position_Name, nr) & ", " & ArrInput(Position_Vorname, nr) & "  " & ArrInput(Position_Gebdat, nr))
                End If
            End If
        Next
        ' After DeleteDoublicates and Sort, j counts the lines actually written. That count later
        ' decides whether this protocol is offered or deleted.
        ArrName = Start.ClassProgs.DeleteDoublicates(ArrName)
        ArrName.Sort()
        For Each element In ArrName
            j += 1
            ProtokollStream.WriteLine(element)
        Next
        ' This writer is closed before the variable is reused for the second protocol.
        ProtokollStream.Close()
        ArrName.Clear()
        nr = 0

        ProtokollStream = Nothing
        ' Second protocol: rows with no Erwerber that matches on the name key plus class.
        Dim ProtokollName_2 As String = ProgVariablen.PfadDaten & "Protokoll BJS Klasse abweichend.txt"
        ' The reader opened just after this is not read during this pass; it is closed only after
        ' the loop ends.
        ProtokollStream = My.Computer.FileSystem.OpenTextFileWriter(ProtokollName_2, False, Encoding.Default)
        ProtokollStream.WriteLine("BJS: Protokoll Klasse abweichend im Programm am " & Date.Now)
        ProtokollStream.WriteLine("")
        ReadFile = My.Computer.FileSystem.OpenTextFileReader(Pfad_Dateiname, System.Text.Encoding.Default)
        For nr = 0 To Max_nr
            ProgBar1.Value = nr
            Application.DoEvents()
            '---------------------------- Prüfung auf Namensänderung(en) -------------------------------------
            If InStr(ArrInput(Position_Name, nr), ",") = 0 Then
                ' Same key as in pass 1, with the CSV class column added to the end.
                Dim VergleichsnameMitKlasse As String = ArrInput(Position_Name, nr) & ArrInput(Position_Vorname, nr) & ArrInput(Position_Gebdat, nr) & ArrInput(Position_Klasse, nr)
                flag_Name_gefunden = False

                For intZ As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(intZ)
                        If .Nachname <> "|" Then
                            ' The CSV class is compared with the record's Sparte. A person found
                            ' in pass 1 but with a different Sparte is listed here, and so is a
                            ' person not found at all, because both fail this longer key.
                            Dim vergleichsname As String = .Nachname & .Vorname & Start.Erwerber(intZ).dtGeburt.Year & .Sparte
                            If VergleichsnameMitKlasse = vergleichsname Then
                                flag_Name_gefunden = True
                                Exit For
                            End If
                        End If
                    End With
                Next

                ' Both causes produce the same entry, ending in "im BJS:" followed by the class
                ' from the file.
                If Not flag_Name_gefunden Then
                    Try
                        If ArrInput(Position_Name, nr) <> Nothing Then
                            ArrName.Add(ArrInput(Position_Name, nr) & ", " & ArrInput(Position_Vorname, nr) & "  " & ArrInput(Position_Gebdat, nr) & "  " & "im BJS: " & ArrInput(Position_Klasse, nr))
                        End If
                    Catch ex As Exception
                    End Try
                End If

            End If
        Next
        ' After deduplication and sorting, r counts the written lines, the same way j does for the
        ' first protocol.
        ArrName = Start.ClassProgs.DeleteDoublicates(ArrName)
        ArrName.Sort()
        For Each element In ArrName
            r += 1
            ProtokollStream.WriteLine(element)
        Next
        ProtokollStream.Close()
        ReadFile.Close()
        Dim ProtokollStream_2 As StreamWriter = Nothing
        ' Third protocol: each value or stage that was improved, with discipline headings between
        ' them.
        Dim ProtokollName_3 As String = ProgVariablen.PfadDaten & "Protokoll BJS Werte verbessert.txt"
        ProtokollStream_2 = My.Computer.FileSystem.OpenTextFileWriter(ProtokollName_3, False, Encoding.Default)
        ProtokollStream_2.WriteLine("BJS: Protokoll Werte verbessert am " & Date.Now)
        ProtokollStream_2.WriteLine("")

        ReadFile = My.Computer.FileSystem.OpenTextFileReader(Pfad_Dateiname, System.Text.Encoding.Default)
        ProgBar1.Value = 0
        ' These four counters feed the final summary. Only Neue_Leistungen decides whether the
        ' third protocol is kept.
        Dim Neue_Leistungen As Integer = 0
        Dim Neue_Stufen As Integer = 0
        Dim Neue_Urkunden As Integer = 0
        Dim Erhaltene_Urkunden As Integer = 0

        ' Pass 3 is the only pass that changes records. The progress bar restarts from 0.
        For nr = 0 To Max_nr
            ProgBar1.Value = nr
            Application.DoEvents()

            '---------------------------- Prüfung auf Namensänderung(en) -------------------------------------
            Dim strVergleichsname As String = ArrInput(Position_Name, nr) & ArrInput(Position_Vorname, nr) & ArrInput(Position_Gebdat, nr)  'Vergleichsname
            ' Discipline heading rows in the file carry the discipline text in the name columns.
            ' Each match sets strDisziplin, and that value carries over to the following rows, so
            ' every data row is applied to the discipline of the last heading above it.
            If strVergleichsname.Contains("50m Sprint") Then strDisziplin = "Laufen 50m"
            ' 75m results get a marker value that the check further down excludes from the
            ' transfer. No heading is written for it, and none for 50m either.
            If strVergleichsname.Contains("75m Sprint") Then strDisziplin = "Disziplin nicht DSA konform"
            ' Each recognised discipline except 50m and 75m writes a blank line and an indented
            ' heading. A heading therefore appears even when no person in that block improves.
            If strVergleichsname.Contains("100m Sprint") Then
                strDisziplin = "Laufen 100m"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("800m Lauf") Then
                strDisziplin = "800m Lauf"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("1000m Lauf") Then
                strDisziplin = "1000m Lauf"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("3000m Lauf") Then
                strDisziplin = "3000m Lauf"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("Hochsprung") Then
                strDisziplin = "Hochsprung"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("Weitsprung") Then
                strDisziplin = "Weitsprung"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            ' The text searched for (80g, 200g) differs from the stored discipline names (80gr,
            ' 200gr). strDisziplin receives the stored form, which is the one compared with
            ' strSportDisziplin below.
            If strVergleichsname.Contains("Schlagball 80g") Then
                strDisziplin = "Schlagball 80gr"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("Wurfball 200g") Then
                strDisziplin = "Wurfball 200gr"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            If strVergleichsname.Contains("Schleuderball 1kg") Then
                strDisziplin = "Schleuderball 1kg"
                ProtokollStream_2.WriteLine()
                ProtokollStream_2.WriteLine("                " & strDisziplin)
            End If
            ' For shot put the weight comes from the first digit test that matches, and later
            ' tests overwrite earlier ones. "Kugel 4kg" gives 4kg, but a key that contains both 3
            ' and 5 ends up with 5kg.
            If strVergleichsname.Contains("Kugel") Then
                If strVergleichsname.Contains("3") Then
                    strDisziplin = "Kugelstoss 3kg"
                    ProtokollStream_2.WriteLine()
                    ProtokollStream_2.WriteLine("                " & strDisziplin)
                End If
                If strVergleichsname.Contains("4") Then
                    strDisziplin = "Kugelstoss 4kg"
                    ProtokollStream_2.WriteLine()
                    ProtokollStream_2.WriteLine("                " & strDisziplin)
                End If
                If strVergleichsname.Contains("5") Then
                    strDisziplin = "Kugelstoss 5kg"
                    ProtokollStream_2.WriteLine()
                    ProtokollStream_2.WriteLine("                " & strDisziplin)
                End If
                If strVergleichsname.Contains("6") Then
                    strDisziplin = "Kugelstoss 6kg"
                    ProtokollStream_2.WriteLine()
                    ProtokollStream_2.WriteLine("                " & strDisziplin)
                End If
            End If

            ' Shown for every row, heading rows included.
            lbl_Info_Aktion.Text = "in Arbeit: " & strDisziplin
            Application.DoEvents()


            ' Rows in the 75m block are skipped entirely. Every other row, headings included, is
            ' searched for below.
            If strDisziplin <> "Disziplin nicht DSA konform" Then

                ' The search does not stop at the first match, so every Erwerber whose key matches
                ' gets the same value.
                For intZ As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(intZ)
                        If .Nachname <> "|" Then
                            ' Builds the same key as pass 1, with the year turned into text
                            ' explicitly.
                            Dim vergleichsname As String = .Nachname + .Vorname + Start.Erwerber(intZ).dtGeburt.Year.ToString
                            If strVergleichsname = vergleichsname Then
                                ' These flags are reset for each matching person and decide what
                                ' is counted and written to the protocol.
                                Dim LeistungVerbessert As Boolean = False
                                Dim Stufe_verbessert As Boolean = False
                                Dim Urkunde_verbessert As Boolean = False
                                Dim Neue_Urkunde_erhalten As Boolean = False
                                Dim Wert_alt As String = "---------"
                                ' The certificate level is taken before any change so it can be
                                ' compared after Urkunde_prüfen.
                                Dim byAlteUrkunde As Byte = .byUrkunde
                                ' zwbyStufe is a shared field and is reset here so an earlier
                                ' person's stage cannot leak through.
                                zwbyStufe = 0
                                ' Scans the discipline table for this person's gender until the
                                ' entry whose name equals strDisziplin; that entry gives the group
                                ' and the value format.
                                For i = 0 To maxDisziplinen(.byGeschlecht)
                                    If strSportDisziplin(.byGeschlecht, i) = strDisziplin Then
                                        Dim byAlteStufe As Byte
                                        ' Gruppe selects which of the four discipline slots in
                                        ' Sportwerte may receive the value.
                                        Gruppe = byGruppe(.byGeschlecht, i)
                                        ' The CSV value is converted into the program's format
                                        ' with the format string for this discipline and gender.
                                        ' Several ClassDSA calls below read strWert.
                                        strWert = Start.ClassDSA.FuncWerteDOSBnachDSAwandeln(ArrInput(Position_ErreichterWert, nr), strFormat(.byGeschlecht, i))
                                        ' DS is set to the current record before the ClassDSA
                                        ' calls that follow.
                                        DS = intZ
                                        ' strBronze and strOperator, read just below, are shared
                                        ' fields; this call with the current discipline comes
                                        ' right before them.
                                        Start.ClassDSA.Daten_Disziplin_setzen(strDisziplin)
                                        ' When strBronze is "x", the slot update is skipped and
                                        ' the scan goes on to the next discipline entry instead of
                                        ' leaving the loop.
                                        If strBronze <> "x" Then
                                            With Start.Sportwerte(intZ)
                                                ' Cases 1 to 4 are identical apart from the slot
                                                ' number (Disziplin, Wert, Prüfer, byStufe,
                                                ' AbnahmeOrt and Abnahmedatum 1 to 4). Any change
                                                ' has to be repeated in all four, and any other
                                                ' Gruppe value changes nothing.
                                                Select Case Gruppe
                                                    Case 1
                                                        ' The stored stage is read before the slot is
                                                        ' touched, so it can be compared with the stage of
                                                        ' the new value afterwards.
                                                        byAlteStufe = Start.Sportwerte(intZ).byStufe1
                                                        '------ Disziplin 1 Gruppe 1-----------------------------------------------
                                                        If .Disziplin1 = strDisziplin Then
                                                            ' Wert_alt keeps its dashes placeholder whenever the
                                                            ' slot holds another discipline or is empty. It
                                                            ' appears in the protocol as the old value.
                                                            Wert_alt = .Wert1
                                                            ' strOperator decides which direction counts as
                                                            ' better. With "<", the stored value is replaced
                                                            ' when FuncWerte_vergleichen(old, new) is positive;
                                                            ' with ">", when it is negative. An equal result
                                                            ' keeps the stored value.
                                                            Select Case strOperator
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(.Wert1, strWert) > 0 Then
                                                                        .Wert1 = strWert
                                                                        .Prüfer1 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(.Wert1, strWert) < 0 Then
                                                                        .Wert1 = strWert
                                                                        .Prüfer1 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                            End Select
                                                            ' The stage is always taken from the imported value,
                                                            ' even when the stored value was kept. The
                                                            ' byAlteStufe comparison below keeps the stage from
                                                            ' being lowered.
                                                            zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                        Else 'falls Disziplin noch nicht erbracht wurde
                                                            ' When the slot is empty, the value is taken
                                                            ' unconditionally, and place and date come from
                                                            ' Kundendaten.Ort and Vorgabe_Abnahmedatum. The
                                                            ' stage is set to 0 first and then raised by the
                                                            ' check after the If block.
                                                            If .Disziplin1 = "" Then  'noch keine Disziplin vorhanden?
                                                                .Disziplin1 = strDisziplin
                                                                .Wert1 = strWert
                                                                .Prüfer1 = "BJS"
                                                                .byStufe1 = 0
                                                                .AbnahmeOrt1 = Kundendaten.Ort
                                                                .Abnahmedatum1 = Vorgabe_Abnahmedatum
                                                                LeistungVerbessert = True
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                            ' If the slot holds another discipline of the same
                                                            ' group, it is only replaced when the new stage is
                                                            ' strictly higher. For example, stored Weitsprung at
                                                            ' stage 1 with a new Hochsprung value worth stage 2
                                                            ' is replaced, but a new value worth stage 1 leaves
                                                            ' Weitsprung in place.
                                                            ElseIf .Disziplin1 <> strDisziplin Then
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                                If .byStufe1 < zwbyStufe Then
                                                                    .Disziplin1 = strDisziplin
                                                                    .Wert1 = strWert
                                                                    .Prüfer1 = "BJS"
                                                                    .byStufe1 = zwbyStufe
                                                                    .AbnahmeOrt1 = Kundendaten.Ort
                                                                    .Abnahmedatum1 = Vorgabe_Abnahmedatum
                                                                    LeistungVerbessert = True
                                                                End If
                                                            End If
                                                        End If
                                                        ' Sets the stage only upward, so a worse value or a
                                                        ' tie in the same discipline never lowers the stored
                                                        ' stage.
                                                        If byAlteStufe < zwbyStufe Then
                                                            Sportwerte(intZ).byStufe1 = zwbyStufe
                                                            Stufe_verbessert = True
                                                        End If
                                                    ' Same rules as group 1, applied to slot 2.
                                                    Case 2
                                                        byAlteStufe = Start.Sportwerte(intZ).byStufe2
                                                        '------ Disziplin 1 Gruppe 2-----------------------------------------------
                                                        If .Disziplin2 = strDisziplin Then
                                                            Wert_alt = .Wert2
                                                            Select Case strOperator
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(.Wert2, strWert) > 0 Then
                                                                        .Wert2 = strWert
                                                                        .Prüfer2 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(.Wert2, strWert) < 0 Then
                                                                        .Wert2 = strWert
                                                                        .Prüfer2 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                            End Select
                                                            zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                        Else 'falls Disziplin noch nicht erbracht wurde
                                                            If .Disziplin2 = "" Then  'noch keine Disziplin vorhanden?
                                                                .Disziplin2 = strDisziplin
                                                                .Wert2 = strWert
                                                                .Prüfer2 = "BJS"
                                                                .byStufe2 = 0
                                                                .AbnahmeOrt2 = Kundendaten.Ort
                                                                .Abnahmedatum2 = Vorgabe_Abnahmedatum
                                                                LeistungVerbessert = True
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                            ElseIf .Disziplin2 <> strDisziplin Then
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                                If .byStufe2 < zwbyStufe Then
                                                                    .Disziplin2 = strDisziplin
                                                                    .Wert2 = strWert
                                                                    .Prüfer2 = "BJS"
                                                                    .byStufe2 = zwbyStufe
                                                                    .AbnahmeOrt2 = Kundendaten.Ort
                                                                    .Abnahmedatum2 = Vorgabe_Abnahmedatum
                                                                    LeistungVerbessert = True
                                                                End If
                                                            End If
                                                        End If
                                                        If byAlteStufe < zwbyStufe Then
                                                            Sportwerte(intZ).byStufe2 = zwbyStufe
                                                            Stufe_verbessert = True
                                                        End If
                                                    ' Same rules as group 1, applied to slot 3.
                                                    Case 3
                                                        byAlteStufe = Start.Sportwerte(intZ).byStufe3
                                                        '------ Disziplin 1 Gruppe 3-----------------------------------------------
                                                        If .Disziplin3 = strDisziplin Then
                                                            Wert_alt = .Wert3
                                                            Select Case strOperator
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(.Wert3, strWert) > 0 Then
                                                                        .Wert3 = strWert
                                                                        .Prüfer3 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(.Wert3, strWert) < 0 Then
                                                                        .Wert3 = strWert
                                                                        .Prüfer3 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                            End Select
                                                            zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                        Else 'falls Disziplin noch nicht erbracht wurde
                                                            If .Disziplin3 = "" Then  'noch keine Disziplin vorhanden?
                                                                .Disziplin3 = strDisziplin
                                                                .Wert3 = strWert
                                                                .Prüfer3 = "BJS"
                                                                .byStufe3 = 0
                                                                .AbnahmeOrt3 = Kundendaten.Ort
                                                                .Abnahmedatum3 = Vorgabe_Abnahmedatum
                                                                LeistungVerbessert = True
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                            ElseIf .Disziplin3 <> strDisziplin Then
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                                If .byStufe3 < zwbyStufe Then
                                                                    .Disziplin3 = strDisziplin
                                                                    .Wert3 = strWert
                                                                    .Prüfer3 = "BJS"
                                                                    .byStufe3 = zwbyStufe
                                                                    .AbnahmeOrt3 = Kundendaten.Ort
                                                                    .Abnahmedatum3 = Vorgabe_Abnahmedatum
                                                                    LeistungVerbessert = True
                                                                End If
                                                            End If
                                                        End If
                                                        If byAlteStufe < zwbyStufe Then
                                                            Sportwerte(intZ).byStufe3 = zwbyStufe
                                                            Stufe_verbessert = True
                                                        End If
                                                    Case 4
                                                        byAlteStufe = Start.Sportwerte(intZ).byStufe4
                                                        '------ Disziplin 1 Gruppe 4-----------------------------------------------
                                                        If Sportwerte(intZ).Disziplin4 = strDisziplin Then
                                                            Wert_alt = .Wert4
                                                            Select Case strOperator
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(.Wert4, strWert) > 0 Then
                                                                        .Wert4 = strWert
                                                                        .Prüfer4 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(.Wert4, strWert) < 0 Then
                                                                        .Wert4 = strWert
                                                                        .Prüfer4 = "BJS"
                                                                        LeistungVerbessert = True
                                                                    End If
                                                            End Select
                                                            zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                        Else 'falls Disziplin noch nicht erbracht wurde
                                                            If .Disziplin4 = "" Then  'noch keine Disziplin vorhanden?
                                                                .Disziplin4 = strDisziplin
                                                                .Wert4 = strWert
                                                                .Prüfer4 = "BJS"
                                                                .byStufe4 = 0
                                                                .AbnahmeOrt4 = Kundendaten.Ort
                                                                .Abnahmedatum4 = Vorgabe_Abnahmedatum
                                                                LeistungVerbessert = True
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                            ElseIf .Disziplin4 <> strDisziplin Then
                                                                zwbyStufe = Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                                If .byStufe4 < zwbyStufe Then
                                                                    .Disziplin4 = strDisziplin
                                                                    .Wert4 = strWert
                                                                    .Prüfer4 = "BJS"
                                                                    .byStufe4 = zwbyStufe
                                                                    .AbnahmeOrt4 = Kundendaten.Ort
                                                                    .Abnahmedatum4 = Vorgabe_Abnahmedatum
                                                                    LeistungVerbessert = True
                                                                End If
                                                            End If
                                                        End If
                                                        If byAlteStufe < zwbyStufe Then
                                                            Sportwerte(intZ).byStufe4 = zwbyStufe
                                                            Stufe_verbessert = True
                                                        End If
                                                End Select
                                                ' When nothing changed, this Exit For leaves the
                                                ' discipline loop for this person. The search over
                                                ' the remaining Erwerber still continues.
                                                If LeistungVerbessert = False And Stufe_verbessert = False Then
                                                    Exit For
                                                End If
                                                ' DS is set again before the saving and certificate
                                                ' steps, which run only when something changed.
                                                DS = intZ

                                                ' The examiner combo box is set to "BJS" before the
                                                ' disciplines are saved.
                                                cbo_Prüfer.Text = "BJS"

                                                ' Called with the group and record index only after
                                                ' a change has been made.
                                                abgelegte_Disziplinen_speichern(Gruppe, intZ)

                                                ' The certificate is re-evaluated only when
                                                ' byUrkunde is not already 3.
                                                If Erwerber(intZ).byUrkunde <> 3 Then
                                                    Urkunde_prüfen(DS)
                                                    ' Only new certificate levels from 1 to 3 count.
                                                    ' Level 0 or 4 and above is neither an improvement
                                                    ' nor a new certificate.
                                                    If Erwerber(intZ).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                                                        'Neue Urkunde verbessert?
                                                        If byAlteUrkunde < Erwerber(intZ).byUrkunde And byAlteUrkunde <> 0 Then
                                                            ' An improvement needs an existing certificate to
                                                            ' rise, for example from level 1 to level 2. A move
                                                            ' from 0 to 1 is handled as newly obtained instead.
                                                            Urkunde_verbessert = True
                                                        End If
                                                        'Neue Urkunde erhalten?
                                                        If byAlteUrkunde = 0 And Erwerber(intZ).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                                                            ' Newly obtained means the old level was 0, for
                                                            ' example 0 to 1. It cannot be true together with
                                                            ' Urkunde_verbessert.
                                                            Neue_Urkunde_erhalten = True
                                                        End If
                                                    End If
                                                End If

                                                ' Stage and certificate changes are counted and
                                                ' written only inside this block. A stage that rises
                                                ' while the value itself did not improve changes the
                                                ' record but does not appear in the summary or the
                                                ' protocol.
                                                If LeistungVerbessert = True Then
                                                    Neue_Leistungen = Neue_Leistungen + 1
                                                    ' The custom format writes DS and the padded index,
                                                    ' so index 7 appears as "DS 0007  ".
                                                    ProtokollStream_2.WriteLine(Format(intZ, "DS 0000  ") & Erwerber(intZ).Nachname & ", " & Erwerber(intZ).Vorname & " >>>>> " & strDisziplin & " von " & Wert_alt & " auf " & strWert)
                                                    ' The stage line is written only when the stage
                                                    ' improved, and certificate lines are written only
                                                    ' under a stage improvement.
                                                    If Stufe_verbessert = True Then
                                                        Neue_Stufen = Neue_Stufen + 1
                                                        ProtokollStream_2.WriteLine("               in Gruppe: " & Gruppe & "  von Stufe " & byAlteStufe & " auf " & zwbyStufe)
                                                        If Urkunde_verbessert = True Then
                                                            Neue_Urkunden = Neue_Urkunden + 1
                                                            ProtokollStream_2.WriteLine("                 alte Urkunde: " & strUrkunde(byAlteUrkunde) & "  neue Urkunde: " & strUrkunde(Erwerber(intZ).byUrkunde))
                                                        ElseIf Neue_Urkunde_erhalten = True Then
                                                            ' Counted separately from improved certificates and
                                                            ' shown as its own line in the summary.
                                                            Erhaltene_Urkunden = Erhaltene_Urkunden + 1
                                                            ProtokollStream_2.WriteLine("                 neue Urkunde: " & strUrkunde(Erwerber(intZ).byUrkunde))
                                                        End If
                                                    End If
                                                End If
                                            End With
                                            ' After the first matching discipline entry has been
                                            ' handled, the scan stops. An entry with strBronze "x"
                                            ' does not reach this line.
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End With
                Next
            End If
        Next
        ' All changes so far exist only in memory; this method does not save Sportwerte or
        ' Erwerber again after the transfer.
        ProtokollStream_2.Close()
        ReadFile.Close()
        lbl_Info_Aktion.Visible = False
        ProgBar1.Visible = False
        ' The summary appears only when at least one value improved. Otherwise the third protocol
        ' is deleted, even though it may contain discipline headings.
        If Neue_Leistungen > 0 Then
            Beep()
            ' The dialog defaults to No; Yes opens the protocol with Notepad from the Windows
            ' folder.
            If MessageBox.Show(Neue_Leistungen & " Leistungen in den Gruppen wurden verbessert." & Start.lf2 & Neue_Stufen & " Stufen in den Gruppen wurden verbessert" & Start.lf2 & Neue_Urkunden & " Urkunden verbessert" & Start.lf2 & Erhaltene_Urkunden & " neue Urkunden" & Start.lf2 & "Liste anzeigen?", "BJS Übernahme", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbYes Then
                Start.ClassProgs.OpenDocument(ProtokollName_3, "C:\Windows\Notepad.exe")
            End If
        Else
            ' The delete checks that the file exists first.
            If File.Exists(ProtokollName_3) Then File.Delete(ProtokollName_3)  'falls nicht einmal eine Abweichung erkannt wurde
        End If
        ' j comes from pass 1; the missing-names protocol is offered only if it has entries and is
        ' deleted otherwise.
        If j > 0 Then
            Beep()
            If MessageBox.Show(j & " Namen sind nicht im DSA-Programm." & Start.lf2 & "Liste anzeigen?", "BJS Übernahme", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbYes Then
                Start.ClassProgs.OpenDocument(ProtokollName, "C:\Windows\Notepad.exe")
            End If
        Else
            If File.Exists(ProtokollName) Then File.Delete(ProtokollName)  'falls nicht einmal eine Abweichung erkannt wurde
        End If
        ' r comes from pass 2 and counts class mismatches together with names that were not found
        ' at all.
        If r > 0 Then
            Beep()
            If MessageBox.Show(r & " Klassen abweichen." & Start.lf2 & "Liste anzeigen?", "BJS Übernahme", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbYes Then
                Start.ClassProgs.OpenDocument(ProtokollName_2, "C:\Windows\Notepad.exe")
            End If
        Else
            ' An empty class protocol is deleted, so only protocols with content remain for the
            ' data-recovery function.
            If File.Exists(ProtokollName_2) Then
                File.Delete(ProtokollName_2)  'falls nicht einmal eine Abweichung erkannt wurde
            End If

        End If
        ' Shown after every completed import, even when nothing was changed.
        MsgBox("BJS Funktion beendet" & Start.lf2 & "Programm schaltet aus technischen Gründen zurück in das Hauptmenü" & Start.lf2 & "Die Protokolle finden Sie auch in der Funktion ""Datenwiederherstellung/Protokolle""", MsgBoxStyle.Information, "BJS Übernahme")
        ' Clicking the back button programmatically always returns to the main menu after an
        ' import.
        btn_zurück.PerformClick()
    End Sub

#End Region


End Class
