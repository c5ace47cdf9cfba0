' Lets the user edit per-discipline test locations, clear a group's results, copy address parts
' from the clipboard into the person record, and resize the participant table, all for the current
' record DS. A test-location edit takes two steps: a label's MouseUp stores the group number in
' Gruppe_für_Abnahmeort and opens the list, and the list's MouseUp writes the chosen place to the
' grid, the label and Sportwerte(DS). The address import also takes two steps: a preview reads the
' clipboard, and OK reads it again and applies the checked fields. Changes are marked through
' flag_Sportwerte_Change and flag_PersDaten_Change.
Imports System.Drawing.Printing

Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Partial Public Class frm_Dateneingabe
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' A group without a discipline cannot get a location, so the label stays unmarked and the list
	''' stays closed. The group number stored here tells lst_Abnahmeorte_MouseUp which slot to fill.
	''' </summary>
	Private Sub lbl_Abnahmeort1_MouseUp(sender As Object, e As MouseEventArgs) Handles lbl_Abnahmeort1.MouseUp
		If Sportwerte(DS).Disziplin1 = "" Then Exit Sub

		lbl_Abnahmeort1.BackColor = Color.Yellow
		Gruppe_für_Abnahmeort = 1
		lst_Abnahmeorte_Dateneingabe.Visible = True
	End Sub
	Private Sub lbl_Abnahmeort2_MouseUp(sender As Object, e As MouseEventArgs) Handles lbl_Abnahmeort2.MouseUp
		If Sportwerte(DS).Disziplin2 = "" Then Exit Sub

		lbl_Abnahmeort2.BackColor = Color.Yellow
		Gruppe_für_Abnahmeort = 2
		lst_Abnahmeorte_Dateneingabe.Visible = True
	End Sub
	Private Sub lbl_Abnahmeort3_MouseUp(sender As Object, e As MouseEventArgs) Handles lbl_Abnahmeort3.MouseUp
		If Sportwerte(DS).Disziplin3 = "" Then Exit Sub

		lbl_Abnahmeort3.BackColor = Color.Yellow
		Gruppe_für_Abnahmeort = 3
		lst_Abnahmeorte_Dateneingabe.Visible = True
	End Sub
	Private Sub lbl_Abnahmeort4_MouseUp(sender As Object, e As MouseEventArgs) Handles lbl_Abnahmeort4.MouseUp
		If Sportwerte(DS).Disziplin4 = "" Then Exit Sub

		lbl_Abnahmeort4.BackColor = Color.Yellow
		Gruppe_für_Abnahmeort = 4
		lst_Abnahmeorte_Dateneingabe.Visible = True
	End Sub
	''' <summary>
	''' In WinForms a label's Click is raised before its MouseUp. A click therefore resets all
	''' labels to white and closes the examiner grid first, and then the matching MouseUp marks only
	''' the clicked label yellow.
	''' </summary>
	Private Sub lbl_Abnahmeorte_weiss_setzen(sender As Object, e As EventArgs) Handles lbl_Abnahmeort1.Click, lbl_Abnahmeort2.Click, lbl_Abnahmeort3.Click, lbl_Abnahmeort4.Click
		lbl_Abnahmeort1.BackColor = Color.White
		lbl_Abnahmeort2.BackColor = Color.White
		lbl_Abnahmeort3.BackColor = Color.White
		lbl_Abnahmeort4.BackColor = Color.White

		DaGr_Prüfer.Visible = False
		lbl_Prüfer1.BackColor = Color.White
		lbl_Prüfer2.BackColor = Color.White
		lbl_Prüfer3.BackColor = Color.White
		lbl_Prüfer4.BackColor = Color.White
	End Sub

	Private Sub lst_Abnahmeorte_MouseUp(sender As Object, e As MouseEventArgs) Handles lst_Abnahmeorte_Dateneingabe.MouseUp

		' Clicking an empty area of the list closes it and leaves every stored location unchanged.
		If lst_Abnahmeorte_Dateneingabe.Text = "" Then
			lst_Abnahmeorte_Dateneingabe.Visible = False
			Exit Sub
		End If

		Vorgabe_Abnahmeort = CType(lst_Abnahmeorte_Dateneingabe.SelectedItem, String)

		With DaGr_beste_Disziplinen
			Dim i As Integer
			' A row matches when column 0 holds the record number, column 1 the group, and column
			' 3 the group's discipline name. Only the first match gets the place in column 7. The
			' label and Sportwerte below are updated even if no row matched.
			For i = 0 To .Rows.Count - 1
				If CType(DaGr_beste_Disziplinen(0, i).Value, Integer) = DS And
					CType(DaGr_beste_Disziplinen(1, i).Value, Integer) = Gruppe_für_Abnahmeort Then

					Select Case Gruppe_für_Abnahmeort
						Case 1
							If CType(DaGr_beste_Disziplinen(3, i).Value, String) = Sportwerte(DS).Disziplin1 Then
								DaGr_beste_Disziplinen(7, i).Value = Vorgabe_Abnahmeort
								Exit For
							End If
						Case 2
							If CType(DaGr_beste_Disziplinen(3, i).Value, String) = Sportwerte(DS).Disziplin2 Then
								DaGr_beste_Disziplinen(7, i).Value = Vorgabe_Abnahmeort
								Exit For
							End If
						Case 3
							If CType(DaGr_beste_Disziplinen(3, i).Value, String) = Sportwerte(DS).Disziplin3 Then
								DaGr_beste_Disziplinen(7, i).Value = Vorgabe_Abnahmeort
								Exit For
							End If
						Case 4
							If CType(DaGr_beste_Disziplinen(3, i).Value, String) = Sportwerte(DS).Disziplin4 Then
								DaGr_beste_Disziplinen(7, i).Value = Vorgabe_Abnahmeort
								Exit For
							End If
					End Select
				End If
			Next i
		End With


		Application.DoEvents()


		Select Case Gruppe_für_Abnahmeort
			Case 1
				lbl_Abnahmeort1.Text = Vorgabe_Abnahmeort
				Sportwerte(DS).AbnahmeOrt1 = Vorgabe_Abnahmeort
			Case 2
				lbl_Abnahmeort2.Text = Vorgabe_Abnahmeort
				Sportwerte(DS).AbnahmeOrt2 = Vorgabe_Abnahmeort
			Case 3
				lbl_Abnahmeort3.Text = Vorgabe_Abnahmeort
				Sportwerte(DS).AbnahmeOrt3 = Vorgabe_Abnahmeort
			Case 4
				lbl_Abnahmeort4.Text = Vorgabe_Abnahmeort
				Sportwerte(DS).AbnahmeOrt4 = Vorgabe_Abnahmeort
		End Select

		lst_Abnahmeorte_Dateneingabe.Visible = False

		lbl_Abnahmeort1.BackColor = Color.White
		lbl_Abnahmeort2.BackColor = Color.White
		lbl_Abnahmeort3.BackColor = Color.White
		lbl_Abnahmeort4.BackColor = Color.White

		flag_Sportwerte_Change = True

	End Sub


	Private Sub btn_Gruppe_Löschen_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Gruppe_Löschen.MouseUp

		' Gruppe 0 means no group is selected, so there is nothing to clear.
		If Gruppe = 0 Then Exit Sub

		If MsgBox("Soll die aktuellen Daten der Gruppe " & Gruppe & " gelöscht werden?",
				  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
				  "Gruppe löschen") = MsgBoxResult.No Then
			Exit Sub
		End If

		Dim dsx As Integer
		Dim bGeaendert As Boolean

		' Each grid is searched on its own for the first row of this record whose discipline and
		' value both match the group's current entry. That row is only tagged "wird gelöscht" in
		' its remark column. Saving and redisplaying happen below, and only if either grid had a
		' match.
		With DaGr_beste_Disziplinen

			Dim i As Integer
			For i = 0 To .Rows.Count - 1

				dsx = CType(DaGr_beste_Disziplinen(0, i).Value, Integer)
				If dsx <> DS Then Continue For

				Select Case Gruppe
					Case 1
						If DaGr_beste_Disziplinen("xxxxDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin1 And
							DaGr_beste_Disziplinen("xxxxWert", i).Value.ToString = Sportwerte(dsx).Wert1 Then
							DaGr_beste_Disziplinen("xxxxBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If

					Case 2
						If DaGr_beste_Disziplinen("xxxxDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin2 And
							DaGr_beste_Disziplinen("xxxxWert", i).Value.ToString = Sportwerte(dsx).Wert2 Then
							DaGr_beste_Disziplinen("xxxxBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If

					Case 3
						If DaGr_beste_Disziplinen("xxxxDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin3 And
							DaGr_beste_Disziplinen("xxxxWert", i).Value.ToString = Sportwerte(dsx).Wert3 Then
							DaGr_beste_Disziplinen("xxxxBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If

					Case 4
						If DaGr_beste_Disziplinen("xxxxDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin4 And
							DaGr_beste_Disziplinen("xxxxWert", i).Value.ToString = Sportwerte(dsx).Wert4 Then
							DaGr_beste_Disziplinen("xxxxBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If
				End Select
			Next
		End With

		With DaGr_alleDisziplinen

			Dim i As Integer
			For i = 0 To .Rows.Count - 1

				dsx = CType(DaGr_alleDisziplinen(0, i).Value, Integer)
				If dsx <> DS Then Continue For

				Select Case Gruppe
					Case 1
						If DaGr_alleDisziplinen("yDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin1 And
							DaGr_alleDisziplinen("yWert", i).Value.ToString = Sportwerte(dsx).Wert1 Then
							DaGr_alleDisziplinen("yBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If

					Case 2
						If DaGr_alleDisziplinen("yDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin2 And
							DaGr_alleDisziplinen("yWert", i).Value.ToString = Sportwerte(dsx).Wert2 Then
							DaGr_alleDisziplinen("yBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If

					Case 3
						If DaGr_alleDisziplinen("yDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin3 And
							DaGr_alleDisziplinen("yWert", i).Value.ToString = Sportwerte(dsx).Wert3 Then
							DaGr_alleDisziplinen("yBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If

					Case 4
						If DaGr_alleDisziplinen("yDisziplin", i).Value.ToString = Sportwerte(dsx).Disziplin4 And
							DaGr_alleDisziplinen("yWert", i).Value.ToString = Sportwerte(dsx).Wert4 Then
							DaGr_alleDisziplinen("yBemerkung", i).Value = "wird gelöscht"
							bGeaendert = True
							Exit For
						End If
				End Select
			Next
		End With


		If bGeaendert Then
			DaGr_Disziplinen_speichern()
			Alle_Disziplinen_im_DS_anzeigen()
		End If

		' The group's Sportwerte are reset after the grids are tagged, because the tagging
		' compares against the old discipline and value.
		ClassDSA.Sportwerte_Default_setzen(DS, Gruppe)

		Gruppen_Reset()
		Urkunde_prüfen(DS)

		Datensatz_Sportwerte_setzen()

		rdb_aktuelle_besten_Disziplinen.Checked = True

		' If the group still has disciplines to choose from, the best-disciplines list is shown so
		' the user can pick a new entry straight away.
		If byAnzahl_Disziplinen_inderGruppe > 0 Then
			grp_Alle_Disziplinen.Visible = True
			rdb_aktuelle_besten_Disziplinen.Checked = True
			DaGr_beste_Disziplinen.Visible = True
			Application.DoEvents()
			Beep()
			MsgBox("Bitte eine Disziplin wählen", MsgBoxStyle.Information, strPI)
		End If

	End Sub


	Private Sub btn_Adresse_setzen_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Adresse_setzen.MouseUp
		' In VB, comparing a string with Nothing treats Nothing as "", so an empty clipboard or
		' one without text also exits here.
		If My.Computer.Clipboard.GetText = Nothing Then Exit Sub
		btn_Adresse_setzen.BackColor = Color.Green

		Dim Werte_Teile() As String
		' Exactly 8 parts, that is 7 asterisks, are needed. For example "A*B*C*D*E*F*G*H" fills
		' name A through e-mail H. Any other count leaves the labels unchanged.
		Werte_Teile = Split(My.Computer.Clipboard.GetText, "*")
		If Werte_Teile.Count <> 8 Then Exit Sub
		lbl_Adresse_Name.Text = Werte_Teile(0)
		lbl_Adresse_Sparte.Text = Werte_Teile(1)
		lbl_Adresse_Gruppe1.Text = Werte_Teile(2)
		lbl_Adresse_Gruppe2.Text = Werte_Teile(3)
		lbl_Adresse_Ort.Text = Werte_Teile(4)
		lbl_Adresse_Weg.Text = Werte_Teile(5)
		lbl_Adresse_Telefon.Text = Werte_Teile(6)
		lbl_Adresse_EMail.Text = Werte_Teile(7)

		' The parts are only shown here. The user picks fields with the check boxes and confirms
		' with OK.
		' Im Designer zusammengeklappt; der Inhalt (bis 381 x 348) bleibt so in grp_Persdaten.
		grp_Adresselemente_einfügen.Bounds = New Rectangle(730, 15, 391, 358)
		grp_Adresselemente_einfügen.Visible = True
		btn_Adressenelemente_setzen_OK.Focus()

	End Sub

	Private Sub btn_Adresselemente_setzen_schließen_Click(sender As Object, e As EventArgs) Handles btn_Adresselemente_setzen_schließen.Click
		' Closing discards the preview without touching Erwerber(DS), and restores the button's
		' idle colour.
		grp_Adresselemente_einfügen.Visible = False
		btn_Adresse_setzen.BackColor = Color.PeachPuff

	End Sub

	Private Sub btn_Adressenelemente_setzen_OK_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Adressenelemente_setzen_OK.MouseUp

		' The clipboard is read again here, and parts 0 to 7 are used only if at least 8 parts are
		' present. The clipboard must still hold the 8-part text that was shown in the preview.
		If My.Computer.Clipboard.GetText = Nothing Then Exit Sub

		Dim Werte_Teile() As String
		Werte_Teile = Split(My.Computer.Clipboard.GetText, "*")
		If Werte_Teile.Count < 8 Then Exit Sub

		' Each checked field is written both to its input control and to Erwerber(DS) so the form
		' and the record agree. Unchecked fields keep their current values in both.
		With Erwerber(DS)

			If chk_Adresse_Nachname.Checked Then
				tb_Nachname.Text = Werte_Teile(0)
				.Nachname = Werte_Teile(0)
			End If

			If chk_Adresse_Sparte.Checked Then
				cbo_Sparte.Text = Werte_Teile(1)
				.Sparte = Werte_Teile(1)
			End If

			If chk_Adresse_Gruppe1.Checked Then
				cbo_Gruppe1.Text = Werte_Teile(2)
				.Gruppe1 = Werte_Teile(2)
			End If

			If chk_Adresse_Gruppe2.Checked Then
				cbo_Gruppe2.Text = Werte_Teile(3)
				.Gruppe2 = Werte_Teile(3)
			End If

			If chk_Adresse_Ort.Checked Then
				cbo_Ort.Text = Werte_Teile(4)
				.Ort = Werte_Teile(4)
			End If

			If chk_Adresse_Weg.Checked Then
				tb_Weg.Text = Werte_Teile(5)
				.Weg = Werte_Teile(5)
			End If

			If chk_Adresse_Telefon.Checked Then
				tb_Telefon.Text = Werte_Teile(6)
				.Telefon = Werte_Teile(6)
			End If

			If chk_Adresse_EMail.Checked Then
				tb_EMail.Text = Werte_Teile(7)
				.EMail = Werte_Teile(7)
			End If


			' The panel is closed and the change flag is set even when no box is checked.
			grp_Adresselemente_einfügen.Visible = False
			btn_Adresse_setzen.BackColor = Color.PeachPuff
			flag_PersDaten_Change = True

		End With
	End Sub

	''' <summary>
	''' The handler is bound to Click, not to CheckedChanged. A CheckBox toggles Checked before it
	''' raises Click, so the new state is read here. The participant grid row and the order total
	''' for DS are then recalculated so that they reflect guest status.
	''' </summary>
	Private Sub chk_Gast_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Gast.Click
		Erwerber(DS).flag_Gast = chk_Gast.Checked
		GridErwerberZeilesetzen()

		frm_Bestellungen.GesamtBestellsumme_DS_berechnen(DS)

	End Sub


	Private Sub btn_Tabelle_Groß_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Tabelle_Groß.MouseUp
		With DaGr_Erwerber
			' The large layout moves the table's left edge from 542 to 4 and widens it by 542. For
			' example, with zwSizeDaGr_Erwerber = 500 it spans 4 to 1046 instead of 542 to 1042.
			.Location = New System.Drawing.Point(4, 50)
			.Size = New System.Drawing.Size(zwSizeDaGr_Erwerber + 542, 301)
		End With

		' Only one of the two size buttons is visible at a time, so each button offers the
		' opposite layout.
		btn_Tabelle_Groß.Visible = False
		btn_Tabelle_klein.Visible = True
	End Sub

	Private Sub btn_Tabelle_klein_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Tabelle_klein.MouseUp
		With DaGr_Erwerber
			' The table returns to the stored base width zwSizeDaGr_Erwerber, so the small layout
			' does not depend on how often it was enlarged.
			.Location = New System.Drawing.Point(542, 50)
			.Size = New System.Drawing.Size(zwSizeDaGr_Erwerber, 301)
		End With

		btn_Tabelle_Groß.Visible = True
		btn_Tabelle_klein.Visible = False
	End Sub
End Class
