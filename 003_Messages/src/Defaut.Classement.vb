Partial Public Module Defaut

    ''' <summary>
    ''' The standard folders of a mailbox, by the tag their node has in the folder tree (and the
    ''' IdClassement of their messages): the inbox and, under it, drafts, sent items, junk mail
    ''' and deleted items; the archive folders at the root.
    ''' </summary>
    Public Enum tClassementStandard As Integer
        BoiteReception = -1
        ElementEnvoyes = -2
        DossierArchivage = -3
        ElementSupprimes = -4
        Brouillons = -5
        CourrierIndesirable = -6
    End Enum

    ''' <summary>Records why a connection (Exchange) failed, for GetLastErrorConnexion.</summary>
    Friend Sub DefinirErreurConnexion(_Titre As String, _Contenu As String)
        m_LastErrorConnexion.Titre = _Titre
        m_LastErrorConnexion.Contenu = _Contenu
    End Sub

End Module
