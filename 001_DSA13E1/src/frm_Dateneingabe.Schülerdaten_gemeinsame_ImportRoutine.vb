' Imports a semicolon-separated UTF-8 pupil list into the Erwerber records, using header names to
' decide which column holds each field. The file is read up to three times: once to count lines,
' once to estimate how many free slots are needed, and once to match and insert. Each data line is
' matched to an existing record by a key of gender digit, surname, comma-free first name and birth
' date. A match updates the class fields; otherwise the first free placeholder slot (surname "|")
' becomes a new pupil. The akInaktiv array, indexed like Erwerber, marks teachers, claimed and new
' records across all passes. Three protocol files log too-young pupils, new pupils and class
' changes, and in organisation form 1 unmatched records are moved to "abgegangen".
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Schülerdaten gemeinsame ImportRoutine (per Admin. und per Dialog"

    ''' <summary>
    ''' strPfadZiel is the import file. AnzahlneueDS = 0 makes the routine count the lines itself
    ''' and ask for confirmation; any other value skips the question and only sizes the progress
    ''' bar.
    ''' </summary>
    Private Sub Schülerdaten_gemeinsame_ImportRoutine(ByVal strPfadZiel As String, ByVal AnzahlneueDS As Integer)

        '--------------------------------------------
        ' neue Schüler aufnehmen, alte abgängige SuS ermitteln
        '--------------------------------------------

        If Kundendaten.byOrgForm <> 1 Then
            Call Schulname_setzen()
            If strSchulname = "" Then
                Exit Sub
            End If
        End If

        Dim SR As StreamReader
        Dim ZeileEinlesen As String = ""
        Dim SpalteZeile() As String
        Dim flagDOD As Boolean
        Dim strNa, strVor, strSpa, strGr1Schüler, strGeschl As String
        Dim byGeschl As Byte
        Dim strRefBez As String
        Dim dtGeb As Date
        Dim iNr As Integer
        Dim strNr, iNrSchülerfile As String
        Dim ByPos_Vor, ByPos_Na, ByPos_dtGeb, ByPos_RefBez, ByPos_Klasse, ByPos_Geschlecht, ByPos_Kurs As Byte
        Dim s, PosAlter As Integer
        Dim ProtZuJung, ProtNeuerDS, ProtKndereignungAk As StreamWriter
        Dim flag_Alter_zuJung As Boolean

        Dim strPfadProtZuJung As String
        Dim strPfadProtNeuerDS As String
        Dim strPfadProtKndereignungAk As String

        Try
            ' An unreadable file is reported and ends the routine with nothing changed.
            SR = My.Computer.FileSystem.OpenTextFileReader(strPfadZiel, Encoding.UTF8)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try

        '--------------------------------

        Dim SR1 As StreamReader

        If AnzahlneueDS = 0 Then

            SR1 = SR
            ' Starting at -1 leaves the header uncounted. Counting stops at the first line under
            ' 10 characters, which includes end of file because Len(Nothing) is 0. Example: a
            ' header plus 25 pupil lines gives 25.
            AnzahlneueDS = -1
            Do
                ZeileEinlesen = SR1.ReadLine()
                If Len(ZeileEinlesen) < 10 Then Exit Do
                AnzahlneueDS += 1
            Loop

            SR1.Close()
            SR1 = Nothing

            ' The default button is No, so Enter cancels before any record or protocol is touched.
            If MessageBox.Show(AnzahlneueDS & " Schüler müssen in den Bestand von: " & DSA.belegtDaten & " eingefügt werden." & lf2 &
                               "Dies kann länger dauern." & lf2 &
                               "Funktion fortsetzen?",
                               "Datenimport",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

        Else
            SR.Close()
        End If

        '--------------------------------

        Dim flagRefBez As Boolean = False, flagKursnr As Boolean
        strRefBez = ""
        ' True means the record takes no further part in matching and is not moved to "abgegangen"
        ' at the end.
        Dim akInaktiv(20000) As Boolean
        ' 99 means "column not found"; only the RefBez and Kurs positions are tested against it.
        ByPos_Na = 99
        ByPos_Vor = 99
        ByPos_dtGeb = 99
        ByPos_RefBez = 99
        ByPos_Klasse = 99
        ByPos_Geschlecht = 99
        ByPos_Kurs = 99

        Dim Anz_belegt, anANmeld, neuePosND, AnzahlneueDS_NochNichtImGrid, AnzNeueDS_Kndereignung_Ak As Integer

        For iNr = 0 To DSA.maxDimDaten Step 1
            ' Counts free placeholder slots (surname "|", not deleted) that new pupils can be
            ' written into.
            If Erwerber(iNr).Nachname = "|" And Not Erwerber(iNr).flag_DS_gelöscht Then AnzahlneueDS_NochNichtImGrid += 1
        Next

        SR = My.Computer.FileSystem.OpenTextFileReader(strPfadZiel, Encoding.UTF8)
        ZeileEinlesen = SR.ReadLine()
        SpalteZeile = Split(ZeileEinlesen, ";")

        ' Header cells are matched by uppercase substring, so a later column containing the same
        ' word overrides an earlier one; SP_Kurs is matched case-sensitively.
        For s = 0 To SpalteZeile.Length - 1

            If InStr(UCase(SpalteZeile(s)), "VORNAME") Then ByPos_Vor = CByte(s)
            If InStr(UCase(SpalteZeile(s)), "NACHNAME") Then ByPos_Na = CByte(s)
            If InStr(UCase(SpalteZeile(s)), "NAMENSZUSATZ") Then ByPos_RefBez = CByte(s)
            If InStr(UCase(SpalteZeile(s)), "GESCHLECHT") Then ByPos_Geschlecht = CByte(s)
            If InStr(UCase(SpalteZeile(s)), "GEBURT") Then ByPos_dtGeb = CByte(s)
            If InStr(UCase(SpalteZeile(s)), "KLASSE") Then ByPos_Klasse = CByte(s)
            If InStr(UCase(SpalteZeile(s)), "POST") Then
            End If
            If InStr(UCase(SpalteZeile(s)), "ORTSNAME") Then
            End If
            If SpalteZeile(s).Contains("SP_Kurs") Then ByPos_Kurs = CByte(s)

        Next s

        If ByPos_RefBez < 99 Then flagRefBez = True
        If ByPos_Kurs < 99 Then flagKursnr = True

        Do Until SR.EndOfStream

            Anz_belegt += 1
            ZeileEinlesen = SR.ReadLine()
            If Len(ZeileEinlesen) < 10 Then Exit Do
            SpalteZeile = Split(ZeileEinlesen, ";")
            byGeschl = 0
            ' This estimate reads fixed columns 0, 1, 2 and 4 regardless of the header positions;
            ' a gender cell containing M gives digit 1, anything else 0.
            If UCase(SpalteZeile(4)).Contains("M") Then byGeschl = 1
            strNr = byGeschl & SpalteZeile(0) & SpalteZeile(1) & SpalteZeile(2)

            For iNr = 0 To DSA.maxDimDaten
                If strNr = Erwerber(iNr).byGeschlecht & Erwerber(iNr).Nachname & Erwerber(iNr).Vorname &
                   Erwerber(iNr).dtGeburt.ToString.Substring(0, 10) Then
                    anANmeld += 1
                End If
            Next
        Loop

        SR.Close()

        ' More slots are requested only when the lines exceed both the matched count and the free
        ' slots. Example: 120 lines, 100 matched and 15 free pass 105.
        If Anz_belegt > anANmeld AndAlso Anz_belegt > AnzahlneueDS_NochNichtImGrid Then
            ClassProgs.NeueDS_vorbereiten(Anz_belegt - AnzahlneueDS_NochNichtImGrid)
        End If

        For iNr = 0 To DSA.maxDimDaten
            akInaktiv(iNr) = False
            ' Teachers are pre-flagged, so they are never matched to a pupil line and never marked
            ' "abgegangen".
            If UCase(Erwerber(iNr).Sparte).Contains("LEHRER") Or
               UCase(Erwerber(iNr).Gruppe1).Contains("LEHRER") Or
               UCase(Erwerber(iNr).Gruppe2).Contains("LEHRER") Then
                akInaktiv(iNr) = True
            End If
        Next

        ProgBar1.Visible = True
        ProgBar2.Visible = True
        ProgBar1.Minimum = 0
        ProgBar2.Minimum = 0
        ' Anz_belegt becomes Value before each line is length-checked, so a trailing short line
        ' needs one step beyond the counted lines.
        ProgBar1.Maximum = AnzahlneueDS + 1
        ProgBar1.Value = 0

        SR = My.Computer.FileSystem.OpenTextFileReader(strPfadZiel, Encoding.UTF8)

        Anz_belegt = 0
        anANmeld = 0
        strPfadProtZuJung = ProgVariablen.PfadDaten & "Protokoll falsches Alter" & "_" & DSA.akt_Jahr & ".txt"

        ' Protocols are overwritten on each run, named with the current year, and start with a
        ' title line.
        ProtZuJung = My.Computer.FileSystem.OpenTextFileWriter(strPfadProtZuJung, False, Encoding.UTF8)
        ProtZuJung.WriteLine("falsches Alter")

        strPfadProtNeuerDS = ProgVariablen.PfadDaten & "Protokoll neue Schüler" & "_" & DSA.akt_Jahr & ".txt"

        ProtNeuerDS = My.Computer.FileSystem.OpenTextFileWriter(strPfadProtNeuerDS, False, Encoding.UTF8)
        ProtNeuerDS.WriteLine("neue Schüler")

        strPfadProtKndereignungAk = ProgVariablen.PfadDaten & "Protokoll Klassenwechsel" & "_" & DSA.akt_Jahr & ".txt"
        ProtKndereignungAk = My.Computer.FileSystem.OpenTextFileWriter(strPfadProtKndereignungAk, False, Encoding.UTF8)
        ProtKndereignungAk.WriteLine("Klassenwechsel")

        ZeileEinlesen = SR.ReadLine()
        SpalteZeile = Split(ZeileEinlesen, ";")

        ' Any error, such as an unparsable date or a line with fewer columns than a header
        ' position, closes the reader and all three protocols, then propagates.
        Try
        Do Until SR.EndOfStream

            Anz_belegt += 1
            ProgBar1.Value = Anz_belegt
            Application.DoEvents()

            ZeileEinlesen = SR.ReadLine()
            If Len(ZeileEinlesen) < 10 Then Exit Do

            SpalteZeile = Split(ZeileEinlesen, ";")

            strNa = Trim(SpalteZeile(ByPos_Na))
            strVor = Trim(SpalteZeile(ByPos_Vor))

            If flagRefBez Then
                strRefBez = Trim(SpalteZeile(ByPos_RefBez))
                ' A name addition longer than one character is appended to the first name, so it
                ' also becomes part of the match key.
                If Len(strRefBez) > 1 Then strVor = strVor & " " & strRefBez
            End If

            dtGeb = CDate(SpalteZeile(ByPos_dtGeb))

            strSpa = Trim(SpalteZeile(ByPos_Klasse))
            strGeschl = Trim(SpalteZeile(ByPos_Geschlecht))

            If flagKursnr Then
                strGr1Schüler = Trim(SpalteZeile(ByPos_Kurs))

            End If

            ' Age is the year difference only, so a birth on 12.11.2017 with akt_Jahr 2024 gives
            ' 7.
            PosAlter = DSA.akt_Jahr - dtGeb.Year

            '############################## Protokoll zu jung
            If PosAlter < 6 Then
                ProtZuJung.WriteLine(iNr & " zu jung: " & strNa & ", " & strVor & "  " & PosAlter & " Jahre alt")
                flag_Alter_zuJung = True
            End If

            '--------------------------------
            If strAbkz_Schulname <> "" Then strSpa = strAbkz_Schulname & " " & strSpa
            '--------------------------------

            byGeschl = 0
            If UCase(strGeschl).Contains("M") Then byGeschl = 1
            ' Example in a dd.MM.yyyy culture: male Müller, Jan, born 05.06.2012, gives
            ' "1MüllerJan05.06.2012".
            strNr = byGeschl & strNa & Replace(strVor, ",", "") & dtGeb

            ' True means no existing record has been found yet, so a new one will be created.
            flagDOD = True

            For iNr = 0 To DSA.maxDimDaten
                With Erwerber(iNr)
                    ' Skipping flagged records lets each existing record be claimed by at most one
                    ' import line.
                    If Not Erwerber(iNr).Nachname = "|" And akInaktiv(iNr) = False Then

                        flagDOD = True
                        iNrSchülerfile = .byGeschlecht & .Nachname & Replace(.Vorname, ",", "") &
                                                    .dtGeburt.ToString.Substring(0, 10)
                        If strNr = iNrSchülerfile Then
                            flagDOD = False
                            akInaktiv(iNr) = True
                            ' Without a school name, the class lives in Sparte and the optional
                            ' course in Gruppe1. A class change is written to Bemerkung as old and
                            ' new class plus today's date, and logged.
                            If strSchulname = "" Then

                                If Not Erwerber(iNr).Sparte = strSpa Then
                                    .Bemerkung = "* von " & .Sparte & " nach " & strSpa & "  " &
                                                 Date.Now.ToShortDateString
                                    ProtKndereignungAk.WriteLine(iNr & " " & .Nachname & ", " &
                                                        .Vorname & "  " & .Bemerkung)
                                    AnzNeueDS_Kndereignung_Ak += 1
                                End If

                                .Sparte = strSpa
                                If flagKursnr Then .Gruppe1 = strGr1Schüler
                                Exit For

                            End If

                            ' With a school name, the class lives in Gruppe2 and Gruppe1 is
                            ' overwritten with the school name.
                            If Not .Gruppe2 = strSpa Then
                                .Bemerkung = "* von " & .Gruppe2 & " nach " & strSpa & "  " &
                                             Date.Now.ToShortDateString
                                ProtKndereignungAk.WriteLine(iNr & " " & .Nachname & ", " &
                                                             .Vorname & "  " & .Bemerkung)
                                AnzNeueDS_Kndereignung_Ak += 1
                            End If

                            .Gruppe1 = strSchulname
                            .Gruppe2 = strSpa

                            Exit For

                        End If

                    End If

                End With
            Next

            ' This rescans every record, including teachers, placeholders and claimed ones. An
            ' identical key only beeps and suppresses the insert, so a pupil listed twice in the
            ' file is added once.
            If flagDOD Then
                For s = 0 To DSA.maxDimDaten

                    If strNr = Erwerber(s).byGeschlecht & Erwerber(s).Nachname & Replace(Erwerber(s).Vorname, ",", "") &
                            Erwerber(s).dtGeburt.ToString.Substring(0, 10) Then
                        Beep()
                        flagDOD = False
                        Exit For
                    End If

                Next
            End If

            '-------------------- neuen DS anhängen
            If flagDOD Then

                ' Only indices up to maxDimDaten - 1 are searched, and the chosen slot is reset to
                ' defaults before it is filled.
                neuePosND = DSA.maxDimDaten - 1
                For iNr = 0 To neuePosND
                    If Erwerber(iNr).Nachname = "|" And Not Erwerber(iNr).flag_DS_gelöscht Then
                        Call ClassDSA.Erwerber_Default_setzen(iNr)
                        akInaktiv(iNr) = False 'neuer Schüler = derzeit aktiv(iNr)
                        Exit For
                    End If
                Next

                With Erwerber(iNr)

                    If strSchulname <> "" Then
                        .Gruppe1 = strSchulname
                        .Gruppe2 = strSpa
                    Else
                        .Sparte = strSpa
                        .Gruppe1 = strGr1Schüler
                    End If

                    .byaktiv = 1
                    .Nachname = strNa
                    ' Removing commas keeps the stored first name equal to the comma-free key used
                    ' in matching.
                    If strVor.Contains(",") Then
                        strVor = strVor.Replace(",", "")
                        ProtNeuerDS.WriteLine(iNr & "Im Vornamen " & strVor & "war ein Komma. Es wurde entfernt.")
                    End If
                    .Vorname = strVor

                    .dtGeburt = dtGeb
                    .byGeschlecht = byGeschl

                    .Bemerkung = "* aufgenommen " & Date.Now.ToShortDateString

                    ClassDSA.Sportwerte_Default_setzen(iNr, 9)

                    ZeileEinlesen = dtGeb
                    ' The year is taken from position 6 of the date text, which assumes a
                    ' dd.MM.yyyy form.
                    PosAlter = DSA.akt_Jahr - CInt(ZeileEinlesen.Substring(6))
                    If PosAlter < 6 Then
                        ProtZuJung.WriteLine(iNr & " zu jung: " & strNa & ", " & strVor & "  " & .dtGeburt & "  Alter: " & PosAlter & " Jahre alt")
                        flag_Alter_zuJung = True

                        ' Day and month are kept and the year becomes 1900. Example: 15.04.2022
                        ' with akt_Jahr 2024 (age 2) becomes 15.04.1900, age 124, with an internal
                        ' note asking for correction.
                        Erwerber(iNr).dtGeburt = CDate(CStr(Erwerber(iNr).dtGeburt).Substring(0, 6) & "1900")
                        PosAlter = DSA.akt_Jahr - Erwerber(iNr).dtGeburt.Year
                        .Bemerkung_intern = "falsche Geburtsjahr"
                        ProtZuJung.WriteLine("Geburtsdatum auf " & Erwerber(iNr).dtGeburt & " gesetzt. BITTE BERICHTIGEN.")

                    End If

                    .intAlter = PosAlter
                    ' The age group number, and its text (which also depends on gender), come from
                    ' the possibly corrected age.
                    .byAK = ClassDSA.ByAK_feststellen(PosAlter)
                    .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                    If Einstellungen.flag_Neueingabe_Datenweitergabesperre_setzen And .intAlter <= 17 Then
                        .flag_Datenweitergabesperre = True
                    End If
                End With
                ProtNeuerDS.WriteLine(iNr & " " & Erwerber(iNr).Nachname & ", " & Erwerber(iNr).Vorname & " Klasse: " & Erwerber(iNr).Sparte & "  neu aufgenommen")
                anANmeld += 1
                ' Flagging the new record keeps a later identical line from claiming it in the
                ' first scan and keeps it out of "abgegangen".
                akInaktiv(iNr) = True
            End If
            '---------------------

        Loop

        Finally
            SR.Close()
            ProtNeuerDS.Close()
            ProtKndereignungAk.Close()
            ProtZuJung.Close()
        End Try

        ' Saving and rereading brings the files and in-memory data into line before the grid is
        ' rebuilt.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)

        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.DSAEinstellungen_speichern()

        Call GridErwerber_Reset()
        Call GridErwerber_füllen()

        ProgBar2.Visible = False

        ' Empty protocols are deleted; anANmeld was reset before the insert pass, so it counts
        ' only new pupils.
        If AnzNeueDS_Kndereignung_Ak = 0 Then System.IO.File.Delete(strPfadProtKndereignungAk)
        If anANmeld = 0 Then System.IO.File.Delete(strPfadProtNeuerDS)

        '------------------- "flagInaktiv" setzen

        If Kundendaten.byOrgForm = 1 Then

            ' Only in form 1 is the too-young protocol offered or deleted; in other forms it stays
            ' on disk.
            If flag_Alter_zuJung Then
                If MessageBox.Show("Es gibt Schüler:innen, die zu jung sind für das DSA (mindestalter 6 Jahre)." & lf2 &
                                   "Liste anzeigen?",
                                   "Import Schülerdaten",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    ClassProgs.OpenDocument(strPfadProtZuJung, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(strPfadProtZuJung) Then System.IO.File.Delete(strPfadProtZuJung)
            End If

            Anz_belegt = 0
            For iNr = 0 To DSA.maxDimDaten
                ' Any remaining non-placeholder record that is not flagged (not a teacher, not in
                ' the file, not new) is taken to have left the school.
                If akInaktiv(iNr) = False And Erwerber(iNr).Nachname <> "|" Then
                    Erwerber(iNr).Sparte = "abgegangen"
                    Anz_belegt += 1
                End If
            Next
            MsgBox("Funktion beendet." & lf2 & anANmeld & " Schüler sind neu im Programm." & lf2 &
                   AnzNeueDS_Kndereignung_Ak & " haben die Klasse gewechselt." & lf2 &
                   Anz_belegt & " Schüler haben die Schule anscheinend verlassen." & lf2 &
                   "Diese wurden unter ""Sparte"" in ""abgegangen"" gesetzt." & lf2 &
                   "Bitte über ""weitere Funktionen"" eine Datenüberprüfung laufen lassen," & vbLf & "um Probleme zu erkennen." & vbLf & "Diese ""Abgangsklasse"" kann später gelöscht werden.", MsgBoxStyle.Exclamation, strPI)
        Else
            MsgBox("Funktion beendet." & lf2 & anANmeld & " Schüler sind neu im Programm." & lf2 &
                   AnzNeueDS_Kndereignung_Ak & " haben die Klasse gewechselt.",
                   MsgBoxStyle.Exclamation, strPI)
        End If

        With ClassDSA

            ' Saved again because the "abgegangen" changes came after the first save.
            .Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            .Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)

        End With

        With DaGr_Erwerber
            Call GridErwerber_Reset()
            Call GridErwerber_füllen()
            If DSA.belegtDaten > 0 Then
                .Sort(.Columns(Spalte_Grid_erwerber), ListSortDirection.Ascending)
                ' After sorting, iNr takes the first-column value of the current row before
                ' Datensatz_setzen runs.
                iNr = DaGr_Erwerber.Item(0, .CurrentRow.Index).Value
            End If
            Call Datensatz_setzen()
        End With

        ProgBar1.Visible = False

        ' Leaves the import view through the back button's own handler.
        btn_zurück.PerformClick()

    End Sub

#End Region

End Class
