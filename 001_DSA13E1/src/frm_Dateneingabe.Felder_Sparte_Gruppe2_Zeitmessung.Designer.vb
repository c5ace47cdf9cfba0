Partial Class frm_Dateneingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents xSparte As DataGridViewTextBoxColumn
    Friend WithEvents btn_von_Sparte_Gruppe2 As Button
    Friend WithEvents btn_von_Gruppe2_Sparte As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents btn_Prüfer_MK_löschen As Button
    Friend WithEvents EMailAdressenEinrichtenFürIServSchulserverToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_Zeitmessung_MK As Label
    Friend WithEvents lbl_Zeitmessung_BJS As Label
End Class
