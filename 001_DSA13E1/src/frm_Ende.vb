Public Class frm_Ende

    ' Geöffnet von btn_Ende, nachdem Erwerber, Sportwerte und Bestellungen gespeichert sind.
    ' Programmende schreibt seine weiteren Schritte in lbl_Info_Sicherung und beendet das Programm.
    Private Sub frm_Ende_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lbl_Info_Sicherung.Text = "Das Programm wird beendet." & lf2 &
                                  "Die Daten wurden gespeichert."
        Application.DoEvents()
        frm_Hauptmenü.Programmende()
    End Sub

End Class
