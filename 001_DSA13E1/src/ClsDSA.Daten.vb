Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text

Partial Public Class ClsDSA

#Region "Erwerberdaten speichern"

    ''' <summary>
    ''' Schreibt Persdaten.txt (UTF-8) Zeile für Zeile so, wie Erwerber_einlesen_13 sie liest:
    ''' Zeile 1 maxDimDaten, dann je Datensatz 76 Zeilen. Danach gilt Version 13.
    ''' </summary>
    Sub Erwerber_speichern(ByVal Ziel As String)
        ' eine unlesbare Datei bleibt für die Datenwiederherstellung erhalten (Erwerber_einlesen_3)
        If flag_Persdaten_unlesbar Then Exit Sub
        ' The file is opened with append False, so any existing Persdaten.txt is replaced in full.
        Dim sw As StreamWriter = Nothing
        Try
            sw = My.Computer.FileSystem.OpenTextFileWriter(Ziel & "Persdaten.txt", False, System.Text.Encoding.UTF8)
            With sw
                ' maxDimDaten goes first so the reader knows how many records follow. The loop
                ' runs from 0 to maxDimDaten inclusive, so a value of 99 writes 100 records.
                .WriteLine(DSA.maxDimDaten)
                For X = 0 To DSA.maxDimDaten
                    With Erwerber(X)
                        sw.WriteLine(.intDSNr)
                        ' Every free-text field goes through FuncZeile. Numbers, bytes, flags and
                        ' dates are written with their plain ToString text.
                        sw.WriteLine(FuncZeile(.Nachname))
                        sw.WriteLine(FuncZeile(.Vorname))
                        sw.WriteLine(FuncZeile(.Sparte))
                        sw.WriteLine(FuncZeile(.Ort))
                        sw.WriteLine(FuncZeile(.Weg))
                        sw.WriteLine(FuncZeile(.EMail))
                        sw.WriteLine(FuncZeile(.Telefon))
                        sw.WriteLine(FuncZeile(.Land))
                        sw.WriteLine(FuncZeile(.Bemerkung))
                        sw.WriteLine(FuncZeile(.Titel))
                        sw.WriteLine(FuncZeile(.PKintern))
                        sw.WriteLine(FuncZeile(.UrkNr))
                        sw.WriteLine(FuncZeile(.letzteUrkNr))
                        sw.WriteLine(FuncZeile(.letzteUrkunde))
                        sw.WriteLine(FuncZeile(.AK))
                        sw.WriteLine(FuncZeile(.BehinderungsKlasse))
                        sw.WriteLine(FuncZeile(.Schwimmnachweis_Art))
                        sw.WriteLine(FuncZeile(.Gruppe1))
                        sw.WriteLine(FuncZeile(.Prüfer_für_Unterschrift))
                        sw.WriteLine(FuncZeile(.Bemerkung_intern))
                        sw.WriteLine(FuncZeile(.Gruppe2))
                        sw.WriteLine(FuncZeile(.Klasse))
                        sw.WriteLine(.intAlter)
                        sw.WriteLine(.intLetzteUrkundeJahr)
                        sw.WriteLine(.intSchwimmnachweis_bis)
                        sw.WriteLine(.intID_DOSB)
                        sw.WriteLine(FuncZeile(.strID_DOSB))
                        sw.WriteLine(.byBJS_Urkunde)
                        sw.WriteLine(.byBJS_BehKl)
                        sw.WriteLine(.intDSfremd)
                        sw.WriteLine(.intStNr)
                        sw.WriteLine(.byGeschlecht)
                        sw.WriteLine(.byAK)
                        sw.WriteLine(.byBehinderungProzent)
                        sw.WriteLine(.byDSAsErw)
                        sw.WriteLine(.byDSAsJug)
                        sw.WriteLine(.byDSAgesperrt)
                        sw.WriteLine(.byBJSgesperrt)
                        sw.WriteLine(.byMKgesperrt)
                        sw.WriteLine(.byBehindert)
                        sw.WriteLine(.byUrkunde)
                        sw.WriteLine(.byDSA_Bronze)
                        sw.WriteLine(.byDSA_Silber)
                        sw.WriteLine(.byDSA_Gold)
                        sw.WriteLine(.bySchwimmnachweisOK)
                        sw.WriteLine(.byFamilie)
                        sw.WriteLine(.byVorhandenes_Abzeichen)
                        sw.WriteLine(.byKeineAbzeichen)
                        sw.WriteLine(.byGeneration)
                        sw.WriteLine(.intRiege)
                        sw.WriteLine(.byaktiv)
                        ' Booleans are written as their ToString text ("True"/"False"), so the
                        ' reader has to convert that text back.
                        sw.WriteLine(.Flag_DS_gelöscht)
                        sw.WriteLine(.flag_Datenweitergabesperre)
                        sw.WriteLine(.flag_fürAlles)
                        sw.WriteLine(.flag_Gast)
                        sw.WriteLine(.flag_Familienvertreter)
                        sw.WriteLine(.flag_verbessern)
                        sw.WriteLine(.flag_bezahlt)
                        sw.WriteLine(.flag_beh_EndoPass)
                        sw.WriteLine(.flag_beh_Gutachten)
                        sw.WriteLine(.flag_StartNr_Gedruckt)
                        sw.WriteLine(.flag_Fotosperre)
                        sw.WriteLine(.flag_Funktionäre_Urkunde_kostenfrei)
                        sw.WriteLine(.flag_Funktionäre_Abzeichen_kostenfrei)
                        sw.WriteLine(.flag_Funktionäre_Urkunde_kostenfrei_KSB)
                        sw.WriteLine(.flag_Funktionäre_Abzeichen_kostenfrei_KSB)
                        ' Dates are written with Date.ToString in the current culture. Reading
                        ' them back has to use a culture that parses the same text.
                        sw.WriteLine(.dtGeburt)
                        sw.WriteLine(.dtLaufzettelgedruckt)
                        sw.WriteLine(.dtPrüfkartegedruckt)
                        sw.WriteLine(.dtUrkundegedruckt)
                        sw.WriteLine(.dtSchwimmnachweis_am)
                        sw.WriteLine(.dtUrkundendatei_geschrieben)
                        sw.WriteLine(FuncZeile(.Nutzer))
                        sw.WriteLine(.dtÄnderung)
                        ' The "-----" line closes each record and keeps the fixed line count per
                        ' record visible in the file.
                        sw.WriteLine("-----")
                    End With
                Next
                .Close()
            End With

            ' This line runs only after every record was written without an exception. If writing
            ' fails, the stored version and the settings stay as they were.
            Einstellungen.intVersionErwerber = 13
            ClassProgs.Einstellungen_speichern()

        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Erwerber speichern...")
        Finally
            ' The Finally block also closes the writer after an error. Closing a StreamWriter that
            ' is already closed has no further effect.
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ein Feld je Zeile: Zeilenumbrüche im Text würden alle folgenden Felder verschieben.
    ''' </summary>
    Private Function FuncZeile(ByVal Text As String) As String
        ' In VB, Text = Nothing is true for both Nothing and "", so both give "". Otherwise each
        ' CR and each LF becomes a space, so "a" & vbCrLf & "b" becomes "a  b" with two spaces.
        If Text = Nothing Then Return ""
        Return Text.Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    ''' <summary>
    ''' Versionen 0 bis 2 entstehen, wenn Einstellungen.txt fehlt: die Datei wird im aktuellen
    ''' Aufbau gelesen (bei einem Fehler geht es über die älteren Leser bis Version 3).
    ''' </summary>
    Public Sub Erwerber_einlesen_0(ByVal Source As String)
        ' The data are marked as the current layout before the version-13 reader runs, so a later
        ' save keeps this version.
        Einstellungen.intVersionErwerber = 13
        Erwerber_einlesen_13(Source)
    End Sub

    Public Sub Erwerber_einlesen_1(ByVal Source As String)
        ' Versions 1 and 2 take the same path as version 0.
        Erwerber_einlesen_0(Source)
    End Sub

    Public Sub Erwerber_einlesen_2(ByVal Source As String)
        Erwerber_einlesen_0(Source)
    End Sub

    ''' <summary>
    ''' Aufbau vor Version 4 wird nicht mehr gelesen: die Datei bleibt unverändert, das Programm
    ''' schaltet in die Datenwiederherstellung.
    ''' </summary>
    Public Sub Erwerber_einlesen_3(ByVal Source As String)
        ' Erwerber_einlesen speichert nach jedem älteren Leser: das Speichern entfällt ab jetzt, das
        ' erneute Lesen meldet die beschädigte Datei und setzt flag_schwerer_Datenfehler
        flag_Persdaten_unlesbar = True
        ' -1 lies outside the numbers 0 to 13 that the readers here are named for.
        Einstellungen.intVersionErwerber = -1
    End Sub

    ''' <summary>
    ''' In the code shown, only Erwerber_einlesen_3 sets this flag and only Erwerber_speichern reads
    ''' it. Once it is True, every later save of Persdaten.txt in this session is skipped.
    ''' </summary>
    Private flag_Persdaten_unlesbar As Boolean

#End Region

#Region "Sportwerte speichern und einlesen"

    ''' <summary>
    ''' Sportwerte.txt: je Datensatz eine Trennzeile, dann je Gruppe 1..4
    ''' Disziplin, Wert, Abnahmedatum, AbnahmeOrt, Prüfer, intDisziplinNr, byStufe.
    ''' </summary>
    Sub Sportwerte_speichern(ByVal Ziel As String)
        Dim sw As StreamWriter = Nothing
        Try
            ' Sportwerte.txt is replaced in full. Records are written from 0 to maxDimDaten in
            ' index order, and the reader relies on that order.
            sw = My.Computer.FileSystem.OpenTextFileWriter(Ziel & "Sportwerte.txt", False, System.Text.Encoding.UTF8)
            For X = 0 To DSA.maxDimDaten
                With Sportwerte(X)
                    ' The separator carries the record index for anyone reading the file. The
                    ' reader checks only that the line is not empty.
                    sw.WriteLine("----- " & X & " -----")
                    sw.WriteLine(FuncZeile(.Disziplin1))
                    sw.WriteLine(FuncZeile(.Wert1))
                    sw.WriteLine(FuncZeile(.Abnahmedatum1))
                    sw.WriteLine(FuncZeile(.AbnahmeOrt1))
                    sw.WriteLine(FuncZeile(.Prüfer1))
                    sw.WriteLine(.intDisziplinNr1)
                    ' intDisziplinNr and byStufe are written as plain numbers. The reader converts
                    ' them with CInt and CByte, which throw on empty or non-numeric lines.
                    sw.WriteLine(.byStufe1)
                    sw.WriteLine(FuncZeile(.Disziplin2))
                    sw.WriteLine(FuncZeile(.Wert2))
                    sw.WriteLine(FuncZeile(.Abnahmedatum2))
                    sw.WriteLine(FuncZeile(.AbnahmeOrt2))
                    sw.WriteLine(FuncZeile(.Prüfer2))
                    sw.WriteLine(.intDisziplinNr2)
                    sw.WriteLine(.byStufe2)
                    sw.WriteLine(FuncZeile(.Disziplin3))
                    sw.WriteLine(FuncZeile(.Wert3))
                    sw.WriteLine(FuncZeile(.Abnahmedatum3))
                    sw.WriteLine(FuncZeile(.AbnahmeOrt3))
                    sw.WriteLine(FuncZeile(.Prüfer3))
                    sw.WriteLine(.intDisziplinNr3)
                    sw.WriteLine(.byStufe3)
                    sw.WriteLine(FuncZeile(.Disziplin4))
                    sw.WriteLine(FuncZeile(.Wert4))
                    sw.WriteLine(FuncZeile(.Abnahmedatum4))
                    sw.WriteLine(FuncZeile(.AbnahmeOrt4))
                    sw.WriteLine(FuncZeile(.Prüfer4))
                    sw.WriteLine(.intDisziplinNr4)
                    sw.WriteLine(.byStufe4)
                End With
            Next
            sw.Close()
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Sportwerte speichern...")
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    Sub Sportwerte_einlesen(ByVal Source As String)
        ' Without a file, every record from 0 to maxDimDaten gets the defaults, with 9 as the
        ' second argument.
        If Not File.Exists(Source & "Sportwerte.txt") Then
            For X = 0 To DSA.maxDimDaten
                Sportwerte_Default_setzen(X, 9)
            Next
            Exit Sub
        End If

        Dim sr As StreamReader = Nothing
        Try
            sr = My.Computer.FileSystem.OpenTextFileReader(Source & "Sportwerte.txt", System.Text.Encoding.UTF8)
            For X = 0 To DSA.maxDimDaten
                ' neue Datensätze nach dem letzten Speichern
                If sr.ReadLine = Nothing Then
                    Sportwerte_Default_setzen(X, 9)
                    Continue For
                End If
                With Sportwerte(X)
                    .Disziplin1 = sr.ReadLine
                    .Wert1 = sr.ReadLine
                    .Abnahmedatum1 = sr.ReadLine
                    .AbnahmeOrt1 = sr.ReadLine
                    .Prüfer1 = sr.ReadLine
                    ' CInt and CByte throw on empty or non-numeric lines. The Catch then reports
                    ' the error, and the loop does not continue: the current record keeps what it
                    ' had read so far, and later records keep their previous values.
                    .intDisziplinNr1 = CInt(sr.ReadLine)
                    .byStufe1 = CByte(sr.ReadLine)
                    .Disziplin2 = sr.ReadLine
                    .Wert2 = sr.ReadLine
                    .Abnahmedatum2 = sr.ReadLine
                    .AbnahmeOrt2 = sr.ReadLine
                    .Prüfer2 = sr.ReadLine
                    .intDisziplinNr2 = CInt(sr.ReadLine)
                    .byStufe2 = CByte(sr.ReadLine)
                    .Disziplin3 = sr.ReadLine
                    .Wert3 = sr.ReadLine
                    .Abnahmedatum3 = sr.ReadLine
                    .AbnahmeOrt3 = sr.ReadLine
                    .Prüfer3 = sr.ReadLine
                    .intDisziplinNr3 = CInt(sr.ReadLine)
                    .byStufe3 = CByte(sr.ReadLine)
                    .Disziplin4 = sr.ReadLine
                    .Wert4 = sr.ReadLine
                    .Abnahmedatum4 = sr.ReadLine
                    .AbnahmeOrt4 = sr.ReadLine
                    .Prüfer4 = sr.ReadLine
                    .intDisziplinNr4 = CInt(sr.ReadLine)
                    .byStufe4 = CByte(sr.ReadLine)
                End With
            Next
            ' The fields are read in exactly the order Sportwerte_speichern writes them. Moving
            ' one line in either method shifts every later field and every later record.
            sr.Close()
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Sportwerte einlesen...")
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try
    End Sub

#End Region

#Region "Bestellungen speichern und einlesen"

    ''' <summary>
    ''' Bestellungen.txt: je Datensatz eine Trennzeile, Bestellsumme, bezahlt am, bestellt am,
    ''' ein Reservedatum, dann 46 Schalter (Reihenfolge wie die Datenintegration sie liest).
    ''' </summary>
    Sub Bestellungen_speichern(ByVal Pfad As String)
        Dim sw As StreamWriter = Nothing
        Try
            ' Bestellungen.txt is replaced in full. Each record starts with its separator line,
            ' and the reader takes the fields after it purely by position.
            sw = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Bestellungen.txt", False, System.Text.Encoding.UTF8)
            For X = 0 To DSA.maxDimDaten
                With Bestellungen(X)
                    sw.WriteLine("----- " & X & " -----")
                    ' The sum, the two dates and the switches are written with plain ToString text
                    ' in the current culture. Bestellungen_einlesen converts them back with CDbl,
                    ' CDate and CBool.
                    sw.WriteLine(.Bestellsumme)
                    sw.WriteLine(.dtBezahltam)
                    sw.WriteLine(.dtBestelltam)
                    ' The reserve date is always written as Date.MinValue. Bestellungen_einlesen
                    ' reads this line and throws it away.
                    sw.WriteLine(Date.MinValue)
                    sw.WriteLine(.Bestellt)
                    sw.WriteLine(.Bezahlt)
                    sw.WriteLine(.Urkunde_Erw)
                    sw.WriteLine(.Urkunde_Jug)
                    sw.WriteLine(.AbzBronzeErw)
                    sw.WriteLine(.AbzSilberErw)
                    sw.WriteLine(.AbzGoldErw)
                    sw.WriteLine(.AbzBronzeJug)
                    sw.WriteLine(.AbzSilberJug)
                    sw.WriteLine(.AbzGoldJug)
                    sw.WriteLine(.BandschnalleBronze)
                    sw.WriteLine(.BandschnalleSilber)
                    sw.WriteLine(.BandschnalleGold)
                    sw.WriteLine(.AbzBiColor5)
                    sw.WriteLine(.AbzBiColor10)
                    sw.WriteLine(.AbzBiColor15)
                    sw.WriteLine(.AbzBiColor20)
                    sw.WriteLine(.AbzBiColor25)
                    sw.WriteLine(.AbzBiColor30)
                    sw.WriteLine(.AbzBiColor35)
                    sw.WriteLine(.AbzBiColor40)
                    sw.WriteLine(.AbzBiColor45)
                    sw.WriteLine(.AbzBiColor50)
                    sw.WriteLine(.AbzBiColor55)
                    sw.WriteLine(.AbzBiColor60)
                    sw.WriteLine(.AbzBiColor65)
                    sw.WriteLine(.AbzBiColor70)
                    sw.WriteLine(.AbzBiColor75)
                    sw.WriteLine(.AbzBiColor80)
                    sw.WriteLine(.BandschnalleBicolor5)
                    sw.WriteLine(.BandschnalleBicolor10)
                    sw.WriteLine(.BandschnalleBicolor15)
                    sw.WriteLine(.BandschnalleBicolor20)
                    sw.WriteLine(.BandschnalleBicolor25)
                    sw.WriteLine(.BandschnalleBicolor30)
                    sw.WriteLine(.BandschnalleBicolor35)
                    sw.WriteLine(.BandschnalleBicolor40)
                    sw.WriteLine(.BandschnalleBicolor45)
                    sw.WriteLine(.BandschnalleBicolor50)
                    sw.WriteLine(.BandschnalleBicolor55)
                    sw.WriteLine(.BandschnalleBicolor60)
                    sw.WriteLine(.BandschnalleBicolor65)
                    sw.WriteLine(.BandschnalleBicolor70)
                    sw.WriteLine(.BandschnalleBicolor75)
                    sw.WriteLine(.BandschnalleBicolor80)
                End With
            Next
            sw.Close()
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Bestellungen speichern...")
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    Sub Bestellungen_einlesen(ByVal Pfad As String)
        If Not File.Exists(Pfad & "Bestellungen.txt") Then
            For X = 0 To DSA.maxDimDaten
                Bestellungen_Default_setzen(X)
            Next
            Exit Sub
        End If

        Dim sr As StreamReader = Nothing
        Try
            sr = My.Computer.FileSystem.OpenTextFileReader(Pfad & "Bestellungen.txt", System.Text.Encoding.UTF8)
            For X = 0 To DSA.maxDimDaten
                ' neue Datensätze nach dem letzten Speichern
                If sr.ReadLine = Nothing Then
                    Bestellungen_Default_setzen(X)
                    Continue For
                End If
                With Bestellungen(X)
                    ' CDbl and CDate parse in the current culture, the same culture in which
                    ' Bestellungen_speichern wrote the values. If any conversion fails, the Catch
                    ' ends the whole load.
                    .Bestellsumme = CDbl(sr.ReadLine)
                    .dtBezahltam = CDate(sr.ReadLine)
                    .dtBestelltam = CDate(sr.ReadLine)
                    ' The reserve line is read and discarded. Leaving this line out would shift
                    ' every switch by one field.
                    sr.ReadLine()
                    .Bestellt = CBool(sr.ReadLine)
                    .Bezahlt = CBool(sr.ReadLine)
                    .Urkunde_Erw = CBool(sr.ReadLine)
                    .Urkunde_Jug = CBool(sr.ReadLine)
                    .AbzBronzeErw = CBool(sr.ReadLine)
                    .AbzSilberErw = CBool(sr.ReadLine)
                    .AbzGoldErw = CBool(sr.ReadLine)
                    .AbzBronzeJug = CBool(sr.ReadLine)
                    .AbzSilberJug = CBool(sr.ReadLine)
                    .AbzGoldJug = CBool(sr.ReadLine)
                    .BandschnalleBronze = CBool(sr.ReadLine)
                    .BandschnalleSilber = CBool(sr.ReadLine)
                    .BandschnalleGold = CBool(sr.ReadLine)
                    .AbzBiColor5 = CBool(sr.ReadLine)
                    .AbzBiColor10 = CBool(sr.ReadLine)
                    .AbzBiColor15 = CBool(sr.ReadLine)
                    .AbzBiColor20 = CBool(sr.ReadLine)
                    .AbzBiColor25 = CBool(sr.ReadLine)
                    .AbzBiColor30 = CBool(sr.ReadLine)
                    .AbzBiColor35 = CBool(sr.ReadLine)
                    .AbzBiColor40 = CBool(sr.ReadLine)
                    .AbzBiColor45 = CBool(sr.ReadLine)
                    .AbzBiColor50 = CBool(sr.ReadLine)
                    .AbzBiColor55 = CBool(sr.ReadLine)
                    .AbzBiColor60 = CBool(sr.ReadLine)
                    .AbzBiColor65 = CBool(sr.ReadLine)
                    .AbzBiColor70 = CBool(sr.ReadLine)
                    .AbzBiColor75 = CBool(sr.ReadLine)
                    .AbzBiColor80 = CBool(sr.ReadLine)
                    .BandschnalleBicolor5 = CBool(sr.ReadLine)
                    .BandschnalleBicolor10 = CBool(sr.ReadLine)
                    .BandschnalleBicolor15 = CBool(sr.ReadLine)
                    .BandschnalleBicolor20 = CBool(sr.ReadLine)
                    .BandschnalleBicolor25 = CBool(sr.ReadLine)
                    .BandschnalleBicolor30 = CBool(sr.ReadLine)
                    .BandschnalleBicolor35 = CBool(sr.ReadLine)
                    .BandschnalleBicolor40 = CBool(sr.ReadLine)
                    .BandschnalleBicolor45 = CBool(sr.ReadLine)
                    .BandschnalleBicolor50 = CBool(sr.ReadLine)
                    .BandschnalleBicolor55 = CBool(sr.ReadLine)
                    .BandschnalleBicolor60 = CBool(sr.ReadLine)
                    .BandschnalleBicolor65 = CBool(sr.ReadLine)
                    .BandschnalleBicolor70 = CBool(sr.ReadLine)
                    .BandschnalleBicolor75 = CBool(sr.ReadLine)
                    .BandschnalleBicolor80 = CBool(sr.ReadLine)
                End With
            Next
            sr.Close()
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Bestellungen einlesen...")
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try
    End Sub

    Public Sub Bestellungen_Default_setzen(ByVal a As Integer)
        ' The entry is replaced by a new instance with all fields at their defaults: no orders,
        ' sum 0. Bemerkung is then set to "" so it is not Nothing.
        Bestellungen(a) = New Bestellungen1
        Bestellungen(a).Bemerkung = ""
    End Sub

#End Region

#Region "Listen: Sparten, Abnahmeorte, Prüfer, Anreden, PLUS-Sparten"

    Public Sub Sparten_einlesen(ByVal Pfad As String)
        Dim buffer As String
        ' -1 marks an empty list. Each accepted line raises the count before it is stored, so the
        ' first Sparte lands at index 0.
        DSA.maxSparten = -1
        If File.Exists(Pfad & "Sparten.txt") Then
            Dim objReader As StreamReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & "Sparten.txt", System.Text.Encoding.Default)
                While Not objReader.EndOfStream
                    ' All double quotes are removed using a binary comparison. A line that ends up
                    ' empty, such as one holding only quotes, is not added.
                    buffer = Replace(objReader.ReadLine(), Chr(34), "", 1, -1, CompareMethod.Binary)
                    If buffer <> Nothing Then
                        DSA.maxSparten += 1
                        strSparten(DSA.maxSparten) = buffer
                    End If
                End While
            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Sparten einlesen...")
            Finally
                If objReader IsNot Nothing Then objReader.Close()
            End Try
        End If
        ' ohne Datei die Sparte, die neue Datensätze erhalten
        If DSA.maxSparten = -1 Then
            ' The fallback also applies when the file exists but holds only empty lines, or when
            ' reading failed before the first entry.
            DSA.maxSparten = 0
            strSparten(0) = "Ohne Zuordnung"
        End If
    End Sub

    Public Sub Sparten_speichern(ByVal Pfad As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Sparten.txt", False, System.Text.Encoding.Default)
            ' Entries 0 to maxSparten are written one per line, in the order Sparten_einlesen
            ' gives them their indexes.
            For i = 0 To DSA.maxSparten
                objWriter.WriteLine(strSparten(i))
            Next
        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Sparten speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Abnahmeorte.txt in PfadDaten (AbnahmeOrte_einlesen).
    ''' </summary>
    Public Sub Orte_einlesen(ByVal Pfad As String)
        AbnahmeOrte_einlesen()
    End Sub

    Public Sub Orte_speichern(ByVal Pfad As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Abnahmeorte.txt", False, System.Text.Encoding.Default)
            ' Entries 0 to maxAbnahmeorte are written, one place per line. Unused slots above
            ' maxAbnahmeorte are left out.
            For i = 0 To maxAbnahmeorte
                objWriter.WriteLine(Abnahmeorte(i))
            Next
        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Abnahmeorte speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Übernimmt die Abnahmeorte der Datei, die noch fehlen; neueOrte nennt sie.
    ''' </summary>
    Public Sub Orte_hinzufügen(ByVal Datei As String)
        neueOrte = ""
        If Not File.Exists(Datei) Then Exit Sub
        Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(Datei, System.Text.Encoding.Default)
        Try
            While Not sr.EndOfStream
                Dim strOrt As String = sr.ReadLine()
                ' Empty lines in the source file are skipped.
                If strOrt = "" Then Continue While
                ' The search covers only the used slots 0 to maxAbnahmeorte and needs an exact,
                ' case-sensitive match. Places added earlier in this loop are included, so a place
                ' that appears twice in the file is taken once.
                If Array.IndexOf(Abnahmeorte, strOrt, 0, maxAbnahmeorte + 1) >= 0 Then Continue While
                maxAbnahmeorte += 1
                ' When the array is full it grows with spare room. For example, with UBound 99 and
                ' maxAbnahmeorte now 100, the array becomes 0 to 150.
                If maxAbnahmeorte > UBound(Abnahmeorte) Then ReDim Preserve Abnahmeorte(maxAbnahmeorte + 50)
                Abnahmeorte(maxAbnahmeorte) = strOrt
                ' The new places are collected one per line, separated by vbLf, so the caller can
                ' list them.
                neueOrte = neueOrte & strOrt & vbLf
            End While
        Finally
            sr.Close()
        End Try
        ' The list is saved to PfadDaten only if something was added.
        If neueOrte <> "" Then Orte_speichern(ProgVariablen.PfadDaten)
    End Sub

    ''' <summary>
    ''' Übernimmt die Prüfer aus Pfad &amp; "Prüfer_1.txt" (Aufbau Prüfer_einlesen_4), deren Kürzel noch
    ''' fehlt; neuePrüfer nennt sie.
    ''' </summary>
    Public Sub Prüfer_hinzufügen(ByVal Pfad As String)
        neuePrüfer = ""
        If Not File.Exists(Pfad & "Prüfer_1.txt") Then Exit Sub
        Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & "Prüfer_1.txt", System.Text.Encoding.UTF8)
        Try
            While Not sr.EndOfStream
                Dim p As Prüfer1
                ' Each examiner takes 16 lines in a fixed order. There is no Catch here, so a
                ' CBool error leaves the method after Finally has closed the file.
                p.Name = sr.ReadLine
                p.Lizenz = sr.ReadLine
                ' The Kürzel is upper-cased before the exact comparison with the Kürzel already in
                ' the list.
                p.Kürzel = UCase(sr.ReadLine)
                p.gültig_bis = sr.ReadLine
                p.Prüfer_seit = sr.ReadLine
                p.Telefon = sr.ReadLine
                p.EMail = sr.ReadLine
                p.Verein = sr.ReadLine
                p.Bemerkung = sr.ReadLine
                p.flag_LA = CBool(sr.ReadLine)
                p.flag_TU = CBool(sr.ReadLine)
                p.flag_SW = CBool(sr.ReadLine)
                p.flag_RAD = CBool(sr.ReadLine)
                p.flag_BEH = CBool(sr.ReadLine)
                p.flag_BJS = CBool(sr.ReadLine)
                p.flag_BLSV = CBool(sr.ReadLine)
                Dim flag_vorhanden As Boolean = False
                ' The whole list is checked, including examiners added earlier from this same
                ' file, so duplicates within the file are added once.
                For i = 0 To DSA.maxPrüfer
                    If Prüfer(i).Kürzel = p.Kürzel Then flag_vorhanden = True
                Next
                ' When the array is full, the examiner is left out, but the remaining lines are
                ' still read so the file stays aligned.
                If Not flag_vorhanden And DSA.maxPrüfer < UBound(Prüfer) Then
                    DSA.maxPrüfer += 1
                    Prüfer(DSA.maxPrüfer) = p
                    neuePrüfer = neuePrüfer & p.Name & vbLf
                End If
            End While
        Finally
            sr.Close()
        End Try
        If neuePrüfer <> "" Then Prüfer_speichern(ProgVariablen.PfadDaten)
    End Sub

    ''' <summary>
    ''' Die Anreden der E-Mail (cbo_Email_Anreden) der Dateneingabe, eine je Zeile.
    ''' </summary>
    Public Sub Anreden_speichern(ByVal Pfad As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Anreden.txt", False, System.Text.Encoding.Default)
            For Each Anrede As Object In frm_Dateneingabe.cbo_Email_Anreden.Items
                objWriter.WriteLine(Anrede.ToString)
            Next
        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Anreden speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' PLUS_Sparten.txt im 14-Zeilen-Aufbau von PLUS_Sparten_einlesen_3.
    ''' </summary>
    Public Sub PLUS_Sparten_speichern()
        Dim objWriter As StreamWriter = Nothing
        Try
            ' One 14-line block is written for each index from 0 to maxSparten. The blocks pair
            ' with strSparten purely by position, so the order of the Sparten must not change
            ' between saving and reading.
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "PLUS_Sparten.txt", False, System.Text.Encoding.Default)
            With objWriter
                For i = 0 To DSA.maxSparten
                    .WriteLine(PLUS_Sparten(i).OrgNummer)
                    .WriteLine(PLUS_Sparten(i).OrgDOSB_ID)
                    .WriteLine(FuncZeile(PLUS_Sparten(i).Bemerkung))
                    .WriteLine(FuncZeile(PLUS_Sparten(i).strOrgForm))
                    .WriteLine(PLUS_Sparten(i).flag_PLUS_ok)
                    .WriteLine(FuncZeile(PLUS_Sparten(i).OrgAdresse))
                    .WriteLine(FuncZeile(PLUS_Sparten(i).OrgAbkz))
                    .WriteLine(FuncZeile(PLUS_Sparten(i).strfrei))
                    .WriteLine(PLUS_Sparten(i).flag_Sportwerte)
                    .WriteLine(PLUS_Sparten(i).flag_DSA)
                    .WriteLine(PLUS_Sparten(i).flag_MK)
                    .WriteLine(PLUS_Sparten(i).flag_KiLa)
                    .WriteLine(PLUS_Sparten(i).flag_Spielfest)
                    .WriteLine(PLUS_Sparten(i).flag_frei)
                Next
            End With
        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in PLUS-Sparten speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Sub

#End Region

#Region "Bundesjugendspiele: BJS.txt"

    ''' <summary>
    ''' BJS.txt: byAnzahl_Kopfzeilen_BJS_Datei Kopfzeilen, je Datensatz eine Trennzeile "---",
    ''' Laufzettel, Urkunde (gedruckt), Punkte Sieger, Punkte Ehren, Gesamtpunkte, byBJS_Urkunde,
    ''' dann je Disziplin 1..10 Name, Wert, Punkte, aktiv, Gruppe, gewertet, Disziplinnummer.
    ''' </summary>
    Public Sub Sportwerte_BJS_speichern()
        Dim sw As StreamWriter = Nothing
        ' The number of disciplines is set to 10 before use. Writer and reader both rely on
        ' exactly 10 blocks per record.
        byAnzahl_MK = 10
        Try
            sw = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDSA_Jahr & "BJS.txt", False, System.Text.Encoding.Default)
            ' The header lines hold the year and the BJS date. Sportwerte_BJS_einlesen skips the
            ' same number of lines.
            For k = 1 To byAnzahl_Kopfzeilen_BJS_Datei
                sw.WriteLine("BJS " & DSA.akt_Jahr & " " & DSA.strBJS_Datum)
            Next
            For i = 0 To DSA.maxDimDaten
                ' Each record takes 77 lines: the separator, 6 values, then 10 blocks of 7 lines.
                sw.WriteLine("----- " & i & " -----")
                sw.WriteLine(BJS_Laufzettel_gedruckt(i))
                sw.WriteLine(BJS_Urkunde_gedruckt(i))
                sw.WriteLine(int_BJS_PkteSilber(i))
                sw.WriteLine(int_BJS_PkteGold(i))
                sw.WriteLine(int_BJS_GesamtPunkte(i))
                ' Byte values are written as CInt numbers. The reader converts them back with Val.
                sw.WriteLine(CInt(Erwerber(i).byBJS_Urkunde))
                ' Only slots 1 to 10 are written, and slot 0 of the discipline arrays stays out of
                ' the file.
                For j = 1 To byAnzahl_MK
                    sw.WriteLine(strDisziplinMK(j, i))
                    sw.WriteLine(strWerteMK(j, i))
                    sw.WriteLine(intPunkteMK(j, i))
                    sw.WriteLine(CInt(byDisziplinAktivMK(j, i)))
                    sw.WriteLine(CInt(byGruppeMK(j, i)))
                    sw.WriteLine(CInt(byGewertet(j, i)))
                    sw.WriteLine(intDisziplinMK(j, i))
                Next j
            Next i
            sw.Close()
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Sportwerte BJS speichern...")
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    Public Sub Sportwerte_BJS_einlesen(ByVal Pfad As String)
        byAnzahl_MK = 10
        ' If BJS.txt is missing, the method returns before anything is grown or reset, so the
        ' arrays keep their current contents.
        If Not File.Exists(Pfad & "BJS.txt") Then Exit Sub
        ' The arrays are grown to maxDimDaten first, so every record index the loop reaches exists
        ' in them.
        Felder_BJS_dimensionieren()
        Dim sr As StreamReader = Nothing
        Try
            sr = My.Computer.FileSystem.OpenTextFileReader(Pfad & "BJS.txt", System.Text.Encoding.Default)
            For k = 1 To byAnzahl_Kopfzeilen_BJS_Datei
                sr.ReadLine()
            Next
            For i = 0 To DSA.maxDimDaten
                ' A shorter file ends the loop early. Records beyond the end keep their previous
                ' values.
                If sr.EndOfStream Then Exit For
                ' The separator line is read and thrown away.
                sr.ReadLine()
                BJS_Laufzettel_gedruckt(i) = sr.ReadLine()
                BJS_Urkunde_gedruckt(i) = sr.ReadLine()
                ' Val does not throw. It reads the leading number and gives 0 for text without
                ' one, for example "12 P" gives 12 and "" gives 0.
                int_BJS_PkteSilber(i) = CInt(Val(sr.ReadLine()))
                int_BJS_PkteGold(i) = CInt(Val(sr.ReadLine()))
                int_BJS_GesamtPunkte(i) = CInt(Val(sr.ReadLine()))
                ' This also changes the record data in Erwerber. Whichever of this method and the
                ' loading of the record data runs later decides the value.
                Erwerber(i).byBJS_Urkunde = CByte(Val(sr.ReadLine()))
                For j = 1 To byAnzahl_MK
                    strDisziplinMK(j, i) = sr.ReadLine()
                    strWerteMK(j, i) = sr.ReadLine()
                    intPunkteMK(j, i) = CInt(Val(sr.ReadLine()))
                    byDisziplinAktivMK(j, i) = CByte(Val(sr.ReadLine()))
                    byGruppeMK(j, i) = CByte(Val(sr.ReadLine()))
                    byGewertet(j, i) = CByte(Val(sr.ReadLine()))
                    intDisziplinMK(j, i) = CInt(Val(sr.ReadLine()))
                Next j
            Next i
            sr.Close()
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Sportwerte BJS einlesen...")
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Die Felder je Datensatz (Mehrkampf/BJS) wachsen mit den Erwerberdaten; Erwerber_einlesen
    ''' vergrößert nur Erwerber, Sportwerte und Bestellungen.
    ''' </summary>
    Public Sub Felder_BJS_dimensionieren()
        ' The arrays only grow. The check compares maxDimDaten with the current upper bound of
        ' int_BJS_GesamtPunkte: a bound of 99 with maxDimDaten 149 grows every array to 149, while
        ' maxDimDaten 80 changes nothing.
        If DSA.maxDimDaten <= int_BJS_GesamtPunkte.GetUpperBound(0) Then Exit Sub
        Dim n As Integer = DSA.maxDimDaten
        ' ReDim Preserve can change only the last dimension of a two-dimensional array. The first
        ' dimension, maxDimMK, must therefore equal the existing first bound, or the statement
        ' throws.
        ReDim Preserve strDisziplinMK(maxDimMK, n), strWerteMK(maxDimMK, n), intPunkteMK(maxDimMK, n), intDisziplinMK(maxDimMK, n),
                       byDisziplinAktivMK(maxDimMK, n), byGewertet(maxDimMK, n), byGruppeMK(maxDimMK, n)
        ' int_BJS_PkteBronze and byMKUrkunde grow with the rest, although they are not stored in
        ' BJS.txt.
        ReDim Preserve int_BJS_GesamtPunkte(n), int_BJS_PkteBronze(n), int_BJS_PkteSilber(n), int_BJS_PkteGold(n),
                       BJS_Laufzettel_gedruckt(n), BJS_Urkunde_gedruckt(n), byMKUrkunde(n)
    End Sub

    ''' <summary>
    ''' Ordnet einem Erwerber die BJS-Disziplinen seiner Altersklasse zu (Bedingung nicht "x") und
    ''' setzt die Punkte für Sieger- und Ehrenurkunde.
    ''' </summary>
    Public Sub BJS_Disziplinen_setzen(ByVal xds As Integer)
        ' Platz counts the slots that are filled. Slots start at 1, as in BJS.txt.
        Dim Platz As Integer = 0
        byAnzahl_MK = 10
        With Erwerber(xds)
            Dim GS As Integer = .byGeschlecht
            ' Geschlecht values above 1 use table 1.
            If GS > 1 Then GS = 1
            For d As Integer = 0 To maxDisziplinen(GS)
                Dim strBed As String = strBedingungBronze(GS, d, .byAK)
                ' A discipline counts only if the bronze condition for this age class is neither
                ' "x" nor empty and the discipline has a name.
                If strBed = "x" Or strBed = "" Or strSportDisziplin(GS, d) = Nothing Then Continue For
                Platz += 1
                ' At most 10 disciplines are assigned. Any further matching disciplines are
                ' ignored.
                If Platz > byAnzahl_MK Then Exit For
                ' The value, points and scoring mark are cleared only when a slot changes to
                ' another discipline. If slot 3 already holds the same discipline, the result
                ' entered there is kept.
                If strDisziplinMK(Platz, xds) <> strSportDisziplin(GS, d) Then
                    strWerteMK(Platz, xds) = ""
                    intPunkteMK(Platz, xds) = 0
                    byGewertet(Platz, xds) = 0
                End If
                strDisziplinMK(Platz, xds) = strSportDisziplin(GS, d)
                intDisziplinMK(Platz, xds) = intDisziplinNr(GS, d)
                byGruppeMK(Platz, xds) = byGruppe(GS, d)
                byDisziplinAktivMK(Platz, xds) = 1
                ' The silver and gold points are taken again for each matching discipline. After
                ' the loop, the values of the last matched discipline remain, and non-numeric text
                ' gives 0.
                int_BJS_PkteSilber(xds) = CInt(Val(strBedingungSilber(GS, d, .byAK)))
                int_BJS_PkteGold(xds) = CInt(Val(strBedingungGold(GS, d, .byAK)))
            Next
        End With
        ' Slots after the last filled one are cleared. For example, with 6 matches, slots 7 to 10
        ' become empty and inactive.
        For j As Integer = Platz + 1 To byAnzahl_MK
            strDisziplinMK(j, xds) = ""
            strWerteMK(j, xds) = ""
            intPunkteMK(j, xds) = 0
            byDisziplinAktivMK(j, xds) = 0
            byGruppeMK(j, xds) = 0
            byGewertet(j, xds) = 0
            intDisziplinMK(j, xds) = 0
        Next
    End Sub

    ''' <summary>
    ''' Ist die BJS-Disziplin in den Einstellungen (Bundesjugendspiele) angehakt?
    ''' </summary>
    Public Function FuncBJS_Disziplin_aktiviert(ByVal Disziplin As String) As Boolean
        ' The name must match exactly. Any other name reaches the final Return False.
        With frm_Einstellungen
            Select Case Disziplin
                Case "Laufen 50m" : Return .chk_50m.Checked
                Case "Laufen 75m" : Return .chk_75m.Checked
                Case "Laufen 100m" : Return .chk_100m.Checked
                Case "800m Lauf" : Return .chk_800.Checked
                Case "1000m Lauf" : Return .chk_1000.Checked
                Case "2000m Lauf" : Return .chk_2000.Checked
                Case "3000m Lauf" : Return .chk_3000.Checked
                Case "Wurfball 200gr" : Return .chk_Wurfball.Checked
                Case "Schlagball 80gr" : Return .chk_Schlagball.Checked
                Case "Schleuderball 1kg" : Return .chk_Schleuderball.Checked
                Case "Kugelstoss 3kg" : Return .chk_Kugel3.Checked
                Case "Kugelstoss 4kg" : Return .chk_Kugel4.Checked
                Case "Kugelstoss 5kg" : Return .chk_Kugel5.Checked
                Case "Kugelstoss 6kg" : Return .chk_Kugel6.Checked
                Case "Kugelstoss 7,26kg" : Return .chk_Kugel7.Checked
                Case "Weitsprung" : Return .chk_Weitsprung.Checked
                Case "Hochsprung" : Return .chk_Hochsprung.Checked
            End Select
        End With
        Return False
    End Function

    ''' <summary>
    ''' Mindest- und Höchstalter der Bundesjugendspiele aus den Daten: jüngster und ältester
    ''' Erwerber innerhalb der Altersklassen der BJS-Wertedatei.
    ''' </summary>
    Public Sub Altergrenzen_BJS_feststellen()
        ' strAK(1) gives the lower bound. Val of "*" or of text without a number is 0.
        Dim byUnten As Byte = CByte(Val(strAK(1)))
        Dim byOben As Byte = 0
        For b As Integer = 1 To maxAltersklassen
            ' "*" entries are skipped, and the highest numeric age class gives the upper bound.
            If strAK(b) <> "*" And Val(strAK(b)) > byOben Then byOben = CByte(Val(strAK(b)))
        Next
        ' If no lower bound is found, 8 is used. The upper bound is then raised to at least the
        ' lower one.
        If byUnten = 0 Then byUnten = 8
        If byOben < byUnten Then byOben = byUnten

        ' The minimum starts at the upper bound and the maximum at the lower bound, so each age in
        ' range pulls the minimum down and the maximum up. For example, with the range 8 to 19 and
        ' ages 10 and 15, the result is 10 to 15.
        Einstellungen.byBJS_minAlter = byOben
        Einstellungen.byBJS_maxAlter = byUnten
        For i As Integer = 0 To DSA.maxDimDaten
            With Erwerber(i)
                ' Records whose Nachname is "|" and ages outside the range are left out.
                If .Nachname <> "|" And .intAlter >= byUnten And .intAlter <= byOben Then
                    If .intAlter < Einstellungen.byBJS_minAlter Then Einstellungen.byBJS_minAlter = CByte(.intAlter)
                    If .intAlter > Einstellungen.byBJS_maxAlter Then Einstellungen.byBJS_maxAlter = CByte(.intAlter)
                End If
            End With
        Next
        ' If nobody is in range and byOben is above byUnten, the minimum is still above the
        ' maximum. Both are then set to the whole range.
        If Einstellungen.byBJS_minAlter > Einstellungen.byBJS_maxAlter Then
            Einstellungen.byBJS_minAlter = byUnten
            Einstellungen.byBJS_maxAlter = byOben
        End If
    End Sub

    ''' <summary>
    ''' Legt den Prüfer "BJS" an, falls er fehlt (Werte der Bundesjugendspiele).
    ''' </summary>
    Public Sub Prüfer_BJS_anlegen()
        For i = 0 To DSA.maxPrüfer
            ' The exact Kürzel "BJS" is looked for. If it exists, nothing is changed or saved.
            If Prüfer(i).Kürzel = "BJS" Then Exit Sub
        Next
        ' The new examiner is added at the next index and saved to PfadDaten straight away.
        DSA.maxPrüfer += 1
        With Prüfer(DSA.maxPrüfer)
            .Name = "BJS"
            .Kürzel = "BJS"
            .Lizenz = ""
            .gültig_bis = ""
            .Prüfer_seit = ""
            .Telefon = ""
            .EMail = ""
            .Verein = Kundendaten.Organisation
            .Bemerkung = "Bundesjugendspiele"
            .flag_BJS = True
        End With
        Prüfer_speichern(ProgVariablen.PfadDaten)
    End Sub

#End Region

#Region "Wertetabellen zum Datensatz"

    ''' <summary>
    ''' Sorgt dafür, dass die Tabellen im Speicher zu Erwerber(xds) passen (gesund oder
    ''' Behindertenklasse); gelesen wird nur bei einem Wechsel (wie Daten_Disziplin_setzen).
    ''' </summary>
    Public Sub Wertedatei_zum_DS_setzen(ByVal xds As Integer)
        ' Outside DSA mode, the tables are left as they are.
        If Not DSA.flag_DSA_Modus Then Exit Sub
        If Erwerber(xds).byBehindert = 0 Then
            ' vbNullString marks the tables of the non-disabled class. In VB, "" = vbNullString is
            ' true, so an empty strBehKl also counts as unchanged. Two such records in a row
            ' therefore cause only one read.
            If strBehKl <> vbNullString Then
                strBehKl = vbNullString
                WerteDateienDSA_undAKs_einlesen()
            End If
        Else
            ' Switching to another BehinderungsKlasse, or from the non-disabled tables to a class,
            ' rereads the tables once.
            If strBehKl <> Erwerber(xds).BehinderungsKlasse Then
                strBehKl = Erwerber(xds).BehinderungsKlasse
                WerteDateienDSA_undAKs_einlesen()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Vergleichsoperator der Disziplin: "&lt;" kleiner ist besser, "&gt;" größer ist besser, "" ohne Vergleich.
    ''' </summary>
    Public Function FuncstrOperator_finden(ByVal Disziplin As String) As String
        ' The lookup always uses table 2, whatever the Geschlecht, and the first matching name
        ' wins.
        For d As Integer = 0 To maxDisziplinen(2)
            If strSportDisziplin(2, d) = Disziplin Then Return strVergleich(2, d)
        Next
        Return ""
    End Function

    Public Function funcGruppe_für_Disziplin_feststellen(ByVal Disziplin As String) As Byte
        For d As Integer = 0 To maxDisziplinen(2)
            ' If the discipline is not found, 0 is returned.
            If strSportDisziplin(2, d) = Disziplin Then Return byGruppe(2, d)
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Berichtigt die Disziplinnummer aus der Tabelle des Geschlechts; flag_Meldung_ausgeben = geändert.
    ''' </summary>
    Public Sub IndexNr_suchen_für_Disziplin(ByVal Disziplin As String, ByRef intNr As Integer, ByVal Gruppe As Byte, ByVal xds As Integer)
        ' The flag is reset first, so the caller sees False when nothing matches or the number is
        ' already right.
        flag_Meldung_ausgeben = False
        Dim GS As Integer = Erwerber(xds).byGeschlecht
        ' Here Geschlecht values above 2 use table 2, while BJS_Disziplinen_setzen caps them at 1.
        If GS > 2 Then GS = 2
        For d As Integer = 0 To maxDisziplinen(GS)
            ' Both the name and the group must match. The first match decides, and intNr is
            ' changed through ByRef only if it differs.
            If strSportDisziplin(GS, d) = Disziplin And byGruppe(GS, d) = Gruppe Then
                If intNr <> intDisziplinNr(GS, d) Then
                    intNr = intDisziplinNr(GS, d)
                    flag_Meldung_ausgeben = True
                End If
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disziplin und Leistung aus der Disziplinnummer einer Urkundendatei (Tabelle byIndexWerteArray).
    ''' </summary>
    Public Sub Disziplin_aus_DisziplinummerUrkDateiwandeln(ByVal Leistung As String, ByVal Nr As Integer)
        ' The outputs are reset first, so an unknown number leaves two empty strings and False.
        flag_Sportwerte_gefunden = False
        strDisziplin_aus_UrkDatei = ""
        strLeistung_aus_UrkDatei = ""
        For d As Integer = 0 To maxDisziplinen(byIndexWerteArray)
            If intDisziplinNr(byIndexWerteArray, d) = Nr Then
                strDisziplin_aus_UrkDatei = strSportDisziplin(byIndexWerteArray, d)
                ' The result is converted using the format of the row that matched.
                strLeistung_aus_UrkDatei = FuncWerteDOSBnachDSAwandeln(Leistung, strFormat(byIndexWerteArray, d))
                flag_Sportwerte_gefunden = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' True, wenn der Text einer Eingabemaske keine Ziffer außer 0 enthält.
    ''' </summary>
    Public Function FuncKeine_Eingabe(ByVal Text As String) As Boolean
        ' Nothing and "" both count as no input.
        If Text = Nothing Then Return True
        For Each c As Char In Text
            ' Characters other than digits are ignored. "00:00,00" gives True, while "00:12,5"
            ' gives False at the "1".
            If Char.IsDigit(c) And c <> "0"c Then Return False
        Next
        Return True
    End Function

    Public Sub Anzahl_Sperren_feststellen()
        ' The count starts again at 0 on each call and ends up as the text of the button.
        int_gesperrteDS = 0
        For i = 0 To DSA.maxDimDaten
            With Erwerber(i)
                ' Only records whose Nachname is not "|", that are active (byaktiv = 1) and locked
                ' (byGesperrt = 1) are counted.
                If .Nachname <> "|" And .byaktiv = 1 And .byGesperrt = 1 Then int_gesperrteDS += 1
            End With
        Next
        frm_Dateneingabe.btn_Sperren_bearbeiten.Text = CStr(int_gesperrteDS)
    End Sub

    ''' <summary>
    ''' Liest die in den Einstellungen gewählten DSA-Disziplinen (aktiveDisziplinen_1..4.txt,
    ''' eine Zeile je Tabellenzeile, "-" = nicht gewählt).
    ''' </summary>
    Public Sub aktive_disziplinen_einlesen()
        ' -1 marks an empty combined list. It keeps growing across all four groups, while the
        ' per-group index i starts at 0 again for each file.
        maxAktiveDSA_Disziplinen = -1
        For Gruppe As Integer = 1 To 4
            Dim strDatei As String = ProgVariablen.PfadDaten & "aktiveDisziplinen_" & Gruppe & ".txt"
            If Not File.Exists(strDatei) Then Continue For
            Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(strDatei, System.Text.Encoding.Default)
            Try
                Dim i As Integer = 0
                ' At most maxDimDisziplinen + 1 lines are taken from each file. Further lines are
                ' ignored.
                While Not sr.EndOfStream And i <= maxDimDisziplinen
                    Dim strZeile As String = sr.ReadLine()
                    Select Case Gruppe
                        ' "-" lines are stored too, so each table row keeps its position. Only
                        ' real names go into the combined list.
                        Case 1 : aktiveDisziplinen_1(i) = strZeile
                        Case 2 : aktiveDisziplinen_2(i) = strZeile
                        Case 3 : aktiveDisziplinen_3(i) = strZeile
                        Case 4 : aktiveDisziplinen_4(i) = strZeile
                    End Select
                    If strZeile <> "-" And strZeile <> "" Then
                        maxAktiveDSA_Disziplinen += 1
                        strAktiveDSA_Disziplinen(maxAktiveDSA_Disziplinen) = strZeile
                        ' This method only ever sets the flag to True. A missing or empty file
                        ' does not reset it.
                        flag_ausgewählte_Disziplinen = True
                    End If
                    i += 1
                End While
            Finally
                sr.Close()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Die Analyse-Tabellen (X_Werte_*.csv) des Jahres für die Disziplinauswahl.
    ''' </summary>
    Public Sub Wertedateien_suchen()
        ' The list is cleared first, so a missing year folder leaves it empty.
        myList_Wertedateien.Clear()
        If Not Directory.Exists(ProgVariablen.PfadDSA_Jahr) Then Exit Sub
        For Each strDatei As String In Directory.GetFiles(ProgVariablen.PfadDSA_Jahr, "X_Werte_*.csv")
            ' Only the file names are stored, without the folder.
            myList_Wertedateien.Add(Path.GetFileName(strDatei))
        Next
    End Sub

    ''' <summary>
    ''' Legt die Dateien der besten und aller abgelegten Disziplinen an, falls sie fehlen.
    ''' </summary>
    Public Sub Disziplinendatenbank_anlegen()
        ' The folder is created if needed, and the file is written empty. An existing file is left
        ' untouched.
        For Each strDatei As String In {ProgVariablen.PfadDaten_besteDisziplinen, ProgVariablen.PfadDaten_alleDisziplinen}
            If Not File.Exists(strDatei) Then
                If Not Directory.Exists(Path.GetDirectoryName(strDatei)) Then Directory.CreateDirectory(Path.GetDirectoryName(strDatei))
                File.WriteAllText(strDatei, "")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Familienurkunden werden nicht gespeichert, sondern aus den Datensätzen neu bestimmt.
    ''' </summary>
    Public Sub FamilienUrkunden_einlesen(ByVal Pfad As String)
        ' All family flags are cleared first, then each family member checks its family again
        ' through the data-entry form. A family is therefore checked once per member.
        For Familie As Integer = 0 To UBound(Familie_Urkunde)
            Familie_Urkunde(Familie) = False
        Next
        For i = 0 To DSA.maxDimDaten
            If Erwerber(i).byFamilie > 0 And Erwerber(i).Nachname <> "|" Then
                frm_Dateneingabe.Urkunde_Familie_prüfen(Erwerber(i).byFamilie, i)
            End If
        Next
    End Sub

#End Region

#Region "Historie, verschlüsselte Dateien"

    ''' <summary>
    ''' Legt die Historie PfadHistorie\DS_n.txt aus der Anzahl der Abzeichen an (fester Bestand,
    ''' Aufbau wie frm_Historie ihn liest: je Jahr Jahr, Altersklasse, Abzeichen, "keine Daten").
    ''' Das letzte Jahr ist das der letzten Urkunde mit der Stufe der letzten Urkunde.
    ''' Ohne Überschreiben bleibt eine vorhandene Historie unverändert.
    ''' </summary>
    Public Sub Erstbefüllung_Historie_erstellen(ByVal xds As Integer, ByVal Anzahl As Byte, ByVal Stufe As Byte, ByVal Überschreiben As Boolean)
        Dim strDatei As String = ProgVariablen.PfadHistorie & "DS_" & xds & ".txt"
        ' An existing history is kept unless Überschreiben is True.
        If File.Exists(strDatei) And Not Überschreiben Then Exit Sub
        If Not Directory.Exists(ProgVariablen.PfadHistorie) Then Directory.CreateDirectory(ProgVariablen.PfadHistorie)
        ' A Stufe above 3 becomes 0, so strUrkunde is only indexed from 0 to 3.
        If Stufe > 3 Then Stufe = 0
        Dim sw As StreamWriter = Nothing
        Try
            sw = My.Computer.FileSystem.OpenTextFileWriter(strDatei, False, System.Text.Encoding.Default)
            With Erwerber(xds)
                Dim intLetztesJahr As Integer = .intLetzteUrkundeJahr
                ' Without a year of the last certificate, the current year is used as the last
                ' year.
                If intLetztesJahr <= 0 Then intLetztesJahr = DSA.akt_Jahr
                ' Anzahl years are written, ending with the last year: with Anzahl 3 and last year
                ' L, these are L-2, L-1 and L. Anzahl 0 writes an empty file.
                For Jahr As Integer = intLetztesJahr - Anzahl + 1 To intLetztesJahr
                    ' The age for each year is worked back from today's age. Someone aged 40 in
                    ' akt_Jahr is 38 in the year two before.
                    Dim intAlter As Integer = .intAlter - (DSA.akt_Jahr - Jahr)
                    sw.WriteLine(Jahr)
                    sw.WriteLine(StrAK_feststellen(ByAK_feststellen(intAlter), .byGeschlecht))
                    ' Only the last year gets the level text. Earlier years get the plain word
                    ' "Sportabzeichen".
                    If Jahr = intLetztesJahr Then sw.WriteLine(strUrkunde(Stufe)) Else sw.WriteLine("Sportabzeichen")
                    sw.WriteLine("keine Daten")
                Next
            End With
        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Historie erstellen...")
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stellt eine .dat-Datei (Unterschrift, Persdaten einer Sicherung) als lesbare Datei bereit.
    ''' Diese Programmversion schreibt keine verschlüsselten Dateien: die .dat wird übernommen.
    ''' </summary>
    Public Sub Dateien_entschlüsseln(ByVal Quelle As String, ByVal Ziel As String)
        Try
            ' The target is overwritten if present, and the .dat content is taken over byte for
            ' byte.
            File.Copy(Quelle, Ziel, True)
        Catch ex As Exception
            Beep()
            ' An error is reported but not passed on, so the caller has to check for itself
            ' whether the target exists.
            MsgBox("Die Datei" & lf2 & Quelle & lf2 & "kann nicht gelesen werden." & lf2 & ex.Message, vbCritical, strPI)
        End Try
    End Sub

#End Region

End Class
