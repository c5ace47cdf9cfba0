' Holds event handlers for the settings form. They reset the BJS mode, check the BJS age limits,
' switch several option flags, shift all birthdates by a number of years, and maintain PLUS
' organisations. A PLUS organisation can lose its entry together with its records, lose only its
' records, or have its records moved to "ohne Zuordnung". These handlers share the global arrays
' Erwerber, PLUS_Sparten and strSparten, and DSPlus indexes the organisation being edited. Each
' PLUS change first makes a backup, then edits the arrays, then saves and re-reads the data
' through ClassDSA, refills the grid with Grid_Organisationen_füllen and resets DSPlus to 0.
' Records whose Nachname is "|" count as empty slots and are skipped.
Imports System.Drawing.Text
Imports System.IO


Partial Public Class frm_Einstellungen
	Inherits System.Windows.Forms.Form

	''' BJS Logik:
	''' -------------------------------------------------------------------------
	Private Sub btn_BJS_Datei_löschen_Click(sender As Object, e As EventArgs) Handles btn_BJS_Datei_löschen.Click

		Dim strDatei As String
		Dim strVerz As String

		' Continues on any result other than No. The help button of the dialog opens topic "105"
		' of the program's help file.
		If MessageBox.Show("Diese Funktion setzt den BJS-Modus zurück." + lf2 +
										 "Alle BJS Werte, Daten und Startlisten werden gelöscht." + lf2 +
										 "Funktion fortsetzen?", strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1,
										 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "105") <> DialogResult.No Then
			' OK
			strDatei = ProgVariablen.PfadDSA_Jahr + "BJS.txt"
			' Removes the year's BJS file, then the BJS start-list folder with everything in it,
			' then the squad file. Each step is skipped when its target is missing, so running the
			' reset twice does not throw.
			If File.Exists(strDatei) Then File.Delete(strDatei)

			strVerz = ProgVariablen.PfadDaten + "Startlisten_BJS"
			If Directory.Exists(strVerz) Then Directory.Delete(strVerz, recursive:=True)

			strDatei = ProgVariablen.PfadDSA_Jahr + "BJS_Riege.txt"
			If File.Exists(strDatei) Then File.Delete(strDatei)

			' Every slot from 0 to maxDimDaten, empty ones included, loses its squad number and
			' BJS certificate value, so no record keeps values from the removed BJS data.
			For DS As Integer = 0 To DSA.maxDimDaten
				With Erwerber(DS)
					.intRiege = 0
					.byBJS_Urkunde = 0
				End With
			Next

			' The mode flags are switched and saved before the main menu's radio button is set.
			' This keeps the stored mode equal to the one shown. MODUS_setzen then applies the
			' mode, and the form is left through its back button.
			DSA.flag_BJS_Modus = False
			DSA.flag_DSA_Modus = True
			ClassDSA.DSAEinstellungen_speichern()
			My.Forms.frm_Hauptmenü.rdb_DSA_Modus.Checked = True
			My.Forms.frm_Hauptmenü.lbl_Datum_BJS.Visible = False
			MsgBox("Funktion ""Bundesjugendspiele"" zurückgesetzt.", MsgBoxStyle.Information, strPI)
			ClassDSA.MODUS_setzen()
			Me.btn_zurück.PerformClick()

		End If

	End Sub
	''' <summary>
	''' Altergrenzen_BJS_feststellen refreshes Einstellungen.byBJS_minAlter first, so the lower
	''' bound comes from the current data. Example: with a bound of 8, typing 6 puts 8 back into the
	''' box and e.Cancel keeps focus there. Val returns 0 for non-numeric text, so such text is
	''' treated as below any positive bound.
	''' </summary>
	Private Sub tb_BJS_minAlter_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_BJS_minAlter.Validating
		ClassDSA.Altergrenzen_BJS_feststellen()
		If Val(tb_BJS_minAlter.Text) < Einstellungen.byBJS_minAlter Then
			MsgBox("Es gibt keine jüngeren Erwerber/innen im Datenbestand," + lf2 +
						 "oder ein jüngeres Alter ist nicht zulässig.", MsgBoxStyle.Exclamation, strPI)
			tb_BJS_minAlter.Text = Einstellungen.byBJS_minAlter
			e.Cancel = True
		End If

	End Sub

	''' <summary>
	''' Runs on Click of both radio buttons. The flag is always taken from the electronic button's
	''' state, so after either click flag_Handmessung_MK is the inverse of that option.
	''' </summary>
	Private Sub rdb_Zeitmessung_elektronisch_MK_CheckedChanged(sender As Object, e As EventArgs) Handles _
		rdb_Zeitmessung_Hand_MK.Click, rdb_Zeitmessung_elektronisch_MK.Click
		If rdb_Zeitmessung_elektronisch_MK.Checked Then
			DSA.flag_Handmessung_MK = False
		Else
			DSA.flag_Handmessung_MK = True
		End If

	End Sub
	''' <summary>
	''' Only shows an explanation when the box becomes checked. Unchecking shows nothing, and no
	''' setting is stored here.
	''' </summary>
	Private Sub chk_nur_Namen_drucken_CheckedChanged(sender As Object, e As EventArgs) Handles chk_nur_Namen_drucken.Click

		If chk_nur_Namen_drucken.Checked Then
			MsgBox("Bei aktivierter Funktion werden auf Ergebnislisten/Bestenliste " +
						 "nur der Name und Alter gedruckt." + vbLf + "kein Geburtsdatum und Adresse.", MsgBoxStyle.Information, strPI)
		End If

	End Sub
	''' <summary>
	''' Adds the entered number of years to every occupied birthdate, then recomputes age, age class
	''' number and age class text.
	''' </summary>
	Private Sub btn_Datenbestand_verjüngen_Click(sender As Object, e As EventArgs) Handles btn_Datenbestand_verjüngen.Click
		' Jahre auf alle Geburtstage addieren

		Dim strWert As String
		Dim byALTER As Integer
		Dim var As Integer

		' The prompt offers "0" because var is never assigned. Cancel returns an empty string,
		' which IsNumeric rejects, so the handler exits without changes.
		strWert = InputBox("Jahre eingeben", "Geburtjahr verändern", var.ToString)
		If Not IsNumeric(strWert) Then Exit Sub

		Dim geldatum As Date = CDate("01.01.2000")
		geldatum = geldatum.AddYears(strWert)

		For DS = 0 To DSA.maxDimDaten
			With Erwerber(DS)
				If Erwerber(DS).Nachname <> "|" Then
					' The string is converted to a year count implicitly, and negative values move
					' births earlier. Example: entering -1 moves each birth one year back and
					' raises intAlter by one. Age is current year minus birth year, ignoring month
					' and day.
					.dtGeburt = Erwerber(DS).dtGeburt.AddYears(strWert)
					byALTER = CStr(DSA.akt_Jahr - .dtGeburt.Year)
					.intAlter = byALTER
					' Order matters here: the age class number is derived from the new age, and
					' StrAK_feststellen then builds the class text from that number and the
					' gender.
					.byAK = ClassDSA.ByAK_feststellen(byALTER)
					.AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)
				End If
			End With
		Next
		Beep()
		MsgBox("Geburtsjahr " + strWert + " geändert")

		' Only the Erwerber data is written, after the message has been shown.
		ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)

	End Sub

	Private Sub btn_PLUS_bearbeiten_cancel_Click(sender As Object, e As EventArgs) Handles btn_PLUS_bearbeiten_cancel.Click
		grp_PLUSOrg_bearbeiten.Visible = False
	End Sub
	''' <summary>
	''' Removes the selected organisation together with every record assigned to it, then compacts
	''' the organisation tables.
	''' </summary>
	Private Sub btn_Plus_bearbeiten_Org_alles_löschen_Click(sender As Object, e As EventArgs) Handles btn_Plus_bearbeiten_Org_alles_löschen.Click
		' gesamte Sparte mit allen DS aus dem Datenbestand löschen

		Dim strSparte As String
		Dim byAnz, byAnz1 As Integer
		Dim x As Integer

		' vorher checken !
		strSparte = strSparten(DSPlus)
		x = MessageBox.Show("Soll der Verein/Schule/Organisation." + lf2 +
									strSparte + lf2 +
									"mit allen Daten gelöscht werden?", strPI, MessageBoxButtons.OKCancel,
									MessageBoxIcon.Question, MessageBoxDefaultButton.Button3,
									0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "96")
		' Cancel hides the edit group without touching any data.
		If x = DialogResult.Cancel Then
			grp_PLUSOrg_bearbeiten.Visible = False
			Exit Sub
		End If

		' A backup is made before any record is reset, so the deletion can be undone from it.
		ClassDSA.Datensicherung_anlegen("PLUS Organisation " & strSparte & " löschen", 1)

		' Each occupied record of this organisation is returned to defaults, and its sport values
		' are reset through Sportwerte_Default_setzen with argument 9.
		For DS As Integer = 0 To DSA.maxDimDaten
			If Erwerber(DS).Nachname <> "|" And Erwerber(DS).Sparte = strSparte Then
				ClassDSA.Erwerber_Default_setzen(DS)
				ClassDSA.Sportwerte_Default_setzen(DS, 9)
				byAnz += 1
			End If
		Next

		' PLUS Organisation und alle Daten aus dem pgm löschen
		strSparten(DSPlus) = ""
		' The deleted organisation's slot is emptied here, and the loop below then rebuilds the
		' tables from the grid.
		PLUS_Sparten(DSPlus).OrgDOSB_ID = 0
		PLUS_Sparten(DSPlus).OrgNummer = 0
		PLUS_Sparten(DSPlus).Bemerkung = ""
		PLUS_Sparten(DSPlus).strOrgForm = ""
		PLUS_Sparten(DSPlus).OrgAdresse = ""
		PLUS_Sparten(DSPlus).OrgAbkz = ""
		PLUS_Sparten(DSPlus).flag_PLUS_ok = False
		PLUS_Sparten(DSPlus).flag_DSA = False
		PLUS_Sparten(DSPlus).flag_KiLa = False
		PLUS_Sparten(DSPlus).flag_MK = False
		PLUS_Sparten(DSPlus).flag_Sportwerte = False
		PLUS_Sparten(DSPlus).flag_Spielfest = False

		' im Grid anzeigen
		byAnz1 = 0
		' The grid still contains the deleted organisation, so the name test drops it. Every other
		' row is copied into PLUS_Sparten and strSparten from index 0 upward, closing the gap.
		' Example: rows A, B, C with B deleted become A at 0 and C at 1.
		For y = 0 To Me.DaGr_PLUS_Vereine.RowCount - 1
			x = CInt(DaGr_PLUS_Vereine.Rows(y).Cells(0).Value) ' akt. Grid DS_Nummer
			If strSparte <> DaGr_PLUS_Vereine.Rows(y).Cells("xName").Value Then ' Name der akt. Zeile
				' alle Werte aus dem Grid in pgm einlesen
				PLUS_Sparten(byAnz1).OrgNummer = CStr(DaGr_PLUS_Vereine.Rows(y).Cells("XVNr").Value)
				PLUS_Sparten(byAnz1).OrgDOSB_ID = CInt(DaGr_PLUS_Vereine.Rows(y).Cells("XDOSB").Value) ' DOSB_ID
				PLUS_Sparten(byAnz1).strOrgForm = CStr(DaGr_PLUS_Vereine.Rows(y).Cells("XbyOrgForm").Value)
				strSparten(byAnz1) = CStr(DaGr_PLUS_Vereine.Rows(y).Cells("xName").Value)
				PLUS_Sparten(byAnz1).OrgAbkz = CStr(DaGr_PLUS_Vereine.Rows(y).Cells("XAbKz").Value)
				PLUS_Sparten(byAnz1).Bemerkung = CStr(DaGr_PLUS_Vereine.Rows(y).Cells("xBemerkung").Value)
				PLUS_Sparten(byAnz1).flag_PLUS_ok = CBool(DaGr_PLUS_Vereine.Rows(y).Cells("xOK").Value)
				PLUS_Sparten(byAnz1).OrgAdresse = CStr(DaGr_PLUS_Vereine.Rows(y).Cells("xadresse").Value)
				PLUS_Sparten(byAnz1).flag_DSA = CBool(DaGr_PLUS_Vereine.Rows(y).Cells("xDSA").Value)
				PLUS_Sparten(byAnz1).flag_KiLa = CBool(DaGr_PLUS_Vereine.Rows(y).Cells("xKiLa").Value)
				PLUS_Sparten(byAnz1).flag_MK = CBool(DaGr_PLUS_Vereine.Rows(y).Cells("xMK").Value)
				PLUS_Sparten(byAnz1).flag_Sportwerte = CBool(DaGr_PLUS_Vereine.Rows(y).Cells("xSportwerte").Value)
				PLUS_Sparten(byAnz1).flag_Spielfest = CBool(DaGr_PLUS_Vereine.Rows(y).Cells("xSpielfest").Value)
				byAnz1 += 1
			End If
		Next

		' The organisation count is lowered by one to match the compacted tables.
		DSA.maxSparten -= 1

		' Each data set is saved and read back, so the in-memory arrays match the files. The
		' organisations are then saved, so the grid refill shows the compacted list.
		ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
		ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
		ClassDSA.DSAEinstellungen_speichern()
		Grid_Organisationen_füllen()

		' After the refill, the selection returns to the first organisation and its fields are
		' loaded into the edit boxes.
		DSPlus = 0  ' ganz nach oben
		' Felder anzeigen
		Me.tb_PLUS_OrgAbkz.Text = PLUS_Sparten(DSPlus).OrgAbkz
		Me.tb_PLUS_OrgNummer.Text = PLUS_Sparten(DSPlus).OrgNummer
		Me.tb_PLUS_DOSB_ID.Text = PLUS_Sparten(DSPlus).OrgDOSB_ID
		Me.tb_PLUS_OrgName.Text = strSparten(DSPlus)
		Me.tb_PLUS_Bemerkung.Text = PLUS_Sparten(DSPlus).Bemerkung
		Me.lbl_PLUS_byOrgForm.Text = PLUS_Sparten(DSPlus).strOrgForm
		Me.tb_PLUS_Adresse.Text = PLUS_Sparten(DSPlus).OrgAdresse

		ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
		ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
		ClassDSA.DSAEinstellungen_speichern()
		Grid_Organisationen_füllen()
		grp_PLUSOrg_bearbeiten.Visible = False
		' sortieren
		If DaGr_PLUS_Vereine.RowCount > 0 Then
			DaGr_PLUS_Vereine.Sort(DaGr_PLUS_Vereine.Columns("xName"), System.ComponentModel.ListSortDirection.Ascending)
			DaGr_PLUS_Vereine.ClearSelection()
		End If

	End Sub
	''' <summary>
	''' Deletes every record of the selected organisation but keeps its entry; only its activity
	''' flags are cleared.
	''' </summary>
	Private Sub btn_Plus_bearbeiten_Org_DS_löschen_Click(sender As Object, e As EventArgs) Handles btn_Plus_bearbeiten_Org_DS_löschen.Click
		' alle DS löschen

		Dim strSparte As String
		Dim byAnz As Integer

		strSparte = strSparten(DSPlus)
		If MessageBox.Show("Soll die Datensätze von" + lf2 +
											 strSparte + lf2 +
											 "gelöscht werden?" + lf2 +
											 "Die Organisation bleibt erhalten", strPI, MessageBoxButtons.OKCancel,
												 MessageBoxIcon.Question, MessageBoxDefaultButton.Button3,
												 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "96") = System.Windows.Forms.DialogResult.Cancel Then
			grp_PLUSOrg_bearbeiten.Visible = False
			Exit Sub
		End If

		' A backup is taken before the records are reset.
		ClassDSA.Datensicherung_anlegen("PLUS Organisation " & strSparte & " Daten löschen", 1)

		For DS As Integer = 0 To DSA.maxDimDaten
			If Erwerber(DS).Nachname <> "|" And Erwerber(DS).Sparte = strSparte Then
				ClassDSA.Erwerber_Default_setzen(DS)
				ClassDSA.Sportwerte_Default_setzen(DS, 9)
				byAnz += 1
			End If
		Next

		ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)

		' die Haken im pgm rausnehmen
		PLUS_Sparten(DSPlus).flag_DSA = False
		' Only the activity flags are cleared. Name, numbers, address and remark remain in the
		' entry.
		PLUS_Sparten(DSPlus).flag_PLUS_ok = False
		PLUS_Sparten(DSPlus).flag_KiLa = False
		PLUS_Sparten(DSPlus).flag_MK = False
		PLUS_Sparten(DSPlus).flag_Spielfest = False
		PLUS_Sparten(DSPlus).flag_Sportwerte = False

		ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
		ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
		ClassDSA.DSAEinstellungen_speichern()
		Grid_Organisationen_füllen()

		' Felder anzeigen
		Me.tb_PLUS_OrgAbkz.Text = PLUS_Sparten(DSPlus).OrgAbkz
		' The edit fields first show the kept organisation. After saving and the refill, the view
		' jumps to the first organisation.
		Me.tb_PLUS_OrgNummer.Text = PLUS_Sparten(DSPlus).OrgNummer
		Me.tb_PLUS_DOSB_ID.Text = PLUS_Sparten(DSPlus).OrgDOSB_ID
		Me.tb_PLUS_OrgName.Text = strSparten(DSPlus)
		Me.tb_PLUS_Bemerkung.Text = PLUS_Sparten(DSPlus).Bemerkung
		Me.lbl_PLUS_byOrgForm.Text = PLUS_Sparten(DSPlus).strOrgForm
		Me.tb_PLUS_Adresse.Text = PLUS_Sparten(DSPlus).OrgAdresse

		ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
		ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
		ClassDSA.DSAEinstellungen_speichern()
		Grid_Organisationen_füllen()

		DSPlus = 0  ' ganz nach oben
		' Felder anzeigen
		Me.tb_PLUS_OrgAbkz.Text = PLUS_Sparten(DSPlus).OrgAbkz
		Me.tb_PLUS_OrgNummer.Text = PLUS_Sparten(DSPlus).OrgNummer
		Me.tb_PLUS_DOSB_ID.Text = PLUS_Sparten(DSPlus).OrgDOSB_ID
		Me.tb_PLUS_OrgName.Text = strSparten(DSPlus)
		Me.tb_PLUS_Bemerkung.Text = PLUS_Sparten(DSPlus).Bemerkung
		Me.lbl_PLUS_byOrgForm.Text = PLUS_Sparten(DSPlus).strOrgForm
		Me.tb_PLUS_Adresse.Text = PLUS_Sparten(DSPlus).OrgAdresse
		grp_PLUSOrg_bearbeiten.Visible = False

		' sortieren
		If DaGr_PLUS_Vereine.RowCount > 0 Then
			DaGr_PLUS_Vereine.Sort(DaGr_PLUS_Vereine.Columns("xName"), System.ComponentModel.ListSortDirection.Ascending)
			DaGr_PLUS_Vereine.ClearSelection()
		End If
	End Sub
	''' <summary>
	''' Moves every record of the selected organisation to "ohne Zuordnung" without deleting the
	''' records or the organisation.
	''' </summary>
	Private Sub btn_Plus_bearbeiten_Org_DS_umbennen_Click(sender As Object, e As EventArgs) Handles btn_Plus_bearbeiten_Org_DS_umbennen.Click
		' DS auf "ohne Zuordnung" setzen

		Dim strSparte As String

		strSparte = strSparten(DSPlus)
		If MessageBox.Show("Alle Datensätze, die hier zugeordnet sind," + vbLf +
											 "werden ""ohne Zuordnung"" gesetzt.", strPI, MessageBoxButtons.OKCancel,
												 MessageBoxIcon.Question, MessageBoxDefaultButton.Button3,
												 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "96") = System.Windows.Forms.DialogResult.Cancel Then
			grp_PLUSOrg_bearbeiten.Visible = False
			Exit Sub
		End If

		' A backup is taken before any record's organisation is changed.
		ClassDSA.Datensicherung_anlegen("PLUS Organisation " & strSparte & " löschen", 1)

		Dim byAnz As Integer
		For DS As Integer = 0 To DSA.maxDimDaten
			' Only occupied records whose Sparte equals the selected name are changed, and they
			' receive the literal text "ohne Zuordnung".
			If Erwerber(DS).Nachname <> "|" And Erwerber(DS).Sparte = strSparte Then
				Erwerber(DS).Sparte = "ohne Zuordnung"
				byAnz += 1
			End If
		Next

		' All three data sets are saved and re-read, although only Erwerber records were changed
		' here.
		ClassDSA.Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sportwerte_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Bestellungen_speichern(ProgVariablen.PfadDSA_Jahr)
		ClassDSA.Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)

		ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
		ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
		ClassDSA.DSAEinstellungen_speichern()
		Grid_Organisationen_füllen()

		DSPlus = 0  ' ganz nach oben
		' Felder anzeigen
		Me.tb_PLUS_OrgAbkz.Text = PLUS_Sparten(DSPlus).OrgAbkz
		Me.tb_PLUS_OrgNummer.Text = PLUS_Sparten(DSPlus).OrgNummer
		Me.tb_PLUS_DOSB_ID.Text = PLUS_Sparten(DSPlus).OrgDOSB_ID
		Me.tb_PLUS_OrgName.Text = strSparten(DSPlus)
		Me.tb_PLUS_Bemerkung.Text = PLUS_Sparten(DSPlus).Bemerkung
		Me.lbl_PLUS_byOrgForm.Text = PLUS_Sparten(DSPlus).strOrgForm
		Me.tb_PLUS_Adresse.Text = PLUS_Sparten(DSPlus).OrgAdresse

		ClassDSA.Sparten_speichern(ProgVariablen.PfadDaten)
		ClassDSA.Sparten_einlesen(ProgVariablen.PfadDaten)
		ClassDSA.DSAEinstellungen_speichern()
		Grid_Organisationen_füllen()
		grp_PLUSOrg_bearbeiten.Visible = False

		' sortieren
		If DaGr_PLUS_Vereine.RowCount > 0 Then
			DaGr_PLUS_Vereine.Sort(DaGr_PLUS_Vereine.Columns("xName"), System.ComponentModel.ListSortDirection.Ascending)
			DaGr_PLUS_Vereine.ClearSelection()
		End If
	End Sub
	Private Sub btn_Druckerparameter_Click(sender As Object, e As EventArgs) Handles btn_Druckerparameter.Click

	End Sub

	Private Sub Label31_Click(sender As Object, e As EventArgs) Handles Label31.Click
		' Clicking the label opens help topic "10".
		Hilfe_anzeigen("10")
	End Sub

	''' <summary>
	''' Copies the selected organisation's address into the Ort field of every record that belongs
	''' to it.
	''' </summary>
	Private Sub btn_Adresse_setzen_Click(sender As Object, e As EventArgs) Handles btn_Adresse_setzen.Click
		' Adresse bei allen Wettkämpfern übernehmen

		Dim byAnz As Integer
		' On Cancel the button is disabled and the grid selection cleared, so the action needs a
		' new selection before it can run again.
		If MessageBox.Show("Soll die Adresse gesetzt werden für" + lf2 + strSparten(DSPlus), strPI, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then
			Me.btn_Adresse_setzen.Enabled = False
			DaGr_PLUS_Vereine.ClearSelection()
			Application.DoEvents()
			Exit Sub
		End If

		' Records match by Sparte alone. The count of changed records is reported, and this
		' handler does not save the data.
		For DS = 0 To DSA.maxDimDaten
			With Erwerber(DS)
				If .Sparte = strSparten(DSPlus) Then
					.Ort = PLUS_Sparten(DSPlus).OrgAdresse
					byAnz += 1
				End If
			End With
		Next

		btn_Adresse_setzen.Enabled = False
		DaGr_PLUS_Vereine.ClearSelection()
		Application.DoEvents()
		MsgBox("Funktion abgeschlossen." + lf2 & byAnz & " Adressen gesetzt")

	End Sub
	Private Sub chk_mit_gesperrten_DS_CheckedChanged_1(sender As Object, e As EventArgs) Handles chk_mit_gesperrten_DS.CheckedChanged
		' Skips the refill while the form is initialising or being built, because setting the checkbox
		' then would otherwise fill the grid early (before its columns exist).
		If flag_Intialisierung = True Or flag_frm_load = True Then Exit Sub

		Grid_Organisationen_füllen()

	End Sub
	''' <summary>
	''' Upper bound counterpart of the minimum-age check. Example: with a refreshed maximum of 17,
	''' typing 19 resets the box to 17 and keeps focus.
	''' </summary>
	Private Sub tb_BJS_maxAlter_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_BJS_maxAlter.Validating
		ClassDSA.Altergrenzen_BJS_feststellen()
		If Val(tb_BJS_maxAlter.Text) > Einstellungen.byBJS_maxAlter Then
			MsgBox("Es gibt keine älteren Erwerber/innen im Datenbestand", MsgBoxStyle.Exclamation, strPI)
			tb_BJS_maxAlter.Text = Einstellungen.byBJS_maxAlter
			e.Cancel = True
		End If
	End Sub
	Private Sub chk_Abz_auch_für_Jugendliche_bearbeitbar_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Abz_auch_für_Jugendliche_bearbeitbar.CheckedChanged
		' Ignored while the form loads, so filling the checkbox from stored settings does not
		' re-run this logic.
		If flag_frm_load = True Then Exit Sub

		DSA.flag_Abz_auch_für_Jugendliche = chk_Abz_auch_für_Jugendliche_bearbeitbar.Checked
		' Badges can be edited from age 11 when the box is checked, and from age 17 otherwise.
		If chk_Abz_auch_für_Jugendliche_bearbeitbar.Checked Then
			Alter_ab_Abz_bearbeitbar = 11
		Else
			Alter_ab_Abz_bearbeitbar = 17
		End If

	End Sub
	''' <summary>
	''' Records a DSA swimming proof for the record at index DS when the discipline is a swimming
	''' event, and updates orders when the proof newly becomes valid.
	''' </summary>
	Private Sub Schwimmnachweis_prüfen(strdisziplin As String)

		Dim strSNN As String
		Dim byOldSNN_OK As Byte

		' Returns unless the upper-cased discipline contains "SCHWIMMEN" and DSA mode is active.
		' Past this point the check below always succeeds.
		If Not UCase(strdisziplin).Contains("SCHWIMMEN") Or Not DSA.flag_DSA_Modus Then Exit Sub

		strSNN = ""
		byOldSNN_OK = Erwerber(DS).bySchwimmnachweisOK

		' ist es das Schwimmen, dann Daten für Schwimmnachweis anzeigen
		If UCase(strdisziplin).Contains("SCHWIMMEN") Then
			' Art becomes "DSA*<discipline>*", which is never empty, so the block below always
			' runs.
			Erwerber(DS).Schwimmnachweis_Art = "DSA*" + strdisziplin + "*"
		End If

		With Erwerber(DS)
			If .Schwimmnachweis_Art <> "" Then
				.bySchwimmnachweisOK = 1
				' The proof is marked valid and dated 1 January of the current year.
				.dtSchwimmnachweis_am = CDate("01.01." & DSA.akt_Jahr)
				' Age is the current year minus the year read from the date's string from position
				' 6 on, which assumes a day.month.year layout. Above 17 the proof runs until the
				' current year plus 4. Otherwise it runs until birth year plus 17.
				If (DSA.akt_Jahr - CInt(CStr(.dtGeburt).Substring(6))) > 17 Then
					' älter als 17
					If .Schwimmnachweis_Art.Contains("DSA") And strSNN <> "" Then
						.intSchwimmnachweis_bis = DSA.akt_Jahr + 4
					Else
						' This reads the year back out of "01.01." followed by the current year,
						' so it yields the current year and the result is again current year plus
						' 4.
						.intSchwimmnachweis_bis = CInt(("01.01." & DSA.akt_Jahr).Substring(6, 4)) + 4
					End If
				Else
					' Kind/Jgd.
					.intSchwimmnachweis_bis = CInt(.dtGeburt.ToString.Substring(6, 4) + 17)
				End If
				If .intSchwimmnachweis_bis >= DSA.akt_Jahr Then .bySchwimmnachweisOK = 1
			End If
		End With
		' Orders for certificates and badges are refreshed only when the proof changes from 0 to
		' 1, not when it was already valid.
		If byOldSNN_OK = 0 And Erwerber(DS).bySchwimmnachweisOK = 1 Then
			My.Forms.frm_Bestellungen.Bestellungen_Urkunden_setzen(DS)
			My.Forms.frm_Bestellungen.Bestellungen_Abzeichen_setzen(DS)
		End If
	End Sub
	Private Sub chk_TeilnehmerUrkundendruck_freigeben_CheckedChanged(sender As Object, e As EventArgs) Handles chk_TeilnehmerUrkundendruck_freigeben.CheckedChanged
		' Shows or hides the participant-certificate option on the data entry form at once.
		If chk_TeilnehmerUrkundendruck_freigeben.Checked Then
			My.Forms.frm_Dateneingabe.rdb_Teilnehmerurkunde_drucken.Visible = True
		Else
			My.Forms.frm_Dateneingabe.rdb_Teilnehmerurkunde_drucken.Visible = False
		End If

	End Sub

	Private Sub chk_Datenweitergabesperre_setzen_Click(sender As Object, e As EventArgs) Handles chk_Datenweitergabesperre_setzen.Click
		' Only informs when the box becomes checked; unchecking shows nothing.
		If chk_Datenweitergabesperre_setzen.Checked Then
			MsgBox("Bei aktivierter Funktion wird bei einem Datenimport die Weitergabesperre (nur <=17) aktiviert." + vbLf + "Sie muss dann einzeln entfernt werden.", MsgBoxStyle.Information, strPI)
		End If
	End Sub
End Class
