Imports DSA13_E1

''' <summary>
''' Status-Tabelle: Urkunden ohne Schwimmnachweis, Schließen mit Riegen. Jedes Szenario läuft in
''' einem eigenen Prozess (Kindprozess), weil die Programmdaten in Modul Start global sind.
''' </summary>
Public Class Status2Tests

    ''' <summary>Legt anzahl Erwerber (Erwachsene, DSA) im Datenordner ordner an.</summary>
    Private Shared Sub Erwerber_anlegen(anzahl As Integer, ordner As String)
        ' ReDim without Preserve discards any earlier contents and sizes the three per-person
        ' arrays to anzahl entries, with maxDimDaten as the highest index, so anzahl = 2 gives
        ' indices 0 and 1. Every person gets age 30 and byaktiv = 1, and all other fields keep
        ' their defaults.
        Start.DSA.maxDimDaten = anzahl - 1
        ReDim Start.Erwerber(anzahl - 1)
        ReDim Start.Sportwerte(anzahl - 1)
        ReDim Start.Bestellungen(anzahl - 1)
        For i As Integer = 0 To anzahl - 1
            With Start.Erwerber(i)
                .Nachname = "Name" & i : .Vorname = "V" & i : .intAlter = 30 : .byaktiv = 1
            End With
        Next
        Start.DSA.flag_DSA_Modus = True
        ' Both paths are the test folder with a trailing slash, so the Path.Combine(args(0), ...)
        ' checks in the scenarios look where these paths point.
        Start.ProgVariablen.PfadDaten = ordner & "/"
        Start.ProgVariablen.PfadDSA_Jahr = ordner & "/"
    End Sub

    ''' <summary>
    ''' Registers each scenario under its name in Szenarien. A scenario takes the test folder as
    ''' args(0) and reports its results only as tagged Console lines, which the Fact methods below
    ''' search for in the text that Starte returns.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()

        ' Gold ohne und mit Schwimmnachweis: Urkunde_prüfen, Tabelle, Filter "Urkunden ohne Schwimmn."
        Szenarien("status_ohne_schwimmnachweis") =
            Sub(args)
                Erwerber_anlegen(2, args(0))
                ' Only person 1 has a valid swim proof, so the two rows differ only by that flag
                ' after both get identical results.
                Start.Erwerber(1).bySchwimmnachweisOK = 1
                Dim sl As New frm_StartlistenEingabe()
                For i As Integer = 0 To 1
                    With Start.Sportwerte(i)
                        ' Stage 3 in all four groups is the case the expected output reads as
                        ' "Gold" or "G". The stages are set before Urkunde_prüfen runs for the
                        ' same index in this iteration, so the check sees them.
                        .byStufe1 = 3 : .byStufe2 = 3 : .byStufe3 = 3 : .byStufe4 = 3
                    End With
                    Aufrufen(sl, "Urkunde_prüfen", i)
                Next
                Dim f As New frm_Status()
                f.GridErwerber_füllen()
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_Erwerber")
                ' The test expects the filter to take effect from setting Checked alone, with no
                ' further call. The loop then prints the Visible state of every row instead of
                ' skipping hidden ones.
                Ctl(Of RadioButton)(f, "rdb_Urkundeninhaber_ohne_SNachw").Checked = True
                For z As Integer = 0 To grid.RowCount - 1
                    Console.WriteLine("ZEILE: " & CStr(grid.Item("xNachname", z).Value) & "|" & CStr(grid.Item("Urkunde", z).Value) & "|" & grid.Rows(z).Visible)
                Next
                ' The label text is expected to count only the rows left visible by the filter, 1
                ' here for Name0.
                Console.WriteLine("ANZAHL: " & Ctl(Of Label)(f, "lbl_Anzahl_DS_im_Grid").Text)
            End Sub

        ' Riegen in Gebrauch, nur ein Erwerber hat eine Riege: die Status-Seite schließen
        Szenarien("status_schließen_riegen") =
            Sub(args)
                Erwerber_anlegen(4, args(0))
                ' Only person 0 gets a squad, number 2. Persons 1 to 3 keep intRiege 0 from ReDim.
                Start.Erwerber(0).intRiege = 2
                Start.flag_Riegeneinteilung_nutzen = True
                Dim f As New frm_Status()
                f.GridErwerber_füllen()
                ' The click handler is invoked directly with Nothing and EventArgs.Empty, so the
                ' form never has to be shown.
                Aufrufen(f, "btn_Schließen_Click", Nothing, EventArgs.Empty)
                ' Two results are printed: whether closing left DSA_Riege.txt in the folder, and
                ' the maxRiegen setting. The tests expect True and 2, the highest squad number in
                ' use.
                Console.WriteLine("GESCHLOSSEN: " & File.Exists(Path.Combine(args(0), "DSA_Riege.txt")))
                Console.WriteLine("MAXRIEGEN: " & Start.Einstellungen.maxRiegen)
            End Sub

        ' Riegen gespeichert, kein Filter gesetzt: "Riegen löschen" bestätigen
        Szenarien("riegen_löschen_ohne_filter") =
            Sub(args)
                Erwerber_anlegen(2, args(0))
                Start.Erwerber(0).intRiege = 1 : Start.Erwerber(1).intRiege = 2
                ' Saving the squads first creates the squad file, so the False printed later shows
                ' that the delete removed it.
                Start.ClassDSA.Riegen_speichern()
                ' An empty search term is the no-filter case this scenario covers.
                Start.strSuchbegriff_Filter = ""
                Dim f As New frm_Status()
                f.GridErwerber_füllen()
                Aufrufen(f, "btn_Riegen_löschen_Click", Nothing, EventArgs.Empty)
                ' The expected output is False|0|0: the file is gone and both squad numbers are
                ' reset.
                Console.WriteLine("GELÖSCHT: " & File.Exists(Path.Combine(args(0), "DSA_Riege.txt")) & "|" &
                                  Start.Erwerber(0).intRiege & "|" & Start.Erwerber(1).intRiege)
            End Sub

        ' Start ohne Urkundeneinstellungen.txt, dann die DSA-Urkunde drucken: mehr als das DEMO-Zeichen?
        Szenarien("urkunde_ohne_konfiguration") =
            Sub(args)
                Erwerber_anlegen(1, args(0))
                Start.Erwerber(0).byUrkunde = 3
                Start.Sportwerte(0).Disziplin1 = "3000m Lauf" : Start.Sportwerte(0).Wert1 = "14:10"
                Start.flag_erstInstallation = False
                With Start.Kundendaten
                    .LSB = "4 Hessen" : .KSB = "" : .SSV = "" : .Organisation = "TV Test" : .Ort = "Testdorf"
                End With
                ' The test folder holds no Urkundeneinstellungen.txt, so Kundendaten_setzen runs
                ' here without a certificate configuration to read.
                Aufrufen(New frm_Hauptmenü(), "Kundendaten_setzen")
                Start.DS = 0
                ' Renders one page through the given handler onto a white bitmap, using the same
                ' rectangle for margin and page bounds. It then counts pixels whose red channel is
                ' below 128, meaning dark ink. Pixel n is read at x = n Mod 827 and y = n \ 827,
                ' so n = 828 is pixel (1, 1).
                Dim punkte = Function(druck As Drawing.Printing.PrintPageEventHandler) As Integer
                                 Using bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(bmp)
                                     g.Clear(Color.White)
                                     druck(Nothing, New Drawing.Printing.PrintPageEventArgs(g, New Rectangle(0, 0, 827, 1169), New Rectangle(0, 0, 827, 1169), New Drawing.Printing.PageSettings()))
                                     Return Enumerable.Range(0, 827 * 1169).Count(Function(n) bmp.GetPixel(n Mod 827, n \ 827).R < 128)
                                 End Using
                             End Function
                Dim urkunde = punkte(AddressOf Start.ClassDSA.Drucken_Urkunde_DSA)
                ' The demo count is the baseline. The lambda draws only the DEMO mark and switches
                ' PageUnit to millimeters before calling DemoDruck.
                Dim demo = punkte(Sub(s, e)
                                      e.Graphics.PageUnit = GraphicsUnit.Millimeter
                                      Start.ClassDSA.DemoDruck(e, False, False)
                                  End Sub)
                ' True means the certificate drew more dark pixels than the DEMO mark alone, so
                ' fields beyond the mark were printed.
                Console.WriteLine("FELDER: " & (urkunde > demo))
            End Sub
    End Sub

    <Fact>
    Public Sub Urkunde_ohne_Schwimmnachweis_steht_in_Tabelle_und_Filter()
        ' Each Fact starts the named scenario with a fresh folder and asserts on the returned
        ' output text.
        Dim aus = Starte(Nothing, "status_ohne_schwimmnachweis", NeuerOrdner())
        ' Abkürzung = Urkunde ohne gültigen Schwimmnachweis; nur diese zeigt der Filter
        Assert.Contains("ZEILE: Name0|G|True", aus)
        ' Name1 has a swim proof, so its certificate is written out in full, and the "without swim
        ' proof" filter hides its row.
        Assert.Contains("ZEILE: Name1|Gold|False", aus)
        Assert.Contains("ANZAHL: 1", aus)
    End Sub

    <Fact>
    Public Sub Status_schließt_mit_weniger_als_drei_Riegen()
        Dim aus = Starte(Nothing, "status_schließen_riegen", NeuerOrdner())
        Assert.Contains("GESCHLOSSEN: True", aus)
    End Sub

    <Fact>
    Public Sub Status_schließen_merkt_die_höchste_Riege()
        Dim aus = Starte(Nothing, "status_schließen_riegen", NeuerOrdner())
        ' The only squad in use is number 2, from person 0, and the close is expected to store it
        ' as maxRiegen.
        Assert.Contains("MAXRIEGEN: 2", aus)
    End Sub

    <Fact>
    Public Sub Riegen_löschen_ohne_Filter_löscht_Datei_und_Riegen()
        Dim aus = Starte(Nothing, "riegen_löschen_ohne_filter", NeuerOrdner())
        Assert.Contains("GELÖSCHT: False|0|0", aus)
    End Sub

    <Fact>
    Public Sub DSA_Urkunde_druckt_ohne_Konfigurationsdatei_die_Felder()
        Dim aus = Starte(Nothing, "urkunde_ohne_konfiguration", NeuerOrdner())
        Assert.Contains("FELDER: True", aus)
    End Sub

End Class
