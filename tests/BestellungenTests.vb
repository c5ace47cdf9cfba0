Imports System.Net
Imports DSA13_E1

''' <summary>
''' Bestellungen: Summe aus Artikeln und Preisen mit den Kostenfrei-Regeln, Abzeichen zur Urkunde,
''' Kostennote als PDF, Preisliste, Download vom (lokalen) Web-Server.
''' </summary>
<Collection("Start-Daten")>
Public Class BestellungenTests

    ''' <summary>Erwerber 0: Mitglied, 40 Jahre, Bronze, 5. Prüfung; Erwerber 1: Jugend, 12 Jahre, Gold.</summary>
    Private Shared Sub Zwei_Erwerber_anlegen()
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
            .Urkunde_Erw = 3 : .Urkunde_Jug = 1.25 : .AbzBrSiGo = 1
            .BandschnalleBrSiGo = 3 : .AbzBicolor = 3 : .BandschnalleBicolor = 4
        End With
        ReDim Start.Erwerber(1)
        ReDim Start.Sportwerte(1)
        ReDim Start.Bestellungen(1)
        With Start.Erwerber(0)
            .Nachname = "Muster" : .Vorname = "Max" : .AK = "40-44" : .byAK = 10 : .intAlter = 40
            .byUrkunde = 1 : .byDSAsErw = 4 : .Sparte = "Leichtathletik"
        End With
        With Start.Erwerber(1)
            .Nachname = "Klein" : .Vorname = "Lena" : .AK = "12-13" : .byAK = 3 : .intAlter = 12
            .byUrkunde = 3 : .Sparte = "Turnen"
        End With
    End Sub

    Private Shared Function Summe(f As frm_Bestellungen, ds As Integer) As Double
        f.GesamtBestellsumme_DS_berechnen(ds)
        Return Start.Bestellungen(ds).Bestellsumme
    End Function

    <Fact>
    Public Sub Artikel_angeklickt_ergeben_Bestellsumme_mit_Vereinspauschale()
        Zwei_Erwerber_anlegen()
        Start.DS = 0
        Using f As New frm_Bestellungen
            f.Bestellungen_gespeichert_setzen()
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
    Public Sub Mitglieder_und_Jugend_kostenfrei_nur_Bandschnalle_und_bicolor_kosten()
        Zwei_Erwerber_anlegen()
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
            f.Bestellungen_Urkunden_setzen(0)
            f.Bestellungen_Abzeichen_setzen(0)
            f.Bestellungen_Urkunden_setzen(1)
            f.Bestellungen_Abzeichen_setzen(1)
            Assert.True(Start.Bestellungen(0).Urkunde_Erw)
            Assert.True(Start.Bestellungen(0).AbzBronzeErw)
            Assert.True(Start.Bestellungen(0).AbzBiColor5)
            Assert.True(Start.Bestellungen(1).Urkunde_Jug)
            Assert.False(Start.Bestellungen(1).AbzGoldJug)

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
        Assert.Equal("Karla Kasse", doc.Info.Author)
        Dim strText As String = PDF_Text(doc)
        Assert.Contains("Kostenträger:  TV Musterstadt", strText)
        ' Bronze-Urkunde 3 + Abzeichen 1 + Bandschnalle 3 (Jugend-Gold 1,25)
        Assert.Contains("Gesamtsumme =  8,25 €", strText)
    End Sub

    ''' <summary>Die Inhalte der ersten Seite (die Ersatzschriften schreiben den Text WinAnsi-kodiert).</summary>
    Private Shared Function PDF_Text(doc As PdfSharp.Pdf.PdfDocument) As String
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
        Start.Preise = New Start.Preise1
        Start.ClassDSA.Preise_einlesen(ordner, "Preise.txt")
        Assert.Equal(3.0, Start.Preise.Urkunde_Erw, 2)
        Assert.Equal(4.0, Start.Preise.BandschnalleBicolor, 2)
        Start.Preise.Urkunde_Erw = 3.5
        Start.ClassDSA.Preise_speichern(ordner, "Preise.txt")
        Start.Preise = New Start.Preise1
        Start.ClassDSA.Preise_einlesen(ordner, "Preise.txt")
        Assert.Equal(3.5, Start.Preise.Urkunde_Erw, 2)
        Assert.Equal(1.25, Start.Preise.Urkunde_Jug, 2)
    End Sub

    <Fact>
    Public Sub KSB_Liste_wird_vom_lokalen_Web_Server_geladen_und_gelesen()
        Dim Port As Integer = 18000 + New Random().Next(1000)
        Dim Server As New HttpListener
        Server.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Server.Start()
        Dim Anfrage As String = ""
        Dim Bedienen = System.Threading.Tasks.Task.Run(
            Sub()
                Dim ctx = Server.GetContext()
                Anfrage = ctx.Request.Url.AbsolutePath
                Dim Inhalt = System.Text.Encoding.UTF8.GetBytes("01 KSB Ammerland" & vbLf & "20 SSB Hannover" & vbLf)
                ctx.Response.OutputStream.Write(Inhalt, 0, Inhalt.Length)
                ctx.Response.Close()
            End Sub)
        Dim alteWebsite = Start.ProgVariablen.WebSiteDSA
        Dim alteDaten = Start.ProgVariablen.PfadDaten
        Try
            Start.ProgVariablen.WebSiteDSA = "http://127.0.0.1:" & Port
            Start.ProgVariablen.PfadDaten = NeuerOrdner() & "/"
            Directory.CreateDirectory(Start.ProgVariablen.PfadDaten & "KSBs")
            Start.flag_Internet_ok = True
            Start.LSBNr = 1
            Start.ClassDSA.KSBSSB_einlesen()
            Bedienen.Wait(10000)
            Assert.Equal("/Formulare/1_A.txt", Anfrage)
            Assert.True(File.Exists(Start.ProgVariablen.PfadDaten & "KSBs/1_A.txt"))
            Assert.Equal("20 SSB Hannover", Start.strKSBSSB(1))
        Finally
            Server.Stop()
            Start.ProgVariablen.WebSiteDSA = alteWebsite
            Start.ProgVariablen.PfadDaten = alteDaten
        End Try
    End Sub

End Class
