' Prints two kinds of lists for this partial form: the conditions for a chosen disability class,
' and the "possible disciplines" sheet per participant. Each button handler clears the old print
' handlers, attaches one PrintPage routine to Start.PD and starts the job. The page routine walks
' the rows of DaGr_Namen from the form-level cursor cn and keeps co and
' strLetzterAnfangsbuchstabeErwerber across pages. It positions text through the shared Start.PX
' and Start.PY. Drucken_Bedingungen_Beh changes Start.strBehKl, Start.byIndexWerteArray and the
' loaded value files, then puts the class and year back before returning.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frm_Ausdrucke
	Inherits System.Windows.Forms.Form

#Region "Druck Bedingungen"

	''' <summary>
	''' Picks the class from whichever radio button is checked, prints the adult or youth
	''' conditions, then restores the shared state it changed.
	''' </summary>
	Private Sub Drucken_Bedingungen_Beh()

		' The current year is saved here and written back at the end, so a year changed while
		' printing does not remain in Start.DSA.
		Dim i As Integer = Start.DSA.akt_Jahr

		' Each class has a W and an M button. W sets byIndexWerteArray to 0 and M sets it to 1,
		' after the value files are read with the new class. If no button is checked, no branch
		' runs and the print uses the class and index already in Start.
		If rdb_W_A.Checked = True Then
			Start.strBehKl = "A"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_A.Checked = True Then
			Start.strBehKl = "A"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_BI.Checked = True Then
			Start.strBehKl = "B I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_BI.Checked = True Then
			Start.strBehKl = "B I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_BII.Checked = True Then
			Start.strBehKl = "B II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_BII.Checked = True Then
			Start.strBehKl = "B II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_CI.Checked = True Then
			Start.strBehKl = "C I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_CI.Checked = True Then
			Start.strBehKl = "C I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_CII.Checked = True Then
			Start.strBehKl = "C II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_CII.Checked = True Then
			Start.strBehKl = "C II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_DI.Checked = True Then
			Start.strBehKl = "D I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_DI.Checked = True Then
			Start.strBehKl = "D I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_DII.Checked = True Then
			Start.strBehKl = "D II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_DII.Checked = True Then
			Start.strBehKl = "D II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_EI.Checked = True Then
			Start.strBehKl = "E I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_EI.Checked = True Then
			Start.strBehKl = "E I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_EII.Checked = True Then
			Start.strBehKl = "E II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_EII.Checked = True Then
			Start.strBehKl = "E II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_FI.Checked = True Then
			Start.strBehKl = "F I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_FI.Checked = True Then
			Start.strBehKl = "F I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_FII.Checked = True Then
			Start.strBehKl = "F II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_FII.Checked = True Then
			Start.strBehKl = "F II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_FIII.Checked = True Then
			Start.strBehKl = "F III"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_FIII.Checked = True Then
			Start.strBehKl = "F III"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_GI.Checked = True Then
			Start.strBehKl = "G I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_GI.Checked = True Then
			Start.strBehKl = "G I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_GII.Checked = True Then
			Start.strBehKl = "G II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_GII.Checked = True Then
			Start.strBehKl = "G II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_GIII.Checked = True Then
			Start.strBehKl = "G III"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_GIII.Checked = True Then
			Start.strBehKl = "G III"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_GIV.Checked = True Then
			Start.strBehKl = "G IV"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_GIV.Checked = True Then
			Start.strBehKl = "G IV"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_HI.Checked = True Then
			Start.strBehKl = "H I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_HI.Checked = True Then
			Start.strBehKl = "H I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_HII.Checked = True Then
			Start.strBehKl = "H II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_HII.Checked = True Then
			Start.strBehKl = "H II"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_HIII.Checked = True Then
			Start.strBehKl = "H III"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_HIII.Checked = True Then
			Start.strBehKl = "H III"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_HIV.Checked = True Then
			Start.strBehKl = "H IV"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_HIV.Checked = True Then
			Start.strBehKl = "H IV"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_I.Checked = True Then
			Start.strBehKl = "I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_I.Checked = True Then
			Start.strBehKl = "I"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_J.Checked = True Then
			Start.strBehKl = "J"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_J.Checked = True Then
			Start.strBehKl = "J"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		ElseIf rdb_W_K.Checked = True Then
			Start.strBehKl = "K"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 0
		ElseIf rdb_M_K.Checked = True Then
			Start.strBehKl = "K"
			WerteDateienDSA_undAKs_einlesen()
			Start.byIndexWerteArray = 1

		End If

		' A value of 0 prints the adult conditions; any other value prints the youth conditions.
		If byBedingungen_Jugend_drucken = 0 Then
			Bedingungen_Drucken_Erw()
		Else
			Bedingungen_Drucken_Jugend()

		End If

		' strBehKl is cleared and the saved year restored before the files are read again, so that
		' read uses the restored state rather than the printed class.
		Start.strBehKl = Nothing
		Start.DSA.akt_Jahr = i
		WerteDateienDSA_undAKs_einlesen()
	End Sub

#End Region

#Region "mögliche Disziplinen drucken"

	''' <summary>
	''' Old print handlers are removed before this routine is attached, so only
	''' Druck_mögliche_Disziplinen runs for each page. DaGr_Disziplinen_füllen is called first
	''' because the page routine later reads frm_Dateneingabe.DaGr_alleDisziplinen.
	''' </summary>
	Private Sub btn_möglicheDisziplinen_mouseup(sender As Object, e As System.EventArgs) Handles btn_möglicheDisziplinen.MouseUp
		Reset_Schalter_Listenauswahl()
		DruckHandler_löschen()
		frm_Dateneingabe.DaGr_Disziplinen_füllen()
		AddHandler Start.PD.PrintPage, AddressOf Druck_mögliche_Disziplinen
		strListenbezeichnung = "mögliche Disziplinen "
		Druck_auslösen("mögliche Disziplinen " + Start.strFilterSpartenfürDruck, 0)
	End Sub

	''' <summary>
	''' The printer calls this once per page. It resumes at row cn, fills the page down to about 180
	''' mm, and then either asks for another page or ends the job and resets its cursors.
	''' </summary>
	Private Sub Druck_mögliche_Disziplinen(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
		Dim i As Integer
		Const iKopfPos As Integer = 15
		Dim s As String = ""
		' Names and texts longer than 18 characters are drawn in the 6 pt font, and shorter ones
		' in the 8 pt font.
		Dim byString_umbruchlänge As Byte = 18

		' co is passed to the header before it is incremented below. Both co and cn are form
		' fields, so their values carry from one page to the next.
		Start.ClassDSA.Drucken_Kopf(e, iKopfPos, co, strFilterGS + "  " + strFilterAK + "  - " + Start.strFilterSpartenfürDruck, strListenbezeichnung) ' DruckKopf drucken

		Start.ClassDSA.DemoDruck(e, True, False)
		Start.PX = iKopfPos

		' All coordinates from here on are millimetres, including the 180 mm page limit and the 55
		' mm column spacing.
		e.Graphics.PageUnit = GraphicsUnit.Millimeter
		co += 1

		' Starting at cn's own value resumes where the last page stopped. The upper bound is
		' RowCount inclusive, so the last pass reads one row past the end.
		For cn = cn To DaGr_Namen.RowCount

			Try 'Prüfen ob es eine Zahl ist
				' A row whose first cell gives no integer throws here, and so does the index one
				' past the last row. The catch ends the job and sets cn and co to 0, so the next
				' print starts from the top.
				i = DaGr_Namen(0, cn).Value
			Catch ex As Exception
				e.HasMorePages = False
				cn = 0
				co = 0
				Exit Sub
			End Try

			Dim byZeile_Disziplinen As Integer = 0 'Zählvariable für die Disziplinen
			Dim flag_Erwerber_drucken As Boolean = False

			'hier die if Abfrage zum ausfiltern
			'D.h. hier steht die ganze Logik drin. Ich habe angefangen, drucken die Disziplinen, unabhängig ob der ER zugemeldet ist oder nicht. Es wird aber nur ausgedruckt, wenn > eine Wertung zu sehen ist oder > wenn in der Erw_Detail-Form der Schalter bei chk "nur zugemeldete anzeigen" entfällt
			If flag_Sportivationstag = True And Erwerber(i).Gruppe1 = "DSA" Then flag_Erwerber_drucken = True
			' On a Sportivationstag only participants whose Gruppe1 is "DSA" are printed;
			' otherwise every participant passes this filter.
			If flag_Sportivationstag = False Then flag_Erwerber_drucken = True

			' Participants with a non-zero byGesperrt are skipped completely and take no space on
			' the page.
			If flag_Erwerber_drucken = True And Erwerber(i).byGesperrt = 0 Then 'Erwerber auf disqualifiziert prüfen

				Start.ClassDSA.Wertedatei_zum_DS_setzen(i)

				Start.PX = iKopfPos
				' Exit For leaves cn on this row, which has not been drawn yet. The next page's
				' call therefore starts with it.
				If Start.PY > 180 Then Exit For ' PY > 180 = Es ist eine Zeilengrenze erreicht, keinen neuen Erwerber beschreiben, Seite fertig drucken und extra Seite starten und drucken

				' The letter heading is drawn only when the first letter of the surname changes.
				' The last letter is a form field, so a letter group that runs onto a new page
				' gets no heading again.
				If strLetzterAnfangsbuchstabeErwerber <> UCase(Erwerber(i).Nachname.Substring(0, 1)) Then ' Prüfen ob der nächste Erw mit neuem Buchst beginnt
					strLetzterAnfangsbuchstabeErwerber = UCase(Erwerber(i).Nachname.Substring(0, 1))
					e.Graphics.DrawString(strLetzterAnfangsbuchstabeErwerber, Start.pr.Font10B, Start.pr.FColor, Start.PX - 5, Start.PY + 2)
				End If

				With e.Graphics ' Schalter

					' The symbol and the current Start.strBehKl are drawn only for participants
					' with a non-zero byBehindert.
					If Erwerber(i).byBehindert > 0 Then
						.DrawImage(frm_Status.ImageList1.Images.Item(0), 9, Start.PY + 6) 'Behindertensymbol
						e.Graphics.DrawString(Start.strBehKl, Start.pr.Font8B, Start.pr.FColor, 9, Start.PY + 11)
					End If

					If Len(Erwerber(i).Nachname) > byString_umbruchlänge Then
						.DrawString(Erwerber(i).Nachname, Start.pr.Font6, Start.pr.FColor, Start.PX, Start.PY + 2)
					Else
						.DrawString(Erwerber(i).Nachname, Start.pr.Font8, Start.pr.FColor, Start.PX, Start.PY + 2)
					End If

					.DrawString(Erwerber(i).Vorname, Start.pr.Font8, Start.pr.FColor, Start.PX, Start.PY + 5)
					.DrawString(Erwerber(i).dtGeburt.ToString("d") + " /" & Erwerber(i).intAlter, Start.pr.Font8, Start.pr.FColor, Start.PX, Start.PY + 8)
					.DrawString(Erwerber(i).AK, Start.pr.Font8, Start.pr.FColor, Start.PX, Start.PY + 11)

					' Age 18 and above shows the adult DSA count, and age 17 and below shows the
					' youth count.
					If Erwerber(i).intAlter > 17 Then
						s = Erwerber(i).byDSAsErw
					Else
						s = Erwerber(i).byDSAsJug
					End If

					.DrawString("DSA´s: " + s, Start.pr.Font8, Start.pr.FColor, Start.PX + 18, Start.PY + 11)

					s = "SN bis: " + Erwerber(i).intSchwimmnachweis_bis.ToString
					' A value of 0 means no swimming proof, so the year is replaced by "SN fehlt".
					If Erwerber(i).intSchwimmnachweis_bis = 0 Then s = "SN fehlt"
					.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX + 35, Start.PY + 2)

					If Len(Erwerber(i).Sparte) > byString_umbruchlänge Then
						.DrawString(Erwerber(i).Sparte, Start.pr.Font6, Start.pr.FColor, Start.PX + 35, Start.PY + 5)
					Else
						.DrawString(Erwerber(i).Sparte, Start.pr.Font8, Start.pr.FColor, Start.PX + 35, Start.PY + 5)
					End If

					If Len(Erwerber(i).Gruppe1) > byString_umbruchlänge Then
						.DrawString(Erwerber(i).Gruppe1, Start.pr.Font6, Start.pr.FColor, Start.PX + 35, Start.PY + 8)
					Else
						.DrawString(Erwerber(i).Gruppe1, Start.pr.Font8, Start.pr.FColor, Start.PX + 35, Start.PY + 8)
					End If

					If Len(Erwerber(i).Gruppe2) > byString_umbruchlänge Then
						.DrawString(Erwerber(i).Gruppe2, Start.pr.Font6, Start.pr.FColor, Start.PX + 35, Start.PY + 11)
					Else
						.DrawString(Erwerber(i).Gruppe2, Start.pr.Font8, Start.pr.FColor, Start.PX + 35, Start.PY + 11)
					End If

					Dim iAlterErwerber As Integer = 0
					' Age is taken from the year difference only, so the birthday within the year
					' does not matter. The age class byAK then chooses the column of the condition
					' tables.
					iAlterErwerber = Start.DSA.akt_Jahr - Erwerber(i).dtGeburt.Year
					Dim byAK As Byte = Start.ClassDSA.ByAK_feststellen(iAlterErwerber)

					' The four discipline columns start at 95, 150, 205 and 260 mm, because PX
					' begins at 15 + 80 and grows by 55 per column.
					Start.PX = iKopfPos + 80
					Dim PYDisziplin As Single = Start.PY + 1

					' For each column, an achieved discipline can be printed first. Only when none
					' is printed does the column list every possible discipline with its three
					' conditions.
					For bySpalte As Byte = 1 To 4
						Dim flagWurdeSchonProtokolliert As Boolean = False
						Dim y_auto As Single = PYDisziplin

						Dim iZähler As Integer = 0 'wird hochgezählt, oben Anzahl Disziplinen ermittelt

						If chk_Mögliche_Disziplinen_mit_Urkunden.Checked = True Then
							' When byUrkunde is 3, a column shows its discipline for any level
							' from 1 to 3. For every other byUrkunde value, the else branch shows
							' it only at level 3.
							If Erwerber(i).byUrkunde = 3 Then 'nur die Disziplinen auflisten, die schon gemacht wurden
								Select Case bySpalte
									Case Is = 1
										If Sportwerte(i).byStufe1 > 0 And Sportwerte(i).byStufe1 < 4 Then
											' The level abbreviation is placed 5 mm left of the
											' column, in front of the discipline name.
											.DrawString(strUrkAbk(Sportwerte(i).byStufe1), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin1
											' Names containing "Turnen" are cut to 12 characters;
											' a shorter name stays as it is.
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert1, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											' Setting the flag skips the list of possible
											' disciplines for this column. y_auto and iZähler are
											' not advanced, so the column adds no lines to the
											' block height.
											flagWurdeSchonProtokolliert = True
										End If
									Case Is = 2
										If Sportwerte(i).byStufe2 > 0 And Sportwerte(i).byStufe2 < 4 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe2), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin2
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert2, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
									Case Is = 3
										If Sportwerte(i).byStufe3 > 0 And Sportwerte(i).byStufe3 < 4 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe3), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin3
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert3, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
									Case Is = 4
										If Sportwerte(i).byStufe4 > 0 And Sportwerte(i).byStufe4 < 4 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe4), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin4
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert4, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
								End Select
							Else
								'ab hier worden alles Disziplinen aufgelistet unabhängig, ob gemacht oder noch nicht
								Select Case bySpalte
									' In this branch only level 3 counts as achieved. Lower levels
									' fall through to the full list of possible disciplines.
									Case Is = 1
										If Sportwerte(i).byStufe1 = 3 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe1), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin1
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert1, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
									Case Is = 2
										If Sportwerte(i).byStufe2 = 3 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe2), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin2
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert2, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
									Case Is = 3
										If Sportwerte(i).byStufe3 = 3 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe3), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin3
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert3, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
									Case Is = 4
										If Sportwerte(i).byStufe4 = 3 Then
											.DrawString(strUrkAbk(Sportwerte(i).byStufe4), Start.pr.Font8, Start.pr.FColor, Start.PX - 5, y_auto + 2)
											s = Sportwerte(i).Disziplin4
											If s.Contains("Turnen") Then s = s.Substring(0, Math.Min(12, s.Length))
											If Len(s) > byString_umbruchlänge Then
												.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX, y_auto + 2)
											Else
												.DrawString(s, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 2)
											End If
											.DrawString(Sportwerte(i).Wert4, Start.pr.Font8, Start.pr.FColor, Start.PX, y_auto + 5)
											flagWurdeSchonProtokolliert = True
										End If
								End Select
							End If
						End If

						' This list is printed when the checkbox is off, or when no achieved
						' discipline was drawn for this column.
						If flagWurdeSchonProtokolliert = False Then
							' The index runs from 0 to maxDisziplinen inclusive, over the
							' discipline table for the participant's byGeschlecht.
							For byZaehler = 0 To maxDisziplinen(Erwerber(i).byGeschlecht)
								' A discipline is listed only if it belongs to this column, is not
								' "durch Verband", and its bronze condition for this age class is
								' not "X".
								If byGruppe(Erwerber(i).byGeschlecht, byZaehler) = bySpalte And _
										strSportDisziplin(Erwerber(i).byGeschlecht, byZaehler) <> "durch Verband" AndAlso _
										UCase(strBedingungBronze(Erwerber(i).byGeschlecht, byZaehler, byAK)) <> "X" Then
									s = ""

									' s is built as "bronze / silver / gold", with each value
									' converted by FuncWertenach_Prüfkarte_wandeln.
									s += Start.ClassDSA.FuncWertenach_Prüfkarte_wandeln(strBedingungBronze(Erwerber(i).byGeschlecht, byZaehler, byAK)) + " / " 'Bis 22.01.2011 war die Version, der Kader-E1 war selbständig und nicht mit den DSA-Dateien zusammengefasst --> FUNKTION2 aufgelöst in ClassDSA
									s += Start.ClassDSA.FuncWertenach_Prüfkarte_wandeln(strBedingungSilber(Erwerber(i).byGeschlecht, byZaehler, byAK)) + " / " 'Bis 22.01.2011 war die Version, der Kader-E1 war selbständig und nicht mit den DSA-Dateien zusammengefasst --> FUNKTION2 aufgelöst in ClassDSA
									s += Start.ClassDSA.FuncWertenach_Prüfkarte_wandeln(strBedingungGold(Erwerber(i).byGeschlecht, byZaehler, byAK)) 'Bis 22.01.2011 war die Version, der Kader-E1 war selbständig und nicht mit den DSA-Dateien zusammengefasst --> FUNKTION2 aufgelöst in ClassDSA

									If strSportDisziplin(Erwerber(i).byGeschlecht, byZaehler).Contains("Turnen") Then
										' Drops the first 14 characters of a "Turnen" name;
										' a shorter name leaves an empty string.
										Start.pr.Right(Mid(strSportDisziplin(Erwerber(i).byGeschlecht, byZaehler), 15), Start.PX, y_auto, Start.pr.Font6, e)  ' alle diese Zeilen bis jetzt rausgefunden, wo "Im Kompetenzzentrum Mainz" drin steht
										' "Turnen" entries get no achieved-level marker; only the
										' else branch looks one up.
										.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX + 2, y_auto)
									Else
										Start.pr.Right(strSportDisziplin(Erwerber(i).byGeschlecht, byZaehler), Start.PX, y_auto, Start.pr.Font6, e)

										.DrawString(s, Start.pr.Font6, Start.pr.FColor, Start.PX + 2, y_auto)
										' Every row of DaGr_alleDisziplinen is checked. A row with
										' this participant's index in yDS, a non-empty yStufe and
										' this discipline name draws the first character of yStufe
										' in bold at the column edge.
										For Zeile1 = 0 To frm_Dateneingabe.DaGr_alleDisziplinen.Rows.Count - 1
											Dim iDS As Integer = CInt(frm_Dateneingabe.DaGr_alleDisziplinen("yDS", Zeile1).Value)
											If CInt(frm_Dateneingabe.DaGr_alleDisziplinen("yDS", Zeile1).Value) = i Then
												Dim strDS As String = frm_Dateneingabe.DaGr_alleDisziplinen("yStufe", Zeile1).Value.ToString
												If strDS <> "" Then 'DS aufzeichnen und protokollieren
													If frm_Dateneingabe.DaGr_alleDisziplinen("yDisziplin", Zeile1).Value.ToString = strSportDisziplin(Erwerber(i).byGeschlecht, byZaehler) Then .DrawString(strDS.Substring(0, 1), Start.pr.Font6B, Start.pr.FColor, Start.PX, y_auto)
												End If
											End If
										Next Zeile1
									End If
									' Each listed discipline takes one 2 mm line.
									y_auto = y_auto + 2
									iZähler += 1
									' byZeile_Disziplinen keeps the largest line count of the four
									' columns, so the tallest column sets the block height.
									If byZeile_Disziplinen <= iZähler Then byZeile_Disziplinen = iZähler

								End If
							Next byZaehler
						End If
						' Moves to the next column, 55 mm to the right.
						Start.PX += 55
					Next bySpalte

					' Up to 7 lines the block is 15 mm high; above that it grows by 2 mm per extra
					' line plus 3 mm. For example, 10 lines give 15 + 6 + 3 = 24 mm.
					If byZeile_Disziplinen > 7 Then 'Die PY wird um die höchste Tabelle erweitert
						Start.PY += 15 + (byZeile_Disziplinen - 7) * 2 + 3
					Else
						Start.PY += 15
					End If

					If chk_Mögliche_Disziplinen_mit_Urkunden.Checked = True Then
						If Erwerber(i).byUrkunde > 0 And Erwerber(i).byUrkunde < 4 Then ' 0 and 99 no Urkunde
							' The certificate text goes at 126 mm, with the separator 4 mm below
							' it. PY is then advanced so the next participant starts below the
							' separator.
							.DrawString("Urkunde: " + strUrkunde(Erwerber(i).byUrkunde), Start.pr.Font9B, Start.pr.FColor, 126, Start.PY)
							Start.pr.LineH(10, Start.PY + 4, 276, e)
							Start.PY += 4
						Else
							Start.pr.LineH(10, Start.PY, 276, e)
						End If
					Else
						Start.pr.LineH(10, Start.PY, 276, e)
					End If

				End With
			End If
		Next cn
		' Reached when the loop stops at the 180 mm limit. Another page is requested, and it
		' resumes at the row cn still holds.
		e.HasMorePages = True
	End Sub

#End Region

#Region "Liste gemachte Disziplinen"

	Private Sub btn_alle_gemachten_Disziplinen_Click(sender As Object, e As System.EventArgs) Handles btn_alle_gemachten_Disziplinen.Click
		' The disciplines grid is filled only when DaGr_beste_Disziplinen has no rows; otherwise
		' the rows already present are printed.
		If frm_Dateneingabe.DaGr_beste_Disziplinen.RowCount = 0 Then frm_Dateneingabe.DaGr_Disziplinen_füllen()
		Reset_Schalter_Listenauswahl()
		DruckHandler_löschen()
		AddHandler Start.PD.PrintPage, AddressOf Druck_alle_gemachten_Disziplinen
		Druck_auslösen("alle gemachten besten Disziplinen", 0)
	End Sub

#End Region

#Region "Riege als Textbox"

	''' <summary>
	''' Selecting the whole text when the box gets focus lets a new entry replace the old one.
	''' </summary>
	Private Sub tb_BJS_Riege_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Riege.Enter
		With tb_Riege
			.BackColor = Color.Yellow
			.SelectAll()
		End With
	End Sub

	Private Sub tb_BJS_Riege_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_Riege.KeyPress
		' The typed key is replaced by what FuncCheckEingabeKey returns for the "alleZahlen" mode.
		e.KeyChar = Start.ClassProgs.FuncCheckEingabeKey(e.KeyChar, "alleZahlen")
	End Sub

#End Region

End Class
