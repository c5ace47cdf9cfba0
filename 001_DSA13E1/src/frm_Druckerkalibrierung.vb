Imports System.IO
Imports System.Globalization

''' <summary>
''' Keeps one correction line per printer in a text file: Korrekturwerte_ermitteln loads the line
''' for the printer named in the main menu, and btn_Speichern_Click rewrites the file with that
''' printer's new values.
''' </summary>
Public Class frm_Druckerkalibrierung

    ' Die Korrekturwerte stehen je Drucker in einer Zeile: Drucker;PX;PY;PXQuer;PYQuer (mm).
    Private strDrucker As String = ""

    Private Function Pfad_Korrekturdatei() As String
        ' The name is appended directly, so PfadDaten must already end with a path separator.
        Return ProgVariablen.PfadDaten & "Druckerkorrektur.txt"
    End Function

    ' Setzt PX_Korrektur, PY_Korrektur, PX_KorrekturQuer und PY_KorrekturQuer für den Drucker.
    ' Ein Drucker ohne gespeicherte Werte druckt ohne Korrektur (0).
    Public Sub Korrekturwerte_ermitteln(ByVal Drucker As String)
        Dim strTeile() As String
        strDrucker = Drucker
        PX_Korrektur = 0 : PY_Korrektur = 0 : PX_KorrekturQuer = 0 : PY_KorrekturQuer = 0
        If File.Exists(Pfad_Korrekturdatei) Then
            For Each Zeile As String In File.ReadAllLines(Pfad_Korrekturdatei, System.Text.Encoding.UTF8)
                strTeile = Split(Zeile, ";")
                ' Only lines with exactly five fields and a matching printer name count, and Exit
                ' For keeps the first match. Numbers use a decimal point, e.g. "1.5", and a
                ' malformed number makes Single.Parse throw.
                If strTeile.Length = 5 AndAlso strTeile(0) = Drucker Then
                    PX_Korrektur = Single.Parse(strTeile(1), CultureInfo.InvariantCulture)
                    PY_Korrektur = Single.Parse(strTeile(2), CultureInfo.InvariantCulture)
                    PX_KorrekturQuer = Single.Parse(strTeile(3), CultureInfo.InvariantCulture)
                    PY_KorrekturQuer = Single.Parse(strTeile(4), CultureInfo.InvariantCulture)
                    Exit For
                End If
            Next
        End If
        ' A value outside a control's Minimum to Maximum range makes the Value assignment throw.
        nud_PX_Korrektur.Value = CDec(PX_Korrektur)
        nud_PY_Korrektur.Value = CDec(PY_Korrektur)
        nud_PX_KorrekturQuer.Value = CDec(PX_KorrekturQuer)
        nud_PY_KorrekturQuer.Value = CDec(PY_KorrekturQuer)
    End Sub

    Private Sub frm_Druckerkalibrierung_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The values are reloaded each time the form is shown, so strDrucker always names the
        ' printer that a later save writes for.
        If Visible Then Korrekturwerte_ermitteln(frm_Hauptmenü.cbo_Drucker.Text)
    End Sub

    Private Sub btn_Speichern_Click(sender As Object, e As EventArgs) Handles btn_Speichern.Click
        Dim listZeilen As New List(Of String)
        If File.Exists(Pfad_Korrekturdatei) Then
            For Each Zeile As String In File.ReadAllLines(Pfad_Korrekturdatei, System.Text.Encoding.UTF8)
                ' Every line whose first field equals strDrucker is dropped, and one new line is
                ' appended, so each printer keeps one entry.
                If Split(Zeile, ";")(0) <> strDrucker Then listZeilen.Add(Zeile)
            Next
        End If
        PX_Korrektur = nud_PX_Korrektur.Value
        PY_Korrektur = nud_PY_Korrektur.Value
        PX_KorrekturQuer = nud_PX_KorrekturQuer.Value
        PY_KorrekturQuer = nud_PY_KorrekturQuer.Value
        listZeilen.Add(String.Join(";", strDrucker,
                                   PX_Korrektur.ToString(CultureInfo.InvariantCulture),
                                   PY_Korrektur.ToString(CultureInfo.InvariantCulture),
                                   PX_KorrekturQuer.ToString(CultureInfo.InvariantCulture),
                                   PY_KorrekturQuer.ToString(CultureInfo.InvariantCulture)))
        File.WriteAllLines(Pfad_Korrekturdatei, listZeilen, System.Text.Encoding.UTF8)
        btn_Speichern.BackColor = Color.LightGreen
    End Sub

    Private Sub btn_zurück_Click(sender As Object, e As EventArgs) Handles btn_zurück.Click
        ' The green save mark is reset, so it shows only saves made during the current visit.
        btn_Speichern.BackColor = Color.WhiteSmoke
        Hide()
        frm_Einstellungen.Enabled = True
    End Sub

End Class
