Public Class frm_Ende

    ' Geöffnet von btn_Ende, nachdem Erwerber, Sportwerte und Bestellungen gespeichert sind.
    ' Programmende schreibt seine weiteren Schritte in lbl_Info_Sicherung und beendet das Programm.
    Private WithEvents tmr_Ende As New Timer With {.Interval = 500}

    Private Sub frm_Ende_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lbl_Info_Sicherung.Text = "Das Programm wird beendet." & lf2 &
                                  "Die Daten wurden gespeichert."
        ' Shown läuft im Application.DoEvents von btn_Ende: Application.Exit darf erst in der
        ' Hauptschleife kommen, sonst verschluckt DoEvents die Beenden-Nachricht.
        tmr_Ende.Start()
    End Sub

    Private Sub tmr_Ende_Tick(sender As Object, e As EventArgs) Handles tmr_Ende.Tick
        tmr_Ende.Stop()
        frm_Hauptmenü.Programmende()
    End Sub

End Class
