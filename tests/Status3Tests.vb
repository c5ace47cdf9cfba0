Imports DSA13_E1

''' <summary>
''' Dateneingabe-Tabelle mit Urkunde ohne Schwimmnachweis, Status-Tabelle im BJS-Modus. Jedes
''' Szenario läuft in einem eigenen Prozess (Kindprozess), weil die Daten in Modul Start global sind.
''' </summary>
Public Class Status3Tests

    Public Shared Sub Szenarien_eintragen()

        ' Vier Gold ohne Schwimmnachweis eingegeben: Spalte "Urk." der Tabelle
        Szenarien("de_urkunde_ohne_schwimmnachweis") =
            Sub(args)
                ' Daten_anlegen and Erwerber_setzen come from DateneingabeTests. The swim-proof
                ' type, expiry and flag are cleared afterwards, so the record has no valid swim
                ' proof when the results are entered.
                DateneingabeTests.Daten_anlegen(1, args(0))
                DateneingabeTests.Erwerber_setzen(0, "Adler")
                With Start.Erwerber(0)
                    .Schwimmnachweis_Art = "" : .intSchwimmnachweis_bis = 0 : .bySchwimmnachweisOK = 0
                End With
                Start.DS = 0
                Dim f As New frm_Dateneingabe()
                f.GridErwerber_füllen()
                f.Datensatz_setzen()
                ' Each entry holds a group number, a discipline and a raw value. For each group
                ' the form is driven in a fixed order: choose the group, then the discipline, then
                ' take over the value.
                For Each w In {New Object() {1, "3000m Lauf", "13min 00sec"}, New Object() {2, "Hochsprung", "1,50m"},
                               New Object() {3, "Seilspringen", "35"}, New Object() {4, "Medizinball", "6,50m"}}
                    Aufrufen(f, "Gruppe_wählen", CByte(w(0)))
                    Aufrufen(f, "Disziplin_wählen", w(1))
                    Aufrufen(f, "FuncWert_übernehmen", CByte(w(0)), w(2))
                Next
                ' The grid is refilled after the entries so that the Urk. column reflects the new
                ' byUrkunde.
                f.GridErwerber_füllen()
                ' Printed as byUrkunde|cell text. The test expects 6 and the abbreviation G.
                Console.WriteLine("URK: " & Start.Erwerber(0).byUrkunde & "|" & CStr(Ctl(Of DataGridView)(f, "DaGr_Erwerber").Item("xUrkunde", 0).Value))
            End Sub

        ' BJS-Modus mit zwei Schülern, einem gesperrten Schüler und zwei Erwachsenen: Status-Tabelle
        Szenarien("status_bjs") =
            Sub(args)
                DateneingabeTests.Daten_anlegen(5, args(0))
                ' Ages 8, 10 and 12 lie inside the BJS range of 8 to 17 set below, and 30 and 50
                ' lie outside it. Index 2, Zwölf, is also blocked, which leaves Acht and Zehn as
                ' the expected visible rows.
                Dim namen = {"Acht", "Zehn", "Zwölf", "Erwachsen", "Alt"}, alter = {8, 10, 12, 30, 50}
                For i As Integer = 0 To 4
                    DateneingabeTests.Erwerber_setzen(i, namen(i))
                    Start.Erwerber(i).intAlter = alter(i)
                Next
                Start.Erwerber(2).byBJSgesperrt = 1
                Start.Einstellungen.byBJS_minAlter = 8 : Start.Einstellungen.byBJS_maxAlter = 17
                Start.ProgVariablen.PfadWertedateien = args(0) & "/Wertedateien/"
                Start.DSA.akt_Jahr = 2026
                Start.DSA.strBJS_Datum = "01.06.2026"
                File.WriteAllText(args(0) & "/BJS.txt", "")
                ' DSA mode is switched off and BJS mode on before MODUS_setzen runs, so it sees
                ' the BJS flags.
                Start.DSA.flag_DSA_Modus = False
                Start.DSA.flag_BJS_Modus = True
                Start.ClassDSA.MODUS_setzen()
                Dim f As New frm_Status()
                f.GridErwerber_füllen()
                ' The BJS table is a separate DataGridView from DaGr_Erwerber. Only its visible
                ' rows are joined into the output, in row order.
                Dim grid = Ctl(Of DataGridView)(f, "DaGr_BJS")
                Console.WriteLine("BJS: " & String.Join(",", Enumerable.Range(0, grid.RowCount).
                                  Where(Function(z) grid.Rows(z).Visible).Select(Function(z) CStr(grid.Item("xBJSNachname", z).Value))))
            End Sub
    End Sub

    <Fact>
    Public Sub Urkunde_ohne_Schwimmnachweis_steht_in_der_Dateneingabe_Tabelle()
        ' The trailing vbLf in the assertion makes the match end right after G, so a longer cell
        ' text would fail it.
        Dim aus = Starte(Nothing, "de_urkunde_ohne_schwimmnachweis", NeuerOrdner())
        ' Gold ohne Schwimmnachweis (6): abgekürzt wie in der Status-Tabelle
        Assert.Contains("URK: 6|G" & vbLf, aus)
    End Sub

    <Fact>
    Public Sub Status_BJS_zeigt_nur_die_aktiven_nicht_gesperrten_Schüler()
        Dim aus = Starte(Nothing, "status_bjs", NeuerOrdner())
        ' Line endings are normalized to vbLf so the trailing vbLf check also works when the
        ' output uses CRLF.
        Assert.Contains("BJS: Acht,Zehn" & vbLf, aus.Replace(vbCrLf, vbLf))
    End Sub

End Class
