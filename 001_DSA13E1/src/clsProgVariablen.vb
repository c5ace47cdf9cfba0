Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Pfade und Programmvariablen (global als Start.ProgVariablen). Der Datenstamm kommt aus einer
''' Einstellung dieses Rechners: Umgebungsvariable DSA13_DATENPFAD (oder DSA13_DATEN), sonst der Registry-Wert
''' "Datenpfad" (HKCU\Software\DorteTix\DSA13, gesetzt in frm_Einstellungen), sonst der
''' Anwendungsdaten-Ordner des Nutzers. Die Website kommt aus DSA13_WEBSITE.
''' </summary>
Public Class clsProgVariablen

    Public PfadFirma As String                          '<Stamm>\DorteTix\
    Public PfadProgrammverzeichnis As String            'PfadFirma & "DSA13_E1\"
    Public PfadDaten As String                          'PfadProgrammverzeichnis & "Daten\"
    Public PfadDSA_Jahr As String                       'PfadDaten & akt_Jahr & "\"
    Public PfadHistorie As String
    Public PfadStartlisten As String
    Public PfadWertedateien As String
    Public PfadFormulare As String
    Public PfadHilfedatei As String
    Public PfadSicherung As String                      'endet mit "\"
    Public DateiNamePfadSicherung As String = "DSA_Sicherungspfad.txt"
    Public AnzahlVorgabeSicherung As Byte = 10
    Public PfadProgramm As String                       'Programmordner ohne "\" am Ende
    Public PfadFernwartung As String
    Public PfadDaten_besteDisziplinen As String
    Public PfadDaten_alleDisziplinen As String
    Public WebSiteDSA As String                         'ohne "/" am Ende
    Public Programmtext As String = "DSA13 - Deutsches Sportabzeichen"
    Public strVersionDatenrestauration As String = ""
    Public Lizenz As String = "Lizenz_DSA13"
    Public Druckerkorrektur As Integer = 1

    Public Sub New()
        PfadProgramm = System.AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        WebSiteDSA = Environment.GetEnvironmentVariable("DSA13_WEBSITE")
        If String.IsNullOrEmpty(WebSiteDSA) Then WebSiteDSA = "http://127.0.0.1:8013"
        WebSiteDSA = WebSiteDSA.TrimEnd("/"c)
        Pfade_setzen(FuncDatenstamm())
    End Sub

    ''' <summary>Stammordner "...\DorteTix" aus der Einstellung dieses Rechners.</summary>
    Public Shared Function FuncDatenstamm() As String
        Dim strStamm As String = Environment.GetEnvironmentVariable("DSA13_DATENPFAD")
        If String.IsNullOrEmpty(strStamm) Then strStamm = Environment.GetEnvironmentVariable("DSA13_DATEN")
        If String.IsNullOrEmpty(strStamm) Then
            Try
                Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\DorteTix\DSA13")
                If key IsNot Nothing Then strStamm = CStr(key.GetValue("Datenpfad", ""))
            Catch
            End Try
        End If
        If String.IsNullOrEmpty(strStamm) Then
            strStamm = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\DorteTix"
        End If
        Return strStamm
    End Function

    ''' <summary>Setzt alle Pfade unterhalb des Stammordners (mit oder ohne "\" am Ende).</summary>
    Public Sub Pfade_setzen(Stamm As String)
        ' Trenner des Systems: Image.FromFile (libgdiplus) nimmt unter Linux keinen "\" an
        Dim t As String = System.IO.Path.DirectorySeparatorChar
        PfadFirma = Stamm.TrimEnd("\"c, "/"c) & t
        PfadProgrammverzeichnis = PfadFirma & "DSA13_E1" & t
        PfadDaten = PfadProgrammverzeichnis & "Daten" & t
        PfadDSA_Jahr = PfadDaten & Start.DSA.akt_Jahr & t
        PfadHistorie = PfadDaten & "Historie" & t
        PfadStartlisten = PfadDSA_Jahr & "Startlisten" & t
        PfadWertedateien = PfadDaten & "Wertedateien" & t
        PfadFormulare = PfadDaten & "Formulare" & t
        PfadHilfedatei = PfadProgrammverzeichnis & "DSA13_E1.chm"
        If String.IsNullOrEmpty(PfadSicherung) Then PfadSicherung = PfadFirma & "Datensicherungen" & t
        PfadFernwartung = PfadFirma & "Fernwartung.exe"
        PfadDaten_besteDisziplinen = PfadDaten & "besteDisziplinen.txt"
        PfadDaten_alleDisziplinen = PfadDaten & "alleDisziplinen.txt"
    End Sub

End Class
