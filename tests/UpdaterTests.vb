Imports Update_DSA13

''' <summary>
''' Registers an "updater" scenario that shows Form1 and prints its lbl_Nach text, and defines tests
''' that run that scenario and assert on the printed output. Each test first uses Umgebung to write
''' a version and a program folder into Upgrade_DSA13_E1.txt, then starts "updater" with the "start"
''' argument. Whether "FORM1" appears shows whether the form was shown at all.
''' </summary>
Public Class UpdaterTests

    Public Shared Sub Szenarien_eintragen()
        ' Zeigt Form1 wie der Programmstart; args(0) = "start" klickt danach auf Start
        Szenarien("updater") = Sub(args)
                                   Dim f As New Form1()
                                   ' Printing from Shown means "FORM1" is written only if the form
                                   ' got as far as being shown. Any argument, not only "start",
                                   ' triggers the click.
                                   AddHandler f.Shown, Sub()
                                                           ' Find(...)(0) throws if no control with that name
                                                           ' exists.
                                                           Console.WriteLine("FORM1: " & f.Controls.Find("lbl_Nach", True)(0).Text)
                                                           If args.Length > 0 Then CType(f.Controls.Find("btn_UpdateStart", True)(0), Button).PerformClick()
                                                       End Sub
                                   Application.Run(f)
                               End Sub
    End Sub

    ''' <summary>Legt ProgramData\DradaRelSoftware\Upgrade_DSA13_E1.txt an, wie Form1_Shown es liest.</summary>
    Private Shared Function Umgebung(version As String, programm As String) As Dictionary(Of String, String)
        Dim basis = NeuerOrdner()
        Dim upd = Path.Combine(basis, "ProgramData", "DradaRelSoftware")
        Directory.CreateDirectory(upd)
        ' Line one holds the version and line two the program folder, each ending in CRLF.
        File.WriteAllText(Path.Combine(upd, "Upgrade_DSA13_E1.txt"), version & vbCrLf & programm & vbCrLf)
        ' Form1 liest Environ("allusersprofile"): unter Linux zählt die Schreibweise
        Return New Dictionary(Of String, String) From {{"allusersprofile", Path.Combine(basis, "ProgramData")}}
    End Function

    <Fact>
    Public Sub Version_unter_Mindestversion_wird_abgelehnt()
        Dim programm = NeuerOrdner()
        Dim ausgabe = Starte(Umgebung("1.8.9.9", programm), "updater", "start")
        Assert.Contains("ist kein Update möglich", ausgabe)
        Assert.DoesNotContain("FORM1", ausgabe)
    End Sub

    <Fact>
    Public Sub Neuere_Hauptversion_mit_kleinerer_Nebenversion_wird_angenommen()
        Dim ausgabe = Starte(Umgebung("2.0.0.0", NeuerOrdner()), "updater", "start")
        Assert.Contains("FORM1", ausgabe)
        Assert.DoesNotContain("ist kein Update möglich", ausgabe)
    End Sub

    <Fact>
    Public Sub Update_kopiert_Programm_und_nennt_fehlende_Dateien()
        Dim programm = NeuerOrdner()
        ' Das Updatepaket liegt neben der Exe, die das Update ausführt: hier eine Kopie der Test-Exe
        Dim paket = NeuerOrdner()
        For Each datei In Directory.GetFiles(Testordner())
            File.Copy(datei, Path.Combine(paket, Path.GetFileName(datei)))
        Next
        ' The package's exe is replaced by a text marker so its copy into the program folder can
        ' be checked by content.
        File.WriteAllText(Path.Combine(paket, "DSA13_E1.exe"), "neues Programm")
        ' Deleting the help file makes DSA13_E1.chm the missing file the update must name.
        File.Delete(Path.Combine(paket, "DSA13_E1.chm"))
        Dim ausgabe = Starte_in(paket, Umgebung("1.20.0.0", programm), "updater", "start")
        Assert.Contains("FORM1", ausgabe)
        Assert.Equal("neues Programm", File.ReadAllText(Path.Combine(programm, "DSA13_E1.exe")))
        Assert.Contains("Update nicht erfolgreich beendet", ausgabe)
        Assert.Contains("es fehlten Dateien: DSA13_E1.chm", ausgabe)
    End Sub
End Class
