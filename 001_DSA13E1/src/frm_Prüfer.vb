Imports System.Drawing.Printing

Public Class frm_Prüfer

    ''' <summary>
    ''' Index of the next entry to print. It is kept between PrintPage calls, so each page continues
    ''' where the last one stopped.
    ''' </summary>
    Private intDruckPrüfer As Integer
    ''' <summary>
    ''' Page count passed to Drucken_Kopf, raised once per printed page.
    ''' </summary>
    Private intDruckSeite As Integer

    ' Spalten der Tabelle in der Reihenfolge der Datei Prüfer_1.txt (ClassDSA.Prüfer_speichern).
    Private ReadOnly strTextSpalten() As String = {"Name", "Lizenz", "Kürzel", "gültig bis", "Prüfer seit", "Telefon", "E-Mail", "Verein", "Bemerkung"}
    ''' <summary>
    ''' These become checkbox columns after the nine text columns. Every Rows.Add here must pass its
    ''' values in this same order.
    ''' </summary>
    Private ReadOnly strLizenzSpalten() As String = {"LA", "TU", "SW", "RAD", "BEH", "BJS", "BLSV"}

    Private Sub frm_Prüfer_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The grid is rebuilt from the Prüfer array each time the form is shown, so unsaved edits
        ' are dropped.
        If Visible Then Grid_Prüfer_füllen()
    End Sub

    Private Sub Grid_Prüfer_füllen()
        Dim I As Integer
        With DaGr_Prüfer
            .Rows.Clear()
            ' Columns are created only on the first fill. Later fills clear just the rows.
            If .Columns.Count = 0 Then
                For Each Spalte As String In strTextSpalten
                    .Columns.Add(Spalte, Spalte)
                Next
                For Each Spalte As String In strLizenzSpalten
                    .Columns.Add(New DataGridViewCheckBoxColumn With {.Name = Spalte, .HeaderText = Spalte, .Width = 40})
                Next
            End If
            ' Im MK-Modus wird nur ein Prüfer aus der Tabelle gewählt.
            .ReadOnly = flag_Prüfer_MK_wählen
            ' maxPrüfer is the last used index; at -1 the loop adds no rows.
            For I = 0 To DSA.maxPrüfer
                With Prüfer(I)
                    DaGr_Prüfer.Rows.Add(.Name, .Lizenz, .Kürzel, .gültig_bis, .Prüfer_seit, .Telefon, .EMail, .Verein, .Bemerkung,
                                         .flag_LA, .flag_TU, .flag_SW, .flag_RAD, .flag_BEH, .flag_BJS, .flag_BLSV)
                End With
            Next
        End With
    End Sub

    Private Sub btn_NeuerPrüfer_Click(sender As Object, e As EventArgs) Handles btn_NeuerPrüfer.Click
        ' The array holds UBound + 1 entries. With indices 0 to 49, a grid that already has 50
        ' rows refuses another one.
        If DaGr_Prüfer.Rows.Count > UBound(Prüfer) Then
            MsgBox("Es können nicht mehr als " & UBound(Prüfer) + 1 & " Prüfer gespeichert werden.", vbInformation, strPI)
            Exit Sub
        End If
        With DaGr_Prüfer
            ' Nine empty text cells, then seven False flags. The cursor is set to the new Name
            ' cell and editing starts there.
            .Rows.Add("", "", "", "", "", "", "", "", "", False, False, False, False, False, False, False)
            .CurrentCell = .Rows(.Rows.Count - 1).Cells("Name")
            .BeginEdit(True)
        End With
    End Sub

    ' Gelöscht wird erst mit dem Speichern.
    Private Sub btn_DatensatzLöschen_Click(sender As Object, e As EventArgs) Handles btn_DatensatzLöschen.Click
        If DaGr_Prüfer.CurrentRow Is Nothing Then Exit Sub
        DaGr_Prüfer.Rows.Remove(DaGr_Prüfer.CurrentRow)
    End Sub

    Private Sub btn_Speichern_Click(sender As Object, e As EventArgs) Handles btn_Speichern.Click
        Dim I As Integer = -1
        ' This commits the cell still being edited, so its value is read below.
        DaGr_Prüfer.EndEdit()
        ' Rows are copied into the array in grid order, with the row index as array index. Entries
        ' beyond the new maxPrüfer are left in the array but no longer used.
        For Each Zeile As DataGridViewRow In DaGr_Prüfer.Rows
            I += 1
            With Prüfer(I)
                ' Appending "" turns an empty cell (Nothing) into an empty string.
                .Name = Zeile.Cells("Name").Value & ""
                .Lizenz = Zeile.Cells("Lizenz").Value & ""
                ' The Kürzel is stored upper-case; it names the signature file when printing and
                ' is the value taken in MK mode.
                .Kürzel = UCase(Zeile.Cells("Kürzel").Value & "")
                .gültig_bis = Zeile.Cells("gültig bis").Value & ""
                .Prüfer_seit = Zeile.Cells("Prüfer seit").Value & ""
                .Telefon = Zeile.Cells("Telefon").Value & ""
                .EMail = Zeile.Cells("E-Mail").Value & ""
                .Verein = Zeile.Cells("Verein").Value & ""
                .Bemerkung = Zeile.Cells("Bemerkung").Value & ""
                .flag_LA = Zeile.Cells("LA").Value
                .flag_TU = Zeile.Cells("TU").Value
                .flag_SW = Zeile.Cells("SW").Value
                .flag_RAD = Zeile.Cells("RAD").Value
                .flag_BEH = Zeile.Cells("BEH").Value
                .flag_BJS = Zeile.Cells("BJS").Value
                .flag_BLSV = Zeile.Cells("BLSV").Value
            End With
        Next
        DSA.maxPrüfer = I
        ClassDSA.Prüfer_speichern(ProgVariablen.PfadDaten)
        ' Green marks the save. Prüfer_schließen sets the colour back.
        btn_Speichern.BackColor = Color.LightGreen
    End Sub

    ' MK-Modus (btn_MK_Prüfer_wählen): der angeklickte Prüfer unterschreibt die Mehrkampfkarte.
    Private Sub DaGr_Prüfer_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Prüfer.CellDoubleClick
        ' A double-click on the header row (RowIndex -1) or outside MK mode does nothing.
        If Not flag_Prüfer_MK_wählen Or e.RowIndex < 0 Then Exit Sub
        ' Only the Kürzel of the chosen row is passed on.
        DSA.Prüfer_MK = DaGr_Prüfer.Rows(e.RowIndex).Cells("Kürzel").Value & ""
        Prüfer_schließen()
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        Prüfer_schließen()
    End Sub

    ' Das Schließkreuz schließt wie "zurück" (auch ohne Wahl im MK-Modus).
    Private Sub frm_Prüfer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as program shutdown, are allowed through.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        ' Cancelling keeps the form alive so it can be shown again.
        e.Cancel = True
        Prüfer_schließen()
    End Sub

    Private Sub Prüfer_schließen()
        ' The flag is copied before the reset because it decides below whether the main menu is
        ' restored.
        Dim flag_MK_Auswahl As Boolean = flag_Prüfer_MK_wählen
        flag_Prüfer_MK_wählen = False
        ' All five buttons are made visible again for the next normal opening.
        For Each Schalter As Button In {btn_zurück, btn_Drucke, btn_NeuerPrüfer, btn_Speichern, btn_DatensatzLöschen}
            Schalter.Visible = True
        Next
        btn_Speichern.BackColor = Color.WhiteSmoke
        Hide()
        ' After an MK choice the main menu is neither shown nor re-enabled here.
        If flag_MK_Auswahl Then Exit Sub
        With frm_Hauptmenü
            .Show()
            .Enabled = True
            .btn_Prüfer.BackColor = Color.WhiteSmoke
        End With
    End Sub

    Private Sub btn_Drucke_Click(sender As Object, e As EventArgs) Handles btn_Drucke.Click
        Dim PD_Prüfer As New PrintDocument
        intDruckPrüfer = 0
        intDruckSeite = 0
        strSortierung = "wie eingegeben"
        ' Each click creates a new PrintDocument, so only this handler is attached to it.
        AddHandler PD_Prüfer.PrintPage, AddressOf Drucken_Prüferliste
        With PD_Prüfer
            .DocumentName = "Prüferliste"
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = True
        End With
        Dim PrintPreviewDialog1 As New PrintPreviewDialog
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD_Prüfer.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = PD_Prüfer
            If .ShowDialog() = DialogResult.OK Then
                ' The preview has already run the pages and left both counters at the end, so they
                ' are reset before the real print.
                intDruckPrüfer = 0
                intDruckSeite = 0
                PD_Prüfer.Print()
            End If
        End With
    End Sub

    ' Zwei Zeilen je Prüfer unter dem Kopf "Prüferliste" (Drucken_Kopf, Liste 2), Querformat.
    Private Sub Drucken_Prüferliste(sender As Object, e As PrintPageEventArgs)
        ClassDSA.Drucken_Kopf(e, 2, intDruckSeite, "", "")
        ClassDSA.DemoDruck(e, True, False)
        Dim strUnterschrift As String
        ' Each entry takes 10 units: two text lines at PY and PY + 4 and a rule at PY + 9. The
        ' page ends once PY reaches 185.
        Do While intDruckPrüfer <= DSA.maxPrüfer And PY < 185
            With Prüfer(intDruckPrüfer)
                ' The running number is the array index plus one.
                e.Graphics.DrawString(CStr(intDruckPrüfer + 1), pr.Font9, pr.FColor, PX, PY)
                e.Graphics.DrawString(.Lizenz, pr.Font9, pr.FColor, PX + 7, PY)
                e.Graphics.DrawString(.Kürzel, pr.Font9, pr.FColor, PX + 7, PY + 4)
                e.Graphics.DrawString(.gültig_bis, pr.Font9, pr.FColor, PX + 40, PY)
                e.Graphics.DrawString(.Name, pr.Font9B, pr.FColor, PX + 55, PY)
                e.Graphics.DrawString(.Prüfer_seit, pr.Font9, pr.FColor, PX + 110, PY)
                e.Graphics.DrawString(.Telefon, pr.Font9, pr.FColor, PX + 125, PY)
                e.Graphics.DrawString(.EMail, pr.Font9, pr.FColor, PX + 125, PY + 4)
                e.Graphics.DrawString(.Verein, pr.Font9, pr.FColor, PX + 182, PY)
                e.Graphics.DrawString(.Bemerkung, pr.Font9, pr.FColor, PX + 182, PY + 4)
                ' The signature image is found by Kürzel in the data folder and is drawn only if
                ' that file exists. Using releases the file after drawing.
                strUnterschrift = ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & .Kürzel & ".tif"
                If System.IO.File.Exists(strUnterschrift) Then
                    Using Bild As Image = Image.FromFile(strUnterschrift)
                        e.Graphics.DrawImage(Bild, 255, PY - 1, 30, 9)
                    End Using
                End If
            End With
            pr.LineH(10, PY + 9, 290, e)
            PY += 10
            intDruckPrüfer += 1
        Loop
        intDruckSeite += 1
        ' While entries remain, PrintPage is raised again and continues from intDruckPrüfer.
        e.HasMorePages = intDruckPrüfer <= DSA.maxPrüfer
    End Sub

End Class
