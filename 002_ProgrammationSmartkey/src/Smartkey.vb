' Presents the key connected to the machine and lets the user read, initialise, reset, write and
' erase it. Rafraichir_Smartkey detects the key model, shows the matching tab and loads its
' modules: for PR as a bitmask shown in checkboxes, for NET through the TypeModule controls in
' pan_ModuleDispo. Edits are kept in two running sums, m_int_PR_Somme_Module and
' m_int_NET_Somme_Module. Each write, reset or erase handler ends with a silent refresh, and every
' refresh raises ValiderLicence once m_MaCle_SMARTKEY_EnCours has been updated. m_bln_CheckEnCours
' stops the sum textbox and the checkbox list from updating each other in a loop.
Imports DevExpress.XtraEditors
Imports Type_Module
Imports ECIApp

Public Class Smartkey

#Region "Variables"
    ''' <summary>
    ''' Caption for every message box this control shows.
    ''' </summary>
    Private Const MSG_TITLE = "SmartKey"
    ''' <summary>
    ''' Raised at the end of every refresh, whether it succeeded or failed, so listeners can reread
    ''' Init, TypeCle, Somme_Module and Nb_User_Max.
    ''' </summary>
    Public Event ValiderLicence()
    ''' <summary>
    ''' Sum of the Value of every checked item in chk_lst_Modules, rebuilt on each ItemCheck and
    ''' written to a PR key.
    ''' </summary>
    Private m_int_PR_Somme_Module As Integer
    ''' <summary>
    ''' Sum of TypeApplication over the checked TypeModule controls in pan_ModuleDispo.
    ''' </summary>
    Private m_int_NET_Somme_Module As Integer

    ''' <summary>
    ''' Both access objects are replaced on every refresh. The PR object also detects the model and
    ''' performs initialise and reset.
    ''' </summary>
    Private m_MaCle_SMARTKEY_PR As SKEYDRV
    Private m_MaCle_SMARTKEY_NET As SKEYLINK
    ''' <summary>
    ''' Result of the last successful detection. It is reset to Nothing at the start of a refresh
    ''' and on error.
    ''' </summary>
    Private m_MaCle_SMARTKEY_EnCours As SKEYDRV.ValeurCle
    ''' <summary>
    ''' True while a refresh or a checkbox recount is running.
    ''' txt_Resultat_SommeModule_EditValueChanged then returns early, so text set by code does not
    ''' re-tick the checkboxes.
    ''' </summary>
    Private m_bln_CheckEnCours As Boolean = False
#End Region

#Region "Proprietes"

    ''' <summary>
    ''' A PR write needs three things: a label selected, the key initialised (lbl_Init.Tag, set by
    ''' the refresh), and at least one module bit set.
    ''' </summary>
    Private ReadOnly Property EcritureSmartkeyPR As Boolean
        Get
            If cbo_Label.SelectedItem.ToString = String.Empty Then
                Return False
            End If
            If CType(lbl_Init.Tag, Boolean) = False Then
                Return False
            End If
            If m_int_PR_Somme_Module = 0 Then
                Return False
            End If
            Return True
        End Get
    End Property

    Public ReadOnly Property Init As Boolean
        Get
            Return m_MaCle_SMARTKEY_EnCours.bln_Init
        End Get
    End Property

    Public ReadOnly Property Num_Serie As String
        Get
            Return txt_NumSerie.Text
        End Get
    End Property

    ''' <summary>
    ''' The model enum is tested as a Boolean, so any non-zero value returns the PR sum and zero
    ''' returns the NET sum.
    ''' </summary>
    Public ReadOnly Property Somme_Module As Integer
        Get
            If m_MaCle_SMARTKEY_EnCours.MonTypeCle Then Return m_int_PR_Somme_Module
            Return m_int_NET_Somme_Module
        End Get
    End Property

    Public ReadOnly Property Nb_User_Max As Integer
        Get
            If m_MaCle_SMARTKEY_EnCours.MonTypeCle Then Return m_MaCle_SMARTKEY_PR.Nb_User_Max
            Return m_MaCle_SMARTKEY_NET.Nb_User_Max
        End Get
    End Property

    Public ReadOnly Property TypeCle As SK_MODELS
        Get
            Return m_MaCle_SMARTKEY_EnCours.MonTypeCle
        End Get
    End Property

    ''' <summary>
    ''' Builds a new dictionary on each call. Each key is a single-bit module value (1, 2, 4 …
    ''' 16384; 64 and 8192 are absent) mapped to the user count of the matching TypeModule control.
    ''' </summary>
    Public ReadOnly Property Users_Per_Modules As Dictionary(Of Integer, Integer)
        Get
            Return New Dictionary(Of Integer, Integer) From
                {
                    {1, TypeModule_Descriptif.NombreUser},
                    {2, TypeModule_Estimatif.NombreUser},
                    {4, TypeModule_Quantitatif.NombreUser},
                    {8, TypeModule_Digit.NombreUser},
                    {16, TypeModule_AppelOffre.NombreUser},
                    {2048, TypeModule_Planning.NombreUser},
                    {32, TypeModule_Bati_C.NombreUser},
                    {128, TypeModule_ValneNia.NombreUser},
                    {1024, TypeModule_Hono.NombreUser},
                    {256, TypeModule_Temps.NombreUser},
                    {512, TypeModule_Suivi.NombreUser},
                    {4096, TypeModule_CRC.NombreUser},
                    {16384, TypeModule_OpenStim.NombreUser}
                }
        End Get
    End Property
#End Region

#Region "Methodes"

    ''' <summary>
    ''' Sets the default label and a Boolean Tag before the first refresh, because
    ''' EcritureSmartkeyPR reads both during that refresh. The refresh is silent, so no message box
    ''' appears at load.
    ''' </summary>
    Public Sub Charger()
        tab_PAGESMARTKEY.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        cbo_Label.SelectedIndex = 0
        lbl_Init.Tag = False
        txt_Resultat_SommeModule.Text = "0"
        Rafraichir_Smartkey(True)
    End Sub

#End Region

#Region "Smartkey"

    ''' <summary>
    ''' A manual refresh is not silent, so the user sees whether the read worked.
    ''' </summary>
    Private Sub btn_PAGEKEY_Refresh_Click(sender As Object, e As EventArgs) Handles btn_Refresh.Click
        Rafraichir_Smartkey(False)
    End Sub

    ''' <summary>
    ''' With bln_Silence False, a message reports whether the module read succeeded. The message
    ''' appears only when a key is found.
    ''' </summary>
    Private Sub Rafraichir_Smartkey(Optional bln_Silence As Boolean = True)

        Try
            Me.Cursor = Cursors.WaitCursor
            m_bln_CheckEnCours = True
            ' Clears the previous key so that a failure part-way leaves no stale model behind.
            m_MaCle_SMARTKEY_EnCours = Nothing
            m_MaCle_SMARTKEY_PR = New SKEYDRV
            m_MaCle_SMARTKEY_NET = New SKEYLINK
            ' The PR driver object detects the model for both PR and NET keys.
            Dim MaCle As SKEYDRV.ValeurCle = m_MaCle_SMARTKEY_PR.ChercherTypeCle()

            ' With no key, every panel is hidden and m_MaCle_SMARTKEY_EnCours stays Nothing.
            If MaCle.MonTypeCle = SK_MODELS.SKEY_NONE Then

                lbl_TypeCle.Text = "AUCUNE CLE PRESENTE"
                lbl_Init.Text = ""
                lbl_Init.Tag = False
                gp_Parametre.Visible = False
                gp_ModulesDispos.Visible = False
                tab_PAGESMARTKEY.Visible = False
                Panel_InfosCles.Visible = False

            Else

                Panel_InfosCles.Visible = True
                gp_Parametre.Visible = True
                gp_ModulesDispos.Visible = True
                gp_ModulesDispos.BringToFront()
                lbl_TypeCle.Text = MaCle.str_TypeCle.ToUpper
                txt_NumSerie.Text = MaCle.str_NumSerie

                If MaCle.bln_Init = True Then
                    lbl_Init.Text = "(Clé initialisée avec '" & MaCle.str_LabelInit & "')"
                    lbl_Init.Tag = True
                Else
                    lbl_Init.Text = "(Clé non initialisée)"
                    lbl_Init.Tag = False
                End If

                ' A PR write also depends on the label, initialisation and module sum. A NET key
                ' can always be written.
                If MaCle.MonTypeCle = SK_MODELS.SKEY_PR Then 'Smartkey PR
                    btn_EcrireCle.Enabled = EcritureSmartkeyPR
                Else 'Smartkey NET
                    btn_EcrireCle.Enabled = True
                End If

                ' Module tabs are shown only for an initialised key.
                Me.tab_PAGESMARTKEY.Visible = MaCle.bln_Init
                Dim bln_Resultat_Lecture = False
                Select Case MaCle.MonTypeCle

                    Case SK_MODELS.SKEY_PR
                        tab_PAGESMARTKEY.SelectedTabPage = Onglet_SMARTKEY_PR

                        ' Only PR keys let the user choose the label. NET keys force the first
                        ' entry and lock the combo.
                        lbl_WarningLabel.Visible = True
                        cbo_Label.Properties.ReadOnly = False

                        If MaCle.bln_Init = True Then 'Si la clé est initialisée
                            ' Each checkbox Value is one bit. For example, if the key returns 21,
                            ' the items 1, 4 and 16 are ticked, because 21 And 4 = 4, while 2 is
                            ' cleared, because 21 And 2 = 0.
                            Dim int_ListeModule As Integer = m_MaCle_SMARTKEY_PR.LireCle_PR
                            For Each Ma_Checkbox As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chk_lst_Modules.Items
                                If (CInt(Ma_Checkbox.Value) And int_ListeModule) = CInt(Ma_Checkbox.Value) Then
                                    Ma_Checkbox.CheckState = CheckState.Checked
                                Else
                                    Ma_Checkbox.CheckState = CheckState.Unchecked
                                End If
                            Next
                            ' A negative return from LireCle_PR counts as a failed read.
                            If int_ListeModule >= 0 Then
                                bln_Resultat_Lecture = True
                            End If
                        Else
                            'La cle PR n'est pas initialisée
                        End If


                    Case SK_MODELS.SKEY_NET

                        tab_PAGESMARTKEY.SelectedTabPage = Onglet_SMARTKEY_NET

                        lbl_WarningLabel.Visible = False
                        cbo_Label.SelectedItem = CInt(0)
                        cbo_Label.Properties.ReadOnly = True

                        If MaCle.bln_Init = True Then
                            ' The NET read fills the TypeModule controls in pan_ModuleDispo
                            ' directly and returns whether it succeeded.
                            bln_Resultat_Lecture = m_MaCle_SMARTKEY_NET.LireCle_NET(pan_ModuleDispo)
                        Else
                            'La clé NET n'est pas initialisée
                        End If


                End Select

                If bln_Silence = False Then
                    If bln_Resultat_Lecture = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Lecture terminée avec succès", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("La lecture a échoué", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If

                ' Stored last, so the public properties expose a key only after its data has been
                ' loaded.
                m_MaCle_SMARTKEY_EnCours = MaCle

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Rafraichir_Smartkey", MessageBoxIcon.Error)
            m_MaCle_SMARTKEY_EnCours = Nothing

        Finally

            ' Runs in Finally, so ValiderLicence fires after success, after no key is found, and
            ' after an exception alike.
            RaiseEvent ValiderLicence()
            m_bln_CheckEnCours = False
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Only the button captioned "Copier" acts; it puts the serial number on the clipboard.
    ''' </summary>
    Private Sub txt_PAGEKEY_NumSerie_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txt_NumSerie.ButtonClick
        Dim str_Caption As String = e.Button.Caption
        Select Case str_Caption

            Case "Copier"
                Clipboard.SetText(txt_NumSerie.Text)

        End Select
    End Sub

    ''' <summary>
    ''' Initialisation always goes through the PR object, using the selected label and the typed
    ''' password. A silent refresh then updates the init text, the tabs and the write button.
    ''' </summary>
    Private Sub btn_PAGEKEY_Initialiser_Click(sender As Object, e As EventArgs) Handles btn_Initialiser.Click
        Try
            Dim bln_Resultat As Boolean = m_MaCle_SMARTKEY_PR.Initialiser(cbo_Label.SelectedItem.ToString, txt_Password.Text)
            If bln_Resultat = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY a été initialisée avec succès avec le LABEL '" & cbo_Label.SelectedItem.ToString & "'.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY n'a pas pu être initialisée.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Rafraichir_Smartkey(True)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_PAGEKEY_Initialiser_Click", MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Resets through the PR object and then refreshes silently to show the resulting state.
    ''' </summary>
    Private Sub btn_PAGEKEY_RemettreAZero_Click(sender As Object, e As EventArgs) Handles btn_RemettreAZero.Click

        Try
            Dim bln_Resultat As Boolean = m_MaCle_SMARTKEY_PR.MettreAZero()
            If bln_Resultat = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY a été remise à 0 avec succès.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY n'a pas pu être remise à 0.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Rafraichir_Smartkey(True)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_PAGEKEY_Initialiser_Click", MessageBoxIcon.Error)

        End Try

    End Sub


    ''' <summary>
    ''' Recounts from every item rather than applying the one change. For example, ticking 1, 4 and
    ''' 16 gives 21. The flag keeps the two text assignments from re-ticking the list through
    ''' EditValueChanged.
    ''' </summary>
    Private Sub chk_lst_Modules_ItemCheck(sender As Object, e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles chk_lst_Modules.ItemCheck

        Try
            m_bln_CheckEnCours = True
            txt_Resultat_SommeModule.Text = ""
            m_int_PR_Somme_Module = 0
            For Each Ma_Checkbox As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chk_lst_Modules.Items
                If Ma_Checkbox.CheckState = CheckState.Checked Then
                    m_int_PR_Somme_Module += CInt(Ma_Checkbox.Value)
                End If
            Next
            txt_Resultat_SommeModule.Text = m_int_PR_Somme_Module.ToString
            ' Re-evaluated because the sum may have just become zero or non-zero.
            btn_EcrireCle.Enabled = EcritureSmartkeyPR

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "chk_lst_Modules_ItemCheck", MessageBoxIcon.Error)
        Finally
            m_bln_CheckEnCours = False
        End Try

    End Sub

    ''' <summary>
    ''' One handler covers all thirteen module controls. Controls in the panel that are not
    ''' TypeModule are skipped.
    ''' </summary>
    Private Sub TypeModule_PAGEKEY_CheckedChanged() Handles TypeModule_Descriptif.CheckedChanged, TypeModule_Estimatif.CheckedChanged, TypeModule_Quantitatif.CheckedChanged, TypeModule_Digit.CheckedChanged, TypeModule_AppelOffre.CheckedChanged, TypeModule_Planning.CheckedChanged, TypeModule_Bati_C.CheckedChanged, TypeModule_ValneNia.CheckedChanged, TypeModule_Hono.CheckedChanged, TypeModule_Temps.CheckedChanged, TypeModule_Suivi.CheckedChanged, TypeModule_CRC.CheckedChanged, TypeModule_OpenStim.CheckedChanged

        m_int_NET_Somme_Module = 0
        For Each MyControle As Control In pan_ModuleDispo.Controls
            If TypeOf MyControle Is TypeModule Then
                Dim MonTypeModule As TypeModule = CType(MyControle, TypeModule)
                If MonTypeModule.Checked = True Then
                    m_int_NET_Somme_Module += CInt(MonTypeModule.TypeApplication)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Acts on the model stored by the last refresh. With no key stored, neither Case matches and
    ''' only the refresh runs.
    ''' </summary>
    Private Sub btn_EffacerCle_Click(sender As Object, e As EventArgs) Handles btn_EffacerCle.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            Select Case m_MaCle_SMARTKEY_EnCours.MonTypeCle
                Case SK_MODELS.SKEY_PR
                    ' Erasing a PR key writes a module sum of 0 with the typed password.
                    Dim bln_Resultat As Boolean = m_MaCle_SMARTKEY_PR.EcrireCle_PR(txt_Password.Text, 0)
                    If bln_Resultat = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY PR a été effacée avec succès.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY PR n'a pu être effacée.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Case SK_MODELS.SKEY_NET

                    ' For NET, every user count in the panel is set to 0 and the whole panel is
                    ' written. The refresh afterwards reloads the panel from the key.
                    For Each MyControle As Control In pan_ModuleDispo.Controls
                        If TypeOf MyControle Is TypeModule Then
                            CType(MyControle, TypeModule).NombreUser = 0
                        End If
                    Next

                    Dim bln_Resultat As Boolean = m_MaCle_SMARTKEY_NET.EcrireCle_Net(pan_ModuleDispo)

                    If bln_Resultat = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY NET a été effacée avec succès.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY NET n'a pu être effacée.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

            End Select
            Rafraichir_Smartkey(True)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_EcrireCle_Click", MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btn_EcrireCle_Click(sender As Object, e As EventArgs) Handles btn_EcrireCle.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            Select Case m_MaCle_SMARTKEY_EnCours.MonTypeCle
                Case SK_MODELS.SKEY_PR
                    ' Writes the sum kept by chk_lst_Modules_ItemCheck, not the text shown in
                    ' txt_Resultat_SommeModule.
                    Dim bln_Resultat As Boolean = m_MaCle_SMARTKEY_PR.EcrireCle_PR(txt_Password.Text, m_int_PR_Somme_Module)
                    If bln_Resultat = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY PR a été écrite avec la somme : " & m_int_PR_Somme_Module.ToString & ".", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("La clé SMARTKEY PR n'a pu être écrite.", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Case SK_MODELS.SKEY_NET

                    ' Writes the module and user settings currently held in the controls of
                    ' pan_ModuleDispo.
                    Dim bln_Resultat As Boolean = m_MaCle_SMARTKEY_NET.EcrireCle_Net(pan_ModuleDispo)

                    If bln_Resultat = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Ecriture de la clé terminée avec succès", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("L'écriture de la clé n'a pas pu aboutir", MSG_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

            End Select
            Rafraichir_Smartkey(True)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_EcrireCle_Click", MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Lets a typed sum drive the checkboxes. Each item is ticked when all of its bits are set in
    ''' the number; for example, 6 ticks 2 and 4. Text set by code while m_bln_CheckEnCours is True,
    ''' and non-numeric text, are ignored.
    ''' </summary>
    Private Sub txt_Resultat_SommeModule_EditValueChanged(sender As Object, e As EventArgs) Handles txt_Resultat_SommeModule.EditValueChanged
        If m_bln_CheckEnCours = True Then Exit Sub
        If Not IsNumeric(txt_Resultat_SommeModule.Text) Then Exit Sub
        For Each Ma_Checkbox As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chk_lst_Modules.Items
            If (txt_Resultat_SommeModule.Text And Ma_Checkbox.Value) = Ma_Checkbox.Value Then
                Ma_Checkbox.CheckState = CheckState.Checked
            Else
                Ma_Checkbox.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub
#End Region

End Class
