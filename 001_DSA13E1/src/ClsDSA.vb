' Turns stored record data into printable text and small derived values. Discipline names become
' column headings broken with vbLf, and certificate numbers are checked for their slash layout.
' Order flags are folded into a product, and ages are mapped onto age classes. The work relies on
' shared arrays (Erwerber, Bestellungen, strAK, strUrkunde, byMKUrkunde) and on the DSA mode
' flags. ByAK_feststellen returns an index into strAK, which is the same index StrAK_feststellen
' expects, so the age-class bounds in strAK must be filled in before either is called.
Partial Public Class ClsDSA

    ''' <summary>
    ''' Builds a heading split over two or three lines with vbLf. The unchanged name is the default,
    ''' and the If blocks run in order, so a later match overwrites an earlier one; moving a block
    ''' changes which heading wins. Split without a delimiter splits on spaces.
    ''' </summary>
    Function FuncÜberschrift_drucken(strDisziplin As String) As String
        ' 0.04.02 in Klasse übertragen
        FuncÜberschrift_drucken = strDisziplin
        ' An index beyond the words Split produced throws here. The catch then keeps whatever
        ' heading was assigned before the failure.
        Try
            Dim str() As String
            ' Formatanweisungen
            If strDisziplin.Contains("-") Then
                ' For example, "A-B" becomes "A" & vbLf & "B". The specific checks below can still
                ' replace this result.
                str = Split(strDisziplin, "-")
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
            End If
            If strDisziplin = "Standweitsprung" Then
                FuncÜberschrift_drucken = "Stand-" & vbLf & "weitsprung"
            ElseIf strDisziplin = "Zonenweitsprung" Then
                FuncÜberschrift_drucken = "Zonen-" & vbLf & "weitsprung"
            ElseIf strDisziplin.Contains("Kugel") = True Then
                ' Names containing "Kugel" need at least two words. The first word is replaced by
                ' "Kugel" and the second word moves to the next line.
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = "Kugel" & vbLf & str(1)
            ElseIf strDisziplin.Contains("zielstoß") = True Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = "Fußball" & vbLf & str(1)
            ElseIf strDisziplin.Contains("Handbike") = True Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
            ElseIf strDisziplin.Contains("Schwimmen") = True Or strDisziplin.Contains("Stein") = True Or _
                strDisziplin.Contains("Ziel") = True Or strDisziplin.Contains("Rad") = True Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
            ElseIf strDisziplin.Contains("Schlag") = True Or strDisziplin.Contains("Wurf") = True Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
            ElseIf strDisziplin.Contains("Volley") = True Then
                FuncÜberschrift_drucken = "Volleyball-" & vbLf & "weitschuss"
            ElseIf strDisziplin.Contains("Lauf") = True Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
                ' A run name containing "m H" keeps only its first word, followed by " Hürde" on
                ' the same line. This replaces the two-line form built just above.
                If strDisziplin.Contains("m H") = True Then
                    str = Split(strDisziplin)
                    FuncÜberschrift_drucken = str(0) & " Hürde"
                End If
            End If
            ' The "fahren" and "Dauer" checks are independent, so a name containing both ends with
            ' the "Dauer" form. That form uses the part before the first hyphen.
            If strDisziplin.Contains("Rollstuhl") Then
                If strDisziplin.Contains("fahren") Then
                    str = Split(strDisziplin)
                    FuncÜberschrift_drucken = str(0) & vbLf & "Rollstuhlfahren"
                    ' When the name itself starts with "Rollstuhlfahren", the word is hyphenated
                    ' over two lines and the second word follows on a third line.
                    If str(0) = "Rollstuhlfahren" Then FuncÜberschrift_drucken = "Rollstuhl-" & vbLf & "fahren" & vbLf & str(1)
                End If
                If strDisziplin.Contains("Dauer") Then
                    str = Split(strDisziplin, "-")
                    FuncÜberschrift_drucken = str(0) & vbLf & "Rollstuhlfahren"
                End If
            End If
            ' Ausdruck über 2 Spalten
            If strDisziplin.Contains("cour") Then
                str = Split(strDisziplin, "-")
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
            End If
            If strDisziplin.Contains("Seil") Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
                ' Each following check replaces the two-line result with three lines. If several
                ' of them match, the last one in the list wins.
                If strDisziplin.Contains("Doppeldurchschlag") Then FuncÜberschrift_drucken = str(0) & vbLf & "Doppel-" & vbLf & "durchschlag"
                If strDisziplin.Contains("Galoppschritt") Then FuncÜberschrift_drucken = str(0) & vbLf & "Galopp-" & vbLf & "schritt"
                If strDisziplin.Contains("rückwärts") Then FuncÜberschrift_drucken = str(0) & vbLf & "Grundsprung" & vbLf & "rückwärts"
                If strDisziplin.Contains("vorwärts") Then FuncÜberschrift_drucken = str(0) & vbLf & "Grundsprung" & vbLf & "vorwärts"
                If strDisziplin.Contains("Kreuz") Then FuncÜberschrift_drucken = str(0) & vbLf & "Kreuz-" & vbLf & "durchschlag"
            End If
            If strDisziplin.Contains("Schleuder") Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = "Schleuder-" & vbLf & "ball " & str(1)
            End If
            If strDisziplin.Contains("Geschick") = True Then
                FuncÜberschrift_drucken = "Geschick-" & vbLf & "lichkeits-" & vbLf & "gehen oP"
            End If
            ' Fußballzielstoß 0.3.6.0
            If strDisziplin.Contains("zielstoß") = True Then
                ' This repeats and overrides the earlier "zielstoß" branch. It needs at least
                ' three space-separated words; with fewer, str(2) throws and the error message is
                ' shown.
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = "Fußball-" & vbLf & "zielstoß" & vbLf & str(1) & " " & str(2)
            End If
            ' Names containing "LR" keep the first word on line one and join the second and third
            ' words on line two.
            If strDisziplin.Contains("LR") = True Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & vbLf & str(1) & " " & str(2)
            End If
            If strDisziplin = "Keulenweitwurf" Then
                FuncÜberschrift_drucken = "Keulen-" & vbLf & "weitwurf"
            End If
            If strDisziplin = "Fußballweitschuss" Then
                FuncÜberschrift_drucken = "Fußball-" & vbLf & "weitschuss"
            End If
            ' Non-"Dauer" walking names put the first two words on line one and the third word on
            ' line two. The "Dauer Walking" check below handles the excluded case.
            If strDisziplin.Contains("Walking") = True And strDisziplin.Contains("Dauer") = False Then
                str = Split(strDisziplin)
                FuncÜberschrift_drucken = str(0) & " " & str(1) & vbLf & str(2)
            End If
            If strDisziplin.Contains("Kegeln") = True Then
                str = Split(strDisziplin, "-")
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
            End If
            ' Dauer Walking
            If strDisziplin.Contains("Dauer Walking") Then
                FuncÜberschrift_drucken = "Dauer-" & vbLf & "walking"
            End If
            If strDisziplin = "Dauerschwimmen" Then FuncÜberschrift_drucken = "Dauer-" & vbLf & "schwimmen"
            ' Medizinballwurf
            If strDisziplin = "Medizinballwurf 2kg" Then FuncÜberschrift_drucken = "Medizin-" & vbLf & "ballwurf 2kg"
            If strDisziplin = "Medizinballwurf 1kg" Then FuncÜberschrift_drucken = "Medizin-" & vbLf & "ballwurf 1kg"
            If strDisziplin = "Weitsprung" Then FuncÜberschrift_drucken = "Weit-" & vbLf & "sprung"
            ' ******************   G E R Ä T T U R N E N **********************
            If strDisziplin.Contains("Turnen") Then
                ' Gymnastics names are expected as category:exercise, for example "X:Y", giving
                ' the category on line one and the exercise on line two. A name without a colon
                ' throws on str(1).
                str = Split(strDisziplin, ":")
                FuncÜberschrift_drucken = str(0) & vbLf & str(1)
                Dim strTurnen As String = str(0) ' Kategorie Turnen
                Dim strÜbung As String = str(1)
                ' Folgend immer die Einzelbezeichnung Bez. aufsplitten
                If strÜbung.Contains("Schulter") Or strÜbung.Contains("Kerze") Then
                    ' The exercise part after the colon is split again, so the heading grows to
                    ' three lines: the category, then the two halves of the exercise.
                    str = Split(strÜbung, "/")
                    FuncÜberschrift_drucken = strTurnen & vbLf & str(0) & vbLf & str(1)
                End If
                If strÜbung.Contains("Handstütz") Then
                    str = Split(strÜbung, "-")
                    FuncÜberschrift_drucken = strTurnen & vbLf & str(0) & vbLf & str(1)
                End If
                If strÜbung.Contains("Hüft") Then FuncÜberschrift_drucken = strTurnen & vbLf & "Hüft-" & vbLf & "aufschwung"
                If strÜbung.Contains("Sprunghocke") Then FuncÜberschrift_drucken = strTurnen & vbLf & "Sprunghocke als" & vbLf & "Stützsprung"
                If strÜbung.Contains("Schwingen") Then FuncÜberschrift_drucken = strTurnen & vbLf & "Schwingen an" & vbLf & "den Ringen"
                If strÜbung.Contains("Drehung") Then FuncÜberschrift_drucken = strTurnen & vbLf & "Sprung mit" & vbLf & "Drehung"
            End If
        Catch ex As Exception
            ' Any failure beeps and shows a critical message box titled strPI. The function then
            ' returns the partial heading instead of raising the error.
            Beep()
            MsgBox("Bei der Formatierung der Überschriften " & strDisziplin & " ist ein Problem aufgetaucht." & lf2 & _
                   "Der Ausdruck ist eventuell nicht vollständig." & lf2 & _
                   "Bitte wenden Sie sich an den Hersteller.", vbCritical, strPI)
        End Try
        Return FuncÜberschrift_drucken
    End Function ' FuncÜberschrift_drucken

    ''' <summary>
    ''' Returns a label only in multi-contest mode, looked up through byMKUrkunde(xds) into
    ''' strUrkunde. In every other mode the result is an empty string.
    ''' </summary>
    Function FuncUrkundenbezeichnung(xds As Integer) As String
        ' 040l1121
        Dim strBez As String = ""
        Dim xDSErwerber As Erwerber1 = Erwerber(xds)
        If DSA.flag_MK_Modus = True Then
            ' Multikampf nur eine Urkundenvariante
            strBez = strUrkunde(byMKUrkunde(xds))
        End If
        Return strBez
    End Function ' Urkundenbezeichnung

    ''' <summary>
    ''' Accepts only numbers with "/" at zero-based positions 6, 9 and 12. For example,
    ''' "ABCDEF/12/34/5" has slashes at 6, 9 and 12 and passes.
    ''' </summary>
    Function FuncUrkundennummer_prüfen(Urkunde As String) As Boolean
        ' Urkundennummer auf Gültigkeit prüfen 0.10.01
        Dim blnUrk As Boolean = False
        ' An empty number is rejected before Substring is reached.
        If Urkunde = "" Then Return blnUrk
        Dim byTmp As Byte
        Try
            If Urkunde.Substring(6, 1) = "/" Then byTmp += 1
            If Urkunde.Substring(9, 1) = "/" Then byTmp += 1
            If Urkunde.Substring(12, 1) = "/" Then byTmp += 1
            ' All three slashes are required. Two slashes leave byTmp at 2 and the result stays
            ' False.
            If byTmp = 3 Then blnUrk = True
        Catch ex As Exception
            ' Urkundennummer hat weniger als 13 Zeichen
        End Try
        Return blnUrk
    End Function

    ''' <summary>
    ''' Errechnet die Anzahl der Abzeichen-Bi-Color aus den Flags
    ''' </summary>
    ''' <param name="xDs">Datensatz-Nummer</param>
    ''' <returns>Anzahl der Abzeichen-Bi-Color aus den Flags</returns>
    ''' <remarks>Errechnet die Anzahl der Abzeichen-Bi-Color aus den Flags</remarks>
    Private Function FuncAbzBiColor(xDs As Integer) As Byte
        ' 0.07.03 Funktion übertragen in Klasse
        ' Errechnet die Anzahl der Abzeichen-Bi-Color aus den Flags
        Dim byAbzBicolor As Byte = 1
        ' Starts at 1 and multiplies by the value of every flag that is set. With no flag set the
        ' result is 1; with only AbzBiColor10 set it is 10.
        With Bestellungen(xDs)
            If .AbzBiColor5 = True Then byAbzBicolor *= 5
            If .AbzBiColor10 = True Then byAbzBicolor *= 10
            If .AbzBiColor15 = True Then byAbzBicolor *= 15
            If .AbzBiColor20 = True Then byAbzBicolor *= 20
            If .AbzBiColor25 = True Then byAbzBicolor *= 25
            If .AbzBiColor30 = True Then byAbzBicolor *= 30
            If .AbzBiColor35 = True Then byAbzBicolor *= 35
            If .AbzBiColor40 = True Then byAbzBicolor *= 40
            If .AbzBiColor45 = True Then byAbzBicolor *= 45
            If .AbzBiColor50 = True Then byAbzBicolor *= 50
            If .AbzBiColor55 = True Then byAbzBicolor *= 55
            If .AbzBiColor60 = True Then byAbzBicolor *= 60
            If .AbzBiColor65 = True Then byAbzBicolor *= 65
            If .AbzBiColor70 = True Then byAbzBicolor *= 70
            If .AbzBiColor75 = True Then byAbzBicolor *= 75
            If .AbzBiColor80 = True Then byAbzBicolor *= 80
        End With
        Return byAbzBicolor
    End Function

    ''' <summary>
    ''' Uses the same scheme for buckle flags. For example, with only BandschnalleBicolor20 set the
    ''' result is 1 × 20 = 20.
    ''' </summary>
    Private Function FuncBSBiColor(xDs As Integer) As Byte
        ' 0.07.03 Funktion in Klasse übertragen
        ' Errechnet die Anzahl der Bandschnallen BiColor aus den Flags
        Dim byBSBiColor As Byte = 1
        With Bestellungen(xDs)
            If .BandschnalleBicolor5 = True Then byBSBiColor *= 5
            If .BandschnalleBicolor10 = True Then byBSBiColor *= 10
            If .BandschnalleBicolor15 = True Then byBSBiColor *= 15
            If .BandschnalleBicolor20 = True Then byBSBiColor *= 20
            If .BandschnalleBicolor25 = True Then byBSBiColor *= 25
            If .BandschnalleBicolor30 = True Then byBSBiColor *= 30
            If .BandschnalleBicolor35 = True Then byBSBiColor *= 35
            If .BandschnalleBicolor40 = True Then byBSBiColor *= 40
            If .BandschnalleBicolor45 = True Then byBSBiColor *= 45
            If .BandschnalleBicolor50 = True Then byBSBiColor *= 50
            If .BandschnalleBicolor55 = True Then byBSBiColor *= 55
            If .BandschnalleBicolor60 = True Then byBSBiColor *= 60
            If .BandschnalleBicolor65 = True Then byBSBiColor *= 65
            If .BandschnalleBicolor70 = True Then byBSBiColor *= 70
            If .BandschnalleBicolor75 = True Then byBSBiColor *= 75
            If .BandschnalleBicolor80 = True Then byBSBiColor *= 80
        End With
        Return byBSBiColor
    End Function

    Function ByAK_feststellen(alter As Integer) As Byte
        ' Ermittelt aus tatsächlichem Alter die passende Altersklasse 0.05.64
        ' 0.08.28
        Dim byAK As Byte = 1
        ' In DSA or multi-contest mode, the result is 1 plus the number of classes from 2 to
        ' maxAltersklassen whose Val(strAK(b)) is at most the age. For example, bounds "10" and
        ' "12" with age 11 give 2.
        If DSA.flag_DSA_Modus = True Or DSA.flag_MK_Modus = True Then
            For b As Integer = 2 To maxAltersklassen
                If Val(strAK(b)) <= alter Then byAK += 1
            Next
        ElseIf DSA.flag_BJS_Modus = True Then
            For b As Integer = 2 To maxAltersklassen
                If strAK(b) = "*" Then Continue For ' Satz 3 Parameter-Leiste leer 0.08.28
                ' In BJS mode, the result is the highest class index whose bound is at most the
                ' age. Entries marked "*" are skipped. With the same bounds and age 11 the result
                ' is 2.
                If Val(strAK(b)) <= alter Then byAK = CByte(b)
            Next
        End If
        ' If no mode flag is set, or no bound is reached, the default class 1 is returned.
        Return byAK
    End Function

    Function StrAK_feststellen(AK As Integer, GS As Byte) As String
        ' Gender 0 adds the prefix "W" and any other value adds "M" to the age-class text. For
        ' example, strAK(AK) = "30" with GS = 1 gives "M30".
        If GS = 0 Then
            StrAK_feststellen = "W" & strAK(AK)
        Else
            StrAK_feststellen = "M" & strAK(AK)
        End If
    End Function

End Class
