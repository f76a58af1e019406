' Declares the callback signatures and two enumerations that the partial Liste_Message user
' control uses for its events and internal dispatching. The selection and context-menu callbacks
' pass the selected messages as Object, together with two group flags and a tModeSelection value.
Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Delegues"

    Public Delegate Sub AjouterNouveauContactValneniaEventHandler(_Mail As String)

    Public Delegate Sub AfficherCalendrierEventHandler(_Date As Date)

    Public Delegate Sub SupprimerCalendrierEventHandler(_IdCalendrier As Integer)

    Public Delegate Sub AppliquerToAlertEventHandler(_Message As MyMessage)

    Public Delegate Sub SynchroniserDossiersEventHandler()

    ''' <summary>
    ''' Private, so only this class can use it. It takes the same state enumeration and integer as
    ''' the progress callback below.
    ''' </summary>
    Private Delegate Sub SelectionDesMails(_Etat As Defaut.tModeRafraichirEtatMessage, _Valeur As Integer)

    Private Delegate Sub Brouillon_Supprimer(_Fenetre As frm_Message)
    Public Delegate Sub Creer_Nouveau_RDVEventHandler(_Message As MyMessage)

    Public Delegate Sub OuvrirContactValneniaEventHandler(_IdContactValnenia As Integer)
    Public Delegate Sub OuvrirAffaireValneniaEventHandler(_IdAffaireValnenia As Integer)

    ''' <summary>
    ''' Messages is typed Object, so handlers must check or cast it before use.
    ''' </summary>
    Public Delegate Sub AfficherMessageMenuEventHandler(_Point As Point, _Messages As Object, UniquementGroupe As Boolean, PossedeGroupe As Boolean, _Mode As tModeSelection)
    Public Delegate Sub MessageRecievedEventHandler(_Message As MyMessage, _Dossier As String)
    Public Delegate Sub RafraichirAvancementMessageEventHandler(_Texte As String, _Valeur As Integer, _Mode As Defaut.tModeRafraichirEtatMessage, _Contenu As String)
    Public Delegate Sub RafraichirDonnees(_RafraichirApercu As Boolean)
    Public Delegate Sub SelectionChangedEventHandler(_Messages As Object, UniquementGroupe As Boolean, PossedeGroupe As Boolean, _Mode As tModeSelection)
    Public Delegate Sub Update_NonLuEventHandler()
#End Region

#Region "Enum"
    ''' <summary>
    ''' The explicit numbers keep each value's integer fixed even if members are reordered or values
    ''' are stored as integers.
    ''' </summary>
    Public Enum tModeDispositionApercu
        Gauche = 0
        Bas = 1
        Droite = 2
        Aucun = 3
    End Enum
    ''' <summary>
    ''' The menu and selection callbacks above pass this value to state the mode of the current
    ''' selection.
    ''' </summary>
    Public Enum tModeSelection
        Interne = 0
        Imap = 1
        Mixe = 2
        Exchange = 3
    End Enum


#End Region

End Class

End Namespace
