Imports DSA13_E1

''' <summary>
''' Dateneingabe und Hauptmenü: Schwimmnachweis-Art,
''' neuer Mehrkampf nach dem BJS-Modus, Registriernummer der Erstinstallation, Liste der Sparten,
''' Umorganisieren der Sparten.
''' Jedes Szenario läuft in einem eigenen Prozess (Kindprozess).
''' </summary>
Public Class Dateneingabe2Tests

    ''' <summary>
    ''' Each entry maps a scenario name to a lambda that runs in its own child process. args(0) is
    ''' the test folder that the matching Fact passes through Starte. The two scenarios started
    ''' without a folder (de2_mk_neu, de2_regnr) never read args. Results are written to standard
    ''' output as "KEY: value" lines, and the Facts search for those lines with Assert.Contains.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()

        ' "Schwimmnachweis setzen (<18)" / "200m in 11 Minuten" für einen 14-Jährigen ohne Nachweis
        Szenarien("de2_sn_setzen") =
            Sub(args)
                ' Daten_anlegen(2, …) prepares slots 0 and 1 with all four result slots empty.
                ' Only slot 0 is then filled as Adler.
                DateneingabeTests.Daten_anlegen(2, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                With Start.Erwerber(0)
                    ' Erwerber_setzen fixed both the birth date and intAlter at age 30, so both
                    ' are overwritten together. If only one were changed, the record would carry
                    ' two different ages.
                    .dtGeburt = New Date(Now.Year - 14, 5, 15) : .intAlter = 14
                    ' This clears the swim proof that Erwerber_setzen filled in, so the
                    ' 14-year-old starts with no kind and with bySchwimmnachweisOK at 0.
                    .Schwimmnachweis_Art = "" : .bySchwimmnachweisOK = 0
                End With
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                ' The lists are filled before the grid. de2_umorganisieren uses the same order.
                Aufrufen(f, "Listen_füllen")
                f.GridErwerber_füllen()
                ' The menu item itself is passed as sender into the shared SN_setzen_Click
                ' handler. The Fact expects the stored kind to be exactly "200m in 11 Minuten".
                Aufrufen(f, "SN_setzen_Click", Ctl(Of ToolStripMenuItem)(f, "MIn11MinutenToolStripMenuItem"), EventArgs.Empty)
                ' The Fact appends vbLf to the expected text, so the stored kind must end right
                ' there. A longer text starting with the same words would fail.
                Console.WriteLine("ART: " & Start.Erwerber(0).Schwimmnachweis_Art)
            End Sub

        ' "neuen Mehrkampf anlegen" mit byAnzahl_MK = 10, wie es der BJS-Modus hinterlässt
        Szenarien("de2_mk_neu") =
            Sub(args)
                ' This scenario gets Umgebung_mit_Datenpfad() and no folder argument, so args is
                ' unused and only this counter is prepared.
                Start.byAnzahl_MK = 10
                Dim f As New frm_Hauptmenü()
                Aufrufen(f, "lbl_MK_neu_Click", f, EventArgs.Empty)
                ' This collects the text of every checked radio button in grp_MK_Auswahl. The Fact
                ' expects exactly "10-Kampf|10": one checked button with that text, and
                ' byAnzahl_MK still 10 after the click.
                Dim gewählt = Ctl(Of GroupBox)(f, "grp_MK_Auswahl").Controls.OfType(Of RadioButton).Where(Function(r) r.Checked).Select(Function(r) r.Text)
                Console.WriteLine("ANGEZEIGT: " & String.Join(",", gewählt) & "|" & Start.byAnzahl_MK)
            End Sub

        ' Sparte: neuer Name beim Verlassen des Feldes in Liste und Datei, "-" löscht den gewählten Eintrag
        Szenarien("de2_sparten") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(2, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                Start.DS = 0
                ' maxSparten holds the highest index, the same convention as maxDimDaten in
                ' Daten_anlegen. So 0 means one entry, "Ohne Zuordnung", at index 0.
                Start.DSA.maxSparten = 0 : Start.strSparten(0) = "Ohne Zuordnung"
                Dim f As New frm_Dateneingabe()
                Aufrufen(f, "Listen_füllen")
                Dim cbo = Ctl(Of ComboBox)(f, "cbo_Sparte")
                cbo.Text = "Turnen"
                ' The Leave handler is called directly because no focus change happens here. The
                ' Fact expects the file to read "Ohne Zuordnung,Turnen" afterwards.
                Aufrufen(f, "cbo_Gruppe_Leave", cbo, EventArgs.Empty)
                ' The file is read back to show that the new entry was written to disk, not only
                ' added to the list.
                Console.WriteLine("NEU: " & String.Join(",", File.ReadAllLines(args(0) & "/Sparten.txt")))
                cbo.SelectedItem = "Ohne Zuordnung"
                ' The Sparte label is the sender passed into the handler named for Gruppe. With
                ' "Ohne Zuordnung" selected, the Fact expects "Turnen|Turnen": the same single
                ' entry in the file and in the combo box.
                Aufrufen(f, "lbl_Gruppe_add_Click", Ctl(Of Label)(f, "lbl_Sparte_add"), EventArgs.Empty)
                Console.WriteLine("GELÖSCHT: " & String.Join(",", File.ReadAllLines(args(0) & "/Sparten.txt")) & "|" & String.Join(",", cbo.Items.Cast(Of String)))
            End Sub

        ' "Sparte/Klassen/Gruppen umorganisieren" öffnen und schließen, während Adler (DS 0) angezeigt wird
        Szenarien("de2_umorganisieren") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(2, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                DateneingabeTests.Erwerber_setzen(1, "Bär")
                Start.Erwerber(0).Sparte = "Turnen" : Start.Erwerber(1).Sparte = "Laufen"
                ' maxSparten 1 gives two entries, and each of the two records belongs to one of
                ' them.
                Start.DSA.maxSparten = 1 : Start.strSparten(0) = "Turnen" : Start.strSparten(1) = "Laufen"
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                Aufrufen(f, "Listen_füllen")
                f.GridErwerber_füllen()
                ' Datensatz_setzen puts DS 0 into the fields before the dialog opens. This lets
                ' the check after closing see whether the shown record was kept.
                f.Datensatz_setzen()
                Aufrufen(f, "ReOrganisierenToolStrip_Click", Nothing, EventArgs.Empty)
                ' Adler's Sparte is changed while the dialog is open, as a reorganisation would
                ' do. The Fact expects "0|Adler|Gerätturnen", so after closing, cbo_Sparte must
                ' show the new value, not the text it held before.
                Start.Erwerber(0).Sparte = "Gerätturnen"
                Aufrufen(f, "btn_Sparte_tauschen_schließen_Click", Nothing, EventArgs.Empty)
                Console.WriteLine("ANGEZEIGT: " & Start.DS & "|" & Ctl(Of TextBox)(f, "tb_Nachname").Text & "|" & Ctl(Of ComboBox)(f, "cbo_Sparte").Text)
            End Sub

        ' Punkte: 60m Hürden eines Mannes (8,50 s) und Hochsprung in einer BJS-Klasse ohne Wertung (Faktor 9999)
        Szenarien("de2_punkte") =
            Sub(args)
                ' One slot is enough here. Both point functions are Shared and are called without
                ' creating a form.
                DateneingabeTests.Daten_anlegen(1, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                Start.DS = 0
                ' The shared functions receive no record argument. Whatever they read about the
                ' person is therefore placed in Start, under record DS 0 and the MK name.
                Start.Erwerber(0).byGeschlecht = 1 : Start.Erwerber(0).byBJS_BehKl = 3 : Start.strMK_Bezeichnung_aus_Listfeld = "10-Kampf"
                ' "8,50sec" uses a comma as the decimal separator, as the value table in
                ' Daten_anlegen does. The Fact expects exactly 860.
                Console.WriteLine("HÜRDEN: " & frm_Dateneingabe.Func_Punkte_prüfen_International("60m Lauf Hürden", "8,50sec", 1))
                ' The Fact expects exactly 0 for 1.2 in Hochsprung.
                Console.WriteLine("BJS: " & frm_Dateneingabe.Func_Punkte_BJS_Beh_mtr(1.2, "Hochsprung"))
            End Sub

        ' Bestwert: Seilspringen 12 gegen gespeicherte 9 (Format "##", größer ist besser)
        Szenarien("de2_bestwert") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(1, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                With Start.Sportwerte(0)
                    ' Slot 3 of the new results holds 12 at level 1.
                    .Disziplin3 = "Seilspringen" : .Wert3 = "12" : .byStufe3 = 1 : .Abnahmedatum3 = "12.05."
                End With
                ' The operator ">" and the format "##" decide the comparison. Compared as text,
                ' "9" would rank above "12". The Fact's name states that the two-digit value must
                ' win, so the values have to be compared as numbers.
                Start.strOperator = ">" : Start.textformat = "##"
                Dim f As New frm_Dateneingabe()
                Dim beste = Ctl(Of DataGridView)(f, "DaGr_beste_Disziplinen")
                ' This is the stored best row. The read-back below shows that column 4 holds the
                ' value "9".
                beste.Rows.Add(0, 3, "keine", "Seilspringen", "9", "01.05.", "AB", "Halle")
                ' The arguments 3 and 0 match the result slot and the record index set above.
                f.abgelegte_Disziplinen_speichern(3, 0)
                ' The expected result is "12|12". The grid cell now holds the new value, and Wert3
                ' is left as entered.
                Console.WriteLine("BESTWERT: " & CStr(beste.Item(4, 0).Value) & "|" & Start.Sportwerte(0).Wert3)
            End Sub

        ' Erstinstallation (Programmvorbereitung mit leerem Datenstamm): Registriernummer, weiter DEMO
        Szenarien("de2_regnr") =
            Sub(args)
                Start.Programm_vorbereiten()
                ' The number is taken right after preparation, before the settings are read again
                ' from storage.
                Dim nr As Long = Start.Einstellungen.RegCodevoll
                ' Reading the settings again shows the number was stored, not only held in memory.
                ' The second part of the output compares the re-read number with the earlier one.
                Start.ClassProgs.Einstellungen_einlesen()
                ' The expected result is "True|True|False": a positive number, the same number
                ' after re-reading, and no full version.
                Console.WriteLine("REGNR: " & (nr > 0) & "|" & (Start.Einstellungen.RegCodevoll = nr) & "|" & Start.flag_Vollversion)
            End Sub

        ' "Prüfkarte erstellen (F11)" im DSA-Jahr 2020: im Formularordner liegt nur das Bild, das die Karte zeichnet
        Szenarien("de2_pk_2020") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(1, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                Start.DS = 0
                Start.DSA.akt_Jahr = 2020
                ' maxPrüfer -1 leaves the examiner list empty under the highest-index convention.
                Start.DSA.maxPrüfer = -1
                ' The paths are set from the test folder first, so that PfadFormulare below points
                ' inside it.
                Start.ProgVariablen.Pfade_setzen(args(0))
                Start.ProgVariablen.WebSiteDSA = ""
                Directory.CreateDirectory(Start.ProgVariablen.PfadFormulare)
                Using bild As New Bitmap(20, 28)
                    ' Prüfkarte2023.jpg is the only file in the forms folder. The Fact expects no
                    ' "nicht vorhanden" message, so the card for year 2020 has to draw this file.
                    bild.Save(Start.ProgVariablen.PfadFormulare & "Prüfkarte2023.jpg", Imaging.ImageFormat.Jpeg)
                End Using
                Dim f As New frm_Dateneingabe()
                Aufrufen(f, "Prüfkarte_drucken_vorbereitung")
                ' The flag is reset after the preparation step. A True value afterwards can then
                ' only come from the page printed below.
                Start.flag_PK_gedruckt = False
                Using bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(bmp)
                    ' 827 by 1169 matches A4 in hundredths of an inch, the unit PrintPageEventArgs
                    ' works in. The margin bounds are 780 by 1100.
                    Dim e As New Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New Printing.PageSettings())
                    ' OnPrintPage is protected on PrintDocument, so it is invoked through
                    ' reflection on Start.PD. This raises its PrintPage event without a printer or
                    ' a print dialog.
                    GetType(Printing.PrintDocument).GetMethod("OnPrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Start.PD, {e})
                End Using
                Console.WriteLine("KARTE: " & Start.flag_PK_gedruckt)
            End Sub

        ' "Umschlag Adresse drucken" mit leerem Feld "Abstand von Umschlagöffnung"
        Szenarien("de2_umschlag_leer") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(1, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                Start.Erwerber(0).Ort = "12345 Testdorf"
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                ' The default printer's name goes into the combo box, so the only invalid input
                ' left is the empty margin.
                Ctl(Of ComboBox)(f, "cbo_Drucker").Text = New Printing.PrinterSettings().PrinterName
                Ctl(Of TextBox)(f, "tb_Umschlag_Rand_oben").Text = ""
                ' The Fact expects the "keine gültigen Abstände" message and the SZENARIO-ENDE
                ' marker, which this scenario does not write itself. The click therefore has to
                ' report the problem and return rather than throw.
                Aufrufen(f, "btn_Umschlag_C4_Click", Nothing, EventArgs.Empty)
            End Sub
    End Sub

    <Fact>
    Public Sub Schwimmnachweis_setzen_speichert_die_gewählte_Art()
        ' The first argument is Nothing, and NeuerOrdner() supplies an empty folder that becomes
        ' args(0).
        Dim aus = Starte(Nothing, "de2_sn_setzen", NeuerOrdner())
        Assert.Contains("ART: 200m in 11 Minuten" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Neuer_Mehrkampf_zeigt_die_Art_die_angelegt_wird()
        ' Unlike most Facts, this one passes an environment and no folder.
        Dim aus = Starte(Umgebung_mit_Datenpfad(), "de2_mk_neu")
        Assert.Contains("ANGEZEIGT: 10-Kampf|10", aus)
    End Sub

    <Fact>
    Public Sub Sparte_kommt_beim_Verlassen_in_die_Liste_und_Minus_löscht_sie()
        Dim aus = Starte(Nothing, "de2_sparten", NeuerOrdner())
        Assert.Contains("NEU: Ohne Zuordnung,Turnen" & vbLf, aus)
        ' The expected form is file contents, then "|", then the items of cbo_Sparte.
        Assert.Contains("GELÖSCHT: Turnen|Turnen" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Umorganisieren_lässt_den_angezeigten_Datensatz_aktuell()
        Dim aus = Starte(Nothing, "de2_umorganisieren", NeuerOrdner())
        Assert.Contains("ANGEZEIGT: 0|Adler|Gerätturnen" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Punkte_für_60m_Hürden_und_BJS_Klasse_ohne_Wertung()
        Dim aus = Starte(Nothing, "de2_punkte", NeuerOrdner())
        Assert.Contains("HÜRDEN: 860" & vbLf, aus)
        Assert.Contains("BJS: 0" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Zweistelliger_Wert_schlägt_einstelligen_Bestwert()
        Dim aus = Starte(Nothing, "de2_bestwert", NeuerOrdner())
        Assert.Contains("BESTWERT: 12|12" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Erstinstallation_erzeugt_und_speichert_die_Registriernummer()
        Dim aus = Starte(Umgebung_mit_Datenpfad(), "de2_regnr")
        ' The expected result is a positive number, the same number after re-reading, and no full
        ' version.
        Assert.Contains("REGNR: True|True|False", aus)
    End Sub

    <Fact>
    Public Sub Prüfkarte_im_Jahr_2020_findet_ihr_Formular_und_druckt()
        Dim aus = Starte(Nothing, "de2_pk_2020", NeuerOrdner())
        ' "nicht vorhanden" would mean the card did not find its form in the forms folder.
        Assert.DoesNotContain("nicht vorhanden", aus)
        Assert.Contains("KARTE: True" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Umschlag_mit_leerem_Abstand_meldet_es_statt_abzubrechen()
        Dim aus = Starte(Nothing, "de2_umschlag_leer", NeuerOrdner())
        Assert.Contains("keine gültigen Abstände", aus)
        Assert.Contains("SZENARIO-ENDE", aus)
    End Sub

End Class
