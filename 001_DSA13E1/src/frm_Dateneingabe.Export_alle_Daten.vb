' Exports the rows currently visible in the participant grid to a semicolon-separated UTF-8 text
' file. The mode flags in DSA (DSA, BJS or MK) choose one of three column layouts. The menu
' handler first asks for confirmation, proposes a file name, asks for the save location and
' confirms again. Only then does it write a metadata line, a header line for the active mode and
' one line per visible grid row. Each row's key from grid column 0 indexes the shared arrays
' Erwerber, Sportwerte, Bestellungen and the per-discipline MK arrays, from which the fields are
' formatted. Without the full version the export stops early.
Imports Ionic.Zip
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf


Partial Public Class frm_Dateneingabe
    Inherits Form

    ''' <summary>
    ''' Handles the export menu item. Control passes through up to three dialogs (info prompt, save
    ''' dialog, Yes/No confirmation), and any cancel stops it; the file is opened only after all
    ''' three. The grid's visibility filter decides which records are written, so the file mirrors
    ''' what the table shows at that moment. The progress bar, however, is driven over every row,
    ''' hidden or not.
    ''' </summary>
    Private Sub AlleDatenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleDatenToolStripMenuItem.Click
        ' With an empty grid there is no row whose column 0 could be read below, so the handler
        ' leaves before any dialog appears.
        If DaGr_Erwerber.RowCount = 0 Then
            Exit Sub
        End If
        ' m is the grid row index, used by the loop and written as the Nr column; intWert holds
        ' the record key of the current row; intZaehler counts only the visible rows and drives
        ' the demo limit.
        Dim intWert, m, intZaehler As Integer
        Dim Antwort As DialogResult

        intWert = DaGr_Erwerber(0, m).Value
        ' The prompt reports the number of visible rows, which equals the number of data lines the
        ' export writes when the demo limit does not apply. Its Help button opens topic 47 of the
        ' help file at ProgVariablen.PfadHilfedatei.
        If DSA.flag_DSA_Modus Then
            Antwort = MessageBox.Show(DaGr_Erwerber.Rows.GetRowCount(DataGridViewElementStates.Visible) & " Datensätze, die in der Tabelle angezeigt werden, können in eine .csv Datei exportiert werden." & lf2 _
                      & "Hinweis:" & vbLf & "In diese Datei werden die im Moment der Erstellung tatsächliche Anzahl von DSA´s geschrieben." & lf2 _
                      & "Achtung:" & vbLf & "Diese Datei kann nicht wieder in das Programm importiert werden." & vbLf & "Sie dient nur zur individuellen externen weiteren Verarbeitung." & lf2 _
                      & "Mit dieser Datei können KEINE Urkunden beim KSB/SK bestellt werden." & vbLf & "Dies geht über die Funktion ""Status Sportabzeichen""" & lf2 _
                      & "Wählen Sie nun im nächsten Schritt den Speicherort und Dateinamen.", strPA, MessageBoxButtons.OKCancel, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "47")
            ' A Cancel in DSA mode ends the handler here; any other answer falls through to the
            ' shared check further down.
            If Antwort = DialogResult.Cancel Then Exit Sub
        ElseIf DSA.flag_BJS_Modus Or DSA.flag_MK_Modus Then
            ' BJS and MK share a shorter prompt without the notes on certificates and badge
            ' counts. Or evaluates both flags, so this branch runs when either of them is set.
            Antwort = MessageBox.Show(DaGr_Erwerber.Rows.GetRowCount(DataGridViewElementStates.Visible) & " Datensätze, die in der Tabelle angezeigt werden, können in eine .csv Datei exportiert werden." & lf2 _
                      & "Achtung:" & vbLf & "Diese Datei kann nicht wieder in das Programm importiert werden." & vbLf & "Sie dient nur zur individuellen externen weiteren Verarbeitung." & lf2 _
                      & "Wählen Sie nun im nächsten Schritt den Speicherort und Dateinamen.", strPA, MessageBoxButtons.OKCancel, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "47")
        End If


        ' In DSA mode a Cancel has already returned above; for BJS and MK it is caught here.
        ' If no mode flag is set, no prompt appears and Antwort keeps its default None, so the
        ' export goes ahead. The file then holds only the metadata line, because no header or
        ' row branch matches.
        If Antwort <> DialogResult.Cancel Then
            Dim Pfad As String
            ' The writer is opened only after both confirmations. It is closed either at the demo
            ' limit inside the loop or after the loop ends.
            Dim Datei As System.IO.StreamWriter
            ' Slots 1 to 4 hold the four test dates of the current row, one per discipline; slot 0
            ' is not used.
            Dim strAbnahme(4) As String
            Dim strGeburt, strAlter As String
            Dim strOrt As String = ""
            Dim strPLZ As String = ""
            Dim strGast As String = ""
            Dim strGesperrt As String = ""
            Dim strZuweisungBestätigung As String = ""
            Dim urkunde As String = ""
            Dim Geschlecht As String = ""
            Dim strBehinderung As String = ""
            ' These three date texts are filled per row from fields whose names are crossed
            ' against the variable names; see the assignments in the loop.
            Dim strUrkundegedruckt As String
            Dim strPrüfkartegedruckt As String
            Dim strUrkundendatei_geschrieben As String
            Dim strGruppe1, strGruppe2, strFamilieNr, strFamilienvorstand, strFamilieUrk As String
            ' Carries the badge count written to the DSAs column, including the certificate of the
            ' current year when one is set.
            Dim byDSAs As Byte

            ' SaveFileDialog1 is a form member, so its settings and the last chosen FileName
            ' persist between calls. Whatever is not overwritten below keeps its previous value.
            With SaveFileDialog1
                ' CheckPathExists makes the dialog refuse a folder that does not exist, so the
                ' path handed back points into an existing directory.
                .CheckPathExists = True


                If DSA.flag_DSA_Modus Then
                    'erstellt den Dateivorschlag
                    If lbl_AnzeigeTabelle.Text = " angezeigt werden alle Datensätze " Then
                        .FileName = "Datenexport_alle_DSA_Daten"
                    ElseIf lbl_AnzeigeTabelle.Text = " angezeigt werden nicht gesperrte Datensätze " Then
                        .FileName = "Datenexport_nicht_gesperrte_DSA_Daten"
                    ElseIf lbl_AnzeigeTabelle.Text = " angezeigt werden nur gesperrte Datensätze " Then
                        .FileName = "Datenexport_gesperrte_DSA_Daten"
                    End If
                ElseIf DSA.flag_BJS_Modus Then
                    ' BJS has a single fixed proposal, because the label filter texts are only
                    ' checked in DSA mode.
                    .FileName = "Datenexport_BJS_alle_Daten"
                ElseIf DSA.flag_MK_Modus Then
                    ' The MK proposal embeds strMK_Bezeichnung_aus_Listfeld, so different MK
                    ' selections get different suggested names.
                    .FileName = "Datenexport_MK_" & strMK_Bezeichnung_aus_Listfeld & "_alle_Daten"
                End If

                ' Only the *.csv pattern is offered in the file type list.
                .Filter = "*.csv|*.csv"
                .Title = "Exportdatei speichern"
                .ValidateNames = True
                ' Cancel in the save dialog leaves the handler without creating or touching any
                ' file.
                If .ShowDialog() = DialogResult.OK Then
                    Pfad = .FileName

                    ' The second confirmation shows the full chosen path. Only an explicit No
                    ' stops here; Yes continues to the export.
                    Antwort = MessageBox.Show("Daten nach:" & lf2 & .FileName & lf2 & "speichern?", "Datenexport", MessageBoxButtons.YesNo,
                                              MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If Antwort <> DialogResult.No Then
                        ' ReDim allocates a fresh five-element array, so no date text is left over
                        ' when the first row is processed.
                        ReDim strAbnahme(4)

                        ' Maximum is RowCount - 1 because the loop sets Value to each row index m
                        ' from 0 to RowCount - 1, hidden rows included; Value therefore stays
                        ' inside the bar's range.
                        ProgBar1.Maximum = DaGr_Erwerber.RowCount - 1
                        ProgBar1.Minimum = 0
                        ProgBar1.Visible = True
                        ' Append False replaces any existing file at Pfad rather than adding to
                        ' it. The text is written as UTF-8, so umlauts in the headers and names
                        ' are kept.
                        Datei = My.Computer.FileSystem.OpenTextFileWriter(Pfad, False, System.Text.Encoding.UTF8)
                        ' Inside this With, the leading-dot WriteLine calls go to the writer. Once
                        ' the nested With blocks for the participant take over the dot, the row
                        ' lines are written through Datei explicitly.
                        With Datei


                            ' The first line holds the program version and the current year,
                            ' followed by the organisation's postcode, town, street, phone, e-mail
                            ' and fax. Each value is followed by a semicolon, so the line ends
                            ' with an empty field. This line comes before the header, so a reader
                            ' of the file must skip one line to reach the column names.
                            .WriteLine(strVersion & ";" & DSA.akt_Jahr & ";" & Kundendaten.Organisation & ";" & Kundendaten.PLZ & ";" & Kundendaten.Ort & ";" & Kundendaten.Weg & ";" &
                                       Kundendaten.Telefon & ";" & Kundendaten.EMail & ";" & Kundendaten.Fax & ";")

                            'Kopfzeile
                            If DSA.flag_DSA_Modus Then
                                .WriteLine("Nr;DS;DOSB-ID;DOSB-ID alt;Start.Nr.;Riege;gesperrt;Nachname;Vorname;Klasse-Sparte;Geburt;Alter;AK;Gast;PLZ;Ort;Weg;Land;Telefon;EMail;" _
                                       & "Geschlecht;DSAs;Datenweitergabesperre;Behindert;Behinderungsklasse;Schwimmnachweis vom;Schwimmnachweis bis;Urkunde;" _
                                       & "Urkundennummer;letzte-Urkunde;im-Jahr;letzte Urkundennumme;Gruppe 1;Gruppe 2;Prüfkarte-Gedruckt;Urkundendatei-geschrieben;Urkunde-gedruckt;Familien Nr;Familien Vorstand;Familien Urk.;" _
                                       & "Disziplin1;Wert1;erf1;Prüfer1;Abnahmedatum1;Abnahmeort1;" _
                                       & "Disziplin2;Wert2;erf2;Prüfer2;Abnahmedatum2;Abnahmeort2;" _
                                       & "Disziplin3;Wert3;erf3;Prüfer3;Abnahmedatum3;Abnahmeort3;" _
                                       & "Disziplin4;Wert4;erf4;Prüfer4;Abnahmedatum4;Abnahmeort4;" _
                                       & "Bemerkungen;interne Bemerk.;Abz. bestellt am;Abz. bezahlt am;interne KennNr")
                            ElseIf DSA.flag_BJS_Modus Then
                                ' In the BJS and MK layouts each discipline takes two columns: the
                                ' name, then an empty header cell. The named column receives the
                                ' points and the blank one the measured value, matching the
                                ' Pkte/Zeit pairs written per row.
                                .WriteLine("Nr;DS;Start.Nr.;Riege;Nachname;Vorname;Klasse;Geburt;Alter;AK;PLZ;Ort;Weg;Land;Telefon;EMail;Geschlecht;Behindert;Behinderungsklasse;Gruppe 1;Gruppe 2;Gesamtpkte;" _
                                           & "Laufen 50m;;Laufen 75m;;Laufen 100m;;800m Lauf;;1000m Lauf;;2000m Lauf;;3000m Lauf;;Weitsprung;;Hochsprung;;Schlagball 80gr;;Schleuderball 1kg;;Wurfball 200gr;;" _
                                           & "Kugel 3kg;;Kugel 4kg;;Kugel 5kg;;Kugel 6kg;;Kugel 7,26kg;;" _
                                           & "Bemerkungen")
                            ElseIf DSA.flag_MK_Modus Then
                                ' The MK layout adds standing long jump, the 1.5 kg sling ball and
                                ' two stone-put weights, giving 21 discipline pairs against 17 in
                                ' BJS. The slot numbers in the MK branch follow this header order.
                                .WriteLine("Nr;DS;Start.Nr.;Riege;Nachname;Vorname;Klasse;Geburt;Alter;AK;PLZ;Ort;Weg;Land;Telefon;EMail;Geschlecht;Behindert;Behinderungsklasse;Gruppe 1;Gruppe 2;Gesamtpkte;" _
                                           & "Laufen 50m;;Laufen 75m;;Laufen 100m;;800m Lauf;;1000m Lauf;;2000m Lauf;;3000m Lauf;;Weitsprung;;Stand-Weitsprung;;Hochsprung;;Schlagball 80gr;;Schleuderball 1kg;;Schleuderball 1,5kg;;Wurfball 200gr;;" _
                                           & "Kugel 3kg;;Kugel 4kg;;Kugel 5kg;;Kugel 6kg;;Kugel 7,26kg;;" _
                                           & "Steinstossen 10kg;;Steinstossen 15kg;;" _
                                           & "Bemerkungen")
                            End If

                            ' The counter is reset for each export and is raised only for visible
                            ' rows.
                            intZaehler = 0
                            For m = 0 To DaGr_Erwerber.RowCount - 1
                                ' Value follows the row index, not the visible-row counter, so the
                                ' bar advances over filtered-out rows as well.
                                ProgBar1.Value = m
                                ' DoEvents lets the form repaint the progress bar while the export
                                ' runs on the UI thread.
                                Application.DoEvents()
                                ' Rows hidden by the table filter are skipped, so the data lines
                                ' match the rows shown in the table.
                                If DaGr_Erwerber.Rows(m).Visible Then
                                    ' Grid column 0 holds the record key. The same key indexes
                                    ' Erwerber, Sportwerte, Bestellungen and the MK arrays, and it
                                    ' is written to the DS column.
                                    intWert = DaGr_Erwerber(0, m).Value
                                    ' The counter is raised before the demo check, so it equals
                                    ' the 1-based position of the current row among the visible
                                    ' rows.
                                    intZaehler += 1

                                    intWert = DaGr_Erwerber(0, m).Value

                                    ' Within this block the leading dot refers to the participant
                                    ' record Erwerber(intWert), except inside the nested
                                    ' Sportwerte block.
                                    With Erwerber(intWert)

                                        If Not flag_Vollversion Then
                                            ' The check runs before the current row is written.
                                            ' When the tenth visible row is reached it is not
                                            ' exported, so the file keeps the metadata line, the
                                            ' header and nine data lines, and the completion
                                            ' message is not shown.
                                            If intZaehler = 10 Then
                                                MessageBox.Show("Dies ist eine Demo-Version." & lf2 & "Die Funktion wird nach 10 exportierten Datensätze abgebrochen.", strPI,
                                                                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                ' Closing here flushes the lines already written and
                                                ' releases the file, because Exit Sub bypasses the
                                                ' Close after the loop.
                                                Datei.Close()
                                                ProgBar1.Visible = False
                                                Exit Sub
                                            End If
                                        End If


                                        ' An unset print or file date (Nothing) becomes an empty
                                        ' cell, and a set date is converted to text implicitly.
                                        ' The variables are crossed against their sources:
                                        ' strPrüfkartegedruckt takes dtUrkundegedruckt and
                                        ' strUrkundegedruckt takes dtPrüfkartegedruckt. The DSA
                                        ' row line writes them crossed back, so each date lands
                                        ' under its own header column.
                                        If .dtUrkundegedruckt = Nothing Then
                                            strPrüfkartegedruckt = ""
                                        Else
                                            strPrüfkartegedruckt = .dtUrkundegedruckt
                                        End If

                                        If .dtUrkundendatei_geschrieben = Nothing Then
                                            strUrkundendatei_geschrieben = ""
                                        Else
                                            strUrkundendatei_geschrieben = .dtUrkundendatei_geschrieben
                                        End If

                                        If .dtPrüfkartegedruckt = Nothing Then
                                            strUrkundegedruckt = ""
                                        Else
                                            strUrkundegedruckt = .dtPrüfkartegedruckt
                                        End If

                                        ' Participants older than 17 use the adult badge count and
                                        ' those 17 or younger use the youth count. For example,
                                        ' age 18 takes byDSAsErw and age 17 takes byDSAsJug.
                                        If .intAlter > 17 Then
                                            byDSAs = .byDSAsErw
                                        Else
                                            byDSAs = .byDSAsJug
                                        End If

                                        ' A group name containing OHNE in any letter case, such as
                                        ' "ohne Gruppe", is exported as an empty cell. The same
                                        ' rule applies to the second group below.
                                        If UCase(.Gruppe1).Contains("OHNE") Then
                                            strGruppe1 = ""
                                        Else
                                            strGruppe1 = .Gruppe1
                                        End If

                                        If UCase(.Gruppe2).Contains("OHNE") Then
                                            strGruppe2 = ""
                                        Else
                                            strGruppe2 = .Gruppe2
                                        End If

                                        ' Family number 0 stands for no family and is written as
                                        ' an empty cell; any other number is written as its
                                        ' decimal text.
                                        If .byFamilie = 0 Then
                                            strFamilieNr = ""
                                        Else
                                            strFamilieNr = .byFamilie.ToString
                                        End If

                                        ' The family-head flag is written as "Ja" or as an empty
                                        ' cell.
                                        If .flag_Familienvertreter Then
                                            strFamilienvorstand = "Ja"
                                        Else
                                            strFamilienvorstand = ""
                                        End If

                                        ' Familie_Urkunde is looked up by the family number,
                                        ' including 0 for participants without a family.
                                        If Familie_Urkunde(.byFamilie) Then
                                            strFamilieUrk = "Ja"
                                        Else
                                            strFamilieUrk = ""
                                        End If

                                        'Urkunde vorhanden
                                        urkunde = ""
                                        ' Only certificate codes 1 to 6 count. The code is
                                        ' translated through strUrkunde, and the current
                                        ' certificate is added to the earlier badge count: an
                                        ' adult with byDSAsErw 4 and byUrkunde 2 gets 5 in the
                                        ' DSAs column. Code 0, or any value above 6, leaves the
                                        ' Urkunde cell empty and the count unchanged.
                                        If .byUrkunde > 0 And .byUrkunde < 7 Then
                                            urkunde = strUrkunde(.byUrkunde)
                                            byDSAs += 1
                                        End If

                                        Dim intPLZ As Integer
                                        ' Ort holds postcode and town in one field. Val reads a
                                        ' leading number here only to decide whether a postcode is
                                        ' present.
                                        intPLZ = Val(.Ort)
                                        strPLZ = CStr(intPLZ)
                                        If intPLZ > 0 Then
                                            ' The postcode is cut out as the leading run of digits
                                            ' rather than taken from Val, so leading zeros
                                            ' survive. For "01234 Stadt", Val gives 1234 and
                                            ' TrimStart leaves " Stadt" (6 of 11 characters), so
                                            ' strPLZ becomes "01234" and strOrt becomes "Stadt".
                                            strPLZ = .Ort.Substring(0, .Ort.Length - .Ort.TrimStart("0123456789".ToCharArray()).Length)
                                            ' Len(strPLZ) is the cut point. If Ort starts with a
                                            ' space, Val still finds the number but no digits are
                                            ' cut, so strPLZ becomes empty and strOrt is the whole
                                            ' trimmed field.
                                            strOrt = Trim(.Ort.Substring(Len(strPLZ)))
                                        Else
                                            ' Without a leading number, strPLZ keeps CStr(0). A
                                            ' town entered without a postcode therefore exports
                                            ' "0" in the PLZ column and the whole field as Ort.
                                            strOrt = .Ort
                                        End If
                                        strBehinderung = ""
                                        ' Any nonzero disability code marks the row as "beh."; the
                                        ' class text itself comes from a table lookup in the row
                                        ' line.
                                        If .byBehindert > 0 Then strBehinderung = "beh."

                                        strGast = ""
                                        ' The guest flag is written as "Gast" or as an empty cell.
                                        If .flag_Gast Then strGast = "Gast"


                                        ' Only code 1 is exported as M; every other value,
                                        ' including 0, becomes W.
                                        Geschlecht = "W"
                                        If .byGeschlecht = 1 Then Geschlecht = "M"


                                        strGesperrt = ""
                                        ' Only code 1 counts as blocked; any other value leaves
                                        ' the gesperrt cell empty.
                                        If .byGesperrt = 1 Then strGesperrt = "ja"

                                        strZuweisungBestätigung = ""
                                        ' The data-sharing block flag fills the
                                        ' Datenweitergabesperre column with "Ja" or leaves it
                                        ' empty.
                                        If .flag_Datenweitergabesperre Then
                                            strZuweisungBestätigung = "Ja"
                                        End If


                                        ' Inside this block the leading dot refers to
                                        ' Sportwerte(intWert). The four date slots are cleared on
                                        ' every row, so a date from the previous participant
                                        ' cannot carry over.
                                        With Sportwerte(intWert)
                                            strAbnahme(1) = ""

                                            strAbnahme(2) = ""
                                            strAbnahme(3) = ""
                                            strAbnahme(4) = ""
                                            ' Test dates are stored as day-and-month text without
                                            ' a year. "00.00." and an empty string both mean no
                                            ' test; any other value gets DSA.akt_Jahr appended, so
                                            ' every exported date falls in the current year.
                                            If .Abnahmedatum1 <> "00.00." And .Abnahmedatum1 <> "" Then
                                                strAbnahme(1) = .Abnahmedatum1 & DSA.akt_Jahr
                                            End If
                                            If .Abnahmedatum2 <> "00.00." And .Abnahmedatum2 <> "" Then
                                                strAbnahme(2) = .Abnahmedatum2 & DSA.akt_Jahr
                                            End If
                                            If .Abnahmedatum3 <> "00.00." And .Abnahmedatum3 <> "" Then
                                                strAbnahme(3) = .Abnahmedatum3 & DSA.akt_Jahr
                                            End If
                                            If .Abnahmedatum4 <> "00.00." And .Abnahmedatum4 <> "" Then
                                                strAbnahme(4) = .Abnahmedatum4 & DSA.akt_Jahr
                                            End If

                                        End With


                                        ' Nr is m + 1, the grid position, not the visible-row
                                        ' counter, so with the second row hidden the numbers run
                                        ' 1, 3, 4. Fields are joined with semicolons as they
                                        ' stand, without quoting. Discipline levels go through
                                        ' strUrkAbk, and the order and payment dates come from
                                        ' Bestellungen under the same key.
                                        If DSA.flag_DSA_Modus Then
                                            'Zeile2
                                            Datei.WriteLine(m + 1 & ";" & intWert & ";" & Erwerber(intWert).strID_DOSB & ";" & Erwerber(intWert).intID_DOSB & ";" &
                                                       .intStNr & ";" & .intRiege & ";" & strGesperrt & ";" & .Nachname & ";" & .Vorname & ";" & .Sparte & ";" & .dtGeburt & ";" & .intAlter & ";" &
                                                       .AK & ";" & strGast & ";" & strPLZ & ";" & strOrt & ";" & .Weg & ";" & .Land & ";" & .Telefon & ";" & .EMail & ";" & Geschlecht & ";" & byDSAs & ";" & strZuweisungBestätigung & ";" & strBehinderung & ";" &
                                                       strBehindertenklasse(.byBehindert) & ";" & .dtSchwimmnachweis_am & ";" & .intSchwimmnachweis_bis & ";" & urkunde & ";" & .UrkNr & ";" & .letzteUrkunde & ";" & .intLetzteUrkundeJahr & ";" & .letzteUrkNr & ";" & strGruppe1 & ";" & strGruppe2 & ";" &
                                                       strUrkundegedruckt & ";" & strUrkundendatei_geschrieben & ";" & strPrüfkartegedruckt & ";" & strFamilieNr & ";" & strFamilienvorstand & ";" & strFamilieUrk & ";" &
                                                       Sportwerte(intWert).Disziplin1 & ";" & Sportwerte(intWert).Wert1 & ";" & strUrkAbk(Sportwerte(intWert).byStufe1) & ";" & Sportwerte(intWert).Prüfer1 & ";" & strAbnahme(1) & ";" & Sportwerte(intWert).AbnahmeOrt1 & ";" &
                                                       Sportwerte(intWert).Disziplin2 & ";" & Sportwerte(intWert).Wert2 & ";" & strUrkAbk(Sportwerte(intWert).byStufe2) & ";" & Sportwerte(intWert).Prüfer2 & ";" & strAbnahme(2) & ";" & Sportwerte(intWert).AbnahmeOrt2 & ";" &
                                                       Sportwerte(intWert).Disziplin3 & ";" & Sportwerte(intWert).Wert3 & ";" & strUrkAbk(Sportwerte(intWert).byStufe3) & ";" & Sportwerte(intWert).Prüfer3 & ";" & strAbnahme(3) & ";" & Sportwerte(intWert).AbnahmeOrt3 & ";" &
                                                       Sportwerte(intWert).Disziplin4 & ";" & Sportwerte(intWert).Wert4 & ";" & strUrkAbk(Sportwerte(intWert).byStufe4) & ";" & Sportwerte(intWert).Prüfer4 & ";" & strAbnahme(4) & ";" & Sportwerte(intWert).AbnahmeOrt4 & ";" &
                                                       .Bemerkung & ";" & .Bemerkung_intern & ";" & Bestellungen(intWert).dtBestelltam & ";" & Bestellungen(intWert).dtBezahltam & ";" & .PKintern)
                                        ElseIf DSA.flag_BJS_Modus Then
                                            ' The slot arrays are declared inside the loop, so
                                            ' each row starts with every slot set to Nothing,
                                            ' which is written as an empty cell for disciplines
                                            ' not taken. Slots 1 to 17 follow the BJS header
                                            ' order, and slot 0 is not used.
                                            Dim strBJS_PunkteLaufen_Zeit(20) As String
                                            Dim strBJS_PunkteLaufen_Pkte(20) As String
                                            ' Each of the byAnzahl_MK discipline entries of the
                                            ' participant is checked by substring against every
                                            ' slot. Contains is case-sensitive, and when two
                                            ' entries map to the same slot, the later entry
                                            ' overwrites the earlier one.
                                            For i As Integer = 1 To byAnzahl_MK
                                                ' An empty discipline entry is skipped, so its
                                                ' position leaves no slot filled.
                                                If strDisziplinMK(i, intWert) <> "" Then
                                                    If strDisziplinMK(i, intWert).Contains("50") Then
                                                        ' Points are written as "N Pkte"; zero points are
                                                        ' replaced by "+", while the measured value is still
                                                        ' exported into the paired cell.
                                                        strBJS_PunkteLaufen_Pkte(1) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(1) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(1) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("75") Then
                                                        strBJS_PunkteLaufen_Pkte(2) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(2) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(2) = "+"
                                                    End If
                                                    ' The pattern includes the m, so that a 1000m name
                                                    ' does not also land in the 100m slot; "1000m" below
                                                    ' does the same for longer distances.
                                                    If strDisziplinMK(i, intWert).Contains("100m") Then
                                                        strBJS_PunkteLaufen_Pkte(3) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(3) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(3) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("800") Then
                                                        strBJS_PunkteLaufen_Pkte(4) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(4) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(4) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("1000m") Then
                                                        strBJS_PunkteLaufen_Pkte(5) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(5) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(5) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("2000") Then
                                                        strBJS_PunkteLaufen_Pkte(6) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(6) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(6) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("3000") Then
                                                        strBJS_PunkteLaufen_Pkte(7) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(7) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(7) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Weit") Then
                                                        strBJS_PunkteLaufen_Pkte(8) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(8) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(8) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Hoch") Then
                                                        strBJS_PunkteLaufen_Pkte(9) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(9) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(9) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Schlag") Then
                                                        strBJS_PunkteLaufen_Pkte(10) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(10) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(10) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Schleuder") Then
                                                        strBJS_PunkteLaufen_Pkte(11) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(11) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(11) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Wurf") Then
                                                        strBJS_PunkteLaufen_Pkte(12) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(12) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(12) = "+"
                                                    End If
                                                    ' In BJS the shot weights are matched by the weight
                                                    ' text alone, without checking for Kugel. Any
                                                    ' discipline whose name contains 3kg, 4kg or 5kg
                                                    ' therefore lands in these slots.
                                                    If strDisziplinMK(i, intWert).Contains("3kg") Then
                                                        strBJS_PunkteLaufen_Pkte(13) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(13) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(13) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("4kg") Then
                                                        strBJS_PunkteLaufen_Pkte(14) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(14) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(14) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("5kg") Then
                                                        strBJS_PunkteLaufen_Pkte(15) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(15) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(15) = "+"
                                                    End If
                                                    ' "7,26kg" also contains "6kg", so the 6 kg slot
                                                    ' excludes it, and the 7 kg slot below takes names
                                                    ' with either "7kg" or "7,26kg".
                                                    If strDisziplinMK(i, intWert).Contains("6kg") AndAlso Not strDisziplinMK(i, intWert).Contains("7,26kg") Then
                                                        strBJS_PunkteLaufen_Pkte(16) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(16) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(16) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("7kg") Or strDisziplinMK(i, intWert).Contains("7,26kg") Then
                                                        strBJS_PunkteLaufen_Pkte(17) = intPunkteMK(i, intWert) & " Pkte"
                                                        strBJS_PunkteLaufen_Zeit(17) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strBJS_PunkteLaufen_Pkte(17) = "+"
                                                    End If
                                                End If
                                            Next
                                            ' The BJS row takes Gesamtpkte from
                                            ' int_BJS_GesamtPunkte. The disability class comes
                                            ' from strBehindertenklasse_BJS indexed by
                                            ' byBJS_BehKl, unlike the DSA and MK rows. Each pair
                                            ' is written points first, then value, matching the
                                            ' name/blank header pairs.
                                            Datei.WriteLine(m + 1 & ";" & intWert & ";" & .intStNr & ";" & .intRiege & ";" & .Nachname & ";" & .Vorname & ";" & .Sparte & ";" & .dtGeburt & ";" & .intAlter & ";" & .AK & ";" &
                                                       strPLZ & ";" & strOrt & ";" & .Weg & ";" & .Land & ";" & .Telefon & ";" & .EMail & ";" & Geschlecht & ";" &
                                                       strBehinderung & ";" & strBehindertenklasse_BJS(.byBJS_BehKl) & ";" & strGruppe1 & ";" & strGruppe2 & ";" & int_BJS_GesamtPunkte(intWert) & ";" &
                                                       strBJS_PunkteLaufen_Pkte(1) & ";" & strBJS_PunkteLaufen_Zeit(1) & ";" & strBJS_PunkteLaufen_Pkte(2) & ";" & strBJS_PunkteLaufen_Zeit(2) & ";" & strBJS_PunkteLaufen_Pkte(3) & ";" & strBJS_PunkteLaufen_Zeit(3) & ";" & strBJS_PunkteLaufen_Pkte(4) & ";" & strBJS_PunkteLaufen_Zeit(4) & ";" & strBJS_PunkteLaufen_Pkte(5) & ";" & strBJS_PunkteLaufen_Zeit(5) & ";" & strBJS_PunkteLaufen_Pkte(6) & ";" & strBJS_PunkteLaufen_Zeit(6) & ";" &
                                                       strBJS_PunkteLaufen_Pkte(7) & ";" & strBJS_PunkteLaufen_Zeit(7) & ";" & strBJS_PunkteLaufen_Pkte(8) & ";" & strBJS_PunkteLaufen_Zeit(8) & ";" & strBJS_PunkteLaufen_Pkte(9) & ";" & strBJS_PunkteLaufen_Zeit(9) & ";" & strBJS_PunkteLaufen_Pkte(10) & ";" & strBJS_PunkteLaufen_Zeit(10) & ";" &
                                                       strBJS_PunkteLaufen_Pkte(11) & ";" & strBJS_PunkteLaufen_Zeit(11) & ";" & strBJS_PunkteLaufen_Pkte(12) & ";" & strBJS_PunkteLaufen_Zeit(12) & ";" & strBJS_PunkteLaufen_Pkte(13) & ";" & strBJS_PunkteLaufen_Zeit(13) & ";" & strBJS_PunkteLaufen_Pkte(14) & ";" & strBJS_PunkteLaufen_Zeit(14) & ";" &
                                                       strBJS_PunkteLaufen_Pkte(15) & ";" & strBJS_PunkteLaufen_Zeit(15) & ";" & strBJS_PunkteLaufen_Pkte(16) & ";" & strBJS_PunkteLaufen_Zeit(16) & ";" & strBJS_PunkteLaufen_Pkte(17) & ";" & strBJS_PunkteLaufen_Zeit(17) & ";" &
                                                       .Bemerkung)

                                        ElseIf DSA.flag_MK_Modus Then

                                            ' The MK branch uses the same scheme as BJS with 21
                                            ' slots in MK header order; these arrays are also
                                            ' fresh for every row.
                                            Dim strMK_PunkteLaufen_Zeit(22) As String
                                            Dim strMK_PunkteLaufen_Pkte(22) As String
                                            For i As Integer = 1 To byAnzahl_MK
                                                If strDisziplinMK(i, intWert) <> "" Then
                                                    If strDisziplinMK(i, intWert).Contains("50") Then
                                                        strMK_PunkteLaufen_Pkte(1) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(1) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(1) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("75") Then
                                                        strMK_PunkteLaufen_Pkte(2) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(2) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(2) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("100m") Then
                                                        strMK_PunkteLaufen_Pkte(3) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(3) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(3) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("800") Then
                                                        strMK_PunkteLaufen_Pkte(4) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(4) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(4) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("1000m") Then
                                                        strMK_PunkteLaufen_Pkte(5) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(5) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(5) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("2000") Then
                                                        strMK_PunkteLaufen_Pkte(6) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(6) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(6) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("3000") Then
                                                        strMK_PunkteLaufen_Pkte(7) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(7) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(7) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Weitsprung") Then
                                                        strMK_PunkteLaufen_Pkte(8) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(8) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(8) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Standweit") Then
                                                        strMK_PunkteLaufen_Pkte(9) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(9) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(9) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Hoch") Then
                                                        strMK_PunkteLaufen_Pkte(10) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(10) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(10) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Schlag") Then
                                                        strMK_PunkteLaufen_Pkte(11) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(11) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(11) = "+"
                                                    End If
                                                    ' The two sling-ball weights are told apart by their
                                                    ' full names, because "Schleuder" alone would put
                                                    ' both into one slot.
                                                    If strDisziplinMK(i, intWert).Contains("Schleuderball 1kg") Then
                                                        strMK_PunkteLaufen_Pkte(12) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(12) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(12) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Schleuderball 1,5kg") Then
                                                        strMK_PunkteLaufen_Pkte(13) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(13) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(13) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("Wurf") Then
                                                        strMK_PunkteLaufen_Pkte(14) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(14) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(14) = "+"
                                                    End If
                                                    ' Shot weights are matched only within names
                                                    ' containing Kugel. This keeps "Schleuderball 1,5kg"
                                                    ' and "Steinstossen 15kg", which both contain 5kg,
                                                    ' out of the 5 kg shot slot.
                                                    If strDisziplinMK(i, intWert).Contains("Kugel") Then
                                                        If strDisziplinMK(i, intWert).Contains("3kg") Then
                                                            strMK_PunkteLaufen_Pkte(15) = intPunkteMK(i, intWert) & " Pkte"
                                                            strMK_PunkteLaufen_Zeit(15) = strWerteMK(i, intWert)
                                                            If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(15) = "+"
                                                        End If
                                                        If strDisziplinMK(i, intWert).Contains("4kg") Then
                                                            strMK_PunkteLaufen_Pkte(16) = intPunkteMK(i, intWert) & " Pkte"
                                                            strMK_PunkteLaufen_Zeit(16) = strWerteMK(i, intWert)
                                                            If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(16) = "+"
                                                        End If
                                                        If strDisziplinMK(i, intWert).Contains("5kg") Then
                                                            strMK_PunkteLaufen_Pkte(17) = intPunkteMK(i, intWert) & " Pkte"
                                                            strMK_PunkteLaufen_Zeit(17) = strWerteMK(i, intWert)
                                                            If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(17) = "+"
                                                        End If
                                                        ' As in BJS, "7,26kg" is excluded here because it
                                                        ' contains "6kg"; the next check collects it into
                                                        ' the 7 kg slot.
                                                        If strDisziplinMK(i, intWert).Contains("6kg") AndAlso Not strDisziplinMK(i, intWert).Contains("7,26kg") Then
                                                            strMK_PunkteLaufen_Pkte(18) = intPunkteMK(i, intWert) & " Pkte"
                                                            strMK_PunkteLaufen_Zeit(18) = strWerteMK(i, intWert)
                                                            If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(18) = "+"
                                                        End If
                                                        If strDisziplinMK(i, intWert).Contains("7kg") Or strDisziplinMK(i, intWert).Contains("7,26kg") Then
                                                            strMK_PunkteLaufen_Pkte(19) = intPunkteMK(i, intWert) & " Pkte"
                                                            strMK_PunkteLaufen_Zeit(19) = strWerteMK(i, intWert)
                                                            If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(19) = "+"
                                                        End If
                                                    End If
                                                    ' Stone-put weights are matched outside the Kugel
                                                    ' check. "15kg" does not contain "10kg", so the two
                                                    ' stone slots stay apart.
                                                    If strDisziplinMK(i, intWert).Contains("10kg") Then
                                                        strMK_PunkteLaufen_Pkte(20) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(20) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(20) = "+"
                                                    End If
                                                    If strDisziplinMK(i, intWert).Contains("15kg") Then
                                                        strMK_PunkteLaufen_Pkte(21) = intPunkteMK(i, intWert) & " Pkte"
                                                        strMK_PunkteLaufen_Zeit(21) = strWerteMK(i, intWert)
                                                        If intPunkteMK(i, intWert) = 0 Then strMK_PunkteLaufen_Pkte(21) = "+"
                                                    End If
                                                End If
                                            Next
                                            ' The MK row also writes int_BJS_GesamtPunkte as the
                                            ' total, but it takes the disability class from
                                            ' strBehindertenklasse by byBehindert, as the DSA row
                                            ' does.
                                            Datei.WriteLine(m + 1 & ";" & intWert & ";" & .intStNr & ";" & .intRiege & ";" & .Nachname & ";" & .Vorname & ";" & .Sparte & ";" & .dtGeburt & ";" & .intAlter & ";" & .AK & ";" &
                                                       strPLZ & ";" & strOrt & ";" & .Weg & ";" & .Land & ";" & .Telefon & ";" & .EMail & ";" & Geschlecht & ";" &
                                                       strBehinderung & ";" & strBehindertenklasse(.byBehindert) & ";" & strGruppe1 & ";" & strGruppe2 & ";" & int_BJS_GesamtPunkte(intWert) & ";" &
                                                       strMK_PunkteLaufen_Pkte(1) & ";" & strMK_PunkteLaufen_Zeit(1) & ";" & strMK_PunkteLaufen_Pkte(2) & ";" & strMK_PunkteLaufen_Zeit(2) & ";" & strMK_PunkteLaufen_Pkte(3) & ";" & strMK_PunkteLaufen_Zeit(3) & ";" & strMK_PunkteLaufen_Pkte(4) & ";" & strMK_PunkteLaufen_Zeit(4) & ";" & strMK_PunkteLaufen_Pkte(5) & ";" & strMK_PunkteLaufen_Zeit(5) & ";" & strMK_PunkteLaufen_Pkte(6) & ";" & strMK_PunkteLaufen_Zeit(6) & ";" &
                                                       strMK_PunkteLaufen_Pkte(7) & ";" & strMK_PunkteLaufen_Zeit(7) & ";" & strMK_PunkteLaufen_Pkte(8) & ";" & strMK_PunkteLaufen_Zeit(8) & ";" & strMK_PunkteLaufen_Pkte(9) & ";" & strMK_PunkteLaufen_Zeit(9) & ";" & strMK_PunkteLaufen_Pkte(10) & ";" & strMK_PunkteLaufen_Zeit(10) & ";" &
                                                       strMK_PunkteLaufen_Pkte(11) & ";" & strMK_PunkteLaufen_Zeit(11) & ";" & strMK_PunkteLaufen_Pkte(12) & ";" & strMK_PunkteLaufen_Zeit(12) & ";" & strMK_PunkteLaufen_Pkte(13) & ";" & strMK_PunkteLaufen_Zeit(13) & ";" & strMK_PunkteLaufen_Pkte(14) & ";" & strMK_PunkteLaufen_Zeit(14) & ";" &
                                                       strMK_PunkteLaufen_Pkte(15) & ";" & strMK_PunkteLaufen_Zeit(15) & ";" & strMK_PunkteLaufen_Pkte(16) & ";" & strMK_PunkteLaufen_Zeit(16) & ";" & strMK_PunkteLaufen_Pkte(17) & ";" & strMK_PunkteLaufen_Zeit(17) & ";" &
                                                       strMK_PunkteLaufen_Pkte(18) & ";" & strMK_PunkteLaufen_Zeit(18) & ";" & strMK_PunkteLaufen_Pkte(19) & ";" & strMK_PunkteLaufen_Zeit(19) & ";" & strMK_PunkteLaufen_Pkte(20) & ";" & strMK_PunkteLaufen_Zeit(20) & ";" & strMK_PunkteLaufen_Pkte(21) & ";" & strMK_PunkteLaufen_Zeit(21) & ";" &
                                                       .Bemerkung)

                                        End If

                                    End With
                                End If
                            Next

                            ' Closing flushes the writer and releases the file. This line is
                            ' reached only when the loop ends without hitting the demo limit.
                            .Close()
                        End With

                        ' The progress bar is hidden and the completion message shown only on this
                        ' normal path; the demo exit hides the bar itself and shows no completion
                        ' message.
                        ProgBar1.Visible = False
                        MsgBox("Export abgeschlossen", vbInformation, strPI)

                    End If
                End If
            End With

        End If

    End Sub

End Class
