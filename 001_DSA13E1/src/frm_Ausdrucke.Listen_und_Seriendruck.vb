Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing

Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    ' Zeilenzähler von Druck_mögliche_Disziplinen (Seitenzähler co in Start)
    Private cn As Integer

    ' Seiten- und Zeilenzähler der übrigen Listen (wie co/cn)
    Private intDruckSeite As Integer
    ''' <summary>
    ''' Index of the next row to print. Each page handler resumes from here and sets it back to 0
    ''' once the last row is reached.
    ''' </summary>
    Private intDruckZeile As Integer

    ''' <summary>
    ''' Group number (1 to 4) of the discipline whose start list is being printed.
    ''' Startlisten_drucken falls back to it when no grid row is selected.
    ''' </summary>
    Private bySL_Gruppe As Byte
    ''' <summary>
    ''' When True, Bedingungen_Drucken takes the value index from byIndexWerteArray instead of the
    ''' sex buttons, and the page title adds the disability class.
    ''' </summary>
    Private flag_Bedingungen_Beh As Boolean
    ''' <summary>
    ''' Rows of the complete ranking list. A one-element array is a discipline heading; a
    ''' five-element array is one result row.
    ''' </summary>
    Private listBestenliste_gesamt As New List(Of String())

#Region "Hilfe"
#End Region

#Region "Filter: Sparten / Gruppen / Riegen und Ordnung"

    ''' <summary>
    ''' Füllt DaGr_Anzeige mit den Bezeichnungen nach byFilterModus_Gruppe
    ''' (0 Sparte, 1 Gruppe1, 2 Gruppe2, 3 Riege); Spalte 0 = Anzahl Datensätze, Spalte 2 = Bezeichnung
    ''' </summary>
    Public Sub DaGr_Anzeige_füllen()
        ' Labels and counts are kept in two parallel lists, so position idx in listBez always
        ' belongs to listAnzahl(idx). Each record's label is found by a linear IndexOf.
        Dim listBez As New List(Of String)
        Dim listAnzahl As New List(Of Integer)
        Dim s1 As String = ""

        ' Every slot up to DSA.maxDimDaten is visited. Only unlocked records with a real surname
        ' count, so empty slots and slots marked "|" are ignored.
        For i As Integer = 0 To DSA.maxDimDaten
            With Erwerber(i)
                If .byGesperrt = 0 And .Nachname <> "|" And .Nachname <> "" Then
                    Select Case byFilterModus_Gruppe
                        Case 0 : s1 = .Sparte
                        Case 1 : s1 = .Gruppe1
                        Case 2 : s1 = .Gruppe2
                        Case 3 : s1 = .intRiege.ToString
                    End Select
                    ' A Nothing group field is counted under the empty label. Example: Sparte
                    ' values "A", "B", Nothing, "A" give the rows A with 2, B with 1 and "" with
                    ' 1.
                    If s1 Is Nothing Then s1 = ""
                    Dim idx As Integer = listBez.IndexOf(s1)
                    If idx < 0 Then
                        listBez.Add(s1)
                        listAnzahl.Add(1)
                    Else
                        listAnzahl(idx) += 1
                    End If
                End If
            End With
        Next

        ' The grid is rebuilt from scratch. Column 0 holds the count, column 1 stays empty and
        ' column 2 holds the label.
        DaGr_Anzeige.Rows.Clear()
        For i As Integer = 0 To listBez.Count - 1
            DaGr_Anzeige.Rows.Add(listAnzahl(i), "", listBez(i))
        Next
        ' Sorting by the label column happens after all rows are added, so the order in which
        ' labels were first found does not matter.
        DaGr_Anzeige.Sort(DaGr_Anzeige.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        DaGr_Anzeige.ClearSelection()
    End Sub

    ''' <summary>
    ''' DaGr_Namen nach der gewählten Ordnung sortieren
    ''' </summary>
    Private Sub Ordnung_setzen()
        With DaGr_Namen
            ' With no rows there is nothing to sort, and flag_Ordnung_StartNr keeps its previous
            ' value.
            If .RowCount = 0 Then Exit Sub
            ' The flag is cleared first and only the start-number branch sets it again. It is
            ' therefore True exactly when the grid was just ordered by start number.
            flag_Ordnung_StartNr = False
            ' Only the first checked option applies. If none of the five is checked, the grid
            ' keeps its current order.
            If rdb_Ordnung_alpha.Checked Then
                .Sort(.Columns("xNamen"), System.ComponentModel.ListSortDirection.Ascending)
            ElseIf rdb_Ordnung_StartNr.Checked Then
                flag_Ordnung_StartNr = True
                .Sort(.Columns("xxStartNR"), System.ComponentModel.ListSortDirection.Ascending)
            ElseIf rdb_Ordnung_Riegen.Checked Then
                .Sort(.Columns("xxRiege"), System.ComponentModel.ListSortDirection.Ascending)
            ElseIf rdb_Ordnung_Alter.Checked Then
                .Sort(.Columns("xxAlter"), System.ComponentModel.ListSortDirection.Ascending)
            ElseIf rdb_Ordnung_Klassen.Checked Then
                .Sort(.Columns("xxKlassen"), System.ComponentModel.ListSortDirection.Ascending)
            End If
        End With
    End Sub

#End Region

#Region "Seriendruck"

    ''' <summary>
    ''' Seriendruck ab der gewählten Zeile von DaGr_Serie: je Datensatz den Druck für
    ''' bySeriendruckDokumente auslösen, das Druckdatum setzen und die Daten speichern
    ''' </summary>
    Private Sub Seriendruck_ausführen(ByVal Zeile As Integer)
        Dim strDokument As String = ""
        Dim flag_quer As Boolean

        ' A start row outside the grid ends at once, without checking forms or saving.
        If Zeile < 0 Or Zeile >= DaGr_Serie.RowCount Then Exit Sub

        ' Background forms are checked once before the loop, because the needed files depend only
        ' on bySeriendruckDokumente and the year, not on the record.
        Seriendruck_Formulare_holen()

        ' Printing runs from the chosen row to the end of DaGr_Serie. Column 0 of each row holds
        ' the Erwerber index, which the print handlers read through the shared DS.
        For z As Integer = Zeile To DaGr_Serie.RowCount - 1
            DS = CInt(DaGr_Serie(0, z).Value)
            flag_quer = False
            ' Cleared for every record, so Seriendruck_Datum_setzen stamps a test card only when
            ' this record's own print raised the flag.
            flag_PK_gedruckt = False

            ' The handler is attached anew for each record, because for codes 2 and 11 the choice
            ' depends on this person's byBehindert. A False result (an unknown code, or no
            ' external certificate for code 17) ends the whole series, but records printed before
            ' are still saved.
            If Not Seriendruck_Handler_setzen(strDokument, flag_quer) Then Exit For

            ' The job name carries the person's name, so each job can be told apart in the print
            ' queue. The printer comes from the main menu; the orientation comes from the handler
            ' choice.
            With PD
                .DocumentName = strDokument & " " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname
                .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
                .DefaultPageSettings.Landscape = flag_quer
            End With

            ' Seriendruck ohne Druckvorschau (grp_Auswahllisten: "Seriendruckfunktionen (ohne Druckvorschau)")
            PD.Print()

            ' The date stamp is set only after PD.Print has returned for this record.
            Seriendruck_Datum_setzen()
            ' Selecting the row marks progress in the grid, so after a stop the user can see where
            ' to resume.
            DaGr_Serie.Rows(z).Selected = True

            ' There is no question after the last row. Answering No stops the series; everything
            ' already printed is kept and saved below.
            If z < DaGr_Serie.RowCount - 1 Then
                If MsgBox("Weiter mit " & CStr(DaGr_Serie(1, z + 1).Value) & " ?", vbYesNo + vbQuestion, strPI) = vbNo Then Exit For
            End If
        Next

        ' Handlers are removed before saving, so PD carries no series handler into later prints.
        ' The save writes the date stamps of all records printed in this run.
        DruckHandler_löschen()
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
    End Sub

    ''' <summary>
    ''' die Formulare (Hintergrundgrafiken) für bySeriendruckDokumente von der Web-Seite holen
    ''' </summary>
    Private Sub Seriendruck_Formulare_holen()
        ' Collects the file names of the background images the chosen document needs. Codes not
        ' listed here need none.
        Dim listFormulare As New List(Of String)
        Select Case bySeriendruckDokumente
            Case 1, 10
                listFormulare.Add("Fotoverbot.png")
            Case 2
                ' When test cards are printed onto preprinted originals, no background is needed,
                ' so no file is checked.
                If flag_PK_auf_Original Then Exit Sub
                Select Case DSA.akt_Jahr
                    ' Year ranges pick the card layout. Example: akt_Jahr 2019 checks
                    ' Prüfkarte2017.jpg, Prüfkarte2023.jpg, PK_Behinderung_2018.jpg and
                    ' DBS_Logo.png; 2025 falls into the 2024 files of Case Else.
                    Case Is <= 2016 : listFormulare.Add("Prüfkarte2016.jpg")
                    Case 2017 To 2023 : listFormulare.AddRange({"Prüfkarte2017.jpg", "Prüfkarte2023.jpg"})
                    Case Else : listFormulare.Add("Prüfkarte2024.jpg")
                End Select
                Select Case DSA.akt_Jahr
                    ' Up to 2017 the file name is built from the year itself, so 2016 gives
                    ' PK_Behinderung_2016.jpg.
                    Case Is <= 2017 : listFormulare.Add("PK_Behinderung_" & DSA.akt_Jahr & ".jpg")
                    Case 2018, 2019, 2020 : listFormulare.Add("PK_Behinderung_2018.jpg")
                    Case 2021, 2022, 2023 : listFormulare.Add("PK_Behinderung_2021.jpg")
                    Case Else : listFormulare.Add("PK_Behinderung_2024.jpg")
                End Select
                listFormulare.Add("DBS_Logo.png")
            Case 11
                listFormulare.Add("Datenschutz_Behinderte_2024.jpg")
            Case 12
                listFormulare.Add("PK_MK_2015.jpg")
        End Select
        ' Each file name is passed, together with the forms folder, to
        ' ClassProgs.CheckFormular_vorhanden, one call per name.
        For Each strFormular As String In listFormulare
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, strFormular)
        Next
    End Sub

    ''' <summary>
    ''' hängt den PrintPage-Handler für bySeriendruckDokumente und DS an (Tabelle der Seriendruck-Codes)
    ''' </summary>
    Private Function Seriendruck_Handler_setzen(ByRef strDokument As String, ByRef flag_quer As Boolean) As Boolean
        ' All earlier handlers are removed first, so exactly one PrintPage handler from the cases
        ' below is active for this record.
        DruckHandler_löschen()

        ' strDokument and flag_quer are returned by reference. flag_quer is set only for the
        ' landscape codes 1 and 16; otherwise it keeps the False the caller set.
        Select Case bySeriendruckDokumente
            Case 1
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_quer
                strDokument = "Laufzettel"
                flag_quer = True
            Case 10
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Laufzettel_hoch
                strDokument = "Laufzettel"
            Case 2
                ' Test cards for people with a disability follow their own year layouts. For
                ' example, akt_Jahr 2022 uses the 2021 version, and any year after 2023 uses the
                ' 2024 version.
                If Erwerber(DS).byBehindert > 0 Then
                    Select Case DSA.akt_Jahr
                        Case Is <= 2015 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2015_drucken
                        Case 2016 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2016_drucken
                        Case 2017 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2017_drucken
                        Case 2018, 2019, 2020 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2018_drucken
                        Case 2021, 2022, 2023 : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2021_drucken
                        Case Else : AddHandler PD.PrintPage, AddressOf ClassDSA.PrüfkarteBehinderte_2024_drucken
                    End Select
                Else
                    ' Without a disability there are three layouts: up to 2016, 2017 to 2023, and
                    ' from 2024 on.
                    Select Case DSA.akt_Jahr
                        Case Is <= 2016 : AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2016_drucken
                        Case 2017 To 2023 : AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2017_drucken
                        Case Else : AddHandler PD.PrintPage, AddressOf ClassDSA.Prüfkarte_2024_drucken
                    End Select
                End If
                strDokument = "Prüfkarte"
            Case 3
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Urkunde_DSA
                strDokument = "Urkunde"
            Case 5
                AddHandler PD.PrintPage, AddressOf frm_Dateneingabe.Drucken_Leistungsnachweis
                strDokument = "Leistungsnachweis"
            Case 6
                AddHandler PD.PrintPage, AddressOf ClassDSA.Druck_Datensatz
                strDokument = "Datenblatt"
            Case 11
                ' The privacy statement also depends on byBehindert. Everyone else gets the
                ' handler on this form.
                If Erwerber(DS).byBehindert > 0 Then
                    AddHandler PD.PrintPage, AddressOf ClassDSA.drucken_Datenschutzerklärung_beh
                Else
                    AddHandler PD.PrintPage, AddressOf Druck_Datenschutzerklärung
                End If
                strDokument = "Datenschutzerklärung"
            Case 12
                AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_PK_MK_2015
                strDokument = "Mehrkampfwertungskarte"
            Case 13
                ' On a Sportivationstag the A4 participant certificate with name replaces the DSA
                ' participant certificate.
                If flag_Sportivationstag Then
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Teilnehmer_Urkunde_Namen_Sportitag_A4
                Else
                    AddHandler PD.PrintPage, AddressOf ClassDSA.Drucken_Teilnehmerukunde_DSA
                End If
                strDokument = "Teilnehmerurkunde"
            Case 14
                ' Code 14 picks one of the two children's score cards on this form; both are drawn
                ' by Kinder_Wertungskarte_drucken.
                If flag_Sportivationstag Then
                    AddHandler PD.PrintPage, AddressOf Drucken_KiLa_BSN_Wertungskarte
                Else
                    AddHandler PD.PrintPage, AddressOf Drucken_DLV_Kinder_Wertungskarte
                End If
                strDokument = "DLV Kinder-Wertungskarte"
            Case 15
                AddHandler PD.PrintPage, AddressOf ClassDSA.Schwimmnachweis_drucken
                strDokument = "Schwimmnachweis"
            Case 16
                AddHandler PD.PrintPage, AddressOf Drucken_Startnummer
                strDokument = "Startnummer"
                flag_quer = True
            Case 17
                ' Code 17 attaches no handler here. The outcome of
                ' ClassDSA.Ukunde_MK_extern_auswählen is read back through
                ' flag_Urkunde_MK_vorhanden, and False stops the series.
                ClassDSA.Ukunde_MK_extern_auswählen()
                If Not flag_Urkunde_MK_vorhanden Then Return False
                strDokument = "MK Urkunde"
            ' Any other code, such as 4 or 7, returns False. This ends the series in
            ' Seriendruck_ausführen before anything is printed for the record.
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Druckdatum bzw. Kennzeichen für den gedruckten Seriendruck-Datensatz setzen
    ''' </summary>
    Private Sub Seriendruck_Datum_setzen()
        ' Only the field matching the printed document gets today's date. Codes 5, 6, 11, 12 and
        ' 15 leave the record unchanged.
        With Erwerber(DS)
            Select Case bySeriendruckDokumente
                ' Code 14 (children's score card) is stamped in the same field as a Laufzettel.
                Case 1, 10, 14
                    .dtLaufzettelgedruckt = DateTime.Today
                Case 2
                    ' The test card date is set when flag_PK_gedruckt was raised during printing
                    ' or the person has a disability. Otherwise the field keeps its old value.
                    If flag_PK_gedruckt Or .byBehindert > 0 Then .dtPrüfkartegedruckt = DateTime.Today
                Case 3, 13, 17
                    .dtUrkundegedruckt = DateTime.Today
                ' For the start number a Boolean mark is kept instead of a date.
                Case 16
                    .flag_StartNr_Gedruckt = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Startnummer A4 quer für DS (Seriendruck-Code 16)
    ''' </summary>
    Public Sub Drucken_Startnummer(sender As Object, e As PrintPageEventArgs)
        ' The number is printed in 200 pt bold, with a new Font object for each page.
        Dim font_Nummer As New Font("Arial", 200, FontStyle.Bold)
        ' Coordinates are in millimetres. x = 148 is the horizontal middle of a 297 mm wide
        ' landscape A4 page; Seriendruck_Handler_setzen requests landscape through flag_quer for
        ' code 16.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ClassDSA.DemoDruck(e, True, False)
        ' The number sits near the top at 40 mm, the name at 170 mm and the Sparte at 182 mm, all
        ' centred on the same axis.
        pr.Center(Erwerber(DS).intStNr.ToString, 148, 40, font_Nummer, e)
        pr.Center(Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, 148, 170, pr.Font24B, e)
        pr.Center(Erwerber(DS).Sparte, 148, 182, pr.Font16B, e)
        ' Each record prints on exactly one page.
        e.HasMorePages = False
    End Sub

#End Region

#Region "Wertungskarten Kinderleichtathletik"

    ''' <summary>
    ''' DLV Kinderleichtathletik Wertungskarte (Aufbau wie ClsDSA.Drucken_Wertungskarte_Sporti)
    ''' </summary>
    Public Sub Drucken_DLV_Kinder_Wertungskarte(sender As Object, e As PrintPageEventArgs)
        ' Only the title differs between the two score cards; Kinder_Wertungskarte_drucken draws
        ' the whole layout.
        Kinder_Wertungskarte_drucken(e, "DLV Kinderleichtathletik - Wertungskarte")
    End Sub

    ''' <summary>
    ''' KiLa Wertungskarte BSN (Sportivationstag), Aufbau wie Drucken_DLV_Kinder_Wertungskarte
    ''' </summary>
    Public Sub Drucken_KiLa_BSN_Wertungskarte(sender As Object, e As PrintPageEventArgs)
        Kinder_Wertungskarte_drucken(e, "Kinderleichtathletik BSN - Wertungskarte")
    End Sub

    ''' <summary>
    ''' Draws one score card for the person DS on a millimetre grid starting at 20/20. Top to
    ''' bottom: title, a 170 mm wide name box, a table with one row per MK discipline (three attempt
    ''' boxes and a points box each), then the total and the place and date.
    ''' </summary>
    Private Sub Kinder_Wertungskarte_drucken(e As PrintPageEventArgs, strTitel As String)
        Dim X As Single = 20
        Dim Y As Single = 20
        ' The age-class label falls back to U 8 when AK contains none of the checked ranges. For
        ' example, an AK containing "10-11" prints "U 12".
        Dim strAltersklasse As String = "U 8"

        With Erwerber(DS)
            If .AK.Contains("8-9") Then
                strAltersklasse = "U 10"
            ElseIf .AK.Contains("10-11") Then
                strAltersklasse = "U 12"
            ElseIf .AK.Contains("12-13") Then
                strAltersklasse = "U 14"
            End If
        End With

        Dim MK As Graphics = e.Graphics
        MK.PageUnit = GraphicsUnit.Millimeter
        ClassDSA.DemoDruck(e, False, False)

        MK.DrawString(strTitel, pr.Font16B, pr.FColor, X, Y)
        ' The extra heading is drawn only when enabled and not empty. Y advances by 18 either way,
        ' so the layout below never shifts.
        If DSA.flag_MK_Überschrift_nutzen And DSA.MK_Überschrift_Ausdrucke <> "" Then
            MK.DrawString(DSA.MK_Überschrift_Ausdrucke, pr.Font12, pr.FColor, X, Y + 8)
        End If
        Y += 18
        MK.DrawRectangle(pr.blackPen, X, Y, 170, 24)
        MK.DrawString(Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname, pr.Font14B, pr.FColor, X + 2, Y + 2)
        MK.DrawString(strAltersklasse & "   Jahrgang " & Erwerber(DS).dtGeburt.Year.ToString, pr.Font12, pr.FColor, X + 2, Y + 10)
        MK.DrawString("Riege " & Erwerber(DS).intRiege & "   StartNr " & Erwerber(DS).intStNr, pr.Font12, pr.FColor, X + 100, Y + 10)
        MK.DrawString(Erwerber(DS).Sparte & "  " & Erwerber(DS).Klasse, pr.Font10, pr.FColor, X + 2, Y + 17)

        Y += 32
        MK.DrawString("Disziplin", pr.Font10B, pr.FColor, X, Y)
        MK.DrawString("1. Versuch", pr.Font10B, pr.FColor, X + 70, Y)
        MK.DrawString("2. Versuch", pr.Font10B, pr.FColor, X + 95, Y)
        MK.DrawString("3. Versuch", pr.Font10B, pr.FColor, X + 120, Y)
        MK.DrawString("Punkte", pr.Font10B, pr.FColor, X + 148, Y)
        Y += 6
        ' Discipline slots are counted from 1. Empty slots are skipped without using a row, so the
        ' table closes up. Rows are 10 mm apart.
        For IDX As Integer = 1 To byAnzahl_MK
            If strDisziplinMK(IDX, DS) <> "" Then
                MK.DrawString(strDisziplinMK(IDX, DS), pr.Font10, pr.FColor, X, Y + 2)
                ' Attempt boxes are 22 mm wide on a 25 mm step from X+70, so they start at 90, 115
                ' and 140 mm. The points box at X+148 ends at 190 mm, flush with the name box.
                For v As Integer = 0 To 2
                    MK.DrawRectangle(pr.blackPen, X + 70 + v * 25, Y, 22, 8)
                Next
                MK.DrawRectangle(pr.blackPen, X + 148, Y, 22, 8)
                ' Value and points are filled in only when a result exists; otherwise the boxes
                ' stay blank for handwriting.
                If strWerteMK(IDX, DS) <> "" Then
                    MK.DrawString(strWerteMK(IDX, DS), pr.Font10, pr.FColor, X + 71, Y + 2)
                    ' The points are right-aligned to X+168, 2 mm inside the right edge of the
                    ' points box.
                    pr.Right(intPunkteMK(IDX, DS), X + 168, Y + 2, pr.Font10, e)
                End If
                Y += 10
            End If
        Next

        Y += 6
        MK.DrawString("Gesamtpunkte:", pr.Font12B, pr.FColor, X + 100, Y)
        ' A total of 0 or less leaves the total field empty.
        If int_BJS_GesamtPunkte(DS) > 0 Then pr.Right(int_BJS_GesamtPunkte(DS).ToString, X + 168, Y, pr.Font12B, e)
        ' The place is Kundendaten.Ort, and the date is today in the short date format of the
        ' current culture.
        MK.DrawString(Kundendaten.Ort & ", den " & DateTime.Today.ToString("d"), pr.Font10, pr.FColor, X, Y + 14)

        e.HasMorePages = False
        MK = Nothing
    End Sub

#End Region

#Region "Sammellaufzettel"

    ''' <summary>
    ''' Sammellaufzettel vorbereiten und drucken (aus Listenwählen_öffnen)
    ''' </summary>
    Private Sub Sammellaufzettel()
        ' Previous handlers are removed first; exactly one of the four page handlers below is then
        ' attached.
        DruckHandler_löschen()

        ' An empty name grid only shows a message, and nothing is printed.
        If DaGr_Namen.RowCount = 0 Then
            MsgBox("keine Datensätze entsprechen den Vorgaben.", vbInformation + vbOKOnly, strPI)
            Exit Sub
        End If

        ' BJS mode and DSA mode use separate layouts, and each shows its own option group.
        If DSA.flag_BJS_Modus Then
            grp_Sammellaufzettel_BJS.Visible = True
            If rdb_SamLfz_BJS_alle_Disziplinen.Checked Then
                AddHandler PD.PrintPage, AddressOf Drucken_Sammellaufzettel_BJS
            Else
                AddHandler PD.PrintPage, AddressOf Drucken_Sammel_Lfz_BJS_kurz
            End If
        Else
            grp_Sammellaufzettel_DSA.Visible = True
            If chk_GruppenPK_als_Laufzettel.Checked Then
                AddHandler PD.PrintPage, AddressOf Sammellaufzettel_GruppenPK_drucken
            Else
                AddHandler PD.PrintPage, AddressOf Sammellaufzettel_drucken
            End If
        End If

        ' Both counters start at 0, so the page handler begins with the first row and page 1. The
        ' handlers reset them again after the last row.
        intDruckSeite = 0
        intDruckZeile = 0
        Druck_auslösen("Sammellaufzettel " & strFilterSpartenfürDruck, 0)
    End Sub

    ''' <summary>
    ''' Disziplinen des gewählten Bereichs (rdb_SamLfz_*) für Geschlecht GS
    ''' </summary>
    Private Function FuncSammellaufzettel_Disziplinen(xGS As Integer) As List(Of Integer)
        ' Returns the discipline indexes of sex xGS that match the checked area, at most seven of
        ' them.
        Dim listDiszi As New List(Of Integer)
        For i As Integer = 0 To maxDisziplinen(xGS)
            Dim d As String = strSportDisziplin(xGS, i)
            ' Empty slots and disciplines marked "durch Verband" never become columns.
            If d = "" Or d = "durch Verband" Then Continue For
            Dim ok As Boolean = False
            ' Matching is by case-sensitive substring, which is why both "wurf" and "Wurf" are
            ' tested. Several tests may hold for one name, but its index is still added only once.
            If rdb_SamLfz_Laufen.Checked And d.Contains("Lauf") Then ok = True
            If rdb_SamLfz_Schwimmen.Checked And d.Contains("Schwimm") Then ok = True
            If rdb_SamLfz_Turnen.Checked And d.Contains("Turnen") Then ok = True
            If rdb_SamLfz_Stoss.Checked And (d.Contains("stoß") Or d.Contains("Kugel") Or d.Contains("Stein")) Then ok = True
            If rdb_SamLfz_SprungWurf.Checked And (d.Contains("sprung") Or d.Contains("wurf") Or d.Contains("Wurf") Or d.Contains("ball")) Then ok = True
            If rdb_SamLfz_erw_LK.Checked And d.Contains("erw.LK") Then ok = True
            If ok Then listDiszi.Add(i)
            ' Seven columns of 28 mm starting at 80 mm reach 276 mm, just inside the 277 mm line
            ' width, so further matches are cut off.
            If listDiszi.Count = 7 Then Exit For
        Next
        Return listDiszi
    End Function

    ''' <summary>
    ''' Sammellaufzettel DSA A4 quer: Namen aus DaGr_Namen, Bedingungen je AK (wie Laufzettel_Sammel_Blanko_drucken)
    ''' </summary>
    Private Sub Sammellaufzettel_drucken(sender As Object, e As PrintPageEventArgs)
        Dim xDS As Integer
        Dim PX3 As Single

        ' The header call gets the page counter before it is increased; the page number printed at
        ' the right is the increased value.
        ClassDSA.Drucken_Kopf(e, 8, intDruckSeite, strFilterGS & "  " & strFilterAK, "")
        ClassDSA.DemoDruck(e, True, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1

        ' PX and PY are shared position fields and are set here at the start of every page.
        PX = 10 : PY = 12
        e.Graphics.DrawString("Sammellaufzettel  " & strFilterSpartenfürDruck, pr.Font12B, pr.FColor, PX, PY)
        pr.Right("Seite " & intDruckSeite.ToString, 277, PY, pr.Font10, e)
        PY += 8

        ' Kopf: Disziplinen (weiblich)
        Dim listDiszi As List(Of Integer) = FuncSammellaufzettel_Disziplinen(0)
        ' The header is labelled from whichever sex has more matching disciplines, female on a
        ' tie. Rows below use the list for each person's own sex, so a row's columns can differ
        ' from the header.
        Dim listDisziM As List(Of Integer) = FuncSammellaufzettel_Disziplinen(1)
        PX3 = 80
        For Each i As Integer In If(listDiszi.Count >= listDisziM.Count, listDiszi, listDisziM)
            e.Graphics.DrawString(strSportDisziplin(If(listDiszi.Count >= listDisziM.Count, 0, 1), i), pr.Font7B, pr.FColor, PX3, PY)
            PX3 += 28
        Next
        PY += 5
        pr.LineH(10, PY, 277, e)

        ' The loop resumes at the field intDruckZeile and runs one step past the last row. That
        ' extra step ends the document and resets both counters, so the next print starts fresh.
        For intDruckZeile = intDruckZeile To DaGr_Namen.RowCount
            If intDruckZeile = DaGr_Namen.RowCount Then
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            ' At PY above 185 mm the page is full. Exit For leaves intDruckZeile on the row not
            ' yet printed, and HasMorePages below makes the next page start with it.
            If PY > 185 Then Exit For

            xDS = CInt(DaGr_Namen(0, intDruckZeile).Value)
            ' With the "without certificate" option, people with byUrkunde > 0 are skipped and
            ' take no space on the page.
            If rdb_Sammelliste_ohneUrkunde.Checked And Erwerber(xDS).byUrkunde > 0 Then Continue For

            With Erwerber(xDS)
                e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9B, pr.FColor, PX, PY + 1)
                e.Graphics.DrawString(ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht) & "  " & .intAlter, pr.Font8, pr.FColor, PX + 48, PY + 1)
                PX3 = 80
                For Each i As Integer In FuncSammellaufzettel_Disziplinen(.byGeschlecht)
                    ' An "x" in the bronze table means the discipline does not apply to this age
                    ' class. The cell stays empty but still gets its separator line.
                    If strBedingungBronze(.byGeschlecht, i, .byAK) <> "x" Then
                        e.Graphics.DrawString("B " & strBedingungBronze(.byGeschlecht, i, .byAK), pr.Font6, pr.FColor, PX3, PY)
                        e.Graphics.DrawString("S " & strBedingungSilber(.byGeschlecht, i, .byAK), pr.Font6, pr.FColor, PX3, PY + 2.5)
                        e.Graphics.DrawString("G " & strBedingungGold(.byGeschlecht, i, .byAK), pr.Font6, pr.FColor, PX3, PY + 5)
                    End If
                    pr.LineV(PX3 - 1, PY, 8, e)
                    PX3 += 28
                Next
            End With
            ' Each person takes an 8 mm row, holding the three 2.5 mm lines for bronze, silver and
            ' gold.
            PY += 8
            pr.LineH(10, PY, 277, e)
        Next

        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Gruppenprüfkarte als Laufzettel (chk_GruppenPK_als_Laufzettel), je Zeile ein Name mit leeren Gruppenfeldern
    ''' </summary>
    Private Sub Sammellaufzettel_GruppenPK_drucken(sender As Object, e As PrintPageEventArgs)
        Dim xDS As Integer
        ' The four group names are only column headings; the fields under them are left empty to
        ' be filled in by hand.
        Dim strGruppe() As String = {"Ausdauer", "Kraft", "Schnelligkeit", "Koordination"}

        ClassDSA.Drucken_Kopf(e, 8, intDruckSeite, strFilterGS & "  " & strFilterAK, "")
        ClassDSA.DemoDruck(e, True, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1

        PX = 10 : PY = 12
        e.Graphics.DrawString("Gruppenprüfkarte als Laufzettel  " & strFilterSpartenfürDruck, pr.Font12B, pr.FColor, PX, PY)
        pr.Right("Seite " & intDruckSeite.ToString, 277, PY, pr.Font10, e)
        PY += 8
        e.Graphics.DrawString("Name", pr.Font9B, pr.FColor, PX, PY)
        e.Graphics.DrawString("G  Geb.   Alter", pr.Font9B, pr.FColor, PX + 60, PY)
        ' Group headings are 45 mm apart from PX+95. The five vertical lines drawn at PX+94 plus g
        ' times 45 bound the four columns.
        For g As Integer = 0 To 3
            e.Graphics.DrawString(strGruppe(g) & "  (Nr / Leistung / Stufe)", pr.Font8B, pr.FColor, PX + 95 + g * 45, PY)
        Next
        e.Graphics.DrawString("Schw.", pr.Font8B, pr.FColor, PX + 275 - 10, PY)
        PY += 5
        pr.LineH(10, PY, 277, e)

        For intDruckZeile = intDruckZeile To DaGr_Namen.RowCount
            If intDruckZeile = DaGr_Namen.RowCount Then
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            ' At 190 mm the page is full. The unprinted row stays in intDruckZeile, so the next
            ' page starts with it.
            If PY > 190 Then Exit For
            xDS = CInt(DaGr_Namen(0, intDruckZeile).Value)
            With Erwerber(xDS)
                e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9, pr.FColor, PX, PY + 1)
                e.Graphics.DrawString(If(.byGeschlecht = 0, "W", "M") & "  " & .dtGeburt.ToString("d") & "  " & .intAlter, pr.Font8, pr.FColor, PX + 60, PY + 1.5)
            End With
            For g As Integer = 0 To 4
                pr.LineV(PX + 94 + g * 45, PY, 7, e)
            Next
            ' A confirmed swimming proof (bySchwimmnachweisOK = 1) is shown as an X in the last
            ' column.
            If Erwerber(xDS).bySchwimmnachweisOK = 1 Then e.Graphics.DrawString("X", pr.Font10B, pr.FColor, PX + 268, PY + 1)
            PY += 7
            pr.LineH(10, PY, 277, e)
        Next

        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Sammellaufzettel BJS: alle Disziplinen der Teilnehmer (Kopf Liste 18)
    ''' </summary>
    Private Sub Drucken_Sammellaufzettel_BJS(sender As Object, e As PrintPageEventArgs)
        ' The full version passes flag_kurz = False, so every MK discipline of each person is
        ' printed.
        Sammellaufzettel_BJS_Seite_drucken(e, False)
    End Sub

    ''' <summary>
    ''' Sammellaufzettel BJS kurz: nur der gewählte Bereich Laufen / Sprung / Kugel
    ''' </summary>
    Private Sub Drucken_Sammel_Lfz_BJS_kurz(sender As Object, e As PrintPageEventArgs)
        ' The short version passes flag_kurz = True, so only disciplines of the chosen area are
        ' printed.
        Sammellaufzettel_BJS_Seite_drucken(e, True)
    End Sub

    ''' <summary>
    ''' Page layout shared by both BJS handlers: one 8 mm row per person, showing their own MK
    ''' disciplines and entered values. flag_kurz limits the columns to the area chosen with the
    ''' rdb_SamLfz_BJS_* buttons.
    ''' </summary>
    Private Sub Sammellaufzettel_BJS_Seite_drucken(e As PrintPageEventArgs, flag_kurz As Boolean)
        Dim xDS As Integer
        Dim PX3 As Single

        ClassDSA.Drucken_Kopf(e, 18, intDruckSeite, strFilterSpartenfürDruck, "")
        ClassDSA.DemoDruck(e, True, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1

        PX = 10 : PY = 14
        e.Graphics.DrawString("Sammellaufzettel BJS  " & strFilterGS & "  " & strFilterAK, pr.Font12B, pr.FColor, PX, PY)
        ' The page number sits 5 mm above the title line.
        pr.Right("Seite " & intDruckSeite.ToString, 277, PY - 5, pr.Font10, e)
        PY += 8
        pr.LineH(10, PY, 277, e)

        For intDruckZeile = intDruckZeile To DaGr_Namen.RowCount
            If intDruckZeile = DaGr_Namen.RowCount Then
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            If PY > 185 Then Exit For
            xDS = CInt(DaGr_Namen(0, intDruckZeile).Value)
            With Erwerber(xDS)
                e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9B, pr.FColor, PX, PY + 1)
                e.Graphics.DrawString(If(.byGeschlecht = 0, "W ", "M ") & .intAlter & "  R " & .intRiege, pr.Font8, pr.FColor, PX + 50, PY + 1.5)
            End With
            PX3 = 80
            ' Disciplines come from each person's own MK slots, so columns are not aligned from
            ' one row to the next.
            For IDX As Integer = 1 To byAnzahl_MK
                Dim d As String = strDisziplinMK(IDX, xDS)
                If d = "" Then Continue For
                If flag_kurz Then
                    ' In the short form, "Laufen" keeps names containing "m" (for example "50 m"),
                    ' while the other two areas look for jump or throw words. If none of the three
                    ' buttons is checked, every discipline passes.
                    If rdb_SamLfz_BJS_Laufen.Checked And Not d.Contains("m") Then Continue For
                    If rdb_SamLfz_BJS_Sprung.Checked And Not d.Contains("sprung") Then Continue For
                    If rdb_SamLfz_BJS_Kugel.Checked And Not (d.Contains("Kugel") Or d.Contains("Wurf") Or d.Contains("ball")) Then Continue For
                End If
                ' Columns are 34 mm wide from 80 mm, and 250 mm is the last allowed start. At most
                ' six fit (80, 114, 148, 182, 216, 250); the rest of the person's disciplines is
                ' dropped.
                If PX3 > 250 Then Exit For
                e.Graphics.DrawString(d, pr.Font6, pr.FColor, PX3, PY)
                e.Graphics.DrawString(strWerteMK(IDX, xDS), pr.Font8, pr.FColor, PX3 + 1, PY + 3)
                pr.LineV(PX3 - 1, PY, 8, e)
                PX3 += 34
            Next
            PY += 8
            pr.LineH(10, PY, 277, e)
        Next

        e.HasMorePages = True
    End Sub

#End Region

#Region "Startlisten"

    ''' <summary>
    ''' Disziplinen in DaGr_Gruppe1..4 eintragen (aktive grün) und die Teilnehmer zählen
    ''' </summary>
    Private Sub Startlisten_DaGr_setzen()
        ' Index 0 is left Nothing so that grids(g) and listen(g) can be addressed directly by
        ' group number 1 to 4.
        Dim grids() As DataGridView = {Nothing, DaGr_Gruppe1, DaGr_Gruppe2, DaGr_Gruppe3, DaGr_Gruppe4}
        Dim listen(4) As List(Of String)
        Dim g As Integer

        Cursor = Cursors.WaitCursor
        For g = 1 To 4
            grids(g).Rows.Clear()
            listen(g) = New List(Of String)
        Next

        ' Both sexes (0 and 1) are merged. A discipline name appears only once per group, even
        ' when both sexes have it.
        For xGS As Integer = 0 To 1
            For x As Integer = 0 To maxDisziplinen(xGS)
                Dim d As String = strSportDisziplin(xGS, x)
                If d = "" Or d = "durch Verband" Then Continue For
                g = byGruppe(xGS, x)
                ' A group number outside 1..4 is put into group 1, so no discipline is lost.
                If g < 1 Or g > 4 Then g = 1
                If Not listen(g).Contains(d) Then listen(g).Add(d)
            Next
        Next

        For g = 1 To 4
            For Each d As String In listen(g)
                ' Column 0 stays empty; the discipline name goes into column 1, which
                ' Startlisten_drucken later reads from the selected rows.
                Dim r As Integer = grids(g).Rows.Add("", d)
                ' A discipline listed in strAktiveDSA_Disziplinen is highlighted green; the search
                ' stops at the first match.
                For a As Integer = 0 To maxAktiveDSA_Disziplinen
                    If strAktiveDSA_Disziplinen(a) = d Then
                        grids(g)(1, r).Style.BackColor = Color.LightGreen
                        Exit For
                    End If
                Next
            Next
            grids(g).ClearSelection()
        Next

        ' After the grids are filled, the single chosen discipline is cleared. A print without a
        ' new choice then has no discipline to fall back on.
        DaGr_aktive_Disziplinen_setzen()
        strDisziplin = ""
        lbl_gewählteDisziplin.Text = ""
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' vorhandenes Ergebnis von xDS in strDisziplin, sonst ""
    ''' </summary>
    Private Sub SL_erfüllt_setzen(ByVal xDS As Integer)
        ' Looks up the stored result of person xDS for the current strDisziplin across the four
        ' result slots.
        SL_Wert_vorhanden = ""
        With Sportwerte(xDS)
            ' All four slots are checked without stopping, so if the same discipline is stored
            ' twice the later slot wins. A match in slots 1 and 3, for example, yields Wert3.
            If .Disziplin1 = strDisziplin Then SL_Wert_vorhanden = .Wert1
            If .Disziplin2 = strDisziplin Then SL_Wert_vorhanden = .Wert2
            If .Disziplin3 = strDisziplin Then SL_Wert_vorhanden = .Wert3
            If .Disziplin4 = strDisziplin Then SL_Wert_vorhanden = .Wert4
        End With
        ' A stored Nothing becomes "", so callers only need to compare with "".
        If SL_Wert_vorhanden Is Nothing Then SL_Wert_vorhanden = ""
    End Sub

    ''' <summary>
    ''' Startlisten aller markierten Disziplinen (oder der gewählten) drucken bzw. in der Vorschau zeigen
    ''' </summary>
    Private Sub Startlisten_drucken(ByVal flag_Vorschau As Boolean)
        Dim grids() As DataGridView = {DaGr_Gruppe1, DaGr_Gruppe2, DaGr_Gruppe3, DaGr_Gruppe4}
        Dim listDiszi As New List(Of String)
        Dim listGruppe As New List(Of Byte)

        ' Every selected row in all four group grids is printed, in grid order. Its group number
        ' is kept alongside, so each list knows its group.
        For g As Integer = 0 To 3
            For Each r As DataGridViewRow In grids(g).SelectedRows
                listDiszi.Add(CStr(r.Cells(1).Value))
                listGruppe.Add(CByte(g + 1))
            Next
        Next
        ' Without any selection, the single discipline chosen last (strDisziplin together with
        ' bySL_Gruppe) is used.
        If listDiszi.Count = 0 And strDisziplin <> "" Then
            listDiszi.Add(strDisziplin)
            listGruppe.Add(bySL_Gruppe)
        End If
        If listDiszi.Count = 0 Then
            MsgBox("Bitte zuerst eine Disziplin wählen.", vbInformation + vbOKOnly, strPI)
            Exit Sub
        End If

        ' For each list, the shared fields strDisziplin, bySL_Gruppe and _Gruppe are set before
        ' the mode-specific routine fills DaGr_DisziplinDrucken. byStartliste is reset to 0 first,
        ' so the short-distance rule below only sees what that routine sets.
        For i As Integer = 0 To listDiszi.Count - 1
            strDisziplin = listDiszi(i)
            bySL_Gruppe = listGruppe(i)
            _Gruppe = bySL_Gruppe
            byStartliste = 0

            If DSA.flag_BJS_Modus Then
                Drucken_Einzelstartliste_BJS(strDisziplin, bySL_Gruppe)
            ElseIf DSA.flag_MK_Modus Then
                Drucken_Einzelstartliste_MK(strDisziplin, bySL_Gruppe)
            Else
                Drucken_Einzelstartlisten_DSA(strDisziplin, bySL_Gruppe)
            End If
            ' A discipline without participants is neither saved nor printed.
            If DaGr_DisziplinDrucken.RowCount = 0 Then Continue For
            ' die gedruckte Liste wird zur Startliste der Startlisten-Eingabe (Vorschau nur auf Wunsch)
            If Not flag_Vorschau Or chk_Startliste_bei_Druckvorschau_erstellen.Checked Then Startliste_speichern()

            ' Kurzstrecken: je eine Liste für Start und Ziel
            Dim Durchgänge As Integer = 1
            ' Cleared for each list, so the Start/Ziel suffix of the previous list does not carry
            ' over.
            strKurzStreckeLaufArt = ""
            ' Two passes happen only for byStartliste 1 and a discipline whose Val is 1 to 400.
            ' For example, "100 m Lauf" gives 100 and prints a Start list and a Ziel list, while
            ' "3000 m" gives a single list.
            If chk_Kurzstrecke_Laufen_zweimal.Checked And byStartliste = 1 And Val(strDisziplin) > 0 And Val(strDisziplin) <= 400 Then Durchgänge = 2

            For d As Integer = 1 To Durchgänge
                If Durchgänge = 2 Then strKurzStreckeLaufArt = If(d = 1, "  - Start", "  - Ziel")
                ' Each pass is printed bySL_Kopie times; with 0 nothing is printed. Both counters
                ' are reset before every copy, so each copy starts at row 0 and page 1.
                For k As Integer = 1 To bySL_Kopie
                    intDruckZeile = 0 : intDruckSeite = 0
                    If flag_Vorschau Then
                        Druck_auslösen(PD.DocumentName, 1)
                    Else
                        PD.Print()
                    End If
                Next
            Next
        Next
        ' Cleared after the loop, so later headers are printed without the Start/Ziel suffix.
        strKurzStreckeLaufArt = ""
    End Sub

    ''' <summary>
    ''' Startliste als SL_<nächste freie Nr>.txt in PfadStartlisten speichern, so wie
    ''' frm_StartlistenEingabe sie liest: Datum (später "OK"), für, Anzahl, Disziplin, je Zeile ein DS, "*"
    ''' </summary>
    Private Sub Startliste_speichern()
        ' Creates the start-list folder if it is not there; an existing folder is left as it is.
        Directory.CreateDirectory(ProgVariablen.PfadStartlisten)
        ' The number is the lowest free one counting from 1. With SL_1 and SL_2 present the file
        ' becomes SL_3.txt; if SL_2 were missing while SL_3 exists, SL_2 would be used.
        ' lgStartlistenNr keeps this number, and it is printed in the list header.
        lgStartlistenNr = 1
        Do While File.Exists(ProgVariablen.PfadStartlisten & "SL_" & lgStartlistenNr & ".txt")
            lgStartlistenNr += 1
        Loop
        ' The name was just checked to be free, and the file is written in the system's default
        ' ANSI code page.
        Using sw As New StreamWriter(ProgVariablen.PfadStartlisten & "SL_" & lgStartlistenNr & ".txt", False, System.Text.Encoding.Default)
            ' File layout, one item per line: date, description (or "alle"), row count,
            ' discipline, one Erwerber index per row taken from column 0, and "*" as the end
            ' marker.
            sw.WriteLine(Now.ToShortDateString)
            sw.WriteLine(If(String.IsNullOrEmpty(strBezeichnung_für_Startlisten), "alle", strBezeichnung_für_Startlisten))
            sw.WriteLine(DaGr_DisziplinDrucken.RowCount)
            sw.WriteLine(strDisziplin)
            For Each r As DataGridViewRow In DaGr_DisziplinDrucken.Rows
                sw.WriteLine(r.Cells(0).Value)
            Next
            sw.WriteLine("*")
        End Using
        flag_DaGr_Startliste_gefüllt = False   ' die Startlisten-Eingabe liest die Liste neu ein
    End Sub

    ''' <summary>
    ''' These six handlers differ only in the result-field layout they pass to
    ''' Startliste_Seite_drucken: 1 time, 2 three attempts, 3 stone put, 4 high-jump heights, 5 zone
    ''' long jump, 6 target throw.
    ''' </summary>
    Private Sub Drucken_SL_Zeitergebnis(sender As Object, e As PrintPageEventArgs)
        Startliste_Seite_drucken(e, 1)
    End Sub

    Private Sub Drucken_SL_dreiVersuche(sender As Object, e As PrintPageEventArgs)
        Startliste_Seite_drucken(e, 2)
    End Sub

    Private Sub Drucken_SL_Steinstossen(sender As Object, e As PrintPageEventArgs)
        Startliste_Seite_drucken(e, 3)
    End Sub

    Private Sub Drucken_SL_Hochsprung(sender As Object, e As PrintPageEventArgs)
        Startliste_Seite_drucken(e, 4)
    End Sub

    Private Sub Drucken_SL_Zonenweitsprung(sender As Object, e As PrintPageEventArgs)
        Startliste_Seite_drucken(e, 5)
    End Sub

    Private Sub Drucken_SL_Zielwurf(sender As Object, e As PrintPageEventArgs)
        Startliste_Seite_drucken(e, 6)
    End Sub

    ''' <summary>
    ''' eine Seite Startliste aus DaGr_DisziplinDrucken (Kopf Liste 5); byArt bestimmt die Ergebnisfelder:
    ''' 1 Zeit, 2 drei Versuche, 3 Steinstoßen, 4 Hochsprung-Höhen, 5 Zonenweitsprung, 6 Zielwurf
    ''' </summary>
    Private Sub Startliste_Seite_drucken(e As PrintPageEventArgs, byArt As Byte)
        ' Draws one page of the current start list from DaGr_DisziplinDrucken, continuing at
        ' intDruckZeile.
        Dim xDS As Integer
        Dim PXF As Single
        Dim strKopf() As String

        ' The header shows the start-list number only when one has been assigned, that is when
        ' lgStartlistenNr is greater than 0.
        ClassDSA.Drucken_Kopf(e, 5, intDruckSeite, strFilterGS & "  " & strFilterAK & "  " & strFilterSpartenfürDruck,
                              strDisziplin & strKurzStreckeLaufArt & If(lgStartlistenNr > 0, "   SL-Nr. " & lgStartlistenNr, ""))
        ClassDSA.DemoDruck(e, False, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1
        ' PY is not reset here; the list starts 13 mm below wherever the shared PY stands after
        ' the header call.
        PY += 13

        Select Case byArt
            Case 1 : strKopf = {"Zeit"}
            Case 2 : strKopf = {"1. Vers.", "2. Vers.", "3. Vers."}
            Case 3 : strKopf = {"1. Stoß", "2. Stoß", "3. Stoß"}
            Case 4 : strKopf = {"", "", "", "", "", "", "", ""}
            Case 5 : strKopf = {"Zone 1", "Zone 2", "Zone 3"}
            Case Else : strKopf = {"1", "2", "3", "4", "5", "Treffer"}
        End Select

        e.Graphics.DrawString("StNr  Name", pr.Font9B, pr.FColor, PX, PY)
        e.Graphics.DrawString("Bedingung", pr.Font9B, pr.FColor, PX + 62, PY)
        e.Graphics.DrawString("vorh.", pr.Font9B, pr.FColor, PX + 92, PY)
        PXF = 110
        ' The 85 mm result area starting at 110 mm is split evenly and rounded down: one field
        ' gets 85 mm, three get 28 mm, six get 14 mm and eight get 10 mm.
        Dim breite As Single = CSng(Math.Floor(85 / strKopf.Length))
        For Each k As String In strKopf
            e.Graphics.DrawString(k, pr.Font8B, pr.FColor, PXF, PY)
            PXF += breite
        Next
        PY += 5
        pr.LineH(10, PY, 190, e)

        ' This uses the same paging scheme as the other lists. The extra step past the last row
        ' prints the count, ends the document and resets both counters.
        For intDruckZeile = intDruckZeile To DaGr_DisziplinDrucken.RowCount
            If intDruckZeile = DaGr_DisziplinDrucken.RowCount Then
                e.Graphics.DrawString("Anzahl: " & DaGr_DisziplinDrucken.RowCount.ToString, pr.Font9, pr.FColor, PX, PY + 2)
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            ' 270 mm is the bottom limit of this portrait list, whose rules end at 190 mm.
            If PY > 270 Then Exit For

            With DaGr_DisziplinDrucken
                ' Column 0 holds the Erwerber index. Columns 1 to 3 are printed as three lines of
                ' condition text, 3 mm apart.
                xDS = CInt(.Item(0, intDruckZeile).Value)
                pr.Right(CStr(.Item("xStartNr", intDruckZeile).Value), PX + 8, PY + 1, pr.Font9, e)
                e.Graphics.DrawString(Erwerber(xDS).Nachname & ", " & Erwerber(xDS).Vorname, pr.Font9, pr.FColor, PX + 10, PY + 1)
                e.Graphics.DrawString(ClassDSA.StrAK_feststellen(Erwerber(xDS).byAK, Erwerber(xDS).byGeschlecht) & "  " & Erwerber(xDS).intAlter & "  " & FuncTE_drucken(xDS), pr.Font7, pr.FColor, PX + 10, PY + 5)
                e.Graphics.DrawString(CStr(.Item(1, intDruckZeile).Value), pr.Font7, pr.FColor, PX + 62, PY)
                e.Graphics.DrawString(CStr(.Item(2, intDruckZeile).Value), pr.Font7, pr.FColor, PX + 62, PY + 3)
                e.Graphics.DrawString(CStr(.Item(3, intDruckZeile).Value), pr.Font7, pr.FColor, PX + 62, PY + 6)
                Dim strWert As String = CStr(.Item("xWert", intDruckZeile).Value)
                ' A value is shown only if something remains after stripping leading and trailing
                ' 0 and 9 characters. For example, "0" and "999" are left out, while "12,5" is
                ' printed.
                If strWert <> "" And strWert.Trim("0"c, "9"c) <> "" Then
                    e.Graphics.DrawString(strWert, pr.Font8, pr.FColor, PX + 92, PY + 2)
                End If
            End With

            ' leere Ergebnisfelder
            PXF = 110
            For k As Integer = 0 To strKopf.Length - 1
                ' Boxes are 2 mm narrower than their step so neighbours do not touch. Each row
                ' takes 9.5 mm, with the rule drawn 0.5 mm above its lower edge.
                e.Graphics.DrawRectangle(pr.blackPen, PXF, PY + 1, breite - 2, 7)
                PXF += breite
            Next
            PY += 9.5
            pr.LineH(10, PY - 0.5, 190, e)
        Next

        e.HasMorePages = True
    End Sub

#End Region

#Region "einfache Listen"

    ''' <summary>
    ''' Riegenliste (Kopf Liste 20, A4 quer) aus DaGr_Namen
    ''' </summary>
    Private Sub Druck_Riegenliste(sender As Object, e As PrintPageEventArgs)
        ' PY continues from the header call. Each 9 mm row shows start number, Riege, name, sex,
        ' age and AK.
        ClassDSA.Drucken_Kopf(e, 20, intDruckSeite, strFilterGS & "  " & strFilterAK & "  " & strFilterSpartenfürDruck, "Riegenliste")
        ClassDSA.DemoDruck(e, True, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1
        PX = 10

        For intDruckZeile = intDruckZeile To DaGr_Namen.RowCount
            If intDruckZeile = DaGr_Namen.RowCount Then
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            ' 195 mm is the bottom limit on this landscape page.
            If PY > 195 Then Exit For
            With Erwerber(CInt(DaGr_Namen(0, intDruckZeile).Value))
                e.Graphics.DrawString(.intStNr.ToString & "  R" & .intRiege.ToString, pr.Font8, pr.FColor, PX, PY + 1)
                e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9B, pr.FColor, PX + 18, PY + 1)
                e.Graphics.DrawString(If(.byGeschlecht = 0, "W ", "M ") & .intAlter & "  " & .AK, pr.Font7, pr.FColor, PX + 18, PY + 5)
            End With
            PY += 9
            pr.LineH(10, PY, 277, e)
        Next
        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Startnummernliste (Kopf Liste 24), zweispaltig
    ''' </summary>
    Private Sub Druck_Startnummernliste(sender As Object, e As PrintPageEventArgs)
        ' PY0 remembers where the first column started, so the second column begins at the same
        ' height.
        Dim PY0 As Single
        Dim Spalte As Integer = 0

        ClassDSA.Drucken_Kopf(e, 24, intDruckSeite, strFilterSpartenfürDruck, "Startnummernliste")
        ClassDSA.DemoDruck(e, True, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1
        PY0 = PY
        PX = 10

        For intDruckZeile = intDruckZeile To DaGr_Namen.RowCount
            If intDruckZeile = DaGr_Namen.RowCount Then
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                strBehKl = ""   ' Startnummernliste am Sportabzeichentag gedruckt
                Exit Sub
            End If
            ' The first overflow past 195 mm moves the list into a second column 140 mm to the
            ' right; the second overflow ends the page. Spalte is local, so every page starts in
            ' the left column again.
            If PY > 195 Then
                If Spalte = 1 Then Exit For
                Spalte = 1
                PX += 140
                PY = PY0
            End If
            With Erwerber(CInt(DaGr_Namen(0, intDruckZeile).Value))
                pr.Right(.intStNr.ToString, PX + 12, PY, pr.Font9, e)
                pr.Right(.intRiege.ToString, PX + 24, PY, pr.Font9, e)
                e.Graphics.DrawString(.Nachname & ", " & .Vorname, pr.Font9, pr.FColor, PX + 27, PY)
                e.Graphics.DrawString(.dtGeburt.ToString("d"), pr.Font8, pr.FColor, PX + 75, PY)
                e.Graphics.DrawString(.AK, pr.Font8, pr.FColor, PX + 97, PY)
                e.Graphics.DrawString(.Klasse, pr.Font8, pr.FColor, PX + 110, PY)
            End With
            ' Each 5 mm row gets a 135 mm rule below it, the width of one column.
            pr.LineH(PX, PY + 4.5, 135, e)
            PY += 5
        Next
        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Prüfungen am gewählten Prüfdatum (DaGr_Prüfdatum); ohne Auswahl die Liste der Prüfdaten
    ''' </summary>
    Private Sub Druck_Prüfdatum(sender As Object, e As PrintPageEventArgs)
        ' listZeilen is rebuilt on every page call, and intDruckZeile indexes into it. Rows
        ' therefore come out in the same order on every page only as long as the data do not
        ' change during printing.
        Dim strDatum As String = ""
        Dim listZeilen As New List(Of String())

        ' A Prüfdatum equal to Nothing is the default Date and means no date is chosen; the page
        ' then lists the dates from DaGr_Prüfdatum instead.
        If Prüfdatum <> Nothing Then strDatum = Prüfdatum.ToString("d")

        ClassDSA.Drucken_Kopf(e, 0, intDruckSeite, "", "")
        ClassDSA.DemoDruck(e, False, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        intDruckSeite += 1
        PX = 10 : PY = 20

        If strDatum = "" Then
            e.Graphics.DrawString("Prüfdaten", pr.Font12B, pr.FColor, PX, PY)
            For i As Integer = 0 To DaGr_Prüfdatum.RowCount - 1
                ' In overview mode each row holds the date and the number of tests, and columns 1
                ' and 3 stay empty.
                listZeilen.Add({CStr(DaGr_Prüfdatum(0, i).Value), "", CStr(DaGr_Prüfdatum(1, i).Value), ""})
            Next
        Else
            e.Graphics.DrawString("alle Prüfungen am " & strDatum, pr.Font12B, pr.FColor, PX, PY)
            For i As Integer = 0 To DSA.maxDimDaten
                ' Records marked "|" or locked are left out, by the same rule as
                ' DaGr_Prüfdatum_füllen, so the counts match.
                If Erwerber(i).Nachname = "|" Or Erwerber(i).byGesperrt > 0 Then Continue For
                With Sportwerte(i)
                    Dim d() As String = {.Abnahmedatum1, .Abnahmedatum2, .Abnahmedatum3, .Abnahmedatum4}
                    Dim dz() As String = {.Disziplin1, .Disziplin2, .Disziplin3, .Disziplin4}
                    Dim w() As String = {.Wert1, .Wert2, .Wert3, .Wert4}
                    Dim p() As String = {.Prüfer1, .Prüfer2, .Prüfer3, .Prüfer4}
                    For g As Integer = 0 To 3
                        ' Dates are compared as short-date strings after normalising with
                        ' FuncPrüfdatum. In year 2024, "12.05." and "12.05.2024" both match the
                        ' chosen 12.05.2024.
                        If FuncPrüfdatum(d(g)) = strDatum Then
                            listZeilen.Add({Erwerber(i).Nachname & ", " & Erwerber(i).Vorname, dz(g), w(g), p(g)})
                        End If
                    Next
                End With
            Next
        End If
        PY += 8
        pr.LineH(10, PY, 190, e)

        For intDruckZeile = intDruckZeile To listZeilen.Count
            If intDruckZeile = listZeilen.Count Then
                e.Graphics.DrawString("Anzahl: " & listZeilen.Count.ToString, pr.Font10B, pr.FColor, PX, PY + 2)
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            ' 275 mm is the bottom limit, and each row takes 6 mm.
            If PY > 275 Then Exit For
            e.Graphics.DrawString(listZeilen(intDruckZeile)(0), pr.Font10, pr.FColor, PX, PY + 1)
            e.Graphics.DrawString(listZeilen(intDruckZeile)(1), pr.Font10, pr.FColor, PX + 65, PY + 1)
            e.Graphics.DrawString(listZeilen(intDruckZeile)(2), pr.Font10, pr.FColor, PX + 135, PY + 1)
            e.Graphics.DrawString(listZeilen(intDruckZeile)(3), pr.Font10, pr.FColor, PX + 160, PY + 1)
            PY += 6
            pr.LineH(10, PY, 190, e)
        Next
        e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Abnahmedatum "tt.mm." bzw. "tt.mm.jjjj" als vollständiges Datum im Kurzformat, sonst ""
    ''' </summary>
    Private Function FuncPrüfdatum(ByVal strAbnahme As String) As String
        ' Nothing, an empty string or whitespace gives "".
        If strAbnahme Is Nothing OrElse strAbnahme.Trim = "" Then Return ""
        Dim dt As Date
        Dim s As String = strAbnahme.Trim
        ' Up to six characters are taken as day and month without a year and completed with
        ' DSA.akt_Jahr. With year 2024, "12.05." becomes "12.05.2024" and "3.5" becomes
        ' "3.5.2024".
        If s.Length <= 6 Then s = s.TrimEnd("."c) & "." & DSA.akt_Jahr.ToString
        ' Parsing uses the current culture; text that does not parse gives "".
        If Date.TryParse(s, dt) Then Return dt.ToString("d")
        Return ""
    End Function

    ''' <summary>
    ''' DaGr_Prüfdatum mit allen Prüfdaten und der Anzahl der Prüfungen füllen
    ''' </summary>
    Private Sub DaGr_Prüfdatum_füllen()
        ' A SortedDictionary keeps the dates in chronological order while counting the tests per
        ' date.
        Dim dict As New SortedDictionary(Of Date, Integer)
        For i As Integer = 0 To DSA.maxDimDaten
            If Erwerber(i).Nachname = "|" Or Erwerber(i).byGesperrt > 0 Then Continue For
            With Sportwerte(i)
                For Each d As String In {.Abnahmedatum1, .Abnahmedatum2, .Abnahmedatum3, .Abnahmedatum4}
                    Dim s As String = FuncPrüfdatum(d)
                    If s <> "" Then
                        ' The short-date string from FuncPrüfdatum is turned back into a Date with
                        ' CDate, in the same culture.
                        Dim dt As Date = CDate(s)
                        If dict.ContainsKey(dt) Then dict(dt) += 1 Else dict.Add(dt, 1)
                    End If
                Next
            End With
        Next
        DaGr_Prüfdatum.Rows.Clear()
        For Each kv As KeyValuePair(Of Date, Integer) In dict
            DaGr_Prüfdatum.Rows.Add(kv.Key.ToString("d"), kv.Value)
        Next
        DaGr_Prüfdatum.ClearSelection()
    End Sub

    ''' <summary>
    ''' Zeilen aller Disziplinen aus lst_Disziplinen_Bestenliste bis Platz tb_Auswertung_Bestenlisten_bisPLatz sammeln
    ''' </summary>
    Private Sub Bestenliste_gesamt_sammeln()
        ' Val gives 0 for an empty or non-numeric limit.
        Dim bisPlatz As Double = Val(tb_Auswertung_Bestenlisten_bisPLatz.Text)
        Dim astrTeile() As String
        ' The list is rebuilt each time: one heading entry per discipline, followed by its result
        ' rows.
        listBestenliste_gesamt.Clear()

        For Each element As Object In lst_Disziplinen_Bestenliste.Items
            Dim strDiszi As String = CStr(element)
            ' In DSA mode, an entry with a hyphen is cut down to the text after it. For example,
            ' "Kraft - Kugelstoßen" gives "Kugelstoßen".
            If DSA.flag_DSA_Modus And strDiszi.Contains("-") Then
                astrTeile = Split(strDiszi, "-")
                strDiszi = Trim(astrTeile(1))
            End If
            ' strDisziplin_Bestenliste is set before DaGr_Bestenliste_Disziplin_füllen fills
            ' DaGr_Bestenliste for this discipline. The grid is then read back row by row.
            strDisziplin_Bestenliste = strDiszi
            DaGr_Bestenliste_Disziplin_füllen(strDiszi)
            listBestenliste_gesamt.Add({strDiszi})
            For i As Integer = 0 To DaGr_Bestenliste.RowCount - 1
                ' Hidden rows are skipped. A discipline's rows stop at the first visible row whose
                ' place in column 0 is above bisPlatz, so the grid must be in place order.
                If DaGr_Bestenliste.Rows(i).Visible = False Then Continue For
                If Val(CStr(DaGr_Bestenliste.Item(0, i).Value)) > bisPlatz Then Exit For
                listBestenliste_gesamt.Add({CStr(DaGr_Bestenliste.Item(0, i).Value), CStr(DaGr_Bestenliste.Item(1, i).Value),
                                            CStr(DaGr_Bestenliste.Item("xAlter", i).Value), CStr(DaGr_Bestenliste.Item("xNachname", i).Value),
                                            CStr(DaGr_Bestenliste.Item("xSparte", i).Value)})
            Next
        Next
    End Sub

    ''' <summary>
    ''' komplette Bestenliste aller Disziplinen (Kopf Liste 12)
    ''' </summary>
    Private Sub Drucken_Bestenliste_gesamt(sender As Object, e As PrintPageEventArgs)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' strFilter is rebuilt on every page from the age, sex and Sparte filter texts.
        strFilter = strFilterAK & "   " & strFilterGS & "   " & strFilterSpartenfürDruck
        ClassDSA.Drucken_Kopf(e, 12, intDruckSeite, strFilter, "komplette Auswertung bis Platz " & tb_Auswertung_Bestenlisten_bisPLatz.Text)
        ClassDSA.DemoDruck(e, True, False)
        intDruckSeite += 1

        For intDruckZeile = intDruckZeile To listBestenliste_gesamt.Count
            If intDruckZeile = listBestenliste_gesamt.Count Then
                ' The advertising line is drawn only on the last page, at a fixed 200 mm.
                If Einstellungen.flag_Werbung_drucken Then e.Graphics.DrawString(strWerbung, pr.Font8, Brushes.Black, PX, 200)
                e.HasMorePages = False
                intDruckZeile = 0
                intDruckSeite = 0
                Exit Sub
            End If
            ' 190 mm is the bottom limit. Result rows take 6 mm each; headings take 8 mm.
            If PY > 190 Then Exit For
            Dim z() As String = listBestenliste_gesamt(intDruckZeile)
            ' A one-element entry is a discipline heading: 2 mm extra space above, bold text and a
            ' rule beneath.
            If z.Length = 1 Then
                PY += 2
                e.Graphics.DrawString(z(0), pr.Font10B, pr.FColor, 10, PY)
                pr.LineH(10, PY + 5, 275, e)
            Else
                ' Result row layout: place right-aligned at 17 mm, then the name from column 1,
                ' age right-aligned at 67 mm, surname and Sparte.
                PX = 17
                pr.Right(z(0), PX, PY, pr.Font10, e)
                e.Graphics.DrawString(z(1), pr.Font10, pr.FColor, PX + 5, PY)
                pr.Right(z(2), PX + 50, PY, pr.Font10, e)
                e.Graphics.DrawString(z(3), pr.Font10, pr.FColor, PX + 52, PY)
                e.Graphics.DrawString(z(4), pr.Font10, pr.FColor, PX + 105, PY)
            End If
            PY += 6
        Next
        e.HasMorePages = True
    End Sub

#End Region

#Region "Bedingungen"

    ''' <summary>
    ''' Group (1 to 4) of the page Druck_Bedingungen prints next. It is set to 1 before a run and
    ''' goes back to 1 after the fourth page.
    ''' </summary>
    Private byBedingungen_Gruppe As Integer = 1
    ''' <summary>
    ''' Inclusive range of age-class indexes shown as columns; set by Bedingungen_Drucken before
    ''' printing.
    ''' </summary>
    Private byBedingungen_AK_von As Integer
    Private byBedingungen_AK_bis As Integer

    ''' <summary>
    ''' Bedingungen der Erwachsenen drucken (je Gruppe eine Seite)
    ''' </summary>
    Private Sub Bedingungen_Drucken_Erw()
        ' Prints the adult age classes.
        Bedingungen_Drucken(False)
    End Sub

    ''' <summary>
    ''' Bedingungen der Jugend drucken (je Gruppe eine Seite)
    ''' </summary>
    Private Sub Bedingungen_Drucken_Jugend()
        ' Prints the youth age classes.
        Bedingungen_Drucken(True)
    End Sub

    ''' <summary>
    ''' Chooses the age-class range and the value index, then prints four pages, one per group,
    ''' through Druck_Bedingungen.
    ''' </summary>
    Private Sub Bedingungen_Drucken(flag_Jugend As Boolean)
        ' erste Erwachsenen-AK suchen
        Dim ersteErw As Integer = maxAltersklassen + 1
        ' The first age class whose label starts with a number of 18 or more begins the adult
        ' range. If strAK(7) is "18", youth covers 1..6 and adults 7..maxAltersklassen. If no
        ' class qualifies, ersteErw stays max+1, youth covers all classes and the adult range is
        ' empty.
        For a As Integer = 1 To maxAltersklassen
            If Val(strAK(a)) >= 18 Then ersteErw = a : Exit For
        Next
        If flag_Jugend Then
            byBedingungen_AK_von = 1 : byBedingungen_AK_bis = ersteErw - 1
        Else
            byBedingungen_AK_von = ersteErw : byBedingungen_AK_bis = maxAltersklassen
        End If

        ' With flag_Bedingungen_Beh the shared xGS takes byIndexWerteArray; otherwise it is 1 for
        ' male and 0 for female.
        If flag_Bedingungen_Beh Then
            xGS = byIndexWerteArray
        ElseIf rdb_Bedingungen_M.Checked Then
            xGS = 1
        Else
            xGS = 0
        End If

        DruckHandler_löschen()
        ' RemoveHandler before AddHandler keeps the handler from being attached twice. It is
        ' removed again after printing, so later jobs on PD do not draw this page.
        RemoveHandler PD.PrintPage, AddressOf Druck_Bedingungen
        AddHandler PD.PrintPage, AddressOf Druck_Bedingungen
        byBedingungen_Gruppe = 1
        Druck_auslösen("Bedingungen " & If(flag_Jugend, "Jugend", "Erwachsene"), 0)
        RemoveHandler PD.PrintPage, AddressOf Druck_Bedingungen
    End Sub

    ''' <summary>
    ''' eine Seite je Gruppe: Disziplinen x Altersklassen mit Bronze / Silber / Gold
    ''' </summary>
    Private Sub Druck_Bedingungen(sender As Object, e As PrintPageEventArgs)
        Dim strGruppe() As String = {"", "Ausdauer", "Kraft", "Schnelligkeit", "Koordination"}
        Dim PX3 As Single
        ' An empty range, such as an adult range without adult classes, is treated as one column
        ' so the width calculation still works.
        Dim Anzahl_AK As Integer = byBedingungen_AK_bis - byBedingungen_AK_von + 1
        If Anzahl_AK < 1 Then Anzahl_AK = 1
        ' All age columns share up to 215 mm, at most 25 mm each: 6 classes get 25 mm, and 12
        ' classes get about 17.9 mm. Columns start at 62 mm, so the full 215 mm reaches 277 mm.
        Dim breite As Single = Math.Min(25, 215 / Anzahl_AK)

        ' The page index passed to the header is the group number minus 1, because pages map
        ' one-to-one onto groups.
        ClassDSA.Drucken_Kopf(e, 0, byBedingungen_Gruppe - 1, "", "")
        ClassDSA.DemoDruck(e, True, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        PX = 10 : PY = 20

        Dim strTitel As String = "Bedingungen  Gruppe " & byBedingungen_Gruppe & "  " & strGruppe(byBedingungen_Gruppe) & "   " &
                                 If(xGS = 0, "weiblich", "männlich")
        ' The disability class is added to the title only in disability mode, and a marker is
        ' added when next year's values are printed.
        If flag_Bedingungen_Beh Then strTitel &= "   Behindertenklasse " & strBehKl
        If flag_nächstes_Jahr_drucken Then strTitel &= "   (nächstes Jahr)"
        e.Graphics.DrawString(strTitel, pr.Font12B, pr.FColor, PX, PY)
        PY += 8

        PX3 = 62
        For a As Integer = byBedingungen_AK_von To byBedingungen_AK_bis
            e.Graphics.DrawString(strAK(a), pr.Font8B, pr.FColor, PX3, PY)
            PX3 += breite
        Next
        PY += 5
        pr.LineH(10, PY, 277, e)

        For i As Integer = 0 To maxDisziplinen(xGS)
            ' Only disciplines of the current group are listed, and empty or "durch Verband" slots
            ' are skipped. At 195 mm the rest is cut off, because each group has exactly one page.
            If byGruppe(xGS, i) <> byBedingungen_Gruppe Then Continue For
            If strSportDisziplin(xGS, i) = "" Or strSportDisziplin(xGS, i) = "durch Verband" Then Continue For
            If PY > 195 Then Exit For
            e.Graphics.DrawString(strSportDisziplin(xGS, i), pr.Font8, pr.FColor, PX, PY + 1)
            PX3 = 62
            For a As Integer = byBedingungen_AK_von To byBedingungen_AK_bis
                ' A cell is filled only when its bronze value is neither "x" nor empty. Silver and
                ' gold are printed beneath it without their own check.
                If strBedingungBronze(xGS, i, a) <> "x" And strBedingungBronze(xGS, i, a) <> "" Then
                    e.Graphics.DrawString(strBedingungBronze(xGS, i, a), pr.Font6, pr.FColor, PX3, PY)
                    e.Graphics.DrawString(strBedingungSilber(xGS, i, a), pr.Font6, pr.FColor, PX3, PY + 2.5)
                    e.Graphics.DrawString(strBedingungGold(xGS, i, a), pr.Font6, pr.FColor, PX3, PY + 5)
                End If
                PX3 += breite
            Next
            PY += 8
            pr.LineH(10, PY, 277, e)
        Next

        ' The version of the value file in use is printed under the table.
        e.Graphics.DrawString(strVersionWertedateien(xGS), pr.Font8, pr.FColor, PX, PY + 2)

        ' Pages are driven by the group counter, not by rows. Groups 1 to 3 request another page;
        ' group 4 ends the document and resets the counter to 1.
        If byBedingungen_Gruppe < 4 Then
            byBedingungen_Gruppe += 1
            e.HasMorePages = True
        Else
            byBedingungen_Gruppe = 1
            e.HasMorePages = False
        End If
    End Sub

#End Region

#Region "Gruppenprüfkarte"

    ''' <summary>
    ''' Prüfer für die Gruppenprüfkarte wählen (frm_Prüfer setzt byPrüferDS), dann drucken
    ''' </summary>
    Public Sub Gruppenprüfkarte_Prüfer_wählen()
        ' The current DSA.Prüfer_MK is saved and restored after the dialog, because the chosen
        ' examiner comes back through that same field.
        Dim strPrüfer_MK As String = DSA.Prüfer_MK

        MsgBox("Wählen Sie im nächsten Bild einen Prüfer direkt aus der Tabelle," & vbLf & "der die Gruppenprüfkarte unterschreibt.", MsgBoxStyle.Information, strPI)
        ' die Prüfertabelle wie bei der MK-Prüferwahl nutzen (Doppelklick wählt)
        DSA.Prüfer_MK = ""
        ' flag_Prüfer_MK_wählen stays set while frm_Prüfer is shown modally with its edit, print
        ' and back buttons hidden.
        flag_Prüfer_MK_wählen = True
        With frm_Prüfer
            .btn_zurück.Visible = False
            .btn_Drucke.Visible = False
            .btn_NeuerPrüfer.Visible = False
            .btn_Speichern.Visible = False
            .btn_DatensatzLöschen.Visible = False
            .ShowDialog()
        End With
        flag_Prüfer_MK_wählen = False
        frm_Prüfer.btn_zurück.Visible = True

        ' The chosen abbreviation is read back. An empty value means nothing was chosen, and no
        ' card is printed.
        Dim strKürzel As String = DSA.Prüfer_MK
        DSA.Prüfer_MK = strPrüfer_MK
        If strKürzel = "" Then Exit Sub

        ' The first examiner with this abbreviation is used, and CByte requires its index to be
        ' within 0..255. A new empty mylistDS_Gruppenprüfliste is set before
        ' Drucken_Gruppenprüfkarte is called. If no examiner matches, nothing is printed.
        For i As Integer = 0 To DSA.maxPrüfer
            If Prüfer(i).Kürzel = strKürzel Then
                byPrüferDS = CByte(i)
                ClassDSA.mylistDS_Gruppenprüfliste = New List(Of Integer)
                Drucken_Gruppenprüfkarte()
                Exit Sub
            End If
        Next
    End Sub

#End Region

End Class
