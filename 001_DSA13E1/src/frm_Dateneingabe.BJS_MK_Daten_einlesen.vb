' Imports sports results into the DSA records from files in the year folder: either the single
' file BJS.txt or every multi-event file whose name contains "Kampf" but not "Riege". Both import
' paths check a precondition, ask for confirmation, make a backup with
' ClassDSA.Datensicherung_anlegen and load values through ClassDSA. They then call
' Werte_MK_übernehmen, which reads the shared tables strWerteMK and strDisziplinMK, writes better
' results into the group 1 to 4 slots of Sportwerte, and advances ProgBar2. The shared fields
' strMK_Bezeichnung_aus_Listfeld and byAnzahl_MK are set before each load, and the merge scans
' byAnzahl_MK columns per record. Two menu handlers forward to Datenintegration, and
' Exit_Datenintegration resets the info label before Datensatz_setzen.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only in DSA mode and only when BJS.txt exists. It counts the pupils in the file just
    ''' for the confirmation text. After confirmation it makes a backup, reloads the BJS values and
    ''' merges them using the first six characters of DSA.strBJS_Datum. It ends by setting
    ''' flag_Sportwerte_Change and clicking btn_zurück.
    ''' </summary>
    Private Sub Daten_BJS_ausDSAProgramm_einlesen()

        Dim strBjs_path As String

        Dim byCounter_eff As Integer

        ' This is plain string concatenation, so PfadDSA_Jahr must already end with a path
        ' separator.
        strBjs_path = ProgVariablen.PfadDSA_Jahr + "BJS.txt"

        If DSA.flag_DSA_Modus = False Then
            MsgBox("Funktion nur im DSA-Modus verfügbar." + lf2 +
                   "Funktion wird abgebrochen", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If


        If File.Exists(strBjs_path) = False Then
            MsgBox("Es gibt keine BJS-Daten." + lf2 +
                   "Funktion wird abgebrochen", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If

        Dim i2 As Integer
        Dim strTitel_daten_einlesen As String = "Programmhinweis  Sportdaten aus dem DSA-Programm importieren"
        ' Runs before cbo_Prüfer shows strPrüfer_BJS, which is the same examiner name that
        ' Werte_MK_übernehmen writes into every accepted value.
        BJS_Prüfer_hinzufügen()
        cbo_Prüfer.Text = strPrüfer_BJS
        Dim strMsg_Daten_importieren As String

        Dim datei_BJS As StreamReader

        Try
            ' If the file cannot be opened, for example because it was removed or locked after the
            ' File.Exists check, the error is reported and the import ends before any record is
            ' touched.
            datei_BJS = My.Computer.FileSystem.OpenTextFileReader(strBjs_path, System.Text.Encoding.Default)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message + lf2 + "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try

        strMK_Bezeichnung_aus_Listfeld = "BJS"
        ' BJS values use ten columns per record, and the merge loop scans columns 1 to byAnzahl_MK
        ' of strWerteMK.
        byAnzahl_MK = 10
        ClassDSA.Sportwerte_BJS_einlesen(ProgVariablen.PfadDSA_Jahr)

        Dim byBJS_Daten As Integer

        With datei_BJS
            byBJS_Daten = 0
            ' If the file has fewer lines than the header count, ReadLine returns Nothing,
            ' EndOfStream is already true and the pupil count stays 0.
            For i2 = 1 To byAnzahl_Kopfzeilen_BJS_Datei
                .ReadLine()
            Next

            ' Each remaining line containing "---" counts as one pupil; the count is used only in
            ' the message and, briefly, as a progress maximum.
            Do Until datei_BJS.EndOfStream
                If .ReadLine().Contains("---") = True Then
                    byBJS_Daten += 1
                End If
            Loop

            .Close()
        End With

        ' ChrW(223) is the character ß.
        strMsg_Daten_importieren = "Das Programm mu" + ChrW(223) + " jeden Namen der " +
                                       CStr(DSA.belegtDaten) +
                                       " vorhandenen Daten," + vbLf + "mit den " + CStr(byBJS_Daten) +
                                       " Schüler/innen überprüfen," + vbLf +
                                       "für die eventuell BJS-Werte vorhanden sind." + lf2 +
                                       "Dies kann ein paar Minuten dauern......." + lf2 +
                                       "Bitte warten Sie bis Ihnen der Abschluss der Aktion anzeigt wird." + lf2 +
                                       "ACHTUNG:" + vbLf +
                                       "Alle gesperrten Datensätze werden in dieser Aktion n i c h t beachtet und somit nicht verändert."


        ' Any answer other than No continues, which with Yes/No buttons means Yes.
        If MessageBox.Show(strMsg_Daten_importieren + lf2 +
                           "Dies kann länger dauern." + lf2 +
                           "Vor dem Import dieser Daten wird eine Datensicherung angelegt." + lf2 +
                           "Funktion fortsetzen?",
                           strTitel_daten_einlesen,
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1) <> DialogResult.No Then

            ' The backup is created before the values are reloaded and merged, so the state before
            ' the import is kept.
            ClassDSA.Datensicherung_anlegen("Übernahme BJS Daten", 1)

            lbl_Info_Aktion.Text = "BJS Daten werden übernommen...."
            strMK_Bezeichnung_aus_Listfeld = "BJS"
            ClassDSA.Sportwerte_BJS_einlesen(ProgVariablen.PfadDSA_Jahr)

            lbl_Info_Aktion.Visible = True
            ProgBar2.Visible = True
            ProgBar2.Maximum = byBJS_Daten
            ProgBar2.Minimum = 0
            With ProgBar2
                .Value = 0
                ' This second assignment sets the final maximum to the last record index of the loop.
                .Maximum = DSA.maxDimDaten
                .Visible = True
            End With

            i2 = 0
            byBJS_Daten = 0

            ' DSA.strBJS_Datum must hold at least six characters, or Substring throws here,
            ' after the backup has been made.
            byCounter_eff = Werte_MK_übernehmen(DSA.strBJS_Datum.Substring(0, 6))

            lbl_Info_Aktion.Visible = False
            ProgBar2.Visible = False

            MsgBox("Die Aktion ist abgeschlossen." + lf2 +
                       CStr(byCounter_eff) + " BJS Werte wurden übernommen." + lf2 +
                       "Sie können die Daten jetzt nutzen.", vbInformation, strPI)

            flag_Sportwerte_Change = True
            ' PerformClick runs the back button's click handler as if the user had clicked it.
            btn_zurück.PerformClick()

        End If

    End Sub

    ''' <summary>
    ''' Merges the loaded results in strWerteMK (BJS or one MK) into the DSA records group by group
    ''' with the examiner strPrüfer_BJS and the date strBJS_Datum; returns how many values were taken.
    ''' </summary>
    Private Function Werte_MK_übernehmen(ByVal strBJS_Datum As String) As Integer
        ' Counts every accepted replacement. A record that takes values in two groups, or in one
        ' group from two columns, therefore adds more than one.
        Dim byCounter_eff As Integer
            ' intDS goes up to DSA.maxDimDaten, so ProgBar2.Maximum must be at least that before
            ' the call; a smaller maximum makes setting Value throw.
            For intDS As Integer = 0 To DSA.maxDimDaten

                ProgBar2.Value = intDS
                ' DoEvents repaints the bar and label during the long loop, but it also lets other
                ' UI events run while the records are being changed.
                Application.DoEvents()
                For Spalte As Integer = 1 To byAnzahl_MK
                    ' checked is reset for each column and marks that this column's value replaces
                    ' the group slot.
                    Dim checked As Boolean = False

                    ' Empty cells carry no result for this column and are skipped without
                    ' counting.
                    If strWerteMK(Spalte, intDS) <> "" Then
                        strDisziplin = strDisziplinMK(Spalte, intDS)
                        Dim strBJS_Zeit_akt As String = strWerteMK(Spalte, intDS)
                        ' DS and strDisziplin are shared fields set just before
                        ' Daten_Disziplin_setzen, and strBronze and BJS_Gruppe are read right
                        ' after that call.
                        DS = intDS
                        ClassDSA.Daten_Disziplin_setzen(strDisziplin)

                        ' Only disciplines whose strBronze is longer than three characters are
                        ' merged; the others are passed over.
                        If Len(strBronze) > 3 Then
                            With Sportwerte(intDS)

                                ' Any BJS_Gruppe outside 1 to 4 leaves checked False, so nothing
                                ' is written or counted. In each slot, an empty slot is filled and
                                ' a higher level replaces whatever is stored. For the same
                                ' discipline without a higher level, Start.strOperator decides
                                ' whether a larger value (">") or a smaller one ("<") wins. Any
                                ' other operator keeps the old value.
                                Select Case BJS_Gruppe
                                    Case 1
                                        If .Disziplin1 = "" Then
                                            checked = True
                                        End If
                                        ' For example, if Disziplin1 holds another discipline with
                                        ' byStufe1 = 2, a new value of level 3 replaces it, while
                                        ' a value of level 2 or lower leaves the other discipline
                                        ' in place.
                                        If .Disziplin1 <> "" AndAlso
                                            .byStufe1 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt) Then
                                            checked = True
                                        End If
                                        ' For example, with "<", a new value that
                                        ' FuncWerte_vergleichen rates below .Wert1 replaces it
                                        ' even at the same level.
                                        If .Disziplin1 = strDisziplin And checked = False Then
                                            Dim strOperator As String = Start.strOperator
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert1) > 0 Then checked = True
                                                Case "<"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert1) < 0 Then checked = True

                                            End Select
                                        End If


                                        ' The level is computed again for the stored value, and
                                        ' the examiner, the passed date and Kundendaten.Ort are
                                        ' written with it.
                                        If checked = True Then
                                            .Disziplin1 = strDisziplin
                                            .Wert1 = strBJS_Zeit_akt
                                            .byStufe1 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt)
                                            .Prüfer1 = strPrüfer_BJS
                                            .Abnahmedatum1 = strBJS_Datum
                                            .AbnahmeOrt1 = Kundendaten.Ort
                                        End If
                                    ' Groups 2 to 4 repeat the group 1 rules on their own fields,
                                    ' so any change to the rules must be made in all four cases.
                                    Case 2
                                        If .Disziplin2 = "" Then
                                            checked = True
                                        End If
                                        If .Disziplin2 <> "" AndAlso
                                            .byStufe2 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt) Then
                                            checked = True
                                        End If
                                        If .Disziplin2 = strDisziplin And checked = False Then
                                            Dim strOperator As String = Start.strOperator
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert2) > 0 Then checked = True
                                                Case "<"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert2) < 0 Then checked = True

                                            End Select
                                        End If


                                        If checked = True Then
                                            .Disziplin2 = strDisziplin
                                            .Wert2 = strBJS_Zeit_akt
                                            .byStufe2 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt)
                                            .Prüfer2 = strPrüfer_BJS
                                            .Abnahmedatum2 = strBJS_Datum
                                            .AbnahmeOrt2 = Kundendaten.Ort
                                        End If

                                    Case 3
                                        If .Disziplin3 = "" Then
                                            checked = True
                                        End If
                                        If .Disziplin3 <> "" AndAlso
                                            .byStufe3 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt) Then
                                            checked = True
                                        End If
                                        If .Disziplin3 = strDisziplin And checked = False Then
                                            Dim strOperator As String = Start.strOperator
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert3) > 0 Then checked = True
                                                Case "<"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert3) < 0 Then checked = True

                                            End Select
                                        End If


                                        If checked = True Then
                                            .Disziplin3 = strDisziplin
                                            .Wert3 = strBJS_Zeit_akt
                                            .byStufe3 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt)
                                            .Prüfer3 = strPrüfer_BJS
                                            .Abnahmedatum3 = strBJS_Datum
                                            .AbnahmeOrt3 = Kundendaten.Ort
                                        End If

                                    Case 4
                                        If .Disziplin4 = "" Then
                                            checked = True
                                        End If
                                        If .Disziplin4 <> "" AndAlso
                                            .byStufe4 < ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt) Then
                                            checked = True
                                        End If
                                        If .Disziplin4 = strDisziplin And checked = False Then
                                            Dim strOperator As String = Start.strOperator
                                            Select Case strOperator
                                                Case ">"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert4) > 0 Then checked = True
                                                Case "<"
                                                    If FuncWerte_vergleichen(strBJS_Zeit_akt, .Wert4) < 0 Then checked = True

                                            End Select
                                        End If


                                        If checked = True Then
                                            .Disziplin4 = strDisziplin
                                            .Wert4 = strBJS_Zeit_akt
                                            .byStufe4 = ClassDSA.FuncStufe_Gruppe_erfüllt_prüfen(strBJS_Zeit_akt)
                                            .Prüfer4 = strPrüfer_BJS
                                            .Abnahmedatum4 = strBJS_Datum
                                            .AbnahmeOrt4 = Kundendaten.Ort
                                        End If


                                End Select

                                ' Urkunde_prüfen and abgelegte_Disziplinen_speichern run once per
                                ' accepted value, with the record index and the group that
                                ' changed.
                                If checked = True Then
                                    byCounter_eff += 1
                                    Urkunde_prüfen(intDS)
                                    abgelegte_Disziplinen_speichern(BJS_Gruppe, intDS)
                                End If

                            End With
                        End If

                    End If

                Next
            Next
        Return byCounter_eff
    End Function

    ''' <summary>
    ''' "aus MK-Modus": takes the results of every multi-event of the year (each "n-Kampf" file) into
    ''' the DSA records, with the examiner chosen in grp_Prüfer_für_BJS and the date in the file name.
    ''' </summary>
    Private Sub Daten_MK_ausDSAProgramm_einlesen()
        ' Sums the counts returned for all files.
        Dim byCounter_eff As Integer
        Dim Dateien As New List(Of String)

        ' The names are kept without ".txt" because they become strMK_Bezeichnung_aus_Listfeld;
        ' Replace removes every ".txt" in the name, not only the extension.
        For Each dra As FileInfo In New DirectoryInfo(ProgVariablen.PfadDSA_Jahr).GetFiles("*.txt")
            If dra.Name.Contains("Kampf") And Not dra.Name.Contains("Riege") Then Dateien.Add(dra.Name.Replace(".txt", ""))
        Next
        If Dateien.Count = 0 Then
            MsgBox("Es gibt keine MK-Daten." + lf2 +
                   "Funktion wird abgebrochen", MsgBoxStyle.Critical, strPI)
            Exit Sub
        End If

        ' Here only No stops the import, and the backup follows the confirmation.
        If MessageBox.Show("Die Werte aus " + CStr(Dateien.Count) + " Mehrkampf-Dateien werden in die DSA-Daten übernommen." + lf2 +
                           "Vor dem Import dieser Daten wird eine Datensicherung angelegt." + lf2 +
                           "Funktion fortsetzen?", strPI, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ClassDSA.Datensicherung_anlegen("Übernahme MK Daten", 1)
        lbl_Info_Aktion.Visible = True
        ' The maximum must cover DSA.maxDimDaten because Werte_MK_übernehmen sets Value up to that
        ' index for every file.
        ProgBar2.Maximum = DSA.maxDimDaten
        ProgBar2.Visible = True

        For Each strMK As String In Dateien
            strMK_Bezeichnung_aus_Listfeld = strMK
            lbl_Info_Aktion.Text = " Datenübernahme  " & strMK_Bezeichnung_aus_Listfeld
            ' Val reads the leading number of the name, so "3-Kampf - ..." gives 3 columns. A name
            ' without a leading number gives 0, so the merge scans no column, and a number above
            ' 255 makes CByte throw.
            byAnzahl_MK = CByte(Val(strMK_Bezeichnung_aus_Listfeld))
            ClassDSA.Sportwerte_MK_einlesen(ProgVariablen.PfadDSA_Jahr)
            ' "3-Kampf - 05.12.2021" gives the date "05.12."
            byCounter_eff += Werte_MK_übernehmen(Mid(strMK, InStr(strMK, " - ") + 3, 6))
        Next
        ' Cleared once all files are merged.
        strMK_Bezeichnung_aus_Listfeld = ""
        ' Sportwerte_MK_einlesen leaves only the MK participants active: the DSA mode is set again,
        ' which reads the results back from the file.
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.MODUS_setzen()

        lbl_Info_Aktion.Visible = False
        ProgBar2.Visible = False
        MsgBox("Die Aktion ist abgeschlossen." + lf2 +
                   CStr(byCounter_eff) + " MK Werte wurden übernommen." + lf2 +
                   "Sie können die Daten jetzt nutzen.", vbInformation, strPI)
        flag_Sportwerte_Change = True
        btn_zurück.PerformClick()
    End Sub

    ''' <summary>
    ''' The flag tells Datenintegration to read the backup as a zip file.
    ''' </summary>
    Private Sub AusEinerDatensicherungAlszipDateiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusEinerDatensicherungAlszipDateiToolStripMenuItem.Click
        Datenintegration(True)
    End Sub


    ''' <summary>
    ''' Both menu items lead to the same import from a backup that is not a zip file.
    ''' </summary>
    Private Sub AusEinerDatensicherungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusEinerDatensicherungToolStripMenuItem.Click, AusEinerDatensicherungToolStripMenuItem1.Click
        Datenintegration(False)
    End Sub


    ''' <summary>
    ''' Hides and clears the progress text, and DoEvents lets the label be repainted before
    ''' Datensatz_setzen runs.
    ''' </summary>
    Private Sub Exit_Datenintegration()

        lbl_Info_Aktion.Visible = False
        lbl_Info_Aktion.Text = ""

        Application.DoEvents()
        Datensatz_setzen()

    End Sub

End Class
