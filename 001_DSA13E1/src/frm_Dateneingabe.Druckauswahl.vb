' Sets up and draws the print jobs for the record Erwerber(DS) shown on this form. Each setup
' handler calls DruckHandler_löschen, attaches one page routine to PD.PrintPage, sets strDruckart
' and flag_Dokumentname_mit_Name, and takes the printer name from cbo_Drucker. Most of them only
' prepare the job and enable btn_Drucken_Ausführen and btn_Druckvorschau; the C4 envelope button
' is the only one that calls Print itself. The page routines here (Spezialdruck,
' Druck_Umschlag_C4, Drucken_Leistungsnachweis) share the position fields PX and PY, draw in
' millimetres and each set HasMorePages to False. Which card or form routine is attached depends
' on DSA.akt_Jahr, the DSA and MK mode flags, LSBNr and whether the background form image exists.
Partial Public Class frm_Dateneingabe
    Inherits Form

#Region "Eingabe Pokal-Datensatz / Pokal-Teilnahme"

    Private Sub Spezialdruck(sender As Object, e As Printing.PrintPageEventArgs)
        ClassDSA.DemoDruck(e, False, False)                         'DEMO-Aufruf'

        Dim Font7B As New System.Drawing.Font("Comic Sans MS", 7, FontStyle.Bold)
        Dim Font8B As New System.Drawing.Font("Comic Sans MS", 8, FontStyle.Bold)
        Dim Font10B As New System.Drawing.Font("Comic Sans MS", 10, FontStyle.Bold)
        Dim Font12B As New System.Drawing.Font("Comic Sans MS", 12, FontStyle.Bold)
        Dim Font14B As New System.Drawing.Font("Comic Sans MS", 14, FontStyle.Bold)
        Dim Font16B As New System.Drawing.Font("Comic Sans MS", 16, FontStyle.Bold)
        Dim Font18B As New System.Drawing.Font("Comic Sans MS", 18, FontStyle.Bold)

        ' Fixed position for the name, read as millimetres because PageUnit is switched to
        ' millimetres before anything is drawn.
        PX = 72 : PY = 95

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            'X-Y abhängig von grafik

            With Erwerber(DS)
                pr.Center(.Vorname & " " & .Nachname, PX, PY, Font18B, e)

            End With
        End With

        e.HasMorePages = False    'wird später benötigt, jetzt schon mal mit drücken
    End Sub

    ''' <summary>
    ''' Checks the address and the margins, then attaches Druck_Umschlag_C4 and prints in portrait
    ''' at once, without waiting for the print buttons.
    ''' </summary>
    Private Sub btn_Umschlag_C4_Click(sender As Object, e As EventArgs) Handles btn_Umschlag_C4.Click

        DruckHandler_löschen()
        ' Val reads only a leading number, so an Ort such as "24103 Kiel" gives 24103 and passes,
        ' while a city with no leading postcode gives 0 and stops here.
        If Val(Erwerber(DS).Ort) = 0 Then
            MsgBox("keine gültige Adresse", vbCritical, strPI)
            Exit Sub
        End If
        ' die Abstände werden erst beim Drucken der Seite in Zahlen gewandelt
        If Not IsNumeric(tb_Umschlag_Rand_oben.Text) Or Not IsNumeric(tb_Umschlag_Rand_links.Text) Then
            MsgBox("keine gültigen Abstände", vbCritical, strPI)
            Exit Sub
        End If
        ' The page routine is attached only after both checks pass, so a rejected envelope returns
        ' with no routine attached.
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf Druck_Umschlag_C4
        strDruckart = "Umschlag C4"

        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
            .Print()
        End With

    End Sub

    ''' <summary>
    ''' Whatever was typed in the two margin boxes is converted to numbers here when the page is
    ''' drawn; btn_Umschlag_C4_Click prints only when both boxes hold a number. The top margin
    ''' goes to PX and the left margin goes to PY.
    ''' </summary>
    Private Sub Druck_Umschlag_C4(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'drucken links oben beginnend!!
        PX = tb_Umschlag_Rand_oben.Text
        PY = tb_Umschlag_Rand_links.Text

        Dim Font10B As New System.Drawing.Font("Comics Sans MS", 8, FontStyle.Bold)
        Dim stringFormat As New StringFormat

        ' Vertical direction turns each DrawString into a column, so address lines are spaced by
        ' stepping X, not Y. With a top margin of 100, the sender is at X 100, the name at 95, the
        ' street at 90, the city at 85 and, for abroad, the country at 80, each starting at Y =
        ' left margin.
        stringFormat.FormatFlags = StringFormatFlags.DirectionVertical

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            'X-Y abhängig von grafik

            'Sender: Pokal-Veranstalter für Umschlag C4
            With Erwerber(DS)


                'Sender im Grunddruck
                e.Graphics.DrawString(Kundendaten.Organisation & " * " & Kundendaten.Weg & ", " & Kundendaten.PLZ & " * " & Kundendaten.Ort, pr.Font8, pr.FColor, PX, PY, stringFormat)
                pr.LineV(PX, PY, 65, e)

                'Empfänger
                e.Graphics.DrawString(.Vorname & " " & .Nachname, pr.Font12, pr.FColor, PX - 5, PY, stringFormat)
                e.Graphics.DrawString(.Weg, pr.Font12, pr.FColor, PX - 10, PY, stringFormat)
                ' UCase makes the test case-insensitive. A Land containing "Deutschland" prints
                ' the city as entered; any other value, including an empty one, prints the city in
                ' upper case plus the country as an extra column.
                If Not UCase(.Land).Contains("DEUTSCHLAND") Then        'Adresse ins Ausland
                    e.Graphics.DrawString(UCase(.Ort), pr.Font12, pr.FColor, PX - 15, PY, stringFormat)
                    e.Graphics.DrawString(UCase(.Land), pr.Font12, pr.FColor, PX - 20, PY, stringFormat)
                Else
                    e.Graphics.DrawString(.Ort, pr.Font12, pr.FColor, PX - 15, PY, stringFormat)
                End If

            End With

        End With

        e.HasMorePages = False    'wird später benötigt, jetzt schon mal mit drücken
    End Sub


    ''' <summary>
    ''' Page routine for the performance record of Erwerber(DS). It draws a fixed header block below
    ''' 20 mm, then one row per discipline from either DaGr_beste_Disziplinen or
    ''' DaGr_alleDisziplinen. The grid is chosen by flag_nur_beste_Disziplin_drucken, which the two
    ''' radio handlers below set.
    ''' </summary>
    Sub Drucken_Leistungsnachweis(sender As Object, e As Printing.PrintPageEventArgs)

        ClassDSA.Drucken_Kopf(e, 0, 0, "", "")                         'Ausgabe hier für alle Seiten
        ClassDSA.DemoDruck(e, False, False)                         'DEMO-Aufruf'

        Dim i, z As Integer
        Dim DisziplinsortierungAufsteigend As System.ComponentModel.ListSortDirection

        ' The grid is sorted ascending by its group column first because the row loop prints a
        ' group number only when it differs from the previous row. A failed sort, such as one with
        ' an unknown column name, only beeps, and the rows then print in their current order.
        If flag_nur_beste_Disziplin_drucken Then
            DisziplinsortierungAufsteigend = ComponentModel.ListSortDirection.Ascending
            Try
                DaGr_beste_Disziplinen.Sort(DaGr_beste_Disziplinen.Columns("xxxxGruppe"), DisziplinsortierungAufsteigend)
            Catch ex As Exception
                Beep()
            End Try
        Else
            DisziplinsortierungAufsteigend = ComponentModel.ListSortDirection.Ascending
            Try
                DaGr_alleDisziplinen.Sort(DaGr_alleDisziplinen.Columns("yGruppe"), DisziplinsortierungAufsteigend)
            Catch ex As Exception
                Beep()
            End Try
        End If

        PX = 15

        With e.Graphics
            .PageUnit = GraphicsUnit.Millimeter
            'X-Y abhängig von grafik

            If Erwerber(DS).flag_Datenweitergabesperre Then
                Dim stringFormat As New StringFormat
                stringFormat.FormatFlags = StringFormatFlags.DirectionVertical
                e.Graphics.DrawString("Datenweitergabesperre", pr.Font8, pr.FColor, 10, 35, stringFormat)
                e.Graphics.DrawString("gesetzt!", pr.Font8, pr.FColor, 7, 42, stringFormat)

            End If



            ' Every header line is a fixed offset from PY 20 with PX 15, so adding a line means
            ' shifting the offsets of the ones below.
            PY = 20
            pr.LineH(10, PY, 190, e)
            .DrawString(Erwerber(DS).Titel & " " & Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, pr.Font12B, pr.FColor, PX, PY + 2)

            'Erwerberdaten
            .DrawString("Datensatznummer: " & CStr(DS), pr.Font10, pr.FColor, PX + 114, PY - 5)
            .DrawString("ID-DOSB: " & ClassDSA.Func_Sportler_ID_setzen(DS), pr.Font10, pr.FColor, PX + 129, PY + 1)
            .DrawString("interne PK: " & Erwerber(DS).PKintern, pr.Font10, pr.FColor, PX + 127, PY + 5)
            pr.LineH(10, PY + 10, 190, e)
            .DrawString("GEBURTSDATUM: " & Erwerber(DS).dtGeburt & "      Alter: " & Erwerber(DS).intAlter & "         ALTERSKLASSE: " & Erwerber(DS).AK, pr.Font10, pr.FColor, PX, PY + 12)
            If Erwerber(DS).flag_Gast Then
                .DrawString("Gast", pr.Font10, pr.FColor, PX + 130, PY + 12)
            End If
            .DrawString("SPARTE: " & Erwerber(DS).Sparte, pr.Font10, pr.FColor, PX, PY + 17)
            .DrawString("GRUPPE 1: " & Erwerber(DS).Gruppe1, pr.Font10, pr.FColor, PX + 62, PY + 17)
            .DrawString("GRUPPE 2: " & Erwerber(DS).Gruppe2, pr.Font10, pr.FColor, PX + 120, PY + 17)
            .DrawString("WOHNORT: " & Erwerber(DS).Ort & ", " & Erwerber(DS).Weg & ", " & Erwerber(DS).Land, pr.Font10, pr.FColor, PX, PY + 22)
            .DrawString("TELEFON: " & Erwerber(DS).Telefon & "                     E-Mail: " & Erwerber(DS).EMail, pr.Font10, pr.FColor, PX, PY + 27)

            ' Any byBehindert above 0 adds the first image of frm_Status.ImageList1 and the class
            ' text from strBehKl on the phone line.
            If Erwerber(DS).byBehindert > 0 Then
                e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), PX + 130, PY + 27)    'Behindert
                e.Graphics.DrawString("Kl.: " & strBehKl, pr.Font12B, pr.FColor, PX + 135, PY + 27)
            End If

            .DrawString("BEMERKUNG: " & Erwerber(DS).Bemerkung, pr.Font10, pr.FColor, PX, PY + 32)
            'DSAsErwerb
            Dim x As Integer
            ' Ages above 17 use the adult count and 17 or below use the youth count. The printed
            ' number adds one for the current year, so byDSAsErw 4 at age 18 prints 5.
            If Erwerber(DS).intAlter > 17 Then
                x = Erwerber(DS).byDSAsErw
            Else
                x = Erwerber(DS).byDSAsJug
            End If
            .DrawString("DSA dieses Jahr:   " & CStr(x + 1), pr.Font10, pr.FColor, PX, PY + 37)
            'intSchwimmnachweis_bis
            'Schwimmnachweis_art
            .DrawString("Schwimmnachweis bis:  " & CStr(Erwerber(DS).intSchwimmnachweis_bis) & " - " & Erwerber(DS).Schwimmnachweis_Art, pr.Font10, pr.FColor, PX + 40, PY + 37)
            .DrawString("letzte Urkunde:  " & CStr(Erwerber(DS).intLetzteUrkundeJahr) & "   " & Erwerber(DS).letzteUrkunde & "   Urk. Nr.: " & Erwerber(DS).letzteUrkNr, pr.Font10, pr.FColor, PX, PY + 42)
            'intLetzteUrkundeJahr    'letzteUrkunde    'letzteUrkNr

            pr.LineH(10, PY + 47, 190, e)

            If flag_nur_beste_Disziplin_drucken Then
                .DrawString("die besten abgelegten Disziplinen", pr.Font12B, pr.FColor, PX, 72)
            Else
                .DrawString("alle abgelegten Leistungen", pr.Font12B, pr.FColor, PX, 72)
            End If

            ' Only values 1 to 6 are used as an index into strUrkunde; 0 or anything above 6
            ' prints no certificate line.
            If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 7 Then
                .DrawString("Urkunde " & CStr(DSA.akt_Jahr) & "    " & strUrkunde(Erwerber(DS).byUrkunde), pr.Font12, pr.FColor, PX + 90, 72)
            End If

            ' From here PX is 10 for the column heading and 20 for the rows. Rows start from PY
            ' 82, and each row adds 6 mm, with 3 mm more before every new group number.
            PX = 10 : .DrawString("Grp.      Stufe              Wert            Disziplin                                                Datum    Prüfer   Abnahmeort", pr.Font10B, pr.FColor, PX, 80)
            'Beginn Disziplinen-Drucken Spalte 1
            PY = 82
            'erste Grafik-Zeile ausgeben

            If flag_nur_beste_Disziplin_drucken Then
                'Auflistung der Leistungen ab Zeile 2
                'nur beste Disziplinen
                For i = 0 To DaGr_beste_Disziplinen.RowCount - 1
                    ' Column 0 holds the record number a row belongs to; rows for any other record
                    ' are skipped, so only this record's lines appear.
                    Dim z1 As Integer = DaGr_beste_Disziplinen.Item(0, i).Value

                    PX = 20

                    If z1 = DS Then
                        ' z starts at 0 and keeps the group value of the last printed row. Group
                        ' values 1, 1, 2 therefore print the number before the first and third
                        ' rows. A first group of 0 prints no number and gets no extra gap.
                        If z <> CInt(DaGr_beste_Disziplinen.Item(1, i).Value) Then
                            PY += 3
                            pr.Right(DaGr_beste_Disziplinen.Item(1, i).Value, PX, PY + 2, pr.Font10, e)
                        End If
                        z = DaGr_beste_Disziplinen.Item(1, i).Value
                        ' Cells 2 to 7 hold group, discipline, value, date, examiner and place.
                        ' The value in cell 4 is passed to pr.Right at PX + 40, while the others
                        ' start at fixed offsets from PX.
                        .DrawString(DaGr_beste_Disziplinen.Item(2, i).Value, pr.Font9, pr.FColor, PX + 4, PY + 2)     'Grp
                        pr.Right(DaGr_beste_Disziplinen.Item(4, i).Value, PX + 40, PY + 2, pr.Font9, e)      'Wert
                        .DrawString(DaGr_beste_Disziplinen.Item(3, i).Value, pr.Font9, pr.FColor, PX + 46, PY + 2)      'Disz
                        .DrawString(DaGr_beste_Disziplinen.Item(5, i).Value, pr.Font9, pr.FColor, PX + 112, PY + 2)     'Datum
                        .DrawString(DaGr_beste_Disziplinen.Item(6, i).Value, pr.Font9, pr.FColor, PX + 126, PY + 2)     'Amt
                        .DrawString(DaGr_beste_Disziplinen.Item(7, i).Value, pr.Font9, pr.FColor, PX + 137, PY + 2)    'Abnahmeort
                        pr.LineH(10, PY + 7, 276, e)
                        PY += 6
                    End If
                Next i
            Else
                'Alle Disziplinen
                For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                    ' Same layout and group handling as the branch above, reading
                    ' DaGr_alleDisziplinen instead.
                    Dim z1 As Integer = DaGr_alleDisziplinen.Item(0, i).Value

                    PX = 20

                    If z1 = DS Then
                        If z <> CInt(DaGr_alleDisziplinen.Item(1, i).Value) Then
                            PY += 3
                            pr.Right(DaGr_alleDisziplinen.Item(1, i).Value, PX, PY + 2, pr.Font10, e)
                        End If
                        z = DaGr_alleDisziplinen.Item(1, i).Value
                        .DrawString(DaGr_alleDisziplinen.Item(2, i).Value, pr.Font9, pr.FColor, PX + 4, PY + 2)     'Grp
                        pr.Right(DaGr_alleDisziplinen.Item(4, i).Value, PX + 40, PY + 2, pr.Font9, e)      'Wert
                        .DrawString(DaGr_alleDisziplinen.Item(3, i).Value, pr.Font9, pr.FColor, PX + 46, PY + 2)      'Disz
                        .DrawString(DaGr_alleDisziplinen.Item(5, i).Value, pr.Font9, pr.FColor, PX + 112, PY + 2)     'Datum
                        .DrawString(DaGr_alleDisziplinen.Item(6, i).Value, pr.Font9, pr.FColor, PX + 126, PY + 2)     'Amt
                        .DrawString(DaGr_alleDisziplinen.Item(7, i).Value, pr.Font9, pr.FColor, PX + 137, PY + 2)     'Abnahmeort
                        pr.LineH(10, PY + 7, 276, e)
                        PY += 6
                    End If
                Next i
            End If
        End With

        ' Only one page is produced, however many rows the record has.
        e.HasMorePages = False    'wird später benötigt, jetzt schon mal mit drücken

    End Sub

    ''' <summary>
    ''' Selects the best-disciplines listing by setting flag_nur_beste_Disziplin_drucken to True. It
    ''' only prepares the job in portrait; printing starts from btn_Drucken_Ausführen or
    ''' btn_Druckvorschau.
    ''' </summary>
    Private Sub rdb_alle_Disziplinen_MouseUp(sender As Object, e As MouseEventArgs) Handles rdb_alle_abgelegten_Disziplinen.MouseUp

        DruckHandler_löschen()
        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        'ausdrucken tatsächliche Disziplinen
        flag_Dokumentname_mit_Name = True
        flag_nur_beste_Disziplin_drucken = True
        AddHandler PD.PrintPage, AddressOf Drucken_Leistungsnachweis
        strDruckart = "alle besten Disziplinen"

        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

    End Sub

    ''' <summary>
    ''' Counterpart that lists every recorded performance by setting the flag to False. Both routes
    ''' share Drucken_Leistungsnachweis.
    ''' </summary>
    Private Sub rdb_alle_abgelegten_Leistungen_MouseUp(sender As Object, e As MouseEventArgs) Handles rdb_alle_abgelegten_Leistungen.MouseUp

        DruckHandler_löschen()
        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        'ausdrucken alleDisziplinen
        flag_Dokumentname_mit_Name = True
        flag_nur_beste_Disziplin_drucken = False
        AddHandler PD.PrintPage, AddressOf Drucken_Leistungsnachweis
        strDruckart = "alle abgelegten Leistungen"

        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

    End Sub

    ''' <summary>
    ''' Prepares the test card for a record with byBehindert 0. In DSA mode the image and routine
    ''' follow DSA.akt_Jahr, and in MK mode one 2015 design is used; when neither mode is set, only
    ''' the job name and printer are set.
    ''' </summary>
    Private Sub Prüfkarte_drucken_vorbereitung()
        'Start.DSAModus:
        ' 0=Prgrammstart
        ' 1=Prüfkarte
        ' 2=Prüfkarte Behinderung
        ' 3=Urkunde

        Dim Jahr As Integer

        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        DruckHandler_löschen()

        'Prüfkarte DSA
        If DSA.flag_DSA_Modus Then
            flag_PK_auf_Original = rdb_Prüfkarte_Orginal_bedrucken.Checked

            ' This maps the working year to the form image year that the card draws. For example,
            ' 2018 uses Prüfkarte2017.jpg, 2020 uses Prüfkarte2023.jpg and 2025 uses Prüfkarte2024.jpg.
            Select Case DSA.akt_Jahr
                Case 2013 : Jahr = 2013
                Case 2014 : Jahr = 2014
                Case 2015 : Jahr = 2015
                Case 2016 : Jahr = 2016
                Case 2017, 2018 : Jahr = 2017
                Case 2019, 2020, 2021, 2022, 2023 : Jahr = 2023
                ' A year before 2013 matches no case, so Jahr stays 0 and the image name becomes
                ' Prüfkarte0.jpg.
                Case Is >= 2024 : Jahr = 2024
            End Select

            'Formular vorhanden?
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Prüfkarte" & Jahr & ".jpg")
            ' A missing image unchecks the radio button and ends setup before any page routine is
            ' attached.
            If Not FuncFormular_vorhanden_prüfen(ProgVariablen.PfadFormulare & "Prüfkarte" & Jahr & ".jpg") Then
                rdb_Prüfkarte_drucken.Checked = False
                Exit Sub
            End If
            byDruckdokument = 2
            ' The routine uses its own year ranges: 2024 onward uses Prüfkarte_2024_drucken and
            ' 2017 to 2023 uses Prüfkarte_2017_drucken. So 2020 draws with the 2017 routine over
            ' the 2023 image, and years before 2017 attach no routine.
            Select Case DSA.akt_Jahr 'Now.Year
                Case Is >= 2024
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2024_drucken
                Case Is >= 2017
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2017_drucken
            End Select

        ElseIf DSA.flag_MK_Modus Then
            'Formular vorhanden?:
            If DSA.akt_Jahr > 2014 Then Jahr = 2015
            ' Jahr becomes 2015 only for years after 2014; for earlier years it stays 0 and the
            ' check looks for PK_MK_0.jpg.
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "PK_MK_" & Jahr & ".jpg")
            If Not FuncFormular_vorhanden_prüfen(ProgVariablen.PfadFormulare & "PK_MK_" & Jahr & ".jpg") Then
                rdb_Prüfkarte_drucken.Checked = False
                Exit Sub
            End If

            'TYP 2016 (Referat motorische.....)

            If DSA.akt_Jahr > 2014 Then
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_PK_MK_2015
            End If

        End If

        strDruckart = "Prüfkarte"
        flag_Dokumentname_mit_Name = True
        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

    End Sub

    ''' <summary>
    ''' Same pattern for records whose byBehindert is above 0, with its own year table and page
    ''' routines.
    ''' </summary>
    Private Sub Prüfkarte_behindert_drucken_vorbereitung()
        'Start.DSAModus:
        ' 0=Prgrammstart
        ' 1=Prüfkarte
        ' 2=Prüfkarte Behinderung
        ' 3=Urkunde

        Dim Jahr As Integer

        flag_PK_auf_Original = rdb_Prüfkarte_Orginal_bedrucken.Checked

        ' This maps the working year to the form image year. For example, 2019 uses
        ' PK_Behinderung_2018.jpg and 2026 uses PK_Behinderung_2024.jpg.
        Select Case DSA.akt_Jahr
            Case 2013 : Jahr = 2013
            Case 2014 : Jahr = 2014
            Case 2015 : Jahr = 2015
            Case 2016 : Jahr = 2016
            Case 2017 : Jahr = 2017
            Case 2018, 2019, 2020 : Jahr = 2018
            Case 2021, 2022, 2023 : Jahr = 2021
            Case Is > 2023 : Jahr = 2024
        End Select

        ' Printing onto the original card skips the image check entirely. The handler reset and
        ' the button enabling come after this check, so a missing image returns before they run.
        If Not flag_PK_auf_Original Then
            'Formular vorhanden?
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "PK_Behinderung_" & Jahr & ".jpg")
            If Not FuncFormular_vorhanden_prüfen(ProgVariablen.PfadFormulare & "PK_Behinderung_" & Jahr & ".jpg") Then
                rdb_Prüfkarte_drucken.Checked = False
                Exit Sub
            End If

        End If

        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        DruckHandler_löschen()
        byDruckdokument = 2

        ' Years from 2015 onward each map to a routine, for example 2022 to
        ' PrüfkarteBehinderte_2021_drucken. 2013 and 2014 have an image year but attach no
        ' routine.
        Select Case DSA.akt_Jahr
            Case 2015 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2015_drucken
            Case 2016 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2016_drucken
            Case 2017 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2017_drucken
            Case 2018, 2019, 2019, 2020 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2018_drucken
            Case 2021, 2022, 2023 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2021_drucken
            Case Is > 2023 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2024_drucken
        End Select

        strDruckart = "Prüfkarte Behinderte"
        flag_Dokumentname_mit_Name = True
        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

    End Sub

    ''' <summary>
    ''' One handler serves both card radio buttons. The original-print choice is read inside the
    ''' preparation routines from rdb_Prüfkarte_Orginal_bedrucken.Checked, and byBehindert alone
    ''' decides which preparation runs.
    ''' </summary>
    Private Sub Prüfkarte_drucken(sender As Object, e As EventArgs) Handles rdb_Prüfkarte_drucken.Click, rdb_Prüfkarte_Orginal_bedrucken.Click
        If Erwerber(DS).byBehindert > 0 Then
            Prüfkarte_behindert_drucken_vorbereitung()
        Else
            Prüfkarte_drucken_vorbereitung()
        End If
    End Sub


    ''' <summary>
    ''' Shared handler for three radio buttons. The document is chosen from their Checked state in
    ''' this order: running sheet in landscape, running sheet in portrait, then record sheet.
    ''' </summary>
    Private Sub Laufzettel_drucken(sender As Object, e As EventArgs) Handles rdb_Laufzettel.Click, rdb_Laufzettel_A4_hoch.Click, rdb_Datensatz.Click

        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        DruckHandler_löschen()
        byDruckdokument = 1

        flag_Dokumentname_mit_Name = True

        grp_Auswahl_Disziplinen_Jahr.Visible = False
        ' DoEvents lets the form handle pending messages, such as the repaint after the group box
        ' is hidden, before it may be shown again below.
        Application.DoEvents()

        If DSA.flag_DSA_Modus Then
            ' The year-choice group box appears only in DSA mode, when next year's values exist
            ' and zwListboxJahre_Index is 0 or 1. For the record sheet it moves further down, to
            ' 120, 230.
            If (flag_Werte_nächstes_Jahr_vorhanden = True) And (zwListboxJahre_Index = 0 Or zwListboxJahre_Index = 1) Then
                grp_Auswahl_Disziplinen_Jahr.Visible = True
                rdb_DS_Druck_nächstesJahr.Text = "nächstes Jahr" & vbLf & "neue Werte vorhanden"
                With grp_Auswahl_Disziplinen_Jahr
                    .Visible = True
                    .Location = New Point(73, 125)
                    .Size = New Size(230, 66)
                    If rdb_Datensatz.Checked Then .Location = New Point(120, 230)
                End With
            Else
                rdb_DS_Druck_nächstesJahr.Text = "nächstes Jahr" & vbLf & "keine neuen Werte"               '15.06.25
            End If
        End If

        If rdb_Laufzettel.Checked Then
            AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_quer
            strDruckart = "Laufzettel A4 quer"

            With PD
                .PrinterSettings.PrinterName = cbo_Drucker.Text
                ' This is the only job in the file that sets landscape; every other setup here
                ' sets portrait.
                .DefaultPageSettings.Landscape = True
            End With
        ElseIf rdb_Laufzettel_A4_hoch.Checked Then
            AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
            strDruckart = "Laufzettel A4 hoch"

            With PD
                .PrinterSettings.PrinterName = cbo_Drucker.Text
                .DefaultPageSettings.Landscape = False
            End With
        ElseIf rdb_Datensatz.Checked Then

            AddHandler PD.PrintPage, AddressOf ClassDSA.Druck_Datensatz
            strDruckart = "Datensatz"

            With PD
                .PrinterSettings.PrinterName = cbo_Drucker.Text
                .DefaultPageSettings.Landscape = False
            End With
        Else
            ' With none of the three checked, no routine is attached and the year box stays
            ' hidden.
            grp_Auswahl_Disziplinen_Jahr.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Family scoring sheet in portrait; the page routine is ClassDSA.Drucken_Familienwertung.
    ''' </summary>
    Private Sub Drucken_Familienwertung(sender As Object, e As EventArgs) Handles rdb_Familienwertung.Click

        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        DruckHandler_löschen()
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Familienwertung
        strDruckart = "Familienwertung"

        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With


    End Sub

    Private Sub rdb_Familien_Meldebogen_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Familien_Meldebogen.Click
        btn_Drucken_Ausführen.Enabled = True
        btn_Druckvorschau.Enabled = True
        DruckHandler_löschen()
        flag_Dokumentname_mit_Name = True

        ' LSBNr picks the state-specific family form: the values 1, 3, 6 and 9 each attach a
        ' routine. Any other value attaches none, while the print buttons are already enabled.
        Select Case LSBNr
            Case 1
                AddHandler PD.PrintPage, AddressOf ClassDSA.Fam_Meldekarte_SH_drucken
                strDruckart = "SH Meldebogen Familiensportabzeichen"
            Case 3
                AddHandler PD.PrintPage, AddressOf ClassDSA.Fam_Meldekarte_NS_drucken       '15.06.25
                strDruckart = "SH Meldebogen Familiensportabzeichen"
            Case 6
                AddHandler PD.PrintPage, AddressOf ClassDSA.Fam_Meldekarte_Hessen_drucken
                strDruckart = "Hessen Meldebogen Familiensportabzeichen"
            Case 9
                AddHandler PD.PrintPage, AddressOf ClassDSA.Fam_Bescheinigung_BY_drucken
                strDruckart = "Hessen Meldebogen Familiensportabzeichen"
        End Select

        With PD
            .PrinterSettings.PrinterName = cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With


    End Sub

    ''' <summary>
    ''' Sets byDruckdokument to 3 for the certificate and calls SetPageSize with A4 before setting
    ''' orientation and printer.
    ''' </summary>
    Private Sub Drucken_Urkunde(sender As Object, e As EventArgs) Handles rdb_Urkunde_drucken.Click
        'Start.DSAModus:
        ' 0=Prgrammstart
        ' 1=Prüfkarte
        ' 2=Prüfkarte Behinderung
        ' 3=Urkunde

        DruckHandler_löschen()
        btn_Druckvorschau.Enabled = True
        btn_Drucken_Ausführen.Enabled = True
        byDruckdokument = 3 'Urkunde
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_DSA
        strDruckart = "Urkunde"

        With PD
            SetPageSize(Printing.PaperKind.A4)
            .DefaultPageSettings.Landscape = False         'hier nun sowieso ist automatisch Hochformat
            .PrinterSettings.PrinterName = cbo_Drucker.Text
        End With

    End Sub

    ''' <summary>
    ''' Participant certificate on A4. Unlike Drucken_Urkunde, it leaves byDruckdokument unchanged
    ''' and is wired to MouseUp rather than Click.
    ''' </summary>
    Private Sub Teilnehmer_Urkunde_drucken(sender As Object, e As EventArgs) Handles rdb_Teilnehmerurkunde_drucken.MouseUp
        'Start.DSAModus:
        ' 0=Prgrammstart
        ' 1=Prüfkarte
        ' 2=Prüfkarte Behinderung
        ' 3=Urkunde NUR DSA!
        ' 99=Teilnehmer-Urkunde

        DruckHandler_löschen()
        btn_Druckvorschau.Enabled = True
        btn_Drucken_Ausführen.Enabled = True
        flag_Dokumentname_mit_Name = True
        AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4
        SetPageSize(Printing.PaperKind.A4)
        strDruckart = "Teilnehmer-Urkunde"
        With PD
            .DefaultPageSettings.Landscape = False         'hier nun sowieso ist automatisch Hochformat
            .PrinterSettings.PrinterName = cbo_Drucker.Text
        End With

    End Sub


#End Region

End Class
