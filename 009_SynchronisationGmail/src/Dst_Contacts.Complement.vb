' Rest of the typed DataSet Dst_Contacts: the members that its pieces (Dst_Contacts*.Designer.vb)
' do not hold, in the shape of the pieces (tables CONTACT, CONTACT_INTERLOCUTEUR, CONTACT_CATEGORIES
' and the relation FK_CONTACT_INTERLOCUTEUR_CONTACT).
Option Strict Off
Option Explicit On

Partial Public Class Dst_Contacts
    Inherits Global.System.Data.DataSet
    ''' <summary>
    ''' Holds the typed CONTACT table. InitClass sets it when the DataSet is built, and InitVars
    ''' sets it again on a clone. The CONTACT property returns it as it stands, so it is Nothing if
    ''' InitVars found no table of that name.
    ''' </summary>
    Private tableCONTACT As CONTACTDataTable
    ''' <summary>
    ''' Holds the typed CONTACT_INTERLOCUTEUR table. It is the child side of
    ''' relationFK_CONTACT_INTERLOCUTEUR_CONTACT, so it must exist before that relation is built in
    ''' InitClass.
    ''' </summary>
    Private tableCONTACT_INTERLOCUTEUR As CONTACT_INTERLOCUTEURDataTable
    ''' <summary>
    ''' Holds the typed CONTACT_CATEGORIES table. No relation in this class links it to the other
    ''' two tables, so its rows stand alone.
    ''' </summary>
    Private tableCONTACT_CATEGORIES As CONTACT_CATEGORIESDataTable
    ''' <summary>
    ''' Links CONTACT.IdContact (parent) to CONTACT_INTERLOCUTEUR.IdContact (child). InitClass
    ''' builds it with createConstraints set to False, so it only supports navigation between
    ''' related rows. It adds no unique or foreign-key constraint of its own.
    ''' </summary>
    Private relationFK_CONTACT_INTERLOCUTEUR_CONTACT As Global.System.Data.DataRelation
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    ''' <summary>
    ''' Returns the field set by InitClass or InitVars, not a lookup in Tables. If the field is
    ''' reassigned without InitVars, this property and Tables("CONTACT") can point at different
    ''' objects.
    ''' </summary>
    Public ReadOnly Property CONTACT() As CONTACTDataTable
        Get
            Return Me.tableCONTACT
        End Get
    End Property
    ''' <summary>
    ''' Like CONTACT, returns the cached typed table rather than searching Tables by name on each
    ''' call.
    ''' </summary>
    Public ReadOnly Property CONTACT_INTERLOCUTEUR() As CONTACT_INTERLOCUTEURDataTable
        Get
            Return Me.tableCONTACT_INTERLOCUTEUR
        End Get
    End Property
    ''' <summary>
    ''' Returns the cached CONTACT_CATEGORIES table, the same object that InitClass added to Tables.
    ''' </summary>
    Public ReadOnly Property CONTACT_CATEGORIES() As CONTACT_CATEGORIESDataTable
        Get
            Return Me.tableCONTACT_CATEGORIES
        End Get
    End Property
    ''' <summary>
    ''' MyBase.Clone copies the structure (tables, columns, relations) without the rows. The cast
    ''' works because the copy has the same runtime type as Me. InitVars then points the typed
    ''' fields at the clone's own tables and relation. Without that step, the fields and the clone's
    ''' Tables collection could refer to different tables.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Dst_Contacts = CType(MyBase.Clone(), Dst_Contacts)
        cln.InitVars()
        Return cln
    End Function
    ''' <summary>
    ''' Finds each table and the relation by name in the current collections, so it must run after
    ''' those collections are filled, as Clone does. A missing name gives a Nothing field. The
    ''' guards then skip that table's own InitVars, which refreshes its column references.
    ''' </summary>
    Friend Sub InitVars()
        ' CType on the result of Tables("CONTACT") passes Nothing through, so the next line's
        ' guard is what prevents the call on a missing table.
        Me.tableCONTACT = CType(MyBase.Tables("CONTACT"), CONTACTDataTable)
        If (Not (Me.tableCONTACT) Is Nothing) Then Me.tableCONTACT.InitVars()
        Me.tableCONTACT_INTERLOCUTEUR = CType(MyBase.Tables("CONTACT_INTERLOCUTEUR"), CONTACT_INTERLOCUTEURDataTable)
        If (Not (Me.tableCONTACT_INTERLOCUTEUR) Is Nothing) Then Me.tableCONTACT_INTERLOCUTEUR.InitVars()
        Me.tableCONTACT_CATEGORIES = CType(MyBase.Tables("CONTACT_CATEGORIES"), CONTACT_CATEGORIESDataTable)
        If (Not (Me.tableCONTACT_CATEGORIES) Is Nothing) Then Me.tableCONTACT_CATEGORIES.InitVars()
        ' Relations looked up by a name that is not present return Nothing, so this field is
        ' Nothing when the clone holds no relation of that name.
        Me.relationFK_CONTACT_INTERLOCUTEUR_CONTACT = Me.Relations("FK_CONTACT_INTERLOCUTEUR_CONTACT")
    End Sub
    ''' <summary>
    ''' The order matters here. The three tables are created and added first, because the relation
    ''' built at the end takes their IdContact columns as its parent and child columns.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "Dst_Contacts"
        Me.Namespace = "http://tempuri.org/Dst_Contacts.xsd"
        ' With EnforceConstraints True, a row that breaks a table's constraints raises an
        ' exception when it is added or changed, instead of being accepted silently.
        Me.EnforceConstraints = True
        ' IncludeSchema makes a serialized Dst_Contacts carry its schema with the data, so the
        ' receiver can rebuild the tables and columns from the payload.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableCONTACT = New CONTACTDataTable()
        MyBase.Tables.Add(Me.tableCONTACT)
        Me.tableCONTACT_INTERLOCUTEUR = New CONTACT_INTERLOCUTEURDataTable()
        MyBase.Tables.Add(Me.tableCONTACT_INTERLOCUTEUR)
        Me.tableCONTACT_CATEGORIES = New CONTACT_CATEGORIESDataTable()
        MyBase.Tables.Add(Me.tableCONTACT_CATEGORIES)
        ' The last argument, False, is createConstraints. No unique constraint is added on
        ' CONTACT.IdContact and no foreign key on CONTACT_INTERLOCUTEUR.IdContact. An interlocutor
        ' row with IdContact 7 is accepted even if no contact has 7, and deleting a contact does
        ' not remove or block its interlocutors.
        Me.relationFK_CONTACT_INTERLOCUTEUR_CONTACT = New Global.System.Data.DataRelation("FK_CONTACT_INTERLOCUTEUR_CONTACT", New Global.System.Data.DataColumn() {Me.tableCONTACT.IdContactColumn}, New Global.System.Data.DataColumn() {Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn}, False)
        ' Added only after both tables are in Tables, because a relation's columns must belong to
        ' tables of this DataSet.
        Me.Relations.Add(Me.relationFK_CONTACT_INTERLOCUTEUR_CONTACT)
    End Sub
    Partial Public Class CONTACTDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACTRow)
        ''' <summary>
        ''' TableName is set before InitClass, so the columns that InitClass creates are added to a
        ''' table that already has its final name. BeginInit and EndInit bracket the build as in the
        ''' DataSet constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Builds a typed table from an existing untyped one. It copies CaseSensitive, Locale and
        ''' Namespace only when they differ from the source table's DataSet. Otherwise the new table
        ''' keeps taking those values from whatever DataSet it joins. The source table must belong
        ''' to a DataSet, since that DataSet's settings are read.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then Me.CaseSensitive = table.CaseSensitive
            ' Locales are compared by their culture names. For example, a table and a DataSet both
            ' on fr-FR give equal names, and the locale is not copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then Me.Locale = table.Locale
            If (table.Namespace <> table.DataSet.Namespace) Then Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            ' MinimumCapacity is copied as is, so the typed table reserves room for as many rows
            ' as the source table did.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' Returns the column field that the table's own initialization fills. The DataSet's
        ''' InitClass passes this column to the relation as its parent column, so the field must be
        ''' set before that relation is built.
        ''' </summary>
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property
        ''' <summary>
        ''' Each ...Column property returns a cached DataColumn. The CONTACTRow members use these to
        ''' read and write cells by column object instead of by name.
        ''' </summary>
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
        ''' <summary>
        ''' Like the other column accessors, returns the stored reference without a lookup. It is
        ''' Nothing only if the table's initialization did not set it.
        ''' </summary>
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
        ''' <summary>
        ''' Tel_Bureau and Tel_Bureau_2 are separate columns. Each row's IsNull and SetNull members
        ''' treat each of them on its own.
        ''' </summary>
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
        ''' <summary>
        ''' TypeTel_1 to TypeTel_4 are four separate columns, each with its own null test and setter
        ''' in CONTACTRow.
        ''' </summary>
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
        ''' <summary>
        ''' Like every accessor in this table, returns the cached column that the CONTACTRow members
        ''' use to read and write Mail_1.
        ''' </summary>
        Public ReadOnly Property Mail_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_1
            End Get
        End Property
    End Class
    Partial Public Class CONTACTRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Writes Convert.DBNull, which is DBNull.Value, into the cell. This is how a typed row
        ''' stores "no value", since its typed setters accept only values of the column's type.
        ''' </summary>
        Public Sub SetTel_Telecopie_2Null()
            Me(Me.tableCONTACT.Tel_Telecopie_2Column) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' DataRow.IsNull reads the cell's current value and tests it for DBNull. Callers can check
        ''' it before reading a typed property that cannot convert DBNull.
        ''' </summary>
        Public Function IsTel_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_DomicileColumn)
        End Function
        ''' <summary>
        ''' After this call, IsTel_DomicileNull returns True until a value is written again.
        ''' </summary>
        Public Sub SetTel_DomicileNull()
            Me(Me.tableCONTACT.Tel_DomicileColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTel_Domicile_2Null() As Boolean
            Return Me.IsNull(Me.tableCONTACT.Tel_Domicile_2Column)
        End Function
        Public Sub SetTel_Domicile_2Null()
            Me(Me.tableCONTACT.Tel_Domicile_2Column) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' Each IsXNull and SetXNull pair in this class acts on one column only. Clearing
        ''' Tel_Mobile leaves Tel_Mobile_2 untouched.
        ''' </summary>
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
        ''' <summary>
        ''' Tests Tel_Principal alone. Whether a main number is set is stored in this column, not
        ''' worked out from the other phone columns.
        ''' </summary>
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
        ''' <summary>
        ''' The IsTypeXNull members test the type columns (address, mail, phone) apart from the
        ''' values they describe. A type can be DBNull while its value is filled in, and the
        ''' reverse.
        ''' </summary>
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
        ''' <summary>
        ''' Rue, CP, Ville and Dept come in Bureau, Domicile and Autre sets. Each set has its own
        ''' null test and setter.
        ''' </summary>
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
        Public Function IsCP_AutreNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CP_AutreColumn)
        End Function
        Public Sub SetCP_AutreNull()
            Me(Me.tableCONTACT.CP_AutreColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsCP_DomicileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.CP_DomicileColumn)
        End Function
        Public Sub SetCP_DomicileNull()
            Me(Me.tableCONTACT.CP_DomicileColumn) = Global.System.Convert.DBNull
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
        ''' <summary>
        ''' Type_AdressePostale is a separate column from TypeAdresse. Each has its own pair of
        ''' members.
        ''' </summary>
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
        ''' <summary>
        ''' Archive can be DBNull, so callers test it here before reading it as a typed value.
        ''' </summary>
        Public Function IsArchiveNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.ArchiveColumn)
        End Function
        Public Sub SetArchiveNull()
            Me(Me.tableCONTACT.ArchiveColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' DateModif holds DBNull when no date was stored. Test it before any read of the column as
        ''' a date.
        ''' </summary>
        Public Function IsDateModifNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.DateModifColumn)
        End Function
        Public Sub SetDateModifNull()
            Me(Me.tableCONTACT.DateModifColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' OutlookId is DBNull for a contact that has no stored identifier. This test tells the two
        ''' cases apart.
        ''' </summary>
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
        ''' <summary>
        ''' Categories is a column of CONTACT, stored apart from the rows of the CONTACT_CATEGORIES
        ''' table.
        ''' </summary>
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
        ''' <summary>
        ''' DateModifInfosContactspourSynchro and BlnImageModifeepourSynchro are separate nullable
        ''' columns, cleared and tested one at a time.
        ''' </summary>
        Public Function IsDateModifInfosContactspourSynchroNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.DateModifInfosContactspourSynchroColumn)
        End Function
        Public Sub SetDateModifInfosContactspourSynchroNull()
            Me(Me.tableCONTACT.DateModifInfosContactspourSynchroColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsBlnImageModifeepourSynchroNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT.BlnImageModifeepourSynchroColumn)
        End Function
        ''' <summary>
        ''' Clears only the cell, like the other setters. A clear that breaks no constraint leaves
        ''' the rest of the row unchanged.
        ''' </summary>
        Public Sub SetBlnImageModifeepourSynchroNull()
            Me(Me.tableCONTACT.BlnImageModifeepourSynchroColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    ''' <summary>
    ''' The handler type for CONTACT row events. It receives the typed CONTACTRow, so handlers need
    ''' no cast from DataRow.
    ''' </summary>
    Public Delegate Sub CONTACTRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACTRowChangeEvent)
    ''' <summary>
    ''' Pairs one CONTACTRow with the DataRowAction that raised the event. Both are set once in the
    ''' constructor and exposed only through read-only properties.
    ''' </summary>
    Public Class CONTACTRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As CONTACTRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Stores both arguments as given. A Nothing row is kept as Nothing, and no check is made
        ''' on the action.
        ''' </summary>
        Public Sub New(ByVal row As CONTACTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As CONTACTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        ''' <summary>
        ''' The DataRowAction of the change, for example Add, Change or Delete, lets one handler
        ''' tell the kinds of edit apart.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    Partial Public Class CONTACT_INTERLOCUTEURRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The row's own typed table, cast once from Me.Table in the constructor, so that each
        ''' property reaches its columns without casting again.
        ''' </summary>
        Private tableCONTACT_INTERLOCUTEUR As CONTACT_INTERLOCUTEURDataTable
        ''' <summary>
        ''' Friend and taking a DataRowBuilder, so rows are built through their table's row-creation
        ''' path, not directly by outside code. The CType succeeds only when that table is a
        ''' CONTACT_INTERLOCUTEURDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_INTERLOCUTEUR = CType(Me.Table, CONTACT_INTERLOCUTEURDataTable)
        End Sub
        ''' <summary>
        ''' Read with a plain CType and no Try, unlike the string properties. A DBNull cell
        ''' therefore raises InvalidCastException itself here, not a StrongTypingException.
        ''' </summary>
        Public Property IdInterlocuteur() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.IdInterlocuteurColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCONTACT_INTERLOCUTEUR.IdInterlocuteurColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' CType on a DBNull cell throws InvalidCastException. The Catch turns it into a
        ''' StrongTypingException whose French message names the column and table, with the original
        ''' as inner exception. Calling IsLibelleNull first avoids the exception.
        ''' </summary>
        Public Property Libelle() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Libelle' dans la table 'CONTACT_INTERLOCUTEUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Stores the string as given. A Nothing value is handed to the DataRow indexer as
                ' is, and it is SetLibelleNull that writes DBNull explicitly.
                Me(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn) = value
            End Set
        End Property
        Public Property Commentaire() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Commentaire' dans la table 'CONTACT_INTERLOCUTEUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' The child key of relationFK_CONTACT_INTERLOCUTEUR_CONTACT. Its value picks the CONTACT
        ''' row with the same IdContact. Because the relation was built without constraints, nothing
        ''' checks that such a contact exists.
        ''' </summary>
        Public Property IdContact() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCONTACT_INTERLOCUTEUR.IdContactColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Same pattern as Libelle: a DBNull Telephone cell raises StrongTypingException on read,
        ''' and the setter writes the value straight into the cell.
        ''' </summary>
        Public Property Telephone() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Telephone' dans la table 'CONTACT_INTERLOCUTEUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Mail follows the same read and write rule. Read it only after IsMailNull returns False.
        ''' </summary>
        Public Property Mail() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.MailColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail' dans la table 'CONTACT_INTERLOCUTEUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCONTACT_INTERLOCUTEUR.MailColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' TelMobile is separate from Telephone. Each has its own null test and setter below.
        ''' </summary>
        Public Property TelMobile() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TelMobile' dans la table 'CONTACT_INTERLOCUTEUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' True when Libelle holds DBNull. In that case the Libelle property would throw instead of
        ''' returning a value.
        ''' </summary>
        Public Function IsLibelleNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn)
        End Function
        ''' <summary>
        ''' Writes DBNull.Value. A later read of Libelle then throws until a string is stored again.
        ''' </summary>
        Public Sub SetLibelleNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.LibelleColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsCommentaireNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn)
        End Function
        Public Sub SetCommentaireNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.CommentaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsTelephoneNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn)
        End Function
        Public Sub SetTelephoneNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.TelephoneColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsMailNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.MailColumn)
        End Function
        Public Sub SetMailNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.MailColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' The guard to use before reading TelMobile, since that getter throws
        ''' StrongTypingException on DBNull.
        ''' </summary>
        Public Function IsTelMobileNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn)
        End Function
        Public Sub SetTelMobileNull()
            Me(Me.tableCONTACT_INTERLOCUTEUR.TelMobileColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    ''' <summary>
    ''' The handler type for CONTACT_INTERLOCUTEUR row events, with the typed row passed in the
    ''' event args.
    ''' </summary>
    Public Delegate Sub CONTACT_INTERLOCUTEURRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACT_INTERLOCUTEURRowChangeEvent)
    ''' <summary>
    ''' Holds one CONTACT_INTERLOCUTEURRow and its DataRowAction, both fixed at construction.
    ''' </summary>
    Public Class CONTACT_INTERLOCUTEURRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As CONTACT_INTERLOCUTEURRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As CONTACT_INTERLOCUTEURRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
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
    Partial Public Class CONTACT_CATEGORIESRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Cached typed CONTACT_CATEGORIES table, assigned once from Me.Table when the row is
        ''' built.
        ''' </summary>
        Private tableCONTACT_CATEGORIES As CONTACT_CATEGORIESDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_CATEGORIES = CType(Me.Table, CONTACT_CATEGORIESDataTable)
        End Sub
        ''' <summary>
        ''' Read with a plain CType, so a DBNull Id raises InvalidCastException directly. No null
        ''' pair exists for Id in this class.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_CATEGORIES.IdColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCONTACT_CATEGORIES.IdColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' A DBNull Libelle raises StrongTypingException here. Check it with IsLibelleNull first.
        ''' </summary>
        Public Property Libelle() As String
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_CATEGORIES.LibelleColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Libelle' dans la table 'CONTACT_CATEGORIES' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableCONTACT_CATEGORIES.LibelleColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Couleur is read as an Integer through CType. A DBNull cell becomes a
        ''' StrongTypingException, and any integer value is returned as stored, with no range check.
        ''' </summary>
        Public Property Couleur() As Integer
            Get
                Try
                    Return CType(Me(Me.tableCONTACT_CATEGORIES.CouleurColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Couleur' dans la table 'CONTACT_CATEGORIES' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableCONTACT_CATEGORIES.CouleurColumn) = value
            End Set
        End Property
        Public Function IsLibelleNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_CATEGORIES.LibelleColumn)
        End Function
        Public Sub SetLibelleNull()
            Me(Me.tableCONTACT_CATEGORIES.LibelleColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' True when Couleur holds DBNull. That is the only case in which reading Couleur throws
        ''' the StrongTypingException built above.
        ''' </summary>
        Public Function IsCouleurNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_CATEGORIES.CouleurColumn)
        End Function
        Public Sub SetCouleurNull()
            Me(Me.tableCONTACT_CATEGORIES.CouleurColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    ''' <summary>
    ''' The handler type for CONTACT_CATEGORIES row events, with the typed row passed in the event
    ''' args.
    ''' </summary>
    Public Delegate Sub CONTACT_CATEGORIESRowChangeEventHandler(ByVal sender As Object, ByVal e As CONTACT_CATEGORIESRowChangeEvent)
    ''' <summary>
    ''' Holds one CONTACT_CATEGORIESRow and the DataRowAction that applied to it.
    ''' </summary>
    Public Class CONTACT_CATEGORIESRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As CONTACT_CATEGORIESRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Keeps both arguments without checking them. Row and Action return exactly what was
        ''' passed in.
        ''' </summary>
        Public Sub New(ByVal row As CONTACT_CATEGORIESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As CONTACT_CATEGORIESRow
            Get
                Return Me.eventRow
            End Get
        End Property
        ''' <summary>
        ''' The action (Add, Change, Delete, and so on) recorded when the event args were built.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
