' Settings form code for the discipline checkboxes, the backup name, the family rules and
' importing a sports-festival registration CSV. Each discipline checkbox click is checked by
' FuncAnzahl_Disziplinen_prüfen and then passed to Disziplin_aktivieren_deaktivieren. The backup
' name is saved to a text file in the program folder and also sets strNameSicherung_neu. Changing
' the child age limit or the number of required certificates runs over every Erwerber record and
' re-checks family certificates through frm_Dateneingabe.Urkunde_Familie_prüfen. The import first
' reads the CSV only to check its format and count its rows, then takes a backup, writes the
' address and school number into PLUS_Sparten(DSPlus), and hands the file path and row count to
' one of two reader routines.
Imports System.IO

Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form


#Region "Click ChkBox's"
    ''' <summary>
    ''' The handler is wired to Click, so Checked already holds the state the user just chose.
    ''' Unchecking is kept only when FuncAnzahl_Disziplinen_prüfen returns True. Otherwise the box
    ''' is checked again and the discipline stays active (1). Checking always activates it. The
    ''' caption Text is what names the discipline to both calls, so editing a caption changes what
    ''' they receive.
    ''' </summary>
    Private Sub chk_75m_CheckedChanged(sender As Object, e As EventArgs) Handles chk_75m.Click
        If chk_75m.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_75m.Text) Then
                ' Setting Checked from code does not raise Click, so forcing the box back on does
                ' not run this handler again.
                chk_75m.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_75m.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_75m.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_75m.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the 75 m box: an uncheck that fails the count check is undone and reported to
    ''' Disziplin_aktivieren_deaktivieren as 1.
    ''' </summary>
    Private Sub chk_100m_CheckedChanged(sender As Object, e As EventArgs) Handles chk_100m.Click
        If chk_100m.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_100m.Text) Then
                chk_100m.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_100m.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_100m.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_100m.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the boxes above. The name ends in CheckedChanged but the handler reacts to
    ''' Click only, so setting Checked from code elsewhere does not reach it.
    ''' </summary>
    Private Sub chk_800_CheckedChanged(sender As Object, e As EventArgs) Handles chk_800.Click
        If chk_800.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_800.Text) Then
                chk_800.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_800.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_800.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_800.Text, 1)
        End If
    End Sub

    Private Sub chk_1000_CheckedChanged(sender As Object, e As EventArgs) Handles chk_1000.Click
        If chk_1000.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_1000.Text) Then
                chk_1000.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_1000.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_1000.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_1000.Text, 1)
        End If
    End Sub

    Private Sub chk_2000_CheckedChanged(sender As Object, e As EventArgs) Handles chk_2000.Click
        If chk_2000.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_2000.Text) Then
                chk_2000.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_2000.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_2000.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_2000.Text, 1)
        End If
    End Sub

    Private Sub chk_3000_CheckedChanged(sender As Object, e As EventArgs) Handles chk_3000.Click
        If chk_3000.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_3000.Text) Then
                chk_3000.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_3000.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_3000.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_3000.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' Same uncheck/recheck pattern, applied to the jump disciplines.
    ''' </summary>
    Private Sub chk_Weitsprung_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Weitsprung.Click
        If chk_Weitsprung.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Weitsprung.Text) Then
                chk_Weitsprung.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Weitsprung.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Weitsprung.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Weitsprung.Text, 1)
        End If
    End Sub

    Private Sub chk_Hochsprung_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Hochsprung.Click
        If chk_Hochsprung.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Hochsprung.Text) Then
                chk_Hochsprung.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Hochsprung.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Hochsprung.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Hochsprung.Text, 1)
        End If
    End Sub

    Private Sub chk_Schlagball_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Schlagball.Click
        If chk_Schlagball.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Schlagball.Text) Then
                chk_Schlagball.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Schlagball.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Schlagball.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Schlagball.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' The result is the same as for the other boxes: a refused uncheck becomes active again, an
    ''' allowed one passes 0, and a check passes 1.
    ''' </summary>
    Private Sub chk_Schleuderball_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Schleuderball.Click
        If chk_Schleuderball.Checked = False Then
            If Not chk_Schleuderball.Checked Then
                If Not FuncAnzahl_Disziplinen_prüfen(chk_Schleuderball.Text) Then
                    chk_Schleuderball.Checked = True
                    Disziplin_aktivieren_deaktivieren(chk_Schleuderball.Text, 1)
                Else
                    Disziplin_aktivieren_deaktivieren(chk_Schleuderball.Text, 0)
                End If
            Else
                Disziplin_aktivieren_deaktivieren(chk_Schleuderball.Text, 1)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Schleuderball.Text, 1)
        End If
    End Sub

    Private Sub chk_Wurfball_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Wurfball.Click
        If chk_Wurfball.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Wurfball.Text) Then
                chk_Wurfball.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Wurfball.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Wurfball.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Wurfball.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' The shot-put boxes each follow the same pattern and are keyed only by their caption text.
    ''' </summary>
    Private Sub chk_Kugel3_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kugel3.Click
        If chk_Kugel3.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Kugel3.Text) Then
                chk_Kugel3.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Kugel3.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Kugel3.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Kugel3.Text, 1)
        End If
    End Sub

    Private Sub chk_Kugel4_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kugel4.Click
        If chk_Kugel4.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Kugel4.Text) Then
                chk_Kugel4.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Kugel4.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Kugel4.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Kugel4.Text, 1)
        End If
    End Sub

    Private Sub chk_Kugel5_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kugel5.Click
        If chk_Kugel5.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Kugel5.Text) Then
                chk_Kugel5.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Kugel5.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Kugel5.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Kugel5.Text, 1)
        End If
    End Sub

    Private Sub chk_Kugel6_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kugel6.Click
        If chk_Kugel6.Checked = False Then
            If Not FuncAnzahl_Disziplinen_prüfen(chk_Kugel6.Text) Then
                chk_Kugel6.Checked = True
                Disziplin_aktivieren_deaktivieren(chk_Kugel6.Text, 1)
            Else
                Disziplin_aktivieren_deaktivieren(chk_Kugel6.Text, 0)
            End If
        Else
            Disziplin_aktivieren_deaktivieren(chk_Kugel6.Text, 1)
        End If
    End Sub

    ''' <summary>
    ''' The same logic as the other boxes, written with a With block on chk_Kugel7.
    ''' </summary>
    Private Sub chk_Kugel7_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kugel7.Click
        With chk_Kugel7
            If .Checked = False Then
                If Not FuncAnzahl_Disziplinen_prüfen(.Text) Then
                    .Checked = True
                    Disziplin_aktivieren_deaktivieren(.Text, 1)
                Else
                    Disziplin_aktivieren_deaktivieren(.Text, 0)
                End If
            Else
                Disziplin_aktivieren_deaktivieren(.Text, 1)
            End If
        End With
    End Sub
#End Region


#Region "Text_Changed"

    Private Sub tb_Name_in_Datensicherung_Enter(sender As Object, e As EventArgs) Handles tb_Name_in_Datensicherung.Enter
        ' Yellow marks the focused field; the Leave handler puts white back.
        tb_Name_in_Datensicherung.BackColor = Color.Yellow
    End Sub

    Private Sub tb_Name_in_Datensicherung_Leave(sender As Object, e As EventArgs) Handles tb_Name_in_Datensicherung.Leave
        With tb_Name_in_Datensicherung
            .BackColor = Color.White
            ' Clearing the box, when not logged in and while a saved name exists, deletes the file
            ' and falls back to the computer name. For example, major version 13 and strPCName
            ' "PC1" give "Datensicherung-DSA_V13_PC1". An empty box that fails either other test
            ' does not return here; it goes on to the write below.
            If .Text = "" _
                    And Einstellungen.LogIn = False _
                    AndAlso File.Exists(ProgVariablen.PfadProgrammverzeichnis & "DSA_Datensicherung_NutzerName.txt") = True Then
                File.Delete(ProgVariablen.PfadProgrammverzeichnis & "DSA_Datensicherung_NutzerName.txt")
                strNameSicherung_neu = "Datensicherung-DSA_V" & My.Application.Info.Version.Major & "_" & strPCName
                Exit Sub
            End If

            Dim file1 As System.IO.StreamWriter = Nothing
            Try
                ' Passing False overwrites the file, so it only ever holds the latest name.
                ' Encoding.Default writes in the system's ANSI code page.
                file1 = My.Computer.FileSystem.OpenTextFileWriter(ProgVariablen.PfadProgrammverzeichnis & "DSA_Datensicherung_NutzerName.txt",
                                                                  False, System.Text.Encoding.Default)

                ' The cleaned text is both stored in the file and used as the name suffix, so the
                ' file and strNameSicherung_neu stay the same.
                Dim strText As String = ClassProgs.FuncSonderzeichen_für_Dateinamen_austauschen(.Text)
                file1.WriteLine(strText)
                strNameSicherung_neu = "Datensicherung-DSA_V" & My.Application.Info.Version.Major & "_" & strText

            Catch ex As Exception
                ' strNameSicherung_neu is assigned after the write, so when opening or writing
                ' fails it keeps its earlier value.
                Dim strErrMessage As String = ex.Message & lf2 _
                                              & "Source: " & ex.StackTrace
                Beep()
                MsgBox(strErrMessage, MsgBoxStyle.Critical, "Fehler speichern...")
            Finally
                ' file1 stays Nothing when opening failed, so Close runs only for a writer that
                ' was actually created.
                If file1 IsNot Nothing Then file1.Close()
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Checks and applies a new upper age for the "KIND" generation, then optionally reassigns
    ''' every family member to a generation.
    ''' </summary>
    Private Sub tb_Alter_Kind_Leave(sender As Object, e As EventArgs) Handles tb_Alter_Kind.Leave
        With tb_Alter_Kind
            .BackColor = Color.White
            ' Text that is not a number and values under 18 are refused, and the box is reset to
            ' the stored limit.
            If Not IsNumeric(tb_Alter_Kind.Text) OrElse CInt(tb_Alter_Kind.Text) < 18 Then
                MsgBox("Unter 18 ist immer ""KIND""",
                       MsgBoxStyle.Information,
                       strPI)
                ' Puts the stored limit back so the box never shows a value that was refused.
                .Text = DSA.Fam_Alter_Generation_Kind.ToString
                Exit Sub
            End If
            ' An unchanged value needs no prompt and no recalculation.
            If CInt(.Text) = DSA.Fam_Alter_Generation_Kind Then Exit Sub
            ' The Help button in this box opens topic "67" of the program's help file.
            If MessageBox.Show("Sie haben das Höchstalter für die Generation ""KIND""" _
                               & "von " & DSA.Fam_Alter_Generation_Kind & " auf " & .Text & " verändert." & lf2 _
                               & "Sollen die Familien angepasst werden und die Urkunden neu berechnet werden?",
                               strPI,
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1,
                               0,
                               ProgVariablen.PfadHilfedatei,
                               HelpNavigator.TopicId, "67") = DialogResult.Yes Then
                ' The bar range 0..maxDimDaten matches the loop bounds below, so every zz is a
                ' valid Value.
                With ProgBar1
                    .Visible = True
                    .Maximum = DSA.maxDimDaten
                    .Minimum = 0
                End With

                Dim intAnzahl_Erw As Integer

                Dim strFehlerListe As String = " X wurde Generation ""KIND"" verändert." & lf2
                ' Only records with byFamilie > 0 are touched. Generation 1 is given below the
                ' limit and 0 at or above it. Example: the limit is raised from 18 to 20, and a
                ' member aged 19 with generation 0 becomes 1. The second test needs intAlter <
                ' limit, which the first test's >= excludes, so a record changes at most once per
                ' pass.
                For zz As Integer = 0 To DSA.maxDimDaten
                    ProgBar1.Value = zz
                    ' DoEvents repaints the progress bar during the long loop, but it also lets
                    ' other queued UI events run before the loop ends.
                    Application.DoEvents()
                    With Erwerber(zz)
                        If .byFamilie > 0 Then
                            If .byGeneration = 1 AndAlso .intAlter >= CInt(tb_Alter_Kind.Text) Then
                                .byGeneration = 0
                                ' The family is re-checked right after each change, with the
                                ' family number and the record index, so its certificate status
                                ' follows the new generation.
                                frm_Dateneingabe.Urkunde_Familie_prüfen(Erwerber(zz).byFamilie, zz)
                                intAnzahl_Erw += 1
                                ' A family appears once for each changed member, so the list can
                                ' repeat a number, and the count is per person, not per family.
                                strFehlerListe &= "Familie " & .byFamilie & vbLf
                            End If
                            If .byGeneration = 0 AndAlso .intAlter < CInt(tb_Alter_Kind.Text) Then
                                .byGeneration = 1
                                frm_Dateneingabe.Urkunde_Familie_prüfen(Erwerber(zz).byFamilie, zz)
                                intAnzahl_Erw += 1
                                strFehlerListe &= "Familie " & .byFamilie & vbLf
                            End If
                        End If
                    End With
                Next zz
                ProgBar1.Visible = False
                ' DSA.Fam_Alter_Generation_Kind still holds the old limit throughout the loop. The
                ' loop reads the new limit from the text box, and it is stored only here.
                DSA.Fam_Alter_Generation_Kind = CInt(tb_Alter_Kind.Text)
                If intAnzahl_Erw > 0 Then
                    ' The count is put in front of the text, which starts with a space; 2 changes
                    ' give "2 X wurde Generation "KIND" verändert.".
                    MsgBox(intAnzahl_Erw & strFehlerListe, MsgBoxStyle.Information, strPI)
                Else
                    MsgBox("Keine Änderungen", MsgBoxStyle.Information, strPI)
                End If
            Else
                ' Answering No restores the old limit in the box and leaves all records untouched.
                .Text = DSA.Fam_Alter_Generation_Kind.ToString
            End If
        End With

    End Sub

    Private Sub rdb_Fam_zweiUrkunden_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Fam_zweiUrkunden.MouseUp
        ' The radio buttons react on MouseUp. The new count is stored before the question, so it
        ' stays set even when the user declines the re-check.
        DSA.Fam_Anzahl_Urkunden = 2
        FamUrkunden_prüfen()
    End Sub

    Private Sub rdb_Fam_dreiUrkunden_CheckedChanged(sender As Object, e As EventArgs) Handles rdb_Fam_dreiUrkunden.MouseUp
        DSA.Fam_Anzahl_Urkunden = 3
        FamUrkunden_prüfen()
    End Sub

    ''' <summary>
    ''' Re-runs the family certificate check for every family member and reports each time a
    ''' family's certificate flag changed during that call.
    ''' </summary>
    Private Sub FamUrkunden_prüfen()
        Beep()
        If MessageBox.Show("Sie haben die Bedingung für das Familiensportabzeichen geändert." & lf2 _
           & "Sollen die Familiensportabzeichen neu geprüft werden?",
           strPI,
           MessageBoxButtons.YesNo,
           MessageBoxIcon.Question,
           MessageBoxDefaultButton.Button1,
           0,
           ProgVariablen.PfadHilfedatei,
           HelpNavigator.TopicId, "67") = DialogResult.Yes Then

            With ProgBar1
                .Visible = True
                .Maximum = DSA.maxDimDaten
                .Minimum = 0
            End With

            Dim intAnzahl_Erw As Integer

            Dim strFehlerListe As String = " Familiensportabzeichen wurden verändert." & lf2
            For zz As Integer = 0 To DSA.maxDimDaten
                ProgBar1.Value = zz
                Application.DoEvents()
                With Erwerber(zz)
                    If .byFamilie > 0 Then
                        ' Familie_Urkunde is indexed by family number and read before and after
                        ' the check. Later members of a family are read after earlier members were
                        ' handled, so earlier changes are already in their "before" value.
                        Dim bolFam_urk As Boolean = Familie_Urkunde(Erwerber(zz).byFamilie)
                        frm_Dateneingabe.Urkunde_Familie_prüfen(Erwerber(zz).byFamilie, zz)
                        If Not bolFam_urk = Familie_Urkunde(Erwerber(zz).byFamilie) Then
                            intAnzahl_Erw += 1
                            strFehlerListe &= "Familie " & .byFamilie & vbLf
                        End If
                    End If
                End With
            Next zz
            ProgBar1.Visible = False

            If intAnzahl_Erw > 0 Then
                ' The count is per member whose call changed the flag, and the families are listed
                ' in record order.
                MsgBox(intAnzahl_Erw & strFehlerListe, MsgBoxStyle.Information, strPI)
            Else
                MsgBox("Keine Änderungen", MsgBoxStyle.Information, strPI)
            End If
        End If
    End Sub

#End Region

#Region "Import Meldedatei Sportfest"
    Private Sub Sportfest_Meldedatei_einlesen(Organisation As String, strAbkSchule As String)
        If MessageBox.Show("Diese Funktion Übernimmt Daten für:" & lf2 & Organisation & lf2 _
                           & " aus einer .csv Datei," & vbLf & "die aus einer vorgegeben EXCEL Datei erstellt wurden." & lf2 _
                           & "Bitte wählen Sie die Datei." & lf2 _
                           & "Funktion fortführen?",
                        strPA,
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Warning,
                        MessageBoxDefaultButton.Button1,
                        0,
                        ProgVariablen.PfadHilfedatei,
                        HelpNavigator.TopicId, "66") = DialogResult.No Then
            ' Declining leaves the form the same way the back button does, by clicking it from
            ' code.
            btn_zurück.PerformClick()
            Exit Sub
        End If

        With OpenFileDialog1
            .CheckPathExists = True
            .FileName = ""
            ' Only .csv files are offered in the dialog.
            .Filter = "*.csv|*.csv"
            .Multiselect = False
            .Title = "Wählen Sie die Importdatei"
            .ValidateNames = True

            If .ShowDialog() = DialogResult.OK Then
                Dim strImportfile As String = .FileName
                Dim datei As StreamReader

                Dim strZeile As String = ""
                Try
                    ' When the file cannot be opened, the import ends before any data or flags are
                    ' changed.
                    datei = My.Computer.FileSystem.OpenTextFileReader(strImportfile, System.Text.Encoding.Default)
                Catch ex As Exception
                    Beep()
                    MsgBox(ex.Message & lf2 & "die Funktion wird abgebrochen",
                           MsgBoxStyle.Critical, "Fehler...")
                    Exit Sub
                End Try

                Dim intZaehler As Int32 = 0
                Dim strAdressZeile() As String = Nothing
                Try
                With datei
                    strZeile = .ReadLine ' Die 1. Zeile mit den Überschriften

                    If strZeile Is Nothing OrElse Not strZeile.Contains(";") Then
                        Beep()
                        MsgBox("Die Datei scheint nicht richtig formatiert zu sein." & lf2 _
                               & "der Separator ist nich das SEMIKOLON" & lf2 _
                               & "Die Funktion wird abgebrochen.",
                               MsgBoxStyle.Critical,
                               strPI)
                        datei.Close()
                        Exit Sub
                    End If

                    strZeile = .ReadLine ' Die 2. Zeile mit der Vereinsadresse

                    Dim strZeilenArray() As String = Split(strZeile, ";")
                    If strZeilenArray.Length < 8 Then
                        Beep()
                        MsgBox("Die Datei scheint nicht richtig formatiert zu sein." & lf2 _
                               & "Die Funktion wird abgebrochen.",
                               MsgBoxStyle.Critical,
                               strPI)
                        ' This Exit Sub is inside the Try, so the Finally below still closes the
                        ' reader.
                        Exit Sub
                    End If
                    strAdressZeile = strZeilenArray

                    Application.DoEvents()

                    strZeile = .ReadLine ' Die 3. Zeile mit den Überschriften für Erwerber

                    ' Counts the data rows. Example: three filled rows followed by one whose
                    ' second field is empty give intZaehler = 3, and the empty-name row ends the
                    ' count without being counted.
                    While Not .EndOfStream
                        strZeile = .ReadLine
                        ' For a blank or "Muster" line, the following line is also read without
                        ' being checked, and the pair adds 1 to the count.
                        If strZeile.Contains("Muster") Or strZeile = "" Then
                            strZeile = .ReadLine
                            intZaehler += 1
                        Else
                            strZeilenArray = Split(strZeile, ";")
                            ' An empty second field (index 1) marks the end of the entries.
                            If strZeilenArray(1) = "" Then Exit While
                            intZaehler += 1
                        End If
                    End While
                    .Close()
                End With
                Finally
                    ' The Finally closes the reader on every way out of the Try, including the
                    ' early Exit Sub calls.
                    datei.Close()
                End Try

                ' The counted rows are shown before anything is changed. The Help button opens
                ' topic "21".
                If MessageBox.Show(intZaehler & " Daten können aus:" & lf2 & strImportfile & lf2 _
                                   & "eingelesen werden." & lf2 _
                                   & "Weitere Informationen finden Sie unter ""Hilfe""" & lf2 _
                                   & "Einlesen?",
                                    strPA,
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button3,
                                    0,
                                    ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "21") = DialogResult.No Then

                    Exit Sub

                End If

                ' The backup is taken before the PLUS flags and organisation fields below are
                ' overwritten.
                ClassDSA.Datensicherung_anlegen("Import Meldedatei für " & Organisation, 0)

                ' All five program-part flags of the PLUS entry at index DSPlus are cleared before
                ' the import.
                PLUS_Sparten(DSPlus).flag_DSA = False
                PLUS_Sparten(DSPlus).flag_KiLa = False
                PLUS_Sparten(DSPlus).flag_MK = False
                PLUS_Sparten(DSPlus).flag_Spielfest = False
                PLUS_Sparten(DSPlus).flag_Sportwerte = False

                ' The address is fields 2 and 3 joined by a space, for example "Schulstr. 1" and
                ' "12345 Ort" give "Schulstr. 1 12345 Ort".
                Adresse_DS = strAdressZeile(2) & " " & strAdressZeile(3)
                ' Field 7 is the school number. A value that is not numeric does not stop the
                ' import.
                If Not IsNumeric(strAdressZeile(7)) Then
                    MsgBox("Die Schulnummer fehlt." & lf2 _
                           & "Der Import wird fortgesetzt." & lf2 _
                           & "Die Schulnummer muss manuell im Feld ""Verein. Nr"" eingegeben werden.",
                           MsgBoxStyle.Information,
                           strPI)
                    SchulNr = 0
                Else
                    ' A numeric school number is taken with CInt; an empty or non-numeric one
                    ' is stored as 0 and has to be entered by hand.
                    SchulNr = CInt(strAdressZeile(7))
                End If

                ' A remark that already contains "@" is kept. Any other remark is replaced by
                ' field 6, both in the data and in the text box.
                If Not PLUS_Sparten(DSPlus).Bemerkung.Contains("@") Then
                    PLUS_Sparten(DSPlus).Bemerkung = strAdressZeile(6)
                    tb_PLUS_Bemerkung.Text = strAdressZeile(6)
                End If

                ' The address and the number are stored in the PLUS entry, and the address text
                ' box is filled from the stored value.
                PLUS_Sparten(DSPlus).OrgAdresse = Adresse_DS
                PLUS_Sparten(DSPlus).OrgNummer = SchulNr

                tb_PLUS_Adresse.Text = PLUS_Sparten(DSPlus).OrgAdresse

                ' Dimensionen prüfen und bei Bedarf erhöhen
                ClassProgs.Dimensionierung_prüfen_bei_Import(intZaehler)

                ' One specific KSB value selects its own reader. The file is passed by path, since
                ' the reader here is already closed, together with the counted rows.
                If Kundendaten.KSB = "20 SSB Hannover" Then
                    Beep()
                    Sportfest_Meldedatei_Hannover_einlesen(Organisation, strAbkSchule, strImportfile, intZaehler)
                    Exit Sub
                End If

                ' Every other KSB uses the default reader with the same path and row count.
                Sportfest_Meldedatei_neu_einlesen(Organisation, strAbkSchule, strImportfile, intZaehler)

            End If
        End With

    End Sub
#End Region


End Class
