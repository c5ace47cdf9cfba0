' Builds the candidate list for serial printing of documents on this form, and rebuilds the
' section filter from the selection grid. Each document button stores a numeric document code in
' Start.bySeriendruckDokumente and then either fills DaGr_Serie directly or goes through
' Auswahl_drucke. DaGr_Serie_füllen reads that code for every row of DaGr_Namen, keeps only the
' records that meet the document's rule, sorts the result and asks the user to pick the name where
' printing starts. Code 16 is handed to a separate routine that selects by start-number range
' instead. Disziplinen_Bestenliste_setzen is separate: it collects discipline names into a list
' box. All of this shares state held in Start and in the grids, so the document code must be set
' before any fill runs.
Imports System.ComponentModel
Imports System.IO

Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the section filter from the rows of DaGr_Anzeige that are selected. For each
    ''' selected row, the value in column 2 is counted in mehrfachauswahl and appended to both
    ''' filter strings. It is also added to mylistSparten when some record has a matching field.
    ''' Filter_AK_setzen runs last, so it sees the finished strings and list.
    ''' </summary>
    Public Sub DaGr_Anzeige_Reset()
        Dim zelle As Integer
        Dim s1 As String = ""

        Start.strFilterSparten = ""                              '2018-08-14
        Start.strFilterSpartenfürDruck = ""                      '2018-09-28
        Start.strSparte_für_Riegen_erstellung = ""               ' 2019-01-26

        With DaGr_Anzeige
            ' The filter string restarts as "alle" and each selected value is appended with no
            ' separator. The print string gets " + " after every value, so selecting "A" and then
            ' "B" gives "alleAB" and "A + B + ".
            Start.strFilterSparten = "alle"                      '2018-08-14
            mehrfachauswahl = 0
            mylistSparten.Clear()

            .ClearSelection()
            rdb_alleAKs.Checked = True
            For zelle = 0 To DaGr_Anzeige.RowCount - 1
                If .Rows(zelle).Selected = True Then             '2018-09-21 
                        ' Records 0 to maxDimDaten are scanned for one whose field, chosen by
                        ' byFilterModus_Gruppe, equals the row's column 2 text. Mode 0 uses
                        ' Sparte, 1 uses Gruppe1, 2 uses Gruppe2 and 3 uses intRiege as text. Exit
                        ' For stops at the first match, so each selected row adds at most one
                        ' entry to mylistSparten.
                        For DS As Integer = 0 To Start.DSA.maxDimDaten
                            With Start.Erwerber(DS)
                                Select Case Start.byFilterModus_Gruppe
                                    Case 0
                                        s1 = .Sparte
                                    Case 1
                                        s1 = .Gruppe1
                                    Case 2
                                        s1 = .Gruppe2
                                    Case 3
                                        s1 = .intRiege.ToString
                                End Select
                                If DaGr_Anzeige(2, zelle).Value.ToString = s1 Then     '2019-07-03
                                    mylistSparten.Add(s1)
                                    Exit For
                                End If
                            End With
                        Next

                    mehrfachauswahl += 1

                    Start.strFilterSparten += CStr(DaGr_Anzeige(2, zelle).Value)
                    Start.strFilterSpartenfürDruck = Start.strFilterSpartenfürDruck +
                                                     CStr(DaGr_Anzeige(2, zelle).Value) + " + "

                End If
            Next

        End With

        Filter_AK_setzen()
    End Sub


    ''' <summary>
    ''' Handler for btn_Serie_Leistungsnachweis. It does nothing but beep and show a message while
    ''' the best-disciplines grid on frm_Dateneingabe has no rows. Otherwise it marks the button,
    ''' clears flag_Startlisten, sets document code 5 and fills the series grid at once.
    ''' </summary>
    Private Sub btn_Serie_Schwimmnachweis_MouseUp(sender As Object, e As MouseEventArgs) _
                                                                Handles btn_Serie_Leistungsnachweis.MouseUp
        With Start.DSA

            ' Abbruch, wenn keine beste Disziplinen gespeichert sind
            '   2017-03-11
            If frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount = 0 Then
                Beep()
                MsgBox("Diese Funktion ist erst verfügbar," & vbLf &
                           "wenn Sie mindesten einmal in die ""Dateneingabe"" geschaltet haben.",
                           vbCritical, Start.strPI)
                Exit Sub
            End If

            btn_Serie_Leistungsnachweis.BackColor = Color.LightGreen

            flag_Startlisten = False
            Start.bySeriendruckDokumente = 5
            DaGr_Serie_füllen()

        End With
    End Sub


    ''' <summary>
    ''' Shared path for the datasheet button. The group box grp_Serie_Datensatz is handled only when
    ''' the year list index is 0 or 1. In that case it is repositioned by document code and shown
    ''' only when flag_Werte_nächstes_Jahr_vorhanden is True. For any other index it is hidden. The
    ''' series grid is filled in every case.
    ''' </summary>
    Private Sub Auswahl_drucke()

        If Start.zwListboxJahre_Index = 0 Or Start.zwListboxJahre_Index = 1 Then

            ' This check runs before the flag is read below, inside the same branch.
            Start.ClassDSA.Werte_nächstes_Jahr_vorhanden_prüfen()

            ' Codes 1 and 10 place the box at (305, 70) and code 6 at (305, 255). Any other code
            ' leaves its current position unchanged.
            Select Case Start.bySeriendruckDokumente
                Case 1, 10
                    grp_Serie_Datensatz.Location = New Point(305, 70)
                Case 6
                    grp_Serie_Datensatz.Location = New Point(305, 255)
            End Select

            If Start.flag_Werte_nächstes_Jahr_vorhanden = True Then
                grp_Serie_Datensatz.Visible = True
            Else
                grp_Serie_Datensatz.Visible = False
            End If

            flag_Startlisten = False
            Start.flag_blanko_Laufzettel = False
        Else
            grp_Serie_Datensatz.Visible = False
        End If

        DaGr_Serie_füllen()
    End Sub


    ''' <summary>
    ''' Sets document code 6, so Auswahl_drucke moves the group box to (305, 255) before filling.
    ''' </summary>
    Private Sub btn_Serie_Datensätze_MouseUp(sender As Object, e As MouseEventArgs) _
                                                    Handles btn_Serie_Datensätze.MouseUp

        btn_Serie_Datensätze.BackColor = Color.LightGreen

        Start.bySeriendruckDokumente = 6
        Auswahl_drucke()
    End Sub


    ''' <summary>
    ''' Landscape run sheet (code 1). Both run-sheet radio buttons are shown, enabled and unchecked,
    ''' and the grid is not filled here. The fill for codes 1 and 10 adds rows only for a checked
    ''' radio button, so the user must pick "normal" or "erw_LK" first.
    ''' </summary>
    Private Sub btn_Serie_Laufzettel_quer(sender As Object, e As MouseEventArgs) _
                                                  Handles btn_Serie_Laufzettel_A4_quer.MouseUp

        Me.btn_Serie_Laufzettel_A4_quer.BackColor = Color.LightGreen

        Start.bySeriendruckDokumente = 1
        rdb_LF_erw_LK.Visible = True
        rdb_LF_normal.Visible = True
        rdb_LF_erw_LK.Enabled = True
        rdb_LF_normal.Enabled = True
        rdb_LF_erw_LK.Checked = False
        rdb_LF_normal.Checked = False

        If Start.flag_Werte_nächstes_Jahr_vorhanden = True Then
            grp_Serie_Datensatz.Visible = True
        Else
            grp_Serie_Datensatz.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Same as the landscape handler except that it sets document code 10.
    ''' </summary>
    Private Sub btn_Serie_Laufzettel_hoch(sender As Object, e As MouseEventArgs) _
                                               Handles btn_Serie_Laufzettel_A4_hoch.MouseUp

        Me.btn_Serie_Laufzettel_A4_hoch.BackColor = Color.LightGreen

        Start.bySeriendruckDokumente = 10
        rdb_LF_erw_LK.Visible = True
        rdb_LF_normal.Visible = True
        rdb_LF_erw_LK.Enabled = True
        rdb_LF_normal.Enabled = True
        rdb_LF_erw_LK.Checked = False
        rdb_LF_normal.Checked = False

        If Start.flag_Werte_nächstes_Jahr_vorhanden = True Then
            grp_Serie_Datensatz.Visible = True
        Else
            grp_Serie_Datensatz.Visible = False
        End If

    End Sub


    Private Sub btn_Serie_Prüfkarten_MouseUp(sender As Object, e As MouseEventArgs) _
                                                    Handles btn_Serie_Prüfkarten.MouseUp
            ' When login is active, users without the super-user flag are refused before any
            ' control or the document code changes.
            If Start.Einstellungen.LogIn = True And Start.flag_Supernutzer = False Then
                MsgBox("Sie haben keine Berechtigung zur Erstellung" & Start.lf2 &
                       " - einer Urkundendatei" & vbLf &
                       " - Einzelprüfkarte" & vbLf &
                       " - Gruppenprüfkarte" & Start.lf2 &
                       "Wenden Sie sich an Ihren Programmadministrator.",
                       vbExclamation + vbOKOnly, Start.strPI)
                Exit Sub
            End If

        ' Both radio buttons start unchecked. The two check boxes take their state from the flags
        ' in Start.DSA, and code 2 is set, but the grid is not filled here.
        rdb_PK_erstellen.Checked = False
        rdb_PK_Orginal_drucken.Checked = False
        chk_PK_ohne_Tel_und_Mail_drucken.Checked = Start.DSA.flag_PK_ohne_TelundMail_drucken
        chk_PK_als_Laufzettel.Checked = Start.DSA.flag_PK_als_Laufzettel


        grp_Prüfkarten.Visible = True
        grp_Serie_Datensatz.Visible = False
        btn_Serie_Prüfkarten.BackColor = Color.LightGreen

        Start.bySeriendruckDokumente = 2
    End Sub


    ''' <summary>
    ''' Fills lst_Disziplinen_Bestenliste with the distinct discipline names that pass the GS gender
    ''' filter. The source depends on the mode and the year: the best-disciplines grid, the four
    ''' Disziplin fields, or the MK tables. In DSA mode each entry is then prefixed with a
    ''' three-digit count of grid rows for that discipline. The button is disabled and the list is
    ''' hidden while this runs.
    ''' </summary>
    Private Sub Disziplinen_Bestenliste_setzen()
        btn_Listenwählen.Enabled = False
        lst_Disziplinen_Bestenliste.Visible = False

        '  liste leeren
        lst_Disziplinen_Bestenliste.Items.Clear()

        ' 2018-07-31

        ' SpartenFilter zwischenspeichern
        Dim Sparten As String = Start.strFilterSparten
        ' Sparten starts as a copy of strFilterSparten but is only reused as a scratch variable.
        ' The filter in Start is not changed here.
        Dim Einlesen As New List(Of String)
        Dim empty As Boolean

        If Start.DSA.flag_DSA_Modus = True Then
            If Start.DSA.akt_Jahr > 2013 Then
                With frm_Dateneingabe.DaGr_beste_Disziplinen
                    ' The grid is filled on demand so the lookup below has rows to search.
                    If .Rows.Count = 0 Then frm_Dateneingabe.DaGr_Disziplinen_füllen()
                End With
                ' Each row of DaGr_Namen holds a record index in column 0. Records whose Nachname
                ' is "|" or that are blocked are skipped. Every grid row whose column 0 equals
                ' that index contributes its column 3 text.
                For zz = 0 To DaGr_Namen.RowCount - 1
                    Start.DS = CInt(DaGr_Namen(0, zz).Value)
                    If Start.Erwerber(Start.DS).Nachname <> "|" And Start.Erwerber(Start.DS).byGesperrt = 0 Then
                        With frm_Dateneingabe.DaGr_beste_Disziplinen
                            For i = 0 To .Rows.Count - 1
                                If Start.DS = CInt(.Item(0, i).Value) Then
                                    With Start.Sportwerte(Start.DS)
                                        ' Despite its name, empty = True means the record passes
                                        ' the gender filter. GS 2 passes every record, and GS 0 or
                                        ' 1 passes only a matching byGeschlecht. Any other GS
                                        ' value passes nothing.
                                        empty = False
                                        ' nach Geschlecht trennen
                                        Select Case GS
                                            Case 2
                                                empty = True
                                            Case 0
                                                If Start.Erwerber(Start.DS).byGeschlecht = 0 Then empty = True
                                            Case 1
                                                If Start.Erwerber(Start.DS).byGeschlecht = 1 Then empty = True
                                        End Select

                                        If empty = True Then
                                            Sparten = CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, i).Value)
                                            ' Contains is case-sensitive. Names containing
                                            ' "abzeichen" or "Deutsch" are left out, but
                                            ' "Abzeichen" with a capital A would stay.
                                            If Sparten.Contains("abzeichen") = False And _
                                               Sparten.Contains("Deutsch") = False Then
                                                Einlesen.Add(Sparten)
                                            End If
                                        End If
                                    End With
                                End If
                            Next
                        End With
                    End If
                Next
            Else ' vor 2014
                ' Before 2014, every record up to maxDimDaten is read, not only the rows of
                ' DaGr_Namen. Each of the four discipline fields is tested separately, so one
                ' record can contribute up to four names.
                For DS As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Sportwerte(DS)
                        If Start.Erwerber(DS).Nachname <> "|" And Start.Erwerber(DS).byGesperrt = 0 Then
                            empty = False
                            ' nach Geschlecht trennen
                            Select Case GS
                                Case 2
                                    empty = True
                                Case 0
                                    If Start.Erwerber(DS).byGeschlecht = 0 Then empty = True
                                Case 1
                                    If Start.Erwerber(DS).byGeschlecht = 1 Then empty = True
                            End Select

                            If empty = True Then
                                If .Disziplin1 <> "" And Not .Disziplin1.Contains("abzeichen") And _
                                                         Not .Disziplin1.Contains("Deutsch") Then _
                                                                Einlesen.Add(.Disziplin1)
                                If .Disziplin2 <> "" And Not .Disziplin2.Contains("abzeichen") And _
                                                         Not .Disziplin2.Contains("Deutsch") Then _
                                                                Einlesen.Add(.Disziplin2)
                                If .Disziplin3 <> "" And Not .Disziplin3.Contains("abzeichen") And _
                                                         Not .Disziplin3.Contains("Deutsch") Then _
                                                                Einlesen.Add(.Disziplin3)
                                If .Disziplin4 <> "" And Not .Disziplin4.Contains("abzeichen") And _
                                                         Not .Disziplin4.Contains("Deutsch") Then _
                                                                Einlesen.Add(.Disziplin4)
                            End If
                        End If
                    End With
                Next
            End If


        ElseIf Start.DSA.flag_BJS_Modus = True And Start.DSA.akt_Jahr >= 2016 Then
            ' For each listed record, slots 1 to byAnzahl_MK count only where strWerteMK holds a
            ' value, and the discipline name from strDisziplinMK is added. BJS mode is tested
            ' first, so when both flags are set this branch runs.
            For zz = 0 To DaGr_Namen.RowCount - 1
                Start.DS = CInt(DaGr_Namen(0, zz).Value)
                For MK = 1 To Start.byAnzahl_MK
                    If Start.strWerteMK(MK, Start.DS) <> "" Then
                        empty = False
                        ' nach Geschlecht trennen
                        Select Case GS
                            Case 2
                                empty = True
                            Case 0
                                If Start.Erwerber(Start.DS).byGeschlecht = 0 Then empty = True
                            Case 1
                                If Start.Erwerber(Start.DS).byGeschlecht = 1 Then empty = True
                        End Select
                        If empty = True Then
                            Einlesen.Add(Start.strDisziplinMK(MK, Start.DS))
                        End If
                    End If
                Next
            Next

        ElseIf Start.DSA.flag_MK_Modus = True And Start.DSA.akt_Jahr >= 2017 Then
            ' Same collection as the BJS branch, used for MK mode from 2017 on.
            For zz = 0 To DaGr_Namen.RowCount - 1
                Start.DS = CInt(DaGr_Namen(0, zz).Value)
                For MK = 1 To Start.byAnzahl_MK
                    If Start.strWerteMK(MK, Start.DS) <> "" Then
                        empty = False
                        ' nach Geschlecht trennen
                        Select Case GS
                            Case 2
                                empty = True
                            Case 0
                                If Start.Erwerber(Start.DS).byGeschlecht = 0 Then empty = True
                            Case 1
                                If Start.Erwerber(Start.DS).byGeschlecht = 1 Then empty = True
                        End Select
                        If empty = True Then
                            Einlesen.Add(Start.strDisziplinMK(MK, Start.DS))
                        End If
                    End If
                Next
            Next

        End If

        ' doublets löschen
        Einlesen = Start.ClassProgs.DeleteDoublicates(Einlesen)

        ' eintragen
        If Einlesen.Count > 0 Then
            ' Duplicates are already removed. Empty names are skipped here so the list box gets no
            ' blank lines.
            For Each element As String In Einlesen    ' 2017-03-11
                If element <> "" Then
                    lst_Disziplinen_Bestenliste.Items.Add(element)
                End If
            Next
        End If

        ' Disziplinliste auffüllen für filter
        Dim anz As Integer
        ' Holds indexes 0 to 100, which matches the list positions. The list must therefore not
        ' exceed 101 entries.
        Dim str_Einlesen(100) As String
        For ds1 = 0 To lst_Disziplinen_Bestenliste.Items.Count - 1
            anz = 0
            If lst_Disziplinen_Bestenliste.Items(ds1) <> "" Then
                Sparten = CStr(lst_Disziplinen_Bestenliste.Items(ds1))
                If Start.DSA.flag_DSA_Modus = True Then
                    ' Anzahl der Meldung pro Disziplin ermitteln
                    With frm_Dateneingabe.DaGr_beste_Disziplinen
                        For DS As Integer = 0 To .Rows.Count - 1
                            ' Counts every row of the best-disciplines grid with this discipline,
                            ' regardless of gender or of DaGr_Namen.
                            If .Item("xxxxDisziplin", DS).Value = Sparten Then
                                anz += 1
                            End If
                        Next
                    End With
                    ' A count of 7 for discipline "X" gives "007 - X". In the other modes the name
                    ' is written back unchanged.
                    str_Einlesen(ds1) = Format(anz, "000") & " - " & Sparten
                Else
                    str_Einlesen(ds1) = Sparten
                End If
            End If
        Next
        ' und Eintragen
        For i = 0 To lst_Disziplinen_Bestenliste.Items.Count - 1
            ' Items are replaced in place by index, so the order after duplicate removal is kept.
            lst_Disziplinen_Bestenliste.Items.Item(i) = str_Einlesen(i)
        Next

        lst_Disziplinen_Bestenliste.Visible = True
        tb_Auswertung_Bestenlisten_bisPLatz.Enabled = True

        ' Lets the list box repaint before the caller continues.
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Fills DaGr_Serie with the records from DaGr_Namen that match the current document code. The
    ''' grid holds the record index, "Nachname, Vorname" and a third, code-dependent value. The rows
    ''' are sorted, then the user is asked to choose a start name or to cancel. A code without a
    ''' Case below adds no rows and ends in the "keine Datensätze" message.
    ''' </summary>
    Private Sub DaGr_Serie_füllen()
        ' Runs first on every call, including the start-number path.
        DruckHandler_löschen()

        ' Code 16 selects by start-number range rather than by listed rows, so it returns here
        ' after its own fill.
        If Start.bySeriendruckDokumente = 16 Then
            DaGr_Serie_füllen_Startnummern()
            Exit Sub
        End If

        Name1 = ""
        Name2 = ""

        DaGr_Serie.Rows.Clear()

        Dim zelle As Integer
        Dim flag As Boolean

        With DaGr_Namen
            If .RowCount > 0 Then
                ' The grid stays hidden while rows are added, and DoEvents lets the form repaint
                ' once before the loop.
                DaGr_Serie.Visible = False
                Application.DoEvents()

                For zelle = 0 To .Rows.Count - 1
                    ' Column 0 of DaGr_Namen holds the record index. Flag is reset for each record
                    ' so that case 5 adds a record at most once.
                    Start.DS = CInt(DaGr_Namen(0, zelle).Value)
                    flag = False
                        Select Case Start.bySeriendruckDokumente
                            ' Laufzettel
                            '   2017-03-13
                            Case 1, 10
                                ' The default DateTime value, in short date format, is shown as a
                                ' blank instead of as a print date.
                                Dim s = Start.Erwerber(Start.DS).dtLaufzettelgedruckt.ToString("d")
                                If s = "01.01.0001" Then s = ""
                                If rdb_LF_normal.Checked = True Then
                                    DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                        Start.Erwerber(Start.DS).Vorname, s)
                                End If
                                ' The "erw_LK" choice keeps only records with intAlter above 17
                                ' and byBehindert 0. An age of 18 passes, but 17 does not.
                                If rdb_LF_erw_LK.Checked = True Then
                                    If Start.Erwerber(Start.DS).intAlter > 17 And
                                                         Start.Erwerber(Start.DS).byBehindert = 0 Then
                                        DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                         Start.Erwerber(Start.DS).Vorname, s)
                                    End If
                                End If

                                ' Prüfkarten , die noch nicht gedruckt sind
                                ' 2019-12-29
                            Case 2
                                ' Only records where the check-card, certificate-file and
                                ' certificate print dates are all still the default value.
                                If Start.Erwerber(Start.DS).dtPrüfkartegedruckt = Nothing And
                                    Start.Erwerber(Start.DS).dtUrkundendatei_geschrieben = Nothing And
                                    Start.Erwerber(Start.DS).dtUrkundegedruckt = Nothing Then
                                    DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                             Start.Erwerber(Start.DS).Vorname)
                                End If

                            ' Urkunden und Urkundendaten
                            '   2017-02-28
                            Case 3
                                ' On a Sportivationstag every listed record is taken. Otherwise
                                ' the certificate must be unprinted with byUrkunde 1, 2 or 3. For
                                ' NRW, FuncUrkundennummer_prüfen must also accept the certificate
                                ' number.
                                If Start.flag_Sportivationstag = True Then
                                    DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                     Start.Erwerber(Start.DS).Vorname)
                                Else
                                    If Start.Erwerber(Start.DS).dtUrkundegedruckt = Nothing And
                                                             Start.Erwerber(Start.DS).byUrkunde > 0 And
                                                             Start.Erwerber(Start.DS).byUrkunde < 4 Then
                                        ' 2017-03-15
                                        If Start.LSBNr = Start.LSB.NRW Then
                                            If Start.ClassDSA.FuncUrkundennummer_prüfen(Start.Erwerber(Start.DS).UrkNr) = True Then
                                                DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                                     Start.Erwerber(Start.DS).Vorname)
                                            End If
                                        Else
                                            DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                                     Start.Erwerber(Start.DS).Vorname)
                                        End If
                                    End If
                                End If
                            Case 5
                                ' The file is reopened for every record and read line by line. The
                                ' first ";"-separated field is compared with the record index, and
                                ' flag keeps a record from being added twice. A read or conversion
                                ' error ends reading for that record only, and Finally closes the
                                ' reader. A missing file adds nothing.
                                If File.Exists(Start.ProgVariablen.PfadDaten_besteDisziplinen) Then
                                    Dim sr As System.IO.StreamReader = Nothing
                                    sr = My.Computer.FileSystem.
                                        OpenTextFileReader(Start.ProgVariablen.PfadDaten_besteDisziplinen)
                                    Try
                                        Do While sr.EndOfStream = False
                                            Dim lineBestenliste As String = sr.ReadLine
                                            If lineBestenliste <> Nothing Then
                                                Dim data As String() = Split(lineBestenliste, ";")

                                                If (Start.DS = data(0)) And Not flag Then
                                                    DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname &
                                                                        ", " &
                                                                        Start.Erwerber(Start.DS).Vorname, "-")
                                                    flag = True
                                                End If
                                            End If
                                        Loop
                                    Catch Excep As Exception
                                    Finally
                                        sr.Close()
                                        sr.Dispose()
                                    End Try
                                End If

                                ' Datenblatt ( Dokumneten-Loader als Maßstab)
                                '   2020-10-10
                            Case 6, 11, 12
                                ' Codes 6, 11 and 12 take every listed record with no condition.
                                DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                         Start.Erwerber(Start.DS).Vorname)

                            Case 13
                                With Start.Erwerber(Start.DS)
                                    ' A record in the DSA group, with the date check box ticked,
                                    ' is added only if one of its four Abnahmedatum values equals
                                    ' the text box text exactly as a string. Any error leaves flag
                                    ' False. Other groups, and DSA records with the box unticked,
                                    ' are always added.
                                    If .Gruppe1 = "DSA" Then
                                        Dim w = tb_spezial_Datum_Sp_Werte.Text
                                        If chk_speziell_Datum_Sportwerte.Checked = True Then
                                            flag = False
                                            Try
                                                If Start.Sportwerte(Start.DS).Abnahmedatum1 = w Or
                                                                         Start.Sportwerte(Start.DS).Abnahmedatum2 = w Or
                                                                         Start.Sportwerte(Start.DS).Abnahmedatum3 = w Or
                                                                         Start.Sportwerte(Start.DS).Abnahmedatum4 = w Then

                                                    flag = True
                                                End If
                                            Catch ex As Exception
                                            End Try
                                            If flag = True Then
                                                DaGr_Serie.Rows.Add(Start.DS, .Nachname & ", " &
                                                                    .Vorname,
                                                                    .dtUrkundegedruckt)
                                            End If
                                        Else
                                            DaGr_Serie.Rows.Add(Start.DS, .Nachname & ", " &
                                                                    .Vorname,
                                                                    .dtUrkundegedruckt)
                                        End If
                                    Else
                                        DaGr_Serie.Rows.Add(Start.DS, .Nachname & ", " &
                                                    .Vorname,
                                                    .dtUrkundegedruckt)
                                    End If

                                End With

                            Case 14
                                With Start.Erwerber(Start.DS)
                                    ' Only records in the "KiLa" group whose run sheet has not
                                    ' been printed.
                                    If .dtLaufzettelgedruckt = Nothing And .Gruppe1 = "KiLa" Then
                                        DaGr_Serie.Rows.Add(Start.DS, .Nachname & ", " &
                                                                .Vorname,
                                                                .dtLaufzettelgedruckt)
                                    End If
                                End With

                            Case 15
                                With Start.Erwerber(Start.DS)
                                    ' Only records with bySchwimmnachweisOK 0. The print-date
                                    ' column is left blank.
                                    If .bySchwimmnachweisOK = 0 Then    ' = noch nicht gedruckt
                                        DaGr_Serie.Rows.Add(Start.DS, .Nachname & ", " &
                                                                    .Vorname,
                                                                    "")
                                    End If
                                End With

                            Case 17     ' MK-Urkunde
                                ' Code 17 adds rows only on a Sportivationstag and only for
                                ' records with total points above 0. Outside that day the list
                                ' stays empty.
                                If Start.flag_Sportivationstag = True Then
                                    If Start.int_BJS_GesamtPunkte(Start.DS) > 0 Then
                                        DaGr_Serie.Rows.Add(Start.DS, Start.Erwerber(Start.DS).Nachname & ", " &
                                                     Start.Erwerber(Start.DS).Vorname)
                                    End If
                                End If
                        End Select
                Next

            End If
        End With

        ' The code-16 path has already returned, so here the header reads "Datum" and the list is
        ' sorted by name.
        If Start.bySeriendruckDokumente = 16 Then
            DaGr_Serie.Columns(2).HeaderText = "StartNr"
            DaGr_Serie.Sort(DaGr_Serie.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        Else
            DaGr_Serie.Columns(2).HeaderText = "Datum"
            DaGr_Serie.Sort(DaGr_Serie.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        End If

        DaGr_Serie.Visible = True
        DaGr_Serie.BringToFront()
        Application.DoEvents()


        If DaGr_Serie.RowCount > 0 Then

            Dim strTitel As String = Start.strPI
            ' The first row is deselected so that no start name is chosen in advance.
            DaGr_Serie.Rows(0).Selected = False

            ' The dialog title depends on the document code. Codes without an entry keep strPI,
            ' and code 2 also depends on flag_PK_auf_Original.
            Select Case Start.bySeriendruckDokumente
                Case 1, 10
                    strTitel = "Laufzettel drucken"
                Case 2
                    If Start.flag_PK_auf_Original = True Then
                        strTitel = "Einzelprüfkarte auf Original PK drucken"
                    Else
                        strTitel = "Einzelprüfkarte auf SW-Grafik drucken"
                    End If
                Case 3
                    strTitel = "Urkunden drucken"
                Case 5
                    strTitel = "Leistungsnachweise drucken"
                Case 6
                    strTitel = "Datenblatt drucken"
                Case 13
                    strTitel = "Teilnehmerurkunde drucken"
                Case 14
                    strTitel = "DLV Kinder-Wertungskarte"
                Case 15 'schwimmnachweis
                    strTitel = "Vordruck Schwinnnachweis"
                Case 16
                    strTitel = "Startnummern drucken"
                Case 17     '2020-10-06
                    strTitel = "MK Urkunde drucken"
            End Select

            ' Cancel hides the grid and resets the list buttons. OK leaves the grid visible so the
            ' user can click a starting name.
            If MsgBox("Namen wählen, mit dem der Seriendruck beginnen soll.",
                    vbOKCancel + vbQuestion, strTitel) = vbCancel Then
                DaGr_Serie.Visible = False
                Reset_Schalter_Listenauswahl()
            End If
        Else
            ' An empty result resets the buttons at once, so nothing stays selected for printing.
            MsgBox("keine Datensätze entsprechen den Vorgaben.", vbInformation + vbOKOnly, Start.strPI)
            Reset_Schalter_Listenauswahl()
        End If

    End Sub


    ''' <summary>
    ''' Lists every record with an unprinted start number inside the range typed into the two text
    ''' boxes. The grid holds the start number in column 2 and is sorted by that column. After that
    ''' it asks for a start name, just as the main fill does.
    ''' </summary>
    Private Sub DaGr_Serie_füllen_Startnummern()

        ' 2019-05-20
        Name1 = ""
        Name2 = ""
        DaGr_Serie.Rows.Clear()

        Dim von As Integer
        Dim bis As Integer
        ' If either box does not hold a whole number, no row is added and the user gets the same
        ' "no matching records" message as for an empty result.
        If Not Integer.TryParse(tb_Startnummer_von.Text, von) Or
           Not Integer.TryParse(tb_Startnummer_bis.Text, bis) Then
            MsgBox("keine Datensätze entsprechen den Vorgaben.", vbInformation + vbOKOnly, Start.strPI)
            Reset_Schalter_Listenauswahl()
            Exit Sub
        End If

        ' Start.DS itself is the loop counter, so after the loop it holds maxDimDaten + 1.
        For Start.DS = 0 To Start.DSA.maxDimDaten
            With Start.Erwerber(Start.DS)
                If .Nachname <> "|" And .byGesperrt = 0 Then
                    ' Every record whose Nachname is not "|" and that is not blocked gets byaktiv
                    ' set to 1, even if its start number is outside the range.
                    .byaktiv = 1
                End If
                ' Records marked "|" or blocked are not listed, even with an unprinted start
                ' number in range.
                If .Nachname <> "|" And .byGesperrt = 0 And Start.Erwerber(Start.DS).flag_StartNr_Gedruckt = False Then
                    ' A start number of 0 or less is never listed, even when the "von" value is 0
                    ' or negative.
                    If Start.Erwerber(Start.DS).intStNr > 0 Then
                        ' Both text boxes were read as integers before the loop. The
                        ' range is inclusive: from 10 to 20 includes numbers 10 and 20.
                        If Start.Erwerber(Start.DS).intStNr >= von And
                            Start.Erwerber(Start.DS).intStNr <= bis Then

                            DaGr_Serie.Rows.Add(Start.DS, .Nachname & ", " &
                                                        .Vorname,
                                                        .intStNr)
                        End If
                    End If
                End If

            End With
        Next


        DaGr_Serie.Columns(2).HeaderText = "StartNr"
        DaGr_Serie.Sort(DaGr_Serie.Columns(2), System.ComponentModel.ListSortDirection.Ascending)


        DaGr_Serie.Visible = True
        DaGr_Serie.BringToFront()
        Application.DoEvents()


        If DaGr_Serie.RowCount > 0 Then

            ' No row is preselected, so the user must pick the starting name.
            DaGr_Serie.Rows(0).Selected = False


            ' The title here is always strPI. Cancel hides the grid and resets the list buttons.
            If MsgBox("Namen wählen, mit dem der Seriendruck beginnen soll.",
                    vbOKCancel + vbQuestion, Start.strPI) = vbCancel Then
                DaGr_Serie.Visible = False
                Reset_Schalter_Listenauswahl()
            End If
        Else
            ' Neither an empty range nor one whose numbers were all already printed leaves a grid
            ' row, and both end here with the buttons reset.
            MsgBox("keine Datensätze entsprechen den Vorgaben.", vbInformation + vbOKOnly, Start.strPI)
            Reset_Schalter_Listenauswahl()
        End If

    End Sub


End Class
