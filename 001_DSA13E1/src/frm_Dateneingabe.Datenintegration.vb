Imports System.IO
Imports System.Text
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Merges a backup from another installation into the current DSA year held in the shared
    ''' arrays Erwerber, Sportwerte and Bestellungen; the backup is either an unpacked folder or a
    ''' zip file that is extracted first. A chain of checks comes first: edition flags, licence
    ''' file, program version, DSA year, Erwerber layout version, customer data and the required
    ''' files. Every rejection leaves through Exit_Datenintegration before anything is written. Only
    ''' after ClassDSA.Datensicherung_anlegen has backed up the current data does it add missing
    ''' Prüfer, places, Sparten and group names, then read the three record files in lock-step,
    ''' improving matched persons and storing unmatched ones in free slots. Afterwards it merges two
    ''' discipline CSV files into the grids, saves and reloads the arrays, optionally takes over BJS
    ''' and MK values, and removes the extraction folder in zip mode.
    ''' </summary>
    Private Sub Datenintegration(Zip As Boolean)
        ' flag is a general-purpose Boolean reused by almost every stage: the folder-name check,
        ' the PLUS organisation search, list deduplication, the order-takeover decision and the
        ' BJS/MK yes/no answers. Each reuse gives it a new meaning, so check the nearest
        ' assignment before relying on its value.
        Dim flag As Boolean
        ' Holds the chosen folder (with a trailing backslash) or the chosen zip file. In zip mode
        ' it is afterwards replaced by ProgVariablen.PfadFirma, the base name of the extraction
        ' folder.
        Dim strBackupPfadDaSi As String
        ' Receives the customer data deserialized from the backup. The defaults assigned just
        ' before the read stay in place when the file is absent or cannot be deserialized.
        Dim Kundendaten1 As Kundendaten1
        ' First counts the non-empty backup records in the main loop. It is then reset and reused
        ' as the line counter of both CSV passes and as the count of values taken over in the BJS
        ' and MK stages.
        Dim nr As Integer
        ' These counters only feed the summary dialogs after the merge. intDisziplinen_neu counts
        ' rows appended to the best-disciplines grid, not person records.
        Dim intNeue_Erwerber As Integer
        Dim intDS_verbessert As Integer
        Dim intSportwerte_verbessert As Integer
        Dim intDisziplinen_neu As Integer
        ' Set True before each search of the best-disciplines and all-disciplines grids and
        ' cleared when a row with the same key is found. True afterwards means the CSV line is
        ' appended as a new grid row.
        Dim flag_neue_DS_aufnehmen As Boolean
        ' The merge is only offered in the full version. The demo stops here before any dialog or
        ' file access.
        If Not flag_Vollversion Then
            MsgBox("Diese Funktion ist in der DEMO-Version" & lf2 & "gesperrt.", vbExclamation, strPI)
            Exit Sub
        End If
        ' PLUS installations are sent to their own integration in the program settings. The rest
        ' of this routine therefore runs only while flag_PlusVersion is False.
        If flag_PlusVersion Then
            MsgBox("Diese Datenintegration ist bei der PLUS-Version" & lf2 & "unter Programmeinstellungen >> PLUS Version.", vbExclamation, strPI)
            Exit Sub
        End If
        ' Group state is reset first. When the print button shows green, its Click handler is run
        ' through PerformClick before the integration starts.
        Gruppen_Reset()
        If btn_Drucke.BackColor = Color.Green Then btn_Drucke.PerformClick()
        ' Confirmation dialog announcing the automatic backup. The last arguments attach
        ' ProgVariablen.PfadHilfedatei, so the dialog's Help button opens topic 72 of that help
        ' file.
        Dim result As DialogResult = MessageBox.Show("Diese Funktion integriert Daten aus einer Datensicherung" & vbLf &
                                                     "in diesen Datenbestand." & lf2 &
                                                     "wichtiger HINWEIS:" & vbLf &
                                                     "Das Programm legt automatisch eine Datensicherung an," & vbLf &
                                                     "um im Fehlerfall über eine Datenwiederherstellung sofort wieder den alten Datenbestand einlesen zu können." & lf2 &
                                                     "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "72")
        ' Every cancellation path below calls Exit_Datenintegration before Exit Sub, exactly as
        ' here, so that routine runs on all early exits.
        If result = DialogResult.No Then
            Exit_Datenintegration()
            Exit Sub
        End If
        ' DoEvents lets the status label repaint before the blocking dialogs and file work that
        ' follow. The same pattern recurs after every change of the status text.
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Datenintegration Vorbereitung"
        Application.DoEvents()
        Dim strBackupPfadAlles As String
        Dim strBackupPfad_Jahr As String
        Dim lesenVersion As String
        Dim flag_Raum_vorhanden As Boolean
        ' Zip = False: the user picks an unpacked backup folder. Zip = True: a zip file is picked
        ' and extracted first. Both branches end with strBackupPfadAlles pointing at the folder
        ' that directly holds the licence file, Version.txt, the settings files and the year
        ' subfolder.
        If Zip = False Then
            Dim myDirectory As New FolderBrowserDialog
            ' The dialog result is not examined. An empty SelectedPath is what marks a cancelled
            ' selection.
            myDirectory.ShowDialog()
            If myDirectory.SelectedPath = "" Then
                Exit_Datenintegration()
                Exit Sub
            End If
            ' A folder is accepted only when its path contains one of the two backup markers. The
            ' test is a substring match anywhere in the full path, so a folder below a parent
            ' whose name carries the marker also passes.
            If myDirectory.SelectedPath.Contains("Datensicherung-DSA13_E1_V3") Or myDirectory.SelectedPath.Contains("Datensicherung-DSA_V3") Then flag = True
            If flag = False Then
                MsgBox("Falsches Verzeichniss gewählt." & lf2 & "Das Verzeichniss muss beginnen mit: ""Datensicherung-DSA13_E1_V3""", vbCritical, "Datenintegration")
                Exit_Datenintegration()
                Exit Sub
            End If
            ' In folder mode the data files sit in a Daten subfolder. A chosen folder X becomes
            ' X\Daten\ for all following reads.
            strBackupPfadDaSi = myDirectory.SelectedPath & "\"
            myDirectory = Nothing
            strBackupPfadAlles = strBackupPfadDaSi & "Daten\"
            ' The user confirms the exact folder once more. DefaultButton2 makes No the default,
            ' so pressing Enter cancels.
            If MsgBox("Die Daten aus dem Verzeichniss: " & lf2 & strBackupPfadDaSi & lf2 & "integrieren?", vbQuestion + vbYesNo + MsgBoxStyle.DefaultButton2, strPA) = vbNo Then
                Exit_Datenintegration()
                Exit Sub
            End If
        Else
            Dim MyFile As New OpenFileDialog
            With MyFile
                .CheckPathExists = True
                .FileName = ""
                ' The filter limits the dialog to zip files whose names start with Datensicherung.
                .Filter = "Datensicherung*.zip;|Datensicherung*.zip"
                .Multiselect = False
                .Title = "Wählen Sie die Datensicherung"
                .ValidateNames = True
            End With
            ' Any result other than OK, including closing the dialog, cancels the integration.
            If MyFile.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit_Datenintegration()
                Exit Sub
            End If
            strBackupPfadDaSi = MyFile.FileName
            MyFile = Nothing
            ' Second confirmation for the chosen zip file, again with No as the default button.
            If MsgBox("Die Daten aus der .zip Datei: " & lf2 & strBackupPfadDaSi & lf2 & "integrieren?", vbQuestion + vbYesNo + MsgBoxStyle.DefaultButton2, strPA) = vbNo Then
                Exit_Datenintegration()
                Exit Sub
            End If
            lbl_Info_Aktion.Text = "Daten entzippen ......"
            Application.DoEvents()
            ' Extraction goes into the sibling folder ProgVariablen.PfadFirma & "-Backup_daten".
            ' Failure is reported through the global flag_schwerer_Datenfehler rather than a
            ' return value, so that flag is checked right after the call.
            Zipper.entzippen(strBackupPfadDaSi, ProgVariablen.PfadFirma & "-Backup_daten", strPasswort_zip_DSA, True)
            If flag_schwerer_Datenfehler Then
                Exit_Datenintegration()
                Exit Sub
            End If
            ' After extraction the data lies directly in the extraction folder, without a Daten
            ' subfolder, so strBackupPfadAlles points at that folder itself. The folder is deleted
            ' at the very end when Zip is True.
            strBackupPfadDaSi = ProgVariablen.PfadFirma
            strBackupPfadAlles = strBackupPfadDaSi & "-Backup_daten\"
        End If
        ' A file named after the local licence (ProgVariablen.Lizenz & ".dat") must exist in the
        ' backup root. Its absence is treated as a demo-version source and rejects the backup.
        If Not File.Exists(strBackupPfadAlles & ProgVariablen.Lizenz & ".dat") Then
            MsgBox("Die einzulesenden Daten stammen aus einer DEMO-Version." & lf2 & "Dies ist nicht zulässig." & lf2 & "Die Aktion wird abgebrochen.", vbCritical, "Datenintegration")
            Exit_Datenintegration()
            Exit Sub
        End If
        lesenVersion = ""
        ' Only the first two dot-separated parts of both version strings are compared, joined
        ' without separator. Backup 3.12.5 against program 3.12.1 gives 312 = 312 and passes;
        ' backup 3.11.9 gives 311 and aborts. With flag_Programmierfunktion_eingeschaltet the
        ' comparison is skipped. A missing Version.txt always aborts.
        If File.Exists(strBackupPfadAlles & "Version.txt") Then
            Dim sr_Version As StreamReader = My.Computer.FileSystem.OpenTextFileReader(strBackupPfadAlles & "Version.txt")
            lesenVersion = sr_Version.ReadLine
            sr_Version.Close()
            Dim Wert() As String = Split(lesenVersion, ".")
            Dim Wert1() As String = Split(strVersion, ".")
            If Not flag_Programmierfunktion_eingeschaltet Then
                If Wert(0) & Wert(1) <> Wert1(0) & Wert1(1) Then
                    MsgBox("Die Haupt-Programmmversion: " & Wert1(0) & "." & Wert1(1) & lf2 & "stimmt nicht mit der Version der Datensicherung: " & Wert(0) & "." & Wert(1) & " überein." & lf2 & "Die Haupt-Versionen müssen übereinstimmen." & lf2 & "Die Aktion wird abgebrochen.", vbCritical, "Datenintegration")
                    Exit_Datenintegration()
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Die Version der Datensicherung kann aus unbekanntem Grund nicht überprüft werden." & lf2 & "Die Aktion wird abgebrochen.", vbCritical, "Datenintegration")
            Exit_Datenintegration()
            Exit Sub
        End If
        ' DSAEinstellungen.txt holds a BinaryFormatter-serialized DSA1 object, and
        ' ClsDatensicherung_Binder is set as its Binder, so type resolution during Deserialize
        ' goes through that class. The backup must carry the same current DSA year, because the
        ' records are read from the subfolder of that year. Without the file this check is
        ' skipped.
        If File.Exists(strBackupPfadAlles & "DSAEinstellungen.txt") Then
            Dim ablagepfad As New FileStream(strBackupPfadAlles & "DSAEinstellungen.txt", FileMode.Open, FileAccess.Read)
            Dim formatter As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            Dim sp As New DSA1
            ' The freshly created DSA1 instance is replaced by the deserialized object; only its
            ' akt_Jahr is used.
            sp = DirectCast(formatter.Deserialize(ablagepfad), DSA1)
            If sp.akt_Jahr <> DSA.akt_Jahr Then
                MsgBox("Das Programmm hat DSA-Jahr " & DSA.akt_Jahr & " als aktuelles DSA-Jahr." & lf2 & "Die zu integrierenden Daten haben als aktuelles DSA-Jahr: " & sp.akt_Jahr & lf2 & "Dies ist nicht möglich. Die Aktion wird abgebrochen.", vbCritical, "Datenintegration")
                ablagepfad.Close()
                Exit_Datenintegration()
                Exit Sub
            End If
            ablagepfad.Close()
        End If
        ' Einstellungen1.intVersionErwerber must equal the local value, because the line-by-line
        ' record reader below expects one fixed field layout. Without the file this check is
        ' skipped.
        If File.Exists(strBackupPfadAlles & "Einstellungen.txt") Then
            Dim ablagepfad As New FileStream(strBackupPfadAlles & "Einstellungen.txt", FileMode.Open, FileAccess.Read)
            Dim formatter As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            Dim sp As New Einstellungen1
            sp = DirectCast(formatter.Deserialize(ablagepfad), Einstellungen1)
            If sp.intVersionErwerber <> Einstellungen.intVersionErwerber Then
                MsgBox("Die Erwerberdateien haben unterschiedliche Versionsnummern." & lf2 & "Dies darf nicht sein. Die Aktion wird abgebrochen.", vbCritical, "Datenintegration")
                ablagepfad.Close()
                Exit_Datenintegration()
                Exit Sub
            End If
            ablagepfad.Close()
        End If
        ' j is the shared index for the list loops, the local-record scan and the grid searches
        ' below. Its value after a While loop matters in one place: the free-slot search for new
        ' records.
        Dim j As Integer = 0
        Dim flag_OrgNr_stimmt_überein As Boolean = True
        ' Defaults for the case where Kundendaten.txt is missing or fails to deserialize.
        ' Vereinsnummer "0" keeps the CDbl conversion in the PLUS check numeric.
        Kundendaten1.Organisation = ""
        Kundendaten1.Ort = ""
        Kundendaten1.PLZ = ""
        Kundendaten1.KSB = ""
        Kundendaten1.Vereinsnummer = "0"
        ' A deserialization error is only reported, and the integration continues with the
        ' defaults. Finally closes the stream on both paths.
        If File.Exists(strBackupPfadAlles & "Kundendaten.txt") Then
            Dim ablagepfad As New FileStream(strBackupPfadAlles & "Kundendaten.txt", FileMode.Open, FileAccess.Read)
            Dim formatter As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            Try
                Dim sp As New Kundendaten1
                sp = DirectCast(formatter.Deserialize(ablagepfad), Kundendaten1)
                ' Kundendaten1 is assigned only after a successful cast, so a failed read keeps
                ' the defaults.
                Kundendaten1 = sp
            Catch ex As Exception
                Dim Wert = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
                Beep()
                MsgBox(Wert, vbCritical, "Fehler in Datenintegration...")
            Finally
                ablagepfad.Close()
            End Try
            ' With flag_PlusVersion set, the backup is rejected only when both conditions hold:
            ' its KSB differs from the local one, and its Vereinsnummer matches none of
            ' PLUS_Sparten(0 … PLUS_Anzahl_Org). Otherwise the user still confirms the
            ' organisation.
            If flag_PlusVersion Then
                If Kundendaten.KSB <> Kundendaten1.KSB Then flag_OrgNr_stimmt_überein = False
                Dim end1 As Integer = PLUS.PLUS_Anzahl_Org
                j = 0
                While j <= end1
                    ' The organisation numbers are compared as numbers after CDbl, so texts such
                    ' as "0042" and "42" count as equal.
                    If CDbl(Kundendaten1.Vereinsnummer) = PLUS_Sparten(j).OrgNummer Then flag = True
                    j = j + 1
                End While
                If Not flag_OrgNr_stimmt_überein And Not flag Then
                    MsgBox("Die Daten " & lf2 & Kundendaten1.Organisation & vbLf & Kundendaten.Vereinsnummer & lf2 & "sind nicht für die PLUS Version intialisiert." & lf2 & "Datenintegration nicht möglich. Funktion wird beendet")
                    Exit_Datenintegration()
                    Exit Sub
                End If
                ' Even when the organisation passes the check, the user confirms it by name and
                ' number; No cancels.
                Dim result1 As DialogResult = MessageBox.Show("Die Organisation:" & lf2 & Kundendaten1.Organisation & vbLf &
                            "Organisationsnummer: " & Kundendaten1.Vereinsnummer & lf2 & "in diesen Datenbestand integrieren?.", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "72")
                If result1 = DialogResult.No Then
                    Exit_Datenintegration()
                    Exit Sub
                End If
            End If
        End If
        ' Records are taken only from the backup subfolder named after the local DSA.akt_Jahr, for
        ' example <backup data root>\<akt_Jahr>\.
        strBackupPfad_Jahr = strBackupPfadAlles & CStr(DSA.akt_Jahr) & "\"
        If Not Directory.Exists(strBackupPfad_Jahr) Then
            MsgBox("In der Datensicherung ist das aktuelle DSA-Jahr " & DSA.akt_Jahr & " nicht vorhanden." & lf2 & "Datenintegration nicht möglich. Funktion wird beendet", vbCritical, "Datenintegration")
            Exit_Datenintegration()
            Exit Sub
        End If
        ' Persdaten may exist as plain text or in the encrypted .dat form. Sportwerte.txt and
        ' Bestellungen.txt are required as well, because all three files are read together record
        ' by record later.
        If Not (File.Exists(strBackupPfad_Jahr & "Persdaten.txt") Or File.Exists(strBackupPfad_Jahr & "Persdaten.dat")) Then
            Beep()
            MsgBox("Eine wichtige Datei ist nicht vorhanden (Persdaten)." & lf2 & "Datenintegration nicht möglich.", vbOKOnly, "Datenintegration")
            Exit_Datenintegration()
            Exit Sub
        End If
        If Not File.Exists(strBackupPfad_Jahr & "Sportwerte.txt") Then
            Beep()
            MsgBox("Eine wichtige Datei ist nicht vorhanden (Sportwerte)." & lf2 & "Datenintegration nicht möglich.", vbOKOnly, "Datenintegration")
            Exit_Datenintegration()
            Exit Sub
        End If
        If Not File.Exists(strBackupPfad_Jahr & "Bestellungen.txt") Then
            Beep()
            MsgBox("Eine wichtige Datei ist nicht vorhanden (Bestellungen)." & lf2 & "Datenintegration nicht möglich.", vbOKOnly, "Datenintegration")
            Exit_Datenintegration()
            Exit Sub
        End If
        ' The safety backup of the current data is created only here: after every check has passed
        ' and before the first write, which is Prüfer_hinzufügen. Moving any write above this call
        ' would leave that write without a restore point.
        ClassDSA.Datensicherung_anlegen("Datenintegration", 1)
        lbl_Info_Aktion.Text = "Datenintegration Prüfer ........"
        Application.DoEvents()
        ' Prüfer_hinzufügen reports its additions through the global neuePrüfer, which is read
        ' directly afterwards.
        ClassDSA.Prüfer_hinzufügen(strBackupPfadAlles)
        If neuePrüfer <> "" Then
            Beep()
            MsgBox("Es wurden Prüfer hinzugefügt:" & lf2 & neuePrüfer & lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", vbInformation, strPI)
        End If
        lbl_Info_Aktion.Text = "Datenintegration Abnahmeorte ........"
        Application.DoEvents()
        ' The Replace removes a "\<year>" segment where one exists. As built above,
        ' strBackupPfadAlles ends in Daten\ or -Backup_daten\, so Abnahmeorte.txt is read from the
        ' backup root. Additions come back in the global neueOrte.
        ClassDSA.Orte_hinzufügen(strBackupPfadAlles.Replace("\" & DSA.akt_Jahr.ToString, "") & "Abnahmeorte.txt")
        If neueOrte <> "" Then
            Beep()
            MsgBox("Es wurden Abnahmeorte hinzugefügt:" & lf2 & neueOrte & lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", vbInformation, strPI)
        End If
        lbl_Info_Aktion.Text = "Datenintegration Sparten ........"
        Application.DoEvents()
        ' strOrte is reused as a 151-slot line buffer (indices 0 to 150) for the Sparten file and
        ' both group files. It is re-created before each file, so no lines of the previous file
        ' remain.
        strOrte = New String(150) {}
        Dim sr As StreamReader = Nothing
        If Not flag_PlusVersion Then
            Dim datei2 As String
            datei2 = strBackupPfadAlles.Replace("\" & DSA.akt_Jahr.ToString, "") & "Sparten.txt"
            ' neueOrte is cleared here and reused to collect the Sparten names added from the
            ' backup.
            neueOrte = ""
            If File.Exists(datei2) Then
                ' Encoding.Default is the system ANSI code page; the file is written back below
                ' with the same encoding.
                sr = My.Computer.FileSystem.OpenTextFileReader(datei2, System.Text.Encoding.Default)
                j = 0
                While Not sr.EndOfStream
                    strOrte(j) = sr.ReadLine()
                    ' j advances only for non-empty lines, so a blank line is overwritten by the
                    ' next read and j ends as the number of non-empty lines. More than 151 of them
                    ' exceed the buffer.
                    If strOrte(j) <> vbNullString Then j += 1
                End While
                sr.Close()
                Dim end1 As Integer = j - 1
                sr = Nothing
                ' Each backup name is searched in strSparten(0 … maxSparten) and appended at
                ' maxSparten + 1 when missing. end2 is re-read for every name, so a name repeated
                ' in the backup file finds its own earlier addition. Example: maxSparten = 4 and
                ' the file lists one known and one unknown name. maxSparten becomes 5, the unknown
                ' name lands in strSparten(5), and neueOrte holds that name followed by vbLf.
                For k = 0 To end1
                    flag = False
                    Dim end2 As Integer = DSA.maxSparten
                    For i = 0 To end2
                        If strOrte(k) = strSparten(i) Then
                            flag = True
                            Exit For
                        End If
                    Next i
                    If flag = False Then
                        DSA.maxSparten += 1
                        strSparten(DSA.maxSparten) = strOrte(k)
                        neueOrte = neueOrte & strSparten(DSA.maxSparten) & vbLf
                    End If
                Next k
                ' Only when something was added is Sparten.txt in the local data folder rewritten
                ' in full (append = False). It is then read back through
                ' ClassDSA.Sparten_einlesen, and the combo box is refilled from strSparten, so
                ' file, array and list box show the same entries.
                If neueOrte.Length > 1 Then
                    Dim ws As StreamWriter
                    ws = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "Sparten.txt", False, System.Text.Encoding.Default)
                    Dim end3 As Integer = DSA.maxSparten
                    For k = 0 To end3
                        ws.WriteLine(strSparten(k))
                    Next k
                    ws.Close()
                    ws = Nothing
                    ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
                    cbo_Sparte.Items.Clear()
                    Dim end4 As Integer = DSA.maxSparten
                    For k = 0 To end4
                        cbo_Sparte.Items.Add(strSparten(k))
                    Next k
                    Beep()
                    MsgBox("Es wurden Sparten hinzugefügt:" & lf2 & neueOrte & lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", vbInformation, strPI)
                End If
            End If
        End If
        ' Same merge as for the Sparten, applied to Gruppe1.txt, strGruppe1 and DSA.maxGruppe1.
        ' This one runs outside the flag_PlusVersion test.
        strOrte = New String(150) {}
        neueOrte = ""
        Dim datei As String
        datei = strBackupPfadAlles.Replace("\" & DSA.akt_Jahr.ToString, "") & "Gruppe1.txt"
        If File.Exists(datei) Then
            sr = My.Computer.FileSystem.OpenTextFileReader(datei, System.Text.Encoding.Default)
            j = 0
            While Not sr.EndOfStream
                strOrte(j) = sr.ReadLine()
                If strOrte(j) <> vbNullString Then j += 1
            End While
            sr.Close()
            Dim end1 As Integer = j - 1
            sr = Nothing
            For k = 0 To end1
                flag = False
                Dim end2 As Integer = DSA.maxGruppe1
                For i = 0 To end2
                    If strOrte(k) = strGruppe1(i) Then
                        flag = True
                        Exit For
                    End If
                Next i
                If flag = False Then
                    DSA.maxGruppe1 += 1
                    strGruppe1(DSA.maxGruppe1) = strOrte(k)
                    neueOrte = neueOrte & strGruppe1(DSA.maxGruppe1) & vbLf
                End If
            Next k
            ' Rewrite, re-read and combo refill happen only when at least one group name was
            ' added.
            If neueOrte <> "" Then
                Dim ws As StreamWriter
                ws = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "Gruppe1.txt", False, System.Text.Encoding.Default)
                Dim end3 As Integer = DSA.maxGruppe1
                For k = 0 To end3
                    ws.WriteLine(strGruppe1(k))
                Next k
                ws.Close()
                ws = Nothing
                ClassDSA.Gruppe1_einlesen(ProgVariablen.PfadDaten)
                cbo_Gruppe1.Items.Clear()
                Dim end4 As Integer = DSA.maxGruppe1
                For k = 0 To end4
                    cbo_Gruppe1.Items.Add(strGruppe1(k))
                Next k
                Beep()
                MsgBox("Es wurden in Gruppe 1 hinzugefügt:" & lf2 & neueOrte & lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", vbInformation, strPI)
            End If
        End If
        ' Same merge again for Gruppe2.txt, strGruppe2 and DSA.maxGruppe2.
        strOrte = New String(150) {}
        neueOrte = ""
        datei = strBackupPfadAlles.Replace("\" & DSA.akt_Jahr.ToString, "") & "Gruppe2.txt"
        If File.Exists(datei) Then
            sr = My.Computer.FileSystem.OpenTextFileReader(datei, System.Text.Encoding.Default)
            j = 0
            While Not sr.EndOfStream
                strOrte(j) = sr.ReadLine()
                If strOrte(j) <> vbNullString Then j += 1
            End While
            sr.Close()
            Dim end1 As Integer = j - 1
            sr = Nothing
            For k = 0 To end1
                flag = False
                Dim end2 As Integer = DSA.maxGruppe2
                For i = 0 To end2
                    If strOrte(k) = strGruppe2(i) Then
                        flag = True
                        Exit For
                    End If
                Next i
                If flag = False Then
                    DSA.maxGruppe2 += 1
                    strGruppe2(DSA.maxGruppe2) = strOrte(k)
                    neueOrte = neueOrte & strGruppe2(DSA.maxGruppe2) & vbLf
                End If
            Next k
            If neueOrte <> "" Then
                Dim ws As StreamWriter
                ws = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "Gruppe2.txt", False, System.Text.Encoding.Default)
                Dim end3 As Integer = DSA.maxGruppe2
                For k = 0 To end3
                    ws.WriteLine(strGruppe2(k))
                Next k
                ws.Close()
                ws = Nothing
                ClassDSA.Gruppe2_einlesen(ProgVariablen.PfadDaten)
                cbo_Gruppe2.Items.Clear()
                Dim end4 As Integer = DSA.maxGruppe2
                For k = 0 To end4
                    cbo_Gruppe2.Items.Add(strGruppe2(k))
                Next k
                Beep()
                MsgBox("Es wurden in Gruppe 2 hinzugefügt:" & lf2 & neueOrte & lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", vbInformation, strPI)
            End If
        End If
        ' Reloads the local place list, which Orte_hinzufügen may have extended above.
        ClassDSA.Orte_einlesen(ProgVariablen.PfadDaten)
        Dim flagAdressdaten As Boolean = False
        ' Yes sets flagAdressdaten: matched persons then only get their empty address fields
        ' filled. No leaves it False: non-empty backup address values overwrite the local ones,
        ' and Sparte, Gruppe1 and Gruppe2 are taken from the backup. Cancel stops before any
        ' record is touched.
        Dim result2 As DialogResult = MessageBox.Show("""JA"" = Sportwerte, ohne Adressdaten übernehmen?" & lf2 &
                                                      """NEIN"" = Sportwerte und Adressdaten übernehmen?", strPA, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        If result2 = DialogResult.Cancel Then
            Exit_Datenintegration()
            Exit Sub
        End If
        If result2 = DialogResult.Yes Then flagAdressdaten = True
        Dim wstreamNeu As StreamWriter = Nothing
        Dim wstreamVerb As StreamWriter = Nothing
        ' Two protocol files in the local data folder are overwritten on every run. Each one is
        ' deleted again at the end when its counter stays zero.
        Dim Datei_neue_DS As String = ProgVariablen.PfadDaten & "Protokoll Datenintegration neue DS.txt"
        Dim Datei_versbesserte_DS As String = ProgVariablen.PfadDaten & "Protokoll Datenintegration verbesserte DS.txt"
        Dim flag_neuer_DS As Boolean = False
        Dim flag_verbesserung As Boolean = False
        Dim lesen10 As StreamReader = Nothing
        Dim lesen11 As StreamReader = Nothing
        Dim lesen12 As StreamReader = Nothing
        ' Persdaten, Sportwerte and Bestellungen are read together record by record. One iteration
        ' consumes exactly one record from each reader, so the three files must list the same
        ' records in the same order.
        lesen11 = My.Computer.FileSystem.OpenTextFileReader(strBackupPfad_Jahr & "Sportwerte.txt")
        lesen12 = My.Computer.FileSystem.OpenTextFileReader(strBackupPfad_Jahr & "Bestellungen.txt")
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Datenintegration ................"
        Me.Cursor = Cursors.WaitCursor
        ' Marks local records already merged in this run (1 = done), so two backup records can
        ' never merge into the same local record.
        Dim DS_bearbeitet_Prüfer(maxDimDS) As Byte
        For i = 0 To DSA.maxDimDaten
            DS_bearbeitet_Prüfer(i) = 0
        Next i
        ' Each protocol starts with a heading line containing the current time, followed by a
        ' blank line.
        wstreamNeu = My.Computer.FileSystem.OpenTextFileWriter(Datei_neue_DS, False, System.Text.Encoding.Default)
        wstreamNeu.WriteLine(" neue Datensätze Datenintegration am " & CStr(Date.Now()))
        wstreamNeu.WriteLine("")
        wstreamVerb = My.Computer.FileSystem.OpenTextFileWriter(Datei_versbesserte_DS, False, System.Text.Encoding.Default)
        wstreamVerb.WriteLine(" verbesserte Datensätze Datenintegration am " & CStr(Date.Now()))
        wstreamVerb.WriteLine("")
        ' The encrypted form is decrypted into a temporary Persdaten.txt in the local data folder
        ' and read from there.
        If File.Exists(strBackupPfad_Jahr & "Persdaten.dat") Then
            ClassDSA.Dateien_entschlüsseln(strBackupPfad_Jahr & "Persdaten.dat", ProgVariablen.PfadDaten & "Persdaten.txt")
            lesen10 = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten & "Persdaten.txt")
        Else
            lesen10 = My.Computer.FileSystem.OpenTextFileReader(strBackupPfad_Jahr & "Persdaten.txt")
        End If
        lbl_Info_Aktion.Text = "Daten integrieren ........"
        Application.DoEvents()
        ' The first line holds the highest record index, so the loop runs ending + 1 times: a
        ' value of 199 means records 0 to 199. If that exceeds the local DSA.maxDimDaten, the
        ' three arrays are enlarged with ReDim Preserve, which keeps their existing contents.
        Dim ending As Integer = CInt(lesen10.ReadLine())
        If DSA.maxDimDaten < ending Then
            ReDim Preserve Erwerber(ending)
            ReDim Preserve Sportwerte(ending)
            ReDim Preserve Bestellungen(ending)
        End If
        ' The progress bar range matches the loop index 0 … ending.
        With ProgBar1
            .Maximum = ending
            .Minimum = 0
            .Visible = True
        End With
        For i = 0 To ending
            flag_neuer_DS = False
            ProgBar1.Value = i
            Application.DoEvents()
            ' Fixed layout of one Persdaten record: 76 lines, three of which are read and
            ' discarded. The order of these ReadLine calls must match the writer exactly; one
            ' extra or missing line shifts every following field and record. The CInt, CByte,
            ' CBool and CDate conversions expect the text exactly as it was written.
            Dim intDSNr1 As Integer = CInt(lesen10.ReadLine())
            Dim Nachnamen1 As String = lesen10.ReadLine()
            Dim Vorname1 As String = lesen10.ReadLine()
            Dim Sparte1 As String = lesen10.ReadLine()
            Dim Ort1 As String = lesen10.ReadLine()
            Dim Weg1 As String = lesen10.ReadLine()
            Dim Email1 As String = lesen10.ReadLine()
            Dim Tel1 As String = lesen10.ReadLine()
            Dim L1 As String = lesen10.ReadLine()
            Dim Zusatz1 As String = lesen10.ReadLine()
            Dim Titel1 As String = lesen10.ReadLine()
            lesen10.ReadLine()
            Dim UrkNr1 As String = lesen10.ReadLine()
            Dim letzteUrkNr1 As String = lesen10.ReadLine()
            Dim letzteUrkunde1 As String = lesen10.ReadLine()
            Dim AK1 As String = lesen10.ReadLine()
            Dim BehinderungsKlasse1 As String = lesen10.ReadLine()
            Dim Schwimmnachweis_Art1 As String = lesen10.ReadLine()
            Dim Gruppe11 As String = lesen10.ReadLine()
            Dim Prüfer_für_Unterschrift1 As String = lesen10.ReadLine()
            Dim Bemerkung_int1 As String = lesen10.ReadLine()
            Dim Gruppe21 As String = lesen10.ReadLine()
            lesen10.ReadLine()
            Dim intAlter1 As Integer = CInt(lesen10.ReadLine())
            Dim intLetzteUrkundeJahr1 As Integer = CInt(lesen10.ReadLine())
            Dim intSchwimmnachweis_bis1 As Integer = CInt(lesen10.ReadLine())
            Dim intID_DOSB1 As Integer = CInt(lesen10.ReadLine())
            Dim strID_DOSB1 As String = lesen10.ReadLine
            Dim byBJS_Urkunde1 As Integer = CInt(lesen10.ReadLine())
            Dim byBJS_BehKl1 As Integer = CInt(lesen10.ReadLine())
            Dim intReserve1 As Integer = CInt(lesen10.ReadLine())
            Dim intReserve2 As Integer = CInt(lesen10.ReadLine())
            ' The sex code and the other Byte fields go through CByte, which accepts only values
            ' from 0 to 255.
            Dim KZgeschlecht1 As Byte = CByte(lesen10.ReadLine())
            Dim KZAK1 As Byte = CByte(lesen10.ReadLine())
            Dim byBehinderungProzent1 As Byte = CByte(lesen10.ReadLine())
            Dim byDSAsErw1 As Byte = CByte(lesen10.ReadLine())
            Dim byDSAsJug1 As Byte = CByte(lesen10.ReadLine())
            Dim byDSAgesperrt1 As Byte = CByte(lesen10.ReadLine())
            Dim byBJSgesperrt1 As Byte = CByte(lesen10.ReadLine())
            Dim byMKgesperrt1 As Byte = CByte(lesen10.ReadLine())
            Dim byBehindert1 As Byte = CByte(lesen10.ReadLine())
            Dim byUrkunde1 As Byte = CByte(lesen10.ReadLine())
            Dim byDSA_Bronze1 As Byte = CByte(lesen10.ReadLine())
            Dim byDSA_Silber1 As Byte = CByte(lesen10.ReadLine())
            Dim byDSA_Gold1 As Byte = CByte(lesen10.ReadLine())
            Dim bySchwimmnachweisOK1 As Byte = CByte(lesen10.ReadLine())
            Dim byReserve1 As Byte = CByte(lesen10.ReadLine())
            Dim byReserve2 As Byte = CByte(lesen10.ReadLine())
            Dim byReserve3 As Byte = CByte(lesen10.ReadLine())
            Dim byGeneration1 As Byte = CByte(lesen10.ReadLine())
            Dim intRiege1 As Byte = CByte(lesen10.ReadLine())
            Dim byReserve4 As Byte = CByte(lesen10.ReadLine())
            ' Boolean lines are parsed with CBool, so they must hold True/False text or a number.
            Dim Flag_DS_gelöscht1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_Datenweitergabesperre1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_fürAlles1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_Gast1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_Familienvertreter1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_verbessern1 As Boolean = CBool(lesen10.ReadLine())
            Dim flagReserve1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_beh_EndoPass1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_beh_Gutachten1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_StartNr_Gedruckt1 As Boolean = CBool(lesen10.ReadLine())
            Dim flagFotosperre1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_Funktionäre_Urkunde_kostenfrei1 As Boolean = CBool(lesen10.ReadLine())
            Dim flag_Funktionäre_Abzeichen_kostenfrei1 As Boolean = CBool(lesen10.ReadLine())
            Dim flagReserve2 As Boolean = CBool(lesen10.ReadLine())
            Dim flagReserve3 As Boolean = CBool(lesen10.ReadLine())
            ' CDate parses with the current culture, so the dates must be in a format that culture
            ' reads.
            Dim dtGeburt1 As Date = CDate(lesen10.ReadLine())
            Dim dtLaufzettelgedruckt1 As Date = CDate(lesen10.ReadLine())
            Dim dtPrüfkartegedruckt1 As Date = CDate(lesen10.ReadLine())
            Dim dtUrkundegedruckt1 As Date = CDate(lesen10.ReadLine())
            Dim dtSchwimmnachweis_am1 As Date = CDate(lesen10.ReadLine())
            Dim dtUrkundendatei_geschrieben1 As Date = CDate(lesen10.ReadLine())
            Dim Nutzer1 As String = lesen10.ReadLine()
            Dim dtÄnderung1 As Date = CDate(lesen10.ReadLine())
            lesen10.ReadLine()
            ' One Sportwerte record is 29 lines: a discarded first line, then four blocks of
            ' discipline, value, date, place, Prüfer, discipline number and level.
            lesen11.ReadLine()
            Dim Disziplin_4_1 As String = lesen11.ReadLine()
            Dim Wert1_4_1 As String = lesen11.ReadLine()
            Dim Abnahmedatum1_4_1 As String = lesen11.ReadLine()
            Dim Abnahmeort1_4_1 As String = lesen11.ReadLine()
            Dim Prüfer1_4_1 As String = lesen11.ReadLine()
            Dim intDisziplinNr1_4_1 As Integer = CInt(lesen11.ReadLine())
            Dim Stufe1_4_1 As Byte = CByte(lesen11.ReadLine())
            Dim Disziplin_4_2 As String = lesen11.ReadLine()
            Dim Wert1_4_2 As String = lesen11.ReadLine()
            Dim Abnahmedatum1_4_2 As String = lesen11.ReadLine()
            Dim Abnahmeort1_4_2 As String = lesen11.ReadLine()
            Dim Prüfer1_4_2 As String = lesen11.ReadLine()
            Dim intDisziplinNr1_4_2 As Integer = CInt(lesen11.ReadLine())
            Dim Stufe1_4_2 As Byte = CByte(lesen11.ReadLine())
            Dim Disziplin_4_3 As String = lesen11.ReadLine()
            Dim Wert1_4_3 As String = lesen11.ReadLine()
            Dim Abnahmedatum1_4_3 As String = lesen11.ReadLine()
            Dim Abnahmeort1_4_3 As String = lesen11.ReadLine()
            Dim Prüfer1_4_3 As String = lesen11.ReadLine()
            Dim intDisziplinNr1_4_3 As Integer = CInt(lesen11.ReadLine())
            Dim Stufe1_4_3 As Byte = CByte(lesen11.ReadLine())
            Dim Disziplin_4_4 As String = lesen11.ReadLine()
            Dim Wert1_4_4 As String = lesen11.ReadLine()
            Dim Abnahmedatum1_4_4 As String = lesen11.ReadLine()
            Dim Abnahmeort1_4_4 As String = lesen11.ReadLine()
            Dim Prüfer1_4_4 As String = lesen11.ReadLine()
            Dim intDisziplinNr1_4_4 As Integer = CInt(lesen11.ReadLine())
            Dim Stufe1_4_4 As Byte = CByte(lesen11.ReadLine())
            ' One Bestellungen record is 50 lines: a discarded first line, the order sum, three
            ' dates and 45 Boolean flags.
            lesen12.ReadLine()
            Dim Bestellsumme As Double = CDbl(lesen12.ReadLine())
            Dim dtBezahltam1 As Date = CDate(lesen12.ReadLine())
            Dim Bestelldatum As Date = CDate(lesen12.ReadLine())
            Dim dtReserve1 As Date = CDate(lesen12.ReadLine())
            Dim bestellt1 As Boolean = CBool(lesen12.ReadLine())
            Dim Bezahlt1 As Boolean = CBool(lesen12.ReadLine())
            Dim Urkunde_Erw1 As Boolean = CBool(lesen12.ReadLine())
            Dim Urkunde_Jug1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBronzeErw1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzSilberErw1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzGoldErw1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBronzeJug1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzSilberJug1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzGoldJug1 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBronze1 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleSilber1 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleGold1 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor5 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor10 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor15 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor20 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor25 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor30 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor35 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor40 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor45 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor50 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor55 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor60 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor65 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor70 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor75 As Boolean = CBool(lesen12.ReadLine())
            Dim AbzBiColor80 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor5 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor10 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor15 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor20 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor25 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor30 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor35 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor40 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor45 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor50 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor55 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor60 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor65 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor70 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor75 As Boolean = CBool(lesen12.ReadLine())
            Dim BandschnalleBicolor80 As Boolean = CBool(lesen12.ReadLine())
            ' A last name of "|" marks an empty slot. Such records are still read above so that
            ' all three readers stay aligned, but nothing is merged from them.
            If Nachnamen1 <> "|" Then
                nr += 1
                Dim flag_wiederhole_DS1 As Boolean = False
                Dim flag_einsortieren As Boolean = False
                flag_neuer_DS = True
                ' A DOSB id in either form switches matching to ids only: a local record matches
                ' when its numeric id or its text id is the same. Without any id, last name, sex
                ' code, first name and birth date must all agree.
                If intID_DOSB1 > 0 Then flag_wiederhole_DS1 = True
                If strID_DOSB1 <> "" Then flag_wiederhole_DS1 = True
                Dim end3 As Integer = DSA.maxDimDaten
                j = 0
                ' Only occupied local records not yet merged in this run are candidates. The first
                ' match wins and leaves the loop through Exit While.
                While j <= end3
                    With Erwerber(j)
                        If Erwerber(j).Nachname <> "|" And DS_bearbeitet_Prüfer(j) = 0 Then
                            If flag_wiederhole_DS1 Then
                                If intID_DOSB1 > 0 Then
                                    If intID_DOSB1 = Erwerber(j).intID_DOSB Then
                                        flag_einsortieren = True
                                        flag_neuer_DS = False
                                    End If
                                End If
                                If strID_DOSB1 <> "" Then
                                    If strID_DOSB1 = Erwerber(j).strID_DOSB Then
                                        flag_einsortieren = True
                                        flag_neuer_DS = False
                                    End If
                                End If
                            Else
                                ' Both keys are plain concatenations with default string
                                ' conversion: "Muster" & 2 & "Eva" & birth date gives "Muster2Eva"
                                ' followed by the date text. Any difference in spelling or sex
                                ' code means no match.
                                Dim NachName2 As String = Nachnamen1 & KZgeschlecht1 & Vorname1 & dtGeburt1
                                Dim NachName3 As String = .Nachname & .byGeschlecht & .Vorname & .dtGeburt
                                If NachName3 = NachName2 Then
                                    flag_einsortieren = True
                                    flag_neuer_DS = False
                                End If
                            End If
                            If flag_einsortieren Then
                                ' flag_verbessern can only be switched off here. A local True
                                ' takes the backup value; a local False stays False.
                                If .flag_verbessern Then .flag_verbessern = flag_verbessern1
                                ' flagAdressdaten (Yes answer): only empty local address fields
                                ' are filled. Sparte and groups are replaced only when the local
                                ' value contains OHNE in any letter case.
                                If flagAdressdaten Then
                                    If .Ort = "" Then .Ort = Ort1
                                    If .Weg = "" Then .Weg = Weg1
                                    If .EMail = "" Then .EMail = Email1
                                    If .Telefon = "" Then .Telefon = Tel1
                                    If .Land = "" Then .Land = L1
                                    If UCase(.Sparte).Contains("OHNE") Then .Sparte = Sparte1
                                    If UCase(.Gruppe1).Contains("OHNE") Then .Gruppe1 = Gruppe11
                                    If UCase(.Gruppe2).Contains("OHNE") Then .Gruppe2 = Gruppe21
                                Else
                                    ' flagAdressdaten False (No answer): every non-empty backup
                                    ' address value overwrites the local one. Sparte and groups
                                    ' are additionally taken over further below.
                                    If Ort1 <> "" Then .Ort = Ort1
                                    If Weg1 <> "" Then .Weg = Weg1
                                    If Email1 <> "" Then .EMail = Email1
                                    If Tel1 <> "" Then .Telefon = Tel1
                                    If L1 <> "" Then .Land = L1
                                    If UCase(.Sparte).Contains("OHNE") Then .Sparte = Sparte1
                                    If UCase(.Gruppe1).Contains("OHNE") Then .Gruppe1 = Gruppe11
                                    If UCase(.Gruppe2).Contains("OHNE") Then .Gruppe2 = Gruppe21
                                End If
                                ' Lock states, disability data, remarks, title and both counters
                                ' are taken from the backup unconditionally, even when empty.
                                .byDSAgesperrt = byDSAgesperrt1
                                .byBJSgesperrt = byBJSgesperrt1
                                .byMKgesperrt = byMKgesperrt1
                                .byBehindert = byBehindert1
                                .BehinderungsKlasse = BehinderungsKlasse1
                                .byBJS_Urkunde = byBJS_Urkunde1
                                .byBJS_BehKl = byBJS_BehKl1
                                .Bemerkung = Zusatz1
                                .Bemerkung_intern = Bemerkung_int1
                                .Titel = Titel1
                                .byDSAsErw = byDSAsErw1
                                .byDSAsJug = byDSAsJug1
                                ' For each print and write date the later of the two values is
                                ' kept. A local default date loses to any set backup date, and a
                                ' default backup date never overwrites a set local one.
                                If IsNothing(.dtLaufzettelgedruckt) And dtLaufzettelgedruckt1 <> Nothing Then
                                    .dtLaufzettelgedruckt = dtLaufzettelgedruckt1
                                ElseIf .dtLaufzettelgedruckt < dtLaufzettelgedruckt1 Then
                                    .dtLaufzettelgedruckt = dtLaufzettelgedruckt1
                                End If
                                If IsNothing(.dtPrüfkartegedruckt) And dtPrüfkartegedruckt1 <> Nothing Then
                                    .dtPrüfkartegedruckt = dtPrüfkartegedruckt1
                                ElseIf .dtPrüfkartegedruckt < dtPrüfkartegedruckt1 Then
                                    .dtPrüfkartegedruckt = dtPrüfkartegedruckt1
                                End If
                                If IsNothing(.dtUrkundendatei_geschrieben) And dtUrkundendatei_geschrieben1 <> Nothing Then
                                    .dtUrkundendatei_geschrieben = dtUrkundendatei_geschrieben1
                                ElseIf .dtUrkundendatei_geschrieben < dtUrkundendatei_geschrieben1 Then
                                    .dtUrkundendatei_geschrieben = dtUrkundendatei_geschrieben1
                                End If
                                If IsNothing(.dtUrkundegedruckt) And dtUrkundegedruckt1 <> Nothing Then
                                    .dtUrkundegedruckt = dtUrkundegedruckt1
                                ElseIf .dtUrkundegedruckt < dtUrkundegedruckt1 Then
                                    .dtUrkundegedruckt = dtUrkundegedruckt1
                                End If
                                ' An existing local certificate number is never replaced; only an
                                ' empty one is filled.
                                If .UrkNr = "" And UrkNr1 <> "" Then .UrkNr = UrkNr1
                                ' In No mode, Sparte, Gruppe1 and Gruppe2 follow the backup. A
                                ' name not yet in its list is appended at the next index and the
                                ' list is saved at once through Sparten_speichern or
                                ' Gruppen_speichern, so the record never refers to an entry the
                                ' stored list lacks.
                                If Not flagAdressdaten Then
                                    If Sparte1 <> .Sparte Then
                                        .Sparte = Sparte1
                                        Dim flag_Neue_Org_gefunden1 = False
                                        Dim end4 As Integer = DSA.maxSparten
                                        Dim k = 0
                                        While k <= end4
                                            If strSparten(k) = Sparte1 Then
                                                flag_Neue_Org_gefunden1 = True
                                                Exit While
                                            End If
                                            k += 1
                                        End While
                                        If Not flag_Neue_Org_gefunden1 Then
                                            DSA.maxSparten += 1
                                            strSparten(DSA.maxSparten) = .Sparte
                                            ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
                                        End If
                                    End If
                                    If Gruppe11 <> .Gruppe1 Then
                                        .Gruppe1 = Gruppe11
                                        Dim flag_Neue_Org_gefunden1 = False
                                        Dim end4 As Integer = DSA.maxGruppe1
                                        Dim k = 0
                                        While k <= end4
                                            If strGruppe1(k) = Gruppe11 Then
                                                flag_Neue_Org_gefunden1 = True
                                                Exit While
                                            End If
                                            k += 1
                                        End While
                                        If Not flag_Neue_Org_gefunden1 Then
                                            DSA.maxGruppe1 += 1
                                            strGruppe1(DSA.maxGruppe1) = .Gruppe1
                                            ClassDSA.Gruppen_speichern(ProgVariablen.PfadDaten)
                                        End If
                                    End If
                                    If Gruppe21 <> .Gruppe2 Then
                                        .Gruppe2 = Gruppe21
                                        Dim flag_Neue_Org_gefunden1 = False
                                        Dim end4 As Integer = DSA.maxGruppe2
                                        Dim k = 0
                                        While k <= end4
                                            If strGruppe2(k) = Gruppe21 Then
                                                flag_Neue_Org_gefunden1 = True
                                                Exit While
                                            End If
                                            k += 1
                                        End While
                                        If Not flag_Neue_Org_gefunden1 Then
                                            DSA.maxGruppe2 += 1
                                            strGruppe2(DSA.maxGruppe2) = .Gruppe2
                                            ClassDSA.Gruppen_speichern(ProgVariablen.PfadDaten)
                                        End If
                                    End If
                                End If
                                ' Swimming-proof data move only when the backup's valid-until year
                                ' is later. Example: local year Y, backup Y + 3, akt_Jahr Y + 2.
                                ' Valid-until becomes Y + 3 and bySchwimmnachweisOK is set to 1;
                                ' it is never reset to 0 here.
                                If .intSchwimmnachweis_bis < intSchwimmnachweis_bis1 Then
                                    .intSchwimmnachweis_bis = intSchwimmnachweis_bis1
                                    If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then .bySchwimmnachweisOK = 1
                                    .Schwimmnachweis_Art = Schwimmnachweis_Art1
                                    .dtSchwimmnachweis_am = dtSchwimmnachweis_am1
                                End If
                                ' Marking the local record as merged keeps later backup records
                                ' from matching it again.
                                DS_bearbeitet_Prüfer(j) = 1
                                flag_neuer_DS = False
                                flag_verbesserung = False
                                ' All four slots follow the same pattern. An empty local
                                ' discipline takes the backup's name, and the whole slot is then
                                ' taken over. When both names agree, FuncstrOperator_finden gives
                                ' the direction. With "<" the backup value wins when
                                ' FuncWerte_vergleichen(local, backup) is positive; with ">" it
                                ' wins when that result is negative; any other operator leaves the
                                ' value alone. On any change, value, Prüfer, date and place all
                                ' come from the backup. Slots with differing non-empty disciplines
                                ' are left to the level check below.
                                With Sportwerte(j)
                                    flag_verbesserung = False
                                    If .Disziplin1 = "" And Disziplin_4_1 <> "" Then                 'Sportwerte verbessern
                                        .Disziplin1 = Disziplin_4_1
                                        flag_verbesserung = True
                                    End If
                                    If .Disziplin1 = Disziplin_4_1 Then
                                        strOperator = ClassDSA.FuncstrOperator_finden(.Disziplin1)
                                        Select Case strOperator
                                            Case "<"
                                                If FuncWerte_vergleichen(.Wert1, Wert1_4_1) > 0 Then
                                                    .Wert1 = Wert1_4_1
                                                    flag_verbesserung = True
                                                End If
                                            Case ">"
                                                If FuncWerte_vergleichen(.Wert1, Wert1_4_1) < 0 Then
                                                    .Wert1 = Wert1_4_1
                                                    flag_verbesserung = True
                                                End If
                                        End Select
                                    End If
                                    If flag_verbesserung Then
                                        .Wert1 = Wert1_4_1
                                        .Prüfer1 = Prüfer1_4_1
                                        .Abnahmedatum1 = Abnahmedatum1_4_1
                                        .AbnahmeOrt1 = Abnahmeort1_4_1
                                    End If
                                    flag_verbesserung = False
                                    If .Disziplin2 = "" And Disziplin_4_2 <> "" Then                     'Sportwerte verbessern
                                        .Disziplin2 = Disziplin_4_2
                                        flag_verbesserung = True
                                    End If
                                    If .Disziplin2 = Disziplin_4_2 Then
                                        strOperator = ClassDSA.FuncstrOperator_finden(.Disziplin2)
                                        Select Case strOperator
                                            Case "<"
                                                If FuncWerte_vergleichen(.Wert2, Wert1_4_2) > 0 Then
                                                    .Wert2 = Wert1_4_2
                                                    flag_verbesserung = True
                                                End If
                                            Case ">"
                                                If FuncWerte_vergleichen(.Wert2, Wert1_4_2) < 0 Then
                                                    .Wert2 = Wert1_4_2
                                                    flag_verbesserung = True
                                                End If
                                        End Select

                                    End If
                                    If flag_verbesserung Then
                                        .Wert2 = Wert1_4_2
                                        .Prüfer2 = Prüfer1_4_2
                                        .Abnahmedatum2 = Abnahmedatum1_4_2
                                        .AbnahmeOrt2 = Abnahmeort1_4_2
                                    End If
                                    flag_verbesserung = False
                                    If .Disziplin3 = "" And Disziplin_4_3 <> "" Then                      'Sportwerte verbessern
                                        flag_verbesserung = True
                                        .Disziplin3 = Disziplin_4_3
                                    End If
                                    If .Disziplin3 = Disziplin_4_3 Then
                                        strOperator = ClassDSA.FuncstrOperator_finden(.Disziplin3)
                                        Select Case strOperator
                                            Case "<"
                                                If FuncWerte_vergleichen(.Wert3, Wert1_4_3) > 0 Then
                                                    .Wert3 = Wert1_4_3
                                                    flag_verbesserung = True
                                                End If
                                            Case ">"
                                                If FuncWerte_vergleichen(.Wert3, Wert1_4_3) < 0 Then
                                                    .Wert3 = Wert1_4_3
                                                    flag_verbesserung = True
                                                End If
                                        End Select

                                    End If
                                    If flag_verbesserung Then
                                        .Wert3 = Wert1_4_3
                                        .Prüfer3 = Prüfer1_4_3
                                        .Abnahmedatum3 = Abnahmedatum1_4_3
                                        .AbnahmeOrt3 = Abnahmeort1_4_3
                                    End If
                                    flag_verbesserung = False
                                    If .Disziplin4 = "" And Disziplin_4_4 <> "" Then                      'Sportwerte verbessern
                                        .Disziplin4 = Disziplin_4_4
                                        flag_verbesserung = True
                                    End If
                                    If Sportwerte(j).Disziplin4 = Disziplin_4_4 Then
                                        strOperator = ClassDSA.FuncstrOperator_finden(.Disziplin4)
                                        Select Case strOperator
                                            Case "<"
                                                If FuncWerte_vergleichen(.Wert4, Wert1_4_4) > 0 Then
                                                    .Wert4 = Wert1_4_4
                                                    flag_verbesserung = True
                                                End If
                                            Case ">"
                                                If FuncWerte_vergleichen(.Wert4, Wert1_4_4) < 0 Then
                                                    .Wert4 = Wert1_4_4
                                                    flag_verbesserung = True
                                                End If
                                        End Select
                                    End If
                                    If flag_verbesserung Then
                                        .Wert4 = Wert1_4_4
                                        .Prüfer4 = Prüfer1_4_4
                                        .Abnahmedatum4 = Abnahmedatum1_4_4
                                        .AbnahmeOrt4 = Abnahmeort1_4_4
                                    End If
                                    ' flag_verbesserung is reset here and then set only by a level
                                    ' increase. The counters, Urkunde_prüfen and the protocol
                                    ' entry further down therefore follow level increases alone. A
                                    ' higher backup level replaces the whole slot, discipline
                                    ' included: local byStufe1 = 1 against backup 3 copies all of
                                    ' slot 1.
                                    flag_verbesserung = False
                                    If .byStufe1 < Stufe1_4_1 Then
                                        flag_verbesserung = True
                                        .byStufe1 = Stufe1_4_1
                                        .Disziplin1 = Disziplin_4_1
                                        .Wert1 = Wert1_4_1
                                        .Prüfer1 = Prüfer1_4_1
                                        .Abnahmedatum1 = Abnahmedatum1_4_1
                                        .AbnahmeOrt1 = Abnahmeort1_4_1
                                    End If
                                    If .byStufe2 < Stufe1_4_2 Then
                                        flag_verbesserung = True
                                        .byStufe2 = Stufe1_4_2
                                        .Disziplin2 = Disziplin_4_2
                                        .Wert2 = Wert1_4_2
                                        .Prüfer2 = Prüfer1_4_2
                                        .Abnahmedatum2 = Abnahmedatum1_4_2
                                        .AbnahmeOrt2 = Abnahmeort1_4_2
                                    End If
                                    If .byStufe3 < Stufe1_4_3 Then
                                        flag_verbesserung = True
                                        .byStufe3 = Stufe1_4_3
                                        .Disziplin3 = Disziplin_4_3
                                        .Wert3 = Wert1_4_3
                                        .Prüfer3 = Prüfer1_4_3
                                        .Abnahmedatum3 = Abnahmedatum1_4_3
                                        .AbnahmeOrt3 = Abnahmeort1_4_3
                                    End If
                                    If .byStufe4 < Stufe1_4_4 Then
                                        flag_verbesserung = True
                                        .byStufe4 = Stufe1_4_4
                                        .Disziplin4 = Disziplin_4_4
                                        .Wert4 = Wert1_4_4
                                        .Prüfer4 = Prüfer1_4_4
                                        .Abnahmedatum4 = Abnahmedatum1_4_4
                                        .AbnahmeOrt4 = Abnahmeort1_4_4
                                    End If
                                End With
                                ' The backup's order block replaces the local one in two cases:
                                ' its order date is later than the local one (a default local date
                                ' counts as earlier), or it has any payment date. All order fields
                                ' are then copied together, never mixed with local ones.
                                flag = False
                                With Bestellungen(j)
                                    If Bestelldatum <> Nothing Then
                                        If IsNothing(.dtBestelltam) Then
                                            flag = True
                                        Else
                                            If .dtBestelltam < Bestelldatum Then flag = True
                                        End If
                                    End If
                                    If dtBezahltam1 <> Nothing Then flag = True
                                    If flag Then
                                        .dtBestelltam = Bestelldatum
                                        .Bestellsumme = Bestellsumme
                                        .dtBezahltam = dtBezahltam1
                                        .Bestellt = bestellt1
                                        .Bezahlt = Bezahlt1
                                        .Urkunde_Erw = Urkunde_Erw1
                                        .Urkunde_Jug = Urkunde_Jug1
                                        .AbzBronzeErw = AbzBronzeErw1
                                        .AbzSilberErw = AbzSilberErw1
                                        .AbzGoldErw = AbzGoldErw1
                                        .AbzBronzeJug = AbzBronzeJug1
                                        .AbzSilberJug = AbzSilberJug1
                                        .AbzGoldJug = AbzGoldJug1
                                        .BandschnalleBronze = BandschnalleBronze1
                                        .BandschnalleSilber = BandschnalleSilber1
                                        .BandschnalleGold = BandschnalleGold1
                                        .AbzBiColor5 = AbzBiColor5
                                        .AbzBiColor10 = AbzBiColor10
                                        .AbzBiColor15 = AbzBiColor15
                                        .AbzBiColor20 = AbzBiColor20
                                        .AbzBiColor25 = AbzBiColor25
                                        .AbzBiColor30 = AbzBiColor30
                                        .AbzBiColor35 = AbzBiColor35
                                        .AbzBiColor40 = AbzBiColor40
                                        .AbzBiColor45 = AbzBiColor45
                                        .AbzBiColor50 = AbzBiColor50
                                        .AbzBiColor55 = AbzBiColor55
                                        .AbzBiColor60 = AbzBiColor60
                                        .AbzBiColor65 = AbzBiColor65
                                        .AbzBiColor70 = AbzBiColor70
                                        .AbzBiColor75 = AbzBiColor75
                                        .AbzBiColor80 = AbzBiColor80
                                        .BandschnalleBicolor5 = BandschnalleBicolor5
                                        .BandschnalleBicolor10 = BandschnalleBicolor10
                                        .BandschnalleBicolor15 = BandschnalleBicolor15
                                        .BandschnalleBicolor20 = BandschnalleBicolor20
                                        .BandschnalleBicolor25 = BandschnalleBicolor25
                                        .BandschnalleBicolor30 = BandschnalleBicolor30
                                        .BandschnalleBicolor35 = BandschnalleBicolor35
                                        .BandschnalleBicolor40 = BandschnalleBicolor40
                                        .BandschnalleBicolor45 = BandschnalleBicolor45
                                        .BandschnalleBicolor50 = BandschnalleBicolor50
                                        .BandschnalleBicolor55 = BandschnalleBicolor55
                                        .BandschnalleBicolor60 = BandschnalleBicolor60
                                        .BandschnalleBicolor65 = BandschnalleBicolor65
                                        .BandschnalleBicolor70 = BandschnalleBicolor70
                                        .BandschnalleBicolor75 = BandschnalleBicolor75
                                        .BandschnalleBicolor80 = BandschnalleBicolor80
                                    End If
                                End With

                                ' Counts the record and its sports values once, re-evaluates the
                                ' certificate through Urkunde_prüfen, and logs the local index j
                                ' with the backup's identifying fields.
                                If flag_verbesserung Then
                                    intDS_verbessert += 1
                                    intSportwerte_verbessert += 1
                                    Urkunde_prüfen(j)
                                    wstreamVerb.WriteLine("verbessert DS Nr.: " & j & " " & Nachnamen1 & ", " & Vorname1 & " " & CStr(dtGeburt1) & " " & Sparte1 & " " & Gruppe11)
                                End If
                                ' A backup record merges into at most one local record.
                                Exit While
                            End If
                        End If
                    End With
                    j += 1
                End While
                ' No local record matched, so the code looks for the first slot that is empty
                ' ("|") and not marked deleted. flag_Raum_vorhanden stays True only when the scan
                ' finds none. In that case ClassProgs.NeueDS_vorbereiten(50) is called, and j
                ' equals end4 + 1, the index just past the scanned range.
                If flag_neuer_DS Then
                    intNeue_Erwerber += 1
                    flag_Raum_vorhanden = True
                    Dim end4 As Integer = DSA.maxDimDaten
                    j = 0
                    While j <= end4
                        If Erwerber(j).Nachname = "|" And Erwerber(j).Flag_DS_gelöscht = False Then
                            flag_Raum_vorhanden = False
                            Exit While
                        End If
                        j += 1
                    End While
                    If flag_Raum_vorhanden Then ClassProgs.NeueDS_vorbereiten(50)
                    With Erwerber(j)
                        ' The record is stored only when slot j is free and not deleted; otherwise
                        ' it is skipped without a protocol entry.
                        If .Nachname = "|" And Erwerber(j).Flag_DS_gelöscht = False Then ' neuen DS anlegen, weil kein Rücksatz gefunden
                            wstreamNeu.WriteLine("Neu: DS Nr.: " & j & " " & Nachnamen1 & ", " & Vorname1 & " " & CStr(dtGeburt1) & " " & Sparte1 & " " & Gruppe11)
                            ' The backup's history file is renamed to the new local index while
                            ' copying, overwriting any existing file. Example: backup record 12
                            ' placed in local slot 340 gives DS_12.txt → DS_340.txt.
                            If File.Exists(strBackupPfadAlles & "/Historie/DS_" & CStr(intDSNr1) & ".txt") Then
                                System.IO.File.Copy(strBackupPfadAlles & "/Historie/DS_" & CStr(intDSNr1) & ".txt", ProgVariablen.PfadHistorie & "DS_" & CStr(j) & ".txt", True)
                            End If
                            ' A new record copies every field from the three backup records and
                            ' sets byaktiv = 1. Unlike the merge path, it also takes the
                            ' discipline numbers. It is not marked in DS_bearbeitet_Prüfer.
                            .Nachname = Nachnamen1
                            .Vorname = Vorname1
                            .Sparte = Sparte1
                            .Gruppe1 = Gruppe11
                            .Gruppe2 = Gruppe21
                            .Ort = Ort1
                            .Weg = Weg1
                            .EMail = Email1
                            .Telefon = Tel1
                            .Land = L1
                            .Bemerkung = Zusatz1
                            .Bemerkung_intern = Bemerkung_int1
                            .Titel = Titel1
                            .UrkNr = UrkNr1
                            .letzteUrkNr = letzteUrkNr1
                            .letzteUrkunde = letzteUrkunde1
                            .AK = AK1
                            .BehinderungsKlasse = BehinderungsKlasse1
                            .Schwimmnachweis_Art = Schwimmnachweis_Art1
                            .Prüfer_für_Unterschrift = Prüfer_für_Unterschrift1
                            .intAlter = intAlter1
                            .intLetzteUrkundeJahr = intLetzteUrkundeJahr1
                            .intSchwimmnachweis_bis = intSchwimmnachweis_bis1
                            .intID_DOSB = intID_DOSB1
                            .strID_DOSB = strID_DOSB1
                            .byaktiv = 1
                            .byGeschlecht = KZgeschlecht1
                            .byAK = KZAK1
                            .byBehindert = byBehindert1
                            .byBehinderungProzent = byBehinderungProzent1
                            .BehinderungsKlasse = BehinderungsKlasse1
                            .byBJS_Urkunde = byBJS_Urkunde1
                            .byBJS_BehKl = byBJS_BehKl1
                            .byDSAsErw = byDSAsErw1
                            .byDSAsJug = byDSAsJug1
                            .byDSAgesperrt = byDSAgesperrt1
                            .byBJSgesperrt = byBJSgesperrt1
                            .byMKgesperrt = byMKgesperrt1
                            .byUrkunde = byUrkunde1
                            .byDSA_Bronze = byDSA_Bronze1
                            .byDSA_Silber = byDSA_Silber1
                            .byDSA_Gold = byDSA_Gold1
                            .bySchwimmnachweisOK = bySchwimmnachweisOK1
                            .byGeneration = byGeneration1
                            .intRiege = intRiege1
                            .Flag_DS_gelöscht = Flag_DS_gelöscht1
                            .flag_Datenweitergabesperre = flag_Datenweitergabesperre1
                            .flag_fürAlles = flag_fürAlles1
                            .flag_Gast = flag_Gast1
                            .flag_Familienvertreter = flag_Familienvertreter1
                            .flag_verbessern = flag_verbessern1
                            .flag_beh_EndoPass = flag_beh_EndoPass1
                            .flag_beh_Gutachten = flag_beh_Gutachten1
                            .flag_StartNr_Gedruckt = flag_StartNr_Gedruckt1
                            .flag_Fotosperre = flagFotosperre1
                            .flag_Funktionäre_Urkunde_kostenfrei = flag_Funktionäre_Urkunde_kostenfrei1
                            .flag_Funktionäre_Abzeichen_kostenfrei = flag_Funktionäre_Abzeichen_kostenfrei1
                            .dtGeburt = dtGeburt1
                            .dtLaufzettelgedruckt = dtLaufzettelgedruckt1
                            .dtPrüfkartegedruckt = dtPrüfkartegedruckt1
                            .dtUrkundendatei_geschrieben = dtUrkundendatei_geschrieben1
                            .dtUrkundegedruckt = dtUrkundegedruckt1
                            .dtSchwimmnachweis_am = dtSchwimmnachweis_am1
                            .Nutzer = Nutzer1
                            .dtÄnderung = dtÄnderung1
                            With Sportwerte(j)
                                .Disziplin1 = Disziplin_4_1
                                .Wert1 = Wert1_4_1
                                .Abnahmedatum1 = Abnahmedatum1_4_1
                                .AbnahmeOrt1 = Abnahmeort1_4_1
                                .Prüfer1 = Prüfer1_4_1
                                .intDisziplinNr1 = intDisziplinNr1_4_1
                                .byStufe1 = Stufe1_4_1
                                .Disziplin2 = Disziplin_4_2
                                .Wert2 = Wert1_4_2
                                .Abnahmedatum2 = Abnahmedatum1_4_2
                                .AbnahmeOrt2 = Abnahmeort1_4_2
                                .Prüfer2 = Prüfer1_4_2
                                .intDisziplinNr2 = intDisziplinNr1_4_2
                                .byStufe2 = Stufe1_4_2
                                .Disziplin3 = Disziplin_4_3
                                .Wert3 = Wert1_4_3
                                .Abnahmedatum3 = Abnahmedatum1_4_3
                                .AbnahmeOrt3 = Abnahmeort1_4_3
                                .Prüfer3 = Prüfer1_4_3
                                .intDisziplinNr3 = intDisziplinNr1_4_3
                                .byStufe3 = Stufe1_4_3
                                .Disziplin4 = Disziplin_4_4
                                .Wert4 = Wert1_4_4
                                .Abnahmedatum4 = Abnahmedatum1_4_4
                                .AbnahmeOrt4 = Abnahmeort1_4_4
                                .Prüfer4 = Prüfer1_4_4
                                .intDisziplinNr4 = intDisziplinNr1_4_4
                                .byStufe4 = Stufe1_4_4
                            End With
                            With Bestellungen(j)
                                .Bestellsumme = Bestellsumme
                                .dtBezahltam = dtBezahltam1
                                .dtBestelltam = Bestelldatum
                                .Bestellt = bestellt1
                                .Bezahlt = Bezahlt1
                                .Urkunde_Erw = Urkunde_Erw1
                                .Urkunde_Jug = Urkunde_Jug1
                                .AbzBronzeErw = AbzBronzeErw1
                                .AbzSilberErw = AbzSilberErw1
                                .AbzGoldErw = AbzGoldErw1
                                .AbzBronzeJug = AbzBronzeJug1
                                .AbzSilberJug = AbzSilberJug1
                                .AbzGoldJug = AbzGoldJug1
                                .BandschnalleBronze = BandschnalleBronze1
                                .BandschnalleSilber = BandschnalleSilber1
                                .BandschnalleGold = BandschnalleGold1
                                .AbzBiColor5 = AbzBiColor5
                                .AbzBiColor10 = AbzBiColor10
                                .AbzBiColor15 = AbzBiColor15
                                .AbzBiColor20 = AbzBiColor20
                                .AbzBiColor25 = AbzBiColor25
                                .AbzBiColor30 = AbzBiColor30
                                .AbzBiColor35 = AbzBiColor35
                                .AbzBiColor40 = AbzBiColor40
                                .AbzBiColor45 = AbzBiColor45
                                .AbzBiColor50 = AbzBiColor50
                                .AbzBiColor55 = AbzBiColor55
                                .AbzBiColor60 = AbzBiColor60
                                .AbzBiColor65 = AbzBiColor65
                                .AbzBiColor70 = AbzBiColor70
                                .AbzBiColor75 = AbzBiColor75
                                .AbzBiColor80 = AbzBiColor80
                                .BandschnalleBicolor5 = BandschnalleBicolor5
                                .BandschnalleBicolor10 = BandschnalleBicolor10
                                .BandschnalleBicolor15 = BandschnalleBicolor15
                                .BandschnalleBicolor20 = BandschnalleBicolor20
                                .BandschnalleBicolor25 = BandschnalleBicolor25
                                .BandschnalleBicolor30 = BandschnalleBicolor30
                                .BandschnalleBicolor35 = BandschnalleBicolor35
                                .BandschnalleBicolor40 = BandschnalleBicolor40
                                .BandschnalleBicolor45 = BandschnalleBicolor45
                                .BandschnalleBicolor50 = BandschnalleBicolor50
                                .BandschnalleBicolor55 = BandschnalleBicolor55
                                .BandschnalleBicolor60 = BandschnalleBicolor60
                                .BandschnalleBicolor65 = BandschnalleBicolor65
                                .BandschnalleBicolor70 = BandschnalleBicolor70
                                .BandschnalleBicolor75 = BandschnalleBicolor75
                                .BandschnalleBicolor80 = BandschnalleBicolor80
                            End With
                        End If
                    End With
                End If
            End If
        Next i
        ' The three StreamReaders are closed explicitly. FileClose without arguments then closes
        ' any files still open through the VB FileOpen functions.
        lesen10.Close()
        lesen11.Close()
        lesen12.Close()
        FileClose()
        ' Removes Persdaten.txt from the local data folder; in the .dat case this is the decrypted
        ' temporary copy.
        If File.Exists(ProgVariablen.PfadDaten & "Persdaten.txt") Then File.Delete(ProgVariablen.PfadDaten & "Persdaten.txt")
        lbl_Info_Aktion.Text = "Datenintegration .. die besten abgelegten Disziplinen bearbeiten ......"
        Application.DoEvents()
        ' Disziplinen.csv is read twice: the first pass only counts lines to size the progress
        ' bar, the second merges. Fields: 0 record number, 1 group, 2 age-class index into
        ' strUrkunde, 3 discipline, 4 value, 5 date, 6 place, 7 Prüfer.
        If File.Exists(strBackupPfad_Jahr & "Disziplinen.csv") Then
            Dim reader1 As StreamReader = Nothing
            reader1 = My.Computer.FileSystem.OpenTextFileReader(strBackupPfad_Jahr & "Disziplinen.csv")
            nr = 0
            While Not reader1.EndOfStream
                Dim lesen3 As String
                lesen3 = reader1.ReadLine 'Zeile lesen
                nr += 1
            End While
            reader1.Close()
            ProgBar1.Maximum = nr + 1
            nr = 0
            reader1 = My.Computer.FileSystem.OpenTextFileReader(strBackupPfad_Jahr & "Disziplinen.csv")
            While Not reader1.EndOfStream
                Dim ZeileMitText() As String
                Dim lesen3 As String
                nr += 1
                ' nr counts lines in both passes. Maximum is one above the line count, so every
                ' Value set here stays in range.
                ProgBar1.Value = nr
                Application.DoEvents()
                lesen3 = reader1.ReadLine 'Zeile lesen
                ZeileMitText = Split(lesen3, ";")
                ' Gruppe is a variable of the class, not a local one. After this loop it holds the
                ' group of the last CSV line.
                Gruppe = CByte(ZeileMitText(1))
                Dim Altersklasse As Byte = CByte(ZeileMitText(2))
                Dim Disziplin = ZeileMitText(3)
                Dim Wert = ZeileMitText(4)
                Dim Abnahmedatum = ZeileMitText(5)
                Dim Abnahmeort = ZeileMitText(6)
                Dim Prüfer = ZeileMitText(7)
                ' The condition is constant, so the grid search always runs.
                If 1 = 1 Then                            'Im einem Vergleichsfeld in DataGridView AllerDisziplinen suchen
                    flag_neue_DS_aufnehmen = True
                    Dim end5 As Integer = DaGr_beste_Disziplinen.RowCount - 1
                    j = 0
                    While j <= end5
                        flag_Disziplinen_geändert = False
                        ' A grid row matches when column 0 equals the CSV record-number text,
                        ' column 1 the group and column 3 the discipline. The record number is
                        ' compared as written, without mapping it to local indices.
                        If CStr(DaGr_beste_Disziplinen.Item(0, j).Value) = ZeileMitText(0) And CByte(DaGr_beste_Disziplinen.Item(1, j).Value) = Gruppe And CStr(DaGr_beste_Disziplinen.Item(3, j).Value) = Disziplin Then
                            flag_neue_DS_aufnehmen = False
                            strOperator = ClassDSA.FuncstrOperator_finden(Disziplin)
                            ' Without a known operator the row counts as found but stays
                            ' unchanged, and nothing is appended.
                            If strOperator = "" Then Exit While
                            Dim Wert1 As String
                            Wert1 = CStr(DaGr_beste_Disziplinen.Item("xxxxWert", j).Value)
                            ' The four group cases are identical. With ">" the CSV value wins when
                            ' FuncWerte_vergleichen(csv, grid) is positive; with "<" it wins when
                            ' that result is negative. The argument order is the reverse of the
                            ' record merge above. Groups other than 1 to 4 never change a row.
                            Select Case Gruppe
                                Case 1
                                    Select Case strOperator
                                        Case ">"
                                            If FuncWerte_vergleichen(Wert, Wert1) > 0 Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If FuncWerte_vergleichen(Wert, Wert1) < 0 Then flag_Disziplinen_geändert = True
                                    End Select
                                Case 2
                                    Select Case strOperator
                                        Case ">"
                                            If FuncWerte_vergleichen(Wert, Wert1) > 0 Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If FuncWerte_vergleichen(Wert, Wert1) < 0 Then flag_Disziplinen_geändert = True
                                    End Select
                                Case 3
                                    Select Case strOperator
                                        Case ">"
                                            If FuncWerte_vergleichen(Wert, Wert1) > 0 Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If FuncWerte_vergleichen(Wert, Wert1) < 0 Then flag_Disziplinen_geändert = True
                                    End Select
                                Case 4
                                    Select Case strOperator
                                        Case ">"
                                            If FuncWerte_vergleichen(Wert, Wert1) > 0 Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If FuncWerte_vergleichen(Wert, Wert1) < 0 Then flag_Disziplinen_geändert = True
                                    End Select
                            End Select
                            If flag_Disziplinen_geändert Then
                                intSportwerte_verbessert += 1
                                intDS_verbessert += 1
                                ' Only the age-class text, value, date, place and Prüfer are
                                ' replaced; the key columns 0, 1 and 3 stay as they are.
                                DaGr_beste_Disziplinen.Item(2, j).Value = strUrkunde(CInt(Altersklasse))
                                DaGr_beste_Disziplinen.Item(4, j).Value = Wert
                                DaGr_beste_Disziplinen.Item(5, j).Value = Abnahmedatum
                                DaGr_beste_Disziplinen.Item(6, j).Value = Abnahmeort
                                DaGr_beste_Disziplinen.Item(7, j).Value = Prüfer
                                Application.DoEvents()
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                End If
                ' No matching row, so the line becomes a new row with its age-class text resolved
                ' through strUrkunde.
                If flag_neue_DS_aufnehmen Then
                    intDisziplinen_neu += 1
                    DaGr_beste_Disziplinen.Rows.Add(ZeileMitText(0), Gruppe, strUrkunde(CInt(Altersklasse)), Disziplin, Wert, Abnahmedatum, Abnahmeort, Prüfer)
                    Application.DoEvents()
                End If
            End While
            reader1.Close()
            ' Saving and then refilling brings the grids back in step with the stored discipline
            ' files.
            DaGr_Disziplinen_speichern()
            DaGr_Disziplinen_füllen()
        End If
        lbl_Info_Aktion.Text = "Datenintegration .. alle abgelegten Disziplinen bearbeiten ......"
        Application.DoEvents()
        Dim neue_Disziplinen As Integer = 0
        Dim myFileNameAllDig As String
        myFileNameAllDig = strBackupPfad_Jahr & "alleDisziplinen.csv"
        If File.Exists(myFileNameAllDig) Then
            Dim reader5 As StreamReader = Nothing
            reader5 = My.Computer.FileSystem.OpenTextFileReader(myFileNameAllDig)
            nr = 0
            While Not reader5.EndOfStream
                Dim lesen3 As String
                lesen3 = reader5.ReadLine 'Zeile lesen
                nr += 1
            End While
            reader5.Close()
            ProgBar1.Maximum = nr + 1
            reader5 = My.Computer.FileSystem.OpenTextFileReader(myFileNameAllDig)
            nr = 0
            While Not reader5.EndOfStream
                Dim Zeile1 As String
                Dim ZeileMitText() As String
                Dim lesen3 As String
                nr += 1
                ProgBar1.Value = nr
                Application.DoEvents()
                lesen3 = reader5.ReadLine 'Zeile lesen
                ' String.Join over elements 0 to 7 drops the ninth field (the remark), so the CSV
                ' line can be compared whole with the text rebuilt from a grid row. A line with
                ' fewer than eight fields raises an exception here.
                Zeile1 = String.Join(";", Split(lesen3, ";"), 0, 8)       'ohne die Bemerkung (9. Feld), wie Zeile3 aus der Tabelle
                ZeileMitText = Split(lesen3, ";")
                Gruppe = CByte(ZeileMitText(1))
                Dim Stufe_Urkunde_Gruppe As String = strUrkunde(CByte(ZeileMitText(2)))
                Dim Disziplin = ZeileMitText(3)
                Dim Wert = ZeileMitText(4)
                Dim Abnahmedatum = ZeileMitText(5)
                Dim abnahmeort = ZeileMitText(6)
                Dim Prüfer = ZeileMitText(7)
                If 1 = 1 Then                            'Im einem Vergleichsfeld in DataGridView "alle abgelegten Disziplinen" suchen
                    flag_neue_DS_aufnehmen = True
                    Dim end5 As Integer = DaGr_alleDisziplinen.RowCount - 1
                    j = 0
                    While j <= end5
                        ' Each row of DaGr_alleDisziplinen is turned back into the same semicolon
                        ' format. A CSV line counts as new only when no row yields exactly the
                        ' same text.
                        flag_neue_DS_aufnehmen = True
                        Dim Stufe1 As Integer = 0
                        Dim obj As Object = DaGr_alleDisziplinen.Item("yStufe", j).Value
                        ' The grid shows the level as text. Bronze, Silber and Gold map back to 1,
                        ' 2 and 3, anything else to 0; a Silber row therefore puts 2 in the third
                        ' position of the rebuilt text.
                        If obj = "Bronze" Then
                            Stufe1 = 1
                        ElseIf obj = "Silber" Then
                            Stufe1 = 2
                        ElseIf obj = "Gold" Then
                            Stufe1 = 3
                        End If
                        Dim Zeile3 As String = CStr(DaGr_alleDisziplinen.Item("yDS", j).Value) & ";" & CStr(DaGr_alleDisziplinen.Item("yGruppe", j).Value) & ";" & Stufe1 & ";" & CStr(DaGr_alleDisziplinen.Item("yDisziplin", j).Value) & ";" & CStr(DaGr_alleDisziplinen.Item("yWert", j).Value) & ";" & CStr(DaGr_alleDisziplinen.Item("yDatum", j).Value) & ";" & CStr(DaGr_alleDisziplinen.Item("yPrüfer", j).Value) & ";" & CStr(DaGr_alleDisziplinen.Item("yAbnahmeort", j).Value)
                        If Zeile1 = Zeile3 Then
                            flag_neue_DS_aufnehmen = False
                            Exit While
                        End If
                        j += 1
                    End While
                End If
                If flag_neue_DS_aufnehmen Then
                    ' Rows appended here are not counted in any of the summary counters.
                    DaGr_alleDisziplinen.Rows.Add(ZeileMitText(0), Gruppe, Stufe_Urkunde_Gruppe, Disziplin, Wert, Abnahmedatum, abnahmeort, Prüfer)
                    Application.DoEvents()
                End If
            End While
            reader5.Close()
            ' The grid is only saved here, not refilled afterwards.
            DaGr_Disziplinen_speichern()
            Application.DoEvents()
        End If
        ' The protocol writers are closed before the files may be opened for display or deleted.
        wstreamNeu.Close()
        wstreamVerb.Close()
        lbl_Info_Aktion.Visible = False
        lbl_Info_Aktion.Text = ""
        ' A protocol is offered for display only when its counter is above zero; otherwise its
        ' file is deleted and a short note shown. The improved-records message also reports
        ' intDisziplinen_neu from the best-disciplines merge.
        If intNeue_Erwerber > 0 Then
            If MessageBox.Show("" & intNeue_Erwerber & " neue Erwerber übernommen" & lf2 & "Protokoll anzeigen?", "Datenintegration", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then ClassProgs.OpenDocument(Datei_neue_DS, "C:\Windows\Notepad.exe")
        Else
            If File.Exists(Datei_neue_DS) Then File.Delete(Datei_neue_DS)
            MsgBox("Keine neuen Erwerber wurden übernommen.", vbOKOnly, "Datenintegration")
        End If
        If intDS_verbessert > 0 Then
            If MessageBox.Show(" Bei " & intDS_verbessert & " Datensätze wurden:" & vbLf & intSportwerte_verbessert & "  Sportwerte verbessert und " & intDisziplinen_neu & " neu aufgenommen" & lf2 & "Protokoll anzeigen?", "Datenintegration", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then ClassProgs.OpenDocument(Datei_versbesserte_DS, "C:\Windows\Notepad.exe")
        Else
            If File.Exists(Datei_versbesserte_DS) Then File.Delete(Datei_versbesserte_DS)
            MsgBox("Keine Sportwerteverbesserungen wurden übernommen.", vbOKOnly, "Datenintegration")
        End If
        If neue_Disziplinen > 0 Then MsgBox("" & neue_Disziplinen & " neue abgelegte Disziplinen wurden hinzu gefügt.", vbInformation, strPI)
        ' Each array is written and immediately read back, so memory reflects exactly what the
        ' files now hold. This happens before the optional BJS and MK stages, so leaving early
        ' there keeps the main merge.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        MsgBox("" & nr & " Datensätze wurden zur Integration geprüft. Funktion DSA-Integration beendet", vbOKOnly, "Datenintegration")
        Dim datei_BJS As String
        datei_BJS = strBackupPfad_Jahr & "BJS.txt"
        ' BJS values are taken only when three conditions hold: the backup year folder has
        ' BJS.txt, the user agrees, and BJS mode is set up locally (BJS.txt in
        ' ProgVariablen.PfadDSA_Jahr). Without the local file the routine exits, with the main
        ' merge already saved.
        If File.Exists(datei_BJS) Then
            If MessageBox.Show("Es wurden Daten Bundesjugendspiele gefunden" & lf2 & "Daten aus BJS übernehmen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                lbl_Info_Aktion.Visible = True
                lbl_Info_Aktion.Text = " Übernahme Bundesjugendspiele-Daten"
                Application.DoEvents()
                If File.Exists(ProgVariablen.PfadDSA_Jahr & "BJS.txt") Then
                    strMK_Bezeichnung_aus_Listfeld = "BJS"
                    byAnzahl_MK = 10
                    ' Sportwerte_BJS_einlesen runs before the comparison below, which reads the
                    ' global strDisziplinMK and strWerteMK arrays.
                    ClassDSA.Sportwerte_BJS_einlesen(ProgVariablen.PfadDSA_Jahr)
                Else
                    MsgBox("Der Bundesjugendspiele Modus ist auf diesem Rechner noch nicht initialisiert." & lf2 &
                   "Daher können auch keine Bundesjugendspiele Daten übernommen werden." & lf2 &
                   "Initialisiern Sie den Bundesjugendspiele-Modus und lesen Sie dann die Daten von dem anderen Rechner ein.", vbExclamation, strPI)
                    Exit_Datenintegration()
                    Exit Sub
                End If
                byAnzahl_MK = 10
                ' The value file names are built from the current year: Werte_M_BJS_ or
                ' Werte_W_BJS_, then akt_Jahr, then .txt.
                strWerteDatei_M_BJS = "Werte_M_BJS_" & DSA.akt_Jahr & ".txt"
                strWerteDatei_W_BJS = "Werte_W_BJS_" & DSA.akt_Jahr & ".txt"
                ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadWertedateien, "Disziplinen_SL_BJS.txt")
                mdWertedateien_neu.WerteDateienBJS_undAKs_einlesen(strWerteDatei_M_BJS, strWerteDatei_W_BJS)
                mdWertedateien_neu.AlleDisziplinen_MundW_BJS_erfassen()
                strMK_Bezeichnung_aus_Listfeld = "BJS"
                Dim reader As StreamReader = Nothing
                ' Per-record buffers span 0 … DSA.maxDimDaten. In the discipline buffers the first
                ' index is the discipline (1 … byAnzahl_MK) and the second the record, with room
                ' for records 0 to 10000.
                Dim Punkte(DSA.maxDimDaten) As Integer
                Dim Punkte1(DSA.maxDimDaten) As Integer
                Dim intGruppe(DSA.maxDimDaten) As Integer
                Dim Laufzettel(DSA.maxDimDaten) As String
                Dim Urkunde(DSA.maxDimDaten) As String
                Dim byUrkunde_MK(DSA.maxDimDaten) As Byte
                Dim AlleDisziplinen(20, 10000) As String
                Dim Werte(20, 10000) As String
                Dim intPunkte(20, 10000) As Integer
                Dim intSportarten(20, 10000) As Integer
                Dim byDisziplinAktiv(20, 10000) As Byte
                Dim byGruppe(20, 10000) As Byte
                Dim byGewertet1(20, 10000) As Byte
                Dim lesen1 As StreamReader
                With ProgBar1
                    .Maximum = ending
                    .Minimum = 0
                    .Visible = True
                End With
                Try
                    reader = My.Computer.FileSystem.OpenTextFileReader(strBackupPfad_Jahr & "BJS.txt")
                    byAnzahl_MK = 10
                    lesen1 = reader
                    ' The file starts with byAnzahl_Kopfzeilen_BJS_Datei header lines. Each record
                    ' then has 77 lines: one discarded, six record fields, and ten disciplines of
                    ' seven lines each. A read error is only reported; the merge below still runs
                    ' on whatever was filled.
                    For k = 1 To byAnzahl_Kopfzeilen_BJS_Datei
                        lesen1.ReadLine()
                    Next k
                    For i = 0 To DSA.maxDimDaten
                        lesen1.ReadLine()
                        Laufzettel(i) = lesen1.ReadLine()
                        Urkunde(i) = lesen1.ReadLine()
                        ' Numeric fields go through Val, so an empty or non-numeric line becomes 0
                        ' instead of raising. byUrkunde_MK uses CByte and lacks this tolerance.
                        Punkte(i) = CInt(Val(lesen1.ReadLine()))
                        Punkte1(i) = CInt(Val(lesen1.ReadLine()))
                        intGruppe(i) = CInt(Val(lesen1.ReadLine()))
                        byUrkunde_MK(i) = CByte(lesen1.ReadLine())
                        For j = 1 To byAnzahl_MK
                            AlleDisziplinen(j, i) = lesen1.ReadLine()
                            Werte(j, i) = lesen1.ReadLine()
                            intPunkte(j, i) = CInt(Val(lesen1.ReadLine()))
                            byDisziplinAktiv(j, i) = CByte(Val(lesen1.ReadLine()))
                            byGruppe(j, i) = CByte(Val(lesen1.ReadLine()))
                            byGewertet1(j, i) = CByte(Val(lesen1.ReadLine()))
                            intSportarten(j, i) = CInt(Val(lesen1.ReadLine()))
                        Next j
                    Next i
                    lesen1.Close()
                    lesen1 = Nothing
                Catch ex As Exception
                    Dim Wert = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
                    Beep()
                    MsgBox(Wert, vbCritical, "Fehler...")
                Finally
                    If reader IsNot Nothing Then reader.Close()
                End Try
                nr = 0
                For i = 0 To DSA.maxDimDaten
                    ProgBar1.Value = i
                    Application.DoEvents()
                    DS = i
                    With Erwerber(DS)
                        ' Only occupied records with byGesperrt = 0 and byaktiv = 1 receive BJS
                        ' values. Their printed-sheet and certificate texts are taken from the
                        ' backup.
                        If Not .Nachname = "|" And .byGesperrt = 0 And .byaktiv = 1 Then
                            BJS_Laufzettel_gedruckt(DS) = Laufzettel(DS)
                            BJS_Urkunde_gedruckt(DS) = Urkunde(DS)
                            For j = 1 To byAnzahl_MK
                                ' Every backup discipline j is compared by name with every local
                                ' slot x. The backup value is taken when the local slot is empty
                                ' or the value is better by the operator (">":
                                ' FuncWerte_vergleichen(backup, local) positive; "<": negative). A
                                ' taken value brings its points, active, group, evaluated and
                                ' sport-number fields along, increments nr and refreshes the grid.
                                For x = 1 To byAnzahl_MK
                                    flag = False
                                    If AlleDisziplinen(j, i) = strDisziplinMK(x, i) And Werte(j, i) <> "" Then                ' die Namen der Disziplinen vergleichen
                                        strOperator = ClassDSA.FuncstrOperator_finden(AlleDisziplinen(j, i))
                                        Select Case strOperator
                                            Case ">"
                                                If FuncWerte_vergleichen(Werte(j, i), strWerteMK(x, i)) > 0 Or strWerteMK(x, i) = "" Then
                                                    flag = True
                                                End If
                                            Case "<"
                                                If FuncWerte_vergleichen(Werte(j, i), strWerteMK(x, i)) < 0 Or strWerteMK(x, i) = "" Then
                                                    flag = True
                                                End If
                                        End Select
                                        If flag Then
                                            nr += 1
                                            strWerteMK(x, i) = Werte(j, i)
                                            intPunkteMK(x, i) = intPunkte(j, i)
                                            byDisziplinAktivMK(x, i) = byDisziplinAktiv(j, i)
                                            byGruppeMK(x, i) = byGruppe(j, i)
                                            byGewertet(x, i) = byGewertet1(j, i)
                                            intDisziplinMK(x, i) = intSportarten(j, i)
                                            GridBJS_füllen()
                                        End If
                                    End If
                                Next x
                            Next j
                        End If
                    End With
                Next i
                ' Writes the merged BJS values and clears strMK_Bezeichnung_aus_Listfeld, which
                ' was set to BJS for this stage.
                ClassDSA.Sportwerte_BJS_speichern()
                strMK_Bezeichnung_aus_Listfeld = ""
                MsgBox("" & nr & " BJS Daten wurden übernommen", vbOKOnly, "Datenintegration BJS")
            End If
        End If
        ' MK files are detected in the local current-year folder: any name containing Kampf but
        ' not Riege. The question is asked once, at the first such file, and the answer applies to
        ' all of them.
        Dim di As New System.IO.DirectoryInfo(ProgVariablen.PfadDaten & CStr(DSA.akt_Jahr))
        Dim diar1 = di.GetFiles()
        Dim dra As FileInfo
        lbl_Info_Aktion.Visible = True
        flag = False
        For Each dra In diar1
            If dra.Name.Contains("Kampf") And Not dra.Name.Contains("Riege") Then
                If MessageBox.Show("Es wurden MK-Daten gefunden" & lf2 & "Daten aus MK übernehmen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    flag = True
                    Exit For
                Else
                    Exit For
                End If
            End If
        Next dra
        If flag Then
            lbl_Info_Aktion.Visible = True
            lbl_Info_Aktion.Text = " Übernahme MK Daten"
            Application.DoEvents()
            ' flag_Datenintegration is set True before the MK reads and left set afterwards.
            flag_Datenintegration = True
            ProgBar1.Maximum = DSA.maxDimDaten
            For Each dra In diar1
                If dra.Name.Contains("Kampf") And Not dra.Name.Contains("Riege") Then
                    ' Each local MK file name, without .txt, selects the file of the same name in
                    ' the backup year folder. Val reads its leading number as the discipline
                    ' count: "5-Kampf" → 5.
                    strMK_Bezeichnung_aus_Listfeld = dra.Name.Replace(".txt", "")
                    lbl_Info_Aktion.Text = " Datenübernahme  " & strMK_Bezeichnung_aus_Listfeld
                    Application.DoEvents()
                    byAnzahl_MK = CByte(Val(strMK_Bezeichnung_aus_Listfeld))
                    ClassDSA.Sportwerte_MK_einlesen(ProgVariablen.PfadDSA_Jahr)
                    Dim reader As StreamReader = Nothing
                    Dim Punkte(DSA.maxDimDaten) As Integer
                    Dim Punkte1(DSA.maxDimDaten) As Integer
                    Dim intGruppe(DSA.maxDimDaten) As Integer
                    Dim IntNeueGruppe(DSA.maxDimDaten) As Integer
                    Dim Laufzettel(DSA.maxDimDaten) As String
                    Dim Urkunde(DSA.maxDimDaten) As String
                    Dim byUrkunde_MK(DSA.maxDimDaten) As Byte
                    Dim AlleDisziplinen(20, 10000) As String
                    Dim Werte(20, 10000) As String
                    Dim intPunkte(20, 10000) As Integer
                    Dim intSportarten(20, 10000) As Integer
                    Dim byDisziplinAktiv(20, 10000) As Byte
                    Dim byGruppe(20, 10000) As Byte
                    Dim byGewertet1(20, 10000) As Byte
                    Dim lesen1 As StreamReader
                    datei = strBackupPfad_Jahr & strMK_Bezeichnung_aus_Listfeld & ".txt"
                    Try
                        reader = My.Computer.FileSystem.OpenTextFileReader(datei)
                        lesen1 = reader
                        ' Layout: three header lines, then per record one discarded line, seven
                        ' record fields and four lines per discipline. From 2018 on (akt_Jahr >
                        ' 2017) each discipline has a fifth line, its group. For a 3-Kampf from
                        ' 2018 on the count is set to 7 before the disciplines are read.
                        lesen1.ReadLine()
                        lesen1.ReadLine()
                        lesen1.ReadLine()
                        For i = 0 To DSA.maxDimDaten
                            lesen1.ReadLine()
                            Laufzettel(i) = lesen1.ReadLine()
                            Urkunde(i) = lesen1.ReadLine()
                            Punkte(i) = CInt(Val(lesen1.ReadLine()))
                            Punkte1(i) = CInt(Val(lesen1.ReadLine()))
                            intGruppe(i) = CInt(Val(lesen1.ReadLine()))
                            IntNeueGruppe(i) = CInt(Val(lesen1.ReadLine()))
                            byUrkunde_MK(i) = CByte(lesen1.ReadLine())
                            If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") And DSA.akt_Jahr >= 2018 Then byAnzahl_MK = 7
                            For j = 1 To byAnzahl_MK
                                AlleDisziplinen(j, i) = lesen1.ReadLine()
                                ' Unlike the BJS file, the sport number and points are read with
                                ' CInt here, so a non-numeric line raises and ends the read
                                ' through the Catch.
                                intSportarten(j, i) = CInt(lesen1.ReadLine())
                                Werte(j, i) = lesen1.ReadLine()
                                intPunkte(j, i) = CInt(lesen1.ReadLine)
                                If DSA.akt_Jahr > 2017 Then byGruppe(j, i) = CByte(lesen1.ReadLine)
                            Next j
                        Next i
                        lesen1.Close()
                        lesen1 = Nothing
                    Catch ex As Exception
                        Dim Wert = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
                        Beep()
                        MsgBox(Wert, vbCritical, "Fehler...")
                    Finally
                        If reader IsNot Nothing Then reader.Close()
                    End Try
                    nr = 0
                    For i = 0 To DSA.maxDimDaten
                        ProgBar1.Value = i
                        Application.DoEvents()
                        ' DS is a variable of the class and is set to the current index before the
                        ' record is processed.
                        DS = i
                        If Erwerber(DS).Nachname <> "|" Then
                            BJS_Laufzettel_gedruckt(DS) = Laufzettel(DS)
                            BJS_Urkunde_gedruckt(DS) = Urkunde(DS)
                            ' A backup certificate level of 3 writes a fixed Mehrkampfabzeichen
                            ' entry into slot 4: today's date, level 3, place from Kundendaten.Ort
                            ' and Prüfer from DSA.Prüfer_MK. Whatever slot 4 held is overwritten,
                            ' and the certificate is re-checked.
                            If byUrkunde_MK(DS) = 3 Then
                                Erwerber(DS).byBJS_Urkunde = 3
                                Sportwerte(DS).Abnahmedatum4 = Date.Now.ToShortDateString
                                Sportwerte(DS).byStufe4 = 3
                                Sportwerte(DS).Disziplin4 = "Mehrkampfabzeichen"
                                Sportwerte(DS).Wert4 = "DLV"
                                Sportwerte(DS).AbnahmeOrt4 = Kundendaten.Ort
                                Sportwerte(DS).Prüfer4 = DSA.Prüfer_MK
                                Urkunde_prüfen(DS)
                            End If
                            ' Values are taken over by the same rule as in the BJS stage; after
                            ' each takeover the record's total is recomputed over all byAnzahl_MK
                            ' slots.
                            For j = 1 To byAnzahl_MK
                                For x = 1 To byAnzahl_MK
                                    flag = False
                                    If AlleDisziplinen(j, i) = strDisziplinMK(x, i) And Werte(j, i) <> "" Then                ' die Namen der Disziplinen vergleichen
                                        strOperator = ClassDSA.FuncstrOperator_finden(AlleDisziplinen(j, i))
                                        Select Case strOperator
                                            Case ">"
                                                If FuncWerte_vergleichen(Werte(j, i), strWerteMK(x, i)) > 0 Or strWerteMK(x, i) = "" Then
                                                    flag = True
                                                End If
                                            Case "<"
                                                If FuncWerte_vergleichen(Werte(j, i), strWerteMK(x, i)) < 0 Or strWerteMK(x, i) = "" Then
                                                    flag = True
                                                End If
                                        End Select
                                        If flag Then
                                            nr += 1
                                            strWerteMK(x, i) = Werte(j, i)
                                            intPunkteMK(x, i) = intPunkte(j, i)
                                            byDisziplinAktivMK(x, i) = byDisziplinAktiv(j, i)
                                            byGruppeMK(x, i) = byGruppe(j, i)
                                            byGewertet(x, i) = byGewertet1(j, i)
                                            intDisziplinMK(x, i) = intSportarten(j, i)
                                            int_BJS_GesamtPunkte(DS) = 0                                      ' Summe aller Disziplinen des Teilnehmers
                                            For k = 1 To byAnzahl_MK
                                                int_BJS_GesamtPunkte(DS) += intPunkteMK(k, i)
                                            Next k
                                            ' The highest level reached counts. With thresholds
                                            ' bronze 30, silver 40 and gold 50, a total of 45
                                            ' gives byMKUrkunde = 2; a total below bronze leaves
                                            ' the previous value.
                                            If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteGold(DS) Then           ' die höchste erreichte Stufe zählt
                                                byMKUrkunde(DS) = 3
                                            ElseIf int_BJS_GesamtPunkte(DS) >= int_BJS_PkteSilber(DS) Then
                                                byMKUrkunde(DS) = 2

                                            ElseIf int_BJS_GesamtPunkte(DS) >= int_BJS_PkteBronze(DS) Then
                                                byMKUrkunde(DS) = 1
                                            End If
                                            GridBJS_füllen()
                                        End If
                                    End If
                                Next x
                            Next j
                        End If
                    Next i
                    ' Besides the MK values, Erwerber and Sportwerte are saved and reloaded,
                    ' because the level-3 branch above changed byBJS_Urkunde and slot 4.
                    ClassDSA.Sportwerte_MK_speichern()
                    ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                    ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)

                    strMK_Bezeichnung_aus_Listfeld = ""
                    MsgBox("" & nr & " MK Daten wurden übernommen", vbOKOnly, "Datenintegration MK")
                End If
            Next dra
        End If
        lbl_Info_Aktion.Visible = False
        ' In zip mode the extraction folder and all its contents are removed; folder mode leaves
        ' the chosen backup untouched.
        If Zip Then
            If Directory.Exists(ProgVariablen.PfadFirma & "-Backup_daten") Then Directory.Delete(ProgVariablen.PfadFirma & "-Backup_daten", True)
        End If
        lbl_Info_Aktion.Visible = False
        lbl_Info_Aktion.Text = ""
        ProgBar1.Visible = False
        ' Runs the btn_zurück Click handler as the last step of the integration.
        btn_zurück.PerformClick()
        Application.DoEvents()
    End Sub
End Class
