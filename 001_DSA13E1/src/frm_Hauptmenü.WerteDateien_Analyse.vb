' For the given class name, writes up to three semicolon-separated value files (prefixes W_, M_,
' X_) into the year folder, creating only those that are missing. Before writing one, unless its
' path contains "Gesunde", it reloads the value tables through WerteDateienDSA_undAKs_einlesen if
' any participant has that class. It then writes the discipline arrays, using the loop counter as
' their first index. A status label is shown during the work and cleared at the end.
Imports System.IO

Partial Public Class frm_Hauptmenü

    Public Sub WerteDateien_erstellen_für_Analyse(ByVal strDatei As String)

        Dim intTest As Integer
        Dim strDatName As String = ""
        Dim Schreiber As StreamWriter

        lbl_Programm_Info.Visible = True
        lbl_Programm_Info.Text = "Moment bitte. Dateien werden kopiert..."
        Application.DoEvents()

        ' The counter chooses both the file prefix and the array row, so W_ gets row 0, M_ row 1
        ' and X_ row 2.
        For intTest = 0 To 2
            If intTest = 0 Then
                strDatName = ProgVariablen.PfadDSA_Jahr & "W_Werte_" & strDatei & ".csv"
            ElseIf intTest = 1 Then
                strDatName = ProgVariablen.PfadDSA_Jahr & "M_Werte_" & strDatei & ".csv"
            ElseIf intTest = 2 Then
                strDatName = ProgVariablen.PfadDSA_Jahr & "X_Werte_" & strDatei & ".csv"
            End If

            If Not System.IO.File.Exists(strDatName) Then
                If Not strDatName.Contains("Gesunde") Then
                    ' Stops at the first matching participant; with no match, the arrays are
                    ' written unchanged.
                    For DS = 0 To DSA.maxDimDaten
                        If Erwerber(DS).BehinderungsKlasse = strDatei Then
                            strBehKl = strDatei
                            WerteDateienDSA_undAKs_einlesen()
                            Exit For
                        End If
                    Next
                End If

                Schreiber = My.Computer.FileSystem.OpenTextFileWriter(strDatName, False, System.Text.Encoding.Default)
                Try
                    With Schreiber
                        ' The header holds the highest discipline index, so N+1 rows follow. Each
                        ' row has six fields, then bronze, silver and gold for each age class;
                        ' three classes give 6+9=15 fields.
                        .WriteLine(maxDisziplinen(intTest))
                        For Disziplin As Integer = 0 To maxDisziplinen(intTest)
                            .Write(byGruppe(intTest, Disziplin) & ";" & byStartlistenvordruck(intTest, Disziplin) & ";" & intDisziplinNr(intTest, Disziplin) & ";" & strSportDisziplin(intTest, Disziplin) & ";" & strVergleich(intTest, Disziplin) & ";" & strFormat(intTest, Disziplin) & ";")
                            For Klasse As Integer = 1 To maxAltersklassen
                                .Write(strBedingungBronze(intTest, Disziplin, Klasse) & ";" & strBedingungSilber(intTest, Disziplin, Klasse) & ";" & strBedingungGold(intTest, Disziplin, Klasse) & ";")
                            Next
                            .WriteLine(" ")
                        Next
                        .Close()
                    End With
                Catch ex As Exception
                    Schreiber.Close()
                    ' Deleting the partial file lets the existence check retry it on the next
                    ' call.
                    System.IO.File.Delete(strDatName)
                    Dim strFehler As String = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
                    Beep()
                    MsgBox(strFehler, MsgBoxStyle.Critical, "Fehler in analyse Dateien speichern...")
                Finally
                    Schreiber.Close()
                End Try
            End If
        Next

        lbl_Programm_Info.Visible = False
        lbl_Programm_Info.Text = ""
        Application.DoEvents()

    End Sub

End Class
