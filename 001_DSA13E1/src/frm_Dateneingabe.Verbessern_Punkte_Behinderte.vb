' Handles parts of the participant data-entry form: bulk-setting the "wants to improve" flag on
' the visible grid rows, requiring a last name, and adjusting a disabled participant's time or
' distance by factors chosen from their disability class. Grid column 0 holds each row's index
' into the shared Erwerber array, and the shared conversion functions read the current record
' through DS, so DS must point at the right participant before they are called. The bulk handlers
' change Erwerber in memory, save it with ClassDSA.Erwerber_speichern and then refresh with
' Datensatz_setzen. The badge check compares a new entry with the Sportwerte of the other groups.
Imports System.ComponentModel
Imports DSA13_E1.Start
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the flag for every visible (filtered) row whose certificate is not gold, then saves and
    ''' refreshes; Anzahl starts at 0 and is shown at the end.
    ''' </summary>
    Private Sub erbessernAufJASetzenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerbessernAufJASetzenToolStripMenuItem.Click
        'Alle Erwerber die noch keine Urkunde in Gold haben, werden auf "Erwerber will sich verbessern gesetzt"
        Dim DS, Anzahl As Integer
        ' Cancel is the default button, so pressing Enter aborts the bulk change.
        If MsgBox("Soll für ALLE Erwerber/innen," & vbLf &
                  "die noch keinen GOLD-Urkunde haben und" & vbLf &
                  "in der Tabelle angezeigt werden der Hinweis: " & lf2 &
                  Chr(34) & "Will sich noch verbessern" & Chr(34) & lf2 &
                  "auf " & Chr(34) & "Ja" & Chr(34) & " gesetzt werden?",
                   vbQuestion + vbOKCancel + vbDefaultButton2, strPA) = vbCancel Then
            Exit Sub
        End If
        ' Only rows left visible by the current filter are processed; hidden rows keep their flag.
        For i As Integer = 0 To DaGr_Erwerber.RowCount - 1
            If DaGr_Erwerber.Rows(i).Visible Then
                ' This local DS hides the form's DS; it holds the Erwerber index from grid column
                ' 0.
                DS = DaGr_Erwerber.Item(0, i).Value
                ' Any value other than 3 qualifies, including participants without any
                ' certificate; records already flagged are counted again, so Anzahl counts
                ' matches, not actual changes.
                If Erwerber(DS).byUrkunde <> 3 Then       'Keine Goldurkunde
                    Anzahl = Anzahl + 1
                    Erwerber(DS).flag_verbessern = True
                End If
            End If

        Next
        ' Saving and refreshing happen once after the loop, and also when no record was changed.
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Datensatz_setzen()
        MsgBox(Anzahl & " Datensätze geändert." & lf2 & "Funktion abgeschlossen", MsgBoxStyle.Information, strPI)
    End Sub

    ''' <summary>
    ''' Clears the flag for visible participants who already hold a certificate, then saves and
    ''' refreshes like the handler above.
    ''' </summary>
    Private Sub VerbessernAufNEINSetzenToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles VerbessernAufNEINSetzenToolStripMenuItem.Click

        'Alle Erwerber die schon eine Urkunde erreicht haben, werden auf "Erwerber will sich NICHT verbessern gesetzt"

        Dim DS, Anzahl As Integer
        If MsgBox("Soll für ALLE Erwerber/innen," & vbLf &
                  "die eine Urkunde erreicht haben und" & vbLf &
                  "in der Tabelle angezeigt werden der Hinweis: " & lf2 &
                  Chr(34) & "Will sich noch verbessern" & Chr(34) & lf2 &
                  "auf " & Chr(34) & "NEIN" & Chr(34) & " gesetzt werden?",
                   vbQuestion + vbOKCancel + vbDefaultButton2, strPA) = vbCancel Then
            Exit Sub
        End If
        For i As Integer = 0 To DaGr_Erwerber.RowCount - 1
            If DaGr_Erwerber.Rows(i).Visible Then
                DS = DaGr_Erwerber.Item(0, i).Value
                ' Only certificate levels 1 to 3 with the flag currently True are changed, so here
                ' Anzahl counts real changes; participants without a certificate keep their flag.
                If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 And Erwerber(DS).flag_verbessern Then
                    Anzahl = Anzahl + 1
                    Erwerber(DS).flag_verbessern = False
                End If
            End If

        Next
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Datensatz_setzen()
        MsgBox(Anzahl & " Datensätze geändert." & lf2 & "Funktion abgeschlossen", MsgBoxStyle.Information, strPI)

    End Sub

    Private Sub tb_Nachname_Validating(sender As Object, e As CancelEventArgs) Handles tb_Nachname.Validating
        ' An empty slot outside a new entry (after "Neueingabe abbrechen" with no records) is no record.
        If Not flag_Neueingabe And Erwerber(DS).Nachname = "|" Then Exit Sub
        ' A name of only spaces counts as empty; e.Cancel keeps focus in the box until a name is
        ' entered, and the yellow background is not reset in this handler.
        If Trim(tb_Nachname.Text) = "" Then
            tb_Nachname.BackColor = Color.Yellow
            Beep()
            MsgBox("Ein Nachname ist zwingend erforderlich", MsgBoxStyle.Critical, strPI)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking the group box itself resets the group selection through Gruppen_Reset.
    ''' </summary>
    Private Sub grp_Sportwerte_Click(sender As Object, e As EventArgs) Handles grp_Sportwerte.Click
        Gruppen_Reset()
    End Sub

    ''' <summary>
    ''' Scales a measured run time by a factor picked from the current participant's byBJS_BehKl (1
    ''' to 12) and byGeschlecht (0 or 1); any other class or sex value leaves the time unchanged.
    ''' </summary>
    Public Shared Function Func_Punkte_BJS_Beh_Sek(Sekunden As Double, Wettkampf As String) As Double
        Dim byGeschlecht As Byte = Erwerber(DS).byGeschlecht
        If Wettkampf.Contains("Laufen 50m") Or
           Wettkampf.Contains("Laufen 75m") Or
           Wettkampf.Contains("Laufen 100m") Then
            ' Sprint branch: for example class 4 with byGeschlecht 0 on 100m turns 20 s into 20 *
            ' 0.76 = 15.2 s.
            Select Case Erwerber(DS).byBJS_BehKl
                Case 1  '  A     LfsB
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.95
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.95
                Case 2  '  B1    FB     *1,5
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.67
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.87
                Case 3  '  B2
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.62
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.69
                Case 4  '  C1    FB     *1
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.76
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.82
                Case 5  '  C2
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.62
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.69
                Case 6  '  D1    FB     *1
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.45
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.51
                Case 7  '  D2
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.85
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.86
                Case 8  '  D3
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.85
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.9
                Case 9  '  E1
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.95
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.95
                Case 10  ' E2
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.98
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.98
                Case 11  ' F1
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.84
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.89
                Case 12  ' G3
                    If byGeschlecht = 0 Then Sekunden = Sekunden * 0.6
                    If byGeschlecht = 1 Then Sekunden = Sekunden * 0.6

            End Select
        Else

            ' Endurance branch; a Wettkampf matching neither branch is returned unscaled.
            If Wettkampf.Contains("800m Lauf") Or
               Wettkampf.Contains("1000m Lauf") Then
                Select Case Erwerber(DS).byBJS_BehKl
                    Case 1  '  A     LfsB
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.95
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.95
                    Case 2  '  B1    FB     *1,5
                        ' Classes 2 and 12 multiply by 9999 on these distances, giving a time far
                        ' above any real result.
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 9999
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 9999
                    Case 3  '  B2
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.84
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.93
                    Case 4  '  C1    FB     *1
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.68
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.84
                    Case 5  '  C2
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.7
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.82
                    Case 6  '  D1    FB     *1
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.64
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.73
                    Case 7  '  D2
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.82
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.86
                    Case 8  '  D3
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.91
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.91
                    Case 9  '  E1
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.97
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.97
                    Case 10  ' E2
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.99
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.99
                    Case 11  ' F1
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 0.88
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 0.94
                    Case 12  ' G3
                        If byGeschlecht = 0 Then Sekunden = Sekunden * 9999
                        If byGeschlecht = 1 Then Sekunden = Sekunden * 9999

                End Select

            End If
        End If

        ' Only a result of exactly 99999 is turned into 0; every other value is returned as
        ' computed.
        If Sekunden = 99999 Then Sekunden = 0
        Return Sekunden
    End Function

    ''' <summary>
    ''' Raises a thrown or jumped distance by dividing it by a factor below 1, chosen from the class
    ''' code that strBehindertenklasse returns for byBehindert; unlisted codes and other disciplines
    ''' pass through unchanged.
    ''' </summary>
    Public Shared Function Func_Punkte_mk_Beh_mtr(Meter As Double, Wettkampf As String) As Double      ' Herabsetzung der Meterzahl
        Dim strAlter As String = ""
        Dim strBehKlasse As String = strBehindertenklasse(Erwerber(DS).byBehindert)
        ' Participants older than 17 are marked "E", which applies a second division in some jump
        ' classes.
        If Erwerber(DS).intAlter > 17 Then strAlter = "E"
        If Wettkampf.Contains("Kugel") Or
           Wettkampf.Contains("Wurf") Or
           Wettkampf.Contains("Schlag") Then
            ' Throw factors: for example class "H3" turns 10 m into 10 / 0.5 = 20 m.
            Select Case strBehKlasse
                Case "A"
                    Meter = Meter / 0.95
                Case "B1", "F2", "F3"
                    Meter = Meter / 0.95
                Case "B2", "C1"
                    Meter = Meter / 0.85
                Case "C2", "D1", "F1", "G1"
                    Meter = Meter / 0.8
                Case "D2", "G2", "H1", "I"
                    Meter = Meter / 0.7
                Case "G3", "H2"
                    Meter = Meter / 0.6
                Case "H3"
                    Meter = Meter / 0.5
                Case "J"
                    Meter = Meter / 0.4
            End Select
        ElseIf Wettkampf.Contains("Hochsprung") Or
           Wettkampf.Contains("Weitsprung") Or
           Wettkampf.Contains("Standweitsprung") Then
            ' Jump factors; for an adult in "D1", 4.00 m becomes 4 / 0.95 = 4.21 m and then 4.21 /
            ' 0.9 = 4.68 m, because both divisions apply one after the other.
            Select Case strBehKlasse
                Case "A"
                    Meter = Meter / 0.95
                Case "B1", "F1"
                    Meter = Meter / 0.8
                Case "B2", "G1", "I"
                    Meter = Meter / 0.7
                Case "D1"
                    Meter = Meter / 0.95
                    If strAlter = "E" Then Meter = Meter / 0.9
                Case "D2", "E1"
                    Meter = Meter / 0.9
                    If strAlter = "E" Then Meter = Meter / 0.85
                Case "E2"
                    Meter = Meter / 0.85
                    If strAlter = "E" Then Meter = Meter / 0.8
                Case "F2", "F3"
                    Meter = Meter / 0.9
                Case "G2", "J"
                    Meter = Meter / 0.5
                Case "G3"
                    Meter = Meter / 0.3
            End Select

        End If

        Return Meter
    End Function
    ''' <summary>
    ''' Shortens a sprint time by dividing it by a factor above 1, chosen from the class code of the
    ''' current participant's byBehindert.
    ''' </summary>
    Public Shared Function Func_Punkte_MK_Beh_Sek(Sekunden As Double, Wettkampf As String) As Double
        Dim strBehKlasse = strBehindertenklasse(Erwerber(DS).byBehindert)
        'Erwerber A - D1  E1  /  1,05 
        'Erwerber B1, F1  E1  /  1,2 
        'Erwerber B2, C1, Gl  E1  /  1,3 
        'Erwerber D2, E1, F2, F3  E1  /  1,1
        'Erwerber E2  E1  /  1,15
        'Erwerber G2, J  E1  /  1,5
        'Erwerber G3  E1  /  1,7


        Dim intAlter As Integer = Erwerber(DS).intAlter
        If Wettkampf.Contains("50m") Or
           Wettkampf.Contains("75m") Or
           Wettkampf.Contains("100m") Then
            ' For example class "B2" on 100m turns 13 s into 13 / 1.3 = 10 s; unlisted codes stay
            ' unchanged.
            Select Case strBehKlasse
                Case "A", "D1"
                    Sekunden = Sekunden / 1.05
                Case "B1", "F1"
                    Sekunden = Sekunden / 1.2
                Case "B2", "C1", "G1", "I"
                    Sekunden = Sekunden / 1.3
                Case "D2", "E1", "F2", "F3"
                    Sekunden = Sekunden / 1.1
                Case "E2"
                    Sekunden = Sekunden / 1.15
                Case "G2", "J"
                    Sekunden = Sekunden / 1.5
                Case "G3"
                    Sekunden = Sekunden / 1.7
            End Select
        ElseIf Wettkampf.Contains("800m Lauf") Or
           Wettkampf.Contains("1000m Lauf") Then

        End If

        Return Sekunden

    End Function

    ''' <summary>
    ''' Reports whether the participant already holds an association badge in another group, so that
    ''' a second one is refused; entries are told apart by their first character, with numbered
    ''' entries counting as normal disciplines.
    ''' </summary>
    Private Function Func_Doppelte_Verbandabzeichen_prüfen(xds As Integer, neueDisziplin As String) As Boolean
        'Return: True = es wurden 2 Verbandsabzeichen einer Art gefunden, es gibt nur "Ja" oder "Lehrschein"
        'Return: False = Nichts oder nur 1 Verbandzeichen gefunden "Ja" oder "Lehrschein" was OK ist. 
        Dim blnFehlerhafteEingabe As Boolean = False

        ' Only entries starting with a non-digit are checked; neueDisziplin must not be empty,
        ' since Substring(0, 1) needs at least one character.
        If Not IsNumeric(neueDisziplin.Substring(0, 1)) Then
            With Sportwerte(xds)
                ' Each slot is skipped when it is empty, holds "Ausgl.", or belongs to the group
                ' being edited (Gruppe), so overwriting the current group's own badge is allowed;
                ' the non-empty test also keeps Substring safe.
                If .Wert1 <> "" And .Wert1 <> "Ausgl." And Gruppe <> 1 Then
                    If Not IsNumeric(.Wert1.Substring(0, 1)) Then blnFehlerhafteEingabe = True   ' Wenn bereits ein Verbandabzeichen eingetragen wurde
                End If
                If .Wert2 <> "" And .Wert2 <> "Ausgl." And Gruppe <> 2 Then
                    If Not IsNumeric(.Wert2.Substring(0, 1)) Then blnFehlerhafteEingabe = True   ' Wenn bereits ein Verbandabzeichen eingetragen wurde
                End If
                If .Wert3 <> "" And .Wert3 <> "Ausgl." And Gruppe <> 3 Then
                    If Not IsNumeric(.Wert3.Substring(0, 1)) Then blnFehlerhafteEingabe = True   ' Wenn bereits ein Verbandabzeichen eingetragen wurde
                End If
                If .Wert4 <> "" And .Wert4 <> "Ausgl." And Gruppe <> 4 Then
                    If Not IsNumeric(.Wert4.Substring(0, 1)) Then blnFehlerhafteEingabe = True  ' Wenn bereits ein Verbandabzeichen eingetragen wurde
                End If

                If blnFehlerhafteEingabe Then
                    Beep()
                    MsgBox("Sie haben bereits ein Verbandsabzeichen gesetzt." & lf2 &
                           "Ein Verbandsabzeichen darf nur einmal genutzt werden.",
                           MsgBoxStyle.Exclamation, strPI)
                    ' After the warning the badge selection is hidden, and True is returned so the
                    ' caller can reject the entry.
                    grp_Verbandsabzeichen.Visible = False
                End If
            End With
        End If
        Return blnFehlerhafteEingabe
    End Function
End Class
