' Imports a semicolon-separated CSV file of people into the in-memory Erwerber records, and shows
' or recomputes the swim proof of one record. The import handler first counts the data rows and
' asks whether to replace or merge. It then makes a backup and reads the file a second time row by
' row, updating matching records or filling free slots. Along the way it writes two protocol files
' and per-record certificate history files. Every finish or abort ends by saving and reloading the
' Erwerber, Sportwerte and Bestellungen data in the same save-then-read order. The two swim-proof
' methods work on the form's swim-proof controls: one only displays the stored state, the other
' derives kind, date and valid-until year from the record's sport values.
Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Columns are read by position: 0 last name, 1 first name, 2 birth date or year only, 3 and 4
    ''' joined into Ort, 5 Weg, 6 e-mail, 7 phone, 8 Sparte, 9 certificate count, 10 last
    ''' certificate year or date, 11 swim-proof valid-until year, 12 gender. A row with fewer than
    ''' 13 fields aborts the import at that row, and every abort path still saves the records
    ''' changed so far.
    ''' </summary>
    Private Sub ManuellEstellteImportdatei(sender As Object, e As MouseEventArgs) Handles ManuellEstellteImportdateiToolStripMenuItem.MouseUp
        Dim strMyFileImportName As String = ""
        Dim Antwort As DialogResult = Windows.Forms.DialogResult.Yes
        Dim i As Integer
        Dim intAnzahl As Integer
        Dim strZeile As String
        Dim FileReader As StreamReader
        Dim FileWriter, FileWriter1 As StreamWriter
        Dim willst_du_loeschen As Boolean
        Dim Datume_geschrieben As Boolean
        Dim bereits_vorhandene, neue_DS As Integer

        ' The help button of this dialog and of the later one opens the help file at the topic id
        ' passed as the last argument.
        Antwort = MessageBox.Show("Diese Funktion liest Daten aus einer von Ihnen erstellten .csv Datei ein." & lf2 & "Im nächsten Schritt wählen Sie bitte die Datei, die eingelesen werden soll." & lf2 & "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "21")

        If Antwort = Windows.Forms.DialogResult.No Then
            Return
        End If

        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                strMyFileImportName = .FileName
            Else
                Exit Sub
            End If
        End With

        strZeile = ""
        Try
            FileReader = My.Computer.FileSystem.OpenTextFileReader(strMyFileImportName, System.Text.Encoding.UTF8)
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen", MsgBoxStyle.Critical, "Fehler...")
            Exit Sub
        End Try

        With FileReader
            ' The first pass only counts rows. The header line is skipped, and counting stops at
            ' end of file or at the first line shorter than 10 characters. The count feeds the
            ' capacity check and the progress bar.
            intAnzahl = 0
            strZeile = .ReadLine
            Do While .EndOfStream <> True
                strZeile = .ReadLine
                If Len(strZeile) < 10 Then
                    Exit Do
                Else
                    intAnzahl += 1
                End If
            Loop
            .Close()
        End With


        Antwort = MessageBox.Show(intAnzahl & " Daten können aus:" & lf2 & strMyFileImportName & lf2 & "eingelesen werden" & lf2 & "Bitte wählen:" & lf2 & """JA""" & vbLf & "ALLE alten Daten werden gelöscht!" & lf2 &
        """NEIN""" & vbLf & "Daten werden in den bestehenden Bestand integriert." & lf2 &
        "Weitere Informationen finden Sie unter ""Hilfe""" & lf2 &
        "Eine Datensicherung wird vorher angelegt.",
        strPA, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "21")

        ' Yes replaces all existing records, No merges into them, and Cancel or closing the dialog
        ' leaves without any change (Cancel is the default button).
        If Antwort = Windows.Forms.DialogResult.No Then
            willst_du_loeschen = False
        ElseIf Antwort = Windows.Forms.DialogResult.Yes Then
            willst_du_loeschen = True
        Else
            Exit Sub
        End If

        ' The backup is taken before any record or history file is changed.
        ClassDSA.Datensicherung_anlegen("Import manuell erstellte .csv Datei", 1)

        GridErwerber_Reset()
        ClassProgs.Dimensionierung_prüfen_bei_Import(intAnzahl)

        ' Both protocol files are overwritten on each import (append is False). Each is deleted at
        ' the end if its counter stays 0.
        Dim fname_1 As String = ProgVariablen.PfadDaten & "Protokoll vorhandene Datensätze Import Manuelle Datei.txt"
        FileWriter = My.Computer.FileSystem.OpenTextFileWriter(fname_1, False, System.Text.Encoding.UTF8)

        Dim fname_2 As String = ProgVariablen.PfadDaten & "Protokoll neue Datensätze Import Manuelle Datei.txt"
        FileWriter1 = My.Computer.FileSystem.OpenTextFileWriter(fname_2, False, System.Text.Encoding.UTF8)

        ' In replace mode every slot from 0 to maxDimDaten is reset to defaults, has its history
        ' file DS_i.txt removed (errors ignored), and is marked inactive and not deleted.
        If willst_du_loeschen Then
            For i = 0 To DSA.maxDimDaten
                ClassDSA.Erwerber_Default_setzen(i)
                ClassDSA.Sportwerte_Default_setzen(i, 9)
                Try
                    If System.IO.File.Exists(ProgVariablen.PfadHistorie & "DS_" & i & ".txt") = True Then
                        System.IO.File.Delete(ProgVariablen.PfadHistorie & "DS_" & i & ".txt")
                    End If
                Catch ex As Exception
                End Try
                Erwerber(i).byaktiv = 0
                Erwerber(i).Flag_DS_gelöscht = False
            Next
            ' Saving and immediately reading back puts the cleared state on disk and reloads the
            ' arrays from it. The same save/read pairs close every exit path.
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)


        Else
            ' Only merge mode gets this header; in replace mode the matching step is skipped, so
            ' no row can count as existing.
            FileWriter.WriteLine("bereits vorhandene Datensätze")

        End If

        ProgBar1.Visible = True
        ProgBar1.Minimum = 0
        ProgBar1.Maximum = intAnzahl + 2
        ProgBar1.Value = 0

        ' The second pass reopens the file. The header line is read only to test for a semicolon,
        ' which chooses the error message if a row later cannot be split into enough fields.
        FileReader = My.Computer.FileSystem.OpenTextFileReader(strMyFileImportName, System.Text.Encoding.UTF8)
        Dim k As Integer
        k = 0
        Dim s As String = FileReader.ReadLine
        Dim check_Ort, check_Geschlecht As String
        Dim Antwort1 As Boolean
        Dim spc_14() As String

        Dim bGebtag As Boolean = False
        Dim intAlter As Integer
        Dim str1 As String

        If s.Contains(";") = False Then
            Antwort1 = True
        End If
        spc_14 = Microsoft.VisualBasic.Split(s, ";")


        Do While FileReader.EndOfStream <> True
            k += 1
            ProgBar1.Value = k

            ' DoEvents lets the form repaint the progress bar during the long loop.
            Application.DoEvents()
            s = FileReader.ReadLine
            spc_14 = Microsoft.VisualBasic.Split(s, ";")

            Try
                ' Builds the match key from trimmed last name, trimmed first name, the raw birth
                ' column and the upper-cased gender column. For example, last name A, first name
                ' B, birth text T and gender "w" give A & B & T & "W". A row with fewer than 13
                ' fields throws here.
                check_Ort = Trim(spc_14(0)) & Trim(spc_14(1)) & spc_14(2) & UCase(Trim(spc_14(12)))
            Catch ex As Exception

                FileWriter1.Close()
                Beep()
                If Antwort1 = True Then
                    MsgBox("in der Datei ist ein falsches Trennzeichen." & lf2 & "Statt ein SEMIKOLON ist ein KOMMA." & lf2 & "Die Datei kann nicht verwendet werden.", MsgBoxStyle.Critical, strPI)
                Else
                    MsgBox("in Zeile " & k + 1 & " ist ein unbekannter Fehler." & lf2 & "Bitte prüfen Sie die Elemente in dieser Zeile", MsgBoxStyle.Critical, strPI)
                End If
                FileReader.Close()
                FileWriter.Close()
                ProgBar1.Visible = False
                ProgBar2.Visible = False
                ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
                Exit Sub
            End Try

            ' Reset for each row; it becomes True once the row updated an existing record, which
            ' skips the new-record branch.
            Datume_geschrieben = False

            If willst_du_loeschen = False Then
                For i = 0 To DSA.maxDimDaten
                    With Erwerber(i)
                        ' Stored gender 0 compares as "W" and anything else as "M", so the gender
                        ' column must upper-case to exactly one of these to match. The birth date
                        ' is compared in its text form, so the birth column must equal that text.
                        str1 = "M"
                        If .byGeschlecht = 0 Then
                            str1 = "W"
                        End If
                        If .Nachname & .Vorname & .dtGeburt & str1 = check_Ort Then

                            FileWriter.WriteLine("vorhanden: " & i & "  " & str1 & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                            bereits_vorhandene += 1
                            Datume_geschrieben = True
                            ' Only address, street, e-mail and phone are taken over for an
                            ' existing record; names, birth date, sport and certificate data stay
                            ' as they are. The first matching slot wins.
                            .Ort = Trim(spc_14(3)) & " " & Trim(spc_14(4))
                            .Weg = Trim(spc_14(5))
                            .EMail = Trim(spc_14(6))
                            .Telefon = Trim(spc_14(7))
                            Exit For
                        End If
                    End With
                Next
            End If

            ' A new row goes into the first slot whose Nachname is "|" and which is not flagged
            ' deleted. If no such slot exists, the row is skipped without a message and is not
            ' counted.
            If Datume_geschrieben = False Then
                For i = 0 To DSA.maxDimDaten
                    With Erwerber(i)
                        If .Nachname = "|" And Erwerber(i).Flag_DS_gelöscht = False Then
                            neue_DS += 1

                            ' Any leftover history file of the reused slot is removed, so the slot
                            ' starts without old certificates.
                            If System.IO.File.Exists(ProgVariablen.PfadHistorie & "DS_" & i & ".txt") = True Then
                                System.IO.File.Delete(ProgVariablen.PfadHistorie & "DS_" & i & ".txt")
                            End If

                            Try
                                ' The record is active only if akt_Jahr minus the birth year is at
                                ' least 6; a four-character birth column is read as a year on 1
                                ' January. For example, a birth year six years before akt_Jahr
                                ' gives 6 and byaktiv = 1, while five years gives 0.
                                If (DSA.akt_Jahr - CDate(If(spc_14(2).Length = 4, "01.01." & spc_14(2), spc_14(2))).Year) >= 6 Then
                                    .byaktiv = 1
                                Else
                                    .byaktiv = 0
                                End If

                                .Nachname = Trim(spc_14(0))
                                .Vorname = Trim(spc_14(1))
                                ' bGebtag makes the closing message mention the year-only birth
                                ' dates.
                                If spc_14(2).Length = 4 Then
                                    .dtGeburt = "01.01." & spc_14(2)
                                    bGebtag = True
                                Else
                                    .dtGeburt = spc_14(2)
                                End If

                                .Ort = Trim(spc_14(3)) & " " & Trim(spc_14(4))
                                .Weg = Trim(spc_14(5))
                                .EMail = Trim(spc_14(6))
                                .Telefon = Trim(spc_14(7))
                                .Sparte = Trim(spc_14(8))
                                ' A positive column 11 becomes the valid-until year and marks the
                                ' swim proof valid with kind "DSA". Zero, empty or non-numeric
                                ' text (Val gives 0) leaves the defaults.
                                If Val(Trim(spc_14(11))) > 0 Then
                                    .intSchwimmnachweis_bis = spc_14(11)
                                    .bySchwimmnachweisOK = 1
                                    .Schwimmnachweis_Art = "DSA"
                                End If
                                .Bemerkung = "* Datenimport " & DateTime.Now.ToShortDateString
                                .byGeschlecht = 0
                                ' Any "M" in the gender column makes the record male (1); every
                                ' other value, including empty, gives 0.
                                If UCase(spc_14(12)).Contains("M") Then
                                    .byGeschlecht = 1
                                End If
                                ' check_Geschlecht holds the birth date text only for the protocol
                                ' line.
                                check_Geschlecht = CStr(.dtGeburt)
                                ' Age is the difference of years only, ignoring day and month, and
                                ' it drives the age class and its label.
                                intAlter = DSA.akt_Jahr - .dtGeburt.Year
                                .intAlter = intAlter
                                .byAK = ClassDSA.ByAK_feststellen(intAlter)
                                .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)


                                .byDSAsErw = 0
                                .byDSAsJug = 0
                                ' The certificate count goes to the adult counter for ages over
                                ' 17, otherwise to the youth counter.
                                If Val(spc_14(9)) > 0 Then
                                    If .intAlter > 17 Then
                                        .byDSAsErw = spc_14(9)
                                    Else
                                        .byDSAsJug = spc_14(9)
                                    End If
                                End If
                                FileWriter1.WriteLine("neu: " & i & "  " & check_Geschlecht & "  " & .Nachname & ", " & .Vorname & " " & .dtGeburt)
                            Catch ex As Exception
                                ' A failure while filling the slot resets just that slot to
                                ' defaults, then aborts like the split error; earlier rows are
                                ' kept and saved.
                                ClassDSA.Erwerber_Default_setzen(i)
                                FileWriter1.Close()
                                Beep()
                                MsgBox("in Zeile " & k + 1 & " scheint ein Fehler zu sein." & lf2 & "Bitte prüfen Sie die Elemente in dieser Zeile", MsgBoxStyle.Critical, "Funktions Abbruch")
                                FileReader.Close()
                                FileWriter.Close()
                                ProgBar1.Visible = False
                                ProgBar2.Visible = False
                                ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
                                ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
                                ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
                                ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
                                ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                                ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)

                                Exit Sub
                            End Try

                            ' Certificate history is written only when both the count (column 9)
                            ' and column 10 are positive. Column 10 text shorter than 7 characters
                            ' is read as a year; longer text is taken as dd.mm.yyyy, and its
                            ' characters from index 6 on give the year.
                            If Val(spc_14(9)) > 0 And Val(spc_14(10)) > 0 Then
                                If Len(spc_14(10)) < 7 Then
                                    .intLetzteUrkundeJahr = Val(spc_14(10))
                                Else
                                    .intLetzteUrkundeJahr = spc_14(10).Substring(6)
                                End If

                                'Schreiben der letzten Urkunden ===========================================
                                Dim urk_j As String = spc_14(9)
                                ' DS_i.txt gets four lines per certificate year: the year, the
                                ' age-class text for the age reached that year, the level, and
                                ' "keine Daten".
                                Dim FileWriter3 As StreamWriter
                                Dim fname_3 As String = ProgVariablen.PfadHistorie & "DS_" & i & ".txt"
                                FileWriter3 = My.Computer.FileSystem.OpenTextFileWriter(fname_3, False, System.Text.Encoding.UTF8)

                                Dim strUrkunden As String = ""
                                Dim y As Integer
                                Dim cnt As Integer
                                Dim byAK As Byte
                                Dim Jahr_akt_Urkunde As Integer
                                ' The birth year is taken from the stored birth date.
                                Dim geb_year As Integer = .dtGeburt.Year
                                cnt = 0
                                ' The start value reduces to the count urk_j, so y runs from the
                                ' count down to 1 and the written year runs from last year − count
                                ' + 1 up to the last year. For example, count 3 and last year L
                                ' give L−2, L−1 and L with Bronze, Bronze and Silber; the fifth
                                ' and later entries are Gold.
                                For y = (.intLetzteUrkundeJahr - (.intLetzteUrkundeJahr - urk_j)) To 1 Step -1
                                    cnt += 1
                                    FileWriter3.WriteLine(.intLetzteUrkundeJahr - y + 1)
                                    Jahr_akt_Urkunde = .intLetzteUrkundeJahr - y + 1 - geb_year
                                    strUrkunden = "Bronze"
                                    Select Case cnt
                                        Case 3, 4
                                            strUrkunden = "Silber"
                                        Case Is > 4
                                            strUrkunden = "Gold"
                                    End Select
                                    byAK = ClassDSA.ByAK_feststellen(Jahr_akt_Urkunde)
                                    FileWriter3.WriteLine(strAK(byAK))
                                    FileWriter3.WriteLine(strUrkunden)
                                    FileWriter3.WriteLine("keine Daten")
                                Next
                                FileWriter3.Close()

                                ' The level of the final loop pass becomes letzteUrkunde, for
                                ' example "Silber" for a count of 3 or 4.
                                .letzteUrkunde = strUrkunden
                            End If
                            ' The loop leaves after filling one slot, whether or not history was
                            ' written, so each row creates at most one record.
                            Exit For
                        End If



                    End With
                Next

            End If
        Loop

        ' On a normal end the files are closed, the three data sets are saved and reloaded, and
        ' the settings are saved as well.
        FileReader.Close()
        FileWriter.Close()
        FileWriter1.Close()
        ProgBar1.Visible = False
        ProgBar2.Visible = False
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.DSAEinstellungen_speichern()

        ' A protocol file is offered in Notepad when its counter is positive and deleted
        ' otherwise; in replace mode the existing-records counter stays 0.
        If bereits_vorhandene > 0 Then
            If MessageBox.Show(bereits_vorhandene & " Datensätze waren bereits vorhanden." & lf2 & "Liste anzeigen?", "Import Datensätze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ClassProgs.OpenDocument(fname_1, "C:\Windows\Notepad.exe")
            End If
        Else
            If System.IO.File.Exists(fname_1) = True Then
                System.IO.File.Delete(fname_1)
            End If
        End If

        If neue_DS > 0 Then
            If MessageBox.Show(neue_DS & " neue Datensätze." & lf2 & "Liste anzeigen?", "Import Datensätze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ClassProgs.OpenDocument(fname_2, "C:\Windows\Notepad.exe")
            End If
        Else
            If System.IO.File.Exists(fname_2) = True Then
                System.IO.File.Delete(fname_2)
            End If
        End If

        s = "Funktion Datenimport beendet." & lf2 &
            "Das Programm schaltet aus technischen Gründen in das Hauptmenü" & lf2 &
            "Als nächsten Schritt lassen Sie in der Dateneingabe >>>> ""weitere Funktionen"" eine Datenüberprüfung laufen." & lf2
        If bGebtag Then
            s &= "Bei einigen Datensätze war nur das Geburtsjahr angegeben." & vbLf &
            "das Geb.Datum wurde auf ""01.01.Geburtsjahr"" gesetzt"
        End If
        MsgBox(s, MsgBoxStyle.Information, "Datenimport")

        ' The form then returns to the main menu through its back button.
        btn_zurück.PerformClick()
        Exit Sub


    End Sub
    ''' <summary>
    ''' Shows the swim-proof state of Erwerber(DS) without changing record data. Without a proof the
    ''' group turns grey, the delete and examiner buttons are disabled and the date is cleared. With
    ''' one it turns green and shows the valid-until year, the kind and the date, or the mask
    ''' placeholder when the stored value is not a date.
    ''' </summary>
    Private Sub Schwimmnachweis_anzeigen()

        With Erwerber(DS)
            If .bySchwimmnachweisOK = 0 Then
                grp_Schwimmnachweis.BackColor = Color.WhiteSmoke
                btn_Schwimmnachweis_löschen.Enabled = False
                btn_Prüfer_Schwimmnachweis.Enabled = False
                lbl_Schwimmnachweis_Gültig_Bis.Text = "Gültig bis:"
                lbl_Schwimmachweis_durch.Text = ""
                mTB_SchwimmnachweisDatum.Text = ""
                lst_SN.Visible = False
                lbl_Schwimmachweis_durch.Text = "erst das Datum eingeben"

            Else
                btn_Prüfer_Schwimmnachweis.Enabled = True
                btn_Schwimmnachweis_löschen.Enabled = True
                grp_Schwimmnachweis.BackColor = Color.LightGreen

                lbl_Schwimmnachweis_Gültig_Bis.Text = "Gültig bis: " & .intSchwimmnachweis_bis
                lbl_Schwimmachweis_durch.Text = Erwerber(DS).Schwimmnachweis_Art
                If IsDate(.dtSchwimmnachweis_am) = False Then
                    mTB_SchwimmnachweisDatum.Text = "##.##.####"
                Else
                    mTB_SchwimmnachweisDatum.Text = CStr(.dtSchwimmnachweis_am)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Recomputes the swim proof of record DS; the DS parameter hides the form's own DS, and the
    ''' method does nothing while flag_Datensatz_setzen is True. A newer swimming discipline in slot
    ''' 1 or slot 3 replaces the proof kind, and validity is then derived from the date in
    ''' mTB_SchwimmnachweisDatum.
    ''' </summary>
    Private Sub Schwimmnachweis_prüfen_Import_DSA_App(ByVal dtAbnahmedatum As Date, ByVal strDiziplin As String, ByVal strWert As String, ByVal strPrüfer As String, ByVal strAbnahmeort As String, ByVal DS As Integer)


        If flag_Datensatz_setzen = True Then
            Exit Sub
        End If
        Dim strPW_Übergabe As String
        strPW_Übergabe = ""
        With Erwerber(DS)
            With Sportwerte(DS)
                ' Only a record without a valid proof takes the passed values as its kind and the
                ' passed date as its proof date.
                If Erwerber(DS).bySchwimmnachweisOK = 0 Then
                    Erwerber(DS).Schwimmnachweis_Art = "DSA*" & strDisziplin & "*" & strWert & "*" & strPrüfer
                    Erwerber(DS).dtSchwimmnachweis_am = dtAbnahmedatum
                End If

                ' The flag is cleared first and set again only at the end, when the valid-until
                ' year is not before akt_Jahr, so every early exit leaves the proof invalid.
                Erwerber(DS).bySchwimmnachweisOK = 0
                If IsDate(dtAbnahmedatum) Then
                    ' The stored discipline date plus akt_Jahr must form a date later than the
                    ' current proof date. The kind is then rebuilt from discipline, value and
                    ' examiner, joined by "*".
                    If UCase(.Disziplin1).Contains("SCHWIMMEN") AndAlso IsDate(.Abnahmedatum1 & DSA.akt_Jahr) AndAlso (CDate(.Abnahmedatum1 & DSA.akt_Jahr) > CDate(Erwerber(DS).dtSchwimmnachweis_am.ToShortDateString)) Then
                        lbl_Schwimmachweis_durch.Text = "DSA*" & .Disziplin1 & "*" & .Wert1 & "*" & .Prüfer1
                        Erwerber(DS).Schwimmnachweis_Art = lbl_Schwimmachweis_durch.Text
                    End If
                End If

                ' Discipline 3 counts only for "Schwimmen 25m" with a level above 0 and a date
                ' newer than the current proof. It also moves its date into the date box, which
                ' the validity step below reads.
                If IsDate(mTB_Abnahmedatum3.Text & DSA.akt_Jahr) Then
                    If .Disziplin3.Contains("Schwimmen 25m") And .byStufe3 > 0 Then
                        If CDate(.Abnahmedatum3 & DSA.akt_Jahr) > CDate(Erwerber(DS).dtSchwimmnachweis_am.ToShortDateString) Then
                            mTB_SchwimmnachweisDatum.Text = .Abnahmedatum3 & DSA.akt_Jahr
                            lbl_Schwimmachweis_durch.Text = "DSA*" & .Disziplin3 & "*" & .Wert3 & "*" & .Prüfer3
                            Erwerber(DS).Schwimmnachweis_Art = lbl_Schwimmachweis_durch.Text
                        End If
                    End If
                End If

                With Erwerber(DS)
                    If .Schwimmnachweis_Art <> "" And IsDate(mTB_SchwimmnachweisDatum.Text) Then
                        .dtSchwimmnachweis_am = CDate(mTB_SchwimmnachweisDatum.Text)
                        ' Age at the test is the test year minus the birth year, both taken from
                        ' index 6 of their dd.mm.yyyy text.
                        Dim int_Alter_zum_Schwimmen As Integer = CInt(mTB_SchwimmnachweisDatum.Text.Substring(6)) - CInt(CStr(.dtGeburt).Substring(6))
                        If int_Alter_zum_Schwimmen > 17 Then
                            If .Schwimmnachweis_Art.Contains("DSA") And strPW_Übergabe <> "" Then
                                .intSchwimmnachweis_bis = DSA.akt_Jahr + 4
                            Else
                                ' The proof lasts through the test year + 4, so a test in year Y
                                ' is valid until Y + 4.
                                .intSchwimmnachweis_bis = CInt(mTB_SchwimmnachweisDatum.Text.Substring(6, 4)) + 4
                            End If
                        Else
                            ' Under 18 the proof runs until the birth year + 17, whatever the test
                            ' year.
                            .intSchwimmnachweis_bis = CDbl(.dtGeburt.ToString.Substring(6, 4)) + 17
                        End If
                        ' The label shows the year either way; the proof is valid only while that
                        ' year is not before akt_Jahr.
                        If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then
                            .bySchwimmnachweisOK = 1
                            lbl_Schwimmnachweis_Gültig_Bis.Text = "Gültig bis: " & .intSchwimmnachweis_bis
                        Else
                            lbl_Schwimmnachweis_Gültig_Bis.Text = "Gültig bis: " & .intSchwimmnachweis_bis
                        End If

                    Else


                        ' Without a kind or a readable date the method leaves with the proof
                        ' marked invalid.
                        Exit Sub
                    End If
                End With
            End With
        End With

    End Sub

End Class
