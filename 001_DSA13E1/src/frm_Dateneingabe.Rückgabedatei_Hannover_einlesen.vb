' Imports a semicolon-separated return file and merges it into the in-memory Erwerber records,
' writing every mismatch it finds to a text protocol. The import first checks the version flags
' and the LSB number, asks for confirmation and saves the current data. A first pass validates the
' DOSB ID in the third header line and counts rows whose column 10 equals the current year. A
' backup is then created, and a second pass compares each row against the record indexed by its
' column 0, updating the ID, certificate number and print date and sometimes rebuilding a history
' file. At the end the protocol is shown or deleted, and the data is saved, reloaded and the grid
' reset.
Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Private Sub Rückgabedatei_Hannover_einlesen(ByVal strPfadCSV As String)
        ' Both checks run before any dialog or file access, so blocked users never reach the file.
        If flag_Vollversion = False Then
            MsgBox("Diese Funktion ist in der DEMO-Version" & lf2 & "gesperrt.", vbOKOnly + vbExclamation, strPI)
            Exit Sub
        End If

        ' LSB numbers 7, 8 and 9 are excluded from this import.
        Select Case LSBNr
            Case 7, 8, 9
                MsgBox("Diese Funktion ist für Ihren LSB nicht verfügbar.", vbOKOnly + vbExclamation, strPI)
                Exit Sub
        End Select

        Dim Nachricht As String = "Mit dieser Funktion übernehmen Sie Daten aus der Rückgabedatei vom " &
                "Hannover-Programm," & vbLf &
                "wenn Sie Ihre Daten vorher mit einer Urkundendatei dorthin versandt haben." & lf2 &
                "Bevor Sie die Daten eingelesen werden, wird eine Datensicherung erstellt." & vbLf &
                "Im Fehlerfall können Sie Ihre letzten Daten schnell wieder herstellen." & lf2 &
                "Wählen Sie nun die Datei zum Importieren." & lf2 &
                "Funktion fortsetzen?"

        ' Opens help topic "61" from the help file when the user asks for help; answering No
        ' leaves everything untouched.
        If MessageBox.Show(Nachricht, strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "61") =
            Windows.Forms.DialogResult.No Then Exit Sub

        Dim blnU9 As Boolean = False 'für DSA

        Dim dtUrkDat As Date

        Dim Kopfdaten As String = ""
        Dim strWert() As String
        Dim blnfound As Boolean = False

        Dim strPCSV As String = strPfadCSV
        Dim strJahrgang As String = ""
        ' Only the file name is split on "_", so it must contain at least three underscores.
        ' For "b_c_d_e.csv", index 3 gives "e.csv", extension included.
        Dim StrSplit() As String = Split(Path.GetFileName(strPCSV), "_")
        ' The year part is used only in the protocol file names and in the protocol's first line.
        strJahrgang = StrSplit(3)


        Dim strDateien() As String = Split(strPCSV, "Rueckgabe_")

        ' The default button is No, so pressing Enter cancels the import.
        If MessageBox.Show("Daten aus:" & lf2 & strPCSV & lf2 & "einlesen?", strPI,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) =
                           Windows.Forms.DialogResult.No Then
            If blnU9 = True Then
                System.IO.File.Delete(strPCSV)
            End If
            Exit Sub
        End If

        ' The current records, sport values and orders are saved before anything is read, so the
        ' later backup starts from the saved state.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        Dim DateiLesen_temp As System.IO.StreamReader

        Dim intLines As Integer = 4 'um die Lines anzuzeigen (bei Fehler)


        Try
            ' Any open failure (missing file, lock) ends the function before any data has changed.
            DateiLesen_temp = My.Computer.FileSystem.OpenTextFileReader(strPfadCSV, System.Text.Encoding.Default)

        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical,
                   "Fehler...")
            If blnU9 = True Then
                System.IO.File.Delete(strPCSV)
            End If

            Exit Sub
        End Try

        intLines = 4
        blnfound = False
        ' Second name for the same reader; closing either closes the stream.
        Dim LineQuell As StreamReader = DateiLesen_temp
        Dim strQuell As String
        Dim lngAnzahl As Integer = 0

        ' The first three lines are header lines; only the third is kept, and its column 0 holds
        ' the DOSB ID of the club or school.
        strQuell = LineQuell.ReadLine
        strQuell = LineQuell.ReadLine
        strQuell = LineQuell.ReadLine
        strWert = Split(strQuell, ";")
        If flag_PlusVersion = False Then
            ' With no ID stored yet, the ID from the file is adopted and saved, and the import
            ' stops so the user can check it in the customer data first.
            If Kundendaten.IDNrDOSB = 0 Then
                Beep()
                Kundendaten.IDNrDOSB = strWert(0)
                MsgBox("Ihr Verein/Schule hat noch keine DOSB ID Nummer." & lf2 &
                       "Diese wird nun übertragen und die Funktion verlassen." & lf2 &
                       "Bitte prüfen Sie in den eigenen Vereins-/Schuldaten," & vbLf &
                       "ob die DOSB-ID eingetragen und für Ihren Verein/Schule richtig ist.",
                           vbOKOnly + vbInformation, "WICHTIG: Rückmeldung einlesen")
                frm_Hauptmenü.tb_IdentNr.Text = Kundendaten.IDNrDOSB.ToString
                ClassProgs.Kundendaten_speichern()
                LineQuell.Close()
                ' The return file is deleted in this branch, so the user needs the file again to
                ' run the import afterwards.
                System.IO.File.Delete(strPCSV)
                btn_zurück.PerformClick()
                frm_Hauptmenü.btn_Kundendaten.PerformClick()
                Exit Sub
            Else
                ' A stored ID that differs from column 0 ends the import; a non-numeric column 0
                ' makes CDbl throw here, outside any Try.
                If Kundendaten.IDNrDOSB > 0 And Kundendaten.IDNrDOSB <> CDbl(Trim(strWert(0))) Then
                    Beep()
                    MsgBox("Ihre DOSB ID Nummer: " & Kundendaten.IDNrDOSB & lf2 &
                           "stimmt nicht mit der DOSB-ID Nummer überein: " & strWert(0) & lf2 &
                           "Die Funktion ist unzulässig und wird abgebrochen.?", vbOKOnly + vbCritical, "Rückmeldung einlesen")
                    DateiLesen_temp.Close()
                    System.IO.File.Delete(strPCSV)

                    Exit Sub
                End If
            End If
        Else
            Dim blnSparte_gefunden As Boolean = False
            ' Searches every organisation slot from 0 through maxSparten inclusive; the file is
            ' accepted if any slot carries the file's DOSB ID.
            For intI As Integer = 0 To DSA.maxSparten
                If PLUS_Sparten(intI).OrgDOSB_ID = CDbl(strWert(0)) Then
                    blnSparte_gefunden = True
                    Exit For
                End If
            Next
            If blnSparte_gefunden = False Then
                Beep()
                MessageBox.Show("Die DOSB ID: " & strWert(0) & "  in der Datei" & lf2 &
                                "ist nicht in Ihren Organisationen initialisiert." & lf2 &
                                "Die Funktion wird abgebrochen.", "Datenimport Rückmeldedatei", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DateiLesen_temp.Close()
                System.IO.File.Delete(strPCSV)
                Exit Sub
            End If
            Dim Sportfest As Boolean = frm_Einstellungen.chk_Sportfest.Checked

        End If

        intLines = 4

        strQuell = LineQuell.ReadLine


        ' The first pass only counts rows and changes no data; it lets the function stop cheaply
        ' when the file holds nothing for the current year.
        Do Until LineQuell.EndOfStream
            strQuell = LineQuell.ReadLine
            intLines += 1

            ' An empty line ends the count, so rows after a blank line are ignored.
            If strQuell = "" Then Exit Do


            strWert = Split(strQuell, ";")

            Try
                ' Column 10 holds the year. A row with fewer than 11 fields or a non-numeric year
                ' throws, and the handler below reports the line number.
                If CDbl(strWert(10)) = DSA.akt_Jahr Then
                    lngAnzahl += 1
                End If
            Catch ex As Exception
                ' Yes opens the file in its associated program for inspection; both answers end
                ' the import before any record has changed.
                If MessageBox.Show("Im Datensatz  " & strWert(0) & "  in Zeile:  " & intLines & "  in der Datei:" & lf2 &
                                  strPfadCSV & lf2 &
                                  "ist ein schwerer Datenfehler." & lf2 &
                                  "Die Einleseroutine wurde abgebrochenen" & lf2 &
                                  "Welches Datenelement den Fehler verursacht hat, kann nicht festgestellt werden." & lf2 &
                                  "Bitte wenden Sie sich an die Softwareerstellung H.G. Pelvarel." & lf2 &
                                  "Soll versucht werden die Datei direkt in MS EXCEL anzuzeigen.", "Erstbefüllung",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) =
                            Windows.Forms.DialogResult.No Then
                    lbl_Info_Aktion.Visible = False
                    ProgBar1.Visible = False
                    LineQuell.Close()
                    Exit Sub

                Else
                    LineQuell.Close()
                    ClassProgs.OpenDocument(strPfadCSV, "")
                    lbl_Info_Aktion.Visible = False
                    ProgBar1.Visible = False
                    If blnU9 = True Then
                        System.IO.File.Delete(strPCSV)
                    End If
                    Exit Sub

                End If
            End Try

        Loop
        LineQuell.Close()
        LineQuell = Nothing

        ' With no rows for the current year, the import stops before the backup and before any
        ' record changes.
        If lngAnzahl = 0 Then
            MsgBox("in dieser Rückgabedatei sind keine Daten für: " & DSA.akt_Jahr & lf2 &
                   "Funktion wird abgebrochen.",
                   vbOKOnly + vbExclamation, strPI)
            If blnU9 = True Then
                System.IO.File.Delete(strPCSV)
            End If
            Exit Sub
        End If

        ' Resets the grid before the records are modified.
        GridErwerber_Reset()


        Dim DateiLesen As System.IO.StreamReader
        Dim Kopfdaten1 As String = ""
        Dim Kopfdaten2 As String = ""
        Dim Kopfdaten3 As String = ""
        ' Date and time down to the millisecond go into the name, so each run writes its own
        ' protocol.
        Dim strPfadProt As String = ProgVariablen.PfadDaten & "Protokoll Rückmeldung KSB-SSB " & strJahrgang & " " &
            Now.ToString("yyyyMMdd HHmmss fff") & " .txt"

        Dim strPfadProtGedruckt As String = ProgVariablen.PfadDaten & "Protokoll Urkunden bereits gedruckt" &
            strJahrgang & " " & Now.ToString("yyyyMMdd HHmmss fff") & " .txt"


        If MessageBox.Show(lngAnzahl & " Daten werden überprüft." & lf2 &
                           "Dies kann länger dauern." & lf2 &
                           "Funktion fortsetzen?", strPI,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) =
                           Windows.Forms.DialogResult.No Then
            If blnU9 = True Then
                System.IO.File.Delete(strPCSV)
            End If

            Exit Sub
        End If
        ' The backup is created only after the last confirmation, immediately before the first
        ' record change.
        ClassDSA.Datensicherung_anlegen("Rückgabedatei einlesen", 1)

        ' Reopens the file from the start for the second pass that applies the changes.
        DateiLesen = My.Computer.FileSystem.OpenTextFileReader(strPfadCSV, System.Text.Encoding.Default)
        ' Append is False, so an existing file with the same name would be overwritten.
        Dim OutputFile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPfadProt, False, System.Text.Encoding.Default)
        OutputFile.WriteLine(" Rückmeldung vom KSB/SSB vom " & strJahrgang & "  eingelesen am " & Now())
        OutputFile.WriteLine("")
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Rückmeldedaten einlesen ................"


        Dim liste As New List(Of String)


        With ProgBar1
            ' The second pass counts every row, including rows for other years, so it can exceed
            ' the first-pass count; the extra 5 and the Math.Min below keep Value within Maximum.
            .Maximum = lngAnzahl + 5
            .Minimum = 0
            .Visible = True
        End With
        lngAnzahl = 0
        intLines = 4

        With DateiLesen
            Kopfdaten1 = .ReadLine
            Kopfdaten2 = .ReadLine
            Kopfdaten3 = .ReadLine

        End With


        ' The third header line is parsed again here; column 4 carries the KSB e-mail address.
        strWert = Split(Kopfdaten3, ";")

        ' Outside the Plus version, a changed KSB e-mail address is adopted into the customer data
        ' and the main menu field; it is saved by the Kundendaten_speichern call at the end.
        If flag_PlusVersion = False Then
            If Kundendaten.EMailKSB <> strWert(4) Then
                Kundendaten.EMailKSB = strWert(4)
                frm_Hauptmenü.tb_EMail_KSB.Text = strWert(4)
                MsgBox("E-Mail Adresse vom KSB hat sich geändert und wurde erneuert.", vbOKOnly + vbInformation, strPI)
            End If
        End If
        With DateiLesen
            ' Discards the fourth line again so the loop starts at the first data row.
            Kopfdaten = .ReadLine

            Do Until .EndOfStream
                lngAnzahl += 1
                ProgBar1.Value = Math.Min(lngAnzahl, ProgBar1.Maximum)
                ' Lets the form repaint and update the progress bar during a long import.
                Application.DoEvents()

                Try
                    Kopfdaten = DateiLesen.ReadLine()

                    strWert = Split(Kopfdaten, ";")

                    intLines += 1

                    ' A line without a semicolon, such as an empty line, splits into one element
                    ' and ends the pass.
                    If strWert.Length > 1 Then
                        'Überprüfen des alten Datensatzes bzgl. der Daten

                        Dim strAlt As String = strWert(2) & strWert(3) & CDate(strWert(4)) & strWert(5) & strWert(8) & strWert(7)
                        ' Column 0 is used directly as the index into Erwerber, so the row must
                        ' belong to this data set's numbering.
                        DS = strWert(0)
                        ' Expected columns: 1 DOSB ID, 2 surname, 3 first name, 4 birth date, 5
                        ' programme letter M/W, 6 certificate number, 7 certificate code, 8 number
                        ' of passes, 9 print date.
                        With Erwerber(DS)
                            Dim strProgramm As String
                            Dim strNeu As String
                            ' A surname of "|" marks an empty slot; such rows go to the else
                            ' branch and are logged as unknown.
                            If .Nachname <> "|" Then 'Datensatz leer
                                strProgramm = "W"
                                If .byGeschlecht = 1 Then strProgramm = "M"

                                'fortlaufendes Programm
                                Dim byNeu As Byte = .byDSAsJug
                                ' Holders older than 17 are compared on the adult pass count,
                                ' everyone else on the youth count.
                                If .intAlter > 17 Then byNeu = .byDSAsErw
                                ' The expected pass count is the stored count plus one, because
                                ' the returned row describes the new pass. Example: a 15-year-old
                                ' with byDSAsJug = 2 needs column 8 = 3, or the strings differ.
                                strNeu = .Nachname & .Vorname & .dtGeburt & strProgramm & (byNeu + 1) & .byUrkunde
                                ' Any difference in name, birth date, programme letter, count or
                                ' certificate marks the import as having discrepancies; the
                                ' specific fields are logged below.
                                If strAlt <> strNeu Then
                                    blnfound = True
                                    If CInt(strWert(8)) <> byNeu + 1 Then
                                        Dim byD As Byte = 0
                                        ' Only at age 18 is the history rebuilt to match the KSB
                                        ' count; for other ages a count mismatch is logged only
                                        ' when a history file already exists.
                                        If Erwerber(DS).intAlter = 18 Then
                                            Dim TextZ As String = ""
                                            Dim DateiE As System.IO.StreamWriter

                                            Try
                                                DateiE = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadHistorie &
                                          "DS_" & DS & ".txt", False, System.Text.Encoding.Default)
                                                Dim intK_alt As Integer
                                                ' The first history year is chosen so the written
                                                ' years end the year before the current one.
                                                ' Example: current year J and column 8 = 3 give the
                                                ' years J-2 and J-1, and byD ends at 2. With column
                                                ' 8 = 1 the range is empty and byD stays 0.
                                                Dim intAnfang As Integer = DSA.akt_Jahr - strWert(8) + 1

                                                ' Each year adds four lines to the history file: the
                                                ' year, an age class, a badge text and "keine
                                                ' Daten".
                                                For intK = intAnfang To DSA.akt_Jahr - 1
                                                    DateiE.WriteLine(intK)
                                                    intK_alt = intK - Erwerber(DS).dtGeburt.Year

                                                    byD = CByte(intK - intAnfang + 1)
                                                    ' Years before this cutoff use the older three-badge
                                                    ' scheme and old age classes; later years always get
                                                    ' "Gold" and the current age class.
                                                    If intK < 2013 Then 'in den alten Programmen gab es nur 3 Abzeichen
                                                        Dim byAltNr As Byte
                                                        ' Juniors (byAK below 7) go Bronze, Silber, Gold,
                                                        ' then "Gold n J" from the fourth pass on. Adults
                                                        ' get Bronze for passes 1–2, Silber for 3–4 and Gold
                                                        ' after that.
                                                        If Erwerber(DS).byAK < 7 Then
                                                            'Junioren
                                                            TextZ = "Bronze J"
                                                            Select Case byD
                                                                Case 2
                                                                    TextZ = "Silber J"
                                                                Case 3
                                                                    TextZ = "Gold J"
                                                                Case Is > 3
                                                                    TextZ = "Gold " & byD & " J"
                                                            End Select
                                                        Else
                                                            TextZ = "Bronze"
                                                            Select Case byD
                                                                Case 3, 4
                                                                    TextZ = "Silber"
                                                                Case Is > 4
                                                                    TextZ = "Gold"
                                                            End Select

                                                        End If
                                                        byAltNr = frm_Historie.byAKalt_feststellen(intK_alt)
                                                        DateiE.WriteLine(strAlterklasse_alt(byAltNr))
                                                    Else

                                                        DateiE.WriteLine(strAK(ClassDSA.ByAK_feststellen(intK_alt)))
                                                        TextZ = "Gold"
                                                    End If
                                                    DateiE.WriteLine(TextZ)
                                                    DateiE.WriteLine("keine Daten")
                                                Next
                                            Catch ex As Exception
                                                Beep()
                                                MsgBox("Fehler Historie schnell erstellen")
                                                DateiLesen.Close()
                                                If DateiE IsNot Nothing Then DateiE.Close()
                                                OutputFile.Close()
                                                If File.Exists(ProgVariablen.PfadHistorie & "DS_" & DS & ".txt") = True Then
                                                    File.Delete(ProgVariablen.PfadHistorie & "DS_" & DS & ".txt")
                                                End If

                                                Exit Sub
                                            End Try

                                            DateiE.Close()
                                            ' The rebuilt count byD replaces the youth or adult
                                            ' counter, chosen by the age class. The record's own
                                            ' pass is not part of this count.
                                            If Erwerber(DS).byAK < 7 Then
                                                Erwerber(DS).byDSAsJug = byD
                                            Else
                                                Erwerber(DS).byDSAsErw = byD
                                            End If


                                            ' Triggers the history form's display button after the
                                            ' new history file has been written.
                                            frm_Historie.btn_Historie_anzeigen.PerformClick()
                                            OutputFile.WriteLine("Historie wurde angepasst, nach dem Stand vom KSB")
                                            OutputFile.Write("")
                                            OutputFile.WriteLine(DS & " DOSB ID: " & .intID_DOSB &
                                                                  " " & .Nachname & ", " & .Vorname & " im Prog. " &
                                                             byNeu + 1 & " > vom KSB " & strWert(8))
                                            OutputFile.WriteLine("")


                                        Else
                                            If File.Exists(ProgVariablen.PfadHistorie & "DS_" & DS & ".txt") Then
                                                OutputFile.WriteLine("Anzahl Prüfungen stimmt nicht überein bei             KLÄRUNG MIT KSB ERFORDERLICH!!!")
                                                OutputFile.Write("")
                                                OutputFile.WriteLine(DS & " DOSB ID: " & .intID_DOSB & "   " & .Nachname & ", " & .Vorname)
                                                OutputFile.WriteLine("  im Programm " & (byNeu + 1) & "  >>  vom KSB/SSB " & strWert(8))

                                                OutputFile.WriteLine("")
                                            End If


                                        End If


                                    End If

                                    ' Certificate, birth date, first name and surname are each
                                    ' compared separately, so one row can produce several protocol
                                    ' entries.
                                    If strWert(7) <> .byUrkunde Then
                                        OutputFile.WriteLine("Urkunde stimmt nicht überein bei ")
                                        OutputFile.Write("")
                                        OutputFile.WriteLine(DS & " " & .Nachname & ", " & .Vorname)
                                        OutputFile.Write("")
                                        ' Both values are used as indexes into strUrkunde, so
                                        ' column 7 must be a valid certificate index.
                                        OutputFile.WriteLine("  im Programm " & strUrkunde(.byUrkunde) &
                                                            "  >>  vom KSB/SSB " & strUrkunde(strWert(7)))
                                        OutputFile.WriteLine("")
                                    End If
                                    If strWert(4) <> .dtGeburt Then
                                        OutputFile.WriteLine("Geburtsdatum stimmt nicht überein bei ")
                                        OutputFile.Write("")
                                        OutputFile.WriteLine(DS & " " & .Nachname & ", " & .Vorname)
                                        OutputFile.Write("")
                                        OutputFile.WriteLine("  im Programm " & .dtGeburt &
                                                            "  >>  vom KSB/SSB " & strWert(4))
                                        OutputFile.WriteLine("")
                                    End If
                                    If strWert(3).ToString <> .Vorname.ToString Then
                                        OutputFile.WriteLine("Vorname stimmt nicht überein bei ")
                                        OutputFile.Write("")
                                        OutputFile.WriteLine(DS & " " & .Nachname & ", " & .Vorname)
                                        OutputFile.Write("")
                                        OutputFile.WriteLine("  im Programm " & .Vorname &
                                                            "  >>  vom KSB/SSB " & strWert(3))
                                        OutputFile.WriteLine("")
                                    End If
                                    If strWert(2).ToString <> .Nachname.ToString Then
                                        OutputFile.WriteLine("Nachname stimmt nicht überein bei ")
                                        OutputFile.Write("")
                                        OutputFile.WriteLine(DS & " " & .Nachname & ", " & .Vorname)
                                        OutputFile.Write("")
                                        OutputFile.WriteLine("  im Programm " & .Nachname &
                                                            "  >>  vom KSB/SSB " & strWert(2))
                                        OutputFile.WriteLine("")
                                    End If
                                End If

                                ' Overwritten for every known record, so after the loop it holds
                                ' the value from the last known row in the file.
                                dtUrkDat = Erwerber(DS).dtUrkundendatei_geschrieben
                                ' ID, certificate number and print date are taken from the file
                                ' for every known record, whether or not differences were found.
                                .intID_DOSB = CInt(strWert(1))
                                .UrkNr = strWert(6)
                                ' A column 9 that is not a date throws, and the whole import is
                                ' ended by the handler below.
                                Erwerber(DS).dtUrkundegedruckt = CDate(strWert(9))
                            Else
                                ' Rows whose index points to an empty slot are only logged; no
                                ' record is created for them.
                                OutputFile.WriteLine("!!!!!   Erwerber ist nicht im Datenbestand !!!!!")
                                OutputFile.Write("")
                                OutputFile.WriteLine(DS & " DOSB ID: " & strWert(1) & "  " & strWert(2) & ", " & strWert(3) & " " &
                                                     CDate(strWert(4)))
                                OutputFile.WriteLine("")
                                blnfound = True
                            End If
                        End With

                    Else
                        Exit Do
                    End If
                Catch ex As Exception
                    ' Any conversion or index error in a row ends the import; records already
                    ' changed in memory are not saved here, and the backup from above remains.
                    Beep()
                    DateiLesen.Close()
                    OutputFile.Close()
                    .Close()
                    lbl_Info_Aktion.Visible = False
                    ProgBar1.Visible = False
                    btn_zurück.PerformClick()
                    If MessageBox.Show("Im Datensatz  " & strWert(0) & "  in Zeile:  " & intLines & "  in der Datei:" & lf2 &
                                      strPfadCSV & lf2 &
                                      "ist ein schwerer Datenfehler." & lf2 &
                                      "Die Einleseroutine wurde abgebrochenen" & lf2 &
                                      "Welches Datenelement den Fehler verursacht hat, kann nicht festgestellt werden." & lf2 &
                                      "Bitte wenden Sie sich an die Softwareerstellung H.G. Pelvarel." & lf2 &
                                      "Soll versucht werden die Datei direkt in MS EXCEL anzuzeigen.", strPI,
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) =
                            Windows.Forms.DialogResult.No Then Exit Sub
                    ClassProgs.OpenDocument(strPfadCSV, "")
                    Exit Sub
                End Try
            Loop
        End With

        DateiLesen.Close()
        DateiLesen = Nothing

        ' Checks every record whose certificate-file timestamp equals the one captured from the
        ' last known row; the ones whose print date still formats as an unset date are logged and
        ' mark discrepancies.
        For i As Integer = 0 To DSA.maxDimDaten
            If dtUrkDat = Erwerber(i).dtUrkundendatei_geschrieben Then
                If Erwerber(i).dtUrkundegedruckt.ToShortDateString = "01.01.0001" Then
                    OutputFile.WriteLine("Urkunde bereits gedruckt: " & i & "  " & Erwerber(i).Nachname & ", " &
                                         Erwerber(i).Vorname)
                    blnfound = True
                End If
            End If
        Next

        OutputFile.Close()

        ' The protocol is kept and offered for viewing only when a discrepancy was found;
        ' otherwise it is deleted.
        If blnfound = True Then
            If MessageBox.Show("Beim Einlesen der Rückmeldedatei sind Unstimmigkeiten festgestellt worden." & lf2 &
                            "Das Protokoll ist auch unter: " & vbLf & strPfadProt & vbLf &
                            "gespeichert." & lf2 &
                            "Protokoll anzeigen?", "Rückmeldedatei einlesen", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ClassProgs.OpenDocument(strPfadProt, "C:\Windows\Notepad.exe")
            End If
        Else
            File.Delete(strPfadProt)
        End If
        Try
            If blnU9 = True Then
                System.IO.File.Delete(strPfadCSV)
            End If
        Catch ex As Exception

        End Try

        ' Saving and then reloading the records, followed by a grid reset, makes the form show the
        ' imported state.
        ClassProgs.Kundendaten_speichern()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        GridErwerber_Reset()
        lbl_Info_Aktion.Visible = False
        ProgBar1.Visible = False

        Cursor = Cursors.Default
        ' The closing message only reports whether discrepancies were found; the details are in
        ' the protocol.
        If blnfound = False Then
            MsgBox("Import beendet" & lf2 & "Keine Probleme erkannt", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, strPI)

        Else
            MsgBox("Import beendet" & lf2 & "Probleme erkannt. Protokoll erstellt", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, strPI)

        End If

    End Sub


End Class
