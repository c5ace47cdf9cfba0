' Builds and prints squad-by-discipline participant matrices. The button handler picks one grid by
' the active mode flag: DaGr_BJS_Matrix, DaGr_MK_Matrix or DaGr_DSA_Matrix. It fills that grid
' from the Erwerber records, writes column totals into row 0 and, in the MK and DSA grids, hides
' squads without participants. The three PrintPage handlers then draw the grids page by page. The
' button handler also sets flag_Matrix_drucken_Riegen, which Drucken_MK_Matrix reads to choose its
' title and column-1 layout. Each print handler keeps its next row in its own Druckzeile field,
' which returns to 0 only when that handler reads past the last row.
Imports System.Drawing.Printing

Partial Public Class frm_Riegen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index where the next Drucken_BJS_Matrix page starts; it is set back to 0 only in that
    ''' handler's Catch.
    ''' </summary>
    Dim Druckzeile_BJS_Matrix As Integer
    ''' <summary>
    ''' Row position for Drucken_BJS_Matrix_Riegen. It reads the same DaGr_BJS_Matrix grid, so the
    ''' age and squad layouts keep separate positions.
    ''' </summary>
    Dim Druckzeile_BJS_Matrix_Riegen As Integer
    ''' <summary>
    ''' Row position for Drucken_MK_Matrix over DaGr_MK_Matrix, following the same reset rule.
    ''' </summary>
    Dim Druckzeile_MK_Matrix As Integer

    ' Drucken_BJS_Matrix --------------------------------------------------------------------------------
    Sub Drucken_BJS_Matrix(sender As Object, e As PrintPageEventArgs)
        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, True, False)
        Dim hg As Graphics = e.Graphics
        ' From here on every coordinate is in millimetres, including the 190 page limit and the 5
        ' mm row step below.
        hg.PageUnit = GraphicsUnit.Millimeter
        Dim I As Integer
        Dim Disziplin As String
        ' PX_DSA is a local Single, so it starts at 0 on every page; the header adds column widths
        ' to it and the row section restarts it at 40.
        Dim PX_DSA As Single

        pr.LineH(PX + 1, 13, 280, e)
        hg.DrawString("Bundesjugendspiele Wettkampf-Matrix nach Alter", pr.Font12B, pr.FColor, 15, 14)
        pr.LineH(PX + 1, 20, 280, e)
        ' Zeile 1:
        pr.Center("Sieger -", PX + PX_DSA + 21, PY + 2, pr.Font8B, e)
        pr.Center("Urkunde", PX + PX_DSA + 21, PY + 5, pr.Font8B, e)
        PX_DSA += 13
        pr.Center("Ehren -", PX + PX_DSA + 21, PY + 2, pr.Font8B, e)
        pr.Center("Urkunde", PX + PX_DSA + 21, PY + 5, pr.Font8B, e)
        PX_DSA += 13

        ' Headings start at grid column 4, the first discipline column. Widths are 13 mm normally,
        ' 16 mm for columns 11 to 13, 15 mm (2 + 13) for column 14 and 14 mm after it. The row
        ' loop below uses the same steps, which keeps headings and values aligned.
        For I = 4 To DaGr_BJS_Matrix.Columns.Count - 1
            Disziplin = DaGr_BJS_Matrix.Columns(I).HeaderText
            pr.Center(ClassDSA.FuncÜberschrift_drucken(Disziplin), PX + PX_DSA + 20, PY + 2, pr.Font7B, e)
            If I = 14 Then PX_DSA += 2
            If I > 10 And I < 14 Then
                PX_DSA += 16
            ElseIf I > 14 Then
                PX_DSA += 14
            Else
                PX_DSA += 13
            End If
        Next
        PX = 25
        PX_DSA = 0
        ' These LineV x positions follow their own widths, starting at x = 25 from grid column 2:
        ' 12.7 mm by default and 15.5 mm for columns 11 to 16, with 2 mm more at column 15. Column
        ' 17 falls to the Else branch and also gets 12.7.
        For I = 2 To DaGr_BJS_Matrix.Columns.Count - 1
            pr.LineV(PX + PX_DSA, 20, 171, e)
            If I = 15 Then PX_DSA += 2
            If I > 10 And I < 17 Then
                PX_DSA += 15.5
            ElseIf I > 17 Then
                PX_DSA += 12.7
            Else
                PX_DSA += 12.7
            End If

        Next

        PX = 13
        PY = 31
        Dim D, Bez As String

        ' Druckzeile_BJS_Matrix is a form field, so each PrintPage call resumes at the row where the
        ' previous page stopped. The loop runs up to RowCount, one past the last row index, so the
        ' read below always fails there, and that failure is how the last page is detected.
        For Druckzeile_BJS_Matrix = Druckzeile_BJS_Matrix To DaGr_BJS_Matrix.RowCount
            Try
                ' A row index past the end, or a Nothing value in column 0, lands in the Catch.
                ' Printing stops and Druckzeile_BJS_Matrix goes back to 0, so the next print run starts
                ' at the first row.
                D = DaGr_BJS_Matrix(0, Druckzeile_BJS_Matrix).Value.ToString
            Catch ex As Exception
                e.HasMorePages = False
                Druckzeile_BJS_Matrix = 0
                Exit Sub
            End Try
            ' Exit For leaves Druckzeile_BJS_Matrix on the row that did not fit, so the next page prints
            ' it first. Rows step 5 mm from 31, so a page holds at most 32 visible rows (31 to 186).
            If PY > 190 Then Exit For
            ' Hidden rows are passed over without advancing PY, so they take no space, but the
            ' saved row index still moves past them.
            If DaGr_BJS_Matrix.Rows(Druckzeile_BJS_Matrix).Visible = True Then
                ' With PX = 13, columns 0 to 3 are placed at x = 13, 18, 35 and 49.
                hg.DrawString(DaGr_BJS_Matrix(0, Druckzeile_BJS_Matrix).Value.ToString, pr.Font9B, pr.FColor, PX, PY)
                hg.DrawString(DaGr_BJS_Matrix(1, Druckzeile_BJS_Matrix).Value.ToString, pr.Font9B, pr.FColor, PX + 5, PY)
                pr.Right(DaGr_BJS_Matrix(2, Druckzeile_BJS_Matrix).Value.ToString, PX + 22, PY, pr.Font9B, e)
                pr.Right(DaGr_BJS_Matrix(3, Druckzeile_BJS_Matrix).Value.ToString, PX + 36, PY, pr.Font9B, e)

                ' Starting at 40 puts the first value at PX + 40 + 6 = PX + 46. That is the same x
                ' at which the header centred the first discipline heading (PX + 26 + 20).
                PX_DSA = 40
                For I = 4 To DaGr_BJS_Matrix.Columns.Count - 1
                    Bez = DaGr_BJS_Matrix.Columns(I).HeaderText
                    ' Disciplines rejected by FuncBJS_Disziplin_aktiviert print an "X" here,
                    ' matching the "X" the button handler writes into those cells.
                    If ClassDSA.FuncBJS_Disziplin_aktiviert(Bez) Then
                        Try
                            ' A cell whose Value is Nothing throws on ToString; the empty Catch
                            ' leaves that slot blank and the row goes on.
                            pr.Right(DaGr_BJS_Matrix(I, Druckzeile_BJS_Matrix).Value.ToString, PX + PX_DSA + 6, PY, pr.Font9B, e)
                        Catch ex As Exception

                        End Try
                        ' This line sits inside the column loop, so it is drawn once per activated
                        ' column at the same place. It is not drawn at all in a row where no
                        ' discipline is activated.
                        pr.LineH(PX + 1, PY + 4, 280, e)
                    Else
                        hg.DrawString("X", pr.Font10B, pr.FColor, PX + PX_DSA + 2, PY)
                    End If
                    If I = 14 Then PX_DSA += 2
                    If I > 10 And I < 14 Then
                        PX_DSA += 16
                    ElseIf I > 14 Then
                        PX_DSA += 14
                    Else
                        PX_DSA += 13
                    End If
                Next
                ' PY grows only after a visible row is printed, which is what the PY > 190 test
                ' above measures.
                PY += 5
            End If

        Next
        hg = Nothing
        ' Only a full page gets here, so another PrintPage call is requested to continue from the
        ' saved row.
        e.HasMorePages = True
    End Sub

    ' Drucken_BJS_Matrix_Riegen --------------------------------------------------------------------------------
    Sub Drucken_BJS_Matrix_Riegen(sender As Object, e As PrintPageEventArgs)
        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, True, False)
        Dim hg As Graphics = e.Graphics
        hg.PageUnit = GraphicsUnit.Millimeter
        Dim I As Integer
        Dim PX_DSA As Single
        Dim strT() As String

        pr.LineH(PX + 1, 13, 280, e)
        hg.DrawString("Wettkampf-Matrix nach Riegen", pr.Font12B, pr.FColor, 15, 14)
        pr.LineH(PX + 1, 20, 280, e)
        ' Zeile 1:

        For I = 4 To DaGr_BJS_Matrix.Columns.Count - 1
            ' Headings with a space print on two lines, split at the spaces; only the first two
            ' parts are used, so text after a second space is dropped.
            If DaGr_BJS_Matrix.Columns(I).HeaderText.Contains(" ") Then
                strT = Split(DaGr_BJS_Matrix.Columns(I).HeaderText, " ")
                pr.Center(strT(0), PX + PX_DSA + 20, PY + 2, pr.Font8B, e)
                pr.Center(strT(1), PX + PX_DSA + 20, PY + 5, pr.Font8B, e)
            Else
                ' Headings without a space are split at "spr", so "Weitsprung" prints as "Weit-"
                ' over "sprung".
                strT = Split(DaGr_BJS_Matrix.Columns(I).HeaderText, "spr")
                pr.Center(strT(0) + "-", PX + PX_DSA + 20, PY + 2, pr.Font8B, e)
                pr.Center("sprung", PX + PX_DSA + 20, PY + 5, pr.Font8B, e)
            End If
            ' Heading widths are 13 mm up to column 12, 15.5 mm (2.5 + 13) for column 13 and 18 mm
            ' after it, the same steps the row loop uses.
            If I = 13 Then PX_DSA += 2.5F
            If I > 13 Then
                PX_DSA += 18
            Else
                PX_DSA += 13
            End If
        Next
        PX = 25
        PX_DSA = 0
        ' These LineV positions start at x = 25 and step 12.7 mm, 15.2 mm (2.5 + 12.7) at column
        ' 13 and 17.5 mm after it, slightly narrower than the text steps.
        For I = 4 To DaGr_BJS_Matrix.Columns.Count - 1
            pr.LineV(PX + PX_DSA, 20, 171, e)

            If I = 13 Then PX_DSA += 2.5F
            If I > 13 Then
                PX_DSA += 17.5F
            Else
                PX_DSA += 12.7F
            End If
        Next

        PX = 13
        PY = 31
        Dim D, Bez As String

        ' This uses the same paging scheme as Druckzeile_BJS_Matrix: Druckzeile_BJS_Matrix_Riegen
        ' persists between pages and goes back to 0 when reading past the last row ends the job.
        For Druckzeile_BJS_Matrix_Riegen = Druckzeile_BJS_Matrix_Riegen To DaGr_BJS_Matrix.RowCount
            Try
                D = DaGr_BJS_Matrix(0, Druckzeile_BJS_Matrix_Riegen).Value.ToString
            Catch ex As Exception
                e.HasMorePages = False
                Druckzeile_BJS_Matrix_Riegen = 0
                Exit Sub
            End Try
            If PY > 190 Then Exit For
            ' Columns 2 and 3, which the button handler hides for the squad layout, are not
            ' printed. Column 0 holds "Summe" in row 0 and the squad number in the other rows.
            If DaGr_BJS_Matrix.Rows(Druckzeile_BJS_Matrix_Riegen).Visible = True Then
                hg.DrawString(DaGr_BJS_Matrix(0, Druckzeile_BJS_Matrix_Riegen).Value.ToString, pr.Font9B, pr.FColor, PX, PY)
                hg.DrawString(DaGr_BJS_Matrix(1, Druckzeile_BJS_Matrix_Riegen).Value.ToString, pr.Font9B, pr.FColor, PX + 5, PY)

                ' With PX = 13 the first value sits at 13 + 15 + 6 = 34 mm; later columns follow
                ' the 13, 15.5 and 18 mm steps of the heading loop.
                PX_DSA = 15
                For I = 4 To DaGr_BJS_Matrix.Columns.Count - 1
                    Bez = DaGr_BJS_Matrix.Columns(I).HeaderText
                    If ClassDSA.FuncBJS_Disziplin_aktiviert(Bez) Then
                        Try
                            pr.Right(DaGr_BJS_Matrix(I, Druckzeile_BJS_Matrix_Riegen).Value.ToString, PX + PX_DSA + 6, PY, pr.Font9B, e)
                        Catch ex As Exception

                        End Try
                        pr.LineH(PX + 1, PY + 4, 280, e)
                    Else
                        hg.DrawString("X", pr.Font10B, pr.FColor, PX + PX_DSA + 2, PY)
                    End If
                    If I = 13 Then PX_DSA += 2.5F
                    If I > 13 Then
                        PX_DSA += 18
                    Else
                        PX_DSA += 13
                    End If
                Next
                PY += 5
            End If

        Next
        hg = Nothing
        e.HasMorePages = True
    End Sub

    ' Drucken_MK_Matrix --------------------------------------------------------------------------------
    Sub Drucken_MK_Matrix(sender As Object, e As PrintPageEventArgs)
        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, True, False)

        ' The header row is laid out from x = 28, y = 22; the data rows switch to PX = 13 and PY =
        ' 30 further down.
        PX = 3 + 25
        PY = 9 + 13
        Dim hg As Graphics = e.Graphics
        hg.PageUnit = GraphicsUnit.Millimeter
        Dim I As Integer
        Dim PX_DSA As Single
        pr.LineH(PX + 1, 13, 230, e)
        ' flag_Matrix_drucken_Riegen comes from the squad button handler. It changes the title,
        ' adds the "Riege  Anzahl" label and sends column 1 through pr.Right at PX + 15 instead of
        ' DrawString at PX + 5.
        If flag_Matrix_drucken_Riegen Then
            hg.DrawString("Wettkampf-Matrix nach Riegen", pr.Font12B, pr.FColor, 15, 14)
            hg.DrawString("Riege  Anzahl", pr.Font9, pr.FColor, 7, 25)
        Else
            hg.DrawString("Wettkampf-Matrix nach Altersklassen", pr.Font12B, pr.FColor, 15, 14)
        End If

        pr.LineH(PX + 1, 20, 230, e)
        ' Zeile 1:

        For I = 2 To DaGr_MK_Matrix.Columns.Count - 1
            pr.Center(DaGr_MK_Matrix.Columns(I).HeaderText, PX + PX_DSA + 12, PY, pr.Font9B, e)
            pr.LineV(PX + PX_DSA, 20, 171, e)

            PX_DSA += 22
        Next

        PX = 13
        PY = 30
        Dim D As String

        ' Same paging scheme as the BJS handlers; rows step 5 mm from PY = 30, so a page holds at
        ' most 33 visible rows (30 to 190).
        For Druckzeile_MK_Matrix = Druckzeile_MK_Matrix To DaGr_MK_Matrix.RowCount
            Try
                D = DaGr_MK_Matrix(0, Druckzeile_MK_Matrix).Value.ToString
            Catch ex As Exception
                e.HasMorePages = False
                Druckzeile_MK_Matrix = 0
                Exit Sub
            End Try
            If PY > 190 Then Exit For
            If DaGr_MK_Matrix.Rows(Druckzeile_MK_Matrix).Visible = True Then
                pr.Right(DaGr_MK_Matrix(0, Druckzeile_MK_Matrix).Value.ToString, PX + 3, PY + 1, pr.Font9B, e)
                If flag_Matrix_drucken_Riegen = True Then
                    pr.Right(DaGr_MK_Matrix(1, Druckzeile_MK_Matrix).Value.ToString, PX + 15, PY + 1, pr.Font9B, e)
                Else
                    hg.DrawString(DaGr_MK_Matrix(1, Druckzeile_MK_Matrix).Value.ToString, pr.Font9B, pr.FColor, PX + 5, PY + 1)
                End If

                ' Values land at PX + 27 + 22 per column after column 2. With PX = 13, column 2 is
                ' at 40 and column 3 at 62, the same x values as their heading centres.
                PX_DSA = 27
                For I = 2 To DaGr_MK_Matrix.Columns.Count - 1
                    Try
                        pr.Right(DaGr_MK_Matrix(I, Druckzeile_MK_Matrix).Value.ToString, PX + PX_DSA, PY + 1, pr.Font9B, e)
                    Catch ex As Exception
                    End Try
                    PX_DSA += 22
                Next
                ' Here the line is drawn at the row's own PY, above text placed at PY + 1, whereas
                ' the BJS layouts draw it at PY + 4.
                pr.LineH(PX + 1, PY, 280, e)
                PY += 5
            End If

        Next
        hg = Nothing
        e.HasMorePages = True
    End Sub

    ' btn_BJS_Matrix_nach_Riegen_Click --------------------------------------------------------------------------------
    Private Sub btn_BJS_Matrix_nach_Riegen_Click(sender As Object, e As EventArgs) Handles btn_Matrix_nach_Riegen.Click
        ' PX_MK is a local Integer here, used only as the running column total in the MK branch.
        Dim I, Z, Anzahl_Teilnehmer_gesamt, Anzahl_Disziplinen, PX_MK As Integer
        Dim strDisziplin As String
        Dim flag As Boolean

        ' If squad assignment is in use but no squads exist yet, the squad management button on
        ' frm_Status is clicked from code. maxRiegen is then tested again, and the handler stops
        ' if it is still 0.
        If flag_Riegeneinteilung_nutzen AndAlso Einstellungen.maxRiegen = 0 Then frm_Status.btn_Riegenverwaltung_DSA.PerformClick()

        If Einstellungen.maxRiegen = 0 Then
            MsgBox("Es wurden noch keine Riegen gebildet.", MsgBoxStyle.Information, strPI)
            Exit Sub
        End If
        flag_Matrix_drucken_Riegen = True
        DaGr_Riegen.Visible = False
        grp_BJS_Verwaltung.Visible = False

        grp_Auswahl_Matrix.Visible = True
        btn_Matrix_nach_Alter.BackColor = Color.PeachPuff
        btn_Matrix_nach_Riegen.BackColor = Color.LightGreen

        ' Only one grid is rebuilt, chosen by the first set flag in the order BJS, MK, DSA. If
        ' none is set, only the visibility and colour changes above take effect.
        If DSA.flag_BJS_Modus Then
            DaGr_BJS_Matrix.Visible = True
            With DaGr_BJS_Matrix
                ' Every cell is blanked and every row shown before counting, so nothing from an
                ' earlier run survives. Rows are never removed, though, so surplus rows stay
                ' numbered with empty counts.
                For Z = 0 To .ColumnCount - 1
                    For I = 0 To .RowCount - 1
                        DaGr_BJS_Matrix(Z, I).Value = ""
                        .Rows(I).Visible = True
                    Next
                Next
                ' Each DaGr_Riegen column after the first is one squad. For example, 5 columns
                ' give maxRiegen = 4, so rows 0 to 4 are needed, and a 3-row grid gets rows 3 and
                ' 4 added.
                Einstellungen.maxRiegen = DaGr_Riegen.ColumnCount - 1
                If Einstellungen.maxRiegen > .RowCount - 1 Then
                    For I = .RowCount To Einstellungen.maxRiegen
                        .Rows.Add("", "")
                    Next
                End If
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(0).HeaderText = "Riege"
                ' Row 0 is the "Summe" totals row; rows from 1 carry their squad number in column
                ' 0, which Drucken_BJS_Matrix_Riegen prints.
                DaGr_BJS_Matrix(0, 0).Value = "Summe"
                For I = 1 To .RowCount - 1
                    DaGr_BJS_Matrix(0, I).Value = I
                Next
                For Z = 4 To .ColumnCount - 1
                    strDisziplin = .Columns(Z).HeaderText
                    Anzahl_Disziplinen = 0
                    ' For each squad R, active records (byaktiv = 1) are counted when any entry D
                    ' from 0 to byAnzahl_MK equals the column heading exactly. Exit For stops at
                    ' the first match, so each child counts once per column.
                    If ClassDSA.FuncBJS_Disziplin_aktiviert(strDisziplin) Then
                        For R = 1 To Einstellungen.maxRiegen
                            Anzahl_Teilnehmer_gesamt = 0 ' Anzahl der Kinder
                            For K = 0 To DSA.maxDimDaten
                                If Erwerber(K).intRiege = R And Erwerber(K).byaktiv = 1 Then
                                    For D = 0 To byAnzahl_MK ' max Disziplinen
                                        If strDisziplin = strDisziplinMK(D, K) Then
                                            ' Bei BJS spielt die Altersklasse keine Rolle
                                            Anzahl_Teilnehmer_gesamt += 1 ' Nur für aktuelle Disziplin aufsummieren
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next K
                            ' Only nonzero counts are written and added to the column total, and
                            ' the total reaches row 0 only if it is nonzero as well.
                            If Anzahl_Teilnehmer_gesamt > 0 Then
                                DaGr_BJS_Matrix(Z, R).Value = Anzahl_Teilnehmer_gesamt.ToString
                                Anzahl_Disziplinen += Anzahl_Teilnehmer_gesamt
                            End If
                        Next ' R
                    Else
                        ' An inactive discipline gets "X" in every row from 1, including surplus
                        ' rows; its row 0 stays blank because Anzahl_Disziplinen remains 0.
                        For I = 1 To .RowCount - 1
                            DaGr_BJS_Matrix(Z, I).Value = "X"
                        Next
                    End If
                    If Anzahl_Disziplinen > 0 Then DaGr_BJS_Matrix(Z, 0).Value = Anzahl_Disziplinen.ToString
                Next
            End With
        ElseIf DSA.flag_MK_Modus Then
            With DaGr_MK_Matrix
                For Z = 0 To DaGr_MK_Matrix.ColumnCount - 1
                    For I = 0 To DaGr_MK_Matrix.RowCount - 1
                        DaGr_MK_Matrix(Z, I).Value = ""
                        DaGr_MK_Matrix.Rows(I).Visible = True
                    Next
                Next
                Try
                    ' The squad count is read from the two characters at index 6 of the last
                    ' DaGr_Riegen heading. On a short or non-numeric heading, the exception is
                    ' swallowed and maxRiegen keeps its earlier, nonzero value.
                    Einstellungen.maxRiegen = CInt(DaGr_Riegen.Columns(DaGr_Riegen.ColumnCount - 1).HeaderText.Substring(6, 2))
                Catch ex As Exception
                End Try
                If Einstellungen.maxRiegen > .RowCount - 1 Then
                    For I = .RowCount To Einstellungen.maxRiegen
                        .Rows.Add("", "")
                    Next
                End If
                ' Column 1 becomes the per-squad child count, so disciplines start at column 2
                ' rather than 4 as in the BJS grid.
                .Columns(0).HeaderText = "Riege"
                .Columns(1).HeaderText = "Summe"
                'Zeilen mit 1 Summieren:
                For I = 1 To .RowCount - 1
                    DaGr_MK_Matrix(0, I).Value = I
                Next
                ' For each discipline column, every squad's count is added into PX_MK, which is
                ' written to row 0 even when it is 0.
                For C = 2 To .ColumnCount - 1
                    strDisziplin = .Columns(C).HeaderText
                    Anzahl_Disziplinen = 0
                    PX_MK = 0
                    For R = 1 To .RowCount - 1
                        Anzahl_Teilnehmer_gesamt = 0 ' Anzahl der Kinder
                        ' This is reset for every squad and counts children. Both branches
                        ' below increment it.
                        Anzahl_Disziplinen = 0
                        For K = 0 To DSA.maxDimDaten
                            flag = False ' default Wert setzen
                            ' Without a Sportivationstag, eligible records are in squad R, not
                            ' gesperrt, not behindert and have a Nachname other than "|". On a
                            ' Sportivationstag the behindert test is dropped and Gruppe1 must be
                            ' "MK".
                            If flag_Sportivationstag = False Then
                                If Erwerber(K).intRiege = R And Erwerber(K).byGesperrt = 0 And Erwerber(K).byBehindert = 0 And Erwerber(K).Nachname <> "|" Then
                                    flag = True
                                    Anzahl_Disziplinen += 1 ' Summe der Kinder
                                End If
                            Else
                                If Erwerber(K).intRiege = R And Erwerber(K).byGesperrt = 0 And Erwerber(K).Nachname <> "|" And Erwerber(K).Gruppe1 = "MK" Then
                                    flag = True
                                    Anzahl_Disziplinen += 1 ' Summe der Kinder
                                End If
                            End If

                            If flag Then
                                ' Entries D from 1 to byAnzahl_MK are tested keyword by keyword,
                                ' and each keyword found in both the entry and the heading adds
                                ' one. For example, an entry with "800m" under a heading with
                                ' "800m" adds 1. The figure therefore counts matching entries, not
                                ' distinct children.
                                For D = 1 To byAnzahl_MK
                                    If strDisziplinMK(D, K).Contains("Schleuder") And .Columns(C).HeaderText.Contains("Schleuder") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Stein") And .Columns(C).HeaderText.Contains("Stein") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Kugel") And .Columns(C).HeaderText.Contains("Kugel") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("30m") And .Columns(C).HeaderText.Contains("30m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("50m") And .Columns(C).HeaderText.Contains("50m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("75m") And .Columns(C).HeaderText.Contains("75m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    ' 100m uses exact equality on both sides, so an entry
                                    ' containing "100m Lauf H", which the hurdle test below
                                    ' counts, is not counted here too.
                                    If strDisziplinMK(D, K) = "Laufen 100m" And .Columns(C).HeaderText = strDisziplinenMK_für_Grid(303) Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("200m") And .Columns(C).HeaderText.Contains("200m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("60m Lauf H") And .Columns(C).HeaderText.Contains("60m H") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("80m Lauf H") And .Columns(C).HeaderText.Contains("80m H") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("100m Lauf H") And .Columns(C).HeaderText.Contains("100m H") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("110m Lauf H") And .Columns(C).HeaderText.Contains("110m H") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("400m") And .Columns(C).HeaderText.Contains("400m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("800m") And .Columns(C).HeaderText.Contains("800m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("1000m") And .Columns(C).HeaderText.Contains("1000m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("1500m") And .Columns(C).HeaderText.Contains("1500m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("3000m") And .Columns(C).HeaderText.Contains("3000m") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If


                                    If strDisziplinMK(D, K).Contains("Diskus") And .Columns(C).HeaderText.Contains("Diskus") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Speer") And .Columns(C).HeaderText.Contains("Speer") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If

                                    If strDisziplinMK(D, K).Contains("Schlag") And .Columns(C).HeaderText.Contains("Schlag") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Wurf") And .Columns(C).HeaderText.Contains("Wurf") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Weit") And .Columns(C).HeaderText.Contains("Weit") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Stand") And .Columns(C).HeaderText.Contains("Stand") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Hoch") And .Columns(C).HeaderText.Contains("Hoch") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                    If strDisziplinMK(D, K).Contains("Stab") And .Columns(C).HeaderText.Contains("Stab") Then
                                        Anzahl_Teilnehmer_gesamt += 1
                                    End If
                                Next
                            End If
                        Next
                        ' Every squad's count, zero included, goes into PX_MK, so row 0 holds the
                        ' plain column sum.
                        PX_MK += Anzahl_Teilnehmer_gesamt
                        If Anzahl_Teilnehmer_gesamt > 0 Then
                            DaGr_MK_Matrix(C, R).Value = Anzahl_Teilnehmer_gesamt.ToString
                            .Rows(R).Visible = True
                        End If
                        ' Column 1 is rewritten with the same child count on every column pass. A
                        ' squad with no eligible children is hidden, and its discipline counts are
                        ' then 0, so the Visible = True above never shows it again.
                        If Anzahl_Disziplinen > 0 Then
                            DaGr_MK_Matrix(1, R).Value = Anzahl_Disziplinen.ToString
                        Else
                            DaGr_MK_Matrix.Rows(R).Visible = False
                        End If
                    Next
                    DaGr_MK_Matrix(C, 0).Value = PX_MK.ToString
                Next
                Application.DoEvents()
            End With
        ElseIf DSA.flag_DSA_Modus Then
            With DaGr_DSA_Matrix
                ' Spalten_zu_drucken is held at 0 and the grid hidden while it is rebuilt; both
                ' are restored at the end, Spalten_zu_drucken to ColumnCount - 1.
                Spalten_zu_drucken = 0
                .Visible = False
                .Columns(0).HeaderText = "Riege"
                .Columns(1).HeaderText = "Summe"
                ' Unlike the other two grids, this one is cleared and rebuilt, so its rows run
                ' exactly from 0 to maxRiegen.
                DaGr_DSA_Matrix.Rows.Clear()
                Application.DoEvents()
                Einstellungen.maxRiegen = DaGr_Riegen.ColumnCount - 1
                If Einstellungen.maxRiegen > .RowCount - 1 Then
                    For I = .RowCount To Einstellungen.maxRiegen
                        .Rows.Add("", "")
                    Next
                End If
                .Columns(0).HeaderText = "Riege"
                Dim Summe As Integer
                'Zeilen mit 1 Summieren:
                For R = 1 To .RowCount - 1
                    Summe = 0
                    DaGr_DSA_Matrix(0, R).Value = R
                    For K = 0 To DSA.maxDimDaten
                        If flag_Sportivationstag = False Then
                            If Erwerber(K).intRiege = R Then
                                Summe += 1
                            End If
                        Else
                            If Erwerber(K).intRiege = R And Erwerber(K).Gruppe1 = "DSA" Then
                                Summe += 1
                            End If
                        End If
                    Next
                    DaGr_DSA_Matrix(1, R).Value = Summe.ToString
                Next

                Dim Riege, Anzahl_Riege As Integer
                'Spalten mit Disziplinen summieren:
                For C = 2 To DaGr_DSA_Matrix.ColumnCount - 1
                    ' Grid column C maps to Start.strAktiveDSA_Disziplinen(C - 2), so the columns
                    ' from 2 must keep that list's order. Columns whose heading has 3 characters
                    ' or fewer are left uncounted.
                    strDisziplin = Start.strAktiveDSA_Disziplinen(C - 2)
                    Summe = 0 ' Anzahl der Kinder
                    If Len(.Columns(C).HeaderText) > 3 Then
                        For R = 1 To .Rows.Count - 1 ' für alle Riegen ausführen
                            ' Squad number and size are read back from columns 0 and 1 and
                            ' converted to Integer implicitly; squads of size 0 are skipped.
                            Riege = DaGr_DSA_Matrix(0, R).Value   ' Riegennummer lesen
                            Anzahl_Riege = DaGr_DSA_Matrix(1, R).Value ' aktuelle Anzahl der Kinder
                            Anzahl_Teilnehmer_gesamt = 0
                            If Anzahl_Riege > 0 Then
                                For K = 0 To DSA.maxDimDaten
                                    If Erwerber(K).intRiege = Riege Then 'Wenn Kind in Riege
                                        ClassDSA.Wertedatei_zum_DS_setzen(K)
                                        ' A child takes strDisziplin when its gender's table has
                                        ' that name at some D and the bronze condition for its
                                        ' byAK is not "x". Exit For then ends the D loop, so each
                                        ' child counts at most once per column.
                                        For D = 0 To maxDisziplinen(Erwerber(K).byGeschlecht) ' max Disziplinen
                                            If strSportDisziplin(Erwerber(K).byGeschlecht, D) = strDisziplin AndAlso
                                                strBedingungBronze(Erwerber(K).byGeschlecht, D, Erwerber(K).byAK) <> "x" Then
                                                ' jetzt ist die strDIsziplin aktiv
                                                If Einstellungen.flag_inRiegen_versch_Wettbewerbe Then
                                                    ' With flag_inRiegen_versch_Wettbewerbe set,
                                                    ' disciplines containing "Zielwurf" count only
                                                    ' children whose Gruppe1 is "DSA"; the empty ElseIf
                                                    ' adds nothing for the other children.
                                                    If strDisziplin.Contains("Zielwurf") And Erwerber(K).Gruppe1 = "DSA" Then
                                                        Anzahl_Teilnehmer_gesamt += 1 ' Nur für aktuelle Disziplin aufsummieren
                                                        Exit For
                                                    ElseIf strDisziplin.Contains("Zielwurf") Then
                                                    Else
                                                        Anzahl_Teilnehmer_gesamt += 1 ' Nur für aktuelle Disziplin aufsummieren
                                                        Exit For
                                                    End If
                                                Else
                                                    Anzahl_Teilnehmer_gesamt += 1 ' Nur für aktuelle Disziplin aufsummieren
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If
                                Next K
                                If Anzahl_Teilnehmer_gesamt > 0 Then
                                    DaGr_DSA_Matrix(C, R).Value = Anzahl_Teilnehmer_gesamt.ToString
                                    Summe += Anzahl_Teilnehmer_gesamt
                                End If
                            End If
                        Next
                    End If
                    If Summe > 0 Then
                        DaGr_DSA_Matrix(C, 0).Value = Summe.ToString
                    End If
                Next
                ' Rows are shown only when their column 1 count is above 0; the stored string is
                ' compared numerically.
                For I = 1 To .Rows.Count - 1
                    If DaGr_DSA_Matrix(1, I).Value > 0 Then
                        DaGr_DSA_Matrix.Rows(I).Visible = True
                    Else
                        DaGr_DSA_Matrix.Rows(I).Visible = False
                    End If
                Next
                Spalten_zu_drucken = DaGr_DSA_Matrix.ColumnCount - 1
                .Visible = True
                Application.DoEvents()
            End With
        End If
    End Sub
End Class
