' Part of the main data-entry form. It opens the start-list entry form and fills its grid once
' from the text files in the start-list folder. It lets one of four examiner groups be picked
' through a shared examiner grid, and it opens the history and order forms for the current record
' Erwerber(DS). It also checks and stores the swimming-proof date and type, and picks a printer
' paper size. The dialog handlers disable this form after showing their child form, so the user
' cannot change data behind it.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32


Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing


Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "Startliste_eingeben"
    ''' <summary>
    ''' Prepares and shows frm_StartlistenEingabe. The start-list grid is read from disk only while
    ''' flag_DaGr_Startliste_gefüllt is False. Examiners, the test location and the deduplicated
    ''' row/column lists are refreshed on every click.
    ''' </summary>
    Private Sub btn_Startlisteneingabe_Click(sender As System.Object, e As System.EventArgs) Handles btn_Startlisteneingabe.Click

        Hintergrund_freigeben()
        grp_Ausdrucke.Visible = False
        btn_Drucke.BackColor = Color.WhiteSmoke

        Gruppen_Reset()

        ' Without the folder there is nothing to list, so the handler stops before this form is
        ' disabled.
        If Directory.Exists(ProgVariablen.PfadStartlisten) = False Then
            MsgBox("keine Startlisten vorhanden.", MsgBoxStyle.Information, strPI)
            Exit Sub
        End If

        Me.Enabled = False  ' damit Daten nicht verstellt werden können

        With frm_StartlistenEingabe
            If DSA.Schwimmort <> "" Then
                .lbl_Abnahmeort_Schwimmen.Text = DSA.Schwimmort
            End If

            .BringToFront()
            .Show()
        End With

        If flag_DaGr_Startliste_gefüllt = False Then
            ' einmalig DataGridView einlesen

            With frm_StartlistenEingabe
                .lbl_Info.Visible = True
                ' Lets the info label paint before the possibly slow file loop starts.
                Application.DoEvents()
                Dim DirInfo As New DirectoryInfo(ProgVariablen.PfadStartlisten)
                Dim finfo As FileInfo() = DirInfo.GetFiles()
                Dim fileStartliste As FileInfo
                Dim strAnzahlTN As String
                Dim SL_Zeile As String


                .DaGr_Startlisten.Rows.Clear()


                Try
                For Each fileStartliste In finfo

                    ' The full path is built by plain concatenation, so PfadStartlisten must end
                    ' with a path separator. Encoding.Default reads the files in the system ANSI
                    ' code page.
                    Using fileReader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadStartlisten & fileStartliste.Name, System.Text.Encoding.Default)

                    Dim SL_VA_Datum As String = fileReader.ReadLine  'lt. Definition Datum
                    Dim SL_Ersteller As String = fileReader.ReadLine 'Veranstaltungsort

                    If IsNumeric(SL_Ersteller) Then
                        strAnzahlTN = SL_Ersteller
                    Else
                        strAnzahlTN = fileReader.ReadLine    'Ersteller
                    End If

                    strDisziplin = fileReader.ReadLine

                    ' für SL-Updates werden dieZiffern in Spalte und Zeile benötigt
                    myList_SL_Spalte.Add(strDisziplin) 'Zahlen haben keinen Porblemfall
                    SL_Zeile = fileStartliste.Name
                    ' Drops everything from the first dot, so "SL_12.txt" becomes "SL_12".
                    Dim Array_SL_Zeile() As String = Split(SL_Zeile, ".", , CompareMethod.Binary)
                    SL_Zeile = Array_SL_Zeile(0)

                    Dim Array() As String = Split(SL_Zeile, "_", , CompareMethod.Binary)
                    ' The full base name, such as "SL_12", is kept for later updates. Only the
                    ' part after the first underscore becomes the grid number.
                    myList_SL_Zeile.Add(SL_Zeile)

                    SL_Zeile = Array(1)
                    ' The number is stored as an Integer, so the later sort is numeric. For
                    ' example, 2 sorts before 10. A name with no underscore or a non-numeric part
                    ' throws here.
                    .DaGr_Startlisten.Rows.Add(SL_VA_Datum, CInt(SL_Zeile), SL_Ersteller, strAnzahlTN, strDisziplin)

                    End Using

                    ' Stays False when the folder holds no files, so the next click tries to read
                    ' again.
                    flag_DaGr_Startliste_gefüllt = True

                Next
                Catch ex As Exception
                    .Hide()
                    Me.Enabled = True
                    Throw
                End Try

                ' Column 1 is the number taken from the file name.
                .DaGr_Startlisten.Sort(.DaGr_Startlisten.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            End With

        End If

        With frm_StartlistenEingabe
            ' Selections and the dependent grids are cleared on every opening, including when the
            ' start-list grid was already filled.
            .DaGr_Startlisten.ClearSelection()
            .DaGr_Erwerber.Rows.Clear()
            .DaGr_BJS.Rows.Clear()

            .DaGr_BJS_Wertung.Rows.Clear()
            .lbl_Info.Visible = False

            .DaGr_Startlisten.Visible = True
            Application.DoEvents()

            '--- Prüfer eintragen -------------
            If DSA.maxPrüfer > -1 Then

                With frm_StartlistenEingabe.DaGr_Prüfer.Rows
                    .Clear()
                    Dim X As Integer


                    For X = 0 To DSA.maxPrüfer
                        'Zeile eintragen
                        If Prüfer(X).Kürzel <> "BJS" And Prüfer(X).Kürzel <> "KSB" Then
                            .Add(Prüfer(X).Kürzel, Prüfer(X).Name)
                        End If

                    Next
                End With
            End If

            ' A single remaining examiner becomes the default. Column 1 holds the name and column
            ' 0 holds the short code.
            If frm_StartlistenEingabe.DaGr_Prüfer.Rows.Count = 1 Then
                DefaultPrüfer_Startliste = frm_StartlistenEingabe.DaGr_Prüfer.Item(1, 0).Value.ToString
                .PrüferKürzel = frm_StartlistenEingabe.DaGr_Prüfer.Item(0, 0).Value.ToString
                .lbl_Püfer.Text = "Prüfer:" & vbLf & DefaultPrüfer_Startliste
            End If

            ' Selects every row whose name equals the default examiner, so the previous choice is
            ' still marked on reopening.
            For z = 0 To frm_StartlistenEingabe.DaGr_Prüfer.RowCount - 1
                If DefaultPrüfer_Startliste = frm_StartlistenEingabe.DaGr_Prüfer.Item(1, z).Value.ToString Then
                    frm_StartlistenEingabe.DaGr_Prüfer.Rows(z).Selected = True
                End If
            Next


            '- Abnahmeort -----------------------------------------------------------------
            If maxAbnahmeorte > 0 Then
                .lst_Abnahmeorte_SL.Items.Clear()
                For x = 0 To maxAbnahmeorte
                    .lst_Abnahmeorte_SL.Items.Add(Abnahmeorte(x))
                Next
                ' Falls back to the customer's town only if no location was chosen earlier, so an
                ' earlier choice survives reopening.
                If .strAbnahmeort = "" Then
                    .strAbnahmeort = Kundendaten.Ort
                End If

                .lbl_Abnahmeort.Text = .strAbnahmeort
                .lst_Abnahmeorte_SL.Visible = True
                .lbl_Abnahmeort_wählen.Visible = True
            Else
                .lst_Abnahmeorte_SL.Visible = False
                .lbl_Abnahmeort_wählen.Visible = False
                .strAbnahmeort = Kundendaten.Ort
                .lbl_Abnahmeort.Text = Kundendaten.Ort
            End If

        End With
        '--- Convert into an array of unique items

        myList_SL_Spalte = ClassProgs.DeleteDoublicates(myList_SL_Spalte)
        myList_SL_Zeile = ClassProgs.DeleteDoublicates(myList_SL_Zeile)
        myList_SL_Zeile.Sort()

    End Sub


#End Region

#Region "Prüferauswahl"

    ''' <summary>
    ''' Toggles the shared examiner grid for group 1. The click is ignored when the group has no
    ''' discipline and the participant is not marked as disabled, and also while
    ''' flag_Sportwerte_Eingabe is set.
    ''' </summary>
    Private Sub lbl_Prüfer1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_Prüfer1.MouseUp

        If Sportwerte(DS).Disziplin1 = "" And Erwerber(DS).byBehindert = 0 Then Exit Sub


        If flag_Sportwerte_Eingabe Then
            'nix machen

        Else
            If DaGr_Prüfer.Visible Then
                DaGr_Prüfer.Visible = False
                lbl_Prüfer1.BackColor = Color.White
            Else
                lbl_Prüfer1.BackColor = Color.Yellow
                ' Records which of the four groups the shared grid was opened for.
                Gruppe_für_Prüfer = 1
                DaGr_Prüfer.Visible = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same toggle as group 1, checked against Disziplin2.
    ''' </summary>
    Private Sub lbl_Prüfer2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_Prüfer2.MouseUp


        If Sportwerte(DS).Disziplin2 = "" And Erwerber(DS).byBehindert = 0 Then Exit Sub

        If flag_Sportwerte_Eingabe Then
            'nix machen

        Else
            If DaGr_Prüfer.Visible Then
                DaGr_Prüfer.Visible = False
                lbl_Prüfer2.BackColor = Color.White
            Else
                lbl_Prüfer2.BackColor = Color.Yellow
                Gruppe_für_Prüfer = 2
                DaGr_Prüfer.Visible = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same toggle as group 1, checked against Disziplin3.
    ''' </summary>
    Private Sub lbl_Prüfer3_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_Prüfer3.MouseUp


        If Sportwerte(DS).Disziplin3 = "" And Erwerber(DS).byBehindert = 0 Then Exit Sub

        If flag_Sportwerte_Eingabe Then
            'nix machen

        Else
            If DaGr_Prüfer.Visible Then
                DaGr_Prüfer.Visible = False
                lbl_Prüfer3.BackColor = Color.White
            Else

                lbl_Prüfer3.BackColor = Color.Yellow
                Gruppe_für_Prüfer = 3
                DaGr_Prüfer.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as group 1, checked against Disziplin4.
    ''' </summary>
    Private Sub lbl_Prüfer4_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_Prüfer4.MouseUp

        If Sportwerte(DS).Disziplin4 = "" And Erwerber(DS).byBehindert = 0 Then Exit Sub


        If flag_Sportwerte_Eingabe Then
            'nix machen

        Else
            If DaGr_Prüfer.Visible Then
                DaGr_Prüfer.Visible = False
                lbl_Prüfer4.BackColor = Color.White
            Else
                lbl_Prüfer4.BackColor = Color.Yellow
                Gruppe_für_Prüfer = 4
                DaGr_Prüfer.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' WinForms raises Click before MouseUp. This handler therefore clears all four highlights, the
    ''' location labels and the grid selection first, and the MouseUp handler then paints only the
    ''' clicked label yellow.
    ''' </summary>
    Private Sub lbl_Prüfer_Weiss_setzen(sender As System.Object, e As System.EventArgs) Handles lbl_Prüfer1.Click, lbl_Prüfer2.Click, lbl_Prüfer3.Click, lbl_Prüfer4.Click
        lbl_Prüfer1.BackColor = Color.White
        lbl_Prüfer2.BackColor = Color.White
        lbl_Prüfer3.BackColor = Color.White
        lbl_Prüfer4.BackColor = Color.White

        ' Abnahmeort2 setzen
        lst_Abnahmeorte_Dateneingabe.Visible = False

        lbl_Abnahmeort1.BackColor = Color.White

        lbl_Abnahmeort2.BackColor = Color.White
        lbl_Abnahmeort3.BackColor = Color.White
        lbl_Abnahmeort4.BackColor = Color.White

        DaGr_Prüfer.ClearSelection()
        ' Puts the shared grid back at its fixed position.
        DaGr_Prüfer.Location = New Point(797, -5)
    End Sub

#End Region

#Region "Historie"

    ''' <summary>
    ''' Fills and shows frm_Historie for the current record, then disables this form.
    ''' </summary>
    Private Sub btn_Historie_Click(sender As System.Object, e As System.EventArgs) Handles btn_Historie.Click, HistoriePrüfenToolStripMenuItem.Click
        DruckHandler_löschen()

        Hintergrund_freigeben()
        grp_Ausdrucke.Visible = False
        btn_Drucke.BackColor = Color.WhiteSmoke

        With frm_Historie
            ' The Bronze, Silver and Gold counts are shown only for years after 2012.
            If DSA.akt_Jahr > 2012 Then
                .lbl_Bronze.Text = Erwerber(DS).byDSA_Bronze
                .lbl_Silber.Text = Erwerber(DS).byDSA_Silber

                .lbl_Gold.Text = Erwerber(DS).byDSA_Gold
            End If

            .BringToFront()
            .Show()
            .btn_Historie_löschen.Enabled = False
            ' Deleting is offered only when the record already counts adult or youth badges.
            If Erwerber(DS).byDSAsErw > 0 Or Erwerber(DS).byDSAsJug > 0 Then
                .btn_Historie_löschen.Enabled = True
            End If

            .btn_Historie_wiederherstellen.Visible = False
            ' Restore appears only if a backup file exists. For DS = 7 that is "DS_7alt.txt" in
            ' the history folder.
            If System.IO.File.Exists(ProgVariablen.PfadHistorie & "DS_" & DS & "alt.txt") Then
                .btn_Historie_wiederherstellen.Visible = True
            End If

            .lst_FesterBestand.Items.Clear()
            .lst_DSAs.Items.Clear()
            .lst_DSAs.Enabled = True
            .lst_DSAs.ClearSelected()
            .DaGr_Historie.Rows.Clear()

            ' Runs the history form's own display routine after its lists have been cleared.
            .btn_Historie_anzeigen.PerformClick()


            If Erwerber(DS).byDSAsErw = 0 And Erwerber(DS).byDSAsJug = 0 Then
                .btn_Historie_neu_erstellen.Visible = False
            Else
                .btn_Historie_neu_erstellen.Visible = True
            End If

        End With

        Me.Enabled = False  '  damit Daten nicht verstellt werden können

    End Sub

#End Region '--------------------------------------------------------

#Region "Schwimmnachweis"
    ''' <summary>
    ''' After confirmation, clears the four swimming-proof fields of the current record, then
    ''' rechecks the certificate and reloads the record into the form.
    ''' </summary>
    Private Sub btn_Schwimmnachweis_löschen_Click(sender As System.Object, e As System.EventArgs) Handles btn_Schwimmnachweis_löschen.Click
        Beep()
        ' DefaultButton2 makes "No" the default, so pressing Enter does not delete.
        If MsgBox("Der Schwimmnachweis ist gültig." & lf2 & "Schwimmnachweis wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPI) = MsgBoxResult.No Then
            Exit Sub
        Else
            With Erwerber(DS)
                ' Date.MinValue stands for "no date" together with OK = 0 and an empty type.
                .dtSchwimmnachweis_am = Date.MinValue
                .bySchwimmnachweisOK = 0
                .Schwimmnachweis_Art = ""
                .intSchwimmnachweis_bis = 0
            End With

            flag_DS_Zwischenspeichern = False
            Urkunde_prüfen(DS)
            Datensatz_setzen()
        End If
    End Sub

    ''' <summary>
    ''' Shows the message, puts the empty mask back, highlights it and places the caret at the first
    ''' position for re-entry.
    ''' </summary>
    Private Sub Datum_SN_Reset(ByVal TextMsgBox As String)
        MsgBox(TextMsgBox, MsgBoxStyle.Exclamation, strPI)
        With mTB_SchwimmnachweisDatum
            .Text = "##.##.####"
            .BackColor = Color.Yellow
            .Focus()
            .SelectionStart = 0
        End With
    End Sub
    ''' <summary>
    ''' e.Cancel is set to False on each path, so focus may always leave the box. Invalid input is
    ''' handled by restoring or resetting the text instead.
    ''' </summary>
    Private Sub mTB_SchwimmnachweisDatum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mTB_SchwimmnachweisDatum.Validating

        mTB_SchwimmnachweisDatum.BackColor = Color.White

        ' The untouched mask means nothing was entered, and nothing is checked.
        If mTB_SchwimmnachweisDatum.Text <> "##.##.####" Then

            ' A partly filled mask restores the stored date when a valid proof exists. Otherwise
            ' it resets the box.
            If mTB_SchwimmnachweisDatum.Text.Contains("#") Then
                If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                    mTB_SchwimmnachweisDatum.Text = Erwerber(DS).dtSchwimmnachweis_am
                    e.Cancel = False
                Else

                    Datum_SN_Reset("Kein gültiges Datum")
                    e.Cancel = False
                End If
                Exit Sub
            End If

            If Not IsDate(mTB_SchwimmnachweisDatum.Text) Then

                If Erwerber(DS).bySchwimmnachweisOK = 1 Then
                    mTB_SchwimmnachweisDatum.Text = Erwerber(DS).dtSchwimmnachweis_am
                    e.Cancel = False
                Else
                    Datum_SN_Reset("Kein gültiges Datum")
                    e.Cancel = False
                End If

                Exit Sub
            End If

            With Erwerber(DS)
                If Erwerber(DS).intAlter > 17 Then
                    ' Substring(6) takes the year from "dd.MM.yyyy". For an adult born in 2000, a
                    ' proof from 2017 (2000 + 17) or earlier is rejected, and 2018 is accepted.
                    If CInt(mTB_SchwimmnachweisDatum.Text.Substring(6)) <= Erwerber(DS).dtGeburt.Year + 17 Then
                        Datum_SN_Reset("Ein Schwimmnachweis aus dem Jugendbereich kann nicht " &
                                       "für den Erwachsenenbereich gültig sein.")
                        .Schwimmnachweis_Art = ""
                        .bySchwimmnachweisOK = 0
                        .intSchwimmnachweis_bis = 0
                        .dtSchwimmnachweis_am = Date.MinValue
                        lbl_Schwimmachweis_durch.Text = ""
                        e.Cancel = False
                        Exit Sub
                    End If
                End If

                mTB_SchwimmnachweisDatum.BackColor = Color.White

                ' With no proof type stored yet, the date is stored and the type list is shown.
                ' With a type already set, the whole proof is checked again.
                If .Schwimmnachweis_Art = "" Then 'DSD oder Freischwimmer
                    Dim Datum_Neu As Date

                    Try
                        Datum_Neu = mTB_SchwimmnachweisDatum.Text

                        ' A proof from before the current DSA year is refused for a first badge,
                        ' meaning no adult badges for age 18+ or no youth badges for under 18. The
                        ' input is then cleared and the edit is cancelled through btn_ESC.
                        If Datum_Neu.Year < DSA.akt_Jahr Then
                            If (Erwerber(DS).byDSAsErw = 0 And Erwerber(DS).intAlter > 17) _
                           Or (Erwerber(DS).byDSAsJug = 0 And Erwerber(DS).intAlter < 18) Then
                                Beep()
                                MsgBox("Gemäß dem Prüfungswegweiser" & vbLf &
                               "muss im Jahr des erstmaligen Erwerbs des DSA geschwommen werden." & lf2 &
                               "Selbst wenn ein," & vbLf &
                               "gemäß dem Prüfungswegweiser gültiger Schwimmnachweis vorliegt," &
                               "reicht dies nicht aus." & lf2 &
                               "Die Funktion wird abgebrochen.", MsgBoxStyle.Critical, strPI)

                                mTB_SchwimmnachweisDatum.Text = "##.##.####"
                                Application.DoEvents()
                                btn_ESC.PerformClick()
                                Application.DoEvents()
                                e.Cancel = False
                                Exit Sub
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    .dtSchwimmnachweis_am = mTB_SchwimmnachweisDatum.Text
                    lbl_Schwimmachweis_durch.Text = "durch"
                    ' Shows the list from which the proof type is chosen next.
                    lst_SN.Visible = True

                Else
                    Schwimmnachweis_prüfen()

                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Highlights the date box and selects its whole text, so typing replaces it.
    ''' </summary>
    Private Sub mTB_SchwimmnachweisDatum_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mTB_SchwimmnachweisDatum.MouseUp
        Gruppen_Reset()

        mTB_SchwimmnachweisDatum.BackColor = Color.Yellow
        mTB_SchwimmnachweisDatum.SelectAll()
    End Sub

    Private Sub lst_SN_Enter(sender As Object, e As System.EventArgs) Handles lst_SN.Enter
        Dim Maske As String


        Gruppen_Reset()
        Maske = mTB_SchwimmnachweisDatum.Text
        If IsDate(Maske) Then

        End If
    End Sub

    ''' <summary>
    ''' Takes the proof type shown in lbl_Schwimmachweis_durch. It checks the type against the age
    ''' at the proof date, stores it and rechecks the proof. It does nothing while
    ''' flag_Datensatz_setzen is set.
    ''' </summary>
    Private Sub Schwimmnachweis_Auswahl_übernehmen(sender As Object, e As System.EventArgs)
        Dim Alterstext As String = ""
        Dim Alter As Integer

        If flag_Datensatz_setzen Then Exit Sub

        With Erwerber(DS)
            ' With no label text but a valid stored proof, only the stored type is shown again.
            If lbl_Schwimmachweis_durch.Text = "" And .bySchwimmnachweisOK = 1 Then
                lbl_Schwimmachweis_durch.Text = .Schwimmnachweis_Art
                Exit Sub
            End If

            Try
                ' The age is the proof year minus the birth year, both read from "dd.MM.yyyy"
                ' text. For example, a proof from 15.06.2015 and a birth year of 2004 give 11.
                Alter = CInt(mTB_SchwimmnachweisDatum.Text.Substring(6)) -
                             CDbl(Erwerber(DS).dtGeburt.ToString.Substring(6, 4))
                ' Under 12, types containing "200m" or "Triathlon" are refused unless they contain
                ' "DSA". From 12 up, types containing "50m" or "Bronze" are refused.
                If Alter < 12 And lbl_Schwimmachweis_durch.Text.Contains("DSA") = False _
                             And (lbl_Schwimmachweis_durch.Text.Contains("200m") _
                             Or lbl_Schwimmachweis_durch.Text.Contains("Triathlon")) Then

                    Alterstext = "Auswahl Schwimmnachweis für < 12 Jahre alt nicht zulässig."
                End If
                If Alter >= 12 And (lbl_Schwimmachweis_durch.Text.Contains("50m") _
                             Or lbl_Schwimmachweis_durch.Text.Contains("Bronze")) Then

                    Alterstext = "Auswahl Schwimmnachweis für >= 12 Jahre alt nicht zulässig."
                End If
            Catch ex As Exception
                .intLetzteUrkundeJahr = 0
                .intSchwimmnachweis_bis = 0
                .dtSchwimmnachweis_am = Date.MinValue
                .bySchwimmnachweisOK = 0
            End Try

            ' On a refused choice, the date and type are cleared and the list is hidden, so the
            ' user has to choose again.
            If Alterstext <> "" Then
                Beep()
                MsgBox(Alterstext & lf2 &
                           "Alter bezieht sich auf Ablegedatum des Schwimmnachweises" & lf2 &
                           "Bitte neu wählen", MsgBoxStyle.Critical, strPI)
                mTB_SchwimmnachweisDatum.Text = "##.##.###"
                lbl_Schwimmachweis_durch.Text = ""
                lst_SN.Visible = False
                Exit Sub
            End If

            .Schwimmnachweis_Art = lbl_Schwimmachweis_durch.Text
            ' DS is saved before Schwimmnachweis_prüfen and restored after it, so the current
            ' record index is the same after the call.
            zwDS = DS
            Erwerber(DS).Schwimmnachweis_Art = lbl_Schwimmachweis_durch.Text

            Schwimmnachweis_prüfen()
            DS = zwDS

            ' damit Datum im Hintergrund eingegeben werden kann
            If lbl_Schwimmachweis_durch.Text.Contains("*") = False Then
                SN_Art = lbl_Schwimmachweis_durch.Text
                SN_Datum = mTB_SchwimmnachweisDatum.Text
                SN_Gültig = Erwerber(DS).intSchwimmnachweis_bis
                SN_Prüfer = Erwerber(DS).Prüfer_für_Unterschrift
                btn_SN_setzen.BackColor = Color.LightGreen
            End If
        End With
    End Sub

#End Region '------------------------------------------

#Region "Hilfe anzeigen"
    ''' <summary>
    ''' Each help label opens its help topic by key through Hilfe_anzeigen. Several labels share the
    ''' same key.
    ''' </summary>
    Private Sub Label76_Click(sender As System.Object, e As System.EventArgs) Handles Label76.Click
        Hilfe_anzeigen("122")
    End Sub
    Private Sub lbl_Info_BJS_Werteeingabe_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_BJS_Werteeingabe.Click
        Hilfe_anzeigen("122")
    End Sub
    Private Sub lbl_Info_Adresse_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_Adresse.Click
        Hilfe_anzeigen("55")
    End Sub
    Private Sub lbl_Info_verbessern_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_verbessern.Click
        Hilfe_anzeigen("98")
    End Sub
    Private Sub lbl_Info_Schwimmnachwesi_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_Schwimmnachwesi.Click
        Gruppen_Reset()
        Hilfe_anzeigen("Schwimmnachweis")
    End Sub
    Private Sub lbl_Info_behinderte_Click_1(sender As System.Object, e As System.EventArgs) Handles lbl_Info_behinderte.Click
        Hilfe_anzeigen("Behinderte")
    End Sub
    Private Sub lbl_Info_Verbandsabzeichen_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_Verbandsabzeichen.Click
        Hilfe_anzeigen("95")
    End Sub
    Private Sub lbl_Info_alle_Disziplinen_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_alle_Disziplinen.Click
        Hilfe_anzeigen("97")
    End Sub
    Private Sub lbl_Info_Ausgleichsdisziplin_Click(sender As System.Object, e As System.EventArgs) Handles lbl_Info_Ausgleichsdisziplin.Click
        Hilfe_anzeigen("24")
    End Sub
#End Region '---------------------------------------------
    ''' <summary>
    ''' Picks the first paper size of printer PD whose name contains "A4" or "A5", taken from the
    ''' enum name. For example, PaperKind.A4Rotated gives "A4". For any other PaperKind the search
    ''' text is empty, and Contains("") matches the first listed size.
    ''' </summary>
    Public Sub SetPageSize(ByVal Paper As Printing.PaperKind)
        Dim strPageSize As String = ""
        Dim PgSize As Printing.PaperSize
        Dim flag_Pagesize_Set As Boolean = False

        If Paper.ToString.Contains("A4") Then strPageSize = "A4"
        If Paper.ToString.Contains("A5") Then strPageSize = "A5"


        For Each PgSize In PD.PrinterSettings.PaperSizes
            If PgSize.PaperName.Contains(strPageSize) Then
                PD.DefaultPageSettings.PaperSize = PgSize
                flag_Pagesize_Set = True
                Exit For
            End If
        Next

        ' No match only shows a notice. The printer's current paper size stays as it is.
        If flag_Pagesize_Set = False Then
            MessageBox.Show(Paper.ToString & " wird nicht untestützt." & PD.PrinterSettings.PrinterName & lf2 &
                            "Dies ist nur eine Systeminformation und hat eventuell keine Auswirkung " &
                            "auf den Ausdruck.")
        End If
    End Sub
#Region "Bestellungen"
    ''' <summary>
    ''' Sets up frm_Bestellungen for the current record: the guest flag, price labels (or
    ''' "kostenlos"), free-of-charge flags and the existing badge. It shows the order group instead
    ''' of the list view, then disables this form.
    ''' </summary>
    Private Sub btn_Bestellungen_Click(sender As System.Object, e As System.EventArgs) Handles btn_Bestellungen.Click

        Hintergrund_freigeben()
        grp_Ausdrucke.Visible = False
        btn_Drucke.BackColor = Color.WhiteSmoke

        Gruppen_Reset()
        With frm_Bestellungen
            If Erwerber(DS).flag_Gast Then
                .chk_Gast.Checked = True
            Else
                .chk_Gast.Checked = False
            End If

            If Erwerber(DS).flag_Funktionäre_Urkunde_kostenfrei Then
                .chk_Urkunde_Erw.Text = "Urkunde kostenlos"

            Else
                ' "0.00€" formats the price with two decimals and a euro sign, for example 2.5 as
                ' "2.50€".
                .chk_Urkunde_Erw.Text = "Urkunde " & Preise.Urkunde_Erw.ToString("0.00€")

            End If

            If Erwerber(DS).flag_Funktionäre_Abzeichen_kostenfrei Then
                .chk_AbzBronzeErw.Text = "Abz. Bronze kostenlos"
                .chk_AbzSilberErw.Text = "Abz. Silber kostenlos"
                .chk_AbzGoldErw.Text = "Abz. Gold kostenlos"
            Else
                .chk_AbzBronzeErw.Text = "Abz. Bronze " & Preise.AbzBrSiGo.ToString("0.00€")
                .chk_AbzSilberErw.Text = "Abz. Silber " & Preise.AbzBrSiGo.ToString("0.00€")
                .chk_AbzGoldErw.Text = "Abz. Gold " & Preise.AbzBrSiGo.ToString("0.00€")
            End If
            .chk_BandschnalleBronze.Text = "Bandschnalle Bronze " & Preise.BandschnalleBrSiGo.ToString("0.00€")
            .chk_BandschnalleSilber.Text = "Bandschnalle Silber " & Preise.BandschnalleBrSiGo.ToString("0.00€")
            .chk_BandschnalleGold.Text = "Bandschnalle Gold " & Preise.BandschnalleBrSiGo.ToString("0.00€")

            .lbl_Abzeichenbicolor.Text = "Abzeichen bicolor " & Preise.AbzBicolor.ToString("0.00€")
            .lbl_Bandschnallebicolor.Text = "Bandschnalle bicolor " & Preise.BandschnalleBicolor.ToString("0.00€")

            .cbo_BemerkungBestellung.Text = Bestellungen(DS).Bemerkung


            ' The list-view controls are hidden so that only the single-record order group is
            ' visible.
            .lbl_Spalte_Sortierung.Visible = False
            .tb_Suchen.Visible = False
            .DaGr_Bestellungen.Visible = False

            .grp_StatusBestellungen.Visible = False
            .btn_Prognose.Visible = False
            .btn_Zahlungseingang.Visible = False
            .tb_Vorgabe_bezahlt_am.Visible = False


            .grp_Bestellungen.Visible = True
            If DSA.flag_Jugend_Kostenfrei_LSB Then
                .lbl_Jugendkostenfrei.Text = "Jugend_kostenfrei"
                .chk_Urkunde_Jug.Text = "Urkunde und Abzeichen Jugend (kostenfrei)"
            Else
                .lbl_Jugendkostenfrei.Text = "Jugend_kostenpflichtig"

                .chk_Urkunde_Jug.Text = "Urkunde und Abzeichen Jugend " & Format(Preise.Urkunde_Jug, "#0.00 €")


            End If

            If DSA.flag_Mitglieder_Urkunde_kostenfrei Then
                .lbl_Mitglieder_kostenfrei.Text = "Urkunde für Mitgl. kostenfrei"
            Else
                .lbl_Mitglieder_kostenfrei.Text = "Urkunde für Mitgl. kostenpflichtig"
            End If

            If DSA.flag_Mitglieder_Abzeichen_kostenfrei Then
                .lbl_Abzeichen_kostenfrei.Text = "Abzeichen für Mitgl. kostenfrei"
            Else
                .lbl_Abzeichen_kostenfrei.Text = "Abzeichen für Mitgl. kostenpflichtig"
            End If

            If Erwerber(DS).byVorhandenes_Abzeichen > 0 Then
                .lbl_Abzeichen_vorhanden.Text = "Abzeichen vorhanden: " & strUrkunde(Erwerber(DS).byVorhandenes_Abzeichen)
            Else
                .lbl_Abzeichen_vorhanden.Text = "noch kein Abzeichen vorhanden"
            End If

            ' Above Alter_ab_Abz_bearbeitbar, the adult badge and certificate options are enabled
            ' and the youth option is disabled. At that age or below, it is the other way round.
            If Erwerber(DS).intAlter > Alter_ab_Abz_bearbeitbar Then

                .grpAbzeichen_Erw.Enabled = True
                .chk_Urkunde_Jug.Enabled = False
                .chk_Urkunde_Erw.Enabled = True
                .chk_keine_Abzeichen.Visible = True
                If Erwerber(DS).byKeineAbzeichen = 0 Then
                    .chk_keine_Abzeichen.Checked = False
                Else
                    .chk_keine_Abzeichen.Checked = True
                End If
            Else
                .grpAbzeichen_Erw.Enabled = False
                .chk_Urkunde_Jug.Enabled = True
                .chk_Urkunde_Erw.Enabled = False
                .chk_keine_Abzeichen.Visible = False
            End If
            .Location = New Point(550, 1)
            .Size = New Size(730, 660)
            Application.DoEvents()
            .BringToFront()
            .Show()
        End With
        Me.Enabled = False  '  damit Daten nicht verstellt werden können
        ' Called after the form is shown and this form is disabled.
        frm_Bestellungen.Bestellungen_gespeichert_setzen()

    End Sub

#End Region

End Class
