Imports System.IO

Partial Public Class ClsDSA

    ''' <summary>
    ''' Schreibt die Preise in der Zeilenfolge, die Preise_einlesen liest.
    ''' </summary>
    Public Sub Preise_speichern(Pfad As String, Preisliste As String)
        ' The six prices go out one per line, with no labels and in a fixed order, so the reader
        ' can match them only by position. Reordering or adding a line here without changing
        ' Preise_einlesen in step shifts every later price. Encoding.Default is the system ANSI
        ' code page, while the record files below use UTF-8.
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
            Dim errorMessage As String = Ex.Message & vbCrLf & vbCrLf & "Source: " & Ex.StackTrace
            Beep()
            MsgBox(errorMessage, MsgBoxStyle.Critical, "Fehler in Preise speichern...")
        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Vor Urkundendatei und Gruppenprüfkarte: Erwerber mit Urkunde im Status-Grid, für die noch kein
    ''' Abzeichen bestellt ist, bekommen auf Wunsch das Abzeichen zur Urkunde. True = Abbruch.
    ''' </summary>
    Public Function FuncUrkundendatei_Abzeichen_ermitteln() As Boolean
        Dim List_DS As New List(Of Integer)
        ' When badge ordering is switched off, no rows are collected and False lets the caller go
        ' on as if nothing were missing.
        If DSA.flag_keine_Abzeichen_bestellen Then Return False
        With My.Forms.frm_Status.DaGr_Erwerber
            For i As Integer = 0 To .RowCount - 1
                ' Rows hidden by a filter in the status grid are never offered, so the count in
                ' the question covers only what the user can see.
                If Not .Rows(i).Visible Then Continue For
                Dim xds As Integer = CInt(.Item("xDSNr", i).Value)
                With Erwerber(xds)
                    ' Only records with byUrkunde 1 to 3, a valid swimming proof
                    ' (bySchwimmnachweisOK = 1) and no "no badges" mark go on.
                    If .byUrkunde < 1 Or .byUrkunde > 3 Or .bySchwimmnachweisOK <> 1 Or .byKeineAbzeichen > 0 Then Continue For
                    ' Ages up to 17 are skipped unless the youth switch is on and the age lies
                    ' above Alter_ab_Abz_bearbeitbar. For example, with the switch on and a
                    ' threshold of 15, a 16-year-old is kept and a 14-year-old is skipped.
                    If .intAlter <= 17 And Not (DSA.flag_Abz_auch_für_Jugendliche And .intAlter > Alter_ab_Abz_bearbeitbar) Then Continue For
                End With
                With Bestellungen(xds)
                    ' Any badge already ordered, adult or youth, excludes the record, so answering
                    ' Yes never changes an existing order.
                    If .AbzBronzeErw Or .AbzSilberErw Or .AbzGoldErw Or .AbzBronzeJug Or .AbzSilberJug Or .AbzGoldJug Then Continue For
                End With
                List_DS.Add(xds)
            Next
        End With
        If List_DS.Count = 0 Then Return False
        ' Cancel returns True and the caller aborts. No falls through to False, and nothing is
        ' ordered.
        Select Case MessageBox.Show("Für " & List_DS.Count & " Erwerber mit Urkunde ist noch kein Abzeichen bestellt." & lf2 &
                                    "Sollen die Abzeichen zur Urkunde jetzt bestellt werden?", strPI,
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            Case DialogResult.Cancel
                Return True
            Case DialogResult.Yes
                For Each xds As Integer In List_DS
                    ' The badge is set first and the record's total is worked out after it, so the
                    ' sum includes the new badge.
                    My.Forms.frm_Bestellungen.Bestellungen_Abzeichen_setzen(xds)
                    My.Forms.frm_Bestellungen.GesamtBestellsumme_DS_berechnen(xds)
                Next
                ' The orders are saved once, after the whole list is done, not per record.
                Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        End Select
        Return False
    End Function

End Class
