Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Urkunde"
    ''' <summary>
    ''' Urkunde aus den vier Gruppenstufen. Die Regel steht nur einmal: in
    ''' frm_StartlistenEingabe.Urkunde_prüfen. Hier wird danach nur die Anzeige gesetzt.
    ''' </summary>
    Public Sub Urkunde_prüfen(ByVal xds As Integer)
        frm_StartlistenEingabe.Urkunde_prüfen(xds)
        ' The label is refreshed only when the checked record is the one on screen and no new
        ' entry is in progress. Otherwise checking another record, for example from a loop, would
        ' overwrite the display with that record's result.
        If xds = DS And Not flag_Neueingabe Then Urkunde_smiley_setzen(xds)
    End Sub

    ''' <summary>
    ''' Familienurkunde: mindestens DSA.Fam_Anzahl_Urkunden nicht gesperrte Mitglieder mit Urkunde
    ''' 1..3; Paarurkunde (LSB 1): genau 2 Inhaber, keiner aus Generation 1.
    ''' </summary>
    Public Sub Urkunde_Familie_prüfen(ByVal Familie As Byte, ByVal xds As Integer)
        ' Family number 0 means the person belongs to no family. The method returns without
        ' touching Familie_Urkunde, so index 0 is never written here.
        If Familie = 0 Then Exit Sub
        Dim Anzahl As Integer = 0
        Dim flag_Kind As Boolean = False
        ' Every slot is scanned, and slots whose Nachname is "|" are skipped. Throughout this form
        ' "|" marks an unused slot; Datensatz_setzen shows it as an empty name.
        For i = 0 To DSA.maxDimDaten
            With Erwerber(i)
                If .byFamilie = Familie And .Nachname <> "|" And .byGesperrt = 0 Then
                    ' Only codes 1 to 3, a full award level, count toward the family. Codes 4 to 6
                    ' (swimming proof missing) and 7 to 10 (incomplete disciplines) do not.
                    If .byUrkunde > 0 And .byUrkunde < 4 Then
                        Anzahl += 1
                        If .byGeneration = 1 Then flag_Kind = True
                    End If
                End If
            End With
        Next
        ' The general rule is recomputed on every call. For example, with Fam_Anzahl_Urkunden = 3,
        ' two qualifying members give False.
        Familie_Urkunde(Familie) = Anzahl >= DSA.Fam_Anzahl_Urkunden
        ' This special case can only turn the flag on, never off. With LSBNr 1 and two qualifying
        ' members, none of them from generation 1, the flag becomes True even though two is below
        ' the general threshold.
        If LSBNr = 1 And Anzahl = 2 And Not flag_Kind Then Familie_Urkunde(Familie) = True
    End Sub

    ''' <summary>
    ''' Maps the combined award code to text and colour. 1 to 3 is the level itself. 4 to 6 is the
    ''' level code-3 with the swimming proof missing, so 5 shows strUrkunde(2). 7 to 10 counts
    ''' finished disciplines as code-6, so 8 shows "2 von 4 Disziplinen".
    ''' </summary>
    Private Sub Urkunde_smiley_setzen(ByVal xds As Integer)
        With lbl_Urkunde
            Select Case Erwerber(xds).byUrkunde
                Case 1 To 3
                    .Text = strUrkunde(Erwerber(xds).byUrkunde)
                    .BackColor = Stufenfarbe(Erwerber(xds).byUrkunde)
                Case 4 To 6
                    .Text = strUrkunde(Erwerber(xds).byUrkunde - 3) & " - Schwimmnachweis fehlt"
                    .BackColor = Color.Salmon
                Case 7 To 10
                    .Text = Erwerber(xds).byUrkunde - 6 & " von 4 Disziplinen"
                    .BackColor = Color.White
                Case Else
                    .Text = "ohne Urkunde"
                    .BackColor = Color.White
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Levels 1 to 3 get their medal colour. Any other value, including 0, falls through to white.
    ''' </summary>
    Private Function Stufenfarbe(ByVal Stufe As Byte) As Color
        Select Case Stufe
            Case 1
                Return Color.Peru
            Case 2
                Return Color.Silver
            Case 3
                Return Color.Gold
        End Select
        Return Color.White
    End Function

    ''' <summary>
    ''' A group number outside 1 to 4 leaves lbl Nothing, and the method returns without changing
    ''' anything. Stufe 0 means the group was attempted but not passed.
    ''' </summary>
    Private Sub Label_Stufe_setzen(ByVal Gruppe As Byte, ByVal Stufe As Byte)
        Dim lbl As Label = Nothing
        Select Case Gruppe
            Case 1 : lbl = lbl_Ergebnis1
            Case 2 : lbl = lbl_Ergebnis2
            Case 3 : lbl = lbl_Ergebnis3
            Case 4 : lbl = lbl_Ergebnis4
        End Select
        If lbl Is Nothing Then Exit Sub
        If Stufe = 0 Then
            lbl.Text = "nicht erfüllt"
            lbl.BackColor = Color.Salmon
        Else
            lbl.Text = strUrkunde(Stufe)
            lbl.BackColor = Stufenfarbe(Stufe)
        End If
    End Sub
#End Region

#Region "Datensatz anzeigen"
    ''' <summary>
    ''' Zeigt Erwerber(DS) und Sportwerte(DS) in allen Feldern. Mit flag_DS_Zwischenspeichern wird
    ''' der Stand für btn_Persdaten_Reset/btn_Sportwerte_Reset gemerkt.
    ''' </summary>
    Public Sub Datensatz_setzen()
        ' Guards against an unloaded data array or a DS outside the array bounds before any field
        ' is read.
        If Erwerber Is Nothing OrElse DS < 0 OrElse DS > DSA.maxDimDaten Then Exit Sub
        ' While this flag is set, Datensatz_Change_prüfen returns at once. Filling the fields in
        ' code therefore does not stamp the record with a change date and user.
        flag_Datensatz_setzen = True

        ' Takes a snapshot for the two reset buttons. Callers that clear flag_DS_Zwischenspeichern
        ' before calling keep the earlier snapshot, for example when redisplaying after an edit.
        ' Date and user are kept separately so a reset can restore them too.
        If flag_DS_Zwischenspeichern Then
            zwErwerber = Erwerber(DS)
            zwSportwerte = Sportwerte(DS)
            zwdtÄnderung = Erwerber(DS).dtÄnderung
            zwNutzer = Erwerber(DS).Nutzer
            btn_Persdaten_Reset.Visible = False
            btn_Sportwerte_Reset.Visible = False
        End If

        With Erwerber(DS)
            If .Nachname = "|" Then tb_Nachname.Text = "" Else tb_Nachname.Text = .Nachname
            tb_Vorname.Text = .Vorname
            cbo_Anrede.Text = .Titel
            ' A birth date with year 1000 or earlier is treated as unset, for example the default
            ' date in year 1, and shown as an empty field.
            If .dtGeburt.Year > 1000 Then tb_Geburtstag.Text = .dtGeburt.ToString("dd.MM.yyyy") Else tb_Geburtstag.Text = ""
            lb_Alter.Text = .intAlter
            lbl_AK.Text = .AK
            cbo_Sparte.Text = .Sparte
            cbo_Gruppe1.Text = .Gruppe1
            cbo_Gruppe2.Text = .Gruppe2
            cbo_Ort.Text = .Ort
            tb_Weg.Text = .Weg
            tb_Telefon.Text = .Telefon
            tb_EMail.Text = .EMail
            cbo_Land.Text = .Land
            tb_Bemerkung.Text = .Bemerkung
            tb_Bemerkung_intern.Text = .Bemerkung_intern
            tb_Klasse.Text = .Klasse
            tb_ID_DSA.Text = .strID_DOSB
            ' A DOSB number of 0 is shown as blank rather than "0". The same pattern is used for
            ' the year of the last award below.
            tb_ID_DOSB.Text = IIf(.intID_DOSB > 0, .intID_DOSB, "")
            tb_UrkNr.Text = .UrkNr
            tb_Letzte_UrkNr.Text = .letzteUrkNr
            tb_StartNr.Text = .intStNr
            tb_Riege.Text = .intRiege
            tb_Familie.Text = .byFamilie
            lbl_LetzteUrkunde.Text = .letzteUrkunde
            lbl_letzteUrkundeJahr.Text = IIf(.intLetzteUrkundeJahr > 0, .intLetzteUrkundeJahr, "")
            lbl_DSAsErw.Text = .byDSAsErw
            lbl_DSAsJug.Text = .byDSAsJug
            lbl_AnzahlBronze.Text = .byDSA_Bronze
            lbl_AnzahlSilber.Text = .byDSA_Silber
            lbl_AnzahlGold.Text = .byDSA_Gold
            chk_Datenweitergabesperre.Checked = .flag_Datenweitergabesperre
            chk_Fotosperre.Checked = .flag_Fotosperre
            chk_Gast.Checked = .flag_Gast
            chk_Beh_Endopass.Checked = .flag_beh_EndoPass
            chk_Beh_Gutachten.Checked = .flag_beh_Gutachten
            tb_Beh_GradBedinderung.Text = .byBehinderungProzent
            lbl_Prüfer_Schwimmnachweis.Text = .Prüfer_für_Unterschrift
            ' A print date equal to Nothing, the default date, means the document was never
            ' printed, so the button gets no text.
            btn_Laufzettel_gedruckt.Text = IIf(.dtLaufzettelgedruckt = Nothing, "", .dtLaufzettelgedruckt.ToShortDateString)
            btn_Prüfkarte_gedruckt.Text = IIf(.dtPrüfkartegedruckt = Nothing, "", .dtPrüfkartegedruckt.ToShortDateString)
            btn_Urkunde_gedruckt.Text = IIf(.dtUrkundegedruckt = Nothing, "", .dtUrkundegedruckt.ToShortDateString)
            btn_Urkundendatei.Text = IIf(.dtUrkundendatei_geschrieben = Nothing, "", .dtUrkundendatei_geschrieben.ToShortDateString)

            ' 0 = weiblich, 1 = männlich
            If .byGeschlecht = 1 Then btn_Geschlecht.ImageKey = "mann_48x48.ico" Else btn_Geschlecht.ImageKey = "frau_48x48.ico"
            ' Only the value 1 counts as locked; every other value shows the free icon.
            If .byGesperrt = 1 Then btn_Sperre.ImageKey = "gesperrt48.ico" Else btn_Sperre.ImageKey = "frei48.ico"
            ' The disability icon and class are shown if either the general disability marker or a
            ' BJS disability class is set.
            If .byBehindert > 0 Or .byBJS_BehKl > 0 Then
                btn_Behindert.ImageIndex = 4
                lbl_BehKl.Text = .BehinderungsKlasse
            Else
                btn_Behindert.ImageIndex = 5
                lbl_BehKl.Text = ""
            End If
            ' The Yes and No labels are highlighted in opposite colours, so exactly one of them is
            ' yellow.
            grp_Verbessern.BackColor = IIf(.flag_verbessern, Color.PaleGreen, Color.WhiteSmoke)
            lbl_Verbessern_JA.BackColor = IIf(.flag_verbessern, Color.Yellow, Color.White)
            lbl_verbessern_Nein.BackColor = IIf(.flag_verbessern, Color.White, Color.Yellow)

        End With

        ' These steps run after the personal fields and still under flag_Datensatz_setzen. Any
        ' change events they raise are therefore also ignored.
        Schwimmnachweis_anzeigen()
        Datensatz_Familie_setzen(DS)
        Datensatz_Sportwerte_setzen()

        ' The multi-event grid is filled only in that mode. GridMK_DK_füllen also recomputes the
        ' record's total points and award.
        If DSA.flag_MK_Modus Then GridMK_DK_füllen()
        ' The BJS grid is filled only for an occupied slot.
        If DSA.flag_BJS_Modus And Erwerber(DS).Nachname <> "|" Then GridBJS_füllen()

        ToolStripStatusDS.Text = "Datensätze: " & DSA.belegtDaten
        ' The snapshot is re-armed for the next call, and the suppress flag is cleared last. Only
        ' edits made after this point count as user changes.
        flag_DS_Zwischenspeichern = True
        flag_Datensatz_setzen = False
    End Sub

    ''' <summary>
    ''' Zeigt die vier Gruppen (Disziplin, Wert, Datum, Prüfer, Ort, Stufe) und die Urkunde.
    ''' </summary>
    Private Sub Datensatz_Sportwerte_setzen()
        ' Each record has four groups. Each call gets its group's controls, its number and its
        ' stored values.
        With Sportwerte(DS)
            Gruppe_anzeigen(lbl_Disziplin1, mTb_Werte1, mTB_Abnahmedatum1, lbl_Prüfer1, lbl_Abnahmeort1, 1, .Disziplin1, .Wert1, .Abnahmedatum1, .Prüfer1, .AbnahmeOrt1, .byStufe1)
            Gruppe_anzeigen(lbl_Disziplin2, mTb_Werte2, mTB_Abnahmedatum2, lbl_Prüfer2, lbl_Abnahmeort2, 2, .Disziplin2, .Wert2, .Abnahmedatum2, .Prüfer2, .AbnahmeOrt2, .byStufe2)
            Gruppe_anzeigen(lbl_Disziplin3, mTb_Werte3, mTB_Abnahmedatum3, lbl_Prüfer3, lbl_Abnahmeort3, 3, .Disziplin3, .Wert3, .Abnahmedatum3, .Prüfer3, .AbnahmeOrt3, .byStufe3)
            Gruppe_anzeigen(lbl_Disziplin4, mTb_Werte4, mTB_Abnahmedatum4, lbl_Prüfer4, lbl_Abnahmeort4, 4, .Disziplin4, .Wert4, .Abnahmedatum4, .Prüfer4, .AbnahmeOrt4, .byStufe4)
        End With
        ' The award label is set after the four group labels, from the record's combined award
        ' code.
        Urkunde_smiley_setzen(DS)
    End Sub

    ''' <summary>
    ''' An empty discipline means the group was never taken. All its fields and its result label are
    ''' cleared to white instead of showing "nicht erfüllt".
    ''' </summary>
    Private Sub Gruppe_anzeigen(ByVal lblDisziplin As Label, ByVal mtbWert As MaskedTextBox, ByVal mtbDatum As MaskedTextBox,
                                ByVal lblPrüfer As Label, ByVal lblOrt As Label, ByVal Gr As Byte,
                                ByVal Disziplin As String, ByVal Wert As String, ByVal Datum As String,
                                ByVal Prüfer As String, ByVal Ort As String, ByVal Stufe As Byte)
        ' Ohne Maske ist "0" keine Eingabeaufforderung mehr (Mono zeigte sie sonst als Leerzeichen).
        mtbWert.Mask = ""
        ' The value field is unmasked first, so Wert is shown exactly as stored.
        mtbWert.PromptChar = "_"c
        If Disziplin = "" Then
            lblDisziplin.Text = ""
            mtbWert.Text = ""
            mtbDatum.Text = ""
            lblPrüfer.Text = ""
            lblOrt.Text = ""
            With Sportwerte(DS)
                Select Case Gr
                    Case 1 : lbl_Ergebnis1.Text = "" : lbl_Ergebnis1.BackColor = Color.White
                    Case 2 : lbl_Ergebnis2.Text = "" : lbl_Ergebnis2.BackColor = Color.White
                    Case 3 : lbl_Ergebnis3.Text = "" : lbl_Ergebnis3.BackColor = Color.White
                    Case 4 : lbl_Ergebnis4.Text = "" : lbl_Ergebnis4.BackColor = Color.White
                End Select
            End With
        Else
            lblDisziplin.Text = Disziplin
            mtbWert.Text = Wert
            mtbDatum.Text = Datum
            lblPrüfer.Text = Prüfer
            lblOrt.Text = Ort
            ' A group with a discipline shows its level, or "nicht erfüllt" in salmon when Stufe
            ' is 0.
            Label_Stufe_setzen(Gr, Stufe)
        End If
    End Sub

    ''' <summary>
    ''' Shows the family fields. Generation 1, 2 and 3 select child, parent and grandparent. Any
    ''' other value leaves all three radio buttons unchecked.
    ''' </summary>
    Private Sub Datensatz_Familie_setzen(ByVal xds As Integer)
        With Erwerber(xds)
            tb_Familie.Text = .byFamilie
            chk_Familienvertreter.Checked = .flag_Familienvertreter
            rdb_Familienwertung_Kind.Checked = .byGeneration = 1
            rdb_Familienwertung_Eltern.Checked = .byGeneration = 2
            rdb_Familienwertung_Großeltern.Checked = .byGeneration = 3
            If .byFamilie > 0 Then
                ' Both arrays are indexed by family number. Familie_Urkunde holds the result of
                ' the last Urkunde_Familie_prüfen for that family.
                chk_Familie_markiert.Checked = Familie_markiert(.byFamilie)
                picBox_Familienurkunde.Visible = Familie_Urkunde(.byFamilie)
            Else
                chk_Familie_markiert.Checked = False
                picBox_Familienurkunde.Visible = False
            End If
            ' All family controls can be edited only when the person has a family number above 0.
            chk_Familienvertreter.Enabled = .byFamilie > 0
            chk_Familie_markiert.Enabled = .byFamilie > 0
            rdb_Familienwertung_Kind.Enabled = .byFamilie > 0
            rdb_Familienwertung_Eltern.Enabled = .byFamilie > 0
            rdb_Familienwertung_Großeltern.Enabled = .byFamilie > 0
        End With
    End Sub

    ''' <summary>
    ''' Markiert den Datensatz als geändert (Datum, Nutzer) und schreibt seine Tabellenzeile neu.
    ''' </summary>
    Private Sub Datensatz_Change_prüfen()
        ' Changes raised while Datensatz_setzen fills the form are ignored, so loading a record
        ' never marks it as changed.
        If flag_Datensatz_setzen Then Exit Sub
        With Erwerber(DS)
            ' The change time and current login user are stored in the record itself, and the grid
            ' row later shows this date.
            .dtÄnderung = Now
            .Nutzer = strLoginNutzer
        End With
        flag_PersDaten_Change = True
        ' The reset buttons let the user go back to the snapshot taken in Datensatz_setzen.
        btn_Persdaten_Reset.Visible = True
        btn_Sportwerte_Reset.Visible = True
        ' Only the current grid row is rewritten, not the whole table.
        GridErwerberZeilesetzen()
    End Sub
#End Region

#Region "Tabelle Erwerber"
    ''' <summary>
    ''' Eine Zeile je aktivem Datensatz (FuncArt_DS_anzeigen, Suchbegriff, nur Urkundeninhaber).
    ''' </summary>
    Public Sub GridErwerber_füllen()
        ' Rebuilds the table. mylistTabelleDateneingabeDS collects the record index of each added
        ' row in fill order. Column 0 of each row also holds the index, so rows can be matched to
        ' records after sorting.
        With DaGr_Erwerber
            .Rows.Clear()
            mylistTabelleDateneingabeDS.Clear()
            For i = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    ' Only occupied slots that are marked active (byaktiv = 1) are listed.
                    If .Nachname <> "|" And .byaktiv = 1 Then
                        ' All three filters must pass. The checkbox limits the list to full award
                        ' codes 1 to 3; without it every code passes.
                        If FuncArt_DS_anzeigen(i) And FuncSuchbegriff_passt(i) And (Not chk_nurUrkundenInhaber.Checked Or (.byUrkunde > 0 And .byUrkunde < 4)) Then
                            Grid_Zeile_füllen_nach_Filtern(i)
                        End If
                    End If
                End With
            Next
            If .RowCount > 0 Then
                ' An invalid saved sort column falls back to column 4. By the layout in
                ' Grid_Zeile_Werte, that is Nachname.
                If Spalte_Grid_erwerber < 0 Or Spalte_Grid_erwerber >= .ColumnCount Then Spalte_Grid_erwerber = 4
                .Sort(.Columns(Spalte_Grid_erwerber), System.ComponentModel.ListSortDirection.Ascending)
            End If
        End With
        lbl_Anzahl_DS_im_Grid.Text = DaGr_Erwerber.RowCount
    End Sub

    Private Function FuncSuchbegriff_passt(ByVal xds As Integer) As Boolean
        ' An empty search term matches every record.
        If strSuchbegriff = "" Then Return True
        With Erwerber(xds)
            ' The search is a case-insensitive substring test on the fields joined by spaces. A
            ' term can therefore span two fields, such as a surname followed by a space and the
            ' first name.
            Return (.Nachname & " " & .Vorname & " " & .Sparte & " " & .Gruppe1 & " " & .Gruppe2 & " " & .Klasse & " " & .Ort).ToUpper.Contains(strSuchbegriff.ToUpper)
        End With
    End Function

    ''' <summary>
    ''' The grid row and the index list entry are always added together, so their counts stay equal.
    ''' </summary>
    Private Sub Grid_Zeile_füllen_nach_Filtern(ByVal ds As Integer)
        DaGr_Erwerber.Rows.Add(Grid_Zeile_Werte(ds))
        mylistTabelleDateneingabeDS.Add(ds)
    End Sub

    ''' <summary>
    ''' Builds the row values. Their order must match the grid columns, because SetValues and
    ''' Rows.Add fill the cells by position. Column 0 is the record index that
    ''' GridErwerberZeilesetzen and Zeile_DaGr_Erwerber_wählen compare against DS.
    ''' </summary>
    Private Function Grid_Zeile_Werte(ByVal ds As Integer) As Object()
        Dim strUrk As String = ""
        With Erwerber(ds)
            ' Codes 1 to 3 get the full level name; all other codes leave the award column empty
            ' unless the next line applies.
            If .byUrkunde > 0 And .byUrkunde < 4 Then strUrk = strUrkunde(.byUrkunde)
            ' Urkunde ohne Schwimmnachweis (4-6) abgekürzt wie in der Statustabelle
            If .byUrkunde > 3 And .byUrkunde < 7 Then strUrk = strUrkAbk(.byUrkunde - 3)
            ' A change date with year 1 or earlier is shown as blank. The raw award code is also
            ' kept in its own column next to the text form.
            Return New Object() {ds, .intStNr, .intRiege, strUrk, .Nachname, .Vorname, .dtGeburt.ToString("dd.MM.yyyy"), .intAlter, .AK,
                                 .byDSAsErw + .byDSAsJug, .Sparte, .Gruppe1, .Gruppe2, .Klasse, IIf(.byGesperrt = 1, "X", ""),
                                 IIf(.byBehindert > 0, "X", ""), .BehinderungsKlasse, .flag_Gast, .letzteUrkunde,
                                 IIf(.intLetzteUrkundeJahr > 0, .intLetzteUrkundeJahr, ""), IIf(.bySchwimmnachweisOK = 1, .intSchwimmnachweis_bis, ""),
                                 .flag_verbessern, IIf(.byFamilie > 0, .byFamilie, ""), .Bemerkung, .EMail, IIf(.intID_DOSB > 0, .intID_DOSB, ""),
                                 .Ort, .Weg, .byUrkunde, .Bemerkung_intern, .UrkNr, IIf(.dtÄnderung.Year > 1, .dtÄnderung, ""),
                                 .flag_bezahlt, .strID_DOSB, .letzteUrkNr, .flag_Fotosperre,
                                 .flag_Funktionäre_Urkunde_kostenfrei Or .flag_Funktionäre_Abzeichen_kostenfrei}
        End With
    End Function

    ''' <summary>
    ''' Schreibt die Zeile Zeile_DaGr_Erwerber neu aus Erwerber(DS).
    ''' </summary>
    Private Sub GridErwerberZeilesetzen()
        With DaGr_Erwerber
            ' Stops if the remembered row index no longer exists, for example after a refill with
            ' fewer rows.
            If Zeile_DaGr_Erwerber < 0 Or Zeile_DaGr_Erwerber >= .RowCount Then Exit Sub
            ' Writes only if that row still belongs to DS. After re-sorting or filtering, the same
            ' index may point to another record, which must not be overwritten.
            If CInt(.Item(0, Zeile_DaGr_Erwerber).Value) <> DS Then Exit Sub
            .Rows(Zeile_DaGr_Erwerber).SetValues(Grid_Zeile_Werte(DS))
        End With
    End Sub

    ''' <summary>
    ''' Suche und Filter aufheben, Tabelle neu füllen und den aktuellen Datensatz wieder wählen.
    ''' </summary>
    Public Sub GridErwerber_Reset()
        ' Clears both the search term and the filter term before the table is rebuilt, so the
        ' refill shows every active record again.
        strSuchbegriff = ""
        strSuchbegriff_Filter = ""
        tb_Suchen.Text = ""
        btn_Reset_Grid_Erwerber.BackColor = Color.WhiteSmoke
        GridErwerber_füllen()
        ' Reselects DS after the refill, because sorting may have moved its row.
        Zeile_DaGr_Erwerber_wählen()
    End Sub

    ''' <summary>
    ''' Searches for DS by the index in column 0. If DS was filtered out, nothing is selected and
    ''' Zeile_DaGr_Erwerber keeps its old value.
    ''' </summary>
    Private Sub Zeile_DaGr_Erwerber_wählen()
        With DaGr_Erwerber
            .ClearSelection()
            For i = 0 To .RowCount - 1
                If CInt(.Item(0, i).Value) = DS Then
                    Zeile_DaGr_Erwerber = i
                    .Rows(i).Selected = True
                    ' Scrolls the found row to the top so it is visible.
                    .FirstDisplayedScrollingRowIndex = i
                    Exit Sub
                End If
            Next
        End With
    End Sub
#End Region

#Region "Disziplinen-Tabellen"
    ''' <summary>
    ''' Liest die Dateien der besten und aller abgelegten Disziplinen in ihre Tabellen.
    ''' Zeile: DS;Gruppe;Stufe(Zahl);Disziplin;Wert;Datum;Prüfer;Abnahmeort[;Bemerkung]
    ''' </summary>
    Public Sub DaGr_Disziplinen_füllen()
        ' The best and all taken disciplines are stored in two separate files with the same line
        ' format, each loaded into its own grid.
        Disziplinen_Datei_lesen(ProgVariablen.PfadDaten_besteDisziplinen, DaGr_beste_Disziplinen)
        Disziplinen_Datei_lesen(ProgVariablen.PfadDaten_alleDisziplinen, DaGr_alleDisziplinen)
    End Sub

    Private Sub Disziplinen_Datei_lesen(ByVal Datei As String, ByVal Grid As DataGridView)
        ' The grid is cleared before the existence check, so a missing file gives an empty table
        ' instead of old rows.
        Grid.Rows.Clear()
        If Not File.Exists(Datei) Then Exit Sub
        Using sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(Datei)
            Do While Not sr.EndOfStream
                Dim Zeile As String = sr.ReadLine
                ' In Visual Basic an empty string equals Nothing, so blank lines are skipped here
                ' too.
                If Zeile = Nothing Then Continue Do
                Dim f() As String = Split(Zeile, ";")
                ' Lines with fewer than eight fields are ignored. The ninth field, the remark, is
                ' optional and becomes "" when absent.
                If f.Length < 8 Then Continue Do
                Dim Stufe As String = f(2)
                ' A numeric level is turned into its display text. Disziplinen_Datei_schreiben
                ' turns it back with IndexOf, so "2" is read as strUrkunde(2) and written again as
                ' 2.
                If IsNumeric(Stufe) Then Stufe = strUrkunde(CInt(Stufe))
                Grid.Rows.Add(CInt(f(0)), CInt(f(1)), Stufe, f(3), f(4), f(5), f(6), f(7), IIf(f.Length > 8, f(8), ""))
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Schreibt beide Tabellen zurück; Zeilen mit Bemerkung "wird gelöscht" entfallen.
    ''' </summary>
    Public Sub DaGr_Disziplinen_speichern()
        Disziplinen_Datei_schreiben(ProgVariablen.PfadDaten_besteDisziplinen, DaGr_beste_Disziplinen)
        Disziplinen_Datei_schreiben(ProgVariablen.PfadDaten_alleDisziplinen, DaGr_alleDisziplinen)
    End Sub

    Private Sub Disziplinen_Datei_schreiben(ByVal Datei As String, ByVal Grid As DataGridView)
        ' A folder with the file's name blocks writing, and the method returns without a file.
        If Directory.Exists(Datei) Then Exit Sub
        ' False overwrites the whole file, so the grid becomes the complete new content.
        Using sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Datei, False)
            For i = 0 To Grid.RowCount - 1
                With Grid.Rows(i)
                    ' Rows marked for deletion are dropped only here. Until saving they stay in
                    ' the grid.
                    If CStr(.Cells(8).Value) = "wird gelöscht" Then Continue For
                    ' Level text not found in strUrkunde, including an empty cell, is written as
                    ' 0. The remark is always written, so saved lines have nine fields.
                    Dim Stufe As Integer = Array.IndexOf(strUrkunde, CStr(.Cells(2).Value))
                    If Stufe < 0 Then Stufe = 0
                    sw.WriteLine(.Cells(0).Value & ";" & .Cells(1).Value & ";" & Stufe & ";" & .Cells(3).Value & ";" & .Cells(4).Value & ";" &
                                 .Cells(5).Value & ";" & .Cells(6).Value & ";" & .Cells(7).Value & ";" & .Cells(8).Value)
                End With
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Marks every row of record xds in both grids instead of removing it, so the deletion takes
    ''' effect only on the next save.
    ''' </summary>
    Private Sub DS_aus_alle_Disziplinen_löschen(ByVal xds As Integer)
        For Each Grid As DataGridView In {DaGr_beste_Disziplinen, DaGr_alleDisziplinen}
            For i = 0 To Grid.RowCount - 1
                If CInt(Grid.Item(0, i).Value) = xds Then Grid.Item(8, i).Value = "wird gelöscht"
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies the rows of DS from the all-disciplines grid into the current view, leaving out rows
    ''' already marked for deletion.
    ''' </summary>
    Private Sub Alle_Disziplinen_im_DS_anzeigen()
        DaGr_Aktuelle_Disziplinen.Rows.Clear()
        With DaGr_alleDisziplinen
            For i = 0 To .RowCount - 1
                If CInt(.Item(0, i).Value) = DS And CStr(.Item(8, i).Value) <> "wird gelöscht" Then
                    DaGr_Aktuelle_Disziplinen.Rows.Add(.Item(0, i).Value, .Item(1, i).Value, .Item(2, i).Value, .Item(3, i).Value,
                                                       .Item(4, i).Value, .Item(5, i).Value, .Item(6, i).Value, .Item(7, i).Value, .Item(8, i).Value)
                End If
            Next
        End With
    End Sub
#End Region

#Region "Gruppen / Hintergrund"
    ''' <summary>
    ''' Beendet die Eingabe einer Gruppe: Listen aus, Felder gesperrt, Markierungen weiß.
    ''' </summary>
    Private Sub Gruppen_Reset()
        ' Gruppe 0 means no group is being edited, and flag_Sportwerte_Eingabe is cleared with it.
        Gruppe = 0
        flag_Sportwerte_Eingabe = False
        lst_Disziplinen.Visible = False
        DaGr_Prüfer.Visible = False
        lst_Abnahmeorte_Dateneingabe.Visible = False
        lbl_aktuelle_Disziplin.Visible = False
        ' Removes the highlight from the discipline, examiner and place labels of all four groups.
        For Each lbl As Label In {lbl_Disziplin1, lbl_Disziplin2, lbl_Disziplin3, lbl_Disziplin4,
                                  lbl_Prüfer1, lbl_Prüfer2, lbl_Prüfer3, lbl_Prüfer4,
                                  lbl_Abnahmeort1, lbl_Abnahmeort2, lbl_Abnahmeort3, lbl_Abnahmeort4}
            lbl.BackColor = Color.White
        Next
        For Each mtb As MaskedTextBox In {mTb_Werte1, mTb_Werte2, mTb_Werte3, mTb_Werte4,
                                          mTB_Abnahmedatum1, mTB_Abnahmedatum2, mTB_Abnahmedatum3, mTB_Abnahmedatum4}
            ' Value and date fields stay disabled until a group is chosen again.
            mtb.Enabled = False
            mtb.BackColor = Color.White
        Next
    End Sub

    ''' <summary>
    ''' Sperrt die Eingabe hinter einem geöffneten Panel.
    ''' </summary>
    Public Sub Hintergund_sperren()
        ' Must be paired with Hintergrund_freigeben when the panel closes, or the main controls
        ' stay disabled.
        grp_Persdaten.Enabled = False
        grp_Sportwerte.Enabled = False
        grp_Schalter.Enabled = False
        DaGr_Erwerber.Enabled = False
        MenuStrip1.Enabled = False
    End Sub

    Public Sub Hintergrund_freigeben()
        grp_Persdaten.Enabled = True
        grp_Sportwerte.Enabled = True
        grp_Schalter.Enabled = True
        DaGr_Erwerber.Enabled = True
        MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' Art 0 fills the Sparte box, 1 fills Gruppe1, and any other value fills Gruppe2.
    ''' </summary>
    Private Sub CBOs_bearbeiten(ByVal Art As Byte)
        Dim cbo As ComboBox
        Select Case Art
            Case 0 : cbo = cbo_Sparte
            Case 1 : cbo = cbo_Gruppe1
            Case Else : cbo = cbo_Gruppe2
        End Select
        Dim Liste As New List(Of String)
        ' Values come from all occupied slots and are trimmed, so entries that differ only by
        ' spaces merge when duplicates are removed.
        For i = 0 To DSA.maxDimDaten
            With Erwerber(i)
                If .Nachname <> "|" Then
                    Select Case Art
                        Case 0 : Liste.Add(Trim(.Sparte))
                        Case 1 : Liste.Add(Trim(.Gruppe1))
                        Case Else : Liste.Add(Trim(.Gruppe2))
                    End Select
                End If
            End With
        Next
        Liste = ClassProgs.DeleteDoublicates(Liste)
        Liste.Sort()
        ' The list is sorted and deduplicated before the empty value is skipped, so no blank item
        ' reaches the box.
        cbo.Items.Clear()
        For Each s As String In Liste
            If s <> "" Then cbo.Items.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' Geschlecht "divers" (D) beim Import: der Nutzer wählt, nach welcher Tabelle (W oder M)
    ''' gewertet wird.
    ''' </summary>
    Private Function funcDivers(ByVal Vorname As String, ByVal Nachname As String) As String
        ' Yes, the default button, gives "W"; any other answer gives "M".
        If MessageBox.Show(Vorname & " " & Nachname & " ist mit Geschlecht ""divers"" eingetragen." & lf2 &
                           "Wertung nach den Leistungstabellen für Frauen (Ja) oder Männer (Nein)?", strPI,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Return "W"
        End If
        Return "M"
    End Function

    ''' <summary>
    ''' Sorgt für den Prüfer "BJS" (ClsDSA.Prüfer_BJS_anlegen) und setzt ihn als Prüfer der
    ''' übernommenen BJS-Leistungen.
    ''' </summary>
    Private Sub BJS_Prüfer_hinzufügen()
        ' Ensures the BJS examiner exists in the data, then adds it to the combo box only once.
        ClassDSA.Prüfer_BJS_anlegen()
        strPrüfer_BJS = "BJS"
        If Not cbo_Prüfer.Items.Contains(strPrüfer_BJS) Then cbo_Prüfer.Items.Add(strPrüfer_BJS)
    End Sub

    Private Sub Schulname_setzen()
        ' Cancel or an empty entry clears strSchulname, and the abbreviation prompt is skipped, so
        ' the old abbreviation stays.
        strSchulname = Trim(InputBox("Name der Schule eingeben", strPI, strSchulname))
        If strSchulname = "" Then Exit Sub
        strAbkz_Schulname = Trim(InputBox("Abkürzung der Schule (für die Sparte) eingeben", strPI, strAbkz_Schulname))
    End Sub
#End Region

#Region "Drucken / Hilfe"
    ''' <summary>
    ''' Löst alle PrintPage-Handler, die diese Form an PD hängt.
    ''' </summary>
    Public Sub DruckHandler_löschen()
        ' eine Druckvorschau (Mono) lässt ihren Controller an PD: sonst druckt der nächste Druck in die alte Vorschau
        Start.PD.PrintController = New System.Drawing.Printing.StandardPrintController
        ' RemoveHandler on a handler that is not attached does nothing, so this method can run
        ' before any print. Each call detaches one subscription per handler.
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Druck_Datensatz
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Familienwertung
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_quer
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_PK_MK_2015
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_DSA
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Wertungskarte_Sporti
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Fam_Bescheinigung_BY_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Fam_Meldekarte_Hessen_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Fam_Meldekarte_NS_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Fam_Meldekarte_SH_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2015_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2016_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2017_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2018_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2021_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2024_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2017_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2024_drucken
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Schwimmnachweis_drucken
        RemoveHandler PD.PrintPage, AddressOf Datensatz_BJS_drucken
        RemoveHandler PD.PrintPage, AddressOf Druck_Adressenliste
        RemoveHandler PD.PrintPage, AddressOf Druck_Datenliste
        RemoveHandler PD.PrintPage, AddressOf Druck_Ergebnisliste
        RemoveHandler PD.PrintPage, AddressOf Druck_Umschlag_C4
        RemoveHandler PD.PrintPage, AddressOf Drucken_Laufzettel_BJS
        RemoveHandler PD.PrintPage, AddressOf Drucken_Leistungsnachweis
        RemoveHandler PD.PrintPage, AddressOf Drucken_Urkunde_BJS
        RemoveHandler PD.PrintPage, AddressOf Drucken_Urkunde_BJS_Ehren
        RemoveHandler PD.PrintPage, AddressOf frm_Ausdrucke.Drucken_DLV_Kinder_Wertungskarte
        RemoveHandler PD.PrintPage, AddressOf frm_Ausdrucke.Drucken_KiLa_BSN_Wertungskarte
        RemoveHandler PD.PrintPage, AddressOf Drucken_Brief_Rechnung
        RemoveHandler PD.PrintPage, AddressOf Spezialdruck
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Buch
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_Dradavik
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_MK_ALROVIK_2022_A5
        RemoveHandler PD.PrintPage, AddressOf frm_Ausdrucke.Drucken_Startnummer
        RemoveHandler PD.PrintPage, AddressOf ClassDSA.drucken_Datenschutzerklärung_beh
    End Sub

    ''' <summary>
    ''' Beeps and reports a missing form file, then returns False so the caller can stop the print.
    ''' </summary>
    Function FuncFormular_vorhanden_prüfen(ByVal Pfad As String) As Boolean
        If File.Exists(Pfad) Then Return True
        Beep()
        MsgBox("Das Formular" & lf2 & Pfad & lf2 & "ist nicht vorhanden.", MsgBoxStyle.Exclamation, strPI)
        Return False
    End Function
#End Region

#Region "Mehrkampf"
    ''' <summary>
    ''' Füllt DaGr_MK mit den Disziplinen des Mehrkampfs für DS, summiert die Punkte und setzt die
    ''' Urkunde nach den Punktgrenzen (wie frm_StartlistenEingabe.btn_Wert_löschen).
    ''' </summary>
    Private Sub GridMK_DK_füllen()
        ' The points of all multi-event disciplines for DS are summed. The total and the derived
        ' award are written back into the shared arrays, so displaying the record also updates
        ' them.
        Dim Summe As Integer = 0
        DaGr_MK.Rows.Clear()
        For j = 1 To byAnzahl_MK
            ' Disciplines are numbered from 1 to byAnzahl_MK. Each row shows the name, value,
            ' points, discipline number and group of one discipline.
            DaGr_MK.Rows.Add(j, strDisziplinMK(j, DS), strWerteMK(j, DS), intPunkteMK(j, DS), intDisziplinMK(j, DS), byGruppeMK(j, DS))
            Summe += intPunkteMK(j, DS)
        Next
        int_BJS_GesamtPunkte(DS) = Summe
        byMKUrkunde(DS) = 0
        ' A total of 0 never earns an award, even if a threshold is 0. The checks rise in order,
        ' so the highest threshold reached wins. With Bronze 1000, Silver 1200, Gold 1400 and a
        ' sum of 1300, the code is 2.
        If Summe > 0 Then
            If Summe >= int_BJS_PkteBronze(DS) Then byMKUrkunde(DS) = 1
            If Summe >= int_BJS_PkteSilber(DS) Then byMKUrkunde(DS) = 2
            If Summe >= int_BJS_PkteGold(DS) Then byMKUrkunde(DS) = 3
        End If
        lbl_MK_Gesamtpunkte.Text = Summe
        lbl_MK_Bronze.Text = int_BJS_PkteBronze(DS)
        lbl_MK_Silber.Text = int_BJS_PkteSilber(DS)
        lbl_MK_Gold.Text = int_BJS_PkteGold(DS)
        ' With no award the code is 0, so the label shows strUrkunde(0).
        lbl_MK_Urkunde.Text = strUrkunde(byMKUrkunde(DS))
        ' Clears the default selection of the first row after filling the grid.
        DaGr_MK.ClearSelection()
    End Sub
#End Region

End Class
