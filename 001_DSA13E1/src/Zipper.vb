Option Strict Off
Option Explicit On

Imports System.IO
Imports Ionic.Zip

''' <summary>
''' Zip-Archive mit Passwort (DotNetZip): Datensicherungen, der verschlüsselte Datenordner
''' Daten.zip zwischen zwei Programmläufen und die Urkundendatei für den KSB.
''' </summary>
Public Module Zipper

    ''' <summary>
    ''' Packt den Inhalt des Ordners (mit Unterordnern) in die Zip-Datei; der Ordnerinhalt liegt im
    ''' Archiv oben (nach dem Entpacken wieder Ordner\Datei).
    ''' </summary>
    Public Sub zippen(ByVal Verzeichnis As String, ByVal ZipDatei As String, ByVal Passwort As String)
        Try
            If File.Exists(ZipDatei) Then File.Delete(ZipDatei)
            Using zip As New ZipFile(System.Text.Encoding.UTF8)
                zip.Password = Passwort
                zip.Encryption = EncryptionAlgorithm.WinZipAes256
                zip.AddDirectory(Verzeichnis.TrimEnd("\"c, "/"c), "")
                zip.Save(ZipDatei)
            End Using
        Catch ex As Exception
            Beep()
            MsgBox("Die Daten konnten nicht gepackt werden:" & lf2 & ZipDatei & lf2 & ex.Message, MsgBoxStyle.Critical, strPI)
        End Try
    End Sub

    ''' <summary>
    ''' Entpackt eine Datensicherung in den Zielordner (Überschreiben: vorhandenen Zielordner
    ''' vorher leeren). Bei einem Fehler wird flag_schwerer_Datenfehler gesetzt.
    ''' </summary>
    Public Sub entzippen(ByVal ZipDatei As String, ByVal Zielverzeichnis As String, ByVal Passwort As String, ByVal Überschreiben As Boolean)
        Try
            If Überschreiben And Directory.Exists(Zielverzeichnis) Then Directory.Delete(Zielverzeichnis, True)
            Using zip As ZipFile = ZipFile.Read(ZipDatei)
                zip.Password = Passwort
                zip.ExtractAll(Zielverzeichnis, ExtractExistingFileAction.OverwriteSilently)
            End Using
        Catch ex As Exception
            flag_schwerer_Datenfehler = True
            Beep()
            MsgBox("Die Datensicherung" & lf2 & ZipDatei & lf2 & "kann nicht entpackt werden." & lf2 & ex.Message, MsgBoxStyle.Critical, strPI)
        End Try
    End Sub

    ''' <summary>
    ''' Entpackt eine Importdatei (.zip) in den Zielordner; False, wenn es nicht gelingt.
    ''' </summary>
    Public Function entzippen_Datei(ByVal ZipDatei As String, ByVal Zielverzeichnis As String, ByVal Passwort As String) As Boolean
        Try
            Using zip As ZipFile = ZipFile.Read(ZipDatei)
                zip.Password = Passwort
                zip.ExtractAll(Zielverzeichnis.TrimEnd("\"c, "/"c), ExtractExistingFileAction.OverwriteSilently)
            End Using
            Return True
        Catch ex As Exception
            Beep()
            MsgBox("Die Datei" & lf2 & ZipDatei & lf2 & "kann nicht entpackt werden." & lf2 & ex.Message, MsgBoxStyle.Exclamation, strPI)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Packt die Urkundendatei (.csv) allein in die Zip-Datei für den Versand.
    ''' </summary>
    Public Sub zippen_UrkundenDatei(ByVal Datei As String, ByVal ZipDatei As String, ByVal Passwort As String)
        Try
            If File.Exists(ZipDatei) Then File.Delete(ZipDatei)
            Using zip As New ZipFile(System.Text.Encoding.UTF8)
                zip.Password = Passwort
                zip.Encryption = EncryptionAlgorithm.WinZipAes256
                zip.AddFile(Datei, "")
                zip.Save(ZipDatei)
            End Using
        Catch ex As Exception
            Beep()
            MsgBox("Die Urkundendatei konnte nicht gepackt werden:" & lf2 & ZipDatei & lf2 & ex.Message, MsgBoxStyle.Critical, strPI)
        End Try
    End Sub

End Module
