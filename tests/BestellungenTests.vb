Imports System.Net
Imports DSA13_E1

''' <summary>
''' Bestellungen: Summe aus Artikeln und Preisen mit den Kostenfrei-Regeln, Abzeichen zur Urkunde,
''' Bestellliste aus dem Hauptmenü, Kostennote (Druck und PDF), Preisliste, Download vom (lokalen)
''' Web-Server, Import einer Sportfest-Meldedatei (auch mit Text statt Schulnummer), geleerte
''' Vereinsnummer einer Organisation und Abweisung einer Erwerber-Datei ohne Kopf.
''' </summary>
<Collection("Start-Daten")>
Public Class BestellungenTests

    ''' <summary>Erwerber 0: Mitglied, 40 Jahre, Bronze, 5. Prüfung; Erwerber 1: Jugend, 12 Jahre, Gold.</summary>
    Private Shared Sub Zwei_Erwerber_anlegen()
        ' maxDimDaten 1 means two records, indices 0 and 1. Every cost-free and badge flag is
        ' switched off, so each test turns on only what it examines. Members pay a 2 € flat rate
        ' and guests 5 €; youths pay 0 in either case.
        Start.DSA.maxDimDaten = 1
        Start.DSA.akt_Jahr = 2024
        Start.DSA.flag_DSA_Modus = True
        Start.DSA.flag_Mitglieder_Urkunde_kostenfrei = False
        Start.DSA.flag_Mitglieder_Abzeichen_kostenfrei = False
        Start.DSA.flag_Jugend_Kostenfrei_LSB = False
        Start.DSA.flag_keine_Abzeichen_bestellen = False
        Start.DSA.flag_Abz_auch_für_Jugendliche = False
        Start.DSA.Vereinspauschale_erw = 2
        Start.DSA.Vereinspauschale_jug = 0
        Start.DSA.Pauschale_Gäste_erw = 5
        Start.DSA.Pauschale_Gäste_jug = 0
        With Start.Preise
            ' These are the prices behind the worked sums below: adult certificate 3, youth
            ' certificate 1.25, bronze/silver/gold badge 1, its clasp 3, bicolor badge 3, bicolor
            ' clasp 4.
            .Urkunde_Erw = 3 : .Urkunde_Jug = 1.25 : .AbzBrSiGo = 1
            .BandschnalleBrSiGo = 3 : .AbzBicolor = 3 : .BandschnalleBicolor = 4
        End With
        ReDim Start.Erwerber(1)
        ReDim Start.Sportwerte(1)
        ReDim Start.Bestellungen(1)
        With Start.Erwerber(0)
            .Nachname = "Muster" : .Vorname = "Max" : .AK = "40-44" : .byAK = 10 : .intAlter = 40
            ' byDSAsErw 4 counts the earlier adult exams, so this is the fifth, which is what
            ' Abzeichen_zur_Urkunde expects to earn the bicolor badge.
            .byUrkunde = 1 : .byDSAsErw = 4 : .Sparte = "Leichtathletik"
        End With
        With Start.Erwerber(1)
            .Nachname = "Klein" : .Vorname = "Lena" : .AK = "12-13" : .byAK = 3 : .intAlter = 12
            .byUrkunde = 3 : .Sparte = "Turnen"
        End With
    End Sub

    Private Shared Function Summe(f As frm_Bestellungen, ds As Integer) As Double
        ' The total is computed into Start.Bestellungen, not returned by the form, so it is read
        ' from there.
        f.GesamtBestellsumme_DS_berechnen(ds)
        Return Start.Bestellungen(ds).Bestellsumme
    End Function

    ''' <summary>Die Standardinstanz eines Formulars (My.Forms), wie sie das Programm benutzt.</summary>
    Private Shared Function Standardform(name As String) As Form
        ' My.Forms is not public, so it is fetched by reflection. Reading one of its form
        ' properties creates the default instance on first access and returns the same instance
        ' afterwards, so the test and any handler see one form.
        Dim myProject = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    ''' <summary>Wählt im nächsten Datei-öffnen-Dialog (Mono) die Datei wie ein Nutzer.</summary>
    Friend Shared Sub Datei_wählen(strDatei As String)
        ' A Windows Forms timer ticks on the UI thread while the modal file dialog runs its
        ' message loop, so the dialog can be answered from inside it. This call must therefore
        ' come before the code that opens the dialog, because that code blocks until the dialog
        ' closes.
        Dim Wähler As New Timer With {.Interval = 200}
        AddHandler Wähler.Tick,
            Sub()
                ' OpenForms is copied to a list because clicking Open closes the dialog and would
                ' change the collection during the loop. First throws if the dialog has no
                ' editable combo box or no button labelled "Open". The timer stops after one
                ' dialog; if none appears, it keeps ticking every 200 ms.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name = "DialogForm" Then
                        Alle_Controls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strDatei
                        Alle_Controls(f).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                        Wähler.Stop()
                    End If
                Next
            End Sub
        Wähler.Start()
    End Sub

    Private Shared Function Alle_Controls(c As Control) As List(Of Control)
        ' The search is depth-first: each control is listed before its own children, so controls
        ' nested inside panels of the dialog are found too.
        Dim Liste As New List(Of Control)
        For Each x As Control In c.Controls
            Liste.Add(x)
            Liste.AddRange(Alle_Controls(x))
        Next
        Return Liste
    End Function

    Public Shared Sub Szenarien_eintragen()
        Szenarien("bestellliste") =
            Sub(args)
                Zwei_Erwerber_anlegen()
                ' The year folder is created up front; the scenario later checks that closing the
                ' form saved Bestellungen.txt into it.
                Start.ProgVariablen.PfadDSA_Jahr = Start.ProgVariablen.PfadDaten & "2024\"
                Directory.CreateDirectory(Start.ProgVariablen.PfadDSA_Jahr)
                ' The two preset totals, 5 and 1.25, add up to the "6,25 €" expected on the total
                ' label.
                Start.Bestellungen(0).Bestellsumme = 5
                Start.Bestellungen(1).Bestellsumme = 1.25
                Dim hm = Standardform("frm_Hauptmenü")
                ' The main menu's handler is called on its default instance, and the order form is
                ' then taken from My.Forms too, so the form checked is the one the handler showed.
                Aufrufen(hm, "btn_Bestellungen_Click", hm, EventArgs.Empty)
                Dim fb = Standardform("frm_Bestellungen")
                Console.WriteLine("SICHTBAR: " & fb.Visible)
                Console.WriteLine("ZEILEN: " & CType(fb.Controls.Find("DaGr_Bestellungen", True)(0), DataGridView).RowCount)
                Console.WriteLine("SUMME: " & fb.Controls.Find("lbl_Gesamtsumme", True)(0).Text)
                Aufrufen(fb, "btn_Schließen_Click", fb, EventArgs.Empty)
                Console.WriteLine("GESCHLOSSEN: " & Not fb.Visible)
                Console.WriteLine("GESPEICHERT: " & File.Exists(Start.ProgVariablen.PfadDSA_Jahr & "Bestellungen.txt"))
            End Sub

        ' Meldedatei eines Sportfests (CSV aus der Excel-Vorlage): Zeile 2 Veranstaltung, Zeile 3 Überschriften
        Szenarien("sportfest_import") =
            Sub(args) Sportfest_importieren("Sportfest_Meldedatei_neu_einlesen", "Sportfest;GS Musterort;Schulweg 1;Musterort;;;;4711;;;;min,sec", args)

        ' dieselbe Meldedatei über die Import-Routine des SSB Hannover (Zeile 2 mit allen Pflichtangaben)
        Szenarien("sportfest_import_hannover") =
            Sub(args) Sportfest_importieren("Sportfest_Meldedatei_Hannover_einlesen", "Sportfest;GS Musterort;Schulweg 1;Musterort;2024;;GS;;4711;;;;min,sec", args)

        ' Meldedatei über "Datenintegration" wählen; in der Adresszeile steht statt der Schulnummer ein Text
        Szenarien("sportfest_schulnr_text") =
            Sub(args)
                ' Only record 0 exists, and Sparte 0 already carries number 4711. The file's
                ' address line has "folgt" where the other templates put the school number.
                Start.DSA.flag_DSA_Modus = True
                Leere_Datensätze_2024(1)
                Directory.CreateDirectory(Start.ProgVariablen.PfadHistorie)
                Start.DSA.maxSparten = 0 : Start.strSparten(0) = "GS Musterort"
                Start.PLUS_Sparten(0).OrgNummer = 4711 : Start.PLUS_Sparten(0).Bemerkung = ""
                Dim strDatei As String = Path.Combine(NeuerOrdner(), "Meldung.csv")
                File.WriteAllLines(strDatei, {
                    "Meldedatei;Sportfest",
                    "Sportfest;GS Musterort;Schulweg 1;Musterort;;;;folgt;;;;min,sec",
                    "Nr;Name;Vorname;Geburtsdatum;Geschlecht;Beh;Klasse;Sperre;Schwimmen;DSA;MK;KiLa;Spielfest",
                    "1;Klein;Karl;03.03.2016;M;;1a;;;X;;;"})
                Start.flag_Intialisierung = True
                Dim fe = Standardform("frm_Einstellungen")
                Start.flag_Intialisierung = False
                ' The file is queued before the call because this import routine gets no path and
                ' asks for the file through the dialog.
                Datei_wählen(strDatei)
                Aufrufen(fe, "Sportfest_Meldedatei_einlesen", "GS Musterort", "GS")
                ' The expected "0|Schulweg 1 Musterort" means the text in place of the number
                ' replaces 4711 with 0, while the address is built from street and town.
                Console.WriteLine("ORG: " & Start.PLUS_Sparten(0).OrgNummer & "|" & Start.PLUS_Sparten(0).OrgAdresse)
                Console.WriteLine("DS0: " & Start.Erwerber(0).Nachname)
            End Sub

        ' Organisation bearbeiten: die Vereinsnummer einer vorhandenen Organisation leeren und das Feld verlassen
        Szenarien("org_nummer_leer") =
            Sub(args)
                ' Two organisations carry the numbers 4711 and 4712. The expected "0|4712" shows
                ' that leaving the emptied field stores 0 for organisation 0 and leaves
                ' organisation 1 unchanged.
                Start.DSA.maxSparten = 1 : Start.strSparten(0) = "GS Nord" : Start.strSparten(1) = "GS Süd"
                Start.PLUS_Sparten(0).OrgNummer = 4711 : Start.PLUS_Sparten(1).OrgNummer = 4712
                Start.PLUS_Sparten(0).Bemerkung = "" : Start.PLUS_Sparten(1).Bemerkung = ""
                Start.flag_Intialisierung = True
                Dim fe = Standardform("frm_Einstellungen")
                Start.flag_Intialisierung = False
                Ctl(Of TextBox)(fe, "tb_PLUS_OrgNummer").Text = ""
                Aufrufen(fe, "tb_PLUS_OrgNummer_Leave", Nothing, EventArgs.Empty)
                Console.WriteLine("NR: " & Start.PLUS_Sparten(0).OrgNummer & "|" & Start.PLUS_Sparten(1).OrgNummer)
            End Sub

        ' Erwerber-Datei vom KSB (DSA digital) ohne die Kopfzeile mit der Anzahl der Datensätze
        Szenarien("dsa_digital_ohne_kopf") =
            Sub(args)
                ' The file has only a heading line and one record, with no header giving the
                ' record count. A "Datenfehler" message is expected, and record 0 is expected
                ' unchanged, its surname still beginning with the default "|".
                DSA_digital_einlesen("Name;Vorname;Geburtsdatum", "Muster;Max;01.01.1980")
                Console.WriteLine("DS0: " & Start.Erwerber(0).Nachname)
            End Sub

        ' Erwerber-Datei vom KSB (DSA digital), die mit einer Leerzeile endet
        Szenarien("dsa_digital_leerzeile") =
            Sub(args)
                Start.Kundendaten.Vereinsnummer = "4711"
                Start.Kundendaten.Organisation = "TV Musterstadt"
                ' The file carries the club number 4711 set just above and ends with an empty
                ' line; one new record is expected to be offered.
                DSA_digital_einlesen("1;", "Verein", "1234;4711;TV Musterstadt", "Kopf",
                                     "55;4711;A55;;;M;Weg 1;Max;Muster;0;01.01.1980;;;;;;;;;01.06.2023", "")
            End Sub

        ' Meldedatei mit Leistungen über die Import-Routine args(0); in der Überschriftenzeile steht
        ' zwischen zwei Disziplinen eine leere Zelle, die Zeile des Schülers ist args(1)
        Szenarien("sportfest_leere_ueberschrift") =
            Sub(args)
                Start.DSA.flag_DSA_Modus = True
                Leere_Datensätze_2024(0)
                Directory.CreateDirectory(Start.ProgVariablen.PfadHistorie)
                Dim strDatei As String = Path.Combine(NeuerOrdner(), "Meldung.csv")
                ' The headings have an empty cell between Standweitsprung and Laufen 50m, and the
                ' pupil row in args(1) has 1,40 and 10,00 under those headings with an empty cell
                ' between them. The expected values show that the import keeps column positions
                ' rather than closing the gap.
                File.WriteAllLines(strDatei, {
                    "Meldedatei;Sportfest",
                    "Sportfest;GS Musterort;Schulweg 1;Musterort;2024;;GS;;4711;;;;;min,sec",
                    "Nr;Name;Vorname;Geburtsdatum;Geschlecht;Beh;Klasse;Sperre;Schwimmen;DSA;MK;KiLa;Spielfest;Standweitsprung;;Laufen 50m",
                    args(1)})
                Start.flag_Intialisierung = True
                Dim fe = Standardform("frm_Einstellungen")
                Start.flag_Intialisierung = False
                ' The routine is found by the name in args(0). It gets the file path directly, so
                ' no dialog is needed.
                Aufrufen(fe, args(0), "GS Musterort", "GS", strDatei, 1)
                With Start.Sportwerte(0)
                    Console.WriteLine("GRUPPE2: " & .Disziplin2 & " " & .Wert2)
                    Console.WriteLine("GRUPPE3: " & .Disziplin3 & " " & .Wert3)
                End With
            End Sub
    End Sub

    ' Meldedatei mit Musterzeile und zwei Schülern (und den Zeilen args) in drei leere Datensätze einlesen
    Private Shared Sub Sportfest_importieren(routine As String, zeile2 As String, args As String())
        ' Three empty records, indices 0 to 2, are created. The first pupil row is expected to be
        ' skipped, so the remaining pupils fill the records in file order.
        Start.DSA.flag_DSA_Modus = True
        Leere_Datensätze_2024(2)
        Directory.CreateDirectory(Start.ProgVariablen.PfadHistorie)
        Dim strDatei As String = Path.Combine(NeuerOrdner(), "Meldung.csv")
        ' The first three lines are the file header, the event line passed in and the headings.
        ' Concat lets a test append rows, including an empty last line.
        File.WriteAllLines(strDatei, {
            "Meldedatei;Sportfest",
            zeile2,
            "Nr;Name;Vorname;Geburtsdatum;Geschlecht;Beh;Klasse;Sperre;Schwimmen;DSA;MK;KiLa;Spielfest",
            "1;Mustermann;Max;01.01.2014;M;;1a;;;X;;;",
            "2;Beispiel;Berta;12.05.2015;W;;2b;;;;;;X",
            "3;Klein;Karl;03.03.2016;M;;1a;;;X;;;"}.Concat(args))
        ' wie beim Programmstart (MODUS_setzen) entsteht das Formular während der Initialisierung
        Start.flag_Intialisierung = True
        Dim fe = Standardform("frm_Einstellungen")
        Start.flag_Intialisierung = False
        ' The file path is passed directly, so this routine opens no dialog.
        Aufrufen(fe, routine, "GS Musterort", "GS", strDatei, 2)
        For i As Integer = 0 To 2
            With Start.Erwerber(i)
                ' ToShortDateString follows the current culture, so the expected dd.MM.yyyy dates
                ' only match under a German culture, as do the comma amounts in other tests.
                Console.WriteLine("DS" & i & ": " & .Nachname & ", " & .Vorname & " " & .dtGeburt.ToShortDateString & " " & .Klasse & " " & .Gruppe1 & "/" & .Gruppe2 & " " & .Sparte)
            End With
        Next
    End Sub

    ' leere Datensätze 0 bis maxDS im Jahr 2024 und der Ordner des Jahres
    Private Shared Sub Leere_Datensätze_2024(maxDS As Integer)
        ' maxDS is the last index, so 0 gives one record and 2 gives three. Records and values get
        ' their defaults before the year folder is created.
        Start.DSA.akt_Jahr = 2024
        Start.DSA.maxDimDaten = maxDS
        ReDim Start.Erwerber(maxDS) : ReDim Start.Sportwerte(maxDS) : ReDim Start.Bestellungen(maxDS)
        For i As Integer = 0 To maxDS
            Start.ClassDSA.Erwerber_Default_setzen(i)
            Start.ClassDSA.Sportwerte_Default_setzen(i, 9)
        Next
        Start.ProgVariablen.PfadDSA_Jahr = Start.ProgVariablen.PfadDaten & "2024\"
        Directory.CreateDirectory(Start.ProgVariablen.PfadDSA_Jahr)
    End Sub

    ' Zwei leere Datensätze im Jahr 2024, dann die Datei mit den Zeilen über den Dateidialog einlesen
    Private Shared Sub DSA_digital_einlesen(ParamArray zeilen As String())
        ' Two records are created. The file name carries the club number 4711, which is also
        ' passed to the import, and the file is queued for the dialog before the import opens it.
        Leere_Datensätze_2024(1)
        Dim strDatei As String = Path.Combine(NeuerOrdner(), "Erwerber-4711.csv")
        File.WriteAllLines(strDatei, zeilen)
        Datei_wählen(strDatei)
        Start.ClassDSA.Erstbefüllung_DSA_digital("TV Musterstadt", "4711", 1)
    End Sub

    <Fact>
    Public Sub Bestellliste_aus_dem_Hauptmenü_zeigt_die_Erwerber_mit_Summe_und_speichert_beim_Schließen()
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "bestellliste")
        Assert.Contains("SICHTBAR: True", aus)
        Assert.Contains("ZEILEN: 2", aus)
        Assert.Contains("SUMME: 6,25 €", aus)
        Assert.Contains("GESCHLOSSEN: True", aus)
        Assert.Contains("GESPEICHERT: True", aus)
    End Sub

    <Fact>
    Public Sub Sportfest_Meldedatei_liest_die_Schüler_in_Erwerber_und_überspringt_die_Musterzeile()
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "sportfest_import")
        ' Mustermann, the first pupil row, must not appear at all. Beispiel therefore lands in
        ' record 0 and Klein in record 1.
        Assert.Contains("DS0: Beispiel, Berta 12.05.2015 GS 2B", aus)
        Assert.Contains("/Spielfest GS Musterort", aus)
        Assert.Contains("DS1: Klein, Karl 03.03.2016 GS 1A DSA/ohne Zuordnung GS Musterort", aus)
        Assert.DoesNotContain("Mustermann", aus)
    End Sub

    <Fact>
    Public Sub Sportfest_Meldedatei_mit_Leerzeile_am_Ende_wird_ganz_gelesen()
        ' An empty string appended as the last line checks that a trailing blank line does not
        ' stop Klein from being read.
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "sportfest_import", "")
        Assert.Contains("DS1: Klein, Karl 03.03.2016 GS 1A", aus)
    End Sub

    <Fact>
    Public Sub Sportfest_Meldedatei_mit_Text_statt_Schulnummer_wird_eingelesen()
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "sportfest_schulnr_text")
        Assert.Contains("Die Schulnummer fehlt.", aus)
        Assert.Contains("ORG: 0|Schulweg 1 Musterort", aus)
        Assert.Contains("DS0: Klein", aus)
    End Sub

    <Fact>
    Public Sub Organisation_mit_geleerter_Vereinsnummer_speichert_0()
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "org_nummer_leer")
        Assert.Contains("NR: 0|4712", aus)
    End Sub

    <Fact>
    Public Sub Sportfest_Meldedatei_Geburtsdatum_ohne_führende_Null_bleibt_nach_dem_Abgleich_erhalten()
        ' The extra pupil's date 4.4.2016 lacks leading zeros and must come back as 04.04.2016 in
        ' record 2.
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "sportfest_import", "4;Neu;Nina;4.4.2016;W;;3c;;;X;;;")
        Assert.Contains("DS2: Neu, Nina 04.04.2016 GS 3C DSA/ohne Zuordnung", aus)
    End Sub

    <Fact>
    Public Sub Sportfest_Meldedatei_Hannover_mit_Leerzeile_am_Ende_und_ohne_Geschlecht_bleibt_nach_dem_Abgleich_erhalten()
        ' This is the Hannover variant, with an extra row lacking the sex and an empty last line;
        ' both pupils are still expected in records 1 and 2.
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "sportfest_import_hannover", "4;Neu;Nina;04.04.2016;;;3c;;;X;;;", "")
        Assert.Contains("DS1: Klein, Karl 03.03.2016 GS 1A DSA/ohne Zuordnung", aus)
        Assert.Contains("DS2: Neu, Nina 04.04.2016 GS 3C DSA/ohne Zuordnung", aus)
    End Sub

    <Fact>
    Public Sub DSA_digital_Import_weist_Datei_ohne_Erwerber_Kopf_ab()
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "dsa_digital_ohne_kopf")
        Assert.Contains("Datenfehler", aus)
        Assert.Contains("DS0: |", aus)
    End Sub

    <Fact>
    Public Sub DSA_digital_Import_liest_Datei_mit_Leerzeile_am_Ende()
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "dsa_digital_leerzeile")
        Assert.Contains("1 neue Daten können aus:", aus)
    End Sub

    <Fact>
    Public Sub Artikel_angeklickt_ergeben_Bestellsumme_mit_Vereinspauschale()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        Using f As New frm_Bestellungen
            f.Bestellungen_gespeichert_setzen()
            ' Each check box is ticked, and then its MouseUp handler is called with the box as
            ' sender, as a click would deliver it.
            For Each strName As String In {"chk_Urkunde_Erw", "chk_AbzBronzeErw", "chk_BandschnalleSilber", "chk_abzbicolor5"}
                Dim chk = CType(f.Controls.Find(strName, True)(0), CheckBox)
                chk.Checked = True
                Aufrufen(f, "chk_Artikel_MouseUp", chk, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Next
            Assert.True(Start.Bestellungen(0).AbzBronzeErw)
            Assert.True(Start.Bestellungen(0).AbzBiColor5)
            ' 3 Urkunde + 1 Abzeichen + 3 Bandschnalle + 3 bicolor + 2 Pauschale für Mitglieder
            Assert.Equal(12.0, Start.Bestellungen(0).Bestellsumme, 2)
            Assert.Equal("12,00 €", f.Controls.Find("lbl_Summe", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Vereinspauschale_mit_Text_statt_Betrag_behält_die_alte_Pauschale()
        Zwei_Erwerber_anlegen()
        Using f As New frm_Einstellungen
            Dim tb = Ctl(Of TextBox)(f, "tb_Kostenpauschale_Mitglieder_erw")
            ' Enter runs before the edit, as focusing the field would. After "zwei" is rejected on
            ' Leave, the field shows the old 2 € formatted and the value stays 2.
            Aufrufen(f, "tb_Vereinspauschale_Enter", tb, EventArgs.Empty)
            tb.Text = "zwei"
            Aufrufen(f, "tb_Vereinspauschale_Leave", tb, EventArgs.Empty)
            Assert.Equal("2,00 €", tb.Text)
            Assert.Equal(2.0, Start.DSA.Vereinspauschale_erw, 2)
        End Using
    End Sub

    <Fact>
    Public Sub Mitglieder_und_Jugend_kostenfrei_nur_Bandschnalle_und_bicolor_kosten()
        Zwei_Erwerber_anlegen()
        ' Worked sums with all three flags on: record 0 pays only clasp 3 + bicolor 3 + member
        ' rate 2 = 8, because certificate and badge are free. Record 1's youth certificate of 1.25
        ' is free and the youth rate is 0, so it pays 0. As a guest, record 0 pays 3 + 1 + 3 + 3 +
        ' guest rate 5 = 15.
        Start.DSA.flag_Mitglieder_Urkunde_kostenfrei = True
        Start.DSA.flag_Mitglieder_Abzeichen_kostenfrei = True
        Start.DSA.flag_Jugend_Kostenfrei_LSB = True
        With Start.Bestellungen(0)
            .Urkunde_Erw = True : .AbzBronzeErw = True : .BandschnalleSilber = True : .AbzBiColor5 = True
        End With
        Start.Bestellungen(1).Urkunde_Jug = True
        Using f As New frm_Bestellungen
            Assert.Equal(8.0, Summe(f, 0), 2)
            Assert.Equal(0.0, Summe(f, 1), 2)
            ' Ein Gast zahlt trotz "für Mitglieder kostenfrei" alles und die Gästepauschale
            Start.Erwerber(0).flag_Gast = True
            Assert.Equal(15.0, Summe(f, 0), 2)
        End Using
    End Sub

    <Fact>
    Public Sub Abzeichen_zur_Urkunde_und_bicolor_zur_fünften_Prüfung_außer_keine_Abzeichen()
        Zwei_Erwerber_anlegen()
        Using f As New frm_Bestellungen
            ' Record 0 (bronze, fifth exam) should get the certificate, the bronze badge and the
            ' bicolor badge. Record 1 (youth, gold) should get only the certificate, because
            ' badges for youths are switched off.
            f.Bestellungen_Urkunden_setzen(0)
            f.Bestellungen_Abzeichen_setzen(0)
            f.Bestellungen_Urkunden_setzen(1)
            f.Bestellungen_Abzeichen_setzen(1)
            Assert.True(Start.Bestellungen(0).Urkunde_Erw)
            Assert.True(Start.Bestellungen(0).AbzBronzeErw)
            Assert.True(Start.Bestellungen(0).AbzBiColor5)
            Assert.True(Start.Bestellungen(1).Urkunde_Jug)
            Assert.False(Start.Bestellungen(1).AbzGoldJug)

            ' ReDim resets every order to its defaults, so the next call starts from nothing. With
            ' byKeineAbzeichen 1, no bronze badge is set.
            ReDim Start.Bestellungen(1)
            Start.Erwerber(0).byKeineAbzeichen = 1
            f.Bestellungen_Abzeichen_setzen(0)
            Assert.False(Start.Bestellungen(0).AbzBronzeErw)
        End Using
    End Sub

    <Fact>
    Public Sub Kostennote_PDF_wird_geschrieben_mit_Kostenträger_und_Gesamtsumme()
        Zwei_Erwerber_anlegen()
        Start.Kundendaten.Organisation = "TV Musterstadt"
        Start.Kundendaten.Name_Kassierer = "Karla Kasse"
        Start.Kundendaten.PLZ = "12345" : Start.Kundendaten.Ort = "Musterstadt" : Start.Kundendaten.Weg = "Weg 1"
        With Start.Bestellungen(0)
            .Urkunde_Erw = True : .AbzBronzeErw = True : .BandschnalleSilber = True
        End With
        Dim pfad As String = Path.Combine(NeuerOrdner(), "Kostennote.pdf")
        Using f As New frm_Bestellungen
            f.DaGr_Bestellungen_füllen()
            Try
                f.Kostennote_PDF(pfad)
            Catch ex As System.ComponentModel.Win32Exception
                ' Process.Start öffnet das PDF nur mit einem Anzeigeprogramm des Desktops
            End Try
        End Using
        Assert.True(File.Exists(pfad))
        Dim doc = PdfSharp.Pdf.IO.PdfReader.Open(pfad, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        ' The cashier's name is expected as the PDF author. The text is searched in the raw
        ' content streams, where two spaces follow each colon.
        Assert.Equal("Karla Kasse", doc.Info.Author)
        Dim strText As String = PDF_Text(doc)
        Assert.Contains("Kostenträger:  TV Musterstadt", strText)
        ' Bronze-Urkunde 3 + Abzeichen 1 + Bandschnalle 3 (Jugend-Gold 1,25)
        Assert.Contains("Gesamtsumme =  8,25 €", strText)
    End Sub

    <Fact>
    Public Sub Kostennote_Druck_trägt_heutiges_Datum_in_bestellt_am_ein_und_lässt_Gast_stehen()
        Zwei_Erwerber_anlegen()
        Start.Kundendaten.Organisation = "TV Musterstadt"
        Using f As New frm_Bestellungen
            f.DaGr_Bestellungen_füllen()
            ' The private flag_Dokument_Drucken field is set by reflection before the print
            ' handler is called.
            GetType(frm_Bestellungen).GetField("flag_Dokument_Drucken", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, True)
            ' 827 × 1169 pixels is A4 at 100 dpi, and the margin bounds of 780 × 1100 lie inside
            ' it. The handler gets Nothing as sender and draws into the bitmap instead of a
            ' printer.
            Using bmp As New Bitmap(827, 1169)
                Using g As Graphics = Graphics.FromImage(bmp)
                    f.Kostennote_drucken(Nothing, New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New Printing.PageSettings()))
                End Using
            End Using
            Dim grid = CType(f.Controls.Find("DaGr_Bestellungen", True)(0), DataGridView)
            ' After printing, column 8 of row 0 holds today's date and column 6 stays False, and
            ' both orders count as ordered today.
            Assert.Equal(Today, CDate(grid(8, 0).Value))
            Assert.Equal(False, CBool(grid(6, 0).Value))
            Assert.True(Start.Bestellungen(0).Bestellt)
            Assert.Equal(Today, Start.Bestellungen(1).dtBestelltam)
        End Using
    End Sub

    ''' <summary>Die Inhalte der ersten Seite (die Ersatzschriften schreiben den Text WinAnsi-kodiert).</summary>
    Private Shared Function PDF_Text(doc As PdfSharp.Pdf.PdfDocument) As String
        ' The content streams of page 0 are decoded with code page 1252 and concatenated; no other
        ' page is read.
        Dim sb As New System.Text.StringBuilder
        With doc.Pages(0).Contents
            For i As Integer = 0 To .Elements.Count - 1
                sb.Append(System.Text.Encoding.GetEncoding(1252).GetString(.Elements.GetDictionary(i).Stream.UnfilteredValue))
            Next
        End With
        Return sb.ToString
    End Function

    <Fact>
    Public Sub Preisliste_ohne_Datei_DOSB_Preise_und_gespeicherter_Preis_wird_gelesen()
        Dim ordner As String = NeuerOrdner() & "/"
        ' A fresh Preise1 and an empty folder leave no file to read, and the expected 3 for the
        ' adult certificate and 4 for the bicolor clasp are the prices that result.
        Start.Preise = New Start.Preise1
        Start.ClassDSA.Preise_einlesen(ordner, "Preise.txt")
        Assert.Equal(3.0, Start.Preise.Urkunde_Erw, 2)
        Assert.Equal(4.0, Start.Preise.BandschnalleBicolor, 2)
        ' Only Urkunde_Erw is changed before saving; the reread must return 3.5 for it and still
        ' 1.25 for the youth certificate.
        Start.Preise.Urkunde_Erw = 3.5
        Start.ClassDSA.Preise_speichern(ordner, "Preise.txt")
        Start.Preise = New Start.Preise1
        Start.ClassDSA.Preise_einlesen(ordner, "Preise.txt")
        Assert.Equal(3.5, Start.Preise.Urkunde_Erw, 2)
        Assert.Equal(1.25, Start.Preise.Urkunde_Jug, 2)
    End Sub

    <Fact>
    Public Sub KSB_Liste_mit_Leerzeile_am_Ende_behält_den_letzten_Eintrag()
        ' PfadDaten is shared through Start, so it is restored in Finally even if an assertion
        ' fails. The collection attribute keeps this class from running in parallel with the other
        ' tests of "Start-Daten".
        Dim alteDaten = Start.ProgVariablen.PfadDaten
        Try
            Start.ProgVariablen.PfadDaten = NeuerOrdner() & "/"
            Directory.CreateDirectory(Start.ProgVariablen.PfadDaten & "KSBs")
            ' The list ends in two line feeds, which leaves an empty last line; the second entry
            ' is expected to survive at index 1.
            File.WriteAllText(Start.ProgVariablen.PfadDaten & "KSBs/3.txt", "01 KSB Ammerland" & vbLf & "20 SSB Hannover" & vbLf & vbLf)
            Start.flag_Internet_ok = False
            Start.LSBNr = 3
            Start.ClassDSA.KSBSSB_einlesen()
            Assert.Equal("20 SSB Hannover", Start.strKSBSSB(1))
        Finally
            Start.ProgVariablen.PfadDaten = alteDaten
        End Try
    End Sub

    <Fact>
    Public Sub KSB_Liste_wird_vom_lokalen_Web_Server_geladen_und_gelesen()
        ' A random port between 18000 and 18999 lowers the chance of a clash with another run.
        Dim Port As Integer = 18000 + New Random().Next(1000)
        Dim Server As New HttpListener
        Server.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Server.Start()
        Dim Anfragen As New List(Of String)
        ' The server runs in a background task. It records each requested path, answers only
        ' /Formulare/1_A.txt with two entries and returns 404 for anything else. Stopping the
        ' listener makes GetContext throw, and the catch then ends the loop.
        Dim Bedienen = System.Threading.Tasks.Task.Run(
            Sub()
                Try
                    Do
                        Dim ctx = Server.GetContext()
                        Anfragen.Add(ctx.Request.Url.AbsolutePath)
                        If ctx.Request.Url.AbsolutePath = "/Formulare/1_A.txt" Then
                            Dim Inhalt = System.Text.Encoding.UTF8.GetBytes("01 KSB Ammerland" & vbLf & "20 SSB Hannover" & vbLf)
                            ctx.Response.ContentLength64 = Inhalt.Length
                            ctx.Response.OutputStream.Write(Inhalt, 0, Inhalt.Length)
                        Else
                            ctx.Response.StatusCode = 404
                        End If
                        ctx.Response.Close()
                    Loop
                Catch ex As Exception
                    ' Server gestoppt
                End Try
            End Sub)
        Dim alteWebsite = Start.ProgVariablen.WebSiteDSA
        Dim alteDaten = Start.ProgVariablen.PfadDaten
        Try
            ' With LSBNr 1 and the internet flag on, the test expects a request for
            ' /Formulare/1_A.txt at WebSiteDSA, the file saved under KSBs/1_A.txt, and its second
            ' entry read.
            Start.ProgVariablen.WebSiteDSA = "http://127.0.0.1:" & Port
            Start.ProgVariablen.PfadDaten = NeuerOrdner() & "/"
            Start.flag_Internet_ok = True
            Start.LSBNr = 1
            Start.ClassDSA.KSBSSB_einlesen()
            Assert.Contains("/Formulare/1_A.txt", Anfragen)
            Assert.True(File.Exists(Start.ProgVariablen.PfadDaten & "KSBs/1_A.txt"))
            Assert.Equal("20 SSB Hannover", Start.strKSBSSB(1))
        Finally
            ' The listener is stopped and both settings are restored in Finally, so a failed
            ' assertion neither leaves the port open nor changes the paths of later tests.
            Server.Stop()
            Start.ProgVariablen.WebSiteDSA = alteWebsite
            Start.ProgVariablen.PfadDaten = alteDaten
        End Try
    End Sub

    ''' <summary>
    ''' The three import routines get the same headings. The Osnabrück row differs from the others
    ''' only in the column holding its X, while the values 1,40 and 10,00 sit in the same places.
    ''' </summary>
    <Theory>
    <InlineData("Sportfest_Meldedatei_neu_einlesen", "1;Klein;Karl;03.03.2016;M;;1a;;;X;;;;1,40;;10,00")>
    <InlineData("Sportfest_Meldedatei_Hannover_einlesen", "1;Klein;Karl;03.03.2016;M;;1a;;;X;;;;1,40;;10,00")>
    <InlineData("Sportfest_Meldedatei_Osnabrück_einlesen", "1;Klein;Karl;03.03.2016;M;;1a;X;;;;;;1,40;;10,00")>
    Public Sub Sportfest_Meldedatei_mit_leerer_Überschrift_ordnet_die_Werte_den_richtigen_Disziplinen_zu(routine As String, zeile As String)
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "sportfest_leere_ueberschrift", routine, zeile)
        Assert.Contains("GRUPPE2: Standweitsprung 1,40", aus)
        Assert.Contains("GRUPPE3: Laufen 50m 10,00", aus)
    End Sub

End Class
