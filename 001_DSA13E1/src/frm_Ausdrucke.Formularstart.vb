' Sets up the print and evaluation form and keeps its gender, record-type and age-class filters in
' step. On load it places and sizes the group boxes and grids, with several heights derived from
' the screen height. It puts the printer chosen in the main menu into the title and applies the
' "all" gender choice. Gender, record-type and age-class controls write shared filter state (GS,
' strFilterGS, strFilterAK, byAKgewählt), and each handler then passes on to Filter_AK_setzen or
' Filter_setzen. The "all age classes" radio and the single age-class boxes exclude each other,
' and several handlers return at once while flag_Intialisierung is set. Closing saves settings,
' hides the panels and hands control back to the main menu.
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form



    '######################################################################################
    '############   START FORM    #########################################################
    '######################################################################################
    Private Sub alleZahlen(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Startnummer_von.KeyPress, tb_Startnummer_bis.KeyPress
        ' Both start-number boxes pass each keystroke through FuncCheckEingabeKey in "alleZahlen"
        ' mode, and the key it returns replaces the typed one, so that check alone decides what
        ' reaches the box.
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
    End Sub

    ''' <summary>
    ''' Returns the grouping text printed for record ds, chosen by the setting
    ''' bySL_Sparte_Grp1_Grp2_drucken.
    ''' </summary>
    Public Function FuncTE_drucken(ds As Integer) As String
        ' Sparte is the fallback: a setting of 1 gives Gruppe1, 2 gives Gruppe2 and 3 gives
        ' Klasse, while any other value, for example 0, leaves Sparte as the result.
        FuncTE_drucken = Erwerber(ds).Sparte
        '1=Gruppe; 2=Kategorie; 3=Klasse(Ketten-/Paarf);
        Select Case Einstellungen.bySL_Sparte_Grp1_Grp2_drucken
            Case 1
                FuncTE_drucken = Erwerber(ds).Gruppe1
            Case 2
                FuncTE_drucken = Erwerber(ds).Gruppe2
            Case 3
                FuncTE_drucken = Erwerber(ds).Klasse
        End Select
    End Function

    Private Sub NurZahlen1_9_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Anzahl_Ausdrucke_Laufzettel.KeyPress
        ' Same filtering as the start-number boxes, but in "Zahlen1-9" mode for the number of
        ' copies.
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "Zahlen1-9")
    End Sub

    Private Sub frm_Ausdrucke_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The runs of spaces (28, 44 and 22) push the four group titles apart so they sit over
        ' their columns, and a change of font or column width will throw them out of line.
        lbl_SL_drucken_überschrift.Text = "Gruppe 1   Ausdauer" & Space(28) & "Gruppe 2    Kraft" & Space(44) &
                                            "Gruppe 3  Schnelligkeit" & Space(22) & "Gruppe 4  Koordination"
        With grp_Filter
            .Location = New Point(338, 12)
            ' grp_Filter must be sized first, because several later controls take their height
            ' from grp_Filter.Height. Example: ScreenHeight 1080 makes it 1005 high, DaGr_Anzeige
            ' 920, grp_Bestenliste and Grp_Bestenliste_anzeigen 995, and
            ' lst_Disziplinen_Bestenliste 925.
            .Size = New Size(1010, ScreenHeight - 75)
        End With
        With DaGr_Anzeige
            .Location = New Point(264, 80)
            .Size = New Size(360, grp_Filter.Height - 85)
        End With
        With DaGr_Serie
            .Location = New Point(565, 10)
            .Size = New Size(350, 670)
        End With
        With grp_Auswahllisten
            .Location = New Point(338, 12)
            .Size = New Size(916, 720)
        End With
        With grp_Bedingungen
            .Location = New Point(175, 3)
            .Size = New Size(300, 650)
        End With
        With grp_Bedingen_Beh
            .Location = New Point(480, 3)
            .Size = New Size(396, 650)
        End With
        With grp_Bestenliste
            .Location = New Point(620, 5)
            .Size = New Size(290, grp_Filter.Height - 10)
        End With
        With Grp_Bestenliste_anzeigen
            .Location = New Point(2, 1)
            .Size = New Size(1100, grp_Filter.Height - 10)
        End With
        With DaGr_Bestenliste
            .Location = New Point(5, 84)
            ' Depends on Grp_Bestenliste_anzeigen having just been sized. With the 995 height from
            ' the example above and its width of 1100, the grid becomes 1020 wide and 895 high.
            .Size = New Size(Grp_Bestenliste_anzeigen.Width - 80, Grp_Bestenliste_anzeigen.Height - 100)
        End With
        With lst_Disziplinen_Bestenliste
            .Location = New Point(5, 65)
            .Size = New Size(260, grp_Filter.Height - 80)
        End With
        With grp_Filter_Startlisten
            .Location = New Point(7, 195)
            .Size = New Size(178, 430)
        End With
        With grp_Prüfdatum
            .Location = New Point(330, 10)
            .Size = New Size(400, 870)
        End With
        With grp_Sammellaufzettel_DSA
            .Location = New Point(7, 180)
            .Size = New Size(200, 485)
        End With
        With grp_Sammellaufzettel_BJS
            .Location = New Point(625, 56)
            .Size = New Size(240, 540)
        End With
        With grp_Startnummern_drucken
            .Location = New Point(315, 530)
            .Size = New Size(180, 120)
        End With
        With lbl_StartNr_Einzug
            .Location = New Point(325, 370)
            .Size = New Size(140, 150)
        End With
        With grp_Riegeneinteilung
            .Location = New Point(620, 238)
            .Size = New Size(274, 280)
        End With
        With grp_Laufzettel_drucken
            .Location = New Point(338, 2)
            .Size = New Size(620, 670)
        End With
        ' Only the size is changed, so this box keeps the location set in the designer.
        grp_Serie_Datensatz.Size = New Size(224, 100)
        With grp_EinstellungenStartlisten
            .Location = New Point(620, 56)
            .Size = New Size(280, 650)
        End With
        With grp_Startlisten
            .Location = New Point(338, 2)
            .Size = New Size(930, 650)
        End With

        ' The printer name is read once per load, so a later change in the main menu only shows
        ' after the form loads again.
        Me.Text = "Auswertungen und Ausdrucke                 Drucker: " & frm_Hauptmenü.cbo_Drucker.Text

        ' Each load resets the branch filter to "alle". Calling the gender handler directly with
        ' rdb_GS_alle as sender does not force "all": the handler reads which gender radio is
        ' checked, and it returns at once while flag_Intialisierung is still set.
        strFilterSparten = "alle"
        ' Das Formular entsteht schon in MODUS_setzen (flag_Intialisierung): Geschlecht übernehmen;
        ' Klassenbezeichnungen und "alle AK´s" setzt frm_Ausdrucke_VisibleChanged bei jedem Öffnen
        rdb_Auswahl_GS(rdb_GS_alle, EventArgs.Empty)
    End Sub


    Private Sub btn_Schließen_Click(sender As System.Object, e As System.EventArgs) Handles btn_Schließen.Click
        ' Print handlers are removed, the flag cleared and settings saved before the panels are
        ' hidden, so the next opening starts from reset switches and stored settings.
        DruckHandler_löschen()
        flag_nur_erwLK_drucken = False
        ClassProgs.Einstellungen_speichern()
        Reset_Schalter_Listenauswahl()
        grp_Auswahllisten.Visible = False
        grp_Startlisten.Visible = False
        grp_Filter.Visible = False
        Grp_Bestenliste_anzeigen.Visible = False


        Me.Hide()
        ' The main menu is shown, enabled again and its button colour restored, because this form
        ' hides itself rather than closing.
        frm_Hauptmenü.Show()
        frm_Hauptmenü.Enabled = True
        frm_Hauptmenü.btn_Ausdrucke.BackColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' Closes only the filter panel. It clears its caption, resets the switches and hides the
    ''' start-list settings, and the form itself stays open.
    ''' </summary>
    Private Sub btn_Filter_schließen_Click(sender As System.Object, e As System.EventArgs) Handles btn_Filter_schließen.Click
        grp_Filter.Visible = False
        grp_Filter.Text = ""
        Reset_Schalter()
        grp_EinstellungenStartlisten.Visible = False
    End Sub


    Private Sub rdb_Auswahl_GS(sender As System.Object, e As System.EventArgs) Handles rdb_GS_alle.CheckedChanged, rdb_GS_M.CheckedChanged, rdb_GS_W.CheckedChanged
        ' While the form is being built nothing is reset or filtered, so no grid or filter work
        ' runs before the data is ready.
        If flag_Intialisierung Then Exit Sub

        ' PerformClick runs the reset button's own Click handler, so the display grid is cleared
        ' exactly as if the user had pressed it.
        Call btn_DaGr_Anzeige_reset.PerformClick()

        ' The filter text is cleared first. If none of the three radios is checked it stays empty
        ' and GS keeps its previous value.
        strFilterGS = ""

        If rdb_GS_alle.Checked = True Then
            ' GS codes are 2 for both, 1 for male and 0 for female, and AK_Bezeichnungen_setzen
            ' relies on these to choose the caption prefix.
            GS = 2
            strFilterGS = "MuW"
        End If

        If rdb_GS_M.Checked = True Then
            GS = 1
            strFilterGS = "M"
        End If

        If rdb_GS_W.Checked = True Then
            GS = 0
            strFilterGS = "W"
        End If
        ' Captions are set before the age filter is rebuilt, and the best-list disciplines are
        ' only refreshed while best lists are being edited. Switching radios raises CheckedChanged
        ' on both the old and the new button, so this sequence can run twice per switch, and the
        ' last run sees the final state.
        AK_Bezeichnungen_setzen()
        Call Filter_AK_setzen()
        If flag_Bestlisten_bearbeiten = True Then Call Disziplinen_Bestenliste_setzen()
    End Sub

    ''' <summary>
    ''' Also handles the male and female radios, so a gender change runs this handler as well as
    ''' rdb_Auswahl_GS, and both end in Filter_AK_setzen.
    ''' </summary>
    Private Sub rdb_Auswahl_DS(sender As System.Object, e As System.EventArgs) Handles rdb_alle_DS.CheckedChanged, rdb_nicht_behinderteDS.CheckedChanged, rdb_behinderteDS.CheckedChanged, rdb_GS_W.CheckedChanged, rdb_GS_M.CheckedChanged
        If rdb_alle_DS.Checked Then
            lbl_Auswahl.Text = "Alle Datensätze"
        ElseIf rdb_nicht_behinderteDS.Checked Then
            lbl_Auswahl.Text = "nicht Behinderte"
        ElseIf rdb_behinderteDS.Checked Then
            lbl_Auswahl.Text = "nur Behinderte"
        End If
        ' A gender suffix is added to the record-type text, so behinderte plus female gives "nur
        ' Behinderte weiblich", while "all" genders adds nothing.
        If rdb_GS_M.Checked Then
            lbl_Auswahl.Text &= " männlich"
        ElseIf rdb_GS_W.Checked Then
            lbl_Auswahl.Text &= " weiblich"
        End If
        Call Filter_AK_setzen()
    End Sub

    Public Sub AK_Bezeichnungen_setzen()
        ' Public, but it returns while flag_Intialisierung is set, just like the gender handler
        ' that calls it.
        If flag_Intialisierung Then Exit Sub
        ' Boxes 23 to 25 are only visible in MK mode, yet all 25 captions below are still written
        ' whatever the mode.
        If DSA.flag_MK_Modus Then
            chk_AK23.Visible = True
            chk_AK24.Visible = True
            chk_AK25.Visible = True
        Else
            chk_AK23.Visible = False
            chk_AK24.Visible = False
            chk_AK25.Visible = False
        End If
        ' GS 2 shows strAK(n) unchanged, 0 puts "W" in front and 1 puts "M" in front; for GS 1,
        ' box 7 shows "M" followed by strAK(7). Any other GS leaves the captions as they were.
        Select Case GS
            Case 2
                chk_AK1.Text = strAK(1)
                chk_AK2.Text = strAK(2)
                chk_AK3.Text = strAK(3)
                chk_AK4.Text = strAK(4)
                chk_AK5.Text = strAK(5)
                chk_AK6.Text = strAK(6)
                chk_AK7.Text = strAK(7)
                chk_AK8.Text = strAK(8)
                chk_AK9.Text = strAK(9)
                chk_AK10.Text = strAK(10)
                chk_AK11.Text = strAK(11)
                chk_AK12.Text = strAK(12)
                chk_AK13.Text = strAK(13)
                chk_AK14.Text = strAK(14)
                chk_AK15.Text = strAK(15)
                chk_AK16.Text = strAK(16)
                chk_AK17.Text = strAK(17)
                chk_AK18.Text = strAK(18)
                chk_AK19.Text = strAK(19)
                chk_AK20.Text = strAK(20)
                chk_AK21.Text = strAK(21)
                chk_AK22.Text = strAK(22)
                chk_AK23.Text = strAK(23)
                chk_AK24.Text = strAK(24)
                chk_AK25.Text = strAK(25)
            Case 0
                chk_AK1.Text = "W" & strAK(1)
                chk_AK2.Text = "W" & strAK(2)
                chk_AK3.Text = "W" & strAK(3)
                chk_AK4.Text = "W" & strAK(4)
                chk_AK5.Text = "W" & strAK(5)
                chk_AK6.Text = "W" & strAK(6)
                chk_AK7.Text = "W" & strAK(7)
                chk_AK8.Text = "W" & strAK(8)
                chk_AK9.Text = "W" & strAK(9)
                chk_AK10.Text = "W" & strAK(10)
                chk_AK11.Text = "W" & strAK(11)
                chk_AK12.Text = "W" & strAK(12)
                chk_AK13.Text = "W" & strAK(13)
                chk_AK14.Text = "W" & strAK(14)
                chk_AK15.Text = "W" & strAK(15)
                chk_AK16.Text = "W" & strAK(16)
                chk_AK17.Text = "W" & strAK(17)
                chk_AK18.Text = "W" & strAK(18)
                chk_AK19.Text = "W" & strAK(19)
                chk_AK20.Text = "W" & strAK(20)
                chk_AK21.Text = "W" & strAK(21)
                chk_AK22.Text = "W" & strAK(22)
                chk_AK23.Text = "W" & strAK(23)
                chk_AK24.Text = "W" & strAK(24)
                chk_AK25.Text = "W" & strAK(25)
            Case 1
                chk_AK1.Text = "M" & strAK(1)
                chk_AK2.Text = "M" & strAK(2)
                chk_AK3.Text = "M" & strAK(3)
                chk_AK4.Text = "M" & strAK(4)
                chk_AK5.Text = "M" & strAK(5)
                chk_AK6.Text = "M" & strAK(6)
                chk_AK7.Text = "M" & strAK(7)
                chk_AK8.Text = "M" & strAK(8)
                chk_AK9.Text = "M" & strAK(9)
                chk_AK10.Text = "M" & strAK(10)
                chk_AK11.Text = "M" & strAK(11)
                chk_AK12.Text = "M" & strAK(12)
                chk_AK13.Text = "M" & strAK(13)
                chk_AK14.Text = "M" & strAK(14)
                chk_AK15.Text = "M" & strAK(15)
                chk_AK16.Text = "M" & strAK(16)
                chk_AK17.Text = "M" & strAK(17)
                chk_AK18.Text = "M" & strAK(18)
                chk_AK19.Text = "M" & strAK(19)
                chk_AK20.Text = "M" & strAK(20)
                chk_AK21.Text = "M" & strAK(21)
                chk_AK22.Text = "M" & strAK(22)
                chk_AK23.Text = "M" & strAK(23)
                chk_AK24.Text = "M" & strAK(24)
                chk_AK25.Text = "M" & strAK(25)
        End Select
    End Sub

    ''' <summary>
    ''' Wired to MouseUp, not CheckedChanged, so a box ticked by code or by the keyboard does not
    ''' rebuild the age filter here. The whole selection is rebuilt from scratch each time.
    ''' </summary>
    Private Sub chk_AK_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_AK25.MouseUp, chk_AK24.MouseUp, chk_AK23.MouseUp, chk_AK22.MouseUp, chk_AK21.MouseUp, chk_AK20.MouseUp, chk_AK19.MouseUp, chk_AK18.MouseUp, chk_AK17.MouseUp, chk_AK16.MouseUp, chk_AK15.MouseUp, chk_AK14.MouseUp, chk_AK13.MouseUp, chk_AK12.MouseUp, chk_AK11.MouseUp, chk_AK10.MouseUp, chk_AK9.MouseUp, chk_AK8.MouseUp, chk_AK7.MouseUp, chk_AK6.MouseUp, chk_AK5.MouseUp, chk_AK4.MouseUp, chk_AK3.MouseUp, chk_AK2.MouseUp, chk_AK1.MouseUp
        Dim ak As Byte
        Dim altAK As Boolean = True

        ' All flags are cleared first, so a box that was unticked drops out of the selection.
        For ak = 1 To maxAltersklassen
            byAKgewählt(ak) = 0
        Next

        If chk_AK1.Checked = True Then altAK = False : byAKgewählt(1) = 1
        If chk_AK2.Checked = True Then altAK = False : byAKgewählt(2) = 1
        If chk_AK3.Checked = True Then altAK = False : byAKgewählt(3) = 1
        If chk_AK4.Checked = True Then altAK = False : byAKgewählt(4) = 1
        If chk_AK5.Checked = True Then altAK = False : byAKgewählt(5) = 1
        If chk_AK6.Checked = True Then altAK = False : byAKgewählt(6) = 1
        If chk_AK7.Checked = True Then altAK = False : byAKgewählt(7) = 1
        If chk_AK8.Checked = True Then altAK = False : byAKgewählt(8) = 1
        If chk_AK9.Checked = True Then altAK = False : byAKgewählt(9) = 1
        If chk_AK10.Checked = True Then altAK = False : byAKgewählt(10) = 1
        If chk_AK11.Checked = True Then altAK = False : byAKgewählt(11) = 1
        If chk_AK12.Checked = True Then altAK = False : byAKgewählt(12) = 1
        If chk_AK13.Checked = True Then altAK = False : byAKgewählt(13) = 1
        If chk_AK14.Checked = True Then altAK = False : byAKgewählt(14) = 1
        If chk_AK15.Checked = True Then altAK = False : byAKgewählt(15) = 1
        If chk_AK16.Checked = True Then altAK = False : byAKgewählt(16) = 1
        If chk_AK17.Checked = True Then altAK = False : byAKgewählt(17) = 1
        If chk_AK18.Checked = True Then altAK = False : byAKgewählt(18) = 1
        If chk_AK19.Checked = True Then altAK = False : byAKgewählt(19) = 1
        If chk_AK20.Checked = True Then altAK = False : byAKgewählt(20) = 1
        If chk_AK21.Checked = True Then altAK = False : byAKgewählt(21) = 1
        If chk_AK22.Checked = True Then altAK = False : byAKgewählt(22) = 1
        If chk_AK23.Checked = True Then altAK = False : byAKgewählt(23) = 1
        If chk_AK24.Checked = True Then altAK = False : byAKgewählt(24) = 1
        If chk_AK25.Checked = True Then altAK = False : byAKgewählt(25) = 1
        strFilterAK = ""

        ' With at least one box ticked, the filter text is the chosen names, each followed by "+".
        ' Ticking boxes 2 and 4 gives strAK(2) & "+" & strAK(4) & "+".
        If altAK = False Then
            rdb_alleAKs.Checked = False
            For ak = 1 To maxAltersklassen
                If byAKgewählt(ak) = 1 Then strFilterAK &= strAK(ak) & "+"
            Next
        Else
            ' With no box ticked the selection falls back to all age classes, with every flag set
            ' to 1.
            strFilterAK = "alle AK´s"
            For ak = 1 To maxAltersklassen
                byAKgewählt(ak) = 1
            Next
            ' If the radio was unchecked, this raises its CheckedChanged, so
            ' alleAKs_checked_löschen clears and disables all boxes and runs Filter_AK_setzen
            ' before Filter_setzen below.
            rdb_alleAKs.Checked = True
        End If
        Call Filter_setzen()
    End Sub

    Private Sub alleAKs_checked_löschen(sender As System.Object, e As System.EventArgs) Handles rdb_alleAKs.CheckedChanged
        ' Skipped during initialization, and it only acts when the radio becomes checked;
        ' unchecking it takes no action here.
        If flag_Intialisierung Then Exit Sub

        If rdb_alleAKs.Checked Then
            For ak As Byte = 1 To maxAltersklassen
                byAKgewählt(ak) = 1
            Next

            ' Unticking the boxes in code raises no MouseUp, so chk_AK_CheckedChanged does not run
            ' again and cannot clear the flags just set to 1. The boxes are also disabled so they
            ' cannot be ticked alongside "all".
            chk_AK1.Checked = False : chk_AK1.Enabled = False
            chk_AK2.Checked = False : chk_AK2.Enabled = False
            chk_AK3.Checked = False : chk_AK3.Enabled = False
            chk_AK4.Checked = False : chk_AK4.Enabled = False
            chk_AK5.Checked = False : chk_AK5.Enabled = False
            chk_AK6.Checked = False : chk_AK6.Enabled = False
            chk_AK7.Checked = False : chk_AK7.Enabled = False
            chk_AK8.Checked = False : chk_AK8.Enabled = False
            chk_AK9.Checked = False : chk_AK9.Enabled = False
            chk_AK10.Checked = False : chk_AK10.Enabled = False
            chk_AK11.Checked = False : chk_AK11.Enabled = False
            chk_AK12.Checked = False : chk_AK12.Enabled = False
            chk_AK13.Checked = False : chk_AK13.Enabled = False
            chk_AK14.Checked = False : chk_AK14.Enabled = False
            chk_AK15.Checked = False : chk_AK15.Enabled = False
            chk_AK16.Checked = False : chk_AK16.Enabled = False
            chk_AK17.Checked = False : chk_AK17.Enabled = False
            chk_AK18.Checked = False : chk_AK18.Enabled = False
            chk_AK19.Checked = False : chk_AK19.Enabled = False
            chk_AK20.Checked = False : chk_AK20.Enabled = False
            chk_AK21.Checked = False : chk_AK21.Enabled = False
            chk_AK22.Checked = False : chk_AK22.Enabled = False
            chk_AK23.Checked = False : chk_AK23.Enabled = False
            chk_AK24.Checked = False : chk_AK24.Enabled = False
            chk_AK25.Checked = False : chk_AK25.Enabled = False

            Call Filter_AK_setzen()

        End If

    End Sub


End Class
