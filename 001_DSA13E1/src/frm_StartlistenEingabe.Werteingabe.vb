Imports System.IO

Partial Public Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

#Region "Anzeige"
    ''' <summary>
    ''' Die Form ist maximiert (Designer); Load setzt trotzdem eine Größe, die Mono statt der
    ''' maximierten übernimmt. Die Eingabegruppe liegt unter der bildschirmhohen Tabelle.
    ''' </summary>
    Private Sub frm_StartlistenEingabe_Shown_Bildschirm(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' When the form opens maximized, its bounds are set to the primary screen's working area,
        ' which leaves out the taskbar. This replaces the size that Load gave it.
        If WindowState = FormWindowState.Maximized Then Bounds = Screen.PrimaryScreen.WorkingArea
    End Sub
#End Region

#Region "Werteingabe"
    ''' <summary>
    ''' Enter im Eingabefeld übernimmt den Wert für die aktuelle Zeile und geht zur nächsten.
    ''' </summary>
    Private Sub Mtb_Eingabe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Mtb_Eingabe.KeyPress
        ' Any key other than Enter is left to the masked box. Enter is marked as handled so the
        ' control does no default processing of its own.
        If e.KeyChar <> ChrW(13) Then Exit Sub
        e.Handled = True
        ' The flag is cleared here, so only the single KeyPress that follows a KeyDown is skipped.
        ' An Enter that arrives only as KeyPress still takes the value.
        If flag_Enter_KeyDown Then
            flag_Enter_KeyDown = False
            Exit Sub
        End If
        ' This is reached only when KeyDown has not already taken the value for this Enter.
        Wert_übernehmen()
    End Sub

    ''' <summary>
    ''' Mono meldet Enter in der einzeiligen MaskedTextBox nicht sicher als KeyPress (erst während
    ''' des nächsten DoEvents, trotz SuppressKeyPress): KeyDown übernimmt den Wert, das
    ''' nachlaufende KeyPress wird über flag_Enter_KeyDown übergangen.
    ''' </summary>
    Private Sub Mtb_Eingabe_KeyDown(sender As Object, e As KeyEventArgs) Handles Mtb_Eingabe.KeyDown
        ' Setting the flag before Wert_übernehmen lets the KeyPress that may follow recognise this
        ' Enter as already handled.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        flag_Enter_KeyDown = True
        Wert_übernehmen()
    End Sub

    ''' <summary>
    ''' This flag is shared by the KeyDown and KeyPress handlers of Mtb_Eingabe. It is True only
    ''' between a KeyDown for Enter and the next KeyPress for Enter.
    ''' </summary>
    Private flag_Enter_KeyDown As Boolean

    Private Sub Wert_übernehmen()
        ' DSA mode works on DaGr_Erwerber, and BJS and MK modes work on DaGr_BJS. ZeileErwerber
        ' indexes whichever grid is chosen here.
        Dim Grid As DataGridView = IIf(DSA.flag_DSA_Modus, DaGr_Erwerber, DaGr_BJS)
        ' With an empty start list there is no row to take a value for, so nothing is changed.
        If Grid.RowCount = 0 Then Exit Sub
        ' Der Wert wird ohne Maske weitergegeben; die nächste Zeile setzt die Maske wieder
        ' (Textfeld_füllen).
        Dim Wert As String = Mtb_Eingabe.Text
        ' Wert is read before the mask is removed and written back right after. The box therefore
        ' keeps the typed text while the entry is processed.
        Mtb_Eingabe.Mask = ""
        Mtb_Eingabe.PromptChar = "_"c
        Mtb_Eingabe.Text = Wert
        ' Only the DSA path can reject a value. Wert_BJS_MK_eintragen returns nothing, so BJS and
        ' MK input always moves on to the next row.
        Dim flag_eingetragen As Boolean = True
        If DSA.flag_DSA_Modus Then
            flag_eingetragen = FuncWert_eintragen(Wert)
        Else
            Wert_BJS_MK_eintragen(Wert)
        End If
        Mtb_Eingabe.PromptChar = "0"c
        ' On success the next row is shown. On rejection the mask from textformat is put back, the
        ' typed value is restored and all of it is selected, so the user can simply type over it
        ' on the same row.
        If flag_eingetragen Then
            nächste_Zeile()
        Else
            Mtb_Eingabe.Mask = textformat
            Mtb_Eingabe.TextMaskFormat = MaskFormat.IncludePromptAndLiterals ' Mono setzt es mit der Maske zurück
            Mtb_Eingabe.Text = Wert
            Mtb_Eingabe.Focus()
            Mtb_Eingabe.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' DSA: Wert prüfen, Stufe bestimmen und in die Gruppe sGruppe von Sportwerte(DS) schreiben,
    ''' wenn die Leistung besser ist als die vorhandene. Danach Schwimmnachweis, Urkunde und die
    ''' Disziplinentabellen.
    ''' </summary>
    Friend Function FuncWert_eintragen(ByVal Wert As String) As Boolean
        ' DS is the record number in column 0 of the current row. All the Erwerber and Sportwerte
        ' accesses below use it.
        DS = CInt(DaGr_Erwerber.Item(0, ZeileErwerber).Value)
        ' Keine Eingabe: Teilnehmer ohne Leistung, weiter zur nächsten Zeile.
        If ClassDSA.FuncKeine_Eingabe(Wert) Then Return True
        ' The participant's value data is set first and the discipline data second. Zeile_anzeigen
        ' builds its limit labels from strOperator, strBronze, strSilber and strGold after the
        ' same two calls.
        ClassDSA.Wertedatei_zum_DS_setzen(DS)
        ClassDSA.Daten_Disziplin_setzen(strDisziplin)
        ' A value outside the discipline's range returns False. The caller then restores the mask
        ' and stays on the row.
        If Not ClassDSA.FuncBandbreite_Sportwerte_prüfen(strDisziplin, Wert, textformat) Then Return False
        Dim neueStufe As Byte
        ' Discipline numbers whose last two digits are 50 to 98 get level 3 without a value check.
        ' For example, 1257 Mod 100 = 57 gives level 3, while 1299 gives 99 and goes through the
        ' normal check.
        If DisziplinNr Mod 100 >= 50 And DisziplinNr Mod 100 < 99 Then
            neueStufe = 3
        ElseIf strBronze = "x" Then
            Beep()
            MsgBox("Die Disziplin " & strDisziplin & " ist für die Altersklasse " & Erwerber(DS).AK & " nicht zugelassen.", MsgBoxStyle.Exclamation, strPI)
            Return True
        Else
            neueStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Wert)
        End If

        Dim alteDisziplin As String = ""
        Dim alterWert As String = ""
        Dim alteStufe As Byte
        ' This reads the entry already stored in group sGruppe, so the new performance can be
        ' compared with it.
        With Sportwerte(DS)
            Select Case sGruppe
                Case 1 : alteDisziplin = .Disziplin1 : alterWert = .Wert1 : alteStufe = .byStufe1
                Case 2 : alteDisziplin = .Disziplin2 : alterWert = .Wert2 : alteStufe = .byStufe2
                Case 3 : alteDisziplin = .Disziplin3 : alterWert = .Wert3 : alteStufe = .byStufe3
                Case 4 : alteDisziplin = .Disziplin4 : alterWert = .Wert4 : alteStufe = .byStufe4
            End Select
        End With
        ' A new value replaces the old one when the group is empty or the new level is higher, for
        ' example old level 2 and new level 3.
        flag_Leistung_verbessert = alteDisziplin = "" Or neueStufe > alteStufe
        ' For the same discipline at the same level, the values themselves decide. With ">" a
        ' positive comparison counts as better, and with "<" a negative one does. A different
        ' discipline at the same or a lower level keeps the old entry.
        If alteDisziplin = strDisziplin And neueStufe = alteStufe Then
            If strOperator = ">" And frm_Dateneingabe.FuncWerte_vergleichen(Wert, alterWert) > 0 Then flag_Leistung_verbessert = True
            If strOperator = "<" And frm_Dateneingabe.FuncWerte_vergleichen(Wert, alterWert) < 0 Then flag_Leistung_verbessert = True
        End If

        ' The whole group is overwritten: discipline, value, level, discipline number, date, place
        ' and examiner.
        If flag_Leistung_verbessert Then
            With Sportwerte(DS)
                Select Case sGruppe
                    Case 1
                        .Disziplin1 = strDisziplin : .Wert1 = Wert : .byStufe1 = neueStufe : .intDisziplinNr1 = DisziplinNr
                        .Abnahmedatum1 = strDatum : .AbnahmeOrt1 = strAbnahmeort : .Prüfer1 = PrüferKürzel
                    Case 2
                        .Disziplin2 = strDisziplin : .Wert2 = Wert : .byStufe2 = neueStufe : .intDisziplinNr2 = DisziplinNr
                        .Abnahmedatum2 = strDatum : .AbnahmeOrt2 = strAbnahmeort : .Prüfer2 = PrüferKürzel
                    Case 3
                        .Disziplin3 = strDisziplin : .Wert3 = Wert : .byStufe3 = neueStufe : .intDisziplinNr3 = DisziplinNr
                        .Abnahmedatum3 = strDatum : .AbnahmeOrt3 = strAbnahmeort : .Prüfer3 = PrüferKürzel
                    Case 4
                        .Disziplin4 = strDisziplin : .Wert4 = Wert : .byStufe4 = neueStufe : .intDisziplinNr4 = DisziplinNr
                        .Abnahmedatum4 = strDatum : .AbnahmeOrt4 = strAbnahmeort : .Prüfer4 = PrüferKürzel
                End Select
            End With
            ' The swimming proof and the certificate are checked only after Sportwerte has been
            ' updated, because Urkunde_prüfen follows right after. The certificate cell is then
            ' filled only for byUrkunde 1 to 3.
            Schwimmnachweis_prüfen()
            Urkunde_prüfen(DS)
            Erwerber(DS).dtÄnderung = Now
            Erwerber(DS).Nutzer = strLoginNutzer
            DaGr_Erwerber.Item("xWert", ZeileErwerber).Value = Wert
            DaGr_Erwerber.Item("xUrkGrp", ZeileErwerber).Value = strUrkunde(neueStufe)
            DaGr_Erwerber.Item("xstufevorhanden", ZeileErwerber).Value = 1
            If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                DaGr_Erwerber.Item("xUrkunde", ZeileErwerber).Value = strUrkunde(Erwerber(DS).byUrkunde)
            End If
        End If
        ' The row is marked as recorded even when the performance was not better than the stored
        ' one.
        DaGr_Erwerber.Item("xStatus", ZeileErwerber).Value = "erfasst"
        ' Jeder Versuch geht in die Liste aller abgelegten Disziplinen.
        abgelegte_beste_Disziplinen_speichern(sGruppe, strDisziplin)
        Return True
    End Function

    ''' <summary>
    ''' BJS/MK: Wert und Punkte in die Disziplin der Startliste schreiben, Gesamtpunkte und
    ''' Urkunde folgen (BJS über frm_Dateneingabe.GridBJS_füllen).
    ''' </summary>
    Private Sub Wert_BJS_MK_eintragen(ByVal Wert As String)
        DS = CInt(DaGr_BJS.Item(0, ZeileErwerber).Value)
        ' Only the first slot that holds the current discipline receives the value.
        For j = 1 To byAnzahl_MK
            If strDisziplinMK(j, DS) = strDisziplin Then
                ' Empty input clears that slot's value and points. Disciplines whose name contains
                ' "Stein" are scored with the international points function, and all others with
                ' Func_Punkte_prüfen, both using the participant's gender.
                If ClassDSA.FuncKeine_Eingabe(Wert) Then
                    strWerteMK(j, DS) = ""
                    intPunkteMK(j, DS) = 0
                ElseIf strDisziplin.Contains("Stein") Then
                    strWerteMK(j, DS) = Wert
                    intPunkteMK(j, DS) = frm_Dateneingabe.Func_Punkte_prüfen_International(strDisziplin, Wert, Erwerber(DS).byGeschlecht)
                Else
                    strWerteMK(j, DS) = Wert
                    intPunkteMK(j, DS) = frm_Dateneingabe.Func_Punkte_prüfen(strDisziplin, Wert, Erwerber(DS).byGeschlecht)
                End If
                DaGr_BJS.Item("xBJSWert", ZeileErwerber).Value = strWerteMK(j, DS)
                DaGr_BJS.Item("xBJSPkte", ZeileErwerber).Value = intPunkteMK(j, DS)
                Exit For
            End If
        Next
        ' In BJS mode the total and the certificate come from frm_Dateneingabe.GridBJS_füllen and
        ' are only read here.
        If DSA.flag_BJS_Modus Then
            frm_Dateneingabe.GridBJS_füllen()
            DaGr_BJS.Item("xBJSUrkunde", ZeileErwerber).Value = strBJS_Bez_Urkunde(Erwerber(DS).byBJS_Urkunde)
        Else
            ' MK mode rebuilds the total from all slots. The checks then run in ascending order,
            ' so the highest limit reached wins. With bronze 300, silver 500, gold 700 and a total
            ' of 620, the result is 2.
            int_BJS_GesamtPunkte(DS) = 0
            For j = 1 To byAnzahl_MK
                int_BJS_GesamtPunkte(DS) += intPunkteMK(j, DS)
            Next
            byMKUrkunde(DS) = 0
            If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteBronze(DS) Then byMKUrkunde(DS) = 1
            If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteSilber(DS) Then byMKUrkunde(DS) = 2
            If int_BJS_GesamtPunkte(DS) >= int_BJS_PkteGold(DS) Then byMKUrkunde(DS) = 3
            DaGr_BJS.Item("xBJSUrkunde", ZeileErwerber).Value = strUrkunde(byMKUrkunde(DS))
        End If
        ' The total cell is written in both modes, and the result grid is then refilled for the
        ' current DS.
        DaGr_BJS.Item("xBJSGesamtPkte", ZeileErwerber).Value = int_BJS_GesamtPunkte(DS)
        DaGr_BJS_Wertung_füllen()
    End Sub

    ''' <summary>
    ''' Zur nächsten Zeile der Startliste (nach der letzten wieder zur ersten).
    ''' </summary>
    Private Sub nächste_Zeile()
        Dim Grid As DataGridView = IIf(DSA.flag_DSA_Modus, DaGr_Erwerber, DaGr_BJS)
        ' The row index wraps to 0 after the last row. For example, with RowCount 10, row 9
        ' becomes 10 and then 0.
        ZeileErwerber += 1
        If ZeileErwerber >= Grid.RowCount Then ZeileErwerber = 0
        Grid.ClearSelection()
        Grid.Rows(ZeileErwerber).Selected = True
        ' From row 6 on, the grid scrolls so that the current row stays four rows below the top.
        ' For example, row 8 shows row 4 first. Rows 0 to 5 scroll to the top.
        If ZeileErwerber > 5 Then Grid.FirstDisplayedScrollingRowIndex = ZeileErwerber - 4 Else Grid.FirstDisplayedScrollingRowIndex = 0
        Zeile_anzeigen()
    End Sub

    Private Sub Zeile_anzeigen()
        ' DSA mode loads the participant's data and the discipline data so the three limit labels
        ' show the operator and the limits. BJS and MK modes only set the discipline and refill
        ' the result grid.
        If DSA.flag_DSA_Modus Then
            DS = CInt(DaGr_Erwerber.Item(0, ZeileErwerber).Value)
            ClassDSA.Wertedatei_zum_DS_setzen(DS)
            ClassDSA.Daten_Disziplin_setzen(strDisziplin)
            lbl_Bronze.Text = "Br.  " & strOperator & "= " & strBronze
            lbl_Silber.Text = "Si.  " & strOperator & "= " & strSilber
            lbl_Gold.Text = "Go.  " & strOperator & "= " & strGold
        Else
            DS = CInt(DaGr_BJS.Item(0, ZeileErwerber).Value)
            ClassDSA.Daten_Disziplin_setzen(strDisziplin)
            DaGr_BJS_Wertung_füllen()
        End If
        lbl_Name.Text = Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
        ' Textfeld_füllen runs last, once DS and the discipline data for the new row are in place.
        Textfeld_füllen()
    End Sub

    ''' <summary>
    ''' F12 / "Startliste bearbeitet": Werte speichern und die Startliste als bearbeitet ("OK")
    ''' kennzeichnen.
    ''' </summary>
    Private Sub btn_Fertig_Click(sender As Object, e As EventArgs) Handles btn_Fertig.Click
        ' Without an opened start list file, nothing is saved.
        If String.IsNullOrEmpty(strDatei) Then Exit Sub
        If DSA.flag_DSA_Modus Then
            ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            frm_Dateneingabe.DaGr_Disziplinen_speichern()
        Else
            ClassDSA.Sportwerte_BJS_speichern()
        End If
        ' The file name is appended directly to the start list folder path.
        Dim Pfad As String = ProgVariablen.PfadStartlisten & strDatei
        If File.Exists(Pfad) Then
            ' The file is read and written with the system's default encoding, and only its first
            ' line is replaced by "OK". An empty or missing file is left as it is, but the message
            ' below is still shown.
            Dim Zeilen() As String = File.ReadAllLines(Pfad, System.Text.Encoding.Default)
            If Zeilen.Length > 0 Then
                Zeilen(0) = "OK"
                File.WriteAllLines(Pfad, Zeilen, System.Text.Encoding.Default)
                DaGr_Startlisten.Item(0, ZeileStartliste).Value = "OK"
            End If
        End If
        MsgBox("Startliste " & strDatei & " bearbeitet und gespeichert.", MsgBoxStyle.Information, strPI)
    End Sub
#End Region

#Region "BJS/MK"
    ''' <summary>
    ''' Zeigt die Disziplinen, Werte und Punkte von DS (BJS/MK) in DaGr_BJS_Wertung.
    ''' </summary>
    Private Sub DaGr_BJS_Wertung_füllen()
        ' Only slots with a discipline get a row. Column 0 holds the slot number j, followed by
        ' discipline, value, points and group.
        DaGr_BJS_Wertung.Rows.Clear()
        For j = 1 To byAnzahl_MK
            If strDisziplinMK(j, DS) <> "" Then
                DaGr_BJS_Wertung.Rows.Add(j, strDisziplinMK(j, DS), strWerteMK(j, DS), intPunkteMK(j, DS), byGruppeMK(j, DS))
            End If
        Next
        DaGr_BJS_Wertung.ClearSelection()
    End Sub

    Private Sub DaGr_BJS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_BJS.CellClick
        ' Header clicks report row -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        ZeileErwerber = e.RowIndex
        Zeile_anzeigen()
    End Sub
#End Region

#Region "Abnahmeort / Suchen"
    Private Sub lst_Abnahmeorte_SL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Abnahmeorte_SL.SelectedIndexChanged
        ' Clearing the selection raises the event with index -1. The place set before is kept.
        If lst_Abnahmeorte_SL.SelectedIndex < 0 Then Exit Sub
        strAbnahmeort = CStr(lst_Abnahmeorte_SL.SelectedItem)
        lbl_Abnahmeort.Text = strAbnahmeort
    End Sub

    Private Sub tb_suchen_Enter(sender As Object, e As EventArgs) Handles tb_suchen.Enter
        tb_suchen.BackColor = Color.Yellow
        tb_suchen.SelectAll()
    End Sub

    ''' <summary>
    ''' Sucht die eingegebene DS-Nr. in der geöffneten Startliste und wählt ihre Zeile.
    ''' </summary>
    Private Sub tb_suchen_Leave(sender As Object, e As EventArgs) Handles tb_suchen.Leave
        tb_suchen.BackColor = Color.White
        ' Non-numeric input does no search at all.
        If Not IsNumeric(tb_suchen.Text) Then Exit Sub
        Dim Grid As DataGridView = IIf(DSA.flag_DSA_Modus, DaGr_Erwerber, DaGr_BJS)
        ' The first row whose column 0 equals the number becomes the current row. If no row
        ' matches, only the name label changes and ZeileErwerber stays as it was.
        For i = 0 To Grid.RowCount - 1
            If CInt(Grid.Item(0, i).Value) = CInt(tb_suchen.Text) Then
                ZeileErwerber = i
                Grid.ClearSelection()
                Grid.Rows(i).Selected = True
                Grid.FirstDisplayedScrollingRowIndex = i
                Zeile_anzeigen()
                Exit Sub
            End If
        Next
        lbl_Name.Text = "nicht in der Startliste"
    End Sub
#End Region

End Class
