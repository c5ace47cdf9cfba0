Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tb_ID_DSA As TextBox
    Friend WithEvents Label84 As Label
    Friend WithEvents chk_nur_Turnen_Drucken As CheckBox
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents xAbzeichen As DataGridViewTextBoxColumn
    Friend WithEvents Abk As DataGridViewTextBoxColumn
    Friend WithEvents xVB_SN As DataGridViewTextBoxColumn
    Friend WithEvents AusZalvazaProgrammToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WertedateienNeuInitialisierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SchoolSHToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_SN_wählen As Label
    Friend WithEvents SchülerdatenImVereinsmodusÜbernehmenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents grp_Urkunde_bezahlt As GroupBox
    Friend WithEvents rdb_Urkunde_KSB As RadioButton
    Friend WithEvents rdb_Urkunde_Verein As RadioButton
    Friend WithEvents grp_Abzeichen_bezahlt As GroupBox
    Friend WithEvents rdb_Abzeichen_KSB As RadioButton
    Friend WithEvents rdb_Abzeichen_Verein As RadioButton
    Friend WithEvents rdb_Abzeichen_selbst As RadioButton
    Friend WithEvents rdb_Urkunde_selbst As RadioButton
    Friend WithEvents xDSNr As DataGridViewTextBoxColumn
    Friend WithEvents xStartNr As DataGridViewTextBoxColumn
    Friend WithEvents xRiege As DataGridViewTextBoxColumn
    Friend WithEvents xUrkunde As DataGridViewTextBoxColumn
    Friend WithEvents xNachname As DataGridViewTextBoxColumn
    Friend WithEvents xVorname As DataGridViewTextBoxColumn
    Friend WithEvents xGeburtstag As DataGridViewTextBoxColumn
    Friend WithEvents xAlter As DataGridViewTextBoxColumn
    Friend WithEvents xAK As DataGridViewTextBoxColumn
    Friend WithEvents xDSAs As DataGridViewTextBoxColumn
    Friend WithEvents xxSparte As DataGridViewTextBoxColumn
    Friend WithEvents xGruppe1 As DataGridViewTextBoxColumn
    Friend WithEvents xGruppe2 As DataGridViewTextBoxColumn
    Friend WithEvents xKlasse As DataGridViewTextBoxColumn
    Friend WithEvents xSperre As DataGridViewTextBoxColumn
    Friend WithEvents xbehindert As DataGridViewTextBoxColumn
    Friend WithEvents xBehKl As DataGridViewTextBoxColumn
    Friend WithEvents xGast As DataGridViewCheckBoxColumn
    Friend WithEvents xletzteUrkunde As DataGridViewTextBoxColumn
End Class
