Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Daten von ClsDSA: Erwerber, Sportwerte und Bestellungen speichern und wieder einlesen,
''' Wertetabellen, Leistungsstufe, Urkunde aus vier Gruppen, Datensicherung. Jedes Szenario läuft in
''' einem eigenen Prozess (Kindprozess), weil die Daten in Modul Start global sind.
''' </summary>
Public Class DatenTests

    ''' <summary>Pfade unter ordner, wie clsProgVariablen sie bildet (mit "/"), Jahr 2026, DSA-Modus.</summary>
    Private Shared Sub Pfade_setzen(ordner As String, anzahl As Integer)
        ' A fixed year makes the year folder "2026/" and file names such as Werte_M_DSA_2026.txt
        ' predictable.
        Start.DSA.akt_Jahr = 2026
        Start.DSA.flag_DSA_Modus = True
        Start.strBehKl = Nothing
        With Start.ProgVariablen
            .PfadFirma = ordner & "/"
            .PfadDaten = ordner & "/Daten/"
            ' PfadDSA_Jahr is built from PfadDaten, so the year folder lies inside the data
            ' folder.
            .PfadDSA_Jahr = .PfadDaten & "2026/"
            .PfadWertedateien = .PfadDaten & "Wertedateien/"
            .PfadHistorie = .PfadDaten & "Historie/"
            .PfadSicherung = ordner & "/Sicherungen/"
            ' Directory.CreateDirectory also creates missing parent folders, so ordner, Daten and
            ' 2026 exist afterwards; Wertedateien, Historie and Sicherungen are not created here.
            Directory.CreateDirectory(.PfadDSA_Jahr)
        End With
        ' anzahl is a count, while the arrays take an upper bound: anzahl 2 gives indexes 0 and 1.
        Start.DSA.maxDimDaten = anzahl - 1
        ReDim Start.Erwerber(anzahl - 1)
        ReDim Start.Sportwerte(anzahl - 1)
        ReDim Start.Bestellungen(anzahl - 1)
        For i As Integer = 0 To anzahl - 1
            ' Only the Erwerber get defaults here; Sportwerte and Bestellungen hold the
            ' structures' zero values until a scenario calls their Default_setzen.
            Start.ClassDSA.Erwerber_Default_setzen(i)
        Next
    End Sub

    ''' <summary>Alle Felder einer Struktur als Text, zum Vergleich vor und nach dem Einlesen.</summary>
    Private Shared Function Felder(wert As Object) As String
        ' Reflection lists the public fields of the structure, and CStr turns each value into
        ' text; the parts are joined with "|". Before and after snapshots are built the same way
        ' in the same process, so field order and culture match.
        Return String.Join("|", wert.GetType().GetFields().Select(Function(f) f.Name & "=" & CStr(f.GetValue(wert))))
    End Function

    Private Shared Function Umgebung() As Dictionary(Of String, String)
        ' MONO_IOMAP=all is the Mono setting that makes file access ignore differences in letter
        ' case and accept backslashes in paths; it is passed to the scenario run.
        Return New Dictionary(Of String, String) From {{"MONO_IOMAP", "all"}}
    End Function

    ''' <summary>
    ''' Each lambda gets the scenario folder as args(0); daten_werte, daten_urkunde and
    ''' daten_app_bezahlt also read the further arguments the Fact methods pass after the folder.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()

        ' Erwerber speichern und mit dem Leser der Version 13 wieder einlesen
        Szenarien("daten_erwerber") =
            Sub(args)
                Pfade_setzen(args(0), 2)
                With Start.Erwerber(0)
                    ' Umlauts and a hyphen check that the text encoding survives writing and
                    ' reading.
                    .Nachname = "Müller-Lüdenscheidt" : .Vorname = "Jörg" : .Sparte = "Leichtathletik" : .Ort = "Köln"
                    .Bemerkung = "zwei" & vbCrLf & "Zeilen" : .Gruppe1 = "Ü30" : .AK = "M30" : .strID_DOSB = "A-12"
                    ' Nearly every field gets a value other than its default, so a field the
                    ' reader loses or swaps changes the Felder text.
                    .intAlter = 30 : .intRiege = 7 : .byGeschlecht = 1 : .byAK = 10 : .byUrkunde = 3 : .byFamilie = 4
                    .flag_Gast = True : .flag_Funktionäre_Abzeichen_kostenfrei_KSB = True
                    ' dtÄnderung includes seconds, so the time of day must also survive the round
                    ' trip.
                    .dtGeburt = New Date(1996, 5, 17) : .dtÄnderung = New Date(2026, 3, 1, 14, 25, 30)
                End With
                ' freier Platz; leere Sparte und Gruppe1 liest der Leser als "Ohne Zuordnung"/"Ohne Gruppe"
                Start.Erwerber(1).Nachname = "|" : Start.Erwerber(1).Sparte = "Ohne Zuordnung" : Start.Erwerber(1).Gruppe1 = "Ohne Gruppe"
                ' The version is set to 12 before saving; the expected "VERSION: 13" shows that
                ' Erwerber_speichern raises the setting to the format it writes.
                Start.Einstellungen.intVersionErwerber = 12
                Dim vorher = Start.Erwerber.Select(Function(e) Felder(e)).ToList()
                ' ein Feld je Zeile: der Zeilenumbruch in der Bemerkung wird zu Leerzeichen
                vorher(0) = vorher(0).Replace("zwei" & vbCrLf & "Zeilen", "zwei  Zeilen")
                Start.ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                Console.WriteLine("VERSION: " & Start.Einstellungen.intVersionErwerber)
                ' The test expects 1 + 2 * 76 = 153 lines: one leading line plus 76 per record.
                Console.WriteLine("ZEILEN: " & File.ReadAllLines(Start.ProgVariablen.PfadDSA_Jahr & "Persdaten.txt").Length)
                ' The array is cut to one element, so the reader has to rebuild both records from
                ' the file; printing record 1 afterwards shows that it grows the array.
                ReDim Start.Erwerber(0)
                Start.ClassDSA.Erwerber_einlesen_13(Start.ProgVariablen.PfadDSA_Jahr)
                For i As Integer = 0 To 1
                    Console.WriteLine("DS" & i & ": " & If(Felder(Start.Erwerber(i)) = vorher(i), "gleich", Felder(Start.Erwerber(i))))
                Next
                ' The expected value is 1, because record 1, marked by Nachname "|" as a free
                ' slot, is not counted as filled.
                Console.WriteLine("BELEGT: " & Start.DSA.belegtDaten)
            End Sub

        ' unlesbare Persdaten.txt: alle Leser bis Version 4 scheitern, die Datei bleibt erhalten
        Szenarien("daten_erwerber_defekt") =
            Sub(args)
                Pfade_setzen(args(0), 1)
                Dim datei = Start.ProgVariablen.PfadDSA_Jahr & "Persdaten.txt"
                ' The file has two lines that no reader accepts; its trailing line break is part
                ' of what the test expects to find unchanged.
                File.WriteAllText(datei, "1" & vbCrLf & "kaputt" & vbCrLf)
                ' With version 13, Erwerber_einlesen starts from the newest reader and falls back
                ' through the older ones.
                Start.Einstellungen.intVersionErwerber = 13
                Start.ClassDSA.Erwerber_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
                ' Line breaks are shown as commas, so the untouched file prints as "1,kaputt,".
                Console.WriteLine("DATEI: " & File.ReadAllText(datei).Replace(vbCrLf, ","))
                Console.WriteLine("FEHLER: " & Start.flag_schwerer_Datenfehler)
            End Sub

        ' Sportwerte und Bestellungen speichern und wieder einlesen
        Szenarien("daten_sport_bestellung") =
            Sub(args)
                Pfade_setzen(args(0), 2)
                For i As Integer = 0 To 1
                    ' Both records are reset first, so fields not set below have the values the
                    ' default routines give.
                    Start.ClassDSA.Sportwerte_Default_setzen(i, 9)
                    Start.ClassDSA.Bestellungen_Default_setzen(i)
                Next
                With Start.Sportwerte(0)
                    ' Spaces, umlauts and "ß" in the values check that field separation and
                    ' encoding in the Sportwerte file keep them intact.
                    .Disziplin1 = "800m Lauf" : .Wert1 = "3min 50sec" : .Abnahmedatum1 = "12.05." : .AbnahmeOrt1 = "Sportplatz Süd"
                    .Prüfer1 = "Jürgen Maß" : .intDisziplinNr1 = 101 : .byStufe1 = 2
                    .Disziplin4 = "Seilspringen" : .Wert4 = "44" : .intDisziplinNr4 = 403 : .byStufe4 = 3
                End With
                With Start.Bestellungen(1)
                    ' A fractional sum and two dates check that numbers and dates come back with
                    ' the same text through Felder.
                    .Bestellsumme = 12.5 : .Bestellt = True : .AbzGoldErw = True : .BandschnalleBicolor45 = True
                    .dtBestelltam = New Date(2026, 6, 1) : .dtBezahltam = New Date(2026, 6, 3)
                End With
                Dim vorherS = Start.Sportwerte.Select(Function(e) Felder(e)).ToList()
                Dim vorherB = Start.Bestellungen.Select(Function(e) Felder(e)).ToList()
                Start.ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                Start.ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                ' Only the two changed records are replaced by empty structures, so equality after
                ' reading shows that the files supplied their contents.
                Start.Sportwerte(0) = New Sportwerte1 : Start.Bestellungen(1) = New Bestellungen1
                Start.ClassDSA.Sportwerte_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
                Start.ClassDSA.Bestellungen_einlesen(Start.ProgVariablen.PfadDSA_Jahr)
                For i As Integer = 0 To 1
                    Console.WriteLine("SW" & i & ": " & If(Felder(Start.Sportwerte(i)) = vorherS(i), "gleich", Felder(Start.Sportwerte(i))))
                    Console.WriteLine("BE" & i & ": " & If(Felder(Start.Bestellungen(i)) = vorherB(i), "gleich", Felder(Start.Bestellungen(i))))
                Next
            End Sub

        ' mitgelieferte Wertedateien beim ersten Lauf, Grenzen eines 30-jährigen Mannes, Stufen
        Szenarien("daten_werte") =
            Sub(args)
                Pfade_setzen(args(0), 1)
                ' The value files are not yet in Wertedateien on this first run; KOPIERT checks
                ' that one of them was placed there.
                mdWertedateien_neu.WerteDateienDSA_undAKs_einlesen()
                Console.WriteLine("KOPIERT: " & File.Exists(Start.ProgVariablen.PfadWertedateien & "Werte_M_DSA_2026.txt"))
                Start.DS = 0
                With Start.Erwerber(0)
                    .Nachname = "Test" : .intAlter = 30 : .byGeschlecht = 1
                    ' For a 30-year-old man the test expects byAK 10 and "M30".
                    .byAK = Start.ClassDSA.ByAK_feststellen(30)
                    Console.WriteLine("AK: " & .byAK & " " & Start.ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht))
                End With
                ' Arguments are read in order. One without "=" selects a discipline and prints its
                ' limits; one of the form "label=value" rates the value against the discipline
                ' selected last, so a discipline must come before its values. For example, "Laufen
                ' 100m" followed by "c=14,19sec" prints "STUFE c=14,19sec: 1".
                For i As Integer = 1 To args.Length - 1
                    Dim teil = args(i).Split("="c)
                    If teil.Length = 1 Then
                        Start.ClassDSA.Daten_Disziplin_setzen(teil(0))
                        ' strOperator gives the direction, as the expected lines show: "<" for
                        ' times and ">" for distances.
                        Console.WriteLine("GRENZEN " & teil(0) & ": " & Start.strOperator & " " & Start.strBronze & " " & Start.strSilber & " " & Start.strGold)
                    Else
                        ' teil(1) is the rated value; the label only keeps the output lines apart.
                        Console.WriteLine("STUFE " & args(i) & ": " & Start.ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(teil(1)))
                    End If
                Next
            End Sub

        ' Prüferdatei ohne Prüfer (der letzte wurde gelöscht) beim nächsten Start lesen
        Szenarien("daten_pruefer_leer") =
            Sub(args)
                Pfade_setzen(args(0), 1)
                ' An empty Prüfer_1.txt is what remains after the last examiner has been deleted.
                File.WriteAllText(Start.ProgVariablen.PfadDaten & "Prüfer_1.txt", "")
                Start.flag_erstInstallation = False
                Start.Einstellungen.intVersionPrüfer = 3
                Start.ClassDSA.Prüfer_einlesen(Start.ProgVariablen.PfadDaten)
                ' The test expects -1 as the upper bound, meaning the list holds no examiner.
                Console.WriteLine("PRÜFER: " & Start.DSA.maxPrüfer)
            End Sub

        ' neuer Mehrkampf nach dem Start (DSA-Tabellen geladen, Plätze eines früheren BJS belegt)
        Szenarien("daten_mk") =
            Sub(args)
                Pfade_setzen(args(0), 2)
                ' The DSA tables are loaded before switching to MK mode, reproducing a new
                ' multi-event created after program start.
                mdWertedateien_neu.WerteDateienDSA_undAKs_einlesen()
                Start.DSA.flag_DSA_Modus = False
                Start.DSA.flag_MK_Modus = True
                For i As Integer = 0 To 1
                    ' Both people have the same byAK 12 but different ages, 26 and 12, and the
                    ' test expects different disciplines and points for them, so here the table
                    ' follows intAlter.
                    Start.Erwerber(i).Nachname = "Test" : Start.Erwerber(i).byGeschlecht = 0 : Start.Erwerber(i).byAK = 12
                    ' Slot 4 holds a leftover discipline; the expected output for the 3-Kampf
                    ' shows slot 4 empty after Datei_MK_bilden.
                    Start.strDisziplinMK(4, i) = "800m Lauf"
                Next
                Start.Erwerber(0).intAlter = 26
                Start.Erwerber(1).intAlter = 12
                Start.strMK_Bezeichnung_aus_Listfeld = "3-Kampf - 01.06.2026"
                Start.byAnzahl_MK = 3
                mdWertedateien_neu.Datei_MK_bilden(Start.ProgVariablen.PfadDSA_Jahr)
                For i As Integer = 0 To 1
                    ' Prints positions 1 to 4 of strDisziplinMK and the Bronze/Silber/Gold point
                    ' limits for each record.
                    Console.WriteLine("MK" & i & ": " & String.Join(",", Enumerable.Range(1, 4).Select(Function(p) Start.strDisziplinMK(p, i))) &
                                      " " & Start.int_BJS_PkteBronze(i) & "/" & Start.int_BJS_PkteSilber(i) & "/" & Start.int_BJS_PkteGold(i))
                Next
            End Sub

        ' Urkunde aus den Stufen der vier Gruppen (args: Stufen "1231" und Schwimmnachweis 0/1)
        Szenarien("daten_urkunde") =
            Sub(args)
                Pfade_setzen(args(0), 1)
                ' Forms is a non-public static property of My.MyProject, read by reflection to
                ' reach the default instance of frm_StartlistenEingabe, which contains
                ' Urkunde_prüfen.
                Dim f As Object = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject").
                    GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Dim sl As Object = f.GetType().GetProperty("frm_StartlistenEingabe").GetValue(f)
                For i As Integer = 1 To args.Length - 1
                    ' An argument such as "2221/1" splits into the four group levels and the
                    ' swimming flag.
                    Dim teil = args(i).Split("/"c)
                    Start.ClassDSA.Sportwerte_Default_setzen(0, 9)
                    With Start.Sportwerte(0)
                        .byStufe1 = CByte(teil(0).Substring(0, 1)) : .byStufe2 = CByte(teil(0).Substring(1, 1))
                        .byStufe3 = CByte(teil(0).Substring(2, 1)) : .byStufe4 = CByte(teil(0).Substring(3, 1))
                        ' A discipline name is set only where the level is above 0, so a group
                        ' with level 0 has no discipline and counts as missing.
                        If .byStufe1 > 0 Then .Disziplin1 = "800m Lauf"
                        If .byStufe2 > 0 Then .Disziplin2 = "Kugelstoßen"
                        If .byStufe3 > 0 Then .Disziplin3 = "Laufen 100m"
                        If .byStufe4 > 0 Then .Disziplin4 = "Weitsprung"
                    End With
                    Start.Erwerber(0).bySchwimmnachweisOK = CByte(teil(1))
                    ' The 0 is the record index; the resulting certificate is read from byUrkunde.
                    Aufrufen(sl, "Urkunde_prüfen", 0)
                    Console.WriteLine("URKUNDE " & args(i) & ": " & Start.Erwerber(0).byUrkunde)
                Next
            End Sub

        ' Datensicherung anlegen (reihum nummeriert) und wiederherstellen
        Szenarien("daten_sicherung") =
            Sub(args)
                Pfade_setzen(args(0), 1)
                Start.strNameSicherung_neu = "Datensicherung-DSA_V13_Test"
                ' A line break in Sparten.txt and umlauts in Sportwerte.txt check that content and
                ' encoding survive backup and restore.
                File.WriteAllText(Start.ProgVariablen.PfadDaten & "Sparten.txt", "Turnen" & vbCrLf & "Fußball" & vbCrLf)
                File.WriteAllText(Start.ProgVariablen.PfadDSA_Jahr & "Sportwerte.txt", "Leistung äöü")
                ' With two backup slots, the first two backups become _1 and _2.
                Start.ProgVariablen.AnzahlVorgabeSicherung = 2
                Start.ClassDSA.Datensicherung_anlegen("Test 1", 0)
                Start.ClassDSA.Datensicherung_anlegen("Test 2", 0)
                ' die dritte Sicherung ersetzt die älteste (_1)
                Dim ziel3 = args(0) & "/dritte"
                ' Gruppe1.txt exists only when the third backup is made, so finding it in _1
                ' proves that the third backup replaced _1.
                File.WriteAllText(Start.ProgVariablen.PfadDaten & "Gruppe1.txt", "neu")
                Start.ClassDSA.Datensicherung_anlegen("Test 3", 0)
                Zipper.entzippen(Start.ProgVariablen.PfadSicherung & "Datensicherung-DSA_V13_Test_1.zip", ziel3, Start.strPasswort_zip_DSA, True)
                Console.WriteLine("DRITTE IN 1: " & File.Exists(ziel3 & "/Gruppe1.txt"))
                File.Delete(Start.ProgVariablen.PfadDaten & "Gruppe1.txt")
                ' The listing is sorted by name; the test expects _1 and _2 and no _3.
                For Each d In Directory.GetFiles(Start.ProgVariablen.PfadSicherung).OrderBy(Function(x) x)
                    Console.WriteLine("SICHERUNG: " & Path.GetFileName(d))
                Next
                Dim ziel = args(0) & "/zurück"
                ' _1 now holds the third backup and is restored into its own folder; Version.txt
                ' in it must equal strVersion.
                Zipper.entzippen(Start.ProgVariablen.PfadSicherung & "Datensicherung-DSA_V13_Test_1.zip", ziel, Start.strPasswort_zip_DSA, True)
                Console.WriteLine("VERSION: " & If(File.ReadAllText(ziel & "/Version.txt").Trim() = Start.strVersion, "gleich", "anders"))
                ' Sparten.txt sits in the data folder and Sportwerte.txt in the year folder, so
                ' the restored tree keeps the paths relative to PfadDaten.
                For Each d In {"Sparten.txt", "2026/Sportwerte.txt"}
                    Console.WriteLine("DATEI " & d & ": " & If(File.Exists(ziel & "/" & d), File.ReadAllText(ziel & "/" & d).Trim().Replace(vbCrLf, ","), "fehlt"))
                Next
                ' flag_schwerer_Datenfehler is not reset in this scenario, so False here means no
                ' step so far has failed.
                Console.WriteLine("FEHLER: " & Start.flag_schwerer_Datenfehler)
                ' Extracting the same archive with a wrong password must set the flag, as
                ' "FALSCHES PASSWORT: True" expects.
                Zipper.entzippen(Start.ProgVariablen.PfadSicherung & "Datensicherung-DSA_V13_Test_1.zip", ziel, "falsch", True)
                Console.WriteLine("FALSCHES PASSWORT: " & Start.flag_schwerer_Datenfehler)
            End Sub

        ' Export der DSA-App mit bezahlt-Zeilen (args: Teilnehmernummern) über den Dateidialog einlesen
        Szenarien("daten_app_bezahlt") =
            Sub(args)
                Pfade_setzen(args(0), 2)
                Start.Erwerber(0).Nachname = "Muster" : Start.Erwerber(1).Nachname = "Klein"
                For i As Integer = 0 To 1
                    Start.ClassDSA.Sportwerte_Default_setzen(i, 9)
                    Start.ClassDSA.Bestellungen_Default_setzen(i)
                Next
                Dim strDatei = Path.Combine(args(0), "TV_Sportabzeichen_export.csv")
                ' The file has a header line plus one line per number, with status "bezahlt" and
                ' date 12.05.2026; all other columns stay empty.
                File.WriteAllLines(strDatei, {"Nr;Status;Datum;;;;Disziplin;Gruppe;Abnahme;Wert"}.
                                   Concat(args.Skip(1).Select(Function(n) n & ";bezahlt;12.05.2026;;;;;;;")))
                Dim f As Object = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject").
                    GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                ' This is the default instance of frm_Dateneingabe, reached through My.Forms the
                ' same way as in daten_urkunde.
                Dim de As frm_Dateneingabe = f.GetType().GetProperty("frm_Dateneingabe").GetValue(f)
                ' Datei_wählen from BestellungenTests supplies strDatei to the file dialog that
                ' Daten_App_einlesen opens.
                BestellungenTests.Datei_wählen(strDatei)
                de.Daten_App_einlesen()
                For i As Integer = 0 To 1
                    ' Prints, for each record, Bezahlt of the order, flag_bezahlt of the person
                    ' and the payment date.
                    Console.WriteLine("BEZAHLT" & i & ": " & Start.Bestellungen(i).Bezahlt & " " & Start.Erwerber(i).flag_bezahlt & " " & Start.Bestellungen(i).dtBezahltam.ToShortDateString)
                Next
            End Sub
    End Sub

    <Fact>
    Public Sub Erwerber_gespeichert_und_eingelesen_sind_gleich()
        ' Umgebung() passes MONO_IOMAP to the scenario run, and the returned output is searched
        ' for the printed markers.
        Dim a = Starte(Umgebung(), "daten_erwerber", NeuerOrdner())
        Assert.Contains("VERSION: 13", a)
        Assert.Contains("ZEILEN: " & (1 + 2 * 76), a)
        Assert.Contains("BELEGT: 1", a)
        Assert.Contains("DS0: gleich", a)
        Assert.Contains("DS1: gleich", a)
    End Sub

    <Fact>
    Public Sub Unlesbare_Erwerberdatei_wird_nicht_überschrieben()
        Dim a = Starte(Umgebung(), "daten_erwerber_defekt", NeuerOrdner())
        ' "beschädigt" is part of the message shown for the unreadable file.
        Assert.Contains("beschädigt", a)
        Assert.Contains("DATEI: 1,kaputt,", a)
        Assert.Contains("FEHLER: True", a)
    End Sub

    <Fact>
    Public Sub Sportwerte_und_Bestellungen_gespeichert_und_eingelesen_sind_gleich()
        Dim a = Starte(Umgebung(), "daten_sport_bestellung", NeuerOrdner())
        Assert.Contains("SW0: gleich", a)
        Assert.Contains("SW1: gleich", a)
        Assert.Contains("BE0: gleich", a)
        Assert.Contains("BE1: gleich", a)
        Assert.DoesNotContain("MSGBOX", a)
    End Sub

    <Fact>
    Public Sub Wertetabelle_gibt_die_Grenzen_der_Altersklasse()
        ' The discipline names after the folder arrive in daten_werte as args(1) onward.
        Dim a = Starte(Umgebung(), "daten_werte", NeuerOrdner(), "Laufen 100m", "Weitsprung", "Laufen 50m")
        Assert.Contains("KOPIERT: True", a)
        Assert.Contains("AK: 10 M30", a)
        Assert.Contains("GRENZEN Laufen 100m: < 14,10sec 13,30sec 12,60sec", a)
        Assert.Contains("GRENZEN Weitsprung: > 4,51m 5,05m 5,63m", a)
        ' in dieser Altersklasse nicht zugelassen
        Assert.Contains("GRENZEN Laufen 50m: < x  ", a)
    End Sub

    <Fact>
    Public Sub Leere_Prüferdatei_wird_ohne_Fehler_gelesen()
        Assert.Contains("PRÜFER: -1", Starte(Umgebung(), "daten_pruefer_leer", NeuerOrdner()))
    End Sub

    <Fact>
    Public Sub Neuer_Mehrkampf_nimmt_die_MK_Tabelle_der_Altersklasse()
        Dim a = Starte(Umgebung(), "daten_mk", NeuerOrdner())
        Assert.Contains("MK0: Laufen 100m,Weitsprung,Kugelstoss 4kg, 1000/1200/1400", a)
        Assert.Contains("MK1: Laufen 75m,Weitsprung,Wurfball 200gr, 750/950/1150", a)
    End Sub

    <Fact>
    Public Sub Stufe_kleiner_ist_besser_an_den_Grenzen()
        ' ab 2018 zählen bei "##.##sec" nur die Zehntel: 14,19 gilt als 14,1
        Dim a = Starte(Umgebung(), "daten_werte", NeuerOrdner(), "Laufen 100m",
                       "a=14,21sec", "b=14,20sec", "c=14,19sec", "d=14,10sec", "e=13,30sec", "f=13,29sec", "g=12,60sec", "h=09,90sec")
        ' 14,21 and 14,20 both count as 14,2, which is slower than the limit of 14,1, so they
        ' score 0; 14,19 counts as 14,1 and reaches Bronze.
        Assert.Contains("STUFE a=14,21sec: 0", a)
        Assert.Contains("STUFE b=14,20sec: 0", a)
        Assert.Contains("STUFE c=14,19sec: 1", a)
        Assert.Contains("STUFE d=14,10sec: 1", a)
        Assert.Contains("STUFE e=13,30sec: 2", a)
        Assert.Contains("STUFE f=13,29sec: 2", a)
        Assert.Contains("STUFE g=12,60sec: 3", a)
        Assert.Contains("STUFE h=09,90sec: 3", a)
    End Sub

    <Fact>
    Public Sub Stufe_größer_ist_besser_an_den_Grenzen()
        ' "Seil: Grundsprung vorwärts" contains no "=", so it switches the discipline for g, h and
        ' i.
        Dim a = Starte(Umgebung(), "daten_werte", NeuerOrdner(), "Weitsprung",
                       "a=4,50m", "b=4,51m", "c=5,04m", "d=5,05m", "e=5,62m", "f=5,63m", "Seil: Grundsprung vorwärts", "g=38", "h=39", "i=49")
        Assert.Contains("STUFE a=4,50m: 0", a)
        Assert.Contains("STUFE b=4,51m: 1", a)
        Assert.Contains("STUFE c=5,04m: 1", a)
        Assert.Contains("STUFE d=5,05m: 2", a)
        Assert.Contains("STUFE e=5,62m: 2", a)
        Assert.Contains("STUFE f=5,63m: 3", a)
        ' ganze Zahlen ("##") werden als Zahl verglichen
        Assert.Contains("STUFE g=38: 0", a)
        Assert.Contains("STUFE h=39: 1", a)
        Assert.Contains("STUFE i=49: 3", a)
    End Sub

    <Fact>
    Public Sub Urkunde_aus_vier_Gruppen()
        Dim a = Starte(Umgebung(), "daten_urkunde", NeuerOrdner(),
                       "1111/1", "2221/1", "2222/1", "3322/1", "3332/1", "3333/0", "2221/0", "3303/1", "1000/1")
        Assert.Contains("URKUNDE 1111/1: 1", a)   ' 4 Punkte Bronze
        Assert.Contains("URKUNDE 2221/1: 1", a)   ' 7 Punkte noch Bronze
        Assert.Contains("URKUNDE 2222/1: 2", a)   ' 8 Punkte Silber
        Assert.Contains("URKUNDE 3322/1: 2", a)   ' 10 Punkte noch Silber
        Assert.Contains("URKUNDE 3332/1: 3", a)   ' 11 Punkte Gold
        ' ohne Schwimmnachweis: Stufe + 3
        Assert.Contains("URKUNDE 3333/0: 6", a)
        ' 2221 gives 7 points, which is Bronze (1); adding 3 gives 4.
        Assert.Contains("URKUNDE 2221/0: 4", a)
        ' eine Gruppe fehlt: 6 + Zahl der abgelegten Disziplinen
        Assert.Contains("URKUNDE 3303/1: 9", a)
        ' 3303 has disciplines in three groups, so 6 + 3 = 9; 1000 has only one, so 6 + 1 = 7.
        Assert.Contains("URKUNDE 1000/1: 7", a)
    End Sub

    <Fact>
    Public Sub Datensicherung_angelegt_und_wiederhergestellt_gibt_dieselben_Dateien()
        Dim a = Starte(Umgebung(), "daten_sicherung", NeuerOrdner())
        Assert.Contains("SICHERUNG: Datensicherung-DSA_V13_Test_1.zip", a)
        Assert.Contains("SICHERUNG: Datensicherung-DSA_V13_Test_2.zip", a)
        ' No third numbered file may appear, because the limit is two backups.
        Assert.DoesNotContain("Test_3.zip", a)
        Assert.Contains("DRITTE IN 1: True", a)
        Assert.Contains("DATEI Sparten.txt: Turnen,Fußball", a)
        Assert.Contains("VERSION: gleich", a)
        Assert.Contains("DATEI 2026/Sportwerte.txt: Leistung äöü", a)
        Assert.Contains("FEHLER: False", a)
        Assert.Contains("FALSCHES PASSWORT: True", a)
    End Sub

    <Fact>
    Public Sub App_Export_bezahlt_mit_Nummer_über_9000_setzt_die_übrigen_Zahlungen()
        ' eine Nummer über 9000 hat hier keinen Datensatz (die App-Übernahme legt keinen an)
        Dim a = Starte(Umgebung(), "daten_app_bezahlt", NeuerOrdner(), "0", "9001", "1")
        Assert.DoesNotContain("Fehler", a)
        Assert.Contains("BEZAHLT0: True True 12.05.2026", a)
        Assert.Contains("BEZAHLT1: True True 12.05.2026", a)
    End Sub

End Class
