' Checks and repairs the stored sports results of every record against the two result grids, in
' fixed phases that each save before the next one reads. First it normalises the grid formats,
' makes a backup, and clears slot entries whose unit does not fit the discipline. Next it syncs
' best-grid rows with the slots and recomputes stages in both grids. Then it adds slot entries
' missing from the grids, raises slots from better grid rows and fills empty slots. The arrays
' Sportwerte and Erwerber, indexed by record number DS, and globals such as strDisziplin, strWert,
' strBronze and BJS_Gruppe carry state between steps.
Imports System.Data.OleDb
Imports System.IO
Imports System.Convert
Imports DSA13_E1.Start
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each phase writes its own text protocol under PfadDaten. A protocol is deleted again when
    ''' its phase found nothing and is opened in Notepad when it did. Sportwerte and the grids are
    ''' saved after each phase, so a later phase works on data the earlier one already corrected.
    ''' </summary>
    Private Sub AbgelegteDisziplinenPrüfenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbgelegteDisziplinenPrüfenToolStripMenuItem.Click
        ' dsAnzeige is True when the slot cleanup changed something. Later it is reused per
        ' best-grid row to show that this row was overwritten from a slot.
        Dim dsAnzeige As Boolean
        ' anzeigen is a general-purpose flag. It first records whether either grid has rows, then
        ' whether a slot or row is to be removed, whether a stage changed, and during the grid
        ' searches whether a matching row was found.
        Dim anzeigen As Boolean
        ' bestdeAnzeige becomes True once any later phase reports a change. At the end it chooses
        ' between returning to the main menu and starting the full data check.
        Dim bestdeAnzeige As Boolean
        ' wertekennung means a better grid row was found for the current slot. It is reset before
        ' slots 2, 3 and 4 and before each all-grid scan.
        Dim wertekennung As Boolean
        Dim i As Integer
        Dim z As Integer
        ' zeilen counts rows added by the missing-rows phase. It is reset and then counts
        ' improvements plus filled slots in the improvement phase.
        Dim zeilen As Integer
        'Prüfung auf Disziplinen
        Dim StufeAlt As Byte
        ' Both stages use 0 for none and 1, 2, 3 for Bronze, Silber, Gold. They index the text
        ' tables strUrkunde and strUrkAbk.
        Dim StufeNeu As Byte

        Gruppen_Reset()
        lbl_Info_Aktion.Visible = True
        lbl_Info_Aktion.Text = "in Arbeit..."
        ' Lets the label repaint before the long work starts; the same call inside every loop
        ' keeps the form responsive.
        Application.DoEvents()

        'vorher alle Disziplinen und Wertdaten im Grid Disziplinen eintragen
        If DaGr_beste_Disziplinen.Rows.Count > 0 Then
            ' Dates in the best grid get dots instead of commas and values get a decimal comma
            ' instead of a dot. For example, a value 3.5 becomes 3,5, so later string comparisons
            ' with the slot values use one format.
            For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                If CBool(DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value.Contains(",")) Then
                    DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value = DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value.Replace(",", ".")
                End If
                If CBool(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.Contains(".")) Then
                    DaGr_beste_Disziplinen.Item("xxxxWert", i).Value = DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.Replace(".", ",")
                End If
            Next i
            ' Setting anzeigen here only records that the best grid holds rows; if both grids are
            ' empty the method stops below.
            anzeigen = True
        End If
        ' Same normalisation for the all-disciplines grid, whose columns carry the y prefix
        ' instead of xxxx.
        If DaGr_alleDisziplinen.Rows.Count > 0 Then
            For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                If CBool(DaGr_alleDisziplinen.Item("yDatum", i).Value.Contains(",")) Then
                    DaGr_alleDisziplinen.Item("yDatum", i).Value = DaGr_alleDisziplinen.Item("yDatum", i).Value.Replace(",", ".")
                End If
                If CBool(DaGr_alleDisziplinen.Item("yWert", i).Value.Contains(".")) Then
                    DaGr_alleDisziplinen.Item("yWert", i).Value = DaGr_alleDisziplinen.Item("yWert", i).Value.Replace(".", ",")
                End If
            Next i
            anzeigen = True
        End If

        ' Without any grid rows there is nothing to check. The method leaves before asking the
        ' user and before making the backup.
        If Not anzeigen Then
            MsgBox("Es gibt noch keine Sportwerte. Funktion wird abgebrochen.", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels before any data is
        ' touched.
        If MsgBox("Diese Funktion prüft und berichtigt alle abgelegten Disziplinen auf richtige Leistungsstufen." & lf2 & "Funktion fortsetzen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, strPA) = MsgBoxResult.No Then
            Exit Sub
        End If
        MsgBox("Es wird eine Datensicherung angelegt.", MsgBoxStyle.Information, strPI)
        ' The backup is made after the user agreed and before the first change to Sportwerte,
        ' which is the only point the run can be undone from.
        ClassDSA.Datensicherung_anlegen("Funktion abgelegte Disziplinen prüfen", 0)

        Dim hinweis As String = "Protokoll ist gespeichert unter Funktion Datenwiederherstellung/Protokolle"
        ' The first protocol collects the slot entries deleted by the unit check below.
        Dim strDatei As String = ProgVariablen.PfadDaten & "Protokoll gelöschte Disziplinen.txt"
        Dim protokoll As System.IO.StreamWriter
        ' The False argument overwrites any protocol left by an earlier run instead of appending
        ' to it.
        protokoll = My.Computer.FileSystem.OpenTextFileWriter(strDatei, False, System.Text.Encoding.Default)
        protokoll.WriteLine("Disziplinen auf richtige Zuordnung prüfen.")
        protokoll.WriteLine()

        ProgBar1.Visible = True
        ProgBar1.Minimum = 0
        Dim speicherdat As String = ""
        Dim speicherWert As String = ""
        ' z1 runs from 1 to maxDimDaten + 1, so the extra 10 keeps Value below Maximum. With
        ' maxDimDaten 99, z1 ends at 100 and Maximum is 109.
        ProgBar1.Maximum = DSA.maxDimDaten + 10
        lbl_Info_Aktion.Text = "aktuelle Disziplinen auf richtige Formate prüfen...."
        Dim z1 As Integer = 0

        dsAnzeige = False
        ' First phase: each of the four slots of a record is checked on its own. A slot whose
        ' value unit contradicts its discipline is wiped completely.
        For DS = 0 To DSA.maxDimDaten
            z1 += 1
            ProgBar1.Value = z1
            With Sportwerte(DS)
                ' Records whose last name is the marker "|" are skipped in every loop of this
                ' method.
                If Erwerber(DS).Nachname = "|" Then
                    Continue For
                End If
                Application.DoEvents()
                anzeigen = False
                ' strDisziplin and strWert are shared fields, not locals. The log line below uses
                ' these copies because the slot fields are already cleared when it is written.
                strDisziplin = .Disziplin1
                strWert = .Wert1
                ' Because "min" contains the letter "m", a Laufen or Schwimmen 25m value in
                ' minutes is caught here as well as one in metres. A value such as "12,5 sec"
                ' passes.
                If (strDisziplin.Contains("Laufen") Or strDisziplin.Contains("Schwimmen 25m")) And strWert.Contains("m") Then
                    anzeigen = True
                End If
                ' Rope, shot, stone, jump and ball disciplines must not carry a time. Ball is
                ' matched on the upper-case name, so "Ball" and "ball" both count, while the other
                ' words are matched case-sensitively.
                If (strDisziplin.Contains("Seil") Or strDisziplin.Contains("Kugel") Or strDisziplin.Contains("Stein") Or strDisziplin.Contains("sprung") Or UCase(strDisziplin).Contains("BALL")) And (strWert.Contains("sec") Or strWert.Contains("min")) Then
                    anzeigen = True
                End If
                If anzeigen Then
                    ' All six fields of the slot are cleared together, so no date, examiner or
                    ' place is left behind for an empty discipline.
                    .Wert1 = ""
                    .byStufe1 = 0
                    .Abnahmedatum1 = ""
                    .Prüfer1 = ""
                    .AbnahmeOrt1 = ""
                    .Disziplin1 = ""
                    ' Each deletion is logged with the record number and name so it can be traced
                    ' and re-entered from the backup.
                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                    protokoll.WriteLine()
                    dsAnzeige = True
                End If

                anzeigen = False
                ' Slots 2, 3 and 4 repeat the same two rules on their own fields.
                strDisziplin = .Disziplin2
                strWert = .Wert2
                If (strDisziplin.Contains("Laufen") Or strDisziplin.Contains("Schwimmen 25m")) And strWert.Contains("m") Then
                    anzeigen = True
                End If
                If (strDisziplin.Contains("Seil") Or strDisziplin.Contains("Kugel") Or strDisziplin.Contains("Stein") Or strDisziplin.Contains("sprung") Or UCase(strDisziplin).Contains("BALL")) And (strWert.Contains("sec") Or strWert.Contains("min")) Then
                    anzeigen = True
                End If
                If anzeigen Then
                    .Wert2 = ""
                    .byStufe2 = 0
                    .Abnahmedatum2 = ""
                    .Prüfer2 = ""
                    .AbnahmeOrt2 = ""
                    .Disziplin2 = ""
                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöschte  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                    protokoll.WriteLine()
                    dsAnzeige = True
                End If

                anzeigen = False
                strDisziplin = .Disziplin3
                strWert = .Wert3
                If (strDisziplin.Contains("Laufen") Or strDisziplin.Contains("Schwimmen 25m")) And strWert.Contains("m") Then
                    anzeigen = True
                End If
                If (strDisziplin.Contains("Seil") Or strDisziplin.Contains("Kugel") Or strDisziplin.Contains("Stein") Or strDisziplin.Contains("sprung") Or UCase(strDisziplin).Contains("BALL")) And (strWert.Contains("sec") Or strWert.Contains("min")) Then
                    anzeigen = True
                End If
                If anzeigen Then
                    .Wert3 = ""
                    .byStufe3 = 0
                    .Abnahmedatum3 = ""
                    .Prüfer3 = ""
                    .AbnahmeOrt3 = ""
                    .Disziplin3 = ""
                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                    protokoll.WriteLine()
                    dsAnzeige = True
                End If

                anzeigen = False
                strDisziplin = .Disziplin4
                strWert = .Wert4
                If (strDisziplin.Contains("Laufen") Or strDisziplin.Contains("Schwimmen 25m")) And strWert.Contains("m") Then
                    anzeigen = True
                End If
                If (strDisziplin.Contains("Seil") Or strDisziplin.Contains("Kugel") Or strDisziplin.Contains("Stein") Or strDisziplin.Contains("sprung") Or UCase(strDisziplin).Contains("BALL")) And (strWert.Contains("sec") Or strWert.Contains("min")) Then
                    anzeigen = True
                End If
                If anzeigen Then
                    .Wert4 = ""
                    .byStufe4 = 0
                    .Abnahmedatum4 = ""
                    .Prüfer4 = ""
                    .AbnahmeOrt4 = ""
                    .Disziplin4 = ""
                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                    protokoll.WriteLine()
                    dsAnzeige = True
                End If

            End With
        Next DS
        ' The writer is closed before the file is possibly deleted, because File.Delete would fail
        ' on a file that is still open.
        protokoll.Close()

        'Sportwerte speichern
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)

        ' When no slot was cleared, the empty protocol is removed; a failing delete is ignored.
        If Not dsAnzeige Then
            If IO.File.Exists(strDatei) Then
                Try
                    File.Delete(strDatei)
                Catch ex As Exception
                End Try
            End If
        Else
            MsgBox("Überprüfung auf richtige Disziplinen. Es gab Änderungen. Protokoll wird angezeigt" & lf2 & hinweis, MsgBoxStyle.Information, strPI)
            ' Only the result of this phase is shown here; each later phase shows its own
            ' protocol.
            ClassProgs.OpenDocument(strDatei, "C:\Windows\Notepad.exe")
        End If

        ' The second protocol covers the best-grid sync and both stage passes, and stays open
        ' until all three are done.
        strDatei = ProgVariablen.PfadDaten & "Protokoll alle abgelegten Disziplinen.txt"
        protokoll = My.Computer.FileSystem.OpenTextFileWriter(strDatei, False, System.Text.Encoding.Default)
        protokoll.WriteLine("abgelegte Disziplinen prüfen.")
        protokoll.WriteLine()

        'die beste Disziplinde im Grid mit den verfügbaren Disziplinen vergleichen
        ProgBar1.Maximum = DaGr_beste_Disziplinen.RowCount
        lbl_Info_Aktion.Text = "beste Disziplinen:   auf falsche Disziplinen prüfen...."
        For z = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
            ProgBar1.Value = z
            ' Column 0 of both grids holds the record number DS that the row belongs to.
            DS = CInt(DaGr_beste_Disziplinen.Item(0, z).Value)
            If Erwerber(DS).Nachname = "|" Then
                Continue For
            End If
            Application.DoEvents()
            strDisziplin = CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", z).Value)
            strWert = CStr(DaGr_beste_Disziplinen.Item("xxxxWert", z).Value)
            'Disziplin 1
            dsAnzeige = False
            ' A row with the same discipline as a slot but a different value is replaced by the
            ' slot data. If several slots match, the later slot wins, because each block
            ' overwrites the row again.
            If strDisziplin = Sportwerte(DS).Disziplin1 And
                strWert <> Sportwerte(DS).Wert1 Then
                dsAnzeige = True
                'andere Disziplin
                DaGr_beste_Disziplinen.Item("xxxxStufe", z).Value = strUrkunde(Sportwerte(DS).byStufe1)
                DaGr_beste_Disziplinen.Item("xxxxWert", z).Value = Sportwerte(DS).Wert1
                ' speicherWert keeps the value that was taken over, for the log line written after
                ' all four slots were compared.
                speicherWert = Sportwerte(DS).Wert1
                DaGr_beste_Disziplinen.Item("xxxxDatum", z).Value = CStr(Sportwerte(DS).Abnahmedatum1)
                DaGr_beste_Disziplinen.Item("xxxxPrüfer", z).Value = Sportwerte(DS).Prüfer1
                DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", z).Value = Sportwerte(DS).AbnahmeOrt1
            End If

            'Disziplin 2
            If strDisziplin = Sportwerte(DS).Disziplin2 And
                strWert <> Sportwerte(DS).Wert2 Then
                dsAnzeige = True
                'andere Disziplin
                DaGr_beste_Disziplinen.Item("xxxxStufe", z).Value = strUrkunde(Sportwerte(DS).byStufe2)
                DaGr_beste_Disziplinen.Item("xxxxWert", z).Value = Sportwerte(DS).Wert2
                speicherWert = Sportwerte(DS).Wert2
                DaGr_beste_Disziplinen.Item("xxxxDatum", z).Value = CStr(Sportwerte(DS).Abnahmedatum2)
                DaGr_beste_Disziplinen.Item("xxxxPrüfer", z).Value = Sportwerte(DS).Prüfer2
                DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", z).Value = Sportwerte(DS).AbnahmeOrt2
            End If

            'Disziplin 3
            If strDisziplin = Sportwerte(DS).Disziplin3 And
                strWert <> Sportwerte(DS).Wert3 Then
                dsAnzeige = True
                'andere Disziplin
                DaGr_beste_Disziplinen.Item("xxxxStufe", z).Value = strUrkunde(Sportwerte(DS).byStufe3)
                DaGr_beste_Disziplinen.Item("xxxxWert", z).Value = Sportwerte(DS).Wert3
                speicherWert = Sportwerte(DS).Wert3
                DaGr_beste_Disziplinen.Item("xxxxDatum", z).Value = CStr(Sportwerte(DS).Abnahmedatum3)
                DaGr_beste_Disziplinen.Item("xxxxPrüfer", z).Value = Sportwerte(DS).Prüfer3
                DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", z).Value = Sportwerte(DS).AbnahmeOrt3
            End If

            'Disziplin 4
            If strDisziplin = Sportwerte(DS).Disziplin4 And
                strWert <> Sportwerte(DS).Wert4 Then
                dsAnzeige = True
                'andere Disziplin
                DaGr_beste_Disziplinen.Item("xxxxStufe", z).Value = strUrkunde(Sportwerte(DS).byStufe4)
                DaGr_beste_Disziplinen.Item("xxxxWert", z).Value = Sportwerte(DS).Wert4
                speicherWert = Sportwerte(DS).Wert4
                DaGr_beste_Disziplinen.Item("xxxxDatum", z).Value = CStr(Sportwerte(DS).Abnahmedatum4)
                DaGr_beste_Disziplinen.Item("xxxxPrüfer", z).Value = Sportwerte(DS).Prüfer4
                DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", z).Value = Sportwerte(DS).AbnahmeOrt4
            End If
            ' One log line per row, even if more than one slot matched it.
            If dsAnzeige Then
                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " geänderte beste Disziplin: " & strDisziplin & "  Wert: " & speicherWert)
                protokoll.WriteLine()
            End If
            'eine Anzeige machen, wenn Disziplin bzw. Wert leer
            anzeigen = False
            ' A row with no discipline or no value gets the mark "wird gelöscht" in its Bemerkung
            ' column.
            If strDisziplin = "" Or strWert = "" Then
                DaGr_beste_Disziplinen.Item("xxxxBemerkung", z).Value = "wird gelöscht"
                anzeigen = True
                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                protokoll.WriteLine()
            End If
            anzeigen = False
            ' The mark is read back from the cell, so a row already marked because it is empty is
            ' not tested and logged a second time by the unit rules.
            speicherdat = CStr(DaGr_beste_Disziplinen.Item("xxxxBemerkung", z).Value)
            If speicherdat <> "wird gelöscht" Then
                ' Only the minute rule applies to grid rows. A Laufen or Schwimmen 25m row with
                ' "min" in its value is marked, while one in seconds is kept.
                If (strDisziplin.Contains("Laufen") Or strDisziplin.Contains("Schwimmen 25m")) And strWert.Contains("min") Then
                    DaGr_beste_Disziplinen.Item("xxxxBemerkung", z).Value = "wird gelöscht"
                    anzeigen = True
                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                    protokoll.WriteLine()
                End If
                ' Same time-unit rule for throwing, jumping and ball disciplines as in the slot
                ' cleanup.
                If (strDisziplin.Contains("Seil") Or strDisziplin.Contains("Kugel") Or strDisziplin.Contains("Stein") Or strDisziplin.Contains("sprung") Or UCase(strDisziplin).Contains("BALL")) And (strWert.Contains("sec") Or strWert.Contains("min")) Then
                    DaGr_beste_Disziplinen.Item("xxxxBemerkung", z).Value = "wird gelöscht"
                    anzeigen = True
                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " gelöscht  Disziplin: " & strDisziplin & "  Wert: " & strWert)
                    protokoll.WriteLine()
                End If
            End If
        Next z
        ' The corrected rows and their marks are written back and both grids are reloaded before
        ' the stage pass reads them.
        DaGr_Disziplinen_speichern()
        DaGr_Disziplinen_füllen()

        lbl_Info_Aktion.Text = "auf falsche Stufen beste Disziplinen prüfen...."
        ' Best-grid stage pass: the stage of each row is computed again from its value and
        ' replaced if it differs.
        For z = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
            ProgBar1.Value = z
            DS = CInt(DaGr_beste_Disziplinen.Item(0, z).Value)
            Application.DoEvents()
            ' The order of calls matters here. Wertedatei_zum_DS_setzen runs first for the record,
            ' then Daten_Disziplin_setzen for the discipline, then
            ' FuncStufe_Gruppe_erfüllt_prüfen, and the last two work from shared state.
            ClassDSA.Wertedatei_zum_DS_setzen(DS)
            If Erwerber(DS).Nachname = "|" Then
                Continue For
            End If
            ' Rows still carrying the deletion mark after the reload get no new stage.
            speicherdat = CStr(DaGr_beste_Disziplinen.Item("xxxxBemerkung", z).Value)
            If speicherdat = "wird gelöscht" Then
                Continue For
            End If
            strDisziplin = DaGr_beste_Disziplinen.Item("xxxxDisziplin", z).Value.ToString
            strWert = DaGr_beste_Disziplinen.Item("xxxxWert", z).Value.ToString
            ' strBronze and BJS_Gruppe are globals read right after this call. A row is skipped
            ' when strBronze is "x".
            ClassDSA.Daten_Disziplin_setzen(strDisziplin)
            If strBronze = "x" Then
                Continue For
            End If

            StufeAlt = 0
            ' Any text other than Bronze, Silber or Gold, including an empty cell, counts as stage
            ' 0.
            Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", z).Value)
                Case "Bronze"
                    StufeAlt = 1
                Case "Silber"
                    StufeAlt = 2
                Case "Gold"
                    StufeAlt = 3
            End Select

            ' The group column is set to BJS_Gruppe whenever the two differ, so the logged group
            ' matches the stage check that follows.
            If BJS_Gruppe <> DaGr_beste_Disziplinen.Item("xxxxGruppe", z).Value Then
                DaGr_beste_Disziplinen.Item("xxxxGruppe", z).Value = BJS_Gruppe
            End If

            ' StufeNeu is the stage the value reaches in the current group, on the same 0 to 3
            ' scale as StufeAlt.
            StufeNeu = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)

            'Wenn nicht erfüllt
            If StufeAlt <> StufeNeu Then
                anzeigen = True
                DaGr_beste_Disziplinen.Item("xxxxStufe", z).Value = strUrkunde(StufeNeu)
                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & "  Leistungstufe geändert")
                protokoll.WriteLine("   Gruppe: " & CStr(DaGr_beste_Disziplinen.Item("xxxxGruppe", z).Value) & "  " & strDisziplin & "  alte Stufe: " & strUrkAbk(StufeAlt) & "   neue Stufe: " & strUrkAbk(StufeNeu))
                protokoll.WriteLine()
                Application.DoEvents()
            End If

        Next z

        ' The same stage check is repeated for the all-disciplines grid, using its y columns.
        lbl_Info_Aktion.Text = "auf falsche Stufen alle Disziplinen prüfen...."
        speicherdat = ""
        ProgBar1.Maximum = DaGr_alleDisziplinen.Rows.Count
        For z = 0 To DaGr_alleDisziplinen.Rows.Count - 1
            ' Errors from setting the progress bar value are caught here, so they cannot stop the
            ' pass.
            Try
                ProgBar1.Value = z
            Catch ex As Exception

            End Try
            ' Unlike the best-grid pass, this pass does not read the deletion mark per row;
            ' speicherdat stays at the value set above.
            DS = CInt(DaGr_alleDisziplinen.Item(0, z).Value)
            Application.DoEvents()
            ClassDSA.Wertedatei_zum_DS_setzen(DS)
            If Erwerber(DS).Nachname = "|" Then
                Continue For
            End If
            If speicherdat = "wird gelöscht" Then
                Continue For
            End If

            ' ToString is used instead of CStr, as in the best-grid pass.
            strDisziplin = DaGr_alleDisziplinen.Item("yDisziplin", z).Value.ToString
            strWert = DaGr_alleDisziplinen.Item("yWert", z).Value.ToString

            ClassDSA.Daten_Disziplin_setzen(strDisziplin)
            If strBronze = "x" Then
                Continue For
            End If

            StufeAlt = 0
            Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", z).Value)
                Case "Bronze"
                    StufeAlt = 1
                Case "Silber"
                    StufeAlt = 2
                Case "Gold"
                    StufeAlt = 3
            End Select

            ' The group cell is corrected from BJS_Gruppe just as in the best-grid pass.
            If BJS_Gruppe <> DaGr_alleDisziplinen.Item("yGruppe", z).Value Then
                DaGr_alleDisziplinen.Item("yGruppe", z).Value = BJS_Gruppe
            End If

            StufeNeu = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strWert)

            'Wenn nicht erfüllt
            If StufeAlt <> StufeNeu Then
                anzeigen = True

                ' The new stage text is stored in the grid; the slots in Sportwerte are not
                ' touched by either stage pass.
                DaGr_alleDisziplinen.Item("yStufe", z).Value = strUrkunde(StufeNeu)
                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & "  Leistungstufe geändert")
                protokoll.WriteLine("   Gruppe: " & CStr(DaGr_alleDisziplinen.Item("yGruppe", z).Value) & "  " & strDisziplin & "  alte Stufe: " & strUrkAbk(StufeAlt) & "   neue Stufe: " & strUrkAbk(StufeNeu))
                protokoll.WriteLine()
                Application.DoEvents()
            End If
        Next z

        ' The writer is closed and disposed before the file is possibly deleted below.
        protokoll.Close()
        protokoll.Dispose()
        ' The stage corrections of both grids are saved before the missing-rows phase reads the
        ' grids again.
        DaGr_Disziplinen_speichern()
        ' anzeigen decides whether this protocol is kept. Both stage passes set it whenever a
        ' stage was changed.
        If Not anzeigen Then
            If IO.File.Exists(strDatei) Then
                Try
                    File.Delete(strDatei)
                Catch ex As Exception
                End Try
            End If
        Else
            ' A kept protocol also leads to the request for a full data check at the end.
            bestdeAnzeige = True
            MsgBox("Überprüfung auf richtige Disziplinen. Es gab Änderungen. Protokoll wird angezeigt" & lf2 & hinweis, MsgBoxStyle.Information, strPI)
            ClassProgs.OpenDocument(strDatei, "C:\Windows\Notepad.exe")
        End If

        ' zeilen now counts rows added to the grids in the next phase.
        zeilen = 0

        ProgBar1.Value = 0
        ProgBar1.Maximum = DSA.maxDimDaten
        lbl_Info_Aktion.Text = "Fehlende Disziplinen hinzufügen ...."
        ' Missing-rows phase: every filled slot must have a row in both grids with the same record
        ' number and the same discipline.
        For z = 0 To DSA.maxDimDaten
            ProgBar1.Value = z
            Application.DoEvents()

            If Erwerber(z).Nachname = "|" Then
                Continue For
            End If
            With Sportwerte(z)
                If Sportwerte(z).Disziplin1 <> "" Then 'Wert 1
                    ' A linear search of the best grid for a row that matches the record and the
                    ' slot discipline.
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        anzeigen = False
                        ' The key is the pair record number and discipline name. The value, stage
                        ' and date are not part of the match.
                        If z = CInt(DaGr_beste_Disziplinen.Item("xxxxDS", i).Value) And .Disziplin1 = CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        ' The new row is filled in column order DS, slot number, stage text,
                        ' discipline, value, date, examiner, place. Later code reads columns 4 to
                        ' 7 by position and relies on this order.
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_beste_Disziplinen.Rows.Add(z, 1, strUrkunde(.byStufe1), .Disziplin1, .Wert1, .Abnahmedatum1, .Prüfer1, .AbnahmeOrt1)
                    End If
                    ' The same search and add for the all-disciplines grid, independent of the
                    ' best-grid result.
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_alleDisziplinen.Item("yDS", i).Value) And .Disziplin1 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_alleDisziplinen.Rows.Add(z, 1, strUrkunde(.byStufe1), .Disziplin1, .Wert1, .Abnahmedatum1, .Prüfer1, .AbnahmeOrt1)
                    End If

                End If

                ' Slots 2, 3 and 4 use the same two searches, with the slot number 2, 3 or 4 as
                ' the second column.
                If Sportwerte(z).Disziplin2 <> "" Then 'Wert 2
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_beste_Disziplinen.Item("xxxxDS", i).Value) And .Disziplin2 = CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_beste_Disziplinen.Rows.Add(z, 2, strUrkunde(.byStufe2), .Disziplin2, .Wert2, .Abnahmedatum2, .Prüfer2, .AbnahmeOrt2)
                    End If
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_alleDisziplinen.Item("yDS", i).Value) And .Disziplin2 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_alleDisziplinen.Rows.Add(z, 2, strUrkunde(.byStufe2), .Disziplin2, .Wert2, .Abnahmedatum2, .Prüfer2, .AbnahmeOrt2)
                    End If
                End If

                If Sportwerte(z).Disziplin3 <> "" Then 'Wert 3
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_beste_Disziplinen.Item("xxxxDS", i).Value) And .Disziplin3 = CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_beste_Disziplinen.Rows.Add(z, 3, strUrkunde(.byStufe3), .Disziplin3, .Wert3, .Abnahmedatum3, .Prüfer3, .AbnahmeOrt3)
                    End If
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_alleDisziplinen.Item("yDS", i).Value) And .Disziplin3 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_alleDisziplinen.Rows.Add(z, 3, strUrkunde(.byStufe3), .Disziplin3, .Wert3, .Abnahmedatum3, .Prüfer3, .AbnahmeOrt3)
                    End If
                End If

                If Sportwerte(z).Disziplin4 <> "" Then 'Wert 4
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_beste_Disziplinen.Item("xxxxDS", i).Value) And .Disziplin4 = CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_beste_Disziplinen.Rows.Add(z, 4, strUrkunde(.byStufe4), .Disziplin4, .Wert4, .Abnahmedatum4, .Prüfer4, .AbnahmeOrt4)
                    End If
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        anzeigen = False
                        If z = CInt(DaGr_alleDisziplinen.Item("yDS", i).Value) And .Disziplin4 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) Then
                            anzeigen = True
                            Exit For
                        End If
                    Next i
                    If Not anzeigen Then
                        zeilen += 1
                        'Detzt die Disziplin in die aktuelle Tabweleschen schreiben
                        DaGr_alleDisziplinen.Rows.Add(z, 4, strUrkunde(.byStufe4), .Disziplin4, .Wert4, .Abnahmedatum4, .Prüfer4, .AbnahmeOrt4)
                    End If
                End If
            End With
        Next z
        ' A slot missing from both grids adds two rows. For example, one slot absent everywhere
        ' gives zeilen 2 and the message reports 2.
        If zeilen > 0 Then
            bestdeAnzeige = True
            MsgBox(zeilen & "  Diziplinen fehlten bei den abgelegten Disziplinen und wurden hinzugefügt.", MsgBoxStyle.Information, strPI)
        End If

        ' The added rows are saved and the grids reloaded before the improvement phase compares
        ' against them.
        DaGr_Disziplinen_speichern()
        DaGr_Disziplinen_füllen()

        ProgBar1.Value = 0
        ProgBar1.Maximum = DSA.maxDimDaten
        lbl_Info_Aktion.Text = "auf bessere Disziplinen aus ""abgelegte Disziplinen"" prüfen...."

        ' The third protocol holds both the improvements and the slots filled from the
        ' all-disciplines grid.
        strDatei = ProgVariablen.PfadDaten & "Protokoll verbesserte Disziplinen.txt"
        protokoll = My.Computer.FileSystem.OpenTextFileWriter(strDatei, False, System.Text.Encoding.Default)
        protokoll.WriteLine("Protokoll verbesserte Disziplinen")
        protokoll.WriteLine()

        ' zeilen is shared by the improvement and fill passes, so the message below reports their
        ' sum.
        zeilen = 0
        ' Improvement phase: each filled slot is compared first with the best grid and then with
        ' the all-disciplines grid. A better row replaces the slot data.
        For DS As Integer = 0 To DSA.maxDimDaten
            ProgBar1.Value = DS
            Application.DoEvents()
            If Erwerber(DS).Nachname = "|" Then
                Continue For
            End If
            wertekennung = False
            With Sportwerte(DS)
                If .Disziplin1 <> "" Then
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        ' The operator comes from the discipline name. With ">" a larger grid
                        ' value is better, with "<" a smaller one; with any other result only the
                        ' stage test below can trigger a takeover.
                        strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value))
                        ' A row qualifies when its discipline equals the slot discipline and its
                        ' column 0 equals the record number.
                        If CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) = .Disziplin1 And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then
                            ' FuncWerte_vergleichen returns a number whose sign is tested: above 0
                            ' for ">" and below 0 for "<" marks the grid value as better than the
                            ' slot value.
                            If strOperator = ">" Then
                                If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert1) > 0 Then
                                    wertekennung = True
                                End If
                            ElseIf strOperator = "<" Then
                                If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert1) < 0 Then
                                    wertekennung = True
                                End If
                            End If
                            ' Only in the best grid, and only for a row whose group equals the
                            ' slot number, a higher grid stage also counts as better. For example,
                            ' a Silber row (2) against slot stage 1 sets wertekennung even if the
                            ' values are equal.
                            If DaGr_beste_Disziplinen.Item("xxxxGruppe", i).Value = 1 Then
                                StufeAlt = 0
                                Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                If Sportwerte(DS).byStufe1 < StufeAlt Then
                                    wertekennung = True
                                End If
                            End If
                            ' The slot takes value, stage, date, examiner and place from the grid
                            ' row; the discipline itself already matches.
                            If wertekennung Then
                                Sportwerte(DS).Wert1 = DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                ' The stage is stored as a number again, using the same Bronze,
                                ' Silber, Gold to 1, 2, 3 mapping, so unknown text gives 0.
                                Sportwerte(DS).byStufe1 = StufeAlt
                                Sportwerte(DS).Abnahmedatum1 = DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer1 = DaGr_beste_Disziplinen.Item("xxxxPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt1 = DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin1 & "  Wert: " & .Wert1 & "  verbessert")
                                protokoll.WriteLine()

                                ' The first better row ends the search, so later matching rows for
                                ' the same slot are not compared.
                                Exit For
                            End If
                        End If
                    Next i

                    wertekennung = False
                    ' The all-disciplines scan has no stage test. It compares with the slot value
                    ' that the best-grid scan may already have raised.
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value))
                        If CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) = .Disziplin1 And CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS Then
                            If strOperator = ">" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert1) > 0 Then
                                    wertekennung = True
                                End If
                            ElseIf strOperator = "<" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert1) < 0 Then
                                    wertekennung = True
                                End If
                            End If
                            If wertekennung Then
                                Sportwerte(DS).Wert1 = DaGr_alleDisziplinen.Item("yWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                Sportwerte(DS).byStufe1 = StufeAlt
                                Sportwerte(DS).Abnahmedatum1 = DaGr_alleDisziplinen.Item("yDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer1 = DaGr_alleDisziplinen.Item("yPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt1 = DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin1 & "  Wert: " & .Wert1 & "  verbessert")
                                protokoll.WriteLine()
                                Exit For
                            End If
                        End If
                    Next i
                End If

                wertekennung = False
                ' Slot 2 repeats both scans, with the stage test tied to group 2.
                If .Disziplin2 <> "" Then
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value))
                        If CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) = .Disziplin2 And CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then
                            If strOperator = ">" Then
                                If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert2) > 0 Then
                                    wertekennung = True
                                End If
                            ElseIf strOperator = "<" Then
                                If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert2) < 0 Then
                                    wertekennung = True
                                End If
                            End If
                            If DaGr_beste_Disziplinen.Item("xxxxGruppe", i).Value = 2 Then
                                StufeAlt = 0
                                Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                If Sportwerte(DS).byStufe2 < StufeAlt Then
                                    wertekennung = True
                                End If
                            End If
                            If wertekennung Then
                                Sportwerte(DS).Wert2 = DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                Sportwerte(DS).byStufe2 = StufeAlt
                                Sportwerte(DS).Abnahmedatum2 = DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer2 = DaGr_beste_Disziplinen.Item("xxxxPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt2 = DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin2 & "  Wert: " & .Wert2 & "  verbessert")
                                protokoll.WriteLine()
                                Exit For
                            End If
                        End If
                    Next i

                    wertekennung = False
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value))
                        If CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) = .Disziplin2 And CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS Then
                            If strOperator = ">" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert2) > 0 Then
                                    wertekennung = True
                                End If
                            ElseIf strOperator = "<" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert2) < 0 Then
                                    wertekennung = True
                                End If
                            End If
                            If wertekennung Then
                                Sportwerte(DS).Wert2 = DaGr_alleDisziplinen.Item("yWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                Sportwerte(DS).byStufe2 = StufeAlt
                                Sportwerte(DS).Abnahmedatum2 = DaGr_alleDisziplinen.Item("yDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer2 = DaGr_alleDisziplinen.Item("yPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt2 = DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin2 & "  Wert: " & .Wert2 & "  verbessert")
                                protokoll.WriteLine()
                                Exit For
                            End If
                        End If
                    Next i
                End If

                wertekennung = False
                If .Disziplin3 <> "" Then
                    ' Slot 3 tests the record number first and the discipline second; the match
                    ' condition is the same pair as in slots 1 and 2.
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        If CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then
                            If CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) = Sportwerte(DS).Disziplin3 Then
                                strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value))
                                If strOperator = ">" Then
                                    If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert3) > 0 Then
                                        wertekennung = True
                                    End If
                                ElseIf strOperator = "<" Then
                                    If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert3) < 0 Then
                                        wertekennung = True
                                    End If
                                End If
                                If DaGr_beste_Disziplinen.Item("xxxxGruppe", i).Value = 3 Then
                                    StufeAlt = 0
                                    Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                        Case "Bronze"
                                            StufeAlt = 1
                                        Case "Silber"
                                            StufeAlt = 2
                                        Case "Gold"
                                            StufeAlt = 3
                                    End Select
                                    If Sportwerte(DS).byStufe3 < StufeAlt Then
                                        wertekennung = True
                                    End If
                                End If
                                If wertekennung Then
                                    Sportwerte(DS).Wert3 = DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString
                                    StufeAlt = 0
                                    Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                        Case "Bronze"
                                            StufeAlt = 1
                                        Case "Silber"
                                            StufeAlt = 2
                                        Case "Gold"
                                            StufeAlt = 3
                                    End Select
                                    Sportwerte(DS).byStufe3 = StufeAlt
                                    Sportwerte(DS).Abnahmedatum3 = DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value.ToString
                                    Sportwerte(DS).Prüfer3 = DaGr_beste_Disziplinen.Item("xxxxPrüfer", i).Value.ToString
                                    Sportwerte(DS).AbnahmeOrt3 = DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", i).Value.ToString
                                    zeilen += 1
                                    protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin3 & "  Wert: " & .Wert3 & "  verbessert")
                                    protokoll.WriteLine()
                                    Exit For
                                End If
                            End If
                        End If
                    Next i

                    wertekennung = False
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value))
                        If CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) = .Disziplin3 And CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS Then
                            If strOperator = ">" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert3) > 0 Then
                                    wertekennung = True
                                End If
                            ElseIf strOperator = "<" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert3) < 0 Then
                                    wertekennung = True
                                End If
                            End If
                            If wertekennung Then
                                Sportwerte(DS).Wert3 = DaGr_alleDisziplinen.Item("yWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                Sportwerte(DS).byStufe3 = StufeAlt
                                Sportwerte(DS).Abnahmedatum3 = DaGr_alleDisziplinen.Item("yDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer3 = DaGr_alleDisziplinen.Item("yPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt3 = DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin3 & "  Wert: " & .Wert3 & "  verbessert")
                                protokoll.WriteLine()
                                Exit For
                            End If
                        End If
                    Next i
                End If

                wertekennung = False
                ' Slot 4 follows with the same two scans, with the stage test tied to group 4.
                If .Disziplin4 <> "" Then
                    For i = 0 To DaGr_beste_Disziplinen.Rows.Count - 1
                        If CInt(DaGr_beste_Disziplinen.Item(0, i).Value) = DS Then
                            If CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value) = Sportwerte(DS).Disziplin4 Then
                                strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value))
                                If strOperator = ">" Then
                                    If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert4) > 0 Then
                                        wertekennung = True
                                    End If
                                ElseIf strOperator = "<" Then
                                    If FuncWerte_vergleichen(DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString, .Wert4) < 0 Then
                                        wertekennung = True
                                    End If
                                End If
                            End If
                            If DaGr_beste_Disziplinen.Item("xxxxGruppe", i).Value = 4 Then
                                StufeAlt = 0
                                Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                If Sportwerte(DS).byStufe4 < StufeAlt Then
                                    wertekennung = True
                                End If
                            End If
                            If wertekennung Then
                                Sportwerte(DS).Disziplin4 = DaGr_beste_Disziplinen.Item("xxxxDisziplin", i).Value.ToString
                                Sportwerte(DS).Wert4 = DaGr_beste_Disziplinen.Item("xxxxWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_beste_Disziplinen.Item("xxxxStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                Sportwerte(DS).byStufe4 = StufeAlt
                                Sportwerte(DS).Abnahmedatum4 = DaGr_beste_Disziplinen.Item("xxxxDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer4 = DaGr_beste_Disziplinen.Item("xxxxPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt4 = DaGr_beste_Disziplinen.Item("xxxxAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin4 & "  Wert: " & .Wert4 & "  verbessert")
                                protokoll.WriteLine()
                                Exit For
                            End If
                        End If
                    Next i
                    wertekennung = False
                    For i = 0 To DaGr_alleDisziplinen.Rows.Count - 1
                        strOperator = ClassDSA.FuncstrOperator_finden(CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value))
                        If CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value) = .Disziplin4 And CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS Then
                            If strOperator = ">" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert4) > 0 Then
                                    wertekennung = True
                                End If
                            ElseIf strOperator = "<" Then
                                If FuncWerte_vergleichen(DaGr_alleDisziplinen.Item("yWert", i).Value.ToString, .Wert4) < 0 Then
                                    wertekennung = True
                                End If
                            End If
                            If wertekennung Then
                                Sportwerte(DS).Wert4 = DaGr_alleDisziplinen.Item("yWert", i).Value.ToString
                                StufeAlt = 0
                                Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                    Case "Bronze"
                                        StufeAlt = 1
                                    Case "Silber"
                                        StufeAlt = 2
                                    Case "Gold"
                                        StufeAlt = 3
                                End Select
                                Sportwerte(DS).byStufe4 = StufeAlt
                                Sportwerte(DS).Abnahmedatum4 = DaGr_alleDisziplinen.Item("yDatum", i).Value.ToString
                                Sportwerte(DS).Prüfer4 = DaGr_alleDisziplinen.Item("yPrüfer", i).Value.ToString
                                Sportwerte(DS).AbnahmeOrt4 = DaGr_alleDisziplinen.Item("yAbnahmeort", i).Value.ToString
                                zeilen += 1
                                protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin4 & "  Wert: " & .Wert4 & "  verbessert")
                                protokoll.WriteLine()
                                Exit For
                            End If
                        End If
                    Next i
                End If
            End With
        Next DS
        ' The improved slots are saved before the fill pass, which only looks at slots that are
        ' still empty.
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)

        ' The fill pass appends its lines to the same protocol under a heading of its own.
        protokoll.WriteLine()
        protokoll.WriteLine("aus allen abgelegte Disziplinen")
        protokoll.WriteLine()
        For DS As Integer = 0 To DSA.maxDimDaten
            ProgBar1.Value = DS
            Application.DoEvents()
            If Erwerber(DS).Nachname = "|" Then
                Continue For
            End If
            With Sportwerte(DS)
                ' An empty slot is filled from the all-disciplines grid only, never from the best
                ' grid.
                If .Disziplin1 = "" Then
                    For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                        ' The first row of the record whose group equals the slot number wins, for
                        ' example the first group-1 row of the record for slot 1.
                        If CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS And CInt(DaGr_alleDisziplinen.Item("yGruppe", i).Value) = 1 Then
                            Sportwerte(DS).Disziplin1 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value)
                            ' Value, date, examiner and place are read by column position 4 to 7,
                            ' matching the column order used when rows are added above.
                            Sportwerte(DS).Wert1 = DaGr_alleDisziplinen.Item(4, i).Value.ToString
                            StufeAlt = 0
                            Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                Case "Bronze"
                                    StufeAlt = 1
                                Case "Silber"
                                    StufeAlt = 2
                                Case "Gold"
                                    StufeAlt = 3
                            End Select
                            Sportwerte(DS).byStufe1 = StufeAlt
                            Sportwerte(DS).Abnahmedatum1 = DaGr_alleDisziplinen.Item(5, i).Value.ToString
                            Sportwerte(DS).Prüfer1 = DaGr_alleDisziplinen.Item(6, i).Value.ToString
                            Sportwerte(DS).AbnahmeOrt1 = DaGr_alleDisziplinen.Item(7, i).Value.ToString
                            ' zeilen keeps counting from the improvement pass.
                            zeilen += 1
                            protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin1 & "  Wert: " & .Wert1 & "  gesetzt")
                            protokoll.WriteLine()
                            Exit For
                        End If
                    Next i
                End If

                If .Disziplin2 = "" Then
                    For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                        If CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS And CInt(DaGr_alleDisziplinen.Item("yGruppe", i).Value) = 2 Then
                            Sportwerte(DS).Disziplin2 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value)
                            Sportwerte(DS).Wert2 = DaGr_alleDisziplinen.Item(4, i).Value.ToString
                            StufeAlt = 0
                            Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                Case "Bronze"
                                    StufeAlt = 1
                                Case "Silber"
                                    StufeAlt = 2
                                Case "Gold"
                                    StufeAlt = 3
                            End Select
                            Sportwerte(DS).byStufe2 = StufeAlt
                            Sportwerte(DS).Abnahmedatum2 = DaGr_alleDisziplinen.Item(5, i).Value.ToString
                            Sportwerte(DS).Prüfer2 = DaGr_alleDisziplinen.Item(6, i).Value.ToString
                            Sportwerte(DS).AbnahmeOrt2 = DaGr_alleDisziplinen.Item(7, i).Value.ToString
                            zeilen += 1
                            protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin2 & "  Wert: " & .Wert2 & "  gesetzt")
                            protokoll.WriteLine()
                            Exit For
                        End If
                    Next i
                End If

                If .Disziplin3 = "" Then
                    For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                        If CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS And CInt(DaGr_alleDisziplinen.Item("yGruppe", i).Value) = 3 Then
                            Sportwerte(DS).Disziplin3 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value)
                            Sportwerte(DS).Wert3 = DaGr_alleDisziplinen.Item(4, i).Value.ToString
                            StufeAlt = 0
                            Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                Case "Bronze"
                                    StufeAlt = 1
                                Case "Silber"
                                    StufeAlt = 2
                                Case "Gold"
                                    StufeAlt = 3
                            End Select
                            Sportwerte(DS).byStufe3 = StufeAlt
                            Sportwerte(DS).Abnahmedatum3 = DaGr_alleDisziplinen.Item(5, i).Value.ToString
                            Sportwerte(DS).Prüfer3 = DaGr_alleDisziplinen.Item(6, i).Value.ToString
                            Sportwerte(DS).AbnahmeOrt3 = DaGr_alleDisziplinen.Item(7, i).Value.ToString
                            zeilen += 1
                            protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin3 & "  Wert: " & .Wert3 & "  gesetzt")
                            protokoll.WriteLine()
                            Exit For
                        End If
                    Next i
                End If

                If .Disziplin4 = "" Then
                    For i = 0 To DaGr_alleDisziplinen.RowCount - 1
                        If CInt(DaGr_alleDisziplinen.Item(0, i).Value) = DS And CInt(DaGr_alleDisziplinen.Item("yGruppe", i).Value) = 4 Then
                            Sportwerte(DS).Disziplin4 = CStr(DaGr_alleDisziplinen.Item("yDisziplin", i).Value)
                            Sportwerte(DS).Wert4 = DaGr_alleDisziplinen.Item(4, i).Value.ToString
                            StufeAlt = 0
                            Select Case CStr(DaGr_alleDisziplinen.Item("yStufe", i).Value)
                                Case "Bronze"
                                    StufeAlt = 1
                                Case "Silber"
                                    StufeAlt = 2
                                Case "Gold"
                                    StufeAlt = 3
                            End Select
                            Sportwerte(DS).byStufe4 = StufeAlt
                            Sportwerte(DS).Abnahmedatum4 = DaGr_alleDisziplinen.Item(5, i).Value.ToString
                            Sportwerte(DS).Prüfer4 = DaGr_alleDisziplinen.Item(6, i).Value.ToString
                            Sportwerte(DS).AbnahmeOrt4 = DaGr_alleDisziplinen.Item(7, i).Value.ToString
                            zeilen += 1
                            protokoll.WriteLine("Bei DS:" & DS & "  " & Erwerber(DS).Nachname & ", " & Erwerber(DS).Vorname & " Disziplin: " & .Disziplin4 & "  Wert: " & .Wert4 & "  gesetzt")
                            protokoll.WriteLine()
                            Exit For
                        End If
                    Next i
                End If
            End With
        Next DS
        ' The filled slots are saved before the protocol is closed and evaluated.
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)

        protokoll.Close()

        ' The protocol is kept when improvements and fills together are above 0; for example, 2
        ' improvements and 1 fill give the message "3 Verbesserungen".
        If zeilen = 0 Then
            If IO.File.Exists(strDatei) Then
                Try
                    File.Delete(strDatei)
                Catch ex As Exception
                End Try
            End If
        Else
            bestdeAnzeige = True
            MsgBox(zeilen & " Verbesserungen wurden gefunden. Protokoll wird angezeigt" & lf2 & hinweis, MsgBoxStyle.Information, strPI)
            ClassProgs.OpenDocument(strDatei, "C:\Windows\Notepad.exe")
        End If

        strDatei = ProgVariablen.PfadDaten & "Protokoll falsche Disziplinen.txt"
        protokoll = My.Computer.FileSystem.OpenTextFileWriter(strDatei, False, System.Text.Encoding.Default)
        protokoll.WriteLine("Protokoll falsche Disziplinen")
        protokoll.WriteLine()

        anzeigen = False

        lbl_Info_Aktion.Visible = True
        Application.DoEvents()
        ProgBar1.Visible = True
        ProgBar1.Minimum = 0
        ProgBar1.Maximum = DaGr_alleDisziplinen.RowCount
        speicherdat = ""

        protokoll.Close()
        protokoll.Dispose()

        ' Sportwerte and both grids are saved once more and the grids reloaded, so the form shows
        ' the state after all phases.
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        DaGr_Disziplinen_speichern()
        DaGr_Disziplinen_füllen()

        If Not anzeigen Then
            If IO.File.Exists(strDatei) Then
                Try
                    File.Delete(strDatei)
                Catch ex As Exception
                End Try
            End If
        Else
            bestdeAnzeige = True
            MsgBox("Überprüfung auf richtige Disziplinen. Es gab Änderungen. Protokoll wird angezeigt" & lf2 & hinweis, MsgBoxStyle.Information, strPI)
            ClassProgs.OpenDocument(strDatei, "C:\Windows\Notepad.exe")
        End If

        protokoll.Close()
        protokoll.Dispose()

        DaGr_Disziplinen_speichern()
        DaGr_Disziplinen_füllen()

        ' The progress bar and status label are hidden before the file cleanup and the final
        ' messages.
        ProgBar1.Visible = False
        lbl_Info_Aktion.Text = ""
        lbl_Info_Aktion.Visible = False

        ' The all-disciplines data file is read into a list, reduced by
        ' ClassProgs.DeleteDoublicates and written back, and then the grid is reloaded from it.
        If File.Exists(ProgVariablen.PfadDaten_alleDisziplinen) Then
            Dim Zeil As String
            Dim meindatenliste As New List(Of String)
            Dim reader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten_alleDisziplinen)
            Zeil = ""
            While reader.EndOfStream = False
                Zeil = reader.ReadLine
                ' In Visual Basic a string compared with Nothing is compared as an empty string,
                ' so empty lines are dropped as well.
                If Zeil <> Nothing Then
                    meindatenliste.Add(Zeil)
                End If
            End While
            reader.Close()
            reader.Dispose()
            ' The list returned by DeleteDoublicates replaces the read list, and only that list is
            ' written back.
            meindatenliste = ClassProgs.DeleteDoublicates(meindatenliste)
            Dim objWriter As IO.StreamWriter
            ' The False argument replaces the file content with the reduced list instead of
            ' appending to it.
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadDaten_alleDisziplinen, False)
            For Each zeile As String In meindatenliste
                objWriter.WriteLine(zeile)
            Next
            objWriter.Close()
            objWriter.Dispose()

            ' The grids are filled again so they show the file without its duplicate lines.
            DaGr_Disziplinen_füllen()
        End If

        ' Without any reported change the form returns to the main menu through the back button.
        ' Otherwise the full data check is started through its menu item.
        If Not bestdeAnzeige Then
            MsgBox("Funktion abgeschlossen." & lf2 & "Programm schaltet aus technischen Gründen in das Hauptmenü", MsgBoxStyle.Information, strPI)
            btn_zurück.PerformClick()
        Else
            MsgBox("Es wurden Änderungen gefunden und berichtigt." & lf2 & "Bitte führen Sie eine komplette Datenüberprfung durch.", MsgBoxStyle.Information, strPI)
            ' PerformClick runs that menu item's handler directly, so the check starts without
            ' further user action.
            DatenüberprüfungInternToolStripMenuItem.PerformClick()
            Exit Sub
        End If


    End Sub

End Class
