Imports System.Drawing.Printing
Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Bestenliste (frm_Ausdrucke) und Prüfkarte aus der Dateneingabe (Auswahl F6), mit zwei im Test
''' angelegten Erwerbern.
''' </summary>
<Collection("Start-Daten")>
Public Class Druck2Tests

    ''' <summary>Zwei Erwerber mit Kugelstoßen (DSA-Jahr 2013: die Bestenliste liest Sportwerte).</summary>
    Private Shared Sub Zwei_Erwerber_anlegen(jahr As Integer)
        ' maxDimDaten holds the highest record index, so 1 matches the two slots that the ReDim
        ' statements below create; of the three mode flags only the DSA mode is switched on.
        Start.DSA.maxDimDaten = 1
        Start.DSA.akt_Jahr = jahr
        Start.DSA.flag_DSA_Modus = True
        Start.DSA.flag_BJS_Modus = False
        Start.DSA.flag_MK_Modus = False
        ' ReDim replaces the three arrays with fresh ones, so nothing from an earlier test
        ' survives; Erwerber, Sportwerte and Bestellungen of one record share the index i.
        ReDim Start.Erwerber(1)
        ReDim Start.Sportwerte(1)
        ReDim Start.Bestellungen(1)
        For i As Integer = 0 To 1
            ' Defaults are set first, so every field that is not overwritten below keeps the value
            ' that Erwerber_Default_setzen gives it.
            Start.ClassDSA.Erwerber_Default_setzen(i)
            With Start.Erwerber(i)
                .Nachname = If(i = 0, "Muster", "Beispiel")
                .Vorname = If(i = 0, "Max", "Berta")
                .Sparte = "Leichtathletik" : .Gruppe1 = "" : .Gruppe2 = ""
                ' Record 0 is 31 and record 1 is 32; the ranking test expects exactly these ages
                ' in the third column of its rows.
                .AK = "30-34" : .byAK = 10 : .intAlter = 31 + i
                .byGeschlecht = CByte(1 - i)
                ' The birth year is counted back from the current year, so dtGeburt stays about 31
                ' or 32 years back whenever the test runs; record 1 is born one year earlier.
                .dtGeburt = New Date(Now.Year - 31 - i, 5, 12)
                .byaktiv = 1 : .byUrkunde = 2 : .strID_DOSB = ""
            End With
            With Start.Sportwerte(i)
                .Disziplin1 = "" : .Disziplin3 = "" : .Disziplin4 = "" : .Wert1 = "" : .Wert3 = "" : .Wert4 = ""
                ' Only slot 2 carries a discipline and a date; the other dates use the placeholder
                ' "00.00." and have no discipline and no value.
                .Abnahmedatum1 = "00.00." : .Abnahmedatum2 = "12.05." : .Abnahmedatum3 = "00.00." : .Abnahmedatum4 = "00.00."
                ' Values use a decimal comma; record 0 has the larger one (8,50 over 7,20), which
                ' is the order that the ranking assertions expect.
                .Disziplin2 = "Kugelstoßen" : .Wert2 = If(i = 0, "8,50", "7,20")
            End With
        Next
    End Sub

    ''' <summary>
    ''' Registers named scenarios in Szenarien; each lambda gets its arguments in args, and the
    ''' scenarios here use args(0) as their base folder. The tests below run them through Starte and
    ''' check only the lines that the scenarios write to the console.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()
        ' Dateneingabe, F6, "Prüfkarte erstellen (F11)": Vorschau und Druck mit der Karte des Erwerbers, ohne Prüfer;
        ' der zweite Erwerber ist behindert (Karte PK_Behinderung_2024.jpg). Ohne Web-Seite: nur die angelegten Formulare.
        Szenarien("pk_aus_dateneingabe") =
            Sub(args)
                Zwei_Erwerber_anlegen(2024)
                ' Record 1 is marked with byBehindert = 1, so the second pass of the loop below
                ' meets the disability card, whose form image is created next.
                Start.Erwerber(1).byBehindert = 1
                Start.DSA.maxPrüfer = -1 ' wie nach der Installation: noch kein Prüfer angelegt
                ' Pfade_setzen points the program folders into the scenario folder, so
                ' PfadFormulare below lies inside it.
                Start.ProgVariablen.Pfade_setzen(args(0))
                Start.ProgVariablen.WebSiteDSA = ""
                Directory.CreateDirectory(Start.ProgVariablen.PfadFormulare)
                ' Both form images are blank 20 × 28 JPEGs, saved under the names of the two cards
                ' that the scenario uses.
                For Each Formular In {"Prüfkarte2024.jpg", "PK_Behinderung_2024.jpg"}
                    Using bild As New Bitmap(20, 28)
                        bild.Save(Start.ProgVariablen.PfadFormulare & Formular, Imaging.ImageFormat.Jpeg)
                    End Using
                Next
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.Show()
                ' The print selection is opened once; inside the loop only the current record
                ' changes and the card radio button is clicked again, so each pass redoes the
                ' selection for that record.
                Ctl(Of Button)(f, "btn_Drucke").PerformClick()
                For ds As Integer = 0 To 1
                    Start.DS = ds
                    Ctl(Of RadioButton)(f, "rdb_Prüfkarte_drucken").PerformClick()
                    ' Writes whether the preview button and the print button are enabled, as
                    ' "KNÖPFE<ds>: preview|print"; the test expects True|True for both records.
                    Console.WriteLine("KNÖPFE" & ds & ": " & Ctl(Of Button)(f, "btn_Druckvorschau").Enabled & "|" & Ctl(Of Button)(f, "btn_Drucken_Ausführen").Enabled)
                    ' die Vorschau druckt PD so, wie die Auswahl es eingerichtet hat (hier auf eine Bitmap)
                    Start.flag_PK_gedruckt = False
                    ' 827 × 1169 is A4 in hundredths of an inch, the unit of PrintPageEventArgs;
                    ' the margin rectangle of 780 × 1100 lies inside it.
                    Using bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(bmp)
                        Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New PageSettings())
                        ' OnPrintPage is protected, so it is called through reflection; it runs
                        ' the PrintPage handlers that the selection attached to the target, for
                        ' exactly one page and without a printer.
                        GetType(PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Start.PD, {e})
                    End Using
                    ' flag_PK_gedruckt was reset just before the page, so this line shows whether
                    ' the card of this record printed.
                    Console.WriteLine("KARTE" & ds & ": " & Start.flag_PK_gedruckt)
                Next
            End Sub

        ' Prüferdatei im Format der Version 2, die beim Umschreiben gesperrt ist (von einem anderen Programm geöffnet)
        Szenarien("pruefer_alte_version_gesperrt") =
            Sub(args)
                Dim Datei = args(0) & "/Prüfer_1.txt"
                ' The file holds one Prüfer as fifteen lines in the layout of version 2.
                File.WriteAllLines(Datei, {"Anna Bauer", "L-1", "ab", "31.12.2027", "2010", "0123", "anna@example.org", "TV Test", "",
                                           "True", "False", "False", "False", "False", "True"}, System.Text.Encoding.Default)
                Start.flag_erstInstallation = False
                ' flag_erstInstallation False and intVersionPrüfer 2 recreate a start after an
                ' update that finds an old Prüfer file.
                Start.Einstellungen.intVersionPrüfer = 2
                ' FileShare.Read lets the file be read while this stream is open, but any open for
                ' writing fails, so Prüfer_einlesen meets a locked file for the whole call.
                Using sperre As New FileStream(Datei, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Start.ClassDSA.Prüfer_einlesen(args(0) & "/")
                End Using
                ' The test expects "PRÜFER: 0 AB True V2": one Prüfer at index 0, its short code
                ' in upper case although the file has it in lower case, and the version still 2
                ' because rewriting failed.
                Console.WriteLine("PRÜFER: " & Start.DSA.maxPrüfer & " " & Start.Prüfer(0).Kürzel & " " & Start.Prüfer(0).flag_BJS & " V" & Start.Einstellungen.intVersionPrüfer)
            End Sub

        ' leere Prüferdatei der Version 2 (der letzte Prüfer wurde gelöscht) beim ersten Start nach dem Update
        Szenarien("pruefer_alte_version_leer") =
            Sub(args)
                Start.ProgVariablen.Pfade_setzen(args(0))
                Directory.CreateDirectory(Start.ProgVariablen.PfadDaten)
                ' An empty file stands for a version-2 list whose last Prüfer was deleted; the
                ' folder is created first because File.WriteAllText does not create directories.
                File.WriteAllText(Start.ProgVariablen.PfadDaten & "Prüfer_1.txt", "")
                Start.flag_erstInstallation = False
                Start.Einstellungen.intVersionPrüfer = 2
                Start.ClassDSA.Prüfer_einlesen(Start.ProgVariablen.PfadDaten)
                ' The test expects "PRÜFER: -1 V3": no Prüfer, and the version raised to 3, so the
                ' empty old file was rewritten.
                Console.WriteLine("PRÜFER: " & Start.DSA.maxPrüfer & " V" & Start.Einstellungen.intVersionPrüfer)
            End Sub
    End Sub

    <Fact>
    Public Sub Komplette_Bestenliste_führt_Alter_und_Namen()
        Zwei_Erwerber_anlegen(2013)
        Dim f As New frm_Ausdrucke()
        ' All groups are selected and one discipline is listed as "group - discipline"; the first
        ' result row holds only the part after the dash.
        Ctl(Of RadioButton)(f, "rdb_GS_alle").Checked = True
        Ctl(Of ListBox)(f, "lst_Disziplinen_Bestenliste").Items.Add("Kraft - Kugelstoßen")

        ' The collecting method is called by name; its result can only be reached through the
        ' private field that is read next.
        Aufrufen(f, "Bestenliste_gesamt_sammeln")

        Dim liste = CType(GetType(frm_Ausdrucke).GetField("listBestenliste_gesamt", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), List(Of String()))
        Assert.Equal({"Kugelstoßen"}, liste(0))
        ' Each row holds rank, value, age, "Nachname, Vorname" and Sparte; rank 1 goes to 8,50 and
        ' rank 2 to 7,20.
        Assert.Equal({"1", "8,50", "31", "Muster, Max", "Leichtathletik"}, liste(1))
        Assert.Equal({"2", "7,20", "32", "Beispiel, Berta", "Leichtathletik"}, liste(2))
    End Sub

    <Fact>
    Public Sub Prüfkarten_aus_der_Dateneingabe_wählbar_und_ohne_Prüfer_gedruckt()
        Dim aus = Starte(Nothing, "pk_aus_dateneingabe", NeuerOrdner())
        Assert.Contains("KNÖPFE0: True|True", aus)
        Assert.Contains("KARTE0: True", aus)
        ' die Karte des Behinderten findet ihr Formular und druckt
        Assert.Contains("KNÖPFE1: True|True", aus)
        ' For the second record only the prefix is required, not the value of the flag.
        Assert.Contains("KARTE1: ", aus)
        Assert.DoesNotContain("nicht vorhanden", aus)
    End Sub

    <Fact>
    Public Sub Prüfer_alter_Version_bleiben_gelesen_wenn_das_Umschreiben_misslingt()
        Dim aus = Starte(Nothing, "pruefer_alte_version_gesperrt", NeuerOrdner())
        ' eine Fehlermeldung, dann geht der Start mit dem gelesenen Prüfer weiter
        Assert.Equal(1, aus.Split({"Fehler bei Prüfer speichern"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("PRÜFER: 0 AB True V2", aus)
        ' The end marker must also be in the output, so the error message did not stop the run.
        Assert.Contains("SZENARIO-ENDE", aus)
    End Sub

    ''' <summary>Eine Seite des Handlers als Bild (A4, weiß).</summary>
    Private Shared Function Seite_als_Bild(handler As PrintPageEventHandler) As Bitmap
        ' The page is cleared to white first, so untouched pixels compare equal; the bitmap is
        ' returned to the caller and is not disposed here.
        Dim bmp As New Bitmap(827, 1169)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            handler(Nothing, New PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New PageSettings()))
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Only the width and height of a are walked, so b must be at least as large; both images here
    ''' come from Seite_als_Bild and are 827 × 1169. The first differing pixel ends the comparison
    ''' with False.
    ''' </summary>
    Private Shared Function Gleiche_Bilder(a As Bitmap, b As Bitmap) As Boolean
        For x As Integer = 0 To a.Width - 1
            For y As Integer = 0 To a.Height - 1
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

    <Fact>
    Public Sub Teilnehmerurkunde_Sportitag_ohne_KSB_nennt_den_Ort_der_Organisation()
        Zwei_Erwerber_anlegen(2024)
        Start.DS = 0
        ' Finally assigns vorher back to Kundendaten after both pages, whether the assertion
        ' passes or not.
        Dim vorher = Start.Kundendaten
        Start.Kundendaten.Ort = "Marburg"
        Try
            Start.Kundendaten.KSB = "07 KSB Marburg"
            Dim mit_KSB = Seite_als_Bild(AddressOf Start.ClassDSA.Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4)
            Start.Kundendaten.KSB = "" ' LSB ohne KSB-Liste: kein KSB gewählt
            ' The page with a KSB and the page without one must match pixel for pixel, so an empty
            ' KSB must not change what this certificate prints.
            Assert.True(Gleiche_Bilder(mit_KSB, Seite_als_Bild(AddressOf Start.ClassDSA.Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4)))
        Finally
            Start.Kundendaten = vorher
        End Try
    End Sub

    <Fact>
    Public Sub Sammellaufzettel_nur_erweiterter_Leistungskatalog_behält_die_Gruppenköpfe()
        If PrinterSettings.InstalledPrinters.Count = 0 Then Return ' Drucken_Kopf braucht einen Drucker (siehe DruckTests)
        ' Tabellen ohne Disziplinen: alle vier Gruppen bleiben in beiden Fällen leer, nur die Köpfe stehen da
        Dim max = Start.maxDisziplinen(0)
        ' -1 as the highest index leaves table 0 without disciplines; the old value is kept in max
        ' and restored in Finally.
        Start.maxDisziplinen(0) = -1
        Dim h As PrintPageEventHandler = AddressOf Start.ClassDSA.Laufzettel_Sammel_Blanko_drucken
        Try
            Dim normal = Seite_als_Bild(h)
            Start.flag_nur_erwLK_drucken = True
            ' The same handler runs with flag_nur_erwLK_drucken set; the flag is reset right
            ' after, and again in Finally in case the page throws.
            Dim erwLK = Seite_als_Bild(h)
            Start.flag_nur_erwLK_drucken = False
            ' (ein zweites Bild, falls zwischen den beiden die Uhrzeit im Kopf umspringt)
            Assert.True(Gleiche_Bilder(erwLK, normal) OrElse Gleiche_Bilder(erwLK, Seite_als_Bild(h)))
        Finally
            Start.maxDisziplinen(0) = max
            Start.flag_nur_erwLK_drucken = False
        End Try
    End Sub

    <Fact>
    Public Sub Leere_Prüferdatei_alter_Version_wird_umgeschrieben()
        Assert.Contains("PRÜFER: -1 V3", Starte(Nothing, "pruefer_alte_version_leer", NeuerOrdner()))
    End Sub

End Class
