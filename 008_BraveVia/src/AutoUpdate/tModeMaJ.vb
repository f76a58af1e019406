Namespace AutoUpdate

    ''' <summary>Steps of a download or an installation, as AutoUpdate reports them to the main window.</summary>
    Public Enum tModeMaJ
        Initialisation
        Avancement
        Fin
        Abandon
        Abandon2
        AvantInstallation
        CopieMaj
        Pause
        Erreur
        Quitter
    End Enum

    ''' <summary>Shows the progress of a download in the main window (run there through Invoke).</summary>
    Public Delegate Sub MettreAJourProgressBar_Telechargement(ByVal mode As tModeMaJ, ByVal Avancement As Integer, ByVal Vitesse As Long, ByVal Erreur As Exception, ByVal NomFichier As String, ByVal TailleFichier As Long, ByVal TailleRealisee As Long)

    ''' <summary>Shows the progress of an installation in the main window (run there through Invoke).</summary>
    Public Delegate Sub MettreAJourProgressBar_Installation(ByVal mode As tModeMaJ)

    ''' <summary>Tells the main window the server can't be reached.</summary>
    Public Delegate Sub ErreurDeConnexion()

End Namespace
