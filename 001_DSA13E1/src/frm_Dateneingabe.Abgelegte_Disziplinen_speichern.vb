' Records one finished discipline group (1 to 4) for the participant at index DS and keeps track
' of that participant's best value per discipline, using two grids on the data-entry form.
' abgelegte_Disziplinen_speichern first joins the group's level, discipline, value, date, examiner
' and place into a key. It adds a row to DaGr_alleDisziplinen only when no existing row produces
' the same key. It then finds the participant's row for that discipline in DaGr_beste_Disziplinen,
' keeps whichever value wins under strOperator, and copies a better stored result back into
' Sportwerte and the input controls. FuncWerte_vergleichen orders the values for groups 1 to 3,
' while group 4 compares them as whole numbers or as text depending on textformat, and
' DaGr_Disziplinen_speichern persists the grids whenever a row was added to either one.
Option Explicit On
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports IWshRuntimeLibrary

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Gruppe selects which of the four numbered field sets of Sportwerte(DS) is used
    ''' (Disziplin1/Wert1/… up to Disziplin4/Wert4). strOperator, textformat, cbo_Prüfer.Text and
    ''' the flag fields are read as they stand, so callers must set them first. A Gruppe outside 1
    ''' to 4 matches no Case, so no row is added to either grid, but DaGr_Disziplinen_speichern is
    ''' still called because flag_Disziplin_gefunden stays False.
    ''' </summary>
    Public Sub abgelegte_Disziplinen_speichern(ByVal Gruppe As Byte, ByVal DS As Integer)
        ' Becomes True when the stored best value beats the value just entered. In that case the
        ' entry fields are overwritten from the grid row, and the row's level column is left
        ' unchanged.
        Dim updateWert As Boolean
        ' A local that starts False on every call and is set only when a new row goes into
        ' DaGr_alleDisziplinen. Together with flag_Disziplin_gefunden, it decides whether the
        ' grids are saved at the end.
        Dim flag_update_erforderlich As Boolean

        ' Daten in die Liste der erreichten Auszeichnungen kippen:
        'abgelegt beste Disziplinen aufbewahren und bei Beenden Disziplingruppe abspeichern

        ' Vorab Test auf Behinderungskennzeichen, wenn vorhanden, dann keine Sportwerte vorhanden-> keine a Auswertungen der Disziplinen vornehmen
        If Erwerber(DS).byBehindert > 0 And flag_Behindertenwerte_vorhanden = False Then Exit Sub
        ' Disziplingruppen abspeichern:

        updateWert = False
        ' Both grids are handled only when the current year is above 2012 and
        ' flag_Datensatz_setzen is False. Otherwise only the strzwurkunde assignment at the end
        ' runs.
        If DSA.akt_Jahr > 2012 And flag_Datensatz_setzen = False Then
            ' These flags are not declared in this method and are shared with other code.
            ' Resetting them here keeps a previous call's result from steering this one.
            flag_Disziplin_gefunden = False
            flag_Disziplinen_geändert = False
            flag_Disziplin_aufnehmen = False
            Dim strKriterien As String

            ' The With block is never referenced through a leading dot here; each Case addresses
            ' Sportwerte(DS) explicitly.
            With Sportwerte(DS)
                Select Case Gruppe
                    Case 1
                        ' The key joins eight fields with ";" in the same order as the grid
                        ' columns. For example, DS 5 and group 1 give "5;1;<level
                        ' text>;<discipline>;<value>;<date>;<examiner>;<place>". The level is
                        ' stored as the text from strUrkunde, not as the byStufe number.
                        strKriterien = DS & ";" & Gruppe & ";" & strUrkunde(Sportwerte(DS).byStufe1) & ";" & Sportwerte(DS).Disziplin1 & ";" & Sportwerte(DS).Wert1 & ";" & Sportwerte(DS).Abnahmedatum1 & ";" & cbo_Prüfer.Text & ";" & Sportwerte(DS).AbnahmeOrt1
                        ' Test auf identische Inhalte :
                        ' Wenn nicht existent, dann werden neue Eintragungen vorgenommen.
                        ' Existenz schon einmal feststellen:
                        flag_Disziplin_aufnehmen = True
                        ' This is a linear scan that rebuilds the same eight-field key for each
                        ' grid row. The first exact text match stops the search and suppresses the
                        ' insert, so entering the same result twice leaves a single row.
                        For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                            If strKriterien = DaGr_alleDisziplinen.Item("yDS", i).Value & ";" & DaGr_alleDisziplinen.Item("yGruppe", i).Value & ";" & DaGr_alleDisziplinen.Item("yStufe", i).Value & ";" & DaGr_alleDisziplinen.Item("yDisziplin", i).Value & ";" & DaGr_alleDisziplinen.Item("yWert", i).Value & ";" & DaGr_alleDisziplinen.Item("yDatum", i).Value & ";" & DaGr_alleDisziplinen.Item("yPrüfer", i).Value & ";" & DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value Then
                                flag_Disziplin_aufnehmen = False
                                Exit For
                            End If
                        Next
                        If flag_Disziplin_aufnehmen = True Then
                            ' The values are added in the column order used for the key, so a
                            ' later call that rebuilds the key from this row can recognise it as a
                            ' duplicate.
                            DaGr_alleDisziplinen.Rows.Add(DS, Gruppe, strUrkunde(Sportwerte(DS).byStufe1), Sportwerte(DS).Disziplin1, Sportwerte(DS).Wert1, Sportwerte(DS).Abnahmedatum1, cbo_Prüfer.Text, Sportwerte(DS).AbnahmeOrt1)

                            ' The new row exists only in the grid until DaGr_Disziplinen_speichern
                            ' runs, and this flag makes sure that happens.
                            flag_update_erforderlich = True
                        End If
                    Case 2

                        ' This records the group 2 level text in strzwurkunde before the duplicate
                        ' check. The same assignment is repeated at the end of the method for
                        ' every group.
                        strzwurkunde = strUrkunde(Sportwerte(DS).byStufe2)
                        ' This is the same key layout as group 1, built from the group 2 fields.
                        strKriterien = DS & ";" & Gruppe & ";" & strUrkunde(Sportwerte(DS).byStufe2) & ";" & Sportwerte(DS).Disziplin2 & ";" & Sportwerte(DS).Wert2 & ";" & Sportwerte(DS).Abnahmedatum2 & ";" & cbo_Prüfer.Text & ";" & Sportwerte(DS).AbnahmeOrt2
                        ' Test auf identische Inhalte :
                        ' Wenn nicht existent, dann werden neue Eintragungen vorgenommen.
                        flag_Disziplin_aufnehmen = True
                        For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                            If strKriterien = DaGr_alleDisziplinen.Item("yDS", i).Value & ";" & DaGr_alleDisziplinen.Item("yGruppe", i).Value & ";" & DaGr_alleDisziplinen.Item("yStufe", i).Value & ";" & DaGr_alleDisziplinen.Item("yDisziplin", i).Value & ";" & DaGr_alleDisziplinen.Item("yWert", i).Value & ";" & DaGr_alleDisziplinen.Item("yDatum", i).Value & ";" & DaGr_alleDisziplinen.Item("yPrüfer", i).Value & ";" & DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value Then
                                flag_Disziplin_aufnehmen = False
                                Exit For
                            End If
                        Next
                        If flag_Disziplin_aufnehmen = True Then
                            DaGr_alleDisziplinen.Rows.Add(DS, Gruppe, strUrkunde(Sportwerte(DS).byStufe2), Sportwerte(DS).Disziplin2, Sportwerte(DS).Wert2, Sportwerte(DS).Abnahmedatum2, cbo_Prüfer.Text, Sportwerte(DS).AbnahmeOrt2)
                            flag_update_erforderlich = True
                        End If

                    Case 3
                        ' This is the same key layout as group 1, built from the group 3 fields.
                        strKriterien = DS & ";" & Gruppe & ";" & strUrkunde(Sportwerte(DS).byStufe3) & ";" & Sportwerte(DS).Disziplin3 & ";" & Sportwerte(DS).Wert3 & ";" & Sportwerte(DS).Abnahmedatum3 & ";" & cbo_Prüfer.Text & ";" & Sportwerte(DS).AbnahmeOrt3
                        ' Test auf identische Inhalte :
                        ' Wenn nicht existent, dann werden neue Eintragungen vorgenommen.
                        flag_Disziplin_aufnehmen = True
                        For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                            If strKriterien = DaGr_alleDisziplinen.Item("yDS", i).Value & ";" & DaGr_alleDisziplinen.Item("yGruppe", i).Value & ";" & DaGr_alleDisziplinen.Item("yStufe", i).Value & ";" & DaGr_alleDisziplinen.Item("yDisziplin", i).Value & ";" & DaGr_alleDisziplinen.Item("yWert", i).Value & ";" & DaGr_alleDisziplinen.Item("yDatum", i).Value & ";" & DaGr_alleDisziplinen.Item("yPrüfer", i).Value & ";" & DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value Then
                                flag_Disziplin_aufnehmen = False
                                Exit For
                            End If
                        Next
                        If flag_Disziplin_aufnehmen = True Then
                            DaGr_alleDisziplinen.Rows.Add(DS, Gruppe, strUrkunde(Sportwerte(DS).byStufe3), Sportwerte(DS).Disziplin3, Sportwerte(DS).Wert3, Sportwerte(DS).Abnahmedatum3, cbo_Prüfer.Text, Sportwerte(DS).AbnahmeOrt3)
                            flag_update_erforderlich = True
                        End If

                    Case 4
                        ' This is the same key layout as group 1, built from the group 4 fields.
                        strKriterien = DS & ";" & Gruppe & ";" & strUrkunde(Sportwerte(DS).byStufe4) & ";" & Sportwerte(DS).Disziplin4 & ";" & Sportwerte(DS).Wert4 & ";" & Sportwerte(DS).Abnahmedatum4 & ";" & cbo_Prüfer.Text & ";" & Sportwerte(DS).AbnahmeOrt4
                        ' Test auf identische Inhalte :
                        ' Wenn nicht existent, dann werden neue Eintragungen vorgenommen.
                        flag_Disziplin_aufnehmen = True
                        For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                            If strKriterien = DaGr_alleDisziplinen.Item("yDS", i).Value & ";" & DaGr_alleDisziplinen.Item("yGruppe", i).Value & ";" & DaGr_alleDisziplinen.Item("yStufe", i).Value & ";" & DaGr_alleDisziplinen.Item("yDisziplin", i).Value & ";" & DaGr_alleDisziplinen.Item("yWert", i).Value & ";" & DaGr_alleDisziplinen.Item("yDatum", i).Value & ";" & DaGr_alleDisziplinen.Item("yPrüfer", i).Value & ";" & DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value Then
                                flag_Disziplin_aufnehmen = False
                                Exit For
                            End If
                        Next
                        If flag_Disziplin_aufnehmen = True Then
                            DaGr_alleDisziplinen.Rows.Add(DS, Gruppe, strUrkunde(Sportwerte(DS).byStufe4), Sportwerte(DS).Disziplin4, Sportwerte(DS).Wert4, Sportwerte(DS).Abnahmedatum4, cbo_Prüfer.Text, Sportwerte(DS).AbnahmeOrt4)
                            flag_update_erforderlich = True
                        End If
                End Select
            End With
            ' This is the second stage. Each participant and discipline keeps one row in
            ' DaGr_beste_Disziplinen, with column 0 = DS, 2 = level text, 3 = discipline, 4 =
            ' value, 5 = date, 6 = examiner and 7 = place.
            Select Case Gruppe
                Case 1
                    ' beste Disziplinen
                    With Sportwerte(DS)
                        ' An empty discipline skips the search. flag_Disziplin_gefunden then stays
                        ' False, so the block further down still appends a row with the empty
                        ' discipline.
                        If .Disziplin1 <> "" Then

                            For i = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                ' A row matches on discipline name and participant index only, not
                                ' on group, so the same discipline entered in another group
                                ' updates the same row. CInt throws if column 0 holds text that is
                                ' not numeric.
                                If CStr(DaGr_beste_Disziplinen.Item(3, i).Value) = .Disziplin1 And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then

                                    ' With ">" the higher value wins and with "<" the lower one
                                    ' wins. For any other operator, neither branch runs,
                                    ' updateWert stays False, and the row's level, date, examiner
                                    ' and place are simply overwritten with the current entry.
                                    If strOperator = ">" Then

                                        ' The first comparison writes the entered value into the
                                        ' row when it is better, so afterwards column 4 always
                                        ' holds the best of the two. For example, stored "9,80m"
                                        ' and entered "10,20m" give 10.2 against 9.8, a positive
                                        ' result, and the row becomes "10,20m".
                                        If FuncWerte_vergleichen(.Wert1, DaGr_beste_Disziplinen.Item(4, i).Value.ToString) > 0 Then
                                            DaGr_beste_Disziplinen.Item(4, i).Value = .Wert1
                                        End If
                                        ' The second comparison runs against the possibly updated
                                        ' column 4. For example, with stored "10,20m" and entered
                                        ' "9,80m", the first test leaves the row unchanged and
                                        ' this one returns positive, so updateWert marks the entry
                                        ' as worse than the stored best. Equal values leave
                                        ' updateWert False.
                                        If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item(4, i).Value.ToString, .Wert1) > 0 Then
                                            updateWert = True
                                        End If
                                    ElseIf strOperator = "<" Then
                                        ' This mirrors the ">" branch with the signs reversed. For
                                        ' example, stored "03min 20sec" and entered "03min 10sec"
                                        ' have the same leading number 3, so the ordinal
                                        ' comparison decides and the entered time replaces the
                                        ' stored one.
                                        If FuncWerte_vergleichen(.Wert1, DaGr_beste_Disziplinen.Item(4, i).Value.ToString) < 0 Then
                                            DaGr_beste_Disziplinen.Item(4, i).Value = .Wert1
                                        End If
                                        If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item(4, i).Value.ToString, .Wert1) < 0 Then
                                            updateWert = True
                                        End If
                                    End If
                                    ' When the stored result is better, the entry is replaced by
                                    ' the whole stored result: value, level label, date, examiner
                                    ' and place. The form then shows the best attempt instead of
                                    ' the one just typed.
                                    If updateWert = True Then
                                        .Wert1 = DaGr_beste_Disziplinen.Item(4, i).Value.ToString
                                        mTb_Werte1.Text = .Wert1

                                        lbl_Ergebnis1.Text = DaGr_beste_Disziplinen.Item(2, i).Value.ToString

                                        .Abnahmedatum1 = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        mTB_Abnahmedatum1.Text = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        ' Changing the examiner combo box here affects column 6
                                        ' below and every later call that reads cbo_Prüfer.Text.
                                        cbo_Prüfer.Text = DaGr_beste_Disziplinen.Item(6, i).Value.ToString
                                        .AbnahmeOrt1 = DaGr_beste_Disziplinen.Item(7, i).Value.ToString
                                        lbl_Abnahmeort1.Text = .AbnahmeOrt1
                                    End If
                                    ' Setting this flag suppresses the append block after the
                                    ' Select, so a participant never gets a second best row for a
                                    ' discipline that was found here.
                                    flag_Disziplin_gefunden = True
                                    ' The level column is overwritten with the level currently
                                    ' set for group 1, unless the stored value was kept above.
                                    If updateWert = False Then DaGr_beste_Disziplinen.Item(2, i).Value = strUrkunde(.byStufe1)
                                    ' After a kept stored result, these three writes put back the
                                    ' values just read from the same row. After a new or equal
                                    ' result, they replace the row's details with the current
                                    ' entry.
                                    DaGr_beste_Disziplinen.Item(5, i).Value = .Abnahmedatum1
                                    DaGr_beste_Disziplinen.Item(6, i).Value = cbo_Prüfer.Text
                                    DaGr_beste_Disziplinen.Item(7, i).Value = .AbnahmeOrt1
                                    ' DoEvents lets the grid repaint. It also processes other
                                    ' queued UI events before the method continues.
                                    Application.DoEvents()
                                    ' Only the first matching row is updated. Any further rows for
                                    ' the same participant and discipline are left as they are.
                                    Exit For
                                End If
                            Next

                        End If
                    End With
                Case 2
                    With Sportwerte(DS)
                        ' This follows the same best-value logic as group 1, using the group 2
                        ' fields and controls.
                        If .Disziplin2 <> "" Then

                            For i = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                If CStr(DaGr_beste_Disziplinen.Item(3, i).Value) = .Disziplin2 And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then

                                    If strOperator = ">" Then

                                        ' For example, with ">" and stored "12", entered "15" has
                                        ' the higher leading number and replaces it. The test
                                        ' below then finds the stored value is not better, so the
                                        ' entry stays as typed.
                                        If FuncWerte_vergleichen(.Wert2, DaGr_beste_Disziplinen.Item(4, i).Value.ToString) > 0 Then
                                            DaGr_beste_Disziplinen.Item(4, i).Value = .Wert2
                                        End If
                                        If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item(4, i).Value.ToString, .Wert2) > 0 Then
                                            updateWert = True
                                        End If
                                    ElseIf strOperator = "<" Then
                                        If FuncWerte_vergleichen(.Wert2, DaGr_beste_Disziplinen.Item(4, i).Value.ToString) < 0 Then
                                            DaGr_beste_Disziplinen.Item(4, i).Value = .Wert2
                                        End If
                                        If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item(4, i).Value.ToString, .Wert2) < 0 Then
                                            updateWert = True
                                        End If
                                    End If
                                    ' This copies the stored best result back into the group 2
                                    ' fields and controls.
                                    If updateWert = True Then
                                        .Wert2 = DaGr_beste_Disziplinen.Item(4, i).Value.ToString
                                        mTb_Werte2.Text = .Wert2
                                        lbl_Ergebnis2.Text = DaGr_beste_Disziplinen.Item(2, i).Value.ToString
                                        .Abnahmedatum2 = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        mTB_Abnahmedatum2.Text = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        cbo_Prüfer.Text = DaGr_beste_Disziplinen.Item(6, i).Value.ToString
                                        .AbnahmeOrt2 = DaGr_beste_Disziplinen.Item(7, i).Value.ToString
                                        lbl_Abnahmeort2.Text = .AbnahmeOrt2
                                    End If
                                    flag_Disziplin_gefunden = True
                                    ' Without a stored result winning, the level column takes the
                                    ' group 2 level of the current entry.
                                    If updateWert = False Then DaGr_beste_Disziplinen.Item(2, i).Value = strUrkunde(.byStufe2)
                                    DaGr_beste_Disziplinen.Item(5, i).Value = .Abnahmedatum2
                                    DaGr_beste_Disziplinen.Item(6, i).Value = cbo_Prüfer.Text
                                    DaGr_beste_Disziplinen.Item(7, i).Value = .AbnahmeOrt2
                                    Application.DoEvents()
                                    Exit For
                                End If
                            Next

                        End If
                    End With

                Case 3
                    With Sportwerte(DS)
                        ' This follows the same best-value logic as group 1, using the group 3
                        ' fields and controls.
                        If .Disziplin3 <> "" Then

                            For i = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                If CStr(DaGr_beste_Disziplinen.Item(3, i).Value) = .Disziplin3 And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then
                                    If strOperator = ">" Then

                                        ' FuncWerte_vergleichen compares the leading numbers
                                        ' first, so "9" and "10" order numerically here, unlike
                                        ' the text branch used for group 4.
                                        If FuncWerte_vergleichen(.Wert3, DaGr_beste_Disziplinen.Item(4, i).Value.ToString) > 0 Then
                                            DaGr_beste_Disziplinen.Item(4, i).Value = .Wert3
                                        End If
                                        If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item(4, i).Value.ToString, .Wert3) > 0 Then
                                            updateWert = True
                                        End If
                                    ElseIf strOperator = "<" Then
                                        If FuncWerte_vergleichen(.Wert3, DaGr_beste_Disziplinen.Item(4, i).Value.ToString) < 0 Then
                                            DaGr_beste_Disziplinen.Item(4, i).Value = .Wert3
                                        End If
                                        If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item(4, i).Value.ToString, .Wert3) < 0 Then
                                            updateWert = True
                                        End If
                                    End If
                                    ' This copies the stored best result back into the group 3
                                    ' fields and controls.
                                    If updateWert = True Then
                                        .Wert3 = DaGr_beste_Disziplinen.Item(4, i).Value.ToString
                                        mTb_Werte3.Text = .Wert3
                                        lbl_Ergebnis3.Text = DaGr_beste_Disziplinen.Item(2, i).Value.ToString
                                        .Abnahmedatum3 = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        mTB_Abnahmedatum3.Text = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        cbo_Prüfer.Text = DaGr_beste_Disziplinen.Item(6, i).Value.ToString
                                        .AbnahmeOrt3 = DaGr_beste_Disziplinen.Item(7, i).Value.ToString
                                        lbl_Abnahmeort3.Text = .AbnahmeOrt3
                                    End If
                                    flag_Disziplin_gefunden = True
                                    ' Without a stored result winning, the level column takes the
                                    ' group 3 level of the current entry.
                                    If updateWert = False Then DaGr_beste_Disziplinen.Item(2, i).Value = strUrkunde(.byStufe3)
                                    DaGr_beste_Disziplinen.Item(5, i).Value = .Abnahmedatum3
                                    DaGr_beste_Disziplinen.Item(6, i).Value = cbo_Prüfer.Text
                                    DaGr_beste_Disziplinen.Item(7, i).Value = .AbnahmeOrt3
                                    Application.DoEvents()
                                    Exit For
                                End If
                            Next

                        End If
                    End With

                Case 4
                    With Sportwerte(DS)
                        If .Disziplin4 <> "" Then

                            For i = 0 To DaGr_beste_Disziplinen.RowCount - 1
                                ' Group 4 does not call FuncWerte_vergleichen. Instead, its
                                ' comparison depends on textformat.
                                If CStr(DaGr_beste_Disziplinen.Item(3, i).Value) = .Disziplin4 And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then
                                    ' For the whole-number formats "", "#" and "##", both sides go
                                    ' through CInt and are compared as numbers. CInt throws
                                    ' InvalidCastException if either value is non-empty text
                                    ' that is not numeric.
                                    If textformat = "" Or textformat = "#" Or textformat = "##" Then
                                        Dim intWert As Integer
                                        Dim vgl As Integer
                                        ' intWert holds the entered value and vgl the stored one. An
                                        ' empty entered or stored value counts as 0.
                                        If Sportwerte(DS).Wert4 <> "" Then intWert = CInt(Sportwerte(DS).Wert4)
                                        If CStr(DaGr_beste_Disziplinen.Item(4, i).Value) <> "" Then vgl = CInt(DaGr_beste_Disziplinen.Item(4, i).Value)
                                        ' For example, with ">" and entered "7" against stored
                                        ' "5", intWert 7 > vgl 5, so the row takes "7" while
                                        ' updateWert stays False. Entered "" against stored "5"
                                        ' gives 0 < 5, so updateWert becomes True and the stored 5
                                        ' is copied back.
                                        If strOperator = ">" Then
                                            If intWert > vgl Then
                                                DaGr_beste_Disziplinen.Item(4, i).Value = .Wert4
                                            End If
                                            If vgl > intWert Then
                                                updateWert = True
                                            End If
                                        ElseIf strOperator = "<" Then
                                            ' With "<" the smaller whole number wins. An empty
                                            ' entry counts as 0 and therefore beats any positive
                                            ' stored value.
                                            If intWert < vgl Then
                                                DaGr_beste_Disziplinen.Item(4, i).Value = .Wert4
                                            End If
                                            If vgl < intWert Then
                                                updateWert = True
                                            End If
                                        End If
                                    Else
                                        If strOperator = ">" Then

                                            ' Outside the whole-number formats, the values are
                                            ' compared as text with the Visual Basic string
                                            ' operators, character by character. For example, "9"
                                            ' ranks above "10" because '9' comes after '1'.
                                            If .Wert4 > DaGr_beste_Disziplinen.Item(4, i).Value.ToString Then
                                                DaGr_beste_Disziplinen.Item(4, i).Value = .Wert4
                                            End If
                                            If DaGr_beste_Disziplinen.Item(4, i).Value.ToString > .Wert4 Then
                                                updateWert = True
                                            End If
                                        ElseIf strOperator = "<" Then
                                            ' This uses the same text ordering for "<". The lower
                                            ' string according to the text comparison replaces the
                                            ' stored one.
                                            If .Wert4 < DaGr_beste_Disziplinen.Item(4, i).Value.ToString Then
                                                DaGr_beste_Disziplinen.Item(4, i).Value = .Wert4
                                            End If
                                            If DaGr_beste_Disziplinen.Item(4, i).Value.ToString < .Wert4 Then
                                                updateWert = True
                                            End If
                                        End If
                                    End If

                                    ' This copies the stored best result back into the group 4
                                    ' fields and controls.
                                    If updateWert = True Then
                                        .Wert4 = DaGr_beste_Disziplinen.Item(4, i).Value.ToString
                                        mTb_Werte4.Text = .Wert4
                                        lbl_Ergebnis4.Text = DaGr_beste_Disziplinen.Item(2, i).Value.ToString
                                        .Abnahmedatum4 = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        mTB_Abnahmedatum4.Text = DaGr_beste_Disziplinen.Item(5, i).Value.ToString
                                        cbo_Prüfer.Text = DaGr_beste_Disziplinen.Item(6, i).Value.ToString
                                        .AbnahmeOrt4 = DaGr_beste_Disziplinen.Item(7, i).Value.ToString
                                        lbl_Abnahmeort4.Text = .AbnahmeOrt4
                                    End If
                                    flag_Disziplin_gefunden = True
                                    ' Without a stored result winning, the level column takes the
                                    ' group 4 level of the current entry.
                                    If updateWert = False Then DaGr_beste_Disziplinen.Item(2, i).Value = strUrkunde(.byStufe4)
                                    DaGr_beste_Disziplinen.Item(5, i).Value = .Abnahmedatum4
                                    DaGr_beste_Disziplinen.Item(6, i).Value = cbo_Prüfer.Text
                                    DaGr_beste_Disziplinen.Item(7, i).Value = .AbnahmeOrt4
                                    Application.DoEvents()
                                    Exit For
                                End If
                            Next

                        End If
                    End With
                    ' beende Select Case Gruppe
            End Select
            updateWert = False
            ' When no row matched, or the discipline was empty, the entered result becomes the
            ' participant's best for this discipline without any comparison.
            If flag_Disziplin_gefunden = False Then
                ' beste Disziplinen, wenn Bedingungen genannt, dann eintragen,aber immer eintragen! 
                With Sportwerte(DS)
                    ' Only the block for the current group runs, so at most one row is appended
                    ' per call.
                    If Gruppe = 1 Then
                        DaGr_beste_Disziplinen.Rows.Add(DS, Gruppe, strUrkunde(.byStufe1), .Disziplin1, .Wert1, .Abnahmedatum1, cbo_Prüfer.Text, .AbnahmeOrt1)
                    End If
                    If Gruppe = 2 Then
                        DaGr_beste_Disziplinen.Rows.Add(DS, Gruppe, strUrkunde(.byStufe2), .Disziplin2, .Wert2, .Abnahmedatum2, cbo_Prüfer.Text, .AbnahmeOrt2)
                    End If
                    If Gruppe = 3 Then
                        DaGr_beste_Disziplinen.Rows.Add(DS, Gruppe, strUrkunde(.byStufe3), .Disziplin3, .Wert3, .Abnahmedatum3, cbo_Prüfer.Text, .AbnahmeOrt3)
                    End If
                    If Gruppe = 4 Then
                        DaGr_beste_Disziplinen.Rows.Add(DS, Gruppe, strUrkunde(.byStufe4), .Disziplin4, .Wert4, .Abnahmedatum4, cbo_Prüfer.Text, .AbnahmeOrt4)
                    End If
                    ' The grid is repainted before the save.
                    Application.DoEvents()
                End With

            End If

            ' update der Datensätze 
            If flag_Disziplin_gefunden = False Or flag_update_erforderlich = True Then
                ' DaGr_Disziplinen_speichern runs when a new best row was appended or a new row
                ' entered DaGr_alleDisziplinen. Changes made only to an existing best row do not
                ' cause this call.
                DaGr_Disziplinen_speichern()
            End If

        End If
        ' This runs for every group that gets past the early exit, so strzwurkunde always ends up
        ' holding the group 2 level text of participant DS.
        strzwurkunde = strUrkunde(Sportwerte(DS).byStufe2)
    End Sub

    ''' <summary>
    ''' Vergleicht zwei Werte derselben Disziplin wie CompareTo: zuerst die führende Zahl
    ''' ("9" &lt; "10", "9,80m" &lt; "10,20m"), bei gleicher Zahl Zeichen für Zeichen
    ''' ("03min 10sec" &lt; "03min 20sec").
    ''' </summary>
    Friend Shared Function FuncWerte_vergleichen(ByVal Wert1 As String, ByVal Wert2 As String) As Integer
        ' Commas are replaced with dots so that Val reads decimal commas, and Val stops at the
        ' first character it cannot use as part of a number. For example, "9,80m" becomes "9.80m"
        ' and yields 9.8, "03min 10sec" yields 3, and text with no leading number yields 0.
        Dim Zahl1 As Double = Val(Replace(Wert1, ",", "."))
        Dim Zahl2 As Double = Val(Replace(Wert2, ",", "."))
        ' When the leading numbers differ, the result is -1 or 1 from Double.CompareTo. Callers
        ' only test whether it is above or below 0.
        If Zahl1 <> Zahl2 Then Return Zahl1.CompareTo(Zahl2)
        ' When the leading numbers are equal, the strings are compared by UTF-16 code unit. For
        ' example, "10" against "10,0" gives 10 = 10, and then "10" sorts first because it is a
        ' prefix. Identical strings return 0, so neither value replaces the other.
        Return String.CompareOrdinal(Wert1, Wert2)
    End Function
End Class
