' A window that loads an .xlsx sheet into a spreadsheet control, turns its rows into an
' IndexBTP.cls_XML_BTP object and writes it as XML next to the executable, then sends that file to
' an FTP folder. A column mapping built in the constructor tells Creer_XML which sheet column
' feeds which field. A deploy runs Creer_XML, then Upload_XML, on one shared FTP object. Each step
' shows its own error and then throws OperationCanceledException. The wait form shows progress and
' is closed at the end of the deploy, whatever the outcome.
Imports IndexBTP
Imports System.Xml.Serialization
Imports DevExpress.Spreadsheet

Public Class frm_Main
    ''' <summary>
    ''' Path of the chosen workbook, set only when the file exists; an empty value makes "charger"
    ''' do nothing.
    ''' </summary>
    Private m_str_XLS As String = ""
    ''' <summary>
    ''' Column mapping read by Creer_XML; each Index is a 1-based column number.
    ''' </summary>
    Private m_o_Mappage As System.Collections.Generic.List(Of cls_Mappage)

    ''' <summary>
    ''' FTP connection shared by OuvreFTP, UploadFTP and FermeFTP, so they must run in that order.
    ''' </summary>
    Private FTPECIBAT As New Chilkat.Ftp2

    ' on peut pas mettre le caption dans une tache de fond; donc on utilise un délégué.
    Friend myDelegate_ShowWaitForm As AffichageWaitForm

    Friend Delegate Sub AffichageWaitForm(ByVal str_caption As String, ByVal str_description As String)

    ''' <summary>
    ''' Runs once for the type, before any instance, so the skins are registered before the form is
    ''' built.
    ''' </summary>
    Shared Sub New()
        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.Skins.SkinManager.EnableFormSkins()
    End Sub

    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        btn_Fichier_xls.Text = System.IO.Path.Combine(Application.StartupPath, "indexbtp.xlsx")
        ' Groupe, Index and Intitulé come from columns A to C. The dated values begin at column D
        ' and run to the right.
        m_o_Mappage = New Generic.List(Of cls_Mappage)
        m_o_Mappage.Add(New cls_Mappage With {.Colonne = "Groupe", .Index = 1, .Type = cls_Mappage.tType.Groupe})
        m_o_Mappage.Add(New cls_Mappage With {.Colonne = "Index", .Index = 2, .Type = cls_Mappage.tType.Index})
        m_o_Mappage.Add(New cls_Mappage With {.Colonne = "Intitulé", .Index = 3, .Type = cls_Mappage.tType.Intitule})
        m_o_Mappage.Add(New cls_Mappage With {.Colonne = "Valeurs à partir de la colonne", .Index = 4, .Type = cls_Mappage.tType.Valeurs})

        Me.GridControl_Mappage.DataSource = m_o_Mappage
        ' The help text is stored as RTF in the application settings.
        Me.RichEditControl1.RtfText = My.Settings.Help
    End Sub

    Private Sub btn_Fichier_xls_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btn_Fichier_xls.ButtonClick
        ' The action is chosen by the caption of the pressed editor button.
        Select Case DirectCast(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Caption
            Case "chercher"
                Using oBrowser As New OpenFileDialog
                    With oBrowser
                        .Filter = "Fichier (*.xlsx)|*.xlsx"
                        If IO.Directory.Exists(IO.Path.GetDirectoryName(btn_Fichier_xls.Text)) Then
                            .InitialDirectory = IO.Path.GetDirectoryName(btn_Fichier_xls.Text)
                        End If
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            btn_Fichier_xls.Text = .FileName
                        End If
                    End With
                End Using
            Case "charger"
                ' m_str_XLS holds the path only if the text pointed at an existing file when it
                ' was last edited, so no load is tried on a missing file.
                If System.IO.File.Exists(m_str_XLS) Then
                    Me.SpreadsheetControl1.LoadDocument(Me.btn_Fichier_xls.Text)
                    ' Selecting A1 brings the view back to the top-left of the loaded sheet.
                    Dim a_cell As DevExpress.Spreadsheet.Cell = Me.SpreadsheetControl1.ActiveWorksheet.Cells(0, 0)
                    Me.SpreadsheetControl1.SelectedCell = a_cell
                End If
            Case "save"
                Me.SpreadsheetControl1.SaveDocument(Me.btn_Fichier_xls.Text)
        End Select
    End Sub

    Private Sub btn_Fichier_xls_EditValueChanged(sender As Object, e As EventArgs) Handles btn_Fichier_xls.EditValueChanged
        ' Red text marks a path with no file behind it.
        If System.IO.File.Exists(btn_Fichier_xls.Text) Then
            btn_Fichier_xls.ForeColor = Color.Black
            m_str_XLS = btn_Fichier_xls.Text
        Else
            btn_Fichier_xls.ForeColor = Color.Red
            m_str_XLS = ""
        End If
    End Sub

    Private Sub btn_Deployer_Click(sender As Object, e As EventArgs) Handles btn_Deployer.Click
        Try
            ' Each step shows its own errors in a message box, then stops the deploy.
            Creer_XML()
            Upload_XML()
            ' Closed before the message box so the wait form does not stay over it; the Finally
            ' call then finds it already hidden.
            CloseWaitForm()
            MsgBox("Création et chargement du fichier XML terminé")
        Catch ex As System.OperationCanceledException
            ' The step has already shown its message.
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            CloseWaitForm()
        End Try
    End Sub

    Private Sub Creer_XML()
        Try
            ShowWaitForm("Veuillez patienter...", "Création du XML")
            Dim x_BTP As New IndexBTP.cls_XML_BTP
            x_BTP.indexes = New Generic.List(Of IndexBTP.Index)
            ' Row 0 is the header row that holds the dates of the value columns, so data starts at
            ' row 1. Reading stops at the first row whose column A is empty.
            Dim n_ligne As Integer = 1
            With Me.SpreadsheetControl1.ActiveWorksheet
                While Not .Rows(n_ligne)(0).Value.IsEmpty

                    Dim i As New IndexBTP.Index
                    i.Valeurs = New Generic.List(Of Valeur)

                    For Each m_Mappage As cls_Mappage In m_o_Mappage
                        Select Case m_Mappage.Type
                            Case cls_Mappage.tType.Groupe
                                ' Index - 1 turns the 1-based mapping number into the zero-based
                                ' cell offset.
                                i.str_Groupe = .Rows(n_ligne)(m_Mappage.Index - 1).DisplayText
                            Case cls_Mappage.tType.Index
                                i.str_Index = .Rows(n_ligne)(m_Mappage.Index - 1).DisplayText
                            Case cls_Mappage.tType.Intitule
                                i.str_Intitule = .Rows(n_ligne)(m_Mappage.Index - 1).DisplayText
                            Case cls_Mappage.tType.Valeurs
                                ' Reads cells to the right until the first empty one. For example,
                                ' with values in D2:F2, row 1 gets three Valeur entries, dated
                                ' from D1, E1 and F1.
                                Dim n As Integer = m_Mappage.Index - 1
                                While Not .Rows(n_ligne)(n).Value.IsEmpty
                                    Dim v As New IndexBTP.Valeur
                                    v.Date = SpreadsheetControl1.ActiveWorksheet.Rows(0)(n).Value.DateTimeValue
                                    v.Value = SpreadsheetControl1.ActiveWorksheet.Rows(n_ligne)(n).Value.NumericValue
                                    i.Valeurs.Add(v)
                                    n += 1
                                End While
                        End Select
                    Next
                    x_BTP.indexes.Add(i)

                    n_ligne += 1
                End While
            End With

            Dim XMLserialisator As New XmlSerializer(GetType(IndexBTP.cls_XML_BTP))
            ' The file name is the export text box plus ".xml", in the startup folder; an existing
            ' file is overwritten.
            Using zWriter As New System.IO.StreamWriter(System.IO.Path.Combine(Application.StartupPath, txt_Fichier_Export.Text & ".xml"))

                XMLserialisator.Serialize(zWriter, x_BTP)
            End Using


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Creer_XML")
            ' Rethrown as a cancellation so btn_Deployer_Click does not show the message a second
            ' time, and so the upload is skipped.
            Throw New System.OperationCanceledException(ex.Message, ex)
        End Try
    End Sub

    Private Sub Upload_XML()
        Try
            ShowWaitForm("Veuillez patienter...", "Chargement du XML")
            ' The upload is tried only after a successful connection. Either failure is raised as
            ' an exception, so the Catch block reports it in the same way.
            If OuvreFTP() Then
                If Not UploadFTP(System.IO.Path.Combine(Application.StartupPath, txt_Fichier_Export.Text & ".XML"), txt_Fichier_Export.Text & ".XML") Then
                    Throw New Exception("upload impossible")
                End If
            Else
                Throw New Exception("Impossible de se connecter au FTP")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Upload_XML")
            Throw New System.OperationCanceledException(ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so the connection never outlives the step.
            Call FermeFTP()
        End Try
    End Sub


    Private Function OuvreFTP() As Boolean

        Try
            ' If the unlock call is refused, the method returns False before any credential is set
            ' or any connection is tried.
            If FTPECIBAT.UnlockComponent("CHILKAT_UNLOCK_CODE") = False Then
                Return False
            End If

            FTPECIBAT.Password = txt_ftp_Password.Text
            FTPECIBAT.Username = txt_ftp_Login.Text
            FTPECIBAT.Hostname = txt_ftp_serveur.Text

            ' The result of Connect is returned as it is, so False also means a failed login or an
            ' unreachable host.
            Return FTPECIBAT.Connect()

        Catch ex As Exception
            MsgBox(FTPECIBAT.LastErrorText)
            Return False
        End Try

    End Function

    Private Sub FermeFTP()
        Try
            ' Disconnects only when connected, so it is harmless after a failed OuvreFTP.
            If FTPECIBAT.IsConnected = True Then
                FTPECIBAT.Disconnect()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function UploadFTP(ByVal FichierSource As String, ByVal FichierCible As String) As Boolean

        Try

            Dim str_Folder As String = ""
            str_Folder = txt_dossier_ftp.Text

            ' False if the remote folder cannot be entered; nothing is sent then.
            If FTPECIBAT.ChangeRemoteDir(str_Folder) = False Then
                Return False
            End If

            ' supprimer le fichier distant
            Try

                ' Any error is swallowed, since the remote file may not exist yet on the first
                ' upload.
                FTPECIBAT.DeleteRemoteFile(FichierCible)

            Catch ex As Exception

            End Try

            If FTPECIBAT.PutFile(FichierSource, FichierCible) = True Then

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    Friend Sub ShowWaitForm(Optional ByVal str_Caption As String = "Veuillez patienter...", Optional ByVal str_Description As String = "Chargement")
        Traitement_ShowWaitForm(str_Caption, str_Description)
    End Sub

    Friend Sub Traitement_ShowWaitForm(ByVal str_Caption As String, ByVal str_Description As String)

        Try
            'on peut pas mettre le caption dans une tache de fond; donc on utilise un délégué.
            If InvokeRequired Then
                ' Calls from a background thread are passed to the UI thread through the delegate.
                Invoke(myDelegate_ShowWaitForm, str_Caption, str_Description)
            Else

                ' The form is shown only once; later calls only change its caption and
                ' description.
                If SplashScreenManager1.IsSplashFormVisible = False Then SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption(str_Caption)
                SplashScreenManager1.SetWaitFormDescription(str_Description)

            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub CloseWaitForm()

        Try
            ' Safe to call several times: it closes the form only if it is visible, and any error
            ' is ignored.
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
        Catch ex As Exception
        End Try
    End Sub


End Class
