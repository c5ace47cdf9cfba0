' Designer-generated partial Windows Forms class that declares the form's radio buttons, buttons,
' labels, list box and grid text columns as event-capable controls, alongside private fields for
' flags, counters, names and strings.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Ausdrucke
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events with Handles clauses,
    ''' and Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents rdb_Laufzettel_M As RadioButton
    Friend WithEvents rdb_Laufzettel_W As RadioButton
    Friend WithEvents btn_Blanko_Laufzettel_drucken As Button
    Friend WithEvents btn_Laufzettel_blanko_hoch_drucken As Button
    Friend WithEvents btn_Laufzettel_Blanko_quer_drucken As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents lst_Laufzettel_AK_M As ListBox
    Friend WithEvents xPrüfdatum As DataGridViewTextBoxColumn
    Friend WithEvents xAnzahl As DataGridViewTextBoxColumn
    Friend WithEvents Label18 As Label

    ''' <summary>
    ''' None of these fields is assigned here, so each starts at its type's default: zero for
    ''' numbers, False for flags, Nothing for strings and the Image.
    ''' </summary>
    Private GS As Integer
    Private flag_DruckmitPrüferdaten As Boolean
    Private DS1 As Integer
    Private DS2 As Integer
    Private Name1 As String
    Private Name2 As String
    Private Zeile1 As Integer
    Private Zeile2 As Integer
    Private flag_Startlisten As Boolean
    Private flag_Sammellaufzettel As Boolean
    Private Flag_Button_geladen As Boolean
    Private strDisziplin As String
    ''' <summary>
    ''' Byte fields hold only 0 to 255, and VB's default overflow checking raises OverflowException
    ''' on larger assignments.
    ''' </summary>
    Private byStartliste As Byte
    Private AnzahlZeilen As Integer
    Private lgStartlistenNr As Integer
    Private flag_Bestlisten_bearbeiten As Boolean
    Private POS As Integer
    Private flag_Blanko_Laufzettel_quer As Boolean
    Private byBedingungen_Jugend_drucken As Byte
    Private Summe_Teilnehmer_Diszplin As Integer
    Private flag_Startliste_drucken As Boolean
    Private strKurzStreckeLaufArt As String
    Private zwAK As Integer
    Private mehrfachauswahl As Byte
    ''' <summary>
    ''' Dim at class level declares a Private field, so these behave like the Private fields above.
    ''' </summary>
    Dim strDisziplin_Bestenliste As String
    Dim strSuchbegriff_Bestenliste As String
    Dim intMännlich As Integer
    Dim intWeiblich As Integer
    Dim SL_Wert_vorhanden As String
    Dim pyErf As Single
    Dim flag_Ordnung_StartNr As Boolean
    Dim oImage As Image
    Dim Prüfdatum As Date
    Dim strBezeichnung_für_Startlisten As String
    Dim Zeile_DaGr_Bestenliste As Integer
End Class
