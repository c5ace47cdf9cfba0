' Imports a return file, either a CSV or a ZIP holding one, into the form's data set of Erwerber
' records. The handler first checks the version, the LSBNr and the user's consent, then picks and
' unpacks the file and checks its layout. A second line containing a semicolon goes to
' Rückgabedatei_Hannover_einlesen; otherwise this code reads the comma layout itself in three
' passes. The first pass counts rows for DSA.akt_Jahr, the second takes the certificate date from
' the first data row, and the third updates each matching record, reconciles badge counts and
' history files, and compares AK. Findings go into a log file, which is deleted again when no
' problem was flagged, and the changed records and Kundendaten are saved and reloaded at the end.
Option Explicit On
Imports System.IO
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Drawing.Imaging


Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form


    Private Sub Rückgabedatei_DOSB_einlesen(sender As Object, e As EventArgs) Handles RückmeldungVomKSBSSBRSBEinlesenToolStripMenuItem.Click
        ' The demo build stops before any dialog or file access, so nothing after this point runs
        ' without flag_Vollversion.
        If flag_Vollversion = False Then
            MsgBox("Diese Funktion ist in der DEMO-Version" & lf2 & "gesperrt.", MsgBoxStyle.Exclamation, strPI)
            Exit Sub
        End If
        ' LSB numbers 7, 8 and 9 are refused outright; every other value falls through to the
        ' import.
        Select Case LSBNr
            Case 7, 8, 9
                MsgBox("Diese Funktion ist für Ihren LSB nicht verfügbar.", MsgBoxStyle.Exclamation, strPI)
                Exit Sub

        End Select

        ' The dialog carries the help file path and topic "61", so it also offers help for this
        ' function. Answering No ends the handler before any file is chosen.
        If MessageBox.Show("Mit dieser Funktion übernehmen Sie Daten aus der Rückmeldedatei vom KSB/SSB," & vbLf _
                           & "wenn Sie Ihre Daten vorher mit einer Urkundendatei dorthin versandt haben." & lf2 _
                           & "Bevor Sie die Daten eingelesen werden, wird eine Datensicherung erstellt." & vbLf _
                           & "Im Fehlerfall können Sie Ihre letzten Daten schnell wieder herstellen." & lf2 _
                           & "Wählen Sie nun die Datei zum Importieren." & lf2 _
                           & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo,
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei,
                            HelpNavigator.TopicId, "61") = Windows.Forms.DialogResult.No Then Exit Sub

        ' strPfadPlusNameR holds the path chosen in the dialog, and strPfadPlusNameC holds the CSV
        ' actually read, which differs from it only when a ZIP was chosen.
        Dim strPfad As String = ""
        Dim strPfadPlusNameR As String = ""
        Dim strPfadPlusNameC As String = ""
        Dim strzeile As String = ""
        Dim teile() As String
        Dim teileDat() As String
        Dim datX As StreamReader
        Dim DateiNummer As Integer
        Dim VereinDatei As String
        ' Fehler is set only on the ZIP path, where the CSV was extracted into
        ' ProgVariablen.PfadFirma. Several later exits use it to delete that extracted copy again.
        Dim Fehler As Boolean
        Dim nichtVorhanden As Boolean
        Dim neueAnzahl As Byte
        Dim anzDSAgesamt As Integer
        Dim Jahr As String
        Dim strProtokoll As String

        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            ' Only names beginning with "Rueckgabe" are listed, which the name split further down
            ' relies on.
            .Filter = "Rueckgabe(*.csv;*.zip)|Rueckgabe*.csv;Rueckgabe*.zip"
            .Multiselect = False
            .Title = "Wählen Sie die Rückgabedatei"
            .ValidateNames = True
            ' Cancelling the dialog leaves everything untouched.
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            strPfadPlusNameR = .FileName
            strPfad = Path.GetDirectoryName(.FileName)
            ' The test looks for ".ZIP" anywhere in the upper-cased path. The CSV name is then
            ' built in PfadFirma: "Rueckgabe_X.csv.zip" loses ".zip" and becomes
            ' "Rueckgabe_X.csv", while "Rueckgabe_X.zip" becomes "Rueckgabe_X.csv". Both
            ' replacements ignore case.
            If UCase(strPfadPlusNameR).Contains(".ZIP") Then
                strPfadPlusNameR = ProgVariablen.PfadFirma & IO.Path.GetFileName(strPfadPlusNameR)
                If UCase(strPfadPlusNameR).Contains(".CSV") Then strPfadPlusNameC = Replace(strPfadPlusNameR, ".zip", "", Compare:=CompareMethod.Text)
                If UCase(strPfadPlusNameR).Contains(".CSV") = False Then strPfadPlusNameC = Replace(strPfadPlusNameR, ".zip", ".csv", Compare:=CompareMethod.Text)

                ' An older extracted copy is removed before unpacking, so the code that follows
                ' reads only what this ZIP produces.
                If File.Exists(strPfadPlusNameC) Then File.Delete(strPfadPlusNameC)

                ' The archive is unpacked into PfadFirma with strPasswort_zip_LSB. When the call
                ' returns False, the handler ends without a message of its own.
                If Zipper.entzippen_Datei(OpenFileDialog1.FileName, ProgVariablen.PfadFirma, strPasswort_zip_LSB) = False Then
                    Exit Sub
                End If
                Dim Dateiname As String = Path.GetFileName(strPfadPlusNameC)
                ' The extracted CSV is also copied next to the chosen ZIP, overwriting any file of
                ' that name there.
                If System.IO.File.Exists(strPfadPlusNameC) = True Then File.Copy(strPfadPlusNameC, strPfad & "/" & Dateiname, True)
                Fehler = True
            Else
                ' For a plain CSV the chosen file is read in place, and Fehler stays False, so it
                ' is never deleted.
                strPfadPlusNameC = strPfadPlusNameR
            End If
        End With

        ' The file needs at least two lines. ReadLine returns Nothing at end of file, so a
        ' shorter file ends the function here.
        datX = My.Computer.FileSystem.OpenTextFileReader(strPfadPlusNameC, System.Text.Encoding.UTF8)
        strzeile = datX.ReadLine()
        strzeile = datX.ReadLine()
        If strzeile Is Nothing Then
            datX.Close()
            MsgBox("Die Datei enthält keine Daten." & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If
        ' A semicolon in the second line marks the other layout. That file is handed to
        ' Rückgabedatei_Hannover_einlesen, and none of the checks below run for it.
        If strzeile.Contains(";") Then
            Rückgabedatei_Hannover_einlesen(strPfadPlusNameC)
            datX.Close()
            Exit Sub
        End If
        datX.Close()

        ' The split runs over the file name only. For "Rueckgabe_Club_n_Y.csv", index 1 is
        ' "Club" and index 3 is "Y.csv".
        ' The extension stays in Jahr, which is used only in the log name and header.
        teileDat = Split(Path.GetFileName(strPfadPlusNameC), "_")
        Jahr = teileDat(3)
        VereinDatei = teileDat(1)
        teile = Split(strPfadPlusNameC, "Rueckgabe_")

        ' The club name taken from the file name must equal Kundendaten.Organisation exactly. On a
        ' mismatch, OK continues the import and Cancel stops it.
        If teileDat(1) <> Kundendaten.Organisation Then
            Beep()
            If MessageBox.Show("Ihre Vereins-/Schulbezeichnung: " & lf2 _
                               & Kundendaten.Organisation & lf2 _
                               & "stimmt nicht mit der" & vbLf _
                               & " Vereins-/Schulbezeichnung im DOSB:" & lf2 _
                               & teileDat(1) & lf2 _
                               & "überein." & lf2 _
                               & "Sind Sie sicher, dass dies die richtige Datei?", "Datenimport Rückmeldedatei", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) _
                                = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The default button is No, so pressing Enter does not start the import. On No, an
        ' extracted CSV is deleted again.
        If MessageBox.Show("Daten aus:" & lf2 & strPfadPlusNameC & lf2 & "einlesen?", strPI, MessageBoxButtons.YesNo,
                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            If Fehler = True Then
                File.Delete(strPfadPlusNameC)
                Exit Sub
            End If

            Exit Sub
        End If
        ' Erwerber, Sportwerte and Bestellungen are written to the year folder before the file is
        ' opened again. The on-disk state therefore matches memory before any record changes.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)

        Try
            ' Only this reopen is guarded. A failure shows the message, removes an extracted CSV
            ' and ends the handler.
            datX = My.Computer.FileSystem.OpenTextFileReader(strPfadPlusNameC)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            If Fehler = True Then
                File.Delete(strPfadPlusNameC)
            End If
            Exit Sub
        End Try

        DateiNummer = 1
        ' AnderesDatum collects every discrepancy worth reporting, and nichtVorhanden marks rows
        ' that match no record; together they decide whether the log is kept. frage_SA makes sure
        ' the badge-count question is asked once per run, and aendern_SA keeps the answer.
        Dim AnderesDatum, VorhandenDS, frage_SA, aendern_SA As Boolean
        AnderesDatum = False
        nichtVorhanden = False
        frage_SA = True
        ' The current date and time, down to the millisecond, go into the log name, so each
        ' run writes its own log.
        strProtokoll = ProgVariablen.PfadDaten & "Protokoll Rückgabedatei einlesen " & Jahr & " " & Date.Now.ToString("yyyyMMdd HHmmss fff") & " .txt"
        ' The log is written in the system's default ANSI encoding, unlike the UTF-8 reads of the
        ' return file.
        Dim sw_AdressCheck As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strProtokoll, False, System.Text.Encoding.Default)
        sw_AdressCheck.WriteLine(" Rückmeldung vom KSB/SSB vom " & Jahr & "  eingelesen am " & Date.Now)
        sw_AdressCheck.WriteLine("")
        With datX
            anzDSAgesamt = 0
            ' In line one, quotes become spaces and the line is split on commas. Lines two and
            ' three follow; line two is skipped.
            strzeile = .ReadLine
            strzeile = strzeile.Replace(Chr(34), " ")
            teile = Split(strzeile, ",")
            Dim VonDatei As String = teile(1)
            strzeile = .ReadLine
            strzeile = .ReadLine

            ' Line three describes the club: field 5 holds its name and field 3 its ID number.
            strzeile = strzeile.Replace(Chr(34), "")
            teile = Split(strzeile, ",")
            ' The club name and ID checks run only when flag_PlusVersion is False.
            If flag_PlusVersion = False Then
                If teile(5) <> Kundendaten.Organisation Then
                    Beep()
                    If MessageBox.Show("Ihre Vereins-/Schulbezeichnung: " & lf2 _
                                       & Kundendaten.Organisation & lf2 _
                                       & "stimmt nicht mit der" & vbLf _
                                       & " Vereins-/Schulbezeichnung im DOSB:" & lf2 _
                                       & teile(5) & lf2 _
                                       & "überein." & lf2 _
                                       & "Sind Sie sicher, dass dies die richtige Datei?", "Datenimport Rückmeldedatei", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) _
                                       = DialogResult.Cancel Then
                        .Close()
                        sw_AdressCheck.Close()
                        Exit Sub
                    End If
                    sw_AdressCheck.WriteLine(" Ihre Organisation: " & Kundendaten.Organisation & " im DOSB. " & teile(5))
                    sw_AdressCheck.WriteLine("")
                    ' Accepting a name mismatch still counts as a finding, so the log is kept at
                    ' the end.
                    AnderesDatum = True
                End If

                ' The ID from field 3 is taken over only when the stored IDNrDOSB is 0 and the
                ' file's value is positive. The new ID is shown in frm_Hauptmenü and saved at once
                ' through Kundendaten_speichern.
                If Kundendaten.IDNrDOSB = 0 AndAlso CInt(teile(3)) > 0 Then
                    Beep()
                    Kundendaten.IDNrDOSB = teile(3)
                    MsgBox("Ihr Verein/Schule hat noch keine DOSB ID Nummer." & lf2 _
                           & "Diese wird nun übertragen und übernommen." & lf2 _
                           & "Bitte prüfen Sie später in den eigenen Vereins-/Schuldaten," & vbLf _
                           & "ob die DOSB-ID eingetragen ist.", MsgBoxStyle.Information, "WICHTIG: Rückmeldung einlesen")
                    frm_Hauptmenü.tb_IdentNr.Text = Kundendaten.IDNrDOSB.ToString
                    ClassProgs.Kundendaten_speichern()
                    sw_AdressCheck.WriteLine(" Ihre DOSB ID " & teile(3) & " für Ihre Organisation:  " & Kundendaten.Organisation & " wurde eingetragen.")
                    sw_AdressCheck.WriteLine("")
                    AnderesDatum = True
                End If
            End If
            ' Line four is read and dropped, so DateiNummer counts data rows only, starting at 1
            ' for the fifth line of the file.
            DateiNummer = 0
            strzeile = .ReadLine
            Do While Not .EndOfStream
                strzeile = .ReadLine
                strzeile = strzeile.Replace(Chr(34), "")
                DateiNummer = DateiNummer + 1
                ' An empty line ends the counting pass, even if more rows follow it.
                If strzeile = "" Then Exit Do


                teile = Split(strzeile, ",")
                ' Field 8 must convert to a whole number. A non-numeric value or a row with fewer
                ' than nine fields lands in the Catch, which ends the whole import. The user can
                ' choose to open the file in its associated program; either way an extracted CSV
                ' is then deleted.
                Try
                    If CInt(teile(8)) = DSA.akt_Jahr Then anzDSAgesamt = anzDSAgesamt + 1
                Catch ex As Exception
                    If MessageBox.Show("Im Datensatz  " & teile(0) & "  in Zeile:  " & DateiNummer & "  in der Datei:" & lf2 _
                                      & strPfadPlusNameC & lf2 & "ist ein schwerer Datenfehler." & lf2 _
                                      & "Die Einleseroutine wurde abgebrochenen" & lf2 _
                                      & "Welches Datenelement den Fehler verursacht hat, kann nicht festgestellt werden." & lf2 _
                                      & "Bitte wenden Sie sich an die Softwareerstellung H.G. Pelvarel." & lf2 _
                                      & "Soll versucht werden die Datei direkt in MS EXCEL anzuzeigen.", "Erstbefüllung",
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        lbl_Info_Aktion.Visible = False
                        ProgBar1.Visible = False
                        .Close()
                        sw_AdressCheck.Close()
                        Exit Sub
                    Else
                        .Close()
                        sw_AdressCheck.Close()
                        ClassProgs.OpenDocument(strPfadPlusNameC, "")
                        lbl_Info_Aktion.Visible = False
                        ProgBar1.Visible = False
                        If Fehler = True Then
                            File.Delete(strPfadPlusNameC)
                        End If
                        Exit Sub
                    End If
                End Try

            Loop
            .Close()
        End With

        ' Without a single row for DSA.akt_Jahr nothing is imported. The log file stays on disk,
        ' and an extracted CSV is deleted.
        If anzDSAgesamt = 0 Then
            MsgBox("in dieser Rückgabedatei sind keine Daten für: " & DSA.akt_Jahr & lf2 & "Funktion wird abgebrochen.", MsgBoxStyle.Exclamation, strPI)
            sw_AdressCheck.Close()
            If Fehler = True Then
                File.Delete(strPfadPlusNameC)
            End If
            Exit Sub
        End If
        GridErwerber_Reset()

        ' The count shown is the number of current-year rows found in the counting pass.
        If MessageBox.Show(anzDSAgesamt & " Daten werden überprüft." & lf2 _
                            & "Dies kann länger dauern." & lf2 _
                            & "Funktion fortsetzen?", strPI,
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2) = DialogResult.No Then
            sw_AdressCheck.Close()
            Exit Sub
        End If

        ' The backup is made after the user's last chance to cancel and before the first record
        ' changes, so a failed import can be rolled back from it.
        ClassDSA.Datensicherung_anlegen("Rückgabedatei einlesen für " & VereinDatei, 1)
        Dim checkDatum As String = Nothing
        ' The second pass skips the four header lines and looks only at the first data row. Field
        ' 9 of that row is taken as the certificate date if IsDate accepts it, and the loop exits
        ' after that one row either way.
        datX = My.Computer.FileSystem.OpenTextFileReader(strPfadPlusNameC)
        With datX
            strzeile = .ReadLine
            strzeile = .ReadLine
            strzeile = .ReadLine
            strzeile = .ReadLine
            Do While .EndOfStream = False
                strzeile = .ReadLine
                strzeile = strzeile.Replace(Chr(34), "")
                teile = Split(strzeile, ",")
                If IsDate(teile(9)) = False Then Exit Do
                checkDatum = teile(9)
                Exit Do
            Loop
            ' checkDatum stays Nothing when the first data row has no valid date in field 9 or the
            ' file has no data rows at all. The import then stops before any record is touched.
            If checkDatum = Nothing Then
                Beep()
                MsgBox("Diese Rückgabedatei beinhaltet kein Datum für" & lf2 _
                       & """beurkundet am""" & lf2 _
                       & "Die Datei kann nicht verwendet werden." & lf2 _
                       & "Wenden Sie sich an Ihre Zertifizierungsstelle." & lf2 _
                       & "Die Funktion ist unzulässig und wird abgebrochen.", MsgBoxStyle.Critical, strPI)
                datX.Close()
                sw_AdressCheck.Close()
                Exit Sub
            End If
        End With
        datX.Close()
        datX = My.Computer.FileSystem.OpenTextFileReader(strPfadPlusNameC)

        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Rückmeldedaten einlesen ................"
        With ProgBar1
            ' The main pass advances the bar for every row, not only current-year rows, so
            ' Math.Min caps the value. With 10 current-year rows among 30 rows, Maximum is 15 and
            ' the bar stays full from row 15 on.
            .Maximum = anzDSAgesamt + 5
            .Minimum = 0
            .Visible = True
        End With

        ' Main pass. As in the counting pass, only rows whose field 8 holds the current year
        ' are processed.
        anzDSAgesamt = 0
        DateiNummer = 0
        With datX
            strzeile = .ReadLine
            strzeile = .ReadLine
            strzeile = .ReadLine
            strzeile = .ReadLine
            Do While .EndOfStream = False
                anzDSAgesamt = anzDSAgesamt + 1
                ProgBar1.Value = Math.Min(anzDSAgesamt, ProgBar1.Maximum)
                ' DoEvents lets the form repaint the label and progress bar during the long loop.
                System.Windows.Forms.Application.DoEvents()
                strzeile = .ReadLine
                strzeile = strzeile.Replace(Chr(34), "")
                teile = Split(strzeile, ",")
                DateiNummer = DateiNummer + 1
                ' Unlike the counting pass, this check never throws. Rows with fewer than nine
                ' fields are skipped, and Val turns a non-numeric field 8 into 0, which never
                ' equals the current year.
                If teile.Length > 8 AndAlso Val(teile(8)) = DSA.akt_Jahr Then
                    If teile(0) = Nothing Then

                        MsgBox("Diese Rückgabedatei beinhaltet in Zeile " & lf2 _
                               & CStr(DateiNummer + 4) & " bei " & teile(4) & ", " & teile(3) & vbLf _
                               & " im Feld ""ID"" keine Datensatznummer." & lf2 _
                               & "Der Datensatz kann nicht verwendet werden und wird übersprungen." & lf2 _
                               & "Wenden Sie sich an Ihre Zertifizierungsstelle." & lf2 _
                               & "Es wird ein Protokoll erstellt.")
                        AnderesDatum = True
                        sw_AdressCheck.WriteLine()
                        sw_AdressCheck.WriteLine("WICHTIG: in Zeile " & CStr(DateiNummer + 4) & " ist im Feld ""ID"" keine Datensatznummer.")
                        sw_AdressCheck.WriteLine("Name:  " & teile(4) & ", " & teile(3))
                        sw_AdressCheck.WriteLine()
                    Else
                        Dim IX As Integer
                        IX = teile(0)
                        ' FileClose without arguments closes every file opened through the VB
                        ' FileOpen functions, so none of them holds a history file open during the
                        ' deletes and copies below.
                        FileClose()
                        Try
                            ' Leftover alt and neu working copies for this ID are removed first. A
                            ' failed delete is logged and flagged but does not stop the import.
                            If File.Exists(ProgVariablen.PfadHistorie & ("DS_") & IX & "alt.txt") Then
                                File.Delete(ProgVariablen.PfadHistorie & ("DS_") & IX & "alt.txt")
                            End If
                        Catch ex As Exception
                            Dim ErgebnisZeile As String = ex.Message
                            AnderesDatum = True
                            sw_AdressCheck.WriteLine("Fehler beim Einlesen der Rückgabedatei im Datensatz: " & IX)
                            sw_AdressCheck.WriteLine(ErgebnisZeile)
                            sw_AdressCheck.WriteLine()

                        End Try

                        Try
                            If File.Exists(ProgVariablen.PfadHistorie & ("DS_") & IX & "neu.txt") Then
                                File.Delete(ProgVariablen.PfadHistorie & ("DS_") & IX & "neu.txt")
                            End If
                        Catch ex As Exception
                            Dim ErgebnisZeile As String = ex.Message
                            AnderesDatum = True
                            sw_AdressCheck.WriteLine("Fehler beim Einlesen der Rückgabedatei im Datensatz: " & IX)
                            sw_AdressCheck.WriteLine(ErgebnisZeile)
                            sw_AdressCheck.WriteLine()
                        End Try

                        Dim anzDSAalt As Integer
                        Dim zeileAnzahlalt As Integer
                        anzDSAalt = 0
                        zeileAnzahlalt = 0
                        VorhandenDS = False
                        ' Every slot from 0 to DSA.maxDimDaten is visited for each current-year
                        ' row. The alt and neu working copies of every slot are deleted on the
                        ' way, but only the slot whose index equals the row's ID is updated.
                        For DS = 0 To DSA.maxDimDaten
                            Dim ListesaNeu As New List(Of String)
                            Dim ListesaAlt As New List(Of String)
                            Dim ZeileLesen As String
                            Dim byDSAs_Programm As Byte

                            FileClose()

                            If File.Exists(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt") Then
                                File.Delete(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt")
                            End If
                            If File.Exists(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt") Then
                                File.Delete(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt")
                            End If

                            ' A slot whose Nachname is "|" is never updated, so a row pointing at
                            ' it is later logged as no longer in the data set.
                            If IX = DS And Erwerber(DS).Nachname <> "|" Then
                                If File.Exists(ProgVariablen.PfadHistorie & "" & "DS_" & DS & ".txt") Then
                                    FileClose()
                                    ' The current history file is copied to DS_n alt.txt, which
                                    ' all later reads use while DS_n.txt itself may be rebuilt.
                                    File.Copy(ProgVariablen.PfadHistorie & "" & "DS_" & DS & ".txt", ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt", True)

                                    Dim Leser_AnzahlDSA As StreamReader

                                    Leser_AnzahlDSA = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt")


                                    ' The first line of the history file is read as the stored
                                    ' badge count, anzDSAalt.
                                    anzDSAalt = Leser_AnzahlDSA.ReadLine

                                    Leser_AnzahlDSA.Close()
                                    Leser_AnzahlDSA.Dispose()
                                    ' The history is read in groups of four lines. Groups whose
                                    ' fourth line contains "keine Daten" are passed over, and the
                                    ' first line of the first other group is kept in
                                    ' zeileAnzahlalt, which later marks where the old entries
                                    ' start.
                                    Dim objReader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt", System.Text.Encoding.Default)
                                    Try
                                        Do
                                            If objReader.EndOfStream Then Exit Do
                                            ZeileLesen = objReader.ReadLine
                                            strzeile = objReader.ReadLine
                                            strzeile = objReader.ReadLine
                                            strzeile = objReader.ReadLine
                                            If strzeile.Contains("keine Daten") Then Continue Do
                                            zeileAnzahlalt = ZeileLesen
                                            Exit Do
                                        Loop
                                    Catch ex As Exception
                                        Dim ErgebnisZeile As String = ex.Message
                                        AnderesDatum = True
                                        sw_AdressCheck.WriteLine("Fehler beim Einlesen der Rückgabedatei im Datensatz: " & DS)
                                        sw_AdressCheck.WriteLine(ErgebnisZeile)
                                        sw_AdressCheck.WriteLine()
                                        objReader.Close()
                                        GoTo Abbruch_lesen
                                    Finally
                                        objReader.Close()
                                    End Try
Abbruch_lesen:
                                    objReader.Close()
                                    objReader.Dispose()

                                End If
                                FileClose()
                                ' VorhandenDS records that this row found its slot. If no slot
                                ' matches, the row is reported as missing after the loop.
                                VorhandenDS = True
                                With Erwerber(DS)
                                    ' The certificate date from the first data row is written into
                                    ' both dtUrkundegedruckt and UrkNr of every matched record,
                                    ' whichever row it came from.
                                    .dtUrkundegedruckt = checkDatum
                                    .UrkNr = checkDatum
                                    .strID_DOSB = teile(1)
                                    ' Ages above 17 compare against the adult count byDSAsErw and
                                    ' all others against the youth count byDSAsJug. The same split
                                    ' selects the branch used further down.
                                    If .intAlter > 17 Then
                                        byDSAs_Programm = .byDSAsErw
                                    Else
                                        byDSAs_Programm = .byDSAsJug
                                    End If
                                    ' The file count in field 7 is compared after subtracting
                                    ' one, so 5 in the file gives 4. When field 7 cannot be
                                    ' converted into a Byte, the local count is used.
                                    Try
                                        neueAnzahl = teile(7) - 1
                                    Catch ex As Exception
                                        neueAnzahl = byDSAs_Programm
                                    End Try
                                    ' Equal counts and a lower local count cause no entry here.
                                    ' Only a local count higher than the file's is logged, flagged
                                    ' and left for the user to sort out.
                                    Select Case byDSAs_Programm
                                        Case neueAnzahl

                                        Case Is < neueAnzahl

                                        Case Is > neueAnzahl
                                            sw_AdressCheck.WriteLine(Format(DS, "DS 0000 ") & .Nachname & ", " & .Vorname & " im Programm:  " _
                                                                     & byDSAs_Programm & " im DOSB: " & neueAnzahl & " DSAs")
                                            sw_AdressCheck.WriteLine("  Klärung erforderlich! Historie event. berichtigen")
                                            sw_AdressCheck.WriteLine()
                                            AnderesDatum = True
                                    End Select

                                    ' A higher count in the file triggers the history adjustment.
                                    ' The AK comparison at the end of this block also runs only in
                                    ' this case.
                                    If neueAnzahl > byDSAs_Programm Then
                                        Dim byStufe As Byte
                                        ' The question appears only for the first record with a
                                        ' higher count in the file. Its answer then applies to
                                        ' every later record of this run, and a No leaves
                                        ' aendern_SA False.
                                        If frage_SA = True Then
                                            If MessageBox.Show("Es gibt Datensätze, bei denen die Anzahl von Sportabzeichen" & vbLf _
                                                                             & "beim DOSB höher ist, als im Programm." & lf2 _
                                                                             & "Soll dann die Historie angepasst werden und" & vbLf _
                                                                             & "die höhere Anzahl an DSAs automatisch übernommen werden?.", strPA,
                                                                             MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                                                             MessageBoxDefaultButton.Button1, 0) = DialogResult.Yes Then
                                                aendern_SA = True
                                                AnderesDatum = True
                                            End If

                                            frage_SA = False
                                        End If
                                        If aendern_SA = True Then
                                            'Obwohl hier der DOSB als richtig unterstellt wird, kann es doch vorkommen,
                                            'dass der DOSB einen falschen Datensatz übermittelt.

                                            If teile(6) = "Bronze" Then
                                                byStufe = 1
                                            ElseIf teile(6) = "Silber" Then
                                                byStufe = 2
                                            ElseIf teile(6) = "Gold" Then
                                                byStufe = 3
                                            End If
                                            If Erwerber(DS).intAlter > 17 Then
                                                'Bei Erwachsenen sind nur die Abzeichen für das akt. Jahr enthalten
                                                If byDSAs_Programm < neueAnzahl Then
                                                    ' With no stored count, intLetzteUrkundeJahr is set
                                                    ' to the previous year and the history is built
                                                    ' afresh through Erstbefüllung_Historie_erstellen.
                                                    If anzDSAalt = 0 Then
                                                        Erwerber(DS).intLetzteUrkundeJahr = DSA.akt_Jahr - 1
                                                        ClassDSA.Erstbefüllung_Historie_erstellen(DS, neueAnzahl, byStufe, aendern_SA)
                                                        anzDSAalt = Erwerber(DS).intLetzteUrkundeJahr = DSA.akt_Jahr - 1
                                                    End If
                                                    ' With existing history, the history is rebuilt with
                                                    ' the file's count and then merged with the old
                                                    ' copy. The rebuilt DS_n.txt is read in four-line
                                                    ' groups up to the group whose first line equals
                                                    ' zeileAnzahlalt.
                                                    If anzDSAalt > 0 Then
                                                        ClassDSA.Erstbefüllung_Historie_erstellen(DS, neueAnzahl, byStufe, aendern_SA)
                                                        FileClose()
                                                        Dim objReader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadHistorie & "" & "DS_" & DS & ".txt", System.Text.Encoding.Default)
                                                        Do While objReader.EndOfStream = False
                                                            ZeileLesen = objReader.ReadLine
                                                            If ZeileLesen = zeileAnzahlalt Then Exit Do

                                                            ListesaNeu.Add(ZeileLesen)
                                                            strzeile = objReader.ReadLine
                                                            ListesaNeu.Add(strzeile)
                                                            strzeile = objReader.ReadLine
                                                            ListesaNeu.Add(strzeile)
                                                            strzeile = objReader.ReadLine
                                                            ListesaNeu.Add(strzeile)
                                                        Loop
                                                        objReader.Close()

                                                        ' The new groups are written first, and the old
                                                        ' entries are appended afterwards with append set to
                                                        ' True.
                                                        Dim objWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt", False, System.Text.Encoding.Default)
                                                        For Each z As String In ListesaNeu
                                                            objWriter.WriteLine(z)
                                                        Next
                                                        objWriter.Close()

                                                        Dim datAlt As StreamReader
                                                        datAlt = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt", System.Text.Encoding.Default)
                                                        ' Each old entry is read as four lines. Entries
                                                        ' whose fourth line is exactly "keine Daten" are
                                                        ' skipped; every other entry is copied together with
                                                        ' its following fifteen lines, nineteen lines in
                                                        ' all.
                                                        Do While datAlt.EndOfStream = False
                                                            ZeileLesen = datAlt.ReadLine
                                                            Dim ALs1Teil As String = datAlt.ReadLine
                                                            Dim ALs2Teil As String = datAlt.ReadLine
                                                            Dim ALs3Teil As String = datAlt.ReadLine
                                                            If ALs3Teil = "keine Daten" Then Continue Do
                                                            ListesaAlt.Add(ZeileLesen)
                                                            ListesaAlt.Add(ALs1Teil)
                                                            ListesaAlt.Add(ALs2Teil)
                                                            ListesaAlt.Add(ALs3Teil)

                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                        Loop
                                                        datAlt.Close()

                                                        objWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt", True, System.Text.Encoding.Default)
                                                        For Each z As String In ListesaAlt
                                                            objWriter.WriteLine(z)
                                                        Next
                                                        objWriter.Close()

                                                        FileClose()

                                                        ' The merged neu.txt replaces DS_n.txt. Afterwards
                                                        ' the alt and neu copies are removed at the end of
                                                        ' the slot's loop pass.
                                                        File.Copy(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt", ProgVariablen.PfadHistorie & "" & "DS_" & DS & ".txt", True)
                                                    End If
                                                    ' The internal remark records both counts, for
                                                    ' example "von 3 auf 5" when the program had 3 and
                                                    ' the file 5.
                                                    Erwerber(DS).Bemerkung_intern = "DSAs über Rückgabedatei angepasst von " & byDSAs_Programm & " auf " & neueAnzahl
                                                    sw_AdressCheck.WriteLine(Format(DS, "DS 0000 ") & .Nachname & ", " & .Vorname & " im Programm: " & byDSAs_Programm & " im DOSB: " & neueAnzahl)
                                                    sw_AdressCheck.WriteLine("        DSAs  berichtigt")
                                                    sw_AdressCheck.WriteLine()
                                                End If
                                            End If
                                            ' For ages up to 17 the same rebuild and merge steps
                                            ' run as in the adult branch above, with the same file
                                            ' names and list handling.
                                            If Erwerber(DS).intAlter < 18 Then
                                                If byDSAs_Programm < neueAnzahl Then
                                                    If anzDSAalt = 0 Then
                                                        Erwerber(DS).intLetzteUrkundeJahr = DSA.akt_Jahr - 1
                                                        ClassDSA.Erstbefüllung_Historie_erstellen(DS, neueAnzahl, byStufe, aendern_SA)
                                                        anzDSAalt = Erwerber(DS).intLetzteUrkundeJahr = DSA.akt_Jahr - 1
                                                    End If
                                                    If anzDSAalt > 0 Then
                                                        ClassDSA.Erstbefüllung_Historie_erstellen(DS, neueAnzahl, byStufe, aendern_SA)
                                                        FileClose()
                                                        Dim objReader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadHistorie & "" & "DS_" & DS & ".txt", System.Text.Encoding.Default)
                                                        Do While objReader.EndOfStream = False
                                                            ZeileLesen = objReader.ReadLine
                                                            If ZeileLesen = zeileAnzahlalt Then Exit Do
                                                            ListesaNeu.Add(ZeileLesen)
                                                            strzeile = objReader.ReadLine
                                                            ListesaNeu.Add(strzeile)
                                                            strzeile = objReader.ReadLine
                                                            ListesaNeu.Add(strzeile)
                                                            strzeile = objReader.ReadLine
                                                            ListesaNeu.Add(strzeile)
                                                        Loop
                                                        objReader.Close()

                                                        Dim objWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt", False, System.Text.Encoding.Default)
                                                        For Each z As String In ListesaNeu
                                                            objWriter.WriteLine(z)
                                                        Next
                                                        objWriter.Close()

                                                        Dim datAlt As StreamReader
                                                        datAlt = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt", System.Text.Encoding.Default)
                                                        Do While datAlt.EndOfStream = False
                                                            ZeileLesen = datAlt.ReadLine
                                                            Dim ALs1Teil As String = datAlt.ReadLine
                                                            Dim ALs2Teil As String = datAlt.ReadLine
                                                            Dim ALs3Teil As String = datAlt.ReadLine
                                                            If ALs3Teil = "keine Daten" Then Continue Do
                                                            ListesaAlt.Add(ZeileLesen)
                                                            ListesaAlt.Add(ALs1Teil)
                                                            ListesaAlt.Add(ALs2Teil)
                                                            ListesaAlt.Add(ALs3Teil)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                            strzeile = datAlt.ReadLine
                                                            ListesaAlt.Add(strzeile)
                                                        Loop
                                                        datAlt.Close()

                                                        objWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt", True, System.Text.Encoding.Default)
                                                        For Each z As String In ListesaAlt
                                                            objWriter.WriteLine(z)
                                                        Next
                                                        objWriter.Close()

                                                        FileClose()

                                                        File.Copy(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt", ProgVariablen.PfadHistorie & "" & "DS_" & DS & ".txt", True)
                                                    End If
                                                    sw_AdressCheck.WriteLine(Format(DS, "DS 0000 ") & .Nachname & ", " & .Vorname & " im Programm: " & byDSAs_Programm & " im DOSB: " & neueAnzahl)
                                                    sw_AdressCheck.WriteLine("        DSAs  berichtigt")
                                                    sw_AdressCheck.WriteLine()
                                                    Erwerber(DS).Bemerkung_intern = "DSAs über Rückgabedatei angepasst von " & byDSAs_Programm & " auf " & neueAnzahl

                                                End If
                                            End If
                                        Else
                                            ' When the user declined the adjustment, the
                                            ' difference is only logged with a request to check
                                            ' it. This line alone does not set AnderesDatum.
                                            If byDSAs_Programm < neueAnzahl Then
                                                sw_AdressCheck.WriteLine(Format(DS, "DS 0000 ") & .Nachname & ", " & .Vorname & " im Programm: " & byDSAs_Programm & " im DOSB: " & neueAnzahl)
                                                sw_AdressCheck.WriteLine("            Bitte prüfen und eventuell berichtigen")
                                                sw_AdressCheck.WriteLine()
                                            End If

                                        End If
                                        strzeile = Erwerber(DS).AK.Substring(1)
                                        strzeile = teile(11).Replace("+", "-")

                                        ' Field 11 has "+" replaced by "-" and is compared with
                                        ' the stored AK from its second character on. On a
                                        ' mismatch the log shows the first character of field 2
                                        ' followed by the converted field 11.
                                        If Erwerber(DS).AK.Substring(1) <> strzeile Then
                                            AnderesDatum = True
                                            sw_AdressCheck.WriteLine("DS Nr: " & CStr(IX) & " " & .Nachname & ", " & .Vorname & vbLf _
                                                                     & "AK unterschiedlich im Programm: " & .AK & "  beim DOSB: " & teile(2).Substring(0, 1) & strzeile)
                                            sw_AdressCheck.WriteLine("")
                                        End If
                                    End If

                                End With
                            End If

                            ' The working copies of each visited slot are removed after it is
                            ' handled. A failed delete is logged and flagged, and the loop goes
                            ' on.
                            FileClose()
                            Try
                                If File.Exists(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt") Then
                                    File.Delete(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "alt.txt")
                                End If
                            Catch ex As Exception
                                Dim ErgebnisZeile As String = ex.Message
                                AnderesDatum = True
                                sw_AdressCheck.WriteLine("Fehler beim Einlesen der Rückgabedatei im Datensatz: " & DS)
                                sw_AdressCheck.WriteLine(ErgebnisZeile)
                                sw_AdressCheck.WriteLine()
                            End Try

                            Try
                                If File.Exists(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt") Then
                                    File.Delete(ProgVariablen.PfadHistorie & "" & "DS_" & DS & "neu.txt")
                                End If
                            Catch ex As Exception
                                Dim ErgebnisZeile As String = ex.Message
                                AnderesDatum = True
                                sw_AdressCheck.WriteLine("Fehler beim Einlesen der Rückgabedatei im Datensatz: " & DS)
                                sw_AdressCheck.WriteLine(ErgebnisZeile)
                                sw_AdressCheck.WriteLine()
                            End Try

                        Next
                        ' A current-year row with an ID that matched no usable slot is listed as
                        ' no longer in the data set.
                        If VorhandenDS = False Then
                            nichtVorhanden = True
                            sw_AdressCheck.WriteLine(" DS: " & IX & " " & teile(4) & ", " & teile(3) & " ist nicht mehr im Datenbestand")
                            sw_AdressCheck.WriteLine("")
                        End If
                    End If
                End If
            Loop
            .Close()
        End With
        ' The log is closed before it is shown or deleted, since it could not be opened or removed
        ' while still being written.
        sw_AdressCheck.Close()
        ' The log is kept and offered for display only when something was flagged; otherwise it is
        ' deleted.
        If AnderesDatum = True Or nichtVorhanden = True Then
            If MessageBox.Show("Beim Einlesen der Rückmeldedatei sind Unstimmigkeiten festgestellt worden." & lf2 _
                               & "Das Protokoll ist auch unter: " & vbLf _
                               & strProtokoll & vbLf _
                               & "gespeichert." & lf2 _
                               & "Protokoll anzeigen?", "Rückmeldedatei einlesen", MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' The log is opened through ClassProgs.OpenDocument with the Notepad path.
                ClassProgs.OpenDocument(strProtokoll, "C:\Windows\Notepad.exe")
            End If
        Else
            File.Delete(strProtokoll)
        End If
        FileClose()

        ' The changed records are saved and then read back from the year folder, so the grid reset
        ' afterwards shows exactly what is on disk.
        ClassProgs.Kundendaten_speichern()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        GridErwerber_Reset()
        lbl_Info_Aktion.Visible = False
        ProgBar1.Visible = False
        Me.Cursor = Cursors.Default
        ' The closing message repeats whether any discrepancy or missing record was flagged during
        ' the run.
        If AnderesDatum = False And nichtVorhanden = False Then
            MsgBox("Import beendet" & lf2 & "Keine Probleme erkannt", MsgBoxStyle.Information, strPI)
            Exit Sub
        Else
            MsgBox("Import beendet" & lf2 & "Probleme erkannt. Protokoll erstellt", MsgBoxStyle.Information, strPI)
        End If

    End Sub

End Class
