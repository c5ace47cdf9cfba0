Imports System.Drawing.Printing
Imports DSA13_E1

''' <summary>
''' Brief / Rechnung der Dateneingabe (Drucken_Brief_Rechnung) und die Sportfest-Felder
''' (Startnummer). Jedes Szenario läuft in einem eigenen Prozess (Kindprozess).
''' </summary>
Public Class BriefTests

    ''' <summary>Zwei Erwerber mit Anschrift, der erste mit einem bestellten Abzeichen; Verein ohne Konto.</summary>
    Private Shared Sub Zwei_Erwerber_anlegen(ordner As String)
        ' maxDimDaten 1 is the upper bound used by the ReDim calls below, so records 0 and 1
        ' exist, and belegtDaten 2 counts both as filled.
        Start.DSA.maxDimDaten = 1
        Start.DSA.belegtDaten = 2
        Start.DSA.akt_Jahr = Now.Year
        Start.DSA.flag_DSA_Modus = True
        ' ReDim without Preserve replaces the arrays, so nothing from an earlier state of the
        ' globals survives.
        ReDim Start.Erwerber(1)
        ReDim Start.Sportwerte(1)
        ReDim Start.Bestellungen(1)
        For i As Integer = 0 To 1
            ' Defaults come first, so every field not set in the With block keeps the value
            ' Erwerber_Default_setzen gives it.
            Start.ClassDSA.Erwerber_Default_setzen(i)
            With Start.Erwerber(i)
                .Nachname = If(i = 0, "Adler", "Bauer")
                .Vorname = If(i = 0, "Anna", "Bernd")
                .Weg = "Weg " & i
                .Ort = "11111 Musterstadt"
                .intAlter = 30
                .byaktiv = 1
            End With
        Next
        ' Only record 0, the one Seite_Tinte prints, has an ordered badge, so the invoice has an
        ' article line to draw.
        Start.Bestellungen(0).AbzBronzeErw = True
        Start.Kundendaten.Organisation = "TV Musterstadt"
        ' An empty account number is the case Rechnung_druckt_ohne_Konto_des_Vereins covers:
        ' printing must finish without an exception.
        Start.Kundendaten.KontoNr = ""
        ' The paths end in "/" because file names are appended to them directly.
        Start.ProgVariablen.PfadDaten = ordner & "/"
        Start.ProgVariablen.PfadDSA_Jahr = ordner & "/"
        Start.ProgVariablen.PfadDaten_besteDisziplinen = ordner & "/besteDisziplinen.txt"   ' schreibt "zurück"
        Start.ProgVariablen.PfadDaten_alleDisziplinen = ordner & "/alleDisziplinen.txt"
    End Sub

    ''' <summary>Druckt die Seite für Erwerber(0) auf eine Bitmap und gibt die Zahl der dunklen Punkte zurück.</summary>
    Private Shared Function Seite_Tinte(f As frm_Dateneingabe) As Integer
        ' Counts pixels whose red channel is below 128 on a page cleared to white; the count only
        ' means something when compared with another page printed the same way.
        Dim Tinte As Integer = 0
        Using bmp As New Bitmap(827, 1169)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                ' Selects record 0 so that Drucken_Brief_Rechnung prints the page for Adler.
                Start.DS = 0
                ' The print handler is called directly with a PrintPageEventArgs wrapped around
                ' the bitmap's Graphics, so no printer or PrintDocument is involved; the first
                ' rectangle is the margin area and the second is the page.
                f.Drucken_Brief_Rechnung(Nothing, New PrintPageEventArgs(g, New Rectangle(0, 0, 780, 1100), New Rectangle(0, 0, 827, 1169), New PageSettings()))
            End Using
            ' Pixels are read only after the Graphics has been disposed, so all drawing is already
            ' in the bitmap.
            For y As Integer = 0 To bmp.Height - 1
                For x As Integer = 0 To bmp.Width - 1
                    ' Only red is tested: a pure blue pixel (0,0,255) counts as ink, but a pure
                    ' yellow one (255,255,0) does not.
                    If bmp.GetPixel(x, y).R < 128 Then Tinte += 1
                Next
            Next
        End Using
        Return Tinte
    End Function

    ''' <summary>
    ''' Each entry maps a scenario name to a lambda; the Fact methods below pass that name to
    ''' Starte, and args(0) is the folder from NeuerOrdner.
    ''' </summary>
    Public Shared Sub Szenarien_eintragen()

        ' Brief ohne Teile, Brief mit Textbaustein 1, Rechnung: je eine Seite
        Szenarien("brief_seiten") =
            Sub(args)
                Zwei_Erwerber_anlegen(args(0))
                Dim f As New frm_Dateneingabe()
                ' The same form is printed three times, and each control change stays in effect,
                ' so the three numbers compare a plain letter, a letter with a text block and an
                ' invoice, in that order.
                Console.WriteLine("BRIEF: " & Seite_Tinte(f))
                Ctl(Of CheckBox)(f, "chk_Brief_text1").Checked = True
                Ctl(Of TextBox)(f, "tb_Brief_Text1").Text = "Wir laden zum Sportfest ein." & vbCrLf & "Beginn 10 Uhr."
                Console.WriteLine("BRIEF_TEXT: " & Seite_Tinte(f))
                ' chk_Brief_text1 is not unchecked before this, so the invoice is printed with the
                ' text block still selected.
                Ctl(Of RadioButton)(f, "rdb_Brief_Rechnung").Checked = True
                Console.WriteLine("RECHNUNG: " & Seite_Tinte(f))
            End Sub

        ' Sportfest: Startnummern (Hauptmenü); Startnummer 7 für Adler, dann noch einmal für Bauer
        ' (die Handler, die das Verlassen der Felder auslöst, direkt: Fokus ist unter Xvfb nicht verlässlich)
        Szenarien("sportfest_startnummer") =
            Sub(args)
                Zwei_Erwerber_anlegen(args(0))
                Start.flag_Sportfestmodus_Startnummern = True
                Dim f As New frm_Dateneingabe()
                Dim StartNr = Ctl(Of TextBox)(f, "tb_StartNr")
                For ds As Integer = 0 To 1
                    ' Datensatz_setzen loads the selected record into the form, so the start
                    ' number is entered after it, as a user would edit a loaded record.
                    Start.DS = ds
                    f.Datensatz_setzen()
                    StartNr.Text = "7"
                    ' Record 0 keeps 7; for record 1 the same 7 leads to "Die Startnummer 7 ist
                    ' schon vergeben", and its intStNr stays 0, as the test asserts.
                    Aufrufen(f, "tb_StartNr_Validating", StartNr, New System.ComponentModel.CancelEventArgs())
                    Console.WriteLine("STARTNR" & ds & ": " & Start.Erwerber(ds).intStNr)
                Next
                ' Riege 2 für Bauer; "zurück" speichert, der nächste Start liest die Riegen aus der Riegendatei
                Dim Riege = Ctl(Of TextBox)(f, "tb_Riege")
                ' Start.DS is still 1 after the loop, so this Riege is entered for Bauer.
                Riege.Text = "2"
                Aufrufen(f, "tb_Riege_Leave", Riege, EventArgs.Empty)
                Aufrufen(f, "btn_zurück_Click", Nothing, EventArgs.Empty)
                ' RIEGE1 is printed only after the reload, so it shows what btn_zurück_Click wrote
                ' to the file.
                Start.ClassDSA.Riegen_einlesen()
                Console.WriteLine("RIEGE1: " & Start.Erwerber(1).intRiege)
            End Sub

        ' Neuer Datensatz mit Startnummer und Riege: die vergebene 7 wird abgewiesen, 11 und 2 sind nach "zurück" gespeichert
        Szenarien("sportfest_neu") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(3, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                ' Adler already holds start number 7, so the first attempt below collides with it.
                Start.Erwerber(0).intStNr = 7
                Start.flag_Sportfestmodus_Startnummern = True
                Start.flag_Sportfestmodus_Riegen = True
                Dim f As New frm_Dateneingabe()
                ' flag_Intialisierung is true only around the click on btn_NeuerDatensatz_Click,
                ' and it is false again before any field is typed.
                Start.flag_Intialisierung = True
                Aufrufen(f, "btn_NeuerDatensatz_Click", Nothing, EventArgs.Empty)
                Start.flag_Intialisierung = False
                Ctl(Of TextBox)(f, "tb_Nachname").Text = "Bauer"
                Ctl(Of TextBox)(f, "tb_Geburtstag").Text = "15.05.1990"
                Ctl(Of TextBox)(f, "tb_Riege").Text = "2"
                ' The order matters: with 7, saving is refused and flag_Neueingabe stays True;
                ' with 11, saving succeeds and the flag becomes False, giving both lines the test
                ' looks for.
                For Each Nr In {"7", "11"}
                    Ctl(Of TextBox)(f, "tb_StartNr").Text = Nr
                    Aufrufen(f, "btn_Neueingabe_speichern_Click", Nothing, EventArgs.Empty)
                    Console.WriteLine("NEUEINGABE: " & Start.flag_Neueingabe)
                Next
                Aufrufen(f, "btn_zurück_Click", Nothing, EventArgs.Empty)
                ' Both files are read back after "zurück", so record 1 shows what reached disk:
                ' Bauer, 11 and Riege 2.
                Start.ClassDSA.Erwerber_einlesen(args(0) & "/")
                Start.ClassDSA.Riegen_einlesen()
                Console.WriteLine("NEU: " & Start.Erwerber(1).Nachname & "|" & Start.Erwerber(1).intStNr & "|" & Start.Erwerber(1).intRiege)
            End Sub
    End Sub

    ''' <summary>
    ''' Returns the integer after the first output line that starts with name plus ": ", e.g.
    ''' "BRIEF: 5321" gives 5321. "BRIEF" does not match "BRIEF_TEXT: …" because the colon must
    ''' follow the name directly. Trim removes the carriage return left by splitting on vbLf, and a
    ''' missing line or a non-number throws.
    ''' </summary>
    Private Shared Function Wert(aus As String, name As String) As Integer
        Dim z = aus.Split(CChar(vbLf)).First(Function(s) s.StartsWith(name & ": "))
        Return CInt(z.Substring(name.Length + 2).Trim())
    End Function

    <Fact>
    Public Sub Rechnung_druckt_ohne_Konto_des_Vereins()
        ' Nothing passes no extra environment variables, unlike Umgebung in DatenTests.
        Dim aus = Starte(Nothing, "brief_seiten", NeuerOrdner())
        Assert.Contains("RECHNUNG: ", aus)
        Assert.DoesNotContain("Exception", aus)
    End Sub

    <Fact>
    Public Sub Brief_druckt_Textbaustein_statt_Artikeltabelle()
        Dim aus = Starte(Nothing, "brief_seiten", NeuerOrdner())
        ' der Textbaustein kommt dazu; die Rechnung hat Überschrift, Artikel und Summe mehr
        Assert.True(Wert(aus, "BRIEF_TEXT") > Wert(aus, "BRIEF"), aus)
        ' Both comparisons are relative to the plain letter, so no fixed pixel count is assumed.
        Assert.True(Wert(aus, "RECHNUNG") > Wert(aus, "BRIEF"), aus)
    End Sub

    <Fact>
    Public Sub Sportfest_Startnummer_doppelt_abgewiesen_und_Riege_gespeichert()
        Dim aus = Starte(Nothing, "sportfest_startnummer", NeuerOrdner())
        Assert.Contains("STARTNR0: 7", aus)
        Assert.Contains("Die Startnummer 7 ist schon vergeben", aus)
        ' 0 shows that the second 7 was refused and Bauer's start number was left unchanged.
        Assert.Contains("STARTNR1: 0", aus)
        Assert.Contains("RIEGE1: 2", aus)
    End Sub

    <Fact>
    Public Sub Sportfest_neuer_Datensatz_speichert_Startnummer_und_Riege()
        Dim aus = Starte(Nothing, "sportfest_neu", NeuerOrdner())
        Assert.Contains("Die Startnummer 7 ist schon vergeben", aus)
        ' Both flag values must appear: True after the refused 7 and False after the saved 11.
        Assert.Contains("NEUEINGABE: True", aus)
        Assert.Contains("NEUEINGABE: False", aus)
        Assert.Contains("NEU: Bauer|11|2", aus)
    End Sub

End Class
