Imports System.Xml
Imports Microsoft.WindowsAPICodePack


Imports System.Net.WebRequestMethods

Imports Registre
Imports DevExpress.LookAndFeel

Module Declaration

    Public Structure tCouleurDominante
        Dim CouleurTexte As Color
        Dim StrCoulHexa As String
    End Structure


    Public Enum tCouleur
        Transparent = 1
        Noir = 2
    End Enum


    Public Enum tLogiciel
        MultiDoc = 0
        ValneNia = 1
        Maintenance = 2
        BatiC = 3
        AideMultidoc = 4
        BimEstim = 5
    End Enum

    Public Enum tMaintenance
        Rien = 0
        MultiDoc = 1
        Batic = 2
        ValneNia = 4
        Bimestim = 8
    End Enum

    Public MODE_TEST As Boolean = True
    Public m_blnForcerFermeture As Boolean = False

    Public Const REGISTRE_UPDATER As String = "SOFTWARE\TALSAVAN\Updater\"
    Public Const REGISTRE_MULTIDOC As String = "SOFTWARE\TALSAVAN\MultiDoc12\"
    Public Const REGISTRE_VALNENIA As String = "SOFTWARE\TALSAVAN\ValneNia5\"
    Public Const REGISTRE_BIMESTIM As String = "SOFTWARE\TALSAVAN\BimEstim2\"

    Public Const CONFIG_MULTIDOC_32 As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_Multidoc_12_x86.config"
    Public Const CONFIG_MULTIDOC_64 As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_Multidoc_12_x64.config"
    Public Const CONFIG_MULTIDOC_AIDE As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_Multidoc_Aide_12.config"
    Public Const CONFIG_VALNENIA_32 As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_ValneNia_5_x86.config"
    Public Const CONFIG_VALNENIA_64 As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_ValneNia_5_x64.config"
    Public Const CONFIG_BATIC As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_BatiC_12.config"
    Public Const CONFIG_BATIC_LOCAL As String = "MaJ_BatiC_12.config"
    Public Const CONFIG_BIMSESTIM_32 As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_BimEstim_2_x86.config"
    Public Const CONFIG_BIMSESTIM_64 As String = "http://www.editeur-logiciels.example/2015/downloads/MaJ_BimEstim_2_x64.config"
    Public Const CONST_PASSWORD As String = "<PASSWORD>"
    Public Const G_ADRESSE_FTP As String = "http://www.editeur-logiciels.example/2015/downloads"
    Public Const G_DOSSIER_FTP As String = "/"
    Public Const MULTIDOC_HISTORIQUE As String = "http://www.editeur-logiciels.example/2015/doc_logiciel/APropos/MultiDoc12/Historique.xml"
    Public Const VALNENIA_HISTORIQUE As String = "http://www.editeur-logiciels.example/2015/doc_logiciel/APropos/ValneNia5/Historique.xml"
    Public Const BIMESTIM_HISTORIQUE As String = "http://www.editeur-logiciels.example/2015/doc_logiciel/APropos/BimEstim2/Historique.xml"
    Public Const BATIC_HISTORIQUE As String = "http://www.editeur-logiciels.example/2015/doc_logiciel/APropos/BatiC/"

    Public Const PHP_VERIF_PEUT_TELECHARGER As String = "http://www.editeur-logiciels.example/2015/scripts/Maj_Multidoc_Verification.php"

    Public Structure tVerification
        Dim PeutTelecharger As Boolean
        Dim Informations As String
        Dim OuvrirOptions As Boolean
        Dim Maintenance As tMaintenance
    End Structure


    Public Enum tSearch
        Aucun
        NoSearch = Aucun
        Auto
        Manuel

    End Enum

    '------------------------------------------------------------------------------------------------------------------------------
    'Information sur le Skin choisi par l'utilistéaur
    '------------------------------------------------------------------------------------------------------------------------------
    Public Structure tSkin
        Dim Skin_DevExpress As String                   'Nom du Skin DevExpress
        Dim Skin_Couleur_Selection As System.Drawing.Color    'Couleur de Selection
        Dim str_Skin As String
    End Structure
    Public g_Skin_Couleur_Texte As tCouleurDominante
    Public g_MonSkinENCOURS As tSkin


    Public g_DefaultLookAndFeel_General As DefaultLookAndFeel

    '------------------------------------------------------------------------------------------------------------------------------
    'Declaration des Variables Globales
    '------------------------------------------------------------------------------------------------------------------------------

    Public g_DossierInstallation As String                              'Chemin ou le logiciel a été installé (extrait de la base de registre)
    Public g_NumeroVersion As String                                    'Numero de Version du logiciel (extrait de la base de registre)
    Public g_TypeLogiciel As tLogiciel                                  'Type de Logiciel (Multidoc,Valnenia,Maintenance ou Bati C

    Public g_NumeroVersion_Base As String                               'Numéro de version de la base de Données (ne concerne que Biblioteque Bati C)
    Public g_str_Name_Appli As String   'Nom de l'Application

    '------------------------------------------------------------------------------------------------------------------------------
    'Variables Globales Multidoc
    '------------------------------------------------------------------------------------------------------------------------------
    Public g_DossierBible As String                                      'Dossier Bible dans Multidoc (extrait de la base de registre)

    '------------------------------------------------------------------------------------------------------------------------------
    'Variables Globales Maintenance
    '------------------------------------------------------------------------------------------------------------------------------
    Public g_Login As String                                                'Pour le serveur FTP 
    Public g_MotDePasse As String                                           'Pour le serveur FTP
    Public g_PasserInterrogationWeb As Boolean = True                       'Permet de passer une vérification avec la base de registre (pour les clients qui arrivent à la fin du contrat de maintenance)

    '------------------------------------------------------------------------------------------------------------------------------
    'Variables Globales Proxy
    '------------------------------------------------------------------------------------------------------------------------------
    Public g_UseProxy As Boolean
    Public g_ProxyName As String
    Public g_ProxyPort As String
    Public g_ProxyUserName As String                                    'Consommé dans multidoc
    Public g_ProxyPassword As String
    Public BUFFER_SIZE As Integer = 8192
    Public G_UTILISER_UPDATE_LOCAL As Boolean = True
    Public G_DOSSIER_LOCAL_MAJ As String = ""

    '------------------------------------------------------------------------------------------------------------------------------
    'Registres
    '------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Base de registre de l'application lancée
    ''' </summary>
    ''' <remarks></remarks>
    Public g_o_Registre_Appli As Registre.Registre
    ''' <summary>
    ''' Base de registre de l'updater
    ''' </summary>
    ''' <remarks></remarks>
    Public g_o_Registre_Updater As Registre.Registre
  
    Friend Structure tResultatUpdate
        Dim Nom_Appli_Update As String                          'Nom de l'Application à mettre à jour
        Dim Version_Appli_Update As Version                       'Version de l'application 
        Dim Date_Update As Date                                 'Date de l'update
        Dim str_Fichier_Update As String                        'Nom du fichier qui doit etre téléchargé 
        Dim Version_Base_Update As Version                      'Version de la base de données qui va etre mise à jour
        Dim Taille_Update As String                             'Taille du fichier disponible
        Dim Type_Appli As tLogiciel                                'Type d'application à traiter
        Dim Dossier_Installation As String                      'Dossier d'installation de l'application
        Dim FichierOrigine As String                            'Si le fichier a deja ete telecharge ici se trouve son origine
        Dim Version_Fichier_Origine As Version                   'Version du fichier de mise à jour déjà téléchargé
        Dim FichierLocal As Boolean                             'Indique si le fichier est local (pas besoin de le télécharger)
    End Structure
End Module
