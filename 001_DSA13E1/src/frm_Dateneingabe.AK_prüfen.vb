' Recomputes each entrant's age class from birth year and current year, then saves and reloads the
' list; the other handler only tells the user the export has moved.
Imports Ionic.Zip
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Private Sub AK_prüfen(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem4.Click
        ' alle Altersklassen prüfen und anpassen, wenn notwendig
        Dim AK, i As Integer
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "Altersklassen prüfen....."
        ProgBar2.Visible = True
        ProgBar2.Minimum = 0
        ProgBar2.Maximum = DSA.maxDimDaten
        For i = 0 To DSA.maxDimDaten Step 1
            ProgBar2.Value = i
            Application.DoEvents()
            If Erwerber(i).Nachname <> "|" Then
                ' Characters 6 to 9 of the birth date's text must be the year, as in "14.03.2010";
                ' with akt_Jahr 2024 this gives AK 14.
                AK = DSA.akt_Jahr - CInt(CStr(Erwerber(i).dtGeburt).Substring(6, 4))
                Erwerber(i).byAK = ClassDSA.ByAK_feststellen(AK)
                ' The class text is built from byAK and the gender, so byAK must be set first.
                Erwerber(i).AK = ClassDSA.StrAK_feststellen(Erwerber(i).byAK, Erwerber(i).byGeschlecht)
            End If
        Next

        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ' Reloading from the path just saved refreshes the in-memory list.
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ProgBar2.Visible = False
        MsgBox("Funktion abgschlossen", MsgBoxStyle.Information, strPA)
        btn_zurück.PerformClick()
    End Sub
    Private Sub Datenexport_LSB_NS(ByVal sender As Object, ByVal e As EventArgs)
        MsgBox("Diese Funktion ist nach" & lf2 & """Status Sportabzeichen"" >>> ""Urkunden bestellen""  verlegt worden.", MsgBoxStyle.Exclamation, strPI)
    End Sub
End Class
