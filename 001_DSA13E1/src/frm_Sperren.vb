''' <summary>
''' Lets the user lock or unlock participant records in the shared Erwerber array. A function button
''' sets byFunktion, shows the matching action buttons and refills the grid. Each action button
''' writes the lock value into the chosen records, saves all records, recounts the locks and refills
''' the grid. Going back resets the function and refreshes the grid in frm_Dateneingabe.
''' </summary>
Public Class frm_Sperren

    ' 0 = noch keine Funktion gewählt, 1 = sperren, 2 = entsperren
    Private byFunktion As Byte = 0

    ' Füllt die Tabelle mit den aktiven Datensätzen des Modus: ohne gewählte Funktion alle, beim
    ' Sperren die nicht gesperrten, beim Entsperren die gesperrten. Der Datensatz aus der
    ' Dateneingabe (ErwerberDS) wird markiert.
    Public Sub Grid_füllen()
        Dim i As Integer
        With DaGr_Erwerber
            .Rows.Clear()
            ' Columns are created only on the first fill. Later calls keep them and only clear the
            ' rows.
            If .Columns.Count = 0 Then
                .Columns.Add("DS", "DS")
                .Columns("DS").Visible = False
                .Columns.Add("Nachname", "Nachname")
                .Columns.Add("Vorname", "Vorname")
                .Columns.Add("Geburt", "Geburtsdatum")
                .Columns.Add("gesperrt", "gesperrt")
            End If
            For i = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    If .Nachname <> "|" And .byaktiv = 1 And
                       (byFunktion = 0 Or (byFunktion = 1 And .byGesperrt = 0) Or (byFunktion = 2 And .byGesperrt = 1)) Then
                        ' The hidden DS column holds the array index i, which the action handlers
                        ' pass to Sperre_setzen.
                        DaGr_Erwerber.Rows.Add(i, .Nachname, .Vorname, .dtGeburt.ToShortDateString, IIf(.byGesperrt = 1, "gesperrt", ""))
                    End If
                End With
            Next
            ' If no row holds ErwerberDS, the grid is left with nothing selected.
            .ClearSelection()
            For Each Zeile As DataGridViewRow In .Rows
                If Zeile.Cells("DS").Value = ErwerberDS Then
                    Zeile.Selected = True
                    .FirstDisplayedScrollingRowIndex = Zeile.Index
                End If
            Next
        End With
    End Sub

    Private Sub btn_sperren_Click(sender As Object, e As EventArgs) Handles btn_sperren.Click
        Funktion_wählen(1)
    End Sub

    Private Sub btn_entsperren_Click(sender As Object, e As EventArgs) Handles btn_entsperren.Click
        Funktion_wählen(2)
    End Sub

    Private Sub Funktion_wählen(Funktion As Byte)
        byFunktion = Funktion
        btn_sperren.BackColor = IIf(Funktion = 1, Color.LightGreen, Color.WhiteSmoke)
        btn_entsperren.BackColor = IIf(Funktion = 2, Color.LightGreen, Color.WhiteSmoke)
        ' Any value other than 1 is labelled as unlocking.
        btn_Funktion_ausführen.Text = IIf(Funktion = 1, "markierte sperren", "markierte entsperren")
        btn_Funktion_ausführen.Visible = True
        btn_alle_Sperren.Visible = (Funktion = 1)
        btn_alle_Entsperren.Visible = (Funktion = 2)
        DaGr_Erwerber.Enabled = True
        Grid_füllen()
    End Sub

    Private Sub btn_Funktion_ausführen_Click(sender As Object, e As EventArgs) Handles btn_Funktion_ausführen.Click
        If DaGr_Erwerber.SelectedRows.Count = 0 Then
            MsgBox("Bitte markieren Sie zuerst die Datensätze in der Tabelle.", vbInformation, strPI)
            Exit Sub
        End If
        For Each Zeile As DataGridViewRow In DaGr_Erwerber.SelectedRows
            Sperre_setzen(Zeile.Cells("DS").Value)
        Next
        Sperren_speichern()
    End Sub

    Private Sub btn_alle_Click(sender As Object, e As EventArgs) Handles btn_alle_Sperren.Click, btn_alle_Entsperren.Click
        ' The grid holds only records the current mode lists, so "alle" affects only records not
        ' yet in the target state. For example, in lock mode these are the unlocked records.
        For Each Zeile As DataGridViewRow In DaGr_Erwerber.Rows
            Sperre_setzen(Zeile.Cells("DS").Value)
        Next
        Sperren_speichern()
    End Sub

    ' Die Sperre gilt für den aktiven Modus; byGesperrt ist die Kopie davon (MODUS_setzen).
    Private Sub Sperre_setzen(xDS As Integer)
        ' Function 2 gives 0, which unlocks the record.
        Dim bySperre As Byte = IIf(byFunktion = 1, 1, 0)
        With Erwerber(xDS)
            .byGesperrt = bySperre
            If DSA.flag_MK_Modus Then
                .byMKgesperrt = bySperre
            ElseIf DSA.flag_BJS_Modus Then
                .byBJSgesperrt = bySperre
            Else
                .byDSAgesperrt = bySperre
            End If
        End With
    End Sub

    Private Sub Sperren_speichern()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Anzahl_Sperren_feststellen()
        ' The refill runs after the lock values have changed, so the changed records drop out of
        ' the filtered list.
        Grid_füllen()
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        ' With no function chosen, the next fill lists both locked and unlocked active records.
        byFunktion = 0
        Hide()
        With frm_Dateneingabe
            .Enabled = True
            .GridErwerber_füllen()
        End With
    End Sub

End Class
