Imports System.Drawing.Printing

''' <summary>
''' Both order handlers set flag_PLUS_Bestellung before calling Bestellformular_drucken. The page
''' handler reads that flag to decide which product line to print.
''' </summary>
Public Class frm_Freischaltung

    ' True = Bestellformular für die PLUS-Version, sonst für die Vollversion
    Private flag_PLUS_Bestellung As Boolean

    ''' <summary>
    ''' Serves both the first order button and the reprint button. Only a print confirmed by
    ''' FuncDokument_gedruckt sets BestellungGedruckt, saves the settings and shows the reprint
    ''' button.
    ''' </summary>
    Private Sub btn_Bestellung_Click(sender As Object, e As EventArgs) Handles btn_Bestellung.Click, btn_Drucken_Bestellung1.Click
        flag_PLUS_Bestellung = False
        If Bestellformular_drucken() Then
            Einstellungen.BestellungGedruckt = True
            ClassProgs.Einstellungen_speichern()
            btn_Drucken_Bestellung1.Visible = True
        End If
    End Sub

    Private Sub btn_Bestellung_PLUS_Click(sender As Object, e As EventArgs) Handles btn_Bestellung_PLUS.Click
        flag_PLUS_Bestellung = True
        If Bestellformular_drucken() Then
            ' These values are stored only after printing. The page just printed still used the
            ' old PLUS_Erstbestellung, so a first order shows "(Erstbestellung)", and every later
            ' form shows "(Erweiterung)".
            PLUS.PLUS_bestellt_Anzahl_Org = nud_PLUS_Anzahl.Value
            PLUS.dt_PLUS_bestellt = Date.Today
            PLUS.PLUS_Erstbestellung = False
            ClassDSA.PLUS_Einstellungen_speichern()
        End If
    End Sub

    ' Die Freischaltung nimmt keinen Code an: das Programm bleibt die DEMO-Version.
    Private Sub btn_Freischalten_Click(sender As Object, e As EventArgs) Handles btn_Freischalten.Click
        lbl_Info_Freischaltung.Text = "Der Freischaltcode """ & tb_RegNr.Text & """ wird nicht angenommen. Das Programm bleibt die DEMO-Version."
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        ' The form is hidden rather than closed and can be shown again. The main menu, disabled in
        ' Lizenz_Öffnen, is re-enabled here, and its button colour is reset.
        lbl_Info_Freischaltung.Text = ""
        Hide()
        With frm_Hauptmenü
            .Show()
            .Enabled = True
            .btn_Freischaltung.BackColor = Color.WhiteSmoke
        End With
    End Sub

    ' Zeigt das Bestellformular in der Vorschau; True, wenn es gedruckt wurde.
    Private Function Bestellformular_drucken() As Boolean
        ' A new PrintDocument is created on every call and prints to the printer selected in the
        ' main menu's combo box.
        Dim PD_Bestellung As New PrintDocument
        AddHandler PD_Bestellung.PrintPage, AddressOf Drucken_Bestellformular
        With PD_Bestellung
            .DocumentName = "Bestellformular"
            .PrinterSettings.PrinterName = frm_Hauptmenü.cbo_Drucker.Text
            .DefaultPageSettings.Landscape = False
        End With
        Dim PrintPreviewDialog1 As New PrintPreviewDialog
        With PrintPreviewDialog1
            .Size = New Size(PrintviewWidth, printviewHeight)
            .Text = PD_Bestellung.DocumentName
            .MinimumSize = New Size(375, 250)
            .Document = PD_Bestellung
            ' Gedruckt wird aus der Vorschau; ShowDialog liefert dabei kein OK, deshalb die Nachfrage.
            .ShowDialog()
        End With
        ' The result comes from FuncDokument_gedruckt, not from the preview dialog.
        Return ClassProgs.FuncDokument_gedruckt("Bestellformular")
    End Function

    Private Sub Drucken_Bestellformular(sender As Object, e As PrintPageEventArgs)
        ' Nine address rows start at 60 mm and are spaced 8 mm apart, so they end at 124 mm. Zeile
        ' then stands at 132, and the version line is printed at 136 mm.
        Dim Zeile As Single = 60
        ' All coordinates below are millimetres on a portrait page, with the signature lines at
        ' 250 mm.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        With e.Graphics
            .DrawString("Bestellung", pr.Font16B, pr.FColor, 20, 20)
            If flag_PLUS_Bestellung Then
                .DrawString("DSA13 PLUS-Version für " & nud_PLUS_Anzahl.Value & " Organisationen" &
                            IIf(PLUS.PLUS_Erstbestellung, " (Erstbestellung)", " (Erweiterung)"), pr.Font14B, pr.FColor, 20, 32)
            Else
                .DrawString("DSA13 Vollversion", pr.Font14B, pr.FColor, 20, 32)
            End If
            .DrawString("Registriernummer:  " & Einstellungen.RegCodevoll, pr.Font12B, pr.FColor, 20, 44)
            pr.LineH(20, 54, 190, e)
            For Each strZeile As String In {"Organisation:  " & Kundendaten.Organisation,
                                            "Vereinsnummer:  " & Kundendaten.Vereinsnummer,
                                            "Ansprechpartner:  " & Kundendaten.Name,
                                            "Straße:  " & Kundendaten.Weg,
                                            "PLZ, Ort:  " & Kundendaten.PLZ & " " & Kundendaten.Ort,
                                            "Telefon:  " & Kundendaten.Telefon,
                                            "E-Mail:  " & Kundendaten.EMail,
                                            "LSB:  " & Kundendaten.LSB,
                                            "KSB:  " & Kundendaten.KSB}
                .DrawString(strZeile, pr.Font12, pr.FColor, 20, Zeile)
                Zeile += 8
            Next
            .DrawString("Programmversion:  " & strVersion, pr.Font10, pr.FColor, 20, Zeile + 4)
            pr.LineH(20, 250, 90, e)
            pr.LineH(110, 250, 190, e)
            .DrawString("Ort, Datum", pr.Font8, pr.FColor, 20, 251)
            .DrawString("Unterschrift", pr.Font8, pr.FColor, 110, 251)
        End With
        ' The form always fits on a single page.
        e.HasMorePages = False
    End Sub

End Class
