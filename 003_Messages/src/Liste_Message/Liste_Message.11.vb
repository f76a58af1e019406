' Applies the current user's stored mail rules to messages held in a MESSAGE data table, after
' first sending subjects tagged as spam to their own classement. Rules are loaded from the
' database, each active rule's condition becomes a DataTable filter, and its action either edits
' the matching row in place, adds a copy row, moves items between Exchange folders, or forwards
' the message. A flag records whether a move has already happened; after that, read, importance
' and flag actions are held back and applied to the next copy created instead. Any failure is
' shown to the user in an error box rather than passed to the caller.
Imports DevExpress.Skins
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Web
Imports DevExpress.Xpo
Imports Messages.EmailToHtml.Lib
Imports Messages.EmailToHtml.Lib.Formatters
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Text
Imports DevExpress.XtraPrinting.Native
Imports Messages.Utils.RTF_To_HTML
Imports Messages.Utils

Namespace Liste_Message

    Partial Public Class Liste_Message
        Inherits DevExpress.XtraEditors.XtraUserControl

        ''' <summary>
        ''' Runs the rules against _DataTable, changing, adding or deleting its rows in place so the
        ''' caller sees the results; _MailOrigine is the row checked for the spam tag and the one
        ''' forwarded, and _MailExterne is used only when forwarding.
        ''' </summary>
        Private Sub TraiterRegles(ByRef _DataTable As dst_Messages.MESSAGEDataTable, _MailOrigine As dst_Messages.MESSAGERow, Optional _MailExterne As Chilkat.Email = Nothing)

            Try


                ' Read, importance and flag rules met after a move are queued here and replayed on
                ' the next copy row; the list is emptied each time it is replayed.
                Dim _Liste_Actions_Supplementaires As New List(Of dst_Messages.MESSAGE_REGLERow)

                Dim _spam As Boolean = False

                ' A subject beginning with the spam tag skips every rule: the row is found again
                ' by Id in the table and given classement -6.
                If _MailOrigine.Objet.StartsWith("*** SPAM ***") Then
                    _spam = True

                    Dim _List_Mail As List(Of dst_Messages.MESSAGERow) = _DataTable.Select("Id=" & _MailOrigine.Id).ToList()

                    ' If no row has this Id, First throws and the error box at the end reports it.
                    _List_Mail.First.IdClassement = -6

                End If

                If _spam Then
                    Return
                End If

                ' The rules table is disposed at the end of this block, while the adapter is
                ' disposed as soon as it has filled the table through the shared Messages
                ' connection.
                Using dt = New dst_Messages.MESSAGE_REGLEDataTable
                    Using ta = New dst_MessagesTableAdapters.MESSAGE_REGLETableAdapter
                        ta.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                        ' Rules are fetched for the current user's login and mail address and are
                        ' processed in the order the query returns them.
                        ta.RecupererReglesByLogin(dt, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail, True)
                    End Using

                    If dt.Rows.Count > 0 Then
                        ' Cleared only by a spam or delete rule, to stop any later rule from
                        ' running.
                        Dim _Poursuivre_Traitement_Regles = True

                        ' Set by the first move, trash or copy rule; later move and trash rules
                        ' then act on a new copy rather than on the row already moved.
                        Dim _Deplace As Boolean = False

                        For Each _Regle_Mail As dst_Messages.MESSAGE_REGLERow In dt.Rows

                            If _Regle_Mail.Active Then
                                ' The stored condition is parsed as DevExpress criteria text and
                                ' rewritten in the filter syntax DataTable.Select accepts, so an
                                ' unparsable condition throws to the outer handler.
                                Dim _Condition As String = DevExpress.Data.Filtering.CriteriaToWhereClauseHelper.GetDataSetWhere(DevExpress.Data.Filtering.CriteriaOperator.Parse(_Regle_Mail.Condition))

                                ' The filter runs over every row in the table, sorted by
                                ' descending Id, so Last below is the matching row with the
                                ' smallest Id: with matches 40, 37 and 12, row 12 is the one acted
                                ' on.
                                Dim Liste_Mail_Condition As List(Of dst_Messages.MESSAGERow) = _DataTable.Select(_Condition, "Id DESC").ToList

                                If Liste_Mail_Condition.Count > 0 Then

                                    ' A rule with Ordre 0 is handled apart from its action and
                                    ' ends rule processing once it matches.
                                    If _Regle_Mail.Ordre = 0 Then
                                        Liste_Mail_Condition.Last.IdClassement = -6 ' on met le mail en SPAM

                                        _Poursuivre_Traitement_Regles = False
                                    Else

                                        ' Action is stored as a number and cast to the editor's
                                        ' action enumeration.
                                        Select Case CType(_Regle_Mail.Action, Editeur_Regle.tTypeAction)
                                            Case Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier, Editeur_Regle.tTypeAction.Mettre_Dans_Corbeille
                                                ' First move for this run: the matching row itself
                                                ' is moved.
                                                If _Deplace = False Then
                                                    Select Case CType(_Regle_Mail.Action, Editeur_Regle.tTypeAction)
                                                        Case Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier
                                                            Select Case _Selection_Mode
                                                                ' In Exchange mode the row's Classement and the rule
                                                                ' value serve as folder ids to bind both folders,
                                                                ' and the move is left to DeplacerMessages_Exchange;
                                                                ' the row's own classement is not changed.
                                                                Case tModeSelection.Exchange
                                                                    ' If the bind or move fails, the error ends the
                                                                    ' whole run and is reported.
                                                                    Try

                                                                        Dim dossier_source As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, Liste_Mail_Condition.Last.Classement)
                                                                        Dim dossier_destination As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, _Regle_Mail.Action_Valeur)

                                                                        DeplacerMessages_Exchange(dossier_source, dossier_destination)

                                                                    Catch ex As Exception
                                                                        Throw
                                                                    End Try
                                                                Case Else
                                                                    ' Otherwise the rule value holds a local folder id
                                                                    ' as text; a non-numeric value makes the cast throw.
                                                                    Liste_Mail_Condition.Last.IdClassement = CType(_Regle_Mail.Action_Valeur, Integer)
                                                            End Select

                                                        Case Editeur_Regle.tTypeAction.Mettre_Dans_Corbeille
                                                            ' -4 is the classement used for the trash.
                                                            Liste_Mail_Condition.Last.IdClassement = -4
                                                    End Select

                                                    _Deplace = True
                                                Else
                                                    ' Already moved: a copy of the matching row is added
                                                    ' to the table and receives this destination, so the
                                                    ' message ends up in both places.
                                                    Dim _MailCourant As dst_Messages.MESSAGERow = Liste_Mail_Condition.Last

                                                    Dim _Mail_Duplique As dst_Messages.MESSAGERow = DupliquerMessage(_MailCourant, _DataTable.NewMESSAGERow, False)
                                                    _DataTable.AddMESSAGERow(_Mail_Duplique)

                                                    Select Case CType(_Regle_Mail.Action, Editeur_Regle.tTypeAction)
                                                        Case Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier
                                                            Select Case _Selection_Mode
                                                                Case tModeSelection.Exchange
                                                                    ' In Exchange mode the copy stores the folder id
                                                                    ' text in Classement instead of a numeric
                                                                    ' IdClassement.
                                                                    _Mail_Duplique.Classement = _Regle_Mail.Action_Valeur
                                                                Case Else
                                                                    _Mail_Duplique.IdClassement = CType(_Regle_Mail.Action_Valeur, Integer)
                                                            End Select

                                                        Case Editeur_Regle.tTypeAction.Mettre_Dans_Corbeille
                                                            _Mail_Duplique.IdClassement = -4
                                                    End Select

                                                    ' Actions queued since the earlier move are replayed
                                                    ' on this copy, then the queue is emptied so each
                                                    ' applies once. Rules Move to 12, Mark read, Trash
                                                    ' leave the original in 12 unchanged and add a
                                                    ' trashed copy marked read.
                                                    For Each _Action In _Liste_Actions_Supplementaires
                                                        Select Case CType(_Action.Action, Editeur_Regle.tTypeAction)
                                                            Case Editeur_Regle.tTypeAction.Marquer_Comme_Lu
                                                                _Mail_Duplique.EstLu = True
                                                                _Mail_Duplique.MessageLu = 1

                                                            Case Editeur_Regle.tTypeAction.Mettre_Importance

                                                                _Mail_Duplique.Importance = CType(_Action.Action_Valeur, Integer)

                                                            Case Editeur_Regle.tTypeAction.Mettre_Indicateur

                                                                _Mail_Duplique.Flag = 1

                                                        End Select
                                                    Next

                                                    _Liste_Actions_Supplementaires.Clear()

                                                    _Deplace = True

                                                End If

                                            Case Editeur_Regle.tTypeAction.Deplacer_Copie_Dans_Dossier

                                                ' A copy rule always creates a new row, whether or
                                                ' not a move has happened yet.
                                                Dim _MailCourant As dst_Messages.MESSAGERow = Liste_Mail_Condition.Last

                                                Dim _Mail_Duplique As dst_Messages.MESSAGERow = DupliquerMessage(_MailCourant, _DataTable.NewMESSAGERow, False)
                                                _DataTable.AddMESSAGERow(_Mail_Duplique)

                                                Select Case _Selection_Mode
                                                    ' In Exchange mode the folders are bound and
                                                    ' DeplacerMessages_Exchange is called as for a move
                                                    ' rule; a failure here still reaches the outer
                                                    ' handler.
                                                    Case tModeSelection.Exchange
                                                        Dim dossier_source As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, Liste_Mail_Condition.Last.Classement)
                                                        Dim dossier_destination As Microsoft.Exchange.WebServices.Data.Folder = Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, _Regle_Mail.Action_Valeur)

                                                        DeplacerMessages_Exchange(dossier_source, dossier_destination)

                                                    Case Else
                                                        _Mail_Duplique.IdClassement = CType(_Regle_Mail.Action_Valeur, Integer)
                                                End Select

                                                ' Queued actions exist only once a move has
                                                ' happened, since before that read, importance and
                                                ' flag rules change the matching row directly.
                                                If _Deplace Then
                                                    For Each _Action In _Liste_Actions_Supplementaires
                                                        Select Case CType(_Action.Action, Editeur_Regle.tTypeAction)
                                                            Case Editeur_Regle.tTypeAction.Marquer_Comme_Lu
                                                                _Mail_Duplique.EstLu = True
                                                                _Mail_Duplique.MessageLu = 1

                                                            Case Editeur_Regle.tTypeAction.Mettre_Importance

                                                                _Mail_Duplique.Importance = CType(_Action.Action_Valeur, Integer)

                                                            Case Editeur_Regle.tTypeAction.Mettre_Indicateur

                                                                _Mail_Duplique.Flag = 1

                                                        End Select
                                                    Next

                                                    _Liste_Actions_Supplementaires.Clear()
                                                End If

                                                ' From here on, later move and trash rules create
                                                ' further copies instead of moving the row.
                                                _Deplace = True

                                            Case Editeur_Regle.tTypeAction.Marquer_Comme_Lu
                                                ' Before any move the change is made on the matching
                                                ' row itself; after a move it waits for the next
                                                ' copy.
                                                If _Deplace = False Then
                                                    Liste_Mail_Condition.Last.EstLu = True
                                                    Liste_Mail_Condition.Last.MessageLu = 1
                                                Else
                                                    _Liste_Actions_Supplementaires.Add(_Regle_Mail)
                                                End If

                                            Case Editeur_Regle.tTypeAction.Mettre_Importance
                                                If _Deplace = False Then
                                                    ' Action_Valeur holds the importance level as text
                                                    ' and is cast to Integer, throwing if it is not
                                                    ' numeric.
                                                    Liste_Mail_Condition.Last.Importance = CType(_Regle_Mail.Action_Valeur, Integer)
                                                Else
                                                    _Liste_Actions_Supplementaires.Add(_Regle_Mail)
                                                End If

                                            Case Editeur_Regle.tTypeAction.Mettre_Indicateur
                                                If _Deplace = False Then
                                                    Liste_Mail_Condition.Last.Flag = 1
                                                Else
                                                    _Liste_Actions_Supplementaires.Add(_Regle_Mail)
                                                End If

                                            Case Editeur_Regle.tTypeAction.Supprimer
                                                ' The row is deleted only if nothing was moved yet;
                                                ' either way no later rule runs.
                                                If _Deplace = False Then
                                                    Liste_Mail_Condition.Last.Delete()
                                                End If

                                                _Poursuivre_Traitement_Regles = False

                                            Case Editeur_Regle.tTypeAction.Transferer

                                                ' Action_Valeur lists recipients separated by
                                                ' semicolons; the origin message, not the matched
                                                ' row, is forwarded, and processing continues with
                                                ' the next rule.
                                                If Not _Regle_Mail.IsAction_ValeurNull Then
                                                    Dim _Liste_Mails As List(Of String) = _Regle_Mail.Action_Valeur.Split(";"c).ToList()
                                                    TransfererMail_DepuisRegles(_MailOrigine, _Liste_Mails, _MailExterne)
                                                End If

                                            Case Else

                                        End Select
                                    End If
                                End If
                            End If

                            ' Checked after every rule, including inactive or non-matching ones,
                            ' though only the spam and delete branches clear the flag.
                            If _Poursuivre_Traitement_Regles = False Then
                                Exit For
                            End If

                        Next
                    End If

                End Using
            Catch ex As Exception
                ' Any exception, including the rethrown Exchange errors, ends the run and is shown
                ' with the method name; changes already made to the table stay in place.
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "TraiterRegles", MessageBoxIcon.Error)
            End Try
        End Sub
    End Class

End Namespace
