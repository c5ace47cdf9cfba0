' Switches the forms and the in-memory participant records between three program modes, picked by
' DSA.flag_DSA_Modus, flag_MK_Modus and flag_BJS_Modus. The routine first puts every form into one
' baseline state: mode-specific groups, buttons, menu items and grid columns are hidden or
' disabled, grids are cleared and captions are restored. The branch for the active mode then
' switches on only what that mode needs, reads or checks its value files and re-evaluates the
' Erwerber records for activity, age class and lock state. After the branch, locks are counted,
' the settings are saved and the data path is shown in the status bar. The BJS branch can turn the
' flags back to DSA and call the routine again when the user declines to set up the BJS file.
Option Explicit On

Imports System.ComponentModel
Imports System.IO


Partial Public Class ClsDSA

    ''' <summary>
    ''' Takes no arguments; everything comes from shared state: the mode flags on DSA,
    ''' flag_Sportivationstag, flag_Intialisierung, DSA.akt_Jahr and the ProgVariablen paths. The
    ''' ElseIf chain lets the DSA flag win over MK and MK over BJS if several are set. If none is
    ''' set, only the baseline reset, the lock count, the settings save and the status-bar text run.
    ''' </summary>
    Sub MODUS_setzen()
        'DESCRIPTION: MODUS_setzen
        'vor:       --
        'Nach:      Versionsabhängige Einstellungen vornehmen

        If flag_schwerer_Datenfehler Then Exit Sub



        ' Search terms, the lock counter and the filled start-list marker are reset, so filters
        ' and start-list state from the previous mode are not carried into the new one.
        flag_DaGr_Startliste_gefüllt = False
        int_gesperrteDS = 0
        strSuchbegriff = ""
        strSuchbegriff_Filter = ""


        ' Start-and-finish printing is switched on for every mode; no branch below changes it
        ' again.
        Einstellungen.flag_StartundZiel_drucken = True



        'Ausblendunge:
        With frm_Dateneingabe

            ' Baseline block: mode-specific controls on the data-entry form are hidden or disabled
            ' first, and the branches further down switch back on only what their mode needs. This
            ' block must stay ahead of the branches, because a setting placed after them would
            ' override the mode's choice.
            .chk_nur_Fotosperre.Visible = False
            .rdb_SNr_drucken.Visible = False
            .rdb_Teilnehmerurkunde_drucken.Visible = False
            .btn_MK_Urkunde_drucken.Visible = False

            ' Header and width of xAK are restored to "AK" and 54 because the BJS branch renames
            ' the column to "GS" and narrows it to 28. Without this reset, a switch from BJS back
            ' to DSA would keep the BJS header.
            .DaGr_Erwerber.Columns("xxSparte").HeaderText = "Sparte"
            .DaGr_Erwerber.Columns("xAK").HeaderText = "AK"
            .DaGr_Erwerber.Columns("xAK").Width = 54


            .grp_MK.Visible = False
            .grp_BJS.Visible = False
            .grp_Sportwerte.Visible = False

            .WeitereFunktionenToolStripMenuItem.Enabled = False
            .DatenImportExportToolStripMenuItem.Enabled = False
            ' These three import items are enabled in the baseline. The MK branch disables all
            ' three again, the BJS branch disables pupil import and data import, and the DSA
            ' branch leaves them enabled.
            .SchülerdatenImportToolStripMenuItem.Enabled = True
            .DatenImportierenToolStripMenuItem.Enabled = True
            .SportplatzdateiToolStripMenuItem.Enabled = True


            .DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Enabled = False
            ' Clearing the participant grid keeps rows built for the previous mode from staying
            ' visible after the switch.
            .DaGr_Erwerber.Rows.Clear()


            .PatchBJSGruppenFalschToolStripMenuItem.Enabled = False

            .speziellePrüfungenToolStripMenuItem.Enabled = False
            .DatenintegrationToolStripMenuItem.Enabled = False

            ' Both Sportplatzdatei entries start hidden. Only the DSA branch shows
            ' SportplatzdateiToolStripMenuItem again; the Bundesjugendspiele variant stays hidden
            ' in every mode.
            .SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Visible = False
            .SportplatzdateiToolStripMenuItem.Visible = False
            .TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem.Visible = False
            .SportplatzdateiBundesjugendspieleAusDerAngezeigtenTabelleToolStripMenuItem.Visible = False


        End With

        ' Status-form baseline: the MK, BJS and DSA result grids and both filter groups are
        ' hidden, and the certificate radio buttons and bicolor checkbox are shown. The MK branch
        ' hides those again and shows DaGr_MK, the DSA branch shows DaGr_Erwerber, and the BJS
        ' branch shows DaGr_BJS.
        With frm_Status
            .chk_mit_Urk_drucken.Visible = False
            .rdb_KiLa_Liste.Visible = False
            .chk_Ausdruck_A4_zentriert.Visible = False

            ' Class columns start hidden and reappear only on a Sportivationstag: xxKlasse in DSA
            ' mode, xxxKlasse and xMKBeh in MK mode.
            .DaGr_MK.Columns("xxxKlasse").Visible = False
            .DaGr_Erwerber.Columns("xxKlasse").Visible = False

            .DaGr_MK.Columns("xMKBeh").Visible = False

            .chk_Prüferunterschriften_nutzen.Visible = False
            .btn_Drucken_Ergebnisliste_MK.Visible = False
            .lbl_Aktivierte_Disziplin.Visible = False

            .btn_BJS_Bericht_drucken.Visible = False
            .chk_BJS_Bericht_Jungen.Visible = False

            .lbl_Punkte_anzeigen.Visible = False

            .rdb_DS_mit_SNachw.Visible = True
            .rdb_DS_ohne_SNachw.Visible = True
            .rdb_Urkunden_bestellen.Visible = True
            .rdb_Urkundeninhaber_mit_SNachw.Visible = True
            .rdb_Urkundeninhaber_ohne_SNachw.Visible = True
            .chk_Bicolor.Visible = True


            .lbl_disziplinen.Visible = True

            .grp_Filter_BJS.Visible = False
            .grp_Filter_DSA.Visible = False


            .DaGr_Erwerber.Visible = False
            .DaGr_BJS.Visible = False
            .DaGr_MK.Visible = False

        End With

        ' New year, orders, year deletion and status start enabled. The MK branch disables orders
        ' and status, and the BJS branch disables orders, new year and year deletion.
        With frm_Hauptmenü
            .grp_Mehrkampf.Visible = False
            .btn_neues_Jahr.Enabled = True
            .btn_Bestellungen.Enabled = True
            .btn_Jahr_löschen.Enabled = True
            .btn_Status.Enabled = True
            ' The mode group is shown only when akt_Jahr is 2016 or later. Nothing in this routine
            ' hides it, so for an earlier year it keeps the visibility it already had.
            If DSA.akt_Jahr >= 2016 Then
                .grp_Modus.Visible = True
            End If

        End With

        ' All three settings groups start hidden. MK shows grp_MK_Einstellungen, BJS shows
        ' grp_BJS_Einstellungen only right after the BJS file is created, and
        ' grp_Schalter_Disziplinen stays hidden here in every mode.
        With frm_Einstellungen

            .grp_Schalter_Disziplinen.Visible = False
            .grp_BJS_Einstellungen.Visible = False
            .grp_MK_Einstellungen.Visible = False

            ' The sports-festival checkbox is hidden and unticked by default; only the DSA branch
            ' shows and ticks it, and only on a Sportivationstag.
            .chk_Sportfest.Visible = False
            .chk_Sportfest.Checked = False


        End With


        With frm_Ausdrucke

            ' Printout options are reapplied on every call, so changes the user made on
            ' frm_Ausdrucke do not survive a mode switch. The four group grids are emptied as
            ' well.
            .chk_Kurzstrecke_Laufen_zweimal.Checked = True
            .chk_Startliste_bei_Druckvorschau_erstellen.Checked = False
            .chk_Analyse_aktive_Disziplinen.Checked = True
            .DaGr_Gruppe1.Rows.Clear()
            .DaGr_Gruppe2.Rows.Clear()
            .DaGr_Gruppe3.Rows.Clear()
            .DaGr_Gruppe4.Rows.Clear()

            ' Extra Bestenliste columns start hidden. On a Sportivationstag xRiege comes back in
            ' DSA and MK and xKlasse only in DSA, while xAlter stays hidden in every mode.
            .DaGr_Bestenliste.Columns("xRiege").Visible = False
            .DaGr_Bestenliste.Columns("xAlter").Visible = False
            .DaGr_Bestenliste.Columns("xKlasse").Visible = False


            .btn_KiLa_Liste.Visible = False
            .btn_Serie_Kinder_Wertungskarte.Visible = False
            .btn_Serie_Teilnehmerurkunden.Visible = False
            .btn_Serie_MK_prüfkarte.Visible = False

            ' Print buttons and family options are enabled as baseline. MK and BJS disable nearly
            ' the same set, except that BJS leaves btn_Sammellaufzettel enabled.
            .btn_nurUrkunden.Enabled = True
            .btn_ohneUrkunde.Enabled = True
            .btn_Laufzettel_Satz_drucken.Enabled = True
            .btn_Sammellaufzettel.Enabled = True
            .btn_Bedingungen_drucken.Enabled = True
            .btn_Bericht_Familien.Enabled = True
            .btn_Bericht_Urkunden.Enabled = True
            .btn_Bericht_bicolor.Enabled = True
            .rdb_Familienmitglieder_alle.Enabled = True
            ' Alphabetical ordering is selected again on every call.
            .rdb_Ordnung_alpha.Checked = True
            .chk_Familienmitglieder_mitUrkunde.Enabled = True


        End With

        ' The start-list baseline matches DSA: the Erwerber grid is visible, the BJS grids are
        ' hidden and the medal labels are restored. This is needed because the BJS branch renames
        ' Bronze and Silber and hides Gold.
        With frm_StartlistenEingabe
            .btn_Wert_löschen.Visible = True
            .DaGr_Startlisten.Rows.Clear()
            .DaGr_Prüfer.Visible = True

            .DaGr_Erwerber.Visible = True
            .DaGr_BJS.Visible = False
            .DaGr_BJS_Wertung.Visible = False

            .lbl_Bronze.Text = "Bronze"
            .lbl_Silber.Text = "Silber"
            .lbl_Gold.Text = "Gold"
            .lbl_Gold.Visible = True


        End With


        ' Hidden by default; only the DSA branch shows it again.
        frm_Auswertungen.btn_Disziplinenverteilung.Visible = False

        With frm_Riegen
            .lbl_info_Disziplinen.Visible = False
        End With


        ' Only the first mode flag found set in the order DSA, MK, BJS takes effect.
        If DSA.flag_DSA_Modus Then

            ' The association-file and DSA value-file version checks run only during program
            ' initialisation, so a later switch into DSA skips them. The MK and BJS branches check
            ' their value files on every call.
            If flag_Intialisierung Then
                VersionVerbandsDatei_prüfen()
                VersionWerteDateien_DSA_prüfen()
            End If

            'Erweiterung DSA14: 9.Dez.2013

            If DSA.flag_Abz_auch_für_Jugendliche Then
                ' Age from which the Abz value can be edited: 11 when
                ' flag_Abz_auch_für_Jugendliche is set, otherwise 17. Outside DSA mode this
                ' variable is not touched and keeps its last value.
                Alter_ab_Abz_bearbeitbar = 11

            Else
                Alter_ab_Abz_bearbeitbar = 17
            End If


            ' The baseline shows this button and DSA hides it again, so it is visible only in MK
            ' and BJS modes.
            frm_StartlistenEingabe.btn_Wert_löschen.Visible = False
            frm_Auswertungen.btn_Disziplinenverteilung.Visible = True

            With frm_Dateneingabe
                .TrainingsergebnisseAusDerAngezeigtenTabelleInEinecsvDateiToolStripMenuItem.Visible = True

                ' A Sportivationstag adds photo-lock filtering and the start-number and
                ' participant-certificate print options.
                If flag_Sportivationstag Then
                    .chk_nur_Fotosperre.Visible = True
                    .rdb_SNr_drucken.Visible = True
                    frm_Dateneingabe.rdb_Teilnehmerurkunde_drucken.Visible = True
                End If

                ' When Kundendaten.byOrgForm is 1 the Sparte column is relabelled "Klasse"; any
                ' other value keeps the baseline header "Sparte".
                If Kundendaten.byOrgForm = 1 Then
                    .DaGr_Erwerber.Columns("xxSparte").HeaderText = "Klasse"
                End If
                .grp_behindert_prozent.Visible = True

                ' Only the DSA branch touches xKlasse on the data-entry grid, so in MK and BJS
                ' mode it keeps whatever visibility it last had.
                .DaGr_Erwerber.Columns("xKlasse").Visible = False

                .SportplatzdateiToolStripMenuItem.Visible = True
                .DatenintegrationToolStripMenuItem.Enabled = True
                .DatenImportExportToolStripMenuItem.Enabled = True
                .DatenübernahmeAusBundesjugendspielenToolStripMenuItem.Enabled = True
                .lbl_BehinderungsModus.Text = "Behinderungsklassen im ""DSA""-Modus"

                .grp_Sportwerte.Visible = True

                .speziellePrüfungenToolStripMenuItem.Enabled = True
                .WeitereFunktionenToolStripMenuItem.Enabled = True

                ' Captions 1 to 23 come from strBehindertenklasse, which is read from index 1
                ' upward. The BJS branch overwrites captions 1 to 12 from strBehindertenklasse_BJS
                ' and hides 13 to 23, so the DSA table needs entries up to 23 and the BJS table up
                ' to 12.
                .rdb_behKl_01.Text = strBehindertenklasse(1)
                .rdb_BehKL_02.Text = strBehindertenklasse(2)
                .rdb_BehKl_03.Text = strBehindertenklasse(3)
                .rdb_BehKl_04.Text = strBehindertenklasse(4)
                .rdb_BehKl_05.Text = strBehindertenklasse(5)
                .rdb_BehKl_06.Text = strBehindertenklasse(6)
                .rdb_BehKl_07.Text = strBehindertenklasse(7)
                .rdb_BehKl_08.Text = strBehindertenklasse(8)
                .rdb_BehKl_09.Text = strBehindertenklasse(9)
                .rdb_BehKl_10.Text = strBehindertenklasse(10)
                .rdb_BehKl_11.Text = strBehindertenklasse(11)
                .rdb_BehKl_12.Text = strBehindertenklasse(12)

                .rdb_BehKl_13.Text = strBehindertenklasse(13)
                .rdb_BehKl_14.Text = strBehindertenklasse(14)
                .rdb_BehKl_15.Text = strBehindertenklasse(15)
                .rdb_BehKl_16.Text = strBehindertenklasse(16)
                .rdb_BehKl_17.Text = strBehindertenklasse(17)
                .rdb_BehKl_18.Text = strBehindertenklasse(18)
                .rdb_BehKl_19.Text = strBehindertenklasse(19)
                .rdb_BehKl_20.Text = strBehindertenklasse(20)
                .rdb_BehKl_21.Text = strBehindertenklasse(21)
                .rdb_BehKl_22.Text = strBehindertenklasse(22)
                .rdb_BehKl_23.Text = strBehindertenklasse(23)

                ' Buttons 13 to 23 are shown again because the BJS branch hides them. Without
                ' this, a switch from BJS back to DSA would leave them hidden.
                .rdb_BehKl_13.Visible = True
                .rdb_BehKl_14.Visible = True
                .rdb_BehKl_15.Visible = True
                .rdb_BehKl_16.Visible = True
                .rdb_BehKl_17.Visible = True
                .rdb_BehKl_18.Visible = True
                .rdb_BehKl_19.Visible = True
                .rdb_BehKl_20.Visible = True
                .rdb_BehKl_21.Visible = True
                .rdb_BehKl_22.Visible = True
                .rdb_BehKl_23.Visible = True
                ' The test is strictly greater than 2017, so classes 16 and 23 stay selectable for
                ' 2017 itself. No branch here enables them again, so they stay disabled if the
                ' year is later lowered in the same session.
                If DSA.akt_Jahr > 2017 Then
                    .rdb_BehKl_16.Enabled = False
                    .rdb_BehKl_23.Enabled = False

                End If

            End With

            With frm_Hauptmenü
                .rdb_DSA_Modus.Checked = True
                .grp_Mehrkampf.Visible = False
                .btn_Status.Text = "Status" & lf1 & "Sportabzeichen"
                .btn_Bestellungen.Enabled = True

            End With

            ' Lets pending window messages run so the changed forms repaint before the file
            ' reading and the record loop below start.
            Application.DoEvents()

            With frm_Status
                ' The KiLa list and the class column are added only on a Sportivationstag.
                If flag_Sportivationstag Then
                    .rdb_KiLa_Liste.Visible = True
                    .DaGr_Erwerber.Columns("xxKlasse").Visible = True

                End If
                .lbl_Punkte_anzeigen.Visible = True
                .grp_Filter_DSA.Visible = True

                .DaGr_Erwerber.Visible = True

            End With


            With frm_Ausdrucke
                .chk_Analyse_aktive_Disziplinen.Checked = True


                ' lbl_Modus on frm_Ausdrucke and on frm_Riegen is set in each of the three
                ' branches, so both labels name the mode just chosen.
                .lbl_Modus.Text = "aktiv:" + lf1 + "DSA-Modus"

                ' The xDatensatz header reads "DS" here and "Pkte." in MK and BJS. xGruppe1 is
                ' renamed only in this branch.
                .DaGr_Bestenliste.Columns("xGruppe1").HeaderText = "Gruppe1"
                .DaGr_Bestenliste.Columns("xDatensatz").HeaderText = "DS"

                .rdb_Filter_Gruppe2.Visible = True

                If flag_Sportivationstag Then
                    .btn_Serie_Teilnehmerurkunden.Visible = True
                    .btn_Serie_Kinder_Wertungskarte.Visible = True

                    .btn_KiLa_Liste.Visible = True

                    .DaGr_Bestenliste.Columns("xRiege").Visible = True
                    .DaGr_Bestenliste.Columns("xKlasse").Visible = True

                End If

            End With

            With frm_Riegen
                .lbl_info_Disziplinen.Visible = True
                .lbl_Modus.Text = "Modus: DSA"

            End With

            ' The disability report image is checked only when flag_Behinderte_im_Programm is set,
            ' and only in the ProgVariablen.PfadFormulare folder.
            If flag_Behinderte_im_Programm Then
                ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadFormulare, "Gutachten_Behindert.jpg")
            End If


            ' Value files and age classes are read before the record loop below assigns age
            ' classes. Sportwerte come from the year folder, and belegtDaten is reset to 0 because
            ' the loop counts it up from scratch.
            WerteDateienDSA_undAKs_einlesen()
            ClassDSA.Werte_nächstes_Jahr_vorhanden_prüfen()
            Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
            DSA.belegtDaten = 0

            ' Minimum age for a record to become active: 6 normally, 1 on a Sportivationstag. For
            ' example, a record with intAlter 4 stays inactive in a normal DSA session but becomes
            ' active on a Sportivationstag.
            Dim byMin_Alter As Byte = 6

            If flag_Sportivationstag Then
                byMin_Alter = 1
                frm_Einstellungen.chk_Sportfest.Visible = True
                frm_Einstellungen.chk_Sportfest.Checked = True
            End If


            ' Every slot from 0 through maxDimDaten inclusive is visited. Each first becomes
            ' inactive and unlocked. Only slots whose Nachname is not exactly "|" and whose age
            ' reaches byMin_Alter become active, are counted in belegtDaten and take their lock
            ' from byDSAgesperrt, so inactive slots keep lock 0.
            For i As Integer = 0 To DSA.maxDimDaten Step 1

                With Erwerber(i)
                    .byaktiv = 0
                    .byGesperrt = 0

                    If flag_Sportivationstag Then
                        ' On a Sportivationstag the deleted mark is cleared for every slot, active
                        ' or not.
                        .Flag_DS_gelöscht = False
                    End If

                    ' "=" binds tighter than Not, so the test reads Not (Nachname = "|"). And
                    ' evaluates both comparisons on every pass.
                    If Not .Nachname = "|" And .intAlter >= byMin_Alter Then
                        .byGesperrt = .byDSAgesperrt
                        DSA.belegtDaten += 1
                        .byaktiv = 1
                        ' byAK is derived from the age first because the AK text on the next line
                        ' is built from byAK and byGeschlecht. Swapping the two lines would build
                        ' the text from the previous byAK.
                        .byAK = ClassDSA.ByAK_feststellen(.intAlter)

                        .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)

                    End If

                End With
            Next

            ' All records are written back to the year folder after the loop, so the recalculated
            ' activity, lock and age-class fields are stored.
            Erwerber_speichern(ProgVariablen.PfadDSA_Jahr)

            ' DSA start lists sit in a Startlisten subfolder of the year path. BJS uses
            ' Startlisten_BJS, and the MK branch leaves the path unchanged.
            ProgVariablen.PfadStartlisten = ProgVariablen.PfadDSA_Jahr + "Startlisten\"

            ClassDSA.Riegen_einlesen()

            ' Locks are counted here and again after the If chain, so in DSA mode
            ' Anzahl_Sperren_feststellen runs twice.
            ClassDSA.Anzahl_Sperren_feststellen()


            Application.DoEvents()
        ElseIf DSA.flag_MK_Modus Then
            ' Unlike DSA, the MK value-file check runs on every switch into MK mode, not only
            ' during initialisation.
            VersionWerteDateien_MK_prüfen()

            ' Factor table filled in code. The third index selects a block, the second index runs
            ' from 15 to 26 inside a block, and the first index is 0 or 1. For example, after this
            ' line a read of (0, 20, 1) gives 0.813.
            sngMK_AKFaktoren(0, 15, 1) = 0.989
            sngMK_AKFaktoren(0, 16, 1) = 0.9538
            sngMK_AKFaktoren(0, 17, 1) = 0.9186
            sngMK_AKFaktoren(0, 18, 1) = 0.8834
            sngMK_AKFaktoren(0, 19, 1) = 0.8482
            sngMK_AKFaktoren(0, 20, 1) = 0.813
            sngMK_AKFaktoren(0, 21, 1) = 0.7778
            sngMK_AKFaktoren(0, 22, 1) = 0.7386
            sngMK_AKFaktoren(0, 23, 1) = 0.694
            sngMK_AKFaktoren(0, 24, 1) = 0.641
            sngMK_AKFaktoren(0, 25, 1) = 0.575
            sngMK_AKFaktoren(0, 26, 1) = 0.4898


            ' The same twelve second-index positions for first index 1.
            sngMK_AKFaktoren(1, 15, 1) = 0.9859
            sngMK_AKFaktoren(1, 16, 1) = 0.9568
            sngMK_AKFaktoren(1, 17, 1) = 0.9277
            sngMK_AKFaktoren(1, 18, 1) = 0.8986
            sngMK_AKFaktoren(1, 19, 1) = 0.8695
            sngMK_AKFaktoren(1, 20, 1) = 0.8404
            sngMK_AKFaktoren(1, 21, 1) = 0.8101
            sngMK_AKFaktoren(1, 22, 1) = 0.7772
            sngMK_AKFaktoren(1, 23, 1) = 0.7399
            sngMK_AKFaktoren(1, 24, 1) = 0.6957
            sngMK_AKFaktoren(1, 25, 1) = 0.6413
            sngMK_AKFaktoren(1, 26, 1) = 0.5725

            ' MK2 bis MK5  entspricht  MK2 des Jahres 2009 

            sngMK_AKFaktoren(0, 15, 2) = 0.99
            ' Block 2 is block 1 shifted up by exactly 0.001 at every position with the same first
            ' index, e.g. (0,16,2) = 0.9548 against (0,16,1) = 0.9538.
            sngMK_AKFaktoren(0, 16, 2) = 0.9548
            sngMK_AKFaktoren(0, 17, 2) = 0.9196
            sngMK_AKFaktoren(0, 18, 2) = 0.8844
            sngMK_AKFaktoren(0, 19, 2) = 0.8492
            sngMK_AKFaktoren(0, 20, 2) = 0.814
            sngMK_AKFaktoren(0, 21, 2) = 0.7788
            sngMK_AKFaktoren(0, 22, 2) = 0.7396
            sngMK_AKFaktoren(0, 23, 2) = 0.695
            sngMK_AKFaktoren(0, 24, 2) = 0.642
            sngMK_AKFaktoren(0, 25, 2) = 0.576
            sngMK_AKFaktoren(0, 26, 2) = 0.4908


            sngMK_AKFaktoren(1, 15, 2) = 0.9869
            sngMK_AKFaktoren(1, 16, 2) = 0.9578
            sngMK_AKFaktoren(1, 17, 2) = 0.9287
            sngMK_AKFaktoren(1, 18, 2) = 0.8996
            sngMK_AKFaktoren(1, 19, 2) = 0.8705
            sngMK_AKFaktoren(1, 20, 2) = 0.8414
            sngMK_AKFaktoren(1, 21, 2) = 0.8111
            sngMK_AKFaktoren(1, 22, 2) = 0.7782
            sngMK_AKFaktoren(1, 23, 2) = 0.7409
            sngMK_AKFaktoren(1, 24, 2) = 0.6967
            sngMK_AKFaktoren(1, 25, 2) = 0.6423
            sngMK_AKFaktoren(1, 26, 2) = 0.5735


            ' In block 3 the first-index-0 values from position 15 to 21 fall by a constant 0.036,
            ' e.g. 0.9702 - 0.036 = 0.9342. From position 22 on the steps grow larger.
            sngMK_AKFaktoren(0, 15, 3) = 0.9702
            sngMK_AKFaktoren(0, 16, 3) = 0.9342
            sngMK_AKFaktoren(0, 17, 3) = 0.8982
            sngMK_AKFaktoren(0, 18, 3) = 0.8622
            sngMK_AKFaktoren(0, 19, 3) = 0.8262
            sngMK_AKFaktoren(0, 20, 3) = 0.7902
            sngMK_AKFaktoren(0, 21, 3) = 0.7542
            sngMK_AKFaktoren(0, 22, 3) = 0.7068
            sngMK_AKFaktoren(0, 23, 3) = 0.6545
            sngMK_AKFaktoren(0, 24, 3) = 0.5857
            sngMK_AKFaktoren(0, 25, 3) = 0.4932
            sngMK_AKFaktoren(0, 26, 3) = 0.36

            sngMK_AKFaktoren(1, 15, 3) = 0.9837
            sngMK_AKFaktoren(1, 16, 3) = 0.9536
            sngMK_AKFaktoren(1, 17, 3) = 0.9235
            sngMK_AKFaktoren(1, 18, 3) = 0.8934
            sngMK_AKFaktoren(1, 19, 3) = 0.8633
            sngMK_AKFaktoren(1, 20, 3) = 0.8332
            sngMK_AKFaktoren(1, 21, 3) = 0.8007
            sngMK_AKFaktoren(1, 22, 3) = 0.7642
            sngMK_AKFaktoren(1, 23, 3) = 0.7215
            sngMK_AKFaktoren(1, 24, 3) = 0.6697
            sngMK_AKFaktoren(1, 25, 3) = 0.6051
            sngMK_AKFaktoren(1, 26, 3) = 0.5231

            sngMK_AKFaktoren(0, 15, 4) = 0.9799
            sngMK_AKFaktoren(0, 16, 4) = 0.9391
            sngMK_AKFaktoren(0, 17, 4) = 0.8983
            sngMK_AKFaktoren(0, 18, 4) = 0.8575
            sngMK_AKFaktoren(0, 19, 4) = 0.8167
            sngMK_AKFaktoren(0, 20, 4) = 0.7715
            sngMK_AKFaktoren(0, 21, 4) = 0.7201
            sngMK_AKFaktoren(0, 22, 4) = 0.6602
            sngMK_AKFaktoren(0, 23, 4) = 0.5889
            sngMK_AKFaktoren(0, 24, 4) = 0.5026
            sngMK_AKFaktoren(0, 25, 4) = 0.3969
            sngMK_AKFaktoren(0, 26, 4) = 0.2665

            sngMK_AKFaktoren(1, 15, 4) = 0.9654
            sngMK_AKFaktoren(1, 16, 4) = 0.9354
            sngMK_AKFaktoren(1, 17, 4) = 0.9054
            sngMK_AKFaktoren(1, 18, 4) = 0.8754
            sngMK_AKFaktoren(1, 19, 4) = 0.8454
            sngMK_AKFaktoren(1, 20, 4) = 0.8154
            sngMK_AKFaktoren(1, 21, 4) = 0.7836
            sngMK_AKFaktoren(1, 22, 4) = 0.746
            sngMK_AKFaktoren(1, 23, 4) = 0.6984
            sngMK_AKFaktoren(1, 24, 4) = 0.6363
            sngMK_AKFaktoren(1, 25, 4) = 0.5548
            sngMK_AKFaktoren(1, 26, 4) = 0.4485

            sngMK_AKFaktoren(0, 15, 5) = 0.9951
            sngMK_AKFaktoren(0, 16, 5) = 0.9537
            sngMK_AKFaktoren(0, 17, 5) = 0.9123
            sngMK_AKFaktoren(0, 18, 5) = 0.8709
            sngMK_AKFaktoren(0, 19, 5) = 0.8295
            sngMK_AKFaktoren(0, 20, 5) = 0.7848
            sngMK_AKFaktoren(0, 21, 5) = 0.7342
            sngMK_AKFaktoren(0, 22, 5) = 0.6752
            sngMK_AKFaktoren(0, 23, 5) = 0.6053
            sngMK_AKFaktoren(0, 24, 5) = 0.522
            sngMK_AKFaktoren(0, 25, 5) = 0.4228
            sngMK_AKFaktoren(0, 26, 5) = 0.3052

            sngMK_AKFaktoren(1, 15, 6) = 0.9913
            sngMK_AKFaktoren(1, 16, 6) = 0.9519
            sngMK_AKFaktoren(1, 17, 6) = 0.9125
            sngMK_AKFaktoren(1, 18, 6) = 0.8731
            sngMK_AKFaktoren(1, 19, 6) = 0.8337
            sngMK_AKFaktoren(1, 20, 6) = 0.7939
            sngMK_AKFaktoren(1, 21, 6) = 0.7529
            sngMK_AKFaktoren(1, 22, 6) = 0.7079
            sngMK_AKFaktoren(1, 23, 6) = 0.6556
            sngMK_AKFaktoren(1, 24, 6) = 0.592
            sngMK_AKFaktoren(1, 25, 6) = 0.5121
            sngMK_AKFaktoren(1, 26, 6) = 0.4095

            ' Zero entries are assigned explicitly, so reading such a combination returns 0 rather
            ' than a value left in the array earlier.
            sngMK_AKFaktoren(0, 15, 7) = 0.0000
            sngMK_AKFaktoren(0, 16, 7) = 1.1834
            sngMK_AKFaktoren(0, 17, 7) = 1.0914
            sngMK_AKFaktoren(0, 18, 7) = 1.0964
            sngMK_AKFaktoren(0, 19, 7) = 1.0044
            sngMK_AKFaktoren(0, 20, 7) = 0.9924
            sngMK_AKFaktoren(0, 21, 7) = 0.9004
            sngMK_AKFaktoren(0, 22, 7) = 0.8084
            sngMK_AKFaktoren(0, 23, 7) = 0.7114
            sngMK_AKFaktoren(0, 24, 7) = 0.5946
            sngMK_AKFaktoren(0, 25, 7) = 0.4391
            sngMK_AKFaktoren(0, 26, 7) = 0.2209

            sngMK_AKFaktoren(1, 15, 7) = 0.0
            sngMK_AKFaktoren(1, 16, 7) = 0.0
            sngMK_AKFaktoren(1, 17, 7) = 0.0
            sngMK_AKFaktoren(1, 18, 7) = 0.0
            sngMK_AKFaktoren(1, 19, 7) = 0.0
            sngMK_AKFaktoren(1, 20, 7) = 0.0
            sngMK_AKFaktoren(1, 21, 7) = 0.0
            sngMK_AKFaktoren(1, 22, 7) = 1.022
            sngMK_AKFaktoren(1, 23, 7) = 0.9845
            sngMK_AKFaktoren(1, 24, 7) = 0.8912
            sngMK_AKFaktoren(1, 25, 7) = 0.8344
            sngMK_AKFaktoren(1, 26, 7) = 0.7496

            ' Block 8 holds a non-zero factor only at position 15 for first index 0 and at
            ' positions 18 to 21 for first index 1.
            sngMK_AKFaktoren(0, 15, 8) = 0.9852
            sngMK_AKFaktoren(0, 16, 8) = 0.0
            sngMK_AKFaktoren(0, 17, 8) = 0.0
            sngMK_AKFaktoren(0, 18, 8) = 0.0
            sngMK_AKFaktoren(0, 19, 8) = 0.0
            sngMK_AKFaktoren(0, 20, 8) = 0.0
            sngMK_AKFaktoren(0, 21, 8) = 0.0
            sngMK_AKFaktoren(0, 22, 8) = 0.0
            sngMK_AKFaktoren(0, 23, 8) = 0.0
            sngMK_AKFaktoren(0, 24, 8) = 0.0
            sngMK_AKFaktoren(0, 25, 8) = 0.0
            sngMK_AKFaktoren(0, 26, 8) = 0.0


            sngMK_AKFaktoren(1, 15, 8) = 0.0
            sngMK_AKFaktoren(1, 16, 8) = 0.0
            sngMK_AKFaktoren(1, 17, 8) = 0.0
            sngMK_AKFaktoren(1, 18, 8) = 0.9604
            sngMK_AKFaktoren(1, 19, 8) = 0.9229
            sngMK_AKFaktoren(1, 20, 8) = 0.9012
            sngMK_AKFaktoren(1, 21, 8) = 0.8637
            sngMK_AKFaktoren(1, 22, 8) = 0.0
            sngMK_AKFaktoren(1, 23, 8) = 0.0
            sngMK_AKFaktoren(1, 24, 8) = 0.0
            sngMK_AKFaktoren(1, 25, 8) = 0.0
            sngMK_AKFaktoren(1, 26, 8) = 0.0


            sngMK_AKFaktoren(1, 15, 9) = 0.9901
            sngMK_AKFaktoren(1, 16, 9) = 0.9526
            sngMK_AKFaktoren(1, 17, 9) = 0.9151
            sngMK_AKFaktoren(1, 18, 9) = 0.0
            sngMK_AKFaktoren(1, 19, 9) = 0.0
            sngMK_AKFaktoren(1, 20, 9) = 0.0
            sngMK_AKFaktoren(1, 21, 9) = 0.0
            sngMK_AKFaktoren(1, 22, 9) = 0.0
            sngMK_AKFaktoren(1, 23, 9) = 0.0
            sngMK_AKFaktoren(1, 24, 9) = 0.0
            sngMK_AKFaktoren(1, 25, 9) = 0.0
            sngMK_AKFaktoren(1, 26, 9) = 0.0


            ' From block 10 on, most values rise with the second index instead of falling, e.g.
            ' (0,15,10) = 1.0512 up to (0,26,10) = 2.3261.
            sngMK_AKFaktoren(0, 15, 10) = 1.0512
            sngMK_AKFaktoren(0, 16, 10) = 1.1036
            sngMK_AKFaktoren(0, 17, 10) = 1.1614
            sngMK_AKFaktoren(0, 18, 10) = 1.2256
            sngMK_AKFaktoren(0, 19, 10) = 1.2973
            sngMK_AKFaktoren(0, 20, 10) = 1.3779
            sngMK_AKFaktoren(0, 21, 10) = 1.4708
            sngMK_AKFaktoren(0, 22, 10) = 1.5795
            sngMK_AKFaktoren(0, 23, 10) = 1.7094
            sngMK_AKFaktoren(0, 24, 10) = 1.8681
            sngMK_AKFaktoren(0, 25, 10) = 2.0673
            sngMK_AKFaktoren(0, 26, 10) = 2.3261

            sngMK_AKFaktoren(1, 15, 10) = 1.026
            sngMK_AKFaktoren(1, 16, 10) = 1.0486
            sngMK_AKFaktoren(1, 17, 10) = 1.1022
            sngMK_AKFaktoren(1, 18, 10) = 1.1617
            sngMK_AKFaktoren(1, 19, 10) = 1.228
            sngMK_AKFaktoren(1, 20, 10) = 1.3025
            sngMK_AKFaktoren(1, 21, 10) = 1.3869
            sngMK_AKFaktoren(1, 22, 10) = 1.6949
            sngMK_AKFaktoren(1, 23, 10) = 1.8733
            sngMK_AKFaktoren(1, 24, 10) = 2.0938
            sngMK_AKFaktoren(1, 25, 10) = 2.373
            sngMK_AKFaktoren(1, 26, 10) = 2.7382

            sngMK_AKFaktoren(0, 15, 11) = 1.082
            sngMK_AKFaktoren(0, 16, 11) = 1.1451
            sngMK_AKFaktoren(0, 17, 11) = 1.2159
            sngMK_AKFaktoren(0, 18, 11) = 1.2961
            sngMK_AKFaktoren(0, 19, 11) = 1.3877
            sngMK_AKFaktoren(0, 20, 11) = 1.4932
            sngMK_AKFaktoren(0, 21, 11) = 1.616
            sngMK_AKFaktoren(0, 22, 11) = 1.7854
            sngMK_AKFaktoren(0, 23, 11) = 2.0333
            sngMK_AKFaktoren(0, 24, 11) = 2.4342
            sngMK_AKFaktoren(0, 25, 11) = 3.202
            sngMK_AKFaktoren(0, 26, 11) = 4.8402


            sngMK_AKFaktoren(1, 15, 11) = 1.0168
            sngMK_AKFaktoren(1, 16, 11) = 1.0773
            sngMK_AKFaktoren(1, 17, 11) = 1.1481
            sngMK_AKFaktoren(1, 18, 11) = 1.2272
            sngMK_AKFaktoren(1, 19, 11) = 1.3182
            sngMK_AKFaktoren(1, 20, 11) = 1.4236
            sngMK_AKFaktoren(1, 21, 11) = 1.5475
            ' Positions 22 to 26 for first index 1 carry the same values as block 10 at those
            ' positions, 1.6949 through 2.7382.
            sngMK_AKFaktoren(1, 22, 11) = 1.6949
            sngMK_AKFaktoren(1, 23, 11) = 1.8733
            sngMK_AKFaktoren(1, 24, 11) = 2.0938
            sngMK_AKFaktoren(1, 25, 11) = 2.373
            sngMK_AKFaktoren(1, 26, 11) = 2.7382

            sngMK_AKFaktoren(0, 15, 12) = 1.05
            sngMK_AKFaktoren(0, 16, 12) = 1.1101
            sngMK_AKFaktoren(0, 17, 12) = 1.1776
            sngMK_AKFaktoren(0, 18, 12) = 1.2538
            sngMK_AKFaktoren(0, 19, 12) = 1.3405
            sngMK_AKFaktoren(0, 20, 12) = 1.44
            sngMK_AKFaktoren(0, 21, 12) = 1.5557
            sngMK_AKFaktoren(0, 22, 12) = 1.69435
            sngMK_AKFaktoren(0, 23, 12) = 1.8695
            sngMK_AKFaktoren(0, 24, 12) = 2.1645
            sngMK_AKFaktoren(0, 25, 12) = 2.9154
            ' Position 26 of block 12 is 0 for first index 0, while first index 1 holds 2.5031
            ' there.
            sngMK_AKFaktoren(0, 26, 12) = 0


            sngMK_AKFaktoren(1, 15, 12) = 1.0317
            sngMK_AKFaktoren(1, 16, 12) = 1.0899
            sngMK_AKFaktoren(1, 17, 12) = 1.1551
            sngMK_AKFaktoren(1, 18, 12) = 1.2286
            sngMK_AKFaktoren(1, 19, 12) = 1.3121
            sngMK_AKFaktoren(1, 20, 12) = 1.4078
            sngMK_AKFaktoren(1, 21, 12) = 1.5186
            sngMK_AKFaktoren(1, 22, 12) = 1.6482
            sngMK_AKFaktoren(1, 23, 12) = 1.8021
            sngMK_AKFaktoren(1, 24, 12) = 1.9876
            sngMK_AKFaktoren(1, 25, 12) = 2.2158
            sngMK_AKFaktoren(1, 26, 12) = 2.5031

            sngMK_AKFaktoren(1, 15, 13) = 1.0372
            sngMK_AKFaktoren(1, 16, 13) = 1.1137
            sngMK_AKFaktoren(1, 17, 13) = 1.2023
            sngMK_AKFaktoren(1, 18, 13) = 0
            sngMK_AKFaktoren(1, 19, 13) = 0
            sngMK_AKFaktoren(1, 20, 13) = 0
            sngMK_AKFaktoren(1, 21, 13) = 0
            sngMK_AKFaktoren(1, 22, 13) = 0
            sngMK_AKFaktoren(1, 23, 13) = 0
            sngMK_AKFaktoren(1, 24, 13) = 0
            sngMK_AKFaktoren(1, 25, 13) = 0
            sngMK_AKFaktoren(1, 26, 13) = 0

            sngMK_AKFaktoren(1, 15, 14) = 0.0
            sngMK_AKFaktoren(1, 16, 14) = 0.0
            sngMK_AKFaktoren(1, 17, 14) = 0.0
            sngMK_AKFaktoren(1, 18, 14) = 1.1721
            sngMK_AKFaktoren(1, 19, 14) = 1.2706
            sngMK_AKFaktoren(1, 20, 14) = 0.0
            sngMK_AKFaktoren(1, 21, 14) = 0.0
            sngMK_AKFaktoren(1, 22, 14) = 0.0
            sngMK_AKFaktoren(1, 23, 14) = 0.0
            sngMK_AKFaktoren(1, 24, 14) = 0.0
            sngMK_AKFaktoren(1, 25, 14) = 0.0
            sngMK_AKFaktoren(1, 26, 14) = 0.0


            sngMK_AKFaktoren(1, 15, 15) = 0.0
            sngMK_AKFaktoren(1, 16, 15) = 0.0
            sngMK_AKFaktoren(1, 17, 15) = 0.0
            sngMK_AKFaktoren(1, 18, 15) = 0.0
            sngMK_AKFaktoren(1, 19, 15) = 0.0
            sngMK_AKFaktoren(1, 20, 15) = 1.2482
            sngMK_AKFaktoren(1, 21, 15) = 1.3607
            sngMK_AKFaktoren(1, 22, 15) = 0.0
            sngMK_AKFaktoren(1, 23, 15) = 0.0
            sngMK_AKFaktoren(1, 24, 15) = 0.0
            sngMK_AKFaktoren(1, 25, 15) = 0.0
            sngMK_AKFaktoren(1, 26, 15) = 0.0


            sngMK_AKFaktoren(0, 15, 16) = 1.0368
            sngMK_AKFaktoren(0, 16, 16) = 1.11
            sngMK_AKFaktoren(0, 17, 16) = 1.1943
            sngMK_AKFaktoren(0, 18, 16) = 0.0
            sngMK_AKFaktoren(0, 19, 16) = 0.0
            sngMK_AKFaktoren(0, 20, 16) = 0.0
            sngMK_AKFaktoren(0, 21, 16) = 0.0
            sngMK_AKFaktoren(0, 22, 16) = 0.0
            sngMK_AKFaktoren(0, 23, 16) = 0.0
            sngMK_AKFaktoren(0, 24, 16) = 0.0
            sngMK_AKFaktoren(0, 25, 16) = 0.0
            sngMK_AKFaktoren(0, 26, 16) = 0.0

            sngMK_AKFaktoren(1, 15, 16) = 0.0
            sngMK_AKFaktoren(1, 16, 16) = 0.0
            sngMK_AKFaktoren(1, 17, 16) = 0.0
            sngMK_AKFaktoren(1, 18, 16) = 0.0
            sngMK_AKFaktoren(1, 19, 16) = 0.0
            sngMK_AKFaktoren(1, 20, 16) = 0.0
            sngMK_AKFaktoren(1, 21, 16) = 0.0
            sngMK_AKFaktoren(1, 22, 16) = 1.3471
            sngMK_AKFaktoren(1, 23, 16) = 1.479
            sngMK_AKFaktoren(1, 24, 16) = 0.0
            sngMK_AKFaktoren(1, 25, 16) = 0.0
            sngMK_AKFaktoren(1, 26, 16) = 0.0


            sngMK_AKFaktoren(0, 15, 17) = 0.0
            sngMK_AKFaktoren(0, 16, 17) = 0.0
            sngMK_AKFaktoren(0, 17, 17) = 0.0
            sngMK_AKFaktoren(0, 18, 17) = 1.2607
            sngMK_AKFaktoren(0, 19, 17) = 1.3706
            sngMK_AKFaktoren(0, 20, 17) = 1.5015
            sngMK_AKFaktoren(0, 21, 17) = 1.66
            sngMK_AKFaktoren(0, 22, 17) = 1.8559
            sngMK_AKFaktoren(0, 23, 17) = 0.0
            sngMK_AKFaktoren(0, 24, 17) = 0.0
            sngMK_AKFaktoren(0, 25, 17) = 0.0
            sngMK_AKFaktoren(0, 26, 17) = 0.0


            sngMK_AKFaktoren(1, 15, 17) = 0.0
            sngMK_AKFaktoren(1, 16, 17) = 0.0
            sngMK_AKFaktoren(1, 17, 17) = 0.0
            sngMK_AKFaktoren(1, 18, 17) = 0.0
            sngMK_AKFaktoren(1, 19, 17) = 0.0
            sngMK_AKFaktoren(1, 20, 17) = 0.0
            sngMK_AKFaktoren(1, 21, 17) = 0.0
            sngMK_AKFaktoren(1, 22, 17) = 0.0
            sngMK_AKFaktoren(1, 23, 17) = 0.0
            sngMK_AKFaktoren(1, 24, 17) = 1.598
            sngMK_AKFaktoren(1, 25, 17) = 1.8037
            sngMK_AKFaktoren(1, 26, 17) = 2.1123

            sngMK_AKFaktoren(0, 15, 18) = 0.0
            sngMK_AKFaktoren(0, 16, 18) = 0.0
            sngMK_AKFaktoren(0, 17, 18) = 0.0
            sngMK_AKFaktoren(0, 18, 18) = 0.0
            sngMK_AKFaktoren(0, 19, 18) = 0.0
            sngMK_AKFaktoren(0, 20, 18) = 0.0
            sngMK_AKFaktoren(0, 21, 18) = 0.0
            sngMK_AKFaktoren(0, 22, 18) = 0.0
            sngMK_AKFaktoren(0, 23, 18) = 1.8324
            sngMK_AKFaktoren(0, 24, 18) = 2.0742
            sngMK_AKFaktoren(0, 25, 18) = 2.3894
            sngMK_AKFaktoren(0, 26, 18) = 2.8176

            sngMK_AKFaktoren(1, 15, 19) = 1.0143
            sngMK_AKFaktoren(1, 16, 19) = 1.1014
            sngMK_AKFaktoren(1, 17, 19) = 1.2049
            sngMK_AKFaktoren(1, 18, 19) = 0.0
            sngMK_AKFaktoren(1, 19, 19) = 0.0
            sngMK_AKFaktoren(1, 20, 19) = 0.0
            sngMK_AKFaktoren(1, 21, 19) = 0.0
            sngMK_AKFaktoren(1, 22, 19) = 0.0
            sngMK_AKFaktoren(1, 23, 19) = 0.0
            sngMK_AKFaktoren(1, 24, 19) = 0.0
            sngMK_AKFaktoren(1, 25, 19) = 0.0
            sngMK_AKFaktoren(1, 26, 19) = 0.0

            sngMK_AKFaktoren(1, 15, 20) = 0.0
            sngMK_AKFaktoren(1, 16, 20) = 0.0
            sngMK_AKFaktoren(1, 17, 20) = 0.0
            sngMK_AKFaktoren(1, 18, 20) = 1.0218
            sngMK_AKFaktoren(1, 19, 20) = 1.1103
            sngMK_AKFaktoren(1, 20, 20) = 0.0
            sngMK_AKFaktoren(1, 21, 20) = 0.0
            sngMK_AKFaktoren(1, 22, 20) = 0.0
            sngMK_AKFaktoren(1, 23, 20) = 0.0
            sngMK_AKFaktoren(1, 24, 20) = 0.0
            sngMK_AKFaktoren(1, 25, 20) = 0.0
            sngMK_AKFaktoren(1, 26, 20) = 0.0


            sngMK_AKFaktoren(0, 15, 21) = 1.0368
            sngMK_AKFaktoren(0, 16, 21) = 1.115
            sngMK_AKFaktoren(0, 17, 21) = 1.2058
            sngMK_AKFaktoren(0, 18, 21) = 1.3128
            sngMK_AKFaktoren(0, 19, 21) = 1.4407
            sngMK_AKFaktoren(0, 20, 21) = 1.5961
            sngMK_AKFaktoren(0, 21, 21) = 1.7927
            sngMK_AKFaktoren(0, 22, 21) = 2.0542
            sngMK_AKFaktoren(0, 23, 21) = 0.0
            sngMK_AKFaktoren(0, 24, 21) = 0.0
            sngMK_AKFaktoren(0, 25, 21) = 0.0
            sngMK_AKFaktoren(0, 26, 21) = 0.0

            sngMK_AKFaktoren(1, 15, 21) = 0.0
            sngMK_AKFaktoren(1, 16, 21) = 0.0
            sngMK_AKFaktoren(1, 17, 21) = 0.0
            sngMK_AKFaktoren(1, 18, 21) = 0.0
            sngMK_AKFaktoren(1, 19, 21) = 0.0
            sngMK_AKFaktoren(1, 20, 21) = 1.0628
            sngMK_AKFaktoren(1, 21, 21) = 1.1637

            sngMK_AKFaktoren(1, 22, 21) = 1.2781 ' Eventuell 1.3768 Stand 8.2.2016
            sngMK_AKFaktoren(1, 23, 21) = 2 'Eventuell 1.4674 Stand 8.2.2016
            ' (2 + 1.9508) / 2 = 1.9754, the mean the trailing comment refers to, taken from the
            ' values at positions 23 and 25.
            sngMK_AKFaktoren(1, 24, 21) = 1.9754 ' Mittelwert aus AK 23 und AK 25
            sngMK_AKFaktoren(1, 25, 21) = 1.9508
            sngMK_AKFaktoren(1, 26, 21) = 2.4402

            sngMK_AKFaktoren(1, 15, 22) = 1.0126
            sngMK_AKFaktoren(1, 16, 22) = 1.0862
            sngMK_AKFaktoren(1, 17, 22) = 1.1716
            sngMK_AKFaktoren(1, 18, 22) = 0.0
            sngMK_AKFaktoren(1, 19, 22) = 0.0
            sngMK_AKFaktoren(1, 20, 22) = 0.0
            sngMK_AKFaktoren(1, 21, 22) = 0.0
            sngMK_AKFaktoren(1, 22, 22) = 0.0
            sngMK_AKFaktoren(1, 23, 22) = 0.0
            sngMK_AKFaktoren(1, 24, 22) = 0.0
            sngMK_AKFaktoren(1, 25, 22) = 0.0
            sngMK_AKFaktoren(1, 26, 22) = 0.0

            sngMK_AKFaktoren(1, 15, 23) = 0.0
            sngMK_AKFaktoren(1, 16, 23) = 0.0
            sngMK_AKFaktoren(1, 17, 23) = 0.0
            sngMK_AKFaktoren(1, 18, 23) = 1.2278
            sngMK_AKFaktoren(1, 19, 23) = 1.338
            sngMK_AKFaktoren(1, 20, 23) = 0.0
            sngMK_AKFaktoren(1, 21, 23) = 0.0
            sngMK_AKFaktoren(1, 22, 23) = 0.0
            sngMK_AKFaktoren(1, 23, 23) = 0.0
            sngMK_AKFaktoren(1, 24, 23) = 0.0
            sngMK_AKFaktoren(1, 25, 23) = 0.0

            sngMK_AKFaktoren(1, 26, 23) = 0.0

            sngMK_AKFaktoren(0, 15, 24) = 1.0621
            sngMK_AKFaktoren(0, 16, 24) = 1.1475
            sngMK_AKFaktoren(0, 17, 24) = 1.2479
            sngMK_AKFaktoren(0, 18, 24) = 0.0
            sngMK_AKFaktoren(0, 19, 24) = 0.0
            sngMK_AKFaktoren(0, 20, 24) = 0.0
            sngMK_AKFaktoren(0, 21, 24) = 0.0
            sngMK_AKFaktoren(0, 22, 24) = 0.0
            sngMK_AKFaktoren(0, 23, 24) = 0.0
            sngMK_AKFaktoren(0, 24, 24) = 0.0
            sngMK_AKFaktoren(0, 25, 24) = 0.0
            sngMK_AKFaktoren(0, 26, 24) = 0.0

            sngMK_AKFaktoren(1, 15, 24) = 0.0
            sngMK_AKFaktoren(1, 16, 24) = 0.0
            sngMK_AKFaktoren(1, 17, 24) = 0.0
            sngMK_AKFaktoren(1, 18, 24) = 0.0
            sngMK_AKFaktoren(1, 19, 24) = 0.0
            sngMK_AKFaktoren(1, 20, 24) = 1.414
            sngMK_AKFaktoren(1, 21, 24) = 1.562
            sngMK_AKFaktoren(1, 22, 24) = 0.0
            sngMK_AKFaktoren(1, 23, 24) = 0.0
            sngMK_AKFaktoren(1, 24, 24) = 0.0
            sngMK_AKFaktoren(1, 25, 24) = 0.0
            sngMK_AKFaktoren(1, 26, 24) = 0.0

            sngMK_AKFaktoren(0, 15, 25) = 0.0
            sngMK_AKFaktoren(0, 16, 25) = 0.0
            sngMK_AKFaktoren(0, 17, 25) = 0.0
            sngMK_AKFaktoren(0, 18, 25) = 1.3147
            sngMK_AKFaktoren(0, 19, 25) = 1.4482
            sngMK_AKFaktoren(0, 20, 25) = 0.0
            sngMK_AKFaktoren(0, 21, 25) = 0.0
            sngMK_AKFaktoren(0, 22, 25) = 0.0
            sngMK_AKFaktoren(0, 23, 25) = 0.0
            sngMK_AKFaktoren(0, 24, 25) = 0.0
            sngMK_AKFaktoren(0, 25, 25) = 0.0
            sngMK_AKFaktoren(0, 26, 25) = 0.0

            sngMK_AKFaktoren(1, 15, 25) = 0.0
            sngMK_AKFaktoren(1, 16, 25) = 0.0
            sngMK_AKFaktoren(1, 17, 25) = 0.0
            sngMK_AKFaktoren(1, 18, 25) = 0.0
            sngMK_AKFaktoren(1, 19, 25) = 0.0
            sngMK_AKFaktoren(1, 20, 25) = 0.0
            sngMK_AKFaktoren(1, 21, 25) = 0.0
            sngMK_AKFaktoren(1, 22, 25) = 1.6801
            sngMK_AKFaktoren(1, 23, 25) = 1.8932
            sngMK_AKFaktoren(1, 24, 25) = 0.0
            sngMK_AKFaktoren(1, 25, 25) = 0.0
            sngMK_AKFaktoren(1, 26, 25) = 0.0

            sngMK_AKFaktoren(0, 15, 26) = 0.0
            sngMK_AKFaktoren(0, 16, 26) = 0.0
            sngMK_AKFaktoren(0, 17, 26) = 0.0
            sngMK_AKFaktoren(0, 18, 26) = 0.0
            sngMK_AKFaktoren(0, 19, 26) = 0.0
            sngMK_AKFaktoren(0, 20, 26) = 1.5408
            sngMK_AKFaktoren(0, 21, 26) = 1.7274
            sngMK_AKFaktoren(0, 22, 26) = 1.9654
            sngMK_AKFaktoren(0, 23, 26) = 2.2794
            sngMK_AKFaktoren(0, 24, 26) = 2.7129
            sngMK_AKFaktoren(0, 25, 26) = 3.35
            sngMK_AKFaktoren(0, 26, 26) = 4.3782

            sngMK_AKFaktoren(1, 15, 26) = 0.0
            sngMK_AKFaktoren(1, 16, 26) = 0.0
            sngMK_AKFaktoren(1, 17, 26) = 0.0
            sngMK_AKFaktoren(1, 18, 26) = 0.0
            sngMK_AKFaktoren(1, 19, 26) = 0.0
            sngMK_AKFaktoren(1, 20, 26) = 0.0
            sngMK_AKFaktoren(1, 21, 26) = 0.0
            sngMK_AKFaktoren(1, 22, 26) = 1.0
            sngMK_AKFaktoren(1, 23, 26) = 0.0
            sngMK_AKFaktoren(1, 24, 26) = 2.0952
            sngMK_AKFaktoren(1, 25, 26) = 2.4378
            sngMK_AKFaktoren(1, 26, 26) = 2.9137


            'Ende MK2-MK5

            ' MK7 entspricht MK7 Stand Juli 2008 : Beibehaltung des Wertes bei 13 und 14 Jahren:
            sngMK_AKFaktoren(1, 15, 27) = 1.0203
            ' Block 27 carries factors only at positions 15 to 19, all with first index 1.
            sngMK_AKFaktoren(1, 16, 27) = 1.0898
            sngMK_AKFaktoren(1, 17, 27) = 1.1697
            sngMK_AKFaktoren(1, 18, 27) = 1.2621
            sngMK_AKFaktoren(1, 19, 27) = 1.3704
            sngMK_AKFaktoren(1, 20, 27) = 0.0
            sngMK_AKFaktoren(1, 21, 27) = 0.0
            sngMK_AKFaktoren(1, 22, 27) = 0.0
            sngMK_AKFaktoren(1, 23, 27) = 0.0
            sngMK_AKFaktoren(1, 24, 27) = 0.0
            sngMK_AKFaktoren(1, 25, 27) = 0.0
            sngMK_AKFaktoren(1, 26, 27) = 0.0
            'Ende MK7


            ' MK8 entspricht MK8 Stand Juli 2008 : Beibehaltung der Werte bei 13 und 14 Jahren:
            sngMK_AKFaktoren(1, 15, 28) = 0.0
            sngMK_AKFaktoren(1, 16, 28) = 0.0
            sngMK_AKFaktoren(1, 17, 28) = 0.0
            sngMK_AKFaktoren(1, 18, 28) = 0.0
            sngMK_AKFaktoren(1, 19, 28) = 0.0
            sngMK_AKFaktoren(1, 20, 28) = 1.0424
            sngMK_AKFaktoren(1, 21, 28) = 1.1153
            sngMK_AKFaktoren(1, 22, 28) = 1.1988
            sngMK_AKFaktoren(1, 23, 28) = 1.2961
            ' Positions 23 and 24 of block 28 share the value 1.2961.
            sngMK_AKFaktoren(1, 24, 28) = 1.2961
            sngMK_AKFaktoren(1, 25, 28) = 0.0
            sngMK_AKFaktoren(1, 26, 28) = 0.0
            'Ende MK8


            'Für Laufen mit 2 Burchgängen als Gesamtzeit:  Faktisch Laufen 100m, 400m, 1500m, 3000m:

            'MK2
            strDisziplinenMK_für_Grid(100) = "800m" & lf1 & "Lauf"
            ' Grid captions for MK disciplines, keyed by discipline code, with lf1 between the two
            ' parts of each caption. The codes are not contiguous, and several share a caption,
            ' e.g. 201 through 206 all read Kugel-stoss.
            strDisziplinenMK_für_Grid(102) = "3000m" & lf1 & "Lauf"

            'MK2 bis MK6
            strDisziplinenMK_für_Grid(201) = "Kugel-" & lf1 & "stoss"
            strDisziplinenMK_für_Grid(202) = "Kugel-" & lf1 & "stoss"
            strDisziplinenMK_für_Grid(203) = "Kugel-" & lf1 & "stoss"
            strDisziplinenMK_für_Grid(204) = "Kugel-" & lf1 & "stoss"
            strDisziplinenMK_für_Grid(205) = "Kugel-" & lf1 & "stoss"
            strDisziplinenMK_für_Grid(206) = "Kugel-" & lf1 & "stoss"
            strDisziplinenMK_für_Grid(207) = "Schlag-" & lf1 & "ball"
            strDisziplinenMK_für_Grid(208) = "Wurf-" & lf1 & "ball"
            strDisziplinenMK_für_Grid(209) = "Stein-" & lf1 & "stossen"
            strDisziplinenMK_für_Grid(210) = "Stein-" & lf1 & "stossen"
            strDisziplinenMK_für_Grid(211) = "Standweit-" & lf1 & "sprung"


            'MK6 bis MK7
            strDisziplinenMK_für_Grid(301) = "Laufen" & lf1 & "30m"
            strDisziplinenMK_für_Grid(302) = "Laufen" & lf1 & "50m"
            strDisziplinenMK_für_Grid(303) = "Laufen" & lf1 & "100m"


            'MK2 bis MK8
            strDisziplinenMK_für_Grid(401) = "Hoch-" & lf1 & "sprung"
            strDisziplinenMK_für_Grid(403) = "Weit-" & lf1 & "sprung"
            strDisziplinenMK_für_Grid(405) = "Schleuder-" & lf1 & "ball"
            'MK2 bis MK6
            strDisziplinenMK_für_Grid(418) = "Schleuder-" & lf1 & "ball"

            '1000m-Salzburg
            strDisziplinenMK_für_Grid(1010) = "1000m" & lf1 & "Lauf"       'Für Salzburg wird kein eigener Schlüssel vergeben. Alter Code verwenden:  100!!!
            strDisziplinenMK_für_Grid(1011) = "400m" & lf1 & "Lauf"       'Für Salzburg wird kein eigener Schlüssel vergeben. Alter Code verwenden:  102!!!
            'Vorstufe Lauschrittmethode für den Nachwuchs
            strDisziplinenMK_für_Grid(1012) = "Laufen" & lf1 & "200m"       'Salzburg verwendet nur den Text "200m Lauf" ---  Keine alternative Übersetzung
            strDisziplinenMK_für_Grid(1013) = "Diskus" & lf1 & "Wurf"

            'MK9 - MK11
            strDisziplinenMK_für_Grid(1014) = "1500m" & lf1 & "Lauf"
            strDisziplinenMK_für_Grid(1015) = "Laufen" & lf1 & "75m"
            strDisziplinenMK_für_Grid(1016) = "Stabhoch-" & lf1 & "sprung"

            'MK10
            strDisziplinenMK_für_Grid(1017) = "Laufen" & lf1 & "100m H"
            strDisziplinenMK_für_Grid(1018) = "Speer-" & lf1 & "Wurf"

            'MK11
            strDisziplinenMK_für_Grid(1019) = "Laufen" & lf1 & "80m H"

            'MK12
            strDisziplinenMK_für_Grid(1020) = "Diskus" & lf1 & "Wurf"
            strDisziplinenMK_für_Grid(1021) = "Diskus" & lf1 & "Wurf"
            'MK12
            strDisziplinenMK_für_Grid(1022) = "Diskus" & lf1 & "Wurf"
            strDisziplinenMK_für_Grid(1023) = "Diskus" & lf1 & "Wurf"


            'MK9
            strDisziplinenMK_für_Grid(1030) = "Speer-" & lf1 & "Wurf"
            'MK10
            strDisziplinenMK_für_Grid(1031) = "Speer-" & lf1 & "Wurf"
            ' Codes 1018 and 1030 to 1034 all carry the Speer-Wurf caption, and 1013 and 1020 to
            ' 1023 all carry Diskus-Wurf.
            strDisziplinenMK_für_Grid(1032) = "Speer-" & lf1 & "Wurf"
            strDisziplinenMK_für_Grid(1033) = "Speer-" & lf1 & "Wurf"
            'MK11
            strDisziplinenMK_für_Grid(1034) = "Speer-" & lf1 & "Wurf"


            'MK10
            strDisziplinenMK_für_Grid(1040) = "Laufen" & lf1 & "110m H"

            'Keine DSA-Texte, da die Disziplinen im DSA-Modus gesperrt sind (bei MK10 nach Jahr 2013


            frm_Riegen.lbl_Modus.Text = "Modus: MK"

            With frm_Hauptmenü

                ' In MK mode the main menu hides the points group, shows the MK group and list,
                ' and disables orders and status.
                .grp_DK_Punktewertung.Visible = False

                .rdb_MK_Modus.Checked = True
                .grp_Mehrkampf.Visible = True
                .btn_Bestellungen.Enabled = False

                .btn_Status.Text = "Status" & lf1 & "Mehrkampf"
                .btn_Status.Enabled = False

                ' The checkbox is hidden, so flag_MK_mit_Behinderte cannot be changed through it
                ' here. On a Sportivationstag the flag is forced to True; otherwise it keeps its
                ' current value.
                .chk_MK_mit_Behinderte.Visible = False

                If flag_Sportivationstag Then
                    flag_MK_mit_Behinderte = True
                End If

            End With

            With frm_Status
                If flag_Sportivationstag Then
                    .chk_Prüferunterschriften_nutzen.Visible = True
                    ' The signature checkbox starts from DSA.flag_Prüferunterschrift_nutzen, but
                    ' only on a Sportivationstag.
                    .chk_Prüferunterschriften_nutzen.Checked = DSA.flag_Prüferunterschrift_nutzen
                    .DaGr_MK.Columns("xMKBeh").Visible = True
                    .DaGr_MK.Columns("xxxKlasse").Visible = True

                End If
                .btn_Drucken_Ergebnisliste_MK.Visible = True
                .chk_mit_Urk_drucken.Visible = True
                .grp_Filter_BJS.Visible = True
                .rdb_DS_mit_SNachw.Visible = False
                .rdb_DS_ohne_SNachw.Visible = False
                .rdb_Urkunden_bestellen.Visible = False
                .rdb_Urkundeninhaber_mit_SNachw.Visible = False
                .rdb_Urkundeninhaber_ohne_SNachw.Visible = False
                .chk_Bicolor.Visible = False
                .lbl_disziplinen.Visible = False
                .DaGr_MK.Visible = True
            End With

            With frm_Dateneingabe

                .btn_MK_Urkunde_drucken.Visible = True

                ' MK hides the disability-percentage group and disables pupil import, data import
                ' and the Sportplatzdatei item. The import/export menu stays enabled.
                .grp_behindert_prozent.Visible = False


                .DatenImportExportToolStripMenuItem.Enabled = True
                .SchülerdatenImportToolStripMenuItem.Enabled = False
                .DatenImportierenToolStripMenuItem.Enabled = False
                .SportplatzdateiToolStripMenuItem.Enabled = False

                .grp_MK.Visible = True

            End With

            With frm_StartlistenEingabe
                ' Virtual mode is switched off for the Erwerber grid in MK and BJS. The DSA branch
                ' does not touch VirtualMode, so whatever value it holds then stays.
                .DaGr_Erwerber.VirtualMode = False
                .DaGr_BJS.Visible = True
                .DaGr_BJS_Wertung.Visible = True

            End With

            With frm_Ausdrucke
                If flag_Sportivationstag Then
                    .DaGr_Bestenliste.Columns("xRiege").Visible = True
                End If
                .lbl_Modus.Text = "aktiv:" + lf1 + "MK-Modus"
                .DaGr_Bestenliste.Columns("xDatensatz").HeaderText = "Pkte."
                .btn_Serie_MK_prüfkarte.Visible = True

                .btn_nurUrkunden.Enabled = False
                .btn_ohneUrkunde.Enabled = False
                .btn_Laufzettel_Satz_drucken.Enabled = False
                .btn_Sammellaufzettel.Enabled = False
                .btn_Bedingungen_drucken.Enabled = False
                .btn_Bericht_Familien.Enabled = False
                .btn_Bericht_Urkunden.Enabled = False
                .btn_Bericht_bicolor.Enabled = False
                .rdb_Familienmitglieder_alle.Enabled = False
                .chk_Familienmitglieder_mitUrkunde.Enabled = False
            End With


            frm_Einstellungen.grp_MK_Einstellungen.Visible = True

            ' Lists the files in the year's data folder, PfadDaten followed by the year number.
            ' DirectoryInfo.GetFiles throws DirectoryNotFoundException if that folder is missing.
            Dim fiDateien() As System.IO.FileInfo = New System.IO.DirectoryInfo(ProgVariablen.PfadDaten + CStr(DSA.akt_Jahr)).GetFiles()
            ' The list is emptied first so repeated mode switches do not add duplicate entries.
            frm_Hauptmenü.lst_Mehrkampf.Items.Clear()

            For Each datei As System.IO.FileInfo In fiDateien

                If datei.Name.Contains("Kampf") And
                    Not datei.Name.Contains("Riege") Then
                    ' Only names containing "Kampf" (case-sensitive) and not "Riege" are listed.
                    ' For example, "Kampf_A.txt" appears as "Kampf_A" and "Kampf_A_Riege.txt" is
                    ' skipped. Replace removes every ".txt" in the name, not only the extension.
                    frm_Hauptmenü.lst_Mehrkampf.Items.Add(datei.Name.Replace(".txt", ""))

                End If
            Next

            With frm_Hauptmenü
                ' With entries, the info label asks the user to pick one. With none, the new-MK
                ' label is shown and the info label hidden. lbl_MK_neu is not hidden in the first
                ' case, so it keeps its previous visibility.
                If .lst_Mehrkampf.Items.Count > 0 Then
                    .lbl_MK_info.Text = "MK wählen...."
                ElseIf .lst_Mehrkampf.Items.Count = 0 Then
                    .lbl_MK_neu.Visible = True
                    .lbl_MK_info.Visible = False

                End If


            End With


            ' Every slot takes its lock from byMKgesperrt. Unlike DSA and BJS, activity, age class
            ' and belegtDaten are not recalculated in MK mode, and the records are not saved.
            For i As Integer = 0 To DSA.maxDimDaten Step 1
                Erwerber(i).byGesperrt = 0
                Erwerber(i).byGesperrt = Erwerber(i).byMKgesperrt
            Next i

            ' As in DSA mode, locks are counted here and once more after the If chain.
            ClassDSA.Anzahl_Sperren_feststellen()

        ElseIf DSA.flag_BJS_Modus Then
            ' The BJS value-file check runs on every switch into BJS mode. byAnzahl_MK is set to
            ' 10 here and again further down.
            VersionWerteDateien_BJS_prüfen()
            byAnzahl_MK = 10

            ' Becomes True only when BJS.txt is created during this call, and decides at the end
            ' whether the settings form is opened.
            Dim flagBJS_Datei_gebildet As Boolean


            With frm_Dateneingabe
                .grp_behindert_prozent.Visible = False

                .DatenImportExportToolStripMenuItem.Enabled = True
                .SchülerdatenImportToolStripMenuItem.Enabled = False
                .DatenImportierenToolStripMenuItem.Enabled = False
                .lbl_BehinderungsModus.Text = "Behinderungsklassen im ""BJS""-Modus"

                .grp_BJS.Visible = True

                ' In BJS mode the AK column is labelled "GS" and narrowed to 28; the baseline
                ' restores "AK" and 54 on the next call.
                .DaGr_Erwerber.Columns("xAK").HeaderText = "GS"
                .DaGr_Erwerber.Columns("xAK").Width = 28


                .PatchBJSGruppenFalschToolStripMenuItem.Enabled = True

                ' Only twelve classes are offered here: captions 1 to 12 come from
                ' strBehindertenklasse_BJS and buttons 13 to 23 are hidden.
                .rdb_behKl_01.Text = strBehindertenklasse_BJS(1)
                .rdb_BehKL_02.Text = strBehindertenklasse_BJS(2)
                .rdb_BehKl_03.Text = strBehindertenklasse_BJS(3)
                .rdb_BehKl_04.Text = strBehindertenklasse_BJS(4)
                .rdb_BehKl_05.Text = strBehindertenklasse_BJS(5)
                .rdb_BehKl_06.Text = strBehindertenklasse_BJS(6)
                .rdb_BehKl_07.Text = strBehindertenklasse_BJS(7)
                .rdb_BehKl_08.Text = strBehindertenklasse_BJS(8)
                .rdb_BehKl_09.Text = strBehindertenklasse_BJS(9)
                .rdb_BehKl_10.Text = strBehindertenklasse_BJS(10)
                .rdb_BehKl_11.Text = strBehindertenklasse_BJS(11)
                .rdb_BehKl_12.Text = strBehindertenklasse_BJS(12)

                .rdb_BehKl_13.Visible = False
                .rdb_BehKl_14.Visible = False
                .rdb_BehKl_15.Visible = False
                .rdb_BehKl_16.Visible = False
                .rdb_BehKl_17.Visible = False
                .rdb_BehKl_18.Visible = False
                .rdb_BehKl_19.Visible = False
                .rdb_BehKl_20.Visible = False
                .rdb_BehKl_21.Visible = False
                .rdb_BehKl_22.Visible = False
                .rdb_BehKl_23.Visible = False


            End With


            frm_Riegen.lbl_Modus.Text = "Modus: BJS"

            With frm_Hauptmenü
                .rdb_BJS_Modus.Checked = True
                .btn_Status.Text = "Status" & lf1 & "Bundesjugendspiele"
                .btn_Bestellungen.Enabled = False
                ' New year and year deletion are disabled only in BJS mode.
                .btn_neues_Jahr.Enabled = False
                .btn_Jahr_löschen.Enabled = False
            End With

            With frm_Status

                ' BJS shows the report controls, the BJS filter and grid. The signature checkbox
                ' is shown without setting its ticked state, unlike MK where it comes from
                ' DSA.flag_Prüferunterschrift_nutzen.
                .chk_Ausdruck_A4_zentriert.Visible = True
                .chk_BJS_Bericht_Jungen.Visible = True
                .chk_Prüferunterschriften_nutzen.Visible = True
                .btn_BJS_Bericht_drucken.Visible = True
                .lbl_Aktivierte_Disziplin.Visible = True

                .grp_Filter_BJS.Visible = True
                .DaGr_BJS.Visible = True


            End With

            With frm_Ausdrucke

                .lbl_Modus.Text = "aktiv:" + lf1 + "BJS-Modus"
                .DaGr_Bestenliste.Columns("xDatensatz").HeaderText = "Pkte."

                .btn_nurUrkunden.Enabled = False
                .btn_ohneUrkunde.Enabled = False
                .btn_Laufzettel_Satz_drucken.Enabled = False
                .btn_Bedingungen_drucken.Enabled = False
                .btn_Bericht_Familien.Enabled = False
                .btn_Bericht_Urkunden.Enabled = False
                .btn_Bericht_bicolor.Enabled = False
                .rdb_Familienmitglieder_alle.Enabled = False
                .chk_Familienmitglieder_mitUrkunde.Enabled = False
            End With

            With frm_StartlistenEingabe
                .DaGr_Erwerber.VirtualMode = False
                .DaGr_BJS.Visible = True
                .DaGr_BJS_Wertung.Visible = True

                ' 20.4.2015
                .lbl_Gold.Visible = False

                ' BJS labels read "Sieger" and "Ehren" with Gold hidden; the baseline restores
                ' Bronze, Silber and Gold on the next call.
                .lbl_Bronze.Text = "Sieger"
                .lbl_Silber.Text = "Ehren"

            End With

            ' BJS start lists sit in their own Startlisten_BJS subfolder, apart from the DSA start
            ' lists.
            ProgVariablen.PfadStartlisten = ProgVariablen.PfadDSA_Jahr & "Startlisten_BJS\"

            byAnzahl_MK = 10

            ' Both value-file names are built from the current year, so with akt_Jahr Y the names
            ' are "Werte_M_BJS_Y.txt" and "Werte_W_BJS_Y.txt".
            strWerteDatei_M_BJS = "Werte_M_BJS_" & CStr(DSA.akt_Jahr) & ".txt"
            strWerteDatei_W_BJS = "Werte_W_BJS_" & CStr(DSA.akt_Jahr) & ".txt"


            ' Checks for Disziplinen_SL_BJS.txt in the value-file folder before the BJS value
            ' files are read.
            ClassProgs.CheckFormular_vorhanden(ProgVariablen.PfadWertedateien, "Disziplinen_SL_BJS.txt")


            ' The value files are read under the names built above, and then all disciplines are
            ' collected. strMK_Bezeichnung_aus_Listfeld gets "BJS" in place of a name picked from
            ' the MK list.
            WerteDateienBJS_undAKs_einlesen(strWerteDatei_M_BJS, strWerteDatei_W_BJS)
            AlleDisziplinen_MundW_BJS_erfassen()
            strMK_Bezeichnung_aus_Listfeld = "BJS"

            ' If no BJS date is set yet, today's date in short format is used.
            If DSA.strBJS_Datum = vbNullString Then
                DSA.strBJS_Datum = Date.Now.ToShortDateString

            End If


            ' First BJS use for the year is detected by BJS.txt missing from the year folder. Age
            ' limits are found first because the prompt shows byBJS_minAlter and byBJS_maxAlter.
            If Not File.Exists(ProgVariablen.PfadDSA_Jahr & "BJS.txt") Then

                ClassDSA.Altergrenzen_BJS_feststellen()

                ' Asks whether the data are current before the BJS file is built. Yes continues
                ' with setup. The help arguments link the dialog to topic "105" of
                ' ProgVariablen.PfadHilfedatei.
                If MessageBox.Show("Die Funktion ""Bundesjugendspiele""" + lf2 +
                                   """Wettkampf Leichtatletik""" + lf2 +
                               "ist noch nicht initalisiert." + lf2 +
                               "Es wird eine Datei gebildet mit dem" & lf1 &
                               "Mindestalter " & CStr(Einstellungen.byBJS_minAlter) & " Jahre und Höchstalter" &
                               " " & CStr(Einstellungen.byBJS_maxAlter) & " Jahre." & lf2 &
                               "Das Programm aktiviert nach der Initialisierung die Funktion ""Einstellungen""" &
                               lf1 &
                               "hier können Sie dann einige Einstellungen vornehmen." & lf1 &
                               "Sie können auch die BJS-Datei löschen oder neu erstellen." & lf2 &
                               "Ist Ihr Datenbestand auf dem aktuellen Stand?",
                                   strPA, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, "105") = DialogResult.No Then

                    ' On No, BJS is abandoned: the flags and radio button switch to DSA and the
                    ' routine calls itself. The Exit Sub then stops the rest of this call, so the
                    ' BJS steps, the lock count and the settings save are not run a second time.
                    DSA.flag_DSA_Modus = True
                    DSA.flag_BJS_Modus = False
                    frm_Hauptmenü.rdb_DSA_Modus.Checked = True

                    MODUS_setzen()
                    Exit Sub
                End If

                ' On the Yes path, hand timing is switched on. The date picker gets today without
                ' a time part, because the short date string is parsed back with CDate, and the
                ' same date is stored and shown on the main menu.
                DSA.flag_Handmessung_BJS = True
                frm_Einstellungen.dtp_BJS_Datum.Value = CDate(Date.Now.ToShortDateString)
                DSA.strBJS_Datum = frm_Einstellungen.dtp_BJS_Datum.Value.ToShortDateString
                frm_Hauptmenü.lbl_Datum_BJS.Text = DSA.strBJS_Datum
                frm_Hauptmenü.lbl_Datum_BJS.Visible = True

                ' The BJS file is built before the sports values are saved and read back below,
                ' and the flag records that setup happened in this call.
                Datei_BJS_bilden(ProgVariablen.PfadDSA_Jahr & "BJS.txt")
                ClassDSA.Sportwerte_BJS_speichern()
                flagBJS_Datei_gebildet = True
            End If

            ' BJS sports values are read on every switch, whether the file already existed or was
            ' just built.
            ClassDSA.Sportwerte_BJS_einlesen(ProgVariablen.PfadDSA_Jahr)


            ' Age limits are found here only when no minimum is set yet; after a fresh setup they
            ' were already found before the prompt.
            If Einstellungen.byBJS_minAlter = 0 Then
                Altergrenzen_BJS_feststellen()
            End If

            DSA.belegtDaten = 0


            ' Unlike the DSA loop, every slot takes its lock from byBJSgesperrt even when it stays
            ' inactive. Activity uses an inclusive age window instead of a minimum: with limits 6
            ' and 10, ages 6 and 10 count but 11 does not.
            For i As Integer = 0 To DSA.maxDimDaten Step 1

                With Erwerber(i)
                    .byaktiv = 0
                    .byGesperrt = 0
                    .byGesperrt = .byBJSgesperrt
                    If Not .Nachname = "|" And
                    (.intAlter >= Einstellungen.byBJS_minAlter And .intAlter <= Einstellungen.byBJS_maxAlter) Then


                        .byaktiv = 1
                        DSA.belegtDaten += 1

                        .byAK = ClassDSA.ByAK_feststellen(.intAlter)

                        .AK = ClassDSA.StrAK_feststellen(.byAK, .byGeschlecht)

                    End If

                End With
            Next

            ' Unlike DSA, the BJS branch reads the Riegen but does not write the recalculated
            ' records back to disk.
            ClassDSA.Riegen_einlesen()
            ' After a fresh setup the main menu is shown but disabled, and the settings form opens
            ' with the BJS group so the user adjusts the new settings first. DoEvents between the
            ' steps lets each form paint, and the main menu is disabled again after the settings
            ' form is shown.
            If flagBJS_Datei_gebildet Then

                frm_Hauptmenü.Show()
                frm_Hauptmenü.Enabled = False

                Application.DoEvents()

                frm_Einstellungen.Show()
                frm_Einstellungen.grp_BJS_Einstellungen.Visible = True
                Application.DoEvents()
                frm_Hauptmenü.Enabled = False
                Application.DoEvents()

            End If
        End If


        ' Runs after every branch, and also when no mode flag is set.
        ClassDSA.Anzahl_Sperren_feststellen()

        ' Settings are saved at the end of every call that neither the early error exit nor the
        ' BJS decline path cut short.
        DSAEinstellungen_speichern()

        'Die Pfadangabe muss hier erfolgen - Nach dem Einlesen der Daten.
        frm_Hauptmenü.ToolStripStatusDatenweg.Text = "Daten in: " & ProgVariablen.PfadDSA_Jahr
    End Sub

End Class
