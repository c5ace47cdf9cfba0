Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Programmstart (Start.Main): mit leerem Datenstamm, danach mit den Daten, die der erste Lauf beim
''' Programmende gespeichert hat; Login beim Start; beschädigte Daten.zip. Jeder Lauf ist ein eigener
''' Prozess (Kindprozess) mit dem Datenstamm DSA13_DATENPFAD.
''' </summary>
Public Class StartTests

    Private Shared Function Formular(name As String) As Form
        Dim myProject = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    Private Shared Function MsgBox_offen() As Boolean
        ' Message boxes are found by their internal form type name, the same way Kindprozess finds
        ' and closes them every 300 ms.
        Return Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "MessageBoxForm")
    End Function

    Public Shared Sub Szenarien_eintragen()
        ' args(0): "1" erster Lauf (legt Vereinsdaten und einen Erwerber an), "login" wie "1" mit
        ' eingeschaltetem Login, "2" weiterer Lauf, "kaputt" mit beschädigter Daten.zip.
        ' Start.Main läuft bis zum sichtbaren Hauptmenü; dann Zustand ausgeben und beenden.
        Szenarien("start_main") =
            Sub(args)
                ' A text file named Daten.zip is placed before Main, so startup finds an archive
                ' it cannot unpack.
                If args(0) = "kaputt" Then
                    Directory.CreateDirectory(Start.ProgVariablen.PfadFirma)
                    File.WriteAllText(Start.ProgVariablen.PfadFirma & "Daten.zip", "keine Zip-Datei")
                End If
                ' The timer polls every 500 ms while Main runs its message loop. Ruhe counts
                ' consecutive quiet ticks with the main menu visible.
                Dim Prüfer As New Timer With {.Interval = 500}
                Dim Ruhe As Integer = 0
                AddHandler Prüfer.Tick,
                    Sub()
                        ' An open message box resets the count until Kindprozess closes it.
                        If MsgBox_offen() Then Ruhe = 0 : Exit Sub
                        If Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "frm_LogIn" AndAlso x.Visible) Then
                            Dim l = Formular("frm_LogIn")
                            ' First tick with the login form: the stored ADMIN credentials are
                            ' entered. Once strLoginNutzer is set but the form is still visible,
                            ' it is left through btn_zurück.
                            If Start.strLoginNutzer = "" Then
                                Console.WriteLine("LOGIN: sichtbar")
                                Ctl(Of TextBox)(l, "tb_LoginName").Text = "ADMIN"
                                Ctl(Of TextBox)(l, "tb_Passwort").Text = "geheim"
                                Aufrufen(l, "btn_Anmelden_Click", l, EventArgs.Empty)
                            Else
                                Aufrufen(l, "btn_zurück_Click", l, EventArgs.Empty)     'ADMIN sieht die Nutzerverwaltung
                            End If
                            Exit Sub
                        End If
                        Dim f = Formular("frm_Hauptmenü")
                        If Not f.Visible Then Ruhe = 0 : Exit Sub
                        Ruhe += 1
                        ' Two quiet ticks in a row, about one second, must pass before the state
                        ' is read, so startup has settled.
                        If Ruhe < 2 Then Exit Sub
                        Prüfer.Stop()
                        Console.WriteLine("HAUPTMENÜ: " & f.Visible)
                        Console.WriteLine("LIZENZ: " & Ctl(Of Label)(f, "lbl_Info_Lizenz").Text)
                        Console.WriteLine("ERSTINSTALLATION: " & Start.flag_erstInstallation)
                        Console.WriteLine("VOLLVERSION: " & Start.flag_Vollversion & " PLUS: " & Start.flag_PlusVersion)
                        Console.WriteLine("ORGANISATION: " & Start.Kundendaten.Organisation)
                        Console.WriteLine("ERWERBER: " & Start.Erwerber(0).Nachname)
                        Console.WriteLine("LOGIN-NUTZER: " & Start.strLoginNutzer)
                        Console.WriteLine("WERTETABELLE: " & Start.strVersionWertedateien(0))
                        For Each d In {"DSAEinstellungen.txt", "Einstellungen.txt", "Kundendaten.txt"}
                            Console.WriteLine("DATEI " & d & ": " & File.Exists(Start.ProgVariablen.PfadDaten & d))
                        Next
                        ' Saving the settings and value tables in BJS mode makes the next run
                        ' start in BJS mode.
                        If args(0) = "bjs" Then
                            ' nächster Start im BJS-Modus (BJS.txt vorhanden: keine Rückfrage)
                            Start.DSA.flag_DSA_Modus = False
                            Start.DSA.flag_BJS_Modus = True
                            Start.ClassDSA.DSAEinstellungen_speichern()
                            Start.ClassDSA.Sportwerte_BJS_speichern()
                        End If
                        ' The first run stores the organisation and one record in the year folder.
                        ' LogIn is only set in memory here, and the login test relies on program
                        ' end to carry it into the next run.
                        If args(0) = "1" OrElse args(0) = "login" Then
                            Start.Kundendaten.Organisation = "TSV TESTSTADT"
                            Start.ClassProgs.Kundendaten_speichern()
                            Start.Erwerber(0).Nachname = "Muster"
                            Start.Erwerber(0).Vorname = "Erika"
                            Start.ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                            Start.ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                            Start.ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                            Start.Einstellungen.LogIn = (args(0) = "login")
                        End If
                        If args(0) = "bjs_dsa" Then
                            ' im BJS-Modus gestartet: Ausdrucke öffnen und schließen, zum DSA wechseln, "alle Datensätze"
                            With Start.Erwerber(0)
                                ' An age of 57 puts the record in a high age class, which the DSA
                                ' printout list must still include.
                                .Nachname = "Becker" : .intAlter = 57 : .byGeschlecht = 0
                            End With
                            ' The default Ausdrucke instance is fetched first. It is the one the
                            ' main menu's button opens and the one later read out.
                            Dim a = Formular("frm_Ausdrucke")
                            Aufrufen(f, "btn_Ausdrucke_Click", f, EventArgs.Empty)
                            Aufrufen(a, "btn_Schließen_Click", a, EventArgs.Empty)
                            Aufrufen(f, "Modus_wechseln", Ctl(Of RadioButton)(f, "rdb_DSA_Modus"), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                            Aufrufen(f, "btn_Ausdrucke_Click", f, EventArgs.Empty)
                            ' After switching to DSA, all records are selected. The names in
                            ' column 1 of the grid are printed.
                            Aufrufen(a, "btn_alleDatensätze_MouseUp", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                            Console.WriteLine("AUSDRUCKE: " & String.Join(",", Ctl(Of DataGridView)(a, "DaGr_Namen").Rows.Cast(Of DataGridViewRow).Select(Function(z) CStr(z.Cells(1).Value))))
                        End If
                        ' Programmende ends the program, so Main returns and the Daten.zip check
                        ' below still runs.
                        f.GetType().GetMethod("Programmende").Invoke(f, Nothing)
                    End Sub
                Prüfer.Start()
                Start.Main()
                ' Daten.zip in PfadFirma is written at program end. The first-run test expects it
                ' to exist.
                Console.WriteLine("DATEN.ZIP: " & File.Exists(Start.ProgVariablen.PfadFirma & "Daten.zip"))
            End Sub
    End Sub

    <Fact>
    Public Sub Start_erreicht_das_Hauptmenü_leer_und_mit_gespeicherten_Daten()
        Dim umg = Umgebung_mit_Datenpfad()

        ' The first run uses an empty data root, so the program starts as a first installation.
        Dim ausgabe = Starte(umg, "start_main", "1")
        Assert.Contains("HAUPTMENÜ: True", ausgabe)
        Assert.Contains("LIZENZ: DEMO-Version", ausgabe)
        Assert.Contains("ERSTINSTALLATION: True", ausgabe)
        Assert.Contains("VOLLVERSION: False PLUS: False", ausgabe)
        Assert.Contains("DATEI Einstellungen.txt: True", ausgabe)
        Assert.Contains("DATEI Kundendaten.txt: True", ausgabe)
        Assert.Contains("DATEI DSAEinstellungen.txt: True", ausgabe)
        Assert.Contains("DATEN.ZIP: True", ausgabe)

        ' The second run shares the environment, so it sees what the first run saved at program
        ' end.
        ausgabe = Starte(umg, "start_main", "2")
        Assert.Contains("HAUPTMENÜ: True", ausgabe)
        Assert.Contains("ERSTINSTALLATION: False", ausgabe)
        Assert.Contains("LIZENZ: DEMO-Version", ausgabe)
        Assert.Contains("ORGANISATION: TSV TESTSTADT", ausgabe)
        Assert.Contains("ERWERBER: Muster" & vbLf, ausgabe)
        Assert.DoesNotContain("LOGIN: sichtbar", ausgabe)
    End Sub

    <Fact>
    Public Sub Start_im_BJS_Modus_endet_mit_den_BJS_Wertetabellen()
        Dim umg = Umgebung_mit_Datenpfad()
        ' The "bjs" run only leaves BJS mode saved for the next start.
        Starte(umg, "start_main", "bjs")

        Dim ausgabe = Starte(umg, "start_main", "2")
        Assert.Contains("HAUPTMENÜ: True", ausgabe)
        Assert.Contains("WERTETABELLE: Wertedatei BJS", ausgabe)
    End Sub

    <Fact>
    Public Sub Ausdrucke_nach_Wechsel_von_BJS_zu_DSA_führen_die_hohen_Altersklassen()
        Dim umg = Umgebung_mit_Datenpfad()
        Starte(umg, "start_main", "bjs")

        Dim ausgabe = Starte(umg, "start_main", "bjs_dsa")
        Assert.Contains("AUSDRUCKE: Becker", ausgabe)
    End Sub

    <Fact>
    Public Sub Eingeschaltetes_Login_fragt_beim_Start_den_Nutzer_ab()
        Dim umg = Umgebung_mit_Datenpfad()
        ' The "login" run switches login on, so the next start must show the login form.
        Starte(umg, "start_main", "login")

        Dim ausgabe = Starte(umg, "start_main", "2")
        Assert.Contains("LOGIN: sichtbar", ausgabe)
        Assert.Contains("HAUPTMENÜ: True", ausgabe)
        Assert.Contains("LOGIN-NUTZER: ADMIN", ausgabe)
    End Sub

    <Fact>
    Public Sub Beschädigte_Daten_zip_schaltet_in_die_Datenwiederherstellung()
        Dim ausgabe = Starte(Umgebung_mit_Datenpfad(), "start_main", "kaputt")
        Assert.Contains("kann nicht entpackt werden", ausgabe)
        ' die Datenwiederherstellung fragt nach einer Datensicherung (Abbrechen beendet das Programm)
        Assert.Contains("schweren Datenverlust erlitten", ausgabe)
        ' A broken archive must not be treated as a first installation.
        Assert.DoesNotContain("ERSTINSTALLATION: True", ausgabe)
    End Sub

End Class
