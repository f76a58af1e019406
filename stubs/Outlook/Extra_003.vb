' Stand-in additions for Microsoft.Office.Interop.Outlook (Outlook is a host program), used by 003_Messages: the
' importance values of an Outlook item, which the messages' Importance column holds.
Namespace Microsoft.Office.Interop.Outlook
    Public Enum OlImportance
        olImportanceLow = 0
        olImportanceNormal = 1
        olImportanceHigh = 2
    End Enum
End Namespace
