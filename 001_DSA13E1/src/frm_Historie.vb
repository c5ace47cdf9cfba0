Imports System.IO

Public Class frm_Historie

    ' Historie des Datensatzes DS: PfadHistorie\DS_<DS>.txt. Je Jahr ein Block: Jahr, Altersklasse,
    ' Abzeichen, dann "keine Daten" oder die 16 Zeilen der Leistungen. DS_<DS>alt.txt ist die
    ' Sicherung, die das Löschen anlegt und die wiederhergestellt werden kann.
    Private Function Pfad_Historie(Optional Zusatz As String = "") As String
        Return ProgVariablen.PfadHistorie & "DS_" & DS & Zusatz & ".txt"
    End Function

    ' Altersklasse der Jahre vor 2013 (Index in strAlterklasse_alt): 1-5 Schüler/Jugend 8-9 bis
    ' 16-17, 6 = 18-29, ab 7 in 5-Jahres-Schritten (30-34, 35-39, ...), höchstens 20.
    Public Function byAKalt_feststellen(ByVal intAlter As Integer) As Byte
        If intAlter < 18 Then Return Math.Max(1, Math.Min(5, (intAlter - 6) \ 2))
        If intAlter < 30 Then Return 6
        Return Math.Min(20, 7 + (intAlter - 30) \ 5)
    End Function

    ' Füllt Tabelle und Listen neu: lst_DSAs alle Jahre mit Abzeichen, DaGr_Historie die Jahre mit
    ' Leistungen, lst_FesterBestand die Jahre ohne Leistungsdaten ("keine Daten").
    Private Sub btn_Historie_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_Historie_anzeigen.Click
        Dim strLeistung As String
        lst_DSAs.Items.Clear()
        lst_FesterBestand.Items.Clear()
        With DaGr_Historie
            .Rows.Clear()
            If .Columns.Count = 0 Then
                .Columns.Add("Jahr", "Jahr")
                .Columns.Add("AK", "Altersklasse")
                .Columns.Add("Abzeichen", "Abzeichen")
                .Columns.Add("Leistungen", "Leistungen")
                .Columns("Leistungen").FillWeight = 300
            End If
        End With
        Text = "Historie " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
        If Not File.Exists(Pfad_Historie) Then Exit Sub
        Using Leser As StreamReader = My.Computer.FileSystem.OpenTextFileReader(Pfad_Historie, System.Text.Encoding.Default)
            Do Until Leser.EndOfStream
                Dim strJahr As String = Leser.ReadLine
                Dim strAK As String = Leser.ReadLine
                Dim strAbzeichen As String = Leser.ReadLine
                strLeistung = Leser.ReadLine
                lst_DSAs.Items.Add(strJahr & "  " & strAbzeichen)
                If strLeistung = "keine Daten" Then
                    lst_FesterBestand.Items.Add(strJahr & "  " & strAbzeichen & "  (" & strAK & ")")
                Else
                    For i As Integer = 1 To 15
                        strLeistung &= "  " & Leser.ReadLine
                    Next
                    DaGr_Historie.Rows.Add(strJahr, strAK, strAbzeichen, Trim(strLeistung))
                End If
            Loop
        End Using
    End Sub

    ' Baut die Historie aus der Anzahl der Abzeichen des Datensatzes neu auf (fester Bestand);
    ' die letzte Stufe ist die der letzten Urkunde.
    Private Sub btn_Historie_neu_erstellen_Click(sender As Object, e As EventArgs) Handles btn_Historie_neu_erstellen.Click
        Dim byAnzahl As Byte = Erwerber(DS).byDSAsJug
        If Erwerber(DS).intAlter > 17 Then byAnzahl = Erwerber(DS).byDSAsErw
        If MsgBox("Die Historie wird aus " & byAnzahl & " Sportabzeichen neu erstellt." & lf2 &
                  "Fortfahren?", vbQuestion + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
        If File.Exists(Pfad_Historie) Then File.Copy(Pfad_Historie, Pfad_Historie("alt"), True)
        ClassDSA.Erstbefüllung_Historie_erstellen(DS, byAnzahl, Math.Max(1, Array.IndexOf(strUrkunde, Erwerber(DS).letzteUrkunde)), True)
        Historie_gespeichert()
    End Sub

    Private Sub btn_Historie_löschen_Click(sender As Object, e As EventArgs) Handles btn_Historie_löschen.Click
        If MsgBox("Soll die Historie von " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht werden?",
                  vbQuestion + vbYesNo + vbDefaultButton2, strPA) = vbNo Then Exit Sub
        If File.Exists(Pfad_Historie) Then
            File.Copy(Pfad_Historie, Pfad_Historie("alt"), True)
            File.Delete(Pfad_Historie)
        End If
        Erwerber(DS).byDSAsErw = 0
        Erwerber(DS).byDSAsJug = 0
        Historie_gespeichert()
    End Sub

    ' Holt die Sicherung DS_<DS>alt.txt zurück; die Anzahl der DSAs ist die Anzahl der Jahre darin.
    Private Sub btn_Historie_wiederherstellen_Click(sender As Object, e As EventArgs) Handles btn_Historie_wiederherstellen.Click
        File.Copy(Pfad_Historie("alt"), Pfad_Historie, True)
        File.Delete(Pfad_Historie("alt"))
        btn_Historie_anzeigen_Click(Nothing, Nothing)
        If Erwerber(DS).intAlter > 17 Then
            Erwerber(DS).byDSAsErw = lst_DSAs.Items.Count
        Else
            Erwerber(DS).byDSAsJug = lst_DSAs.Items.Count
        End If
        Historie_gespeichert()
    End Sub

    Private Sub Historie_gespeichert()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        btn_Historie_löschen.Enabled = Erwerber(DS).byDSAsErw > 0 Or Erwerber(DS).byDSAsJug > 0
        btn_Historie_wiederherstellen.Visible = File.Exists(Pfad_Historie("alt"))
        btn_Historie_anzeigen_Click(Nothing, Nothing)
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        Hide()
        With frm_Dateneingabe
            .Enabled = True
            .Datensatz_setzen()
        End With
    End Sub

End Class
