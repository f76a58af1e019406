' Gathers module-wide state and shared type definitions for the messages part of the program. It
' holds global objects such as the message list, spell checker, dictionary storage, registry
' helper and compression tool, along with constants for file extensions, a registry key and system
' folder identifiers. These are Friend or Public module variables, so any code in the assembly
' reads and replaces the same single instance. Apart from the temporary directory path, nothing
' here initializes them. The only executable code wraps a kernel32 call that trims the process
' working set.
Imports System.IO.Path
Imports Messages.Liste_Message
Imports Microsoft.Win32
Imports Chilkat
Imports System.IO
Imports DevExpress.XtraSpellChecker
Imports Microsoft.SqlServer.Management.Smo
Imports System.Runtime.InteropServices.Marshal
Imports System.Xml.XPath
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraScheduler

Module Declaration

#Region "Déclaration Variables"

    Friend g_Liste_Message As Liste_Message.Liste_Message
    Friend Const EXTENSION_MAIL = ".mailx"
    Friend Const EXTENSION_COURRIER = ".courx"
    ''' <summary>
    ''' Registry path kept with a trailing backslash, so a subkey or value name can be concatenated
    ''' directly onto it.
    ''' </summary>
    Friend Const REGISTRE_VALNENIA As String = "SOFTWARE\TALSAVAN\ValneNia5\"
    Friend CompressionTool As Chilkat.Compression
    Friend g_CHEMIN_USER_DICO As String
    Friend g_SpellChecker As DevExpress.XtraSpellChecker.SpellChecker
    Friend g_SharedDictionaryStorage As DevExpress.XtraSpellChecker.SharedDictionaryStorage
    Public g_o_Registre As Registre.Registre

    Friend g_bln_ReproduireMiseEnForme As Boolean
    Friend g_bln_MaintenirReproduireMiseEnForme As Boolean
    Friend g_Sauvegarde_MiseEnForme As SauvegardeMiseEnForme

    ''' <summary>
    ''' System folders use fixed negative identifiers, each distinct, from -1 to -7; they are not
    ''' declared in numeric order.
    ''' </summary>
    Friend Const ID_DOSSIER_BAL As Integer = -1
    Friend Const ID_DOSSIER_BROUILLONS As Integer = -5
    Friend Const ID_DOSSIER_ELEMENTS_ENVOYES As Integer = -2
    Friend Const ID_DOSSIER_INDESIRABLES As Integer = -6
    Friend Const ID_DOSSIER_ELEMENTS_SUPPRIMES As Integer = -4
    Friend Const ID_DOSSIER_ARCHIVE As Integer = -3
    Friend Const ID_DOSSIER_MESSAGES_INTERNE As Integer = -7

#End Region

#Region "Déclaration Table VALNENIA"

    ''' <summary>
    ''' Table names are Shared fields, so they are read through the type without an instance; being
    ''' variables rather than constants, any code can reassign one and change it for every reader.
    ''' </summary>
    Structure tTableValneNia
        Dim defaut As String

        Public Shared TBL_ACTIVITES As String = "ACTIVITES"
        Public Shared TBL_AFFAIRE As String = "AFFAIRE"
        Public Shared TBL_AFF_SUIVI As String = "AFFAIRE_SUIVI"
        Public Shared TBL_AFF_CATEG As String = "CATEGORIE_AFFAIRE"
        Public Shared TBL_CODE_POSTAL As String = "CODE_POSTAL"
        Public Shared TBL_CODEAFF_OUT As String = "CODEAFFAIRE_OUT"
        Public Shared TBL_CONFIG As String = "CONFIG"
        Public Shared TBL_CONTACTS As String = "CONTACT"
        Public Shared TBL_CONT_ACTI As String = "CONTACT_ACTIVITE"
        Public Shared TBL_CONT_SUIVI As String = "CONTACT_SUIVI"
        Public Shared TBL_USER As String = "UTILISATEURS"

    End Structure

#End Region

#Region "Methode API"

    ''' <summary>
    ''' The Auto modifier lets the runtime pick the character set; the public Sub of the same name
    ''' below reaches this declaration through overload resolution on its three parameters.
    ''' </summary>
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As Int32,
                                              ByVal max As Int32) As Boolean

    ''' <summary>
    ''' Only a path object is built at module load; constructing a DirectoryInfo does not create the
    ''' folder on disk, so it has to be created before anything is written into it.
    ''' </summary>
    Public m_Dir_Tmp_dir_tmp As DirectoryInfo = New DirectoryInfo(Combine(GetTempPath(), "Valnenia.MailContent"))

#End Region

#Region "Déclaration Enumération"

    Public Enum tTypeMembre
        Contact
        Utilisateur
        Liste
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so a tCouleur variable left at its default value 0 matches neither
    ''' member.
    ''' </summary>
    Friend Enum tCouleur
        Transparent = 1
        Noir = 2
    End Enum

#End Region

    Public Sub SetProcessWorkingSetSize()
        Try
            ' Passing -1 for both minimum and maximum asks Windows to trim the current process's
            ' working set as far as it can; a failure only shows the exception text in a message
            ' box.
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess.Handle, -1, -1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


#Region "Structure B.D."

    Friend Structure tInfoBase
        Dim str_NomBase As String
        Dim str_Version As String
        Dim bln_bonneversion As Boolean
        Dim Date_Creation As Date
        Dim Size As Double

    End Structure

#End Region

    Friend Structure tCouleurDominante

        Dim CouleurTexte As System.Drawing.Color
        Dim StrCoulHexa As String

    End Structure

    Friend Structure toptionsNotification
        Dim Activer As Boolean
        Dim DelaiSeconde As Integer
        Dim Transparence As Integer
        Dim FermertureManuelle As Boolean
    End Structure

    ''' <summary>
    ''' One snapshot of character formatting and of paragraph formatting (the Paragraph_ fields),
    ''' using rich edit API types; the global g_Sauvegarde_MiseEnForme holds a single copy beside
    ''' the two Boolean flags declared with it.
    ''' </summary>
    Structure SauvegardeMiseEnForme
        Dim AllCaps As Boolean
        Dim BackColor As Color
        Dim Bold As Boolean
        Dim FontName As String
        Dim FontSize As Integer
        Dim ForeColor As Color
        Dim Hidden As Boolean
        Dim Italic As Boolean
        Dim Strikeout As StrikeoutType
        Dim Style As CharacterStyle
        Dim Subscript As Boolean
        Dim Superscript As Boolean
        Dim Underline As UnderlineType
        Dim UnderlineColor As Color

        Dim Paragraph_Alignment As ParagraphAlignment
        Dim Paragraph_BackColor As Color
        Dim Paragraph_ContextualSpacing As Boolean
        Dim Paragraph_FirstLineIndent As Single
        Dim Paragraph_FirstLineIndentType As ParagraphFirstLineIndent
        Dim Paragraph_KeepLinesTogether As Boolean
        Dim Paragraph_LeftIndent As Single
        Dim Paragraph_LineSpacing As Single
        Dim Paragraph_LineSpacingMultiplier As Single
        Dim Paragraph_LineSpacingType As ParagraphLineSpacing
        Dim Paragraph_OutlineLevel As Integer
        Dim Paragraph_PageBreakBefore As Boolean
        Dim Paragraph_RightIndent As Single
        Dim Paragraph_SpacingAfter As Single
        Dim Paragraph_SpacingBefore As Single
        Dim Paragraph_Style As ParagraphStyle
        Dim Paragraph_SuppressHyphenation As Boolean
        Dim Paragraph_SuppressLineNumbers As Boolean
    End Structure

End Module
