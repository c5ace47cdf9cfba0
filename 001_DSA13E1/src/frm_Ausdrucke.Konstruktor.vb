Option Strict Off
Option Explicit On
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Math

Imports Ionic.Zip
Partial Public Class frm_Ausdrucke
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' VB bounds are upper indices, so this holds 8001 records, 0 to 8000.
	''' </summary>
	Dim ERW(8000) As Start.Erwerber1
	Public byAKgewählt(35) As Byte 'Achtung: an verwendeten Stellen (frmDisziplinGruppe!)
	Dim strFilterGS As String = ""
	Dim strFilterAK As String = ""
	Dim byFilterModus_Urkunden As Byte = 2 '"Standard-Modus": 0=Filter ganz aus, 1=Filter Einzelstart, 2=Filter ganze WK
	Dim strListenbezeichnung As String = ""

	Dim btnArrayDisziplinen(60) As Button
	Dim flag_Filter_Sparten As Boolean = True
	Dim byStufe_unten As Byte = 0
	Dim byStufe_oben As Byte = 3

	Private biColor(16) As Integer 'komponentenweise Farbdefinition

	Private mylistSparten As New List(Of String)
	Private bySL_Kopie As Byte = 1

	Public Sub New()
		InitializeComponent()
	End Sub

	'Description: Clean up any resources being used.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' Components are released only on an explicit Dispose, not from the finalizer.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' In Finally so the base form is disposed even if releasing the components throws.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
End Class
