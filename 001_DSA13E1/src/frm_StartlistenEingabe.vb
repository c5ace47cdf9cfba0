' Partial declaration of a Windows form: it disposes the designer's component container, declares
' grid column and label fields with WithEvents, and holds class-level strings, counters and flags
' that the form's routines share.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Management
Imports System.ComponentModel
Imports System.Reflection.Emit
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Drawing2D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_StartlistenEingabe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal still runs even if disposing the
        ' container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalization,
            ' and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets event handlers attach through Handles clauses; the field
    ''' names stand as declared.
    ''' </summary>
    Friend WithEvents xstufevorhanden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xGruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSDS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxStartNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSSparte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSGrp1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSGrp2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSAlter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSUrkunde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSGesamtPkte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSWert As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBJSPkte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xxGruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gruppex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Anzahl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Disziplin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_Gruppe As System.Windows.Forms.Label

    Dim strDisziplin As String ' wird auch als Klassenvariable benötigt!, da sie von mehreren SUB benötigt wird
    Dim strDatei As String ' wird auch als Klassenvariable benötigt!, da sie von mehreren SUB benötigt wird
    Dim strDatum As String
    Dim strAbnahmeortDefault As String
    Dim strzwWert As String
    ''' <summary>
    ''' As a Byte, sGruppe only holds 0 to 255, and assigning a value outside that range raises an
    ''' OverflowException.
    ''' </summary>
    Dim sGruppe As Byte
    Dim ZeileStartliste As Integer ' Zeile in der Startliste, die geöffnet ist
    Dim ZeileErwerber As Integer ' Zeile in der Startliste, die geöffnet ist

    ''' <summary>
    ''' These two fields are Public, so code outside the form can read or set them directly.
    ''' </summary>
    Public PrüferKürzel As String
    Public strAbnahmeort As String
    ''' <summary>
    ''' These Boolean flags start as False each time a new form instance is created.
    ''' </summary>
    Dim flag_Leistung_verbessert As Boolean
    Dim flag_Disziplinen_geändert As Boolean
    Dim flag_Disziplin_gefunden As Boolean
    Dim flag_Disziplin_aufnehmen As Boolean

    Dim strSportwert As String
    Dim strzwWertEingabe As String

    ''' <summary>
    ''' In a multi-name Dim with one As clause, all three names are typed String, so SL_OK is a
    ''' String too.
    ''' </summary>
    Dim SL_OK, SL_Gruppe, SL_Disziplin As String
    ''' <summary>
    ''' SL_Anzahl starts at 0 until it is assigned.
    ''' </summary>
    Dim SL_Anzahl As Integer

End Class
