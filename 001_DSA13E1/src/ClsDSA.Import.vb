' Imports a semicolon-separated CSV file, given directly or inside a zip archive, into the shared
' Erwerber and Sportwerte arrays of ClsDSA, either replacing all records or merging into the
' existing ones. The single method checks the file header against the stored club data, pre-scans
' the rows for sport values and current-year certificates, and asks the user for the mode. It then
' reads every data row: in merge mode it matches the row to a used slot by intID_DOSB or by a key
' built from names, birth date and gender, and otherwise it fills a free slot. Six protocol text
' files are written during the pass; afterwards each is offered for viewing or deleted, depending
' on its counter. The data files are saved before the import and saved and read back after it, and
' the data-check menu item is triggered at the end.
Imports System.IO
Imports System.Text

Partial Public Class ClsDSA
    ''' <summary>
    ''' Organisation is used in the name checks, the protocol file names and headers, and the Sparte
    ''' test; VNr and ID appear only in the opening dialog. The results land in the shared Erwerber
    ''' and Sportwerte arrays, the protocol files and the saved data files. Each Exit Sub taken
    ''' after a zip has been extracted deletes the extracted CSV before leaving.
    ''' </summary>
    Public Sub Erstbefüllung_DSA_digital(ByVal Organisation As String, ByVal VNr As String, ByVal ID As Integer)
        ' From akt_Jahr 2025 on the import refuses to run; for 2024 or earlier it continues.
        If Start.DSA.akt_Jahr >= 2025 Then
            Beep()
            MsgBox("Diese Funktion ist leider nicht mehr verfügbar.", MsgBoxStyle.Critical, Start.strPI)
            Exit Sub
        End If
        Dim lngZeile As Integer = 0
        Dim rückmeldung As DialogResult
        Dim strZeile As String = ""
        Dim flag_Zipdatei As Boolean = False
        Dim intDS_unterschiedlicheDSA As Integer = 0
        Dim strUrkNr As String
        Dim strTeile() As String
        Dim strTeileVerein() As String
        Dim i As Integer
        Dim ii As Integer
        Dim intAlter As Integer
        ' Holds the count from field 0 of the first file line. It sizes the progress bar and is
        ' shown in the dialogs, but it does not limit how many rows are read.
        Dim intDatensätze_eingelesen As Integer = 0
        ' Set by the pre-scan once any row carries sport values. It decides whether the pre-import
        ' warning appears and how the closing summary is worded.
        Dim blnSVorhanden As Boolean = False
        Dim intSportwerte As Integer = 0
        Dim flag_SportwerteEintragen As Boolean = False
        Dim flag_Sportwerteimportieren As Boolean = False
        Dim blnDS_gefunden As Boolean = False
        ' Each counter below feeds one protocol file or summary. A protocol is offered at the end
        ' only when its counter is above zero; otherwise its file is deleted.
        Dim intDatensätze_neu As Integer = 0
        Dim intDatensätze_mit_ID As Integer = 0
        Dim intDatensätze_mit_ID_vorhanden As Integer = 0
        Dim intSchwimmnachweisGeändert As Integer = 0
        Dim intUrkundenvorhanden As Integer = 0
        Dim intAllgemeineProtokolleintrag As Integer = 0
        Dim OrgName As String
        Dim objStreamReader_Erwerber As StreamReader
        Dim objStreamReader_Datenbasis As StreamReader
        Dim objStreamWriter_Urkundenvorhanden As StreamWriter
        Dim StrPfadUrkundenvorhanden As String
        Dim objStreamWriter_mitID As StreamWriter
        Dim StrPfadmitID As String
        Dim objStreamWriter_DSAgeändert As StreamWriter
        Dim StrPfadDSAgeändert As String
        Dim objStreamWriter_AllgemeineProtokolleintrag As StreamWriter
        Dim StrPfadallgemeineProtokolleintrag As String
        Dim objStreamWriter_SchwimmnachweiseGeändert As StreamWriter
        Dim strDateiSWGeandert As String
        Dim StrPfadNEU As String
        Dim objStreamWriterNEU As StreamWriter
        ' Keeps the caller's Start.DS, which the main pass reuses as its target slot index. It is
        ' restored only when the import runs to the end.
        Dim intOriginalDS As Integer
        ' The help overload adds a Help button that opens topic 81 of the program help file.
        ' DialogResult.No and vbNo share the value 7, so the test that follows matches the No
        ' button.
        rückmeldung = MessageBox.Show("Mit dieser Funktion können Sie Daten für:" & lf2 & Organisation & vbLf & "Organisation Nr.: " & VNr & vbLf & "DOSB ID: " & ID & lf2 & "von Ihrem KSB/SSB/RSB übernehmen," & vbLf &
                                          "wenn Ihr Verein/Schule/Organisation bereits bei Ihrem KSB/SSB/RSB erfasst ist." & lf2 &
                                          "Bevor Sie die Daten einlesen, sollten Sie unbedingt eine externe Datensicherung erstellen," & vbLf &
                                          "um im Fehlerfall Ihre letzten Daten schnell wieder herstellen zu können." & lf2 &
                                          "Weitere Informationen finden Sie unter ""Hilfe""" & lf2 &
                                          "Wählen Sie nun die Datei zum Importieren. Sie beginnt mit ""Erwerber--???????.csv""" & lf2 &
                                          "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "81")
        If rückmeldung = vbNo Then Exit Sub
        'Datensicherung
        ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
        Dim strImportDateiname As String = ""
        Dim strUmbenennen As String = ""
        With frm_Dateneingabe.OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            ' Only files whose names start with Erwerber and end in .csv or .zip are offered,
            ' matching the name the opening dialog asks for.
            .Filter = "Erwerber(*.csv;*.zip)|Erwerber*.csv;Erwerber*.zip"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                strImportDateiname = .FileName
                ' A zip is not read in place. The target CSV name is built in the PfadFirma
                ' folder, any older file of that name is removed, and the archive is extracted
                ' there. Example: Erwerber--x.csv.zip gives Erwerber--x.csv by dropping .zip,
                ' while Erwerber--x.zip gives Erwerber--x.csv by swapping the extension;
                ' CompareMethod.Text makes Replace ignore case.
                If UCase(strImportDateiname).Contains(".ZIP") Then
                    strImportDateiname = Start.ProgVariablen.PfadFirma & Path.GetFileName(strImportDateiname)
                    If UCase(strImportDateiname).Contains(".CSV") Then strUmbenennen = Replace(strImportDateiname, ".zip", "", Compare:=CompareMethod.Text)
                    If Not UCase(strImportDateiname).Contains(".CSV") Then strUmbenennen = Replace(strImportDateiname, ".zip", ".csv", Compare:=CompareMethod.Text)
                    If IO.File.Exists(strUmbenennen) Then IO.File.Delete(strUmbenennen)
                    ' If extraction fails, the method ends without a message through the label at
                    ' the end. flag_Zipdatei is still False at that point, so no delete is
                    ' attempted.
                    If Zipper.entzippen_Datei(frm_Dateneingabe.OpenFileDialog1.FileName, Start.ProgVariablen.PfadFirma, strPasswort_zip_LSB) = False Then GoTo Erstbefüllung
                    ' From here on flag_Zipdatei tells each exit path to delete the extracted CSV.
                    flag_Zipdatei = True
                    strImportDateiname = strUmbenennen
                End If
            Else
                GoTo Erstbefüllung
            End If
        End With
        'Auslesen und Formateinstellungen überprüfen, Datenüberprüfung
        objStreamReader_Erwerber = Nothing
        Try
            ' Encoding.Default reads the file in the system's ANSI code page, the same encoding
            ' used later for the protocol files.
            objStreamReader_Erwerber = My.Computer.FileSystem.OpenTextFileReader(strImportDateiname, System.Text.Encoding.Default)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            If Not IsNothing(objStreamReader_Erwerber) Then objStreamReader_Erwerber.Close()
            If flag_Zipdatei Then File.Delete(strImportDateiname)
            Exit Sub
        End Try
        ' Both variables refer to the same reader, so closing objStreamReader_Datenbasis further
        ' down also closes objStreamReader_Erwerber.
        objStreamReader_Datenbasis = objStreamReader_Erwerber
        strZeile = objStreamReader_Datenbasis.ReadLine
        ' The first line of the file must start with a number: field 0 is the record count. A
        ' non-numeric first field makes CInt throw, which is treated as the wrong file having been
        ' picked.
        strTeile = Split(strZeile, ";")
        Try
            intDatensätze_eingelesen = CInt(strTeile(0))
        Catch ex As Exception
            MsgBox("Datenfehler" & lf2 & "richtige Erwerber-Datei markiert?")
            objStreamReader_Erwerber.Close()
            If flag_Zipdatei Then File.Delete(strImportDateiname)
            Exit Sub
        End Try
        ' The second file line is read and discarded. The third line holds the club data: field 0
        ' an ID, field 1 the club number, field 2 the club name. strTeileVerein keeps these fields
        ' for the main pass, which may copy field 0 into the customer data.
        strZeile = objStreamReader_Datenbasis.ReadLine
        strTeile = Split(objStreamReader_Datenbasis.ReadLine, ";")
        strTeileVerein = strTeile
        ' Without flag_PlusVersion, both the club number and the name are checked against the
        ' stored customer data; with it, only the name is checked, against the Organisation
        ' argument. A mismatch only warns: OK continues and Cancel aborts.
        If flag_PlusVersion = False Then
            If Trim(Start.Kundendaten.Vereinsnummer) <> Trim(strTeile(1)) Then
                Beep()
                rückmeldung = MessageBox.Show("Ihre Vereinsnummer: " & lf2 & Start.Kundendaten.Vereinsnummer & lf2 &
                                              "stimmt nicht mit der" & vbLf & " Vereinsnummer im KSB/RSB/SSB:" & vbLf & strTeile(1) & lf2 &
                                              "überein." & lf2 & "Sind Sie sicher, das dies die richtige Datei?", "Datenimport Erstbefüllung", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If rückmeldung = Windows.Forms.DialogResult.Cancel Then
                    objStreamReader_Erwerber.Close()
                    If flag_Zipdatei = False Then GoTo Erstbefüllung
                    File.Delete(strImportDateiname)
                    Exit Sub
                End If
            End If
            ' The name check is a substring test that passes when the stored name contains the
            ' trimmed file name. For example, a stored "TSV Beispiel e.V." accepts "TSV Beispiel",
            ' and an empty name field in the file always passes.
            If Not (Start.Kundendaten.Organisation.Contains(Trim(strTeile(2)))) Then
                Beep()
                rückmeldung = MessageBox.Show("Ihre Vereins-/Schulbezeichnung: " & lf2 & Start.Kundendaten.Organisation & lf2 &
                                              "stimmt nicht mit der" & vbLf & " Vereins-/Schulbezeichnungim KSB/RSB/SSB:" & lf2 &
                                              strTeile(2) & lf2 & "überein." & lf2 & "Sind Sie sicher, das dies die richtige Datei?", "Datenimport Erstbefüllung", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If rückmeldung = Windows.Forms.DialogResult.Cancel Then
                    objStreamReader_Erwerber.Close()
                    If flag_Zipdatei = False Then GoTo Erstbefüllung
                    File.Delete(strImportDateiname)
                    Exit Sub
                End If
            End If
        Else
            ' In the flag_PlusVersion branch the comparison is exact and only the file value is
            ' trimmed, so any difference in case or wording triggers the warning.
            If Organisation <> Trim(strTeile(2)) Then
                Beep()
                rückmeldung = MessageBox.Show("Ihre Vereins-/Schulbezeichnung: " & lf2 & Organisation & lf2 &
                                              "stimmt nicht mit der" & vbLf & " Vereins-/Schulbezeichnung im KSB/RSB/SSB:" & lf2 &
                                              strTeile(2) & lf2 & "überein." & lf2 & "Sind Sie sicher, das dies die richtige Datei ist?", "Datenimport Erstbefüllung", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If rückmeldung = Windows.Forms.DialogResult.Cancel Then
                    objStreamReader_Erwerber.Close()
                    If flag_Zipdatei = False Then GoTo Erstbefüllung
                    File.Delete(strImportDateiname)
                    Exit Sub
                End If
            End If
        End If
        ' The reader is closed and reopened so that the pre-scan starts again from the top.
        objStreamReader_Datenbasis.Close()
        objStreamReader_Datenbasis = Nothing
        objStreamReader_Erwerber = My.Computer.FileSystem.OpenTextFileReader(strImportDateiname, System.Text.Encoding.Default)
        ' The pre-scan skips the same header block read above plus a fourth line. Quotes are
        ' removed so that the numeric tests see bare field values.
        strZeile = Replace(objStreamReader_Erwerber.ReadLine, """", "")
        strZeile = Replace(objStreamReader_Erwerber.ReadLine, """", "")
        strZeile = Replace(objStreamReader_Erwerber.ReadLine, """", "")
        strZeile = Replace(objStreamReader_Erwerber.ReadLine, """", "")
        i = 0
        ' Each row is checked for sport values: field 21 at least 100, field 26 at least 200,
        ' field 31 at least 300, or field 36 at least 400. The Try keeps a short row from stopping
        ' the scan, because an index past the end is swallowed.
        Do Until objStreamReader_Erwerber.EndOfStream
            strZeile = Replace(objStreamReader_Erwerber.ReadLine, """", "")
            strTeile = Split(strZeile, ";")
            Try
                If Val(strTeile(21)) >= 100 Or Val(strTeile(26)) >= 200 Or Val(strTeile(31)) >= 300 Or Val(strTeile(36)) >= 400 Then
                    blnSVorhanden = True
                End If
            Catch ex As Exception
            End Try
            ' This runs outside the Try; a row with fewer than 20 fields is not counted. The year
            ' is matched as text anywhere in field 19.
            If strTeile.Length > 19 AndAlso strTeile(19).Contains(CStr(Start.DSA.akt_Jahr)) Then i += 1
        Loop
        objStreamReader_Erwerber.Close()
        ' The warning appears only when rows carry a current-year certificate while no row carries
        ' sport values. Button2 makes No the default, and No aborts the import.
        If i > 0 AndAlso blnSVorhanden = False Then
            Beep()
            rückmeldung = MessageBox.Show("Die Erwerberdatei, die Sie einlesen beinhaltet Datensätze," &
                                          vbLf & "die bereits in diesem Jahr eine Urkunde erhalten haben." & lf2 &
                                          "Insgesamt " & i & " Urkunden." & lf2 &
                                          "Diese Erwerberdatei" & vbLf & "beinhaltet aber nicht die dazugehörigen Sportwerte." & lf2 &
                                          "Sie können die Daten trotzdem einlesen," & vbLf & "oder Sie bestellen bei Ihrem SSB/KSB/SSB die Erwerberdatei" & vbLf &
                                          "speziell für das ""PELVAREL"" Programm." & lf2 &
                                          "Dann werden auch die Sportwerte eingelesen (empfohlen)." & lf2 &
                                          "Bitte wählen:" & lf2 &
                                          """JA""" & vbLf & "trotzdem einlesen." & lf2 &
                                          """NEIN""" & vbLf & "Abbrechen, neue Datei bestellen." & lf2 &
                                          "Weitere Informationen finden Sie unter ""Hilfe""",
                                          "Programmanfrage     wichtiger Hinweis ", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, CType(0, MessageBoxOptions), Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "81")
            If rückmeldung = Windows.Forms.DialogResult.No Then
                If flag_Zipdatei = False Then GoTo Erstbefüllung
                File.Delete(strImportDateiname)
                Exit Sub
            End If
        End If
        ' flag_Überschreiben is shared state: True replaces all records and False merges. The main
        ' pass uses it to choose between filling slots in sequence and matching against existing
        ' records.
        flag_Überschreiben = False
        If flag_PlusVersion = False Then
            ' Button3 is the default, so pressing Enter cancels. Yes replaces all records and No
            ' merges.
            rückmeldung = MessageBox.Show(intDatensätze_eingelesen & " neue Daten können aus:" & lf2 &
                                          strImportDateiname & lf2 & "eingelesen werden" & lf2 &
                                          "Bitte wählen:" & lf2 &
                                          """JA""" & vbLf & "alle alten Daten werden gelöscht!" & lf2 &
                                          """NEIN""" & vbLf & "Daten werden in den bestehenden Bestand integriert." & lf2 &
                                          "Weitere Informationen finden Sie unter ""Hilfe""",
                                          strPA, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, CType(0, MessageBoxOptions), Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "81")
            If rückmeldung = Windows.Forms.DialogResult.Cancel Then
                If flag_Zipdatei = False Then GoTo Erstbefüllung
                File.Delete(strImportDateiname)
                Exit Sub
            ElseIf rückmeldung = Windows.Forms.DialogResult.No Then
                'neuer Eingabemodus DS löschen
                flag_Überschreiben = False
                ' Merge mode keeps the existing records. Only the history files DS_n.txt of free
                ' slots (Nachname "|") are removed, so a new record placed in slot n starts
                ' without an older history. The loop runs from 0 to maxDimDaten inclusive.
                For ii = 0 To Start.DSA.maxDimDaten
                    If Erwerber(ii).Nachname = "|" And IO.File.Exists(ProgVariablen.PfadHistorie & "DS_" & ii & ".txt") Then
                        Try
                            IO.File.Delete(ProgVariablen.PfadHistorie & "DS_" & ii & ".txt")
                        Catch ex As Exception
                            Beep()
                            MsgBox("Zugriffsfehler beim Löschen der Historie vom Datensatz Nr.: " & ii & lf2 & "Das Programm beenden, neu starten und Importfunktion neu aufrufen.", MsgBoxStyle.Exclamation, strPI)
                            If flag_Zipdatei Then File.Delete(strImportDateiname)
                            Exit Sub
                        End Try
                    End If
                Next
            Else
                'alte Daten löschen, Historie löschen
                flag_Überschreiben = True
                ' Replace mode takes a backup before anything is cleared. It then resets every
                ' slot from 0 to maxDimDaten and refills the grid. Finally it deletes the history
                ' folder and both discipline folders recursively.
                Call Datensicherung_anlegen("Erstbefüllung", 1)
                For ii = 0 To Start.DSA.maxDimDaten
                    Call Erwerber_Default_setzen(ii)
                    Erwerber(ii).Flag_DS_gelöscht = False
                    Call Sportwerte_Default_setzen(ii, 9)
                Next
                Call frm_Dateneingabe.GridErwerber_füllen()
                Try
                    If IO.Directory.Exists(ProgVariablen.PfadHistorie) = True Then
                        Directory.Delete(ProgVariablen.PfadHistorie, True)
                    End If
                    If IO.Directory.Exists(ProgVariablen.PfadDaten_alleDisziplinen) = True Then
                        Directory.Delete(ProgVariablen.PfadDaten_alleDisziplinen, True)
                    End If
                    If IO.Directory.Exists(ProgVariablen.PfadDaten_besteDisziplinen) = True Then
                        Directory.Delete(ProgVariablen.PfadDaten_besteDisziplinen, True)
                    End If
                Catch ex As Exception
                    Beep()
                    MsgBox("Zugriffsfehler beim Löschen vom Verzeichnis 'Historie'" & lf2 & "Das Programm beenden, neu starten und Importfunktion neu aufrufen.", MsgBoxStyle.Exclamation, strPI)
                    If flag_Zipdatei = True Then File.Delete(strImportDateiname)
                    Exit Sub
                End Try
                ' The recursive delete above removed the folder, so it is created again for the
                ' history files written during the pass.
                If IO.Directory.Exists(ProgVariablen.PfadHistorie) = False Then
                    IO.Directory.CreateDirectory(ProgVariablen.PfadHistorie)
                End If
                ' The discipline database is created again after the discipline folders are gone.
                ' A failure here aborts before any row is imported.
                Try
                    'Löschen History und Disziplinen
                    File.Delete(ProgVariablen.PfadDaten_besteDisziplinen)
                    ClassDSA.Disziplinendatenbank_anlegen()
                Catch ex As Exception
                    Beep()
                    MsgBox("Zugriffsfehler beim Löschen der Disziplien" & lf2 & "Das Programm beenden, neu starten und Importfunktion neu aufrufen.", MsgBoxStyle.Exclamation, strPI)
                    If flag_Zipdatei = True Then File.Delete(strImportDateiname)
                    Exit Sub
                End Try
            End If
        Else
            'strPlusVersion
            rückmeldung = MessageBox.Show(intDatensätze_eingelesen & " Daten können aus:" & lf2 &
                                          strImportDateiname & lf2 & "eingelesen werden" & lf2 &
                                          "Die Daten werden integriert.",
                                          strPA, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, CType(0, MessageBoxOptions), Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "81")
        End If
        ' Cancel in the replace/merge dialog has already left the method, so this test acts on the
        ' OK/Cancel dialog shown with flag_PlusVersion. In that version no mode is offered, and
        ' flag_Überschreiben stays False, so rows are always merged.
        If rückmeldung = Windows.Forms.DialogResult.Cancel Then
            If flag_Zipdatei = True Then File.Delete(strImportDateiname)
            Exit Sub
        Else
            ' The backup is taken only once the import will run, before the first record is
            ' touched; in overwrite mode it was already taken before the deletion.
            If flag_Überschreiben = False Then Call Datensicherung_anlegen("Erstbefüllung", 1)
            'Inhalt der CSV Datei einlesen
            'Datenfeldsuche, Überschreiben oder Integrieren verwalten
            objStreamReader_Erwerber = My.Computer.FileSystem.OpenTextFileReader(strImportDateiname, System.Text.Encoding.Default)
            ' Called with the header count before the slot loops below rely on maxDimDaten.
            Call ClassProgs.Dimensionierung_prüfen_bei_Import(intDatensätze_eingelesen)
            ' In replace mode the slots are reset once more after the dimension check. Every index
            ' up to the current maxDimDaten then starts at its defaults with Flag_DS_gelöscht
            ' False.
            If flag_Überschreiben = True Then
                For ii = 0 To Start.DSA.maxDimDaten
                    Call ClassDSA.Erwerber_Default_setzen(ii)
                    Erwerber(ii).Flag_DS_gelöscht = False
                    Call ClassDSA.Sportwerte_Default_setzen(ii, 9)
                Next
            End If
            blnDS_gefunden = False
            objStreamWriter_AllgemeineProtokolleintrag = Nothing
            StrPfadallgemeineProtokolleintrag = Nothing
            ' OrgName is the organisation name after FuncSonderzeichen_für_Dateinamen_austauschen.
            ' It names the six protocol files and, in merge mode, is written into Sparte of
            ' records that receive an ID.
            OrgName = Start.ClassProgs.FuncSonderzeichen_für_Dateinamen_austauschen(Organisation)
            objStreamWriter_Urkundenvorhanden = Nothing
            ' Each protocol file is created with append False, so a file from an earlier import
            ' for the same organisation is overwritten. All of them stay open for the whole pass
            ' and are closed in the Finally block.
            StrPfadUrkundenvorhanden = Start.ProgVariablen.PfadDaten & "Protokoll Erstbefüllung " & OrgName & "  Urkunden vorhanden.txt"
            objStreamWriter_Urkundenvorhanden = My.Computer.FileSystem.OpenTextFileWriter(StrPfadUrkundenvorhanden, False, System.Text.Encoding.Default)
            objStreamWriter_Urkundenvorhanden.WriteLine(" Protokoll Erstbefüllung " & Organisation & " Urkunden vorhanden am " & Date.Now)
            objStreamWriter_Urkundenvorhanden.WriteLine("")
            objStreamWriter_mitID = Nothing
            StrPfadmitID = Start.ProgVariablen.PfadDaten & "Protokoll Erstbefüllung " & OrgName & "    mit ID versehen.txt"
            objStreamWriter_mitID = My.Computer.FileSystem.OpenTextFileWriter(StrPfadmitID, False, System.Text.Encoding.Default)
            objStreamWriter_mitID.WriteLine(" Protokoll Erstbefüllung " & Organisation & "  DS mit ID versehen am " & Date.Now)
            objStreamWriter_mitID.WriteLine("")
            'neu DSA abweichend Protokoll
            objStreamWriter_DSAgeändert = Nothing
            StrPfadDSAgeändert = Start.ProgVariablen.PfadDaten & "Protokoll Erstbefüllung " & OrgName & "      DSA abweichend.txt"
            objStreamWriter_DSAgeändert = My.Computer.FileSystem.OpenTextFileWriter(StrPfadDSAgeändert, False, System.Text.Encoding.Default)
            objStreamWriter_DSAgeändert.WriteLine(" Protokoll Erstbefüllung " & Organisation & " DSA abweichend am " & Date.Now)
            objStreamWriter_DSAgeändert.WriteLine("")
            StrPfadallgemeineProtokolleintrag = Start.ProgVariablen.PfadDaten & "Protokoll Erstbefüllung  " & OrgName & "      mit Daten vom KSB-SSB.txt"
            objStreamWriter_AllgemeineProtokolleintrag = My.Computer.FileSystem.OpenTextFileWriter(StrPfadallgemeineProtokolleintrag, False, System.Text.Encoding.Default)
            objStreamWriter_AllgemeineProtokolleintrag.WriteLine(" Protokoll Erstbefüllung " & Organisation & " mit Daten vom KSB/SSB am " & Date.Now)
            objStreamWriter_AllgemeineProtokolleintrag.WriteLine("")

            objStreamWriter_SchwimmnachweiseGeändert = Nothing
            strDateiSWGeandert = ""
            strDateiSWGeandert = ProgVariablen.PfadDaten & "Protokoll Erstbefüllung " & OrgName & " Schwimmnachweise geändert.txt"
            objStreamWriter_SchwimmnachweiseGeändert = My.Computer.FileSystem.OpenTextFileWriter(strDateiSWGeandert, False, System.Text.Encoding.Default)
            objStreamWriterNEU = Nothing
            StrPfadNEU = ""
            StrPfadNEU = ProgVariablen.PfadDaten & "Protokoll Erstbefüllung " & OrgName & " neue Datensätze.txt"
            objStreamWriterNEU = My.Computer.FileSystem.OpenTextFileWriter(StrPfadNEU, False, System.Text.Encoding.Default)
            ' The reader opened before the dimension check is closed and opened again so that the
            ' pass starts at the first line.
            objStreamReader_Erwerber.Close()
            objStreamReader_Erwerber = My.Computer.FileSystem.OpenTextFileReader(strImportDateiname, System.Text.Encoding.Default)
            intOriginalDS = Start.DS
            Try
            ' Using disposes the reader when the loop ends or throws. The Finally below also
            ' closes the reader and the six protocol writers, so the writers are closed even when
            ' a row makes the pass throw.
            Using objStreamReader_Erwerber
                If Start.flag_PlusVersion = False Then
                    With frm_Dateneingabe
                        .ProgBar1.Visible = True
                        .ProgBar1.Minimum = 0
                        ' The bar maximum is the header count plus one. Value follows lngZeile, so
                        ' the bar advances one step per file line read after the header.
                        .ProgBar1.Maximum = intDatensätze_eingelesen + 1
                        .lbl_Info_Aktion.Visible = True
                        .lbl_Info_Aktion.Text = "Daten werden eingelesen.     Dies kann einige Minuten dauern"
                    End With
                Else
                    With frm_Einstellungen
                        .ProgBar.Visible = True
                        .ProgBar.Minimum = 0
                        .ProgBar.Maximum = intDatensätze_eingelesen + 1
                    End With
                End If
                i = 0
                ' Start.DS is the target slot. In replace mode it starts at 0 and rises after each
                ' row, so rows land in slots 0, 1, 2 in file order. In merge mode it is set to the
                ' first free slot for each new record.
                Start.DS = 0
                ' Wie beim Vorlauf die vier Kopfzeilen überspringen: die Daten beginnen in Zeile 5 (Zeilennummer lngZeile + 4).
                strZeile = objStreamReader_Erwerber.ReadLine
                strZeile = objStreamReader_Erwerber.ReadLine
                strZeile = objStreamReader_Erwerber.ReadLine
                strZeile = objStreamReader_Erwerber.ReadLine
                If flag_PlusVersion = False Then
                    ' Only a customer ID of 0 is replaced, using field 0 of the third header line.
                    ' The main menu text box is then updated to show it.
                    If Start.Kundendaten.IDNrDOSB = 0 Then
                        Start.Kundendaten.IDNrDOSB = CInt(strTeileVerein(0))
                        frm_Hauptmenü.tb_IdentNr.Text = CStr(Start.Kundendaten.IDNrDOSB)
                    End If
                End If
                frm_Dateneingabe.cbo_Prüfer.Text = "KSB"
                Do Until objStreamReader_Erwerber.EndOfStream = True
                    'Daten pro Zeile einlesen
                    lngZeile += 1
                    If Start.flag_PlusVersion = False Then
                        frm_Dateneingabe.ProgBar1.Value = lngZeile
                        ' DoEvents lets the form repaint the progress bar during the long loop;
                        ' other UI events can also run between rows.
                        Application.DoEvents()
                    Else
                        frm_Einstellungen.ProgBar.Value = lngZeile
                        Application.DoEvents()
                    End If
                    ' Double quotes are stripped before splitting, so quoted fields lose their
                    ' quotes, but a semicolon inside a quoted field still splits it.
                    strZeile = Replace(objStreamReader_Erwerber.ReadLine, """", "")
                    'ergänzende Daten abgleichen
                    If strZeile <> Nothing Then
                        blnDS_gefunden = False
                        flag_SportwerteEintragen = False
                        strTeile = Split(strZeile, ";")
                        Try
                            ' flag_SportwerteEintragen is decided per row with the same thresholds
                            ' as the pre-scan. A short row leaves it False.
                            If Val(strTeile(21)) >= 100 Or Val(strTeile(26)) >= 200 Or Val(strTeile(31)) >= 300 Or Val(strTeile(36)) >= 400 Then
                                flag_SportwerteEintragen = True
                            End If
                        Catch ex As Exception
                        End Try
                        ' A zero or non-numeric field 18 becomes "0", because Val gives 0 for such
                        ' text.
                        If strTeile.Length > 18 AndAlso Val(strTeile(18)) = 0 Then strTeile(18) = 0
                        ' A row with at least one semicolon is processed. A non-empty line without
                        ' a semicolon ends the whole pass through the Exit Do below.
                        If strTeile.Length > 1 Then
                            ' Age is the year difference only: with akt_Jahr 2024 and 15.11.2010
                            ' in field 10 it gives 14, whatever the day. A field 10 that CDate
                            ' cannot parse throws; with no Catch, the Finally closes the files and
                            ' the saves below are skipped.
                            intAlter = CInt(Start.DSA.akt_Jahr - CDate(strTeile(10)).Year)
                            ' Field 5 is cut to its first letter. A W later sets byGeschlecht 0
                            ' and any other letter sets 1. An empty field 5 makes Substring throw.
                            strTeile(5) = strTeile(5).Substring(0, 1)
                            ' The match key joins the trimmed last name (field 8), the trimmed
                            ' first name (field 7), the birth date as text and the gender letter,
                            ' all in upper case. The key built from a stored record uses CStr of
                            ' dtGeburt, so both dates follow the current culture. In a German
                            ' culture, Mustermann, Erika, 05.03.2010, W gives
                            ' MUSTERMANNERIKA05.03.2010W.
                            strUrkNr = UCase(Trim(strTeile(8)) & Trim(strTeile(7)) & CDate(strTeile(10)) & strTeile(5))
                            ' Matching runs only in merge mode; in replace mode every row becomes
                            ' a new record.
                            If flag_Überschreiben = False Then
                                For Q = 0 To Start.DSA.maxDimDaten
                                    If Erwerber(Q).Nachname <> "|" Then
                                        'suchen nach DOSB_ID (Import) und Erwerber(Q).intID_DOSB
                                        If CDbl(strTeile(0)) = Erwerber(Q).intID_DOSB Then
                                            blnDS_gefunden = True
                                            ' The certificate number and print date of the matched
                                            ' record are refreshed only when field 19 shows the
                                            ' current year and field 14 is not empty.
                                            If strTeile(19).Contains(CStr(Start.DSA.akt_Jahr)) AndAlso strTeile(14) <> Nothing Then
                                                Erwerber(Q).UrkNr = Replace(strTeile(14), " ", "")
                                                ' Field 14 starts with year, month and day as two
                                                ' digits each. The date is rebuilt as
                                                ' day.month.year, so a field starting 240315 gives
                                                ' CDate("15.03.24").
                                                Erwerber(Q).dtUrkundegedruckt = CDate(strTeile(14).Substring(4, 2) & "." & strTeile(14).Substring(2, 2) & "." & strTeile(14).Substring(0, 2))
                                            End If
                                            With Erwerber(Q)
                                                ' With flag_PlusVersion, a record whose Sparte
                                                ' matches neither Organisation nor OrgName is not
                                                ' reused. The case is logged, blnDS_gefunden is
                                                ' reset, and a separate record is created for the
                                                ' row.
                                                If flag_PlusVersion = True And Organisation <> Erwerber(Q).Sparte And OrgName <> Erwerber(Q).Sparte Then
                                                    objStreamWriter_AllgemeineProtokolleintrag.WriteLine(Format(Start.DS, "DS 0000  ") & Format(.intID_DOSB, "ID-DOSB 00000000  ") & .Nachname & ", " & .Vorname & " bereits in " & .Sparte & " enthalten")
                                                    intAllgemeineProtokolleintrag += 1
                                                    blnDS_gefunden = False      ' DS wird eigenständig angelegt
                                                    Exit For
                                                End If
                                            End With
                                            ' Otherwise the ID match is counted as already
                                            ' present, and nothing else in the record is changed.
                                            intDatensätze_mit_ID_vorhanden += 1
                                            Exit For
                                        Else  'ID nicht vorhanden, Abgleich mit Nachname, Vorname, Geburtsdatum
                                            ' Reached for each used slot whose ID differs from
                                            ' field 0. The slot's gender is first turned into the
                                            ' letter the file uses (0 gives W, anything else M),
                                            ' then the slot's key is built.
                                            Dim strGeschlecht As String = "M"
                                            If Erwerber(Q).byGeschlecht = 0 Then strGeschlecht = "W"
                                            Dim strDS_UrkNr As String = UCase(Erwerber(Q).Nachname & Erwerber(Q).Vorname & CStr(Erwerber(Q).dtGeburt) & strGeschlecht)
                                            ' A key match gives the existing record the ID from
                                            ' field 0 and OrgName as Sparte, and a note is
                                            ' appended to the remark. The address, certificate and
                                            ' badge data are then compared with the row.
                                            If strUrkNr = strDS_UrkNr Then
                                                intDatensätze_mit_ID += 1
                                                '  ID eintragen
                                                With Erwerber(Q)
                                                    .intID_DOSB = CInt(strTeile(0))
                                                    .Sparte = OrgName
                                                    blnDS_gefunden = True
                                                    .Bemerkung &= " * mit ID versehen"
                                                    objStreamWriter_mitID.WriteLine(Format(Q, "DS 0000 ") & Format(.intID_DOSB, "ID-DOSB 00000000 ") & .Nachname & ", " & .Vorname & " - " & .dtGeburt)
                                                    objStreamWriter_mitID.WriteLine("")
                                                    ' Weg and Ort are filled only when empty, so address
                                                    ' data already kept in the program takes precedence.
                                                    ' Ort is built from fields 14 and 15 joined by a
                                                    ' space, and only when field 15 is not empty.
                                                    If .Weg = "" Then .Weg = strTeile(6)
                                                    If .Ort = "" And strTeile(15) <> "" Then .Ort = strTeile(14) & " " & strTeile(15)
                                                    ' When the record has no current-year certificate,
                                                    ' the last-certificate data come from the file. The
                                                    ' year is characters 7 to 10 of field 19 (for
                                                    ' example, 15.03.2023 gives 2023), and field 17
                                                    ' indexes strUrkunde.
                                                    If .intLetzteUrkundeJahr <> Start.DSA.akt_Jahr Then
                                                        .intLetzteUrkundeJahr = CInt(strTeile(19).Substring(6, 4))
                                                        .letzteUrkNr = Replace(strTeile(14), " ", "")
                                                        If strTeile(17) <> Nothing Then .letzteUrkunde = strUrkunde(CInt(strTeile(17)))
                                                    End If
                                                    ' A non-empty field 14 sets print date and number
                                                    ' only if the last-certificate year is now the
                                                    ' current year. An empty field 14 is shown in a
                                                    ' message box and written to the general protocol.
                                                    If strTeile(14) <> Nothing Then
                                                        If .intLetzteUrkundeJahr = Start.DSA.akt_Jahr Then
                                                            .dtUrkundegedruckt = CDate(strTeile(14).Substring(4, 2) & "." & strTeile(14).Substring(2, 2) & "." & strTeile(14).Substring(0, 2))
                                                            .UrkNr = Replace(strTeile(14), " ", "")
                                                        End If
                                                    Else
                                                        MsgBox("In Zeile " & lngZeile + 4 & " in der Datei:" & lf2 & strImportDateiname & lf2 & "ist ein Datenfehler." & lf2 &
                                                           "Bei Datensatz " & Q & "  " & .Nachname & ", " & .Vorname & lf2 & "fehlt die Urkundennummer." & lf2 & "Bitte wenden Sie sich an Ihren KSB/SSB/RSB.", MsgBoxStyle.Exclamation, "Erstbefüllung Protokolleintrag")
                                                        objStreamWriter_AllgemeineProtokolleintrag.WriteLine(Format(Start.DS, "DS 0000 ") & Format(.intID_DOSB, "ID-DOSB 00000000  ") & .Nachname & ", " & .Vorname & " - " & .dtGeburt & "   Fehlende Urkundennummer")
                                                        objStreamWriter_AllgemeineProtokolleintrag.WriteLine("")
                                                        intAllgemeineProtokolleintrag += 1
                                                    End If
                                                    ' For records with intAlter above 17, the row is
                                                    ' logged as deviating when the count in field 9
                                                    ' exceeds intAlter minus 18. For example, intAlter
                                                    ' 20 and field 9 = 3 gives 3 > 2. CByte throws on
                                                    ' text that is not a number from 0 to 255.
                                                    If Erwerber(Q).intAlter > 17 And CByte(strTeile(9)) > Erwerber(Q).intAlter - 18 Then
                                                        objStreamWriter_DSAgeändert.WriteLine(Format(Q, "DS 0000 ") & Format(.intID_DOSB, "ID-DOSB 00000000  ") & .Nachname & ", " & .Vorname &
                                                                                              " Vom KSB: " & strTeile(9) & " im Programm: " & .byDSAsErw)
                                                        objStreamWriter_DSAgeändert.WriteLine("")
                                                    End If
                                                    ' An empty field 17 is reported and logged.
                                                    ' Otherwise field 9 is compared with byDSAsErw for
                                                    ' records above 17 or byDSAsJug for the rest. A
                                                    ' stored 0 lets Erstbefüllung_Historie_erstellen
                                                    ' build a history from fields 9 and 17; any other
                                                    ' difference is only counted and logged.
                                                    If strTeile(17) = Nothing Then
                                                        MsgBox("In Zeile " & lngZeile + 4 & " in der Datei:" & lf2 & strImportDateiname & lf2 & "ist ein Datenfehler." & lf2 &
                                                           "Bei Datensatz " & Q & "  " & .Nachname & ", " & .Vorname & lf2 & "fehlt die Urkunde." & lf2 & "Bitte wenden Sie sich an Ihren KSB/SSB/RSB.", MsgBoxStyle.Exclamation, "Erstbefüllung Protokolleintrag")
                                                        objStreamWriter_AllgemeineProtokolleintrag.WriteLine(Format(Start.DS, "DS 0000 ") & Format(.intID_DOSB, "ID-DOSB 00000000  ") & .Nachname & ", " & .Vorname & " - " & .dtGeburt & "   Fehlende Urkunde")
                                                        objStreamWriter_AllgemeineProtokolleintrag.WriteLine("")
                                                        intAllgemeineProtokolleintrag += 1
                                                    ElseIf Erwerber(Q).intAlter > 17 Then
                                                        If Erwerber(Q).byDSAsErw <> CByte(strTeile(9)) Then
                                                            If Erwerber(Q).byDSAsErw = 0 Then
                                                                Call Erstbefüllung_Historie_erstellen(Q, CByte(strTeile(9)), CByte(strTeile(17)), flag_Überschreiben)
                                                            Else
                                                                intDS_unterschiedlicheDSA += 1
                                                                objStreamWriter_DSAgeändert.WriteLine(Format(Q, "DS 0000 ") & Format(.intID_DOSB, "ID-DOSB 00000000  ") & .Nachname & ", " & .Vorname &
                                                                                                      " Vom KSB: " & strTeile(9) & " im Programm: " & .byDSAsErw)
                                                                objStreamWriter_DSAgeändert.WriteLine("")
                                                            End If
                                                        End If
                                                    Else
                                                        If Erwerber(Q).byDSAsJug <> CByte(strTeile(9)) Then
                                                            If Erwerber(Q).byDSAsJug = 0 Then
                                                                Call Erstbefüllung_Historie_erstellen(Q, CByte(strTeile(9)), CByte(strTeile(17)), flag_Überschreiben)
                                                            Else
                                                                intDS_unterschiedlicheDSA += 1
                                                                objStreamWriter_DSAgeändert.WriteLine(Format(Q, "DS 0000 ") & Format(.intID_DOSB, "ID-DOSB 00000000  ") & .Nachname & ", " & .Vorname &
                                                                                                      " Vom KSB: " & strTeile(9) & " im Programm: " & .byDSAsJug)
                                                                objStreamWriter_DSAgeändert.WriteLine("")
                                                            End If
                                                        End If
                                                    End If
                                                    ' The swim proof from field 15 only ever extends the
                                                    ' stored one. It is taken when positive and later
                                                    ' than intSchwimmnachweis_bis, dated 1 January of
                                                    ' the last-certificate year.
                                                    If Val(strTeile(15)) > 0 And .intSchwimmnachweis_bis < Val(strTeile(15)) Then
                                                        .intSchwimmnachweis_bis = CInt(strTeile(15))
                                                        .dtSchwimmnachweis_am = CDate("01.01." & .intLetzteUrkundeJahr)
                                                        .Schwimmnachweis_Art = "DSA " & .intLetzteUrkundeJahr
                                                        .bySchwimmnachweisOK = 1    ' Schwimmnachweis saisonalbedingt vorhanden
                                                    End If
                                                    ' Exit For ends the slot search after the first key
                                                    ' match, so a further record with the same key is
                                                    ' left unchanged.
                                                    Exit For
                                                End With
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                            'neuen DS anlegen
                            If blnDS_gefunden = False Then
                                intDatensätze_neu += 1
                                If flag_Überschreiben = False Then
                                    ' The first slot that is free (Nachname "|") and not flagged
                                    ' as deleted takes the row. The scan starts again from 0 for
                                    ' each new record.
                                    For k = 0 To Start.DSA.maxDimDaten
                                        If Erwerber(k).Nachname = "|" And Erwerber(k).Flag_DS_gelöscht = False Then
                                            Start.DS = k
                                            Exit For
                                        End If
                                    Next
                                End If
                                ' The new record takes its ID from field 0, its text ID from field
                                ' 2, first and last name from fields 7 and 8, and its birth date
                                ' from field 10. Group texts, active state and the data-sharing
                                ' lock come from fixed values and settings.
                                With Erwerber(Start.DS)
                                    If Start.Kundendaten.byOrgForm = 1 Then .flag_verbessern = False
                                    .Gruppe1 = "Ohne Zuordnung"
                                    .Gruppe2 = "OhneZuordnung"
                                    .byaktiv = 1
                                    .intID_DOSB = CInt(strTeile(0))
                                    .strID_DOSB = strTeile(2)
                                    .Vorname = strTeile(7)
                                    .Nachname = strTeile(8)
                                    If flag_Überschreiben = False Then
                                        ' Only merge mode writes a line to the new-records
                                        ' protocol.
                                        objStreamWriterNEU.WriteLine(Format(Start.DS, "DS 0000 ") & Format(Erwerber(Start.DS).strID_DOSB & " " & Erwerber(Start.DS).Nachname & ", " & Erwerber(Start.DS).Vorname, ""))
                                    End If
                                    .dtGeburt = CDate(strTeile(10))
                                    If strTeile(15) <> "" Then
                                        .Weg = ""
                                        .Ort = strTeile(14) & " " & strTeile(15)
                                    End If
                                    ' The remark records the import date in the current culture's
                                    ' short date format.
                                    .Bemerkung &= " * Erstbef.-" & Now.ToString("d")
                                    ' Age, age class index and class text are derived in that
                                    ' order, because StrAK_feststellen needs byAK and
                                    ' byGeschlecht.
                                    intAlter = CInt(Start.DSA.akt_Jahr - .dtGeburt.Year)
                                    .intAlter = intAlter
                                    .byAK = ClassDSA.ByAK_feststellen(intAlter)
                                    If strTeile(5) = "W" Then .byGeschlecht = 0 Else .byGeschlecht = 1
                                    If strTeile(12) <> "" Then
                                        Erwerber(Start.DS).byBehindert = CByte(ClassDSA.func_Behinderten_index_setzen(strTeile(12)))
                                    Else
                                        .byBehindert = 0
                                    End If
                                    .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                                    ' The last-certificate year is characters 7 to 10 of field 19,
                                    ' as in the merge branch. A field 19 shorter than ten
                                    ' characters makes Substring throw.
                                    Erwerber(Start.DS).intLetzteUrkundeJahr = CInt(strTeile(19).Substring(6, 4))
                                    If Einstellungen.flag_Neueingabe_Datenweitergabesperre_setzen = True Then .flag_Datenweitergabesperre = True
                                    'Schwimmnachweis
                                    If Val(strTeile(42)) > 0 Then
                                        .intSchwimmnachweis_bis = CInt(strTeile(42))
                                        .bySchwimmnachweisOK = 1    ' Schwimmnachweis saisonalbedingt vorhanden
                                        .Schwimmnachweis_Art = "DSA"
                                        .dtSchwimmnachweis_am = CDate("31.12." & .intLetzteUrkundeJahr)
                                        ' For records under 18, validity is capped at birth year
                                        ' plus 17. For example, born 2010 with field 42 = 2030
                                        ' gives 2027.
                                        If intAlter < 18 And .intSchwimmnachweis_bis > .dtGeburt.Year + 17 Then
                                            .intSchwimmnachweis_bis = .dtGeburt.Year + 17    'Erwerbsjahr
                                            .dtSchwimmnachweis_am = CDate("31.12." & .intLetzteUrkundeJahr)
                                            .Schwimmnachweis_Art = "DSA " & .intLetzteUrkundeJahr
                                            intSchwimmnachweisGeändert += 1
                                            objStreamWriter_SchwimmnachweiseGeändert.WriteLine("verschlechtert DS: " & Start.DS & " Fehler DOSB " & .Nachname & ", " & .Vorname)
                                        End If
                                        ' A record that is exactly 18 by year difference loses the
                                        ' swim proof entirely.
                                        If intAlter = 18 Then    ' bereits 19 Jahre überprüfen, mutmassliche Annahme 18 Jahre
                                            .bySchwimmnachweisOK = 0
                                            .intSchwimmnachweis_bis = 0
                                            intSchwimmnachweisGeändert += 1
                                            objStreamWriter_SchwimmnachweiseGeändert.WriteLine("aufgehoben bei DS: " & Start.DS & " da jetzt 18 " & .Nachname & ", " & .Vorname)
                                        End If
                                        ' A validity year before akt_Jahr cancels the proof, for
                                        ' example 2023 in 2024. After this step only proofs still
                                        ' valid remain flagged.
                                        If .intSchwimmnachweis_bis < Start.DSA.akt_Jahr And .bySchwimmnachweisOK = 1 Then
                                            .bySchwimmnachweisOK = 0
                                            .intSchwimmnachweis_bis = 0
                                            intSchwimmnachweisGeändert += 1
                                            objStreamWriter_SchwimmnachweiseGeändert.WriteLine("aufgehoben bei DS: " & Start.DS & " da abgelaufen " & .Nachname & ", " & .Vorname)

                                        End If
                                        ' For records above 18 with a valid proof, the date is
                                        ' rewritten. Above 22 it becomes 31 December of
                                        ' intSchwimmnachweis_bis minus 4 (2027 gives 31.12.2023);
                                        ' otherwise the last-certificate year is used.
                                        If intAlter > 18 And .bySchwimmnachweisOK = 1 Then
                                            If .intAlter > 22 Then
                                                .dtSchwimmnachweis_am = CDate("31.12." & .intSchwimmnachweis_bis - 4)
                                                .Schwimmnachweis_Art = "DSA " & .intSchwimmnachweis_bis - 4
                                            Else
                                                .dtSchwimmnachweis_am = CDate("31.12." & .intLetzteUrkundeJahr)
                                                .Schwimmnachweis_Art = "DSA " & .intLetzteUrkundeJahr
                                            End If
                                            'Schwimmnachweis wann gesetzt, Jahr, Alter bei Schwimmnachweis 18 gewesen oder jünger
                                            Dim intAlter_letzteUrkunde As Integer = .intLetzteUrkundeJahr - .dtGeburt.Year
                                            ' A proof is then cancelled when the age at the last
                                            ' certificate was under 18. For example, born 2000
                                            ' with a last certificate in 2017 gives 17.
                                            If intAlter_letzteUrkunde < 18 Then
                                                .bySchwimmnachweisOK = 0
                                                .intSchwimmnachweis_bis = 0
                                                intSchwimmnachweisGeändert += 1
                                                objStreamWriter_SchwimmnachweiseGeändert.WriteLine("aufgehoben bei DS: " & Start.DS & " da jetzt erw. " & .Nachname & ", " & .Vorname)
                                            End If
                                        End If
                                    End If
                                    ' A certificate from an earlier year is kept only as
                                    ' last-certificate data. For the current year or 0, the else
                                    ' branch uses fields 14 and 17 to make it the current
                                    ' certificate and turns improving off.
                                    If .intLetzteUrkundeJahr > 0 And .intLetzteUrkundeJahr <> Start.DSA.akt_Jahr Then
                                        .letzteUrkNr = Replace(strTeile(14), " ", "")
                                        If strTeile(17) <> "" Then .letzteUrkunde = strUrkunde(CInt(strTeile(17)))
                                    Else
                                        If strTeile(14) <> "" AndAlso strTeile(17) <> "" Then
                                            .letzteUrkunde = strUrkunde(CInt(strTeile(17)))
                                            .dtUrkundegedruckt = CDate(strTeile(14).Substring(4, 2) & "." & strTeile(14).Substring(2, 2) & "." & strTeile(14).Substring(0, 2))
                                            .UrkNr = strTeile(14)
                                            .byUrkunde = CByte(strTeile(17))
                                            intUrkundenvorhanden += 1
                                            .flag_verbessern = False    'kein verbessern
                                        End If
                                        'Sportwerte nur bei vorhandener aktueller Urkunde
                                        byIndexWerteArray = 2
                                        ' Sport values are taken only for a current-year
                                        ' certificate, a row with sport values, and a record
                                        ' without a disability index. Each of the four groups
                                        ' needs its number field (18, 21, 24, 27) to reach 100,
                                        ' 200, 300 or 400. It passes the next field with that
                                        ' number to the conversion and reads the field after as
                                        ' byStufe.
                                        If .intLetzteUrkundeJahr = Start.DSA.akt_Jahr And flag_SportwerteEintragen = True And .byBehindert = 0 Then
                                            If Val(strTeile(18)) >= 100 Then
                                                _Gruppe = 1
                                                ' The conversion reports through shared fields:
                                                ' flag_Sportwerte_gefunden says whether a discipline
                                                ' was found, and strDisziplin_aus_UrkDatei and
                                                ' strLeistung_aus_UrkDatei carry the results.
                                                ' _Gruppe selects the group for
                                                ' abgelegte_Disziplinen_speichern.
                                                Call Disziplin_aus_DisziplinummerUrkDateiwandeln(strTeile(19), CInt(strTeile(18)))
                                                If flag_Sportwerte_gefunden = True Then
                                                    Sportwerte(Start.DS).Disziplin1 = strDisziplin_aus_UrkDatei
                                                    Sportwerte(Start.DS).Wert1 = strLeistung_aus_UrkDatei
                                                    Sportwerte(Start.DS).Prüfer1 = "KSB"
                                                    Sportwerte(Start.DS).byStufe1 = CByte(strTeile(20))
                                                    Sportwerte(Start.DS).AbnahmeOrt1 = Kundendaten.Ort
                                                    ' The examiner is fixed to KSB and the date to
                                                    ' 01.01. without a year, with the place taken from
                                                    ' the customer's Ort. The closing summary tells the
                                                    ' user this.
                                                    Sportwerte(Start.DS).Abnahmedatum1 = "01.01."
                                                    flag_SportwerteEintragen = True
                                                    Call frm_Dateneingabe.abgelegte_Disziplinen_speichern(_Gruppe, Start.DS)
                                                End If
                                            End If
                                            If Val(strTeile(21)) >= 200 Then
                                                _Gruppe = 2
                                                Call Disziplin_aus_DisziplinummerUrkDateiwandeln(strTeile(22), CInt(strTeile(21)))
                                                If flag_Sportwerte_gefunden = True Then
                                                    Sportwerte(Start.DS).Disziplin2 = strDisziplin_aus_UrkDatei
                                                    Sportwerte(Start.DS).Wert2 = strLeistung_aus_UrkDatei
                                                    Sportwerte(Start.DS).Prüfer2 = "KSB"
                                                    Sportwerte(Start.DS).byStufe2 = CByte(strTeile(23))
                                                    Sportwerte(Start.DS).AbnahmeOrt2 = Kundendaten.Ort
                                                    Sportwerte(Start.DS).Abnahmedatum2 = "01.01."
                                                    flag_SportwerteEintragen = True
                                                    Call frm_Dateneingabe.abgelegte_Disziplinen_speichern(_Gruppe, Start.DS)
                                                End If
                                            End If
                                            If Val(strTeile(24)) >= 300 Then
                                                _Gruppe = 3
                                                Call Disziplin_aus_DisziplinummerUrkDateiwandeln(strTeile(25), CInt(strTeile(24)))
                                                If flag_Sportwerte_gefunden = True Then
                                                    Sportwerte(Start.DS).Disziplin3 = strDisziplin_aus_UrkDatei
                                                    Sportwerte(Start.DS).Wert3 = strLeistung_aus_UrkDatei
                                                    Sportwerte(Start.DS).Prüfer3 = "KSB"
                                                    Sportwerte(Start.DS).byStufe3 = CByte(strTeile(26))
                                                    Sportwerte(Start.DS).AbnahmeOrt3 = Kundendaten.Ort
                                                    Sportwerte(Start.DS).Abnahmedatum3 = "01.01."
                                                    flag_SportwerteEintragen = True
                                                    Call frm_Dateneingabe.abgelegte_Disziplinen_speichern(_Gruppe, Start.DS)
                                                End If
                                            End If
                                            If Val(strTeile(27)) >= 400 Then
                                                _Gruppe = 4
                                                Call Disziplin_aus_DisziplinummerUrkDateiwandeln(strTeile(28), CInt(strTeile(27)))
                                                If flag_Sportwerte_gefunden = True Then
                                                    Sportwerte(Start.DS).Disziplin4 = strDisziplin_aus_UrkDatei
                                                    Sportwerte(Start.DS).Wert4 = strLeistung_aus_UrkDatei
                                                    Sportwerte(Start.DS).Prüfer4 = "KSB"
                                                    Sportwerte(Start.DS).byStufe4 = CByte(strTeile(29))
                                                    Sportwerte(Start.DS).AbnahmeOrt4 = Kundendaten.Ort
                                                    Sportwerte(Start.DS).Abnahmedatum4 = "01.01."
                                                    flag_SportwerteEintragen = True
                                                    Call frm_Dateneingabe.abgelegte_Disziplinen_speichern(_Gruppe, Start.DS)
                                                End If
                                            End If
                                            ' intSportwerte and the protocol line count every
                                            ' record that entered this block, even when none of
                                            ' the four groups was found.
                                            intSportwerte += 1
                                            objStreamWriter_Urkundenvorhanden.WriteLine(Format(Start.DS, "DS 0000  ") & Format(.intID_DOSB, "ID-DOSB 0000000000  ") & .Nachname & ", " & .Vorname & " - " & .dtGeburt & "    Sportwerte vorhanden")
                                        End If
                                    End If
                                    ' byUrkunde values 1 to 3 add a certificate line to the same
                                    ' protocol as the sport values.
                                    If .byUrkunde > 0 And .byUrkunde < 4 Then
                                        objStreamWriter_Urkundenvorhanden.WriteLine(Format(Start.DS, "DS 0000  ") & Format(.intID_DOSB, "ID-DOSB 0000000000  ") & .Nachname & ", " & .Vorname & " - " & .dtGeburt & "    Urkunde vorhanden")
                                    End If
                                    ' Any positive field 17 lets Erstbefüllung_Historie_erstellen
                                    ' build the history of the new slot from the count in field 9
                                    ' and the certificate in field 17.
                                    If Val(strTeile(17)) > 0 Then
                                        Call Erstbefüllung_Historie_erstellen(Start.DS, CByte(strTeile(9)), CByte(strTeile(17)), flag_Überschreiben)
                                    End If
                                End With
                            End If
                            ' i counts processed rows. In replace mode Start.DS moves on after
                            ' every row, so the next row takes the next slot.
                            i += 1
                            If flag_Überschreiben = True Then Start.DS += 1
                        Else
                            Exit Do
                        End If
                    End If
                Loop
            End Using
            Finally
            ' FileClose without arguments closes every file opened with FileOpen. The reader and
            ' all six protocol writers are closed whether the pass ended normally or by an
            ' exception.
            FileClose()
            objStreamReader_Erwerber.Close()
            objStreamWriterNEU.Close()
            objStreamWriter_AllgemeineProtokolleintrag.Close()
            objStreamWriter_Urkundenvorhanden.Close()
            objStreamWriter_mitID.Close()
            objStreamWriter_DSAgeändert.Close()
            objStreamWriter_SchwimmnachweiseGeändert.Close()
            End Try
            ' The extracted CSV is removed after the pass. If that fails, only a beep reports it
            ' and the file stays in PfadFirma.
            If flag_Zipdatei = True Then
                Try
                    File.Delete(strImportDateiname)
                Catch ex As Exception
                    Beep()
                End Try

            End If
            ' Each data set is saved and read back at once, so the arrays in memory are rebuilt
            ' from the files just written.
            Call ClassProgs.Kundendaten_speichern()
            ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Erwerber_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Sportwerte_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Bestellungen_einlesen(Start.ProgVariablen.PfadDSA_Jahr)

            frm_Dateneingabe.lbl_Info_Aktion.Visible = False
            If flag_PlusVersion = False Then
                With frm_Dateneingabe
                    .GridErwerber_Reset()
                    .ProgBar1.Visible = False
                End With
            Else
                frm_Einstellungen.ProgBar.Visible = False
            End If
            'Anzeige der Protokolltexte
            If intDatensätze_neu > 0 Then
                If MessageBox.Show(intDatensätze_neu & " wurden eingelesen" & lf2 & "Liste anzeigen?", "Erstbefüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Call ClassProgs.OpenDocument(StrPfadNEU, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(StrPfadNEU) Then File.Delete(StrPfadNEU)
            End If
            If intDS_unterschiedlicheDSA > 0 Then
                If MessageBox.Show(intDS_unterschiedlicheDSA & " Datensätze mit unterschiedlichen DSA´s vorhanden" & lf2 & "Liste anzeigen?", "Erstbefüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Call ClassProgs.OpenDocument(StrPfadDSAgeändert, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(StrPfadDSAgeändert) Then File.Delete(StrPfadDSAgeändert)
            End If
            ' This summary is offered only when some records received an ID. It also reports the
            ' ID matches and the new records counted during the pass.
            If intDatensätze_mit_ID > 0 Then
                If MessageBox.Show(intDatensätze_mit_ID_vorhanden & " Datensätze mit ID DOSB bereits vorhanden" & lf2 & intDatensätze_neu & " neue Datensätze übernommen" & lf2 & intDatensätze_mit_ID & " Datensätze waren vorhanden und wurden mit einer ID DOSB versehen" & lf2 & "Liste anzeigen?", "Erstbefüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Call ClassProgs.OpenDocument(StrPfadmitID, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(StrPfadmitID) Then File.Delete(StrPfadmitID)
            End If
            If intAllgemeineProtokolleintrag > 0 Then
                If MessageBox.Show(intAllgemeineProtokolleintrag & " Datensätze mit allgemeinen Protokolleinträgen" & lf2 & "Liste anzeigen?", "Erstbefüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Call ClassProgs.OpenDocument(StrPfadallgemeineProtokolleintrag, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(StrPfadallgemeineProtokolleintrag) Then File.Delete(StrPfadallgemeineProtokolleintrag)
            End If
            If intSchwimmnachweisGeändert > 0 Then
                If MessageBox.Show(intSchwimmnachweisGeändert & " Schwimmnnachweise aufgehoben." & lf2 & "Liste anzeigen?", "Erstbefüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Call ClassProgs.OpenDocument(strDateiSWGeandert, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(strDateiSWGeandert) Then File.Delete(strDateiSWGeandert)
            End If
            ' The closing text depends on the pre-scan. Without sport values in the file, the user
            ' is asked to enter them by hand; with them, the summary states the fixed examiner and
            ' date that were used.
            If intUrkundenvorhanden > 0 Or intSportwerte > 0 Then
                If blnSVorhanden = False Then
                    strZeile = intUrkundenvorhanden & " Erwerber/innen haben bereits im aktuellem Jahr eine Urkunde erhalten." & lf2 &
                              "Leider werden in dieser Erwerberdatei die Sportwerte nicht übermittelt," & lf2 &
                              "Sie sollten bei diesen Erwerbern/innen die Sportwerte jedoch nachtragen."
                Else
                    strZeile = intUrkundenvorhanden & " Erwerber/innen haben bereits im aktuellem Jahr eine Urkunde erhalten." & lf2 &
                              "Für " & intSportwerte & " Erwerber/innen ohne Urkunde sind Sportwerte vorhanden." & lf2 & "Die Sportwerte wurden eingetragen." & lf2 & "Als Prüfer wurde ""KSB"" und als Datum ""01.01."" gesetzt."
                    If flag_Sportwerteimportieren = True Then
                        strZeile &= lf2 & "HINWEIS:" & vbLf &
                            "Bei einigen Erwerbern/innen fehlen die Sportwerte."
                    End If
                End If
                If MessageBox.Show(strZeile & lf2 & "Liste anzeigen?", "Erstbefüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Call ClassProgs.OpenDocument(StrPfadUrkundenvorhanden, "C:\Windows\Notepad.exe")
                End If
            Else
                If File.Exists(StrPfadUrkundenvorhanden) Then File.Delete(StrPfadUrkundenvorhanden)
            End If
            MsgBox("Die eigentliche Erstbefüllung mit Daten ist beendet." & lf2 & "Das Programm schaltet nun in die Funktion ""Datenüberprüfung""," & vbLf &
                       "um noch einige Daten zu überprüfen und fehlende zu setzen." & lf2 &
                       "Protokolle finden Sie in der Funktion" & vbLf & """Datenwiederherstellung/Protokolle""" & lf2 &
                       "Unklare Datensätze müssen eventuell mit dem KSB abgeklärt werden.", MsgBoxStyle.Information, "Erstbefüllung")
            'Programm zur Datenbereinigung aufrufen
            With frm_Dateneingabe
                ' PerformClick runs the Click handler of the data-check menu item, so the check
                ' starts right after this message.
                .DatenüberprüfungInternToolStripMenuItem.PerformClick()
            End With
            ' Start.DS gets the caller's value back. The Exit Sub paths above all leave before
            ' Start.DS was changed, so they need no restore.
            Start.DS = intOriginalDS
        End If
' Target of every GoTo above. Each jump happens while flag_Zipdatei is False, so no delete is
' attempted here.
Erstbefüllung:

    End Sub
End Class
