' Declares a Windows Forms dialog: the control and grid-column fields it wires to events, a few
' private state values, the constructor and the disposal routine. The constructor must run
' InitializeComponent before anything touches a control, because every WithEvents field stays
' Nothing until that call assigns it. Disposal releases the components container first and hands
' over to the base Form in a Finally block. The imports bring printing, interop, component-model
' and PdfSharp drawing and document types into scope by short name.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Imports PdfSharp.Drawing
Imports PdfSharp.Pdf



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Bestellungen
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes each control to code anywhere in the assembly. WithEvents means a method with
    ''' a matching Handles clause is detached from the old control and attached to the new one
    ''' whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents chk_bandschnallebicolor25 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor20 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor15 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Bandschnallebicolor As System.Windows.Forms.Label
    Friend WithEvents chk_bandschnallebicolor10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bandschnallebicolor5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor80 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor75 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor70 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor65 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor60 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor55 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor50 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor45 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor40 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor35 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor30 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor25 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor20 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor15 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Abzeichenbicolor As System.Windows.Forms.Label
    Friend WithEvents chk_abzbicolor10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_abzbicolor5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_AbzGoldErw As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AbzSilberErw As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AbzBronzeErw As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Anzahl_DS_im_Grid As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btn_EMail As System.Windows.Forms.Button
    Friend WithEvents cbo_BemerkungBestellung As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbl_Sparte_add As System.Windows.Forms.Label
    Friend WithEvents chk_keine_Abzeichen As System.Windows.Forms.CheckBox
    Friend WithEvents tb_Vorgabe_bezahlt_am As System.Windows.Forms.TextBox
    Friend WithEvents tb_Vorgabe_Urkunde_erhalten As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btn_Reset_Grid_Erwerber As System.Windows.Forms.Button
    Friend WithEvents lbl_Info_Bedienung_Grid As System.Windows.Forms.Label
    Friend WithEvents btn_Prognose As System.Windows.Forms.Button
    Friend WithEvents lbl_Spalte_Sortierung As System.Windows.Forms.Label
    Friend WithEvents tb_Suchen As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Hilfe As System.Windows.Forms.Button
    Friend WithEvents btn_Zahlungseingang As System.Windows.Forms.Button
    Friend WithEvents lbl_Abzeichen_kostenfrei As System.Windows.Forms.Label
    Friend WithEvents lbl_Gesamtsumme As System.Windows.Forms.Label
    Friend WithEvents rdb_Gruppe1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Gruppe2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbl_Wait As System.Windows.Forms.Label
    Friend WithEvents chk_Kostennote_drucken_PDF As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Gast As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The gast column is the only checkbox column declared here. Every other grid column is a text
    ''' column, so its cells are shown as text.
    ''' </summary>
    Friend WithEvents nr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents intDSNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nachname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xsparte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xGruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gast As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dsaerw As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bestellt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bestelltUrkundendatei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bezahltam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Summe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents urkunde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents artikel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xUrkundeerhalten As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Of these fields, only byAuswahl has an initializer. The others start at the language
    ''' defaults: 0 for Integer, 0.0 for Double, False for Boolean and Nothing for String.
    ''' </summary>
    Private aktZeile As Integer
    Private GesamtSumme As Double
    Private GesamtSummeTabelle As Double
    Private flag_Dokument_Drucken As Boolean
    Private flag_StatusBestellungen_Change As Boolean
    ''' <summary>
    ''' Being Public, flag_Prognose can be read or set from outside the form, unlike the private
    ''' flags beside it.
    ''' </summary>
    Public flag_Prognose As Boolean

    Private strFilter As String 'Filterstring für die Checkboxen
    ''' <summary>
    ''' The explicit = 0 matches the Byte default. A Byte holds only 0 to 255, so assigning a value
    ''' outside that range throws an OverflowException while overflow checking is on.
    ''' </summary>
    Private byAuswahl As Byte = 0
    Private flag_Zahlungen As Boolean
    Private strGruppe As String

    ''' <summary>
    ''' InitializeComponent must run first: until it does, every control field is Nothing, and
    ''' touching one raises a NullReferenceException.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base Form still releases its window handle and child controls,
        ' even if disposing the container throws.
        Try
            ' components is Nothing when no component needing container disposal was added. It is
            ' disposed only on an explicit Dispose call, not during finalization, when disposing
            ' is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
