' A dialog that files an email message as a journal entry. On load it reads the reference lists
' (active user logins, contacts, recent contacts, interlocutors, affaires, recent affaires) and
' passes them, with the message, to an embedded Pre_Journal control where the user picks the
' details. On validation, Creer_Evenement reads that control's Export. It can write the message to
' a file in the chosen format and save its attachments, then inserts an ACTIONS row and, when a
' contact was chosen, an ACTIONS_CONTACTS row. Connexion must be set before the form loads,
' because both Load and Creer_Evenement use it.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Public Class frm_Envoyer_Journal

#Region "Déclaration des constantes"
    Private Const MSG_TITLE As String = "Envoyer mail vers journal"
#End Region

#Region "Déclaration des variables"
    ''' <summary>
    ''' Message given to the constructor; Charger hands it to Pre_Journal, which supplies it back
    ''' through Export.
    ''' </summary>
    Private m_Message As MyMessage
    ''' <summary>
    ''' Shared connection. Load opens it on demand and closes it in its Finally block;
    ''' Creer_Evenement opens it again if needed.
    ''' </summary>
    Private m_Connexion As Defaut.tConnexion
    ''' <summary>
    ''' Logins of active users, filled by Load. Stays Nothing when the query returns no rows or the
    ''' connection is missing.
    ''' </summary>
    Private m_lst_User As List(Of String)
    ''' <summary>
    ''' The tables and id lists below are filled by Load and only read by Charger. When Connection
    ''' is Nothing, Load skips every query and they reach Pre_Journal as Nothing.
    ''' </summary>
    Private m_dt_contact As dst_Contact.CONTACTDataTable
    Private m_dt_interlocuteur As dst_Contact.CONTACT_INTERLOCUTEURDataTable
    Private m_dt_Affaire As dst_Affaire.AFFAIREDataTable
    Private m_lst_IdAffaire_Recente As List(Of Int32)
    Private m_lst_IdContact_Recent As List(Of Int32)
    ''' <summary>
    ''' Created by Charger. Infos_Mail and Creer_Evenement both read through it, so they need
    ''' Charger to have run first.
    ''' </summary>
    Private m_Pre As Pre_Journal
#End Region

#Region "Définition des propriétés"
    ''' <summary>
    ''' Must be assigned before the form is shown, because the Load handler dereferences it
    ''' immediately.
    ''' </summary>
    Friend WriteOnly Property Connexion() As Defaut.tConnexion
        Set(ByVal value As Defaut.tConnexion)
            m_Connexion = value
        End Set
    End Property
    ''' <summary>
    ''' Reads m_Pre, so it is only usable once Load has called Charger successfully.
    ''' </summary>
    Friend ReadOnly Property Infos_Mail() As String
        Get
            Return m_Pre.Infos_Mail
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Only stores the message; no data is read until the Load event fires.
    ''' </summary>
    Friend Sub New(ByVal _Message As MyMessage)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_Message = _Message
    End Sub

#Region "Procédures"
    ''' <summary>
    ''' Builds the Pre_Journal control, fills it with the data loaded by Load, and calls its own
    ''' Charger last so that every property is already set. Errors are shown to the user rather than
    ''' rethrown, so the form still opens.
    ''' </summary>
    Private Sub Charger()
        Try
            m_Pre = New Pre_Journal(m_Message)
            Me.Controls.Add(m_Pre)
            With m_Pre
                .User = m_Connexion.Utilisateur.Login
                .Contact = m_dt_contact
                .ListContactRecent = m_lst_IdContact_Recent
                .Interlocuteur = m_dt_interlocuteur
                .Affaire = m_dt_Affaire
                .ListAffaireRecente = m_lst_IdAffaire_Recente
                .ListUser = m_lst_User
                .DossierCommun = m_Connexion.Path.str_DossierCommun
                .Dock = DockStyle.Fill
                .BringToFront()
                .Charger()
            End With
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Remplir_Pre_Journal", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True after the rows are inserted, and also when Export carries no message, in which
    ''' case nothing is written. Returns False after showing any error.
    ''' </summary>
    Private Function Creer_Evenement() As Boolean
        Try
            Dim _Export As Pre_Journal.tExport = m_Pre.Export
            If _Export._Message Is Nothing = False Then
                Dim str_Export As String = ""

                Dim lst_PJ As List(Of String) = Nothing

                ' A format of 0 means no file export. str_Export then stays empty, and the
                ' PathFichier and CheminSousDossier columns are left out of the insert.
                If _Export.s_Format <> 0 Then
                    Using _Report As New Report_Message(_Export._Message)
                        _Report.Connexion_SQL = Me.m_Connexion
                        ' Any format not matched below keeps the .mailx extension.
                        Dim ext As String = ".mailx"
                        Select Case _Export.s_Format
                            Case Pre_Journal.tFormat.Htm 'HTML
                                ext = ".html"
                            Case Pre_Journal.tFormat.Pdf 'PDF
                                ext = ".pdf"
                            Case Pre_Journal.tFormat.Rtf 'RTF
                                ext = ".rtf"
                            Case Pre_Journal.tFormat.Mailx 'MAILX
                                ext = ".mailx"
                        End Select
                        ' Determine all invalid characters within a file name
                        ' Standardizing escape for special characters as related to Regex values
                        Dim invalidChars As String = "[" & New String(IO.Path.GetInvalidFileNameChars()).Replace("\", "\\") & "]"
                        ' Replace everything not deemed valid, with the replace value
                        Dim newname As String = System.Text.RegularExpressions.Regex.Replace(_Export.str_Objet & ext, invalidChars, "")

                        ' The returned string is used both as the export target and as the
                        ' PathFichier value stored below.
                        str_Export = Fonctions.VerifierNomFichier(_Export.str_Path_Export, newname)

                        ' HTML, PDF and RTF are rendered through the report; MAILX is written by
                        ' the message object itself.
                        Select Case _Export.s_Format
                            Case Pre_Journal.tFormat.Htm 'HTML
                                _Report.ExportToHtml(str_Export)
                            Case Pre_Journal.tFormat.Pdf 'PDF
                                _Report.ExportToPdf(str_Export)
                            Case Pre_Journal.tFormat.Rtf 'RTF
                                _Report.ExportToRtf(str_Export)
                            Case Pre_Journal.tFormat.Mailx 'MAILX
                                _Export._Message.Exporter(str_Export)
                        End Select
                    End Using
                    ' Attachments are saved only when a file format was chosen and both flags are
                    ' True. `And` evaluates both sides, and each saved path is collected in
                    ' lst_PJ.
                    If _Export.bln_Export_PJ = True And _Export._Message.PieceJointe = True Then
                        lst_PJ = New List(Of String)
                        For Each _Item As PiecesJointe In _Export._Message.Recuperer_PJ()
                            lst_PJ.Add(_Item.Enregistrer(_Export.str_Path_Export, ""))
                        Next
                    End If

                End If
                ' The column list and the value list are built in parallel, each entry ending with
                ' a comma that is trimmed before execution. Numeric fields are inlined, while
                ' dates and user text go through parameters.
                Dim str_Insert As String = ""
                Dim str_Values As String = ""
                Dim lst_Param As New List(Of SqlClient.SqlParameter)
                str_Insert += "IdMail,"
                str_Values += _Export._Message.Id & ","
                str_Insert += "IsMail,"
                str_Values += "1,"
                str_Insert += "TypeAction,"
                str_Values += "4,"
                str_Insert += "TypeReceptionAction,"
                str_Values += "1,"
                str_Insert += "EtatAction,"
                str_Values += (CType(_Export.s_etat, Int32)) & ","
                str_Insert += "DateHeureAction,"
                str_Values += "@DateHeureAction,"
                lst_Param.Add(New SqlClient.SqlParameter("@DateHeureAction", _Export.Date))
                ' An object longer than 200 characters is cut to its first 199 characters: a
                ' 250-character object stores 199, while a 200-character object is stored whole.
                If _Export.str_Objet.Length > 200 Then
                    str_Insert += "ObjetAction,"
                    str_Values += "@ObjetAction,"
                    lst_Param.Add(New SqlClient.SqlParameter("@ObjetAction", _Export.str_Objet.Substring(0, 199)))
                Else
                    str_Insert += "ObjetAction,"
                    str_Values += "@ObjetAction,"
                    lst_Param.Add(New SqlClient.SqlParameter("@ObjetAction", _Export.str_Objet))
                End If
                str_Insert += "Archive,"
                str_Values += 0 & ","
                str_Insert += "AuteurAction,"
                str_Values += "@AuteurAction,"
                lst_Param.Add(New SqlClient.SqlParameter("@AuteurAction", _Export.str_Login))
                If str_Export <> "" Then
                    str_Insert += "PathFichier,"
                    str_Values += "@PathFichier,"
                    lst_Param.Add(New SqlClient.SqlParameter("@PathFichier", str_Export))
                    str_Insert += "CheminSousDossier,"
                    str_Values += "@CheminSousDossier,"
                    lst_Param.Add(New SqlClient.SqlParameter("@CheminSousDossier", _Export.str_Path_Export))
                End If
                ' The attachment paths are stored as one pipe-separated string, for example
                ' "a.pdf|b.doc". A Nothing or empty list leaves the column out.
                If lst_PJ Is Nothing = False AndAlso lst_PJ Is DBNull.Value = False Then
                    If lst_PJ.Count > 0 Then
                        str_Insert += "PiecesJointesAction,"
                        str_Values += "@PiecesJointesAction,"
                        lst_Param.Add(New SqlClient.SqlParameter("@PiecesJointesAction", String.Join("|", lst_PJ.ToArray())))
                    End If
                End If
                str_Insert += "LibelleAction,"
                str_Values += "'truc',"
                ' Removes the trailing comma left by the last appended column and value.
                str_Insert = str_Insert.TrimEnd(",")
                str_Values = str_Values.TrimEnd(",")
                ' The connection is opened here if needed and is left open after the inserts.
                If m_Connexion.Connection.State <> ConnectionState.Open Then m_Connexion.Connection.Open()
                Using Sqlcmd As New SqlClient.SqlCommand("INSERT INTO ACTIONS (" & str_Insert & ") VALUES (" & str_Values & ")", m_Connexion.Connection)
                    Sqlcmd.Parameters.AddRange(lst_Param.ToArray())
                    Sqlcmd.ExecuteNonQuery()
                    ' The link row is written only when a contact id greater than zero was chosen.
                    ' IdInterlocuteur is added only when it is also greater than zero.
                    If _Export.int_IdContact > 0 Then
                        Dim int_Id As Int32
                        ' SELECT @@IDENTITY returns the last identity value generated in this
                        ' connection's session; it is taken as the IdAction of the ACTIONS row
                        ' just inserted.
                        Using Sqlcmd2 As New SqlClient.SqlCommand("SELECT @@IDENTITY", m_Connexion.Connection)
                            int_Id = CType(Sqlcmd2.ExecuteScalar, Int32)
                            str_Insert = "IdAction,IdContact,"
                            str_Values = int_Id & "," & _Export.int_IdContact & ","
                            If _Export.int_IdIntercoluteur > 0 Then
                                str_Insert += "IdInterlocuteur,"
                                str_Values += _Export.int_IdIntercoluteur.ToString & ","
                            End If
                            str_Insert = str_Insert.TrimEnd(",")
                            str_Values = str_Values.TrimEnd(",")
                            Using Sqlcmd3 As New SqlClient.SqlCommand("INSERT INTO ACTIONS_CONTACTS (" & str_Insert & ") VALUES (" & str_Values & ")", m_Connexion.Connection)
                                ' ExecuteScalar runs the insert; its return value is not used.
                                Sqlcmd3.ExecuteScalar()
                            End Using
                        End Using

                    End If


                End Using
            End If
            Return True
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Creer_Evenement", MessageBoxIcon.Error)
            Return False
        End Try
    End Function
#End Region

#Region "Evenements de la forme"
    ''' <summary>
    ''' Each list is loaded in turn, and then Charger builds the control, so the data is ready
    ''' before Pre_Journal.Charger runs. The Finally block closes the connection whether or not
    ''' loading failed.
    ''' </summary>
    Private Sub frm_Envoyer_Journal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If m_Connexion.Connection IsNot Nothing AndAlso m_Connexion.Connection IsNot System.DBNull.Value Then
                If m_Connexion.Connection.State <> ConnectionState.Open Then m_Connexion.Connection.Open()
                Using da As New SqlClient.SqlDataAdapter("SELECT Login FROM UTILISATEURS WHERE Desactive = 0", m_Connexion.Connection)
                    Using dt As New DataTable
                        da.Fill(dt)
                        If dt IsNot Nothing AndAlso dt IsNot DBNull.Value AndAlso dt.Rows.Count > 0 Then
                            Me.m_lst_User = (From row As DataRow In dt Select Login = row.Item("Login").ToString()).ToList
                        End If
                    End Using
                End Using
                Dim Ids As List(Of Int32) = Nothing
                ' Ids collects the id of every contact returned here; it later limits which
                ' interlocutors are loaded.
                Using CONTACT_Adapter As New dst_ContactTableAdapters.CONTACTTableAdapter
                    Using dt As New dst_Contact.CONTACTDataTable
                        ' Fills the table with the archive argument set to False; this table is
                        ' what Pre_Journal receives as Contact.
                        CONTACT_Adapter.FillbyArchive(dt, False)
                        If dt IsNot Nothing AndAlso dt IsNot System.DBNull.Value Then
                            m_dt_contact = dt
                            Ids = (From Rq_row As dst_Contact.CONTACTRow In dt Select Rq_row.IdContact).ToList
                        Else
                            m_dt_contact = New dst_Contact.CONTACTDataTable
                        End If
                    End Using
                End Using
                Using Contact_Recent_Adapter As New dst_ContactTableAdapters.CONTACT_RECENTTableAdapter
                    Using dt As New dst_Contact.CONTACT_RECENTDataTable
                        ' Recent contacts for the current login, limited by the user's
                        ' Nb_Contacts_Accueil setting. The list is empty when no rows come back.
                        Contact_Recent_Adapter.FillByLogin(dt, m_Connexion.Utilisateur.Login, m_Connexion.Utilisateur.Nb_Contacts_Accueil)
                        If dt IsNot Nothing AndAlso dt IsNot DBNull.Value AndAlso dt.Rows.Count > 0 Then
                            m_lst_IdContact_Recent = (From rwid As dst_Contact.CONTACT_RECENTRow In dt Select rwid.IdContact).ToList
                        Else
                            m_lst_IdContact_Recent = New List(Of Integer)
                        End If
                    End Using
                End Using
                Using Interlocuteur_Adapter As New dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
                    Using dt As New dst_Contact.CONTACT_INTERLOCUTEURDataTable
                        ' With contacts, interlocutors are loaded for the comma-joined id list,
                        ' for example "3,7,12". With no contacts, the unfiltered Fill is used.
                        If Ids IsNot Nothing AndAlso Ids IsNot System.DBNull.Value AndAlso Ids.Count > 0 Then
                            Interlocuteur_Adapter.FillByContacts(dt, String.Join(",", Ids.ToArray()))
                        Else
                            Interlocuteur_Adapter.Fill(dt)
                        End If
                        If dt IsNot Nothing AndAlso dt IsNot System.DBNull.Value Then
                            m_dt_interlocuteur = dt
                        Else
                            m_dt_interlocuteur = New dst_Contact.CONTACT_INTERLOCUTEURDataTable
                        End If
                    End Using
                End Using
                Using Affaire_Adapter As New dst_AffaireTableAdapters.AFFAIRETableAdapter
                    Using dt As New dst_Affaire.AFFAIREDataTable
                        ' Affaires are loaded with the archive argument False, in the same way as
                        ' the contacts.
                        Affaire_Adapter.FillByArchive(dt, False)
                        If dt IsNot Nothing AndAlso dt IsNot System.DBNull.Value Then
                            m_dt_Affaire = dt
                        Else
                            m_dt_Affaire = New dst_Affaire.AFFAIREDataTable
                        End If
                    End Using
                End Using
                Using Affaire_Adapter As New dst_AffaireTableAdapters.AFFAIRE_RECENTETableAdapter
                    Using dt As New dst_Affaire.AFFAIRE_RECENTEDataTable
                        ' Recent affaires for the current login, limited by Nb_Affaires_Accueil;
                        ' the list falls back to empty when there are no rows.
                        Affaire_Adapter.FillByLogin(dt, m_Connexion.Utilisateur.Login, m_Connexion.Utilisateur.Nb_Affaires_Accueil)
                        If dt IsNot Nothing AndAlso dt IsNot System.DBNull.Value AndAlso dt.Rows.Count > 0 Then
                            m_lst_IdAffaire_Recente = (From rwid As dst_Affaire.AFFAIRE_RECENTERow In dt Select rwid.IdAffaire).ToList
                        Else
                            m_lst_IdAffaire_Recente = New List(Of Integer)
                        End If
                    End Using
                End Using
            End If

            ' Runs even when the connection was missing, in which case Pre_Journal receives
            ' Nothing for every list and table.
            Charger()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Load", MessageBoxIcon.Error)
        Finally
            If m_Connexion.Connection IsNot Nothing AndAlso m_Connexion.Connection IsNot DBNull.Value Then m_Connexion.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the contact table and every child control, including Pre_Journal, but only when the
    ''' contact table was set.
    ''' </summary>
    Private Sub frm_Envoyer_Journal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If m_dt_contact IsNot Nothing AndAlso m_dt_contact IsNot System.DBNull.Value Then
            m_dt_contact.Dispose()
            m_dt_contact = Nothing
            Dim _Control As Control
            For Each _Control In Me.Controls
                _Control.Dispose()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets OK on success and Abort on failure, so the caller can tell a failed insert apart from a
    ''' cancel.
    ''' </summary>
    Private Sub btn_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Valider.Click
        If Creer_Evenement() = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If
    End Sub

    ''' <summary>
    ''' Closes with Cancel without exporting or inserting anything.
    ''' </summary>
    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


#End Region



End Class
