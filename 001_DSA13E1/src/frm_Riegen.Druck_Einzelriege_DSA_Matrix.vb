' Prints a squad's member list for the BJS and DSA modes and a discipline-by-group competition
' matrix, and handles a few inputs on the squad form. Each print routine is a PrintPage handler
' that draws one page per call. It keeps its progress in Static locals or shared fields, so the
' next call resumes where the last page stopped, and the state is put back to its start once the
' last row has been drawn. The matrix button attaches the handler for the active mode to PD's
' PrintPage event and hands off to Druck_ausführen_mit_Vorschau, which shows a preview and prints
' only on OK. For DSA the matrix is split into blocks of columns, and Spalte_Beginn and
' Spalte_Ende carry the current block from the button handler into Drucken_DSA_Matrix.
Imports System.IO
Partial Public Class frm_Riegen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintPage handler for a BJS squad list. Grid rows come in pairs, a surname row followed by a
    ''' first-name row in the same column, so the loop steps by 2 and reads zeile + 1 for the first
    ''' name. Static fz, Seite and zeile survive between pages. A page ends when PY passes 270, and
    ''' the job ends once zeile passes maxRiegenZeilen - 1, which also resets the three counters for
    ''' the next print.
    ''' </summary>
    Public Sub Drucken_BJS_Einzelriege(sender As Object, e As Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, True, False)

        ' fz starts at 1 so the running number printed beside the first person is 1.
        Static fz As Integer = 1
        Static Seite As Integer = 1
        Static zeile As Integer
        Dim Name As String

        With e.Graphics

            .PageUnit = GraphicsUnit.Millimeter

            ' These headings use PY as it stands on entry, before it is set to 30 below, so their
            ' placement depends on the value left by the previous page or caller.
            .DrawString("Riege:  " & strRiege, pr.Font12B, pr.FColor, 175, PY)
            .DrawString("Riegenführer:", pr.Font12B, pr.FColor, 10, PY - 1)
            .DrawString("mögliche Disziplinen", pr.Font10B, pr.FColor, 90, PY + 4)

            If flag_Sportfestmodus_Startnummern = True Then .DrawString("Start Nr.", pr.Font10B, pr.FColor, 15, PY + 5)

            PX = 30
            PY = 30
            ' Starting from the Static zeile instead of 0 is what makes a following page continue
            ' with the row pair after the last one printed.
            For zeile = zeile To Einstellungen.maxRiegenZeilen Step 2
                ' Resetting zeile, fz and Seite here lets the next preview or print start again at
                ' the first row and page 1; the page number is only drawn when the list ran over
                ' more than one page.
                If zeile > Einstellungen.maxRiegenZeilen - 1 Then
                    If Seite > 1 Then .DrawString("Seite: " & Seite, pr.Font12B, pr.FColor, 160, 10)
                    zeile = 0
                    fz = 1      'fz ist der Zähler für die fortlaufende Zeilen beim Druck
                    Seite = 1
                    e.HasMorePages = False
                    Exit For
                End If

                ' Leaving zeile unchanged and returning HasMorePages = True makes the print system
                ' call this handler again, which then picks up at this same, not yet printed row
                ' pair on a new page.
                If PY > 270 Then
                    .DrawString("Seite: " & Seite, pr.Font12B, pr.FColor, 160, 10)
                    Seite += 1
                    e.HasMorePages = True
                    Exit For
                End If

                If Len(DaGr_Riegen.Item(Spalte, zeile).Value) > 3 Then        '1. Spalte enthält keine Person, wenn nicht > 3 Zeichen enthlten sind

                    ' Cell values are split on "*": the part before it is printed as the name, and
                    ' the part after it becomes DS, which indexes Erwerber for this person's
                    ' details.
                    If DaGr_Riegen.Item(Spalte, zeile).Value.ToString.Length > 4 Then
                        Dim Teile() As String = Split(DaGr_Riegen.Item(Spalte, zeile).Value.ToString, "*")
                        DS = Teile(1)
                        pr.Right(fz.ToString, PX - 15, PY + 2, pr.Font9B, e)        'fortlaufende Zeilen

                        If flag_Sportfestmodus_Startnummern = True Then pr.Right(Erwerber(DS).intStNr.ToString, PX - 5, PY + 2, pr.Font12B, e)  'StNr drucken

                        Name = Teile(0)
                        ' Names longer than 25 characters switch to the smaller Font8B so they fit
                        ' before the discipline area that starts at PX + 60.
                        If Name.Length > 25 Then
                            .DrawString(Name, pr.Font8B, pr.FColor, PX + 2, PY)    'Name
                        Else
                            .DrawString(Name, pr.Font10B, pr.FColor, PX + 2, PY)   'Name
                        End If

                        ' Only the part before "*" of the following row is used, so DS stays the
                        ' one taken from the surname row.
                        Name = Split(DaGr_Riegen.Item(Spalte, zeile + 1).Value.ToString, "*")(0)
                        If Name.Length > 25 Then
                            .DrawString(Name, pr.Font8, pr.FColor, PX + 2, PY + 4) 'Vorname
                        Else
                            .DrawString(Name, pr.Font10, pr.FColor, PX + 2, PY + 4) 'Vorname
                        End If

                        ' In Sportivationstag mode the disability marker comes from byBehindert
                        ' and BehinderungsKlasse; otherwise the BJS class number byBJS_BehKl is
                        ' looked up in strBehindertenklasse_BJS, and a value of 0 means no marker
                        ' is drawn.
                        If flag_Sportivationstag = True Then
                            If Erwerber(DS).byBehindert > 0 Then
                                .DrawImage(frm_Status.ImageList1.Images(0), 4, PY)
                                .DrawString(Erwerber(DS).BehinderungsKlasse, pr.Font8, pr.FColor, 5, PY + 4)
                            End If
                        ElseIf Erwerber(DS).byBJS_BehKl > 0 Then
                            .DrawImage(frm_Status.ImageList1.Images(0), 5, PY)
                            .DrawString(strBehindertenklasse_BJS(Erwerber(DS).byBJS_BehKl), pr.Font8, pr.FColor, 5, PY + 4)
                        End If

                        If Erwerber(DS).flag_Fotosperre Then
                            ' The image is loaded from the form path for each marked person and
                            ' disposed right after drawing, so the file is not held open between
                            ' rows.
                            Dim ItemImage As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                            Dim RechteckPos As New Rectangle(PX - 5, PY + 1, 6, 6)
                            .DrawImage(ItemImage, RechteckPos)
                            ItemImage.Dispose()
                        End If
                    End If

                    ' Disciplines are laid out left to right 25 units apart starting at x = 60,
                    ' and once x has passed 160 the next one wraps to x = 50 one line (4 units)
                    ' lower. Traced: 60, 85, 110, 135 and 160 fill the first line; the sixth would
                    ' be at 185 and goes to 50 on the second line instead.
                    Dim x As Single = 60
                    Dim y As Single = 0
                    For D = 1 To byAnzahl_MK
                        If strDisziplinMK(D, DS) <> "" Then

                            If x > 160 Then
                                x = 50
                                y = y + 4
                            End If

                            ' In BJS mode a discipline not reported active by
                            ' FuncBJS_Disziplin_aktiviert is skipped without using up a position,
                            ' so the remaining ones close the gap.
                            If DSA.flag_BJS_Modus = True Then '2015-02-23
                                If ClassDSA.FuncBJS_Disziplin_aktiviert(strDisziplinMK(D, DS)) = True Then
                                    .DrawString(strDisziplinMK(D, DS), pr.Font8, pr.FColor, PX + x, PY + y)
                                    x = x + 25
                                End If
                            Else
                                .DrawString(strDisziplinMK(D, DS), pr.Font8, pr.FColor, PX + x, PY + y)
                                x = x + 25
                            End If
                        End If
                    Next D
                    ' Each person takes 8 units of height whatever the number of wrapped
                    ' discipline lines, and fz only counts rows that held a person.
                    pr.LineH(PX + 1, PY + 8, 180, e)
                    fz += 1
                    PY = PY + 8
                End If
            Next zeile
        End With

    End Sub

    ''' <summary>
    ''' PrintPage handler for a DSA squad list with the disciplines sorted into the four group
    ''' columns named in the heading drawn at PY + 6. Like the BJS version it keeps zeile, fz and
    ''' Seite in Static locals across pages. It stops after Anzahl_in_Riege people have been printed
    ''' rather than at the end of the grid rows.
    ''' </summary>
    Public Sub Drucken_DSA_Einzelriege(sender As Object, e As Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, True, False)

        ' fz starts at 0 here and is raised before each number is drawn, so the first person is
        ' again numbered 1. fz also serves as the count compared with Anzahl_in_Riege.
        Static fz As Integer = 0
        Static Seite As Integer = 1
        Static zeile As Integer
        Dim Name As String

        With e.Graphics

            .PageUnit = GraphicsUnit.Millimeter

            .DrawString("Riege:  " & strRiege, pr.Font14B, pr.FColor, 135, PY - 8)
            .DrawString("Riegenführer:", pr.Font12B, pr.FColor, 10, PY - 3)
            .DrawString("Disziplinen", pr.Font10B, pr.FColor, 145, PY + 1)
            .DrawString("Start Nr.", pr.Font9B, pr.FColor, 15, PY + 6)
            .DrawString("Ausdauer              Kraft                     Schnelligkeit         Koordination", pr.Font9B, pr.FColor, 85, PY + 6)

            PY = 30
            ' The loop advances two rows per pass, one by Next and one by the zeile += 1 at the
            ' bottom, because each person occupies a surname row and the first-name row below it.
            For zeile = zeile To Einstellungen.maxRiegenZeilen
                Dim ZeilenVergleich As Integer = 0
                ' PX is put back to 23 on every pass because the group columns below move it to 85
                ' and beyond.
                PX = 23
                ' Once fz has reached Anzahl_in_Riege every person has been drawn; the counters
                ' are reset so the next job starts from the top.
                If fz >= Anzahl_in_Riege Then
                    If Seite > 1 Then .DrawString("Seite: " & Seite, pr.Font12B, pr.FColor, 160, 10)
                    zeile = 0
                    fz = 0      'fz ist der Zähler für die fortlaufende Zeilen beim Druck
                    Seite = 1
                    e.HasMorePages = False
                    Exit For
                End If

                If PY > 270 Then
                    .DrawString("Seite: " & Seite, pr.Font12B, pr.FColor, 160, 10)
                    Seite += 1
                    e.HasMorePages = True
                    Exit For
                End If


                'Wenn 1.row ausgewertet und immer in Spalte 0, dann ist das andere auf die zeile bezogen

                If (DaGr_Riegen.Item(Spalte, zeile).Value IsNot Nothing) AndAlso DaGr_Riegen.Item(Spalte, zeile).Value.ToString.Length > 4 Then
                    ' The IsNot Nothing test before ToString keeps an empty cell from throwing,
                    ' and only values longer than 4 characters count as a person.
                    fz += 1
                    pr.Right(fz.ToString, 12, PY, pr.Font9, e)
                    Name = Split(DaGr_Riegen.Item(Spalte, zeile).Value.ToString, "*")(0)
                    If Name.Length > 25 Then
                        .DrawString(Name, pr.Font8B, pr.FColor, PX + 2, PY)    'Name
                    Else
                        .DrawString(Name, pr.Font10B, pr.FColor, PX + 2, PY)   'Name
                    End If

                    Name = Split(DaGr_Riegen.Item(Spalte, zeile + 1).Value.ToString, "*")(0)
                    If Name.Length > 25 Then
                        .DrawString(Name, pr.Font8, pr.FColor, PX + 2, PY + 4) 'Vorname
                    Else
                        .DrawString(Name, pr.Font10, pr.FColor, PX + 2, PY + 4) 'Vorname
                    End If

                    ' The part after "*" is converted with Convert.ToInt32 and used as the index
                    ' into Erwerber for all the lookups that follow.
                    DS = Convert.ToInt32(Split(DaGr_Riegen.Item(Spalte, zeile).Value.ToString, "*")(1))

                    If Erwerber(DS).byBehindert > 0 Then
                        .DrawImage(frm_Status.ImageList1.Images(0), 4, PY)
                        .DrawString(Erwerber(DS).BehinderungsKlasse, pr.Font8, pr.FColor, 5, PY + 4)
                    End If

                    If Erwerber(DS).flag_Fotosperre = True Then
                        Dim ItemImage As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                        Dim RechteckPos As New Rectangle(PX - 7, PY + 4, 6, 6)
                        .DrawImage(ItemImage, RechteckPos)
                        ItemImage.Dispose()
                    End If

                    If flag_Sportfestmodus_Startnummern = True And Erwerber(DS).intStNr > 0 Then pr.Right(Erwerber(DS).intStNr.ToString, PX, PY, pr.Font10B, e)

                    ClassDSA.Wertedatei_zum_DS_setzen(DS)
                    ' Groups 1 to 4 go into columns starting at PX = 85 and 27 units apart (85,
                    ' 112, 139, 166), matching the headings drawn above. Inside a column each
                    ' discipline sits 2.3 units below the previous one, and zeile_y_merk is reset
                    ' to PY for the next column.
                    PX = 85
                    Dim zeile_y_merk As Single = PY
                    For Gruppe = 1 To 4                                      'Gruppe1  Ausdauer
                        Dim Rest As Integer = 0
                        For index = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                            ' A discipline belongs in the column when byGruppe for this gender
                            ' equals the group, it is not the "durch Verband" entry, and its
                            ' bronze condition for the person's age class is not "x".
                            If byGruppe(Erwerber(DS).byGeschlecht, index) = Gruppe And strSportDisziplin(Erwerber(DS).byGeschlecht, index) <> "durch Verband" Then

                                Dim flag_drucken As Boolean = False

                                If strBedingungBronze(Erwerber(DS).byGeschlecht, index, Erwerber(DS).byAK) <> "x" Then
                                    Select Case Gruppe
                                        Case 1
                                            ' When the group's aktiveDisziplinen file does not
                                            ' exist, every matching discipline is printed. When it
                                            ' does, only names found among entries 0 to 25 of the
                                            ' matching aktiveDisziplinen array are printed. The
                                            ' four cases differ only in the file and array used.
                                            If Not File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_1.txt") Then
                                                flag_drucken = True

                                            Else
                                                For Disziplin = 0 To 25
                                                    If aktiveDisziplinen_1(Disziplin) = strSportDisziplin(Erwerber(DS).byGeschlecht, index) Then flag_drucken = True
                                                Next Disziplin
                                            End If
                                        Case 2
                                            If Not File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_2.txt") Then
                                                flag_drucken = True
                                            Else
                                                For Disziplin = 0 To 25
                                                    If aktiveDisziplinen_2(Disziplin) = strSportDisziplin(Erwerber(DS).byGeschlecht, index) Then flag_drucken = True
                                                Next Disziplin
                                            End If
                                        Case 3
                                            If Not File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_3.txt") Then
                                                flag_drucken = True
                                            Else
                                                For Disziplin = 0 To 25
                                                    If aktiveDisziplinen_3(Disziplin) = strSportDisziplin(Erwerber(DS).byGeschlecht, index) Then flag_drucken = True
                                                Next Disziplin
                                            End If
                                        Case 4
                                            If Not File.Exists(ProgVariablen.PfadDaten & "aktiveDisziplinen_4.txt") Then
                                                flag_drucken = True
                                            Else
                                                For Disziplin = 0 To 25
                                                    If aktiveDisziplinen_4(Disziplin) = strSportDisziplin(Erwerber(DS).byGeschlecht, index) Then flag_drucken = True
                                                Next Disziplin
                                            End If
                                    End Select

                                    If flag_drucken = True Then
                                        ' Rest counts the disciplines printed in this group, and
                                        ' ZeilenVergleich keeps the largest count over all four
                                        ' groups, which sets the row height below.
                                        Rest += 1
                                        If ZeilenVergleich <= Rest Then ZeilenVergleich = Rest

                                        Name = strSportDisziplin(Erwerber(DS).byGeschlecht, index)
                                        ' Names containing "Seil" keep only the text after the
                                        ' first ":", and names containing "Turnen" are cut to at
                                        ' most 14 characters; for a person with a disability, a
                                        ' "Zielwurf" name is set back to the full text.
                                        If strSportDisziplin(Erwerber(DS).byGeschlecht, index).Contains("Seil") Then Name = Split(Name, ":")(1)
                                        If strSportDisziplin(Erwerber(DS).byGeschlecht, index).Contains("Turnen") Then Name = strSportDisziplin(Erwerber(DS).byGeschlecht, index).Substring(0, Math.Min(14, strSportDisziplin(Erwerber(DS).byGeschlecht, index).Length))
                                        If strSportDisziplin(Erwerber(DS).byGeschlecht, index).Contains("Zielwurf") Then
                                            If Erwerber(DS).byBehindert > 0 Then
                                                Name = strSportDisziplin(Erwerber(DS).byGeschlecht, index)
                                            End If
                                        End If
                                        .DrawString(Name, pr.Font8, pr.FColor, PX, zeile_y_merk)
                                        zeile_y_merk = zeile_y_merk + 2.3
                                    End If
                                End If
                            End If
                        Next index
                        PX = PX + 27
                        zeile_y_merk = PY
                    Next Gruppe
                End If
                ' Rows grow by 2.3 for each discipline line beyond four in the tallest group.
                ' Example: six lines give 10 + 2.3 × 2 = 14.6, while up to four lines keep the
                ' base height of 10.
                If ZeilenVergleich >= 4 Then
                    PY = PY + 10 + (2.3 * (ZeilenVergleich - 4))
                Else
                    PY = PY + 10
                End If

                pr.LineH(5, PY, 180, e)

                zeile += 1

            Next zeile
        End With

    End Sub
    Public Sub Drucken_DSA_MK_Einzelriege(sender As Object, e As Printing.PrintPageEventArgs)

    End Sub
    ''' <summary>
    ''' Start Btn_Hilfe_BJS_Click
    ''' Hilfefunktion
    ''' </summary>
    Private Sub btn_Hilfe_BJS_Click(sender As Object, e As EventArgs) Handles btn_Hilfe_BJS.Click
        Hilfe_anzeigen("109")
    End Sub

    ''' <summary>
    ''' The yellow background marks the field being edited and is set back to white in the Leave
    ''' handler.
    ''' </summary>
    Private Sub tb_maxAnzahl_Riege_Enter(sender As Object, e As EventArgs) Handles tb_maxAnzahl_Riege.Enter
        tb_maxAnzahl_Riege.BackColor = Color.Yellow
    End Sub

    Private Sub tb_maxAnzahl_Riege_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_maxAnzahl_Riege.KeyPress
        ' Each typed character is replaced by what FuncCheckEingabeKey returns for the
        ' "alleZahlen" rule before the text box receives it.
        e.KeyChar = ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
    End Sub
    Private Sub tb_maxAnzahl_Riege_Leave(sender As Object, e As EventArgs) Handles tb_maxAnzahl_Riege.Leave
        tb_maxAnzahl_Riege.BackColor = Color.White

        ' The value is stored in Einstellungen and saved on every Leave, whether or not the text
        ' changed.
        Einstellungen.maxRiegen_Teilnehmer = tb_maxAnzahl_Riege.Text
        ClassProgs.Einstellungen_speichern()

    End Sub

    ''' <summary>
    ''' Chooses the matrix print for the active mode. BJS is checked before MK and MK before DSA,
    ''' and each branch exits, so only one kind of job runs per click.
    ''' </summary>
    Private Sub btn_Matrix_drucken_Click(sender As Object, e As EventArgs) Handles btn_Matrix_drucken.Click

        ' If the grid of the active mode has no rows there is nothing to print, and the click is
        ' ignored.
        If DaGr_BJS_Matrix.RowCount = 0 And DSA.flag_BJS_Modus = True Then Exit Sub 'wenn Spalten fehlen tut es nicht
        If DaGr_MK_Matrix.RowCount = 0 And DSA.flag_MK_Modus = True Then Exit Sub 'wenn Spalten fehlen tut es nicht
        If DaGr_DSA_Matrix.RowCount = 0 And DSA.flag_DSA_Modus = True Then Exit Sub 'wenn Spalten fehlen tut es nicht

        ' DruckHandler_löschen runs before any new handler is attached, and Seite starts at 1 for
        ' the first page of the job.
        DruckHandler_löschen()
        Seite = 1
        If DSA.flag_BJS_Modus = True Then
            ' flag_Matrix_drucken_Riegen selects between the plain matrix handler and the squad
            ' matrix handler.
            If flag_Matrix_drucken_Riegen = False Then
                AddHandler PD.PrintPage, AddressOf Drucken_BJS_Matrix
            Else
                AddHandler PD.PrintPage, AddressOf Drucken_BJS_Matrix_Riegen
            End If
            Druck_ausführen_mit_Vorschau("Wettkampfmatrix BJS", True)
            Exit Sub
        End If

        If DSA.flag_MK_Modus = True Then
            AddHandler PD.PrintPage, AddressOf Drucken_MK_Matrix
            Druck_ausführen_mit_Vorschau("Wettkampfmatrix MK", True)
            Exit Sub
        End If

        If DSA.flag_DSA_Modus = True Then

            AddHandler PD.PrintPage, AddressOf Drucken_DSA_Matrix
            Seite = 1
            ' Columns 0 and 1 hold the row label and the sum, so discipline columns start at 2.
            ' Each block of columns is a separate preview and print job. With 40 columns the
            ' blocks run 2-18, 19-35 and 36-39, because the end is capped at the last column.
            For index = 2 To DaGr_DSA_Matrix.ColumnCount - 1 Step 17
                ' Spalte_Beginn and Spalte_Ende are read by Drucken_DSA_Matrix, so they must be
                ' set before each preview call. Seite is not reset between blocks, so page numbers
                ' run on from one block to the next.
                Spalte_Beginn = index
                Spalte_Ende = index + 16
                If Spalte_Ende > DaGr_DSA_Matrix.ColumnCount - 1 Then Spalte_Ende = DaGr_DSA_Matrix.ColumnCount - 1


                Druck_ausführen_mit_Vorschau("Wettkampfmatrix DSA", True)
            Next index
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Sets the document name, the printer chosen in the main menu and the orientation, then opens
    ''' a fresh preview dialog; Format = True gives landscape and False gives portrait.
    ''' </summary>
    Private Sub Druck_ausführen_mit_Vorschau(ByVal DokumentName As String, Format As Boolean)

        With PD

            .DocumentName = DokumentName
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text    'Drucker festlegen

            .DefaultPageSettings.Landscape = False
            If Format = True Then .DefaultPageSettings.Landscape = True

        End With

        ' The old dialog is disposed and replaced so each call gets a dialog bound to the current
        ' document and preview size.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog

        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = PD

            ' Pages go to the printer only if the preview is closed with OK.
            ' Jeder Druckauftrag (Vorschau, Drucken aus der Vorschau) beginnt mit derselben Seite
            Dim SeiteStart As Integer = Seite
            ' The lambda captures the page number current at this call. The preview renders its
            ' pages first, so without this reset a print started by OK would number on from where
            ' the preview stopped. Example: a two-page preview starting at 1 leaves Seite at 3,
            ' and BeginPrint sets it back to 1 for the printer.
            Dim Seite_zurücksetzen As Printing.PrintEventHandler = Sub(s, ev) Seite = SeiteStart
            AddHandler PD.BeginPrint, Seite_zurücksetzen
            If .ShowDialog() = DialogResult.OK Then PD.Print()
            ' Removing the handler after the dialog closes keeps BeginPrint handlers from piling
            ' up on the same document across calls.
            RemoveHandler PD.BeginPrint, Seite_zurücksetzen
        End With
    End Sub


    ''' <summary>
    ''' PrintPage handler for one block of the DSA matrix, columns Spalte_Beginn to Spalte_Ende. It
    ''' draws the title, page number and column headers, then one line for each grid row whose block
    ''' columns add up to more than 0. It asks for another page whenever it stops because the page
    ''' is full.
    ''' </summary>
    Public Sub Drucken_DSA_Matrix(sender As Object, e As Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")
        ClassDSA.DemoDruck(e, True, False)

        ' zeile keeps the next grid row between pages; it is put back to 0 only in the Catch
        ' below, when the job ends.
        Static zeile As Integer

        Dim Rahmen As New Pen(Color.Black, 0.1)

        PY = 22

        With e.Graphics

            .PageUnit = GraphicsUnit.Millimeter

            pr.LineH(xB + 5, 13, 250, e)

            If flag_Matrix_drucken_Riegen = False Then
                .DrawString("Wettkampf-Matrix DSA nach Altersklassen", pr.Font12B, pr.FColor, 15, 14)
                PX = 20
                .DrawString("AK", pr.Font7B, pr.FColor, PX - 17, PY)
            Else
                .DrawString("Wettkampf-Matrix DSA nach Riegen", pr.Font12B, pr.FColor, 15, 14)
                PX = 20
                .DrawString("Riege", pr.Font7B, pr.FColor, PX - 17, PY)
            End If

            .DrawString("Seite " & Seite, pr.Font10, pr.FColor, 230, 14)
            ' Seite is the shared field, so numbering continues across the blocks printed from the
            ' button handler.
            Seite += 1

            pr.LineH(xB + 5, 20, 250, e)

            .DrawString("Su.", pr.Font7B, pr.FColor, PX - 10, PY)

            Dim verschiebung As Single
            ' Column Spalte maps to entry Spalte - 2 of strAktiveDSA_Disziplinen because
            ' discipline columns start at grid column 2. Only entries longer than 3 characters get
            ' a header and a separator line, each 15 units right of the last. With PX = 20 the
            ' first header is centred at 25 and its separator drawn at 32.
            For Spalte As Integer = Spalte_Beginn To Spalte_Ende
                If Len(strAktiveDSA_Disziplinen(Spalte - 2)) > 3 Then
                    pr.Center(DaGr_DSA_Matrix.Columns(Spalte).HeaderText, PX + verschiebung + 5, PY, pr.Font7B, e)
                    pr.LineV(PX + verschiebung + 12, 20, 171, e)
                    verschiebung = verschiebung + 15
                End If
            Next Spalte
            PX = xB
            PY = 30

            ' The loop runs up to RowCount, one past the last row index, so reading row RowCount
            ' throws. That, or an empty first cell, lands in the Catch, which ends the job and
            ' resets zeile.
            For zeile = zeile To DaGr_DSA_Matrix.RowCount
                Dim Summe As Integer = 0
                Try
                    Dim Name As String = DaGr_DSA_Matrix.Item(0, zeile).Value.ToString
                Catch ex As Exception
                    e.HasMorePages = False
                    zeile = 0
                    Exit Sub
                End Try

                ' Exiting without changing zeile leaves this row for the next page, and
                ' HasMorePages is set to True after the loop.
                If PY > 190 Then        ' es sollen maximal die Teilnehmer der größten Gruppe gedruckt weden, die sich vom max zur min Teilnehmerzahl unterscheiden
                    Exit For
                End If

                ' The row sum over the block's columns decides whether the row is printed at all;
                ' cells that cannot be converted to an integer add nothing.
                For Spalte As Integer = Spalte_Beginn To Spalte_Ende
                    If Len(DaGr_DSA_Matrix.Columns(Spalte).HeaderText) > 3 Then
                        Try
                            Summe += Convert.ToInt32(DaGr_DSA_Matrix.Item(Spalte, zeile).Value)
                        Catch ev As Exception
                        End Try
                    End If
                Next Spalte

                If Summe > 0 Then
                    .DrawString(DaGr_DSA_Matrix.Item(0, zeile).Value.ToString, pr.Font9B, pr.FColor, PX - 2, PY + 0.5)
                    pr.Right(DaGr_DSA_Matrix.Item(1, zeile).Value.ToString, PX + 16, PY + 1, pr.Font9B, e)
                    ' Values are placed from PX + 27 in steps of 15, matching the header columns,
                    ' and right-aligned 2 units left of each step; inactive disciplines take no
                    ' space here either.
                    verschiebung = 27
                    For Spalte As Integer = Spalte_Beginn To Spalte_Ende
                        If Len(strAktiveDSA_Disziplinen(Spalte - 2)) > 3 Then
                            Dim strAK As String = DaGr_DSA_Matrix.Columns(Spalte).HeaderText
                            If DaGr_DSA_Matrix.Item(Spalte, zeile).Value <> Nothing Then
                                ' Rows whose label contains "Summe" are printed in the bold font.
                                If DaGr_DSA_Matrix.Item(0, zeile).Value.ToString.Contains("Summe") Then
                                    pr.Right(DaGr_DSA_Matrix.Item(Spalte, zeile).Value.ToString, PX + verschiebung - 2, PY + 0.5, pr.Font9B, e)
                                Else
                                    pr.Right(DaGr_DSA_Matrix.Item(Spalte, zeile).Value.ToString, PX + verschiebung - 2, PY + 0.5, pr.Font9, e)
                                End If
                            End If
                            verschiebung = verschiebung + 15
                        End If
                    Next Spalte

                    pr.LineH(PX + 1, PY, 280, e)
                    ' A second line below the row sets off labels containing "W" or "Summe".
                    If DaGr_DSA_Matrix.Item(0, zeile).Value.ToString.Contains("W") Or DaGr_DSA_Matrix.Item(0, zeile).Value.ToString.Contains("Summe") Then
                        pr.LineH(PX + 1, PY + 5.2, 280, e)
                    End If

                    PY += 5
                End If
            Next zeile

        End With
        ' Every page that reaches this point asks for another one; the job only ends through the
        ' Catch above.
        e.HasMorePages = True

    End Sub
End Class
