Imports DSA13_E1.My.Resources
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grp_PLUSOrg_bearbeiten As GroupBox
    Friend WithEvents btn_Plus_bearbeiten_Org_alles_löschen As Button
    Friend WithEvents btn_PLUS_bearbeiten_cancel As Button
    Friend WithEvents btn_Plus_bearbeiten_Org_DS_löschen As Button
    Friend WithEvents btn_Plus_bearbeiten_Org_DS_umbennen As Button
    Friend WithEvents btn_Druckerparameter As Button
    Friend WithEvents lbl_Drucker_info As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents grp_Preise_DOSB As GroupBox
    Friend WithEvents lbl_Urkunde As Label
    Friend WithEvents lbl_Abzeichen As Label
    Friend WithEvents lbl_Abzeichen_bicolor As Label
    Friend WithEvents lbl_Bandschnalle As Label
    Friend WithEvents lbl_Bandschnalle_bicolor As Label
    Friend WithEvents lbl_Summe As Label
    Friend WithEvents btn_Adresse_setzen As Button
    Friend WithEvents lbl_Jugend As Label
    Friend WithEvents chk_mit_gesperrten_DS As CheckBox
    ''' <summary>
    ''' These grid columns are fields of their own. xOK, xSportwerte, xDSA, xMK, xKiLa and
    ''' xSpielfest are check box columns, and a check box cell on a fresh row holds no value until
    ''' one is set. Code reading them must allow for Nothing before treating the value as a Boolean.
    ''' </summary>
    Friend WithEvents Nr As DataGridViewTextBoxColumn
    Friend WithEvents xVNr As DataGridViewTextBoxColumn
    Friend WithEvents xDOSB As DataGridViewTextBoxColumn
    Friend WithEvents xbyOrgForm As DataGridViewTextBoxColumn
    Friend WithEvents xanzahl As DataGridViewTextBoxColumn
    Friend WithEvents xName As DataGridViewTextBoxColumn
    Friend WithEvents xAbkz As DataGridViewTextBoxColumn
    Friend WithEvents xBemerkung As DataGridViewTextBoxColumn
    Friend WithEvents xOK As DataGridViewCheckBoxColumn
    Friend WithEvents xadresse As DataGridViewTextBoxColumn
    Friend WithEvents xurk As DataGridViewTextBoxColumn
    Friend WithEvents xSportwerte As DataGridViewCheckBoxColumn
    Friend WithEvents xDSA As DataGridViewCheckBoxColumn
    Friend WithEvents xMK As DataGridViewCheckBoxColumn
    Friend WithEvents xKiLa As DataGridViewCheckBoxColumn
    Friend WithEvents xSpielfest As DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Class-level Dim fields like this one are Private to the form and start as False. They keep
    ''' their value for as long as this form instance lives.
    ''' </summary>
    Dim flag_Change As Boolean

    ''' <summary>
    ''' This starts as True, so the change handlers do not run while the designer and Load fill the
    ''' fields. Load clears it at its end; if it stays True, those handlers stay blocked.
    ''' </summary>
    Dim flag_frm_load As Boolean = True 'Wird gesetzt, solange die Daten in die Felder geladen werden. Sichert, dass kein change_Fkt abläuft




#Region "Bearbeitung PLUSVereine"

    ''' <summary>
    ''' Like the other fees, this Double starts at 0, so before a club's value is taken in, any
    ''' entered fee above 0 compares higher. For example, an entry of 5 beats the initial 0. Doubles
    ''' hold amounts such as 0.10 only approximately: 0.1 + 0.2 does not equal 0.3 exactly.
    ''' </summary>
    Dim zwVereinspauschale_erw As Double 'Dient als Zwischenablage: Die jeweilige Vereinspauschale wird aufgenommen zur Ermittlung, ob die eingegebene Pauschale höher ist.
    ''' <summary>
    ''' Each of these four Doubles starts at 0 when the form is created. Assigning a value to one
    ''' does not change the others.
    ''' </summary>
    Dim zwVereinsPauschale_jug As Double
    Dim zwPauschale_Gäste_erw As Double
    Dim zwPauschale_Gäste_jug As Double
    Dim zwKostenUrkunde As Double

    ''' <summary>
    ''' These Strings start as Nothing, not as text, so calling a member such as Length on them
    ''' throws until they are assigned. The = operator in Visual Basic treats Nothing and an empty
    ''' string as equal, while String.Equals does not.
    ''' </summary>
    Dim zwSparte As String
    Dim zwAlter As String

    ''' <summary>
    ''' This starts as False for every new form instance.
    ''' </summary>
    Dim flag_neu As Boolean

    ''' <summary>
    ''' This starts at 0, which is also the index of the first grid row. A value of 0 therefore
    ''' cannot tell "no row chosen" apart from "first row".
    ''' </summary>
    Dim DSPlus As Int32 'Gibt die Zeile im Datagrid bei der Bearbeitung an
    ''' <summary>
    ''' This is a 32-bit counter with a maximum of 2,147,483,647. Integer arithmetic past that limit
    ''' raises an OverflowException unless overflow checks are switched off.
    ''' </summary>
    Dim Summe_Teilnehmer_Disziplin As Int32 'Summe Teilnehmer in der Disziplin

    ''' <summary>
    ''' This holds Nothing until assigned. It is kept per form instance, so a newly opened settings
    ''' window starts without it.
    ''' </summary>
    Dim Adresse_DS As String 'Aufnahmeort der Daten aus dem Adressfeld von OpenOffice
    ''' <summary>
    ''' This Integer starts at 0 when the form is created.
    ''' </summary>
    Dim SchulNr As Integer

#End Region


End Class
