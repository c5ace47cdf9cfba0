Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Wertedateien (Leistungstabellen) einlesen und prüfen.
''' Aufbau einer Wertedatei Werte_{M|W}_{DSA|BJS|MK}_yyyy.txt (UTF-8, ";" getrennt):
''' Zeile 1  Versionstext (strVersionWertedateien)
''' Zeile 2  maxAltersklassen;strAK(1);...;strAK(maxAltersklassen)
''' Zeile 3  maxDisziplinen (höchster Index)
''' danach je Disziplin eine Zeile wie die Analyse-Dateien (WerteDateien_einlesen_für_Analyse):
''' byGruppe;byStartlistenvordruck;intDisziplinNr;Disziplin;Vergleich;Format;(Bronze;Silber;Gold;) je Altersklasse
''' Die mitgelieferten Dateien liegen im Programmordner unter "Wertedateien\" und werden beim
''' ersten Lauf nach ProgVariablen.PfadWertedateien kopiert.
''' </summary>
Public Module mdWertedateien_neu

    ''' <summary>
    ''' Liest die DSA-Wertedateien für DSA.akt_Jahr (bei gesetzter strBehKl die der Behindertenklasse,
    ''' falls vorhanden) in die Tabellen W (0), M (1) und beide (2).
    ''' </summary>
    Public Sub WerteDateienDSA_undAKs_einlesen()
        Dim strM As String = "Werte_M_DSA_" & DSA.akt_Jahr & ".txt"
        Dim strW As String = "Werte_W_DSA_" & DSA.akt_Jahr & ".txt"

        flag_Behindertenwerte_vorhanden = False
        If strBehKl <> vbNullString Then
            Dim strKlasse As String = strBehKl
            If File.Exists(ProgVariablen.PfadWertedateien & "Werte_M_DSA_" & DSA.akt_Jahr & "_" & strKlasse & ".txt") Then
                strM = "Werte_M_DSA_" & DSA.akt_Jahr & "_" & strKlasse & ".txt"
                strW = "Werte_W_DSA_" & DSA.akt_Jahr & "_" & strKlasse & ".txt"
                flag_Behindertenwerte_vorhanden = True
            End If
        End If

        If Not File.Exists(ProgVariablen.PfadWertedateien & strM) Then Wertedateien_installieren("DSA")

        Daten_Array_löschen()
        Wertedatei_einlesen(strW, 0)
        Wertedatei_einlesen(strM, 1)
        Tabelle_MundW_zusammenfassen()
    End Sub

    ''' <summary>
    ''' Liest die BJS-Wertedateien (Punkte für Sieger-/Ehrenurkunde je Altersklasse) in die Tabellen 0 und 1.
    ''' </summary>
    Public Sub WerteDateienBJS_undAKs_einlesen(ByVal DateiM As String, ByVal DateiW As String)
        If Not File.Exists(ProgVariablen.PfadWertedateien & DateiM) Then Wertedateien_installieren("BJS")
        Daten_Array_löschen()
        Wertedatei_einlesen(DateiW, 0)
        Wertedatei_einlesen(DateiM, 1)
    End Sub

    ''' <summary>
    ''' Fasst die BJS-Disziplinen von M und W in der Tabelle 2 zusammen (Suche über alle Disziplinen).
    ''' </summary>
    Public Sub AlleDisziplinen_MundW_BJS_erfassen()
        Tabelle_MundW_zusammenfassen()
    End Sub

    ''' <summary>
    ''' Tabelle 2 = alle Disziplinen von M, dazu die nur bei W vorhandenen (nach Namen).
    ''' </summary>
    Private Sub Tabelle_MundW_zusammenfassen()
        Dim x As Integer = -1
        For GS As Integer = 1 To 0 Step -1
            For d As Integer = 0 To maxDisziplinen(GS)
                If strSportDisziplin(GS, d) = Nothing Then Continue For
                Dim flag_vorhanden As Boolean = False
                For i As Integer = 0 To x
                    If strSportDisziplin(2, i) = strSportDisziplin(GS, d) Then
                        flag_vorhanden = True
                        Exit For
                    End If
                Next
                If flag_vorhanden Then Continue For
                x += 1
                byGruppe(2, x) = byGruppe(GS, d)
                byStartlistenvordruck(2, x) = byStartlistenvordruck(GS, d)
                intDisziplinNr(2, x) = intDisziplinNr(GS, d)
                strSportDisziplin(2, x) = strSportDisziplin(GS, d)
                strVergleich(2, x) = strVergleich(GS, d)
                strFormat(2, x) = strFormat(GS, d)
                For k As Integer = 1 To maxAltersklassen
                    strBedingungBronze(2, x, k) = strBedingungBronze(GS, d, k)
                    strBedingungSilber(2, x, k) = strBedingungSilber(GS, d, k)
                    strBedingungGold(2, x, k) = strBedingungGold(GS, d, k)
                Next
            Next
        Next
        ' leere Tabelle: Zeile 0 ohne Disziplin (die Schleifen über die Tabellen laufen mit Byte-Zählern)
        maxDisziplinen(2) = Math.Max(x, 0)
        strVersionWertedateien(2) = strVersionWertedateien(1)
    End Sub

    ''' <summary>
    ''' Liest eine Wertedatei aus ProgVariablen.PfadWertedateien in die Tabelle GS.
    ''' </summary>
    Private Sub Wertedatei_einlesen(ByVal strDatei As String, ByVal GS As Byte)
        Dim a() As String
        Dim spa As Integer

        maxDisziplinen(GS) = 0
        If Not File.Exists(ProgVariablen.PfadWertedateien & strDatei) Then
            Beep()
            MsgBox("Die Wertedatei" & lf2 & ProgVariablen.PfadWertedateien & strDatei & lf2 &
                   "ist nicht vorhanden." & lf2 & "Die Leistungen können nicht bewertet werden.", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If

        Dim MyReader As StreamReader = Nothing
        Try
            MyReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadWertedateien & strDatei, System.Text.Encoding.UTF8)
            With MyReader
                strVersionWertedateien(GS) = .ReadLine

                a = Split(.ReadLine, ";")
                maxAltersklassen = CInt(a(0))
                For i = 1 To maxAltersklassen
                    strAK(i) = a(i)
                Next i

                Dim intMax As Integer = CInt(.ReadLine)
                For x = 0 To intMax
                    a = Split(.ReadLine, ";")
                    byGruppe(GS, x) = CByte(a(0))
                    byStartlistenvordruck(GS, x) = CByte(a(1))
                    intDisziplinNr(GS, x) = CInt(a(2))
                    strSportDisziplin(GS, x) = a(3)
                    strVergleich(GS, x) = a(4)
                    strFormat(GS, x) = a(5)
                    spa = 6
                    For i = 1 To maxAltersklassen
                        strBedingungBronze(GS, x, i) = a(spa)
                        strBedingungSilber(GS, x, i) = a(spa + 1)
                        strBedingungGold(GS, x, i) = a(spa + 2)
                        spa = spa + 3
                    Next i
                    maxDisziplinen(GS) = x
                Next x
                .Close()
            End With

        Catch ex As Exception
            Dim msg As String = ex.Message & vbCrLf & vbCrLf & "Source: " & ex.StackTrace
            Beep()
            MsgBox("Die Wertedatei " & strDatei & " ist fehlerhaft." & lf2 & msg, MsgBoxStyle.Critical, "Fehler in Wertedatei einlesen...")
        Finally
            If MyReader IsNot Nothing Then MyReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Löscht die Tabellen aller drei Geschlechter.
    ''' </summary>
    Public Sub Daten_Array_löschen()
        For GS As Integer = 0 To 2
            maxDisziplinen(GS) = 0
            strVersionWertedateien(GS) = ""
            For d As Integer = 0 To maxDimDisziplinen
                byGruppe(GS, d) = 0
                byStartlistenvordruck(GS, d) = 0
                intDisziplinNr(GS, d) = 0
                strSportDisziplin(GS, d) = Nothing
                strVergleich(GS, d) = ""
                strFormat(GS, d) = ""
                For k As Integer = 0 To maxDimAltersklassen
                    strBedingungBronze(GS, d, k) = "x"
                    strBedingungSilber(GS, d, k) = ""
                    strBedingungGold(GS, d, k) = ""
                Next
            Next
        Next
    End Sub

#Region "Wertedateien prüfen"

    ''' <summary>
    ''' Kopiert die mitgelieferten Wertedateien Werte_*_{Art}_yyyy*.txt aus dem Programmordner
    ''' (Unterordner "Wertedateien") nach ProgVariablen.PfadWertedateien, soweit sie dort fehlen.
    ''' Fehlt das aktuelle (nicht künftige) Jahr, wird die neueste mitgelieferte Datei unter dem
    ''' Namen des aktuellen Jahres übernommen.
    ''' </summary>
    Private Sub Wertedateien_installieren(ByVal Art As String)
        Dim strQuelle As String = ProgVariablen.PfadProgramm & "\Wertedateien\"
        If Not Directory.Exists(strQuelle) Then Exit Sub
        If Not Directory.Exists(ProgVariablen.PfadWertedateien) Then Directory.CreateDirectory(ProgVariablen.PfadWertedateien)

        ' neuestes mitgeliefertes Jahr bis akt_Jahr, sonst das älteste danach
        Dim intNeuestesJahr As Integer = 0
        Dim intNächstesJahr As Integer = 0
        For Each strDatei As String In Directory.GetFiles(strQuelle, "Werte_M_" & Art & "_*.txt")
            Dim strName As String = Path.GetFileName(strDatei)
            Dim intJahr As Integer = CInt(Val(strName.Substring(("Werte_M_" & Art & "_").Length)))
            If intJahr > intNeuestesJahr And intJahr <= DSA.akt_Jahr Then intNeuestesJahr = intJahr
            If intJahr > DSA.akt_Jahr And (intNächstesJahr = 0 Or intJahr < intNächstesJahr) Then intNächstesJahr = intJahr
        Next
        If intNeuestesJahr = 0 Then intNeuestesJahr = intNächstesJahr
        For Each strDatei As String In Directory.GetFiles(strQuelle, "Werte_*_" & Art & "_*.txt")
            Dim strName As String = Path.GetFileName(strDatei)
            If Not File.Exists(ProgVariablen.PfadWertedateien & strName) Then File.Copy(strDatei, ProgVariablen.PfadWertedateien & strName)
            ' Wertedateien des aktuellen Jahres aus der neuesten vorhandenen bilden (nicht für ein
            ' künftiges Jahr, das nur zum Nachsehen gesetzt ist)
            If intNeuestesJahr > 0 And intNeuestesJahr <> DSA.akt_Jahr And DSA.akt_Jahr <= Date.Today.Year And strName.Contains("_" & Art & "_" & intNeuestesJahr) Then
                Dim strZiel As String = strName.Replace("_" & Art & "_" & intNeuestesJahr, "_" & Art & "_" & DSA.akt_Jahr)
                If Not File.Exists(ProgVariablen.PfadWertedateien & strZiel) Then File.Copy(strDatei, ProgVariablen.PfadWertedateien & strZiel)
            End If
        Next
    End Sub

    Public Sub VersionWerteDateien_DSA_prüfen()
        Wertedateien_installieren("DSA")
    End Sub

    Public Sub VersionWerteDateien_Beh_prüfen()
        Wertedateien_installieren("DSA")
    End Sub

    Public Sub VersionWerteDateien_BJS_prüfen()
        Wertedateien_installieren("BJS")
        ClassDSA.Felder_BJS_dimensionieren()
        If Not File.Exists(ProgVariablen.PfadWertedateien & "Disziplinen_SL_BJS.txt") And
            File.Exists(ProgVariablen.PfadProgramm & "\Wertedateien\Disziplinen_SL_BJS.txt") Then
            File.Copy(ProgVariablen.PfadProgramm & "\Wertedateien\Disziplinen_SL_BJS.txt", ProgVariablen.PfadWertedateien & "Disziplinen_SL_BJS.txt")
        End If
    End Sub

    ''' <summary>
    ''' Mehrkampf: Wertedateien (Punkte je Altersklasse) bereitstellen und einlesen, denn
    ''' MK_Disziplinen_setzen arbeitet mit den Tabellen.
    ''' </summary>
    Public Sub VersionWerteDateien_MK_prüfen()
        Wertedateien_installieren("MK")
        ClassDSA.Felder_BJS_dimensionieren()
        Daten_Array_löschen()
        Wertedatei_einlesen("Werte_W_MK_" & DSA.akt_Jahr & ".txt", 0)
        Wertedatei_einlesen("Werte_M_MK_" & DSA.akt_Jahr & ".txt", 1)
        Tabelle_MundW_zusammenfassen()
    End Sub

    ''' <summary>
    ''' Verbandsabzeichen.csv in PfadDaten aus der mitgelieferten Verbandsabzeichen_yyyy.csv bereitstellen.
    ''' </summary>
    Public Sub VersionVerbandsDatei_prüfen()
        Dim strQuelle As String = ProgVariablen.PfadProgramm & "\Wertedateien\"
        If File.Exists(ProgVariablen.PfadDaten & "Verbandsabzeichen.csv") Or Not Directory.Exists(strQuelle) Then Exit Sub
        Dim strDateien() As String = Directory.GetFiles(strQuelle, "Verbandsabzeichen_*.csv")
        If strDateien.Length = 0 Then Exit Sub
        Array.Sort(strDateien)
        File.Copy(strDateien(strDateien.Length - 1), ProgVariablen.PfadDaten & "Verbandsabzeichen.csv")
    End Sub

#End Region

#Region "BJS / MK Dateien bilden"

    ''' <summary>
    ''' Legt BJS.txt an: jedem aktiven Erwerber im BJS-Alter werden seine Disziplinen zugeordnet.
    ''' </summary>
    Public Sub Datei_BJS_bilden(ByVal Pfad As String)
        byAnzahl_MK = 10
        ClassDSA.Felder_BJS_dimensionieren()
        For i As Integer = 0 To DSA.maxDimDaten
            ClassDSA.BJS_DS_Reset(i)
            With Erwerber(i)
                If .Nachname <> "|" And .intAlter >= Einstellungen.byBJS_minAlter And .intAlter <= Einstellungen.byBJS_maxAlter Then
                    .byAK = ClassDSA.ByAK_feststellen(.intAlter)
                    ClassDSA.BJS_Disziplinen_setzen(i)
                End If
            End With
        Next
        ClassDSA.Sportwerte_BJS_speichern()
    End Sub

    ''' <summary>
    ''' Legt die Datei eines Mehrkampfes an (Aufbau wie Sportwerte_MK_speichern).
    ''' </summary>
    Public Sub Datei_MK_bilden(ByVal Pfad As String)
        ' MK-Tabellen (nicht die zuletzt gelesenen DSA/BJS-Tabellen) und leere Plätze, auch über byAnzahl_MK hinaus
        VersionWerteDateien_MK_prüfen()
        Dim n As Integer = strDisziplinMK.GetUpperBound(1), intDS As Integer = DS
        ReDim strDisziplinMK(maxDimMK, n), strWerteMK(maxDimMK, n), intPunkteMK(maxDimMK, n), intDisziplinMK(maxDimMK, n),
              byDisziplinAktivMK(maxDimMK, n), byGewertet(maxDimMK, n), byGruppeMK(maxDimMK, n)
        For i As Integer = 0 To DSA.maxDimDaten
            ClassDSA.BJS_DS_Reset(i)
            byMKUrkunde(i) = 0
            int_BJS_PkteBronze(i) = 0
            If Erwerber(i).intAlter >= Einstellungen.byMK_minAlter And (Einstellungen.byMK_maxAlter = 0 Or Erwerber(i).intAlter <= Einstellungen.byMK_maxAlter) Then
                Erwerber(i).byAK = ClassDSA.ByAK_feststellen(Erwerber(i).intAlter)
                DS = i          'Daten_Disziplin_setzen liest die Grenzen für Erwerber(DS)
                ClassDSA.MK_Disziplinen_setzen(i)
            End If
        Next
        DS = intDS
        ClassDSA.Sportwerte_MK_speichern()
    End Sub

#End Region

End Module
