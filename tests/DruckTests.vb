Imports System.Drawing.Printing
Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Jede Druckfamilie einmal durch ihren PrintPage-Handler auf die Graphics einer Bitmap (A4, mm),
''' mit zwei im Test angelegten Erwerbern. Geprüft wird, was der Druck festhält: Kennzeichen,
''' Druckdatum, Seitenzahl.
''' </summary>
<Collection("Start-Daten")>
Public Class DruckTests

    ''' <summary>Ruft den Handler Seite für Seite auf, bis HasMorePages False ist; gibt die Seitenzahl zurück.</summary>
    Private Shared Function Seiten_drucken(handler As PrintPageEventHandler, Optional quer As Boolean = False) As Integer
        ' All pages share one bitmap and one Graphics, so each page draws over the previous one;
        ' only the count is returned. A new PrintPageEventArgs starts with HasMorePages False, so
        ' the loop stops on the first page that the handler does not continue. It makes at most 50
        ' calls, so a handler that never stops gives 50. Example: a handler that sets HasMorePages
        ' only on its first call gives 2.
        Dim Seiten As Integer = 0
        Using bmp As New Bitmap(827, 1169)
            Using g As Graphics = Graphics.FromImage(bmp)
                Dim ps As New PageSettings()
                ' The same PageSettings object goes to every page, and quer only switches its
                ' Landscape flag; the bitmap itself stays portrait.
                ps.Landscape = quer
                Do
                    Seiten += 1
                    Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), ps)
                    handler(Nothing, e)
                    If Not e.HasMorePages Then Exit Do
                Loop While Seiten < 50
            End Using
        End Using
        Return Seiten
    End Function

    ''' <summary>
    ''' Listen mit Kopf (ClsDSA.Drucken_Kopf) lesen e.PageSettings.Landscape; Mono wirft dort ohne
    ''' installierten Drucker (CUPS, siehe README). Ohne Drucker prüfen diese Tests nur den Teil ohne Kopf.
    ''' </summary>
    Private Shared Function Drucker_installiert() As Boolean
        Return PrinterSettings.InstalledPrinters.Count > 0
    End Function

    Private Shared Function Handler(ziel As Object, name As String) As PrintPageEventHandler
        ' Wraps a form method, found by its name through Aufrufen, in a PrintPageEventHandler, so
        ' Seiten_drucken can drive it like any other handler.
        Return Sub(s, e) Aufrufen(ziel, name, s, e)
    End Function

    ''' <summary>Zwei Erwerber mit Leistungen, ein Prüfer.</summary>
    Private Shared Sub Zwei_Erwerber_anlegen()
        ' Two records and one Prüfer: maxPrüfer 0 is the highest index, and Prüfer(0) gets the
        ' short code AB, which every Prüfer1 and Prüfer2 below refers to.
        Start.DSA.maxDimDaten = 1
        Start.DSA.maxPrüfer = 0
        Start.DSA.akt_Jahr = 2017
        Start.DSA.flag_DSA_Modus = True
        Start.flag_PK_auf_Original = False
        Start.Prüfer(0).Kürzel = "AB"
        Start.Prüfer(0).Name = "Anna Bauer"
        Start.Prüfer(0).Lizenz = "L-1"
        ' No defaults are set here, so fields that are not assigned below keep whatever the fresh
        ' arrays start with.
        ReDim Start.Erwerber(1)
        ReDim Start.Sportwerte(1)
        ReDim Start.Bestellungen(1)
        For i As Integer = 0 To 1
            With Start.Erwerber(i)
                .Nachname = If(i = 0, "Muster", "Beispiel")
                .Vorname = If(i = 0, "Max", "Berta")
                .Sparte = "Leichtathletik"
                .AK = "30-34"
                .byGeschlecht = CByte(1 - i)
                .byAK = 10
                .intAlter = 31 + i
                ' The birth years are fixed at 1986 and 1985 to fit the DSA year 2017 and the ages
                ' 31 and 32.
                .dtGeburt = New Date(1986 - i, 5, 12)
                .byaktiv = 1
                .byUrkunde = 2
                .byFamilie = 7
                ' Start numbers 10 and 11 both lie within the range up to 99 that the start-number
                ' scenario uses.
                .intStNr = 10 + i
                .intRiege = 1
            End With
            With Start.Sportwerte(i)
                ' Both records have two disciplines dated 12.05., each checked by AB; the
                ' Prüfdatum test moves one of these dates so that it can count per day.
                .Disziplin1 = "3000m Lauf" : .Wert1 = "14:10" : .byStufe1 = 2 : .Prüfer1 = "AB" : .Abnahmedatum1 = "12.05."
                .Disziplin2 = "Kugelstoßen" : .Wert2 = "8,50" : .byStufe2 = 3 : .Prüfer2 = "AB" : .Abnahmedatum2 = "12.05."
            End With
        Next
    End Sub

    ''' <summary>Steuerelement des Formulars (Friend im Programm) über seinen Namen.</summary>
    Private Shared Function Grid(f As Form, name As String) As DataGridView
        ' Find also searches nested containers and returns an array; for an unknown name the array
        ' is empty, and the (0) index then throws.
        Return CType(f.Controls.Find(name, True)(0), DataGridView)
    End Function

    Private Shared Function Zeile_Namen(f As frm_Ausdrucke, ds As Integer) As Integer
        With Start.Erwerber(ds)
            ' Fills the Namen grid in its column order, starting with the record index, and
            ' returns the index of the new row.
            Return Grid(f, "DaGr_Namen").Rows.Add(ds, .Nachname, .intStNr, .intRiege, .intAlter, .Klasse, .BehinderungsKlasse)
        End With
    End Function

    ''' <summary>
    ''' Scenarios that need a shown form or the real print flow; each writes result lines that the
    ''' tests below look for in the returned output.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()
        ' Ausdrucke wie vom Start aus: das Formular entsteht schon in MODUS_setzen (flag_Intialisierung)
        Szenarien("ausdrucke_vom_start") =
            Sub(args)
                Zwei_Erwerber_anlegen()
                Start.maxAltersklassen = 22
                ' flag_Intialisierung is True only while the form is being constructed, as on the
                ' start path that the scenario comment names, and False again before Show.
                Start.flag_Intialisierung = True
                Dim f As New frm_Ausdrucke()
                Start.flag_Intialisierung = False
                f.Show()
                ' Simulates a release of the left button on the all-records button; the test
                ' expects both records in DaGr_Namen.
                Aufrufen(f, "btn_alleDatensätze_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Console.WriteLine("NAMEN: " & Grid(f, "DaGr_Namen").RowCount)
            End Sub

        ' Startnummern drucken: ein gesperrter Erwerber mit ungedruckter Nummer im Bereich
        Szenarien("startnummern_serie") =
            Sub(args)
                Zwei_Erwerber_anlegen()
                ' Record 1 is locked, while its start number 11 lies within the range, so the
                ' expected single row shows the effect of the lock.
                Start.Erwerber(1).byGesperrt = 1
                Dim f As New frm_Ausdrucke()
                Ctl(Of TextBox)(f, "tb_Startnummer_bis").Text = "99"
                Start.bySeriendruckDokumente = 16
                Aufrufen(f, "DaGr_Serie_füllen")
                ' The test appends vbLf to "SERIE: 1", so a count such as 10 or 12 cannot match by
                ' its prefix.
                Console.WriteLine("SERIE: " & Grid(f, "DaGr_Serie").RowCount)
            End Sub

        ' Startliste: der Druck schreibt SL_<nächste freie Nr>.txt, die Startlisten-Eingabe liest sie ein
        Szenarien("startliste_drucken_einlesen") =
            Sub(args)
                Zwei_Erwerber_anlegen()
                Start.ProgVariablen.Pfade_setzen(args(0))
                ' Each of the tables 0 to 2 gets the same single discipline at index 0 in group 4,
                ' with thresholds stored under index 10, the byAK that both records have.
                For gs As Integer = 0 To 2
                    Start.maxDisziplinen(gs) = 0
                    Start.strSportDisziplin(gs, 0) = "Seilspringen" : Start.byGruppe(gs, 0) = 4 : Start.byStartlistenvordruck(gs, 0) = 1
                    Start.strVergleich(gs, 0) = ">" : Start.strFormat(gs, 0) = "##"
                    Start.strBedingungBronze(gs, 0, 10) = "22" : Start.strBedingungSilber(gs, 0, 10) = "25" : Start.strBedingungGold(gs, 0, 10) = "28"
                Next
                Dim f As New frm_Ausdrucke()
                For ds As Integer = 0 To 1
                    ' Both records are marked flag_verbessern and added to the Namen grid before
                    ' printing.
                    Start.Erwerber(ds).flag_verbessern = True
                    Zeile_Namen(f, ds)
                Next
                ' Drucker des Hauptmenüs (wie vom Start); gedruckt wird auf eine Bitmap statt über den Spooler
                Dim forms = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Dim hm = CType(forms.GetType().GetProperty("frm_Hauptmenü").GetValue(forms), Form)
                hm.Controls.Find("cbo_Drucker", True)(0).Text = New PrinterSettings().PrinterName
                ' At BeginPrint the print controller is swapped for Bilddruck, so each print draws
                ' on a bitmap instead of reaching the spooler.
                AddHandler Start.PD.BeginPrint, Sub() Start.PD.PrintController = New Bilddruck()
                Dim g4 = Grid(f, "DaGr_Gruppe4")
                ' Group 4 matches the byGruppe set above; the row is added by hand and then
                ' clicked at column 1, row 0.
                g4.Rows.Add(2, "Seilspringen")
                Aufrufen(f, "DaGr_Gruppe_CellClick", g4, New DataGridViewCellEventArgs(1, 0))
                ' The two calls must give SL_1.txt and SL_2.txt, so the second print does not
                ' reuse the number of the first.
                Aufrufen(f, "btn_Startlisten_Drucken_Click", Nothing, EventArgs.Empty)
                Aufrufen(f, "btn_Startlisten_Drucken_Click", Nothing, EventArgs.Empty)
                ' The file names are sorted, so the output does not depend on the order in which
                ' GetFiles returns them.
                Console.WriteLine("DATEIEN: " & String.Join(",", Directory.GetFiles(Start.ProgVariablen.PfadStartlisten).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d)))

                Start.DefaultPrüfer_Startliste = "Prüfer Test"
                Dim s As New frm_StartlistenEingabe()
                s.Show()
                ' The grids of frm_StartlistenEingabe are reached as non-public instance
                ' properties.
                Dim Tabelle = Function(name As String) CType(s.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(s), DataGridView)
                Dim sl = Tabelle("DaGr_Startlisten")
                sl.Rows.Add("", 2, "", "", "")
                ' The current cell is set before the click event is raised, as a real user click
                ' would leave it.
                sl.CurrentCell = sl.Item(1, 0)
                Aufrufen(s, "DaGr_Startlisten_CellClick", sl, New DataGridViewCellEventArgs(1, 0))
                Dim er = Tabelle("DaGr_Erwerber")
                For z As Integer = 0 To er.RowCount - 1
                    ' Columns 0 and 6 are written for each row; the test expects one line per
                    ' record, pairing its index with "Nachname, Vorname".
                    Console.WriteLine("ZEILE: " & CStr(er(0, z).Value) & "|" & CStr(er(6, z).Value))
                Next
            End Sub

        ' Gruppenprüfkarte 2024 mit Anhang: elf Erwerber, also zwei Seiten; jeder steht einmal in der Prüfliste
        Szenarien("gruppenprüfkarte_anhang") =
            Sub(args)
                Zwei_Erwerber_anlegen()
                Start.DSA.akt_Jahr = 2024
                ' maxDimDaten 10 together with the ReDims gives eleven records, with indexes 0 to
                ' 10.
                Start.DSA.maxDimDaten = 10
                ReDim Start.Erwerber(10) : ReDim Start.Sportwerte(10) : ReDim Start.Bestellungen(10)
                Start.ProgVariablen.Pfade_setzen(args(0))
                Formulare_anlegen("Gruppenprüfkarte2024.jpg", "Gruppenprüfkarte2024_S2.jpg")
                Dim forms = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                ' The form is the default instance from My.Forms rather than a New one, and its
                ' Namen grid receives all eleven rows.
                Dim f = CType(forms.GetType().GetProperty("frm_Ausdrucke").GetValue(forms), frm_Ausdrucke)
                For ds As Integer = 0 To 10
                    Start.ClassDSA.Erwerber_Default_setzen(ds)
                    ' Sportwerte defaults are set before the Erwerber fields are overwritten;
                    ' every record gets age 31, byUrkunde 2 and bySchwimmnachweisOK 1.
                    Start.ClassDSA.Sportwerte_Default_setzen(ds, 9)
                    With Start.Erwerber(ds)
                        .Nachname = "Name" & ds : .byUrkunde = 2 : .bySchwimmnachweisOK = 1 : .flag_verbessern = False : .intAlter = 31
                    End With
                    Zeile_Namen(f, ds)
                Next
                Start.DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken = True
                ' The list starts empty, so the joined output shows only what this print added;
                ' the final "." marks the end and makes an empty list visible.
                Start.ClassDSA.mylistDS_Gruppenprüfliste = New List(Of Integer)
                Console.WriteLine("SEITEN: " & Seiten_drucken(AddressOf Start.ClassDSA.Prüfkarte_Gruppe_2024_drucken))
                ' The test expects 0 to 10, each once and in order.
                Console.WriteLine("ANHANG: " & String.Join(",", Start.ClassDSA.mylistDS_Gruppenprüfliste) & ".")
            End Sub
    End Sub

    ''' <summary>Leere Formularbilder im Formularordner (wie der Download).</summary>
    Private Shared Sub Formulare_anlegen(ParamArray namen As String())
        ' CreateDirectory does nothing when the folder already exists, so several calls can share
        ' one folder.
        Directory.CreateDirectory(Start.ProgVariablen.PfadFormulare)
        For Each name In namen
            Using bild As New Bitmap(20, 28)
                bild.Save(Start.ProgVariablen.PfadFormulare & name, Imaging.ImageFormat.Jpeg)
            End Using
        Next
    End Sub

    ''' <summary>Druckt auf eine Bitmap statt über den Spooler (PD.Print im Test).</summary>
    Private Class Bilddruck
        Inherits PrintController
        ''' <summary>
        ''' One bitmap serves every page of a print: OnStartPage creates a Graphics on it and puts
        ''' that Graphics into the event args through the non-public SetGraphics before the handlers
        ''' draw, so all pages land on the same bitmap.
        ''' </summary>
        Private ReadOnly bmp As New Bitmap(827, 1169)
        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            Dim g As Graphics = Graphics.FromImage(bmp)
            GetType(PrintPageEventArgs).GetMethod("SetGraphics", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(e, {g})
            Return g
        End Function
    End Class

    <Fact>
    Public Sub Gedruckte_Startliste_liest_die_Startlisteneingabe_ein()
        If Not Drucker_installiert() Then Return
        Dim aus = Starte(Nothing, "startliste_drucken_einlesen", NeuerOrdner())
        Assert.Contains("DATEIEN: SL_1.txt,SL_2.txt", aus)
        Assert.Contains("ZEILE: 1|Beispiel, Berta", aus)
        Assert.Contains("ZEILE: 0|Muster, Max", aus)
    End Sub

    <Fact>
    Public Sub Ausdrucke_vom_Start_listen_alle_Erwerber()
        Assert.Contains("NAMEN: 2", Starte(Nothing, "ausdrucke_vom_start"))
    End Sub

    <Fact>
    Public Sub Startnummern_ohne_gesperrte_Erwerber()
        Assert.Contains("SERIE: 1" & vbLf, Starte(Nothing, "startnummern_serie"))
    End Sub

    <Fact>
    Public Sub Prüfkarte_2024_druckt_auf_das_Formularbild_aus_dem_Datenordner()
        Zwei_Erwerber_anlegen()
        Start.DSA.akt_Jahr = 2024
        Start.DS = 0
        Start.Erwerber(0).strID_DOSB = ""
        Start.ProgVariablen.Pfade_setzen(NeuerOrdner())
        Directory.CreateDirectory(Start.ProgVariablen.PfadFormulare)
        ' The blank JPEG is first saved to memory and then written to disk as raw bytes with
        ' File.WriteAllBytes.
        Using bild As New Bitmap(20, 28), ms As New MemoryStream()
            bild.Save(ms, Imaging.ImageFormat.Jpeg)
            File.WriteAllBytes(Start.ProgVariablen.PfadFormulare & "Prüfkarte2024.jpg", ms.ToArray())   'wie der Download
        End Using
        Start.flag_PK_gedruckt = False

        ' One page is expected, and flag_PK_gedruckt, which was reset before, must then be set by
        ' the card.
        Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.Prüfkarte_2024_drucken))
        Assert.True(Start.flag_PK_gedruckt)
    End Sub

    <Fact>
    Public Sub Prüfkarten_drucken_Disziplin_ohne_Leistung()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        Start.Erwerber(0).strID_DOSB = ""
        ' Disziplin gewählt, Leistung noch nicht eingetragen
        Start.Sportwerte(0).Wert1 = "" : Start.Sportwerte(0).Wert2 = ""
        ' With flag_PK_auf_Original the 2016 and 2024 cards print with empty values; the 2017 card
        ' needs Prüfkarte2017.jpg, so it runs only after a fresh folder has received that file.
        Start.flag_PK_auf_Original = True
        Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.Prüfkarte_2016_drucken))
        Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.Prüfkarte_2024_drucken))

        Start.ProgVariablen.Pfade_setzen(NeuerOrdner())
        Formulare_anlegen("Prüfkarte2017.jpg")
        Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.Prüfkarte_2017_drucken))
    End Sub

    <Fact>
    Public Sub Gruppenprüfkarte_führt_jeden_Erwerber_einmal_im_Anhang()
        Dim aus = Starte(Nothing, "gruppenprüfkarte_anhang", NeuerOrdner())
        Assert.Contains("SEITEN: 2", aus)
        Assert.Contains("ANHANG: 0,1,2,3,4,5,6,7,8,9,10.", aus)
    End Sub

    <Fact>
    Public Sub Prüfkarte_Behinderte_setzt_flag_PK_gedruckt()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        ' Record 0 is marked as disabled with class "B I" before the 2017 disability card prints.
        Start.Erwerber(0).byBehindert = 1
        Start.Erwerber(0).BehinderungsKlasse = "B I"
        Start.flag_PK_gedruckt = False

        Dim Seiten = Seiten_drucken(AddressOf Start.ClassDSA.PrüfkarteBehinderte_2017_drucken)

        Assert.Equal(1, Seiten)
        Assert.True(Start.flag_PK_gedruckt)
    End Sub

    <Fact>
    Public Sub Prüfkarte_Behinderte_2018_mit_leerem_Wert_druckt_eine_Seite()
        ' Laufzettel-Karte: Disziplin eingetragen, Wert noch leer
        Zwei_Erwerber_anlegen()
        Start.DSA.akt_Jahr = 2018
        Start.flag_PK_auf_Original = True
        Start.DS = 0
        ' Besides the empty Wert1, slot 4 is emptied explicitly, so the card meets both a
        ' discipline without a value and an unused slot.
        Start.Sportwerte(0).Wert1 = "" : Start.Sportwerte(0).Disziplin4 = "" : Start.Sportwerte(0).Wert4 = ""

        Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.PrüfkarteBehinderte_2018_drucken))
    End Sub

    <Fact>
    Public Sub Laufzettel_quer_blanko_für_nächstes_Jahr_lässt_das_Jahr()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        Start.flag_blanko_Laufzettel = True
        Start.flag_nächstes_Jahr_drucken = True
        ' The printer check sits inside Try, so Finally still resets both flags on the early
        ' Return.
        Try
            If Not Drucker_installiert() Then Return
            Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.Drucken_Laufzettel_quer, True))
            ' The DSA year must still be 2017 after printing for the next year.
            Assert.Equal(2017, Start.DSA.akt_Jahr)
        Finally
            Start.flag_blanko_Laufzettel = False
            Start.flag_nächstes_Jahr_drucken = False
        End Try
    End Sub

    <Fact>
    Public Sub Seriendruck_Prüfkarte_hängt_Handler_an_und_stempelt_Datum()
        Zwei_Erwerber_anlegen()
        Dim f As New frm_Ausdrucke()
        Start.DS = 1
        Start.Erwerber(1).byBehindert = 1
        Start.Erwerber(1).dtPrüfkartegedruckt = Nothing
        Start.bySeriendruckDokumente = 2

        ' The test reads args(0) afterwards and expects Seriendruck_Handler_setzen to have written
        ' the document name "Prüfkarte" back into this array.
        Dim args As Object() = {"", False}
        Assert.True(CBool(Aufrufen(f, "Seriendruck_Handler_setzen", args)))
        Assert.Equal("Prüfkarte", CStr(args(0)))

        ' den angehängten Handler so aufrufen, wie PD es beim Druck tut
        Dim onPrintPage = GetType(PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance)
        Start.flag_PK_gedruckt = False
        ' Each page calls OnPrintPage through reflection, which runs the handler that
        ' Seriendruck_Handler_setzen attached.
        Dim Seiten = Seiten_drucken(Sub(s, e) onPrintPage.Invoke(Start.PD, {e}))
        ' The date is stamped after printing, and the handler is removed last.
        Aufrufen(f, "Seriendruck_Datum_setzen")
        Aufrufen(f, "DruckHandler_löschen")

        Assert.Equal(1, Seiten)
        Assert.True(Start.flag_PK_gedruckt)
        ' Only record 1, the current one, gets today's date; record 0 stays Nothing.
        Assert.Equal(Date.Today, Start.Erwerber(1).dtPrüfkartegedruckt)
        Assert.Equal(Nothing, Start.Erwerber(0).dtPrüfkartegedruckt)
    End Sub

    <Fact>
    Public Sub Urkunde_DSA_stempelt_Druckdatum()
        Zwei_Erwerber_anlegen()
        Start.DS = 1
        Start.Erwerber(1).dtUrkundegedruckt = Nothing
        Start.Urkundeneinstellung.Name = True
        Start.Urkundeneinstellung.Sportwerte_drucken = True
        Start.Urkundeneinstellung.Datum = True

        ' With name, sports values and date switched on, printing record 1 must stamp
        ' dtUrkundegedruckt with today's date for that record only.
        Dim Seiten = Seiten_drucken(AddressOf Start.ClassDSA.Drucken_Urkunde_DSA)

        Assert.Equal(1, Seiten)
        Assert.Equal(Date.Today, Start.Erwerber(1).dtUrkundegedruckt)
        Assert.Equal(Nothing, Start.Erwerber(0).dtUrkundegedruckt)
    End Sub

    <Fact>
    Public Sub Familienwertung_druckt_eine_Seite()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        Assert.Equal(1, Seiten_drucken(AddressOf Start.ClassDSA.Drucken_Familienwertung))
    End Sub

    <Fact>
    Public Sub Startliste_bricht_nach_vollem_Blatt_um_und_beginnt_danach_neu()
        Zwei_Erwerber_anlegen()
        Dim f As New frm_Ausdrucke()
        ' 30 rows with 1 and 0 alternating in the first column and the row number in the last; the
        ' test expects them to need two pages.
        For z As Integer = 1 To 30
            Grid(f, "DaGr_DisziplinDrucken").Rows.Add(z Mod 2, "B < 8,00", "S < 9,00", "G < 10,00", "000000", z)
        Next

        If Not Drucker_installiert() Then Return
        Dim h = Handler(f, "Drucken_SL_dreiVersuche")
        Assert.Equal(2, Seiten_drucken(h))
        ' Preview und Druck laufen nacheinander: der zweite Lauf beginnt wieder bei Zeile 0
        Assert.Equal(2, Seiten_drucken(h))
    End Sub

    <Fact>
    Public Sub Sammellaufzettel_druckt_die_gefilterten_Namen()
        Zwei_Erwerber_anlegen()
        Dim f As New frm_Ausdrucke()
        Zeile_Namen(f, 0)
        Zeile_Namen(f, 1)

        If Not Drucker_installiert() Then Return
        Dim h = Handler(f, "Sammellaufzettel_drucken")
        ' Printed in landscape and run twice; the second run must again give one page.
        Assert.Equal(1, Seiten_drucken(h, True))
        Assert.Equal(1, Seiten_drucken(h, True))
    End Sub

    <Fact>
    Public Sub Bedingungen_je_Gruppe_eine_Seite()
        Zwei_Erwerber_anlegen()
        ' Table 1 gets one discipline, 3000m Lauf in group 1, and a version label; four pages are
        ' expected, one per group, and the second run must give the same count.
        Start.maxDisziplinen(1) = 0
        Start.strSportDisziplin(1, 0) = "3000m Lauf"
        Start.byGruppe(1, 0) = 1
        Start.strVersionWertedateien(1) = "Test"
        Dim f As New frm_Ausdrucke()

        If Not Drucker_installiert() Then Return
        Dim h = Handler(f, "Druck_Bedingungen")
        Assert.Equal(4, Seiten_drucken(h, True))
        Assert.Equal(4, Seiten_drucken(h, True))
    End Sub

    <Fact>
    Public Sub Prüfdatum_zählt_Prüfungen_je_Tag_und_druckt_sie()
        Zwei_Erwerber_anlegen()
        ' Moving the second date of record 1 to 13.05. leaves three entries on 12.05. (record 0
        ' slots 1 and 2, record 1 slot 1) and one on 13.05., which are the counts asserted below.
        Start.Sportwerte(1).Abnahmedatum2 = "13.05."
        Dim f As New frm_Ausdrucke()

        Aufrufen(f, "DaGr_Prüfdatum_füllen")

        Dim dg = Grid(f, "DaGr_Prüfdatum")
        Assert.Equal(2, dg.RowCount)
        ' The date column holds 12 May of the DSA year 2017 in the short-date format of the
        ' current culture.
        Assert.Equal(New Date(2017, 5, 12).ToString("d"), CStr(dg(0, 0).Value))
        Assert.Equal(3, CInt(dg(1, 0).Value))
        Assert.Equal(1, CInt(dg(1, 1).Value))

        ' The click on row 0 comes before the print, which is expected to give one page.
        Aufrufen(f, "DaGr_Prüfdatum_CellClick", dg, New DataGridViewCellEventArgs(0, 0))
        If Not Drucker_installiert() Then Return
        Assert.Equal(1, Seiten_drucken(Handler(f, "Druck_Prüfdatum")))
    End Sub

    <Fact>
    Public Sub Namensfilter_männlich_führt_DSA_Teilnehmer_mit_Urkunde_4_und_BJS_Sieger_ohne_Schwimmnachweis()
        Zwei_Erwerber_anlegen()
        Start.Erwerber(0).byUrkunde = 4
        Dim f As New frm_Ausdrucke()
        ' Feld sets a non-public instance field of the form by its name.
        Dim Feld = Sub(name As String, wert As Object) GetType(frm_Ausdrucke).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, wert)
        Feld("GS", 1)
        Start.byFilterModus_Gruppe = 0
        ' Age class 10 is selected, the byAK that both records have, and one Sparte row is added
        ' to DaGr_Anzeige.
        f.byAKgewählt(10) = 1
        Grid(f, "DaGr_Anzeige").Rows.Add("", 0, "Leichtathletik")
        Try
            ' DSA, Teilnehmerurkunden, eine gewählte Sparte
            Feld("byFilterModus_Urkunden", CByte(0))
            Start.strFilterSparten = "Leichtathletik"
            Grid(f, "DaGr_Anzeige").Rows(0).Selected = True
            Aufrufen(f, "Filter_setzen")
            Assert.Equal(1, Grid(f, "DaGr_Namen").RowCount)

            ' BJS, Siegerurkunden, nicht Behinderte, alle Sparten
            Start.DSA.flag_DSA_Modus = False : Start.DSA.flag_BJS_Modus = True
            Start.Erwerber(0).byBJS_Urkunde = 1
            Feld("byFilterModus_Urkunden", CByte(1))
            ' The radio button is switched while flag_Intialisierung is True, the same guard used
            ' around form construction in the start scenario.
            Start.flag_Intialisierung = True
            Ctl(Of RadioButton)(f, "rdb_nicht_behinderteDS").Checked = True
            Start.flag_Intialisierung = False
            Start.strFilterSparten = "alle"
            Aufrufen(f, "Filter_setzen")
            Assert.Equal(1, Grid(f, "DaGr_Namen").RowCount)
        Finally
            ' Finally switches the BJS mode back off even when an assertion fails.
            Start.DSA.flag_BJS_Modus = False
        End Try
    End Sub

    <Fact>
    Public Sub Abschlussbericht_biColor_setzt_lange_Gruppe_fort_und_führt_die_Zahl_80()
        ' 59 Erwachsene mit dem 5. Abzeichen (mehr als eine Seite), einer mit dem 80.
        Zwei_Erwerber_anlegen()
        ' maxDimDaten 59 together with the ReDim gives 60 records; the stored byDSAsErw values 4
        ' and 79 stand for the 5th and the 80th badge named in the comment above.
        Start.DSA.maxDimDaten = 59
        ReDim Start.Erwerber(59)
        For i As Integer = 0 To 59
            With Start.Erwerber(i)
                ' The two-digit format gives the names N00 to N59.
                .Nachname = "N" & i.ToString("00") : .Vorname = "V" : .intAlter = 40
                .byUrkunde = 2 : .bySchwimmnachweisOK = 1 : .byDSAsErw = If(i = 59, 79, 4)
            End With
        Next
        Dim f As New frm_Ausdrucke()

        If Not Drucker_installiert() Then Return
        ' Two pages are expected; afterwards row 0 of DaGr_Namen must hold index 59, the single
        ' record in the group with the number 80.
        Assert.Equal(2, Seiten_drucken(Handler(f, "Druck_Abschlussbericht_biColor")))
        ' die zuletzt gedruckte Gruppe ist die mit Zahl 80
        Assert.Equal(59, CInt(Grid(f, "DaGr_Namen")(0, 0).Value))
    End Sub

    <Fact>
    Public Sub Kinder_Wertungskarte_druckt_eine_Seite()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        Dim f As New frm_Ausdrucke()
        ' This handler is a public method of the form, so AddressOf works without reflection.
        Assert.Equal(1, Seiten_drucken(AddressOf f.Drucken_DLV_Kinder_Wertungskarte))
    End Sub

    ''' <summary>Druckt eine Seite auf eine Bitmap (A4, mm) und gibt sie als PNG zurück.</summary>
    Private Shared Function Seite_als_Bild(handler As PrintPageEventHandler) As Byte()
        ' Returns PNG bytes instead of a Bitmap, so two pages can be compared with SequenceEqual;
        ' unlike the helper in Druck2Tests, the page is not cleared to white first.
        Using bmp As New Bitmap(827, 1169)
            Using g As Graphics = Graphics.FromImage(bmp)
                handler(Nothing, New PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New PageSettings()))
            End Using
            Using ms As New MemoryStream()
                bmp.Save(ms, Imaging.ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub Prüfkarten_Schwimmen_mit_gelöschtem_Prüfer_drucken_keinen_anderen_Prüfer()
        ' Prüfer CD abgenommen, dann gelöscht und gespeichert: die Liste ist AB, XY,
        ' der frei gewordene Platz hinter der Liste hält noch XY. Die Karte muss ohne diesen Rest
        ' gleich aussehen: kein fremder Prüfer bei Schwimmen, Stufe oder Schwimmnachweis.
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        ' Prüfer CD, used in all four slots, is in no list; maxPrüfer 1 makes slots 0 and 1 the
        ' list, with AB in slot 0.
        Start.flag_PK_auf_Original = True
        Start.DSA.flag_PK_als_Laufzettel = False
        Start.DSA.maxPrüfer = 1
        With Start.Erwerber(0)
            .bySchwimmnachweisOK = 1 : .intSchwimmnachweis_bis = 2030 : .Schwimmnachweis_Art = "" : .strID_DOSB = ""
        End With
        With Start.Sportwerte(0)
            .Disziplin1 = "Schwimmen 200m" : .Wert1 = "4:10" : .Prüfer1 = "CD"
            .Disziplin3 = "Schwimmen 25m" : .Wert3 = "30,5" : .byStufe3 = 2 : .Prüfer3 = "CD"
            .Prüfer2 = "CD" : .Disziplin4 = "" : .Wert4 = "" : .byStufe4 = 1 : .Prüfer4 = "CD"
        End With
        ' Four disability cards and the 2017 card each get the same check.
        Dim Karten As PrintPageEventHandler() = {
            AddressOf Start.ClassDSA.PrüfkarteBehinderte_2016_drucken, AddressOf Start.ClassDSA.PrüfkarteBehinderte_2018_drucken,
            AddressOf Start.ClassDSA.PrüfkarteBehinderte_2021_drucken, AddressOf Start.ClassDSA.PrüfkarteBehinderte_2024_drucken,
            AddressOf Start.ClassDSA.Prüfkarte_2017_drucken}
        Try
            For Each Karte In Karten
                ' Each pass fills slots 1 and 2 with XY again, since the previous pass cleared
                ' slot 2.
                For Each j In {2, 1}
                    Start.Prüfer(j).Kürzel = "XY" : Start.Prüfer(j).Name = "Xaver Ypsilon" : Start.Prüfer(j).Lizenz = "L-9"
                Next
                ' The first page still has the leftover XY in slot 2; slot 2 is then cleared, and
                ' the second page must be byte-identical. The method name identifies the card that
                ' fails.
                Dim mit_Rest = Seite_als_Bild(Karte)
                Start.Prüfer(2) = Nothing
                Assert.True(mit_Rest.SequenceEqual(Seite_als_Bild(Karte)), Karte.Method.Name)
            Next
        Finally
            ' Both slots are cleared at the end, so the XY entries do not reach later tests.
            Start.Prüfer(1) = Nothing : Start.Prüfer(2) = Nothing
        End Try
    End Sub

End Class
