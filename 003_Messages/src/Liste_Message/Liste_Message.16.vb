' Part of the message-list control that records mails in the document journal, which is stored as
' rows of the ACTIONS table. Creer_Evenement_Journal starts from the messages currently selected.
' It resolves their database rows and their shared message UIDs, then keeps those with no ACTIONS
' row yet and opens an archiving dialog for each of them. Ajouter_Message_Journal takes a message
' form and writes the ACTIONS row directly, linking a contact when the form has external
' recipients. Both methods use the shared connection held by m_Messages.Connexion_Valnenia, and
' both report errors through Fonctions.MessageErreur instead of rethrowing them.
Imports System.Drawing
Imports Microsoft.Exchange.WebServices.Autodiscover
Imports Microsoft.Exchange.WebServices.Data
Imports Affaires.Affaire.Suivi_Factures
Imports Optimal
Imports DevExpress.XtraEditors
Imports Messages.Actions
Imports DevExpress.XtraTreeList.Nodes
Imports Affaires
Imports DevExpress.Data
Imports System.Net.Mail
Imports DevExpress.XtraTreeList
Imports Outils
Imports DevExpress.XtraSplashScreen
Imports System.Data.SqlClient

Namespace Liste_Message

    Partial Public Class Liste_Message : Inherits XtraUserControl

#Region "Constantes privée"
#End Region

#Region "Propriétés"
#End Region

#Region "Methodes Publics"
        ''' <summary>
        ''' The Ids go through three list-driven lookups: selected Ids, then their UIDs, then every
        ''' MESSAGE row with one of those UIDs, then the ACTIONS rows whose IdMail is in that set.
        ''' Example: selected {10,11} have UIDs {a,b}, rows with those UIDs are {10,11,25}, and
        ''' ACTIONS holds IdMail 25. Dialogs open for 10 and 11, and one mail is reported as already
        ''' archived.
        ''' </summary>
        Public Sub Creer_Evenement_Journal()

            Try

                Dim Tab_Message As IEnumerable(Of Long) = From Message In MessagesEnSelection Select Message.Id
                ' An empty selection ends the method silently, before any query runs.
                If Tab_Message Is Nothing OrElse Tab_Message Is DBNull.Value OrElse Tab_Message.Count <= 0 Then Exit Sub

                Dim Lst_Message_UID As List(Of String) = Nothing

                Using _MESSAGETableAdapter As New dst_MessagesTableAdapters.MESSAGETableAdapter

                    Using _MESSAGEDataTable As New dst_Messages.MESSAGEDataTable

                        ' The Ids are passed as a single comma-joined string, for example "10,11".
                        _MESSAGETableAdapter.FillByListId(_MESSAGEDataTable, String.Join(",", Tab_Message.ToArray))

                        If _MESSAGEDataTable IsNot Nothing AndAlso _MESSAGEDataTable IsNot DBNull.Value AndAlso _MESSAGEDataTable.Rows.Count > 0 Then

                            Lst_Message_UID = (From d In _MESSAGEDataTable.ToList Select d.MessageID).ToList

                        End If

                    End Using

                End Using

                Dim Tab_Message_ID As List(Of Integer) = Nothing

                If Lst_Message_UID IsNot Nothing AndAlso Lst_Message_UID IsNot DBNull.Value AndAlso Lst_Message_UID.Count > 0 Then

                    Using _MESSAGETableAdapter As New dst_MessagesTableAdapters.MESSAGETableAdapter

                        Using _MESSAGEDataTable As New dst_Messages.MESSAGEDataTable

                            ' UIDs are text, so each one goes through Fonctions.DoubleQuote and is
                            ' wrapped in single quotes before the list is joined for
                            ' FillByListUIDL.
                            Lst_Message_UID = (From s In Lst_Message_UID Select "'" + Fonctions.DoubleQuote(s) + "'").ToList

                            _MESSAGETableAdapter.FillByListUIDL(_MESSAGEDataTable, String.Join(",", Lst_Message_UID.ToArray))

                            If _MESSAGEDataTable IsNot Nothing AndAlso _MESSAGEDataTable IsNot DBNull.Value AndAlso _MESSAGEDataTable.Rows.Count > 0 Then

                                ' This list can contain Ids of rows that are not selected but
                                ' share a UID with a selected message.
                                Tab_Message_ID = (From d In _MESSAGEDataTable.ToList Select CInt(d.Id)).ToList

                            End If

                        End Using

                    End Using

                End If

                Dim Tab_Message_ID_Pas_dans_Action As List(Of Integer) = Nothing

                If Tab_Message_ID IsNot Nothing AndAlso Tab_Message_ID IsNot DBNull.Value AndAlso Tab_Message_ID.Count > 0 Then

                    Using _ACTIONSTableAdapter As New dst_ActionsTableAdapters.ACTIONSTableAdapter

                        Using _ACTIONSDataTable As New dst_Actions.ACTIONSDataTable

                            _ACTIONSTableAdapter.FillByList_IdMail(_ACTIONSDataTable, String.Join(",", Tab_Message_ID.ToArray))

                            If _ACTIONSDataTable IsNot Nothing AndAlso _ACTIONSDataTable IsNot DBNull.Value AndAlso _ACTIONSDataTable.Rows.Count > 0 Then

                                Dim Tab_Message_ID2 As List(Of Integer) = (From i In _ACTIONSDataTable.ToList Select CInt(i.IdMail)).ToList

                                ' Except also removes duplicate Ids from the result.
                                Tab_Message_ID_Pas_dans_Action = Tab_Message_ID.Except(Tab_Message_ID2).ToList

                            Else

                                ' With no matching ACTIONS row, every resolved Id is still to be
                                ' archived.
                                Tab_Message_ID_Pas_dans_Action = Tab_Message_ID

                            End If

                        End Using

                    End Using

                End If

                ' This stays Nothing when no UID or no row by UID was found, which leads to the
                ' "no valid mail" message below.
                If Tab_Message_ID_Pas_dans_Action IsNot Nothing AndAlso Tab_Message_ID_Pas_dans_Action IsNot DBNull.Value Then

                    ' This is counted from the UID-expanded list, so it can include rows that were
                    ' not in the selection.
                    Dim Tab_Message_ID_Deja_Dans_ACTION As List(Of Integer) = Tab_Message_ID.Except(Tab_Message_ID_Pas_dans_Action).ToList

                    If Tab_Message_ID_Pas_dans_Action.Count > 0 Then

                        For Each Id_Message As Integer In Tab_Message_ID_Pas_dans_Action

                            Dim _Msg As MyMessage = (From i In MessagesEnSelection Where i.Id = Id_Message).FirstOrDefault
                            ' Ids that were reached only through a shared UID are not in
                            ' MessagesEnSelection, so they get no dialog.
                            If _Msg Is Nothing Then Continue For

                            'Add
                            Using Frm_ajout_journal As New frm_Envoyer_Journal(_Msg)
                                ' The dialog works on the same shared connection as the rest of
                                ' the control.
                                Frm_ajout_journal.Connexion = m_Messages.Connexion_Valnenia

                                ' Each mail gets its own modal dialog. A cancel on one mail does
                                ' not stop the loop for the others.
                                If Frm_ajout_journal.ShowDialog() = DialogResult.OK Then

                                    XtraMessageBox.Show("Le mail [" + Frm_ajout_journal.Infos_Mail + "] a été archivé avec succès dans le journal des documents.", "Envoyer mail vers le journal des documents", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                Else

                                    XtraMessageBox.Show("Le mail [" + Frm_ajout_journal.Infos_Mail + "] n'a pas été archivé dans le journal des documents." + vbCrLf + vbCrLf + "Annulation de l'archivage par l'utilisateur", "Envoyer mail vers le journal des documents", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                End If

                            End Using

                        Next

                    End If

                    If Tab_Message_ID_Deja_Dans_ACTION IsNot Nothing AndAlso Tab_Message_ID_Deja_Dans_ACTION IsNot DBNull.Value AndAlso Tab_Message_ID_Deja_Dans_ACTION.Count > 0 Then

                        ' The wording depends on the count: plural with the number when more than
                        ' one mail is affected, singular otherwise.
                        If Tab_Message_ID_Deja_Dans_ACTION.Count > 1 Then

                            XtraMessageBox.Show(Tab_Message_ID_Deja_Dans_ACTION.Count & " mails ne pourront être archivés car ils ont déjà été archivés dans le journal des documents.", "Envoyer mail vers le journal des documents", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Else

                            XtraMessageBox.Show("Le mail ne pourra être archivé car il a déjà été archivé dans le journal des documents.", "Envoyer mail vers le journal des documents", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If

                    End If

                Else

                    XtraMessageBox.Show("Aucun mail valide pour l'archivage dans le journal des documents.", "Envoyer mail vers le journal des documents", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Catch ex As Exception

                 ' The exception is shown to the user and not rethrown, so the caller continues
                 ' after a failure.
                 Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Creer_Evenement_Journal", MessageBoxIcon.Error)

            End Try
        End Sub

        ''' <summary>
        ''' Rows are written only when the user's TypeMail is Exchange. Columns and values are built
        ''' as two parallel comma lists that must stay in the same order. Only the subject and the
        ''' author are sent as parameters, and the remaining values are concatenated into the SQL.
        ''' </summary>
        Public Sub Ajouter_Message_Journal(_fnt As frm_Message)

            Try


                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail

                    Case cls_Utilisateur.TtypeMail.Exchange

                        Dim Champs = ""
                        Dim Valeurs = ""
                        Dim Objet As String

                        'Type Action
                        Champs &= "TypeAction,"
                        Valeurs &= "4,"

                        'Type Réception
                        Champs &= "TypeReceptionAction,"
                        Valeurs &= "1,"

                        'Date et heure action
                        Champs &= "DateHeureAction,"
                        ' Now.ToString uses the current culture's format, so the server must be
                        ' able to parse that text as a date.
                        Valeurs &= "'" & Now.ToString & "',"

                        'objet de l'action
                        If _fnt.txt_Objet.Text.Length > 200 Then
                            Champs &= "ObjetAction,"
                            Valeurs &= "@ObjetAction,"
                            Objet = _fnt.txt_Objet.Text.Substring(0, 199)
                        Else
                            Champs &= "ObjetAction,"
                            Valeurs &= "@ObjetAction,"
                            Objet = _fnt.txt_Objet.Text
                        End If

                        'Archive donc 0
                        Champs &= "Archive,"
                        Valeurs &= "0,"

                        'id Affaire 
                        Champs &= "IdAffaireAction,"
                        ' The affair Id is written as is, including negative values.
                        Valeurs &= "" & _fnt.IdAffaire & ","

                        ' Both branches add the same column and the same value 1.
                        If _fnt.IdAffaire >= 0 Then
                            'type enregistrement
                            Champs &= "TypeEnregistrement,"
                            Valeurs &= "1" & ","
                        Else
                            'type enregistrement
                            Champs &= "TypeEnregistrement,"
                            Valeurs &= "1" & ","
                        End If

                        'Utilisateur
                        Champs &= "AuteurAction,"
                        Valeurs &= "@AuteurAction,"

                        ' Each pair above ends with a comma, so the trailing comma is trimmed from
                        ' both lists before they are placed in the INSERT.
                        Champs = Champs.TrimEnd(",")
                        Valeurs = Valeurs.TrimEnd(",")

                        ' The shared connection of Connexion_Valnenia is opened when needed and
                        ' left open, since it is not owned here.
                        If m_Messages.Connexion_Valnenia.Connection.State <> ConnectionState.Open Then
                            m_Messages.Connexion_Valnenia.Connection.Open()
                        End If
                        ' The INSERT and SELECT SCOPE_IDENTITY run in one batch, so ExecuteScalar
                        ' returns the Id of the new ACTIONS row.
                        Using _SqlCommand As New SqlCommand("INSERT INTO ACTIONS (" & Champs & ") VALUES (" & Valeurs & "); SELECT CAST(SCOPE_IDENTITY() AS INT)", m_Messages.Connexion_Valnenia.Connection)
                            _SqlCommand.Parameters.AddWithValue("@ObjetAction", Objet)
                            _SqlCommand.Parameters.AddWithValue("@AuteurAction", m_Messages.Connexion_Valnenia.Utilisateur.Login)
                            Dim Id_Nouvelle_Action As Integer = CInt(_SqlCommand.ExecuteScalar)

                            ' When the form lists any external recipient, one ACTIONS_CONTACTS row
                            ' is written for _fnt.IdContact, not one row per list entry.
                            If _fnt._ListeExterne.Count > 0 Then
                                ' The new action's Id is the identity returned by the insert
                                ' itself, in the same scope.
                                Champs = "IdAction,IdContact,"
                                Valeurs = Id_Nouvelle_Action & "," & _fnt.IdContact & ","
                                Champs = Champs.TrimEnd(",")
                                Valeurs = Valeurs.TrimEnd(",")
                                Using _SqlCommand3 = New SqlCommand("INSERT INTO ACTIONS_CONTACTS (" & Champs & ") VALUES (" & Valeurs & ")", m_Messages.Connexion_Valnenia.Connection)
                                    ' ExecuteScalar is used for an INSERT with no SELECT, so its
                                    ' return value is ignored.
                                    _SqlCommand3.ExecuteScalar()

                                End Using
                            End If


                        End Using
                    ' For any other mail type the method writes nothing.
                    Case Else

                End Select

            Catch ex As Exception

                 ' Errors from the connection or the inserts are only displayed. An ACTIONS row
                 ' already inserted stays in place if the contact insert fails.
                 Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Ajouter_Message_Journal", MessageBoxIcon.Error)

            End Try

        End Sub

#End Region
    End Class
End Namespace
