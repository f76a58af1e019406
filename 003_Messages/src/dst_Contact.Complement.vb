' The rest of the typed DataSet dst_Contact (the code the DataSet designer generates from its schema), as far as the
' files use it: the tables, rows and change events that the other pieces of dst_Contact do not hold.
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dst_Contact")>  _
Partial Public Class dst_Contact
    ''' <summary>
    ''' Defines a typed DataSet with three tables, CONTACT, CONTACT_INTERLOCUTEUR and
    ''' CONTACT_RECENT, each with a typed table class and a typed row class whose properties read
    ''' and write columns through casts. A new instance runs InitClass, which builds each table and
    ''' adds it to Tables. A clone copies the schema through the base class and then runs InitVars,
    ''' which looks up the same tables and columns by name and re-caches them in the typed fields.
    ''' Each row caches its typed table when it is built and reaches its columns through that
    ''' table's column properties, so those column fields must be set before a row property is used.
    ''' The two Id-keyed tables give new rows negative auto-incremented keys and keep those keys
    ''' unique.
    ''' </summary>
    Private tableCONTACT As CONTACTDataTable
    ''' <summary>
    ''' Cached typed reference to the CONTACT_INTERLOCUTEUR table, set by InitClass in a new
    ''' instance or by InitVars in a clone; it stays Nothing if a cloned set has no table by that
    ''' name.
    ''' </summary>
    Private tableCONTACT_INTERLOCUTEUR As CONTACT_INTERLOCUTEURDataTable
    ''' <summary>
    ''' Cached typed reference to CONTACT_RECENT, filled the same way as the other two table fields,
    ''' so it must be refreshed whenever the Tables collection is replaced by a copy.
    ''' </summary>
    Private tableCONTACT_RECENT As CONTACT_RECENTDataTable
    ''' <summary>
    ''' Builds the empty set with its three tables, bracketing the setup in BeginInit and EndInit so
    ''' the DataSet handles the table additions as one initialization.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    ''' <summary>
    ''' The base Clone copies the structure (tables, columns, constraints) without the rows, but the
    ''' copy's private typed fields are not yet bound to its own tables, so InitVars must run before
    ''' the clone is handed out or its typed accessors would be Nothing.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dst_Contact = CType(MyBase.Clone,dst_Contact)
        cln.InitVars()
        Return cln
    End Function
    ''' <summary>
    ''' Rebinds each typed table field by name, then asks each table to rebind its column fields in
    ''' turn. If a name is absent, Tables returns Nothing and that table is skipped. If a table of
    ''' that name is not of the typed class, the CType throws InvalidCastException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableCONTACT = CType(MyBase.Tables("CONTACT"),CONTACTDataTable)
        ' The Nothing check keeps a missing CONTACT table from causing a NullReferenceException
        ' when its InitVars is called.
        If (Not (Me.tableCONTACT) Is Nothing) Then
            Me.tableCONTACT.InitVars()
        End If
        ' Same lookup as for CONTACT: a table named CONTACT_INTERLOCUTEUR must exist and be of the
        ' typed class for the field to be set.
        Me.tableCONTACT_INTERLOCUTEUR = CType(MyBase.Tables("CONTACT_INTERLOCUTEUR"),CONTACT_INTERLOCUTEURDataTable)
        If (Not (Me.tableCONTACT_INTERLOCUTEUR) Is Nothing) Then
            Me.tableCONTACT_INTERLOCUTEUR.InitVars()
        End If
        Me.tableCONTACT_RECENT = CType(MyBase.Tables("CONTACT_RECENT"),CONTACT_RECENTDataTable)
        If (Not (Me.tableCONTACT_RECENT) Is Nothing) Then
            Me.tableCONTACT_RECENT.InitVars()
        End If
    End Sub
    ''' <summary>
    ''' Creates the three tables in the order CONTACT, CONTACT_INTERLOCUTEUR, CONTACT_RECENT and
    ''' adds them to Tables, so the cached fields and the collection refer to the same objects from
    ''' the start.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dst_Contact"
        Me.Prefix = ""
        ' With constraints enforced, adding or changing a row that repeats a unique key value
        ' throws ConstraintException immediately, not at a later save.
        Me.EnforceConstraints = true
        Me.tableCONTACT = New CONTACTDataTable()
        MyBase.Tables.Add(Me.tableCONTACT)
        Me.tableCONTACT_INTERLOCUTEUR = New CONTACT_INTERLOCUTEURDataTable()
        MyBase.Tables.Add(Me.tableCONTACT_INTERLOCUTEUR)
        Me.tableCONTACT_RECENT = New CONTACT_RECENTDataTable()
        MyBase.Tables.Add(Me.tableCONTACT_RECENT)
    End Sub
    Partial Public Class CONTACTDataTable
        ''' <summary>
        ''' Sets TableName before InitClass so the table already carries the name that the DataSet's
        ''' InitVars looks it up by after a clone.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Each Column property below returns a field that InitClass or InitVars fills. Before
        ''' that, or after a lookup that finds no such column, it returns Nothing, and any row
        ''' property using it fails.
        ''' </summary>
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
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
        Public ReadOnly Property Affiche_CommeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAffiche_Comme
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
        ''' <summary>
        ''' Exposes the column the typed row reaches by this name. Like the other column properties,
        ''' it gives direct access to the underlying DataColumn so callers can also use it in Select
        ''' filters or in IsNull checks.
        ''' </summary>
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
        ''' <summary>
        ''' Backs the IsArchiveNull check on CONTACTRow, which reads through this property.
        ''' </summary>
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
        ''' <summary>
        ''' Browsable(false) hides Count from designers and property grids. The value is simply
        ''' Rows.Count, so it includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the row at the given position to the typed row. An index outside 0 to Count - 1
        ''' makes Rows(index) throw before the cast happens.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACTRow
            Get
                Return CType(Me.Rows(index),CONTACTRow)
            End Get
        End Property
        ''' <summary>
        ''' The four row events share CONTACTRowChangeEventHandler, so handlers receive a
        ''' CONTACTRowChangeEvent rather than the untyped DataRowChangeEventArgs.
        ''' </summary>
        Public Event CONTACTRowChanging As CONTACTRowChangeEventHandler
        Public Event CONTACTRowChanged As CONTACTRowChangeEventHandler
        Public Event CONTACTRowDeleting As CONTACTRowChangeEventHandler
        Public Event CONTACTRowDeleted As CONTACTRowChangeEventHandler
        ''' <summary>
        ''' Same pattern as the DataSet's Clone: the base copy gets its own columns, and InitVars
        ''' points the cached column fields at them instead of at this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACTDataTable = CType(MyBase.Clone,CONTACTDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' The base DataTable calls this when it needs a fresh instance, for example while cloning,
        ''' so the copy is a CONTACTDataTable and not a plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACTDataTable()
        End Function
        ''' <summary>
        ''' Rebinds every column field by looking up its name in Columns. A name the table lacks
        ''' yields Nothing for that field without an error, so the failure only shows when an
        ''' accessor that depends on it is used.
        ''' </summary>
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
            ' Lookups by name depend on an exact spelling, so renaming a column in the schema
            ' without changing the string here leaves the field Nothing.
            Me.columnDateModifInfosContactspourSynchro = MyBase.Columns("DateModifInfosContactspourSynchro")
            Me.columnBlnImageModifeepourSynchro = MyBase.Columns("BlnImageModifeepourSynchro")
        End Sub
    End Class
    Partial Public Class CONTACTRow
        ''' <summary>
        ''' Rows are only built through a DataRowBuilder handed out by the table, so Me.Table is
        ''' already the owning CONTACTDataTable and the cast cannot see a different table type.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caching the typed table once lets every property below reach its column without
            ' casting Me.Table again on each access.
            Me.tableCONTACT = CType(Me.Table,CONTACTDataTable)
        End Sub
        ''' <summary>
        ''' IdContact has no DBNull guard: if the cell holds DBNull, the CType throws
        ''' InvalidCastException directly, unlike the string properties that wrap it in
        ''' StrongTypingException.
        ''' </summary>
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT.IdContactColumn),Integer)
            End Get
            Set
                ' Assigning through the DataRow indexer applies the column's type, null and unique
                ' rules, so a bad value throws here rather than when the row is saved.
                Me(Me.tableCONTACT.IdContactColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' A DBNull cell cannot be cast to String, so the getter catches the InvalidCastException
        ''' and rethrows it as StrongTypingException with the original as inner exception. Callers
        ''' should test IsNomNull first when the column may be empty.
        ''' </summary>
        Public Property Nom() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT.NomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Nom'' dans la table ''CONTACT'' est DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning Nothing stores a null reference, which the row treats like DBNull, so
                ' IsNomNull then returns True and the getter throws.
                Me(Me.tableCONTACT.NomColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Checks the cell through the column object, so it returns True for a stored DBNull and is
        ''' the safe test before reading Nom.
        ''' </summary>
        Public Function IsNomNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.NomColumn)
        End Function
        ''' <summary>
        ''' Same DBNull handling as Nom: an empty Prenom makes the getter throw
        ''' StrongTypingException, so read it only after IsPrenomNull returns False.
        ''' </summary>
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
        ''' <summary>
        ''' Follows the same pattern as Nom and Prenom: the getter turns a DBNull read into
        ''' StrongTypingException, and IsAffiche_CommeNull is the guard to check first.
        ''' </summary>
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
        ''' <summary>
        ''' The three mail checks only test for DBNull. An empty string stored in a mail column
        ''' counts as not null here.
        ''' </summary>
        Public Function IsMail_1Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Mail_1Column)
        End Function
        Public Function IsMail_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Mail_2Column)
        End Function
        Public Function IsMail_3Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Mail_3Column)
        End Function
        ''' <summary>
        ''' Reports whether the Archive cell holds DBNull, via the ArchiveColumn field, which must
        ''' already be bound.
        ''' </summary>
        Public Function IsArchiveNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ArchiveColumn)
        End Function
    End Class
    ''' <summary>
    ''' Event argument type that the CONTACT table's four row events pass to
    ''' CONTACTRowChangeEventHandler.
    ''' </summary>
    Public Class CONTACTRowChangeEvent
        Inherits Global.System.EventArgs
        Public Sub New(ByVal row As CONTACTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
        End Sub
    End Class
    Public Delegate Sub CONTACTRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACTRowChangeEvent)
    Partial Public Class CONTACT_INTERLOCUTEURDataTable
        ''' <summary>
        ''' Clones the table's structure and then rebinds the cached column fields, so that
        ''' LibelleColumn, MailColumn and the others refer to the copy's own columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACT_INTERLOCUTEURDataTable = CType(MyBase.Clone,CONTACT_INTERLOCUTEURDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' Gives the base class a typed instance whenever it must create a table of this kind,
        ''' keeping clones typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACT_INTERLOCUTEURDataTable()
        End Function
        ''' <summary>
        ''' Rebinds the nine column fields by name after a clone. A column missing from the copy
        ''' leaves its field Nothing, and row properties that use it then fail.
        ''' </summary>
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
        ''' <summary>
        ''' Creates the nine columns in a fixed order, which is also their ordinal order in Columns,
        ''' then sets the key rules on IdInterlocuteur and requires IdContact.
        ''' </summary>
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
            ' The final True makes this unique constraint the table's primary key, so Rows.Find
            ' can search on IdInterlocuteur.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdInterlocuteur}, true))
            Me.columnIdInterlocuteur.AutoIncrement = true
            ' A seed and step of -1 give new rows keys -1, -2, -3 and so on. These negative values
            ' cannot collide with positive keys loaded from a store, which can then replace them
            ' when the rows are saved.
            Me.columnIdInterlocuteur.AutoIncrementSeed = -1
            Me.columnIdInterlocuteur.AutoIncrementStep = -1
            ' Being ReadOnly, the key can be set when the row is first added but not changed after
            ' that, so code must never assign IdInterlocuteur on an attached row.
            Me.columnIdInterlocuteur.ReadOnly = true
            Me.columnIdInterlocuteur.AllowDBNull = false
            Me.columnIdInterlocuteur.Unique = true
            ' Every row must carry an IdContact before it is added. Adding a row left at DBNull
            ' throws NoNullAllowedException.
            Me.columnIdContact.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Makes NewRow and loading return CONTACT_INTERLOCUTEURRow objects, so casts to the typed
        ''' row succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACT_INTERLOCUTEURRow(builder)
        End Function
        ''' <summary>
        ''' Tells the base table which row class to build and expect, matching NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACT_INTERLOCUTEURRow)
        End Function
    End Class
    Partial Public Class CONTACT_INTERLOCUTEURRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Cached owning table, set once in the constructor and used by every property to find its
        ''' column.
        ''' </summary>
        Private tableCONTACT_INTERLOCUTEUR As CONTACT_INTERLOCUTEURDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_INTERLOCUTEUR = CType(Me.Table,CONTACT_INTERLOCUTEURDataTable)
        End Sub
        ''' <summary>
        ''' DBNull in Libelle makes the cast fail, and the getter rethrows as StrongTypingException.
        ''' IsLibelleNull is the guard.
        ''' </summary>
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
        ''' <summary>
        ''' Same pattern as Libelle: a null Mail cell throws StrongTypingException on read, while
        ''' assigning a string stores it without further checks in this code.
        ''' </summary>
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
        ''' <summary>
        ''' IdContact has AllowDBNull false, so on an added row the unguarded cast normally
        ''' succeeds. On a detached new row that was never set, it still holds DBNull and the getter
        ''' throws InvalidCastException.
        ''' </summary>
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn) = value
            End Set
        End Property
    End Class
    Public Class CONTACT_INTERLOCUTEURRowChangeEvent
        Inherits Global.System.EventArgs
    End Class
    ''' <summary>
    ''' Handler signature for row events of CONTACT_INTERLOCUTEUR, taking that table's event
    ''' argument type.
    ''' </summary>
    Public Delegate Sub CONTACT_INTERLOCUTEURRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACT_INTERLOCUTEURRowChangeEvent)
    Partial Public Class CONTACT_RECENTDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACT_RECENTRow)
        ''' <summary>
        ''' Column fields, each set by InitClass in a new table or by InitVars in a clone.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        Private columnIdContact As Global.System.Data.DataColumn
        Private columnDateAcces As Global.System.Data.DataColumn
        ''' <summary>
        ''' Sets the name first so the DataSet's InitVars can find this table as CONTACT_RECENT
        ''' after a clone.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT_RECENT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Returns the cached IdContact column. CONTACT_RECENTRow.IdContact reads and writes
        ''' through it, so it must not be Nothing.
        ''' </summary>
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property
        ''' <summary>
        ''' Hidden from designers. It counts every entry in Rows, including rows marked Deleted but
        ''' not yet accepted.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Positional typed access. An out-of-range index throws from Rows(index) before the cast.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACT_RECENTRow
            Get
                Return CType(Me.Rows(index),CONTACT_RECENTRow)
            End Get
        End Property
        ''' <summary>
        ''' Searches the primary key set by InitClass (the unique constraint on Id). For example,
        ''' after three rows are added with keys -1, -2 and -3, FindById(-2) returns the second row.
        ''' A key with no match returns Nothing, so callers must check the result.
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As CONTACT_RECENTRow
            Return CType(Me.Rows.Find(New Object() {Id}),CONTACT_RECENTRow)
        End Function
        ''' <summary>
        ''' Clones the structure and then points the four column fields at the copy's columns,
        ''' without which the clone's accessors would use this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACT_RECENTDataTable = CType(MyBase.Clone,CONTACT_RECENTDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' Lets the base class create a CONTACT_RECENTDataTable when it copies this table, keeping
        ''' the copy typed.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACT_RECENTDataTable()
        End Function
        ''' <summary>
        ''' Rebinds the four column fields by name. A name missing from the table leaves its field
        ''' Nothing without raising an error here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnIdContact = MyBase.Columns("IdContact")
            Me.columnDateAcces = MyBase.Columns("DateAcces")
        End Sub
        ''' <summary>
        ''' Adds the four columns in order, Id, Login, IdContact and DateAcces, which fixes their
        ''' ordinals, then sets up the key on Id and the required columns.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnIdContact = New Global.System.Data.DataColumn("IdContact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdContact)
            Me.columnDateAcces = New Global.System.Data.DataColumn("DateAcces", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAcces)
            ' True marks this unique constraint as the primary key, which is what lets FindById
            ' use Rows.Find.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            ' Seed -1 and step -1 number new rows -1, -2, -3 and so on, keeping local keys apart
            ' from positive keys that come from a store.
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            ' ReadOnly stops Id from being changed once the row is attached, so the key FindById
            ' relies on stays fixed.
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' Login and IdContact are both required. A row missing either one is rejected with
            ' NoNullAllowedException when it is added to the table.
            Me.columnLogin.AllowDBNull = false
            Me.columnIdContact.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Makes NewRow return CONTACT_RECENTRow objects, which the typed indexer, FindById and the
        ''' typed enumeration all cast to.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACT_RECENTRow(builder)
        End Function
        ''' <summary>
        ''' Reports the row class to the base table, matching NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACT_RECENTRow)
        End Function
    End Class
    Partial Public Class CONTACT_RECENTRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Owning typed table, cached once when the row is built and used by IdContact to find its
        ''' column.
        ''' </summary>
        Private tableCONTACT_RECENT As CONTACT_RECENTDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_RECENT = CType(Me.Table,CONTACT_RECENTDataTable)
        End Sub
        ''' <summary>
        ''' Required column with no DBNull guard. On a detached row that was never given a value,
        ''' the getter throws InvalidCastException, and assigning stores the value through the
        ''' column's rules.
        ''' </summary>
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_RECENT.IdContactColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_RECENT.IdContactColumn) = value
            End Set
        End Property
    End Class
End Class
