' Stand-in for the licence check that Chilkat's mail components (not served) carry: UnlockComponent always refuses,
' LastErrorText telling there is no licence, and an object that was refused does no work afterwards (Verrouille).
Namespace Chilkat

    Public MustInherit Class ComposantSousLicence
        Public Property LastErrorText As String = ""

        ''' <summary>Set once UnlockComponent refused: the component then does no work, LastErrorText saying it is locked.</summary>
        Protected Verrouille As Boolean

        ''' <summary>The licence check: there is no licence.</summary>
        Public Function UnlockComponent(code As String) As Boolean
            LastErrorText = "UnlockComponent: no Chilkat licence is available; the component stays locked."
            Verrouille = True
            Return False
        End Function
    End Class

End Namespace
