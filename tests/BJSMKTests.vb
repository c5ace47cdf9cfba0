Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Bundesjugendspiele (BJS) und Mehrkampf (MK): Dateneingabe, Speichern beim Verlassen, BJS-
''' Einzelstartlisten, Platz auf der MK-Urkunde, Auswertung der abgelegten Disziplinen. Jedes
''' Szenario läuft in einem eigenen Prozess (Kindprozess), weil die Daten in Modul Start global sind.
''' </summary>
Public Class BJSMKTests

    ''' <summary>
    ''' Freie Datensätze (Nachname "|"), Pfade im Testordner, Jahr 2026 und der Modus; die
    ''' mitgelieferten Wertedateien des Modus werden wie beim ersten Lauf übernommen.
    ''' </summary>
    Private Shared Sub Daten_anlegen(anzahl As Integer, ordner As String, modus As String)
        ' maxDimDaten holds the last index, not the count: anzahl 4 gives 3, and every array below
        ' is sized to that same last index. belegtDaten starts at 0 so that each Erwerber_setzen
        ' call raises it by one.
        Start.DSA.maxDimDaten = anzahl - 1
        Start.DSA.belegtDaten = 0
        Start.DSA.akt_Jahr = 2026
        ReDim Start.Erwerber(anzahl - 1)
        ReDim Start.Sportwerte(anzahl - 1)
        ReDim Start.Bestellungen(anzahl - 1)
        ' Each index gets the defaults before any scenario writes to it, so indices a scenario
        ' leaves alone stay free records.
        For i As Integer = 0 To anzahl - 1
            Start.ClassDSA.Erwerber_Default_setzen(i)
        Next
        Start.strBehKl = Nothing
        With Start.ProgVariablen
            ' Each folder path ends in "/" so that file names can be appended to it; the two
            ' discipline paths name files, not folders.
            .PfadDaten = ordner & "/"
            .PfadDSA_Jahr = ordner & "/"
            .PfadWertedateien = ordner & "/Wertedateien/"
            .PfadDaten_besteDisziplinen = ordner & "/besteDisziplinen.txt"
            .PfadDaten_alleDisziplinen = ordner & "/alleDisziplinen.txt"
        End With
        ' Each flag is the result of comparing modus, so exactly one is True for "DSA", "BJS" or
        ' "MK", and all three stay False for any other text.
        Start.DSA.flag_DSA_Modus = modus = "DSA"
        Start.DSA.flag_BJS_Modus = modus = "BJS"
        Start.DSA.flag_MK_Modus = modus = "MK"
        ' Only BJS reads named value files, both fixed to 2026 to match akt_Jahr above; DSA and MK
        ' both go through the DSA reader.
        If modus = "BJS" Then
            mdWertedateien_neu.WerteDateienBJS_undAKs_einlesen("Werte_M_BJS_2026.txt", "Werte_W_BJS_2026.txt")
        Else
            mdWertedateien_neu.WerteDateienDSA_undAKs_einlesen()
        End If
    End Sub

    ''' <summary>
    ''' byAK follows from the age, and AK from byAK and byGeschlecht, so a scenario that needs a sex
    ''' other than the default must set byGeschlecht before this call, as auswertung_aks_gruppe1
    ''' does. Calling it twice for one index counts that record twice in belegtDaten.
    ''' </summary>
    Private Shared Sub Erwerber_setzen(i As Integer, nachname As String, alter As Integer)
        With Start.Erwerber(i)
            .Nachname = nachname
            .Vorname = "V" & nachname
            .intAlter = alter
            .byAK = Start.ClassDSA.ByAK_feststellen(alter)
            .AK = Start.ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
            .byaktiv = 1
        End With
        Start.DSA.belegtDaten += 1
    End Sub

    ''' <summary>
    ''' Each lambda receives the arguments that follow the scenario name in the call to Starte. In
    ''' this class args(0) is always the folder from NeuerOrdner, and args(1), where used, selects a
    ''' variant.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()

        ' BJS: Dateneingabe zeigt den leeren Datensatz einer neuen Einrichtung
        Szenarien("bjs_leerer_ds") =
            Sub(args)
                ' Only defaults are written and nobody is registered, so record 0 is the free
                ' record a new facility starts with, and the grid is expected to show 0 rows.
                Daten_anlegen(1, args(0), "BJS")
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.Datensatz_setzen()
                Console.WriteLine("ANGEZEIGT: " & Ctl(Of DataGridView)(f, "DaGr_BJS").RowCount)
            End Sub

        ' "zurück" speichert die BJS- bzw. MK-Werte; die Leser des Programms finden sie wieder; das Hauptmenü zeigt die Anzahl der Datensätze
        Szenarien("zurück_speichert") =
            Sub(args)
                Daten_anlegen(1, args(0), args(1))
                Erwerber_setzen(0, "Adler", 12)
                Start.DS = 0
                Start.strMK_Bezeichnung_aus_Listfeld = "3-Kampf - 01.06.2026"
                Start.byAnzahl_MK = 3
                ' Only discipline 1 of record 0 carries a value; it is the pair the read-back
                ' below must find again.
                Start.strDisziplinMK(1, 0) = "Weitsprung" : Start.strWerteMK(1, 0) = "4,20m" : Start.intPunkteMK(1, 0) = 459
                Dim f As New frm_Dateneingabe()
                ' The handler is called by name with no sender, as if the button were clicked; it
                ' is the step expected to write the values to file.
                Aufrufen(f, "btn_zurück_Click", Nothing, EventArgs.Empty)
                ' Clearing the two cells in memory makes the following read the only way the
                ' expected "4,20m|459" can come back.
                Start.strWerteMK(1, 0) = "" : Start.intPunkteMK(1, 0) = 0
                ' The reader matches the mode of this run, so BJS and MK each check their own
                ' file.
                If args(1) = "BJS" Then Start.ClassDSA.Sportwerte_BJS_einlesen(args(0) & "/") Else Start.ClassDSA.Sportwerte_MK_einlesen(args(0) & "/")
                Console.WriteLine("GELESEN: " & Start.strWerteMK(1, 0) & "|" & Start.intPunkteMK(1, 0))
                ' My.Forms is a non-public shared property of My.MyProject, so it is reached by
                ' reflection. Its frm_Hauptmenü property gives the default instance, whose status
                ' label should read "Datensätze: 1" because one record was registered.
                Dim forms = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Console.WriteLine("STATUS: " & Ctl(Of ToolStripStatusLabel)(forms.GetType().GetProperty("frm_Hauptmenü").GetValue(forms), "ToolStripStatusDS").Text)
            End Sub

        ' BJS: Einzelstartliste Weitsprung für Schüler von 8, 10, 13 und 15 Jahren
        Szenarien("bjs_startliste") =
            Sub(args)
                ' Four pupils of different ages are registered, so belegtDaten is 4. The expected
                ' 4 in the display, in the Weitsprung row and in the printed list shows that no
                ' age group is dropped.
                Daten_anlegen(4, args(0), "BJS")
                Erwerber_setzen(0, "Acht", 8)
                Erwerber_setzen(1, "Zehn", 10)
                Erwerber_setzen(2, "Dreizehn", 13)
                Erwerber_setzen(3, "Fünfzehn", 15)
                Dim f As New frm_Ausdrucke()
                f.Show()
                ' The handlers are invoked directly with a left-button MouseEventArgs, in the
                ' order a user would click: all records first, then the start lists.
                Aufrufen(f, "btn_alleDatensätze_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Aufrufen(f, "btn_Startlisten_Click", Nothing, EventArgs.Empty)
                Dim anzeige = Ctl(Of DataGridView)(f, "DaGr_Anzeige")
                Console.WriteLine("ANZEIGE: " & CStr(anzeige.Item(0, 0).Value) & "|" & CStr(anzeige.Item(1, 0).Value))
                Ctl(Of CheckBox)(f, "chk_Analyse_aktive_Disziplinen").Checked = False   ' wie beim Start ohne aktive Disziplinen
                Aufrufen(f, "Listenwählen_öffnen", Nothing, EventArgs.Empty)
                Dim gruppe2 = Ctl(Of DataGridView)(f, "DaGr_Gruppe2")
                ' The row is found by its text in column 1. First throws if no row is named
                ' Weitsprung, so the scenario stops before printing anything further.
                Dim z = Enumerable.Range(0, gruppe2.RowCount).First(Function(r) CStr(gruppe2.Item(1, r).Value) = "Weitsprung")
                Console.WriteLine("WEITSPRUNG: " & CStr(gruppe2.Item(0, z).Value))
                ' The click is simulated on column 1 of the found row, with the grid as sender,
                ' before the list for Weitsprung is printed with the byte argument 2.
                Aufrufen(f, "DaGr_Gruppe_CellClick", gruppe2, New DataGridViewCellEventArgs(1, z))
                Aufrufen(f, "Drucken_Einzelstartliste_BJS", "Weitsprung", CByte(2))
                Console.WriteLine("LISTE: " & Ctl(Of DataGridView)(f, "DaGr_DisziplinDrucken").RowCount)
            End Sub

        ' MK: Platz auf der Urkunde in der eigenen AK, gleiche Punkte teilen den Platz
        Szenarien("mk_platz") =
            Sub(args)
                ' Three records share the AK of age 30 with 700, 700 and 500 points, and Dorn at
                ' 50 is alone in his AK. The tied 700s share place 1, and Clausen gets 3 because
                ' two are ahead of him. Record 4 is a free record given Adler's AK and 800 points.
                ' Because Bauer is still expected at place 1, free records must not take part in
                ' the ranking.
                Daten_anlegen(5, args(0), "MK")
                Erwerber_setzen(0, "Adler", 30) : Start.int_BJS_GesamtPunkte(0) = 700
                Erwerber_setzen(1, "Bauer", 30) : Start.int_BJS_GesamtPunkte(1) = 700
                Erwerber_setzen(2, "Clausen", 30) : Start.int_BJS_GesamtPunkte(2) = 500
                Erwerber_setzen(3, "Dorn", 50) : Start.int_BJS_GesamtPunkte(3) = 900
                Start.Erwerber(4).AK = Start.Erwerber(0).AK : Start.int_BJS_GesamtPunkte(4) = 800   ' freier Datensatz
                Start.Kundendaten.Organisation = "TV 1891 Dradavik"
                For Each ds As Integer In {1, 2, 3}
                    ' Start.DS selects the record to be ranked, and the result is read from
                    ' Start.Platz after each call.
                    Start.DS = ds
                    Start.ClassDSA.Ukunde_MK_extern_auswählen()
                    Console.WriteLine("PLATZ " & Start.Erwerber(ds).Nachname & ": " & Start.Platz)
                Next
            End Sub

        ' MK: ein neuer Teilnehmer erhält beim Speichern die Disziplinen seiner AK
        Szenarien("mk_neuer_teilnehmer") =
            Sub(args)
                ' There are two free records and nobody is registered; the record created below is
                ' the one checked, through Start.DS after saving.
                Daten_anlegen(2, args(0), "MK")
                Start.strMK_Bezeichnung_aus_Listfeld = "3-Kampf - 01.06.2026"
                Start.byAnzahl_MK = 3
                mdWertedateien_neu.VersionWerteDateien_MK_prüfen()   ' die MK-Tabellen, wie im MK-Modus
                Start.flag_Programmierfunktion_eingeschaltet = True   ' ohne die Jahresliste des Hauptmenüs
                Dim f As New frm_Dateneingabe()
                ' flag_Intialisierung is True only while the new record is created; the names and
                ' birth date are typed after it is reset.
                Start.flag_Intialisierung = True
                Aufrufen(f, "btn_NeuerDatensatz_Click", Nothing, EventArgs.Empty)
                Start.flag_Intialisierung = False
                Ctl(Of TextBox)(f, "tb_Nachname").Text = "Ernst"
                Ctl(Of TextBox)(f, "tb_Vorname").Text = "Eva"
                Ctl(Of TextBox)(f, "tb_Geburtstag").Text = "01.01.1988"
                Aufrufen(f, "btn_Neueingabe_speichern_Click", Nothing, EventArgs.Empty)
                ' The expected "Laufen 100m|1" means the saved record got the first MK discipline
                ' of its AK and was marked active.
                Console.WriteLine("DISZIPLIN: " & Start.strDisziplinMK(1, Start.DS) & "|" & Start.Erwerber(Start.DS).byaktiv)
            End Sub

        ' MK: die Riegen des Mehrkampfs werden aus seiner eigenen Riegendatei wieder gelesen
        Szenarien("mk_riegen") =
            Sub(args)
                Daten_anlegen(1, args(0), "MK")
                Start.strMK_Bezeichnung_aus_Listfeld = "3-Kampf - 01.06.2026"
                ' Riege 3 is written for the 3-Kampf named above and then read back; the test
                ' expects 3 after the read.
                Start.Erwerber(0).intRiege = 3
                Start.ClassDSA.Riegen_speichern()
                Start.ClassDSA.Riegen_einlesen()
                Console.WriteLine("RIEGE: " & Start.Erwerber(0).intRiege)
            End Sub

        ' MK: Punkte-Addition in den Einstellungen von 2 auf 3, die Punkte der Kinder steigen um 1
        Szenarien("mk_addition") =
            Sub(args)
                Daten_anlegen(1, args(0), "MK")
                Erwerber_setzen(0, "Adler", 6)
                ' Worked numbers: the addition goes from 2 to 3, a difference of 1. Each of the
                ' three discipline scores rises by 1 (10, 12 and 8 become 11, 13 and 9), and the
                ' total rises by 3 (30 becomes 33), which is the line the test expects.
                Start.intPunkteMK(1, 0) = 10 : Start.intPunkteMK(2, 0) = 12 : Start.intPunkteMK(3, 0) = 8
                Start.int_BJS_GesamtPunkte(0) = 30
                Start.Einstellungen.intMK_PkteAddition = 2
                Dim f As New frm_Einstellungen()
                Ctl(Of TextBox)(f, "tb_MK_Addition").Text = "3"
                Aufrufen(f, "tb_MK_Addition_Leave", Nothing, EventArgs.Empty)
                Console.WriteLine("PUNKTE: " & Start.intPunkteMK(1, 0) & "|" & Start.intPunkteMK(2, 0) & "|" & Start.intPunkteMK(3, 0) & "|" & Start.int_BJS_GesamtPunkte(0))
            End Sub

        ' Auswertung "Urkunden nach Altersklassen", gruppiert nach Gruppe 1 (Sparten verschieden)
        Szenarien("auswertung_aks_gruppe1") =
            Sub(args)
                Daten_anlegen(2, args(0), "DSA")
                For i As Integer = 0 To 1
                    ' byGeschlecht is set before Erwerber_setzen so that the AK string is built
                    ' for it; the test expects value 1 to be counted as "männlich".
                    Start.Erwerber(i).byGeschlecht = 1
                    Erwerber_setzen(i, "N" & i, 30)
                    With Start.Erwerber(i)
                        ' Both records share Gruppe1 "Abend" but have different Sparten, so a row
                        ' "Abend|2" shows that grouping by Gruppe 1 merges them.
                        .Gruppe1 = "Abend" : .Sparte = "S" & i : .byUrkunde = 2 : .bySchwimmnachweisOK = 1
                    End With
                Next
                Dim f As New frm_Auswertungen()
                Ctl(Of RadioButton)(f, "rdb_Gruppe1").Checked = True
                Aufrufen(f, "btn_Aks_mitUrkunden_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_AKs")
                For z As Integer = 3 To grid.RowCount - 1
                    Console.WriteLine("ZEILE: " & CStr(grid.Item(0, z).Value) & "|" & CStr(grid.Item(1, z).Value))
                Next
            End Sub

        ' Auswertung "abgelegte aktive Disziplinen" ohne gewählte aktive Disziplinen
        Szenarien("auswertung_disziplinen") =
            Sub(args)
                Daten_anlegen(2, args(0), "DSA")
                Erwerber_setzen(0, "Adler", 30)
                Start.Sportwerte(0).Disziplin1 = "800m Lauf"
                ' A last index of -1 leaves no active discipline chosen; the test expects the 800m
                ' run to be counted anyway and the grid not to be empty.
                Start.maxAktiveDSA_Disziplinen = -1
                Dim f As New frm_Auswertungen()
                Aufrufen(f, "btn_Disziplinenverteilung_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_SL_Matrix")
                Console.WriteLine("ZEILEN: " & grid.RowCount)
                For z As Integer = 0 To grid.RowCount - 1
                    If CInt(grid.Item(1, z).Value) > 0 Then Console.WriteLine("ABGELEGT: " & CStr(grid.Item(0, z).Value) & "|" & CStr(grid.Item(1, z).Value))
                Next
            End Sub

        ' MK: Startliste (Zahl 1 im Kopf) öffnen. "löschen": Adler hat 500 Punkte (Bronze ab 400) in der
        ' Disziplin der Liste, sein Wert wird gelöscht. "leer": Adler hat die Disziplin nicht.
        Szenarien("mk_startliste") =
            Sub(args)
                Daten_anlegen(1, args(0), "MK")
                Start.ProgVariablen.PfadStartlisten = args(0) & "/Startlisten/"
                Erwerber_setzen(0, "Adler", 30)
                ' This takes the first discipline index of group 2 with a nonzero byGruppe entry,
                ' searching 0 to maxDisziplinen(2) inclusive; First throws if group 2 has none.
                Dim d = Enumerable.Range(0, Start.maxDisziplinen(2) + 1).First(Function(x) Start.byGruppe(2, x) > 0)
                Dim disziplin = Start.strSportDisziplin(2, d)
                Start.byAnzahl_MK = 3
                If args(1) = "löschen" Then
                    ' In variant "löschen", record 0 has this discipline as MK discipline 1 with
                    ' 500 points, equal to the total set below. Deleting the value takes the total
                    ' below the bronze threshold of 400, so byMKUrkunde 0 and "keine" are
                    ' expected.
                    Start.strDisziplinMK(1, 0) = disziplin : Start.strWerteMK(1, 0) = "1" : Start.intPunkteMK(1, 0) = 500
                End If
                ' With these thresholds, 500 is a bronze result (400 ≤ 500 < 600), which matches
                ' byMKUrkunde 1 before the deletion.
                Start.int_BJS_GesamtPunkte(0) = 500 : Start.byMKUrkunde(0) = 1
                Start.int_BJS_PkteBronze(0) = 400 : Start.int_BJS_PkteSilber(0) = 600 : Start.int_BJS_PkteGold(0) = 800
                ' In variant "leer", record 0 lacks the discipline. The list is then expected to
                ' be empty and the message "enthält keine Erwerber" to appear, while the scenario
                ' still runs to its end.
                Dim f = DateneingabeTests.Startliste_öffnen(disziplin, "1", "0", "*")
                Console.WriteLine("ZEILEN: " & Ctl(Of DataGridView)(f, "DaGr_BJS").RowCount)
                If args(1) = "löschen" Then
                    Aufrufen(f, "btn_Wert_löschen_Click", Nothing, EventArgs.Empty)
                    Console.WriteLine("URKUNDE: " & Start.byMKUrkunde(0) & "|" & CStr(Ctl(Of DataGridView)(f, "DaGr_BJS").Item("xBJSUrkunde", 0).Value))
                End If
            End Sub

        ' MK mit Altersfaktoren: Diskus 20,00m eines Mannes in den AK 23, 24 und 25 (Wertedatei mit 26 AK)
        Szenarien("mk_diskus_altersfaktor") =
            Sub(args)
                Daten_anlegen(1, args(0), "MK")
                IO.Directory.CreateDirectory(args(0) & "/2026")
                Start.ClassDSA.MODUS_setzen()
                Start.strMK_Bezeichnung_aus_Listfeld = "5-Kampf - 01.06.2026"
                Erwerber_setzen(0, "Adler", 80)
                Start.Erwerber(0).byGeschlecht = 1
                Start.DS = 0
                ' byAK is written directly as 23, 24 and 25, bypassing the age, so the same 20,00m
                ' discus throw of the male record is scored in three neighbouring age classes.
                For Each ak As Byte In {23, 24, 25}
                    Start.Erwerber(0).byAK = ak
                    Console.WriteLine("PUNKTE " & ak & ": " & frm_Dateneingabe.Func_Punkte_prüfen_International("Diskus 1kg", "20,00m", 1))
                Next
            End Sub
    End Sub

    <Fact>
    Public Sub BJS_Dateneingabe_zeigt_leeren_Datensatz()
        Dim aus = Starte(Nothing, "bjs_leerer_ds", NeuerOrdner())
        Assert.Contains("ANGEZEIGT: 0", aus)
    End Sub

    <Fact>
    Public Sub Zurück_speichert_BJS_und_MK_Werte()
        ' The same scenario runs once per mode, each time in a new folder, so a file left by the
        ' BJS run cannot satisfy the MK run.
        For Each modus As String In {"BJS", "MK"}
            Dim aus = Starte(Nothing, "zurück_speichert", NeuerOrdner(), modus)
            Assert.Contains("GELESEN: 4,20m|459", aus)
            Assert.Contains("STATUS: Datensätze: 1", aus)
        Next
    End Sub

    <Fact>
    Public Sub BJS_Einzelstartliste_enthält_alle_Altersgruppen()
        Dim aus = Starte(Nothing, "bjs_startliste", NeuerOrdner())
        Assert.Contains("ANZEIGE: 4|4", aus)
        Assert.Contains("WEITSPRUNG: 4", aus)
        Assert.Contains("LISTE: 4", aus)
    End Sub

    <Fact>
    Public Sub MK_Urkunde_zeigt_Platz_in_der_AK()
        Dim aus = Starte(Nothing, "mk_platz", NeuerOrdner())
        Assert.Contains("PLATZ Bauer: 1", aus)
        Assert.Contains("PLATZ Clausen: 3", aus)
        Assert.Contains("PLATZ Dorn: 1", aus)
    End Sub

    <Fact>
    Public Sub MK_neuer_Teilnehmer_erhält_Disziplinen()
        Dim aus = Starte(Nothing, "mk_neuer_teilnehmer", NeuerOrdner())
        Assert.Contains("DISZIPLIN: Laufen 100m|1", aus)
    End Sub

    <Fact>
    Public Sub MK_Riegen_werden_aus_der_Riegendatei_des_Mehrkampfs_gelesen()
        Assert.Contains("RIEGE: 3", Starte(Nothing, "mk_riegen", NeuerOrdner()))
    End Sub

    <Fact>
    Public Sub MK_Punkte_Addition_ändert_die_Punkte_um_den_Unterschied()
        Dim aus = Starte(Nothing, "mk_addition", NeuerOrdner())
        Assert.Contains("PUNKTE: 11|13|9|33", aus)
    End Sub

    <Fact>
    Public Sub Urkunden_nach_Altersklassen_zählen_die_Geschlechter_in_Gruppe_1()
        Dim aus = Starte(Nothing, "auswertung_aks_gruppe1", NeuerOrdner())
        Assert.Contains("ZEILE: Abend|2", aus)
        Assert.Contains("ZEILE: männlich|2", aus)
    End Sub

    <Fact>
    Public Sub Disziplinenverteilung_ohne_aktive_Disziplinen_zählt_alle()
        Dim aus = Starte(Nothing, "auswertung_disziplinen", NeuerOrdner())
        Assert.Contains("ABGELEGT: 800m Lauf|1", aus)
        Assert.DoesNotContain("ZEILEN: 0", aus)
    End Sub

    <Fact>
    Public Sub MK_Startliste_Wert_löschen_senkt_die_Urkunde_unter_Bronze()
        Dim aus = Starte(Nothing, "mk_startliste", NeuerOrdner(), "löschen")
        Assert.Contains("ZEILEN: 1", aus)
        ' One row is expected, since record 0 is in the list. After the deletion, byMKUrkunde is 0
        ' and the certificate column of the grid reads "keine".
        Assert.Contains("URKUNDE: 0|keine", aus)
    End Sub

    <Fact>
    Public Sub MK_Startliste_ohne_Teilnehmer_der_Disziplin_meldet_leere_Liste()
        Dim aus = Starte(Nothing, "mk_startliste", NeuerOrdner(), "leer")
        Assert.Contains("enthält keine Erwerber", aus)
        Assert.Contains("ZEILEN: 0", aus)
        Assert.Contains("SZENARIO-ENDE", aus)
    End Sub

    <Fact>
    Public Sub MK_Diskus_Punkte_der_AK_24_liegen_zwischen_AK_23_und_AK_25()
        Dim aus = Starte(Nothing, "mk_diskus_altersfaktor", NeuerOrdner())
        ' Each value is the digits after "PUNKTE a: ". If a line is missing, the match is empty
        ' and CInt("") throws, which fails the test.
        Dim punkte = {23, 24, 25}.Select(Function(a) CInt(Text.RegularExpressions.Regex.Match(aus, "PUNKTE " & a & ": (\d+)").Groups(1).Value)).ToArray()
        ' Assert.InRange(actual, low, high) here requires that the points for AK 25 ≤ AK 24 ≤ AK
        ' 23, so the score for the same throw never rises with the AK index.
        Assert.InRange(punkte(1), punkte(2), punkte(0))
    End Sub

End Class
