''' <summary>
''' Reads and writes the suite's settings in the registry (Microsoft.Win32.Registry; Mono keeps it in
''' files). The instance works in one hive, REGISTRE, chosen at creation: the current user's, or the
''' machine's. A call may name another hive; Nothing means the instance's own.
''' </summary>
Public Class Registre

    Public Enum tPlace
        LocalMachine
        CurrentUser
    End Enum

    Private ReadOnly m_Place As tPlace

    ''' <param name="blnUtilisateur">True: the current user's hive; False: the machine's.</param>
    Public Sub New(ByVal blnUtilisateur As Boolean)
        m_Place = If(blnUtilisateur, tPlace.CurrentUser, tPlace.LocalMachine)
    End Sub

    ''' <summary>Where the instance reads and writes.</summary>
    Public ReadOnly Property Place As tPlace
        Get
            Return m_Place
        End Get
    End Property

    ''' <summary>The root key in use (its Name is HKEY_CURRENT_USER or HKEY_LOCAL_MACHINE).</summary>
    Public ReadOnly Property REGISTRE As RegistryKey
        Get
            Return If(m_Place = tPlace.CurrentUser, Registry.CurrentUser, Registry.LocalMachine)
        End Get
    End Property

    ''' <summary>The value Nom under the key Chemin, or Defaut when the key or the value is missing.</summary>
    Public Function Lire(ByVal Chemin As String, ByVal Nom As String, ByVal Defaut As Object, ByVal Ruche As RegistryKey) As Object
        Try
            Using cle As RegistryKey = If(Ruche, REGISTRE).OpenSubKey(Chemin)
                If cle Is Nothing Then Return Defaut
                Return cle.GetValue(Nom, Defaut)
            End Using
        Catch ex As Exception
            Return Defaut
        End Try
    End Function

    ''' <summary>Writes the value Nom under the key Chemin (created if missing): numbers as numbers, the rest as text.</summary>
    Public Function Ecrire(ByVal Chemin As String, ByVal Nom As String, ByVal Valeur As Object, ByVal Ruche As RegistryKey) As Boolean
        Try
            Using cle As RegistryKey = If(Ruche, REGISTRE).CreateSubKey(Chemin)
                If TypeOf Valeur Is Integer OrElse TypeOf Valeur Is Long OrElse TypeOf Valeur Is Byte() OrElse TypeOf Valeur Is String() Then
                    cle.SetValue(Nom, Valeur)
                Else
                    cle.SetValue(Nom, If(Valeur Is Nothing, "", Valeur.ToString))
                End If
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
