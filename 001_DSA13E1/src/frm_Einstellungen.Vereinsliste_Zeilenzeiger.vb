Partial Public Class frm_Einstellungen
    Inherits System.Windows.Forms.Form

    ' Zeilenzeiger in DaGr_PLUS_Vereine für Drucken_Vereinsliste (bleibt zwischen den Seiten erhalten)
    Private ft As Integer

End Class
