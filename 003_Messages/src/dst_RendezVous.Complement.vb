' The typed DataSet dst_RendezVous, as far as the files use it: the type of a row of its table RENDEZVOUS
' (MyMessage's field _Calendrier_Valnenia).
Partial Public Class dst_RendezVous
    Inherits Global.System.Data.DataSet
    Partial Public Class RENDEZVOUSRow
        Inherits Global.System.Data.DataRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
