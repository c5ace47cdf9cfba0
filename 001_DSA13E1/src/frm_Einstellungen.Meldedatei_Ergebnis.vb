' Reports the result of importing a sports-festival registration file, after the counts and log
' paths have been gathered by the caller. The single method first saves each year data store and
' reads it back. For the departed, faulty, new and already-present logs, it either offers to open
' the log in Notepad or deletes the file when the count is zero. It then sets flags on the
' PLUS_Sparten entry at DSPlus from the per-category counts and shows summary messages. Finally it
' clicks the form's save and back buttons.
Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every count is only tested for being greater than zero. For each of the four logged counts,
    ''' a zero means the file at the matching path is deleted if it exists, instead of a dialog
    ''' being shown.
    ''' </summary>
    Private Sub Sportfest_Meldedatei_einlesen_Ergebnis(ByVal Anzahl_Sportwerte As Integer, ByVal anzahl As Integer, ByVal Anzahlfehler As Integer, ByVal PfadProtokollFehler As String, ByVal Anzahlneu As Integer, ByVal PfadProtokollneu As String, ByVal Anzahlalt As Integer, ByVal PfadProtokollalt As String, ByVal Anzahl_SN As Integer, ByVal Anzahl_Datenweitergabesperre As Integer, ByVal Anzahl_Fotosperre As Integer, ByVal Anzahl_DSA As Integer, ByVal Anzahl_MK As Integer, ByVal Anzahl_KiLa As Integer, ByVal Anzahl_Spielfest As Integer,
                                                                 ByVal Anzahlabgegangen As Integer, ByVal PfadProtokollabgegangen As String)
        Dim fehlermeldung As DialogResult

        '****************************
        'Dateien abspeichern
        '****************************
        ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
        ' Each store is read back from the same year folder right after it is saved, so the next
        ' steps work on the data just written.
        ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
        ClassDSA.DSAEinstellungen_speichern()
        ClassProgs.Einstellungen_speichern()
        '*****************************
        If Anzahlabgegangen > 0 Then
            ' Button2 is the default, so pressing Enter answers No and the log is not opened.
            fehlermeldung = MessageBox.Show(CStr(Anzahlabgegangen) + " Datensätze abgegangen." + lf2 + "Liste anzeigen?", "Import Datensätze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If fehlermeldung = DialogResult.Yes Then
                ClassProgs.OpenDocument(PfadProtokollabgegangen, "C:\Windows\Notepad.exe")
            End If
        Else
            ' A zero count removes the log so no leftover list remains next to the data. The same
            ' pattern repeats below for the error, new and existing logs.
            If IO.File.Exists(PfadProtokollabgegangen) = True Then
                IO.File.Delete(PfadProtokollabgegangen)
            End If
        End If

        If Anzahlfehler > 0 Then
            fehlermeldung = MessageBox.Show(CStr(Anzahlfehler) + " Datensätze mit Fehlern." + lf2 + "Liste anzeigen?", "Import Datensätze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            'aufrufen des Meldungsbildschirm zur Anzeige der Fehler
            If fehlermeldung = DialogResult.Yes Then
                ClassProgs.OpenDocument(PfadProtokollFehler, "C:\Windows\Notepad.exe")
            End If
        Else
            If IO.File.Exists(PfadProtokollFehler) = True Then
                IO.File.Delete(PfadProtokollFehler)
            End If
        End If

        If Anzahlneu > 0 Then
            fehlermeldung = MessageBox.Show(CStr(Anzahlneu) + " Datensätze wurden neu übernommen." + lf2 + "Liste anzeigen?", "Import Datensätze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If fehlermeldung = DialogResult.Yes Then
                ClassProgs.OpenDocument(PfadProtokollneu, "C:\Windows\Notepad.exe")
            End If
        Else
            If IO.File.Exists(PfadProtokollneu) = True Then
                IO.File.Delete(PfadProtokollneu)
            End If
        End If
        '***************************
        If Anzahl_SN > 0 Then
            ' Swimming proofs only produce a message, either way; no flag is set for them.
            MsgBox(CStr(Anzahl_SN) + " Schwimmnachweise konnten übernommen werden.", MsgBoxStyle.Information, "Datenimport")
        Else
            MsgBox("Es wurden keine Schwimmnachweise übernommen.", MsgBoxStyle.Information, "Datenimport")
        End If

        'Protokolle und Einstellungen auf positiv setzen
        PLUS_Sparten(DSPlus).OrgNummer = SchulNr
        If Anzahl_DSA > 0 Then
            PLUS_Sparten(DSPlus).flag_DSA = True
        End If
        If Anzahl_MK > 0 Then
            PLUS_Sparten(DSPlus).flag_MK = True
        End If
        If Anzahl_KiLa > 0 Then
            PLUS_Sparten(DSPlus).flag_KiLa = True
        End If
        If Anzahl_Spielfest > 0 Then
            PLUS_Sparten(DSPlus).flag_Spielfest = True
        End If
        If Anzahl_Sportwerte > 0 Then
            PLUS_Sparten(DSPlus).flag_Sportwerte = True
            MsgBox(CStr(Anzahl_Sportwerte) + " Sportwerte konnten übernommen werden." + lf2 + "In der Dateneingabe unter" + lf2 + ">>> weitere Funktionen >>> Datenüberprüfung >>> abgelegte Disziplinen" + lf2 + "eine Prüfung laufen lassen.", MsgBoxStyle.Information, "Datenimport")
        Else
            ' flag_Sportwerte is the one flag also reset to False, so it always matches whether
            ' this import brought sports values.
            PLUS_Sparten(DSPlus).flag_Sportwerte = False
            MsgBox("Es wurden keine Sportwerte übernommen.", MsgBoxStyle.Information, "Datenimport")
        End If

        If Anzahl_Datenweitergabesperre > 0 Then
            MsgBox(CStr(Anzahl_Datenweitergabesperre) + " Datenweitergabesperren wurden übernommen.", MsgBoxStyle.Information, "Datenimport")
        End If
        If Anzahl_Fotosperre > 0 Then
            MsgBox(CStr(Anzahl_Fotosperre) + " Fotographierverbote wurden übernommen.", MsgBoxStyle.Information, "Datenimport")
        End If

        '****************************
        If Anzahlalt > 0 Then
            ' The already-present log is handled after the summaries, so its dialog is the last
            ' question before the closing message.
            fehlermeldung = MessageBox.Show(CStr(Anzahlalt) + " Datensätze waren bereits vorhanden." + lf2 + "Liste anzeigen?", "Import Datensätze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If fehlermeldung = DialogResult.Yes Then
                ClassProgs.OpenDocument(PfadProtokollalt, "C:\Windows\Notepad.exe")
            End If
        Else
            If IO.File.Exists(PfadProtokollalt) = True Then
                IO.File.Delete(PfadProtokollalt)
            End If
        End If

        MsgBox("Funktion Datenimport beendet." + lf2 + "Das Programm schaltet aus technischen Gründen in das Hauptmenü" + lf2 + "Als nächsten Schritt lassen Sie in der Dateneingabe >>>> ""weitere Funktionen"" eine Datenüberprüfung laufen." + lf2, MsgBoxStyle.Information, "Datenimport")
        ' DoEvents lets the hidden progress bar repaint before the button handlers take over.
        ProgBar.Visible = False
        Application.DoEvents()

        'schliessen des Formulars und erneutes Laden des Einstellungsmenüs
        ClassDSA.MODUS_setzen()
        ' PerformClick runs the Click handler synchronously, and only while the button can be
        ' selected. The save handler therefore finishes before the back handler runs, after
        ' MODUS_setzen has already been called.
        btn_Speichern.PerformClick()
        btn_zurück.PerformClick()
    End Sub

End Class
