Imports System.Drawing.Printing
Imports System.Reflection

Partial Public Class frm_Bestellungen
    Inherits System.Windows.Forms.Form

#Region "Bestellung eines Erwerbers"

    ''' <summary>
    ''' Feldname in Bestellungen() zu einer Artikel-Checkbox: chk_abzbicolor10 -> AbzBiColor10,
    ''' chk_AbzBronzeErw -> AbzBronzeErw (bis 17 Jahre AbzBronzeJug), chk_Urkunde_Erw -> Urkunde_Erw.
    ''' </summary>
    Private Function Bestellfeld_Name(ByVal chk As CheckBox, ByVal xds As Integer) As String
        ' Substring(4) drops the "chk_" prefix, and the rest is mapped to a field name of the
        ' order structure. For example, "chk_abzbicolor10" becomes "abzbicolor10" and then
        ' "AbzBiColor10".
        Dim strName As String = chk.Name.Substring(4)
        ' StartsWith is case-sensitive here. The lower-case bicolor names are therefore handled
        ' before the "Abz" test below and never reach the Erw-to-Jug swap.
        If strName.StartsWith("abzbicolor") Then Return "AbzBiColor" & strName.Substring(10)
        If strName.StartsWith("bandschnallebicolor") Then Return "BandschnalleBicolor" & strName.Substring(19)
        ' For persons aged 17 or younger, the adult badge boxes edit the youth fields. For
        ' example, chk_AbzSilberErw for a 15-year-old maps to "AbzSilberJug", and one set of
        ' checkboxes serves both age groups.
        If strName.StartsWith("Abz") And Erwerber(xds).intAlter <= 17 Then Return strName.Replace("Erw", "Jug")
        Return strName
    End Function

    Private Function Bestellfeld(ByVal xds As Integer, ByVal Feld As String) As Boolean
        ' Reads a Boolean field of Bestellungen(xds) by name, ignoring case. Feld must name a
        ' public instance field of that structure. Otherwise GetField returns Nothing and the
        ' GetValue call throws.
        Return CBool(Bestellungen(xds).GetType.GetField(Feld, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).GetValue(Bestellungen(xds)))
    End Function

    Private Sub Bestellfeld_setzen(ByVal xds As Integer, ByVal Feld As String, ByVal Wert As Boolean)
        ' Als ValueType bleibt es dieselbe Kopie (ein Object würde bei der Übergabe noch einmal kopiert)
        Dim objBestellung As ValueType = Bestellungen(xds)
        ' SetValue changes only the boxed copy held in objBestellung. The array element is
        ' unchanged until the next line writes the copy back.
        objBestellung.GetType.GetField(Feld, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).SetValue(objBestellung, Wert)
        Bestellungen(xds) = DirectCast(objBestellung, Bestellungen1)
    End Sub

    ''' <summary>
    ''' Alle Artikel-Checkboxen der Bestellgruppe (Urkunden, Abzeichen, Bandschnallen, bicolor).
    ''' </summary>
    Private Function Artikel_Checkboxen() As List(Of CheckBox)
        ' The two certificate boxes sit outside grpAbzeichen_Erw, so they are added by hand. Every
        ' other article box is collected from that group.
        Dim Liste As New List(Of CheckBox) From {chk_Urkunde_Erw, chk_Urkunde_Jug}
        For Each ctl As Control In grpAbzeichen_Erw.Controls
            ' chk_keine_Abzeichen is left out because it stores the person's opt-out in Erwerber,
            ' not an order field. Bestellfeld_Name would find no matching field for it.
            If TypeOf ctl Is CheckBox And Not ctl Is chk_keine_Abzeichen Then Liste.Add(CType(ctl, CheckBox))
        Next
        Return Liste
    End Function

    ''' <summary>
    ''' Positionen der Bestellung mit Preis, nach den Regeln von Drucken_Brief_Rechnung:
    ''' Erwachsene (über 17) zahlen Urkunde und Abzeichen, außer für Mitglieder kostenfrei oder vom
    ''' Verein/KSB übernommen; Jugend zahlt Urkunde + Abzeichen zusammen, außer LSB übernimmt;
    ''' Pauschale für Mitglieder bzw. Gäste nur, wenn etwas bestellt ist.
    ''' </summary>
    Public Function Bestellpositionen(ByVal xds As Integer) As List(Of KeyValuePair(Of String, Double))
        Dim Liste As New List(Of KeyValuePair(Of String, Double))
        Dim Summe As Double = 0
        ' Over 17 counts as adult, so 18 is adult and 17 is youth. The same boundary is used by
        ' the age filters and by Bestellungen_Urkunden_setzen.
        Dim flag_Erw As Boolean = Erwerber(xds).intAlter > 17
        Dim flag_Mitglied As Boolean = Not Erwerber(xds).flag_Gast
        ' Either functionary flag, the club one or the KSB one, makes the certificate free. The
        ' same holds for badges on the next line.
        Dim flag_Urkunde_frei As Boolean = Erwerber(xds).flag_Funktionäre_Urkunde_kostenfrei Or Erwerber(xds).flag_Funktionäre_Urkunde_kostenfrei_KSB
        Dim flag_Abzeichen_frei As Boolean = Erwerber(xds).flag_Funktionäre_Abzeichen_kostenfrei Or Erwerber(xds).flag_Funktionäre_Abzeichen_kostenfrei_KSB
        Dim Preis As Double

        With Bestellungen(xds)
            If .Urkunde_Erw Then
                Preis = Preise.Urkunde_Erw
                ' The adult certificate costs nothing if the person is a functionary, or if the
                ' person is a member and the club setting frees member certificates. Guests pay
                ' unless the functionary flag is set.
                If flag_Urkunde_frei Or (flag_Mitglied And DSA.flag_Mitglieder_Urkunde_kostenfrei) Then Preis = 0
                Liste.Add(New KeyValuePair(Of String, Double)("Urkunde", Preis))
            End If
            If .Urkunde_Jug Then
                Preis = Preise.Urkunde_Jug
                ' The youth price covers certificate and badge together. It is free under a
                ' functionary flag or the LSB setting, whether or not the person is a member.
                If flag_Urkunde_frei Or DSA.flag_Jugend_Kostenfrei_LSB Then Preis = 0
                Liste.Add(New KeyValuePair(Of String, Double)("Urkunde + Abz. Jugend", Preis))
            End If
            ' Each colour checks both the Erw and the Jug field. Only the Erw badge can carry a
            ' price, and that price drops to 0 when the person is not adult. For example, a
            ' 16-year-old whose AbzBronzeErw field is set gets "Abz. Bronze" at 0.
            For Each strFarbe As String In {"Bronze", "Silber", "Gold"}
                If Bestellfeld(xds, "Abz" & strFarbe & "Erw") Then
                    Preis = Preise.AbzBrSiGo
                    If Not flag_Erw Or flag_Abzeichen_frei Or (flag_Mitglied And DSA.flag_Mitglieder_Abzeichen_kostenfrei) Then Preis = 0
                    Liste.Add(New KeyValuePair(Of String, Double)("Abz. " & strFarbe, Preis))
                End If
                ' Youth badges are always listed at 0, because they are paid through the combined
                ' youth certificate price.
                If Bestellfeld(xds, "Abz" & strFarbe & "Jug") Then Liste.Add(New KeyValuePair(Of String, Double)("Abz. " & strFarbe & " Jug.", 0))
            Next
            For Each strFarbe As String In {"Bronze", "Silber", "Gold"}
                ' Ribbon clasps have no exemptions. Each ordered colour is charged at
                ' Preise.BandschnalleBrSiGo.
                If Bestellfeld(xds, "Bandschnalle" & strFarbe) Then Liste.Add(New KeyValuePair(Of String, Double)("Bandschnalle " & strFarbe, Preise.BandschnalleBrSiGo))
            Next
            ' Steps 5, 10, … 80 give 16 bicolor fields, named AbzBiColor5 to AbzBiColor80,
            ' matching the checkboxes.
            For i As Integer = 5 To 80 Step 5
                If Bestellfeld(xds, "AbzBiColor" & i) Then Liste.Add(New KeyValuePair(Of String, Double)("Bicolor " & i, Preise.AbzBicolor))
            Next
            For i As Integer = 5 To 80 Step 5
                If Bestellfeld(xds, "BandschnalleBicolor" & i) Then Liste.Add(New KeyValuePair(Of String, Double)("Bandschnalle bicolor " & i, Preise.BandschnalleBicolor))
            Next

            ' Summe holds only the article prices. It decides below whether a flat fee is added,
            ' and the fee itself is not part of it.
            For Each Position In Liste
                Summe += Position.Value
            Next
            ' Pauschale nur, wenn Leistungen bestellt wurden
            If flag_Mitglied Then
                ' Members pay the club fee for their age group when it is above 0 and something is
                ' ordered. An ordered certificate counts even if it is free. For example, a member
                ' adult with only a free certificate has Summe 0 but Urkunde_Erw set, so the fee
                ' is still added.
                Preis = If(flag_Erw, DSA.Vereinspauschale_erw, DSA.Vereinspauschale_jug)
                If Preis > 0 And (Summe > 0 Or .Urkunde_Erw Or .Urkunde_Jug) Then Liste.Add(New KeyValuePair(Of String, Double)("Unkostenbeitrag für Mitglieder", Preis))
            Else
                ' Guests get their fee only when the articles cost more than 0. A guest whose
                ' items are all free pays no fee.
                Preis = If(flag_Erw, DSA.Pauschale_Gäste_erw, DSA.Pauschale_Gäste_jug)
                If Preis > 0 And Summe > 0 Then Liste.Add(New KeyValuePair(Of String, Double)("Unkostenbeitrag für Gäste", Preis))
            End If
        End With
        Return Liste
    End Function

    ''' <summary>
    ''' Berechnet Bestellungen(DS).Bestellsumme aus den bestellten Artikeln und den Preisen und zeigt
    ''' sie in lbl_Summe an.
    ''' </summary>
    Public Sub GesamtBestellsumme_DS_berechnen(ByVal DS As Integer)
        ' The total includes the flat fee that Bestellpositionen may append. Storing it in
        ' Bestellsumme is what the grid, the payments filter and the table total read. For
        ' example, a 5.00 certificate plus a 2.00 fee stores 7.00.
        Dim Summe As Double = 0
        For Each Position In Bestellpositionen(DS)
            Summe += Position.Value
        Next
        Bestellungen(DS).Bestellsumme = Summe
        lbl_Summe.Text = Format(Summe, "0.00 €")
    End Sub

    ''' <summary>
    ''' Sobald der Schwimmnachweis gültig ist: Urkunde für Erwachsene oder Jugend bestellen.
    ''' </summary>
    Public Sub Bestellungen_Urkunden_setzen(ByVal DS As Integer)
        With Erwerber(DS)
            ' byUrkunde values 1 to 3 count as a certificate earned. This code only sets the flag
            ' for the current age group and never clears a flag already set.
            If .byUrkunde > 0 And .byUrkunde < 4 Then
                If .intAlter > 17 Then
                    Bestellungen(DS).Urkunde_Erw = True
                Else
                    Bestellungen(DS).Urkunde_Jug = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Setzt das Abzeichen zur Urkunde (Bronze/Silber/Gold), ab Alter_ab_Abz_bearbeitbar auch für
    ''' Jugendliche, außer der Erwerber wünscht keine Abzeichen oder es werden keine bestellt. Zu
    ''' jeder fünften Prüfung kommt das Abzeichen bicolor mit der Zahl.
    ''' </summary>
    Public Sub Bestellungen_Abzeichen_setzen(ByVal DS As Integer)
        Dim strFarbe As String
        Dim byAnzahl As Integer
        With Erwerber(DS)
            ' Only byUrkunde 1 to 3 pass. The same value then indexes the colour array: 1 is
            ' Bronze, 2 is Silber, 3 is Gold.
            If .byUrkunde < 1 Or .byUrkunde > 3 Then Exit Sub
            ' An opt-out by the person or the global setting stops all badge ordering, including
            ' the bicolor badge.
            If .byKeineAbzeichen > 0 Or DSA.flag_keine_Abzeichen_bestellen Then Exit Sub
            strFarbe = {"Bronze", "Silber", "Gold"}(.byUrkunde - 1)
            ' For adults the count is the stored adult count plus the current one. For example,
            ' byDSAsErw 9 gives byAnzahl 10.
            If .intAlter > 17 Then
                Bestellfeld_setzen(DS, "Abz" & strFarbe & "Erw", True)
                byAnzahl = .byDSAsErw + 1
            ElseIf DSA.flag_Abz_auch_für_Jugendliche And .intAlter > Alter_ab_Abz_bearbeitbar Then
                Bestellfeld_setzen(DS, "Abz" & strFarbe & "Jug", True)
                byAnzahl = .byDSAsJug + 1
            End If
        End With
        ' Only multiples of 5 from 5 to 80 have a bicolor field. A count of 10 sets AbzBiColor10,
        ' while 13 or 85 sets nothing.
        If byAnzahl >= 5 And byAnzahl <= 80 And byAnzahl Mod 5 = 0 Then Bestellfeld_setzen(DS, "AbzBiColor" & byAnzahl, True)
    End Sub

    ''' <summary>
    ''' Überträgt die gespeicherte Bestellung von DS in die Checkboxen und Datumsfelder.
    ''' </summary>
    Public Sub Bestellungen_gespeichert_setzen()
        ' Each box reads its field through the same name mapping as the MouseUp handler. For a
        ' youth, the adult badge boxes therefore show the Jug fields.
        For Each chk As CheckBox In Artikel_Checkboxen()
            chk.Checked = Bestellfeld(DS, Bestellfeld_Name(chk, DS))
        Next
        With Bestellungen(DS)
            chk_Bestellt.Checked = .Bestellt
            chk_Bezahlt.Checked = .Bezahlt
            mtb_bestellt_am.Text = Datum_Text(.dtBestelltam)
            mtb_Bezahltam.Text = Datum_Text(.dtBezahltam)
        End With
        ' The fee labels show the club and guest amounts for this person's age group, using the
        ' same over-17 rule as Bestellpositionen.
        lbl_Vereinspauschale.Text = Format(If(Erwerber(DS).intAlter > 17, DSA.Vereinspauschale_erw, DSA.Vereinspauschale_jug), "0.00 €")
        lbl_KostenPauschale_Gäste.Text = Format(If(Erwerber(DS).intAlter > 17, DSA.Pauschale_Gäste_erw, DSA.Pauschale_Gäste_jug), "0.00 €")
        ' Recomputing here keeps lbl_Summe and the stored Bestellsumme in step with the boxes just
        ' loaded.
        GesamtBestellsumme_DS_berechnen(DS)
    End Sub

    Private Function Datum_Text(ByVal Datum As Object) As String
        ' A Date field set to Nothing holds Date.MinValue. Such unset dates, Nothing and non-date
        ' values all show as an empty text.
        If IsNothing(Datum) OrElse Not IsDate(Datum) OrElse CDate(Datum) = Date.MinValue Then Return ""
        Return CDate(Datum).ToShortDateString
    End Function

    Private Sub chk_Artikel_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_Urkunde_Erw.MouseUp, chk_Urkunde_Jug.MouseUp,
        chk_AbzBronzeErw.MouseUp, chk_AbzSilberErw.MouseUp, chk_AbzGoldErw.MouseUp,
        chk_BandschnalleBronze.MouseUp, chk_BandschnalleSilber.MouseUp, chk_BandschnalleGold.MouseUp,
        chk_abzbicolor5.MouseUp, chk_abzbicolor10.MouseUp, chk_abzbicolor15.MouseUp, chk_abzbicolor20.MouseUp, chk_abzbicolor25.MouseUp, chk_abzbicolor30.MouseUp, chk_abzbicolor35.MouseUp, chk_abzbicolor40.MouseUp,
        chk_abzbicolor45.MouseUp, chk_abzbicolor50.MouseUp, chk_abzbicolor55.MouseUp, chk_abzbicolor60.MouseUp, chk_abzbicolor65.MouseUp, chk_abzbicolor70.MouseUp, chk_abzbicolor75.MouseUp, chk_abzbicolor80.MouseUp,
        chk_bandschnallebicolor5.MouseUp, chk_bandschnallebicolor10.MouseUp, chk_bandschnallebicolor15.MouseUp, chk_bandschnallebicolor20.MouseUp, chk_bandschnallebicolor25.MouseUp, chk_bandschnallebicolor30.MouseUp, chk_bandschnallebicolor35.MouseUp, chk_bandschnallebicolor40.MouseUp,
        chk_bandschnallebicolor45.MouseUp, chk_bandschnallebicolor50.MouseUp, chk_bandschnallebicolor55.MouseUp, chk_bandschnallebicolor60.MouseUp, chk_bandschnallebicolor65.MouseUp, chk_bandschnallebicolor70.MouseUp, chk_bandschnallebicolor75.MouseUp, chk_bandschnallebicolor80.MouseUp
        ' MouseUp only comes from the user. Setting Checked in code, as
        ' Bestellungen_gespeichert_setzen does, does not write back into the order through this
        ' handler.
        Dim chk As CheckBox = CType(sender, CheckBox)
        Bestellfeld_setzen(DS, Bestellfeld_Name(chk, DS), chk.Checked)
        GesamtBestellsumme_DS_berechnen(DS)
    End Sub

    Private Sub chk_keine_Abzeichen_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_keine_Abzeichen.MouseUp
        ' Only the person's opt-out flag changes here. Badge fields already set in the order stay
        ' set.
        Erwerber(DS).byKeineAbzeichen = If(chk_keine_Abzeichen.Checked, 1, 0)
    End Sub

    Private Sub chk_Bestellt_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Bestellt.CheckedChanged
        ' Setting chk_Bestellt.Checked in the Leave handler below also runs this. An invalid date
        ' there therefore disables the date box again.
        mtb_bestellt_am.Enabled = chk_Bestellt.Checked
    End Sub

    Private Sub chk_Bestellt_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_Bestellt.MouseUp
        With Bestellungen(DS)
            .Bestellt = chk_Bestellt.Checked
            ' Checking keeps an existing order date and fills in today only when none is set.
            ' Unchecking clears the date, which Datum_Text then shows as empty.
            If .Bestellt Then
                If .dtBestelltam = Nothing Then .dtBestelltam = Today
            Else
                .dtBestelltam = Nothing
            End If
            mtb_bestellt_am.Text = Datum_Text(.dtBestelltam)
        End With
    End Sub

    Private Sub chk_Bezahlt_MouseUp(sender As Object, e As MouseEventArgs) Handles chk_Bezahlt.MouseUp
        With Bestellungen(DS)
            .Bezahlt = chk_Bezahlt.Checked
            ' Same rule as for the order date: keep an existing payment date, else use today, and
            ' clear it on uncheck.
            If .Bezahlt Then
                If .dtBezahltam = Nothing Then .dtBezahltam = Today
            Else
                .dtBezahltam = Nothing
            End If
            mtb_Bezahltam.Text = Datum_Text(.dtBezahltam)
        End With
    End Sub

    Private Sub mtb_Datum_Enter(sender As Object, e As EventArgs) Handles mtb_bestellt_am.Enter, mtb_Bezahltam.Enter
        ' The yellow marks the date box being edited. The Leave handlers reset it to white.
        CType(sender, MaskedTextBox).BackColor = Color.Yellow
    End Sub

    Private Sub mtb_bestellt_am_Leave(sender As Object, e As EventArgs) Handles mtb_bestellt_am.Leave
        mtb_bestellt_am.BackColor = Color.White
        With Bestellungen(DS)
            ' A valid typed date also marks the order as placed. Any other text clears both the
            ' date and the flag, and the checkbox and text are then set from the stored values.
            If IsDate(mtb_bestellt_am.Text) Then
                .dtBestelltam = CDate(mtb_bestellt_am.Text)
                .Bestellt = True
            Else
                .dtBestelltam = Nothing
                .Bestellt = False
            End If
            chk_Bestellt.Checked = .Bestellt
            mtb_bestellt_am.Text = Datum_Text(.dtBestelltam)
        End With
    End Sub

    Private Sub mtb_Bezahltam_Leave(sender As Object, e As EventArgs) Handles mtb_Bezahltam.Leave
        mtb_Bezahltam.BackColor = Color.White
        With Bestellungen(DS)
            ' Same as the order date: a valid date means paid, anything else clears the payment.
            If IsDate(mtb_Bezahltam.Text) Then
                .dtBezahltam = CDate(mtb_Bezahltam.Text)
                .Bezahlt = True
            Else
                .dtBezahltam = Nothing
                .Bezahlt = False
            End If
            chk_Bezahlt.Checked = .Bezahlt
            mtb_Bezahltam.Text = Datum_Text(.dtBezahltam)
        End With
    End Sub

#End Region

#Region "Status Bestellungen"

    Private Sub frm_Bestellungen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The remark text shown is saved before the remarks are read and restored afterwards.
        ' Whatever the read does to the combo box, the shown text stays.
        Dim strBemerkung As String = cbo_BemerkungBestellung.Text
        ClassDSA.BemerkungenBestellung_einlesen(ProgVariablen.PfadDSA_Jahr)
        cbo_BemerkungBestellung.Text = strBemerkung
    End Sub

    Private Sub frm_Bestellungen_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Die Bestellung eines Erwerbers (grp_Bestellungen) kommt aus frm_Dateneingabe; sonst die Liste
        If Not Me.Visible Or grp_Bestellungen.Visible Then Exit Sub
        lbl_Jugendkostenfrei.Text = If(DSA.flag_Jugend_Kostenfrei_LSB, "Im LSB Jugend kostenfrei", "Jugend kostenpflichtig")
        lbl_Mitglieder_kostenfrei.Text = If(DSA.flag_Mitglieder_Urkunde_kostenfrei, "Urkunde für Mitgl. kostenfrei", "Urkunde für Mitgl. kostenpflichtig")
        lbl_Abzeichen_kostenfrei.Text = If(DSA.flag_Mitglieder_Abzeichen_kostenfrei, "Abzeichen für Mitgl. kostenfrei", "Abzeichen für Mitgl. kostenpflichtig")
        tb_Vorgabe_bezahlt_am.Text = Today.ToShortDateString
        tb_Vorgabe_Urkunde_erhalten.Text = Today.ToShortDateString
        ' Die Tabelle füllt das Formular unter der Kopfzeile (wie die Tabellen in frm_Status)
        DaGr_Bestellungen.Size = New Size(Me.ClientSize.Width, Me.ClientSize.Height - DaGr_Bestellungen.Top)
        DaGr_Bestellungen_füllen()
    End Sub

    Private Sub frm_Bestellungen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter wie Tab, Escape beginnt eine neue Suche in der Tabelle
        If e.KeyChar = ChrW(13) Then
            ' Enter is swallowed and sent on as Tab, so it moves focus to the next field.
            e.KeyChar = ""
            SendKeys.Send("{TAB}")
        ElseIf e.KeyChar = Chr(27) Then
            ' Escape clears strSuchbegriff, so the next typed search starts with an empty term.
            strSuchbegriff = ""
        End If
    End Sub

    ''' <summary>
    ''' Füllt die Tabelle mit allen belegten Datensätzen nach Auswahl (alle/Jugend/Erwachsene),
    ''' Gruppe 1 oder 2, Zahlungsansicht (nur mit offener Summe) und Prognose (nur mit Urkunde).
    ''' </summary>
    Public Sub DaGr_Bestellungen_füllen()
        Dim intZeile As Integer = 0
        Dim strArtikel As String
        ' DoEvents lets the wait label paint before the loop over all records runs.
        lbl_Wait.Visible = True
        Application.DoEvents()
        ' Rows.Clear discards every row hidden by a right-click filter. The filter text and search
        ' term are cleared to match.
        Me.strFilter = ""
        strSuchbegriff = ""
        With DaGr_Bestellungen
            .Rows.Clear()
            ' The loop runs up to and including DSA.maxDimDaten.
            For x As Integer = 0 To DSA.maxDimDaten
                With Erwerber(x)
                    ' Slots whose last name is empty or "|" are skipped as unoccupied.
                    If .Nachname = "|" Or .Nachname = "" Then Continue For
                    If byAuswahl = 1 And .intAlter > 17 Then Continue For
                    If byAuswahl = 2 And .intAlter <= 17 Then Continue For
                    ' The forecast keeps only persons with byUrkunde 1 to 3, the same range that
                    ' marks an earned certificate.
                    If flag_Prognose And (.byUrkunde < 1 Or .byUrkunde > 3) Then Continue For
                    ' The payments view tests the stored Bestellsumme, which is not recomputed
                    ' here. It keeps only rows with an amount due.
                    If flag_Zahlungen And Bestellungen(x).Bestellsumme = 0 Then Continue For
                    strArtikel = ""
                    For Each Position In Bestellpositionen(x)
                        ' The fee positions, whose keys start with "Unkosten", are left out of the
                        ' article text. Their amounts are still in the sum column.
                        If Not Position.Key.StartsWith("Unkosten") Then strArtikel &= If(strArtikel = "", "", ", ") & Position.Key
                    Next
                    intZeile += 1
                    ' The column order matters elsewhere. Column 1 is the record index read by
                    ' printing, clicks and the total; 8 is the order date; 11 the payment date; 12
                    ' the sum; 13 the certificate; 14 the articles; 15 the certificate-received
                    ' date. The count adds 1 to the stored count, as in the printed list.
                    DaGr_Bestellungen.Rows.Add(intZeile, x, .AK, .Nachname & ", " & .Vorname, .Sparte,
                                               If(rdb_Gruppe2.Checked, .Gruppe2, .Gruppe1), .flag_Gast,
                                               If(.byAK < 7, .byDSAsJug, .byDSAsErw) + 1,
                                               Datum_Text(Bestellungen(x).dtBestelltam), Datum_Text(.dtUrkundendatei_geschrieben),
                                               Datum_Text(.dtPrüfkartegedruckt), Datum_Text(Bestellungen(x).dtBezahltam),
                                               Format(Bestellungen(x).Bestellsumme, "0.00"), strUrkunde(.byUrkunde) & "", strArtikel,
                                               Datum_Text(.dtUrkundegedruckt))
                End With
            Next
        End With
        lbl_Wait.Visible = False
        ' The count and total are based on visible rows, so they are recomputed after every fill.
        Anzahl_und_Summe_anzeigen()
    End Sub

    Private Sub Anzahl_und_Summe_anzeigen()
        Dim intAnzahl As Integer = 0
        GesamtSummeTabelle = 0
        ' Only visible rows count, so after a right-click filter the total covers the filtered
        ' rows alone. For example, visible sums of 7, 5 and 0 give a count of 3 and a total of
        ' 12.00.
        For Each Zeile As DataGridViewRow In DaGr_Bestellungen.Rows
            If Zeile.Visible Then
                intAnzahl += 1
                ' The amount comes from Bestellungen through the index in column 1, not from the
                ' formatted text in column 12.
                GesamtSummeTabelle += Bestellungen(CInt(Zeile.Cells(1).Value)).Bestellsumme
            End If
        Next
        lbl_Anzahl_DS_im_Grid.Text = CStr(intAnzahl)
        lbl_Gesamtsumme.Text = Format(GesamtSummeTabelle, "#,##0.00 €")
    End Sub

    Private Sub DaGr_Bestellungen_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Bestellungen.ColumnHeaderMouseClick
        ' Die Spalte wird sortiert (DataGridView) und ist danach die Suchspalte für tb_Suchen
        Spalte_Grid_erwerber = e.ColumnIndex
        ' Switching the search column also clears the search term and the search box, so a search
        ' starts fresh in the new column.
        strSuchbegriff = ""
        lbl_Spalte_Sortierung.Text = "suchen in Spalte " & DaGr_Bestellungen.Columns(e.ColumnIndex).HeaderText
        tb_Suchen.Text = ""
        tb_Suchen.Focus()
    End Sub

    ''' <summary>
    ''' Rechtsklick filtert nach dem Inhalt der Zelle, Linksklick wählt den Datensatz; in der
    ''' Ansicht "Zahlungen eintragen" setzt ein Klick in "bezahlt am" bzw. "Urkunde erhalten" das
    ''' Vorgabedatum.
    ''' </summary>
    Private Sub DaGr_Bestellungen_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DaGr_Bestellungen.CellMouseClick
        ' Clicks on a header cell have index -1 and are ignored.
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Then Exit Sub
        With DaGr_Bestellungen
            If e.Button = MouseButtons.Right Then
                ' Filtering compares the cells as text. Rows already hidden stay hidden, so each
                ' right-click narrows the earlier filter, and strFilter records every value used.
                Dim strWert As String = CStr(.Item(e.ColumnIndex, e.RowIndex).Value)
                Me.strFilter &= "/ " & strWert & " "
                For i As Integer = 0 To .Rows.Count - 1
                    If CStr(.Item(e.ColumnIndex, i).Value) <> strWert Then .Rows(i).Visible = False
                Next
                btn_Reset_Grid_Erwerber.BackColor = Color.LightGreen
                Anzahl_und_Summe_anzeigen()
                Exit Sub
            End If
            ' A left click in any view makes the row's record the current DS, which the receipt
            ' and e-mail buttons use.
            DS = CInt(.Item(1, e.RowIndex).Value)
            If Not flag_Zahlungen Then Exit Sub
            ' Column 11 is the payment date. The preset date is used, falling back to today if the
            ' preset box does not hold a valid date, and the change flag is set so the order data
            ' can be saved later.
            If e.ColumnIndex = 11 Then
                If Not IsDate(tb_Vorgabe_bezahlt_am.Text) Then tb_Vorgabe_bezahlt_am.Text = Today.ToShortDateString
                Bestellungen(DS).dtBezahltam = CDate(tb_Vorgabe_bezahlt_am.Text)
                Bestellungen(DS).Bezahlt = True
                .Item(11, e.RowIndex).Value = Datum_Text(Bestellungen(DS).dtBezahltam)
                flag_StatusBestellungen_Change = True
            ElseIf e.ColumnIndex = 15 Then
                If Not IsDate(tb_Vorgabe_Urkunde_erhalten.Text) Then tb_Vorgabe_Urkunde_erhalten.Text = Today.ToShortDateString
                Erwerber(DS).dtUrkundegedruckt = CDate(tb_Vorgabe_Urkunde_erhalten.Text)
                .Item(15, e.RowIndex).Value = Datum_Text(Erwerber(DS).dtUrkundegedruckt)
                flag_StatusBestellungen_Change = True
            End If
        End With
    End Sub

    Private Sub btn_Prognose_Click(sender As Object, e As EventArgs) Handles btn_Prognose.Click
        ' Prognose und Zahlungen schließen sich aus
        flag_Zahlungen = False
        btn_Zahlungseingang.BackColor = Color.Khaki
        With btn_Prognose
            If flag_Prognose Then
                flag_Prognose = False
                .BackColor = Color.Khaki
                .Text = "Prognose Urkunden"
            Else
                flag_Prognose = True
                .BackColor = Color.LightGreen
                .Text = "Prognose ausschalten"
            End If
        End With
        DaGr_Bestellungen_füllen()
    End Sub

    Private Sub btn_Reset_Grid_Erwerber_Click(sender As Object, e As EventArgs) Handles btn_Reset_Grid_Erwerber.Click
        btn_Reset_Grid_Erwerber.BackColor = Color.WhiteSmoke
        ' Refilling rebuilds every row from the data, which drops all right-click filters.
        DaGr_Bestellungen_füllen()
    End Sub

    Private Sub cmd_Hilfe_Click(sender As Object, e As EventArgs) Handles cmd_Hilfe.Click, lbl_Info_Bedienung_Grid.Click
        Beep()
        Help.ShowHelp(Me, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, "Bestellungen")
    End Sub

    Private Sub btn_EMail_Click(sender As Object, e As EventArgs) Handles btn_EMail.Click
        ' Rechnung/Lieferschein per Mail: der Text geht an das Mailprogramm des Nutzers (mailto:)
        If Erwerber(DS).EMail = "" Then
            MsgBox("Für " & Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname & " ist keine E-Mail Adresse eingetragen.", vbExclamation, strPI)
            Exit Sub
        End If
        ' The address, subject and body are joined into a mailto: URI. Process.Start hands it to
        ' the system's default mail handler.
        Process.Start("mailto:" & Erwerber(DS).EMail & "?subject=Rechnung/Lieferschein " & Kundendaten.Organisation &
                      "&body=" & ClassDSA.FuncEMailErwerber(Erwerber(DS).Nachname, Erwerber(DS).byGeschlecht))
    End Sub

    Private Sub btn_Schließen_Click(sender As Object, e As EventArgs) Handles btn_Schließen.Click
        DruckHandler_löschen()
        ' In single-order mode the remark is stored in the order. A new remark is added to the
        ' list and the remark list is saved. The sum is then recomputed, persons and orders are
        ' saved, and the list layout is restored before control returns to frm_Dateneingabe.
        If grp_Bestellungen.Visible Then
            ' Bestellung eines Erwerbers aus frm_Dateneingabe
            With cbo_BemerkungBestellung
                Bestellungen(DS).Bemerkung = .Text
                If .Text <> "" And Not .Items.Contains(.Text) Then
                    .Items.Add(.Text)
                    ClassDSA.BemerkungenBestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
                End If
            End With
            GesamtBestellsumme_DS_berechnen(DS)
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
            grp_Bestellungen.Visible = False
            DaGr_Bestellungen.Visible = True
            grp_StatusBestellungen.Visible = True
            lbl_Spalte_Sortierung.Visible = True
            tb_Suchen.Visible = True
            btn_Prognose.Visible = True
            btn_Zahlungseingang.Visible = True
            tb_Vorgabe_bezahlt_am.Visible = True
            Me.Location = New Point(0, 0)
            Me.ClientSize = New Size(1348, 763)
            Me.Hide()
            frm_Dateneingabe.Enabled = True
        Else
            ' In list mode both files are saved, the change flag is cleared, and the main menu is
            ' enabled again.
            ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
            ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
            flag_StatusBestellungen_Change = False
            Me.Hide()
            frm_Hauptmenü.Show()
            frm_Hauptmenü.Enabled = True
            frm_Hauptmenü.btn_Bestellungen.BackColor = Color.WhiteSmoke
        End If
    End Sub

#End Region

#Region "Drucken"

    Public Sub DruckHandler_löschen()
        ' eine Druckvorschau (Mono) lässt ihren Controller an PD: sonst druckt der nächste Druck in die alte Vorschau
        Start.PD.PrintController = New System.Drawing.Printing.StandardPrintController
        ' Removing all three page handlers before adding one means PD raises only the new handler.
        ' RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler PD.PrintPage, AddressOf Kostennote_drucken
        RemoveHandler PD.PrintPage, AddressOf Artikelliste_drucken
        RemoveHandler PD.PrintPage, AddressOf Beleg_drucken
    End Sub

    ''' <summary>
    ''' Printing from here happens only through the preview dialog's own print button. The dialog
    ''' result is not checked, unlike in the receipt button.
    ''' </summary>
    Private Sub Druckvorschau_zeigen(ByVal Titel As String, ByVal flag_quer As Boolean)
        With PD
            .DocumentName = Titel
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = flag_quer
        End With
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .WindowState = FormWindowState.Maximized
            .Size = New System.Drawing.Size(Start.PrintviewWidth, Start.printviewHeight)
            .Text = PD.DocumentName
            .MinimumSize = New System.Drawing.Size(375, 250)
            .Document = PD
            .ShowDialog()
        End With
        PrintPreviewDialog1.Dispose()
    End Sub

    Private Sub btn_Drucken_Kostennote_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Drucken_Kostennote.MouseUp
        ' The PDF branch writes the file through Kostennote_PDF and returns. It skips the preview
        ' and the "ordered" question. The file name joins the organisation, with special
        ' characters replaced, and today's date as yyyy-MM-dd.
        If chk_Kostennote_drucken_PDF.Checked Then
            Using dlg As New SaveFileDialog
                dlg.Filter = "PDF (*.pdf)|*.pdf"
                dlg.FileName = "Kostennote_" & ClassProgs.FuncSonderzeichen_für_Dateinamen_austauschen(Kundendaten.Organisation) & "_" & Today.ToString("yyyy-MM-dd") & ".pdf"
                If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
                Kostennote_PDF(dlg.FileName)
            End Using
            Exit Sub
        End If
        ' Nur beim endgültigen Druck werden die angezeigten Bestellungen als bestellt markiert
        flag_Dokument_Drucken = MsgBox("Sollen die angezeigten Bestellungen mit dem heutigen Datum" & vbLf &
                                       "als ""bestellt"" markiert werden?", vbQuestion + vbYesNo + vbDefaultButton2, strPI) = vbYes
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Kostennote_drucken
        Druckvorschau_zeigen("Kostennote", False)
        ' The orders are saved after the preview only if the user answered yes and an order was
        ' changed. The flag is then cleared, so later previews do not mark orders.
        If flag_Dokument_Drucken And flag_StatusBestellungen_Change Then ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        flag_Dokument_Drucken = False
    End Sub

    Private Sub btn_Drucken_Artikelliste_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Drucken_Artikelliste.MouseUp
        ' Artikelliste_drucken continues from fh, fi and fj across pages. They must be zero before
        ' a new job, or the list would start at the row where the last job stopped.
        fh = 0 : fi = 0 : fj = 0
        DruckHandler_löschen()
        AddHandler PD.PrintPage, AddressOf Artikelliste_drucken
        Druckvorschau_zeigen("Artikelliste", True)
    End Sub

    ''' <summary>
    ''' Beleg (Lieferschein/Rechnung) für Erwerber(DS) mit den Positionen und der Bemerkung.
    ''' </summary>
    Sub Beleg_drucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Summe adds up the printed positions, so the printed total equals the Bestellsumme
        ' computed from the same Bestellpositionen.
        Dim Summe As Double = 0
        ClassDSA.DemoDruck(e, False, False)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        PX = 15 : PY = 15
        With Kundendaten
            e.Graphics.DrawString(.Organisation, pr.Font12B, pr.FColor, PX, PY)
            e.Graphics.DrawString(.PLZ & " " & .Ort & ", " & .Weg, pr.Font10, pr.FColor, PX, PY + 6)
            e.Graphics.DrawString(Today.ToShortDateString, pr.Font12, pr.FColor, PX + 150, PY)
        End With
        pr.Center("B e l e g", 105, PY + 20, pr.Font14B, e)
        PY = 50
        With Erwerber(DS)
            e.Graphics.DrawString(.Vorname & " " & .Nachname, pr.Font12B, pr.FColor, PX, PY)
            e.Graphics.DrawString(If(.flag_Gast, "Status:   Gast", "Status:   Mitglied"), pr.Font10B, pr.FColor, PX + 120, PY)
            e.Graphics.DrawString("Urkunde: " & strUrkunde(.byUrkunde), pr.Font10, pr.FColor, PX, PY + 6)
        End With
        PY = 70
        e.Graphics.DrawString("Artikel", pr.Font12B, pr.FColor, PX, PY)
        PY += 7
        ' Each position takes 6 mm. For example, three positions starting at PY 77 print at 77, 83
        ' and 89 and leave PY at 95.
        For Each Position In Bestellpositionen(DS)
            e.Graphics.DrawString(Position.Key, pr.Font12, pr.FColor, PX, PY)
            pr.Right(If(Position.Value = 0, "kostenlos", Format(Position.Value, "#0.00 €")), PX + 135, PY, pr.Font12, e)
            pr.LineH(PX - 5, PY + 5, 160, e)
            Summe += Position.Value
            PY += 6
        Next
        pr.Right(Format(Summe, "#0.00 €"), PX + 135, PY + 3, pr.Font12B, e)
        pr.LineH(PX + 105, PY + 9, 40, e)
        pr.LineH(PX + 105, PY + 10, 40, e)
        PY += 20
        With Bestellungen(DS)
            If .Bezahlt Then e.Graphics.DrawString("bezahlt am " & Datum_Text(.dtBezahltam), pr.Font12, pr.FColor, PX, PY)
            ' The remark comes from the combo box text shown, not from the stored
            ' Bestellungen(DS).Bemerkung.
            If cbo_BemerkungBestellung.Text <> "" Then e.Graphics.DrawString(cbo_BemerkungBestellung.Text, pr.Font12, pr.FColor, PX, PY + 8)
        End With
        ' The receipt is always a single page, however many positions it lists.
        e.HasMorePages = False
    End Sub

#End Region

End Class
