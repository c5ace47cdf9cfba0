' Declares the Windows Forms window frm_Dateneingabe as a designer-generated partial class,
' holding the controls it hosts and a large set of class-level fields for its working state. The
' controls include text and masked input boxes, combo boxes, four data grids with typed columns,
' radio buttons, check boxes, a tab control, a menu strip and PowerPacks line shapes. The class
' body holds declarations only, and every Dim field starts at its type's default (False, 0,
' Nothing or Date.MinValue) until assigned. Because fields outlive any single handler call, they
' carry values from one event to the next. Option Explicit and Option Strict On require every name
' to be declared and reject implicit narrowing conversions, so String or Object values read from
' controls must be converted explicitly before they go into the Byte, Integer or Date fields.
Option Explicit On
Option Strict On
Imports System.Management
Imports System.Drawing.Printing
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IContainer lets non-visual components such as ToolTip1 and ImageList1 be registered in one
    ''' place and disposed together; as a field it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets any method of this class attach to these controls' events with a Handles
    ''' clause, and reassigning such a field moves those handlers from the old object to the new
    ''' one; while the field is Nothing no handler runs. Friend makes each control reachable from
    ''' any code in the same assembly.
    ''' </summary>
    Friend WithEvents btn_zurück As System.Windows.Forms.Button
    Friend WithEvents grp_Schalter As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_Nachname As System.Windows.Forms.TextBox
    Friend WithEvents tb_Vorname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tb_Geburtstag As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lb_Alter As System.Windows.Forms.Label
    Friend WithEvents lbl_AK As System.Windows.Forms.Label
    Friend WithEvents grp_Persdaten As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' A single ToolTip component stores hover text per control, so this one instance can serve
    ''' every control on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The ToolStripMenuItem fields declared further down are the kind of entries a MenuStrip
    ''' holds, and each one raises its own Click event independently of the strip.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents btn_DatensatzLöschen As System.Windows.Forms.Button
    Friend WithEvents btn_NeuerDatensatz As System.Windows.Forms.Button
    Friend WithEvents WeitereFunktionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Drucke As System.Windows.Forms.Button
    Friend WithEvents tb_Bemerkung As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Sparte As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox's SelectedItem is typed Object, so under Option Strict it needs an explicit
    ''' conversion such as CStr before use as text, and SelectedIndex is -1 while nothing is
    ''' selected, so an index taken from it must be checked before indexing Items.
    ''' </summary>
    Friend WithEvents cbo_Sparte As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_Anrede As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tb_Suchen As System.Windows.Forms.TextBox
    Friend WithEvents btn_Sperre As System.Windows.Forms.Button
    Friend WithEvents btn_Geschlecht As System.Windows.Forms.Button
    Friend WithEvents btn_Behindert As System.Windows.Forms.Button
    ''' <summary>
    ''' Four DataGridView fields are declared (DaGr_Erwerber, DaGr_Sparte, DaGr_beste_Disziplinen,
    ''' DaGr_Aktuelle_Disziplinen); their row and column indexes are zero-based.
    ''' </summary>
    Friend WithEvents DaGr_Erwerber As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckBox.Checked is Boolean, so it can be copied to and from the Boolean flag fields below
    ''' without any conversion even under Option Strict.
    ''' </summary>
    Friend WithEvents chk_Datenweitergabesperre As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_Prüfkarte_gedruckt As System.Windows.Forms.Button
    Friend WithEvents btn_Laufzettel_gedruckt As System.Windows.Forms.Button
    Friend WithEvents btn_Urkunde_gedruckt As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lbl_LetzteUrkunde As System.Windows.Forms.Label
    Friend WithEvents lbl_DSAsErw As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lbl_DSAsJug As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbl_Aks As System.Windows.Forms.Label
    Friend WithEvents btn_Sperren_bearbeiten As System.Windows.Forms.Button
    Friend WithEvents grp_SchalterNeueingabe As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Neueingabe_speichern As System.Windows.Forms.Button
    Friend WithEvents btn_Neueingabe_Abbruch As System.Windows.Forms.Button
    Friend WithEvents lbl_Disziplin4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Disziplin3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Disziplin2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Gruppe4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Gruppe3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Gruppe2 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaskedTextBox.Text can include literal mask characters and prompt placeholders depending on
    ''' TextMaskFormat, so a box with nothing typed does not necessarily read as empty text;
    ''' MaskCompleted reports whether every required position is filled.
    ''' </summary>
    Friend WithEvents mTB_Abnahmedatum4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTB_Abnahmedatum3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTB_Abnahmedatum2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btn_Gruppe_Löschen As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered controls come in matching sets 1 to 4 (group label, discipline label, date box,
    ''' value box); being separate fields rather than an array, any code that walks them must name
    ''' each one or map an index to them itself.
    ''' </summary>
    Friend WithEvents mTb_Werte4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTb_Werte3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTb_Werte2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTb_Werte1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTB_Abnahmedatum1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbl_Disziplin1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Gruppe1 As System.Windows.Forms.Label
    Friend WithEvents lst_Disziplinen As System.Windows.Forms.ListBox
    Friend WithEvents MaskBox_Nullwert As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbl_Urkunde As System.Windows.Forms.Label
    Friend WithEvents lbl_AnzahlGold As System.Windows.Forms.Label
    Friend WithEvents lbl_AnzahlSilber As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lbl_AnzahlBronze As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList keeps all its images at one shared ImageSize and color depth, so an image added
    ''' at a different size is scaled to that size.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lbl_aktuelle_Disziplin As System.Windows.Forms.Label
    Friend WithEvents grp_Schwimmnachweis As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Schwimmnachweis_Gültig_Bis As System.Windows.Forms.Label
    Friend WithEvents lbl_Schwimmachweis_durch As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents grp_Urkunde_behindert1 As System.Windows.Forms.GroupBox
    Friend WithEvents opt_Urkunde_Gold_Behindert As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Urkunde_Silber_Behindert As System.Windows.Forms.RadioButton
    Friend WithEvents chk_Adresse_EMail As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Adresse_Telefon As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Adresse_Weg As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Adresse_Ort As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Adresse_Sparte As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Adresse_Name As System.Windows.Forms.Label
    Friend WithEvents lbl_Adresse_EMail As System.Windows.Forms.Label
    Friend WithEvents lbl_Adresse_Telefon As System.Windows.Forms.Label
    Friend WithEvents lbl_Adresse_Weg As System.Windows.Forms.Label
    Friend WithEvents lbl_Adresse_Ort As System.Windows.Forms.Label
    Friend WithEvents lbl_Adresse_Sparte As System.Windows.Forms.Label
    Friend WithEvents chk_Gast As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Tabelle_Groß As System.Windows.Forms.Button
    Friend WithEvents btn_Tabelle_klein As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on a TabPage that is not currently selected still exist and keep their values, so
    ''' they can be read or set whichever page, xDaten or xAdresse, is showing.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents xDaten As System.Windows.Forms.TabPage
    Friend WithEvents xAdresse As System.Windows.Forms.TabPage
    Friend WithEvents cbo_Land As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tb_EMail As System.Windows.Forms.TextBox
    Friend WithEvents lb_EMail As System.Windows.Forms.Label
    Friend WithEvents tb_Telefon As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbo_Ort As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tb_Weg As System.Windows.Forms.TextBox
    Friend WithEvents cbo_Gruppe1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents mTB_SchwimmnachweisDatum As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ManuellErstellteSchülerImportdateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISKToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LUSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchülerkarteiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuxMediaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManuellEstellteImportdateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tb_Familie As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents tb_Letzte_UrkNr As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Spalte_Sortierung As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents BemerkungenLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Verbandabzeichen_setzen As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents grp_Sparte_tauschen As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Bezeichnung_umbennen As System.Windows.Forms.Button
    Friend WithEvents btn_Sparte_tauschen_schließen As System.Windows.Forms.Button
    Friend WithEvents DANISToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaGr_Sparte As System.Windows.Forms.DataGridView
    Friend WithEvents SiBankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Schwimmnachweis_löschen As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_Verbandsabzeichen As System.Windows.Forms.Label
    Friend WithEvents lbl_Anzahl_Tauschen As System.Windows.Forms.Label
    Friend WithEvents btn_Anzeige_alle_Disziplinen_schließen As System.Windows.Forms.Button
    Friend WithEvents DaGr_beste_Disziplinen As System.Windows.Forms.DataGridView
    Friend WithEvents grp_Alle_Disziplinen As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Disziplin_übernehmen As System.Windows.Forms.Button
    Friend WithEvents btn_Disziplin_löschen As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_alle_Disziplinen As System.Windows.Forms.Label
    Friend WithEvents lbl_Disziplinen_zeigen As System.Windows.Forms.Label
    Friend WithEvents grp_Verbessern As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Info_verbessern As System.Windows.Forms.Label
    Friend WithEvents btn_Tabelle_einstellen As System.Windows.Forms.Button
    Friend WithEvents grp_Tabelle_Spalten_einstellen As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Tabelle_einstellen_schließen As System.Windows.Forms.Button
    Friend WithEvents lbl_Spalten_sichtbar As System.Windows.Forms.Label
    Friend WithEvents lbl_Info_Adresse As System.Windows.Forms.Label
    Friend WithEvents DaGr_Aktuelle_Disziplinen As System.Windows.Forms.DataGridView
    Friend WithEvents rdb_mail_Anrede_ohne_namen As System.Windows.Forms.RadioButton
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents tb_Bemerkung_intern As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents DatenüberprüfungInternToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜberErwerberdateiVomKSBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerbessernAufJASetzenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp_MK As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_MK_Prüfer_Wertungskarte As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents btn_MK_Prüfer_wählen As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons exclude each other automatically only among buttons sharing one parent
    ''' container; buttons sitting in different group boxes can be checked at the same time, so each
    ''' set is judged on its own.
    ''' </summary>
    Friend WithEvents rdb_Urkunde_drucken As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Drucken_Ausführen As System.Windows.Forms.Button
    Friend WithEvents rdb_Datensatz As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Prüfkarte_drucken As System.Windows.Forms.RadioButton
    Friend WithEvents cbo_Drucker As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents rdb_Adressenliste As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Laufzettel As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Druckvorschau As System.Windows.Forms.Button
    Friend WithEvents rdb_schwimmnachweis As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Schwimmnachweis_blanko As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Datenliste As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Familienwertung As System.Windows.Forms.RadioButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chk_PK_als_Laufzettel As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Prüferunterschriften_nutzen As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_Laufzettel_A4_hoch As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_alle_abgelegten_Disziplinen As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Umschlag_C4 As System.Windows.Forms.Button
    ''' <summary>
    ''' TextBox.Text is always a String, so a number typed here needs explicit parsing:
    ''' Integer.TryParse returns False on empty or non-numeric text, whereas CInt throws
    ''' InvalidCastException on such text.
    ''' </summary>
    Friend WithEvents tb_Umschlag_Rand_links As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents chk_PK_ohne_Tel_und_Mail_drucken As System.Windows.Forms.CheckBox
    Friend WithEvents rdb_Prüfkarte_Orginal_bedrucken As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Familien_Meldebogen As System.Windows.Forms.RadioButton
    Friend WithEvents tb_Umschlag_Rand_oben As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents rdb_ErgebnisListe As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Auswahl_Disziplinen_Jahr As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Ausdrucke_Info_schließen As System.Windows.Forms.Label
    Friend WithEvents rdb_DS_Druck_nächstesJahr As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_DS_Druck_aktJahr As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Ausdrucke As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_Datenschutzerklärung As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' PowerPacks LineShape objects are drawn only while hosted by a ShapeContainer, so LineShape1
    ''' to LineShape5 depend on a container such as ShapeContainer2 being their parent; these fields
    ''' also make the form depend on the Microsoft.VisualBasic.PowerPacks assembly.
    ''' </summary>
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PedasusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_Minuspunkte_neu As System.Windows.Forms.Label
    Friend WithEvents chk_Familienwertung_Prüfer As System.Windows.Forms.CheckBox
    Friend WithEvents btn_MK_Werte_löschen As System.Windows.Forms.Button
    Friend WithEvents PicBox_Urkunde_BSN_Sporti As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox_Wertunkskarte_BSN_Sporti As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox_Urkunde_BSN_MK_2022 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Keeping grid columns as typed fields lets code reach a column through its field rather than
    ''' by name or index; a column's Index shifts when columns are inserted or removed, while the
    ''' field keeps pointing at the same column object.
    ''' </summary>
    Friend WithEvents xletzteUrkundeJahr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xSN As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells of a DataGridViewCheckBoxColumn hold Object values, and an unset cell can be Nothing
    ''' or DBNull rather than False; under Option Strict the value must be converted explicitly, and
    ''' CBool returns False for Nothing but throws on DBNull.Value.
    ''' </summary>
    Friend WithEvents xverbessern As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents xFamilie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxBemerkung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xemail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xiddosb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xwohnort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xWeg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xinUrkunde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XBemerkung_Intern As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xUrkNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xÄnderung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBezahlt As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents xID_DSA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xLetzteUrkNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xFotosperre As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents xkostenlos As System.Windows.Forms.DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Belongs to the form itself, separate from any control event of the same name; it fires only
    ''' where code of this class calls RaiseEvent SelectedIndexChanged, does nothing when no handler
    ''' is attached, and hands subscribers a sender and EventArgs.
    ''' </summary>
    Public Event SelectedIndexChanged As EventHandler
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until ReDim or an assignment creates it,
    ''' and reading Length or an element before that throws NullReferenceException; a class-level
    ''' Dim like this is Private.
    ''' </summary>
    Dim btnArray_Spalten_label() As Button
    ''' <summary>
    ''' Boolean fields start False when the form object is created and keep their value for the
    ''' object's whole lifetime, so a flag set once stays set until code clears it again.
    ''' </summary>
    Dim Flag_Tabelle_Einstellungen_geladen As Boolean

    ''' <summary>
    ''' An unbounded array of Start.Erwerber1, Nothing until sized; VB bounds are inclusive and
    ''' zero-based, so ReDim ERW(9) yields ten elements, indexes 0 to 9, and ReDim without Preserve
    ''' discards the previous contents.
    ''' </summary>
    Dim ERW() As Start.Erwerber1
    Dim flag_Datensatz_setzen As Boolean
    ''' <summary>
    ''' Byte holds 0 to 255 unsigned; under Option Strict an Integer must go through CByte, which
    ''' throws OverflowException outside that range, for example CByte(256) or CByte(-1).
    ''' </summary>
    Dim byDruckdokument As Byte
    Dim flag_Verbandsdaten_setzen As Boolean
    Dim flag_Fehler_Sportwerte As Boolean
    Dim zwDS As Integer
    Dim Gruppe As Byte
    ''' <summary>
    ''' String fields start as Nothing; the = operator and Len treat Nothing like empty text, but
    ''' instance members such as .Length or .Trim() throw NullReferenceException until a value has
    ''' been assigned.
    ''' </summary>
    Dim zwNullwert As String
    Dim zwstrBronze As String
    Dim zwstrSilber As String
    Dim zwstrGold As String
    Dim zwstrDisziplin As String   'zwischengespeicherte Disziplin
    Dim zwintDisziplinNr As Integer
    Dim zwstrWerte As String
    Dim zwstrPrüfdatum As String
    Dim zwstrPrüfort As String
    Dim zwstrPrüfer As String
    ''' <summary>
    ''' CByte rounds a fractional value to the nearest integer with halves going to the even
    ''' neighbour, so CByte(2.5) gives 2 and CByte(3.5) gives 4.
    ''' </summary>
    Dim zwbyStufe As Byte
    Dim zwstrFormatMaskBox As String
    ''' <summary>
    ''' A Date field defaults to Date.MinValue, not to an empty value, so by itself it cannot mark
    ''' that nothing has been stored yet.
    ''' </summary>
    Dim zwdtÄnderung As Date
    Dim zwNutzer As String
    Dim flag_DS_Zwischenspeichern As Boolean
    Dim Vorgabe_Abnahmedatum As String
    Dim Vorgabe_Abnahmeort As String
    Dim Vorgabe_Prüfer As String
    Dim Vorgabe_Sparte As String
    Dim Vorgabe_Gruppe1 As String
    Dim Vorgabe_Gruppe2 As String

    Dim flag_Sportwerte_Eingabe As Boolean
    Dim zwby_Familie As Byte
    Dim zwAlter As Integer
    Dim zwAK As Integer
    Dim zwGS As Byte
    Dim zwstrAK As String
    Dim Gruppe_für_Prüfer As Byte
    Dim Gruppe_für_Abnahmeort As Byte
    Dim flag_CBO_Prüfer_Click As Boolean

    Dim zwDOSB_ID As String
    Dim Verbandsabzeichen As String
    Dim AbkVerband As String

    Dim strDisziplin As String   'Disziplinenname
    Dim strWert As String
    Dim flag_Sparte_tauschen As Boolean
    Dim Zeile_DaGr_Disziplin As Integer     'für DaGr_Disziplinen
    Dim flag_Disziplinen_geändert As Boolean   'wird das Disziplinenfeld geändert oder unverändert gelassen
    Dim flag_Disziplin_gefunden As Boolean
    Dim flag_Disziplin_aufnehmen As Boolean
    Dim flag_Eingabe_abgebrochen As Boolean
    ''' <summary>
    ''' Public, unlike the surrounding Dim fields, which are Private at class level, so any code
    ''' holding a reference to the form can read or overwrite it; the same holds for
    ''' Zeile_DaGr_Erwerber and strSportart_BJS, the only other Public fields.
    ''' </summary>
    Public strDruckart As String
    Dim strGS As String
    Dim flag_Dokumentname_mit_Name As Boolean
    ''' <summary>
    ''' As a row index its default 0 is a valid first row of a DataGridView, not a marker for no
    ''' row; a negative value, or one at or beyond Rows.Count, makes Rows(i) throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Zeile_DaGr_Erwerber As Integer
    Dim Index_BJS As Integer
    Dim lgNeu As Integer
    Dim lgneueDisziplinen As Integer
    Dim zwSizeDaGr_Erwerber As Integer
    Public strSportart_BJS As String
    Dim Unterschrift_Brief As String
    Dim alteOrganisation As String
    Dim neueOrganisation As String
    Dim Gruppe_Kopieren_nach As String
    ''' <summary>
    ''' An Image holds unmanaged GDI+ resources, so replacing the value in this field without
    ''' disposing the previous image leaves that image's resources to the finalizer, and an image
    ''' loaded with Image.FromFile keeps its file locked while it lives.
    ''' </summary>
    Dim oImagePrüfer As System.Drawing.Image

    Dim flag_Serienbrief_stoppen As Boolean
    ''' <summary>
    ''' Typed Integer even though the by prefix marks Byte fields elsewhere in this class, so it can
    ''' hold values above 255 and below 0.
    ''' </summary>
    Dim byMailText1 As Integer
    Dim byMailtext2 As Integer
    Dim Pfad As String
    Dim ZielRTB As String
    Dim byAnzahl_Disziplinen_inderGruppe As Byte
    Dim byUmbennen As Byte
    Dim byVerschiebemodus As Byte
    Dim strOrganisation As String
    Dim SN_Art As String
    Dim SN_Datum As String
    Dim SN_Prüfer As String
    Dim SN_Gültig As Integer
    Dim strSchulname As String
    Dim strAbkz_Schulname As String
    Dim ZeileBJS As Integer
    Dim flag_Werte_Eingabe_Serie_nutzen As Boolean
    Dim flag_Mehrfachauswahl As Boolean
    Dim Flag_ReOrganisation As Boolean
    Dim Flag_Bezeichnung_Kopieren As Boolean
    Dim flag_alleDisziplinen_löschen As Boolean
    Dim flag_beste_Disziplin_löschen As Boolean
    Dim flag_nur_beste_Disziplin_drucken As Boolean
    Dim Gruppe_gewählt As Byte
    Dim byUrkunde_SportiTag As Byte
    Dim strzwurkunde As String
    Dim strPrüfer_BJS As String
    Dim byBJS_Übernahme_aus_Programm As Byte
    Dim zwSchwimmnachweis_Art As String
    Dim zwintSchwimmnachweis_bis As Integer
    ''' <summary>
    ''' Date stores a time of day together with the day, so comparing two values with = also
    ''' compares their times; comparing their .Date properties compares the calendar day alone.
    ''' </summary>
    Dim zwdtSchwimmnachweis_am As Date
    Dim zwSparte As String
    Dim zwDSA_ID As String
    ''' <summary>
    ''' Under Option Strict, storing a number or text here needs CBool: CBool(0) is False and any
    ''' other number True, while CBool of a String accepts True, False or numeric text and throws
    ''' InvalidCastException on anything else.
    ''' </summary>
    Dim flag_Verbandsbzeichen_SN As Boolean
End Class
