' Updates an installed desktop program by copying files from the folder this updater runs from
' into the installed program and data folders. When the form is shown, it stops if the main
' executable is running. It then finds the shared settings folder, reads the installed version and
' program folder from a text file there, and exits if that version is below the minimum. The start
' button runs the program step and then the help step. Each step sets nrAktion so the timer pulses
' that step's label, while flag_Fehler and strFehler record missing source files.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Customer record layout; the Serializable attribute lets instances be written and read by a
    ''' .NET binary serializer.
    ''' </summary>
    <Serializable()> Public Structure KD1
        Dim Organisation As String
        Dim LSB As String
        Dim KSB As String
        Dim PLZ As String
        Dim Ort As String
        Dim Weg As String
        Dim Name As String
        Dim Telefon As String
        Dim Fax As String
        Dim EMail As String
        Dim OrgForm As Byte
        Dim Vereinsnummer As String 'Verbands-Nar
        Dim SonstigeText As String  'Schwimm-Nar
        Dim IDNr As Integer
        Dim EMailKSB As String
        Dim Empf_Verein As String
        Dim Empf_regCode As Long
        Dim Bank As String
        Dim KontoNr As String
        Dim BLZ As String
    End Structure

    Public KD As KD1

    Private WithEvents oTimer As Timer

    Dim strPfadSource As String = ""
    Dim strPfadProgramm As String = ""
    ''' <summary>
    ''' Both update paths start equal. Form1_Shown may switch both to the Dokumente layout, and may
    ''' then redirect only the data path via Datenpfad_DSA13.txt.
    ''' </summary>
    Dim strPfadUpdateDaten As String = Environ("allusersprofile") & "\" & "DradaRelSoftware" & "\"
    Dim strPfadUpdateProgramm As String = Environ("allusersprofile") & "\" & "DradaRelSoftware" & "\"
    Dim strPfadDaten As String = ""
    Dim strPfadHilfe As String = ""
    Dim strPfadWertedateien As String = ""
    Dim strPfadDatenKSBs As String = ""
    Dim strPfadFernwartung As String = ""
    Dim flag_XP As Boolean
    Dim stralteVersion As String
    Dim nrAktion As Byte
    Dim flag_Fehler As Boolean
    Dim strFehler As String = ""

    ''' <summary>
    ''' strMindestversion is the lowest installed version that may be updated; strNeueVersion is
    ''' only shown to the user.
    ''' </summary>
    Dim strMindestversion As String = "1.9.0.0"
    Dim strNeueVersion As String = "1.29.0.0"

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Checked first so no file is replaced while the main executable has it open; End
        ' terminates the whole process immediately.
        If IsAppRunning("DSA13_E1.exe") Then
            MsgBox("Das Programm ""DSA13_E1.exe"" läuft." & vbLf & vbLf & _
                   "Ein Update kann nicht durchgeführt werden." & vbLf & vbLf & _
                   "Beenden Sie erst das ""DSA13_E1.exe"" Programm. Sichern Sie Ihre Daten." & vbLf & vbLf & _
                   "Starten Sie dann das Update erneut.")
            End
        End If

        lbl_Update.Text = "Update Programm auf Version: " & strNeueVersion & "                     mindestens Version: " & strMindestversion & " erforderlich" & vbLf & vbLf & "Programm erneuern          Hilfe erneuern         Fehler behoben      neue Funktionen" & vbLf & vbLf & "Datensicherung angelegt????"  'TABs gehen nicht!

        oTimer = New System.Windows.Forms.Timer
        ' A WinForms timer ticks on the UI thread, so its ticks are handled only while that thread
        ' pumps messages, e.g. during Application.DoEvents or a modal message box.
        oTimer.Interval = 1

        strPfadSource = Application.StartupPath
        ' The trailing backslash lets later code append bare file names, as the Datei_ins_*
        ' helpers do.
        strPfadSource = strPfadSource & "\"
        lbl_Von.Text = "von: " & strPfadSource

        ' If the all-users profile path lacks "ProgramData", the older Windows layout is assumed
        ' and the shared folder sits under a Dokumente subfolder. flag_XP then only changes the
        ' label text.
        If Not strPfadUpdateDaten.Contains("ProgramData") Then
            flag_XP = True
            strPfadUpdateDaten = Environ("allusersprofile") & "\" & "Dokumente" & "\" & "DradaRelSoftware" & "\"
            strPfadUpdateProgramm = Environ("allusersprofile") & "\" & "Dokumente" & "\" & "DradaRelSoftware" & "\"
        End If

        If File.Exists(strPfadUpdateDaten & "Datenpfad_DSA13.txt") Then
            ' Datenpfad_DSA13.txt lesen
            Dim LeseStream As StreamReader = Nothing
            Try
                ' The first line holds an alternative base folder for the data. If the file is
                ' empty, ReadLine returns Nothing, EndsWith throws, and the empty Catch keeps the
                ' default path.
                LeseStream = My.Computer.FileSystem.OpenTextFileReader(strPfadUpdateDaten & "Datenpfad_DSA13.txt")
                Dim strZeile As String = LeseStream.ReadLine
                If Not strZeile.EndsWith("\") Then strZeile = strZeile & "\"
                strPfadUpdateDaten = strZeile
            Catch
            Finally
                If LeseStream IsNot Nothing Then LeseStream.Close()
            End Try
        End If

        If Not File.Exists(strPfadUpdateProgramm & "Upgrade_DSA13_E1.txt") Then
            Beep()
            MsgBox("Der Dateipfad für das Dateien-Update konnte nicht gefunden werden" & vbLf & vbLf & _
                   "Ein Update ist nicht möglich." & vbLf & vbLf & _
                   "Die Datenstruktur ist möglicherweise korrupt." & vbLf & vbLf & _
                   "Bitte wenden Sie sich an die" & vbLf & "Softwareerstellung M. Beispiel (0000 000 000) um Hilfe zu erhalten.", MsgBoxStyle.Critical, "Fehler beim Updateversuch")
            End
        Else
            ' The first line is the installed version and the second the program folder; both are
            ' needed for the steps below.
            Dim ReadStream As StreamReader = My.Computer.FileSystem.OpenTextFileReader(strPfadUpdateProgramm & "Upgrade_DSA13_E1.txt", System.Text.Encoding.Default)
            With ReadStream
                stralteVersion = .ReadLine
                strPfadProgramm = .ReadLine
                .Close()
            End With

            ' Each version is split on dots and compared part by part with Val, so the comparison
            ' is numeric, not textual. Both strings need at least four parts because indexes 0 to
            ' 3 are read.
            Dim AktuellVersion() As String = Split(stralteVersion, ".")
            Dim ZielVersion() As String = Split(strMindestversion, ".")

            ' Zielprogrammversion kleiner als aktuelle Programmversion --> kein Update möglich!
            Dim flagOK As Boolean = True
            For Zaehler = 0 To 3
                If Val(AktuellVersion(Zaehler)) > Val(ZielVersion(Zaehler)) Then Exit For
                If Val(AktuellVersion(Zaehler)) < Val(ZielVersion(Zaehler)) Then
                    flagOK = False
                    Exit For
                End If
            Next
            If flagOK = True Then ' aktuelle Version ist gleich oder größer als Mindestanforderung für Update
            Else
                Beep()
                MsgBox("Für die bei Ihnen genutze Version: " & stralteVersion & vbLf & "ist kein Update möglich." & vbLf & vbLf & _
                       "Bitte erst auf Version: " & strMindestversion & " updaten." & vbLf & vbLf & _
                       "Ein Update ist nicht möglich.", MsgBoxStyle.Critical, "Fehler beim Updateversuch")
                End
            End If

            ' All data, help and value-file destinations are built from the possibly redirected
            ' data base path, not from the program folder.
            strPfadDaten = strPfadUpdateDaten & "DSA13_E1\Daten\"
            strPfadHilfe = strPfadUpdateDaten & "DSA13_E1\"
            strPfadWertedateien = strPfadUpdateDaten & "DSA13_E1\Daten\Wertedateien\"
            strPfadDatenKSBs = strPfadUpdateDaten & "DSA13_E1\Daten\KSBs\"
            strPfadFernwartung = strPfadUpdateDaten & "Fernwartung.exe"
            lbl_Nach.Text = "Programm nach:   " & strPfadProgramm
            If flag_XP = False Then
                lbl_daten_nach.Text = "       Daten nach:   " & strPfadDaten
            Else
                lbl_daten_nach.Text = "(XP) Daten nach:   " & strPfadDaten
            End If
        End If

    End Sub

    Private Sub btn_UpdateStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateStart.Click
        ' CreateDirectory also creates any missing parent folders.
        If Not Directory.Exists(strPfadUpdateDaten) Then Directory.CreateDirectory(strPfadUpdateDaten) ' Verzeichnis anlegen

        With lbl_Aktion1
            ' nrAktion selects which label oTimer_Tick pulses. It must be set before the step
            ' starts the timer.
            nrAktion = 1
            lbl_OK1.Visible = True
            .Visible = True
            .Text = "Programm erneuern......."
            Call Programmupdate()
            lbl_OK1.Image = My.Resources.OK
            ' Each step resets flag_Fehler at its start, so this colour reflects only that step.
            ' strFehler keeps growing across steps and decides the final message.
            If flag_Fehler = False Then
                .BackColor = Color.Green
            Else
                .BackColor = Color.Red
            End If
            ' DoEvents lets the colour change and any pending timer ticks be painted before the
            ' next step blocks the UI thread.
            Application.DoEvents()
        End With

        With lbl_Aktion3
            nrAktion = 3
            lbl_OK3.Visible = True
            .Visible = True
            .Text = "Hilfesystem erneuern......."
            Call Hilfesystem_update()
            lbl_OK3.Image = My.Resources.OK
            If flag_Fehler = False Then
                .BackColor = Color.Green
            Else
                .BackColor = Color.Red
            End If
            Application.DoEvents()
        End With

        oTimer.Stop()

        If strFehler = "" Then
            MsgBox("Update erfolgreich beendet", MsgBoxStyle.Information, "Programminformation")
            End
        Else
            MsgBox("Update nicht erfolgreich beendet." & vbLf & vbLf & _
                   "es fehlten Dateien:" & vbLf & strFehler & vbLf & vbLf & _
                   "Bitte wenden Sie sich an den" & vbLf & vbLf & "Gewerbebetrieb Max Beispiel" & vbLf & "0000 000 000", MsgBoxStyle.Critical, "Programminformation")
            End
        End If

    End Sub

    Private Sub oTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles oTimer.Tick
        ' Static keeps the counter between ticks. It rises by 2 and wraps to 1 once past 510, so
        ' Abs(intZaehler - 256) stays within 0 to 255, the valid red range.
        Static intZaehler As Int32
        intZaehler = intZaehler + 2
        If intZaehler > 510 Then intZaehler = 1 'oTimer, Ticks beinträchtigen sich, wenn sie weiter Incrementieren

        Select Case nrAktion
            Case Is = 1
                ' The red value falls and rises as the counter passes 256. Example: counter 2
                ' gives 254, counter 256 gives black (0), counter 510 gives 254, and the wrap to 1
                ' gives 255.
                lbl_Aktion1.BackColor = Color.FromArgb(Math.Abs(intZaehler - 256), 0, 0)
            Case Is = 2
                lbl_Aktion2.BackColor = Color.FromArgb(Math.Abs(intZaehler - 256), 0, 0)
            Case Is = 3
                lbl_Aktion3.BackColor = Color.FromArgb(Math.Abs(intZaehler - 256), 0, 0)
            Case Is = 4
                lbl_Aktion4.BackColor = Color.FromArgb(Math.Abs(intZaehler - 256), 0, 0)
        End Select
    End Sub

    Private Sub Datei_fehlt(ByVal datei As String)
        ' The timer is paused while the modal box is open and then restarted. The calling step's
        ' own Stop call ends the pulsing afterwards.
        oTimer.Stop()
        MsgBox("Die Datei " & vbLf & datei & vbLf & _
                " fehlt im Updatepaket" & vbLf & vbLf & _
                "Das Update wird fortgesetzt, ist aber unvollständig.")
        flag_Fehler = True
        ' Names are appended one per line; this list is shown in the final failure message.
        strFehler = strFehler & datei & vbLf
        oTimer.Start()
    End Sub

    Private Sub Programmupdate()
        oTimer.Start()
        flag_Fehler = False

        ' The executable is overwritten in place (overwrite True). A missing source only records
        ' an error, and the update continues.
        If File.Exists(strPfadSource & "\DSA13_E1.exe") Then
            File.Copy(strPfadSource & "\DSA13_E1.exe", strPfadProgramm & "\DSA13_E1.exe", True)
        Else
            Datei_fehlt("DSA13_E1.exe")
        End If

        oTimer.Stop()
    End Sub

    Private Sub Wertedateien_update()
        oTimer.Start()
        flag_Fehler = False

        ' Each value file is copied independently into the Wertedateien folder, so one missing
        ' file does not stop the rest.
        If File.Exists(strPfadSource & "Werte_M_DSA_2014.txt") Then
            File.Copy(strPfadSource & "Werte_M_DSA_2014.txt", strPfadWertedateien & "Werte_M_DSA_2014.txt", True)
        Else
            Datei_fehlt("Werte_M_DSA_2014.txt")
        End If

        If File.Exists(strPfadSource & "Werte_W_DSA_2014.txt") Then
            File.Copy(strPfadSource & "Werte_W_DSA_2014.txt", strPfadWertedateien & "Werte_W_DSA_2014.txt", True)
        Else
            Datei_fehlt("Werte_W_DSA_2014.txt")
        End If

        If File.Exists(strPfadSource & "Werte_M_DSA_2015.txt") Then
            File.Copy(strPfadSource & "Werte_M_DSA_2015.txt", strPfadWertedateien & "Werte_M_DSA_2015.txt", True)
        Else
            Datei_fehlt("Werte_M_DSA_2015.txt")
        End If

        If File.Exists(strPfadSource & "Werte_W_DSA_2015.txt") Then
            File.Copy(strPfadSource & "Werte_W_DSA_2015.txt", strPfadWertedateien & "Werte_W_DSA_2015.txt", True)
        Else
            Datei_fehlt("Werte_W_DSA_2015.txt")
        End If

        If File.Exists(strPfadSource & "Verbandsabzeichen_2014.csv") Then
            File.Copy(strPfadSource & "Verbandsabzeichen_2014.csv", strPfadWertedateien & "Verbandsabzeichen_2014.csv", True)
        Else
            Datei_fehlt("\Verbandsabzeichen_2014.csv")
        End If

        If File.Exists(strPfadSource & "Verbandsabzeichen_2015.csv") Then
            File.Copy(strPfadSource & "Verbandsabzeichen_2015.csv", strPfadWertedateien & "Verbandsabzeichen_2015.csv", True)
        Else
            Datei_fehlt("Verbandsabzeichen_2015.csv")
        End If

        oTimer.Stop()
    End Sub

    Private Sub Dateien_update()
        oTimer.Start()
        flag_Fehler = False

        ' Each call copies a single file from the source folder into the data folder or reports it
        ' missing through Datei_fehlt.
        Datei_ins_Dateiverzeichnis("Schwimmnachweis_2015.jpg")
        Datei_ins_Dateiverzeichnis("Schwimmnachweis_2015.txt")
        Datei_ins_Dateiverzeichnis("Verbandsabzeichen_2015.csv")
        Datei_ins_Dateiverzeichnis("Prüfkarte2015.jpg")

        oTimer.Stop()
    End Sub

    Private Sub Hilfesystem_update()
        oTimer.Start()
        flag_Fehler = False

        ' The help file goes to the folder above Daten, which is strPfadHilfe.
        If File.Exists(strPfadSource & "\DSA13_E1.chm") Then
            File.Copy(strPfadSource & "\DSA13_E1.chm", strPfadHilfe & "DSA13_E1.chm", True)
        Else
            Datei_fehlt("DSA13_E1.chm")
        End If

        oTimer.Stop()
    End Sub

    Private Sub btn_Ende_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_Ende.MouseUp
        End
    End Sub

    ''' <summary>
    ''' Copies every file of sSrcPath into sDestPath and, if bSubFolder is set, recurses into each
    ''' subfolder. With bOverWrite False, files that already exist at the destination are skipped
    ''' rather than replaced.
    ''' </summary>
    Sub CopyFolder(ByVal sSrcPath As String, ByVal sDestPath As String, Optional ByVal bSubFolder As Boolean = True, Optional ByVal bOverWrite As Boolean = True)
        ' Rekursive Unterverzeichnisse erstellen 
        If Not Directory.Exists(sDestPath) Then
            Try
                ' If the destination cannot be created, e.g. because the drive is not ready, the
                ' process ends instead of continuing with partial copies.
                Directory.CreateDirectory(sDestPath)
            Catch
                MsgBox("Das Gerät zur Sicherung ist nicht bereit.")
                End
            End Try
        End If

        Dim aryFiles() As String = Directory.GetFiles(sSrcPath)
        Dim aryFolders() As String
        Dim sName As String
        Dim sSubName As String
        Dim i As Integer
        Dim j As Integer

        For i = 0 To aryFiles.Length - 1
            ' The file name is the text after the last backslash, so both paths must use
            ' backslashes.
            sName = aryFiles(i).Substring(aryFiles(i).LastIndexOf("\") + 1)
            If bOverWrite Or Not File.Exists(sDestPath & "\" & sName) Then
                File.Copy(aryFiles(i), sDestPath & "\" & sName, True)
            End If
        Next

        If bSubFolder Then
            aryFolders = Directory.GetDirectories(sSrcPath)
            For j = 0 To aryFolders.Length - 1
                ' Skipping a subfolder equal to the destination stops recursion into the copy
                ' itself when the destination lies inside the source, e.g. copying C:\A into
                ' C:\A\Backup.
                If aryFolders(j) <> sDestPath Then
                    sSubName = aryFolders(j).Substring(aryFolders(j).LastIndexOf("\") + 1)
                    Call CopyFolder(aryFolders(j), sDestPath & "\" & sSubName, True, bOverWrite)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The four Datei_ins_* helpers share one pattern and differ only in the destination base path.
    ''' Datei is appended directly to both bases, so each base must end with a backslash.
    ''' </summary>
    Private Sub Datei_ins_ProgrammDradaRelSoftVerzeichnis(ByVal Datei As String)
        If File.Exists(strPfadSource & Datei) Then
            File.Copy(strPfadSource & Datei, strPfadUpdateDaten & Datei, True)
        Else
            Datei_fehlt(Datei)
        End If
    End Sub

    Private Sub Datei_ins_Programmverzeichnis(ByVal Datei As String)
        If File.Exists(strPfadSource & Datei) Then
            File.Copy(strPfadSource & Datei, strPfadProgramm & Datei, True)
        Else
            Datei_fehlt(Datei)
        End If
    End Sub

    Private Sub Datei_ins_Dateiverzeichnis(ByVal Datei As String)
        If File.Exists(strPfadSource & Datei) Then
            File.Copy(strPfadSource & Datei, strPfadDaten & Datei, True)
        Else
            Datei_fehlt(Datei)
        End If
    End Sub

    Private Sub Datei_ins_DateiverzeichnisKSB(ByVal Datei As String)
        If File.Exists(strPfadSource & Datei) Then
            File.Copy(strPfadSource & Datei, strPfadDatenKSBs & Datei, True)
        Else
            Datei_fehlt(Datei)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the two licence files only when the second line of Kundendaten.txt contains
    ''' strOrganisation, compared case-insensitively after UCase on both sides.
    ''' </summary>
    Private Sub Lizenz_löschen(ByVal strOrganisation As String)
        If File.Exists(strPfadDaten & "Kundendaten.txt") Then
            Dim LeseStream As StreamReader = Nothing
            Try
                LeseStream = My.Computer.FileSystem.OpenTextFileReader(strPfadDaten & "Kundendaten.txt")

                Dim strStrucktur As String
                ' The first line is read only to skip it; the organisation is expected on the
                ' second line.
                strStrucktur = LeseStream.ReadLine
                strStrucktur = UCase(LeseStream.ReadLine)
                ' Exit Sub inside the Try still runs the Finally block, so the reader is closed on
                ' this path too.
                If Not strStrucktur.Contains(UCase(strOrganisation)) Then Exit Sub
                Try
                    ' File.Delete does not throw when a file is absent, and any other delete error
                    ' is swallowed so the remaining work continues.
                    File.Delete(strPfadDaten & "JL_dsa13-E1.dat")
                    File.Delete(strPfadDaten & "Lizenz_DSA13_E1.dat")
                Catch ex As Exception
                End Try

            Catch ex As Exception
            Finally
                LeseStream.Close()
            End Try
        End If
    End Sub

End Class
