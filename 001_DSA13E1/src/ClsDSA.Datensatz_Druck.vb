' Prints one page for the record selected by DS. The page starts with a header and the person's
' data from Erwerber(DS). In DSA mode it then shows the four group results with their examiners
' and a table of possible disciplines with the bronze, silver and gold conditions for the age
' class. In BJS mode it shows total points and the single disciplines instead. Druck_Datensatz
' relies on shared state (PX, PY, DS, strBehKl and the loaded value tables). When the next year is
' printed, it raises DSA.akt_Jahr and may reload the value tables, then lowers the year again and
' reloads for the current year.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports System.Management
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class ClsDSA

#Region "Drucken"
    ''' <summary>
    ''' PrintPage handler that lays the page out in millimetres using the shared cursor fields PX
    ''' and PY, which it overwrites with absolute values several times rather than only advancing
    ''' them.
    ''' </summary>
    Sub Druck_Datensatz(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim g As Graphics

        ' The header and the demo mark are drawn before PX and the millimetre page unit are set
        ' below, so every coordinate after that point, such as the 10 to 190 line span, is in
        ' millimetres.
        Drucken_Kopf(e, 0, 0, "", "")
        DemoDruck(e, False, False)

        PX = 15 : g = e.Graphics : g.PageUnit = GraphicsUnit.Millimeter

        Dim txt As String : txt = ""
        ' PY is not reset until further down, so these two marks are placed relative to whatever
        ' value PY holds when the handler starts.
        If Erwerber(DS).flag_Datenweitergabesperre Then e.Graphics.DrawString("Datenweitergabesperre", pr.Font10B, pr.FColor, PX - 5, PY - 5)
        If Erwerber(DS).flag_Fotosperre Then
            ' Image.FromFile throws if the picture file is absent. The Using block disposes the
            ' image after it is drawn into a 10 by 10 mm rectangle.
            Using bild As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                Dim rect As New Rectangle(CInt(PX + 77), CInt(PY - 12), 10, 10)
                e.Graphics.DrawImage(bild, rect)
            End Using
        End If

        ' All person lines are offsets from this base of 20: the name at 22, the birth date at 32
        ' and the closing line at 77.
        PY = 20 : pr.LineH(10, PY, 190, e) ' Linie oben
        g.DrawString(Erwerber(DS).Titel & " " & Erwerber(DS).Vorname & " " & Erwerber(DS).Nachname, pr.Font12B, pr.FColor, PX, PY + 2)     'Name fett

        g.DrawString("Datensatznummer: " & DS, pr.Font10, pr.FColor, PX + 114, PY - 5)
        g.DrawString("ID-DOSB: " & ClassDSA.Func_Sportler_ID_setzen(DS), pr.Font10, pr.FColor, PX + 129, PY + 1)
        g.DrawString("interne PK: " & Erwerber(DS).PKintern, pr.Font10, pr.FColor, PX + 127, PY + 5)

        pr.LineH(10, PY + 10, 190, e) ' Linie

        g.DrawString("GEBURTSDATUM: " & Erwerber(DS).dtGeburt & "      Alter: " & Erwerber(DS).intAlter & "         ALTERSKLASSE: " & Erwerber(DS).AK, pr.Font10, pr.FColor, PX, PY + 12)
        ' Wertetabellen und strBehKl zum Datensatz setzen (wie beim Aufruf in der Dateneingabe)
        Wertedatei_zum_DS_setzen(DS)
        ' Wertedatei_zum_DS_setzen runs first because it sets strBehKl for this record. For people
        ' without a disability, the Else branch clears strBehKl, so the later "byBehindert > 0 And
        ' strBehKl = Nothing" tests stay false for them.
        If Erwerber(DS).byBehindert > 0 Then
            e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), PX + 145, PY + 12)

            ' VB string comparison treats Nothing and an empty string as equal, so an empty class
            ' text also suppresses this line.
            If strBehKl <> Nothing Then
                g.DrawString(" - Klasse: " & strBehindertenklasse(Erwerber(DS).byBehindert), pr.Font10, pr.FColor, PX + 150, PY + 12)
            End If

        Else : strBehKl = ""
        End If
        If Erwerber(DS).flag_Gast = True Then g.DrawString("Gast", pr.Font10, pr.FColor, PX + 130, PY + 12)
        g.DrawString("SPARTE: " & Erwerber(DS).Sparte, pr.Font10, pr.FColor, PX, PY + 17)
        g.DrawString("GRUPPE 1: " & Erwerber(DS).Gruppe1, pr.Font10, pr.FColor, PX, PY + 22)
        g.DrawString("GRUPPE 2: " & Erwerber(DS).Gruppe2, pr.Font10, pr.FColor, PX, PY + 27)
        g.DrawString("WOHNORT: " & Erwerber(DS).Ort & ", " & Erwerber(DS).Weg & ", " & Erwerber(DS).Land, pr.Font10, pr.FColor, PX, PY + 32)
        g.DrawString("TELEFON: " & Erwerber(DS).Telefon & "                     E-Mail: " & Erwerber(DS).EMail, pr.Font10, pr.FColor, PX, PY + 37)
        g.DrawString("BEMERKUNG: " & Erwerber(DS).Bemerkung, pr.Font10, pr.FColor, PX, PY + 42)
        Dim intDSA As Integer
        ' Ages from 18 upward use the adult count and younger ages use the youth count. The
        ' printed number is the stored count plus one, so a stored 4 prints "5.".
        If Erwerber(DS).intAlter > 17 Then
            intDSA = Erwerber(DS).byDSAsErw
        Else
            intDSA = Erwerber(DS).byDSAsJug
        End If
        g.DrawString("DSA dieses Jahr:   " & intDSA + 1 & ".", pr.Font10, pr.FColor, PX, PY + 47)
        g.DrawString("Schwimmnachweis:  " & Erwerber(DS).dtSchwimmnachweis_am & " " & Erwerber(DS).Schwimmnachweis_Art & " - bis " & Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, PX + 40, PY + 47)
        g.DrawString("letzte Urkunde:  " & Erwerber(DS).intLetzteUrkundeJahr & "   " & Erwerber(DS).letzteUrkunde & "   Urk. Nr.: " & Erwerber(DS).letzteUrkNr, pr.Font10, pr.FColor, PX, PY + 52)

        pr.LineH(10, PY + 57, 190, e) ' Linie

        ' Resets PY to an absolute 39 so the certificate icon and its text sit at the right beside
        ' the person block.
        PY = 39

        If DSA.flag_DSA_Modus = True Then
            Dim flag_Versuche As Boolean
            Dim Altersklasse As Byte
            ' With 0 (no certificate), icon 11 appears only if at least one of the four
            ' disciplines is filled. Values 1 to 3 pick icons 6 to 8 and centre the certificate
            ' name below the icon. Any other value draws nothing here.
            Select Case Erwerber(DS).byUrkunde
                Case 0
                    If Sportwerte(DS).Disziplin1 <> "" Or Sportwerte(DS).Disziplin2 <> "" Or Sportwerte(DS).Disziplin3 <> "" Or Sportwerte(DS).Disziplin4 <> "" Then

                        g.DrawImage(frm_Dateneingabe.ImageList1.Images(11), PX + 150, PY, 25, 20)
                    End If
                Case 1
                    g.DrawImage(frm_Dateneingabe.ImageList1.Images(6), PX + 150, PY, 25, 20)
                    pr.Center(strUrkunde(Erwerber(DS).byUrkunde), PX + 162, PY + 21, pr.Font12, e)
                Case 2
                    g.DrawImage(frm_Dateneingabe.ImageList1.Images(7), PX + 150, PY, 25, 20)
                    pr.Center(strUrkunde(Erwerber(DS).byUrkunde), PX + 162, PY + 21, pr.Font12, e)
                Case 3
                    g.DrawImage(frm_Dateneingabe.ImageList1.Images(8), PX + 150, PY, 25, 20)
                    pr.Center(strUrkunde(Erwerber(DS).byUrkunde), PX + 162, PY + 21, pr.Font12, e)
            End Select

            ' The certificate number is only printed when one is stored.
            If Erwerber(DS).UrkNr <> "" Then
                pr.Center("Urk. Nr.:", PX + 130, PY + 7, pr.Font10, e)
                pr.Center(Erwerber(DS).UrkNr, PX + 130, PY + 12, pr.Font10, e)
            End If

            ' The four group rows sit at 80, 87, 94 and 101 mm. The closing line under the fourth
            ' row is drawn at 109.
            PY = 80
            g.DrawString("Grp. 1   " & strUrkunde(Sportwerte(DS).byStufe1), pr.Font12, pr.FColor, PX, PY)
            pr.LineH(10, PY + 6.5, 190, e)

            ' For a disabled person without a class text, the discipline and value columns are
            ' replaced by a note. Only this first row also draws a marker icon at the fixed height
            ' of 40 mm.
            If Erwerber(DS).byBehindert > 0 And strBehKl = Nothing Then
                g.DrawString(" unter Behindertenbedingung", pr.Font12, pr.FColor, PX + 30, PY)
                g.DrawImage(frm_Dateneingabe.ImageList1.Images(4), PX - 10, 40, 10, 10)
            Else
                g.DrawString(Sportwerte(DS).Disziplin1, pr.Font12, pr.FColor, PX + 30, PY)
                g.DrawString(Sportwerte(DS).Wert1, pr.Font12, pr.FColor, PX + 102, PY)
            End If
            g.DrawString(Sportwerte(DS).Abnahmedatum1, pr.Font10, pr.FColor, PX + 133, PY)
            ' Linear search over Prüfer(0) to Prüfer(maxPrüfer) by Kürzel, where the first match
            ' wins. Without a match the examiner column stays empty. Groups 2 to 4 repeat the same
            ' search.
            For d As Integer = 0 To DSA.maxPrüfer
                If Prüfer(d).Kürzel = Sportwerte(DS).Prüfer1 Then
                    g.DrawString(Prüfer(d).Name, pr.Font8, pr.FColor, PX + 150, PY - 1)
                    g.DrawString(Prüfer(d).Lizenz, pr.Font8, pr.FColor, PX + 150, PY + 2)
                    Exit For
                End If
            Next

            PY = PY + 7

            g.DrawString("Grp. 2   " & strUrkunde(Sportwerte(DS).byStufe2), pr.Font12, pr.FColor, PX, PY)
            pr.LineH(10, PY + 6.5, 190, e)

            If Erwerber(DS).byBehindert > 0 And strBehKl = Nothing Then
                g.DrawString(" unter Behindertenbedingung", pr.Font12, pr.FColor, PX + 30, PY)
            Else
                g.DrawString(Sportwerte(DS).Disziplin2, pr.Font12, pr.FColor, PX + 30, PY)
                g.DrawString(Sportwerte(DS).Wert2, pr.Font12, pr.FColor, PX + 102, PY)
            End If
            g.DrawString(Sportwerte(DS).Abnahmedatum2, pr.Font10, pr.FColor, PX + 133, PY)
            For d As Integer = 0 To DSA.maxPrüfer
                If Prüfer(d).Kürzel = Sportwerte(DS).Prüfer2 Then
                    g.DrawString(Prüfer(d).Name, pr.Font8, pr.FColor, PX + 150, PY - 1)
                    g.DrawString(Prüfer(d).Lizenz, pr.Font8, pr.FColor, PX + 150, PY + 2)
                    Exit For
                End If
            Next

            PY = PY + 7

            g.DrawString("Grp. 3   " & strUrkunde(Sportwerte(DS).byStufe3), pr.Font12, pr.FColor, PX, PY)
            pr.LineH(10, PY + 6.5, 190, e)

            If Erwerber(DS).byBehindert > 0 And strBehKl = Nothing Then
                g.DrawString(" unter Behindertenbedingung", pr.Font12, pr.FColor, PX + 30, PY)
            Else
                g.DrawString(Sportwerte(DS).Disziplin3, pr.Font12, pr.FColor, PX + 30, PY)
                g.DrawString(Sportwerte(DS).Wert3, pr.Font12, pr.FColor, PX + 102, PY)
            End If

            g.DrawString(Sportwerte(DS).Abnahmedatum3, pr.Font10, pr.FColor, PX + 133, PY)

            For d As Integer = 0 To DSA.maxPrüfer
                If Prüfer(d).Kürzel = Sportwerte(DS).Prüfer3 Then
                    g.DrawString(Prüfer(d).Name, pr.Font8, pr.FColor, PX + 150, PY - 1)
                    g.DrawString(Prüfer(d).Lizenz, pr.Font8, pr.FColor, PX + 150, PY + 2)
                    Exit For
                End If
            Next

            PY = PY + 7


            ' Group 4 gets no underline of its own; the line at PY + 8 closes the whole block.
            g.DrawString("Grp. 4   " & strUrkunde(Sportwerte(DS).byStufe4), pr.Font12, pr.FColor, PX, PY)

            If Erwerber(DS).byBehindert > 0 And strBehKl = Nothing Then
                g.DrawString(" unter Behindertenbedingung", pr.Font12, pr.FColor, PX + 30, PY)
            Else
                g.DrawString(Sportwerte(DS).Disziplin4, pr.Font12, pr.FColor, PX + 30, PY)
                g.DrawString(Sportwerte(DS).Wert4, pr.Font12, pr.FColor, PX + 102, PY)
            End If

            g.DrawString(Sportwerte(DS).Abnahmedatum4, pr.Font10, pr.FColor, PX + 133, PY)

            For d As Integer = 0 To DSA.maxPrüfer
                If Prüfer(d).Kürzel = Sportwerte(DS).Prüfer4 Then
                    g.DrawString(Prüfer(d).Name, pr.Font8, pr.FColor, PX + 150, PY - 1)
                    g.DrawString(Prüfer(d).Lizenz, pr.Font8, pr.FColor, PX + 150, PY + 2)
                    Exit For
                End If
            Next

            pr.LineH(10, PY + 8, 190, e)

            ' neue Seite mit Disziplinen und Werten
            PY = 110

            flag_Versuche = False

            ' The jump to Seitenende skips the year switch further down, so DSA.akt_Jahr needs no
            ' restoring on this path.
            If Erwerber(DS).byBehindert > 0 And strBehKl = Nothing Then
                g.DrawString("mögliche Disziplinen aktuelles Jahr " & DSA.akt_Jahr & "   AK: " & Erwerber(DS).AK & "  (" & Erwerber(DS).intAlter & ")", pr.Font12B, pr.FColor, PX, PY)
                g.DrawString(" Keine Werte und Disziplinen bei Menschen mit Behinderungen", pr.Font14, pr.FColor, PX + 20, PY + 40)
                GoTo Seitenende
            End If


            ' For the current year, the age class comes from the present age. For the next year,
            ' age + 1 is used and the class text comes from the class and the sex.
            If flag_nächstes_Jahr_drucken = False Then
                Altersklasse = ClassDSA.ByAK_feststellen(Erwerber(DS).intAlter)
                g.DrawString("mögliche Disziplinen aktuelles Jahr " & DSA.akt_Jahr & "   AK: " & Erwerber(DS).AK & "  (" & Erwerber(DS).intAlter & ")", pr.Font12B, pr.FColor, PX, PY)

            Else

                Altersklasse = ClassDSA.ByAK_feststellen(Erwerber(DS).intAlter + 1)
                Dim strAK As String

                strAK = ClassDSA.StrAK_feststellen(Altersklasse, Erwerber(DS).byGeschlecht)     'Ist der nächste Jahrgang 18 u. älter ist der DSA um ein Jahr weiter

                ' Raising the year makes the reload below read that year's tables. flag_Versuche
                ' records whether a reload happened, so the current year's tables can be reloaded
                ' afterwards. Disabled records always reload. Other records reload only if the
                ' male value file for that year exists; otherwise the current tables stay in use
                ' while the heading names the next year.
                DSA.akt_Jahr += 1
                'für die nächste Altersklasse wird das nächste Jahr verwendet zum Feststellen des DSA.
                If Erwerber(DS).byBehindert > 0 Then
                    VersionWerteDateien_Beh_prüfen()
                    WerteDateienDSA_undAKs_einlesen()
                    flag_Versuche = True
                Else
                    If File.Exists(ProgVariablen.PfadWertedateien & "Werte_M_DSA_" & DSA.akt_Jahr & ".txt") Then
                        WerteDateienDSA_undAKs_einlesen()
                        flag_Versuche = True
                    End If
                End If
                g.DrawString("mögliche Disziplinen nächstes Jahr " & DSA.akt_Jahr & "   AK: " & strAK & "  (" & Erwerber(DS).intAlter + 1 & ")", pr.Font12B, pr.FColor, PX, PY)
            End If

            ' Right-aligns the version text of the value tables for the person's sex beside the
            ' heading.
            pr.Right(strVersionWertedateien(Erwerber(DS).byGeschlecht), PX + 185, PY + 1, pr.Font8, e)

            PY = 120

            Dim intGruppe As Integer = 1

            ' Groups 1 to 4 each scan discipline indices 0 to maxDisziplinen for the person's sex.
            ' A row is printed only if it belongs to the group, is not "durch Verband" and its
            ' bronze condition is not "x" for the age class. Each row adds 6 mm and each group
            ' adds 8 mm more, so a group of three rows starting at 120 ends at 146.
            Do Until intGruppe = 4 + 1
                g.DrawString("Gruppe " & intGruppe, pr.Font10B, pr.FColor, PX, PY)     'Gruppe 1 bis 4
                For d As Integer = 0 To maxDisziplinen(Erwerber(DS).byGeschlecht)
                    If byGruppe(Erwerber(DS).byGeschlecht, d) = intGruppe And strSportDisziplin(Erwerber(DS).byGeschlecht, d) <> "durch Verband" Then
                        If strBedingungBronze(Erwerber(DS).byGeschlecht, d, Altersklasse) <> "x" Then
                            txt = "Br "
                            txt = txt & strBedingungBronze(Erwerber(DS).byGeschlecht, d, Altersklasse) & "   Si "
                            txt = txt & strBedingungSilber(Erwerber(DS).byGeschlecht, d, Altersklasse) & "   Go "
                            txt = txt & strBedingungGold(Erwerber(DS).byGeschlecht, d, Altersklasse)
                            pr.Right(strSportDisziplin(Erwerber(DS).byGeschlecht, d), PX + 60, PY + 5, pr.Font10, e)
                            g.DrawString(txt, pr.Font10, pr.FColor, PX + 70, PY + 5)
                            pr.LineH(10, PY + 10, 190, e)
                            PY = PY + 6

                        End If
                    End If
                Next
                PY = PY + 8


                intGruppe += 1

            Loop

            ' Undoes the year switch. Without the reload, the rest of the program would keep
            ' working with the next year's tables.
            If flag_nächstes_Jahr_drucken = True Then
                DSA.akt_Jahr -= 1
                If flag_Versuche = True Then WerteDateienDSA_undAKs_einlesen()
            End If

' Reached both by falling through and by the jump for disabled records without a class text.
Seitenende:

        ElseIf DSA.flag_BJS_Modus = True Then
            ' PY is still 39 here. Values 1 to 3 pick icons 6 to 8, while the certificate label
            ' below is drawn for any value.
            Select Case Erwerber(DS).byBJS_Urkunde
                Case 1
                    g.DrawImage(frm_Dateneingabe.ImageList1.Images(6), PX + 150, PY, 25, 20)
                Case 2
                    g.DrawImage(frm_Dateneingabe.ImageList1.Images(7), PX + 150, PY, 25, 20)
                Case 3
                    g.DrawImage(frm_Dateneingabe.ImageList1.Images(8), PX + 150, PY, 25, 20)

            End Select

            pr.Center(strBJS_Bez_Urkunde(Erwerber(DS).byBJS_Urkunde) & "-Urkunde", PX + 162, PY + 24, pr.Font12, e)
            ' The label sits at 63 mm and the points block then starts at 89 mm.
            PY = PY + 50
            g.DrawString("Gesamtpunkte: " & int_BJS_GesamtPunkte(DS).ToString("N0"), pr.Font12B, pr.FColor, PX, PY)

            ' The first pass checks only indices 1 to 3 and prints in bold the entries that have a
            ' value, are active and are counted (byGewertet = 1).
            For f As Integer = 1 To 3
                If strWerteMK(f, DS) <> "" And byDisziplinAktivMK(f, DS) = 1 Then
                    If byGewertet(f, DS) = 1 Then
                        g.DrawString(strDisziplinMK(f, DS), pr.Font10B, pr.FColor, PX + 10, PY + 10)
                        pr.Right(intPunkteMK(f, DS).ToString & " P.", PX + 60, PY + 10, pr.Font10B, e)
                        g.DrawString(strWerteMK(f, DS), pr.Font10B, pr.FColor, PX + 75, PY + 10)
                        PY = PY + 7
                    End If
                End If
            Next

            PY = PY + 7


            ' After a 7 mm gap, the second pass lists the active entries with a value that are not
            ' counted, from 1 to byAnzahl_MK, in the regular font.
            For f As Integer = 1 To byAnzahl_MK
                If strWerteMK(f, DS) <> "" And byDisziplinAktivMK(f, DS) = 1 And byGewertet(f, DS) = 0 Then
                    g.DrawString(strDisziplinMK(f, DS), pr.Font10, pr.FColor, PX + 10, PY + 10)
                    pr.Right(intPunkteMK(f, DS).ToString & " P.", PX + 60, PY + 10, pr.Font10, e)
                    g.DrawString(strWerteMK(f, DS), pr.Font10, pr.FColor, PX + 75, PY + 10)
                    PY = PY + 7
                End If

            Next


        End If

        ' The record always fits on one page, so printing ends after this call.
        e.HasMorePages = False
        ' Only the local reference is dropped; the Graphics object still belongs to the print
        ' event.
        g = Nothing

    End Sub


#End Region


End Class
