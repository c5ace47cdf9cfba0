' Loads the line-per-field text file "Persdaten.txt" at the front of the given path into the
' shared Start.Erwerber array, with one method for each record layout (9, 8 and 7). Each method
' reads a leading index line, resizes Start.Erwerber, Start.Sportwerte and Start.Bestellungen to
' it, then reads a fixed sequence of lines per record and updates the counters and flags held on
' Start and Start.DSA. If any read or conversion throws, the method closes the file, sets
' Start.Einstellungen.intVersionErwerber to the next lower layout number and calls
' Erwerber_einlesen with the same path. If the file is absent, only the counters are zeroed.
Partial Public Class ClsDSA
    ''' <summary>
    ''' Layout 9 takes 70 lines per record: the layout 8 fields plus Klasse, intStNr and
    ''' flag_StartNr_Gedruckt. Records with an empty surname are also passed to
    ''' Erwerber_Default_setzen.
    ''' </summary>
    Public Sub Erwerber_einlesen_9(Source As String)
        Dim SR1 As IO.StreamReader = Nothing
        ' Source is joined to the file name by plain concatenation, so it must already end with a
        ' path separator.
        If IO.File.Exists(Source & "Persdaten.txt") Then
            Try
                SR1 = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                ' Both counters are reset before reading so that a repeated load does not add to
                ' the totals of an earlier load.
                Start.int_gesperrteDS = 0 : Start.DSA.belegtDaten = 0
                ' The first line holds the highest index, not the record count. With "3", four
                ' records (indices 0 to 3) follow, so a layout 9 file has 1 + 4 × 70 = 281 lines.
                Start.DSA.maxDimDaten = CInt(SR1.ReadLine)
                ' ReDim Preserve keeps existing elements, so fields this method never assigns keep
                ' their earlier values in slots that survive the resize. Sportwerte and
                ' Bestellungen are only sized here and stay index-aligned with Erwerber.
                ReDim Preserve Start.Erwerber(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Sportwerte(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Bestellungen(Start.DSA.maxDimDaten)
                For i = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(i)
                        .intDSNr = CInt(SR1.ReadLine) : .Nachname = SR1.ReadLine
                        ' A surname line of exactly "|" is not counted. With four records, one of
                        ' them "|", belegtDaten ends at 3. An empty surname is still counted.
                        If .Nachname <> "|" Then : Start.DSA.belegtDaten += 1
                        End If
                        ' This runs before the remaining fields are read, so anything it sets on a
                        ' field read further down is overwritten by that later line.
                        If .Nachname = "" Then : Me.Erwerber_Default_setzen(i)
                        End If
                        .Vorname = SR1.ReadLine : .Sparte = SR1.ReadLine
                        ' An empty division becomes "Ohne Zuordnung", so later grouping by Sparte
                        ' never sees an empty key.
                        .Sparte = CStr(IIf(.Sparte = "", "Ohne Zuordnung", .Sparte))
                        .Ort = SR1.ReadLine : .Weg = SR1.ReadLine : .EMail = SR1.ReadLine : .Telefon = SR1.ReadLine
                        .Land = SR1.ReadLine : .Bemerkung = SR1.ReadLine : .Titel = SR1.ReadLine : .PKintern = SR1.ReadLine
                        .UrkNr = SR1.ReadLine : .letzteUrkNr = SR1.ReadLine : .letzteUrkunde = SR1.ReadLine
                        Start.Erwerber(i).AK = SR1.ReadLine
                        .BehinderungsKlasse = SR1.ReadLine : .Schwimmnachweis_Art = SR1.ReadLine : .Gruppe1 = SR1.ReadLine
                        .Gruppe1 = CStr(IIf(.Gruppe1 = "", "Ohne Gruppe", .Gruppe1))
                        .Prüfer_für_Unterschrift = SR1.ReadLine : .Bemerkung_intern = SR1.ReadLine : .Gruppe2 = SR1.ReadLine
                        .Klasse = SR1.ReadLine

                        ' From here on each line is converted. Text that CInt, CByte, CBool or
                        ' CDate cannot convert throws, and control goes to Catch with the earlier
                        ' records already filled in.
                        .intAlter = CInt(SR1.ReadLine) : .intLetzteUrkundeJahr = CInt(SR1.ReadLine)
                        .intSchwimmnachweis_bis = CInt(SR1.ReadLine) : .intID_DOSB = CInt(SR1.ReadLine) : .byBJS_Urkunde = CInt(SR1.ReadLine)
                        .byBJS_BehKl = CInt(SR1.ReadLine)
                        .intDSfremd = CInt(SR1.ReadLine)
                        .intStNr = CInt(SR1.ReadLine)
                        .byGeschlecht = CByte(SR1.ReadLine) : .byAK = CByte(SR1.ReadLine)
                        .byBehinderungProzent = CByte(SR1.ReadLine) : .byDSAsErw = CByte(SR1.ReadLine) : .byDSAsJug = CByte(SR1.ReadLine) : .byDSAgesperrt = CByte(SR1.ReadLine)
                        .byBJSgesperrt = CByte(SR1.ReadLine) : .byMKgesperrt = CByte(SR1.ReadLine)

                        ' The lock state shown to the rest of the program is taken from the active
                        ' mode, checked in the order DSA, BJS, MK. If flag_DSA_Modus is set and
                        ' byDSAgesperrt is 1, byGesperrt is 1 whatever the other two hold. If no
                        ' mode flag is set, byGesperrt keeps its previous value. The mode flags
                        ' must therefore be set before loading.
                        If Start.DSA.flag_DSA_Modus = True Then : .byGesperrt = .byDSAgesperrt
                        ElseIf Start.DSA.flag_BJS_Modus = True Then : .byGesperrt = .byBJSgesperrt
                        ElseIf Start.DSA.flag_MK_Modus = True Then : .byGesperrt = .byMKgesperrt
                        End If

                        .byBehindert = CByte(SR1.ReadLine)
                        ' The flag is only ever raised here, never cleared. One record with
                        ' byBehindert above 0 keeps it True for the rest of the run.
                        If .byBehindert > 0 Then : Start.flag_Behinderte_im_Programm = True
                        End If
                        .byUrkunde = CByte(SR1.ReadLine) : .byDSA_Bronze = CByte(SR1.ReadLine) : .byDSA_Silber = CByte(SR1.ReadLine)
                        .byDSA_Gold = CByte(SR1.ReadLine) : .bySchwimmnachweisOK = CByte(SR1.ReadLine)
                        .byFamilie = CByte(SR1.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(SR1.ReadLine) : .byKeineAbzeichen = CByte(SR1.ReadLine) : .byGeneration = CByte(SR1.ReadLine)
                        ' intRiege goes through CByte, so values above 255 raise an overflow and
                        ' end this layout attempt.
                        .intRiege = CByte(SR1.ReadLine) : .byaktiv = CByte(SR1.ReadLine)
                        .Flag_DS_gelöscht = CBool(SR1.ReadLine)
                        .flag_Datenweitergabesperre = CBool(SR1.ReadLine)
                        .flag_fürAlles = CBool(SR1.ReadLine)
                        .flag_Gast = CBool(SR1.ReadLine)
                        .flag_Familienvertreter = CBool(SR1.ReadLine)
                        .flag_verbessern = CBool(SR1.ReadLine)
                        .flag_bezahlt = CBool(SR1.ReadLine)
                        .flag_beh_EndoPass = CBool(SR1.ReadLine)
                        .flag_beh_Gutachten = CBool(SR1.ReadLine)
                        .flag_StartNr_Gedruckt = CBool(SR1.ReadLine)
                        ' CDate parses with the current culture, so the dates must be written in a
                        ' form that culture accepts.
                        .dtGeburt = CDate(SR1.ReadLine)
                        .dtLaufzettelgedruckt = CDate(SR1.ReadLine) : .dtPrüfkartegedruckt = CDate(SR1.ReadLine)
                        .dtUrkundegedruckt = CDate(SR1.ReadLine) : Start.Erwerber(i).dtSchwimmnachweis_am = CDate(SR1.ReadLine)
                        Start.Erwerber(i).dtUrkundendatei_geschrieben = CDate(SR1.ReadLine)
                        ' The final ReadLine discards one line per record. Omitting it would shift
                        ' every following record by one line.
                        .Nutzer = SR1.ReadLine : .dtÄnderung = CDate(SR1.ReadLine) : SR1.ReadLine()
                    End With
                Next
                SR1.Close()
            Catch ex As Exception
                ' The reader is closed before the nested call so that the same file can be opened
                ' again. Closing it a second time in Finally has no further effect.
                If SR1 IsNot Nothing Then SR1.Close()
                ' The nested call runs while this method is still on the stack, and its results
                ' replace whatever this attempt had partly loaded into the shared arrays and
                ' counters.
                Start.Einstellungen.intVersionErwerber = 8
                Call Erwerber_einlesen(Source)
            Finally
                If SR1 IsNot Nothing Then SR1.Close()
            End Try
        Else
            ' Without a file the arrays are not resized, so they keep their earlier contents while
            ' the counters report zero.
            Start.DSA.belegtDaten = 0
            Start.DSA.maxDimDaten = 0
        End If

    End Sub
    ''' <summary>
    ''' Layout 8 takes 67 lines per record. It has no Klasse, intStNr or flag_StartNr_Gedruckt, and
    ''' it does not call Erwerber_Default_setzen for empty surnames.
    ''' </summary>
    Public Sub Erwerber_einlesen_8(Source As String)
        Dim SR1 As IO.StreamReader = Nothing
        If IO.File.Exists(Source & "Persdaten.txt") Then
            Try
                SR1 = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                Start.int_gesperrteDS = 0 : Start.DSA.belegtDaten = 0
                ' With "0" on this line, exactly one record of 67 lines follows.
                Start.DSA.maxDimDaten = CInt(SR1.ReadLine)
                ReDim Preserve Start.Erwerber(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Sportwerte(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Bestellungen(Start.DSA.maxDimDaten)
                For i = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(i)
                        .intDSNr = CInt(SR1.ReadLine) : .Nachname = SR1.ReadLine
                        If .Nachname <> "|" Then : Start.DSA.belegtDaten += 1
                        End If
                        .Vorname = SR1.ReadLine : .Sparte = SR1.ReadLine
                        .Sparte = CStr(IIf(.Sparte = "", "Ohne Zuordnung", .Sparte))
                        .Ort = SR1.ReadLine : .Weg = SR1.ReadLine : .EMail = SR1.ReadLine : .Telefon = SR1.ReadLine
                        .Land = SR1.ReadLine : .Bemerkung = SR1.ReadLine : .Titel = SR1.ReadLine : .PKintern = SR1.ReadLine
                        .UrkNr = SR1.ReadLine : .letzteUrkNr = SR1.ReadLine : .letzteUrkunde = SR1.ReadLine : .AK = SR1.ReadLine
                        .BehinderungsKlasse = SR1.ReadLine : .Schwimmnachweis_Art = SR1.ReadLine : .Gruppe1 = SR1.ReadLine
                        .Gruppe1 = CStr(IIf(.Gruppe1 = "", "Ohne Gruppe", .Gruppe1))
                        .Prüfer_für_Unterschrift = SR1.ReadLine : .Bemerkung_intern = SR1.ReadLine : .Gruppe2 = SR1.ReadLine
                        ' Unlike layout 9, an empty second group is replaced with "Ohne Gruppe"
                        ' here as well.
                        .Gruppe2 = CStr(IIf(.Gruppe2 = "", "Ohne Gruppe", .Gruppe2))
                        ' intAlter follows Gruppe2 directly because this layout has no Klasse
                        ' line.
                        .intAlter = CInt(SR1.ReadLine) : .intLetzteUrkundeJahr = CInt(SR1.ReadLine)
                        .intSchwimmnachweis_bis = CInt(SR1.ReadLine) : .intID_DOSB = CInt(SR1.ReadLine) : .byBJS_Urkunde = CInt(SR1.ReadLine)
                        .byBJS_BehKl = CInt(SR1.ReadLine)
                        ' No start number line follows intDSfremd in this layout, so the sex byte
                        ' comes next.
                        .intDSfremd = CInt(SR1.ReadLine)
                        .byGeschlecht = CByte(SR1.ReadLine) : .byAK = CByte(SR1.ReadLine)
                        .byBehinderungProzent = CByte(SR1.ReadLine) : .byDSAsErw = CByte(SR1.ReadLine) : .byDSAsJug = CByte(SR1.ReadLine) : .byDSAgesperrt = CByte(SR1.ReadLine)
                        .byBJSgesperrt = CByte(SR1.ReadLine) : .byMKgesperrt = CByte(SR1.ReadLine)

                        ' The same mode-based choice as in layout 9. The three lock bytes are
                        ' stored separately, so switching modes later can take the state from the
                        ' matching field.
                        If Start.DSA.flag_DSA_Modus = True Then : .byGesperrt = .byDSAgesperrt
                        ElseIf Start.DSA.flag_BJS_Modus = True Then : .byGesperrt = .byBJSgesperrt
                        ElseIf Start.DSA.flag_MK_Modus = True Then : .byGesperrt = .byMKgesperrt
                        End If

                        .byBehindert = CByte(SR1.ReadLine)
                        If .byBehindert > 0 Then : Start.flag_Behinderte_im_Programm = True
                        End If
                        .byUrkunde = CByte(SR1.ReadLine) : .byDSA_Bronze = CByte(SR1.ReadLine) : .byDSA_Silber = CByte(SR1.ReadLine)
                        .byDSA_Gold = CByte(SR1.ReadLine) : .bySchwimmnachweisOK = CByte(SR1.ReadLine)
                        .byFamilie = CByte(SR1.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(SR1.ReadLine) : .byKeineAbzeichen = CByte(SR1.ReadLine) : .byGeneration = CByte(SR1.ReadLine)
                        .intRiege = CByte(SR1.ReadLine) : .byaktiv = CByte(SR1.ReadLine)
                        .Flag_DS_gelöscht = CBool(SR1.ReadLine)
                        .flag_Datenweitergabesperre = CBool(SR1.ReadLine)
                        .flag_fürAlles = CBool(SR1.ReadLine)
                        .flag_Gast = CBool(SR1.ReadLine)
                        .flag_Familienvertreter = CBool(SR1.ReadLine)
                        .flag_verbessern = CBool(SR1.ReadLine)
                        .flag_bezahlt = CBool(SR1.ReadLine)
                        .flag_beh_EndoPass = CBool(SR1.ReadLine)
                        ' Nine boolean lines are read here, one fewer than in layout 9.
                        .flag_beh_Gutachten = CBool(SR1.ReadLine)
                        .dtGeburt = CDate(SR1.ReadLine)
                        .dtLaufzettelgedruckt = CDate(SR1.ReadLine) : .dtPrüfkartegedruckt = CDate(SR1.ReadLine)
                        .dtUrkundegedruckt = CDate(SR1.ReadLine) : .dtSchwimmnachweis_am = CDate(SR1.ReadLine)
                        .dtUrkundendatei_geschrieben = CDate(SR1.ReadLine)
                        ' This line and the discarded line after the change date end each 67-line
                        ' record.
                        .Nutzer = SR1.ReadLine : .dtÄnderung = CDate(SR1.ReadLine) : SR1.ReadLine()
                    End With
                Next
                SR1.Close()
            Catch ex As Exception
                If SR1 IsNot Nothing Then SR1.Close()
                ' On failure the version setting is lowered to 7 before Erwerber_einlesen is
                ' called again with the same path.
                Start.Einstellungen.intVersionErwerber = 7
                Call Erwerber_einlesen(Source)
            Finally
                If SR1 IsNot Nothing Then SR1.Close()
            End Try
        Else
            Start.DSA.belegtDaten = 0
            Start.DSA.maxDimDaten = 0
        End If

    End Sub
    ''' <summary>
    ''' Layout 7 takes 65 lines per record. A single lock byte takes the place of the three
    ''' mode-specific ones, and int_gesperrteDS is counted while reading.
    ''' </summary>
    Public Sub Erwerber_einlesen_7(Source As String)
        Dim SR1 As IO.StreamReader = Nothing
        If IO.File.Exists(Source & "Persdaten.txt") Then
            Try
                SR1 = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                Start.int_gesperrteDS = 0 : Start.DSA.belegtDaten = 0
                Start.DSA.maxDimDaten = CInt(SR1.ReadLine)
                ReDim Preserve Start.Erwerber(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Sportwerte(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Bestellungen(Start.DSA.maxDimDaten)
                For i = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(i)
                        .intDSNr = CInt(SR1.ReadLine) : .Nachname = SR1.ReadLine
                        If .Nachname <> "|" Then : Start.DSA.belegtDaten += 1
                        End If
                        .Vorname = SR1.ReadLine : .Sparte = SR1.ReadLine
                        .Sparte = CStr(IIf(.Sparte = "", "Ohne Zuordnung", .Sparte))
                        .Ort = SR1.ReadLine : .Weg = SR1.ReadLine : .EMail = SR1.ReadLine : .Telefon = SR1.ReadLine
                        .Land = SR1.ReadLine : .Bemerkung = SR1.ReadLine : .Titel = SR1.ReadLine : .PKintern = SR1.ReadLine
                        .UrkNr = SR1.ReadLine : .letzteUrkNr = SR1.ReadLine : .letzteUrkunde = SR1.ReadLine
                        ' AK is assigned through the full array reference, which is the same
                        ' element the With block targets.
                        Start.Erwerber(i).AK = SR1.ReadLine
                        .BehinderungsKlasse = SR1.ReadLine : .Schwimmnachweis_Art = SR1.ReadLine : .Gruppe1 = SR1.ReadLine
                        .Gruppe1 = CStr(IIf(.Gruppe1 = "", "Ohne Gruppe", .Gruppe1))
                        .Prüfer_für_Unterschrift = SR1.ReadLine : .Bemerkung_intern = SR1.ReadLine : .Gruppe2 = SR1.ReadLine
                        .Gruppe2 = CStr(IIf(.Gruppe2 = "", "Ohne Gruppe", .Gruppe2))
                        .intAlter = CInt(SR1.ReadLine) : .intLetzteUrkundeJahr = CInt(SR1.ReadLine)
                        .intSchwimmnachweis_bis = CInt(SR1.ReadLine) : .intID_DOSB = CInt(SR1.ReadLine) : .byBJS_Urkunde = CInt(SR1.ReadLine)
                        .byBJS_BehKl = CInt(SR1.ReadLine)
                        .intDSfremd = CInt(SR1.ReadLine)
                        .byGeschlecht = CByte(SR1.ReadLine) : .byAK = CByte(SR1.ReadLine)
                        ' byGesperrt is read directly from the file, and the mode flags play no
                        ' part in this layout.
                        .byBehinderungProzent = CByte(SR1.ReadLine) : .byDSAsErw = CByte(SR1.ReadLine) : .byDSAsJug = CByte(SR1.ReadLine) : .byGesperrt = CByte(SR1.ReadLine)
                        ' Only a lock value of exactly 1 is counted. A record holding 2 sets
                        ' byGesperrt but leaves int_gesperrteDS unchanged.
                        If .byGesperrt = 1 Then : Start.int_gesperrteDS += 1
                        End If
                        .byBehindert = CByte(SR1.ReadLine)
                        If .byBehindert > 0 Then : Start.flag_Behinderte_im_Programm = True
                        End If
                        .byUrkunde = CByte(SR1.ReadLine) : .byDSA_Bronze = CByte(SR1.ReadLine) : .byDSA_Silber = CByte(SR1.ReadLine)
                        .byDSA_Gold = CByte(SR1.ReadLine) : .bySchwimmnachweisOK = CByte(SR1.ReadLine)
                        .byFamilie = CByte(SR1.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(SR1.ReadLine) : .byKeineAbzeichen = CByte(SR1.ReadLine) : .byGeneration = CByte(SR1.ReadLine)
                        .intRiege = CByte(SR1.ReadLine) : .byaktiv = CByte(SR1.ReadLine)
                        .Flag_DS_gelöscht = CBool(SR1.ReadLine)
                        .flag_Datenweitergabesperre = CBool(SR1.ReadLine)
                        .flag_fürAlles = CBool(SR1.ReadLine)
                        .flag_Gast = CBool(SR1.ReadLine)
                        .flag_Familienvertreter = CBool(SR1.ReadLine)
                        .flag_verbessern = CBool(SR1.ReadLine)
                        .flag_bezahlt = CBool(SR1.ReadLine)
                        .flag_beh_EndoPass = CBool(SR1.ReadLine)
                        .flag_beh_Gutachten = CBool(SR1.ReadLine)
                        .dtGeburt = CDate(SR1.ReadLine)
                        .dtLaufzettelgedruckt = CDate(SR1.ReadLine) : .dtPrüfkartegedruckt = CDate(SR1.ReadLine)
                        .dtUrkundegedruckt = CDate(SR1.ReadLine) : .dtSchwimmnachweis_am = CDate(SR1.ReadLine)
                        .dtUrkundendatei_geschrieben = CDate(SR1.ReadLine)
                        ' The trailing discard completes the 65 lines of each record. A file
                        ' written in layout 8 read here misaligns every later field.
                        .Nutzer = SR1.ReadLine : .dtÄnderung = CDate(SR1.ReadLine) : SR1.ReadLine()
                    End With
                Next
                SR1.Close()
            Catch ex As Exception
                If SR1 IsNot Nothing Then SR1.Close()
                ' The version setting is lowered to 6 before the nested call, with this method's
                ' partial results already in the shared arrays.
                Start.Einstellungen.intVersionErwerber = 6
                Call Erwerber_einlesen(Source)
            Finally
                If SR1 IsNot Nothing Then SR1.Close()
            End Try
        Else
            ' Like the other layouts, a missing file zeroes only the counters and leaves the
            ' arrays as they were.
            Start.DSA.belegtDaten = 0
            Start.DSA.maxDimDaten = 0
        End If
    End Sub

End Class
