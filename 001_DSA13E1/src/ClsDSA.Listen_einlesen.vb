' Loads and saves the program's plain-text data files into shared arrays, counters and settings
' objects, and draws the demo and advertising marks on printed pages. Every reader opens its file
' with Encoding.Default, and the list readers drop double-quote characters and blank lines. The
' list readers start their counter at -1 and raise it once per kept line, so each counter ends as
' the index of the last filled slot. The matching save routines write indices 0 through that
' counter, so a list that is saved and then read back keeps its order and length as long as no
' entry is blank or contains quotes. When a file is missing, most readers fall back to defaults,
' and some of them save those defaults at once.
Option Strict Off
Option Explicit On

Imports DSA13_E1.Start
Imports Microsoft.Office.Interop
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Data.OleDb

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports System.Drawing.Printing
Imports System.IO.Compression
Imports System.Runtime.InteropServices

Partial Public Class ClsDSA


    ''' <summary>
    ''' Reads a fixed, positional layout of 8 lines per entry for indices 0 through DSA.maxSparten,
    ''' with no field names in the file. Because the layout is fixed, one line too many or too few
    ''' shifts every later field. Once the stream is exhausted, ReadLine returns Nothing, so a short
    ''' file leaves the remaining entries holding Nothing or its converted value.
    ''' </summary>
    Public Sub PLUS_Sparten_einlesen_2()
        If System.IO.File.Exists(ProgVariablen.PfadDaten & "PLUS_Sparten.txt") Then
            Dim objReader As StreamReader = Nothing

            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten & "PLUS_Sparten.txt", System.Text.Encoding.Default)
                With objReader
                    For i = 0 To DSA.maxSparten
                        PLUS_Sparten(i).OrgNummer = .ReadLine
                        PLUS_Sparten(i).OrgDOSB_ID = .ReadLine
                        PLUS_Sparten(i).Bemerkung = .ReadLine
                        PLUS_Sparten(i).strOrgForm = .ReadLine

                        ' A stored "0" means the form field is empty. For OrgNummer, a stored "0"
                        ' is reassigned the numeric 0, and Option Strict Off lets that convert to
                        ' the field's type.
                        If PLUS_Sparten(i).strOrgForm = "0" Then PLUS_Sparten(i).strOrgForm = ""
                        If PLUS_Sparten(i).OrgNummer = "0" Then PLUS_Sparten(i).OrgNummer = 0

                        PLUS_Sparten(i).flag_PLUS_ok = .ReadLine
                        PLUS_Sparten(i).OrgAdresse = .ReadLine
                        PLUS_Sparten(i).OrgAbkz = .ReadLine
                        PLUS_Sparten(i).flag_Sportwerte = .ReadLine


                    Next
                    .Close()
                End With

            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in PLUS-Sparten einlesen...")
            Finally
                objReader.Close()
            End Try

        Else
            ' When there is no organisation file, all PLUS state is reset to first-order defaults
            ' and saved right away, so later starts see a consistent state.
            PLUS.PLUS_Anzahl_Org = 0
            PLUS.PLUS_bestellt_Anzahl_Org = 0
            PLUS.PLUS_Erstbestellung = True
            PLUS.PLUS_Version = False
            PLUS.dt_PLUS_Ablaufdatum = Nothing
            PLUS.dt_PLUS_bestellt = Nothing
            ClassDSA.PLUS_Einstellungen_speichern()
        End If

    End Sub

    ''' <summary>
    ''' Reads the 14-line-per-entry layout, which adds the strfrei line and five more flag lines and
    ''' skips the "0" normalisation of the 8-line variant. For example, with maxSparten = 9 the file
    ''' must hold 140 lines. A file written in one layout cannot be read with the other without
    ''' shifting the fields.
    ''' </summary>
    Public Sub PLUS_Sparten_einlesen_3()
        If System.IO.File.Exists(ProgVariablen.PfadDaten & "PLUS_Sparten.txt") Then
            Dim objReader As StreamReader = Nothing

            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten & "PLUS_Sparten.txt", System.Text.Encoding.Default)
                With objReader
                    For i = 0 To DSA.maxSparten
                        PLUS_Sparten(i).OrgNummer = .ReadLine
                        PLUS_Sparten(i).OrgDOSB_ID = .ReadLine
                        PLUS_Sparten(i).Bemerkung = .ReadLine
                        PLUS_Sparten(i).strOrgForm = .ReadLine


                        PLUS_Sparten(i).flag_PLUS_ok = .ReadLine
                        PLUS_Sparten(i).OrgAdresse = .ReadLine
                        PLUS_Sparten(i).OrgAbkz = .ReadLine
                        PLUS_Sparten(i).strfrei = .ReadLine
                        PLUS_Sparten(i).flag_Sportwerte = .ReadLine
                        PLUS_Sparten(i).flag_DSA = .ReadLine
                        PLUS_Sparten(i).flag_MK = .ReadLine
                        PLUS_Sparten(i).flag_KiLa = .ReadLine
                        PLUS_Sparten(i).flag_Spielfest = .ReadLine
                        PLUS_Sparten(i).flag_frei = .ReadLine

                    Next
                    .Close()
                End With

            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in PLUS-Sparten einlesen...")
            Finally
                objReader.Close()
            End Try

        Else
            PLUS.PLUS_Anzahl_Org = 0
            PLUS.PLUS_bestellt_Anzahl_Org = 0
            PLUS.PLUS_Erstbestellung = True
            PLUS.PLUS_Version = False
            PLUS.dt_PLUS_Ablaufdatum = Nothing
            PLUS.dt_PLUS_bestellt = Nothing
            ClassDSA.PLUS_Einstellungen_speichern()
        End If

    End Sub

    ''' <summary>
    ''' Widens the running age range in Einstellungen with the age of Erwerber(ds). The caller must
    ''' seed byMK_minAlter high and byMK_maxAlter low before the first call. For example, with a
    ''' range of 30 to 40 and an age of 25, the minimum becomes 25 and the maximum stays 40.
    ''' </summary>
    Public Sub Altersgrenzen_suchen(ds As Integer)

        With Erwerber(ds)
            If .intAlter < Einstellungen.byMK_minAlter Then
                Einstellungen.byMK_minAlter = .intAlter
            End If

            If .intAlter > Einstellungen.byMK_maxAlter Then Einstellungen.byMK_maxAlter = .intAlter
        End With
    End Sub


    ''' <summary>
    ''' Clearing the combo box before reading stops repeated calls from adding the same remarks
    ''' twice. If the file is missing, the current items stay untouched.
    ''' </summary>
    Public Sub BemerkungenBestellung_einlesen(Pfad As String)
        If System.IO.File.Exists(Pfad & "BemerkungenBestellung.txt") Then
            Dim objReader As StreamReader = Nothing
            Dim buffer As String

            frm_Bestellungen.cbo_BemerkungBestellung.Items.Clear()

            Try

                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & "BemerkungenBestellung.txt", System.Text.Encoding.Default)
                With objReader
                    While Not objReader.EndOfStream
                        ' Removes every double-quote character (Chr(34)). The following test
                        ' against Nothing is also true for an empty string, because VB string
                        ' comparison treats Nothing as "", so blank lines are skipped.
                        buffer = Replace(objReader.ReadLine(), Chr(34), "", 1, -1, CompareMethod.Binary)
                        If buffer <> Nothing Then
                            frm_Bestellungen.cbo_BemerkungBestellung.Items.Add(buffer)

                        End If
                    End While

                    .Close()
                End With

            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Bemerkungen Bestellung einlesen...")
            Finally
                objReader.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Overwrites the file (append = False) with one line per combo item, in display order. This is
    ''' the same file that BemerkungenBestellung_einlesen loads back into the box.
    ''' </summary>
    Public Sub BemerkungenBestellungen_speichern(Pfad As String)
        Dim objWriter As StreamWriter = Nothing

        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "BemerkungenBestellung.txt", False, System.Text.Encoding.Default)
            For Each objItem In frm_Bestellungen.cbo_BemerkungBestellung.Items
                objWriter.WriteLine(objItem.ToString())
            Next

            objWriter.Close()
        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in BemerkungenBestellung speichern...")

        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try

    End Sub

    Public Sub Länder_einlesen(Pfad As String)
        Dim buffer As String

        ' Starting at -1 puts the first kept line at index 0. An existing but empty file leaves
        ' maxLänder at -1.
        DSA.maxLänder = -1
        If System.IO.File.Exists(Pfad & "Länder.txt") Then
            Dim objReader As StreamReader = Nothing
            Try
                ' Opens the file with the same encoding that Länder_speichern writes, so umlauts
                ' survive a round trip.
                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & "Länder.txt", System.Text.Encoding.Default)
                With objReader
                    While Not objReader.EndOfStream
                        buffer = Replace(objReader.ReadLine(), Chr(34), "", 1, -1, CompareMethod.Binary)
                        If buffer <> Nothing Then
                            DSA.maxLänder += 1
                            strLänder(DSA.maxLänder) = buffer
                        End If
                    End While
                    .Close()
                End With

            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Länder einlesen...")
            Finally
                objReader.Close()
            End Try
        Else
            ' Without a file, the list holds one default country at index 0, and nothing is
            ' written back to disk here.
            DSA.maxLänder = 0
            strLänder(DSA.maxLänder) = "Deutschland"
        End If
        ' Settings are saved on every path, including after a read error has been shown.
        ClassDSA.DSAEinstellungen_speichern()

    End Sub

    ''' <summary>
    ''' Writes entries 0 through DSA.maxLänder. With maxLänder = -1 the loop does not run, and the
    ''' file is left empty.
    ''' </summary>
    Public Sub Länder_speichern(Pfad As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Länder.txt", False, System.Text.Encoding.Default)
            With objWriter
                For i = 0 To DSA.maxLänder
                    .WriteLine(strLänder(i))
                Next
                objWriter.Close()
            End With

        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Länder speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Loads both group lists in a fixed order; each one saves the settings on its own.
    ''' </summary>
    Public Sub Gruppen_einlesen(Pfad As String)
        Gruppe1_einlesen(Pfad)
        Gruppe2_einlesen(Pfad)

    End Sub

    Public Sub Gruppen_speichern(Pfad As String)
        Gruppe1_speichern(Pfad)
        Gruppe2_speichern(Pfad)

    End Sub

    Public Sub Gruppe1_einlesen(Pfad As String)
        Dim buffer As String

        ' Unlike Gruppe2_einlesen, a missing file here leaves an empty list (maxGruppe1 = -1), and
        ' no file is created.
        DSA.maxGruppe1 = -1
        If System.IO.File.Exists(Pfad & "Gruppe1.txt") Then
            Dim objReader As StreamReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & "Gruppe1.txt", System.Text.Encoding.Default)
                With objReader
                    While Not objReader.EndOfStream
                        buffer = Replace(objReader.ReadLine(), Chr(34), "", 1, -1, CompareMethod.Binary)
                        If buffer <> Nothing Then
                            DSA.maxGruppe1 += 1
                            strGruppe1(DSA.maxGruppe1) = buffer
                        End If
                    End While
                    .Close()
                End With

            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Gruppe1 einlesen...")
            Finally
                objReader.Close()
            End Try
        End If

        ClassDSA.DSAEinstellungen_speichern()


    End Sub

    Public Sub Gruppe1_speichern(Pfad As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Gruppe1.txt", False, System.Text.Encoding.Default)
            With objWriter
                For i = 0 To DSA.maxGruppe1
                    .WriteLine(strGruppe1(i))
                Next
                objWriter.Close()
            End With

        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Gruppe1 speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Reads the same one-entry-per-line format as Gruppe1_einlesen, but a missing file is replaced
    ''' by a default list.
    ''' </summary>
    Public Sub Gruppe2_einlesen(Pfad As String)
        Dim buffer As String

        DSA.maxGruppe2 = -1
        If System.IO.File.Exists(Pfad & "Gruppe2.txt") Then
            Dim objReader As StreamReader = Nothing
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & "Gruppe2.txt", System.Text.Encoding.Default)
                With objReader
                    While Not objReader.EndOfStream
                        buffer = Replace(objReader.ReadLine(), Chr(34), "", 1, -1, CompareMethod.Binary)
                        If buffer <> Nothing Then
                            DSA.maxGruppe2 = DSA.maxGruppe2 + 1
                            strGruppe2(DSA.maxGruppe2) = buffer
                        End If
                    End While
                    .Close()
                End With

            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Gruppe2 einlesen...")
            Finally
                objReader.Close()
            End Try
        Else
            ' The default single group "Ohne Gruppe" is written to ProgVariablen.PfadDaten
            ' whatever Pfad was given, so the next call finds a file only when Pfad is that
            ' folder.
            DSA.maxGruppe2 = 0
            strGruppe2(0) = "Ohne Gruppe"
            Gruppe2_speichern(ProgVariablen.PfadDaten)
        End If
        ClassDSA.DSAEinstellungen_speichern()


    End Sub

    Public Sub Gruppe2_speichern(Pfad As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & "Gruppe2.txt", False, System.Text.Encoding.Default)
            With objWriter
                For i = 0 To DSA.maxGruppe2
                    .WriteLine(strGruppe2(i))
                Next
                objWriter.Close()
            End With

        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Gruppe2 speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Makes sure the KSBs folder exists and fetches the two seed files when they are absent and
    ''' the internet flag is set. It then loads the list for the current LSBNr into strKSBSSB, with
    ''' maxKSBSSB as the last index.
    ''' </summary>
    Public Sub KSBSSB_einlesen()
        Dim objReader As StreamReader = Nothing

        System.IO.Directory.CreateDirectory(ProgVariablen.PfadDaten & "KSBs")
        If Not System.IO.File.Exists(ProgVariablen.PfadDaten & "KSBs\1_A.txt") And flag_Internet_ok Then
            ClassProgs.FuncDownloadFile(ProgVariablen.WebSiteDSA + "/Formulare/1_A.txt", ProgVariablen.PfadDaten & "KSBs\1_A.txt")
        End If
        ' The copy overwrites on every call, so 1.txt always mirrors 1_A.txt whenever that file is
        ' present.
        If System.IO.File.Exists(ProgVariablen.PfadDaten & "KSBs\1_A.txt") Then System.IO.File.Copy(ProgVariablen.PfadDaten & "KSBs\1_A.txt", ProgVariablen.PfadDaten & "KSBs\1.txt", True)

        If Not System.IO.File.Exists(ProgVariablen.PfadDaten & "KSBs\5_B.txt") And flag_Internet_ok Then
            ClassProgs.FuncDownloadFile(ProgVariablen.WebSiteDSA + "/Formulare/5_B.txt", ProgVariablen.PfadDaten & "KSBs\5_B.txt")
        End If
        If System.IO.File.Exists(ProgVariablen.PfadDaten & "KSBs\5_B.txt") Then System.IO.File.Copy(ProgVariablen.PfadDaten & "KSBs\5_B.txt", ProgVariablen.PfadDaten & "KSBs\5.txt", True)

        ' The file name comes from LSBNr. For example, LSBNr 5 reads KSBs\5.txt, the file
        ' refreshed from 5_B.txt above.
        Dim strDateiname As String = ProgVariablen.PfadDaten & "KSBs\" & LSBNr & ".txt"
        ' Set to -1 before the existence check, so a missing file leaves an empty list.
        maxKSBSSB = -1
        If System.IO.File.Exists(strDateiname) Then
            Dim buffer As String = ""

            ' This reader is read in a Try without Catch, so read errors reach the caller instead of a
            ' message box.
            Try
            objReader = My.Computer.FileSystem.OpenTextFileReader(strDateiname, System.Text.Encoding.Default)

            With objReader
                Select Case LSBNr
                    Case LSB.NRW
                        With frm_Hauptmenü
                            While Not objReader.EndOfStream
                                ' Strips the control character with code 4 from each line, and
                                ' blank lines are skipped.
                                buffer = Replace(objReader.ReadLine(), Chr(4), "", 1, -1, CompareMethod.Binary)
                                If buffer <> Nothing Then
                                    Dim strLSBName As String()
                                    maxKSBSSB += 1
                                    ' NRW lines are tab-separated, and only the first column is
                                    ' kept. For example, "Name<TAB>Rest" stores "Name".
                                    strLSBName = Split(buffer, Chr(9))
                                    strKSBSSB(maxKSBSSB) = strLSBName(0)
                                End If
                            End While
                        End With

                    Case Else
                        With frm_Hauptmenü

                            While Not objReader.EndOfStream
                                buffer = Replace(objReader.ReadLine(), Chr(4), "", 1, -1, CompareMethod.Binary)
                                If buffer <> Nothing Then
                                    maxKSBSSB += 1
                                    strKSBSSB(maxKSBSSB) = buffer
                                End If
                            End While
                        End With

                        If buffer <> Nothing Then strKSBSSB(maxKSBSSB) = buffer
                        ' The fixed office entry is appended only to lists other than NRW. For
                        ' example, a file with 12 non-blank lines ends the loop with maxKSBSSB =
                        ' 11, and this step puts the office entry at index 12.
                        maxKSBSSB += 1
                        strKSBSSB(maxKSBSSB) = "99 Geschäftsstelle LSB"
                End Select

                .Close()
            End With
            Finally
                If objReader IsNot Nothing Then objReader.Close()
            End Try
        End If
    End Sub

    Public Sub Preise_einlesen(Pfad As String, Preisliste As String)
        ' Eine Zeile je Preis: Urkunde Erw., Urkunde+Abz. Jugend, Abzeichen, Bandschnalle, Abz. bicolor, Bandschnalle bicolor
        If System.IO.File.Exists(Pfad & Preisliste) Then
            Dim objReader As StreamReader = Nothing
            Try
                ' Each line goes through CDbl, which parses with the current culture, so the
                ' decimal separator in the file must match the system locale. A missing or
                ' non-numeric line raises an error and shows a message box. Prices assigned before
                ' that line keep their new values, and the later ones keep their old values.
                objReader = My.Computer.FileSystem.OpenTextFileReader(Pfad & Preisliste, System.Text.Encoding.Default)
                With objReader
                    Preise.Urkunde_Erw = CDbl(.ReadLine)
                    Preise.Urkunde_Jug = CDbl(.ReadLine)
                    Preise.AbzBrSiGo = CDbl(.ReadLine)
                    Preise.BandschnalleBrSiGo = CDbl(.ReadLine)
                    Preise.AbzBicolor = CDbl(.ReadLine)
                    Preise.BandschnalleBicolor = CDbl(.ReadLine)
                    .Close()
                End With
            Catch Ex As Exception
                Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
                Beep()
                MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Preise einlesen...")
            Finally
                If objReader IsNot Nothing Then objReader.Close()
            End Try
        Else
            ' Preise DOSB ab 2024
            Preise.Urkunde_Erw = 3
            Preise.Urkunde_Jug = 1.25
            Preise.AbzBrSiGo = 1
            Preise.BandschnalleBrSiGo = 3
            Preise.AbzBicolor = 3
            Preise.BandschnalleBicolor = 4
            ' Passes the defaults to Preise_speichern under the same path and file name that this
            ' method reads.
            Preise_speichern(Pfad, Preisliste)
        End If

    End Sub
    ''' <summary>
    ''' Draws on the page through the print event's Graphics, with the origin at 20,20. Without the
    ''' full version, the letters D, E, M and O are placed diagonally at (20,20), (70,60), (110,100)
    ''' and (150,140).
    ''' </summary>
    Public Sub DemoDruck(e As System.Drawing.Printing.PrintPageEventArgs, quer As Boolean, Werbung As Boolean)
        Dim Breite As Integer = 20
        Dim Hoehe As Integer = 20

        If flag_Vollversion = False Then
            Dim strDemo1 As New Font("Comic Sans MS", 110)
            e.Graphics.DrawString("D", strDemo1, pr.FColor, Breite, Hoehe)
            e.Graphics.DrawString("E", strDemo1, pr.FColor, Breite + 50, Hoehe + 40)
            e.Graphics.DrawString("M", strDemo1, pr.FColor, Breite + 90, Hoehe + 80)
            e.Graphics.DrawString("O", strDemo1, pr.FColor, Breite + 130, Hoehe + 120)
        End If

        ' The vertical advertising text is printed when Werbung is requested and always in the
        ' demo version.
        If Werbung Or flag_Vollversion = False Then
            Dim fontWerbung8 As New Font("Comics Sans MS", 8, FontStyle.Bold)

            Dim drawFormat8 As New StringFormat()
            ' DirectionVertical makes the text run down the page from the given point, y = 20.
            drawFormat8.FormatFlags = StringFormatFlags.DirectionVertical
            Breite = 285
            ' The x position is 285 for landscape pages (quer) and 200 for portrait pages.
            If quer = False Then Breite = 200
            e.Graphics.DrawString(strWerbung, pr.Font8, pr.FColor, Breite, 20, drawFormat8)
        End If
    End Sub

End Class
