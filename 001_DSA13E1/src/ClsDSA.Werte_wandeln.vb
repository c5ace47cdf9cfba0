' Converts sports results between display strings with a unit suffix (such as "12,34sec",
' "05,20m", "2min 05sec", "08 Pkte") and the shorter forms used for other outputs. It also turns
' values into centimetres or seconds and rates a value against bronze, silver and gold thresholds.
' The functions keep no state of their own; they read shared settings from Start, such as
' akt_Jahr, textformat, strOperator, the threshold strings, and DS and strPI for message texts.
' The functions that strip units look for the unit tokens in a fixed order, and the first match
' that sets bolWandeln decides the result. The two functions that take a Format do the reverse:
' they pad the raw input to the fixed layout of that format.
Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.CompilerServices
Imports Ionic.Zip
Imports DSA13_E1.ClsDisziplinen
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports DSA13_E1.ClsAktiveWettkämpfe
Imports System.Data.SqlClient

Partial Public Class ClsDSA
    ''' <summary>
    ''' Removes the unit from a display value and keeps only the number. "05,20m" gives "5,20",
    ''' "2min 05sec" gives "2: 05", and "08 Pkte" gives "8 ". A value with no known unit is returned
    ''' unchanged.
    ''' </summary>
    Public Function FuncWertenachBLSVwandeln(ByVal Wert As String) As String
        Dim Ergebnis As String = ""
        ' InStr returns an Integer, so if a unit token starts past position 255 the implicit
        ' conversion to Byte throws an OverflowException.
        Dim MeterPos As Byte
        Dim MeterWert As String = ""
        Dim Zentimeter As String = ""
        Dim bolWandeln As Boolean

        ' Drops one leading zero from values longer than four characters. If the value has a
        ' comma, this happens only when the comma is the third character, so "05,20m" becomes
        ' "5,20m". A value with no comma, such as "08 Pkte", always loses its first zero.
        If Len(Wert) > 4 And Wert.Substring(0, 1) = "0" Then
            If Wert.Contains(",") Then
                If Wert.Substring(0, 1) = "0" And Wert.Substring(2, 1) = "," Then
                    Wert = Wert.Substring(1)
                End If
            Else
                If Wert.Substring(0, 1) = "0" Then
                    Wert = Wert.Substring(1)
                End If
            End If
        End If

        MeterPos = InStr(Wert, "Std")
        If MeterPos > 0 Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            ' InStr is 1-based, so MeterPos + 3 points one character past "Std" and skips the
            ' separator after it. For "1Std 05min" this reads "05", and the Std branch builds
            ' "1,05".
            Zentimeter = Wert.Substring(MeterPos + 3, 2)
            MeterWert &= "," & Zentimeter
            bolWandeln = True
        End If
        ' This check does not look at bolWandeln, and it also rewrites Wert itself. "2min 05sec"
        ' first becomes "2: 05sec", and MeterWert then becomes "2: 05" with the space kept.
        If Wert.Contains("min") Then
            Wert = Wert.Replace("min", ":")
            MeterWert = Wert.Replace("sec", "")
            bolWandeln = True
        End If
        ' The first "m" in the value is taken as the metre unit. "min" is also matched here, but
        ' by then bolWandeln is already set. "5,20m" gives "5,20".
        MeterPos = InStr(Wert, "m")
        If MeterPos > 0 And bolWandeln = False Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            bolWandeln = True
        End If
        MeterPos = InStr(Wert, "sec")
        If MeterPos > 0 And bolWandeln = False Then
            ' The length MeterPos - 2 also cuts off the digit just before "sec". After the zero
            ' strip, "09,87sec" becomes "9,87sec", and the result is "9,8".
            MeterWert = Wert.Substring(0, MeterPos - 2)
            bolWandeln = True
        End If
        MeterPos = InStr(Wert, "Pkte")
        If MeterPos > 0 And bolWandeln = False Then
            ' Only the "Pkte" token is cut, so the space before it stays. "8 Pkte" gives "8 ".
            MeterWert = Wert.Substring(0, MeterPos - 1)
            bolWandeln = True
        End If
        If bolWandeln = True Then
            Ergebnis = MeterWert
        Else
            Ergebnis = Wert
        End If

        Ergebnis = Ergebnis

        Return Ergebnis
    End Function

    ''' <summary>
    ''' Puts a display value into a comma form. Hours and minutes are joined to the next two digits
    ''' with a comma ("2min 05sec" gives "2,05"). Seconds are cut to tenths. Points lose their unit.
    ''' This function has no metre check, so "5,20m" comes back unchanged.
    ''' </summary>
    Public Function FuncWertevonDSAnachDOSBwandeln(Wert As String) As String
        Dim Ergebnis As String
        Dim MeterPos As Byte
        Dim MeterWert As String = ""
        Dim Zentimeter As String = ""
        Dim bolWandeln As Boolean

        MeterPos = InStr(Wert, "Std")

        If MeterPos > 0 Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            Zentimeter = Wert.Substring(MeterPos + 3, 2)
            MeterWert &= "," & Zentimeter
            bolWandeln = True
        End If
        MeterPos = InStr(Wert, "min")
        If MeterPos > 0 And bolWandeln = False Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            ' Same offset as the Std case: the two digits after "min " become the fraction part.
            Zentimeter = Wert.Substring(MeterPos + 3, 2)
            MeterWert &= "," & Zentimeter
            bolWandeln = True
        End If
        MeterPos = InStr(Wert, "sec")
        If MeterPos > 0 And bolWandeln = False Then
            ' From year 2018 on, the hundredths digit is simply cut off. Remove(MeterPos - 2)
            ' keeps "12,3" from "12,34sec".
            If Start.DSA.akt_Jahr > 2017 Then
                MeterWert = Wert.Remove(MeterPos - 2)
                bolWandeln = True
            Else
                ' Up to 2017, any hundredths digit other than zero rounds the tenth up. "12,34sec"
                ' reads "12,3", adds 0.1 and formats as "12,4", while "12,30sec" stays "12,3".
                ' CDbl uses the current culture, so the comma works as the decimal sign only under
                ' a culture that uses it.
                If Wert.Substring(MeterPos - 2, 1) <> "0" Then
                    MeterWert = CSng(CDbl(Wert.Substring(0, MeterPos - 2)) + 0.1).ToString("F1")
                Else
                    MeterWert = CSng(CDbl(Wert.Substring(0, MeterPos - 2))).ToString("F1")
                End If

                bolWandeln = True
            End If

        End If
        MeterPos = InStr(Wert, "Pkte")
        If MeterPos > 0 And bolWandeln = False Then
            ' The space before "Pkte" stays, so "08 Pkte" gives "08 ".
            MeterWert = Wert.Substring(0, MeterPos - 1)
            bolWandeln = True
        End If
        If bolWandeln = True Then
            Ergebnis = MeterWert
        Else
            Ergebnis = Wert
        End If
        Ergebnis = Ergebnis
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Prepares a value for the App by taking out the unit text and one leading zero. "02min 05sec"
    ''' gives "2:05", "09,87sec" gives "9,87", "05,20m" gives "5,20", and "08 Pkte" gives "08" with
    ''' its zero kept. If nothing is left after the unit is removed, such as for "sec" alone,
    ''' Substring(0, 1) throws.
    ''' </summary>
    Public Function FuncWertenachAppwandeln(ByVal Wert As String) As String
        Dim Ergebnis As String
        Dim MeterWert As String = ""
        Dim bolWandeln As Boolean

        If Wert.Contains("min") And Wert.Contains("sec") Then
            MeterWert = Replace(Wert, "min ", ":")
            MeterWert = Replace(MeterWert, "sec", "")
            If MeterWert.Substring(0, 1) = "0" Then MeterWert = MeterWert.Substring(1)
            bolWandeln = True
        ElseIf Wert.Contains("sec") Then
            MeterWert = Replace(Wert, "sec", "")
            If MeterWert.Substring(0, 1) = "0" Then MeterWert = MeterWert.Substring(1)
            bolWandeln = True
        ElseIf Wert.Contains("m") Then
            MeterWert = Replace(Wert, "m", "")
            If MeterWert.Substring(0, 1) = "0" Then MeterWert = MeterWert.Substring(1)
            bolWandeln = True
        ElseIf Wert.Contains(" Pkte") Then
            MeterWert = Replace(Wert, " Pkte", "")
            bolWandeln = True
        End If
        If bolWandeln = True Then
            Ergebnis = MeterWert
        Else
            Ergebnis = Wert
        End If

        Ergebnis = Ergebnis
        Return Ergebnis
    End Function

    ''' <summary>
    ''' Works like FuncWertevonDSAnachDOSBwandeln, with two differences. Hours and minutes are
    ''' joined with a colon ("2min 05sec" gives "2:05"). Metres are also handled, so "5,20m" gives
    ''' "5,20".
    ''' </summary>
    Public Function FuncWertenach_Prüfkarte_wandeln(ByVal Wert As String) As String
        Dim Ergebnis As String
        Dim MeterPos As Byte
        Dim MeterWert As String = ""
        Dim Zentimeter As String = ""
        Dim bolWandeln As Boolean

        MeterPos = InStr(Wert, "Std")
        If MeterPos > 0 Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            Zentimeter = Wert.Substring(MeterPos + 3, 2)
            MeterWert &= ":" & Zentimeter
            bolWandeln = True
        End If

        MeterPos = InStr(Wert, "min")
        If MeterPos > 0 And bolWandeln = False Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            Zentimeter = Wert.Substring(MeterPos + 3, 2)
            MeterWert &= ":" & Zentimeter
            bolWandeln = True
        End If
        ' This runs after the min check, so minute values have already set bolWandeln and are not
        ' cut at the "m" of "min".
        MeterPos = InStr(Wert, "m")
        If MeterPos > 0 And bolWandeln = False Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            bolWandeln = True
        End If
        MeterPos = InStr(Wert, "sec")
        If MeterPos > 0 And bolWandeln = False Then
            ' This uses the same year split and tenth rounding as the DOSB conversion: "12,34sec"
            ' gives "12,3" from 2018 on, and "12,4" up to 2017.
            If Start.DSA.akt_Jahr > 2017 Then
                MeterWert = Wert.Remove(MeterPos - 2)
                bolWandeln = True
            Else
                If Wert.Substring(MeterPos - 2, 1) <> "0" Then
                    MeterWert = CSng(CDbl(Wert.Substring(0, MeterPos - 2)) + 0.1).ToString("F1")
                Else
                    MeterWert = CSng(CDbl(Wert.Substring(0, MeterPos - 2))).ToString("F1")
                End If

                bolWandeln = True
            End If
        End If
        MeterPos = InStr(Wert, "Pkte")
        If MeterPos > 0 And bolWandeln = False Then
            MeterWert = Wert.Substring(0, MeterPos - 1)
            bolWandeln = True
        End If
        If bolWandeln = True Then
            Ergebnis = MeterWert
        Else
            Ergebnis = Wert
        End If

        Ergebnis = Ergebnis

        Return Ergebnis
    End Function

    ''' <summary>
    ''' Turns a "min sec" value into whole seconds with a ",0" suffix. Anything without "min" is
    ''' returned as it is.
    ''' </summary>
    Public Function FuncWerte_Min_nach_Sec_wandeln(ByVal Wert As String) As String
        Dim Ergebnis As String
        Dim MinString As String = ""
        Dim ZeitArr() As String
        Dim bolWandeln As Boolean

        If Wert.Contains("min") Then
            ZeitArr = Split(Wert, " ")
            ' The value must contain a space, or ZeitArr(1) throws. Val reads only the leading
            ' digits of each part, so "2min 05sec" gives 2 * 60 + 5 = 125, which becomes "125,0".
            ' A seconds fraction after a comma is ignored by Val.
            MinString = CStr(CSng(CSng(Val(ZeitArr(0)) * 60) + Val(ZeitArr(1)))) & ",0"
            bolWandeln = True
        End If

        If bolWandeln = True Then
            Ergebnis = MinString
        Else
            Ergebnis = Wert
        End If

        Ergebnis = Ergebnis

        Return Ergebnis
    End Function

    ''' <summary>
    ''' Turns a metre string into whole centimetres. It multiplies the metres by 100 and adds the
    ''' digits after the comma as centimetres.
    ''' </summary>
    Public Function FuncWerte_Meter_nach_Zentimeter_wandeln(ByVal Wert As String) As Integer
        Dim MeterString() As String
        Dim intZentimeter As Integer

        ' A seconds value holds no metres: after the message 0 is returned instead of converting it.
        If Wert.Contains("sec") Then
            Beep()
            MsgBox("hier stimmt was nicht...bitte prüfen." + vbLf + "Im Datensatz " & Start.DS & Start.lf2 &
                   "ist in einer Disziplin ein nicht korrekter Wert.", MsgBoxStyle.Critical, Start.strPI)
            Return 0
        End If
        Wert = Wert.Replace("m", "")
        MeterString = Split(Wert, ",")
        ' "5,20m" splits into "5" and "20": 5 * 100 = 500, then plus 20 gives 520. The fraction is
        ' added as whole centimetres, so "5,2m" gives 502. A tenths value must therefore already
        ' be padded to two digits, as FuncWerteDOSBnachDSAwandeln does.
        intZentimeter = CInt(CDbl(MeterString(0)) * 100)

        If MeterString.Length = 2 Then
            intZentimeter = CInt(intZentimeter + CDbl(MeterString(1)))
        End If

        Return intZentimeter
    End Function

    ''' <summary>
    ''' Rates a value against the current discipline's thresholds. It returns 0 for none, 1 for
    ''' bronze, 2 for silver or 3 for gold.
    ''' </summary>
    Public Function FuncStufe_Gruppe_erfüllt_prüfen(ByVal Wert As String) As Byte
        Dim Ergebnis As Byte
        Dim GoldWert As Byte = Nothing

        ' With no comparison operator set, the value counts as gold (3) without any check.
        If Start.strOperator = "" Then
            GoldWert = 3
            Ergebnis = GoldWert
        Else
            Try
                ' From 2018 on, the hundredths digit is replaced by 0 and the "sec" suffix is
                ' dropped. "12,34sec" becomes "12,30", and "123,45sec" becomes "123,40".
                If Start.DSA.akt_Jahr > 2017 Then
                    If Start.textformat = "##.##sec" Then
                        Wert = Wert.Remove(4)
                        Wert = Wert.Insert(4, "0")
                    ElseIf Start.textformat = "###.##sec" Then
                        Wert = Wert.Remove(5)
                        Wert = Wert.Insert(5, "0")
                    End If
                End If
                'ausgelagert wegen Fehlern beim Verg. 100m Lauf > 100m
                If Start.textformat = "" Or Start.textformat = "#" Or Start.textformat = "##" Then
                    ' Integer formats are compared as numbers. If the value or a threshold is not
                    ' numeric, the Catch below is triggered.
                    Dim Value As Integer = CInt(Wert)

                    ' The three checks run from bronze to gold, and each one overwrites the last.
                    ' The highest level reached wins. With ">", bronze 20, silver 25 and gold 35,
                    ' a value of 30 gives 2.
                    If Start.strOperator = ">" Then
                        If Value >= CInt(Start.strBronze) Then
                            GoldWert = 1
                        End If
                        If Value >= CInt(Start.strSilber) Then
                            GoldWert = 2
                        End If
                        If Value >= CInt(Start.strGold) Then
                            GoldWert = 3
                        End If
                    ElseIf Start.strOperator = "<" Then
                        If Value <= CInt(Start.strBronze) Then
                            GoldWert = 1
                        End If
                        If Value <= CInt(Start.strSilber) Then
                            GoldWert = 2
                        End If
                        If Value <= CInt(Start.strGold) Then
                            GoldWert = 3
                        End If
                    End If

                Else

                    ' All other formats are compared as text, one character at a time. This ranks
                    ' values correctly only when the value and the thresholds share the same
                    ' zero-padded layout. "09,50" sorts below "10,20", but "9,50" sorts above it.
                    If Start.strOperator = ">" Then
                        If Wert >= Start.strBronze Then
                            GoldWert = 1
                        End If
                        If Wert >= Start.strSilber Then
                            GoldWert = 2
                        End If
                        If Wert >= Start.strGold Then
                            GoldWert = 3
                        End If
                    ElseIf Start.strOperator = "<" Then
                        If Wert <= Start.strBronze Then
                            GoldWert = 1
                        End If
                        If Wert <= Start.strSilber Then
                            GoldWert = 2
                        End If
                        If Wert <= Start.strGold Then
                            GoldWert = 3
                        End If
                    End If
                End If

            Catch ex As Exception
                ' After the message, the method still returns the level reached before the
                ' failure, which is 0 if none was reached.
                MsgBox("hier stimmt was nicht...bitte prüfen." + vbLf + "Im Datensatz " & Start.DS, MsgBoxStyle.Critical, Start.strPI)
            End Try

            Ergebnis = GoldWert

        End If

        Return Ergebnis

    End Function

    ''' <summary>
    ''' Pads a bare result to the fixed display layout named by Format. Minutes and seconds are
    ''' split at the comma here. An unknown format gives "". For the minute formats, a seconds part
    ''' above 59 is noted and reported once, after the conversion.
    ''' </summary>
    Public Function FuncWerteDOSBnachDSAwandeln(Wert As String, Format As String) As String
        Dim Ergebnis As String = ""
        Dim WertArr() As String
        Dim bolPrüfeSekunde As Boolean

        ' VB string equality treats Nothing and "" the same, so an empty input also just beeps and
        ' returns "".
        If Wert = Nothing Then
            Beep()
        Else

            Select Case Format
                Case "#", "##"
                    Ergebnis = Wert
                ' A single digit gets a leading zero: "8" gives "08 Pkte".
                Case "## Pkte"
                    If CDbl(Wert) < 10 And Len(Wert) = 1 Then Wert = "0" & Wert
                    Wert &= " Pkte"
                    Ergebnis = Wert
                Case "#.##m"
                    If Wert.Contains(",") Then
                        WertArr = Split(Wert, ",")
                        ' A single fraction digit counts as tenths and gets a zero after it. "5,2"
                        ' gives "5,20m", and "5" gives "5,00m".
                        If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                        Wert = WertArr(0) & "," & WertArr(1) & "m"
                    Else
                        Wert &= ",00" & "m"
                    End If
                    Ergebnis = Wert
                Case "##.##m"
                    ' For the two-digit metre format, the whole metres are also padded. "5" gives
                    ' "05,00m", and "5,2" gives "05,20m".
                    If Wert.Length = 1 Then
                        Wert = "0" & Wert & ",00" & "m" '<--die 0 im Bereich 1 Stelle vor dem Punkt
                    ElseIf Wert.Contains(",") Then
                        WertArr = Split(Wert, ",")
                        If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                        If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0) 'weil MEP weglässt
                        Wert = WertArr(0) & "," & WertArr(1) & "m"
                    Else
                        Wert &= ",00" & "m"
                    End If
                    Ergebnis = Wert
                Case "#min ##sec"
                    ' Only a single-digit value gets ",00" added. A longer value without a comma
                    ' leaves WertArr with one element, and WertArr(1) then throws. "3,5" gives
                    ' "3min 50sec".
                    If Wert.Length = 1 Then Wert &= ",00"
                    WertArr = Split(Wert, ",")

                    ' CInt runs on the raw seconds part, so "3,75" is flagged as a wrong second.
                    ' The message shows only after the Select.
                    If CInt(WertArr(1)) > 59 Then bolPrüfeSekunde = True
                    If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                    Wert = WertArr(0) & "min " & WertArr(1) & "sec"
                    Ergebnis = Wert
                Case "##min ##sec"
                    If Not Wert.Contains(",") Then Wert &= ",00"
                    WertArr = Split(Wert, ",")

                    ' This CInt check runs outside the Try below, so a non-numeric seconds part
                    ' throws here and not in the Catch. "5,3" gives "05min 30sec".
                    If CInt(WertArr(1)) > 59 Then bolPrüfeSekunde = True
                    Try
                        If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                        If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0) 'weil MEP weglässt
                        Wert = WertArr(0) & "min " & WertArr(1) & "sec"
                    Catch ex As Exception
                        ' If the padding fails, the raw value gets "min 00sec" added.
                        Wert = Wert & "min 00sec"

                    End Try
                    Ergebnis = Wert
                Case "###min ##sec"
                    If Wert.Contains(",") Then
                        WertArr = Split(Wert, ",")
                        If CInt(WertArr(1)) > 59 Then bolPrüfeSekunde = True
                        If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                        ' The three checks together pad the minutes to three digits. "45" becomes
                        ' "045". "7" becomes "07" and then "007", because the last check sees two
                        ' characters with a value below 10.
                        If CDbl(WertArr(0)) < 100 And Len(WertArr(0)) = 2 Then WertArr(0) = "0" & WertArr(0)
                        If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0)
                        If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 2 Then WertArr(0) = "0" & WertArr(0)
                        Wert = WertArr(0) & "min " & WertArr(1) & "sec"
                    Else
                        ' Whole minutes with no comma are padded to three digits ("7" gives
                        ' "007min 00sec"). Values from 100 up to 998 are kept as they are. Values
                        ' of 999 or more are returned without any unit.
                        If CDbl(Wert) < 100 Then
                            Wert = Wert.PadLeft(3, "0"c) & "min 00sec"
                        ElseIf CDbl(Wert) < 999 Then
                            Wert = Wert & "min 00sec"
                        End If
                    End If
                    Ergebnis = Wert
                Case "##.##sec"
                    ' "9,5" gives "09,50sec", and "9" gives "09,00sec".
                    If Wert.Contains(",") Then
                        WertArr = Split(Wert, ",")
                        If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                        If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0)
                        Wert = WertArr(0) & "," & WertArr(1) & "sec"
                    Else
                        If CDbl(Wert) < 10 Then Wert = "0" & Wert
                        Wert &= ",00" & "sec"
                    End If
                    Ergebnis = Wert
            End Select

            If bolPrüfeSekunde Then
                MsgBox("Achtung:" & vbLf & "im Datensatz " & Start.DS & " ist ein falscher Sekundenwert" & Start.lf2 & "Bitte notieren und später prüfen.", MsgBoxStyle.Exclamation, Start.strPI)
            End If

            Ergebnis = Ergebnis
        End If
        Return Ergebnis
    End Function
    ''' <summary>
    ''' Does the same padding as FuncWerteDOSBnachDSAwandeln, but minutes and seconds are split at a
    ''' colon. There is no check for an empty input and no check for seconds above 59.
    ''' </summary>
    Public Function FuncWerteTabletnachDSAwandeln(Wert As String, Format As String) As String
        Dim Ergebnis As String = ""
        Dim WertArr() As String

        Select Case Format
            Case "#", "##"
                Ergebnis = Wert
            Case "## Pkte"
                If CDbl(Wert) < 10 And Len(Wert) = 1 Then Wert = "0" & Wert
                Wert &= " Pkte"
                Ergebnis = Wert
            Case "#.##m"
                If Wert.Contains(",") Then
                    WertArr = Split(Wert, ",")
                    If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                    Wert = WertArr(0) & "," & WertArr(1) & "m"
                Else
                    Wert &= ",00" & "m"
                End If
                Ergebnis = Wert
            Case "##.##m"
                If Wert.Length = 1 Then
                    Wert = "0" & Wert & ",00" & "m"   '<--die 0 im Bereich 1 Stelle vor dem Punkt
                ElseIf Wert.Contains(",") Then
                    WertArr = Split(Wert, ",")
                    If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                    If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0) 'weil MEP weglässt
                    Wert = WertArr(0) & "," & WertArr(1) & "m"
                Else
                    Wert &= ",00" & "m"
                End If
                Ergebnis = Wert
            Case "#min ##sec"
                ' "3" becomes "3:00" and gives "3min 00sec". "3:5" gives "3min 50sec", because a
                ' single seconds digit gets a zero after it.
                If Wert.Length = 1 Then Wert &= ":00"
                WertArr = Split(Wert, ":")

                If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                Wert = WertArr(0) & "min " & WertArr(1) & "sec"
                Ergebnis = Wert
            Case "##min ##sec"
                WertArr = Split(Wert, ":")
                ' A value without a colon has only one part, so WertArr(1) throws here. The Catch
                ' then returns it unpadded: "5" gives "5min 00sec". "5:30" gives "05min 30sec".
                Try
                    If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                    If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0) 'weil MEP weglässt
                    Wert = WertArr(0) & "min " & WertArr(1) & "sec"
                Catch ex As Exception
                    Wert = Wert & "min 00sec"

                End Try
                Ergebnis = Wert
            Case "###min ##sec"
                ' There is no fallback here, so a value without a colon throws at WertArr(1).
                ' "7:05" gives "007min 05sec" through the same three padding steps as the DOSB
                ' version.
                WertArr = Split(Wert, ":")

                If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                If CDbl(WertArr(0)) < 100 And Len(WertArr(0)) = 2 Then WertArr(0) = "0" & WertArr(0)
                If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0)
                If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 2 Then WertArr(0) = "0" & WertArr(0)
                Wert = WertArr(0) & "min " & WertArr(1) & "sec"
                Ergebnis = Wert
            Case "##.##sec"
                If Wert.Contains(",") Then
                    WertArr = Split(Wert, ",")
                    If CDbl(WertArr(1)) < 10 And Len(WertArr(1)) = 1 Then WertArr(1) &= "0"
                    If CDbl(WertArr(0)) < 10 And Len(WertArr(0)) = 1 Then WertArr(0) = "0" & WertArr(0)
                    Wert = WertArr(0) & "," & WertArr(1) & "sec"
                Else
                    If CDbl(Wert) < 10 Then Wert = "0" & Wert
                    Wert &= ",00" & "sec"
                End If
                Ergebnis = Wert
        End Select
        ' A format not listed above leaves Ergebnis as "".
        Ergebnis = Ergebnis

        Return Ergebnis
    End Function


End Class
