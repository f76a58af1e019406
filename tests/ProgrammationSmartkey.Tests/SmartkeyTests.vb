Imports DevExpress.XtraEditors
Imports Programmation_Smartkey

''' <summary>
''' Tests of 002: the start window on a fresh key file each (the native stand-in of stubs/Smartkey),
''' its buttons clicked as the user does, its message boxes answered OK.
''' </summary>
Public Class SmartkeyTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own key file under the
    ''' temp folder.
    ''' </summary>
    Private ReadOnly m_Fichier As String = Path.Combine(Path.GetTempPath(), "smartkey-" & Guid.NewGuid().ToString("N") & ".key")
    ''' <summary>
    ''' Every window opened is kept here so Dispose can release it.
    ''' </summary>
    Private ReadOnly m_Fenetres As New List(Of Form)
    Private ReadOnly m_Messages As New List(Of String)

    Public Sub New()
        ' Environment variables are process-wide. Each test starts on model PR; Ecrire_NET and
        ' SansCle change the model for the rest of their own run only.
        Environment.SetEnvironmentVariable("SMARTKEY_FILE", m_Fichier)
        Environment.SetEnvironmentVariable("SMARTKEY_MODEL", "PR")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In m_Fenetres
            f.Dispose()
        Next
        ' File.Delete does not throw when the file was never created.
        File.Delete(m_Fichier)
    End Sub

    ''' <summary>Runs an action, answering OK each message box it shows and keeping its text.</summary>
    Private Sub Repondre(ByVal action As Action)
        ' The 20 ms timer ticks from the modal loop of each message box, which lets the box be
        ' closed while action() is still waiting on it.
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick, Sub()
                                   ' The list is copied first, because setting DialogResult closes
                                   ' a box and changes OpenForms during the loop.
                                   For Each b As XtraMessageBoxForm In Application.OpenForms.OfType(Of XtraMessageBoxForm)().ToList()
                                       m_Messages.Add(b.Message)
                                       b.DialogResult = DialogResult.OK
                                   Next
                               End Sub
            t.Start()
            ' The timer is disposed once the action returns, so boxes shown afterwards are not
            ' answered.
            action()
        End Using
    End Sub

    ''' <summary>Starts the program's window, which reads the key on load.</summary>
    Private Function Ouvrir() As Form
        Dim f As New FrmProgrammationSmartkey
        m_Fenetres.Add(f)
        ' The ticks set from the key raise ItemCheck once the load's message is handled.
        Repondre(Sub()
                     f.Show()
                     Application.DoEvents()
                 End Sub)
        Return f
    End Function

    Private Shared Function Trouver(Of T As Control)(ByVal f As Form, ByVal nom As String) As T
        ' Searches child controls at every depth. Index 0 throws when no control has that name.
        Return CType(f.Controls.Find(nom, True)(0), T)
    End Function

    Private Function Cliquer(ByVal f As Form, ByVal nom As String) As String
        m_Messages.Clear()
        Repondre(Sub() Trouver(Of SimpleButton)(f, nom).PerformClick())
        ' Several boxes are joined with " | ". An Assert.Equal on one plain text therefore also
        ' checks that exactly one box appeared.
        Return String.Join(" | ", m_Messages)
    End Function

    Private Shared Function Smartkey(ByVal f As Form) As Smartkey
        ' Single requires exactly one key control placed directly on the form.
        Return f.Controls.OfType(Of Smartkey)().Single()
    End Function

    Private Shared Function Coches(ByVal f As Form) As String
        Dim lst As CheckedListBoxControl = Trouver(Of CheckedListBoxControl)(f, "chk_lst_Modules")
        ' Joins the Value of each checked item, for example "1,4,2048".
        Return String.Join(",", From i In Enumerable.Range(0, lst.Items.Count) Where lst.Items(i).CheckState = CheckState.Checked Select lst.Items(i).Value)
    End Function

    Private Function Initialiser(ByVal f As Form) As String
        Return Cliquer(f, "btn_Initialiser")
    End Function

    <Fact>
    Public Sub Lire_UneCleNeuve_MontreSonTypeEtSonNumero()
        Dim f As Form = Ouvrir()
        Assert.Equal("SMARTKEY PR", Trouver(Of LabelControl)(f, "lbl_TypeCle").Text)
        Assert.Equal("(Clé non initialisée)", Trouver(Of LabelControl)(f, "lbl_Init").Text)
        Assert.Matches("^[0-9A-F]{8}$", Smartkey(f).Num_Serie)
        Assert.False(Smartkey(f).Init)
        Assert.Equal("La lecture a échoué", Cliquer(f, "btn_Refresh"))
        ' A second window reading the same file shows the same serial number.
        Assert.Equal(Smartkey(f).Num_Serie, Smartkey(Ouvrir()).Num_Serie)
    End Sub

    <Fact>
    Public Sub Copier_MetLeNumeroDeSerieDansLePressePapiers()
        Dim f As Form = Ouvrir()
        Dim txt As ButtonEdit = Trouver(Of ButtonEdit)(f, "txt_NumSerie")
        txt.PerformClick(txt.Properties.Buttons(0))
        Assert.Equal(Smartkey(f).Num_Serie, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub Initialiser_AvecLeLabelChoisi()
        Dim f As Form = Ouvrir()
        Trouver(Of ComboBoxEdit)(f, "cbo_Label").SelectedIndex = 1
        Assert.Contains("initialisée avec succès avec le LABEL 'ECIBAT2'", Initialiser(f))
        Assert.Equal("(Clé initialisée avec 'ECIBAT2')", Trouver(Of LabelControl)(f, "lbl_Init").Text)
        ' A new window reads Init back from the file, which shows the initialisation was saved.
        Assert.True(Smartkey(Ouvrir()).Init)
    End Sub

    <Fact>
    Public Sub RemettreAZero_RendLaCleVierge()
        Dim f As Form = Ouvrir()
        Initialiser(f)
        Assert.Equal("La clé SMARTKEY a été remise à 0 avec succès.", Cliquer(f, "btn_RemettreAZero"))
        Assert.Equal("(Clé non initialisée)", Trouver(Of LabelControl)(f, "lbl_Init").Text)
        Assert.False(Smartkey(Ouvrir()).Init)
    End Sub

    <Fact>
    Public Sub Somme_SuitLesCoches_EtLesCochesSuiventLaSomme()
        Dim f As Form = Ouvrir()
        Initialiser(f)
        Dim lst As CheckedListBox = Trouver(Of CheckedListBox)(f, "chk_lst_Modules")
        Dim somme As TextEdit = Trouver(Of TextEdit)(f, "txt_Resultat_SommeModule")
        lst.SetItemChecked(0, True)
        lst.SetItemChecked(4, True)
        ' Items 0 and 4 carry the values 1 and 2048, as the read-back in the next test shows, so
        ' the sum is 1 + 2048 = 2049.
        Assert.Equal("2049", somme.Text)
        Assert.True(Trouver(Of SimpleButton)(f, "btn_EcrireCle").Enabled)
        somme.Text = "22"
        Application.DoEvents()
        ' Typing a sum re-ticks items by its bits: 22 = 2 + 4 + 16.
        Assert.Equal("2,4,16", Coches(f))
        Assert.Equal("La clé SMARTKEY PR a été écrite avec la somme : 22.", Cliquer(f, "btn_EcrireCle"))
        Dim g As Form = Ouvrir()
        Assert.Equal("22", Trouver(Of TextEdit)(g, "txt_Resultat_SommeModule").Text)
        Assert.True(Trouver(Of SimpleButton)(g, "btn_EcrireCle").Enabled)
    End Sub

    <Fact>
    Public Sub Ecrire_PR_LaSommeDesModules_EstRelue_PuisEffacee()
        Dim f As Form = Ouvrir()
        Initialiser(f)
        Dim lst As CheckedListBox = Trouver(Of CheckedListBox)(f, "chk_lst_Modules")
        For Each i As Integer In {0, 2, 4}
            lst.SetItemChecked(i, True)
        Next
        ' Items 0, 2 and 4 carry 1, 4 and 2048, which add up to 2053.
        Assert.Equal("La clé SMARTKEY PR a été écrite avec la somme : 2053.", Cliquer(f, "btn_EcrireCle"))
        Dim g As Form = Ouvrir()
        Assert.Equal("1,4,2048", Coches(g))
        Assert.Equal("Lecture terminée avec succès", Cliquer(g, "btn_Refresh"))

        Assert.Equal("La clé SMARTKEY PR a été effacée avec succès.", Cliquer(g, "btn_EffacerCle"))
        Assert.Equal("", Coches(Ouvrir()))
    End Sub

    <Fact>
    Public Sub Ecrire_NET_LesUtilisateursParModule_EstRelu_PuisEfface()
        Environment.SetEnvironmentVariable("SMARTKEY_MODEL", "NET")
        Dim f As Form = Ouvrir()
        Assert.Equal("SMARTKEY NET", Trouver(Of LabelControl)(f, "lbl_TypeCle").Text)
        Assert.Contains("initialisée avec succès", Initialiser(f))
        Assert.True(Smartkey(f).Init)
        ' The user counts are set per module. They are read back below under keys 2 and 4096, and
        ' 3 + 200 = 203.
        Trouver(Of Type_Module.TypeModule)(f, "TypeModule_Estimatif").NombreUser = 3
        Trouver(Of Type_Module.TypeModule)(f, "TypeModule_CRC").NombreUser = 200
        Assert.Equal("Ecriture de la clé terminée avec succès", Cliquer(f, "btn_EcrireCle"))

        Dim g As Form = Ouvrir()
        Dim lus As Dictionary(Of Integer, Integer) = Smartkey(g).Users_Per_Modules
        Assert.Equal(203, lus.Values.Sum())
        Assert.Equal(3, lus(2))
        Assert.Equal(200, lus(4096))
        Assert.True(Trouver(Of Type_Module.TypeModule)(g, "TypeModule_CRC").Checked)

        Assert.Equal("La clé SMARTKEY NET a été effacée avec succès.", Cliquer(g, "btn_EffacerCle"))
        Assert.Equal(0, Smartkey(Ouvrir()).Users_Per_Modules.Values.Sum())
    End Sub

    <Fact>
    Public Sub Ecrire_SurUneCleNonInitialisee_EstRefuse()
        Dim f As Form = Ouvrir()
        ' On a key that was never initialised, writing is disabled and erasing fails.
        Assert.False(Trouver(Of SimpleButton)(f, "btn_EcrireCle").Enabled)
        Assert.Equal("La clé SMARTKEY PR n'a pu être effacée.", Cliquer(f, "btn_EffacerCle"))
    End Sub

    <Fact>
    Public Sub UnMauvaisMotDePasse_EstRefuseParLaCle()
        ' A separate driver initialises the same file with the password "autre" and writes the sum
        ' 8. ChercherTypeCle is called before each operation.
        Dim autre As New SKEYDRV
        autre.ChercherTypeCle()
        Assert.True(autre.Initialiser("ECIBAT1", "autre"))
        autre.ChercherTypeCle()
        Assert.True(autre.EcrireCle_PR("autre", 8))

        Dim f As Form = Ouvrir()
        Assert.Equal("(Clé initialisée avec 'ECIBAT1')", Trouver(Of LabelControl)(f, "lbl_Init").Text)
        Assert.Equal("8", Coches(f))
        Trouver(Of CheckedListBox)(f, "chk_lst_Modules").SetItemChecked(0, True)
        ' The window's own password differs from "autre", so both writing and initialising are
        ' refused, and a new window still reads 8.
        Assert.Equal("La clé SMARTKEY PR n'a pu être écrite.", Cliquer(f, "btn_EcrireCle"))
        Assert.Equal("La clé SMARTKEY n'a pas pu être initialisée.", Initialiser(f))
        Assert.Equal("8", Coches(Ouvrir()))
    End Sub

    <Fact>
    Public Sub SansCle_RienNEstPropose()
        Environment.SetEnvironmentVariable("SMARTKEY_MODEL", "NONE")
        Dim f As Form = Ouvrir()
        Assert.Equal("AUCUNE CLE PRESENTE", Trouver(Of LabelControl)(f, "lbl_TypeCle").Text)
        ' With no key present, the parameter group is hidden.
        Assert.False(Trouver(Of GroupControl)(f, "gp_Parametre").Visible)
        Assert.Equal(SK_MODELS.SKEY_NONE, Smartkey(f).TypeCle)
    End Sub

End Class
