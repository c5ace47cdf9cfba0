' Collects the visible grid rows whose certificates are ready to pass on and writes them into
' three files: a semicolon-separated export file, a readable control file with the same columns,
' and a password-protected zip of the export. It then adds up badge and clasp counts for an e-mail
' text and can also produce a cost note. The single method first scans the grid into a list of
' record indices and asks for a target folder, from which it builds all output paths. It then
' checks each listed record's discipline numbers and dates and writes one line per record to each
' file, stopping the whole run at the first bad record. Each exported record is stamped with
' today's date and marked as ordered, and then Erwerber and Bestellungen are saved. The shared
' Start.DS cursor moves through the list and is set back to its earlier value at the end.
Option Strict Off
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Partial Public Class ClsDSA

    ''' <summary>
    ''' Organisation, VNr, ID and byOrgForm feed the export header, the file names and the e-mail
    ''' text. In the Plus version Organisation also decides which records get written, by comparing
    ''' it with each record's Sparte. Exits between the record scan and the opening of the files
    ''' press the grid reset button. The one exception is a cancelled folder dialog in the Plus
    ''' version, which jumps straight to l1 without a reset.
    ''' </summary>
    Public Sub Urkundendatei_erstellen_DOSB(Organisation As String, VNr As String, ID As Integer, byOrgForm As Byte)
        '19.08.2015
        If Start.flag_Vollversion = False Then
            MsgBox("Diese Funktion ist in der DEMO-Version gesperrt.", vbExclamation, Start.strPI)
            Exit Sub
        End If
        '*********************************************************************************
        '  Disziplinennummern aus Deutsches Sportabzeichen e.V. kommend
        '  Ausdauerdisziplinen beginnen mit 1; Laufen  1xx;  Schwimmen  2xx;  Rad 3xx;
        '         im DOSB System alle mit V..., also V1xx bei 3Kpf.Nr.    V101, V102  usw.
        '  Kraft beginnen ab 2xx  Alle Disziplinen  2xx
        '                       DOSB alle mit V..., also V2xx bei 3Kpf.Nr.    V201, V202  usw.
        '  Schnelligkeit 3xx ; Sprinten 301, 302, 303  Sprung und Stöße 311 - 329
        '            DOSB alle mit V..., also 301, 302, 303  bei 3Kpf.Nr.   V301, V302  usw.
        '  Koordination 4XX; Werfen, Staffel, Geschicklichkeitsparcour 4xx
        '        DOSB alle mit V..., also V401, V4102  usw.
        '*********************************************************************************
        If Start.Einstellungen.LogIn = True And Start.flag_Supernutzer = False Then
            MsgBox("Sie haben keine Berechtigung zur Erstellung" & Start.lf2 & " - einer Urkundendatei" & vbLf &
                   " - Einzelprüfkarte" & vbLf & " - Gruppenprüfkarte" & Start.lf2 & "Wenden Sie sich an Ihren Programmadministrator.", vbExclamation, Start.strPI)
            Exit Sub
        End If
        Dim strOrgForm As String = ""
        If byOrgForm = 0 Then strOrgForm = "A"
        If byOrgForm = 1 Then strOrgForm = "B"
        If byOrgForm = 2 Then strOrgForm = "C"
        If byOrgForm = 3 Then strOrgForm = "D"
        If byOrgForm = 4 Then strOrgForm = "E"
        If byOrgForm = 5 Then strOrgForm = "F"
        If byOrgForm = 6 Then strOrgForm = "G"
        If byOrgForm = 7 Then strOrgForm = "H"
        If byOrgForm = 8 Then strOrgForm = "I"
        ' Start.DS is the shared current-record index that the Start.Erwerber and Start.Sportwerte
        ' lookups rely on. Its value is saved here so it can be put back after the scan and again
        ' at the very end of the run.
        Dim alter_DS As Integer = Start.DS
        Dim Pfad_Kontrolldatei As String
        Dim flag_erlaubt As Boolean
        Dim strDateiname As String
        Dim List_DS As New List(Of Integer)
        ' Only rows that are visible under the grid's current filter count, and each row's xDSNr
        ' cell gives the record index. A record qualifies only if all of these hold: it is not
        ' locked, its certificate level is 1 to 3, its swim proof flag is 1, sharing is not
        ' blocked, no improvement is pending, and it has neither a print date nor an export date.
        ' The export stamp set after writing is what keeps a record from being exported twice.
        For i As Integer = 0 To My.Forms.frm_Status.DaGr_Erwerber.RowCount - 1
            If My.Forms.frm_Status.DaGr_Erwerber.Rows(i).Visible = True Then
                Start.DS = My.Forms.frm_Status.DaGr_Erwerber("xDSNr", i).Value
                With Start.Erwerber(Start.DS)
                    If .byGesperrt = 0 And
                    .byUrkunde > 0 And .byUrkunde < 4 And
                    .bySchwimmnachweisOK = 1 And Not .flag_Datenweitergabesperre And
                    .flag_verbessern = False And .dtUrkundegedruckt = Nothing And
                    .dtUrkundendatei_geschrieben = Nothing Then
                        List_DS.Add(Start.DS)
                    End If
                End With
            End If
        Next
        ' Puts the cursor back right after the scan, because the dialogs that follow may exit
        ' early.
        Start.DS = alter_DS
        ' lgUrkunden is a class field that the e-mail summary reads later. It counts every listed
        ' record, including any that the Plus version skips below because their Sparte does not
        ' match.
        lgUrkunden = List_DS.Count
        If lgUrkunden = 0 Then
            MessageBox.Show("Es gibt keine Erwerber mit Urkunden zur Weitergabe." & Start.lf2 &
                            "Funktion wird abgebrochen", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            My.Forms.frm_Status.btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        '*************************************************************************************************
        If FuncUrkundendatei_Abzeichen_ermitteln() Then
            My.Forms.frm_Status.btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        '**************************************************************************************************
        If MessageBox.Show("Das Programm erstellt eine verschlüsselte .zip Datei" & vbLf &
                           "zur Weitergabe per Mail." & Start.lf2 &
                           "und eine offene .csv Datei" & vbLf &
                           "zum Importieren direkt in das ""DSA-digital""," & vbLf &
                           "wenn Sie dazu die Berechtigung haben" & Start.lf2 &
                           "und eine offene .csv Kontrolldatei für Sie zur Kontrolle," & vbLf &
                           "welche Daten in der Urkundendatei sind" & Start.lf2 &
                        "Die Dateinamen werden automatisch generiert." & Start.lf2 &
                        "DER DATEINAME DARF NICHT VERÄNDERT WERDEN!" & Start.lf2 &
                        "Weitere Informationen in der Hilfe." & Start.lf2 &
                        "Wählen Sie nun das Verzeichnis oder Speichermedium, in dem die Dateien gespeichert werden sollen." & Start.lf2 &
                        "Funktion fortführen?", "Programmhinweis Urkundendatei",
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0,
                           Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "74") = DialogResult.Cancel Then
            My.Forms.frm_Status.btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        Dim Datum_Anzeige As String
        Dim Org_Bezeichnung As String
        '===============================================================================
        If Start.flag_PlusVersion = False Then
            With My.Forms.frm_Dateneingabe.FolderBrowserDialog1
                .ShowDialog()
                If .SelectedPath = "" Then
                    My.Forms.frm_Status.btn_Reset_Grid_Erwerber.PerformClick()
                    Exit Sub
                Else
                    If Not .SelectedPath.EndsWith("\") Then .SelectedPath += "\"
                End If
                ' The name built here from the club number and Org_Bezeichnung is replaced by the
                ' assignments that follow. Only the last assignment decides the file names.
                ' Org_Bezeichnung itself is only set much further down.
                If Start.strSuchbegriff_Filter = "" Then
                    strDateiname = CStr(Start.DSA.akt_Jahr) & "-" & CStr(System.DateTime.Today.Month) & "-" & CStr(System.DateTime.Today.Day) &
                                      "_" & Start.Kundendaten.Vereinsnummer & "_" & Org_Bezeichnung & ".csv"
                Else
                    strDateiname = CStr(Start.DSA.akt_Jahr) & "-" & CStr(System.DateTime.Today.Month) & "-" & CStr(System.DateTime.Today.Day) &
                                     "_" & Start.Kundendaten.Vereinsnummer & "_" & Org_Bezeichnung & "_" & Start.strSuchbegriff_Filter & ".csv"
                End If
                ' Its value is replaced straight away by the branch below, which takes
                ' organisation and number from Kundendaten instead of from the parameters.
                strDateiname = Organisation & "_" & ID & "_" & CStr(Start.DSA.akt_Jahr) & "-" & CStr(DateTime.Today.Month) & "-" & CStr(DateTime.Today.Day) & ".csv"
                ' The pattern is organisation, DOSB number, working year, then today's month and
                ' day without zero padding, plus the filter term when one is set. For example,
                ' "Club_4711_2015-8-19.csv", or "Club_4711_2015-8-19_Jugend.csv" under the filter
                ' "Jugend". The year comes from akt_Jahr, not from today's date.
                If Start.strSuchbegriff_Filter = "" Then
                    strDateiname = Start.Kundendaten.Organisation & "_" & CStr(Start.Kundendaten.IDNrDOSB) & "_" & CStr(Start.DSA.akt_Jahr) & "-" & CStr(DateTime.Today.Month) & "-" & CStr(DateTime.Today.Day) & ".csv"
                Else
                    strDateiname = Start.Kundendaten.Organisation & "_" & CStr(Start.Kundendaten.IDNrDOSB) & "_" & CStr(Start.DSA.akt_Jahr) & "-" & CStr(DateTime.Today.Month) & "-" & CStr(DateTime.Today.Day) & "_" & Start.strSuchbegriff_Filter & ".csv"
                End If
                ' Characters that do not belong in a file name are replaced before the name is
                ' joined to the folder.
                strDateiname = Start.ClassProgs.FuncSonderzeichen_für_Dateinamen_austauschen(strDateiname)
                ' Pfad_Kostennote briefly holds the bare folder and is then overwritten with the
                ' full PDF path.
                Start.Pfad_Kostennote = .SelectedPath

                ' All three files share the base name and differ only in prefix. "Export_" marks
                ' the file to hand on, "Kontroll-Urkundendatei_" the readable check copy, and
                ' "Kostennote_" the cost note, whose .csv ending is switched to .pdf.
                Start.Pfad_Urkundendatei = .SelectedPath + "Export_" + strDateiname
                Start.Pfad_Kostennote = .SelectedPath + "Kostennote_" + strDateiname
                Start.Pfad_Kostennote = Start.Pfad_Kostennote.Replace(".csv", ".pdf")
                Pfad_Kontrolldatei = .SelectedPath + "Kontroll-Urkundendatei_" + strDateiname

            End With
        Else
            With My.Forms.frm_Einstellungen.FolderBrowserDialog1
                .ShowDialog()
                If .SelectedPath = "" Then GoTo l1
                If Not .SelectedPath.EndsWith("\") Then .SelectedPath += "\"

                ' The Plus version names the files from the Organisation and ID parameters and
                ' leaves out the filter term. For example, "Halle_12_2015-8-19.csv" becomes
                ' "Export_Halle_12_2015-8-19.csv" in the chosen folder.
                strDateiname = Organisation & "_" & ID & "_" & CStr(Start.DSA.akt_Jahr) & "-" & CStr(DateTime.Today.Month) & "-" & CStr(DateTime.Today.Day) & ".csv"
                strDateiname = Start.ClassProgs.FuncSonderzeichen_für_Dateinamen_austauschen(strDateiname)
                Start.Pfad_Urkundendatei = .SelectedPath + "Export_" + strDateiname
                Pfad_Kontrolldatei = .SelectedPath + "Kontroll-Urkundendatei_" + strDateiname

                ' As in the other branch, the folder value is overwritten at once by the full
                ' cost-note path. The export path is assigned again with the same value.
                Start.Pfad_Kostennote = .SelectedPath

                Start.Pfad_Urkundendatei = .SelectedPath + "Export_" + strDateiname
                Start.Pfad_Kostennote = .SelectedPath + "Kostennote_" + strDateiname
                Start.Pfad_Kostennote = Start.Pfad_Kostennote.Replace(".csv", ".pdf")
            End With
        End If

        strDateiname = Start.ClassProgs.FuncSonderzeichen_für_Dateinamen_austauschen(strDateiname) 'Nach Sonderzeichen durchsuchen
        '========================================================
        Dim Antwort As DialogResult
        ' An existing control file under today's name marks an earlier run. Yes keeps the old
        ' files by putting "-minute-second" in front of the four-character extension of all three
        ' paths; for example, at 14:07:42 "…2015-8-19.csv" becomes "…2015-8-19-7-42.csv". No keeps
        ' the paths, so the writers below overwrite both files, because they open without append.
        ' Cancel ends the run.
        If System.IO.File.Exists(Pfad_Kontrolldatei) Then
            Beep()
            Antwort = MessageBox.Show("WICHTIG   WICHTIG   WICHTIG" & Start.lf2 &
                               "Sie haben heute bereits mindestens eine Urkundendatei erstellt." & Start.lf2 &
                               Start.Pfad_Urkundendatei & Start.lf2 &
                               "Wählen Sie bitte:" & Start.lf2 &
                              """JA"" es wird eine neue Datei erstellt." & Start.lf2 &
                              """NEIN"" die bestehende Datei wird überschrieben.",
                               Start.strPI, MessageBoxButtons.YesNoCancel,
                               MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If Antwort = DialogResult.Cancel Then
                My.Forms.frm_Status.btn_Reset_Grid_Erwerber.PerformClick()
                Exit Sub
            ElseIf Antwort = DialogResult.Yes Then
                Start.Pfad_Urkundendatei = Start.Pfad_Urkundendatei.Substring(0, Start.Pfad_Urkundendatei.Length - 4) & "-" & CStr(System.DateTime.Now.Minute) & "-" & CStr(System.DateTime.Now.Second) & ".csv"
                Pfad_Kontrolldatei = Pfad_Kontrolldatei.Substring(0, Pfad_Kontrolldatei.Length - 4) & "-" & CStr(System.DateTime.Now.Minute) & "-" & CStr(System.DateTime.Now.Second) & ".csv"
                Start.Pfad_Kostennote = Start.Pfad_Kostennote.Substring(0, Start.Pfad_Kostennote.Length - 4) & "-" & CStr(System.DateTime.Now.Minute) & "-" & CStr(System.DateTime.Now.Second) & ".pdf"
            End If
        End If
        ' The zip path is the export path with ".csv" removed and a fixed suffix plus ".zip"
        ' added. strZipDatei is a class field that the zip call after the loop reads.
        strZipDatei = Start.Pfad_Urkundendatei.Replace(".csv", "") & "_+Pelvarel+.zip"
        ' This is the last chance to cancel before files are created. The dialog lists all three
        ' target paths.
        If MessageBox.Show("Die aktuellen Dateien werden nun nach" & Start.lf2 &
                      strZipDatei & Start.lf2 &
                      Start.Pfad_Urkundendatei & Start.lf2 &
                      Pfad_Kontrolldatei &
                      Start.lf2 & "gespeichert." & Start.lf2 &
                      "Funktion fortführen?", Start.strPI,
                      MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            My.Forms.frm_Status.btn_Reset_Grid_Erwerber.PerformClick()
            Exit Sub
        End If
        '=================================================
        Dim swUrkunde As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Start.Pfad_Urkundendatei, False, System.Text.Encoding.UTF8)
        '-------------------------------------------------------------------------------
        Dim Postleitzahl As String = ""
        Dim Ort As String
        Dim StellenOrt As Integer
        ' These working variables are declared outside the loop and keep their values from one
        ' record to the next. Each written record gets them assigned again before its line is
        ' built.
        Dim byAnzahl_Abzeichen As Byte = 0 'Einträge Anzahl abgelegter Sportabzeichen
        Dim Weg As String
        Dim Ausdauer_Wert As String = ""
        Dim Kraft_Wert As String = ""
        Dim Schnelligkeit_Wert As String = ""
        Dim Koordination_Wert As String = ""

        Dim strSex As String
        Dim strDis1 As String
        Dim strDis2 As String
        Dim strDis3 As String
        Dim strDis4 As String
        Dim strDis_Name1 As String
        Dim strDis_Name2 As String
        Dim strDis_Name3 As String
        Dim strDis_Name4 As String
        Dim Geburtsdatum As String
        Dim strSchwimmnachweis_Art As String
        Dim strLetzteUrkunde As String
        '----------------------------------------------
        Dim LSB As String = Start.Kundendaten.LSB
        Dim KSB As String = Start.Kundendaten.KSB
        Dim SSB As String
        Dim LSB_Str As String = ""
        Dim KSB_Str As String = ""
        ' Only the first two characters of LSB and KSB are kept; for LSB 5 the first word of KSB
        ' (the four-digit code) is mapped first.
        SSB = LSB.Substring(0, 2)
        ' In NRW only the first space-separated word of KSB is kept, ready for the code table
        ' below. Everywhere else only the first two characters are kept. For example, "1100 Stadt"
        ' becomes "1100" in NRW, while "12 Kreis" becomes "12" elsewhere.
        If Start.LSBNr = Start.LSB.NRW Then KSB = Split(KSB, " ")(0) Else KSB = Left(KSB, 2)
        If Start.LSBNr = Start.LSB.NRW Then '---------------------------------------------- Nur für NRW!!!!!!!!!!
            ' Maps four-digit NRW district codes to the running numbers 1 to 55 and 60. For
            ' example, "2100" becomes "21" and "1005" becomes "5". A code missing from the table
            ' and longer than two characters falls back to its first two characters, so "2005"
            ' becomes "20". Only exact matches are replaced.
            With Start.Kundendaten
                If KSB = "1001" Then KSB = "1"
                If KSB = "1002" Then KSB = "2"
                If KSB = "1003" Then KSB = "3"
                If KSB = "1004" Then KSB = "4"
                If KSB = "1005" Then KSB = "5"
                If KSB = "1006" Then KSB = "6"
                If KSB = "1007" Then KSB = "7"
                If KSB = "1008" Then KSB = "8"
                If KSB = "1009" Then KSB = "9"
                If KSB = "1010" Then KSB = "10"
                If KSB = "1100" Then KSB = "11"
                If KSB = "1200" Then KSB = "12"
                If KSB = "1300" Then KSB = "13"
                If KSB = "1400" Then KSB = "14"
                If KSB = "1500" Then KSB = "15"
                If KSB = "2001" Then KSB = "16"
                If KSB = "2002" Then KSB = "17"
                If KSB = "2003" Then KSB = "18"
                If KSB = "2004" Then KSB = "19"
                If KSB = "2006" Then KSB = "20"
                If KSB = "2100" Then KSB = "21"
                If KSB = "2200" Then KSB = "22"
                If KSB = "2300" Then KSB = "23"
                If KSB = "2400" Then KSB = "24"
                If KSB = "2500" Then KSB = "25"
                If KSB = "2600" Then KSB = "26"
                If KSB = "2700" Then KSB = "27"
                If KSB = "2800" Then KSB = "28"
                If KSB = "3001" Then KSB = "29"
                If KSB = "3002" Then KSB = "30"
                If KSB = "3003" Then KSB = "31"
                If KSB = "3100" Then KSB = "32"
                If KSB = "3200" Then KSB = "33"
                If KSB = "3300" Then KSB = "34"
                If KSB = "3400" Then KSB = "35"
                If KSB = "3500" Then KSB = "36"
                If KSB = "4001" Then KSB = "37"
                If KSB = "4100" Then KSB = "38"
                If KSB = "4200" Then KSB = "39"
                If KSB = "4300" Then KSB = "40"
                If KSB = "4400" Then KSB = "41"
                If KSB = "4500" Then KSB = "42"
                If KSB = "4600" Then KSB = "43"
                If KSB = "5001" Then KSB = "44"
                If KSB = "5002" Then KSB = "45"
                If KSB = "5003" Then KSB = "46"
                If KSB = "5004" Then KSB = "47"
                If KSB = "5005" Then KSB = "48"
                If KSB = "5100" Then KSB = "49"
                If KSB = "5200" Then KSB = "50"
                If KSB = "5300" Then KSB = "51"
                If KSB = "5400" Then KSB = "52"
                If KSB = "5500" Then KSB = "53"
                If KSB = "5600" Then KSB = "54"
                If KSB = "5700" Then KSB = "55"
                If KSB = "6000" Then KSB = "60"
                If KSB.Length > 2 Then KSB = KSB.Substring(0, 2)
            End With
        End If
        '----------------------------------------------------------------------------------------------------
        swUrkunde.WriteLine("3.0;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;")
        swUrkunde.WriteLine("Jahr;LSB-Nr;KSB-NR;ID-Verein;Vereinsnr;Vereinsname;Org-Form;;;;;;;;;;;;;;;;;;;;;;;;;;;;")
        swUrkunde.WriteLine(CStr(Start.DSA.akt_Jahr) & ";" & CStr(Val(Start.Kundendaten.LSB)) & ";" & CStr(Val(KSB)) & ";" & CStr(ID) & ";" & VNr & ";" & Organisation & ";" & strOrgForm & ";;;;;;;;;;;;;;;;;;;;;;;;;;;;")
        '----------------------------------------------------------------------------------------------------
        swUrkunde.WriteLine("ID;Sportler ID;Alte Sportler ID;Geschlecht;Titel;Vorname;Nachname;Geburtsdatum;E-Mail;Behinderungsklasse;Postleitzahl;Ort;Strasse;Anzahl abgelegter Sportabzeichen;Sportabzeichen Jahr;Gesamtergebnis;Disziplin 1 - ID;Disziplin 1 - Datum;Disziplin 1 - Leistung;Disziplin 1 - Ergebnis;Disziplin 2 - ID;Disziplin 2 - Datum;Disziplin 2 - Leistung;Disziplin 2 - Ergebnis;Disziplin 3 - ID;Disziplin 3 - Datum;Disziplin 3 - Leistung;Disziplin 3 - Ergebnis;Disziplin 4 - ID;Disziplin 4 - Datum;Disziplin 4 - Leistung;Disziplin 4 - Ergebnis;Schwimmnachweis;Ende Gueltigkeitsjahr Schwimmnachweis;")
        ' The control file gets a free-form first line with year, ID, club number and the full LSB
        ' and KSB text. Its column header matches the export, except that discipline names replace
        ' discipline IDs.
        Dim swUrkunde_mit_Disziplin As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad_Kontrolldatei, False, System.Text.Encoding.UTF8)
        swUrkunde_mit_Disziplin.WriteLine(CStr(Start.DSA.akt_Jahr) & ";" & "DOSB-ID " & CStr(ID) & ";" & "VereinsNr.:  " & VNr & ";  " & Start.Kundendaten.LSB & ";  " & Start.Kundendaten.KSB & ";" & Organisation & ";")
        swUrkunde_mit_Disziplin.WriteLine("ID;Sportler ID;Alte Sportler ID;Geschlecht;Titel;Vorname;Nachname;Geburtsdatum;E-Mail;Behinderungsklasse;Postleitzahl;Ort;Strasse;Anzahl abgelegter Sportabzeichen;Sportabzeichen Jahr;Gesamtergebnis;Disziplin 1 - Name;Disziplin 1 - Datum;Disziplin 1 - Leistung;Disziplin 1 - Ergebnis;Disziplin 2 - Name;Disziplin 2 - Datum;Disziplin 2 - Leistung;Disziplin 2 - Ergebnis;Disziplin 3 - Name;Disziplin 3 - Datum;Disziplin 3 - Leistung;Disziplin 3 - Ergebnis;Disziplin 4 - Name;Disziplin 4 - Datum;Disziplin 4 - Leistung;Disziplin 4 - Ergebnis;Schwimmnachweis;Ende Gueltigkeitsjahr Schwimmnachweis;")
        '------------------------------------------------------------------------
        My.Forms.frm_Status.ProgressBar1.Visible = True
        My.Forms.frm_Status.ProgressBar1.Maximum = List_DS.Count
        My.Forms.frm_Status.ProgressBar1.Visible = True
        My.Forms.frm_Status.ProgressBar1.Value = 0
        System.Windows.Forms.Application.DoEvents()
        ' Each pass sets Start.DS to the current index, so that Erwerber(i), Erwerber(Start.DS)
        ' and Sportwerte(Start.DS) all refer to the same record.
        For Each i As Integer In List_DS
            '============================================================================================
            My.Forms.frm_Status.ProgressBar1.Value += 1
            My.Forms.frm_Status.lbl_Anzahl_DS_im_Grid.Text = CStr(My.Forms.frm_Status.ProgressBar1.Value)
            System.Windows.Forms.Application.DoEvents()
            '============================================================================================
            With Start.Erwerber(i)
                '=============================================================================================================================
                '=============================================================================================================================
                Start.DS = i
                ' The non-Plus version writes every listed record. The Plus version writes only
                ' those whose Sparte equals Organisation. Skipped records are neither stamped nor
                ' marked as ordered, but they stay in List_DS and so still count in the e-mail
                ' totals.
                flag_erlaubt = False
                If Start.flag_PlusVersion = False Then
                    flag_erlaubt = True
                Else
                    If .Sparte = Organisation Then flag_erlaubt = True
                End If
                If flag_erlaubt = True Then
                    ' The Ort field is expected to hold "PLZ place". For example, "12345
                    ' Musterstadt" gives the postcode "12345" and the place "Musterstadt", with
                    ' the street taken from Weg. Only the second space-separated word is used, so
                    ' "12345 Bad Musterstadt" gives "Bad". Every other shape falls back to the
                    ' club's postcode and place with an empty street, and StellenOrt counts each
                    ' fallback for the message after the loop.
                    If Len(Start.Erwerber(i).Ort) > 0 Then
                        If .Ort.Contains(" ") Then
                            Dim TmpStrArr() As String = Split(.Ort, " ")
                            If Len(TmpStrArr(0)) = 5 Then
                                ' Val must lie strictly between 1066 and 99998. "01067" passes as
                                ' 1067, while "01066" and "99998" fall back to the club address.
                                If Val(TmpStrArr(0)) > 1066 And Val(TmpStrArr(0)) < 99998 Then
                                    Postleitzahl = TmpStrArr(0)
                                    ' Two spaces in a row, as in "12345  Musterstadt", leave the
                                    ' second word empty, which also triggers the fallback.
                                    If TmpStrArr(1) <> "" Then
                                        Ort = TmpStrArr(1)
                                        Weg = .Weg
                                    Else
                                        Postleitzahl = Start.Kundendaten.PLZ_Verein
                                        Ort = Start.Kundendaten.Ort_Verein
                                        Weg = ""
                                        StellenOrt += 1
                                    End If
                                Else
                                    Postleitzahl = Start.Kundendaten.PLZ_Verein
                                    Ort = Start.Kundendaten.Ort_Verein
                                    Weg = ""
                                    StellenOrt += 1
                                End If
                            Else
                                Postleitzahl = Start.Kundendaten.PLZ_Verein
                                Ort = Start.Kundendaten.Ort_Verein
                                Weg = ""
                                StellenOrt += 1
                            End If
                        Else
                            Postleitzahl = Start.Kundendaten.PLZ_Verein
                            Ort = Start.Kundendaten.Ort_Verein
                            Weg = ""
                            StellenOrt += 1
                        End If
                    End If
                    ' An empty or missing Ort (Len gives 0 for both) skips the parsing above and
                    ' always uses the club address.
                    If Len(Start.Erwerber(i).Ort) = 0 Then ' Wenn ein Eintrag inkorrekt ist.
                        Postleitzahl = Start.Kundendaten.PLZ_Verein
                        Ort = Start.Kundendaten.Ort_Verein
                        Weg = ""
                        StellenOrt += 1
                    End If
                    '-----------------------------------------------------------------------------------------------------------
                    If .intAlter > 17 Then
                        byAnzahl_Abzeichen = .byDSAsErw
                    Else
                        byAnzahl_Abzeichen = .byDSAsJug
                    End If
                    '-----------------------------------------------------------------------------------------------------------
                    strSex = "F"
                    If .byGeschlecht = 1 Then strSex = "M"
                    '-----------------------------------------------------------------------------------------------------------
                    strDis1 = CStr(0)
                    strDis2 = CStr(0)
                    strDis3 = CStr(0)
                    strDis4 = CStr(0)
                    ' The raw values loaded here are overwritten by the conversions below. Only a
                    ' value that went through metre-to-centimetre conversion skips the general
                    ' conversion.
                    Ausdauer_Wert = Start.Sportwerte(Start.DS).Wert1
                    Kraft_Wert = Start.Sportwerte(Start.DS).Wert2
                    Schnelligkeit_Wert = Start.Sportwerte(Start.DS).Wert3
                    Koordination_Wert = Start.Sportwerte(Start.DS).Wert4
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    flag_fehler_Sportwerte = False '----------------------------------------------------------------------
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    Dim flagKraft_cm As Boolean = False '-------------------------------------------------------------------
                    Dim flagKoordination_cm As Boolean = False ' -----------------------------------------------------------
                    ' A Kraft or Koordination value ending in "m" goes through the
                    ' metre-to-centimetre conversion, and its flag keeps the general conversion
                    ' from replacing the result. Ausdauer and Schnelligkeit always take the
                    ' general conversion.
                    If Right(Start.Sportwerte(Start.DS).Wert2, 1) = "m" Then ' ---------------------------------------
                        Kraft_Wert = Start.ClassDSA.FuncWerte_Meter_nach_Zentimeter_wandeln(Start.Sportwerte(Start.DS).Wert2) ' Meter in Zentimeter umwandeln.
                        flagKraft_cm = True
                    End If
                    If Right(Start.Sportwerte(Start.DS).Wert4, 1) = "m" Then '---------------------------------------
                        Koordination_Wert = Start.ClassDSA.FuncWerte_Meter_nach_Zentimeter_wandeln(Start.Sportwerte(Start.DS).Wert4) ' Meter in Zentimeter umwandeln.
                        flagKoordination_cm = True
                    End If
                    '-------------------------------------------------------------------------------------------------------
                    Ausdauer_Wert = Start.ClassDSA.FuncWertevonDSAnachDOSBwandeln(Start.Sportwerte(Start.DS).Wert1)
                    If flagKraft_cm = False Then
                        Kraft_Wert = Start.ClassDSA.FuncWertevonDSAnachDOSBwandeln(Start.Sportwerte(Start.DS).Wert2)
                    End If
                    Schnelligkeit_Wert = Start.ClassDSA.FuncWertevonDSAnachDOSBwandeln(Start.Sportwerte(Start.DS).Wert3)
                    If flagKoordination_cm = False Then
                        Koordination_Wert = Start.ClassDSA.FuncWertevonDSAnachDOSBwandeln(Start.Sportwerte(Start.DS).Wert4)
                    End If
                    '-----------------------------------------------------------------------------------------------------------
                    strDis_Name1 = Start.Sportwerte(Start.DS).Disziplin1
                    strDis_Name2 = Start.Sportwerte(Start.DS).Disziplin2
                    strDis_Name3 = Start.Sportwerte(Start.DS).Disziplin3
                    strDis_Name4 = Start.Sportwerte(Start.DS).Disziplin4
                    strDis1 = Start.Sportwerte(Start.DS).intDisziplinNr1.ToString
                    strDis2 = Start.Sportwerte(Start.DS).intDisziplinNr2.ToString
                    strDis3 = Start.Sportwerte(Start.DS).intDisziplinNr3.ToString
                    strDis4 = Start.Sportwerte(Start.DS).intDisziplinNr4.ToString
                    '=====================================================================================================================================

                    If strDis1 = 0 Or strDis2 = 0 Or strDis3 = 0 Or strDis4 = 0 Then
                        Beep()
                        MessageBox.Show("Da ist was nicht In Ordnung." & Start.lf2 &
                                        "bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                                        "Disziplinennummern dürfen nicht null sein." & Start.lf2 &
                                        strDis_Name1 & " = " & strDis1 & vbLf &
                                        strDis_Name2 & " = " & strDis2 & vbLf &
                                        strDis_Name3 & " = " & strDis3 & vbLf &
                                        strDis_Name4 & " = " & strDis4 & vbLf &
                                        "Dies ist ein schwerer Fehler" & Start.lf2 &
                                        "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        swUrkunde.Close()
                        swUrkunde_mit_Disziplin.Close()
                        Datum_Urkundendatei_löschen()
                        Exit Sub
                    End If
                    ' Each group accepts its hundred block or its thousand block: Ausdauer 100–199
                    ' or 1000–1999, Kraft 200–299 or 2000–2999, and so on. For example, Ausdauer
                    ' 105 and 1203 pass, but 205 aborts. Records already written in this run keep
                    ' their lines and their in-memory stamps.
                    If (strDis1 >= 100 And strDis1 <= 199) = False And (strDis1 >= 1000 And strDis1 <= 1999) = False Then
                        Beep()
                        MessageBox.Show("Da ist was nicht In Ordnung." & Start.lf2 &
                                    "bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                                    "ist für Gruppe ""Ausdauer""" & strDis_Name1 & vbLf &
                                    "eine falsche Disziplinennummern:  " &
                                    strDis1 & Start.lf2 &
                                    "Dies ist ein schwerer Fehler. Bitte prüfen." & Start.lf2 &
                                    "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        swUrkunde.Close()
                        swUrkunde_mit_Disziplin.Close()
                        Datum_Urkundendatei_löschen()
                        Exit Sub
                    End If
                    If (strDis2 >= 200 And strDis2 <= 299) = False And (strDis2 >= 2000 And strDis2 <= 2999) = False Then
                        Beep()
                        MessageBox.Show("Da ist was nicht In Ordnung." & Start.lf2 &
                                        "bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                                        "ist für Gruppe ""Kraft""" & strDis_Name2 & vbLf &
                                        "eine falsche Disziplinennummern: " & strDis2 & Start.lf2 &
                                        "Dies ist ein schwerer Fehler. Bitte prüfen." & Start.lf2 &
                                        "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        swUrkunde.Close()
                        swUrkunde_mit_Disziplin.Close()
                        Datum_Urkundendatei_löschen()
                        Exit Sub
                    End If
                    If (strDis3 >= 300 And strDis3 <= 399) = False And (strDis3 >= 3000 And strDis3 <= 3999) = False Then
                        Beep()
                        MessageBox.Show("Da ist was nicht In Ordnung." & Start.lf2 &
                            "bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                            "ist für Gruppe ""Schnelligkeit""" & strDis_Name3 & Start.lf2 &
                            "eine falsche Disziplinennummern: " & strDis3 & Start.lf2 &
                            "Dies ist ein schwerer Fehler. Bitte prüfen." & Start.lf2 &
                            "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        swUrkunde.Close()
                        swUrkunde_mit_Disziplin.Close()
                        Datum_Urkundendatei_löschen()
                        Exit Sub
                    End If
                    If (strDis4 >= 400 And strDis4 <= 499) = False And (strDis4 >= 4000 And strDis4 <= 4999) = False Then
                        Beep()
                        MessageBox.Show("Da ist was nicht In Ordnung." & Start.lf2 &
                                    "bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                                    "ist für Gruppe ""Koordination""" & strDis_Name4 & Start.lf2 &
                                    "eine falsche Disziplinennummern: " & strDis4 & Start.lf2 &
                                    "Dies ist ein schwerer Fehler. Bitte prüfen." & Start.lf2 &
                                    "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        swUrkunde.Close()
                        swUrkunde_mit_Disziplin.Close()
                        Datum_Urkundendatei_löschen()
                        Exit Sub
                    End If
                    ' Each Abnahmedatum field is completed with the working year before the check,
                    ' so a value such as "19.08." becomes "19.08.2015". IsDate parses with the
                    ' current culture, and the same joined text goes into both files.
                    If Not IsDate(Start.Sportwerte(Start.DS).Abnahmedatum1 & CStr(Start.DSA.akt_Jahr)) Or Not IsDate(Start.Sportwerte(Start.DS).Abnahmedatum2 & CStr(Start.DSA.akt_Jahr)) Or
                    Not IsDate(Start.Sportwerte(Start.DS).Abnahmedatum3 & CStr(Start.DSA.akt_Jahr)) Or Not IsDate(Start.Sportwerte(Start.DS).Abnahmedatum4 & CStr(Start.DSA.akt_Jahr)) Then
                        Beep()
                        MessageBox.Show("Da stimmt ein Abnahmedatum nicht." & Start.lf2 &
                                        "Bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                                        "Dies ist ein schwerer Fehler" & Start.lf2 &
                                        "Bitte berichtigen." & Start.lf2 &
                                        "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        swUrkunde.Close()
                        swUrkunde_mit_Disziplin.Close()
                        Datum_Urkundendatei_löschen()
                        Exit Sub
                    End If
                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    Select Case Int(strDis1)
                        Case 150 To 199
                            strDis_Name1 = Start.Sportwerte(Start.DS).Disziplin1
                            strDis1 = "V" & strDis1
                            Ausdauer_Wert = "X"
                    End Select
                    Select Case Int(strDis2)
                        Case 250 To 299
                            strDis_Name2 = Start.Sportwerte(Start.DS).Disziplin2
                            strDis2 = "V" & strDis2
                            Kraft_Wert = "X"
                    End Select
                    Select Case Int(strDis3)
                        Case 350 To 399
                            strDis_Name3 = Start.Sportwerte(Start.DS).Disziplin3
                            strDis3 = "V" & strDis3
                            Schnelligkeit_Wert = "X"
                    End Select
                    Select Case Int(strDis4)
                        Case 450 To 499
                            strDis_Name4 = Start.Sportwerte(Start.DS).Disziplin4
                            strDis4 = "V" & strDis4
                            Koordination_Wert = "X"
                    End Select
                    '*************************************************************************************************************************************************************************
                    Dim Datum_Stufe1 As String = Start.Erwerber(Start.DS).letzteUrkNr
                    If Len(Datum_Stufe1) > 5 Then
                        Dim TmpStrArr() As String = Split(Datum_Stufe1, "/")
                        Datum_Stufe1 = "20" & TmpStrArr(0).Substring(4, 2) & "-" & TmpStrArr(0).Substring(2, 2) & "-" & TmpStrArr(0).Substring(0, 2)
                    End If
                    ' Only texts longer than eight characters are mapped to a fixed wording, and
                    ' the first keyword that matches wins, so the order of tests matters. For
                    ' example, "Schwimmen 200m 11min" matches "11min" before "Schwimmen 200m" is
                    ' tested. Text that matches nothing becomes "Schwimmen 200m", and shorter
                    ' texts pass through unchanged. The control file writes the original trimmed
                    ' text instead.
                    strSchwimmnachweis_Art = Trim(Start.Erwerber(Start.DS).Schwimmnachweis_Art)
                    If strSchwimmnachweis_Art <> "" And Len(strSchwimmnachweis_Art) > 8 Then
                        If strSchwimmnachweis_Art.Contains("11min") Then
                            strSchwimmnachweis_Art = ">= 12 Jahre 200m In max. 11 min"
                        ElseIf strSchwimmnachweis_Art.Contains("Zeitlimit") Then
                            strSchwimmnachweis_Art = "<12 Jahren: 50 m ohne Zeitlimit"
                        ElseIf strSchwimmnachweis_Art.Contains("Rettung") Then
                            strSchwimmnachweis_Art = "Deutschen Rettungsschwimmabzeichens"
                        ElseIf strSchwimmnachweis_Art.Contains("Kleider") Then
                            strSchwimmnachweis_Art = "100 m Kleiderschwimmen in max. 4 min"
                        ElseIf strSchwimmnachweis_Art.Contains("Tria") Then
                            strSchwimmnachweis_Art = "Deutschen Triathlon-Abzeichens"
                        ElseIf strSchwimmnachweis_Art.Contains("Schwimmabzeichen") Or strSchwimmnachweis_Art.Contains("Jugend") Then
                            strSchwimmnachweis_Art = "Deutschen Schwimmabzeichen"
                        ElseIf strSchwimmnachweis_Art.Contains("25m") Then
                            strSchwimmnachweis_Art = "Schnelligkeit min. Bronze"
                        ElseIf strSchwimmnachweis_Art.Contains("Schwimmen 200m") Or strSchwimmnachweis_Art.Contains("400m") Or strSchwimmnachweis_Art.Contains("800m") Then
                            strSchwimmnachweis_Art = "Ausdauer durchgeführt"
                        Else
                            strSchwimmnachweis_Art = "Schwimmen 200m"
                        End If
                    End If
                    ' CStr formats the birth date with the current culture's short date pattern.
                    Geburtsdatum = CStr(Start.Erwerber(Start.DS).dtGeburt)
                    ' Split on an empty string returns one empty element, so strArr(0) exists even
                    ' when letzteUrkunde is blank.
                    Dim strArr() As String = Split(.letzteUrkunde, " ")
                    strLetzteUrkunde = strArr(0)
                    ' Takes the text for the customer's organisation form and drops its first two
                    ' characters. For example, a value such as "A Verein" becomes "Verein" and
                    ' then "Sportverein". Substring throws if that text has fewer than two
                    ' characters.
                    Dim strOrgArt As String = Start.strOrgFormBezeichnung(Start.Kundendaten.byOrgForm).Substring(2)
                    If strOrgArt = "Verein" Then
                        strOrgArt = "Sportverein"
                    ElseIf strOrgArt.Contains("Betriebs") Or strOrgArt.Contains("Bereiche") Or strOrgArt.Contains("sonstiges") Then
                        strOrgArt = "Sonstige"
                    End If
                End If
                '=============================================================================================================================
                '=============================================================================================================================
                If flag_erlaubt = False Then Continue For
                ' strID_DOSB fills the "Sportler ID" column. intID_DOSB fills "Alte Sportler ID"
                ' only when it is positive; otherwise that column is left empty.
                Dim sDOSBId As String
                Try
                    If Start.Erwerber(i).intID_DOSB > 0 Then
                        sDOSBId = CStr(Start.Erwerber(i).intID_DOSB)
                    Else
                        sDOSBId = ""
                    End If
                    ' Column order is the DS index as ID, the person fields, postcode, place,
                    ' street and badge count, then an empty year column and the overall level.
                    ' Each of the four groups then adds number, date, performance and level, and
                    ' the swim proof type and its end year follow last. strUrkunde is indexed by
                    ' byUrkunde and byStufeN, so a level outside that array throws and lands in
                    ' the Catch below.
                    swUrkunde.WriteLine(Start.DS & ";" & Start.Erwerber(i).strID_DOSB & ";" & sDOSBId & ";" & strSex & ";" & Start.Erwerber(i).Titel & ";" & Start.Erwerber(i).Vorname & ";" & Start.Erwerber(i).Nachname & ";" & Geburtsdatum & ";" & Start.Erwerber(i).EMail & ";" & Start.Erwerber(i).BehinderungsKlasse & ";" & Postleitzahl & ";" & Ort & ";" & Weg & ";" & byAnzahl_Abzeichen & ";" &
                                    ";" & Start.strUrkunde(Start.Erwerber(Start.DS).byUrkunde) & ";" &
                                    strDis1 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum1 & CStr(Start.DSA.akt_Jahr) & ";" & Ausdauer_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe1) & ";" &
                                    strDis2 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum2 & CStr(Start.DSA.akt_Jahr) & ";" & Kraft_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe2) & ";" &
                                    strDis3 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum3 & CStr(Start.DSA.akt_Jahr) & ";" & Schnelligkeit_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe3) & ";" &
                                    strDis4 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum4 & CStr(Start.DSA.akt_Jahr) & ";" & Koordination_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe4) & ";" &
                                    strSchwimmnachweis_Art & ";" & Start.Erwerber(Start.DS).intSchwimmnachweis_bis & ";")
                Catch ex As Exception
                    ' Any exception while writing the export line stops the run the same way as a
                    ' failed check: both writers are closed, Datum_Urkundendatei_löschen is
                    ' called, and the method exits.
                    Beep()
                    MessageBox.Show("Da ist was nicht in Ordnung." & Start.lf2 &
                        "bei DS " & CStr(Start.DS) & "  " & .Nachname & ", " & .Vorname & Start.lf2 &
                        "gibt es ein Problem." & Start.lf2 &
                        "Dies ist ein schwerer Fehler" &
                        Start.lf2 & "Die Funktion wird abgebrochen.", Start.strPI, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    '======================================================================================================================================================================================================
                    swUrkunde.Close()
                    swUrkunde_mit_Disziplin.Close()
                    Datum_Urkundendatei_löschen()
                    Exit Sub
                End Try
                '-----------------------------------------------------------------------------------------------------------
                '-----------------------------------------------------------------------------------------------------------
                swUrkunde_mit_Disziplin.WriteLine(Start.DS & ";" & Start.Erwerber(i).strID_DOSB & ";" & sDOSBId & ";" & strSex & ";" & Start.Erwerber(i).Titel & ";" & Start.Erwerber(i).Vorname & ";" & Start.Erwerber(i).Nachname & ";" _
                                                  & CStr(Start.Erwerber(i).dtGeburt) & ";" & Start.Erwerber(i).EMail & ";" & Start.Erwerber(i).BehinderungsKlasse & ";" & Postleitzahl & ";" & Ort & ";" & Weg & ";" & byAnzahl_Abzeichen & ";" &
                                                  ";" & Start.strUrkunde(Start.Erwerber(Start.DS).byUrkunde) & ";" &
                                        strDis_Name1 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum1 & CStr(Start.DSA.akt_Jahr) & ";" & Ausdauer_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe1) & ";" &
                                        strDis_Name2 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum2 & CStr(Start.DSA.akt_Jahr) & ";" & Kraft_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe2) & ";" &
                                        strDis_Name3 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum3 & CStr(Start.DSA.akt_Jahr) & ";" & Schnelligkeit_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe3) & ";" &
                                        strDis_Name4 & ";" & Start.Sportwerte(Start.DS).Abnahmedatum4 & CStr(Start.DSA.akt_Jahr) & ";" & Koordination_Wert & ";" & Start.strUrkunde(Start.Sportwerte(Start.DS).byStufe4) & ";" &
                                        Trim(Start.Erwerber(Start.DS).Schwimmnachweis_Art) & ";" & Start.Erwerber(Start.DS).intSchwimmnachweis_bis & ";")
                '------------------------------------------------------------------------------------------------------------
                Start.Erwerber(i).dtUrkundendatei_geschrieben = System.DateTime.Today.ToShortDateString
                Start.Bestellungen(Start.DS).Bestellt = True
                Start.Bestellungen(Start.DS).dtBestelltam = System.DateTime.Today
            End With
        Next
        ' Both files are complete only after these closes. The address message reports how many
        ' records fell back to the club address.
        swUrkunde.Close()
        swUrkunde_mit_Disziplin.Close() ' Kontrolldatei
        If StellenOrt > 0 Then
            Beep()
            MsgBox(CStr(StellenOrt) & " Adressen wurden berichtigt.", vbInformation, Start.strPI)
        End If
        '************************************************************************************************************************************
        My.Forms.frm_Status.ProgressBar1.Visible = False
        System.Windows.Forms.Application.DoEvents()
        flag_fehler_Sportwerte = False
        My.Forms.frm_Status.lbl_Moment.Visible = True
        System.Windows.Forms.Application.DoEvents()
        My.Forms.frm_Status.DaGr_Erwerber.Visible = False
        System.Windows.Forms.Application.DoEvents()
        ' Zips the export file to strZipDatei, using the key held in Start.strPasswort_zip_LSB,
        ' and only if the export file exists.
        If System.IO.File.Exists(Start.Pfad_Urkundendatei) Then
            Zipper.zippen_UrkundenDatei(Start.Pfad_Urkundendatei, strZipDatei, Start.strPasswort_zip_LSB)
        End If
        '******************************************************************************************************************************************************************
        Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
        Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
        '***********************************************************************************************************
        My.Forms.frm_Status.lbl_Moment.Visible = False
        System.Windows.Forms.Application.DoEvents()
        My.Forms.frm_Status.DaGr_Erwerber.Visible = True
        System.Windows.Forms.Application.DoEvents()
        '*************************************************************************************************************
        '********************************************************************************************************************************
        Beep()
        ' A second file is optional. Yes builds the cost note PDF at Pfad_Kostennote, and No skips
        ' it.
        Antwort = MessageBox.Show("Möchten Sie sofort die Kostennote als. pdf Datei erstellen?" & Start.lf2 &
                            "Die Kostennote wird errechnet und dann direkt in das Verzeichnis " & Start.lf2 &
                            Start.Pfad_Kostennote & Start.lf2 & "gespeichert.", Start.strPA & "    Kostennote erstellen",
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        ' The flag turns True only after Kostennote_PDF returns, and it picks the wording of the
        ' final message.
        Start.flag_mit_Kostennote_pdf = False
        Dim Die_ID As Integer
        If Antwort = DialogResult.Yes Then
            '------------------------------------------------------------------------------------
            My.Forms.frm_Hauptmenü.btn_Bestellungen.PerformClick() '  -------
            System.Windows.Forms.Application.DoEvents() ' ------------------------------------
            '-------------------------------------------------------------------------------------
            My.Forms.frm_Bestellungen.btn_Schließen.PerformClick() '-------
            System.Windows.Forms.Application.DoEvents() '----------------------------------------
            '-------------------------------------------------------------------------------------
            For i As Integer = 0 To My.Forms.frm_Bestellungen.DaGr_Bestellungen.Rows.Count - 1
                My.Forms.frm_Bestellungen.DaGr_Bestellungen.Rows(i).Visible = False
                If My.Forms.frm_Bestellungen.DaGr_Bestellungen("bestelltUrkundendatei", i).Value = System.DateTime.Now.ToShortDateString Then
                    Die_ID = CInt(My.Forms.frm_Bestellungen.DaGr_Bestellungen("intDSNr", i).Value)
                    My.Forms.frm_Bestellungen.DaGr_Bestellungen.Rows(i).Visible = True
                End If
                System.Windows.Forms.Application.DoEvents()
            Next
            My.Forms.frm_Bestellungen.Kostennote_PDF(Start.Pfad_Kostennote)
            Start.flag_mit_Kostennote_pdf = True
        End If
        '********************************************************************************************************
        Dim Abstand As String = Space(10)
        Dim Trennlinie As String = "------------------------------------------------------------------------------"
        '*****************************************************************
        Dim AnZeichen_BiColor(15) As Integer
        Dim Bandschnalle_BiColor(15) As Integer
        ' For the e-mail, the non-Plus version takes the organisation form from the customer data
        ' and the Plus version from the parameter. A value above 8 leaves Org_Bezeichnung
        ' unassigned, and it then joins as an empty string.
        If Start.flag_PlusVersion = False Then
            Select Case Start.Kundendaten.byOrgForm
                Case 0 : Org_Bezeichnung = "A Sportverein"
                Case 1 : Org_Bezeichnung = "B Schule"
                Case 2 : Org_Bezeichnung = "C Bundeswehr"
                Case 3 : Org_Bezeichnung = "D Feuerwehr"
                Case 4 : Org_Bezeichnung = "E Polizei"
                Case 5 : Org_Bezeichnung = "F Bundespolizei"
                Case 6 : Org_Bezeichnung = "G Zoll"
                Case 7 : Org_Bezeichnung = "H Ausland"
                Case 8 : Org_Bezeichnung = "I Sonstiges"
            End Select
        Else
            Select Case byOrgForm
                Case 0 : Org_Bezeichnung = "A Sportverein"
                Case 1 : Org_Bezeichnung = "B Schule"
                Case 2 : Org_Bezeichnung = "C Bundeswehr"
                Case 3 : Org_Bezeichnung = "D Feuerwehr"
                Case 4 : Org_Bezeichnung = "E Polizei"
                Case 5 : Org_Bezeichnung = "F Bundespolizei"
                Case 6 : Org_Bezeichnung = "G Zoll"
                Case 7 : Org_Bezeichnung = "H Ausland"
                Case 8 : Org_Bezeichnung = "I Sonstiges"
            End Select
        End If
        ' Appends to whatever Start.strEmailtext already holds. "%0D%0A" stands for a line break
        ' in percent-encoded form and is swapped for vbLf before the text goes to the clipboard.
        Start.strEmailtext += "Auswertung Deutsches Sportabzeichen für Schulen und Vereine%0D%0A%0D%0A"
        Start.strEmailtext += "Wichtiger Hinweis für den KSB/SSB/SK:  %0D%0A"
        Start.strEmailtext += "Zum entzippen der beiliegenden Urkundendatei .zip, benötigen Sie das""DSA-Zipper Tool""%0D%0A"
        Start.strEmailtext += "Dies erhalten Sie kostenlos unter Tel.: 01234 56 789 00%0D%0A%0D%0A"
        Start.strEmailtext += "Sehr geehrte Damen und Herren,%0D%0A%0D%0A"
        Start.strEmailtext += "hiermit übersendet:    " & Start.Kundendaten.Organisation & "%0D%0A%0D%0A"
        ' The non-Plus block lists the customer's organisation form, ID, club number, LSB and KSB.
        ' When IDNrDOSB is 0 or less, the ID is reported as not yet known.
        If Start.flag_PlusVersion = False Then
            Start.strEmailtext += "Org-Form: " & Org_Bezeichnung
            If Start.Kundendaten.IDNrDOSB > 0 Then
                Start.strEmailtext += "%0D%0AID-Nr.: " & CStr(Start.Kundendaten.IDNrDOSB)
            Else
                Start.strEmailtext += "%0D%0AID-Nr.:  noch nicht bekannt"
            End If
            Start.strEmailtext += "%0D%0AVNr.: " & Start.Kundendaten.Vereinsnummer
            Start.strEmailtext += "%0D%0ALSB: " & Start.Kundendaten.LSB
            Start.strEmailtext += "%0D%0AKSB: " & Start.Kundendaten.KSB & "%0D%0A%0D%0A"
            Start.strEmailtext += "die Urkundendatei:%0D%0A"
        Else
            Start.strEmailtext += "die Urkundendatei für Organisation:  " & Organisation & "%0D%0A"
            Start.strEmailtext += "%0D%0AVNr.: " & VNr
            Start.strEmailtext += "%0D%0ADOSB_ID: " & ID
            Start.strEmailtext += "%0D%0AbyOrgForm: " & Org_Bezeichnung & "%0D%0A%0D%0A"
        End If
        Start.strEmailtext += Trennlinie & "%0D%0A"
        Start.strEmailtext += Start.Pfad_Urkundendatei & "%0D%0A"
        Start.strEmailtext += Trennlinie & "%0D%0A"
        '-----------------------------------------------    
        Dim Urk_Bronze As Integer = 0
        Dim Urk_Silber As Integer = 0
        Dim Urk_Gold As Integer = 0
        Dim ABz_Bronze_Erw As Integer = 0
        Dim ABz_Silber_Erw As Integer = 0
        Dim ABz_Gold_Erw As Integer = 0
        Dim ABz_Bronze_Jug As Integer = 0
        Dim ABz_Silber_Jug As Integer = 0
        Dim ABz_Gold_Jug As Integer = 0
        Dim Bandschnalle_Bronze As Integer = 0
        Dim Bandschnalle_Silber As Integer = 0
        Dim Bandschnalle_Gold As Integer = 0
        ' The first pass counts certificates with levels 1, 2 and 3, plus badges split by age:
        ' over 17 counts as adult, anything else as youth. Both age groups read the same
        ' AbzBronzeErw, AbzSilberErw and AbzGoldErw flags. The BiColor arrays use index = number /
        ' 5 − 1, so 35 goes to index 6 and 80 to index 15.
        For Each Die_ID In List_DS
            With Start.Bestellungen(Die_ID)
                Start.DS = Die_ID
                With Start.Erwerber(Start.DS)
                    If .byUrkunde = 1 Then Urk_Bronze += 1
                    If .byUrkunde = 2 Then Urk_Silber += 1
                    If .byUrkunde = 3 Then Urk_Gold += 1
                End With
                If Start.Erwerber(Start.DS).intAlter > 17 Then
                    If .AbzBronzeErw = True Then ABz_Bronze_Erw += 1
                    If .AbzSilberErw = True Then ABz_Silber_Erw += 1
                    If .AbzGoldErw = True Then ABz_Gold_Erw += 1
                Else
                    If .AbzBronzeErw = True Then ABz_Bronze_Jug += 1
                    If .AbzSilberErw = True Then ABz_Silber_Jug += 1
                    If .AbzGoldErw = True Then ABz_Gold_Jug += 1
                End If
                '----------------------------------------------------------------------
                If .BandschnalleBronze = True Then Bandschnalle_Bronze += 1
                If .BandschnalleSilber = True Then Bandschnalle_Silber += 1
                If .BandschnalleGold = True Then Bandschnalle_Gold += 1
                '----------------------------------------------------------------------
                If .AbzBiColor5 = True Then AnZeichen_BiColor(0) += 1
                If .AbzBiColor10 = True Then AnZeichen_BiColor(1) += 1
                If .AbzBiColor15 = True Then AnZeichen_BiColor(2) += 1
                If .AbzBiColor20 = True Then AnZeichen_BiColor(3) += 1
                If .AbzBiColor25 = True Then AnZeichen_BiColor(4) += 1
                If .AbzBiColor30 = True Then AnZeichen_BiColor(5) += 1
                If .AbzBiColor35 = True Then AnZeichen_BiColor(6) += 1
                If .AbzBiColor40 = True Then AnZeichen_BiColor(7) += 1
                If .AbzBiColor45 = True Then AnZeichen_BiColor(8) += 1
                If .AbzBiColor50 = True Then AnZeichen_BiColor(9) += 1
                If .AbzBiColor55 = True Then AnZeichen_BiColor(10) += 1
                If .AbzBiColor60 = True Then AnZeichen_BiColor(11) += 1
                If .AbzBiColor65 = True Then AnZeichen_BiColor(12) += 1
                If .AbzBiColor70 = True Then AnZeichen_BiColor(13) += 1
                If .AbzBiColor75 = True Then AnZeichen_BiColor(14) += 1
                If .AbzBiColor80 = True Then AnZeichen_BiColor(15) += 1
                '-----------------------------------------------
                If .BandschnalleBicolor5 = True Then Bandschnalle_BiColor(0) += 1
                If .BandschnalleBicolor10 = True Then Bandschnalle_BiColor(1) += 1
                If .BandschnalleBicolor15 = True Then Bandschnalle_BiColor(2) += 1
                If .BandschnalleBicolor20 = True Then Bandschnalle_BiColor(3) += 1
                If .BandschnalleBicolor25 = True Then Bandschnalle_BiColor(4) += 1
                If .BandschnalleBicolor30 = True Then Bandschnalle_BiColor(5) += 1
                If .BandschnalleBicolor35 = True Then Bandschnalle_BiColor(6) += 1
                If .BandschnalleBicolor40 = True Then Bandschnalle_BiColor(7) += 1
                If .BandschnalleBicolor45 = True Then Bandschnalle_BiColor(8) += 1
                If .BandschnalleBicolor50 = True Then Bandschnalle_BiColor(9) += 1
                If .BandschnalleBicolor55 = True Then Bandschnalle_BiColor(10) += 1
                If .BandschnalleBicolor60 = True Then Bandschnalle_BiColor(11) += 1
                If .BandschnalleBicolor65 = True Then Bandschnalle_BiColor(12) += 1
                If .BandschnalleBicolor70 = True Then Bandschnalle_BiColor(13) += 1
                If .BandschnalleBicolor75 = True Then Bandschnalle_BiColor(14) += 1
                If .BandschnalleBicolor80 = True Then Bandschnalle_BiColor(15) += 1

            End With
        Next
        ' Certificate totals are based on lgUrkunden, the full list length.
        Start.strEmailtext += "mit " & CStr(lgUrkunden) &
            " Urkunden zur Bearbeitung davon Bronze " & CStr(Urk_Bronze) &
            "  Silber " & CStr(Urk_Silber) &
            "  Gold " & CStr(Urk_Gold) & "%0D%0A%0D%0A"
        Start.strEmailtext += "bestellt werden Abzeichen Erwachsene:  " & ABz_Bronze_Erw &
                              " x Bronze   " & ABz_Silber_Erw &
                              " x Silber  " & ABz_Gold_Erw & " x Gold%0D%0A"
        Start.strEmailtext += "bestellt werden Abzeichen Jugend:        " & ABz_Bronze_Jug &
                              " x Bronze  " & ABz_Silber_Jug &
                              " x Silber  " & ABz_Gold_Jug & " x Gold%0D%0A%0D%0A"
        ' The second pass counts chargeable badges. Adults always count, and youth count only when
        ' flag_Jugend_Kostenfrei_LSB is False. For example, with 3 adult and 2 youth bronze badges
        ' the result is 3 when youth badges are free and 5 when they are not.
        ABz_Bronze_Erw = 0
        ABz_Silber_Erw = 0
        ABz_Gold_Erw = 0
        For Each Die_ID In List_DS
            Start.DS = Die_ID
            With Start.Bestellungen(Die_ID)
                If Start.Erwerber(Start.DS).intAlter < 18 Then
                    If Start.DSA.flag_Jugend_Kostenfrei_LSB = False Then
                        If .AbzBronzeErw = True Then ABz_Bronze_Erw += 1
                        If .AbzSilberErw = True Then ABz_Silber_Erw += 1
                        If .AbzGoldErw = True Then ABz_Gold_Erw += 1
                    End If
                Else
                    If .AbzBronzeErw = True Then ABz_Bronze_Erw += 1
                    If .AbzSilberErw = True Then ABz_Silber_Erw += 1
                    If .AbzGoldErw = True Then ABz_Gold_Erw += 1
                End If
                '---------------------------------------------------------------------------
            End With
        Next
        Start.strEmailtext += "         davon kostenpflichtige Abzeichen:  " & ABz_Bronze_Erw &
                              " x Bronze  " & ABz_Silber_Erw & " x Silber  " & ABz_Gold_Erw & " x Gold%0D%0A%0D%0A"
        '==============================================================================================================
        Start.strEmailtext += "Bandschnalle: " & Bandschnalle_Bronze & " x Bronze  " & Bandschnalle_Silber & " x Silber  " & Bandschnalle_Gold & " x Gold%0D%0A%0D%0A"
        '============================================================================================
        Start.strEmailtext += "Abzeichen BiColor:%0D%0A"
        ' Each line lists ten and then six BiColor tiers in steps of five, read straight from
        ' array indexes 0 to 15.
        Start.strEmailtext += "(5) = " & CStr(AnZeichen_BiColor(0)) & "x   (10) = " & CStr(AnZeichen_BiColor(1)) & "x   (15) = " & CStr(AnZeichen_BiColor(2)) & "x   (20) = " & CStr(AnZeichen_BiColor(3)) & "x   (25) = " & CStr(AnZeichen_BiColor(4)) & "x   (30) = " & CStr(AnZeichen_BiColor(5)) & "x   (35) = " & CStr(AnZeichen_BiColor(6)) & "x   (40) = " & CStr(AnZeichen_BiColor(7)) & "x   (45) = " & CStr(AnZeichen_BiColor(8)) & "x   (50) = " & CStr(AnZeichen_BiColor(9)) & "x%0D%0A"
        Start.strEmailtext += "(55) = " & CStr(AnZeichen_BiColor(10)) & "x   (60) = " & CStr(AnZeichen_BiColor(11)) & "x   (65) = " & CStr(AnZeichen_BiColor(12)) & "x  (70) = " & CStr(AnZeichen_BiColor(13)) & "x   (75) = " & CStr(AnZeichen_BiColor(14)) & "x   (80) = " & CStr(AnZeichen_BiColor(15)) & "x%0D%0A%0D%0A"
        Start.strEmailtext += "Bandschnalle BiColor:%0D%0A"
        Start.strEmailtext += "(5) = " & CStr(Bandschnalle_BiColor(0)) & "x  (10) = " & CStr(Bandschnalle_BiColor(1)) & "x   (15) = " & CStr(Bandschnalle_BiColor(2)) & "x  (20) = " & CStr(Bandschnalle_BiColor(3)) & "x   (25) = " & CStr(Bandschnalle_BiColor(4)) & "x   (30) = " & CStr(Bandschnalle_BiColor(5)) & "x   (35) = " & CStr(Bandschnalle_BiColor(6)) & "x    (40) = " & CStr(Bandschnalle_BiColor(7)) & "x   (45) = " & CStr(Bandschnalle_BiColor(8)) & "x   (50) = " & CStr(Bandschnalle_BiColor(9)) & "x%0D%0A"
        Start.strEmailtext += "(55) = " & CStr(Bandschnalle_BiColor(10)) & "x   (60) = " & CStr(Bandschnalle_BiColor(11)) & "x   (65) = " & CStr(Bandschnalle_BiColor(12)) & "x    (70) = " & CStr(Bandschnalle_BiColor(13)) & "x    (75) = " & CStr(Bandschnalle_BiColor(14)) & "x   (80) = " & CStr(Bandschnalle_BiColor(15)) & "x%0D%0A"
        '============================================================================================
        Start.strEmailtext += "%0D%0AAnsprechpartner/in:"
        Start.strEmailtext += "%0D%0A" & Start.Kundendaten.Name
        Start.strEmailtext += "%0D%0A" & Start.Kundendaten.PLZ & "  " & Start.Kundendaten.Ort
        Start.strEmailtext += "%0D%0A" & Start.Kundendaten.Weg
        Start.strEmailtext += "%0D%0ATel.: " & Start.Kundendaten.Telefon
        Start.strEmailtext += "%0D%0A" & Start.Kundendaten.EMail
        Start.strEmailtext += "%0D%0A"
        Start.strEmailtext += "%0D%0AProgrammversion: " & Start.strVersion
        Start.strEmailtext += "%0D%0A"
        Start.strEmailtext += System.DateTime.Now.ToString
        ' Before copying, every "%0D%0A" becomes a plain line feed. A failed clipboard write is
        ' only reported and does not undo the export or the saves.
        Dim strDummy As String
        strDummy = Replace(Start.strEmailtext, "%0D%0A", vbLf)
        Try
            '------------------------------------------------------------------------------------------------------------------
            My.Computer.Clipboard.SetText(strDummy)
            '------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            MsgBox("Der E-Mail Text konnte aus unbekanntem Grund" & vbLf &
                   "nicht in den Zwischenspeicher von Windows" & vbLf &
                   "geschrieben werden.", vbInformation, Start.strPI)
        End Try
        'Das Mail Teil von oben holen
        With My.Forms.frm_Mail_Urkundendatei
            .grp_EMail_Urkundendatei.Visible = True
            .tb_EMailAdresse_KSB.Text = Start.Kundendaten.EMailKSB
            .lbl_EMail_Urkundendatei.Text = Start.Pfad_Urkundendatei
            If My.Forms.frm_Dateneingabe.Visible = True Then
                My.Forms.frm_Dateneingabe.Hintergund_sperren()
            Else
                My.Forms.frm_Status.Enabled = False
            End If
        End With
        ' The message reports whether a cost note PDF was made, based on flag_mit_Kostennote_pdf.
        If Start.flag_mit_Kostennote_pdf = False Then
            Datum_Anzeige = "Urkundendatei (Export-Datei) und Kontrolldatei erstellt."
        Else
            Datum_Anzeige = "Urkundendatei (Export-Datei), Kontrolldatei und Kostennote .pdf erstellt."
        End If
        MsgBox(Datum_Anzeige & Start.lf2 & "WICHTIG!" & Start.lf2 & Start.lf2 &
                "Versenden Sie die Export-Datei," & vbLf &
                "achten Sie darauf, dass Sie die ""Rückgabedatei"" von Ihrem KSB/SSB/SK bekommen und" & vbLf &
                "lesen Sie dies dann ein." & Start.lf2 &
                "Wählen Sie die nächste Aktion", vbInformation, Start.strPI)
        ' Puts the shared cursor back to the record that was current before the export.
        Start.DS = alter_DS
        ' Sets the same fields again and then shows the mail form in front.
        With My.Forms.frm_Mail_Urkundendatei
            .tb_EMailAdresse_KSB.Text = Start.Kundendaten.EMailKSB
            .lbl_EMail_Urkundendatei.Text = Start.Pfad_Urkundendatei

            .BringToFront()
            .Show()
        End With
' Target of the cancelled Plus folder dialog, which ends the run without resetting the grid.
l1:
    End Sub
End Class
