' Works on the shared Erwerber array and module-level flags rather than on return values, so
' callers read flags such as flag_Urkunde_MK_vorhanden or flag_Werte_nächstes_Jahr_vorhanden after
' each call. It picks the certificate print handler and placing, restarts the program, checks for
' next year's value file, and loads a value file into per-group discipline and medal-condition
' arrays. If that load fails, the value files are regenerated. It also rebuilds the matrix grid's
' discipline columns, looks up disability class indexes, clears certificate dates for filtered
' grid rows and builds athlete ID strings.
Option Strict Off
Option Explicit On

Partial Public Class ClsDSA

    Public Sub Ukunde_MK_extern_auswählen()

        ' Called before the AddHandler below, since AddHandler adds another handler on every call
        ' instead of replacing an existing one.
        frm_Dateneingabe.DruckHandler_löschen()
        flag_Urkunde_MK_vorhanden = True
        ' Platz im Mehrkampf: eins mehr als die aktiven Teilnehmer derselben AK mit mehr Gesamtpunkten
        ' (gleiche Punkte, gleicher Platz)
        Platz = 1
        ' Example: if others in the same age class have 120 and 95 points and DS has 95, only the
        ' 120 counts, so Platz becomes 2; And evaluates every condition, not short-circuiting.
        For i As Integer = 0 To DSA.maxDimDaten
            If Erwerber(i).byaktiv = 1 And Erwerber(i).Nachname <> "|" And Erwerber(i).AK = Erwerber(DS).AK And int_BJS_GesamtPunkte(i) > int_BJS_GesamtPunkte(DS) Then Platz += 1
        Next
        ' Exact, case-sensitive match on the organisation string; two organisations share the same
        ' layout, and any other value reports an error and clears the flag so no certificate is
        ' assumed.
        Select Case Kundendaten.Organisation

            Case "TSV 1889 Buch eV"
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Buch

            Case "Turnverein Rallavik e.V."
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Buch

            Case "TV 1891 Dradavik"
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Dradavik

            Case "ALROVIK Niedersachsen"
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_ALROVIK_2022_A5

            Case Else
                MsgBox("Für " + lf2 + Kundendaten.Organisation + lf2 + "ist keine Urkunde verfügbar", vbCritical, strPI)
                flag_Urkunde_MK_vorhanden = False

        End Select


    End Sub


    Public Sub ProgrammNeustart()

        ClassProgs.Zip_Datei_löschen()
        ' The new instance is launched before End terminates this process immediately.
        Process.Start(System.IO.Path.Combine(ProgVariablen.PfadProgramm, "DSA13_E1.exe"))

        End


    End Sub


    Public Sub Werte_nächstes_Jahr_vorhanden_prüfen()


        flag_Werte_nächstes_Jahr_vorhanden = False

        ' With an empty year list or DSA mode off, the flag simply stays False.
        If frm_Hauptmenü.Lst_Jahre.Items.Count = 0 Or DSA.flag_DSA_Modus = False Then
        Else

            ' Index 0 requires the file for the next year, since + binds tighter than &, so
            ' akt_Jahr N looks for Werte_M_DSA_(N+1).txt; index 1 always counts as available;
            ' other indexes leave False.
            Select Case zwListboxJahre_Index
                Case 0
                    If System.IO.File.Exists(ProgVariablen.PfadWertedateien & "Werte_M_DSA_" & DSA.akt_Jahr + 1 & ".txt") Then
                        flag_Werte_nächstes_Jahr_vorhanden = True
                        Exit Sub
                    End If

                Case 1
                    flag_Werte_nächstes_Jahr_vorhanden = True

                Case Else
                    Exit Sub

            End Select

        End If

    End Sub


    Public Sub WerteDateien_einlesen_für_Analyse(strDatei As String, GS As Byte)
        ' Quelle Werte Dateien DSA mit oder ohne Ergänzungsprogramm

        Daten_Array_löschen()

        Dim a$()
        Dim spa As Integer

        Dim MyReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDSA_Jahr & strDatei, System.Text.Encoding.Default)

        Try

            With MyReader

                ' The first line holds the highest discipline index, so that many plus one
                ' discipline lines follow, e.g. 2 means three lines.
                maxDisziplinen(GS) = .ReadLine

                For x = 0 To maxDisziplinen(GS)

                    a = Split(.ReadLine, ";")
                    byGruppe(GS, x) = a(0)
                    byStartlistenvordruck(GS, x) = a(1)
                    intDisziplinNr(GS, x) = a(2)
                    strSportDisziplin(GS, x) = a(3)
                    strVergleich(GS, x) = a(4)
                    strFormat(GS, x) = a(5)
                    ' Fields 0 to 5 describe the discipline; each age class then takes three
                    ' fields bronze, silver, gold, so class i starts at field 3*i+3, e.g. class 2
                    ' uses fields 9 to 11.
                    spa = 6

                    For i = 1 To maxAltersklassen

                        strBedingungBronze(GS, x, i) = a(spa)
                        strBedingungSilber(GS, x, i) = a(spa + 1)
                        strBedingungGold(GS, x, i) = a(spa + 2)
                        spa = spa + 3

                    Next i

                Next x

                .Close()

            End With

        Catch ex As Exception

            ' A short line or unparsable number deletes the file and regenerates value files for
            ' healthy athletes and for the class of every Erwerber with byBehindert above zero.
            MyReader.Close()
            System.IO.File.Delete(ProgVariablen.PfadDSA_Jahr & strDatei)
            mdWertedateien_neu.WerteDateienDSA_undAKs_einlesen()
            frm_Hauptmenü.WerteDateien_erstellen_für_Analyse("Gesunde")

            If flag_Behinderte_im_Programm Then
                For DS = 0 To DSA.maxDimDaten
                    With Erwerber(DS)
                        If .byBehindert > 0 Then
                            frm_Hauptmenü.WerteDateien_erstellen_für_Analyse(.BehinderungsKlasse)
                        End If
                    End With
                Next DS
            End If

        Finally

            MyReader.Close()

        End Try

    End Sub


    Public Sub DSA_Matrix_Spalten_setzen()
        'nur neue Spalten
        Dim max As Integer
        Dim aktuelle_Spalten As Integer

        ' -1 means no active disciplines, so the grid is left unchanged.
        If maxAktiveDSA_Disziplinen = -1 Then
            Exit Sub
        End If

        With frm_Riegen.DaGr_DSA_Matrix

            aktuelle_Spalten = frm_Riegen.DaGr_DSA_Matrix.Columns.Count - 1

            ' Two leading columns are fixed; the grid is rebuilt only when the count differs from
            ' two plus the disciplines, e.g. max index 2 needs 5 columns, giving 4 minus 2 equals
            ' 2.
            If aktuelle_Spalten - maxAktiveDSA_Disziplinen = 2 Then
            Else
                If Not frm_Riegen.DaGr_DSA_Matrix.Columns.Count <= 2 Then
                    ' Removing from the end backwards keeps the remaining indexes valid.
                    For x = aktuelle_Spalten To 2 Step -1
                        .Columns.RemoveAt(x)
                    Next x
                End If

                max = maxAktiveDSA_Disziplinen

                For SP = 0 To max

                    frm_Riegen.DaGr_DSA_Matrix.Columns.Add(strAktiveDSA_Disziplinen(SP), strAktiveDSA_Disziplinen(SP))
                    ' Discipline columns follow the two fixed ones, hence SP + 2.
                    .Columns.Item(SP + 2).Width = 100
                    .Columns.Item(SP + 2).SortMode = DataGridViewColumnSortMode.NotSortable

                Next SP

            End If

        End With

    End Sub


    Public Function func_Behinderten_index_setzen(strBehinderung_Klasse As String)
        ' Index einer der möglichen Behinderungen setzen
        Dim ix As Object

        ' Returns 0 when no entry 1 to 23 matches; on duplicates the first match wins.
        ix = 0

        For i = 1 To 23

            If strBehinderung_Klasse = strBehindertenklasse(i) Then

                ix = i
                Exit For

            End If
        Next i

        Return ix

    End Function


    Private Sub Datum_Urkundendatei_löschen()
        ' gesetztes Datum löschen

        Dim x As Integer
        Dim xDS As Integer

        With frm_Status.DaGr_Erwerber

            If .RowCount > 0 Then

                ' Only rows visible under the current filter are cleared; column 1 holds the
                ' Erwerber index.
                For x = 0 To .Rows.Count - 1
                    ' wegen Filter
                    If frm_Status.DaGr_Erwerber.Rows(x).Visible = True Then
                        xDS = CInt(frm_Status.DaGr_Erwerber.Item(1, x).Value)
                        Erwerber(xDS).dtUrkundendatei_geschrieben = Nothing

                    End If

                Next

            End If
        End With

        frm_Status.ProgressBar1.Visible = False
        Application.DoEvents()

        ' Triggers the reset button's click handler from code.
        frm_Status.btn_Reset_Grid_Erwerber.PerformClick()

    End Sub


    Public Function Func_Sportler_ID_setzen(xDs As Integer) As String

        Dim strID As String = ""

        With Erwerber

            ' A hyphenated string ID wins, otherwise a positive numeric one, e.g. 4711 gives
            ' "4711"; with neither, an empty string is returned.
            If Erwerber(xDs).strID_DOSB.Contains("-") Then
                strID = Erwerber(xDs).strID_DOSB
            ElseIf Erwerber(xDs).intID_DOSB > 0 Then
                strID = CStr(Erwerber(xDs).intID_DOSB)
            Else

            End If

        End With

        Return strID
    End Function


End Class
