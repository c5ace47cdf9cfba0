' Holds the state of a Windows Forms window: designer-managed grid columns and a radio button,
' plus counters, flags and fixed-size arrays that persist between calls. The constructor builds
' the controls through InitializeComponent, and Dispose frees the component container before the
' base form cleans up.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Riegen
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents xkugel3 As DataGridViewTextBoxColumn
    Friend WithEvents xkugel4 As DataGridViewTextBoxColumn
    Friend WithEvents xKugel5 As DataGridViewTextBoxColumn
    Friend WithEvents xKugel6 As DataGridViewTextBoxColumn
    Friend WithEvents xKugel7 As DataGridViewTextBoxColumn
    Friend WithEvents rdb_Riegen_Alter_Klasse As RadioButton

    Private strRiege As String
    Private Spalte As Integer
    Private xZeile As Integer
    Private Seite As Integer

    Private flag_Riegenverschiebung As Boolean

    Private flag_Matrix_drucken_Riegen As Boolean
    ''' <summary>
    ''' Byte holds 0 to 255, and Visual Basic's default overflow checking raises an error above
    ''' that.
    ''' </summary>
    Private intRiege As Byte
    Private intRiegealt As Byte
    ''' <summary>
    ''' The bound is the upper index, so this gives 6001 entries, 0 through 6000.
    ''' </summary>
    Private ERW(6000) As Start.Erwerber1

    Private Anzahl_in_Riege As Integer
    Private Spalte_Beginn As Integer
    Private Spalte_Ende As Integer
    Private Spalten_zu_drucken As Integer
    ''' <summary>
    ''' Likewise 501 counters, indices 0 to 500.
    ''' </summary>
    Private intAnzahl_in_Riege(500) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call, not from the finalizer,
            ' and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base cleanup still runs if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
