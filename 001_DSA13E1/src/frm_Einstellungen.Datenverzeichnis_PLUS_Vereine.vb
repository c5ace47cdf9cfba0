' Lets the user move the program's data directory, and manages the list of organisations for the
' PLUS version on this settings form. The data directory can be moved in two ways: by copying the
' data into a fixed subfolder of a chosen folder, or by only pointing the registry at an existing
' copy; both end in a program restart. The organisation list is held in the parallel arrays
' PLUS_Sparten and strSparten, indexed 0 to DSA.maxSparten. Grid_Organisationen_füllen rebuilds
' the grid from those arrays and is called again after the PLUS initialisation and after an
' abbreviation edit. The form fields DSPlus, the selected array index, and ft, the print row
' cursor, link the grid click, edit and print handlers.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    Private Sub btn_Datenverzeichnis_wählen_Click(sender As Object, e As EventArgs) Handles btn_Datenverzeichnis_wählen.Click
        ' Only the full version may change the data directory; the demo version stops here before
        ' any dialog is shown.
        If flag_Vollversion = False Then
            Beep()
            MsgBox("Diese Funktion ist in der DEMO-Version gesperrt.", MsgBoxStyle.Exclamation, strPI)
            Exit Sub
        End If

        MessageBox.Show("Mit dieser Funktion legen Sie ein Verzeichnis fest," & lf2 _
                        & "indem das Programm die Daten speichert," & lf2 _
                        & "oder den Pfad zu diesem Datenverzeichnis." & lf2 _
                        & "Informieren Sie sich bitte in der Hilfe",
                        strPI,
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information,
                        MessageBoxDefaultButton.Button1,
                        0,
                        ProgVariablen.PfadHilfedatei,
                        HelpNavigator.KeywordIndex,
                        "Netzwerknutzung")


        MsgBox("Wählen Sie nun das Verzeichnis für die Daten.", MsgBoxStyle.Exclamation, strPI)

        ' bisherigen Pfad sichern
        Dim PfadDatenalt As String = ProgVariablen.PfadProgrammverzeichnis
        Dim PfadFirmaalt As String = ProgVariablen.PfadFirma

        ' Purpose: Browse for a folder to save to a variable
        With FolderBrowserDialog1
            .Description = "Datenverzeichnis wählen"
            ' The dialog result is not checked, so a cancelled dialog is caught by the empty
            ' SelectedPath test below.
            .ShowDialog()
        End With


        If FolderBrowserDialog1.SelectedPath <> "" Then
            ' The trailing backslash lets the subfolder be appended directly. Example: "D:\Daten"
            ' becomes "D:\Daten\DorteTix\DSA13_E1".
            If Not FolderBrowserDialog1.SelectedPath.EndsWith("\") Then
                FolderBrowserDialog1.SelectedPath += "\"
            End If


            ' Yes copies the current data into the new location, No only re-points this PC at data
            ' already there, and Cancel aborts with nothing changed.
            Dim qResult As DialogResult = MessageBox.Show("JA =" & vbLf & "die Daten werden in das neue Datenverzeichnis " & vbLf &
                                                       FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1" & lf2 &
                                                       "kopiert." & lf2 & "NEIN =" & vbLf &
                                                       "für diesen PC wird nur der Pfad zum Datenverzeichnis gesetzt." & lf2 &
                                                       "Informieren Sie sich bitte in der Hilfe",
                                                       strPI,
                                                       MessageBoxButtons.YesNoCancel,
                                                       MessageBoxIcon.Exclamation,
                                                       MessageBoxDefaultButton.Button1,
                                                       0,
                                                       ProgVariablen.PfadHilfedatei,
                                                       HelpNavigator.KeywordIndex,
                                                       "Netzwerknutzung")
            If qResult = DialogResult.Cancel Then Exit Sub

            If qResult = Windows.Forms.DialogResult.No Then
                ' Pointing at a location with no data would leave the program without data, so a
                ' missing target folder aborts before the registry is touched.
                If Not Directory.Exists(FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1\") Then
                    Beep()
                    MsgBox("das gewünschte Daten-Verzeichnis: " & lf2 &
                           FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1" & lf2 &
                           "ist nicht vorhanden." & lf2 &
                           "Eventuell müssen Sie das Datenverzeichnis erst auf den Server verschieben" & lf2 &
                           "Die Funktion wird abgebrochen.",
                           MsgBoxStyle.Exclamation, strPI)
                    Exit Sub
                End If

                ' The registry value under HKEY_CURRENT_USER\Software keeps a trailing backslash,
                ' while DatenPfade_Setzen gets the same path without one.
                Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("DorteTix\DSA13\").SetValue("Datenpfad", FolderBrowserDialog1.SelectedPath & "DorteTix\")
                ClassProgs.DatenPfade_Setzen(FolderBrowserDialog1.SelectedPath & "DorteTix")
                MsgBox("Datenpfad: " & lf2 &
                       FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1" & lf2 &
                       "gesetzt." & lf2 &
                       "Das Programm startet neu.", MsgBoxStyle.Exclamation, strPI)
                ' The restart makes the program pick up the new path; nothing is copied in this
                ' branch.
                ClassDSA.ProgrammNeustart()
                Exit Sub
            End If


            ' This second confirmation is a Yes/No box that defaults to No, so pressing Enter
            ' cancels the copy.
            Dim qResult2 As MsgBoxResult = MsgBox("Das aktuelle Datenverzeichnis " & lf2 & PfadFirmaalt & "DSA13_E1" & lf2 &
                                                  " soll nach" & lf2 &
                                                  FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1" & lf2 &
                                                  "geändert werden." & lf2 &
                                                  "Stellen Sie sicher," & vbLf &
                                                  "dass auch alle Nutzer" & vbLf &
                                                  "auf das neue Verzeichnis Schreib- und Leserechte haben." & lf2 &
                                                  "Funktion fortsetzen?",
                                                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPA)
            If qResult2 = vbNo Then Exit Sub

            Cursor = Cursors.WaitCursor
            ' A backup is created before any file is copied or any path is changed.
            ClassDSA.Datensicherung_anlegen("Datenverzeichnis wechseln", 1)

            ' The copy is skipped when the old data folder no longer exists, but the registry and
            ' paths are still switched below.
            If Directory.Exists(PfadDatenalt) = True Then ClassProgs.CopyFolder(PfadDatenalt, FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1", True, True)

            Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("DorteTix\DSA13\").SetValue("Datenpfad", FolderBrowserDialog1.SelectedPath & "DorteTix\")
            ClassProgs.DatenPfade_Setzen(FolderBrowserDialog1.SelectedPath & "DorteTix")
            ' The source is the old company folder captured above, and the target is
            ' ProgVariablen.PfadFirma read after DatenPfade_Setzen has run; the True argument
            ' overwrites an existing file.
            File.Copy(PfadFirmaalt & ProgVariablen.DateiNamePfadSicherung, ProgVariablen.PfadFirma & ProgVariablen.DateiNamePfadSicherung, True)

            Cursor = Cursors.Default
            MsgBox("Das Programm wird beendet" & vbLf &
                    "und das neue Datenverzeichnis" & lf2 &
                    FolderBrowserDialog1.SelectedPath & "DorteTix\DSA13_E1" & lf2 &
                    "wird nach einem Programmneustart genutzt.", MsgBoxStyle.Information, strPI)
            ' Programmende runs before the restart, so the main menu's shutdown steps happen with
            ' the new path already stored.
            frm_Hauptmenü.Programmende()
            ClassDSA.ProgrammNeustart()


        End If
    End Sub

    ' Hilfestellung anzeigen

    Private Sub Hilfe_anzeigen(Hilfe As String)
        ' A purely numeric string is used as a help topic ID, and any other text is looked up in
        ' the keyword index; for example "96" opens a topic, while "Netzwerknutzung" would search
        ' the index.
        Beep()
        If IsNumeric(Hilfe) = True Then
            Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, Hilfe)
        Else
            Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, Hilfe)
        End If
    End Sub

    ' Hilfe zu Netzwerk-Funktionen
    Private Sub lbl_Info_Netzwerk_Click(sender As Object, e As EventArgs) Handles lbl_Info_Netzwerk.Click
        Hilfe_anzeigen("78")
    End Sub


    ''' <summary>
    ''' Builds one grid row per organisation index from 0 to maxSparten, counting the matching
    ''' participant records and the records that still need certificate processing, and sums the
    ''' participants into lbl_Summe.
    ''' </summary>
    Public Sub Grid_Organisationen_füllen()

        ' A negative maxSparten means there are no organisations, so the grid keeps its old rows.
        If (DSA.maxSparten < 0) Then Exit Sub

        Dim intSumTN, Teilnehmer, ausgewertet, Zähler As Integer
        Dim flag As Boolean
        With DaGr_PLUS_Vereine.Rows
            .Clear()

            For Teilnehmer = 0 To DSA.maxSparten
                Zähler = 0
                ausgewertet = 0

                ' Every record slot is scanned for each organisation; slots whose Nachname is "|"
                ' are left out, as in the other loops of this file.
                For Datensatz = 0 To DSA.maxDimDaten
                    With Erwerber(Datensatz)

                        If Erwerber(Datensatz).Nachname <> "|" And .Sparte = strSparten(Teilnehmer) Then
                            flag = True
                            ' Records with byDSAgesperrt = 1 are counted only when the checkbox
                            ' for locked records is ticked.
                            If chk_mit_gesperrten_DS.Checked = True Then
                                flag = True
                            Else
                                If Erwerber(Datensatz).byDSAgesperrt = 1 Then flag = False
                            End If
                            If flag = True Then
                                Zähler += 1

                                ' A record counts as still to be evaluated only if byUrkunde is 1,
                                ' 2 or 3, neither lock flag nor improve flag is set, and all three
                                ' date fields still hold the unset Date value. For example, a
                                ' record with byUrkunde 2 whose certificate was already printed is
                                ' counted in Zähler but not here.
                                If .byUrkunde > 0 And .byUrkunde < 4 _
                                        And .flag_Datenweitergabesperre = False _
                                        And .flag_verbessern = False _
                                        And .dtUrkundegedruckt = #12:00:00 AM# _
                                        And .dtUrkundendatei_geschrieben = #12:00:00 AM# _
                                        And .dtPrüfkartegedruckt = #12:00:00 AM# _
                                        Then
                                    ausgewertet = ausgewertet + 1

                                End If
                            End If
                        End If
                    End With
                Next

                ' In Sportivationstag mode flag_PLUS_ok is not recomputed, because there it is
                ' toggled by hand in the grid click handler.
                If flag_Sportivationstag = False Then
                    With PLUS_Sparten(Teilnehmer)
                        .flag_PLUS_ok = False

                        ' The rule for flag_PLUS_ok depends on LSBNr: for 7 or 8 it needs a
                        ' non-zero OrgNummer, for LSB.BLSV it is always set, and otherwise it
                        ' needs a positive DOSB ID and a non-empty organisation form.
                        Select Case LSBNr
                            Case 7, 8
                                If .OrgNummer = 0 Then
                                    Exit Select
                                End If
                                .flag_PLUS_ok = True
                            Case LSB.BLSV
                                .flag_PLUS_ok = True

                            Case Else
                                If PLUS_Sparten(Teilnehmer).OrgNummer.ToString <> "" _
                              And PLUS_Sparten(Teilnehmer).OrgDOSB_ID > 0 _
                              And PLUS_Sparten(Teilnehmer).strOrgForm <> "" Then
                                    .flag_PLUS_ok = True
                                End If
                        End Select
                    End With
                End If
                intSumTN += Zähler

                ' Column 0 holds the array index, and both the click handler and the printout read
                ' it back; flag_PLUS_ok lands in column 8, which the click handler tests.
                .Add(Teilnehmer, PLUS_Sparten(Teilnehmer).OrgNummer, PLUS_Sparten(Teilnehmer).OrgDOSB_ID,
                     PLUS_Sparten(Teilnehmer).strOrgForm,
                     Zähler, strSparten(Teilnehmer), PLUS_Sparten(Teilnehmer).OrgAbkz, PLUS_Sparten(Teilnehmer).Bemerkung, PLUS_Sparten(Teilnehmer).flag_PLUS_ok,
                     PLUS_Sparten(Teilnehmer).OrgAdresse, ausgewertet, PLUS_Sparten(Teilnehmer).flag_Sportwerte,
                     PLUS_Sparten(Teilnehmer).flag_DSA, PLUS_Sparten(Teilnehmer).flag_MK, PLUS_Sparten(Teilnehmer).flag_KiLa, PLUS_Sparten(Teilnehmer).flag_Spielfest)

            Next
        End With
        lbl_Summe.Text = "Summe: " & intSumTN.ToString
        Application.DoEvents()

        ' Sorting by name breaks the link between grid row and array index, which is why other
        ' methods take the index from column 0 and not from the row number.
        DaGr_PLUS_Vereine.Sort(DaGr_PLUS_Vereine.Columns.Item("xName"), System.ComponentModel.ListSortDirection.Ascending)
        DaGr_PLUS_Vereine.ClearSelection()
    End Sub

    ''' <summary>
    ''' Converts the existing divisions (Sparten) into PLUS organisations, after a confirmation
    ''' whose wording depends on whether PLUS_Sparten.txt already exists in the data folder.
    ''' </summary>
    Private Sub btn_PLUS_Intialisieren_Click(sender As Object, e As EventArgs) Handles btn_PLUS_Intialisieren.Click
        '  PLUS_Version init: Daten sichern
        If File.Exists(ProgVariablen.PfadDaten & "PLUS_Sparten.txt") = False Then
            Beep()
            Dim qResult As DialogResult =
                MessageBox.Show(
                    "Mit dieser Funktion können Sie Ihre PLUS-Version vorbereiten und" & vbLf _
                    & "die vorhandenen Sparten als Organisationen übernehmen," & vbLf _
                    & "die Sie verwalten möchten" & lf2 _
                    & "Diese Organisationen sollten eine eigene Urkundenstatistik besitzen." & lf2 _
                    & "Bevor Sie die Funktion nutzen, sollten Sie unbedingt eine externe Datensicherung erstellen," & vbLf _
                    & "um im Fehlerfall Ihre letzten Daten schnell wieder herstellen zu können." & lf2 _
                    & "Weitere Informationen finden Sie unter ""Hilfe""" & lf2 _
                    & "Funktion fortsetzen?",
                    strPA,
                    MessageBoxButtons.YesNo,
                    MessageBoxIcon.Question,
                    MessageBoxDefaultButton.Button2,
                    0,
                    ProgVariablen.PfadHilfedatei,
                    HelpNavigator.TopicId,
                    "96")
            If qResult = DialogResult.No Then Exit Sub
        Else
            Beep()
            Dim qResult As DialogResult =
                    MessageBox.Show(
                        "ACHTUNG:" & vbLf _
                        & "Die PLUS-Version ist bereits initialisiert worden." & lf2 _
                        & "Wenn Sie die Initialisierung noch mal durchführen," & vbLf _
                        & "werden alle Organisationen gelöscht und" & vbLf _
                        & "die vorhandenen Sparten als Organisationen wieder übernommen." & lf2 _
                        & "Diese Funktion ist an sich nur für die Erstinitalisierung gedacht." & lf2 _
                        & "Im Zweifel brechen Sie die Funktion ab." & lf2 _
                        & "Es wird aberr vor der Durchführung eine Datensicherung angelegt." & lf2 _
                        & "Funktion fortsetzen?",
                        strPA,
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Exclamation,
                        MessageBoxDefaultButton.Button2,
                        0,
                        ProgVariablen.PfadHilfedatei,
                        HelpNavigator.TopicId,
                        "96")
            If qResult = DialogResult.No Then Exit Sub
        End If

        ' Runs only after the user confirmed either dialog; the backup is taken before any record
        ' is changed.
        ClassDSA.Datensicherung_anlegen("PLUS Version initialisieren", 1)
        Dim ListeOrgNeu As New List(Of String)
        Dim intDSNr As Integer

        ' First pass: when Gruppe2 is "Ohne Gruppe", Gruppe1 moves down to Gruppe2 and Gruppe1 is
        ' marked "Ohne Gruppe". For example, Gruppe1 "A" with Gruppe2 "Ohne Gruppe" becomes
        ' Gruppe1 "Ohne Gruppe" with Gruppe2 "A".
        For intDSNr = 0 To DSA.maxDimDaten
            With Erwerber(intDSNr)
                If .Nachname = "|" Then
                ElseIf .Gruppe2 = "Ohne Gruppe" Then
                    .Gruppe2 = .Gruppe1
                    .Gruppe1 = "Ohne Gruppe"
                End If
            End With
        Next

        ' Second pass: any Gruppe1 still marked "Ohne Gruppe" takes the record's Sparte. It must
        ' run before the next pass overwrites Sparte, or the division name would be lost.
        For intDSNr = 0 To DSA.maxDimDaten
            With Erwerber(intDSNr)
                If .Nachname = "|" Then
                ElseIf .Gruppe1 = "Ohne Gruppe" Then
                    .Gruppe1 = .Sparte
                End If
            End With
        Next
        ' Third pass: every record in use is assigned to the licensee's organisation.
        For intDSNr = 0 To DSA.maxDimDaten
            With Erwerber(intDSNr)
                If .Nachname = "|" Then
                Else
                    .Sparte = Kundendaten.Organisation
                End If
            End With
        Next

        For intDSNr = 0 To DSA.maxDimDaten
            If Erwerber(intDSNr).Nachname = "|" Then
            Else
                ListeOrgNeu.Add(Erwerber(intDSNr).Sparte)
            End If
        Next

        ' Duplicates are removed, so each organisation name gets at most one array slot.
        ListeOrgNeu = ClassProgs.DeleteDoublicates(ListeOrgNeu)
        intDSNr = 0

        ' Index 0 is always the licensee, filled from Kundendaten; the organisation form text is
        ' taken from lst_PLUS_byOrgForm at position byOrgForm.
        PLUS_Sparten(intDSNr).OrgDOSB_ID = Kundendaten.IDNrDOSB
        PLUS_Sparten(intDSNr).OrgNummer = CInt(Kundendaten.Vereinsnummer)
        PLUS_Sparten(intDSNr).strOrgForm = lst_PLUS_byOrgForm.Items.Item(Kundendaten.byOrgForm)
        PLUS_Sparten(intDSNr).Bemerkung = ""
        PLUS_Sparten(intDSNr).OrgAbkz = ""

        PLUS_Sparten(intDSNr).OrgAdresse = Kundendaten.PLZ & " " & Kundendaten.Ort

        strSparten(intDSNr) = Kundendaten.Organisation
        intDSNr += 1
        If ListeOrgNeu.Count > 0 Then
            ' Names other than the licensee get consecutive indices from 1 upward, with all PLUS
            ' fields blanked.
            For Each OrgNeu As String In ListeOrgNeu
                If OrgNeu <> Kundendaten.Organisation Then
                    PLUS_Sparten(intDSNr).OrgAbkz = ""
                    PLUS_Sparten(intDSNr).OrgDOSB_ID = 0
                    PLUS_Sparten(intDSNr).OrgNummer = 0
                    PLUS_Sparten(intDSNr).strOrgForm = ""
                    PLUS_Sparten(intDSNr).Bemerkung = ""
                    PLUS_Sparten(intDSNr).OrgAdresse = ""

                    strSparten(intDSNr) = OrgNeu
                    intDSNr += 1
                End If
            Next OrgNeu
        End If
        ' Undoes the last increment, so maxSparten is the highest index in use.
        intDSNr -= 1
        DSA.maxSparten = intDSNr
        ' The arrays are written and then read back from the same data folder before the settings
        ' are saved and the grid is rebuilt.
        ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
        ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
        ClassDSA.DSAEinstellungen_speichern()
        Grid_Organisationen_füllen()
    End Sub


    Private Sub btn_Drucke_Click(sender As Object, e As EventArgs) Handles btn_Drucke.Click
        ' Removing the handler before adding it keeps Drucken_Vereinsliste attached only once,
        ' even if an earlier run left it in place.
        RemoveHandler PD.PrintPage, AddressOf Drucken_Vereinsliste
        AddHandler PD.PrintPage, AddressOf Drucken_Vereinsliste
        With PD
            .DocumentName = "Liste der Organisatioen"
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = True

        End With
        ' A fresh preview dialog is created on each run, so size and title come from the current
        ' settings.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog()
        With PrintPreviewDialog1
            .Size = New System.Drawing.Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New System.Drawing.Size(375, 250)
            .Document = PD
            ' The preview renders the pages once, and PD.Print renders them again; this works
            ' because Drucken_Vereinsliste resets ft to 0 when it reaches the last row.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                PD.Print()
            End If
        End With
        ' The handler is detached again, so other prints that use PD do not draw this list.
        RemoveHandler PD.PrintPage, AddressOf Drucken_Vereinsliste
    End Sub

    ''' <summary>
    ''' Prints the grid rows 32 per landscape page. The form field ft carries the next row index
    ''' from one PrintPage call to the next.
    ''' </summary>
    Public Sub Drucken_Vereinsliste(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ClassDSA.Drucken_Kopf(e, 13, 0, "", "")

        ClassDSA.DemoDruck(e, True, True)
        PX = 15
        PY = 35
        ' The page unit is switched to millimetres after the header and demo print, so every
        ' coordinate below is in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim Verein, Zähler As Integer

        ' senkrechte Klammerlinien und Endstriche
        pr.LineV(PX + 1, 28, 165, e)
        pr.LineV(PX + 18, 28, 165, e)
        pr.LineV(PX + 32, 28, 165, e)
        pr.LineV(PX + 42, 28, 165, e)
        pr.LineV(PX + 55, 28, 165, e)
        pr.LineV(PX + 116, 28, 165, e)
        pr.LineV(PX + 125, 28, 165, e)
        pr.LineV(PX + 183, 28, 165, e)
        pr.LineV(PX + 175, 28, 165, e)
        pr.LineV(PX + 189, 20, 165, e)
        pr.LineV(PX + 198, 28, 165, e)
        pr.LineV(PX + 205, 28, 165, e)
        pr.LineV(PX + 210, 28, 165, e)
        pr.LineV(PX + 218, 20, 165, e)

        With Me
            ' The end-of-rows check comes before the page-full check. With exactly 32 rows, the
            ' 33rd pass sets HasMorePages False on the same page instead of starting an empty one.
            Do While .ft <= .DaGr_PLUS_Vereine.RowCount
                Zähler += 1
                If .ft = .DaGr_PLUS_Vereine.RowCount Then
                    e.HasMorePages = False

                    e.Graphics.DrawString(strWerbung, pr.Font8, Brushes.Black, PX, PY)
                    ' Resetting ft lets the next preview or print start again at the first row.
                    .ft = 0
                    Exit Sub
                End If

                ' The 33rd pass ends the page before drawing. With 70 rows the pages hold rows
                ' 0-31, 32-63 and 64-69.
                If Zähler = 33 Then
                    Zähler = 0
                    Exit Do
                End If

                With e.Graphics
                    ' Column 0 is the array index, so the tick columns are read from PLUS_Sparten
                    ' and not from the grid cells.
                    Verein = CInt(DaGr_PLUS_Vereine(0, ft).Value)
                    pr.Right(DaGr_PLUS_Vereine(0, ft).Value.ToString, PX, PY, pr.Font9, e)
                    pr.Right(DaGr_PLUS_Vereine("xVNr", ft).Value.ToString, PX + 17, PY, pr.Font9, e)
                    pr.Right(DaGr_PLUS_Vereine("xDOSB", ft).Value.ToString, PX + 31, PY, pr.Font9, e)
                    ' Only the first character of the organisation form fits its column.
                    .DrawString(Strings.Left(DaGr_PLUS_Vereine("xbyOrgForm", ft).Value.ToString, 1), pr.Font10, pr.FColor, PX + 34, PY)
                    pr.Right(DaGr_PLUS_Vereine("xanzahl", ft).Value.ToString, PX + 54, PY, pr.Font9, e)

                    ' Names longer than 32 characters use the 8-point font so they stay inside the
                    ' name column.
                    If Len(DaGr_PLUS_Vereine("xName", ft).Value) > 32 Then
                        .DrawString(DaGr_PLUS_Vereine("xName", ft).Value.ToString, pr.Font8, pr.FColor, PX + 56, PY)
                    Else
                        .DrawString(DaGr_PLUS_Vereine("xName", ft).Value.ToString, pr.Font9, pr.FColor, PX + 56, PY)
                    End If

                    .DrawString(DaGr_PLUS_Vereine("xAbkz", ft).Value.ToString, pr.Font9, pr.FColor, PX + 117, PY)
                    .DrawString(DaGr_PLUS_Vereine("xAdresse", ft).Value.ToString, pr.Font9, pr.FColor, PX + 126, PY)
                    pr.Right(DaGr_PLUS_Vereine("xurk", ft).Value.ToString, PX + 182, PY, pr.Font9, e)

                    If PLUS_Sparten(Verein).flag_PLUS_ok = True Then
                        .DrawString("Ja", pr.Font9, pr.FColor, PX + 184, PY)
                    End If
                    If PLUS_Sparten(Verein).flag_DSA = True Then
                        .DrawString("X", pr.Font9, pr.FColor, PX + 191, PY)
                    End If

                    If PLUS_Sparten(Verein).flag_MK = True Then
                        .DrawString("X", pr.Font9, pr.FColor, PX + 199, PY)
                    End If
                    If PLUS_Sparten(Verein).flag_KiLa = True Then
                        .DrawString("X", pr.Font9, pr.FColor, PX + 206, PY)
                    End If
                    If PLUS_Sparten(Verein).flag_Spielfest = True Then
                        .DrawString("X", pr.Font9, pr.FColor, PX + 212, PY)
                    End If
                    .DrawString(DaGr_PLUS_Vereine("xBemerkung", ft).Value.ToString, pr.Font7, pr.FColor, PX + 219, PY + 1)

                    pr.LineH(10, PY + 5, 275, e)
                    ' Each row takes 5 mm, and a rule is drawn under it.
                    PY += 5
                End With
                .ft += 1
            Loop
        End With
        e.HasMorePages = True

    End Sub

    ''' <summary>
    ''' Loads the clicked organisation into the edit fields; a click on the header row only enables
    ''' btn_Adresse_setzen and hides the form list.
    ''' </summary>
    Private Sub DaGr_PLUS_Vereine_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_PLUS_Vereine.CellClick

        btn_Adresse_setzen.Enabled = True
        lst_PLUS_byOrgForm.Visible = False
        If e.RowIndex = -1 Then Exit Sub
        ' The index is read from column 0 because the grid is sorted by name; DSPlusglobal
        ' receives the same value for use outside this form.
        DSPlus = DaGr_PLUS_Vereine(0, e.RowIndex).Value
        DSPlusglobal = DSPlus
        tb_PLUS_OrgAbkz.Text = PLUS_Sparten(DSPlus).OrgAbkz
        tb_PLUS_OrgNummer.Text = PLUS_Sparten(DSPlus).OrgNummer
        tb_PLUS_DOSB_ID.Text = PLUS_Sparten(DSPlus).OrgDOSB_ID
        tb_PLUS_OrgName.Text = strSparten(DSPlus)
        tb_PLUS_Bemerkung.Text = PLUS_Sparten(DSPlus).Bemerkung
        lbl_PLUS_byOrgForm.Text = PLUS_Sparten(DSPlus).strOrgForm
        ' The data integration button is offered only for organisation forms whose text contains
        ' "Schule".
        If lbl_PLUS_byOrgForm.Text.Contains("Schule") Then
            btn_Datenintegration.Visible = True
        Else
            btn_Datenintegration.Visible = False
        End If
        tb_PLUS_Adresse.Text = PLUS_Sparten(DSPlus).OrgAdresse

        btn_PLUS_DatensatzLöschen.Enabled = True
        btn_Speichern.Enabled = True
        grp_PLUS_Eingabefelder.Enabled = True

        If flag_Sportivationstag = True Then
            ' Column 8 is flag_PLUS_ok in the order used by Grid_Organisationen_füllen; in
            ' Sportivationstag mode a click there flips the flag in the array and in the cell.
            If e.ColumnIndex = 8 Then  ' flag_PLUS_ok
                If PLUS_Sparten(DSPlus).flag_PLUS_ok = True Then
                    PLUS_Sparten(DSPlus).flag_PLUS_ok = False
                Else
                    PLUS_Sparten(DSPlus).flag_PLUS_ok = True
                End If
                DaGr_PLUS_Vereine.Item(e.ColumnIndex, e.RowIndex).Value = PLUS_Sparten(DSPlus).flag_PLUS_ok
            End If
        End If
        btn_Erstbefüllung.Enabled = True
    End Sub


    ''' <summary>
    ''' The licensee is recognised by its name matching Kundendaten.Organisation and cannot be
    ''' removed; for any other organisation only the edit panel is shown.
    ''' </summary>
    Private Sub btn_PLUS_DatensatzLöschen_Click(sender As Object, e As EventArgs) Handles btn_PLUS_DatensatzLöschen.Click

        ' Der Lizenznehmer kann nicht gelöscht werden.

        If strSparten(DSPlus) = Kundendaten.Organisation Then
            Beep()
            MsgBox("Der Lizenznehmer kann nicht gelöscht werden.", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If

        ' Organisation löschen

        grp_PLUSOrg_bearbeiten.Visible = True

    End Sub


    Public Function GetTabPageFromXY(TabControl As TabControl, location As Point) As Integer
        Return 0
    End Function

    Private Sub lbl_Hilfe_Plusversion_Click_1(sender As Object, e As EventArgs) Handles lbl_Hilfe_Plusversion.Click
        Hilfe_anzeigen("96")
    End Sub


    Private Sub lbl_Hilfe_Familienwertung_Click(sender As Object, e As EventArgs) Handles lbl_Hilfe_Familienwertung.Click
        Hilfe_anzeigen("67")
    End Sub


    ' alle Texboxen bei Eingabe farbig machen

    Private Sub Textfeld_Färben(sender As Object, e As EventArgs) Handles _
        tb_PLUS_OrgNummer.Enter, tb_PLUS_Bemerkung.Enter,
        tb_PLUS_OrgName.Enter,
        tb_PLUS_DOSB_ID.Enter, tb_PLUS_Adresse.Enter,
        tb_Alter_Kind.Enter,
        tb_PLUS_OrgAbkz.Enter


        ' Highlights the text box being entered; tb_PLUS_OrgAbkz_Leave resets its colour to white.
        Dim it As Control = ActiveControl
        If TypeOf it Is System.Windows.Forms.TextBox Then
            it.BackColor = Color.Yellow
            Application.DoEvents()
        End If

        ' The current organisation name is cached in zwSparte; if DSPlus is not a valid index into
        ' strSparten, zwSparte becomes empty.
        Try
            zwSparte = strSparten(DSPlus)
        Catch exc As Exception
            zwSparte = ""
        End Try
    End Sub


    Private Sub tb_PLUS_OrgAbkz_Leave(sender As Object, e As EventArgs) Handles tb_PLUS_OrgAbkz.Leave
        With tb_PLUS_OrgAbkz
            ' An abbreviation must be unique across all organisations except the one being edited,
            ' while an empty abbreviation is always accepted.
            For i = 0 To DSA.maxSparten
                If .Text <> "" And .Text = PLUS_Sparten(i).OrgAbkz And i <> DSPlus Then
                    MsgBox("Es gibt Angaben, die bereits vorhanden sind," & vbLf _
                           & "aber eindeutig sein müssen." & lf2 _
                           & "Abkürzung bereits bei: " & lf2 _
                           & strSparten(i) & " vorhanden." & lf2 _
                           & "Bitte berichtigen", MsgBoxStyle.Critical, strPI)
                    ' On a duplicate, focus returns with the text selected and the box stays
                    ' yellow, so the user has to correct it before leaving.
                    .Focus()
                    .SelectAll()
                    Exit Sub
                End If
            Next i
            .BackColor = Color.White
            ' While a new entry is being made, the abbreviation is not written into the array and
            ' the grid is not refreshed.
            If flag_neu = True Then Exit Sub
            PLUS_Sparten(DSPlus).OrgAbkz = .Text
        End With
        ' The grid is rebuilt so the abbreviation column shows the new value.
        Grid_Organisationen_füllen()
    End Sub

End Class
