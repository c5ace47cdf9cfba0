Option Explicit On
Imports System.Drawing.Printing

Partial Public Class frm_Riegen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' x-Versatz der Zeilen in Drucken_DSA_Matrix (mm).
    ''' </summary>
    Private xB As Single = 5

    ''' <summary>
    ''' Moves the form to the top left corner and gives all four grids the same navy header style,
    ''' with no row headers and no blank new row. The squad size box is filled only when the setting
    ''' is above 0, so 0 leaves the designer text in place.
    ''' </summary>
    Private Sub frm_Riegen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Location = New Point(0, 0)
        For Each grid As DataGridView In {DaGr_Riegen, DaGr_BJS_Matrix, DaGr_MK_Matrix, DaGr_DSA_Matrix}
            With grid.ColumnHeadersDefaultCellStyle
                .BackColor = Color.Navy
                .ForeColor = Color.White
                .Font = New Font(grid.Font, FontStyle.Bold)
            End With
            grid.RowHeadersVisible = False
            grid.AllowUserToAddRows = False
        Next
        If Einstellungen.maxRiegen_Teilnehmer > 0 Then tb_maxAnzahl_Riege.Text = Einstellungen.maxRiegen_Teilnehmer.ToString
    End Sub

    ''' <summary>
    ''' Removing a handler that is not attached does nothing, so this can run before every print. It
    ''' detaches each PrintPage handler of this form, so that the one attached next is not joined by
    ''' a handler left from an earlier print here.
    ''' </summary>
    Private Sub DruckHandler_löschen()
        frm_Dateneingabe.DruckHandler_löschen()
        frm_Ausdrucke.DruckHandler_löschen()
        RemoveHandler PD.PrintPage, AddressOf Drucken_BJS_Matrix
        RemoveHandler PD.PrintPage, AddressOf Drucken_BJS_Matrix_Riegen
        RemoveHandler PD.PrintPage, AddressOf Drucken_MK_Matrix
        RemoveHandler PD.PrintPage, AddressOf Drucken_DSA_Matrix
        RemoveHandler PD.PrintPage, AddressOf Drucken_BJS_Einzelriege
        RemoveHandler PD.PrintPage, AddressOf Drucken_DSA_Einzelriege
        RemoveHandler PD.PrintPage, AddressOf Drucken_DSA_MK_Einzelriege
    End Sub

    ''' <summary>
    ''' Baut DaGr_Riegen auf: Spalte n ist Riege n, je Mitglied zwei Zeilen ("Nachname*DS" und
    ''' "Vorname*DS"). Innerhalb der Riege wird nach Sparte, Gruppe 1, Gruppe 2 oder Klasse geordnet.
    ''' </summary>
    Public Sub Grid_Riegen_füllen()

        ' A record is a member if it has a name other than "|", is not blocked, and has a squad
        ' from 1 to the last index of intAnzahl_in_Riege. maxR ends as the highest squad in use.
        Dim maxR As Integer = 0
        Dim mitglieder As New List(Of Integer)
        For i As Integer = 0 To DSA.maxDimDaten
            With Erwerber(i)
                If .Nachname <> "|" And Not String.IsNullOrEmpty(.Nachname) And .intRiege > 0 And .intRiege < intAnzahl_in_Riege.Length And .byGesperrt = 0 Then
                    mitglieder.Add(i)
                    If .intRiege > maxR Then maxR = .intRiege
                End If
            End With
        Next
        ' maxR is raised to the configured squad count, so empty squads still get a column, and
        ' then capped to the array. Example: members in squads 1 and 3 with maxRiegen 5 give 5
        ' columns, while maxRiegen 20 with an 11-element array gives 10.
        If Einstellungen.maxRiegen > maxR Then maxR = Einstellungen.maxRiegen
        If maxR > intAnzahl_in_Riege.Length - 1 Then maxR = intAnzahl_in_Riege.Length - 1

        ' The sort key defaults to Sparte, and each checked radio button replaces it, checked in
        ' this order.
        Dim schlüssel As Func(Of Integer, String) = Function(n) Erwerber(n).Sparte
        If rdb_Gruppe1.Checked Then schlüssel = Function(n) Erwerber(n).Gruppe1
        If rdb_Gruppe2.Checked Then schlüssel = Function(n) Erwerber(n).Gruppe2
        If rdb_Klasse.Checked Then schlüssel = Function(n) Erwerber(n).Klasse

        Dim sortiert = (From n In mitglieder Order By schlüssel(n), Erwerber(n).Nachname, Erwerber(n).Vorname).ToList

        ' Counts are rebuilt from zero on every call. Index 0 stays 0 because members always have
        ' a squad of at least 1.
        Array.Clear(intAnzahl_in_Riege, 0, intAnzahl_in_Riege.Length)
        For Each n In sortiert
            intAnzahl_in_Riege(Erwerber(n).intRiege) += 1
        Next
        ' Each member takes two rows, so the row setting is raised to twice the largest squad and
        ' is never lowered here. Example: a squad of 7 needs at least 14 rows.
        Dim größte As Integer = 0
        For r As Integer = 1 To maxR
            If intAnzahl_in_Riege(r) > größte Then größte = intAnzahl_in_Riege(r)
        Next
        If Einstellungen.maxRiegenZeilen < größte * 2 Then Einstellungen.maxRiegenZeilen = größte * 2

        With DaGr_Riegen
            ' Every column after column 0 is removed and then re-added as R1 to RmaxR, so the
            ' column index equals the squad number. Riege_wählen and the prints rely on that.
            .Visible = False
            .Rows.Clear()
            Do While .Columns.Count > 1
                .Columns.RemoveAt(.Columns.Count - 1)
            Loop
            For r As Integer = 1 To maxR
                .Columns.Add("R" & r, "Riege " & r)
                .Columns(r).Width = 100
                .Columns(r).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' zwei Reservezeilen, da die Drucke die Vornamenzeile hinter der letzten lesen
            .Rows.Add(Einstellungen.maxRiegenZeilen + 2)
            ' Every cell, including column 0 and the reserve rows, gets "" instead of staying
            ' Nothing, so readers get an empty string.
            For c As Integer = 0 To .ColumnCount - 1
                For z As Integer = 0 To .RowCount - 1
                    .Item(c, z).Value = ""
                Next
            Next

            ' zeile(r) is the next free row of squad r. A member fills rows zeile and zeile + 1,
            ' so last names sit on even rows. Example: the second member of squad 2, record 17,
            ' writes "Nachname*17" to row 2 and "Vorname*17" to row 3 of column 2. The text after
            ' "*" is the record index that CellClick reads back.
            Dim zeile(maxR) As Integer
            For Each n In sortiert
                Dim r As Integer = Erwerber(n).intRiege
                .Item(r, zeile(r)).Value = Erwerber(n).Nachname & "*" & n
                .Item(r, zeile(r) + 1).Value = Erwerber(n).Vorname & "*" & n
                zeile(r) += 2
            Next
            .Visible = True
        End With

        lbl_Moment.Visible = False
        ' Spalte is clamped into 0 to maxR. A Spalte of 0 or below reads intAnzahl_in_Riege(0),
        ' which is 0 after the clear.
        Anzahl_in_Riege = intAnzahl_in_Riege(Math.Min(Math.Max(Spalte, 0), maxR))
    End Sub

    ''' <summary>
    ''' Wählt die Riege der Spalte für den Einzeldruck. Ist ein Name zum Verschieben markiert, wird er
    ''' in diese Riege verschoben.
    ''' </summary>
    Private Sub Riege_wählen(intSpalte As Integer)
        ' Column 0 and the row header column (-1) are not squads.
        If intSpalte < 1 Then Exit Sub

        ' This is the second step of a move. CellClick has already stored DS and intRiegealt. The
        ' flag is cleared first, so picking the original column ends the move without saving.
        ' Records are saved before squads, and the grid is then rebuilt so that the counts read
        ' below reflect the move.
        If flag_Riegenverschiebung Then
            flag_Riegenverschiebung = False
            If intSpalte <> intRiegealt Then
                Erwerber(DS).intRiege = intSpalte
                ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Riegen_speichern()
                Grid_Riegen_füllen()
            End If
        End If

        Spalte = intSpalte
        intRiege = CByte(intSpalte)
        strRiege = intSpalte.ToString
        Anzahl_in_Riege = intAnzahl_in_Riege(intSpalte)
        btn_Einzelriege_drucken.Text = "Riege " & strRiege
        btn_Einzelriege_drucken.Enabled = True
    End Sub

    Private Sub DaGr_Riegen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Riegen.CellClick
        ' Header clicks (row -1) and column 0 are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub

        Dim strZelle As String = CStr(DaGr_Riegen.Item(e.ColumnIndex, e.RowIndex).Value)
        ' With no move pending, a click on a name cell marks that member and selects its squad. A
        ' click on an empty cell, or any click while a move is pending, goes to Riege_wählen
        ' instead, which places a marked member in the clicked column.
        If Not flag_Riegenverschiebung AndAlso strZelle IsNot Nothing AndAlso strZelle.Contains("*") Then
            ' Name zum Verschieben markieren
            xZeile = e.RowIndex - (e.RowIndex Mod 2)
            DS = CInt(Split(strZelle, "*")(1))
            intRiegealt = CByte(e.ColumnIndex)
            flag_Riegenverschiebung = True
            Spalte = e.ColumnIndex
            strRiege = Spalte.ToString
            Anzahl_in_Riege = intAnzahl_in_Riege(Spalte)
            btn_Einzelriege_drucken.Text = "Riege " & strRiege
            btn_Einzelriege_drucken.Enabled = True
            Exit Sub
        End If
        Riege_wählen(e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' A header click selects the squad the same way as a cell click, and it also completes a
    ''' pending move.
    ''' </summary>
    Private Sub DaGr_Riegen_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Riegen.ColumnHeaderMouseClick
        Riege_wählen(e.ColumnIndex)
    End Sub

    Private Sub btn_Einzelriege_drucken_Click(sender As Object, e As EventArgs) Handles btn_Einzelriege_drucken.Click
        ' Only a squad column (1 to ColumnCount - 1) prints. Any mode other than DSA uses the BJS
        ' squad printout.
        If Spalte < 1 Or Spalte > DaGr_Riegen.ColumnCount - 1 Then Exit Sub
        DruckHandler_löschen()
        If DSA.flag_DSA_Modus Then
            AddHandler PD.PrintPage, AddressOf Drucken_DSA_Einzelriege
        Else
            AddHandler PD.PrintPage, AddressOf Drucken_BJS_Einzelriege
        End If
        Druck_ausführen_mit_Vorschau("Riege " & strRiege, False)
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        ' The form is hidden, not closed, so its fields survive until it is shown again. Clearing
        ' the flag drops any half-finished move.
        DruckHandler_löschen()
        flag_Riegenverschiebung = False
        Me.Hide()
        frm_Status.GridErwerber_füllen()
        frm_Status.GridErwerber_Reset()
    End Sub

    Private Sub chk_Anzeige_Wettkampfmatrix_Click(sender As Object, e As EventArgs) Handles chk_Anzeige_Wettkampfmatrix.Click
        Wettkampfmatrix_anzeigen()
    End Sub

    ''' <summary>
    ''' Zeigt die Wettkampfmatrix des Modus. DSA: eine Spalte je aktiver Disziplin
    ''' (strAktiveDSA_Disziplinen), MK: eine Spalte je Disziplin des Mehrkampfs.
    ''' </summary>
    Public Sub Wettkampfmatrix_anzeigen()
        ' All three matrix grids are hidden here. btn_Matrix_nach_Alter_Click shows only the grid
        ' for the current mode, and BJS columns are not rebuilt here.
        chk_Anzeige_Riegen.Checked = False
        chk_Anzeige_Wettkampfmatrix.Checked = True
        DaGr_Riegen.Visible = False
        grp_BJS_Verwaltung.Visible = False
        grp_Auswahl_Matrix.Visible = True
        DaGr_BJS_Matrix.Visible = False
        DaGr_MK_Matrix.Visible = False
        DaGr_DSA_Matrix.Visible = False

        If DSA.flag_DSA_Modus Then
            With DaGr_DSA_Matrix
                Do While .Columns.Count > 2
                    .Columns.RemoveAt(.Columns.Count - 1)
                Loop
                ' Column 2 + i is active discipline i. btn_BJS_Matrix_nach_Riegen_Click reads the
                ' discipline for column C as entry C - 2, so this order must be kept.
                For i As Integer = 0 To maxAktiveDSA_Disziplinen
                    .Columns.Add("D" & i, strAktiveDSA_Disziplinen(i))
                    .Columns(.ColumnCount - 1).Width = 70
                    .Columns(.ColumnCount - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK_Matrix
                Do While .Columns.Count > 2
                    .Columns.RemoveAt(.Columns.Count - 1)
                Loop
                ' Columns are the distinct non-empty disciplines over all records, in order of
                ' first appearance, from slots 1 to byAnzahl_MK.
                Dim listDisziplinen As New List(Of String)
                For k As Integer = 0 To DSA.maxDimDaten
                    For d As Integer = 1 To byAnzahl_MK
                        If strDisziplinMK(d, k) <> "" AndAlso Not listDisziplinen.Contains(strDisziplinMK(d, k)) Then listDisziplinen.Add(strDisziplinMK(d, k))
                    Next
                Next
                For Each strD In listDisziplinen
                    .Columns.Add("D" & .ColumnCount, strD)
                Next
            End With
        End If

        btn_Matrix_nach_Alter_Click(btn_Matrix_nach_Alter, EventArgs.Empty)   ' PerformClick tut nichts, solange das Formular verborgen ist
    End Sub

    ''' <summary>
    ''' A record counts as a matrix participant if it has a name other than "|", is active (byaktiv
    ''' = 1) and is not blocked. Unlike squad membership, its squad plays no part.
    ''' </summary>
    Private Function FuncTeilnehmer_Matrix(k As Integer) As Boolean
        With Erwerber(k)
            Return .Nachname <> "|" And Not String.IsNullOrEmpty(.Nachname) And .byaktiv = 1 And .byGesperrt = 0
        End With
    End Function

    ''' <summary>
    ''' Füllt die Matrix des Modus nach Alter (BJS), Altersklasse und Geschlecht (DSA) oder
    ''' Altersklasse (MK): je Zeile die Zahl der Teilnehmer und je Disziplin die Zahl der Starter.
    ''' </summary>
    Private Sub btn_Matrix_nach_Alter_Click(sender As Object, e As EventArgs) Handles btn_Matrix_nach_Alter.Click

        ' The false flag makes Drucken_MK_Matrix print the age class title. DoEvents lets
        ' lbl_Moment appear before the long count.
        flag_Matrix_drucken_Riegen = False
        grp_Auswahl_Matrix.Visible = True
        btn_Matrix_nach_Alter.BackColor = Color.LightGreen
        btn_Matrix_nach_Riegen.BackColor = Color.PeachPuff
        lbl_Moment.Visible = True
        Application.DoEvents()

        ' Rows cover both genders (0 = "W", 1 = "M") times every age from min to max. Empty rows
        ' are added but hidden, and the print skips them. Example: ages 8 to 16 give 18 rows.
        If DSA.flag_BJS_Modus Then
            With DaGr_BJS_Matrix
                .Rows.Clear()
                .Columns(1).Visible = True
                .Columns(2).Visible = True
                .Columns(3).Visible = True
                .Columns(0).HeaderText = "Alter"
                For gs As Integer = 0 To 1
                    For alter As Integer = Einstellungen.byBJS_minAlter To Einstellungen.byBJS_maxAlter
                        Dim werte(.ColumnCount - 1) As Object
                        werte(0) = alter.ToString
                        werte(1) = If(gs = 1, "M", "W")
                        Dim sieger, ehren, anzahl As Integer
                        sieger = 0 : ehren = 0 : anzahl = 0
                        For k As Integer = 0 To DSA.maxDimDaten
                            If FuncTeilnehmer_Matrix(k) AndAlso Erwerber(k).byGeschlecht = gs AndAlso Erwerber(k).intAlter = alter Then
                                anzahl += 1
                                ' Urkunde value 2 counts toward column 2, value 3 toward column 3,
                                ' and other values toward neither.
                                If Erwerber(k).byBJS_Urkunde = 2 Then sieger += 1
                                If Erwerber(k).byBJS_Urkunde = 3 Then ehren += 1
                            End If
                        Next
                        werte(2) = sieger.ToString
                        werte(3) = ehren.ToString
                        ' Discipline columns start at 4. An inactive one shows "X". An active one
                        ' counts each participant once if any slot from 0 to byAnzahl_MK equals
                        ' its header, and 0 leaves the cell blank.
                        For c As Integer = 4 To .ColumnCount - 1
                            Dim strDisziplin As String = .Columns(c).HeaderText
                            If Not ClassDSA.FuncBJS_Disziplin_aktiviert(strDisziplin) Then
                                werte(c) = "X"
                                Continue For
                            End If
                            Dim n As Integer = 0
                            For k As Integer = 0 To DSA.maxDimDaten
                                If FuncTeilnehmer_Matrix(k) AndAlso Erwerber(k).byGeschlecht = gs AndAlso Erwerber(k).intAlter = alter Then
                                    For d As Integer = 0 To byAnzahl_MK
                                        If strDisziplinMK(d, k) = strDisziplin Then
                                            n += 1
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next
                            werte(c) = If(n > 0, n.ToString, "")
                        Next
                        Dim z As Integer = .Rows.Add(werte)
                        .Rows(z).Visible = anzahl > 0
                    Next
                Next
                .Visible = True
            End With

        ElseIf DSA.flag_DSA_Modus Then
            With DaGr_DSA_Matrix
                .Visible = False
                .Rows.Clear()
                .Columns(0).HeaderText = "AK"
                .Columns(1).HeaderText = "Summe"
                ' summe collects column totals for the final "Summe" row. Index 0 is unused.
                Dim summe(.ColumnCount - 1) As Integer
                For gs As Integer = 0 To 1
                    For ak As Integer = 1 To maxAltersklassen
                        Dim werte(.ColumnCount - 1) As Object
                        werte(0) = If(gs = 1, "M ", "W ") & strAK(ak)
                        Dim anzahl As Integer = 0
                        Dim anzahlDisziplin(.ColumnCount - 1) As Integer
                        For k As Integer = 0 To DSA.maxDimDaten
                            If FuncTeilnehmer_Matrix(k) AndAlso Erwerber(k).byGeschlecht = gs AndAlso Erwerber(k).byAK = ak Then
                                anzahl += 1
                                ' This is called before the discipline and bronze tables are read
                                ' for record k. A participant counts in column c if a discipline
                                ' of its gender matches active entry c - 2 and its bronze
                                ' requirement for this age class is not "x".
                                ClassDSA.Wertedatei_zum_DS_setzen(k)
                                For c As Integer = 2 To .ColumnCount - 1
                                    For d As Integer = 0 To maxDisziplinen(gs)
                                        If strSportDisziplin(gs, d) = strAktiveDSA_Disziplinen(c - 2) AndAlso strBedingungBronze(gs, d, ak) <> "x" Then
                                            anzahlDisziplin(c) += 1
                                            Exit For
                                        End If
                                    Next
                                Next
                            End If
                        Next
                        werte(1) = anzahl.ToString
                        summe(1) += anzahl
                        For c As Integer = 2 To .ColumnCount - 1
                            werte(c) = If(anzahlDisziplin(c) > 0, anzahlDisziplin(c).ToString, "")
                            summe(c) += anzahlDisziplin(c)
                        Next
                        ' Unlike BJS, empty age classes are not added at all, so the last row
                        ' always follows the filled rows.
                        If anzahl > 0 Then .Rows.Add(werte)
                    Next
                Next
                Dim werteSumme(.ColumnCount - 1) As Object
                werteSumme(0) = "Summe"
                For c As Integer = 1 To .ColumnCount - 1
                    werteSumme(c) = summe(c).ToString
                Next
                .Rows.Add(werteSumme)
                .Visible = True
            End With

        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK_Matrix
                .Rows.Clear()
                .Columns(0).HeaderText = "AK"
                .Columns(1).HeaderText = "Summe"
                ' Age classes are the distinct AK texts of participants, sorted as text, so "M10"
                ' comes before "M8".
                Dim listAK As List(Of String) = Enumerable.Range(0, DSA.maxDimDaten + 1).Where(Function(k) FuncTeilnehmer_Matrix(k)) _
                    .Select(Function(k) Erwerber(k).AK).Distinct().OrderBy(Function(s) s).ToList()
                For Each strAKMK As String In listAK
                    Dim werte(.ColumnCount - 1) As Object
                    werte(0) = strAKMK
                    Dim anzahl As Integer = 0
                    For c As Integer = 2 To .ColumnCount - 1
                        werte(c) = ""
                    Next
                    For k As Integer = 0 To DSA.maxDimDaten
                        If FuncTeilnehmer_Matrix(k) AndAlso Erwerber(k).AK = strAKMK Then
                            anzahl += 1
                            For c As Integer = 2 To .ColumnCount - 1
                                For d As Integer = 1 To byAnzahl_MK
                                    If strDisziplinMK(d, k) = .Columns(c).HeaderText Then
                                        ' Val("") is 0, so the first hit writes "1". Exit For adds
                                        ' at most one per participant and column, and only an
                                        ' exact header match counts.
                                        werte(c) = (Val(werte(c)) + 1).ToString
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    Next
                    werte(1) = anzahl.ToString
                    ' Each age class in the list came from at least one participant, so no row
                    ' here has a count of 0.
                    .Rows.Add(werte)
                Next
                .Visible = True
            End With
        End If

        lbl_Moment.Visible = False
    End Sub

End Class
