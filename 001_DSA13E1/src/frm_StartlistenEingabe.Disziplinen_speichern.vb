' Records a discipline result typed into Mtb_Eingabe for participant DS into two grids on
' frm_Dateneingabe, prints an overview of the DaGr_Startlisten grid, and handles a few form
' controls. abgelegte_beste_Disziplinen_speichern updates or appends the single best-result row
' for a participant and discipline in DaGr_beste_Disziplinen, then hands off to
' alle_abgelegte_Disziplinen_speichern, which appends every distinct attempt to
' DaGr_alleDisziplinen. Both act only for years after 2013 in DSA mode and share the flag fields
' flag_Disziplin_gefunden, flag_Disziplinen_geändert and flag_Disziplin_aufnehmen. The print
' button attaches SL_Übersicht_drucken to PD and opens a preview; that PrintPage handler pages
' through the grid using the two fields declared at the top.
Partial Public Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the next DaGr_Startlisten row to print; set back to 0 when the list ends or an
    ''' error stops printing.
    ''' </summary>
    Dim Druckzeile_Übersicht As Integer
    ''' <summary>
    ''' Page counter for the overview printout, reset together with Druckzeile_Übersicht.
    ''' </summary>
    Dim Seite_Übersicht As Integer


#Region "Disziplinen sichern und abgelegt-daraus review erstellen"
    ''' <summary>
    ''' beste Disziplin speichern in frm_Dateneingabe.GA3.3
    ''' </summary>
    ''' <param name="Gruppe"></param>
    ''' <param name="strDisziplin"></param>
    Private Sub abgelegte_beste_Disziplinen_speichern(ByVal Gruppe As Byte, ByVal strDisziplin As String)
        ' Stays 0 when the year/mode test fails. The closing call to
        ' alle_abgelegte_Disziplinen_speichern still runs in that case, but it tests the same
        ' condition and adds nothing. That call passes SL_Disziplin rather than the strDisziplin
        ' parameter.
        Dim neueStufe As Byte

        ' Statistikdaten - abgelegte Disziplinen / nur Teile von DSA13 und DSP-Plus einzelne Disziplin betreffend
        If DSA.akt_Jahr > 2013 And DSA.flag_DSA_Modus = True Then
            ' The flags are shared fields, so they are reset on every call to keep a previous
            ' call's result from deciding this one.
            flag_Disziplin_gefunden = False ' wird auf False gesetzt, wenn aufgrund geänderter Werte ein neuer Teilnehmer gefunden werden soll
            flag_Disziplinen_geändert = False
            flag_Disziplin_aufnehmen = False

            ' DS selects the participant record, and Gruppe selects which Disziplin/byStufe pair
            ' is checked. For a Gruppe outside 1 to 4, or an empty Disziplin of the chosen group,
            ' no row is searched, flag_Disziplin_gefunden stays False, and a new row is appended
            ' further down.
            With Sportwerte(DS)
                Select Case Gruppe
                    Case 1
                        'Beste Disziplinen speichern Gruppe 1 in frm_Dateneingabe.GA3.3
                        If .Disziplin1 <> "" Then
                            ' Looks for the row whose column 0 equals DS and whose column 3 equals
                            ' strDisziplin. Only the first match is considered.
                            For i1 As Integer = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount - 1
                                If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, i1).Value) = strDisziplin And CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, i1).Value) = DS Then
                                    flag_Disziplin_gefunden = True
                                    ' The row counts as changed if the date or the examiner
                                    ' differs, or if the input beats the stored value (column 4).
                                    ' With ">" a larger value wins and with "<" a smaller one.
                                    ' Both sides are compared as strings, e.g. "13,1" > "12,5"
                                    ' with ">" marks the row for overwriting.
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value) <> strDatum Then flag_Disziplinen_geändert = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value) <> PrüferKürzel Then flag_Disziplinen_geändert = True
                                    Select Case strOperator
                                        Case ">"
                                            If Mtb_Eingabe.Text > CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If Mtb_Eingabe.Text < CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                    End Select

                                    ' Overwrites certificate text, value, date, examiner and
                                    ' place. Columns 0, 1 and 3 stay as the row's key. The
                                    ' certificate comes from the participant's byStufe1 here, not
                                    ' from neueStufe.
                                    If flag_Disziplinen_geändert Then
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(2, i1).Value = strUrkunde(CInt(.byStufe1))
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value = Mtb_Eingabe.Text 'Eingabewert
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value = strDatum 'Datum
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value = PrüferKürzel 'Prüfer
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(7, i1).Value = strAbnahmeort   'Abnahmeort

                                        ' Lets the grid repaint before the loop is left.
                                        System.Windows.Forms.Application.DoEvents()
                                    End If
                                    ' Only one row per participant and discipline is kept, so the
                                    ' search ends at the first hit.
                                    Exit For
                                End If
                            Next i1
                        End If
                    ' Same procedure as group 1, but guarded by Disziplin2 and taking the
                    ' certificate from byStufe2.
                    Case 2
                        'Beste Disziplinen speichern Gruppe 2 in frm_Dateneingabe.GA3.3

                        If .Disziplin2 <> "" Then
                            For i1 As Integer = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount - 1
                                If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, i1).Value) = strDisziplin And CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, i1).Value) = DS Then
                                    flag_Disziplin_gefunden = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value) <> strDatum Then flag_Disziplinen_geändert = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value) <> PrüferKürzel Then flag_Disziplinen_geändert = True
                                    Select Case strOperator
                                        Case ">"
                                            If Mtb_Eingabe.Text > CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If Mtb_Eingabe.Text < CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                    End Select
                                    If flag_Disziplinen_geändert Then
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(2, i1).Value = strUrkunde(CInt(.byStufe2))
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value = Mtb_Eingabe.Text 'Eingabewert
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value = strDatum 'Datum
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value = PrüferKürzel 'Prüfer
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(7, i1).Value = strAbnahmeort   'Abnahmeort

                                        System.Windows.Forms.Application.DoEvents()
                                    End If
                                    Exit For
                                End If
                            Next i1

                        End If
                    ' Same procedure as group 1, using Disziplin3 and byStufe3.
                    Case 3
                        'Beste Disziplinen speichern Gruppe 3 in frm_Dateneingabe.GA3.3

                        If .Disziplin3 <> "" Then
                            For i1 As Integer = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount - 1
                                If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, i1).Value) = strDisziplin And CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, i1).Value) = DS Then
                                    flag_Disziplin_gefunden = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value) <> strDatum Then flag_Disziplinen_geändert = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value) <> PrüferKürzel Then flag_Disziplinen_geändert = True
                                    Select Case strOperator
                                        Case ">"
                                            If Mtb_Eingabe.Text > CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If Mtb_Eingabe.Text < CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                    End Select
                                    If flag_Disziplinen_geändert Then
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(2, i1).Value = strUrkunde(CInt(.byStufe3))
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value = Mtb_Eingabe.Text 'Eingabewert
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value = strDatum 'Datum
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value = PrüferKürzel 'Prüfer
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(7, i1).Value = strAbnahmeort   'Abnahmeort
                                        System.Windows.Forms.Application.DoEvents()
                                    End If
                                    Exit For
                                End If
                            Next i1

                        End If
                    ' Same procedure as group 1, using Disziplin4 and byStufe4.
                    Case 4
                        'Beste Disziplinen speichern Gruppe 4 in frm_Dateneingabe.GA3.3

                        If .Disziplin4 <> "" Then
                            For i1 As Integer = 0 To frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount - 1
                                If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(3, i1).Value) = strDisziplin And CInt(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(0, i1).Value) = DS Then
                                    flag_Disziplin_gefunden = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value) <> strDatum Then flag_Disziplinen_geändert = True
                                    If CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value) <> PrüferKürzel Then flag_Disziplinen_geändert = True
                                    Select Case strOperator
                                        Case ">"
                                            If Mtb_Eingabe.Text > CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                        Case "<"
                                            If Mtb_Eingabe.Text < CStr(frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value) Then flag_Disziplinen_geändert = True
                                    End Select
                                    If flag_Disziplinen_geändert Then
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(2, i1).Value = strUrkunde(CInt(.byStufe4))
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(4, i1).Value = Mtb_Eingabe.Text 'Eingabewert
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(5, i1).Value = strDatum 'Datum
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(6, i1).Value = PrüferKürzel 'Prüfer
                                        frm_Dateneingabe.DaGr_beste_Disziplinen.Item(7, i1).Value = strAbnahmeort   'Abnahmeort

                                        System.Windows.Forms.Application.DoEvents()
                                    End If
                                    Exit For
                                End If
                            Next i1


                        End If


                End Select

            End With

            ' The stage is worked out from the input text by ClassDSA. It labels a newly appended
            ' row here and is passed on to alle_abgelegte_Disziplinen_speichern.
            neueStufe = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(Mtb_Eingabe.Text)
            'Diese Disziplin ist in frm_Dateneingabe noch nicht vorhanden
            'neuen Datensatz einfügen
            If flag_Disziplin_gefunden = False Then
                ' Values are added in the column order read above: 0 participant DS, 1 group, 2
                ' certificate, 3 discipline, 4 value, 5 date, 6 examiner, 7 place.
                frm_Dateneingabe.DaGr_beste_Disziplinen.Rows.Add(DS, Gruppe, strUrkunde(neueStufe), strDisziplin, Mtb_Eingabe.Text, strDatum, PrüferKürzel, strAbnahmeort)
                System.Windows.Forms.Application.DoEvents()
            End If


        End If

        'Funktion zum Abcheken aller abgelegten Leistungen muss für jede Gruppe durchlaufen werden

        alle_abgelegte_Disziplinen_speichern(neueStufe, Gruppe, SL_Disziplin)
    End Sub

    ''' <summary>
    '''  Speichern der abgelegten Disziplinen für Auswertung/ Statistik im 5.1 
    ''' </summary>
    ''' <param name="neuestufe">erreichte Stufe</param>
    ''' <param name="Gruppe">welche Gruppe/En vorhanden sind </param>
    ''' <param name="strDisziplin">Disziplin</param>
    Private Sub alle_abgelegte_Disziplinen_speichern(ByVal neuestufe As Byte, ByVal Gruppe As Byte, ByVal strDisziplin As String)

        'Beste Disziplinen speichern in frm_Dateneingabe.GA5.3
        If DSA.akt_Jahr > 2013 And DSA.flag_DSA_Modus = True Then
            ' Only flag_Disziplin_gefunden is used below; it starts False so that a missing match
            ' leads to a new row.
            flag_Disziplin_gefunden = False ' wird auf False gesetzt, wenn aufgrund geänderter Werte ein neuer Teilnehmer gefunden werden soll
            flag_Disziplinen_geändert = False
            flag_Disziplin_aufnehmen = False
            'Der Gruppenteil ist überflüssig, weil die Überprüfung bereits vorher stattfand

            For i2 As Integer = 0 To frm_Dateneingabe.DaGr_alleDisziplinen.RowCount - 1

                'Bereits vorhandene Disziplin? Prüfung , wenn ja , flag auf true, wenn nein neu hinzufügen

                With frm_Dateneingabe.DaGr_alleDisziplinen
                    ' First narrows to rows of the same discipline and participant. A row counts
                    ' as a duplicate only if stage, value, date, examiner and place are all equal
                    ' too. So the same discipline entered as "13,1" and then "13,4" on one date
                    ' produces two rows, while entering "13,1" twice produces one.
                    If CStr(.Item("yDisziplin", i2).Value) = strDisziplin And CInt(.Item(0, i2).Value) = DS Then
                        ' Datensatz vorhanden
                        ' Gleicher Versuch (auch gleicher Wert, wie in frm_Dateneingabe): keine zweite Zeile
                        If .Item("yStufe", i2).Value = strUrkunde(neuestufe) And CStr(.Item("yWert", i2).Value) = Mtb_Eingabe.Text And .Item("yDatum", i2).Value = strDatum And .Item("yPrüfer", i2).Value = PrüferKürzel And .Item("yAbnahmeort", i2).Value = strAbnahmeort Then
                            flag_Disziplin_gefunden = True
                            Exit For
                        End If
                    End If
                End With
            Next i2

            'Datensatz neuanlegen
            If flag_Disziplin_gefunden = False Then
                ' Same column order as DaGr_beste_Disziplinen, so every distinct attempt is kept
                ' as its own row.
                frm_Dateneingabe.DaGr_alleDisziplinen.Rows.Add(DS, Gruppe, strUrkunde(neuestufe), strDisziplin, Mtb_Eingabe.Text, strDatum, PrüferKürzel, strAbnahmeort)
                System.Windows.Forms.Application.DoEvents()
            End If

        End If
    End Sub


#End Region

#Region "Control und Objektverhalten"
    Private Sub Mtb_Eingabe_Enter(sender As Object, e As EventArgs) Handles Mtb_Eingabe.Enter
        ' Keeps the field's text as it was when the field gained focus.
        strzwWertEingabe = Me.Mtb_Eingabe.Text
    End Sub
#End Region

#Region "Druckhandler/ funktionen "
    ''' <summary>
    ''' druckt eine Übersicht mit Drucker-event handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btn_Drucken_Übersicht_SL_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn_Drucken_Übersicht_SL.Click
        ' Called on frm_Dateneingabe before this form's own PrintPage handler is attached to PD.
        frm_Dateneingabe.DruckHandler_löschen()

        ' Removing before adding keeps exactly one subscription however often the button is
        ' clicked; RemoveHandler on a handler that is not attached does nothing. Without the
        ' removal, each click would add another handler, and every PrintPage event would draw the
        ' page several times and advance the row index more than once.
        RemoveHandler PD.PrintPage, AddressOf SL_Übersicht_drucken
        AddHandler PD.PrintPage, AddressOf SL_Übersicht_drucken
        With PD
            .DocumentName = "Übersicht Startlisten"
            ' The printer is the one currently chosen in the main menu's combo box.
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With

        ' Vorschau ---------------------------------------------------------------
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        ' A new preview dialog is built on each click after the previous one is disposed.
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .WindowState = System.Windows.Forms.FormWindowState.Maximized 'Fenster maximieren
            .Size = New System.Drawing.Size(PrintviewWidth, printviewHeight) 'Fenster Größe
            .Text = PD.DocumentName 'Überschrift Print Preview
            .MinimumSize = New System.Drawing.Size(375, 250) ' Minimale Fenstergrösse
            .Document = PD 'Dokument aufrufen
            ' The preview renders the pages by raising PrintPage, so the page and row counters
            ' must be back at 0 afterwards for PD.Print to start again at the first row. The
            ' end-of-list branch in the handler does that reset.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then PD.Print() ' Print Preview aufrufen
        End With

    End Sub

    ''' <summary>
    ''' druckt eine Übersicht der Startlisten auf einem Drucker mit printdocument aus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SL_Übersicht_drucken(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' The header receives the page counter before it is incremented below.
        ClassDSA.Drucken_Kopf(e, 28, Seite_Übersicht, "Übersicht Startlisten", "")
        ClassDSA.DemoDruck(e, True, False)
        ' Left margin in millimetres, given the page unit set next.
        PX = 15

        ' All coordinates drawn after this are in millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Seite_Übersicht += 1 ' Seitenzähler

        ' Druckzeile_Übersicht (row index) and Seite_Übersicht (page counter) are form fields, so
        ' they keep their values between PrintPage calls; each call carries on from the row where
        ' the previous page stopped. The loop runs up to RowCount inclusive so that reaching
        ' RowCount marks the end of the list.
        For Druckzeile_Übersicht = Druckzeile_Übersicht To DaGr_Startlisten.RowCount


            Try
                ' Past the last row the document ends. Resetting both counters lets a later
                ' preview or print start from the top.
                If Druckzeile_Übersicht = DaGr_Startlisten.RowCount Then

                    e.HasMorePages = False
                    Druckzeile_Übersicht = 0
                    Seite_Übersicht = 0
                    Exit Sub
                End If
                ' Leaving the loop here keeps the index on the row that was not printed, so that
                ' row opens the next page. Example: at PY 282 a row is printed and PY becomes 288;
                ' the next pass exits, and that following row starts the next page.
                If PY > 285 Then Exit For


                ' Columns 0 to 3 are right-aligned at x = 15, 25, 42 and 65 mm, and column 4 is
                ' drawn left-aligned from 75 mm.
                pr.Right(DaGr_Startlisten.Item(0, Druckzeile_Übersicht).Value.ToString, PX, PY, pr.Font12, e)
                pr.Right(DaGr_Startlisten.Item(1, Druckzeile_Übersicht).Value.ToString, PX + 10, PY, pr.Font12, e)
                pr.Right(DaGr_Startlisten.Item(2, Druckzeile_Übersicht).Value.ToString, PX + 27, PY, pr.Font12, e)

                pr.Right(DaGr_Startlisten.Item(3, Druckzeile_Übersicht).Value.ToString, PX + 50, PY, pr.Font12, e)
                e.Graphics.DrawString(DaGr_Startlisten.Item(4, Druckzeile_Übersicht).Value.ToString, pr.Font12, pr.FColor, PX + 60, PY)
                pr.LineH(10, PY + 5, 277, e)

                PY += 6

            Catch ex As Exception
                ' Any error, such as a cell whose Value is Nothing failing on ToString, ends the
                ' document at the current page and resets the counters like a normal end.
                e.HasMorePages = False
                Druckzeile_Übersicht = 0
                Seite_Übersicht = 0
                Exit Sub
            End Try

        Next


        ' Reached only through the page-full exit, so another PrintPage call continues at
        ' Druckzeile_Übersicht.
        e.HasMorePages = True  ' es folgen weitere Seiten

    End Sub

#End Region

#Region "besondere properties eines Objektes anpassen"

    ''' <summary>
    ''' Handles Click of both radio buttons. Exactly one group's columns are shown in both
    ''' DaGr_Erwerber and DaGr_BJS: group 1 when rdb_Grp1 is checked, group 2 in every other case.
    ''' </summary>
    Private Sub rdb_Grp1_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Grp1.Click, rdb_Grp2.Click
        ' Spalten der gewählten Gruppe einblenden

        If rdb_Grp1.Checked = True Then
            Me.DaGr_Erwerber.Columns("xGrp1").Visible = True
            Me.DaGr_BJS.Columns("xBJSGrp1").Visible = True
            Me.DaGr_Erwerber.Columns("xGrp2").Visible = False
            Me.DaGr_BJS.Columns("xBJSGrp2").Visible = False
        Else
            Me.DaGr_Erwerber.Columns("xGrp1").Visible = False
            Me.DaGr_BJS.Columns("xBJSGrp1").Visible = False
            Me.DaGr_Erwerber.Columns("xGrp2").Visible = True
            Me.DaGr_BJS.Columns("xBJSGrp2").Visible = True

        End If
    End Sub

    Private Sub DaGr_Startlisten_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DaGr_Startlisten.CellContentClick

    End Sub

    ''' <summary>
    ''' F12 acts as a keyboard shortcut for the btn_Fertig button by raising its Click.
    ''' </summary>
    Private Sub Me_KeyDOWN(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'F12 löst den Button "Fertig" aus
        If e.KeyCode = Keys.F12 Then btn_Fertig.PerformClick()

    End Sub
#End Region


End Class
