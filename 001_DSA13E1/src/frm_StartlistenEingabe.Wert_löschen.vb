#Region "Imports"
Imports System.data.oledb
#End Region

Partial Public Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

#Region "Beginn frm_StartlistenEingabe Declarationen"

#End Region


#Region "btn_Wert_löschen_Click"
    Private Sub btn_Wert_löschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Wert_löschen.Click
        ''Hier wird der gewählte Wert gelöscht, auf die restlichen Werte verdichtet und eine neue Urkunde je nach Modus bestimmt.

        Start.DS = CInt(DaGr_BJS.Item(0, ZeileErwerber).Value)

        Dim intBJSUrkunde As Integer
        Dim gibts_noch_Werte As Boolean
        'MK Anzahl ermitteln
        For i = 1 To Start.byAnzahl_MK
            'Prüfen ob Disziplin des PC automat_cbo_BreDi identisch ist mit der Disziplin (strDisziplinMK)  aus der Datenbank
            If Start.strDisziplinMK(i, Start.DS) = strDisziplin Then
                ' Subtract the points before they are zeroed on the next lines, or the deleted
                ' points stay in the total.
                Start.int_BJS_GesamtPunkte(Start.DS) -= Start.intPunkteMK(i, Start.DS) 'die gelöschten Punkte von der Gesamtpunktzahl abziehen

                Start.intPunkteMK(i, Start.DS) = 0 'Erreichte Punkte löschen
                Start.strWerteMK(i, Start.DS) = ""
                DaGr_BJS.Item("xBJSGesamtPkte", ZeileErwerber).Value = Start.int_BJS_GesamtPunkte(Start.DS)
                DaGr_BJS.Item("xBJSWert", ZeileErwerber).Value = "" 'Eintragen des errungenen Wertes
                DaGr_BJS.Item("xBJSPkte", ZeileErwerber).Value = Start.intPunkteMK(i, Start.DS)
                ' Lets pending window messages run so the grid shows the new values before the
                ' result grid is refilled.
                Application.DoEvents()
                DaGr_BJS_Wertung_füllen() 'DataGridview_BJS_Wertung neu füllen.
                Application.DoEvents()

                'Werte von der GridView zurückschreiben und neuen Urkunden-Status berechnen ----------------------------------------------------------------------------------------------------------------
                For j = 0 To DaGr_BJS_Wertung.Rows.Count - 1
                    'Es darf nicht das letzte (leere) Element in ListBoxWerte ausgelesen werden!!
                    If DaGr_BJS_Wertung.Item(2, j).Value.ToString <> "" Then
                        ' Stays False unless at least one row still has a value, so that no value
                        ' left gives certificate level 0 in BJS mode.
                        gibts_noch_Werte = True
                        'die urkundenrelevanten Daten zurückschreiben in arrays
                        Start.strDisziplinMK(j + 1, Start.DS) = DaGr_BJS_Wertung.Item(1, j).Value.ToString
                        Start.strWerteMK(j + 1, Start.DS) = DaGr_BJS_Wertung.Item(2, j).Value.ToString
                        Start.intPunkteMK(j + 1, Start.DS) = CInt(DaGr_BJS_Wertung.Item(3, j).Value)
                    End If
                Next
                'neue Urkunde bestimmen
                If Start.DSA.flag_BJS_Modus Then 'BJS
                    ' BJS keeps 0 with no values, 1 with any value, then 2 at the silver limit or
                    ' 3 at the gold limit; the bronze limit is not used here. With silver 500,
                    ' gold 700 and a total of 620 the result is 2.
                    Start.Erwerber(Start.DS).byBJS_Urkunde = 0

                    If gibts_noch_Werte Then
                        Start.Erwerber(Start.DS).byBJS_Urkunde = 1
                    End If

                    If Start.int_BJS_GesamtPunkte(Start.DS) >= Start.int_BJS_PkteGold(Start.DS) Then
                        Start.Erwerber(Start.DS).byBJS_Urkunde = 3
                    ElseIf Start.int_BJS_GesamtPunkte(Start.DS) >= Start.int_BJS_PkteSilber(Start.DS) Then
                        Start.Erwerber(Start.DS).byBJS_Urkunde = 2
                    End If

                    DaGr_BJS.Item("xBJSUrkunde", ZeileErwerber).Value = Start.strBJS_Bez_Urkunde(CShort(Start.Erwerber(Start.DS).byBJS_Urkunde))
                    ' Only the first matching discipline is handled, since the arrays have just
                    ' been rewritten from the grid.
                    Exit For

                ElseIf Start.DSA.flag_MK_Modus Then 'MK
                    Start.byMKUrkunde(Start.DS) = 0
                    'Bronze
                    If Start.int_BJS_GesamtPunkte(Start.DS) >= Start.int_BJS_PkteBronze(Start.DS) Then
                        ' These checks do not exclude each other, so the highest limit reached
                        ' wins; below bronze, byMKUrkunde stays 0.
                        Start.byMKUrkunde(Start.DS) = 1
                        'Silber
                    End If
                    If Start.int_BJS_GesamtPunkte(Start.DS) >= Start.int_BJS_PkteSilber(Start.DS) Then
                        Start.byMKUrkunde(Start.DS) = 2
                        'Gold
                    End If
                    If Start.int_BJS_GesamtPunkte(Start.DS) >= Start.int_BJS_PkteGold(Start.DS) Then
                        Start.byMKUrkunde(Start.DS) = 3
                    End If

                    DaGr_BJS.Item("xBJSUrkunde", ZeileErwerber).Value = Start.strUrkunde(CShort(Start.byMKUrkunde(Start.DS)))
                    Exit For
                End If

            End If
        Next

        'In ZeileErwerber steht die letzte Reiterzeile, wird sie um 1 erhöht, steht sie auf der ersten Zeile der Disziplin
        ZeileErwerber += 1

        'Prüfen ob die letzte ZeileErwerber >= RowCount (Anzahl der Zeilen=letzte Zeile) ist, dann auf Startzeile zurücksetzen
        If DaGr_BJS.RowCount = ZeileErwerber Then
            ' Past the last row, go back to the first one, e.g. RowCount 10 and row 9 becomes 10,
            ' then 0.
            ZeileErwerber = 0
            DaGr_BJS.FirstDisplayedScrollingRowIndex = ZeileErwerber
        End If
        'Zeile auf Gridview selektieren
        DaGr_BJS.Rows(ZeileErwerber).Selected = True

        'Ab der 6. Zeile Scrollen einleiten
        If ZeileErwerber > 5 Then DaGr_BJS.FirstDisplayedScrollingRowIndex = ZeileErwerber - 4

        ' DS must point at the next participant before the result grid and the limit labels are
        ' filled.
        Start.DS = CInt(DaGr_BJS.Item(0, ZeileErwerber).Value) 'DS mit der neuen ZeileErwerber besetzen
        DaGr_BJS_Wertung_füllen()

        If Start.DSA.flag_BJS_Modus Then 'BJS
            lbl_Bronze.Text = "Sieger-Urk. >= " & Start.int_BJS_PkteSilber(Start.DS).ToString
            lbl_Silber.Text = "Ehren-Urk. >= " & Start.int_BJS_PkteGold(Start.DS).ToString
        ElseIf Start.DSA.flag_MK_Modus Then
            lbl_Bronze.Text = "Bronze >= " & Start.int_BJS_PkteBronze(Start.DS)
            lbl_Silber.Text = "Silber >= " & Start.int_BJS_PkteSilber(Start.DS)
            lbl_Gold.Text = "Gold   >= " & Start.int_BJS_PkteGold(Start.DS)
        End If

        lbl_Info.Text = "Zeile: " & ZeileErwerber
        Textfeld_füllen()
    End Sub
#End Region

#Region "Mtb Masken-Umrandung nach Eingabe"
    Private Sub Mtb_Eingabe_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles Mtb_Eingabe.MaskInputRejected

    End Sub

#End Region

End Class
