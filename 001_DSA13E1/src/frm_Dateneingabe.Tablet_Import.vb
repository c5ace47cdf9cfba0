' Imports one tablet app's CSV export into the in-memory athlete, performance and order tables,
' then saves those tables and reads them back. The work makes two passes over the same file. The
' first pass handles performance rows. It maps tablet-created athletes to local record numbers
' through Bezahltliste, creates new athletes where needed and writes better results into the four
' group slots or the best-disciplines grid. The second pass reads only the "bezahlt" rows and sets
' payment state, using the same Bezahltliste mapping. Three log files collect missing records,
' unknown disciplines and newly created athletes; each is shown on request or deleted when it is
' empty.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu handler that runs the whole import. Rows are split on ";". Column 0 is the record
    ''' number and column 1 is the discipline number or "bezahlt". Column 2 is the raw value or
    ''' payment date, column 3 the test date, and columns 4 and 5 the examiner and place. Columns 6
    ''' to 9 give surname, first name, birth date and sex for tablet-created athletes. The header
    ''' line is skipped by reading it into Jahr before each pass.
    ''' </summary>
    Private Sub VomTabletToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VomTabletToolStripMenuItem.Click
        Dim Nachricht As String
        Dim Antwort1, Antwort4 As DialogResult
        Dim Antwort3 As MsgBoxResult
        Dim DiszNr, I, k, n, zz, b, Z, aktDS, Ergebnis, Jahr, AnzahlneueDS, bz As Integer
        Dim byStufe As Byte
        Dim byGeschlecht As Byte
        Dim strPrüfer, AktDatum, strOrt, strdisziplin, strGeburt, strWert As String
        Dim flag_Gefunden, flag_Disziplin_erfüllt, flag_neueDS, z_doppeltDS As Boolean
        Dim str1() As String         'StringArray für Verarbeitung ausgelesener Zeilenwerte
        Dim Datei_selection As String
        Dim eingabeDatei As StreamReader
        Dim BDatei As StreamWriter
        Dim ProtDSdateiName As String
        Dim Protokolldatei_fehlendeDisziplin As StreamWriter
        Dim ProtDisdateiName As String
        Dim Protokolldatei_neueDS As StreamWriter
        Dim prtNeue_DS As String
        ' Each filled entry has the form "tabletNumber-localNumber", for example "9003-17". The
        ' second pass needs these entries to route payment rows for tablet-created athletes.
        Dim Bezahltliste() As String

        ' The import is refused entirely in the demo build, before any dialog, backup or file
        ' access.
        If Not flag_Vollversion Then
            MsgBox("Diese Funktion ist in der DEMO-Version" & lf2 &
                    "gesperrt.", vbOKOnly + vbExclamation, strPI)
            Exit Sub
        End If

        ' Group state is reset and a pending print action is triggered first, so the import starts
        ' from a neutral form state.
        Gruppen_Reset()
        If btn_Drucke.BackColor = Color.Green Then btn_Drucke.PerformClick()
        Nachricht = "Diese Funktion integriert Daten von einem Tablet" & vbLf &
            "mit der APP ""Sport-Ii"" in diesen Datenbestand." & lf2 &
            "wichtiger HINWEIS:" & vbLf &
            "Vor der Aktion wird eine Datensicherung angelegt," & vbLf &
            "um im Fehlerfall über eine Datenwiederherstellung sofort wieder den alten Datenbestand einlesen zu können." & lf2 &
            "Funktion fortsetzen?"
        ' The help button of this dialog opens topic "104" of the program's help file.
        Antwort1 = MessageBox.Show(Nachricht, strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "104")
        If Antwort1 = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' Cancelling the file dialog leaves the method before any backup or data change.
        Datei_selection = ""
        With OpenFileDialog1
            .CheckPathExists = True         'Fehlermeldung, wenn Pfad nicht vorhanden
            .FileName = ""                  'Dateiname anzeigen
            .Filter = "Rueckgabe_DSA-App*.csv|Rueckgabe_DSA-App*.csv" 'Dateiart, die eingelesen werden soll, hier nur die Excelgebilde
            .Multiselect = False            'Einzeldateiauswahl
            .Title = "Wählen Sie die Importdatei"  'Formulartitel
            .ValidateNames = True           'Prüfung ob der Dateiname im richtigen Dateinamenformat vorliegt
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Datei_selection = .FileName
            Else
                Exit Sub
            End If
        End With

        Nachricht = "Die Daten aus der Datei:" & lf2 & Datei_selection & lf2 & "integrieren?"
        Antwort3 = MsgBox(Nachricht, vbQuestion + vbYesNo, strPA)
        If Antwort3 = vbNo Then Exit Sub

        ' The backup is taken only after both confirmations, so every cancel path before this
        ' point leaves no backup and no change behind.
        ClassDSA.Datensicherung_anlegen("Integration DSA-App", 1)
        ' AktDatum holds a caption text, used as the title of the later dialogs, not a date.
        AktDatum = "Datenintegration DSA_App"
        strdisziplin = ""
        strPrüfer = ""
        strOrt = ""
        strGeburt = ""
        ' Starts with 101 slots and grows as mappings are added; the payment pass searches the
        ' filled ones.
        ReDim Bezahltliste(100)
        eingabeDatei = Nothing
        BDatei = Nothing
        ' All three logs are written to the data folder under fixed names, so each run overwrites
        ' the logs of the previous run.
        ProtDSdateiName = ProgVariablen.PfadDaten & "Protokoll DSA-App fehlende DS.txt"
        Protokolldatei_fehlendeDisziplin = Nothing
        ProtDisdateiName = ProgVariablen.PfadDaten & "Protokoll DSA-App fehlende Disziplin.txt"
        Protokolldatei_neueDS = Nothing
        prtNeue_DS = ProgVariablen.PfadDaten & "Protokoll DSA_App neue DS.txt"
        ' These counters live outside this method and are reset for each run. The local counters
        ' Ergebnis, I, Z and AnzahlneueDS start at 0.
        lgNeu = 0
        lgneueDisziplinen = 0 'Anzahl neu aufgenommener Disziplinen

        Try
            ' The second argument False truncates each log file on opening. The Finally block
            ' closes every writer that was actually opened.
            BDatei = My.Computer.FileSystem.OpenTextFileWriter(ProtDSdateiName, False, System.Text.Encoding.Default)
            Protokolldatei_fehlendeDisziplin = My.Computer.FileSystem.OpenTextFileWriter(ProtDisdateiName, False, System.Text.Encoding.Default)
            Protokolldatei_neueDS = My.Computer.FileSystem.OpenTextFileWriter(prtNeue_DS, False, System.Text.Encoding.Default)
            Protokolldatei_neueDS.WriteLine(" neue DS Datenintegration DSA-App am " & Date.Now)
            Protokolldatei_neueDS.WriteLine("")

            ' The export is read with the system default ANSI encoding, the same encoding the logs
            ' are written in.
            eingabeDatei = My.Computer.FileSystem.OpenTextFileReader(Datei_selection, System.Text.Encoding.Default) 'Der Pfad mit der CSV Datei aus OpenFileDialog1.FileName wird geöffnet
            Jahr = Val(eingabeDatei.ReadLine) 'Kopfdaten mit EXPORT.. JAHR einlesen
            ' Each row has its own Try. Any exception in a row ends the whole import through Exit
            ' Sub, not just that row.
            While Not eingabeDatei.EndOfStream
                Try
                    ' flag_Gefunden works inverted: it starts True for every row and becomes False
                    ' only when the discipline number is found in the table.
                    flag_Gefunden = True        'Flag, wenn Übereinstimmung gefunden wurde
                    flag_Disziplin_erfüllt = False
                    str1 = Split(eingabeDatei.ReadLine, ";")
                    ' The first pass stops at the first "bezahlt" row. The file is therefore
                    ' expected to list all performance rows first, and any performance row after a
                    ' payment row is never evaluated.
                    If str1(1) = "bezahlt" Then
                        Exit While
                    End If
                    ' CInt throws on a non-numeric record number, which lands in the row-level
                    ' Catch and ends the import.
                    aktDS = CInt(str1(0))  'DS aus Array holen
                    ' Numbers above 9000 identify athletes created on the tablet that have no
                    ' local record number yet.
                    If aktDS > 9000 Then       'wenn DS neu angelegt wird
                        ' bz is the count of mappings stored so far, and the search also visits
                        ' slot bz itself.
                        For k = 0 To bz           'Durchlauf durch neu angelegte DS
                            flag_neueDS = False
                            ' Val reads only the leading digits, so "9003-17" yields 9003. On a
                            ' match, aktDS becomes 17 and later rows of the same tablet athlete
                            ' reuse that record without asking again.
                            If Val(Bezahltliste(k)) = CInt(str1(0)) Then
                                aktDS = CInt(Split(Bezahltliste(k), "-")(1))   'neue DS übernehmen
                                flag_neueDS = True      'Flag, wenn neue DS gefunden wurde
                                Exit For
                            End If
                        Next
                        If Not flag_neueDS Then     'wenn neue DS noch nicht angelegt wurde
                            ' The array grows by one slot at a time. With the initial bounds 0 to
                            ' 100, bz reaching 100 resizes it to 0 to 101, so slot bz always
                            ' exists before it is written.
                            If bz >= UBound(Bezahltliste) Then ReDim Preserve Bezahltliste(bz + 1)
                            ' z_doppeltDS stays True, meaning "create a new record", unless the
                            ' user chooses an existing matching athlete below.
                            z_doppeltDS = True
                            For n = 0 To DSA.maxDimDaten
                                With Erwerber(n)
                                    ' The sex code is 1 for "M" in either case and 0 for anything
                                    ' else. It is recomputed for each compared record.
                                    byGeschlecht = 0
                                    If UCase(str1(9)) = "M" Then
                                        byGeschlecht = 1
                                    End If
                                    ' The match compares the concatenated text of surname, first
                                    ' name, birth date and sex code against the same fields from
                                    ' the row.
                                    If .Nachname & .Vorname & .dtGeburt & .byGeschlecht = str1(6) & str1(7) & str1(8) & byGeschlecht Then
                                        Beep()
                                        ' The default button is "No", which reuses the existing
                                        ' record and stores its mapping. Answering "Yes" keeps
                                        ' scanning, so a later match can still be chosen; if none
                                        ' is chosen, a new record is created.
                                        If MessageBox.Show("Der Erwerber/in:" & lf2 & .Nachname & ", " & .Vorname & " geb: " & .dtGeburt & lf2 & "ist bereits vorhanden." & lf2 & "Trotzdem neu anlegen?", AktDatum, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                                            Bezahltliste(bz) = str1(0) & "-" & n
                                            bz = bz + 1
                                            aktDS = n
                                            z_doppeltDS = False
                                            Exit For
                                        End If
                                    End If
                                End With
                            Next
                            ' A new athlete goes into the first free slot, scanning from index 0
                            ' upward.
                            If z_doppeltDS Then
                                For zz = 0 To DSA.maxDimDaten
                                    With Erwerber(zz)
                                        ' A slot counts as free when its surname is the marker "|"
                                        ' and it is not flagged as deleted.
                                        If .Nachname = "|" And .Flag_DS_gelöscht = False Then
                                            ' Defaults are set first, so every field not assigned
                                            ' here keeps its default value.
                                            ClassDSA.Erwerber_Default_setzen(zz)
                                            .Nachname = str1(6)
                                            .Vorname = str1(7)
                                            .dtGeburt = CDate(str1(8))
                                            .Bemerkung = "neuer DS aus DSA-App"
                                            ' The age comes from the birth year at position 6 of
                                            ' the date text. For example, "14.03.2010" gives
                                            ' "2010", so with akt_Jahr 2024 the age is 14.
                                            .intAlter = DSA.akt_Jahr - CInt(str1(8).Substring(6))
                                            ' The age class is derived from the age first. The
                                            ' class string then combines that class with the sex
                                            ' code set just below, so this order must be kept.
                                            .byAK = ClassDSA.ByAK_feststellen(.intAlter)                 'Altersklasse feststellen 
                                            .byGeschlecht = 0
                                            If UCase(str1(9)) = "M" Then
                                                .byGeschlecht = 1
                                            End If
                                            .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)          'Geschlecht hinzufügen
                                            ' Each created athlete gets one log line with its
                                            ' local number. This is the protocol offered to the
                                            ' user at the end.
                                            Protokolldatei_neueDS.WriteLine("Neu: DS Nr.: " & zz & " " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                                            ' The mapping is stored at slot bz before bz is
                                            ' incremented.
                                            Bezahltliste(bz) = str1(0) & "-" & zz
                                            ' New records are marked active right away, so they
                                            ' take part in the same run's processing.
                                            .byaktiv = 1
                                            AnzahlneueDS = AnzahlneueDS + 1
                                            bz = bz + 1
                                            aktDS = zz

                                            Exit For
                                        End If
                                    End With
                                Next
                            End If
                        End If
                    End If
                    ' From here aktDS is a local record number, either original or mapped. A
                    ' record whose surname is "|" is treated as missing and logged instead of
                    ' processed.
                    With Erwerber(aktDS)           'Daten aus Datensatz "DS" an Bezugsdatei holen
                        If .Nachname <> "|" Then
                            DiszNr = CInt(str1(1))
                            ' Despite its name, strGeburt holds the first six characters of the
                            ' test date. For example, "14.06.2024" becomes "14.06.", and the
                            ' current year is appended wherever a full date is needed.
                            strGeburt = str1(3).Substring(0, 6)
                            strPrüfer = str1(4)
                            strOrt = str1(5)
                            ' The discipline name is looked up from the current row's number.
                            If Disziplinname_suchen(DiszNr).Contains("Schw") And DSA.Schwimmort <> "" Then
                                strOrt = DSA.Schwimmort
                            End If
                            ' If no place is left after that, the customer's own town is used.
                            If strOrt = "" Then              'wenn kein Ort angegeben ist
                                strOrt = Kundendaten.Ort     'Kundenort eintragen
                            End If
                            ' Association badges use number ranges 150–199, 250–299, 350–399 and
                            ' 450–499. These map to groups 1 to 4 and pass the unconverted tablet
                            ' value.
                            Select Case DiszNr       'Verbandsabzeichen aufnehmen
                                Case 150 To 199
                                    App_Import_Verbandabzeichen_setzen(aktDS, 1, DiszNr, strPrüfer, strGeburt, strOrt, str1(2))
                                Case 250 To 299
                                    App_Import_Verbandabzeichen_setzen(aktDS, 2, DiszNr, strPrüfer, strGeburt, strOrt, str1(2))
                                Case 350 To 399
                                    App_Import_Verbandabzeichen_setzen(aktDS, 3, DiszNr, strPrüfer, strGeburt, strOrt, str1(2))
                                Case 450 To 499
                                    App_Import_Verbandabzeichen_setzen(aktDS, 4, DiszNr, strPrüfer, strGeburt, strOrt, str1(2))
                            End Select
                            ' The discipline is searched in row 2 of the number and name tables,
                            ' entries 0 to 80. A number that is not found leaves flag_Gefunden
                            ' True and leads to the missing-discipline log.
                            For k = 0 To 80     'Disziplinnummer aus Disziplinliste suchen
                                If intDisziplinNr(2, k) = DiszNr Then
                                    strdisziplin = strSportDisziplin(2, k)
                                    ' DS is set to the current record before the setup call. The
                                    ' grid searches below match column 0 against DS.
                                    DS = aktDS
                                    ' BJS_Gruppe and strBronze, which are read below, are not
                                    ' assigned anywhere in this method. The code reads them only
                                    ' after this call.
                                    ClassDSA.Daten_Disziplin_setzen(strdisziplin)
                                    flag_Gefunden = False
                                    Exit For
                                End If
                            Next
                            If Not flag_Gefunden Then
                                ' Ergebnis counts every row with a known discipline, even when
                                ' strBronze later skips the evaluation.
                                Ergebnis = Ergebnis + 1
                                ' The tablet value is converted into the program's value format
                                ' before any comparison or storage.
                                strWert = ClassDSA.FuncWerteTabletnachDSAwandeln(str1(2), textformat)
                                ' When strBronze is "x", no slot or grid change happens.
                                ' flag_Disziplin_erfüllt stays False, so the change stamp is not
                                ' touched either.
                                If strBronze <> "x" Then
                                    With Sportwerte(aktDS)
                                        ' The operator decides the comparison direction. With ">",
                                        ' the new value wins when FuncWerte_vergleichen returns a
                                        ' positive result; with "<", it wins when the result is
                                        ' negative.
                                        strOperator = ClassDSA.FuncstrOperator_finden(strdisziplin)
                                        ' BJS_Gruppe selects one of the four slots. Any other
                                        ' value makes no change to the performance data.
                                        Select Case BJS_Gruppe
                                            Case 1
                                                ' The slot is overwritten when it is empty or when
                                                ' the new value reaches a higher level, whatever the
                                                ' discipline. For example, a stored level of 1 and a
                                                ' new level of 2 always replace the slot. Only at
                                                ' equal or lower level does the operator comparison
                                                ' decide, and only for the same discipline.
                                                If .Disziplin1 = "" Then flag_Disziplin_erfüllt = True
                                                If .Disziplin1 <> "" Then
                                                    If .byStufe1 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert) Then flag_Disziplin_erfüllt = True
                                                End If
                                                If .Disziplin1 = strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    Select Case strOperator        'Operator suchen
                                                        Case ">"
                                                            If FuncWerte_vergleichen(strWert, .Wert1) > 0 Then flag_Disziplin_erfüllt = True
                                                        Case "<"
                                                            If FuncWerte_vergleichen(strWert, .Wert1) < 0 Then flag_Disziplin_erfüllt = True
                                                    End Select
                                                End If
                                                ' The stored level is recalculated from strWert, so
                                                ' slot value and level always come from the same
                                                ' value.
                                                If flag_Disziplin_erfüllt Then
                                                    'Disziplin eintragen
                                                    lgNeu += 1
                                                    .Disziplin1 = strdisziplin
                                                    .Wert1 = strWert
                                                    .byStufe1 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    .Prüfer1 = strPrüfer
                                                    .Abnahmedatum1 = strGeburt
                                                    .AbnahmeOrt1 = strOrt
                                                    ' The certificate check runs after every slot field
                                                    ' is written, so it sees the complete new entry.
                                                    Urkunde_prüfen(aktDS)

                                                    ' The examiner combo box shows the last examiner
                                                    ' taken over, and the accepted slot is saved
                                                    ' immediately.
                                                    cbo_Prüfer.Text = strPrüfer
                                                    abgelegte_Disziplinen_speichern(BJS_Gruppe, aktDS)
                                                End If
                                                'Datengrid mit in bester Disziplin auf neuen Wert prüfen
                                                If .Disziplin1 <> strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    flag_Disziplin_gefunden = False
                                                    byStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)

                                                    ' Grid columns: 0 record, 1 group, 2 certificate
                                                    ' level text, 3 discipline, 4 value, 5 date, 6
                                                    ' examiner, 7 place. The match needs both the
                                                    ' discipline and the record number.
                                                    For k = 0 To (DaGr_beste_Disziplinen.RowCount - 1)
                                                        If CStr(DaGr_beste_Disziplinen.Item(3, k).Value) = strdisziplin And CInt(DaGr_beste_Disziplinen.Item(0, k).Value) = DS Then
                                                            flag_Disziplin_gefunden = True  'DS und Disziplin sind schon vorhanden
                                                            Select Case strOperator        'Operator suchen
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) > 0 Then flag_Disziplin_erfüllt = True
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) < 0 Then flag_Disziplin_erfüllt = True
                                                            End Select

                                                            ' An existing grid row is only updated when the new
                                                            ' value is better by the operator. Its group column
                                                            ' is left unchanged.
                                                            If flag_Disziplin_erfüllt Then      'wenn Disziplin nach Datenquelle besser ist, dann neu eintragen
                                                                DaGr_beste_Disziplinen.Item(2, k).Value = strUrkunde(byStufe)
                                                                DaGr_beste_Disziplinen.Item(4, k).Value = strWert
                                                                DaGr_beste_Disziplinen.Item(5, k).Value = strGeburt
                                                                DaGr_beste_Disziplinen.Item(6, k).Value = strPrüfer
                                                                DaGr_beste_Disziplinen.Item(7, k).Value = strOrt
                                                                ' DoEvents lets the grid repaint during long
                                                                ' imports.
                                                                Application.DoEvents()
                                                            End If
                                                        End If
                                                    Next
                                                    ' With no matching grid row, a new one is added. The
                                                    ' flag is set so that the athlete's change stamp is
                                                    ' updated below.
                                                    If Not flag_Disziplin_gefunden Then            'wenn das Blatt nicht vorhanden war, neues Blatt anlegen
                                                        DaGr_beste_Disziplinen.Rows.Add(DS, BJS_Gruppe, strUrkunde(byStufe), strdisziplin, strWert, strGeburt, strPrüfer, strOrt)
                                                        lgneueDisziplinen += 1       'Zähler
                                                        flag_Disziplin_erfüllt = True
                                                        'Schwimmnachweis eintragen
                                                        If strdisziplin.Contains("Schwimmen") And byStufe > 0 Then     'wenn die Bronzeurkunde erreicht wurde..
                                                            Erwerber(aktDS).Schwimmnachweis_Art = "DSA*" & strdisziplin & "*" & strWert & "*" & strPrüfer 'Schwimmnachweis Vermerk
                                                            Erwerber(aktDS).bySchwimmnachweisOK = 1
                                                            Erwerber(aktDS).dtSchwimmnachweis_am = CDate(strGeburt & DSA.akt_Jahr)
                                                            ' The athlete table is saved immediately here, in
                                                            ' addition to the save at the end of the import.
                                                            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                                                        End If
                                                    End If
                                                End If
                                                ' Only groups 1 and 3 run the swimming-proof check
                                                ' after processing, based on the discipline now in
                                                ' the slot.
                                                If .Disziplin1.Contains("Schwimmen") Then   'wenn Schwimmdisziplin erledigt..
                                                    Schwimmnachweis_prüfen()
                                                End If

                                            ' Group 2 follows the same rules as group 1 but sets
                                            ' no swimming proof and runs no swimming check.
                                            Case 2
                                                If .Disziplin2 = "" Then flag_Disziplin_erfüllt = True
                                                If .Disziplin2 <> "" Then
                                                    If .byStufe2 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert) Then flag_Disziplin_erfüllt = True
                                                End If
                                                If .Disziplin2 = strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    Select Case strOperator        'Operator suchen
                                                        Case ">"
                                                            If FuncWerte_vergleichen(strWert, .Wert2) > 0 Then flag_Disziplin_erfüllt = True
                                                        Case "<"
                                                            If FuncWerte_vergleichen(strWert, .Wert2) < 0 Then flag_Disziplin_erfüllt = True
                                                    End Select
                                                End If
                                                If flag_Disziplin_erfüllt Then
                                                    'Disziplin eintragen
                                                    lgNeu += 1
                                                    .Disziplin2 = strdisziplin
                                                    .Wert2 = strWert
                                                    .byStufe2 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    .Prüfer2 = strPrüfer
                                                    .Abnahmedatum2 = strGeburt
                                                    .AbnahmeOrt2 = strOrt
                                                    Urkunde_prüfen(aktDS)

                                                    cbo_Prüfer.Text = strPrüfer
                                                    abgelegte_Disziplinen_speichern(BJS_Gruppe, aktDS)
                                                End If
                                                'Datengrid mit in bester Disziplin auf neuen Wert prüfen
                                                If .Disziplin2 <> strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    flag_Disziplin_gefunden = False
                                                    byStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    For k = 0 To (DaGr_beste_Disziplinen.RowCount - 1)
                                                        If CStr(DaGr_beste_Disziplinen.Item(3, k).Value) = strdisziplin And CInt(DaGr_beste_Disziplinen.Item(0, k).Value) = DS Then
                                                            flag_Disziplin_gefunden = True  'DS und Disziplin sind schon vorhanden
                                                            Select Case strOperator        'Operator suchen
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) > 0 Then flag_Disziplin_erfüllt = True
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) < 0 Then flag_Disziplin_erfüllt = True
                                                            End Select

                                                            If flag_Disziplin_erfüllt Then      'wenn Disziplin nach Datenquelle besser ist, dann neu eintragen
                                                                DaGr_beste_Disziplinen.Item(2, k).Value = strUrkunde(byStufe)
                                                                DaGr_beste_Disziplinen.Item(4, k).Value = strWert
                                                                DaGr_beste_Disziplinen.Item(5, k).Value = strGeburt
                                                                DaGr_beste_Disziplinen.Item(6, k).Value = strPrüfer
                                                                DaGr_beste_Disziplinen.Item(7, k).Value = strOrt
                                                                Application.DoEvents()
                                                            End If
                                                        End If
                                                    Next
                                                    If Not flag_Disziplin_gefunden Then            'wenn das Blatt nicht vorhanden war, neues Blatt anlegen
                                                        DaGr_beste_Disziplinen.Rows.Add(aktDS, BJS_Gruppe, strUrkunde(byStufe), strdisziplin, strWert, strGeburt, strPrüfer, strOrt)
                                                        lgneueDisziplinen += 1       'Zähler
                                                        flag_Disziplin_erfüllt = True
                                                    End If
                                                End If
                                            ' Group 3 follows the same rules as group 1, including
                                            ' the swimming proof for new grid rows and the final
                                            ' swimming check.
                                            Case 3
                                                If .Disziplin3 = "" Then flag_Disziplin_erfüllt = True
                                                If .Disziplin3 <> "" Then
                                                    If .byStufe3 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert) Then flag_Disziplin_erfüllt = True
                                                End If
                                                If .Disziplin3 = strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    Select Case strOperator        'Operator suchen
                                                        Case ">"
                                                            If FuncWerte_vergleichen(strWert, .Wert3) > 0 Then flag_Disziplin_erfüllt = True
                                                        Case "<"
                                                            If FuncWerte_vergleichen(strWert, .Wert3) < 0 Then flag_Disziplin_erfüllt = True
                                                    End Select
                                                End If
                                                If flag_Disziplin_erfüllt Then
                                                    'Disziplin eintragen
                                                    lgNeu += 1
                                                    .Disziplin3 = strdisziplin
                                                    .Wert3 = strWert
                                                    .byStufe3 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    .Prüfer3 = strPrüfer
                                                    .Abnahmedatum3 = strGeburt
                                                    .AbnahmeOrt3 = strOrt
                                                    Urkunde_prüfen(aktDS)

                                                    cbo_Prüfer.Text = strPrüfer
                                                    abgelegte_Disziplinen_speichern(BJS_Gruppe, aktDS)
                                                End If
                                                'Datengrid mit in bester Disziplin auf neuen Wert prüfen
                                                If .Disziplin3 <> strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    flag_Disziplin_gefunden = False
                                                    byStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    For k = 0 To (DaGr_beste_Disziplinen.RowCount - 1)
                                                        If CStr(DaGr_beste_Disziplinen.Item(3, k).Value) = strdisziplin And CInt(DaGr_beste_Disziplinen.Item(0, k).Value) = DS Then
                                                            flag_Disziplin_gefunden = True  'DS und Disziplin sind schon vorhanden
                                                            Select Case strOperator        'Operator suchen
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) > 0 Then flag_Disziplin_erfüllt = True
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) < 0 Then flag_Disziplin_erfüllt = True
                                                            End Select

                                                            If flag_Disziplin_erfüllt Then      'wenn Disziplin nach Datenquelle besser ist, dann neu eintragen
                                                                DaGr_beste_Disziplinen.Item(2, k).Value = strUrkunde(byStufe)
                                                                DaGr_beste_Disziplinen.Item(4, k).Value = strWert
                                                                DaGr_beste_Disziplinen.Item(5, k).Value = strGeburt
                                                                DaGr_beste_Disziplinen.Item(6, k).Value = strPrüfer
                                                                DaGr_beste_Disziplinen.Item(7, k).Value = strOrt
                                                                Application.DoEvents()
                                                            End If
                                                        End If
                                                    Next
                                                    If Not flag_Disziplin_gefunden Then            'wenn das Blatt nicht vorhanden war, neues Blatt anlegen
                                                        DaGr_beste_Disziplinen.Rows.Add(aktDS, BJS_Gruppe, strUrkunde(byStufe), strdisziplin, strWert, strGeburt, strPrüfer, strOrt)
                                                        lgneueDisziplinen += 1       'Zähler
                                                        flag_Disziplin_erfüllt = True
                                                        If strdisziplin.Contains("Schwimmen") And byStufe > 0 Then     'Schwimmnachweis eintragen
                                                            Erwerber(aktDS).Schwimmnachweis_Art = "DSA*" & strdisziplin & "*" & strWert & "*" & strPrüfer 'Schwimmnachweis Vermerk
                                                            Erwerber(aktDS).bySchwimmnachweisOK = 1
                                                            Erwerber(aktDS).dtSchwimmnachweis_am = CDate(strGeburt & DSA.akt_Jahr)
                                                            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                                                        End If
                                                    End If
                                                End If
                                                If .Disziplin3.Contains("Schwimmen") Then
                                                    Schwimmnachweis_prüfen()

                                                End If


                                            ' Group 4 follows the same rules as group 2, with no
                                            ' swimming handling.
                                            Case 4
                                                If .Disziplin4 = "" Then flag_Disziplin_erfüllt = True
                                                If .Disziplin4 <> "" Then
                                                    If .byStufe4 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert) Then flag_Disziplin_erfüllt = True
                                                End If
                                                If .Disziplin4 = strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    Select Case strOperator        'Operator suchen
                                                        Case ">"
                                                            If FuncWerte_vergleichen(strWert, .Wert4) > 0 Then flag_Disziplin_erfüllt = True
                                                        Case "<"
                                                            If FuncWerte_vergleichen(strWert, .Wert4) < 0 Then flag_Disziplin_erfüllt = True
                                                    End Select
                                                End If
                                                If flag_Disziplin_erfüllt Then
                                                    'Disziplin eintragen
                                                    lgNeu += 1
                                                    .Disziplin4 = strdisziplin
                                                    .Wert4 = strWert
                                                    .byStufe4 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    .Prüfer4 = strPrüfer
                                                    .Abnahmedatum4 = strGeburt
                                                    .AbnahmeOrt4 = strOrt
                                                    Urkunde_prüfen(aktDS)

                                                    cbo_Prüfer.Text = strPrüfer
                                                    abgelegte_Disziplinen_speichern(BJS_Gruppe, aktDS)
                                                End If
                                                'Datengrid mit in bester Disziplin auf neuen Wert prüfen
                                                If .Disziplin4 <> strdisziplin And Not flag_Disziplin_erfüllt Then
                                                    flag_Disziplin_gefunden = False
                                                    byStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)
                                                    For k = 0 To (DaGr_beste_Disziplinen.RowCount - 1)
                                                        If CStr(DaGr_beste_Disziplinen.Item(3, k).Value) = strdisziplin And CInt(DaGr_beste_Disziplinen.Item(0, k).Value) = DS Then
                                                            flag_Disziplin_gefunden = True  'DS und Disziplin sind schon vorhanden
                                                            Select Case strOperator        'Operator suchen
                                                                Case ">"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) > 0 Then flag_Disziplin_erfüllt = True
                                                                Case "<"
                                                                    If FuncWerte_vergleichen(strWert, DaGr_beste_Disziplinen.Item(4, k).Value.ToString) < 0 Then flag_Disziplin_erfüllt = True
                                                            End Select

                                                            If flag_Disziplin_erfüllt Then      'wenn Disziplin nach Datenquelle besser ist, dann neu eintragen
                                                                DaGr_beste_Disziplinen.Item(2, k).Value = strUrkunde(byStufe)
                                                                DaGr_beste_Disziplinen.Item(4, k).Value = strWert
                                                                DaGr_beste_Disziplinen.Item(5, k).Value = strGeburt
                                                                DaGr_beste_Disziplinen.Item(6, k).Value = strPrüfer
                                                                DaGr_beste_Disziplinen.Item(7, k).Value = strOrt
                                                                Application.DoEvents()
                                                            End If
                                                        End If
                                                    Next
                                                    If Not flag_Disziplin_gefunden Then            'wenn das Blatt nicht vorhanden war, neues Blatt anlegen
                                                        DaGr_beste_Disziplinen.Rows.Add(DS, BJS_Gruppe, strUrkunde(byStufe), strdisziplin, strWert, strGeburt, strPrüfer, strOrt)
                                                        lgneueDisziplinen += 1       'Zähler
                                                        flag_Disziplin_erfüllt = True
                                                    End If
                                                End If
                                        End Select

                                        ' Any accepted slot or grid change stamps the athlete with
                                        ' the current time and the logged-in user.
                                        If flag_Disziplin_erfüllt Then
                                            Erwerber(aktDS).dtÄnderung = Date.Now         'wenn übergeben, auch Datum ändern
                                            Erwerber(aktDS).Nutzer = strLoginNutzer
                                        End If
                                    End With
                                Else
                                    ' Unknown discipline numbers are logged once per row, so a
                                    ' number used in several rows appears several times.
                                    Protokolldatei_fehlendeDisziplin.WriteLine("Disziplin Nr.: " & DiszNr & " gibt es nicht im Datenbestand")
                                    I = I + 1
                                End If
                            End If
                        Else
                            ' Rows for empty record slots are logged and skipped. Z drives the
                            ' prompt at the end.
                            BDatei.WriteLine("DS Nr.: " & aktDS & " gibt es nicht im Datenbestand")
                            Z = Z + 1
                        End If
                    End With
                Catch ex As Exception
                    ' Exit Sub inside the outer Try still runs the Finally block, so the files are
                    ' closed. The save, reload and summary steps below are skipped, and the backup
                    ' taken earlier remains available.
                    Dim Msg As String
                    Msg = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
                    Beep()
                    MsgBox(Msg, vbCritical, "Fehler in Daten DSA-App einlesen...")
                    Exit Sub
                End Try
            End While

            ' The logs and the input are closed here, before the input file is opened again for
            ' the second pass.
            Protokolldatei_fehlendeDisziplin.Close()
            BDatei.Close()
            Protokolldatei_neueDS.Close()
            eingabeDatei.Close()
            '===================================================
            'jetzt alle Bezahltdaten einlesen
            '===================================================
            eingabeDatei = My.Computer.FileSystem.OpenTextFileReader(Datei_selection, System.Text.Encoding.Default) 'Der Pfad mit der CSV Datei aus OpenFileDialog1.FileName wird geöffnet
            Jahr = Val(eingabeDatei.ReadLine) 'Kopfdaten mit EXPORT.. JAHR einlesen
            While Not eingabeDatei.EndOfStream

                ' Column 0 is converted for every row, not only payment rows, so every row needs a
                ' numeric record number here as well.
                str1 = Split(eingabeDatei.ReadLine, ";")
                aktDS = CInt(str1(0))
                If str1(1) = "bezahlt" Then
                    If aktDS > 9000 Then
                        ' Only the filled slots 0 to bz-1 are searched. The tablet number is
                        ' compared numerically against the part before "-".
                        For b = 0 To bz - 1
                            Dim str2() As String
                            str2 = Split(Bezahltliste(b), "-")
                            If CDbl(str2(0)) = aktDS Then
                                aktDS = CInt(str2(1))
                                Exit For
                            End If
                        Next
                        ' A tablet athlete that never got a local record in the first pass has no
                        ' mapping, and its payment row is ignored.
                        If aktDS > 9000 Then Continue While
                    End If
                    ' "-" in column 2 means unpaid. The date is reset to 01.01.0001, the smallest
                    ' date value, and both paid flags are cleared.
                    If str1(2) = "-" Then
                        Erwerber(aktDS).flag_bezahlt = False
                        Bestellungen(aktDS).dtBezahltam = CDate("01.01.0001")
                        Bestellungen(aktDS).Bezahlt = False
                    Else
                        Erwerber(aktDS).flag_bezahlt = True
                        ' Otherwise column 2 must be a date text that CDate accepts. A failure
                        ' ends up in the outer Catch.
                        Bestellungen(aktDS).dtBezahltam = CDate(str1(2))
                        Bestellungen(aktDS).Bezahlt = True
                    End If
                End If

            End While

            '=========================================
        Catch ex As Exception
            ' Unlike the row-level handler, this Catch does not leave the method, so saving and
            ' reloading below still run with whatever was changed so far.
            Dim Msg As String
            Msg = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
            Beep()
            MsgBox(Msg, vbCritical, "Fehler...")
        Finally
            ' The readers and writers may already be closed by the explicit calls above. Closing
            ' them a second time has no further effect.
            If eingabeDatei IsNot Nothing Then eingabeDatei.Close()
            If BDatei IsNot Nothing Then BDatei.Close()
            If Protokolldatei_fehlendeDisziplin IsNot Nothing Then Protokolldatei_fehlendeDisziplin.Close()
            If Protokolldatei_neueDS IsNot Nothing Then Protokolldatei_neueDS.Close()
        End Try
        ' Each table is saved and then read back at once, so the in-memory data matches what was
        ' written to disk.
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)          'Sportwertedatei speichern...
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)           'Sportwertedatei einlesen...
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)            'Erwerberdatei speichern...
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)             'Erwerberdatei einlesen...
        ' AnzahlneueDS counts only records created in this run. When none were created, the new-record log
        ' is deleted.
        If AnzahlneueDS > 0 Then
            ' Created athletes only have the fields set during import, which is why the user is
            ' told they still need editing.
            Antwort4 = MessageBox.Show("Es sind " & AnzahlneueDS & " neue Erwerber/innen übernommen worden" & lf2 &
                                       "Diese müssen noch bearbeitet werden." & lf2 & "Protokoll anzeigen?",
                                       AktDatum, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Antwort4 = System.Windows.Forms.DialogResult.Yes Then
                ' The protocol is opened with Notepad at a fixed Windows path.
                ClassProgs.OpenDocument(prtNeue_DS, "C:\Windows\Notepad.exe")
            End If
        Else
            If System.IO.File.Exists(prtNeue_DS) Then System.IO.File.Delete(prtNeue_DS)
        End If


        ' Z counts rows that pointed at an empty record slot. With none, the empty log file is
        ' removed.
        If Z > 0 Then
            Antwort4 = MessageBox.Show(Z & " Erwerber gibt es nicht" & lf2 &
                                        "Protokoll anzeigen?",
                                        AktDatum, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Antwort4 = 6 Then        '6 = Ja, 7 = Nein
                ClassProgs.OpenDocument(ProtDSdateiName, "C:\Windows\Notepad.exe")
            End If
        Else
            If System.IO.File.Exists(ProtDSdateiName) Then System.IO.File.Delete(ProtDSdateiName)
        End If

        If I > 0 Then
            Antwort4 = MessageBox.Show("auf dem Tablet sind Disziplinen, die nicht in der Wertedateien sind." & lf2 &
                                        "Protokoll anzeigen?",
                                        AktDatum, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If Antwort4 = 6 Then        '6 = Ja, 7 = Nein
                ClassProgs.OpenDocument(ProtDisdateiName, "C:\Windows\Notepad.exe")
            End If
        Else            'Datei löschen, wenn nichts drin ist
            If System.IO.File.Exists(ProtDisdateiName) Then System.IO.File.Delete(ProtDisdateiName)
        End If


        ' The summary separates rows checked (Ergebnis), slot values accepted (lgNeu) and grid
        ' rows added (lgneueDisziplinen). Grid rows that were only updated are not counted.
        MsgBox(Ergebnis & " Sportwerte geprüft." & lf2 &
                   lgNeu & " Werte verbessert." & lf2 &
                   lgneueDisziplinen & " neue Disziplinen aufgenommen" & lf2 & "Integration DSA-App abgeschlossen", vbOKOnly + vbInformation, AktDatum)
        ' Triggering the back button returns the form to its previous view after the import.
        btn_zurück.PerformClick()

    End Sub

    ''' <summary>
    ''' Returns the name for a discipline number by searching row 2 of the discipline tables,
    ''' entries 0 to 80, and stops at the first match.
    ''' </summary>
    Private Function Disziplinname_suchen(ByVal Nr As Integer) As String
        For x As Integer = 0 To 80
            If intDisziplinNr(2, x) = Nr Then Return strSportDisziplin(2, x)
        Next
        ' An unknown number gives "", so the swimming-venue check in the import finds no "Schw"
        ' and keeps the place from the tablet.
        Return ""
    End Function

End Class
