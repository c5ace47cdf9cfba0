' Assigns Riege numbers to the entries of the Erwerber array according to the grouping chosen with
' the form's radio buttons, and manages the DaGr_Riegen grid that shows Riegen.
' btn_Riegen_bilden_Click asks for confirmation and dispatches to one of four builders. Each
' builder first resets every intRiege to 0, then walks the members in a fixed order of gender, age
' or class and Sparte, handing out consecutive numbers from 1; three of them also split a Riege
' once it holds the count typed into tb_maxAnzahl_Riege. Every builder ends by storing a number
' above the highest one used in Einstellungen.maxRiegen and twice the size limit in
' Einstellungen.maxRiegenZeilen, saving through ClassDSA and ClassProgs, and clicking btn_zurück.
' btn_neue_Riege_Click raises maxRiegen by one and adds grid columns so that the column index
' matches the Riege number.
Partial Public Class frm_Riegen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Byte-backed, so the members take the values 0, 1 and 2 in declaration order.
    ''' </summary>
    Public Enum Riegen_bilden As Byte
        GeschlechtundAlter
        GeschlechtundKlasse
        nachSparten
    End Enum
    ''' <summary>
    ''' Blanks every cell of DaGr_Riegen while the grid is hidden, so it is not redrawn cell by
    ''' cell; DoEvents once per column keeps the form responsive during a long clear. The grid is
    ''' still hidden on return; Riegen_anzeigen is what makes it visible again.
    ''' </summary>
    Public Sub Dagr_Riegen_löschen()


        DaGr_Riegen.Visible = False
        Application.DoEvents()

        Dim intSpalte As Integer
        Dim intZeile As Integer
        For intSpalte = 0 To DaGr_Riegen.ColumnCount - 1
            Application.DoEvents()
            For intZeile = 0 To DaGr_Riegen.RowCount - 1
                DaGr_Riegen.Item(intSpalte, intZeile).Value = ""

            Next
        Next

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Bound to MouseUp rather than CheckedChanged, so Grid_Riegen_füllen refills the grid only
    ''' when the user clicks one of the four sort buttons, not when code changes their state.
    ''' </summary>
    Private Sub rdb_Sparte_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Gruppe2.MouseUp, rdb_Gruppe1.MouseUp, rdb_Sparte.MouseUp, rdb_Klasse.MouseUp
        Call Grid_Riegen_füllen()
    End Sub

    ''' <summary>
    ''' Switches the form to the Riegen view: the three matrix grids and the matrix choice are
    ''' hidden, the BJS administration group and DaGr_Riegen are shown. Setting
    ''' chk_Anzeige_Riegen.Checked here does not re-enter chk_Anzeige_Riegen_CheckedChanged, because
    ''' that handler is bound to Click.
    ''' </summary>
    Public Sub Riegen_anzeigen()

        chk_Anzeige_Riegen.Checked = True
        chk_Anzeige_Wettkampfmatrix.Checked = False
        DaGr_BJS_Matrix.Visible = False
        DaGr_MK_Matrix.Visible = False
        DaGr_DSA_Matrix.Visible = False
        grp_BJS_Verwaltung.Visible = True
        grp_Auswahl_Matrix.Visible = False
        DaGr_Riegen.Visible = True
        Application.DoEvents()
    End Sub

    Private Sub chk_Anzeige_Riegen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Anzeige_Riegen.Click

        Riegen_anzeigen()
    End Sub

    Private Sub btn_Riegen_bilden_Click(sender As Object, e As EventArgs) Handles btn_Riegen_bilden.Click

        ' Button2 (No) is the default, so pressing Enter does not overwrite the existing Riegen.
        If MessageBox.Show("neue Riegen bilden?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' gebildete Riegen werden genutzt: Riegenverwaltung zeigt sie (wie die Riegenzuweisung in frm_Status)
        flag_Riegeneinteilung_nutzen = True

        ' The first checked option wins; rdb_Riegen_Alter_Klasse can only stay checked in BJS
        ' mode, because its CheckedChanged handler clears it otherwise.
        If rdb_Riegen_nachGeschlecht_Alter.Checked Then
            Riegen_nach_Geschlecht_und_Alter()
        ElseIf rdb_Riegen_nachGeschlecht_KLasse.Checked Then
            Riegen_nachGeschlecht_KLasse()
        ElseIf rdb_Riegen_nachSparten.Checked Then
            Riegen_nach_Sparten()
        ElseIf rdb_Riegen_Alter_Klasse.Checked Then
            Riegen_nach_Klasse_und_Alter()
        Else
            MsgBox("Es wurde keine Funktion gewählt")
        End If

    End Sub
    ''' <summary>
    ''' Builds Riegen per Sparte in strSparten order (indices 0 to DSA.maxSparten), taking members
    ''' in Erwerber array order. Example with a limit of 10 and 23 matching members in one Sparte:
    ''' members 1–10 get Riege 1, 11–20 get Riege 2, 21–23 get Riege 3, and maxRiegen ends at 4 for
    ''' the next Sparte. With exactly 20 members it ends at 3, because the split already advanced it
    ''' and the counter is back at 0.
    ''' </summary>
    Private Sub Riegen_nach_Sparten()

        Dim strSparte As String

        Dim listSparten As New List(Of String)

        Dim maxRiegen As Integer
        Dim maxRiegenzeilen As Integer
        Dim intRiegenmitgliederzähler As Integer
        Dim flag_aufnehmen As Boolean
        DSA.strBJS_Riegenart = "Sparten"
        maxRiegen = 1

        ' Riegnnummer zurücksetzen
        For intZ1 As Integer = 0 To DSA.maxDimDaten
            Erwerber(intZ1).intRiege = 0
        Next

        ' In DSA mode the stored DSA age bounds are overwritten with 6 and 99 before they are
        ' copied; the same block recurs in all four builders.
        If DSA.flag_BJS_Modus Then
            byAltermin = Einstellungen.byBJS_minAlter
            byAltermax = Einstellungen.byBJS_maxAlter
        ElseIf DSA.flag_DSA_Modus Then
            Einstellungen.byDSA_minAlter = 6
            Einstellungen.byDSA_maxAlter = 99
            byAltermin = Einstellungen.byDSA_minAlter
            byAltermax = Einstellungen.byDSA_maxAlter
        ElseIf DSA.flag_MK_Modus Then
            byAltermin = Einstellungen.byMK_minAlter
            byAltermax = Einstellungen.byMK_maxAlter
        End If

        For intZS As Integer = 0 To DSA.maxSparten
            intRiegenmitgliederzähler = 0
            strSparte = strSparten(intZS)

            For intZ As Integer = 0 To DSA.maxDimDaten

                flag_aufnehmen = False
                With Erwerber(intZ)
                    ' UCase on both sides makes the Sparte match case-insensitive.
                    If UCase(.Sparte) = UCase(strSparte) Then

                        ' Outside a Sportivationstag only members with byaktiv = 1 count; on that
                        ' day every member whose Gruppe1 is DSA or MK counts, whatever byaktiv
                        ' holds.
                        If Not flag_Sportivationstag Then
                            If .byaktiv = 1 Then
                                flag_aufnehmen = True
                            End If
                        Else  ' damit am Sportivationstag auch Leitungskräfte gezählt werden (byaktiv = 2)
                            If .Gruppe1 = "DSA" Or .Gruppe1 = "MK" Then
                                flag_aufnehmen = True
                            End If
                        End If
                        If flag_aufnehmen Then
                            .intRiege = maxRiegen
                            intRiegenmitgliederzähler += 1

                            ' CInt throws if tb_maxAnzahl_Riege holds no number. A limit of 0 or
                            ' less gives every member its own Riege, because the counter is
                            ' already at least 1 when it is compared.
                            If intRiegenmitgliederzähler >= CInt(tb_maxAnzahl_Riege.Text) Then
                                intRiegenmitgliederzähler = 0   ' neue Rieg
                                maxRiegen += 1
                            End If
                        End If
                    End If
                End With
            Next
            ' Closes a partly filled Riege so the next Sparte starts on a fresh number; a Sparte
            ' with no members uses no number.
            If intRiegenmitgliederzähler > 0 Then
                maxRiegen += 1
            End If
        Next

        ' maxRiegenZeilen is twice the per-Riege limit, e.g. 24 for a limit of 12.
        Einstellungen.maxRiegen = maxRiegen
        Einstellungen.maxRiegenZeilen = CInt(tb_maxAnzahl_Riege.Text) * 2
        Call ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Call ClassProgs.Einstellungen_speichern()      ' speichern

        ' Leaves this view through the back button's own Click handler, after both saves have run.
        btn_zurück.PerformClick()

    End Sub
    ''' <summary>
    ''' Builds Riegen per gender (1 then 0) and age class byAK from 1 to maxAltersklassen, within
    ''' the age range of the active mode. Inside each class it splits by the key chosen with
    ''' rdb_Sparte, rdb_Gruppe1 or rdb_Gruppe2. Sorting the query by that key makes equal keys
    ''' contiguous, so a single pass can start a new Riege whenever the key changes or the limit is
    ''' reached.
    ''' </summary>
    Private Sub Riegen_nachGeschlecht_KLasse()

        Dim altersgruppe() As Erwerber1
        Dim strSparte As String = Nothing
        Dim strGruppe1 As String = Nothing
        Dim strGruppe2 As String = Nothing
        Dim maxRiegen As Integer
        Dim maxRiegenzeilen As Integer
        Dim intRiegenmitgliederzähler As Integer

        Dim listSparten As New List(Of String)

        DSA.strBJS_Riegenart = "Klasse"

        If DSA.flag_BJS_Modus Then
            byAltermin = Einstellungen.byBJS_minAlter
            byAltermax = Einstellungen.byBJS_maxAlter
        ElseIf DSA.flag_DSA_Modus Then
            Einstellungen.byDSA_minAlter = 6
            Einstellungen.byDSA_maxAlter = 99
            byAltermin = Einstellungen.byDSA_minAlter
            byAltermax = Einstellungen.byDSA_maxAlter
        ElseIf DSA.flag_MK_Modus Then
            byAltermin = Einstellungen.byMK_minAlter
            byAltermax = Einstellungen.byMK_maxAlter
        End If

        ' Riegenzuordnungsdaten löschen
        For intZ1 As Integer = 0 To DSA.maxDimDaten
            Erwerber(intZ1).intRiege = 0
        Next
        maxRiegen = 1


        altersgruppe = (From s As Erwerber1 In Erwerber Where s.byaktiv = 1).ToArray
        For byGeschlecht As Integer = 1 To 0 Step -1 ' Geschlecht ab Mädchen bis Jungen
            For byAK As Integer = 1 To maxAltersklassen ' Alter ab LK bis KK
                If rdb_Sparte.Checked Then

                    altersgruppe = (From s As Erwerber1 In Erwerber
                                    Where s.byaktiv = 1 And
                                        s.byGeschlecht = byGeschlecht And
                                        s.byAK = byAK And
                                        s.intAlter <= byAltermax And s.intAlter >= byAltermin
                                    Order By s.Sparte).ToArray
                ElseIf rdb_Gruppe1.Checked Then
                    altersgruppe = (From s As Erwerber1 In Erwerber
                                    Where s.byaktiv = 1 And
                                        s.byGeschlecht = byGeschlecht And
                                        s.byAK = byAK And
                                        s.intAlter <= byAltermax And s.intAlter >= byAltermin
                                    Order By s.Gruppe1).ToArray
                ElseIf rdb_Gruppe2.Checked Then
                    altersgruppe = (From s As Erwerber1 In Erwerber
                                    Where s.byaktiv = 1 And
                                        s.byGeschlecht = byGeschlecht And
                                        s.byAK = byAK And
                                        s.intAlter <= byAltermax And s.intAlter >= byAltermin
                                    Order By s.Gruppe2).ToArray
                End If

                ' Members are read back and written through Erwerber(nr.intDSNr), so the
                ' assignment depends on intDSNr holding each member's index in the Erwerber array.
                If altersgruppe.Length > 0 Then   ' werden nur Mitglieder dieser Gruppe berücksichtigt

                    If rdb_Sparte.Checked Then
                        ' Seeds the current key with the first member's value, so the first member
                        ' does not count as a key change.
                        For Each nr In altersgruppe
                            strSparte = Erwerber(nr.intDSNr).Sparte
                            Exit For
                        Next
                        ' Example with a limit of 3 and sorted Sparten A, A, A, A, B: the first
                        ' three A get the current number, the fourth hits the limit and gets the
                        ' next one, and B changes the key and gets the one after that. The split
                        ' happens before assigning, so the counter restarts at 0 and then counts
                        ' the member that opened the new Riege.
                        For Each nr In altersgruppe
                            ' neue Riege bei Riegentrennungen nach Sparten
                            If intRiegenmitgliederzähler >= CInt(tb_maxAnzahl_Riege.Text) _
                            Or strSparte <> Erwerber(nr.intDSNr).Sparte Then
                                intRiegenmitgliederzähler = 0
                                maxRiegen += 1
                                strSparte = Erwerber(nr.intDSNr).Sparte
                            End If
                            Erwerber(nr.intDSNr).intRiege = maxRiegen
                            intRiegenmitgliederzähler += 1
                        Next
                    ElseIf rdb_Gruppe1.Checked Then
                        For Each nr In altersgruppe
                            strGruppe1 = Erwerber(nr.intDSNr).Gruppe1
                            Exit For
                        Next
                        For Each nr In altersgruppe
                            ' neue Riege bei Riegentrennungen nach Gruppe1
                            If intRiegenmitgliederzähler >= CInt(tb_maxAnzahl_Riege.Text) _
                            Or strGruppe1 <> Erwerber(nr.intDSNr).Gruppe1 Then
                                intRiegenmitgliederzähler = 0
                                maxRiegen += 1
                                strGruppe1 = Erwerber(nr.intDSNr).Gruppe1
                            End If
                            Erwerber(nr.intDSNr).intRiege = maxRiegen
                            intRiegenmitgliederzähler += 1
                        Next
                    ElseIf rdb_Gruppe2.Checked Then
                        For Each nr In altersgruppe
                            strGruppe2 = Erwerber(nr.intDSNr).Gruppe2
                            Exit For
                        Next
                        For Each nr In altersgruppe
                            ' neue Riege bei Riegentrennungen nach Gruppe2
                            If intRiegenmitgliederzähler >= CInt(tb_maxAnzahl_Riege.Text) _
                            Or strGruppe2 <> Erwerber(nr.intDSNr).Gruppe2 Then
                                intRiegenmitgliederzähler = 0
                                maxRiegen += 1
                                strGruppe2 = Erwerber(nr.intDSNr).Gruppe2
                            End If
                            Erwerber(nr.intDSNr).intRiege = maxRiegen
                            intRiegenmitgliederzähler += 1
                        Next
                    End If

                    ' Each non-empty age class closes its last Riege, so the next class starts on
                    ' a new number; empty classes use none.
                    maxRiegen += 1
                    intRiegenmitgliederzähler = 0
                    strSparte = Nothing

                End If


            Next
            ' Switching gender advances the number once more, on top of the advance after the last
            ' non-empty class, so the Riegen of the two genders are separated by one unused
            ' number.
            maxRiegen += 1
            intRiegenmitgliederzähler = 0
            strSparte = Nothing

        Next

        Einstellungen.maxRiegen = maxRiegen
        Einstellungen.maxRiegenZeilen = CInt(tb_maxAnzahl_Riege.Text) * 2
        Call ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Call ClassProgs.Einstellungen_speichern()      ' speichern

        btn_zurück.PerformClick()

    End Sub
    ''' <summary>
    ''' Restricts this option to BJS mode. Clearing Checked inside the handler raises CheckedChanged
    ''' again, but Checked is then False, so the second call does nothing.
    ''' </summary>
    Private Sub rdb_Riegen_Alter_Klasse_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Riegen_Alter_Klasse.CheckedChanged

        If Not DSA.flag_BJS_Modus And rdb_Riegen_Alter_Klasse.Checked Then
            MsgBox("Diese Funktion ist nur im Bundesjugendspiele Modus verfügbar")
            rdb_Riegen_Alter_Klasse.Checked = False
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Builds Riegen per gender (1 then 0) and age. Outside DSA mode each exact intAlter from
    ''' byAltermin to byAltermax forms its own run: in BJS mode every active member qualifies, while
    ''' in MK mode only Gruppe1 = MK qualifies, and members with byBehindert other than 0 count only
    ''' when flag_MK_mit_Behinderte is set. In DSA mode it groups by age class byAK instead and
    ''' takes only active members with Gruppe1 = DSA.
    ''' </summary>
    Private Sub Riegen_nach_Geschlecht_und_Alter()

        Dim maxRiegen As Integer
        Dim maxRiegenzeilen As Integer
        Dim intRiegenmitgliederzähler As Integer
        Dim flag_aufnehmen As Boolean
        Dim liste_Sparten As New List(Of String)

        DSA.strBJS_Riegenart = "Alter"

        maxRiegen = 1

        ' Riegennummer zurücksetzen
        For intZ1 As Integer = 0 To DSA.maxDimDaten
            Erwerber(intZ1).intRiege = 0
        Next

        If DSA.flag_BJS_Modus Then
            byAltermin = Einstellungen.byBJS_minAlter
            byAltermax = Einstellungen.byBJS_maxAlter
        ElseIf DSA.flag_DSA_Modus Then
            Einstellungen.byDSA_minAlter = 6
            Einstellungen.byDSA_maxAlter = 99
            byAltermin = Einstellungen.byDSA_minAlter
            byAltermax = Einstellungen.byDSA_maxAlter
        ElseIf DSA.flag_MK_Modus Then
            byAltermin = Einstellungen.byMK_minAlter
            byAltermax = Einstellungen.byMK_maxAlter
        End If

        If Not DSA.flag_DSA_Modus Then
            ' weibliche und männliche Jugend des breitensportabzeichens
            For byGeschlecht As Integer = 1 To 0 Step -1 ' Geschlecht ab Mädchen bis Jungen
                ' Each age in the range is a full scan of Erwerber, so the work grows with the
                ' width of the range times the size of the array.
                For byAltersklasse As Integer = byAltermin To byAltermax   ' Aktersklasse ab LK bis KK
                    intRiegenmitgliederzähler = 0

                    For intZ As Integer = 0 To DSA.maxDimDaten
                        flag_aufnehmen = False
                        With Erwerber(intZ)
                            If .byaktiv = 1 Then
                                If DSA.flag_BJS_Modus Then
                                    If .byGeschlecht = byGeschlecht And .intAlter = byAltersklasse Then
                                        flag_aufnehmen = True
                                    End If
                                ElseIf DSA.flag_MK_Modus Then
                                    If Not flag_MK_mit_Behinderte Then
                                        If .byGeschlecht = byGeschlecht And .intAlter = byAltersklasse And
                                                        .byBehindert = 0 And .Gruppe1 = "MK" Then
                                            flag_aufnehmen = True
                                        End If
                                    Else    ' integratives Konzept
                                        If .byGeschlecht = byGeschlecht And
                                                        .intAlter = byAltersklasse And
                                                        .Gruppe1 = "MK" Then
                                            flag_aufnehmen = True
                                        End If
                                    End If
                                End If
                                If flag_aufnehmen Then
                                    .intRiege = maxRiegen
                                    intRiegenmitgliederzähler += 1
                                    If intRiegenmitgliederzähler >= CInt(tb_maxAnzahl_Riege.Text) Then
                                        intRiegenmitgliederzähler = 0   ' neue Riege
                                        maxRiegen += 1
                                    End If
                                End If
                            End If
                        End With
                    Next
                    If intRiegenmitgliederzähler > 0 Then
                        maxRiegen += 1
                    End If
                Next
                ' As in the class builder, the gender switch skips one number after the last Riege
                ' of the first gender.
                maxRiegen += 1
            Next
        Else


            ' weibliche und männliche Jugend des breitensportabzeichens
            For byGeschlecht As Integer = 1 To 0 Step -1 ' Geschlecht ab Mädchen bis Jungen
                ' DSA mode groups by age class rather than exact age, and the age bounds set above
                ' play no part in this branch.
                For byAK As Integer = 1 To maxAltersklassen   ' Aktersklasse ab LK bis KK
                    intRiegenmitgliederzähler = 0

                    For intZ As Integer = 0 To DSA.maxDimDaten
                        With Erwerber(intZ)
                            If .byGeschlecht = byGeschlecht And
                                .byAK = byAK And
                                .byaktiv = 1 And
                                .Gruppe1 = "DSA" Then
                                .intRiege = maxRiegen
                                intRiegenmitgliederzähler += 1

                                If intRiegenmitgliederzähler >= CInt(tb_maxAnzahl_Riege.Text) Then
                                    intRiegenmitgliederzähler = 0   ' neue Riege
                                    maxRiegen += 1
                                End If
                            End If
                        End With
                    Next
                    If intRiegenmitgliederzähler > 0 Then
                        maxRiegen += 1
                    End If
                Next
                maxRiegen += 1
            Next
        End If

        Einstellungen.maxRiegen = maxRiegen
        Einstellungen.maxRiegenZeilen = CInt(tb_maxAnzahl_Riege.Text) * 2
        ' Unlike the Sparten and Geschlecht/Klasse builders, this one calls
        ' ClassDSA.Riegen_speichern, before the member data and settings are written.
        Call ClassDSA.Riegen_speichern()
        Call ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Call ClassProgs.Einstellungen_speichern()      ' speichern


        btn_zurück.PerformClick()
    End Sub
    ''' <summary>
    ''' Builds one Riege per combination of Sparte and exact age, outside DSA mode only. Entries are
    ''' picked whatever their byaktiv value, skipping only those whose Nachname is "|", and
    ''' tb_maxAnzahl_Riege does not limit the size. Example with an age range of 8 to 9 and members
    ''' A/8, A/8, B/9: both A/8 get Riege 1, B/9 gets Riege 2, and maxRiegen is saved as 3.
    ''' </summary>
    Private Sub Riegen_nach_Klasse_und_Alter()

        Dim intSpartenNummer As Integer
        Dim maxRiegen As Integer
        Dim intRiegenmitgliederzähler As Integer
        Dim flag_aufnehmen As Boolean
        Dim liste_Sparten As New List(Of String)

        DSA.strBJS_Riegenart = "Alter"

        maxRiegen = 1

        ' The Sparten are taken from the members themselves, so a Sparte without any entry never
        ' gets a number.
        For intZ As Integer = 0 To DSA.maxDimDaten
            ' Riegennummer zurücksetzen
            Erwerber(intZ).intRiege = 0

            ' Liste der aktuell vorhandenen Sparten erzeugen
            liste_Sparten.Add(Erwerber(intZ).Sparte)
        Next
        ' liste bereinigen
        liste_Sparten = ClassProgs.DeleteDoublicates(liste_Sparten)
        liste_Sparten.Sort()
        If DSA.flag_BJS_Modus Then
            byAltermin = Einstellungen.byBJS_minAlter
            byAltermax = Einstellungen.byBJS_maxAlter
        ElseIf DSA.flag_DSA_Modus Then
            Einstellungen.byDSA_minAlter = 6
            Einstellungen.byDSA_maxAlter = 99
            byAltermin = Einstellungen.byDSA_minAlter
            byAltermax = Einstellungen.byDSA_maxAlter
        ElseIf DSA.flag_MK_Modus Then
            byAltermin = Einstellungen.byMK_minAlter
            byAltermax = Einstellungen.byMK_maxAlter
        End If

        ' In DSA mode nothing is assigned: every intRiege stays 0 and maxRiegen is saved as 1.
        If Not DSA.flag_DSA_Modus Then

            For Each nr In liste_Sparten
                For byAltersklasse As Integer = byAltermin To byAltermax   ' Aktersklasse ab LK bis KK
                    flag_aufnehmen = False
                    For intZ As Integer = 0 To DSA.maxDimDaten
                        If Erwerber(intZ).Nachname <> "|" And
                                Erwerber(intZ).Sparte = nr And
                                Erwerber(intZ).intAlter = byAltersklasse Then
                            Erwerber(intZ).intRiege = maxRiegen
                            intRiegenmitgliederzähler += 1
                            flag_aufnehmen = True
                        End If
                    Next
                    ' Only a combination that received members advances the number; the counter is
                    ' reset here but never compared to the limit.
                    If flag_aufnehmen Then
                        intRiegenmitgliederzähler = 0
                        maxRiegen += 1
                    End If
                Next

            Next

        End If
        Einstellungen.maxRiegen = maxRiegen

        Einstellungen.maxRiegenZeilen = CInt(tb_maxAnzahl_Riege.Text) * 2
        Call ClassDSA.Riegen_speichern()
        Call ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        Call ClassProgs.Einstellungen_speichern()      ' speichern

        btn_zurück.PerformClick()

    End Sub
    Private Sub lbl_CSV_Click(sender As Object, e As EventArgs) Handles lbl_CSV.Click
        MsgBox("Funktion in Arbeit", MsgBoxStyle.Information, strPI)

        ' Import von CSV - files
    End Sub

    ''' <summary>
    ''' Appends one more Riege number after confirmation and makes sure DaGr_Riegen has a column for
    ''' it. Only the settings are saved; no member is moved into the new Riege.
    ''' </summary>
    Private Sub btn_neue_Riege_Click(sender As Object, e As EventArgs) Handles btn_neue_Riege.Click
        ' eine neue Riegen anlegen
        Dim intS As Integer

        Beep()
        If MsgBox("Neue Riege " & Einstellungen.maxRiegen + 1 & " bilden?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, strPI) = MsgBoxResult.No Then
            Exit Sub
        End If
        Einstellungen.maxRiegen += 1

        With DaGr_Riegen
            If .Columns.Count - 1 <> Einstellungen.maxRiegen Then

                .Visible = False
                ' Columns are added from the current count up to maxRiegen. Example: 6 columns
                ' (0–5) and maxRiegen rising from 5 to 6 add column 6 headed "Riege 6". If the
                ' grid already has more columns than that, the loop does not run.
                For intS = .Columns.Count To Einstellungen.maxRiegen
                    .Columns.Add("R" & intS, "Riege " & intS)
                    .Columns(intS).Width = 100
                    ' NotSortable keeps a click on the header from sorting the column.
                    .Columns(intS).SortMode = DataGridViewColumnSortMode.NotSortable

                Next
            End If

            .Visible = True
        End With
        Call ClassProgs.Einstellungen_speichern()      ' speichern
    End Sub

End Class
