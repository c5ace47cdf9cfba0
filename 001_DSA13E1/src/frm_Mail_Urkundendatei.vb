Public Class frm_Mail_Urkundendatei

    ' Gefüllt von ClsDSA.Urkundendatei_erstellen_DOSB: tb_EMailAdresse_KSB (Kundendaten.EMailKSB) und
    ' lbl_EMail_Urkundendatei (Pfad_Urkundendatei). Der Text der E-Mail steht in strEmailtext
    ' (%0D%0A = Zeilenumbruch) und liegt schon im Zwischenspeicher.
    Private Sub btn_EMail_senden_Click(sender As Object, e As EventArgs) Handles btn_EMail_senden.Click
        Kundendaten.EMailKSB = tb_EMailAdresse_KSB.Text
        ClassProgs.Kundendaten_speichern()
        Try
            System.Diagnostics.Process.Start("mailto:" & tb_EMailAdresse_KSB.Text &
                                             "?subject=Urkundendatei " & Kundendaten.Organisation &
                                             "&body=" & strEmailtext)
            MsgBox("Das E-Mail Programm wurde geöffnet." & lf2 &
                   "Bitte hängen Sie diese Datei an die E-Mail an:" & lf2 &
                   lbl_EMail_Urkundendatei.Text, vbInformation, strPI)
        Catch ex As Exception
            MsgBox("Das E-Mail Programm konnte nicht geöffnet werden." & lf2 &
                   "Der E-Mail Text liegt im Zwischenspeicher und kann in eine neue E-Mail" & vbLf &
                   "eingefügt werden (Strg+V). Bitte hängen Sie diese Datei an:" & lf2 &
                   lbl_EMail_Urkundendatei.Text, vbInformation, strPI)
        End Try
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        Ende()
    End Sub

    ' Schließt das Mail-Teil und gibt das Fenster frei, das beim Öffnen gesperrt wurde
    ' (frm_Dateneingabe über Hintergund_sperren, sonst frm_Status).
    Public Sub Ende()
        If Not Visible Then Exit Sub
        Hide()
        If frm_Dateneingabe.Visible = True Then
            frm_Dateneingabe.Hintergrund_freigeben()
        Else
            frm_Status.Enabled = True
        End If
    End Sub

End Class
