' The DesignerGenerated attribute tells the Windows Forms designer that it maintains this part of
' the partial form class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Status
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these grid columns' events, and Friend
    ''' makes the columns reachable from the whole assembly; xVerbessern, xAbz, xBiColor and
    ''' xAdresse are checkbox columns, and the rest are text columns.
    ''' </summary>
    Friend WithEvents Urkunde As DataGridViewTextBoxColumn
    Friend WithEvents xGrp1 As DataGridViewTextBoxColumn
    Friend WithEvents xGrp2 As DataGridViewTextBoxColumn
    Friend WithEvents xGrp3 As DataGridViewTextBoxColumn
    Friend WithEvents xGrp4 As DataGridViewTextBoxColumn
    Friend WithEvents xLaufzettelgedruckt As DataGridViewTextBoxColumn
    Friend WithEvents xPrüfkartegedruckt As DataGridViewTextBoxColumn
    Friend WithEvents xUrkundendatei As DataGridViewTextBoxColumn
    Friend WithEvents xUrkundegedruckt As DataGridViewTextBoxColumn
    Friend WithEvents xVerbessern As DataGridViewCheckBoxColumn
    Friend WithEvents xAbz As DataGridViewCheckBoxColumn
    Friend WithEvents xAbzeichen As DataGridViewTextBoxColumn
    Friend WithEvents xBiColor As DataGridViewCheckBoxColumn
    Friend WithEvents xBiColorAbzeichen As DataGridViewTextBoxColumn
    Friend WithEvents xAdresse As DataGridViewCheckBoxColumn

    ''' <summary>
    ''' These Dim fields are Private and start at their type defaults: 0, Nothing, False or the zero
    ''' Date.
    ''' </summary>
    Dim intSpalteNr As Integer
    Dim PLUSOrganisation As String
    Dim strSpalteUrkunde As String
    Dim dtFlag_löschen As Date
    Dim Flag_Persdaten_change As Boolean
    Dim DSAfertig As Boolean
    Dim flag_Urkundendatei_anzeigen As Boolean
    Dim flag_Punkte_anzeigen As Boolean
    ''' <summary>
    ''' strPunkte is Nothing until an array is assigned, so reading its Length before then throws.
    ''' </summary>
    Dim strPunkte() As String   'Liste, die je Kandidat die Disziplinen, die eine Punktzahl haben, enthält.
    Dim Punkte As Integer
    Dim mylist_Filter As List(Of String)
    Dim StrSortierungDatum As String
End Class
