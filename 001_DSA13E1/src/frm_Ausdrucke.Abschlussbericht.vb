' Prints a single-page final report that summarises the sports badge certificates held in
' Erwerber, skipping every record with a non-zero byGesperrt. Druck_Abschlussbericht walks the
' data twice. The first pass counts all certificate holders and prints them in a left column. The
' second pass counts only those with byBehindert above 0 and prints them in a right column. Each
' pass fills counters for overall, youth and adult totals split by medal level, gender and first
' participation, then a distribution of adults by byDSAsErw. Form-level pX, pY and biColor carry
' positions and bucket counts between sections, and yB decides where the closing family section
' starts.
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a PrintPage event and draws the whole report in one call, so every section's
    ''' counting and drawing happens here in a fixed top-to-bottom order.
    ''' </summary>
    Private Sub Druck_Abschlussbericht(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Ax As Integer
        Dim l As Boolean
        Dim yB As Single
        Dim i As Integer, i1 As Integer, i2 As Integer, i3 As Integer, i4 As Integer, i5 As Integer, i6 As Integer
        Dim i7 As Integer, i8 As Integer, i9 As Integer, i10 As Integer, i11 As Integer, i12 As Integer, i13 As Integer, i14 As Integer, i15 As Integer
        Dim i16 As Integer, i17 As Integer, i18 As Integer
        Dim i19 As Integer, i20 As Integer, i21 As Integer
        Dim i22 As Integer, i23 As Integer, i24 As Integer, i25 As Integer, i26 As Integer
        Dim i28 As Integer, i29 As Integer, i30 As Integer, i31 As Integer
        ' Indexed by bucket 1 to 16 like biColor; element 0 is allocated by ReDim but never
        ' filled.
        Dim iMännlich() As Integer, iWeiblich() As Integer
        Dim iZahl As Integer
        ' Both are Bytes: bts serves first as the bicolor label (5 to 85) and later as the family
        ' number (1 to 127), and btf counts families starting from the default 0.
        Dim bts As Byte, btf As Byte

        Ax = 0
        ReDim iMännlich(16)
        ReDim iWeiblich(16)
        ' biColor is not declared locally, so it is re-dimensioned here, which also zeroes it
        ' before pass 1.
        ReDim biColor(16)
        ' These two calls run before PageUnit is switched below, so they draw in whatever unit the
        ' Graphics had on entry.
        Call ClassDSA.Drucken_Kopf(e, 0, Ax, "", "")
        Call ClassDSA.DemoDruck(e, True, False)

        pX = 10 : pY = 20
        ' From here on all coordinates are millimetres, so the block tops 30, 76, 123 and 170 are
        ' page positions in mm.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        yB = 5
        e.Graphics.DrawString("Deutsches Sportabzeichen   -  Abschlußbericht", pr.Font14B, pr.FColor, pX, pY)
        ' Pass 1 lays out its blocks at pX 15; pass 2 repeats the same blocks for records with
        ' byBehindert above 0 at pX 110, beside pass 1, headed "davon" and the first image of
        ' frm_Status.ImageList1.
        For k = 1 To 2
            If k = 2 Then
                ' Pass 2 reuses every counter and array, so they must be zeroed here; without this
                ' the right column would show pass 1 plus pass 2 totals.
                i1 = 0 : i2 = 0 : i3 = 0 : i4 = 0 : i5 = 0 : i6 = 0 : i7 = 0 : i8 = 0 : i9 = 0 : i10 = 0 : i11 = 0 : i12 = 0 : i13 = 0
                i14 = 0 : i15 = 0 : i16 = 0 : i17 = 0 : i18 = 0 : i19 = 0 : i20 = 0 : i21 = 0
                i22 = 0 : i23 = 0 : i24 = 0 : i25 = 0 : i26 = 0 : i28 = 0 : i29 = 0 : i30 = 0 : i31 = 0
                ReDim iMännlich(16) : ReDim iWeiblich(16) : ReDim biColor(16)
            End If
            For i = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    l = False
                    ' Only byUrkunde 1, 2 or 3 qualifies (bronze, silver, gold per the comments
                    ' below), so 0 or values from 4 upward are ignored in every block.
                    If k = 1 And .byUrkunde > 0 And .byUrkunde < 4 And .byGesperrt = 0 Then l = True
                    If k = 2 And .byUrkunde > 0 And .byUrkunde < 4 And .byGesperrt = 0 And .byBehindert > 0 Then l = True
                    If l Then
                        ' A byAK below 7 goes to the youth counters (i2 total, i1/i3/i4
                        ' bronze/silver/gold, i19 first participation when byDSAsJug is 0); any
                        ' other value goes to the adult counters.
                        If .byAK < 7 Then
                            If .byDSAsJug = 0 Then
                                i19 = i19 + 1
                            End If
                            If .byUrkunde > 0 And .byUrkunde < 4 Then i2 = i2 + 1 ' Gesamtzahl Urkunden !
                            If .byUrkunde = 1 Then i1 = i1 + 1 ' 1 = Bronze !
                            If .byUrkunde = 2 Then i3 = i3 + 1 ' 2 = Silber
                            If .byUrkunde = 3 Then i4 = i4 + 1 ' 3 = Gold 
                            ' Counters for byGeschlecht 0 are printed in the weiblich column at
                            ' pX+76 and those for any other value in the männlich column at pX+55;
                            ' the bicolor arrays below follow the same rule.
                            If .byGeschlecht = 0 Then
                                If .byDSAsJug = 0 Then
                                    i20 = i20 + 1
                                End If
                                If .byUrkunde > 0 And .byUrkunde < 4 Then i5 = i5 + 1
                                If .byUrkunde = 1 Then i6 = i6 + 1
                                If .byUrkunde = 2 Then i7 = i7 + 1
                                If .byUrkunde = 3 Then i8 = i8 + 1
                            Else
                                If .byDSAsJug = 0 Then
                                    i21 = i21 + 1
                                End If
                                If .byUrkunde > 0 And .byUrkunde < 4 Then i9 = i9 + 1
                                If .byUrkunde = 1 Then i10 = i10 + 1
                                If .byUrkunde = 2 Then i11 = i11 + 1
                                If .byUrkunde = 3 Then i12 = i12 + 1
                            End If
                        Else
                            ' Adult counterparts: i16 first participation when byDSAsErw is 0, i13
                            ' total, i14/i15/i18 bronze/silver/gold, then the gendered sets
                            ' i17/i29/i30/i31 and i28/i23/i24/i25.
                            If .byDSAsErw = 0 Then
                                i16 = i16 + 1
                            End If
                            If .byUrkunde > 0 And .byUrkunde < 4 Then i13 = i13 + 1
                            If .byUrkunde = 1 Then i14 = i14 + 1
                            If .byUrkunde = 2 Then i15 = i15 + 1
                            If .byUrkunde = 3 Then i18 = i18 + 1
                            If .byGeschlecht = 0 Then
                                If .byDSAsErw = 0 Then
                                    i17 = i17 + 1
                                End If
                                If .byUrkunde > 0 And .byUrkunde < 4 Then i26 = i26 + 1
                                If .byUrkunde = 1 Then i29 = i29 + 1
                                If .byUrkunde = 2 Then i30 = i30 + 1
                                If .byUrkunde = 3 Then i31 = i31 + 1
                            Else
                                If .byDSAsErw = 0 Then
                                    i28 = i28 + 1
                                End If
                                If .byUrkunde > 0 And .byUrkunde < 4 Then i22 = i22 + 1
                                If .byUrkunde = 1 Then i23 = i23 + 1
                                If .byUrkunde = 2 Then i24 = i24 + 1
                                If .byUrkunde = 3 Then i25 = i25 + 1
                            End If
                        End If
                    End If
                End With
            Next i
            If k = 1 Then pX = 15
            If k = 2 Then pX = 110
            pY = 30
            If k = 1 Then
                e.Graphics.DrawString("Deutsches Sportabzeichen", pr.Font12B, pr.FColor, pX, pY)
                ' The overall block adds youth and adult counters pairwise; for example, 12 youth
                ' and 30 adult certificates print "42 Urkunden". The headline with the total
                ' appears only in pass 1.
                pr.Right(CStr(i2 + i13) + " Urkunden", pX + 120, pY, pr.Font12B, e)
            End If
            If k = 2 Then
                e.Graphics.DrawString("davon ", pr.Font10, pr.FColor, pX + 3, pY + 7)
                e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), pX + 15, pY + 7)
            End If
            ' The header text is spaced to sit over the three count positions pX+34 (gesamt),
            ' pX+55 (männlich) and pX+76 (weiblich) used on every row below.
            e.Graphics.DrawString("gesamt         männlich       weiblich", pr.Font10, pr.FColor, pX + 25, pY + 7)
            e.Graphics.DrawString("1.Teilnahme", pr.Font10, pr.FColor, pX, pY + 14)
            pr.Right((i16 + i19).ToString, pX + 34, pY + 14, pr.Font10, e)
            pr.Right((i28 + i21).ToString, pX + 55, pY + 14, pr.Font10, e)
            pr.Right((i17 + i20).ToString, pX + 76, pY + 14, pr.Font10, e)
            e.Graphics.DrawString("Bronze", pr.Font10, pr.FColor, pX + 5, pY + 21)
            pr.Right((i1 + i14).ToString, pX + 34, pY + 21, pr.Font10, e)
            pr.Right((i10 + i23).ToString, pX + 55, pY + 21, pr.Font10, e)
            pr.Right((i6 + i29).ToString, pX + 76, pY + 21, pr.Font10, e)
            e.Graphics.DrawString("Silber", pr.Font10, pr.FColor, pX + 5, pY + 28)
            pr.Right((i3 + i15).ToString, pX + 34, pY + 28, pr.Font10, e)
            pr.Right((i11 + i24).ToString, pX + 55, pY + 28, pr.Font10, e)
            pr.Right((i7 + i30).ToString, pX + 76, pY + 28, pr.Font10, e)
            e.Graphics.DrawString("Gold", pr.Font10, pr.FColor, pX + 5, pY + 35)
            pr.Right((i4 + i18).ToString, pX + 34, pY + 35, pr.Font10, e)
            pr.Right((i12 + i25).ToString, pX + 55, pY + 35, pr.Font10, e)
            pr.Right((i8 + i31).ToString, pX + 76, pY + 35, pr.Font10, e)
            ' The separator uses the fixed arguments 10 and 276 rather than pX, so pass 2 draws
            ' the same line again at the same height.
            pr.LineH(10, pY + 41, 276, e)

            ' The youth block prints the youth counters alone, in the same row layout as the
            ' overall block.
            pY = 76
            If k = 1 Then
                e.Graphics.DrawString("Deutsches Sportabzeichen Jugend", pr.Font12B, pr.FColor, pX, pY)
                pr.Right(CStr(i2) + " Urkunden", pX + 120, pY, pr.Font12B, e)
            End If
            If k = 2 Then
                e.Graphics.DrawString("davon ", pr.Font10, pr.FColor, pX + 3, pY + 7)
                e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), pX + 15, pY + 7)
            End If
            e.Graphics.DrawString("gesamt         männlich       weiblich", pr.Font10, pr.FColor, pX + 25, pY + 7)
            e.Graphics.DrawString("1.Teilnahme", pr.Font10, pr.FColor, pX, pY + 14)
            pr.Right(i19.ToString, pX + 34, pY + 14, pr.Font10, e)
            pr.Right(i21.ToString, pX + 55, pY + 14, pr.Font10, e)
            pr.Right(i20.ToString, pX + 76, pY + 14, pr.Font10, e)
            e.Graphics.DrawString("Bronze", pr.Font10, pr.FColor, pX + 5, pY + 21)
            pr.Right(i1.ToString, pX + 34, pY + 21, pr.Font10, e)
            pr.Right(i10.ToString, pX + 55, pY + 21, pr.Font10, e)
            pr.Right(i6.ToString, pX + 76, pY + 21, pr.Font10, e)
            e.Graphics.DrawString("Silber", pr.Font10, pr.FColor, pX + 5, pY + 28)
            pr.Right(i3.ToString, pX + 34, pY + 28, pr.Font10, e)
            pr.Right(i11.ToString, pX + 55, pY + 28, pr.Font10, e)
            pr.Right(i7.ToString, pX + 76, pY + 28, pr.Font10, e)
            e.Graphics.DrawString("Gold", pr.Font10, pr.FColor, pX + 5, pY + 35)
            pr.Right(i4.ToString, pX + 34, pY + 35, pr.Font10, e)
            pr.Right(i12.ToString, pX + 55, pY + 35, pr.Font10, e)
            pr.Right(i8.ToString, pX + 76, pY + 35, pr.Font10, e)
            pr.LineH(10, pY + 41, 276, e)

            ' The adult block prints the adult counters alone; its headline total i13 equals the
            ' adult part of the overall total.
            pY = 123
            If k = 1 Then
                e.Graphics.DrawString("Deutsches Sportabzeichen Erwachsene", pr.Font12B, pr.FColor, pX, pY)
                pr.Right(CStr(i13) + " Urkunden", pX + 120, pY, pr.Font12B, e)
            End If
            If k = 2 Then
                e.Graphics.DrawString("davon ", pr.Font10, pr.FColor, pX + 3, pY + 7)
                e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), pX + 15, pY + 7)
            End If
            e.Graphics.DrawString("gesamt         männlich       weiblich", pr.Font10, pr.FColor, pX + 25, pY + 7)
            e.Graphics.DrawString("1.Teilnahme", pr.Font10, pr.FColor, pX, pY + 14)
            pr.Right(i16.ToString, pX + 34, pY + 14, pr.Font10, e)
            pr.Right(i28.ToString, pX + 55, pY + 14, pr.Font10, e)
            pr.Right(i17.ToString, pX + 76, pY + 14, pr.Font10, e)
            e.Graphics.DrawString("Bronze", pr.Font10, pr.FColor, pX + 5, pY + 21)
            pr.Right(i14.ToString, pX + 34, pY + 21, pr.Font10, e)
            pr.Right(i23.ToString, pX + 55, pY + 21, pr.Font10, e)
            pr.Right(i29.ToString, pX + 76, pY + 21, pr.Font10, e)
            e.Graphics.DrawString("Silber", pr.Font10, pr.FColor, pX + 5, pY + 28)
            pr.Right(i15.ToString, pX + 34, pY + 28, pr.Font10, e)
            pr.Right(i24.ToString, pX + 55, pY + 28, pr.Font10, e)
            pr.Right(i30.ToString, pX + 76, pY + 28, pr.Font10, e)
            e.Graphics.DrawString("Gold", pr.Font10, pr.FColor, pX + 5, pY + 35)
            pr.Right(i18.ToString, pX + 34, pY + 35, pr.Font10, e)
            pr.Right(i25.ToString, pX + 55, pY + 35, pr.Font10, e)
            pr.Right(i31.ToString, pX + 76, pY + 35, pr.Font10, e)
            pr.LineH(10, pY + 41, 276, e)

            ' The bicolor block tallies adults by byDSAsErw; iZahl is reset on the next line for
            ' each pass and counts only records that land in a bucket.
            pY = 170
            ' Ausgabe der AK17plus
            iZahl = 0
            If k = 1 Then
                For i = 0 To DSA.maxDimDaten
                    With Erwerber(i)
                        If .byUrkunde > 0 And .byUrkunde < 4 And .intAlter > 17 And .byGesperrt = 0 Then
                            Ax = 0
                            ' Ax steps 1 to 16 while ix steps 5 to 80, so a record enters bucket
                            ' Ax only when byDSAsErw+1 equals 5*Ax. For example, byDSAsErw 9
                            ' matches ix 10 in bucket 2, while values such as 5 or 80 match no ix
                            ' and are not counted.
                            For ix = 5 To 80 Step 5
                                Ax = Ax + 1
                                If .byDSAsErw + 1 = ix Then
                                    iZahl = iZahl + 1
                                    biColor(Ax) += 1
                                    If .byGeschlecht = 0 Then
                                        iWeiblich(Ax) += 1
                                    Else
                                        iMännlich(Ax) += 1
                                    End If
                                End If
                            Next
                        End If
                    End With
                Next i
                ' The filter uses intAlter above 17 rather than byAK, and unbucketed records are
                ' dropped, so this total can differ from the adult Urkunden figure.
                e.Graphics.DrawString("Deutsches Sportabzeichen mit Zahl  (nur Erwachsene)       " & CStr(iZahl) & " Urkunden ", pr.Font12B, pr.FColor, pX, pY)
                ' yB starts at this block's top only in pass 1; from then on it grows to track how
                ' far the bicolor rows reach down the page.
                yB = pY
            End If
            ' Ausgabe der AK17plus
            If k = 2 Then
                For i = 0 To DSA.maxDimDaten
                    With Erwerber(i)
                        ' Same bucketing as pass 1, limited to records with byBehindert above 0;
                        ' biColor and both gender arrays were zeroed at the start of this pass.
                        If .byUrkunde > 0 And .byUrkunde < 4 And .intAlter > 17 And .byGesperrt = 0 And .byBehindert > 0 Then
                            Ax = 0
                            For ix = 5 To 80 Step 5
                                Ax = Ax + 1
                                If .byDSAsErw + 1 = ix Then
                                    iZahl = iZahl + 1
                                    biColor(Ax) = biColor(Ax) + 1
                                    If .byGeschlecht = 0 Then
                                        iWeiblich(Ax) += 1
                                    Else
                                        iMännlich(Ax) += 1
                                    End If
                                End If
                            Next
                        End If
                    End With
                Next i
                e.Graphics.DrawString("davon ", pr.Font10, pr.FColor, pX + 3, pY + 7)
                e.Graphics.DrawImage(frm_Status.ImageList1.Images(0), pX + 15, pY + 7)
            End If
            e.Graphics.DrawString("gesamt         männlich       weiblich", pr.Font10, pr.FColor, pX + 25, pY + 7)
            pY = pY + 12
            ' bts is the printed label, 5 for bucket 1 and 5 more per bucket, matching ix in the
            ' tally loops.
            bts = 5 : i13 = 0
            For ix = 1 To 16
                ' Empty buckets are skipped, so rows stay contiguous, each 5 mm below the previous
                ' one.
                If biColor(ix) > 0 Then
                    e.Graphics.DrawString("bicolor " & bts, pr.Font10, pr.FColor, pX + 5, pY)
                    pr.Right(biColor(ix).ToString, pX + 34, pY, pr.Font10, e)
                    pr.Right(iMännlich(ix).ToString, pX + 55, pY, pr.Font10, e)
                    pr.Right(iWeiblich(ix).ToString, pX + 76, pY, pr.Font10, e)
                    pY = pY + 5
                    ' yB moves down 5 whenever the new pY has passed it. With two rows in pass 1,
                    ' pY goes 182 to 187 (yB 175), then 187 to 192 (yB 180).
                    If pY > yB Then yB = yB + 5
                End If
                bts = bts + 5
            Next ix
        Next k

        ' Familien
        pY = yB - 2
        ' The family section hangs off yB: with yB 180, pY becomes 178, the separator sits at 192
        ' and the text starts at 196.
        pr.LineH(10, pY + 14, 276, e)
        pY = pY + 18
        ' Counts distinct family numbers 1 to 127 that have at least one unblocked member; Exit
        ' For leaves only the inner loop, so a large family counts once, and byFamilie 0 never
        ' counts.
        For bts = 1 To 127
            For i = 0 To DSA.maxDimDaten
                With Erwerber(i)
                    If .byGesperrt = 0 And .byFamilie = bts Then
                        btf = btf + 1
                        Exit For
                    End If
                End With
            Next i
        Next bts
        pX = 15
        If btf > 0 Then
            ' i7 and i8 are reused here as the family badge and pair badge counters.
            i7 = 0 : i8 = 0
            e.Graphics.DrawString(CStr(btf) & "  Familien im Bestand", pr.Font12B, pr.FColor, pX, pY)
            For bts = 1 To 127
                ' Only families that Familie_Urkunde accepts are tallied; the others add to
                ' neither badge count.
                If Familie_Urkunde(bts) = True Then
                    i1 = 0 : i2 = 0 : i3 = 0 : i4 = 0 : i5 = 0
                    For i = 0 To DSA.maxDimDaten
                        With Erwerber(i)
                            ' Records whose Nachname is "|" are left out. i2 counts unblocked
                            ' members holding a certificate, split by byGeneration into i5 (1), i4
                            ' (2) and i3 (3).
                            If .byFamilie = bts And .Nachname <> "|" And .byGesperrt = 0 Then
                                i1 = i1 + 1
                            End If
                            If .byFamilie = bts And .Nachname <> "|" Then
                                If (.byUrkunde > 0 And .byUrkunde < 4) And .byGesperrt = 0 Then
                                    i2 = i2 + 1
                                    If .byGeneration = 1 Then i5 = i5 + 1
                                    If .byGeneration = 2 Then i4 = i4 + 1
                                    If .byGeneration = 3 Then i3 = i3 + 1
                                End If
                            End If
                        End With
                    Next i
                    ' Exactly two certificates with none from generation 1 makes a pair badge only
                    ' when LSBNr is 1. Otherwise the family counts when i2 reaches
                    ' DSA.Fam_Anzahl_Urkunden; the same two-holder family under LSBNr 2 counts
                    ' only if that threshold is 2 or less.
                    If i2 = 2 And i5 = 0 And LSBNr = 1 Then
                        i8 += 1
                    Else
                        If i2 >= DSA.Fam_Anzahl_Urkunden Then i7 = i7 + 1
                    End If
                End If
            Next bts
            e.Graphics.DrawString(CStr(i7) & "  Familiensportabzeichen", pr.Font12B, pr.FColor, pX, pY + 10)
            ' The pair line is printed only when at least one pair was found.
            If i8 > 0 Then
                e.Graphics.DrawString(CStr(i8) & " Paar-Abzeichen", pr.Font12B, pr.FColor, pX, pY + 17)
            End If
        Else
            e.Graphics.DrawString("keine Familien im Bestand", pr.Font12B, pr.FColor, pX, pY)
            ' This branch is reached only with btf at 0, so it always prints "0 Familien".
            pr.Right(CStr(btf) & " Familien", pX + 116, pY, pr.Font10B, e)
        End If
        ' The report never continues onto a second page, however many bicolor rows were printed.
        e.HasMorePages = False
    End Sub

End Class
