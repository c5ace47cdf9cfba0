Imports System.IO

Partial Public Class ClsDSA

    ''' <summary>
    ''' Schreibt die Preise in der Zeilenfolge, die Preise_einlesen liest.
    ''' </summary>
    Public Sub Preise_speichern(Pfad As String, Preisliste As String)
        Dim objWriter As StreamWriter = Nothing
        Try
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Pfad & Preisliste, False, System.Text.Encoding.Default)
            With objWriter
                .WriteLine(Preise.Urkunde_Erw)
                .WriteLine(Preise.Urkunde_Jug)
                .WriteLine(Preise.AbzBrSiGo)
                .WriteLine(Preise.BandschnalleBrSiGo)
                .WriteLine(Preise.AbzBicolor)
                .WriteLine(Preise.BandschnalleBicolor)
                .Close()
            End With
        Catch Ex As Exception
            Dim errorMessage As String = Ex.Message.ToString() & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace.ToString()
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Preise speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Sub

End Class
