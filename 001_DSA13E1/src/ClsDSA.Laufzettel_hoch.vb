' Prints one portrait page of a run sheet, either filled in from the entry Erwerber(DS) or as a
' blank form to fill in by hand. The page has a vertical consent notice, a grid of boxed personal
' fields, and a block for each discipline group listing the disciplines for sex xGS and age class
' xAkKl with their bronze, silver and gold requirements, followed by a footer. The requirement
' tables come from WerteDateienDSA_undAKs_einlesen. In next-year mode the handler raises
' DSA.akt_Jahr for the duration of the page, reloads those tables if that year's value file
' exists, and restores both at the end. Layout state is carried in the shared fields PX and PY,
' and xGS/xAkKl select the rows and columns of the requirement tables.
Imports System.IO

Partial Public Class ClsDSA

    ''' <summary>
    ''' PrintPage handler that draws exactly one page and ends the job via e.HasMorePages = False.
    ''' It relies on flag_blanko_Laufzettel, flag_nächstes_Jahr_drucken, flag_nur_erwLK_drucken and
    ''' DS being set by the caller before printing starts.
    ''' </summary>
    Public Sub Drucken_Laufzettel_hoch(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Start.ClassDSA.Drucken_Kopf(e, 8, 0, "", "")
        Call DemoDruck(e, True, True)
        Dim b_suche_Wertedatei_fuer_naechstes_Jahr As Boolean
        Dim strLeistung As String = ""
        Dim strDatum As String = ""
        Dim strGruppe As String = ""
        Dim strUrkAbk_lang As String = ""

        Dim strText As String = ""
        Dim flag_nicht_privat As Boolean
        Dim flag_gelernt As Boolean
        Dim Ypos1 As Single
        Dim Ypos2 As Single
        Dim yPos_alt As Single


        Dim PenPunkt As Pen
        Dim Lauf As Single = 0
        Dim YEnde As Single = 0
        PenPunkt = New Pen(Color.Black, 0.5)
        Dim PenB As New Pen(Color.Black, 0.1)


        PX = 10
        With e.Graphics
            ' From here on every coordinate and size is in millimetres, so a box drawn at (10, 12)
            ' with size 70 x 8 is 70 mm wide and 8 mm high.
            .PageUnit = GraphicsUnit.Millimeter


            PY = 5
            Dim Font7 As Font = New Font("Comics Sans MS", 8, FontStyle.Bold)
            Dim sf As New StringFormat()
            ' Vertical direction turns the three consent sentences below into narrow columns
            ' running down the left margin at x 6, 3 and 0, starting about 56 mm from the top.
            sf.FormatFlags = StringFormatFlags.DirectionVertical

            e.Graphics.DrawString("Die auf diesem Laufzettel erfasste Person wurde darauf hingewiesen, dass die personenbezogenen Daten " _
                                    & "zur Abrechnung, für Mitteilungen bezüglich des Deutschen Sportabzeichens", pr.Font8, pr.FColor, 6, 56, sf)
            e.Graphics.DrawString("und zu statistischen Zwecken in automatisierten Verfahren (Datenverarbeitung) vom DOSB bzw. den Landessportbünden " _
                                & "und ihren Unterorganisationen verarbeitet werden.", pr.Font8, pr.FColor, 3, 56, sf)
            e.Graphics.DrawString("Eine Weitergabe der Daten an Dritte ist ausgeschlossen", pr.Font8B, pr.FColor, 0, 57, sf)


            ' Optional free text from the customer settings is printed above the field grid when
            ' the checkbox on the input form is ticked.
            If frm_Dateneingabe.chk_Text_auf_Laufzettel.Checked = True Then
                .DrawString(Kundendaten.strTextaufLaufzettel, pr.Font10, pr.FColor, 9, 6)
            End If

            .DrawString("Name:", pr.Font8B, pr.FColor, 11, 12)
            e.Graphics.DrawRectangle(PenPunkt, PX, 12, 70, 8)

            .DrawString("PLZ Ort:", pr.Font8B, pr.FColor, 11, 20)
            e.Graphics.DrawRectangle(PenPunkt, PX, 20, 70, 8)

            .DrawString("Sparte:", pr.Font8B, pr.FColor, 11, 28)
            e.Graphics.DrawRectangle(PenPunkt, PX, 28, 70, 8)

            .DrawString("Schwimmnachweis vom:", pr.Font8B, pr.FColor, 11, 36)
            e.Graphics.DrawRectangle(PenPunkt, 10, 36, 39, 8)

            .DrawString("bisher DSA´s erfüllt", pr.Font8B, pr.FColor, 11, 44)
            e.Graphics.DrawRectangle(PenPunkt, 10, 44, 39, 8)

            ' This box is the value area to the right of "Name:", so it carries no label of its
            ' own.
            e.Graphics.DrawRectangle(PenPunkt, 80, 12, 55, 8)
            .DrawString("Straße:", pr.Font8B, pr.FColor, 81, 20)
            e.Graphics.DrawRectangle(PenPunkt, 80, 20, 55, 8)

            .DrawString("Gruppe1:", pr.Font8B, pr.FColor, 81, 28)
            e.Graphics.DrawRectangle(PenPunkt, 80, 28, 55, 8)
            .DrawString("Gruppe2:", pr.Font8B, pr.FColor, 81, 32)

            .DrawString("Geburtsdatum:", pr.Font8B, pr.FColor, 136, 12)
            e.Graphics.DrawRectangle(PenPunkt, 135, 12, 44, 8)

            .DrawString("Telefon:", pr.Font8B, pr.FColor, 136, 20)
            e.Graphics.DrawRectangle(PenPunkt, 135, 20, 44, 8)

            .DrawString("E-Mail:", pr.Font8B, pr.FColor, 136, 28)
            e.Graphics.DrawRectangle(PenPunkt, 135, 28, 44, 8)

            .DrawString("Schwimmnachweis bis:", pr.Font8B, pr.FColor, 136, 36)
            e.Graphics.DrawRectangle(PenPunkt, 135, 36, 44, 8)


            .DrawString("Schwimmnachweis Art:", pr.Font8B, pr.FColor, 50, 36)
            e.Graphics.DrawRectangle(PenPunkt, 49, 36, 86, 8)

            .DrawString("letztmalig:", pr.Font8B, pr.FColor, 51, 44)
            e.Graphics.DrawRectangle(PenPunkt, 49, 44, 20, 8)
            e.Graphics.DrawRectangle(PenPunkt, 69, 44, 66, 8)

            .DrawString("Familie:", pr.Font8B, pr.FColor, 136, 44)
            ' Drawn last in this row, it spans x 49 to 179 and frames the "letztmalig" boxes and
            ' the "Familie" label as one band.
            e.Graphics.DrawRectangle(PenPunkt, 49, 44, 130, 8)

            'Leerzeilen DSA-ID, Office, Datensatz-Nr.
            pr.LineH(170, 28, 210, e)
            .DrawString("Datensatz Nr:", pr.Font8B, pr.FColor, 179, 28)
            pr.LineH(170, 36, 210, e)

            .DrawString("DOSB-ID:", pr.Font8B, pr.FColor, 179, 36)
            pr.LineH(170, 44, 210, e)
            pr.LineH(170, 52, 210, e)

            ' Only a filled-in sheet sets xGS and xAkKl here. A blank sheet keeps whatever values
            ' those shared fields already hold, and the age-class label and discipline list below
            ' use those values.
            If flag_blanko_Laufzettel = False Then
                PY = 15
                xGS = Erwerber(DS).byGeschlecht
                xAkKl = Erwerber(DS).byAK

                ' In sports-festival mode the squad and start number are printed in the top band
                ' at y 6.5, to the left of the page header.
                If flag_Sportfestmodus_Riegen Then
                    pr.Right("Riege: " & Erwerber(DS).intRiege, PX + 150, 6.5, pr.Font9B, e)
                End If

                If flag_Sportfestmodus_Startnummern Then
                    pr.Right("Startnummer: " & Erwerber(DS).intStNr, PX + 130, 6.5, pr.Font9B, e)
                End If

                ' A positive disability value adds the first ImageList icon from the status form
                ' plus the disability class next to the name.
                If Erwerber(DS).byBehindert > 0 Then
                    e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), PX + 90, PY - 1)

                    .DrawString(Erwerber(DS).BehinderungsKlasse, pr.Font12B, pr.FColor, PX + 96, PY - 1)
                End If

                If Erwerber(DS).flag_Fotosperre Then
                    ' The photo-ban icon is loaded from the forms folder on every print and
                    ' disposed right after drawing. Image.FromFile throws if the file is absent.
                    Dim Bild As Image = Image.FromFile(ProgVariablen.PfadFormulare & "Fotoverbot.png")
                    Dim r1 As Rectangle
                    r1 = New Rectangle(PX + 72, PY - 3, 7, 7)
                    e.Graphics.DrawImage(Bild, r1)
                    Bild.Dispose()
                End If


                .DrawString(UCase(Erwerber(DS).Nachname) & ", " & Erwerber(DS).Vorname, pr.Font10B, pr.FColor, 11, PY)


                .DrawString(Erwerber(DS).dtGeburt, pr.Font10B, pr.FColor, 136, PY)

                .DrawString("Alter:", pr.Font8B, pr.FColor, 169, PY - 3)

                ' For next year the age is printed one higher and xAkKl is recomputed from that
                ' age, so the requirements shown match the coming year. For example, age 17 prints
                ' as 18 with the age class for 18.
                If flag_nächstes_Jahr_drucken = True Then
                    xAkKl = Start.ClassDSA.ByAK_feststellen(Erwerber(DS).intAlter + 1)
                    Start.ClassDSA.StrAK_feststellen(xAkKl, Erwerber(DS).byGeschlecht)
                    .DrawString(Erwerber(DS).intAlter + 1, pr.Font10B, pr.FColor, PX + 160, PY)
                Else
                    .DrawString(Erwerber(DS).intAlter, pr.Font10B, pr.FColor, PX + 160, PY)
                End If

                .DrawString(Erwerber(DS).Ort, pr.Font10, pr.FColor, 11, PY + 8)
                .DrawString(Erwerber(DS).Weg, pr.Font10, pr.FColor, 81, PY + 8)
                .DrawString(Erwerber(DS).Telefon, pr.Font10, pr.FColor, 136, PY + 8)

                strText = UCase(Erwerber(DS).Sparte)
                ' Values that contain "OHNE" in any letter case count as "none" and print as
                ' empty.
                If strText.Contains("OHNE") Then
                    strText = ""
                End If
                .DrawString(strText, pr.Font10, pr.FColor, 11, PY + 16)

                strText = UCase(Erwerber(DS).Gruppe1)
                If strText.Contains("OHNE") Then
                    strText = ""
                End If
                .DrawString(strText, pr.Font8, pr.FColor, 94, PY + 13)

                strText = UCase(Erwerber(DS).Gruppe2)
                If strText.Contains("OHNE") Then
                    strText = ""
                End If
                .DrawString(strText, pr.Font8, pr.FColor, 94, PY + 17)

                .DrawString(Erwerber(DS).EMail, pr.Font8, pr.FColor, 136, PY + 16)
                ' These values land under the "Datensatz Nr" and "DOSB-ID" labels drawn at y 28
                ' and 36, since PY is 15 here.
                .DrawString(DS, pr.Font10, pr.FColor, 180, PY + 16)
                .DrawString(Func_Sportler_ID_setzen(DS), pr.Font10, pr.FColor, 180, PY + 24)

                If Erwerber(DS).flag_Gast Then
                    .DrawString("GAST", pr.Font14B, pr.FColor, 180, PY + 30)
                End If

                Dim byDSAsJug, byDSAsErw As Byte
                Dim intLetzteUrkundeJahr As Integer
                Dim letzteUrkunde As String
                byDSAsJug = Erwerber(DS).byDSAsJug
                byDSAsErw = Erwerber(DS).byDSAsErw
                intLetzteUrkundeJahr = Erwerber(DS).intLetzteUrkundeJahr
                letzteUrkunde = Erwerber(DS).letzteUrkunde
                Dim byRR As Byte = Erwerber(DS).byRR
                Dim bySchwimmnachweisOK As Byte = Erwerber(DS).bySchwimmnachweisOK

                ' Next-year projection: if a certificate level 1 to 3 is already earned, both
                ' badge counters go up by one and the last-certificate year and name become the
                ' current year's. For example, byDSAsErw 4 with byUrkunde 2 prints 5 and
                ' strUrkunde(2).
                If flag_nächstes_Jahr_drucken = True Then
                    If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 Then
                        byDSAsErw = byDSAsErw + 1
                        byDSAsJug = byDSAsJug + 1
                        If intLetzteUrkundeJahr = 0 Then
                            intLetzteUrkundeJahr = DSA.akt_Jahr
                        Else
                            intLetzteUrkundeJahr = DSA.akt_Jahr
                        End If
                        letzteUrkunde = strUrkunde(Erwerber(DS).byUrkunde)
                    End If
                End If

                ' When no swim-proof date is set, the swim fields stay blank and the check mark
                ' still depends on the stored OK flag.
                If Erwerber(DS).dtSchwimmnachweis_am <> Nothing Then

                    If flag_nächstes_Jahr_drucken = False Then
                        .DrawString(Erwerber(DS).dtSchwimmnachweis_am, pr.Font10, pr.FColor, 11, PY + 24)
                        .DrawString(Erwerber(DS).Schwimmnachweis_Art, pr.Font10, pr.FColor, 50, PY + 24)
                        .DrawString(Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, 150, PY + 24)
                    Else
                        ' The proof must stay valid beyond next year. With akt_Jahr = N, a proof
                        ' valid until N+1 is dropped and its check mark suppressed, while one
                        ' valid until N+2 is printed.
                        If Erwerber(DS).intSchwimmnachweis_bis > DSA.akt_Jahr + 1 Then
                            .DrawString(Erwerber(DS).dtSchwimmnachweis_am, pr.Font10, pr.FColor, 11, PY + 24)
                            .DrawString(Erwerber(DS).Schwimmnachweis_Art, pr.Font10, pr.FColor, 50, PY + 24)
                            .DrawString(Erwerber(DS).intSchwimmnachweis_bis, pr.Font10, pr.FColor, 150, PY + 24)
                        Else
                            bySchwimmnachweisOK = 0
                        End If
                    End If
                End If


                ' Ages 18 and up show the adult badge count, younger ages the youth count. The
                ' projected values from above are used in both cases.
                If Erwerber(DS).intAlter > 17 Then
                    .DrawString("Erw.", pr.Font8B, pr.FColor, 11, PY + 33)
                    .DrawString(byDSAsErw, pr.Font10B, pr.FColor, 29, PY + 32)
                Else
                    .DrawString("Jug.", pr.Font8B, pr.FColor, 11, PY + 33)
                    .DrawString(byDSAsJug, pr.Font10B, pr.FColor, 29, PY + 32)
                End If

                If intLetzteUrkundeJahr > 0 Then
                    .DrawString(intLetzteUrkundeJahr, pr.Font10B, pr.FColor, 55, PY + 32)
                    .DrawString(letzteUrkunde, pr.Font10B, pr.FColor, 70, PY + 32)
                End If

                Dim RGB As Object
                Dim bmRGB As Bitmap

                ' The check mark is drawn only when the "ok48" resource exists and the swim proof
                ' is still flagged OK after the next-year check.
                RGB = My.Resources.ResourceManager.GetObject("ok48")
                bmRGB = Nothing

                If RGB IsNot Nothing Then

                    bmRGB = CType(RGB, Bitmap)

                    If bySchwimmnachweisOK = 1 Then

                        e.Graphics.DrawImage(bmRGB, 170, PY + 22, 7, 7)

                    End If
                End If

                If Erwerber(DS).byFamilie > 0 Then
                    .DrawString("Nr.: " & Erwerber(DS).byFamilie, pr.Font10B, pr.FColor, 150, PY + 32)
                End If

                e.Graphics.DrawString("L A U F Z E T T E L", pr.Font12B, pr.FColor, 3, 10, sf)

            Else

                e.Graphics.DrawString("bitte ausfüllen", pr.Font12B, pr.FColor, 4, 10, sf)
                .DrawString("in Bronze (    )   Silber (     )   Gold  (     )", pr.Font9B, pr.FColor, 71, PY + 35)

            End If

            ' Sex code 0 gives prefix "W" and any other value "M". The age-class text from strAK
            ' follows, using the next-year class when that mode changed xAkKl.
            If xGS = 0 Then
                strText = "W" & strAK(xAkKl)
            Else
                strText = "M" & strAK(xAkKl)
            End If
            .DrawString(strText, pr.Font14B, pr.FColor, 180, 20)

            ' Loads the current year's tables first, so the next-year branch can fall back to them
            ' when no file exists for the following year.
            Call WerteDateienDSA_undAKs_einlesen()

            If flag_nächstes_Jahr_drucken = True Then
                DSA.akt_Jahr += 1


                ' If no value file exists for the following year, the current tables stay loaded
                ' and the flag stays False, so no reload happens at the end.
                If File.Exists(ProgVariablen.PfadWertedateien & "Werte_M_DSA_" & DSA.akt_Jahr & ".txt") Then
                    Call WerteDateienDSA_undAKs_einlesen()
                    b_suche_Wertedatei_fuer_naechstes_Jahr = True
                End If
                .DrawString("Disziplinen für " & DSA.akt_Jahr, pr.Font10B, pr.FColor, 90, 5)
            End If

            PY = 55
            ' Each group block starts with the column headings printed twice, at x 82 and 142,
            ' because Ypos2 steps from 0 to 60.
            For xGruppe = 1 To maxGruppen
                Ypos1 = PY
                Ypos2 = 0
                For i = 1 To 2
                    .DrawString("Leistung            Datum       Prüfer    Pkte.", pr.Font8, pr.FColor, 82 + Ypos2, PY)
                    Ypos2 = Ypos2 + 60
                Next
                flag_gelernt = False
                strLeistung = ""
                strDatum = ""
                ' The "erf." marker for an achieved discipline is printed at this heading row, not
                ' at the discipline's own row.
                yPos_alt = PY - 1

                ' Lauf is the top edge of the group frame, 4 mm below the heading. For group
                ' numbers outside 1 to 4, neither strGruppe nor Lauf is set here, so both keep
                ' their values from the previous pass.
                Select Case xGruppe

                    Case 1
                        strGruppe = "Grp. 1   Ausdauer"
                        Lauf = PY + 4
                    Case 2
                        strGruppe = "Grp. 2   Kraft"
                        Lauf = PY + 4
                    Case 3
                        strGruppe = "Grp. 3   Schnelligkeit"
                        Lauf = PY + 4
                    Case 4
                        strGruppe = "Grp. 4   Koordination"
                        Lauf = PY + 4
                End Select


                ' Picks the discipline and value already recorded for this group. With a level of
                ' 0, strLeistung stays empty and nothing is marked as achieved.
                If flag_blanko_Laufzettel = False Then
                    Select Case xGruppe
                        Case 1
                            If Sportwerte(DS).byStufe1 > 0 Then
                                strLeistung = Sportwerte(DS).Disziplin1
                                strDatum = Sportwerte(DS).Wert1

                                strUrkAbk_lang = strUrkunde(Sportwerte(DS).byStufe1)
                            End If

                        Case 2
                            If Sportwerte(DS).byStufe2 > 0 Then
                                strLeistung = Sportwerte(DS).Disziplin2
                                strDatum = Sportwerte(DS).Wert2
                                strUrkAbk_lang = strUrkunde(Sportwerte(DS).byStufe2)
                            End If
                        Case 3
                            If Sportwerte(DS).byStufe3 > 0 Then
                                strLeistung = Sportwerte(DS).Disziplin3
                                strDatum = Sportwerte(DS).Wert3
                                strUrkAbk_lang = strUrkunde(Sportwerte(DS).byStufe3)
                            End If
                        Case 4
                            If Sportwerte(DS).byStufe4 > 0 Then
                                strLeistung = Sportwerte(DS).Disziplin4
                                strDatum = Sportwerte(DS).Wert4
                                strUrkAbk_lang = strUrkunde(Sportwerte(DS).byStufe4)
                            End If
                    End Select

                End If
                .DrawString(strGruppe, pr.Font10B, pr.FColor, PX, PY - 1)
                For yy = 0 To maxDisziplinen(xGS)
                    flag_nicht_privat = True
                    ' Only disciplines of the current group are listed. Entries named "durch
                    ' Verband" are always skipped.
                    If byGruppe(xGS, yy) = xGruppe And strSportDisziplin(xGS, yy) <> "durch Verband" Then 'diese Disziplin hat in der Aufzählung nichts verloren / als Grp1-Ausdauer
                        ' Disciplines 230 to 233 are handled separately. Without the flag they are
                        ' hidden. With the flag and age class above 6, only they are shown. With
                        ' the flag and age class 6 or lower, everything including them is listed.
                        If flag_nur_erwLK_drucken = False AndAlso (intDisziplinNr(xGS, yy) = 230 Or intDisziplinNr(xGS, yy) = 231 Or intDisziplinNr(xGS, yy) = 232 Or intDisziplinNr(xGS, yy) = 233) Then
                            flag_nicht_privat = False
                        End If
                        If flag_nur_erwLK_drucken = True And xAkKl > 6 Then
                            flag_nicht_privat = False
                            If intDisziplinNr(xGS, yy) = 230 Or intDisziplinNr(xGS, yy) = 231 Or intDisziplinNr(xGS, yy) = 232 Or intDisziplinNr(xGS, yy) = 233 Then
                                flag_nicht_privat = True
                            End If
                        End If

                        If flag_nicht_privat = True Then
                            ' A bronze requirement of "x" marks a discipline that is not offered
                            ' in this age class, so its whole row is left out.
                            If strBedingungBronze(xGS, yy, xAkKl) <> "x" Then 'Disziplin soll in dieser AK nicht ausgeschrieben werden

                                .DrawString(strSportDisziplin(xGS, yy), pr.Font9, pr.FColor, PX, PY + 4)

                                ' Matching by discipline name marks the achieved discipline.
                                ' Setting flag_gelernt stops the raw value from being printed
                                ' again at the end of the group.
                                If flag_blanko_Laufzettel = False And strSportDisziplin(xGS, yy) = strLeistung And flag_nächstes_Jahr_drucken = False Then
                                    .DrawString("erf. " & strUrkAbk_lang, pr.Font10B, pr.FColorRed, PX + 43, yPos_alt)
                                    flag_gelernt = True
                                End If

                                If flag_blanko_Laufzettel = False Then

                                    ' The best-results file is reopened and scanned for every
                                    ' listed discipline. Fields are separated by ";": field 0 is
                                    ' compared with DS, field 3 with the discipline name, field 2
                                    ' indexes the certificate names, and field 4 holds the value.
                                    ' The scan stops at the first matching line.
                                    If File.Exists(ProgVariablen.PfadDaten_besteDisziplinen) Then
                                        Dim objReader As StreamReader = Nothing
                                        objReader = My.Computer.FileSystem.OpenTextFileReader(ProgVariablen.PfadDaten_besteDisziplinen)
                                        Do While Not objReader.EndOfStream
                                            strText = objReader.ReadLine()
                                            If strText <> Nothing Then
                                                If flag_nächstes_Jahr_drucken = False Then
                                                    Dim Erfasste() As String = Split(strText, ";")
                                                    If CDbl(Erfasste(0)) = DS And strSportDisziplin(xGS, yy) = Erfasste(3) Then
                                                        ' A stored value equal to the recorded one is shown
                                                        ' with the long certificate name through Right_Red.
                                                        ' Any other value is shown with the abbreviation.
                                                        If Erfasste(4) = strDatum Then ' bester Versuch
                                                            pr.Right_Red(strUrkunde(Erfasste(2)) & " " & Erfasste(4), PX + 40, PY + 9, pr.Font9B, e)
                                                            Exit Do
                                                        Else
                                                            pr.Right(strUrkAbk(Erfasste(2)) & " " & Erfasste(4), PX + 40, PY + 9, pr.Font8, e)
                                                            Exit Do
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Loop

                                        objReader.Close()
                                        objReader.Dispose()
                                    End If

                                End If

                                strText = ""

                                ' Gymnastics disciplines get "P." and rope disciplines get "x" as
                                ' a unit, appended to all three requirement lines.
                                If strSportDisziplin(xGS, yy).Contains("Turnen") Then
                                    strText = "P."
                                ElseIf strSportDisziplin(xGS, yy).Contains("Seil") Then
                                    strText = "x"
                                End If
                                pr.Right("B " & strBedingungBronze(xGS, yy, xAkKl) & strText, PX + 65, PY + 4, pr.Font8, e)
                                pr.Right("S " & strBedingungSilber(xGS, yy, xAkKl) & strText, PX + 65, PY + 7, pr.Font8, e)
                                pr.Right("G " & strBedingungGold(xGS, yy, xAkKl) & strText, PX + 65, PY + 10, pr.Font8, e)
                                ' Standing long jump in zones gets fields for four jumps and the
                                ' best-three sum in both result columns (offsets 66 and 131), and
                                ' PY advances 10 mm more for the extra rows.
                                If strSportDisziplin(xGS, yy) = "Zonenweitsprung" Then
                                    Ypos2 = 66
                                    For i = 1 To 2
                                        .DrawString("1.Spr.:          P.  2.Spr.:       P.", pr.Font8, pr.FColor, PX + Ypos2, PY + 6)
                                        .DrawString("3.Spr.:          P.  4.Spr.:       P.", pr.Font8, pr.FColor, PX + Ypos2, PY + 12)
                                        .DrawString("Summe best.3 Spr.            P.", pr.Font8, pr.FColor, PX + Ypos2, PY + 19)
                                        Ypos2 = Ypos2 + 65
                                    Next
                                    PY = PY + 10
                                    YEnde = PY
                                ElseIf strSportDisziplin(xGS, yy).Contains("Stein") Then
                                    Ypos2 = 66
                                    For i = 1 To 2
                                        .DrawString("links:              rechts:              gesamt:", pr.Font8, pr.FColor, PX + Ypos2, PY + 10)
                                        Ypos2 = Ypos2 + 64
                                    Next
                                    YEnde = PY
                                End If
                                ' Each discipline row is 9.5 mm high and is closed by a rule 4 mm
                                ' below the new PY. YEnde tracks the last row so the frame fits
                                ' the listed rows.
                                PY = PY + 9.5
                                pr.LineH(10, PY + 4, 193, e)
                                YEnde = PY
                            End If
                        End If
                    End If
                Next
                ' If a discipline was recorded for the group but no listed row matched it, the raw
                ' value is printed beside the group heading.
                If flag_nächstes_Jahr_drucken = False Then
                    If strLeistung = "" = False And flag_gelernt = False Then

                        .DrawString(strDatum, pr.Font10B, pr.FColor, PX + 40, Ypos1)
                    End If
                End If


                ' Frame height is YEnde - Lauf + 4. For example, heading at PY 55 with two plain
                ' rows gives Lauf 59, YEnde 74 and a height of 19 mm.
                e.Graphics.DrawRectangle(PenPunkt, PX, Lauf, 193, YEnde - Lauf + 4)

                ' CInt rounds the position to whole millimetres. The next block then starts 8 mm
                ' lower.
                Lauf = CInt(PY)
                PY = PY + 8
            Next xGruppe

            ' Drawn after the loop so their length can follow the final PY. These are the column
            ' dividers between requirements and the two result columns.
            pr.LineV(76, 55, PY - 59, e)
            pr.LineV(139, 55, PY - 59, e)
            pr.LineV(138, 55, PY - 59, e)

            If flag_blanko_Laufzettel = False Then
                ' The current certificate is shown only for current-year sheets of a filled-in
                ' record.
                If Erwerber(DS).byUrkunde > 0 And Erwerber(DS).byUrkunde < 4 And flag_nächstes_Jahr_drucken = False Then
                    .DrawString("bisher erzielte Urkunde: " & strUrkunde(Erwerber(DS).byUrkunde), pr.Font10B, pr.FColor, PX + 90, PY + 1)
                End If
            End If

            .DrawString("Aus jeder Gruppe ist mindestens eine Disziplin zu erfüllen", pr.Font8, pr.FColor, PX, PY - 4)
            ' The points scale printed here is fixed text and is not read from the value files.
            .DrawString("4-7 P. Bronze  8-10 P. Silber  11-12 P. Gold", pr.Font8B, pr.FColor, PX + 90, PY - 3)

            .DrawString("Summe:", pr.Font10B, pr.FColor, 172, PY - 4)
            ' Prints the version string of the value file for the selected sex.
            .DrawString(strVersionWertedateien(xGS), pr.Font8, pr.FColor, PX, PY)


            ' In this mode a badge-type choice with two tick circles and a payment line is added.
            ' For filled-in records with a data-sharing block, a bold "JA" notice is added as
            ' well.
            If DSA.flag_DSA_Modus = True Then
                .DrawString("Abzeichen:        normal             Bi-Color  ___________ € bezahlt", pr.Font12, pr.FColor, PX + 5, PY + 6)
                .DrawEllipse(PenPunkt, PX + 30, PY + 6, 5, 5)
                .DrawEllipse(PenPunkt, PX + 58, PY + 6, 5, 5)

                If flag_blanko_Laufzettel = False Then
                    If Erwerber(DS).flag_Datenweitergabesperre Then
                        .DrawString("Datenweitergabesperre", pr.Font10B, pr.FColor, 162, PY + 3)
                        .DrawString("JA", pr.Font14B, pr.FColor, 177, PY + 7)
                    End If
                End If

            End If

            ' Always a single page, even if the group blocks run past the printable area.
            e.HasMorePages = False


            ' Restores the year and, if next year's tables were loaded, reloads the current year's
            ' so later code sees consistent tables.
            If flag_nächstes_Jahr_drucken = True Then
                DSA.akt_Jahr -= 1
                If b_suche_Wertedatei_fuer_naechstes_Jahr = True Then Call WerteDateienDSA_undAKs_einlesen()
            End If

            ' Disposes the fonts and pens created at the top of this handler. The images were
            ' already disposed right after use.
            Font7.Dispose()
            PenB.Dispose()
            PenPunkt.Dispose()

        End With

    End Sub

End Class
