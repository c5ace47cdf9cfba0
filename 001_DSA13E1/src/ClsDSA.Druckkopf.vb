' Draws the page header for every printed list onto a PrintPageEventArgs page, working in
' millimetres. The first page (Seite = 0) gets a title block: creation date and time, an optional
' customer logo, a mode-dependent heading with the year, and the organisation name. Every page
' then gets the column captions for the list selected by the Liste number. The method reads and
' rewrites the shared fields PX and PY. Each list branch usually ends by leaving PY at the
' vertical position where the caller's row drawing should begin, and some branches also leave PX
' moved. All drawing goes either straight through e.Graphics or through the pr helper.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class ClsDSA

  ''' <summary>
  ''' erstellt das Druckbild für den Kopf für alle Ausdrucke
  ''' </summary>
  ''' <param name="e">e</param>
  ''' <param name="Liste">Listenart</param>
  ''' <param name="Seite">Seite</param>
  ''' <param name="Filter">Filter</param>
  ''' <param name="Zusatz">Zusatzbezeichnung bei Ausdrucken</param>
  Public Sub Drucken_Kopf(ByVal e As PrintPageEventArgs, ByVal Liste As Byte, ByVal Seite As Integer, ByVal Filter As String, ByVal Zusatz As String)

    ' PX and PY are not local, so their values outlive this call. They are reset to a left margin
    ' of 10 mm and a top of 1 mm here. Later pages skip the title block, so the list branches see
    ' PY = 1 on them unless they set PY themselves.
    PX = 10
    PY = 1
    ' Position is the left x of the logo area. It is only assigned inside the first-page branch,
    ' which is also the only place the logo is drawn.
    Dim Position As Single

    ' The group prefix is only added while the print dialog form is visible, and only for mode
    ' values 0 to 3; any other mode leaves Filter as passed in. Filter is ByVal, so the prefix
    ' only affects this call. With a prefix added, Filter is never empty afterwards, which matters
    ' for list 18 below.
    If frm_Ausdrucke.Visible Then
      Select Case byFilterModus_Gruppe
        Case 0 : Filter = "Sparten " + Filter
        Case 1 : Filter = "Gruppe 1 " + Filter
        Case 2 : Filter = "Gruppe 2 " + Filter
        Case 3 : Filter = "Riege " + Filter
      End Select
    End If

    ' All coordinates inside this With block are millimetres, because PageUnit is switched before
    ' anything is drawn.
    With e.Graphics

      .PageUnit = GraphicsUnit.Millimeter 'Festlegen der Maßeinheit (cm, Inch,...) 
      ' The title block (date, logo, heading, organisation) is drawn only on the first page; later
      ' pages start directly with the list header.
      If Seite = 0 Then
        ' Portrait and landscape place the "erstellt" block and the logo at different x positions:
        ' logo area at 180 mm in portrait and 265 mm in landscape.
        If Not e.PageSettings.Landscape Then
          Position = 180
          .DrawString("erstellt:", pr.Font8, Brushes.Black, 162, PY + 2)
          ' pr.Right is given x = 177, so the date appears to end at that x rather than start
          ' there. The time below it uses format H:mm, for example 9:05 or 17:30, with no leading
          ' zero on the hour.
          pr.Right(strDatum_für_Ausdrucke, 177, PY + 5, pr.Font8, e)
          pr.Right(DateTime.Now.ToString("H:mm"), 177, PY + 9, pr.Font6, e)
        Else
          Position = 265
          .DrawString("erstellt:", pr.Font8, Brushes.Black, 230, PY + 2)
          pr.Right(strDatum_für_Ausdrucke, 235, PY + 5, pr.Font8, e)
          ' In landscape the time line sits only 1 mm below the date (PY + 6) instead of 4 mm as
          ' in portrait (PY + 9).
          pr.Right(DateTime.Now.ToString("H:mm"), 242, PY + 6, pr.Font6, e)
        End If

        ' bei eigenem Logo wird es hier eingefügt
        If flag_Logo_Kunde Then
          ' A square logo is drawn 18 x 18 mm, shifted 2 mm right and starting at the top edge.
          ' Otherwise the logo is drawn 24 x 14 mm starting 2 mm down. Both boxes span the same 0
          ' to 18 mm band vertically.
          If Einstellungen.flag_Logo_Quadrat Then
            .DrawImage(frm_Hauptmenü.picBox_Logo_Kunde.Image, Position + 2, 0, 18, 18)
          Else
            .DrawImage(frm_Hauptmenü.picBox_Logo_Kunde.Image, Position, 2, 24, 14)
          End If
        End If

        ' überschrift_Teil1 feeds the heading of list 8 and überschrift2 feeds the heading of
        ' every other list. The modes are tested in the order BJS, MK, DSA, so BJS wins if several
        ' flags are set.
        Dim überschrift_Teil1 As String = "DSA  "
        Dim überschrift2 As String = "DEUTSCHES SPORTABZEICHEN   "

        If DSA.flag_BJS_Modus Then
          überschrift_Teil1 = "BJS  "
          überschrift2 = "BUNDESJUGENDSPIELE   "
        ElseIf DSA.flag_MK_Modus Then
          ' In MK mode a custom printout heading is used only when the flag is on and the text is
          ' not empty; otherwise the label chosen from the list box is used. Either way both
          ' heading variables end up identical.
          If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
            überschrift_Teil1 = DSA.MK_Überschrift_Ausdrucke + "  " + strMK_Art + "  "
          Else
            überschrift_Teil1 = strMK_Bezeichnung_aus_Listfeld + "  "
          End If
          überschrift2 = überschrift_Teil1
        ElseIf DSA.flag_DSA_Modus Then
          ' In DSA mode the defaults stay unless a non-empty custom heading is enabled. In that
          ' case " DSA " is appended after a wide gap, and both variables take that text.
          If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
            überschrift_Teil1 = DSA.MK_Überschrift_Ausdrucke + "        DSA "
            überschrift2 = überschrift_Teil1
          End If
        End If

        ' Only list 8 uses a different title line. Every other list number, including 0, falls to
        ' Case Else.
        Select Case Liste
          ' For list 8 the year can be printed one higher when the next-year flag is set. Without
          ' a custom heading, the organisation is appended on the same line and the text starts 2
          ' mm further left (PX - 2).
          Case 8 'nur bei MK-Zeiten andere Kopfdaten ausdrucken
            If Not DSA.flag_MK_Überschrift_nutzen Then
              If flag_nächstes_Jahr_drucken Then
                ' Example: akt_Jahr 2024 with the next-year flag set prints the prefix, then 2025,
                ' five spaces, then the organisation.
                .DrawString(überschrift_Teil1 + CStr(DSA.akt_Jahr + 1) + "     " + Kundendaten.Organisation, pr.Font12B, Brushes.Black, PX - 2, PY)
              Else
                .DrawString(überschrift_Teil1 + CStr(DSA.akt_Jahr) + "     " + Kundendaten.Organisation, pr.Font12B, Brushes.Black, PX - 2, PY)
              End If
            Else
              If flag_nächstes_Jahr_drucken Then
                .DrawString(überschrift_Teil1 + CStr(DSA.akt_Jahr + 1), pr.Font12B, Brushes.Black, PX, PY)
              Else
                .DrawString(überschrift_Teil1 + CStr(DSA.akt_Jahr), pr.Font12B, Brushes.Black, PX, PY)
              End If
            End If

          ' Every other list prints heading and year on one line and the organisation 6 mm below,
          ' always with the current year.
          Case Else
            .DrawString(überschrift2 + CStr(DSA.akt_Jahr), pr.Font12B, Brushes.Black, PX, PY)
            .DrawString(Kundendaten.Organisation, pr.Font12B, Brushes.Black, PX, PY + 6)
            ' PY = 20 is the first-page start for the list branches below. List 8 does not get
            ' this and keeps PY = 1.
            PY = 20
        End Select
      End If

      ' Second dispatch on Liste: draws the list's own rule lines and column captions. Most
      ' branches first move PY to 10 on later pages, because the title block that produced PY = 20
      ' was skipped there.
      Select Case Liste

        ' Address list. On the first page the rule is at 20 mm and the rows start at 33; on later
        ' pages the rule is at 10 and the rows start at 23. That keeps the same 13 mm gap between
        ' rule and rows.
        Case 1 ' Adressenliste
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 277, e)
          Dim txt As String
          ' The suffix reflects the "only certificate holders" checkbox on the data entry form at
          ' the moment of printing, not a value passed in.
          If frm_Dateneingabe.chk_nurUrkundenInhaber.Checked Then txt = "nur Urkundeninhaber" Else txt = ""
          ' For a whole-number PY such as 20, CInt(20.2) rounds back to 20, so the title sits
          ' exactly on PY. The same pattern is used throughout.
          .DrawString("Adressenliste       Sortierung: " + strSortierung + "  " + txt, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          ' The page number is Seite + 1, because Seite counts from 0.
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)
          .DrawString("DS  Nachname", pr.Font9B, Brushes.Black, PX, PY + 9)
          .DrawString("Vorname", pr.Font9B, Brushes.Black, PX + 35, PY + 9)

          .DrawString("AK", pr.Font9B, Brushes.Black, PX + 57, PY + 9)
          .DrawString("geboren", pr.Font9B, Brushes.Black, PX + 70, PY + 9)
          .DrawString("Sparte/Klasse", pr.Font9B, Brushes.Black, PX + 90, PY + 9)
          .DrawString("Fa.", pr.Font9B, Brushes.Black, PX + 120, PY + 9)
          .DrawString("Nr.", pr.Font9B, Brushes.Black, PX + 120, PY + 12)

          .DrawString("Adresse", pr.Font9B, Brushes.Black, PX + 130, PY + 9)
          .DrawString("Telefon", pr.Font9B, Brushes.Black, PX + 185, PY + 9)
          .DrawString("E-Mail", pr.Font9B, Brushes.Black, PX + 217, PY + 9)
          ' Final PY is the y where the caller's rows begin for this list.
          If Seite = 0 Then PY = 33 Else PY = 23

        ' Examiner list. The rules run to 290 instead of 277, and the page number is right-aligned
        ' at 277 with a "Seite" label.
        Case 2 ' Prüferliste
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 290, e)
          .DrawString("Prüferliste      Sortierung " + strSortierung, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)
          .DrawString("DS  Lizenz", pr.Font9B, Brushes.Black, PX, PY + 9)
          .DrawString("Kürzel", pr.Font9B, Brushes.Black, PX + 7, PY + 13)
          .DrawString("gültig    Name", pr.Font9B, Brushes.Black, PX + 40, PY + 9)
          .DrawString("bis", pr.Font9B, Brushes.Black, PX + 42, PY + 13)
          .DrawString("Prüfer    Telefon", pr.Font9B, Brushes.Black, PX + 110, PY + 9)
          .DrawString("seit       E-Mail", pr.Font9B, Brushes.Black, PX + 112, PY + 13)
          .DrawString("Verein", pr.Font9B, Brushes.Black, PX + 182, PY + 9)
          .DrawString("Bemerkung", pr.Font9B, Brushes.Black, PX + 182, PY + 13)
          ' The signature caption uses an absolute x of 255 instead of PX + offset, so it does not
          ' move if PX changes.
          .DrawString("Unterschrift", pr.Font9B, Brushes.Black, 255, PY + 9)
          ' Rows start 20 mm below the rule on the first page (40) but 18 mm below it on later
          ' pages (28).
          If Seite = 0 Then PY = 40 Else PY = 28

        ' Status list. Its free-text heading strÜberschrift_Status is drawn 6 mm above the rule:
        ' at y 14 on the first page and y 4 on later pages.
        Case 3 ' Status
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 277, e)
          .DrawString(strÜberschrift_Status, pr.Font10B, Brushes.Black, PX, PY - 6)
          ' strHilfe stays empty here, so it only adds blank spacing between the sort order and
          ' the filter text.
          Dim strHilfe = ""

          .DrawString("STATUS      Sortierung: " + strSortierung + "  " + strHilfe + "         Filter: " + strSuchbegriff_Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)

          .DrawString("Nachname, Vorname", pr.Font9B, Brushes.Black, PX + 20, PY + 9)

          ' In sports-festival start-number mode, the first column is captioned with squad and
          ' start number instead of the DS number and DOSB caption. It is also shifted 5 mm right.
          If Not flag_Sportfestmodus_Startnummern Then
            .DrawString("DS Nr.", pr.Font8B, Brushes.Black, PX, PY + 8)
            .DrawString("DOSB", pr.Font8B, Brushes.Black, PX, PY + 11)
          Else
            .DrawString("Riege", pr.Font8B, Brushes.Black, PX + 5, PY + 8)
            .DrawString("Start.Nr.", pr.Font8B, Brushes.Black, PX + 5, PY + 11)
          End If

          .DrawString("AK", pr.Font9B, Brushes.Black, PX + 59, PY + 9)

          ' byOrgForm = 1 stacks "Sparte" and "Klasse" as a two-line caption; any other value
          ' prints a single "Sparte" at the middle line.
          If Kundendaten.byOrgForm = 1 Then
            .DrawString("Sparte", pr.Font9B, Brushes.Black, PX + 71, PY + 7)
            .DrawString("Klasse", pr.Font9B, Brushes.Black, PX + 71, PY + 11)
          Else
            .DrawString("Sparte", pr.Font9B, Brushes.Black, PX + 71, PY + 9)
          End If
          .DrawString("Gruppe 1", pr.Font9B, Brushes.Black, PX + 95, PY + 7)
          .DrawString("Gruppe 2", pr.Font9B, Brushes.Black, PX + 95, PY + 11)
          .DrawString("DSAs", pr.Font9B, Brushes.Black, PX + 112, PY + 9)
          ' The three-line SN / gültig / bis caption (y +5, +8, +11) shares the same column as the
          ' other stacked captions in this header.
          .DrawString("SN", pr.Font8B, Brushes.Black, PX + 123, PY + 5)
          .DrawString("gültig", pr.Font8B, Brushes.Black, PX + 123, PY + 8)
          .DrawString("bis", pr.Font8B, Brushes.Black, PX + 123, PY + 11)


          .DrawString("Urk.", pr.Font9B, Brushes.Black, PX + 133, PY + 9)

          .DrawString("Ausdauer", pr.Font9B, Brushes.Black, PX + 147, PY + 9)
          .DrawString("Kraft", pr.Font9B, Brushes.Black, PX + 177, PY + 9)
          .DrawString("Schnelligkeit", pr.Font9B, Brushes.Black, PX + 200, PY + 9)
          .DrawString("Koordination", pr.Font9B, Brushes.Black, PX + 225, PY + 9)

          .DrawString("in", pr.Font9B, Brushes.Black, PX + 255, PY + 5)
          .DrawString("Urk.-", pr.Font8B, Brushes.Black, PX + 255, PY + 8)
          .DrawString("datei", pr.Font8B, Brushes.Black, PX + 255, PY + 11)

          .DrawString("gedruckt", pr.Font8B, Brushes.Black, PX + 264, PY + 5)
          .DrawString("Prüfkarte", pr.Font8B, Brushes.Black, PX + 264, PY + 8)
          .DrawString("Urkunde", pr.Font8B, Brushes.Black, PX + 264, PY + 11)

          ' Rows begin at 33 on the first page and 23 on later pages, as in the address list.
          If Seite = 0 Then PY = 33 Else PY = 23

        ' Ranking lists. The caller's Zusatz text and the possibly prefixed Filter form the title
        ' line. The rules here end at 270.
        Case 4 ' Ranglisten
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 270, e)
          .DrawString(Zusatz + "     Filter: " + Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 270, e)
          ' The captions use two rows, at PY + 9 and PY + 13, so the rows start further down than
          ' in lists 1 and 3: at 35 on the first page and 25 on later pages.
          .DrawString("DS  Nachname", pr.Font8B, Brushes.Black, PX, PY + 9)
          .DrawString("Vorname", pr.Font8B, Brushes.Black, PX + 6, PY + 13)
          .DrawString("AK", pr.Font8B, Brushes.Black, PX + 35, PY + 13)
          .DrawString("Geburtstag", pr.Font8B, Brushes.Black, PX + 35, PY + 9)
          .DrawString("Schwimmnachweis", pr.Font8B, Brushes.Black, PX + 55, PY + 9)
          .DrawString("Sparte", pr.Font8B, Brushes.Black, PX + 55, PY + 13)


          .DrawString("Ort", pr.Font8B, Brushes.Black, PX + 85, PY + 9)
          .DrawString("Straße", pr.Font8B, Brushes.Black, PX + 85, PY + 13)
          .DrawString("DSA´s", pr.Font8B, Brushes.Black, PX + 117, PY + 13)

          .DrawString("Urkunde", pr.Font8B, Brushes.Black, PX + 117, PY + 9)
          .DrawString("Ausdauer", pr.Font8B, Brushes.Black, PX + 135, PY + 13)
          .DrawString("Kraft", pr.Font8B, Brushes.Black, PX + 171, PY + 13)
          .DrawString("Schnelligkeit", pr.Font8B, Brushes.Black, PX + 207, PY + 13)
          .DrawString("Koordination", pr.Font8B, Brushes.Black, PX + 243, PY + 13)
          If Seite = 0 Then PY = 35 Else PY = 25

        ' Start lists. This branch never sets a final PY, so the caller sees PY left at 20 on the
        ' first page or 10 on later pages. The closing rule is drawn at PY + 11.
        Case 5 ' Startlisten
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 290, e)
          .DrawString("Startliste:   " + Zusatz, pr.Font12, Brushes.Black, PX, CInt(PY + 0.2))
          ' In DSA mode the second line names the discipline group from _Gruppe 1 to 4; any other
          ' _Gruppe value prints no group line. In BJS mode it names the squad instead. In any
          ' other mode the line is left out.
          If DSA.flag_DSA_Modus Then
            Select Case _Gruppe
              Case 1 : .DrawString("Gruppe:  Ausdauer", pr.Font12, Brushes.Black, PX, CInt(PY + 5))
              Case 2 : .DrawString("Gruppe:  Kraft", pr.Font12, Brushes.Black, PX, CInt(PY + 5))
              Case 3 : .DrawString("Gruppe:  Schnelligkeit", pr.Font12, Brushes.Black, PX, CInt(PY + 5))
              Case 4 : .DrawString("Gruppe:  Koordination", pr.Font12, Brushes.Black, PX, CInt(PY + 5))
            End Select
          ElseIf DSA.flag_BJS_Modus Then
            .DrawString("Riege:  " + strFilterSpartenfürDruck, pr.Font12, Brushes.Black, PX, CInt(PY + 5))
          End If

          ' The filter is right-aligned at 200, and the page number at 180, 5 mm above the rule.
          ' On later pages that puts the page number at y 5.
          pr.Right("Filter " + Filter, 200, PY + 7, pr.Font8, e)
          pr.Right("Seite  " & CStr(Seite + 1), 180, PY - 5, pr.Font12, e)
          pr.LineH(10, PY + 11, 290, e)

        ' Article list. Like list 5, it leaves PY at the rule position (20 or 10) and draws its
        ' own second rule 11 mm lower.
        Case 6 ' Artikelliste
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 275, e)
          .DrawString("Artikelliste", pr.Font10B, Brushes.Black, PX, CInt(PY - 6))

          ' The filter text follows the order of the checks. If both radio buttons were checked,
          ' "nur Jug." would win, because it is tested last. Each enabled free-of-charge flag then
          ' appends its own note.
          Dim strHilfe As String = "Filter:  alle"
          If frm_Bestellungen.rdb_nur_Erwachsene.Checked Then strHilfe = "Filter: nur Erw."
          If frm_Bestellungen.rdb_nur_Jugendliche.Checked Then strHilfe = "Filter: nur Jug."
          If DSA.flag_Mitglieder_Urkunde_kostenfrei Then strHilfe += "    für Mitglieder Urkunden kostenfrei  "
          If DSA.flag_Mitglieder_Abzeichen_kostenfrei Then strHilfe += "    für Mitglieder DSA kostenfrei  "
          If DSA.flag_Jugend_Kostenfrei_LSB Then strHilfe += "    für Jugendliche DSA kostenfrei  "
          ' The whole filter text is right-aligned at 180. A longer text with several notes
          ' therefore grows to the left.
          pr.Right(strHilfe, 180, PY + 3, pr.Font9B, e)

          pr.Right("Seite  " & CStr(Seite + 1), 250, PY - 5, pr.Font12, e)

          pr.LineH(10, PY + 11, 275, e)

          .DrawString("Nr.  DS    Nachname, Vorname", pr.Font8B, Brushes.Black, PX, PY + 12)
          .DrawString("Sparte", pr.Font8B, Brushes.Black, PX + 50, PY + 12)

          ' The second category column is captioned after whichever group radio button is selected
          ' on the orders form. Anything other than Gruppe1 shows "Gruppe 2".
          If frm_Bestellungen.rdb_Gruppe1.Checked Then
            .DrawString("Gruppe 1", pr.Font8B, Brushes.Black, PX + 84, PY + 12)
          Else
            .DrawString("Gruppe 2", pr.Font8B, Brushes.Black, PX + 84, PY + 12)
          End If

          .DrawString("AK", pr.Font8B, Brushes.Black, PX + 116, PY + 12)
          .DrawString("DSAs", pr.Font8B, Brushes.Black, PX + 125, PY + 12)
          .DrawString("bestellt am", pr.Font8B, Brushes.Black, PX + 137, PY + 12)
          .DrawString("bezahlt am", pr.Font8B, Brushes.Black, PX + 153, PY + 12)

          .DrawString("in", pr.Font8B, Brushes.Black, PX + 173, PY + 11)
          .DrawString("Urk. Datei", pr.Font8B, Brushes.Black, PX + 173, PY + 14)
          .DrawString("Prüfkarte", pr.Font8B, Brushes.Black, PX + 193, PY + 11)
          .DrawString("gedruckt", pr.Font8B, Brushes.Black, PX + 193, PY + 14)

          .DrawString("Summe", pr.Font8B, Brushes.Black, PX + 210, PY + 12)
          .DrawString("Urkunde", pr.Font8B, Brushes.Black, PX + 222, PY + 12)
          .DrawString("Urkunde", pr.Font8B, Brushes.Black, PX + 237, PY + 11)
          .DrawString("erhalten", pr.Font8B, Brushes.Black, PX + 237, PY + 14)
          .DrawString("Artikel", pr.Font8B, Brushes.Black, PX + 256, PY + 12)

        ' Data list. Its captions sit higher (PY + 6 and PY + 9) than in the address list, but it
        ' uses the same row start of 33 or 23.
        Case 7 ' Datenliste
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 277, e)

          Dim strHilfe As String
          ' Same checkbox as in the address list, read again from the data entry form at print
          ' time.
          If frm_Dateneingabe.chk_nurUrkundenInhaber.Checked Then strHilfe = "nur Urkundeninhaber" Else strHilfe = ""

          .DrawString("Datenliste       Sortierung: " + strSortierung + "     " + strHilfe, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)

          .DrawString("DS    Nachname, Vorname", pr.Font9B, Brushes.Black, PX, PY + 6)

          .DrawString("AK", pr.Font9B, Brushes.Black, PX + 62, PY + 6)
          .DrawString("geboren", pr.Font9B, Brushes.Black, PX + 76, PY + 6)
          .DrawString("Ort", pr.Font9B, Brushes.Black, PX + 103, PY + 6)
          .DrawString("Fa.", pr.Font9B, Brushes.Black, PX + 134, PY + 6)
          .DrawString("Klasse/Sparte", pr.Font9B, Brushes.Black, PX + 142, PY + 6)
          .DrawString("Gruppe 1", pr.Font9B, Brushes.Black, PX + 203, PY + 6)
          .DrawString("Gruppe 2", pr.Font9B, Brushes.Black, PX + 203, PY + 9)
          .DrawString("Gast", pr.Font9B, Brushes.Black, PX + 234, PY + 6)
          .DrawString("kostenlos", pr.Font9B, Brushes.Black, PX + 254, PY + 6)
          .DrawString("Urk.   Abz.", pr.Font9, Brushes.Black, PX + 254, PY + 9)

          .DrawString("DSA bisher", pr.Font9B, Brushes.Black, PX + 8, PY + 9)
          .DrawString("letzte Urkunde", pr.Font9B, Brushes.Black, PX + 76, PY + 9)
          .DrawString("Straße", pr.Font9B, Brushes.Black, PX + 103, PY + 9)
          .DrawString("Nr.", pr.Font9B, Brushes.Black, PX + 134, PY + 9)
          .DrawString("bis/Schwimmnachweis", pr.Font9B, Brushes.Black, PX + 142, PY + 9)

          If Seite = 0 Then PY = 33 Else PY = 23

        ' Award statistics. PY is forced to 20 on every page, so this header never moves up on
        ' later pages.
        Case 9 ' Prämierung Abzeichen
          PY = 20
          pr.LineH(10, PY, 275, e)
          .DrawString(Zusatz, pr.Font12, Brushes.Black, PX, PY)

          pr.Right("Seite  " & CStr(Seite + 1), 190, PY + 1, pr.Font12, e)

          ' x2 is the running horizontal offset for the age-class captions.
          Dim x2 As Single = 0

          .DrawString("Gesamt", pr.Font10B, Brushes.Black, PX + 23, PY + 8)
          ' In BJS mode the captions start at index 6 of strAK and run to maxAltersklassen, 10.5
          ' mm apart, after an extra 15 mm. Example: the first caption lands at PX + 30 + 15 = 55
          ' mm and the second at 65.5 mm.
          If DSA.flag_BJS_Modus Then
            x2 += 15
            For z As Integer = 6 To maxAltersklassen
              .DrawString(strAK(z), pr.Font10B, Brushes.Black, PX + 30 + x2, PY + 8)
              x2 = CSng(x2 + 10.5)
            Next

          ElseIf Zusatz.Contains("Altersklassen-Verteilung") Then

            For z As Integer = 0 To maxAltersklassen
              .DrawString(strAK(z), pr.Font10B, Brushes.Black, PX + 31 + x2, PY + 8)
              x2 = CSng(x2 + 10.5)
            Next
          Else
            ' For any other statistic a fixed four-column caption is drawn. For "Riegenverteilung"
            ' it sits at PX + 70 = 80 mm; otherwise it is pulled 28 mm left, to 52 mm.
            If Zusatz = "Riegenverteilung" Then x2 = 0 Else x2 = -28
            .DrawString("DSA     MK     KiLa    Spielfest", pr.Font10B, Brushes.Black, PX + 70 + x2, PY + 8)
          End If

          ' The second rule is drawn 1 mm above the captions at PY + 8, and rows start at 35 on
          ' every page.
          pr.LineH(10, PY + 7, 275, e)
          PY = 35

        ' Certificate distribution. It uses a fixed PY of 17 on all pages, with the page number 10
        ' mm above, at y 7.
        Case 10 ' Urkundenverteilung
          PY = 17
          pr.LineH(10, PY, 275, e)
          .DrawString("Urkunden-Verteilung", pr.Font12, Brushes.Black, PX, PY + 1)
          pr.Right("Seite  " & CStr(Seite + 1), 220, PY - 10, pr.Font12, e)

          ' The column groups are totals, then adults, then youth, each as total, bronze, silver,
          ' gold. The adult and youth groups use the smaller bold font.
          .DrawString("Gesamt", pr.Font10B, Brushes.Black, PX + 30, PY + 8)
          .DrawString("Bronze", pr.Font10B, Brushes.Black, PX + 50, PY + 8)
          .DrawString("Silber", pr.Font10B, Brushes.Black, PX + 70, PY + 8)
          .DrawString("Gold", pr.Font10B, Brushes.Black, PX + 90, PY + 8)

          .DrawString("Ges. Erw.", pr.Font9B, Brushes.Black, PX + 113, PY + 8)
          .DrawString("Bronze Erw.", pr.Font9B, Brushes.Black, PX + 132, PY + 8)
          .DrawString("Silber Erw.", pr.Font9B, Brushes.Black, PX + 153, PY + 8)
          .DrawString("Gold Erw.", pr.Font9B, Brushes.Black, PX + 173, PY + 8)

          .DrawString("Ges. Jug.", pr.Font9B, Brushes.Black, PX + 199, PY + 8)
          .DrawString("Bronze Jug.", pr.Font9B, Brushes.Black, PX + 218, PY + 8)
          .DrawString("Silber Jug.", pr.Font9B, Brushes.Black, PX + 239, PY + 8)
          .DrawString("Gold Jug.", pr.Font9B, Brushes.Black, PX + 258, PY + 8)

          pr.LineH(10, PY + 7, 277, e)
          ' Rows start at 31 regardless of page.
          PY = 31

        ' Appendix to group test cards, listing the examiners involved. Everything is fixed, with
        ' the rule at 20 and rows at 33 on every page.
        Case 11 ' Anhang Gruppenprüfkarten
          PY = 20
          pr.Right("Seite  " & CStr(Seite + 1), 220, PY - 10, pr.Font12, e)
          pr.LineH(10, PY, 275, e)
          .DrawString("Anhang Gruppenprüfkarte            beteiligte Prüfer", pr.Font12, Brushes.Black, PX, PY + 1)

          .DrawString("Lizenz Nr.", pr.Font9B, Brushes.Black, PX, PY + 8)
          .DrawString("Kürzel", pr.Font9B, Brushes.Black, PX + 40, PY + 8)
          .DrawString("Name", pr.Font9B, Brushes.Black, PX + 60, PY + 8)
          .DrawString("Verein", pr.Font9B, Brushes.Black, PX + 100, PY + 8)
          .DrawString("Telefon", pr.Font9B, Brushes.Black, PX + 150, PY + 8)
          .DrawString("E-Mail", pr.Font9B, Brushes.Black, PX + 200, PY + 8)
          PY = 33

        ' Best list. PX is moved to 8 mm, and that value stays in the shared field after this
        ' call.
        Case 12 ' Bestenliste
          PY = 15 : PX = 8

          pr.Right("Seite  " & CStr(Seite + 1), 260, PY - 5, pr.Font12, e)

          ' Only the first page gets the filter, the rule and the title. It then moves the column
          ' captions down to 25; later pages put the captions at 15.
          If Seite = 0 Then
            .DrawString("Filter: " & Filter, pr.Font10B, Brushes.Black, PX + 2, PY)
            pr.LineH(10, PY, 255, e)
            .DrawString("Bestenliste         " + Zusatz, pr.Font12B, Brushes.Black, PX + 2, PY + 4)
            PY = 25
          Else
            PY = 15
          End If

          .DrawString("Platz", pr.Font10B, Brushes.Black, PX, PY)
          .DrawString("Leistung", pr.Font10B, Brushes.Black, PX + 15, PY)
          .DrawString("AK / Alter", pr.Font10B, Brushes.Black, PX + 41, PY)
          .DrawString("Name", pr.Font10B, Brushes.Black, PX + 62, PY)

          .DrawString("Sparte", pr.Font10B, Brushes.Black, PX + 113, PY)
          .DrawString("Gruppe 1", pr.Font10B, Brushes.Black, PX + 160, PY)
          .DrawString("Gruppe 2", pr.Font10B, Brushes.Black, PX + 210, PY)

          ' Rows start 8 mm below the captions: at 33 on the first page and 23 on later pages.
          PY = PY + 8

        ' Managed organisations list. The organisation-form legend goes above the rule at 15. This
        ' branch does not assign a final row start, so PY is left at 20, the rule position.
        Case 13 ' Kopfdaten
          PY = 15
          .DrawString("Org.Form:  A = Sportverein,  B = Schule,  C = Bundeswehr,  D = Feuerwehr,  E = Polizei,  F = Bundespolizei,  G = Zoll,  H = Ausland,  I = Sonstiges", pr.Font9, Brushes.Black, PX + 5, PY)
          PY = 20
          pr.LineH(10, PY, 275, e)
          .DrawString("verwaltete Vereine / Schulen und andere Organsiationen", pr.Font12B, Brushes.Black, PX, PY + 1)

          .DrawString("DS", pr.Font10B, Brushes.Black, PX, PY + 8)
          .DrawString("Nr", pr.Font10B, Brushes.Black, PX, PY + 11)
          .DrawString("Org.", pr.Font10B, Brushes.Black, PX + 12, PY + 8)
          .DrawString("Nr.", pr.Font10B, Brushes.Black, PX + 12, PY + 11)
          .DrawString("DOSB", pr.Font10B, Brushes.Black, PX + 24, PY + 8)
          .DrawString("ID", pr.Font10B, Brushes.Black, PX + 26, PY + 11)
          .DrawString("Org.", pr.Font10B, Brushes.Black, PX + 37, PY + 8)
          .DrawString("Form", pr.Font10B, Brushes.Black, PX + 37, PY + 11)
          .DrawString("Anzahl", pr.Font10B, Brushes.Black, PX + 47, PY + 8)

          .DrawString("Org. Name", pr.Font10B, Brushes.Black, PX + 62, PY + 8)
          .DrawString("Abkz", pr.Font10B, Brushes.Black, PX + 121, PY + 8)
          .DrawString("Adresse", pr.Font10B, Brushes.Black, PX + 133, PY + 8)
          .DrawString("Urk.", pr.Font10B, Brushes.Black, PX + 180, PY + 8)
          .DrawString("OK", pr.Font10B, Brushes.Black, PX + 188, PY + 8)
          ' "Teilnahme am:" is drawn at PY, the same height as the rule and the title, above the
          ' four participation columns DSA, MK, Ki La and Sp. Fest.
          .DrawString("Teilnahme am:", pr.Font10B, Brushes.Black, PX + 195, PY)
          .DrawString("DSA", pr.Font10B, Brushes.Black, PX + 194, PY + 8)
          .DrawString("MK", pr.Font10B, Brushes.Black, PX + 203, PY + 8)
          .DrawString("Ki", pr.Font10B, Brushes.Black, PX + 210, PY + 5)
          .DrawString("La", pr.Font10B, Brushes.Black, PX + 210, PY + 8)
          .DrawString("Sp.", pr.Font10B, Brushes.Black, PX + 215, PY + 5)
          .DrawString("Fest", pr.Font10B, Brushes.Black, PX + 215, PY + 8)

          .DrawString("Bemerkung", pr.Font9B, Brushes.Black, PX + 224, PY + 8)


        ' Team ranking. It uses the same rule widths (290) as the examiner list, with rows at 40
        ' or 26.
        Case 14 ' Mannschaftswertung
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 290, e)
          .DrawString("Mannschaftswertung", pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)
          .DrawString("Platz", pr.Font10B, Brushes.Black, PX, PY + 9)
          .DrawString("Quotient", pr.Font10B, Brushes.Black, PX + 20, PY + 9)
          .DrawString("Punkte", pr.Font10B, Brushes.Black, PX + 45, PY + 9)
          .DrawString("Sparte/Gruppe1", pr.Font10B, Brushes.Black, PX + 65, PY + 9)
          .DrawString("Teilnehmer", pr.Font10B, Brushes.Black, PX + 120, PY + 9)
          .DrawString("(gesamt)", pr.Font10B, Brushes.Black, PX + 123, PY + 12)
          .DrawString("Teilnehmer mit Urkunde", pr.Font10B, Brushes.Black, PX + 155, PY + 9)
          ' The caption states that participants with a certificate count triple. This header only
          ' prints that note and does not compute anything.
          .DrawString("(3-fache Punktzahl)", pr.Font10B, Brushes.Black, PX + 158, PY + 12)
          If Seite = 0 Then PY = 40 Else PY = 26

        ' Full results list. It uses four caption rows (PY + 7 to PY + 16), then sets the row
        ' start and draws a closing rule at that row start: at 40 on the first page and 30 on
        ' later pages.
        Case 15 ' Ergebnisliste
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 277, e)

          .DrawString(Zusatz + "     Filter: " + Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)

          .DrawString("Nachname", pr.Font8B, Brushes.Black, PX + 6, PY + 7)
          .DrawString("Vorname", pr.Font8B, Brushes.Black, PX + 6, PY + 10)
          .DrawString("Geburtstag/Alter", pr.Font8B, Brushes.Black, PX + 6, PY + 13)
          .DrawString("AK                DSA´s", pr.Font8B, Brushes.Black, PX + 6, PY + 16)

          .DrawString("Schwimmnachweis", pr.Font8B, Brushes.Black, PX + 40, PY + 7)
          .DrawString("Sparte", pr.Font8B, Brushes.Black, PX + 40, PY + 10)
          .DrawString("Gruppe 1", pr.Font8B, Brushes.Black, PX + 40, PY + 13)
          .DrawString("Gruppe 2", pr.Font8B, Brushes.Black, PX + 40, PY + 16)

          .DrawString("Ausdauer", pr.Font8B, Brushes.Black, PX + 85, PY + 16)
          .DrawString("Kraft", pr.Font8B, Brushes.Black, PX + 140, PY + 16)
          .DrawString("Schnelligkeit", pr.Font8B, Brushes.Black, PX + 195, PY + 16)
          .DrawString("Koordination", pr.Font8B, Brushes.Black, PX + 240, PY + 16)

          If Seite = 0 Then PY = 40 Else PY = 30
          pr.LineH(10, PY, 277, e)

        ' Short results list. It has the same name block as list 15 without the swimming and group
        ' column, so the four discipline columns move left. The closing rule is drawn 1 mm above
        ' the row start of 42 or 32.
        Case 16 ' Ergebnisliste kurz
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 277, e)

          .DrawString(Zusatz + "     Filter: " + Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)

          .DrawString("Nachname", pr.Font8B, Brushes.Black, PX + 6, PY + 7)
          .DrawString("Vorname", pr.Font8B, Brushes.Black, PX + 6, PY + 10)
          .DrawString("Geburtstag/Alter", pr.Font8B, Brushes.Black, PX + 6, PY + 13)
          .DrawString("AK             DSA´s", pr.Font8B, Brushes.Black, PX + 6, PY + 16)


          .DrawString("Ausdauer", pr.Font8B, Brushes.Black, PX + 40, PY + 16)
          .DrawString("Kraft", pr.Font8B, Brushes.Black, PX + 88, PY + 16)
          .DrawString("Schnelligkeit", pr.Font8B, Brushes.Black, PX + 142, PY + 16)
          .DrawString("Koordination", pr.Font8B, Brushes.Black, PX + 196, PY + 16)

          If Seite = 0 Then PY = 42 Else PY = 32
          pr.LineH(10, PY - 1, 277, e)

        ' MK evaluation. The start depends on the PY left by the title block: on the first page 20
        ' - 5 = 15; on later pages PY is still 1 from the method start, so 1 + 3 = 4.
        Case 17 ' MK Ergebnisauswertung / Wettkampfübersicht
          If Seite = 0 Then PY = PY - 5 Else PY += 3

          pr.LineH(10, PY, 250, e)

          pr.Right("Filter " + Filter, 180, PY, pr.Font10B, e)
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)

          ' The caption line sits 7 mm below the rule: at 22 on the first page and 11 on later
          ' pages.
          PY += 7
          .DrawString("lfd.Nr. Rg  Nachname, Vorname", pr.Font9B, Brushes.Black, PX, PY)
          .DrawString("Alter", pr.Font9B, Brushes.Black, PX + 48, PY)
          .DrawString("GS", pr.Font9B, Brushes.Black, PX + 56, PY)
          .DrawString("Klasse", pr.Font8B, Brushes.Black, PX + 62, PY)
          .DrawString("Pkt.", pr.Font8B, Brushes.Black, PX + 75, PY)

          .DrawString("Urkunde", pr.Font9B, Brushes.Black, PX + 82, PY)
          ' The running distances and field events are fixed caption texts at fixed offsets. They
          ' are not taken from the grid columns as in list 19.
          .DrawString("50m", pr.Font8B, Brushes.Black, PX + 98, PY)
          .DrawString("75m", pr.Font8B, Brushes.Black, PX + 112, PY)
          .DrawString("100m", pr.Font8B, Brushes.Black, PX + 126, PY)
          .DrawString("800m", pr.Font8B, Brushes.Black, PX + 141, PY)
          .DrawString("1000m", pr.Font8B, Brushes.Black, PX + 157, PY)
          .DrawString("2000m", pr.Font8B, Brushes.Black, PX + 173, PY)
          .DrawString("3000m", pr.Font8B, Brushes.Black, PX + 189, PY)

          .DrawString("Weit", pr.Font8B, Brushes.Black, PX + 203, PY)
          .DrawString("Hoch", pr.Font8B, Brushes.Black, PX + 212, PY)
          .DrawString("Ball", pr.Font8B, Brushes.Black, PX + 223, PY)
          .DrawString("Schleuder", pr.Font8B, Brushes.Black, PX + 233, PY)
          .DrawString("Wurf", pr.Font8B, Brushes.Black, PX + 249, PY)
          .DrawString("Kugel", pr.Font8B, Brushes.Black, PX + 259, PY)

          ' Rows start at 27 on the first page and 16 on later pages.
          If Seite = 0 Then PY = 27 Else PY = 16

        ' MK bar chart. Only the filter is printed, at y 7, right-aligned at PX. PX is set to 233
        ' for the BJS running chart and 170 otherwise, but only when Filter is not empty. With an
        ' empty Filter, PX keeps 10.
        Case 18 ' MK Balken
          If Filter <> "" Then
            If frm_Ausdrucke.rdb_SamLfz_BJS_Laufen.Checked Then
              PX = 233
            Else
              PX = 170
            End If
          End If
          ' Filter is also non-empty after the group prefix above, so with the print form visible
          ' and a mode from 0 to 3 the PX choice is always made.
          pr.Right("Filter  " + Filter, PX, 7, pr.Font9B, e)

        ' Ranking list. PY is 16 on the first page and 4 on later pages, and PX is set to 5 mm;
        ' both stay in the shared fields afterwards.
        Case 19 ' Rangierliste MK oder Sportfest
          If Seite = 0 Then PY = PY - 4 Else PY += 3
          PX = 5
          pr.LineH(10, PY - 1, 250, e)
          .DrawString("Filter  " + Zusatz, pr.Font9B, Brushes.Black, PX, PY)
          pr.LineH(10, PY + 5, 277, e)
          PY += 7
          ' In squad mode the second caption column reads "Riege" instead of "DS"; the rest of the
          ' line is identical.
          If Not flag_Sportfestmodus_Riegen Then
            .DrawString("lfd.Nr.   DS     Nachname        Sparte                         Pkte.", pr.Font8B, Brushes.Black, PX, PY)
          Else
            .DrawString("lfd.Nr.  Riege   Nachname        Sparte                         Pkte.", pr.Font8B, Brushes.Black, PX, PY)
          End If

          .DrawString("Start Nr.", pr.Font7B, Brushes.Black, PX + 9, PY + 3)
          .DrawString("Vorname          AK", pr.Font8B, Brushes.Black, PX + 21, PY + 3)
          .DrawString("Urkunde", pr.Font8B, Brushes.Black, PX + 70, PY + 3)

          For i As Integer = bySpalteMK_mit_Disziplinen To frm_Status.DaGr_MK.Columns.Count - 1
            .DrawString(frm_Status.DaGr_MK.Columns.Item(i).HeaderText, pr.Font8B, Brushes.Black, PX + 85, PY)
            pr.LineV(PX + 82, PY - 2, 182, e)
            PX += 20
          Next

          ' Rows start at 30 on the first page and 19 on later pages.
          If Seite = 0 Then PY = 30 Else PY = 19

        ' Squad list. Its PY is 17 on the first page and 3 on later pages, a smaller top offset
        ' than the other lists use.
        Case 20 ' Riegenliste
          If Seite = 0 Then PY = 17 Else PY = 3

          pr.LineH(10, PY, 277, e)

          .DrawString(Zusatz + "     Filter: " + Filter, pr.Font10B, Brushes.Black, 10, PY)
          .DrawString("Seite " & CStr(Seite + 1), pr.Font10B, Brushes.Black, 270, PY)
          pr.LineH(10, PY + 5, 277, e)

          ' i takes the values 90, 140, 190 and 240, matching the four discipline columns set in
          ' PX below. Each column gets a double line just left of it, and from PY + 39 two inner
          ' lines bounding the "Ü-Ziffer" and "Stufe" sub-columns.
          For i As Integer = 90 To 240 Step 50
            pr.LineV(i - 1, PY + 9, 210, e)
            pr.LineV(CSng(i - 0.5), PY + 9, 210, e)

            pr.LineV(i + 5, PY + 39, 200, e)
            pr.LineV(i + 43, PY + 39, 200, e)
            .DrawString("Ü-Ziffer", pr.Font7, Brushes.Black, i, PY + 35)
            .DrawString("Stufe", pr.Font7, Brushes.Black, i + 42, PY + 35)
          Next

          ' Spalte 1 Ausdauer
          PX = 90
          .DrawString("Ausdauer", pr.Font8B, Brushes.Black, PX, PY + 7)

          .DrawString("1 Laufen", pr.Font8, Brushes.Black, PX, PY + 10)
          .DrawString("2 10km Lauf", pr.Font8, Brushes.Black, PX, PY + 13)
          .DrawString("3 Dauer-/Geländelauf", pr.Font8, Brushes.Black, PX, PY + 16)
          .DrawString("4 7,5km Walking", pr.Font8, Brushes.Black, PX, PY + 19)
          .DrawString("5 Schwimmen", pr.Font8, Brushes.Black, PX, PY + 22)
          .DrawString("6 Radfahren", pr.Font8, Brushes.Black, PX, PY + 25)
          .DrawString("A Sportartspez. Abzeichen", pr.Font8, Brushes.Black, PX, PY + 28)


          'Spalte 2 Kraft
          PX = 140
          .DrawString("Kraft", pr.Font8B, Brushes.Black, PX, PY + 7)

          .DrawString("1 Schlag-/Wurfball", pr.Font8, Brushes.Black, PX, PY + 10)
          .DrawString("2 Medizinball", pr.Font8, Brushes.Black, PX, PY + 13)
          .DrawString("3 Kugelstoßen", pr.Font8, Brushes.Black, PX, PY + 16)
          .DrawString("4 Steinstoßen", pr.Font8, Brushes.Black, PX, PY + 19)
          .DrawString("5 Standweitsprung", pr.Font8, Brushes.Black, PX, PY + 22)
          .DrawString("6 Geräteturnen", pr.Font8, Brushes.Black, PX, PY + 25)
          .DrawString("A Sportartspez. Abzeichen", pr.Font8, Brushes.Black, PX, PY + 28)


          ' Spalte 3 Schnelligkeit
          PX = 190
          .DrawString("Schnelligkeit", pr.Font8B, Brushes.Black, PX, PY + 7)

          .DrawString("1 Laufen", pr.Font8, Brushes.Black, PX, PY + 10)
          .DrawString("2 Schwimmen", pr.Font8, Brushes.Black, PX, PY + 13)
          .DrawString("3 Radfahren", pr.Font8, Brushes.Black, PX, PY + 16)
          .DrawString("4 Geräteturnen", pr.Font8, Brushes.Black, PX, PY + 19)
          .DrawString("A Sportartspez. Abzeichen", pr.Font8, Brushes.Black, PX, PY + 22)

          'Spalte 4 Koordination
          PX = 240
          .DrawString("Koordination", pr.Font8B, Brushes.Black, PX, PY + 7)

          .DrawString("1 Hochsprung", pr.Font8, Brushes.Black, PX, PY + 10)
          .DrawString("2 Weitsprung", pr.Font8, Brushes.Black, PX, PY + 13)
          .DrawString("3 Zonenweitsprung", pr.Font8, Brushes.Black, PX, PY + 16)
          .DrawString("4 Drehwurf", pr.Font8, Brushes.Black, PX, PY + 19)
          .DrawString("5 Schleuderball", pr.Font8, Brushes.Black, PX, PY + 22)
          .DrawString("6 Seilspringen", pr.Font8, Brushes.Black, PX, PY + 25)
          .DrawString("7 Geräteturnen", pr.Font8, Brushes.Black, PX, PY + 28)

          .DrawString("A Sportartspez. Abzeichen", pr.Font8, Brushes.Black, PX, PY + 31)

          ' The closing rule is fixed at 56 or 42. These equal PY + 39 for PY 17 and 3, which is
          ' where the inner column lines start. PX is left at 240 in the shared field.
          If Seite = 0 Then
            pr.LineH(10, 56, 277, e)
            PY = 56
          Else
            pr.LineH(10, 42, 277, e)
            PY = 42
          End If


        ' Certificate orders. strHilfe stays empty, so the title only shows the sort order; rows
        ' start at 33 or 23.
        Case 21 ' Urkundenbestellungen
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 277, e)
          Dim strHilfe As String = ""
          .DrawString("Urkundenbestellungen      Sortierung: " + strSortierung + "  " + strHilfe, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          .DrawString(CStr(Seite + 1), pr.Font10B, Brushes.Black, PX + 270, PY)
          pr.LineH(10, PY + 5, 277, e)
          .DrawString("Gast Nachname, Vorname", pr.Font9B, Brushes.Black, PX + 16, PY + 9)
          .DrawString("DS", pr.Font8B, Brushes.Black, PX + 8, PY + 8)
          .DrawString("DOSB", pr.Font8B, Brushes.Black, PX + 5, PY + 11)

          .DrawString("AK", pr.Font9B, Brushes.Black, PX + 64, PY + 9)
          .DrawString("Sparte", pr.Font9B, Brushes.Black, PX + 76, PY + 9)
          .DrawString("Gruppe 1", pr.Font9B, Brushes.Black, PX + 103, PY + 7)
          .DrawString("Gruppe 2", pr.Font9B, Brushes.Black, PX + 103, PY + 11)
          .DrawString("DSAs", pr.Font9B, Brushes.Black, PX + 124, PY + 9)

          ' Two-line "Einzel- / auswahl" caption at PY + 5 and PY + 8, beside the single-line
          ' captions at PY + 9.
          .DrawString("Einzel-", pr.Font8B, Brushes.Black, PX + 135, PY + 5)
          .DrawString("auswahl", pr.Font8B, Brushes.Black, PX + 135, PY + 8)
          .DrawString("Urkunde", pr.Font9B, Brushes.Black, PX + 152, PY + 9)
          .DrawString("Gr1", pr.Font9B, Brushes.Black, PX + 167, PY + 9)
          .DrawString("Gr2", pr.Font9B, Brushes.Black, PX + 177, PY + 9)
          .DrawString("Gr3", pr.Font9B, Brushes.Black, PX + 187, PY + 9)
          .DrawString("Gr4", pr.Font9B, Brushes.Black, PX + 197, PY + 9)

          .DrawString("Abz.", pr.Font9B, Brushes.Black, PX + 208, PY + 9)
          .DrawString("Stufe", pr.Font9B, Brushes.Black, PX + 219, PY + 9)

          .DrawString("BiColor", pr.Font9B, Brushes.Black, PX + 232, PY + 9)
          .DrawString("Stufe", pr.Font9B, Brushes.Black, PX + 245, PY + 9)
          If Seite = 0 Then PY = 33 Else PY = 23

        ' Examiner acceptances, with rows at 35 or 21.
        Case 22 ' Prüferabnahmen
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 290, e)
          .DrawString("Prüfer Abnahmen", pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)

          .DrawString("lfd. Nr.", pr.Font10B, Brushes.Black, PX, PY + 9)
          .DrawString("Name", pr.Font10B, Brushes.Black, PX + 18, PY + 9)
          .DrawString("Kürzel", pr.Font10B, Brushes.Black, PX + 61, PY + 9)

          .DrawString("Summe", pr.Font10B, Brushes.Black, PX + 78, PY + 9)
          .DrawString("Ausdauer", pr.Font10B, Brushes.Black, PX + 98, PY + 9)
          .DrawString("Kraft", pr.Font10B, Brushes.Black, PX + 123, PY + 9)
          .DrawString("Schnelligkeit", pr.Font10B, Brushes.Black, PX + 141, PY + 9)
          .DrawString("Koordination", pr.Font10B, Brushes.Black, PX + 170, PY + 9)
          If Seite = 0 Then PY = 35 Else PY = 21

        ' Blank rows per club. The title line is just the Filter text, which may carry the group
        ' prefix added at the start. Rows start at 35 or 24.
        Case 23 ' Leerzeilen Verein
          If Seite > 0 Then PY = 10
          pr.LineH(10, PY, 290, e)
          .DrawString(Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)

          .DrawString("Name", pr.Font10B, Brushes.Black, PX, PY + 9)
          .DrawString("AK", pr.Font10B, Brushes.Black, PX + 35, PY + 9)
          .DrawString("Klasse", pr.Font10B, Brushes.Black, PX + 45, PY + 9)
          .DrawString("Ausdauer", pr.Font10B, Brushes.Black, PX + 73, PY + 9)
          .DrawString("Kraft", pr.Font10B, Brushes.Black, PX + 123, PY + 9)
          .DrawString("Schnelligkeit", pr.Font10B, Brushes.Black, PX + 176, PY + 9)
          .DrawString("Koordination", pr.Font10B, Brushes.Black, PX + 225, PY + 9)

          If Seite = 0 Then PY = 35 Else PY = 24

        ' Start data. Its rule is at 18 on the first page and 8 on later pages, with lines ending
        ' at 250. The page number is right-aligned at 255, 0.5 mm lower than the title.
        Case 24 ' Startdaten
          PY = 18
          If Seite > 0 Then PY = 8
          pr.LineH(10, PY, 250, e)
          .DrawString(Zusatz + "    Filter: " + Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 255, CSng(PY + 0.5), pr.Font10B, e)
          pr.LineH(10, PY + 5, 250, e)

          ' The page holds two identical column sets side by side. PX is moved 140 mm right for
          ' the second set and stays at 150 in the shared field.
          .DrawString("Start Nr.  Riege         Name", pr.Font10B, Brushes.Black, PX + 1, PY + 9)
          .DrawString("Geburtstag   AK    Klasse", pr.Font10B, Brushes.Black, PX + 74, PY + 9)
          PX += 140
          .DrawString("Start Nr.  Riege         Name", pr.Font10B, Brushes.Black, PX + 1, PY + 9)
          .DrawString("Geburtstag   AK    Klasse", pr.Font10B, Brushes.Black, PX + 74, PY + 9)

          ' Rows start at 29 or 23.
          If Seite = 0 Then PY = 29 Else PY = 23

        ' Printed BJS ranking. It uses the same start arithmetic as list 19: PY 16 on the first
        ' page, 4 on later pages, then 7 mm lower for the captions.
        Case 25 ' Rangierliste gedruckt BJS
          If Seite = 0 Then PY = PY - 4 Else PY += 3
          PX = 10
          pr.LineH(10, PY - 1, 250, e)
          .DrawString("Filter  " + Zusatz, pr.Font9B, Brushes.Black, PX, PY)
          pr.LineH(10, PY + 5, 277, e)
          PY += 7
          .DrawString("AK     Platz      Nachname                Sparte                        Pkte.", pr.Font8B, Brushes.Black, PX, PY)
          .DrawString("Vorname", pr.Font8B, Brushes.Black, PX + 20, PY + 3)

          If DSA.flag_MK_Modus Then
            For i As Integer = bySpalteMK_mit_Disziplinen To frm_Status.DaGr_MK.Columns.Count - 1
              .DrawString(frm_Status.DaGr_MK.Columns.Item(i).HeaderText, pr.Font8B, Brushes.Black, PX + 87, PY)
              pr.LineV(PX + 85, PY - 2, 182, e)
              PX += 18
            Next

          ElseIf DSA.flag_BJS_Modus Then

            ' PX = 0 makes the offsets below absolute x positions in millimetres. They are the
            ' same positions as in list 17, where PX is 10, so here the captions sit 10 mm further
            ' left.
            PX = 0
            .DrawString("50m", pr.Font8B, Brushes.Black, PX + 98, PY)
            .DrawString("75m", pr.Font8B, Brushes.Black, PX + 112, PY)
            .DrawString("100m", pr.Font8B, Brushes.Black, PX + 126, PY)

            .DrawString("800m", pr.Font8B, Brushes.Black, PX + 141, PY)
            .DrawString("1000m", pr.Font8B, Brushes.Black, PX + 157, PY)
            .DrawString("2000m", pr.Font8B, Brushes.Black, PX + 173, PY)
            .DrawString("3000m", pr.Font8B, Brushes.Black, PX + 189, PY)

            .DrawString("Weit", pr.Font8B, Brushes.Black, PX + 203, PY)
            .DrawString("Hoch", pr.Font8B, Brushes.Black, PX + 212, PY)
            .DrawString("Ball", pr.Font8B, Brushes.Black, PX + 223, PY)
            .DrawString("Schleuder", pr.Font8B, Brushes.Black, PX + 233, PY)
            .DrawString("Wurf", pr.Font8B, Brushes.Black, PX + 249, PY)
            .DrawString("Kugel", pr.Font8B, Brushes.Black, PX + 259, PY)

            ' Eleven vertical lines are drawn at PX + 85 for PX = 10, 28, ..., 190, that is at 95,
            ' 113, ..., 275 mm. PX is left at 208 afterwards. This branch does not set a row start
            ' for either mode.
            PX = 10
            For i As Integer = 1 To 11
              pr.LineV(PX + 85, PY - 2, 182, e)
              PX += 18
            Next
          End If

        ' Blank rows per team. It uses a fixed layout on every page: rule at 15, captions at 24,
        ' rows at 30.
        Case 26 ' Leerzeilen Mannschaft
          PY = 15
          pr.LineH(10, PY, 290, e)
          .DrawString(Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)
          .DrawString("Gruppe          Ausdauer", pr.Font10B, Brushes.Black, PX, PY + 9)
          .DrawString("Kraft", pr.Font10B, Brushes.Black, PX + 70, PY + 9)
          .DrawString("Schnelligkeit", pr.Font10B, Brushes.Black, PX + 142, PY + 9)
          .DrawString("Koordination", pr.Font10B, Brushes.Black, PX + 214, PY + 9)
          PY = 30


        ' Competition member statistics. The rule is at 20 on the first page and 8 on later pages,
        ' but the captions are always drawn at a fixed PY of 26. On later pages that leaves a gap
        ' below the rule at 13.
        Case 27 ' Wettkampf Mitgliederstatistik
          PY = 20
          If Seite > 0 Then PY = 8
          pr.LineH(10, PY, 290, e)
          .DrawString(Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)

          pr.LineH(10, PY + 5, 290, e)
          PY = 26

          .DrawString("Name", pr.Font10B, Brushes.Black, PX, PY)
          .DrawString("AK", pr.Font10B, Brushes.Black, PX + 55, PY)
          .DrawString("Sparte", pr.Font10B, Brushes.Black, PX + 67, PY)
          .DrawString("Adresse", pr.Font10B, Brushes.Black, PX + 100, PY)
          .DrawString("Telefon", pr.Font10B, Brushes.Black, PX + 170, PY)
          .DrawString("E-Mail", pr.Font10B, Brushes.Black, PX + 210, PY)

          .DrawString("Ausdauer", pr.Font10, Brushes.Black, PX + 10, PY + 4)
          .DrawString("Kraft", pr.Font10, Brushes.Black, PX + 90, PY + 4)
          .DrawString("Schnelligkeit", pr.Font10, Brushes.Black, PX + 150, PY + 4)
          .DrawString("Koordination", pr.Font10, Brushes.Black, PX + 215, PY + 4)
          ' Rows start at 35 or 24.
          If Seite = 0 Then PY = 35 Else PY = 24

        ' Table sheet. It has a single caption line whose columns are spaced with blanks inside
        ' one string, so changing the font shifts them.
        Case 28 ' Tabellenblatt
          PY = 15

          pr.LineH(10, PY, 290, e)
          .DrawString(Filter, pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)
          .DrawString("        SL Nr.       Gruppe       Anzahl        Disziplin                                        Bemerkung", pr.Font10B, Brushes.Black, PX, PY + 9)
          PY = 30

        ' MK certificate distribution. PX is moved to 25 and stays there after this call; rows
        ' start at 30.
        Case 29 ' MK Urkunden
          PY = 15 : PX = 25
          pr.LineH(10, PY, 290, e)
          .DrawString("MK Urkunden Verteilung", pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)
          .DrawString("Sparte", pr.Font10B, Brushes.Black, PX, PY + 9)
          .DrawString("gesamt         Bronze         Silber            Gold", pr.Font10B, Brushes.Black, PX + 75, PY + 9)
          PY = 30

        ' Children's athletics squad printout. If no squad filter text is set, the title shows the
        ' Sparte used to build the squads instead of "Riege" plus the filter.
        Case 30 ' Kinderleichtathletik (für Ausdruck für Riegen)
          PY = 17
          If strFilterSpartenfürDruck = "" Then
            .DrawString("Kinder Leichtathletik     " & strSparte_für_Riegen_erstellung, pr.Font10B, Brushes.Black, PX, CInt(PY))
          Else
            .DrawString("Kinder Leichtathletik     Riege " & strFilterSpartenfürDruck, pr.Font10B, Brushes.Black, PX, CInt(PY))
          End If

          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)

          ' Both caption lines use absolute x positions (9 and 117) rather than PX.
          .DrawString("SN    Riege   Klasse    Alter   Diszipl.    Name", pr.Font9B, Brushes.Black, 9, PY + 9)
          .DrawString("Sprint                Hürde         Standweit       Zonenweit     Reifenhüpfer      Stoßen              Werfen           Laufen", pr.Font9B, Brushes.Black, 117, PY + 9)
          PY = 30

        ' Count of bi-colour certificates. The caption columns run 5, 10, ..., 90, which is 18
        ' captions, 10.5 mm apart from PX + 30. The first lands at 35 + 30 = 65 mm and the last at
        ' 65 + 17 × 10.5 = 243.5 mm.
        Case 31 ' Anzahl bicolor Urkunden
          PY = 15 : PX = 35
          pr.LineH(10, PY, 290, e)
          .DrawString("Anzahl bicolor Urkunden", pr.Font10B, Brushes.Black, PX, CInt(PY + 0.2))
          pr.Right("Seite  " & CStr(Seite + 1), 277, PY, pr.Font10B, e)
          pr.LineH(10, PY + 5, 290, e)
          Dim z2 As Single = 30
          .DrawString("Bi-color", pr.Font12B, Brushes.Black, PX, PY + 9)
          For z As Integer = 5 To 90 Step 5
            .DrawString(CStr(z), pr.Font12B, Brushes.Black, PX + z2, PY + 9)
            z2 = CSng(z2 + 10.5)
          Next
          ' Rows start at 30. PX is left at 35 in the shared field.
          PY = 30

        ' List 0 gets no list header; only the first-page title block above applies to it.
        Case 0

      End Select
    End With
  End Sub


End Class
