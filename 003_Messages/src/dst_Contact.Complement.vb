' The rest of the typed DataSet dst_Contact (the code the DataSet designer generates from its schema): the tables,
' rows and change events that the other pieces of dst_Contact do not hold.
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dst_Contact")>  _
Partial Public Class dst_Contact
    Private tableCONTACT As CONTACTDataTable
    Private tableCONTACT_INTERLOCUTEUR As CONTACT_INTERLOCUTEURDataTable
    Private tableCONTACT_RECENT As CONTACT_RECENTDataTable
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property CONTACT() As CONTACTDataTable
        Get
            Return Me.tableCONTACT
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property CONTACT_INTERLOCUTEUR() As CONTACT_INTERLOCUTEURDataTable
        Get
            Return Me.tableCONTACT_INTERLOCUTEUR
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property CONTACT_RECENT() As CONTACT_RECENTDataTable
        Get
            Return Me.tableCONTACT_RECENT
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dst_Contact = CType(MyBase.Clone,dst_Contact)
        cln.InitVars()
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableCONTACT = CType(MyBase.Tables("CONTACT"),CONTACTDataTable)
        If (Not (Me.tableCONTACT) Is Nothing) Then
            Me.tableCONTACT.InitVars()
        End If
        Me.tableCONTACT_INTERLOCUTEUR = CType(MyBase.Tables("CONTACT_INTERLOCUTEUR"),CONTACT_INTERLOCUTEURDataTable)
        If (Not (Me.tableCONTACT_INTERLOCUTEUR) Is Nothing) Then
            Me.tableCONTACT_INTERLOCUTEUR.InitVars()
        End If
        Me.tableCONTACT_RECENT = CType(MyBase.Tables("CONTACT_RECENT"),CONTACT_RECENTDataTable)
        If (Not (Me.tableCONTACT_RECENT) Is Nothing) Then
            Me.tableCONTACT_RECENT.InitVars()
        End If
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "dst_Contact"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.tableCONTACT = New CONTACTDataTable()
        MyBase.Tables.Add(Me.tableCONTACT)
        Me.tableCONTACT_INTERLOCUTEUR = New CONTACT_INTERLOCUTEURDataTable()
        MyBase.Tables.Add(Me.tableCONTACT_INTERLOCUTEUR)
        Me.tableCONTACT_RECENT = New CONTACT_RECENTDataTable()
        MyBase.Tables.Add(Me.tableCONTACT_RECENT)
    End Sub
    Partial Public Class CONTACTDataTable
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property
        Public ReadOnly Property CodeContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeContact
            End Get
        End Property
        Public ReadOnly Property NomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom
            End Get
        End Property
        Public ReadOnly Property PrenomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrenom
            End Get
        End Property
        Public ReadOnly Property TitreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitre
            End Get
        End Property
        Public ReadOnly Property SocieteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSociete
            End Get
        End Property
        Public ReadOnly Property Affiche_CommeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAffiche_Comme
            End Get
        End Property
        Public ReadOnly Property PageWebColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPageWeb
            End Get
        End Property
        Public ReadOnly Property Adresse_IMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdresse_IM
            End Get
        End Property
        Public ReadOnly Property ImageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImage
            End Get
        End Property
        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property
        Public ReadOnly Property Chiffre_AffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChiffre_Affaire
            End Get
        End Property
        Public ReadOnly Property SIRENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIREN
            End Get
        End Property
        Public ReadOnly Property SIRETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIRET
            End Get
        End Property
        Public ReadOnly Property NumTVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumTVA
            End Get
        End Property
        Public ReadOnly Property FonctionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFonction
            End Get
        End Property
        Public ReadOnly Property ServiceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnService
            End Get
        End Property
        Public ReadOnly Property BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBureau
            End Get
        End Property
        Public ReadOnly Property PosteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoste
            End Get
        End Property
        Public ReadOnly Property Tel_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Bureau
            End Get
        End Property
        Public ReadOnly Property Tel_Bureau_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Bureau_2
            End Get
        End Property
        Public ReadOnly Property Tel_TelecopieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Telecopie
            End Get
        End Property
        Public ReadOnly Property Tel_Telecopie_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Telecopie_2
            End Get
        End Property
        Public ReadOnly Property Tel_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Domicile
            End Get
        End Property
        Public ReadOnly Property Tel_Domicile_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Domicile_2
            End Get
        End Property
        Public ReadOnly Property Tel_MobileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Mobile
            End Get
        End Property
        Public ReadOnly Property Tel_Mobile_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Mobile_2
            End Get
        End Property
        Public ReadOnly Property Tel_PrincipalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTel_Principal
            End Get
        End Property
        Public ReadOnly Property TypeTel_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeTel_1
            End Get
        End Property
        Public ReadOnly Property TypeTel_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeTel_2
            End Get
        End Property
        Public ReadOnly Property TypeTel_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeTel_3
            End Get
        End Property
        Public ReadOnly Property TypeTel_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeTel_4
            End Get
        End Property
        Public ReadOnly Property TypeAdresseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeAdresse
            End Get
        End Property
        Public ReadOnly Property TypeMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeMail
            End Get
        End Property
        Public ReadOnly Property Mail_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_1
            End Get
        End Property
        Public ReadOnly Property Mail_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_2
            End Get
        End Property
        Public ReadOnly Property Mail_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_3
            End Get
        End Property
        Public ReadOnly Property Rue_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue_Bureau
            End Get
        End Property
        Public ReadOnly Property Rue_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue_Domicile
            End Get
        End Property
        Public ReadOnly Property Rue_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue_Autre
            End Get
        End Property
        Public ReadOnly Property CP_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP_Bureau
            End Get
        End Property
        Public ReadOnly Property CP_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP_Domicile
            End Get
        End Property
        Public ReadOnly Property CP_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP_Autre
            End Get
        End Property
        Public ReadOnly Property Ville_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille_Bureau
            End Get
        End Property
        Public ReadOnly Property Ville_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille_Domicile
            End Get
        End Property
        Public ReadOnly Property Ville_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille_Autre
            End Get
        End Property
        Public ReadOnly Property Type_AdressePostaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType_AdressePostale
            End Get
        End Property
        Public ReadOnly Property Dept_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDept_Bureau
            End Get
        End Property
        Public ReadOnly Property Dept_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDept_Domicile
            End Get
        End Property
        Public ReadOnly Property Dept_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDept_Autre
            End Get
        End Property
        Public ReadOnly Property ArchiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchive
            End Get
        End Property
        Public ReadOnly Property DateModifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateModif
            End Get
        End Property
        Public ReadOnly Property OutlookIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookId
            End Get
        End Property
        Public ReadOnly Property ModificationOutlookColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModificationOutlook
            End Get
        End Property
        Public ReadOnly Property CategoriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategories
            End Get
        End Property
        Public ReadOnly Property NomDossierContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomDossierContact
            End Get
        End Property
        Public ReadOnly Property ContactPriveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactPrive
            End Get
        End Property
        Public ReadOnly Property LoginCreateurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginCreateur
            End Get
        End Property
        Public ReadOnly Property DateModifInfosContactspourSynchroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateModifInfosContactspourSynchro
            End Get
        End Property
        Public ReadOnly Property BlnImageModifeepourSynchroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlnImageModifeepourSynchro
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACTRow
            Get
                Return CType(Me.Rows(index),CONTACTRow)
            End Get
        End Property
        Public Event CONTACTRowChanging As CONTACTRowChangeEventHandler
        Public Event CONTACTRowChanged As CONTACTRowChangeEventHandler
        Public Event CONTACTRowDeleting As CONTACTRowChangeEventHandler
        Public Event CONTACTRowDeleted As CONTACTRowChangeEventHandler
        Public Overloads Sub AddCONTACTRow(ByVal row As CONTACTRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByIdContact(ByVal IdContact As Integer) As CONTACTRow
            Return CType(Me.Rows.Find(New Object() {IdContact}),CONTACTRow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACTDataTable = CType(MyBase.Clone,CONTACTDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACTDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnIdContact = MyBase.Columns("IdContact")
            Me.columnCodeContact = MyBase.Columns("CodeContact")
            Me.columnNom = MyBase.Columns("Nom")
            Me.columnPrenom = MyBase.Columns("Prenom")
            Me.columnTitre = MyBase.Columns("Titre")
            Me.columnSociete = MyBase.Columns("Societe")
            Me.columnAffiche_Comme = MyBase.Columns("Affiche_Comme")
            Me.columnPageWeb = MyBase.Columns("PageWeb")
            Me.columnAdresse_IM = MyBase.Columns("Adresse_IM")
            Me.columnImage = MyBase.Columns("Image")
            Me.columnNotes = MyBase.Columns("Notes")
            Me.columnChiffre_Affaire = MyBase.Columns("Chiffre_Affaire")
            Me.columnSIREN = MyBase.Columns("SIREN")
            Me.columnSIRET = MyBase.Columns("SIRET")
            Me.columnNumTVA = MyBase.Columns("NumTVA")
            Me.columnFonction = MyBase.Columns("Fonction")
            Me.columnService = MyBase.Columns("Service")
            Me.columnBureau = MyBase.Columns("Bureau")
            Me.columnPoste = MyBase.Columns("Poste")
            Me.columnTel_Bureau = MyBase.Columns("Tel_Bureau")
            Me.columnTel_Bureau_2 = MyBase.Columns("Tel_Bureau_2")
            Me.columnTel_Telecopie = MyBase.Columns("Tel_Telecopie")
            Me.columnTel_Telecopie_2 = MyBase.Columns("Tel_Telecopie_2")
            Me.columnTel_Domicile = MyBase.Columns("Tel_Domicile")
            Me.columnTel_Domicile_2 = MyBase.Columns("Tel_Domicile_2")
            Me.columnTel_Mobile = MyBase.Columns("Tel_Mobile")
            Me.columnTel_Mobile_2 = MyBase.Columns("Tel_Mobile_2")
            Me.columnTel_Principal = MyBase.Columns("Tel_Principal")
            Me.columnTypeTel_1 = MyBase.Columns("TypeTel_1")
            Me.columnTypeTel_2 = MyBase.Columns("TypeTel_2")
            Me.columnTypeTel_3 = MyBase.Columns("TypeTel_3")
            Me.columnTypeTel_4 = MyBase.Columns("TypeTel_4")
            Me.columnTypeAdresse = MyBase.Columns("TypeAdresse")
            Me.columnTypeMail = MyBase.Columns("TypeMail")
            Me.columnMail_1 = MyBase.Columns("Mail_1")
            Me.columnMail_2 = MyBase.Columns("Mail_2")
            Me.columnMail_3 = MyBase.Columns("Mail_3")
            Me.columnRue_Bureau = MyBase.Columns("Rue_Bureau")
            Me.columnRue_Domicile = MyBase.Columns("Rue_Domicile")
            Me.columnRue_Autre = MyBase.Columns("Rue_Autre")
            Me.columnCP_Bureau = MyBase.Columns("CP_Bureau")
            Me.columnCP_Domicile = MyBase.Columns("CP_Domicile")
            Me.columnCP_Autre = MyBase.Columns("CP_Autre")
            Me.columnVille_Bureau = MyBase.Columns("Ville_Bureau")
            Me.columnVille_Domicile = MyBase.Columns("Ville_Domicile")
            Me.columnVille_Autre = MyBase.Columns("Ville_Autre")
            Me.columnType_AdressePostale = MyBase.Columns("Type_AdressePostale")
            Me.columnDept_Bureau = MyBase.Columns("Dept_Bureau")
            Me.columnDept_Domicile = MyBase.Columns("Dept_Domicile")
            Me.columnDept_Autre = MyBase.Columns("Dept_Autre")
            Me.columnArchive = MyBase.Columns("Archive")
            Me.columnDateModif = MyBase.Columns("DateModif")
            Me.columnOutlookId = MyBase.Columns("OutlookId")
            Me.columnModificationOutlook = MyBase.Columns("ModificationOutlook")
            Me.columnCategories = MyBase.Columns("Categories")
            Me.columnNomDossierContact = MyBase.Columns("NomDossierContact")
            Me.columnContactPrive = MyBase.Columns("ContactPrive")
            Me.columnLoginCreateur = MyBase.Columns("LoginCreateur")
            Me.columnDateModifInfosContactspourSynchro = MyBase.Columns("DateModifInfosContactspourSynchro")
            Me.columnBlnImageModifeepourSynchro = MyBase.Columns("BlnImageModifeepourSynchro")
        End Sub
    End Class
    Partial Public Class CONTACTRow
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT = CType(Me.Table,CONTACTDataTable)
        End Sub
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT.IdContactColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT.IdContactColumn) = value
            End Set
        End Property
        Public Property CodeContact() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.CodeContactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''CodeContact'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.CodeContactColumn) = value
            End Set
        End Property
        Public Function IsCodeContactNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CodeContactColumn)
        End Function
        Public Sub SetCodeContactNull()
            Me(Me.tableCONTACT.CodeContactColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Nom() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.NomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Nom'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.NomColumn) = value
            End Set
        End Property
        Public Function IsNomNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.NomColumn)
        End Function
        Public Sub SetNomNull()
            Me(Me.tableCONTACT.NomColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Prenom() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.PrenomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Prenom'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.PrenomColumn) = value
            End Set
        End Property
        Public Function IsPrenomNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.PrenomColumn)
        End Function
        Public Sub SetPrenomNull()
            Me(Me.tableCONTACT.PrenomColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Titre() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.TitreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Titre'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.TitreColumn) = value
            End Set
        End Property
        Public Function IsTitreNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TitreColumn)
        End Function
        Public Sub SetTitreNull()
            Me(Me.tableCONTACT.TitreColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Societe() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.SocieteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Societe'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.SocieteColumn) = value
            End Set
        End Property
        Public Function IsSocieteNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.SocieteColumn)
        End Function
        Public Sub SetSocieteNull()
            Me(Me.tableCONTACT.SocieteColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Affiche_Comme() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Affiche_CommeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Affiche_Comme'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Affiche_CommeColumn) = value
            End Set
        End Property
        Public Function IsAffiche_CommeNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Affiche_CommeColumn)
        End Function
        Public Sub SetAffiche_CommeNull()
            Me(Me.tableCONTACT.Affiche_CommeColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property PageWeb() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.PageWebColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''PageWeb'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.PageWebColumn) = value
            End Set
        End Property
        Public Function IsPageWebNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.PageWebColumn)
        End Function
        Public Sub SetPageWebNull()
            Me(Me.tableCONTACT.PageWebColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Adresse_IM() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Adresse_IMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Adresse_IM'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Adresse_IMColumn) = value
            End Set
        End Property
        Public Function IsAdresse_IMNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Adresse_IMColumn)
        End Function
        Public Sub SetAdresse_IMNull()
            Me(Me.tableCONTACT.Adresse_IMColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Image() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.ImageColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Image'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.ImageColumn) = value
            End Set
        End Property
        Public Function IsImageNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ImageColumn)
        End Function
        Public Sub SetImageNull()
            Me(Me.tableCONTACT.ImageColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Notes'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.NotesColumn) = value
            End Set
        End Property
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.NotesColumn)
        End Function
        Public Sub SetNotesNull()
            Me(Me.tableCONTACT.NotesColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Chiffre_Affaire() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Chiffre_AffaireColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Chiffre_Affaire'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Chiffre_AffaireColumn) = value
            End Set
        End Property
        Public Function IsChiffre_AffaireNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Chiffre_AffaireColumn)
        End Function
        Public Sub SetChiffre_AffaireNull()
            Me(Me.tableCONTACT.Chiffre_AffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SIREN() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.SIRENColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SIREN'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.SIRENColumn) = value
            End Set
        End Property
        Public Function IsSIRENNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.SIRENColumn)
        End Function
        Public Sub SetSIRENNull()
            Me(Me.tableCONTACT.SIRENColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SIRET() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.SIRETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SIRET'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.SIRETColumn) = value
            End Set
        End Property
        Public Function IsSIRETNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.SIRETColumn)
        End Function
        Public Sub SetSIRETNull()
            Me(Me.tableCONTACT.SIRETColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property NumTVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.NumTVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''NumTVA'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.NumTVAColumn) = value
            End Set
        End Property
        Public Function IsNumTVANull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.NumTVAColumn)
        End Function
        Public Sub SetNumTVANull()
            Me(Me.tableCONTACT.NumTVAColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Fonction() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.FonctionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Fonction'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.FonctionColumn) = value
            End Set
        End Property
        Public Function IsFonctionNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.FonctionColumn)
        End Function
        Public Sub SetFonctionNull()
            Me(Me.tableCONTACT.FonctionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Service() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.ServiceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Service'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.ServiceColumn) = value
            End Set
        End Property
        Public Function IsServiceNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ServiceColumn)
        End Function
        Public Sub SetServiceNull()
            Me(Me.tableCONTACT.ServiceColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Bureau() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.BureauColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Bureau'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.BureauColumn) = value
            End Set
        End Property
        Public Function IsBureauNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.BureauColumn)
        End Function
        Public Sub SetBureauNull()
            Me(Me.tableCONTACT.BureauColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Poste() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.PosteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Poste'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.PosteColumn) = value
            End Set
        End Property
        Public Function IsPosteNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.PosteColumn)
        End Function
        Public Sub SetPosteNull()
            Me(Me.tableCONTACT.PosteColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Tel_Bureau() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_BureauColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Tel_Bureau'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_BureauColumn) = value
            End Set
        End Property
        Public Function IsTel_BureauNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_BureauColumn)
        End Function
        Public Sub SetTel_BureauNull()
            Me(Me.tableCONTACT.Tel_BureauColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Tel_Bureau_2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.Tel_Bureau_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Tel_Bureau_2'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.Tel_Bureau_2Column) = value
            End Set
        End Property
        Public Function IsTel_Bureau_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_Bureau_2Column)
        End Function
        Public Sub SetTel_Bureau_2Null()
            Me(Me.tableCONTACT.Tel_Bureau_2Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_TelecopieNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_TelecopieColumn)
        End Function
        Public Sub SetTel_TelecopieNull()
            Me(Me.tableCONTACT.Tel_TelecopieColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_Telecopie_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_Telecopie_2Column)
        End Function
        Public Sub SetTel_Telecopie_2Null()
            Me(Me.tableCONTACT.Tel_Telecopie_2Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_DomicileColumn)
        End Function
        Public Sub SetTel_DomicileNull()
            Me(Me.tableCONTACT.Tel_DomicileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_Domicile_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_Domicile_2Column)
        End Function
        Public Sub SetTel_Domicile_2Null()
            Me(Me.tableCONTACT.Tel_Domicile_2Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_MobileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_MobileColumn)
        End Function
        Public Sub SetTel_MobileNull()
            Me(Me.tableCONTACT.Tel_MobileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_Mobile_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_Mobile_2Column)
        End Function
        Public Sub SetTel_Mobile_2Null()
            Me(Me.tableCONTACT.Tel_Mobile_2Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_PrincipalNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_PrincipalColumn)
        End Function
        Public Sub SetTel_PrincipalNull()
            Me(Me.tableCONTACT.Tel_PrincipalColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTypeTel_1Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TypeTel_1Column)
        End Function
        Public Sub SetTypeTel_1Null()
            Me(Me.tableCONTACT.TypeTel_1Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTypeTel_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TypeTel_2Column)
        End Function
        Public Sub SetTypeTel_2Null()
            Me(Me.tableCONTACT.TypeTel_2Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTypeTel_3Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TypeTel_3Column)
        End Function
        Public Sub SetTypeTel_3Null()
            Me(Me.tableCONTACT.TypeTel_3Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTypeTel_4Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TypeTel_4Column)
        End Function
        Public Sub SetTypeTel_4Null()
            Me(Me.tableCONTACT.TypeTel_4Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTypeAdresseNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TypeAdresseColumn)
        End Function
        Public Sub SetTypeAdresseNull()
            Me(Me.tableCONTACT.TypeAdresseColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTypeMailNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.TypeMailColumn)
        End Function
        Public Sub SetTypeMailNull()
            Me(Me.tableCONTACT.TypeMailColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsMail_1Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Mail_1Column)
        End Function
        Public Sub SetMail_1Null()
            Me(Me.tableCONTACT.Mail_1Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsMail_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Mail_2Column)
        End Function
        Public Sub SetMail_2Null()
            Me(Me.tableCONTACT.Mail_2Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsMail_3Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Mail_3Column)
        End Function
        Public Sub SetMail_3Null()
            Me(Me.tableCONTACT.Mail_3Column) = Global.System.Convert.DBNull
        End Sub
        Public Function IsRue_BureauNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Rue_BureauColumn)
        End Function
        Public Sub SetRue_BureauNull()
            Me(Me.tableCONTACT.Rue_BureauColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsRue_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Rue_DomicileColumn)
        End Function
        Public Sub SetRue_DomicileNull()
            Me(Me.tableCONTACT.Rue_DomicileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsRue_AutreNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Rue_AutreColumn)
        End Function
        Public Sub SetRue_AutreNull()
            Me(Me.tableCONTACT.Rue_AutreColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsCP_BureauNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CP_BureauColumn)
        End Function
        Public Sub SetCP_BureauNull()
            Me(Me.tableCONTACT.CP_BureauColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsCP_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CP_DomicileColumn)
        End Function
        Public Sub SetCP_DomicileNull()
            Me(Me.tableCONTACT.CP_DomicileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsCP_AutreNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CP_AutreColumn)
        End Function
        Public Sub SetCP_AutreNull()
            Me(Me.tableCONTACT.CP_AutreColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsVille_BureauNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Ville_BureauColumn)
        End Function
        Public Sub SetVille_BureauNull()
            Me(Me.tableCONTACT.Ville_BureauColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsVille_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Ville_DomicileColumn)
        End Function
        Public Sub SetVille_DomicileNull()
            Me(Me.tableCONTACT.Ville_DomicileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsVille_AutreNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Ville_AutreColumn)
        End Function
        Public Sub SetVille_AutreNull()
            Me(Me.tableCONTACT.Ville_AutreColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsType_AdressePostaleNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Type_AdressePostaleColumn)
        End Function
        Public Sub SetType_AdressePostaleNull()
            Me(Me.tableCONTACT.Type_AdressePostaleColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsDept_BureauNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Dept_BureauColumn)
        End Function
        Public Sub SetDept_BureauNull()
            Me(Me.tableCONTACT.Dept_BureauColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsDept_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Dept_DomicileColumn)
        End Function
        Public Sub SetDept_DomicileNull()
            Me(Me.tableCONTACT.Dept_DomicileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsDept_AutreNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Dept_AutreColumn)
        End Function
        Public Sub SetDept_AutreNull()
            Me(Me.tableCONTACT.Dept_AutreColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsArchiveNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ArchiveColumn)
        End Function
        Public Sub SetArchiveNull()
            Me(Me.tableCONTACT.ArchiveColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsDateModifNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.DateModifColumn)
        End Function
        Public Sub SetDateModifNull()
            Me(Me.tableCONTACT.DateModifColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsOutlookIdNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.OutlookIdColumn)
        End Function
        Public Sub SetOutlookIdNull()
            Me(Me.tableCONTACT.OutlookIdColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsModificationOutlookNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ModificationOutlookColumn)
        End Function
        Public Sub SetModificationOutlookNull()
            Me(Me.tableCONTACT.ModificationOutlookColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsCategoriesNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CategoriesColumn)
        End Function
        Public Sub SetCategoriesNull()
            Me(Me.tableCONTACT.CategoriesColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsNomDossierContactNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.NomDossierContactColumn)
        End Function
        Public Sub SetNomDossierContactNull()
            Me(Me.tableCONTACT.NomDossierContactColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsContactPriveNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ContactPriveColumn)
        End Function
        Public Sub SetContactPriveNull()
            Me(Me.tableCONTACT.ContactPriveColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsLoginCreateurNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.LoginCreateurColumn)
        End Function
        Public Sub SetLoginCreateurNull()
            Me(Me.tableCONTACT.LoginCreateurColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateModifInfosContactspourSynchro() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.DateModifInfosContactspourSynchroColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateModifInfosContactspourSynchro'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.DateModifInfosContactspourSynchroColumn) = value
            End Set
        End Property
        Public Function IsDateModifInfosContactspourSynchroNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.DateModifInfosContactspourSynchroColumn)
        End Function
        Public Sub SetDateModifInfosContactspourSynchroNull()
            Me(Me.tableCONTACT.DateModifInfosContactspourSynchroColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property BlnImageModifeepourSynchro() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.BlnImageModifeepourSynchroColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''BlnImageModifeepourSynchro'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT.BlnImageModifeepourSynchroColumn) = value
            End Set
        End Property
        Public Function IsBlnImageModifeepourSynchroNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.BlnImageModifeepourSynchroColumn)
        End Function
        Public Sub SetBlnImageModifeepourSynchroNull()
            Me(Me.tableCONTACT.BlnImageModifeepourSynchroColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class CONTACTRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As CONTACTRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As CONTACTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As CONTACTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    Public Delegate Sub CONTACTRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACTRowChangeEvent)
    Partial Public Class CONTACT_INTERLOCUTEURDataTable
        Public Event CONTACT_INTERLOCUTEURRowChanged As CONTACT_INTERLOCUTEURRowChangeEventHandler
        Public Event CONTACT_INTERLOCUTEURRowDeleting As CONTACT_INTERLOCUTEURRowChangeEventHandler
        Public Event CONTACT_INTERLOCUTEURRowDeleted As CONTACT_INTERLOCUTEURRowChangeEventHandler
        Public Overloads Sub AddCONTACT_INTERLOCUTEURRow(ByVal row As CONTACT_INTERLOCUTEURRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByIdInterlocuteur(ByVal IdInterlocuteur As Integer) As CONTACT_INTERLOCUTEURRow
            Return CType(Me.Rows.Find(New Object() {IdInterlocuteur}),CONTACT_INTERLOCUTEURRow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACT_INTERLOCUTEURDataTable = CType(MyBase.Clone,CONTACT_INTERLOCUTEURDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACT_INTERLOCUTEURDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnIdInterlocuteur = MyBase.Columns("IdInterlocuteur")
            Me.columnLibelle = MyBase.Columns("Libelle")
            Me.columnCommentaire = MyBase.Columns("Commentaire")
            Me.columnTelephone = MyBase.Columns("Telephone")
            Me.columnMail = MyBase.Columns("Mail")
            Me.columnIdContact = MyBase.Columns("IdContact")
            Me.columnTelMobile = MyBase.Columns("TelMobile")
            Me.columnIdFonction = MyBase.Columns("IdFonction")
            Me.columnTitre_Interlocuteur = MyBase.Columns("Titre_Interlocuteur")
        End Sub
        Private Sub InitClass()
            Me.columnIdInterlocuteur = New Global.System.Data.DataColumn("IdInterlocuteur", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdInterlocuteur)
            Me.columnLibelle = New Global.System.Data.DataColumn("Libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelle)
            Me.columnCommentaire = New Global.System.Data.DataColumn("Commentaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommentaire)
            Me.columnTelephone = New Global.System.Data.DataColumn("Telephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelephone)
            Me.columnMail = New Global.System.Data.DataColumn("Mail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMail)
            Me.columnIdContact = New Global.System.Data.DataColumn("IdContact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdContact)
            Me.columnTelMobile = New Global.System.Data.DataColumn("TelMobile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelMobile)
            Me.columnIdFonction = New Global.System.Data.DataColumn("IdFonction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdFonction)
            Me.columnTitre_Interlocuteur = New Global.System.Data.DataColumn("Titre_Interlocuteur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitre_Interlocuteur)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdInterlocuteur}, true))
            Me.columnIdInterlocuteur.AutoIncrement = true
            Me.columnIdInterlocuteur.AutoIncrementSeed = -1
            Me.columnIdInterlocuteur.AutoIncrementStep = -1
            Me.columnIdInterlocuteur.ReadOnly = true
            Me.columnIdInterlocuteur.AllowDBNull = false
            Me.columnIdInterlocuteur.Unique = true
            Me.columnIdContact.AllowDBNull = false
        End Sub
        Public Function NewCONTACT_INTERLOCUTEURRow() As CONTACT_INTERLOCUTEURRow
            Return CType(Me.NewRow,CONTACT_INTERLOCUTEURRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACT_INTERLOCUTEURRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACT_INTERLOCUTEURRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CONTACT_INTERLOCUTEURRowChanged(Me, New CONTACT_INTERLOCUTEURRowChangeEvent(CType(e.Row,CONTACT_INTERLOCUTEURRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CONTACT_INTERLOCUTEURRowChanging(Me, New CONTACT_INTERLOCUTEURRowChangeEvent(CType(e.Row,CONTACT_INTERLOCUTEURRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CONTACT_INTERLOCUTEURRowDeleted(Me, New CONTACT_INTERLOCUTEURRowChangeEvent(CType(e.Row,CONTACT_INTERLOCUTEURRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CONTACT_INTERLOCUTEURRowDeleting(Me, New CONTACT_INTERLOCUTEURRowChangeEvent(CType(e.Row,CONTACT_INTERLOCUTEURRow), e.Action))
        End Sub
        Public Sub RemoveCONTACT_INTERLOCUTEURRow(ByVal row As CONTACT_INTERLOCUTEURRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    Partial Public Class CONTACT_INTERLOCUTEURRow
        Inherits Global.System.Data.DataRow
        Private tableCONTACT_INTERLOCUTEUR As CONTACT_INTERLOCUTEURDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_INTERLOCUTEUR = CType(Me.Table,CONTACT_INTERLOCUTEURDataTable)
        End Sub
        Public Property IdInterlocuteur() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.IdInterlocuteurColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.IdInterlocuteurColumn) = value
            End Set
        End Property
        Public Property Libelle() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Libelle'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn) = value
            End Set
        End Property
        Public Function IsLibelleNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn)
        End Function
        Public Sub SetLibelleNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Commentaire() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Commentaire'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn) = value
            End Set
        End Property
        Public Function IsCommentaireNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn)
        End Function
        Public Sub SetCommentaireNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Telephone() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Telephone'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn) = value
            End Set
        End Property
        Public Function IsTelephoneNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn)
        End Function
        Public Sub SetTelephoneNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Mail() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.MailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Mail'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.MailColumn) = value
            End Set
        End Property
        Public Function IsMailNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.MailColumn)
        End Function
        Public Sub SetMailNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.MailColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn) = value
            End Set
        End Property
        Public Property TelMobile() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TelMobile'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn) = value
            End Set
        End Property
        Public Function IsTelMobileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn)
        End Function
        Public Sub SetTelMobileNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdFonction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.IdFonctionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdFonction'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.IdFonctionColumn) = value
            End Set
        End Property
        Public Function IsIdFonctionNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.IdFonctionColumn)
        End Function
        Public Sub SetIdFonctionNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.IdFonctionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Titre_Interlocuteur() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.Titre_InterlocuteurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Titre_Interlocuteur'' dans la table ''CONTACT_INTERLOCUTEUR'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.Titre_InterlocuteurColumn) = value
            End Set
        End Property
        Public Function IsTitre_InterlocuteurNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.Titre_InterlocuteurColumn)
        End Function
        Public Sub SetTitre_InterlocuteurNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.Titre_InterlocuteurColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class CONTACT_INTERLOCUTEURRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As CONTACT_INTERLOCUTEURRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As CONTACT_INTERLOCUTEURRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As CONTACT_INTERLOCUTEURRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    Public Delegate Sub CONTACT_INTERLOCUTEURRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACT_INTERLOCUTEURRowChangeEvent)
    Partial Public Class CONTACT_RECENTDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACT_RECENTRow)
        Private columnId As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        Private columnIdContact As Global.System.Data.DataColumn
        Private columnDateAcces As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT_RECENT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        Public ReadOnly Property LoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin
            End Get
        End Property
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property
        Public ReadOnly Property DateAccesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateAcces
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACT_RECENTRow
            Get
                Return CType(Me.Rows(index),CONTACT_RECENTRow)
            End Get
        End Property
        Public Event CONTACT_RECENTRowChanging As CONTACT_RECENTRowChangeEventHandler
        Public Event CONTACT_RECENTRowChanged As CONTACT_RECENTRowChangeEventHandler
        Public Event CONTACT_RECENTRowDeleting As CONTACT_RECENTRowChangeEventHandler
        Public Event CONTACT_RECENTRowDeleted As CONTACT_RECENTRowChangeEventHandler
        Public Overloads Sub AddCONTACT_RECENTRow(ByVal row As CONTACT_RECENTRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindById(ByVal Id As Integer) As CONTACT_RECENTRow
            Return CType(Me.Rows.Find(New Object() {Id}),CONTACT_RECENTRow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACT_RECENTDataTable = CType(MyBase.Clone,CONTACT_RECENTDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACT_RECENTDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnIdContact = MyBase.Columns("IdContact")
            Me.columnDateAcces = MyBase.Columns("DateAcces")
        End Sub
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnIdContact = New Global.System.Data.DataColumn("IdContact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdContact)
            Me.columnDateAcces = New Global.System.Data.DataColumn("DateAcces", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAcces)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            Me.columnLogin.AllowDBNull = false
            Me.columnIdContact.AllowDBNull = false
        End Sub
        Public Function NewCONTACT_RECENTRow() As CONTACT_RECENTRow
            Return CType(Me.NewRow,CONTACT_RECENTRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACT_RECENTRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACT_RECENTRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CONTACT_RECENTRowChanged(Me, New CONTACT_RECENTRowChangeEvent(CType(e.Row,CONTACT_RECENTRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CONTACT_RECENTRowChanging(Me, New CONTACT_RECENTRowChangeEvent(CType(e.Row,CONTACT_RECENTRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CONTACT_RECENTRowDeleted(Me, New CONTACT_RECENTRowChangeEvent(CType(e.Row,CONTACT_RECENTRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CONTACT_RECENTRowDeleting(Me, New CONTACT_RECENTRowChangeEvent(CType(e.Row,CONTACT_RECENTRow), e.Action))
        End Sub
        Public Sub RemoveCONTACT_RECENTRow(ByVal row As CONTACT_RECENTRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    Partial Public Class CONTACT_RECENTRow
        Inherits Global.System.Data.DataRow
        Private tableCONTACT_RECENT As CONTACT_RECENTDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_RECENT = CType(Me.Table,CONTACT_RECENTDataTable)
        End Sub
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_RECENT.IdColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_RECENT.IdColumn) = value
            End Set
        End Property
        Public Property Login() As String
            Get
                Return CType(Me(Me.tableCONTACT_RECENT.LoginColumn),String)
            End Get
            Set
                Me(Me.tableCONTACT_RECENT.LoginColumn) = value
            End Set
        End Property
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_RECENT.IdContactColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_RECENT.IdContactColumn) = value
            End Set
        End Property
        Public Property DateAcces() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_RECENT.DateAccesColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateAcces'' dans la table ''CONTACT_RECENT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_RECENT.DateAccesColumn) = value
            End Set
        End Property
        Public Function IsDateAccesNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_RECENT.DateAccesColumn)
        End Function
        Public Sub SetDateAccesNull()
            Me(Me.tableCONTACT_RECENT.DateAccesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class CONTACT_RECENTRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As CONTACT_RECENTRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As CONTACT_RECENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As CONTACT_RECENTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    Public Delegate Sub CONTACT_RECENTRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACT_RECENTRowChangeEvent)
End Class
