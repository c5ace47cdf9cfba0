Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class ClsDSA

    ''' <summary>
    ''' Legt vor einer Aktion eine Datensicherung an: Modus 1 speichert zuerst die Daten im
    ''' Speicher, Modus 0 sichert den Stand der Dateien. Der Datenordner (mit Version.txt) wird mit
    ''' strPasswort_zip_DSA nach PfadSicherung &amp; strNameSicherung_neu &amp; "_n.zip" gepackt; n läuft
    ''' reihum von 1 bis AnzahlVorgabeSicherung (die älteste wird ersetzt). Anlass und Datei stehen
    ''' im Protokoll Datensicherungen.txt.
    ''' </summary>
    Public Sub Datensicherung_anlegen(ByVal Anlass As String, ByVal Modus As Byte)
        Try
            If Modus = 1 Then
                Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                DSAEinstellungen_speichern()
                ClassProgs.Einstellungen_speichern()
            End If

            File.WriteAllText(ProgVariablen.PfadDaten & "Version.txt", strVersion & vbCrLf)

            Dim strName As String = strNameSicherung_neu
            If strName = Nothing Then strName = strNameSicherung
            If strName = Nothing Then strName = "Datensicherung-DSA_V" & strVersion.Split("."c)(0)
            If Not Directory.Exists(ProgVariablen.PfadSicherung) Then Directory.CreateDirectory(ProgVariablen.PfadSicherung)

            ' die nächste freie Nummer, sonst die älteste Sicherung
            Dim intAnzahl As Integer = ProgVariablen.AnzahlVorgabeSicherung
            If intAnzahl < 1 Then intAnzahl = 1
            If intAnzahl > 19 Then intAnzahl = 19
            Dim intNr As Integer = 1
            Dim dtÄlteste As Date = Date.MaxValue
            For n As Integer = 1 To intAnzahl
                Dim strDatei As String = ProgVariablen.PfadSicherung & strName & "_" & n & ".zip"
                If Not File.Exists(strDatei) Then
                    intNr = n
                    Exit For
                End If
                If File.GetLastWriteTime(strDatei) < dtÄlteste Then
                    dtÄlteste = File.GetLastWriteTime(strDatei)
                    intNr = n
                End If
            Next

            Dim strZip As String = ProgVariablen.PfadSicherung & strName & "_" & intNr & ".zip"
            zippen(ProgVariablen.PfadDaten, strZip, strPasswort_zip_DSA)

            Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten & "Protokoll Datensicherungen.txt", True, System.Text.Encoding.Default)
            sw.WriteLine(CStr(Date.Now) & "  " & Anlass & "  " & strZip)
            sw.Close()

        Catch ex As Exception
            Dim strerror = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox("Die Datensicherung """ & Anlass & """ konnte nicht angelegt werden." & lf2 & strerror, vbCritical, "Fehler bei Datensicherung anlegen...")
        End Try
    End Sub

End Class
