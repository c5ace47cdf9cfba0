Imports DSA13_E1

''' <summary>
''' E-Mail an einen Erwerber aus der Dateneingabe (Panel grp_Email, geöffnet über lb_EMail). Jedes
''' Szenario läuft in einem eigenen Prozess (Kindprozess), weil die Daten in Modul Start global sind.
''' </summary>
Public Class EmailTests

    ''' <summary>Ein Datensatz mit E-Mail Adresse; das Panel wird wie mit einem Klick auf "E-Mail" geöffnet.</summary>
    Private Shared Function Panel_öffnen(ordner As String) As frm_Dateneingabe
        ' Resets the shared state in module Start to one record at index 0, so every scenario
        ' works on DS 0. maxDimDaten 0 matches the upper bound of the three arrays that are
        ' ReDim'd below.
        Start.DSA.maxDimDaten = 0
        ReDim Start.Erwerber(0)
        ReDim Start.Sportwerte(0)
        ReDim Start.Bestellungen(0)
        ' Defaults are set before the name and address fields, so the assignments that follow are
        ' not overwritten.
        Start.ClassDSA.Erwerber_Default_setzen(0)
        With Start.Erwerber(0)
            .Nachname = "Muster" : .Vorname = "Anna" : .byGeschlecht = 0 : .byaktiv = 1
            .EMail = "anna@example.org"
        End With
        Start.DS = 0
        Start.DSA.akt_Jahr = 2026
        ' The trailing "/" is needed because the form adds file names straight onto PfadDaten. The
        ' saved mail texts therefore end up in the scenario's own folder.
        Start.ProgVariablen.PfadDaten = ordner & "/"
        Dim f As New frm_Dateneingabe()
        ' The click handler is invoked through reflection, so the panel opens without the form
        ' ever being shown.
        Aufrufen(f, "lb_EMail_Click", Nothing, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>"n. Text" mit der Maus gewählt (MouseDown, MouseUp).</summary>
    Private Shared Sub Text_wählen(f As frm_Dateneingabe, name As String)
        ' One left-button MouseEventArgs is passed to both handlers, giving a full down/up click
        ' on the label that selects a text slot.
        Dim lbl = Ctl(Of Label)(f, name)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Aufrufen(f, "lbl_Mail_Text_MouseDown", lbl, m)
        Aufrufen(f, "lbl_Mail_Text_MouseUp", lbl, m)
    End Sub

    Public Shared Sub Szenarien_eintragen()

        ' Anrede, 1. Textfeld, fehlende Disziplinen, Kosten und Kontodaten
        Szenarien("mail_text") =
            Sub(args)
                Dim f = Panel_öffnen(args(0))
                ' With these step values and the checkbox below, the expected body lists the
                ' groups Kraft and Koordination as missing.
                Start.Sportwerte(0).byStufe1 = 2 : Start.Sportwerte(0).byStufe3 = 1
                Start.Bestellungen(0).Bestellsumme = 7.5
                Start.Kundendaten.Bank = "Testbank" : Start.Kundendaten.KontoNr = "DE123456" : Start.Kundendaten.BLZ = "TESTDEFF"
                Ctl(Of CheckBox)(f, "chk_Mail_Anrede").Checked = True
                Ctl(Of ComboBox)(f, "cbo_Email_Anreden").Text = "Hallo"
                Ctl(Of CheckBox)(f, "chk_Mail_Anrede_Sportkamerad").Checked = True
                Ctl(Of CheckBox)(f, "chk_Mail_Anrede_Vorname").Checked = True
                ' The CRLF and the ampersand test the encoding: the expected body shows them as
                ' %0D%0A and %26.
                Ctl(Of TextBox)(f, "tb_Mail_Text1").Text = "Zeile 1" & vbCrLf & "A & B"
                For Each name In {"chk_Mail_Textfeld1", "chk_Mail_fehlende_Disziplinen", "chk_Mail_Kosten", "chk_mail_Kontodaten"}
                    Ctl(Of CheckBox)(f, name).Checked = True
                Next
                ' The MAILTO prefix marks the result so that the parent test can find it among the
                ' child process's output.
                Console.WriteLine("MAILTO: " & CStr(Aufrufen(f, "FuncEMail_erstellen")))
            End Sub

        ' 3. Text des 2. Textfeldes speichern ...
        Szenarien("mail_texte_speichern") =
            Sub(args)
                Dim f = Panel_öffnen(args(0))
                Text_wählen(f, "lbl_Mail_Text2_3")
                Ctl(Of TextBox)(f, "tb_Mail_Text2").Text = "Zwei" & vbCrLf & "Zeilen"
                ' The sender is the Text2 save button. The handler uses it to tell which text
                ' field to store.
                Aufrufen(f, "btn_Mail_Text_speichern_Click", Ctl(Of Button)(f, "btn_Mail_Text2_speichern"), EventArgs.Empty)
            End Sub

        ' ... und nach einem Neustart wieder lesen
        Szenarien("mail_texte_lesen") =
            Sub(args)
                Dim f = Panel_öffnen(args(0))
                ' This runs in a new process, so the text can only come from the file. After
                ' opening, the field shows slot 1, which stays empty.
                Console.WriteLine("TEXT2_1: [" & Ctl(Of TextBox)(f, "tb_Mail_Text2").Text & "]")
                Text_wählen(f, "lbl_Mail_Text2_3")
                ' Line breaks are replaced with "|" so that the two saved lines compare as one
                ' line.
                Console.WriteLine("TEXT2_3: [" & Ctl(Of TextBox)(f, "tb_Mail_Text2").Text.Replace(vbCrLf, "|") & "]")
            End Sub
    End Sub

    <Fact>
    Public Sub Mailto_Text_für_einen_Datensatz()
        Dim aus = Starte(Nothing, "mail_text", NeuerOrdner())
        ' Carriage returns are removed from the output so the match does not depend on the
        ' console's line ending. The expected body shows 7.5 formatted with a comma and two
        ' decimals, and the account number split into blocks of four.
        Assert.Contains("MAILTO: mailto:anna@example.org?body=" &
                        "Hallo Sportkameradin Anna,%0D%0A%0D%0AZeile 1%0D%0AA %26 B%0D%0A%0D%0A" &
                        "Es fehlen noch die Disziplingruppen: Kraft, Koordination%0D%0A%0D%0AKosten: 7,50 €%0D%0A%0D%0A" &
                        "%0D%0ABankverbindung:  Testbank%0D%0AIBAN: DE12 3456%0D%0ABIC: TESTDEFF%0D%0A" & vbLf, aus.Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub Gespeicherte_Mailtexte_nach_Neustart()
        Dim ordner = NeuerOrdner()
        ' Both runs share one folder. The second run can only see the saved text through the file
        ' written by the first.
        Starte(Nothing, "mail_texte_speichern", ordner)
        Dim aus = Starte(Nothing, "mail_texte_lesen", ordner)
        Assert.Contains("TEXT2_1: []", aus)
        Assert.Contains("TEXT2_3: [Zwei|Zeilen]", aus)
    End Sub
End Class
