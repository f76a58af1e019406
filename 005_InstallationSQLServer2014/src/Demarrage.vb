''' <summary>
''' Start of the console installer: runs Principal.Main for the machine's word size and ends the
''' process when Principal raises Close (its failure paths).
''' </summary>
Module Demarrage
    Private WithEvents m_Principal As New Principal

    Sub Main()
        m_Principal.Main(If(Environment.Is64BitOperatingSystem, Principal.tTypeInstallation.Install_64, Principal.tTypeInstallation.Install_32))
    End Sub

    Private Sub m_Principal_Close() Handles m_Principal.Close
        Environment.Exit(1)
    End Sub
End Module
