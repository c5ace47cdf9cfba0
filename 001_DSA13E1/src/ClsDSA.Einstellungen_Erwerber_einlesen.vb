Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class ClsDSA

#Region "Laden und Speichern DSA-Einstellungen"

    Sub DSAEinstellungen_einlesen()
        If File.Exists(ProgVariablen.PfadDaten & "DSAEinstellungen.txt") Then
            Dim FS = New FileStream(ProgVariablen.PfadDaten & "DSAEinstellungen.txt", FileMode.Open, FileAccess.Read)
            Dim BF = New BinaryFormatter With {.Binder = New ClsDatensicherung_Binder}

            Try
                ' If deserialization throws, the Catch only beeps: DSA keeps whatever it held
                ' before, and the two defaults below are still applied to that object.
                DSA = CType(BF.Deserialize(FS), DSA1)
            Catch ex As Exception
                Beep()
            Finally
                FS.Close()
            End Try

            'nach Update
            If DSA.Fam_Alter_Generation_Kind = Nothing Then
                ' A field missing from an older settings file deserializes to its default value,
                ' which compares equal to Nothing, so it receives 99 here; a stored default value
                ' is replaced the same way.
                DSA.Fam_Alter_Generation_Kind = 99
            End If
            If DSA.Fam_Anzahl_Urkunden = Nothing Then
                ' Same rule as above: a default-valued Fam_Anzahl_Urkunden is set to 3 after every
                ' load from an existing file.
                DSA.Fam_Anzahl_Urkunden = 3
            End If
            FS.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the whole DSA object with a BinaryFormatter to the file that
    ''' DSAEinstellungen_einlesen reads, so both sides depend on the same serialized type; the
    ''' binder is only set on the reading side.
    ''' </summary>
    Sub DSAEinstellungen_speichern()

        Dim FS = New FileStream(ProgVariablen.PfadDaten & "DSAEinstellungen.txt", FileMode.OpenOrCreate, FileAccess.Write)
        Dim BF = New BinaryFormatter

        ' An exception thrown by Serialize is not caught here and reaches the caller.
        BF.Serialize(FS, DSA)
        FS.Close()


    End Sub


#End Region

#Region "Laden und Speichern PLUS-Einstellungen"
    ''' <summary>
    ''' Stores the PLUS object in PLUS_Einstellungen.txt in the same way that
    ''' DSAEinstellungen_speichern stores DSA.
    ''' </summary>
    Sub PLUS_Einstellungen_speichern()

        Dim FS = New FileStream(ProgVariablen.PfadDaten & "PLUS_Einstellungen.txt", FileMode.OpenOrCreate, FileAccess.Write)
        Dim BF = New BinaryFormatter

        BF.Serialize(FS, PLUS)
        FS.Close()


    End Sub

    ''' <summary>
    ''' Loads PLUS from PLUS_Einstellungen.txt with a plain BinaryFormatter that has no custom
    ''' binder; when the file does not exist, PLUS is reset to a first-order state instead.
    ''' </summary>
    Sub PLUS_Einstellungen_einlesen()
        If File.Exists(ProgVariablen.PfadDaten & "PLUS_Einstellungen.txt") Then
            Dim FS = New FileStream(ProgVariablen.PfadDaten & "PLUS_Einstellungen.txt", FileMode.Open, FileAccess.Read)
            Dim BF = New BinaryFormatter
            Try
                ' On a failed read PLUS keeps its previous values; the reset in the Else branch
                ' runs only when the file is missing, not when it is unreadable.
                PLUS = CType(BF.Deserialize(FS), PLUS1)
            Catch ex As Exception
                Beep()
            Finally
                FS.Close()
            End Try

        Else
            ' The missing-file state has zero organisations counted and ordered, a first order
            ' pending, the PLUS version switched off and both dates cleared.
            PLUS.PLUS_Anzahl_Org = 0
            PLUS.PLUS_bestellt_Anzahl_Org = 0
            PLUS.PLUS_Erstbestellung = True
            PLUS.PLUS_Version = False
            ' Assigning Nothing to a Date field sets it to the type's default value.
            PLUS.dt_PLUS_Ablaufdatum = Nothing
            PLUS.dt_PLUS_bestellt = Nothing

        End If
    End Sub
#End Region

#Region "Abnahmeorte einlesen"

    ''' <summary>
    ''' Fills Abnahmeorte with one entry per line of Abnahmeorte.txt, read in the platform default
    ''' encoding, and leaves maxAbnahmeorte as the index of the last entry filled.
    ''' </summary>
    Public Sub AbnahmeOrte_einlesen()

        ' -1 means "no entries" and remains so when the file is missing or empty. Example: a file
        ' with three lines raises the counter to 0, 1 and 2, so entries 0 to 2 are set and
        ' maxAbnahmeorte ends at 2.
        maxAbnahmeorte = -1

        If File.Exists(ProgVariablen.PfadDaten & "Abnahmeorte.txt") Then
            Dim sr As StreamReader = Nothing

            Try
                sr = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten & "Abnahmeorte.txt", System.Text.Encoding.Default)
                With sr
                    Do Until .EndOfStream()

                        maxAbnahmeorte += 1

                        ' Abnahmeorte is not resized here, so its existing length must cover every
                        ' line; an index beyond it throws and ends up in the Catch.
                        Abnahmeorte(maxAbnahmeorte) = (.ReadLine)
                    Loop
                    .Close()
                End With

            Catch ex As Exception
                ' The message shows the exception text followed by its stack trace, which goes to
                ' the user in a critical message box.
                Dim msg As String = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace


                Beep()
                MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler in Abnahmeorte einlesen...")


            Finally
                ' The Finally closes the reader on every path; lines read before an error remain
                ' in Abnahmeorte, and maxAbnahmeorte counts them.
                If sr IsNot Nothing Then sr.Close()
            End Try
        End If

    End Sub


#End Region

#Region "Erwerberdaten einlesen"

    ''' <summary>
    ''' Loads all Erwerber records from Persdaten.txt below source. A missing file is a serious
    ''' error, except on a first installation, where it simply means an empty data set. An existing
    ''' file is read by the reader that matches Einstellungen.intVersionErwerber. Readers for
    ''' versions 0 to 12 are followed by Erwerber_speichern and then a recursive call, so older
    ''' files are read, written and read again.
    ''' </summary>
    Public Sub Erwerber_einlesen(source As String)
        ' Because VB's And evaluates both operands, File.Exists is checked once here and again in
        ' the ElseIf; this branch applies only when the file is missing outside a first
        ' installation.
        If File.Exists(source & "Persdaten.txt") = False And flag_erstInstallation = False Then
            'Nothing in Ram if no sourcefile
            MsgBox("Die Erwerberdaten können nicht gefunden werden." & lf2 &
                   "Dies ist ein schwerer Fehler und weist auf einen Datenverlust hin." & lf2 &
                   "Das Programm schaltet später in die Datenwiederherstellung", MsgBoxStyle.Critical, strPI)
            ' The flag marks the loaded data as unusable, and the main menu is shown with the
            ' restore group visible so that the user can start data recovery.
            flag_schwerer_Datenfehler = True
            frm_Hauptmenü.Show()
            frm_Hauptmenü.Grp_Restaurieren.Visible = True

        ElseIf File.Exists(source & "Persdaten.txt") = False Then
            'Nothing in Ram if no sourcefile
            DSA.belegtDaten = 0
            ' First installation without a data file: zero occupied records and a highest index of
            ' zero.
            DSA.maxDimDaten = 0
        Else
            ' Reset before reading; the version reader sets the flag again as soon as any record
            ' has byBehindert greater than 0.
            flag_Behinderte_im_Programm = False  'Anfangsbedingung

            Select Case Einstellungen.intVersionErwerber
                Case 0
                    Erwerber_einlesen_0(source)
                    ' After an older reader has filled the arrays, Erwerber_speichern writes them
                    ' out, and the recursive call reads the data again under whatever value
                    ' intVersionErwerber holds at that point. Every case from 0 to 12 follows this
                    ' same pattern.
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 1
                    Erwerber_einlesen_1(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 2
                    Erwerber_einlesen_2(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 3
                    Erwerber_einlesen_3(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 4
                    Erwerber_einlesen_4(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 5
                    Erwerber_einlesen_5(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 6
                    Erwerber_einlesen_6(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 7
                    Erwerber_einlesen_7(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 8
                    Erwerber_einlesen_8(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 9
                    Erwerber_einlesen_9(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 10
                    Erwerber_einlesen_10(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 11
                    Erwerber_einlesen_11(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 12
                    Erwerber_einlesen_12(source)
                    Erwerber_speichern(source)
                    Erwerber_einlesen(source)
                Case 13
                    ' Version 13 is read directly, with no save and no recursion.
                    Erwerber_einlesen_13(source)

                Case Else
                    ' Any other version number is treated as a damaged person file, and the user
                    ' is told to restore the data.
                    Beep()
                    MsgBox("Es ist ein Problem aufgetaucht" & lf2 &
                           "Die Datei mit den Personendaten ist anscheinend beschädigt" & lf2 &
                           "Bitte versuchen Sie eine Datenwiederherstellung.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, strPI)
                    flag_schwerer_Datenfehler = True
                    ' Leaving here skips the status-bar update below.
                    Exit Sub

            End Select

            ' This line runs at each level of the recursion once its Select has finished, and each
            ' time it shows the current DSA.belegtDaten.
            frm_Hauptmenü.ToolStripStatusDS.Text = ("Datensätze: " + CStr(DSA.belegtDaten))
        End If
    End Sub


    ''' <summary>
    ''' Reads the version-10 layout. The first line holds the highest array index; then come
    ''' maxDimDaten + 1 records, each a fixed run of lines in the order below. Any exception
    ''' switches the version to 9 and reruns the dispatcher, which falls back to the older reader.
    ''' </summary>
    Public Sub Erwerber_einlesen_10(Source As String)

        If File.Exists(Source & "Persdaten.txt") Then
            Dim sr As StreamReader = Nothing
            Try
                sr = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt")
                int_gesperrteDS = 0
                DSA.belegtDaten = 0
                ' The header is a highest index, not a count, and is converted implicitly.
                ' Example: a header of "4" resizes each of the three arrays to indices 0 to 4, and
                ' the loop then reads five records.
                DSA.maxDimDaten = sr.ReadLine
                ' ReDim Preserve keeps existing elements up to the new bound, and Erwerber,
                ' Sportwerte and Bestellungen stay parallel by index.
                ReDim Preserve Erwerber(DSA.maxDimDaten)
                ReDim Preserve Sportwerte(DSA.maxDimDaten)
                ReDim Preserve Bestellungen(DSA.maxDimDaten)


                With sr
                    For X = 0 To DSA.maxDimDaten
                        With Erwerber(X)
                            ' Text that cannot be converted where CInt, CByte, CBool or CDate
                            ' expects a value throws, and the whole read then goes to the Catch
                            ' fallback.
                            .intDSNr = CInt(sr.ReadLine)
                            Erwerber(X).Nachname = sr.ReadLine

                            ' "|" marks an unused slot, and every other Nachname counts as
                            ' occupied, including an empty one. Example: the names "A", "|" and ""
                            ' give belegtDaten = 2.
                            If Erwerber(X).Nachname <> "|" Then
                                DSA.belegtDaten += 1
                            End If
                            If Erwerber(X).Nachname = "" Then
                                ' Erwerber_Default_setzen runs before the rest of the record is
                                ' read, so the fields read after this line still take their values
                                ' from the file.
                                Erwerber_Default_setzen(X)
                            End If

                            .Vorname = sr.ReadLine
                            Erwerber(X).Sparte = sr.ReadLine
                            ' An empty Sparte is stored as "Ohne Zuordnung", so Sparte is never
                            ' empty after loading.
                            If Erwerber(X).Sparte = "" Then Erwerber(X).Sparte = "Ohne Zuordnung"

                            .Ort = sr.ReadLine
                            .Weg = sr.ReadLine
                            .EMail = sr.ReadLine

                            .Telefon = sr.ReadLine
                            .Land = sr.ReadLine


                            .Bemerkung = sr.ReadLine
                            .Titel = sr.ReadLine
                            .PKintern = sr.ReadLine
                            .UrkNr = sr.ReadLine
                            .letzteUrkNr = sr.ReadLine
                            .letzteUrkunde = sr.ReadLine
                            Erwerber(X).AK = sr.ReadLine
                            .BehinderungsKlasse = sr.ReadLine
                            .Schwimmnachweis_Art = sr.ReadLine
                            ' bis ab Version 9.0
                            .Gruppe1 = sr.ReadLine

                            ' The same rule applies to Gruppe1: an empty value becomes "Ohne
                            ' Gruppe".
                            If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"

                            .Prüfer_für_Unterschrift = sr.ReadLine
                            .Bemerkung_intern = sr.ReadLine
                            ' ab Version 9.0
                            .Gruppe2 = sr.ReadLine


                            .Klasse = sr.ReadLine
                            ' bis ab Version 9.0
                            .intAlter = CInt(sr.ReadLine)
                            .intLetzteUrkundeJahr = CInt(sr.ReadLine)

                            ' bis ab Version 11.0
                            .intSchwimmnachweis_bis = CInt(sr.ReadLine)
                            .intID_DOSB = CInt(sr.ReadLine)

                            .byBJS_Urkunde = CInt(sr.ReadLine)
                            .byBJS_BehKl = CInt(sr.ReadLine)

                            .intDSfremd = CInt(sr.ReadLine)
                            .intStNr = CInt(sr.ReadLine)
                            .byGeschlecht = CByte(sr.ReadLine)
                            .byAK = CByte(sr.ReadLine)
                            .byBehinderungProzent = CByte(sr.ReadLine)
                            .byDSAsErw = CByte(sr.ReadLine)
                            .byDSAsJug = CByte(sr.ReadLine)
                            'ab Version 7.0
                            .byDSAgesperrt = CByte(sr.ReadLine)
                            'bis Version 10.0
                            .byBJSgesperrt = CByte(sr.ReadLine)
                            .byMKgesperrt = CByte(sr.ReadLine)


                            ' byGesperrt copies the lock byte of the active mode, checked in the
                            ' order DSA, then BJS, then MK; if none of the three mode flags is
                            ' set, it keeps the value already in the preserved array element.
                            If DSA.flag_DSA_Modus = True Then
                                .byGesperrt = .byDSAgesperrt
                            ElseIf DSA.flag_BJS_Modus = True Then
                                .byGesperrt = .byBJSgesperrt
                            ElseIf DSA.flag_MK_Modus = True Then
                                .byGesperrt = .byMKgesperrt
                            End If

                            .byBehindert = CByte(sr.ReadLine)
                            ' One record with byBehindert above zero is enough to set the
                            ' program-wide flag; the flag is never cleared inside the loop.
                            If .byBehindert > 0 Then flag_Behinderte_im_Programm = True

                            .byUrkunde = CByte(sr.ReadLine)
                            ' bis ab Version 9.0
                            .byDSA_Bronze = CByte(sr.ReadLine)
                            .byDSA_Silber = CByte(sr.ReadLine)
                            .byDSA_Gold = CByte(sr.ReadLine)
                            .bySchwimmnachweisOK = CByte(sr.ReadLine)

                            ' bis ab Version 10()
                            .byFamilie = CByte(sr.ReadLine)
                            .byVorhandenes_Abzeichen = CByte(sr.ReadLine)

                            'ab Version 11.81
                            .byKeineAbzeichen = CByte(sr.ReadLine)

                            ' bis ab Version 10()
                            .byGeneration = CByte(sr.ReadLine)

                            ' bis ab Version 9.0
                            .intRiege = CByte(sr.ReadLine)


                            .byaktiv = CByte(sr.ReadLine)
                            ' CBool accepts the text "True" or "False" as well as numeric strings,
                            ' where any nonzero value gives True.
                            .Flag_DS_gelöscht = CBool(sr.ReadLine)
                            .flag_Datenweitergabesperre = CBool(sr.ReadLine)
                            .flag_fürAlles = CBool(sr.ReadLine)
                            .flag_Gast = CBool(sr.ReadLine)
                            .flag_Familienvertreter = CBool(sr.ReadLine)
                            .flag_verbessern = CBool(sr.ReadLine)
                            .flag_bezahlt = CBool(sr.ReadLine)
                            .flag_beh_EndoPass = CBool(sr.ReadLine)
                            .flag_beh_Gutachten = CBool(sr.ReadLine)
                            .flag_StartNr_Gedruckt = CBool(sr.ReadLine)
                            ' bis ab Version 10()
                            .flag_Fotosperre = CBool(sr.ReadLine)

                            ' bis ab Version 8.0
                            .dtGeburt = CDate(sr.ReadLine)
                            .dtLaufzettelgedruckt = CDate(sr.ReadLine)
                            .dtPrüfkartegedruckt = CDate(sr.ReadLine)
                            .dtUrkundegedruckt = CDate(sr.ReadLine)
                            Erwerber(X).dtSchwimmnachweis_am = CDate(sr.ReadLine)
                            Erwerber(X).dtUrkundendatei_geschrieben = CDate(sr.ReadLine)

                            .Nutzer = sr.ReadLine
                            ' After dtÄnderung, one more line per record is read and discarded, so
                            ' the layout of every record has a fixed length.
                            .dtÄnderung = CDate(sr.ReadLine)

                            ' bis ab Version 8.0
                            sr.ReadLine()

                        End With
                    Next
                    ' The reader is closed here after a complete read; the Finally closes it again
                    ' on every path.
                    .Close()
                End With
            Catch
                ' Any exception, including one partway through the records, sets the version to 9
                ' and reruns the dispatcher from the start of the file. Arrays that were partly
                ' overwritten are then read again by that path.
                If sr IsNot Nothing Then sr.Close()
                Einstellungen.intVersionErwerber = 9
                Erwerber_einlesen(Source)

            Finally
                If sr IsNot Nothing Then sr.Close()
            End Try
        Else
            'Nothing in Ram if no sourcefile
            DSA.belegtDaten = 0
            DSA.maxDimDaten = 0
        End If
    End Sub


    ''' <summary>
    ''' Reads the current version-13 layout, explicitly in UTF-8. Compared with version 10, it adds
    ''' strID_DOSB after intID_DOSB and four Funktionäre flags after flag_Fotosperre. On any error
    ''' it falls back to version 12 through the dispatcher.
    ''' </summary>
    Public Sub Erwerber_einlesen_13(Source As String)

        If File.Exists(Source & "Persdaten.txt") Then
            Dim sr As StreamReader = Nothing
            Try
                sr = My.Computer.FileSystem.OpenTextFileReader(Source & "Persdaten.txt", System.Text.Encoding.UTF8)
                int_gesperrteDS = 0
                DSA.belegtDaten = 0
                ' As in version 10, this header is the highest index, and all three parallel
                ' arrays are resized to it.
                DSA.maxDimDaten = sr.ReadLine
                ReDim Preserve Erwerber(DSA.maxDimDaten)
                ReDim Preserve Sportwerte(DSA.maxDimDaten)
                ReDim Preserve Bestellungen(DSA.maxDimDaten)


                With sr
                    For X = 0 To DSA.maxDimDaten
                        With Erwerber(X)
                            .intDSNr = CInt(sr.ReadLine)
                            Erwerber(X).Nachname = sr.ReadLine

                            ' Same occupancy rule as in version 10: only "|" counts as an unused
                            ' slot.
                            If Erwerber(X).Nachname <> "|" Then
                                DSA.belegtDaten += 1
                            End If
                            If Erwerber(X).Nachname = "" Then
                                Erwerber_Default_setzen(X)
                            End If

                            .Vorname = sr.ReadLine
                            Erwerber(X).Sparte = sr.ReadLine
                            If Erwerber(X).Sparte = "" Then Erwerber(X).Sparte = "Ohne Zuordnung"

                            .Ort = sr.ReadLine
                            .Weg = sr.ReadLine
                            .EMail = sr.ReadLine

                            .Telefon = sr.ReadLine
                            .Land = sr.ReadLine


                            .Bemerkung = sr.ReadLine
                            .Titel = sr.ReadLine
                            .PKintern = sr.ReadLine
                            .UrkNr = sr.ReadLine
                            .letzteUrkNr = sr.ReadLine
                            .letzteUrkunde = sr.ReadLine
                            Erwerber(X).AK = sr.ReadLine
                            .BehinderungsKlasse = sr.ReadLine
                            .Schwimmnachweis_Art = sr.ReadLine
                            .Gruppe1 = sr.ReadLine

                            If .Gruppe1 = "" Then .Gruppe1 = "Ohne Gruppe"

                            .Prüfer_für_Unterschrift = sr.ReadLine
                            .Bemerkung_intern = sr.ReadLine
                            .Gruppe2 = sr.ReadLine
                            .Klasse = sr.ReadLine
                            .intAlter = CInt(sr.ReadLine)
                            .intLetzteUrkundeJahr = CInt(sr.ReadLine)

                            .intSchwimmnachweis_bis = CInt(sr.ReadLine)
                            Erwerber(X).intID_DOSB = CInt(sr.ReadLine)
                            .strID_DOSB = sr.ReadLine
                            ' A stored "0" means no string ID and is loaded as an empty string.
                            If .strID_DOSB = "0" Then .strID_DOSB = ""
                            .byBJS_Urkunde = CInt(sr.ReadLine)
                            .byBJS_BehKl = CInt(sr.ReadLine)

                            .intDSfremd = CInt(sr.ReadLine)
                            .intStNr = CInt(sr.ReadLine)
                            .byGeschlecht = CByte(sr.ReadLine)
                            .byAK = CByte(sr.ReadLine)
                            .byBehinderungProzent = CByte(sr.ReadLine)
                            Erwerber(X).byDSAsErw = CByte(sr.ReadLine)
                            Erwerber(X).byDSAsJug = CByte(sr.ReadLine)

                            .byDSAgesperrt = CByte(sr.ReadLine)
                            .byBJSgesperrt = CByte(sr.ReadLine)
                            .byMKgesperrt = CByte(sr.ReadLine)


                            ' The active mode selects which of the three lock bytes becomes
                            ' byGesperrt, in the same order as in version 10.
                            If DSA.flag_DSA_Modus = True Then
                                .byGesperrt = .byDSAgesperrt
                            ElseIf DSA.flag_BJS_Modus = True Then
                                .byGesperrt = .byBJSgesperrt
                            ElseIf DSA.flag_MK_Modus = True Then
                                .byGesperrt = .byMKgesperrt
                            End If

                            .byBehindert = CByte(sr.ReadLine)
                            If .byBehindert > 0 Then flag_Behinderte_im_Programm = True

                            .byUrkunde = CByte(sr.ReadLine)
                            .byDSA_Bronze = CByte(sr.ReadLine)
                            .byDSA_Silber = CByte(sr.ReadLine)
                            .byDSA_Gold = CByte(sr.ReadLine)
                            .bySchwimmnachweisOK = CByte(sr.ReadLine)
                            .byFamilie = CByte(sr.ReadLine)
                            .byVorhandenes_Abzeichen = CByte(sr.ReadLine)
                            .byKeineAbzeichen = CByte(sr.ReadLine)
                            .byGeneration = CByte(sr.ReadLine)
                            .intRiege = CByte(sr.ReadLine)

                            .byaktiv = CByte(sr.ReadLine)
                            .Flag_DS_gelöscht = CBool(sr.ReadLine)
                            .flag_Datenweitergabesperre = CBool(sr.ReadLine)
                            .flag_fürAlles = CBool(sr.ReadLine)
                            .flag_Gast = CBool(sr.ReadLine)
                            .flag_Familienvertreter = CBool(sr.ReadLine)
                            .flag_verbessern = CBool(sr.ReadLine)
                            .flag_bezahlt = CBool(sr.ReadLine)
                            .flag_beh_EndoPass = CBool(sr.ReadLine)
                            .flag_beh_Gutachten = CBool(sr.ReadLine)
                            .flag_StartNr_Gedruckt = CBool(sr.ReadLine)
                            .flag_Fotosperre = CBool(sr.ReadLine)
                            ' These four flags exist only in the version-13 layout; a version-10
                            ' file has no lines for them.
                            .flag_Funktionäre_Urkunde_kostenfrei = CBool(sr.ReadLine)
                            .flag_Funktionäre_Abzeichen_kostenfrei = CBool(sr.ReadLine)
                            .flag_Funktionäre_Urkunde_kostenfrei_KSB = CBool(sr.ReadLine)
                            .flag_Funktionäre_Abzeichen_kostenfrei_KSB = CBool(sr.ReadLine)

                            .dtGeburt = CDate(sr.ReadLine)
                            .dtLaufzettelgedruckt = CDate(sr.ReadLine)
                            .dtPrüfkartegedruckt = CDate(sr.ReadLine)
                            .dtUrkundegedruckt = CDate(sr.ReadLine)

                            Erwerber(X).dtSchwimmnachweis_am = CDate(sr.ReadLine)
                            Erwerber(X).dtUrkundendatei_geschrieben = CDate(sr.ReadLine)

                            .Nutzer = sr.ReadLine
                            ' As in version 10, one trailing line per record is read and discarded
                            ' after dtÄnderung.
                            .dtÄnderung = CDate(sr.ReadLine)

                            ' bis ab Version 8.0
                            sr.ReadLine()

                        End With
                    Next
                    .Close()
                End With
            Catch
                If sr IsNot Nothing Then sr.Close()
                ' On failure the version becomes 12 and the dispatcher reads the file again with
                ' Erwerber_einlesen_12, then saves it and recurses.
                Einstellungen.intVersionErwerber = 12
                Erwerber_einlesen(Source)

            Finally
                If sr IsNot Nothing Then sr.Close()
            End Try
        Else
            'Nothing in Ram if no sourcefile
            DSA.belegtDaten = 0
            DSA.maxDimDaten = 0
        End If
    End Sub

#End Region

End Class
