Public Class frm_Freischaltung

End Class
