Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Datenintegration Obmann"
    ''' <summary>
    ''' Merges the people of a level-1 backup into the current data set, taking either a backup
    ''' folder (FlagZip False) or a password-protected Datensicherung*.zip (FlagZip True) that is
    ''' first unpacked next to PfadFirma. The source must pass license, version, DSA-year and
    ''' Erwerber-version checks before anything changes. A safety backup is then written, examiners
    ''' and places are merged, and the year's Persdaten, Sportwerte and Bestellungen files are read
    ''' in step. Each record that has an Urkunde value from 1 to 3 lands in Erwerber, Sportwerte and
    ''' Bestellungen, and the three arrays are saved and reloaded.
    ''' </summary>
    Private Sub DatenintegrationBLSVObmann(FlagZip As Boolean)
        ' Used first to record whether the chosen folder name carries a backup marker; later
        ' reused as a local switch when order data is copied.
        Dim kopie As Boolean

        ' Returns before any dialog or file access when the program is not the full version.
        If Not Start.flag_Vollversion Then
            MsgBox("Diese Funktion ist in der DEMO-Version" & Start.lf2 & "gesperrt.", MsgBoxStyle.Exclamation, Start.strPI)
            Exit Sub
        End If

        ' The help-file arguments point the dialog's Help button at topic "72" in PfadHilfedatei,
        ' the same topic used by the later confirmation dialogs.
        If MessageBox.Show("Diese Funktion Übernimmte Daten aus einer Datensicherung" & vbLf & "der Ebene 1 in diesen Datenbestand (nur Urkundeninhaber)." & Start.lf2 & "wichtiger HINWEIS:" & vbLf & "Vor der Aktion wird automatisch eine Datensicherung angelget," & vbLf & "um im Fehlerfall über eine Datenwiederherstellung sofort wieder den alten Datenbestand einlesen zu können." & Start.lf2 & "Funktion fortsetzen?", Start.strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, Nothing, Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "72") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Auswahl As String
        Dim Pfad As String
        ' Both branches leave Pfad and Auswahl set. Auswahl always ends in a backslash and is the
        ' folder holding Version.txt, the Einstellungen files, Kundendaten.txt, Historie and the
        ' year subfolders.
        If Not FlagZip Then
            Dim backupOrdner As New FolderBrowserDialog
            backupOrdner.ShowDialog()
            ' An empty SelectedPath means the dialog was cancelled or nothing was chosen.
            If backupOrdner.SelectedPath = "" Then
                Exit Sub
            End If
            ' Contains matches the marker anywhere in the full path, so a folder nested below a
            ' marked folder is also accepted. Either of the two marker strings sets kopie.
            If backupOrdner.SelectedPath.Contains("Datensicherung-DSA13_E1_V3") Or backupOrdner.SelectedPath.Contains("Datensicherung-DSA_V3") Then
                kopie = True
            End If
            If Not kopie Then
                MsgBox("Falsches Verzeichniss gewählt." & Start.lf2 & "Das Verzeichniss muss beginnen mit: ""Datensicherung-DSA13_E1_V3""", MsgBoxStyle.Critical, "Datenintegration")
                Exit Sub
            End If
            ' For a folder source the data sits in its "Daten" subfolder. For example,
            ' "D:\Datensicherung-DSA_V3" gives Pfad "D:\Datensicherung-DSA_V3\" and Auswahl
            ' "D:\Datensicherung-DSA_V3\Daten\".
            Pfad = backupOrdner.SelectedPath & "\"
            backupOrdner = Nothing
            Auswahl = Pfad & "Daten\"
            If MsgBox("Die Daten aus dem Verzeichniss: " & Start.lf2 & Pfad & Start.lf2 & "integrieren?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, Start.strPA) = MsgBoxResult.No Then
                Exit Sub
            End If

        Else
            ' Datei auswählen Lesen 
            Dim Datei_Datensicherung As New OpenFileDialog With {
                .CheckPathExists = True,
                .FileName = "",
                .Filter = "Datensicherung*.zip;|Datensicherung*.zip",
                .Multiselect = False,
                .Title = "Wählen Sie die Datensicherung",
                .ValidateNames = True
            }
            ' Any result other than OK, including closing the dialog, cancels the whole
            ' integration.
            If Datei_Datensicherung.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            Pfad = Datei_Datensicherung.FileName
            Datei_Datensicherung = Nothing

            If MsgBox("Die Daten aus der .zip Datei: " & Start.lf2 & Pfad & Start.lf2 & "integrieren?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Start.strPA) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The archive is unpacked into a folder whose name is PfadFirma with "-Backup_daten"
            ' appended. If PfadFirma is "C:\X\Verein", the files land in
            ' "C:\X\Verein-Backup_daten" and Auswahl becomes "C:\X\Verein-Backup_daten\".
            Zipper.entzippen(Pfad, Start.ProgVariablen.PfadFirma & "-Backup_daten", Start.strPasswort_zip_DSA, True)
            ' The shared flag is checked right after unpacking, so a failed extraction stops the
            ' run before any file in the target folder is read.
            If Start.flag_schwerer_Datenfehler Then
                Exit Sub
            End If
            Pfad = Start.ProgVariablen.PfadFirma
            Auswahl = Pfad & "-Backup_daten\"

        End If
        ' The source counts as a full-version backup only if it contains a file named after the
        ' current Lizenz value with ".dat" appended. Without that file the run stops.
        If Not File.Exists(Auswahl & Start.ProgVariablen.Lizenz + ".dat") Then
            MsgBox("Die einzulesenden Daten stammen aus einer DEMO-Version." & Start.lf2 & "Dies ist nicht zulässig." & Start.lf2 & "Die Aktion wird abgebrochen.", MsgBoxStyle.Critical, "Datenintegration")
            Exit Sub
        End If


        ' Version Prüfen
        Dim VersionDatensicherung As String = ""
        ' A missing Version.txt stops the run. When it is present, only the first line is read and
        ' split on dots.
        If File.Exists(Auswahl & "Version.txt") Then
            Dim objReader As StreamReader
            objReader = My.Computer.FileSystem.OpenTextFileReader(Auswahl & "Version.txt")
            VersionDatensicherung = objReader.ReadLine()
            objReader.Close()
            Dim VersionProgramm1() As String = Split(VersionDatensicherung, ".")
            Dim VersionProgramm2() As String = Split(Start.strVersion, ".")
            ' String + concatenates, so major and minor are joined before comparing. "3.2.7"
            ' becomes "32", so it matches a program version "3.2.1" but not "3.3.0". Patch numbers
            ' are ignored.
            If VersionProgramm1(0) + VersionProgramm1(1) <> VersionProgramm2(0) + VersionProgramm2(1) Then
                MsgBox("Die Haupt-Programmmversion: " & VersionProgramm2(0) & "." & VersionProgramm2(1) & Start.lf2 & "stimmt nicht mit der Version der Datensicherung: " & VersionProgramm1(0) & "." & VersionProgramm1(1) & " überein." & Start.lf2 & "Die Haupt-Versionen müssen übereinstimmen." & Start.lf2 & "Die Aktion wird abgebrochen.", MsgBoxStyle.Critical, "Datenintegration")
                ' After the mismatch message the user can still choose to continue. Only "No"
                ' aborts here.
                If MessageBox.Show("Die Versionen weichen ab." & vbLf & "Trotzdem einlesen?", Start.strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, Nothing, Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "72") = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Die Version der Datensicherung kann aus unbekanntem Grund nicht überprüft werden." & Start.lf2 & "Die Aktion wird abgebrochen.", MsgBoxStyle.Critical, "Datenintegration")
            Exit Sub
        End If

        'DSA Einstellungen Prüfen
        If File.Exists(Auswahl & "DSAEinstellungen.txt") Then
            ' DSAEinstellungen.txt is a BinaryFormatter stream read through
            ' ClsDatensicherung_Binder. If the file is absent, the DSA-year check is skipped
            ' entirely.
            Dim fs2 As New FileStream(Auswahl & "DSAEinstellungen.txt", FileMode.Open, FileAccess.Read)
            Dim formatter2 As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            Dim Data4 As Start.DSA1 = formatter2.Deserialize(fs2)
            ' The source's current DSA year must equal the program's, because records are later
            ' taken only from the subfolder named after the local year.
            If Data4.akt_Jahr <> Start.DSA.akt_Jahr Then
                MsgBox("Das Programmm hat DSA-Jahr " & Start.DSA.akt_Jahr & " als aktuelles DSA-Jahr." & Start.lf2 & "Die zu integrierenden Daten haben als aktuelles DSA-Jahr: " & Data4.akt_Jahr & Start.lf2 & "Dies ist nicht möglich. Die Aktion wird abgebrochen.", MsgBoxStyle.Critical, "Datenintegration")
                fs2.Close()
                Exit Sub
            End If
            fs2.Close()
        End If

        ' Erwerber-Version Prüfen
        If File.Exists(Auswahl & "Einstellungen.txt") Then
            ' Same pattern as the year check: Einstellungen.txt is deserialized through the custom
            ' binder and rejected only when intVersionErwerber differs. A missing file passes
            ' silently.
            Dim fs1 As New FileStream(Auswahl & "Einstellungen.txt", FileMode.Open, FileAccess.Read)
            Dim formatter1 As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            Dim Data3 As Start.Einstellungen1 = formatter1.Deserialize(fs1)
            If Data3.intVersionErwerber <> Start.Einstellungen.intVersionErwerber Then
                MsgBox("Die Erwerberdateien haben unterschiedliche Versionsnummern." & Start.lf2 & "Dies darf nicht sein. Die Aktion wird abgebrochen.", MsgBoxStyle.Critical, "Datenintegration")
                fs1.Close()
                Exit Sub
            End If
            fs1.Close()
        End If

        Dim z As Integer = 0
        'Verein Prüfen und Laden Daten
        Dim KundenDaten3 As New Start.Kundendaten1
        With KundenDaten3
            .Organisation = ""
            .Ort = ""
            .PLZ = ""
            .KSB = ""
            .SSV = ""
            .IDNrDOSB = 0
            .Vereinsnummer = "0"
        End With

        If File.Exists(Auswahl & "Kundendaten.txt") Then
            Dim fs1 As New FileStream(Auswahl & "Kundendaten.txt", FileMode.Open, FileAccess.Read)
            Dim formatter7 As New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
            ' A deserialization error is only reported. The method goes on with the default club
            ' data and closes the stream in Finally either way.
            Try
                Dim Data7 As Start.Kundendaten1
                Data7 = formatter7.Deserialize(fs1)
                KundenDaten3 = Data7
            Catch ex As Exception
                Dim ErrorText As String = ex.Message & lf2 & "Source: " & ex.StackTrace
                Beep()
                MsgBox(ErrorText, MsgBoxStyle.Critical, "Fehler in Datenintegration...")
            Finally
                fs1.Close()
            End Try
            ' This confirmation appears only when Kundendaten.txt exists. Without that file,
            ' integration proceeds without showing the club name.
            If MessageBox.Show("Die Daten aus dem Verzeichnis: " & Start.lf2 & Pfad & Start.lf2 & "für:  " & KundenDaten3.Organisation & vbLf & "Vereins-Nr.: " & KundenDaten3.Vereinsnummer & Start.lf2 & "in diesen Datenbestand integrieren?.", Start.strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, Nothing, Start.ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "72") = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Records are taken only from the year subfolder matching the local DSA year. With
        ' akt_Jahr 2024 and Auswahl "…\Daten\", the path is "…\Daten\2024\".
        Dim zielverzeichnis_Daten As String = Auswahl & DSA.akt_Jahr & "\"
        If Not Directory.Exists(zielverzeichnis_Daten) Then
            MsgBox("In der Datensicherung ist das aktuelle DSA-Jahr " & Start.DSA.akt_Jahr & " nicht vorhanden." & Start.lf2 & "Datenintegration nicht möglich. Funktion wird beendet", MsgBoxStyle.Critical, "Datenintegration")
            Exit Sub
        End If

        ' Persdaten may exist plain (.txt) or encrypted (.dat). The run needs at least one of
        ' them, together with Sportwerte.txt and Bestellungen.txt, because all three are read line
        ' by line in step.
        If Not File.Exists(zielverzeichnis_Daten & "Persdaten.txt") And Not File.Exists(zielverzeichnis_Daten & "Persdaten.dat") Then
            Beep()
            MsgBox("Eine wichtige Datei ist nicht vorhanden (Persdaten)." & Start.lf2 & "Datenintegration nicht möglich.", , "Datenintegration")
            Exit Sub
        End If
        If Not File.Exists(zielverzeichnis_Daten & "Sportwerte.txt") Then
            Beep()
            MsgBox("Eine wichtige Datei ist nicht vorhanden (Sportwerte)." & Start.lf2 & "Datenintegration nicht möglich.", , "Datenintegration")
            Exit Sub
        End If
        If Not File.Exists(zielverzeichnis_Daten & "Bestellungen.txt") Then
            Beep()
            MsgBox("Eine wichtige Datei ist nicht vorhanden (Bestellungen)." & Start.lf2 & "Datenintegration nicht möglich.", , "Datenintegration")
            Exit Sub
        End If


        ' The safety backup is written only after every check has passed and before the first
        ' change to the data. Its label includes the club name, which is empty if no Kundendaten
        ' was read.
        Start.ClassDSA.Datensicherung_anlegen("Integration " & KundenDaten3.Organisation, 1)

        ' Examiners are merged from the source folder first. The following message appears when
        ' neuePrüfer is non-empty after the call.
        Start.ClassDSA.Prüfer_hinzufügen(Auswahl)
        If neuePrüfer <> "" Then
            Beep()
            MsgBox("Es wurden Prüfer hinzugefügt:" & Start.lf2 & neuePrüfer & Start.lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", MsgBoxStyle.Information, Start.strPI)
        End If
        ' Replace removes any "\<year>" segment from Auswahl before the file name is appended.
        ' With year 2024 and Auswahl "D:\S\Daten\", nothing matches, and the file read is
        ' "D:\S\Daten\Abnahmeorte.txt".
        Start.ClassDSA.Orte_hinzufügen(Auswahl.Replace("\" & DSA.akt_Jahr.ToString, "") & "Abnahmeorte.txt")
        If neueOrte <> "" Then
            Beep()
            MsgBox("Es wurden Abnahmeorte hinzugefügt:" & Start.lf2 & neueOrte & Start.lf2 & "die noch nicht in diesem Datenbestand vorhanden waren.", MsgBoxStyle.Information, Start.strPI)
        End If

        Dim Schreiber, SchreiberA As StreamWriter
        Schreiber = Nothing
        SchreiberA = Nothing
        ' There are two protocol files in PfadDaten: one lists records placed into free or new
        ' slots, the other lists records matched to existing people.
        Dim Protokolldatei As String = ProgVariablen.PfadDaten & "Protokoll Datenintegration neue DS.txt"
        Dim Protokolldatei1 As String = ProgVariablen.PfadDaten & "Protokoll Datenintegration vorhandene DS.txt"
        Dim StreamReader, StreamReader1, StreamReader2 As StreamReader
        StreamReader = Nothing
        StreamReader1 = Nothing
        StreamReader2 = Nothing
        ' AnzahlGefundenneu counts every incoming record with Urkunde 1–3, matched or not.
        ' AnzahlGefunden counts only those that found no existing person, and it decides whether
        ' the "new" protocol is offered or deleted.
        Dim AnzahlGefundenneu As Integer = 0
        Dim AnzahlGefunden As Integer = 0
        ' Sportwerte and Bestellungen are opened before the loop and read alongside Persdaten. The
        ' n-th block in each file therefore belongs to the n-th person.
        StreamReader1 = My.Computer.FileSystem.OpenTextFileReader(zielverzeichnis_Daten & "Sportwerte.txt")
        StreamReader2 = My.Computer.FileSystem.OpenTextFileReader(zielverzeichnis_Daten & "Bestellungen.txt")
        Me.Cursor = Cursors.WaitCursor


        Dim iErg As Integer
        ' One byte per local slot: 0 means the slot has not been written in this run, and 1 means
        ' an incoming record has already been stored there. Both the match search and the
        ' free-slot search skip marked slots.
        Dim kontrolle_DatenArr(Start.maxDimDS) As Byte
        For iErg = 0 To Start.DSA.maxDimDaten
            kontrolle_DatenArr(iErg) = 0
        Next
        Dim AnzahlDatensätze As Integer
        Dim _ZählerGefunden As Integer
        ' The False argument overwrites any protocol left from an earlier integration rather than
        ' appending to it.
        Schreiber = My.Computer.FileSystem.OpenTextFileWriter(Protokolldatei, False, System.Text.Encoding.Default)
        Schreiber.WriteLine(" neue Datensätze Datenintegration am " & Date.Now)
        Schreiber.WriteLine("")
        SchreiberA = My.Computer.FileSystem.OpenTextFileWriter(Protokolldatei1, False, System.Text.Encoding.Default)
        SchreiberA.WriteLine(" geänderte Datensätze Datenintegration am " & Date.Now)
        SchreiberA.WriteLine("")
        ' Persdaten einlesen und neu/neue DS anlegen
        If File.Exists(zielverzeichnis_Daten & "Persdaten.dat") Then
            ' An encrypted Persdaten.dat takes precedence. It is decrypted into a temporary
            ' Persdaten.txt in PfadDaten, which is deleted after the loop.
            Start.ClassDSA.Dateien_entschlüsseln(zielverzeichnis_Daten & "Persdaten.dat", ProgVariablen.PfadDaten & "Persdaten.txt")
            StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten & "Persdaten.txt")
        Else
            StreamReader = My.Computer.FileSystem.OpenTextFileReader(zielverzeichnis_Daten & "Persdaten.txt")
        End If
        ' The first line of Persdaten holds the record count. The loop then reads from 0 to that
        ' value inclusive, so a header of 4 means five records.
        AnzahlDatensätze = CInt(StreamReader.ReadLine())

        ' When the incoming count exceeds the local capacity, the three parallel arrays are
        ' enlarged together with Preserve, so existing entries keep their indexes.
        If Start.DSA.maxDimDaten < AnzahlDatensätze Then
            ReDim Preserve Start.Erwerber(AnzahlDatensätze)
            ReDim Preserve Start.Sportwerte(AnzahlDatensätze)
            ReDim Preserve Start.Bestellungen(AnzahlDatensätze)
        End If

        With ProgBar1
            .Maximum = AnzahlDatensätze
            .Minimum = 0
            .Visible = True
        End With
        ' ProgBar1.Maximum equals AnzahlDatensätze, so z never exceeds the bar's range. DoEvents
        ' keeps the form repainting during long imports.
        For z = 0 To AnzahlDatensätze

            ProgBar1.Value = z
            Application.DoEvents()

            Dim datensatznummer As Integer
            ' Every record in Persdaten is exactly 76 lines, starting with the source record
            ' number. The bare ReadLine calls skip fields that are not used, and removing one
            ' would shift every later field.
            datensatznummer = CInt(StreamReader.ReadLine)


            Dim neueNachname As String = StreamReader.ReadLine()
            Dim neueVorname As String = StreamReader.ReadLine()
            StreamReader.ReadLine()
            Dim ZielOrt As String = StreamReader.ReadLine()
            Dim ZielWeg As String = StreamReader.ReadLine()
            Dim ZielEMail As String = StreamReader.ReadLine()
            Dim ZielTelefon As String = StreamReader.ReadLine()
            Dim ZielLand As String = StreamReader.ReadLine()
            Dim neueBemerkung As String = StreamReader.ReadLine()
            Dim neueTitel As String = StreamReader.ReadLine()
            StreamReader.ReadLine()
            Dim neueUrkundenNr As String = StreamReader.ReadLine()
            Dim letzteUrkNr As String = StreamReader.ReadLine()
            Dim letzteUrkunde As String = StreamReader.ReadLine()
            Dim neueAK As String = StreamReader.ReadLine()
            Dim neueBehinderungsKlasse As String = StreamReader.ReadLine()
            Dim neueSchwimmArt As String = StreamReader.ReadLine()
            StreamReader.ReadLine()
            Dim ZielPrüferunterschrift As String = StreamReader.ReadLine()
            StreamReader.ReadLine()
            StreamReader.ReadLine()
            StreamReader.ReadLine()

            ' These assignments rely on VB's implicit string conversion. A blank or non-numeric
            ' line throws here, and Date and Boolean lines must be in a form the current culture
            ' can parse.
            Dim ZielAlter As Integer = StreamReader.ReadLine
            Dim ZielLetzteUrkundeJahr As Integer = StreamReader.ReadLine
            Dim ZielSchwimmBis As Integer = StreamReader.ReadLine
            Dim ZielDOSB_IDNr As Integer = StreamReader.ReadLine
            Dim ZielID_DOSB As String = StreamReader.ReadLine
            Dim ZielBJSUrkunde As Integer = StreamReader.ReadLine
            Dim ZielStartBuch As Integer = StreamReader.ReadLine
            Dim ZielHistorieNr As Integer = StreamReader.ReadLine
            Dim neueLfdNr As Integer = StreamReader.ReadLine()

            Dim ZielGeschlecht As Byte = StreamReader.ReadLine
            Dim ZielKlasse As Byte = StreamReader.ReadLine
            Dim ZielBehinderungsgrad As Byte = StreamReader.ReadLine
            Dim ZielDSAsErw As Byte = StreamReader.ReadLine
            Dim ZielDSAsJug As Byte = StreamReader.ReadLine
            Dim ZielDSAgesperrt As Byte = StreamReader.ReadLine
            Dim ZielBJSgesperrt As Byte = StreamReader.ReadLine
            Dim ZielMKgesperrt As Byte = StreamReader.ReadLine
            Dim ZielBehinderung As Byte = StreamReader.ReadLine
            Dim ZielUrkunde As Byte = StreamReader.ReadLine
            Dim ZielAbzBronze As Byte = StreamReader.ReadLine
            Dim ZielAbzSilber As Byte = StreamReader.ReadLine
            Dim ZielAbzGold As Byte = StreamReader.ReadLine
            Dim ZielAktiv As Byte = StreamReader.ReadLine
            Dim ZielByteFrei1 As Byte = StreamReader.ReadLine
            Dim ZielByteFrei2 As Byte = StreamReader.ReadLine
            Dim ZielByteFrei3 As Byte = StreamReader.ReadLine
            Dim ZielGeneration As Byte = StreamReader.ReadLine
            Dim ZielRiege As Byte = StreamReader.ReadLine
            Dim ZielRundenNeu As Byte = StreamReader.ReadLine

            Dim neueFlag_gelöscht As Boolean = StreamReader.ReadLine
            Dim ZielFlagDatenweitergabesperre As Boolean = StreamReader.ReadLine
            Dim ZielFlagFürAlles As Boolean = StreamReader.ReadLine
            Dim ZielFlagGast As Boolean = StreamReader.ReadLine
            Dim ZielFlagFamilienvertreter As Boolean = StreamReader.ReadLine
            Dim ZielFlagVerbessern As Boolean = StreamReader.ReadLine
            Dim ZielFlagFrei1 As Boolean = StreamReader.ReadLine
            Dim ZielFlagBehEndoPass As Boolean = StreamReader.ReadLine
            Dim ZielFlagBehGutachten As Boolean = StreamReader.ReadLine
            Dim ZielFlagStartnrGedruckt As Boolean = StreamReader.ReadLine
            Dim ZielFlagFotoverbot As Boolean = StreamReader.ReadLine
            Dim FlagFunktionärUrkundekostenfrei As Boolean = StreamReader.ReadLine
            Dim FlagFunktionärAbzeichenkostenfrei As Boolean = StreamReader.ReadLine
            Dim ZielFlagFrei2 As Boolean = StreamReader.ReadLine
            Dim ZielFlagFrei3 As Boolean = StreamReader.ReadLine

            Dim neueGeburtstag As Date = StreamReader.ReadLine()
            Dim ZielPrüfkarteGedruckt As Date = StreamReader.ReadLine()
            Dim ZielUrkundeGedruckt As Date = StreamReader.ReadLine
            Dim ZielAbzeichenGedruckt As Date = StreamReader.ReadLine
            Dim ZielSchwimmnachweisAbgenommen As Date = StreamReader.ReadLine
            Dim ZielErsatzurkundenBis As Date = StreamReader.ReadLine

            StreamReader.ReadLine()
            Dim ErsatzurkundeAktiv As Date = StreamReader.ReadLine()
            StreamReader.ReadLine()

            ' Each Sportwerte block is 29 lines: one header line that is skipped, then four
            ' disciplines of seven lines each (name, value, date, place, examiner, Wertung,
            ' level).
            StreamReader1.ReadLine()
            Dim neueWettkampf1 As String = StreamReader1.ReadLine()
            Dim neueWert1 As String = StreamReader1.ReadLine()
            Dim neueAbnahmedatum1 As String = StreamReader1.ReadLine()
            Dim neueAbnahmeort1 As String = StreamReader1.ReadLine()
            Dim neuePrüfer1 As String = StreamReader1.ReadLine()
            Dim neueWertung1 As Integer = StreamReader1.ReadLine()
            Dim neueWettkampfStufe1 As Byte = StreamReader1.ReadLine()
            Dim neueWettkampf2 As String = StreamReader1.ReadLine()
            Dim neueWert2 As String = StreamReader1.ReadLine()
            Dim neueAbnahmedatum2 As String = StreamReader1.ReadLine()
            Dim neueAbnahmeort2 As String = StreamReader1.ReadLine()
            Dim neuePrüfer2 As String = StreamReader1.ReadLine()
            Dim neueWertung2 As Integer = StreamReader1.ReadLine()
            Dim neueWettkampfStufe2 As Byte = StreamReader1.ReadLine()
            Dim neueWettkampf3 As String = StreamReader1.ReadLine()
            Dim neueWert3 As String = StreamReader1.ReadLine()
            Dim neueAbnahmedatum3 As String = StreamReader1.ReadLine()
            Dim neueAbnahmeort3 As String = StreamReader1.ReadLine()
            Dim neuePrüfer3 As String = StreamReader1.ReadLine()
            Dim neueWertung3 As Integer = StreamReader1.ReadLine()
            Dim neueWettkampfStufe3 As Byte = StreamReader1.ReadLine()
            Dim neueWettkampf4 As String = StreamReader1.ReadLine()
            Dim neueWert4 As String = StreamReader1.ReadLine()
            Dim neueAbnahmedatum4 As String = StreamReader1.ReadLine()
            Dim neueAbnahmeort4 As String = StreamReader1.ReadLine()
            Dim neuePrüfer4 As String = StreamReader1.ReadLine()
            Dim neueWertung4 As Integer = StreamReader1.ReadLine()
            Dim neueWettkampfStufe4 As Byte = StreamReader1.ReadLine()
            ' Each Bestellungen block is 50 lines: a skipped header, the sum, three dates, then 45
            ' Boolean flags in the fixed order used by the assignments below.
            StreamReader2.ReadLine()
            Dim Urk_Bestellsumme As Double = StreamReader2.ReadLine()
            Dim Urk_BezahltAm As Date = StreamReader2.ReadLine()
            Dim Urk_BestelltAm As Date = StreamReader2.ReadLine()
            Dim Urk_WeiteresDatum As Date = StreamReader2.ReadLine()

            Dim Urk_Bestellt As Boolean = StreamReader2.ReadLine()
            Dim Urk_Bezahlt As Boolean = StreamReader2.ReadLine()
            Dim Urk_UrkundeErwachsen As Boolean = StreamReader2.ReadLine()
            Dim Urk_UrkundeJugend As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBronzeErw As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzSilberErw As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzGoldErw As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBronzeJug As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzSilberJug As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzGoldJug As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBronze As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleSilber As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleGold As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor5 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor10 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor15 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor20 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor25 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor30 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor35 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor40 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor45 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor50 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor55 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor60 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor65 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor70 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor75 As Boolean = StreamReader2.ReadLine()
            Dim Urk_AbzBiColor80 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor5 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor10 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor15 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor20 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor25 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor30 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor35 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor40 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor45 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor50 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor55 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor60 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor65 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor70 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor75 As Boolean = StreamReader2.ReadLine()
            Dim Urk_BandschnalleBicolor80 As Boolean = StreamReader2.ReadLine()


            ' Records outside Urkunde 1–3 are read and discarded. This still advances all three
            ' readers, so later records stay aligned.
            If ZielUrkunde >= 1 And ZielUrkunde <= 3 Then
                AnzahlGefundenneu += 1
                ' The identity key is surname, gender byte, first name and birth date concatenated
                ' as strings. For example, "Maier", 2, "Eva" and a birth date give "Maier2Eva"
                ' followed by the date's text, and an exact string match means the same person.
                Dim str2Erg As String = neueNachname & ZielGeschlecht & neueVorname & neueGeburtstag
                Dim gef As Boolean = False
                For iErg = 0 To DSA.maxDimDaten
                    With Erwerber(iErg)
                        ' Slots already filled in this run are excluded. Two identical incoming
                        ' records therefore cannot both overwrite one person, and the second is
                        ' treated as new.
                        If kontrolle_DatenArr(iErg) = 0 Then
                            Dim str2Ziel As String = .Nachname & .byGeschlecht & .Vorname & .dtGeburt
                            ' On a match, Exit For leaves iErg at the matched slot. The record is
                            ' then written over that existing person below.
                            If str2Erg = str2Ziel Then
                                SchreiberA.WriteLine("vorhanden: DS Nr.: " & iErg & " " & neueNachname & ", " & neueVorname & " " & neueGeburtstag & " " & KundenDaten3.Organisation)
                                _ZählerGefunden += 1
                                gef = True
                                Exit For
                            End If
                        End If
                    End With
                Next
                If Not gef Then
                    'Neue Daten in neuen Datensatz übertragen und letzte Datensatznummer +1 setzen
                    Dim newDS As Boolean = True
                    AnzahlGefunden += 1
                    For iErg = 0 To DSA.maxDimDaten
                        ' A free slot is one whose Nachname is "|", that is not flagged deleted,
                        ' and that has not been used in this run. Exit For leaves iErg on the
                        ' first such slot.
                        If Erwerber(iErg).Nachname = "|" And Not Erwerber(iErg).Flag_DS_gelöscht And kontrolle_DatenArr(iErg) = 0 Then
                            Schreiber.WriteLine("Neu: DS Nr.: " & iErg & " " & neueNachname & ", " & neueVorname & " " & neueGeburtstag & " " & KundenDaten3.Organisation)
                            newDS = False
                            Exit For
                        End If
                    Next
                    ' If no free slot was found, the For loop has left iErg at DSA.maxDimDaten +
                    ' 1. The record is written there after NeueDS_vorbereiten(50), so Erwerber,
                    ' Sportwerte and Bestellungen must have that index after the call.
                    If newDS Then
                        Start.ClassProgs.NeueDS_vorbereiten(50)
                    End If
                End If

                ' iErg now points at the matched, free or newly prepared slot, and every personal
                ' field there is replaced by the incoming values.
                With Erwerber(iErg)

                    ' The history file is renamed from the source's history number to the local
                    ' slot index. True overwrites any history already stored for that slot.
                    If File.Exists(Auswahl & "Historie\DS_" & ZielHistorieNr & ".txt") Then
                        File.Copy(Auswahl & "Historie\DS_" & ZielHistorieNr & ".txt", ProgVariablen.PfadHistorie & "DS_" & iErg & ".txt", True)
                    End If

                    .byaktiv = 1 ' 1, da die DS ja einzulesende ist.
                    .flag_verbessern = False
                    .Nachname = neueNachname
                    .Vorname = neueVorname
                    .Bemerkung = neueBemerkung
                    .Bemerkung_intern = "eingelesen " & Date.Now.ToShortDateString
                    .Titel = neueTitel
                    .UrkNr = neueUrkundenNr
                    .letzteUrkNr = letzteUrkNr
                    .letzteUrkunde = letzteUrkunde
                    .AK = neueAK
                    ' intDSfremd keeps the record number the person had in the source data set.
                    .intDSfremd = datensatznummer
                    .byGesperrt = 0
                    .byBehindert = ZielBehinderung
                    .BehinderungsKlasse = neueBehinderungsKlasse
                    .byBehinderungProzent = ZielBehinderungsgrad
                    .byBJS_BehKl = ZielStartBuch
                    .byBJS_Urkunde = ZielBJSUrkunde
                    .Schwimmnachweis_Art = neueSchwimmArt
                    .intSchwimmnachweis_bis = ZielSchwimmBis
                    .bySchwimmnachweisOK = ZielAktiv
                    .dtSchwimmnachweis_am = ZielSchwimmnachweisAbgenommen
                    .Ort = ZielOrt
                    .Weg = ZielWeg
                    .EMail = ZielEMail
                    .Telefon = ZielTelefon
                    .Land = ZielLand
                    .Prüfer_für_Unterschrift = ZielPrüferunterschrift
                    .intAlter = ZielAlter
                    .intLetzteUrkundeJahr = ZielLetzteUrkundeJahr
                    .intID_DOSB = ZielDOSB_IDNr
                    .strID_DOSB = ZielID_DOSB
                    .byaktiv = 1   ' 1, da die DS ja einzulesende ist.
                    .byGeschlecht = ZielGeschlecht
                    .byAK = ZielKlasse
                    .byDSAsErw = ZielDSAsErw
                    .byDSAsJug = ZielDSAsJug
                    .byDSAgesperrt = ZielDSAgesperrt
                    .byBJSgesperrt = ZielBJSgesperrt
                    .byMKgesperrt = ZielMKgesperrt
                    .byUrkunde = ZielUrkunde
                    .byDSA_Bronze = ZielAbzBronze
                    .byDSA_Silber = ZielAbzSilber
                    .byDSA_Gold = ZielAbzGold
                    .byGeneration = ZielGeneration
                    .intRiege = ZielRiege
                    .Flag_DS_gelöscht = neueFlag_gelöscht
                    .flag_Datenweitergabesperre = ZielFlagDatenweitergabesperre
                    .flag_fürAlles = ZielFlagFürAlles
                    .flag_Gast = ZielFlagGast
                    .flag_Familienvertreter = ZielFlagFamilienvertreter
                    .flag_verbessern = False
                    .flag_beh_EndoPass = ZielFlagBehEndoPass
                    .flag_beh_Gutachten = ZielFlagBehGutachten
                    .flag_StartNr_Gedruckt = ZielFlagStartnrGedruckt
                    .flag_Fotosperre = ZielFlagFotoverbot
                    .flag_Funktionäre_Urkunde_kostenfrei = FlagFunktionärUrkundekostenfrei
                    .flag_Funktionäre_Abzeichen_kostenfrei = FlagFunktionärAbzeichenkostenfrei
                    .dtGeburt = neueGeburtstag
                    .dtLaufzettelgedruckt = ZielPrüfkarteGedruckt

                    .intDSfremd = datensatznummer
                    .UrkNr = neueUrkundenNr
                    ' Club name and "PLZ Ort" from Kundendaten are written into every integrated
                    ' record. For example, PLZ "12345" and Ort "Musterstadt" give Gruppe1 "12345
                    ' Musterstadt".
                    .Sparte = KundenDaten3.Organisation
                    .Gruppe1 = KundenDaten3.PLZ & " " & KundenDaten3.Ort
                    .Gruppe2 = KundenDaten3.byOrgForm

                    'und Kontrollbyte auf 1 setzen, damit dieser DS nicht erneut eingelesen wird. 
                    kontrolle_DatenArr(iErg) = 1

                    If iErg = 6 Then
                        Beep()
                    End If

                    Erwerber(iErg).dtPrüfkartegedruckt.ToShortDateString()
                    ' Sport results and order data are copied only when the slot's
                    ' dtPrüfkartegedruckt is still the default date, which shows as "01.01.0001"
                    ' in German short-date format. A slot with a printed test card keeps its local
                    ' Sportwerte and Bestellungen, while its personal data above is still
                    ' replaced.
                    If Erwerber(iErg).dtPrüfkartegedruckt.ToShortDateString() = "01.01.0001" Then

                        With Sportwerte(iErg)
                            .Disziplin1 = neueWettkampf1
                            .Wert1 = neueWert1
                            .Prüfer1 = neuePrüfer1
                            .Abnahmedatum1 = neueAbnahmedatum1
                            .AbnahmeOrt1 = neueAbnahmeort1
                            .byStufe1 = neueWettkampfStufe1
                            .Disziplin2 = neueWettkampf2
                            .Wert2 = neueWert2
                            .Prüfer2 = neuePrüfer2
                            .Abnahmedatum2 = neueAbnahmedatum2
                            .AbnahmeOrt2 = neueAbnahmeort2
                            .byStufe2 = neueWettkampfStufe2
                            .Disziplin3 = neueWettkampf3
                            .Wert3 = neueWert3
                            .Prüfer3 = neuePrüfer3
                            .Abnahmedatum3 = neueAbnahmedatum3
                            .AbnahmeOrt3 = neueAbnahmeort3
                            .byStufe3 = neueWettkampfStufe3
                            .Disziplin4 = neueWettkampf4
                            .Wert4 = neueWert4
                            .Prüfer4 = neuePrüfer4
                            .Abnahmedatum4 = neueAbnahmedatum4
                            .AbnahmeOrt4 = neueAbnahmeort4
                            .byStufe4 = neueWettkampfStufe4
                        End With

                        kopie = False
                        ' All 50 order values are copied as a block, so the slot's previous order
                        ' state for this year is fully replaced.
                        With Bestellungen(iErg)
                            kopie = True
                            If kopie Then
                                .dtBestelltam = Urk_BestelltAm
                                .Bestellsumme = Urk_Bestellsumme
                                .dtBezahltam = Urk_BezahltAm
                                .Bestellt = Urk_Bestellt
                                .Bezahlt = Urk_Bezahlt
                                .Urkunde_Erw = Urk_UrkundeErwachsen
                                .Urkunde_Jug = Urk_UrkundeJugend
                                .AbzBronzeErw = Urk_AbzBronzeErw
                                .AbzSilberErw = Urk_AbzSilberErw
                                .AbzGoldErw = Urk_AbzGoldErw
                                .AbzBronzeJug = Urk_AbzBronzeJug
                                .AbzSilberJug = Urk_AbzSilberJug
                                .AbzGoldJug = Urk_AbzGoldJug
                                .BandschnalleBronze = Urk_BandschnalleBronze
                                .BandschnalleSilber = Urk_BandschnalleSilber
                                .BandschnalleGold = Urk_BandschnalleGold
                                .AbzBiColor5 = Urk_AbzBiColor5
                                .AbzBiColor10 = Urk_AbzBiColor10
                                .AbzBiColor15 = Urk_AbzBiColor15
                                .AbzBiColor20 = Urk_AbzBiColor20
                                .AbzBiColor25 = Urk_AbzBiColor25
                                .AbzBiColor30 = Urk_AbzBiColor30
                                .AbzBiColor35 = Urk_AbzBiColor35
                                .AbzBiColor40 = Urk_AbzBiColor40
                                .AbzBiColor45 = Urk_AbzBiColor45
                                .AbzBiColor50 = Urk_AbzBiColor50
                                .AbzBiColor55 = Urk_AbzBiColor55
                                .AbzBiColor60 = Urk_AbzBiColor60
                                .AbzBiColor65 = Urk_AbzBiColor65
                                .AbzBiColor70 = Urk_AbzBiColor70
                                .AbzBiColor75 = Urk_AbzBiColor75
                                .AbzBiColor80 = Urk_AbzBiColor80
                                .BandschnalleBicolor5 = Urk_BandschnalleBicolor5
                                .BandschnalleBicolor10 = Urk_BandschnalleBicolor10
                                .BandschnalleBicolor15 = Urk_BandschnalleBicolor15
                                .BandschnalleBicolor20 = Urk_BandschnalleBicolor20
                                .BandschnalleBicolor25 = Urk_BandschnalleBicolor25
                                .BandschnalleBicolor30 = Urk_BandschnalleBicolor30
                                .BandschnalleBicolor35 = Urk_BandschnalleBicolor35
                                .BandschnalleBicolor40 = Urk_BandschnalleBicolor40
                                .BandschnalleBicolor45 = Urk_BandschnalleBicolor45
                                .BandschnalleBicolor50 = Urk_BandschnalleBicolor50
                                .BandschnalleBicolor55 = Urk_BandschnalleBicolor55
                                .BandschnalleBicolor60 = Urk_BandschnalleBicolor60
                                .BandschnalleBicolor65 = Urk_BandschnalleBicolor65
                                .BandschnalleBicolor70 = Urk_BandschnalleBicolor70
                                .BandschnalleBicolor75 = Urk_BandschnalleBicolor75
                                .BandschnalleBicolor80 = Urk_BandschnalleBicolor80
                            End If
                        End With
                    End If
                End With
            End If
        Next
        ' All three readers are closed before the temporary decrypted Persdaten.txt is deleted,
        ' because the open reader would otherwise hold that file.
        StreamReader.Close()
        StreamReader1.Close()
        StreamReader2.Close()
        FileClose()
        ' This deletes any Persdaten.txt in PfadDaten, which is where the decrypted copy was
        ' written.
        If File.Exists(ProgVariablen.PfadDaten & "Persdaten.txt") Then File.Delete(ProgVariablen.PfadDaten & "Persdaten.txt")

        Application.DoEvents()
        Schreiber.Close()
        SchreiberA.Close()
        ' The "new" protocol is offered only if at least one person was added. Otherwise it is
        ' deleted, while the protocol of matched records is always kept.
        If AnzahlGefunden > 0 Then
            If MessageBox.Show(AnzahlGefunden & " neue Erwerber übernommen" & Start.lf2 & "Protokoll anzeigen?", "Datenintegration", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ClassProgs.OpenDocument(Protokolldatei, "C:\Windows\Notepad.exe")
            End If
        Else
            If File.Exists(Protokolldatei) Then File.Delete(Protokolldatei)
            MsgBox("Keine neuen Erwerber wurden übernommen.", , "Datenintegration")
        End If

        'danach gelesene Daten in datei speichern für Dok-Ausgabe

        Start.ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ' Each array is saved to the current DSA-year folder and immediately read back, so the
        ' in-memory data matches what was just stored.
        Start.ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        Start.ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        Start.ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        Start.ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        Start.ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)

        Me.Cursor = Cursors.Default
        ProgBar1.Visible = False
        ' This total includes matched and newly added records, but not records skipped for their
        ' Urkunde value.
        MsgBox(AnzahlGefundenneu & " Datensätze wurden zur Integration geprüft. Funktion beendet", , "Datenintegration")
        ' The mode is reset and the form returns through its back button only after saving has
        ' finished.
        Start.ClassDSA.MODUS_setzen()
        btn_zurück.PerformClick()
    End Sub
#End Region


End Class
