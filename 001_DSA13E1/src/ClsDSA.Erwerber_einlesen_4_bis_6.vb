' Loads the person records from the line-per-field text file "Persdaten.txt" in the folder prefix
' Source, in three layouts, one per method. Each method reads a record count from the first line,
' resizes Erwerber, Sportwerte and Bestellungen to that bound, and then fills each Erwerber entry
' from a fixed sequence of lines. Along the way it updates the shared counters DSA.belegtDaten,
' DSA.maxDimDaten and int_gesperrteDS and the flag flag_Behinderte_im_Programm. If a record does
' not match the expected layout, a conversion or read raises an exception. The method then lowers
' Einstellungen.intVersionErwerber by one (6 to 5, 5 to 4, 4 to 3) and calls Erwerber_einlesen
' again, so layouts are tried from newest to oldest.
Partial Public Class ClsDSA

    Sub Erwerber_einlesen_6(ByVal Source As String)
        If System.IO.File.Exists(Source & "Persdaten.txt") Then
            Dim objReader As System.IO.StreamReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                ' The blocked-record counter is reset only once the file has opened, so a missing
                ' file leaves its previous value in place.
                int_gesperrteDS = 0
                DSA.belegtDaten = 0
                ' The first line is the upper array bound, not the record count. A value of 3
                ' gives indices 0 to 3 and four records to read.
                DSA.maxDimDaten = CInt(objReader.ReadLine)


                ' ReDim Preserve keeps elements up to the new bound and drops any beyond it.
                ' Sportwerte and Bestellungen are not read here, so their surviving slots keep
                ' whatever they held before, while each Erwerber slot is overwritten by the loop.
                ReDim Preserve Erwerber(DSA.maxDimDaten)
                ReDim Preserve Sportwerte(DSA.maxDimDaten)
                ReDim Preserve Bestellungen(DSA.maxDimDaten)

                For z = 0 To DSA.maxDimDaten

                    With Erwerber(z)
                        ' Each record is 62 value lines followed by one line that is read and
                        ' discarded. Reading must follow exactly this order, because a single
                        ' missing or extra line shifts every later field, and the first failed
                        ' CInt, CByte, CBool or CDate sends control to the Catch.
                        .intDSNr = CInt(objReader.ReadLine)
                        .Nachname = objReader.ReadLine
                        ' A surname of "|" marks an empty slot, so belegtDaten counts only used
                        ' records. For example, with bound 3 and one "|" slot, the count ends at
                        ' 3.
                        If .Nachname <> "|" Then DSA.belegtDaten += 1

                        .Vorname = objReader.ReadLine

                        .Sparte = objReader.ReadLine
                        ' An empty division is replaced by a fixed label, so later code sees a
                        ' non-empty value.
                        If .Sparte = "" Then .Sparte = "Ohne Zuordnung"

                        .Ort = objReader.ReadLine

                        .Weg = objReader.ReadLine
                        .EMail = objReader.ReadLine
                        .Telefon = objReader.ReadLine
                        .Land = objReader.ReadLine
                        .Bemerkung = objReader.ReadLine
                        .Titel = objReader.ReadLine
                        .PKintern = objReader.ReadLine

                        .UrkNr = objReader.ReadLine
                        .letzteUrkNr = objReader.ReadLine
                        .letzteUrkunde = objReader.ReadLine

                        .AK = objReader.ReadLine()
                        .BehinderungsKlasse = objReader.ReadLine()
                        .Schwimmnachweis_Art = objReader.ReadLine()
                        .Gruppe1 = objReader.ReadLine
                        ' Empty group names get the "Ohne Gruppe" label here and again for Gruppe2
                        ' below.
                        If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"
                        .Prüfer_für_Unterschrift = objReader.ReadLine
                        .Bemerkung_intern = objReader.ReadLine
                        .Gruppe2 = objReader.ReadLine
                        If .Gruppe2 = "" Then .Gruppe2 = "Ohne Gruppe"


                        .intAlter = CInt(objReader.ReadLine)
                        .intLetzteUrkundeJahr = CInt(objReader.ReadLine)
                        .intSchwimmnachweis_bis = CInt(objReader.ReadLine)

                        .intID_DOSB = CInt(objReader.ReadLine)


                        .byBJS_Urkunde = CInt(objReader.ReadLine)
                        .byBJS_BehKl = CInt(objReader.ReadLine)
                        ' intDSfremd exists only in this layout. Its line is what separates layout
                        ' 6 from layout 5, which reads byGeschlecht directly after byBJS_BehKl.
                        .intDSfremd = CInt(objReader.ReadLine)

                        ' CByte raises an OverflowException for text outside 0 to 255, which also
                        ' ends this attempt in the Catch.
                        .byGeschlecht = CByte(objReader.ReadLine)
                        .byAK = CByte(objReader.ReadLine)
                        .byBehinderungProzent = CByte(objReader.ReadLine)
                        .byDSAsErw = CByte(objReader.ReadLine)
                        .byDSAsJug = CByte(objReader.ReadLine)
                        .byGesperrt = CByte(objReader.ReadLine)
                        ' Only the value 1 is counted as blocked, so any other non-zero value is
                        ' not included in int_gesperrteDS.
                        If .byGesperrt = 1 Then int_gesperrteDS += 1
                        .byBehindert = CByte(objReader.ReadLine)
                        ' The flag is only ever set to True here and never reset in this method,
                        ' so it stays set from earlier loads or earlier records.
                        If .byBehindert > 0 Then flag_Behinderte_im_Programm = True
                        .byUrkunde = CByte(objReader.ReadLine)
                        .byDSA_Bronze = CByte(objReader.ReadLine)
                        .byDSA_Silber = CByte(objReader.ReadLine)
                        .byDSA_Gold = CByte(objReader.ReadLine)

                        .bySchwimmnachweisOK = CByte(objReader.ReadLine)
                        .byFamilie = CByte(objReader.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(objReader.ReadLine)
                        .byKeineAbzeichen = CByte(objReader.ReadLine)

                        .byGeneration = CByte(objReader.ReadLine)
                        ' intRiege is filled through CByte, so the file value must fit 0 to 255
                        ' even though the field name suggests an integer.
                        .intRiege = CByte(objReader.ReadLine)
                        .byaktiv = CByte(objReader.ReadLine)

                        .Flag_DS_gelöscht = CBool(objReader.ReadLine)
                        .flag_Datenweitergabesperre = CBool(objReader.ReadLine)
                        .flag_fürAlles = CBool(objReader.ReadLine)
                        .flag_Gast = CBool(objReader.ReadLine)
                        .flag_Familienvertreter = CBool(objReader.ReadLine)
                        .flag_verbessern = CBool(objReader.ReadLine)
                        .flag_bezahlt = CBool(objReader.ReadLine)

                        .dtGeburt = CDate(objReader.ReadLine())

                        .dtLaufzettelgedruckt = CDate(objReader.ReadLine)
                        .dtPrüfkartegedruckt = CDate(objReader.ReadLine)
                        .dtUrkundegedruckt = CDate(objReader.ReadLine)

                        .dtSchwimmnachweis_am = CDate(objReader.ReadLine)
                        .dtUrkundendatei_geschrieben = CDate(objReader.ReadLine)

                        .Nutzer = objReader.ReadLine()
                        .dtÄnderung = CDate(objReader.ReadLine())

                        ' Consumes the separator line that ends each record, so the next loop pass
                        ' starts at the next record's intDSNr.
                        objReader.ReadLine()

                    End With
                Next z

                objReader.Close()
            Catch ex As Exception
                ' The reader is closed before the fallback call so that the retry can open the
                ' same file again.
                If objReader IsNot Nothing Then objReader.Close()
                ' Lowering the stored version before the call sends the next attempt to the older
                ' layout. Each failure moves down one step until the layout reached by
                ' Erwerber_einlesen succeeds or stops.
                Einstellungen.intVersionErwerber = 5
                Erwerber_einlesen(Source)
            Finally
                If objReader IsNot Nothing Then objReader.Close()

            End Try
        Else
            ' With no file, both counters become 0 but the arrays are not resized, so earlier
            ' contents remain in memory.
            DSA.belegtDaten = 0
            DSA.maxDimDaten = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads the same record order as layout 6 except for intDSfremd, which means each record has
    ''' 61 value lines plus the separator.
    ''' </summary>
    Sub Erwerber_einlesen_5(ByVal Source As String)
        If System.IO.File.Exists(Source & "Persdaten.txt") Then
            Dim objReader As System.IO.StreamReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                int_gesperrteDS = 0
                DSA.belegtDaten = 0
                ' The first line is again the upper bound, so the loop reads bound + 1 records.
                DSA.maxDimDaten = CInt(objReader.ReadLine)


                ReDim Preserve Erwerber(DSA.maxDimDaten)
                ReDim Preserve Sportwerte(DSA.maxDimDaten)
                ReDim Preserve Bestellungen(DSA.maxDimDaten)

                For z = 0 To DSA.maxDimDaten

                    With Erwerber(z)
                        .intDSNr = CInt(objReader.ReadLine)
                        .Nachname = objReader.ReadLine
                        ' Slots whose surname is "|" are not counted as used.
                        If .Nachname <> "|" Then DSA.belegtDaten += 1

                        .Vorname = objReader.ReadLine

                        .Sparte = objReader.ReadLine
                        If .Sparte = "" Then .Sparte = "Ohne Zuordnung"

                        .Ort = objReader.ReadLine

                        .Weg = objReader.ReadLine
                        .EMail = objReader.ReadLine
                        .Telefon = objReader.ReadLine
                        .Land = objReader.ReadLine
                        .Bemerkung = objReader.ReadLine
                        .Titel = objReader.ReadLine
                        .PKintern = objReader.ReadLine

                        .UrkNr = objReader.ReadLine
                        .letzteUrkNr = objReader.ReadLine
                        .letzteUrkunde = objReader.ReadLine

                        .AK = objReader.ReadLine()
                        .BehinderungsKlasse = objReader.ReadLine()
                        .Schwimmnachweis_Art = objReader.ReadLine()
                        .Gruppe1 = objReader.ReadLine
                        If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"
                        .Prüfer_für_Unterschrift = objReader.ReadLine
                        .Bemerkung_intern = objReader.ReadLine
                        .Gruppe2 = objReader.ReadLine
                        If .Gruppe2 = "" Then .Gruppe2 = "Ohne Gruppe"


                        .intAlter = CInt(objReader.ReadLine)
                        .intLetzteUrkundeJahr = CInt(objReader.ReadLine)
                        .intSchwimmnachweis_bis = CInt(objReader.ReadLine)

                        .intID_DOSB = CInt(objReader.ReadLine)


                        .byBJS_Urkunde = CInt(objReader.ReadLine)
                        .byBJS_BehKl = CInt(objReader.ReadLine)
                        ' byGeschlecht directly follows byBJS_BehKl here. A layout-6 file
                        ' therefore puts its intDSfremd line into byGeschlecht, and the rest of
                        ' that record is read one line late.
                        .byGeschlecht = CByte(objReader.ReadLine)
                        .byAK = CByte(objReader.ReadLine)
                        .byBehinderungProzent = CByte(objReader.ReadLine)
                        .byDSAsErw = CByte(objReader.ReadLine)
                        .byDSAsJug = CByte(objReader.ReadLine)
                        .byGesperrt = CByte(objReader.ReadLine)
                        ' Counts records whose blocked byte is exactly 1.
                        If .byGesperrt = 1 Then int_gesperrteDS += 1
                        .byBehindert = CByte(objReader.ReadLine)
                        If .byBehindert > 0 Then flag_Behinderte_im_Programm = True
                        .byUrkunde = CByte(objReader.ReadLine)
                        .byDSA_Bronze = CByte(objReader.ReadLine)
                        .byDSA_Silber = CByte(objReader.ReadLine)
                        .byDSA_Gold = CByte(objReader.ReadLine)

                        .bySchwimmnachweisOK = CByte(objReader.ReadLine)
                        .byFamilie = CByte(objReader.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(objReader.ReadLine)
                        .byKeineAbzeichen = CByte(objReader.ReadLine)

                        .byGeneration = CByte(objReader.ReadLine)
                        ' intRiege and byaktiv are present in this layout but missing from layout
                        ' 4.
                        .intRiege = CByte(objReader.ReadLine)
                        .byaktiv = CByte(objReader.ReadLine)

                        .Flag_DS_gelöscht = CBool(objReader.ReadLine)
                        .flag_Datenweitergabesperre = CBool(objReader.ReadLine)
                        .flag_fürAlles = CBool(objReader.ReadLine)
                        .flag_Gast = CBool(objReader.ReadLine)
                        .flag_Familienvertreter = CBool(objReader.ReadLine)
                        .flag_verbessern = CBool(objReader.ReadLine)
                        ' flag_bezahlt is the last flag in this layout and is absent in layout 4.
                        .flag_bezahlt = CBool(objReader.ReadLine)

                        .dtGeburt = CDate(objReader.ReadLine())

                        .dtLaufzettelgedruckt = CDate(objReader.ReadLine)
                        .dtPrüfkartegedruckt = CDate(objReader.ReadLine)
                        .dtUrkundegedruckt = CDate(objReader.ReadLine)

                        .dtSchwimmnachweis_am = CDate(objReader.ReadLine)
                        .dtUrkundendatei_geschrieben = CDate(objReader.ReadLine)

                        .Nutzer = objReader.ReadLine()
                        .dtÄnderung = CDate(objReader.ReadLine())

                        ' Discards the record's separator line.
                        objReader.ReadLine()

                    End With
                Next z

                objReader.Close()
            Catch ex As Exception
                If objReader IsNot Nothing Then objReader.Close()
                ' Failure in this layout falls back to version 4.
                Einstellungen.intVersionErwerber = 4
                Erwerber_einlesen(Source)
            Finally
                If objReader IsNot Nothing Then objReader.Close()

            End Try
        Else
            ' A missing file yields zero counters and leaves the arrays as they were.
            DSA.belegtDaten = 0
            DSA.maxDimDaten = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads the oldest of these layouts, which has 56 value lines plus a separator per record. It
    ''' lacks Gruppe2, byBJS_BehKl, intDSfremd, intRiege, byaktiv and flag_bezahlt.
    ''' </summary>
    Sub Erwerber_einlesen_4(ByVal Source As String)
        If System.IO.File.Exists(Source & "Persdaten.txt") Then
            Dim objReader As System.IO.StreamReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                ' int_gesperrteDS is not reset or counted in this layout, and
                ' flag_Behinderte_im_Programm is not touched, so both keep their prior values
                ' after a successful read.
                DSA.belegtDaten = 0
                ' As in the newer layouts, this is the upper array bound, so records 0 to the
                ' bound are read.
                DSA.maxDimDaten = CInt(objReader.ReadLine)


                ReDim Preserve Erwerber(DSA.maxDimDaten)
                ReDim Preserve Sportwerte(DSA.maxDimDaten)
                ReDim Preserve Bestellungen(DSA.maxDimDaten)

                For z = 0 To DSA.maxDimDaten

                    With Erwerber(z)
                        .intDSNr = CInt(objReader.ReadLine)
                        .Nachname = objReader.ReadLine
                        If .Nachname <> "|" Then DSA.belegtDaten += 1

                        .Vorname = objReader.ReadLine

                        .Sparte = objReader.ReadLine
                        If .Sparte = "" Then .Sparte = "Ohne Zuordnung"

                        .Ort = objReader.ReadLine

                        .Weg = objReader.ReadLine
                        .EMail = objReader.ReadLine
                        .Telefon = objReader.ReadLine
                        .Land = objReader.ReadLine
                        .Bemerkung = objReader.ReadLine
                        .Titel = objReader.ReadLine
                        .PKintern = objReader.ReadLine

                        .UrkNr = objReader.ReadLine
                        .letzteUrkNr = objReader.ReadLine
                        .letzteUrkunde = objReader.ReadLine

                        .AK = objReader.ReadLine()
                        .BehinderungsKlasse = objReader.ReadLine()
                        .Schwimmnachweis_Art = objReader.ReadLine()
                        .Gruppe1 = objReader.ReadLine
                        If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"
                        .Prüfer_für_Unterschrift = objReader.ReadLine
                        ' No Gruppe2 line follows in this layout, so reading goes straight on to
                        ' intAlter and Gruppe2 is not assigned here.
                        .Bemerkung_intern = objReader.ReadLine

                        .intAlter = CInt(objReader.ReadLine)
                        .intLetzteUrkundeJahr = CInt(objReader.ReadLine)
                        .intSchwimmnachweis_bis = CInt(objReader.ReadLine)

                        .intID_DOSB = CInt(objReader.ReadLine)


                        ' byBJS_Urkunde is followed directly by byGeschlecht, because this layout
                        ' has no byBJS_BehKl or intDSfremd.
                        .byBJS_Urkunde = CInt(objReader.ReadLine)
                        .byGeschlecht = CByte(objReader.ReadLine)
                        .byAK = CByte(objReader.ReadLine)
                        .byBehinderungProzent = CByte(objReader.ReadLine)
                        .byDSAsErw = CByte(objReader.ReadLine)
                        .byDSAsJug = CByte(objReader.ReadLine)
                        .byGesperrt = CByte(objReader.ReadLine)
                        .byBehindert = CByte(objReader.ReadLine)
                        .byUrkunde = CByte(objReader.ReadLine)
                        .byDSA_Bronze = CByte(objReader.ReadLine)
                        .byDSA_Silber = CByte(objReader.ReadLine)
                        .byDSA_Gold = CByte(objReader.ReadLine)

                        .bySchwimmnachweisOK = CByte(objReader.ReadLine)
                        .byFamilie = CByte(objReader.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(objReader.ReadLine)
                        .byKeineAbzeichen = CByte(objReader.ReadLine)

                        ' byGeneration is followed directly by the flags, without intRiege or
                        ' byaktiv.
                        .byGeneration = CByte(objReader.ReadLine)


                        .Flag_DS_gelöscht = CBool(objReader.ReadLine)
                        .flag_Datenweitergabesperre = CBool(objReader.ReadLine)
                        .flag_fürAlles = CBool(objReader.ReadLine)
                        .flag_Gast = CBool(objReader.ReadLine)
                        .flag_Familienvertreter = CBool(objReader.ReadLine)
                        ' The flag block ends at flag_verbessern, so the next line is read as the
                        ' birth date.
                        .flag_verbessern = CBool(objReader.ReadLine)

                        .dtGeburt = CDate(objReader.ReadLine())
                        .dtLaufzettelgedruckt = CDate(objReader.ReadLine)
                        .dtPrüfkartegedruckt = CDate(objReader.ReadLine)
                        .dtUrkundegedruckt = CDate(objReader.ReadLine)

                        .dtSchwimmnachweis_am = CDate(objReader.ReadLine)
                        .dtUrkundendatei_geschrieben = CDate(objReader.ReadLine)

                        .Nutzer = objReader.ReadLine()
                        .dtÄnderung = CDate(objReader.ReadLine())

                        ' Discards the separator line that ends each record.
                        objReader.ReadLine()

                    End With
                Next z

                objReader.Close()
            Catch ex As Exception
                If objReader IsNot Nothing Then objReader.Close()
                ' Failure here falls back to version 3 through Erwerber_einlesen.
                Einstellungen.intVersionErwerber = 3
                Erwerber_einlesen(Source)
            Finally
                If objReader IsNot Nothing Then objReader.Close()

            End Try
        Else
            ' With no file, both counters are set to 0 and no arrays are resized.
            DSA.belegtDaten = 0
            DSA.maxDimDaten = 0
        End If
    End Sub


End Class
