''' <summary>
''' "Programm beenden" im Hauptmenü: speichern, frm_Ende zeigen, Programmende; der Prozess muss danach
''' aus Application.Run zurückkehren.
''' </summary>
Public Class EndeTests

    Public Shared Sub Szenarien_eintragen()
        Szenarien("ende") =
            Sub(args)
                Dim T As New Timer With {.Interval = 1000}
                AddHandler T.Tick,
                    Sub()
                        If Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "MessageBoxForm") Then Exit Sub
                        Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "frm_Hauptmenü" AndAlso x.Visible)
                        If f Is Nothing Then Exit Sub
                        ' nicht aus den DoEvents von frm_Hauptmenü_Load heraus: erst wenn das Laden fertig ist
                        If New StackTrace().GetFrames().Any(Function(s) s.GetMethod().Name = "frm_Hauptmenü_Load") Then Exit Sub
                        T.Stop()
                        Aufrufen(f, "Ende_Öffnen", f, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                    End Sub
                T.Start()
                DSA13_E1.Start.Main()
                Console.WriteLine("MAIN ZURÜCK, DATEN.ZIP: " & File.Exists(DSA13_E1.Start.ProgVariablen.PfadFirma & "Daten.zip"))
            End Sub
    End Sub

    <Fact>
    Public Sub Programm_beenden_sichert_die_Daten_und_beendet_das_Programm()
        Assert.Contains("MAIN ZURÜCK, DATEN.ZIP: True", Starte(Umgebung_mit_Datenpfad(), "ende"))
    End Sub
End Class
