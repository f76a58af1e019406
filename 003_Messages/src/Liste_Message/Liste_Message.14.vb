Imports Objets
Imports Outils
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Valnenia

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' A single selected message is printed directly with True as the first argument. Larger
    ''' selections need one confirmation, after which each message is printed with False.
    ''' </summary>
    Public Sub Imprimer()
        Try
            Dim __Selection As New List(Of MyMessage)

            ' The mode decides which of the three selection collections is read. IMAP and Exchange
            ' items are wrapped in new MyMessage objects, while internal messages are added as
            ' they are. A mode matching no case leaves the list empty.
            Select Case _Selection_Mode
                Case tModeSelection.Imap
                    For Each _Message As MyMessage_Imap In _Selection_Messages_Imap
                        __Selection.Add(New MyMessage(_Message))
                    Next
                Case tModeSelection.Exchange
                    For Each _Message As MyMessage_Exchange In _Selection_Messages_Exchange
                        __Selection.Add(New MyMessage(_Message))
                    Next
                Case tModeSelection.Interne
                    For Each _Message As MyMessage In _Selection_Messages
                        __Selection.Add(_Message)
                    Next
            End Select

            Select Case __Selection.Count
                Case 1
                    __Selection.First().Imprimer(True, Me.m_Messages.Connexion_Valnenia)
                Case Else
                    ' One confirmation covers the whole batch, and choosing Cancel prints nothing.
                    Dim Reponse = DevExpress.XtraEditors.XtraMessageBox.Show("Êtes vous sûr de vouloir imprimer les " & __Selection.Count & " messages sélectionnés ?", "Imprimer", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If Reponse = DialogResult.OK Then
                        For Each _Message As MyMessage In __Selection
                            _Message.Imprimer(False, Me.m_Messages.Connexion_Valnenia)
                        Next
                    End If
            End Select

        Catch ex As Exception
            ' A failure stops the loop at that message, and any messages already printed stay
            ' printed.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Imprimer", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for an empty selection or an exception, and True otherwise. This includes the
    ''' case where the user cancels a dialog. When a destination folder is passed, no dialog is
    ''' shown.
    ''' </summary>
    Public Function Exporter(Optional _DossierDestination As String = "") As Boolean
        Try


            Dim __Selection As New List(Of MyMessage)
            ' Builds a regex character class from the platform's invalid file-name characters.
            ' Backslash is doubled so it stays literal inside the class. For example, on Windows
            ' the subject "Re: devis?" becomes "Re devis.mailx".
            Dim _chemin_fichier_blacklist As String = "[" & New String(IO.Path.GetInvalidFileNameChars()).Replace("\", "\\") & "]"

            Select Case _Selection_Mode
                Case tModeSelection.Imap
                    For Each _Message As MyMessage_Imap In _Selection_Messages_Imap
                        __Selection.Add(New MyMessage(_Message))
                    Next
                Case tModeSelection.Exchange
                    For Each _Message As MyMessage_Exchange In _Selection_Messages_Exchange
                        __Selection.Add(New MyMessage(_Message))
                    Next
                Case tModeSelection.Interne
                    For Each _Message As MyMessage In _Selection_Messages
                        __Selection.Add(_Message)
                    Next
            End Select

            Select Case __Selection.Count
                Case 0
                    Return False
                Case 1
                    Dim msg As MyMessage = __Selection.First()
                    ' A blank or whitespace-only subject falls back to a fixed default name.
                    Dim Nom As String = "Sans objet"

                    If (msg.Objet.Trim() <> "") Then
                        Nom = msg.Objet
                    End If

                    If (_DossierDestination <> "") Then
                        Dim ffichier As String = String.Concat(Nom, ".mailx")
                        ffichier = Regex.Replace(ffichier, _chemin_fichier_blacklist, "")
                        ' The value returned for the folder and the cleaned name is what Exporter
                        ' receives as its target.
                        ffichier = Fonctions.VerifierNomFichier(_DossierDestination, ffichier)

                        msg.Exporter(ffichier)
                    Else
                        Using Fenetre As New SaveFileDialog
                            Fenetre.Title = "Exporter ..."
                            Fenetre.CheckFileExists = False
                            Fenetre.CheckPathExists = True
                            Fenetre.Filter = "Format Mail Valnenia (*.mailx) | *.mailx"
                            ' The suggested name is cleaned the same way, but the user can edit
                            ' it, and the message is written to whatever path the dialog returns.
                            Dim fileName As String = Regex.Replace(String.Concat(Nom, ".mailx"), _chemin_fichier_blacklist, "")
                            Fenetre.FileName = fileName
                            ' The dialog opens in the connection's affair folder.
                            Fenetre.InitialDirectory = Me.m_Messages.Connexion_Valnenia.Path.str_Affaire
                            If Fenetre.ShowDialog() = DialogResult.OK Then
                                msg.Exporter(Fenetre.FileName)
                            End If
                        End Using
                    End If
                Case Else

                    ' Each file name is built separately from its own subject. This means two
                    ' messages with the same subject both go through VerifierNomFichier with the
                    ' same cleaned name.
                    If (_DossierDestination <> "") Then
                        For Each _Message As MyMessage In __Selection

                            Dim Nom As String = "Sans Objet"

                            If (_Message.Objet.Trim() <> "") Then
                                Nom = _Message.Objet
                            End If

                            Dim ffichier As String = String.Concat(Nom, ".mailx")
                            ffichier = Regex.Replace(ffichier, _chemin_fichier_blacklist, "")
                            ffichier = Fonctions.VerifierNomFichier(_DossierDestination, ffichier)

                            _Message.Exporter(ffichier)
                        Next
                    Else
                        ' Without a destination, the user picks one folder for the whole batch.
                        ' Cancelling exports nothing but still reaches Return True.
                        Using FolderBrowser As New FolderBrowserDialog
                            FolderBrowser.SelectedPath = Me.m_Messages.Connexion_Valnenia.Path.str_Affaire
                            If FolderBrowser.ShowDialog() = DialogResult.OK Then
                                Dim Dossier = FolderBrowser.SelectedPath
                                For Each _Message As MyMessage In __Selection

                                    Dim Nom As String = "Sans Objet"

                                    If (_Message.Objet.Trim() <> "") Then
                                        Nom = _Message.Objet
                                    End If

                                    Dim ffichier As String = String.Concat(Nom, ".mailx")
                                    ffichier = Regex.Replace(ffichier, _chemin_fichier_blacklist, "")
                                    ffichier = Fonctions.VerifierNomFichier(Dossier, ffichier)

                                    _Message.Exporter(ffichier)
                                Next
                            End If
                        End Using
                    End If

            End Select
            ' Reached after any branch that did not throw, whether or not a file was actually
            ' written.
            Return True
        Catch ex As Exception
            ' Any exception during the batch stops the export there, and files already written are
            ' kept.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Exporter", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' When a mail is given, only that mail is touched, only if its flag differs, and SetFlag gets
    ''' True as its second argument. Without a mail, the selection is reloaded by Id, and each row
    ''' gets SetFlag with False, then Save, then one commit.
    ''' </summary>
    Public Sub MettreFlag(_Valeur As Boolean, Optional _Mail As MyMessage = Nothing)

        Try
            If _Mail IsNot Nothing Then
                If _Mail.Flag <> _Valeur Then _Mail.SetFlag(_Valeur, True)
            Else
                Select Case Me._Selection_Mode
                    Case tModeSelection.Imap
                        ' Only the Ids are taken from the selection, so the rows changed and saved
                        ' are the objects loaded through UnitOfWork_Message.
                        Dim list As List(Of Long) = (From msg In _Selection_Messages_Imap Select msg.Id).ToList()
                        Dim Query = From _Ligne As MyMessage_Imap In UnitOfWork_Message.Query(Of MyMessage_Imap)() Where list.Contains(_Ligne.Id)
                        ' A transaction is opened only when none is running. An existing one is
                        ' joined, and CommitChanges below also commits it.
                        If UnitOfWork_Message.InTransaction = False Then
                            UnitOfWork_Message.BeginTransaction()
                        End If
                        ' Every row is changed and saved in turn, so CommitChanges below runs
                        ' after the last Save.
                        For Each _Ligne In Query
                            _Ligne.SetFlag(_Valeur, False)
                            _Ligne.Save()
                        Next
                        UnitOfWork_Message.CommitChanges()
                    Case tModeSelection.Exchange

                        ' The Exchange branch follows the same reload, update and commit pattern
                        ' on MyMessage_Exchange rows.
                        Dim list As List(Of Long) = (From msg In _Selection_Messages_Exchange Select msg.Id).ToList()
                        Dim Query = From _Ligne As MyMessage_Exchange In UnitOfWork_Message.Query(Of MyMessage_Exchange)() Where list.Contains(_Ligne.Id)
                        If UnitOfWork_Message.InTransaction = False Then
                            UnitOfWork_Message.BeginTransaction()
                        End If
                        For Each _Ligne In Query
                            _Ligne.SetFlag(_Valeur, False)
                            _Ligne.Save()
                        Next
                        UnitOfWork_Message.CommitChanges()
                    Case tModeSelection.Interne
                        ' The internal branch applies the same pattern to MyMessage rows.
                        Dim list As List(Of Long) = (From msg In _Selection_Messages Select msg.Id).ToList()
                        Dim Query = From _Ligne As MyMessage In UnitOfWork_Message.Query(Of MyMessage)() Where list.Contains(_Ligne.Id)
                        If UnitOfWork_Message.InTransaction = False Then
                            UnitOfWork_Message.BeginTransaction()
                        End If
                        For Each _Ligne In Query
                            _Ligne.SetFlag(_Valeur, False)
                            _Ligne.Save()
                        Next
                        UnitOfWork_Message.CommitChanges()
                End Select
            End If

            ' The list is refreshed after either path, including when the single mail already had
            ' the requested flag. An exception skips the refresh.
            Rafraichir_Donnees(False)

        Catch ex As Exception
            ' The error is shown and swallowed, so the caller gets no signal that the flag change
            ' failed.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MettreFlag", MessageBoxIcon.Error)
        End Try


    End Sub


End Class
End Namespace
