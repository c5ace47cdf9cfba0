' Defines the evaluations form: the constructor builds its controls, and Dispose releases the
' designer's component container before the base form cleans up. The form holds grids, columns,
' buttons, labels, a radio button, a check box and a save dialog, all declared WithEvents so
' Handles clauses can attach to them. Below the controls sit private counters and paired string
' arrays. Because the class is Partial, these fields are shared by every part of the class.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Diagnostics
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Threading.Thread
Imports System.Windows.Forms.DataVisualization.Charting

Imports PdfSharp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Auswertungen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls InitializeComponent first, because the WithEvents control fields stay Nothing until
    ''' something assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own handle is still released.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True). It is
            ' also skipped when it is Nothing, which happens when no components were added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means that assigning a new object to one of these fields moves every
    ''' Handles-bound handler from the old object to the new one.
    ''' </summary>
    Friend WithEvents xSparte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xTeilnehmer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xUrkunden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_SL_Wettkampf_Matrix As System.Windows.Forms.Button
    Friend WithEvents DaGr_SL_Matrix As System.Windows.Forms.DataGridView
    Friend WithEvents xGruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxSumme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_Prüfer As System.Windows.Forms.Button
    Friend WithEvents DaGr_Prüfer As System.Windows.Forms.DataGridView
    Friend WithEvents xPrüfer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xKürzel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xSummePrüfer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xAusdauer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xKraft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xSchnelligkeit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xKoordination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_Sportivation As System.Windows.Forms.Label
    Friend WithEvents lbl_Sportivation_Riegenverteilung As System.Windows.Forms.Label
    Friend WithEvents btn_Disziplinenverteilung As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdb_Riegen As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Disziplinen_speichern As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DaGr_Urkunden_MK As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk_Urkunden_bicolor As System.Windows.Forms.CheckBox
    Friend WithEvents DaGr_Urkunden_DSA_bicolor As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn


    ''' <summary>
    ''' Byte fields only hold 0 to 255, so any code or selector stored in them must stay in that
    ''' range.
    ''' </summary>
    Private byDruckDokument As Byte
    Private byGrafikArt As Byte
    Private flag_Grafik As Boolean
    Private strDiagrammtitel As String
    ' Globale Variablen
    Private AnzahlAK(25) As Integer
    Private strAnzahlAK(25) As String

    ''' <summary>
    ''' Each of these four arrays has six slots, 0 to 5. The integer arrays and the string arrays
    ''' pair up by index.
    ''' </summary>
    Private AnzahlUrkErw(5) As Integer
    Private AnzahlUrkJug(5) As Integer
    Private strAnzahlUrkErw(5) As String
    Private strAnzahlUrkJug(5) As String

    ''' <summary>
    ''' These counters start at 0 every time the form is constructed, so the counts do not carry
    ''' over between instances.
    ''' </summary>
    Private AnzahlTeilUrk As Integer
    Private AnzahlSiegerUrk As Integer
    Private AnzahlEhrenUrk As Integer

    ''' <summary>
    ''' String fields start as Nothing, so code that reads them before they are assigned gets
    ''' Nothing.
    ''' </summary>
    Private strAnzahlTeilUrk As String
    Private strAnzahlSiegerUrk As String
    Private strAnzahlEhrenUrk As String
    Private Summe As Integer

    Private strVergleich As String   ' dient  seit 20.01.2011 zur Legende im Diagramm der Altersklassenverteilung 

    '-----------------------------------------------------


    ' etwas ungewöhnliche Variablenbezeichnung 

    Friend AnzahL_bicolor(100) As Integer  ' Altersklassenverteilung der Bicolor- Urkunden
    ''' <summary>
    ''' Friend rather than Private makes this pair visible across the whole assembly. Bound 100
    ''' gives 101 slots, 0 to 100, and each string slot matches the AnzahL_bicolor slot with the
    ''' same index.
    ''' </summary>
    Friend strAnzahl_bicolor(100) As String    '  " "     " 

End Class
