' Rebuilds the age-class (AK) filter of the printout form. Filter_AK_setzen scans every record in
' Erwerber and first decides whether the record counts for the active mode (DSA, BJS or MK) and
' the chosen grouping. It then checks whether the record passes the current sex, certificate and
' disability selections, and each passing record marks its AK number in a byte table. Afterwards
' the checkboxes chk_AK1 to chk_AK25 are enabled exactly where their number was marked, all of
' them unchecked, and Filter_setzen runs. DaGr_Namen_Zeile_hinzufügen copies one record into the
' DaGr_Namen grid, putting its index in the first column.
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' DS must be a valid index of Erwerber. Storing DS itself in the first cell keeps a link from
    ''' each grid row back to its Erwerber entry. The remaining arguments fill the grid columns in
    ''' order: name, start number, squad, age, class, disability class.
    ''' </summary>
    Private Sub DaGr_Namen_Zeile_hinzufügen(DS As Integer)
        ' einen Datensatz in das Datagrid übertragen


        With Erwerber(DS)
            DaGr_Namen.Rows.Add(DS,
                                 .Nachname,
                                 .intStNr,
                                 .intRiege,
                                 .intAlter,
                                 .Klasse,
                                 .BehinderungsKlasse)
        End With

    End Sub

    ''' <summary>
    ''' Reads the members byFilterModus_Gruppe, byFilterModus_Urkunden, GS, strFilterSparten and
    ''' mylistSparten, plus the three radio buttons rdb_alle_DS, rdb_nicht_behinderteDS and
    ''' rdb_behinderteDS, so these must hold their current values before the call.
    ''' </summary>
    Private Sub Filter_AK_setzen()
        'es kann nur ein AK-Filter aktiv sein, der Blanko-Filter "alle" steht an erster Stelle


        If flag_Intialisierung = True Then
            Return
        End If

        ' The wait cursor covers both the scan of all records and the call to Filter_setzen, and
        ' is reset at the very end.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim found As Boolean
        Dim strFilter, strGruppe As String
        Dim blnFilter_möglich() As Byte ' Byte-Array erstellen, der die verwendeten AK mit "1" füllt

        ' Indexes run from 0 to 125, so any byAK value in that range can be marked, but only
        ' indexes 1 to 25 are read back below. A record in AK 0 or above 25 therefore enables no
        ' checkbox. A fresh array on each call means marks from an earlier run never carry over.
        ReDim blnFilter_möglich(125)

        ' Only the first record can see this empty value. For a group mode above 3 the Select
        ' below assigns nothing, so strGruppe keeps the value from the previous record.
        strGruppe = ""

        ' All 25 boxes are reset first. Each is re-enabled below only if some record marks its AK,
        ' and none is checked again, so the method always ends with no AK selected.
        chk_AK1.Checked = False : chk_AK1.Enabled = False
        chk_AK2.Checked = False : chk_AK2.Enabled = False
        chk_AK3.Checked = False : chk_AK3.Enabled = False
        chk_AK4.Checked = False : chk_AK4.Enabled = False
        chk_AK5.Checked = False : chk_AK5.Enabled = False
        chk_AK6.Checked = False : chk_AK6.Enabled = False
        chk_AK7.Checked = False : chk_AK7.Enabled = False
        chk_AK8.Checked = False : chk_AK8.Enabled = False
        chk_AK9.Checked = False : chk_AK9.Enabled = False
        chk_AK10.Checked = False : chk_AK10.Enabled = False
        chk_AK11.Checked = False : chk_AK11.Enabled = False
        chk_AK12.Checked = False : chk_AK12.Enabled = False
        chk_AK13.Checked = False : chk_AK13.Enabled = False
        chk_AK14.Checked = False : chk_AK14.Enabled = False
        chk_AK15.Checked = False : chk_AK15.Enabled = False
        chk_AK16.Checked = False : chk_AK16.Enabled = False
        chk_AK17.Checked = False : chk_AK17.Enabled = False
        chk_AK18.Checked = False : chk_AK18.Enabled = False
        chk_AK19.Checked = False : chk_AK19.Enabled = False
        chk_AK20.Checked = False : chk_AK20.Enabled = False
        chk_AK21.Checked = False : chk_AK21.Enabled = False
        chk_AK22.Checked = False : chk_AK22.Enabled = False
        chk_AK23.Checked = False : chk_AK23.Enabled = False
        chk_AK24.Checked = False : chk_AK24.Enabled = False
        chk_AK25.Checked = False : chk_AK25.Enabled = False

        ' die AK's ermitteln, in denen DS's zu finden sind

        For i As Integer = 0 To DSA.maxDimDaten

            ' found and zwAK (a member, not a local) are reset for every record. A record that
            ' fails all tests therefore marks nothing and cannot reuse the AK of the record before
            ' it.
            found = False

            With Erwerber(i)

                zwAK = 0

                ' strGruppe is what gets compared with the entries of mylistSparten further down.
                ' Mode 3 turns the squad number into text, so squad 3 is matched only by a list
                ' entry of "3".
                Select Case byFilterModus_Gruppe
                    Case 0 ' Sparte
                        strGruppe = .Sparte
                    Case 1 ' Gruppe1
                        strGruppe = .Gruppe1
                    Case 2 ' Gruppe2
                        strGruppe = .Gruppe2
                    Case 3 ' Riege
                        strGruppe = .intRiege.ToString
                End Select

                ' Only records with byGesperrt 0 and byaktiv 1 count, and a surname of "|"
                ' excludes the record. And does not short-circuit, so all three tests are
                ' evaluated even when the first one fails.
                If .byGesperrt = 0 And .Nachname <> "|" And .byaktiv = 1 Then

                    Select Case byFilterModus_Gruppe
                        Case 0 ' Filter auf Sparte, bzw. gesamt
                            ' The mode flags are tested in this order, so the first flag that is
                            ' set wins. DSA and BJS use the AK number (BJS: the age group), not the age.
                            If DSA.flag_DSA_Modus Or DSA.flag_BJS_Modus Then
                                found = True
                                zwAK = Erwerber(i).byAK
                            ElseIf DSA.flag_MK_Modus Then

                                ' In MK mode a record needs int_BJS_PkteBronze(i) above 0, indexed
                                ' by the same i as Erwerber. Unless flag_MK_mit_Behinderte is set,
                                ' records with byBehindert other than 0 are also left out. If none
                                ' of the three mode flags is set, found stays False and no AK is
                                ' marked.
                                If flag_MK_mit_Behinderte = True Then
                                    If int_BJS_PkteBronze(i) > 0 Then
                                        found = True
                                        zwAK = Erwerber(i).byAK
                                    End If
                                Else
                                    If .byBehindert = 0 And int_BJS_PkteBronze(i) > 0 Then
                                        found = True
                                        zwAK = Erwerber(i).byAK
                                    End If
                                End If

                            End If
                        ' Also taken for mode values above 3. In DSA mode the test below always
                        ' holds for modes 1 to 3, because strGruppe was just copied from Gruppe1,
                        ' Gruppe2 or the Riege number of the same record.
                        Case Is > 0

                            If DSA.flag_DSA_Modus Then
                                ' Sparte is tested too. So for a mode above 3, the record is found
                                ' when any of its four group values equals the strGruppe carried
                                ' over from the previous record.
                                If .Sparte = strGruppe Or .Gruppe1 = strGruppe Or .Gruppe2 = strGruppe Or .intRiege.ToString = strGruppe Then
                                    found = True
                                    zwAK = Erwerber(i).byAK
                                End If


                            ElseIf DSA.flag_BJS_Modus Then

                                ' byaktiv = 1 was already required above, so in BJS mode this test
                                ' only excludes records with a disability marker. Under mode 0, by
                                ' contrast, BJS records are found regardless of byBehindert.
                                If .byBehindert = 0 And .byaktiv = 1 Then
                                    found = True
                                    zwAK = Erwerber(i).byAK
                                End If

                            ElseIf DSA.flag_MK_Modus Then
                                ' This is the same MK test as under mode 0, so both places have to
                                ' be changed together.
                                If flag_MK_mit_Behinderte = True Then
                                    If int_BJS_PkteBronze(i) > 0 Then
                                        found = True
                                        zwAK = Erwerber(i).byAK
                                    End If
                                Else
                                    If .byBehindert = 0 And int_BJS_PkteBronze(i) > 0 Then
                                        found = True
                                        zwAK = Erwerber(i).byAK
                                    End If
                                End If

                            End If

                    End Select

                End If

            End With

            ' A found record's AK is marked only if it passes three tests. GS 2 applies no sex
            ' test, while any other GS value must equal byGeschlecht. byFilterModus_Urkunden 2
            ' ignores byUrkunde, 1 needs byUrkunde from 1 to 3, and 0 needs any other value. The
            ' radio buttons pick all records, only byBehindert = 0, or only byBehindert > 0.
            If found = True Then

                ' With "alle" no group test is made; otherwise strGruppe must equal an entry of
                ' mylistSparten. Both branches carry the same nested tests, so any change to one
                ' must be repeated in the other.
                If strFilterSparten = "alle" Then

                    Select Case GS

                        Case 2

                            Select Case byFilterModus_Urkunden

                                Case 2
                                    ' The three radio tests are independent Ifs. Should more than
                                    ' one pass, the entry is simply set to 1 again.
                                    If rdb_alle_DS.Checked = True Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If


                                Case 1
                                    ' Example: with rdb_alle_DS checked, a record with byAK 7 and
                                    ' byUrkunde 2 sets blnFilter_möglich(7) and so later enables
                                    ' chk_AK7. The same record with byUrkunde 0 or 4 is skipped
                                    ' here, but would be marked in certificate mode 0.
                                    If Me.rdb_alle_DS.Checked = True And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If

                                Case 0
                                    If Me.rdb_alle_DS.Checked = True Then
                                        ' The empty Case 1, 2, 3 means only records with byUrkunde
                                        ' outside 1 to 3 mark their AK. This makes certificate
                                        ' mode 0 the complement of mode 1.
                                        Select Case Erwerber(i).byUrkunde
                                            Case 1, 2, 3
                                            Case Else
                                                blnFilter_möglich(zwAK) = 1
                                        End Select
                                    End If
                                    If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 Then
                                        Select Case Erwerber(i).byUrkunde
                                            Case 1, 2, 3
                                            Case Else
                                                blnFilter_möglich(zwAK) = 1
                                        End Select
                                    End If
                                    If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 Then
                                        Select Case Erwerber(i).byUrkunde
                                            Case 1, 2, 3
                                            Case Else
                                                blnFilter_möglich(zwAK) = 1
                                        End Select
                                    End If

                            End Select

                        ' Case Else covers every GS value except 2, and each record must then have
                        ' byGeschlecht equal to GS. Example: with GS 1, a record with byGeschlecht
                        ' 0 marks nothing here, even though it passed the mode test above.
                        Case Else

                            Select Case byFilterModus_Urkunden

                                Case 2
                                    If Me.rdb_alle_DS.Checked = True And Erwerber(i).byGeschlecht = GS Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byGeschlecht = GS Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byGeschlecht = GS Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If


                                Case 1
                                    ' These are the same certificate rules as for GS 2, with the
                                    ' sex test added to each condition.
                                    If Me.rdb_alle_DS.Checked = True And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And Erwerber(i).byGeschlecht = GS Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And Erwerber(i).byGeschlecht = GS Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If
                                    If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And Erwerber(i).byGeschlecht = GS Then
                                        blnFilter_möglich(zwAK) = 1
                                    End If


                                Case 0
                                    If Me.rdb_alle_DS.Checked = True And Erwerber(i).byGeschlecht = GS Then
                                        Select Case Erwerber(i).byUrkunde
                                            Case 1, 2, 3
                                            Case Else
                                                blnFilter_möglich(zwAK) = 1
                                        End Select
                                    End If
                                    If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byGeschlecht = GS Then
                                        Select Case Erwerber(i).byUrkunde
                                            Case 1, 2, 3
                                            Case Else
                                                blnFilter_möglich(zwAK) = 1
                                        End Select
                                    End If
                                    If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byGeschlecht = GS Then
                                        Select Case Erwerber(i).byUrkunde
                                            Case 1, 2, 3
                                            Case Else
                                                blnFilter_möglich(zwAK) = 1
                                        End Select
                                    End If

                            End Select

                    End Select


                Else

                    ' strGruppe holds the Sparte, Gruppe1, Gruppe2 or squad number, depending on
                    ' byFilterModus_Gruppe. The loop does not stop at a match, so an entry listed
                    ' twice just sets the same flag again, and an empty list marks nothing.
                    For Each strFilter In mylistSparten

                        If strFilter = strGruppe Then

                            Select Case GS

                                Case 2

                                    Select Case byFilterModus_Urkunden

                                        ' The inner tests from here on repeat those of the "alle"
                                        ' branch one to one, now applied only to records whose
                                        ' group matched.
                                        Case 2
                                            If Me.rdb_alle_DS.Checked = True Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If


                                        Case 1
                                            If Me.rdb_alle_DS.Checked = True And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If

                                        Case 0
                                            If Me.rdb_alle_DS.Checked = True Then
                                                Select Case Erwerber(i).byUrkunde
                                                    Case 1, 2, 3
                                                    Case Else
                                                        blnFilter_möglich(zwAK) = 1
                                                End Select
                                            End If
                                            If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 Then
                                                Select Case Erwerber(i).byUrkunde
                                                    Case 1, 2, 3
                                                    Case Else
                                                        blnFilter_möglich(zwAK) = 1
                                                End Select
                                            End If
                                            If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 Then
                                                Select Case Erwerber(i).byUrkunde
                                                    Case 1, 2, 3
                                                    Case Else
                                                        blnFilter_möglich(zwAK) = 1
                                                End Select
                                            End If

                                    End Select

                                ' As in the "alle" branch, every GS value other than 2 requires
                                ' byGeschlecht to equal GS.
                                Case Else

                                    Select Case byFilterModus_Urkunden

                                        Case 2
                                            If Me.rdb_alle_DS.Checked = True And Erwerber(i).byGeschlecht = GS Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byGeschlecht = GS Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byGeschlecht = GS Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If

                                        Case 1
                                            If Me.rdb_alle_DS.Checked = True And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And Erwerber(i).byGeschlecht = GS Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And Erwerber(i).byGeschlecht = GS Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If
                                            If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 And Erwerber(i).byGeschlecht = GS Then
                                                blnFilter_möglich(zwAK) = 1
                                            End If


                                        Case 0
                                            If Me.rdb_alle_DS.Checked = True And Erwerber(i).byGeschlecht = GS Then
                                                Select Case Erwerber(i).byUrkunde
                                                    Case 1, 2, 3
                                                    Case Else
                                                        blnFilter_möglich(zwAK) = 1
                                                End Select
                                            End If
                                            If Me.rdb_nicht_behinderteDS.Checked = True And Erwerber(i).byBehindert = 0 And Erwerber(i).byGeschlecht = GS Then
                                                Select Case Erwerber(i).byUrkunde
                                                    Case 1, 2, 3
                                                    Case Else
                                                        blnFilter_möglich(zwAK) = 1
                                                End Select
                                            End If
                                            If Me.rdb_behinderteDS.Checked = True And Erwerber(i).byBehindert > 0 And Erwerber(i).byGeschlecht = GS Then
                                                Select Case Erwerber(i).byUrkunde
                                                    Case 1, 2, 3
                                                    Case Else
                                                        blnFilter_möglich(zwAK) = 1
                                                End Select
                                            End If

                                    End Select

                            End Select

                        End If

                    Next

                End If


            End If

        Next

        ' Only AK 1 to 25 have checkboxes, so marks at other indexes are ignored. A box enabled
        ' here stays unchecked until the user ticks it.
        If blnFilter_möglich(1) = 1 Then chk_AK1.Enabled = True
        If blnFilter_möglich(2) = 1 Then chk_AK2.Enabled = True
        If blnFilter_möglich(3) = 1 Then chk_AK3.Enabled = True
        If blnFilter_möglich(4) = 1 Then chk_AK4.Enabled = True
        If blnFilter_möglich(5) = 1 Then chk_AK5.Enabled = True
        If blnFilter_möglich(6) = 1 Then chk_AK6.Enabled = True
        If blnFilter_möglich(7) = 1 Then chk_AK7.Enabled = True
        If blnFilter_möglich(8) = 1 Then chk_AK8.Enabled = True
        If blnFilter_möglich(9) = 1 Then chk_AK9.Enabled = True
        If blnFilter_möglich(10) = 1 Then chk_AK10.Enabled = True
        If blnFilter_möglich(11) = 1 Then chk_AK11.Enabled = True
        If blnFilter_möglich(12) = 1 Then chk_AK12.Enabled = True
        If blnFilter_möglich(13) = 1 Then chk_AK13.Enabled = True
        If blnFilter_möglich(14) = 1 Then chk_AK14.Enabled = True
        If blnFilter_möglich(15) = 1 Then chk_AK15.Enabled = True
        If blnFilter_möglich(16) = 1 Then chk_AK16.Enabled = True
        If blnFilter_möglich(17) = 1 Then chk_AK17.Enabled = True
        If blnFilter_möglich(18) = 1 Then chk_AK18.Enabled = True
        If blnFilter_möglich(19) = 1 Then chk_AK19.Enabled = True
        If blnFilter_möglich(20) = 1 Then chk_AK20.Enabled = True
        If blnFilter_möglich(21) = 1 Then chk_AK21.Enabled = True
        If blnFilter_möglich(22) = 1 Then chk_AK22.Enabled = True
        If blnFilter_möglich(23) = 1 Then chk_AK23.Enabled = True
        If blnFilter_möglich(24) = 1 Then chk_AK24.Enabled = True
        If blnFilter_möglich(25) = 1 Then chk_AK25.Enabled = True

        ' Pending window messages are processed so the new enabled states are painted before
        ' Filter_setzen runs. Any other queued UI events also run at this point.
        Application.DoEvents()

        ' Filter_setzen runs after every AK box has been unchecked, so it always starts from a
        ' state with no age class selected.
        Filter_setzen()

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

End Class
