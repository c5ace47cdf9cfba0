' Prints the group test card for participants with a disability onto one or more pages, either
' over a scanned form image or as data only onto a pre-printed original. The print-page handler is
' called once per page. Static counters carry the page number, the grid row to resume at and the
' running row number from one call to the next. Each call draws the header and then the qualifying
' grid rows until the page is full. Once the row index reaches the grid's row count, it optionally
' marks the printed records, ends the job and resets all statics.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class ClsDSA


#Region "Drucken Gruppenprüfliste"
	''' <summary>
	''' Druckt die Prüfkarte neu 2015-2016 Gruppe
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Public Sub Prüfkarte_Gruppe_2018_Beh_drucken(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		' Statics survive between PrintPage calls of one job: the page counter and the grid row to
		' resume from (intDZ) are reset only in the closing block.
		Static intSeitenzähler As Integer
		Static intDZ As Integer
		Dim flag_PK_drucken As Boolean
		Dim ZähEW As Integer

		' Both form images for the selected year are passed to the check before any page is drawn,
		' because which of the two is loaded depends on the page counter.
		If DSA.akt_Jahr >= 2019 Then
			Call ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2019_Beh.jpg")
			Call ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2019_Beh_S2.jpg")
		Else
			Call ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2018_Beh.jpg")
			Call ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gruppenprüfkarte2018_Beh_S2.jpg")
		End If
		' Static initializers run once, so the running row number and the header flag persist
		' across pages and are set back explicitly in the closing block.
		Static fntZählnr As Integer = 1
		Static flag_AnzeigeleisteGedruckt As Boolean = False

		Dim myPen_schwarz As New Pen(Color.Black, 1)
		Dim rec As Rectangle
		Dim imgPrüfkarte As Image = Nothing
		Dim imgUnterschrift As Image = Nothing

		Dim x As Integer
		Dim y As String = ""
		Dim strAdresse As String
		Dim p2 As Boolean					'Kennzeichnet, welche druckbaren Felder belegt sind

		' Offsets are in millimetres because PageUnit is switched to Millimeter below; every field
		' position is added to them.
		Dim x_Korr As Single = 9		   'Startposition für X
		Dim y_Korr As Single = 14	  'Startposition Y
		Dim x_Prüfer As Single = 0							   'Zähler für Y
		Dim x_lfd As Single = 0							   'Lfd. Zähler für Y

		Dim x1, x2, x3, x4, x5, x6, x7, x8 As Single

		Dim intZeile As Single

		'Integer für Schleifendurchlauf
		Dim i As Integer
		Dim byOrgForm As Byte

		' The 2019 form sits one millimetre further left, so its start position is 8 instead of 9.
		If DSA.akt_Jahr >= 2019 Then x_Korr = 8


		intSeitenzähler += 1
		With e.Graphics
			.PageUnit = GraphicsUnit.Millimeter


			' Without the original form, the scanned form image is drawn as background: page 1
			' uses the first-page image and every later page the S2 image. The 2019 images are 217
			' mm high, the older ones 210 mm.
			If flag_PK_auf_Original = False Then
				'- Formular selbst drucken
				If intSeitenzähler = 1 Then
					If DSA.akt_Jahr >= 2019 Then
						imgPrüfkarte = Image.FromFile(ProgVariablen.Pfadformulare & "Gruppenprüfkarte2019_Beh.jpg")
						rec = New Rectangle(-5, -2, 296, 217)
					Else
						imgPrüfkarte = Image.FromFile(ProgVariablen.Pfadformulare & "Gruppenprüfkarte2018_Beh.jpg")
						rec = New Rectangle(-5, -2, 296, 210)
					End If
				Else
					If DSA.akt_Jahr >= 2019 Then
						imgPrüfkarte = Image.FromFile(ProgVariablen.Pfadformulare & "Gruppenprüfkarte2019_Beh_S2.jpg")
						rec = New Rectangle(-5, -1, 296, 217)
					Else
						imgPrüfkarte = Image.FromFile(ProgVariablen.Pfadformulare & "Gruppenprüfkarte2018_Beh_S2.jpg")
						rec = New Rectangle(-5, -1, 296, 210)
					End If
				End If
				.DrawImage(imgPrüfkarte, rec)	   'Formular drucken
				' The image is disposed right after drawing, which releases the loaded file before
				' the next page loads it again.
				imgPrüfkarte.Dispose()

				If intSeitenzähler > 1 Then
					'Weißer Balken, der die Musikförderung abdeckt
					y_Korr += 1
					' The white bar is drawn after the form image so it paints over it; y_Korr has
					' just been raised by 1 for follow-up pages.
					.FillRectangle(Brushes.White, x_Korr - 3, y_Korr + 86, 3, 92)
				End If


			Else
				'- Formular vom Original drucken
				x_Korr = x_Korr + PX_KorrekturQuer
				' On the original card only data is printed, shifted by the user's correction
				' values; the vertical correction enters with an inverted sign. The header flag is
				' cleared so the examiner header is printed on every page.
				y_Korr = y_Korr + (PY_KorrekturQuer) * -1

				flag_AnzeigeleisteGedruckt = False
			End If

			Call DemoDruck(e, True, False)

			'Schwimmnachweis auf Jahr stempeln
			.DrawString(CStr(DSA.akt_Jahr).Substring(2, 1) & "     " & CStr(DSA.akt_Jahr).Substring(3, 1), pr.Font10B, pr.FColor, x_Korr + 49, y_Korr + 14)


			'Org/Form drucken
			x_Prüfer = 131
			' The X position for the organisation form has three sources: customer data, the
			' matching Erwerber record in the LSV version, or the matching PLUS_Sparten entry. If
			' no case matches, it stays at 131.
			If flag_PlusVersion = False Then
				If DSA.flag_BLSV_Obmann = False Then
					byOrgForm = Kundendaten.byOrgForm
					Select Case byOrgForm
						Case 0		 'LSV

							x_Prüfer = 93
						Case 1		 'LSB

							x_Prüfer = 107
						Case 2		 'VDS

							x_Prüfer = 146
					End Select

					.DrawString(Kundendaten.Organisation, pr.Font9, pr.FColor, x_Korr + 165, y_Korr - 1)						 'LSV
					.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort, pr.Font9, pr.FColor, x_Korr + 165, y_Korr + 5)		'LSB
				Else
					'LSV-VERSION
					For i = 0 To DSA.maxDimDaten
						' Only the first record whose Sparte equals the filter is used, then the
						' loop ends.
						If Erwerber(i).Sparte = strSuchbegriff_Filter Then
							Select Case Erwerber(i).Gruppe2
								Case "0"
									x_Prüfer = 93
								Case "1"
									x_Prüfer = 107
								Case "2"
									x_Prüfer = 146
							End Select
							.DrawString(Erwerber(i).Sparte, pr.Font9, pr.FColor, x_Korr + 164, y_Korr - 1)					'LSV
							.DrawString(Erwerber(i).Gruppe1, pr.Font9, pr.FColor, x_Korr + 164, y_Korr + 5)				 'LSB
							Exit For
						End If
					Next
				End If
			Else
				'PLUS_VERSION
				For i = 0 To DSA.maxSparten
					If strSuchbegriff_Filter = strSparten(i) Then
						' The empty check guards Substring(0, 1), which would throw on an empty
						' string; only the first letter A, B or C selects the position.
						If PLUS_Sparten(i).strOrgForm <> "" Then
							Select Case PLUS_Sparten(i).strOrgForm.Substring(0, 1)
								Case "A"
									x_Prüfer = 93
								Case "B"
									x_Prüfer = 107
								Case "C"
									x_Prüfer = 146
							End Select
						End If

						If PLUS_Sparten(i).OrgDOSB_ID > 0 Then
							.DrawString(strSparten(i) & "    ID-DOSB: " & PLUS_Sparten(i).OrgDOSB_ID, pr.Font8, pr.FColor, x_Korr + 164, y_Korr - 1)		 'Name Organisation (VV, LSV, LSB)
						Else
							.DrawString(strSparten(i), pr.Font8, pr.FColor, x_Korr + 164, y_Korr - 1)		 'Name Organisation (VV, LSV, LSB)
						End If

						.DrawString(PLUS_Sparten(i).OrgAdresse, pr.Font9, pr.FColor, x_Korr + 165, y_Korr + 5)		'Adresse
						Exit For
					End If
				Next
			End If

			' Column x positions for the row fields. For example, with x_Korr 8 (2019), the first
			' discipline column x4 lies at 109 mm and the swim date column x8 at 223 mm.
			x1 = x_Korr
			x2 = x_Korr + 65
			x3 = x_Korr + 71
			x4 = x_Korr + 101
			x5 = x_Korr + 130
			x6 = x_Korr + 158
			x7 = x_Korr + 187
			x8 = x_Korr + 215

			' The organisation-form cross goes at x_Korr plus the chosen offset. For example,
			' byOrgForm 1 in 2019 gives 8 + 107 = 115 mm.
			.DrawString("X", pr.Font12B, pr.FColor, x_Korr + x_Prüfer, y_Korr - 1)
			' Moves y_Korr down to the first participant row. For example, page 1 in 2019 gives 14
			' + 85 = 99 mm; follow-up pages on the own form start at 15 + 85 = 100 mm.
			If DSA.akt_Jahr >= 2019 Then
				y_Korr += 85
			Else
				y_Korr += 86
			End If
			x_lfd = 0

			With My.Forms.frm_Ausdrucke.DaGr_Namen
				intZeile = .RowCount()
			End With

			Call DemoDruck(e, False, False)

			.DrawString("gedruckt mit DSA-Pelvarel Programm Version " & strVersion, pr.Font7, pr.FColor, 6, 190)
			'Seitenzähler
			.DrawString("Seite " & intSeitenzähler.ToString, pr.Font10, pr.FColor, x_Korr + 230, y_Korr - 95)
			' The loop resumes at the static intDZ and runs one past the last row index. That
			' extra step, intDZ = RowCount, is the only way the job ends. With an empty grid it is
			' taken at once on page 1.
			For intDZ = intDZ To My.Forms.frm_Ausdrucke.DaGr_Namen.RowCount
				'Schleife, die für das Weiterspringen in den ersten Dimensionen sorgt
				y = ""

				If intDZ = My.Forms.frm_Ausdrucke.DaGr_Namen.RowCount Then
					' Records are marked as printed only if this check returns True. Every grid
					' row is then tested again with the same criteria as for printing, and
					' qualifying ones get today's date plus an order entry.
					If ClassProgs.FuncDokument_gedruckt("Gruppenprüfkarte") Then

						flag_PK_drucken = True
						For i = 0 To My.Forms.frm_Ausdrucke.DaGr_Namen.RowCount - 1
							' Column 0 of the name grid holds the index into Erwerber,
							' Bestellungen and Sportwerte; DS is shared with the rest of the
							' class.
							DS = My.Forms.frm_Ausdrucke.DaGr_Namen.Item(0, i).Value
							If flag_PK_für_alle = True Then
								With Erwerber(DS)
									If .byBehindert > 0 And .byGesperrt = 0 And .byUrkunde > 0 And .dtUrkundegedruckt = Nothing And .dtUrkundendatei_geschrieben = Nothing Then
										.dtPrüfkartegedruckt = Date.Today.ToString("d")				   'Prüfkartengedruckt-Kennzeichen setzen
										Bestellungen(DS).dtBestelltam = Date.Today.ToString("d")
										Bestellungen(DS).Bestellt = True
									End If
								End With
							Else
								If Erwerber(DS).byBehindert > 0 And Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 And Erwerber(DS).flag_verbessern = False And Erwerber(DS).bySchwimmnachweisOK = 1 And Erwerber(DS).dtUrkundegedruckt = Nothing And Erwerber(DS).dtPrüfkartegedruckt = Nothing And Erwerber(DS).dtUrkundendatei_geschrieben = Nothing And Erwerber(DS).flag_Datenweitergabesperre = False Then
									Erwerber(DS).dtPrüfkartegedruckt = Date.Today.ToString("d")				  'Prüfkartengedruckt-Kennzeichen setzen
									Bestellungen(DS).dtBestelltam = Date.Today.ToString("d")
									Bestellungen(DS).Bestellt = True
								End If
							End If
						Next
					End If


					' The signature area for the chair goes on the last page here; on other pages
					' the block after the loop draws it. In both places only the first examiner
					' with flag_BLSV is used.
					For i = 0 To DSA.maxPrüfer
						If Prüfer(i).flag_BLSV = True Then
							'Unterschriftsfeld für Vorsitz
							If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
								imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")		 'Originaldruck
								.DrawImage(imgUnterschrift, x_Korr + 180, 172, 42, 11)
								imgUnterschrift.Dispose()
							End If
							'neu in 2019
							Call pr.Center(Kundendaten.Organisation, x_Korr + 203, 168, pr.Font10, e)
							.DrawString(DateTime.Now.ToShortDateString, pr.Font10, pr.FColor, x_Korr + 235, 179)			  'Datum

							Exit For
						End If
					Next


					' Clearing the statics makes the next print job start again at row 0 and page
					' 1.
					e.HasMorePages = False
					intDZ = 0
					intSeitenzähler = 0


					flag_AnzeigeleisteGedruckt = False
					fntZählnr = 1

					' The status form's grid is refilled only when records were actually marked.
					If flag_PK_drucken = True Then
						'Grid erwerber wieder anzeigen
						My.Forms.frm_Status.GridErwerber_füllen()
						My.Forms.frm_Status.GridErwerber_Reset()
					End If


					Exit Sub
				End If

				DS = My.Forms.frm_Ausdrucke.DaGr_Namen.Item(0, intDZ).Value
				p2 = False
				With Erwerber(DS)
					If flag_PK_für_alle = True Then
						' In print-for-all mode the printed date is set while the row is drawn,
						' independently of the later confirmation. The other mode is stricter:
						' level 1 to 3, swim proof OK, not flagged for improvement, not already
						' printed, no data-sharing block.
						If .byBehindert > 0 And .byGesperrt = 0 And .byUrkunde > 0 And .dtUrkundegedruckt = Nothing And .dtUrkundendatei_geschrieben = Nothing Then
							.dtPrüfkartegedruckt = Date.Today.ToString("d")				   'Prüfkartengedruckt-Kennzeichen setzen
							p2 = True
						End If
					Else
						If .byBehindert > 0 And (.byUrkunde >= 1 And .byUrkunde <= 3) And .flag_verbessern = False And .bySchwimmnachweisOK = 1 And .dtUrkundegedruckt = Nothing And .dtPrüfkartegedruckt = Nothing And .dtUrkundendatei_geschrieben = Nothing And .flag_Datenweitergabesperre = False Then
							p2 = True
						End If
					End If
				End With

				If p2 = True Then

					' ZähEW is local, so it counts qualifying rows on the current page only and
					' starts again at 0 on each call.
					ZähEW += 1


					' The examiner header is printed for the first row on a page unless the flag
					' says it was already printed. On the own form the flag is set on page 1, so
					' later pages skip the header.
					If ZähEW = 1 And flag_AnzeigeleisteGedruckt = False Then
						'Prüferkopfdaten
						x_Prüfer = 166 + (PY_KorrekturQuer) * (-1)

						For x = 0 To DSA.maxPrüfer
							If byPrüferDS = x Then
								.DrawString(Prüfer(x).Name, pr.Font10, pr.FColor, x_Korr + 1, x_Prüfer)					'Name Prüfer
								.DrawString(Prüfer(x).Lizenz, pr.Font10, pr.FColor, x_Korr + 75, x_Prüfer)				 'Pr-Nr
								.DrawString(Prüfer(x).Telefon, pr.Font10, pr.FColor, x_Korr + 126, x_Prüfer)			   'Telefonnummer
								.DrawString(Prüfer(x).EMail, pr.Font9, pr.FColor, x_Korr + 126, x_Prüfer + 12)

								'Unterschrift
								If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(x).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
									imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(x).Kürzel & ".tif")		 'Originaldruck
									.DrawImage(imgUnterschrift, x_Korr + 15, x_Prüfer + 7, 41, 10)
									imgUnterschrift.Dispose()
								End If
								Exit For
							End If
						Next
						' Substring(0, 10) keeps only the date part of the current time string.
						.DrawString(Kundendaten.PLZ & " " & Kundendaten.Ort & ", den " & DateTime.Now.ToString.Substring(0, 10), pr.Font9, pr.FColor, x_Korr + 65, x_Prüfer + 12)
					End If


					If intSeitenzähler = 1 Then
						' The check happens after ZähEW is raised but before drawing, so page 1
						' holds 10 rows. Exit For leaves intDZ on the unprinted row, and the next
						' page starts with it. For example, 30 rows on the own form print as 10,
						' 16 and 4 rows.
						If ZähEW = 11 Then
							Exit For   'Wenn bereits 11 auf Seite 1 ausgedruckt, beenden
						End If

						If flag_PK_auf_Original = False Then
							'GEÄNDERT 2017-09-01
							flag_AnzeigeleisteGedruckt = True
						End If
					Else
						' Follow-up pages hold 16 rows on the own form and 10 on the original.
						If (ZähEW = 17 And flag_PK_auf_Original = False) OrElse (ZähEW = 11 And flag_PK_auf_Original = True) Then
							Exit For   'Wenn bereits 17 auf Seiten 2 ausgedruckt, beenden
						End If
					End If


					If DSA.flag_Anhang_Prüfer_Gruppenprüfliste_drucken = True Then
						' The indices collected here are the rows that actually appear on the
						' card, for the later annex export.
						mylistDS_Gruppenprüfliste.Add(DS)			'Alle ausgedrckten DS der Gruppenprüfkarte merken, um später in die Anlage zucausliste zu exportieren.
						Debug.Print(DS)
					End If

					.DrawString(UCase(Erwerber(DS).Nachname) & ", " & UCase(Erwerber(DS).Vorname), pr.Font8B, pr.FColor, x1 + 2, y_Korr + x_lfd)
					If flag_PK_auf_Original = False And intSeitenzähler > 1 Then
						' The running number continues across pages and is printed only on
						' follow-up pages of the own form.
						.DrawString(fntZählnr.ToString, pr.Font7B, pr.FColor, x_Korr - 3, y_Korr + x_lfd)
					End If

					strAdresse = "M"
					' Gender code 0 prints W; any other value prints M.
					If Erwerber(DS).byGeschlecht = 0 Then strAdresse = "W"

					.DrawString(strAdresse, pr.Font10, pr.FColor, x2, y_Korr - 1 + x_lfd)						'Geschlecht
					.DrawString(Erwerber(DS).dtGeburt.ToString.Substring(0, 10), pr.Font8, pr.FColor, x3, y_Korr + x_lfd)		'Geburtstag
					'rechtsbündig des Alter
					Call pr.Right(Erwerber(DS).intAlter.ToString, x3 + 21, y_Korr - 1 + x_lfd, pr.Font10, e)
					'Allgemeiner Kopfdruck
					.DrawString(strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font10, pr.FColor, x3 + 21, y_Korr - 1 + x_lfd)			'Behindertenklasse

					'Sportwerte
					If Sportwerte(DS).byStufe1 > 0 Then
						y = "A"
						'Wenn ein Punktewert größer als 0 ist, dann wird die Ordnungsleiste gedruckt
						'x1 bis x8 definieren die x-Koordinaten für die Felder
						Select Case Sportwerte(DS).Disziplin1
							' The run distances set code 1 or 2 first; the If chain below can
							' overwrite that. For example, "10000m Lauf" matches none of the later
							' checks and keeps 2, while any name containing SCHWIMMEN becomes 5.
							' "A" remains when nothing matches.
							Case "800m Lauf"
								y = "1"
							Case "1500m Lauf"
								y = "1"
							Case "3000m Lauf"
								y = "1"
							Case "10000m Lauf"
								y = "2"
						End Select
						'Schwimmen
						If UCase(Sportwerte(DS).Disziplin1).Contains("SCHWIMMEN") = True Then
							y = "5"
						ElseIf Sportwerte(DS).Disziplin1.Contains("Rollstuhlfahren") = True Then
							y = "1"
						ElseIf Sportwerte(DS).Disziplin1.Contains("Dauer") = True Then		'Kegeln
							y = "3"
						ElseIf Sportwerte(DS).Disziplin1.Contains("Walking") = True Then
							y = "4"
						ElseIf Sportwerte(DS).Disziplin1.Contains("fahren") = True And Sportwerte(DS).Disziplin1.Contains("Rollstuhlfahren") = False Then
							y = "6"
						ElseIf Sportwerte(DS).Disziplin1.Contains("Kegeln") = True Then
							y = "7"
						End If
						.DrawString(y, pr.Font9, pr.FColor, x4, y_Korr + x_lfd)
						'Sportwerte einfügen
						Call pr.Center(Sportwerte(DS).Wert1, x4 + 13, y_Korr + x_lfd, pr.Font7, e)
						.DrawString(Sportwerte(DS).byStufe1.ToString, pr.Font9, pr.FColor, x4 + 23.5, y_Korr + x_lfd)
					End If

					If Sportwerte(DS).byStufe2 > 0 Then
						y = "A"
						If Sportwerte(DS).Disziplin2.Contains("Schlag") = True Or Sportwerte(DS).Disziplin2.Contains("Wurf") = True Then
							y = "1"
						ElseIf Sportwerte(DS).Disziplin2.Contains("Medizin") = True Then
							y = "2"
						ElseIf Sportwerte(DS).Disziplin2.Contains("Kugel") = True Then
							y = "3"
							' A Kugel discipline containing "LR" is refined from 3 to 4.
							If Sportwerte(DS).Disziplin2.Contains("LR") = True Then
								y = "4"
							End If
						ElseIf Sportwerte(DS).Disziplin2.Contains("Stand") = True Then
							y = "5"
						ElseIf Sportwerte(DS).Disziplin2.Contains("Fußball") Then
							y = "6"
						ElseIf Sportwerte(DS).Disziplin2.Contains("Keule") Then
							y = "7"
						End If
						.DrawString(y, pr.Font10, pr.FColor, x5, y_Korr + x_lfd)
						'Sportwerte einfügen
						Call pr.Center(Sportwerte(DS).Wert2, x5 + 13, y_Korr + x_lfd, pr.Font8, e)
						.DrawString(Sportwerte(DS).byStufe2.ToString, pr.Font10, pr.FColor, x5 + 23, y_Korr + x_lfd)
					End If
					If Sportwerte(DS).byStufe3 > 0 Then
						y = "A"
						If Sportwerte(DS).Disziplin3.Contains("Lauf") = True Or Sportwerte(DS).Disziplin3.Contains("Rollstuhlfahren") Then
							y = "1"
						ElseIf Sportwerte(DS).Disziplin3.Contains("Schwimmen") Then
							y = "2"
						ElseIf Sportwerte(DS).Disziplin3.Contains("Handbike") Then
							y = "3"
						ElseIf Sportwerte(DS).Disziplin3.Contains("Gehen") Then
							y = "4"
						ElseIf Sportwerte(DS).Disziplin3.Contains("fahren") Then
							y = "3"
						End If
						.DrawString(y, pr.Font10, pr.FColor, x6, y_Korr + x_lfd)
						'Sportwerte einfügen
						Call pr.Center(Sportwerte(DS).Wert3, x6 + 13, y_Korr + x_lfd, pr.Font8, e)
						.DrawString(Sportwerte(DS).byStufe3.ToString, pr.Font10, pr.FColor, x6 + 23, y_Korr + x_lfd)
					End If
					If Sportwerte(DS).byStufe4 > 0 Then
						y = "A"
						If Sportwerte(DS).Disziplin4.Contains("Hoch") = True Then
							y = "1"
						ElseIf Sportwerte(DS).Disziplin4.Contains("Weitsprung") Then
							y = "2"
						ElseIf Sportwerte(DS).Disziplin4.Contains("Ziel") Then
							y = "3"
						ElseIf Sportwerte(DS).Disziplin4.Contains("gehen") Or Sportwerte(DS).Disziplin4.Contains("Rollstuhl") Then
							y = "4"
						ElseIf Sportwerte(DS).Disziplin4.Contains("Schleuder") Or Sportwerte(DS).Disziplin4.Contains("Drehwurf") Then
							y = "5"
						End If
						.DrawString(y, pr.Font10, pr.FColor, x7, y_Korr + x_lfd)
						'Sportwerte einfügen
						Call pr.Center(Sportwerte(DS).Wert4, x7 + 13, y_Korr + x_lfd, pr.Font8, e)
						.DrawString(Sportwerte(DS).byStufe4.ToString, pr.Font10, pr.FColor, x7 + 23, y_Korr + x_lfd)
					End If


					' Characters 8 and 9 of a date string in the dd.MM.yyyy form are the last two
					' year digits, so 03.05.2019 prints "19".
					.DrawString(Erwerber(DS).dtSchwimmnachweis_am.ToString.Substring(8, 2), pr.Font10, pr.FColor, x8, y_Korr + x_lfd)

					' The total is the sum of the four levels, right-aligned at x8 + 12.
					pr.Right((Sportwerte(DS).byStufe1 + Sportwerte(DS).byStufe2 + Sportwerte(DS).byStufe3 + Sportwerte(DS).byStufe4).ToString, x8 + 12, y_Korr + x_lfd, pr.Font10, e)

					Dim bytDSAj As Byte = Erwerber(DS).byDSAsJug
					' From age 18, the adult count replaces the youth count.
					If Erwerber(DS).intAlter > 17 Then
						bytDSAj = Erwerber(DS).byDSAsErw
					End If
					pr.Right(bytDSAj.ToString, x8 + 19, y_Korr + x_lfd, pr.Font10, e)

					'Punktrichter eintragen
					'20161-07-26
					With Bestellungen(DS)

						Dim bytBilogo As Byte
						bytBilogo = FuncAbzBiColor(DS)


						' Up to and including the threshold age an X is always printed; above it,
						' badge marks appear only when badge ordering is enabled.
						If Erwerber(DS).intAlter < Alter_ab_Abz_bearbeitbar + 1 Then
							'Wenn unter 12, JüngeEW, BiLogoerhalten
							e.Graphics.DrawString("X", pr.Font8, pr.FColor, x8 + 23, y_Korr + x_lfd)
						Else		 'Ab 12
							If DSA.flag_keine_Abzeichen_bestellen = False Then
								'Bilogo OB-Ausdruck/Bestellt
								If bytBilogo > 1 Then
									e.Graphics.DrawString("B" & bytBilogo.ToString, pr.Font8, pr.FColor, x8 + 29, y_Korr + x_lfd)	 'B1 oder B2 drucken
								End If


								'Abzeichen eingetragen
								If .AbzBronzeErw = True Or .AbzSilberErw = True Or .AbzGoldErw = True Then
									e.Graphics.DrawString("X", pr.Font8, pr.FColor, x8 + 23, y_Korr + x_lfd)
								End If
							End If
						End If

						' Only the last two digits of the year of the last certificate are
						' printed, for example 2017 gives "17".
						If Erwerber(DS).intLetzteUrkundeJahr > 0 Then e.Graphics.DrawString(Erwerber(DS).intLetzteUrkundeJahr.ToString.Substring(2, 2), pr.Font9, pr.FColor, x8 + 36.5, y_Korr + x_lfd)
					End With
					'Druck InternePK/DOSB-Nr auf Verband
					If Einstellungen.InternePK_auf_PK_drucken = True Then
						'NEU 2019 //generell, in Pk wird die intPK gedruckt -> früher DOSBID
						If Val(Erwerber(DS).PKintern) > 0 Then pr.Right(Erwerber(DS).PKintern, x8 + 58, y_Korr + x_lfd, pr.Font9, e)
					Else
						' Without the internal-card setting, the DOSB ID is shown in the same
						' right-aligned field, and only if it is positive.
						If Erwerber(DS).intID_DOSB > 0 Then pr.Right(Erwerber(DS).intID_DOSB.ToString, x8 + 58, y_Korr + x_lfd, pr.Font9, e)
					End If

					'Neu HighDefPk
					x_lfd = x_lfd + 5.7   '3 Heben die Abstände der Zeilen an
					fntZählnr += 1
				End If

			Next

			'Unterschriftsfeld für Vorsitz
			For i = 0 To DSA.maxPrüfer
				' Pages that do not end the job also get the chair signature area, drawn the same
				' way as in the closing block.
				If Prüfer(i).flag_BLSV = True Then
					'Unterschriftsfeld für Vorsitz
					If File.Exists(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif") = True And DSA.flag_Prüferunterschrift_nutzen = True Then
						imgUnterschrift = Image.FromFile(ProgVariablen.PfadDaten & "Prüfer_Unterschrift_" & Prüfer(i).Kürzel & ".tif")		 'Originaldruck
						.DrawImage(imgUnterschrift, x_Korr + 180, 172, 42, 11)
						imgUnterschrift.Dispose()
					End If
					Call pr.Center(Kundendaten.Organisation, x_Korr + 203, 168, pr.Font10, e)
					.DrawString(DateTime.Now.ToShortDateString, pr.Font10, pr.FColor, x_Korr + 235, 179)			  'Datum
					Exit For
				End If
			Next

		End With

		' The closing block exits the Sub, so reaching this line means the page filled up and
		' another PrintPage call must continue from intDZ.
		e.HasMorePages = True

	End Sub

#End Region


End Class
