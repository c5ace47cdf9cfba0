Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Hauptmenü (frm_Hauptmenü): Jahre anlegen und löschen, Modus wechseln, Vereinsdaten. Jedes
''' Szenario läuft in einem eigenen Prozess (Kindprozess) mit dem Datenstamm DSA13_DATENPFAD.
''' </summary>
Public Class HauptmenueTests

    ''' <summary>Die Standardinstanz (My.Forms.frm_Hauptmenü), mit der auch ClsDSA arbeitet.</summary>
    Private Shared Function Hauptmenü() As Form
        ' My.MyProject is not public in the program assembly, so reflection reaches the same
        ' default form instance that the program's own code uses. State set on it is seen there
        ' too.
        Dim myProject = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frm_Hauptmenü").GetValue(forms), Form)
    End Function

    ''' <summary>Jahresordner mit leerem Datenbestand (ein freier Datensatz), Liste neuestes Jahr zuerst.</summary>
    Private Shared Function Jahre_anlegen(akt As Integer, ParamArray jahre As Integer()) As Form
        Directory.CreateDirectory(Start.ProgVariablen.PfadSicherung)
        Start.Einstellungen.intVersionErwerber = 13
        ' One defaulted record is written into every year folder, so each year starts with the
        ' same empty data.
        Start.DSA.maxDimDaten = 0
        ReDim Start.Erwerber(0) : ReDim Start.Sportwerte(0) : ReDim Start.Bestellungen(0)
        Start.ClassDSA.Erwerber_Default_setzen(0)
        Start.ClassDSA.Sportwerte_Default_setzen(0, 9)
        Start.DSA.flag_DSA_Modus = True
        ' The evaluation range spans the given years. Jahre_ausgeben re-reads it from the settings
        ' after the action.
        Start.DSA.AuswertungSEIT = jahre.Min
        Start.DSA.AuswertungBIS = jahre.Max
        Start.DSA.akt_Jahr = akt
        Dim f = Hauptmenü()
        Dim lst = Ctl(Of ListBox)(f, "Lst_Jahre")
        ' Years are added newest first. For example, 2022, 2023, 2024 lists as 2024,2023,2022.
        For Each j In jahre.OrderByDescending(Function(x) x)
            Directory.CreateDirectory(Start.ProgVariablen.PfadDaten & j & "\")
            Start.ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDaten & j & "\")
            Start.ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDaten & j & "\")
            Start.ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDaten & j & "\")
            lst.Items.Add(j.ToString)
        Next
        ' The selected list entry and PfadDSA_Jahr both mark akt as the current year for the
        ' handlers.
        lst.SelectedItem = akt.ToString
        Start.ProgVariablen.PfadDSA_Jahr = Start.ProgVariablen.PfadDaten & akt & "\"
        Return f
    End Function

    Private Shared Sub Jahre_ausgeben(f As Form)
        Console.WriteLine("LISTE: " & String.Join(",", Ctl(Of ListBox)(f, "Lst_Jahre").Items.Cast(Of String)))
        ' The separator is trimmed so GetDirectories gets the root itself. Splitting on both "\"
        ' and "/" keeps just the folder name.
        For Each d In Directory.GetDirectories(Start.ProgVariablen.PfadDaten.TrimEnd("\"c))
            Console.WriteLine("ORDNER: " & d.Split("\"c, "/"c).Last())
        Next
        ' Zeroing the range first makes the printed values come from the saved settings file, not
        ' from memory.
        Start.DSA.AuswertungBIS = 0
        Start.DSA.AuswertungSEIT = 0
        Start.ClassDSA.DSAEinstellungen_einlesen()
        Console.WriteLine("GESPEICHERT: " & Start.DSA.AuswertungSEIT & "-" & Start.DSA.AuswertungBIS)
    End Sub

    Public Shared Sub Szenarien_eintragen()
        Szenarien("hm_neues_jahr") =
            Sub(args)
                ' With a single year, the test expects the following year on top of the list, a
                ' new folder and the range extended by one.
                Dim f = Jahre_anlegen(2024, 2024)
                Aufrufen(f, "btn_neues_Jahr_Click", f, EventArgs.Empty)
                Jahre_ausgeben(f)
            End Sub

        ' ein Jahr nach dem laufenden, für das es noch keine Wertedateien gibt
        Szenarien("hm_neues_jahr_ohne_werte") =
            Sub(args)
                ' The year after the current calendar year has no value files. The handler refuses
                ' with a message box, and Kindprozess prints its text.
                Dim f = Jahre_anlegen(Date.Today.Year, Date.Today.Year)
                Aufrufen(f, "btn_neues_Jahr_Click", f, EventArgs.Empty)
                Jahre_ausgeben(f)
            End Sub

        ' args(0) = aktuelles Jahr, das gelöscht werden soll
        Szenarien("hm_jahr_loeschen") =
            Sub(args)
                ' args(0) picks the current year. Only the newest or oldest may be deleted, so
                ' "2023" leaves all three folders.
                Dim f = Jahre_anlegen(CInt(args(0)), 2022, 2023, 2024)
                Aufrufen(f, "btn_Jahr_löschen_Click", f, EventArgs.Empty)
                Jahre_ausgeben(f)
            End Sub

        Szenarien("hm_modus") =
            Sub(args)
                Dim f = Jahre_anlegen(2024, 2024)
                Try
                    ' In Finally, the settings are re-read into a fresh DSA1, so the printed flags
                    ' come from the saved file even if the handler throws.
                    Aufrufen(f, "Modus_wechseln", Ctl(Of RadioButton)(f, "rdb_MK_Modus"), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Finally
                    Start.DSA = New DSA1
                    Start.ClassDSA.DSAEinstellungen_einlesen()
                    Console.WriteLine("MODUS: DSA=" & Start.DSA.flag_DSA_Modus & " BJS=" & Start.DSA.flag_BJS_Modus & " MK=" & Start.DSA.flag_MK_Modus)
                End Try
            End Sub

        ' args(0) = E-Mail des Ansprechpartners, args(1) = PLZ des Vereins (ohne: 12345)
        Szenarien("hm_kunden_speichern") =
            Sub(args)
                Directory.CreateDirectory(Start.ProgVariablen.PfadDaten)
                Dim f = Hauptmenü()
                Aufrufen(f, "btn_Kundendaten_Click", f, EventArgs.Empty)
                Ctl(Of TextBox)(f, "tb_Organisation").Text = "TSV Beispielstadt"
                Ctl(Of ComboBox)(f, "cbo_LSB").Text = "03 Niedersachsen"
                Ctl(Of TextBox)(f, "tb_Name").Text = "Erika Muster"
                ' An address without "@" makes the handler complain about the E-Mail-Adresse and
                ' write no file.
                Ctl(Of TextBox)(f, "tb_EMail_Ansprechpartner").Text = args(0)
                ' With a second argument, such as the four-digit "1234", the postcode check
                ' rejects the data.
                Ctl(Of TextBox)(f, "tb_PLZ_Verein").Text = If(args.Length > 1, args(1), "12345")
                Ctl(Of RadioButton)(f, "rdb_Schule").Checked = True
                ' Closing the panel through its MouseDown handler triggers the save. The DATEI
                ' line reports whether Kundendaten.txt now exists.
                Aufrufen(f, "btn_schließen_Kundendaten_MouseDown", f, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Console.WriteLine("DATEI: " & File.Exists(Start.ProgVariablen.PfadDaten & "Kundendaten.txt"))
            End Sub

        ' Analyse-Tabellen (W_/M_/X_Werte_Gesunde.csv) mit zwei Disziplinen in den Ordner args(0) schreiben
        Szenarien("hm_analyse_dateien") =
            Sub(args)
                Start.ProgVariablen.PfadDSA_Jahr = args(0) & "/"
                ' One age class and one upper index per group, for groups 0 to 2, give two
                ' disciplines. Their condition texts at age class 1 are "B0"/"B1", "S0"/"S1" and
                ' "G0"/"G1".
                Start.maxAltersklassen = 1
                For gs = 0 To 2
                    Start.maxDisziplinen(gs) = 1
                    For d = 0 To 1
                        Start.strBedingungBronze(gs, d, 1) = "B" & d
                        Start.strBedingungSilber(gs, d, 1) = "S" & d
                        Start.strBedingungGold(gs, d, 1) = "G" & d
                    Next
                Next
                CType(Hauptmenü(), frm_Hauptmenü).WerteDateien_erstellen_für_Analyse("Gesunde")
                ' After the call, discipline 1's conditions still hold B1, S1 and G1, and the last
                ' line of the M file carries them.
                Console.WriteLine("SPEICHER: " & Start.strBedingungBronze(1, 1, 1) & Start.strBedingungSilber(1, 1, 1) & Start.strBedingungGold(1, 1, 1))
                Console.WriteLine("DATEI: " & File.ReadAllLines(Path.Combine(args(0), "M_Werte_Gesunde.csv")).Last())
            End Sub

        Szenarien("hm_kunden_lesen") =
            Sub(args)
                ' Reads the file written by the earlier process. Kundendaten_setzen then fills the
                ' controls from it.
                Start.ClassProgs.Kundendaten_einlesen()
                Dim f = Hauptmenü()
                Aufrufen(f, "Kundendaten_setzen")
                Console.WriteLine("ORG: " & Ctl(Of TextBox)(f, "tb_Organisation").Text & " | " & Ctl(Of ComboBox)(f, "cbo_LSB").Text &
                                  " | " & Ctl(Of TextBox)(f, "tb_EMail_Ansprechpartner").Text & " | " & Ctl(Of TextBox)(f, "tb_PLZ_Verein").Text &
                                  " | Schule=" & Ctl(Of RadioButton)(f, "rdb_Schule").Checked)
            End Sub
    End Sub

    <Fact>
    Public Sub Neues_Jahr_legt_Ordner_an_und_setzt_es_oben_in_die_Liste()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_neues_jahr")
        ' The vbLf after the list makes sure no further year follows.
        Assert.Contains("LISTE: 2025,2024" & vbLf, ausgabe)
        Assert.Contains("ORDNER: 2025", ausgabe)
        Assert.Contains("GESPEICHERT: 2024-2025", ausgabe)
    End Sub

    <Fact>
    Public Sub Neues_Jahr_ohne_Wertedateien_wird_nicht_angelegt()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_neues_jahr_ohne_werte")
        Assert.Contains("Wertedateien für das DSA-Jahr " & (Date.Today.Year + 1), ausgabe)
        Assert.Contains("LISTE: " & Date.Today.Year & vbLf, ausgabe)
        Assert.DoesNotContain("ORDNER: " & (Date.Today.Year + 1), ausgabe)
    End Sub

    <Fact>
    Public Sub Jahr_löschen_entfernt_das_neueste_Jahr()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_jahr_loeschen", "2024")
        Assert.Contains("LISTE: 2023,2022" & vbLf, ausgabe)
        Assert.DoesNotContain("ORDNER: 2024", ausgabe)
        Assert.Contains("GESPEICHERT: 2022-2023", ausgabe)
    End Sub

    <Fact>
    Public Sub Jahr_in_der_Mitte_wird_nicht_gelöscht()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_jahr_loeschen", "2023")
        Assert.Contains("nur das neueste oder das älteste", ausgabe)
        Assert.Contains("LISTE: 2024,2023,2022" & vbLf, ausgabe)
        Assert.Contains("ORDNER: 2023", ausgabe)
    End Sub

    <Fact>
    Public Sub Moduswechsel_setzt_und_speichert_die_Modusflags()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_modus")
        Assert.Contains("MODUS: DSA=False BJS=False MK=True", ausgabe)
    End Sub

    <Fact>
    Public Sub Vereinsdaten_überstehen_einen_Neustart()
        Dim umg = Umgebung_mit_Datenpfad()
        Assert.Contains("DATEI: True", Starte(umg, "hm_kunden_speichern", "erika@tsv-beispiel.de"))
        Dim ausgabe = Starte(umg, "hm_kunden_lesen")
        Assert.Contains("ORG: TSV Beispielstadt | 03 Niedersachsen | erika@tsv-beispiel.de | 12345 | Schule=True", ausgabe)
    End Sub

    <Fact>
    Public Sub Ungültige_EMail_wird_nicht_gespeichert()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_kunden_speichern", "erika.tsv-beispiel.de")
        Assert.Contains("E-Mail-Adresse", ausgabe)
        Assert.Contains("DATEI: False", ausgabe)
    End Sub

    <Fact>
    Public Sub Analyse_Tabelle_behält_die_Bedingungen_der_letzten_Disziplin()
        Dim ordner = NeuerOrdner()
        Dim ausgabe = Starte(Nothing, "hm_analyse_dateien", ordner)
        Assert.Contains("SPEICHER: B1S1G1", ausgabe)
        Assert.Contains("DATEI: 0;0;0;;;;B1;S1;G1;", ausgabe)
    End Sub

    <Fact>
    Public Sub Ungültige_Postleitzahl_wird_nicht_gespeichert()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "hm_kunden_speichern", "erika@tsv-beispiel.de", "1234")
        Assert.Contains("Postleitzahl", ausgabe)
        Assert.Contains("DATEI: False", ausgabe)
    End Sub
End Class
