' The typed searches of the messages and distribution-list tables: their rows come back as the
' table's row type, as the callers that make lists of them expect.
Partial Public Class dst_Messages
    Partial Public Class MESSAGEDataTable
        Public Shadows Function [Select](ByVal filterExpression As String) As MESSAGERow()
            Return MyBase.Select(filterExpression).Cast(Of MESSAGERow).ToArray
        End Function
        Public Shadows Function [Select](ByVal filterExpression As String, ByVal sort As String) As MESSAGERow()
            Return MyBase.Select(filterExpression, sort).Cast(Of MESSAGERow).ToArray
        End Function
    End Class
End Class

Partial Public Class dst_ListeDiffusion
    Partial Public Class CONTACT_LISTE_DIFFUSION_CONTACTSDataTable
        Public Shadows Function [Select](ByVal filterExpression As String) As CONTACT_LISTE_DIFFUSION_CONTACTSRow()
            Return MyBase.Select(filterExpression).Cast(Of CONTACT_LISTE_DIFFUSION_CONTACTSRow).ToArray
        End Function
    End Class
End Class
