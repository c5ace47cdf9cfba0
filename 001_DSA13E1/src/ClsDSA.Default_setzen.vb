' Resets participant and performance records to default values, looks up the scoring data for a
' chosen discipline and checks an entered performance for plausibility. Erwerber_Default_setzen
' blanks one Erwerber entry and then passes the same index to Bestellungen_Default_setzen.
' Sportwerte_Default_setzen clears one or all four discipline slots of a Sportwerte entry,
' together with their result labels on frm_Dateneingabe. Daten_Disziplin_setzen works on the entry
' selected by DS and fills shared fields (DisziplinNr, strOperator, textformat, BJS_Gruppe,
' strBronze, strSilber, strGold) from per-gender tables, reloading those tables first when the
' disability class has changed. FuncBandbreite_Sportwerte_prüfen keeps
' flag_Bandbreite_Sportwerte_prüfen between calls, so a value it has rejected once is accepted on
' the next call.
Partial Public Class ClsDSA
    ''' <summary>
    ''' Overwrites every field of Erwerber(a), so a must be a valid index into Erwerber; the same
    ''' index goes to Bestellungen_Default_setzen at the end.
    ''' </summary>
    Public Sub Erwerber_Default_setzen(ByVal a As Integer)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'alle Texte, ganze Zahlen und Datumsungültig setzen
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        With Erwerber(a)

            ' Nachname is the only text set to "|" rather than empty, and Land is the only text
            ' with a non-empty default.
            .Nachname = "|"
            .Vorname = ""
            .Sparte = ""
            .Gruppe1 = ""
            .Gruppe2 = ""
            .Klasse = ""
            .Ort = ""
            .Weg = ""
            .EMail = ""
            .Telefon = ""
            .Land = "Deutschland"
            .Bemerkung = ""
            .Bemerkung_intern = ""
            .PKintern = ""
            .Titel = ""
            .intID_DOSB = 0
            .UrkNr = ""  'Urkundennummer
            .AK = ""  'Altersklasse
            .letzteUrkunde = ""  'Art der letzten Urkunde
            .letzteUrkNr = ""   'Urkundennummer der letzten Urkunde
            .BehinderungsKlasse = ""   'Behindertenklasse
            .Schwimmnachweis_Art = ""
            .Prüfer_für_Unterschrift = ""
            .strID_DOSB = ""
            .intAlter = 0

            .intLetzteUrkundeJahr = 0
            .intSchwimmnachweis_bis = 0

            'ganze Zahlen nicht negativ setzen:
            .intDSNr = a  'beginnend mit 0
            ' intDSNr just above takes the array index itself, so entry 0 gets number 0;
            ' intID_DOSB and intStNr are set to 0 a second time, which leaves the result
            ' unchanged.
            .intID_DOSB = 0
            .intDSfremd = 0
            .intStNr = 0   'Startnummer_bei_einzelnen_beider Abnahme
            .intRiege = 0                    'Riegennummer beim LG-Schießen
            .intStNr = 0
            'ganze Zahlen 0 setzen:
            .byBJS_Urkunde = 0
            .byBJS_BehKl = 0
            .byGeschlecht = 0        ' 1=männlich, 2=weiblich
            .byAK = 0                'jede AK wird durchnummeriert, w 1-10, m 11 - 20
            .byBehinderungProzent = 0  'Grad der Behinderung
            .byDSAsErw = 0
            .byDSAsJug = 0
            .byGesperrt = 0       'DB gesperrt
            .byDSAgesperrt = 0    'DSA gesperrt
            .byBJSgesperrt = 0    'BJS gesperrt
            .byMKgesperrt = 0     'MK gesperrt
            .byBehindert = 0      'Behinderung 1=gehbehindert, 2=nicht gehbehindert
            .byUrkunde = 0      'keine Urkunde gewünscht,   1=Urkunde gewünscht
            .byFamilie = 0
            .bySchwimmnachweisOK = 0       'Schwimmnachweis o K  ==2   (==1 hat nicht gereicht)
            .byDSA_Gold = 0          'höchstes DSA-â/Gold/Silber/Bronze das die Leistung erreicht,
            .byDSA_Silber = 0        '   um Urkunde zu erstellen, da Gold oder Bronzeurkunde schon vorhanden
            .byDSA_Bronze = 0
            .byVorhandenes_Abzeichen = 0
            .byGeneration = 0
            .byaktiv = 0

            .flag_Datenweitergabesperre = False
            .flag_fürAlles = False
            .flag_Gast = False
            .flag_Familienvertreter = False
            ' flag_verbessern is the only flag whose default is True.
            .flag_verbessern = True
            .flag_bezahlt = False
            .flag_beh_EndoPass = False
            .flag_beh_Gutachten = False
            .flag_StartNr_Gedruckt = False
            .flag_Fotosperre = False
            .Flag_DS_gelöscht = False
            .flag_Funktionäre_Urkunde_kostenfrei = False
            .flag_Funktionäre_Abzeichen_kostenfrei = False
            .flag_Funktionäre_Urkunde_kostenfrei_KSB = False
            .flag_Funktionäre_Abzeichen_kostenfrei_KSB = False

            ' Unset dates are marked with Date.MinValue.
            .dtLaufzettelgedruckt = Date.MinValue
            .dtPrüfkartegedruckt = Date.MinValue
            .dtUrkundegedruckt = Date.MinValue
            ' dtGeburt is the one date that gets "01.01.1000" instead of Date.MinValue.
            .dtGeburt = "01.01.1000"
            .dtSchwimmnachweis_am = Date.MinValue
            .dtUrkundendatei_geschrieben = Date.MinValue

            .Nutzer = ""
            .dtÄnderung = Date.MinValue
        End With
        ' Runs only after all person fields above are reset, with the same index a.
        Bestellungen_Default_setzen(a)
    End Sub

    ''' <summary>
    ''' Gruppe picks the slot to clear: 1 to 4 clear that one slot, 9 clears all four, and any other
    ''' value leaves both the record and the form untouched. Each cleared slot also resets its
    ''' result label on frm_Dateneingabe to white with no text, so the form matches the record at
    ''' once.
    ''' </summary>
    Public Sub Sportwerte_Default_setzen(ByVal a As Integer, ByVal Gruppe As Byte)
        With Sportwerte(a)
            Select Case Gruppe
                Case 1
                    .Disziplin1 = ""
                    .Wert1 = ""
                    ' Unset acceptance dates are the text "00.00.", not empty like the other
                    ' texts.
                    .Abnahmedatum1 = "00.00."
                    .Prüfer1 = ""
                    .intDisziplinNr1 = 0
                    .byStufe1 = 0
                    .AbnahmeOrt1 = ""
                    frm_Dateneingabe.lbl_Ergebnis1.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis1.Text = ""
                Case 2
                    .Disziplin2 = ""
                    .Wert2 = ""
                    .Abnahmedatum2 = "00.00."
                    .Prüfer2 = ""
                    .intDisziplinNr2 = 0
                    .byStufe2 = 0
                    .AbnahmeOrt2 = ""
                    frm_Dateneingabe.lbl_Ergebnis2.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis2.Text = ""
                Case 3
                    .Disziplin3 = ""
                    .Wert3 = ""
                    .Abnahmedatum3 = "00.00."
                    .Prüfer3 = ""
                    .intDisziplinNr3 = 0
                    .byStufe3 = 0
                    .AbnahmeOrt3 = ""
                    frm_Dateneingabe.lbl_Ergebnis3.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis3.Text = ""
                Case 4
                    .Disziplin4 = ""
                    .Wert4 = ""
                    .Abnahmedatum4 = "00.00."
                    .Prüfer4 = ""
                    .intDisziplinNr4 = 0
                    .byStufe4 = 0
                    .AbnahmeOrt4 = ""
                    frm_Dateneingabe.lbl_Ergebnis4.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis4.Text = ""

                ' Case 9 repeats the four single-slot blocks in the order 1 to 4.
                Case 9
                    .Disziplin1 = ""
                    .Wert1 = ""
                    .Abnahmedatum1 = "00.00."
                    .Prüfer1 = ""
                    .intDisziplinNr1 = 0
                    .byStufe1 = 0
                    .AbnahmeOrt1 = ""
                    frm_Dateneingabe.lbl_Ergebnis1.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis1.Text = ""

                    .Disziplin2 = ""
                    .Wert2 = ""
                    .Abnahmedatum2 = "00.00."
                    .Prüfer2 = ""
                    .intDisziplinNr2 = 0
                    .byStufe2 = 0
                    .AbnahmeOrt2 = ""
                    frm_Dateneingabe.lbl_Ergebnis2.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis2.Text = ""

                    .Disziplin3 = ""
                    .Wert3 = ""
                    .Abnahmedatum3 = "00.00."
                    .Prüfer3 = ""
                    .intDisziplinNr3 = 0
                    .byStufe3 = 0
                    .AbnahmeOrt3 = ""
                    frm_Dateneingabe.lbl_Ergebnis3.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis3.Text = ""

                    .Disziplin4 = ""
                    .Wert4 = ""
                    .Abnahmedatum4 = "00.00."
                    .Prüfer4 = ""
                    .intDisziplinNr4 = 0
                    .byStufe4 = 0
                    .AbnahmeOrt4 = ""
                    frm_Dateneingabe.lbl_Ergebnis4.BackColor = Color.White
                    frm_Dateneingabe.lbl_Ergebnis4.Text = ""

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Works on Erwerber(DS), so DS must point at the current person and the per-gender tables must
    ''' already be loaded. An empty Sportart returns at once and leaves all shared result fields as
    ''' the previous call set them.
    ''' </summary>
    Public Sub Daten_Disziplin_setzen(ByVal Sportart As String)

        If Sportart = "" Then
            Exit Sub
        End If

        Dim a As Byte

        'Gruppe und Nummer der Sportart ermitteln und Operator für Test auf größer oder kleiner

        If DSA.flag_DSA_Modus = True Then
            If Erwerber(DS).byBehindert = 0 Then
                If strBehKl <> vbNullString Then
                    strBehKl = vbNullString
                    WerteDateienDSA_undAKs_einlesen()
                End If
            Else
                If strBehKl <> Erwerber(DS).BehinderungsKlasse Then
                    strBehKl = Erwerber(DS).BehinderungsKlasse
                    WerteDateienDSA_undAKs_einlesen()
                End If
            End If
        End If

        ' These are the values left when no table entry matches: strBronze becomes "x" and the
        ' rest empty or 0; textformat is not reset here and keeps its previous value in that case.
        DisziplinNr = 0
        strOperator = ""
        strBronze = "x"
        strSilber = ""
        strGold = ""
        BJS_Gruppe = 0

        With Erwerber(DS)

            ' The upper bound is inclusive, so maxDisziplinen(g) + 1 entries are searched for
            ' gender g.
            For a = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)

                'mit diesem Inhalt des Array kann was nicht stimmen
                Dim c As String = strSportDisziplin(.byGeschlecht, a)

                ' The first entry whose name equals Sportart exactly wins; Exit Sub below means
                ' later entries with the same name are never read.
                If strSportDisziplin(Erwerber(DS).byGeschlecht, a) = Sportart Then

                    BJS_Gruppe = byGruppe(.byGeschlecht, a)
                    DisziplinNr = intDisziplinNr(.byGeschlecht, a)
                    strOperator = strVergleich(.byGeschlecht, a)
                    textformat = strFormat(.byGeschlecht, a)

                    ' The thresholds also depend on the age class byAK of the current person; Trim
                    ' removes any padding spaces around the table values.
                    strBronze = Trim(strBedingungBronze(.byGeschlecht, a, .byAK))
                    strSilber = Trim(strBedingungSilber(.byGeschlecht, a, .byAK))
                    strGold = Trim(strBedingungGold(.byGeschlecht, a, .byAK))
                    Exit Sub
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Returns True when the value is plausible, when the sport has no bounds here, or when the
    ''' check is skipped. A rejection shows a message and clears the shared flag.
    ''' </summary>
    Public Function FuncBandbreite_Sportwerte_prüfen(ByVal strSportart As String, ByVal strWert As String, ByVal strFormat As String) As Boolean

        FuncBandbreite_Sportwerte_prüfen = True

        ' A False flag means the previous call rejected a value; this call accepts without
        ' checking and rearms the flag. Example: Hochsprung "2,50m" is rejected and the flag
        ' becomes False; the next call, with any value or sport, returns True and sets the flag
        ' back to True.
        If flag_Bandbreite_Sportwerte_prüfen = False Then
            flag_Bandbreite_Sportwerte_prüfen = True
            Exit Function
        End If

        Dim i As Byte

        ' InStr gives the 1-based position of "sec" and Substring counts from 0, so Substring(i -
        ' 3, 2) takes the two characters just before "sec". Example: "12min 75sec" has "sec" at 9,
        ' so Substring(6, 2) is "75", and 75 > 59 rejects. This path returns without clearing the
        ' flag, so such a value cannot be confirmed by repeating it. Values containing "min" are
        ' expected to carry two second digits directly before "sec".
        If strWert.Contains("min") Then
            i = InStr(strWert, "sec")
            If Val(strWert.Substring(i - 3, 2)) > 59 Then
                Beep()
                MsgBox("Der Sekundenwert liegt nicht im Bereich von ""00"" bis ""59"".", MsgBoxStyle.OkOnly, strPI)
                Return False
            End If
        End If
        ' Matches any sport whose name contains either word; the result is set to False but the
        ' code runs on, so the message at the end still appears.
        If strSportart.Contains("Kugel") Or strSportart.Contains("Stein") Then
            If strWert >= "19,00m" Then FuncBandbreite_Sportwerte_prüfen = False
        End If

        ' All bounds are string comparisons done character by character, so they hold only when
        ' the value has the same digit layout as the bound. Example: "05,20m" < "19,00m" because
        ' "0" < "1". A sport not listed here keeps the result True.
        Select Case strSportart
            Case "Schwimmen 25m"
                ' The bound follows the entry format: two-digit seconds get a lower and an upper
                ' bound, three-digit seconds only an upper one.
                Select Case strFormat
                    Case "##.##sec"
                        If strWert < "10,00 sec" Or strWert >= "60,00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                    Case "###.##sec"
                        If strWert >= "200,00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                End Select
            Case "Schwimmen 200m"
                If strWert < "04min 00sec" Or strWert > "20min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Schwimmen 400m"
                If strWert < "04min 00sec" Or strWert > "30min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Schwimmen 800m"
                If strWert < "10min 00sec" Or strWert > "30min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Hochsprung"
                ' Accepted range runs from "0,50m" inclusive up to, but not including, "2,00m".
                If strWert < "0,50m" Or strWert >= "2,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Weitsprung"
                If strWert >= "8,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Standweitsprung"
                If strWert >= "3,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Schleuderball 1kg", "Schlagball 80gr", "Wurfball 200gr"
                If strWert >= "70,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Medizinballwurf 2kg"
                If strWert >= "20,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Laufen 30m"
                If strWert < "04,0sec" Or strWert > "16,0sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Laufen 50m"
                If strWert < "05,0sec" Or strWert > "25,0sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Laufen 100m"
                If strWert < "11,0sec" Or strWert > "40,0sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "800m Lauf"
                Select Case strFormat
                    ' With one minute digit the bound is "2min 00sec", otherwise "02min 00sec", so
                    ' that bound and value have the same width. Example: "1min 58sec" < "2min
                    ' 00sec" rejects.
                    Case "#min ##sec"
                        If strWert < "2min 00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                    Case Else
                        If strWert < "02min 00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                End Select
            Case "1000m Lauf"
                If strWert < "3min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "3000m Lauf"
                If strWert < "10min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "10000m Lauf"
                ' Three-digit minute bound, so it applies to values written with three minute
                ' digits.
                If strWert < "030min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Radfahren 5km"
                If strWert >= "80min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Radfahren 10km"
                If strWert >= "90min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Radfahren 20km"
                ' Two-digit minute format uses "10min 00sec"; every other format uses the
                ' three-digit bound "020min 00sec".
                Select Case strFormat
                    Case "##min ##sec"
                        If strWert < "10min 00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                    Case Else
                        If strWert < "020min 00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                End Select
            Case "Radfahren 200m flg.Start"
                Select Case strFormat
                    Case "##.##sec"
                        If strWert < "10,00sec" Or strWert >= "60,00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                    Case Else
                        ' For formats other than two-digit seconds only a lower bound is checked,
                        ' written with three second digits.
                        If strWert < "100,00sec" Then
                            FuncBandbreite_Sportwerte_prüfen = False
                        End If
                End Select
            Case "2000m Lauf"
                If strWert < "04min 00sec" Or strWert > "15min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Laufen 75m"
                If strWert < "05,0sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "1500m Lauf"
                If strWert < "06min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Rollstuhlfahren 50m", "Rollstuhlfahren 100m"
                If strWert >= "200,00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Handbike 10km"
                If strWert >= "200min 00sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "Volleyballweitschlag"
                ' Both ends are exclusive, so exactly "02,00m" or "19,00m" is rejected.
                If strWert <= "02,00m" Or strWert >= "19,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If

            Case "Keulenweitwurf"
                If strWert <= "02,00m" Or strWert >= "40,00m" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
            Case "400m Lauf"
                ' Lower bound written with a single minute digit.
                If strWert < "0min 50sec" Then
                    FuncBandbreite_Sportwerte_prüfen = False
                End If
        End Select
        ' Any rejection from the checks above ends here: a beep, a message naming the sport and
        ' value, and a False flag that makes the next call accept without checking, as the message
        ' invites the user to confirm again.
        If FuncBandbreite_Sportwerte_prüfen = False Then
            Beep()
            MsgBox("Der eingegebene Wert für" & lf2 & strSportart & "    " & strWert & lf2 & "liegt außerhalb der normalen Bandbreite." & lf2 & "Bitte Eingabe prüfen." & lf2 & "Eventuell ändern," & vbLf & "oder nochmals die TAB-Taste/Eingabe-Test bestätigen, um den Wert zu übernehmen.", MsgBoxStyle.Information, strPI)
            flag_Bandbreite_Sportwerte_prüfen = False
        End If

    End Function
End Class
