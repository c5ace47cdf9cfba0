Public Class frm_Historie
    Public Function byAKalt_feststellen(ByVal intAlter As Integer) As Byte
    End Function
End Class
