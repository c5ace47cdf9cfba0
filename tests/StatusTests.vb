Imports System.Drawing.Printing
Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Status-Tabelle, Riegen, Auswertungen und Urkundenkonfiguration. Jedes Szenario läuft in einem
''' eigenen Prozess (Kindprozess), weil die Programmdaten in Modul Start global sind.
''' </summary>
Public Class StatusTests

    ''' <summary>Liest ein Steuerelement (Friend WithEvents) eines Formulars.</summary>
    ''' <summary>Legt anzahl freie Datensätze an (Nachname "|"), wie das Programm sie führt.</summary>
    Private Shared Sub Datensätze_anlegen(anzahl As Integer, ordner As String)
        ' Sizes every per-record array to anzahl entries, including the BJS points, the print
        ' flags and the MK arrays. The MK arrays take the discipline index first and the record
        ' index second, so strDisziplinMK(d, i) is discipline d of record i.
        Dim n As Integer = anzahl - 1
        Start.DSA.maxDimDaten = n
        ' belegtDaten counts all anzahl records as allocated, although each of them starts free.
        Start.DSA.belegtDaten = anzahl
        ReDim Start.Erwerber(n)
        ReDim Start.Sportwerte(n)
        ReDim Start.Bestellungen(n)
        ReDim Start.int_BJS_GesamtPunkte(n)
        ReDim Start.int_BJS_PkteBronze(n)
        ReDim Start.int_BJS_PkteSilber(n)
        ReDim Start.int_BJS_PkteGold(n)
        ReDim Start.BJS_Laufzettel_gedruckt(n)
        ReDim Start.BJS_Urkunde_gedruckt(n)
        ReDim Start.byMKUrkunde(n)
        ReDim Start.strDisziplinMK(Start.maxDimMK, n)
        ReDim Start.strWerteMK(Start.maxDimMK, n)
        ReDim Start.intPunkteMK(Start.maxDimMK, n)
        For i As Integer = 0 To n
            ' Nachname "|" marks a free record, and intDSNr holds the record's own index.
            ' Erwerber_setzen later overwrites chosen indices, so any index it skips stays free,
            ' such as record 3 in status_tabelle.
            Start.Erwerber(i).Nachname = "|"
            Start.Erwerber(i).intDSNr = i
        Next
        ' Only DSA mode is on. The MK and BJS scenarios change these flags afterwards.
        Start.DSA.flag_DSA_Modus = True
        Start.DSA.flag_BJS_Modus = False
        Start.DSA.flag_MK_Modus = False
        Start.ProgVariablen.PfadDaten = ordner & "/"
        Start.ProgVariablen.PfadDSA_Jahr = ordner & "/"
        ' Age-class names are filled for indices 1 to 22 only. Index 0 of strAK is left unchanged.
        For ak As Integer = 1 To 22
            Start.strAK(ak) = "AK" & ak
        Next
        Start.maxAltersklassen = 22
    End Sub

    ''' <summary>
    ''' Fills one record for an active 30-year-old. gs 0 stands for female and 1 for male, as the
    ''' scenario comments mark them.
    ''' </summary>
    Private Shared Sub Erwerber_setzen(i As Integer, nachname As String, gs As Byte, ak As Byte, urkunde As Byte,
                                       schwimmen As Byte, sparte As String)
        With Start.Erwerber(i)
            .Nachname = nachname
            .Vorname = "V" & nachname
            .byGeschlecht = gs
            .byAK = ak
            .AK = "AK" & ak
            .intAlter = 30
            .byUrkunde = urkunde
            .bySchwimmnachweisOK = schwimmen
            .byaktiv = 1
            .Sparte = sparte
            .Gruppe1 = "DSA"
            .Gruppe2 = ""
        End With
        With Start.Sportwerte(i)
            ' The same urkunde value goes into byUrkunde and into all four stages, so urkunde 2
            ' means Silver in every group. A discipline and a time are added only when urkunde is
            ' above 0, so a record with 0 has no results.
            .byStufe1 = urkunde : .byStufe2 = urkunde : .byStufe3 = urkunde : .byStufe4 = urkunde
            If urkunde > 0 Then .Disziplin1 = "Laufen 3000m" : .Wert1 = "15:00"
        End With
    End Sub

    ''' <summary>Ruft einen PrintPage-Handler für eine Seite auf (braucht einen installierten Drucker).</summary>
    Private Shared Function Seite_drucken(handler As PrintPageEventHandler, querformat As Boolean) As Boolean
        ' Draws one page on a landscape-sized bitmap. Only the PageSettings orientation follows
        ' querformat; the bitmap and the bounds are the same for both orientations.
        Using bmp As New Bitmap(1169, 827), g As Graphics = Graphics.FromImage(bmp)
            Dim ps As New PageSettings With {.Landscape = querformat}
            Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, 1169, 827), New Rectangle(0, 0, 1169, 827), ps)
            handler(Nothing, e)
            ' The handler sets HasMorePages, which tells the caller whether another page would
            ' follow. False means the output fit on this one page.
            Return e.HasMorePages
        End Using
    End Function

    ''' <summary>
    ''' Registers the scenarios by name. Each one writes tagged Console lines, which the Facts at
    ''' the end of the class search for.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()

        ' Status-Tabelle DSA füllen und filtern
        Szenarien("status_tabelle") =
            Sub(args)
                Datensätze_anlegen(4, args(0))
                Erwerber_setzen(0, "Adler", 0, 5, 3, 1, "Turnen")
                Erwerber_setzen(1, "Bauer", 1, 5, 2, 0, "Turnen")
                ' Clausen has no certificate, and record 3 stays free. The test expects three
                ' named rows and none for the free record.
                Erwerber_setzen(2, "Clausen", 1, 6, 0, 0, "Laufen")
                Dim f As New frm_Status()
                f.GridErwerber_füllen()
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_Erwerber")
                ' Prints every row before any filter is set, with xGrp1 as the third field.
                For z As Integer = 0 To grid.RowCount - 1
                    Console.WriteLine("ZEILE: " & CStr(grid.Item("xNachname", z).Value) & "|" & CStr(grid.Item("Urkunde", z).Value) &
                                      "|" & CStr(grid.Item("xGrp1", z).Value))
                Next
                ' Once the filter is set, only visible rows are printed. Adler is the only record
                ' with both a certificate and a swim proof.
                Ctl(Of RadioButton)(f, "rdb_Urkundeninhaber_mit_SNachw").Checked = True
                For z As Integer = 0 To grid.RowCount - 1
                    If grid.Rows(z).Visible Then Console.WriteLine("FILTER: " & CStr(grid.Item("xNachname", z).Value))
                Next
                Console.WriteLine("ANZAHL: " & Ctl(Of Label)(f, "lbl_Anzahl_DS_im_Grid").Text)
            End Sub

        ' Status-Tabelle mit 40 Datensätzen drucken: Seiten zählen
        Szenarien("status_druck") =
            Sub(args)
                Datensätze_anlegen(40, args(0))
                For i As Integer = 0 To 39
                    ' i Mod 2 alternates the gender, and i Mod 4 cycles urkunde through 0 to 3, so
                    ' ten of the 40 records have no certificate.
                    Erwerber_setzen(i, "Name" & i, CByte(i Mod 2), 5, CByte(i Mod 4), 1, "Turnen")
                Next
                Dim f As New frm_Status()
                f.GridErwerber_füllen()
                ' Druck_DSA_Tabelle_Start cannot be passed with AddressOf from outside the form,
                ' so Druckaufruf reaches it by name.
                Dim druck As New Druckaufruf(f, "Druck_DSA_Tabelle_Start")
                Dim seiten As Integer = 1
                ' seiten starts at 1 for the first page, and each True from Seite_drucken adds one
                ' more page. The cap of 10 ends the loop if the handler never clears HasMorePages.
                ' Expected: True, then False, giving 2.
                Do While Seite_drucken(AddressOf druck.Aufruf, True) And seiten < 10
                    seiten += 1
                Loop
                Console.WriteLine("SEITEN: " & seiten)
            End Sub

        ' Riegen nach Sparten bilden, anzeigen und eine Riege drucken
        Szenarien("riegen") =
            Sub(args)
                Datensätze_anlegen(5, args(0))
                Erwerber_setzen(0, "Adler", 0, 5, 3, 1, "Turnen")
                Erwerber_setzen(1, "Bauer", 1, 5, 2, 1, "Laufen")
                Erwerber_setzen(2, "Clausen", 1, 6, 0, 0, "Turnen")
                Erwerber_setzen(3, "Dorn", 0, 6, 1, 1, "Laufen")
                ' Sport branches are indexed from 0, and maxSparten holds the highest index. The
                ' expected output shows the Laufen records as squad 1 and the Turnen records as
                ' squad 2.
                Start.strSparten(0) = "Laufen"
                Start.strSparten(1) = "Turnen"
                Start.DSA.maxSparten = 1
                Dim f As New frm_Riegen()
                Aufrufen(f, "Riegen_nach_Sparten")
                f.Grid_Riegen_füllen()
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_Riegen")
                ' Column 0 is skipped, and each further column is read as one squad. The inner
                ' loop reads every second row (Step 2) and keeps the part of each cell text before
                ' "*".
                For c As Integer = 1 To grid.ColumnCount - 1
                    Dim namen As New List(Of String)
                    For z As Integer = 0 To grid.RowCount - 1 Step 2
                        Dim wert = CStr(grid.Item(c, z).Value)
                        If wert <> "" Then namen.Add(wert.Split("*"c)(0))
                    Next
                    Console.WriteLine("RIEGE " & c & ": " & String.Join(",", namen))
                Next
                ' Simulates a left click on the header of column 2, with row index -1 for the
                ' header. The test expects the single-print button to name "Riege 2" afterwards,
                ' once its line breaks are replaced by spaces.
                Aufrufen(f, "DaGr_Riegen_ColumnHeaderMouseClick", grid, New DataGridViewCellMouseEventArgs(2, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                Console.WriteLine("KNOPF: " & Ctl(Of Button)(f, "btn_Einzelriege_drucken").Text.Replace(vbCrLf, " "))
                ' The print step runs only when the test passes an extra argument, "druck", and it
                ' prints in portrait.
                If args.Length > 1 Then Console.WriteLine("DRUCK_WEITER: " & Seite_drucken(AddressOf f.Drucken_DSA_Einzelriege, False))
            End Sub

        ' Sportfest mit Riegen (Einstellung vom letzten Start): die Riegenverwaltung zeigt die Riegen
        Szenarien("riegen_sportfest") =
            Sub(args)
                Datensätze_anlegen(3, args(0))
                Erwerber_setzen(0, "Adler", 0, 5, 3, 1, "Turnen")
                Erwerber_setzen(1, "Bauer", 1, 5, 2, 1, "Laufen")
                ' The squad numbers, maxRiegen and the sports-festival flag stand in for settings
                ' kept from an earlier run. Sportfestmodus_setzen is called before the squad
                ' management is opened.
                Start.Erwerber(0).intRiege = 1 : Start.Erwerber(1).intRiege = 2
                Start.Einstellungen.maxRiegen = 2
                Start.Einstellungen.flag_Sportfest_Riegen = True
                Aufrufen(New frm_Hauptmenü(), "Sportfestmodus_setzen")
                Aufrufen(New frm_Status(), "btn_Riegenverwaltung_Click", Nothing, EventArgs.Empty)
                ' The click is expected to leave a frm_Riegen open. First throws if none is open,
                ' so the scenario fails instead of printing nothing.
                Dim grid = Ctl(Of DataGridView)(Application.OpenForms.OfType(Of frm_Riegen)().First(), "DaGr_Riegen")
                ' Prints the grid's visibility and the first cells of squad columns 1 and 2, which
                ' the test expects to be Adler*0 and Bauer*1.
                Console.WriteLine("RIEGEN: " & grid.Visible & "|" & CStr(grid.Item(1, 0).Value) & "|" & CStr(grid.Item(2, 0).Value))
            End Sub

        ' Wettkampfmatrix MK nach Riegen an einem gewöhnlichen Tag (kein Sportivationstag)
        Szenarien("mk_matrix_riegen") =
            Sub(args)
                Datensätze_anlegen(3, args(0))
                Erwerber_setzen(0, "Adler", 0, 5, 0, 1, "Turnen")
                Erwerber_setzen(1, "Bauer", 1, 5, 0, 1, "Turnen")
                Start.Erwerber(0).intRiege = 1 : Start.Erwerber(1).intRiege = 1
                Start.DSA.flag_DSA_Modus = False
                Start.DSA.flag_MK_Modus = True
                ' There are two MK disciplines per child: record 0 has both, and record 1 has only
                ' Laufen 50m.
                Start.byAnzahl_MK = 2
                ' ReDim leaves the strings as Nothing, so the free slot is set to the empty string
                ' here.
                Start.strDisziplinMK(2, 1) = ""     ' freie Disziplin, wie das Programm sie führt
                Start.strDisziplinMK(1, 0) = "Laufen 50m" : Start.strDisziplinMK(2, 0) = "Weitsprung"
                Start.strDisziplinMK(1, 1) = "Laufen 50m"
                Start.Einstellungen.maxRiegen = 1
                Dim f As New frm_Riegen()
                f.Wettkampfmatrix_anzeigen()
                ' Both children are in squad 1, so the expected row is squad 1, sum 2, Laufen 50m
                ' 2 and Weitsprung 1, with the row still visible.
                Aufrufen(f, "btn_BJS_Matrix_nach_Riegen_Click", Nothing, EventArgs.Empty)
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_MK_Matrix")
                For z As Integer = 0 To grid.RowCount - 1
                    Console.WriteLine("MK: " & grid.Rows(z).Visible & "|" & String.Join("|", Enumerable.Range(0, grid.ColumnCount).Select(Function(c) CStr(grid.Item(c, z).Value))))
                Next
            End Sub

        ' Auswertung: Urkunden je Altersklasse
        Szenarien("auswertung_aks") =
            Sub(args)
                Datensätze_anlegen(5, args(0))
                Erwerber_setzen(0, "Adler", 0, 1, 3, 1, "Turnen")     ' w, AK1, Gold
                Erwerber_setzen(1, "Bauer", 1, 1, 1, 1, "Turnen")     ' m, AK1, Bronze
                Erwerber_setzen(2, "Clausen", 1, 2, 2, 1, "Laufen")   ' m, AK2, Silber
                Erwerber_setzen(3, "Dorn", 0, 2, 2, 0, "Laufen")      ' ohne Schwimmnachweis: zählt nicht
                ' Eck is set by hand as an active AK2 record with byUrkunde 0, so it is not free
                ' but has no certificate to count.
                Start.Erwerber(4).Nachname = "Eck" : Start.Erwerber(4).byaktiv = 1 : Start.Erwerber(4).byAK = 2  ' ohne Urkunde
                Dim f As New frm_Auswertungen()
                ' Expected counts: Adler (AK1, female), Bauer (AK1, male) and Clausen (AK2, male)
                ' give a total of 3, split 2|1. Male is 2, split 1|1, and female is 1, split 1|0.
                ' Dorn is left out because it has no swim proof.
                Aufrufen(f, "btn_Aks_mitUrkunden_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_AKs")
                For z As Integer = 0 To grid.RowCount - 1
                    Console.WriteLine("AK: " & CStr(grid.Item(0, z).Value) & "|" & CStr(grid.Item(1, z).Value) & "|" &
                                      CStr(grid.Item(2, z).Value) & "|" & CStr(grid.Item(3, z).Value))
                Next
                ' An optional landscape print of the same evaluation, run when the test adds
                ' "druck".
                If args.Length > 1 Then Console.WriteLine("DRUCK_WEITER: " & Seite_drucken(AddressOf f.Auswertung_drucken, True))
            End Sub

        ' Auswertung: Urkundenverteilung DSA (gesamt, Erwachsene, Jugend; je Sparte)
        Szenarien("auswertung_urkunden") =
            Sub(args)
                Datensätze_anlegen(4, args(0))
                Erwerber_setzen(0, "Adler", 0, 1, 3, 1, "Turnen")     ' w, Erw., Gold
                Erwerber_setzen(1, "Bauer", 1, 1, 1, 1, "Turnen")     ' m, Erw., Bronze
                Erwerber_setzen(2, "Clausen", 1, 2, 3, 1, "Laufen")   ' m, Jugend, Gold
                ' Age 12 puts Clausen into the youth columns, while the others stay at 30 and
                ' count as adults.
                Start.Erwerber(2).intAlter = 12
                Erwerber_setzen(3, "Dorn", 0, 2, 2, 0, "Laufen")      ' ohne Schwimmnachweis: zählt nicht
                Dim f As New frm_Auswertungen()
                ' A "Turnen" row in the club grid comes before the evaluation, and the test
                ' expects an extra "URK: Turnen" line for it.
                Ctl(Of DataGridView)(f, "DaGr_Vereine").Rows.Add("Turnen")
                Aufrufen(f, "btn_Urkunden_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_Urkunden_DSA")
                For z As Integer = 0 To grid.RowCount - 1
                    ' Columns 0 to 14 are read without 5 and 10. That leaves the label, then sum,
                    ' Bronze, Silver and Gold for all, for adults and for youth. Example: Gesamt
                    ' 3|1|0|2, adults (Adler, Bauer) 2|1|0|1, youth (Clausen) 1|0|0|1.
                    Console.WriteLine("URK: " & String.Join("|", Enumerable.Range(0, 15).Where(Function(c) c <> 5 And c <> 10).Select(Function(c) CStr(grid.Item(c, z).Value))))
                Next
            End Sub

        ' Urkundenkonfiguration schließen (speichert) ...
        Szenarien("urkundenkonfig_speichern") =
            Sub(args)
                Start.ProgVariablen.PfadDaten = args(0) & "/"
                ' Einstellungen_setzen runs before the controls are changed, and the text and the
                ' date correction are then written straight into Start.Urkundeneinstellung.
                Start.LSBNr = 9
                Dim f As New frm_Urkundenkonfig()
                f.Einstellungen_setzen()
                Ctl(Of CheckBox)(f, "chk_Name").Checked = True
                Ctl(Of CheckBox)(f, "chk_Verein").Checked = False
                Ctl(Of RadioButton)(f, "rdb_Sportwerte_unten").Checked = True
                Start.Urkundeneinstellung.Zusatztext = "Vereinsmeister"
                Start.Urkundeneinstellung.PX_Korrektur_Datum = 12.5!
                ' The test checks that closing through this handler has written
                ' Urkundeneinstellungen.txt into the folder.
                Aufrufen(f, "bt_zurück_Click", Nothing, EventArgs.Empty)
            End Sub

        ' ... und beim nächsten Start mit den Kundendaten wieder lesen
        Szenarien("urkundenkonfig_lesen") =
            Sub(args)
                ' Runs in a new process on the same folder, so the values printed below can only
                ' come from the file written by the save scenario.
                Start.ProgVariablen.PfadDaten = args(0) & "/"
                Start.flag_erstInstallation = False
                With Start.Kundendaten
                    .LSB = "9 Bayern" : .KSB = "" : .SSV = "" : .Organisation = "TV Test" : .Name = "Test"
                    .Name_Kassierer = "Test" : .Vereinsnummer = "0"
                End With
                Dim h As New frm_Hauptmenü()
                Aufrufen(h, "Kundendaten_setzen")
                With Start.Urkundeneinstellung
                    ' PX_Korrektur_Datum is a Single, so & formats it with the current culture's
                    ' decimal separator. The test builds its expected text the same way.
                    Console.WriteLine("KONFIG: " & .Name & "|" & .Vereinsname & "|" & .Sportwerte_unten & "|" & .Zusatztext & "|" & .PX_Korrektur_Datum)
                End With
            End Sub

        ' Umrechnung Meter in Zentimeter (DSA-digital-Urkundendatei) mit einem Sekundenwert
        Szenarien("meter_mit_sekunden") =
            Sub(args)
                ' The test expects a message containing "nicht korrekter Wert" in the output and 0
                ' as the result for this seconds value.
                Console.WriteLine("CM: " & Start.ClassDSA.FuncWerte_Meter_nach_Zentimeter_wandeln("12,5sec"))
            End Sub

        ' Erwerber-Datei vom KSB (DSA digital) im Modus "integrieren": Muster, Max ist ohne Ort gespeichert
        Szenarien("dsa_digital_ort") =
            Sub(args)
                Start.Kundendaten.Vereinsnummer = "4711"
                Start.Kundendaten.Organisation = "TV Musterstadt"
                Datensätze_anlegen(2, args(0))
                Start.DSA.akt_Jahr = 2024
                ' The year folder lies below PfadDaten, which Datensätze_anlegen set to the test
                ' folder.
                Start.ProgVariablen.PfadDSA_Jahr = Start.ProgVariablen.PfadDaten & "2024/"
                Directory.CreateDirectory(Start.ProgVariablen.PfadDSA_Jahr)
                For i As Integer = 0 To 1
                    Start.ClassDSA.Erwerber_Default_setzen(i)
                    ' Defaults are set for both records before record 0 is filled, so they do not
                    ' overwrite its values.
                    Start.ClassDSA.Sportwerte_Default_setzen(i, 9)
                Next
                With Start.Erwerber(0)
                    ' Name, first name and birth date match the CSV data row, which carries ID 55,
                    ' postcode 12345 and city Musterort. Ort is left empty for the import to fill.
                    .Nachname = "Muster" : .Vorname = "Max" : .dtGeburt = #1/1/1980# : .byGeschlecht = 1 : .intAlter = 44 : .Ort = ""
                End With
                Dim strDatei As String = Path.Combine(args(0), "Erwerber-4711.csv")
                File.WriteAllLines(strDatei, {"1;", "Verein", "1234;4711;TV Musterstadt", "Kopf",
                                   "55;4711;A55;;;M;Weg 1;Max;Muster;0;01.01.1980;;;;12345;Musterort;;1;;01.06.2023"})
                ' Datei_wählen from BestellungenTests supplies this file to the import's file
                ' selection.
                BestellungenTests.Datei_wählen(strDatei)
                ' "NEIN" in der Abfrage Ja/Nein/Abbrechen: die Daten werden in den Bestand integriert
                Dim Antwort As EventHandler =
                    Sub()
                        ' Application.Idle fires while the modal dialog's message loop is idle.
                        ' OpenForms is copied with ToList because clicking can close forms, and
                        ' each form with both No and Cancel buttons gets No clicked, after
                        ' access-key ampersands are stripped from the button texts.
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            Dim knöpfe = f.Controls.OfType(Of Button).ToDictionary(Function(b) b.Text.Replace("&", ""))
                            If knöpfe.ContainsKey("Cancel") AndAlso knöpfe.ContainsKey("No") Then knöpfe("No").PerformClick()
                        Next
                    End Sub
                AddHandler Application.Idle, Antwort
                Start.ClassDSA.Erstbefüllung_DSA_digital("TV Musterstadt", "4711", 1)
                ' Removing the handler after the import stops later idle events from clicking No.
                RemoveHandler Application.Idle, Antwort
                ' The test expects Ort filled as "12345 Musterort" and intID_DOSB set to 55.
                Console.WriteLine("ORT: " & Start.Erwerber(0).Ort & "|" & Start.Erwerber(0).intID_DOSB)
            End Sub
    End Sub

    ''' <summary>Bindet einen privaten PrintPage-Handler eines Formulars.</summary>
    Private Class Druckaufruf
        ''' <summary>
        ''' The target form and the method name, fixed when the object is constructed.
        ''' </summary>
        Private ReadOnly ziel As Object
        Private ReadOnly name As String
        Public Sub New(ziel As Object, name As String)
            Me.ziel = ziel
            Me.name = name
        End Sub
        ''' <summary>
        ''' Has the PrintPageEventHandler signature, so AddressOf druck.Aufruf can be passed to
        ''' Seite_drucken. sender and e are forwarded unchanged.
        ''' </summary>
        Public Sub Aufruf(sender As Object, e As PrintPageEventArgs)
            Aufrufen(ziel, name, sender, e)
        End Sub
    End Class

    <Fact>
    Public Sub Statustabelle_zeigt_Urkunden_und_filtert()
        Dim aus = Starte(Nothing, "status_tabelle", NeuerOrdner())
        ' ausgeschriebene Urkunde nur mit Schwimmnachweis, sonst die Abkürzung
        Assert.Contains("ZEILE: Adler|Gold|G", aus)
        ' Bauer has Silver without a swim proof and shows the abbreviation S. The free record must
        ' yield no row, which the absent "ZEILE: |" confirms.
        Assert.Contains("ZEILE: Bauer|S|S", aus)
        Assert.Contains("ZEILE: Clausen||", aus)
        Assert.DoesNotContain("ZEILE: |", aus)
        Assert.Contains("FILTER: Adler", aus)
        Assert.DoesNotContain("FILTER: Bauer", aus)
        Assert.DoesNotContain("FILTER: Clausen", aus)
        Assert.Contains("ANZAHL: 1", aus)
    End Sub

    ' Die Drucktests brauchen einen installierten Drucker (PageSettings), siehe README (CUPS-PDF).
    <Fact>
    Public Sub Statustabelle_wird_auf_zwei_Seiten_gedruckt()
        ' The 40 records are expected to need exactly two pages.
        Dim aus = Starte(Nothing, "status_druck", NeuerOrdner())
        Assert.Contains("SEITEN: 2", aus)
    End Sub

    <Fact>
    Public Sub Riegen_werden_gebildet_und_angezeigt()
        Dim aus = Starte(Nothing, "riegen", NeuerOrdner())
        Assert.Contains("RIEGE 1: Bauer,Dorn", aus)
        Assert.Contains("RIEGE 2: Adler,Clausen", aus)
        Assert.Contains("KNOPF: Riege 2", aus)
    End Sub

    <Fact>
    Public Sub Einzelriege_wird_gedruckt()
        ' The extra "druck" argument turns on the print step. False means the squad fit on one
        ' page.
        Dim aus = Starte(Nothing, "riegen", NeuerOrdner(), "druck")
        Assert.Contains("DRUCK_WEITER: False", aus)
    End Sub

    <Fact>
    Public Sub Riegen_des_Sportfests_werden_nach_Neustart_gezeigt()
        Dim aus = Starte(Nothing, "riegen_sportfest", NeuerOrdner())
        Assert.Contains("RIEGEN: True|Adler*0|Bauer*1", aus)
    End Sub

    <Fact>
    Public Sub MK_Matrix_nach_Riegen_zählt_Kinder_an_gewöhnlichem_Tag()
        Dim aus = Starte(Nothing, "mk_matrix_riegen", NeuerOrdner())
        ' Riege | Summe | Laufen 50m | Weitsprung: die Riege bleibt sichtbar und zählt ihre Kinder
        Assert.Contains("MK: True|1|2|2|1", aus)
    End Sub

    <Fact>
    Public Sub Auswertung_zählt_Urkunden_je_Altersklasse()
        Dim aus = Starte(Nothing, "auswertung_aks", NeuerOrdner())
        ' Spalten: Bezeichnung | Summe | AK1 | AK2
        Assert.Contains("AK: Gesamt|3|2|1", aus)
        Assert.Contains("AK: männlich|2|1|1", aus)
        Assert.Contains("AK: weiblich|1|1|0", aus)
    End Sub

    <Fact>
    Public Sub Urkundenverteilung_zählt_Stufen_gesamt_Erwachsene_Jugend()
        Dim aus = Starte(Nothing, "auswertung_urkunden", NeuerOrdner())
        ' Bezeichnung | Summe, Bronze, Silber, Gold | Erwachsene ebenso | Jugend ebenso
        Assert.Contains("URK: Gesamt|3|1|0|2|2|1|0|1|1|0|0|1", aus)
        Assert.Contains("URK: männlich|2|1|0|1|1|1|0|0|1|0|0|1", aus)
        Assert.Contains("URK: weiblich|1|0|0|1|1|0|0|1|0|0|0|0", aus)
        Assert.Contains("URK: Turnen|2|1|0|1|2|1|0|1|0|0|0|0", aus)
    End Sub

    <Fact>
    Public Sub Auswertung_wird_gedruckt()
        Dim aus = Starte(Nothing, "auswertung_aks", NeuerOrdner(), "druck")
        Assert.Contains("DRUCK_WEITER: False", aus)
    End Sub

    <Fact>
    Public Sub Urkundenkonfiguration_übersteht_Neustart()
        ' Both scenarios share one folder: the first writes the configuration file, and the second
        ' reads it back after a restart.
        Dim ordner = NeuerOrdner()
        Starte(Nothing, "urkundenkonfig_speichern", ordner)
        Assert.True(File.Exists(Path.Combine(ordner, "Urkundeneinstellungen.txt")))
        Dim aus = Starte(Nothing, "urkundenkonfig_lesen", ordner)
        Assert.Contains("KONFIG: True|False|True|Vereinsmeister|12" & Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & "5", aus)
    End Sub

    <Fact>
    Public Sub Meter_in_Zentimeter_meldet_Sekundenwert_und_gibt_0()
        Dim aus = Starte(Nothing, "meter_mit_sekunden", NeuerOrdner())
        Assert.Contains("nicht korrekter Wert", aus)
        Assert.Contains("CM: 0", aus)
    End Sub

    <Fact>
    Public Sub DSA_digital_versieht_gefundenen_Erwerber_mit_ID_und_füllt_leeren_Ort()
        ' The DSA13_DATENPFAD entry gets a fresh folder of its own, separate from the scenario
        ' folder.
        Dim aus = Starte(New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", NeuerOrdner()}}, "dsa_digital_ort", NeuerOrdner())
        ' ID 55, from the first field of the CSV data row, must be attached to record 0.
        Assert.Matches("ORT: .*\|55", aus)
        Assert.Contains("ORT: 12345 Musterort|", aus)
    End Sub

End Class
