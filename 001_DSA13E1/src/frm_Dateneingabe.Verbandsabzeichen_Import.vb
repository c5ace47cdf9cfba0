' Imports one badge result for a participant: the discipline number is resolved to a name through
' Verbandsabzeichen.csv in the data folder. That name, with the given value, examiner, date and
' place, is stored in one of four group slots of Start.Sportwerte(xds), and a matching row is
' added to the DaGr_beste_Disziplinen grid. The lookup must run first, because both the slot and
' the grid row use strDisziplin. A slot is written only when it is empty or its stage is below 3,
' and each write raises lgNeu and calls Urkunde_prüfen for that participant. The grid step runs
' whether or not a slot was written.
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form


    ' Für den Import von Abschnitten:
    Private Sub App_Import_Verbandabzeichen_setzen(ByVal xds As Integer, ByVal BJS_Gruppe As Byte, ByVal DisziplinNR As Integer, ByVal strPrüfer As String, ByVal strAbnahmedatum As String, ByVal strAbnahmeort As String, ByVal strWert As String)
        ' für die Anzeige Disziplin

        Dim werte() As String
        Dim Input As System.IO.StreamReader

        Dim Datei As String
        Dim flag_schreiben As Boolean

        ' PfadDaten is joined by plain concatenation, so it must already end with a path
        ' separator.
        Datei = Start.ProgVariablen.PfadDaten & "Verbandsabzeichen.csv"

        ' When the file is missing only a message is shown; strDisziplin keeps whatever value it
        ' held before, and the slot and grid steps still run with it.
        If System.IO.File.Exists(Datei) = False Then
            Beep()
            MsgBox("Die Datei mit den Verbandsabzeichen ist nicht vorhanden." & Start.lf2 &
                                "Bitte wenden Sie sich an den Hersteller.", MsgBoxStyle.Critical, "Fehler bei Verbandsabzeichen einlesen...")
        Else

            ' Einlesen der Verbandsabzeichen aus extra Datei Verbandsabzeichen.CSV
            ' VK ; TLN; Programm ; jahr        ; Nr  ; Disziplin
            ' 5 ;1500 ; Schwimmen ;   JAHRESPUNKTEZAHL ; 601 ; Jahrespunktezahl

            Input = My.Computer.FileSystem.OpenTextFileReader(Datei, System.Text.Encoding.Default)

            ' erste Zeile ignorieren, da Überschriften
            werte = Split(Input.ReadLine, ";")

            ' Together with the read above, the first two lines are skipped before data rows are
            ' scanned.
            Input.ReadLine()

            While Input.EndOfStream = False
                werte = Split(Input.ReadLine, ";") ' Werte eintragen
                ' Column 4 is compared as text, so "601" matches DisziplinNR 601 and that row's
                ' column 5, e.g. "Jahrespunktezahl", becomes strDisziplin; the loop does not stop
                ' at a match, so the last matching row wins, and a row with fewer than five fields
                ' raises an index error.
                If werte(4) = DisziplinNR.ToString Then
                    strDisziplin = werte(5)
                End If

            End While

            Input.Close()
        End If


        With Start.Sportwerte(xds)
            flag_schreiben = False
            ' A group value outside 1 to 4 writes no slot, but the grid step below still runs.
            Select Case BJS_Gruppe
                Case 1
                    If .Disziplin1 = "" Then flag_schreiben = True
                    ' Every import sets stage 3, so a slot at stage 2 is replaced while one at
                    ' stage 3 or higher is left as it is.
                    If .Disziplin1 <> "" AndAlso .byStufe1 < 3 Then flag_schreiben = True
                    If flag_schreiben Then
                        lgNeu = lgNeu + 1
                        .Disziplin1 = strDisziplin
                        .Wert1 = strWert
                        .byStufe1 = CByte(3)
                        .Prüfer1 = strPrüfer
                        .Abnahmedatum1 = strAbnahmedatum
                        .AbnahmeOrt1 = strAbnahmeort
                        Call Urkunde_prüfen(xds)
                    End If

                Case 2
                    If .Disziplin2 = "" Then flag_schreiben = True
                    If .Disziplin2 <> "" AndAlso .byStufe2 < 3 Then flag_schreiben = True
                    If flag_schreiben Then
                        lgNeu = lgNeu + 1
                        .Disziplin2 = strDisziplin
                        .Wert2 = strWert
                        .byStufe2 = CByte(3)
                        .Prüfer2 = strPrüfer
                        .Abnahmedatum2 = strAbnahmedatum
                        .AbnahmeOrt2 = strAbnahmeort
                        Call Urkunde_prüfen(xds)
                    End If

                Case 3
                    If .Disziplin3 = "" Then flag_schreiben = True
                    If .Disziplin3 <> "" AndAlso .byStufe3 < 3 Then flag_schreiben = True
                    If flag_schreiben Then
                        lgNeu = lgNeu + 1
                        .Disziplin3 = strDisziplin
                        .Wert3 = strWert
                        .byStufe3 = 3
                        .Prüfer3 = strPrüfer
                        .Abnahmedatum3 = strAbnahmedatum
                        .AbnahmeOrt3 = strAbnahmeort
                        Call Urkunde_prüfen(xds)
                    End If

                Case 4
                    If .Disziplin4 = "" Then flag_schreiben = True
                    If .Disziplin4 <> "" AndAlso .byStufe4 < 3 Then flag_schreiben = True
                    If flag_schreiben Then
                        lgNeu = lgNeu + 1
                        .Disziplin4 = strDisziplin
                        .Wert4 = strWert
                        .byStufe4 = 3
                        .Prüfer4 = strPrüfer
                        .Abnahmedatum4 = strAbnahmedatum
                        .AbnahmeOrt4 = strAbnahmeort
                        Call Urkunde_prüfen(xds)
                    End If

            End Select

        End With


        ' schauen, ob die Disziplin schon eingetragen ist, dann nicht zweimal eintragen
        flag_Disziplin_gefunden = False
        For i As Integer = 0 To DaGr_beste_Disziplinen.RowCount - 1
            ' A row counts as a duplicate only if both the participant index in column 0 and the
            ' discipline name in column 3 match.
            If CStr(DaGr_beste_Disziplinen.Item(3, i).Value) = strDisziplin And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = xds Then
                flag_Disziplin_gefunden = True
            End If
        Next i


        If flag_Disziplin_gefunden = False Then
            ' Column 2 takes Start.strUrkunde(3) for every imported row, whatever the group.
            DaGr_beste_Disziplinen.Rows.Add(xds, BJS_Gruppe, Start.strUrkunde(3), strDisziplin, strWert, strAbnahmedatum, strPrüfer, strAbnahmeort)
            ' The change time and logged-in user are stamped only when a new grid row is added;
            ' DoEvents then lets the form repaint the added row.
            Start.Erwerber(xds).dtÄnderung = Date.Now
            Start.Erwerber(xds).Nutzer = Start.strLoginNutzer
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

End Class
