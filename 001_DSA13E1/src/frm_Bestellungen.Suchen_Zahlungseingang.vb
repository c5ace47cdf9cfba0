' Handles several events of the orders form and resets a single order. Keystrokes in the search
' box build an uppercase search term in the shared field strSuchbegriff, and the grid scrolls to
' the first visible row whose buyer column starts with it. The payment button switches
' flag_Zahlungen, turns the forecast mode off and refills the grid. The guest checkbox and the
' group radio button also change shared state and then recompute or refill.
Partial Public Class frm_Bestellungen
    Inherits System.Windows.Forms.Form


    Private Sub tb_Suchen_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Suchen.KeyPress
        ' Backspace, Enter and Escape fall into empty cases, so they add nothing to the term;
        ' nothing here ever resets strSuchbegriff.
        Select Case e.KeyChar
            Case ControlChars.Back
            Case ControlChars.Cr
            Case Chr(27)
            Case Else

                With DaGr_Bestellungen
                    strSuchbegriff = strSuchbegriff & UCase(e.KeyChar)
                    ' Taste is a Byte, so converting a search term longer than 255 characters
                    ' raises an OverflowException.
                    Dim Taste As Byte = Len(strSuchbegriff)
                    Dim Zeilenzahl As Integer
                    Dim strWort As String


                    If .RowCount > 0 Then
                        For Zeilenzahl = 0 To .Rows.Count - 1
                            strWort = UCase(CStr(DaGr_Bestellungen.Item(Spalte_Grid_erwerber, Zeilenzahl).Value))
                            ' Names shorter than the term are skipped, which keeps Substring
                            ' within range; for example, term "MA" matches "MAIER" but not "MEIER"
                            ' or "M".
                            If Taste <= Len(strWort) Then
                                If (strWort.Substring(0, Taste) = strSuchbegriff) Then
                                    ' Only the first visible match counts. Hidden rows are
                                    ' passed over.
                                    If .Rows(Zeilenzahl).Visible = False Then Continue For
                                    ' Only the scroll position changes; the current selection
                                    ' stays as it was.
                                    .FirstDisplayedScrollingRowIndex = Zeilenzahl
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End With
        End Select
    End Sub

    Private Sub btn_Zahlungseingang_Click(sender As Object, e As EventArgs) Handles btn_Zahlungseingang.Click

        ' flag_Prognose is cleared before either branch runs, so the two modes are never on
        ' together.
        With btn_Prognose
            flag_Prognose = False
            .BackColor = Color.Khaki
            .Text = "Prognose anzeigen"
            flag_Prognose = False
        End With

        With btn_Zahlungseingang
            ' The button's colour is the only record of the toggle state: Khaki means off, so a
            ' click turns the payment view on.
            If .BackColor = Color.Khaki Then
                flag_Zahlungen = True
                .BackColor = Color.LightGreen
                btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
            Else
                flag_Zahlungen = False
                .BackColor = Color.Khaki
                btn_Reset_Grid_Erwerber.BackColor = Color.WhiteSmoke
            End If
        End With
        ' The grid is refilled only after both flags and colours are set.
        DaGr_Bestellungen_füllen()
    End Sub


    Private Sub chk_Gast_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Gast.CheckedChanged
        ' DS is the form's current index and selects the buyer; the order total is recomputed at
        ' once.
        Erwerber(DS).flag_Gast = chk_Gast.Checked
        GesamtBestellsumme_DS_berechnen(DS)
    End Sub

    Private Sub btn_Drucken_Kostennote_Click(sender As Object, e As EventArgs) Handles btn_Drucken_Kostennote.Click

    End Sub

    Private Sub rdb_Gruppe1_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Gruppe1.CheckedChanged
        If rdb_Gruppe1.Checked = True Then
            ' Column 5 is found by position, so reordering the grid's columns would relabel the
            ' wrong one.
            DaGr_Bestellungen.Columns(5).HeaderText = "Gruppe 1"
        Else
            DaGr_Bestellungen.Columns(5).HeaderText = "Gruppe 2"
        End If

        DaGr_Bestellungen_füllen()
    End Sub

    ''' <summary>
    ''' The DS parameter shadows the form field of the same name, and every certificate, badge and
    ''' buckle flag of that one order is set to False.
    ''' </summary>
    Public Sub Bestellungen_löschen(ByVal DS As Integer)
        With Bestellungen(DS)
            .Urkunde_Erw = False
            .Urkunde_Jug = False
            .AbzBronzeErw = False
            .AbzSilberErw = False
            .AbzGoldErw = False
            .AbzBiColor5 = False
            .AbzBiColor10 = False
            .AbzBiColor15 = False
            .AbzBiColor20 = False
            .AbzBiColor25 = False
            .AbzBiColor30 = False
            .AbzBiColor35 = False
            .AbzBiColor40 = False
            .AbzBiColor50 = False
            .AbzBiColor55 = False
            .AbzBiColor60 = False
            .AbzBiColor65 = False
            .AbzBiColor70 = False
            .AbzBiColor75 = False
            .AbzBiColor80 = False
            .BandschnalleBicolor5 = False
            .BandschnalleBicolor10 = False
            .BandschnalleBicolor15 = False
            .BandschnalleBicolor20 = False
            .BandschnalleBicolor25 = False
            .BandschnalleBicolor30 = False
            .BandschnalleBicolor35 = False
            .BandschnalleBicolor40 = False
            .BandschnalleBicolor50 = False
            .BandschnalleBicolor55 = False
            .BandschnalleBicolor60 = False
            .BandschnalleBicolor65 = False
            .BandschnalleBicolor70 = False
            .BandschnalleBicolor75 = False
            .BandschnalleBicolor80 = False

        End With

    End Sub

    Private Sub frm_Bestellungen_ContextMenuStripChanged(sender As Object, e As EventArgs) Handles Me.ContextMenuStripChanged

    End Sub

End Class
