Imports System.Reflection
Imports DSA13_E1

''' <summary>
''' Programmstart (Start.Main): mit leerem Datenstamm und danach mit den Daten, die der erste Lauf
''' beim Programmende gespeichert hat. Jeder Lauf ist ein eigener Prozess (Kindprozess).
''' </summary>
Public Class StartTests

    Private Shared Function Ctl(Of T)(f As Object, name As String) As T
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), T)
    End Function

    Private Shared Function Hauptmenü() As Form
        Dim myProject = GetType(Start).Assembly.GetType("DSA13_E1.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frm_Hauptmenü").GetValue(forms), Form)
    End Function

    Public Shared Sub Szenarien_eintragen()
        ' Start.Main bis zum sichtbaren Hauptmenü; dann Zustand ausgeben, im ersten Lauf einen Erwerber
        ' und die Vereinsdaten anlegen, speichern und über Programmende beenden.
        Szenarien("start_main") =
            Sub(args)
                Dim Prüfer As New Timer With {.Interval = 500}
                Dim Ruhe As Integer = 0
                AddHandler Prüfer.Tick,
                    Sub()
                        Dim f = Hauptmenü()
                        ' sichtbar und keine MsgBox mehr offen (zweimal nacheinander)
                        If Not f.Visible OrElse Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "MessageBoxForm") Then Ruhe = 0 : Exit Sub
                        Ruhe += 1
                        If Ruhe < 2 Then Exit Sub
                        Prüfer.Stop()
                        Console.WriteLine("HAUPTMENÜ: " & f.Visible)
                        Console.WriteLine("LIZENZ: " & Ctl(Of Label)(f, "lbl_Info_Lizenz").Text)
                        Console.WriteLine("ERSTINSTALLATION: " & Start.flag_erstInstallation)
                        Console.WriteLine("VOLLVERSION: " & Start.flag_Vollversion & " PLUS: " & Start.flag_PlusVersion)
                        Console.WriteLine("ORGANISATION: " & Start.Kundendaten.Organisation)
                        Console.WriteLine("ERWERBER: " & Start.Erwerber(0).Nachname)
                        For Each d In {"DSAEinstellungen.txt", "Einstellungen.txt", "Kundendaten.txt"}
                            Console.WriteLine("DATEI " & d & ": " & File.Exists(Start.ProgVariablen.PfadDaten & d))
                        Next
                        If args(0) = "1" Then
                            Start.Kundendaten.Organisation = "TSV TESTSTADT"
                            Start.ClassProgs.Kundendaten_speichern()
                            Start.Erwerber(0).Nachname = "Muster"
                            Start.Erwerber(0).Vorname = "Erika"
                            Start.ClassDSA.Erwerber_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                            Start.ClassDSA.Sportwerte_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                            Start.ClassDSA.Bestellungen_speichern(Start.ProgVariablen.PfadDSA_Jahr)
                        End If
                        f.GetType().GetMethod("Programmende").Invoke(f, Nothing)
                    End Sub
                Prüfer.Start()
                Start.Main()
                Console.WriteLine("DATEN.ZIP: " & File.Exists(Start.ProgVariablen.PfadFirma & "Daten.zip"))
            End Sub
    End Sub

    <Fact>
    Public Sub Start_erreicht_das_Hauptmenü_leer_und_mit_gespeicherten_Daten()
        Dim umgebung As New Dictionary(Of String, String) From {{"DSA13_DATENPFAD", Path.Combine(NeuerOrdner(), "DorteTix")}}

        Dim ausgabe = Starte(umgebung, "start_main", "1")
        Assert.Contains("HAUPTMENÜ: True", ausgabe)
        Assert.Contains("LIZENZ: DEMO-Version", ausgabe)
        Assert.Contains("ERSTINSTALLATION: True", ausgabe)
        Assert.Contains("VOLLVERSION: False PLUS: False", ausgabe)
        Assert.Contains("DATEI Einstellungen.txt: True", ausgabe)
        Assert.Contains("DATEI Kundendaten.txt: True", ausgabe)
        Assert.Contains("DATEI DSAEinstellungen.txt: True", ausgabe)
        Assert.Contains("DATEN.ZIP: True", ausgabe)

        ausgabe = Starte(umgebung, "start_main", "2")
        Assert.Contains("HAUPTMENÜ: True", ausgabe)
        Assert.Contains("ERSTINSTALLATION: False", ausgabe)
        Assert.Contains("LIZENZ: DEMO-Version", ausgabe)
        Assert.Contains("ORGANISATION: TSV TESTSTADT", ausgabe)
        Assert.Contains("ERWERBER: Muster" & vbLf, ausgabe)
    End Sub

End Class
