Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' Allgemeine Programmfunktionen (global als Start.ClassProgs): Einstellungen speichern und
''' lesen, Pfade, Dateien, Download, Programmstatus und Hilfsfunktionen für Eingaben.
''' </summary>
Public Class ClsProgs

    ''' <summary>
    ''' Once created, the mutex is kept in this field for the rest of the process, so this process
    ''' goes on owning the name. Only the first call to AppPrevInstance creates it.
    ''' </summary>
    Private mtxInstanz As Mutex

#Region "Programmstart und Status"

    ''' <summary>True, wenn das Programm schon läuft (Mutex statt Prozessname, der unter Mono "mono" ist).</summary>
    Public Function AppPrevInstance() As Boolean
        Dim flag_neu As Boolean
        ' With initiallyOwned True, createdNew comes back False when another process already holds
        ' "DSA13_E1_Instanz". A second call in the same process keeps the existing mutex and
        ' treats the result as new, so only the first call can report a running instance.
        If mtxInstanz Is Nothing Then mtxInstanz = New Mutex(True, "DSA13_E1_Instanz", flag_neu) Else flag_neu = True
        Return Not flag_neu
    End Function

    ''' <summary>
    ''' Fragt die Programmversion auf der Website ab (Formulare/Update-Dateien/Version.txt, erste Zeile
    ''' a.b.c.d) und weist auf eine neuere Version hin. Ohne Verbindung geschieht nichts.
    ''' </summary>
    Public Sub VersionsPrüfung_Programm()
        ' Programm_vorbereiten sets flag_Internet_ok once through FuncInternet_prüfen, so a call
        ' made before that returns at once.
        If Not flag_Internet_ok Then Exit Sub
        Dim strDatei As String = Path.GetTempPath & "DSA13_Version.txt"
        If Not FuncDownloadFile(ProgVariablen.WebSiteDSA & "/Formulare/Update-Dateien/Version.txt", strDatei) Then Exit Sub
        Dim strNeu As String = ""
        Try
            ' Only the first line of the file is read. An empty file or a read error ends the
            ' check without any message.
            strNeu = File.ReadAllLines(strDatei)(0).Trim
            File.Delete(strDatei)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim Neu() As String = Split(strNeu, ".")
        Dim Akt() As String = Split(strVersion, ".")
        For i As Integer = 0 To Math.Min(Neu.Length, Akt.Length) - 1
            If Val(Neu(i)) > Val(Akt(i)) Then
                MsgBox("Es gibt eine neue Programmversion: " & strNeu & lf2 &
                       "Ihre Version: " & strVersion & lf2 &
                       "Das Update finden Sie unter" & lf & ProgVariablen.WebSiteDSA & "/download---updates.html", MsgBoxStyle.Information, strPI)
                Exit Sub
            ElseIf Val(Neu(i)) < Val(Akt(i)) Then
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Statustexte im Hauptmenü: Lizenz (DEMO / Vollversion / PLUS), Modus, Version.</summary>
    Public Sub Programmstatus_setzen()
        With frm_Hauptmenü
            If flag_Vollversion Then
                .lbl_Info_Lizenz.Text = "Vollversion"
                .lbl_Info_Lizenz.BackColor = Color.LightGreen
            Else
                .lbl_Info_Lizenz.Text = "DEMO-Version"
                .lbl_Info_Lizenz.BackColor = Color.LightCoral
            End If
            .lbl_Plusversion.Visible = flag_PlusVersion
            ' BJS mode wins over MK mode. The DSA text is shown when neither flag is set.
            If DSA.flag_BJS_Modus Then
                .lbl_Info_ProgrammStatus.Text = "Bundesjugendspiele " & DSA.akt_Jahr
            ElseIf DSA.flag_MK_Modus Then
                .lbl_Info_ProgrammStatus.Text = "Mehrkampf " & DSA.akt_Jahr
            Else
                .lbl_Info_ProgrammStatus.Text = "Deutsches Sportabzeichen " & DSA.akt_Jahr
            End If
            .ToolStripStatusVersion.Text = "Version: " & strVersion
        End With
    End Sub

    ''' <summary>True, wenn mindestens ein Drucker installiert ist.</summary>
    Public Function FuncDrucker_setzen() As Boolean
        Try
            ' Any exception while querying the printers counts as having no printer.
            Return PrinterSettings.InstalledPrinters.Count > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Setzt alle Datenpfade neu unter dem Stammordner (…\DorteTix).</summary>
    Public Sub DatenPfade_Setzen(Stamm As String)
        ProgVariablen.Pfade_setzen(Stamm)
    End Sub

#End Region

#Region "Einstellungen speichern und einlesen"

    Public Sub Einstellungen_speichern()
        ' Writes with BinaryFormatter. Objekt_einlesen reads the file back through
        ' ClsDatensicherung_Binder, which admits Einstellungen1.
        Objekt_speichern(ProgVariablen.PfadDaten & "Einstellungen.txt", Einstellungen)
    End Sub

    Public Sub Einstellungen_einlesen()
        Dim o As Object = Objekt_einlesen(ProgVariablen.PfadDaten & "Einstellungen.txt")
        ' A missing or unreadable file leaves the current Einstellungen values as they are.
        If o IsNot Nothing Then Einstellungen = CType(o, Einstellungen1)
    End Sub

    Public Sub Kundendaten_speichern()
        Objekt_speichern(ProgVariablen.PfadDaten & "Kundendaten.txt", Kundendaten)
    End Sub

    Public Sub Kundendaten_einlesen()
        Dim o As Object = Objekt_einlesen(ProgVariablen.PfadDaten & "Kundendaten.txt")
        ' As with Einstellungen, a missing or unreadable file leaves the current Kundendaten as
        ' they are.
        If o IsNot Nothing Then Kundendaten = CType(o, Kundendaten1)
    End Sub

    ' wie DSAEinstellungen_speichern: BinaryFormatter
    Private Sub Objekt_speichern(Datei As String, Inhalt As Object)
        ' FileMode.Create replaces any earlier file. The Finally closes the stream even when
        ' Serialize throws, and the exception still reaches the caller.
        Dim FS = New FileStream(Datei, FileMode.Create, FileAccess.Write)
        Dim BF = New BinaryFormatter
        Try
            BF.Serialize(FS, Inhalt)
        Finally
            FS.Close()
        End Try
    End Sub

    Private Function Objekt_einlesen(Datei As String) As Object
        ' A missing file gives Nothing, the same as a failed read. Callers cannot tell the two
        ' apart, and in both cases they keep their current values.
        If Not File.Exists(Datei) Then Return Nothing
        Dim FS = New FileStream(Datei, FileMode.Open, FileAccess.Read)
        ' The binder limits which types Deserialize may create. A type outside its list raises
        ' SerializationException, which the Catch below handles.
        Dim BF = New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}
        Try
            Return BF.Deserialize(FS)
        Catch ex As Exception
            ' Every read failure, such as a damaged file or a type that is not allowed, ends in a
            ' beep and Nothing.
            Beep()
            Return Nothing
        Finally
            FS.Close()
        End Try
    End Function

    ''' <summary>Sicherungspfad (Zeile 1) und Anzahl der Sicherungen (Zeile 2).</summary>
    Public Sub Sicherungseinstellungen_speichern()
        ' The file lives in PfadFirma, not PfadDaten, so Programm_vorbereiten can read it before
        ' Daten.zip is unpacked into the data folder.
        File.WriteAllLines(ProgVariablen.PfadFirma & ProgVariablen.DateiNamePfadSicherung,
                           {ProgVariablen.PfadSicherung, CStr(ProgVariablen.AnzahlVorgabeSicherung)})
    End Sub

    Public Sub Sicherungseinstellungen_einlesen()
        Dim strDatei As String = ProgVariablen.PfadFirma & ProgVariablen.DateiNamePfadSicherung
        If Not File.Exists(strDatei) Then Exit Sub
        Dim Zeilen() As String = File.ReadAllLines(strDatei)
        ' An empty first line keeps the current backup path.
        If Zeilen.Length > 0 AndAlso Zeilen(0) <> "" Then ProgVariablen.PfadSicherung = Zeilen(0)
        ' The count is taken only when Val is positive. A value above 255 makes CByte throw
        ' OverflowException, which is not caught here.
        If Zeilen.Length > 1 AndAlso Val(Zeilen(1)) > 0 Then ProgVariablen.AnzahlVorgabeSicherung = CByte(Val(Zeilen(1)))
    End Sub

    ''' <summary>Alle Anmeldungen LoginDaten(0..maxLogin) nach Logins.txt: Nutzer;Login;Logout;Version.</summary>
    Public Sub Logins_speichern()
        ' Passing False overwrites Logins.txt instead of appending to it.
        Dim sw As StreamWriter = New StreamWriter(ProgVariablen.PfadDaten & "Logins.txt", False)
        Try
            ' Math.Min keeps the index inside the array. With maxLogin 2 the loop writes lines for
            ' entries 0, 1 and 2. The dates use the current culture (de-DE after Kultur_setzen),
            ' which CDate reads back in Logins_einlesen.
            For i As Integer = 0 To Math.Min(maxLogin, LoginDaten.Length - 1)
                With LoginDaten(i)
                    sw.WriteLine(.Nutzer & ";" & .Login.ToString & ";" & .Logout.ToString & ";" & .Version)
                End With
            Next
        Finally
            sw.Close()
        End Try
    End Sub

    Public Sub Logins_einlesen()
        Dim Zeilen As New List(Of String())
        If File.Exists(ProgVariablen.PfadDaten & "Logins.txt") Then
            For Each Zeile As String In File.ReadAllLines(ProgVariablen.PfadDaten & "Logins.txt")
                ' Lines with fewer than four fields are skipped. Fields after the fourth are
                ' ignored.
                If Split(Zeile, ";").Length >= 4 Then Zeilen.Add(Split(Zeile, ";"))
            Next
        End If
        ' ohne gespeicherte Anmeldung bleibt LoginDaten(0) leer für die nächste
        maxLogin = Math.Max(0, Zeilen.Count - 1)
        ' With no valid line, maxLogin is 0 and the array has one empty entry. With three lines it
        ' is 2, giving indices 0 to 2.
        ReDim LoginDaten(maxLogin)
        For i As Integer = 0 To Zeilen.Count - 1
            With LoginDaten(i)
                .Nutzer = Zeilen(i)(0)
                ' A field that does not parse as a date leaves the default Date value in place.
                If IsDate(Zeilen(i)(1)) Then .Login = CDate(Zeilen(i)(1))
                If IsDate(Zeilen(i)(2)) Then .Logout = CDate(Zeilen(i)(2))
                .Version = Zeilen(i)(3)
            End With
        Next
    End Sub

    ''' <summary>Löscht die Lizenzdateien; das Programm läuft danach als DEMO.</summary>
    Public Sub Lizenzlöschen()
        ' Both license files are removed. The name of the second comes from ProgVariablen.Lizenz.
        For Each strDatei As String In {ProgVariablen.PfadDaten & "Dauerlizenz_DSA.txt", ProgVariablen.PfadDaten & ProgVariablen.Lizenz & ".dat"}
            If File.Exists(strDatei) Then File.Delete(strDatei)
        Next
        flag_Vollversion = False
        Programmstatus_setzen()
        MsgBox("Die Lizenz wurde gelöscht." & lf2 & "Das Programm läuft als DEMO-Version.", MsgBoxStyle.Information, strPI)
    End Sub

    Public Sub Zip_Datei_löschen()
        ' Daten.zip is the archive that Programm_vorbereiten unpacks when the data folder is
        ' missing.
        If File.Exists(ProgVariablen.PfadFirma & "Daten.zip") Then File.Delete(ProgVariablen.PfadFirma & "Daten.zip")
    End Sub

#End Region

#Region "Dateien"

    ''' <summary>Kopiert einen Ordner (mit Unterordnern) wie im Update-Programm.</summary>
    Public Sub CopyFolder(Quelle As String, Ziel As String, Optional Unterordner As Boolean = True, Optional Überschreiben As Boolean = True)
        ' Copies depth-first and creates each target folder before its files are copied into it.
        If Not Directory.Exists(Ziel) Then Directory.CreateDirectory(Ziel)
        For Each strDatei As String In Directory.GetFiles(Quelle)
            Dim strZiel As String = Path.Combine(Ziel, Path.GetFileName(strDatei))
            ' When Überschreiben is False, existing target files are skipped, so File.Copy is
            ' never asked to overwrite them.
            If Überschreiben OrElse Not File.Exists(strZiel) Then File.Copy(strDatei, strZiel, Überschreiben)
        Next
        If Unterordner Then
            For Each strOrdner As String In Directory.GetDirectories(Quelle)
                CopyFolder(strOrdner, Path.Combine(Ziel, Path.GetFileName(strOrdner)), Unterordner, Überschreiben)
            Next
        End If
    End Sub

    ''' <summary>Öffnet eine Datei mit dem angegebenen Programm, sonst mit dem Standardprogramm.</summary>
    Public Sub OpenDocument(Datei As String, Programm As String)
        Try
            ' The path is put in quotes so that a path with spaces reaches the program as one
            ' argument. If the program cannot be started, the file is opened with its associated
            ' program.
            Process.Start(Programm, """" & Datei & """")
        Catch
            Try
                Process.Start(Datei)
            Catch ex As Exception
                MsgBox("Die Datei" & lf2 & Datei & lf2 & "kann nicht geöffnet werden.", MsgBoxStyle.Exclamation, strPI)
            End Try
        End Try
    End Sub

    ''' <summary>Holt ein fehlendes Formular (Vordruck, Wertedatei) von der Website.</summary>
    Public Sub CheckFormular_vorhanden(Ordner As String, Datei As String)
        ' The file name is appended straight to Ordner, so Ordner must end with a path separator.
        ' The same name is used below /Formulare/ on the website.
        If File.Exists(Ordner & Datei) Then Exit Sub
        If Not Directory.Exists(Ordner) Then Directory.CreateDirectory(Ordner)
        If Not FuncDownloadFile(ProgVariablen.WebSiteDSA & "/Formulare/" & Datei, Ordner & Datei) Then
            MsgBox("Das Formular" & lf2 & Datei & lf2 & "ist nicht vorhanden und konnte nicht geladen werden.", MsgBoxStyle.Exclamation, strPI)
        End If
    End Sub

    ''' <summary>Lädt eine Datei herunter; False, wenn es nicht gelingt.</summary>
    Public Function FuncDownloadFile(URL As String, Ziel As String) As Boolean
        Try
            Using wc As New WebClient
                wc.DownloadFile(URL, Ziel)
            End Using
            Return True
        Catch ex As Exception
            ' An empty target file left by a failed download is deleted, so later File.Exists
            ' checks, as in CheckFormular_vorhanden, do not treat it as present.
            If File.Exists(Ziel) AndAlso New FileInfo(Ziel).Length = 0 Then File.Delete(Ziel)
            Return False
        End Try
    End Function

#End Region

#Region "Datensätze"

    ''' <summary>Erweitert Erwerber/Sportwerte/Bestellungen um Anzahl freie Datensätze (Nachname "|").</summary>
    Public Sub NeueDS_vorbereiten(Anzahl As Integer)
        If Anzahl <= 0 Then Exit Sub
        ' New records start after the old upper bound. maxDimDaten 100 and Anzahl 20 give new
        ' indices 101 to 120.
        Dim alt As Integer = DSA.maxDimDaten
        DSA.maxDimDaten += Anzahl
        ' ReDim Preserve keeps the existing records. The three arrays share one upper bound and
        ' one record index.
        ReDim Preserve Erwerber(DSA.maxDimDaten)
        ReDim Preserve Sportwerte(DSA.maxDimDaten)
        ReDim Preserve Bestellungen(DSA.maxDimDaten)
        ' This is called after maxDimDaten has been raised, so it sees the new bound.
        ClassDSA.Felder_BJS_dimensionieren()
        For i As Integer = alt + 1 To DSA.maxDimDaten
            ' Each new record gets the default values, with its own index as intDSNr.
            ClassDSA.Erwerber_Default_setzen(i)
            Erwerber(i).intDSNr = i
        Next
    End Sub

    ''' <summary>Sorgt für genügend freie Datensätze vor einem Import.</summary>
    Public Sub Dimensionierung_prüfen_bei_Import(Anzahl As Integer)
        Dim frei As Integer = 0
        For i As Integer = 0 To DSA.maxDimDaten
            ' A record counts as free when its Nachname is "|".
            If Erwerber(i).Nachname = "|" Then frei += 1
        Next
        ' Only the shortfall is added: with 5 free records and 12 needed, 7 are added.
        If frei < Anzahl Then NeueDS_vorbereiten(Anzahl - frei)
    End Sub

#End Region

#Region "Hilfsfunktionen"

    Public Function DeleteDoublicates(Of T)(Liste As List(Of T)) As List(Of T)
        ' Keeps the first occurrence of each value in the original order, using default equality.
        Return Liste.Distinct().ToList()
    End Function

    ''' <summary>Datum als ttmmjjjj, z. B. 01.02.2003 → 01022003.</summary>
    Public Function DatumohnePunkte(Datum As Date) As String
        Return Datum.ToString("ddMMyyyy")
    End Function

    ''' <summary>Fragt nach, ob das Dokument richtig gedruckt wurde.</summary>
    Public Function FuncDokument_gedruckt(Dokument As String) As Boolean
        ' Only a Yes answer counts as printed.
        Return MsgBox("Wurde das Dokument """ & Dokument & """ richtig gedruckt?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, strPA) = MsgBoxResult.Yes
    End Function

    ''' <summary>
    ''' Lässt bei der Eingabe nur Ziffern (und die Rücktaste) durch; "Zahlen1-9" ohne die 0.
    ''' Andere Zeichen werden zu Chr(0) und damit verworfen.
    ''' </summary>
    Public Function FuncCheckEingabeKey(Zeichen As Char, Modus As String) As Char
        If Zeichen = ControlChars.Back Then Return Zeichen
        Select Case Modus
            Case "Zahlen1-9"
                If Zeichen >= "1"c AndAlso Zeichen <= "9"c Then Return Zeichen
            Case Else   '"alleZahlen", "alle Zahlen"
                If Char.IsDigit(Zeichen) Then Return Zeichen
        End Select
        ' Chr(0) marks a character that is not allowed. The caller is expected to put it back into
        ' the key event.
        Return ChrW(0)
    End Function

    ''' <summary>Ersetzt Zeichen, die in Dateinamen nicht erlaubt sind, durch "_".</summary>
    Public Function FuncSonderzeichen_für_Dateinamen_austauschen(Text As String) As String
        ' Each of the nine characters in the list is replaced, one after another.
        For Each c As Char In "\/:*?""<>|"
            Text = Text.Replace(c, "_"c)
        Next
        Return Text
    End Function

    ''' <summary>Erster Buchstabe jedes Wortes groß, z. B. "bad honnef" → "Bad Honnef".</summary>
    Public Function FuncGroßbuchstaben(Text As String, Zusatz As String) As String
        ' Zusatz is appended before the capitals are set, so its words are capitalized too.
        ' Letters that are already capitals stay as they are, and "saint-louis" becomes
        ' "Saint-Louis".
        Dim Zeichen() As Char = (Text & Zusatz).ToCharArray
        For i As Integer = 0 To Zeichen.Length - 1
            If i = 0 OrElse Zeichen(i - 1) = " "c OrElse Zeichen(i - 1) = "-"c Then Zeichen(i) = Char.ToUpper(Zeichen(i))
        Next
        Return New String(Zeichen)
    End Function

    ''' <summary>IBAN in Vierergruppen, z. B. "DE12 3456 7890 ...".</summary>
    Public Function FuncIBAN_drucken(IBAN As String) As String
        ' Appending "" turns Nothing into an empty string, for which the function returns "".
        Dim s As String = (IBAN & "").Replace(" ", "")
        Dim Ergebnis As String = ""
        For i As Integer = 0 To s.Length - 1 Step 4
            ' The last group may be shorter: 22 characters give five groups of four and one group
            ' of two.
            Ergebnis &= s.Substring(i, Math.Min(4, s.Length - i)) & " "
        Next
        Return Ergebnis.Trim
    End Function

#End Region

End Class
