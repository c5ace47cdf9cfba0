' Prints a one-page blank group run sheet for one gender and an age band chosen on the print form,
' and saves and loads the shared examiner list as a plain text file. The print handler draws a
' fixed header of entry boxes in millimetres. It then walks the four discipline groups, collecting
' discipline names from the shared gender-indexed arrays, and prints each row with its bronze,
' silver and gold conditions in one column per age class. Examiner data goes through
' `Prüfer_1.txt` with one field per line. `Prüfer_speichern` writes 16 lines per examiner in UTF-8
' and sets the stored file version to 3. `Prüfer_einlesen` uses that version to choose a reader
' that expects 14, 15 or 16 lines per record, fills `Prüfer` from index 0 and sets
' `DSA.maxPrüfer`.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.File
Imports System.Security
Imports System.Text
Imports PdfSharp
Imports PdfSharp.Pdf

Imports DSA13_E1.Start
Imports System.Drawing.Printing

Partial Public Class ClsDSA


#Region "alle Ausdrucke auf einmal"
    '--------------------------------------------------------------------
    'Alle Ausrucke auf einmal Blanko
    '--------------------------------------------------------------------
    Sub Laufzettel_Sammel_Blanko_drucken(sender As Object, e As PrintPageEventArgs)
        ClassDSA.Drucken_Kopf(e, 8, 0, "", "")
        DemoDruck(e, True, True)
        ' The bounds are Bytes and are set only by the radio buttons below. If none of them is
        ' checked, `xVon` and `xBis` both stay 0, so one column with `strAK(0)` is printed and the
        ' gender label has no age range.
        Dim A, xVon, xBis As Byte
        Dim strGesamt As String = ""
        Dim strGruppe As String = ""
        Dim flag_nextpage As Boolean
        Dim rahmen As New Pen(Color.Black, 0.5)
        Dim row As Single = 0
        Dim rahmen01 As New Pen(Color.Black, 0.1)

        '---------------------------------------------
        '--- prüfen, ob es sich um Frauen handelt ----
        '---------------------------------------------
        xGS = 0
        ' `xGS` is 0 for the women's sheet and 1 when the men's radio button is checked. It is the
        ' first index into every discipline array used below and into `strVersionWertedateien`.
        If frm_Ausdrucke.rdb_Laufzettel_M.Checked = True Then xGS = 1

        '---------------------------------------------------
        '--- Sammellaufzettel Kopfziele für Anwesenheit ----
        '---------------------------------------------------
        PX = 10
        Dim g As Graphics = e.Graphics
        ' From here on, every coordinate passed to `g` and `e.Graphics` is in millimetres. `PX`
        ' and `PY` are shared fields that serve as the drawing cursor and are reset several times
        ' in this method.
        g.PageUnit = GraphicsUnit.Millimeter
        PY = 10

        '------------------------------------------------
        '--- Laufzettel-Daten in die Zellen schreiben ---
        '------------------------------------------------
        Dim DrawFont5 As New Font("Comics Sans MS", 8, FontStyle.Bold)
        Dim format1 As New StringFormat()
        ' Vertical text runs down the left margin. The three data-protection lines sit side by
        ' side at x 6, 3 and 0, starting at y 56 or 57.
        format1.FormatFlags = StringFormatFlags.DirectionVertical

        e.Graphics.DrawString("Die auf diesem Laufzettel erfasste Person wurde darauf hingewiesen, dass die personenbezogenen Daten zur Abrechnung, für Mitteilungen bezüglich des Deutschen Sportabzeichens", pr.Font8, pr.FColor, 6, 56, format1)
        e.Graphics.DrawString("und zu statistischen Zwecken in automatisierten Verfahren (Datenverarbeitung) vom DOSB bzw. den Landessportbünden und ihren Unterorganisationen verarbeitet werden.", pr.Font8, pr.FColor, 3, 56, format1)
        e.Graphics.DrawString("Eine Weitergabe der Daten an Dritte ist ausgeschlossen", pr.Font8B, pr.FColor, 0, 57, format1)

        '-------------------------------------------------------------
        '--- Ausdruck Text für Laufzettel oben
        '-------------------------------------------------------------
        If frm_Dateneingabe.chk_Text_auf_Laufzettel.Checked Then
            ' The optional custom text goes 4 mm above the first box, at x 9 and y 6.
            g.DrawString(Kundendaten.strTextaufLaufzettel, pr.Font10, pr.FColor, PX - 1, PY - 4)
        End If

        ' The header grid has three columns of 8 mm high boxes at x 10, 80 and 133, starting at y
        ' 10. Labels are placed relative to `PX` and `PY`, but the boxes use absolute coordinates,
        ' so changing `PY` before this block moves the labels without moving the boxes.
        g.DrawString("Nachname:", pr.Font8B, pr.FColor, PX + 1, PY)
        e.Graphics.DrawRectangle(rahmen, PX, 10, 70, 8)

        g.DrawString("PLZ Ort:", pr.Font8B, pr.FColor, PX + 1, PY + 8)
        e.Graphics.DrawRectangle(rahmen, PX, 18, 70, 8)

        g.DrawString("Sparte:", pr.Font8B, pr.FColor, PX + 1, PY + 16)
        e.Graphics.DrawRectangle(rahmen, PX, 26, 70, 8)

        g.DrawString("Schwimmnachweis vom:", pr.Font8B, pr.FColor, PX + 1, PY + 24)
        e.Graphics.DrawRectangle(rahmen, 10, 34, 39, 8)

        g.DrawString("bisher DSA´s erfüllt", pr.Font8B, pr.FColor, PX + 1, PY + 32)
        e.Graphics.DrawRectangle(rahmen, 10, 42, 39, 8)

        g.DrawString("Vorname:", pr.Font8B, pr.FColor, PX + 71, PY)
        e.Graphics.DrawRectangle(rahmen, PX + 70, 10, 53, 8)

        g.DrawString("Straße:", pr.Font8B, pr.FColor, PX + 71, PY + 8)
        e.Graphics.DrawRectangle(rahmen, PX + 70, 18, 53, 8)

        g.DrawString("Gruppe1:", pr.Font8B, pr.FColor, PX + 71, PY + 16)
        e.Graphics.DrawRectangle(rahmen, PX + 70, 26, 53, 8)

        ' "Gruppe2" is printed at y 31, in the lower half of the Gruppe1 box (y 26 to 34), and
        ' gets no box of its own.
        g.DrawString("Gruppe2:", pr.Font8B, pr.FColor, PX + 71, PY + 21)

        g.DrawString("Geburtsdatum:", pr.Font8B, pr.FColor, PX + 124, PY)
        e.Graphics.DrawRectangle(rahmen, PX + 123, 10, 44, 8)

        g.DrawString("Telefon:", pr.Font8B, pr.FColor, PX + 124, PY + 8)
        e.Graphics.DrawRectangle(rahmen, PX + 123, 18, 44, 8)

        g.DrawString("E-Mail:", pr.Font8B, pr.FColor, PX + 124, PY + 16)
        e.Graphics.DrawRectangle(rahmen, PX + 123, 26, 44, 8)

        g.DrawString("Schwimmnachweis bis:", pr.Font8B, pr.FColor, PX + 124, PY + 24)
        e.Graphics.DrawRectangle(rahmen, PX + 123, 34, 44, 8)

        g.DrawString("Schwimmnachweis Art:", pr.Font8B, pr.FColor, PX + 40, 34)
        e.Graphics.DrawRectangle(rahmen, 49, 34, 84, 8)

        g.DrawString("letztmalig:", pr.Font8B, pr.FColor, PX + 41, 42)
        e.Graphics.DrawRectangle(rahmen, 49, 42, 20, 8)

        e.Graphics.DrawRectangle(rahmen, 69, 42, 108, 8)

        ' The right-hand strip from x 170 to 210 has only horizontal write-in lines at y 26, 34,
        ' 42 and 50, with the labels just above each line.
        pr.LineH(170, 26, 210, e)
        g.DrawString("Datensatz Nr:", pr.Font8B, pr.FColor, PX + 167, PY + 16)

        pr.LineH(170, 34, 210, e)
        g.DrawString("DOSB-ID:", pr.Font8B, pr.FColor, PX + 167, PY + 24)

        pr.LineH(170, 42, 210, e)
        g.DrawString("PK-intern:", pr.Font8B, pr.FColor, PX + 167, PY + 32)

        pr.LineH(170, 50, 210, e)

        ' `PY` is reset to 18 for the next items: the vertical "bitte ausfüllen" at x 4, y 10; the
        ' medal choice line at y 46; and the gender and age label at y 20.
        PY = 18
        e.Graphics.DrawString("bitte ausfüllen", pr.Font12B, pr.FColor, PX - 6, PY - 8, format1)

        g.DrawString("in Bronze (    )   Silber (     )   Gold  (     )", pr.Font8B, pr.FColor, PX + 61, PY + 28)

        Dim Sparte As String = ""
        ' Each radio button selects three consecutive age-class indices and the text for their age
        ' range. For example, the third button gives columns 7, 8 and 9 and the text "18 - 29".
        If frm_Ausdrucke.rdb_Sammellaufzettel_1.Checked Then
            xVon = 1
            xBis = 3
            Sparte = "6 - 11"
        ElseIf frm_Ausdrucke.rdb_Sammellaufzettel_2.Checked Then
            xVon = 4
            xBis = 6
            Sparte = "12 - 17"
        ElseIf frm_Ausdrucke.rdb_Sammellaufzettel_3.Checked Then
            xVon = 7
            xBis = 9
            Sparte = "18 - 29"
        ElseIf frm_Ausdrucke.rdb_Sammellaufzettel_4.Checked Then
            xVon = 10
            xBis = 12
            Sparte = "30 - 44"
        ElseIf frm_Ausdrucke.rdb_Sammellaufzettel_5.Checked Then
            xVon = 13
            xBis = 15
            Sparte = "45 - 59"
        ElseIf frm_Ausdrucke.rdb_Sammellaufzettel_6.Checked Then
            xVon = 16
            xBis = 18
            Sparte = "60 - 74"
        ElseIf frm_Ausdrucke.rdb_Sammellaufzettel_7.Checked Then
            xVon = 19
            xBis = 21
            Sparte = "75 - 89"
        End If

        If xGS = 0 Then
            strGesamt = "W " & Sparte
        Else
            strGesamt = "M " & Sparte
        End If
        g.DrawString(strGesamt, pr.Font14B, pr.FColor, PX + 168, PY + 2)

        ' The age-class headings start at x 77 and step 23 mm per column (77, 100, 123) at y 51.
        ' `PY` = 52 is the top of the discipline table.
        Dim PX3 As Single = PX + 67
        PY = 52

        '-------------------------------------------------------
        '--- Sparten-Kopf setzen -------------------------------
        '-------------------------------------------------------
        For A = xVon To xBis
            g.DrawString(strAK(A), pr.Font12B, pr.FColor, PX3, PY - 1)
            PX3 += 23
        Next A

        Dim listDisziplinen As New List(Of String)

        '---------------------------------------------------------------
        '--- alle Disziplinen anhand der Startgruppe einlesen ----------
        '---------------------------------------------------------------
        ' Zuordnung zu den Gruppen
        ' Ausdauer      (1)
        ' Kraft         (2)
        ' Schnelligkeit (3)
        ' Koordination  (4)
        Dim intGruppe As Integer = 1
        ' Groups 1, 3 and 4 are collected only when `flag_nur_erwLK_drucken` is off. Group 2
        ' collects either only names containing "erw.LK" (flag on) or only names without it (flag
        ' off). With the flag on, groups 1, 3 and 4 still print their heading and an empty frame.
        For intGruppe = 1 To 4
            listDisziplinen.Clear()
            If flag_nextpage = False Then
                Select Case intGruppe
                    Case 1
                        strGruppe = "Grp. 1   Ausdauer"
                        If flag_nur_erwLK_drucken = False Then
                            For A = xVon To xBis
                                For intzähler = 0 To maxDisziplinen(xGS)
                                    ' A discipline is taken when it belongs to the current group,
                                    ' is not "durch Verband", and its bronze value for age class
                                    ' `A` is not "x". Because every age class in the band is
                                    ' checked, a name can be added up to three times.
                                    If byGruppe(xGS, intzähler) = intGruppe And strSportDisziplin(xGS, intzähler) <> "durch Verband" Then
                                        If strBedingungBronze(xGS, intzähler, A) <> "x" Then
                                            listDisziplinen.Add(strSportDisziplin(xGS, intzähler))
                                        End If
                                    End If
                                Next
                            Next A
                        End If
                    Case 2
                        strGruppe = "Grp. 2   Kraft"
                        For A = xVon To xBis
                            For intzähler = 0 To maxDisziplinen(xGS)
                                If byGruppe(xGS, intzähler) = intGruppe And strSportDisziplin(xGS, intzähler) <> "durch Verband" Then
                                    If strBedingungBronze(xGS, intzähler, A) <> "x" Then
                                        If flag_nur_erwLK_drucken = True Then
                                            If strSportDisziplin(xGS, intzähler).Contains("erw.LK") Then
                                                listDisziplinen.Add(strSportDisziplin(xGS, intzähler))
                                            End If
                                        Else
                                            If strSportDisziplin(xGS, intzähler).Contains("erw.LK") = False Then
                                                listDisziplinen.Add(strSportDisziplin(xGS, intzähler))
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        Next A
                    Case 3
                        strGruppe = "Grp. 3   Schnelligkeit"
                        If flag_nur_erwLK_drucken = False Then
                            For A = xVon To xBis
                                For intzähler = 0 To maxDisziplinen(xGS)
                                    If byGruppe(xGS, intzähler) = intGruppe And strSportDisziplin(xGS, intzähler) <> "durch Verband" Then
                                        If strBedingungBronze(xGS, intzähler, A) <> "x" Then
                                            listDisziplinen.Add(strSportDisziplin(xGS, intzähler))
                                        End If
                                    End If
                                Next
                            Next A
                        End If
                    Case 4
                        strGruppe = "Grp. 4   Koordination"
                        If flag_nur_erwLK_drucken = False Then
                            For A = xVon To xBis
                                For intzähler = 0 To maxDisziplinen(xGS)
                                    If byGruppe(xGS, intzähler) = intGruppe And strSportDisziplin(xGS, intzähler) <> "durch Verband" Then
                                        If strBedingungBronze(xGS, intzähler, A) <> "x" Then
                                            listDisziplinen.Add(strSportDisziplin(xGS, intzähler))
                                        End If
                                    End If
                                Next
                            Next A
                        End If
                End Select
                ' `row` holds the top of this group's frame. The heading is drawn at `PY`, and the
                ' discipline rows begin 4 mm lower.
                row = PY + 4
                g.DrawString(strGruppe, pr.Font10B, pr.FColor, PX, PY)

                ' The column headings start at x 142, to the right of the double line at x 137
                ' that is drawn after the table.
                g.DrawString("Leistung              Datum       Prüfer        Pkte.", pr.Font8B, pr.FColor, PX + 132, PY)

            End If

            ' Duplicates come from collecting once per age class. After removing them, the list is
            ' sorted so that rows print alphabetically within the group.
            listDisziplinen = ClassProgs.DeleteDoublicates(listDisziplinen)
            listDisziplinen.Sort()
            For Each Disziplin As String In listDisziplinen
                PX3 = PX + 60
                g.DrawString(Disziplin, pr.Font9, pr.FColor, PX, PY + 4)
                ' A non-Turnen row has three sub-lines at `PY` +4, +7 and +10, labelled B, S and
                ' G, right-aligned at x 70.
                If Disziplin.Contains("Turnen") = False Then
                    pr.Right("B", PX3, PY + 4, pr.Font8, e)
                    pr.Right("S", PX3, PY + 7, pr.Font8, e)
                    pr.Right("G", PX3, PY + 10, pr.Font8, e)
                End If

                ' For each age-class column, the first array entry with this name and a bronze
                ' value other than "x" supplies the three values. `Exit For` stops after that
                ' first match. If there is no match, the column stays blank. The columns start at
                ' x 71, 94 and 117.
                For A = xVon To xBis
                    For intzähler = 0 To maxDisziplinen(xGS)
                        If Disziplin = strSportDisziplin(xGS, intzähler) And strBedingungBronze(xGS, intzähler, A) <> "x" Then
                            If Disziplin.Contains("Turnen") = False Then
                                g.DrawString(strBedingungBronze(xGS, intzähler, A), pr.Font8, pr.FColor, PX3 + 1, PY + 4)
                                g.DrawString(strBedingungSilber(xGS, intzähler, A), pr.Font8, pr.FColor, PX3 + 1, PY + 7)
                                g.DrawString(strBedingungGold(xGS, intzähler, A), pr.Font8, pr.FColor, PX3 + 1, PY + 10)
                            Else
                                ' Turnen rows get the same fixed points text in every column that
                                ' has a match, instead of per-class conditions.
                                g.DrawString("B 1  S 2   G 3", pr.Font8, pr.FColor, PX3, PY + 5)
                            End If
                            Exit For
                        End If
                    Next
                    PX3 += 23
                Next A
                ' Row heights are 9 mm for B/S/G rows and 5 mm for single-line Turnen rows. The
                ' separator below is drawn 4 mm under the new `PY`.
                If Disziplin.Contains("Turnen") = False Then
                    PY += 9
                Else
                    PY += 5
                End If
                pr.LineH(10, PY + 4, 193, e)
            Next Disziplin
            flag_nextpage = False
            ' The frame encloses the heading and all rows. Worked example: a group starting at
            ' `PY` 52 gives `row` 56. Two B/S/G rows bring `PY` to 70, so the rectangle runs from
            ' y 56 with height 18 and ends at y 74, on the last separator line.
            e.Graphics.DrawRectangle(rahmen, PX, row, 183, PY - row + 4)
            PY += 2
            ' Each following group starts 5 mm below the previous one. Its own `row` is set again
            ' at the top of the loop.
            row = CInt(PY)
            PY += 3
        Next intGruppe

        ' The column dividers are drawn only after all groups, because the table's bottom (`PY`)
        ' is known only now. The dividers sit at x 70, 93 and 116, left of each condition column.
        PX3 = PX + 60
        For A = xVon To xBis
            pr.LineV(PX3, 55, PY - 56, e)
            PX3 += 23
        Next A

        ' A double line at x 137 and 138 separates the condition columns from the area for
        ' performance, date, examiner and points.
        PX3 = PX + 127
        pr.LineV(PX3, 53, PY - 54, e)
        pr.LineV(PX3 + 1, 53, PY - 54, e)

        g.DrawString("Aus jeder Gruppe ist mindestens eine Disziplin zu erfüllen", pr.Font8, pr.FColor, PX, PY - 1)
        g.DrawString("4-7 P. Bronze  8-10 P. Silber  11-12 P. Gold", pr.Font8B, pr.FColor, PX + 90, PY)

        ' The footer names the value files in use for the selected gender.
        g.DrawString(strVersionWertedateien(xGS), pr.Font8, pr.FColor, PX, PY + 2)

        g.DrawString("Summe:", pr.Font10B, pr.FColor, PX + 160, PY - 1)
        ' Only one page is ever produced. Rows that run past the page bottom are not continued on
        ' a further page.
        e.HasMorePages = False
        g = Nothing
    End Sub
#End Region

#Region "Prüfer speichern und einlesen"

    ''' <summary>
    ''' Nothing is written during a first installation. `Ziel` is joined directly to the file name,
    ''' so it must end with a path separator. The file is overwritten, not appended to.
    ''' </summary>
    Sub Prüfer_speichern(ByVal Ziel As String)
        If flag_erstInstallation Then Exit Sub
        Try
            Dim I As Integer
            Dim objWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Ziel & "Prüfer_1.txt", False, System.Text.Encoding.UTF8)
            For I = 0 To DSA.maxPrüfer
                ' An examiner whose name is "löschen" is left out, so marking an entry that way
                ' removes it from the file on the next save.
                If Prüfer(I).Name <> "löschen" Then
                    objWriter.WriteLine(Prüfer(I).Name)               'Name
                    objWriter.WriteLine(Prüfer(I).Lizenz)             'Lizenz
                    objWriter.WriteLine(Prüfer(I).Kürzel)             'Kürzel
                    objWriter.WriteLine(Prüfer(I).gültig_bis)         'gültig bis
                    objWriter.WriteLine(Prüfer(I).Prüfer_seit)        'Prüfer seit
                    objWriter.WriteLine(Prüfer(I).Telefon)            'Telefonnummer
                    objWriter.WriteLine(Prüfer(I).EMail)              'E-Mail Prüfer
                    objWriter.WriteLine(Prüfer(I).Verein)             'Verein
                    objWriter.WriteLine(Prüfer(I).Bemerkung)          'Bemerkung
                    objWriter.WriteLine(Prüfer(I).flag_LA)            'Lizenz Leichtathletik
                    objWriter.WriteLine(Prüfer(I).flag_TU)            'Lizenz Turnen
                    objWriter.WriteLine(Prüfer(I).flag_SW)            'Lizenz Schwimmen
                    objWriter.WriteLine(Prüfer(I).flag_RAD)           'Lizenz Radfahren
                    objWriter.WriteLine(Prüfer(I).flag_BEH)           'Lizenz Behinderten
                    objWriter.WriteLine(Prüfer(I).flag_BJS)           'Lizenz Bundesjugendspiele
                    ' The order of these 16 lines must match `Prüfer_einlesen_4` field for field.
                    ' If the order changes here, every later field is read into the wrong member.
                    objWriter.WriteLine(Prüfer(I).flag_BLSV)          'Lizenz BLSV
                End If
            Next I
            objWriter.Close()
            objWriter = Nothing
            ' The version becomes 3 and the settings are saved only after a successful write.
            ' `Prüfer_einlesen` checks this value to decide whether to re-read with the current
            ' reader.
            Einstellungen.intVersionPrüfer = 3
            ClassProgs.Einstellungen_speichern()

        Catch ex As Exception
            ' Errors are not passed on. They appear in a message box with the stack trace, and the
            ' stored version is left unchanged.
            Dim strerror = ex.Message & vbNewLine & vbNewLine &
            "Source: " & ex.StackTrace
            Beep()
            MsgBox(strerror, vbCritical, "Fehler bei Prüfer speichern...")
        End Try
    End Sub

    Sub Prüfer_einlesen(source As String)
        If flag_erstInstallation Then Exit Sub
        ' The stored file version selects the reader. Versions 0 to 2 are read with the older
        ' layout and then written back by Prüfer_speichern, which sets the version to 3. Only
        ' then does the recursive call read with Prüfer_einlesen_4 and go no deeper; if saving
        ' fails, the examiners read with the older layout stay in use.
        Select Case Einstellungen.intVersionPrüfer
            ' A version value outside 0 to 3 matches no case, so nothing is loaded and
            ' `DSA.maxPrüfer` keeps its previous value.
            Case Is = 0
                Prüfer_einlesen_0(source)
                Prüfer_speichern(source)
                If Einstellungen.intVersionPrüfer = 3 Then Prüfer_einlesen(source)
            Case Is = 1
                ' Stored version 1 is read by `Prüfer_einlesen_2` (14 lines per record), and
                ' version 2 by `Prüfer_einlesen_3` (15 lines per record).
                Prüfer_einlesen_2(source)
                Prüfer_speichern(source)
                If Einstellungen.intVersionPrüfer = 3 Then Prüfer_einlesen(source)
            Case Is = 2
                Prüfer_einlesen_3(source)
                Prüfer_speichern(source)
                If Einstellungen.intVersionPrüfer = 3 Then Prüfer_einlesen(source)
            Case Is = 3
                Prüfer_einlesen_4(source)

        End Select
    End Sub
    Sub Prüfer_einlesen_0(ByVal Ziel As String)

    End Sub
    Sub Prüfer_einlesen_1(ByVal Ziel As String)

    End Sub
    ''' <summary>
    ''' This reader uses the system default encoding and 14 lines per record. `flag_BJS` and
    ''' `flag_BLSV` are not read, so those members keep whatever the array already held. At the end
    ''' of the stream `ReadLine` returns `Nothing`, so fields of a truncated last record become
    ''' `Nothing`.
    ''' </summary>
    Sub Prüfer_einlesen_2(ByVal Ziel As String)
        Dim I As Integer
        If System.IO.File.Exists(Ziel & "Prüfer_1.txt") Then
            Dim objReader As System.IO.StreamReader =
            My.Computer.FileSystem.OpenTextFileReader(Ziel &
                                        "Prüfer_1.txt",
                                System.Text.Encoding.Default)
            With objReader
                I = 0
                While Not objReader.EndOfStream
                    Prüfer(I).Name = .ReadLine
                    Prüfer(I).Lizenz = .ReadLine
                    ' The short code is upper-cased because it forms part of the signature file
                    ' names built below.
                    Prüfer(I).Kürzel = UCase(.ReadLine)
                    Prüfer(I).gültig_bis = .ReadLine
                    Prüfer(I).Prüfer_seit = .ReadLine
                    Prüfer(I).Telefon = .ReadLine
                    Prüfer(I).EMail = .ReadLine
                    Prüfer(I).Verein = .ReadLine
                    Prüfer(I).Bemerkung = .ReadLine
                    Prüfer(I).flag_LA = .ReadLine
                    Prüfer(I).flag_TU = .ReadLine
                    Prüfer(I).flag_SW = .ReadLine
                    Prüfer(I).flag_RAD = .ReadLine
                    Prüfer(I).flag_BEH = .ReadLine
                    I = I + 1
                End While
                .Close()
                ' `maxPrüfer` is the last filled index, so an empty file gives -1, the same as a
                ' missing file.
                DSA.maxPrüfer = I - 1
                ' Signature files are looked up in `ProgVariablen.PfadDaten`, not in `Ziel`. For
                ' each examiner with a `.dat` file named after the short code, that path and a
                ' `.tif` path with the same base name are passed to
                ' `ClassDSA.Dateien_entschlüsseln`.
                For I = 0 To DSA.maxPrüfer
                    If System.IO.File.Exists(ProgVariablen.PfadDaten &
                                             "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".dat") = True Then
                        ClassDSA.Dateien_entschlüsseln(ProgVariablen.PfadDaten &
                                            "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".dat",
                                            ProgVariablen.PfadDaten &
                                            "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".tif")
                    End If
                Next I
            End With
        Else
            ' A missing file clears the list and warns the user, except during a first
            ' installation.
            DSA.maxPrüfer = -1
            If flag_erstInstallation = False Then
                Beep()
                MsgBox("Die Datei mit den Prüfer ist nicht/noch nicht vorhanden." & lf2 &
           "Bitte geben Sie einen Prüfer ein.", vbCritical, "Fehler bei Prüfer einlesen...")
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is the same as `Prüfer_einlesen_2`, but with 15 lines per record. It adds `flag_BJS`
    ''' and still reads in the system default encoding. `flag_BLSV` is left as it was.
    ''' </summary>
    Sub Prüfer_einlesen_3(ByVal Ziel As String)
        Dim I As Integer
        If System.IO.File.Exists(Ziel & "Prüfer_1.txt") Then
            Dim objReader As System.IO.StreamReader =
            My.Computer.FileSystem.OpenTextFileReader(Ziel &
                                        "Prüfer_1.txt",
                                System.Text.Encoding.Default)
            With objReader
                I = 0
                While Not objReader.EndOfStream
                    Prüfer(I).Name = .ReadLine
                    Prüfer(I).Lizenz = .ReadLine
                    ' Upper-casing keeps signature file names consistent, whatever case the short
                    ' code was stored in.
                    Prüfer(I).Kürzel = UCase(.ReadLine)
                    Prüfer(I).gültig_bis = .ReadLine
                    Prüfer(I).Prüfer_seit = .ReadLine
                    Prüfer(I).Telefon = .ReadLine
                    Prüfer(I).EMail = .ReadLine
                    Prüfer(I).Verein = .ReadLine
                    Prüfer(I).Bemerkung = .ReadLine
                    Prüfer(I).flag_LA = .ReadLine
                    Prüfer(I).flag_TU = .ReadLine
                    Prüfer(I).flag_SW = .ReadLine
                    Prüfer(I).flag_RAD = .ReadLine
                    Prüfer(I).flag_BEH = .ReadLine
                    Prüfer(I).flag_BJS = .ReadLine
                    I = I + 1
                End While
                .Close()
                ' An empty file gives -1 here as well.
                DSA.maxPrüfer = I - 1
                For I = 0 To DSA.maxPrüfer
                    If System.IO.File.Exists(ProgVariablen.PfadDaten &
                                             "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".dat") = True Then
                        ClassDSA.Dateien_entschlüsseln(ProgVariablen.PfadDaten &
                                            "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".dat",
                                            ProgVariablen.PfadDaten &
                                            "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".tif")
                    End If
                Next I
            End With
        Else
            DSA.maxPrüfer = -1
            If flag_erstInstallation = False Then
                Beep()
                MsgBox("Die Datei mit den Prüfer ist nicht/noch nicht vorhanden." & lf2 &
                       "Bitte geben Sie einen Prüfer ein.", vbCritical, "Fehler bei Prüfer einlesen...")
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is the current reader. It takes 16 lines per record in UTF-8, exactly the layout and
    ''' encoding that `Prüfer_speichern` writes.
    ''' </summary>
    Sub Prüfer_einlesen_4(ByVal Ziel As String)
        Dim I As Integer
        If System.IO.File.Exists(Ziel & "Prüfer_1.txt") Then
            Dim objReader As StreamReader =
            My.Computer.FileSystem.OpenTextFileReader(Ziel &
                                        "Prüfer_1.txt",
                                System.Text.Encoding.UTF8)
            With objReader
                I = 0
                While Not objReader.EndOfStream
                    Prüfer(I).Name = .ReadLine
                    Prüfer(I).Lizenz = .ReadLine
                    ' The short code is upper-cased here as in the older readers, so the signature
                    ' file names match.
                    Prüfer(I).Kürzel = UCase(.ReadLine)
                    Prüfer(I).gültig_bis = .ReadLine
                    Prüfer(I).Prüfer_seit = .ReadLine
                    Prüfer(I).Telefon = .ReadLine
                    Prüfer(I).EMail = .ReadLine
                    Prüfer(I).Verein = .ReadLine
                    Prüfer(I).Bemerkung = .ReadLine
                    Prüfer(I).flag_LA = .ReadLine
                    Prüfer(I).flag_TU = .ReadLine
                    Prüfer(I).flag_SW = .ReadLine
                    Prüfer(I).flag_RAD = .ReadLine
                    Prüfer(I).flag_BEH = .ReadLine
                    Prüfer(I).flag_BJS = .ReadLine
                    Prüfer(I).flag_BLSV = .ReadLine
                    I = I + 1
                End While
                .Close()
                ' The count of records read, minus one, becomes the last valid index that
                ' `Prüfer_speichern` and other code loop up to.
                DSA.maxPrüfer = I - 1
                For I = 0 To DSA.maxPrüfer
                    If System.IO.File.Exists(ProgVariablen.PfadDaten &
                                             "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".dat") = True Then
                        ' As in the older readers, signature files come from the data path, and a
                        ' `.dat` file is converted to a `.tif` file with the same base name.
                        ClassDSA.Dateien_entschlüsseln(ProgVariablen.PfadDaten &
                                            "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".dat",
                                            ProgVariablen.PfadDaten &
                                            "Prüfer_Unterschrift_" & Prüfer(I).Kürzel & ".tif")
                    End If
                Next I
            End With
        Else
            ' When the file is missing, `maxPrüfer` -1 makes loops such as the one in
            ' `Prüfer_speichern` run zero times.
            DSA.maxPrüfer = -1
            If flag_erstInstallation = False Then
                Beep()
                MsgBox("Die Datei mit den Prüfer ist nicht/noch nicht vorhanden." & lf2 &
           "Bitte geben Sie einen Prüfer ein.", vbCritical, "Fehler bei Prüfer einlesen...")
            End If
        End If
    End Sub
#End Region


End Class
