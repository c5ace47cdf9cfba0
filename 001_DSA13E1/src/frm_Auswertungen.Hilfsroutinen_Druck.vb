Option Explicit On
Imports System.Drawing.Printing

Partial Public Class frm_Auswertungen
    Inherits System.Windows.Forms.Form

    ' Zeilen- und Seitenzähler des Ausdrucks, auf der letzten Seite zurückgesetzt
    Private intDruckZeile As Integer
    ''' <summary>
    ''' Both counters outlive a single PrintPage call. intDruckZeile is the next grid row to print.
    ''' intDruckSeite is the zero-based page number that Auswertung_drucken hands to Drucken_Kopf
    ''' and prints as page number + 1.
    ''' </summary>
    Private intDruckSeite As Integer

#Region "Hilfsroutinen der Auswertungen"

    ''' <summary>
    ''' Blendet Tabellen und Grafik aus, setzt die Knopffarben zurück und sperrt den Druck, bis eine
    ''' Auswertung angezeigt wird.
    ''' </summary>
    Sub Reset_Form()
        ' Every result grid and the chart are hidden, so that only the grid of the evaluation
        ' chosen next is shown. Each evaluation makes its own grid visible again at its end.
        DaGr_AKs.Visible = False
        DaGr_Urkunden_DSA.Visible = False
        DaGr_Urkunden_DSA_bicolor.Visible = False
        DaGr_Urkunden_MK.Visible = False
        DaGr_Mannschaftwertung.Visible = False
        DaGr_SL_Matrix.Visible = False
        DaGr_Prüfer.Visible = False
        Chart.Visible = False
        ' flag_Grafik and the PeachPuff colour put the chart button back into the state that goes
        ' with the chart hidden just above.
        flag_Grafik = False
        btn_Grafik.BackColor = Color.PeachPuff
        btn_Grafik.Visible = True
        ' The CSV save button belongs only to the discipline distribution, which shows it again.
        ' Hiding it here keeps it out of view while DaGr_SL_Matrix holds another evaluation, as
        ' after lbl_Sportivation_Click.
        btn_Disziplinen_speichern.Visible = False

        ' Each evaluation colours its own button LightGreen. This loop turns them all back to
        ' WhiteSmoke, so the button coloured next stands out as the active one.
        For Each btn As Button In {btn_Urkunden, btn_AKs, btn_Aks_mitUrkunden, btn_Mannschaftswertung,
                                   btn_SL_Wettkampf_Matrix, btn_Prüfer, btn_Disziplinenverteilung}
            btn.BackColor = Color.WhiteSmoke
        Next
        ' byDruckDokument keeps its last value here. Printing is held back only by the disabled
        ' button, until an evaluation sets a document number and enables the button again.
        btn_Drucken.Enabled = False
        lbl_Moment.Visible = False
        ' Zeroing the counters makes the next printout start at the first row on page 1, even if
        ' an earlier one stopped part way.
        intDruckZeile = 0
        intDruckSeite = 0
    End Sub

    ''' <summary>
    ''' Fügt DaGr_Urkunden_DSA eine Zeile an: gesamt, Erwachsene und Jugend je Bronze, Silber, Gold mit
    ''' den Summen in den Spalten 1, 6 und 11.
    ''' </summary>
    Sub Zahlen_setzen_DSA_Urkunden(ByVal strBezeichnung As String)
        ' gesamt = beide Gruppen (Erwachsene, Jugend) und die Datensätze ohne Gruppe
        Dim gesamt(3) As Integer
        ' Index 0 is never filled and stays 0. Example: AnzahlAK(1) = 2, AnzahlUrkErw(1) = 5 and
        ' AnzahlUrkJug(1) = 3 give gesamt(1) = 10 Bronze in all.
        For i As Integer = 1 To 3
            gesamt(i) = AnzahlAK(i) + AnzahlUrkErw(i) + AnzahlUrkJug(i)
        Next
        ' The 15 values fill columns 0 to 14. The empty strings land in columns 5 and 10, which
        ' the print layout for document 1 skips because their x position is 0. Column 1 equals
        ' columns 6 and 11 plus the three AnzahlAK levels.
        DaGr_Urkunden_DSA.Rows.Add(strBezeichnung,
                                   gesamt(1) + gesamt(2) + gesamt(3), gesamt(1), gesamt(2), gesamt(3), "",
                                   AnzahlUrkErw(1) + AnzahlUrkErw(2) + AnzahlUrkErw(3), AnzahlUrkErw(1), AnzahlUrkErw(2), AnzahlUrkErw(3), "",
                                   AnzahlUrkJug(1) + AnzahlUrkJug(2) + AnzahlUrkJug(3), AnzahlUrkJug(1), AnzahlUrkJug(2), AnzahlUrkJug(3))
    End Sub

    ''' <summary>
    ''' Setzt die Felder der Abfragen der Urkundenverteilung DSA: byNull_Haupt = Urkundenstufe eines
    ''' gewerteten Datensatzes (aktiv, nicht gesperrt, Schwimmnachweis), Gruppe 1 = Erwachsene, 2 = Jugend
    ''' und Verein = Sparte, Gruppe 1, Gruppe 2 oder Riege nach der gewählten Gruppierung.
    ''' </summary>
    Sub Auswertungsfelder_setzen()
        ' Every record up to maxDimDaten is rewritten, whether or not it passes
        ' FuncAuswertung_Datensatz. Records that fail only differ by getting byNull_Haupt = 0.
        For n As Integer = 0 To DSA.maxDimDaten
            ' StrVergleich_setzen runs first so that strVergleich holds this record's grouping
            ' text when it is copied into Verein below.
            StrVergleich_setzen(n)
            With Erwerber(n)
                ' A record counts for the certificate tables only if it passes
                ' FuncAuswertung_Datensatz and has bySchwimmnachweisOK = 1. Otherwise byNull_Haupt
                ' is 0, which the certificate queries reject because they take only 1 to 3.
                .byNull_Haupt = If(FuncAuswertung_Datensatz(n) And .bySchwimmnachweisOK = 1, .byUrkunde, CByte(0))
                ' An intAlter of 18 or more gives 1, and anything lower gives 2; for example, 17
                ' gives 2. After this loop no visited record has byUrgrp 0.
                .byUrgrp = If(.intAlter > 17, CByte(1), CByte(2))
                ' All four grouping fields get the same 1 or 2. The club rows in
                ' btn_Urkunden_MouseUp therefore split adults from youth whichever grouping option
                ' is selected.
                .bySparte = .byUrgrp : .byWettkampfAGr1 = .byUrgrp : .byWettkampfAGr2 = .byUrgrp : .byRiege = .byUrgrp
                ' Verein is overwritten with the grouping text: Sparte, Gruppe1, Gruppe2 or the
                ' Riege number. The club rows then match the names in DaGr_Vereine against that
                ' text, not against a stored club.
                .Verein = strVergleich
            End With
        Next
    End Sub

    ''' <summary>
    ''' Fügt DaGr_AKs eine Zeile an: Bezeichnung, Summe und die Zähler der Altersklassen 1 bis 22.
    ''' </summary>
    Sub Zahlen_setzen_DSA(ByVal strBezeichnung As String, ByVal zaehler As Integer)
        ' One value per grid column, so the row always fits the current column count.
        Dim werte(DaGr_AKs.ColumnCount - 1) As Object
        werte(0) = strBezeichnung
        werte(1) = zaehler
        For i As Integer = 2 To DaGr_AKs.ColumnCount - 1
            ' Column i shows age class i - 1: column 2 holds AnzahlAK(1) and column 3 holds
            ' AnzahlAK(2). AnzahlAK must therefore reach index ColumnCount - 2; AKs_zählen sizes
            ' it to 25.
            werte(i) = AnzahlAK(i - 1)
        Next
        DaGr_AKs.Rows.Add(werte)
    End Sub

    ''' <summary>
    ''' strVergleich = Sparte, Gruppe 1, Gruppe 2 oder Riege des Datensatzes n, je nach gewählter
    ''' Gruppierung.
    ''' </summary>
    Sub StrVergleich_setzen(ByVal n As Integer)
        With Erwerber(n)
            ' The checks run in this order and the first checked option wins. When none of the
            ' three is checked, Sparte is used.
            If rdb_Gruppe1.Checked Then
                strVergleich = .Gruppe1
            ElseIf rdb_Gruppe2.Checked Then
                strVergleich = .Gruppe2
            ElseIf rdb_Riegen.Checked Then
                ' For Riegen the number is compared as text, so a name in DaGr_Vereine must be the
                ' plain digits, such as 3, to match.
                strVergleich = .intRiege.ToString
            Else
                strVergleich = .Sparte
            End If
        End With
    End Sub

    Private Function FuncAuswertung_Datensatz(n As Integer) As Boolean
        ' Every count in this form uses this filter. A record passes only when byaktiv is 1,
        ' byGesperrt is 0 and Nachname is not exactly "|". All three conditions are evaluated each
        ' time, because And does not short-circuit.
        Return Erwerber(n).byaktiv = 1 And Erwerber(n).byGesperrt = 0 And Erwerber(n).Nachname <> "|"
    End Function

    ''' <summary>
    ''' Mehrkampf: Urkunden (byMKUrkunde 1-3) gesamt und je Sparte.
    ''' </summary>
    Sub MKUrkunden_Verteilung()
        ' Unlike lbl_Sportivation_Click, this path does not call Reset_Form, so it hides only
        ' DaGr_SL_Matrix itself before showing its grid.
        DaGr_SL_Matrix.Visible = False
        ' 29 makes Auswertung_drucken print DaGr_Urkunden_MK at its five column positions.
        byDruckDokument = 29
        btn_Urkunden.BackColor = Color.LightGreen
        btn_Drucken.Enabled = True
        btn_Grafik.Visible = False

        With DaGr_Urkunden_MK
            .Rows.Clear()
            ' Nothing stands for the Gesamt row and comes first, so that row is row 0. The Sparten
            ' follow in the order they first appear among evaluated records.
            Dim listSparten As New List(Of String) From {Nothing}
            For n As Integer = 0 To DSA.maxDimDaten
                ' A record whose Sparte is Nothing is never added, since Contains finds the
                ' leading Nothing. Such records appear only in the Gesamt row.
                If FuncAuswertung_Datensatz(n) AndAlso Not listSparten.Contains(Erwerber(n).Sparte) Then listSparten.Add(Erwerber(n).Sparte)
            Next
            For Each strSparte In listSparten
                Dim anz(3) As Integer
                For n As Integer = 0 To DSA.maxDimDaten
                    ' A strSparte of Nothing matches every evaluated record and gives the total.
                    ' Any other value needs an exact match with the record's Sparte.
                    If FuncAuswertung_Datensatz(n) AndAlso (strSparte Is Nothing OrElse Erwerber(n).Sparte = strSparte) Then
                        ' byMKUrkunde is indexed by record number. Only levels 1 to 3 are counted
                        ' into anz(1) to anz(3), so 0 and values of 4 or more add nothing.
                        If byMKUrkunde(n) > 0 And byMKUrkunde(n) < 4 Then anz(byMKUrkunde(n)) += 1
                    End If
                Next
                ' If(strSparte, "Gesamt") gives the label Gesamt only for the Nothing entry. An
                ' empty Sparte gets its own row with an empty label.
                .Rows.Add(If(strSparte, "Gesamt"), anz(1) + anz(2) + anz(3), anz(1), anz(2), anz(3))
            Next
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Bicolor-Urkunden: Anzahl der Urkundeninhaber, deren Zahl der Sportabzeichen 5, 10, 15 ... 90
    ''' ist, gesamt und je Gruppe aus DaGr_Vereine.
    ''' </summary>
    Sub Urkunden_anzeigen_bicolor()
        byDruckDokument = 31
        btn_Urkunden.BackColor = Color.LightGreen
        btn_Drucken.Enabled = True
        btn_Grafik.Visible = False

        With DaGr_Urkunden_DSA_bicolor
            ' The 18 columns for 5, 10 and so on up to 90 are added only while the grid still has
            ' its two base columns, so repeated calls do not add them again.
            If .ColumnCount = 2 Then
                For z As Integer = 5 To 90 Step 5
                    .Columns.Add("bic" & z, z.ToString)
                    .Columns(.ColumnCount - 1).Width = 45
                Next
            End If
            .Rows.Clear()

            ' Nothing again means all groups and yields the Gesamt row first. Every other entry is
            ' a name from column 0 of DaGr_Vereine, which is compared against strVergleich.
            Dim listGruppen As New List(Of String) From {Nothing}
            For x As Integer = 0 To DaGr_Vereine.RowCount - 1
                listGruppen.Add(CStr(DaGr_Vereine.Item(0, x).Value))
            Next
            For Each strGruppe In listGruppen
                ' ReDim without Preserve gives a zeroed array with indices 0 to 100 for each
                ' group, so counts never carry over from the group before.
                ReDim AnzahL_bicolor(100)
                For n As Integer = 0 To DSA.maxDimDaten
                    If Not FuncAuswertung_Datensatz(n) Then Continue For
                    ' Here the level is read from byUrkunde directly, not from byNull_Haupt, so
                    ' bySchwimmnachweisOK plays no part in this table.
                    If Erwerber(n).byUrkunde < 1 Or Erwerber(n).byUrkunde > 3 Then Continue For
                    StrVergleich_setzen(n)
                    ' For the Gesamt row the grouping text is computed but not compared.
                    If strGruppe IsNot Nothing AndAlso strVergleich <> strGruppe Then Continue For
                    Dim anzahl As Integer = Erwerber(n).byDSAsJug
                    ' Records with intAlter over 17 are counted by byDSAsErw, and all others by
                    ' byDSAsJug.
                    If Erwerber(n).intAlter > 17 Then anzahl = Erwerber(n).byDSAsErw
                    ' Only multiples of 5 from 5 to 90 are counted. A value of 45 adds to
                    ' AnzahL_bicolor(45), while 12 or 95 add nothing.
                    If anzahl >= 5 And anzahl <= 90 And anzahl Mod 5 = 0 Then AnzahL_bicolor(anzahl) += 1
                Next
                Dim werte(.ColumnCount - 1) As Object
                werte(0) = If(strGruppe, "Gesamt")
                Dim summe As Integer = 0
                ' Column 2 holds the count for 5, and each further step of 5 moves one column
                ' right, so 90 lands in column 19, the last of the 20 columns.
                Dim c As Integer = 2
                For z As Integer = 5 To 90 Step 5
                    werte(c) = AnzahL_bicolor(z)
                    ' strAnzahl_bicolor is overwritten for every group. After the loop it holds
                    ' the counts of the last group listed, or of Gesamt when DaGr_Vereine is
                    ' empty.
                    strAnzahl_bicolor(z) = AnzahL_bicolor(z).ToString
                    summe += AnzahL_bicolor(z)
                    c += 1
                Next
                ' The sum covers only the counted multiples of 5, not every certificate holder.
                werte(1) = summe
                .Rows.Add(werte)
            Next
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Zeilen Gesamt, männlich, weiblich und je Gruppe aus DaGr_Vereine (mit männlich/weiblich) in
    ''' DaGr_AKs, gezählt für die Datensätze, für die bedingung gilt.
    ''' </summary>
    Private Sub AKs_zählen(bedingung As Func(Of Integer, Boolean))
        DaGr_AKs.Rows.Clear()
        For i As Integer = 2 To DaGr_AKs.ColumnCount - 1
            ' Headers come from strAK, with column i titled strAK(i - 1) to match the counts
            ' Zahlen_setzen_DSA places there.
            DaGr_AKs.Columns(i).HeaderText = strAK(i - 1)
        Next

        Dim listGruppen As New List(Of String) From {Nothing}
        For x As Integer = 0 To DaGr_Vereine.RowCount - 1
            listGruppen.Add(CStr(DaGr_Vereine.Item(0, x).Value))
        Next
        For Each strGruppe In listGruppen
            ' gs = -1 counts without a gender filter, gs = 0 gives the männlich row and gs = 1
            ' gives the weiblich row. Each group therefore yields three rows in that order.
            For gs As Integer = -1 To 1
                Dim zaehler As Integer = 0
                ' Fresh zeroed counts with indices 0 to 25 for every row.
                ReDim AnzahlAK(25)
                For n As Integer = 0 To DSA.maxDimDaten
                    If Not FuncAuswertung_Datensatz(n) OrElse Not bedingung(n) Then Continue For
                    ' A record fits when byGeschlecht equals 1 - gs, so gs 0 requires byGeschlecht
                    ' 1 and gs 1 requires 0. Records with another value appear only in the gs = -1
                    ' rows.
                    If gs >= 0 AndAlso Erwerber(n).byGeschlecht <> 1 - gs Then Continue For
                    If strGruppe IsNot Nothing Then
                        StrVergleich_setzen(n)
                        If strVergleich <> strGruppe Then Continue For
                    End If
                    ' An age class above 25 is not placed in any column but still raises zaehler,
                    ' so the sum column can exceed the total of the age-class columns.
                    If Erwerber(n).byAK <= 25 Then AnzahlAK(Erwerber(n).byAK) += 1
                    zaehler += 1
                Next
                Zahlen_setzen_DSA(If(gs = -1, If(strGruppe, "Gesamt"), If(gs = 0, "männlich", "weiblich")), zaehler)
                ' The group or Gesamt row is left-aligned and its two gender rows are
                ' right-aligned, so they stand indented beneath it.
                DaGr_AKs.Item(0, DaGr_AKs.RowCount - 1).Style.Alignment =
                    If(gs = -1, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleRight)
            Next
        Next
    End Sub

#End Region

#Region "Auswertungen"

    Private Sub btn_AKs_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_AKs.MouseUp
        DaGr_SL_Matrix.Visible = False
        ' DaGr_SL_Matrix is hidden before the check, so it disappears even when there are no
        ' records.
        If DSA.belegtDaten = 0 Then Return

        strDiagrammtitel = "Altersklassen-Verteilung"
        byGrafikArt = 1
        ' 2 selects the DaGr_AKs layout in Auswertung_drucken, whose column positions are computed
        ' from the grid's column count.
        byDruckDokument = 2
        btn_AKs.BackColor = Color.LightGreen
        btn_Drucken.Enabled = True
        Me.Cursor = Cursors.WaitCursor
        lbl_Moment.Visible = True
        ' DoEvents lets the form paint the wait cursor and lbl_Moment before the counting holds
        ' the UI thread.
        Application.DoEvents()

        ' A predicate that is always true counts every record that passes
        ' FuncAuswertung_Datensatz.
        AKs_zählen(Function(n) True)

        lbl_Moment.Visible = False
        DaGr_AKs.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Je aktiver Disziplin die Zahl der Datensätze, die sie abgelegt haben (gesamt, männlich,
    ''' weiblich), in DaGr_SL_Matrix; speicherbar als .csv.
    ''' </summary>
    Private Sub btn_Disziplinenverteilung_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Disziplinenverteilung.MouseUp
        If DSA.belegtDaten = 0 Then Return
        ' 9 falls to Case Else in Auswertung_drucken, which prints DaGr_SL_Matrix with
        ' strDiagrammtitel as heading.
        byDruckDokument = 9
        strDiagrammtitel = "abgelegte aktive Disziplinen"
        btn_Disziplinenverteilung.BackColor = Color.LightGreen
        btn_Grafik.Visible = False
        btn_Drucken.Enabled = True
        btn_Disziplinen_speichern.Visible = True

        With DaGr_SL_Matrix
            ' The grid stays hidden while its columns are rebuilt and is shown again at the end.
            .Visible = False
            .Rows.Clear()
            ' Columns are cleared as well, because lbl_Sportivation_Click builds a different
            ' column layout in the same DaGr_SL_Matrix.
            .Columns.Clear()
            .Columns.Add("xDisziplin", "Disziplin")
            .Columns.Add("xAnzahl", "gesamt")
            .Columns.Add("xM", "männlich")
            .Columns.Add("xW", "weiblich")
            .Columns(0).Width = 250
            ' Keine aktiven Disziplinen gewählt (-1) heißt alle Disziplinen (Tabelle 2: M und W), wie in frm_Ausdrucke.
            Dim flag_alle As Boolean = maxAktiveDSA_Disziplinen = -1
            ' The upper bound is inclusive, so maxDisziplinen(2) and maxAktiveDSA_Disziplinen are
            ' the last indices read.
            For i As Integer = 0 To If(flag_alle, maxDisziplinen(2), maxAktiveDSA_Disziplinen)
                Dim strDisziplin As String = If(flag_alle, strSportDisziplin(2, i), strAktiveDSA_Disziplinen(i))
                ' Empty entries and "durch Verband" produce no row.
                If strDisziplin = "" Or strDisziplin = "durch Verband" Then Continue For
                Dim anz(1) As Integer
                For n As Integer = 0 To DSA.maxDimDaten
                    If Not FuncAuswertung_Datensatz(n) Then Continue For
                    With Sportwerte(n)
                        ' A record is counted once per discipline, even if that discipline sits in
                        ' more than one of its four slots.
                        If .Disziplin1 = strDisziplin Or .Disziplin2 = strDisziplin Or
                           .Disziplin3 = strDisziplin Or .Disziplin4 = strDisziplin Then
                            ' byGeschlecht 1 counts into anz(1), and every other value counts into
                            ' anz(0).
                            anz(If(Erwerber(n).byGeschlecht = 1, 1, 0)) += 1
                        End If
                    End With
                Next
                ' anz(1) fills the männlich column and anz(0) the weiblich column, so any
                ' byGeschlecht other than 1 is shown as weiblich.
                .Rows.Add(strDisziplin, anz(0) + anz(1), anz(1), anz(0))
            Next
            .Visible = True
        End With
    End Sub

    Private Sub btn_Disziplinen_speichern_Click(sender As Object, e As EventArgs) Handles btn_Disziplinen_speichern.Click
        ' An empty grid writes no file and shows no dialog.
        If DaGr_SL_Matrix.RowCount = 0 Then Exit Sub
        With SaveFileDialog1
            .FileName = "Disziplinenverteilung"
            .Filter = "*.csv|*.csv"
            .Title = "Disziplinenverteilung speichern"
            If .ShowDialog <> DialogResult.OK Then Exit Sub
            ' False makes the writer overwrite an existing file rather than append to it.
            Using writer As New IO.StreamWriter(.FileName, False, System.Text.Encoding.UTF8)
                ' The first line holds the column headers, separated by semicolons like the data
                ' lines.
                writer.WriteLine(String.Join(";", (From c As DataGridViewColumn In DaGr_SL_Matrix.Columns Select c.HeaderText)))
                For Each r As DataGridViewRow In DaGr_SL_Matrix.Rows
                    ' Cell values are joined with ';' without quoting, and a cell without a value
                    ' becomes an empty field.
                    writer.WriteLine(String.Join(";", (From c As DataGridViewCell In r.Cells Select CStr(c.Value))))
                Next
            End Using
            MsgBox(DaGr_SL_Matrix.RowCount & " Zeilen gespeichert in" & lf2 & .FileName, MsgBoxStyle.Information, strPI)
        End With
    End Sub

    ''' <summary>
    ''' Abnahmen je Prüfer: Summe und je Gruppe die Leistungen, bei denen sein Kürzel eingetragen ist.
    ''' </summary>
    Private Sub btn_Prüfer_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Prüfer.MouseUp
        If DSA.belegtDaten = 0 Then Return
        ' 22 selects the DaGr_Prüfer layout, which prints a running number before each row.
        byDruckDokument = 22
        strDiagrammtitel = "Prüfer Abnahmen"
        btn_Prüfer.BackColor = Color.LightGreen
        btn_Grafik.Visible = False
        btn_Drucken.Enabled = True

        With DaGr_Prüfer
            .Rows.Clear()
            For p As Integer = 0 To DSA.maxPrüfer
                Dim strKürzel As String = Prüfer(p).Kürzel
                ' Examiners without a Kürzel get no row.
                If String.IsNullOrEmpty(strKürzel) Then Continue For
                ' anz(1) to anz(4) count the four result slots separately, and index 0 stays
                ' unused.
                Dim anz(4) As Integer
                For n As Integer = 0 To DSA.maxDimDaten
                    If Not FuncAuswertung_Datensatz(n) Then Continue For
                    With Sportwerte(n)
                        ' A slot is counted only when its Kürzel matches and the slot holds a
                        ' discipline.
                        If .Prüfer1 = strKürzel And .Disziplin1 <> "" Then anz(1) += 1
                        If .Prüfer2 = strKürzel And .Disziplin2 <> "" Then anz(2) += 1
                        If .Prüfer3 = strKürzel And .Disziplin3 <> "" Then anz(3) += 1
                        If .Prüfer4 = strKürzel And .Disziplin4 <> "" Then anz(4) += 1
                    End With
                Next
                .Rows.Add(Prüfer(p).Name, strKürzel, anz(1) + anz(2) + anz(3) + anz(4), anz(1), anz(2), anz(3), anz(4))
            Next
            ' Sorting descending by the total in column 2 puts the examiner with most results
            ' first. The numbers printed before each row then read as ranks.
            .Sort(.Columns(2), System.ComponentModel.ListSortDirection.Descending)
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Sportivationsfest: Teilnehmer je Sparte (bzw. je Riege) nach Gruppe 1 DSA, MK, KiLa und
    ''' Spielfest.
    ''' </summary>
    Private Sub lbl_Sportivation_Click(sender As Object, e As EventArgs) Handles lbl_Sportivation.Click, lbl_Sportivation_Riegenverteilung.Click
        If DSA.belegtDaten = 0 Then Return
        ' This evaluation starts from Reset_Form, which hides all other grids and disables
        ' printing until the lines below enable it again.
        Reset_Form()
        ' Both labels share this handler, and the one clicked decides between grouping by Sparte
        ' and grouping by Riege.
        Dim nachRiegen As Boolean = sender Is lbl_Sportivation_Riegenverteilung
        byDruckDokument = 9
        strDiagrammtitel = If(nachRiegen, "Riegenverteilung", "Teilnehmer Sportivationsfest")
        btn_Grafik.Visible = False
        btn_Drucken.Enabled = True

        ' A record counts under one of these four kinds only when its Gruppe1 equals the text
        ' exactly.
        Dim strArten() As String = {"DSA", "MK", "KiLa", "Spielfest"}
        Dim schlüssel As Func(Of Integer, String) = Function(n) Erwerber(n).Sparte
        ' The key function gives the text each record is grouped by. The group list and the
        ' counting loop both use it, so their keys always agree.
        If nachRiegen Then schlüssel = Function(n) Erwerber(n).intRiege.ToString

        With DaGr_SL_Matrix
            .Visible = False
            .Rows.Clear()
            .Columns.Clear()
            .Columns.Add("xGruppe", If(nachRiegen, "Riege", "Sparte"))
            .Columns.Add("xSumme", "Summe")
            For Each strArt In strArten
                .Columns.Add("x" & strArt, strArt)
            Next
            .Columns(0).Width = 200
            ' Only evaluated records supply keys, each distinct key once. Riegen are sorted by
            ' number padded to four digits, so "3" sorts as "0003" before "12" as "0012". Sparten
            ' sort as plain text.
            Dim listGruppen = Enumerable.Range(0, DSA.maxDimDaten + 1).Where(Function(n) FuncAuswertung_Datensatz(n)) _
                                  .Select(schlüssel).Distinct().OrderBy(Function(s) If(nachRiegen, CInt(Val(s)).ToString("D4"), s)).ToList()
            For Each strGruppe In listGruppen
                Dim werte(.ColumnCount - 1) As Object
                werte(0) = strGruppe
                Dim summe As Integer = 0
                For a As Integer = 0 To strArten.Length - 1
                    Dim anz As Integer = 0
                    For n As Integer = 0 To DSA.maxDimDaten
                        ' A record whose Gruppe1 is none of the four kinds is not counted. Its key
                        ' still gets a row, which may then show Summe 0.
                        If FuncAuswertung_Datensatz(n) AndAlso schlüssel(n) = strGruppe AndAlso Erwerber(n).Gruppe1 = strArten(a) Then anz += 1
                    Next
                    ' Counts start in column 2, after the group label and the sum.
                    werte(a + 2) = anz
                    summe += anz
                Next
                werte(1) = summe
                .Rows.Add(werte)
            Next
            .Visible = True
        End With
    End Sub

#End Region

#Region "Drucken"

    ''' <summary>
    ''' Druckt die angezeigte Auswertung (byDruckDokument) mit Vorschau im Querformat.
    ''' </summary>
    Private Sub btn_Drucken_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Drucken.MouseUp
        ' 0 means no evaluation has yet chosen a print layout.
        If byDruckDokument = 0 Then Exit Sub

        frm_Dateneingabe.DruckHandler_löschen()
        frm_Ausdrucke.DruckHandler_löschen()
        ' Removing before adding keeps Auswertung_drucken attached only once, even after repeated
        ' prints.
        RemoveHandler PD.PrintPage, AddressOf Auswertung_drucken
        AddHandler PD.PrintPage, AddressOf Auswertung_drucken
        ' The preview starts at the first row and page 1.
        intDruckZeile = 0
        intDruckSeite = 0

        With PD
            ' A Nothing strDiagrammtitel leaves just "Auswertung " as the document name.
            .DocumentName = "Auswertung " & If(strDiagrammtitel, "")
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            ' Landscape fits the horizontal positions used in Auswertung_drucken, which reach 277
            ' mm.
            .DefaultPageSettings.Landscape = True
        End With
        ' A new preview dialog is created for every print, and the previous one is disposed.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = PD
            ' The preview renders all pages through PrintPage. PD.Print then runs that sequence
            ' again from the first row, which works because Auswertung_drucken resets both
            ' counters after its last page.
            If .ShowDialog() = DialogResult.OK Then PD.Print()
        End With
        ' The handler is detached once preview and print are done.
        RemoveHandler PD.PrintPage, AddressOf Auswertung_drucken
    End Sub

    ''' <summary>
    ''' PrintPage der Auswertungen: Kopf nach Drucken_Kopf-Liste des Dokuments, dann die Zeilen der
    ''' angezeigten Tabelle an den Spaltenpositionen des Kopfes.
    ''' </summary>
    Sub Auswertung_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)

        Dim grid As DataGridView
        Dim xSpalten() As Single
        ' bündigRechts True right-aligns numbers. Only the Case Else layout sets it to False.
        Dim bündigRechts As Boolean = True

        Select Case byDruckDokument
            Case 1
                ClassDSA.Drucken_Kopf(e, 10, intDruckSeite, "", "")
                grid = DaGr_Urkunden_DSA
                ' 15 positions for the 15 columns of DaGr_Urkunden_DSA. The 0 entries at positions
                ' 5 and 10 skip the empty separator columns.
                xSpalten = {10, 48, 66, 86, 104, 0, 132, 150, 171, 190, 0, 218, 236, 257, 275}
            Case 2
                ClassDSA.Drucken_Kopf(e, 9, intDruckSeite, "", "Altersklassen-Verteilung " & strDiagrammtitel)
                grid = DaGr_AKs
                ' The label sits at 10 and the sum at 39. Column c from 2 upward sits at 49 + 10.5
                ' × (c − 1), so column 2 is at 59.5 and column 3 at 70.
                Dim x As New List(Of Single) From {10, 39}
                For c As Integer = 2 To DaGr_AKs.ColumnCount - 1
                    x.Add(49 + 10.5! * (c - 1))
                Next
                xSpalten = x.ToArray
            Case 3
                ClassDSA.Drucken_Kopf(e, 14, intDruckSeite, "", "")
                grid = DaGr_Mannschaftwertung
                ' Five positions. Further columns of DaGr_Mannschaftwertung are not printed, since
                ' the row loop stops at the shorter of grid and position list.
                xSpalten = {40, 62, 75, 145, 180}
            Case 22
                ClassDSA.Drucken_Kopf(e, 22, intDruckSeite, "", "")
                grid = DaGr_Prüfer
                xSpalten = {28, 71, 100, 120, 140, 165, 195}
            Case 29
                ClassDSA.Drucken_Kopf(e, 29, intDruckSeite, "", "")
                grid = DaGr_Urkunden_MK
                xSpalten = {25, 118, 139, 160, 180}
            Case 31
                ClassDSA.Drucken_Kopf(e, 31, intDruckSeite, "", "")
                grid = DaGr_Urkunden_DSA_bicolor
                ' The label sits at 35 and the sum at 60. The count columns start at 73 and step
                ' by 10.5, so column 19, the count for 90, sits at 251.5.
                Dim x As New List(Of Single) From {35, 60}
                For c As Integer = 2 To DaGr_Urkunden_DSA_bicolor.ColumnCount - 1
                    x.Add(73 + 10.5! * (c - 2))
                Next
                xSpalten = x.ToArray
            Case Else
                ' 9: Startlisten-Matrix, Disziplinenverteilung und Sportivationsfest: Spalten wie
                ' in der Tabelle
                ClassDSA.Drucken_Kopf(e, 0, intDruckSeite, "", "")
                grid = DaGr_SL_Matrix
                ' Millimetres are set here first, because this case draws its own title, page
                ' number and column headers before the common row loop.
                e.Graphics.PageUnit = GraphicsUnit.Millimeter
                e.Graphics.DrawString(If(strDiagrammtitel, "Wettkampf-Matrix"), pr.Font12B, pr.FColor, 10, 17)
                ' The page shown is intDruckSeite + 1, right-aligned at 277.
                pr.Right("Seite  " & CStr(intDruckSeite + 1), 277, 17, pr.Font10B, e)
                Dim x As New List(Of Single)
                Dim xPos As Single = 10
                For c As Integer = 0 To grid.ColumnCount - 1
                    x.Add(xPos)
                    e.Graphics.DrawString(grid.Columns(c).HeaderText, pr.Font8B, pr.FColor, xPos, 24)
                    ' The first column gets 60 mm and every other column 22 mm, so four columns
                    ' start at 10, 70, 92 and 114.
                    xPos += If(c = 0, 60, 22)
                Next
                pr.LineH(10, 28, 277, e)
                xSpalten = x.ToArray
                ' Rows start at PY = 30, just below the header line at 28.
                PY = 30
                ' In this layout every value, numbers included, is drawn left-aligned at its
                ' column start, and zeros are printed.
                bündigRechts = False
        End Select
        ClassDSA.DemoDruck(e, True, False)

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            ' The loop resumes at the row where the previous page stopped.
            Do While intDruckZeile < grid.RowCount
                ' Past 190 mm the page ends. intDruckZeile is not advanced, so that row opens the
                ' next page. Starting at PY 30 with 5 mm steps, a page holds rows at PY 30 to 190,
                ' which is 33 rows.
                If PY > 190 Then
                    intDruckSeite += 1
                    e.HasMorePages = True
                    Exit Sub
                End If
                ' Hidden rows are skipped without using vertical space, but they still advance
                ' intDruckZeile.
                If grid.Rows(intDruckZeile).Visible Then
                    ' Mannschaftswertung: Platz vor den Spalten
                    If byDruckDokument = 3 Then pr.Right((intDruckZeile + 1).ToString, 18, PY, pr.Font9, e)
                    ' Document 22 gets the same number as document 3, which after the descending
                    ' sort by total reads as the examiner's rank.
                    If byDruckDokument = 22 Then pr.Right((intDruckZeile + 1).ToString, 18, PY, pr.Font9, e)
                    ' Math.Min limits printing to columns that have both a grid column and a
                    ' position.
                    For c As Integer = 0 To Math.Min(grid.ColumnCount, xSpalten.Length) - 1
                        If xSpalten(c) = 0 Then Continue For
                        Dim wert As Object = grid.Item(c, intDruckZeile).Value
                        If wert Is Nothing Then Continue For
                        Dim strWert As String = CStr(wert)
                        ' Textspalten links, Zahlen rechtsbündig an der Spaltenposition
                        If Not bündigRechts Or Not IsNumeric(wert) Then
                            .DrawString(strWert, pr.Font9, pr.FColor, xSpalten(c), PY)
                        ElseIf CDbl(wert) <> 0 Then
                            ' The text is right-aligned to end 8 mm right of the column position.
                            pr.Right(strWert, xSpalten(c) + 8, PY, pr.Font9, e)
                        End If
                    Next
                    ' A rule is drawn 4.8 mm below the top of each row, and the next row starts 5
                    ' mm further down.
                    pr.LineH(10, PY + 4.8!, 277, e)
                    PY += 5
                End If
                intDruckZeile += 1
            Loop
        End With
        ' After the last row both counters return to 0, so a following preview or PD.Print starts
        ' again at the first row.
        intDruckZeile = 0
        intDruckSeite = 0
        e.HasMorePages = False
    End Sub

#End Region

End Class
