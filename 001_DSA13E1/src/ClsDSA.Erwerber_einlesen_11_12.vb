' Loads the person records held in the shared Start state from a text file named Persdaten.txt in
' the given folder, with one reader per file format. Each reader takes the highest array index
' from the first line and resizes the Erwerber, Sportwerte and Bestellungen arrays to that bound
' together. It then reads every record as a fixed sequence of one value per line. If anything in
' the Try block throws, the reader closes the file, sets Start.Einstellungen.intVersionErwerber to
' the next lower format number and calls Erwerber_einlesen again with the same path. A failing
' newer format therefore leads on to the next older one. A missing file only zeroes the two
' counters.
Imports System.IO
Imports PdfSharp.Pdf
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Devices

Partial Public Class ClsDSA

#Region "Erwerber einlesen"
    ''' <summary>
    ''' Reads the format that carries the two Funktionäre kostenfrei flags; apart from those two
    ''' lines it reads exactly what Erwerber_einlesen_11 reads. Source is joined directly to the
    ''' file name, so it must already end with a path separator.
    ''' </summary>
    Public Sub Erwerber_einlesen_12(ByVal Source As String)
        Dim Textdatei As StreamReader = Nothing
        If File.Exists(Source & "Persdaten.txt") = True Then
            Try
                Textdatei = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                Start.int_gesperrteDS = 0 'gibt es bei mehreren DB häufg - vermutlich gibt es sortieren, dabei wird sopu'ter doppelt genamnnt erwerber()
                ' belegtDaten counts occupied slots only, while maxDimDaten holds the highest
                ' index. For a first line of 49 the loop reads 50 records, indices 0 to 49. The
                ' first line is converted implicitly, so non-numeric text there throws and starts
                ' the fallback.
                Start.DSA.belegtDaten = 0
                Start.DSA.maxDimDaten = Textdatei.ReadLine
                ' ReDim Preserve keeps existing elements, so any field this reader does not assign
                ' keeps the value the element held before loading. Sportwerte and Bestellungen get
                ' the same bound so that one index addresses the same person in all three arrays.
                ReDim Preserve Start.Erwerber(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Sportwerte(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Bestellungen(Start.DSA.maxDimDaten)

                ' Every record must supply its lines in exactly this order. One missing or extra
                ' line shifts all later fields and usually ends in a failed conversion further
                ' down.
                For i As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(i)
                        .intDSNr = Textdatei.ReadLine
                        Start.Erwerber(i).Nachname = Textdatei.ReadLine
                        ' A Nachname of "|" marks an unused slot that is still read in full but
                        ' not counted. An empty Nachname is counted, since it differs from "|",
                        ' and gets Erwerber_Default_setzen before its remaining fields are read.
                        If .Nachname <> "|" Then Start.DSA.belegtDaten += 1
                        If .Nachname = "" Then Erwerber_Default_setzen(i)
                        .Vorname = Textdatei.ReadLine
                        .Sparte = Textdatei.ReadLine
                        ' An empty Sparte or Gruppe1 is replaced with a fixed label, so the stored
                        ' record never holds an empty value in these two fields.
                        If .Sparte = "" Then .Sparte = "Ohne Zuordnung"
                        .Ort = Textdatei.ReadLine
                        .Weg = Textdatei.ReadLine
                        .EMail = Textdatei.ReadLine
                        .Telefon = Textdatei.ReadLine
                        .Land = Textdatei.ReadLine
                        .Bemerkung = Textdatei.ReadLine
                        .Titel = Textdatei.ReadLine
                        .PKintern = Textdatei.ReadLine
                        .UrkNr = Textdatei.ReadLine
                        .letzteUrkNr = Textdatei.ReadLine
                        .letzteUrkunde = Textdatei.ReadLine
                        Start.Erwerber(i).AK = Textdatei.ReadLine
                        .BehinderungsKlasse = Textdatei.ReadLine
                        .Schwimmnachweis_Art = Textdatei.ReadLine
                        .Gruppe1 = Textdatei.ReadLine
                        If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"
                        .Prüfer_für_Unterschrift = Textdatei.ReadLine
                        .Bemerkung_intern = Textdatei.ReadLine
                        .Gruppe2 = Textdatei.ReadLine
                        .Klasse = Textdatei.ReadLine

                        ' From here the lines pass through CInt, CByte, CBool and CDate, which
                        ' throw on text they cannot convert. CByte also throws for values outside
                        ' 0 to 255, so a stored 300 in any byte field sends the whole load into
                        ' the Catch branch.
                        .intAlter = CInt(Textdatei.ReadLine)
                        .intLetzteUrkundeJahr = CInt(Textdatei.ReadLine)
                        .intSchwimmnachweis_bis = CInt(Textdatei.ReadLine)
                        .intID_DOSB = CInt(Textdatei.ReadLine)
                        .strID_DOSB = Textdatei.ReadLine
                        .byBJS_Urkunde = CInt(Textdatei.ReadLine)
                        .byBJS_BehKl = CInt(Textdatei.ReadLine)
                        .intDSfremd = CInt(Textdatei.ReadLine)
                        .intStNr = CInt(Textdatei.ReadLine)

                        .byGeschlecht = CByte(Textdatei.ReadLine)
                        .byAK = CByte(Textdatei.ReadLine)
                        .byBehinderungProzent = CByte(Textdatei.ReadLine) 'nicht weiter nutzen_meinung erst >=10 ist offizielle Behinderung
                        .byDSAsErw = CByte(Textdatei.ReadLine)
                        .byDSAsJug = CByte(Textdatei.ReadLine)
                        .byDSAgesperrt = CByte(Textdatei.ReadLine)
                        .byBJSgesperrt = CByte(Textdatei.ReadLine)
                        .byMKgesperrt = CByte(Textdatei.ReadLine)
                        ' Picks which of the three stored lock values becomes the active
                        ' byGesperrt. DSA mode wins over BJS, and BJS wins over MK. With no mode
                        ' flag set, byGesperrt is not assigned and keeps its earlier value.
                        ' Example: with DSA and BJS both True, byDSAgesperrt 0 and byBJSgesperrt
                        ' 1, byGesperrt becomes 0.
                        If Start.DSA.flag_DSA_Modus = True Then
                            .byGesperrt = .byDSAgesperrt
                        ElseIf Start.DSA.flag_BJS_Modus = True Then
                            .byGesperrt = .byBJSgesperrt
                        ElseIf Start.DSA.flag_MK_Modus = True Then
                            .byGesperrt = .byMKgesperrt
                        End If
                        .byBehindert = CByte(Textdatei.ReadLine)
                        ' This method only ever sets the flag and never clears it. It stays True
                        ' after the first record with byBehindert above 0, and a True value set
                        ' before the call is kept as well.
                        If .byBehindert > 0 Then Start.flag_Behinderte_im_Programm = True

                        .byUrkunde = CByte(Textdatei.ReadLine)
                        .byDSA_Bronze = CByte(Textdatei.ReadLine)
                        .byDSA_Silber = CByte(Textdatei.ReadLine)
                        .byDSA_Gold = CByte(Textdatei.ReadLine)
                        .bySchwimmnachweisOK = CByte(Textdatei.ReadLine)
                        .byFamilie = CByte(Textdatei.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(Textdatei.ReadLine)
                        .byKeineAbzeichen = CByte(Textdatei.ReadLine)
                        .byGeneration = CByte(Textdatei.ReadLine)
                        ' intRiege is read through CByte, so a Riege number above 255 throws here
                        ' and triggers the fallback.
                        .intRiege = CByte(Textdatei.ReadLine)
                        .byaktiv = CByte(Textdatei.ReadLine)

                        .Flag_DS_gelöscht = CBool(Textdatei.ReadLine)
                        .flag_Datenweitergabesperre = CBool(Textdatei.ReadLine)
                        .flag_fürAlles = CBool(Textdatei.ReadLine)
                        .flag_Gast = CBool(Textdatei.ReadLine)
                        .flag_Familienvertreter = CBool(Textdatei.ReadLine)
                        .flag_verbessern = CBool(Textdatei.ReadLine)
                        .flag_bezahlt = CBool(Textdatei.ReadLine)
                        .flag_beh_EndoPass = CBool(Textdatei.ReadLine)
                        .flag_beh_Gutachten = CBool(Textdatei.ReadLine)
                        .flag_StartNr_Gedruckt = CBool(Textdatei.ReadLine)
                        .flag_Fotosperre = CBool(Textdatei.ReadLine)
                        ' These two flags are the only lines format 12 reads beyond format 11. In
                        ' a format 11 file the line at this position holds the birth date, and
                        ' CBool on that date text throws, which starts the fallback.
                        .flag_Funktionäre_Urkunde_kostenfrei = CBool(Textdatei.ReadLine)
                        .flag_Funktionäre_Abzeichen_kostenfrei = CBool(Textdatei.ReadLine)

                        .dtGeburt = CDate(Textdatei.ReadLine)
                        .dtLaufzettelgedruckt = CDate(Textdatei.ReadLine)
                        .dtPrüfkartegedruckt = CDate(Textdatei.ReadLine)
                        .dtUrkundegedruckt = CDate(Textdatei.ReadLine)
                        Start.Erwerber(i).dtSchwimmnachweis_am = CDate(Textdatei.ReadLine)
                        Start.Erwerber(i).dtUrkundendatei_geschrieben = CDate(Textdatei.ReadLine)
                        .Nutzer = Textdatei.ReadLine
                        .dtÄnderung = CDate(Textdatei.ReadLine)
                        ' Consumes the closing line of each record without using its content, so
                        ' the next record starts at its intDSNr line.
                        Textdatei.ReadLine()
                    End With
                Next

                Textdatei.Close()

            Catch ex As Exception
                ' The reader is closed before the fallback call so it is not held open while the
                ' file is read again. Finally closes it a second time, which a StreamReader
                ' tolerates.
                If Textdatei IsNot Nothing Then Textdatei.Close()
                ' Any exception from opening, resizing or converting lands here. Records already
                ' read before the failure are still in the arrays when the fallback starts.
                Start.Einstellungen.intVersionErwerber = 11
                Erwerber_einlesen(Source)

            Finally
                If Textdatei IsNot Nothing Then Textdatei.Close()
            End Try
        Else
            ' With no file, both counters are zeroed but the arrays are not resized, so they keep
            ' their previous length and contents.
            Start.DSA.belegtDaten = 0
            Start.DSA.maxDimDaten = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads the format without the two Funktionäre kostenfrei flags. Those fields are never
    ''' assigned here, so each element keeps whatever value it held before the resize.
    ''' </summary>
    Public Sub Erwerber_einlesen_11(ByVal Source As String)
        Dim Textdatei As StreamReader = Nothing
        If File.Exists(Source & "Persdaten.txt") = True Then
            Try
                Textdatei = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                Start.int_gesperrteDS = 0 'gibt es bei mehreren DB häufg - vermutlich gibt es sortieren, dabei wird sopu'ter doppelt genamnnt erwerber()
                Start.DSA.belegtDaten = 0
                ' Header handling and resizing match the format 12 reader. When a field shared by
                ' both formats changes position, both readers have to change in the same way.
                Start.DSA.maxDimDaten = Textdatei.ReadLine
                ReDim Preserve Start.Erwerber(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Sportwerte(Start.DSA.maxDimDaten)
                ReDim Preserve Start.Bestellungen(Start.DSA.maxDimDaten)

                For i As Integer = 0 To Start.DSA.maxDimDaten
                    With Start.Erwerber(i)
                        .intDSNr = Textdatei.ReadLine
                        Start.Erwerber(i).Nachname = Textdatei.ReadLine
                        ' The same slot rules as in format 12 apply, so belegtDaten counts an
                        ' empty Nachname and skips only "|".
                        If .Nachname <> "|" Then Start.DSA.belegtDaten += 1
                        If .Nachname = "" Then Erwerber_Default_setzen(i)
                        .Vorname = Textdatei.ReadLine
                        .Sparte = Textdatei.ReadLine
                        If .Sparte = "" Then .Sparte = "Ohne Zuordnung"
                        .Ort = Textdatei.ReadLine
                        .Weg = Textdatei.ReadLine
                        .EMail = Textdatei.ReadLine
                        .Telefon = Textdatei.ReadLine
                        .Land = Textdatei.ReadLine
                        .Bemerkung = Textdatei.ReadLine
                        .Titel = Textdatei.ReadLine
                        .PKintern = Textdatei.ReadLine
                        .UrkNr = Textdatei.ReadLine
                        .letzteUrkNr = Textdatei.ReadLine
                        .letzteUrkunde = Textdatei.ReadLine
                        Start.Erwerber(i).AK = Textdatei.ReadLine
                        .BehinderungsKlasse = Textdatei.ReadLine
                        .Schwimmnachweis_Art = Textdatei.ReadLine
                        .Gruppe1 = Textdatei.ReadLine
                        If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"
                        .Prüfer_für_Unterschrift = Textdatei.ReadLine
                        .Bemerkung_intern = Textdatei.ReadLine
                        .Gruppe2 = Textdatei.ReadLine
                        .Klasse = Textdatei.ReadLine

                        .intAlter = CInt(Textdatei.ReadLine)
                        .intLetzteUrkundeJahr = CInt(Textdatei.ReadLine)
                        .intSchwimmnachweis_bis = CInt(Textdatei.ReadLine)
                        .intID_DOSB = CInt(Textdatei.ReadLine)
                        .strID_DOSB = Textdatei.ReadLine
                        .byBJS_Urkunde = CInt(Textdatei.ReadLine)
                        .byBJS_BehKl = CInt(Textdatei.ReadLine)
                        .intDSfremd = CInt(Textdatei.ReadLine)
                        .intStNr = CInt(Textdatei.ReadLine)

                        .byGeschlecht = CByte(Textdatei.ReadLine)
                        .byAK = CByte(Textdatei.ReadLine)
                        .byBehinderungProzent = CByte(Textdatei.ReadLine) 'nicht weiter nutzen_meinung erst >=10 ist offizielle Behinderung
                        .byDSAsErw = CByte(Textdatei.ReadLine)
                        .byDSAsJug = CByte(Textdatei.ReadLine)
                        .byDSAgesperrt = CByte(Textdatei.ReadLine)
                        .byBJSgesperrt = CByte(Textdatei.ReadLine)
                        .byMKgesperrt = CByte(Textdatei.ReadLine)
                        ' The lock selection follows the same precedence as in format 12, so a
                        ' record loaded in either format ends up with the same active byGesperrt.
                        If Start.DSA.flag_DSA_Modus = True Then
                            .byGesperrt = .byDSAgesperrt
                        ElseIf Start.DSA.flag_BJS_Modus = True Then
                            .byGesperrt = .byBJSgesperrt
                        ElseIf Start.DSA.flag_MK_Modus = True Then
                            .byGesperrt = .byMKgesperrt
                        End If
                        .byBehindert = CByte(Textdatei.ReadLine)
                        If .byBehindert > 0 Then Start.flag_Behinderte_im_Programm = True

                        .byUrkunde = CByte(Textdatei.ReadLine)
                        .byDSA_Bronze = CByte(Textdatei.ReadLine)
                        .byDSA_Silber = CByte(Textdatei.ReadLine)
                        .byDSA_Gold = CByte(Textdatei.ReadLine)
                        .bySchwimmnachweisOK = CByte(Textdatei.ReadLine)
                        .byFamilie = CByte(Textdatei.ReadLine)
                        .byVorhandenes_Abzeichen = CByte(Textdatei.ReadLine)
                        .byKeineAbzeichen = CByte(Textdatei.ReadLine)
                        .byGeneration = CByte(Textdatei.ReadLine)
                        .intRiege = CByte(Textdatei.ReadLine)
                        .byaktiv = CByte(Textdatei.ReadLine)

                        .Flag_DS_gelöscht = CBool(Textdatei.ReadLine)
                        .flag_Datenweitergabesperre = CBool(Textdatei.ReadLine)
                        .flag_fürAlles = CBool(Textdatei.ReadLine)
                        .flag_Gast = CBool(Textdatei.ReadLine)
                        .flag_Familienvertreter = CBool(Textdatei.ReadLine)
                        .flag_verbessern = CBool(Textdatei.ReadLine)
                        .flag_bezahlt = CBool(Textdatei.ReadLine)
                        .flag_beh_EndoPass = CBool(Textdatei.ReadLine)
                        .flag_beh_Gutachten = CBool(Textdatei.ReadLine)
                        .flag_StartNr_Gedruckt = CBool(Textdatei.ReadLine)
                        ' In this format flag_Fotosperre is the last boolean, so the following
                        ' line is read as the birth date.
                        .flag_Fotosperre = CBool(Textdatei.ReadLine)

                        .dtGeburt = CDate(Textdatei.ReadLine)
                        .dtLaufzettelgedruckt = CDate(Textdatei.ReadLine)
                        .dtPrüfkartegedruckt = CDate(Textdatei.ReadLine)
                        .dtUrkundegedruckt = CDate(Textdatei.ReadLine)
                        Start.Erwerber(i).dtSchwimmnachweis_am = CDate(Textdatei.ReadLine)
                        Start.Erwerber(i).dtUrkundendatei_geschrieben = CDate(Textdatei.ReadLine)
                        .Nutzer = Textdatei.ReadLine
                        .dtÄnderung = CDate(Textdatei.ReadLine)
                        ' Discards the closing line of each record, exactly as the format 12
                        ' reader does.
                        Textdatei.ReadLine()
                    End With
                Next

                Textdatei.Close()

            Catch ex As Exception
                If Textdatei IsNot Nothing Then Textdatei.Close()
                ' A failure here sets format 10 and calls Erwerber_einlesen, continuing the chain
                ' from 12 to 11 to 10.
                Start.Einstellungen.intVersionErwerber = 10
                Erwerber_einlesen(Source)

            Finally
                If Textdatei IsNot Nothing Then Textdatei.Close()
            End Try
        Else
            Start.DSA.belegtDaten = 0
            Start.DSA.maxDimDaten = 0
        End If
    End Sub


    Public Sub Erwerber_einlesen_spezial(ByVal Source As String)

    End Sub

#End Region

End Class
