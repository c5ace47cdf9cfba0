Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Dateneingabe (frm_Dateneingabe) und Startlisteneingabe (frm_StartlistenEingabe). Jedes
''' Szenario läuft in einem eigenen Prozess (Kindprozess), weil die Daten in Modul Start global sind.
''' </summary>
Public Class DateneingabeTests

    ''' <summary>
    ''' Freie Datensätze (Nachname "|"), Pfade im Testordner und eine kleine Wertetabelle: je Gruppe
    ''' eine Disziplin, gleiche Grenzen für W und M und alle Altersklassen.
    ''' </summary>
    Friend Shared Sub Daten_anlegen(anzahl As Integer, ordner As String)
        ' n is the highest index. For example, anzahl 3 gives slots 0 to 2. belegtDaten starts at
        ' 0, and only Erwerber_setzen raises it.
        Dim n As Integer = anzahl - 1
        Start.DSA.maxDimDaten = n
        Start.DSA.belegtDaten = 0
        ' ReDim without Preserve creates fresh arrays of n + 1 elements, so nothing from an
        ' earlier setup remains.
        ReDim Start.Erwerber(n)
        ReDim Start.Sportwerte(n)
        ReDim Start.Bestellungen(n)
        For i As Integer = 0 To n
            ' Defaults are set first. The four date and discipline slots are then cleared
            ' explicitly, so every slot starts with no result: date "00.00." and an empty
            ' discipline. de_bandbreite relies on Disziplin2 staying "".
            Start.ClassDSA.Erwerber_Default_setzen(i)
            Start.Sportwerte(i).Abnahmedatum1 = "00.00." : Start.Sportwerte(i).Abnahmedatum2 = "00.00."
            Start.Sportwerte(i).Abnahmedatum3 = "00.00." : Start.Sportwerte(i).Abnahmedatum4 = "00.00."
            Start.Sportwerte(i).Disziplin1 = "" : Start.Sportwerte(i).Disziplin2 = ""
            Start.Sportwerte(i).Disziplin3 = "" : Start.Sportwerte(i).Disziplin4 = ""
        Next
        ' Only the DSA mode is on. The BJS and MK modes are off, and de2_mk_neu changes
        ' byAnzahl_MK itself.
        Start.DSA.flag_DSA_Modus = True
        Start.DSA.flag_BJS_Modus = False
        Start.DSA.flag_MK_Modus = False
        ' The scenarios derive birth years from Now.Year as well, so ages stay the same whenever
        ' the tests run.
        Start.DSA.akt_Jahr = Now.Year
        Start.DSA.AuswertungSEIT = Now.Year
        Start.Einstellungen.intVersionErwerber = 13
        Start.flag_Programmierfunktion_eingeschaltet = True
        Start.strBehKl = Nothing
        With Start.ProgVariablen
            ' Every path ends in "/" or a file name, so file names can be appended directly.
            ' Everything lands in the one test folder, so separate Facts share no files.
            .PfadDaten = ordner & "/"
            .PfadDSA_Jahr = ordner & "/"
            .PfadStartlisten = ordner & "/Startlisten/"
            .PfadDaten_besteDisziplinen = ordner & "/besteDisziplinen.txt"
            .PfadDaten_alleDisziplinen = ordner & "/alleDisziplinen.txt"
            .PfadHistorie = ordner & "/"
        End With
        ' strAK is filled from index 1, matching the ak loop below. Index 0 is not set here.
        Start.maxAltersklassen = 3
        Start.strAK(1) = "6" : Start.strAK(2) = "18" : Start.strAK(3) = "30"
        ' Each row lists the group, discipline, comparison, format, and the Bronze, Silber and
        ' Gold limits. For the run, "<" means a smaller time is better. So 15min 00sec, between
        ' 16min (Silber) and 14min (Gold), gives Silber in de_leistungen.
        Dim tabelle = {New String() {"1", "3000m Lauf", "<", "##min ##sec", "18min 00sec", "16min 00sec", "14min 00sec"},
                       New String() {"2", "Hochsprung", ">", "#.##m", "1,00m", "1,20m", "1,40m"},
                       New String() {"3", "Seilspringen", ">", "##", "10", "20", "30"},
                       New String() {"4", "Medizinball", ">", "#.##m", "4,00m", "5,00m", "6,00m"}}
        ' Each of the three values of the first index gets the same table. This is why the
        ' grouping does not change any level in these tests.
        For gs As Integer = 0 To 2
            ' maxDisziplinen stores the highest index, which is 3 for the four rows.
            Start.maxDisziplinen(gs) = tabelle.Length - 1
            For d As Integer = 0 To tabelle.Length - 1
                Start.byGruppe(gs, d) = CByte(tabelle(d)(0))
                ' The number is group times 100 plus the row. For example, Hochsprung is 2 * 100 +
                ' 1 = 201, and Medizinball is 4 * 100 + 3 = 403.
                Start.intDisziplinNr(gs, d) = CInt(tabelle(d)(0)) * 100 + d
                Start.strSportDisziplin(gs, d) = tabelle(d)(1)
                Start.strVergleich(gs, d) = tabelle(d)(2)
                Start.strFormat(gs, d) = tabelle(d)(3)
                ' The same limits apply to every age class, so the age class never changes the
                ' level reached.
                For ak As Integer = 1 To Start.maxAltersklassen
                    Start.strBedingungBronze(gs, d, ak) = tabelle(d)(4)
                    Start.strBedingungSilber(gs, d, ak) = tabelle(d)(5)
                    Start.strBedingungGold(gs, d, ak) = tabelle(d)(6)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' This fills record i as an active 30-year-old with a valid swim proof running until four
    ''' years ahead. belegtDaten rises on every call, so calling it twice for the same index counts
    ''' that record twice.
    ''' </summary>
    Friend Shared Sub Erwerber_setzen(i As Integer, nachname As String)
        With Start.Erwerber(i)
            .Nachname = nachname
            .Vorname = "V" & nachname
            .dtGeburt = New Date(Now.Year - 30, 5, 15)
            .intAlter = 30
            ' byAK comes from age 30 through the strAK table. AK is then built from byAK and the
            ' gender that Erwerber_Default_setzen left in place.
            .byAK = Start.ClassDSA.ByAK_feststellen(30)
            .AK = Start.ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
            .byaktiv = 1
            .Schwimmnachweis_Art = "DSA*Schwimmen 200m*05min 00sec*PT"
            .dtSchwimmnachweis_am = Today
            ' The proof runs until four years ahead. de_sn_ungültig changes the proof date later
            ' to make it invalid.
            .intSchwimmnachweis_bis = Now.Year + 4
            .bySchwimmnachweisOK = 1
        End With
        Start.DSA.belegtDaten += 1
    End Sub

    ''' <summary>
    ''' "Neuer Datensatz". frm_Einstellungen (Schalter "DS-Nr. frei wählen") entsteht im Programm
    ''' beim Start, während flag_Intialisierung gesetzt ist; so auch hier.
    ''' </summary>
    Private Shared Sub Neuer_Datensatz(f As Object)
        Start.flag_Intialisierung = True
        ' The flag is cleared right after the click, so the rest of the scenario runs as it would
        ' after startup.
        Aufrufen(f, "btn_NeuerDatensatz_Click", Nothing, EventArgs.Empty)
        Start.flag_Intialisierung = False
    End Sub

    Private Shared Sub Tabelle_ausgeben(f As Object)
        ' This prints name, age and age class for every grid row. The Facts match only up to the
        ' age, so the AK text is not checked.
        Dim grid = Ctl(Of DataGridView)(f, "DaGr_Erwerber")
        For z As Integer = 0 To grid.RowCount - 1
            Console.WriteLine("ZEILE: " & CStr(grid.Item("xNachname", z).Value) & "|" & CStr(grid.Item("xAlter", z).Value) & "|" & CStr(grid.Item("xAK", z).Value))
        Next
    End Sub

    ''' <summary>Eine Leistung so eingeben, wie der Nutzer es tut: Gruppe, Disziplin, Wert.</summary>
    Private Shared Function Leistung_eingeben(f As Object, gruppe As Byte, disziplin As String, wert As String) As Boolean
        ' The order matches what the user does: group, then discipline, then value. The result is
        ' True only if FuncWert_übernehmen accepted the value.
        Aufrufen(f, "Gruppe_wählen", gruppe)
        Aufrufen(f, "Disziplin_wählen", disziplin)
        Return CBool(Aufrufen(f, "FuncWert_übernehmen", gruppe, wert))
    End Function

    ''' <summary>Startliste SL_1 (Disziplin, Teilnehmer wie in der Datei) anlegen, öffnen und wie mit einem Klick wählen.</summary>
    Friend Shared Function Startliste_öffnen(disziplin As String, anzahl As String, ParamArray zeilen As String()) As frm_StartlistenEingabe
        ' SL_1.txt holds a date, the name "Test", the count and the discipline, followed by the
        ' given lines in the system default encoding. In the scenarios, "0" and "1" match the
        ' positions of Adler and Bauer in Start.Erwerber.
        Directory.CreateDirectory(Start.ProgVariablen.PfadStartlisten)
        File.WriteAllLines(Start.ProgVariablen.PfadStartlisten & "SL_1.txt",
                           {"01.06.", "Test", anzahl, disziplin}.Concat(zeilen), System.Text.Encoding.Default)
        Start.DefaultPrüfer_Startliste = "Prüfer Test"
        Dim f As New frm_StartlistenEingabe()
        ' The code "PT" reappears as Prüfer3 in sl_eingabe.
        f.PrüferKürzel = "PT"
        f.Show()
        ' Show plus DoEvents lets the form load and create its controls before the test changes
        ' them. The Abnahmeort is set afterwards, and sl_eingabe expects it to reach AbnahmeOrt3.
        Application.DoEvents()
        Ctl(Of Label)(f, "lbl_Abnahmeort").Text = "Testort"
        Dim sl = Ctl(Of DataGridView)(f, "DaGr_Startlisten")
        ' The grid row repeats the file's date, number, name, count and discipline. Setting
        ' CurrentCell and then calling CellClick stands in for the user clicking row 0, column 1.
        sl.Rows.Add("01.06.", 1, "Test", anzahl, disziplin)
        sl.CurrentCell = sl.Item(1, 0)
        Aufrufen(f, "DaGr_Startlisten_CellClick", sl, New DataGridViewCellEventArgs(1, 0))
        Return f
    End Function

    Public Shared Sub Szenarien_eintragen()

        ' Neuer Erwerber: anlegen, speichern, in der Tabelle
        Szenarien("de_neu") =
            Sub(args)
                ' There are three slots with Bauer in 0. The Fact expects the new record at DS 1.
                Daten_anlegen(3, args(0))
                Erwerber_setzen(0, "Bauer")
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                Neuer_Datensatz(f)
                Console.WriteLine("NEU_DS: " & Start.DS)
                Ctl(Of TextBox)(f, "tb_Nachname").Text = "Adler"
                Ctl(Of TextBox)(f, "tb_Vorname").Text = "Anna"
                ' The birth year is 12 years back, and the Fact expects age 12 in the grid row.
                Ctl(Of TextBox)(f, "tb_Geburtstag").Text = "15.05." & (Now.Year - 12)
                Aufrufen(f, "btn_Neueingabe_speichern_Click", Nothing, EventArgs.Empty)
                Tabelle_ausgeben(f)
            End Sub

        ' ... und nach einem Neustart aus Persdaten.txt
        Szenarien("de_neustart") =
            Sub(args)
                ' Only one slot is prepared here. The Fact expects both Adler and Bauer from
                ' Persdaten.txt, so reading the file has to make room for two records.
                Daten_anlegen(1, args(0))
                Start.ClassDSA.Erwerber_einlesen(args(0) & "/")
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                Tabelle_ausgeben(f)
            End Sub

        ' Leer gelassener Nachname wird abgewiesen; ohne Datensätze lässt sich die Neueingabe abbrechen
        ' (Mono prüft das Feld beim nächsten prüfenden Schalter nach: der Handler direkt, ohne Fokus)
        Szenarien("de_ohne_namen") =
            Sub(args)
                ' No Erwerber_setzen call follows, so no record is occupied when the new entry
                ' starts.
                Daten_anlegen(2, args(0))
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                Neuer_Datensatz(f)
                Ctl(Of TextBox)(f, "tb_Geburtstag").Text = "15.05.1990"
                ' This saves with only a birth date. The Fact expects the name message, no
                ' Persdaten.txt, and flag_Neueingabe still True.
                Aufrufen(f, "btn_Neueingabe_speichern_Click", Nothing, EventArgs.Empty)
                Console.WriteLine("GESPEICHERT: " & File.Exists(Path.Combine(args(0), "Persdaten.txt")))
                Console.WriteLine("NEUEINGABE: " & Start.flag_Neueingabe)
                Dim prüfen As New System.ComponentModel.CancelEventArgs()
                ' The handler is called directly, without focus. Cancel True means the field still
                ' demands a name while the new entry is open.
                Aufrufen(f, "tb_Nachname_Validating", Nothing, prüfen)
                Console.WriteLine("NACHNAME_VERLANGT_NEU: " & prüfen.Cancel)
                ' After the abort, the same check must no longer demand a name, so Cancel is
                ' expected to be False.
                Aufrufen(f, "btn_Neueingabe_Abbruch_Click", Nothing, EventArgs.Empty)
                prüfen = New System.ComponentModel.CancelEventArgs()
                Aufrufen(f, "tb_Nachname_Validating", Nothing, prüfen)
                Console.WriteLine("NACHNAME_VERLANGT_ABGEBROCHEN: " & prüfen.Cancel)
            End Sub

        ' Leistungen in allen vier Gruppen: Stufe je Gruppe und Urkunde
        Szenarien("de_leistungen") =
            Sub(args)
                Daten_anlegen(2, args(0))
                Erwerber_setzen(0, "Adler")
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                f.Datensatz_setzen()
                ' 15min 00sec lies between the Silber and Gold limits of the "<" row, so
                ' lbl_Ergebnis1 is expected to show Silber.
                Console.WriteLine("G1: " & Leistung_eingeben(f, 1, "3000m Lauf", "15min 00sec") & "|" & Ctl(Of Label)(f, "lbl_Ergebnis1").Text)
                Console.WriteLine("URKUNDE_3: " & Start.Erwerber(0).byUrkunde)
                ' 1,30m lies between 1,20m and 1,40m, which gives Silber.
                Console.WriteLine("G2: " & Leistung_eingeben(f, 2, "Hochsprung", "1,30m") & "|" & Ctl(Of Label)(f, "lbl_Ergebnis2").Text)
                ' 35 is above the Gold limit of 30, and 6,50m below is above 6,00m, so both give
                ' Gold.
                Console.WriteLine("G3: " & Leistung_eingeben(f, 3, "Seilspringen", "35") & "|" & Ctl(Of Label)(f, "lbl_Ergebnis3").Text)
                Console.WriteLine("G4: " & Leistung_eingeben(f, 4, "Medizinball", "6,50m") & "|" & Ctl(Of Label)(f, "lbl_Ergebnis4").Text)
                Console.WriteLine("URKUNDE: " & Start.Erwerber(0).byUrkunde & "|" & Ctl(Of Label)(f, "lbl_Urkunde").Text)
                ' One line is expected per group entered, so 4 lines.
                Console.WriteLine("BESTE: " & File.ReadAllLines(Start.ProgVariablen.PfadDaten_besteDisziplinen).Length)
            End Sub

        ' Wert außerhalb der Bandbreite wird mit Meldung abgewiesen
        Szenarien("de_bandbreite") =
            Sub(args)
                Daten_anlegen(2, args(0))
                Erwerber_setzen(0, "Adler")
                Start.DS = 0
                ' 2,50m is far above the Gold limit of 1,40m. With this flag on, the value is
                ' expected to be refused with a message, and Disziplin2 keeps the "" set by
                ' Daten_anlegen.
                Start.flag_Bandbreite_Sportwerte_prüfen = True
                Dim f As New frm_Dateneingabe()
                f.Datensatz_setzen()
                Console.WriteLine("ANGENOMMEN: " & Leistung_eingeben(f, 2, "Hochsprung", "2,50m"))
                Console.WriteLine("GESPEICHERT: [" & Start.Sportwerte(0).Disziplin2 & "]")
            End Sub

        ' Wert getippt wie im Formular: die "0" (Eingabeaufforderung der Maske) bleibt im Wert
        Szenarien("de_getippt") =
            Sub(args)
                Daten_anlegen(2, args(0))
                Erwerber_setzen(0, "Adler")
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.Datensatz_setzen()
                Aufrufen(f, "Gruppe_wählen", CByte(3))
                Aufrufen(f, "Disziplin_wählen", "Seilspringen")
                Dim feld = Ctl(Of MaskedTextBox)(f, "mTb_Werte3")
                For Each c As Char In "30"
                    ' OnKeyPress is protected on MaskedTextBox, so it is invoked through
                    ' reflection, one character at a time. The mask then handles "3" and "0" as
                    ' typed keys.
                    GetType(MaskedTextBox).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(feld, {New KeyPressEventArgs(c)})
                Next
                ' The expected result is "30|3". 30 equals the Gold limit, so reaching the limit
                ' itself already counts as Gold.
                Aufrufen(f, "mTb_Werte_KeyDown", feld, New KeyEventArgs(Keys.Enter))
                Console.WriteLine("G3: " & Start.Sportwerte(0).Wert3 & "|" & Start.Sportwerte(0).byStufe3)
            End Sub

        ' Startliste: Wert für den gewählten Teilnehmer
        Szenarien("sl_eingabe") =
            Sub(args)
                Daten_anlegen(3, args(0))
                Erwerber_setzen(0, "Adler")
                Erwerber_setzen(1, "Bauer")
                ' The count "2" and the lines "0" and "1" give two grid rows: Adler first, then
                ' Bauer.
                Dim f = Startliste_öffnen("Seilspringen", "2", "0", "1", "*")
                Console.WriteLine("ZEILEN: " & Ctl(Of DataGridView)(f, "DaGr_Erwerber").RowCount)
                ' zweite Zeile (Bauer) wählen und Wert eingeben
                f.GetType().GetField("ZeileErwerber", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 1)
                ' The row was chosen through the private field ZeileErwerber, set to 1 just above.
                ' The value is placed straight into the mask's Text.
                Ctl(Of MaskedTextBox)(f, "Mtb_Eingabe").Text = "25"
                ' Enter: KeyDown trägt ein; das KeyPress, das Mono danach noch liefert, nicht ein zweites Mal
                Aufrufen(f, "Mtb_Eingabe_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                ' The expected result for Bauer is Seilspringen, 25 and level 2 (at least 20,
                ' below 30), with "PT" and "Testort" from Startliste_öffnen. Adler's slot stays
                ' empty, and ZeileErwerber is expected back at 0.
                Aufrufen(f, "Mtb_Eingabe_KeyPress", Nothing, New KeyPressEventArgs(ChrW(13)))
                Console.WriteLine("ZEILE_DANACH: " & CInt(f.GetType().GetField("ZeileErwerber", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                With Start.Sportwerte(1)
                    Console.WriteLine("BAUER: " & .Disziplin3 & "|" & .Wert3 & "|" & .byStufe3 & "|" & .Prüfer3 & "|" & .AbnahmeOrt3)
                End With
                Console.WriteLine("ADLER: [" & Start.Sportwerte(0).Disziplin3 & "]")
            End Sub

        ' Startliste: derselbe Wert zweimal für denselben Teilnehmer, dann "Startliste bearbeitet"
        Szenarien("sl_gleicher_wert") =
            Sub(args)
                Daten_anlegen(1, args(0))
                Erwerber_setzen(0, "Adler")
                Dim f = Startliste_öffnen("Seilspringen", "1", "0", "*")
                ' The same value is entered twice for the single participant. After btn_Fertig,
                ' the Fact expects exactly one line in alleDisziplinen.txt.
                For n As Integer = 1 To 2
                    Ctl(Of MaskedTextBox)(f, "Mtb_Eingabe").Text = "25"
                    Aufrufen(f, "Mtb_Eingabe_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                Next
                Aufrufen(f, "btn_Fertig_Click", Nothing, EventArgs.Empty)
                Console.WriteLine("ALLE: " & File.ReadAllLines(Start.ProgVariablen.PfadDaten_alleDisziplinen).Length)
            End Sub

        ' Ergebnisliste drucken, eine Disziplin heißt nur "Turnen"
        Szenarien("de_ergebnisliste") =
            Sub(args)
                Daten_anlegen(2, args(0))
                Erwerber_setzen(0, "Adler")
                ' "Turnen" is a short discipline name in slot 1, the case named by the Fact.
                Start.Sportwerte(0).Disziplin1 = "Turnen"
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                Using bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(bmp)
                    ' The page is drawn into an A4-sized bitmap. "GEDRUCKT" is only written if
                    ' Druck_Ergebnisliste returns without an exception.
                    Aufrufen(f, "Druck_Ergebnisliste", Nothing, New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New Printing.PageSettings()))
                End Using
                Console.WriteLine("GEDRUCKT")
            End Sub

        ' Schülerimport (Schule): Bauer ist im Bestand, Adler ist neu, Klein ist unter sechs Jahre alt
        Szenarien("de_schülerimport") =
            Sub(args)
                ' There are five slots, with Bauer in 0 carrying Sparte "5a" and Gruppe1 "Kurs A"
                ' before the import.
                Daten_anlegen(5, args(0))
                Erwerber_setzen(0, "Bauer")
                Start.Erwerber(0).Sparte = "5a" : Start.Erwerber(0).Gruppe1 = "Kurs A"
                Start.Kundendaten.byOrgForm = 1
                Dim datei = args(0) & "/Schüler.csv"
                ' The Bauer line repeats the names and birth date from Erwerber_setzen, so it
                ' matches the existing record. The Fact expects that record's Sparte to become
                ' "6a" while Gruppe1 stays "Kurs A".
                File.WriteAllLines(datei, {"Nachname;Vorname;Geburtsdatum;Klasse;Geschlecht;Namenszusatz;",
                                           "Bauer;VBauer;15.05." & (Now.Year - 30) & ";6a;weiblich;;",
                                           "Adler;Anna;15.05." & (Now.Year - 12) & ";6a;weiblich;;",
                                           "Klein;Kim;01.02." & (Now.Year - 3) & ";1a;männlich;;"})
                Dim f As New frm_Dateneingabe()
                ' An exception is printed instead of ending the child process. The loop below
                ' still runs, and the output shows the message.
                Try
                    Aufrufen(f, "Schülerdaten_gemeinsame_ImportRoutine", datei, 3)
                Catch ex As Exception
                    Console.WriteLine("FEHLER: " & ex.GetBaseException().Message)
                End Try
                ' Only records whose Nachname is not "|" are printed, that is, the occupied ones.
                For i As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(i)
                        If .Nachname <> "|" Then Console.WriteLine("DS: " & .Nachname & "|" & .dtGeburt.ToString("dd.MM.yyyy") & "|" & .Sparte & "|" & .Gruppe1)
                    End With
                Next
            End Sub

        ' Familienliste: Bauer ist durch die Suche "Adler" nicht in der Tabelle, dann ändert der Nutzer den Vornamen
        Szenarien("de_familie_gefiltert") =
            Sub(args)
                Daten_anlegen(3, args(0))
                Erwerber_setzen(0, "Adler")
                Erwerber_setzen(1, "Bauer")
                ' Both records belong to family 1, so lst_Familien is expected to list both.
                Start.Erwerber(0).byFamilie = 1 : Start.Erwerber(1).byFamilie = 1
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.Show()
                Application.DoEvents()
                Start.strSuchbegriff = "Adler"
                ' The search is set before the grid is filled, so Bauer is not in DaGr_Erwerber.
                f.GridErwerber_füllen()
                Dim lst = Ctl(Of ListBox)(f, "lst_Familien")
                lst.SelectedIndex = 1
                ' Index 1 is chosen and MouseUp is called directly. The Fact expects the grid to
                ' stay visible and the shown record to stay 0.
                Aufrufen(f, "lst_Familien_MouseUp", lst, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Console.WriteLine("TABELLE: " & Ctl(Of DataGridView)(f, "DaGr_Erwerber").Visible & "|" & Start.DS)
                Dim tb = Ctl(Of TextBox)(f, "tb_Vorname")
                tb.Text = "Anne"
                ' The edited first name is expected to stay off Bauer's record ("Bauer|VBauer"),
                ' even though Bauer was picked from the family list.
                Aufrufen(f, "Personenfeld_Leave", tb, EventArgs.Empty)
                Console.WriteLine("BAUER: " & Start.Erwerber(1).Nachname & "|" & Start.Erwerber(1).Vorname)
            End Sub

        ' Familie: Adler (Familie 2) bekommt "-3" und "5a" ins Familienfeld
        Szenarien("de_familie_falsch") =
            Sub(args)
                Daten_anlegen(2, args(0))
                Erwerber_setzen(0, "Adler")
                Start.Erwerber(0).byFamilie = 2
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.Datensatz_setzen()
                For Each Eingabe In {"-3", "5a"}
                    ' For each input, the field is entered, the text is set, and then the field is
                    ' left. The Fact expects no FEHLER line and byFamilie to stay 2 both times.
                    Aufrufen(f, "tb_Famile_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                    Ctl(Of TextBox)(f, "tb_Familie").Text = Eingabe
                    Try
                        Aufrufen(f, "tb_Famile_Leave", Nothing, EventArgs.Empty)
                    Catch ex As Exception
                        Console.WriteLine("FEHLER: " & ex.GetBaseException().Message)
                    End Try
                    Console.WriteLine("FAMILIE " & Eingabe & ": " & Start.Erwerber(0).byFamilie)
                Next
            End Sub

        ' Schwimmnachweis: das Datum wird auf ein Jahr geändert, dessen Nachweis nicht mehr gilt
        Szenarien("de_sn_ungültig") =
            Sub(args)
                Daten_anlegen(2, args(0))
                Erwerber_setzen(0, "Adler")
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                f.Datensatz_setzen()
                ' These are the same four values as in de_leistungen, so VORHER is expected to be
                ' 2.
                Leistung_eingeben(f, 1, "3000m Lauf", "15min 00sec")
                Leistung_eingeben(f, 2, "Hochsprung", "1,30m")
                Leistung_eingeben(f, 3, "Seilspringen", "35")
                Leistung_eingeben(f, 4, "Medizinball", "6,50m")
                Console.WriteLine("VORHER: " & Start.Erwerber(0).byUrkunde)
                ' The proof date moves six years back. After Validating, the Fact expects
                ' bySchwimmnachweisOK 0, byUrkunde 5 and the "Schwimmnachweis fehlt" label.
                Ctl(Of MaskedTextBox)(f, "mTB_SchwimmnachweisDatum").Text = "01.06." & (Now.Year - 6)
                Aufrufen(f, "mTB_SchwimmnachweisDatum_Validating", Nothing, New System.ComponentModel.CancelEventArgs())
                Console.WriteLine("NACHHER: " & Start.Erwerber(0).bySchwimmnachweisOK & "|" & Start.Erwerber(0).byUrkunde & "|" & Ctl(Of Label)(f, "lbl_Urkunde").Text)
            End Sub
    End Sub

    <Fact>
    Public Sub Neuer_Erwerber_steht_in_der_Tabelle_und_nach_Neustart()
        Dim ordner = NeuerOrdner()
        ' Both runs use the same folder, so the second child process reads the Persdaten.txt that
        ' the first one wrote.
        Dim aus = Starte(Nothing, "de_neu", ordner)
        ' Bauer is in slot 0, so the new entry is expected at slot 1.
        Assert.Contains("NEU_DS: 1", aus)
        Assert.Contains("ZEILE: Adler|12|", aus)
        Assert.Contains("ZEILE: Bauer|30|", aus)
        Assert.True(File.Exists(Path.Combine(ordner, "Persdaten.txt")), aus)
        aus = Starte(Nothing, "de_neustart", ordner)
        Assert.Contains("ZEILE: Adler|12|", aus)
        Assert.Contains("ZEILE: Bauer|30|", aus)
    End Sub

    <Fact>
    Public Sub Neuer_Erwerber_ohne_Nachnamen_wird_abgewiesen_und_lässt_sich_abbrechen()
        Dim aus = Starte(Nothing, "de_ohne_namen", NeuerOrdner())
        Assert.Contains("Ein Nachname ist zwingend erforderlich", aus)
        Assert.Contains("GESPEICHERT: False", aus)
        Assert.Contains("NEUEINGABE: True", aus)
        Assert.Contains("NACHNAME_VERLANGT_NEU: True", aus)
        Assert.Contains("NACHNAME_VERLANGT_ABGEBROCHEN: False", aus)
    End Sub

    <Fact>
    Public Sub Leistungen_geben_Stufen_und_Urkunde()
        Dim aus = Starte(Nothing, "de_leistungen", NeuerOrdner())
        Assert.Contains("G1: True|Silber", aus)
        ' eine Gruppe erfüllt: 6 + 1 Disziplin
        Assert.Contains("URKUNDE_3: 7", aus)
        Assert.Contains("G2: True|Silber", aus)
        Assert.Contains("G3: True|Gold", aus)
        Assert.Contains("G4: True|Gold", aus)
        ' 2 + 2 + 3 + 3 = 10 Punkte: Silber
        Assert.Contains("URKUNDE: 2|Silber", aus)
        Assert.Contains("BESTE: 4", aus)
    End Sub

    <Fact>
    Public Sub Wert_außerhalb_der_Bandbreite_wird_abgewiesen()
        Dim aus = Starte(Nothing, "de_bandbreite", NeuerOrdner())
        Assert.Contains("außerhalb der normalen Bandbreite", aus)
        Assert.Contains("ANGENOMMEN: False", aus)
        Assert.Contains("GESPEICHERT: []", aus)
    End Sub

    <Fact>
    Public Sub Getippte_Null_bleibt_im_Wert()
        Dim aus = Starte(Nothing, "de_getippt", NeuerOrdner())
        Assert.Contains("G3: 30|3", aus)
    End Sub

    <Fact>
    Public Sub Ergebnisliste_druckt_kurzen_Turnen_Namen()
        Dim aus = Starte(Nothing, "de_ergebnisliste", NeuerOrdner())
        Assert.Contains("GEDRUCKT", aus)
    End Sub

    <Fact>
    Public Sub Schülerimport_nimmt_neue_Schüler_auf_und_lässt_Gruppe1()
        Dim aus = Starte(Nothing, "de_schülerimport", NeuerOrdner())
        Assert.Contains("DS: Bauer|15.05." & (Now.Year - 30) & "|6a|Kurs A", aus)
        Assert.Contains("DS: Adler|15.05." & (Now.Year - 12) & "|6a|", aus)
        ' unter sechs Jahren: Geburtsjahr 1900 zum Berichtigen
        Assert.Contains("DS: Klein|01.02.1900|1a|", aus)
    End Sub

    <Fact>
    Public Sub Startliste_speichert_Wert_für_gewählten_Teilnehmer()
        Dim aus = Starte(Nothing, "sl_eingabe", NeuerOrdner())
        Assert.Contains("ZEILEN: 2", aus)
        Assert.Contains("BAUER: Seilspringen|25|2|PT|Testort", aus)
        Assert.Contains("ZEILE_DANACH: 0", aus)
        Assert.Contains("ADLER: []", aus)
    End Sub

    <Fact>
    Public Sub Startliste_trägt_gleichen_Versuch_nur_einmal_in_alle_Disziplinen_ein()
        Dim aus = Starte(Nothing, "sl_gleicher_wert", NeuerOrdner())
        Assert.Contains("ALLE: 1", aus)
    End Sub

    <Fact>
    Public Sub Familienliste_mit_ausgefiltertem_Mitglied_lässt_Tabelle_und_Datensatz()
        Dim aus = Starte(Nothing, "de_familie_gefiltert", NeuerOrdner())
        Assert.Contains("TABELLE: True|0", aus)
        Assert.Contains("BAUER: Bauer|VBauer", aus)
    End Sub

    <Fact>
    Public Sub Familie_negativ_oder_mit_Buchstaben_wird_abgewiesen()
        Dim aus = Starte(Nothing, "de_familie_falsch", NeuerOrdner())
        Assert.DoesNotContain("FEHLER", aus)
        Assert.Contains("FAMILIE -3: 2", aus)
        Assert.Contains("FAMILIE 5a: 2", aus)
    End Sub

    <Fact>
    Public Sub Ungültig_gewordener_Schwimmnachweis_ändert_die_Urkunde()
        Dim aus = Starte(Nothing, "de_sn_ungültig", NeuerOrdner())
        Assert.Contains("VORHER: 2", aus)
        ' Silber ohne Schwimmnachweis: 2 + 3
        Assert.Contains("NACHHER: 0|5|Silber - Schwimmnachweis fehlt", aus)
    End Sub

End Class
