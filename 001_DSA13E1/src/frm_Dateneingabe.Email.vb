Imports System.IO

Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

#Region "E-Mail"
    ''' <summary>
    ''' Die vier gespeicherten Texte je Textfeld: 0 bis 3 für tb_Mail_Text1, 4 bis 7 für tb_Mail_Text2.
    ''' In EMail_Texte.txt (PfadDaten) steht je Text eine Zeile, Zeilenumbrüche als %0D%0A.
    ''' </summary>
    Dim strMailTexte(7) As String

    ''' <summary>
    ''' Öffnet das Panel E-Mail für den aktuellen Datensatz, nur wenn er eine E-Mail Adresse hat.
    ''' </summary>
    Private Sub lb_EMail_Click(sender As Object, e As EventArgs) Handles lb_EMail.Click
        ' A record whose surname is "|" gets no panel, and the handler returns before any group is
        ' reset or the background is locked.
        If Erwerber(DS).Nachname = "|" Then Exit Sub
        ' der Klick auf das Label verlässt das Feld nicht: eine eben getippte Adresse übernehmen
        If tb_EMail.Focused Then Personenfeld_Leave(tb_EMail, e)
        Gruppen_Reset()
        Hintergund_sperren()
        ' Without an address the background lock is released again before the message, so the form
        ' is not left locked and the panel stays hidden.
        If Erwerber(DS).EMail = "" Then
            Hintergrund_freigeben()
            MsgBox("Für " & Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname & " ist keine E-Mail Adresse eingetragen.", vbExclamation, strPI)
            Exit Sub
        End If
        ' Die Gruppe ist im Designer zusammengeklappt: auf ihren Inhalt aufziehen.
        Gruppe_aufziehen(grp_Email)
        ' gespeicherte Anreden (ClassDSA.Anreden_speichern) und Texte lesen
        If File.Exists(ProgVariablen.PfadDaten & "Anreden.txt") Then
            ' The list is cleared only when the file exists, so without the file the entries
            ' already in the box are kept.
            cbo_Email_Anreden.Items.Clear()
            For Each Anrede As String In File.ReadAllLines(ProgVariablen.PfadDaten & "Anreden.txt", System.Text.Encoding.Default)
                If Anrede <> "" Then cbo_Email_Anreden.Items.Add(Anrede)
            Next
        End If
        If File.Exists(ProgVariablen.PfadDaten & "EMail_Texte.txt") Then
            Dim Zeilen() As String = File.ReadAllLines(ProgVariablen.PfadDaten & "EMail_Texte.txt", System.Text.Encoding.Default)
            ' Reads at most eight lines. With three lines, i runs 0 to 2 and entries 3 to 7 keep
            ' their earlier values. With an empty file, Length - 1 is -1 and the loop does not
            ' run.
            For i = 0 To Math.Min(7, Zeilen.Length - 1)
                strMailTexte(i) = Zeilen(i).Replace("%0D%0A", vbCrLf)
            Next
        End If
        ' A value of 0 means no text was chosen yet; 1 keeps the index byMailText1 - 1 in
        ' Mail_Text_laden at 0 instead of -1.
        If byMailText1 = 0 Then byMailText1 = 1
        If byMailtext2 = 0 Then byMailtext2 = 1
        ' Marking stores the numbers that Mail_Text_laden then reads, so these calls must come
        ' before the two loads.
        Mail_Text_markieren(1, byMailText1)
        Mail_Text_markieren(2, byMailtext2)
        Mail_Text_laden(1)
        Mail_Text_laden(2)
        ' Called directly so the salutation controls take the enabled state of the checkbox before
        ' the panel shows.
        chk_Mail_Anrede_Click(chk_Mail_Anrede, e)
        grp_Email.Visible = True
        grp_Email.BringToFront()
    End Sub

    ''' <summary>
    ''' "n. Text": MouseDown markiert das Feld als gewählt, MouseUp lädt den Text n in das Textfeld.
    ''' </summary>
    Private Sub lbl_Mail_Text_MouseDown(sender As Object, e As MouseEventArgs) Handles lbl_Mail_Text1_1.MouseDown, lbl_Mail_Text1_2.MouseDown,
            lbl_Mail_Text1_3.MouseDown, lbl_Mail_Text1_4.MouseDown, lbl_Mail_Text2_1.MouseDown, lbl_Mail_Text2_2.MouseDown,
            lbl_Mail_Text2_3.MouseDown, lbl_Mail_Text2_4.MouseDown
        Dim strName As String = CType(sender, Label).Name
        ' The field and the text number are read from fixed characters of the label name:
        ' "lbl_Mail_Text2_3" has 2 at position 14 and 3 at position 16. Renaming a label breaks
        ' this.
        Mail_Text_markieren(CInt(Mid(strName, 14, 1)), CInt(Mid(strName, 16, 1)))
    End Sub

    Private Sub lbl_Mail_Text_MouseUp(sender As Object, e As MouseEventArgs) Handles lbl_Mail_Text1_1.MouseUp, lbl_Mail_Text1_2.MouseUp,
            lbl_Mail_Text1_3.MouseUp, lbl_Mail_Text1_4.MouseUp, lbl_Mail_Text2_1.MouseUp, lbl_Mail_Text2_2.MouseUp,
            lbl_Mail_Text2_3.MouseUp, lbl_Mail_Text2_4.MouseUp
        ' Only the field digit is needed here, because MouseDown has already stored the text
        ' number.
        Mail_Text_laden(CInt(Mid(CType(sender, Label).Name, 14, 1)))
    End Sub

    Private Sub Mail_Text_markieren(ByVal Textfeld As Integer, ByVal Nr As Integer)
        Dim lbls() As Label
        If Textfeld = 1 Then
            byMailText1 = Nr
            lbls = {lbl_Mail_Text1_1, lbl_Mail_Text1_2, lbl_Mail_Text1_3, lbl_Mail_Text1_4}
        Else
            byMailtext2 = Nr
            lbls = {lbl_Mail_Text2_1, lbl_Mail_Text2_2, lbl_Mail_Text2_3, lbl_Mail_Text2_4}
        End If
        For i = 0 To 3
            ' Only the label at Nr - 1 turns yellow; Nr is expected to be 1 to 4.
            lbls(i).BackColor = If(i = Nr - 1, Color.Yellow, Color.Empty)
        Next
    End Sub

    Private Sub Mail_Text_laden(ByVal Textfeld As Integer)
        If Textfeld = 1 Then
            ' Field 1 uses indices 0 to 3 (Nr - 1), and field 2 uses 4 to 7 (3 + Nr), so text 2 of
            ' field 2 is index 5.
            tb_Mail_Text1.Text = strMailTexte(byMailText1 - 1)
            ' Set after the text, so it overrides the yellow that TextChanged may have just set; a
            ' freshly loaded text counts as saved.
            btn_Mail_Text1_speichern.BackColor = Color.PeachPuff
        Else
            tb_Mail_Text2.Text = strMailTexte(3 + byMailtext2)
            btn_Mail_Text2_speichern.BackColor = Color.PeachPuff
        End If
    End Sub

    Private Sub tb_Mail_Text_TextChanged(sender As Object, e As EventArgs) Handles tb_Mail_Text1.TextChanged, tb_Mail_Text2.TextChanged
        ' Yellow marks an edit that is not yet written to EMail_Texte.txt.
        If sender Is tb_Mail_Text1 Then btn_Mail_Text1_speichern.BackColor = Color.Yellow Else btn_Mail_Text2_speichern.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Speichert den Text des Textfeldes unter dem gewählten "n. Text" und alle acht Texte in EMail_Texte.txt.
    ''' </summary>
    Private Sub btn_Mail_Text_speichern_Click(sender As Object, e As EventArgs) Handles btn_Mail_Text1_speichern.Click, btn_Mail_Text2_speichern.Click
        If sender Is btn_Mail_Text1_speichern Then
            ' Same index mapping as Mail_Text_laden, so the text is stored under the number that
            ' is currently highlighted.
            strMailTexte(byMailText1 - 1) = tb_Mail_Text1.Text
        Else
            strMailTexte(3 + byMailtext2) = tb_Mail_Text2.Text
        End If
        Try
            File.WriteAllLines(ProgVariablen.PfadDaten & "EMail_Texte.txt",
                               strMailTexte.Select(Function(t) (t & "").Replace(vbCrLf, "%0D%0A").Replace(vbLf, "%0D%0A")), System.Text.Encoding.Default)
            ' Reset only on success. On an error the button stays yellow, although the array
            ' already holds the new text.
            CType(sender, Button).BackColor = Color.PeachPuff
        Catch ex As Exception
            Beep()
            MsgBox(ex.Message, MsgBoxStyle.Critical, strPI)
        End Try
    End Sub

    Private Sub chk_Mail_Anrede_Click(sender As Object, e As EventArgs) Handles chk_Mail_Anrede.Click
        For Each c As Control In {cbo_Email_Anreden, lbl_EMail_Anrede_löschen, rdb_mail_Anrede_ohne_namen, chk_Mail_Anrede_offiziell,
                                  chk_Mail_Anrede_Sportkamerad, chk_Mail_Anrede_Vorname, chk_Mail_Anrede_Nachname}
            c.Enabled = chk_Mail_Anrede.Checked
        Next
    End Sub

    ''' <summary>
    ''' Die offizielle Anrede (Sehr geehrte Frau / Sehr geehrter Herr) steht mit dem Nachnamen.
    ''' </summary>
    Private Sub chk_Mail_Anrede_offiziell_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_Mail_Anrede_offiziell.MouseUp
        ' Choosing the official form turns on the surname. That change runs
        ' chk_Mail_Anrede_Name_CheckedChanged, which clears the "without name" option.
        If chk_Mail_Anrede_offiziell.Checked Then
            chk_Mail_Anrede_Sportkamerad.Checked = False
            chk_Mail_Anrede_Nachname.Checked = True
        End If
    End Sub

    Private Sub chk_Mail_Anrede_Sportkamerad_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Mail_Anrede_Sportkamerad.CheckedChanged
        ' Setting offiziell to False from here starts no handler of its own, because that box
        ' reacts only to MouseUp.
        If chk_Mail_Anrede_Sportkamerad.Checked Then chk_Mail_Anrede_offiziell.Checked = False
    End Sub

    Private Sub chk_Mail_Anrede_Name_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Mail_Anrede_Vorname.CheckedChanged, chk_Mail_Anrede_Nachname.CheckedChanged
        ' The "without name" option is checked exactly when neither name box is checked.
        rdb_mail_Anrede_ohne_namen.Checked = Not (chk_Mail_Anrede_Vorname.Checked Or chk_Mail_Anrede_Nachname.Checked)
    End Sub

    ''' <summary>
    ''' "-" nimmt die gewählte Anrede aus der Liste und speichert die Liste.
    ''' </summary>
    Private Sub lbl_EMail_Anrede_löschen_Click(sender As Object, e As EventArgs) Handles lbl_EMail_Anrede_löschen.Click
        With cbo_Email_Anreden
            ' IndexOf needs the exact text of an entry; if nothing matches, nothing is removed or
            ' saved.
            Dim i As Integer = .Items.IndexOf(.Text)
            If i < 0 Then Exit Sub
            .Items.RemoveAt(i)
            .Text = ""
        End With
        ClassDSA.Anreden_speichern(ProgVariablen.PfadDaten)
    End Sub

    ''' <summary>
    ''' E-Mail starten: die Mail an die Adresse des Datensatzes geht an das Mailprogramm des Nutzers (mailto:).
    ''' </summary>
    Private Sub btn_Email_ok_Click(sender As Object, e As EventArgs) Handles btn_Email_ok.Click
        ' eine neu geschriebene Anrede kommt in die Auswahlliste
        With cbo_Email_Anreden
            ' A salutation is added only when salutations are on, the official form is off, and
            ' the trimmed text is not empty and not yet in the list.
            If chk_Mail_Anrede.Checked And Not chk_Mail_Anrede_offiziell.Checked And Trim(.Text) <> "" And Not .Items.Contains(Trim(.Text)) Then
                .Items.Add(Trim(.Text))
                ClassDSA.Anreden_speichern(ProgVariablen.PfadDaten)
            End If
        End With
        Try
            ' The default mailto handler opens the text. Errors thrown while the text is built are
            ' also caught here.
            Process.Start(FuncEMail_erstellen())
        Catch ex As Exception
            MsgBox("Es konnte kein E-Mail Programm gestartet werden." & lf2 & ex.Message, vbExclamation, strPI)
        End Try
    End Sub

    ''' <summary>
    ''' Der mailto:-Text an den aktuellen Datensatz; die Elemente stehen wie im Panel von oben nach unten.
    ''' </summary>
    Private Function FuncEMail_erstellen() As String
        ' Line breaks inside a mailto body must be percent-encoded as CR LF.
        Const NL As String = "%0D%0A"
        Dim strBody As String = ""
        With Erwerber(DS)
            If chk_Mail_Anrede.Checked Then
                Dim strName As String = ""
                If Not rdb_mail_Anrede_ohne_namen.Checked Then
                    If chk_Mail_Anrede_Vorname.Checked Then strName = .Vorname
                    ' Trim drops the leading space when only the surname is chosen; with both
                    ' boxes checked the result is "first surname".
                    If chk_Mail_Anrede_Nachname.Checked Then strName = Trim(strName & " " & .Nachname)
                End If
                Dim strAnrede As String
                If chk_Mail_Anrede_offiziell.Checked Then
                    ' die erste Zeile von FuncEMailErwerber
                    strAnrede = Split(ClassDSA.FuncEMailErwerber(strName, .byGeschlecht), NL)(1).Replace(" ,", ",")
                Else
                    strAnrede = cbo_Email_Anreden.Text
                    If chk_Mail_Anrede_Sportkamerad.Checked Then
                        ' byGeschlecht 0 gives "Sportkameradin", 1 gives "Sportkamerad", and any
                        ' other value gives "Sportkamerad/in". With "Hallo" and value 1 the result
                        ' is "Hallo Sportkamerad" before the name.
                        strAnrede &= " " & If(.byGeschlecht = 0, "Sportkameradin", If(.byGeschlecht = 1, "Sportkamerad", "Sportkamerad/in"))
                    End If
                    strAnrede = Trim(strAnrede & " " & strName)
                    If strAnrede <> "" Then strAnrede &= ","
                End If
                ' Each block ends with two encoded breaks, leaving an empty line before the next
                ' block.
                If strAnrede <> "" Then strBody &= FuncMailtext(strAnrede) & NL & NL
            End If
            ' Uses the text box contents, so edits that are not saved are sent as well.
            If chk_Mail_Textfeld1.Checked And tb_Mail_Text1.Text <> "" Then strBody &= FuncMailtext(tb_Mail_Text1.Text) & NL & NL
            If chk_Mail_Textfeld2.Checked And tb_Mail_Text2.Text <> "" Then strBody &= FuncMailtext(tb_Mail_Text2.Text) & NL & NL
            If chk_Mail_fehlende_Disziplinen.Checked Then
                Dim strFehlt As String = FuncFehlende_Gruppen()
                ' This text is not passed through FuncMailtext.
                If strFehlt <> "" Then strBody &= "Es fehlen noch die Disziplingruppen: " & strFehlt & NL & NL
            End If
            If chk_Mail_Kosten.Checked Then
                ' For example, 12.5 gives "12.50 €", with the decimal separator of the current
                ' culture.
                strBody &= "Kosten: " & Format(Bestellungen(DS).Bestellsumme, "#0.00 €")
                If Bestellungen(DS).Bezahlt Then strBody &= "  (bezahlt am " & Bestellungen(DS).dtBezahltam.ToShortDateString & ")"
                strBody &= NL & NL
            End If
            If chk_EMail_Fußzeilen.Checked Then
                ' Footer lines get a single break, so they stay together.
                If tb_EMail_Fußzeile1.Text <> "" Then strBody &= FuncMailtext(tb_EMail_Fußzeile1.Text) & NL
                If tb_EMail_Fußzeile2.Text <> "" Then strBody &= FuncMailtext(tb_EMail_Fußzeile2.Text) & NL
            End If
            If chk_Mail_Signatur.Checked Then
                ' der Absenderblock von FuncEMailErwerber, ab seiner Trennlinie
                Dim strText As String = ClassDSA.FuncEMailErwerber(.Nachname, .byGeschlecht)
                ' The text must contain "-----". Otherwise IndexOf gives -1 and Substring throws,
                ' and the Try in btn_Email_ok_Click catches it.
                strBody &= NL & strText.Substring(strText.IndexOf("-----"))
            End If
            If chk_mail_Kontodaten.Checked Then
                strBody &= NL & "Bankverbindung:  " & Kundendaten.Bank & NL & "IBAN: " & ClassProgs.FuncIBAN_drucken(Kundendaten.KontoNr) &
                           NL & "BIC: " & Kundendaten.BLZ & NL
            End If
            ' The address and the assembled body are attached as they are, without further
            ' encoding.
            Return "mailto:" & .EMail & "?body=" & strBody
        End With
    End Function

    ''' <summary>
    ''' Freier Text im mailto:-Text: %, &amp; und Zeilenumbrüche kodiert.
    ''' </summary>
    Private Function FuncMailtext(ByVal Text As String) As String
        ' "%" is replaced first so the escapes added afterwards are not encoded again: "50% &
        ' mehr" becomes "50%25 %26 mehr", not "50%25 %2526 mehr".
        Return Text.Replace("%", "%25").Replace("&", "%26").Replace(vbCrLf, "%0D%0A").Replace(vbLf, "%0D%0A")
    End Function
#End Region
End Class
