Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Die Formulare Login, Freischaltung, Druckerkalibrierung, Prüfer und Sperren, bedient wie vom
''' Nutzer (Klick auf die Schalter), mit den Daten in einem eigenen Datenordner.
''' </summary>
<Collection("Start-Daten")>
Public Class FormularTests

    ''' <summary>
    ''' Each test gets its own empty temp folder ending in a separator, because xUnit creates a new
    ''' instance for every test.
    ''' </summary>
    Private ReadOnly Pfad As String

    Public Sub New()
        Pfad = Path.Combine(Path.GetTempPath(), "DSA13_Formulare_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Pfad)
        ' Data and year paths both point at this folder, so the assertions can see every file the
        ' forms write.
        Start.ProgVariablen.PfadDaten = Pfad
        Start.ProgVariablen.PfadDSA_Jahr = Pfad
        ' The shared Start state outlives single tests, so this flag is reset in each constructor.
        Start.flag_erstInstallation = False
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        ' Find with True also searches nested containers. Index 0 throws if no control has that
        ' name.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Klick wie vom Nutzer, auch wenn das Formular nicht angezeigt wird.</summary>
    Private Shared Sub Klicken(f As Form, name As String)
        ' The protected OnClick is called through reflection, so the Click handlers run just as on
        ' a real click.
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(Ctl(Of Button)(f, name), {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Login_nimmt_gespeicherten_Nutzer_an_und_weist_falsches_Passwort_ab()
        Start.Einstellungen.LogIn = True
        Start.strLoginNutzer = ""
        Start.flag_Supernutzer = False
        ' Each line of the login file holds a name and a password separated by a semicolon.
        File.WriteAllLines(Pfad & "LoginNutzer.txt", {"ADMIN;geheim", "KASSE;1234"})
        Using f As New frm_LogIn
            f.Show()
            Ctl(Of TextBox)(f, "tb_LoginName").Text = "KASSE"
            ' The password belongs to another stored user, so the login is rejected:
            ' strLoginNutzer stays empty and the form stays open.
            Ctl(Of TextBox)(f, "tb_Passwort").Text = "4321"
            Klicken(f, "btn_Anmelden")
            Assert.Equal("", Start.strLoginNutzer)
            Assert.True(f.Visible)

            Ctl(Of TextBox)(f, "tb_Passwort").Text = "1234"
            Klicken(f, "btn_Anmelden")
            Assert.Equal("KASSE", Start.strLoginNutzer)
            Assert.False(Start.flag_Supernutzer)
            ' A successful login records the user at index maxLogin of LoginDaten and hides the
            ' form.
            Assert.Equal("KASSE", Start.LoginDaten(Start.maxLogin).Nutzer)
            Assert.False(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Freischaltung_nimmt_keinen_Code_an_und_bleibt_DEMO()
        Start.flag_Vollversion = False
        Start.flag_PlusVersion = False
        Using f As New frm_Freischaltung
            Ctl(Of TextBox)(f, "tb_RegNr").Text = "4711-0815-AFFE"
            Klicken(f, "btn_Freischalten")
            Assert.False(Start.flag_Vollversion)
            Assert.False(Start.flag_PlusVersion)
            Assert.Contains("DEMO", Ctl(Of Label)(f, "lbl_Info_Freischaltung").Text)
            ' No file in the folder shows that the rejected code left nothing stored.
            Assert.Empty(Directory.GetFiles(Pfad))
        End Using
    End Sub

    <Fact>
    Public Sub Druckerkorrektur_bleibt_nach_Neustart_erhalten()
        Using f As New frm_Druckerkalibrierung
            ' Values are loaded per printer name. A printer with nothing stored yields 0, which
            ' the check on Drucker B confirms.
            f.Korrekturwerte_ermitteln("Drucker A")
            Ctl(Of NumericUpDown)(f, "nud_PX_Korrektur").Value = 1.5D
            Ctl(Of NumericUpDown)(f, "nud_PY_KorrekturQuer").Value = -2D
            Klicken(f, "btn_Speichern")
            f.Korrekturwerte_ermitteln("Drucker B")
            Assert.Equal(0.0F, Start.PX_Korrektur)
        End Using
        ' The globals are zeroed before the second form, so the 1.5 and -2 can only come from the
        ' saved values.
        Start.PX_Korrektur = 0 : Start.PY_KorrekturQuer = 0
        Using f As New frm_Druckerkalibrierung
            f.Korrekturwerte_ermitteln("Drucker A")
        End Using
        Assert.Equal(1.5F, Start.PX_Korrektur)
        Assert.Equal(-2.0F, Start.PY_KorrekturQuer)
        ' PY_Korrektur was never set, so it stays 0. Only the changed fields come back.
        Assert.Equal(0.0F, Start.PY_Korrektur)
    End Sub

    <Fact>
    Public Sub Prüfer_neu_und_gelöscht_bleiben_nach_Neustart_erhalten()
        Start.Einstellungen.intVersionPrüfer = 3
        ' -1 marks an empty examiner list.
        Start.DSA.maxPrüfer = -1
        Start.flag_Prüfer_MK_wählen = False
        Using f As New frm_Prüfer
            f.Show()
            Dim Tabelle = Ctl(Of DataGridView)(f, "DaGr_Prüfer")
            Klicken(f, "btn_NeuerPrüfer")
            Klicken(f, "btn_NeuerPrüfer")
            ' EndEdit commits any pending cell edit before the values are written directly.
            Tabelle.EndEdit()
            Tabelle.Rows(0).Cells("Name").Value = "Anna Bauer"
            Tabelle.Rows(0).Cells("Kürzel").Value = "ab"
            Tabelle.Rows(1).Cells("Name").Value = "Bernd Koch"
            Tabelle.Rows(1).Cells("Kürzel").Value = "bk"
            Tabelle.Rows(1).Cells("BJS").Value = True
            Klicken(f, "btn_Speichern")
            ' Selecting row 0 makes the delete button remove the first examiner.
            Tabelle.CurrentCell = Tabelle.Rows(0).Cells("Name")
            Klicken(f, "btn_DatensatzLöschen")
            Klicken(f, "btn_Speichern")
        End Using
        ' The array and count are reset, then read back from the file. One examiner remains
        ' (maxPrüfer 0), and "bk" comes back upper-cased as "BK".
        ReDim Start.Prüfer(200)
        Start.DSA.maxPrüfer = -1
        Start.ClassDSA.Prüfer_einlesen(Pfad)
        Assert.Equal(0, Start.DSA.maxPrüfer)
        Assert.Equal("Bernd Koch", Start.Prüfer(0).Name)
        Assert.Equal("BK", Start.Prüfer(0).Kürzel)
        Assert.True(Start.Prüfer(0).flag_BJS)
    End Sub

    <Fact>
    Public Sub Gesetzte_Sperre_wird_gezählt()
        ' Three records, indices 0 to 2, with DSA as the only active mode.
        Start.DSA.maxDimDaten = 2
        Start.DSA.flag_DSA_Modus = True
        Start.DSA.flag_MK_Modus = False
        Start.DSA.flag_BJS_Modus = False
        ReDim Start.Erwerber(2)
        ReDim Start.Sportwerte(2)
        ReDim Start.Bestellungen(2)
        For i As Integer = 0 To 2
            With Start.Erwerber(i)
                .Nachname = "Muster" & i
                .Vorname = "Max"
                .dtGeburt = New Date(1990, 1, 1)
                .intAlter = 30
                .byaktiv = 1
            End With
        Next
        ' The middle record is selected. After sperren and execute, only it gets byDSAgesperrt,
        ' and int_gesperrteDS counts 1.
        Start.ErwerberDS = 1
        Using f As New frm_Sperren
            f.Show()
            f.Grid_füllen()
            Klicken(f, "btn_sperren")
            Klicken(f, "btn_Funktion_ausführen")
        End Using
        Assert.Equal(1, Start.int_gesperrteDS)
        Assert.Equal(1, Start.Erwerber(1).byDSAgesperrt)
        Assert.Equal(0, Start.Erwerber(0).byGesperrt)
    End Sub

    <Fact>
    Public Sub Historie_wird_wiederhergestellt_und_gezählt()
        Start.ProgVariablen.PfadHistorie = Pfad
        Start.DSA.maxDimDaten = 0
        ReDim Start.Erwerber(0)
        ReDim Start.Sportwerte(0)
        ReDim Start.Bestellungen(0)
        Start.DS = 0
        With Start.Erwerber(0)
            .Nachname = "Muster" : .Vorname = "Max" : .intAlter = 40 : .byaktiv = 1 : .dtGeburt = New Date(1985, 1, 1)
        End With
        ' The history file takes four lines per entry: year, age class, level and a text. Two
        ' entries give two list items and byDSAsErw 2, and the file is renamed to DS_0.txt.
        File.WriteAllLines(Pfad & "DS_0alt.txt", {"2020", "30-34", "Gold", "keine Daten", "2021", "35-39", "Silber", "keine Daten"})
        Using f As New frm_Historie
            Klicken(f, "btn_Historie_wiederherstellen")
            Assert.Equal(2, Ctl(Of ListBox)(f, "lst_FesterBestand").Items.Count)
            Assert.Equal(2, Start.Erwerber(0).byDSAsErw)
            Assert.True(File.Exists(Pfad & "DS_0.txt"))
            Assert.False(File.Exists(Pfad & "DS_0alt.txt"))
            ' vor 2013: 30 Jahre = Altersklasse 30-34 (strAlterklasse_alt(7))
            Assert.Equal(CByte(7), f.byAKalt_feststellen(30))
        End Using
    End Sub

End Class
