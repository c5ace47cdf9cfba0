Imports System.Globalization
Imports System.IO
Imports System.Threading

''' <summary>
''' Globale Variablen, Konstanten, Strukturen und Startablauf (Sub Main) des Programms DSA13_E1.
''' Alle Klassen und Formulare greifen unqualifiziert oder über Start.X darauf zu.
''' </summary>
Public Module Start

#Region "Objekte"
    Public ClassDSA As New ClsDSA
    Public ClassProgs As New ClsProgs
    Public ProgVariablen As New clsProgVariablen
    Public pr As New Drucken
    ''' <summary>
    ''' One PrintDocument is shared by all printing in the program.
    ''' </summary>
    Public PD As New System.Drawing.Printing.PrintDocument
    Public DS As Integer                                    'aktueller Datensatz
    Public PX, PY As Single                                 'Druckposition in mm
#End Region

#Region "Texte"
    ''' <summary>
    ''' lf and lf1 are the same line break. lf2 leaves a blank line inside message boxes.
    ''' </summary>
    Public lf As String = vbCrLf
    Public lf1 As String = vbCrLf
    Public lf2 As String = vbCrLf & vbCrLf
    Public strPI As String = "DSA13 - Information"
    Public strPA As String = "DSA13 - Abfrage"
    ''' <summary>
    ''' Texte_setzen replaces this with the assembly version before the splash screen appears.
    ''' VersionsPrüfung_Programm compares it part by part.
    ''' </summary>
    Public strVersion As String = "13.0.0.0"
    Public strWerbung As String = "DSA13 - Software für das Deutsche Sportabzeichen"
    ''' <summary>
    ''' Passwords for the zip archives. Programm_vorbereiten passes strPasswort_zip_DSA to entzippen
    ''' for Daten.zip.
    ''' </summary>
    Public strPasswort_zip_DSA As String = "DSA13_E1_Daten"
    Public strPasswort_zip_LSB As String = "DSA13_E1_LSB"
#End Region

#Region "Lizenz, Login, Programmstatus"
    ''' <summary>
    ''' Programmstatus_setzen reads this for the license label. Programm_vorbereiten and
    ''' Lizenzlöschen set it to False.
    ''' </summary>
    Public flag_Vollversion As Boolean                      'wird nie True: das Programm läuft als DEMO
    Public flag_PlusVersion As Boolean
    Public intPLUS_Anzahl_org As Integer
    ''' <summary>
    ''' FuncInternet_prüfen sets flag_Internet_ok once at start, and it gates
    ''' VersionsPrüfung_Programm. Programm_vorbereiten derives flag_erstInstallation and
    ''' flag_verschlüsseln from Daten.zip and the data folder.
    ''' </summary>
    Public flag_erstInstallation, flag_Internet_ok, flag_verschlüsseln, flag_Supernutzer As Boolean
    Public flag_Programmierfunktion_eingeschaltet As Boolean
    ''' <summary>
    ''' flag_Intialisierung is True only while MODUS_setzen runs during start.
    ''' </summary>
    Public flag_schwerer_Datenfehler, Flag_ENDE, flag_Intialisierung As Boolean
    Public strLoginNutzer As String = ""
    Public strPCName As String = ""
    ''' <summary>
    ''' Logins_einlesen rebuilds LoginDaten and maxLogin together. maxLogin is the upper index, and
    ''' it is 0 even when no login is stored.
    ''' </summary>
    Public LoginDaten(0) As LoginDaten1
    Public maxLogin As Integer
    Public strNameSicherung, strNameSicherung_neu As String
#End Region

#Region "Datensätze und Stammdaten"
    ''' <summary>
    ''' Erwerber, Sportwerte and Bestellungen are parallel arrays that NeueDS_vorbereiten grows
    ''' together to DSA.maxDimDaten. Index i refers to the same record in all three, and a free
    ''' record has Nachname "|".
    ''' </summary>
    Public Erwerber(0) As Erwerber1
    Public Sportwerte(0) As Sportwerte1
    Public Bestellungen(0) As Bestellungen1
    ''' <summary>
    ''' Fixed bounds of 0 to 200, so at most 201 entries.
    ''' </summary>
    Public Prüfer(200) As Prüfer1
    Public PLUS_Sparten(200) As PLUS_Sparten1
    Public zwErwerber As Erwerber1
    Public zwSportwerte, zwSportwerte_Sonder As Sportwerte1
    Public ErwerberDS As Integer
    Public DSA As DSA1
    Public Einstellungen As Einstellungen1
    Public Kundendaten As Kundendaten1
    Public PLUS As PLUS1
    ' ohne Urkundeneinstellungen.txt gelten die Vorgaben von frm_Urkundenkonfig (Designer)
    Public Urkundeneinstellung As New Urkkonfig1 With {.Name = True, .Vereinsname = True, .Abteilung = True, .Gruppe1 = True,
        .JugendalsWort = True, .UrkundealsWort = True, .AnzahlPrüfungen = True, .UrkundenNummer = True, .Zusatztext_Flag = True,
        .Sportwerte_drucken = True, .Datum = True, .PX_Korrektur_Datum = 45, .PY_Korrektur_Datum = 175, .PX_Korrektur_Prüfer = 45, .PY_Korrektur_Prüfer = 185}
    Public Preise As Preise1
    Public LSBNr As Integer
    ''' <summary>
    ''' Set elsewhere; this module only declares them.
    ''' </summary>
    Public int_gesperrteDS, DSPlusglobal As Integer
    Public Abnahmeorte(500) As String
    ''' <summary>
    ''' The max fields hold the highest index in use, so -1 means the list is empty. Abnahmeorte has
    ''' room for 501 entries.
    ''' </summary>
    Public maxAbnahmeorte As Integer = -1
    Public strSparten(200) As String
    Public strGruppe1(200) As String
    Public strGruppe2(200) As String
    Public strLänder(300) As String
    Public strKSBSSB(500) As String
    ''' <summary>
    ''' As with maxAbnahmeorte, -1 means strKSBSSB holds no entries yet.
    ''' </summary>
    Public maxKSBSSB As Integer = -1
    ''' <summary>
    ''' Has 151 entries, indices 0 to 150.
    ''' </summary>
    Public strOrte() As String = New String(150) {}
    Public neueOrte, neuePrüfer As String

    ''' <summary>Landessportbünde mit Sonderbehandlung (Nummer = Val(Kundendaten.LSB)).</summary>
    Public Enum LSB
        ''' <summary>
        ''' Compared with LSBNr, which Programm_vorbereiten sets from Val(Kundendaten.LSB).
        ''' </summary>
        NRW = 5
        BLSV = 9
    End Enum
#End Region

#Region "Nachschlagetabellen"
    ''' <summary>
    ''' Each entry starts with its letter code followed by the name.
    ''' </summary>
    Public strOrgFormBezeichnung() As String = {"A Verein", "B Schule", "C Bundeswehr", "D Feuerwehr", "E Polizei",
                                                "F Bundespolizei", "G Zoll", "H Ausland", "I Sonstiges"}
    ''' <summary>
    ''' Index 0 is the empty string, meaning no class. The BJS list below stops at "F III".
    ''' </summary>
    Public strBehindertenklasse() As String = {"", "A", "B I", "B II", "C I", "C II", "D I", "D II", "E I", "E II", "F I", "F II",
                                               "F III", "G I", "G II", "G III", "G IV", "H I", "H II", "H III", "H IV", "I", "J", "K"}
    Public strBehindertenklasse_BJS() As String = {"", "A", "B I", "B II", "C I", "C II", "D I", "D II", "E I", "E II", "F I", "F II", "F III"}
    ' byUrkunde: 1-3 Abzeichen, 4-6 dasselbe ohne Schwimmnachweis, 7-10 = 6 + Anzahl Gruppen mit Disziplin (Urkunde_prüfen)
    Public strUrkunde() As String = {"keine", "Bronze", "Silber", "Gold", "Bronze ohne Schwimmnachweis", "Silber ohne Schwimmnachweis",
                                     "Gold ohne Schwimmnachweis", "1 von 4 Gruppen", "2 von 4 Gruppen", "3 von 4 Gruppen", "4 von 4 Gruppen"}
    ''' <summary>
    ''' Indices 0 to 3 match none, Bronze, Silber and Gold, the first four entries of strUrkunde.
    ''' </summary>
    Public strUrkAbk() As String = {"-", "B", "S", "G"}
    ''' <summary>
    ''' Indices 0 to 3, from no certificate up to Ehrenurkunde.
    ''' </summary>
    Public strBJS_Bez_Urkunde() As String = {"keine", "Teilnehmerurkunde", "Siegerurkunde", "Ehrenurkunde"}
    Public strGeschecht() As String = {"weiblich", "männlich", "divers"}
    ''' <summary>
    ''' Texte_setzen fills indices 1 to 20, and index 0 stays Nothing.
    ''' </summary>
    Public strAlterklasse_alt(20) As String
    ''' <summary>
    ''' Matches the four discipline groups of Sportwerte1.
    ''' </summary>
    Public maxGruppen As Integer = 4
    ''' <summary>
    ''' 256 flags each, indices 0 to 255.
    ''' </summary>
    Public Familie_Urkunde(255) As Boolean
    Public Familie_markiert(255) As Boolean
#End Region

#Region "Wertetabellen"
    ''' <summary>
    ''' These constants fix the upper bounds of the disciplines and age classes in all value-table
    ''' arrays below.
    ''' </summary>
    Public Const maxDimDisziplinen As Integer = 150
    Public Const maxDimAltersklassen As Integer = 40
    ''' <summary>
    ''' The first index, 0 to 2, selects one of three value tables. Each table has its own entry
    ''' here and in strVersionWertedateien.
    ''' </summary>
    Public maxDisziplinen(2) As Integer
    Public byGruppe(2, maxDimDisziplinen) As Byte
    Public byStartlistenvordruck(2, maxDimDisziplinen) As Byte
    Public intDisziplinNr(2, maxDimDisziplinen) As Integer
    Public strSportDisziplin(2, maxDimDisziplinen) As String
    Public strVergleich(2, maxDimDisziplinen) As String
    Public strFormat(2, maxDimDisziplinen) As String
    ''' <summary>
    ''' Indexed by table, discipline and age class: 3 × 151 × 41 = 18,573 strings for each medal
    ''' level.
    ''' </summary>
    Public strBedingungBronze(2, maxDimDisziplinen, maxDimAltersklassen) As String
    Public strBedingungSilber(2, maxDimDisziplinen, maxDimAltersklassen) As String
    Public strBedingungGold(2, maxDimDisziplinen, maxDimAltersklassen) As String
    Public strAK(maxDimAltersklassen) As String
    Public maxAltersklassen As Integer
    Public strVersionWertedateien(2) As String
    Public textformat, strOperator, strBronze, strSilber, strGold As String
    Public DisziplinNr, BJS_Gruppe, xGS, xAkKl As Integer
    Public byIndexWerteArray As Byte
    Public strBehKl As String
    Public flag_Behinderte_im_Programm, flag_Behindertenwerte_vorhanden As Boolean
#End Region

#Region "Mehrkampf / Bundesjugendspiele"
    Public Const maxDimMK As Integer = 20
    Public Const maxDimDS As Integer = 10000                'Anfangsgröße der Felder je Datensatz
    ''' <summary>
    ''' Dimensions are 2 × 27 × 29.
    ''' </summary>
    Public sngMK_AKFaktoren(1, 26, 28) As Single
    Public strDisziplinenMK_für_Grid(1100) As String
    ''' <summary>
    ''' Each MK array has 21 × 10,001 = 210,021 elements and is allocated when the module starts,
    ''' whatever the number of records.
    ''' </summary>
    Public strDisziplinMK(maxDimMK, maxDimDS) As String
    Public strWerteMK(maxDimMK, maxDimDS) As String
    Public intPunkteMK(maxDimMK, maxDimDS) As Integer
    Public intDisziplinMK(maxDimMK, maxDimDS) As Integer
    Public byDisziplinAktivMK(maxDimMK, maxDimDS) As Byte
    Public byGewertet(maxDimMK, maxDimDS) As Byte
    Public byGruppeMK(maxDimMK, maxDimDS) As Byte
    ''' <summary>
    ''' Each of these arrays has 10,001 entries, one per record index up to maxDimDS.
    ''' </summary>
    Public int_BJS_GesamtPunkte(maxDimDS), int_BJS_PkteBronze(maxDimDS), int_BJS_PkteSilber(maxDimDS), int_BJS_PkteGold(maxDimDS) As Integer
    Public BJS_Laufzettel_gedruckt(maxDimDS), BJS_Urkunde_gedruckt(maxDimDS) As String
    Public byMKUrkunde(maxDimDS) As Byte
    Public byAnzahl_MK, byAltermin, byAltermax As Byte
    Public strMK_Bezeichnung_aus_Listfeld, strWerteDatei_M_BJS, strWerteDatei_W_BJS As String
    Public strMK_Art As String = ""
    Public flag_externer_MK, flag_externer_MK_Werfer, flag_MK_mit_Behinderte As Boolean
    Public bySpalteMK_mit_Disziplinen As Integer = 1
    Public byAnzahl_Kopfzeilen_BJS_Datei As Integer = 1
#End Region

#Region "Drucken"
    Public PX_Korrektur, PY_Korrektur, PX_KorrekturQuer, PY_KorrekturQuer As Single
    ''' <summary>
    ''' Start values only. Programm_vorbereiten replaces them with 80 % and 90 % of the primary
    ''' screen's working area.
    ''' </summary>
    Public PrintviewWidth As Integer = 1000
    Public printviewHeight As Integer = 750
    Public ScreenWidth As Integer = 1280
    Public ScreenHeight As Integer = 1024
    Public flag_PK_auf_Original, flag_PK_gedruckt, flag_PK_für_alle, flag_blanko_Laufzettel, flag_nächstes_Jahr_drucken,
           flag_nur_erwLK_drucken, flag_Sportfestmodus_Startnummern, flag_Sportfestmodus_Riegen, flag_Logo_Kunde,
           flag_Gruppenprüfkarte_Beh_drucken, flag_ohne_platz_drucken As Boolean
    Public bySeriendruckDokumente, byFilterModus_Gruppe, byPrüferDS As Byte
    Public strFilter As String = ""
    Public strFilterSparten As String = ""
    Public strFilterSpartenfürDruck As String = ""
    Public strSortierung As String = ""
    Public strÜberschrift_Status As String = ""
    Public strLetzterAnfangsbuchstabeErwerber As String = ""
    ''' <summary>
    ''' Programm_vorbereiten sets it again at the end of the start sequence.
    ''' </summary>
    Public strDatum_für_Ausdrucke As String = Date.Today.ToShortDateString
    Public Platz, offset_BuJu_A5, co, xB As Integer
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until some code ReDims it.
    ''' </summary>
    Public DS_in_Gruppenprüfkarte() As Boolean
#End Region

#Region "Oberfläche / Filter"
    Public strSuchbegriff As String = ""
    Public strSuchbegriff_Filter As String = ""
    Public strSpalte_Grid_Status As String = ""
    Public strSparte_für_Riegen_erstellung As String = ""
    Public DefaultPrüfer_Startliste As String = ""
    Public strPrüfer_für_App As String = ""
    Public Spalte_Grid_erwerber, zwListboxJahre_Index, maxmögliche_Disziplinen_DSA, Alter_ab_Abz_bearbeitbar As Integer
    ''' <summary>
    ''' -1 means no active DSA disciplines are counted yet.
    ''' </summary>
    Public maxAktiveDSA_Disziplinen As Integer = -1
    Public mylistTabelleStatusDS As New List(Of Integer)
    Public mylistTabelleDateneingabeDS As New List(Of Integer)
    Public mylistDisziplinen1 As New List(Of String)
    Public mylistDisziplinen2 As New List(Of String)
    Public mylistDisziplinen3 As New List(Of String)
    Public mylistDisziplinen4 As New List(Of String)
    Public myList_SL_Zeile As New List(Of String)
    Public myList_SL_Spalte As New List(Of String)
    Public myList_Wertedateien As New List(Of String)
    Public strAktiveDSA_Disziplinen(maxDimDisziplinen) As String
    Public aktiveDisziplinen_1(maxDimDisziplinen), aktiveDisziplinen_2(maxDimDisziplinen),
           aktiveDisziplinen_3(maxDimDisziplinen), aktiveDisziplinen_4(maxDimDisziplinen) As String
    Public flag_PersDaten_Change, flag_Sportwerte_Change, flag_Neueingabe, flag_von_Startlisteneingabe, flag_Meldung_ausgeben,
           flag_DaGr_Startliste_gefüllt, flag_ausgewählte_Disziplinen, flag_Analyse_Disziplinen, flag_Prüfer_MK_wählen,
           flag_Riegeneinteilung_nutzen, flag_Schwimmnachweis_Orginal As Boolean
#End Region

#Region "Urkundendatei / Import / Sonstiges"
    Public Pfad_Urkundendatei As String = ""
    Public Pfad_Kostennote As String = ""
    Public strZipDatei As String = ""
    Public strEmailtext As String = ""
    Public lgUrkunden As Long
    Public flag_mit_Kostennote_pdf, flag_Einzelauswahl_Urkundendatei, flag_fehler_Sportwerte,
           flag_Datenüberprüfung_vor_UrkDatei_erstellen As Boolean
    Public flag_Überschreiben, flag_Sportwerte_gefunden As Boolean
    Public _Gruppe As Integer
    Public strDisziplin_aus_UrkDatei As String = ""
    Public strLeistung_aus_UrkDatei As String = ""
    Public flag_Sportivationstag As Boolean
    Public flag_Datenintegration, flag_Bandbreite_Sportwerte_prüfen, flag_Urkunde_MK_vorhanden,
           flag_Werte_nächstes_Jahr_vorhanden, flag_Corona, flag_Corona_nur_Jugend As Boolean
#End Region

#Region "Programmstart"
    ''' <summary>
    ''' Programmstart: Kultur de-DE, Begrüßungsbild, Daten vorbereiten und einlesen, dann das Hauptmenü.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        ' The culture is set before anything else, so everything after it formats and parses with
        ' de-DE.
        Kultur_setzen()
        Application.EnableVisualStyles()
        ' EnableVisualStyles and this call must come before the first window is created, which is
        ' the splash screen below.
        Application.SetCompatibleTextRenderingDefault(False)
        ' CatchException sends exceptions on the UI thread to the ThreadException handler instead
        ' of ending the program. The mode must be set before any control is created.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        AddHandler Application.ThreadException, AddressOf Programmfehler_melden

        ' Programmtext und Version braucht SplashScreen1_Load
        Texte_setzen()
        ' The splash screen is shown without blocking. DoEvents lets it paint before
        ' Programm_vorbereiten holds the UI thread.
        SplashScreen1.Show()
        Application.DoEvents()

        ' Runs while the splash screen is visible. Every file is read before the main form is
        ' loaded.
        Programm_vorbereiten()

        ' frm_Hauptmenü_Load liest die DSA-Wertedateien (Analyse); danach wieder die des BJS-/MK-Modus
        AddHandler frm_Hauptmenü.Load, AddressOf Wertedateien_des_Modus_einlesen
        ' Returns only when the main menu is closed.
        Application.Run(frm_Hauptmenü)
    End Sub

    Private Sub Wertedateien_des_Modus_einlesen(sender As Object, e As EventArgs)
        ' BJS wins over MK, as in Programmstatus_setzen. In plain DSA mode the tables read by the
        ' form's Load handler stay in place.
        If DSA.flag_BJS_Modus Then
            WerteDateienBJS_undAKs_einlesen(strWerteDatei_M_BJS, strWerteDatei_W_BJS)
            AlleDisziplinen_MundW_BJS_erfassen()
        ElseIf DSA.flag_MK_Modus Then
            VersionWerteDateien_MK_prüfen()
        End If
    End Sub

    ''' <summary>Das Programm rechnet mit Komma und deutschen Datumsangaben.</summary>
    Public Sub Kultur_setzen()
        ' The Default properties make threads created later use de-DE as well, not only the
        ' current thread.
        Dim Kultur As New CultureInfo("de-DE")
        Thread.CurrentThread.CurrentCulture = Kultur
        Thread.CurrentThread.CurrentUICulture = Kultur
        CultureInfo.DefaultThreadCurrentCulture = Kultur
        CultureInfo.DefaultThreadCurrentUICulture = Kultur
    End Sub

    ''' <summary>Version und Tabellen, die nirgends sonst gesetzt werden.</summary>
    Public Sub Texte_setzen()
        strVersion = My.Application.Info.Version.ToString
        For i As Integer = 1 To 20
            Select Case i
                ' Worked values: i = 1 gives "8-9", i = 5 gives "16-17", i = 7 gives "30-34" and i
                ' = 20 gives "95-99".
                Case 1 To 5 : strAlterklasse_alt(i) = (6 + 2 * i) & "-" & (7 + 2 * i)
                Case 6 : strAlterklasse_alt(i) = "18-29"
                Case Else : strAlterklasse_alt(i) = (30 + 5 * (i - 7)) & "-" & (34 + 5 * (i - 7))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Alles vor dem Hauptmenü: Datenordner anlegen oder Daten.zip entpacken, Einstellungen, Stammdaten
    ''' und Erwerber einlesen, Login, Modus setzen. Das Programm bleibt DEMO (keine Lizenzauswertung).
    ''' </summary>
    Public Sub Programm_vorbereiten()
        ' Read first, because the file lives in PfadFirma and does not depend on the data folder.
        ClassProgs.Sicherungseinstellungen_einlesen()

        With ProgVariablen
            ' It is a first installation only when neither the archive nor the unpacked folder
            ' exists.
            flag_erstInstallation = Not File.Exists(.PfadFirma & "Daten.zip") AndAlso Not Directory.Exists(.PfadDaten)
            ' Daten.zip wird beim Programmende geschrieben; nur wenn sie schreibgeschützt ist, kann nicht verschlüsselt werden
            flag_verschlüsseln = Not File.Exists(.PfadFirma & "Daten.zip") OrElse Not New FileInfo(.PfadFirma & "Daten.zip").IsReadOnly

            ' Three cases. With neither present, the folder is created and default values are
            ' written. With only the archive, it is unpacked. With an existing folder, that folder
            ' is used as it is, even if Daten.zip also exists.
            If flag_erstInstallation Then
                Directory.CreateDirectory(.PfadDaten)
                Erstinstallation_Einstellungen()
            ElseIf Not Directory.Exists(.PfadDaten) Then
                ' misslingt das Entpacken, setzt entzippen flag_schwerer_Datenfehler (Datenwiederherstellung)
                entzippen(.PfadFirma & "Daten.zip", .PfadDaten, strPasswort_zip_DSA, True)
            End If
        End With

        ' The order matters. Einstellungen must be loaded before the LogIn check below, and DSA
        ' before its years set akt_Jahr.
        ClassProgs.Einstellungen_einlesen()
        ClassProgs.Kundendaten_einlesen()
        ClassDSA.DSAEinstellungen_einlesen()
        ClassDSA.PLUS_Einstellungen_einlesen()
        If File.Exists(ProgVariablen.PfadDaten & "PLUS_Sparten.txt") Then ClassDSA.PLUS_Sparten_einlesen_3()
        ClassProgs.Logins_einlesen()

        ' Lizenz: es gibt keine Auswertung, das Programm läuft als DEMO
        flag_Vollversion = False
        flag_PlusVersion = False
        intPLUS_Anzahl_org = 0
        ' One HEAD request with a 2-second timeout. The result is kept for the rest of the
        ' session.
        flag_Internet_ok = FuncInternet_prüfen()

        ' The login dialog is modal and appears only when enabled in Einstellungen.
        If Einstellungen.LogIn Then frm_LogIn.ShowDialog()

        ' akt_Jahr follows AuswertungBIS when that is above 0; otherwise the stored akt_Jahr
        ' stays. A year Y gives the folder PfadDaten & Y & "\".
        If DSA.AuswertungBIS > 0 Then DSA.akt_Jahr = DSA.AuswertungBIS
        ProgVariablen.PfadDSA_Jahr = ProgVariablen.PfadDaten & DSA.akt_Jahr & "\"
        ProgVariablen.PfadStartlisten = ProgVariablen.PfadDSA_Jahr & "Startlisten\"
        ' CreateDirectory raises no error for folders that already exist, so these calls run on
        ' every start.
        Directory.CreateDirectory(ProgVariablen.PfadDSA_Jahr)
        Directory.CreateDirectory(ProgVariablen.PfadHistorie)
        Directory.CreateDirectory(ProgVariablen.PfadSicherung)
        ' Stored at once, so the flag is on disk while the program runs.
        Einstellungen.Nutzer_im_Programm = True
        ClassProgs.Einstellungen_speichern()
        ' Appending "" turns Nothing into an empty string. Val gives 0 for an empty or non-numeric
        ' LSB, and "5" gives 5, which equals LSB.NRW.
        LSBNr = CInt(Val(Kundendaten.LSB & ""))

        With ClassDSA
            .Prüfer_einlesen(ProgVariablen.PfadDaten)
            .AbnahmeOrte_einlesen()
            .Sparten_einlesen(ProgVariablen.PfadDaten)
            .Gruppen_einlesen(ProgVariablen.PfadDaten)
            .Länder_einlesen(ProgVariablen.PfadDaten)
            .Orte_einlesen(ProgVariablen.PfadDaten)
            .KSBSSB_einlesen()
            ' The year files come from PfadDSA_Jahr, so they must be read after akt_Jahr and the
            ' path are fixed.
            .Erwerber_einlesen(ProgVariablen.PfadDSA_Jahr)
            .Sportwerte_einlesen(ProgVariablen.PfadDSA_Jahr)
            .Bestellungen_einlesen(ProgVariablen.PfadDSA_Jahr)
            ' Called after the record files are read, so it sees the bound they set.
            .Felder_BJS_dimensionieren()
            .Preise_einlesen(ProgVariablen.PfadDaten, "Preise.txt")
        End With
        ' When no records are loaded and entry 0 was never filled, record 0 gets the default
        ' values.
        If DSA.belegtDaten = 0 AndAlso Erwerber(0).Nachname Is Nothing Then ClassDSA.Erwerber_Default_setzen(0)

        ' The flag is True only for the duration of this one MODUS_setzen call.
        flag_Intialisierung = True
        ClassDSA.MODUS_setzen()
        flag_Intialisierung = False

        ScreenWidth = Screen.PrimaryScreen.WorkingArea.Width
        ScreenHeight = Screen.PrimaryScreen.WorkingArea.Height
        ' A 1280 × 1024 working area gives a preview of 1024 × 922, since CInt rounds 921.6 up.
        PrintviewWidth = CInt(ScreenWidth * 0.8)
        printviewHeight = CInt(ScreenHeight * 0.9)
        ' The date is refreshed here, after the culture has been set at the start of Main.
        strDatum_für_Ausdrucke = Date.Today.ToShortDateString
        strPCName = Environment.MachineName
    End Sub

    ''' <summary>Erste Werte einer neuen Installation; sie werden gleich gespeichert.</summary>
    Private Sub Erstinstallation_Einstellungen()
        With DSA
            ' New installations start in DSA mode, with both evaluation years set to the current
            ' year.
            .flag_DSA_Modus = True
            .akt_Jahr = Date.Today.Year
            .AuswertungSEIT = .akt_Jahr
            .AuswertungBIS = .akt_Jahr
            ' -1 marks empty lists of sports, groups, countries and examiners.
            .maxSparten = -1
            .maxGruppe1 = -1
            .maxGruppe2 = -1
            .maxLänder = -1
            .maxPrüfer = -1
            .Fam_Alter_Generation_Kind = 99
            .Fam_Anzahl_Urkunden = 3
        End With
        With Einstellungen
            .intVersionErwerber = 13
            .intVersionPrüfer = 3
            .maxRiegen_Teilnehmer = 99
            ' Registriernummer (Lizenzdialog, Bestellformular) wie "neue Reg. Nr. erzeugen": 1 bis 100.000.000
            Randomize()
            ' Randomize seeds the generator from the timer. Rnd lies in [0, 1), so Int(100000000 *
            ' Rnd() + 1) ranges from 1 to 100,000,000.
            .RegCodevoll = Int(100000000 * Rnd() + 1)
        End With
        Kundendaten.Vereinsnummer = "0"
        ' All four files are written at once, so the next start finds them and does not count as a
        ' first installation.
        ClassDSA.DSAEinstellungen_speichern()
        ClassProgs.Einstellungen_speichern()
        ClassProgs.Kundendaten_speichern()
        ClassProgs.Sicherungseinstellungen_speichern()
    End Sub

    ''' <summary>True, wenn die Website (ProgVariablen.WebSiteDSA) antwortet.</summary>
    Private Function FuncInternet_prüfen() As Boolean
        Try
            ' Sends a HEAD request to the site root. An error, or no response within 2000 ms,
            ' counts as offline.
            Dim req As Net.HttpWebRequest = CType(Net.WebRequest.Create(ProgVariablen.WebSiteDSA & "/"), Net.HttpWebRequest)
            req.Method = "HEAD"
            req.Timeout = 2000
            ' The Using block only disposes the response. Getting a response at all is the test.
            Using req.GetResponse()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hilfe für die Formulare ohne eigene Hilfe_anzeigen (wie frm_Einstellungen.Hilfe_anzeigen):
    ''' Zahlen sind Themen-IDs der Hilfedatei, alles andere ein Stichwort.
    ''' </summary>
    Public Sub Hilfe_anzeigen(ByVal Hilfe As String)
        Beep()
        ' A numeric string such as "12" opens that topic ID. Any other text is looked up in the
        ' keyword index.
        If IsNumeric(Hilfe) Then
            Help.ShowHelp(Form.ActiveForm, ProgVariablen.PfadHilfedatei, HelpNavigator.TopicId, Hilfe)
        Else
            Help.ShowHelp(Form.ActiveForm, ProgVariablen.PfadHilfedatei, HelpNavigator.KeywordIndex, Hilfe)
        End If
    End Sub

    ''' <summary>Unerwartete Fehler werden gemeldet, das Programm läuft weiter.</summary>
    Private Sub Programmfehler_melden(sender As Object, e As ThreadExceptionEventArgs)
        ' Shows the message and the stack trace. Because of CatchException, the program keeps
        ' running afterwards.
        MsgBox("Es ist ein unerwarteter Fehler aufgetreten:" & lf2 & e.Exception.Message & lf2 &
               e.Exception.StackTrace, MsgBoxStyle.Critical, strPI)
    End Sub
#End Region

#Region "Strukturen"
    ''' <summary>Persönliche Daten eines Erwerbers (Persdaten.txt, Version 13).</summary>
    Public Structure Erwerber1
        ''' <summary>
        ''' Erwerber1 is not Serializable, so it never goes through BinaryFormatter in this code.
        ''' </summary>
        Public intDSNr, intAlter, intLetzteUrkundeJahr, intSchwimmnachweis_bis, intID_DOSB, intDSfremd, intStNr, intRiege As Integer
        Public Nachname, Vorname, Sparte, Ort, Weg, EMail, Telefon, Land, Bemerkung, Titel, PKintern, UrkNr, letzteUrkNr,
               letzteUrkunde, AK, BehinderungsKlasse, Schwimmnachweis_Art, Gruppe1, Prüfer_für_Unterschrift, Bemerkung_intern,
               Gruppe2, Klasse, strID_DOSB, Nutzer As String
        Public byBJS_Urkunde, byBJS_BehKl, byGeschlecht, byAK, byBehinderungProzent, byDSAsErw, byDSAsJug, byDSAgesperrt,
               byBJSgesperrt, byMKgesperrt, byGesperrt, byBehindert, byUrkunde, byDSA_Bronze, byDSA_Silber, byDSA_Gold,
               bySchwimmnachweisOK, byFamilie, byVorhandenes_Abzeichen, byKeineAbzeichen, byGeneration, byaktiv, byRR As Byte
        Public Flag_DS_gelöscht, flag_Datenweitergabesperre, flag_fürAlles, flag_Gast, flag_Familienvertreter, flag_verbessern,
               flag_bezahlt, flag_beh_EndoPass, flag_beh_Gutachten, flag_StartNr_Gedruckt, flag_Fotosperre,
               flag_Funktionäre_Urkunde_kostenfrei, flag_Funktionäre_Abzeichen_kostenfrei,
               flag_Funktionäre_Urkunde_kostenfrei_KSB, flag_Funktionäre_Abzeichen_kostenfrei_KSB As Boolean
        Public dtGeburt, dtLaufzettelgedruckt, dtPrüfkartegedruckt, dtUrkundegedruckt, dtSchwimmnachweis_am,
               dtUrkundendatei_geschrieben, dtÄnderung As Date
        'nur in den Auswertungsabfragen genutzt
        Public byUrgrp, byBJS_Urgrp, byNull_Haupt, bySparte, byWettkampfAGr1, byWettkampfAGr2, byRiege As Byte
        Public Verein As String
    End Structure

    ''' <summary>Sportwerte eines Erwerbers: vier Disziplingruppen.</summary>
    Public Structure Sportwerte1
        ''' <summary>
        ''' Group n, from 1 to 4, uses the fields ending in n. Values and dates are kept as strings.
        ''' </summary>
        Public Disziplin1, Disziplin2, Disziplin3, Disziplin4, Wert1, Wert2, Wert3, Wert4,
               Abnahmedatum1, Abnahmedatum2, Abnahmedatum3, Abnahmedatum4,
               AbnahmeOrt1, AbnahmeOrt2, AbnahmeOrt3, AbnahmeOrt4, Prüfer1, Prüfer2, Prüfer3, Prüfer4 As String
        Public byStufe1, byStufe2, byStufe3, byStufe4 As Byte
        Public intDisziplinNr1, intDisziplinNr2, intDisziplinNr3, intDisziplinNr4 As Integer
    End Structure

    ''' <summary>Bestellung von Abzeichen und Urkunden je Erwerber.</summary>
    Public Structure Bestellungen1
        Public AbzBronzeErw, AbzSilberErw, AbzGoldErw, AbzBronzeJug, AbzSilberJug, AbzGoldJug,
               BandschnalleBronze, BandschnalleSilber, BandschnalleGold,
               AbzBiColor5, AbzBiColor10, AbzBiColor15, AbzBiColor20, AbzBiColor25, AbzBiColor30, AbzBiColor35, AbzBiColor40,
               AbzBiColor45, AbzBiColor50, AbzBiColor55, AbzBiColor60, AbzBiColor65, AbzBiColor70, AbzBiColor75, AbzBiColor80,
               BandschnalleBicolor5, BandschnalleBicolor10, BandschnalleBicolor15, BandschnalleBicolor20, BandschnalleBicolor25,
               BandschnalleBicolor30, BandschnalleBicolor35, BandschnalleBicolor40, BandschnalleBicolor45, BandschnalleBicolor50,
               BandschnalleBicolor55, BandschnalleBicolor60, BandschnalleBicolor65, BandschnalleBicolor70, BandschnalleBicolor75,
               BandschnalleBicolor80, Urkunde_Erw, Urkunde_Jug, Bestellt, Bezahlt As Boolean
        Public dtBestelltam, dtBezahltam As Date
        Public Bestellsumme As Double
        Public Bemerkung As String
    End Structure

    ''' <summary>Prüfer (Prüfer_1.txt).</summary>
    Public Structure Prüfer1
        Public Name, Lizenz, Kürzel, gültig_bis, Prüfer_seit, Telefon, EMail, Verein, Bemerkung As String
        Public flag_LA, flag_TU, flag_SW, flag_RAD, flag_BEH, flag_BJS, flag_BLSV As Boolean
    End Structure

    ''' <summary>Organisationen der PLUS-Version (PLUS_Sparten.txt).</summary>
    Public Structure PLUS_Sparten1
        Public OrgNummer, OrgDOSB_ID As Integer
        Public Bemerkung, strOrgForm, OrgAdresse, OrgAbkz, strfrei As String
        Public flag_PLUS_ok, flag_Sportwerte, flag_DSA, flag_MK, flag_KiLa, flag_Spielfest, flag_frei As Boolean
    End Structure

    ''' <summary>Anmeldungen (Login).</summary>
    Public Structure LoginDaten1
        Public Nutzer, Version As String
        Public Login, Logout As Date
    End Structure

    ''' <summary>Preise für die Bestellung.</summary>
    Public Structure Preise1
        Public AbzBicolor, BandschnalleBicolor, AbzBrSiGo, BandschnalleBrSiGo, Urkunde_Erw, Urkunde_Jug As Double
    End Structure

    ''' <summary>Programmeinstellungen DSA (DSAEinstellungen.txt).</summary>
    <Serializable()> Public Structure DSA1
        ''' <summary>
        ''' DSA1 is written with BinaryFormatter. Renaming or retyping a field changes the stored
        ''' layout, and a file that can no longer be read gives Nothing in Objekt_einlesen.
        ''' </summary>
        Public akt_Jahr, maxDimDaten, maxPrüfer, belegtDaten, maxSparten, maxGruppe1, maxGruppe2, maxLänder,
               AuswertungSEIT, AuswertungBIS, maxAnzahl_UrkundenDruck, Fam_Alter_Generation_Kind, Fam_Anzahl_Urkunden As Integer
        Public flag_DSA_Modus, flag_BJS_Modus, flag_MK_Modus, flag_Prüferunterschrift_nutzen, flag_PK_als_Laufzettel,
               flag_BLSV_Obmann, flag_Jugend_Kostenfrei_LSB, flag_MK_Überschrift_nutzen, flag_Anhang_Prüfer_Gruppenprüfliste_drucken,
               flag_keine_Abzeichen_bestellen, flag_PK_ohne_TelundMail_drucken, flag_Handmessung_MK, flag_Handmessung_BJS,
               flag_Abz_auch_für_Jugendliche, flag_Mitglieder_Urkunde_kostenfrei, flag_Mitglieder_Abzeichen_kostenfrei,
               Flag_Riege_GS_Alter, Flag_Riege_GS_Klasse, Flag_Riege_nur_Sparten As Boolean
        Public MK_Überschrift_Ausdrucke, Schwimmort, strBJS_Datum, Prüfer_MK, strBJS_Riegenart, Prüfer_Unterschrift_Brief As String
        Public Vereinspauschale_erw, Vereinspauschale_jug, Pauschale_Gäste_erw, Pauschale_Gäste_jug As Double
    End Structure

    ''' <summary>Allgemeine Einstellungen (Einstellungen.txt).</summary>
    <Serializable()> Public Structure Einstellungen1
        ''' <summary>
        ''' Same layout rule as DSA1. Einstellungen1 is one of the four types
        ''' ClsDatensicherung_Binder admits.
        ''' </summary>
        Public maxRiegen, intVersionErwerber, intVersionPrüfer, maxRiegenZeilen, intMK_PkteAddition, InhaltTabelle,
               maxRiegen_Teilnehmer As Integer
        Public byBJS_minAlter, byBJS_maxAlter, byMK_minAlter, byMK_maxAlter, byDSA_minAlter, byDSA_maxAlter, byTabControl1_Tab,
               bySL_Sparte_Grp1_Grp2_drucken As Byte
        Public InternePK_auf_PK_drucken, LogIn, flag_DK_mit_AK_Faktoren, flag_Neueingabe_Datenweitergabesperre_setzen,
               flag_Werbung_drucken, flag_nur_Namen_drucken, flag_Bundesjugendspiele_Druck_allePlätze,
               flag_Bundesjugendspiele_Druck_mitWerten, flag_Logo_Quadrat, flag_Teilnehmer_Urkunde_Sporti_A4_ohne_Werte,
               flag_Status_Gruppe2_zeigen, flag_StartundZiel_drucken, BestellungGedruckt, flag_Startnummer_Nummer_drucken,
               Netzwerkversion, flag_inRiegen_versch_Wettbewerbe, flag_Schwimmbahnlänge_25, Nutzer_im_Programm,
               flag_Sportfest_Riegen, flag_Sportfest_SN, flag_Zip_Archiv_suchen As Boolean
        Public strAkiverDrucker, LetzeDatenrestauration As String
        ''' <summary>
        ''' Holds the registration number from Erstinstallation_Einstellungen, from 1 to
        ''' 100,000,000.
        ''' </summary>
        Public RegCodevoll As Long
    End Structure

    ''' <summary>Daten des Kunden / Vereins (Kundendaten.txt).</summary>
    <Serializable()> Public Structure Kundendaten1
        ''' <summary>
        ''' Kept as strings. LSB is turned into a number with Val in Programm_vorbereiten.
        ''' </summary>
        Public Organisation, Ort, PLZ, Weg, Ort_Verein, PLZ_Verein, Weg_Verein, Vereinsnummer, Name, Name_Kassierer, Telefon,
               Fax, EMail, EMailKSB, LSB, KSB, SSV, KontoNr, BLZ, Bank, SonstigeText, strTextaufLaufzettel As String
        Public byOrgForm As Byte
        Public IDNrDOSB As Integer
    End Structure

    ''' <summary>PLUS-Version (PLUS_Einstellungen.txt).</summary>
    <Serializable()> Public Structure PLUS1
        ''' <summary>
        ''' PLUS1 is Serializable but is not in the binder's list of allowed types.
        ''' </summary>
        Public PLUS_Anzahl_Org, PLUS_bestellt_Anzahl_Org As Integer
        Public PLUS_Erstbestellung, PLUS_Version As Boolean
        Public dt_PLUS_Ablaufdatum, dt_PLUS_bestellt As Date
    End Structure

    ''' <summary>Urkundenkonfiguration (Urkundeneinstellungen.txt).</summary>
    <Serializable()> Public Structure Urkkonfig1
        Public Datum, Vereinsname, Sportwerte_drucken, Abteilung, JugendalsWort, UrkundealsWort, AnzahlPrüfungen, Name,
               UrkundenNummer, Zusatztext_Flag, Sportwerte_unten, Gruppe1 As Boolean
        Public Zusatztext As String
        ''' <summary>
        ''' The default values 45, 175, 45 and 185 come from the initializer of Urkundeneinstellung.
        ''' </summary>
        Public PX_Korrektur_Datum, PY_Korrektur_Datum, PX_Korrektur_Prüfer, PY_Korrektur_Prüfer As Single
    End Structure
#End Region

End Module
