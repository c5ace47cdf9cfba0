' Prints the visible rows of the order grid as an article list, spread over several pages, and
' reloads the grid when a buyer filter changes. It also previews and prints a receipt for the
' current buyer. The print handler runs once per page and keeps its position in the fields fh, fi
' and fj between calls. These fields are reset to zero once the end of the list is reached or a
' row fails, so the next print job starts from the top.
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frm_Bestellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid row index where the next page continues; kept between PrintPage calls.
    ''' </summary>
    Dim fh As Integer
    ''' <summary>
    ''' Page counter passed to Drucken_Kopf and raised by one on each page.
    ''' </summary>
    Dim fi As Integer
    ''' <summary>
    ''' Running number in the first column; it counts only visible rows and carries across pages.
    ''' </summary>
    Dim fj As Integer

    Sub Artikelliste_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim intDS, intAbz As Integer, Vereinspauschale As String = ""

        ' The header text stays empty unless the amount is positive.
        If Start.DSA.Vereinspauschale_erw > 0 Then
            Vereinspauschale = "Vereinspauschale " & Format(Start.DSA.Vereinspauschale_erw, "0.00 €")
        End If
        ClassDSA.Drucken_Kopf(e, 6, fi, "", Vereinspauschale)
        ClassDSA.DemoDruck(e, True, False)
        PX = 15
        ' Set after the header and demo marks are drawn, so from here on PX, PY and the 180 limit
        ' are in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        fi = fi + 1
        ' The upper bound includes RowCount itself, and the code treats that index as the end of
        ' the list.
        For fh = fh To DaGr_Bestellungen.RowCount
            Try
                ' Hidden, filtered rows are skipped and use no running number.
                If Not DaGr_Bestellungen.Rows(fh).Visible = True Then
                    Continue For
                End If
                If fh = DaGr_Bestellungen.RowCount Then 'letzte Zeile für den Druck
                    e.HasMorePages = False
                    fh = 0
                    fi = 0
                    fj = 0
                    Exit Sub
                Else
                    ' Exit For leaves fh unchanged, so the row that did not fit is printed first
                    ' on the next page.
                    If PY > 180 Then Exit For

                    If DaGr_Bestellungen.Rows(fh).Visible = True Then
                        fj = fj + 1
                        ' Column 1 holds the index into Erwerber.
                        intDS = DaGr_Bestellungen.Item(1, fh).Value
                        If rdb_Gruppe1.Checked Then
                            strGruppe = Erwerber(intDS).Gruppe1
                        Else
                            strGruppe = Erwerber(intDS).Gruppe2
                        End If
                        pr.Right(fj.ToString, PX, PY + 18, pr.Font8, e)
                        pr.Right(intDS.ToString, PX + 8, PY + 18, pr.Font8, e)
                        With e.Graphics
                            ' The icon and the guest "G" are both drawn at x = 5, in the left
                            ' margin.
                            If Erwerber(intDS).byBehindert > 0 Then
                                .DrawImage(frm_Status.ImageList1.Images.Item(0), 5, PY + 18)
                            End If
                            If Erwerber(intDS).flag_Gast Then
                                .DrawString("G", pr.Font8, pr.FColor, 5, PY + 18)
                            End If
                            .DrawString(Erwerber(intDS).Nachname & ", " & Erwerber(intDS).Vorname, pr.Font8, pr.FColor, PX + 9, PY + 18)
                            .DrawString(Erwerber(intDS).Sparte, pr.Font7, pr.FColor, PX + 45, PY + 18)
                            .DrawString(strGruppe, pr.Font7, pr.FColor, PX + 78, PY + 18)
                            .DrawString(Erwerber(intDS).AK, pr.Font8, pr.FColor, PX + 109, PY + 18)
                        End With
                        ' byAK below 7 takes the youth count, otherwise the adult count; the
                        ' stored count plus one is printed, e.g. byDSAsJug = 2 prints 3.
                        If Erwerber(intDS).byAK < 7 Then
                            intAbz = Erwerber(intDS).byDSAsJug + 1
                        Else
                            intAbz = Erwerber(intDS).byDSAsErw + 1
                        End If
                        pr.Right(intAbz.ToString, PX + 125, PY + 18, pr.Font8, e)

                        ' Grid columns 8, 11, 9 and 10 are printed right-aligned, in that order,
                        ' at rising x positions.
                        pr.Right(DaGr_Bestellungen.Item(8, fh).Value.ToString, PX + 147, PY + 18, pr.Font8, e)
                        pr.Right(DaGr_Bestellungen.Item(11, fh).Value.ToString, PX + 164, PY + 18, pr.Font8, e)
                        pr.Right(DaGr_Bestellungen.Item(9, fh).Value.ToString, PX + 182, PY + 18, pr.Font8, e)
                        pr.Right(DaGr_Bestellungen.Item(10, fh).Value.ToString, PX + 202, PY + 18, pr.Font8, e)

                        e.Graphics.DrawString(DaGr_Bestellungen.Item(13, fh).Value.ToString, pr.Font8, pr.FColor, PX + 220, PY + 18)
                        ' Column 12 with "€" ends at PX+216, just left of column 13, which starts
                        ' at PX+220.
                        pr.Right(DaGr_Bestellungen.Item(12, fh).Value.ToString & "€", PX + 216, PY + 18, pr.Font8, e)
                        e.Graphics.DrawString(DaGr_Bestellungen.Item(15, fh).Value.ToString, pr.Font8, pr.FColor, PX + 230, PY + 18)
                        e.Graphics.DrawString(DaGr_Bestellungen.Item(14, fh).Value.ToString, pr.Font7, pr.FColor, PX + 246, PY + 18)

                        pr.LineH(10, PY + 18, 277, e)

                        ' Each printed row moves the cursor down 4 mm.
                        PY = PY + 4

                    End If
                End If
            Catch ex As Exception
                ' Any failing row ends the job and resets the counters, just as the last row does.
                e.HasMorePages = False
                fh = 0
                fi = 0
                fj = 0
                Exit Sub
            End Try
        Next
        ' This line is reached only after a full page, so another PrintPage call follows and
        ' resumes at fh.
        e.HasMorePages = True
    End Sub

    Private Sub rdb_alle_Erwerber_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_alle_Erwerber.CheckedChanged
        ' CheckedChanged also fires on the radio button that loses its check, so the guard keeps
        ' the grid from being refilled twice.
        If rdb_alle_Erwerber.Checked Then
            byAuswahl = 0
            DaGr_Bestellungen_füllen()
        End If
    End Sub

    Private Sub rdb_nur_Jugendliche_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_nur_Jugendliche.CheckedChanged
        If rdb_nur_Jugendliche.Checked Then
            byAuswahl = 1
            DaGr_Bestellungen_füllen()
        End If
    End Sub

    Private Sub rdb_nur_Erwachsene_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_nur_Erwachsene.CheckedChanged
        If rdb_nur_Erwachsene.Checked Then
            byAuswahl = 2
            DaGr_Bestellungen_füllen()
        End If
    End Sub

    Private Sub btn_Belegdrucken_Click(sender As Object, e As EventArgs) Handles btn_Belegdrucken.Click
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Beleg_drucken
        With PD
            .DocumentName = "Beleg " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .WindowState = FormWindowState.Maximized
            .Size = New System.Drawing.Size(Start.PrintviewWidth, Start.printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New System.Drawing.Size(375, 250)
            .Document = PD

            ' The document is sent to the printer only if the preview returns OK.
            If .ShowDialog = DialogResult.OK Then
                PD.Print()
            End If
        End With
        ' A new preview dialog is created on each click and disposed here.
        PrintPreviewDialog1.Dispose()

    End Sub

End Class
