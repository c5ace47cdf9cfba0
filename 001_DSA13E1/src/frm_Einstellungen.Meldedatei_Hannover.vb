' Imports a sports-festival registration file for one Organisation into the shared Erwerber and
' Sportwerte arrays, then marks that Organisation's records that the file no longer lists. The
' file is semicolon-separated and read with the system default encoding. The first pass checks the
' header rows, matches each data row against stored records by name, birthday, gender and
' Organisation, and fills either the matched slot or the first free one. It then sets groups from
' the X marks and, for DSA rows, stores the converted performance values in the four group slots,
' logging to three protocol files as it goes. Two further passes over the same file count and mark
' records absent from it, and all counters and protocol paths are finally handed to
' Sportfest_Meldedatei_einlesen_Ergebnis.
Imports System.IO

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

#Region "Unterprogramme"


#Region "Import Meldedatei Hannover"
    ''' <summary>
    ''' Anzahl is taken as the expected number of data rows and only sizes the progress bar. It is
    ''' then reused as a counter: first of the data rows read, and at the end of this Organisation's
    ''' records that no row matched. strAbkSchule is put in front of every class name.
    ''' </summary>
    Private Sub Sportfest_Meldedatei_Hannover_einlesen(Organisation As String, strAbkSchule As String,
                                             strPfadSource As String, Anzahl As Integer)
        Dim DSnr As Integer
        Dim strVergleich1 As String
        Dim strVergleich2 As String
        Dim strMW As String
        Dim intDSA_vorhanden As Integer
        Dim intDSA_neu As Integer
        ' Raised once for each performance value that is converted and checked in the DSA part
        ' below, whether or not it ends up stored.
        Dim intDSA_Schwimmnachweis As Integer
        ' Raised once for every error entry written to the error protocol, whatever its kind, so
        ' it is the total error count.
        Dim intDSA_Geburtstag As Integer
        Dim intDSA_SN_vorhanden As Integer
        Dim intDatenweitergabesperre As Integer
        Dim intSonstige As Integer
        Dim intGruppe1 As Integer
        Dim intGruppe2 As Integer
        Dim intGruppe3 As Integer
        Dim intKiLa As Integer

        Dim intDSA_abgegangen As Integer
        Dim strPfad_abgegangen As String
        Dim sw_abgegangen As IO.StreamWriter

        Dim strZeile As String = ""
        Dim strSp() As String
        Dim o As StreamReader
        Dim ReCa As Integer

        ' The maximum leaves three steps above Anzahl, and the value is set from the row counter
        ' as rows are read.
        ProgBar.Visible = True
        ProgBar.Minimum = 0
        ProgBar.Maximum = Anzahl + 3
        ProgBar.Value = 0

        o = My.Computer.FileSystem.OpenTextFileReader(strPfadSource, System.Text.Encoding.Default)

        Anzahl = 0

        Dim Zeile As Integer
        Dim Spalte As Integer
        Dim Jahre As Integer
        Dim ReSu_erf As Boolean
        Dim ReSu_prüf As Byte
        Dim strWettArray(120) As String
        Dim ArrayPos As Integer
        Dim ColAdd As Integer = 0
        ' The file has three header rows before the data: a title row, a row of column headings,
        ' and a row holding the competition names.
        strZeile = o.ReadLine    'Überschriftenzeile
        strZeile = o.ReadLine    'Spaltenüberschriften
        strSp = Split(strZeile, ";")
        ' Column 3 of the heading row is kept as the place stored with every performance value
        ' imported below.
        Dim at_Ort As String = strSp(3)

#Region "Elemente in Zeile 2 prüfen"
        ' Heading cells 1, 2, 3, 4, 6 and 8 are mandatory, while 5 and 7 may be empty. On a
        ' failure the form's save button handler is run before leaving; no protocol file has been
        ' opened yet at this point.
        For i As Integer = 1 To 8
            Select Case i
                Case 1, 2, 3, 4, 6, 8
                    If strSp(i) = "" Then
                        MsgBox("in Zeile 2 fehlen Pflichtangaben." & lf2 &
                               "Der Import wird abgebrochen." & lf2 &
                               "Bitte die Meldedatei ergänzen.", MsgBoxStyle.Critical, strPI)
                        o.Close()
                        btn_Speichern.PerformClick()
                        Exit Sub
                    End If
            End Select
        Next
#End Region

        ' ColAdd becomes the first heading column from index 12 on that contains "min,sec", where
        ' the performance columns start. If no cell matches, it stays 0 and the name scan below
        ' starts at column 0.
        For ArrayPos = 12 To strSp.Length - 1
            If strSp(ArrayPos).Contains("min,sec") Then
                ColAdd = ArrayPos
                Exit For
            End If
        Next

        Spalte = 0
        strZeile = o.ReadLine    'erste Zeile mit Spaltenbeschriftung und Wettbewerb lesen
        strSp = Split(strZeile, ";")
        ' The competition names are stored 1-based relative to ColAdd, and Spalte ends as the
        ' position of the last non-empty name. For example, with ColAdd 14 and names in columns
        ' 14, 15 and 17, entries 1, 2 and 4 are filled and Spalte is 4.
        For ArrayPos = ColAdd To strSp.Length - 1
            If strSp(ArrayPos) <> "" Then
                Spalte = ArrayPos - ColAdd + 1
                strWettArray(Spalte) = strSp(ArrayPos)
                If strWettArray(Spalte) = "Dauer- /Geländelauf" Then
                    strWettArray(Spalte) = "Dauer-/Geländelauf"
                End If
            End If
        Next


#Region "Vorkommen und neue Datensätze protokollieren"
        ' The three protocol files are overwritten on each import of this Organisation, not
        ' appended to.
        Dim strPfad_vorhanden As String = ProgVariablen.PfadDaten & "Protokoll vorhandene Datensätze Import Sportfest Datei " &
            Organisation & ".txt"
        Dim sw_vorhanden As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPfad_vorhanden, False, System.Text.Encoding.Default)
        sw_vorhanden.WriteLine("")
        Dim strPfad_neu As String = ProgVariablen.PfadDaten & "Protokoll neue Datensätze Import Sportfest Datei " &
            Organisation & ".txt"
        Dim sw_neu As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPfad_neu, False, System.Text.Encoding.Default)
        sw_neu.WriteLine("")

        Dim strPfad_fehler As String = ProgVariablen.PfadDaten & "Protokoll Fehler Datensätze Import Sportfest Datei " &
            Organisation & ".txt"
        Dim sw_fehler As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPfad_fehler, False, System.Text.Encoding.Default)
        sw_fehler.WriteLine("")
        sw_fehler.WriteLine("Fehler in Meldedatei " & Organisation & vbLf)
#End Region
        ' The shared strBehKl is cleared once per import and set to "I" by the first row with a
        ' disability mark. It is not reset per row.
        strBehKl = ""
        Zeile = 3
        Try
        Do Until o.EndOfStream = True
            strZeile = o.ReadLine    'erste Zeile mit Daten lesen
            ' Only one skipped line is consumed here: the next line is checked only for being
            ' empty, and Anzahl is not raised for it.
            If strZeile.Contains("Mustermann") Or strZeile = "" Then
                strZeile = o.ReadLine    'nächste Zeile lesen
                Zeile = Zeile + 1
                If String.IsNullOrEmpty(strZeile) Then Continue Do
            Else
                Anzahl = Anzahl + 1
                Zeile = Zeile + 1
            End If
            strSp = Split(strZeile, ";")
            ' A row whose last-name cell is empty ends the import loop, and everything after it is
            ' ignored.
            If strSp(1) = "" Then
                Exit Do
            End If
            ProgBar.Value = Anzahl
            Application.DoEvents()
            Try
                ' This first key is built only to trap rows with fewer than five cells. Such a row
                ' saves and reloads the person, value and order data so that earlier rows are
                ' kept, then leaves; the Finally block below still runs.
                strVergleich1 = Trim(strSp(1)) & Trim(strSp(2)) & strSp(3) & UCase(strSp(4)) & Organisation
            Catch
                Beep()
                MsgBox("in Zeile " & Zeile & " ist ein unbekannter Fehler." & lf2 &
                       "Bitte prüfen Sie die Elemente in dieser Zeile", MsgBoxStyle.Critical, strPI)
                o.Close()
                sw_vorhanden.Close()
                sw_neu.Close()
                sw_fehler.Close()
                ProgBar.Visible = False
                ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
                Exit Sub
            End Try

            If Not IsDate(strSp(3)) Then
                ' A missing or invalid birthday is replaced by 31 December of the current year
                ' minus 99. This gives an age of 99, so the age check below logs the row a second
                ' time.
                strSp(3) = "31.12." & DSA.akt_Jahr - 99
                sw_fehler.WriteLine("Fehler im Geburtstag in Zeile: " & Zeile & vbLf & "  " &
                                    strSp(1) & ", " & strSp(2))
                intDSA_Geburtstag = intDSA_Geburtstag + 1
            End If
            ' The match key is last name, first name, birthday as date, gender letter and
            ' Organisation. The gender letter is M or W as it is stored below, so a row with an
            ' empty gender matches the record it was stored as before.
            strVergleich1 = Trim(strSp(1)) & Trim(strSp(2)) & CDate(Trim(strSp(3))) & If(UCase(strSp(4)).Contains("M"), "M", "W") & Organisation

            If strSp(4) = "" Then
                sw_fehler.WriteLine("Fehler: Geschlecht fehlt in Zeile: " & Zeile & vbLf & "  fehlt  " &
                                    strSp(1) & ", " & strSp(2))
                intDSA_Geburtstag = intDSA_Geburtstag + 1
            End If
            ReSu_erf = False
#Region "Vorkommen prüfen"
            ' A last name of "|" marks an unused slot. Only used slots are compared, and the first
            ' match wins.
            For DSnr = 0 To DSA.maxDimDaten
                With Erwerber(DSnr)
                    If .Nachname <> "|" Then
                        strMW = "M"
                        If .byGeschlecht = 0 Then strMW = "W"
                        strVergleich2 = .Nachname & .Vorname & .dtGeburt & strMW & .Sparte
                        If strVergleich2 = strVergleich1 Then
                            sw_vorhanden.WriteLine("vorhanden: " & DSnr & "  " & .Nachname & ", " & .Vorname & " " &
                                                   .dtGeburt)
                            intDSA_vorhanden = intDSA_vorhanden + 1    'vorhandene Erwerber zählen
                            ' This class value has no space after the prefix, but it is replaced
                            ' further down whenever the class cell is filled.
                            .Klasse = strAbkSchule & strSp(6)          'Klasse anpassen
                            ReSu_erf = True
                            Exit For
                        End If
                    End If
                End With
            Next
#End Region
            If ReSu_erf = False Then
                ' A new person takes the first free slot, and any history file left in that slot
                ' is deleted so the person does not inherit it.
                For DSnr = 0 To DSA.maxDimDaten
                    If Erwerber(DSnr).Nachname = "|" Then
                        'falls die Historiendatei des Datensatzes vorhanden ist, löschen
                        If File.Exists(ProgVariablen.PfadHistorie & "DS_" & DSnr & ".txt") Then
                            File.Delete(ProgVariablen.PfadHistorie & "DS_" & DSnr & ".txt")
                        End If
                        intDSA_neu += 1
                        Exit For
                    End If
                Next
                ' When no slot is free, the For loop leaves DSnr at maxDimDaten + 1, so the row is
                ' logged and skipped.
                If DSnr > DSA.maxDimDaten Then
                    sw_fehler.WriteLine("Kein freier Datensatz für Zeile: " & Zeile & vbLf & "  " &
                                        strSp(1) & ", " & strSp(2))
                    intDSA_Geburtstag = intDSA_Geburtstag + 1
                    Continue Do
                End If
            End If

            ' Matched and new records alike are overwritten with the row's values from here on.
            With Erwerber(DSnr)
                .flag_Datenweitergabesperre = False
                If strSp(7) <> "" Then
                    .flag_Datenweitergabesperre = True
                    intDatenweitergabesperre = intDatenweitergabesperre + 1
                End If
                .flag_Fotosperre = False
                .Nachname = Trim(strSp(1))
                .Vorname = Trim(strSp(2))
                .dtGeburt = strSp(3)
                .Ort = Adresse_DS
                ' Takes everything from the seventh character of the birthday's string form, which
                ' is the year when the date prints as dd.mm.yyyy. For example, "05.07.2012" gives
                ' 2012. Jahre is thus a difference of calendar years, not an exact age.
                Jahre = DSA.akt_Jahr - CInt(CStr(.dtGeburt).Substring(6))
                ' Ages up to 5 or from 90 on are only logged, and the record is still kept.
                If Jahre <= 5 Or Jahre >= 90 Then
                    sw_fehler.WriteLine("Fehler beim Alter in Zeile: " & Zeile & vbLf & .Nachname & ", " & .Vorname &
                                        " " & .dtGeburt & " / " & Jahre)
                    sw_fehler.WriteLine()
                    intDSA_Geburtstag = intDSA_Geburtstag + 1
                End If
                .intAlter = Jahre
                .byAK = ClassDSA.ByAK_feststellen(Jahre)
                .byGeschlecht = 0
                If UCase(strSp(4)).Contains("M") Then .byGeschlecht = 1
                .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
                .Sparte = Organisation
                ' A filled disability cell sets class 21. An empty cell leaves any disability
                ' already stored on a matched record unchanged.
                If Trim(strSp(5)) <> "" Then
                    strBehKl = "I"
                    .byBehindert = 21 'Behinderung L_L (21) setzen
                    .BehinderungsKlasse = strBehindertenklasse(.byBehindert)
                End If
                If Trim(UCase(strSp(6))) = "" Then
                    sw_fehler.WriteLine("Klasse fehlt in Zeile: " & Zeile & vbLf & Erwerber(DSnr).Nachname & ", " &
                                        Erwerber(DSnr).Vorname)
                    sw_fehler.WriteLine()
                    intDSA_Geburtstag = intDSA_Geburtstag + 1
                Else
                    .Klasse = strAbkSchule & " " & Trim(UCase(strSp(6))) 'Klasse Teil1 und 2
                End If

                ' Val returns 0 for text, so a non-numeric year fails the lower bound. Accepted
                ' years run from 1911 to the current year.
                If Val(strSp(8)) <= DSA.akt_Jahr And Val(strSp(8)) > 1910 Then
                    ' A stored date still containing year 0001 is the unset default, so an
                    ' existing proof date is never overwritten.
                    If Erwerber(DSnr).dtSchwimmnachweis_am.ToString.Contains("0001") AndAlso IsNumeric(strSp(8)) Then
                        .dtSchwimmnachweis_am = "01.01." & strSp(8)
                    End If
                    .bySchwimmnachweisOK = 0
                    .Schwimmnachweis_Art = "DSA"
                    ' Adults get the current year plus 4. Younger people get their birth year plus
                    ' 17; for example, someone born 12 years ago is valid until 5 years from now.
                    If Jahre > 17 Then
                        .intSchwimmnachweis_bis = DSA.akt_Jahr + 4
                    Else
                        .intSchwimmnachweis_bis = .dtGeburt.Year + 17
                    End If
                    If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                        .bySchwimmnachweisOK = 1
                        intDSA_SN_vorhanden = intDSA_SN_vorhanden + 1
                    End If
                End If

                ' The defaults here apply when none of columns 9 to 11 is marked. If several are
                ' marked, the last marked one sets the flags and Gruppe1.
                ReSu_prüf = 0
                .byGesperrt = 0
                .byDSAgesperrt = 0
                .byMKgesperrt = 1
                .Gruppe1 = ""
                If Trim(UCase(strSp(9))) = "X" Then
                    ReSu_prüf = ReSu_prüf + 1  'Mehrfachangaben vermeiden
                    .byMKgesperrt = 1
                    .byDSAgesperrt = 0
                    .Gruppe1 = "DSA"
                    intGruppe1 = intGruppe1 + 1 'Statistik
                End If
                If Trim(UCase(strSp(10))) = "X" Then
                    ReSu_prüf = ReSu_prüf + 1  'Mehrfachangaben vermeiden
                    .byMKgesperrt = 0
                    .byDSAgesperrt = 1
                    .Gruppe1 = "MK"
                    intGruppe2 = intGruppe2 + 1 'Statistik
                End If

                If Trim(UCase(strSp(11))) = "X" Then
                    ReSu_prüf = ReSu_prüf + 1  'Mehrfachangaben vermeiden
                    .byDSAgesperrt = 0
                    .byMKgesperrt = 1
                    .Gruppe1 = "KiLa"          'Statistik
                    ' KiLa is for ages up to 13. An older person is logged and gets the Gruppe1
                    ' value "Fehler KiLa" instead.
                    If .intAlter > 13 Then
                        sw_fehler.WriteLine("Fehler beim Alter für KiLa in Zeile " & Zeile & vbLf & .Nachname & ", " &
                                            .Vorname & " " & .dtGeburt & "  Alter: " & .intAlter)
                        sw_fehler.WriteLine()
                        intDSA_Geburtstag = intDSA_Geburtstag + 1
                        .Gruppe1 = "Fehler KiLa"
                    Else
                        intKiLa = intKiLa + 1
                    End If
                End If

                ' An X in column 12 counts as one choice only when none of columns 9 to 11 is
                ' marked.
                If Trim(UCase(strSp(12))) = "X" Then
                    If ReSu_prüf = 0 Then ReSu_prüf = 1 'Sportfest stellt reguläre Festlegung dar, also keine Mehrfacherfassung
                    .Gruppe2 = "Spielfest"
                    intGruppe3 = intGruppe3 + 1 'Statistik
                Else
                    .Gruppe2 = "ohne Zuordnung"
                End If

                ' Exactly one choice is required. For example, X in both columns 9 and 10 gives 2,
                ' while no X at all gives 0; either way the row is logged and both groups become
                ' "???", which also skips the value import below.
                If ReSu_prüf <> 1 Then
                    sw_fehler.WriteLine(
                        "Fehler bei den Wettbewerben in Zeile: " & Zeile + 1 & vbLf & "Wettbewerbe: " & ReSu_prüf &
                        "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                    sw_fehler.WriteLine()
                    intDSA_Geburtstag = intDSA_Geburtstag + 1
                    .Gruppe1 = "???"
                    .Gruppe2 = "???"
                End If

                If ReSu_erf = False Then sw_neu.WriteLine("neu: " & DSnr & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                ' The remark is replaced by the import date on every import, not appended.
                .Bemerkung = "* Datenimport " & Date.Now.ToShortDateString()

                Dim strWert_DSA As String = ""
                Dim strWert_Datei As String = ""
                Dim strDis As String
                ' The value and age-class tables are reloaded for every row before the values are
                ' converted.
                Call WerteDateienDSA_undAKs_einlesen()
                ReCa = 1
                ' Only rows in the DSA group carry performance values; for all other groups the
                ' value columns are ignored.
                If Erwerber(DSnr).Gruppe1 = "DSA" Then
                    ReCa = 1
                    With Sportwerte(DSnr)
                        ' Column ColAdd + k pairs with strWettArray(k + 1) through ReCa; an
                        ' empty competition header cell leaves its place empty.
                        For ArrayPos = ColAdd To Spalte + ColAdd - 1
                            strDis = strWettArray(ReCa)
                            If strDis = "Dauer- /Geländelauf" Then
                                strDis = "Dauer-/Geländelauf"
                            End If
                            ' Values are normalised into a comma form. For example, "3:45,2 min"
                            ' loses "min", keeps the part before the comma and becomes "3,45",
                            ' while "1:00,5" loses ":00" and becomes "1,5".
                            strWert_Datei = Trim(strSp(ArrayPos))
                            If strWert_Datei <> "" Then
                                If strWert_Datei.Contains("min") Then
                                    strWert_Datei = Trim(Replace(strWert_Datei, "min", ""))
                                End If
                                If Trim(strWert_Datei).Contains(":00") Then
                                    strWert_Datei = strWert_Datei.Replace(":00", "")
                                End If
                                If Trim(strWert_Datei).Contains(":") And Trim(strWert_Datei).Contains(",") Then
                                    strWert_Datei = strWert_Datei.Split(CChar(","))(0)
                                    strWert_Datei = strWert_Datei.Replace(":", ",")
                                End If
                                If Trim(strWert_Datei).Contains(":") Then
                                    strWert_Datei = strWert_Datei.Replace(":", ",")
                                End If
                                ' A value still not numeric after normalising is logged, and the
                                ' column is skipped.
                                If Not IsNumeric(strWert_Datei) Then
                                    sw_fehler.WriteLine(
                                        "Fehler bei den Sportwerten in Zeile: " & Zeile & vbLf & "  Disziplin: " &
                                        strDis & " für DSA nicht zulässig  Wert: " & strWert_Datei & "  " & Erwerber(DSnr).Nachname &
                                        ", " &
                                        Erwerber(DSnr).Vorname & vbLf)
                                    intDSA_Geburtstag = intDSA_Geburtstag + 1
                                Else
                                    ' The lookup below indexes through the shared DS, set to the
                                    ' current record. strBronze is cleared for each value.
                                    DS = DSnr
                                    strBronze = ""
                                    ' The discipline is searched in the table for the person's
                                    ' gender, and the first name match is used. A name found
                                    ' nowhere drops the value without any log entry.
                                    For AnzDisziplin As Integer = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                                        If strSportDisziplin(Erwerber(DS).byGeschlecht, AnzDisziplin) = strDis Then
                                            ' An "x" in the bronze condition table for gender,
                                            ' discipline and age class means the discipline cannot
                                            ' be chosen at that age. Such a value is logged and
                                            ' not stored.
                                            If strBedingungBronze(Erwerber(DS).byGeschlecht, AnzDisziplin,
                                                                  Erwerber(DS).byAK) = "x" And strWert_Datei <> "" Then
                                                sw_fehler.WriteLine(
                                                    "Fehler bei den Sportwerten in Zeile: " & Zeile & vbLf & " Disziplin: " &
                                                    strDis & " nicht wählbar. " & Erwerber(DS).Nachname & ", " &
                                                    Erwerber(DS).Vorname & vbLf)
                                                intDSA_Geburtstag = intDSA_Geburtstag + 1
                                            End If

                                            If strBedingungBronze(Erwerber(DS).byGeschlecht, AnzDisziplin,
                                                                  Erwerber(DS).byAK) <> "x" And strWert_Datei <> "" Then
                                                ClassDSA.Daten_Disziplin_setzen(strSportDisziplin(Erwerber(DS).byGeschlecht,
                                                                                                  AnzDisziplin))
                                                ' The file value is converted into the program's
                                                ' value format and rated to a stage. The counter is
                                                ' raised even if the stage turns out too low to be
                                                ' stored.
                                                strWert_DSA = ClassDSA.FuncWerteDOSBnachDSAwandeln(strWert_Datei, textformat)
                                                Dim bySt As Byte = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert_DSA)
                                                intDSA_Schwimmnachweis = intDSA_Schwimmnachweis + 1
                                                ' The slot is chosen from the shared BJS_Gruppe
                                                ' after the discipline has been set. A group outside
                                                ' 1 to 4 stores nothing.
                                                Select Case BJS_Gruppe
                                                    Case 1
                                                        ' A slot keeps its better result: for example, a
                                                        ' stored stage 2 stays against a new 1, but a 2 or 3
                                                        ' replaces it.
                                                        If bySt < .byStufe1 Then Exit Select
                                                        .Disziplin1 = strDis
                                                        .Wert1 = strWert_DSA
                                                        .Prüfer1 = "DÜ"
                                                        .AbnahmeOrt1 = at_Ort
                                                        ' Only day and month are written as the acceptance
                                                        ' date.
                                                        .Abnahmedatum1 = "01.01."
                                                        .byStufe1 = bySt
                                                    Case 2
                                                        If bySt < .byStufe2 Then Exit Select
                                                        .Disziplin2 = strDis
                                                        .Wert2 = strWert_DSA
                                                        .Prüfer2 = "DÜ"
                                                        .AbnahmeOrt2 = at_Ort
                                                        .Abnahmedatum2 = "01.01."
                                                        .byStufe2 = bySt
                                                    Case 3
                                                        If bySt < .byStufe3 Then Exit Select
                                                        .Disziplin3 = strDis
                                                        .Wert3 = strWert_DSA
                                                        .Prüfer3 = "DÜ"
                                                        .AbnahmeOrt3 = at_Ort
                                                        .Abnahmedatum3 = "01.01."
                                                        .byStufe3 = bySt
                                                    Case 4
                                                        If bySt < .byStufe4 Then Exit Select
                                                        .Disziplin4 = strDis
                                                        .Wert4 = strWert_DSA
                                                        .Prüfer4 = "DÜ"
                                                        .AbnahmeOrt4 = at_Ort
                                                        .Abnahmedatum4 = "01.01."
                                                        .byStufe4 = bySt
                                                End Select
                                            End If
                                            With Erwerber(DS)
                                                ' Swimming disciplines also update the
                                                ' swimming-proof state.
                                                If UCase(strDis).Contains("SCHWIMMEN") Then Schwimmnachweis_prüfen(strDis)
                                            End With
                                            ' The certificate check runs after each stored
                                            ' discipline and once more after all columns.
                                            frm_Dateneingabe.Urkunde_prüfen(DSnr)
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            ReCa += 1
                        Next ArrayPos
                    End With
                    frm_Dateneingabe.Urkunde_prüfen(DSnr) 'Urkundenart und Stufe prüfen - für Import nicht nötig, aber sinnvoll
                End If
            End With

        Loop
        Finally
        ' Runs on every exit from the import loop, including the Exit Sub above and exceptions,
        ' which still leave the method afterwards.
        o.Close()
        sw_vorhanden.Close()
        sw_neu.Close()
        sw_fehler.Close()
        End Try


        '<--- Teilnehmer erfassen, die nicht in der Teilnehmerliste der Schule sind
        Anzahl = 0
        ' Anzahl is restarted as the number of this Organisation's records, and the next pass
        ' subtracts the rows found among them.
        For DS = 0 To DSA.maxDimDaten
            If Erwerber(DS).Sparte = Organisation Then Anzahl = Anzahl + 1
        Next

#Region "Abgegangene Datensätze kennzeichnen"
        ' The second pass skips all three header rows, including the competition-name row, before
        ' reading data.
        o = My.Computer.FileSystem.OpenTextFileReader(strPfadSource, System.Text.Encoding.Default)
        strZeile = o.ReadLine    'erste Zeile mit Überschriftenzeile
        strZeile = o.ReadLine    'Spaltenüberschriften Kopfzeile
        strZeile = o.ReadLine    'erste Zeile mit Daten lesen
        Do Until o.EndOfStream = True
            strZeile = o.ReadLine    'erste Zeile mit Daten lesen
            If strZeile.Contains("Mustermann") Or strZeile = "" Then GoTo weiter_zeile
            strSp = Split(strZeile, ";")
            If strSp(1) = "" Then
                Exit Do
            End If
            If Not IsDate(strSp(3)) Then
                strSp(3) = "31.12." & DSA.akt_Jahr - 99
            End If
            Dim at_Date As Date = CDate(Trim(strSp(3)))
            ' In this pass the gender cell is used uppercased as it stands, not reduced to M or W
            ' as in the first pass.
            strVergleich1 = Trim(strSp(1)) & Trim(strSp(2)) & at_Date & UCase(strSp(4)) & Organisation

            For DS = 0 To DSA.maxDimDaten    'vorhandene Datensätze suche
                ReSu_erf = False
                With Erwerber(DS)
                    If Erwerber(DS).Sparte = Organisation Then
                        If .byGeschlecht = 0 Then
                            strMW = "W"
                        Else
                            strMW = "M"
                        End If
                        strVergleich2 = .Nachname & .Vorname & .dtGeburt & strMW & .Sparte
                        ' The comparison ignores case, and each row subtracts at most one, for the
                        ' first matching record.
                        If UCase(strVergleich2) = UCase(strVergleich1) Then
                            Anzahl -= 1
                            Exit For
                        End If
                    End If
                End With
            Next
weiter_zeile:
        Loop
        o.Close()

        'Schreiben der Datei mit den abgegangene Datensätzen
        strPfad_abgegangen = ProgVariablen.PfadDaten & "Protokoll abgegegangene Datensätze " & Organisation & ".txt"
        ' This protocol is also overwritten on each import of the Organisation.
        sw_abgegangen = My.Computer.FileSystem.OpenTextFileWriter(strPfad_abgegangen, False, System.Text.Encoding.Default)
        sw_abgegangen.WriteLine("abgegangen: " & Organisation)
        sw_abgegangen.WriteLine()
        intDSA_abgegangen = 0
        ' The third pass rereads the whole file once for each record of this Organisation, so its
        ' cost grows with records times rows.
        For DS = 0 To DSA.maxDimDaten
            ReSu_erf = False
            If Erwerber(DS).Sparte = Organisation Then
                With Erwerber(DS)
                    If .byGeschlecht = 0 Then
                        strMW = "W"
                    Else
                        strMW = "M"
                    End If
                    strVergleich1 = .Nachname & .Vorname & .dtGeburt & strMW & .Sparte

                    o = My.Computer.FileSystem.OpenTextFileReader(strPfadSource, System.Text.Encoding.Default)
                    strZeile = o.ReadLine    'erste Zeile mit Überschriftenzeile
                    strZeile = o.ReadLine    'Spaltenüberschriften Kopfzeile
                    strZeile = o.ReadLine    'erste Zeile mit Daten lesen
                    Do Until o.EndOfStream = True
                        strZeile = o.ReadLine    'erste Zeile mit Daten lesen
                        If strZeile.Contains("Mustermann") Or strZeile = "" Then GoTo weiter_zeile1
                        strSp = Split(strZeile, ";")
                        If strSp(1) = "" Then
                            Exit Do
                        End If
                        If Not IsDate(strSp(3)) Then
                            strSp(3) = "31.12." & DSA.akt_Jahr - 99
                        End If
                        Dim at_Date As Date = CDate(Trim(strSp(3)))
                        ' Here the key is built exactly as in the first pass, so a record stored
                        ' from a row matches that row again.
                        strVergleich2 = Trim(strSp(1)) & Trim(strSp(2)) & at_Date & If(UCase(strSp(4)).Contains("M"), "M", "W") & Organisation
                        ReSu_erf = False
                        If UCase(strVergleich1) = UCase(strVergleich2) Then
                            ReSu_erf = True    'Wenn vorhanden, dann ReSu_erf = True, Datensatz gefunden
                            Exit Do
                        End If
weiter_zeile1:
                    Loop
                    ' A record that no row matches is kept but marked "abgegangen" in its class
                    ' and both groups.
                    If ReSu_erf = False Then                'Datensatz ist nicht in Meldedatei - kann "abgegangen sein"
                        intDSA_abgegangen += 1        'Counter
                        With Erwerber(DS)
                            sw_abgegangen.WriteLine("abgegangen: " & DS & " " & .Nachname & ", " & .Vorname & " " &
                                                    .dtGeburt & " " & strMW)
                            .Klasse = "abgegangen"
                            .Gruppe1 = "abgegangen"
                            .Gruppe2 = "abgegangen"
                        End With
                    End If
                End With
            End If
            ' Runs for every slot, including those of other Organisations, and then closes the
            ' reader last opened.
            o.Close()
        Next DS
        sw_abgegangen.Close()
        o.Close()
#End Region
        ' The result routine receives all counters and protocol paths, with Anzahl now holding the
        ' records not found in the file during the second pass.
        Call Sportfest_Meldedatei_einlesen_Ergebnis(intDSA_Schwimmnachweis, Anzahl, intDSA_Geburtstag, strPfad_fehler,
            intDSA_neu, strPfad_neu, intDSA_vorhanden, strPfad_vorhanden, intDSA_SN_vorhanden,
            intDatenweitergabesperre, intSonstige, intGruppe1, intGruppe2, intKiLa, intGruppe3, intDSA_abgegangen,
            strPfad_abgegangen)
    End Sub
#End Region

#End Region

End Class
