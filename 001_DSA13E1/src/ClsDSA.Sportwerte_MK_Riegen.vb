' Loads and saves each participant's multi-event (MK) results and squad (Riege) numbers as
' line-based text files, and fills or clears one participant's MK discipline slots. All methods
' work on shared class-level arrays. These are indexed by participant from 0 to DSA.maxDimDaten
' and, for disciplines, by slot from 1 to byAnzahl_MK. Sportwerte_MK_einlesen reads the older
' headerless layout, or hands a file whose first line is "Version1" to Sportwerte_MK_V1_einlesen;
' a successful legacy read is rewritten at once by Sportwerte_MK_speichern in the Version1 layout.
' Once a results file exists, the readers end with Riegen_einlesen, which picks its path from the
' same mode flags and MK name that Riegen_speichern uses. Readers and writer must keep the exact
' same line order, because every value is found only by its position.
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Math

Partial Public Class ClsDSA
#Region "Sportwerte MK einlesen"
    ''' <summary>
    ''' Reads the MK results for the MK name chosen in the list field, then saves them in the
    ''' current layout and loads the squads; Source is only the folder prefix the file name is
    ''' appended to.
    ''' </summary>
    Sub Sportwerte_MK_einlesen(ByVal Source As String)
        Dim eString As String
        Dim teilnehmer As Integer
        Dim i As Integer

        'Datei einlesen
        Source = Source & strMK_Bezeichnung_aus_Listfeld & ".txt"

        ' With no results file yet, Datei_MK_bilden creates one and the method returns without
        ' saving or reading squads.
        If IO.File.Exists(Source) = False Then
            Datei_MK_bilden(Source)
            Exit Sub
        End If

        If IO.File.Exists(Source) = True Then
            Dim objReader As System.IO.StreamReader
            frm_Dateneingabe.Cursor = Cursors.WaitCursor
            objReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Source)

                eString = objReader.ReadLine

                ' A "Version1" header means the newer layout; the V1 reader reads the squads
                ' itself, so this path neither saves nor calls Riegen_einlesen, while Finally
                ' still resets the cursor.
                If eString = "Version1" Then
                    objReader.Close()
                    Sportwerte_MK_V1_einlesen(Source)
                    Exit Sub
                End If

                ' In the legacy layout the first line is the examiner and there is no line for
                ' flag_DK_mit_AK_Faktoren, so that setting keeps its current value.
                DSA.Prüfer_MK = eString

                For teilnehmer = 0 To DSA.maxDimDaten
                    ' Separator line per participant, read only to stay in position.
                    eString = objReader.ReadLine
                    BJS_Laufzettel_gedruckt(teilnehmer) = objReader.ReadLine
                    BJS_Urkunde_gedruckt(teilnehmer) = objReader.ReadLine
                    int_BJS_PkteBronze(teilnehmer) = Val(objReader.ReadLine)
                    With Erwerber(teilnehmer)
                        ' A participant counts as active only with a bronze threshold above zero,
                        ' a real name (not "|") and no lock; e.g. bronze 0 leaves him inactive
                        ' whatever else is stored. VB's And evaluates all three tests.
                        If int_BJS_PkteBronze(teilnehmer) > 0 And .Nachname <> "|" And .byGesperrt = 0 Then
                            .byaktiv = 1
                        Else
                            .byaktiv = 0
                        End If
                    End With
                    int_BJS_PkteSilber(teilnehmer) = Val(objReader.ReadLine)
                    int_BJS_PkteGold(teilnehmer) = Val(objReader.ReadLine)
                    int_BJS_GesamtPunkte(teilnehmer) = Val(objReader.ReadLine)
                    byMKUrkunde(teilnehmer) = objReader.ReadLine
                    Erwerber(teilnehmer).byBJS_Urkunde = 0
                    ' The certificate level from the file is mirrored into the participant record.
                    Erwerber(teilnehmer).byBJS_Urkunde = byMKUrkunde(teilnehmer)

                    ' For 3-Kampf from 2018 on the slot count is forced to 7 before the discipline
                    ' block is read, so the read count matches what the writer uses.
                    If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") And DSA.akt_Jahr >= 2018 Then byAnzahl_MK = 7


                    For i = 1 To byAnzahl_MK
                        strDisziplinMK(i, teilnehmer) = objReader.ReadLine
                        intDisziplinMK(i, teilnehmer) = objReader.ReadLine
                        strWerteMK(i, teilnehmer) = objReader.ReadLine
                        intPunkteMK(i, teilnehmer) = objReader.ReadLine
                        ' The group line exists only for years after 2017, in reader and writer
                        ' alike; reading a file under an akt_Jahr on the other side of that
                        ' boundary shifts every following line.
                        If DSA.akt_Jahr > 2017 Then byGruppeMK(i, teilnehmer) = objReader.ReadLine

                    Next i
                Next teilnehmer
                objReader.Close()
            Catch ex As Exception
                Dim errorText As String
                errorText = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
                Beep()
                MsgBox(errorText, MsgBoxStyle.Critical, "Fehler...")
                ' nicht speichern, sonst ginge der ungelesene Rest der Datei verloren; die Riegen trotzdem lesen
                Riegen_einlesen()
                Exit Sub
            Finally
                If objReader IsNot Nothing Then objReader.Close()
                frm_Dateneingabe.Cursor = Cursors.Default
            End Try
        End If
        ' Reached only after a clean legacy read, so the file is rewritten in the Version1 layout.
        Sportwerte_MK_speichern()
        Riegen_einlesen()
    End Sub


    ''' <summary>
    ''' Reads the Version1 layout, which adds a header and the DK-factor flag before the examiner;
    ''' it also normalises discipline numbers for external MK files and never saves.
    ''' </summary>
    Sub Sportwerte_MK_V1_einlesen(ByVal Source As String)
        Dim eString As String
        Dim teilnehmer As Integer
        Dim i As Integer

        If IO.File.Exists(Source) = False Then
            Datei_MK_bilden(Source)
            Exit Sub
        End If

        If IO.File.Exists(Source) = True Then
            Dim objReader As System.IO.StreamReader
            frm_Dateneingabe.Cursor = Cursors.WaitCursor
            objReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Source)

                With objReader

                    ' The "Version1" header, discarded.
                    eString = objReader.ReadLine

                    Einstellungen.flag_DK_mit_AK_Faktoren = objReader.ReadLine

                    DSA.Prüfer_MK = objReader.ReadLine

                    For teilnehmer = 0 To DSA.maxDimDaten
                        eString = objReader.ReadLine
                        BJS_Laufzettel_gedruckt(teilnehmer) = objReader.ReadLine
                        BJS_Urkunde_gedruckt(teilnehmer) = objReader.ReadLine
                        int_BJS_PkteBronze(teilnehmer) = Val(objReader.ReadLine)
                        With Erwerber(teilnehmer)
                            ' Cleared first so that only participants passing the test below
                            ' become active.
                            Erwerber(teilnehmer).byaktiv = 0

                            If int_BJS_PkteBronze(teilnehmer) > 0 And .Nachname <> "|" And .byGesperrt = 0 Then
                                ' Outside a Sportivationstag, participants with byBehindert set
                                ' stay inactive even when all other conditions hold.
                                If Not flag_Sportivationstag Then
                                    If .byBehindert = 0 Then .byaktiv = 1
                                Else
                                    .byaktiv = 1
                                End If
                            End If
                        End With
                        int_BJS_PkteSilber(teilnehmer) = Val(objReader.ReadLine)
                        int_BJS_PkteGold(teilnehmer) = Val(objReader.ReadLine)
                        int_BJS_GesamtPunkte(teilnehmer) = Val(objReader.ReadLine)
                        byMKUrkunde(teilnehmer) = objReader.ReadLine
                        Erwerber(teilnehmer).byBJS_Urkunde = 0
                        Erwerber(teilnehmer).byBJS_Urkunde = byMKUrkunde(teilnehmer)

                        If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") And DSA.akt_Jahr >= 2018 Then byAnzahl_MK = 7

                        For i = 1 To byAnzahl_MK
                            strDisziplinMK(i, teilnehmer) = objReader.ReadLine
                            intDisziplinMK(i, teilnehmer) = objReader.ReadLine
                            ' For external MK files the stored discipline number is replaced by
                            ' the number fixed for that name, e.g. "Laufen 100m" stored with any
                            ' other number becomes 303; names not listed keep their stored number.
                            If flag_externer_MK Then
                                If strDisziplinMK(i, teilnehmer) = "Laufen 50m" And intDisziplinMK(i, teilnehmer) <> 302 Then
                                    intDisziplinMK(i, teilnehmer) = 302
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Laufen 100m" And intDisziplinMK(i, teilnehmer) <> 303 Then
                                    intDisziplinMK(i, teilnehmer) = 303
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Laufen 75m" And intDisziplinMK(i, teilnehmer) <> 1015 Then
                                    intDisziplinMK(i, teilnehmer) = 1015
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Kugelstoss 3kg" And intDisziplinMK(i, teilnehmer) <> 201 Then
                                    intDisziplinMK(i, teilnehmer) = 201
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Kugelstoss 4kg" And intDisziplinMK(i, teilnehmer) <> 202 Then
                                    intDisziplinMK(i, teilnehmer) = 202
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Kugelstoss 5kg" And intDisziplinMK(i, teilnehmer) <> 203 Then
                                    intDisziplinMK(i, teilnehmer) = 203
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Kugelstoss 6kg" And intDisziplinMK(i, teilnehmer) <> 204 Then
                                    intDisziplinMK(i, teilnehmer) = 204
                                End If
                                If strDisziplinMK(i, teilnehmer) = "Kugelstoss 7,26kg" And intDisziplinMK(i, teilnehmer) <> 205 Then
                                    intDisziplinMK(i, teilnehmer) = 205
                                End If
                            End If
                            strWerteMK(i, teilnehmer) = objReader.ReadLine
                            intPunkteMK(i, teilnehmer) = objReader.ReadLine
                            If DSA.akt_Jahr > 2017 Then byGruppeMK(i, teilnehmer) = objReader.ReadLine
                        Next i
                    Next teilnehmer
                    .Close()
                End With
            Catch ex As Exception
                Dim errorText As String
                errorText = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
                Beep()
                ' No Exit Sub here, so after an error the squads are still read below and nothing
                ' is saved.
                MsgBox(errorText, MsgBoxStyle.Critical, "Fehler...")
            Finally
                If objReader IsNot Nothing Then objReader.Close()
                frm_Dateneingabe.Cursor = Cursors.Default
            End Try
        End If
        Riegen_einlesen()
    End Sub

    ''' <summary>
    ''' Takes only the bronze, silver, gold and total points from a fixed external file and derives
    ''' each certificate level from them. Printed flags and discipline data in memory stay
    ''' unchanged; the result is then saved under the current MK name.
    ''' </summary>
    Sub Sportwerte_MK_Sporti_einlesen(ByVal Source As String)
        Dim eString As String
        Dim byWert As Byte
        Dim intWert As Integer
        Dim teilnehmer As Integer
        Dim i As Integer


        ' The Source argument is ignored; the file name is fixed below the year folder.
        Source = ProgVariablen.PfadDSA_Jahr & "3-Kampf - 05.12.2021_extern.txt"

        ' A missing file ends the method silently.
        If IO.File.Exists(Source) = True Then
            Dim objReader As System.IO.StreamReader
            frm_Dateneingabe.Cursor = Cursors.WaitCursor
            objReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Source)

                With objReader

                    eString = objReader.ReadLine

                    Einstellungen.flag_DK_mit_AK_Faktoren = objReader.ReadLine

                    DSA.Prüfer_MK = objReader.ReadLine

                    For teilnehmer = 0 To DSA.maxDimDaten
                        ' Separator and both printed-flag lines are skipped, so the in-memory
                        ' printed flags remain as they were.
                        eString = objReader.ReadLine
                        eString = objReader.ReadLine
                        eString = objReader.ReadLine
                        int_BJS_PkteBronze(teilnehmer) = Val(objReader.ReadLine)
                        With Erwerber(teilnehmer)
                            If int_BJS_PkteBronze(teilnehmer) > 0 And .Nachname <> "|" And .byGesperrt = 0 Then
                                .byaktiv = 1
                            Else
                                .byaktiv = 0
                            End If
                        End With
                        int_BJS_PkteSilber(teilnehmer) = Val(objReader.ReadLine)
                        int_BJS_PkteGold(teilnehmer) = Val(objReader.ReadLine)
                        int_BJS_GesamtPunkte(teilnehmer) = Val(objReader.ReadLine)
                        ' Levels are tested in rising order and the last one reached wins. E.g.
                        ' bronze 700, silver 1000, gold 1300 and total 1050 give 1, then 2, and
                        ' not 3. With bronze 0 the previous level is kept.
                        If int_BJS_PkteBronze(teilnehmer) > 0 Then
                            If int_BJS_GesamtPunkte(teilnehmer) >= int_BJS_PkteBronze(teilnehmer) Then byMKUrkunde(teilnehmer) = 1
                            If int_BJS_GesamtPunkte(teilnehmer) >= int_BJS_PkteSilber(teilnehmer) Then byMKUrkunde(teilnehmer) = 2
                            If int_BJS_GesamtPunkte(teilnehmer) >= int_BJS_PkteGold(teilnehmer) Then byMKUrkunde(teilnehmer) = 3
                        End If

                        ' The certificate level stored in the file is discarded in favour of the
                        ' one just derived.
                        byWert = objReader.ReadLine
                        Erwerber(teilnehmer).byBJS_Urkunde = 0
                        Erwerber(teilnehmer).byBJS_Urkunde = byMKUrkunde(teilnehmer)

                        If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") And DSA.akt_Jahr >= 2018 Then byAnzahl_MK = 7


                        ' Discipline lines are read only to keep the reader aligned with the next
                        ' participant.
                        For i = 1 To byAnzahl_MK
                            eString = objReader.ReadLine
                            eString = CInt(objReader.ReadLine)
                            eString = objReader.ReadLine
                            intWert = objReader.ReadLine
                            If DSA.akt_Jahr > 2017 Then byWert = objReader.ReadLine
                        Next i
                    Next teilnehmer
                    .Close()
                End With
            Catch ex As Exception
                Dim errorText As String
                errorText = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
                Beep()
                MsgBox(errorText, MsgBoxStyle.Critical, "Fehler...")
                Exit Sub
            Finally
                If objReader IsNot Nothing Then objReader.Close()
                frm_Dateneingabe.Cursor = Cursors.Default
            End Try
        Else
            Exit Sub
        End If
        ' Sportwerte_MK_speichern recomputes each total from the in-memory slot points. So the
        ' totals read here only affect the certificate level, not the saved total.
        Sportwerte_MK_speichern()
        MsgBox("ok")

    End Sub

    ''' <summary>
    ''' Writes all MK results in the Version1 layout that Sportwerte_MK_V1_einlesen reads,
    ''' overwriting the file of the current MK name.
    ''' </summary>
    Public Sub Sportwerte_MK_speichern()
        Dim teilnehmer As Integer
        Dim i As Integer


        ' In VB comparing a string to Nothing is also true for an empty string, so no file is
        ' written without an MK name.
        If strMK_Bezeichnung_aus_Listfeld = Nothing Then Exit Sub

        Try

            ' Append is False, so the previous content is replaced entirely.
            Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDSA_Jahr & strMK_Bezeichnung_aus_Listfeld & ".txt", False)



            With objWriter

                .WriteLine("Version1")

                .WriteLine(Einstellungen.flag_DK_mit_AK_Faktoren)

                .WriteLine(DSA.Prüfer_MK)

                For teilnehmer = 0 To DSA.maxDimDaten
                    ' Numbered separator; the readers skip it without checking.
                    .WriteLine("----- " & teilnehmer & " -----------")
                    .WriteLine(BJS_Laufzettel_gedruckt(teilnehmer))
                    .WriteLine(BJS_Urkunde_gedruckt(teilnehmer))


                    .WriteLine(int_BJS_PkteBronze(teilnehmer))
                    .WriteLine(int_BJS_PkteSilber(teilnehmer))
                    .WriteLine(int_BJS_PkteGold(teilnehmer))
                    ' The total is rebuilt from the slot points and stored back before writing,
                    ' e.g. 480 + 350 + 270 gives 1100.
                    int_BJS_GesamtPunkte(teilnehmer) = 0
                    For i = 1 To byAnzahl_MK
                        int_BJS_GesamtPunkte(teilnehmer) += intPunkteMK(i, teilnehmer)
                    Next i
                    .WriteLine(int_BJS_GesamtPunkte(teilnehmer))
                    ' Written as an integer so the reader can assign it back to the level array.
                    .WriteLine(CInt(byMKUrkunde(teilnehmer)))

                    If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") And DSA.akt_Jahr >= 2018 Then byAnzahl_MK = 7

                    For i = 1 To byAnzahl_MK
                        .WriteLine(strDisziplinMK(i, teilnehmer))
                        .WriteLine(intDisziplinMK(i, teilnehmer))
                        .WriteLine(strWerteMK(i, teilnehmer))
                        .WriteLine(intPunkteMK(i, teilnehmer))
                        ' Must stay in step with the year condition in both readers.
                        If DSA.akt_Jahr > 2017 Then .WriteLine(CInt(byGruppeMK(i, teilnehmer)))
                    Next i
                Next teilnehmer
            End With
            objWriter.Close()

        Catch ex As Exception
            Dim errorText As String
            errorText = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(errorText, MsgBoxStyle.Critical, "Fehler bei Sportwerte MK speichern...")
        End Try

    End Sub
#End Region
#Region "BJS Riegen"

    ''' <summary>
    ''' Saves the age bounds and every participant's squad number to a mode-specific file that
    ''' Riegen_einlesen reads back.
    ''' </summary>
    Public Sub Riegen_speichern()
        Dim teilnehmer As Integer
        ' Default path, used in DSA mode and when no mode flag is set.
        Dim Pfad As String = ProgVariablen.PfadDSA_Jahr & "DSA_Riege.txt"


        ' MK mode is checked first. With no mode flag set, byAltermin and byAltermax are written
        ' as they currently stand.
        If DSA.flag_MK_Modus Then
            byAltermin = Einstellungen.byMK_minAlter
            byAltermax = Einstellungen.byMK_maxAlter
            Pfad = ProgVariablen.PfadDSA_Jahr & strMK_Bezeichnung_aus_Listfeld & "_Riege.txt"
        ElseIf DSA.flag_BJS_Modus Then
            byAltermin = Einstellungen.byBJS_minAlter
            byAltermax = Einstellungen.byBJS_maxAlter
            Pfad = ProgVariablen.PfadDSA_Jahr & "BJS_Riege.txt"
        ElseIf DSA.flag_DSA_Modus Then
            byAltermin = Einstellungen.byDSA_minAlter
            byAltermax = Einstellungen.byDSA_maxAlter
        End If

        Try

            Dim objWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad, False)

            With objWriter
                ' Layout: minimum age, maximum age, separator, then one squad number per
                ' participant in index order.
                .WriteLine(byAltermin)
                .WriteLine(byAltermax)
                .WriteLine("-----")
                For teilnehmer = 0 To DSA.maxDimDaten
                    .WriteLine(Erwerber(teilnehmer).intRiege)
                Next teilnehmer
            End With
            objWriter.Close()

        Catch ex As Exception
            Dim errorText As String
            errorText = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
            Beep()
            MsgBox(errorText, MsgBoxStyle.Critical, "Fehler bei Riegen speichern...")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the age bounds and squad numbers from the same mode-specific file Riegen_speichern
    ''' writes and copies the bounds into the mode's settings.
    ''' </summary>
    Public Sub Riegen_einlesen()
        Dim teilnehmer As Integer
        Dim objReader As System.IO.StreamReader



        ' During data integration squads are left untouched.
        If flag_Datenintegration = True Then Exit Sub

        Dim Pfad As String = ProgVariablen.PfadDSA_Jahr & "DSA_Riege.txt"

        If DSA.flag_MK_Modus Then
            'MK-Bezeichnung wird in einlesen MK gelesen()
            Pfad = ProgVariablen.PfadDSA_Jahr & strMK_Bezeichnung_aus_Listfeld & "_Riege.txt"
        ElseIf DSA.flag_BJS_Modus Then
            Pfad = ProgVariablen.PfadDSA_Jahr & "BJS_Riege.txt"
        End If

        ' On a Sportivationstag existing squad numbers are kept, so they survive a missing file;
        ' otherwise all are cleared first and stay 0 if no file exists.
        If Not flag_Sportivationstag Then
            For teilnehmer = 0 To DSA.maxDimDaten
                Erwerber(teilnehmer).intRiege = 0
            Next
        End If


        If IO.File.Exists(Pfad) Then
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad)
                With objReader
                    ' The bounds from the file replace the current global ones before the squads
                    ' are read.
                    byAltermin = CInt(.ReadLine)          'Minimum an die Riege anpassen
                    byAltermax = CInt(.ReadLine)          'Maximum an die Riege anpassen
                    .ReadLine()
                    For teilnehmer = 0 To DSA.maxDimDaten
                        Erwerber(teilnehmer).intRiege = CInt(.ReadLine)
                    Next teilnehmer
                End With

                objReader.Close()

                ' The mode check order here (BJS, DSA, MK) differs from Riegen_speichern (MK, BJS,
                ' DSA), which matters only if several mode flags are set. CByte throws for values
                ' outside 0 to 255, landing in Catch after the squads are already loaded.
                If DSA.flag_BJS_Modus Then
                    Einstellungen.byBJS_minAlter = CByte(byAltermin)   'Minimum an die Riege anpassen
                    Einstellungen.byBJS_maxAlter = CByte(byAltermax)   'Maximum an die Riege anpassen
                ElseIf DSA.flag_DSA_Modus Then
                    Einstellungen.byDSA_minAlter = CByte(byAltermin)   'Minimum an die Riege anpassen
                    Einstellungen.byDSA_maxAlter = CByte(byAltermax)   'Maximum an die Riege anpassen
                ElseIf DSA.flag_MK_Modus Then
                    Einstellungen.byMK_minAlter = CByte(byAltermin)   'Minimum an die Riege anpassen
                    Einstellungen.byMK_maxAlter = CByte(byAltermax)   'Maximum an die Riege anpassen
                End If

            Catch ex As Exception
                Dim errorText As String
                errorText = ex.Message & vbNewLine & vbNewLine & "Source: " & ex.StackTrace
                Beep()
                MsgBox(errorText, MsgBoxStyle.Critical, "Fehler bei MK Riegen lesen...")
            Finally
                ' objReader is Nothing if opening failed, so Close runs only on an opened reader.
                If objReader IsNot Nothing Then objReader.Close()
            End Try

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Fills the MK discipline slots of participant xDS from the disciplines with a bronze
    ''' condition for the participant's sex and age class. It also sets the point thresholds and
    ''' marks the participant active only if at least one slot was filled.
    ''' </summary>
    Public Sub MK_Disziplinen_setzen(ByVal xDS As Integer)
        Dim ok As Boolean
        Dim akt_Gruppe As Integer

        With Erwerber(xDS)
            akt_Gruppe = 0
            .byaktiv = 0

            If flag_Sportivationstag Then
                ' ok starts False, so a placeholder name "|" or, outside a Sportivationstag, a
                ' disabled participant gets no slots.
                If Erwerber(xDS).Nachname <> "|" Then ok = True
            Else
                If Erwerber(xDS).Nachname <> "|" And .byBehindert = 0 Then ok = True
            End If
            If ok Then
                For i As Byte = 0 To maxDisziplinen(CInt(Erwerber(xDS).byGeschlecht))
                    ' A bronze condition of "x" or empty means the discipline is not offered for
                    ' this sex and age class.
                    If strBedingungBronze(CInt(.byGeschlecht), CInt(i), CInt(.byAK)) <> "x" And strBedingungBronze(CInt(.byGeschlecht), CInt(i), CInt(.byAK)) <> "" Then
                        akt_Gruppe += 1
                        .byaktiv = 1
                        ' Daten_Disziplin_setzen is called before BJS_Gruppe, strBronze, strSilber
                        ' and strGold are read, and those values are taken as they stand after
                        ' this call.
                        ClassDSA.Daten_Disziplin_setzen(strSportDisziplin(CInt(.byGeschlecht), CInt(i)))
                        byGruppeMK(akt_Gruppe, xDS) = BJS_Gruppe
                        strDisziplinMK(akt_Gruppe, xDS) = strSportDisziplin(CInt(.byGeschlecht), CInt(i))
                        intDisziplinMK(akt_Gruppe, xDS) = intDisziplinNr(CInt(.byGeschlecht), CInt(i))
                        ' The thresholds are overwritten for each matched discipline, so the last
                        ' discipline placed decides them.
                        int_BJS_PkteBronze(xDS) = strBronze
                        int_BJS_PkteSilber(xDS) = strSilber
                        int_BJS_PkteGold(xDS) = strGold
                        If strMK_Bezeichnung_aus_Listfeld.Contains("3-Kampf") Then
                            If Einstellungen.flag_DK_mit_AK_Faktoren Then
                                ' For 3-Kampf with age-class factors, participants aged 35 or more
                                ' get fixed thresholds of 1000 silver and 1300 gold. Bronze is 700
                                ' for Geschlecht 0 and 750 for 1; any other value keeps the bronze
                                ' from strBronze.
                                If Erwerber(xDS).intAlter >= 35 Then
                                    int_BJS_PkteSilber(xDS) = 1000
                                    int_BJS_PkteGold(xDS) = 1300
                                    Select Case Erwerber(xDS).byGeschlecht
                                        Case 0
                                            int_BJS_PkteBronze(xDS) = 700
                                        Case 1
                                            int_BJS_PkteBronze(xDS) = 750
                                    End Select
                                End If
                            End If
                        End If
                        ' Filling stops at byAnzahl_MK slots, e.g. with 3 slots and five offered
                        ' disciplines only the first three are used. Slots beyond the matched
                        ' count keep their old contents.
                        If akt_Gruppe >= byAnzahl_MK Then Exit For
                    End If
                Next
            End If
            ' On a Sportivationstag only participants whose Gruppe1 is "MK" stay active,
            ' regardless of the slots filled above.
            If flag_Sportivationstag Then If Erwerber(xDS).Gruppe1 <> "MK" Then .byaktiv = 0
        End With
    End Sub

    ''' <summary>
    ''' Clears a participant's certificate, squad, thresholds, total, printed flags and the
    ''' discipline slots 1 to byAnzahl_MK; slots above the current count are left unchanged.
    ''' </summary>
    Sub BJS_DS_Reset(ByVal xds As Integer)
        With Erwerber(xds)
            .byBJS_Urkunde = 0
            .intRiege = 0
            int_BJS_GesamtPunkte(xds) = 0
            int_BJS_PkteGold(xds) = 0
            int_BJS_PkteSilber(xds) = 0
            int_BJS_PkteBronze(xds) = 0
            BJS_Laufzettel_gedruckt(xds) = ""
            BJS_Urkunde_gedruckt(xds) = ""
            For i As Integer = 1 To byAnzahl_MK
                strDisziplinMK(i, xds) = ""
                strWerteMK(i, xds) = ""
                intPunkteMK(i, xds) = 0
                byDisziplinAktivMK(i, xds) = 0
                byGruppeMK(i, xds) = 0
                byGewertet(i, xds) = 0
                intDisziplinMK(i, xds) = 0
            Next i
        End With
    End Sub

End Class
