' Converts a raw result string for the current participant into an integer score.
' Func_Punkte_prüfen chooses a pair of coefficients for each discipline, indexed by the gender
' byte. It parses the result either as seconds for track events or as metres for field events,
' applies a linear formula to speed or to the square root of the distance, and floors the result.
' Before that formula, disability-class factors may rescale the input: Func_Punkte_BJS_Beh_mtr
' handles field distances, and separate helpers handle times. Both functions read the participant
' from the shared Erwerber array at index DS, so DS must point at the right record before either
' is called, and the DSA mode flags decide which adjustments and which scoring path apply.
Imports System.Runtime.InteropServices


Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Multiplies a field distance by a factor chosen from three things: the discipline family, the
    ''' participant's byBJS_BehKl class (1 to 12) and the gender byte (0 or 1). Any other class or
    ''' gender value returns the distance unchanged. Example: Kugel, class 2, gender 0, input 5.0
    ''' gives 5.0 * 2.19 = 10.95.
    ''' </summary>
    Public Shared Function Func_Punkte_BJS_Beh_mtr(Meter As Double, Wettkampf As String) As Double
        ' The gender byte is read from the current record here, whereas Func_Punkte_prüfen
        ' receives it as a parameter.
        Dim GS As Byte = Start.Erwerber(Start.DS).byGeschlecht
        ' Eingabe keeps the unscaled input so that the check before the return can tell whether
        ' the 9999 factor was applied.
        Dim Eingabe As Double = Meter
        ' Families are matched by case-sensitive substring in the order Kugel, ball, Hochsprung,
        ' Weitsprung, and the first match wins. "Standweitsprung" has a lowercase w, so it matches
        ' none of them and is returned unscaled.
        If Wettkampf.Contains("Kugel") Then
            ' Classes 9 and 10 use the factor 1.0, so they leave the distance as entered.
            Select Case Start.Erwerber(Start.DS).byBJS_BehKl  'als Beispiel
                Case 1
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 2
                    If GS = 0 Then Meter = Meter * 2.19
                    If GS = 1 Then Meter = Meter * 1.61
                Case 3
                    If GS = 0 Then Meter = Meter * 2.52
                    If GS = 1 Then Meter = Meter * 1.88
                Case 4
                    If GS = 0 Then Meter = Meter * 2.2
                    If GS = 1 Then Meter = Meter * 1.56
                Case 5
                    If GS = 0 Then Meter = Meter * 2.24
                    If GS = 1 Then Meter = Meter * 1.7
                Case 6
                    If GS = 0 Then Meter = Meter * 3.83
                    If GS = 1 Then Meter = Meter * 2.58
                Case 7
                    If GS = 0 Then Meter = Meter * 2.06
                    If GS = 1 Then Meter = Meter * 1.52
                Case 8
                    If GS = 0 Then Meter = Meter * 1.74
                    If GS = 1 Then Meter = Meter * 1.4
                Case 9
                    If GS = 0 Then Meter = Meter * 1.0
                    If GS = 1 Then Meter = Meter * 1.0
                Case 10
                    If GS = 0 Then Meter = Meter * 1.0
                    If GS = 1 Then Meter = Meter * 1.0
                Case 11
                    If GS = 0 Then Meter = Meter * 1.66
                    If GS = 1 Then Meter = Meter * 1.72
                Case 12
                    If GS = 0 Then Meter = Meter * 3.25
                    If GS = 1 Then Meter = Meter * 2.26
            End Select

        ElseIf Wettkampf.Contains("ball") Then
            ' Any name containing lowercase "ball" lands here, which includes Wurfball, Schlagball
            ' and Schleuderball as named in Func_Punkte_prüfen.
            Select Case Start.Erwerber(Start.DS).byBJS_BehKl
                Case 1
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 2
                    If GS = 0 Then Meter = Meter * 2.98
                    If GS = 1 Then Meter = Meter * 2.5
                Case 3
                    If GS = 0 Then Meter = Meter * 3.61
                    If GS = 1 Then Meter = Meter * 3.19
                Case 4
                    If GS = 0 Then Meter = Meter * 3.32
                    If GS = 1 Then Meter = Meter * 2.5
                Case 5
                    If GS = 0 Then Meter = Meter * 3.39
                    If GS = 1 Then Meter = Meter * 2.56
                Case 6
                    If GS = 0 Then Meter = Meter * 4.7
                    If GS = 1 Then Meter = Meter * 4.07
                Case 7
                    If GS = 0 Then Meter = Meter * 2.8
                    If GS = 1 Then Meter = Meter * 2.43
                Case 8
                    If GS = 0 Then Meter = Meter * 2.17
                    If GS = 1 Then Meter = Meter * 2.04
                Case 9
                    If GS = 0 Then Meter = Meter * 1.0
                    If GS = 1 Then Meter = Meter * 1.0
                Case 10
                    If GS = 0 Then Meter = Meter * 1.0
                    If GS = 1 Then Meter = Meter * 1.0
                Case 11
                    If GS = 0 Then Meter = Meter * 1.0
                    If GS = 1 Then Meter = Meter * 1.0
                Case 12
                    If GS = 0 Then Meter = Meter * 3.47
                    If GS = 1 Then Meter = Meter * 3.69
            End Select
        ElseIf Wettkampf.Contains("Hochsprung") Then
            Select Case Start.Erwerber(Start.DS).byBJS_BehKl
                Case 1
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 2
                    If GS = 0 Then Meter = Meter * 1.58
                    If GS = 1 Then Meter = Meter * 1.25
                Case 3
                    ' A factor of 9999 marks a class and discipline pair that gets no distance;
                    ' the check after the Select turns such a product back into 0.
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999
                Case 4
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999
                Case 5
                    If GS = 0 Then Meter = Meter * 1.26
                    If GS = 1 Then Meter = Meter * 1.24
                Case 6
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999
                Case 7
                    If GS = 0 Then Meter = Meter * 1.44
                    If GS = 1 Then Meter = Meter * 1.54
                Case 8
                    If GS = 0 Then Meter = Meter * 1.25
                    If GS = 1 Then Meter = Meter * 1.21
                Case 9
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 10
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 11
                    If GS = 0 Then Meter = Meter * 1.27
                    If GS = 1 Then Meter = Meter * 1.26
                Case 12
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999
            End Select
        ElseIf Wettkampf.Contains("Weitsprung") Then
            ' Only names containing "Weitsprung" with a capital W reach this branch.
            Select Case Start.Erwerber(Start.DS).byBJS_BehKl
                Case 1
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 2
                    If GS = 0 Then Meter = Meter * 2.05
                    If GS = 1 Then Meter = Meter * 1.44
                Case 3
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999
                Case 4
                    If GS = 0 Then Meter = Meter * 1.53
                    If GS = 1 Then Meter = Meter * 1.48
                Case 5
                    If GS = 0 Then Meter = Meter * 1.31
                    If GS = 1 Then Meter = Meter * 1.25
                Case 6
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999
                Case 7
                    If GS = 0 Then Meter = Meter * 1.44
                    If GS = 1 Then Meter = Meter * 1.34
                Case 8
                    If GS = 0 Then Meter = Meter * 1.31
                    If GS = 1 Then Meter = Meter * 1.23
                Case 9
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 10
                    If GS = 0 Then Meter = Meter * 1.05
                    If GS = 1 Then Meter = Meter * 1.05
                Case 11
                    If GS = 0 Then Meter = Meter * 1.38
                    If GS = 1 Then Meter = Meter * 1.21
                Case 12
                    If GS = 0 Then Meter = Meter * 9999
                    If GS = 1 Then Meter = Meter * 9999

            End Select
        End If

        ' A distance scaled by the factor 9999 is reset to 0.
        If Meter = Eingabe * 9999 Then Meter = 0

        ' An input of 0 also returns 0, because 0 equals 0 * 9999, so the zero check cannot
        ' separate those two cases.
        Func_Punkte_BJS_Beh_mtr = Meter
    End Function

    ''' <summary>
    ''' Returns floored points for discipline Wettbewerb and result string Ergebnis, with GS
    ''' selecting coefficient index 0 or 1. A GS above 1 raises an index error inside the Try, which
    ''' ends in the format message and 0. Besides returning a value, this function may write the
    ''' score to a label on the input form.
    ''' </summary>
    Public Shared Function Func_Punkte_prüfen(Wettbewerb As String, Ergebnis As String, GS As Byte) As Integer
        ' 80m hurdles always uses the local coefficients, while every other discipline may be
        ' handed to Func_Punkte_prüfen_International. That delegated result is returned as it is
        ' and skips the negative-score handling at the end.
        If Wettbewerb <> "80m Lauf Hürden" Then
            ' Delegation needs age 16 or over, MK mode and no external MK flag; otherwise, names
            ' containing "Stein" are delegated only when the external thrower flag is set.
            If Erwerber(DS).intAlter >= 16 And DSA.flag_MK_Modus And Not flag_externer_MK Then
                Func_Punkte_prüfen = Func_Punkte_prüfen_International(Wettbewerb, Ergebnis, GS)
                Exit Function
            ElseIf flag_externer_MK_Werfer And Wettbewerb.Contains("Stein") Then
                Func_Punkte_prüfen = Func_Punkte_prüfen_International(Wettbewerb, Ergebnis, GS)
                Exit Function
            End If
        End If

        ' 0 is the default result. It remains when Wettbewerb is empty or when the Try block
        ' throws before the final assignment.
        Func_Punkte_prüfen = 0

        ' Sekunden stays 0 for field disciplines, and that value is what later separates track
        ' scoring from field scoring.
        Dim dbl_Y_Achse, dbl_X_Achse, Sekunden, Meter As Double
        Dim lngMtr_Position As Long

        ' An empty discipline skips parsing and also the minus-points label, so the function
        ' returns 0 with no side effect.
        If Wettbewerb = "" Then
        Else
            ' Any failure inside this block lands in the Catch: a failed parse, a substring out of
            ' range, a bad coefficient index, or an overflow when an infinite or NaN score is
            ' converted to Integer.
            Try
                'Standardwerte Laufen: Wert x = sec
                Dim dblX(1), dblY(1) As Double
                'Standardwerte Standweitsprung ig= Meter
                'Kugelstossen
                If Wettbewerb.Contains("Kugelsto") Then
                    ' These substring checks run before the Select Case, and no case there names
                    ' these throws, so the values set here are the ones used; as the existing
                    ' comments show, index 0 is the weiblich pair and index 1 the männlich pair.
                    dblX(0) = 1.279 : dblY(0) = 0.00398 '3-kg Kugel weiblich / attribut NJM 143.2 - 4.0§ - A = 3,369, B = 0,162 -> A = 3,797; B = 0,134
                    dblX(1) = 1.425 : dblY(1) = 0.0037  ' 5-KG Kugel männlich / attribut NJM 4.10 - A= 5,6100, B = 0,135 -> 5,875  0,1348
                End If
                'Diskuswerfen
                If Wettbewerb.Contains("Diskus") Then
                    dblX(0) = 1.0515 : dblY(0) = 0.0089 '1-KG Diskuss weiblich   attribut NJM 4.11 -- A= 5,8023  0,14035  -> 5,875  0,1348
                    dblX(1) = 1.4 : dblY(1) = 0.008
                End If
                'Speerwerfen
                If Wettbewerb.Contains("Speer") Then
                    dblX(0) = 0.422 : dblY(0) = 0.01012 '600-gr. Speer w attribut NJM 144 - 5§ - A= 6,0400 , B = 0,2025
                    dblX(1) = 0.35 : dblY(1) = 0.01052       '800-gr. Speer m attribut NJM 144 - 5§ - A= 7,55, B = 0,21
                End If

                ' Exact name match. A name that matches neither this Select nor the Contains
                ' checks above keeps all coefficients at 0, so its division by a zero divisor ends
                ' in the Catch.
                Select Case Wettbewerb
                    Case "60m Lauf Hürden"
                        Meter = 60
                        ' Replace removes the "sec" suffix, and CDbl parses the rest using the
                        ' current culture's decimal separator.
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))
                        dblX(0) = 2.1202 : dblY(0) = 0.0068
                        dblX(1) = 3.04 : dblY(1) = 0.0056
                    Case "80m Lauf Hürden"
                        Meter = 80
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))
                        dblX(0) = 2.01 : dblY(0) = 0.0078
                        dblX(1) = 1.40833 : dblY(1) = 0.00943

                    Case "100m Lauf Hürden"
                        Meter = 100
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))
                        dblX(0) = 2.015 : dblY(0) = 0.0081
                        ' Only index 0 is set for 100m hurdles, so with GS = 1 the divisor is 0,
                        ' the score becomes infinite, and the Integer conversion throws into the
                        ' Catch.
                        dblX(1) = 0 : dblY(1) = 0

                    Case "110m Lauf Hürden"
                        Meter = 110
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))
                        ' Only index 1 is set for 110m hurdles, so GS = 0 meets a zero divisor in
                        ' the same way.
                        dblX(0) = 0 : dblY(0) = 0
                        dblX(1) = 1.1422 : dblY(1) = 0.00918

                    Case "Laufen 50m"
                        Meter = 50
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))

                        '65 - 15 Jahre
                        'W männlich BJS: A 3,525 B 0,0066 , M männlich BJS: A 3,835 B 0,0072
                        If DSA.flag_BJS_Modus = True And Erwerber(DS).byBJS_BehKl > 0 Then Sekunden = Func_Punkte_BJS_Beh_Sek(Sekunden, Wettbewerb)

                        ' The disability-class time adjustments run on the parsed seconds before
                        ' the hand-timing offset and the formula are applied.
                        If DSA.flag_MK_Modus = True And Erwerber(DS).byBehindert > 0 Then Sekunden = Func_Punkte_MK_Beh_Sek(Sekunden, Wettbewerb)

                        dblX(0) = 3.648 : dblY(0) = 0.0066 ' w WESTDEUTSCHE LEICHTATHLETISCHE VERBÄNDE e.V. - Handbuch Punktrichten Technische Disziplinen - Seite 126 Tabelle 1.3
                        dblX(1) = 3.79 : dblY(1) = 0.0069

                    Case "Laufen 75m"
                        Meter = 75
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))

                        '65 - 15 Jahre
                        'W männliche BJS: A 3,525 B 0,0066 , M männlich BJS: A 3,835 B 0,0072
                        If DSA.flag_BJS_Modus = True And Erwerber(DS).byBJS_BehKl > 0 Then Sekunden = Func_Punkte_BJS_Beh_Sek(Sekunden, Wettbewerb)

                        If DSA.flag_MK_Modus = True And Erwerber(DS).byBehindert > 0 Then Sekunden = Func_Punkte_MK_Beh_Sek(Sekunden, Wettbewerb)

                        dblX(0) = 3.998 : dblY(0) = 0.0066
                        dblX(1) = 4.1 : dblY(1) = 0.00664
                    Case "Laufen 100m"
                        Meter = 100
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))

                        '65 - 15 Jahre
                        'W männliche BJS: A 3,525 B 0,0066 , M männlich BJS: A 3,835 B 0,0072 
                        'neue Formel seit 01.01.2020 für 100m bei Frauen: Y(Frau)= 4,0062 -0,00656x

                        If DSA.flag_BJS_Modus = True And Erwerber(DS).byBJS_BehKl > 0 Then Sekunden = Func_Punkte_BJS_Beh_Sek(Sekunden, Wettbewerb)

                        If DSA.flag_MK_Modus = True And Erwerber(DS).byBehindert > 0 Then Sekunden = Func_Punkte_MK_Beh_Sek(Sekunden, Wettbewerb)

                        dblX(0) = 4.0062 : dblY(0) = 0.00656 'WESTDEUTSCHE LEICHTATHLETISCHE VERBÄNDE e.V. - Handbuch Punktrichten Technische Disziplinen - Seite 126 Tabelle 1.3
                        dblX(1) = 4.341 : dblY(1) = 0.00676
                    Case "Laufen 200m"
                        Meter = 200
                        Sekunden = CDbl(Replace(Ergebnis, "sec", ""))
                        dblX(0) = 3.789 : dblY(0) = 0.00734
                        dblX(1) = 3.604 : dblY(1) = 0.0076
                    Case "400m Lauf"
                        Meter = 400
                        ' The time is read at fixed positions: the first character is whole
                        ' minutes and the two characters from index 5 are whole seconds, so
                        ' anything after them is ignored. A shorter string throws. Example: a
                        ' first character "1" and "05" at index 5 give 60 + 5 = 65 s.
                        Sekunden = CDbl(Ergebnis.Substring(0, 1)) * 60 + CDbl(Ergebnis.Substring(5, 2))
                        '4 - 10 Jahre W A 4,6000 , B 0,0250 , J weiblich A 2,8158 B 0,0073, m A 2,967 B 0,00716
                        dblX(0) = 2.81 : dblY(0) = 0.00716
                        dblX(1) = 2.967 : dblY(1) = 0.00716
                    Case "800m Lauf"
                        Meter = 800
                        Sekunden = CDbl(Ergebnis.Substring(0, 1)) * 60 + CDbl(Ergebnis.Substring(5, 2))
                        ' 800m and 1000m apply only the BJS time adjustment; the sprint distances
                        ' above also apply the MK one.
                        If DSA.flag_BJS_Modus = True And Erwerber(DS).byBJS_BehKl > 0 Then Sekunden = Func_Punkte_BJS_Beh_Sek(Sekunden, Wettbewerb)
                        dblX(0) = 2.0232 : dblY(0) = 0.00647 'analog zu BJS Juniorin
                        dblX(1) = 2.325 : dblY(1) = 0.00644
                    Case "1000m Lauf"
                        Meter = 1000
                        Sekunden = CDbl(Ergebnis.Substring(0, 1)) * 60 + CDbl(Ergebnis.Substring(5, 2))

                        If DSA.flag_BJS_Modus = True And Erwerber(DS).byBJS_BehKl > 0 Then Sekunden = Func_Punkte_BJS_Beh_Sek(Sekunden, Wettbewerb)

                        ' Only index 1 is set for 1000m and 1500m, so GS = 0 divides by zero and
                        ' ends in the Catch.
                        dblX(1) = 2.158                                        'männlich BJS x = 2.158
                        dblY(1) = 0.006
                    Case "1500m Lauf"
                        Meter = 1500
                        Sekunden = CDbl(Ergebnis.Substring(0, 1)) * 60 + CDbl(Ergebnis.Substring(5, 2))

                        dblX(1) = 1.19122
                        dblY(1) = 0.00613                                      '1 x männlich - 17,2102249 x + 0,0061331
                    Case "2000m Lauf"
                        Meter = 2000
                        ' From 2000m on, minutes take two characters. 3000m reads its seconds from
                        ' index 6 rather than 5.
                        Sekunden = CDbl(Ergebnis.Substring(0, 2)) * 60 + CDbl(Ergebnis.Substring(5, 2))

                        dblX(0) = 1.8
                        dblY(0) = 0.0054 'jetzt Y= weiblich -0,0036558X+1,8  war 0.006 'V 5 GER Bestenliste 2012
                        dblX(1) = 1.784 '                                        war 1,8
                        dblY(1) = 0.006 'männlich                                war 0.006  'V 5.1

                    Case "3000m Lauf"
                        Meter = 3000
                        Sekunden = CDbl(Ergebnis.Substring(0, 2)) * 60 + CDbl(Ergebnis.Substring(6, 2))
                        dblX(0) = 1.75
                        dblY(0) = 0.005
                        dblX(1) = 1.7 '                                        war 1,8
                        dblY(1) = 0.0058 'männlich                                war war 0.006  'V 5.1 INT Tabelle Seite 95 3000 m/2000Hm schaften bzw. europameisterschaften alltersgruppe M60 bis M75 Ver. 35f M14 - M75

                    ' Standweitsprung uses the Weitsprung coefficients, but its distance is
                    ' doubled in the field branch before the formula.
                    Case "Weitsprung", "Standweitsprung"
                        dblX(0) = 1.0935 : dblY(0) = 0.00208
                        dblX(1) = 1.15028 : dblY(1) = 0.00219
                    Case "Hochsprung"
                        dblX(0) = 0.8807 : dblY(0) = 0.00068
                        dblX(1) = 0.841 : dblY(1) = 0.0008
                    Case "Wurfball 200gr"
                        dblX(0) = 1.4149 : dblY(0) = 0.01039
                        dblX(1) = 1.936 : dblY(1) = 0.0124
                    Case "Schlagball 80gr"
                        dblX(0) = 2.0232 : dblY(0) = 0.00874
                        dblX(1) = 2.8 : dblY(1) = 0.011
                    Case "Schleuderball 1kg", "Schleuderball 1,5kg"
                        dblX(0) = 1.085 : dblY(0) = 0.00921
                        dblX(1) = 1.595
                        dblY(1) = 0.009125
                End Select

                ' The track path is taken whenever the parsed time is positive; every field
                ' discipline leaves Sekunden at 0 and goes to the Else branch.
                If Sekunden > 0.0 Then 'Bahnwettbewerb
                    ' Hand-timing offset in seconds, added to the measured time before speed is
                    ' computed; it stays 0 unless a mode flag and its hand-timing setting are both
                    ' set.
                    Dim byVerzögerung_Sekunden_BahnW As Single = 0

                    If DSA.flag_BJS_Modus = True And DSA.flag_Handmessung_BJS Then
                        ' Order matters here: the 300 m check runs second and overwrites the
                        ' first. Up to 300 m adds 0.24 s, 301 to 400 m adds 0.14 s, and longer
                        ' runs add nothing. Both mode blocks assign rather than add, so the offset
                        ' is never doubled.
                        If Meter <= 400 Then byVerzögerung_Sekunden_BahnW = 0.14
                        If Meter <= 300 Then byVerzögerung_Sekunden_BahnW = 0.24
                    End If
                    'MK-modus und Handmessung laut Einstellungen
                    If DSA.flag_MK_Modus = True And DSA.flag_Handmessung_MK Then
                        If Meter <= 400 Then byVerzögerung_Sekunden_BahnW = 0.14
                        If Meter <= 300 Then byVerzögerung_Sekunden_BahnW = 0.24
                    End If

                    ' Points = (speed in m/s minus A) / B. Example for Laufen 100m, GS 1, 12.5 s
                    ' with no offset: 100 / 12.5 = 8, then (8 − 4.341) / 0.00676 ≈ 541.3, which
                    ' floors to 541. With the 0.24 s offset, 100 / 12.74 ≈ 7.849 gives ≈ 518.97,
                    ' which floors to 518.
                    dbl_Y_Achse = (Meter / (Sekunden + byVerzögerung_Sekunden_BahnW) - dblX(GS)) / dblY(GS)

                Else 'Feldwettbewerb
                    ' InStr is 1-based, so the position minus 1 is the number of characters before
                    ' the first "m", and Substring takes exactly those from index 0. Without an
                    ' "m", the distance stays 0.
                    lngMtr_Position = InStr(Ergebnis, "m")
                    If lngMtr_Position <> 0 Then
                        ' CDbl parses the number before "m" using the current culture's decimal
                        ' separator.
                        dbl_X_Achse = CDbl(Ergebnis.Substring(0, CInt(lngMtr_Position - 1)))
                    End If

                    'Standweitsprung doppelte Meter
                    If Wettbewerb = "Standweitsprung" Then dbl_X_Achse *= 2

                    'Wettbewerb BJS 
                    If DSA.flag_BJS_Modus = True And Erwerber(DS).byBJS_BehKl > 0 Then dbl_X_Achse = Func_Punkte_BJS_Beh_mtr(dbl_X_Achse, Wettbewerb)
                    'Ergebnisumrechnung bei MK-Behinderte Weitsprung: wenn beide gefüllt sind
                    If DSA.flag_MK_Modus = True And flag_MK_mit_Behinderte And strBehindertenklasse(Erwerber(DS).byBehindert) <> "" Then dbl_X_Achse = Func_Punkte_mk_Beh_mtr(dbl_X_Achse, Wettbewerb)

                    ' Points = (square root of the distance minus A) / B. Example for Weitsprung,
                    ' GS 1, 5.00 m: √5 ≈ 2.23607, then (2.23607 − 1.15028) / 0.00219 ≈ 495.8,
                    ' which floors to 495. A distance of 0 gives −A/B, which is a negative score.
                    dbl_Y_Achse = (Math.Sqrt(dbl_X_Achse) - dblX(GS)) / dblY(GS)  'In Meter kein Wert null 0
                End If

                ' The floor is taken before the bonus is added, and Math.Floor rounds down toward
                ' negative infinity, so −3.2 becomes −4.
                If DSA.flag_MK_Modus And Erwerber(DS).intAlter < 7 Then
                    'dbl_Y_Achse muss auf MK_Punkte erhöht werden
                    Func_Punkte_prüfen = CInt(Math.Floor(dbl_Y_Achse)) + Einstellungen.intMK_PkteAddition
                Else
                    Func_Punkte_prüfen = CInt(Math.Floor(dbl_Y_Achse))
                End If
            Catch ex As Exception
                ' After the message, the function still reaches the label and clamp step with the
                ' return value still at 0.
                MsgBox("Eingabefehler Format !!")

            End Try

            ' When this setting is checked, the raw score is written to the label of the form's
            ' default instance and returned without clamping, so it can be negative. Otherwise, a
            ' negative score is replaced by 0.
            If frm_Einstellungen.chk_Minuspunkte_anzeigen.Checked Then
                My.Forms.frm_Dateneingabe.lbl_Minuspunkte_neu.Text = Func_Punkte_prüfen.ToString
            ElseIf Func_Punkte_prüfen < 0 Then
                Func_Punkte_prüfen = 0
            End If
        End If
    End Function

End Class
