Option Explicit On
Imports System.Drawing.Printing

Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

    ' Zeilen- und Seitenzähler der Tabellendrucke. Vorschau und Druck rufen den Handler jeweils von
    ' vorn auf, daher werden beide auf der letzten Seite zurückgesetzt.
    Private intDruckZeile As Integer
    ''' <summary>
    ''' The page number passed to Drucken_Kopf. It is 0 on the first page and goes up by one at each
    ''' page break.
    ''' </summary>
    Private intDruckSeite As Integer
    ''' <summary>
    ''' The running number in the ranking lists. It keeps counting across pages and is reset only at
    ''' the end of the table.
    ''' </summary>
    Private intDrucklfdNr As Integer

    ''' <summary>
    ''' Sucht ab intDruckZeile die nächste sichtbare Zeile. False, wenn die Tabelle zu Ende ist; dann
    ''' sind die Zähler für den nächsten Druckauftrag zurückgesetzt.
    ''' </summary>
    Private Function FuncNächste_Druckzeile(grid As DataGridView, e As PrintPageEventArgs) As Boolean
        ' Rows hidden by a filter are skipped. On True, intDruckZeile points at the row to print
        ' next.
        Do While intDruckZeile < grid.RowCount
            If grid.Rows(intDruckZeile).Visible Then Return True
            intDruckZeile += 1
        Loop
        intDruckZeile = 0
        intDruckSeite = 0
        intDrucklfdNr = 0
        ' Setting HasMorePages to False ends the job. The counters are zeroed before it, so the
        ' next preview or print starts at row 0 on page 0.
        e.HasMorePages = False
        Return False
    End Function

    ''' <summary>
    ''' Seitenwechsel, wenn PY die Grenze überschreitet. Die aktuelle Zeile wird auf der nächsten
    ''' Seite gedruckt.
    ''' </summary>
    Private Function FuncSeite_voll(grenze As Single, e As PrintPageEventArgs) As Boolean
        ' PY is checked before a row is drawn. The caller leaves the handler without advancing
        ' intDruckZeile, so that row opens the next page. For example, with a limit of 190, a PY
        ' of 192 starts a new page.
        If PY > grenze Then
            intDruckSeite += 1
            e.HasMorePages = True
            Return True
        End If
        Return False
    End Function

    Private Function FuncZelle(grid As DataGridView, spalte As String, zeile As Integer) As String
        ' FormattedValue gives the text as the grid shows it. An empty result becomes "", so
        ' DrawString always gets a string.
        Dim wert As Object = grid.Item(spalte, zeile).FormattedValue
        If wert Is Nothing Then Return ""
        Return CStr(wert)
    End Function

    ''' <summary>
    ''' Status-Tabelle DSA (Liste 3): je Datensatz eine Zeile mit Gruppen, Urkunde und Daten.
    ''' </summary>
    Private Sub Druck_DSA_Tabelle_Start(sender As Object, e As PrintPageEventArgs)

        ' A missing heading is turned into "".
        If strÜberschrift_Status Is Nothing Then strÜberschrift_Status = ""
        ' Header number 3 with the current page and the filter text. The rows are placed after it.
        ClassDSA.Drucken_Kopf(e, 3, intDruckSeite, strSuchbegriff_Filter, "")
        ClassDSA.DemoDruck(e, True, False)

        With e.Graphics
            ' Every offset below is in millimetres from PX and PY.
            .PageUnit = GraphicsUnit.Millimeter
            Do While FuncNächste_Druckzeile(DaGr_Erwerber, e)
                If FuncSeite_voll(190, e) Then Exit Sub
                ' The record number comes from the xDSNr column of the row, so the grid's sort
                ' order sets the print order.
                DS = CInt(DaGr_Erwerber.Item("xDSNr", intDruckZeile).Value)
                With Erwerber(DS)
                    ' Normal mode prints DS and, below it, the DOSB ID when that is above 0.
                    ' Sports festival mode prints the Riege column and the start number instead.
                    If Not flag_Sportfestmodus_Startnummern Then
                        pr.Right(DS.ToString, PX + 10, PY, pr.Font8, e)
                        If .intID_DOSB > 0 Then e.Graphics.DrawString(.intID_DOSB.ToString, pr.Font6, pr.FColor, PX, PY + 3)
                    Else
                        pr.Right(FuncZelle(DaGr_Erwerber, "dsaRiege", intDruckZeile), PX + 10, PY, pr.Font8, e)
                        pr.Right(FuncZelle(DaGr_Erwerber, "xStNr", intDruckZeile), PX + 15, PY + 3, pr.Font6, e)
                    End If
                    e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9, pr.FColor, PX + 20, PY)
                    e.Graphics.DrawString(.AK, pr.Font8, pr.FColor, PX + 59, PY)
                    e.Graphics.DrawString(.Sparte, pr.Font7, pr.FColor, PX + 71, PY)
                    e.Graphics.DrawString(.Gruppe1, pr.Font6, pr.FColor, PX + 95, PY)
                    e.Graphics.DrawString(.Gruppe2, pr.Font6, pr.FColor, PX + 95, PY + 2.5!)
                    pr.Right(FuncZelle(DaGr_Erwerber, "xDSAs", intDruckZeile), PX + 119, PY, pr.Font8, e)
                    e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xSchwimmnachweis", intDruckZeile), pr.Font8, pr.FColor, PX + 123, PY)
                    e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "Urkunde", intDruckZeile), pr.Font8B, pr.FColor, PX + 133, PY)
                End With
                With Sportwerte(DS)
                    ' Discipline names are cut to 22 characters. Groups 2 and 4 are set 2.5 mm
                    ' lower than groups 1 and 3, so neighbouring columns do not run into each
                    ' other.
                    e.Graphics.DrawString(Strings.Left(.Disziplin1, 22) & " " & .Wert1, pr.Font6, pr.FColor, PX + 147, PY)
                    e.Graphics.DrawString(Strings.Left(.Disziplin2, 22) & " " & .Wert2, pr.Font6, pr.FColor, PX + 174, PY + 2.5!)
                    e.Graphics.DrawString(Strings.Left(.Disziplin3, 22) & " " & .Wert3, pr.Font6, pr.FColor, PX + 200, PY)
                    e.Graphics.DrawString(Strings.Left(.Disziplin4, 22) & " " & .Wert4, pr.Font6, pr.FColor, PX + 225, PY + 2.5!)
                End With
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xUrkundendatei", intDruckZeile), pr.Font6, pr.FColor, PX + 253, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xPrüfkartegedruckt", intDruckZeile), pr.Font6, pr.FColor, PX + 264, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xUrkundegedruckt", intDruckZeile), pr.Font6, pr.FColor, PX + 264, PY + 2.5!)
                ' The rule lies 5.5 mm below the row and the next row starts 6 mm lower. Rows are
                ' then counted against the 190 mm limit.
                pr.LineH(10, PY + 5.5!, 277, e)
                PY += 6
                intDruckZeile += 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Ergebnisliste DSA (Liste 15): Personendaten und je Gruppe Disziplin, Leistung und Stufe.
    ''' </summary>
    Private Sub DSA_Tabelle_Ergebnis_drucken(sender As Object, e As PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 15, intDruckSeite, strSuchbegriff_Filter, "Ergebnisliste")
        ClassDSA.DemoDruck(e, True, False)

        ' Index 0 is unused, so the group numbers 1 to 4 index the x positions directly. These lie
        ' 85, 140, 195 and 240 mm right of PX.
        Dim xGruppe() As Single = {0, PX + 85, PX + 140, PX + 195, PX + 240}
        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            PY += 1
            Do While FuncNächste_Druckzeile(DaGr_Erwerber, e)
                ' Each record takes four text lines and a 15 mm step, so the page ends at 175 mm
                ' rather than 190 mm.
                If FuncSeite_voll(175, e) Then Exit Sub
                DS = CInt(DaGr_Erwerber.Item("xDSNr", intDruckZeile).Value)
                With Erwerber(DS)
                    e.Graphics.DrawString(.Nachname, pr.Font9B, pr.FColor, PX + 6, PY)
                    e.Graphics.DrawString(.Vorname, pr.Font8, pr.FColor, PX + 6, PY + 3.5!)
                    e.Graphics.DrawString(.dtGeburt.ToShortDateString & " / " & .intAlter, pr.Font8, pr.FColor, PX + 6, PY + 7)
                    e.Graphics.DrawString(.AK & "      " & FuncZelle(DaGr_Erwerber, "xDSAs", intDruckZeile), pr.Font8, pr.FColor, PX + 6, PY + 10.5!)
                    e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xSchwimmnachweis", intDruckZeile), pr.Font8, pr.FColor, PX + 40, PY)
                    e.Graphics.DrawString(.Sparte, pr.Font8, pr.FColor, PX + 40, PY + 3.5!)
                    e.Graphics.DrawString(.Gruppe1, pr.Font8, pr.FColor, PX + 40, PY + 7)
                    e.Graphics.DrawString(.Gruppe2, pr.Font8, pr.FColor, PX + 40, PY + 10.5!)
                    e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "Urkunde", intDruckZeile), pr.Font10B, pr.FColor, PX + 68, PY)
                End With
                With Sportwerte(DS)
                    ' These three arrays share the dummy index 0, so the loop can address groups 1
                    ' to 4 the same way.
                    Dim strDisz() As String = {"", .Disziplin1, .Disziplin2, .Disziplin3, .Disziplin4}
                    Dim strWert() As String = {"", .Wert1, .Wert2, .Wert3, .Wert4}
                    Dim byStufe() As Byte = {0, .byStufe1, .byStufe2, .byStufe3, .byStufe4}
                    For g As Integer = 1 To 4
                        e.Graphics.DrawString(strDisz(g), pr.Font8, pr.FColor, xGruppe(g), PY)
                        e.Graphics.DrawString(strWert(g), pr.Font8B, pr.FColor, xGruppe(g), PY + 3.5!)
                        ' Level 0 prints no level name under the value.
                        If byStufe(g) > 0 Then e.Graphics.DrawString(strUrkunde(byStufe(g)), pr.Font8, pr.FColor, xGruppe(g), PY + 7)
                    Next g
                End With
                pr.LineH(10, PY + 14.5!, 277, e)
                PY += 15
                intDruckZeile += 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Urkundenbestellung (Liste 21): die angezeigten Zeilen mit Urkunde, Gruppen und Abzeichen.
    ''' </summary>
    Private Sub Status_Urkundenbestellung_drucken(sender As Object, e As PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 21, intDruckSeite, strSuchbegriff_Filter, "")
        ClassDSA.DemoDruck(e, True, False)

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            Do While FuncNächste_Druckzeile(DaGr_Erwerber, e)
                ' Rows are 6 mm high. The three checkbox columns print an X only when their cell
                ' converts to True.
                If FuncSeite_voll(190, e) Then Exit Sub
                DS = CInt(DaGr_Erwerber.Item("xDSNr", intDruckZeile).Value)
                With Erwerber(DS)
                    pr.Right(DS.ToString, PX + 13, PY, pr.Font8, e)
                    If .intID_DOSB > 0 Then e.Graphics.DrawString(.intID_DOSB.ToString, pr.Font6, pr.FColor, PX + 3, PY + 3)
                    If .flag_Gast Then e.Graphics.DrawString("G", pr.Font8B, pr.FColor, PX + 16, PY)
                    e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9, pr.FColor, PX + 20, PY)
                    e.Graphics.DrawString(.AK, pr.Font8, pr.FColor, PX + 64, PY)
                    e.Graphics.DrawString(.Sparte, pr.Font7, pr.FColor, PX + 76, PY)
                    e.Graphics.DrawString(.Gruppe1, pr.Font6, pr.FColor, PX + 103, PY)
                    e.Graphics.DrawString(.Gruppe2, pr.Font6, pr.FColor, PX + 103, PY + 2.5!)
                End With
                pr.Right(FuncZelle(DaGr_Erwerber, "xDSAs", intDruckZeile), PX + 131, PY, pr.Font8, e)
                If CBool(DaGr_Erwerber.Item("xAuswahl", intDruckZeile).Value) Then e.Graphics.DrawString("X", pr.Font8B, pr.FColor, PX + 140, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "Urkunde", intDruckZeile), pr.Font8B, pr.FColor, PX + 152, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xGrp1", intDruckZeile), pr.Font8, pr.FColor, PX + 167, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xGrp2", intDruckZeile), pr.Font8, pr.FColor, PX + 177, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xGrp3", intDruckZeile), pr.Font8, pr.FColor, PX + 187, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xGrp4", intDruckZeile), pr.Font8, pr.FColor, PX + 197, PY)
                If CBool(DaGr_Erwerber.Item("xAbz", intDruckZeile).Value) Then e.Graphics.DrawString("X", pr.Font8B, pr.FColor, PX + 210, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xAbzeichen", intDruckZeile), pr.Font8, pr.FColor, PX + 219, PY)
                If CBool(DaGr_Erwerber.Item("xBiColor", intDruckZeile).Value) Then e.Graphics.DrawString("X", pr.Font8B, pr.FColor, PX + 235, PY)
                e.Graphics.DrawString(FuncZelle(DaGr_Erwerber, "xBiColorAbzeichen", intDruckZeile), pr.Font8, pr.FColor, PX + 245, PY)
                pr.LineH(10, PY + 5.5!, 277, e)
                PY += 6
                intDruckZeile += 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' KiLa-Liste über die angezeigte Tabelle (Liste 30), wie frm_Ausdrucke.Drucken_KiLa_Liste.
    ''' </summary>
    Private Sub Druck_KiLa_Liste(sender As Object, e As PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 30, intDruckSeite, strFilterSpartenfürDruck, "KiLa-Liste")
        ClassDSA.DemoDruck(e, True, False)

        ' This list starts at a fixed 32 mm rather than after the header.
        PY = 32
        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            Do While FuncNächste_Druckzeile(DaGr_Erwerber, e)
                If FuncSeite_voll(190, e) Then Exit Sub
                Dim s As Integer = CInt(DaGr_Erwerber.Item("xDSNr", intDruckZeile).Value)
                ' Only KiLa participants with byDSAgesperrt = 0 are printed. Other visible rows
                ' advance intDruckZeile without moving PY.
                If Erwerber(s).Gruppe1 = "KiLa" And Erwerber(s).byDSAgesperrt = 0 Then
                    ' The default is U 8 with 3 disciplines. The age class text picks the others,
                    ' for example "10-11" gives U 12 with 5 disciplines.
                    Dim altersklasse As String = "U 8"
                    Dim Anzahl_Disziplinen As Integer = 3
                    If Erwerber(s).AK.Contains("8-9") Then
                        altersklasse = "U 10" : Anzahl_Disziplinen = 4
                    ElseIf Erwerber(s).AK.Contains("10-11") Then
                        altersklasse = "U 12" : Anzahl_Disziplinen = 5
                    ElseIf Erwerber(s).AK.Contains("12-13") Then
                        altersklasse = "U 14" : Anzahl_Disziplinen = 6
                    End If
                    ' PX is fixed at 13 for each row. The vertical rules start 8 mm above PY and
                    ' are 13 mm long.
                    PX = 13
                    pr.Right(Erwerber(s).intStNr.ToString, PX, PY, pr.Font8, e)
                    pr.LineV(PX + 2.0!, PY - 8, 13, e)
                    pr.Right(Erwerber(s).intRiege.ToString, PX + 10.0!, PY, pr.Font8, e)
                    pr.LineV(PX + 14.0!, PY - 8, 13, e)
                    .DrawString(Erwerber(s).Klasse, pr.Font8, pr.FColor, PX + 15.0!, PY)
                    pr.LineV(PX + 28.0!, PY - 8, 13, e)
                    .DrawString(altersklasse, pr.Font8, pr.FColor, PX + 29, PY)
                    pr.LineV(PX + 37.0!, PY - 8, 13, e)
                    .DrawString(Anzahl_Disziplinen.ToString, pr.Font8, pr.FColor, PX + 44, PY)
                    pr.LineV(PX + 51.0!, PY - 8, 13, e)
                    .DrawString(Erwerber(s).Nachname & ", " & Erwerber(s).Vorname, pr.Font8, pr.FColor, PX + 52.0!, PY)
                    pr.LineV(PX + 100, PY - 8, 13, e)
                    pr.LineH(PX - 5.0!, PY - 2, 275, e)
                    ' Eight further empty columns follow every 21 mm, from PX + 100 (113 mm) up to
                    ' PX + 247 (260 mm).
                    Dim b As Integer = 50
                    For i As Integer = 1 To 8
                        pr.LineV(PX + 50 + b, PY - 8, 13, e)
                        b += 21
                    Next
                    PY += 6
                End If
                intDruckZeile += 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Rangierliste BJS (Liste 25): Platz nach Reihenfolge der Tabelle, Punkte, Urkunde und die
    ''' Leistungen unter den Disziplinspalten des Kopfes.
    ''' </summary>
    Private Sub Druck_BJS_Tabelle(sender As Object, e As PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 25, intDruckSeite, strSuchbegriff_Filter, strFilterSpartenfürDruck)
        ClassDSA.DemoDruck(e, True, False)

        ' The 13 x positions pair by index with the 13 grid column names below.
        Dim xSpalte() As Single = {98, 112, 126, 141, 157, 173, 189, 203, 212, 223, 233, 249, 259}
        Dim strSpalte() As String = {"x50", "x75", "x100", "x800", "x1000", "x2000", "x3000", "xWeit", "xhoch", "xschlagball", "xschleuderball", "xwurfball", "xkugel"}
        PY += 8
        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            Do While FuncNächste_Druckzeile(DaGr_BJS, e)
                If FuncSeite_voll(190, e) Then Exit Sub
                ' In DaGr_BJS the record number is in column 1, not column 0.
                DS = CInt(DaGr_BJS.Item(1, intDruckZeile).Value)
                ' The place is simply the running count of the rows printed in the grid's current
                ' order.
                intDrucklfdNr += 1
                With Erwerber(DS)
                    e.Graphics.DrawString(.intAlter.ToString, pr.Font8, pr.FColor, 10, PY)
                    pr.Right(intDrucklfdNr.ToString, 24, PY, pr.Font8, e)
                    e.Graphics.DrawString(.Nachname, pr.Font8B, pr.FColor, 30, PY)
                    e.Graphics.DrawString(.Vorname, pr.Font8, pr.FColor, 30, PY + 3)
                    e.Graphics.DrawString(.Sparte, pr.Font7, pr.FColor, 62, PY)
                    pr.Right(int_BJS_GesamtPunkte(DS).ToString, 92, PY, pr.Font8B, e)
                    e.Graphics.DrawString(FuncZelle(DaGr_BJS, "xBJS_Urkunde", intDruckZeile), pr.Font7, pr.FColor, 75, PY + 3)
                End With
                ' Each discipline cell is printed at its fixed x position. An empty cell prints
                ' "".
                For i As Integer = 0 To strSpalte.Length - 1
                    .DrawString(FuncZelle(DaGr_BJS, strSpalte(i), intDruckZeile), pr.Font6, pr.FColor, xSpalte(i), PY)
                Next
                pr.LineH(10, PY + 6.5!, 267, e)
                PY += 7
                intDruckZeile += 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Rangierliste MK (Liste 19): Spalten ab bySpalteMK_mit_Disziplinen aus DaGr_MK.
    ''' </summary>
    Private Sub Druck_MK_Tabelle(sender As Object, e As PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 19, intDruckSeite, strSuchbegriff_Filter, strFilterSpartenfürDruck)
        ClassDSA.DemoDruck(e, True, False)

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            Do While FuncNächste_Druckzeile(DaGr_MK, e)
                If FuncSeite_voll(190, e) Then Exit Sub
                ' DaGr_MK also holds the record number in column 1.
                DS = CInt(DaGr_MK.Item(1, intDruckZeile).Value)
                intDrucklfdNr += 1
                ' PX is set back to 5 for every row, because the discipline loop below moves it on
                ' by 20 mm per column.
                PX = 5
                With Erwerber(DS)
                    pr.Right(intDrucklfdNr.ToString, PX + 8, PY, pr.Font8, e)
                    ' DS is printed normally and the Riege in sports festival mode. A start number
                    ' above 0 goes below either one.
                    If Not flag_Sportfestmodus_Riegen Then
                        pr.Right(DS.ToString, PX + 18, PY, pr.Font8, e)
                    Else
                        pr.Right(.intRiege.ToString, PX + 18, PY, pr.Font8, e)
                    End If
                    If .intStNr > 0 Then pr.Right(.intStNr.ToString, PX + 18, PY + 3, pr.Font7, e)
                    e.Graphics.DrawString(.Nachname, pr.Font8B, pr.FColor, PX + 21, PY)
                    e.Graphics.DrawString(.Vorname & "   " & .AK, pr.Font8, pr.FColor, PX + 21, PY + 3)
                    e.Graphics.DrawString(.Sparte, pr.Font7, pr.FColor, PX + 48, PY)
                    pr.Right(int_BJS_GesamtPunkte(DS).ToString, PX + 80, PY, pr.Font8B, e)
                    e.Graphics.DrawString(FuncZelle(DaGr_MK, "xMKUrkunde", intDruckZeile), pr.Font7, pr.FColor, PX + 70, PY + 3)
                End With
                ' Discipline columns start at bySpalteMK_mit_Disziplinen. Each is drawn at PX + 85
                ' while PX grows by 20, which gives 90, 110, 130 mm and so on.
                For i As Integer = bySpalteMK_mit_Disziplinen To DaGr_MK.ColumnCount - 1
                    Dim wert As Object = DaGr_MK.Item(i, intDruckZeile).FormattedValue
                    If wert IsNot Nothing Then .DrawString(CStr(wert), pr.Font7, pr.FColor, PX + 85, PY)
                    PX += 20
                Next
                pr.LineH(10, PY + 6.5!, 277, e)
                PY += 7
                intDruckZeile += 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' MK Ergebnisliste (Liste 17) aus DaGr_Druck_MK: je Altersklasse nach Platz.
    ''' </summary>
    Private Sub MK_Ergebnis_drucken(sender As Object, e As PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 17, intDruckSeite, strSuchbegriff_Filter, "")
        ClassDSA.DemoDruck(e, True, False)

        Dim strAKalt As String = ""
        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            Do While FuncNächste_Druckzeile(DaGr_Druck_MK, e)
                If FuncSeite_voll(190, e) Then Exit Sub
                DS = CInt(DaGr_Druck_MK.Item("druckDS", intDruckZeile).Value)
                Dim strAK As String = FuncZelle(DaGr_Druck_MK, "DruckAK", intDruckZeile)
                ' A change of age class adds a 2 mm gap, except at grid row 0. strAKalt starts as
                ' "" in each call, so the first row of every later page also gets the gap.
                If strAK <> strAKalt And intDruckZeile > 0 Then PY += 2
                strAKalt = strAK
                intDrucklfdNr += 1
                pr.Right(intDrucklfdNr.ToString, 16, PY, pr.Font8, e)
                pr.Right(FuncZelle(DaGr_Druck_MK, "DruckPlatz", intDruckZeile), 24, PY, pr.Font8B, e)
                .DrawString(FuncZelle(DaGr_Druck_MK, "DruckName", intDruckZeile), pr.Font8, pr.FColor, 26, PY)
                .DrawString(Erwerber(DS).intAlter.ToString, pr.Font8, pr.FColor, 58, PY)
                .DrawString(strAK, pr.Font7, pr.FColor, 66, PY)
                .DrawString(Erwerber(DS).Klasse, pr.Font7, pr.FColor, 72, PY)
                pr.Right(FuncZelle(DaGr_Druck_MK, "DruckPkte", intDruckZeile), 92, PY, pr.Font8B, e)
                .DrawString(FuncZelle(DaGr_Druck_MK, "DruckUrkunde", intDruckZeile), pr.Font7, pr.FColor, 93, PY)
                ' Results start at 108 mm with 15 mm per slot. An empty slot still takes up its
                ' column, so slot 3 always sits at 138 mm.
                Dim x As Single = 108
                For m As Integer = 1 To byAnzahl_MK
                    If strWerteMK(m, DS) <> "" Then .DrawString(strWerteMK(m, DS), pr.Font7, pr.FColor, x, PY)
                    x += 15
                Next
                pr.LineH(10, PY + 4.5!, 277, e)
                PY += 5
                intDruckZeile += 1
            Loop
        End With
    End Sub

End Class
